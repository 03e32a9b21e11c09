''' <summary>
''' Windows form that collects an export location and an optional password, then passes itself to a
''' clsExport instance to run the export. On load, that helper initialises the form and sets its
''' field lengths. The toolbar handler checks the password fields before calling ExportData, or
''' closes the form. The password and confirmation boxes are enabled only while the set-password
''' option is checked.
''' </summary>
Public Class T_Export
    Dim pclsExport As clsExport = New clsExport


    Private Sub T_Export_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        pclsExport.gf_IntializeForm(Me)
        pclsExport.gf_SetMaxlength(Me, "", Nothing)
    End Sub

    Private Sub btnBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowse.Click
        If FolderBrowserDialog.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' Choosing C:\Data yields C:\Data\Export; cancelling leaves the current location
            ' unchanged.
            txtLocation.Text = Me.FolderBrowserDialog.SelectedPath & "\Export"
        Else
            Exit Sub
        End If
    End Sub

    Private Sub ToolBar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ExportToolStripButton.Click, CloseToolStripButton.Click
        ' Dispatch uses the clicked control's Name through late binding, so renaming a button
        ' silently skips its branch.
        Select Case sender.name
            Case "ExportToolStripButton"
                If chkSetPassword.Checked And txtPassword.Text = "" Then
                    gclsError.gf_ErrorHandler("ExportPasswordReq", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, True)
                    Exit Sub
                End If
                ' This comparison runs even when the password option is unchecked, so disabled
                ' fields holding different text still block the export.
                If txtPassword.Text = txtConfirm.Text Then
                    pclsExport.ExportData(Me)
                Else
                    gclsError.gf_ErrorHandler("ExportConfirmPassword", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, True)
                    Exit Sub
                End If
            Case "CloseToolStripButton"
                clsData.gf_CloseForm(Me, clsData.Modified.Clean)
        End Select

    End Sub

    Private Sub chkSetPassword_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSetPassword.CheckedChanged
        If chkSetPassword.Checked = True Then
            txtPassword.Enabled = True
            txtConfirm.Enabled = True
        Else
            txtPassword.Enabled = False
            txtConfirm.Enabled = False
        End If
    End Sub
End Class
