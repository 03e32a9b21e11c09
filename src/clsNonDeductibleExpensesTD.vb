Imports FinDefTax.clsConnection
Imports FinDefTax.clsExtended
Imports FinDefTax.clsError
Imports System.Data.SqlClient
''' <summary>
''' Business logic for the Trx_NonDeductibleExpensesTD form: it fills the form's grid and combos,
''' loads one account and period with its derived figures, and writes or deletes rows in
''' Trx_NonDeductableExpensesTD through stored procedures. Every query and call is scoped by
''' gCompanyID.
''' </summary>
Public Class clsNonDeductibleExpensesTD
    Inherits clsData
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
    ''' Returns True only when an item description is entered and the closing balance is not below
    ''' zero. It stops at the first failing control and marks it on the shared error provider, which
    ''' is cleared first so earlier marks do not linger. Exceptions go to gf_ErrorHandler with
    ''' False.
    ''' </summary>
    Public Overloads Function gf_Validate(ByRef inForm As Trx_NonDeductibleExpensesTD) As Boolean
        Try
            'initialize variable
            gf_Validate = True
            'Clear all the error icons from error provider
            mdiMain.ErrorProvider.Clear()
            ' Only the text is tested, not SelectedValue, so a typed description that is not in
            ' the list passes; gf_SaveRecord then adds it to M_AccCode.
            If inForm.cmbItemDesc.Text = "" Then
                mdiMain.ErrorProvider.SetError(inForm.cmbItemDesc, resourcesError.GetString("FinanceLeaveItemDesc"))
                gf_Validate = False
                Exit Function
            End If
            ' The comparison uses the number IsDBNumberNull returns for the text, so zero passes
            ' and only a value below zero fails.
            If IsDBNumberNull(inForm.txtClosing.Text) < 0 Then
                mdiMain.ErrorProvider.SetError(inForm.txtClosing, resourcesError.GetString("NegativeValue"))
                gf_Validate = False
                Exit Function
            End If
        Catch ex As Exception
            'handle exception
            gclsError.gf_ErrorHandler(ex, False)
        End Try
    End Function
    ''' <summary>
    ''' Fills the form in a fixed order: first the grid of saved rows for gCurrentYear, then the
    ''' year, period and item combos, and finally gclsLogin security for the form. No Try block
    ''' wraps this method, so a failed query or a missing grid column stops it partway through.
    ''' </summary>
    Public Overloads Function gf_IntializeForm(ByRef inForm As Trx_NonDeductibleExpensesTD) As Boolean

        Dim ds As DataSet

        'Input to datagridview
        ds = gf_ExecuteDataset("Select M_AccCode.Description, Trx_NonDeductableExpensesTD.* From Trx_NonDeductableExpensesTD  INNER JOIN M_AccCode " & _
                                " ON Trx_NonDeductableExpensesTD.AccCode = M_AccCode.AccCode Where Trx_NonDeductableExpensesTD.CompanyID = '" & _
                                     gCompanyID & "' AND M_AccCode.CompanyID='" & gCompanyID & "' AND CAST(Trx_NonDeductableExpensesTD.FiscalMonth as int)<> '99' AND Trx_NonDeductableExpensesTD.FiscalYear = '" & gCurrentYear & "'ORDER BY Cast(Trx_NonDeductableExpensesTD.FiscalMonth as int)")

        ' The query leaves out rows with FiscalMonth 99 and sorts by month cast to int, so period
        ' 10 follows 9 rather than 1. Both tables are filtered by gCompanyID because the join
        ' matches on AccCode alone.
        inForm.dgNonDeductibleExpenses.DataSource = ds.Tables(0)

        inForm.dgNonDeductibleExpenses.Refresh()

        ' These column names must match the SELECT, which returns M_AccCode.Description plus every
        ' Trx_NonDeductableExpensesTD column. A name that is not present makes the Columns indexer
        ' throw.
        inForm.dgNonDeductibleExpenses.Columns("CompanyID").Visible = False
        inForm.dgNonDeductibleExpenses.Columns("AccCode").Visible = False
        inForm.dgNonDeductibleExpenses.Columns("FiscalYear").Visible = False

        inForm.dgNonDeductibleExpenses.Columns("Description").HeaderText = "Description"
        inForm.dgNonDeductibleExpenses.Columns("FiscalMonth").HeaderText = "Period"
        inForm.dgNonDeductibleExpenses.Columns("HistoricalAdjustment").HeaderText = "Historical Adjustment"
        inForm.dgNonDeductibleExpenses.Columns("ClosingBalance").HeaderText = "Closing Balance"

        'set column position
        inForm.dgNonDeductibleExpenses.Columns("FiscalYear").DisplayIndex = 0
        ' FiscalYear is hidden but still takes position 0, so the visible order starts with Period
        ' and then Description.
        inForm.dgNonDeductibleExpenses.Columns("FiscalMonth").DisplayIndex = 1
        inForm.dgNonDeductibleExpenses.Columns("Description").DisplayIndex = 2

        ' ds is reassigned for each of the following lookup queries.
        ds.Dispose()

        'input data to year combo box
        ds = gf_ExecuteDataset("Select FiscalYear From M_Year Where CompanyID ='" & gCompanyID & "'")
        ' DropDownList limits the year to values from M_Year. Selecting gCurrentYear afterwards
        ' works only because DataSource and ValueMember are already set.
        inForm.cmbYear.DropDownStyle = ComboBoxStyle.DropDownList
        inForm.cmbYear.DataSource = ds.Tables(0)
        inForm.cmbYear.DisplayMember = ds.Tables(0).Columns(0).ToString
        inForm.cmbYear.ValueMember = ds.Tables(0).Columns(0).ToString
        'assign current year
        inForm.cmbYear.SelectedValue = gCurrentYear
        ds.Dispose()

        'input data to period combo box
        ds = gf_ExecuteDataset("Select FiscalMonth From M_Period Where CompanyID ='" & gCompanyID & "' AND FiscalYear ='" & gCurrentYear & "'Order by CAST(FiscalMonth AS int)")
        ' Periods are loaded only for gCurrentYear, whatever year the combo shows, and they sort
        ' numerically.
        inForm.cmbPeriod.DropDownStyle = ComboBoxStyle.DropDownList
        inForm.cmbPeriod.DataSource = ds.Tables(0)
        inForm.cmbPeriod.DisplayMember = ds.Tables(0).Columns(0).ToString
        inForm.cmbPeriod.ValueMember = ds.Tables(0).Columns(0).ToString
        ' In YEAR mode the period picker and its label are hidden. The period is set to whatever
        ' retrieveMaxPeriod returns for an empty argument, so records are read and saved against
        ' that one period.
        If gTransactionYearType = "YEAR" Then
            inForm.cmbPeriod.Visible = False
            inForm.lblPeriod.Visible = False
            inForm.cmbPeriod.Text = retrieveMaxPeriod("")
        Else
            inForm.cmbPeriod.Visible = True
            inForm.lblPeriod.Visible = True
        End If

        ds.Dispose()

        'input data to description combo box
        ds = gf_ExecuteDataset("select AccCode, Description from M_AccCode Where CompanyID ='" & gCompanyID & "' AND GroupType = 'B-2' " & _
                               " ORDER BY Description ")
        ' DropDown style keeps the combo editable so a new description can be typed. The list
        ' shows Description, its values are AccCode, and only GroupType B-2 accounts are included.
        inForm.cmbItemDesc.DropDownStyle = ComboBoxStyle.DropDown
        inForm.cmbItemDesc.DataSource = ds.Tables(0)
        inForm.cmbItemDesc.DisplayMember = ds.Tables(0).Columns(1).ToString
        inForm.cmbItemDesc.ValueMember = ds.Tables(0).Columns(0).ToString

        'call login function to verify security
        gclsLogin.gf_Login(inForm, "Trx_NonDeductibleExpensesTD", gGroupId)

    End Function
    ''' <summary>
    ''' Loads one account's amounts for one period, then derives the brought-forward balance and the
    ''' movement. The steps run in order: read the current row, choose the previous year and month,
    ''' read that row's closing balance as brought forward, then compute movement. When sRetType is
    ''' "NextPeriod", retrieveNextPeriod first moves the period combo, and that period replaces
    ''' sMonth.
    ''' </summary>
    Public Overloads Function gf_RetrieveRecord(ByRef inForm As Trx_NonDeductibleExpensesTD, ByRef AccCode As Integer, ByVal sMonth As String, Optional ByRef sRetType As String = "") As Boolean
        Try
            Dim ds As DataSet
            Dim sPreviousClosing As String
            Dim sPrevYear As String
            Dim sPrevMonth As String
            Dim sSQL As String

            'Check retrieve type ('NextPeriod' -- get next period; otherwise selected period)
            If sRetType = "NextPeriod" Then
                retrieveNextPeriod(inForm)
                ' sMonth is ByVal, so replacing it here affects only this call.
                sMonth = inForm.cmbPeriod.SelectedValue
            End If

            'select values for respective accode and fiscalmonth
            sSQL = "select M_AccCode.AccCode, Trx_NonDeductableExpensesTD.FiscalYear,Trx_NonDeductableExpensesTD.FiscalMonth," & _
                        "Trx_NonDeductableExpensesTD.HistoricalAdjustment, Trx_NonDeductableExpensesTD.ClosingBalance" & _
                        " from Trx_NonDeductableExpensesTD Inner Join M_AccCode On Trx_NonDeductableExpensesTD.AccCode = M_AccCode.AccCode" & _
                        " Where Trx_NonDeductableExpensesTD.CompanyID ='" & gCompanyID & "' AND M_AccCode.CompanyID='" & gCompanyID & "' AND Trx_NonDeductableExpensesTD.FiscalYear ='" & gCurrentYear & "' AND Trx_NonDeductableExpensesTD.AccCode='" & AccCode & "' AND CAST(Trx_NonDeductableExpensesTD.FiscalMonth AS int) = '" & sMonth & "'"

            ds = gf_ExecuteDataset(sSQL)


            With ds.Tables(0)
                ' When a row is found, the three combos move to the stored account, year and
                ' period, and the amounts are formatted with no decimals. When no row is found,
                ' both amounts are set to 0 so the arithmetic below still has numbers.
                If .Rows.Count > 0 Then

                    '   Input data to description combo box

                    inForm.cmbItemDesc.SelectedValue = .Rows(0).Item("AccCode")  'AccCode data	 
                    '   Input data to year combo box	 
                    inForm.cmbYear.SelectedValue = .Rows(0).Item("FiscalYear") 'Fiscal Year
                    '   Input data to period combo box	 
                    inForm.cmbPeriod.SelectedValue = .Rows(0).Item("FiscalMonth") ' Fiscal month
                    '   Input data to Historical Data	 
                    inForm.txtHistoricalAdj.Text = FormatNumber(.Rows(0).Item("HistoricalAdjustment"), 0)
                    '   Input data to Closing Balance
                    inForm.txtClosing.Text = FormatNumber(.Rows(0).Item("ClosingBalance"), 0)

                Else

                    '   Input data to Closing Balance
                    inForm.txtClosing.Text = 0
                    '   Input data to Historical Adjustment
                    inForm.txtHistoricalAdj.Text = 0
                End If
            End With

            ' In periodic mode, period n above 1 reads period n−1 of the current year; for
            ' example, period 5 reads period 4. Period 1, and every case in YEAR mode, reads the
            ' highest period of the previous financial year.
            If gTransactionYearType <> "YEAR" Then
                If inForm.cmbPeriod.SelectedValue <> 1 Then
                    'Previous period
                    sPrevYear = gCurrentYear
                    sPrevMonth = inForm.cmbPeriod.SelectedValue - 1

                    If gTransactionYearType <> "YEAR" Then
                        ' In periodic mode the historical adjustment just loaded is overwritten
                        ' with 0 for every period except 1, so it adds nothing to the movement
                        ' below.
                        inForm.txtHistoricalAdj.Text = 0
                    End If
                Else
                    'if period is = 1 ,then select data from maximum period of previous year.
                    sPrevYear = retrievePreviousFinancialYear()
                    sPrevMonth = retrieveMaxPeriod(sPrevYear)
                End If
            Else
                sPrevYear = retrievePreviousFinancialYear()
                sPrevMonth = retrieveMaxPeriod(sPrevYear)
            End If

            '------Retrieve Previous Closing Balance
            sSQL = "SELECT ClosingBalance from Trx_NonDeductableExpensesTD Inner Join M_AccCode On " & _
                    "Trx_NonDeductableExpensesTD.AccCode = M_AccCode.AccCode Where Trx_NonDeductableExpensesTD.AccCode='" & AccCode & _
                    "' AND CAST(Trx_NonDeductableExpensesTD.FiscalMonth as int)='" & sPrevMonth & "' AND Trx_NonDeductableExpensesTD.FiscalYear = '" & sPrevYear & _
                    "' AND Trx_NonDeductableExpensesTD.CompanyID='" & gCompanyID & "' AND M_AccCode.CompanyID='" & gCompanyID & "'"

            ds.Dispose()
            ' This query matches on account, company and the previous year and month chosen above.
            ' If no row is found, brought forward is 0.
            ds = gf_ExecuteDataset(sSQL)

            With ds.Tables(0)
                If .Rows.Count > 0 Then
                    sPreviousClosing = .Rows(0).Item("ClosingBalance")
                Else
                    sPreviousClosing = 0
                End If
            End With

            ' CDbl turns the stored or zero closing balance into the brought-forward figure shown
            ' on the form.
            inForm.txtBalBF.Text = CDbl(sPreviousClosing)

            ' Movement is closing minus historical adjustment minus brought forward. For example,
            ' closing 1,500, adjustment 200 and brought forward 1,000 give 300. Each text box is
            ' converted with CDbl, so it must hold numeric text at this point.
            inForm.txtMovement.Text = FormatNumber(CDbl(inForm.txtClosing.Text) - CDbl(inForm.txtHistoricalAdj.Text) - CDbl(inForm.txtBalBF.Text), 0)

        Catch ex As Exception
            'handle exception
            gclsError.gf_ErrorHandler(ex, False)
        End Try
    End Function

    Public Overloads Function gf_SaveRecord(ByRef inForm As Trx_NonDeductibleExpensesTD, ByRef AccCode As String) As Boolean
        Dim ds As DataSet
        Dim sSQLstring As String

        '----- Insert new description combo into M_AccCode table
        ' - Insert/Update record and get AccCode

        ' select AccCode whether exist
        ds = gf_ExecuteDataset("Select * From M_AccCode Where CompanyID ='" & gCompanyID & "' AND AccCode ='" & CInt(AccCode) & "'")
        ' @AccCodeRtn becomes an output parameter only on the insert branch. Later steps read its
        ' Value whenever AccCode is "0".
        Dim ParamAccCodeRtn As New SqlParameter("@AccCodeRtn", SqlDbType.Int)
        Dim Param_CompanyID_m_acc As New SqlParameter("@CompanyID", SqlDbType.NVarChar, 20)
        Dim Param_Desc_m_acc As New SqlParameter("@Description", SqlDbType.NVarChar, 100)
        Dim Param_GroupType_m_acc As New SqlParameter("@GroupType", SqlDbType.NVarChar, 20)
        Dim Param_AccCode_m_acc As New SqlParameter("@AccCode", SqlDbType.Int, 20)
        Dim Param_Year As New SqlParameter("@FiscalYear", SqlDbType.NVarChar, 20)
        Dim Param_Period As New SqlParameter("@FiscalMonth", SqlDbType.NVarChar, 20)


        ' An existing account keeps its code and gets its description updated to the typed text. A
        ' new account is sent with @AccCode 0.
        If ds.Tables(0).Rows.Count > 0 Then   ' if found existing data
            sSQLstring = "Finproc_M_AccCodeUpdate"
            Param_AccCode_m_acc.Value = AccCode
            AccCode = AccCode
        Else ' if not found insert new data
            sSQLstring = "Finproc_M_AccCodeInsert"
            ParamAccCodeRtn.Direction = ParameterDirection.Output
            Param_AccCode_m_acc.Value = "0"
        End If

        Param_CompanyID_m_acc.Value = gCompanyID
        Param_Desc_m_acc.Value = inForm.cmbItemDesc.Text
        Param_GroupType_m_acc.Value = "B-2"

        ' The return parameter is passed only when AccCode is "0"; otherwise Nothing takes its
        ' place in the argument list.
        gf_ExecuteStoredProcedure(CommandType.StoredProcedure, sSQLstring, Param_CompanyID_m_acc, Param_Desc_m_acc, Param_GroupType_m_acc, Param_AccCode_m_acc, IIf(AccCode = "0", ParamAccCodeRtn, Nothing))

        '********Check whether the record already exists for the period
        ds.Dispose()
        ' This existence check uses the year and period selected in the combos, not gCurrentYear.
        ds = gf_ExecuteDataset("Select * From Trx_NonDeductableExpensesTD Where CompanyID ='" & gCompanyID & "' AND AccCode ='" & CInt(AccCode) & "' AND CAST(FiscalMonth as int)= '" & inForm.cmbPeriod.SelectedValue & "' AND FiscalYear ='" & inForm.cmbYear.SelectedValue & "'")

        '*********If data exist then delete first 
        If ds.Tables(0).Rows.Count > 0 Then
            '----- Delete existing
            Try
                ' Deleting before inserting keeps at most one row per company, account, year and
                ' period.
                sSQLstring = "Finproc_Trx_NonDeductableExpensesTDDelete"
                If AccCode = "0" Then
                    Param_AccCode_m_acc.Value = ParamAccCodeRtn.Value
                Else
                    Param_AccCode_m_acc.Value = CInt(AccCode)
                End If
                Param_CompanyID_m_acc.Value = gCompanyID
                Param_Year.Value = inForm.cmbYear.SelectedValue
                Param_Period.Value = inForm.cmbPeriod.SelectedValue
                ' gf_Execute Delete query
                gf_ExecuteStoredProcedure(CommandType.StoredProcedure, sSQLstring, Param_CompanyID_m_acc, Param_Year, Param_Period, Param_AccCode_m_acc)
            Catch ex As Exception
                'handle exception
                gclsError.gf_ErrorHandler(ex, True)
            End Try
        End If

        '------ Insert New Data       
        sSQLstring = "Finproc_Trx_NonDeductableExpensesTDInsert"
        ' This makes the same choice as the delete step: the insert's output code when AccCode is
        ' "0", otherwise the code passed in.
        If AccCode = "0" Then
            Param_AccCode_m_acc.Value = ParamAccCodeRtn.Value
        Else
            Param_AccCode_m_acc.Value = CInt(AccCode)
        End If
        Param_CompanyID_m_acc.Value = gCompanyID
        Dim Param_HistoricalAdj As New SqlParameter("@HistoricalAdjustment", SqlDbType.NVarChar, 20)
        Dim Param_ClosingBal As New SqlParameter("@ClosingBalance", SqlDbType.NVarChar, 20)

        Param_Year.Value = inForm.cmbYear.SelectedValue
        Param_Period.Value = inForm.cmbPeriod.SelectedValue
        ' Both amounts go through IsDBNumberNull and are sent as NVarChar(20) parameters.
        Param_HistoricalAdj.Value = IsDBNumberNull(inForm.txtHistoricalAdj.Text)
        Param_ClosingBal.Value = IsDBNumberNull(inForm.txtClosing.Text)

        'gf_Execute Insert query
        gf_ExecuteStoredProcedure(CommandType.StoredProcedure, sSQLstring, Param_CompanyID_m_acc, Param_Year, Param_Period, Param_AccCode_m_acc, Param_HistoricalAdj, Param_ClosingBal, Nothing)

    End Function
    ''' <summary>
    ''' Deletes the row for the account, year and period currently selected on the form. The
    ''' description combo's SelectedValue supplies AccCode, and errors go to gf_ErrorHandler with
    ''' True.
    ''' </summary>
    Public Overloads Function gf_DeleteRecord(ByRef inForm As Trx_NonDeductibleExpensesTD) As Object
        Try
            Dim Param_AccCode As New SqlParameter("@AccCode", SqlDbType.Int)
            Dim Param_CompanyID As New SqlParameter("@CompanyID", SqlDbType.NVarChar, 20)
            Dim Param_FiscalYear As New SqlParameter("@FiscalYear", SqlDbType.NVarChar, 20)
            Dim Param_FiscalMonth As New SqlParameter("@FiscalMonth", SqlDbType.NVarChar, 20)
            Dim SqlStoredProcedure As String
            SqlStoredProcedure = "Finproc_Trx_NonDeductableExpensesTDDelete"
            Param_AccCode.Value = inForm.cmbItemDesc.SelectedValue
            Param_CompanyID.Value = gCompanyID
            Param_FiscalYear.Value = inForm.cmbYear.SelectedValue
            Param_FiscalMonth.Value = inForm.cmbPeriod.SelectedValue
            'gf_Execute Delete query
            gf_ExecuteStoredProcedure(CommandType.StoredProcedure, SqlStoredProcedure, Param_CompanyID, Param_FiscalYear, Param_FiscalMonth, Param_AccCode)

        Catch ex As Exception
            'handle exception
            gclsError.gf_ErrorHandler(ex, True)
        End Try

    End Function

    ''' <summary>
    ''' Moves the period combo to the period after the latest one saved for the selected account in
    ''' gCurrentYear. For example, if the highest saved period is 3 out of 12, period 4 is selected.
    ''' If period 12 of 12 is already saved, the combo stays on 12. If no rows exist, MAX returns
    ''' NULL and the combo is left unchanged.
    ''' </summary>
    Private Sub retrieveNextPeriod(ByRef inform As Trx_NonDeductibleExpensesTD)
        Try
            Dim ds As DataSet
            Dim cMonth, cMaxPeriod, cPeriod As String
            Dim sSQL As Object

            'select maxperiod from M_Period table
            cMaxPeriod = retrieveMaxPeriod("")

            sSQL = "SELECT MAX(CAST(FiscalMonth AS int)) As MaxMonth FROM Trx_NonDeductableExpensesTD WHERE CompanyID ='" & gCompanyID _
                    & "' AND FiscalYear ='" & gCurrentYear & "' AND AccCode ='" & inform.cmbItemDesc.SelectedValue & "'"
            ds = gf_ExecuteDataset(sSQL)
            ' cPeriod starts as the current selection and is overwritten only when a next period
            ' is computed.
            cPeriod = inform.cmbPeriod.SelectedValue
            With ds.Tables(0)
                If .Rows.Count > 0 Then
                    If Not IsDBNull(.Rows(0).Item("MaxMonth")) Then
                        cMonth = .Rows(0).Item("MaxMonth")
                        ' cMaxPeriod comes from retrieveMaxPeriod with an empty argument, the same
                        ' value used for YEAR mode in gf_IntializeForm.
                        If cMonth <> cMaxPeriod Then
                            cPeriod = CInt(cMonth) + 1
                            inform.cmbPeriod.SelectedValue = cPeriod
                        Else
                            inform.cmbPeriod.SelectedValue = cMonth
                        End If
                    End If
                End If
            End With
        Catch ex As Exception
            'handle exception
            gclsError.gf_ErrorHandler(ex, True)
        End Try

    End Sub

    ''' <summary>
    ''' Returns the AccCode of a saved row for this account and month in gCurrentYear, or Nothing
    ''' when there is none, so a caller can tell whether that period already has data. The function
    ''' declares no return type, so the result is an Object. Exceptions go to gf_ErrorHandler with
    ''' False, and the function then returns Nothing.
    ''' </summary>
    Public Function gf_CheckAccCode(ByRef inForm As Trx_NonDeductibleExpensesTD, ByRef AccCode As Integer, ByVal sMonth As String)
        Try
            Dim sAccCode As String
            Dim ds As DataSet
            Dim sSql As String

            'select values for respective accode and fiscalmonth
            sSql = "SELECT M_AccCode.AccCode from Trx_NonDeductableExpensesTD Inner Join M_AccCode On Trx_NonDeductableExpensesTD.AccCode = M_AccCode.AccCode Where Trx_NonDeductableExpensesTD.CompanyID ='" & gCompanyID & "' AND M_AccCode.CompanyID='" & gCompanyID & "' AND Trx_NonDeductableExpensesTD.FiscalYear ='" & gCurrentYear & "' AND Trx_NonDeductableExpensesTD.AccCode='" & AccCode & "' AND CAST(Trx_NonDeductableExpensesTD.FiscalMonth AS int) = '" & sMonth & "'"

            ds = gf_ExecuteDataset(sSql)

            ' Only the first matching row is read; any further matches for the same account and
            ' month are ignored.
            With ds.Tables(0)
                If .Rows.Count > 0 Then
                    sAccCode = .Rows(0).Item("AccCode")
                End If
            End With

            Return sAccCode
        Catch ex As Exception
            'handle exception
            gclsError.gf_ErrorHandler(ex, False)
        End Try
    End Function

    ''' <summary>
    ''' Finds the AccCode of a B-2 account whose description equals the combo text, returning 0 when
    ''' none matches. The inner join means only accounts that already have a row in
    ''' Trx_NonDeductableExpensesTD are found. Single quotes in the text are doubled before it goes
    ''' into the query.
    ''' </summary>
    Public Function gf_CheckAccCodeChanged(ByRef inForm As Trx_NonDeductibleExpensesTD)
        Try
            Dim sAccCode As String
            Dim ds As DataSet
            Dim sSql As String

            'select values for respective accode and fiscalmonth
            sSql = "SELECT M_AccCode.AccCode from Trx_NonDeductableExpensesTD Inner Join M_AccCode On Trx_NonDeductableExpensesTD.AccCode = M_AccCode.AccCode Where Trx_NonDeductableExpensesTD.CompanyID ='" & gCompanyID & "' AND M_AccCode.CompanyID='" & gCompanyID & "' AND M_AccCode.Description='" & Replace(inForm.cmbItemDesc.Text, "'", "''") & "' AND M_AccCode.GroupType='B-2'"

            ds = gf_ExecuteDataset(sSql)

            ' When several rows match the description, the first one returned supplies the code.
            With ds.Tables(0)
                If .Rows.Count > 0 Then
                    sAccCode = .Rows(0).Item("AccCode")
                Else
                    sAccCode = 0
                End If
            End With

            Return sAccCode
        Catch ex As Exception
            'handle exception
            gclsError.gf_ErrorHandler(ex, False)
        End Try
    End Function

End Class
