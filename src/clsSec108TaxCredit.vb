' Keeps one row per company, fiscal year and fiscal month in Trx_Sec108TaxCredit, holding a
' historical adjustment, an addition and a utilised amount, and drives the matching form.
' Initialisation fills the grid with the current year's rows and binds the year and period combos.
' Retrieval then runs a computation procedure whose output parameters fill the amount boxes and
' the derived totals. Save, delete and the existence check are all keyed by the company ID plus
' the year and period combo selections, so the combos must be bound by gf_IntializeForm before any
' of them run. Every literal spliced into inline SQL passes through QuoteSqlLiteral.
#Region "Imports Statements"

Imports System.Data.SqlClient
Imports VB = Microsoft.VisualBasic

#End Region

''' <summary>
''' The overloads below take the form instance and read their keys and amounts straight from its
''' controls.
''' </summary>
Public Class clsSec108TaxCredit
    Inherits clsData

#Region "Function"

#Region "Overriding Function"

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

#End Region

    ''' <summary>
    ''' Binds the grid and both combos and sets period visibility by transaction year type; errors
    ''' go to the handler with True instead of propagating.
    ''' </summary>
    Public Overloads Function gf_IntializeForm(ByRef inForm As Trx_Sec108TaxCredit) As Boolean
        Try

            Dim dsData As DataSet

            ' Period 99 rows are excluded, and the CAST sorts months numerically, so "10" follows
            ' "9" instead of "1".
            dsData = clsConnection.gf_ExecuteDataset("Select * From Trx_Sec108TaxCredit Where CompanyID = '" & QuoteSqlLiteral(gCompanyID) & "' AND CAST(FiscalMonth as int)<> '99' AND FiscalYear='" & QuoteSqlLiteral(gCurrentYear) & _
            "'ORDER BY CAST(FiscalMonth as int)")

            inForm.dgDefferedTaxAssets.DataSource = dsData.Tables(0)
            inForm.dgDefferedTaxAssets.Refresh()

            inForm.dgDefferedTaxAssets.Columns("FiscalYear").HeaderText = "Year"
            inForm.dgDefferedTaxAssets.Columns("FiscalMonth").HeaderText = "Period"
            inForm.dgDefferedTaxAssets.Columns("HistoricalAdjustment").HeaderText = "Historical Adjustment"
            inForm.dgDefferedTaxAssets.Columns("Addition").HeaderText = "Addition"
            inForm.dgDefferedTaxAssets.Columns("Utilised").HeaderText = "Utilised"
            ' Every row shown belongs to gCompanyID, so the column is hidden.
            inForm.dgDefferedTaxAssets.Columns("CompanyID").Visible = False

            dsData.Dispose()

            dsData = clsConnection.gf_ExecuteDataset("Select FiscalYear From M_Year Where CompanyID ='" & QuoteSqlLiteral(gCompanyID) & "'")
            inForm.cmbYear.DropDownStyle = ComboBoxStyle.DropDownList
            inForm.cmbYear.DataSource = dsData.Tables(0)
            ' Display and value use the one returned column, so SelectedValue is the fiscal year
            ' itself.
            inForm.cmbYear.DisplayMember = dsData.Tables(0).Columns(0).ToString
            inForm.cmbYear.ValueMember = dsData.Tables(0).Columns(0).ToString
            ' Set after DataSource so the bound list already contains the current year.
            inForm.cmbYear.SelectedValue = gCurrentYear
            dsData.Dispose()

            ' Periods come from gCurrentYear, not from whatever year the user later picks in
            ' cmbYear.
            dsData = clsConnection.gf_ExecuteDataset("Select FiscalMonth From M_Period Where CompanyID ='" & QuoteSqlLiteral(gCompanyID) & "' AND FiscalYear ='" & QuoteSqlLiteral(gCurrentYear) & "'Order by CAST(FiscalMonth AS int)")
            inForm.cmbPeriod.DropDownStyle = ComboBoxStyle.DropDownList
            inForm.cmbPeriod.DataSource = dsData.Tables(0)
            inForm.cmbPeriod.DisplayMember = dsData.Tables(0).Columns(0).ToString
            inForm.cmbPeriod.ValueMember = dsData.Tables(0).Columns(0).ToString

            ' In YEAR mode the period combo is hidden, and its Text is set to the maximum period
            ' so later saves and retrievals target that period.
            If gTransactionYearType = "YEAR" Then
                inForm.cmbPeriod.Visible = False
                inForm.lblPeriod.Visible = False
                inForm.cmbPeriod.Text = clsExtended.retrieveMaxPeriod("")
            Else
                inForm.cmbPeriod.Visible = True
                inForm.lblPeriod.Visible = True
            End If


            gclsLogin.gf_Login(inForm, "Trx_Sec108TaxCredit", gGroupId)

        Catch ex As Exception
            gclsError.gf_ErrorHandler(ex, True)
        End Try
    End Function


    ''' <summary>
    ''' sMonthID is ByRef: with sRetType "NextPeriod" the combo is advanced first and the chosen
    ''' period is written back, so the caller learns which period was computed.
    ''' </summary>
    Public Overloads Function gf_RetrieveRecord(ByRef inForm As Trx_Sec108TaxCredit, ByRef sMonthID As String, Optional ByVal sRetType As String = "") As Boolean
        Try

            Dim inSqlCompanyID As New SqlParameter("@sCompanyID", SqlDbType.NVarChar, 20)
            Dim inSqlMonth As New SqlParameter("@sPeriod", SqlDbType.NVarChar, 20)
            Dim inSqlYear As New SqlParameter("@sYear", SqlDbType.NVarChar, 20)

            Dim inSqlHistoricalAdjustment As New SqlParameter("@HistoricalAdjustment", SqlDbType.Float)
            Dim inSqlAddition As New SqlParameter("@AdditionAmount", SqlDbType.Float)
            Dim inSqlBfAddition As New SqlParameter("@BfAdditionAmount", SqlDbType.Float)
            Dim inSqlUtilised As New SqlParameter("@UtilisedAmount", SqlDbType.Float)
            Dim inSqlBfUtilised As New SqlParameter("@BfUtilisedAmount", SqlDbType.Float)
            Dim inSqlBalBf As New SqlParameter("@BalanceBf", SqlDbType.Float)

            Dim sProc As String

            If sRetType = "NextPeriod" Then
                retrieveNextPeriod(inForm)
                sMonthID = inForm.cmbPeriod.SelectedValue
            End If

            sProc = "Finproc_Trx_Sec108TaxCredit_Computation"

            inSqlCompanyID.Value = gCompanyID
            inSqlYear.Value = inForm.cmbYear.SelectedValue
            inSqlMonth.Value = sMonthID

            ' The procedure takes company, year and period as inputs and returns all six amounts
            ' through these output parameters.
            inSqlHistoricalAdjustment.Direction = ParameterDirection.Output
            inSqlAddition.Direction = ParameterDirection.Output
            inSqlBfAddition.Direction = ParameterDirection.Output
            inSqlUtilised.Direction = ParameterDirection.Output
            inSqlBfUtilised.Direction = ParameterDirection.Output
            inSqlBalBf.Direction = ParameterDirection.Output

            clsConnection.gf_ExecuteStoredProcedure(CommandType.StoredProcedure, sProc, New SqlParameter() {inSqlCompanyID, inSqlYear, inSqlMonth, inSqlHistoricalAdjustment, _
                                                                        inSqlAddition, inSqlBfAddition, inSqlUtilised, inSqlBfUtilised, inSqlBalBf})

            ' Zeroing comes after the procedure call and before the outputs are copied in, and the
            ' period combo is reselected so the shown period matches the figures.
            InitializeValue(inForm)
            inForm.cmbPeriod.SelectedValue = sMonthID

            inForm.txtBalBF.Text = inSqlBalBf.Value
            inForm.txtHistoricalAdjustment.Text = inSqlHistoricalAdjustment.Value
            inForm.txtBFAddition.Text = inSqlBfAddition.Value
            inForm.txtAddition.Text = inSqlAddition.Value
            inForm.txtBfUtilised.Text = inSqlBfUtilised.Value
            inForm.txtUtilised.Text = inSqlUtilised.Value

            'Calculate Total
            inForm.txtTotAddition.Text = CDbl(inForm.txtAddition.Text) + CDbl(inForm.txtBFAddition.Text)
            inForm.txtTotUtilised.Text = CDbl(inForm.txtUtilised.Text) + CDbl(inForm.txtBfUtilised.Text)
            inForm.txtGroupTot1.Text = CDbl(inForm.txtBalBF.Text) + CDbl(inForm.txtHistoricalAdjustment.Text)
            ' Example: BalBF 1000, adjustment 200, BF addition 300, addition 50, BF utilised 100,
            ' utilised 25 give TotAddition 350, TotUtilised 125, GroupTot1 1200 and GroupTot2 1200
            ' + 350 - 125 = 1425.
            inForm.txtGroupTot2.Text = (CDbl(inForm.txtGroupTot1.Text) + CDbl(inForm.txtTotAddition.Text)) - CDbl(inForm.txtTotUtilised.Text)

        Catch ex As Exception
            ' Failures are only reported, so the form may be left showing zeros or partial values.
            gclsError.gf_ErrorHandler(ex, False)
        End Try
    End Function

    ''' <summary>
    ''' The key comes from the year and period combos; with no Try block, database errors propagate
    ''' to the caller.
    ''' </summary>
    Public Overloads Function gf_SaveRecord(ByRef inForm As Trx_Sec108TaxCredit, ByRef MonthID As String) As Boolean

        Dim inSqlCompanyID As New SqlParameter("@CompanyID", SqlDbType.NVarChar, 20)
        Dim inSqlYear As New SqlParameter("@FiscalYear", SqlDbType.NVarChar, 20)
        Dim inSqlMonth As New SqlParameter("@FiscalMonth", SqlDbType.Int)

        Dim inSqlHistoricalAdjustment As New SqlParameter("@HistoricalAdjustment", SqlDbType.NVarChar, 20)
        Dim inSqlAddition As New SqlParameter("@Addition", SqlDbType.Float)
        Dim inSqlUtilised As New SqlParameter("@Utilised", SqlDbType.Float)

        Dim dsCheck As DataSet
        Dim sQuery As String

        Dim sProc As String

        sQuery = "SELECT CompanyID, FiscalYear, FiscalMonth from Trx_Sec108TaxCredit " _
