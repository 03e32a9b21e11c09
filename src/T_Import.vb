''' <summary>
''' Lets the user pick a file and import it through a clsImport instance, restarting the whole
''' application once an import succeeds. The Shared CreateNewCo flag chooses the path: when False,
''' the import first asks clsImport whether the company already exists and, if so, asks the user to
''' confirm. When True, that check is skipped and closing goes through Me.Close instead of
''' clsData.gf_CloseForm. FormClosed resets the flag to False, so it lasts only while the form is
''' open.
''' </summary>
Public Class T_Import

    Dim pclsImport As New clsImport
    ''' <summary>
    ''' Form-level flag that is read after checkCompanyExist, which receives it as an argument; a
    ''' True value there is reported as an invalid password.
    ''' </summary>
    Dim ErrorFound As Boolean = False

    Public Shared Dim CreateNewCo As Boolean = False
    Private Sub T_Import_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        CreateNewCo = False
    End Sub

    Private Sub T_Import_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        pclsImport.gf_IntializeForm(Me)

        pclsImport.gf_SetMaxlength(Me, "", Nothing)

    End Sub

    Private Sub btnBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowse.Click
        If OpenFileDialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
            txtLocation.Text = OpenFileDialog.FileName
        Else
            'do nothing if dialog was simply canceled
        End If
    End Sub

    Private Sub ToolBar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ImportToolStripButton.Click, CloseToolStripButton.Click
        Dim vbResult As DialogResult
        ' Branches on the control's Name, late-bound because sender is Object, so renaming either
        ' toolbar button silently stops its branch from running.
        Select Case sender.name
            Case "ImportToolStripButton"
                ' A password is required only while the checkbox is ticked; And evaluates both
                ' conditions, which is harmless here.
                If chkSetPassword.Checked = True And txtPassword.Text = "" Then
                    gclsError.gf_ErrorHandler("ImportPasswordReq", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, True)

                    Return
                End If
                If txtLocation.Text <> "" Then
                    If System.IO.File.Exists(txtLocation.Text) Then
                        If CreateNewCo = False Then
                            ' The returned value and ErrorFound together pick the branch: an
                            ' existing company with no error asks for confirmation, and a missing
                            ' company with no error imports at once.
                            If pclsImport.checkCompanyExist(Me, ErrorFound) Then
                                If Not ErrorFound Then
                                    vbResult = gclsError.gf_ErrorHandler("CompanyExist", MessageBoxButtons.OKCancel, MessageBoxIcon.Information, True)
                                    If vbResult = Windows.Forms.DialogResult.OK Then
                                        ' Restarts only when ImportData returns True; otherwise
                                        ' the form stays open.
                                        If pclsImport.ImportData(Me, CreateNewCo) Then
                                            Application.Restart()
                                        End If
                                    Else
                                        Return
                                    End If
                                End If

                            Else
                                If Not ErrorFound Then
                                    If pclsImport.ImportData(Me, CreateNewCo) Then
                                        Application.Restart()
                                    End If
                                Else
                                    gclsError.gf_ErrorHandler("InvalidImportPassword", MessageBoxButtons.OK, MessageBoxIcon.Error, True)
                                End If
                            End If


                        Else
                            ' New-company mode imports straight away without the existence check.
                            If pclsImport.ImportData(Me, CreateNewCo) Then
                                Application.Restart()
                            End If

                        End If
                    Else
                        gclsError.gf_ErrorHandler("InvalidFile", MessageBoxButtons.OK, MessageBoxIcon.Error, True)
                    End If
                Else
                    gclsError.gf_ErrorHandler("SelectFile", MessageBoxButtons.OK, MessageBoxIcon.Error, True)
                End If
            Case "CloseToolStripButton"

                If CreateNewCo = False Then
                    clsData.gf_CloseForm(Me, clsData.Modified.Clean)
                Else
                    Me.Close()
                End If

        End Select
    End Sub

    Private Sub chkSetPassword_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSetPassword.CheckedChanged
        ' Keeps the password box usable only while a password is requested.
        If chkSetPassword.Checked = True Then
            txtPassword.Enabled = True

        Else
            txtPassword.Enabled = False

        End If
    End Sub
End Class
