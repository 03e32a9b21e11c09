Imports System.Data.SqlClient
Imports System.Reflection

''' <summary>J08-J13, J20-J24: the company's set-up, and its users, user groups and rights.</summary>
Public Class SetupTests

    ''' <summary>
    ''' The screen is opened through clsMain.ShowForm, with the menu code as both the form code and
    ''' the last argument, under the main window. The shown instance is then fetched with
    ''' TestProgram.Screen instead of being constructed with New.
    ''' </summary>
    Private Shared Function Open(Of T As Form)(ByVal code As String) As T
        Call New clsMain().ShowForm(code, TestProgram.Main(), code)
        Return TestProgram.Screen(Of T)()
    End Function

    ''' <summary>The rows of a query, each value as text.</summary>
    Private Shared Function Rows(ByVal sql As String) As String()()
        ' Only the first table of the dataset is read. Each value goes through CStr and DBNull
        ' becomes Nothing, so asserts compare plain string arrays, with booleans as "True" or
        ' "False" and numbers as their text.
        Return clsConnection.gf_ExecuteDataset(sql).Tables(0).Rows.Cast(Of DataRow)().Select(Function(r) r.ItemArray.Select(Function(v) If(IsDBNull(v), Nothing, CStr(v))).ToArray()).ToArray()
    End Function

    ''' <summary>The message boxes seen, without the screens' own "Save the changes?" when a tab is left.</summary>
    Private Shared Function Messages() As String()
        ' Only this exact prompt is dropped, so the asserts still check the order and count of
        ' every other message box.
        Return Ui.Seen.Where(Function(s) s <> "MessageBoxForm:Save the changes?").ToArray()
    End Function

    Private Shared Function ErrorOf(ByVal ctl As Control) As String
        ' Field errors are read from the main window's ErrorProvider, the one the screens set
        ' their errors on.
        Return TestProgram.Main().ErrorProvider.GetError(ctl)
    End Function

    Private Shared Function Text(ByVal key As String) As String
        ' Expected texts come from the same resources the screens use, so the asserts do not
        ' depend on the wording.
        Return clsError.resourcesError.GetString(key)
    End Function

    ''' <summary>Double-clicks a row of a summary grid (the screens handle DoubleClick or CellDoubleClick).</summary>
    Private Shared Sub DoubleClickRow(ByVal grid As DataGridView, ByVal row As Integer)
        ' The first cell of the row is selected, then both double-click events are raised, so the
        ' helper works whichever of the two events a screen handles.
        TestProgram.ClickCell(grid, 0, row)
        TestProgram.Raise(grid, "OnDoubleClick", EventArgs.Empty)
        TestProgram.Raise(grid, "OnCellDoubleClick", New DataGridViewCellEventArgs(0, row))
    End Sub

    ''' <summary>Ticks a box of a grid that edits on enter: away from the box, so that the grid's EndEdit keeps it.</summary>
    Private Shared Sub Tick(ByVal row As DataGridViewRow, ByVal column As Integer, Optional ByVal value As Boolean = True)
        ' The current cell is moved to the first visible cell of another column before the value
        ' is set, so the box is not the cell in edit mode and a later EndEdit keeps the new value.
        ' First throws if the row has no such cell.
        row.DataGridView.CurrentCell = row.Cells.Cast(Of DataGridViewCell)().First(Function(c) c.Visible AndAlso c.ColumnIndex <> column)
        row.Cells(column).Value = value
    End Sub

    ''' <summary>Adds a user group for the working company on the User Group screen; returns its Id.</summary>
    Private Shared Function NewGroup(ByVal name As String) As String
        ' The company row is matched on column 1 against gCompanyID and its column 0 box is
        ' ticked. A group saved with no company ticked is refused with ErrorCheckBoxSelect, as the
        ' rules test shows.
        Ui.Run(Sub()
                   Dim screen As M_UserGroup = Open(Of M_UserGroup)("M_UserGroup")
                   screen.NewToolStripButton.PerformClick()
                   screen.txtGroupName.Text = name
                   screen.txtDescription.Text = name
                   Tick(screen.dgCompany.Rows.Cast(Of DataGridViewRow)().First(Function(r) CStr(r.Cells(1).Value) = gCompanyID), 0)
                   screen.SaveToolStripButton.PerformClick()
               End Sub)
        ' The Id comes from the first row and column of the lookup. It fails with an index error
        ' if the save wrote nothing, and it assumes the group name is unique.
        Return Rows("SELECT Id FROM M_UserGroup WHERE GroupName='" & name & "'")(0)(0)
    End Function

    ''' <summary>Adds a login in the given group on the User screen; returns its LoginId.</summary>
    Private Shared Function NewUser(ByVal login As String, ByVal group As String) As String
        Ui.Run(Sub()
                   Dim screen As M_User = Open(Of M_User)("M_User")
                   screen.NewToolStripButton.PerformClick()
                   screen.txtUserId.Text = login
                   screen.txtPassword.Text = "P@ss1"
                   screen.txtRepassword.Text = "P@ss1"
                   ' FindStringExact returns -1 when no item has that exact text, which leaves the
                   ' combo with no group selected.
                   screen.CmbUserGroup.SelectedIndex = screen.CmbUserGroup.FindStringExact(group)
                   screen.SaveToolStripButton.PerformClick()
               End Sub)
        ' As with groups, the LoginId comes from the first matching row and fails if the user was
        ' not saved.
        Return Rows("SELECT LoginId FROM M_User WHERE UserLogin='" & login & "'")(0)(0)
    End Function

    ' ---- J08 company profile ------------------------------------------------------------------

    <Fact>
    Public Sub CompanyProfile_Save_WritesTheProfile()
        TestProgram.StartWithCompany()
        Ui.Run(Sub()
                   Dim screen As M_CompanyProfile = Open(Of M_CompanyProfile)("M_CompanyProfile")
                   screen.txtCompanyName.Text = "Alpha Holdings"
                   screen.chkIAA.Checked = True
                   screen.cmbTransType.SelectedValue = "YEAR"
                   ' What Save does before it restarts the program.
                   Dim profile As New clsCompanyProfile
                   ' Validation and saving are called on clsCompanyProfile directly, so the
                   ' restart behind the Save button never runs. The record is written only if
                   ' gf_Validate passes, and the empty Messages shows that it did not raise a box.
                   If profile.gf_Validate(screen) Then profile.gf_SaveRecord(screen, gCompanyID)
               End Sub)
        Assert.Empty(Messages())
        ' The ticked IAA box is stored as IAADataLock "True", while RADataLock keeps "False". The
        ' other columns hold the entered name and type, or values left from the test company.
        Assert.Equal({"Alpha Holdings", "YEAR", "True", "False", "2025", "CO-13"}, Rows("SELECT CompanyName, ParameterID, IAADataLock, RADataLock, CurrentYear, CompanyNo FROM M_CompanyProfile WHERE CompanyID='1'")(0))
    End Sub

    <Fact>
    Public Sub CompanyProfile_Validate_MarksBlankFieldsAndAZeroDivisor()
        TestProgram.StartWithCompany()
        Dim valid As Boolean = True
        Dim errors As String() = Nothing
        Ui.Run(Sub()
                   Dim screen As M_CompanyProfile = Open(Of M_CompanyProfile)("M_CompanyProfile")
                   ' Blank year, name and number each get their own error. For the divisors, 5/0
                   ' gets CompanyDivideZero while 0/0 gets no error, so a zero divisor is only
                   ' flagged when its dividend is non-zero.
                   screen.txtCurrentYear.Text = ""
                   screen.txtCompanyName.Text = ""
                   screen.txtCompanyNo.Text = ""
                   screen.numCAValue1.Text = "5"
                   screen.numCAValue2.Text = "0"
                   screen.numDepValue1.Text = "0"
                   screen.numDepValue2.Text = "0"
                   valid = New clsCompanyProfile().gf_Validate(screen)
                   errors = {ErrorOf(screen.txtCurrentYear), ErrorOf(screen.txtCompanyName), ErrorOf(screen.txtCompanyNo), ErrorOf(screen.numCAValue2), ErrorOf(screen.numDepValue2)}
               End Sub)
        Assert.False(valid)
        Assert.Equal({Text("CompanyYear"), Text("CompanyName"), Text("CompanyNo"), Text("CompanyDivideZero"), ""}, errors)
    End Sub

    ''' <summary>Delete runs the procedure, then restarts the program.</summary>
    <Fact>
    Public Sub CompanyProfile_Delete_RemovesTheCompanyFromEveryTable()
        TestProgram.StartWithCompany()
        ' Group 1's rows in company 1 are counted before the delete. The final assert compares
        ' that count with the whole table, so those rows must be all of M_GroupAccess and must
        ' survive the procedure.
        Dim template As Integer = Rows("SELECT * FROM M_GroupAccess WHERE GroupId=1 AND CompanyId='1'").Length
        Dim prm As New SqlParameter("@CompanyID", SqlDbType.NVarChar, 100)
        prm.Value = "1"
        ' The procedure is called directly with the company id as an NVarChar(100) parameter, so
        ' the program restart that follows a delete from the screen is skipped.
        clsConnection.gf_ExecuteStoredProcedure(CommandType.StoredProcedure, "Finproc_M_CompanyProfileDelete", prm)
        ' Company 1 is the only company, so each listed table must end up empty.
        For Each table As String In {"M_CompanyProfile", "M_Year", "M_Quater", "M_Period", "M_UserGroup_Details", "M_UserGroup_Access"}
            Assert.Empty(Rows("SELECT * FROM " & table))
        Next
        ' The rights of group 1 in company 1 stay: new groups copy them.
        Assert.Equal(template, Rows("SELECT * FROM M_GroupAccess").Length)
    End Sub

    ' ---- J09 audit team -----------------------------------------------------------------------

    <Fact>
    Public Sub AuditTeam_NewEditDelete()
        TestProgram.StartWithCompany()
        ' The snapshots are taken inside the run because the final delete empties the table.
        Dim saved, edited As String()()
        Ui.Run(Sub()
                   Dim screen As M_AuditTeam = Open(Of M_AuditTeam)("M_AuditTeam")
                   screen.NewToolStripButton.PerformClick()
                   screen.txtName.Text = "Tan Ah Kow"
                   screen.txtInitial.Text = "TAK"
                   screen.cmbPosition.SelectedValue = "MANAGER"
                   screen.SaveToolStripButton.PerformClick()
                   saved = Rows("SELECT * FROM M_AuditTeam")
                   ' Double-clicking row 0 loads the saved record, so the second save updates it.
                   ' Single then proves the table still holds one row, with only the initial
                   ' changed.
                   DoubleClickRow(screen.dgAuditTeam, 0)
                   screen.txtInitial.Text = "TK"
                   screen.SaveToolStripButton.PerformClick()
                   edited = Rows("SELECT * FROM M_AuditTeam")
                   DoubleClickRow(screen.dgAuditTeam, 0)
                   screen.DeleteToolStripButton.PerformClick()
               End Sub, Ui.Press(DialogResult.Yes))
        Assert.Equal({"1", "1", "Tan Ah Kow", "TAK", "MANAGER"}, saved.Single())
        Assert.Equal({"1", "1", "Tan Ah Kow", "TK", "MANAGER"}, edited.Single())
        Assert.Empty(Rows("SELECT * FROM M_AuditTeam"))
    End Sub

    <Fact>
    Public Sub AuditTeam_Save_NeedsNameAndInitial()
        TestProgram.StartWithCompany()
        Dim errors As New List(Of String)
        Ui.Run(Sub()
                   Dim screen As M_AuditTeam = Open(Of M_AuditTeam)("M_AuditTeam")
                   screen.NewToolStripButton.PerformClick()
                   ' Each save leaves out one required field. Each sets its own error and writes
                   ' nothing, as the empty table at the end shows.
                   screen.txtInitial.Text = "TAK"
                   screen.SaveToolStripButton.PerformClick()
                   errors.Add(ErrorOf(screen.txtName))
                   screen.txtName.Text = "Tan Ah Kow"
                   screen.txtInitial.Text = ""
                   screen.SaveToolStripButton.PerformClick()
                   errors.Add(ErrorOf(screen.txtInitial))
               End Sub)
        Assert.Equal({Text("AuditName"), Text("AuditInitial")}, errors)
        Assert.Empty(Rows("SELECT * FROM M_AuditTeam"))
    End Sub

    ' ---- J10 financial years and periods ------------------------------------------------------

    <Fact>
    Public Sub Period_Save_RewritesTheYearsMonths_AndDeleteRemovesTheYear()
        TestProgram.StartWithCompany()
        Dim year, quarters, months As String()()
        Ui.Run(Sub()
                   Dim screen As M_Period = Open(Of M_Period)("M_Period")
                   screen.tabPeriod.SelectTab("tabpDetails")
                   ' Worked case: a start of 1 July 2025, one click of btnNewQuater and a save
                   ' give fiscal year 2025, a single quarter over the whole year, and twelve
                   ' months in quarter 1. Month 1 runs 2025-07-01 to 07-31 and month 12 runs
                   ' 2026-06-01 to 06-30.
                   screen.dtStartDate.Value = New Date(2025, 7, 1)
                   screen.dtEndDate.Value = New Date(2026, 6, 30)
                   screen.btnNewQuater.PerformClick()
                   screen.SaveToolStripButton.PerformClick()
                   year = Rows("SELECT FiscalYear, date(StartDate), date(EndDate) FROM M_Year")
                   quarters = Rows("SELECT Quater, date(StartDate), date(EndDate) FROM M_Quater")
                   ' FiscalMonth is cast to int so that months 10 to 12 sort after 9 instead of
                   ' after 1, as they would as text.
                   months = Rows("SELECT FiscalMonth, date(StartDate), date(EndDate), Quater FROM M_Period ORDER BY CAST(FiscalMonth AS int)")
                   DoubleClickRow(screen.dgFiscalYear, 0)
                   screen.DeleteToolStripButton.PerformClick()
               End Sub, Ui.Press(DialogResult.Yes))
        Assert.Equal({"2025", "2025-07-01", "2026-06-30"}, year.Single())
        Assert.Equal({"1", "2025-07-01", "2026-06-30"}, quarters.Single())
        Assert.Equal(12, months.Length)
        Assert.Equal({"1", "2025-07-01", "2025-07-31", "1"}, months(0))
        Assert.Equal({"12", "2026-06-01", "2026-06-30", "1"}, months(11))
        ' Deleting the year from the summary grid is expected to remove its year, quarter and
        ' month rows together.
        Assert.Empty(Rows("SELECT FiscalYear FROM M_Year UNION ALL SELECT FiscalYear FROM M_Quater UNION ALL SELECT FiscalYear FROM M_Period"))
    End Sub

    <Fact>
    Public Sub Period_Validate_YearDatesAndMonths()
        TestProgram.StartWithCompany()
        Dim errors As New List(Of String)
        Dim proposedEnd As Date
        Ui.Run(Sub()
                   Dim screen As M_Period = Open(Of M_Period)("M_Period")
                   Dim period As New clsPeriod
                   screen.tabPeriod.SelectTab("tabpDetails")
                   screen.txtFiscalYear.Text = ""
                   period.gf_Validate(screen)
                   errors.Add(ErrorOf(screen.txtFiscalYear))
                   screen.txtFiscalYear.Text = "2025"
                   ' After this failed check the end date box holds 31 March 2025 instead of the
                   ' entered date. The test captures that value as proposedEnd.
                   screen.dtEndDate.Value = New Date(2024, 12, 31)
                   period.gf_Validate(screen)
                   errors.Add(ErrorOf(screen.dtEndDate))
                   proposedEnd = screen.dtEndDate.Value
                   ' The months still run Jan-Dec 2025.
                   screen.dtStartDate.Value = New Date(2025, 2, 1)
                   screen.dtEndDate.Value = New Date(2026, 1, 31)
                   ' The dates move by a month without regenerating the months, so gf_Validate
                   ' returns False, which CStr turns into "False", and sets InvalidPeriod on
                   ' btnNewQuater.
                   errors.Add(CStr(period.gf_Validate(screen)) & ":" & ErrorOf(screen.btnNewQuater))
               End Sub)
        Assert.Equal({Text("BlankFinancialYear"), Text("InvalidEndDate"), "False:" & Text("InvalidPeriod")}, errors)
        Assert.Equal(New Date(2025, 3, 31), proposedEnd.Date)
    End Sub

    ' ---- J11 report reference numbers ---------------------------------------------------------

    <Fact>
    Public Sub ReportReferenceNo_SaveUpdateDelete()
        TestProgram.StartWithCompany()
        Const QUERY As String = "SELECT CompanyID, ScheduleO, ScheduleQ, ScheduleI_1_1, ScheduleP_2_2 FROM M_ReportReferenceNo"
        Dim saved, updated As String()()
        Ui.Run(Sub()
                   Dim screen As M_ReportReferenceNo = Open(Of M_ReportReferenceNo)("M_ReportReferenceNo")
                   screen.txtScheduleO.Text = "O-01"
                   screen.txtScheduleQ.Text = "Q-01"
                   screen.txtScheduleI_1_1.Text = "I-1-1"
                   screen.SaveToolStripButton.PerformClick()
                   saved = Rows(QUERY)
                   ' The first snapshot reads "" and not Nothing for the untouched schedule, so an
                   ' empty field is stored as empty text, not NULL. The second save updates the
                   ' same company row, which Single checks.
                   screen.txtSecheduleP_2_2.Text = "P-2-2"
                   screen.SaveToolStripButton.PerformClick()
                   updated = Rows(QUERY)
                   screen.DeleteToolStripButton.PerformClick()
               End Sub, Ui.Press(DialogResult.Yes))
        Assert.Equal({"1", "O-01", "Q-01", "I-1-1", ""}, saved.Single())
        Assert.Equal({"1", "O-01", "Q-01", "I-1-1", "P-2-2"}, updated.Single())
        Assert.Empty(Rows(QUERY))
    End Sub

    ' ---- J12 tax rates ------------------------------------------------------------------------

    <Fact>
    Public Sub TaxRate_Save_WritesTheYearsRates()
        TestProgram.StartWithCompany()
        Dim saved As String()() = Nothing
        Ui.Run(Sub()
                   Dim screen As M_TaxRate = Open(Of M_TaxRate)("M_TaxRate")
                   ' Both passes save the same year, first with rate 17 and then 18. The second
                   ' save replaces the first, so the table ends with one row holding 18, and no
                   ' message box appears.
                   For Each pass As String In {"17", "18"}
                       screen.tabTaxRateInfo.SelectTab("tabpDetails")
                       screen.cmbFinancialYear.SelectedValue = "2025"
                       screen.txtToChargeIncome.Text = "500000"
                       screen.txtFromTaxRate.Text = pass
                       screen.txtAboveChargeIncome.Text = "500000"
                       screen.txtAboveTaxRate.Text = "24"
                       screen.txtAverageTaxRate.Text = "24"
                       screen.txtRA.Text = "70"
                       screen.txtITA.Text = "70"
                       screen.txtIAA.Text = "60"
                       screen.SaveToolStripButton.PerformClick()
                   Next
               End Sub)
        Assert.Empty(Messages())
        Assert.Equal({"1", "2025", "0", "500000", "18", "500000", "24", "24", "70", "70", "60"}, Rows("SELECT * FROM M_TaxRate").Single())
    End Sub

    <Fact>
    Public Sub TaxRate_Validate_RatesArePercentagesAndTheFirstBandIsNotHigher()
        TestProgram.StartWithCompany()
        Dim valid As Boolean = True
        Dim errors As String() = Nothing
        Ui.Run(Sub()
                   Dim screen As M_TaxRate = Open(Of M_TaxRate)("M_TaxRate")
                   screen.tabTaxRateInfo.SelectTab("tabpDetails")
                   ' A first band rate of 30 above the upper rate of 24 gets InvalidTaxRate on the
                   ' first box only. Both 101 and -1 fail as PercentErr.
                   screen.txtFromTaxRate.Text = "30"
                   screen.txtAboveTaxRate.Text = "24"
                   screen.txtRA.Text = "101"
                   screen.txtIAA.Text = "-1"
                   valid = New clsTaxRate().gf_Validate(screen)
                   errors = {ErrorOf(screen.txtFromTaxRate), ErrorOf(screen.txtAboveTaxRate), ErrorOf(screen.txtRA), ErrorOf(screen.txtIAA)}
               End Sub)
        Assert.False(valid)
        Assert.Equal({Text("InvalidTaxRate"), "", Text("PercentErr"), Text("PercentErr")}, errors)
    End Sub

    ' ---- J13 capital allowance rate classes ---------------------------------------------------

    <Fact>
    Public Sub CapitalAllowance_NewEditDelete()
        TestProgram.StartWithCompany()
        Dim saved, edited As String()()
        Ui.Run(Sub()
                   Dim screen As M_CapitalAllowance = Open(Of M_CapitalAllowance)("M_CapitalAllowance")
                   screen.NewToolStripButton.PerformClick()
                   screen.txtNameOfClass.Text = "Plant 20/14"
                   screen.txtIARate.Text = "20"
                   screen.txtAARate.Text = "14"
                   screen.SaveToolStripButton.PerformClick()
                   saved = Rows("SELECT * FROM M_RateOfCapitalAllowance")
                   DoubleClickRow(screen.dgCapitalAllowance, 0)
                   ' The edit reloads row 0 and changes only the AA rate, so Single proves the
                   ' save updated the row instead of adding one.
                   screen.txtAARate.Text = "10"
                   screen.SaveToolStripButton.PerformClick()
                   edited = Rows("SELECT * FROM M_RateOfCapitalAllowance")
                   DoubleClickRow(screen.dgCapitalAllowance, 0)
                   screen.DeleteToolStripButton.PerformClick()
               End Sub, Ui.Press(DialogResult.Yes))
        Assert.Equal({"1", "1", "2025", "Plant 20/14", "20", "14"}, saved.Single())
        Assert.Equal({"1", "1", "2025", "Plant 20/14", "20", "10"}, edited.Single())
        Assert.Empty(Rows("SELECT * FROM M_RateOfCapitalAllowance"))
    End Sub

    <Fact>
    Public Sub CapitalAllowance_Validate_NameAndPercentages()
        TestProgram.StartWithCompany()
        Dim errors As New List(Of String)
        Ui.Run(Sub()
                   Dim screen As M_CapitalAllowance = Open(Of M_CapitalAllowance)("M_CapitalAllowance")
                   Dim rates As New clsCapitalAllowance
                   ' One gf_Validate call flags both the blank class name and the 120% IA rate.
                   ' The second call flags the -5 AA rate.
                   screen.txtIARate.Text = "120"
                   errors.Add(CStr(rates.gf_Validate(screen)) & ":" & ErrorOf(screen.txtNameOfClass) & "|" & ErrorOf(screen.txtIARate))
                   screen.txtNameOfClass.Text = "Plant"
                   screen.txtIARate.Text = "20"
                   screen.txtAARate.Text = "-5"
                   errors.Add(CStr(rates.gf_Validate(screen)) & ":" & ErrorOf(screen.txtAARate))
               End Sub)
        Assert.Equal({"False:" & Text("RateClass") & "|" & Text("PercentErr"), "False:" & Text("PercentErr")}, errors)
    End Sub

    ' ---- J20 user groups ----------------------------------------------------------------------

    <Fact>
    Public Sub UserGroup_Save_LinksTheCompanyWithDefaultRights()
        TestProgram.StartWithCompany()
        Dim id As String = NewGroup("Tax Seniors")
        Ui.Run(Sub()
                   Dim screen As M_UserGroup = Open(Of M_UserGroup)("M_UserGroup")
                   ' Groups 1 and 2 already exist, so the new group is the third summary row.
                   DoubleClickRow(screen.dgUserGroup, 2)
                   screen.txtDescription.Text = "Senior tax staff"
                   screen.SaveToolStripButton.PerformClick()
               End Sub)
        Assert.Empty(Messages())
        Assert.Equal({"Tax Seniors", "Senior tax staff"}, Rows("SELECT GroupName, Description FROM M_UserGroup WHERE Id=" & id).Single())
        Assert.Equal({"1"}, Rows("SELECT CompanyId FROM M_UserGroup_Details WHERE GroupId=" & id).Single())
        ' Every code of the template: New and View, and all rights on the User screen.
        Dim rights As String()() = Rows("SELECT MenuCode, Ga_New, Ga_Save, Ga_Delete, Ga_View FROM M_GroupAccess WHERE CompanyId='1' AND GroupId=" & id & " ORDER BY MenuCode")
        ' The new group is expected to hold exactly the menu codes of the template, group 1 in
        ' company 1, compared in MenuCode order.
        Assert.Equal(Rows("SELECT MenuCode FROM M_GroupAccess WHERE GroupId=1 AND CompanyId='1' ORDER BY MenuCode").Select(Function(r) r(0)), rights.Select(Function(r) r(0)))
        ' Skip(1) drops MenuCode, leaving New, Save, Delete and View.
        Assert.All(rights, Sub(r) Assert.Equal(If(r(0) = "M_User", {"True", "True", "True", "True"}, {"True", "False", "False", "True"}), r.Skip(1)))
    End Sub

    <Fact>
    Public Sub UserGroup_Rules_NameCompanyBuiltInGroupsAndDelete()
        TestProgram.StartWithCompany()
        Dim id As String = NewGroup("Tax Seniors")
        Dim nameError As String = Nothing
        Ui.Run(Sub()
                   Dim screen As M_UserGroup = Open(Of M_UserGroup)("M_UserGroup")
                   ' Saving a blank name gives GroupName. Saving a name with no company ticked
                   ' gives the ErrorCheckBoxSelect box, and nothing is written.
                   screen.NewToolStripButton.PerformClick()
                   screen.SaveToolStripButton.PerformClick()
                   nameError = ErrorOf(screen.txtGroupName)
                   screen.txtGroupName.Text = "Tax Juniors"
                   screen.SaveToolStripButton.PerformClick()
                   ' Group 1 (System admin) can be neither changed nor deleted.
                   screen.tabUserGroup.SelectTab("tabpSummary")
                   DoubleClickRow(screen.dgUserGroup, 0)
                   screen.SaveToolStripButton.PerformClick()
                   DoubleClickRow(screen.dgUserGroup, 0)
                   screen.DeleteToolStripButton.PerformClick()
                   screen.tabUserGroup.SelectTab("tabpSummary")
                   DoubleClickRow(screen.dgUserGroup, 2)
                   screen.DeleteToolStripButton.PerformClick()
               End Sub, Function(f As Form)
                            ' The handler answers Yes only to the DeleteUserGroup confirmation and
                            ' OK to every other box, so each box appears in Messages in the order
                            ' shown.
                            f.DialogResult = If(Ui.TextOf(f) = Text("DeleteUserGroup"), DialogResult.Yes, DialogResult.OK)
                            Return True
                        End Function)
        Assert.Equal(Text("GroupName"), nameError)
        Assert.Equal({Text("ErrorCheckBoxSelect"), Text("SysAdmin_AdminChange"), Text("UserGroupDelete"), Text("DeleteUserGroup")}.Select(Function(s) "MessageBoxForm:" & s), Messages())
        ' The unticked group was never saved and the new one was deleted, leaving groups 1 and 2.
        Assert.Equal({"1", "2"}, Rows("SELECT Id FROM M_UserGroup ORDER BY Id").Select(Function(r) r(0)))
        ' The constant columns pad M_UserGroup_Details to M_GroupAccess's eight columns, so a
        ' single UNION ALL checks that both tables lost the deleted group.
        Assert.Empty(Rows("SELECT * FROM M_GroupAccess WHERE GroupId=" & id & " UNION ALL SELECT GroupId, CompanyId, 0, 0, 0, 0, 0, 0 FROM M_UserGroup_Details WHERE GroupId=" & id))
    End Sub

    ' ---- J21 users ----------------------------------------------------------------------------

    <Fact>
    Public Sub User_Save_AddsTheLoginToTheCompanyInItsGroup()
        TestProgram.StartWithCompany()
        Dim group As String = NewGroup("Tax Seniors")
        Dim login As String = NewUser("alice", "Tax Seniors")
        Ui.Run(Sub()
                   Dim screen As M_User = Open(Of M_User)("M_User")
                   ' The row is found by the login text in column 1, not by position.
                   DoubleClickRow(screen.dgUser, screen.dgUser.Rows.Cast(Of DataGridViewRow)().First(Function(r) CStr(r.Cells(1).Value) = "alice").Index)
                   screen.txtUserName.Text = "Alice Tan"
                   screen.SaveToolStripButton.PerformClick()
               End Sub)
        Assert.Empty(Messages())
        ' The edit changes only the name. The row keeps the login, the password entered when it
        ' was created and the new group's Id.
        Assert.Equal({"alice", "Alice Tan", "P@ss1", group}, Rows("SELECT UserLogin, UserName, UserPassword, GroupId FROM M_User WHERE LoginId=" & login).Single())
        ' Saving a user also writes one M_UserGroup_Access row that links the login to its group
        ' in company 1.
        Assert.Equal({group, "1"}, Rows("SELECT GroupId, CompanyId FROM M_UserGroup_Access WHERE LoginId=" & login).Single())
    End Sub

    <Fact>
    Public Sub User_Rules_EntriesLoginsAndProtectedUsers()
        TestProgram.StartWithCompany()
        Dim bob As String = NewUser("bob", "Admin")
        Dim errors As New List(Of String)
        Ui.Run(Sub()
                   Dim screen As M_User = Open(Of M_User)("M_User")
                   screen.tabUser.SelectTab("tabpNewUser")
                   ' Delete on the new-user tab with no record loaded gives the ErrorDelete box.
                   screen.DeleteToolStripButton.PerformClick()
                   screen.NewToolStripButton.PerformClick()
                   ' Each entry has exactly one wrong field, so exactly one of the three
                   ' concatenated errors is non-empty. Mismatched passwords give Confirmpassword
                   ' on the re-entry box.
                   For Each entry As String() In {New String() {"", "a", "a"}, New String() {"carol", "", "a"}, New String() {"carol", "a", ""}, New String() {"carol", "a", "b"}}
                       screen.txtUserId.Text = entry(0)
                       screen.txtPassword.Text = entry(1)
                       screen.txtRepassword.Text = entry(2)
                       screen.SaveToolStripButton.PerformClick()
                       errors.Add(ErrorOf(screen.txtUserId) & ErrorOf(screen.txtPassword) & ErrorOf(screen.txtRepassword))
                   Next
                   ' The password box still holds "a" from the last entry, and the re-entry is set
                   ' to match, so only the duplicate login "admin" fails, with InvalidUserLogin.
                   screen.txtUserId.Text = "admin"
                   screen.txtRepassword.Text = "a"
                   screen.SaveToolStripButton.PerformClick()
                   ' The logged-in administrator (login 1) can be neither moved to another group nor deleted.
                   screen.tabUser.SelectTab("tabpSummary")
                   DoubleClickRow(screen.dgUser, 0)
                   screen.CmbUserGroup.SelectedIndex = screen.CmbUserGroup.FindStringExact("Admin")
                   screen.SaveToolStripButton.PerformClick()
                   DoubleClickRow(screen.dgUser, 0)
                   screen.DeleteToolStripButton.PerformClick()
                   screen.tabUser.SelectTab("tabpSummary")
                   DoubleClickRow(screen.dgUser, screen.dgUser.Rows.Cast(Of DataGridViewRow)().First(Function(r) CStr(r.Cells(1).Value) = "bob").Index)
                   ' Deleting an ordinary user shows the plain confirmation text, which Ui.Press
                   ' answers Yes.
                   screen.DeleteToolStripButton.PerformClick()
               End Sub, Ui.Press(DialogResult.Yes))
        Assert.Equal({Text("UserId"), Text("UserPassword"), Text("UserRepassword"), Text("Confirmpassword")}, errors)
        Assert.Equal({Text("ErrorDelete"), Text("InvalidUserLogin"), Text("EditUserGroup"), Text("UserGroupDelete"), "Do you want to delete this information?"}.Select(Function(s) "MessageBoxForm:" & s), Messages())
        ' Only the two users asserted here remain, and the deleted login also loses its access
        ' row.
        Assert.Equal({"admin", "supervisor"}, Rows("SELECT UserLogin FROM M_User ORDER BY LoginId").Select(Function(r) r(0)))
        Assert.Empty(Rows("SELECT * FROM M_UserGroup_Access WHERE LoginId=" & bob))
    End Sub

    ' ---- J22 group access ---------------------------------------------------------------------

    <Fact>
    Public Sub GroupAccess_Save_SetsTheGroupsRightsOnAScreen()
        TestProgram.StartWithCompany()
        Dim group As String = NewGroup("Tax Seniors")
        Ui.Run(Sub()
                   Dim screen As M_GroupAccess = Open(Of M_GroupAccess)("M_GroupAccess")
                   screen.tabGroupAccess.SelectTab("tabpNewGroupAccess")
                   screen.CmbGroup.SelectedIndex = screen.CmbGroup.FindStringExact("Tax Seniors")
                   screen.CmbMenu.SelectedIndex = screen.CmbMenu.FindStringExact("Adjusted Income")
                   Dim row As DataGridViewRow = screen.dgSubMenu.Rows.Cast(Of DataGridViewRow)().First(Function(r) CStr(r.Cells(0).Value) = "Trx_ProfitLossBeforeTax")
                   ' Per the asserts, ticking columns 6 and 7 turns on Save and Delete for this
                   ' code, on top of the template's New and View.
                   Tick(row, 6)
                   Tick(row, 7)
                   screen.SaveToolStripButton.PerformClick()
                   ' A right ticked, then another group picked and the save prompt answered Yes.
                   screen.tabGroupAccess.SelectTab("tabpNewGroupAccess")
                   screen.CmbGroup.SelectedIndex = screen.CmbGroup.FindStringExact("Tax Seniors")
                   screen.CmbMenu.SelectedIndex = screen.CmbMenu.FindStringExact("Adjusted Income")
                   Tick(screen.dgSubMenu.Rows.Cast(Of DataGridViewRow)().First(Function(r) CStr(r.Cells(0).Value) = "Trx_DeferredIncome"), 6)
                   ' Changing the group with an unsaved tick brings up the "Save the changes?"
                   ' prompt, which Yes answers by saving. Messages filters that prompt out, so it
                   ' stays empty.
                   screen.CmbGroup.SelectedIndex = screen.CmbGroup.FindStringExact("Admin")
               End Sub, Ui.Press(DialogResult.Yes))
        Assert.Empty(Messages())
        Assert.Equal({"True", "True", "True", "True"}, Rows("SELECT Ga_New, Ga_Save, Ga_Delete, Ga_View FROM M_GroupAccess WHERE MenuCode='Trx_ProfitLossBeforeTax' AND CompanyId='1' AND GroupId=" & group).Single())
        Assert.Equal({"True", "True", "False", "True"}, Rows("SELECT Ga_New, Ga_Save, Ga_Delete, Ga_View FROM M_GroupAccess WHERE MenuCode='Trx_DeferredIncome' AND CompanyId='1' AND GroupId=" & group).Single())
        ' A code never ticked keeps the template rights.
        Assert.Equal({"True", "False", "False", "True"}, Rows("SELECT Ga_New, Ga_Save, Ga_Delete, Ga_View FROM M_GroupAccess WHERE MenuCode='Trx_NonDeductibleExpensesPD' AND CompanyId='1' AND GroupId=" & group).Single())
    End Sub

    ' ---- J23, J24 user utility ----------------------------------------------------------------

    ''' <summary>What the utility's Save does before it restarts the program, with the screen's own class.</summary>
    Private Shared Function SaveUtility(ByVal screen As M_UserUtility) As Boolean
        ' The screen's own clsUserUtility is read through reflection from the private field
        ' pclsUserUtility. If the field is renamed, GetField returns Nothing and GetValue throws.
        Dim utility As clsUserUtility = CType(GetType(M_UserUtility).GetField("pclsUserUtility", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(screen), clsUserUtility)
        ' EndEdit commits any pending grid edit before gf_Validate reads the rows.
        screen.dgUserUtility.EndEdit(DataGridViewDataErrorContexts.LeaveControl)
        ' AndAlso runs gf_SaveRecord only when gf_Validate passes, and the result reports both.
        Return utility.gf_Validate(screen) AndAlso utility.gf_SaveRecord(screen)
    End Function

    <Fact>
    Public Sub UserUtility_Save_MovesAUserToAnotherGroup()
        TestProgram.StartWithCompany()
        NewGroup("Tax Seniors")
        Dim juniors As String = NewGroup("Tax Juniors")
        Dim bob As String = NewUser("bob", "Tax Seniors")
        Dim saved As Boolean
        Ui.Run(Sub()
                   Dim screen As M_UserUtility = Open(Of M_UserUtility)("M_UserUtility")
                   ' The group cell takes the group Id as a Long.
                   screen.dgUserUtility.Rows(0).Cells("Group").Value = CLng(juniors)
                   saved = SaveUtility(screen)
               End Sub)
        Assert.True(saved)
        Assert.Equal({juniors, "1"}, Rows("SELECT GroupId, CompanyId FROM M_UserGroup_Access WHERE LoginId=" & bob).Single())
    End Sub

    <Fact>
    Public Sub UserUtility_Rules_TickedRowsNeedAGroup_UntickedRowsLoseIt()
        TestProgram.StartWithCompany()
        Dim seniors As String = NewGroup("Tax Seniors")
        Dim bob As String = NewUser("bob", "Tax Seniors")
        Dim carol As String = NewUser("carol", "Tax Seniors")
        Dim saved As New List(Of Boolean)
        Ui.Run(Sub()
                   Dim screen As M_UserUtility = Open(Of M_UserUtility)("M_UserUtility")
                   Dim rows As DataGridViewRowCollection = screen.dgUserUtility.Rows
                   ' Three saves in order. With no row ticked, the NoSelect box appears. A ticked
                   ' row without a group gives "Invalid Group, at Row '1'", the row counted from
                   ' 1. With a group set, the save goes through.
                   rows(0).Cells("Select").Value = False
                   rows(1).Cells("Select").Value = False
                   saved.Add(SaveUtility(screen))
                   rows(0).Cells("Select").Value = True
                   rows(0).Cells("Group").Value = DBNull.Value
                   saved.Add(SaveUtility(screen))
                   rows(0).Cells("Group").Value = CLng(seniors)
                   saved.Add(SaveUtility(screen))
               End Sub)
        Assert.Equal({False, False, True}, saved)
        Assert.Equal({TestProgram.Message("NoSelect"), "MessageBoxForm:Invalid Group, at Row '1'"}, Messages())
        ' The row left unticked loses its access row, while the ticked one keeps it.
        Assert.Equal({bob}, Rows("SELECT LoginId FROM M_UserGroup_Access WHERE LoginId IN (" & bob & "," & carol & ")").Select(Function(r) r(0)))
    End Sub

    <Fact>
    Public Sub UserUtility_CopyGroup_EnablesAndDisablesAnotherCompanysGroup()
        TestProgram.StartWithCompany()
        Dim seniors As String = NewGroup("Tax Seniors")
        Ui.Run(Sub() TestProgram.Main().SelectCompanyToolStripMenuItem.PerformClick(),
               TestProgram.OnCompanyList(Sub(list)
                                             ' A second company is created through the wizard and
                                             ' chosen by clicking column 5 of row 1, which makes
                                             ' it the working company "2".
                                             list.btnCreateCompany.PerformClick()
                                             TestProgram.ClickCell(list.dgCoSelection, 5, 1)
                                         End Sub, TestProgram.Wizard("Beta Sdn Bhd")))
        Assert.Equal("2", gCompanyID)
        Dim offered As New List(Of String)
        Dim enabled As String()() = Nothing
        ' ticks and pass drive the dialog handler: the first Copy Group ticks the group, enabling
        ' it for company 2, and the second unticks it.
        Dim ticks As Boolean() = {True, False}
        Dim pass As Integer = 0
        Ui.Run(Sub()
                   Dim screen As M_UserUtility = Open(Of M_UserUtility)("M_UserUtility")
                   ' The Copy Group button is hidden (its Visible is False in the designer): its click is raised.
                   TestProgram.Raise(screen.btnCopyGroup, "OnClick", EventArgs.Empty)
                   ' The group column's DataSource is read after the first copy, so it shows which
                   ' groups the grid now offers for company 2.
                   Dim groups As DataTable = CType(CType(screen.dgUserUtility.Columns("Group"), DataGridViewComboBoxColumn).DataSource, DataTable)
                   offered.AddRange(groups.Rows.Cast(Of DataRow)().Select(Function(r) CStr(r("Description"))))
                   ' The rights are captured before the second click removes them.
                   enabled = Rows("SELECT MenuCode FROM M_GroupAccess WHERE CompanyId='2' AND GroupId=" & seniors & " ORDER BY MenuCode")
                   TestProgram.Raise(screen.btnCopyGroup, "OnClick", EventArgs.Empty)
               End Sub, Function(f As Form)
                            Dim dialog As M_UserUtility_Sub = TryCast(f, M_UserUtility_Sub)
                            If dialog Is Nothing Then Return False
                            ' Single asserts that the dialog lists exactly one group, the one
                            ' added for company 1.
                            Dim row As DataGridViewRow = dialog.dgUserUtilitySub.Rows.Cast(Of DataGridViewRow)().Single()
                            Assert.Equal({seniors, "Tax Seniors"}, {CStr(row.Cells("Id").Value), CStr(row.Cells("GroupName").Value)})
                            Tick(row, row.Cells("Select").ColumnIndex, ticks(pass))
                            pass += 1
                            dialog.SaveToolStripButton.PerformClick()
                            Return True
                        End Function)
        Assert.Equal(2, pass)
        Assert.Equal({"Tax Seniors"}, offered)
        ' Enabled with the default rights copied from the template, disabled with them removed.
        Assert.Equal(Rows("SELECT MenuCode FROM M_GroupAccess WHERE GroupId=1 AND CompanyId='1' ORDER BY MenuCode").Select(Function(r) r(0)), enabled.Select(Function(r) r(0)))
        Assert.Empty(Rows("SELECT GroupId FROM M_GroupAccess WHERE CompanyId='2' AND GroupId=" & seniors & " UNION ALL SELECT GroupId FROM M_UserGroup_Details WHERE CompanyId='2' AND GroupId=" & seniors))
        ' Disabling for company 2 leaves the group's link to company 1 in place.
        Assert.Equal({"1"}, Rows("SELECT CompanyId FROM M_UserGroup_Details WHERE GroupId=" & seniors).Select(Function(r) r(0)))
    End Sub

End Class
