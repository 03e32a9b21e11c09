Public Class SplashFrom

    Private Sub SplashFrom_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lblProductName.Text = My.Application.Info.ProductName
        lblVersion.Text = "Version " & My.Application.Info.Version.ToString(3)
        tmrSplash.Start()
    End Sub

    Private Sub tmrSplash_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrSplash.Tick
        ' The splash is shown modally at start-up and closes itself, so start-up goes on.
        tmrSplash.Stop()
        Me.Close()
    End Sub
End Class
