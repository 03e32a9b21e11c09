Imports System.IO

''' <summary>
''' Starts the program's own code for a test, behind the licence check: a fresh database made from
''' the shipped script in a temporary folder, the main window (its licence check refuses), then the
''' steps mdiMain_Load takes after that check. Call it inside Ui.Run.
''' </summary>
Friend Module TestProgram

    ''' <summary>The program keeps FMerge_theme.xml beside the exe; under the test host that is the host's folder.</summary>
    Friend ReadOnly ThemePath As String = Path.Combine(Application.StartupPath, "FMerge_theme.xml")

    Sub New()
        AddHandler AppDomain.CurrentDomain.DomainUnload, Sub() File.Delete(ThemePath)
    End Sub

    Public Sub FreshDatabase()
        Dim folder As String = Path.Combine(Path.GetTempPath(), "FinDefTax." & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(folder)
        AppDomain.CurrentDomain.SetData("DataDirectory", folder)
    End Sub

    Public Function DatabaseFile() As String
        Return Path.Combine(CStr(AppDomain.CurrentDomain.GetData("DataDirectory")), "DETv1.1.db")
    End Function

    ''' <summary>Writes the shipped FMerge_theme.xml with the given M_FinmergeServer row, or none.</summary>
    Public Sub WriteTheme(Optional ByVal server As Object() = Nothing)
        Dim ds As New DataSet
        ds.ReadXml(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "FMerge_theme.xml"))
        If server IsNot Nothing Then ds.Tables("M_FinmergeServer").Rows.Add(server)
        ds.WriteXml(ThemePath, XmlWriteMode.WriteSchema)
    End Sub

    Private pMain As mdiMain

    ''' <summary>The main window: the UI thread's default instance (My.Forms instances belong to a thread).</summary>
    Public Function Main() As mdiMain
        If pMain Is Nothing Then pMain = Global.FinDefTax.My.MyProject.Forms.mdiMain
        Return pMain
    End Function

    ''' <summary>Starts on a fresh database with the given server row (a local install by default).</summary>
    Public Sub Start(Optional ByVal server As Object() = Nothing)
        FreshDatabase()
        WriteTheme(If(server, New Object() {False, "", "", ""}))
        ' Its Load shows the splash, runs gf_ApplicationMain and stops at the refusing licence check.
        If Not Main().Visible Then Main().Show()
        CloseScreens()
        ' What mdiMain_Load does after the licence check.
        If gclsConnection.LoadConnectionInfomation Then
            If myServer.IsNetwork Then
                Dim pParmDBName As New SqlClient.SqlParameter("@DBName", SqlDbType.NVarChar, 20)
                pParmDBName.Value = gclsConnection.strDbFilename
                clsConnection.gf_ExecuteStoredProcedure(CommandType.StoredProcedure, "Finproc_ShrinkDBSize", New SqlClient.SqlParameter() {pParmDBName})
            End If
            Call New clsMain().ShowForm("M_Login", Main(), "", "", Main().M_Menu)
            Main().AddPanel("Home", "Home")
        End If
    End Sub

    ''' <summary>Closes every screen but the menu, as Windows, Close All does.</summary>
    Public Sub CloseScreens()
        Main().CloseAllToolStripMenuItem.PerformClick()
    End Sub

    Public Function Screen(Of T As Form)() As T
        Return Main().MdiChildren.OfType(Of T)().LastOrDefault()
    End Function

    Public Function Message(ByVal key As String) As String
        Return "MessageBoxForm:" & clsError.resourcesError.GetString(key)
    End Function

End Module
