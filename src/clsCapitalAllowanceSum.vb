''' <summary>
''' Loads, shows, saves and deletes per-period rows of Trx_CapitalAllowanceSummary for the global
''' company, binding the results onto a Trx_CapitalAllowanceSum form. Initialising the form binds
''' the summary grid and the year and period drop-downs, then computes net adjusted income for the
''' selected period. Retrieval either maps the labelled rows of a report procedure onto text boxes,
''' or (gf_RetrievePeriodSum) gathers output-parameter totals plus sums of earlier periods. Saving
''' first checks whether the selected period already has a row, then updates or inserts. Several
''' methods read cmbYear and cmbPeriod, so the form must be initialised before any other call, and
''' all errors go to gclsError instead of propagating.
''' </summary>
Public Class clsCapitalAllowanceSum
    Inherits clsData

    ''' <summary>
    ''' Empty override, so it returns the Visual Basic default False; the form-taking overloads
    ''' below do the real work.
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
    ''' Fills the form in a fixed order: grid, year list, period list, then net adjusted income,
    ''' which reads both combo boxes and so must run last.
    ''' </summary>
    Public Overloads Function gf_IntializeForm(ByRef inForm As Trx_CapitalAllowanceSum) As Boolean

        Dim dsFields As DataSet
        Try
            ' Period '99' is left out of the grid, and the cast makes ordering numeric: with
            ' periods "1", "2" and "10" this gives 1, 2, 10, where text ordering would give 1, 10,
            ' 2.
            dsFields = gf_ExecuteStoredProcedureDataSet(CommandType.Text, "Select * From Trx_CapitalAllowanceSummary Where CompanyID = @CompanyID AND FiscalYear= @FiscalYear AND FiscalMonth <> '99' ORDER BY CAST(FiscalMonth as int)",
                                                        GetTextParameter("@CompanyID", gCompanyID), GetTextParameter("@FiscalYear", gCurrentYear))

            ' Columns are looked up by name just below, so binding must come first; if Select *
            ' stops returning any named column, the lookup throws and the Catch reports it.
            inForm.dgCapitalAllowanceSum.DataSource = dsFields.Tables(0)
            inForm.dgCapitalAllowanceSum.Refresh()

            With inForm.dgCapitalAllowanceSum
                ' Hidden columns are the amounts the form either computes or always saves as "0";
                ' only year, period and the manually entered amounts stay visible.
                .Columns("CompanyID").Visible = False
                .Columns("NetBalancingAllowance").Visible = False
                .Columns("InitialAllowance").Visible = False
                .Columns("AnnualAllowance").Visible = False
                .Columns("ResidualExpenditureBF").Visible = False
                .Columns("ResidualExpenditureCF").Visible = False
                .Columns("OtherAdjustment").Visible = False

                .Columns("FiscalYear").HeaderText = "Year"
                .Columns("FiscalMonth").HeaderText = "Period"
                .Columns("HistoricalAdjustment").HeaderText = "Historical Adjustment"
                .Columns("CapitalAllowanceForfeithed").HeaderText = "Capital Allowance Forfeithed "
                .Columns("CapitalAllowanceUtilised").HeaderText = "Capital Allowance Utilised "
                .Columns("IBAUtilised").HeaderText = "IBA Utilised"
            End With

            dsFields.Dispose()

            dsFields = gf_ExecuteStoredProcedureDataSet(CommandType.Text, "Select FiscalYear From M_Year Where CompanyID = @CompanyID",
                                                        GetTextParameter("@CompanyID", gCompanyID))
            ' DropDownList limits the user to years that exist in M_Year for the company; display
            ' and value both use the single FiscalYear column.
            inForm.cmbYear.DropDownStyle = ComboBoxStyle.DropDownList
            inForm.cmbYear.DataSource = dsFields.Tables(0)
            inForm.cmbYear.DisplayMember = dsFields.Tables(0).Columns(0).ToString
            inForm.cmbYear.ValueMember = dsFields.Tables(0).Columns(0).ToString
            ' Preselects the global current year so that later calls reading cmbYear.SelectedValue
            ' start from the same year used by the gCurrentYear queries.
            inForm.cmbYear.SelectedValue = gCurrentYear
            dsFields.Dispose()


            ' Period list is built for gCurrentYear only, not for whatever year the user later
            ' picks in cmbYear, and is sorted numerically like the grid.
            dsFields = gf_ExecuteStoredProcedureDataSet(CommandType.Text, "Select FiscalMonth From M_Period Where CompanyID = @CompanyID AND FiscalYear = @FiscalYear Order by CAST(FiscalMonth AS int)",
                                                        GetTextParameter("@CompanyID", gCompanyID), GetTextParameter("@FiscalYear", gCurrentYear))
            inForm.cmbPeriod.DropDownStyle = ComboBoxStyle.DropDownList
            inForm.cmbPeriod.DataSource = dsFields.Tables(0)
            inForm.cmbPeriod.DisplayMember = dsFields.Tables(0).Columns(0).ToString
            inForm.cmbPeriod.ValueMember = dsFields.Tables(0).Columns(0).ToString

            ' In "YEAR" mode the period selector and its label are hidden, and the period is fixed
            ' to the value returned by retrieveMaxPeriod; with DropDownList, setting Text can only
            ' select an existing item whose text matches.
            If gTransactionYearType = "YEAR" Then
                inForm.cmbPeriod.Visible = False
                inForm.Label3.Visible = False

                inForm.cmbPeriod.Text = retrieveMaxPeriod("")
            Else
                inForm.cmbPeriod.Visible = True
                inForm.Label3.Visible = True
            End If

            ' Reads cmbYear and cmbPeriod, so it depends on both being bound above.
            getNetAdjustedIncome(inForm)
            gclsLogin.gf_Login(inForm, "Trx_CapitalAllowanceSum", gGroupId)

        Catch ex As Exception
            gclsError.gf_ErrorHandler(ex, True)
        End Try
    End Function

    ''' <summary>
    ''' Deletes the row for the given period in gCurrentYear through a stored procedure. No return
    ''' type is declared, so the result is an Object that is never assigned.
    ''' </summary>
    Public Overloads Function gf_DeleteRecord(ByRef sFiscalMonth As String)
        Dim pCompanyID As SqlClient.SqlParameter
        Dim pFiscalMonth As SqlClient.SqlParameter
        Dim pFiscalYear As SqlClient.SqlParameter
        Dim sSPName As String
        Try
            pCompanyID = New SqlClient.SqlParameter("@CompanyID", SqlDbType.NVarChar, 20)
            pFiscalYear = New SqlClient.SqlParameter("@FiscalYear", SqlDbType.NVarChar, 20)
            ' Period parameter is declared with length 4, unlike the length 20 used for the other
            ' parameters in this class.
            pFiscalMonth = New SqlClient.SqlParameter("@FiscalMonth", SqlDbType.NVarChar, 4)

            sSPName = "Finproc_Trx_CapitalAllowanceSummaryDelete"

            pCompanyID.Value = gCompanyID
            pFiscalYear.Value = gCurrentYear
            pFiscalMonth.Value = sFiscalMonth

            gf_ExecuteStoredProcedure(CommandType.StoredProcedure, sSPName, pCompanyID, pFiscalYear, pFiscalMonth)
        Catch ex As Exception
            gclsError.gf_ErrorHandler(ex, True)
        End Try

    End Function

    ''' <summary>
    ''' Writes the selected period's figures for gCurrentYear, choosing the update or insert
    ''' procedure by whether a row already exists. The Boolean result is never assigned, so callers
    ''' receive False.
    ''' </summary>
    Public Overloads Function gf_SaveRecord(ByRef inForm As Trx_CapitalAllowanceSum) As Boolean
        Dim pCompanyID As SqlClient.SqlParameter
        Dim pFiscalYear As SqlClient.SqlParameter
        Dim pFiscalMonth As SqlClient.SqlParameter
        Dim pHistoricalAdjustment As SqlClient.SqlParameter
        Dim pNetBalancingAllowance As SqlClient.SqlParameter
        Dim pInitialAllowance As SqlClient.SqlParameter
        Dim pAnnualAllowance As SqlClient.SqlParameter
        Dim pCapitalAllowanceFoffeithed As SqlClient.SqlParameter
        Dim pOtherAdjustment As SqlClient.SqlParameter
        Dim pCapitalAllowanceUtilised As SqlClient.SqlParameter
        Dim pResidualExpenditureBF As SqlClient.SqlParameter
        Dim pResidualExpenditureCF As SqlClient.SqlParameter
        Dim pIBAUtilised As SqlClient.SqlParameter
        Dim sSPName As String
        Dim dsFields As DataSet
        Try

            pCompanyID = New SqlClient.SqlParameter("@CompanyID", SqlDbType.NVarChar, 20)
            pFiscalYear = New SqlClient.SqlParameter("@FiscalYear", SqlDbType.NVarChar, 20)
            pFiscalMonth = New SqlClient.SqlParameter("@FiscalMonth", SqlDbType.NVarChar, 20)
            pHistoricalAdjustment = New SqlClient.SqlParameter("@HistoricalAdjustment", SqlDbType.NVarChar, 20)
            pNetBalancingAllowance = New SqlClient.SqlParameter("@NetBalancingAllowance", SqlDbType.NVarChar, 20)
            pInitialAllowance = New SqlClient.SqlParameter("@InitialAllowance", SqlDbType.NVarChar, 20)
            pAnnualAllowance = New SqlClient.SqlParameter("@AnnualAllowance", SqlDbType.NVarChar, 20)
            pCapitalAllowanceFoffeithed = New SqlClient.SqlParameter("@CapitalAllowanceForfeithed", SqlDbType.NVarChar, 20)
            pOtherAdjustment = New SqlClient.SqlParameter("@OtherAdjustment", SqlDbType.NVarChar, 20)
            pCapitalAllowanceUtilised = New SqlClient.SqlParameter("@CapitalAllowanceUtilised", SqlDbType.NVarChar, 20)
            pResidualExpenditureBF = New SqlClient.SqlParameter("@ResidualExpenditureBF", SqlDbType.NVarChar, 20)
            pResidualExpenditureCF = New SqlClient.SqlParameter("@ResidualExpenditureCF", SqlDbType.NVarChar, 20)
            pIBAUtilised = New SqlClient.SqlParameter("@IBAUtilised", SqlDbType.NVarChar, 20)


            ' Existence check compares the period numerically, so a stored "3" and a selected "03"
            ' both match period 3.
            dsFields = gf_ExecuteStoredProcedureDataSet(CommandType.Text, "Select * From Trx_CapitalAllowanceSummary Where CompanyID = @CompanyID AND FiscalYear = @FiscalYear AND CAST(FiscalMonth as Int) = @FiscalMonth",
                                                        GetTextParameter("@CompanyID", gCompanyID), GetTextParameter("@FiscalYear", gCurrentYear),
                                                        GetTextParameter("@FiscalMonth", inForm.cmbPeriod.SelectedValue))
            ' One or more matching rows means update; none means insert. This is the same test
            ' gf_CheckRow performs.
            If dsFields.Tables(0).Rows.Count > 0 Then
                sSPName = "Finproc_Trx_CapitalAllowanceSummaryUpdate"
            Else
                sSPName = "Finproc_Trx_CapitalAllowanceSummaryInsert"
            End If


            pCompanyID.Value = gCompanyID
            pFiscalYear.Value = gCurrentYear
            pFiscalMonth.Value = inForm.cmbPeriod.SelectedValue
            ' Each entered amount is passed through IsDBNumberNull before it is sent, rather than
            ' as raw text.
            pHistoricalAdjustment.Value = IsDBNumberNull(inForm.txtHistoricalAdjustment.Text)
            ' Net balancing allowance and both residual expenditure values are always sent as "0",
            ' whatever the form shows.
            pNetBalancingAllowance.Value = "0"
            pInitialAllowance.Value = IsDBNumberNull(inForm.txtInitialAllowance.Text)
            pAnnualAllowance.Value = IsDBNumberNull(inForm.txtAnnualAllowance.Text)
            ' Only the manual-entry boxes (the ones ending in "1") are saved; the schedule-linked
            ' and total boxes next to them are display-only here.
            pCapitalAllowanceFoffeithed.Value = IsDBNumberNull(inForm.txtForfeithed1.Text)
            pOtherAdjustment.Value = IsDBNumberNull(inForm.txtOtherAdjustment1.Text)
            pCapitalAllowanceUtilised.Value = IsDBNumberNull(inForm.txtCAUtilised1.Text)
            pResidualExpenditureBF.Value = "0"
            pResidualExpenditureCF.Value = "0"
            pIBAUtilised.Value = IsDBNumberNull(inForm.txtIBAUtilised1.Text)

            gf_ExecuteStoredProcedure(CommandType.StoredProcedure, sSPName, pCompanyID, pFiscalYear, pFiscalMonth,
                                         pHistoricalAdjustment, pNetBalancingAllowance, pInitialAllowance, pAnnualAllowance, pCapitalAllowanceFoffeithed,
                                     pOtherAdjustment, pCapitalAllowanceUtilised, pResidualExpenditureBF, pResidualExpenditureCF, pIBAUtilised, Nothing)

        Catch ex As Exception
            gclsError.gf_ErrorHandler(ex, True)
        End Try
    End Function

    ''' <summary>
    ''' Loads the report rows for a period into the form's text boxes. With sRetType "NextPeriod",
    ''' it first moves cmbPeriod to the next unsaved period and writes that period back through the
    ''' ByRef sFiscalMonth.
    ''' </summary>
    Public Overloads Function gf_RetrieveRecord(ByRef inForm As Trx_CapitalAllowanceSum, ByRef sFiscalMonth As String, Optional ByVal sRetType As String = "") As Boolean
        Dim pReturnResult As SqlClient.SqlParameter
        Dim pCompanyID As SqlClient.SqlParameter
        Dim pFiscalYear As SqlClient.SqlParameter
        Dim pFiscalMonth As SqlClient.SqlParameter
        Dim sSPName As String
        Dim dsFields As DataSet
        Try
            pCompanyID = New SqlClient.SqlParameter("@sCompanyID", SqlDbType.NVarChar, 20)
            pFiscalYear = New SqlClient.SqlParameter("@sYear", SqlDbType.NVarChar, 20)
            pFiscalMonth = New SqlClient.SqlParameter("@sPeriod", SqlDbType.NVarChar, 20)

            ' Bit parameter fixed at 1 and sent as input to the report procedure.
            pReturnResult = New SqlClient.SqlParameter("@bReturnResult", SqlDbType.Bit)

            If sRetType = "NextPeriod" Then
                retrieveNextPeriod(inForm)
                sFiscalMonth = inForm.cmbPeriod.SelectedValue
            End If

            ' Runs after any period move, so net adjusted income matches the period being loaded.
            getNetAdjustedIncome(inForm) 'retrieve the net adjusted income

            sSPName = "Finproc_Rpt_SummaryeCapitalAllowances"

            pCompanyID.Value = gCompanyID
            ' Year comes from the combo box, not gCurrentYear, so this report follows the user's
            ' selected year.
            pFiscalYear.Value = inForm.cmbYear.SelectedValue
            pFiscalMonth.Value = sFiscalMonth
            pReturnResult.Value = 1

            ' Parameters are passed in a different order from their declaration; with
            ' CommandType.StoredProcedure SqlClient binds them by name, so order does not matter.
            dsFields = gf_ExecuteStoredProcedureDataSet(CommandType.StoredProcedure, sSPName,
                                                        pFiscalYear, pFiscalMonth, pCompanyID, pReturnResult)

            ' An empty result leaves every box unchanged; otherwise the first row's year and
            ' period drive both combo boxes.
            With dsFields.Tables(0)
                If .Rows.Count > 0 Then
                    inForm.cmbYear.SelectedValue = .Rows(0)("FiscalYear")
                    inForm.cmbPeriod.SelectedValue = .Rows(0)("FiscalMonth")

                    For i As Integer = 0 To .Rows.Count - 1
                        ' Each row is routed by its Description text, and a row whose Description
                        ' matches none of the branches is ignored. A DBNull in a column read here
                        ' fails the implicit string conversion, and the Catch below reports it.
                        If .Rows(i)("Description") = "Capital Allowance B/F" Then
                            inForm.txtCABF.Text = .Rows(i)("Total")
                        ElseIf .Rows(i)("Description") = "Historical Adjustment" Then
                            inForm.txtHistoricalAdjustment.Text = .Rows(i)("Total")
                        ElseIf .Rows(i)("Description") = "Initial Allowance" Then
                            inForm.txtCAInitialAllowance.Text = .Rows(i)("Total")
                        ElseIf .Rows(i)("Description") = "Annual Allowance" Then
                            inForm.txtCAAnnualAllowance.Text = .Rows(i)("Total")
                        ElseIf .Rows(i)("Description") = "Initial Allowance Tax Written Down" Then
                            inForm.txtInitialAllowance.Text = .Rows(i)("Total")
                        ElseIf .Rows(i)("Description") = "Annual Allowance Tax Written Down" Then
                            inForm.txtAnnualAllowance.Text = .Rows(i)("Total")
                        ElseIf .Rows(i)("Description") = "Capital Allowance Forfeithed" Then
                            ' Three-value rows fill a trio of boxes: the schedule-linked figure,
                            ' the manual figure (the box saved by gf_SaveRecord), and the total.
                            inForm.txtForfeithed.Text = .Rows(i)("LinktoCASchedule")
                            inForm.txtForfeithed1.Text = .Rows(i)("CAManual")
                            inForm.txtForfeithed2.Text = .Rows(i)("Total")
                        ElseIf .Rows(i)("Description") = "Capital Allowance Utilised" Then
                            inForm.txtCAUtilised.Text = .Rows(i)("LinktoCASchedule")
                            inForm.txtCAUtilised1.Text = .Rows(i)("CAManual")
                            inForm.txtCAUtilised2.Text = .Rows(i)("Total")
                        ElseIf .Rows(i)("Description") = "IBA Utilised" Then
                            inForm.txtIBAUtilised.Text = .Rows(i)("LinktoCASchedule")
                            inForm.txtIBAUtilised1.Text = .Rows(i)("CAManual")
                            inForm.txtIBAUtilised2.Text = .Rows(i)("Total")

                        ElseIf .Rows(i)("Description") = "Other Adjustment" Then
                            inForm.txtOtherAdjustment.Text = .Rows(i)("LinktoCASchedule")
                            inForm.txtOtherAdjustment1.Text = .Rows(i)("CAManual")
                            inForm.txtOtherAdjustment2.Text = .Rows(i)("Total")
                        ElseIf .Rows(i)("Description") = "Net Balancing Allowance/(Charges)" Then
                            inForm.txtCANetBalancing.Text = .Rows(i)("Total")
                        ElseIf .Rows(i)("Description") = "Balance Carry Forward" Then
                            inForm.txtManualTotal3.Text = .Rows(i)("Total")

                        ElseIf .Rows(i)("Description") = "Sub Total" Then
                            inForm.txtManualTotal2.Text = .Rows(i)("Total")
                        End If
                    Next


                End If
            End With

        Catch ex As Exception
            gclsError.gf_ErrorHandler(ex, True)
        End Try
    End Function

    ''' <summary>
    ''' Sets the result before any checks, so a clean form returns True. The only rule is that the
    ''' manual forfeited amount must not be negative.
    ''' </summary>
    Public Overloads Function gf_Validate(ByRef inForm As Trx_CapitalAllowanceSum) As Boolean
        Try
            gf_Validate = True
            ' Clears marks left by earlier validations, so only current problems are shown.
            mdiMain.ErrorProvider.Clear()

            If IsDBNumberNull(inForm.txtForfeithed1.Text) < 0 Then
                mdiMain.ErrorProvider.SetError(inForm.txtForfeithed1, resourcesError.GetString("NegativeValue"))
                gf_Validate = False
                ' Jumps past the Catch to the label at the end, keeping the False result and the
                ' error mark on the box.
                GoTo ErrorHandler
            End If


            gf_Validate = gf_Validate
        Catch ex As Exception
            ' Passes False to the handler here, while every other method in the class passes True.
            gclsError.gf_ErrorHandler(ex, False)
        End Try
