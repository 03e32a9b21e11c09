''' <summary>
''' Lets an operator choose which groups are enabled for the current company by ticking rows in
''' dgUserUtilitySub. gf_IntializeForm lists the groups linked to some other company, leaving out a
''' fixed set of names, and ticks those that already have an M_UserGroup_Details row for gCompanyID.
''' gf_SaveRecord then makes the tables match the ticks. A newly ticked group gets a details row
''' plus menu rights created through DeleteAccessAndInsertNew, and a newly unticked group loses its
''' details, user access and menu access rows for this company. gf_Validate makes no checks.
''' </summary>
Public Class clsUserUtilitySub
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
    Public Overloads Function gf_IntializeForm(ByRef inForm As M_UserUtility_Sub) As Boolean


        Dim dsTempIntialize As DataSet
        Dim colchk As DataGridViewCheckBoxColumn

        Try
            'Retrieve Group collection
            dsTempIntialize = clsConnection.gf_ExecuteDataset("SELECT DISTINCT M_UserGroup.Id,M_UserGroup.GroupName,M_UserGroup.Description FROM M_UserGroup Inner Join M_UserGroup_Details ON M_UserGroup.Id = M_UserGroup_Details.GroupId WHERE M_UserGroup_Details.CompanyId<>'" & gCompanyID & "' AND GroupName NOT IN ('System admin','Admin','GUEST','SUPERUSER','USER')")

            ' Only groups linked through M_UserGroup_Details to a company other than gCompanyID
            ' appear, and DISTINCT collapses a group linked to several of them. A group linked
            ' only to the current company is not listed.
            inForm.dgUserUtilitySub.DataSource = dsTempIntialize.Tables(0)
            inForm.dgUserUtilitySub.Refresh()
            ' Id stays as a hidden column because each per-row query below and every save
            ' statement read the group from it.
            inForm.dgUserUtilitySub.Columns.Item("Id").Visible = False
            inForm.dgUserUtilitySub.Columns.Item("GroupName").ReadOnly = True
            inForm.dgUserUtilitySub.Columns.Item("Description").ReadOnly = True

            colchk = New DataGridViewCheckBoxColumn
            With inForm.dgUserUtilitySub

                colchk.HeaderText = "Select"
                colchk.Name = "Select"
                colchk.ThreeState = False
                colchk.ReadOnly = False
                colchk.FalseValue = False
                colchk.TrueValue = True
                colchk.ValueType = GetType(Boolean)
                .Columns.Add(colchk)
            End With
            inForm.dgUserUtilitySub.SelectionMode = DataGridViewSelectionMode.RowHeaderSelect
            With inForm.dgUserUtilitySub
                If Not .Rows.Count > 0 Then
                    Exit Function
                End If
                Dim Count As Integer
                For Count = 0 To .Rows.Count - 1
                    dsTempIntialize.Dispose()
                    ' This runs one lookup per listed group. Any details row for this company
                    ' ticks the box; otherwise the box is left unset.
                    dsTempIntialize = clsConnection.gf_ExecuteDataset("SELECT * FROM M_UserGroup_Details Where CompanyId='" & gCompanyID & "' AND GroupId='" & IsDBNumberNull(.Rows(Count).Cells("Id").Value) & "'")
                    If dsTempIntialize.Tables(0).Rows.Count > 0 Then
                        .Rows(Count).Cells("Select").Value = True
                    End If

                Next
                
            End With

        Catch ex As Exception
            gclsError.gf_ErrorHandler(ex, True)
        End Try
    End Function
    Public Overloads Function gf_SaveRecord(ByRef inForm As M_UserUtility_Sub) As Boolean

        Dim RowCount As Integer

        Dim DsTempSave, dsReports As DataSet
        Dim CompanyID, GroupID As String
        Try
            gf_SaveRecord = True
            With inForm.dgUserUtilitySub
                If .Rows.Count() > 0 Then
                    For RowCount = 0 To .Rows.Count() - 1
                        ' A row already in the state its tick asks for writes nothing, so a ticked
                        ' group that has a details row and an unticked group without one are both
                        ' skipped.
                        If .Rows(RowCount).Cells("Select").Value = True Then
                            DsTempSave = clsConnection.gf_ExecuteDataset("SELECT * FROM M_UserGroup_Details WHERE GroupId='" & IsDBNumberNull(.Rows(RowCount).Cells("Id").Value) & "' AND CompanyId='" & gCompanyID & "'")
                            If DsTempSave.Tables(0).Rows.Count = 0 Then
                                dsReports = New DataSet
                                dsReports = clsConnection.gf_ExecuteDataset("Insert INTO M_UserGroup_Details(GroupId, CompanyId) VALUES ('" & IsDBNumberNull(.Rows(RowCount).Cells("Id").Value) & "',  '" & gCompanyID & "')")

                                ' Menu rights are created only when the details row was just
                                ' inserted, so ticking a group that is already enabled does not
                                ' copy rights again.
                                GroupID = IsDBNumberNull(.Rows(RowCount).Cells("Id").Value)
                                CompanyID = gCompanyID
                                DeleteAccessAndInsertNew(GroupID, CompanyID)
                            End If
                        Else
                            DsTempSave = clsConnection.gf_ExecuteDataset("SELECT * FROM M_UserGroup_Details WHERE GroupId='" & IsDBNumberNull(.Rows(RowCount).Cells("Id").Value) & "' AND CompanyId='" & gCompanyID & "'")
                            If DsTempSave.Tables(0).Rows.Count > 0 Then
                                Dim DsTempDelete As New DataSet
                                ' Unticking removes the group from this company in three tables:
                                ' details, per-user access and menu access. Each delete filters by
                                ' this group and gCompanyID, so other companies keep their rows.
                                DsTempDelete = clsConnection.gf_ExecuteDataset("DELETE FROM M_UserGroup_Details WHERE GroupId='" & IsDBNumberNull(.Rows(RowCount).Cells("Id").Value) & "' AND CompanyId='" & gCompanyID & "'")
                                DsTempDelete.Dispose()
                                'Also delete in M_UserGroup_Access
                                DsTempDelete = clsConnection.gf_ExecuteDataset("DELETE FROM M_UserGroup_Access WHERE GroupId='" & IsDBNumberNull(.Rows(RowCount).Cells("Id").Value) & "'AND CompanyId='" & gCompanyID & "'")
                                DsTempDelete.Dispose()
                                'Also delete in M_GroupAccess
                                DsTempDelete = clsConnection.gf_ExecuteDataset("DELETE FROM M_GroupAccess WHERE GroupId='" & IsDBNumberNull(.Rows(RowCount).Cells("Id").Value) & "'AND CompanyId='" & gCompanyID & "'")
                            End If
                        End If

                    Next
                End If
            End With

        Catch ex As Exception
            ' Any exception returns False. Groups handled before the failure keep their changes.
            gf_SaveRecord = False
            gclsError.gf_ErrorHandler(ex, True)
        End Try
    End Function

    Public Overloads Function gf_Validate(ByRef inForm As M_UserUtility_Sub) As Boolean
        Try
            ' No checks are made, so this always returns True.
            gf_Validate = True

        Catch ex As Exception
            gclsError.gf_ErrorHandler(ex, True)
        End Try
    End Function

    ''' <summary>
    ''' Copies the menu list of group 1 in company 1 onto GroupID for CompanyID, calling
    ''' Finproc_M_GroupAccessInsert once per template row. Nothing is inserted when that template
    ''' has no rows.
    ''' </summary>
    Private Sub DeleteAccessAndInsertNew(ByRef GroupID As String, ByRef CompanyID As String)
        Dim ds As DataSet


        Dim ParamGroupId, ParamMenuCode, ParamGa_New, _
       ParamGa_Save, ParamGa_Delete, ParamGa_View As SqlClient.SqlParameter
        Dim ParamStatus As SqlClient.SqlParameter
        Dim ParamCmpID As SqlClient.SqlParameter
        Dim strSPName As String
        'Declare a new instance of the SQL parameter(s)
        ParamGroupId = New SqlClient.SqlParameter("@GroupId", SqlDbType.NVarChar, 20)
        ParamMenuCode = New SqlClient.SqlParameter("@MenuCode", SqlDbType.NVarChar, 100)
        ParamGa_New = New SqlClient.SqlParameter("@Ga_New", SqlDbType.Bit)
        ParamGa_Save = New SqlClient.SqlParameter("@Ga_Save", SqlDbType.Bit)
        ParamGa_Delete = New SqlClient.SqlParameter("@Ga_Delete", SqlDbType.Bit)
        ParamGa_View = New SqlClient.SqlParameter("@Ga_View", SqlDbType.Bit)
        ParamStatus = New SqlClient.SqlParameter("@status", SqlDbType.Int)
        ParamCmpID = New SqlClient.SqlParameter("@CompanyId", SqlDbType.NVarChar, 20)
        'Get Information for all members i.e MenuCode
        ds = clsConnection.gf_ExecuteDataset("Select * From M_GroupAccess Where GroupId ='1' AND CompanyId='1'")
        If ds.Tables(0).Rows.Count() > 0 Then
            'Set Value to the Declared Parameters
            For Cnt As Integer = 0 To ds.Tables(0).Rows.Count - 1
                strSPName = "Finproc_M_GroupAccessInsert"
                ParamGroupId.Value = GroupID
                ParamMenuCode.Value = ds.Tables(0).Rows(Cnt).Item("MenuCode")

                ' The M_User menu gets all four rights, and every other menu gets only New and
                ' View. For example, a template row with any other MenuCode is inserted with Save
                ' and Delete false.
                If ParamMenuCode.Value = "M_User" Then
                    ParamGa_New.Value = "True"
                    ParamGa_Save.Value = "True"
                    ParamGa_Delete.Value = "True"
                    ParamGa_View.Value = "True"
                Else
                    ParamGa_New.Value = "True"
                    ParamGa_Save.Value = "False"
                    ParamGa_Delete.Value = "False"
                    ParamGa_View.Value = "True"
                End If


                ParamCmpID.Value = CompanyID

                ' Each template row becomes one stored procedure call, so N template menus produce
                ' N inserts for the group.
                clsConnection.gf_ExecuteStoredProcedure(CommandType.StoredProcedure, strSPName, New SqlClient.SqlParameter() {ParamGroupId, ParamMenuCode, ParamGa_New, ParamGa_Save, ParamGa_Delete, ParamGa_View, ParamCmpID, Nothing})

            Next

        End If

    End Sub


End Class
