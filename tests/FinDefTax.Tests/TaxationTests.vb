''' <summary>
''' J44-J54: chargeable income (group relief, business losses), current taxation (liabilities,
''' payments, under/over provision, section 108 tax credit), deferred taxation (liabilities, equity
''' components, assets not recognised, under/over provision) and the renaming of an item.
''' </summary>
Public Class TaxationTests
    Implements IDisposable

    ''' <summary>Closes the screens a test leaves open while its database is still the one in use, discarding their changes.</summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        ' xUnit disposes a new instance after each test, so this runs once per test. Any prompt
        ' raised while the screens close is answered No.
        Ui.Run(Sub() TestProgram.CloseScreens(), Ui.Press(DialogResult.No))
    End Sub

    ''' <summary>
    ''' Each row of the first table becomes its values joined by "|", in column order, so "SELECT *"
    ''' results depend on the table's column order. Convert.ToString turns DBNull into an empty
    ''' string, so a null column shows as nothing between two bars.
    ''' </summary>
    Private Shared Function Rows(ByVal sql As String) As String()
        Return clsConnection.gf_ExecuteDataset(sql).Tables(0).Rows.Cast(Of DataRow)().Select(Function(r) String.Join("|", r.ItemArray.Select(Function(v) Convert.ToString(v)))).ToArray()
    End Function

    ''' <summary>
    ''' Each argument runs as its own command and the results are discarded. PreviousYear packs
    ''' several statements into one string and is passed as a single argument.
    ''' </summary>
    Private Shared Sub Execute(ByVal ParamArray sql() As String)
        For Each statement As String In sql
            clsConnection.gf_ExecuteDataset(statement)
        Next
    End Sub

    ''' <summary>
    ''' The code is passed both as the screen name and as the last argument, with the main window as
    ''' parent. The opened screen is then fetched by type. Every caller here runs it inside Ui.Run.
    ''' </summary>
    Private Shared Function Open(Of T As Form)(ByVal code As String) As T
        Call New clsMain().ShowForm(code, TestProgram.Main(), code)
        Return TestProgram.Screen(Of T)()
    End Function

    ''' <summary>Types into a box and leaves it, as the user does.</summary>
    Private Shared Sub Type(ByVal box As Control, ByVal text As String)
        box.Text = text
        ' Setting Text raises no Validated event, so it is raised by hand. That way the handlers
        ' that reformat, reset or recalculate run as they do when focus leaves the box.
        TestProgram.Raise(box, "OnValidated", EventArgs.Empty)
    End Sub

    ''' <summary>Double-clicks a row of a summary grid (the screens handle either event).</summary>
    Private Shared Sub OpenRow(ByVal grid As DataGridView, ByVal row As Integer)
        ' The first visible column is used, so the click lands on a cell the grid actually shows,
        ' even when leading columns are hidden.
        Dim column As Integer = grid.Columns.Cast(Of DataGridViewColumn)().First(Function(c) c.Visible).Index
        TestProgram.ClickCell(grid, column, row)
        TestProgram.Raise(grid, "OnDoubleClick", EventArgs.Empty)
        ' The cell event carries the same column and row as the click, so a handler that reads the
        ' event's row index gets the row just selected.
        TestProgram.Raise(grid, "OnCellDoubleClick", New DataGridViewCellEventArgs(column, row))
    End Sub

    Private Shared Function ErrorOf(ByVal box As Control) As String
        ' Screens put their validation messages on the main window's shared ErrorProvider, so the
        ' error for any box is read there. An empty string means no error.
        Return TestProgram.Main().ErrorProvider.GetError(box)
    End Function

    Private Shared Function Text(ByVal key As String) As String
        ' Expected messages come from the same resource set the screens use, so tests compare
        ' against the real wording without copying it.
        Return clsError.resourcesError.GetString(key)
    End Function

    ''' <summary>A closed year 2024 before the wizard's 2025, ending with period 12, and the tax rates of both.</summary>
    Private Const PreviousYear As String = "INSERT INTO M_Year VALUES ('2024', '1', '2024-01-01', '2024-12-31'); INSERT INTO M_Period (FiscalYear, CompanyID, FiscalMonth) VALUES ('2024', '1', '12'); " &
                                           "INSERT INTO M_TaxRate (CompanyID, FiscalYear, AboveTaxRate) VALUES ('1', '2024', 25), ('1', '2025', 24)"

    ''' <summary>
    ''' The adjusted loss of the year is shown; a blank company and a negative amount are refused; the
    ''' entries of a year may not add up to more than the adjusted loss (an entry changed leaves its old
    ''' amount out); an entry opened from the list is changed, then deleted.
    ''' </summary>
    <Fact>
    Public Sub GroupRelief_SurrenderedWithinTheAdjustedLoss()
        TestProgram.StartWithCompany()
        ' A period-2 PLBEFORETAX row of -100000 gives the year its adjusted loss, which the screen
        ' shows as the first captured value.
        Execute("INSERT INTO Trx_GeneralValue VALUES ('1', '2025', '2', 'PLBEFORETAX', '', -100000)")
        Dim shown As New List(Of String)
        Dim saved As String() = Nothing
        Ui.Run(Sub()
                   Dim screen As Trx_GroupRelief = Open(Of Trx_GroupRelief)("Trx_GroupRelief")
                   shown.Add(screen.txtAdjIncomeLoss.Text)
                   screen.NewToolStripButton.PerformClick()
                   screen.cmbType.SelectedValue = "SURRENDER"
                   Type(screen.txtAmount, "-1")
                   ' This save has no company and an amount of -1. Both boxes get their error from
                   ' the one save, so validation checks every field before refusing.
                   screen.SaveToolStripButton.PerformClick()
                   shown.AddRange({ErrorOf(screen.txtCompany), ErrorOf(screen.txtAmount)})
                   ' The company box is filled through Text alone, since only the amount needs its
                   ' Validated handler.
                   screen.txtCompany.Text = "Alpha Trading Sdn Bhd"
                   Type(screen.txtAmount, "50000")
                   screen.SaveToolStripButton.PerformClick()
                   screen.NewToolStripButton.PerformClick()
                   screen.cmbType.SelectedValue = "SURRENDER"
                   screen.txtCompany.Text = "Beta Sdn Bhd"
                   Type(screen.txtAmount, "60000")
                   ' With 50000 already saved, 50000 + 60000 = 110000 would exceed the loss of
                   ' 100000. The save is refused with the ExitedAdjustedIncomeLosses message, the
                   ' first entry in Ui.Seen, and no second row is written.
                   screen.SaveToolStripButton.PerformClick()
                   ' Row 0 is Alpha's entry, the only one saved, so the company box shows it once
                   ' it opens.
                   OpenRow(screen.dgGroupRelief, 0)
                   shown.Add(screen.txtCompany.Text)
                   Type(screen.txtAmount, "90000")
                   ' Changing the opened entry to 90000 passes because its old 50000 is left out.
                   ' Counting it would give 50000 + 90000 = 140000 and be refused. The stored row
                   ' keeps 100000, the loss without its sign.
                   screen.SaveToolStripButton.PerformClick()
                   ' The snapshot is taken inside the run, before the delete below removes the
                   ' row.
                   saved = Rows("SELECT * FROM Trx_GroupRelief")
                   OpenRow(screen.dgGroupRelief, 0)
                   ' The confirmation this raises is answered Yes by the Ui.Press handler, so the
                   ' row is removed.
                   screen.DeleteToolStripButton.PerformClick()
               End Sub, Ui.Press(DialogResult.Yes))
        Assert.Equal(New String() {"-100000", Text("BlankGrpReliefCo"), Text("NegValueValidation"), "Alpha Trading Sdn Bhd"}, shown)
        Assert.Equal(New String() {"1|1|2025|SURRENDER|Alpha Trading Sdn Bhd|90000|100000"}, saved)
        Assert.Equal(New String() {TestProgram.Message("ExitedAdjustedIncomeLosses"), "MessageBoxForm:Do you want to delete this information?"}, Ui.Seen)
        Assert.Empty(Rows("SELECT * FROM Trx_GroupRelief"))
    End Sub

    ''' <summary>
    ''' The historical adjustment and forfeited losses are entered in the first period (a negative
    ''' forfeit refused) and brought forward; they are set off against the aggregate income of the
    ''' year to the period, and the year's adjusted loss less the losses surrendered is added. Delete
    ''' removes both rows of the period.
    ''' </summary>
    <Fact>
    Public Sub BusinessLosses_BroughtForwardSetOffAndCarriedForward()
        TestProgram.StartWithCompany()
        ' A loss of 30000 in period 2 with 10000 of it surrendered leaves 20000 to be added to the
        ' losses of the year.
        Execute("INSERT INTO Trx_GeneralValue VALUES ('1', '2025', '2', 'PLBEFORETAX', '', -30000)",
                "INSERT INTO Trx_GroupRelief VALUES (1, '1', '2025', 'SURRENDER', 'Alpha Trading Sdn Bhd', 10000, 30000)")
        Dim negative As String = Nothing
        Dim shown As New List(Of String)
        Dim saved As String() = Nothing
        Ui.Run(Sub()
                   Dim screen As Trx_BusinessLosses = Open(Of Trx_BusinessLosses)("Trx_BusinessLosses")
                   screen.NewToolStripButton.PerformClick()
                   screen.cmbPeriod.SelectedValue = "1"
                   Type(screen.txtHistoricalAdjusment, "5000")
                   ' A forfeit of -1 is refused on save, and its error is read before the box is
                   ' corrected.
                   Type(screen.txtForfeithed, "-1")
                   screen.SaveToolStripButton.PerformClick()
                   negative = ErrorOf(screen.txtForfeithed)
                   Type(screen.txtForfeithed, "1000")
                   ' This save writes the period-1 historical adjustment of 5000 and the forfeit
                   ' of 1000 as two rows.
                   screen.SaveToolStripButton.PerformClick()
                   screen.NewToolStripButton.PerformClick()
                   ' First pass, profit unchanged: 5000 - 1000 = 4000 is brought forward, nothing
                   ' is set off, 20000 is added and 24000 carried. Second pass, PLBEFORETAX is
                   ' -30000 + 31000 = 1000: 4000 - 1000 = 3000 remains, 0 is added, and 3000 is
                   ' carried.
                   For Each profit As String In {"0", "31000"}
                       Execute("UPDATE Trx_GeneralValue SET Amount = Amount + " & profit & " WHERE Code = 'PLBEFORETAX'")
                       ' Selecting period 1 first makes the move to 12 a real change, so the
                       ' period-12 figures are worked out again after each update of the profit.
                       screen.cmbPeriod.SelectedValue = "1"
                       screen.cmbPeriod.SelectedValue = "12"
                       shown.AddRange({screen.txtBalBF.Text, screen.txtAggregate.Text, screen.txtChargeable.Text, screen.txtBalCF.Text})
                   Next
                   ' With period 12 selected, the forfeit box is hidden; it is captured as
                   ' "False".
                   shown.Add(screen.txtForfeithed.Visible.ToString())
                   saved = Rows("SELECT FiscalMonth, Code, Amount FROM Trx_GeneralValue WHERE Code <> 'PLBEFORETAX'")
                   screen.cmbPeriod.SelectedValue = "1"
                   ' Period 1 is selected again so the delete targets the period holding both
                   ' saved rows.
                   screen.DeleteToolStripButton.PerformClick()
               End Sub, Ui.Press(DialogResult.Yes))
        Assert.Equal(Text("NegValueValidation"), negative)
        ' A loss of 30000 less 10000 surrendered; then an aggregate income of 1000 set off.
        Assert.Equal(New String() {"4000", "4000", "20000", "24000", "4000", "3000", "0", "3000", "False"}, shown)
        Assert.Equal(New String() {"1|BUSINESSLOSSESS|5000", "1|BUSSINESSFORFEITED|1000"}, saved)
        ' Only the delete confirmation appears. The refused negative forfeit was reported through
        ' the error provider, not a message box.
        Assert.Equal(New String() {"MessageBoxForm:Do you want to delete this information?"}, Ui.Seen)
        Assert.Equal(New String() {"PLBEFORETAX"}, Rows("SELECT Code FROM Trx_GeneralValue"))
    End Sub

    ''' <summary>
    ''' The historical adjustment of the first period is brought forward; the year's provision is the
    ''' tax on the chargeable income (after group relief claimed), with the under provision, the tax
    ''' deducted at source and the payments, to the balance the report carries forward.
    ''' </summary>
    <Fact>
    Public Sub CurrentTaxLiabilities_BalanceOfTheYearToThePeriod()
        TestProgram.StartWithCompany()
        ' PreviousYear supplies the 24% rate for 2025. The payment of 15000 in period 4 and the
        ' under provision of 4000 in period 6 both fall within the year up to period 12.
        Execute(PreviousYear, "INSERT INTO Trx_GeneralValue VALUES ('1', '2025', '6', 'PLBEFORETAX', '', 100000)",
                "INSERT INTO Trx_GroupRelief VALUES (1, '1', '2025', 'CLAIM', 'Alpha Trading Sdn Bhd', 20000, 100000)",
                "INSERT INTO Trx_NonBusinessIncome VALUES ('1', '2025', '3', 1, 0, 2000, 2000, 500)",
                "INSERT INTO Trx_UnderOverProvision (CompanyID, FiscalYear, FiscalMonth, GroupType, Amount, Description) VALUES ('1', '2025', '4', 'PAYMENTRECOVERY', 15000, ''), ('1', '2025', '6', 'PROVISIONTAXATION', 4000, '')")
        Dim shown As New List(Of String)
        Ui.Run(Sub()
                   Dim screen As Trx_CurrentTaxLiabilities = Open(Of Trx_CurrentTaxLiabilities)("Trx_CurrentTaxLiabilities")
                   screen.NewToolStripButton.PerformClick()
                   screen.cmbPeriod.SelectedValue = "1"
                   Type(screen.txtHistoricalAdj, "2500")
                   ' Only period 1 takes a historical adjustment; it is saved here and later
                   ' brought forward.
                   screen.SaveToolStripButton.PerformClick()
                   screen.NewToolStripButton.PerformClick()
                   ' Period 12 shows the figures for the year up to that period.
                   screen.cmbPeriod.SelectedValue = "12"
                   shown.AddRange({screen.txtHistoricalAdj.Visible.ToString(), screen.txtBalanceBF.Text, screen.txtCurrentYearProvision.Text, screen.txtUnderProvision.Text,
                                   screen.txtTaxDeducted.Text, screen.txtPaymentRecovery.Text, screen.txtBalanceCF.Text})
               End Sub)
        ' (100000 + 2000 - 2000 - 20000) x 24%; 2500 + 19200 + 4000 - 500 - 15000.
        Assert.Equal(New String() {"False", "2500", "19200", "4000", "-500", "-15000", "10200"}, shown)
        ' In Trx_GeneralValue, the only new row is the period-1 adjustment. The other figures
        ' shown are not stored there.
        Assert.Equal(New String() {"1|TAXLIABILITIES|2500"}, Rows("SELECT FiscalMonth, Code, Amount FROM Trx_GeneralValue WHERE Code <> 'PLBEFORETAX'"))
        ' The report procedure is run for the same year, period and company. Its last row's Amount
        ' must equal the 10200 the screen carries forward.
        Dim report As DataTable = clsConnection.gf_ExecuteStoredProcedureDataSet(CommandType.StoredProcedure, "Finproc_Rpt_CurrentTaxationLiabilities",
            New SqlClient.SqlParameter("@sYear", "2025"), New SqlClient.SqlParameter("@sPeriod", "12"), New SqlClient.SqlParameter("@sCompanyID", "1")).Tables(0)
        Assert.Equal(10200.0, CDbl(report.Rows(report.Rows.Count - 1)("Amount")))
        ' No message box may appear during the whole run.
        Assert.Empty(Ui.Seen)
    End Sub

    ''' <summary>One payment row a period: saving the period again replaces its amount; a period without one is not deleted.</summary>
    <Fact>
    Public Sub PaymentRecoveryTax_PeriodSavedAndReplaced()
        TestProgram.StartWithCompany()
        Ui.Run(Sub()
                   Dim screen As Trx_PaymentRecoveryTax = Open(Of Trx_PaymentRecoveryTax)("Trx_PaymentRecoveryTax")
                   ' Both passes save period 4. The second save replaces the first, so one row
                   ' with 16000 remains.
                   For Each amount As String In {"15000", "16000"}
                       screen.NewToolStripButton.PerformClick()
                       screen.cmbPeriod.SelectedValue = "4"
                       screen.txtRemarks.Text = "CP204 instalment"
                       Type(screen.txtAmount, amount)
                       screen.SaveToolStripButton.PerformClick()
                   Next
                   screen.NewToolStripButton.PerformClick()
                   screen.cmbPeriod.SelectedValue = "5"
                   ' Period 5 has no saved row, so delete shows the "New record,unable to delete."
                   ' message and asks no confirmation.
                   screen.DeleteToolStripButton.PerformClick()
               End Sub)
        Assert.Equal(New String() {"1|1|2025|4|PAYMENTRECOVERY|16000|CP204 instalment"}, Rows("SELECT * FROM Trx_UnderOverProvision"))
        Assert.Equal(New String() {"MessageBoxForm:New record,unable to delete."}, Ui.Seen)
    End Sub

    ''' <summary>
    ''' An under provision saved in period 6 is stored as a PROVISIONTAXATION row. It is opened from
    ''' the grid with its period, amount and remarks, then deleted on confirmation.
    ''' </summary>
    <Fact>
    Public Sub UnderOverProvisionTaxation_PeriodSavedOpenedAndDeleted()
        TestProgram.StartWithCompany()
        Dim saved As String() = Nothing
        Dim shown As String() = Nothing
        Ui.Run(Sub()
                   Dim screen As Trx_UnderOverProvisionTaxation = Open(Of Trx_UnderOverProvisionTaxation)("Trx_UnderOverProvisionTaxation")
                   screen.NewToolStripButton.PerformClick()
                   screen.cmbPeriod.SelectedValue = "6"
                   screen.txtRemarks.Text = "Under provision 2024"
                   Type(screen.txtAmount, "4000")
                   screen.SaveToolStripButton.PerformClick()
                   saved = Rows("SELECT * FROM Trx_UnderOverProvision")
                   OpenRow(screen.dgUnderOverProvision, 0)
                   ' The period combo's Text, not its value, shows "6" once the row is opened.
                   shown = {screen.cmbPeriod.Text, screen.txtAmount.Text, screen.txtRemarks.Text}
                   screen.DeleteToolStripButton.PerformClick()
               End Sub, Ui.Press(DialogResult.Yes))
        Assert.Equal(New String() {"1|1|2025|6|PROVISIONTAXATION|4000|Under provision 2024"}, saved)
        Assert.Equal(New String() {"6", "4000", "Under provision 2024"}, shown)
        Assert.Empty(Rows("SELECT * FROM Trx_UnderOverProvision"))
    End Sub

    ''' <summary>
    ''' The amount typed into txtPLBeforeTax is stored as a period-12 UNDEROVER row of
    ''' Trx_GeneralValue, with the description in the column other inserts leave empty.
    ''' </summary>
    <Fact>
    Public Sub UnderOverProvision_PeriodSaved()
        TestProgram.StartWithCompany()
        Ui.Run(Sub()
                   Dim screen As Trx_UnderOverProvision = Open(Of Trx_UnderOverProvision)("Trx_UnderOverProvision")
                   screen.NewToolStripButton.PerformClick()
                   screen.cmbPeriod.SelectedValue = "12"
                   screen.txtDescription.Text = "Deferred tax under-provision"
                   Type(screen.txtPLBeforeTax, "1200")
                   screen.SaveToolStripButton.PerformClick()
               End Sub)
        ' This row has the same shape as the UNDEROVER row the deferred tax test inserts as its
        ' under provision.
        Assert.Equal(New String() {"1|2025|12|UNDEROVER|Deferred tax under-provision|1200"}, Rows("SELECT * FROM Trx_GeneralValue"))
        Assert.Empty(Ui.Seen)
    End Sub

    ''' <summary>
    ''' A company of one transaction a year: the deferred tax brought forward on the temporary
    ''' differences and equity components at the previous rate, the movement at the year's rate, the
    ''' change in rate, the equity and income components and the under provision make the balance.
    ''' </summary>
    <Fact>
    Public Sub DeferredTaxLiabilities_MovementOfTheYear()
        ' The company is created with the "YEAR" argument, and every row this test inserts falls
        ' in period 12.
        TestProgram.StartWithCompany("Yearly Bhd", "YEAR")
        ' The 2024 equity carrying amount 1000 less tax base 600 gives the 400 brought forward.
        ' The 2025 rise to 1500 - 600 = 900 gives the 500 movement. The temporary differences move
        ' from 10000 to 15000, a change of 5000.
        Execute(PreviousYear, "INSERT INTO Trx_NonDeductableExpensesTD VALUES ('1', '2024', '12', 1, 0, 10000), ('1', '2025', '12', 1, 0, 15000)",
                "INSERT INTO Trx_ExpendituresUnrealizedGain VALUES ('1', '2025', '12', 2, 0, 8000)",
                "INSERT INTO Trx_GeneralValue VALUES ('1', '2025', '12', 'UNDEROVER', '', 1200)",
                "INSERT INTO Trx_EquityComponents_Main VALUES ('Revaluation reserve', '1', '2024', '12', 'REVALUATION', 25, 25, 0), ('Revaluation reserve', '1', '2025', '12', 'REVALUATION', 25, 24, 1000)",
                "INSERT INTO Trx_EquityComponents_Details VALUES ('1', '2024', '12', 'Revaluation reserve', 'CF', 600, 25, 1000), ('1', '2025', '12', 'Revaluation reserve', 'CF', 600, 24, 1500)")
        Dim shown As String() = Nothing
        Ui.Run(Sub()
                   Dim screen As Trx_DeferredTaxLiabilities = Open(Of Trx_DeferredTaxLiabilities)("Trx_DeferredTaxLiabilities")
                   screen.NewToolStripButton.PerformClick()
                   ' An emptied box counts as 0.
                   Type(screen.txtHistoricalAdj, "")
                   ' The total read with the box empty, -2400, equals the amount brought forward,
                   ' which shows the blank counted as 0.
                   Dim emptied As String = screen.txtTotal.Text
                   ' With -3000, the total becomes -2400 - 3000 = -5400.
                   Type(screen.txtHistoricalAdj, "-3000")
                   shown = {emptied, screen.txtBalBF.Text, screen.txtTotal.Text, screen.txtUnderOver.Text, screen.txtChargedCredited.Text, screen.txtChangeInRate.Text,
                            screen.txtTransfer.Text, screen.txtTransferIncome.Text, screen.txtBalCF.Text}
                   screen.SaveToolStripButton.PerformClick()
               End Sub)
        ' B/F -10000 x 25% + 400 x 25%; movement (8000 - 5000) x 24%; change in rate 10000 x 1% - 400 x 1%;
        ' equity movement 500 x 24%, income component 1000 x 24%.
        Assert.Equal(New String() {"-2400", "-2400", "-5400", "1200", "720", "96", "120", "240", "-3024"}, shown)
        ' Only the historical adjustment is stored, as a period-12 DEFERREDLIABILITIES row of
        ' -3000; the other figures are worked out each time.
        Assert.Equal(New String() {"12|DEFERREDLIABILITIES|-3000"}, Rows("SELECT FiscalMonth, Code, Amount FROM Trx_GeneralValue WHERE Code <> 'UNDEROVER'"))
        Assert.Empty(Ui.Seen)
    End Sub

    ''' <summary>
    ''' A blank item and a rate over 100 are refused; an item is saved with its HA and CF rows; the
    ''' next period brings its CF forward at the current rate, a rate changed there too, and the income
    ''' component's rate difference is worked out against the statutory rate; the item is deleted with
    ''' its rows.
    ''' </summary>
    <Fact>
    Public Sub EquityComponent_ItemSavedAndBroughtForward()
        TestProgram.StartWithCompany()
        ' A 2025 rate of 25 is inserted for the income component's rate difference to be worked
        ' out against.
        Execute("INSERT INTO M_TaxRate (CompanyID, FiscalYear, AboveTaxRate) VALUES ('1', '2025', 25)")
        Dim errors As New List(Of String)
        Dim shown As New List(Of String)
        Dim saved As New List(Of String)
        Ui.Run(Sub()
                   Dim screen As Trx_EquityComponent = Open(Of Trx_EquityComponent)("Trx_EquityComponent")
                   screen.NewToolStripButton.PerformClick()
                   screen.cmbPeriod.SelectedValue = "1"
                   Type(screen.txtPrevTaxRate, "150")
                   ' This save has no item and a previous rate of 150, so it collects two errors:
                   ' the blank item and the rate over 100.
                   screen.SaveToolStripButton.PerformClick()
                   errors.AddRange({ErrorOf(screen.cmbItemDesc), ErrorOf(screen.txtPrevTaxRate)})
                   screen.cmbItemDesc.Text = "Revaluation reserve"
                   screen.cmbIncomeComponent.SelectedValue = "REVALUATION"
                   Type(screen.txtPrevTaxRate, "25")
                   Type(screen.txtCurrentTaxRate, "24")
                   Type(screen.txtCFCarryAmount, "1000")
                   Type(screen.txtCFTaxBase, "600")
                   Type(screen.txtCurIncomeCom, "100000")
                   ' These match 400 × 24% = 96 and 100000 × (25 - 24)% = 1000. The expected 24096
                   ' equals 96 plus 24% of 100000.
                   shown.AddRange({screen.txtCFLiabilities.Text, screen.txtIncomeComTaxRateDiff.Text, screen.txtEquityComLiabilities.Text})
                   screen.SaveToolStripButton.PerformClick()
                   screen.NewToolStripButton.PerformClick()
                   ' Index 0 picks the item just saved, so period 2 brings its figures forward.
                   screen.cmbItemDesc.SelectedIndex = 0
                   screen.cmbPeriod.SelectedValue = "2"
                   ' Period 2 brings forward the difference 1000 - 600 = 400 at the current rate
                   ' of 24, giving 96, and the income component of 100000. The HA box shows only
                   ' in period 1.
                   shown.AddRange({screen.txtBFTempDiff.Text, screen.txtBFLiabilities.Text, screen.txtbfIncomeCom.Text, screen.txtHACarryingAmount.Visible.ToString()})
                   Type(screen.txtCurrentTaxRate, "20")
                   ' After the rate is changed to 20, the amount brought forward becomes 400 × 20%
                   ' = 80.
                   shown.Add(screen.txtBFLiabilities.Text)
                   saved.AddRange(Rows("SELECT * FROM Trx_EquityComponents_Main"))
                   ' Period 2 was never saved, so only the period-1 main row is read. Its details
                   ' are an HA row of zeros at the previous rate of 25 and a CF row at 24.
                   saved.AddRange(Rows("SELECT CodeType, TaxBase, TaxRate, CarryAmount FROM Trx_EquityComponents_Details"))
                   screen.cmbPeriod.SelectedValue = "1"
                   ' Deleting the period-1 item also removes its detail rows, so both tables come
                   ' back empty.
                   screen.DeleteToolStripButton.PerformClick()
               End Sub, Ui.Press(DialogResult.Yes))
        Assert.Equal(New String() {Text("FinanceLeaveItemDesc"), Text("PercentErr")}, errors)
        Assert.Equal(New String() {"96", "1000", "24096", "400", "96", "100000", "False", "80"}, shown)
        Assert.Equal(New String() {"Revaluation reserve|1|2025|1|REVALUATION|25|24|100000", "HA|0|25|0", "CF|600|24|1000"}, saved)
        Assert.Empty(Rows("SELECT ItemDescription FROM Trx_EquityComponents_Main UNION ALL SELECT ItemDescription FROM Trx_EquityComponents_Details"))
    End Sub

    ''' <summary>The historical adjustment and amounts of the earlier periods are brought forward into the total; a period opened from the list is deleted.</summary>
    <Fact>
    Public Sub DefferedTaxAssets_PeriodsAddUp()
        TestProgram.StartWithCompany()
        Dim shown As String() = Nothing
        Dim saved As String() = Nothing
        Ui.Run(Sub()
                   Dim screen As Trx_DefferedTaxAssets = Open(Of Trx_DefferedTaxAssets)("Trx_DefferedTaxAssets")
                   screen.NewToolStripButton.PerformClick()
                   screen.cmbPeriod.SelectedValue = "1"
                   Type(screen.txtHistoricalAdjustment, "2000")
                   Type(screen.txtCurrent, "1000")
                   ' Period 1 saves a historical adjustment of 2000 and a current amount of 1000.
                   screen.SaveToolStripButton.PerformClick()
                   screen.NewToolStripButton.PerformClick()
                   screen.cmbPeriod.SelectedValue = "12"
                   Type(screen.txtCurrent, "7000")
                   ' Period 12 brings forward 2000 and 1000, and its total is 2000 + 1000 + 7000 =
                   ' 10000.
                   shown = {screen.txtBalBF.Text, screen.txtBFCurrent.Text, screen.txtGroupTot2.Text}
                   screen.SaveToolStripButton.PerformClick()
                   ' FiscalMonth is cast so the rows sort by month number, not as text.
                   saved = Rows("SELECT FiscalMonth, HistoricalAdjustment, CurrentAmount FROM Trx_DefferedTaxAssets ORDER BY CAST(FiscalMonth AS INTEGER)")
                   ' Only period 12 remains after this delete, so row 0 of the grid was period 1.
                   OpenRow(screen.dgDefferedTaxAssets, 0)
                   screen.DeleteToolStripButton.PerformClick()
               End Sub, Ui.Press(DialogResult.Yes))
        Assert.Equal(New String() {"2000", "1000", "10000"}, shown)
        Assert.Equal(New String() {"1|2000|1000", "12|0|7000"}, saved)
        Assert.Equal(New String() {"12|0|7000"}, Rows("SELECT FiscalMonth, HistoricalAdjustment, CurrentAmount FROM Trx_DefferedTaxAssets"))
    End Sub

    ''' <summary>
    ''' The credit of the year before is brought forward; a negative addition typed is reset to 0, one
    ''' saved before the box is left is refused; the period is deleted.
    ''' </summary>
    <Fact>
    Public Sub Sec108TaxCredit_BroughtForwardAndNegativesRefused()
        TestProgram.StartWithCompany()
        ' A 2024 row with 5000 added and 1000 utilised leaves 4000 of credit to bring into 2025.
        Execute(PreviousYear, "INSERT INTO Trx_Sec108TaxCredit VALUES ('1', '2024', '99', 0, 5000, 1000)")
        Dim shown As New List(Of String)
        Ui.Run(Sub()
                   Dim screen As Trx_Sec108TaxCredit = Open(Of Trx_Sec108TaxCredit)("Trx_Sec108TaxCredit")
                   screen.NewToolStripButton.PerformClick()
                   screen.cmbPeriod.SelectedValue = "12"
                   Type(screen.txtAddition, "-100")
                   ' The -100 typed above has been reset to "0" by the box's Validated handler.
                   shown.Add(screen.txtAddition.Text)
                   screen.txtAddition.Text = "-1"
                   ' This -1 is set without leaving the box, so no reset happens and the save
                   ' refuses it with the NegativeValue error.
                   screen.SaveToolStripButton.PerformClick()
                   shown.Add(ErrorOf(screen.txtAddition))
                   Type(screen.txtAddition, "6000")
                   Type(screen.txtUtilised, "2000")
                   ' The credit brought forward is 4000, and the total is 4000 + 6000 - 2000 =
                   ' 8000.
                   shown.AddRange({screen.txtBalBF.Text, screen.txtGroupTot2.Text})
                   screen.SaveToolStripButton.PerformClick()
                   shown.AddRange(Rows("SELECT FiscalYear, FiscalMonth, HistoricalAdjustment, Addition, Utilised FROM Trx_Sec108TaxCredit WHERE FiscalYear = '2025'"))
                   OpenRow(screen.dgDefferedTaxAssets, 0)
                   screen.DeleteToolStripButton.PerformClick()
               End Sub, Ui.Press(DialogResult.Yes))
        Assert.Equal(New String() {"0", Text("NegativeValue"), "4000", "8000", "2025|12|0|6000|2000"}, shown)
        Assert.Empty(Rows("SELECT * FROM Trx_Sec108TaxCredit WHERE FiscalYear = '2025'"))
    End Sub

    ''' <summary>Each screen's data lock disables its historical adjustment in the first period.</summary>
    <Fact>
    Public Sub HistoricalAdjustment_NotUnderTheScreensLock()
        TestProgram.StartWithCompany()
        Dim unlocked As New List(Of String)
        ' Each entry holds the screen code, its lock column in M_CompanyProfile and the name of
        ' its historical adjustment box.
        For Each screenLock As String() In {({"Trx_BusinessLosses", "BLDataLock", "txtHistoricalAdjusment"}), ({"Trx_CurrentTaxLiabilities", "CTLADataLock", "txtHistoricalAdj"}),
                                            ({"Trx_DefferedTaxAssets", "DTANRDataLock", "txtHistoricalAdjustment"}), ({"Trx_Sec108TaxCredit", "Sec108DataLock", "txtHistoricalAdjustment"}),
                                            ({"Trx_EquityComponent", "IEQDataLock", "txtHACarryingAmount"})}
            Dim code As String = screenLock(0)
            Dim box As String = screenLock(2)
            ' All five locks are cleared and only the current screen's is set, so no screen can
            ' pass because of another screen's lock.
            Execute("UPDATE M_CompanyProfile SET BLDataLock = 0, CTLADataLock = 0, DTANRDataLock = 0, Sec108DataLock = 0, IEQDataLock = 0, " & screenLock(1) & " = 1")
            Ui.Run(Sub()
                       Call New clsMain().ShowForm(code, TestProgram.Main(), code)
                       ' The screen's type differs on each pass, so it is found by name among the
                       ' MDI children, and its New button is read by reflection as a non-public
                       ' instance property.
                       Dim screen As Form = TestProgram.Main().MdiChildren.Last(Function(f) f.Name = code)
                       CType(screen.GetType().GetProperty("NewToolStripButton", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(screen, Nothing), ToolStripButton).PerformClick()
                       Dim period As ComboBox = screen.Controls.Find("cmbPeriod", True)(0)
                       period.SelectedValue = "2"
                       ' Selecting period 2 first makes period 1 a real change, so the screen's
                       ' period handling runs for the first period.
                       period.SelectedValue = "1"
                       ' Any screen whose box is still enabled is recorded, so a failing assertion
                       ' names it.
                       If screen.Controls.Find(box, True)(0).Enabled Then unlocked.Add(code)
                       ' The screens are closed on every pass, with prompts answered No, so the
                       ' next pass opens a fresh screen under its own lock.
                       TestProgram.CloseScreens()
                   End Sub, Ui.Press(DialogResult.No))
        Next
        Assert.Empty(unlocked)
    End Sub

    ''' <summary>
    ''' An item renamed from each screen that opens the rename dialog changes everywhere it is used:
    ''' the lease creditor with its disposals and repayments, a transfer's remarks, a capital allowance
    ''' header and description, and an equity component with its rows.
    ''' </summary>
    <Fact>
    Public Sub DescriptionUpdate_RenamedEverywhereItIsUsed()
        TestProgram.StartWithCompany()
        ' One lease item name is shared by the creditor, allowance and repayment rows. A transfer
        ' row, a capital allowance header and detail, and an equity item with its HA and CF rows
        ' give the other names to rename.
        Execute("INSERT INTO M_MainCategory (CategoryID, CompanyID, Description) VALUES ('1', '1', 'Plant and Machinery')",
                "INSERT INTO M_SubCategory (SubCategoryID, CompanyID, CategoryID, Description, TypeOfFinancingCode) VALUES ('1', '1', '1', 'Leased Vehicles', 'FINTYPE3'), ('2', '1', '1', 'Motor Vehicles', 'FINTYPE1')",
                "INSERT INTO M_FinanceLeaseCreditor (CompanyID, FiscalYear, FiscalMonth, ItemDescription, SubCategoryID, DataType, CodeType, Addition) VALUES ('1', '2025', '1', 'Lorry WXY 123', '1', 'QUALIFYING', 'PRINCIPAL', 80000)",
                "INSERT INTO Trx_BalanceAllowanceCharges_Main (CompanyID, SubCategoryID, Description) VALUES ('1', '1', 'Lorry WXY 123')",
                "INSERT INTO Trx_FinanceLeaseRepayment_Main VALUES ('1', '1', '1', 'Lorry WXY 123', 'INSTALMENT')",
                "INSERT INTO M_QualifyingAndNon_Details VALUES ('1', '1', '2025', '3', 'Reclassified', 'QUALIFYING', 'CSR', '2', '1', 5000, 'QUALIFYING', 'QUALIFYING')",
                "INSERT INTO Trx_CapitalAllowance_Main VALUES ('1', '1', '2', '2025', '3', 'Vehicles 2025')",
                "INSERT INTO Trx_CapitalAllowance_Detail (TrxID, ItemNo, CompanyID, FiscalYear, FiscalMonth, SubCategoryID, ClassID, Description) VALUES ('1', '1', '1', '2025', '3', '2', '1', 'Toyota Hilux')",
                "INSERT INTO Trx_EquityComponents_Main VALUES ('Revaluation reserve', '1', '2025', '1', 'REVALUATION', 25, 24, 0)",
                "INSERT INTO Trx_EquityComponents_Details VALUES ('1', '2025', '1', 'Revaluation reserve', 'HA', 0, 25, 0), ('1', '2025', '1', 'Revaluation reserve', 'CF', 600, 24, 1000)")
        Dim shown As New List(Of String)
        Ui.Run(Sub()
                   Dim lease As M_FinanceLeaseCreditor = Open(Of M_FinanceLeaseCreditor)("M_FinanceLeaseCreditor")
                   OpenRow(lease.dgFinanceLeaseCreditor, 0)
                   ' The header edit raises the rename dialog, which the handler below fills and
                   ' saves, so the item box then shows the new name.
                   lease.btnHeaderEdit.PerformClick()
                   shown.Add(lease.cmbItemDesc.Text)
                   Dim transfer As M_Transfer = Open(Of M_Transfer)("M_Transfer")
                   OpenRow(transfer.dgTransfer, 0)
                   transfer.btnDescEdit.PerformClick()
                   Dim detail As Trx_CapitalAllowanceDetail = Open(Of Trx_CapitalAllowanceDetail)("Trx_CapitalAllowanceDetail")
                   OpenRow(detail.dgCapitalAllowance, 0)
                   detail.btnHeaderEdit.PerformClick()
                   ' The detail screen renames twice: its header "Vehicles 2025" and its
                   ' description "Toyota Hilux".
                   detail.btnDescEdit.PerformClick()
                   Dim equity As Trx_EquityComponent = Open(Of Trx_EquityComponent)("Trx_EquityComponent")
                   OpenRow(equity.dgEquityComponents, 0)
                   equity.btnHeaderEdit.PerformClick()
                   ' The equity grid still holds one row after the rename, which shows the item
                   ' was renamed rather than added beside the old name.
                   shown.Add(equity.dgEquityComponents.RowCount.ToString())
               End Sub, Function(f As Form)
                            ' Only the rename dialog is acted on; the function returns False for
                            ' any other form and True only after saving the dialog.
                            Dim dialog As Trx_DescriptionUpdate = TryCast(f, Trx_DescriptionUpdate)
                            If dialog Is Nothing Then Return False
                            ' Each new name is the original with " (2025)" appended, so every
                            ' renamed value can be checked against its source.
                            dialog.txtNewDesc.Text = dialog.txtOrgDesc.Text & " (2025)"
                            dialog.SaveToolStripButton.PerformClick()
                            Return True
                        End Function)
        Assert.Equal(New String() {"Lorry WXY 123 (2025)", "1"}, shown)
        ' The union lists the three lease rows, then the transfer, the header, the detail and the
        ' three equity rows, each with the suffix.
        Assert.Equal(New String() {"Lorry WXY 123 (2025)", "Lorry WXY 123 (2025)", "Lorry WXY 123 (2025)", "Reclassified (2025)", "Vehicles 2025 (2025)", "Toyota Hilux (2025)",
                                   "Revaluation reserve (2025)", "Revaluation reserve (2025)", "Revaluation reserve (2025)"},
                     Rows("SELECT ItemDescription FROM M_FinanceLeaseCreditor UNION ALL SELECT Description FROM Trx_BalanceAllowanceCharges_Main UNION ALL SELECT ItemDescription FROM Trx_FinanceLeaseRepayment_Main " &
                          "UNION ALL SELECT Description FROM M_QualifyingAndNon_Details UNION ALL SELECT Header FROM Trx_CapitalAllowance_Main UNION ALL SELECT Description FROM Trx_CapitalAllowance_Detail " &
                          "UNION ALL SELECT ItemDescription FROM Trx_EquityComponents_Main UNION ALL SELECT ItemDescription FROM Trx_EquityComponents_Details"))
        ' Five dialogs are expected: the lease, the transfer, the two capital allowance edits and
        ' the equity item.
        Assert.Equal(5, Ui.Seen.Where(Function(s) s = "Trx_DescriptionUpdate:Description Update").Count())
    End Sub

End Class
