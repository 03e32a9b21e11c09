' Loads, computes, saves and deletes investment tax allowance figures for one company, fiscal year
' and period, driving the Trx_InvestmentTaxAllowance form passed into each method.
' gf_IntializeForm fills the history grid and the year and period combos. gf_RetrieveRecord then
' runs the computation procedure for one period and writes its outputs and derived totals into the
' form's text boxes. gf_SaveRecord and gf_DeleteRecord act on whatever period cmbPeriod holds, so
' that combo is the shared state linking retrieval to saving and deleting. The company always
' comes from gCompanyID and the year from gCurrentYear; no method reads the year combo's
' selection.
Imports System.Data.SqlClient
Public Class clsInvestmentTaxAllowance
    Inherits clsData
    ''' <summary>
    ''' Set only by gf_SaveRecord, from the stored row for the selected period or to empty strings
    ''' when there is none; comparing them to the current company, year and period chooses update or
    ''' insert.
    ''' </summary>
    Public CampID As String
    Public Fyear As String
    Public Fmonth As String


    ''' <summary>
    ''' These parameterless overrides have empty bodies, so they return the default, False or
    ''' Nothing; the form-specific overloads below do the work.
    ''' </summary>
    Public Overrides Function gf_DeleteRecord() As Boolean

    End Function

    Public Overrides Function gf_IntializeForm() As Boolean

    End Function

    Public Overrides Function gf_RetrieveRecord() As System.Data.DataSet

    End Function


    Public Overrides Function gf_SaveRecord() As Boolean

    End Function

    Public Overrides Function gf_Validate() As Boolean

    End Function

    ''' <summary>
    ''' Returns True; it stays False only if an exception is caught and passed to gf_ErrorHandler.
    ''' </summary>
    Public Overloads Function gf_Validate(ByRef inForm As Trx_InvestmentTaxAllowance) As Boolean

        Try

            gf_Validate = True

        Catch ex As Exception
            gclsError.gf_ErrorHandler(ex, False)
        End Try


    End Function

    ''' <summary>
    ''' Fills the grid with the saved periods of the current year, then the year and period combos.
    ''' There is no Try block here, so a query or column-lookup failure reaches the caller.
    ''' </summary>
    Public Overloads Function gf_IntializeForm(ByRef inForm As Trx_InvestmentTaxAllowance) As Boolean

        Dim dsSet As DataSet

        ' Month 99 rows are left out of the grid, and the CAST sorts numerically, so period 10
        ' follows 9 rather than 1.
        dsSet = gf_ExecuteDataset("Select * From Trx_InvestmentTaxAllowance " & _
                                  "Where CompanyID = '" & gCompanyID & _
                                  "' AND CAST(FiscalMonth as int) <> '99' AND FiscalYear='" & gCurrentYear & "' ORDER BY CAST(FiscalMonth as int)")

        inForm.dgInvestmentTaxAllowance.DataSource = dsSet.Tables(0)
        inForm.dgInvestmentTaxAllowance.Refresh()

        ' Columns are found by name, so the SELECT * result must include each of these columns or
        ' setting the property throws.
        inForm.dgInvestmentTaxAllowance.Columns("CompanyID").Visible = False
        inForm.dgInvestmentTaxAllowance.Columns("Description").Visible = False
        inForm.dgInvestmentTaxAllowance.Columns("HistoricalAdjustment").Visible = False
        inForm.dgInvestmentTaxAllowance.Columns("OtherAdjustment").Visible = False
        inForm.dgInvestmentTaxAllowance.Columns("FiscalYear").HeaderText = "Year"
        inForm.dgInvestmentTaxAllowance.Columns("FiscalMonth").HeaderText = "Period"
        inForm.dgInvestmentTaxAllowance.Columns("CurrentYear").HeaderText = "Current ITA"
        inForm.dgInvestmentTaxAllowance.Columns("AmountForfeithed").HeaderText = "Amount Forfeithed"
        inForm.dgInvestmentTaxAllowance.Columns("Utilised").HeaderText = "ITA Utilised"
        dsSet.Dispose()


        ' The first column's name, FiscalYear, serves as both display and value member, so
        ' SelectedValue matches gCurrentYear by its stored text.
        dsSet = gf_ExecuteDataset("Select FiscalYear From M_Year Where CompanyID ='" & gCompanyID & "'")

        inForm.cmbYear.DropDownStyle = ComboBoxStyle.DropDownList
        inForm.cmbYear.DataSource = dsSet.Tables(0)
        inForm.cmbYear.DisplayMember = dsSet.Tables(0).Columns(0).ToString()
        inForm.cmbYear.ValueMember = dsSet.Tables(0).Columns(0).ToString()
        ' Nothing in this class reads cmbYear back; every later query uses gCurrentYear.
        inForm.cmbYear.SelectedValue = gCurrentYear
        dsSet.Dispose()

        ' Periods are listed for gCurrentYear only and sorted numerically, matching the grid's
        ' order.
        dsSet = gf_ExecuteDataset("Select FiscalMonth From M_Period Where CompanyID ='" & gCompanyID & "' AND FiscalYear ='" & gCurrentYear & "'Order by CAST(FiscalMonth AS int)")

        inForm.cmbPeriod.DropDownStyle = ComboBoxStyle.DropDownList
        inForm.cmbPeriod.DataSource = dsSet.Tables(0)
        inForm.cmbPeriod.DisplayMember = dsSet.Tables(0).Columns(0).ToString()
        inForm.cmbPeriod.ValueMember = dsSet.Tables(0).Columns(0).ToString()

        ' For YEAR-type transactions the period is not user-chosen: the combo is hidden and its
        ' text is set to what retrieveMaxPeriod returns, so save and delete still have a period to
        ' use.
        If gTransactionYearType = "YEAR" Then
            inForm.cmbPeriod.Visible = False
            inForm.lblPeriod.Visible = False
            inForm.cmbPeriod.Text = retrieveMaxPeriod("")
        Else
            inForm.cmbPeriod.Visible = True
            inForm.lblPeriod.Visible = True
        End If


        gclsLogin.gf_Login(inForm, "Trx_InvestmentTaxAllowance", gGroupId)

    End Function


    ''' <summary>
    ''' Runs the computation for sMonthID and fills the form. Because sMonthID is ByRef, a
    ''' "NextPeriod" call hands the period actually used back to the caller. Exceptions are caught
    ''' and passed to gf_ErrorHandler with False.
    ''' </summary>
    Public Overloads Function gf_RetrieveRecord(ByRef inForm As Trx_InvestmentTaxAllowance, ByRef sMonthID As String, Optional ByRef sRetType As String = "") As Boolean

        Try

            Dim sComputationSP As String
            Dim dParam_CompanyID As New SqlParameter("@sCompanyID", SqlDbType.NVarChar, 20)
            Dim dParam_Year As New SqlParameter("@sYear", SqlDbType.NVarChar, 20)
            Dim dParam_Month As New SqlParameter("@sPeriod", SqlDbType.NVarChar, 20)
            Dim dParam_CompAmount As New SqlParameter("@nComputedAmount", SqlDbType.Float)
            Dim dParam_BalBF As New SqlParameter("@nBalanceBF ", SqlDbType.Float)
            Dim dParam_cbfHistAdj As New SqlParameter("@cbfHistoricalAdjustment", SqlDbType.Float)
            Dim dParam_cbfCurrentYr As New SqlParameter("@cbfCurrentYear", SqlDbType.Float)
            Dim dParam_cbfOtherAdj As New SqlParameter("@cbfOtherAdjustment", SqlDbType.Float)
            Dim dParam_cbfAmtFor As New SqlParameter("@cbfAmountForfeithed", SqlDbType.Float)
            Dim dParam_cbfUtil As New SqlParameter("@cbfUtilised ", SqlDbType.Float)
            Dim dParam_HistoricalAdj As New SqlParameter("@HistoricalAdjustment", SqlDbType.Float)
            Dim dParam_CurrentYear As New SqlParameter("@CurrentYear", SqlDbType.Float)
            Dim dParam_OtherAdj As New SqlParameter("@OtherAdjustment", SqlDbType.Float)
            Dim dParam_AmtFO As New SqlParameter("@AmountForfeithed", SqlDbType.Float)
            Dim dParam_Utilised As New SqlParameter("@Utilised ", SqlDbType.Float)

            ' retrieveNextPeriod may move the combo to a new period, so sMonthID is re-read from
            ' it before the procedure runs.
            If sRetType = "NextPeriod" Then
                Me.retrieveNextPeriod(inForm)
                sMonthID = inForm.cmbPeriod.SelectedValue
            End If

            sComputationSP = "Finproc_Trx_InvestmentTaxAllowance_Computation"
            dParam_CompanyID.Value = gCompanyID
            ' The computation uses gCurrentYear, like the grid, the save and the remarks lookup
            ' further down.
            dParam_Year.Value = gCurrentYear
            dParam_Month.Value = sMonthID
            ' All twelve amount parameters are output only; the procedure receives just company,
            ' year and period.
            dParam_CompAmount.Direction = ParameterDirection.Output
            dParam_BalBF.Direction = ParameterDirection.Output
            dParam_cbfHistAdj.Direction = ParameterDirection.Output
            dParam_cbfCurrentYr.Direction = ParameterDirection.Output
            dParam_cbfOtherAdj.Direction = ParameterDirection.Output
            dParam_cbfAmtFor.Direction = ParameterDirection.Output
            dParam_cbfUtil.Direction = ParameterDirection.Output
            dParam_HistoricalAdj.Direction = ParameterDirection.Output
            dParam_CurrentYear.Direction = ParameterDirection.Output
            dParam_OtherAdj.Direction = ParameterDirection.Output
            dParam_AmtFO.Direction = ParameterDirection.Output
            dParam_Utilised.Direction = ParameterDirection.Output

            gf_ExecuteStoredProcedure(CommandType.StoredProcedure, sComputationSP, _
                                      dParam_CompanyID, _
                                      dParam_Year, _
                                      dParam_Month, _
                                      dParam_CompAmount, _
                                      dParam_BalBF, _
                                      dParam_cbfHistAdj, _
                                      dParam_cbfCurrentYr, _
                                      dParam_cbfOtherAdj, _
                                      dParam_cbfAmtFor, _
                                      dParam_cbfUtil, _
                                      dParam_HistoricalAdj, _
                                      dParam_CurrentYear, _
                                      dParam_OtherAdj, _
                                      dParam_AmtFO, _
                                      dParam_Utilised)

            ' Keeps the combo on the computed period so that a later save or delete targets the
            ' same period the text boxes show.
            inForm.cmbPeriod.SelectedValue = sMonthID
            inForm.txtStatutory.Text = dParam_CompAmount.Value
            inForm.txtBalBF.Text = dParam_BalBF.Value
            inForm.txtHistoricalAdj.Text = dParam_HistoricalAdj.Value
            inForm.txtCurrentYear.Text = dParam_CurrentYear.Value
            inForm.txtAmount.Text = dParam_AmtFO.Value
            inForm.txtOther.Text = dParam_OtherAdj.Value
            inForm.txtUtilised.Text = dParam_Utilised.Value
            inForm.txtBFCurrentYear.Text = dParam_cbfCurrentYr.Value
            inForm.txtBFAmount.Text = dParam_cbfAmtFor.Value
            inForm.txtBFOther.Text = dParam_cbfOtherAdj.Value
            inForm.txtBFUtilised.Text = dParam_cbfUtil.Value

            ' Each Tot box is brought-forward plus current: for example, BF current year 400 and
            ' current year 100 give 500.
            inForm.txtTotCurrentYear.Text = CDbl(inForm.txtBFCurrentYear.Text) + CDbl(inForm.txtCurrentYear.Text)
            inForm.txtTotAmount.Text = CDbl(inForm.txtBFAmount.Text) + CDbl(inForm.txtAmount.Text)
            inForm.txtTotOther.Text = CDbl(inForm.txtBFOther.Text) + CDbl(inForm.txtOther.Text)
            inForm.txtTotUtilised.Text = CDbl(inForm.txtBFUtilised.Text) + CDbl(inForm.txtUtilised.Text)

            ' GroupTot1 = historical adjustment + balance BF; GroupTot2 = total current year +
            ' total other − total forfeited; GroupTot3 = GroupTot1 + GroupTot2 − total utilised.
            ' For example, BF 1000 and historical 200 give 1200; 500 + 50 − 100 gives 450; with
            ' utilised 300, GroupTot3 is 1200 + 450 − 300 = 1350.
            inForm.txtGroupTot1.Text = CDbl(inForm.txtHistoricalAdj.Text) + CDbl(inForm.txtBalBF.Text)
            inForm.txtGroupTot2.Text = CDbl(inForm.txtTotCurrentYear.Text) + CDbl(inForm.txtTotOther.Text) - CDbl(inForm.txtTotAmount.Text)
            inForm.txtGroupTot3.Text = CDbl(inForm.txtGroupTot1.Text) + CDbl(inForm.txtGroupTot2.Text) - CDbl(inForm.txtTotUtilised.Text)


            Dim sSQLCmd As String
            Dim dsSet As DataSet
            Dim dtTable As DataTable

            ' The remark is stored in the Description column of the period's own row, not returned
            ' by the procedure.
            sSQLCmd = "SELECT Description FROM Trx_InvestmentTaxAllowance " & _
                        "Where CompanyID ='" & gCompanyID & _
                        "' AND FiscalYear ='" & gCurrentYear & _
                        "' AND CAST(FiscalMonth as int)='" & sMonthID & "' "

            dsSet = gf_ExecuteDataset(sSQLCmd)
            dtTable = dsSet.Tables(0)

            ' With no saved row for the period the remarks box is cleared, so a remark from a
            ' previously shown period is not carried over; with several rows the first is used.
            If dtTable.Rows.Count > 0 Then
                inForm.txtRemarks.Text = dtTable.Rows(0).Item("Description")
            Else
                inForm.txtRemarks.Text = ""
            End If

            dtTable = Nothing

        Catch ex As Exception
            gclsError.gf_ErrorHandler(ex, False)
        End Try
    End Function

    ''' <summary>
    ''' Writes the form's amounts and remarks for the period in cmbPeriod, choosing update or insert
    ''' by whether a row already exists. There is no Try block, so a failure reaches the caller; it
    ''' returns True only after the procedure call returns.
    ''' </summary>
    Public Overloads Function gf_SaveRecord(ByRef inForm As Trx_InvestmentTaxAllowance, ByRef MonthID As String) As Boolean

        Dim sStoredProcedure As String
        Dim dsSet As DataSet
        ' The month is compared after CAST to int, so the combo value must be numeric text.
        Dim sSQLCmd As String = "select CompanyID, FiscalYear, FiscalMonth from Trx_InvestmentTaxAllowance " & _
                                "Where CompanyID ='" & gCompanyID & _
                                "' AND FiscalYear ='" & gCurrentYear & _
                                "' AND CAST(FiscalMonth as int)='" & inForm.cmbPeriod.SelectedValue & "'"

        dsSet = gf_ExecuteDataset(sSQLCmd)
        Dim dtTable As DataTable = dsSet.Tables(0)

        ' When no row exists the fields become empty strings, which can never equal gCompanyID and
        ' the other values, so the insert procedure is chosen.
        If dtTable.Rows.Count > 0 Then
            CampID = dtTable.Rows(0).Item("CompanyID")
            Fyear = dtTable.Rows(0).Item("FiscalYear")
            Fmonth = dtTable.Rows(0).Item("FiscalMonth")
        Else
            CampID = ""
            Fyear = ""
            Fmonth = ""
        End If

        dtTable = Nothing

        ' All three values must match for an update; any mismatch falls through to insert.
        If CampID = gCompanyID And Fyear = gCurrentYear And Fmonth = inForm.cmbPeriod.SelectedValue Then
            sStoredProcedure = "Finproc_Trx_InvestmentTaxAllowanceUpdate"
        Else
            sStoredProcedure = "Finproc_Trx_InvestmentTaxAllowanceInsert"
        End If

        Dim dParamCompanyID As New SqlParameter("@CompanyID", SqlDbType.NVarChar, 20)
        Dim dParamFiscalYear As New SqlParameter("@FiscalYear", SqlDbType.NVarChar, 20)
        Dim dParamFiscalMonth As New SqlParameter("@FiscalMonth", SqlDbType.Int)
        Dim dParamHistoricalAdj As New SqlParameter("@HistoricalAdjustment", SqlDbType.NVarChar, 20)
        Dim dParamCurrentYear As New SqlParameter("@CurrentYear", SqlDbType.NVarChar, 20)
        Dim dParamAmountForfeithed As New SqlParameter("@AmountForfeithed", SqlDbType.NVarChar, 20)
        Dim dParamOtherAdjustment As New SqlParameter("@OtherAdjustment", SqlDbType.NVarChar, 20)
        Dim dParamUtilised As New SqlParameter("@Utilised", SqlDbType.NVarChar, 20)
        Dim dParamDescription As New SqlParameter("@Description", SqlDbType.NVarChar, 100)

        dParamCompanyID.Value = gCompanyID
        dParamFiscalYear.Value = gCurrentYear
        ' Read from the combo, not from MonthID, so the combo must already hold the intended
        ' period.
        dParamFiscalMonth.Value = inForm.cmbPeriod.SelectedValue
        ' Each amount goes through IsDBNumberNull before being sent as an NVarChar parameter.
        dParamHistoricalAdj.Value = IsDBNumberNull(inForm.txtHistoricalAdj.Text)
        dParamCurrentYear.Value = IsDBNumberNull(inForm.txtCurrentYear.Text)
        dParamAmountForfeithed.Value = IsDBNumberNull(inForm.txtAmount.Text)
        dParamOtherAdjustment.Value = IsDBNumberNull(inForm.txtOther.Text)
        dParamUtilised.Value = IsDBNumberNull(inForm.txtUtilised.Text)
        dParamDescription.Value = inForm.txtRemarks.Text

        ' The amounts come from the editable text boxes, not from the computed totals.
        gf_ExecuteStoredProcedure(CommandType.StoredProcedure, sStoredProcedure, _
                                  dParamCompanyID, _
                                  dParamFiscalYear, _
                                  dParamFiscalMonth, _
                                  dParamHistoricalAdj, _
                                  dParamCurrentYear, _
                                  dParamAmountForfeithed, _
                                  dParamOtherAdjustment, _
                                  dParamUtilised, _
                                  dParamDescription, _
                                  Nothing)
        gf_SaveRecord = True

    End Function

    ''' <summary>
    ''' Removes the row for the company, gCurrentYear and the period currently in cmbPeriod; the
    ''' combo must be on the intended period before calling.
    ''' </summary>
    Public Overloads Function gf_DeleteRecord(ByRef inForm As Trx_InvestmentTaxAllowance)

        'Function to delete record from the database

        Dim sStoredProcedure As String
        Dim dParamCompanyID As New SqlParameter("@CompanyID", SqlDbType.NVarChar, 20)
        Dim dParamFiscalYear As New SqlParameter("@FiscalYear", SqlDbType.NVarChar, 20)
        Dim dParamFiscalMonth As New SqlParameter("@FiscalMonth", SqlDbType.Int)

        sStoredProcedure = "Finproc_Trx_InvestmentTaxAllowanceDelete"
        dParamCompanyID.Value = gCompanyID
        ' Delete uses gCurrentYear, the same year that save writes to and the grid lists.
        dParamFiscalYear.Value = gCurrentYear
        dParamFiscalMonth.Value = inForm.cmbPeriod.SelectedValue

        gf_ExecuteStoredProcedure(CommandType.StoredProcedure, sStoredProcedure, _
                                  dParamCompanyID, _
                                  dParamFiscalYear, _
                                  dParamFiscalMonth)
    End Function

    ''' <summary>
    ''' Moves cmbPeriod to the period after the highest saved one, unless the highest saved period
    ''' already equals retrieveMaxPeriod's value, in which case it stays on that period. Errors are
    ''' passed to gf_ErrorHandler with True.
    ''' </summary>
    Private Sub retrieveNextPeriod(ByRef inform As Trx_InvestmentTaxAllowance)

        Try

            Dim dsSet As DataSet
            Dim sCompPeriod As String = retrieveMaxPeriod("")
            Dim sDBPeriod As String
            Dim sCommand
            Dim dtTable As DataTable
            Dim sPeriodToUse As String

            ' An aggregate with no GROUP BY returns exactly one row, whose MaxMonth is NULL when
            ' the year has no saved rows; in that case the combo is left unchanged.
            sCommand = "select MAX(CAST(FiscalMonth AS int)) As MaxMonth FROM Trx_InvestmentTaxAllowance" & _
                        " WHERE CompanyID ='" & gCompanyID & "' AND FiscalYear ='" & gCurrentYear & "'"

            dsSet = gf_ExecuteDataset(sCommand)

            sPeriodToUse = inform.cmbPeriod.SelectedValue

            dtTable = dsSet.Tables(0)
            If dtTable.Rows.Count > 0 Then
                If Not IsDBNull(dtTable.Rows(0).Item("MaxMonth")) Then
                    sDBPeriod = dtTable.Rows(0).Item("MaxMonth")

                    ' The values are compared as text: if the saved maximum is 3 and the maximum
                    ' period is "12", the combo moves to "4"; if the saved maximum is already 12,
                    ' it stays on "12".
                    If sDBPeriod <> sCompPeriod Then
                        sPeriodToUse = CStr(CInt(sDBPeriod) + 1)
                        inform.cmbPeriod.SelectedValue = sPeriodToUse
                    Else
                        inform.cmbPeriod.SelectedValue = sDBPeriod
                    End If
                End If
            End If
            dtTable = Nothing

        Catch ex As Exception
            gclsError.gf_ErrorHandler(ex, True)
        End Try


    End Sub

    ''' <summary>
    ''' Returns how many stored rows match the company, gCurrentYear and sMonthID, so a result above
    ''' zero means the period has already been saved. On an error the exception is passed to
    ''' gf_ErrorHandler and the result is Nothing.
    ''' </summary>
    Public Function gf_CheckRow(ByRef inForm As Trx_InvestmentTaxAllowance, ByRef sMonthID As String)
        Dim SrowCount As Integer
        Dim dsSet As DataSet
        Dim sSQLCmd As String

        Try
            sSQLCmd = "SELECT * FROM Trx_InvestmentTaxAllowance " & _
                        "Where CompanyID ='" & gCompanyID & _
                        "' AND FiscalYear ='" & gCurrentYear & _
                        "' AND CAST(FiscalMonth as int)='" & sMonthID & "' "

            dsSet = gf_ExecuteDataset(sSQLCmd)
            SrowCount = dsSet.Tables(0).Rows.Count
            gf_CheckRow = SrowCount
        Catch ex As Exception
            gclsError.gf_ErrorHandler(ex, False)
        End Try
    End Function

End Class
