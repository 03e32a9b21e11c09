' Loads, shows, checks and saves reinvestment allowance deductible amounts per company, fiscal
' year and period on the Trx_ReinvestmentAllowance_Deductible form. Every query and stored
' procedure is keyed by gCompanyID and gCurrentYear, plus the period chosen in cmbPeriod. Showing
' a period runs a fixed chain: zero the fields, fetch statutory income and balance brought forward
' from a stored procedure, load the period's saved row, sum the year's earlier periods as
' brought-forward amounts, then derive totals in CalculateGrandTotal. Saving first queries for an
' existing row to choose between the update and insert procedures.
Imports System.Data.SqlClient


Public Class clsReinvestmentAllowance_Deductible
    Inherits clsData


    ''' <summary>
    ''' Only gf_SaveRecord writes these three fields. They hold the key of the row found for the
    ''' selected period, or empty strings when there is none, and only live from that lookup to the
    ''' update-or-insert choice.
    ''' </summary>
    Public CampID As String
    Public Fyear As String
    Public Fmonth As String

    ''' <summary>
    ''' The parameterless overrides have empty bodies, so they return the default False or Nothing.
    ''' The real work is in the overloads that take the form.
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
    ''' Returns True unless one of three amounts is negative. Clearing the ErrorProvider first
    ''' removes marks left by an earlier run.
    ''' </summary>
    Public Overloads Function gf_Validate(ByRef inForm As Trx_ReinvestmentAllowance_Deductible) As Boolean
        Try
            gf_Validate = True
            mdiMain.ErrorProvider.Clear()
            ' Checks stop at the first negative value, in this order: current year, forfeited,
            ' utilised. Only that control gets an error mark, so a later negative field is
            ' reported on the next call.
            If IsDBNumberNull(inForm.txtCurrentYear.Text) < 0 Then
                mdiMain.ErrorProvider.SetError(inForm.txtCurrentYear, resourcesError.GetString("NegativeValue"))
                gf_Validate = False
                GoTo SkipUpdate
            End If
            If IsDBNumberNull(inForm.txtForfeithed.Text) < 0 Then
                mdiMain.ErrorProvider.SetError(inForm.txtForfeithed, resourcesError.GetString("NegativeValue"))
                gf_Validate = False
                GoTo SkipUpdate
            End If
            If IsDBNumberNull(inForm.txtUtilised.Text) < 0 Then
                mdiMain.ErrorProvider.SetError(inForm.txtUtilised, resourcesError.GetString("NegativeValue"))
                gf_Validate = False
                GoTo SkipUpdate
            End If
            gf_Validate = gf_Validate

        Catch ex As Exception
            gclsError.gf_ErrorHandler(ex, False)
        End Try
SkipUpdate:
    End Function

    ''' <summary>
    ''' Sets up the form for the current year: the grid of saved periods, the year and period
    ''' pickers, then the computed figures for the selected period.
    ''' </summary>
    Public Overloads Function gf_IntializeForm(ByRef inForm As Trx_ReinvestmentAllowance_Deductible) As Boolean
        Dim Ds As DataSet
        ' Period 99 rows are left out of the grid, and the cast orders periods numerically, so
        ' "10" comes after "9".
        Ds = gf_ExecuteDataset("Select * From Trx_ReinvestmentAllowance_Deductible Where CompanyID = '" & gCompanyID & "' AND CAST(FiscalMonth as int)<> '99' AND FiscalYear='" & gCurrentYear & "' ORDER BY CAST(FiscalMonth as int)")
        inForm.dgReinvestmentAllowance.DataSource = Ds.Tables(0)
        inForm.dgReinvestmentAllowance.Refresh()

        inForm.dgReinvestmentAllowance.Columns("CompanyID").Visible = False
        inForm.dgReinvestmentAllowance.Columns("Description").Visible = False
        inForm.dgReinvestmentAllowance.Columns("HistoricalAdjustment").Visible = False
        inForm.dgReinvestmentAllowance.Columns("OtherAdjustment").Visible = False

        inForm.dgReinvestmentAllowance.Columns("FiscalYear").HeaderText = "Year"
        inForm.dgReinvestmentAllowance.Columns("FiscalMonth").HeaderText = "Period"
        inForm.dgReinvestmentAllowance.Columns("CurrentYear").HeaderText = "Current RA"
        inForm.dgReinvestmentAllowance.Columns("AmountForfeithed").HeaderText = "Amount Forfeithed"
        inForm.dgReinvestmentAllowance.Columns("Utilised").HeaderText = "RA Utilised"
        Ds.Dispose()

        'Retrieve Financial Period
        Ds = gf_ExecuteDataset("Select FiscalYear From M_Year Where CompanyID ='" & gCompanyID & "'")
        inForm.cmbYear.DropDownStyle = ComboBoxStyle.DropDownList
        inForm.cmbYear.DataSource = Ds.Tables(0)
        inForm.cmbYear.DisplayMember = Ds.Tables(0).Columns(0).ToString
        inForm.cmbYear.ValueMember = Ds.Tables(0).Columns(0).ToString
        ' The year picker is only preselected to gCurrentYear. Every query here still filters on
        ' gCurrentYear, not on the picker's value.
        inForm.cmbYear.SelectedValue = gCurrentYear
        Ds.Dispose()

        Ds = gf_ExecuteDataset("Select FiscalMonth From M_Period Where CompanyID ='" & gCompanyID & "' AND FiscalYear ='" & gCurrentYear & "'Order by CAST(FiscalMonth AS int)")
        inForm.cmbPeriod.DropDownStyle = ComboBoxStyle.DropDownList
        inForm.cmbPeriod.DataSource = Ds.Tables(0)
        inForm.cmbPeriod.DisplayMember = Ds.Tables(0).Columns(0).ToString
        inForm.cmbPeriod.ValueMember = Ds.Tables(0).Columns(0).ToString

        ' In "YEAR" mode the user cannot pick a period, so the period comes from
        ' retrieveMaxPeriod("") and is set through the hidden combo's Text.
        If gTransactionYearType = "YEAR" Then
            inForm.cmbPeriod.Visible = False
            inForm.lblPeriod.Visible = False
            inForm.cmbPeriod.Text = retrieveMaxPeriod("")
        Else
            inForm.cmbPeriod.Visible = True
            inForm.lblPeriod.Visible = True
        End If

        ' RetrieveBF must run before RetrieveSum, because RetrieveSum ends in CalculateGrandTotal,
        ' which reads the txtBalBF value that RetrieveBF fills.
        RetrieveBF(inForm, inForm.cmbPeriod.SelectedValue)
        RetrieveSum(inForm, inForm.cmbPeriod.SelectedValue)
        gclsLogin.gf_Login(inForm, "Trx_ReinvestmentAllowance_Deductible", gGroupId)

    End Function

    ''' <summary>
    ''' Shows one period. With sRetType "NextPeriod", the period is first advanced by
    ''' retrieveNextPeriod, and the new value is written back to the caller's sFiscalMonth through
    ''' ByRef.
    ''' </summary>
    Public Overloads Function gf_RetrieveRecord(ByRef inForm As Trx_ReinvestmentAllowance_Deductible, ByRef sFiscalMonth As String, Optional ByRef sRetType As String = "") As Boolean
        Dim ds As DataSet
        Dim sSql As String
        Dim dt As DataTable
        Try
            If sRetType = "NextPeriod" Then
                retrieveNextPeriod(inForm)
                sFiscalMonth = inForm.cmbPeriod.SelectedValue
            End If
            ' Zeroing first means a period with no saved row shows zeros rather than the previous
            ' period's figures. It also gives CalculateGrandTotal numeric text to convert.
            InitializeBFValue(inForm)
            RetrieveBF(inForm, sFiscalMonth)
            sSql = "SELECT FiscalYear,FiscalMonth,HistoricalAdjustment,CurrentYear,AmountForfeithed,OtherAdjustment,Utilised,Description FROM Trx_ReinvestmentAllowance_Deductible WHERE CompanyID ='" & gCompanyID & "' AND FiscalYear ='" & gCurrentYear & "' AND CAST(FiscalMonth as int)='" & sFiscalMonth & "' "
            ds = gf_ExecuteDataset(sSql)
            dt = ds.Tables(0)
            If dt.Rows.Count > 0 Then
                inForm.cmbYear.SelectedValue = dt.Rows(0)("FiscalYear")
                inForm.cmbPeriod.SelectedValue = dt.Rows(0)("FiscalMonth")
                inForm.txtHistoricalAdj.Text = dt.Rows(0)("HistoricalAdjustment")
                inForm.txtCurrentYear.Text = dt.Rows(0)("CurrentYear")
                inForm.txtForfeithed.Text = dt.Rows(0)("AmountForfeithed")
                inForm.txtOthers.Text = dt.Rows(0)("OtherAdjustment")
                inForm.txtUtilised.Text = dt.Rows(0)("Utilised")
                inForm.txtRemarks.Text = dt.Rows(0)("Description")
            Else
                inForm.txtRemarks.Text = ""
            End If
            dt = Nothing
            ' Brought-forward sums depend only on earlier periods, so they are fetched after the
            ' period's own row and then folded into the totals.
            RetrieveSum(inForm, sFiscalMonth)
            CalculateGrandTotal(inForm)
        Catch ex As Exception
            gclsError.gf_ErrorHandler(ex, False)
        End Try
    End Function

    ''' <summary>
    ''' Writes the form's figures for gCurrentYear and the selected period, choosing an update when
    ''' a row already exists and an insert otherwise.
    ''' </summary>
    Public Overloads Function gf_SaveRecord(ByRef inForm As Trx_ReinvestmentAllowance_Deductible, ByRef MonthID As String) As Boolean
        Dim ds As DataSet
        Dim prmCompanyID As SqlParameter
        Dim prStoreProcedureName As String
        Dim SQL As String
        Dim dt As DataTable

        SQL = "select CompanyID, FiscalYear, FiscalMonth from Trx_ReinvestmentAllowance_Deductible Where CompanyID ='" & gCompanyID & "' AND FiscalYear ='" & gCurrentYear & "' AND CAST(FiscalMonth as int)='" & inForm.cmbPeriod.SelectedValue & "'"
        ds = gf_ExecuteDataset(SQL)
        dt = ds.Tables(0)
        If dt.Rows.Count > 0 Then
            CampID = dt.Rows(0)("CompanyID")
            Fyear = dt.Rows(0)("FiscalYear")
            Fmonth = dt.Rows(0)("FiscalMonth")
        Else
            CampID = ""
            Fyear = ""
            Fmonth = ""
        End If
        dt = Nothing

        ' All three key parts must match. When the lookup found nothing, the empty fields fail the
        ' test, so the insert procedure is chosen. For example, with periods 1 to 3 saved, period
        ' 3 updates and period 4 inserts.
        If CampID = gCompanyID And Fyear = gCurrentYear And Fmonth = inForm.cmbPeriod.SelectedValue Then
            prStoreProcedureName = "Finproc_Trx_ReinvestmentAllowance_DeductibleUpdate"
        Else
            prStoreProcedureName = "Finproc_Trx_ReinvestmentAllowance_DeductibleInsert"
        End If

        prmCompanyID = New Data.SqlClient.SqlParameter("@CompanyID", SqlDbType.NVarChar, 20)
        Dim prmFiscalYear As New Data.SqlClient.SqlParameter("@FiscalYear", SqlDbType.NVarChar, 20)
        Dim prmFiscalMonth As New Data.SqlClient.SqlParameter("@FiscalMonth", SqlDbType.Int)
        ' The amount parameters are declared NVarChar(20). They carry whatever IsDBNumberNull
        ' returns for each text box.
        Dim prmHistoricalAdjustment As New SqlClient.SqlParameter("@HistoricalAdjustment", SqlDbType.NVarChar, 20)
        Dim prmCurrentYear As New Data.SqlClient.SqlParameter("@CurrentYear", SqlDbType.NVarChar, 20)
        Dim prmAmountForfeithed As New Data.SqlClient.SqlParameter("@AmountForfeithed", SqlDbType.NVarChar, 20)
        Dim prmOtherAdjustment As New Data.SqlClient.SqlParameter("@OtherAdjustment", SqlDbType.NVarChar, 20)
        Dim prmUtilised As New Data.SqlClient.SqlParameter("@Utilised", SqlDbType.NVarChar, 20)
        Dim prmDescription As New Data.SqlClient.SqlParameter("@Description", SqlDbType.NVarChar, 100)

        prmCompanyID.Value = gCompanyID
        prmFiscalYear.Value = gCurrentYear
        prmFiscalMonth.Value = inForm.cmbPeriod.SelectedValue
        prmHistoricalAdjustment.Value = IsDBNumberNull(inForm.txtHistoricalAdj.Text)
        prmCurrentYear.Value = IsDBNumberNull(inForm.txtCurrentYear.Text)
        prmAmountForfeithed.Value = IsDBNumberNull(inForm.txtForfeithed.Text)
        prmOtherAdjustment.Value = IsDBNumberNull(inForm.txtOthers.Text)
        prmUtilised.Value = IsDBNumberNull(inForm.txtUtilised.Text)
        prmDescription.Value = inForm.txtRemarks.Text
        gf_ExecuteStoredProcedure(CommandType.StoredProcedure, prStoreProcedureName, prmCompanyID, prmFiscalYear, prmFiscalMonth, prmHistoricalAdjustment, prmCurrentYear, prmAmountForfeithed, prmOtherAdjustment, prmUtilised, prmDescription, Nothing)
    End Function

    ''' <summary>
    ''' Removes the record for the company, gCurrentYear (the year the save writes to) and the
    ''' selected period.
    ''' </summary>
    Public Overloads Function gf_DeleteRecord(ByRef inForm As Trx_ReinvestmentAllowance_Deductible)
        Dim prmCompanyID As New Data.SqlClient.SqlParameter("@CompanyID", SqlDbType.NVarChar, 20)
        Dim prmFiscalYear As New Data.SqlClient.SqlParameter("@FiscalYear", SqlDbType.NVarChar, 20)
        Dim prmFiscalMonth As New Data.SqlClient.SqlParameter("@FiscalMonth", SqlDbType.Int)
        Dim prStoreProcedureName As String
        prStoreProcedureName = "Finproc_Trx_ReinvestmentAllowance_DeductibleDelete"
        prmCompanyID.Value = gCompanyID
        prmFiscalYear.Value = gCurrentYear
        prmFiscalMonth.Value = inForm.cmbPeriod.SelectedValue
        gf_ExecuteStoredProcedure(CommandType.StoredProcedure, prStoreProcedureName, prmCompanyID, prmFiscalYear, prmFiscalMonth)
    End Function

    ''' <summary>
    ''' Runs the computation procedure for the company, year and period. Its two float output
    ''' parameters supply statutory income and balance brought forward.
    ''' </summary>
    Private Function RetrieveBF(ByRef inform As Trx_ReinvestmentAllowance_Deductible, ByRef sFiscalMonth As String)
        Dim paCompanyID As SqlParameter
        Dim paFinancialYear As SqlParameter
        Dim paFinancialMonth As SqlParameter
        Dim paStatutoryIncome As SqlParameter
        Dim paBalanceBF As SqlParameter
        Dim prStoredProcedureName As String
        Try
            paCompanyID = New SqlClient.SqlParameter("@sCompanyID", SqlDbType.NVarChar, 20)
            paFinancialYear = New SqlClient.SqlParameter("@sYear", SqlDbType.NVarChar, 20)
            paFinancialMonth = New SqlClient.SqlParameter("@sPeriod", SqlDbType.NVarChar, 20)
            paStatutoryIncome = New SqlClient.SqlParameter("@nStatutoryIncome", SqlDbType.Float)
            paBalanceBF = New SqlClient.SqlParameter("@nBalanceBF ", SqlDbType.Float)

            prStoredProcedureName = "Finproc_Trx_ReinvestmentAllowance_Deductible_Computation"

            paCompanyID.Value = gCompanyID
            paFinancialYear.Value = gCurrentYear
            paFinancialMonth.Value = sFiscalMonth
            paStatutoryIncome.Direction = ParameterDirection.Output
            paBalanceBF.Direction = ParameterDirection.Output
            gf_ExecuteStoredProcedure(CommandType.StoredProcedure, prStoredProcedureName, paCompanyID, paFinancialYear, paFinancialMonth, paStatutoryIncome, paBalanceBF)

            ' Output values can be read only after the procedure call returns.
            inform.txtStatutoryIncome.Text = paStatutoryIncome.Value
            inform.txtBalBF.Text = paBalanceBF.Value

        Catch ex As Exception
            gclsError.gf_ErrorHandler(ex, True)
        End Try
    End Function

    ''' <summary>
    ''' Sums each amount column over the year's periods strictly before sFiscalMonth. For period 3,
    ''' that covers periods 1 and 2.
    ''' </summary>
    Private Function RetrieveSum(ByRef inForm As Trx_ReinvestmentAllowance_Deductible, ByRef sFiscalMonth As String) As Boolean
        Dim ds As DataSet
        Try
            ' ISNULL turns the sums into 0 when no earlier rows exist, as for the first period.
            ' The aggregate without GROUP BY returns a single row.
            ds = gf_ExecuteDataset("Select " & _
                                    "ISNULL(SUM(HistoricalAdjustment),0) AS HistoricalAdjustment, " & _
                                    "ISNULL(SUM(CurrentYear),0) AS CurrentYear ," & _
                                    "ISNULL(SUM(AmountForfeithed),0) AS AmountForfeithed,  " & _
                                    "ISNULL(SUM(OtherAdjustment),0) AS OtherAdjustment," & _
                                    "ISNULL(SUM(Utilised),0) AS Utilised From Trx_ReinvestmentAllowance_Deductible Where CompanyID ='" & gCompanyID & "' AND FiscalYear = '" & gCurrentYear & "' AND CAST(FiscalMonth as int) < '" & sFiscalMonth & "'")

            Dim dt As DataTable
            dt = ds.Tables(0)

            If dt.Rows.Count > 0 Then
                inForm.txtBFCurrentYear.Text = dt.Rows(0)("CurrentYear")
                inForm.txtBFForfeithed.Text = dt.Rows(0)("AmountForfeithed")
                inForm.txtBFOthers.Text = dt.Rows(0)("OtherAdjustment")
                inForm.txtBFUtilised.Text = dt.Rows(0)("Utilised")
            End If
            dt = Nothing
            CalculateGrandTotal(inForm)
        Catch ex As Exception
            gclsError.gf_ErrorHandler(ex, True)
        End Try
    End Function

    ''' <summary>
    ''' Resets the brought-forward, total and current-period boxes to "0". Balance brought forward,
    ''' statutory income and remarks are left for other steps to set.
    ''' </summary>
    Private Function InitializeBFValue(ByRef inform As Trx_ReinvestmentAllowance_Deductible)
        inform.txtBFCurrentYear.Text = "0"
        inform.txtBFForfeithed.Text = "0"
        inform.txtBFOthers.Text = "0"
        inform.txtBFUtilised.Text = "0"
        inform.txtTotCurrentYear.Text = "0"
        inform.txtTotForfeithed.Text = "0"
        inform.txtTotOthers.Text = "0"
        inform.txtTotUtilised.Text = "0"
        inform.txtCurrentYear.Text = "0"
        inform.txtForfeithed.Text = "0"
        inform.txtOthers.Text = "0"
        inform.txtUtilised.Text = "0"
        inform.txtHistoricalAdj.Text = "0"

    End Function

    ''' <summary>
    ''' Derives all totals from the text boxes. The four Tot boxes must be computed before
    ''' txtGrpAmt2 and txtGrpAmt3 read them.
    ''' </summary>
    Private Sub CalculateGrandTotal(ByRef inform As Trx_ReinvestmentAllowance_Deductible)
        inform.txtTotCurrentYear.Text = CDbl(inform.txtBFCurrentYear.Text) + CDbl(inform.txtCurrentYear.Text)
        inform.txtTotForfeithed.Text = CDbl(inform.txtBFForfeithed.Text) + CDbl(inform.txtForfeithed.Text)
        inform.txtTotOthers.Text = CDbl(inform.txtBFOthers.Text) + CDbl(inform.txtOthers.Text)
        inform.txtTotUtilised.Text = CDbl(inform.txtBFUtilised.Text) + CDbl(inform.txtUtilised.Text)
        ' Worked example: historical adjustment 100 and balance brought forward 2000 give
        ' txtGrpAmt1 = 2100.
        inform.txtGrpAmt1.Text = CDbl(inform.txtHistoricalAdj.Text) + CDbl(inform.txtBalBF.Text)
        ' Example: total current 1500 (1000 brought forward + 500 this period), total others 200
        ' and total forfeited 300 give 1500 + 200 - 300 = 1400.
        inform.txtGrpAmt2.Text = CDbl(inform.txtTotCurrentYear.Text) + CDbl(inform.txtTotOthers.Text) - CDbl(inform.txtTotForfeithed.Text)
        ' Continuing the example: 2100 + 1400 - total utilised 600 gives 2900.
        inform.txtGrpAmt3.Text = CDbl(inform.txtGrpAmt1.Text) + CDbl(inform.txtGrpAmt2.Text) - CDbl(inform.txtTotUtilised.Text)

    End Sub

    ''' <summary>
    ''' Moves the period picker to the period after the last saved one, unless the last saved period
    ''' equals the value retrieveMaxPeriod returns.
    ''' </summary>
    Private Sub retrieveNextPeriod(ByRef inform As Trx_ReinvestmentAllowance_Deductible)
        Dim ds As DataSet
        Dim sqlstr
        Dim sHistoricalMonth As String
        Dim nextPeriod As String
        Dim DBNextPeriod As String
        Dim dt As DataTable

        Try
            sHistoricalMonth = retrieveMaxPeriod("")
            sqlstr = "SELECT MAX(CAST(FiscalMonth AS int)) As MaxMonth FROM Trx_ReinvestmentAllowance_Deductible WHERE CompanyID ='" & gCompanyID & "' AND FiscalYear ='" & gCurrentYear & "'"

            ds = gf_ExecuteDataset(sqlstr)
            ' Defaults to the current selection, so it stays unchanged when the year has no saved
            ' rows and MAX returns NULL.
            nextPeriod = inform.cmbPeriod.SelectedValue
            dt = ds.Tables(0)
            If dt.Rows.Count > 0 Then
                If Not IsDBNull(dt.Rows(0)("MaxMonth")) Then
                    DBNextPeriod = dt.Rows(0)("MaxMonth")
                    ' The comparison is between strings. Example: if saved periods reach 5 and
                    ' retrieveMaxPeriod gives "12", the picker moves to 6. If the last saved
                    ' period is "12" itself, it stays on 12.
                    If DBNextPeriod <> sHistoricalMonth Then
                        nextPeriod = CInt(DBNextPeriod) + 1
                        inform.cmbPeriod.SelectedValue = nextPeriod
                    Else
                        inform.cmbPeriod.SelectedValue = DBNextPeriod
                    End If
                End If
            End If
            dt = Nothing
        Catch ex As Exception
            gclsError.gf_ErrorHandler(ex, True)
        End Try
    End Sub

    ''' <summary>
    ''' Returns how many saved rows exist for the company, current year and given period, so 0 means
    ''' the period is unsaved. With no declared return type, the count is returned as an Object, and
    ''' it stays Nothing if the query fails.
    ''' </summary>
    Public Function gf_CheckRow(ByRef inForm As Trx_ReinvestmentAllowance_Deductible, ByRef sFiscalMonth As String)
        Dim ds As DataSet
        Dim nQty As Integer
        Dim sSql As String
        Try
            sSql = "SELECT * FROM Trx_ReinvestmentAllowance_Deductible WHERE CompanyID ='" & gCompanyID & "' AND FiscalYear ='" & gCurrentYear & "' AND CAST(FiscalMonth as int)='" & sFiscalMonth & "' "
            ds = gf_ExecuteDataset(sSql)
            nQty = ds.Tables(0).Rows.Count
            gf_CheckRow = nQty
        Catch ex As Exception
            gclsError.gf_ErrorHandler(ex, False)
        End Try
    End Function

End Class
