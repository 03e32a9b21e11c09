' Keeps one deferred tax liabilities amount per company, fiscal year and period in
' Trx_GeneralValue rows coded DEFERREDLIABILITIES, and shows it on a Trx_DeferredTaxLiabilities
' form. gf_IntializeForm binds the history grid and the period and year lists, then calls
' gf_Login. gf_RetrieveRecord runs a computation stored procedure and combines its output
' parameters with the stored amount to fill the form's totals. With "NextPeriod" it first moves
' the period combo through retrieveNextPeriod. gf_SaveRecord, gf_DeleteRecord and gf_checkdata
' write, remove or count the row for a year and period. Every text value placed in inline SQL goes
' through EscapeSqlLiteral, and exceptions go to gclsError.gf_ErrorHandler instead of reaching the
' caller.
Imports PRIBEVIO.FMS.FMTSystemFramework.clsData
Imports System.Data.SqlClient
Imports PRIBEVIO.FMS.FMTSystemFramework

Public Class clsTaxLiabilities
    Inherits clsData

#Region "Function"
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

    Public Overloads Function gf_IntializeForm(ByRef inForm As Trx_DeferredTaxLiabilities) As Boolean
        Try

            Dim dsRetrieve As DataSet
            ' Period 99 rows are left out. CAST sorts periods as numbers, so period 2 comes before
            ' period 10.
            dsRetrieve = gf_ExecuteDataset("Select FiscalYear, FiscalMonth, Amount From Trx_GeneralValue Where CompanyID ='" & EscapeSqlLiteral(gCompanyID) & "' AND FiscalYear = '" & EscapeSqlLiteral(gCurrentYear) & "' AND Code = 'DEFERREDLIABILITIES' AND CAST(FiscalMonth as int)<> '99' ORDER BY CAST(FiscalMonth as int)")
            If dsRetrieve.Tables(0).Rows.Count > 0 Then
                ' Because of the ORDER BY, Rows(0) is the lowest stored period. With no rows the
                ' text box keeps whatever text it already had.
                inForm.txtHistoricalAdj.Text = dsRetrieve.Tables(0).Rows(0).Item("Amount")
            End If

            inForm.dgDeferredTaxLiabilities.DataSource = dsRetrieve.Tables(0)
            inForm.dgDeferredTaxLiabilities.Refresh()
            ' Header renaming must come after the DataSource is set, since the grid creates these
            ' columns from the bound table's columns.
            inForm.dgDeferredTaxLiabilities.Columns.Item("FiscalYear").HeaderText = "Year"
            inForm.dgDeferredTaxLiabilities.Columns.Item("FiscalMonth").HeaderText = "Period"
            inForm.dgDeferredTaxLiabilities.Columns.Item("Amount").HeaderText = "Historical Adjustment"
            dsRetrieve.Dispose()

            ' These periods fill the period combo in the same numeric order as the grid.
            dsRetrieve = gf_ExecuteDataset("Select FiscalMonth From M_Period Where CompanyID ='" & EscapeSqlLiteral(gCompanyID) & "' AND FiscalYear ='" & EscapeSqlLiteral(gCurrentYear) & "'Order by CAST(FiscalMonth AS int)")
            inForm.cmbPeriod.DropDownStyle = ComboBoxStyle.DropDownList
            inForm.cmbPeriod.DataSource = dsRetrieve.Tables(0)
            inForm.cmbPeriod.DisplayMember = dsRetrieve.Tables(0).Columns(0).ToString
            inForm.cmbPeriod.ValueMember = dsRetrieve.Tables(0).Columns(0).ToString

            ' In YEAR mode the period chooser is hidden but still set to the value
            ' retrieveMaxPeriod returns, so saves and lookups that read cmbPeriod still get a
            ' period.
            If gTransactionYearType = "YEAR" Then
                inForm.cmbPeriod.Visible = False
                inForm.lblPeriod.Visible = False
                inForm.cmbPeriod.Text = retrieveMaxPeriod()
            Else
                inForm.lblPeriod.Visible = True
                inForm.cmbPeriod.Visible = True

            End If
            dsRetrieve.Dispose()

            dsRetrieve = gf_ExecuteDataset("Select FiscalYear From M_Year Where CompanyID ='" & EscapeSqlLiteral(gCompanyID) & "'")
            inForm.cmbYear.DropDownStyle = ComboBoxStyle.DropDownList
            inForm.cmbYear.DataSource = dsRetrieve.Tables(0)
            inForm.cmbYear.DisplayMember = dsRetrieve.Tables(0).Columns(0).ToString
            inForm.cmbYear.ValueMember = dsRetrieve.Tables(0).Columns(0).ToString
            ' This preselection is replaced a few lines later by the company profile's
            ' CurrentYear.
            inForm.cmbYear.SelectedValue = gCurrentYear
            dsRetrieve.Dispose()

            dsRetrieve = gf_ExecuteDataset("Select CurrentYear From M_CompanyProfile Where CompanyID ='" & EscapeSqlLiteral(gCompanyID) & "'")
            ' If the company has no profile row, Rows(0) throws, the handler reports it, and
            ' gf_Login below is not reached.
            inForm.cmbYear.SelectedValue = dsRetrieve.Tables(0).Rows(0).Item(0)
            gclsLogin.gf_Login(inForm, "Trx_DeferredTaxLiabilities", gGroupId)

        Catch ex As Exception
            gclsError.gf_ErrorHandler(ex)
        End Try

    End Function
    ''' <summary>
    ''' Removes the row for this company, year, period and fixed code through a stored procedure.
    ''' </summary>
    Public Overloads Function gf_DeleteRecord(ByRef sYear As String, ByRef sPeriod As String)


        Try

            Dim prmCompanyID As New SqlParameter("@CompanyID", SqlDbType.NVarChar, 20)
            Dim prmFiscalYear As New SqlParameter("@FiscalYear", SqlDbType.NVarChar, 20)
            Dim prmFiscalMonth As New SqlParameter("@FiscalMonth", SqlDbType.NVarChar, 20)
            Dim prmCode As New SqlParameter("@Code", SqlDbType.NVarChar, 20)

            Dim strStoredProcedureName As String = "Finproc_Trx_GeneralValueDelete"

            prmCompanyID.Value = gCompanyID
            prmFiscalYear.Value = sYear
            prmFiscalMonth.Value = sPeriod
            ' The code must equal the literal used by the SELECTs in this class, so that delete,
            ' save and lookup all act on the same rows.
            prmCode.Value = "DEFERREDLIABILITIES"

            gf_ExecuteStoredProcedure(CommandType.StoredProcedure, strStoredProcedureName, prmCompanyID, prmFiscalYear, prmFiscalMonth, prmCode)

        Catch ex As Exception
            gclsError.gf_ErrorHandler(ex)
        End Try
    End Function
    Public Overloads Function gf_SaveRecord(ByRef inForm As Trx_DeferredTaxLiabilities, ByRef sYear As String) As Boolean

        Try

            Dim prmCompanyID As New SqlParameter("@CompanyID", SqlDbType.NVarChar, 20)
            Dim prmFiscalYear As New SqlParameter("@FiscalYear", SqlDbType.NVarChar, 20)
            Dim prmFiscalMonth As New SqlParameter("@FiscalMonth", SqlDbType.NVarChar, 20)
            Dim prmCode As New SqlParameter("@Code", SqlDbType.NVarChar, 20)
            Dim prmDescription As New SqlParameter("@Description", SqlDbType.NVarChar, 100)
            Dim prmAmount As New SqlParameter("@Amount", SqlDbType.NVarChar, 20)
            Dim dsData As DataSet


            ' The existence check compares the stored month as an int. A stored '03' matches a
            ' selected '3', because CAST turns '03' into 3 and SQL Server converts '3' to int.
            dsData = gf_ExecuteDataset("Select Amount From Trx_GeneralValue Where CompanyID ='" & EscapeSqlLiteral(gCompanyID) & "' AND FiscalYear = '" & EscapeSqlLiteral(sYear) & "' AND CAST(FiscalMonth as int)= '" & EscapeSqlLiteral(inForm.cmbPeriod.SelectedValue) & "' AND Code = 'DEFERREDLIABILITIES'")

            Dim strStoredProcedureName As String
            ' An existing row is updated under sYear. Otherwise a new row is inserted under
            ' sYear.
            If dsData.Tables(0).Rows.Count > 0 Then
                ' The choice between update and insert rests only on whether the check above found
                ' a row. The year value is sYear in both branches.
                strStoredProcedureName = "Finproc_Trx_GeneralValueUpdate"
                prmFiscalYear.Value = sYear

            Else
                strStoredProcedureName = "Finproc_Trx_GeneralValueInsert"
                prmFiscalYear.Value = sYear
            End If


            prmCompanyID.Value = gCompanyID
            prmCode.Value = "DEFERREDLIABILITIES"
            prmDescription.Value = "Deferred Tax Liabilities"
            prmAmount.Value = IsDBNumberNull(inForm.txtHistoricalAdj.Text)
            ' The month saved is the same combo value used in the existence check, so the update
            ' targets the row that was found.
            prmFiscalMonth.Value = inForm.cmbPeriod.SelectedValue

            gf_ExecuteStoredProcedure(CommandType.StoredProcedure, strStoredProcedureName, prmCompanyID, prmFiscalYear, prmFiscalMonth, prmCode, prmDescription, prmAmount, Nothing)

        Catch ex As Exception
            gclsError.gf_ErrorHandler(ex)
        End Try
    End Function

    Public Overloads Function gf_RetrieveRecord(ByRef inForm As Trx_DeferredTaxLiabilities, ByRef sYear As String, ByRef sPeriod As String, Optional ByRef sRetType As String = "") As Boolean
        Try
            ' The period combo is moved first, then sPeriod is read back from it, so the
            ' computation and the lookup both use the new period. sPeriod is ByRef, so the
            ' caller's variable changes too.
            If sRetType = "NextPeriod" Then
                retrieveNextPeriod(inForm)
                sPeriod = inForm.cmbPeriod.SelectedValue
            End If

            Dim prmCompanyID As New SqlParameter("@sCompanyID", SqlDbType.NVarChar, 20)
            Dim prmFiscalYear As New SqlParameter("@sYear", SqlDbType.NVarChar, 20)
            Dim prmFiscalMonth As New SqlParameter("@sPeriod", SqlDbType.NVarChar, 20)
            ' These six Float parameters are outputs. They are read only after the stored
            ' procedure has run.
            Dim prmUnderOver As New SqlParameter("@nUnderOver", SqlDbType.Float)
            Dim prmIncomeStatement As New SqlParameter("@nIncomeStatement", SqlDbType.Float)
            Dim prmChangeInRate As New SqlParameter("@nChangeInRate", SqlDbType.Float)
            Dim prmTransfer As New SqlParameter("@nTransfer", SqlDbType.Float)
            Dim prmTransferEquity As New SqlParameter("@nTransferEquity", SqlDbType.Float)
            Dim prmBalanceBF As New SqlParameter("@nBalanceBF", SqlDbType.Float)

            Dim strStoredProcedureName As String


            strStoredProcedureName = "Finproc_Trx_DeferredTaxLiabilities_Computation"

            prmCompanyID.Value = gCompanyID
            prmFiscalYear.Value = sYear
            prmFiscalMonth.Value = sPeriod
            prmUnderOver.Direction = ParameterDirection.Output
            prmIncomeStatement.Direction = ParameterDirection.Output
            prmChangeInRate.Direction = ParameterDirection.Output
            prmTransfer.Direction = ParameterDirection.Output
            prmTransferEquity.Direction = ParameterDirection.Output
            prmBalanceBF.Direction = ParameterDirection.Output

            gf_ExecuteStoredProcedure(CommandType.StoredProcedure, strStoredProcedureName, prmCompanyID, prmFiscalYear, prmFiscalMonth, prmUnderOver, prmIncomeStatement, prmChangeInRate, prmTransfer, prmTransferEquity, prmBalanceBF)
            Dim dsRetrieve As DataSet

            ' This loads the stored adjustment for the same year and period the computation used.
            dsRetrieve = gf_ExecuteDataset("select * FROM Trx_GeneralValue WHERE FiscalYear ='" & EscapeSqlLiteral(sYear) & "' AND CAST(FiscalMonth as int)= '" & EscapeSqlLiteral(sPeriod) & "' AND CompanyId='" & EscapeSqlLiteral(gCompanyID) & "' AND Code ='DEFERREDLIABILITIES'")


            With dsRetrieve.Tables(0)

                ' With no stored row, txtHistoricalAdj is set to 0, and that value feeds
                ' txtTotal.
                If .Rows.Count > 0 Then
                    ' A stored row also pushes its year and period back into the combos.
                    inForm.cmbYear.Text = .Rows(0).Item("FiscalYear")
                    inForm.cmbPeriod.SelectedValue = .Rows(0).Item("FiscalMonth")
                    inForm.txtHistoricalAdj.Text = .Rows(0).Item("Amount")

                Else
                    ' With no stored row the adjustment counts as 0 in the totals below.
                    inForm.txtHistoricalAdj.Text = "0"
                End If
            End With
            ' Worked example: BalBF 1000 and adjustment 200 give Total 1200. UnderOver 50 and
            ' IncomeStatement -30 give SectionA 20. ChangeInRate 10, Transfer 5 and TransferEquity
            ' 0 give SectionB 15. CurrentTotal is 35 and BalCF is 1235.
            inForm.txtBalBF.Text = prmBalanceBF.Value
            inForm.txtTotal.Text = CDbl(inForm.txtBalBF.Text) + CDbl(inForm.txtHistoricalAdj.Text)


            ' CDbl on a DBNull output throws, so the remaining text boxes are left as they were
            ' and the handler reports the error.
            inForm.txtSectionA.Text = (CDbl(prmUnderOver.Value) + CDbl(prmIncomeStatement.Value))
            inForm.txtSectionB.Text = (CDbl(prmChangeInRate.Value) + CDbl(prmTransfer.Value) + CDbl(prmTransferEquity.Value))
            inForm.txtCurrentTotal.Text = CDbl(inForm.txtSectionA.Text) + CDbl(inForm.txtSectionB.Text)

            inForm.txtBalCF.Text = CDbl(inForm.txtTotal.Text) + CDbl(inForm.txtCurrentTotal.Text)


            inForm.txtUnderOver.Text = prmUnderOver.Value

            inForm.txtChargedCredited.Text = prmIncomeStatement.Value
            ' AnalysisA sums the same two outputs as SectionA, so the two always show the same
            ' figure.
            inForm.txtAnalysisA.Text = CDbl(inForm.txtUnderOver.Text) + CDbl(inForm.txtChargedCredited.Text)

            inForm.txtChangeInRate.Text = prmChangeInRate.Value
            ' txtTransfer shows the TransferEquity output and txtTransferIncome shows the Transfer
            ' output. AnalysisB adds the same three values as SectionB.
            inForm.txtTransfer.Text = prmTransferEquity.Value
            inForm.txtTransferIncome.Text = prmTransfer.Value
            inForm.txtAnalysisB.Text = CDbl(inForm.txtChangeInRate.Text) + CDbl(inForm.txtTransfer.Text) + CDbl(inForm.txtTransferIncome.Text)


        Catch ex As Exception
            gclsError.gf_ErrorHandler(ex)
        End Try
    End Function
#End Region

#Region "Sub"
    Public Overloads Function gf_Validate(ByRef inForm As Trx_DeferredTaxLiabilities) As Boolean
        Try
            Return True

        Catch ex As Exception
            gclsError.gf_ErrorHandler(ex, False)
            Exit Function
        End Try


    End Function
    ''' <summary>
    ''' Selects the period after the highest period stored for the chosen year. Example: max period
    ''' 12 and highest stored 5 select 6. Highest stored 12 keeps 12.
    ''' </summary>
    Private Sub retrieveNextPeriod(ByRef inform As Trx_DeferredTaxLiabilities)
        Try
            Dim dsRetrieve As DataSet
            Dim TmpMaxPeriod As String
            Dim TmpMaxMonth As String
            Dim TmpCurrentMonth As String
            Dim strSQL As Object

            TmpMaxPeriod = retrieveMaxPeriod()
            ' MAX returns one row holding NULL when the year has no stored rows. The IsDBNull
            ' check then leaves the combo unchanged.
            strSQL = "SELECT MAX(CAST(FiscalMonth AS int)) As MaxMonth FROM Trx_GeneralValue WHERE CompanyID ='" & EscapeSqlLiteral(gCompanyID) & "' AND FiscalYear ='" & EscapeSqlLiteral(inform.cmbYear.SelectedValue) & "' AND Code ='DEFERREDLIABILITIES'"

            dsRetrieve = gf_ExecuteDataset(strSQL)
            TmpCurrentMonth = inform.cmbPeriod.SelectedValue

            With dsRetrieve.Tables(0)
                If .Rows.Count > 0 Then

                    If Not IsDBNull(.Rows(0)("MaxMonth")) Then
                        TmpMaxMonth = .Rows(0)("MaxMonth")

                        ' This is a string comparison, so the int from MAX (such as 12) and
                        ' retrieveMaxPeriod's value must have the same text, "12", to count as
                        ' equal.
                        If TmpMaxMonth <> TmpMaxPeriod Then
                            TmpCurrentMonth = CInt(TmpMaxMonth) + 1
                            inform.cmbPeriod.SelectedValue = TmpCurrentMonth
                        Else
                            inform.cmbPeriod.SelectedValue = TmpMaxMonth
                        End If

                    End If

                End If
            End With

        Catch ex As Exception
            gclsError.gf_ErrorHandler(ex)
        End Try
    End Sub
#End Region

    ''' <summary>
    ''' Returns the number of stored rows for the year and period. The count is turned into text
    ''' first, for example "1" when a row exists and "0" when none does.
    ''' </summary>
    Public Function gf_checkdata(ByRef inForm As Trx_DeferredTaxLiabilities, ByRef sYear As String, ByRef sPeriod As String)
        Try
            Dim dsRetrieve As DataSet
            Dim strResult As String
            dsRetrieve = gf_ExecuteDataset("select * FROM Trx_GeneralValue WHERE FiscalYear ='" & EscapeSqlLiteral(sYear) & "' AND CAST(FiscalMonth as int)= '" & EscapeSqlLiteral(sPeriod) & "' AND CompanyID='" & EscapeSqlLiteral(gCompanyID) & "' AND Code ='DEFERREDLIABILITIES'")
            strResult = dsRetrieve.Tables(0).Rows.Count
            gf_checkdata = strResult
        Catch ex As Exception
            gclsError.gf_ErrorHandler(ex)
            Exit Function
        End Try
    End Function

    ''' <summary>
    ''' Doubles each single quote so the value stays inside its quoted SQL literal, for example a'b
    ''' becomes a''b. Convert.ToString turns Nothing into an empty string.
    ''' </summary>
    Private Function EscapeSqlLiteral(ByVal value As Object) As String
        Return Convert.ToString(value).Replace("'", "''")
    End Function
End Class
