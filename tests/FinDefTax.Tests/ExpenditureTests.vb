''' <summary>
''' J14-J19: main and sub categories of assets, the qualifying and non-qualifying expenditure of a
''' sub category per period, transfers between sub categories, finance lease creditors and the
''' depreciation computed for many sub categories at once.
''' </summary>
Public Class ExpenditureTests
    Implements IDisposable

    ''' <summary>Closes the screens a test leaves open while its database is still the one in use, discarding their changes.</summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        ' xUnit disposes the test class after each Fact, so this runs once per test. Passing
        ' Ui.Press(DialogResult.No) answers any prompt to save with No, which is how the changes
        ' are discarded.
        Ui.Run(Sub() TestProgram.CloseScreens(), Ui.Press(DialogResult.No))
    End Sub

    ''' <summary>
    ''' Flattens the first table of the query into strings: each row's values go through
    ''' Convert.ToString and are joined with "|". For example, a row 1, 1, Plant and Machinery
    ''' becomes "1|1|Plant and Machinery", the form every row assertion compares against.
    ''' </summary>
    Private Shared Function Rows(ByVal sql As String) As String()
        Return clsConnection.gf_ExecuteDataset(sql).Tables(0).Rows.Cast(Of DataRow)().Select(Function(r) String.Join("|", r.ItemArray.Select(Function(v) Convert.ToString(v)))).ToArray()
    End Function

    ''' <summary>
    ''' The form code is passed as both the first and third argument to ShowForm. The opened
    ''' instance is then looked up by type, so T must be the form class that code opens.
    ''' </summary>
    Private Shared Function Open(Of T As Form)(ByVal code As String) As T
        Call New clsMain().ShowForm(code, TestProgram.Main(), code)
        Return TestProgram.Screen(Of T)()
    End Function

    ''' <summary>
    ''' Reads the text the main form's ErrorProvider holds for the control; the assertions compare
    ''' it to the resource text for an error key.
    ''' </summary>
    Private Shared Function ErrorOf(ByVal box As Control) As String
        Return TestProgram.Main().ErrorProvider.GetError(box)
    End Function

    ''' <summary>
    ''' Looks up the expected wording by key from clsError.resourcesError, so the assertions follow
    ''' the resource text rather than a copy of it.
    ''' </summary>
    Private Shared Function Text(ByVal key As String) As String
        Return clsError.resourcesError.GetString(key)
    End Function

    ''' <summary>Double-clicks the grid row whose cells hold the given text, as the user opens a record.</summary>
    Private Shared Sub OpenRow(ByVal grid As DataGridView, ByVal cellText As String)
        ' The match is exact and case-sensitive and may be in any column. If no row matches, First
        ' throws, which fails the test at the step that expected the record.
        Dim row As DataGridViewRow = grid.Rows.Cast(Of DataGridViewRow)().First(Function(r) r.Cells.Cast(Of DataGridViewCell)().Any(Function(c) Convert.ToString(c.Value) = cellText))
        ' Aims the click at the first visible column, because a hidden column cannot be clicked by
        ' a user.
        TestProgram.ClickCell(grid, grid.Columns.Cast(Of DataGridViewColumn)().First(Function(c) c.Visible).Index, row.Index)
        ' The protected handler is raised by its name, which runs the screen's double-click code
        ' that loads the row into the edit boxes.
        TestProgram.Raise(grid, "OnDoubleClick", EventArgs.Empty)
    End Sub

    ''' <summary>
    ''' Adds a main category through its screen. Like every helper here, it must run inside Ui.Run.
    ''' </summary>
    Private Shared Sub MainCategory(ByVal description As String)
        Dim screen As M_MainCategory = Open(Of M_MainCategory)("M_MainCategory")
        screen.NewToolStripButton.PerformClick()
        screen.txtItemDescription.Text = description
        screen.SaveToolStripButton.PerformClick()
    End Sub

    <Fact>
    Public Sub MainCategory_SavedAndRenamed()
        ' Creates the working company; the assertions expect it to have CompanyID 1.
        TestProgram.StartWithCompany()
        Ui.Run(Sub()
                   Dim screen As M_MainCategory = Open(Of M_MainCategory)("M_MainCategory")
                   screen.NewToolStripButton.PerformClick()
                   screen.txtItemDescription.Text = "Plant and Machinery"
                   screen.SaveToolStripButton.PerformClick()
                   ' Reopening the saved row before the second Save makes that Save change the
                   ' record, not add one.
                   OpenRow(screen.dgMainCategory, "Plant and Machinery")
                   screen.txtItemDescription.Text = "Plant and Machinery (Heavy)"
                   screen.SaveToolStripButton.PerformClick()
               End Sub)
        ' A single row with the new name shows that the rename replaced the first description in
        ' place.
        Assert.Equal(New String() {"1|1|Plant and Machinery (Heavy)"}, Rows("SELECT * FROM M_MainCategory"))
        ' Ui.Seen collects the texts of message boxes shown during the run; empty means the screen
        ' showed none.
        Assert.Empty(Ui.Seen)
    End Sub

    ''' <summary>A blank or repeated description is refused; a category in use is not deleted, one unused is.</summary>
    <Fact>
    Public Sub MainCategory_ValidationAndDeleteOfACategoryInUse()
        TestProgram.StartWithCompany()
        ' The lists gather results across several Ui.Run calls so that the assertions can run
        ' after them.
        Dim errors As New List(Of String)
        Dim seen As New List(Of String)
        Ui.Run(Sub()
                   MainCategory("Plant and Machinery")
                   MainCategory("Office Equipment")
                   Dim screen As M_MainCategory = TestProgram.Screen(Of M_MainCategory)()
                   ' New followed by Save with a blank description gives the first expected error.
                   screen.NewToolStripButton.PerformClick()
                   screen.SaveToolStripButton.PerformClick()
                   errors.Add(ErrorOf(screen.txtItemDescription))
                   ' Differs only in case from a saved name, yet it is refused as a duplicate, so
                   ' the name check ignores case.
                   screen.txtItemDescription.Text = "plant and machinery"
                   screen.SaveToolStripButton.PerformClick()
                   errors.Add(ErrorOf(screen.txtItemDescription))
               End Sub)
        ' Written straight to the database, outside the screen, to put main category 1 (Plant and
        ' Machinery, the first one saved) in use by a sub category.
        clsConnection.gf_ExecuteDataset("INSERT INTO M_SubCategory (SubCategoryID, CompanyID, CategoryID, Description, TypeOfFinancingCode) VALUES ('1', '1', '1', 'Motor Vehicles', 'FINTYPE1')")
        ' The category in use is tried first and refused; Office Equipment, which is unused, is
        ' then removed.
        For Each name As String In New String() {"Plant and Machinery", "Office Equipment"}
            Ui.Run(Sub()
                       Dim screen As M_MainCategory = TestProgram.Screen(Of M_MainCategory)()
                       OpenRow(screen.dgMainCategory, name)
                       screen.DeleteToolStripButton.PerformClick()
                   End Sub, Ui.Press(DialogResult.Yes))
            seen.AddRange(Ui.Seen)
        Next
        Assert.Equal(New String() {Text("MainCategory"), Text("DuplicateName")}, errors)
        Assert.Equal(New String() {"1|1|Plant and Machinery"}, Rows("SELECT * FROM M_MainCategory"))
        ' The confirmation prompts are dropped by their ending, leaving only the refusal for the
        ' category in use.
        Assert.Equal(New String() {TestProgram.Message("ErrorMessageDeleteMainCat")}, seen.Where(Function(s) Not s.EndsWith("Do you want to delete this information?")).ToArray())
    End Sub

    ''' <summary>New on the sub category screen: main category, description, financing type and a percentage rate.</summary>
    Private Shared Sub SubCategory(ByVal main As String, ByVal description As String, ByVal financing As String, ByVal rate As String, Optional ByVal threshold As String = "0")
        ' Adds a sub category. The threshold is optional and defaults to "0".
        Dim screen As M_SubCategory = Open(Of M_SubCategory)("M_SubCategory")
        screen.NewToolStripButton.PerformClick()
        screen.cmbMainCategory.Text = main
        screen.txtItemDescription.Text = description
        screen.cmbTypeofFinancing.SelectedValue = financing
        screen.txtDepreciationRate.Text = rate
        screen.txtThresholdAmount.Text = threshold
        ' Both boxes are ticked only for a nonzero threshold, so the default "0" saves them as
        ' False.
        screen.chkUseThreshold.Checked = threshold <> "0"
        screen.chkRetrictCF.Checked = threshold <> "0"
        screen.SaveToolStripButton.PerformClick()
    End Sub

    <Fact>
    Public Sub SubCategory_SavedUnderItsMainCategory()
        TestProgram.StartWithCompany()
        Ui.Run(Sub()
                   MainCategory("Office Equipment")
                   MainCategory("Plant and Machinery")
                   ' Plant and Machinery is saved second, so its id is 2. That is the 2 in the
                   ' expected row, after the sub category and company ids.
                   SubCategory("Plant and Machinery", "Motor Vehicles", "FINTYPE1", "20")
               End Sub)
        Assert.Equal(New String() {"1|1|2|Motor Vehicles|FINTYPE1|20|0|0|0|False|False"}, Rows("SELECT * FROM M_SubCategory"))
        Assert.Empty(Ui.Seen)
    End Sub

    ''' <summary>
    ''' The rate, fraction, threshold and duplicate rules; the financing type of a sub category in use
    ''' is kept and the sub category is not deleted, while one unused is.
    ''' </summary>
    <Fact>
    Public Sub SubCategory_ValidationAndASubCategoryInUse()
        TestProgram.StartWithCompany()
        Dim errors As New List(Of String)
        Dim seen As New List(Of String)
        Ui.Run(Sub()
                   MainCategory("Plant and Machinery")
                   SubCategory("Plant and Machinery", "Motor Vehicles", "FINTYPE1", "20")
                   SubCategory("Plant and Machinery", "Computers", "FINTYPE2", "10")
                   Dim screen As M_SubCategory = TestProgram.Screen(Of M_SubCategory)()
                   screen.NewToolStripButton.PerformClick()
                   ' Clearing the selection leaves the financing type missing, and a rate of 100.5
                   ' is over 100 percent.
                   screen.cmbTypeofFinancing.SelectedIndex = -1
                   screen.txtDepreciationRate.Text = "100.5"
                   screen.txtThresholdAmount.Text = "-1"
                   screen.SaveToolStripButton.PerformClick()
                   ' The four errors are read after a single Save, so the screen marks every bad
                   ' field rather than stopping at the first.
                   errors.AddRange({ErrorOf(screen.txtItemDescription), ErrorOf(screen.cmbTypeofFinancing), ErrorOf(screen.txtDepreciationRate), ErrorOf(screen.txtThresholdAmount)})
                   ' A lower-case copy of an existing name gives DuplicateName. The threshold of
                   ' 5000 typed while chkUseThreshold stays unticked gives InvalidChk on that box.
                   screen.txtItemDescription.Text = "motor vehicles"
                   screen.cmbTypeofFinancing.SelectedValue = "FINTYPE1"
                   ' Switches the rate to the numerator and denominator form, which is checked by
                   ' its own rules.
                   screen.rbtnDenominator.Checked = True
                   screen.txtDenominator.Text = "5"
                   screen.txtNumerator.Text = "1"
                   screen.txtThresholdAmount.Text = "5000"
                   screen.SaveToolStripButton.PerformClick()
                   errors.AddRange({ErrorOf(screen.txtItemDescription), ErrorOf(screen.txtDenominator), ErrorOf(screen.chkUseThreshold)})
                   ' A zero denominator and a negative numerator each have their own error.
                   screen.txtDenominator.Text = "0"
                   screen.txtNumerator.Text = "-1"
                   screen.SaveToolStripButton.PerformClick()
                   errors.AddRange({ErrorOf(screen.txtDenominator), ErrorOf(screen.txtNumerator)})
               End Sub)
        ' An expenditure row for sub category 1 puts Motor Vehicles in use.
        clsConnection.gf_ExecuteDataset("INSERT INTO M_QualifyingAndNon_Main (CompanyID, FiscalYear, FiscalMonth, SubCategoryID, DataType, CodeType, FinanceType) VALUES ('1', '2025', '1', '1', 'QUALIFYING', 'CSR', 'FINTYPE1')")
        Ui.Run(Sub()
                   Dim screen As M_SubCategory = TestProgram.Screen(Of M_SubCategory)()
                   OpenRow(screen.dgSubCategory, "Motor Vehicles")
                   ' Changing the financing type of the sub category in use shows
                   ' FinLeaseSubCatExist, and FINTYPE1 stays saved, as the final query shows.
                   screen.cmbTypeofFinancing.SelectedValue = "FINTYPE3"
                   screen.SaveToolStripButton.PerformClick()
                   seen.AddRange(Ui.Seen)
               End Sub)
        ' Motor Vehicles, being in use, is refused with ErrorMessageDeleteSubCat; Computers, being
        ' unused, is deleted, leaving only sub category 1.
        For Each name As String In New String() {"Motor Vehicles", "Computers"}
            Ui.Run(Sub()
                       Dim screen As M_SubCategory = TestProgram.Screen(Of M_SubCategory)()
                       OpenRow(screen.dgSubCategory, name)
                       screen.DeleteToolStripButton.PerformClick()
                   End Sub, Ui.Press(DialogResult.Yes))
            seen.AddRange(Ui.Seen.Where(Function(s) Not s.EndsWith("Do you want to delete this information?")))
        Next
        Assert.Equal(New String() {Text("MainCategory"), Text("SubCategoryType"), Text("DepreciationRatePercentage"), Text("InvalidThresholdAmount"),
                                   Text("DuplicateName"), Text("InvalidDepreciationRateDenominator"), Text("InvalidChk"),
                                   Text("DepreciationRateDenominator"), Text("DepreciationRateNumerator")}, errors)
        Assert.Equal(New String() {TestProgram.Message("FinLeaseSubCatExist"), TestProgram.Message("ErrorMessageDeleteSubCat")}, seen)
        Assert.Equal(New String() {"1|Motor Vehicles|FINTYPE1"}, Rows("SELECT SubCategoryID, Description, TypeOfFinancingCode FROM M_SubCategory"))
    End Sub

    ''' <summary>Types into a box and leaves it, as the user does.</summary>
    Private Shared Sub Type(ByVal box As Control, ByVal text As String)
        ' Setting Text does not raise Validated, so it is raised by hand so that the screen's
        ' recalculation on leaving the box runs.
        box.Text = text
        TestProgram.Raise(box, "OnValidated", EventArgs.Empty)
    End Sub

    ''' <summary>Main category Plant and Machinery with Motor Vehicles (hire purchase, 20 %) and Office Equipment (cash, 10 %).</summary>
    Private Shared Sub Categories(Optional ByVal officeThreshold As String = "0")
        ' Motor Vehicles is saved first and gets id 1, and Office Equipment gets id 2. The
        ' transfer rows rely on these ids.
        MainCategory("Plant and Machinery")
        SubCategory("Plant and Machinery", "Motor Vehicles", "FINTYPE1", "20")
        SubCategory("Plant and Machinery", "Office Equipment", "FINTYPE2", "10", officeThreshold)
        ' Closing the category screens lets each test open its expenditure or transfer screen
        ' fresh.
        TestProgram.CloseScreens()
    End Sub

    ''' <summary>New on the expenditure screen: sub category, period and the at-cost additions, then Save.</summary>
    Private Shared Sub Expenditure(ByVal screen As M_QualifyingAndNon, ByVal subCategory As String, ByVal period As String, ByVal qualifying As String, ByVal nonQualifying As String)
        screen.NewToolStripButton.PerformClick()
        screen.cmbSubCat.Text = subCategory
        ' The period is chosen by its value, the fiscal month number as text.
        screen.cmbPeriod.SelectedValue = period
        ' The additions go through Type so that the balances are recomputed before Save.
        Type(screen.txtQualiACAdditions, qualifying)
        Type(screen.txtNonQualiACAdditions, nonQualifying)
        screen.SaveToolStripButton.PerformClick()
    End Sub

    ''' <summary>
    ''' Lists the columns of the expenditure rows in a fixed order; the tests run it with no WHERE,
    ''' over all rows.
    ''' </summary>
    Private Const ExpenditureRow As String = "SELECT FiscalYear, FiscalMonth, SubCategoryID, DataType, CodeType, HistoricalAdjustment, Addition, Disposal, FinanceType FROM M_QualifyingAndNon_Main "

    <Fact>
    Public Sub Expenditure_AdditionsSavedAndCarriedForward()
        TestProgram.StartWithCompany()
        Dim shown As String() = Nothing
        Ui.Run(Sub()
                   Categories()
                   Dim screen As M_QualifyingAndNon = Open(Of M_QualifyingAndNon)("M_QualifyingAndNon")
                   Expenditure(screen, "Motor Vehicles", "1", "10000", "2000")
                   ' Reopening the saved record fills the carried-forward boxes from what was
                   ' stored.
                   OpenRow(screen.dgNonDeductibleExpenses, "Motor Vehicles")
                   shown = {screen.txtQualiACBalCF.Text, screen.txtNonQualiACBalCF.Text}
                   ' Changing the period to 2 shows period 1's carried-forward balances as brought
                   ' forward: 10000 and 2000.
                   screen.cmbPeriod.SelectedValue = "2"
                   shown = shown.Concat({screen.txtQualiACBalBF.Text, screen.txtNonQualiACBalBF.Text}).ToArray()
               End Sub)
        ' One save writes four rows, QUALIFYING and NONQUALIFYING for both AP and CSR. The
        ' additions go into the CSR rows, and the AP rows stay at zero until depreciation is
        ' computed.
        Assert.Equal(New String() {"2025|1|1|QUALIFYING|AP|0|0|0|FINTYPE1", "2025|1|1|NONQUALIFYING|AP|0|0|0|FINTYPE1",
                                   "2025|1|1|QUALIFYING|CSR|0|10000|0|FINTYPE1", "2025|1|1|NONQUALIFYING|CSR|0|2000|0|FINTYPE1"}, Rows(ExpenditureRow))
        Assert.Equal(New String() {"10000", "2000", "10000", "2000"}, shown)
        Assert.Empty(Ui.Seen)
    End Sub

    ''' <summary>
    ''' Negative additions are turned positive; a qualifying balance over the restricted threshold is
    ''' refused; the Compute Depreciation dialog checks its rate and factor and charges the period its
    ''' share of the year's depreciation on the balances; Delete removes the period.
    ''' </summary>
    <Fact>
    Public Sub Expenditure_ThresholdComputeDepreciationAndDelete()
        TestProgram.StartWithCompany()
        Dim errors As New List(Of String)
        Dim shown As String() = Nothing
        Dim computed As Double() = Nothing
        Ui.Run(Sub()
                   ' A threshold of 8000 on Office Equipment restricts its qualifying
                   ' carried-forward balance.
                   Categories(officeThreshold:="8000")
                   Dim screen As M_QualifyingAndNon = Open(Of M_QualifyingAndNon)("M_QualifyingAndNon")
                   ' The -9000 is turned into 9000, which is over 8000, so the error appears on
                   ' the carried-forward box, not on the additions box.
                   Expenditure(screen, "Office Equipment", "1", "-9000", "0")
                   errors.Add(ErrorOf(screen.txtQualiACBalCF))
                   shown = {screen.txtQualiACAdditions.Text}
                   ' Saved as 10000, not -10000, as the row query after the run shows.
                   Expenditure(screen, "Motor Vehicles", "1", "-10000", "2000")
                   OpenRow(screen.dgNonDeductibleExpenses, "Motor Vehicles")
                   screen.tabQualiDetails.SelectTab("tabDep")
                   ' Opens the M_Percent dialog, which the function passed as the second argument
                   ' fills in.
                   screen.btnQualiPercent.PerformClick()
                   ' The qualifying depreciation carried forward equals the period's charge,
                   ' because nothing is brought forward into period 1.
                   computed = {CDbl(screen.txtQualiDepAdditions.Text), CDbl(screen.txtNonQualiDepAdditions.Text), CDbl(screen.txtQualiDepBalCF.Text)}
                   screen.SaveToolStripButton.PerformClick()
               End Sub, Function(f As Form)
                            Dim percent As M_Percent = TryCast(f, M_Percent)
                            If percent Is Nothing Then Return False
                            ' 150 is over 100 percent and is refused with PercentErr before the
                            ' numerator is looked at.
                            percent.txtPercent.Text = "150"
                            percent.btnCompute.PerformClick()
                            errors.Add(ErrorOf(percent.txtPercent))
                            percent.txtPercent.Text = "20"
                            ' The additions are divided by the numerator.
                            percent.txtNumerator.Text = "0"
                            percent.btnCompute.PerformClick()
                            errors.Add(ErrorOf(percent.txtNumerator))
                            ' A negative numerator gets the same CompanyDivideZero error as zero.
                            percent.txtNumerator.Text = "-12"
                            percent.btnCompute.PerformClick()
                            errors.Add(ErrorOf(percent.txtNumerator))
                            ' With 12 the charge is one twelfth of a year: 10000 × 20 % / 12 =
                            ' 166.666…, shown as 166.67.
                            percent.txtNumerator.Text = "12"
                            percent.btnCompute.PerformClick()
                            Return True
                        End Function)
        Assert.Equal(New String() {Text("RestrictQualiCFToThreshold"), Text("PercentErr"), Text("CompanyDivideZero"), Text("CompanyDivideZero")}, errors)
        Assert.Equal(New String() {"9000"}, shown)
        ' 20 % a year of 10,000 and 2,000, one twelfth for the period.
        Assert.Equal(New Double() {166.67, 33.33, 166.67}, computed.Select(Function(d) Math.Round(d, 2)))
        ' After Save, the depreciation is stored as the Addition of the AP rows, beside the
        ' at-cost CSR rows.
        Assert.Equal(New String() {"QUALIFYING|AP|166.67", "NONQUALIFYING|AP|33.33", "QUALIFYING|CSR|10000", "NONQUALIFYING|CSR|2000"}, Rows("SELECT DataType, CodeType, ROUND(Addition, 2) FROM M_QualifyingAndNon_Main"))
        Ui.Run(Sub()
                   Dim screen As M_QualifyingAndNon = TestProgram.Screen(Of M_QualifyingAndNon)()
                   OpenRow(screen.dgNonDeductibleExpenses, "Motor Vehicles")
                   ' Deleting removes all four rows of the period.
                   screen.DeleteToolStripButton.PerformClick()
               End Sub, Ui.Press(DialogResult.Yes))
        Assert.Empty(Rows(ExpenditureRow))
    End Sub

    ''' <summary>New on the transfer screen: period, from and to sub category and remarks, then the at-cost line 1 or 2.</summary>
    Private Shared Sub Transfer(ByVal screen As M_Transfer, ByVal period As String, ByVal fromSub As String, ByVal toSub As String, ByVal remarks As String, ByVal line As Integer, ByVal fromType As String, ByVal toType As String, ByVal amount As String)
        screen.NewToolStripButton.PerformClick()
        screen.cmbPeriod.SelectedValue = period
        screen.cmbFrSubCat.Text = fromSub
        screen.cmbToSubCat.Text = toSub
        screen.txtRemarks.Text = remarks
        CType(If(line = 1, screen.cmbFromAtCost1, screen.cmbFromAtCost2), ComboBox).SelectedValue = fromType
        CType(If(line = 1, screen.cmbToAtCost1, screen.cmbToAtCost2), ComboBox).SelectedValue = toType
        CType(If(line = 1, screen.txtAmountAtCost1, screen.txtAmountAtCost2), TextBox).Text = amount
        screen.SaveToolStripButton.PerformClick()
    End Sub

    <Fact>
    Public Sub Transfer_MovesTheBalanceBetweenSubCategories()
        TestProgram.StartWithCompany()
        Dim shown As New List(Of String)
        Ui.Run(Sub()
                   Categories()
                   Expenditure(Open(Of M_QualifyingAndNon)("M_QualifyingAndNon"), "Motor Vehicles", "1", "10000", "0")
                   ' Period 3: 5000 of qualifying cost is moved from Motor Vehicles (id 1) to
                   ' Office Equipment (id 2).
                   Transfer(Open(Of M_Transfer)("M_Transfer"), "3", "Motor Vehicles", "Office Equipment", "Reclassified", 1, "QUALIFYING", "QUALIFYING", "5000")
                   Dim screen As M_QualifyingAndNon = Open(Of M_QualifyingAndNon)("M_QualifyingAndNon")
                   ' On a new record, choosing each sub category and period 3 shows its balances
                   ' without anything being saved.
                   screen.NewToolStripButton.PerformClick()
                   For Each name As String In New String() {"Motor Vehicles", "Office Equipment"}
                       screen.cmbSubCat.Text = name
                       screen.cmbPeriod.SelectedValue = "3"
                       ' Motor Vehicles shows -5000 transferred and 10000 - 5000 = 5000 carried
                       ' forward; Office Equipment shows +5000 and 0 + 5000 = 5000.
                       shown.AddRange({screen.txtQualiACTransfer.Text, screen.txtQualiACBalCF.Text})
                   Next
               End Sub)
        ' One transfer writes four detail rows under TransferID 1, and only the QUALIFYING CSR row
        ' carries the amount.
        Assert.Equal(New String() {"1|2025|3|Reclassified|QUALIFYING|CSR|1|2|5000|QUALIFYING|QUALIFYING",
                                   "1|2025|3|Reclassified|NONQUALIFYING|CSR|1|2|0|QUALIFYING|NONQUALIFYING",
                                   "1|2025|3|Reclassified|QUALIFYING|AP|1|2|0|QUALIFYING|QUALIFYING",
                                   "1|2025|3|Reclassified|NONQUALIFYING|AP|1|2|0|QUALIFYING|QUALIFYING"},
                     Rows("SELECT TransferID, FiscalYear, FiscalMonth, Description, DataType, CodeType, FromSubCategoryID, ToSubCategoryID, Amount, FromType, ToType FROM M_QualifyingAndNon_Details"))
        Assert.Equal(New String() {"-5000", "5000", "5000", "5000"}, shown)
        Assert.Empty(Ui.Seen)
    End Sub

    ''' <summary>
    ''' A negative amount and a move of non-qualifying cost into a qualifying balance over the restricted
    ''' threshold are refused; a saved transfer opened from the list is changed in place and deleted.
    ''' </summary>
    <Fact>
    Public Sub Transfer_ValidationChangeAndDelete()
        TestProgram.StartWithCompany()
        Dim errors As New List(Of String)
        Dim saved As String() = Nothing
        Ui.Run(Sub()
                   Categories(officeThreshold:="8000")
                   Dim screen As M_Transfer = Open(Of M_Transfer)("M_Transfer")
                   Transfer(screen, "3", "Motor Vehicles", "Office Equipment", "Negative", 1, "QUALIFYING", "QUALIFYING", "-1")
                   errors.Add(ErrorOf(screen.txtAmountAtCost1))
                   ' 9000 of non-qualifying cost moved into Office Equipment's qualifying balance
                   ' would exceed its 8000 threshold.
                   Transfer(screen, "3", "Motor Vehicles", "Office Equipment", "Over threshold", 2, "NONQUALIFYING", "QUALIFYING", "9000")
                   errors.Add(ErrorOf(screen.txtAmountAtCost2))
                   Transfer(screen, "3", "Motor Vehicles", "Office Equipment", "Reclassified", 1, "QUALIFYING", "QUALIFYING", "5000")
                   ' The transfer is reopened from the list and changed to 4000.
                   OpenRow(screen.dgTransfer, "Reclassified")
                   screen.txtAmountAtCost1.Text = "4000"
                   screen.SaveToolStripButton.PerformClick()
                   ' A count of 4 under TransferID 1 summing to 4000 shows that the edit replaced
                   ' the amount in place; the two refused transfers saved nothing.
                   saved = Rows("SELECT COUNT(*), TransferID, SUM(Amount) FROM M_QualifyingAndNon_Details GROUP BY TransferID")
                   OpenRow(screen.dgTransfer, "Reclassified")
                   screen.DeleteToolStripButton.PerformClick()
               End Sub, Ui.Press(DialogResult.Yes))
        Assert.Equal(New String() {Text("NegValueValidation"), Text("RestrictTransferToThreshold")}, errors)
        Assert.Equal(New String() {"4|1|4000"}, saved)
        Assert.Empty(Rows("SELECT * FROM M_QualifyingAndNon_Details"))
        ' Only the delete confirmation appeared, so neither refusal nor the saves showed a message
        ' box.
        Assert.Equal(New String() {"MessageBoxForm:Do you want to delete this information?"}, Ui.Seen)
    End Sub

    ''' <summary>New on the finance lease creditor screen: item, period and the qualifying principal additions, then Save.</summary>
    Private Shared Sub Lease(ByVal screen As M_FinanceLeaseCreditor, ByVal item As String, ByVal period As String, ByVal additions As String)
        screen.NewToolStripButton.PerformClick()
        screen.cmbItemDesc.Text = item
        screen.cmbPeriod.SelectedValue = period
        ' Unlike the expenditure helper, the additions are set without raising Validated before
        ' Save.
        screen.txtQualiPPAdditions.Text = additions
        screen.SaveToolStripButton.PerformClick()
    End Sub

    Private Shared Sub LeaseCategory()
        MainCategory("Plant and Machinery")
        ' The only sub category made uses FINTYPE3. The lease screen will not save without such a
        ' sub category, as the validation test shows.
        SubCategory("Plant and Machinery", "Leased Vehicles", "FINTYPE3", "20")
        TestProgram.CloseScreens()
    End Sub

    <Fact>
    Public Sub FinanceLeaseCreditor_ItemSavedForAPeriod()
        TestProgram.StartWithCompany()
        Dim shown As String = Nothing
        Ui.Run(Sub()
                   LeaseCategory()
                   Dim screen As M_FinanceLeaseCreditor = Open(Of M_FinanceLeaseCreditor)("M_FinanceLeaseCreditor")
                   Lease(screen, "Lorry WXY 123", "1", "80000")
                   OpenRow(screen.dgFinanceLeaseCreditor, "Lorry WXY 123")
                   shown = screen.txtQualiPPBalCF.Text
               End Sub)
        ' One save writes four rows, QUALIFYING and NONQUALIFYING for both INTERESTSUSPEND and
        ' PRINCIPAL, with 80000 only as the qualifying principal addition.
        Assert.Equal(New String() {"2025|1|Lorry WXY 123|1|QUALIFYING|INTERESTSUSPEND|0|0|0|0", "2025|1|Lorry WXY 123|1|NONQUALIFYING|INTERESTSUSPEND|0|0|0|0",
                                   "2025|1|Lorry WXY 123|1|QUALIFYING|PRINCIPAL|0|80000|0|0", "2025|1|Lorry WXY 123|1|NONQUALIFYING|PRINCIPAL|0|0|0|0"},
                     Rows("SELECT FiscalYear, FiscalMonth, ItemDescription, SubCategoryID, DataType, CodeType, HistoricalAdjustment, Addition, Repayment, Settlement FROM M_FinanceLeaseCreditor"))
        Assert.Equal("80000", shown)
        Assert.Empty(Ui.Seen)
    End Sub

    ''' <summary>
    ''' Without a finance lease sub category nothing is saved; a blank item and negative additions are
    ''' refused; a period with repayments is not deleted, another period is.
    ''' </summary>
    <Fact>
    Public Sub FinanceLeaseCreditor_ValidationAndDelete()
        TestProgram.StartWithCompany()
        Dim errors As New List(Of String)
        Dim seen As New List(Of String)
        Ui.Run(Sub()
                   ' With no categories yet, opening the screen shows FinLeaseSubCat and Save
                   ' shows FinLeaseSubCatSave; nothing is written.
                   Dim screen As M_FinanceLeaseCreditor = Open(Of M_FinanceLeaseCreditor)("M_FinanceLeaseCreditor")
                   screen.NewToolStripButton.PerformClick()
                   screen.SaveToolStripButton.PerformClick()
                   TestProgram.CloseScreens()
               End Sub)
        seen.AddRange(Ui.Seen)
        Ui.Run(Sub()
                   LeaseCategory()
                   Dim screen As M_FinanceLeaseCreditor = Open(Of M_FinanceLeaseCreditor)("M_FinanceLeaseCreditor")
                   ' A blank item is refused on the item box.
                   Lease(screen, "", "1", "80000")
                   errors.Add(ErrorOf(screen.cmbItemDesc))
                   ' Unlike expenditure additions, a negative principal addition is refused, not
                   ' turned positive.
                   Lease(screen, "Lorry WXY 123", "1", "-1")
                   errors.Add(ErrorOf(screen.txtQualiPPAdditions))
                   Lease(screen, "Lorry WXY 123", "1", "80000")
                   ' A second period with zero additions gives the delete loop a period with no
                   ' repayments.
                   Lease(screen, "Lorry WXY 123", "2", "0")
               End Sub)
        ' A repayment row for the item in period 1 is what blocks deleting that period.
        clsConnection.gf_ExecuteDataset("INSERT INTO Trx_FinanceLeaseRepayment_Details (TrxID, CompanyID, FiscalYear, FiscalMonth, SubCategoryID, DataType, ItemDescription, Principal) VALUES ('1', '1', '2025', '1', '1', 'QUALIFYING', 'Lorry WXY 123', 1000)")
        For Each period As String In New String() {"1", "2"}
            Ui.Run(Sub()
                       Dim screen As M_FinanceLeaseCreditor = TestProgram.Screen(Of M_FinanceLeaseCreditor)()
                       screen.tabInfo.SelectTab("tabpDetails")
                       ' The record to delete is chosen by period on the details tab, not from the
                       ' list.
                       screen.cmbPeriod.SelectedValue = period
                       screen.DeleteToolStripButton.PerformClick()
                   End Sub, Ui.Press(DialogResult.Yes))
            seen.AddRange(Ui.Seen.Where(Function(s) Not s.EndsWith("Do you want to delete this information?")))
        Next
        Assert.Equal(New String() {Text("FinanceLeaveItemDesc"), Text("NegativeValue")}, errors)
        Assert.Equal(New String() {TestProgram.Message("FinLeaseSubCat"), TestProgram.Message("FinLeaseSubCatSave"), TestProgram.Message("FinanceLeaseDeteleFailed")}, seen)
        ' Only period 1, with its 80000, remains; period 2 was deleted.
        Assert.Equal(New String() {"1|80000"}, Rows("SELECT FiscalMonth, SUM(Addition) FROM M_FinanceLeaseCreditor GROUP BY FiscalMonth"))
    End Sub

    ''' <summary>Computes the depreciation of the period for the ticked sub category (or none) on the computation screen.</summary>
    Private Shared Sub ComputeDepreciation(ByVal period As String, ByVal subCategory As String)
        ' Ticks exactly the rows whose description equals the given text and unticks the rest;
        ' Nothing leaves every row unticked here.
        Dim screen As M_ComputationDepreciation = Open(Of M_ComputationDepreciation)("M_ComputationDepreciation")
        screen.cboPeriod.SelectedValue = period
        For Each row As DataGridViewRow In screen.dgComputationOfDep.Rows
            row.Cells("Select").Value = (Convert.ToString(row.Cells("SubCatDesc").Value) = subCategory)
        Next
        screen.SaveToolStripButton.PerformClick()
    End Sub

    <Fact>
    Public Sub ComputationDepreciation_TickedSubCategoryChargedForThePeriod()
        TestProgram.StartWithCompany()
        Dim closed As Boolean
        Ui.Run(Sub()
                   Categories()
                   Expenditure(Open(Of M_QualifyingAndNon)("M_QualifyingAndNon"), "Motor Vehicles", "1", "30000", "0")
                   TestProgram.CloseScreens()
                   ' Period 12 is computed although only period 1 has expenditure; the 30000 is
                   ' carried forward to it.
                   ComputeDepreciation("12", "Motor Vehicles")
                   ' The screen closes itself after a successful computation.
                   closed = TestProgram.Screen(Of M_ComputationDepreciation)() Is Nothing
               End Sub)
        ' 20 % a year of 30,000, one twelfth for the period.
        Assert.Equal(New String() {"12|QUALIFYING|AP|500|FINTYPE1", "12|NONQUALIFYING|AP|0|FINTYPE1", "12|QUALIFYING|CSR|0|FINTYPE1", "12|NONQUALIFYING|CSR|0|FINTYPE1"},
                     Rows("SELECT FiscalMonth, DataType, CodeType, Addition, FinanceType FROM M_QualifyingAndNon_Main WHERE FiscalMonth = '12'"))
        Assert.Equal(New String() {TestProgram.Message("ComputeDepreciationSuccess")}, Ui.Seen)
        Assert.True(closed)
    End Sub

    ''' <summary>
    ''' Nothing ticked computes nothing. Without full depreciation in the period of acquisition, the
    ''' additions of that period are left out of the base, and only of that period.
    ''' </summary>
    <Fact>
    Public Sub ComputationDepreciation_NothingTickedAndAdditionsOfThePeriod()
        TestProgram.StartWithCompany()
        Ui.Run(Sub()
                   Categories()
                   Expenditure(Open(Of M_QualifyingAndNon)("M_QualifyingAndNon"), "Motor Vehicles", "1", "30000", "0")
                   TestProgram.CloseScreens()
                   ' With nothing ticked, NoSubCatSelect is shown, followed by
                   ' ComputeDepreciationFailed.
                   ComputeDepreciation("12", Nothing)
               End Sub)
        Assert.Equal(New String() {TestProgram.Message("NoSubCatSelect"), TestProgram.Message("ComputeDepreciationFailed")}, Ui.Seen)
        ' As the company selection sets it from a profile without "full depreciation in the period of acquisition".
        gDepAsset = False
        ' The finally block restores the shared flag, so later tests in the same run see the
        ' default.
        Try
            Ui.Run(Sub()
                       TestProgram.CloseScreens()
                       ' Period 1 charges 0 because its own 30000 of additions is left out of the
                       ' base. Period 12 charges 30000 × 20 % / 12 = 500, as the addition is by
                       ' then part of the balance.
                       ComputeDepreciation("1", "Motor Vehicles")
                       ComputeDepreciation("12", "Motor Vehicles")
                   End Sub)
        Finally
            gDepAsset = True
        End Try
        ' FiscalMonth is cast so that 12 sorts after 1 as a number.
        Assert.Equal(New String() {"1|0", "12|500"}, Rows("SELECT FiscalMonth, Addition FROM M_QualifyingAndNon_Main WHERE DataType = 'QUALIFYING' AND CodeType = 'AP' ORDER BY CAST(FiscalMonth AS INTEGER)"))
    End Sub

End Class
