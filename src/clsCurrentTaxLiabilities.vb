' Drives the current tax liabilities form, whose stored data is one TAXLIABILITIES row in
' Trx_GeneralValue per company, fiscal year and period. gf_IntializeForm binds the adjustment grid
' and the period and year lists. gf_RetrieveRecord loads the stored adjustment for a year and
' period, optionally moving to the next unsaved period through retrieveNextPeriod first. It then
' calls a computation procedure and derives the total and the balance carried forward.
' gf_SaveRecord updates or inserts that row. gf_DeleteRecord removes it, and gf_CheckData counts
' it. Every method scopes its work by the shared gCompanyID, and failures go to gclsError instead
' of propagating.
Imports System.Data.SqlClient
Imports FinDefTax.clsExtended
Imports VB = Microsoft.VisualBasic


''' <summary>
''' The parameterless overrides have empty bodies, so they return False or Nothing; the overloads
''' that take the form do the real work.
''' </summary>
Public Class clsCurrentTaxLiabilities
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
    ''' Fills the controls in a fixed order: the grid, then the period list and its visibility, then
    ''' the year list. Only after those are bound does it select the company's current year and call
    ''' gf_Login.
    ''' </summary>
    Public Overloads Function gf_IntializeForm(ByRef inForm As Trx_CurrentTaxLiabilities) As Boolean

        Dim sSQL As String
        Dim dsTemp As DataSet


        Try

            'Grid View
            sSQL = "Select FiscalYear, FiscalMonth, Amount From Trx_GeneralValue Where CompanyID ='" & sqlText(gCompanyID) & "'" & _
                        " AND Code = 'TAXLIABILITIES' AND CAST(FiscalMonth as int)<> '99' AND FiscalYear='" & sqlText(gCurrentYear) & "' ORDER BY CAST(FiscalMonth as int)"

            ' Period 99 rows are left out of the grid. Rows are sorted by the integer value of
            ' FiscalMonth, so period 10 follows 9 rather than 1.
            dsTemp = clsConnection.gf_ExecuteDataset(sSQL)

            inForm.dgTaxPaymentOther.DataSource = dsTemp.Tables(0)
            inForm.dgTaxPaymentOther.Refresh()

            inForm.dgTaxPaymentOther.Columns("FiscalYear").HeaderText = "Year"
            inForm.dgTaxPaymentOther.Columns("FiscalMonth").HeaderText = "Period"
            inForm.dgTaxPaymentOther.Columns("Amount").HeaderText = "Historical Adjustment"

            dsTemp.Dispose()

            'Set default value for period
            sSQL = "Select FiscalMonth From M_Period Where CompanyID ='" & sqlText(gCompanyID) & "' AND FiscalYear ='" & sqlText(gCurrentYear) & "'" & _
                  "Order by CAST(FiscalMonth AS int)"


            dsTemp = clsConnection.gf_ExecuteDataset(sSQL)

            ' DropDownList restricts the period to values present in M_Period. The display and
            ' value members are both FiscalMonth, the only column selected.
            With inForm.cmbPeriod
                .DropDownStyle = ComboBoxStyle.DropDownList
                .DataSource = dsTemp.Tables(0)
                .DisplayMember = dsTemp.Tables(0).Columns(0).ToString
                .ValueMember = dsTemp.Tables(0).Columns(0).ToString
            End With

            'Set visibility of period and lblPeriod for year end adjustment process
            If gTransactionYearType = "YEAR" Then
                ' In YEAR mode the period controls are hidden, and the period is set to the year's
                ' highest period from retrieveMaxPeriod. Adjustments saved in this mode therefore
                ' land on the last period.
                inForm.cmbPeriod.Visible = False
                inForm.lblPeriod.Visible = False
                inForm.cmbPeriod.Text = clsExtended.retrieveMaxPeriod(gCurrentYear)

            Else
                inForm.cmbPeriod.Visible = True
                inForm.lblPeriod.Visible = True

            End If

            dsTemp.Dispose()


            'Set default value for year
            sSQL = "Select FiscalYear From M_Year Where CompanyID ='" & sqlText(gCompanyID) & "'"
            ' Lists every fiscal year defined for the company, in the order the query returns
            ' them.
            dsTemp = clsConnection.gf_ExecuteDataset(sSQL)

            With inForm.cmbYear
                .DropDownStyle = ComboBoxStyle.DropDownList
                .DataSource = dsTemp.Tables(0)
                .DisplayMember = dsTemp.Tables(0).Columns(0).ToString
                .ValueMember = dsTemp.Tables(0).Columns(0).ToString
            End With

            dsTemp.Dispose()

            sSQL = "Select CurrentYear From M_CompanyProfile Where CompanyID ='" & sqlText(gCompanyID) & "'"
            dsTemp = clsConnection.gf_ExecuteDataset(sSQL)

            ' The default year is the company profile's CurrentYear. If the company has no profile
            ' row, Rows(0) throws and the catch reports it, so gf_Login is not reached.
            inForm.cmbYear.SelectedValue = dsTemp.Tables(0).Rows(0).Item(0)


            gclsLogin.gf_Login(inForm, "Trx_CurrentTaxLiabilities", gGroupId)

            Exit Function

        Catch ex As Exception
            gclsError.gf_ErrorHandler(ex, True)

        End Try
    End Function

    ''' <summary>
    ''' Removes the single TAXLIABILITIES row for the company and the given year and period. The
    ''' code value is fixed, so rows with other codes in Trx_GeneralValue are untouched.
    ''' </summary>
    Public Overloads Function gf_DeleteRecord(ByRef sYear As String, ByRef sPeriod As String)
        Dim ParamCompanyID As SqlParameter
        Dim ParamFiscalYear As SqlParameter
        Dim ParamFiscalMonth As SqlParameter
        Dim ParamCode As SqlParameter

        Dim sStoredProcedure As String

        Try

            ParamCompanyID = New SqlParameter("@CompanyID", SqlDbType.NVarChar, 20)
            ParamFiscalYear = New SqlParameter("@FiscalYear", SqlDbType.NVarChar, 20)
            ParamFiscalMonth = New SqlParameter("@FiscalMonth", SqlDbType.NVarChar, 20)
            ParamCode = New SqlParameter("@Code", SqlDbType.NVarChar, 20)

            sStoredProcedure = "Finproc_Trx_GeneralValueDelete"

            ParamCompanyID.Value = gCompanyID
            ParamFiscalYear.Value = sYear
            ParamFiscalMonth.Value = sPeriod
            ParamCode.Value = "TAXLIABILITIES"

            clsConnection.gf_ExecuteStoredProcedure(CommandType.StoredProcedure, sStoredProcedure, ParamCompanyID, ParamFiscalYear, _
                                          ParamFiscalMonth, ParamCode)

        Catch ex As Exception
            gclsError.gf_ErrorHandler(ex, True)

        End Try

    End Function


    ''' <summary>
    ''' Works as an upsert. The year comes from sYear, but the period is read from
    ''' cmbPeriod.SelectedValue. The result is True only when the procedure call finishes without an
    ''' exception.
    ''' </summary>
    Public Overloads Function gf_SaveRecord(ByRef inForm As Trx_CurrentTaxLiabilities, ByRef sYear As String) As Boolean

        Dim dsTemp As DataSet
        Dim sSQL As String
        Dim sStoredProcedure As String

        Dim ParamCompanyID As SqlParameter
        Dim ParamFiscalYear As SqlParameter
        Dim ParamFiscalMonth As SqlParameter
        Dim ParamCode As SqlParameter
        Dim ParamDescription As SqlParameter
        Dim ParamAmount As SqlParameter

        Try

            'Update the records
            ParamCompanyID = New SqlParameter("@CompanyID", SqlDbType.NVarChar, 20)
            ParamFiscalYear = New SqlParameter("@FiscalYear", SqlDbType.NVarChar, 20)
            ParamFiscalMonth = New SqlParameter("@FiscalMonth", SqlDbType.NVarChar, 20)
            ParamCode = New SqlParameter("@Code", SqlDbType.NVarChar, 20)
            ParamDescription = New SqlParameter("@Description", SqlDbType.NVarChar, 100)
            ParamAmount = New SqlParameter("@Amount", SqlDbType.NVarChar, 20)

            sSQL = "Select Amount From Trx_GeneralValue Where CompanyID ='" & sqlText(gCompanyID) & "' AND FiscalYear = '" & _
                    sqlText(sYear) & "' AND CAST(FiscalMonth as int) = '" & sqlText(inForm.cmbPeriod.SelectedValue) & "' AND Code = 'TAXLIABILITIES'"

            dsTemp = clsConnection.gf_ExecuteDataset(sSQL)

            ' If a matching row exists, it is updated; otherwise a new one is inserted. For
            ' example, saving 2 for a period that has no row calls the insert procedure, and
            ' saving again for that period calls the update.
            If dsTemp.Tables(0).Rows.Count > 0 Then
                sStoredProcedure = "Finproc_Trx_GeneralValueUpdate"
                ParamFiscalYear.Value = sYear
            Else
                sStoredProcedure = "Finproc_Trx_GeneralValueInsert"
                ParamFiscalYear.Value = sYear

            End If

            ParamCompanyID.Value = gCompanyID
            ParamFiscalMonth.Value = inForm.cmbPeriod.SelectedValue
            ParamCode.Value = "TAXLIABILITIES"
            ParamDescription.Value = "Current Tax Liabilities"
            ' The amount is passed as NVarChar text after IsDBNumberNull has handled the textbox
            ' contents.
            ParamAmount.Value = IsDBNumberNull(inForm.txtHistoricalAdj.Text)

            clsConnection.gf_ExecuteStoredProcedure(CommandType.StoredProcedure, sStoredProcedure, ParamCompanyID, _
                      ParamFiscalYear, ParamFiscalMonth, ParamCode, ParamDescription, ParamAmount, Nothing)
            gf_SaveRecord = True


        Catch ex As Exception
            gclsError.gf_ErrorHandler(ex, True)

        End Try
    End Function

    ''' <summary>
    ''' sPeriod is ByRef. When sRetType is "NextPeriod", the combo is advanced first and the
    ''' caller's sPeriod is overwritten with the newly selected period. The remainder then uses that
    ''' period.
    ''' </summary>
    Public Overloads Function gf_RetrieveRecord(ByRef inForm As Trx_CurrentTaxLiabilities, ByRef sYear As String, ByRef sPeriod _
                                      As Integer, Optional ByRef sRetType As String = "") As Boolean

        Dim sStoredProcedure As String

        Dim dsTemp As DataSet
        Dim sSQL As String

        Dim ParamCompanyID As SqlParameter
        Dim ParamYear As SqlParameter
        Dim ParamPeriod As SqlParameter
        Dim ParamCurrentProvision As SqlParameter
        Dim ParamTaxAtSource As SqlParameter
        Dim ParamPaymentRecovery As SqlParameter
        Dim ParamUnderOverProvision As SqlParameter
        Dim ParamBalanceBF As SqlParameter

        Try

            If sRetType = "NextPeriod" Then
                retrieveNextPeriod(inForm)
                sPeriod = CInt(inForm.cmbPeriod.SelectedValue)
            End If

            ParamCompanyID = New SqlParameter("@sCompanyID", SqlDbType.NVarChar, 20)
            ParamYear = New SqlParameter("@sYear", SqlDbType.NVarChar, 20)
            ParamPeriod = New SqlParameter("@sPeriod", SqlDbType.NVarChar, 20)
            ParamCurrentProvision = New SqlParameter("@nCurrentProvision", SqlDbType.NVarChar, 25)
            ParamTaxAtSource = New SqlParameter("@nTaxAtSource", SqlDbType.NVarChar, 25)
            ParamPaymentRecovery = New SqlParameter("@nPaymentRecovery", SqlDbType.NVarChar, 25)
            ParamUnderOverProvision = New SqlParameter("@nUnderOver", SqlDbType.NVarChar, 25)
            ParamBalanceBF = New SqlParameter("@nBalanceBF", SqlDbType.NVarChar, 25)

            'for amount from trx_generalvalue
            sSQL = "select * FROM Trx_GeneralValue WHERE CompanyID='" & sqlText(gCompanyID) & "' AND FiscalYear ='" & sqlText(sYear) & "' AND" & _
                " CAST(FiscalMonth as int)='" & CStr(sPeriod) & "' AND Code ='TAXLIABILITIES'"


            dsTemp = clsConnection.gf_ExecuteDataset(sSQL)

            With dsTemp.Tables(0)
                ' When no row is stored, the year, period and adjustment controls keep their
                ' earlier values. In that case the old txtHistoricalAdj text still feeds the total
                ' below.
                If .Rows.Count > 0 Then

                    inForm.cmbYear.SelectedValue = .Rows(0).Item("FiscalYear")
                    inForm.cmbPeriod.SelectedValue = .Rows(0).Item("FiscalMonth")
                    inForm.txtHistoricalAdj.Text = .Rows(0).Item("Amount")
                    ' Once a stored row is shown, the year is locked so the displayed record
                    ' cannot be moved to another year.
                    inForm.cmbYear.Enabled = False

                End If
            End With


            'for other computed value
            sStoredProcedure = "Finproc_Trx_CurrentTaxLiabilities_Computation"

            ParamCompanyID.Value = gCompanyID
            ParamYear.Value = sYear
            ParamPeriod.Value = sPeriod
            ' The five amounts are output-only parameters. Their values are read back from the
            ' parameter objects after the procedure runs. Each is at most 25 characters.
            ParamCurrentProvision.Direction = ParameterDirection.Output
            ParamTaxAtSource.Direction = ParameterDirection.Output
            ParamPaymentRecovery.Direction = ParameterDirection.Output
            ParamUnderOverProvision.Direction = ParameterDirection.Output
            ParamBalanceBF.Direction = ParameterDirection.Output

            clsConnection.gf_ExecuteStoredProcedure(CommandType.StoredProcedure, sStoredProcedure, ParamCompanyID, ParamYear, ParamPeriod, _
                      ParamCurrentProvision, ParamTaxAtSource, ParamPaymentRecovery, ParamUnderOverProvision, ParamBalanceBF)

            inForm.txtCurrentYearProvision.Text = ParamCurrentProvision.Value
            inForm.txtTaxDeducted.Text = ParamTaxAtSource.Value
            inForm.txtPaymentRecovery.Text = ParamPaymentRecovery.Value
            inForm.txtUnderProvision.Text = ParamUnderOverProvision.Value
            inForm.txtBalanceBF.Text = ParamBalanceBF.Value

            ' Total is the brought-forward balance plus the historical adjustment. For example,
            ' 1000 + (-200) gives 800.
            inForm.txtTotal.Text = CDbl(IsDBNumberNull(inForm.txtBalanceBF.Text)) + CDbl(IsDBNumberNull(inForm.txtHistoricalAdj.Text))

            ' Every component is added, so any reduction must arrive as a negative value.
            ' Continuing the example: 800 + 500 provision + 50 under provision + (-300) tax
            ' deducted + (-100) payment gives 950 carried forward.
            inForm.txtBalanceCF.Text = CDbl(IsDBNumberNull(inForm.txtTotal.Text)) + CDbl(IsDBNumberNull(inForm.txtCurrentYearProvision.Text)) + _
                          CDbl(IsDBNumberNull(inForm.txtUnderProvision.Text)) + CDbl(IsDBNumberNull(inForm.txtTaxDeducted.Text)) + CDbl(IsDBNumberNull(inForm.txtPaymentRecovery.Text))

            Exit Function

        Catch ex As Exception
            gclsError.gf_ErrorHandler(ex, True)

        End Try

    End Function

    ''' <summary>
    ''' Accepts every form state: it returns True without inspecting inForm.
    ''' </summary>
    Public Overloads Function gf_Validate(ByRef inForm As Trx_CurrentTaxLiabilities) As Boolean
        Try
            Return True
        Catch ex As Exception
            gclsError.gf_ErrorHandler(ex, False)
            Exit Function
        End Try
    End Function


    ''' <summary>
    ''' Moves the period combo to the period after the highest one already saved. It uses
    ''' gCurrentYear, not the year passed to gf_RetrieveRecord. If nothing is saved for that year,
    ''' MaxMonth is null and the combo is left as it was.
    ''' </summary>
    Private Sub retrieveNextPeriod(ByRef inform As Trx_CurrentTaxLiabilities)
        Dim dsTemp As DataSet
        Dim sSQL As String
        Dim sMaxDBPeriod As String
        Dim sDBPeriod As String
        Dim sFormPeriod As String

        Try
            sMaxDBPeriod = clsExtended.retrieveMaxPeriod(gCurrentYear)
            sSQL = "SELECT MAX(CAST(FiscalMonth AS int)) As MaxMonth FROM Trx_GeneralValue WHERE CompanyID ='" & sqlText(gCompanyID) & "' AND FiscalYear ='" & sqlText(gCurrentYear) & "'" & _
            " AND Code ='TAXLIABILITIES'"
            dsTemp = clsConnection.gf_ExecuteDataset(sSQL)
            sFormPeriod = inform.cmbPeriod.SelectedValue

            With dsTemp.Tables(0)
                If .Rows.Count > 0 Then
                    If Not IsDBNull(.Rows(0).Item("MaxMonth")) Then

                        sDBPeriod = .Rows(0).Item("MaxMonth")

                        ' The comparison is between strings. For example, a saved maximum of 5
                        ' against a last period of 12 selects 6. A saved maximum of 12 stays on
                        ' 12, because there is no later period.
                        If sDBPeriod <> sMaxDBPeriod Then
                            sFormPeriod = CInt(sDBPeriod) + 1
                            inform.cmbPeriod.SelectedValue = sFormPeriod

                        Else
                            inform.cmbPeriod.SelectedValue = sDBPeriod
                        End If
                    End If

                End If
            End With

        Catch ex As Exception
            gclsError.gf_ErrorHandler(ex, True)
        End Try
    End Sub

    ''' <summary>
    ''' Returns the number of TAXLIABILITIES rows for the company, year and period, as text. "0"
    ''' means nothing is stored, and a row key that exists normally gives "1".
    ''' </summary>
    Public Function gf_CheckData(ByRef inForm As Trx_CurrentTaxLiabilities, ByRef sYear As String, ByRef sPeriod As String)

        Dim sSQL As String
        Dim dsTemp As DataSet
        Dim sReturn As String

        Try

            sSQL = "select * FROM Trx_GeneralValue WHERE CompanyID='" & sqlText(gCompanyID) & "' AND FiscalYear ='" & sqlText(sYear) & "' AND" & _
                " CAST(FiscalMonth as int)='" & sqlText(sPeriod) & "' AND Code ='TAXLIABILITIES'"


            dsTemp = clsConnection.gf_ExecuteDataset(sSQL)
            sReturn = dsTemp.Tables(0).Rows.Count

            Return sReturn


        Catch ex As Exception
            gclsError.gf_ErrorHandler(ex, True)
            Exit Function

        End Try


    End Function

    ''' <summary>
    ''' Appending "" turns Nothing into an empty string. Each single quote is then doubled, so ab'c
    ''' becomes ab''c and stays inside the quoted SQL literal it is concatenated into.
    ''' </summary>
    Private Function sqlText(ByVal value As Object) As String
        Dim sValue As String = value & ""
        Return Replace(sValue, "'", "''")
    End Function

End Class
