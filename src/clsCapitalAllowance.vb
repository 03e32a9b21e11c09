Option Explicit On

Imports System.Data.SqlClient
Public Class clsCapitalAllowance
    Inherits clsData

    ''' <summary>
    ''' The parameterless overrides only satisfy clsData and return the type's default (False or
    ''' Nothing). The work is done by the overloads that take the form.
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

    'Function Name     : gf_IntializeForm
    'Purpose           : To initialize the M_CapitalAllowance form (grid and combo box) and put access rights
    'Return Type       : Boolean
    'Date Created      : 18 July 07

    Public Overloads Function gf_IntializeForm(ByRef inForm As M_CapitalAllowance) As Boolean

        'To initialize Find Form

        Dim dtsCapitalAllowance As DataSet 'To declare dataset
        ' Quotes are doubled so a value containing an apostrophe stays inside the SQL literal. The
        ' grid lists only the current company's classes for gCurrentYear.
        Try
            'To get the records for grid
            dtsCapitalAllowance = clsConnection.gf_ExecuteDataset("Select * From M_RateOfCapitalAllowance " & _
                            "Where CompanyID = '" & Replace(gCompanyID, "'", "''") & "' AND " & _
                            "FiscalYear= '" & Replace(gCurrentYear, "'", "''") & "'")
            'Assign the datasource of grid
            inForm.dgCapitalAllowance.DataSource = dtsCapitalAllowance.Tables(0)
            'Refresh the grid
            inForm.dgCapitalAllowance.Refresh()

            'Headers for the grid
            inForm.dgCapitalAllowance.Columns("ClassID").Visible = False
            ' These column names must match M_RateOfCapitalAllowance. A missing column throws and
            ' is passed to the error handler, leaving the grid partly set up.
            inForm.dgCapitalAllowance.Columns("CompanyID").Visible = False
            inForm.dgCapitalAllowance.Columns("FiscalYear").HeaderText = "Year"
            inForm.dgCapitalAllowance.Columns("Description").HeaderText = "Name of Class"
            inForm.dgCapitalAllowance.Columns("InitialAllowanceRate").HeaderText = "Initial Allowance Rate"
            inForm.dgCapitalAllowance.Columns("AnnualAllowanceRate").HeaderText = "Annual Allowance Rate"

            'Add here for access rights
            gclsLogin.gf_Login(inForm, "M_CapitalAllowance", gGroupId)
            'Clear Dataset
            dtsCapitalAllowance.Dispose()

            'To get the record for year combobox
            dtsCapitalAllowance = clsConnection.gf_ExecuteDataset("Select FiscalYear From M_Year Where CompanyID ='" & Replace(gCompanyID, "'", "''") & "'")
            'Assign the display which are needed in combobox
            inForm.cmbFinancialYear.DropDownStyle = FMergeControl.FMerge_ComboBoxThm.DropDwonStyle.DropDownList
            inForm.cmbFinancialYear.DataSource = dtsCapitalAllowance.Tables(0)
            ' DataColumn.ToString gives the column name here, so FiscalYear is both the text shown
            ' and the value.
            inForm.cmbFinancialYear.DisplayMember = dtsCapitalAllowance.Tables(0).Columns(0).ToString
            inForm.cmbFinancialYear.ValueMember = dtsCapitalAllowance.Tables(0).Columns(0).ToString
            ' This must follow ValueMember so gCurrentYear is matched against the FiscalYear
            ' values.
            inForm.cmbFinancialYear.SelectedValue = gCurrentYear
            'Clear the error message in the error provider
            mdiMain.ErrorProvider.Clear()
        Catch exp As Exception
            ' Errors are reported and not rethrown, so a failure here returns to the caller.
            gclsError.gf_ErrorHandler(exp, True)
        End Try
    End Function

    'Function Name     : gf_DeleteRecord
    'Purpose           : To delete the record for the selected record
    'Return Type       : Object
    'Date Created      : 18 July 07

    Public Overloads Function gf_DeleteRecord(ByRef sClassID As String)
        ' There is no As clause, so this returns Object and no value is assigned to it.
        Dim prmCompanyID As SqlParameter 'Add parameters needed for stored procedure
        Dim prmClassID As SqlParameter
        Dim prmFiscalYear As SqlParameter
        Dim sProcName As String
        Try
            'Initialize all parameters

            prmCompanyID = New SqlParameter("@CompanyID", SqlDbType.NVarChar, 20)
            prmClassID = New SqlParameter("@ClassID", SqlDbType.NVarChar, 20)
            prmFiscalYear = New SqlParameter("@FiscalYear", SqlDbType.NVarChar, 20)

            'Stored procedure name
            sProcName = "Finproc_M_RateOfCapitalAllowanceDelete"

            'Pass the values from the form to procedure through parameters 
            prmCompanyID.Value = gCompanyID
            prmClassID.Value = sClassID
            ' The year comes from gCurrentYear, not from the year combo, so only the class in the
            ' current year is deleted.
            prmFiscalYear.Value = gCurrentYear
            'Execute procedure
            clsConnection.gf_ExecuteStoredProcedure(CommandType.StoredProcedure, sProcName, prmCompanyID, prmClassID, prmFiscalYear)

        Catch exp As Exception
            gclsError.gf_ErrorHandler(exp, True)
        End Try
    End Function

    'Function Name     : gf_SaveRecord
    'Purpose           : To save the record for the new and old record (insert or update)
    'Return Type       : Boolean

    Public Overloads Function gf_SaveRecord(ByRef inForm As M_CapitalAllowance, ByRef sClassID As String) As Boolean
        Dim prmCompanyID As SqlParameter 'Add parameters needed for stored procedure
        Dim prmClassID As SqlParameter
        Dim prmAnnualAllowanceRate As SqlParameter
        Dim prmFiscalYear As SqlParameter
        Dim prmDescription As SqlParameter
        Dim prmInitialAllowanceRate As SqlParameter
        Dim prmClassIDRet As SqlParameter
        Dim sProcName As String
        Try
            'Initialize all parameters

            prmCompanyID = New SqlParameter("@CompanyID", SqlDbType.NVarChar, 20)
            prmClassID = New SqlParameter("@ClassID", SqlDbType.NVarChar, 20)
            prmFiscalYear = New SqlParameter("@FiscalYear", SqlDbType.NVarChar, 20)
            prmDescription = New SqlParameter("@Description", SqlDbType.NVarChar, 100)
            prmInitialAllowanceRate = New SqlParameter("@InitialAllowanceRate", SqlDbType.Float)
            prmAnnualAllowanceRate = New SqlParameter("@AnnualAllowanceRate", SqlDbType.Float)
            prmClassIDRet = New SqlParameter("@ClassIDRet", SqlDbType.NVarChar, 20)

            'Call insert procedure if the ClassID is empty otherwise call update procedure
            If sClassID = "" Then 'add record
                ' An empty sClassID means a new class. Any other value updates that class.
                sProcName = "Finproc_M_RateOfCapitalAllowanceInsert" 'insert procedure name
                'give the direction to the returned ClassID
                prmClassIDRet.Direction = ParameterDirection.Output
                ' The insert gets an empty ClassID, and the new ID comes back through @ClassIDRet,
                ' which is set as output only on this path.
                prmClassID.Value = ""
            Else
                sProcName = "Finproc_M_RateOfCapitalAllowanceUpdate" 'update procedure name 
                prmClassID.Value = sClassID
            End If
            'Pass the values from the form to procedure through parameters 
            prmCompanyID.Value = gCompanyID
            ' Saves always go to gCurrentYear, whatever year the combo shows.
            prmFiscalYear.Value = gCurrentYear
            prmDescription.Value = inForm.txtNameOfClass.Text
            prmInitialAllowanceRate.Value = clsExtended.IsDBNumberNull(inForm.txtIARate.Text)
            prmAnnualAllowanceRate.Value = clsExtended.IsDBNumberNull(inForm.txtAARate.Text)

            'Execute procedure
            clsConnection.gf_ExecuteStoredProcedure(CommandType.StoredProcedure, sProcName, prmCompanyID, prmClassID, prmFiscalYear, prmDescription, prmInitialAllowanceRate, prmAnnualAllowanceRate, IIf(sClassID = "", prmClassIDRet, Nothing)) 'prmClassIDRet is passed only for insert procedure
            gf_SaveRecord = True
        Catch exp As Exception
            ' The handler takes over, so a failed insert or update does not reach the caller as an
            ' exception.
            gclsError.gf_ErrorHandler(exp, True)
        End Try

    End Function

    'Function Name     : gf_RetrieveRecord
    'Purpose           : To retrieve the record from M_RateOfCapitalAllowance table on the form
    'Return Type       : Boolean
    'Date Created      : 25 July 07

    Public Overloads Function gf_RetrieveRecord(ByRef inForm As M_CapitalAllowance, ByRef sClassID As String) As Boolean
        Dim dtsCapitalAllowance As DataSet 'To declare dataset
        Dim sQuery As String 'To declare query
        Try
            'To get the records CapitalAllowance form 
            sQuery = "SELECT * FROM M_RateOfCapitalAllowance WHERE ClassID= '" & Replace(sClassID, "'", "''") & "' AND " & _
                            "CompanyID = '" & Replace(gCompanyID, "'", "''") & "'"
            ' This filters on ClassID and CompanyID only, not on fiscal year.
            dtsCapitalAllowance = clsConnection.gf_ExecuteDataset(sQuery)
            'Assign the values
            If dtsCapitalAllowance.Tables(0).Rows.Count > 0 Then
                ' Only the first row is used. If no row matches, the text boxes keep their
                ' previous values.
                With dtsCapitalAllowance.Tables(0).Rows(0)
                    ' A DBNull column is shown as an empty string.
                    inForm.txtNameOfClass.Text = .Item("Description").ToString
                    inForm.txtIARate.Text = .Item("InitialAllowanceRate").ToString
                    inForm.txtAARate.Text = .Item("AnnualAllowanceRate").ToString
                End With
            End If
        Catch exp As Exception
            gclsError.gf_ErrorHandler(exp, True)
        End Try

    End Function
    ''' <summary>
    ''' The name check does not exit, so its error can show together with a rate error. Each rate
    ''' check exits at once, so a bad initial rate leaves the annual rate unchecked. Both bounds are
    ''' inclusive: 0 and 100 pass, while -1 or 100.5 fail.
    ''' </summary>
    Public Overloads Function gf_Validate(ByRef inForm As M_CapitalAllowance) As Boolean
        Try
            'Assign the value of the valid to true for saving the record

            gf_Validate = True

            'Clear the error message from the error provider
            mdiMain.ErrorProvider.Clear()
            'Check whether the name of class is empty
            If inForm.txtNameOfClass.Text = "" Then
                'Set the error message on error provider 
                mdiMain.ErrorProvider.SetError(inForm.txtNameOfClass, clsError.resourcesError.GetString("RateClass"))
                'Valid false
                gf_Validate = False
            End If
            'View error message when percentage is less than 0% or more than 100%
            If clsExtended.IsDBNumberNull(inForm.txtIARate.Text) < 0 Or clsExtended.IsDBNumberNull(inForm.txtIARate.Text) > 100 Then
                mdiMain.ErrorProvider.SetError(inForm.txtIARate, clsError.resourcesError.GetString("PercentErr"))
                gf_Validate = False

                Exit Function
            End If

            'View error message when percentage is less than 0% or more than 100%
            If clsExtended.IsDBNumberNull(inForm.txtAARate.Text) < 0 Or clsExtended.IsDBNumberNull(inForm.txtAARate.Text) > 100 Then
                mdiMain.ErrorProvider.SetError(inForm.txtAARate, clsError.resourcesError.GetString("PercentErr"))
                gf_Validate = False
                Exit Function
            End If

        Catch exp As Exception
            ' This handler call passes False, unlike the other methods here, which pass True.
            gclsError.gf_ErrorHandler(exp, False)
        End Try

    End Function

End Class
