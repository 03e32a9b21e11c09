Public Class M_UserUtility_Sub
    Dim pclsUserUtilitySub As New clsUserUtilitySub

    Private Sub M_UserUtility_Sub_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        pclsUserUtilitySub.gf_SetMaxlength(Me, "", Nothing)
        pclsUserUtilitySub.gf_IntializeForm(Me)
    End Sub

    Private Sub ToolBar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SaveToolStripButton.Click, CloseToolStripButton.Click
        Select Case sender.name
            Case "SaveToolStripButton"
                ' Commit any cell still being edited, so a checkbox ticked just before Process is
                ' seen by the save.
                dgUserUtilitySub.EndEdit(DataGridViewDataErrorContexts.LeaveControl)
                If pclsUserUtilitySub.gf_Validate(Me) Then
                    If pclsUserUtilitySub.gf_SaveRecord(Me) Then
                        ' M_UserUtility rebuilds its grid once this dialog closes.
                        Me.Close()
                    Else
                        gclsError.gf_ErrorHandler("UserFailed", MessageBoxButtons.OK, MessageBoxIcon.Asterisk, True)
                    End If
                End If
            Case "CloseToolStripButton"
                ' A dialog has no tab button in the main window, so it is closed directly rather
                ' than through clsData.gf_CloseForm.
                Me.Close()
        End Select
    End Sub
End Class
