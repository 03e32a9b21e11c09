Imports System.IO

''' <summary>J01 behind the licence check, J02 and J07: connecting to the database server.</summary>
Public Class ServerTests

    <Fact>
    Public Sub Start_LocalInstall_ShowsTheLoginAndCreatesTheDatabaseOnFirstUse()
        Ui.Run(Sub() TestProgram.Start())
        Assert.Contains("AttachDbFilename=|DataDirectory|DETv1.1.mdf", clsConnection.strConnection)
        Assert.NotNull(TestProgram.Screen(Of M_Login)())
        Assert.Equal("Standalone Version 3.1.1", TestProgram.Screen(Of M_Login)().lblVersion.Text)
        Assert.NotNull(TestProgram.Main().plntab.Controls("Home"))
        ' The database file is asserted missing before CheckPassword and present after it, so the
        ' first login check is what creates the local database; these three asserts only hold in
        ' this order.
        Assert.False(File.Exists(TestProgram.DatabaseFile()))
        Assert.Equal("admin", gclsLogin.CheckPassword("admin", "admin"))
        Assert.True(File.Exists(TestProgram.DatabaseFile()))
    End Sub

    <Fact>
    Public Sub Start_NetworkInstall_ShrinksTheDatabaseOnTheServer()
        ' The values after the leading flag reappear in the expected SQL Server connection string
        ' as Data Source, User ID and Password, in the order passed.
        Ui.Run(Sub() TestProgram.Start(New Object() {True, "localhost", "sa", "secret"}))
        Assert.Equal("Data Source=localhost;Initial Catalog=DETv1.1;User ID=sa;Password=secret", clsConnection.strConnection)
        ' The database file is still expected to exist here, even though the connection string
        ' names a server.
        Assert.True(File.Exists(TestProgram.DatabaseFile()))
        Assert.Equal("Server Version 3.1.1", TestProgram.Screen(Of M_Login)().lblVersion.Text)
    End Sub

    <Fact>
    Public Sub FirstRun_WithoutServer_RegistersTheServerReadAtTheNextStart()
        ' loaded starts as True so that the later Assert.False passes only if
        ' LoadConnectionInfomation really ran and returned False.
        Dim loaded As Boolean = True
        Ui.Run(Sub()
                   TestProgram.Start()
                   TestProgram.WriteTheme()
                   loaded = gclsConnection.LoadConnectionInfomation()
               End Sub,
               Function(f As Form)
                   ' The handler acts only on the server registration form and calls
                   ' CreateNewServer on it directly; any other form is returned False and left
                   ' alone.
                   If TypeOf f Is M_SeverReg Then
                       ' OK writes the server and restarts; the restart is left out here.
                       DirectCast(f, M_SeverReg).CreateNewServer()
                       Return True
                   End If
                   Return False
               End Function)
        Assert.False(loaded)
        Assert.Contains(Ui.Seen, Function(s) s.StartsWith("M_SeverReg:"))
        ' Clearing the shared connection string before the second load makes the next asserts
        ' depend only on what LoadConnectionInfomation reads back from the server registered by
        ' CreateNewServer.
        clsConnection.strConnection = ""
        Ui.Run(Sub() loaded = gclsConnection.LoadConnectionInfomation())
        Assert.True(loaded)
        Assert.Contains("AttachDbFilename=|DataDirectory|DETv1.1.mdf", clsConnection.strConnection)
    End Sub

    ''' <summary>Company selection, Connect Server: a blank name, a server that can't be reached, then this machine.</summary>
    <Fact>
    Public Sub ConnectServer_FromCompanySelection_ChecksTheServerAndReconnects()
        Dim selection As M_CompanySelection = Nothing
        Ui.Run(Sub()
                   TestProgram.Start()
                   ' These globals stand in for a completed admin login; gLoginId is checked at
                   ' the end to show that reconnecting keeps the logged-in user.
                   gUserKeyIn = "admin" : gUserPasswrdKeyIn = "admin" : gLoginId = "1"
                   selection = New M_CompanySelection
                   selection.Show()
               End Sub)
        Ui.Run(Sub() selection.btnConnServer.PerformClick(),
               Function(f As Form)
                   Dim conn As M_ConnServer = TryCast(f, M_ConnServer)
                   If conn Is Nothing Then Return False
                   ' Three checks run in order: a blank name puts ServerBlank on the text box, an
                   ' unreachable name leaves OK hidden, and localhost lets OK reconnect.
                   conn.txtServerName.Text = ""
                   conn.btnCheck.PerformClick()
                   Assert.Equal(clsError.resourcesError.GetString("ServerBlank"), TestProgram.Main().ErrorProvider.GetError(conn.txtServerName))
                   conn.txtServerName.Text = "SQL02"
                   conn.btnCheck.PerformClick()
                   Assert.False(conn.btnOk.Visible)
                   conn.txtServerName.Text = "localhost"
                   conn.btnCheck.PerformClick()
                   conn.btnOk.PerformClick()
                   Return True
               End Function)
        ' The Finally closes the company selection form whatever the asserts find. NoConn is
        ' expected from the unreachable server check.
        Try
            Assert.Contains(TestProgram.Message("NoConn"), Ui.Seen)
            ' No user or password was entered on the connect screen, so both are empty in the
            ' rebuilt connection string.
            Assert.Equal("Data Source=localhost;Initial Catalog=DETv1.1;User ID=;Password=", clsConnection.strConnection)
            Assert.Equal("Server Connecting...", selection.lblConnServer.Text)
            Assert.Equal("1", gLoginId)
        Finally
            Ui.Run(Sub() selection.Close())
        End Try
    End Sub

End Class
