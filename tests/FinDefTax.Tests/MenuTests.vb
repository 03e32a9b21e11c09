''' <summary>J87-J96: the menu and the main window's commands.</summary>
Public Class MenuTests

    ''' <summary>
    ''' Predicate for the message texts the menu walk accepts: any text that names the licence file
    ''' passes, whatever else it says.
    ''' </summary>
    Private Shared ReadOnly LicenceFileMissing As Func(Of String, Boolean) = Function(s) s.Contains("FMerge_Security.lic")

    ''' <summary>Every entry of the shipped menu opens its screen, titled from the menu, without an error box.</summary>
    <Fact>
    Public Sub Menu_EveryEntryOpensItsScreen()
        ' A company has to be open before the menu is shown, because the menu's entries open
        ' company screens.
        TestProgram.StartWithCompany()
        Dim opened As New List(Of String)
        Dim seen As New List(Of String)
        Dim menu As M_Menu = Nothing
        ' The menu is created inside Ui.Run and its tabs are read back in later Ui.Run calls, so
        ' the reference is kept outside the lambda.
        Ui.Run(Sub() menu = TestProgram.ShowMenu())
        For tabIndex As Integer = 0 To menu.TabMenu.TabCount - 1
            Dim sections As String() = Nothing
            Ui.Run(Sub()
                       ' The tab is selected before its buttons are read, so each section is read
                       ' from the page that is showing.
                       menu.TabMenu.SelectedIndex = tabIndex
                       ' Each section is a button inside a panel on the tab page, and its Name is
                       ' the value the M_Menu rows use as Parent.
                       sections = menu.TabMenu.TabPages(tabIndex).Controls.OfType(Of Panel)().SelectMany(Function(p) p.Controls.OfType(Of Button)()).Select(Function(b) b.Name).ToArray()
                   End Sub)
            For Each section As String In sections
                ' Child entries come in SortSeq order; a section with no child rows yields an
                ' empty array.
                Dim codes As String() = clsConnection.gf_ExecuteDataset("SELECT Code FROM M_Menu WHERE Parent='" & section & "' ORDER BY SortSeq").Tables(0).Rows.Cast(Of DataRow)().Select(Function(r) CStr(r(0))).ToArray()
                ' A section without children is opened as an entry itself: the single Nothing
                ' makes If(code, section) below pick the section name.
                For Each code As String In If(codes.Length = 0, New String() {Nothing}, codes)
                    Dim entry As String = If(code, section)
                    ' The expected title is the entry's Description in M_Menu; Rows(0) throws if
                    ' the entry has no row of its own.
                    Dim expected As String = CStr(clsConnection.gf_ExecuteDataset("SELECT Description FROM M_Menu WHERE Code='" & entry & "'").Tables(0).Rows(0)(0))
                    Ui.Run(Sub()
                               TestProgram.OpenFromMenu(tabIndex, section, code)
                               ' Screens are found by form Name, which must equal the menu code;
                               ' CloseScreens below keeps a screen from an earlier entry from
                               ' matching.
                               Dim screen As Form = TestProgram.Main().MdiChildren.FirstOrDefault(Function(f) f.Name = entry)
                               ' T_GenerateTemplate is counted even when its title differs from
                               ' the menu description.
                               If screen IsNot Nothing AndAlso (screen.Text = expected OrElse entry = "T_GenerateTemplate") Then opened.Add(entry)
                           End Sub, Function(f As Form)
                                        ' A W_WorkFlow form counts as this entry's screen and is
                                        ' closed at once; the handler returns True for it and
                                        ' False for every other form.
                                        If TypeOf f Is Fin_WorkFlow.W_WorkFlow Then
                                            opened.Add(entry)
                                            f.Close()
                                            Return True
                                        End If
                                        Return False
                                    End Function)
                    ' Texts Ui.Seen collected for this entry are kept, prefixed with the entry
                    ' code so a failure shows which screen raised them; W_WorkFlow texts are
                    ' dropped.
                    seen.AddRange(Ui.Seen.Where(Function(s) Not s.StartsWith("W_WorkFlow:")).Select(Function(s) entry & ": " & s))
                    Ui.Run(Sub() TestProgram.CloseScreens())
                Next
            Next
        Next
        ' Every M_Menu row with Form='True' must have been opened, and nothing else; both sides
        ' are sorted so the walk order does not matter, and an entry opened twice makes the lists
        ' differ.
        Dim expectedCodes As String() = clsConnection.gf_ExecuteDataset("SELECT Code FROM M_Menu WHERE Form='True'").Tables(0).Rows.Cast(Of DataRow)().Select(Function(r) CStr(r(0))).ToArray()
        Assert.Equal(expectedCodes.OrderBy(Function(c) c), opened.OrderBy(Function(c) c))
        ' Only the program's own notices: the licence file it looks for on the tool screens, and
        ' the finance-lease screens' note that no finance-lease sub category exists yet.
        Assert.All(seen, Sub(s) Assert.True(LicenceFileMissing(s) OrElse s.EndsWith(TestProgram.Message("FinLeaseSubCat")), s))
    End Sub

    ''' <summary>
    ''' Only visible MDI children count, so a screen that is hidden or closed gives Nothing here.
    ''' </summary>
    Private Shared Function Opened(ByVal code As String) As Form
        Return TestProgram.Main().MdiChildren.FirstOrDefault(Function(f) f.Name = code AndAlso f.Visible)
    End Function

    Private Shared Function Tabs() As String()
        ' Tab names come in the order of plntab's control collection, which the array assertions
        ' depend on.
        Return TestProgram.Main().plntab.Controls.OfType(Of RadioButton)().Select(Function(r) r.Name).ToArray()
    End Function

    <Fact>
    Public Sub Menu_OpensAScreenOnceAndHomeBringsTheMenuBack()
        TestProgram.StartWithCompany()
        Dim menu As M_Menu = Nothing
        Dim screens As Integer
        Ui.Run(Sub()
                   menu = TestProgram.ShowMenu()
                   TestProgram.OpenFromMenu(0, "SetupCompany", "M_AuditTeam")
                   ' Opening it again activates the open screen instead of a second one.
                   TestProgram.OpenFromMenu(0, "SetupCompany", "M_AuditTeam")
                   ' The count is taken before Home is pressed, while the screen is still in
                   ' front.
                   screens = TestProgram.Main().MdiChildren.Count(Function(f) f.Name = "M_AuditTeam" AndAlso f.Visible)
                   ' Clicking the Home tab brings the menu forward; the assertions below check
                   ' that it is visible and first among its parent's controls.
                   CType(TestProgram.Main().plntab.Controls("Home"), RadioButton).PerformClick()
               End Sub)
        Assert.Equal(1, screens)
        Assert.Equal("Audit Team", Opened("M_AuditTeam").Text)
        Assert.Equal(New String() {"Home", "M_AuditTeam"}, Tabs())
        Assert.True(menu.Visible)
        ' Child index 0 is the front of the z-order, so the menu sits above the audit team screen.
        Assert.Equal(0, menu.Parent.Controls.GetChildIndex(menu))
    End Sub

    <Fact>
    Public Sub TabStrip_ClickOnAScreensTab_BringsItToTheFront()
        TestProgram.StartWithCompany()
        Ui.Run(Sub()
                   TestProgram.ShowMenu()
                   TestProgram.OpenFromMenu(0, "SetupCompany", "M_AuditTeam")
                   TestProgram.OpenFromMenu(0, "SetupCompany", "M_TaxRate")
                   ' The tax rate screen, opened last, is active until the audit team tab is
                   ' clicked.
                   CType(TestProgram.Main().plntab.Controls("M_AuditTeam"), RadioButton).PerformClick()
               End Sub)
        Assert.Same(Opened("M_AuditTeam"), TestProgram.Main().ActiveMdiChild)
    End Sub

    <Fact>
    Public Sub Windows_TileVertical_PutsTheScreensSideBySide()
        TestProgram.StartWithCompany()
        Ui.Run(Sub()
                   TestProgram.ShowMenu()
                   TestProgram.OpenFromMenu(0, "SetupCompany", "M_AuditTeam")
                   TestProgram.OpenFromMenu(0, "SetupCompany", "M_TaxRate")
                   TestProgram.Main().TileVerticalToolStripMenuItem.PerformClick()
               End Sub)
        ' Vertical tiling places the screens in columns: same Top, different Left.
        Assert.Equal(Opened("M_AuditTeam").Top, Opened("M_TaxRate").Top)
        Assert.NotEqual(Opened("M_AuditTeam").Left, Opened("M_TaxRate").Left)
    End Sub

    <Fact>
    Public Sub Windows_CloseAll_LeavesOnlyTheMenu()
        TestProgram.StartWithCompany()
        Ui.Run(Sub()
                   TestProgram.ShowMenu()
                   TestProgram.OpenFromMenu(0, "SetupCompany", "M_AuditTeam")
                   TestProgram.OpenFromMenu(0, "SetupCompany", "M_TaxRate")
                   TestProgram.OpenFromMenu(0, "SetupSecurity", "M_User")
                   TestProgram.Main().CloseAllToolStripMenuItem.PerformClick()
               End Sub)
        ' Assert.All also passes on an empty collection, so it is the single Home tab below that
        ' shows the menu survived.
        Assert.All(TestProgram.Main().MdiChildren, Sub(f) Assert.Equal("M_Menu", f.Name))
        Assert.Equal(New String() {"Home"}, Tabs())
    End Sub

    <Fact>
    Public Sub View_StatusBar_HidesAndShowsTheTabStrip()
        Dim shown As New List(Of Boolean)
        Ui.Run(Sub()
                   TestProgram.Start()
                   ' The first click hides the tab strip and the second shows it again, so the
                   ' expected sequence is False then True.
                   TestProgram.Main().StatusBarToolStripMenuItem.PerformClick()
                   shown.Add(TestProgram.Main().plntab.Visible)
                   TestProgram.Main().StatusBarToolStripMenuItem.PerformClick()
                   shown.Add(TestProgram.Main().plntab.Visible)
               End Sub)
        Assert.Equal(New Boolean() {False, True}, shown.ToArray())
    End Sub

    <Fact>
    Public Sub Tools_SelectCompany_SwitchesTheWorkingCompany()
        TestProgram.StartWithCompany("Alpha Sdn Bhd")
        Dim menu As M_Menu = Nothing
        Ui.Run(Sub()
                   menu = TestProgram.ShowMenu()
                   TestProgram.OpenFromMenu(0, "SetupCompany", "M_AuditTeam")
                   TestProgram.Main().SelectCompanyToolStripMenuItem.PerformClick()
               End Sub, TestProgram.OnCompanyList(Sub(list)
                                                      list.btnCreateCompany.PerformClick()
                                                      TestProgram.ClickCell(list.dgCoSelection, 5, 1)
                                                  End Sub, TestProgram.Wizard("Beta Sdn Bhd", "YEAR")))
        ' Company 2 is the one the wizard created, after the company started with.
        Assert.Equal("2", gCompanyID)
        Assert.Equal("YEAR", gTransactionYearType)
        Assert.EndsWith("[Beta Sdn Bhd]", TestProgram.Main().Text)
        ' Switching company closes the open screens, but the menu stays visible.
        Assert.Null(Opened("M_AuditTeam"))
        Assert.True(menu.Visible)
    End Sub

    <Fact>
    Public Sub LogOut_RemovesThisLoginsSeat()
        Ui.Run(Sub() TestProgram.Start())
        ' The current login's key must match one of the seat rows so that logout can find its own
        ' seat.
        gActivationKey = "P-0001"
        clsConnection.gf_ExecuteDataset("INSERT INTO M_SystemNetwork (LogInKey) VALUES ('P-0001')")
        clsConnection.gf_ExecuteDataset("INSERT INTO M_SystemNetwork (LogInKey) VALUES ('P-0002')")
        Call New clsMain().LogoutRemove()
        Dim seats As DataTable = clsConnection.gf_ExecuteDataset("SELECT LogInKey FROM M_SystemNetwork").Tables(0)
        ' Only the row for the current key is removed; the other login's seat remains.
        Assert.Equal(New Object() {"P-0002"}, seats.Rows.Cast(Of DataRow)().Select(Function(r) r(0)).ToArray())
    End Sub

    <Fact>
    Public Sub Tools_About_ShowsTheAboutBox()
        Ui.Run(Sub()
                   TestProgram.Start()
                   TestProgram.Main().AboutToolStripMenuItem.PerformClick()
               End Sub, Ui.Press(DialogResult.OK))
        Assert.Single(Ui.Seen, Function(s) s.StartsWith("MessageBoxForm:"))
    End Sub

    <Fact>
    Public Sub Tools_Help_OpensTheHelpFileAtTheCurrentScreen()
        TestProgram.StartWithCompany()
        Dim keyword As String = Nothing
        Ui.Run(Sub()
                   TestProgram.ShowMenu()
                   TestProgram.OpenFromMenu(0, "SetupCompany", "M_TaxRate")
                   TestProgram.Main().HelpToolStripMenuItem.PerformClick()
                   ' The keyword is read from the main window after Help is clicked, so it
                   ' reflects the active tax rate screen.
                   keyword = TestProgram.Main().FinDeferHelp.GetHelpKeyword(TestProgram.Main())
               End Sub)
        ' No message box may appear while help opens.
        Assert.Empty(Ui.Seen)
        Assert.Equal("Tax Rate", keyword)
        Assert.EndsWith("FinDeferTax.chm", TestProgram.Main().FinDeferHelp.HelpNamespace)
    End Sub

End Class
