Imports System.data
Imports Microsoft.VisualBasic
Imports System.Data.SqlClient
Public Class clsDeferredIncome
    Inherits clsData


#Region "Generic Subs"

    ''' <summary>
    ''' The parameterless overrides have empty bodies, so each returns its type's default value
    ''' (False or Nothing); the overloads that take a Trx_DeferredIncome form carry out validation,
    ''' loading, saving and deleting.
    ''' </summary>
    Public Overrides Function gf_Validate() As Boolean
    End Function

    Public Overrides Function gf_SaveRecord() As Boolean
    End Function

    Public Overrides Function gf_RetrieveRecord() As DataSet
    End Function

    Public Overrides Function gf_IntializeForm() As Boolean
    End Function

    Public Overrides Function gf_DeleteRecord() As Boolean
    End Function


#End Region

#Region "Friend Subs"

    Public Overloads Function gf_Validate(ByRef inForm As Trx_DeferredIncome) As Boolean
        Try
            gf_Validate = True
            ' Markers from an earlier validation are cleared first, so only the error found in
            ' this pass is shown.
            mdiMain.ErrorProvider.Clear()

            ''validate Combination Field 
            If inForm.cmbItemDesc.Text = "" Then
                ' Each check sets its marker and exits right away, so at most one field is flagged
                ' per call, and the item description is checked before the closing balance.
                mdiMain.ErrorProvider.SetError(inForm.cmbItemDesc, gclsError.resourcesError.GetString("FinanceLeaveItemDesc"))
                gf_Validate = False
                Exit Function
            End If
            ' The closing balance text is passed through clsExtended.IsDBNumberNull, and the
            ' result is compared with zero. Only a negative result fails, so zero is accepted.
            If clsExtended.IsDBNumberNull(inForm.txtClosing.Text) < 0 Then
                mdiMain.ErrorProvider.SetError(inForm.txtClosing, gclsError.resourcesError.GetString("NegativeValue"))
                gf_Validate = False
                Exit Function
            End If

        Catch ex As Exception
            gclsError.gf_ErrorHandler(ex, False)
        End Try
    End Function

    Public Overloads Function gf_IntializeForm(ByRef inForm As Trx_DeferredIncome) As Boolean
        Dim sSql As String
        Dim ds As DataSet

        ' Loads every deferred-income row of the current company and year, with its account
        ' description, except rows whose fiscal month is 99. Months are cast to int for ordering,
        ' so months 1, 2 and 10 sort as 1, 2, 10 rather than 1, 10, 2.
        sSql = "Select M_AccCode.Description, Trx_DeferredIncomeTD.* From Trx_DeferredIncomeTD INNER JOIN M_AccCode ON Trx_DeferredIncomeTD.AccCode = M_AccCode.AccCode Where Trx_DeferredIncomeTD.CompanyID = '" & gCompanyID & "'AND M_AccCode.CompanyID = '" & gCompanyID & "' AND CAST(Trx_DeferredIncomeTD.FiscalMonth as int)<> '99' AND Trx_DeferredIncomeTD.FiscalYear = '" & gCurrentYear & "' ORDER BY cast(Trx_DeferredIncomeTD.FiscalMonth as int)"
        ds = clsConnection.gf_ExecuteDataset(sSql)

        With inForm
            .dgDeferredIncome.DataSource = ds.Tables(0)
            .dgDeferredIncome.Refresh()
            ' The key columns are hidden. FiscalYear still gets a header and display position,
            ' which would only show if it were made visible again.
            .dgDeferredIncome.Columns("CompanyID").Visible = False
            .dgDeferredIncome.Columns("AccCode").Visible = False
            .dgDeferredIncome.Columns("FiscalYear").Visible = False
            .dgDeferredIncome.Columns("Description").HeaderText = "Description"
            .dgDeferredIncome.Columns("FiscalYear").HeaderText = "Year"
            .dgDeferredIncome.Columns("FiscalMonth").HeaderText = "Period"
            .dgDeferredIncome.Columns("HistoricalAdjustment").HeaderText = "Historical Adjustment"
            .dgDeferredIncome.Columns("ClosingBalance").HeaderText = "Closing Balance"
            .dgDeferredIncome.Columns("FiscalYear").DisplayIndex = 0
            .dgDeferredIncome.Columns("FiscalMonth").DisplayIndex = 1
            .dgDeferredIncome.Columns("Description").DisplayIndex = 2
        End With
        ds.Dispose()
        ' The year list comes from M_Year for the company. DropDownList limits the user to the
        ' listed years, and the list starts on gCurrentYear.
        ds = clsConnection.gf_ExecuteDataset("Select FiscalYear From M_Year Where CompanyID ='" & gCompanyID & "'  ORDER BY FiscalYear ")
        With inForm.cmbFinancialYear
            .DropDownStyle = ComboBoxStyle.DropDownList
            .DataSource = ds.Tables(0)
            .DisplayMember = (ds.Tables(0).Columns(0)).ToString
            .ValueMember = (ds.Tables(0).Columns(0)).ToString
            .SelectedValue = gCurrentYear
        End With
        ds.Dispose()
        ' Period choices are the fiscal months defined in M_Period for the current year, in
        ' numeric order.
        sSql = "Select FiscalMonth From M_Period Where CompanyID ='" & gCompanyID & "' AND FiscalYear ='" & gCurrentYear & "'Order by CAST(FiscalMonth AS int)"

        ds = clsConnection.gf_ExecuteDataset(sSql)
        With inForm.cmbPeriod
            .DropDownStyle = ComboBoxStyle.DropDownList
            .DataSource = ds.Tables(0)
            .DisplayMember = (ds.Tables(0).Columns(0)).ToString
            .ValueMember = (ds.Tables(0).Columns(0)).ToString
            ' In YEAR mode the period picker and its label are hidden, and the period text comes
            ' from clsExtended.retrieveMaxPeriod instead of a user choice. In any other mode both
            ' are shown.
            If gTransactionYearType = "YEAR" Then
                .Visible = False
                inForm.lblPeriod.Visible = False
                .Text = clsExtended.retrieveMaxPeriod("")
            Else
                .Visible = True
                inForm.lblPeriod.Visible = True
            End If
        End With
        ds.Dispose()
        ' Only accounts with group type B-3 are offered. The combo uses DropDown style, so a
        ' description not in the list can be typed. gf_CheckAccCodeChanged and gf_SaveRecord
        ' handle such new text.
        ds = clsConnection.gf_ExecuteDataset("select AccCode, Description from M_AccCode Where CompanyID ='" & gCompanyID & "' AND GroupType = 'B-3'  ORDER BY Description")
        With inForm.cmbItemDesc
            .DropDownStyle = ComboBoxStyle.DropDown
            .DataSource = ds.Tables(0)
            .DisplayMember = (ds.Tables(0).Columns(1)).ToString
            .ValueMember = (ds.Tables(0).Columns(0)).ToString
        End With

        'Checking the user security based on the login group ID
        gclsLogin.gf_Login(inForm, "Trx_DeferredIncome", gGroupId)

    End Function

    ''' <summary>
    ''' Fills the form for one account and month of the current year, then derives the
    ''' brought-forward balance from the previous period and the movement. sMonth is ByRef, so the
    ''' caller sees the month that was finally used.
    ''' </summary>
    Public Overloads Function gf_RetrieveRecord(ByRef inForm As Trx_DeferredIncome, ByRef AccCode As Integer, ByRef sMonth As String, Optional ByRef sRetType As String = "") As Boolean
        Dim sSql As String
        Dim ds As DataSet
        Dim dt As DataTable
        Dim sFinVal As String
        Dim sPrvMonth As String
        Dim sPrvFYear As String
        Try

            ' With "NextPeriod", the period picker is first moved by retrieveNextPeriod, and its
            ' new selection replaces the month passed in.
            If sRetType = "NextPeriod" Then
                retrieveNextPeriod(inForm)
                sMonth = inForm.cmbPeriod.SelectedValue
            End If


            sSql = "select M_AccCode.AccCode, Trx_DeferredIncomeTD.FiscalYear,Trx_DeferredIncomeTD.FiscalMonth,Trx_DeferredIncomeTD.HistoricalAdjustment, Trx_DeferredIncomeTD.ClosingBalance " & _
                "from Trx_DeferredIncomeTD Inner Join M_AccCode  On Trx_DeferredIncomeTD.AccCode = M_AccCode.AccCode Where Trx_DeferredIncomeTD.CompanyID ='" & gCompanyID & "' AND M_AccCode.CompanyID = '" & gCompanyID & "'" & "AND Trx_DeferredIncomeTD.FiscalYear ='" & gCurrentYear & _
                "' AND Trx_DeferredIncomeTD.AccCode='" & AccCode & "' AND CAST(FiscalMonth as int) = '" & sMonth & "'"

            ds = clsConnection.gf_ExecuteDataset(sSql)
            dt = ds.Tables(0)
            ' The form fields are filled from the first matching row. Amounts are shown with no
            ' decimal places.
            If dt.Rows.Count > 0 Then

                'AccCode
                inForm.cmbItemDesc.SelectedValue = dt.Rows(0).Item("AccCode")
                'Year
                inForm.cmbFinancialYear.SelectedValue = dt.Rows(0).Item("FiscalYear")
                'Period
                inForm.cmbPeriod.SelectedValue = dt.Rows(0).Item("FiscalMonth")
                'Historical Adjustment
                inForm.txtHistoricalAdj.Text = FormatNumber(dt.Rows(0).Item("HistoricalAdjustment"), 0)
                'Closing Balance
                inForm.txtClosing.Text = FormatNumber(dt.Rows(0).Item("ClosingBalance"), 0)

            Else
                ' When no row exists for this account and month, the amount fields are zeroed so
                ' that the movement calculation below still has numbers.
                inForm.txtClosing.Text = 0
                inForm.txtHistoricalAdj.Text = 0
                inForm.txtClosing.Text = 0
            End If
            dt = Nothing

            ' In period mode, any period after 1 looks back to the prior month of the same year;
            ' for example, period 4 uses period 3. Period 1, and every call in YEAR mode, use the
            ' last period of the previous financial year as reported by clsExtended.
            If gTransactionYearType <> "YEAR" Then
                If inForm.cmbPeriod.SelectedValue <> 1 Then
                    sPrvFYear = gCurrentYear
                    sPrvMonth = inForm.cmbPeriod.SelectedValue - 1
                    If gTransactionYearType <> "YEAR" Then
                        ' For periods after the first, the shown historical adjustment is reset to
                        ' 0. As a result it only enters the movement for period 1 or in YEAR mode.
                        inForm.txtHistoricalAdj.Text = 0
                    End If
                Else
                    sPrvFYear = clsExtended.retrievePreviousFinancialYear()
                    sPrvMonth = clsExtended.retrieveMaxPeriod(sPrvFYear)
                End If

            Else

                sPrvFYear = clsExtended.retrievePreviousFinancialYear()
                sPrvMonth = clsExtended.retrieveMaxPeriod(sPrvFYear)
            End If

            ' The previous period's closing balance is read for the same account and company. If
            ' no row is found, the balance brought forward is 0.
            sSql = "select ClosingBalance from Trx_DeferredIncomeTD A Inner Join M_AccCode B On A.AccCode = B.AccCode " & _
            "Where A.AccCode='" & AccCode & "' AND CAST(A.FiscalMonth as int)='" & sPrvMonth & "' AND A.FiscalYear ='" & sPrvFYear & "' AND A.CompanyID='" & gCompanyID & "'" _
            & "AND B.CompanyID='" & gCompanyID & "'"

            ' The first dataset is disposed before the variable is reused for the second query.
            ds.Dispose()

            ds = clsConnection.gf_ExecuteDataset(sSql)
            dt = ds.Tables(0)
            If dt.Rows.Count > 0 Then
                sFinVal = dt.Rows(0).Item("ClosingBalance")
            Else
                sFinVal = 0
            End If

            ' Movement is closing minus historical adjustment minus balance brought forward. For
            ' example, closing 1000, adjustment 100 and brought forward 600 give a movement of
            ' 300.
            dt = Nothing
            'Prvious Financial Year Balance
            inForm.txtBalanceBF.Text = CDbl(sFinVal)
            'Movement
            inForm.txtMovement.Text = FormatNumber(CDbl(inForm.txtClosing.Text) - CDbl(inForm.txtHistoricalAdj.Text) - CDbl(inForm.txtBalanceBF.Text), 0)

        Catch ex As Exception
            gclsError.gf_ErrorHandler(ex, False)
        End Try
    End Function

    ''' <summary>
    ''' Saves in two stages. First it updates or inserts the account in M_AccCode under group B-3
    ''' with the typed description. Then it replaces the detail row for that account, year and
    ''' period by deleting any existing one and inserting the form's amounts. An AccCode of "0"
    ''' marks a new account.
    ''' </summary>
    Public Overloads Function gf_SaveRecord(ByRef inForm As Trx_DeferredIncome, ByRef AccCode As String) As Boolean
        Dim ds As DataSet
        Dim prmCompanyid As New SqlParameter("@CompanyID", SqlDbType.NVarChar, 20)
        Dim prmDescription As New SqlParameter("@Description", SqlDbType.NVarChar, 100)
        Dim prmGroupType As New SqlParameter("@GroupType", SqlDbType.NVarChar, 20)
        Dim prmReturnAccCode As New SqlParameter("@AccCodeRtn", SqlDbType.Int)

        Dim prmAccCode As New SqlParameter("@AccCode", SqlDbType.Int, 20)

        Dim prmCompanyIDDt As New SqlParameter("@CompanyID", SqlDbType.NVarChar, 20)
        Dim prmFYear As New SqlParameter("@FiscalYear", SqlDbType.NVarChar, 20)
        Dim prmFMonth As New SqlParameter("@FiscalMonth", SqlDbType.NVarChar, 20)
        Dim prmHistoricalAdj As New SqlParameter("@HistoricalAdjustment", SqlDbType.NVarChar, 20)
        Dim prmClosingBalance As New SqlParameter("@ClosingBalance", SqlDbType.NVarChar, 20)

        Dim strProc As String

        '' validate AccCode exist or not
        ds = clsConnection.gf_ExecuteDataset("Select * From M_AccCode Where CompanyID ='" & gCompanyID & "' AND AccCode ='" & AccCode & "'")
        ' If the account code exists for this company, the update procedure runs with that code.
        ' Otherwise the insert procedure runs with @AccCode 0 and @AccCodeRtn as an output
        ' parameter, whose value later becomes the account code of the detail row.
        If ds.Tables(0).Rows.Count > 0 Then
            strProc = "Finproc_M_AccCodeUpdate"
            prmAccCode.Value = AccCode
            AccCode = AccCode
        Else
            strProc = "Finproc_M_AccCodeInsert"
            prmReturnAccCode.Direction = ParameterDirection.Output
            prmAccCode.Value = "0"
        End If

        prmCompanyid.Value = gCompanyID
        prmDescription.Value = inForm.cmbItemDesc.Text
        prmGroupType.Value = "B-3"

        ' The output parameter is appended only when AccCode is "0"; for an existing account, the
        ' array's last element is Nothing.
        clsConnection.gf_ExecuteStoredProcedure(Data.CommandType.StoredProcedure, strProc, _
        New SqlParameter() {prmCompanyid, prmDescription, prmGroupType, prmAccCode, IIf(AccCode = "0", prmReturnAccCode, Nothing)})
        ds.Dispose()

        ''validate Deffered Code exist or not
        ds = clsConnection.gf_ExecuteDataset("Select * From Trx_DeferredIncomeTD Where CompanyID ='" & gCompanyID & "' AND AccCode ='" & AccCode & "' AND CAST(FiscalMonth as int) = '" & inForm.cmbPeriod.SelectedValue & "' AND FiscalYear ='" & inForm.cmbFinancialYear.SelectedValue & "'")
        ' If a row already exists for this account, year and period, it is deleted first, so the
        ' insert below acts as an overwrite. An error during that delete goes to the error
        ' handler, and the save then continues.
        If ds.Tables(0).Rows.Count > 0 Then
            Try
                strProc = "Finproc_Trx_DeferredIncomeTDDelete"

                If AccCode = "0" Then
                    prmAccCode.Value = prmReturnAccCode.Value
                Else
                    prmAccCode.Value = CInt(AccCode)
                End If

                prmCompanyid.Value = gCompanyID
                prmFYear.Value = inForm.cmbFinancialYear.SelectedValue
                prmFMonth.Value = (inForm.cmbPeriod.SelectedValue)
                clsConnection.gf_ExecuteStoredProcedure(Data.CommandType.StoredProcedure, strProc, _
                New SqlParameter() {prmCompanyid, prmFYear, prmFMonth, prmAccCode})
            Catch ex As Exception
                gclsError.gf_ErrorHandler(ex, True)
            End Try
        End If
        ' The detail insert uses the same account code choice as the delete step: the returned
        ' code for a new account, or the existing code converted to Integer.
        strProc = "Finproc_Trx_DeferredIncomeTDInsert"
        If AccCode = "0" Then
            prmAccCode.Value = prmReturnAccCode.Value
        Else
            prmAccCode.Value = CInt(AccCode)
        End If

        prmCompanyIDDt.Value = gCompanyID
        prmFYear.Value = inForm.cmbFinancialYear.SelectedValue
        prmFMonth.Value = (inForm.cmbPeriod.SelectedValue)
        prmHistoricalAdj.Value = clsExtended.IsDBNumberNull(inForm.txtHistoricalAdj.Text)
        prmClosingBalance.Value = clsExtended.IsDBNumberNull(inForm.txtClosing.Text)

        clsConnection.gf_ExecuteStoredProcedure(Data.CommandType.StoredProcedure, strProc, _
        New SqlParameter() {prmCompanyIDDt, prmFYear, prmFMonth, prmAccCode, prmHistoricalAdj, prmClosingBalance, Nothing})
        ' The method has no Try block, so an exception from any step reaches the caller, and True
        ' is returned only after the detail insert has run.
        gf_SaveRecord = True
    End Function

    ''' <summary>
    ''' Deletes the detail row chosen by the selected account, year and period. With no declared
    ''' return type, it returns an Object that is always Nothing.
    ''' </summary>
    Public Overloads Function gf_DeleteRecord(ByRef inForm As Trx_DeferredIncome)
        Dim strProc As String
        Try
            Dim prmCompanyIDDt As New SqlParameter("@CompanyID", SqlDbType.NVarChar, 20)
            Dim prmFYear As New SqlParameter("@FiscalYear", SqlDbType.NVarChar, 20)
            Dim prmFMonth As New SqlParameter("@FiscalMonth", SqlDbType.NVarChar, 20)

            Dim prmAccCodeDt As New SqlParameter("@AccCode", SqlDbType.Int)
            strProc = "Finproc_Trx_DeferredIncomeTDDelete"
            prmAccCodeDt.Value = inForm.cmbItemDesc.SelectedValue
            prmCompanyIDDt.Value = gCompanyID
            prmFYear.Value = inForm.cmbFinancialYear.SelectedValue
            prmFMonth.Value = (inForm.cmbPeriod.SelectedValue)
            clsConnection.gf_ExecuteStoredProcedure(Data.CommandType.StoredProcedure, strProc, _
            New SqlParameter() {prmCompanyIDDt, prmFYear, prmFMonth, prmAccCodeDt})
        Catch ex As Exception
            gclsError.gf_ErrorHandler(ex, True)
        End Try
    End Function

    ''' <summary>
    ''' Moves the period picker to the month after the highest month already saved for the selected
    ''' account in the current year. For example, with months up to 5 saved and a maximum period of
    ''' 12, period 6 is selected. When the highest saved month equals the maximum period, that month
    ''' stays selected.
    ''' </summary>
    Private Sub retrieveNextPeriod(ByRef inform As Trx_DeferredIncome)
        Dim sCom As String
        Dim MaxPeriod As String
        Dim dtMaxMonth As DataTable
        Dim ds As DataSet
        Dim MaxMonth As String
        Try

            ' The maximum period and the MAX result are compared as strings, so the two must have
            ' the same text form (for example "12") to count as equal.
            MaxPeriod = clsExtended.retrieveMaxPeriod("")
            sCom = "SELECT MAX(CAST(FiscalMonth AS int)) As MaxMonth FROM Trx_DeferredIncomeTD " & _
            "WHERE CompanyID ='" & gCompanyID & _
            "' AND FiscalYear ='" & gCurrentYear & _
            "' AND AccCode ='" & inform.cmbItemDesc.SelectedValue & "'"

            ds = clsConnection.gf_ExecuteDataset(sCom)
            ' The current selection is the default. If the account has no rows, MAX returns NULL
            ' and the picker is left unchanged.
            MaxMonth = inform.cmbPeriod.SelectedValue
            dtMaxMonth = ds.Tables(0)
            If dtMaxMonth.Rows.Count > 0 Then
                If Not IsDBNull(dtMaxMonth.Rows(0).Item("MaxMonth")) Then
                    sCom = dtMaxMonth.Rows(0).Item("MaxMonth")
                    If sCom <> MaxPeriod Then
                        MaxMonth = CInt(sCom) + 1
                        inform.cmbPeriod.SelectedValue = MaxMonth
                    Else
                        inform.cmbPeriod.SelectedValue = sCom
                    End If
                End If
            End If
            dtMaxMonth = Nothing
        Catch ex As Exception
            gclsError.gf_ErrorHandler(ex, True)
        End Try
    End Sub

    ''' <summary>
    ''' Returns the account code of the saved row for the given account, current year and month, or
    ''' an uninitialized String (Nothing) when no such row exists. Unlike gf_RetrieveRecord, this
    ''' query does not filter M_AccCode by company.
    ''' </summary>
    Public Function gf_CheckAccCode(ByRef inForm As Trx_DeferredIncome, ByRef AccCode As Integer, ByRef sMonth As String)
        Dim AccCode1 As String
        Dim sSql As String
        Dim ds As DataSet
        Try

            sSql = "select M_AccCode.AccCode, Trx_DeferredIncomeTD.FiscalYear,Trx_DeferredIncomeTD.FiscalMonth,Trx_DeferredIncomeTD.HistoricalAdjustment, Trx_DeferredIncomeTD.ClosingBalance " & _
                   "from Trx_DeferredIncomeTD Inner Join M_AccCode  On Trx_DeferredIncomeTD.AccCode = M_AccCode.AccCode Where Trx_DeferredIncomeTD.CompanyID ='" & gCompanyID & "' " & _
                   "AND Trx_DeferredIncomeTD.FiscalYear ='" & gCurrentYear & "' AND Trx_DeferredIncomeTD.AccCode='" & AccCode & "' AND CAST(FiscalMonth as int)= '" & sMonth & "'"
            ds = clsConnection.gf_ExecuteDataset(sSql)
            Dim dt As DataTable = ds.Tables(0)
            If dt.Rows.Count > 0 Then
                AccCode1 = dt.Rows(0).Item("AccCode")
            End If
            dt = Nothing
            gf_CheckAccCode = AccCode1
        Catch ex As Exception
            gclsError.gf_ErrorHandler(ex, False)
        End Try

    End Function

    ''' <summary>
    ''' Converts the typed item description into an account code, looking only at B-3 accounts that
    ''' have at least one deferred-income row for the company in any year or period. It returns 0
    ''' when none matches, and gf_SaveRecord treats that value as a new account.
    ''' </summary>
    Public Function gf_CheckAccCodeChanged(ByRef inForm As Trx_DeferredIncome)
        Dim AccCode As String
        Dim sSql As String
        Dim ds As DataSet
        Try


            ' Single quotes in the typed description are doubled, so a description such as Owner's
            ' Fund still forms a valid SQL string and matches the stored text.
            sSql = "select M_AccCode.AccCode, Trx_DeferredIncomeTD.FiscalYear,Trx_DeferredIncomeTD.FiscalMonth,Trx_DeferredIncomeTD.HistoricalAdjustment, Trx_DeferredIncomeTD.ClosingBalance " & _
                    "from Trx_DeferredIncomeTD Inner Join M_AccCode  On Trx_DeferredIncomeTD.AccCode = M_AccCode.AccCode Where Trx_DeferredIncomeTD.CompanyID ='" & gCompanyID & _
                    "' AND M_AccCode.GroupType='B-3' AND M_AccCode.Description='" & Replace(inForm.cmbItemDesc.Text, "'", "''") & "'"

            ds = clsConnection.gf_ExecuteDataset(sSql)
            Dim dt As DataTable = ds.Tables(0)
            If dt.Rows.Count > 0 Then
                AccCode = dt.Rows(0).Item("AccCode")
            Else
                AccCode = 0
            End If
            dt = Nothing
            gf_CheckAccCodeChanged = AccCode
        Catch ex As Exception
            gclsError.gf_ErrorHandler(ex, False)
        End Try

    End Function

#End Region

End Class
