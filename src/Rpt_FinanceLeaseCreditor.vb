' A report form for finance lease creditors that hands initialization, field length limits and
' report loading to one helper object, always passing itself. Each toolbar button starts a
' background thread running BackgroundProcessSaveXML, then processes, views or closes. The radio
' buttons control which sub-category combo boxes can be used.
Imports FMergeControl.FMerge_DataGridView
Imports FMergeUtilities.clsData
Imports System.Threading
Public Class Rpt_FinanceLeaseCreditor

#Region "1. Property Variable"

    ''' <summary>
    ''' The one helper instance for this form, used by both the load event and the toolbar handler.
    ''' </summary>
    Private pclsFinanceLeaseCreditor As clsFinanceLeaseCreditor = New clsFinanceLeaseCreditor

    Dim mblnDirty As Modified

#End Region

#Region "3. Close Form"


    Private Sub ToolBar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ProcessStripButton.Click, CloseStripButton.Click, ViewStripButton.Click
        ' The thread starts before the clicked button is identified, and each matched case aborts
        ' it after loading the report or before closing.
        Dim objThread As New Thread(AddressOf BackgroundProcessSaveXML)
        objThread.Priority = ThreadPriority.Highest
        objThread.IsBackground = True
        objThread.Start()
        Select Case sender.name
            Case Is = "ProcessStripButton"
                pclsFinanceLeaseCreditor.gf_LoadReport(Me)
                objThread.Abort()
            Case Is = "ViewStripButton"
                ' View binds the first table of the loaded result to the grid, while Process calls
                ' the same loader and discards the result.
                dgViewResult.DataSource = pclsFinanceLeaseCreditor.gf_LoadReport(Me).Tables(0)
                dgViewResult.Refresh()
                objThread.Abort()
            Case Is = "CloseStripButton"
                objThread.Abort()
                gf_CloseForm(Me, Modified.Clean)
        End Select
        Me.Cursor = System.Windows.Forms.Cursors.Default
        My.Forms.mdiMain.Enabled = True
    End Sub

#End Region

#Region "4. Form Load Event"

    Private Sub Rpt_QualifyingAndNon_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        pclsFinanceLeaseCreditor.gf_IntializeForm(Me)
        pclsFinanceLeaseCreditor.gf_SetMaxlength(Me, "", Nothing)
    End Sub

#End Region
    ''' <summary>
    ''' All disables both sub-category combos, range enables both, and specific enables only the
    ''' From combo.
    ''' </summary>
    Private Sub rdnAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdnAll.CheckedChanged, rdnrange.CheckedChanged, rdnspecific.CheckedChanged
        If sender.Equals(rdnAll) Then
            Me.cmbFromSubCat.Enabled = False
            Me.cmbToSubCat.Enabled = False
        ElseIf sender.Equals(rdnrange) Then
            Me.cmbFromSubCat.Enabled = True
            Me.cmbToSubCat.Enabled = True
        ElseIf sender.Equals(rdnspecific) Then
            Me.cmbFromSubCat.Enabled = True
            Me.cmbToSubCat.Enabled = False
        End If
    End Sub
End Class
