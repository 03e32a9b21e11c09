' Loads, computes, saves and deletes one form's per-period figures for the logged-in company and
' current fiscal year. gf_IntializeForm fills the grid of saved periods and the period and year
' lists. gf_RetrieveRecord runs a computation procedure, copies its output parameters into the
' form and derives the totals from those boxes. gf_SaveRecord and gf_DeleteRecord act on the
' period selected in cmbPeriod. Every query filters on gCompanyID and, apart from the year list,
' on gCurrentYear, with text values passed through SqlText before being concatenated into the SQL.
Imports System.Data.SqlClient

Public Class clsIndustrialAdjustmentAllowanceDeductible
    Inherits clsData

#Region "Declaration"
    ''' <summary>
    ''' Set only by gf_SaveRecord from the existing-row lookup and read right after it to choose
    ''' Update or Insert. They are cleared before each lookup.
    ''' </summary>
    Public CampID, Fyear, Fmonth As String
#End Region

#Region "Class Constructor"

#End Region

#Region "Class Destructor"

#End Region

#Region "Implemented Functions"
    ''' <summary>
    ''' These parameterless overrides have no body, so each returns the default False; the overloads
    ''' taking the form below do the actual work.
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
#End Region

#Region "Overload Functions"
    ''' <summary>
    ''' Nothing is checked here, so it returns True for any form.
    ''' </summary>
    Public Overloads Function gf_Validate(ByRef inForm As Trx_IndustrialAdjustmentAllowance_Deductible) As Boolean
        Try

            Return True
        Catch ex As Exception
            gclsError.gf_ErrorHandler(ex, False)
        End Try
    End Function

    ''' <summary>
    ''' Has no Return statement, so it returns False even when every step succeeds; exceptions are
    ''' not caught here and reach the caller.
    ''' </summary>
    Public Overloads Function gf_IntializeForm(ByRef inForm As Trx_IndustrialAdjustmentAllowance_Deductible) As Boolean
        Dim dsPeriod As DataSet

        ' Period 99 rows are left out of the grid, and casting FiscalMonth to int sorts months
        ' numerically, so stored "1", "10", "2" list as 1, 2, 10 rather than in text order.
        dsPeriod = gf_ExecuteDataset("Select * From Trx_IndustrialAdjustmentAllowance_Deductible" _
                                   & " Where CompanyID = '" & SqlText(gCompanyID) & "'" _
                                   & " AND CAST(FiscalMonth as int)<> '99'" _
                                   & " AND FiscalYear='" & SqlText(gCurrentYear) & "'" _
                                   & " ORDER BY CAST(FiscalMonth as int)")
        inForm.dgInAdjAllow.DataSource = dsPeriod.Tables(0)
        inForm.dgInAdjAllow.Refresh()
        inForm.dgInAdjAllow.Columns("CompanyID").Visible = False
        inForm.dgInAdjAllow.Columns("Description").Visible = False
        inForm.dgInAdjAllow.Columns("HistoricalAdjustment").Visible = False
        inForm.dgInAdjAllow.Columns("OtherAdjustment").Visible = False
        inForm.dgInAdjAllow.Columns("FiscalYear").HeaderText = "Year"
        inForm.dgInAdjAllow.Columns("FiscalMonth").HeaderText = "Period"
        inForm.dgInAdjAllow.Columns("CurrentYear").HeaderText = "Current IAA"
        inForm.dgInAdjAllow.Columns("AmountForfeithed").HeaderText = "Amount Forfeithed"
        inForm.dgInAdjAllow.Columns("Utilised").HeaderText = "IAA Utilised"
        inForm.dgInAdjAllow.Columns("OtherAdjustment").HeaderText = "Other Adjustment"
        ' Disposing the DataSet does not remove the table the grid is bound to, so the variable
        ' can be reused for the next query.
        dsPeriod.Dispose()

        dsPeriod = gf_ExecuteDataset("Select FiscalMonth From M_Period Where CompanyID ='" & SqlText(gCompanyID) _
                                    & "' AND FiscalYear ='" & SqlText(gCurrentYear) & "'" _
                                    & "Order by CAST(FiscalMonth AS int)")
        inForm.cmbPeriod.DropDownStyle = ComboBoxStyle.DropDownList
        inForm.cmbPeriod.DataSource = dsPeriod.Tables(0)
        inForm.cmbPeriod.DisplayMember = dsPeriod.Tables(0).Columns(0).ToString
        inForm.cmbPeriod.ValueMember = dsPeriod.Tables(0).Columns(0).ToString
        ' In YEAR mode the period picker is hidden but still set, by text, to the value from
        ' retrieveMaxPeriod, because save, delete and next-period logic all read
        ' cmbPeriod.SelectedValue.
        If gTransactionYearType = "YEAR" Then
            inForm.cmbPeriod.Visible = False
            inForm.lblPeriod.Visible = False
            inForm.cmbPeriod.Text = retrieveMaxPeriod("")
        Else
            inForm.cmbPeriod.Visible = True
            inForm.lblPeriod.Visible = True
        End If
        dsPeriod.Dispose()

        dsPeriod = gf_ExecuteDataset("Select FiscalYear From M_Year Where CompanyID ='" & SqlText(gCompanyID) & "'")
        inForm.cmbYear.DropDownStyle = ComboBoxStyle.DropDownList
        inForm.cmbYear.DataSource = dsPeriod.Tables(0)
        inForm.cmbYear.DisplayMember = dsPeriod.Tables(0).Columns(0).ToString
        inForm.cmbYear.ValueMember = dsPeriod.Tables(0).Columns(0).ToString
        ' Only the display is set here; the computation, save and delete all use gCurrentYear and
        ' never read cmbYear back.
        inForm.cmbYear.SelectedValue = gCurrentYear
        gclsLogin.gf_Login(inForm, "Trx_IndustrialAdjustmentAllowance_Deductible", gGroupId)

    End Function
    ''' <summary>
    ''' sMonthID is ByRef because in "NextPeriod" mode it is overwritten with the period
    ''' retrieveNextPeriod selected, so the caller learns which period was loaded. The function has
    ''' no Return, so it yields False; errors are reported through gf_ErrorHandler and not rethrown.
    ''' </summary>
    Public Overloads Function gf_RetrieveRecord(ByRef inForm As Trx_IndustrialAdjustmentAllowance_Deductible, ByRef sMonthID As String, Optional ByVal sRetType As String = "") As Boolean
        Dim dsPeriod As DataSet
        Dim pCompanyID, pYear, pPeriod As SqlParameter
        Dim pNetAdjIncome, pCapitalAllowance, pIBAUtilised, pIAAUtilised, pStatutoryIncome As SqlParameter
        Dim pBalBF, pcbfHistoricalAdjustment, pcbfCurrentYear, pcbfOtherAdjustment, pcbfAmountForfeithed, pcbfUtilised As SqlParameter
        Dim pHistoricalAdjustment, pCurrentYear, pOtherAdjustment, pAmountForfeithed, pUtilised As SqlParameter
        Dim strStoredProcName, sSQL As String

        Try

            ' Three text inputs identify the row; all the Float parameters after them are outputs
            ' that the procedure fills.
            pCompanyID = New SqlParameter("@sCompanyID", SqlDbType.NVarChar, 20)
            pYear = New SqlParameter("@sYear", SqlDbType.NVarChar, 20)
            pPeriod = New SqlParameter("@sPeriod", SqlDbType.NVarChar, 20)

            pNetAdjIncome = New SqlParameter("@nNetAdjIncome", SqlDbType.Float)
            pCapitalAllowance = New SqlParameter("@nCapitalAllowance", SqlDbType.Float)
            pIBAUtilised = New SqlParameter("@nIBAUtilised", SqlDbType.Float)
            pIAAUtilised = New SqlParameter("@nIAAUtilised", SqlDbType.Float)
            pStatutoryIncome = New SqlParameter("@nStatutoryIncome", SqlDbType.Float)

            pBalBF = New SqlParameter("@nBalanceBF ", SqlDbType.Float)
            pcbfHistoricalAdjustment = New SqlParameter("@cbfHistoricalAdjustment", SqlDbType.Float)
            pcbfCurrentYear = New SqlParameter("@cbfCurrentYear", SqlDbType.Float)
            pcbfOtherAdjustment = New SqlParameter("@cbfOtherAdjustment", SqlDbType.Float)
            pcbfAmountForfeithed = New SqlParameter("@cbfAmountForfeithed", SqlDbType.Float)
            pcbfUtilised = New SqlParameter("@cbfUtilised ", SqlDbType.Float)
            pHistoricalAdjustment = New SqlParameter("@HistoricalAdjustment", SqlDbType.Float)
            pCurrentYear = New SqlParameter("@CurrentYear", SqlDbType.Float)
            pOtherAdjustment = New SqlParameter("@OtherAdjustment", SqlDbType.Float)
            pAmountForfeithed = New SqlParameter("@AmountForfeithed", SqlDbType.Float)
            pUtilised = New SqlParameter("@Utilised ", SqlDbType.Float)

            ' The next period has to be chosen before pPeriod is set below, since pPeriod takes
            ' its value from sMonthID.
            If sRetType = "NextPeriod" Then
                retrieveNextPeriod(inForm)
                sMonthID = inForm.cmbPeriod.SelectedValue
            End If
            strStoredProcName = "Finproc_Trx_IndustrialAdjustmentAllowance_Deductible_Computation"
            pCompanyID.Value = gCompanyID
            ' The computation uses gCurrentYear, like the grid, the save and the remarks lookup.
            pYear.Value = gCurrentYear
            pPeriod.Value = sMonthID

            pNetAdjIncome.Direction = ParameterDirection.Output
            pCapitalAllowance.Direction = ParameterDirection.Output
            pIBAUtilised.Direction = ParameterDirection.Output
            pIAAUtilised.Direction = ParameterDirection.Output
            pStatutoryIncome.Direction = ParameterDirection.Output

            pBalBF.Direction = ParameterDirection.Output
            pcbfHistoricalAdjustment.Direction = ParameterDirection.Output
            pcbfCurrentYear.Direction = ParameterDirection.Output
            pcbfOtherAdjustment.Direction = ParameterDirection.Output
            pcbfAmountForfeithed.Direction = ParameterDirection.Output
            pcbfUtilised.Direction = ParameterDirection.Output
            pHistoricalAdjustment.Direction = ParameterDirection.Output
            pCurrentYear.Direction = ParameterDirection.Output
            pOtherAdjustment.Direction = ParameterDirection.Output
            pAmountForfeithed.Direction = ParameterDirection.Output
            pUtilised.Direction = ParameterDirection.Output

            gf_ExecuteStoredProcedure(CommandType.StoredProcedure, strStoredProcName, pCompanyID, pYear, pPeriod, _
             pNetAdjIncome, pCapitalAllowance, pIBAUtilised, pIAAUtilised, pStatutoryIncome, _
             pBalBF, pcbfHistoricalAdjustment, pcbfCurrentYear, pcbfOtherAdjustment, pcbfAmountForfeithed, pcbfUtilised, _
             pHistoricalAdjustment, pCurrentYear, pOtherAdjustment, pAmountForfeithed, pUtilised)
            ' Zeroing comes after the procedure call and before the copies, so boxes the procedure
            ' does not feed, such as txtCAUtilised and txtTotal, show 0 rather than values left
            ' over from an earlier period.
            InitializeValue(inForm)
            ' Reselecting the period keeps the combo in step with the period whose figures are
            ' about to be shown.
            inForm.cmbPeriod.SelectedValue = sMonthID
            ' An output that comes back as DBNull cannot convert to text; the resulting exception
            ' jumps to the Catch, leaving the rest of the boxes at the zeros set above.
            inForm.txtNetAdjIncome.Text = pNetAdjIncome.Value
            inForm.txtBalBF.Text = pBalBF.Value
            inForm.txtHistoricalAdj.Text = pHistoricalAdjustment.Value
            inForm.txtCurrentYear.Text = pCurrentYear.Value
            inForm.txtAmt.Text = pAmountForfeithed.Value
            inForm.txtOthers.Text = pOtherAdjustment.Value
            inForm.txtUtilised.Text = pUtilised.Value

            inForm.txtBFCurrentYear.Text = pcbfCurrentYear.Value
            inForm.txtBFAmt.Text = pcbfAmountForfeithed.Value
            inForm.txtBFOthers.Text = pcbfOtherAdjustment.Value
            inForm.txtBFUtilised.Text = pcbfUtilised.Value
            ' Each total adds the brought-forward column to the current-period column, parsed back
            ' from the boxes just filled; for example, a brought-forward 1000 and a current 250
            ' give 1250.
            inForm.txtTotCurrentYear.Text = CDbl(inForm.txtBFCurrentYear.Text) + CDbl(inForm.txtCurrentYear.Text)
            inForm.txtTotAmt.Text = CDbl(inForm.txtBFAmt.Text) + CDbl(inForm.txtAmt.Text)
            inForm.txtTotOthers.Text = CDbl(inForm.txtBFOthers.Text) + CDbl(inForm.txtOthers.Text)
            inForm.txtTotUtilised.Text = CDbl(inForm.txtBFUtilised.Text) + CDbl(inForm.txtUtilised.Text)
            ' Filtered on gCurrentYear, the same year the computation used.
            sSQL = "SELECT Description FROM Trx_IndustrialAdjustmentAllowance_Deductible" _
                 & " Where CompanyID ='" & SqlText(gCompanyID) & "'" _
                 & " AND FiscalYear ='" & SqlText(gCurrentYear) & "'" _
                 & " AND CAST(FiscalMonth as int)='" & SqlText(sMonthID) & "' "
            ' Remarks come from the saved row for this period, if any; a period with no saved row
            ' gets an empty remarks box.
            dsPeriod = gf_ExecuteDataset(sSQL)
            With dsPeriod.Tables(0)
                If .Rows.Count > 0 Then
                    inForm.txtRemarks.Text = .Rows(0).Item("Description")
                Else
                    inForm.txtRemarks.Text = ""
                End If
            End With

            ' The three group totals must run in this order, because each reads the boxes written
            ' before it. With BalBF 500 and HistoricalAdj 100, total 1 is 600.
            inForm.txtGroupTotal1.Text = CDbl(inForm.txtBalBF.Text) + CDbl(inForm.txtHistoricalAdj.Text)

            ' Continuing the example, TotCurrentYear 1250 plus TotOthers 50 minus TotAmt 200 gives
            ' 1100.
            inForm.txtGroupTotal2.Text = _
            CDbl(inForm.txtTotCurrentYear.Text) _
             + CDbl(inForm.txtTotOthers.Text) _
             - CDbl(inForm.txtTotAmt.Text)

            ' Continuing the example, 600 + 1100 − TotUtilised 300 gives 1400.
            inForm.txtGroupTotal3.Text = CDbl(inForm.txtGroupTotal1.Text) + CDbl(inForm.txtGroupTotal2.Text) - CDbl(inForm.txtTotUtilised.Text)

        Catch ex As Exception
            gclsError.gf_ErrorHandler(ex, False)
        End Try
    End Function
    ''' <summary>
    ''' The period written is cmbPeriod.SelectedValue. There is no Try here, so a failed lookup or
    ''' procedure call reaches the caller instead of returning False.
    ''' </summary>
    Public Overloads Function gf_SaveRecord(ByRef inForm As Trx_IndustrialAdjustmentAllowance_Deductible, ByRef MonthID As String) As Boolean
        Dim pCompanyID, pYear, pPeriod As SqlParameter
        Dim pHistoricalAdjustment, pCurrentYear, pOtherAdjustment, pAmountForfeithed, pUtilised, pDescription As SqlParameter
        Dim strStoredProcName, sSQL As String
        Dim dsTransact As DataSet
        Dim dTransact As DataTable


        pCompanyID = New SqlParameter("@CompanyID", SqlDbType.NVarChar, 20)
        pYear = New SqlParameter("@FiscalYear", SqlDbType.NVarChar, 20)
        ' The period goes as an Int, while the amounts go as NVarChar(20) values prepared by
        ' IsDBNumberNull.
        pPeriod = New SqlParameter("@FiscalMonth", SqlDbType.Int)
        pHistoricalAdjustment = New SqlParameter("@HistoricalAdjustment", SqlDbType.NVarChar, 20)
        pCurrentYear = New SqlParameter("@CurrentYear", SqlDbType.NVarChar, 20)
        pAmountForfeithed = New SqlParameter("@AmountForfeithed", SqlDbType.NVarChar, 20)
        pOtherAdjustment = New SqlParameter("@OtherAdjustment", SqlDbType.NVarChar, 20)
        pUtilised = New SqlParameter("@Utilised", SqlDbType.NVarChar, 20)
        pDescription = New SqlParameter("@Description", SqlDbType.NVarChar, 100)

        ' The CAST lets stored month text match the selected value numerically.
        sSQL = "select CompanyID, FiscalYear, FiscalMonth from Trx_IndustrialAdjustmentAllowance_Deductible" _
             & " Where CompanyID ='" & SqlText(gCompanyID) & "'" _
             & " AND FiscalYear ='" & SqlText(gCurrentYear) & "'" _
             & " AND CAST(FiscalMonth as int)='" & SqlText(inForm.cmbPeriod.SelectedValue) & "'"
        dsTransact = gf_ExecuteDataset(sSQL)
        dTransact = dsTransact.Tables(0)
        CampID = Nothing
        Fyear = Nothing
        Fmonth = Nothing
        With dTransact
            If .Rows.Count > 0 Then
                CampID = .Rows(0).Item("CompanyID")
                Fyear = .Rows(0).Item("FiscalYear")
                Fmonth = .Rows(0).Item("FiscalMonth")
            End If
        End With
        dTransact = Nothing

        ' Update is chosen only when the looked-up row's values equal the current company, year
        ' and selected period; when no row was found, the fields stay Nothing and Insert is used.
        If CampID = gCompanyID And Fyear = gCurrentYear And Fmonth = inForm.cmbPeriod.SelectedValue Then
            strStoredProcName = "Finproc_Trx_IndustrialAdjustmentAllowance_DeductibleUpdate"
        Else
            strStoredProcName = "Finproc_Trx_IndustrialAdjustmentAllowance_DeductibleInsert"
        End If

        pCompanyID.Value = gCompanyID
        pYear.Value = gCurrentYear
        pPeriod.Value = inForm.cmbPeriod.SelectedValue
        pHistoricalAdjustment.Value = IsDBNumberNull(inForm.txtHistoricalAdj.Text)
        pCurrentYear.Value = IsDBNumberNull(inForm.txtCurrentYear.Text)
        pAmountForfeithed.Value = IsDBNumberNull(inForm.txtAmt.Text)
        pOtherAdjustment.Value = IsDBNumberNull(inForm.txtOthers.Text)
        pUtilised.Value = IsDBNumberNull(inForm.txtUtilised.Text)
        ' The remarks text is sent as it is, without the number conversion applied to the amount
        ' boxes.
        pDescription.Value = inForm.txtRemarks.Text

        gf_ExecuteStoredProcedure(CommandType.StoredProcedure, strStoredProcName, _
            pCompanyID, pYear, pPeriod, pHistoricalAdjustment, pCurrentYear, _
            pAmountForfeithed, pOtherAdjustment, pUtilised, pDescription, Nothing)
        ' True is reached only if both the lookup and the procedure call returned without
        ' throwing.
        gf_SaveRecord = True
    End Function
    ''' <summary>
    ''' Removes the saved row for the selected period under the current company and year. There is
    ''' no declared return type, no Return and no Try, so it yields Nothing and errors go to the
    ''' caller.
    ''' </summary>
    Public Overloads Function gf_DeleteRecord(ByRef inForm As Trx_IndustrialAdjustmentAllowance_Deductible)
        Dim pCompanyID As New SqlParameter("@CompanyID", SqlDbType.NVarChar, 20)
        Dim pYear As New SqlParameter("@FiscalYear", SqlDbType.NVarChar, 20)
        Dim pMth As New SqlParameter("@FiscalMonth", SqlDbType.Int)
        Dim strStoredProcName As String


        strStoredProcName = "Finproc_Trx_IndustrialAdjustmentAllowance_DeductibleDelete"
        pCompanyID.Value = gCompanyID
        ' Delete uses gCurrentYear, the same year gf_SaveRecord writes under.
        pYear.Value = gCurrentYear
        pMth.Value = inForm.cmbPeriod.SelectedValue

        gf_ExecuteStoredProcedure(CommandType.StoredProcedure, strStoredProcName, _
                                  pCompanyID, pYear, pMth)
    End Function
