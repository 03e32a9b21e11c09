' Keeps, for each account of group type D, a historical adjustment and a closing balance per
' fiscal period of the current company's year. gf_IntializeForm fills the grid and the year,
' period and item combos. gf_RetrieveRecord reloads the entry fields for one account and period,
' then derives the balance brought forward and the movement from the previous period's closing
' balance. gf_Validate comes before gf_SaveRecord, which creates or updates the account and then
' replaces the balance row by a delete followed by an insert. Every query is scoped by the shared
' gCompanyID, and gTransactionYearType decides whether the form works per period or per whole
' year.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System.Data.SqlClient
Imports FMERGER.clsSecurity
Imports FMERGER.clsUtil
Imports FMERGER.FIN_WorkFlow


''' <summary>
''' Data class for the expenditures unrealised gain form; the form is passed into every public
''' overload and read or written directly.
''' </summary>
Public Class clsExpendituresUnrealisedGain
    Inherits clsData


    ''' <summary>
    ''' The parameterless base overrides have empty bodies, so they return False, or Nothing for the
    ''' DataSet; the form-typed overloads below carry the behaviour.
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
    ''' Checks run in order and stop at the first failure, so at most one control gets an error icon
    ''' per call.
    ''' </summary>
    Public Overloads Function gf_Validate(ByRef inForm As Trx_ExpendituresUnrealisedGain) As Boolean
        Try
            ' Set to True first, so an exception caught below leaves whatever value was reached
            ' before it.
            gf_Validate = True
            'Makes sure no empty field
            mdiMain.ErrorProvider.Clear()
            If inForm.cmbItemDesc.Text = "" Then
                mdiMain.ErrorProvider.SetError(inForm.cmbItemDesc, clsError.resourcesError.GetString("FinanceLeaveItemDesc"))
                gf_Validate = False
                Exit Function
            End If
            ' IsDBNumberNull turns the typed closing balance into a number before it is compared
            ' with zero; the historical adjustment is not range-checked.
            If IsDBNumberNull(inForm.txtClosingBalance.Text) < 0 Then
                mdiMain.ErrorProvider.SetError(inForm.txtClosingBalance, clsError.resourcesError.GetString("NegativeValue"))
                gf_Validate = False
                Exit Function
            End If
            
        Catch except As Exception
            gclsError.gf_ErrorHandler(except)
            Exit Function
        End Try
    End Function
    Public Overloads Function gf_IntializeForm(ByRef inForm As Trx_ExpendituresUnrealisedGain) As Boolean
        Dim dsCode As DataSet

        ' Loads the grid with every balance row for the current company and year, joined to its
        ' account description; rows whose month casts to 99 are left out. Both tables are filtered
        ' by company, so an account code used by another company does not join.
        dsCode = clsConnection.gf_ExecuteDataset("Select M_AccCode.Description, Trx_ExpendituresUnrealizedGain.* From Trx_ExpendituresUnrealizedGain " & _
                "INNER JOIN M_AccCode ON Trx_ExpendituresUnrealizedGain.AccCode = M_AccCode.AccCode " & _
                "Where Trx_ExpendituresUnrealizedGain.CompanyID = '" & gCompanyID & _
                "' AND M_AccCode.CompanyID = '" & gCompanyID & _
                "' AND CAST(Trx_ExpendituresUnrealizedGain.FiscalMonth as int)<> '99' AND Trx_ExpendituresUnrealizedGain.FiscalYear = '" & gCurrentYear & _
                "'")
        ' Binding happens before the column changes below, because the columns only exist once
        ' DataSource is set.
        inForm.dgExpendUnRealised.DataSource = dsCode.Tables(0)
        inForm.dgExpendUnRealised.Refresh()
        'Refresh the table data when gf_IntializeForm is called

        inForm.dgExpendUnRealised.Columns("CompanyID").Visible = False
        ' The code and year stay in the bound table but are hidden; their values are still there
        ' for code that reads the grid rows.
        inForm.dgExpendUnRealised.Columns("AccCode").Visible = False
        inForm.dgExpendUnRealised.Columns("FiscalYear").Visible = False


        inForm.dgExpendUnRealised.Columns("Description").HeaderText = "Description"
        inForm.dgExpendUnRealised.Columns("FiscalMonth").HeaderText = "Period"
        inForm.dgExpendUnRealised.Columns("HistoricalAdjustment").HeaderText = "Historical Adjustment"
        inForm.dgExpendUnRealised.Columns("ClosingBalance").HeaderText = "Closing Balance"
        ' FiscalYear is placed first even though it is hidden, so the visible order starts with
        ' Period and then Description.
        inForm.dgExpendUnRealised.Columns("FiscalYear").DisplayIndex = 0
        inForm.dgExpendUnRealised.Columns("FiscalMonth").DisplayIndex = 1
        inForm.dgExpendUnRealised.Columns("Description").DisplayIndex = 2
        dsCode.Dispose()

        ' Year list for the company, preselected to gCurrentYear; DropDownList stops free text, so
        ' only listed years can be chosen.
        dsCode = clsConnection.gf_ExecuteDataset("Select FiscalYear From M_Year Where CompanyID ='" & gCompanyID & "'")
        inForm.cmbFinancialYear.DropDownStyle = ComboBoxStyle.DropDownList
        inForm.cmbFinancialYear.DataSource = dsCode.Tables(0)
        inForm.cmbFinancialYear.DisplayMember = dsCode.Tables(0).Columns(0).ToString
        inForm.cmbFinancialYear.ValueMember = dsCode.Tables(0).Columns(0).ToString
        inForm.cmbFinancialYear.SelectedValue = gCurrentYear
        dsCode.Dispose()

        ' CAST to int orders periods numerically, so 10 sorts after 9 rather than after 1.
        dsCode = clsConnection.gf_ExecuteDataset("Select FiscalMonth From M_Period Where CompanyID ='" & gCompanyID & "' AND FiscalYear ='" & gCurrentYear & "'Order by CAST(FiscalMonth AS int)")
        inForm.cmbPeriod.DropDownStyle = ComboBoxStyle.DropDownList
        inForm.cmbPeriod.DataSource = dsCode.Tables(0)
        inForm.cmbPeriod.DisplayMember = dsCode.Tables(0).Columns(0).ToString
        inForm.cmbPeriod.ValueMember = dsCode.Tables(0).Columns(0).ToString
        ' In period mode the user picks a period. In year mode the period controls are hidden and
        ' the period is forced to the value retrieveMaxPeriod returns, so saves and lookups use
        ' the last period of the year.
        If Not gTransactionYearType = "YEAR" Then
            inForm.cmbPeriod.Visible = True
            inForm.lblPeriod.Visible = True
        Else
            inForm.cmbPeriod.Visible = False
            inForm.lblPeriod.Visible = False
            inForm.cmbPeriod.Text = retrieveMaxPeriod()
        End If
        dsCode.Dispose()

        ' DropDown, unlike the other combos, allows typing a description that is not in the list;
        ' gf_SaveRecord then inserts it as a new group D account. Description is shown and AccCode
        ' is the value.
        dsCode = clsConnection.gf_ExecuteDataset("select AccCode, Description from M_AccCode Where CompanyID ='" & gCompanyID & "' AND GroupType = 'D'  ORDER BY Description")
        inForm.cmbItemDesc.DropDownStyle = ComboBoxStyle.DropDown
        inForm.cmbItemDesc.DataSource = dsCode.Tables(0)
        inForm.cmbItemDesc.DisplayMember = dsCode.Tables(0).Columns(1).ToString
        inForm.cmbItemDesc.ValueMember = dsCode.Tables(0).Columns(0).ToString

        gclsLogin.gf_Login(inForm, "Trx_ExpendituresUnrealisedGain", gGroupId)

    End Function
    ''' <summary>
    ''' sMonth is compared against the integer cast of FiscalMonth. With sRetType "NextPeriod" the
    ''' period is first moved by retrieveNextPeriod and sMonth is replaced by the combo's new value.
    ''' </summary>
    Public Overloads Function gf_RetrieveRecord(ByRef inForm As Trx_ExpendituresUnrealisedGain, ByRef AccCode As Integer, ByVal sMonth As String, Optional ByRef sRetType As String = "") As Boolean
        Dim dsCode As DataSet
        Dim stPreviousFinancialYear As String
        Dim stPreviousYearMaxPeriod As String
        Dim stSql As String
        Dim DataRow As DataRow
        Dim ClosingBalance As String
        Dim tbInput As DataTable
        Dim tbInputPrev As DataTable
        If sRetType = "NextPeriod" Then
            Call retrieveNextPeriod(inForm)
            sMonth = CStr(inForm.cmbPeriod.SelectedValue)
        End If
        Try
            ' Current row for this account, year and month; apostrophes in sMonth are doubled
            ' before it goes into the SQL text.
            stSql = "select M_AccCode.AccCode, Trx_ExpendituresUnrealizedGain.FiscalYear, Trx_ExpendituresUnrealizedGain.FiscalMonth," & _
                    "Trx_ExpendituresUnrealizedGain.HistoricalAdjustment,Trx_ExpendituresUnrealizedGain.ClosingBalance from Trx_ExpendituresUnrealizedGain " & _
                    "Inner Join M_AccCode On Trx_ExpendituresUnrealizedGain.AccCode = M_AccCode.AccCode " & _
                    "WHERE Trx_ExpendituresUnrealizedGain.CompanyID ='" & gCompanyID & _
                    "' AND M_AccCode.CompanyID='" & gCompanyID & _
                    "' AND Trx_ExpendituresUnrealizedGain.FiscalYear ='" & gCurrentYear & _
                    "' AND Trx_ExpendituresUnrealizedGain.AccCode='" & AccCode & _
                    "' AND CAST(Trx_ExpendituresUnrealizedGain.FiscalMonth AS int) = '" & Replace(sMonth, "'", "''") & "'"
            dsCode = clsConnection.gf_ExecuteDataset(stSql)
            tbInput = dsCode.Tables(0)

            ' A found row repositions all three combos and fills the amounts rounded to whole
            ' numbers with FormatNumber, for example 1234.6 shows as 1,235. With no row the
            ' amounts reset to 0 and the combos keep their selection.
            If tbInput.Rows.Count > 0 Then
                inForm.cmbItemDesc.SelectedValue = tbInput.Rows(0).Item("AccCode")
                inForm.cmbFinancialYear.SelectedValue = tbInput.Rows(0).Item("FiscalYear")
                inForm.cmbPeriod.SelectedValue = tbInput.Rows(0).Item("FiscalMonth")
                inForm.txtHistoricalAdj.Text = FormatNumber(tbInput.Rows(0).Item("HistoricalAdjustment"), 0)
                inForm.txtClosingBalance.Text = FormatNumber(tbInput.Rows(0).Item("ClosingBalance"), 0)
            Else
                inForm.txtClosingBalance.Text = 0
                inForm.txtHistoricalAdj.Text = 0
                inForm.txtClosingBalance.Text = 0
            End If

            tbInput = Nothing



            ' Picks the period whose closing balance is brought forward. In period mode with
            ' period 4 this is period 3 of the same year, and the historical adjustment is
            ' cleared, so it only counts in year mode. Period 1, or year mode, uses the last
            ' period of the previous financial year from the helper functions.
            If gTransactionYearType <> "YEAR" Then
                If inForm.cmbPeriod.SelectedValue <> 1 Then
                    stPreviousFinancialYear = gCurrentYear
                    stPreviousYearMaxPeriod = inForm.cmbPeriod.SelectedValue - 1
                    If gTransactionYearType <> "YEAR" Then
                        inForm.txtHistoricalAdj.Text = 0
                    End If
                Else
                    stPreviousFinancialYear = retrievePreviousFinancialYear()
                    stPreviousYearMaxPeriod = retrieveMaxPeriod(stPreviousFinancialYear)
                End If
            Else
                stPreviousFinancialYear = retrievePreviousFinancialYear()
                stPreviousYearMaxPeriod = retrieveMaxPeriod(stPreviousFinancialYear)
            End If


            ' Closing balance of that previous period for the same account; when it is missing the
            ' brought-forward balance is 0.
            stSql = "SELECT ClosingBalance from Trx_ExpendituresUnrealizedGain " & _
                    "Inner Join M_AccCode On Trx_ExpendituresUnrealizedGain.AccCode = M_AccCode.AccCode " & _
                    "Where Trx_ExpendituresUnrealizedGain.AccCode='" & AccCode & _
                    "' AND CAST(Trx_ExpendituresUnrealizedGain.FiscalMonth as int) = '" & stPreviousYearMaxPeriod & _
                    "' AND Trx_ExpendituresUnrealizedGain.FiscalYear = '" & stPreviousFinancialYear & _
                    "' AND Trx_ExpendituresUnrealizedGain.CompanyID= '" & gCompanyID & _
                    "' AND M_AccCode.CompanyID='" & gCompanyID & "'"
            dsCode.Dispose()
            dsCode = clsConnection.gf_ExecuteDataset(stSql)
            tbInputPrev = dsCode.Tables(0)
            If tbInputPrev.Rows.Count > 0 Then
                ClosingBalance = tbInputPrev.Rows(0).Item("ClosingBalance")
            Else
                ClosingBalance = 0
            End If
            tbInputPrev = Nothing

            ' The amount boxes are read back with CDbl, so they must hold text CDbl can parse,
            ' including the grouping that FormatNumber adds.
            inForm.txtBalBf.Text = CStr(CDbl(ClosingBalance))
            ' Movement is closing balance less historical adjustment less balance brought forward.
            ' For example, 5,000 closing, 1,000 adjustment and 3,000 brought forward give 1,000.
            inForm.txtMovement.Text = FormatNumber((CDbl(inForm.txtClosingBalance.Text) - CDbl(inForm.txtHistoricalAdj.Text) - CDbl(inForm.txtBalBf.Text)), 0)


        Catch except As Exception
            gclsError.gf_ErrorHandler(except)
        End Try
    End Function
    ''' <summary>
    ''' AccCode is the account code as text; "0" marks an account not yet created. Nothing here
    ''' catches exceptions except around the delete, so other database errors reach the caller.
    ''' </summary>
    Public Overloads Function gf_SaveRecord(ByRef inForm As Trx_ExpendituresUnrealisedGain, ByRef AccCode As String) As Boolean
        Dim sTempStoreProcedureName As String
        Dim dsCode As DataSet
        Dim paramAccCode As New SqlParameter("@AccCode", SqlDbType.Int, 20)
        Dim paramAccCodeRtn As New SqlParameter("@AccCodeRtn", SqlDbType.Int)
        Dim paramCompanyID As New SqlParameter("@CompanyID", SqlDbType.NVarChar, 20)
        Dim paramTrxCompanyID As New SqlParameter("@CompanyID", SqlDbType.NVarChar, 20)
        Dim paramFiscalYear As New SqlParameter("@FiscalYear", SqlDbType.NVarChar, 20)
        Dim paramFiscalMonth As New SqlParameter("@FiscalMonth", SqlDbType.NVarChar, 20)

        Dim paraDescription As New SqlParameter("@Description", SqlDbType.NVarChar, 100)
        Dim paraGroupType As New SqlParameter("@GroupType", SqlDbType.NVarChar, 20)

        Dim paramHistoricalAdjustment As New SqlParameter("@HistoricalAdjustment", SqlDbType.NVarChar, 20)
        Dim paramClosingBalance As New SqlParameter("@ClosingBalance", SqlDbType.NVarChar, 20)

        ' An existing code for this company sends the description and group D to the update
        ' procedure. Otherwise the insert procedure runs with @AccCode 0 and an output parameter
        ' meant to carry the new code.
        dsCode = clsConnection.gf_ExecuteDataset("Select * From M_AccCode Where CompanyID ='" & gCompanyID & "' AND AccCode ='" & Replace(AccCode, "'", "''") & "'")

        If dsCode.Tables(0).Rows.Count > 0 Then
            sTempStoreProcedureName = "Finproc_M_AccCodeUpdate"
            paramAccCode.Value = AccCode
            AccCode = AccCode
        Else
            sTempStoreProcedureName = "Finproc_M_AccCodeInsert"
            paramAccCodeRtn.Direction = ParameterDirection.Output
            paramAccCode.Value = "0"
        End If

        paramCompanyID.Value = gCompanyID
        paraDescription.Value = inForm.cmbItemDesc.Text
        paraGroupType.Value = "D"

        ' IIf adds @AccCodeRtn to the array only when AccCode is "0"; otherwise the last element
        ' is Nothing.
        clsConnection.gf_ExecuteStoredProcedure(CommandType.StoredProcedure, sTempStoreProcedureName, _
                                                New SqlParameter() {paramCompanyID, paraDescription, paraGroupType, paramAccCode, _
                                                            IIf(AccCode = "0", paramAccCodeRtn, Nothing)})
        dsCode.Dispose()

        ' Looks for a balance row already stored for this account, year and period, so that saving
        ' replaces it instead of adding a second one.
        dsCode = clsConnection.gf_ExecuteDataset("Select * From Trx_ExpendituresUnrealizedGain " & _
                                                 "Where CompanyID ='" & gCompanyID & _
                                                 "' AND AccCode ='" & Replace(AccCode, "'", "''") & "' AND " & _
                                                 "CAST(FiscalMonth as int)='" & inForm.cmbPeriod.SelectedValue & _
                                                 "' AND FiscalYear='" & inForm.cmbFinancialYear.SelectedValue & _
                                                 "' ")


        If dsCode.Tables(0).Rows.Count > 0 Then

            Try
                sTempStoreProcedureName = "Finproc_Trx_ExpendituresUnrealizedGainDelete"
                ' For a new account the code comes from the output parameter of the account
                ' insert; otherwise the text code is converted with CInt.
                If AccCode = "0" Then
                    paramAccCode.Value = paramAccCodeRtn.Value
                Else
                    paramAccCode.Value = CInt(AccCode)
                End If
                paramCompanyID.Value = gCompanyID
                paramFiscalYear.Value = inForm.cmbFinancialYear.SelectedValue
                paramFiscalMonth.Value = inForm.cmbPeriod.SelectedValue
                clsConnection.gf_ExecuteStoredProcedure(CommandType.StoredProcedure, sTempStoreProcedureName, _
                                                        New SqlParameter() {paramCompanyID, paramFiscalYear, paramFiscalMonth, paramAccCode})

            Catch except As Exception
                ' A failed delete is reported through the error handler and the insert below still
                ' runs.
                gclsError.gf_ErrorHandler(except, True)
            End Try
        End If

        ' Insert of the new balance row. It gets its own @CompanyID object, and the amounts go in
        ' as NVarChar values produced by IsDBNumberNull.
        sTempStoreProcedureName = "Finproc_Trx_ExpendituresUnrealizedGainInsert"
        If AccCode = "0" Then
            paramAccCode.Value = paramAccCodeRtn.Value
        Else
            paramAccCode.Value = CInt(AccCode)
        End If
        paramTrxCompanyID.Value = gCompanyID
        paramFiscalYear.Value = inForm.cmbFinancialYear.SelectedValue
        paramFiscalMonth.Value = inForm.cmbPeriod.SelectedValue


        paramHistoricalAdjustment.Value = IsDBNumberNull(inForm.txtHistoricalAdj.Text)
        paramClosingBalance.Value = IsDBNumberNull(inForm.txtClosingBalance.Text)

        clsConnection.gf_ExecuteStoredProcedure(CommandType.StoredProcedure, sTempStoreProcedureName, _
                                                    New SqlParameter() {paramTrxCompanyID, paramFiscalYear, paramFiscalMonth, _
                                                                        paramAccCode, paramHistoricalAdjustment, paramClosingBalance, Nothing})
        ' Returns True once the insert call returns; it does not check how many rows were
        ' affected.
        gf_SaveRecord = True
    End Function

    ''' <summary>
    ''' Deletes the balance row picked by the three combos; the account comes from the item combo's
    ''' selected value, not from its typed text.
    ''' </summary>
    Public Overloads Function gf_DeleteRecord(ByRef inForm As Trx_ExpendituresUnrealisedGain)
        Dim paramAccCode As SqlParameter
        Dim paramCompanyID As SqlParameter
        Dim paramFiscalMonth As SqlParameter
        Dim paramFiscalYear As SqlParameter
        Dim sTempStoreProcedureName As String
        Try
            '' Set up parameters for Stored Procedure
            paramAccCode = New SqlParameter("@AccCode", SqlDbType.Int)
            paramCompanyID = New SqlParameter("@CompanyID", SqlDbType.NVarChar, 20)

            paramFiscalYear = New SqlParameter("@FiscalYear", SqlDbType.NVarChar, 20)
            paramFiscalMonth = New SqlParameter("@FiscalMonth", SqlDbType.NVarChar, 20)
            sTempStoreProcedureName = "Finproc_Trx_ExpendituresUnrealizedGainDelete"
            paramAccCode.Value = inForm.cmbItemDesc.SelectedValue
            paramCompanyID.Value = gCompanyID

            paramFiscalYear.Value = inForm.cmbFinancialYear.SelectedValue
            paramFiscalMonth.Value = inForm.cmbPeriod.SelectedValue
            clsConnection.gf_ExecuteStoredProcedure(CommandType.StoredProcedure, sTempStoreProcedureName, _
                                                    New SqlParameter() {paramCompanyID, paramFiscalYear, paramFiscalMonth, paramAccCode})


        Catch except As Exception
            gclsError.gf_ErrorHandler(except, True)
        End Try
    End Function

    ''' <summary>
    ''' Moves the period combo to the next period still to enter for the selected account in the
    ''' current year.
    ''' </summary>
    Private Sub retrieveNextPeriod(ByRef inform As Trx_ExpendituresUnrealisedGain)
        Dim dsCode As DataSet
        Dim sStoredProcedure As String
        Dim sTempMaxPeriod As String
        Dim sDbMaxPeriod As String
        Dim sTempPeriod As String


        Try
            ' sTempMaxPeriod holds the value retrieveMaxPeriod returns with no argument; the query
            ' gives the highest period already stored for the account.
            sTempMaxPeriod = retrieveMaxPeriod()
            sStoredProcedure = ("SELECT MAX(CAST(FiscalMonth AS int)) As MaxMonth FROM Trx_ExpendituresUnrealizedGain " & _
                                "WHERE CompanyID ='" & gCompanyID & _
                                "' AND FiscalYear ='" & gCurrentYear & _
                                "' AND AccCode ='" & inform.cmbItemDesc.SelectedValue & "'")
            dsCode = clsConnection.gf_ExecuteDataset(sStoredProcedure)
            sTempPeriod = inform.cmbPeriod.SelectedValue

            Dim DataRow1 As DataRow
            Dim tbInput1 As DataTable

            tbInput1 = dsCode.Tables(0)

            If tbInput1.Rows.Count > 0 Then
                ' With no stored rows MAX returns NULL and the combo keeps its selection.
                If IsDBNull(tbInput1.Rows(0).Item("MaxMonth")) = False Then
                    sDbMaxPeriod = tbInput1.Rows(0).Item("MaxMonth")
                    ' Both values are compared as text. If the year's last period is 12 and rows
                    ' exist up to 7, period 8 is selected; with rows up to 12, period 12 stays
                    ' selected.
                    If sDbMaxPeriod <> sTempMaxPeriod Then
                        sTempPeriod = CStr(CInt(sDbMaxPeriod) + 1)
                        inform.cmbPeriod.SelectedValue = sTempPeriod
                    Else
                        inform.cmbPeriod.SelectedValue = sDbMaxPeriod
                    End If
                End If
            End If

            tbInput1 = Nothing

        Catch except As Exception
            gclsError.gf_ErrorHandler(except, True)
        End Try
    End Sub


    ''' <summary>
    ''' Returns the account code when a balance row exists for that account, current year and month.
    ''' Otherwise the result is Nothing, which is also what an exception returns after the error
    ''' handler runs.
    ''' </summary>
    Public Function gf_CheckAccCode(ByRef inForm As Trx_ExpendituresUnrealisedGain, ByRef AccCode As Integer, ByVal sMonth As String)
        Try
            Dim stSql As String
            Dim dataDrowTrxUseCode As DataRow
            Dim tbInputForm As DataTable
            Dim ds As DataSet
            Dim datRowUseCode As DataRow
            Dim stAccCode As String

            stSql = "SELECT M_AccCode.AccCode from Trx_ExpendituresUnrealizedGain " & _
                    "Inner Join M_AccCode On Trx_ExpendituresUnrealizedGain.AccCode = M_AccCode.AccCode " & _
                    "Where Trx_ExpendituresUnrealizedGain.CompanyID ='" & gCompanyID & _
                    "' AND M_AccCode.CompanyID='" & gCompanyID & _
                    "' AND Trx_ExpendituresUnrealizedGain.FiscalYear ='" & gCurrentYear & _
                    "' AND Trx_ExpendituresUnrealizedGain.AccCode='" & AccCode & _
                    "' AND CAST(Trx_ExpendituresUnrealizedGain.FiscalMonth as int)= '" & Replace(sMonth, "'", "''") & "'"

            ds = clsConnection.gf_ExecuteDataset(stSql)
            tbInputForm = ds.Tables(0)

            If tbInputForm.Rows.Count > 0 Then
                stAccCode = tbInputForm.Rows(0).Item("AccCode")
            End If
            tbInputForm = Nothing
            Return stAccCode

        Catch except As Exception
            gclsError.gf_ErrorHandler(except)
            Exit Function
        End Try
    End Function

    ''' <summary>
    ''' Looks up the account by the description typed or selected, within group type D. It returns 0
    ''' when no balance row exists for that description. If several codes share a description, the
    ''' first row found is returned.
    ''' </summary>
    Public Function gf_CheckAccCodeChanged(ByRef inForm As Trx_ExpendituresUnrealisedGain)
        Try
            Dim stSql As String
            Dim dataDrowTrxUseCode As DataRow
            Dim tbInputForm As DataTable
            Dim ds As DataSet
            Dim datRowUseCode As DataRow
            Dim stAccCode As String

            ' The description must match exactly, after apostrophes are doubled. No year or period
            ' is filtered, so a balance row from any year counts.
            stSql = "SELECT M_AccCode.AccCode from Trx_ExpendituresUnrealizedGain " & _
                    "Inner Join M_AccCode On Trx_ExpendituresUnrealizedGain.AccCode = M_AccCode.AccCode " & _
                    "Where Trx_ExpendituresUnrealizedGain.CompanyID ='" & gCompanyID & _
                    "' AND M_AccCode.CompanyID='" & gCompanyID & _
                    "' AND M_AccCode.Description='" & Replace(inForm.cmbItemDesc.Text, "'", "''") & _
                    "' AND M_AccCode.GroupType='D'"
            ds = clsConnection.gf_ExecuteDataset(stSql)
            tbInputForm = ds.Tables(0)

            If tbInputForm.Rows.Count > 0 Then
                stAccCode = tbInputForm.Rows(0).Item("AccCode")
            Else
                stAccCode = 0
            End If
            tbInputForm = Nothing
            Return stAccCode
        Catch except As Exception
            gclsError.gf_ErrorHandler(except)
            Exit Function
        End Try
    End Function

End Class