ErrorHandler:
    End Function

    ''' <summary>
    ''' Asks the computation procedure for net adjusted income for the combo-selected year and
    ''' period and writes it into txtNetAdjIncome. It has no Try, so failures go to the caller's
    ''' handler; both callers wrap this call in one.
    ''' </summary>
    Private Sub getNetAdjustedIncome(ByRef inform As Trx_CapitalAllowanceSum)
        Dim pCompanyID As SqlClient.SqlParameter
        Dim pFiscalYear As SqlClient.SqlParameter
        Dim pFiscalMonth As SqlClient.SqlParameter
        Dim sSPName As String
        Dim pNetAdjIncome As SqlClient.SqlParameter
        pCompanyID = New SqlClient.SqlParameter("@sCompanyID", SqlDbType.NVarChar, 20)
        pFiscalYear = New SqlClient.SqlParameter("@sYear", SqlDbType.NVarChar, 20)
        pFiscalMonth = New SqlClient.SqlParameter("@sPeriod", SqlDbType.NVarChar, 20)
        ' Output value arrives as text up to 25 characters and is shown as-is.
        pNetAdjIncome = New SqlClient.SqlParameter("@nNetAdjIncomeRtn", SqlDbType.NVarChar, 25)

        sSPName = "Finproc_Trx_CapitalAllowanceSummary_Computation"

        pCompanyID.Value = gCompanyID
        pFiscalYear.Value = inform.cmbYear.SelectedValue
        pFiscalMonth.Value = inform.cmbPeriod.SelectedValue
        pNetAdjIncome.Direction = ParameterDirection.Output
        gf_ExecuteStoredProcedure(CommandType.StoredProcedure, sSPName, pCompanyID, pFiscalYear, pFiscalMonth, pNetAdjIncome)
        ' A database NULL, for example when the period has no data, is shown as "0" instead of
        ' being left blank.
        If IsDBNull(pNetAdjIncome.Value) = True Then
            inform.txtNetAdjIncome.Text = "0"
        Else
            inform.txtNetAdjIncome.Text = (pNetAdjIncome.Value)
        End If

    End Sub

    ''' <summary>
    ''' Rebuilds the computed boxes for the selected year and period. One procedure gives the
    ''' brought-forward total and a second gives four movement totals through output parameters.
    ''' gf_RetrieveSum then fills the schedule-linked boxes from earlier periods.
    ''' </summary>
    Public Function gf_RetrievePeriodSum(ByRef inForm As Trx_CapitalAllowanceSum) As Boolean
        Dim pCompanyID As SqlClient.SqlParameter
        Dim pFiscalYear As SqlClient.SqlParameter
        Dim pFiscalMonth As SqlClient.SqlParameter
        Dim sSPName As String
        Dim pTotalIA As SqlClient.SqlParameter
        Dim pTotalAA As SqlClient.SqlParameter
        Dim pTotalTaxIA As SqlClient.SqlParameter
        Dim pTotalTaxAA As SqlClient.SqlParameter
        Dim pTotalBF As SqlClient.SqlParameter
        Try

            pCompanyID = New SqlClient.SqlParameter("@sCompanyID", SqlDbType.NVarChar, 20)
            pFiscalYear = New SqlClient.SqlParameter("@sYear", SqlDbType.NVarChar, 20)
            pFiscalMonth = New SqlClient.SqlParameter("@sPeriod", SqlDbType.NVarChar, 20)
            pTotalIA = New SqlClient.SqlParameter("@TotalIA", SqlDbType.Float)
            pTotalAA = New SqlClient.SqlParameter("@TotalAA ", SqlDbType.Float)
            pTotalTaxIA = New SqlClient.SqlParameter("@TotalTaxIA", SqlDbType.Float)
            pTotalTaxAA = New SqlClient.SqlParameter("@TotalTaxAA ", SqlDbType.Float)
            pTotalBF = New SqlClient.SqlParameter("@TotalBF ", SqlDbType.Float)

            sSPName = "Movement_CapitalAllowanceBF_Summary"

            pCompanyID.Value = gCompanyID
            pFiscalYear.Value = inForm.cmbYear.SelectedValue
            pFiscalMonth.Value = inForm.cmbPeriod.SelectedValue

            ' The first procedure receives only the brought-forward output; the other four outputs
            ' are set just before the second call, which uses them.
            pTotalBF.Direction = ParameterDirection.Output
            gf_ExecuteStoredProcedure(CommandType.StoredProcedure, sSPName, pCompanyID, pFiscalYear, pFiscalMonth, pTotalBF)

            ' Each output is handled the same way: DBNull becomes "0", and any other value is
            ' assigned through implicit string conversion.
            If IsDBNull(pTotalBF.Value) = True Then
                inForm.txtCABF.Text = "0"
            Else
                inForm.txtCABF.Text = pTotalBF.Value
            End If

            ' The same company, year and period parameter objects are passed again to the second
            ' procedure.
            sSPName = "Movement_CapitalAllowance_Summary"

            pTotalIA.Direction = ParameterDirection.Output
            pTotalAA.Direction = ParameterDirection.Output
            pTotalTaxIA.Direction = ParameterDirection.Output
            pTotalTaxAA.Direction = ParameterDirection.Output

            gf_ExecuteStoredProcedure(CommandType.StoredProcedure, sSPName, pCompanyID, pFiscalYear, pFiscalMonth, pTotalIA, pTotalAA, pTotalTaxIA, pTotalTaxAA)

            If IsDBNull(pTotalIA.Value) = True Then
                inForm.txtCAInitialAllowance.Text = "0"
            Else
                inForm.txtCAInitialAllowance.Text = pTotalIA.Value
            End If

            If IsDBNull(pTotalAA.Value) = True Then
                inForm.txtCAAnnualAllowance.Text = "0"
            Else
                inForm.txtCAAnnualAllowance.Text = pTotalAA.Value
            End If

            If IsDBNull(pTotalTaxIA.Value) = True Then
                inForm.txtInitialAllowance.Text = "0"
            Else
                inForm.txtInitialAllowance.Text = pTotalTaxIA.Value
            End If

            If IsDBNull(pTotalTaxAA.Value) = True Then
                inForm.txtAnnualAllowance.Text = "0"
            Else
                inForm.txtAnnualAllowance.Text = pTotalTaxAA.Value
            End If

            ' Runs last so the schedule-linked boxes reflect periods before the one just loaded.
            gf_RetrieveSum(inForm)

        Catch ex As Exception
            gclsError.gf_ErrorHandler(ex, True)
        End Try
    End Function

    ''' <summary>
    ''' Sums four amounts over all saved periods strictly before the selected one in gCurrentYear.
    ''' Selecting period 4 sums periods 1 to 3. Selecting period 1 finds no rows, so each SUM is
    ''' NULL and ISNULL turns it into 0.
    ''' </summary>
    Private Function gf_RetrieveSum(ByRef inForm As Trx_CapitalAllowanceSum) As Boolean
        Dim dsFields As DataSet
        Try
            ' Aggregates without GROUP BY always return one row, so the row-count test below holds
            ' even when no earlier periods exist.
            dsFields = gf_ExecuteStoredProcedureDataSet(CommandType.Text, "Select ISNULL(SUM(CapitalAllowanceForfeithed),0) AS CapitalAllowanceForfeithed, ISNULL(SUM(OtherAdjustment),0) AS OtherAdjustment ,ISNULL(SUM(IBAUtilised),0) AS IBAUtilised, ISNULL(SUM(CapitalAllowanceUtilised),0) AS CapitalAllowanceUtilised From Trx_CapitalAllowanceSummary Where CompanyID = @CompanyID AND FiscalYear = @FiscalYear AND CAST(FiscalMonth as int) < @FiscalMonth",
                                                        GetTextParameter("@CompanyID", gCompanyID), GetTextParameter("@FiscalYear", gCurrentYear),
                                                        GetTextParameter("@FiscalMonth", inForm.cmbPeriod.SelectedValue))

            With dsFields.Tables(0)

                If .Rows.Count > 0 Then
                    If .Rows(0)("CapitalAllowanceForfeithed").ToString <> "" Then
                        ' These sums go into the schedule-linked boxes, the first box of each trio
                        ' also filled by gf_RetrieveRecord.
                        inForm.txtForfeithed.Text = .Rows(0)("CapitalAllowanceForfeithed")
                        inForm.txtOtherAdjustment.Text = .Rows(0)("OtherAdjustment")
                        inForm.txtIBAUtilised.Text = .Rows(0)("IBAUtilised")
                        inForm.txtCAUtilised.Text = .Rows(0)("CapitalAllowanceUtilised")
                    End If

                End If
            End With

        Catch ex As Exception
            gclsError.gf_ErrorHandler(ex, True)
        End Try

    End Function

    ''' <summary>
    ''' Moves cmbPeriod to the period after the last saved one, unless the last saved period already
    ''' equals the maximum from retrieveMaxPeriod. With rows saved up to 5 and a maximum of 12, it
    ''' selects 6; with rows up to 12, it stays on 12.
    ''' </summary>
    Private Sub retrieveNextPeriod(ByRef inform As Trx_CapitalAllowanceSum)
        Dim dsPeriod As DataSet
        Dim sNewPeriod As String
        Dim sMonth As String
        Dim sPeriod As String
        Dim sQuery As Object
        Try
            sNewPeriod = retrieveMaxPeriod("")
            ' Period 99 is excluded so it never counts as the last saved period; the cast makes
            ' MAX numeric, so 10 beats 9.
            sQuery = "SELECT MAX(CAST(FiscalMonth AS int)) As MaxMonth FROM Trx_CapitalAllowanceSummary " & _
                            "WHERE CompanyID=@CompanyID AND FiscalYear=@FiscalYear AND CAST(FiscalMonth as int) <> '99'"
            dsPeriod = gf_ExecuteStoredProcedureDataSet(CommandType.Text, sQuery,
                                                        GetTextParameter("@CompanyID", gCompanyID), GetTextParameter("@FiscalYear", gCurrentYear))
            sPeriod = inform.cmbPeriod.SelectedValue
            With dsPeriod.Tables(0)
                If .Rows.Count > 0 Then
                    ' With no saved rows MAX is NULL and the selection is left unchanged.
                    If IsDBNull(.Rows(0)("MaxMonth")) = False Then
                        sMonth = .Rows(0)("MaxMonth")
                        ' This is a string comparison between the numeric maximum and
                        ' retrieveMaxPeriod's result, so both must be written the same way (for
                        ' example "12") to count as equal.
                        If sMonth <> sNewPeriod Then
                            sPeriod = CStr(CInt(sMonth) + 1)
                            inform.cmbPeriod.SelectedValue = sPeriod
                        Else
                            inform.cmbPeriod.SelectedValue = sMonth
                        End If
                    End If
                End If
            End With

        Catch ex As Exception
            gclsError.gf_ErrorHandler(ex, True)
        End Try
    End Sub

    ''' <summary>
    ''' Returns the number of rows for the period in gCurrentYear as an untyped Object, and Nothing
    ''' if the query fails.
    ''' </summary>
    Public Function gf_CheckRow(ByRef inForm As Trx_CapitalAllowanceSum, ByRef sFiscalMonth As String)
        Dim nNumRow As Integer
        Dim dsCheck As DataSet

        Try
            'make checking of the row first.
            'If the fiscal month is yet to enter then we will add, else we will update.
            dsCheck = gf_ExecuteStoredProcedureDataSet(CommandType.Text, "Select * From Trx_CapitalAllowanceSummary Where CompanyID = @CompanyID AND FiscalYear = @FiscalYear AND CAST(FiscalMonth as int) = @FiscalMonth",
                                                       GetTextParameter("@CompanyID", gCompanyID), GetTextParameter("@FiscalYear", gCurrentYear),
                                                       GetTextParameter("@FiscalMonth", sFiscalMonth))
            nNumRow = dsCheck.Tables(0).Rows.Count
            gf_CheckRow = nNumRow

        Catch ex As Exception
            gclsError.gf_ErrorHandler(ex, True)
        End Try
    End Function

    ''' <summary>
    ''' Builds every text-query parameter as NVarChar(20), including period values that the SQL
    ''' compares as integers after conversion.
    ''' </summary>
    Private Function GetTextParameter(ByVal sName As String, ByVal oValue As Object) As SqlClient.SqlParameter
        Dim pParam As New SqlClient.SqlParameter(sName, SqlDbType.NVarChar, 20)
        ' Nothing becomes an empty string, so the parameter always has a value assigned.
        If oValue Is Nothing Then
            pParam.Value = String.Empty
        Else
            pParam.Value = oValue
        End If
        Return pParam
    End Function

End Class
