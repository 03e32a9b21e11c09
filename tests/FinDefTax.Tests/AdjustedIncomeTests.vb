''' <summary>
''' J25-J37: the figures that make the adjusted income of a period (profit before taxation and
''' schedules B-1 to E) and the allowances set against it (IAA, ITA, RA and their deductible parts).
''' </summary>
Public Class AdjustedIncomeTests

    ''' <summary>
    ''' Runs the query and flattens each row of its first table into one string of its values joined
    ''' by "|", so a test compares whole rows at once; a DBNull becomes an empty string through
    ''' Convert.ToString. For example, the row (1, 2025, 3, 'PLBEFORETAX', ..., -20000) reads
    ''' "1|2025|3|PLBEFORETAX|...|-20000". The rows keep the order the query returns them in. Tests
    ''' that expect several rows therefore add an ORDER BY.
    ''' </summary>
    Private Shared Function Rows(ByVal sql As String) As String()
        Return clsConnection.gf_ExecuteDataset(sql).Tables(0).Rows.Cast(Of DataRow)().Select(Function(r) String.Join("|", r.ItemArray.Select(Function(v) Convert.ToString(v)))).ToArray()
    End Function

    ''' <summary>
    ''' Opens the screen through clsMain.ShowForm with the test program's main form, as the menu
    ''' does. It then returns the screen that TestProgram.Screen finds, typed as T, so a test can
    ''' reach the screen's controls directly.
    ''' </summary>
    Private Shared Function Open(Of T As Form)(ByVal code As String) As T
        Call New clsMain().ShowForm(code, TestProgram.Main(), code)
        Return TestProgram.Screen(Of T)()
    End Function

    ''' <summary>Types into a box and leaves it, as the user does.</summary>
    Private Shared Sub Type(ByVal box As Control, ByVal text As String)
        ' Raising OnValidated after setting Text runs the screen's Validated handlers, which
        ' recalculate the dependent boxes. Tests that set Text without this (for example a
        ' negative amount typed and saved at once) model a save made before the box is left.
        box.Text = text
        TestProgram.Raise(box, "OnValidated", EventArgs.Empty)
    End Sub

    ''' <summary>A control or toolbar button of a screen by its name.</summary>
    Private Shared Function M(ByVal screen As Form, ByVal name As String) As Object
        ' Looks up a non-public instance property by name, which is how VB exposes controls
        ' declared WithEvents. The Object result is late-bound, so calls such as PerformClick
        ' resolve at run time. This lets helpers work on screens typed only as Form. A misspelt
        ' name gives Nothing from GetProperty, and the call then throws.
        Return screen.GetType().GetProperty(name, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(screen, Nothing)
    End Function

    ''' <summary>New, then the item, the period (none on a yearly company) and the amount into the named box.</summary>
    Private Shared Sub Enter(ByVal screen As Form, ByVal item As String, ByVal period As String, ByVal box As String, ByVal amount As String)
        ' New comes first so the item, period and amount go into a fresh record rather than the
        ' one last shown.
        M(screen, "NewToolStripButton").PerformClick()
        ' The item is typed as text, so a description not yet in the list is saved as a new
        ' M_AccCode row under the screen's group.
        M(screen, "cmbItemDesc").Text = item
        ' Nothing skips the period; a yearly company hides the period box and uses the last
        ' period.
        If period IsNot Nothing Then M(screen, "cmbPeriod").SelectedValue = period
        ' The amount is typed and validated last, so the screen's totals are worked out from the
        ' item and period already chosen.
        Type(M(screen, box), amount)
    End Sub

    Private Shared Function ErrorOf(ByVal box As Control) As String
        ' Validation messages are read from the main form's ErrorProvider for the given control,
        ' so an empty string means the box has no error.
        Return TestProgram.Main().ErrorProvider.GetError(box)
    End Function

    ''' <summary>
    ''' On an allowance screen: New, the period (12 unless given), its historical adjustment (period 1),
    ''' this period's allowance and the amount utilised; returns the balance carried forward the screen
    ''' shows, then saves.
    ''' </summary>
    Private Shared Function Allowance(ByVal screen As Form, ByVal carryForward As String, ByVal current As String, ByVal utilised As String, Optional ByVal remarks As String = "", Optional ByVal period As String = "12", Optional ByVal historical As String = Nothing) As String
        ' Each call starts a new record, so the two calls a test makes save two separate periods.
        M(screen, "NewToolStripButton").PerformClick()
        M(screen, "cmbPeriod").SelectedValue = period
        ' The historical adjustment is typed only when given: a test gives it for period 1 and
        ' leaves it out for later periods.
        If historical IsNot Nothing Then Type(M(screen, "txtHistoricalAdj"), historical)
        Type(M(screen, "txtCurrentYear"), current)
        Type(M(screen, "txtUtilised"), utilised)
        ' Remarks are set without validating, since no figure depends on them.
        M(screen, "txtRemarks").Text = remarks
        ' The carry-forward box is read before Save, so the result is what the screen showed for
        ' the figures just entered. For example, historical 5000 + current 50000 - utilised 20000
        ' = 35000 in period 1. Period 2 then brings that forward: 35000 + 10000 - 4000 = 41000.
        Dim shown As String = M(screen, carryForward).Text
        M(screen, "SaveToolStripButton").PerformClick()
        Return shown
    End Function

    ''' <summary>
    ''' The column order matches the row strings the allowance tests expect, for example
    ''' "2025|1|5000|50000|0|0|20000" is year, month, historical, current, forfeited, other and
    ''' utilised.
    ''' </summary>
    Private Const AllowanceRow As String = "SELECT FiscalYear, FiscalMonth, HistoricalAdjustment, CurrentYear, AmountForfeithed, OtherAdjustment, Utilised FROM "

    <Fact>
    Public Sub ProfitLossBeforeTax_SavedAndChangedForAPeriod()
        TestProgram.StartWithCompany()
        Ui.Run(Sub()
                   Dim screen As Trx_ProfitLossBeforeTax = Open(Of Trx_ProfitLossBeforeTax)("Trx_ProfitLossBeforeTax")
                   ' The amount is set without validating and saved for period 3.
                   screen.NewToolStripButton.PerformClick()
                   screen.cmbPeriod.SelectedValue = "3"
                   screen.txtPLBeforeTax.Text = "150000"
                   screen.SaveToolStripButton.PerformClick()
                   ' Clicking then double-clicking the grid row reopens the saved period. The
                   ' second Save then changes that row, since only one row remains afterwards.
                   TestProgram.ClickCell(screen.dgProfitLoss, 1, 0)
                   TestProgram.Raise(screen.dgProfitLoss, "OnDoubleClick", EventArgs.Empty)
                   ' A negative profit is accepted here: the row is saved as -20000 with no error.
                   screen.txtPLBeforeTax.Text = "-20000"
                   screen.SaveToolStripButton.PerformClick()
                   ' Delete on a period without a row.
                   screen.NewToolStripButton.PerformClick()
                   screen.cmbPeriod.SelectedValue = "4"
                   ' Deleting a period with no saved row shows "New record,unable to delete." and
                   ' removes nothing.
                   screen.DeleteToolStripButton.PerformClick()
               End Sub)
        Assert.Equal(New String() {"1|2025|3|PLBEFORETAX|Profit/(Loss) Before Taxation|-20000"}, Rows("SELECT * FROM Trx_GeneralValue"))
        Assert.Equal(New String() {"MessageBoxForm:New record,unable to delete."}, Ui.Seen.ToArray())
    End Sub

    <Fact>
    Public Sub NonDeductibleExpensesPD_NewItemSavedForAPeriod()
        TestProgram.StartWithCompany()
        Dim blank As String = Nothing
        Ui.Run(Sub()
                   Dim screen As Trx_NonDeductibleExpensesPD = Open(Of Trx_NonDeductibleExpensesPD)("Trx_NonDeductibleExpensesPD")
                   ' The first entry has a blank item, so Save sets the FinanceLeaveItemDesc error
                   ' on the item box and saves no row.
                   Enter(screen, "", "2", "txtAmount1", "3500")
                   screen.SaveToolStripButton.PerformClick()
                   blank = ErrorOf(screen.cmbItemDesc)
                   ' Enter clicks New again, so the failed blank entry is dropped. Only the
                   ' Entertainment row is saved, under group B-1 with AccCode 1.
                   Enter(screen, "Entertainment", "2", "txtAmount1", "3500")
                   ' The aggregate-income tick is stored in the row's last column as True.
                   screen.chkAggregateIncome.Checked = True
                   screen.SaveToolStripButton.PerformClick()
               End Sub)
        Assert.Equal(clsError.resourcesError.GetString("FinanceLeaveItemDesc"), blank)
        Assert.Equal(New String() {"1|1|Entertainment|B-1"}, Rows("SELECT * FROM M_AccCode"))
        Assert.Equal(New String() {"1|2025|2|1|3500|True"}, Rows("SELECT * FROM Trx_NonDeductableExpensesPD"))
        Assert.Empty(Ui.Seen)
    End Sub

    ''' <summary>Saving an item of the list again for its period replaces its amount.</summary>
    <Fact>
    Public Sub DoubleDeductNonTax_ItemSavedThenReplaced()
        TestProgram.StartWithCompany()
        Ui.Run(Sub()
                   Dim screen As Trx_DoubleDeductNonTax = Open(Of Trx_DoubleDeductNonTax)("Trx_DoubleDeductNonTax")
                   Enter(screen, "Approved donation", "6", "txtAmount", "10000")
                   screen.SaveToolStripButton.PerformClick()
                   screen.NewToolStripButton.PerformClick()
                   ' Index 0 picks the item saved just before, so the second save hits the same
                   ' item and period 6. The amount is replaced with 12000 and no second row is
                   ' added.
                   screen.cmbItemDesc.SelectedIndex = 0
                   screen.cmbPeriod.SelectedValue = "6"
                   Type(screen.txtAmount, "12000")
                   screen.SaveToolStripButton.PerformClick()
               End Sub)
        Assert.Equal(New String() {"1|1|Approved donation|C"}, Rows("SELECT * FROM M_AccCode"))
        Assert.Equal(New String() {"1|2025|6|1|12000"}, Rows("SELECT * FROM Trx_DoubleDeductNonTaxPD"))
        Assert.Empty(Ui.Seen)
    End Sub

    ''' <summary>The movement of a period is its closing balance less the closing balance of the period before.</summary>
    <Fact>
    Public Sub NonDeductibleExpensesTD_MovementFromThePeriodBefore()
        TestProgram.StartWithCompany()
        Dim shown As String() = Nothing
        Dim negative As String = Nothing
        Ui.Run(Sub()
                   Dim screen As Trx_NonDeductibleExpensesTD = Open(Of Trx_NonDeductibleExpensesTD)("Trx_NonDeductibleExpensesTD")
                   ' Period 11 saves a closing balance of 5000, which period 12 then brings
                   ' forward.
                   Enter(screen, "Provision for bonus", "11", "txtClosing", "5000")
                   screen.SaveToolStripButton.PerformClick()
                   Enter(screen, "Provision for bonus", "12", "txtClosing", "20000")
                   ' Period 12's balance brought forward is 5000, and its movement is 20000 - 5000
                   ' = 15000.
                   shown = New String() {screen.txtBalBF.Text, screen.txtMovement.Text}
                   ' A negative closing balance saved before the box is left.
                   screen.txtClosing.Text = "-1"
                   screen.SaveToolStripButton.PerformClick()
                   negative = ErrorOf(screen.txtClosing)
                   Type(screen.txtClosing, "20000")
                   screen.SaveToolStripButton.PerformClick()
               End Sub)
        Assert.Equal(New String() {"5000", "15000"}, shown)
        Assert.Equal(clsError.resourcesError.GetString("NegativeValue"), negative)
        ' FiscalMonth is cast in ORDER BY so the rows sort by number rather than as text.
        Assert.Equal(New String() {"2025|11|1|0|5000", "2025|12|1|0|20000"}, Rows("SELECT FiscalYear, FiscalMonth, AccCode, HistoricalAdjustment, ClosingBalance FROM Trx_NonDeductableExpensesTD ORDER BY CAST(FiscalMonth AS INTEGER)"))
        Assert.Empty(Ui.Seen)
    End Sub

    <Fact>
    Public Sub DeferredIncome_FirstPeriodWithItsHistoricalAdjustment()
        TestProgram.StartWithCompany()
        Dim movement As String = Nothing
        Ui.Run(Sub()
                   Dim screen As Trx_DeferredIncome = Open(Of Trx_DeferredIncome)("Trx_DeferredIncome")
                   ' No year before is set up here, so period 1 brings forward nothing.
                   Enter(screen, "Advance rental received", "1", "txtClosing", "12000")
                   Type(screen.txtHistoricalAdj, "2000")
                   ' Movement is closing balance less historical adjustment less nothing brought
                   ' forward: 12000 - 2000 - 0 = 10000.
                   movement = screen.txtMovement.Text
                   screen.SaveToolStripButton.PerformClick()
               End Sub)
        Assert.Equal("10000", movement)
        Assert.Equal(New String() {"1|Advance rental received|B-3"}, Rows("SELECT AccCode, Description, GroupType FROM M_AccCode"))
        Assert.Equal(New String() {"2025|1|1|2000|12000"}, Rows("SELECT FiscalYear, FiscalMonth, AccCode, HistoricalAdjustment, ClosingBalance FROM Trx_DeferredIncomeTD"))
        Assert.Empty(Ui.Seen)
    End Sub

    ''' <summary>After New, the next period brings forward the closing balance of the one before.</summary>
    <Fact>
    Public Sub ExpendituresUnrealisedGain_SavedThenDeleted()
        TestProgram.StartWithCompany()
        Dim saved As String() = Nothing
        Dim shown As String() = Nothing
        Ui.Run(Sub()
                   Dim screen As Trx_ExpendituresUnrealisedGain = Open(Of Trx_ExpendituresUnrealisedGain)("Trx_ExpendituresUnrealisedGain")
                   Enter(screen, "Unrealised FX gain", "5", "txtClosingBalance", "8000")
                   screen.SaveToolStripButton.PerformClick()
                   Enter(screen, "Unrealised FX gain", "6", "txtClosingBalance", "6500")
                   ' Period 6 brings forward 8000 from period 5, and its movement may be negative:
                   ' 6500 - 8000 = -1500.
                   shown = New String() {screen.txtBalBf.Text, screen.txtMovement.Text}
                   screen.SaveToolStripButton.PerformClick()
                   saved = Rows("SELECT FiscalYear, FiscalMonth, AccCode, HistoricalAdjustment, ClosingBalance FROM Trx_ExpendituresUnrealizedGain")
                   TestProgram.ClickCell(screen.dgExpendUnRealised, 0, 0)
                   ' This screen reopens a row on the grid's CellDoubleClick, not its DoubleClick.
                   TestProgram.Raise(screen.dgExpendUnRealised, "OnCellDoubleClick", New DataGridViewCellEventArgs(0, 0))
                   screen.DeleteToolStripButton.PerformClick()
               End Sub, Ui.Press(DialogResult.Yes))
        Assert.Equal(New String() {"8000", "-1500"}, shown)
        Assert.Equal(New String() {"2025|5|1|0|8000", "2025|6|1|0|6500"}, saved)
        Assert.Equal(New String() {"MessageBoxForm:Do you want to delete this information?"}, Ui.Seen.ToArray())
        Assert.Equal(1, Rows("SELECT * FROM Trx_ExpendituresUnrealizedGain").Length)
        Assert.Equal(New String() {"1|Unrealised FX gain|D"}, Rows("SELECT AccCode, Description, GroupType FROM M_AccCode"))
    End Sub

    ''' <summary>The income of the earlier periods of the year is brought forward into the period's total.</summary>
    <Fact>
    Public Sub NonBusinessIncome_SavedAndBroughtForward()
        TestProgram.StartWithCompany()
        Dim totals As String() = Nothing
        Ui.Run(Sub()
                   Dim screen As Trx_NonBusinessIncome = Open(Of Trx_NonBusinessIncome)("Trx_NonBusinessIncome")
                   Enter(screen, "Interest income", "3", "txtCurrentYear", "500")
                   screen.SaveToolStripButton.PerformClick()
                   Enter(screen, "Interest income", "4", "txtCurrentYear", "2000")
                   ' The tax at source is typed as 0, so both saved rows hold 0 in that column.
                   Type(screen.txtTaxAtSource, "0")
                   ' Period 4 brings forward period 3's 500, and its total is 500 + 2000 = 2500.
                   totals = New String() {screen.txtBfCurrentYear.Text, screen.txtTotCurrentYear.Text}
                   screen.SaveToolStripButton.PerformClick()
               End Sub)
        Assert.Equal(New String() {"500", "2500"}, totals)
        Assert.Equal(New String() {"1|Interest income|E"}, Rows("SELECT AccCode, Description, GroupType FROM M_AccCode"))
        Assert.Equal(New String() {"2025|3|1|500|0", "2025|4|1|2000|0"}, Rows("SELECT FiscalYear, FiscalMonth, AccCode, IncomeCurrentYear, TaxAtSource FROM Trx_NonBusinessIncome ORDER BY CAST(FiscalMonth AS INTEGER)"))
        Assert.Empty(Ui.Seen)
    End Sub

    ''' <summary>The second period brings forward the first's carry-forward, its historical adjustment included.</summary>
    <Fact>
    Public Sub IndustrialAdjustmentAllowance_PeriodSavedWithItsCarryForward()
        TestProgram.StartWithCompany()
        Dim carryForward As String() = Nothing
        Ui.Run(Sub()
                   Dim screen As Trx_IndustrialAdjustmentAllowance = Open(Of Trx_IndustrialAdjustmentAllowance)("Trx_IndustrialAdjustmentAllowance")
                   ' Period 1: 5000 + 50000 - 20000 = 35000; period 2: 35000 + 10000 - 4000 =
                   ' 41000.
                   carryForward = {Allowance(screen, "txtGroupTotal3", "50000", "20000", period:="1", historical:="5000"),
                                   Allowance(screen, "txtGroupTotal3", "10000", "4000", period:="2")}
                   ' Delete on a period without a row.
                   screen.NewToolStripButton.PerformClick()
                   screen.cmbPeriod.SelectedValue = "11"
                   ' Period 11 has no row, so Delete only shows the "unable to delete" message.
                   screen.DeleteToolStripButton.PerformClick()
               End Sub)
        Assert.Equal(New String() {"35000", "41000"}, carryForward)
        Assert.Equal(New String() {"2025|1|5000|50000|0|0|20000", "2025|2|0|10000|0|0|4000"}, Rows(AllowanceRow & "Trx_IndustrialAdjustmentAllowance"))
        Assert.Equal(New String() {"MessageBoxForm:New record,unable to delete."}, Ui.Seen.ToArray())
    End Sub

    <Fact>
    Public Sub IndustrialAdjustmentAllowanceDeductible_PeriodSavedWithItsCarryForward()
        TestProgram.StartWithCompany()
        Dim carryForward As String() = Nothing
        Ui.Run(Sub()
                   Dim screen As Form = Open(Of Trx_IndustrialAdjustmentAllowance_Deductible)("Trx_IndustrialAdjustmentAllowance_Deductible")
                   ' The screen is typed as Form, so the helpers reach its controls by name.
                   ' Period 1: 2000 + 30000 - 10000 = 22000; period 2: 22000 + 5000 - 8000 =
                   ' 19000.
                   carryForward = {Allowance(screen, "txtGroupTotal3", "30000", "10000", period:="1", historical:="2000"),
                                   Allowance(screen, "txtGroupTotal3", "5000", "8000", period:="2")}
               End Sub)
        Assert.Equal(New String() {"22000", "19000"}, carryForward)
        Assert.Equal(New String() {"2025|1|2000|30000|0|0|10000", "2025|2|0|5000|0|0|8000"}, Rows(AllowanceRow & "Trx_IndustrialAdjustmentAllowance_Deductible"))
        Assert.Empty(Ui.Seen)
    End Sub

    <Fact>
    Public Sub InvestmentTaxAllowance_PeriodSavedThenDeleted()
        TestProgram.StartWithCompany()
        Dim carryForward As String() = Nothing
        Dim saved As String() = Nothing
        Ui.Run(Sub()
                   Dim screen As Trx_InvestmentTaxAllowance = Open(Of Trx_InvestmentTaxAllowance)("Trx_InvestmentTaxAllowance")
                   ' Period 1: 6000 + 100000 - 30000 = 76000; period 2: 76000 + 20000 - 15000 =
                   ' 81000.
                   carryForward = {Allowance(screen, "txtGroupTot3", "100000", "30000", period:="1", historical:="6000"),
                                   Allowance(screen, "txtGroupTot3", "20000", "15000", period:="2")}
                   saved = Rows(AllowanceRow & "Trx_InvestmentTaxAllowance")
                   screen.NewToolStripButton.PerformClick()
                   ' Choosing a saved period after New loads it, so Delete asks for confirmation.
                   ' Yes removes period 2 and leaves only the period 1 row.
                   screen.cmbPeriod.SelectedValue = "2"
                   screen.DeleteToolStripButton.PerformClick()
               End Sub, Ui.Press(DialogResult.Yes))
        Assert.Equal(New String() {"76000", "81000"}, carryForward)
        Assert.Equal(New String() {"2025|1|6000|100000|0|0|30000", "2025|2|0|20000|0|0|15000"}, saved)
        Assert.Equal(New String() {"MessageBoxForm:Do you want to delete this information?"}, Ui.Seen.ToArray())
        Assert.Equal(saved.Take(1).ToArray(), Rows(AllowanceRow & "Trx_InvestmentTaxAllowance"))
    End Sub

    ''' <summary>New offers the period after the saved one; a period opened again shows its own figures and remarks.</summary>
    <Fact>
    Public Sub InvestmentTaxAllowanceDeductible_PeriodSavedAndOpenedAgain()
        TestProgram.StartWithCompany()
        Dim shown As String() = Nothing
        Ui.Run(Sub()
                   Dim screen As Trx_InvestmentTaxAllowance_Deductible = Open(Of Trx_InvestmentTaxAllowance_Deductible)("Trx_InvestmentTaxAllowance_Deductible")
                   ' Period 1 with remarks: 1500 + 60000 - 25000 = 36500.
                   Dim first As String = Allowance(screen, "txtGroupTot3", "60000", "25000", "Pioneer status", "1", "1500")
                   screen.NewToolStripButton.PerformClick()
                   ' After period 1 is saved, New offers period 2 without the test choosing it.
                   Dim offered As String = CStr(screen.cmbPeriod.SelectedValue)
                   Type(screen.txtCurrentYear, "9000")
                   Type(screen.txtUtilised, "7000")
                   ' Period 2: 36500 + 9000 - 7000 = 38500.
                   Dim second As String = screen.txtGroupTot3.Text
                   screen.SaveToolStripButton.PerformClick()
                   screen.NewToolStripButton.PerformClick()
                   ' Choosing period 1 again shows its own 36500 and remarks, not period 2's
                   ' figures.
                   screen.cmbPeriod.SelectedValue = "1"
                   shown = New String() {first, offered, second, screen.txtGroupTot3.Text, screen.txtRemarks.Text}
                   ' Saving the reopened period 1 adds no row, so the table still holds two
                   ' periods. Period 2's empty remarks read as the trailing "|".
                   screen.SaveToolStripButton.PerformClick()
               End Sub)
        Assert.Equal(New String() {"36500", "2", "38500", "36500", "Pioneer status"}, shown)
        ' Replace inserts Description into the select list before the constant's single " FROM".
        Assert.Equal(New String() {"2025|1|1500|60000|0|0|25000|Pioneer status", "2025|2|0|9000|0|0|7000|"}, Rows(AllowanceRow.Replace(" FROM", ", Description FROM") & "Trx_InvestmentTaxAllowance_Deductible"))
        Assert.Empty(Ui.Seen)
    End Sub

    <Fact>
    Public Sub ReinvestmentAllowance_PeriodSavedAndNegativeRefused()
        TestProgram.StartWithCompany()
        Dim carryForward As String() = Nothing
        Dim negative As String = Nothing
        Ui.Run(Sub()
                   Dim screen As Trx_ReinvestmentAllowance = Open(Of Trx_ReinvestmentAllowance)("Trx_ReinvestmentAllowance")
                   screen.NewToolStripButton.PerformClick()
                   screen.cmbPeriod.SelectedValue = "12"
                   ' A negative amount saved before the box is left.
                   screen.txtUtilised.Text = "-1"
                   screen.SaveToolStripButton.PerformClick()
                   negative = ErrorOf(screen.txtUtilised)
                   ' Period 1: 3000 + 40000 - 10000 = 33000; period 2: 33000 + 8000 - 6000 =
                   ' 35000.
                   carryForward = {Allowance(screen, "txtGrpAmt3", "40000", "10000", period:="1", historical:="3000"),
                                   Allowance(screen, "txtGrpAmt3", "8000", "6000", period:="2")}
               End Sub)
        Assert.Equal(clsError.resourcesError.GetString("NegativeValue"), negative)
        Assert.Equal(New String() {"33000", "35000"}, carryForward)
        Assert.Equal(New String() {"2025|1|3000|40000|0|0|10000", "2025|2|0|8000|0|0|6000"}, Rows(AllowanceRow & "Trx_ReinvestmentAllowance"))
        Assert.Empty(Ui.Seen)
    End Sub

    <Fact>
    Public Sub ReinvestmentAllowanceDeductible_PeriodSavedWithItsCarryForward()
        TestProgram.StartWithCompany()
        Dim carryForward As String() = Nothing
        Ui.Run(Sub()
                   Dim screen As Form = Open(Of Trx_ReinvestmentAllowance_Deductible)("Trx_ReinvestmentAllowance_Deductible")
                   ' Period 1: 2500 + 45000 - 12000 = 35500; period 2: 35500 + 7000 - 9000 =
                   ' 33500, lower because more was utilised than allowed.
                   carryForward = {Allowance(screen, "txtGrpAmt3", "45000", "12000", period:="1", historical:="2500"),
                                   Allowance(screen, "txtGrpAmt3", "7000", "9000", period:="2")}
               End Sub)
        Assert.Equal(New String() {"35500", "33500"}, carryForward)
        Assert.Equal(New String() {"2025|1|2500|45000|0|0|12000", "2025|2|0|7000|0|0|9000"}, Rows(AllowanceRow & "Trx_ReinvestmentAllowance_Deductible"))
        Assert.Empty(Ui.Seen)
    End Sub

    Private Shared Sub Execute(ByVal ParamArray sql() As String)
        ' Each string runs as its own call and its result is ignored. PreviousYear holds two
        ' statements joined by ";" in one string.
        For Each statement As String In sql
            clsConnection.gf_ExecuteDataset(statement)
        Next
    End Sub

    ''' <summary>A closed year 2024 before the wizard's 2025, ending with period 12.</summary>
    Private Const PreviousYear As String = "INSERT INTO M_Year VALUES ('2024', '1', '2024-01-01', '2024-12-31'); INSERT INTO M_Period (FiscalYear, CompanyID, FiscalMonth) VALUES ('2024', '1', '12')"

    ''' <summary>
    ''' The adjusted income of a period (profit before taxation + B-1 + movement of B-2 and B-3 - C -
    ''' movement of D - E) and the statutory income the allowances are set against; the movement of
    ''' the first period starts from the last period of the year before.
    ''' </summary>
    <Fact>
    Public Sub AdjustedIncome_OfAPeriod_AsTheAllowanceScreensShowIt()
        TestProgram.StartWithCompany()
        ' Every table gets a row for period 2 of 2025, and item 2's B-2 balance also has rows for
        ' period 12 of 2024 and period 1 of 2025. This lets period 1's movement start from the
        ' year before.
        Execute(PreviousYear,
                "INSERT INTO Trx_GeneralValue VALUES ('1', '2025', '2', 'PLBEFORETAX', '', 100000)",
                "INSERT INTO Trx_NonDeductableExpensesPD VALUES ('1', '2025', '2', 1, 3500, 1)",
                "INSERT INTO Trx_NonDeductableExpensesTD VALUES ('1', '2024', '12', 2, 0, 4000), ('1', '2025', '1', 2, 1000, 5000), ('1', '2025', '2', 2, 0, 8000)",
                "INSERT INTO Trx_DeferredIncomeTD VALUES ('1', '2025', '2', 3, 0, 2000)",
                "INSERT INTO Trx_DoubleDeductNonTaxPD VALUES ('1', '2025', '2', 4, 10000)",
                "INSERT INTO Trx_ExpendituresUnrealizedGain VALUES ('1', '2025', '1', 5, 0, 1000), ('1', '2025', '2', 5, 0, 4000)",
                "INSERT INTO Trx_NonBusinessIncome VALUES ('1', '2025', '2', 6, 0, 2000, 0, 0)",
                "INSERT INTO Trx_IndustrialAdjustmentAllowance VALUES ('1', '2024', '99', 0, 30000, 0, 0, 5000, ''), ('1', '2025', '2', 0, 20000, 0, 0, 20000, '')")
        Dim shown As New List(Of String)
        Ui.Run(Sub()
                   Dim iaa As Trx_IndustrialAdjustmentAllowance = Open(Of Trx_IndustrialAdjustmentAllowance)("Trx_IndustrialAdjustmentAllowance")
                   iaa.NewToolStripButton.PerformClick()
                   ' Period 1 has no profit row, so its adjusted income is B-2's 0 movement less
                   ' D's 1000 movement, giving -1000.
                   iaa.cmbPeriod.SelectedValue = "1"
                   shown.Add(iaa.txtNetAdjIncome.Text)
                   iaa.cmbPeriod.SelectedValue = "2"
                   ' Period 2's adjusted income, 93500, is shown together with the 25000 brought
                   ' forward and the 25000 carried forward.
                   shown.AddRange({iaa.txtNetAdjIncome.Text, iaa.txtBalBF.Text, iaa.txtGroupTotal3.Text})
                   Dim ita As Trx_InvestmentTaxAllowance = Open(Of Trx_InvestmentTaxAllowance)("Trx_InvestmentTaxAllowance")
                   ita.NewToolStripButton.PerformClick()
                   ita.cmbPeriod.SelectedValue = "2"
                   ' The ITA and RA screens both show 73500. This equals period 2's 93500 less the
                   ' 20000 of IAA utilised saved for that period.
                   shown.Add(ita.txtStatutory.Text)
                   Dim ra As Trx_ReinvestmentAllowance = Open(Of Trx_ReinvestmentAllowance)("Trx_ReinvestmentAllowance")
                   ra.NewToolStripButton.PerformClick()
                   ra.cmbPeriod.SelectedValue = "2"
                   shown.Add(ra.txtStatutoryIncome.Text)
               End Sub)
        ' Period 1: B-2 5000 - 1000 - 4000 = 0, D 1000; period 2: 100000 + 3500 + 3000 + 2000 - 10000 - 3000 - 2000.
        Assert.Equal(New String() {"-1000", "93500", "25000", "25000", "73500", "73500"}, shown.ToArray())
        ' Leaving a screen after choosing a period asks to save it.
        Assert.All(Ui.Seen, Sub(s) Assert.Equal("MessageBoxForm:Save the changes?", s))
    End Sub

    ''' <summary>
    ''' A company that keeps one transaction a year: no period to choose, the last one is used, and its
    ''' historical adjustment is kept and taken out of the movement.
    ''' </summary>
    <Fact>
    Public Sub YearCompany_OnePeriodWithItsHistoricalAdjustment()
        ' The second argument makes the company keep one transaction a year.
        TestProgram.StartWithCompany("Yearly Bhd", "YEAR")
        Dim shown As New List(Of String)
        Ui.Run(Sub()
                   Dim screen As Trx_NonDeductibleExpensesTD = Open(Of Trx_NonDeductibleExpensesTD)("Trx_NonDeductibleExpensesTD")
                   Enter(screen, "Provision for bonus", Nothing, "txtClosing", "20000")
                   Type(screen.txtHistoricalAdj, "5000")
                   ' The period box is hidden and shows 12, while the historical adjustment stays
                   ' visible. Movement is 20000 - 5000 = 15000.
                   shown.AddRange({screen.cmbPeriod.Visible.ToString(), screen.cmbPeriod.Text, screen.txtHistoricalAdj.Visible.ToString(), screen.txtMovement.Text})
                   screen.SaveToolStripButton.PerformClick()
                   Dim profit As Trx_ProfitLossBeforeTax = Open(Of Trx_ProfitLossBeforeTax)("Trx_ProfitLossBeforeTax")
                   profit.NewToolStripButton.PerformClick()
                   ' The profit is saved without choosing a period and lands in period 12.
                   profit.txtPLBeforeTax.Text = "100000"
                   profit.SaveToolStripButton.PerformClick()
                   Dim iaa As Trx_IndustrialAdjustmentAllowance = Open(Of Trx_IndustrialAdjustmentAllowance)("Trx_IndustrialAdjustmentAllowance")
                   iaa.NewToolStripButton.PerformClick()
                   ' Adjusted income for period 12 is the profit plus the B-2 movement: 100000 +
                   ' 15000 = 115000.
                   shown.AddRange({iaa.cmbPeriod.Text, iaa.txtNetAdjIncome.Text})
               End Sub)
        Assert.Equal(New String() {"False", "12", "True", "15000", "12", "115000"}, shown.ToArray())
        Assert.Equal(New String() {"2025|12|5000|20000"}, Rows("SELECT FiscalYear, FiscalMonth, HistoricalAdjustment, ClosingBalance FROM Trx_NonDeductableExpensesTD"))
        Assert.Equal(New String() {"12|100000"}, Rows("SELECT FiscalMonth, Amount FROM Trx_GeneralValue"))
        Assert.Empty(Ui.Seen)
    End Sub

    ''' <summary>
    ''' In a monthly company the historical adjustment is entered in the first period only, with the
    ''' balance brought forward from the year before; each screen's data lock disables it.
    ''' </summary>
    <Fact>
    Public Sub HistoricalAdjustment_OnlyInTheFirstPeriodAndNotUnderTheScreensLock()
        TestProgram.StartWithCompany()
        ' Item 1 has a closing balance of 4000 in period 12 of 2024, which period 1 of 2025 brings
        ' forward.
        Execute(PreviousYear, "INSERT INTO M_AccCode VALUES (1, '1', 'Provision for bonus', 'B-2')",
                "INSERT INTO Trx_NonDeductableExpensesTD VALUES ('1', '2024', '12', 1, 0, 4000)")
        Dim shown As New List(Of String)
        Ui.Run(Sub()
                   Dim screen As Trx_NonDeductibleExpensesTD = Open(Of Trx_NonDeductibleExpensesTD)("Trx_NonDeductibleExpensesTD")
                   screen.NewToolStripButton.PerformClick()
                   screen.cmbItemDesc.SelectedIndex = 0
                   screen.cmbPeriod.SelectedValue = "1"
                   Type(screen.txtHistoricalAdj, "300")
                   ' Period 1 shows the historical adjustment box, and its balance brought forward
                   ' is the 4000 from the year before.
                   shown.AddRange({screen.txtHistoricalAdj.Visible.ToString(), screen.txtBalBF.Text})
                   screen.cmbPeriod.SelectedValue = "2"
                   ' Moving to period 2 hides the box and shows 0, although 300 was typed for
                   ' period 1.
                   shown.AddRange({screen.txtHistoricalAdj.Visible.ToString(), screen.txtHistoricalAdj.Text})
                   TestProgram.CloseScreens()
               End Sub, Ui.Press(DialogResult.No))
        Assert.Equal(New String() {"True", "4000", "False", "0"}, shown.ToArray())
        Dim unlocked As New List(Of String)
        ' The deductible screens share the lock of their own screen: IAA, ITA and RA each guard
        ' two screens.
        For Each screenLock As String() In {({"Trx_NonDeductibleExpensesTD", "NDETDDataLock"}), ({"Trx_DeferredIncome", "DITDDataLock"}),
                                            ({"Trx_ExpendituresUnrealisedGain", "DEUGDataLock"}), ({"Trx_NonBusinessIncome", "NBIDataLock"}),
                                            ({"Trx_IndustrialAdjustmentAllowance", "IAADataLock"}), ({"Trx_IndustrialAdjustmentAllowance_Deductible", "IAADataLock"}),
                                            ({"Trx_InvestmentTaxAllowance", "ITADataLock"}), ({"Trx_InvestmentTaxAllowance_Deductible", "ITADataLock"}),
                                            ({"Trx_ReinvestmentAllowance", "RADataLock"}), ({"Trx_ReinvestmentAllowance_Deductible", "RADataLock"})}
            Dim code As String = screenLock(0)
            ' Every lock is cleared first and then only this screen's lock is set, so a screen
            ' that reads the wrong lock column leaves its box enabled.
            Execute("UPDATE M_CompanyProfile SET NDETDDataLock = 0, DITDDataLock = 0, DEUGDataLock = 0, NBIDataLock = 0, IAADataLock = 0, ITADataLock = 0, RADataLock = 0, " & screenLock(1) & " = 1")
            Ui.Run(Sub()
                       Call New clsMain().ShowForm(code, TestProgram.Main(), code)
                       ' The generic Open needs a type, so the screen is found among the main
                       ' form's MDI children by name, taking the last one opened.
                       Dim screen As Form = TestProgram.Main().MdiChildren.Last(Function(f) f.Name = code)
                       M(screen, "NewToolStripButton").PerformClick()
                       ' The lock is read when the user chooses a period.
                       M(screen, "cmbPeriod").SelectedValue = "2"
                       M(screen, "cmbPeriod").SelectedValue = "1"
                       ' Screens that still enable the historical adjustment for period 1 under
                       ' their lock are collected. A failed assert then names them all at once.
                       If M(screen, "txtHistoricalAdj").Enabled Then unlocked.Add(code)
                       TestProgram.CloseScreens()
                   End Sub, Ui.Press(DialogResult.No))
        Next
        Assert.Empty(unlocked)
    End Sub

End Class
