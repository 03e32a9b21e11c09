' Backs a data-entry form that keeps per-period amounts against company account codes of group
' type C in Trx_DoubleDeductNonTaxPD. gf_IntializeForm fills the grid and the year, item and
' period combos. gf_Validate checks the item text before gf_SaveRecord creates or updates the
' account code and then writes the period row. gf_DeleteRecord removes a period row, and
' gf_RetrieveRecordPeriodChanged and the two check functions read rows back into the form. Every
' query is limited to the shared gCompanyID, with most text values quoted through SqlLiteral.
Imports System.Data.SqlClient
Public Class clsDoubleDeductNonTax
    Inherits clsData

    ''' <summary>
    ''' The base overrides have empty bodies, so they return the type's default (False or Nothing);
    ''' the overloads that take the form do the real work.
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
    ''' Returns True unless the item description is blank. In that case the red error marker is
    ''' placed on cmbItemDesc and False is returned at once.
    ''' </summary>
    Public Overloads Function gf_Validate(ByRef inForm As Trx_DoubleDeductNonTax) As Boolean

        Try
            gf_Validate = True

            ' Clears markers left by an earlier failed validation, so only the current problem is
            ' shown.
            mdiMain.ErrorProvider.Clear()
            If inForm.cmbItemDesc.Text = "" Then
                mdiMain.ErrorProvider.SetError(inForm.cmbItemDesc, clsError.resourcesError.GetString("FinanceLeaveItemDesc"))
                gf_Validate = False
                Exit Function
            End If


        Catch ex As Exception
            ' An exception here leaves the return value as it was last set, which is True if it
            ' came after the first assignment.
            gclsError.gf_ErrorHandler(ex, False)
        End Try

    End Function

    ''' <summary>
    ''' Must run before the other form methods, because they read SelectedValue from the combos
    ''' bound here.
    ''' </summary>
    Overloads Function gf_IntializeForm(ByRef inForm As Trx_DoubleDeductNonTax) As Boolean
        Dim ds As DataSet
        ' The grid lists only the current year's rows. Month 99 is left out, and the rows are
        ' sorted by the numeric month, so "10" comes after "9" rather than after "1".
        ds = clsConnection.gf_ExecuteDataset("Select M_AccCode.Description, Trx_DoubleDeductNonTaxPD.* From Trx_DoubleDeductNonTaxPD INNER JOIN M_AccCode ON Trx_DoubleDeductNonTaxPD.AccCode = M_AccCode.AccCode Where Trx_DoubleDeductNonTaxPD.CompanyID ='" & SqlLiteral(gCompanyID) & "' AND M_AccCode.CompanyID='" & SqlLiteral(gCompanyID) & "' AND CAST(Trx_DoubleDeductNonTaxPD.FiscalMonth as int)<> '99' AND Trx_DoubleDeductNonTaxPD.FiscalYear = '" & SqlLiteral(gCurrentYear) & "' ORDER BY Cast(Trx_DoubleDeductNonTaxPD.FiscalMonth as int)")

        inForm.dgDoubleDeduction.DataSource = ds.Tables(0)
        inForm.dgDoubleDeduction.Refresh()
        inForm.dgDoubleDeduction.Columns("CompanyID").Visible = False
        inForm.dgDoubleDeduction.Columns("AccCode").Visible = False
        inForm.dgDoubleDeduction.Columns("FiscalYear").Visible = False

        inForm.dgDoubleDeduction.Columns("Description").HeaderText = "Description"
        inForm.dgDoubleDeduction.Columns("FiscalMonth").HeaderText = "Period"

        ' FiscalYear gets the first display slot even though it was hidden above, so the visible
        ' order starts with Period and then Description.
        inForm.dgDoubleDeduction.Columns("FiscalYear").DisplayIndex = 0
        inForm.dgDoubleDeduction.Columns("FiscalMonth").DisplayIndex = 1
        inForm.dgDoubleDeduction.Columns("Description").DisplayIndex = 2

        gclsLogin.gf_Login(inForm, "Trx_DoubleDeductNonTax", gGroupId)
        ds.Dispose()


        ' Year list values and display both come from the single FiscalYear column, so
        ' SelectedValue can be set directly to gCurrentYear.
        ds = clsConnection.gf_ExecuteDataset("Select FiscalYear From M_Year Where CompanyID ='" & SqlLiteral(gCompanyID) & "'")
        inForm.cmbFinancialYear.DropDownStyle = ComboBoxStyle.DropDownList
        inForm.cmbFinancialYear.DataSource = ds.Tables(0)
        inForm.cmbFinancialYear.DisplayMember = ds.Tables(0).Columns(0).ToString
        inForm.cmbFinancialYear.ValueMember = ds.Tables(0).Columns(0).ToString

        inForm.cmbFinancialYear.SelectedValue = gCurrentYear
        ds.Dispose()

        ds = clsConnection.gf_ExecuteDataset("select AccCode, Description from M_AccCode Where CompanyID ='" & SqlLiteral(gCompanyID) & "' AND GroupType = 'C'  ORDER BY Description ")
        ' DropDown rather than DropDownList lets the user type a description that is not in the
        ' list. gf_SaveRecord then inserts it as a new account code.
        inForm.cmbItemDesc.DropDownStyle = ComboBoxStyle.DropDown
        inForm.cmbItemDesc.DataSource = ds.Tables(0)
        inForm.cmbItemDesc.DisplayMember = ds.Tables(0).Columns(1).ToString
        inForm.cmbItemDesc.ValueMember = ds.Tables(0).Columns(0).ToString
        ds.Dispose()


        ' Periods are sorted numerically, matching the CAST used on FiscalMonth in the transaction
        ' queries.
        ds = clsConnection.gf_ExecuteDataset("Select FiscalMonth From M_Period Where CompanyID ='" & SqlLiteral(gCompanyID) & "' AND FiscalYear ='" & SqlLiteral(gCurrentYear) & "'Order by CAST(FiscalMonth AS int)")
        inForm.cmbPeriod.DropDownStyle = ComboBoxStyle.DropDownList
        inForm.cmbPeriod.DataSource = ds.Tables(0)
        inForm.cmbPeriod.DisplayMember = ds.Tables(0).Columns(0).ToString
        inForm.cmbPeriod.ValueMember = ds.Tables(0).Columns(0).ToString


        ' In YEAR mode the period picker is hidden, and every save or lookup uses the period
        ' returned by clsExtended.retrieveMaxPeriod.
        If gTransactionYearType = "YEAR" Then
            inForm.cmbPeriod.Visible = False
            inForm.lblPeriod.Visible = False
            inForm.cmbPeriod.Text = clsExtended.retrieveMaxPeriod("")
        Else
            inForm.cmbPeriod.Visible = True
            inForm.lblPeriod.Visible = True
        End If

    End Function

    ''' <summary>
    ''' Saves in two stages. First the account code row is updated or inserted by stored procedure,
    ''' based on whether AccCode already exists for the company. Then any period row for that code,
    ''' period and year is deleted and a fresh one inserted, so a save replaces the amount rather
    ''' than adding a second row.
    ''' </summary>
    Overloads Function gf_SaveRecord(ByRef inForm As Trx_DoubleDeductNonTax, ByRef AccCode As String) As Boolean
        Dim ds As DataSet
        Dim param_CompanyID As New SqlParameter("@CompanyID", SqlDbType.NVarChar, 20)
        Dim param_AccCode As New SqlParameter("@AccCode", SqlDbType.Int, 20)
        Dim param_AccCodeRtn As New SqlParameter("@AccCodeRtn", SqlDbType.Int)
        Dim param_Description As New SqlParameter("@Description", SqlDbType.NVarChar, 100)
        Dim param_GroupType As New SqlParameter("@GroupType", SqlDbType.NVarChar, 20)
        Dim param_FiscalMonth As New SqlParameter("@FiscalMonth", SqlDbType.NVarChar, 20)
        Dim param_FiscalCompanyID As New SqlParameter("@CompanyID", SqlDbType.NVarChar, 20)
        Dim param_FiscalYear As New SqlParameter("@FiscalYear", SqlDbType.NVarChar, 20)
        Dim param_Amount As New SqlParameter("@Amount", SqlDbType.NVarChar, 20)
        Dim mode As String

        ' Existence is tested only by company and code. A code that is not found leads to the
        ' insert procedure with @AccCode "0" and @AccCodeRtn set as output.
        ds = clsConnection.gf_ExecuteDataset("Select * From M_AccCode Where CompanyID ='" & SqlLiteral(gCompanyID) & "' AND AccCode ='" & SqlLiteral(AccCode) & "'")
        If ds.Tables(0).Rows.Count > 0 Then
            mode = "Finproc_M_AccCodeUpdate"
            param_AccCode.Value = AccCode
            AccCode = AccCode
        Else
            mode = "Finproc_M_AccCodeInsert"
            param_AccCodeRtn.Direction = ParameterDirection.Output
            param_AccCode.Value = "0"
        End If

        param_CompanyID.Value = gCompanyID
        param_Description.Value = inForm.cmbItemDesc.Text
        param_GroupType.Value = "C"
        ' The return parameter is added only when the caller's AccCode is "0". The later steps
        ' then read the new code from param_AccCodeRtn instead of converting AccCode.
        clsConnection.gf_ExecuteStoredProcedure(CommandType.StoredProcedure, mode, param_CompanyID, param_Description, param_GroupType, _
                                                                    param_AccCode, IIf(AccCode = "0", param_AccCodeRtn, Nothing))


        ds.Dispose()


        ' Finds a period row matching the selected year and period, not gCurrentYear. For example,
        ' year 2023 and period "3" match a stored FiscalMonth of "03" because of the CAST.
        ds = clsConnection.gf_ExecuteDataset("Select * From Trx_DoubleDeductNonTaxPD Where CompanyID ='" & SqlLiteral(gCompanyID) & "' AND AccCode ='" & SqlLiteral(AccCode) & "' AND CAST(FiscalMonth as int)= '" & SqlLiteral(inForm.cmbPeriod.SelectedValue) & "' AND FiscalYear ='" & SqlLiteral(inForm.cmbFinancialYear.SelectedValue) & "'")

        ' An error in the delete is reported by the handler but does not stop the insert that
        ' follows.
        If ds.Tables(0).Rows.Count > 0 Then
            Try
                mode = "Finproc_Trx_DoubleDeductNonTaxPDDelete"

                If AccCode = "0" Then
                    param_AccCode.Value = param_AccCodeRtn.Value
                Else
                    param_AccCode.Value = CInt(AccCode)
                End If


                param_CompanyID.Value = gCompanyID
                param_FiscalYear.Value = inForm.cmbFinancialYear.SelectedValue
                param_FiscalMonth.Value = inForm.cmbPeriod.SelectedValue

                clsConnection.gf_ExecuteStoredProcedure(CommandType.StoredProcedure, mode, param_CompanyID, param_FiscalYear, param_FiscalMonth, _
                                                param_AccCode)


            Catch ex As Exception
                gclsError.gf_ErrorHandler(ex, True)
            End Try
        End If

        ' The row is written under the year combo's value, the same year the check and delete
        ' above use.
        mode = "Finproc_Trx_DoubleDeductNonTaxPDInsert"

        If AccCode = "0" Then
            param_AccCode.Value = param_AccCodeRtn.Value
        Else
            param_AccCode.Value = CInt(AccCode)
        End If

        ' A separate parameter object named @CompanyID carries the company into the insert call.
        param_FiscalCompanyID.Value = gCompanyID
        param_FiscalYear.Value = inForm.cmbFinancialYear.SelectedValue
        param_FiscalMonth.Value = inForm.cmbPeriod.SelectedValue

        ' The amount text is passed through clsExtended.IsDBNumberNull before it reaches the
        ' NVarChar @Amount parameter.
        param_Amount.Value = clsExtended.IsDBNumberNull(inForm.txtAmount.Text)

        clsConnection.gf_ExecuteStoredProcedure(CommandType.StoredProcedure, mode, param_FiscalCompanyID, param_FiscalYear, param_FiscalMonth, _
                                    param_AccCode, param_Amount, Nothing)
        gf_SaveRecord = True


    End Function

    ''' <summary>
    ''' Deletes the period row identified by the selected item's account code, year and period. No
    ''' confirmation or existence check is made here.
    ''' </summary>
    Overloads Function gf_DeleteRecord(ByRef inForm As Trx_DoubleDeductNonTax)
        Try

            Dim param_AccCode As New SqlParameter("@AccCode", SqlDbType.Int)
            Dim param_CompanyID As New SqlParameter("@CompanyID", SqlDbType.NVarChar, 20)
            Dim param_FiscalYear As New SqlParameter("@FiscalYear", SqlDbType.NVarChar, 20)
            Dim param_FiscalMonth As New SqlParameter("@FiscalMonth", SqlDbType.NVarChar, 20)

            Dim mode As String = "Finproc_Trx_DoubleDeductNonTaxPDDelete"

            ' SelectedValue is the AccCode bound in gf_IntializeForm. For a description typed
            ' freely that is not in the list, it has no matching item.
            param_AccCode.Value = inForm.cmbItemDesc.SelectedValue
            param_CompanyID.Value = gCompanyID
            param_FiscalYear.Value = inForm.cmbFinancialYear.SelectedValue
            param_FiscalMonth.Value = inForm.cmbPeriod.SelectedValue
            clsConnection.gf_ExecuteStoredProcedure(CommandType.StoredProcedure, mode, param_CompanyID, param_FiscalYear, param_FiscalMonth, _
                                            param_AccCode)


        Catch ex As Exception
            gclsError.gf_ErrorHandler(ex, True)
        End Try
    End Function


    ''' <summary>
    ''' Loads the stored amount for one code, year and period into the form. A "NextPeriod" request
    ''' first moves the period combo and then uses its new value as the month.
    ''' </summary>
    Function gf_RetrieveRecordPeriodChanged(ByRef inForm As Trx_DoubleDeductNonTax, ByVal sFYear As String, ByVal sMonth As String, ByVal AccCode As String, Optional ByRef sRetType As String = "") As Boolean
        Dim ds As DataSet
        Dim strSQL As String


        If sRetType = "NextPeriod" Then
            retrieveNextPeriod(inForm)
            sMonth = inForm.cmbPeriod.SelectedValue
        End If


        Try

            strSQL = "select M_AccCode.AccCode, Trx_DoubleDeductNonTaxPD.FiscalYear,Trx_DoubleDeductNonTaxPD.FiscalMonth,Trx_DoubleDeductNonTaxPD.Amount" & _
                        " FROM Trx_DoubleDeductNonTaxPD Inner Join M_AccCode On Trx_DoubleDeductNonTaxPD.AccCode = M_AccCode.AccCode WHERE Trx_DoubleDeductNonTaxPD.CompanyID ='" & SqlLiteral(gCompanyID) & "' AND M_AccCode.CompanyID='" & SqlLiteral(gCompanyID) & "' AND Trx_DoubleDeductNonTaxPD.FiscalYear ='" & SqlLiteral(sFYear) & "' AND Trx_DoubleDeductNonTaxPD.AccCode='" & SqlLiteral(AccCode) & "' AND CAST(Trx_DoubleDeductNonTaxPD.FiscalMonth as int)= '" & SqlLiteral(sMonth) & "'"

            ds = clsConnection.gf_ExecuteDataset(strSQL)


            With ds.Tables(0)

                If .Rows.Count > 0 Then
                    ' Only the first row is used; the query's filters are intended to match at
                    ' most one period row.
                    inForm.cmbItemDesc.SelectedValue = .Rows(0).Item("AccCode")
                    inForm.cmbFinancialYear.SelectedValue = .Rows(0).Item("FiscalYear")
                    inForm.cmbPeriod.SelectedValue = .Rows(0).Item("FiscalMonth")
                    ' Shows the amount with no decimal places, so 1234.6 appears as "1,235".
                    inForm.txtAmount.Text = FormatNumber(.Rows(0).Item("Amount"), 0)


                Else

                    ' With no stored row, the amount box resets to 0 while the combos keep their
                    ' current selections.
                    inForm.txtAmount.Text = 0

                End If

            End With


        Catch ex As Exception
            gclsError.gf_ErrorHandler(ex, False)
        End Try

    End Function

    ''' <summary>
    ''' Moves the period combo to the month after the latest one stored for the selected item in the
    ''' current year. For example, with stored months 1 to 3 and a maximum period of "12", it
    ''' selects 4. If the latest month already equals the maximum period, that month is selected. If
    ''' nothing is stored, the current selection is kept.
    ''' </summary>
    Private Sub retrieveNextPeriod(ByRef inform As Trx_DoubleDeductNonTax)
        Dim ds As DataSet
        Dim sMaxMonth As String
        Dim sMaxPeriod As String
        Dim sNextPeriod As String
        Dim strSQL As Object


        Try

            sMaxPeriod = clsExtended.retrieveMaxPeriod("")

            ' MAX over the numeric cast returns one row even when nothing matches, with NULL in
            ' MaxMonth. The IsDBNull check below handles that case.
            strSQL = "SELECT MAX(CAST(FiscalMonth AS int)) As MaxMonth FROM Trx_DoubleDeductNonTaxPD" &
                " WHERE CompanyID ='" & SqlLiteral(gCompanyID) & "'" &
                " AND FiscalYear ='" & SqlLiteral(gCurrentYear) & "'" &
                " AND AccCode ='" & SqlLiteral(inform.cmbItemDesc.SelectedValue) & "'"

            ds = clsConnection.gf_ExecuteDataset(strSQL)

            sNextPeriod = inform.cmbPeriod.SelectedValue

            With ds.Tables(0)

                If .Rows.Count > 0 Then
                    If Not IsDBNull(.Rows(0).Item("MaxMonth")) Then

                        sMaxMonth = .Rows(0).Item("MaxMonth")

                        ' This is a string comparison, so it depends on retrieveMaxPeriod
                        ' returning the month without leading zeros, the same form as the integer
                        ' MAX.
                        If sMaxMonth <> sMaxPeriod Then

                            sNextPeriod = CInt(sMaxMonth) + 1
                            inform.cmbPeriod.SelectedValue = sNextPeriod

                        Else
                            inform.cmbPeriod.SelectedValue = sMaxMonth
                        End If

                    End If

                End If

            End With

        Catch ex As Exception
            gclsError.gf_ErrorHandler(ex, True)
        End Try
    End Sub


    ''' <summary>
    ''' Returns the AccCode text if a current-year row exists for the given code and month, or
    ''' Nothing if none does. With no As clause, the result is typed Object.
    ''' </summary>
    Function gf_CheckAccCode(ByRef inForm As Trx_DoubleDeductNonTax, ByRef AccCode As Integer, ByRef sMonth As String)
        Dim sAccCode As String
        Dim ds As DataSet

        Dim strSQL As String

        Try

            ' AccCode is an Integer and is concatenated directly, so it needs no quote escaping.
            strSQL = "select M_AccCode.AccCode" & _
                        " FROM Trx_DoubleDeductNonTaxPD Inner Join M_AccCode On Trx_DoubleDeductNonTaxPD.AccCode = M_AccCode.AccCode WHERE Trx_DoubleDeductNonTaxPD.CompanyID ='" & SqlLiteral(gCompanyID) & "' AND M_AccCode.CompanyID='" & SqlLiteral(gCompanyID) & "' AND Trx_DoubleDeductNonTaxPD.FiscalYear ='" & SqlLiteral(gCurrentYear) & "' AND Trx_DoubleDeductNonTaxPD.AccCode='" & AccCode & "' AND CAST(Trx_DoubleDeductNonTaxPD.FiscalMonth as int)= '" & SqlLiteral(sMonth) & "'"

            ds = clsConnection.gf_ExecuteDataset(strSQL)


            With ds.Tables(0)

                If .Rows.Count > 0 Then
                    sAccCode = .Rows(0).Item("AccCode")

                End If

            End With

            Return sAccCode

        Catch ex As Exception
            gclsError.gf_ErrorHandler(ex, False)
            Exit Function
        End Try
    End Function

    ''' <summary>
    ''' Looks for a current-year row in the selected period whose account code has the typed
    ''' description and group type C. It returns that code, or Nothing when the description has no
    ''' row in that period.
    ''' </summary>
    Function gf_CheckAccCodeChanged(ByRef inForm As Trx_DoubleDeductNonTax)
        Dim sAccCode As String
        Dim ds As DataSet
        Dim strSQL As String

        Try

            strSQL = "select M_AccCode.AccCode" & _
                        " FROM Trx_DoubleDeductNonTaxPD Inner Join M_AccCode On Trx_DoubleDeductNonTaxPD.AccCode = M_AccCode.AccCode" & _
                        " WHERE Trx_DoubleDeductNonTaxPD.CompanyID ='" & SqlLiteral(gCompanyID) & "' AND M_AccCode.CompanyID='" & SqlLiteral(gCompanyID) & "'" & _
                        " AND Trx_DoubleDeductNonTaxPD.FiscalYear ='" & SqlLiteral(gCurrentYear) & "'" & _
                        " AND CAST(Trx_DoubleDeductNonTaxPD.FiscalMonth as int) = '" & SqlLiteral(inForm.cmbPeriod.SelectedValue) & "'" & _
                        "AND M_AccCode.Description='" & Replace(inForm.cmbItemDesc.Text, "'", "''") & "' " & _
                    "AND M_AccCode.GroupType='C'"
            ds = clsConnection.gf_ExecuteDataset(strSQL)

            With ds.Tables(0)

                If .Rows.Count > 0 Then
                    sAccCode = .Rows(0).Item("AccCode")
                End If

            End With

            Return sAccCode

        Catch ex As Exception
            gclsError.gf_ErrorHandler(ex, False)
            Exit Function
        End Try

    End Function

    ''' <summary>
    ''' Makes any value safe to place inside single-quoted SQL text by doubling its quotes: "it's"
    ''' becomes "it''s". Nothing becomes an empty string through Convert.ToString.
    ''' </summary>
    Private Shared Function SqlLiteral(ByVal value As Object) As String
        Return Convert.ToString(value).Replace("'", "''")
    End Function

End Class
