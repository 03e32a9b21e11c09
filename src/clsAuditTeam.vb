' Manages audit team members for the current company on an M_AuditTeam form. gf_IntializeForm
' fills the grid with the company's members and fills the position list from M_SystemParameter.
' gf_RetrieveRecord copies one member into the edit fields, gf_Validate checks them, gf_SaveRecord
' sends them to an insert or update stored procedure, and gf_DeleteRecord removes a member by
' code. Every query and procedure call is scoped by the shared gCompanyID. The position combo
' holds ParameterID keys, so retrieving and saving depend on gf_IntializeForm having filled it
' first.
Imports FinDefTax.clsError
Imports FinDefTax.clsConnection
Imports System.Data.SqlClient
Imports System.Windows.Forms

Public Class clsAuditTeam
    Inherits clsData

    ''' <summary>
    ''' The parameterless overrides required by clsData have empty bodies; the Overloads versions
    ''' below, which take the form or a code, do the work.
    ''' </summary>
    Public Overrides Function gf_DeleteRecord() As Boolean

    End Function

    ' a. Form Initialization 
    Public Overrides Function gf_IntializeForm() As Boolean

    End Function

    ' d. Record Retrieval
    Public Overrides Function gf_RetrieveRecord() As DataSet

    End Function

    ' b. Record Saving 
    Public Overrides Function gf_SaveRecord() As Boolean

    End Function

    ' c. Field Validation    
    Public Overrides Function gf_Validate() As Boolean

    End Function

