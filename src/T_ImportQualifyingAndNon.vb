' Provides a form for importing qualifying and non-qualifying data from a chosen file, with the
' real work delegated to one helper object. On load, the helper initializes the form and sets
' field lengths. The Browse button fills the path box, and Import checks that path before the
' helper runs with the form itself passed in. The result is shown as a keyed message through the
' shared error handler. Ticking "all" disables and clears the ten individual option boxes.
Option Strict Off

Imports VB = Microsoft.VisualBasic
Imports FMerge_DataAccess
Imports System.IO
Imports FMergeUtilities.Utilities
Public Class T_ImportQualifyingAndNon

#Region "Form Events"

    ''' <summary>
    ''' Created with the form, so load-time setup and every import on this form use the same helper
    ''' instance.
    ''' </summary>
    Private pclsImportQualifyingAndNon As clsImportQualifyingAndNon = New clsImportQualifyingAndNon
        
    ''' <summary>
    ''' Initialization runs first, and only then are maximum lengths applied.
    ''' </summary>
    Private Sub T_ImportQualifyingAndNon_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load

        'Initialize the form
        pclsImportQualifyingAndNon.gf_IntializeForm(Me)

        'Set the Max length 
        pclsImportQualifyingAndNon.gf_SetMaxlength(Me, "", Nothing)

    End Sub
#End Region

#Region " private Function "
    ''' <summary>
    ''' Called on every toggle of chkAll. Checking it disables and unticks all ten individual
    ''' options, while unchecking only re-enables them, so earlier ticks are not restored.
    ''' </summary>
    Private Function pfDisableEnableCheckBox()
        If chkAll.Checked = False Then
            chkADNonQualifyingChrgPeriod.Enabled = True
            chkADNonQualiHistoricalAdj.Enabled = True
            chkADQualifyingChrgPeriod.Enabled = True
            chkADQualiHistoricalAdj.Enabled = True
            chkNonQualifyingAdditions.Enabled = True
            chkNonQualiHistoricalAdj.Enabled = True
            chkQualAdditions.Enabled = True
            chkQualiHistoricalAdj.Enabled = True
            chkDepreciationPercentage.Enabled = True
            chkThreshold.Enabled = True
        Else
            ' Clearing the boxes as well as disabling them ensures that no individual option stays
            ' ticked alongside chkAll.
            chkDepreciationPercentage.Enabled = False
            chkThreshold.Enabled = False
            chkDepreciationPercentage.Checked = False
            chkThreshold.Checked = False
            chkADNonQualifyingChrgPeriod.Enabled = False
            chkADNonQualiHistoricalAdj.Enabled = False
            chkADQualifyingChrgPeriod.Enabled = False
            chkADQualiHistoricalAdj.Enabled = False
            chkNonQualifyingAdditions.Enabled = False
            chkNonQualiHistoricalAdj.Enabled = False
            chkQualAdditions.Enabled = False
            chkQualiHistoricalAdj.Enabled = False
            chkADNonQualifyingChrgPeriod.Checked = False
            chkADNonQualiHistoricalAdj.Checked = False
            chkADQualifyingChrgPeriod.Checked = False
            chkADQualiHistoricalAdj.Checked = False
            chkNonQualifyingAdditions.Checked = False
            chkNonQualiHistoricalAdj.Checked = False
            chkQualAdditions.Checked = False
            chkQualiHistoricalAdj.Checked = False
        End If

    End Function

#End Region

#Region " Button Click "
    Private Sub btnBrowse_Click(sender As System.Object, e As System.EventArgs) Handles btnBrowse.Click
        ' Only an OK result replaces the path, so cancelling keeps whatever was already typed or
        ' chosen.
        If OpenFileDialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
            txtLocation.Text = OpenFileDialog.FileName
        End If

    End Sub

#End Region

#Region " Toolbar Click "
    Private Sub ToolBar_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
                                                   Handles ImportToolStripButton.Click, CloseToolStripButton.Click
        Dim lblnRetVal As Boolean

        'Select Case senders name property
        Select Case sender.name
            ' The branches match the button's Name text, read late-bound under Option Strict Off,
            ' so renaming either toolstrip button makes its click do nothing.
            Case "ImportToolStripButton"
                ' An empty path gives the SelectFile message and a missing file gives InvalidFile.
                ' The import runs only for an existing file.
                If txtLocation.Text <> "" Then
                    If IO.File.Exists(txtLocation.Text) Then
                        lblnRetVal = pclsImportQualifyingAndNon.gf_ImportQualifyingAndNon(Me)
                        If lblnRetVal = True Then
                            ' The progress bar is reset to zero after both success and failure,
                            ' before the message is shown.
                            ProgressBar.Value = 0
                            gclsError.gf_ErrorHandler("ImportQualiAndNonSuccess", MessageBoxButtons.OK, MessageBoxIcon.Information, True)
                        Else
                            ProgressBar.Value = 0
                            gclsError.gf_ErrorHandler("ImportQualiAndNonFailed", MessageBoxButtons.OK, MessageBoxIcon.Error, True)
                        End If
                    Else
                        gclsError.gf_ErrorHandler("InvalidFile", MessageBoxButtons.OK, MessageBoxIcon.Error, True)
                    End If
                Else
                    gclsError.gf_ErrorHandler("SelectFile", MessageBoxButtons.OK, MessageBoxIcon.Error, True)
                End If

            Case "CloseToolStripButton"
                gf_CloseForm(Me, Modified.Clean)

        End Select

    End Sub
#End Region

#Region "Checked Change "
    Private Sub chkAll_CheckedChanged(sender As Object, e As System.EventArgs) Handles chkAll.CheckedChanged
        pfDisableEnableCheckBox()

    End Sub
#End Region

End Class
