Imports System.IO

''' <summary>J55-J61: the tools (export, restore, year end, error report, Excel templates and imports).</summary>
Public Class ToolsTests

    ''' <summary>
    ''' Leaves out every entry naming the licence file, which the refusing licence check at start-up
    ''' adds to Ui.Seen, so the assertions compare only the messages of the tool under test.
    ''' </summary>
    Private Shared ReadOnly NotLicence As Func(Of String, Boolean) = Function(s) Not s.Contains("FMerge_Security.lic")

    ''' <summary>
    ''' Only forms a path under TempRoot, so it goes when the run's folder is deleted at unload; the
    ''' GUID suffix keeps two calls with the same name apart, and nothing here creates the folder.
    ''' </summary>
    Private Shared Function NewFolder(ByVal name As String) As String
        Return Path.Combine(TestProgram.TempRoot, name & Guid.NewGuid().ToString("N"))
    End Function

    ''' <summary>
    ''' Opens a screen the way the menu does, by its code and title, then returns the newest MDI
    ''' child of type T; that is Nothing if the code opened no such child.
    ''' </summary>
    Private Shared Function Open(Of T As Form)(ByVal code As String, ByVal title As String) As T
        Call New clsMain().ShowForm(code, TestProgram.Main(), title)
        Return TestProgram.Screen(Of T)()
    End Function

    ''' <summary>
    ''' Returns the first table's rows of a query; the inserts and deletes elsewhere call
    ''' gf_ExecuteDataset directly and ignore what it returns.
    ''' </summary>
    Private Shared Function Rows(ByVal sql As String) As DataRowCollection
        Return clsConnection.gf_ExecuteDataset(sql).Tables(0).Rows
    End Function

    ''' <summary>Exports the working company through the export screen with a password; returns the file.</summary>
    Private Shared Function Export(ByVal password As String) As String
        ' A fresh folder per call, so the Single below finds just this export; Single throws if
        ' the export wrote no XML file there or more than one.
        Dim folder As String = NewFolder("Export")
        Ui.Run(Sub()
                   Dim screen As T_Export = Open(Of T_Export)("T_Export", "Export")
                   screen.txtLocation.Text = folder
                   screen.chkSetPassword.Checked = True
                   screen.txtPassword.Text = password
                   screen.txtConfirm.Text = password
                   ' Password and confirmation match, so this click exports; the screen is closed
                   ' afterwards so a later Open gets a new one.
                   screen.ExportToolStripButton.PerformClick()
                   screen.Close()
               End Sub)
        Return Directory.GetFiles(folder, "*.xml").Single()
    End Function

    <Fact>
    Public Sub Export_WithAPassword_WritesTheEncryptedCompanyIntoANewFolder()
        TestProgram.StartWithCompany()
        Dim folder As String = NewFolder("Export")
        Ui.Run(Sub()
                   Dim screen As T_Export = Open(Of T_Export)("T_Export", "Export")
                   screen.txtLocation.Text = folder
                   screen.chkSetPassword.Checked = True
                   ' With the box ticked but no password typed, this click is refused with
                   ' ExportPasswordReq; the next fails on the mismatched confirmation with
                   ' ExportConfirmPassword, and the third, with both set to abc, gives
                   ' ExportSuccess, the three messages the first assertion expects in this order.
                   screen.ExportToolStripButton.PerformClick()
                   screen.txtPassword.Text = "abc"
                   screen.txtConfirm.Text = "abd"
                   screen.ExportToolStripButton.PerformClick()
                   screen.txtConfirm.Text = "abc"
                   screen.ExportToolStripButton.PerformClick()
               End Sub)
        Assert.Equal({TestProgram.Message("ExportPasswordReq"), TestProgram.Message("ExportConfirmPassword"), TestProgram.Message("ExportSuccess")}, Ui.Seen.Where(NotLicence))
        ' The folder holds just the one export; its name begins with the company name and the
        ' fiscal year 2025 the wizard gave.
        Dim file As String = Directory.GetFiles(folder).Single()
        Assert.StartsWith("Alpha Sdn Bhd-2025-", Path.GetFileName(file))
        Dim xml As New Xml.XmlDocument
        xml.Load(file)
        ' An encrypted export has EncryptedData, the XML Encryption element, as its root in place
        ' of the company data.
        Assert.Equal("EncryptedData", xml.DocumentElement.LocalName)
    End Sub

    <Fact>
    Public Sub Restore_ReplacesTheCompanyWithItsExportFile()
        TestProgram.StartWithCompany()
        Dim file As String = Export("abc")
        ' December's period is removed after the export, so the restore can be seen bringing it
        ' back: 11 periods before, 12 after.
        clsConnection.gf_ExecuteDataset("DELETE FROM M_Period WHERE CompanyID = '1' AND FiscalMonth = '12'")
        Dim restored As Boolean
        Ui.Run(Sub()
                   Dim screen As T_Import = Open(Of T_Import)("T_Import", "Imports")
                   screen.txtLocation.Text = file
                   screen.chkSetPassword.Checked = True
                   ' A wrong password first; across this attempt, the right password and the
                   ' direct import below, the assertion expects ImportPasswordWrong,
                   ' InvalidImportPassword, CompanyExist and ImportSuccess in that order.
                   screen.txtPassword.Text = "abd"
                   screen.ImportToolStripButton.PerformClick()
                   ' The right password: the company exists, and Cancel on the question leaves it.
                   screen.txtPassword.Text = "abc"
                   screen.ImportToolStripButton.PerformClick()
                   ' OK on the question imports and then restarts the program; the import itself:
                   Dim notFound As Boolean
                   ' Runs the two steps the OK answer runs, on the same screen, so the import
                   ' happens without the restart; notFound is not read afterwards.
                   If New clsImport().checkCompanyExist(screen, notFound) Then restored = New clsImport().ImportData(screen, False)
                   screen.Close()
               End Sub)
        Assert.True(restored)
        Assert.Equal({TestProgram.Message("ImportPasswordWrong"), TestProgram.Message("InvalidImportPassword"), TestProgram.Message("CompanyExist"), TestProgram.Message("ImportSuccess")}, Ui.Seen.Where(NotLicence))
        ' Twelve periods again and still one company profile: the import replaced the company
        ' instead of adding a second.
        Assert.Equal(12, Rows("SELECT * FROM M_Period WHERE CompanyID = '1'").Count)
        Assert.Equal(1, Rows("SELECT * FROM M_CompanyProfile").Count)
    End Sub

    <Fact>
    Public Sub YearEnd_ClosesTheYearAndOpensTheNext()
        TestProgram.StartWithCompany()
        ' A qualifying addition, and an asset of class 20/14 bought for 5,000.
        For Each sql As String In {"INSERT INTO M_QualifyingAndNon_Main VALUES ('1', '2025', '3', 'S1', 'QUALIFYING', 'CSR', 0, 10000, 0, 'FINTYPE2')",
                                   "INSERT INTO M_RateOfCapitalAllowance VALUES ('1', 'K1', '2025', 'Plant 20/14', 20, 14)",
                                   "INSERT INTO Trx_CapitalAllowance_Main VALUES ('6', '1', 'S1', '2025', '2', 'Vehicles')",
                                   "INSERT INTO Trx_CapitalAllowance_Detail VALUES ('6', '1', '1', '2025', '2', 'S1', 'K1', 'Toyota Hilux', '2025', 1)",
                                   "INSERT INTO Trx_CapitalAllowance_SubDetail VALUES ('6', '1', '1', '2025', '2', 'S1', 'EXPENDITURE', 0, 5000, 0), ('6', '1', '1', '2025', '2', 'S1', 'RESIDUAL', 0, 5000, 0)"}
            ' Each statement runs on its own through the program's connection, into the fresh
            ' database StartWithCompany made, giving year 2025 a 10,000 qualifying addition in
            ' month 3 and a class K1 asset with 5,000 expenditure and residual.
            clsConnection.gf_ExecuteDataset(sql)
        Next
        Dim folder As String = NewFolder("Backup")
        Dim proposed As String = Nothing
        Ui.Run(Sub()
                   Dim wizard As T_YearEnd = Open(Of T_YearEnd)("T_YearEnd", "Year End Process")
                   ' Read before any step: the wizard proposes the year after 2025, from 1 January
                   ' to 31 December 2026, as the assertion below expects.
                   proposed = wizard.txtFiscalYear.Text & " " & wizard.dtpStartDate.Value.ToString("yyyy-MM-dd") & " " & wizard.dtpEndDate.Value.ToString("yyyy-MM-dd")
                   ' With backup ticked the wizard writes an export under folder\Export; the last
                   ' assertion finds it there by the 2025 name.
                   wizard.chkBackup.Checked = True
                   wizard.txtLocation.Text = folder
                   ' Each Next button moves the wizard one page on; pressed in this order they
                   ' take the proposed year and rates through to the close of the year.
                   wizard.btnWelcomeNext.PerformClick()
                   wizard.btnBackupNext.PerformClick()
                   wizard.btnYesDefPeriodNext.PerformClick()
                   wizard.btnTaxRateNext.PerformClick()
                   ' The wizard restarts the program 10 s later; the test stops that.
                   CType(GetType(T_YearEnd).GetField("RestartTimer", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static).GetValue(Nothing), System.Windows.Forms.Timer).Stop()
               End Sub)
        Assert.Equal("2026 2026-01-01 2026-12-31", proposed)
        ' The new year has twelve periods, one year row and a tax rate row, and it becomes the
        ' company's current year.
        Assert.Equal(12, Rows("SELECT * FROM M_Period WHERE CompanyID = '1' AND FiscalYear = '2026'").Count)
        Assert.Equal(1, Rows("SELECT * FROM M_Year WHERE CompanyID = '1' AND FiscalYear = '2026'").Count)
        Assert.Equal(27D, Rows("SELECT FromTaxRate FROM M_TaxRate WHERE CompanyID = '1' AND FiscalYear = '2026'")(0)(0))
        Assert.Equal("2026", Rows("SELECT CurrentYear FROM M_CompanyProfile WHERE CompanyID = '1'")(0)(0))
        ' Carried forward: the expenditure, and the residual less 20% initial and 14% annual allowance.
        Assert.Equal(10000D, Rows("SELECT Addition FROM M_QualifyingAndNon_Main WHERE FiscalYear = '2025' AND FiscalMonth = '99'")(0)(0))
        ' Ordered by DataType, EXPENDITURE comes before RESIDUAL: the 5,000 expenditure carries
        ' over unchanged, and the 5,000 residual less 1,000 (20%) and 700 (14%) gives 3,300.
        Assert.Equal({5000D, 3300D}, Rows("SELECT X.HistoricalAdjustment FROM Trx_CapitalAllowance_Main M INNER JOIN Trx_CapitalAllowance_SubDetail X ON X.TrxID = M.TrxID " &
                                          "WHERE M.FiscalMonth = '99' AND M.Header = 'Vehicles' ORDER BY X.DataType").Cast(Of DataRow)().Select(Function(r) r(0)))
        Assert.Single(Directory.GetFiles(Path.Combine(folder, "Export"), "Alpha Sdn Bhd-2025-*.xml"))
    End Sub

    <Fact>
    Public Sub YearEnd_RefusesAnExistingYearAndWrongRates()
        TestProgram.StartWithCompany()
        Dim errors As New List(Of String)
        Ui.Run(Sub()
                   Dim wizard As T_YearEnd = Open(Of T_YearEnd)("T_YearEnd", "Year End Process")
                   wizard.btnWelcomeNext.PerformClick()
                   wizard.btnBackupNext.PerformClick()
                   ' 2025 is the company's existing year, so this Next is refused with InvalidYear
                   ' on the fiscal year box.
                   wizard.txtFiscalYear.Text = "2025"
                   wizard.btnYesDefPeriodNext.PerformClick()
                   ' The messages sit on the main window's ErrorProvider, so each box's message is
                   ' read from there.
                   errors.Add(TestProgram.Main().ErrorProvider.GetError(wizard.txtFiscalYear))
                   wizard.txtFiscalYear.Text = "2026"
                   ' 120 is above a hundred percent, so PercentErr is set on txtIAA; 70 is then
                   ' accepted and the check moves on to the tax rate.
                   wizard.txtIAA.Text = "120"
                   wizard.btnYesDefPeriodNext.PerformClick()
                   errors.Add(TestProgram.Main().ErrorProvider.GetError(wizard.txtIAA))
                   wizard.txtIAA.Text = "70"
                   ' A from-tax rate of 30 is refused with InvalidTaxRate; the tax rate group
                   ' staying hidden shows the wizard never reached that page.
                   wizard.txtFromTaxRate.Text = "30"
                   wizard.btnYesDefPeriodNext.PerformClick()
                   errors.Add(TestProgram.Main().ErrorProvider.GetError(wizard.txtFromTaxRate))
                   errors.Add(CStr(wizard.grpbTaxRate.Visible))
                   wizard.Close()
               End Sub)
        Assert.Equal({clsError.resourcesError.GetString("InvalidYear"), clsError.resourcesError.GetString("PercentErr"), clsError.resourcesError.GetString("InvalidTaxRate"), "False"}, errors)
        ' No period of 2026 exists, so none of the refused attempts created the year.
        Assert.Empty(Rows("SELECT * FROM M_Period WHERE FiscalYear = '2026'"))
    End Sub

    <Fact>
    Public Sub ErrorReport_SetsTheSchedulesOfAPeriodAgainstEachOtherAndOpensTheOneClicked()
        TestProgram.StartWithCompany()
        For Each sql As String In {"INSERT INTO M_MainCategory VALUES ('C1', '1', 'Plant and Machinery')",
                                   "INSERT INTO M_SubCategory (SubCategoryID, CompanyID, CategoryID, Description, TypeOfFinancingCode) VALUES ('S1', '1', 'C1', 'Motor Vehicles', 'FINTYPE2')",
                                   "INSERT INTO M_QualifyingAndNon_Main VALUES ('1', '2025', '3', 'S1', 'QUALIFYING', 'CSR', 0, 10000, 0, 'FINTYPE2')",
                                   "INSERT INTO Trx_CapitalAllowance_SubDetail VALUES ('T1', '1', '1', '2025', '3', 'S1', 'RESIDUAL', 0, 7000, 0)",
                                   "INSERT INTO Trx_TaxWrittenDown (CompanyID, FiscalYear, FiscalMonth, DataType, Additions) VALUES ('1', '2025', '3', 'EXPENDITURE', 2000)"}
            ' Seeds a category, a sub category and month 3 figures for three schedules: 10,000
            ' qualifying additions, a 7,000 capital allowance residual and 2,000 tax written down
            ' additions.
            clsConnection.gf_ExecuteDataset(sql)
        Next
        Dim shown As New List(Of String)
        Ui.Run(Sub()
                   Dim report As T_ErrorReport = Open(Of T_ErrorReport)("T_ErrorReport", "Error Report")
                   ' Index 2 is the third period, month 3, where the seeded rows are; the last
                   ' assertion reads that month back from the screen that opens.
                   report.cmbPeriod.SelectedIndex = 2
                   report.GenerateToolStripButton.PerformClick()
                   Dim grid As DataGridView = report.dgvResAddtions
                   ' Cells 5 to 11 of the first row: category, sub category, then the amounts,
                   ' here 10000 0 7000 0 3000, where 3000 equals 10,000 less 7,000.
                   shown.Add(String.Join(" ", Enumerable.Range(5, 7).Select(Function(c) grid.Rows(0).Cells(c).Value)))
                   ' The totals read 3000, 2000 and 1000: the 2,000 tax written down addition set
                   ' against 3,000 leaves a variance of 1,000.
                   shown.Add(report.txtResAddTotal.Text & " " & report.txtResAddCASum.Text & " " & report.txtResAddNetVariance.Text)
                   ' A zero amount opens nothing, nor does the click that ends a double-click.
                   TestProgram.ClickCell(grid, 8, 0)
                   ' The double-click is raised directly with the current cell on column 7, and
                   ' the single click raised after it is the one that must open nothing.
                   grid.CurrentCell = grid.Rows(0).Cells(7)
                   TestProgram.Raise(grid, "OnCellDoubleClick", New DataGridViewCellEventArgs(7, 0))
                   TestProgram.Raise(grid, "OnCellClick", New DataGridViewCellEventArgs(7, 0))
                   ' True only if neither the qualifying nor the transfer screen opened from those
                   ' clicks.
                   shown.Add(CStr(TestProgram.Screen(Of M_QualifyingAndNon)() Is Nothing AndAlso TestProgram.Screen(Of M_Transfer)() Is Nothing))
                   ' A click on another cell, then a plain click on the 10,000 cell, opens the
                   ' qualifying screen on the row's sub category S1 and month 3.
                   TestProgram.ClickCell(grid, 6, 0)
                   TestProgram.ClickCell(grid, 7, 0)
                   Dim opened As M_QualifyingAndNon = TestProgram.Screen(Of M_QualifyingAndNon)()
                   shown.Add(opened.cmbSubCat.SelectedValue & " " & opened.cmbPeriod.SelectedValue)
               End Sub)
        Assert.Equal({"Plant and Machinery Motor Vehicles 10000 0 7000 0 3000", "3000 2000 1000", "True", "S1 3"}, shown)
    End Sub

    ''' <summary>The program copies its templates from beside the exe; under the test host that is the host's folder.</summary>
    Private Shared Sub PutTemplatesBesideTheProgram()
        ' Copies once per run: if the folder already exists the copies and the clean-up handler
        ' are skipped, so only the call that created it removes it at unload.
        Dim target As String = Path.Combine(Application.StartupPath, "Template")
        If Directory.Exists(target) Then Exit Sub
        Directory.CreateDirectory(target)
        ' The test output folder holds the templates; Application.StartupPath is the test host's
        ' folder, where the program looks.
        For Each file As String In Directory.GetFiles(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Template"))
            IO.File.Copy(file, Path.Combine(target, Path.GetFileName(file)))
        Next
        AddHandler AppDomain.CurrentDomain.DomainUnload, Sub()
                                                              Try
                                                                  ' An IOException on deletion is ignored so the
                                                                  ' unload goes on.
                                                                  Directory.Delete(target, True)
                                                              Catch ex As IOException
                                                              End Try
                                                          End Sub
    End Sub

    <Fact>
    Public Sub GenerateTemplate_CopiesTheBlankImportWorkbookOnce()
        TestProgram.StartWithCompany()
        PutTemplatesBesideTheProgram()
        Dim folder As String = NewFolder("Templates")
        ' Run twice on the same folder, so the second run meets the file the first one wrote.
        Dim generate As Action = Sub()
                                     Dim screen As T_GenerateTemplate = Open(Of T_GenerateTemplate)("T_GenerateTemplate", "Generate Template (Capital Allowance)")
                                     screen.txtLocation.Text = folder
                                     ' The first click has no file name and is refused with
                                     ' InvalidFileName; the second, with CA2025, writes
                                     ' CA2025.xls.
                                     screen.GenerateToolStripButton.PerformClick()
                                     screen.txtFileName.Text = "CA2025"
                                     screen.GenerateToolStripButton.PerformClick()
                                 End Sub
        Ui.Run(generate)
        ' The program then opens the workbook with the program the desktop has for it.
        Assert.Equal({TestProgram.Message("InvalidFileName"), TestProgram.Message("GenerateSuccess")}, Ui.Seen.Where(NotLicence).Take(2))
        ' The generated workbook matches the template byte for byte.
        Assert.Equal(IO.File.ReadAllBytes(Path.Combine(Application.StartupPath, "Template", "ImportCapitalAllowanceDetail.xls")), IO.File.ReadAllBytes(Path.Combine(folder, "CA2025.xls")))
        Ui.Run(generate)
        ' Without Take, exactly these two entries are expected: the second Generate meets the
        ' existing CA2025.xls and gives FileExist.
        Assert.Equal({TestProgram.Message("InvalidFileName"), TestProgram.Message("FileExist")}, Ui.Seen.Where(NotLicence))
    End Sub

    ''' <summary>
    ''' A copy of an import template (Template folder of the program) with its heading row changed
    ''' where header gives a text, and one row of values below it.
    ''' </summary>
    Private Shared Function Workbook(ByVal template As String, ByVal header As String(), ByVal ParamArray values As Object()) As String
        Dim book As NPOI.HSSF.UserModel.HSSFWorkbook
        ' Read from the template in the test output folder; the stream closes once the workbook is
        ' loaded, since the changed book is written to a new file.
        Using stream As New FileStream(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Template", template), FileMode.Open, FileAccess.Read)
            book = New NPOI.HSSF.UserModel.HSSFWorkbook(stream)
        End Using
        Dim sheet As NPOI.SS.UserModel.ISheet = book.GetSheetAt(0)
        ' Only non-Nothing header entries overwrite the heading cell at the same index; an empty
        ' array keeps every heading of the template.
        For i As Integer = 0 To header.Length - 1
            If header(i) IsNot Nothing Then sheet.GetRow(0).GetCell(i).SetCellValue(header(i))
        Next
        ' Row index 1 is the sheet's second row, the row 2 that the import messages name.
        Dim row As NPOI.SS.UserModel.IRow = sheet.CreateRow(1)
        For i As Integer = 0 To values.Length - 1
            ' Strings and Integers become cells, Integers stored as doubles since numeric cells
            ' hold doubles; Nothing or any other type leaves the cell absent, as index 6 of
            ' Vehicle does.
            If TypeOf values(i) Is String Then row.CreateCell(i).SetCellValue(CStr(values(i)))
            If TypeOf values(i) Is Integer Then row.CreateCell(i).SetCellValue(CDbl(values(i)))
        Next
        ' A GUID-named .xls directly under TempRoot.
        Dim file As String = NewFolder("Sheet") & ".xls"
        Using stream As New FileStream(file, FileMode.Create)
            book.Write(stream)
        End Using
        Return file
    End Function

    ''' <summary>
    ''' The columns of one capital allowance row, as the import test reads them back: main and sub
    ''' category, header, description, year of purchase, class description, an empty cell and the
    ''' amount 120000.
    ''' </summary>
    Private Shared ReadOnly Vehicle As Object() = {"Plant and Machinery", "Motor Vehicles", "Vehicles 2025", "Toyota Hilux", 2025, "Plant 20/14", Nothing, 120000}

    Private Shared Function CaWorkbook(ByVal column As Integer, ByVal value As Object) As String
        ' Works on a copy so one workbook's change leaves the shared row as it is; a column of -1
        ' changes nothing.
        Dim values As Object() = CType(Vehicle.Clone(), Object())
        If column >= 0 Then values(column) = value
        Return Workbook("ImportCapitalAllowanceDetail.xls", {}, values)
    End Function

    <Fact>
    Public Sub ImportCapitalAllowanceDetail_AddsTheAssetsOfTheSheetToThePeriod()
        TestProgram.StartWithCompany()
        ' The class description Plant 20/14 is defined for the year under K1, which the imported
        ' row is matched to.
        clsConnection.gf_ExecuteDataset("INSERT INTO M_RateOfCapitalAllowance VALUES ('1', 'K1', '2025', 'Plant 20/14', 20, 14)")
        Dim file As String = CaWorkbook(-1, Nothing)
        Ui.Run(Sub()
                   Dim screen As T_CapitalAllowanceDetail = Open(Of T_CapitalAllowanceDetail)("T_CapitalAllowanceDetail", "Import Capital Allowance Detail")
                   screen.txtLocation.Text = file
                   ' Index 2 selects month 3, which the assertion finds in M.FiscalMonth.
                   screen.cmbPeriod.SelectedIndex = 2
                   ' With chkAll ticked every field is selected; with none, the import is refused
                   ' with InvalidImportFieldsSelection, as the next test shows.
                   screen.chkAll.Checked = True
                   screen.ImportToolStripButton.PerformClick()
               End Sub)
        Assert.Equal({TestProgram.Message("ImportCapitalAllowanceDetailSuccess")}, Ui.Seen.Where(NotLicence))
        Dim item As DataRowCollection = Rows("SELECT C.Description || '/' || S.Description || '/' || S.TypeOfFinancingCode || '/' || M.Header || '/' || M.FiscalMonth || '/' || D.Description || '/' || D.ClassID || '/' || D.YearOfPurchase || '/' || X.DataType || '/' || X.Additions " &
                                             "FROM M_MainCategory C INNER JOIN M_SubCategory S ON S.CategoryID = C.CategoryID INNER JOIN Trx_CapitalAllowance_Main M ON M.SubCategoryID = S.SubCategoryID " &
                                             "INNER JOIN Trx_CapitalAllowance_Detail D ON D.TrxID = M.TrxID INNER JOIN Trx_CapitalAllowance_SubDetail X ON X.TrxID = D.TrxID AND X.ItemNo = D.ItemNo ORDER BY X.DataType")
        ' One asset with two sub rows, EXPENDITURE and RESIDUAL, each 120000, its class matched to
        ' K1 and its category and sub category created.
        Assert.Equal({"Plant and Machinery/Motor Vehicles/FINTYPE2/Vehicles 2025/3/Toyota Hilux/K1/2025/EXPENDITURE/120000", "Plant and Machinery/Motor Vehicles/FINTYPE2/Vehicles 2025/3/Toyota Hilux/K1/2025/RESIDUAL/120000"}, item.Cast(Of DataRow)().Select(Function(r) CStr(r(0))))
    End Sub

    <Fact>
    Public Sub ImportCapitalAllowanceDetail_RefusesTheWholeSheetForOneWrongRow()
        TestProgram.StartWithCompany()
        clsConnection.gf_ExecuteDataset("INSERT INTO M_RateOfCapitalAllowance VALUES ('1', 'K1', '2025', 'Plant 20/14', 20, 14)")
        ' One good sheet and three with one bad value each: a 41-character main category, a class
        ' not defined, and a negative amount in column 7.
        Dim files As String() = {CaWorkbook(-1, Nothing), CaWorkbook(0, New String("x"c, 41)), CaWorkbook(5, "Plant 10/10"), CaWorkbook(7, -5)}
        Ui.Run(Sub()
                   Dim screen As T_CapitalAllowanceDetail = Open(Of T_CapitalAllowanceDetail)("T_CapitalAllowanceDetail", "Import Capital Allowance Detail")
                   For Each file As String In files
                       screen.txtLocation.Text = file
                       ' The first file goes in with no field ticked and is refused for that;
                       ' chkQualiAdd is ticked after it so the later files reach the checks of
                       ' their rows.
                       screen.ImportToolStripButton.PerformClick()
                       screen.chkQualiAdd.Checked = True
                   Next
               End Sub)
        Dim failed As String = TestProgram.Message("ImportCapitalAllowanceDetailFailed")
        ' Each refusal message is followed by the failed message, giving eight entries for the
        ' four files.
        Assert.Equal({TestProgram.Message("InvalidImportFieldsSelection"), failed, TestProgram.Message("InvalidImportMainCatLen"), failed,
                      "MessageBoxForm:Class of CA in row 2 was not found in the system.", failed,
                      "MessageBoxForm:Value not allow negative, at row 2" & vbCrLf & "in Qualifying Additions", failed}, Ui.Seen.Where(NotLicence))
        ' No category exists, so nothing of any refused sheet was written.
        Assert.Empty(Rows("SELECT * FROM M_MainCategory"))
    End Sub

    <Fact>
    Public Sub ImportQualifyingAndNon_AddsTheOpeningAdditionsOfTheSheet()
        TestProgram.StartWithCompany()
        ' Column 2 holds 1 and index 13 holds 10000; the cells between are left absent.
        Dim file As String = Workbook("ImportQualiAndNon.xls", {}, "Plant and Machinery", "Motor Vehicles", 1, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, 10000)
        Ui.Run(Sub()
                   Dim screen As T_ImportQualifyingAndNon = Open(Of T_ImportQualifyingAndNon)("T_ImportQualifyingAndNon", "Import Opening Balance Additions/Adjustment")
                   screen.txtLocation.Text = file
                   ' Index 0 is the first period, month 1, as FiscalMonth shows below.
                   screen.cmbPeriod.SelectedIndex = 0
                   screen.chkAll.Checked = True
                   screen.ImportToolStripButton.PerformClick()
               End Sub)
        Assert.Equal({TestProgram.Message("ImportQualiAndNonSuccess")}, Ui.Seen.Where(NotLicence))
        Dim amounts As DataRowCollection = Rows("SELECT Q.DataType || '/' || Q.CodeType || '/' || Q.FiscalMonth || '/' || Q.FinanceType || '/' || Q.Addition FROM M_QualifyingAndNon_Main Q " &
                                                "INNER JOIN M_SubCategory S ON S.SubCategoryID = Q.SubCategoryID WHERE S.Description = 'Motor Vehicles' ORDER BY Q.DataType DESC, Q.CodeType DESC")
        ' Four rows, every mix of QUALIFYING or NONQUALIFYING with CSR or AP, all with FINTYPE2;
        ' only the qualifying CSR row carries the 10000.
        Assert.Equal({"QUALIFYING/CSR/1/FINTYPE2/10000", "QUALIFYING/AP/1/FINTYPE2/0", "NONQUALIFYING/CSR/1/FINTYPE2/0", "NONQUALIFYING/AP/1/FINTYPE2/0"}, amounts.Cast(Of DataRow)().Select(Function(r) CStr(r(0))))
    End Sub

    <Fact>
    Public Sub ImportQualifyingAndNon_RefusesASheetNotMadeFromItsTemplateOrWithAnUnknownFinancing()
        TestProgram.StartWithCompany()
        ' The first sheet is sound but goes in with no field ticked; the second has its third
        ' heading renamed Financing and is refused with InvalidFile; the third has 3 in that
        ' column, refused with InvalidImportedFinType.
        Dim files As String() = {Workbook("ImportQualiAndNon.xls", {}, "Plant and Machinery", "Motor Vehicles", 1),
                                 Workbook("ImportQualiAndNon.xls", {Nothing, Nothing, "Financing"}, "Plant and Machinery", "Motor Vehicles", 1),
                                 Workbook("ImportQualiAndNon.xls", {}, "Plant and Machinery", "Motor Vehicles", 3)}
        Ui.Run(Sub()
                   Dim screen As T_ImportQualifyingAndNon = Open(Of T_ImportQualifyingAndNon)("T_ImportQualifyingAndNon", "Import Opening Balance Additions/Adjustment")
                   For Each file As String In files
                       screen.txtLocation.Text = file
                       screen.ImportToolStripButton.PerformClick()
                       screen.chkAll.Checked = True
                   Next
               End Sub)
        Dim failed As String = TestProgram.Message("ImportQualiAndNonFailed")
        Assert.Equal({TestProgram.Message("InvalidImportFieldsSelection"), failed, TestProgram.Message("InvalidFile"), failed, TestProgram.Message("InvalidImportedFinType"), failed}, Ui.Seen.Where(NotLicence))
        ' No category exists, so none of the refused sheets wrote anything.
        Assert.Empty(Rows("SELECT * FROM M_MainCategory"))
    End Sub

End Class
