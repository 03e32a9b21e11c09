' Loads, edits, validates and stores one tax-rate definition per company and fiscal year for the
' M_TaxRate form. The form-taking overloads do all the work: gf_IntializeForm binds the grid to
' existing rows and fills the year combo from M_Period, gf_RetrieveRecord copies the row for a
' year into the text boxes or zeroes them for a new year, gf_Validate marks out-of-range fields,
' and gf_SaveRecord and gf_DeleteRecord call stored procedures. Every query and procedure call is
' scoped by the shared gCompanyID, and the selected year flows from cmbFinancialYear into the
' save. Exceptions are passed to gclsError.gf_ErrorHandler and never rethrown. The parameterless
' overrides have empty bodies, so they return False or Nothing.
Imports System.Data.SqlClient

Public Class clsTaxRate
    Inherits clsData

    '''-----------------------------------------------------------------------------
    ''' Project	 : FinDefTax
    ''' Class	 : clsTaxRate
    ''' 
    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' This class is overide.
    ''' </summary>
    ''' -----------------------------------------------------------------------------
    Public Overrides Function gf_DeleteRecord() As Boolean
    End Function

    '''-----------------------------------------------------------------------------
    ''' Project	 : FinDefTax
    ''' Class	 : clsTaxRate
    ''' 
    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' This class is overide.
    ''' </summary>
    ''' -----------------------------------------------------------------------------
    Public Overrides Function gf_IntializeForm() As Boolean
    End Function

    '''-----------------------------------------------------------------------------
    ''' Project	 : FinDefTax
    ''' Class	 : clsTaxRate
    ''' 
    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' This class is overide.
    ''' </summary>
    ''' -----------------------------------------------------------------------------
    Public Overrides Function gf_RetrieveRecord() As System.Data.DataSet
    End Function

    '''-----------------------------------------------------------------------------
    ''' Project	 : FinDefTax
    ''' Class	 : clsTaxRate
    ''' 
    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' This class is overide.
    ''' </summary>
    ''' -----------------------------------------------------------------------------
    Public Overrides Function gf_SaveRecord() As Boolean
    End Function

    '''-----------------------------------------------------------------------------
    ''' Project	 : FinDefTax
    ''' Class	 : clsTaxRate
    ''' 
    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' This class is overide.
    ''' </summary>
    ''' -----------------------------------------------------------------------------
    Public Overrides Function gf_Validate() As Boolean
    End Function


    '''-----------------------------------------------------------------------------
    ''' Project	 : FinDefTax
    ''' Class	 : clsTaxRate
    ''' 
    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' This class is overide.
    ''' </summary>
    ''' -----------------------------------------------------------------------------
    Public Overloads Function gf_IntializeForm(ByRef inForm As M_TaxRate) As Boolean
        Dim sSQLSelect As String
        Dim sSQLPeriod As String

        Dim sqlTmpDataSet As DataSet
        Dim sqlTmpPeriodDataSet As DataSet

        Try

            ' Only these eight columns are selected, so RA, ITA and IAA never reach the grid; they
            ' are read only by gf_RetrieveRecord. Single quotes in gCompanyID are doubled so the
            ' value stays inside the quoted literal.
            sSQLSelect = "Select CompanyID, FiscalYear, FromChargeableIncome,ToChargeableIncome," & _
                        "FromTaxRate,AboveChargeableIncome,AboveTaxRate,AverageTaxRate From M_TaxRate Where CompanyID = '" & Replace(gCompanyID, "'", "''") & "'"

            ' The first table of the returned DataSet is bound directly to the grid below.
            sqlTmpDataSet = clsConnection.gf_ExecuteDataset(sSQLSelect)

            ' Set the data source for the datagridTaxRate
            inForm.dgTaxRate.DataSource = sqlTmpDataSet.Tables(0)

            ' Refresh the grid
            inForm.dgTaxRate.Refresh()

            ' Only FiscalYear stays visible, relabelled "Year". These names must match the select
            ' list exactly, because Columns(name) returns Nothing for an unknown name and setting
            ' a property on it throws into the Catch.
            inForm.dgTaxRate.Columns("FiscalYear").HeaderText = "Year"
            inForm.dgTaxRate.Columns("CompanyID").Visible = False
            inForm.dgTaxRate.Columns("FromChargeableIncome").Visible = False
            inForm.dgTaxRate.Columns("ToChargeableIncome").Visible = False
            inForm.dgTaxRate.Columns("FromTaxRate").Visible = False
            inForm.dgTaxRate.Columns("AboveChargeableIncome").Visible = False
            inForm.dgTaxRate.Columns("AboveTaxRate").Visible = False
            inForm.dgTaxRate.Columns("AverageTaxRate").Visible = False

            ' Check user account
            gclsLogin.gf_Login(inForm, "M_TaxRate", gGroupId)
            ' Runs after the grid has been bound and configured. The grid refers to the DataTable,
            ' not to this DataSet variable.
            sqlTmpDataSet.Dispose()

            ' Load financial year
            sSQLPeriod = "Select FiscalYear From M_Period Where CompanyID ='" & Replace(gCompanyID, "'", "''") & "' Group By FiscalYear "
            ' Group By returns each fiscal year once, even when M_Period holds several periods for
            ' the same year.
            sqlTmpPeriodDataSet = clsConnection.gf_ExecuteDataset(sSQLPeriod)

            ' DropDownList blocks typed entries, so the user can pick only a year that exists in
            ' M_Period for this company.
            inForm.cmbFinancialYear.DropDownStyle = ComboBoxStyle.DropDownList
            inForm.cmbFinancialYear.DataSource = sqlTmpPeriodDataSet.Tables(0)
            ' DisplayMember and ValueMember both use the single FiscalYear column. SelectedValue
            ' is therefore the year itself, which gf_SaveRecord sends as @FiscalYear and
            ' gf_RetrieveRecord assigns back.
            inForm.cmbFinancialYear.DisplayMember = sqlTmpPeriodDataSet.Tables(0).Columns(0).ToString
            inForm.cmbFinancialYear.ValueMember = sqlTmpPeriodDataSet.Tables(0).Columns(0).ToString

        Catch expError As Exception
            ' Failures are reported through the shared handler. The function then returns its
            ' default False, because nothing assigns a result.
            gclsError.gf_ErrorHandler(expError, True)
        End Try
    End Function

    '''-----------------------------------------------------------------------------
    ''' Project	 : FinDefTax
    ''' Class	 : clsTaxRate
    ''' 
    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Delete record.
    ''' </summary>
    ''' -----------------------------------------------------------------------------
    Public Overloads Function gf_DeleteRecord(ByRef inForm As M_TaxRate, ByRef _
                                      sYear As String)

        ' Removes the definition for the current company and the given year through a stored
        ' procedure. The form's controls are not read here.
        Dim sqlParCmp As SqlParameter
        Dim sqlParYear As SqlParameter

        Dim sStoredProcedure As String

        Try
            sqlParCmp = New SqlParameter("@CompanyID", SqlDbType.NVarChar, 20)
            ' The year parameter is sized at four characters, so SqlClient sends only the first
            ' four characters of a longer sYear.
            sqlParYear = New SqlParameter("@FiscalYear", SqlDbType.NVarChar, 4)

            sStoredProcedure = "Finproc_M_TaxRateDelete"

            sqlParCmp.Value = gCompanyID
            sqlParYear.Value = sYear

            ' The company comes from the global gCompanyID, not from txtCompanyID, so only rows of
            ' the logged-in company can be targeted.
            clsConnection.gf_ExecuteStoredProcedure(CommandType.StoredProcedure, _
                                                    sStoredProcedure, sqlParCmp, sqlParYear)
        Catch expError As Exception
            gclsError.gf_ErrorHandler(expError, True)
        End Try
    End Function

    '''-----------------------------------------------------------------------------
    ''' Project	 : FinDefTax
    ''' Class	 : clsTaxRate
    ''' 
    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Save record.
    ''' </summary>
    ''' -----------------------------------------------------------------------------
    Public Overloads Function gf_SaveRecord(ByRef inForm As M_TaxRate, ByRef _
                                  sYear As String) As Boolean

        ' Inserts or updates the row for the company and year, depending on whether it already
        ' exists. All eleven values are taken from the form's controls.
        Dim sqlParCmp As SqlParameter
        Dim sqlParYear As SqlParameter
        Dim sqlParFromChargeIncome As SqlParameter
        Dim sqlParToChargeIncome As SqlParameter
        Dim sqlParFromTaxRate As SqlParameter
        Dim sqlParAboveChargeIncome As SqlParameter
        Dim sqlParAboveTaxRate As SqlParameter
        Dim sqlParAverageTaxRate As SqlParameter
        Dim sqlParRA As SqlParameter
        Dim sqlParITA As SqlParameter
        Dim sqlParIAA As SqlParameter

        Dim sStoredProcedure As String
        Dim sSQLSelect As String
        Dim sqlTmpDataSet As DataSet

        Try
            ' Initialize parameter
            sqlParCmp = New SqlParameter("@CompanyID", SqlDbType.NVarChar, 20)
            ' Every parameter, including the numeric rates and amounts, is declared NVarChar of
            ' size 20. Whatever IsDBNumberNull returns is converted to that type when the command
            ' is sent.
            sqlParYear = New SqlParameter("@FiscalYear", SqlDbType.NVarChar, 20)
            sqlParFromChargeIncome = New SqlParameter("@FromChargeableIncome", SqlDbType.NVarChar, 20)
            sqlParToChargeIncome = New SqlParameter("@ToChargeableIncome", SqlDbType.NVarChar, 20)
            sqlParFromTaxRate = New SqlParameter("@FromTaxRate", SqlDbType.NVarChar, 20)
            sqlParAboveChargeIncome = New SqlParameter("@AboveChargeableIncome", SqlDbType.NVarChar, 20)
            sqlParAboveTaxRate = New SqlParameter("@AboveTaxRate", SqlDbType.NVarChar, 20)
            sqlParAverageTaxRate = New SqlParameter("@AverageTaxRate", SqlDbType.NVarChar, 20)
            sqlParRA = New SqlParameter("@RA", SqlDbType.NVarChar, 20)
            sqlParITA = New SqlParameter("@ITA", SqlDbType.NVarChar, 20)
            sqlParIAA = New SqlParameter("@IAA", SqlDbType.NVarChar, 20)

            ' This existence check uses sYear, while the procedure below receives the combo's
            ' SelectedValue. Both must name the same year for the update or insert choice to match
            ' the row actually written.
            sSQLSelect = "SELECT * FROM M_TaxRate WHERE CompanyID= '" & Replace(gCompanyID, "'", "''") & "' AND FiscalYear ='" & Replace(sYear, "'", "''") & "'"
            sqlTmpDataSet = clsConnection.gf_ExecuteDataset(sSQLSelect)
            ' If a matching row exists the update procedure is used; with zero rows the insert
            ' procedure is used. This lets one Save action serve both new and existing years.
            If sqlTmpDataSet.Tables(0).Rows.Count > 0 Then
                sStoredProcedure = "Finproc_M_TaxRateUpdate"
            Else
                sStoredProcedure = "Finproc_M_TaxRateInsert"
            End If

            sqlParCmp.Value = gCompanyID
            ' The year sent to the database is the combo's value member, the FiscalYear column
            ' bound in gf_IntializeForm.
            sqlParYear.Value = inForm.cmbFinancialYear.SelectedValue
            ' Each text box passes through clsExtended.IsDBNumberNull, the same helper gf_Validate
            ' uses. The checked values are therefore the values saved.
            sqlParFromChargeIncome.Value = clsExtended.IsDBNumberNull(inForm.txtFromChargeIncome.Text)
            sqlParToChargeIncome.Value = clsExtended.IsDBNumberNull(inForm.txtToChargeIncome.Text)
            sqlParFromTaxRate.Value = clsExtended.IsDBNumberNull(inForm.txtFromTaxRate.Text)
            sqlParAboveChargeIncome.Value = clsExtended.IsDBNumberNull(inForm.txtAboveChargeIncome.Text)
            sqlParAboveTaxRate.Value = clsExtended.IsDBNumberNull(inForm.txtAboveTaxRate.Text)
            sqlParAverageTaxRate.Value = clsExtended.IsDBNumberNull(inForm.txtAverageTaxRate.Text)
            sqlParRA.Value = clsExtended.IsDBNumberNull(inForm.txtRA.Text)
            sqlParITA.Value = clsExtended.IsDBNumberNull(inForm.txtITA.Text)
            sqlParIAA.Value = clsExtended.IsDBNumberNull(inForm.txtIAA.Text)

            ' gf_Validate is not called here, so a rate outside 0 to 100 reaches the procedure
            ' unless the caller has validated first.
            clsConnection.gf_ExecuteStoredProcedure(CommandType.StoredProcedure, _
                                                    sStoredProcedure, _
                                                    sqlParCmp, _
                                                    sqlParYear, _
                                                    sqlParFromChargeIncome, _
                                                    sqlParToChargeIncome, _
                                                    sqlParFromTaxRate, _
                                                    sqlParAboveChargeIncome, _
                                                    sqlParAboveTaxRate, _
                                                    sqlParAverageTaxRate, _
                                                    sqlParRA, _
                                                    sqlParITA, _
                                                    sqlParIAA)
        Catch expError As Exception
            ' Errors, including a failed existence query or procedure call, are reported and not
            ' rethrown.
            gclsError.gf_ErrorHandler(expError, True)
        End Try
    End Function

    '''-----------------------------------------------------------------------------
    ''' Project	 : FinDefTax
    ''' Class	 : clsTaxRate
    ''' 
    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Retrive record.
    ''' </summary>
    ''' -----------------------------------------------------------------------------
    Public Overloads Function gf_RetrieveRecord(ByRef inForm As M_TaxRate, ByRef sYear As String) As Boolean

        Dim sSQLSelect As String
        Dim sqlTmpDataSet As DataSet

        Try

            ' Uses the same company-and-year filter as the existence check in gf_SaveRecord, so
            ' Retrieve and Save agree on which row represents a year.
            sSQLSelect = "SELECT * FROM M_TaxRate WHERE CompanyID= '" & Replace(gCompanyID, "'", "''") & "' AND FiscalYear ='" & Replace(sYear, "'", "''") & "'"
            sqlTmpDataSet = clsConnection.gf_ExecuteDataset(sSQLSelect)

            ' Zero rows means the year has no definition yet, and the else branch prepares a blank
            ' entry.
            If sqlTmpDataSet.Tables(0).Rows.Count > 0 Then
                ' Only the first row is read, because company and year are treated as identifying
                ' a single row.
                With sqlTmpDataSet.Tables(0).Rows(0)
                    ' CStr throws on a DBNull column. The Catch then reports the error, and the
                    ' text boxes after the failing column keep whatever they held before.
                    inForm.txtCompanyID.Text = CStr(.Item("CompanyID"))
                    inForm.cmbFinancialYear.SelectedValue = .Item("FiscalYear")
                    inForm.txtFromChargeIncome.Text = CStr(.Item("FromChargeableIncome"))
                    inForm.txtToChargeIncome.Text = CStr(.Item("ToChargeableIncome"))
                    inForm.txtFromTaxRate.Text = CStr(.Item("FromTaxRate"))
                    inForm.txtAboveChargeIncome.Text = CStr(.Item("AboveChargeableIncome"))
                    inForm.txtAboveTaxRate.Text = CStr(.Item("AboveTaxRate"))
                    inForm.txtAverageTaxRate.Text = CStr(.Item("AverageTaxRate"))
                    ' RA, ITA and IAA are loaded here even though the grid query does not select
                    ' them.
                    inForm.txtRA.Text = CStr(.Item("RA"))
                    inForm.txtITA.Text = CStr(.Item("ITA"))
                    inForm.txtIAA.Text = CStr(.Item("IAA"))
                End With
            Else
                ' Create new record
                inForm.txtCompanyID.Text = gCompanyID
                ' Assigning the integer 0 to Text relies on implicit conversion, so each box shows
                ' "0". The year combo is left as selected, so a following save inserts under that
                ' year.
                inForm.txtFromChargeIncome.Text = 0
                inForm.txtToChargeIncome.Text = 0
                inForm.txtFromTaxRate.Text = 0
                inForm.txtAboveChargeIncome.Text = 0
                inForm.txtAboveTaxRate.Text = 0
                inForm.txtAverageTaxRate.Text = 0
                inForm.txtRA.Text = 0
                inForm.txtITA.Text = 0
                inForm.txtIAA.Text = 0
            End If

        Catch expError As Exception
            gclsError.gf_ErrorHandler(expError, True)
        End Try
    End Function

    '''-----------------------------------------------------------------------------
    ''' Project	 : FinDefTax
    ''' Class	 : clsTaxRate
    ''' 
    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Validate data.
    ''' </summary>
    ''' -----------------------------------------------------------------------------
    Public Overloads Function gf_Validate(ByRef inForm As M_TaxRate) As Boolean
        Try
            ' The result starts True and each failed check sets it False without returning. All
            ' invalid fields are therefore marked in one pass, not just the first.
            gf_Validate = True
            ' Clears markers from an earlier run, so fields the user has corrected lose their
            ' error icon.
            mdiMain.ErrorProvider.Clear()
            ' Validate data

            ' Validate percent
            If clsExtended.IsDBNumberNull(inForm.txtFromTaxRate.Text) < 0 Or clsExtended.IsDBNumberNull(inForm.txtFromTaxRate.Text) > 100 Then
                ' A percentage must lie between 0 and 100 inclusive: 100 passes, while 100.5 or -1
                ' fails. Six fields are checked this way: FromTaxRate, AverageTaxRate,
                ' AboveTaxRate, RA, ITA and IAA. The three chargeable-income boxes get no range
                ' check.
                mdiMain.ErrorProvider.SetError(inForm.txtFromTaxRate, clsError.resourcesError.GetString("PercentErr"))
                gf_Validate = False
            End If

            If clsExtended.IsDBNumberNull(inForm.txtAverageTaxRate.Text) < 0 Or clsExtended.IsDBNumberNull(inForm.txtAverageTaxRate.Text) > 100 Then
                ' Same 0 to 100 rule applied to the average rate.
                mdiMain.ErrorProvider.SetError(inForm.txtAverageTaxRate, clsError.resourcesError.GetString("PercentErr"))
                gf_Validate = False
            End If

            If clsExtended.IsDBNumberNull(inForm.txtAboveTaxRate.Text) < 0 Or clsExtended.IsDBNumberNull(inForm.txtAboveTaxRate.Text) > 100 Then
                ' Same rule for the above-threshold rate, which is also compared with the from
                ' rate below.
                mdiMain.ErrorProvider.SetError(inForm.txtAboveTaxRate, clsError.resourcesError.GetString("PercentErr"))
                gf_Validate = False
            End If

            If clsExtended.IsDBNumberNull(inForm.txtRA.Text) < 0 Or clsExtended.IsDBNumberNull(inForm.txtRA.Text) > 100 Then
                ' The RA field is held to the same percentage range.
                mdiMain.ErrorProvider.SetError(inForm.txtRA, clsError.resourcesError.GetString("PercentErr"))
                gf_Validate = False
            End If

            If clsExtended.IsDBNumberNull(inForm.txtITA.Text) < 0 Or clsExtended.IsDBNumberNull(inForm.txtITA.Text) > 100 Then
                ' The ITA field is held to the same percentage range.
                mdiMain.ErrorProvider.SetError(inForm.txtITA, clsError.resourcesError.GetString("PercentErr"))
                gf_Validate = False
            End If

            If clsExtended.IsDBNumberNull(inForm.txtIAA.Text) < 0 Or clsExtended.IsDBNumberNull(inForm.txtIAA.Text) > 100 Then
                ' The IAA field is held to the same percentage range.
                mdiMain.ErrorProvider.SetError(inForm.txtIAA, clsError.resourcesError.GetString("PercentErr"))
                gf_Validate = False
            End If

            If clsExtended.IsDBNumberNull(inForm.txtFromTaxRate.Text) > clsExtended.IsDBNumberNull(inForm.txtAboveTaxRate.Text) Then
                ' The from rate may not exceed the above rate; equal values pass. For example,
                ' from 10 and above 8 fails. SetError replaces any earlier message on
                ' txtFromTaxRate, so a field that also failed the range check shows only this
                ' message.
                mdiMain.ErrorProvider.SetError(inForm.txtFromTaxRate, clsError.resourcesError.GetString("InvalidTaxRate"))
                gf_Validate = False
            End If

        Catch expError As Exception
            ' Write error
            gclsError.gf_ErrorHandler(expError, False)
            ' On an exception the result is forced to False, so a caller that saves only after a
            ' True result will not save.
            gf_Validate = False
        End Try
    End Function
End Class
