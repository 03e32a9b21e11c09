Imports System.IO

''' <summary>
''' Starts the program's own code for a test, behind the licence check: a fresh database made from
''' the shipped script in a temporary folder, the main window (its licence check refuses), then the
''' steps mdiMain_Load takes after that check. Call it inside Ui.Run.
''' </summary>
Friend Module TestProgram

    ''' <summary>The program keeps FMerge_theme.xml beside the exe; under the test host that is the host's folder.</summary>
    Friend ReadOnly ThemePath As String = Path.Combine(Application.StartupPath, "FMerge_theme.xml")

    ''' <summary>The default group and rights an import gives a company, kept beside the exe as well.</summary>
    Friend ReadOnly DefaultsPath As String = Path.Combine(Application.StartupPath, "DATDefaultValue.xml")

    Sub New()
        File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "DATDefaultValue.xml"), DefaultsPath, True)
        Directory.CreateDirectory(TempRoot)
        AddHandler AppDomain.CurrentDomain.DomainUnload, Sub()
                                                              File.Delete(ThemePath)
                                                              File.Delete(DefaultsPath)
                                                              Try
                                                                  Directory.Delete(TempRoot, True)
                                                              Catch ex As IOException
                                                              End Try
                                                          End Sub
    End Sub

    ''' <summary>The folder that holds this run's databases and files.</summary>
    Friend ReadOnly TempRoot As String = Path.Combine(Path.GetTempPath(), "FinDefTax.Tests." & Guid.NewGuid().ToString("N"))

    Public Sub FreshDatabase()
        AppDomain.CurrentDomain.SetData("DataDirectory", Directory.CreateDirectory(Path.Combine(TempRoot, Guid.NewGuid().ToString("N"))).FullName)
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
        ' Back to a freshly loaded main window: no screens and no tabs.
        CloseScreens()
        Main().plntab.Controls.Clear()
        Main().iCounter = 0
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

    ''' <summary>Logs in through the login screen's OK button.</summary>
    Public Sub Login(ByVal user As String, ByVal password As String)
        Dim login As M_Login = Screen(Of M_Login)()
        login.txtUserID.Text = user
        login.txtPassword.Text = password
        login.btnOK.PerformClick()
    End Sub

    ''' <summary>An answer that fills the new-company wizard and presses Finish.</summary>
    Public Function Wizard(ByVal name As String, Optional ByVal transType As String = "MONTH") As Func(Of Form, Boolean)
        Return Function(f As Form)
                   Dim w As FMergeWizard.W_NewCompany = TryCast(f, FMergeWizard.W_NewCompany)
                   If w Is Nothing Then Return False
                   w.txtCompanyName.Text = name
                   w.txtCompanyNo.Text = "CO-" & name.Length
                   w.txtFiscalYear.Text = "2025"
                   w.dtStartDate.Value = New Date(2025, 1, 1)
                   w.dtEndDate.Value = New Date(2025, 12, 31)
                   w.cmbTransType.SelectedValue = transType
                   w.btnFinish.PerformClick()
                   Return True
               End Function
    End Function

    ''' <summary>An answer that does the given step on the company list, then closes the list if still open.</summary>
    Public Function OnCompanyList(ByVal onList As Action(Of M_CompanySelection), ByVal ParamArray others() As Func(Of Form, Boolean)) As Func(Of Form, Boolean)
        Return Function(f As Form)
                   Dim list As M_CompanySelection = TryCast(f, M_CompanySelection)
                   If list Is Nothing Then Return others.Any(Function(a) a(f))
                   Try
                       onList(list)
                   Finally
                       If list.Visible AndAlso list.DialogResult = DialogResult.None Then list.Close()
                   End Try
                   Return True
               End Function
    End Function

    ''' <summary>Clicks a cell of a grid, as the user does.</summary>
    Public Sub ClickCell(ByVal grid As DataGridView, ByVal column As Integer, ByVal row As Integer)
        grid.CurrentCell = grid.Rows(row).Cells(If(grid.Columns(column).Visible, column, 0))
        grid.Rows(row).Selected = True
        Raise(grid, "OnCellClick", New DataGridViewCellEventArgs(column, row))
    End Sub

    ''' <summary>Raises a control's event through its protected On... method.</summary>
    Public Sub Raise(ByVal target As Object, ByVal method As String, ByVal e As EventArgs)
        target.GetType().GetMethod(method, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic, Nothing, New Type() {e.GetType()}, Nothing).Invoke(target, New Object() {e})
    End Sub

    ''' <summary>
    ''' Starts, logs in as the administrator, creates a company with the wizard on the company list
    ''' and selects it, as a user does before working.
    ''' </summary>
    Public Sub StartWithCompany(Optional ByVal name As String = "Alpha Sdn Bhd", Optional ByVal transType As String = "MONTH")
        Ui.Run(Sub()
                   Start()
                   Login("admin", "admin")
               End Sub, OnCompanyList(Sub(list)
                                          list.btnCreateCompany.PerformClick()
                                          ClickCell(list.dgCoSelection, 5, 0)
                                      End Sub, Wizard(name, transType)))
    End Sub

    ''' <summary>Clicks the Home tab, which shows the menu (building it the first time).</summary>
    Public Function ShowMenu() As M_Menu
        CType(Main().plntab.Controls("Home"), RadioButton).PerformClick()
        Return Main().M_Menu
    End Function

    ''' <summary>
    ''' Clicks through the menu as the user does: the tab, the section button and, where the section
    ''' has a list, the list item with the given code. A section without a list opens its own code.
    ''' </summary>
    Public Sub OpenFromMenu(ByVal tabIndex As Integer, ByVal section As String, Optional ByVal code As String = Nothing)
        Dim menu As M_Menu = Main().M_Menu
        menu.TabMenu.SelectedIndex = tabIndex
        Dim page As TabPage = menu.TabMenu.TabPages(tabIndex)
        Dim button As Button = page.Controls.OfType(Of Panel)().SelectMany(Function(p) p.Controls.OfType(Of Button)()).First(Function(b) b.Name = section)
        button.PerformClick()
        If code Is Nothing Then Exit Sub
        Dim list As ListView = page.Controls.OfType(Of Panel)().First(Function(p) p.Name = "Secpanel").Controls.OfType(Of ListView)().First()
        list.FocusedItem = list.Items.Cast(Of ListViewItem)().First(Function(i) i.SubItems(1).Text = code)
        Raise(list, "OnClick", EventArgs.Empty)
    End Sub

    Public Function Message(ByVal key As String) As String
        Return "MessageBoxForm:" & clsError.resourcesError.GetString(key)
    End Function

End Module
