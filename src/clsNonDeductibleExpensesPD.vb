''' <summary>
''' Loads, edits and removes non-deductible expense entries for the current company. Each entry is
''' keyed by account code, fiscal year and fiscal month, and the class binds the entries to the
''' form's grid, combo boxes and amount fields. gf_IntializeForm fills the grid and the year, item
''' and period lists, and gf_RetrieveRecord copies one stored entry into the edit controls, first
''' moving the period forward through retrieveNextPeriod when asked. gf_SaveRecord updates or
''' inserts the account code under the typed description, deletes any entry with the same account,
''' year and month, then inserts the new one, so a save replaces rather than adds. Queries filter on
''' the shared globals gCompanyID and gCurrentYear, while save and delete take their keys from the
''' form's combo selections.
''' </summary>
Public Class clsNonDeductibleExpensesPD
    Inherits clsData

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

    Public Overloads Function gf_IntializeForm(ByRef inForm As Trx_NonDeductibleExpensesPD) As Boolean
        Dim objDs As DataSet

        ' Both joined tables are limited to the company, and the description comes from M_AccCode.
        ' Rows whose month casts to 99 are left out, and the month is cast to int for sorting so
        ' that "10" follows "9" rather than "1".
        objDs = clsConnection.gf_ExecuteDataset("Select M_AccCode.Description, Trx_NonDeductableExpensesPD.* From Trx_NonDeductableExpensesPD INNER JOIN M_AccCode ON Trx_NonDeductableExpensesPD.AccCode = M_AccCode.AccCode Where Trx_NonDeductableExpensesPD.CompanyID = '" & gCompanyID & "' AND M_AccCode.CompanyID='" & gCompanyID & "' AND CAST(Trx_NonDeductableExpensesPD.FiscalMonth as int)<> '99' AND Trx_NonDeductableExpensesPD.FiscalYear = '" & gCurrentYear & "'ORDER BY cast(Trx_NonDeductableExpensesPD.FiscalMonth as int)")
        inForm.dgNonDeductibleExpenses.DataSource = objDs.Tables(0)
        inForm.dgNonDeductibleExpenses.Refresh()
        ' Key columns stay in the bound table but are hidden. FiscalYear is still given display
        ' index 0, so Period and Description fill the first visible positions.
        inForm.dgNonDeductibleExpenses.Columns("CompanyID").Visible = False
        inForm.dgNonDeductibleExpenses.Columns("AccCode").Visible = False
        inForm.dgNonDeductibleExpenses.Columns("FiscalYear").Visible = False
        inForm.dgNonDeductibleExpenses.Columns("DeductFromAggregate").Visible = False
        inForm.dgNonDeductibleExpenses.Columns("Description").HeaderText = "Description"
        inForm.dgNonDeductibleExpenses.Columns("FiscalMonth").HeaderText = "Period"
        inForm.dgNonDeductibleExpenses.Columns("FiscalYear").DisplayIndex = 0
        inForm.dgNonDeductibleExpenses.Columns("FiscalMonth").DisplayIndex = 1
        inForm.dgNonDeductibleExpenses.Columns("Description").DisplayIndex = 2

        gclsLogin.gf_Login(inForm, "Trx_NonDeductibleExpensesPD", gGroupId)

        objDs.Dispose()

        'Load FiscalYear
        objDs = clsConnection.gf_ExecuteDataset("Select FiscalYear From M_Year Where CompanyID ='" & gCompanyID & "'")
        ' DropDownList limits the year to values in M_Year. It preselects gCurrentYear, the year
        ' that every query in this class filters on.
        inForm.cmbYear.DropDownStyle = ComboBoxStyle.DropDownList
        inForm.cmbYear.DataSource = objDs.Tables(0)
        inForm.cmbYear.DisplayMember = objDs.Tables(0).Columns(0).ToString
        inForm.cmbYear.ValueMember = objDs.Tables(0).Columns(0).ToString
        inForm.cmbYear.SelectedValue = gCurrentYear
        objDs.Dispose()

        'Load Item Description
        objDs = clsConnection.gf_ExecuteDataset("select AccCode, Description from M_AccCode Where CompanyID ='" & gCompanyID & "' AND GroupType = 'B-1'  ORDER BY Description")
        ' DropDown lets the user type a description that is not in the list. gf_SaveRecord sends
        ' cmbItemDesc.Text as the account description, and gf_CheckAccCodeChanged looks accounts
        ' up by this same text.
        inForm.cmbItemDesc.DropDownStyle = ComboBoxStyle.DropDown
        inForm.cmbItemDesc.DataSource = objDs.Tables(0)
        inForm.cmbItemDesc.DisplayMember = objDs.Tables(0).Columns(1).ToString
        inForm.cmbItemDesc.ValueMember = objDs.Tables(0).Columns(0).ToString
        objDs.Dispose()

        'Load FiscalMonth
        objDs = clsConnection.gf_ExecuteDataset("Select FiscalMonth From M_Period Where CompanyID ='" & gCompanyID & "' AND FiscalYear ='" & gCurrentYear & "'Order by CAST(FiscalMonth AS int)")
        inForm.cmbPeriod.DropDownStyle = ComboBoxStyle.DropDownList
        inForm.cmbPeriod.DataSource = objDs.Tables(0)
        inForm.cmbPeriod.DisplayMember = objDs.Tables(0).Columns(0).ToString
        inForm.cmbPeriod.ValueMember = objDs.Tables(0).Columns(0).ToString

        ' In "YEAR" mode the period controls are hidden and the period is forced to the value from
        ' retrieveMaxPeriod. Save and delete then always use that last period.
        If gTransactionYearType = "YEAR" Then
            inForm.cmbPeriod.Visible = False
            inForm.lblPeriod.Visible = False

            'set the period with its max value
            inForm.cmbPeriod.Text = clsExtended.retrieveMaxPeriod("")
        Else
            inForm.cmbPeriod.Visible = True
            inForm.lblPeriod.Visible = True
        End If

    End Function

    ''' <summary>
    ''' AccCode and sMonth select the entry. With sRetType "NextPeriod", sMonth is overwritten with
    ''' the advanced period and, being ByRef, the caller sees it. Returns True on success; on an
    ''' exception the handler runs and the result stays False.
    ''' </summary>
    Public Overloads Function gf_RetrieveRecord(ByRef inForm As Trx_NonDeductibleExpensesPD, ByRef AccCode As Integer, ByRef sMonth As String, Optional ByRef sRetType As String = "") As Boolean
        Dim objDs As DataSet
        Dim sSql As String

        Try
            If sRetType = "NextPeriod" Then
                Call retrieveNextPeriod(inForm)
                sMonth = inForm.cmbPeriod.SelectedValue 'get the max period no + 1
            End If
            ' The month is matched after casting to int, so a stored "03" matches an sMonth of
            ' "3".
            sSql = "select M_AccCode.AccCode, Trx_NonDeductableExpensesPD.FiscalYear, Trx_NonDeductableExpensesPD.FiscalMonth,Trx_NonDeductableExpensesPD.Amount, Trx_NonDeductableExpensesPD.DeductFromAggregate from Trx_NonDeductableExpensesPD Inner Join M_AccCode On Trx_NonDeductableExpensesPD.AccCode = M_AccCode.AccCode Where Trx_NonDeductableExpensesPD.CompanyID ='" & gCompanyID & "' AND M_AccCode.CompanyID='" & gCompanyID & "' AND Trx_NonDeductableExpensesPD.FiscalYear ='" & gCurrentYear & "' AND Trx_NonDeductableExpensesPD.AccCode='" & AccCode & "' AND  CAST(Trx_NonDeductableExpensesPD.FiscalMonth as int)= '" & Replace(CStr(sMonth), "'", "''") & "'"
            objDs = clsConnection.gf_ExecuteDataset(sSql)
            With objDs.Tables(0)
                If .Rows.Count > 0 Then
                    ' Setting SelectedValue on the three combos moves them to the stored account,
                    ' year and month, keeping the form's keys in line with the loaded entry.
                    inForm.cmbItemDesc.SelectedValue = .Rows(0).Item("AccCode")
                    inForm.cmbYear.SelectedValue = .Rows(0).Item("FiscalYear")
                    inForm.cmbPeriod.SelectedValue = .Rows(0).Item("FiscalMonth")
                    inForm.txtAmount1.Text = .Rows(0).Item("Amount")
                    inForm.chkAggregateIncome.Checked = .Rows(0).Item("DeductFromAggregate")
                    ' txtAmount2 mirrors the amount only when the entry counts against aggregate
                    ' income. For example, Amount 500 with the flag set shows 500 in both boxes,
                    ' and without the flag shows 500 and 0.
                    If inForm.chkAggregateIncome.Checked = True Then
                        inForm.txtAmount2.Text = inForm.txtAmount1.Text
                    Else
                        inForm.txtAmount2.Text = CDbl(0)
                    End If
                Else
                    ' When no entry exists for this account and month, the fields reset to zero
                    ' and unchecked, ready for a new entry.
                    inForm.txtAmount1.Text = CDbl(0)
                    inForm.chkAggregateIncome.Checked = False
                    inForm.txtAmount2.Text = CDbl(0)
                End If

            End With
            gf_RetrieveRecord = True
        Catch ex As Exception
            gclsError.gf_ErrorHandler(ex, True)
        End Try
    End Function

    ''' <summary>
    ''' AccCode "0" means no account exists yet under this description, which is the value
    ''' gf_CheckAccCodeChanged returns when nothing matches. The save runs in three steps: upsert
    ''' the account, remove the old entry, insert the new one.
    ''' </summary>
    Public Overloads Function gf_SaveRecord(ByRef inForm As Trx_NonDeductibleExpensesPD, ByRef AccCode As String) As Boolean
        Dim objDs As DataSet
        Dim sSql As String

        Dim parCompanyID As New SqlClient.SqlParameter("@CompanyID", SqlDbType.NVarChar, 20)
        Dim parDescription As New SqlClient.SqlParameter("@Description", SqlDbType.NVarChar, 100)
        Dim parGroupType As New SqlClient.SqlParameter("@GroupType", SqlDbType.NVarChar, 20)
        Dim parAccCodeRtn As New SqlClient.SqlParameter("@AccCodeRtn", SqlDbType.Int)

        Dim parCompanyID2 As New SqlClient.SqlParameter("@CompanyID", SqlDbType.NVarChar, 20)
        Dim parFiscalYear As New SqlClient.SqlParameter("@FiscalYear", SqlDbType.NVarChar, 20)
        Dim parFiscalMonth As New SqlClient.SqlParameter("@FiscalMonth", SqlDbType.NVarChar, 20)
        Dim parDeductFromAggregate As New SqlClient.SqlParameter("@DeductFromAggregate", SqlDbType.NVarChar, 20)
        Dim parAmount As New SqlClient.SqlParameter("@Amount", SqlDbType.NVarChar, 20)
        Dim parAccCode As New SqlClient.SqlParameter("@AccCode", SqlDbType.Int, 20)


        objDs = clsConnection.gf_ExecuteDataset("Select * From M_AccCode Where CompanyID ='" & gCompanyID & "' AND AccCode ='" & Replace(CStr(AccCode), "'", "''") & "'")
        ' An existing account is updated in place and keeps its code.
        If objDs.Tables(0).Rows.Count > 0 Then
            sSql = "Finproc_M_AccCodeUpdate"
            parAccCode.Value = AccCode
            AccCode = AccCode
        Else
            ' A new account is inserted, and its generated code comes back through the output
            ' parameter @AccCodeRtn.
            sSql = "Finproc_M_AccCodeInsert"
            parAccCodeRtn.Direction = ParameterDirection.Output
            parAccCode.Value = "0"
        End If

        parCompanyID.Value = gCompanyID
        parDescription.Value = inForm.cmbItemDesc.Text
        parGroupType.Value = "B-1"

        ' The output parameter is appended only when AccCode is "0", so parAccCodeRtn.Value is
        ' filled only on the new-account path.
        clsConnection.gf_ExecuteStoredProcedure(CommandType.StoredProcedure, sSql, New SqlClient.SqlParameter() {parCompanyID, parDescription, parGroupType, parAccCode, IIf(AccCode = "0", parAccCodeRtn, Nothing)})
        objDs.Dispose()

        ' The entry lookup uses the year and period selected on the form, not gCurrentYear. The
        ' month is cast so that "03" and "3" are treated as the same period.
        objDs = clsConnection.gf_ExecuteDataset("Select * From Trx_NonDeductableExpensesPD Where CompanyID ='" & gCompanyID & "' AND AccCode ='" & Replace(CStr(AccCode), "'", "''") & "' AND CAST(FiscalMonth as int)= '" & Replace(CStr(inForm.cmbPeriod.SelectedValue), "'", "''") & "' AND FiscalYear ='" & Replace(CStr(inForm.cmbYear.SelectedValue), "'", "''") & "'")
        If objDs.Tables(0).Rows.Count > 0 Then
            Try
                sSql = "Finproc_Trx_NonDeductableExpensesPDDelete"
                ' For a new account the generated code replaces "0", so the delete targets the
                ' right key.
                If AccCode = "0" Then
                    parAccCode.Value = parAccCodeRtn.Value
                Else
                    parAccCode.Value = CInt(AccCode)
                End If
                parCompanyID.Value = gCompanyID
                parFiscalYear.Value = inForm.cmbYear.SelectedValue
                parFiscalMonth.Value = inForm.cmbPeriod.SelectedValue

                clsConnection.gf_ExecuteStoredProcedure(CommandType.StoredProcedure, sSql, New SqlClient.SqlParameter() {parCompanyID, parFiscalYear, parFiscalMonth, parAccCode})
            Catch ex As Exception
                gclsError.gf_ErrorHandler(ex, True)
            End Try

        End If

        ' The insert always runs, after the optional delete. This leaves at most one entry per
        ' account, year and month that this method writes.
        sSql = "Finproc_Trx_NonDeductableExpensesPDInsert"

        If AccCode = "0" Then
            parAccCode.Value = parAccCodeRtn.Value
        Else
            parAccCode.Value = CInt(AccCode)
        End If

        parCompanyID2.Value = gCompanyID
        ' The year saved is the year shown in cmbYear, as in the lookup and delete above.
        parFiscalYear.Value = inForm.cmbYear.SelectedValue
        parFiscalMonth.Value = inForm.cmbPeriod.SelectedValue
        parAmount.Value = clsExtended.IsDBNumberNull(inForm.txtAmount1.Text)
        ' The checkbox value is stored as DeductFromAggregate, which gf_RetrieveRecord reads back
        ' to decide what txtAmount2 shows.
        parDeductFromAggregate.Value = inForm.chkAggregateIncome.Checked

        clsConnection.gf_ExecuteStoredProcedure(CommandType.StoredProcedure, sSql, New SqlClient.SqlParameter() {parCompanyID2, parFiscalYear, parFiscalMonth, parAccCode, parAmount, parDeductFromAggregate, Nothing})

    End Function

    ''' <summary>
    ''' The entry is deleted by the form's current item, year and period selections. It relies on
    ''' cmbItemDesc.SelectedValue holding a real account code, not only typed text.
    ''' </summary>
    Public Overloads Function gf_DeleteRecord(ByRef inForm As Trx_NonDeductibleExpensesPD)
        Dim parAccCode As New SqlClient.SqlParameter("@AccCode", SqlDbType.Int)
        Dim parCompanyID As New SqlClient.SqlParameter("@CompanyID", SqlDbType.NVarChar, 20)
        Dim parFiscalYear As New SqlClient.SqlParameter("@FiscalYear", SqlDbType.NVarChar, 20)
        Dim parFiscalMonth As New SqlClient.SqlParameter("@FiscalMonth", SqlDbType.NVarChar, 20)

        Try
            Dim sSql As String = "Finproc_Trx_NonDeductableExpensesPDDelete"
            parAccCode.Value = inForm.cmbItemDesc.SelectedValue
            parCompanyID.Value = gCompanyID
            parFiscalYear.Value = inForm.cmbYear.SelectedValue
            parFiscalMonth.Value = inForm.cmbPeriod.SelectedValue

            clsConnection.gf_ExecuteStoredProcedure(CommandType.StoredProcedure, sSql, New SqlClient.SqlParameter() {parCompanyID, parFiscalYear, parFiscalMonth, parAccCode})

        Catch ex As Exception
            gclsError.gf_ErrorHandler(ex, True)
        End Try

    End Function

    ''' <summary>
    ''' Only the item description is required. ErrorProvider is cleared first so that an earlier
    ''' error icon does not stay visible after a passing check.
    ''' </summary>
    Public Overloads Function gf_Validate(ByRef inForm As Trx_NonDeductibleExpensesPD) As Boolean
        Try
            gf_Validate = True
            mdiMain.ErrorProvider.Clear()
            If inForm.cmbItemDesc.Text = "" Then
                mdiMain.ErrorProvider.SetError(inForm.cmbItemDesc, clsError.resourcesError.GetString("FinanceLeaveItemDesc"))
                gf_Validate = False
                Exit Function
            End If

        Catch ex As Exception
            gclsError.gf_ErrorHandler(ex, False)
        End Try
    End Function

    ''' <summary>
    ''' Moves cmbPeriod to the period after the last one saved for the selected account in the
    ''' current year, capped at the maximum period. For example, with a maximum of 12 and the
    ''' highest saved month 5, it selects 6; if month 12 is already saved, it stays on 12.
    ''' </summary>
    Private Sub retrieveNextPeriod(ByRef inform As Trx_NonDeductibleExpensesPD)
        Dim objDs As DataSet
        Dim sMaxPeriod As String
        Dim sTempMonth As String
        Dim sMonth As String
        Dim sSql As String
        Try
            sMaxPeriod = clsExtended.retrieveMaxPeriod("")
            sSql = "SELECT MAX(CAST(FiscalMonth AS int)) As MaxMonth FROM Trx_NonDeductableExpensesPD WHERE CompanyID ='" & gCompanyID & "' AND FiscalYear ='" & gCurrentYear & "' AND AccCode ='" & Replace(CStr(inform.cmbItemDesc.SelectedValue), "'", "''") & "'"

            objDs = clsConnection.gf_ExecuteDataset(sSql)
            ' The default is the current selection, which stays in place when the account has no
            ' entries, because MAX then returns DBNull.
            sMonth = inform.cmbPeriod.SelectedValue
            With objDs.Tables(0)
                If .Rows.Count > 0 Then
                    If IsDBNull(.Rows(0).Item("MaxMonth")) = False Then
                        sTempMonth = CStr(.Rows(0).Item("MaxMonth"))
                        ' The comparison is between strings. It relies on MAX returning the int
                        ' form, with no leading zeros, matching the text of retrieveMaxPeriod.
                        If sTempMonth <> sMaxPeriod Then
                            sMonth = CStr(CInt(sTempMonth) + 1)
                            inform.cmbPeriod.SelectedValue = sMonth
                        Else
                            inform.cmbPeriod.SelectedValue = sTempMonth
                        End If
                    End If
                End If
            End With
        Catch ex As Exception
            gclsError.gf_ErrorHandler(ex, True)
        End Try
    End Sub

    ''' <summary>
    ''' Returns the account code when an entry exists for AccCode in the current year and month
    ''' sMonth. When no row matches, sCode is never assigned and the result is Nothing.
    ''' </summary>
    Function gf_CheckAccCode(ByRef inForm As Trx_NonDeductibleExpensesPD, ByRef AccCode As Integer, ByRef sMonth As String)
        Dim sCode As String
        Dim objDs As DataSet
        Dim sSql As String

        Try
            sSql = "select M_AccCode.AccCode from Trx_NonDeductableExpensesPD Inner Join M_AccCode On Trx_NonDeductableExpensesPD.AccCode = M_AccCode.AccCode Where Trx_NonDeductableExpensesPD.CompanyID ='" & gCompanyID & "' AND M_AccCode.CompanyID='" & gCompanyID & "' AND Trx_NonDeductableExpensesPD.FiscalYear ='" & gCurrentYear & "' AND Trx_NonDeductableExpensesPD.AccCode='" & AccCode & "' AND  CAST(Trx_NonDeductableExpensesPD.FiscalMonth as int)= '" & Replace(CStr(sMonth), "'", "''") & "'"
            objDs = clsConnection.gf_ExecuteDataset(sSql)

            With objDs.Tables(0)
                If .Rows.Count > 0 Then
                    sCode = .Rows(0).Item("AccCode")
                End If
            End With
            gf_CheckAccCode = sCode
        Catch ex As Exception
            gclsError.gf_ErrorHandler(ex, True)
        End Try
    End Function


    ''' <summary>
    ''' Looks up the account by the typed description, restricted to group "B-1". It returns the
    ''' code only when that account already has an entry in the current year and the selected
    ''' period.
    ''' </summary>
    Function gf_CheckAccCodeChanged(ByRef inForm As Trx_NonDeductibleExpensesPD)
        Dim objDs As DataSet
        Dim sSql As String
        Dim sCode As String

        Try
            sSql = "select M_AccCode.AccCode from Trx_NonDeductableExpensesPD Inner Join M_AccCode On Trx_NonDeductableExpensesPD.AccCode = M_AccCode.AccCode Where Trx_NonDeductableExpensesPD.CompanyID ='" & gCompanyID & "' AND M_AccCode.CompanyID='" & gCompanyID & "' AND Trx_NonDeductableExpensesPD.FiscalYear ='" & gCurrentYear & "' AND " & " CAST(Trx_NonDeductableExpensesPD.FiscalMonth as int) = '" & Replace(CStr(inForm.cmbPeriod.SelectedValue), "'", "''") & "' " & " AND M_AccCode.GroupType='B-1' AND M_AccCode.Description='" & Replace(inForm.cmbItemDesc.Text, "'", "''") & "'"
            objDs = clsConnection.gf_ExecuteDataset(sSql)

            With objDs.Tables(0)
                If .Rows.Count > 0 Then
                    sCode = .Rows(0).Item("AccCode")
                Else
                    ' "0" is the value gf_SaveRecord treats as a new account code to be inserted.
                    sCode = "0"
                End If
            End With
            gf_CheckAccCodeChanged = sCode
        Catch ex As Exception
            gclsError.gf_ErrorHandler(ex, True)
        End Try
    End Function


End Class
