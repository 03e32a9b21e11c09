' Loads, computes, saves and deletes non-business income entries for one item code, fiscal year
' and period, moving values between a Trx_NonBusinessIncome form and the database.
' gf_IntializeForm fills the grid and the year, item and period combos. gf_RetrieveRecord then
' reads one item and period, sums earlier periods as brought-forward figures, and derives balance,
' income and liabilities. gf_SaveRecord writes the item code and then replaces that period's row.
' Every query is scoped by the shared gCompanyID, and several also by gCurrentYear;
' gf_CheckCodeChanged turns typed item text into a code, and its 0 result steers gf_SaveRecord to
' insert a new code.
#Region "Imports"

Imports System.Data.SqlClient
Imports VB = Microsoft.VisualBasic
#End Region

''' <summary>
''' Inherits clsData and holds no fields of its own; each method reads and writes the controls of
''' the form passed to it.
''' </summary>
Public Class clsNonBusinessIncome
    Inherits clsData

#Region "Function Specific To This Form"

    ''' <summary>
    ''' These parameterless overrides have empty bodies, so they return the type's default (False,
    ''' or Nothing for the DataSet); the work is done by the overloads below that take the form.
    ''' </summary>
    Public Overrides Function gf_DeleteRecord() As Boolean

    End Function

    Public Overrides Function gf_IntializeForm() As Boolean

    End Function

    Public Overrides Function gf_RetrieveRecord() As DataSet

    End Function

    Public Overrides Function gf_SaveRecord() As Boolean

    End Function

    Public Overrides Function gf_Validate() As Boolean

    End Function

    ''' <summary>
    ''' Validation for this form: the item description must not be empty, and a failure is shown
    ''' through the main window's ErrorProvider against the item combo.
    ''' </summary>
    Public Overloads Function gf_Validate(ByRef inForm As Trx_NonBusinessIncome) As Boolean
        Try
            ' Starts True; only the description check below can clear it.
            gf_Validate = True
            'Item Description

            If CType(inForm.cmbItemDesc, ComboBox).Text = "" Then
                ' The message text comes from the error resources under the key
                ' FinanceLeaveItemDesc.
                mdiMain.ErrorProvider.SetError(inForm.cmbItemDesc, clsError.resourcesError.GetString("FinanceLeaveItemDesc"))
                gf_Validate = False
            End If

        Catch ex As Exception
            ' On an exception the handler reports it and the function returns whatever gf_Validate
            ' held at that moment.
            gclsError.gf_ErrorHandler(ex)
        End Try
    End Function

    ''' <summary>
    ''' Fills the grid and the three combos from the database, using gCompanyID and gCurrentYear as
    ''' they stand when called, then hands the form to gf_Login and clears any earlier validation
    ''' marks.
    ''' </summary>
    Public Overloads Function gf_IntializeForm(ByRef inForm As Trx_NonBusinessIncome) As Boolean

        Dim dsList As DataSet


        ' Lists all current-year rows joined to their item description, leaving out period 99
        ' rows, ordered numerically by period so that "10" follows "9" rather than "1".
        dsList = clsConnection.gf_ExecuteDataset("Select M_AccCode.Description, Trx_NonBusinessIncome.* From Trx_NonBusinessIncome INNER JOIN M_AccCode  ON Trx_NonBusinessIncome.AccCode = M_AccCode.AccCode Where Trx_NonBusinessIncome.CompanyID = '" & gCompanyID & "' AND  M_AccCode.CompanyID = '" & gCompanyID & "' AND CAST(Trx_NonBusinessIncome.FiscalMonth as int)<> '99' AND Trx_NonBusinessIncome.FiscalYear = '" & gCurrentYear & "' ORDER BY CAST(Trx_NonBusinessIncome.FiscalMonth as int)")
        CType(inForm.dgNonBusinessIncome, DataGridView).DataSource = dsList.Tables(0)
        CType(inForm.dgNonBusinessIncome, DataGridView).Refresh()
        ' The company, item code and year columns are hidden because every row shares the company
        ' and year, and the description column already shows the item.
        CType(inForm.dgNonBusinessIncome, DataGridView).Columns("CompanyID").Visible = False
        CType(inForm.dgNonBusinessIncome, DataGridView).Columns("AccCode").Visible = False
        CType(inForm.dgNonBusinessIncome, DataGridView).Columns("FiscalYear").Visible = False


        'Header Text
        CType(inForm.dgNonBusinessIncome, DataGridView).Columns("Description").HeaderText = "Description"
        CType(inForm.dgNonBusinessIncome, DataGridView).Columns("FiscalMonth").HeaderText = "Period"
        CType(inForm.dgNonBusinessIncome, DataGridView).Columns("HistoricalAdjustment").HeaderText = "Historical Adjustment"
        CType(inForm.dgNonBusinessIncome, DataGridView).Columns("IncomeCurrentYear").HeaderText = "Income Current Year"
        CType(inForm.dgNonBusinessIncome, DataGridView).Columns("ClosingBalance").HeaderText = "Closing Balance"
        CType(inForm.dgNonBusinessIncome, DataGridView).Columns("TaxAtSource").HeaderText = "Tax At Source"


        'Change Order
        CType(inForm.dgNonBusinessIncome, DataGridView).Columns("FiscalYear").DisplayIndex = 0
        CType(inForm.dgNonBusinessIncome, DataGridView).Columns("FiscalMonth").DisplayIndex = 1
        CType(inForm.dgNonBusinessIncome, DataGridView).Columns("Description").DisplayIndex = 2

        ' dsList is reused for each lookup below, so it is disposed between queries.
        dsList.Dispose()

        'Combo Year
        dsList = clsConnection.gf_ExecuteDataset("Select FiscalYear From M_Year Where CompanyID ='" & gCompanyID & "'")
        ' DropDownList lets the user pick only years listed in M_Year for the company.
        CType(inForm.cmbYear, ComboBox).DropDownStyle = ComboBoxStyle.DropDownList
        CType(inForm.cmbYear, ComboBox).DataSource = dsList.Tables(0)
        CType(inForm.cmbYear, ComboBox).DisplayMember = dsList.Tables(0).Columns(0).ToString
        CType(inForm.cmbYear, ComboBox).ValueMember = dsList.Tables(0).Columns(0).ToString
        ' Preselects the working year, so a new entry defaults to gCurrentYear.
        CType(inForm.cmbYear, ComboBox).SelectedValue = gCurrentYear
        dsList.Dispose()

        'Combo Description (Item Code)
        dsList = clsConnection.gf_ExecuteDataset("select AccCode, Description from M_AccCode Where CompanyID ='" & gCompanyID & "' AND GroupType = 'E'  ORDER BY Description ")
        ' DropDown, unlike the other combos, lets the user type a description that is not in the
        ' list; gf_CheckCodeChanged later resolves that text, and gf_SaveRecord creates a code for
        ' it when none exists.
        CType(inForm.cmbItemDesc, ComboBox).DropDownStyle = ComboBoxStyle.DropDown
        CType(inForm.cmbItemDesc, ComboBox).DataSource = dsList.Tables(0)
        CType(inForm.cmbItemDesc, ComboBox).DisplayMember = dsList.Tables(0).Columns(1).ToString
        CType(inForm.cmbItemDesc, ComboBox).ValueMember = dsList.Tables(0).Columns(0).ToString
        dsList.Dispose()


        ' Periods come from M_Period for the current year only and are sorted numerically,
        ' matching the grid's order.
        dsList = clsConnection.gf_ExecuteDataset("Select FiscalMonth From M_Period Where CompanyID ='" & gCompanyID & "' AND FiscalYear ='" & gCurrentYear & "'" & _
                                                 "Order by CAST(FiscalMonth AS int)")
        CType(inForm.cmbPeriod, ComboBox).DropDownStyle = ComboBoxStyle.DropDownList
        CType(inForm.cmbPeriod, ComboBox).DataSource = dsList.Tables(0)
        CType(inForm.cmbPeriod, ComboBox).DisplayMember = dsList.Tables(0).Columns(0).ToString
        CType(inForm.cmbPeriod, ComboBox).ValueMember = dsList.Tables(0).Columns(0).ToString

        ' When gTransactionYearType is "YEAR", the period picker and its label are hidden and the
        ' period is fixed to the value from retrieveMaxPeriod, so every entry falls in that one
        ' period.
        If gTransactionYearType = "YEAR" Then
            CType(inForm.cmbPeriod, ComboBox).Visible = False
            inForm.lblPeriod.Visible = False
            CType(inForm.cmbPeriod, ComboBox).Text = clsExtended.retrieveMaxPeriod()
        Else
            CType(inForm.cmbPeriod, ComboBox).Visible = True
            inForm.lblPeriod.Visible = True
        End If

        ' Passes the form, the table name and gGroupId to gf_Login after all controls are bound.
        Call gclsLogin.gf_Login(inForm, "Trx_NonBusinessIncome", gGroupId)

        'Clear the ErrorProvider
        mdiMain.ErrorProvider.Clear()

    End Function
    ''' <summary>
    ''' Shows one item and period on the form. It sums earlier periods of the current year into the
    ''' brought-forward fields, loads the chosen period's own row, reads the previous year's period
    ''' 99 closing balance, and derives the totals. Errors go to gf_ErrorHandler.
    ''' </summary>
    Public Overloads Function gf_RetrieveRecord(ByRef inForm As Trx_NonBusinessIncome, ByRef AccCode As Integer, ByVal sMonth As String, Optional ByRef sRetType As String = "") As Boolean

        Try

            Dim IntHistoricalAdj As Integer
            Dim strCurrentYear As String
            Dim sLastFinancialYear As String
            Dim sLastMaxPeriod As String
            
            Dim strSQL As String
            Dim dsCurrent As DataSet
            Dim dt, dtSecond, dtLastClosingBal As DataTable

            ' With "NextPeriod", the period combo is first moved by retrieveNextPeriod and its new
            ' value replaces sMonth, so everything below works on the advanced period.
            If sRetType = "NextPeriod" Then
                Call retrieveNextPeriod(inForm)
                sMonth = CStr(CType(inForm.cmbPeriod, ComboBox).SelectedValue)
            End If

            ' Brought-forward sums: the three amounts are totalled over every current-year row of
            ' this item whose numeric period is below sMonth. For sMonth 4, periods 1 to 3 are
            ' summed.
            strSQL = "SELECT M_AccCode.AccCode,ISNULL(SUM(Trx_NonBusinessIncome.HistoricalAdjustment),0) AS HistoricalAdjustment, " & _
                     "ISNULL(SUM(Trx_NonBusinessIncome.IncomeCurrentYear),0) AS IncomeCurrentYear, " & _
                     "ISNULL(SUM(Trx_NonBusinessIncome.TaxAtSource),0) AS TaxAtSource FROM Trx_NonBusinessIncome " & _
                     "Inner Join M_AccCode On Trx_NonBusinessIncome.AccCode = M_AccCode.AccCode Where Trx_NonBusinessIncome.CompanyID ='" & gCompanyID & "' AND  M_AccCode.CompanyID = '" & gCompanyID & "' " & _
                     "AND Trx_NonBusinessIncome.FiscalYear ='" & gCurrentYear & "' AND Trx_NonBusinessIncome.AccCode='" & AccCode & "' " & _
                     "AND CAST(Trx_NonBusinessIncome.FiscalMonth AS int) < '" & SqlLiteral(sMonth) & "' GROUP BY M_AccCode.AccCode"
            dsCurrent = clsConnection.gf_ExecuteDataset(strSQL)

            ' Zero defaults cover the case of a result with no tables at all.
            CType(inForm.txtBfCurrentYear, TextBox).Text = CDbl(0)
            CType(inForm.txtBfTaxAtSource, TextBox).Text = CDbl(0)

            If dsCurrent.Tables.Count > 0 Then
                dt = dsCurrent.Tables(0)

                If dsCurrent.Tables(0).Rows.Count > 0 Then
                    CType(inForm.txtBfCurrentYear, TextBox).Text = FormatNumber(dt.Rows(0).Item("IncomeCurrentYear"), 0)
                    CType(inForm.txtBfTaxAtSource, TextBox).Text = FormatNumber(dt.Rows(0).Item("TaxAtSource"), 0)
                    ' Keeps the summed historical adjustment of earlier periods; it feeds Balance
                    ' B/F below unless the chosen period has its own adjustment.
                    IntHistoricalAdj = FormatNumber(dt.Rows(0).Item("HistoricalAdjustment"), 0)
                Else
                    CType(inForm.txtBfCurrentYear, TextBox).Text = CDbl(0)
                    CType(inForm.txtBfTaxAtSource, TextBox).Text = CDbl(0)
                    IntHistoricalAdj = CDbl(0)
                End If
                dt = Nothing

            End If

            ' Loads the row for exactly this item, year and period, if one exists.
            strSQL = "select M_AccCode.AccCode, Trx_NonBusinessIncome.FiscalYear,Trx_NonBusinessIncome.FiscalMonth, Trx_NonBusinessIncome.HistoricalAdjustment," & _
                        "Trx_NonBusinessIncome.IncomeCurrentYear, Trx_NonBusinessIncome.ClosingBalance ,Trx_NonBusinessIncome.TaxAtSource from Trx_NonBusinessIncome " & _
                        "Inner Join M_AccCode On Trx_NonBusinessIncome.AccCode = M_AccCode.AccCode Where Trx_NonBusinessIncome.CompanyID ='" & gCompanyID & "' AND  M_AccCode.CompanyID = '" & gCompanyID & "' " & _
                        "AND Trx_NonBusinessIncome.FiscalYear ='" & gCurrentYear & "' AND Trx_NonBusinessIncome.AccCode='" & AccCode & "' AND CAST(Trx_NonBusinessIncome.FiscalMonth AS int) = '" & SqlLiteral(sMonth) & "'"
            dsCurrent.Dispose()
            dsCurrent = clsConnection.gf_ExecuteDataset(strSQL)
            dtSecond = dsCurrent.Tables(0)

            ' When a row is found, the combos are moved to its values and its amounts fill the
            ' fields. When none is found, the amount fields are zeroed so a new entry starts from
            ' nothing.
            If dtSecond.Rows.Count > 0 Then    'data available

                CType(inForm.cmbItemDesc, ComboBox).SelectedValue = dtSecond.Rows(0).Item("AccCode")
                CType(inForm.cmbYear, ComboBox).SelectedValue = dtSecond.Rows(0).Item("FiscalYear")
                CType(inForm.cmbPeriod, ComboBox).SelectedValue = dtSecond.Rows(0).Item("FiscalMonth")
                CType(inForm.txtHistoricalAdj, TextBox).Text = FormatNumber(dtSecond.Rows(0).Item("HistoricalAdjustment"), 0)
                CType(inForm.txtCurrentYear, TextBox).Text = FormatNumber(dtSecond.Rows(0).Item("IncomeCurrentYear"), 0)
                CType(inForm.txtClosingBalance, TextBox).Text = FormatNumber(dtSecond.Rows(0).Item("ClosingBalance"), 0)
                CType(inForm.txtTaxAtSource, TextBox).Text = FormatNumber(dtSecond.Rows(0).Item("TaxAtSource"), 0)
                ' A non-zero adjustment on this period replaces the brought-forward one, so it is
                ' not counted twice in Income, which adds both Balance B/F and this period's
                ' adjustment.
                If CDbl(CType(inForm.txtHistoricalAdj, TextBox).Text) <> 0 Then
                    IntHistoricalAdj = 0
                End If
            Else
                CType(inForm.txtClosingBalance, TextBox).Text = CDbl(0)
                CType(inForm.txtHistoricalAdj, TextBox).Text = CDbl(0)
                CType(inForm.txtCurrentYear, TextBox).Text = CDbl(0)
                CType(inForm.txtClosingBalance, TextBox).Text = CDbl(0)
                CType(inForm.txtTaxAtSource, TextBox).Text = CDbl(0)
            End If

            dtSecond = Nothing

            ' Year-to-date totals are brought-forward plus this period; for example, 1,000 earlier
            ' plus 200 now shows 1200.
            CType(inForm.txtTotCurrentYear, TextBox).Text = CDbl(CType(inForm.txtBfCurrentYear, TextBox).Text) + CDbl(CType(inForm.txtCurrentYear, TextBox).Text)
            CType(inForm.txtTotTaxAtSource, TextBox).Text = CDbl(CType(inForm.txtBfTaxAtSource, TextBox).Text) + CDbl(CType(inForm.txtTaxAtSource, TextBox).Text)

            If gTransactionYearType <> "YEAR" Then
                sLastFinancialYear = clsExtended.retrievePreviousFinancialYear()
                sLastMaxPeriod = clsExtended.retrieveMaxPeriod(sLastFinancialYear)
            Else
                sLastFinancialYear = clsExtended.retrievePreviousFinancialYear()
                sLastMaxPeriod = clsExtended.retrieveMaxPeriod(sLastFinancialYear)
            End If

            ' Reads the closing balance stored under period 99 of the previous financial year for
            ' this item, which opens Balance B/F.
            strSQL = "select ClosingBalance from Trx_NonBusinessIncome Inner Join M_AccCode On Trx_NonBusinessIncome.AccCode = M_AccCode.AccCode Where " & _
            "Trx_NonBusinessIncome.AccCode='" & AccCode & "' AND CAST(Trx_NonBusinessIncome.FiscalMonth as int)= '99' AND Trx_NonBusinessIncome.FiscalYear = '" & _
            sLastFinancialYear & "' AND Trx_NonBusinessIncome.CompanyID = '" & gCompanyID & "' AND M_AccCode.CompanyID = '" & _
            gCompanyID & "'"

            dsCurrent.Dispose()
            dsCurrent = clsConnection.gf_ExecuteDataset(strSQL)

            dtLastClosingBal = dsCurrent.Tables(0)

            If dtLastClosingBal.Rows.Count > 0 Then
                strCurrentYear = dtLastClosingBal.Rows(0).Item("ClosingBalance")
            Else
                ' With no period 99 row in the previous year, the opening balance is taken as 0.
                strCurrentYear = CDbl(0)
            End If

            dtLastClosingBal = Nothing

            ' Balance B/F is the prior-year closing balance plus the carried historical
            ' adjustment; for example, 500 plus 50 gives 550.
            CType(inForm.txtBalBF, TextBox).Text = IntHistoricalAdj + CDbl(strCurrentYear)
            ' Income is Balance B/F plus this period's adjustment plus the year-to-date income,
            ' minus the closing balance. With 550, 0, 1200 and 300 the result is 550 + 0 + 1200 -
            ' 300 = 1,450, rounded to whole units.
            CType(inForm.txtIncome, TextBox).Text = FormatNumber(CDbl(CType(inForm.txtBalBF, TextBox).Text) + CDbl(CType(inForm.txtHistoricalAdj, TextBox).Text) + CDbl(CType(inForm.txtTotCurrentYear, TextBox).Text) - CDbl(CType(inForm.txtClosingBalance, TextBox).Text), 0)
            ' Liabilities are the closing balance minus Balance B/F and this period's adjustment,
            ' for example 300 - 550 - 0 = -250. The -1 digit count makes FormatNumber use the
            ' regional default for decimal places.
            CType(inForm.txtLiabilities, TextBox).Text = FormatNumber(CDbl(CType(inForm.txtClosingBalance, TextBox).Text) - CDbl(CType(inForm.txtBalBF, TextBox).Text) - CDbl(CType(inForm.txtHistoricalAdj, TextBox).Text), -1)

        Catch ex As Exception
            gclsError.gf_ErrorHandler(ex)
        End Try

    End Function

    ''' <summary>
    ''' Saves in two steps: it first updates or inserts the item code in M_AccCode, then replaces
    ''' the row for this item, year and period by deleting any existing one and inserting the form's
    ''' amounts. AccCode "0" means the code is new and is taken from the insert procedure's output
    ''' parameter.
    ''' </summary>
    Public Overloads Function gf_SaveRecord(ByRef inForm As Trx_NonBusinessIncome, ByRef AccCode As String) As Boolean

        Dim dsView As DataSet

        Dim prmCompanyID As New SqlParameter("@CompanyID", SqlDbType.NVarChar, 20)
        Dim prmDescription As New SqlParameter("@Description", SqlDbType.NVarChar, 100)
        Dim prmGroupType As New SqlParameter("@GroupType", SqlDbType.NVarChar, 20)
        Dim prmAccCodeRtn As New SqlParameter("@AccCodeRtn", SqlDbType.Int)

        Dim prmCompanyID_1 As New SqlParameter("@CompanyID", SqlDbType.NVarChar, 20)
        Dim prmFiscalYear As New SqlParameter("@FiscalYear", SqlDbType.NVarChar, 20)
        Dim prmFiscalMonth As New SqlParameter("@FiscalMonth", SqlDbType.NVarChar, 20)
        Dim prmHistoricalAdjustment As New SqlParameter("@HistoricalAdjustment", SqlDbType.NVarChar, 20)
        Dim prmIncomeCurrentYear As New SqlParameter("@IncomeCurrentYear", SqlDbType.NVarChar, 20)
        Dim prmClosingBalance As New SqlParameter("@ClosingBalance", SqlDbType.NVarChar, 20)
        Dim prmTaxAtSource As New SqlParameter("@TaxAtSource", SqlDbType.NVarChar, 20)
        Dim prmAccCode_Yh As New SqlParameter("@AccCode", SqlDbType.Int, 20)

        Dim strStoredProcedure As String

        ' Decides between updating and inserting by checking whether the code already exists for
        ' the company.
        dsView = clsConnection.gf_ExecuteDataset("Select * From M_AccCode Where CompanyID ='" & gCompanyID & "' AND AccCode ='" & SqlLiteral(AccCode) & "'")
        If dsView.Tables(0).Rows.Count > 0 Then
            strStoredProcedure = "Finproc_M_AccCodeUpdate"
            prmAccCode_Yh.Value = AccCode
            AccCode = AccCode
        Else
            strStoredProcedure = "Finproc_M_AccCodeInsert"
            ' For a new code, @AccCodeRtn is marked as output so the new code can be read back
            ' after the insert procedure runs.
            prmAccCodeRtn.Direction = ParameterDirection.Output
            prmAccCode_Yh.Value = "0"
        End If

        prmCompanyID.Value = gCompanyID
        prmDescription.Value = CType(inForm.cmbItemDesc, ComboBox).Text
        prmGroupType.Value = "E"
        ' The IIf passes @AccCodeRtn only when AccCode is "0"; for an existing code the final
        ' argument is Nothing.
        clsConnection.gf_ExecuteStoredProcedure(CommandType.StoredProcedure, strStoredProcedure, _
                                prmCompanyID, _
                                prmDescription, _
                                prmGroupType, _
                                prmAccCode_Yh, _
                                IIf((AccCode = "0"), prmAccCodeRtn, Nothing))

        dsView.Dispose()

        ' Checks whether a row already exists for this item and the year and period selected on
        ' the form.
        dsView = clsConnection.gf_ExecuteDataset("Select * From Trx_NonBusinessIncome Where CompanyID ='" & gCompanyID & "' AND AccCode ='" & SqlLiteral(AccCode) & "' AND CAST(FiscalMonth as int)= '" & SqlLiteral(CType(inForm.cmbPeriod, ComboBox).SelectedValue) & "' AND FiscalYear ='" & SqlLiteral(CType(inForm.cmbYear, ComboBox).SelectedValue) & "'")

        ' An existing row is removed first, so the insert below leaves one row per item, year and
        ' period.
        If dsView.Tables(0).Rows.Count > 0 Then
            Try
                strStoredProcedure = "Finproc_Trx_NonBusinessIncomeDelete"

                If AccCode = "0" Then
                    prmAccCode_Yh.Value = prmAccCodeRtn.Value
                Else
                    prmAccCode_Yh.Value = CInt(AccCode)
                End If
                prmCompanyID.Value = gCompanyID
                prmFiscalYear.Value = CType(inForm.cmbYear, ComboBox).SelectedValue
                prmFiscalMonth.Value = CType(inForm.cmbPeriod, ComboBox).SelectedValue
                clsConnection.gf_ExecuteStoredProcedure(CommandType.StoredProcedure, strStoredProcedure, _
                                            prmCompanyID, _
                                            prmFiscalYear, _
                                            prmFiscalMonth, _
                                            prmAccCode_Yh)
            Catch ex As Exception
                ' The True flag is passed to the handler; after it reports, execution carries on
                ' to the insert below.
                gclsError.gf_ErrorHandler(ex, True)
            End Try
        End If

        strStoredProcedure = "Finproc_Trx_NonBusinessIncomeInsert"

        ' A new item uses the code returned by the M_AccCode insert, and an existing one converts
        ' its text code to an integer.
        If AccCode = "0" Then
            prmAccCode_Yh.Value = prmAccCodeRtn.Value
        Else
            prmAccCode_Yh.Value = CInt(AccCode)
        End If
        prmCompanyID_1.Value = gCompanyID
        prmFiscalYear.Value = CType(inForm.cmbYear, ComboBox).SelectedValue
        prmFiscalMonth.Value = CType(inForm.cmbPeriod, ComboBox).SelectedValue
        ' The four amounts are taken from the text fields through clsExtended.IsDBNumberNull
        ' before being sent as NVarChar parameters.
        prmHistoricalAdjustment.Value = clsExtended.IsDBNumberNull(inForm.txtHistoricalAdj.Text)
        prmIncomeCurrentYear.Value = clsExtended.IsDBNumberNull(inForm.txtCurrentYear.Text)
        prmClosingBalance.Value = clsExtended.IsDBNumberNull(inForm.txtClosingBalance.Text)
        prmTaxAtSource.Value = clsExtended.IsDBNumberNull(inForm.txtTaxAtSource.Text)
        clsConnection.gf_ExecuteStoredProcedure(CommandType.StoredProcedure, strStoredProcedure, _
                            prmCompanyID_1, _
                            prmFiscalYear, _
                            prmFiscalMonth, _
                            prmAccCode_Yh, _
                            prmHistoricalAdjustment, _
                            prmIncomeCurrentYear, _
                            prmClosingBalance, _
                            prmTaxAtSource, _
                            Nothing)

    End Function
    ''' <summary>
    ''' Deletes the row for the item, year and period currently selected in the three combos. It
    ''' uses the item combo's SelectedValue, so an item typed but not chosen from the list has no
    ''' code here.
    ''' </summary>
    Public Overloads Function gf_DeleteRecord(ByRef inForm As Trx_NonBusinessIncome)

        Try
            Dim prmAccCode As New SqlParameter("@AccCode", SqlDbType.Int)
            Dim prmCompanyID As New SqlParameter("@CompanyID", SqlDbType.NVarChar, 20)
            Dim prmFiscalMonth As New SqlParameter("@FiscalMonth", SqlDbType.NVarChar, 20)
            Dim prmFiscalYear As New SqlParameter("@FiscalYear", SqlDbType.NVarChar, 20)
            Dim strStoredProcedure As String

            strStoredProcedure = "Finproc_Trx_NonBusinessIncomeDelete"
            prmAccCode.Value = CType(inForm.cmbItemDesc, ComboBox).SelectedValue
            prmCompanyID.Value = gCompanyID
            prmFiscalYear.Value = CType(inForm.cmbYear, ComboBox).SelectedValue
            prmFiscalMonth.Value = CType(inForm.cmbPeriod, ComboBox).SelectedValue
            clsConnection.gf_ExecuteStoredProcedure(CommandType.StoredProcedure, strStoredProcedure, _
                                            prmCompanyID, _
                                            prmFiscalYear, _
                                            prmFiscalMonth, _
                                            prmAccCode)

        Catch ex As Exception
            gclsError.gf_ErrorHandler(ex, True)
        End Try

    End Function

    ''' <summary>
    ''' Moves the period combo to the period after the last one recorded for the selected item in
    ''' the current year. It stops at the maximum period, and makes no change when the item has no
    ''' rows.
    ''' </summary>
    Private Sub retrieveNextPeriod(ByRef inform As Trx_NonBusinessIncome)

        Dim sSQLSelect As String
        Dim dsView As DataSet
        Dim strMaxPeriod, strMaxFiscalMonth, strCurrentMonth As String

        Try

            strMaxPeriod = clsExtended.retrieveMaxPeriod()

            sSQLSelect = "SELECT MAX(CAST(FiscalMonth AS int)) As MaxMonth " & _
                         "FROM Trx_NonBusinessIncome " & _
                         "WHERE CompanyID ='" & gCompanyID & "' AND FiscalYear ='" & gCurrentYear & "' AND AccCode ='" & SqlLiteral(CType(inform.cmbItemDesc, ComboBox).SelectedValue) & "'"

            dsView = clsConnection.gf_ExecuteDataset(sSQLSelect)
            strCurrentMonth = CStr(CType(inform.cmbPeriod, ComboBox).SelectedValue)
            With dsView.Tables(0)
                If .Rows.Count > 0 Then
                    If Not IsDBNull(.Rows(0).Item("MaxMonth")) Then
                        strMaxFiscalMonth = .Rows(0).Item("MaxMonth")
                        ' For example, with last recorded month 3 and maximum period 12 the combo
                        ' moves to 4; with last month 12 it stays on 12. The comparison is between
                        ' the two values as strings.
                        If strMaxFiscalMonth <> strMaxPeriod Then
                            strCurrentMonth = CInt(strMaxFiscalMonth) + 1
                            CType(inform.cmbPeriod, ComboBox).SelectedValue = strCurrentMonth
                        Else
                            CType(inform.cmbPeriod, ComboBox).SelectedValue = strMaxFiscalMonth
                        End If
                    End If
                End If
            End With
        Catch ex As Exception
            gclsError.gf_ErrorHandler(ex, True)
        End Try
    End Sub

    ''' <summary>
    ''' Doubles every single quote so the value can sit inside a quoted SQL literal; for example
    ''' it's becomes it''s. Convert.ToString turns Nothing into an empty string.
    ''' </summary>
    Private Shared Function SqlLiteral(ByVal value As Object) As String
        Return Replace(Convert.ToString(value), "'", "''")
    End Function
    ''' <summary>
    ''' Returns the item code when a current-year row exists for this item and numeric period.
    ''' Otherwise ResultValue stays Nothing and that is returned; on an exception the function also
    ''' returns Nothing after reporting.
    ''' </summary>
    Public Function gf_CheckCode(ByRef inForm As Trx_NonBusinessIncome, ByVal sMonth As String, ByVal AccCode As String)
        Try
            Dim ResultValue As String
            Dim strSQL As String
            Dim dsCurrent As DataSet
            Dim dtCurrent As DataTable

            strSQL = "select M_AccCode.AccCode from Trx_NonBusinessIncome " & _
                        "Inner Join M_AccCode On Trx_NonBusinessIncome.AccCode = M_AccCode.AccCode Where Trx_NonBusinessIncome.CompanyID ='" & gCompanyID & "' " & _
                        "AND M_AccCode.CompanyID='" & gCompanyID & "' AND Trx_NonBusinessIncome.FiscalYear ='" & gCurrentYear & "' AND Trx_NonBusinessIncome.AccCode='" & SqlLiteral(AccCode) & "' " & _
                        "AND  CAST(Trx_NonBusinessIncome.FiscalMonth as int) = '" & SqlLiteral(sMonth) & "'"
            dsCurrent = clsConnection.gf_ExecuteDataset(strSQL)
            dtCurrent = dsCurrent.Tables(0)
            If dtCurrent.Rows.Count > 0 Then
                ResultValue = dtCurrent.Rows(0).Item("AccCode")
            End If

            dtCurrent = Nothing
            Return ResultValue
        Catch ex As Exception
            gclsError.gf_ErrorHandler(ex)
        End Try

    End Function

    ''' <summary>
    ''' Looks up the code for the description typed in the item list. It returns 0 when no entry
    ''' uses that description, and gf_SaveRecord treats "0" as a code to be inserted.
    ''' </summary>
    Public Function gf_CheckCodeChanged(ByRef inForm As Trx_NonBusinessIncome)
        Try
            Dim AccCode As String
            Dim strSQL As String
            Dim dsCurrent As DataSet
            Dim dtCurrent As DataTable

            ' The inner join with Trx_NonBusinessIncome means a description listed in M_AccCode
            ' but never used in a transaction row still yields 0. Only codes with GroupType 'E'
            ' match, and the typed text has its quotes doubled inline.
            strSQL = "select M_AccCode.AccCode from Trx_NonBusinessIncome " & _
                        "Inner Join M_AccCode On Trx_NonBusinessIncome.AccCode = M_AccCode.AccCode Where Trx_NonBusinessIncome.CompanyID ='" & gCompanyID & "' " & _
                        "AND M_AccCode.CompanyID='" & gCompanyID & "' AND M_AccCode.Description='" & Replace(CType(inForm.cmbItemDesc, ComboBox).Text, "'", "''") & "' " & _
                         "AND M_AccCode.GroupType='E' "
            dsCurrent = clsConnection.gf_ExecuteDataset(strSQL)
            dtCurrent = dsCurrent.Tables(0)
            If dtCurrent.Rows.Count > 0 Then
                AccCode = dtCurrent.Rows(0).Item("AccCode")
            Else
                ' The integer 0 is stored in the String variable, so the caller receives "0",
                ' which is the value gf_SaveRecord tests for.
                AccCode = 0
            End If

            dtCurrent = Nothing
            Return AccCode
        Catch ex As Exception
            gclsError.gf_ErrorHandler(ex)
        End Try

    End Function

#End Region

End Class
