''' <summary>
''' J38-J43: capital allowances of property, plant and equipment - the assets in detail, the tax
''' written down value, the utilisation of the allowances, disposals, finance-lease payments and the
''' wizard that walks through these screens.
''' </summary>
Public Class CapitalAllowanceTests

    ''' <summary>
    ''' Runs the query and flattens each row to its values joined by "|", using Convert.ToString so
    ''' a database null becomes an empty field; "Toyota Hilux||True" is a row with a null between
    ''' the description and the flag.
    ''' </summary>
    Private Shared Function Rows(ByVal sql As String) As String()
        Return clsConnection.gf_ExecuteDataset(sql).Tables(0).Rows.Cast(Of DataRow)().Select(Function(r) String.Join("|", r.ItemArray.Select(Function(v) Convert.ToString(v)))).ToArray()
    End Function

    ''' <summary>
    ''' Shows the screen through clsMain.ShowForm on the main window, passing the same code twice,
    ''' then takes back the open screen of type T, so every test drives the instance the program
    ''' itself created.
    ''' </summary>
    Private Shared Function Open(Of T As Form)(ByVal code As String) As T
        Call New clsMain().ShowForm(code, TestProgram.Main(), code)
        Return TestProgram.Screen(Of T)()
    End Function

    ''' <summary>Types into a box and leaves it, as the user does.</summary>
    Private Shared Sub Type(ByVal box As Control, ByVal text As String)
        ' Setting Text alone does not run the screen's own checks or totals; those only follow
        ' once OnValidated is raised. Tests that set Text without calling Type are saving a box
        ' the user has not left.
        box.Text = text
        TestProgram.Raise(box, "OnValidated", EventArgs.Empty)
    End Sub

    ''' <summary>
    ''' Errors are read from the main window's ErrorProvider, not from one on the screen, so a
    ''' refused save shows up here against the box it marks.
    ''' </summary>
    Private Shared Function ErrorOf(ByVal box As Control) As String
        Return TestProgram.Main().ErrorProvider.GetError(box)
    End Function

    ''' <summary>
    ''' Expected messages are looked up by key in the same resources the program uses, so the
    ''' assertions follow the keys rather than their wording.
    ''' </summary>
    Private Shared Function Text(ByVal key As String) As String
        Return clsError.resourcesError.GetString(key)
    End Function

    Private Shared Sub Execute(ByVal ParamArray sql() As String)
        ' Each statement runs on its own and in the order given, and any result is discarded.
        ' Masters must therefore come before rows that point at their IDs.
        For Each s As String In sql
            clsConnection.gf_ExecuteDataset(s)
        Next
    End Sub

    ''' <summary>Main category "Plant and Machinery", its sub category "Motor Vehicles" and the 2025 class "Plant 20/14".</summary>
    Private Shared Sub Masters(Optional ByVal financing As String = "FINTYPE1")
        ' Company, category, sub category and class IDs are all '1' in fiscal year 2025. The
        ' detail screen shows the class's rates 20 and 14 as the initial and annual allowance. The
        ' finance-lease tests pass "FINTYPE3" as the sub category's financing code; every other
        ' test keeps "FINTYPE1".
        Execute("INSERT INTO M_MainCategory (CategoryID, CompanyID, Description) VALUES ('1', '1', 'Plant and Machinery')",
                "INSERT INTO M_SubCategory (SubCategoryID, CompanyID, CategoryID, Description, TypeOfFinancingCode) VALUES ('1', '1', '1', 'Motor Vehicles', '" & financing & "')",
                "INSERT INTO M_RateOfCapitalAllowance (CompanyID, ClassID, FiscalYear, Description, InitialAllowanceRate, AnnualAllowanceRate) VALUES ('1', '1', '2025', 'Plant 20/14', 20, 14)")
    End Sub

    ''' <summary>On Capital Allowance Detail: New, header "Vehicles 2025", description "Toyota Hilux", the period (none on a yearly company) and the qualifying additions.</summary>
    Private Shared Sub Asset(ByVal screen As Trx_CapitalAllowanceDetail, ByVal period As String, ByVal additions As String)
        ' New comes first so nothing from an earlier entry stays on the screen.
        screen.NewToolStripButton.PerformClick()
        screen.cmbHeader.Text = "Vehicles 2025"
        screen.cmbDescription.Text = "Toyota Hilux"
        ' A yearly company has no period to choose, so callers pass Nothing and the selection is
        ' left alone.
        If period IsNot Nothing Then screen.cmbPeriod.SelectedValue = period
        ' The additions go through Type so the residual additions box takes the same figure before
        ' the caller reads or saves it.
        Type(screen.txtQualAdditions, additions)
    End Sub

    Private Shared Sub DoubleClickFirstRow(ByVal grid As DataGridView)
        ' Selects cell (0, 0) and then raises the grid's DoubleClick, not CellDoubleClick; this
        ' screen's list opens its current row on DoubleClick.
        TestProgram.ClickCell(grid, 0, 0)
        TestProgram.Raise(grid, "OnDoubleClick", EventArgs.Empty)
    End Sub

    ''' <summary>
    ''' FiscalMonth is cast to an integer so period 5 sorts after period 3 and period 12 after
    ''' period 9, rather than in text order. Within a period EXPENDITURE comes before RESIDUAL.
    ''' </summary>
    Private Const SubDetail As String = "SELECT TrxID, ItemNo, FiscalYear, FiscalMonth, SubCategoryID, DataType, HistoricalAdjustment, Additions, Disposal FROM Trx_CapitalAllowance_SubDetail ORDER BY CAST(FiscalMonth AS INTEGER), DataType"

    <Fact>
    Public Sub CapitalAllowanceDetail_AssetSavedWithItsClassRates()
        TestProgram.StartWithCompany()
        Masters()
        Dim shown As String() = Nothing
        Dim listed As Integer
        Ui.Run(Sub()
                   Dim screen As Trx_CapitalAllowanceDetail = Open(Of Trx_CapitalAllowanceDetail)("Trx_CapitalAllowanceDetail")
                   Asset(screen, "3", "120000")
                   ' Read before saving, because the save moves the screen back to its list.
                   shown = New String() {screen.cmbSubCat.Text, screen.cmbClassID.Text, screen.txtIA.Text, screen.txtAA.Text, screen.txtResiAdditions.Text}
                   screen.SaveToolStripButton.PerformClick()
                   listed = screen.dgCapitalAllowance.RowCount
               End Sub)
        ' The sub category and class come from the master rows; the residual additions copy the
        ' 120000 typed as qualifying additions.
        Assert.Equal(New String() {"Motor Vehicles", "Plant 20/14", "20", "14", "120000"}, shown)
        Assert.Equal(1, listed)
        Assert.Equal(New String() {"1|1|1|2025|3|Vehicles 2025"}, Rows("SELECT * FROM Trx_CapitalAllowance_Main"))
        ' The empty field between the description and True is a null column.
        Assert.Equal(New String() {"1|1|1|2025|3|1|1|Toyota Hilux||True"}, Rows("SELECT * FROM Trx_CapitalAllowance_Detail"))
        ' One save writes two sub detail rows for period 3, EXPENDITURE and RESIDUAL, each with
        ' 120000 additions and no disposal.
        Assert.Equal(New String() {"1|1|2025|3|1|EXPENDITURE|0|120000|0", "1|1|2025|3|1|RESIDUAL|0|120000|0"}, Rows(SubDetail))
        ' An empty Ui.Seen means no message box was shown during the run.
        Assert.Empty(Ui.Seen)
    End Sub

    ''' <summary>
    ''' A later period brings forward what the earlier ones added; a disposal above that, a blank
    ''' header or description and negative additions are refused; deleting a period keeps the item
    ''' and its other periods.
    ''' </summary>
    <Fact>
    Public Sub CapitalAllowanceDetail_Rules_BroughtForwardRefusalsAndDeletingAPeriod()
        TestProgram.StartWithCompany()
        Masters()
        Dim broughtForward As String() = Nothing
        Dim refused As New List(Of String)
        Dim afterPeriod5 As String() = Nothing
        Ui.Run(Sub()
                   Dim screen As Trx_CapitalAllowanceDetail = Open(Of Trx_CapitalAllowanceDetail)("Trx_CapitalAllowanceDetail")
                   Asset(screen, "3", "120000")
                   screen.SaveToolStripButton.PerformClick()
                   ' Starts a period 5 entry of the same item with 0 additions, then blanks the
                   ' description and the header one at a time. Each save is refused, and the order
                   ' of the refused list must match the expected keys.
                   Asset(screen, "5", "0")
                   screen.cmbDescription.Text = ""
                   screen.SaveToolStripButton.PerformClick()
                   refused.Add(ErrorOf(screen.cmbDescription))
                   screen.cmbHeader.Text = ""
                   screen.SaveToolStripButton.PerformClick()
                   refused.Add(ErrorOf(screen.cmbHeader))
                   ' Choosing the item again moves to its next period.
                   screen.cmbHeader.Text = "Vehicles 2025"
                   screen.cmbDescription.Text = "Toyota Hilux"
                   screen.cmbPeriod.SelectedValue = "5"
                   ' Both balances brought forward equal the 120000 added in period 3, since no
                   ' period in between has any entries.
                   broughtForward = New String() {screen.txtQualiBalBF.Text, screen.txtResiBalBF.Text}
                   ' A disposal of 130000 exceeds the 120000 brought forward and is refused with
                   ' InvalidDisposal; the later 20000 on each side stays within it.
                   Type(screen.txtQualDisposal, "130000")
                   screen.SaveToolStripButton.PerformClick()
                   refused.Add(ErrorOf(screen.txtQualDisposal))
                   Type(screen.txtQualDisposal, "20000")
                   Type(screen.txtResiDisposal, "20000")
                   ' Negative additions saved before the box is left.
                   screen.txtQualAdditions.Text = "-1"
                   screen.SaveToolStripButton.PerformClick()
                   refused.Add(ErrorOf(screen.txtQualAdditions))
                   Type(screen.txtQualAdditions, "0")
                   ' This save goes through, so the snapshot taken next holds four rows, two for
                   ' period 3 and two for period 5.
                   screen.SaveToolStripButton.PerformClick()
                   afterPeriod5 = Rows(SubDetail)
                   ' Reopens the item from the list and deletes only period 5;
                   ' Ui.Press(DialogResult.Yes) answers the delete confirmation.
                   DoubleClickFirstRow(screen.dgCapitalAllowance)
                   screen.cmbPeriod.SelectedValue = "5"
                   screen.DeleteToolStripButton.PerformClick()
               End Sub, Ui.Press(DialogResult.Yes))
        Assert.Equal(New String() {"120000", "120000"}, broughtForward)
        Assert.Equal(New String() {Text("BlankDesc"), Text("BlankHeader"), Text("InvalidDisposal"), Text("NegativeValue")}, refused.ToArray())
        Assert.Equal(New String() {"1|1|2025|3|1|EXPENDITURE|0|120000|0", "1|1|2025|3|1|RESIDUAL|0|120000|0",
                                   "1|1|2025|5|1|EXPENDITURE|0|0|20000", "1|1|2025|5|1|RESIDUAL|0|0|20000"}, afterPeriod5)
        ' After the delete only period 3's two rows remain, and the item and header rows are
        ' untouched.
        Assert.Equal(afterPeriod5.Take(2).ToArray(), Rows(SubDetail))
        Assert.Equal(New String() {"1|1|Toyota Hilux"}, Rows("SELECT TrxID, ItemNo, Description FROM Trx_CapitalAllowance_Detail"))
        Assert.Equal(New String() {"1|Vehicles 2025"}, Rows("SELECT TrxID, Header FROM Trx_CapitalAllowance_Main"))
        Assert.Equal(New String() {"MessageBoxForm:Do you want to delete this information?"}, Ui.Seen.ToArray())
    End Sub

    ''' <summary>
    ''' An item carried from the previous year brings forward that year's closing row, and the only
    ''' period it has in the new year cannot be deleted.
    ''' </summary>
    <Fact>
    Public Sub CapitalAllowanceDetail_CarriedItem_BroughtForwardFromTheYearBefore()
        TestProgram.StartWithCompany()
        Masters()
        ' The M_Year row makes 2024 a year before the company's 2025. The 2024 rows use TrxID 90,
        ' and their sub detail rows carry 100000 expenditure and 60000 residual additions.
        Execute("INSERT INTO M_Year (CompanyID, FiscalYear) VALUES ('1', '2024')",
                "INSERT INTO Trx_CapitalAllowance_Main VALUES ('90', '1', '1', '2024', '99', 'Vehicles 2025')",
                "INSERT INTO Trx_CapitalAllowance_Detail VALUES ('90', '90', '1', '2024', '99', '1', '1', 'Toyota Hilux', '2024', 1)",
                "INSERT INTO Trx_CapitalAllowance_SubDetail VALUES ('90', '90', '1', '2024', '99', '1', 'EXPENDITURE', 0, 100000, 0)",
                "INSERT INTO Trx_CapitalAllowance_SubDetail VALUES ('90', '90', '1', '2024', '99', '1', 'RESIDUAL', 0, 60000, 0)")
        Dim broughtForward As String() = Nothing
        Ui.Run(Sub()
                   Dim screen As Trx_CapitalAllowanceDetail = Open(Of Trx_CapitalAllowanceDetail)("Trx_CapitalAllowanceDetail")
                   ' A 2025 entry for period 1 of the same header and description is what picks up
                   ' the 2024 item.
                   Asset(screen, "1", "0")
                   screen.SaveToolStripButton.PerformClick()
                   DoubleClickFirstRow(screen.dgCapitalAllowance)
                   screen.cmbPeriod.SelectedValue = "1"
                   broughtForward = New String() {screen.txtQualiBalBF.Text, screen.txtResiBalBF.Text}
                   screen.DeleteToolStripButton.PerformClick()
               End Sub, Ui.Press(DialogResult.Yes))
        ' The balances brought forward are the 2024 figures, 100000 and 60000, not the 0 added in
        ' 2025.
        Assert.Equal(New String() {"100000", "60000"}, broughtForward)
        Assert.Equal(2, Rows("SELECT * FROM Trx_CapitalAllowance_SubDetail WHERE FiscalYear = '2025'").Length)
        ' The delete of period 1 is refused with the AutoGenPeriod message, so both 2025 sub
        ' detail rows are still there.
        Assert.Equal(New String() {TestProgram.Message("AutoGenPeriod")}, Ui.Seen.ToArray())
    End Sub

    ''' <summary>The group totals follow each box the user leaves; an empty period cannot be deleted, a saved one can.</summary>
    <Fact>
    Public Sub TaxWrittenDown_PeriodSavedWithItsTotals()
        TestProgram.StartWithCompany()
        Dim totals As String() = Nothing
        Dim saved As String() = Nothing
        Dim opened As String = Nothing
        ' The error report presets a period that the summary does not hold.
        Trx_TaxWrittenDown.gFPeriod = "5"
        Ui.Run(Sub()
                   Dim screen As Trx_TaxWrittenDown = Open(Of Trx_TaxWrittenDown)("Trx_TaxWrittenDown")
                   screen.NewToolStripButton.PerformClick()
                   ' Period 12 differs from the preset period 5; a later step checks that opening
                   ' a row ignores the preset.
                   screen.cmbPeriod.SelectedValue = "12"
                   Type(screen.txtQualiAdditions, "120000")
                   Type(screen.txtResidualIA, "24000")
                   ' A negative allowance is taken as the amount; an emptied box counts as 0.
                   Type(screen.txtResidualAA, "-16800")
                   Type(screen.txtQualiDisposal, "")
                   Type(screen.txtResidualDisposal, "")
                   totals = New String() {screen.txtResidualAdditions.Text, screen.txtResidualAA.Text, screen.txtQualiGroupTot2.Text, screen.txtResidualGrandTot2.Text, screen.txtResidualGrandTot3.Text}
                   screen.SaveToolStripButton.PerformClick()
                   ' The EXPENDITURE row keeps only the additions. The RESIDUAL row copies the
                   ' 120000 and adds 24000 and 16800 as its last two values.
                   saved = Rows("SELECT * FROM Trx_TaxWrittenDown")
                   ' The row double-clicked opens, not the preset.
                   TestProgram.ClickCell(screen.dgTaxWrittenDown, 2, 0)
                   TestProgram.Raise(screen.dgTaxWrittenDown, "OnDoubleClick", EventArgs.Empty)
                   opened = screen.cmbPeriod.SelectedValue & " " & screen.txtQualiAdditions.Text
                   screen.NewToolStripButton.PerformClick()
                   ' Period 4 has nothing saved, so its delete gives "New record,unable to
                   ' delete." and no confirmation. Period 12 is then confirmed with Yes and
                   ' removed.
                   screen.cmbPeriod.SelectedValue = "4"
                   screen.DeleteToolStripButton.PerformClick()
                   screen.cmbPeriod.SelectedValue = "12"
                   screen.DeleteToolStripButton.PerformClick()
               End Sub, Ui.Press(DialogResult.Yes))
        ' Residual additions follow the qualifying additions, and the annual allowance box shows
        ' the amount without its sign.
        Assert.Equal(New String() {"120000", "16800", "120000", "120000", "79200"}, totals)
        Assert.Equal(New String() {"1|2025|12|EXPENDITURE|0|120000|0|0|0", "1|2025|12|RESIDUAL|0|120000|0|24000|16800"}, saved)
        Assert.Equal("12 120000", opened)
        Assert.Empty(Rows("SELECT * FROM Trx_TaxWrittenDown"))
        Assert.Equal(New String() {"MessageBoxForm:New record,unable to delete.", "MessageBoxForm:Do you want to delete this information?"}, Ui.Seen.ToArray())
    End Sub

    ''' <summary>
    ''' The period's allowances come from the detail rows of the period and the tax written down entries;
    ''' the next period brings forward its balance; a negative forfeited amount is refused.
    ''' </summary>
    <Fact>
    Public Sub CapitalAllowanceSum_UtilisationSavedAgainstThePeriodsAllowances()
        TestProgram.StartWithCompany()
        ' The class rates are 20% initial and 40% annual. The item adds 15000 in period 4 and
        ' disposes of 5000 in period 7, and the tax written down entry for period 4 gives 1000
        ' initial and 500 annual allowance.
        Execute("INSERT INTO M_RateOfCapitalAllowance (CompanyID, ClassID, FiscalYear, Description, InitialAllowanceRate, AnnualAllowanceRate) VALUES ('1', '1', '2025', 'Computer', 20, 40)",
                "INSERT INTO Trx_CapitalAllowance_Main VALUES ('1', '1', '1', '2025', '4', 'Computers')",
                "INSERT INTO Trx_CapitalAllowance_Detail VALUES ('1', '1', '1', '2025', '4', '1', '1', 'Dell Laptop', '2025', 1)",
                "INSERT INTO Trx_CapitalAllowance_SubDetail VALUES ('1', '1', '1', '2025', '4', '1', 'EXPENDITURE', 0, 15000, 0), ('1', '1', '1', '2025', '7', '1', 'EXPENDITURE', 0, 0, 5000)",
                "INSERT INTO Trx_TaxWrittenDown VALUES ('1', '2025', '4', 'RESIDUAL', 0, 0, 0, 1000, 500)")
        Dim shown As String() = Nothing
        Dim later As String() = Nothing
        Dim negative As String = Nothing
        Ui.Run(Sub()
                   Dim screen As Trx_CapitalAllowanceSum = Open(Of Trx_CapitalAllowanceSum)("Trx_CapitalAllowanceSum")
                   screen.NewToolStripButton.PerformClick()
                   screen.cmbPeriod.SelectedValue = "4"
                   ' A negative forfeited amount saved before the box is left.
                   screen.txtForfeithed1.Text = "-5"
                   screen.SaveToolStripButton.PerformClick()
                   negative = ErrorOf(screen.txtForfeithed1)
                   Type(screen.txtForfeithed1, "200")
                   Type(screen.txtCAUtilised1, "9000")
                   ' 3000 and 6000 are 20% and 40% of the 15000 added in period 4. 1000 and 500
                   ' come from the tax written down row. 1300 is 1000 + 500 less the 200
                   ' forfeited; the 9000 utilised does not change it.
                   shown = New String() {screen.txtCAInitialAllowance.Text, screen.txtCAAnnualAllowance.Text, screen.txtInitialAllowance.Text, screen.txtAnnualAllowance.Text, screen.txtManualTotal3.Text}
                   screen.SaveToolStripButton.PerformClick()
                   screen.NewToolStripButton.PerformClick()
                   ' Period 5 brings forward the saved period 4 balance of 1300.
                   screen.cmbPeriod.SelectedValue = "5"
                   later = New String() {screen.txtCABF.Text, Nothing, Nothing}
                   ' Period 7 is read without saving period 5. Its annual allowance is -2000, 40%
                   ' of the 5000 disposal taken as negative, and its total is 1300 - 2000 = -700.
                   screen.cmbPeriod.SelectedValue = "7"
                   later(1) = screen.txtCAAnnualAllowance.Text
                   later(2) = screen.txtManualTotal3.Text
               End Sub)
        Assert.Equal(Text("NegativeValue"), negative)
        Assert.Equal(New String() {"3000", "6000", "1000", "500", "1300"}, shown)
        Assert.Equal(New String() {"1300", "-2000", "-700"}, later)
        ' Only period 4 is saved; periods 5 and 7 were only viewed.
        Assert.Equal(New String() {"1|2025|4|0|0|1000|500|200|0|9000|0|0|0"}, Rows("SELECT * FROM Trx_CapitalAllowanceSummary"))
        Assert.Empty(Ui.Seen)
    End Sub

    ''' <summary>
    ''' The balancing charge is the proceeds less the tax written down value, no more than the
    ''' allowance given; with clawback it is the whole allowance. The cost disposed of is the
    ''' sub category's disposal for the period.
    ''' </summary>
    <Fact>
    Public Sub BalancingAllowanceCharges_DisposalSavedWithItsCharge()
        TestProgram.StartWithCompany()
        Masters()
        Dim figures As New List(Of String)
        Ui.Run(Sub()
                   Dim screen As Trx_BalancingAllowanceCharges = Open(Of Trx_BalancingAllowanceCharges)("Trx_BalancingAllowanceCharges")
                   screen.NewToolStripButton.PerformClick()
                   ' Period 9 item "Toyota Hilux" under sub category 1 from Masters.
                   screen.cmbPeriod.SelectedValue = "9"
                   screen.cmbItemDesc.Text = "Toyota Hilux"
                   Type(screen.txtQualiCost, "120000")
                   ' The written down value and notional amount are set without leaving the box;
                   ' the figures are worked out when the disposal box is left.
                   screen.txtQualiTWDV.Text = "79200"
                   screen.txtQualiNotional.Text = "0"
                   Type(screen.txtQualiDisposal, "70000")
                   ' The capital allowance 40800 is the cost 120000 less the written down value
                   ' 79200. The charge is the proceeds 70000 less 79200, giving -9200; that figure
                   ' lies within the 40800 given.
                   figures.AddRange({screen.txtQualiCapitalAllowance.Text, screen.txtBABC.Text})
                   ' With clawback ticked the charge becomes the whole allowance, 40800, and
                   ' leaving the disposal box again keeps it.
                   screen.chkClawback.Checked = True
                   figures.Add(screen.txtBABC.Text)
                   ' Leaving the disposal box again keeps the clawback figure.
                   Type(screen.txtQualiDisposal, "70000")
                   figures.Add(screen.txtBABC.Text)
                   screen.SaveToolStripButton.PerformClick()
                   figures.Add(CStr(screen.dgBalancingAllowanceCharges.RowCount))
               End Sub)
        Assert.Equal(New String() {"40800", "-9200", "40800", "40800", "1"}, figures.ToArray())
        Assert.Equal(New String() {"1|1|1|Toyota Hilux|True"}, Rows("SELECT TrxID, CompanyID, SubCategoryID, Description, Clawback FROM Trx_BalanceAllowanceCharges_Main"))
        ' One save writes a QUALIFYING row with the entered figures and a NONQUALIFYING row of
        ' zeros for period 9.
        Assert.Equal(New String() {"1|1|1|2025|9|QUALIFYING|70000|120000|0|79200|0", "1|1|1|2025|9|NONQUALIFYING|0|0|0|0|0"}, Rows("SELECT * FROM Trx_BalanceAllowanceCharges_Details"))
        ' The 120000 cost lands as the period 9 disposal of the sub category's CSR QUALIFYING row;
        ' the other three rows stay 0.
        Assert.Equal(New String() {"AP|NONQUALIFYING|0", "AP|QUALIFYING|0", "CSR|NONQUALIFYING|0", "CSR|QUALIFYING|120000"},
                     Rows("SELECT CodeType, DataType, Disposal FROM M_QualifyingAndNon_Main WHERE FiscalMonth = '9' ORDER BY CodeType, DataType"))
        Assert.Empty(Ui.Seen)
    End Sub

    ''' <summary>
    ''' Depreciation above cost, negative amounts, a negative allowance and a disposal that leaves
    ''' more than a restricted sub category's threshold are all marked in one save; a disposal of
    ''' such a sub category cannot be deleted when that would leave more than the threshold.
    ''' </summary>
    <Fact>
    Public Sub BalancingAllowanceCharges_Rules_AmountsAndThreshold()
        TestProgram.StartWithCompany()
        Masters()
        ' Every sub category gets a 50000 threshold with carry forward restricted. The seeded CSR
        ' QUALIFYING row for period 9 holds 200000 in its second amount column.
        Execute("UPDATE M_SubCategory SET ThresholdAmount = 50000, RestrictCarryForward = 1",
                "INSERT INTO M_QualifyingAndNon_Main VALUES ('1', '2025', '1', '1', 'QUALIFYING', 'CSR', 0, 200000, 0, 'FINTYPE1')")
        Dim marks As String() = Nothing
        Ui.Run(Sub()
                   Dim screen As Trx_BalancingAllowanceCharges = Open(Of Trx_BalancingAllowanceCharges)("Trx_BalancingAllowanceCharges")
                   screen.NewToolStripButton.PerformClick()
                   screen.cmbPeriod.SelectedValue = "9"
                   screen.cmbItemDesc.Text = "Toyota Hilux"
                   Type(screen.txtQualiCost, "120000")
                   ' Depreciation of 150000 is above the 120000 cost, which is refused with
                   ' InvalidValue.
                   Type(screen.txtQualiAccDepreciation, "150000")
                   screen.txtQualiNotional.Text = "0"
                   ' A written down value of 130000 against a cost of 120000 gives a negative
                   ' capital allowance, which is marked with NegValueValidation4.
                   screen.txtQualiTWDV.Text = "130000"
                   Type(screen.txtNonQualiDisposal, "-1")
                   ' One save marks all four boxes at once. With 120000 disposed of, 80000 of the
                   ' seeded 200000 would remain, above the 50000 threshold.
                   screen.SaveToolStripButton.PerformClick()
                   marks = New String() {ErrorOf(screen.txtQualiAccDepreciation), ErrorOf(screen.txtNonQualiDisposal), ErrorOf(screen.txtQualiCapitalAllowance), ErrorOf(screen.txtQualiCost)}
                   Type(screen.txtQualiAccDepreciation, "0")
                   Type(screen.txtNonQualiDisposal, "0")
                   screen.txtQualiTWDV.Text = "0"
                   ' A cost of 180000 leaves 20000, within the threshold, and the save goes
                   ' through.
                   Type(screen.txtQualiCost, "180000")
                   screen.SaveToolStripButton.PerformClick()
                   TestProgram.ClickCell(screen.dgBalancingAllowanceCharges, 6, 0)
                   ' This grid opens a row on CellDoubleClick, raised here for column 6 of the
                   ' first row.
                   TestProgram.Raise(screen.dgBalancingAllowanceCharges, "OnCellDoubleClick", New DataGridViewCellEventArgs(6, 0))
                   screen.cmbPeriod.SelectedValue = "9"
                   ' The delete is refused with RestrictDisposalToThresholdDelete before any
                   ' confirmation, so the run needs no pressed answer. Taking the 180000 away
                   ' would leave more than the threshold.
                   screen.DeleteToolStripButton.PerformClick()
               End Sub)
        Assert.Equal(New String() {Text("InvalidValue"), Text("NegValueValidation"), Text("NegValueValidation4"), Text("RestrictDisposalToThreshold")}, marks)
        Assert.Equal(New String() {"9|QUALIFYING|180000", "9|NONQUALIFYING|0"}, Rows("SELECT FiscalMonth, DataType, Cost FROM Trx_BalanceAllowanceCharges_Details"))
        Assert.Equal(New String() {TestProgram.Message("RestrictDisposalToThresholdDelete")}, Ui.Seen.ToArray())
    End Sub

    ''' <summary>The four creditor rows of the finance lease item "Lorry WXY 123" for a period: 50,000 principal and 5,000 interest, both qualifying.</summary>
    Private Shared Sub Creditor(ByVal period As String)
        ' Writes four rows for the period: qualifying principal 50000 and interest 5000, and zero
        ' non-qualifying rows of each code type.
        For Each row As String In New String() {"'QUALIFYING', 'PRINCIPAL', 50000", "'QUALIFYING', 'INTERESTSUSPEND', 5000", "'NONQUALIFYING', 'PRINCIPAL', 0", "'NONQUALIFYING', 'INTERESTSUSPEND', 0"}
            Execute("INSERT INTO M_FinanceLeaseCreditor (CompanyID, FiscalYear, FiscalMonth, ItemDescription, SubCategoryID, DataType, CodeType, Addition) VALUES ('1', '2025', '" & period & "', 'Lorry WXY 123', '1', " & row & ")")
        Next
    End Sub

    ''' <summary>
    ''' The open qualifying balance per code type is additions and historical adjustments less
    ''' repayments and settlements; INTERESTSUSPEND sorts before PRINCIPAL.
    ''' </summary>
    Private Const CreditorBalance As String = "SELECT CodeType, SUM(Addition + HistoricalAdjustment - Repayment - Settlement) FROM M_FinanceLeaseCreditor WHERE DataType = 'QUALIFYING' GROUP BY CodeType ORDER BY CodeType"

    <Fact>
    Public Sub RepaymentSettlement_InstalmentReducesTheCreditor()
        TestProgram.StartWithCompany()
        Masters("FINTYPE3")
        Creditor("1")
        Dim total As String = Nothing
        Ui.Run(Sub()
                   Dim screen As Trx_RepaymentSettlement = Open(Of Trx_RepaymentSettlement)("Trx_RepaymentSettlement")
                   screen.NewToolStripButton.PerformClick()
                   ' The creditor is set up in period 1, so a payment in period 2 finds it.
                   screen.cmbPeriod.SelectedValue = "2"
                   Type(screen.txtPrincipalQuali, "2000")
                   Type(screen.txtInterestQuali, "300")
                   ' The qualifying total is principal plus interest, 2000 + 300 = 2300, read
                   ' before saving.
                   total = screen.txtTotalQuali.Text
                   screen.SaveToolStripButton.PerformClick()
               End Sub)
        Assert.Equal("2300", total)
        Assert.Equal(New String() {"1|1|1|Lorry WXY 123|LEASERENTAL"}, Rows("SELECT * FROM Trx_FinanceLeaseRepayment_Main"))
        Assert.Equal(New String() {"1|1|2025|2|1|QUALIFYING|Lorry WXY 123|2000|300", "1|1|2025|2|1|NONQUALIFYING|Lorry WXY 123|0|0"}, Rows("SELECT * FROM Trx_FinanceLeaseRepayment_Details"))
        ' The payment is posted to the period 2 creditor rows as Repayment, with no Settlement.
        Assert.Equal(New String() {"INTERESTSUSPEND|QUALIFYING|300|0", "PRINCIPAL|QUALIFYING|2000|0"},
                     Rows("SELECT CodeType, DataType, Repayment, Settlement FROM M_FinanceLeaseCreditor WHERE FiscalMonth = '2' AND (Repayment <> 0 OR Settlement <> 0) ORDER BY CodeType"))
        ' The balances become 5000 - 300 = 4700 and 50000 - 2000 = 48000.
        Assert.Equal(New String() {"INTERESTSUSPEND|4700", "PRINCIPAL|48000"}, Rows(CreditorBalance))
        Assert.Empty(Ui.Seen)
    End Sub

    ''' <summary>
    ''' Without a finance-lease sub category the screen says so on opening and on saving; a payment
    ''' before the item's creditor is set up and negative amounts are refused; deleting a payment
    ''' gives the creditor its amount back.
    ''' </summary>
    <Fact>
    Public Sub RepaymentSettlement_Rules_SubCategoryCreditorNegativesAndDelete()
        TestProgram.StartWithCompany()
        Dim notices As String() = Nothing
        Ui.Run(Sub()
                   Dim screen As Trx_RepaymentSettlement = Open(Of Trx_RepaymentSettlement)("Trx_RepaymentSettlement")
                   ' Lets the screen finish the work queued while it opens, so its opening notice
                   ' is seen before New is clicked.
                   Application.DoEvents()
                   screen.NewToolStripButton.PerformClick()
                   screen.SaveToolStripButton.PerformClick()
                   ' Closes the screen so the second run opens a new one that reads the masters
                   ' added below.
                   TestProgram.CloseScreens()
               End Sub)
        ' The first run shows the FinLeaseSubCat notice on opening and FinLeaseSubCatSave on
        ' saving, because there is no sub category yet.
        notices = Ui.Seen.ToArray()
        Masters("FINTYPE3")
        ' The creditor starts in period 3, so the period 2 payment that follows is refused with
        ' FinCreditorOpenNotFound.
        Creditor("3")
        Dim negative As String = Nothing
        Dim saved As String() = Nothing
        Ui.Run(Sub()
                   Dim screen As Trx_RepaymentSettlement = Open(Of Trx_RepaymentSettlement)("Trx_RepaymentSettlement")
                   screen.NewToolStripButton.PerformClick()
                   screen.cmbPeriod.SelectedValue = "2"
                   Type(screen.txtPrincipalQuali, "2000")
                   screen.SaveToolStripButton.PerformClick()
                   ' The refused save is back on the summary.
                   screen.NewToolStripButton.PerformClick()
                   screen.cmbPeriod.SelectedValue = "3"
                   ' A negative amount saved before the box is left.
                   screen.txtPrincipalQuali.Text = "-1"
                   screen.SaveToolStripButton.PerformClick()
                   negative = ErrorOf(screen.txtPrincipalQuali)
                   Type(screen.txtPrincipalQuali, "2000")
                   screen.SaveToolStripButton.PerformClick()
                   ' Only principal was paid, so principal falls to 48000 and interest stays 5000.
                   saved = Rows(CreditorBalance)
                   DoubleClickFirstRow(screen.dgFinanceLeaseRepayment)
                   ' Deleting the payment, once confirmed with Yes, removes its detail rows and
                   ' restores the principal to 50000.
                   screen.DeleteToolStripButton.PerformClick()
               End Sub, Ui.Press(DialogResult.Yes))
        Assert.Equal(New String() {TestProgram.Message("FinLeaseSubCat"), TestProgram.Message("FinLeaseSubCatSave")}, notices)
        Assert.Equal(Text("NegativeValue"), negative)
        Assert.Equal(New String() {"INTERESTSUSPEND|5000", "PRINCIPAL|48000"}, saved)
        Assert.Empty(Rows("SELECT * FROM Trx_FinanceLeaseRepayment_Details"))
        Assert.Equal(New String() {"INTERESTSUSPEND|5000", "PRINCIPAL|50000"}, Rows(CreditorBalance))
        Assert.Equal(New String() {TestProgram.Message("FinCreditorOpenNotFound"), "MessageBoxForm:Do you want to delete this information?"}, Ui.Seen.ToArray())
    End Sub

    ''' <summary>A company that keeps one transaction a year has no period box: every screen enters its last period.</summary>
    <Fact>
    Public Sub YearCompany_EntriesGoToTheLastPeriod()
        ' "YEAR" sets up a company that keeps one transaction a year.
        TestProgram.StartWithCompany("Beta Bhd", "YEAR")
        Masters()
        Dim periodBoxes As New List(Of Boolean)
        Ui.Run(Sub()
                   Dim detail As Trx_CapitalAllowanceDetail = Open(Of Trx_CapitalAllowanceDetail)("Trx_CapitalAllowanceDetail")
                   ' No period is passed, because the box is hidden on a yearly company.
                   Asset(detail, Nothing, "120000")
                   periodBoxes.Add(detail.cmbPeriod.Visible)
                   detail.SaveToolStripButton.PerformClick()
                   Dim written As Trx_TaxWrittenDown = Open(Of Trx_TaxWrittenDown)("Trx_TaxWrittenDown")
                   written.NewToolStripButton.PerformClick()
                   periodBoxes.Add(written.cmbPeriod.Visible)
                   Type(written.txtQualiAdditions, "120000")
                   written.SaveToolStripButton.PerformClick()
                   Dim utilised As Trx_CapitalAllowanceSum = Open(Of Trx_CapitalAllowanceSum)("Trx_CapitalAllowanceSum")
                   utilised.NewToolStripButton.PerformClick()
                   periodBoxes.Add(utilised.cmbPeriod.Visible)
                   Type(utilised.txtForfeithed1, "1000")
                   utilised.SaveToolStripButton.PerformClick()
                   Dim disposal As Trx_BalancingAllowanceCharges = Open(Of Trx_BalancingAllowanceCharges)("Trx_BalancingAllowanceCharges")
                   disposal.NewToolStripButton.PerformClick()
                   periodBoxes.Add(disposal.cmbPeriod.Visible)
                   disposal.cmbItemDesc.Text = "Toyota Hilux"
                   Type(disposal.txtQualiCost, "120000")
                   disposal.SaveToolStripButton.PerformClick()
               End Sub)
        ' All four screens hide the period box.
        Assert.Equal(New Boolean() {False, False, False, False}, periodBoxes.ToArray())
        ' Each screen's entries are saved under period 12.
        Assert.Equal(New String() {"12|EXPENDITURE", "12|RESIDUAL"}, Rows("SELECT FiscalMonth, DataType FROM Trx_CapitalAllowance_SubDetail ORDER BY DataType"))
        Assert.Equal(New String() {"12|EXPENDITURE", "12|RESIDUAL"}, Rows("SELECT FiscalMonth, DataType FROM Trx_TaxWrittenDown ORDER BY DataType"))
        Assert.Equal(New String() {"12|1000"}, Rows("SELECT FiscalMonth, CapitalAllowanceForfeithed FROM Trx_CapitalAllowanceSummary"))
        Assert.Equal(New String() {"12|QUALIFYING", "12|NONQUALIFYING"}, Rows("SELECT FiscalMonth, DataType FROM Trx_BalanceAllowanceCharges_Details"))
        Assert.Empty(Ui.Seen)
    End Sub

    ''' <summary>
    ''' The wizard walks through the PPE screens in order, each closed by its own Close button (here
    ''' on a company without assets, whose disposal screen checks its entries on closing); the
    ''' disposal screen is the one the menu keeps, shown again on the next opening. Without the right
    ''' to view it the wizard does not open.
    ''' </summary>
    <Fact>
    Public Sub WorkFlow_WalksThroughThePPEScreensInOrder()
        TestProgram.StartWithCompany()
        Dim steps As New List(Of String)
        Dim kept As New List(Of Form)
        Dim walk As Func(Of Form, Boolean) =
            Function(f As Form)
                ' Called for each form the run shows. The wizard itself is driven from here, and
                ' each screen it opens arrives as a nested call before the click that opened it
                ' returns.
                Dim wizard As Fin_WorkFlow.W_WorkFlow = TryCast(f, Fin_WorkFlow.W_WorkFlow)
                If wizard IsNot Nothing Then
                    steps.Add(wizard.Text)
                    ' Four Next clicks open the detail, disposal, tax written down and utilisation
                    ' screens in turn. After the fourth, Next is disabled, and Back opens the tax
                    ' written down screen again.
                    For i As Integer = 1 To 4
                        wizard.btnNext.PerformClick()
                    Next
                    steps.Add("Next " & wizard.btnNext.Enabled)
                    wizard.btnBack.PerformClick()
                    wizard.btnClose.PerformClick()
                    Return True
                End If
                steps.Add(f.Name)
                ' The disposal screen is kept from both openings so the test can check that the
                ' menu hands back the same instance.
                If TypeOf f Is Trx_BalancingAllowanceCharges Then kept.Add(f)
                ' Closes the screen with its own toolbar Close button; First throws if the form
                ' has no button by that name.
                f.Controls.OfType(Of ToolStrip)().SelectMany(Function(t) t.Items.OfType(Of ToolStripButton)()).First(Function(b) b.Name = "CloseToolStripButton").PerformClick()
                Return True
            End Function
        For opening As Integer = 1 To 2
            Ui.Run(Sub()
                       TestProgram.ShowMenu()
                       TestProgram.OpenFromMenu(2, "PPEWorkFlow", "W_WorkFlow")
                   End Sub, walk)
            ' Six forms per opening: the wizard, four screens and the tax written down screen
            ' again after Back.
            Assert.Equal(6, Ui.Seen.Count)
        Next
        ' Taking away view rights on W_WorkFlow means the last opening shows nothing, so steps
        ' holds exactly two walks.
        Execute("UPDATE M_GroupAccess SET Ga_View = 0 WHERE MenuCode = 'W_WorkFlow'")
        Ui.Run(Sub() TestProgram.OpenFromMenu(2, "PPEWorkFlow", "W_WorkFlow"), walk)
        Dim walked As String() = {"Wizard for Property,Plant and Equipment (PEE)", "Trx_CapitalAllowanceDetail", "Trx_BalancingAllowanceCharges",
                                  "Trx_TaxWrittenDown", "Trx_CapitalAllowanceSum", "Next False", "Trx_TaxWrittenDown"}
        Assert.Equal(walked.Concat(walked), steps)
        ' Both openings gave the same disposal screen, and closing it did not dispose of it.
        Assert.Same(kept(0), kept(1))
        Assert.False(kept(0).IsDisposed)
        Assert.Empty(Ui.Seen)
    End Sub

End Class