#End Region

#Region "Class Private Procedure"
    
    ''' <summary>
    ''' Sets every box that gf_RetrieveRecord writes or sums to "0", plus three boxes it never
    ''' refills, so the CDbl sums always parse a number.
    ''' </summary>
    Private Sub InitializeValue(ByRef inForm As Trx_IndustrialAdjustmentAllowance_Deductible)
        inForm.txtNetAdjIncome.Text = "0"
        inForm.txtCAUtilised.Text = "0"
        inForm.txtIBAUtilised.Text = "0"
        inForm.txtTotal.Text = "0"


        inForm.txtBalBF.Text = "0"
        inForm.txtHistoricalAdj.Text = "0"
        inForm.txtCurrentYear.Text = "0"
        inForm.txtAmt.Text = "0"
        inForm.txtOthers.Text = "0"
        inForm.txtUtilised.Text = "0"

        inForm.txtBFCurrentYear.Text = "0"
        inForm.txtBFAmt.Text = "0"
        inForm.txtBFOthers.Text = "0"
        inForm.txtBFUtilised.Text = "0"
        inForm.txtTotCurrentYear.Text = "0"
        inForm.txtTotAmt.Text = "0"
        inForm.txtTotOthers.Text = "0"
        inForm.txtTotUtilised.Text = "0"
    End Sub
    ''' <summary>
    ''' Moves cmbPeriod to the period after the highest one saved this year, stopping at the maximum
    ''' period. Example: saved up to 4 with a maximum of 12 selects 5, while saved up to 12 stays on
    ''' 12. With nothing saved, the current selection is kept.
    ''' </summary>
    Private Sub retrieveNextPeriod(ByRef inform As Trx_IndustrialAdjustmentAllowance_Deductible)
        Dim dsPeriod As DataSet
        Dim sSQL As Object
        Dim strMaxMonth, sMonth, MonthID As String
        Dim dTransact As DataTable
        Try

            strMaxMonth = retrieveMaxPeriod("")


            ' MAX with no GROUP BY always returns one row, with NULL when the year has no saved
            ' periods, which is why the DBNull check below matters more than the row count.
            sSQL = "select MAX(CAST(FiscalMonth AS int)) As MaxMonth" _
                 & " FROM Trx_IndustrialAdjustmentAllowance_Deductible" _
                 & " WHERE CompanyID ='" & SqlText(gCompanyID) & "'" _
                 & " AND FiscalYear ='" & SqlText(gCurrentYear) & "'"

            dsPeriod = gf_ExecuteDataset(sSQL)

            MonthID = inform.cmbPeriod.SelectedValue
            dTransact = dsPeriod.Tables(0)
            With dTransact
                If .Rows.Count > 0 Then
                    If IsDBNull(.Rows(0).Item("MaxMonth")) = False Then
                        sMonth = .Rows(0).Item("MaxMonth")
                        ' Both sides are month text, so the highest saved month and the maximum
                        ' period must be written the same way for the "last period reached" case
                        ' to be recognised.
                        If sMonth <> strMaxMonth Then
                            ' Adding 1 to the highest saved month picks the first period that has
                            ' not been entered yet.
                            MonthID = CInt(sMonth) + 1
                            inform.cmbPeriod.SelectedValue = MonthID
                        Else
                            inform.cmbPeriod.SelectedValue = sMonth
                        End If
                    End If
                End If
            End With
            dTransact = Nothing

        Catch ex As Exception
            ' Unlike the other handlers in this class, this one passes True to gf_ErrorHandler.
            gclsError.gf_ErrorHandler(ex, True)
        End Try
    End Sub

    ''' <summary>
    ''' Nothing or DBNull become an empty string. Other values have each single quote doubled, so
    ''' "A'B" becomes "A''B" and stays inside the quoted SQL literal it is placed in.
    ''' </summary>
    Private Function SqlText(ByVal value As Object) As String
        If value Is Nothing OrElse IsDBNull(value) Then Return ""
        Return CStr(value).Replace("'", "''")
    End Function

#End Region

#Region "Class Function"
    ''' <summary>
    ''' Returns how many saved rows exist for the current company, current year and the given month,
    ''' using the same filter as the remarks lookup in gf_RetrieveRecord. No return type is
    ''' declared, so the count comes back as Object, and after a handled error the result is
    ''' Nothing.
    ''' </summary>
    Public Function gf_CheckRow(ByRef inForm As Trx_IndustrialAdjustmentAllowance_Deductible, ByRef sMonthID As String)
        Dim dsPeriod As DataSet
        Dim sSQL As String
        Dim inRow As Integer
        Try
            sSQL = "SELECT Description FROM Trx_IndustrialAdjustmentAllowance_Deductible" _
                 & " Where CompanyID ='" & SqlText(gCompanyID) & "'" _
                 & " AND FiscalYear ='" & SqlText(gCurrentYear) & "'" _
                 & " AND CAST(FiscalMonth as int)='" & SqlText(sMonthID) & "' "
            dsPeriod = gf_ExecuteDataset(sSQL)
            ' Zero means the period has no saved row yet; no unique key is enforced here, so the
            ' count is not capped at one.
            inRow = dsPeriod.Tables(0).Rows.Count

            gf_CheckRow = inRow
        Catch ex As Exception
            gclsError.gf_ErrorHandler(ex, False)
        End Try
    End Function
#End Region

End Class
