Public Class M_Login

    Private Sub M_Login_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' gclsLogin keeps the server settings read here; gf_NetworkVersion reads them on OK.
        gclsLogin.gf_IntializeForm(lblVersion)
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' gf_NetworkCount reads the licence, which holds the version gf_NetworkVersion compares,
        ' so it runs first. gf_RetrieveRecord hides this form and opens the company selection.
        If Not gclsLogin.gf_NetworkCount() Then Exit Sub
        If Not gclsLogin.gf_NetworkVersion(Me) Then Exit Sub
        If Not gclsLogin.gf_Validate(Me) Then Exit Sub
        gclsLogin.gf_RetrieveRecord(Me, txtUserID.Text, txtPassword.Text)
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Application.Exit()
    End Sub
End Class