& "Where CompanyID ='" & QuoteSqlLiteral(gCompanyID) & "' AND FiscalYear ='" & QuoteSqlLiteral(inForm.cmbYear.SelectedValue) & "' AND CAST(FiscalMonth as int)='" & QuoteSqlLiteral(inForm.cmbPeriod.SelectedValue) & "'"

        dsCheck = clsConnection.gf_ExecuteDataset(sQuery)

        ' An existing row for the key selects the update procedure and none selects insert, so
        ' saving a period twice never inserts a duplicate key.
        With dsCheck.Tables(0)
            If .Rows.Count > 0 Then
                sProc = "Finproc_Trx_Sec108TaxCreditUpdate"
            Else
                sProc = "Finproc_Trx_Sec108TaxCreditInsert"
            End If
        End With

        'Set the parameter values
        inSqlCompanyID.Value = gCompanyID
        ' Save and delete both key the record on the year selected in cmbYear.
        inSqlYear.Value = inForm.cmbYear.SelectedValue
        inSqlMonth.Value = inForm.cmbPeriod.SelectedValue

        ' This is the same conversion gf_Validate checks for negatives, so a form that passed
        ' validation sends non-negative addition and utilised amounts.
        inSqlHistoricalAdjustment.Value = clsExtended.IsDBNumberNull(inForm.txtHistoricalAdjustment.Text)
        inSqlAddition.Value = clsExtended.IsDBNumberNull(inForm.txtAddition.Text)
        inSqlUtilised.Value = clsExtended.IsDBNumberNull(inForm.txtUtilised.Text)

        clsConnection.gf_ExecuteStoredProcedure(CommandType.StoredProcedure, sProc, New SqlParameter() {inSqlCompanyID, inSqlYear, inSqlMonth, inSqlHistoricalAdjustment, inSqlAddition, inSqlUtilised})

    End Function

    ''' <summary>
    ''' Removes the row keyed by company, selected year and selected period; errors propagate to the
    ''' caller.
    ''' </summary>
    Public Overloads Function gf_DeleteRecord(ByRef inForm As Trx_Sec108TaxCredit)

        Dim inSqlCompanyID As New SqlParameter("@CompanyID", SqlDbType.NVarChar, 20)
        Dim inSqlYear As New SqlParameter("@FiscalYear", SqlDbType.NVarChar, 20)
        Dim inSqlMonth As New SqlParameter("@FiscalMonth", SqlDbType.Int)

        Dim sProc As String

        sProc = "Finproc_Trx_Sec108TaxCreditDelete"

        inSqlCompanyID.Value = gCompanyID
        inSqlYear.Value = inForm.cmbYear.SelectedValue
        inSqlMonth.Value = inForm.cmbPeriod.SelectedValue

        clsConnection.gf_ExecuteStoredProcedure(CommandType.StoredProcedure, sProc, New SqlParameter() {inSqlCompanyID, inSqlYear, inSqlMonth})

    End Function

    ''' <summary>
    ''' Clears earlier markers, then stops at the first negative amount, so at most one error marker
    ''' shows; the historical adjustment is not checked and may be negative.
    ''' </summary>
    Public Overloads Function gf_Validate(ByRef inForm As Trx_Sec108TaxCredit) As Boolean
        Try
            gf_Validate = True

            mdiMain.ErrorProvider.Clear()

            ' Example: Addition "-5" marks txtAddition, returns False and leaves Utilised
            ' unchecked.
            If clsExtended.IsDBNumberNull(inForm.txtAddition.Text) < 0 Then
                mdiMain.ErrorProvider.SetError(inForm.txtAddition, clsError.resourcesError.GetString("NegativeValue"))
                gf_Validate = False
                Exit Function
            End If

            If clsExtended.IsDBNumberNull(inForm.txtUtilised.Text) < 0 Then
                mdiMain.ErrorProvider.SetError(inForm.txtUtilised, clsError.resourcesError.GetString("NegativeValue"))
                gf_Validate = False
                Exit Function
            End If

            Return gf_Validate

        Catch ex As Exception
            gclsError.gf_ErrorHandler(ex, False)
        End Try
    End Function

    ''' <summary>
    ''' Every amount box ends up holding a number the later CDbl totals can parse.
    ''' </summary>
    Private Sub InitializeValue(ByRef inForm As Trx_Sec108TaxCredit)
        inForm.txtBalBF.Text = "0"
        inForm.txtHistoricalAdjustment.Text = "0"
        inForm.txtBFAddition.Text = "0"
        inForm.txtAddition.Text = "0"
        inForm.txtTotAddition.Text = "0"
        inForm.txtBfUtilised.Text = "0"
        inForm.txtUtilised.Text = "0"
        inForm.txtTotUtilised.Text = "0"
        inForm.txtGroupTot1.Text = "0"
        inForm.txtGroupTot2.Text = "0"
    End Sub

    ''' <summary>
    ''' Moves the period combo to the period after the highest saved month of the current year,
    ''' stopping at the maximum period.
    ''' </summary>
    Private Sub retrieveNextPeriod(ByRef inform As Trx_Sec108TaxCredit)
        Dim dsData As DataSet
        Dim maxPeriod As String
        Dim maxMonth As String
        Dim strSQL As Object
        Dim currentSelectedMonth As String


        Try

            maxPeriod = clsExtended.retrieveMaxPeriod("")

            ' MAX over the int cast gives the numeric highest month; with no saved rows it yields
            ' NULL, and the selection is left unchanged.
            strSQL = "select MAX(CAST(FiscalMonth AS int)) As MaxMonth FROM Trx_Sec108TaxCredit WHERE CompanyID ='" & QuoteSqlLiteral(gCompanyID) & "' AND FiscalYear ='" & QuoteSqlLiteral(gCurrentYear) & "'"

            dsData = clsConnection.gf_ExecuteDataset(strSQL)
            currentSelectedMonth = inform.cmbPeriod.SelectedValue

            With dsData.Tables(0)

                If .Rows.Count > 0 Then
                    If Not VB.IsDBNull(.Rows(0)("MaxMonth")) Then
                        maxMonth = .Rows(0)("MaxMonth")

                        ' Example: maximum period 12, saved months up to 4, selects 5; saved up to
                        ' 12, stays on 12.
                        If maxMonth <> maxPeriod Then

                            ' The integer result is stored as a string, so the combo is given "5"
                            ' to match its string values.
                            currentSelectedMonth = CInt(maxMonth) + 1

                            inform.cmbPeriod.SelectedValue = currentSelectedMonth


                        Else
                            inform.cmbPeriod.SelectedValue = maxMonth
                        End If
                    End If


                End If
            End With

        Catch ex As Exception
            gclsError.gf_ErrorHandler(ex, True)
        End Try
    End Sub

    ''' <summary>
    ''' Returns the number of saved rows for company, current year and sMonthID, so a caller can
    ''' treat a result above zero as an existing period; errors are reported, not raised.
    ''' </summary>
    Public Function gf_CheckRow(ByRef inForm As Trx_Sec108TaxCredit, ByRef sMonthID As String)
        Try
            Dim dsCheck As DataSet
            Dim sQuery As String

            sQuery = "SELECT * FROM Trx_Sec108TaxCredit " _
& "Where CompanyID ='" & QuoteSqlLiteral(gCompanyID) & "' AND FiscalYear ='" & QuoteSqlLiteral(gCurrentYear) & "' AND CAST(FiscalMonth as int)='" & QuoteSqlLiteral(sMonthID) & "' "

            dsCheck = clsConnection.gf_ExecuteDataset(sQuery)
            Return dsCheck.Tables(0).Rows.Count()

        Catch ex As Exception
            gclsError.gf_ErrorHandler(ex, False)
        End Try
    End Function

    ''' <summary>
    ''' Doubles each single quote so the value stays inside one SQL string literal, turning O'Brien
    ''' into O''Brien; Nothing becomes an empty string.
    ''' </summary>
    Private Shared Function QuoteSqlLiteral(ByVal value As Object) As String
        Return Convert.ToString(value).Replace("'", "''")
    End Function

#End Region

End Class
