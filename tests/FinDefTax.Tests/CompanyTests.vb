Imports System.IO

''' <summary>J03-J06: log in, then choose or create the working company.</summary>
Public Class CompanyTests

    <Fact>
    Public Sub Login_AsTheAdministrator_OpensTheCompanyList()
        ' Clearing the global first means the later check for "1" can only pass if this login set
        ' it.
        gLoginId = Nothing
        Ui.Run(Sub()
                   TestProgram.Start()
                   ' OnCompanyList runs its callback against the company selection screen once it
                   ' appears; a fresh start has no companies, so the grid must be empty.
                   TestProgram.Login("admin", "admin")
               End Sub, TestProgram.OnCompanyList(Sub(list) Assert.Equal(0, list.dgCoSelection.Rows.Count)))
        ' Ui.Seen records each screen and message shown during Ui.Run, and the selection screen's
        ' entries carry this prefix.
        Assert.Contains(Ui.Seen, Function(s) s.StartsWith("M_CompanySelection:"))
        Assert.Equal("1", gLoginId)
        ' The administrator logs in with both login id and group id "1", and the login screen is
        ' hidden afterwards.
        Assert.Equal("1", gGroupId)
        Assert.False(TestProgram.Screen(Of M_Login)().Visible)
    End Sub

    <Fact>
    Public Sub Login_WithAWrongPassword_IsRefused()
        ' Cleared here so the null check below proves the refused login left it unset.
        gLoginId = Nothing
        Ui.Run(Sub()
                   TestProgram.Start()
                   ' The password differs from the valid one only in letter case, so this also
                   ' shows the check is case-sensitive.
                   TestProgram.Login("admin", "Admin")
               End Sub)
        Assert.Contains(TestProgram.Message("InvalidLogin"), Ui.Seen)
        Assert.DoesNotContain(Ui.Seen, Function(s) s.StartsWith("M_CompanySelection:"))
        Assert.Null(gLoginId)
        Assert.True(TestProgram.Screen(Of M_Login)().Visible)
    End Sub

    <Fact>
    Public Sub NewCompany_WithTheWizard_IsListedAndOpensWithFullRights()
        ' Rows are copied inside the callback while the selection screen is still open, and
        ' checked after Ui.Run returns.
        Dim listed As New List(Of String)
        Ui.Run(Sub()
                   TestProgram.Start()
                   TestProgram.Login("admin", "admin")
               End Sub, TestProgram.OnCompanyList(Sub(list)
                                                      ' The click opens the create wizard, which is
                                                      ' answered by the Wizard handler passed after the
                                                      ' callback with the name "Beta Sdn Bhd".
                                                      list.btnCreateCompany.PerformClick()
                                                      For Each row As DataGridViewRow In list.dgCoSelection.Rows
                                                          listed.Add(row.Cells("CompanyID").Value & "|" & row.Cells("CompanyName").Value & "|" & row.Cells("CurrentYear").Value)
                                                      Next
                                                  End Sub, TestProgram.Wizard("Beta Sdn Bhd")))
        ' Exactly one row, with id "1" and year 2025, shows the wizard gave the first company id 1
        ' and current year 2025.
        Assert.Equal(New String() {"1|Beta Sdn Bhd|2025"}, listed.ToArray())
        Dim periods As DataSet = clsConnection.gf_ExecuteDataset("SELECT FiscalMonth FROM M_Period WHERE CompanyID='1' AND FiscalYear='2025'")
        ' Creating the company also wrote twelve fiscal-month periods for 2025.
        Assert.Equal(12, periods.Tables(0).Rows.Count)
        ' Every screen opens with New, Save and Delete for the administrator's group.
        gCompanyID = "1"
        ' Filled inside Ui.Run and asserted outside it, after the screen is closed.
        Dim tools As ToolStripItem() = Nothing
        Ui.Run(Sub()
                   Call New clsMain().ShowForm("M_AuditTeam", TestProgram.Main(), "Audit Team")
                   Dim screen As M_AuditTeam = TestProgram.Screen(Of M_AuditTeam)()
                   tools = screen.tsAuditTeam.Items.Cast(Of ToolStripItem)().Take(3).ToArray()
                   screen.Close()
               End Sub)
        ' The item name is the failure message, so a disabled button is reported by name.
        Assert.All(tools, Sub(item) Assert.True(item.Enabled, item.Name))
    End Sub

    <Fact>
    Public Sub SelectCompany_FromTheList_MakesItTheWorkingCompany()
        ' StartWithCompany logs in and selects the named company, setting the globals checked
        ' below.
        TestProgram.StartWithCompany("Alpha Sdn Bhd")
        Assert.Equal("1", gCompanyID)
        Assert.Equal("2025", gCurrentYear)
        Assert.Equal("MONTH", gTransactionYearType)
        Assert.Equal("Alpha Sdn Bhd", gCompanyName)
        Assert.Equal("1", gGroupId)
        ' The main window's title ends with the working company's name in brackets.
        Assert.EndsWith("[Alpha Sdn Bhd]", TestProgram.Main().Text)
    End Sub

    ''' <summary>A click on a data column or an empty list chooses nothing.</summary>
    <Fact>
    Public Sub SelectCompany_ClickOnADataColumn_ChoosesNothing()
        Dim stillOpen As Boolean
        ' Cleared so the null check proves the click did not select a company.
        gCompanyName = Nothing
        Ui.Run(Sub()
                   TestProgram.Start()
                   TestProgram.Login("admin", "admin")
               End Sub, TestProgram.OnCompanyList(Sub(list)
                                                      list.btnCreateCompany.PerformClick()
                                                      ' Clicks a cell in the first row of the newly
                                                      ' created company, in a column that does not select
                                                      ' it.
                                                      TestProgram.ClickCell(list.dgCoSelection, 1, 0)
                                                      stillOpen = list.Visible
                                                  End Sub, TestProgram.Wizard("Gamma Bhd")))
        ' The list stays open, because nothing was chosen.
        Assert.True(stillOpen)
        Assert.Null(gCompanyName)
    End Sub

    <Fact>
    Public Sub UpdateCompany_FromTheList_OpensTheMenuAndTheCompanyProfile()
        Ui.Run(Sub()
                   TestProgram.Start()
                   TestProgram.Login("admin", "admin")
               End Sub, TestProgram.OnCompanyList(Sub(list)
                                                      list.btnCreateCompany.PerformClick()
                                                      ' Unlike the click above, this cell opens the update
                                                      ' path for the company "Delta Bhd".
                                                      TestProgram.ClickCell(list.dgCoSelection, 4, 0)
                                                  End Sub, TestProgram.Wizard("Delta Bhd")))
        Dim profile As M_CompanyProfile = TestProgram.Screen(Of M_CompanyProfile)()
        Assert.NotNull(profile)
        Assert.Equal("Delta Bhd", profile.txtCompanyName.Text)
        ' The profile screen is hosted in the main window's plntab panel under its own form name.
        Assert.NotNull(TestProgram.Main().plntab.Controls("M_CompanyProfile"))
        ' A menu child window with at least one tab page must be open beside the profile.
        Assert.True(TestProgram.Main().MdiChildren.OfType(Of M_Menu)().Any(Function(m) m.TabMenu.TabPages.Count > 0))
    End Sub

End Class
