Imports System.IO

''' <summary>
''' J62-J86: the report screens, opened from the Report tab of the menu: options chosen, Process
''' runs the report procedure and opens the viewer with its rows. Data is put in with plain INSERTs
''' (company 1, year 2025).
''' </summary>
Public Class ReportTests

    ''' <summary>
    ''' Runs each statement through gf_ExecuteDataset in the order given and discards the results.
    ''' </summary>
    Private Shared Sub Sql(ByVal ParamArray statements() As String)
        For Each text As String In statements
            clsConnection.gf_ExecuteDataset(text)
        Next
    End Sub

    ''' <summary>
    ''' Opens the screen afresh from its menu section, lets the step choose and press, and returns the
    ''' rows of the last viewer opened, named by its title.
    ''' </summary>
    Private Shared Function Report(Of T As Form)(ByVal section As String, ByVal steps As Action(Of T)) As DataTable
        ' Rows are captured inside Ui.Run and returned once it ends.
        Dim rows As DataTable = Nothing
        Ui.Run(Sub()
                   ' Screens left open by an earlier call are closed first, so each report starts
                   ' from a newly opened screen with default options.
                   TestProgram.CloseScreens()
                   TestProgram.ShowMenu()
                   ' Tab 4 is the Report tab; the entry code is the screen type's name, so T must
                   ' be named like its menu code.
                   TestProgram.OpenFromMenu(4, section, GetType(T).Name)
                   ' The caller's steps run in the same Ui.Run call, right after the screen opens,
                   ' and may set options and press buttons.
                   steps(TestProgram.Screen(Of T)())
                   ' Only a viewer created as a plain Form matches, because the designed screens
                   ' are subclasses and fail the exact type test; Last throws if the steps opened
                   ' no viewer.
                   Dim viewer As Form = TestProgram.Main().MdiChildren.Last(Function(f) f.GetType() Is GetType(Form))
                   ' The viewer must hold exactly one grid, whose DataSource is a DataTable;
                   ' Single throws otherwise.
                   rows = CType(viewer.Controls.OfType(Of DataGridView)().Single().DataSource, DataTable)
                   ' The viewer's title is stored as TableName, so callers can check the title
                   ' from the returned table alone.
                   rows.TableName = viewer.Text
               End Sub)
        Return rows
    End Function

    Private Shared Sub Process(ByVal period As ComboBox, ByVal button As ToolStripButton)
        ' Period 12 is chosen, so the months 2 to 5 used in this file's data all fall within the
        ' report.
        period.SelectedValue = "12"
        button.PerformClick()
    End Sub

    Private Shared Function Column(ByVal rows As DataTable, ByVal name As String) As Object()
        ' Values come in the table's row order, so ordering assertions depend on the report's own
        ' sort.
        Return rows.Rows.Cast(Of DataRow)().Select(Function(r) r(name)).ToArray()
    End Function

    Private Shared Function Line(ByVal rows As DataTable, ByVal lineNo As Integer, ByVal name As String) As Object
        ' Picks the first row with the given LineNo; an index error is raised when no row has it.
        Return rows.Select("LineNo = " & lineNo)(0)(name)
    End Function

    ''' <summary>The reports of the shared clsReport path (title picks the rights, the period list) and their figures.</summary>
    <Fact>
    Public Sub GenericReports_Process_ShowTheFiguresToThePeriod()
        ' The company started here is company 1, the CompanyID every insert below uses.
        TestProgram.StartWithCompany()
        Sql("INSERT INTO M_TaxRate (CompanyID, FiscalYear, AboveTaxRate) VALUES ('1', '2025', 24)",
            "INSERT INTO Trx_GeneralValue (CompanyID, FiscalYear, FiscalMonth, Code, Amount) VALUES ('1', '2025', '3', 'PLBEFORETAX', 10000)",
            "INSERT INTO Trx_NonDeductableExpensesPD (CompanyID, FiscalYear, FiscalMonth, AccCode, Amount) VALUES ('1', '2025', '3', 1, 2000)",
            "INSERT INTO Trx_CapitalAllowanceSummary (CompanyID, FiscalYear, FiscalMonth, InitialAllowance, AnnualAllowance, CapitalAllowanceUtilised) VALUES ('1', '2025', '3', 1000, 600, 1500), ('1', '2025', '4', 0, 0, 0)",
            "INSERT INTO Trx_TaxWrittenDown (CompanyID, FiscalYear, FiscalMonth, DataType, Additions, InitialAllowance, AnnualAllowance) VALUES ('1', '2025', '3', 'EXPENDITURE', 5000, 0, 0), ('1', '2025', '3', 'RESIDUAL', 5000, 1000, 600)",
            "INSERT INTO Trx_GroupRelief (GroupReliefCode, CompanyID, FiscalYear, GroupReliefType, Amount) VALUES (1, '1', '2025', 'CLAIM', 1000)",
            "INSERT INTO Trx_UnderOverProvision (CompanyID, FiscalYear, FiscalMonth, GroupType, Amount) VALUES ('1', '2025', '3', 'PAYMENTRECOVERY', 500)",
            "INSERT INTO Trx_Sec108TaxCredit (CompanyID, FiscalYear, FiscalMonth, Addition, Utilised) VALUES ('1', '2025', '2', 300, 100)",
            "INSERT INTO M_RateOfCapitalAllowance (CompanyID, ClassID, FiscalYear, Description, InitialAllowanceRate, AnnualAllowanceRate) VALUES ('1', 'PM', '2025', 'Plant', 20, 14)",
            "INSERT INTO Trx_CapitalAllowance_Main (TrxID, CompanyID, SubCategoryID, FiscalYear, FiscalMonth, Header) VALUES ('1', '1', '1', '2025', '4', 'Factory')",
            "INSERT INTO Trx_CapitalAllowance_Detail (TrxID, ItemNo, CompanyID, FiscalYear, FiscalMonth, SubCategoryID, ClassID, Description) VALUES ('1', '1', '1', '2025', '4', '1', 'PM', 'Lathe')",
            "INSERT INTO Trx_CapitalAllowance_SubDetail (TrxID, ItemNo, CompanyID, FiscalYear, FiscalMonth, SubCategoryID, DataType, Additions) VALUES ('1', '1', '1', '2025', '4', '1', 'EXPENDITURE', 1000), ('1', '1', '1', '2025', '4', '1', 'RESIDUAL', 1000)")
        ' Each of the six incentive tables gets 500 for the current year and 200 utilised, in
        ' period 2.
        For Each table As String In {"Trx_IndustrialAdjustmentAllowance", "Trx_IndustrialAdjustmentAllowance_Deductible", "Trx_InvestmentTaxAllowance", "Trx_InvestmentTaxAllowance_Deductible", "Trx_ReinvestmentAllowance", "Trx_ReinvestmentAllowance_Deductible"}
            Sql("INSERT INTO " & table & " (CompanyID, FiscalYear, FiscalMonth, CurrentYear, Utilised) VALUES ('1', '2025', '2', 500, 200)")
        Next

        ' Adjusted income 10000 + 2000, less 1500 capital allowance and 6 x 200 incentive
        ' allowances, less 1000 group relief.
        Dim income As DataTable = Report(Of Rpt_ChargeableIncome)("RptTaxComputation", Sub(s) Process(s.cmbFromPeriod, s.ProcessStripButton))
        Assert.Equal("Computation of Chargeable Income", income.TableName)
        Assert.Equal(12000.0, Line(income, 8, "Amount"))
        ' 12000 less 1500, less 6 × 200 = 1200, less 1000 gives 8300 chargeable income.
        Assert.Equal(8300.0, Line(income, 18, "Amount"))
        ' Schedule Q: 24% of 8300, less the 500 paid.
        Dim tax As DataTable = Report(Of Rpt_CurrentTaxationLiabilities)("RptTaxComputation", Sub(s) Process(s.cmbFromPeriod, s.ProcessStripButton))
        ' 24% of 8300 is 1992; less the 500 paid gives 1492.
        Assert.Equal(1492.0, Line(tax, 7, "Amount"))
        Dim credit As DataTable = Report(Of Rpt_Section108)("RptTaxComputation", Sub(s) Process(s.cmbFromPeriod, s.ProcessStripButton))
        ' Section 108 credit: 300 added less 100 utilised leaves a balance of 200.
        Assert.Equal(New Object() {200.0}, Column(credit, "BalanceCF"))
        Dim schedule As DataTable = Report(Of Rpt_CapitalAllowance)("RptCapitalAllowance", Sub(s) Process(s.cmbFromPeriod, s.ProcessStripButton))
        Assert.Equal("Schedule Of Capital Allowance (Provisional)", schedule.TableName)
        ' The lathe's 1000 addition at class PM rates gives 20% initial allowance = 200 and 14%
        ' annual allowance = 140, leaving a residual of 1000 − 340 = 660.
        Assert.Equal(New Object() {200.0, 140.0, 660.0}, {schedule.Rows(0)("InitialAllowance"), schedule.Rows(0)("AnnualAllowance"), schedule.Rows(0)("ResidualExpenditureCF")})
        Dim writtenDown As DataTable = Report(Of Rpt_TaxWrittenDownSummary)("RptCapitalAllowance", Sub(s) Process(s.cmbFromPeriod, s.ProcessStripButton))
        ' The EXPENDITURE row gives 5000 qualifying; the RESIDUAL row gives 5000 − 1000 − 600 =
        ' 3400.
        Assert.Equal(New Object() {5000.0, 3400.0}, {writtenDown.Rows(0)("QualifyingExpenditureCF"), writtenDown.Rows(0)("ResidualExpenditureCF")})
        Dim utilised As DataTable = Report(Of Rpt_CapitalAllowanceSum)("RptCapitalAllowance", Sub(s) Process(s.cmbFromPeriod, s.ProcessStripButton))
        ' Period 4 adds the 200 initial and 140 annual allowance of the lathe, as the summary screen does.
        Assert.Equal(New Object() {12000.0, 100.0, 100.0, 200.0, 440.0}, {utilised.Rows(0)("AdjustedIncome"), utilised.Rows(0)("CapitalAllowanceCF"),
                                                                  utilised.Rows(1)("CapitalAllowanceBF"), utilised.Rows(1)("InitialAllowance"), utilised.Rows(1)("CapitalAllowanceCF")})
        Dim allowances As DataTable() = {
            Report(Of Rpt_IndustrialAdjustmentAllowanceSummary)("RptAllowances", Sub(s) Process(s.cmbFromPeriod, s.ProcessStripButton)),
            Report(Of Rpt_IndustrialAdjustmentAllowanceDeductibleSummary)("RptAllowances", Sub(s) Process(s.cmbFromPeriod, s.ProcessStripButton)),
            Report(Of Rpt_InvestmentTaxAllowanceSummary)("RptAllowances", Sub(s) Process(s.cmbFromPeriod, s.ProcessStripButton)),
            Report(Of Rpt_InvestmentTaxAllowanceDeductibleSummary)("RptAllowances", Sub(s) Process(s.cmbFromPeriod, s.ProcessStripButton)),
            Report(Of Rpt_ReinvestmentAllowanceSummary)("RptAllowances", Sub(s) Process(s.cmbFromPeriod, s.ProcessStripButton)),
            Report(Of Rpt_ReinvestmentAllowanceDeductibleSummary)("RptAllowances", Sub(s) Process(s.cmbFromPeriod, s.ProcessStripButton))}
        ' Each incentive report carries 500 − 200 = 300 forward.
        Assert.All(allowances, Sub(rows) Assert.Equal(New Object() {300.0}, Column(rows, "BalanceCF")))
    End Sub

    ''' <summary>J63: View fills the grid with the Schedule O lines and writes them to an Excel workbook.</summary>
    <Fact>
    Public Sub ScheduleO_View_FillsTheGridAndWritesTheWorkbook()
        TestProgram.StartWithCompany()
        Sql("INSERT INTO M_TaxRate (CompanyID, FiscalYear, AboveTaxRate) VALUES ('1', '2025', 24)",
            "INSERT INTO Trx_GeneralValue (CompanyID, FiscalYear, FiscalMonth, Code, Amount) VALUES ('1', '2025', '3', 'PLBEFORETAX', 10000)",
            "INSERT INTO Trx_NonDeductableExpensesPD (CompanyID, FiscalYear, FiscalMonth, AccCode, Amount) VALUES ('1', '2025', '3', 1, 2000)")
        ' The start time is moved back one second, so a file written in the same second still
        ' counts despite coarse file times.
        Dim started As Date = Now.AddSeconds(-1)
        Dim grid As DataTable = Nothing
        Dim rows As DataTable = Report(Of Rpt_Schedule0)("RptTaxComputation", Sub(s)
                                                                                   s.cmbFromPeriod.SelectedValue = "12"
                                                                                   ' View is pressed instead of Process; it fills the
                                                                                   ' screen's grid and writes the workbook, and the
                                                                                   ' viewer is still read by Report afterwards.
                                                                                   s.ViewStripButton.PerformClick()
                                                                                   grid = CType(s.dgViewResult.DataSource, DataTable)
                                                                               End Sub)
        Assert.Equal("Reconciliation of Income Tax Expenses", rows.TableName)
        Assert.Equal(2880.0, Line(grid, 9, "TaxEffect"))
        ' Single throws if no workbook, or more than one, was written in the temp folder since the
        ' start.
        Dim file As String = Directory.GetFiles(Path.GetTempPath(), "NewDataSet_*.xls").Single(Function(f) IO.File.GetLastWriteTime(f) >= started)
        Try
            Using stream As New FileStream(file, FileMode.Open, FileAccess.Read)
                ' The file is opened with NPOI's HSSF reader for .xls workbooks and must contain a
                ' sheet named Table.
                Dim sheet As NPOI.SS.UserModel.ISheet = New NPOI.HSSF.UserModel.HSSFWorkbook(stream).GetSheet("Table")
                ' Row 0 of the sheet holds the column names in grid order.
                Assert.Equal(grid.Columns.Cast(Of DataColumn)().Select(Function(c) c.ColumnName), sheet.GetRow(0).Cells.Select(Function(c) c.StringCellValue))
                ' LastRowNum is zero-based; with the header in row 0, it equals the grid's row
                ' count.
                Assert.Equal(grid.Rows.Count, sheet.LastRowNum)
                ' Sheet row 9 holds grid row 8, shifted by the header; cells 3 and 6 hold the
                ' description and the tax effect.
                Assert.Equal("Income Tax Expense", sheet.GetRow(9).GetCell(3).StringCellValue)
                Assert.Equal(2880.0, sheet.GetRow(9).GetCell(6).NumericCellValue)
            End Using
        Finally
            ' The workbook is deleted in Finally, so a failed assertion does not leave a file that
            ' would break the Single above on the next run.
            IO.File.Delete(file)
        End Try
    End Sub

    ''' <summary>A company that keeps one transaction a year: the period is hidden and the last one is used.</summary>
    <Fact>
    Public Sub YearCompany_Process_UsesTheLastPeriod()
        ' The YEAR type makes the company keep one transaction a year.
        TestProgram.StartWithCompany("Yearly Bhd", "YEAR")
        ' The credit row is in month 12, the last period, which is the only period the report can
        ' pick for this company.
        Sql("INSERT INTO Trx_Sec108TaxCredit (CompanyID, FiscalYear, FiscalMonth, Addition, Utilised) VALUES ('1', '2025', '12', 300, 100)")
        Dim hidden As Boolean
        Dim rows As DataTable = Report(Of Rpt_Section108)("RptTaxComputation", Sub(s)
                                                                                    ' Visibility is read before Process, and no period
                                                                                    ' is set, so the report must choose one by itself.
                                                                                    hidden = Not s.cmbFromPeriod.Visible
                                                                                    s.ProcessStripButton.PerformClick()
                                                                                End Sub)
        Assert.True(hidden)
        ' 300 − 100 leaves a balance of 200 in period 12.
        Assert.Equal(New Object() {"12"}, Column(rows, "FiscalMonth"))
        Assert.Equal(New Object() {200.0}, Column(rows, "BalanceCF"))
    End Sub

    ''' <summary>J70, J71, J73: deferred taxation movement in detail and summed by schedule, and of the equity components.</summary>
    <Fact>
    Public Sub DeferredTaxReports_Process_ShowTheMovementByItemAndBySchedule()
        TestProgram.StartWithCompany()
        ' The two accounts belong to schedules D and B-2, which the summary groups by.
        Sql("INSERT INTO M_TaxRate (CompanyID, FiscalYear, AboveTaxRate) VALUES ('1', '2025', 24)",
            "INSERT INTO M_AccCode (CompanyID, Description, GroupType) VALUES ('1', 'Unrealised gain', 'D'), ('1', 'Provision', 'B-2')",
            "INSERT INTO Trx_ExpendituresUnrealizedGain (CompanyID, FiscalYear, FiscalMonth, AccCode, ClosingBalance) VALUES ('1', '2025', '3', 1, 1000)",
            "INSERT INTO Trx_NonDeductableExpensesTD (CompanyID, FiscalYear, FiscalMonth, AccCode, ClosingBalance) VALUES ('1', '2025', '3', 2, 400), ('1', '2025', '5', 2, 500)",
            "INSERT INTO Trx_EquityComponents_Main (ItemDescription, CompanyID, FiscalYear, FiscalMonth, GroupType, PreviousYearTaxRate, CurrentYearTaxRate) VALUES ('Land', '1', '2025', '12', 'REVALUATION', 24, 24)",
            "INSERT INTO Trx_EquityComponents_Details (CompanyID, FiscalYear, FiscalMonth, ItemDescription, CodeType, TaxBase, TaxRate, CarryAmount) VALUES ('1', '2025', '12', 'Land', 'CF', 1000, 24, 5000)")
        ' A liability for the gain, an asset for the provision (its latest balance, 500).
        Dim detail As DataTable = Report(Of Rpt_DeferredTaxationSum)("RptDeferredTax", Sub(s) Process(s.cmbFromPeriod, s.ProcessStripButton))
        ' Rows sort by description, so Provision comes before Unrealised gain.
        Assert.Equal(New Object() {"Provision", "Unrealised gain"}, Column(detail, "ItemDescription"))
        ' The provision's latest balance, 500 at 24%, gives an asset of −120; the gain, 1000 at
        ' 24%, gives a liability of 240.
        Assert.Equal(New Object() {-120.0, 240.0}, Column(detail, "DeferredTaxCF"))
        Dim summary As DataTable = Report(Of Rpt_DeferredTaxationSum)("RptDeferredTax", Sub(s)
                                                                                            ' Same screen as above; the summary option groups
                                                                                            ' the same items by schedule.
                                                                                            s.rdnSummary.Checked = True
                                                                                            Process(s.cmbFromPeriod, s.ProcessStripButton)
                                                                                        End Sub)
        Assert.Equal("Deferred taxation movement (exclude equity component) - (Summary)", summary.TableName)
        ' One row per schedule, B-2 before D.
        Assert.Equal(New Object() {"B-2", "D"}, Column(summary, "Schedule"))
        Dim taxation As DataTable = Report(Of Rpt_TaxationSummary)("RptDeferredTax", Sub(s) Process(s.cmbFromPeriod, s.ProcessStripButton))
        ' The taxation summary shows the same −120 and 240 as the detail report.
        Assert.Equal(New Object() {-120.0, 240.0}, Column(taxation, "DeferredTaxCF"))
        Dim equity As DataTable = Report(Of Rpt_EquityMovementDetailsSummary)("RptDeferredTax", Sub(s) Process(s.cmbFromPeriod, s.ProcessStripButton))
        Assert.Equal(New Object() {"REVALUATION"}, Column(equity, "GroupType"))
        ' Land: carrying amount 5000 less tax base 1000 is 4000, and 24% of that is 960.
        Assert.Equal(New Object() {960.0}, Column(equity, "CFLiability"))
    End Sub

    ''' <summary>J72: the equity components of the chosen item range, in the detail or the summary layout.</summary>
    <Fact>
    Public Sub EquityMovement_Process_ShowsTheItemsOfTheRange()
        TestProgram.StartWithCompany()
        ' Bonds has an HA row at 25% and a CF row at 24% with an income component of 100; Land has
        ' only a CF row.
        Sql("INSERT INTO Trx_EquityComponents_Main (ItemDescription, CompanyID, FiscalYear, FiscalMonth, GroupType, PreviousYearTaxRate, CurrentYearTaxRate, LessIncomeComponent) VALUES ('Bonds', '1', '2025', '3', 'FAIRVALUE', 25, 24, 100), ('Land', '1', '2025', '3', 'REVALUATION', 24, 24, 0)",
            "INSERT INTO Trx_EquityComponents_Details (CompanyID, FiscalYear, FiscalMonth, ItemDescription, CodeType, TaxBase, TaxRate, CarryAmount) VALUES ('1', '2025', '3', 'Bonds', 'HA', 0, 25, 400), ('1', '2025', '3', 'Bonds', 'CF', 0, 24, 1000), ('1', '2025', '3', 'Land', 'CF', 1000, 24, 5000)")
        Dim detail As DataTable = Report(Of Rpt_EquityMovement)("RptDeferredTax", Sub(s)
                                                                                      s.cmbFromPeriod.SelectedValue = "3"
                                                                                      s.cmbFromMainCat.SelectedValue = "Bonds"
                                                                                      ' A range from Bonds to Bonds leaves Land out of the
                                                                                      ' detail report.
                                                                                      s.cmbToMainCat.SelectedValue = "Bonds"
                                                                                      s.ProcessStripButton.PerformClick()
                                                                                  End Sub)
        Assert.Equal("Deferred Taxation Movement - Equity Components (Detail)", detail.TableName)
        Assert.Equal(New Object() {"Bonds"}, Column(detail, "ItemDescription"))
        ' Bonds: 1000 - 400 movement; 240 - 100 liability, + 4 for the rate change on the 400, + 24
        ' on the income component.
        Dim summary As DataTable = Report(Of Rpt_EquityMovement)("RptDeferredTax", Sub(s)
                                                                                       ' The option here is rbtnSummary, not rdnSummary as
                                                                                       ' on the deferred taxation screen.
                                                                                       s.rbtnSummary.Checked = True
                                                                                       s.cmbFromPeriod.SelectedValue = "3"
                                                                                       s.cmbFromMainCat.SelectedValue = "Bonds"
                                                                                       ' Widening the range to Land brings both items into
                                                                                       ' the summary.
                                                                                       s.cmbToMainCat.SelectedValue = "Land"
                                                                                       s.ProcessStripButton.PerformClick()
                                                                                   End Sub)
        Assert.Equal("Deferred Taxation Movement - Equity Components (Summary)", summary.TableName)
        Assert.Equal(New Object() {"Bonds", "Land"}, Column(summary, "ItemDescription"))
        ' Movement: 1000 carried forward less 400 historical gives 600.
        Assert.Equal(600.0, summary.Rows(0)("MovementTemporaryDifference"))
        ' The parts in the comment above add up to 240 − 100 + 4 + 24 = 168.
        Assert.Equal(168.0, summary.Rows(0)("EquityComponentLiability"))
    End Sub

    ''' <summary>J76, J79: the items of the schedule from the first to the last listed, with their movement since the period before.</summary>
    <Fact>
    Public Sub TemporaryDifferenceReports_Process_ShowTheListedItems()
        TestProgram.StartWithCompany()
        ' The transaction rows below refer to these accounts as codes 1 to 4, in the order they
        ' are inserted here.
        Sql("INSERT INTO M_AccCode (CompanyID, Description, GroupType) VALUES ('1', 'Accrued bonus', 'B-2'), ('1', 'Leave provision', 'B-2'), ('1', 'Zeta rent', 'E'), ('1', 'Alpha dividend', 'E')",
            "INSERT INTO Trx_NonDeductableExpensesTD (CompanyID, FiscalYear, FiscalMonth, AccCode, HistoricalAdjustment, ClosingBalance) VALUES ('1', '2025', '2', 1, 0, 100), ('1', '2025', '3', 1, 20, 250), ('1', '2025', '3', 2, 0, 80)",
            "INSERT INTO Trx_NonBusinessIncome (CompanyID, FiscalYear, FiscalMonth, AccCode, IncomeCurrentYear, ClosingBalance, TaxAtSource) VALUES ('1', '2025', '3', 3, 700, 700, 0), ('1', '2025', '3', 4, 300, 300, 30)")
        Dim expenses As DataTable = Report(Of Rpt_NonDeductibleExpensesTD)("RptDeferredTax", Sub(s)
                                                                                                s.cmbFromPeriod.SelectedValue = "3"
                                                                                                s.ProcessStripButton.PerformClick()
                                                                                            End Sub)
        Assert.Equal(New Object() {"Accrued bonus", "Leave provision"}, Column(expenses, "Description"))
        ' Accrued bonus: 250 − 100 brought forward from period 2 − 20 adjustment = 130; Leave
        ' provision has no earlier row, so its movement is 80.
        Assert.Equal(New Object() {130.0, 80.0}, Column(expenses, "Movement"))
        ' Non-business income lists its items by description, so the range runs from Alpha to Zeta.
        Dim income As DataTable = Report(Of Rpt_NonBusinessIncome)("RptTaxComputation", Sub(s)
                                                                                            s.cmbFromPeriod.SelectedValue = "3"
                                                                                            s.ProcessStripButton.PerformClick()
                                                                                        End Sub)
        Assert.Equal(New Object() {"Alpha dividend", "Zeta rent"}, Column(income, "Description"))
        ' The tax at source follows the description order: 30 for Alpha dividend, 0 for Zeta rent.
        Assert.Equal(New Object() {30.0, 0.0}, Column(income, "TaxAtSource"))
    End Sub

    ''' <summary>J67-J69: the sub category reports for all, a range and one sub category.</summary>
    <Fact>
    Public Sub SubCategoryReports_Process_ShowTheChosenSubCategories()
        TestProgram.StartWithCompany()
        Sql("INSERT INTO M_MainCategory (CategoryID, CompanyID, Description) VALUES ('1', '1', 'Fixed Assets')",
            "INSERT INTO M_SubCategory (SubCategoryID, CompanyID, CategoryID, Description, TypeOfFinancingCode) VALUES ('1', '1', '1', 'Buildings', 'FINTYPE2'), ('2', '1', '1', 'Motor Vehicles', 'FINTYPE3'), ('3', '1', '1', 'Office Equipment', 'FINTYPE2'), ('4', '1', '1', 'Plant and Machinery', 'FINTYPE2')",
            "INSERT INTO M_QualifyingAndNon_Main (CompanyID, FiscalYear, FiscalMonth, SubCategoryID, DataType, CodeType, Addition, Disposal) VALUES ('1', '2025', '1', '1', 'QUALIFYING', 'CSR', 100, 0), ('1', '2025', '1', '2', 'QUALIFYING', 'CSR', 200, 50), ('1', '2025', '1', '3', 'QUALIFYING', 'CSR', 300, 0), ('1', '2025', '1', '4', 'QUALIFYING', 'CSR', 400, 0)",
            "INSERT INTO Trx_BalanceAllowanceCharges_Main (TrxID, CompanyID, SubCategoryID, Description, Clawback) VALUES (1, '1', '2', 'Car', 0), (2, '1', '3', 'Desk', 0)",
            "INSERT INTO Trx_BalanceAllowanceCharges_Details (TrxID, CompanyID, SubCategoryID, FiscalYear, FiscalMonth, DataType, DisposalProceed, Cost, TWDV, NotionAllowance) VALUES (1, '1', '2', '2025', '5', 'QUALIFYING', 12000, 10000, 4000, 1000), (2, '1', '3', '2025', '5', 'QUALIFYING', 100, 1000, 200, 0)",
            "INSERT INTO M_FinanceLeaseCreditor (CompanyID, FiscalYear, FiscalMonth, ItemDescription, SubCategoryID, DataType, CodeType, Addition, Repayment) VALUES ('1', '2025', '2', 'Lorry lease', '2', 'QUALIFYING', 'PRINCIPAL', 900, 100)")
        Dim range As DataTable = Report(Of Rpt_QualifyingAndNon)("RptCapitalAllowance", Sub(s)
                                                                                            ' The range option with sub categories 2 to 3 keeps
                                                                                            ' Buildings (1) and Plant and Machinery (4) out.
                                                                                            s.rdnrange.Checked = True
                                                                                            s.cmbFromSubCat.SelectedValue = "2"
                                                                                            s.cmbToSubCat.SelectedValue = "3"
                                                                                            Process(s.cmbFromPeriod, s.ProcessStripButton)
                                                                                        End Sub)
        Assert.Equal(New Object() {"Motor Vehicles", "Office Equipment"}, Column(range, "SubCategory"))
        ' Motor Vehicles: 200 added less 50 disposed = 150; Office Equipment carries its 300.
        Assert.Equal(New Object() {150.0, 300.0}, Column(range, "BalanceCF"))
        ' The charge on the car is capped at the 5000 allowance given.
        Dim specific As DataTable = Report(Of Rpt_BalancingAllowanceCharges)("RptCapitalAllowance", Sub(s)
                                                                                                       ' The specific option uses only the From sub
                                                                                                       ' category, so the desk in sub category 3 is left
                                                                                                       ' out.
                                                                                                       s.rdnspecific.Checked = True
                                                                                                       s.cmbFromSubCat.SelectedValue = "2"
                                                                                                       Process(s.cmbFromPeriod, s.ProcessStripButton)
                                                                                                   End Sub)
        Assert.Equal(New Object() {"Car"}, Column(specific, "Description"))
        ' Proceeds of 12000 exceed the 4000 written-down value by 8000, yet the charge shown is
        ' 5000.
        Assert.Equal(New Object() {5000.0}, Column(specific, "BalancingCharge"))
        Dim closed As Boolean
        Dim all As DataTable = Report(Of Rpt_FinanceLeaseCreditor)("RptCapitalAllowance", Sub(s)
                                                                                              Process(s.cmbFromPeriod, s.ProcessStripButton)
                                                                                              ' The screen is closed after Process; Report still
                                                                                              ' finds the viewer because it searches the MDI
                                                                                              ' children after these steps.
                                                                                              s.CloseStripButton.PerformClick()
                                                                                              ' Either disposal or hiding counts as closed.
                                                                                              closed = s.IsDisposed OrElse Not s.Visible
                                                                                          End Sub)
        Assert.Equal(New Object() {"Lorry lease"}, Column(all, "ItemDescription"))
        ' The lease: 900 added less 100 repaid leaves 800.
        Assert.Equal(New Object() {800.0}, Column(all, "BalanceCF"))
        Assert.True(closed)
    End Sub

    ''' <summary>J86: a listing picked from the report tree, run with the values of its lists.</summary>
    <Fact>
    Public Sub OthersListing_AuditTeam_ListsThePositionsOfTheRange()
        TestProgram.StartWithCompany()
        Sql("INSERT INTO M_AuditTeam (CompanyID, AuditTeamCode, AuditorName, AuditorInitial, AuditorPosition) VALUES ('1', '1', 'Ann', 'A', 'PARTNER'), ('1', '2', 'Bob', 'B', 'JUNIOR'), ('1', '3', 'Cid', 'C', 'MANAGER'), ('1', '4', 'Dee', 'D', 'SENIOR')")
        Dim rows As DataTable = Nothing
        Ui.Run(Sub()
                   TestProgram.ShowMenu()
                   ' No child code is passed: this entry is a menu section opened by itself.
                   TestProgram.OpenFromMenu(4, "Rpt_Others")
                   Dim screen As Rpt_Others = TestProgram.Screen(Of Rpt_Others)()
                   Dim tree As TreeView = screen.lvReports.Controls.OfType(Of TreeView)().Single()
                   ' Nodes are looked up by key; selecting a node fills pnlReportSelect with one
                   ' list per parameter of that listing.
                   tree.SelectedNode = tree.Nodes("LISTING").Nodes("AUDITTEAM")
                   ' ToDictionary throws on duplicate control names; the names are then checked
                   ' against the listing's parameters.
                   Dim lists As Dictionary(Of String, ComboBox) = screen.pnlReportSelect.Controls.OfType(Of ComboBox)().ToDictionary(Function(c) c.Name)
                   Assert.Equal(New String() {"CompanyID", "FromPosition", "ToPosition"}, lists.Keys.ToArray())
                   ' The company list is preset to the working company, 1.
                   Assert.Equal("1", lists("CompanyID").SelectedValue)
                   lists("FromPosition").SelectedValue = "MANAGER"
                   lists("ToPosition").SelectedValue = "PARTNER"
                   screen.ProcessStripButton.PerformClick()
                   ' The viewer is the last plain Form among the MDI children, as in Report.
                   Dim viewer As Form = TestProgram.Main().MdiChildren.Last(Function(f) f.GetType() Is GetType(Form))
                   Assert.Equal("Audit Team Listing", viewer.Text)
                   rows = CType(viewer.Controls.OfType(Of DataGridView)().Single().DataSource, DataTable)
               End Sub)
        ' JUNIOR and SENIOR fall outside the range, so Bob and Dee are left out; MANAGER comes
        ' before PARTNER.
        Assert.Equal(New Object() {"Cid", "Ann"}, Column(rows, "AuditorName"))
    End Sub

End Class
