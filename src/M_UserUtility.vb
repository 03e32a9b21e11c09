' A form for editing a grid of user records, with most work done by a clsUserUtility helper: load
' applies field lengths and marks the form clean, and Shown builds the grid. Save commits the
' grid's pending edit, validates and saves, and restarts the application on success. Close asks
' clsData.gf_CloseForm, passing the dirty state, before closing. Copy Group opens a sub dialog and
' then rebuilds the grid, and the check box toggles every row's Select cell.
Imports FMergeSecurity.Security
Imports FMergeUtilities
Imports FMergeUtilities.clsData

Public Class M_UserUtility
    Dim pclsUserUtility As New clsUserUtility
    Dim mblnDirty As clsData.Modified
    Dim DeleteDirty As Integer

    Private Sub M_UserUtility_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        pclsUserUtility.gf_SetMaxlength(Me, "", Nothing)

        mblnDirty = clsData.Modified.Clean
    End Sub

    Private Sub ToolBar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SaveToolStripButton.Click, CloseToolStripButton.Click
        Select Case sender.name
            Case "SaveToolStripButton"
                ' Commits the cell being edited, so validation and save see its value.
                dgUserUtility.EndEdit(DataGridViewDataErrorContexts.LeaveControl)
                If pclsUserUtility.gf_Validate(Me) Then
                    If pclsUserUtility.gf_SaveRecord(Me) Then
                        Application.Restart()
                    Else
                        gclsError.gf_ErrorHandler("UserFailed", MessageBoxButtons.OK, MessageBoxIcon.Asterisk, True)
                    End If
                End If
                mblnDirty = clsData.Modified.Clean
            Case "CloseToolStripButton"
                If clsData.gf_CloseForm(Me, mblnDirty) = Windows.Forms.DialogResult.Yes Then
                    mblnDirty = clsData.Modified.Clean
                    ' Re-enters this handler with the state now Clean, so the second gf_CloseForm
                    ' call sees no pending changes.
                    ToolBar_Click(CloseToolStripButton, e)
                End If
        End Select
    End Sub

    Private Sub btnCopyGroup_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCopyGroup.Click
        Dim objForm As M_UserUtility_Sub
        objForm = New M_UserUtility_Sub
        objForm.ShowDialog()
        ' Columns are cleared first so gf_IntializeForm rebuilds the grid from scratch rather than
        ' adding to existing columns.
        dgUserUtility.Columns.Clear()
        M_UserUtility_Shown(Nothing, Nothing)
    End Sub

    Private Sub M_UserUtility_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        pclsUserUtility.gf_IntializeForm(Me)
    End Sub

    Private Sub chkCheckAll_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkCheckAll.CheckedChanged
        Dim index As Integer
        If chkCheckAll.Checked Then
            ' The caption names the action the next click performs.
            chkCheckAll.Text = "Clear All"
            With dgUserUtility
                If .Rows.Count > 0 Then
                    For index = 0 To .Rows.Count - 1
                        .Rows(index).Cells("Select").Value = True
                    Next
                End If
            End With
        Else
            chkCheckAll.Text = "Select All"
            With dgUserUtility
                If .Rows.Count > 0 Then
                    For index = 0 To .Rows.Count - 1
                        .Rows(index).Cells("Select").Value = False
                    Next
                End If
            End With
        End If
    End Sub
End Class
