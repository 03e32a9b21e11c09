Option Strict Off
Option Explicit On
Imports Microsoft.VisualBasic
Imports System.Data.SqlClient
''' <summary>
''' Data-access helper for the Trx_InvestmentTaxAllowance_Deductible form. It fills the form's grid
''' and period choosers, and runs the computation stored procedure for a period. It also inserts,
''' updates or deletes that period's row through stored procedures. Every query is keyed on
''' gCompanyID, gCurrentYear and the period selected in cmbPeriod.
''' </summary>
Public Class clsInvestmentTaxAllowanceDeductible
    Inherits clsData

    ''' <summary>
    ''' gf_SaveRecord fills these three fields from the existing row for the selected period, or
    ''' sets them to empty strings when no row exists, and then compares them to choose between the
    ''' update and insert procedures.
    ''' </summary>
    Public CampID As String
    Public Fyear As String
    Public Fmonth As String


    ''' <summary>
    ''' The parameterless overrides have empty bodies, so each returns the Boolean default False;
    ''' the work is done by the overloads that take the form.
    ''' </summary>
    Public Overrides Function gf_DeleteRecord() As Boolean

        'Deleting Record

    End Function

    Public Overrides Function gf_IntializeForm() As Boolean

        'Initializing form

    End Function

    Public Overrides Function gf_RetrieveRecord() As System.Data.DataSet

        'Functions for retrieving record from database

    End Function

    Public Overrides Function gf_SaveRecord() As Boolean

        'Saving Record

    End Function

    Public Overrides Function gf_Validate() As Boolean

        'validation

    End Function

    ''' <summary>
    ''' This overload returns True for any form, so callers proceed straight to saving.
    ''' </summary>
    Public Overloads Function gf_Validate(ByRef inForm As Trx_InvestmentTaxAllowance_Deductible) As Boolean
        'Validating user input in form
        Try

            Return True

        Catch ex As Exception

            gclsError.gf_ErrorHandler(ex, False)

        End Try

    End Function


    ''' <summary>
    ''' Fills the history grid, the year list and the period list in that order, then shows or hides
    ''' the period chooser by year type, and ends with the login call. It has no Return, so the
    ''' result is False.
    ''' </summary>
    Public Overloads Function gf_IntializeForm(ByRef inForm As Trx_InvestmentTaxAllowance_Deductible) As Boolean
        'Initializing form
        Dim sSQL As String
        Dim DS As DataSet

        '========= Retrieving Records for Datagrid ================
        sSQL = "Select * From Trx_InvestmentTaxAllowance_Deductible Where CompanyID = '" & _
                gCompanyID & "' AND CAST(FiscalMonth as int) <> '99' AND FiscalYear='" & gCurrentYear & _
                "' ORDER BY CAST(FiscalMonth as int)"


        ' The grid lists saved periods for the current year only and leaves out period 99. It
        ' sorts on the integer cast so that "10" follows "9"; a text sort would give 1, 10, 11, 2.
        DS = clsConnection.gf_ExecuteDataset(sSQL)
        inForm.dgInvestmentTaxAllowance.DataSource = DS.Tables(0)
        inForm.dgInvestmentTaxAllowance.Refresh()

        ' Columns are found by the table's column names, so renaming a column in the table breaks
        ' these lines.
        inForm.dgInvestmentTaxAllowance.Columns("CompanyID").Visible = False
        inForm.dgInvestmentTaxAllowance.Columns("Description").Visible = False
        inForm.dgInvestmentTaxAllowance.Columns("HistoricalAdjustment").Visible = False
        inForm.dgInvestmentTaxAllowance.Columns("OtherAdjustment").Visible = False

        inForm.dgInvestmentTaxAllowance.Columns("FiscalYear").HeaderText = "Year"
        inForm.dgInvestmentTaxAllowance.Columns("FiscalMonth").HeaderText = "Period"
        inForm.dgInvestmentTaxAllowance.Columns("CurrentYear").HeaderText = "Current ITA"
        inForm.dgInvestmentTaxAllowance.Columns("AmountForfeithed").HeaderText = "Amount Forfeithed"
        inForm.dgInvestmentTaxAllowance.Columns("Utilised").HeaderText = "ITA Utilised"
        ' Disposing the DataSet does not empty its DataTable, so the grid keeps the rows bound
        ' above.
        DS.Dispose()

        '========== Retrieving Records for Dropdownlist ============
        sSQL = "Select FiscalYear From M_Year Where CompanyID ='" & gCompanyID & "'"
        DS = clsConnection.gf_ExecuteDataset(sSQL)

        ' DropDownList stops free typing, so the selected year is always one of the M_Year rows;
        ' the first column serves as both the display text and the value.
        inForm.cmbYear.DropDownStyle = ComboBoxStyle.DropDownList
        inForm.cmbYear.DataSource = DS.Tables(0)
        inForm.cmbYear.DisplayMember = DS.Tables(0).Columns(0).ToString()
        inForm.cmbYear.ValueMember = DS.Tables(0).Columns(0).ToString()
        inForm.cmbYear.SelectedValue = gCurrentYear
        DS.Dispose()

        sSQL = "Select FiscalMonth From M_Period Where CompanyID ='" & gCompanyID & "' AND FiscalYear ='" & _
                    gCurrentYear & "'" & "Order by CAST(FiscalMonth AS int)"

        ' Only the current year's periods are loaded, in numeric order, so the chooser matches the
        ' period values used by the retrieve, save and delete queries.
        DS = clsConnection.gf_ExecuteDataset(sSQL)

        inForm.cmbPeriod.DropDownStyle = ComboBoxStyle.DropDownList
        inForm.cmbPeriod.DataSource = DS.Tables(0)
        inForm.cmbPeriod.DisplayMember = DS.Tables(0).Columns(0).ToString()
        inForm.cmbPeriod.ValueMember = DS.Tables(0).Columns(0).ToString()

        ' For year-type "YEAR" the period controls are hidden. Setting Text on a drop-down list
        ' selects the matching item, so later reads of SelectedValue use the period returned by
        ' retrieveMaxPeriod.
        If gTransactionYearType = "YEAR" Then
            inForm.cmbPeriod.Visible = False
            inForm.lblPeriod.Visible = False
            inForm.cmbPeriod.Text = clsExtended.retrieveMaxPeriod("")
        Else
            inForm.cmbPeriod.Visible = True
            inForm.lblPeriod.Visible = True
        End If

        ' Runs last, after all controls have been populated.
        gclsLogin.gf_Login(inForm, "Trx_InvestmentTaxAllowance_Deductible", gGroupId)
    End Function
    ''' <summary>
    ''' Runs the computation procedure for one period and writes its outputs and the totals derived
    ''' from them into the form's text boxes. It then loads the period's remarks. sMonthID is ByRef,
    ''' so a "NextPeriod" call hands the chosen period back to the caller. There is no Return, so
    ''' the result is False.
    ''' </summary>
    Public Overloads Function gf_RetrieveRecord(ByRef inForm As Trx_InvestmentTaxAllowance_Deductible, ByRef sMonthID As String, Optional ByRef sRetType As String = "") As Boolean

        Try
            Dim prmCompanyID, prmYear, prmPeriod, prmComputedAmount, prmBalanceBF, prmCbfHistoricalAdjustment, prmCbfCurrentYear, prmCbfOtherAdjustment, prmCbfAmountForfeithed, prmCbfUtilised As SqlParameter
            Dim dParamHistoricalAdjustment, dParamCurrentYear, dParamOtherAdjustment, dParamAmountForfeithed, dParamUtilised As SqlParameter
            Dim sProc As String

            Dim sSQL As String
            Dim DS As DataSet


            prmCompanyID = New SqlParameter("@sCompanyID", SqlDbType.NVarChar, 20)
            prmYear = New SqlParameter("@sYear", SqlDbType.NVarChar, 20)
            prmPeriod = New SqlParameter("@sPeriod", SqlDbType.NVarChar, 20)
            prmComputedAmount = New SqlParameter("@nComputedAmount", SqlDbType.Float)
            prmBalanceBF = New SqlParameter("@nBalanceBF ", SqlDbType.Float)
            prmCbfHistoricalAdjustment = New SqlParameter("@cbfHistoricalAdjustment", SqlDbType.Float)
            prmCbfCurrentYear = New SqlParameter("@cbfCurrentYear", SqlDbType.Float)
            prmCbfOtherAdjustment = New SqlParameter("@cbfOtherAdjustment", SqlDbType.Float)
            prmCbfAmountForfeithed = New SqlParameter("@cbfAmountForfeithed", SqlDbType.Float)
            prmCbfUtilised = New SqlParameter("@cbfUtilised ", SqlDbType.Float)

            dParamHistoricalAdjustment = New SqlParameter("@HistoricalAdjustment", SqlDbType.Float)
            dParamCurrentYear = New SqlParameter("@CurrentYear", SqlDbType.Float)
            dParamOtherAdjustment = New SqlParameter("@OtherAdjustment", SqlDbType.Float)
            dParamAmountForfeithed = New SqlParameter("@AmountForfeithed", SqlDbType.Float)
            dParamUtilised = New SqlParameter("@Utilised ", SqlDbType.Float)

            ' retrieveNextPeriod moves the combo first, and sMonthID is read back from it, so the
            ' computation runs for the period the combo now shows.
            If sRetType = "NextPeriod" Then
                retrieveNextPeriod(inForm)
                sMonthID = inForm.cmbPeriod.SelectedValue

            End If

            ' Three inputs identify the row. The twelve parameters set to Output below are filled
            ' by the procedure, and their Value properties are read only after the call returns.
            sProc = "Finproc_Trx_InvestmentTaxAllowance_Deductible_Computation"

            prmCompanyID.Value = gCompanyID
            prmYear.Value = gCurrentYear
            prmPeriod.Value = sMonthID

            prmComputedAmount.Direction = ParameterDirection.Output
            prmBalanceBF.Direction = ParameterDirection.Output
            prmCbfHistoricalAdjustment.Direction = ParameterDirection.Output
            prmCbfCurrentYear.Direction = ParameterDirection.Output
            prmCbfOtherAdjustment.Direction = ParameterDirection.Output
            prmCbfAmountForfeithed.Direction = ParameterDirection.Output
            prmCbfUtilised.Direction = ParameterDirection.Output
            dParamHistoricalAdjustment.Direction = ParameterDirection.Output
            dParamCurrentYear.Direction = ParameterDirection.Output
            dParamOtherAdjustment.Direction = ParameterDirection.Output
            dParamAmountForfeithed.Direction = ParameterDirection.Output
            dParamUtilised.Direction = ParameterDirection.Output

            clsConnection.gf_ExecuteStoredProcedure(CommandType.StoredProcedure, sProc, New SqlParameter() _
            {prmCompanyID, prmYear, prmPeriod, prmComputedAmount, prmBalanceBF, prmCbfHistoricalAdjustment, prmCbfCurrentYear, prmCbfOtherAdjustment, prmCbfAmountForfeithed, prmCbfUtilised, dParamHistoricalAdjustment, dParamCurrentYear, dParamOtherAdjustment, dParamAmountForfeithed, dParamUtilised})


            ' Reselecting keeps the combo in step when the caller passes a period directly instead
            ' of using "NextPeriod".
            inForm.cmbPeriod.SelectedValue = sMonthID

            ' With Option Strict Off each output Object converts implicitly to text. A DBNull
            ' output raises a conversion error, which goes to the handler below and leaves the
            ' remaining boxes unchanged.
            inForm.txtStatutory.Text = prmComputedAmount.Value
            inForm.txtBalBF.Text = prmBalanceBF.Value
            inForm.txtHistoricalAdj.Text = dParamHistoricalAdjustment.Value
            inForm.txtCurrentYear.Text = dParamCurrentYear.Value
            inForm.txtAmount.Text = dParamAmountForfeithed.Value
            inForm.txtOther.Text = dParamOtherAdjustment.Value
            inForm.txtUtilised.Text = dParamUtilised.Value

            inForm.txtBFCurrentYear.Text = prmCbfCurrentYear.Value
            inForm.txtBFAmount.Text = prmCbfAmountForfeithed.Value
            inForm.txtBFOther.Text = prmCbfOtherAdjustment.Value
            inForm.txtBFUtilised.Text = prmCbfUtilised.Value

            ' Each total adds the brought-forward value to the period value, both parsed back from
            ' the boxes just filled. For example, b/f current 1000 plus current 500 gives 1500.
            ' CDbl throws on an empty box.
            inForm.txtTotCurrentYear.Text = CDbl(inForm.txtBFCurrentYear.Text) + CDbl(inForm.txtCurrentYear.Text)
            inForm.txtTotAmount.Text = CDbl(inForm.txtBFAmount.Text) + CDbl(inForm.txtAmount.Text)
            inForm.txtTotOther.Text = CDbl(inForm.txtBFOther.Text) + CDbl(inForm.txtOther.Text)
            inForm.txtTotUtilised.Text = CDbl(inForm.txtBFUtilised.Text) + CDbl(inForm.txtUtilised.Text)

            ' These lines read the totals above, so they must run after them. Worked example:
            ' historical 200 + balance b/f 800 = 1000. Then total current 1500 + total other 100 −
            ' total forfeited 300 = 1300. Finally 1000 + 1300 − total utilised 400 = 1900.
            inForm.txtGroupTot1.Text = CDbl(inForm.txtHistoricalAdj.Text) + CDbl(inForm.txtBalBF.Text)
            inForm.txtGroupTot2.Text = CDbl(inForm.txtTotCurrentYear.Text) + CDbl(inForm.txtTotOther.Text) - CDbl(inForm.txtTotAmount.Text)
            inForm.txtGroupTot3.Text = CDbl(inForm.txtGroupTot1.Text) + CDbl(inForm.txtGroupTot2.Text) - CDbl(inForm.txtTotUtilised.Text)

            ' The month is matched on the integer cast, as in the other queries; when no row is
            ' found the remarks box is cleared.
            sSQL = "SELECT Description FROM Trx_InvestmentTaxAllowance_Deductible Where CompanyID ='" & gCompanyID & "' AND FiscalYear ='" & gCurrentYear & _
                       "' AND CAST(FiscalMonth as int)='" & sMonthID & "' "

            DS = clsConnection.gf_ExecuteDataset(sSQL)

            With DS.Tables(0)

                If .Rows.Count > 0 Then
                    inForm.txtRemarks.Text = .Rows(0).Item("Description")

                Else
                    inForm.txtRemarks.Text = ""
                End If
            End With

        Catch ex As Exception

            gclsError.gf_ErrorHandler(ex, False)

        End Try

    End Function

    ''' <summary>
    ''' Looks up an existing row for the selected period to choose the update or insert procedure,
    ''' then sends the form's amounts and remarks. There is no Try, so database errors reach the
    ''' caller, and True is returned only when the call completes.
    ''' </summary>
    Public Overloads Function gf_SaveRecord(ByRef inForm As Trx_InvestmentTaxAllowance_Deductible, ByRef MonthID As String) As Boolean
        'Saving user input in database

        Dim prmCompanyID, prmFiscalYear, prmFiscalMonth, prmHistoricalAdjustment, prmCurrentYear, prmAmountForfeithed, prmOtherAdjustment, prmUtilised, dParamDESCRIPTION As SqlParameter
        Dim sProc As String

        Dim sSQL As String
        Dim DS As DataSet
        Dim dt1 As Data.DataTable

        sSQL = "select CompanyID, FiscalYear, FiscalMonth from Trx_InvestmentTaxAllowance_Deductible Where CompanyID ='" & _
                   gCompanyID & "' AND FiscalYear ='" & gCurrentYear & _
                    "' AND CAST(FiscalMonth as int)='" & inForm.cmbPeriod.SelectedValue & "'"

        DS = clsConnection.gf_ExecuteDataset(sSQL)

        dt1 = DS.Tables(0)

        If dt1.Rows.Count > 0 Then
            CampID = dt1.Rows(0).Item("CompanyID")
            Fyear = dt1.Rows(0).Item("FiscalYear")
            Fmonth = dt1.Rows(0).Item("FiscalMonth")
        Else
            CampID = ""
            Fyear = ""
            Fmonth = ""
        End If
        dt1 = Nothing

        ' The comparison uses the text values, so a row found through the numeric cast picks
        ' Update only when its stored month text equals the combo value exactly.
        If CampID = gCompanyID And Fyear = gCurrentYear And Fmonth = inForm.cmbPeriod.SelectedValue Then
            sProc = "Finproc_Trx_InvestmentTaxAllowance_DeductibleUpdate"
        Else
            sProc = "Finproc_Trx_InvestmentTaxAllowance_DeductibleInsert"
        End If

        ' FiscalMonth goes as an integer while the five amounts go as 20-character text; each
        ' amount passes through IsDBNumberNull first.
        prmCompanyID = New SqlParameter("@CompanyID", SqlDbType.NVarChar, 20)
        prmFiscalYear = New SqlParameter("@FiscalYear", SqlDbType.NVarChar, 20)
        prmFiscalMonth = New SqlParameter("@FiscalMonth", SqlDbType.Int)
        prmHistoricalAdjustment = New SqlParameter("@HistoricalAdjustment", SqlDbType.NVarChar, 20)
        prmCurrentYear = New SqlParameter("@CurrentYear", SqlDbType.NVarChar, 20)
        prmAmountForfeithed = New SqlParameter("@AmountForfeithed", SqlDbType.NVarChar, 20)
        prmOtherAdjustment = New SqlParameter("@OtherAdjustment", SqlDbType.NVarChar, 20)
        prmUtilised = New SqlParameter("@Utilised", SqlDbType.NVarChar, 20)
        dParamDESCRIPTION = New SqlParameter("@Description", SqlDbType.NVarChar, 100)

        prmCompanyID.Value = gCompanyID
        prmFiscalYear.Value = gCurrentYear
        prmFiscalMonth.Value = inForm.cmbPeriod.SelectedValue
        prmHistoricalAdjustment.Value = clsExtended.IsDBNumberNull(inForm.txtHistoricalAdj.Text)
        prmCurrentYear.Value = clsExtended.IsDBNumberNull(inForm.txtCurrentYear.Text)
        prmAmountForfeithed.Value = clsExtended.IsDBNumberNull(inForm.txtAmount.Text)
        prmOtherAdjustment.Value = clsExtended.IsDBNumberNull(inForm.txtOther.Text)
        prmUtilised.Value = clsExtended.IsDBNumberNull(inForm.txtUtilised.Text)
        dParamDESCRIPTION.Value = inForm.txtRemarks.Text


        clsConnection.gf_ExecuteStoredProcedure(CommandType.StoredProcedure, sProc, New SqlParameter() _
        {prmCompanyID, prmFiscalYear, prmFiscalMonth, prmHistoricalAdjustment, prmCurrentYear, prmAmountForfeithed, prmOtherAdjustment, prmUtilised, dParamDESCRIPTION, Nothing})
        gf_SaveRecord = True

    End Function
    ''' <summary>
    ''' Deletes the row for the company, the current year and the selected period through the delete
    ''' procedure. It declares no return type and has no Return, so it returns Nothing, and errors
    ''' are not caught here.
    ''' </summary>
    Public Overloads Function gf_DeleteRecord(ByRef inForm As Trx_InvestmentTaxAllowance_Deductible)


        Dim prmCompanyID, prmFiscalYear, prmFiscalMonth As SqlParameter
        Dim sProc As String

        prmCompanyID = New SqlParameter("@CompanyID", SqlDbType.NVarChar, 20)
        prmFiscalYear = New SqlParameter("@FiscalYear", SqlDbType.NVarChar, 20)
        prmFiscalMonth = New SqlParameter("@FiscalMonth", SqlDbType.Int)

        sProc = "Finproc_Trx_InvestmentTaxAllowance_DeductibleDelete"

        prmCompanyID.Value = gCompanyID
        prmFiscalYear.Value = gCurrentYear
        prmFiscalMonth.Value = inForm.cmbPeriod.SelectedValue


        clsConnection.gf_ExecuteStoredProcedure(CommandType.StoredProcedure, sProc, New SqlParameter() _
        {prmCompanyID, prmFiscalYear, prmFiscalMonth})

    End Function

    ''' <summary>
    ''' Moves cmbPeriod to the period after the highest saved one, unless that highest period
    ''' already equals the value from retrieveMaxPeriod. For example, a saved maximum of 3 against a
    ''' maximum of 12 selects 4, while a saved 12 stays on 12. When nothing is saved yet, MAX
    ''' returns DBNull and the combo is left unchanged.
    ''' </summary>
    Private Sub retrieveNextPeriod(ByRef inform As Trx_InvestmentTaxAllowance_Deductible)

        Try
            Dim sSQL As String
            Dim DS As DataSet

            Dim PeriodID As String
            Dim sMaxMonth As String
            Dim sNewMonthID As String


            PeriodID = clsExtended.retrieveMaxPeriod("")
            sSQL = "select MAX(CAST(FiscalMonth AS int)) As MaxMonth FROM Trx_InvestmentTaxAllowance_Deductible WHERE CompanyID ='" & gCompanyID & "' AND FiscalYear ='" & gCurrentYear & "'"

            DS = clsConnection.gf_ExecuteDataset(sSQL)

            sNewMonthID = inform.cmbPeriod.SelectedValue
            With DS.Tables(0)

                If .Rows.Count > 0 Then

                    If Not IsDBNull(.Rows(0).Item("MaxMonth")) Then

                        sMaxMonth = .Rows(0).Item("MaxMonth")

                        ' Both sides are strings, so the test is a text comparison; the next value
                        ' is computed on the integer, so "9" becomes 10.
                        If sMaxMonth <> PeriodID Then
                            sNewMonthID = CInt(sMaxMonth) + 1
                            inform.cmbPeriod.SelectedValue = sNewMonthID

                        Else
                            inform.cmbPeriod.SelectedValue = sMaxMonth

                        End If

                    End If

                End If
            End With

        Catch ex As Exception
            ' This handler gets True, unlike the False passed by the other handlers here.
            gclsError.gf_ErrorHandler(ex, True)
        End Try

    End Sub

    ''' <summary>
    ''' Returns the number of saved rows for the company, the current year and the given period (0
    ''' when none). Callers can use it to test whether a period already exists. If an error occurs,
    ''' the handler runs and the result is Nothing.
    ''' </summary>
    Public Function gf_CheckRow(ByRef inForm As Trx_InvestmentTaxAllowance_Deductible, ByRef sMonthID As String)
        Dim rowCount As Integer
        Dim sSQL As String
        Dim DS As DataSet

        Try
            sSQL = "SELECT * FROM Trx_InvestmentTaxAllowance_Deductible Where CompanyID ='" & gCompanyID & "' AND FiscalYear ='" & gCurrentYear & _
                        "' AND CAST(FiscalMonth as int)='" & sMonthID & "' "

            DS = clsConnection.gf_ExecuteDataset(sSQL)

            rowCount = DS.Tables(0).Rows.Count

            gf_CheckRow = rowCount

        Catch ex As Exception
            gclsError.gf_ErrorHandler(ex, False)
        End Try

    End Function

End Class
