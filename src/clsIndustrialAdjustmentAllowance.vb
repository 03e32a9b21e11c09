Option Strict Off
Option Explicit On

Imports System.Data.SqlClient
Imports FMergeUtilities


''' <summary>
''' Loads, computes, saves and deletes per-period industrial adjustment allowance rows for the
''' shared gCompanyID and gCurrentYear, and shows them on a Trx_IndustrialAdjustmentAllowance form.
''' gf_IntializeForm binds the history grid and fills the period and year dropdowns.
''' gf_RetrieveRecord then calls a computation stored procedure, clears the text boxes through
''' InitializeValue, and fills them with the procedure's outputs and with totals worked out from
''' those outputs. The selected value of cmbPeriod is the period key for saving, deleting and moving
''' to the next period. gf_SaveRecord looks up the existing row for that period, keeps its keys in
''' CampID, Fyear and Fmonth, and uses them to choose between an update procedure and an insert
''' procedure.
''' </summary>
Public Class clsIndustrialAdjustmentAllowance
    Inherits clsData

    ''' <summary>
    ''' CampID, Fyear and Fmonth hold the keys of the row found by the last gf_SaveRecord lookup, or
    ''' empty strings when no row matched; only that method sets and reads them.
    ''' </summary>
    Public CampID As String
    Public Fyear As String
    Public Fmonth As String

    ''' <summary>
    ''' These parameterless overrides have empty bodies, so each returns its type's default (False
    ''' or Nothing). The overloads that take the form do the actual work.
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
    ''' The result is set to True with no checks, so this overload reports success for any form
    ''' state.
    ''' </summary>
    Public Overloads Function gf_Validate(ByRef inForm As Trx_IndustrialAdjustmentAllowance) As Boolean
        Try
            gf_Validate = True
        Catch ex As Exception
            gclsError.gf_ErrorHandler(ex, False)
        End Try
    End Function

    Public Overloads Function gf_IntializeForm(ByRef inForm As Trx_IndustrialAdjustmentAllowance) As Boolean
        Dim dsTemp As DataSet

        ' The grid lists every saved period for the company and year except rows whose period
        ' casts to 99. Periods are cast to int so they sort numerically (2 before 10) rather than
        ' as text.
        dsTemp = clsConnection.gf_ExecuteDataset("Select * From Trx_IndustrialAdjustmentAllowance Where CompanyID = '" & gCompanyID & "' AND CAST(FiscalMonth as int)<> '99' AND FiscalYear='" & gCurrentYear & "' ORDER BY CAST(FiscalMonth as int)")

        With inForm.dgInAdjAllow
            .DataSource = dsTemp.Tables(0)
            .Refresh()

            ' These columns stay bound but are hidden. OtherAdjustment still gets a header below,
            ' which shows only if the column is made visible again.
            .Columns("CompanyID").Visible = False
            .Columns("Description").Visible = False
            .Columns("HistoricalAdjustment").Visible = False
            .Columns("OtherAdjustment").Visible = False

            .Columns("FiscalYear").HeaderText = "Year"
            .Columns("FiscalMonth").HeaderText = "Period"
            .Columns("CurrentYear").HeaderText = "Current IAA"
            .Columns("AmountForfeithed").HeaderText = "Amount Forfeithed"
            .Columns("Utilised").HeaderText = "IAA Utilised"
            .Columns("OtherAdjustment").HeaderText = "Other Adjustment"
        End With
        dsTemp.Dispose()

        ' The period dropdown uses the one returned column as both display and value, so
        ' SelectedValue is the FiscalMonth text itself.
        dsTemp = clsConnection.gf_ExecuteDataset("Select FiscalMonth From M_Period Where CompanyID ='" & gCompanyID & "' AND FiscalYear ='" & gCurrentYear & "'Order by CAST(FiscalMonth AS int)")

        With inForm.cmbPeriod
            .DropDownStyle = ComboBoxStyle.DropDownList
            .DataSource = dsTemp.Tables(0)
            .DisplayMember = dsTemp.Tables(0).Columns(0).ToString
            .ValueMember = dsTemp.Tables(0).Columns(0).ToString
            ' In YEAR mode the period selector and its label are hidden and the combo text is set
            ' from clsExtended.retrieveMaxPeriod. The later calls then work on that period without
            ' the user picking one.
            If gTransactionYearType = "YEAR" Then
                .Visible = False
                inForm.lblPeriod.Visible = False
                .Text = clsExtended.retrieveMaxPeriod("")
            Else
                .Visible = True
                inForm.lblPeriod.Visible = True
            End If
        End With
        dsTemp.Dispose()

        dsTemp = clsConnection.gf_ExecuteDataset("Select FiscalYear From M_Year Where CompanyID ='" & gCompanyID & "'")

        With inForm.cmbYear
            .DropDownStyle = ComboBoxStyle.DropDownList
            .DataSource = dsTemp.Tables(0)
            .DisplayMember = dsTemp.Tables(0).Columns(0).ToString
            .ValueMember = dsTemp.Tables(0).Columns(0).ToString
            ' Preselects the year the session is working in. Every query in this class filters by
            ' gCurrentYear, not by this combo.
            .SelectedValue = gCurrentYear
        End With

        gclsLogin.gf_Login(inForm, "Trx_IndustrialAdjustmentAllowance", gGroupId)


    End Function

    ''' <summary>
    ''' sMonthID is ByRef because the NextPeriod mode replaces it with the period that
    ''' retrieveNextPeriod picks, so the caller learns which period was loaded. Any exception is
    ''' passed to gf_ErrorHandler, and the text boxes may then be only partly filled.
    ''' </summary>
    Public Overloads Function gf_RetrieveRecord(ByRef inForm As Trx_IndustrialAdjustmentAllowance, ByRef sMonthID As String, Optional ByVal sRetType As String = "") As Boolean
        Try
            Dim dsRet As DataSet
            Dim paramComID As New SqlParameter("@sCompanyID", SqlDbType.NVarChar, 20)
            Dim paramYear As New SqlParameter("@sYear", SqlDbType.NVarChar, 20)
            Dim paramPeriod As New SqlParameter("@sPeriod", SqlDbType.NVarChar, 20)
            ' Every float parameter from here on is an output that the computation procedure
            ' fills. Only some of them are copied to the form below.
            Dim paramNetAdjIncome As New SqlParameter("@nNetAdjIncome", SqlDbType.Float)
            Dim paramCapitalAllowance As New SqlParameter("@nCapitalAllowance", SqlDbType.Float) 'retrieve value 
            Dim paramIBAUtilised As New SqlParameter("@nIBAUtilised", SqlDbType.Float)
            Dim paramIAAUtilised As New SqlParameter("@nIAAUtilised", SqlDbType.Float)
            Dim paramStatIncome As New SqlParameter("@nStatutoryIncome", SqlDbType.Float)
            Dim paramBalBF As New SqlParameter("@nBalanceBF ", SqlDbType.Float)
            Dim paramcbfHistoricalAdj As New SqlParameter("@cbfHistoricalAdjustment", SqlDbType.Float)
            Dim paramcbfCurrentYear As New SqlParameter("@cbfCurrentYear", SqlDbType.Float)
            Dim paramcbfOtherAdj As New SqlParameter("@cbfOtherAdjustment", SqlDbType.Float)
            Dim paramcbfAmtForfeithed As New SqlParameter("@cbfAmountForfeithed", SqlDbType.Float)
            Dim paramcbfUtilised As New SqlParameter("@cbfUtilised ", SqlDbType.Float)
            Dim paramHistoricalAdj As New SqlParameter("@HistoricalAdjustment", SqlDbType.Float)
            Dim paramCurrentYear As New SqlParameter("@CurrentYear", SqlDbType.Float)
            Dim paramOtherAdj As New SqlParameter("@OtherAdjustment", SqlDbType.Float)
            Dim paramAmtForfeithed As New SqlParameter("@AmountForfeithed", SqlDbType.Float)
            Dim paramUtilised As New SqlParameter("@Utilised ", SqlDbType.Float)
            Dim sProc As String
            Dim [ctype] As Int32
            Dim sSql As String
            If sRetType = "NextPeriod" Then
                retrieveNextPeriod(inForm)
                sMonthID = inForm.cmbPeriod.SelectedValue
            End If
            ' The procedure receives company, year and period as inputs and returns all of its
            ' results through the sixteen output parameters. No result set is read.
            sProc = "Finproc_Trx_IndustrialAdjustmentAllowance_Computation"
            paramComID.Value = gCompanyID
            paramYear.Value = gCurrentYear
            paramPeriod.Value = sMonthID
            paramNetAdjIncome.Direction = ParameterDirection.Output
            paramCapitalAllowance.Direction = ParameterDirection.Output
            paramIBAUtilised.Direction = ParameterDirection.Output
            paramIAAUtilised.Direction = ParameterDirection.Output
            paramStatIncome.Direction = ParameterDirection.Output
            paramBalBF.Direction = ParameterDirection.Output
            paramcbfHistoricalAdj.Direction = ParameterDirection.Output
            paramcbfCurrentYear.Direction = ParameterDirection.Output
            paramcbfOtherAdj.Direction = ParameterDirection.Output
            paramcbfAmtForfeithed.Direction = ParameterDirection.Output
            paramcbfUtilised.Direction = ParameterDirection.Output
            paramHistoricalAdj.Direction = ParameterDirection.Output
            paramCurrentYear.Direction = ParameterDirection.Output
            paramOtherAdj.Direction = ParameterDirection.Output
            paramAmtForfeithed.Direction = ParameterDirection.Output
            paramUtilised.Direction = ParameterDirection.Output

            [ctype] = CommandType.StoredProcedure


            clsConnection.gf_ExecuteStoredProcedure([ctype], sProc, paramComID, paramYear, paramPeriod, paramNetAdjIncome, paramCapitalAllowance, paramIBAUtilised, paramIAAUtilised, paramStatIncome, paramBalBF,
                                        paramcbfHistoricalAdj, paramcbfCurrentYear, paramcbfOtherAdj, paramcbfAmtForfeithed, paramcbfUtilised, paramHistoricalAdj, paramCurrentYear, paramOtherAdj, paramAmtForfeithed, paramUtilised)


            ' The fields are reset only after the procedure has run. Text boxes the outputs never
            ' touch (txtCAUtilised, txtIBAUtilised, txtTotal) therefore show 0 instead of the
            ' previous period's values.
            InitializeValue(inForm)

            ' Selects the loaded period in the combo. This matters in NextPeriod mode, where
            ' sMonthID may differ from what was selected before.
            inForm.cmbPeriod.SelectedValue = sMonthID

            inForm.txtNetAdjIncome.Text = paramNetAdjIncome.Value
            inForm.txtBalBF.Text = paramBalBF.Value
            inForm.txtHistoricalAdj.Text = paramHistoricalAdj.Value
            inForm.txtCurrentYear.Text = paramCurrentYear.Value
            inForm.txtAmt.Text = paramAmtForfeithed.Value
            inForm.txtOthers.Text = paramOtherAdj.Value
            inForm.txtUtilised.Text = paramUtilised.Value
            inForm.txtBFCurrentYear.Text = paramcbfCurrentYear.Value
            inForm.txtBFAmt.Text = paramcbfAmtForfeithed.Value
            inForm.txtBFOthers.Text = paramcbfOtherAdj.Value
            inForm.txtBFUtilised.Text = paramcbfUtilised.Value

            ' Each Tot field is the brought-forward amount plus the current-period amount. For
            ' example, BF current-year 100 plus current-year 25 gives 125. These totals must exist
            ' before the group subtotals below read them.
            inForm.txtTotCurrentYear.Text = CStr(CDbl(inForm.txtBFCurrentYear.Text) + CDbl(inForm.txtCurrentYear.Text))
            inForm.txtTotAmt.Text = CStr(CDbl(inForm.txtBFAmt.Text) + CDbl(inForm.txtAmt.Text))
            inForm.txtTotOthers.Text = CStr(CDbl(inForm.txtBFOthers.Text) + CDbl(inForm.txtOthers.Text))
            inForm.txtTotUtilised.Text = CStr(CDbl(inForm.txtBFUtilised.Text) + CDbl(inForm.txtUtilised.Text))

            ' Loads the remarks saved for this period. When no row exists yet, the box is cleared
            ' so text from an earlier period does not carry over.
            sSql = "SELECT Description FROM Trx_IndustrialAdjustmentAllowance Where CompanyID ='" & gCompanyID & "' AND FiscalYear ='" & gCurrentYear & "' AND CAST(FiscalMonth as int)='" & sMonthID & "' "
            dsRet = clsConnection.gf_ExecuteDataset(sSql)

            With dsRet.Tables(0)
                If .Rows.Count > 0 Then
                    inForm.txtRemarks.Text = .Rows(0)("Description")
                Else
                    inForm.txtRemarks.Text = ""
                End If

            End With

            'Subtotal calculations
            inForm.txtGroupTotal1.Text = CStr(CDbl(inForm.txtBalBF.Text) + CDbl(inForm.txtHistoricalAdj.Text))

            ' GroupTotal1 (line above) is balance b/f plus historical adjustment. GroupTotal2 is
            ' total current-year plus total others minus total forfeited. For example, 125 + 10 -
            ' 5 = 130.
            inForm.txtGroupTotal2.Text = CStr(CDbl(inForm.txtTotCurrentYear.Text) + CDbl(inForm.txtTotOthers.Text) - CDbl(inForm.txtTotAmt.Text))

            ' GroupTotal3 is GroupTotal1 plus GroupTotal2 minus total utilised. For example, with
            ' GroupTotal1 = 40 + 10 = 50, the result is 50 + 130 - 30 = 150. This runs last
            ' because it depends on both earlier subtotals.
            inForm.txtGroupTotal3.Text = CStr(CDbl(inForm.txtGroupTotal1.Text) + CDbl(inForm.txtGroupTotal2.Text) - CDbl(inForm.txtTotUtilised.Text))

        Catch ex As Exception
            gclsError.gf_ErrorHandler(ex, False)
        End Try
    End Function

    ''' <summary>
    ''' The period saved is the one selected in cmbPeriod. There is no Try block, so a database
    ''' error reaches the caller, and True is returned once the procedure call completes.
    ''' </summary>
    Public Overloads Function gf_SaveRecord(ByRef inForm As Trx_IndustrialAdjustmentAllowance, ByRef MonthID As String) As Boolean
        Dim paramComid As New SqlParameter("@CompanyID", SqlDbType.NVarChar, 20)
        Dim paramYear As New SqlParameter("@FiscalYear", SqlDbType.NVarChar, 20)
        Dim paramPeriod As New SqlParameter("@FiscalMonth", SqlDbType.Int)
        Dim paramHistoricalAdj As New SqlParameter("@HistoricalAdjustment", SqlDbType.NVarChar, 20)
        Dim paramCurrentYear As New SqlParameter("@CurrentYear", SqlDbType.NVarChar, 20)
        Dim paramAmtForfeithed As New SqlParameter("@AmountForfeithed", SqlDbType.NVarChar, 20)
        Dim paramOtherAdj As New SqlParameter("@OtherAdjustment", SqlDbType.NVarChar, 20)
        Dim paramUtilised As New SqlParameter("@Utilised", SqlDbType.NVarChar, 20)
        Dim paramDescription As New SqlParameter("@Description", SqlDbType.NVarChar, 100)

        Dim sSQL As String
        Dim sProcedure As String
        Dim dsCheck As DataSet
        ' Looks for an existing row for the selected period. The numeric cast means the row is
        ' matched on the integer value of FiscalMonth.
        sSQL = "select CompanyID, FiscalYear, FiscalMonth from Trx_IndustrialAdjustmentAllowance Where CompanyID ='" & gCompanyID & "' AND FiscalYear ='" & gCurrentYear & "' AND CAST(FiscalMonth as int)='" & inForm.cmbPeriod.SelectedValue & "'"

        dsCheck = clsConnection.gf_ExecuteDataset(sSQL)

        With dsCheck.Tables(0)
            If .Rows.Count > 0 Then
                CampID = .Rows(0)("CompanyID")
                Fyear = .Rows(0)("FiscalYear")
                Fmonth = .Rows(0)("FiscalMonth")
            Else
                CampID = ""
                Fyear = ""
                Fmonth = ""
            End If
        End With

        ' The update procedure is used only when the fetched keys equal the current company, year
        ' and selected period. When no row was found, the keys are empty strings, the test fails,
        ' and the insert procedure runs instead.
        If CampID = gCompanyID And Fyear = gCurrentYear And Fmonth = inForm.cmbPeriod.SelectedValue Then
            sProcedure = "Finproc_Trx_IndustrialAdjustmentAllowanceUpdate"
        Else
            sProcedure = "Finproc_Trx_IndustrialAdjustmentAllowanceInsert"
        End If
        paramComid.Value = gCompanyID
        paramYear.Value = gCurrentYear
        ' The period goes out as an int parameter, so the combo's text value is converted to an
        ' integer when the command runs.
        paramPeriod.Value = inForm.cmbPeriod.SelectedValue
        ' Amounts are read back from the text boxes through clsExtended.IsDBNumberNull and sent as
        ' NVarChar(20). The procedures receive them as text, not as floats.
        paramHistoricalAdj.Value = clsExtended.IsDBNumberNull(inForm.txtHistoricalAdj.Text)
        paramCurrentYear.Value = clsExtended.IsDBNumberNull(inForm.txtCurrentYear.Text)
        paramAmtForfeithed.Value = clsExtended.IsDBNumberNull(inForm.txtAmt.Text)
        paramOtherAdj.Value = clsExtended.IsDBNumberNull(inForm.txtOthers.Text)
        paramUtilised.Value = clsExtended.IsDBNumberNull(inForm.txtUtilised.Text)
        paramDescription.Value = inForm.txtRemarks.Text

        clsConnection.gf_ExecuteStoredProcedure(CommandType.StoredProcedure, sProcedure, paramComid, paramYear, paramPeriod, paramHistoricalAdj, paramCurrentYear, paramAmtForfeithed, paramOtherAdj, paramUtilised, paramDescription, Nothing)
        gf_SaveRecord = True
    End Function

    ''' <summary>
    ''' Deletes by company, year and the currently selected period only. The function declares no
    ''' return type and assigns no result, and it has no error handling of its own.
    ''' </summary>
    Public Overloads Function gf_DeleteRecord(ByRef inForm As Trx_IndustrialAdjustmentAllowance)
        Dim paramComid As New SqlParameter("@CompanyID", SqlDbType.NVarChar, 20)
        Dim paramYear As New SqlParameter("@FiscalYear", SqlDbType.NVarChar, 20)
        Dim paramPeriod As New SqlParameter("@FiscalMonth", SqlDbType.Int)
        Dim sProcedure As String

        sProcedure = "Finproc_Trx_IndustrialAdjustmentAllowanceDelete"
        paramComid.Value = gCompanyID
        paramYear.Value = gCurrentYear
        paramPeriod.Value = inForm.cmbPeriod.SelectedValue

        clsConnection.gf_ExecuteStoredProcedure(CommandType.StoredProcedure, sProcedure, paramComid, paramYear, paramPeriod)
    End Function

    ''' <summary>
    ''' Sets every amount box to "0" so fields the procedure outputs do not overwrite still hold a
    ''' number for the CDbl totals. This also keeps the previous period's figures from showing.
    ''' </summary>
    Private Sub InitializeValue(ByRef inForm As Trx_IndustrialAdjustmentAllowance)
        'Initialize Value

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
    ''' Picks the period after the highest one saved for the company and year, capped at
    ''' retrieveMaxPeriod. For example, with saved max 4 and max period 12 it selects 5, and with
    ''' saved max 12 it selects 12. When nothing is saved, MAX returns NULL and the current
    ''' selection is kept.
    ''' </summary>
    Private Sub retrieveNextPeriod(ByRef inform As Trx_IndustrialAdjustmentAllowance)
        Try
            Dim sMaxPeriod As String
            Dim sNextPeriod As String
            Dim dt As DataSet
            Dim dtTable As DataTable
            Dim sSql
            Dim sCurPeriod As String
            sMaxPeriod = clsExtended.retrieveMaxPeriod("")
            sSql = "select MAX(CAST(FiscalMonth AS int)) As MaxMonth FROM Trx_IndustrialAdjustmentAllowance WHERE CompanyID ='" & gCompanyID & "' AND FiscalYear ='" & gCurrentYear & "'"
            dt = clsConnection.gf_ExecuteDataset(sSql)
            sCurPeriod = inform.cmbPeriod.SelectedValue
            dtTable = dt.Tables(0)
            If dtTable.Rows.Count > 0 Then
                If Not IsDBNull(dtTable.Rows(0)("MaxMonth")) Then
                    sNextPeriod = dtTable.Rows(0)("MaxMonth")
                    ' This is a string comparison, so it holds only if both sides are written the
                    ' same way. For example, "12" equals "12", but a padded "012" would not.
                    If sNextPeriod <> sMaxPeriod Then
                        ' CInt(...) + 1 is converted back to a string when it is stored in
                        ' sCurPeriod, and that string is then used as the combo's SelectedValue.
                        sCurPeriod = CInt(sNextPeriod) + 1
                        inform.cmbPeriod.SelectedValue = sCurPeriod
                    Else
                        inform.cmbPeriod.SelectedValue = sNextPeriod
                    End If
                End If
            End If
            dtTable = Nothing
        Catch ex As Exception
            ' Errors here go to the handler with True, unlike the False used elsewhere in this
            ' class.
            gclsError.gf_ErrorHandler(ex, True)
        End Try
    End Sub

    ''' <summary>
    ''' Returns how many rows exist for the given period, normally 0 or 1, using the same company,
    ''' year and integer-cast period filter as gf_RetrieveRecord. On an exception nothing is
    ''' assigned, so the result is Nothing.
    ''' </summary>
    Function gf_CheckRow(ByRef inForm As Trx_IndustrialAdjustmentAllowance, ByRef sMonthID As String)
        Try
            Dim sSql As String
            Dim dt As DataSet
            Dim iCount As Integer
            sSql = "SELECT Description FROM Trx_IndustrialAdjustmentAllowance Where CompanyID ='" & gCompanyID & "' AND FiscalYear ='" & gCurrentYear & "' AND CAST(FiscalMonth as int)='" & sMonthID & "' "
            dt = clsConnection.gf_ExecuteDataset(sSql)
            iCount = dt.Tables(0).Rows.Count
            gf_CheckRow = iCount
        Catch ex As Exception
            gclsError.gf_ErrorHandler(ex, False)
        End Try
    End Function
End Class