#Region "Functions Declaration"
    Public Overloads Function gf_IntializeForm(ByRef inForm As M_AuditTeam) As Boolean
        ' + Function to initialize the form
        ' + Function Arguments:         inForm          Current Form
        Dim dataSet_Object As DataSet
        Try
            ' Binding data to dgAuditTeam DataGrid

            dataSet_Object = clsConnection.gf_ExecuteDataset("Select M_AuditTeam.*,M_SystemParameter.Description " _
                    & " From M_AuditTeam INNER JOIN M_SystemParameter " _
                    & " ON M_AuditTeam.AuditorPosition = M_SystemParameter.ParameterID " _
                    & " Where M_AuditTeam.CompanyID = '" & Replace(gCompanyID, "'", "''") & "'")

            inForm.dgAuditTeam.DataSource = dataSet_Object.Tables(0)
            inForm.dgAuditTeam.Refresh()


            ' These column names must match the query's result columns; Description comes from
            ' M_SystemParameter through the join.
            inForm.dgAuditTeam.Columns("AuditorName").HeaderText = "Name"
            inForm.dgAuditTeam.Columns("AuditorInitial").HeaderText = "Initial"
            inForm.dgAuditTeam.Columns("Description").HeaderText = "Position"
            ' The key columns stay in the bound table but are hidden from the user.
            inForm.dgAuditTeam.Columns("CompanyID").Visible = False
            inForm.dgAuditTeam.Columns("AuditTeamCode").Visible = False
            inForm.dgAuditTeam.Columns("AuditorPosition").Visible = False

            gclsLogin.gf_Login(inForm, "M_AuditTeam", gGroupId)
            ' The first dataset is disposed before the variable is reused for the position list.
            dataSet_Object.Dispose()

            dataSet_Object = clsConnection.gf_ExecuteDataset("Select ParameterID, Description" _
                                & " From M_SystemParameter" _
                                & " Where ParameterType='AUDITTEAM' " _
                                & " ORDER BY Description ")

            inForm.cmbPosition.DropDownStyle = FMergeControl.FMerge_ComboBoxThm.DropDwonStyle.Dropdownlist


            inForm.cmbPosition.DataSource = dataSet_Object.Tables(0)
            ' Column 1 (Description) is shown and column 0 (ParameterID) is the value, which is
            ' what gf_RetrieveRecord matches against AuditorPosition and what gf_SaveRecord sends
            ' back.
            inForm.cmbPosition.DisplayMember = dataSet_Object.Tables(0).Columns.Item(1).ToString
            inForm.cmbPosition.ValueMember = dataSet_Object.Tables(0).Columns.Item(0).ToString
            ' Clears any validation markers left from an earlier edit.
            mdiMain.ErrorProvider.Clear()

        Catch ex As Exception
            ' Any failure goes to the shared error handler, and the steps after it do not run.
            gclsError.gf_ErrorHandler(ex)
        End Try


    End Function
    Public Overloads Function gf_DeleteRecord(ByRef sAuditTeamCode As String)
        ' + Function to delete record
        ' + Function Arguments:         sAuditTeamCode  Audit team code of the record
        Dim spAccountCode As SqlParameter
        Dim spCompanyID As SqlParameter
        Dim sSQLstring As String
        ' The company ID and code are passed as typed parameters to the delete procedure, so no
        ' quote doubling is needed. Errors go to the error handler and are not raised to the
        ' caller.
        Try
            ' Initialize parameters and Store procedure name
            spCompanyID = New SqlParameter("@CompanyID", SqlDbType.NVarChar, 100)
            spAccountCode = New SqlParameter("@AuditTeamCode", SqlDbType.NVarChar, 20)
            sSQLstring = "Finproc_M_AuditTeamDelete"
            ' Assign value to parameters       
            spCompanyID.Value = gCompanyID
            spAccountCode.Value = sAuditTeamCode
            ' Call gf_ExecuteStoredProcedure

            gf_ExecuteStoredProcedure(CommandType.StoredProcedure, sSQLstring, spCompanyID, spAccountCode)

        Catch ex As Exception
            gclsError.gf_ErrorHandler(ex)

        End Try

    End Function

    Public Overloads Function gf_SaveRecord(ByRef inForm As M_AuditTeam, ByRef sAuditTeamCode As String) As Boolean
        ' + Function to save record
        ' + Function Arguments:         inForm          Current Form
        '                               sAuditTeamCode  Audit team code of the record, empty when inserting
        Dim spCompanyID As SqlParameter
        Dim spAuditTeamCode As SqlParameter
        Dim spAuditName As SqlParameter
        Dim spAuditInitial As SqlParameter
        Dim spAuditPosition As SqlParameter
        Dim spAuditTeamCodeRet As SqlParameter
        Dim sSQLstring As String

        Try
            ' Initialize parameters and Store procedure name
            spCompanyID = New SqlParameter("@CompanyID", SqlDbType.NVarChar, 20)
            spAuditTeamCode = New SqlParameter("@AuditTeamCode", SqlDbType.NVarChar, 20)
            spAuditName = New SqlParameter("@AuditorName", SqlDbType.NVarChar, 100)
            spAuditInitial = New SqlParameter("@AuditorInitial", SqlDbType.NVarChar, 20)
            spAuditPosition = New SqlParameter("@AuditorPosition", SqlDbType.NVarChar, 20)
            spAuditTeamCodeRet = New SqlParameter("@AuditTeamCodeRet", SqlDbType.NVarChar, 20)
            ' Assign value to parameters
            If sAuditTeamCode = "" Then 'Insert mode
                sSQLstring = "Finproc_M_AuditTeamInsert"
                spAuditTeamCodeRet.Direction = ParameterDirection.Output
                spAuditTeamCode.Value = ""
            Else '- Update mode
                sSQLstring = "Finproc_M_AuditTeamUpdate"
                spAuditTeamCode.Value = sAuditTeamCode
            End If
            spCompanyID.Value = gCompanyID
            spAuditName.Value = inForm.txtName.Text
            spAuditInitial.Value = inForm.txtInitial.Text
            ' SelectedValue is the chosen ParameterID because of the ValueMember set in
            ' gf_IntializeForm.
            spAuditPosition.Value = inForm.cmbPosition.SelectedValue
            ' Call gf_ExecuteStoredProcedure

            gf_ExecuteStoredProcedure(CommandType.StoredProcedure, sSQLstring, spCompanyID, spAuditName, spAuditInitial, spAuditPosition, spAuditTeamCode, IIf(sAuditTeamCode = "", spAuditTeamCodeRet, Nothing))
            ' True is set only after the procedure call returns. If the call throws, the handler
            ' runs and the function returns its default of False.
            gf_SaveRecord = True

        Catch ex As Exception
            gclsError.gf_ErrorHandler(ex)
        End Try
    End Function
    Public Overloads Function gf_RetrieveRecord(ByRef inForm As M_AuditTeam, ByRef sAuditTeamCode As String) As Boolean
        ' + Function to display record in mode editing
        ' + Function Arguments:         inForm          Current Form
        '                               sAuditTeamCode  Audit team code of the record
        Dim ds_Object As DataSet
        Dim sSQLstring As String
        Try

            ' The record is found by both code and company, with quotes doubled in each value.
            sSQLstring = "SELECT * FROM M_AuditTeam WHERE AuditTeamCode= '" & _
                         Replace(sAuditTeamCode, "'", "''") & "' AND CompanyID = '" & Replace(gCompanyID, "'", "''") & "'"

            ds_Object = gf_ExecuteDataset(sSQLstring)

            ' When no row matches, the form fields keep their values; otherwise only the first row
            ' is used.
            If ds_Object.Tables(0).Rows.Count > 0 Then
                With ds_Object.Tables(0).Rows(0)

                    ' AuditorPosition is matched against the combo's ParameterID values.
                    inForm.cmbPosition.SelectedValue = !AuditorPosition
                    inForm.txtName.Text = !AuditorName
                    inForm.txtInitial.Text = !AuditorInitial

                End With
            End If

        Catch ex As Exception
            gclsError.gf_ErrorHandler(ex)

        End Try

    End Function
    Public Overloads Function gf_Validate(ByRef inForm As M_AuditTeam) As Boolean
        ' + Function to validate the saving data
        ' + Function Arguments:         inForm          Current Form
        ' + Function Return:            Boolean         True if validating is success, otherwise flase

        Try
            ' The result starts as True, so passing both checks needs no further assignment.
            gf_Validate = True
            mdiMain.ErrorProvider.Clear()

            ' The fields are checked in order and only the first empty one is flagged. For
            ' example, with both name and initial empty, only txtName is marked and False is
            ' returned.
            If inForm.txtName.Text = "" Then
                mdiMain.ErrorProvider.SetError(inForm.txtName, resourcesError.GetString("AuditName"))
                Return False
            ElseIf inForm.txtInitial.Text = "" Then
                mdiMain.ErrorProvider.SetError(inForm.txtInitial, resourcesError.GetString("AuditInitial"))
                Return False
            Else
                '- No error
            End If

        Catch ex As Exception
            ' On an exception the handler is called with False and the result is forced to False.
            gclsError.gf_ErrorHandler(ex, False)
            gf_Validate = False
        End Try


    End Function
#End Region
End Class
