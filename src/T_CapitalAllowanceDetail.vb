' A form that lets the user choose a file through a browse dialog and import capital allowance
' detail records from it. The shared helper object does the form setup and the import itself,
' while this form checks the path and reports the outcome. The "all" check box and five individual
' check boxes set which parts are chosen; the helper receives the whole form.
Option Explicit On

Public Class T_CapitalAllowanceDetail

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Import Form Detail Schedule of Capital Allowance from XML file.
    ''' </summary>
    ''' -----------------------------------------------------------------------------

    Private pclsImportCapitalAllowanceDetail As clsImportCapitalAllowanceDetail

    ''' <summary>
    ''' The helper is created before InitializeComponent, so it already exists when the Load handler
    ''' uses it.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        pclsImportCapitalAllowanceDetail = New clsImportCapitalAllowanceDetail
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' The helper first initialises the form's controls and then applies maximum input lengths to
    ''' them.
    ''' </summary>
    Private Sub T_CapitalAllowanceDetail_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load

        pclsImportCapitalAllowanceDetail.gf_IntializeForm(Me)
        pclsImportCapitalAllowanceDetail.gf_SetMaxlength(Me, "", Nothing)
    End Sub

    ''' <summary>
    ''' Ticking chkAll disables and clears all five individual boxes, so the choice is either
    ''' everything or a subset. Unticking it re-enables them but leaves them cleared rather than
    ''' restoring earlier ticks.
    ''' </summary>
    Private Function pfDisableEnableCheckBox()

        If chkAll.Checked = False Then
            chkQualiHistoricalAdj.Enabled = True
            chkQualiAdd.Enabled = True
            chkQualiDisposal.Enabled = True
            chkResHistoricalAdj.Enabled = True
            chkResDisposal.Enabled = True
        Else
            chkQualiHistoricalAdj.Enabled = False
            chkQualiAdd.Enabled = False
            chkQualiDisposal.Enabled = False
            chkResHistoricalAdj.Enabled = False
            chkResDisposal.Enabled = False
            chkQualiHistoricalAdj.Checked = False
            chkQualiAdd.Checked = False
            chkQualiDisposal.Checked = False
            chkResHistoricalAdj.Checked = False
            chkResDisposal.Checked = False
        End If

    End Function

    Private Sub btnBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowse.Click

        If OpenFileDialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
            txtLocation.Text = OpenFileDialog.FileName
        End If

    End Sub

    Private Sub chkAll_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkAll.CheckedChanged
        pfDisableEnableCheckBox()
    End Sub

    ''' <summary>
    ''' Both toolbar buttons share this handler, which dispatches on the late-bound control name.
    ''' Renaming either button makes its click do nothing.
    ''' </summary>
    Private Sub ToolBar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ImportToolStripButton.Click, _
                                                                                    CloseToolStripButton.Click
        Select Case sender.name

            Case "ImportToolStripButton"

                ' An empty path reports SelectFile and a missing file reports InvalidFile. The
                ' import runs only when both checks pass.
                If txtLocation.Text <> "" Then
                    If IO.File.Exists(txtLocation.Text) = True Then

                        If pclsImportCapitalAllowanceDetail.gf_ImportCapitalAllowanceDetail(Me) = True Then
                            ' The progress bar is reset to zero whether the import succeeds or
                            ' fails.
                            ProgressBar.Value = 0
                            gclsError.gf_ErrorHandler("ImportCapitalAllowanceDetailSuccess", MessageBoxButtons.OK, MessageBoxIcon.Information, True)
                        Else
                            ProgressBar.Value = 0
                            gclsError.gf_ErrorHandler("ImportCapitalAllowanceDetailFailed", MessageBoxButtons.OK, MessageBoxIcon.Error, True)
                        End If
                    Else
                        gclsError.gf_ErrorHandler("InvalidFile", MessageBoxButtons.OK, MessageBoxIcon.Error, True)
                    End If
                Else
                    gclsError.gf_ErrorHandler("SelectFile", MessageBoxButtons.OK, MessageBoxIcon.Error, True)
                End If

            Case "CloseToolStripButton"

                ' The form is closed with the Clean state.
                clsData.gf_CloseForm(Me, clsData.Modified.Clean)

        End Select
    End Sub

End Class
