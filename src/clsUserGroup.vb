''' <summary>
''' Manages user groups for an M_UserGroup form: it fills the group grid and a company checklist,
''' loads one group, saves it with its company links and default menu rights, and deletes it. Reads
''' go through gf_ExecuteDataset with SQL built from strings, and writes go through
''' gf_ExecuteStoredProcedure with SqlParameter objects. Datatable rebuilds the company checklist
''' and is called by both gf_IntializeForm and gf_RetrieveRecord, so loading a group first clears
''' all ticks and then sets the ones linked to it. Saving reads those ticks, replaces the group's
''' company links and access rows, and passes each ticked company to DeleteAccessAndInsertNew. The
''' global login, group and company ids decide which groups and companies a user may see or change.
''' </summary>
Public Class clsUserGroup
    Inherits clsData

    ''' <summary>
    ''' The parameterless overrides have empty bodies, so each returns its type's default (False or
    ''' Nothing); the work is done by the overloads that take the M_UserGroup form.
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

    Public Overloads Function gf_Validate(ByRef inForm As M_UserGroup, ByRef aGroupID As String) As Boolean
        Try
            gf_Validate = True
            ' Clearing first removes icons left by a previous check, so only the current problem
            ' stays marked.
            mdiMain.ErrorProvider.Clear()
            ' Only an empty group name fails, and the error icon is set on that box with the
            ' GroupName resource text; the description may be blank.
            If inForm.txtGroupName.Text = "" Then
                mdiMain.ErrorProvider.SetError(inForm.txtGroupName, clsError.resourcesError.GetString("GroupName"))
                gf_Validate = False
                Exit Function
            End If
        Catch ex As Exception
            gclsError.gf_ErrorHandler(ex, False)
        End Try
    End Function
    ''' <summary>
    ''' Fills dgUserGroup with the groups linked to the current company, renames and hides columns,
    ''' then rebuilds the company checklist with nothing ticked.
    ''' </summary>
    Public Overloads Function gf_IntializeForm(ByRef inForm As M_UserGroup) As Boolean
        Dim aUserDataSet As DataSet
        Try
            ' Login 1 sees every group of the current company. Otherwise a user in group 2 sees
            ' all groups except 1 and 2, since both clauses of the ElseIf reduce to gGroupId = 2,
            ' and any other user sees only their own group. Replace doubles single quotes so each
            ' id stays inside its SQL literal.
            If gLoginId = 1 Then
                aUserDataSet = gf_ExecuteDataset("Select M_UserGroup.Id,M_UserGroup.GroupName,M_UserGroup.Description From M_UserGroup Inner Join M_UserGroup_Details On M_UserGroup.Id=M_UserGroup_Details.GroupId Where M_UserGroup_Details.CompanyID='" & Replace(gCompanyID, "'", "''") & "'  order by M_UserGroup.Id")
            ElseIf (gGroupId = 2 And gLoginId = 2) Or (gGroupId = 2 And gLoginId <> 2) Then
                aUserDataSet = gf_ExecuteDataset("Select M_UserGroup.Id,M_UserGroup.GroupName,M_UserGroup.Description From M_UserGroup Inner Join M_UserGroup_Details On M_UserGroup.Id=M_UserGroup_Details.GroupId Where M_UserGroup_Details.CompanyID='" & Replace(gCompanyID, "'", "''") & "' AND M_UserGroup.Id <>'1' AND M_UserGroup.Id <>'2' order by M_UserGroup.Id ")
            Else
                aUserDataSet = gf_ExecuteDataset("Select M_UserGroup.Id,M_UserGroup.GroupName,M_UserGroup.Description From M_UserGroup Inner Join M_UserGroup_Details On M_UserGroup.Id=M_UserGroup_Details.GroupId Where M_UserGroup_Details.CompanyID='" & Replace(gCompanyID, "'", "''") & "'  AND M_UserGroup.Id ='" & Replace(gGroupId, "'", "''") & "' order by M_UserGroup.Id ")
            End If
            ' Columns are looked up by name after binding, so all three queries must keep
            ' returning Id, GroupName and Description.
            inForm.dgUserGroup.DataSource = aUserDataSet.Tables(0)
            inForm.dgUserGroup.Refresh()
            inForm.dgUserGroup.Columns("GroupName").HeaderText = "Group Name"
            inForm.dgUserGroup.Columns("Description").HeaderText = "Description"
            inForm.dgUserGroup.Columns("Id").Visible = False
            Datatable(inForm)
            Call gclsLogin.gf_Login(inForm, "M_UserGroup", gGroupId)
            mdiMain.ErrorProvider.Clear()
        Catch ex As Exception
            gclsError.gf_ErrorHandler(ex, True)
        End Try
    End Function
    ''' <summary>
    ''' Loads the name and description of one group, rebuilds the company list, then ticks each
    ''' company already linked to the group.
    ''' </summary>
    Public Overloads Function gf_RetrieveRecord(ByRef inForm As M_UserGroup, ByRef GroupID As String) As Boolean
        Dim aTable As DataTable
        Dim aDataset As DataSet
        Dim aTable1 As DataTable
        Dim i As Integer
        Dim j As Integer
        Dim linkedCompanyIds As ArrayList
        Dim k As Integer
        Try
            aDataset = gf_ExecuteDataset("select GroupName,Description FROM M_UserGroup WHERE Id ='" & Replace(GroupID, "'", "''") & "'")
            aTable = aDataset.Tables(0)
            ' If no group has this id, the text boxes keep whatever they held before.
            If aTable.Rows.Count > 0 Then
                inForm.txtGroupName.Text = aTable.Rows(0).Item("GroupName")
                inForm.txtDescription.Text = aTable.Rows(0).Item("Description")
            End If
            aTable = Nothing
            ' Datatable must run before the ticking loop, because it replaces the grid's data
            ' source and resets every tick to False.
            Datatable(inForm)
            linkedCompanyIds = New ArrayList
            aDataset.Dispose()

            ' Collects each CompanyId linked to the group; if there are none, no boxes get ticked.
            aDataset = gf_ExecuteDataset("select CompanyId FROM M_UserGroup_Details Where GroupId='" & Replace(GroupID, "'", "''") & "'")
            aTable1 = aDataset.Tables(0)
            If aTable1.Rows.Count > 0 Then
                For i = 0 To aDataset.Tables(0).Rows.Count - 1
                    linkedCompanyIds.Add(aTable1.Rows(i).Item("CompanyId"))
                Next
            End If
            aTable1 = Nothing
            If inForm.dgCompany.RowCount > 0 Then
                For j = 0 To inForm.dgCompany.RowCount - 1
                    For k = 0 To linkedCompanyIds.Count - 1
                        ' Cells(1) is the hidden CompanyID column and Cells(0) the check column,
                        ' as laid out by Datatable. Each grid row is compared against every linked
                        ' id; for example, links {3, 7} tick the rows whose CompanyID is 3 or 7
                        ' and leave the rest False.
                        If inForm.dgCompany.Rows(j).Cells(1).Value = linkedCompanyIds.Item(k) Then
                            inForm.dgCompany.Rows(j).Cells(0).Value = True
                        End If
                    Next
                Next
            End If

        Catch ex As Exception
            gclsError.gf_ErrorHandler(ex, True)
        End Try
    End Function
    Public Overloads Function gf_SaveRecord(ByRef inForm As M_UserGroup, ByRef GroupID As String) As Boolean
        Dim aDataset As DataSet
        Dim ParamAccCodeRtn As System.Data.SqlClient.SqlParameter
        Dim ParamCompanyID As System.Data.SqlClient.SqlParameter
        Dim ParamDescription As System.Data.SqlClient.SqlParameter
        Dim ParamGroupName As System.Data.SqlClient.SqlParameter
        Dim ParamGroupId As System.Data.SqlClient.SqlParameter
        Dim ParamId As System.Data.SqlClient.SqlParameter
        Dim aSql1 As String
        Dim iRow As Integer
        Dim sResolvedGroupId As String
        Dim iAnyCompanyTicked As Integer
        Dim k As Integer
        Dim sTickedCompanyId As String
        Try
            ' The parameter sizes cap the group name at 20 and the description at 100 characters.
            ParamGroupName = New System.Data.SqlClient.SqlParameter("@GroupName", SqlDbType.NVarChar, 20)
            ParamDescription = New System.Data.SqlClient.SqlParameter("@Description", SqlDbType.NVarChar, 100)
            ParamAccCodeRtn = New System.Data.SqlClient.SqlParameter("@AccCodeRtn", SqlDbType.Int)
            ParamId = New SqlClient.SqlParameter("@Id", SqlDbType.Int)
            ParamGroupId = New System.Data.SqlClient.SqlParameter("@GroupId", SqlDbType.Int, 20)
            ParamCompanyID = New System.Data.SqlClient.SqlParameter("@CompanyID", SqlDbType.Int, 20)
            ' An empty id means a new group; it becomes "0" so the numeric comparison below has
            ' something to convert.
            If GroupID = "" Then
                GroupID = "0"
            End If
            ' Groups 1 and 2 are refused with the SysAdmin_AdminChange message before anything is
            ' written.
            If GroupID = 1 Or GroupID = 2 Then
               gclsError.gf_ErrorHandler("SysAdmin_AdminChange", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, True)
                Exit Function
            End If
            iAnyCompanyTicked = 0
            ' EndEdit commits a check box still being edited, otherwise the last click would not
            ' be seen by the loop.
            inForm.dgCompany.EndEdit()
            If inForm.dgCompany.Rows.Count > 0 Then
                For k = 0 To inForm.dgCompany.RowCount - 1
                    If inForm.dgCompany.Rows(k).Cells(0).Value = True Then
                        iAnyCompanyTicked = 1
                    End If
                Next
            End If

            ' At least one company must be ticked; otherwise the ErrorCheckBoxSelect message is
            ' shown and nothing is saved.
            If iAnyCompanyTicked = 0 Then
                gclsError.gf_ErrorHandler("ErrorCheckBoxSelect", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, True)
                Exit Function
            End If

            ' An existing row means an update with @Id set to the id. No row means an insert, with
            ' @AccCodeRtn made an output parameter to receive the new id and GroupID set to "0" as
            ' the marker the later steps test.
            aDataSet = gf_ExecuteDataset("Select * From M_UserGroup Where Id ='" & Replace(GroupID, "'", "''") & "'")
            If aDataSet.Tables(0).Rows.Count > 0 Then
                aSql1 = "Finproc_M_UserGroupUpdate"
                ParamAccCodeRtn.Value = GroupID
                ParamId.Value = GroupID
            Else
                aSql1 = "Finproc_M_UserGroupInsert"
                ParamAccCodeRtn.Direction = ParameterDirection.Output
                GroupID = "0"
            End If
            ParamGroupName.Value = inForm.txtGroupName.Text
            ParamDescription.Value = inForm.txtDescription.Text
            ' IIf passes @AccCodeRtn only when GroupID is "0", that is for an insert; for an
            ' update of group 5 the last argument is Nothing.
            Call gf_ExecuteStoredProcedure(CommandType.StoredProcedure, aSql1, ParamId, ParamGroupName, ParamDescription, IIf(GroupID = "0", ParamAccCodeRtn, Nothing))
            aDataSet.Dispose()
            aDataSet = gf_ExecuteDataset("Select * From M_UserGroup_Details Where GroupId ='" & Replace(GroupID, "'", "''") & "'")
            ' Old company links are removed only when some exist; an error in this step is
            ' reported but does not stop the rest of the save.
            If aDataSet.Tables(0).Rows.Count > 0 Then
                Try
                    aSql1 = "Finproc_M_UserGroup_DetailsDelete"
                    ' For a new group the id is read from the insert's output parameter; if it
                    ' comes back as 12, links and access rows are written for 12 rather than 0.
                    If GroupID = "0" Then
                        ParamGroupId.Value = ParamAccCodeRtn.Value
                    Else
                        ParamGroupId.Value = CInt(GroupID)
                    End If
                    Call gf_ExecuteStoredProcedure(CommandType.StoredProcedure, aSql1, ParamGroupId)
                Catch ex As Exception
                    gclsError.gf_ErrorHandler(ex, True)
                End Try
            End If
                ' Access rows for the group are deleted on every save, so the per-company loop
                ' below rebuilds them from scratch.
                aSql1 = "Finproc_M_GroupAccessDeleteSec"
                If GroupID = "0" Then
                    ParamGroupId.Value = ParamAccCodeRtn.Value
                Else
                    ParamGroupId.Value = CInt(GroupID)
                End If
                Call gf_ExecuteStoredProcedure(CommandType.StoredProcedure, aSql1, ParamGroupId)

                ' Each ticked row gets a link row and then default access rows for that company;
                ' unticked rows get neither.
                If inForm.dgCompany.Rows.Count > 0 Then
                    For iRow = 0 To inForm.dgCompany.RowCount - 1
                        If inForm.dgCompany.Rows(iRow).Cells(0).Value = True Then
                            aSql1 = "Finproc_M_UserGroup_DetailsInsert"
                            If GroupID = "0" Then
                                ParamGroupId.Value = ParamAccCodeRtn.Value
                            Else
                                ParamGroupId.Value = CInt(GroupID)
                            End If
                            ParamCompanyID.Value = inForm.dgCompany.Rows(iRow).Cells(1).Value
                            Call gf_ExecuteStoredProcedure(CommandType.StoredProcedure, aSql1, ParamGroupId, ParamCompanyID, Nothing)
                            ' The resolved group id and company id are read back from the
                            ' parameters as strings for DeleteAccessAndInsertNew.
                            sResolvedGroupId = ParamGroupId.Value
                            sTickedCompanyId = ParamCompanyID.Value
                            Call DeleteAccessAndInsertNew(sResolvedGroupId, sTickedCompanyId)
                        End If
                    Next
                End If

        Catch ex As Exception
            gclsError.gf_ErrorHandler(ex, True)
        End Try
    End Function
    ''' <summary>
    ''' Copies the menu list held for group 1 in company 1 into M_GroupAccess for the given group
    ''' and company, with one insert per menu.
    ''' </summary>
    Private Sub DeleteAccessAndInsertNew(ByRef GroupID As String, ByRef CompanyID As String)
        Dim aDataset As DataSet
        Dim ParamGa_New_Sa As System.Data.SqlClient.SqlParameter
        Dim ParamGa_Delete_Sa As System.Data.SqlClient.SqlParameter
        Dim ParamGa_View_Sa As System.Data.SqlClient.SqlParameter
        Dim ParamGa_Save_Sa As System.Data.SqlClient.SqlParameter
        Dim ParamCompanyId As System.Data.SqlClient.SqlParameter
        Dim k As Integer
        Dim sqlservice As String
        Dim ParamGroupId As New System.Data.SqlClient.SqlParameter("@GroupId", SqlDbType.NVarChar, 20)
        Dim ParamMenuCode As New System.Data.SqlClient.SqlParameter("@MenuCode", SqlDbType.NVarChar, 100)
        ParamGa_New_Sa = New System.Data.SqlClient.SqlParameter("@Ga_New", SqlDbType.Bit)
        ParamGa_Save_Sa = New System.Data.SqlClient.SqlParameter("@Ga_Save", SqlDbType.Bit)
        ParamGa_Delete_Sa = New System.Data.SqlClient.SqlParameter("@Ga_Delete", SqlDbType.Bit)
        ParamGa_View_Sa = New System.Data.SqlClient.SqlParameter("@Ga_View", SqlDbType.Bit)
        Dim ParamStatus As New System.Data.SqlClient.SqlParameter("@status", SqlDbType.Int)
        ParamCompanyId = New System.Data.SqlClient.SqlParameter("@CompanyId", SqlDbType.NVarChar, 20)
        ' Group 1 in company 1 serves as the template; if it has no rows, nothing is inserted.
        aDataset = gf_ExecuteDataset("Select * From M_GroupAccess Where GroupId ='1' AND CompanyId='1'")
        If aDataset.Tables(0).Rows.Count > 0 Then
            For k = 0 To aDataset.Tables(0).Rows.Count - 1
                sqlservice = "Finproc_M_GroupAccessInsert"
                ParamGroupId.Value = GroupID
                ParamMenuCode.Value = aDataset.Tables(0).Rows(k).Item("MenuCode")
                ' M_User gets all four rights; every other menu gets New and View only, with Save
                ' and Delete off.
                If ParamMenuCode.Value = "M_User" Then
                    ParamGa_New_Sa.Value = "True"
                    ParamGa_Save_Sa.Value = "True"
                    ParamGa_Delete_Sa.Value = "True"
                    ParamGa_View_Sa.Value = "True"
                Else
                    ParamGa_New_Sa.Value = "True"
                    ParamGa_Save_Sa.Value = "False"
                    ParamGa_Delete_Sa.Value = "False"
                    ParamGa_View_Sa.Value = "True"
                End If
                ParamCompanyId.Value = CompanyID

                Call gf_ExecuteStoredProcedure(CommandType.StoredProcedure, sqlservice, ParamGroupId, ParamMenuCode, ParamGa_New_Sa, ParamGa_Save_Sa, ParamGa_Delete_Sa, ParamGa_View_Sa, ParamCompanyId, Nothing)
            Next
        End If

    End Sub
    ''' <summary>
    ''' Deletes a group after a Yes/No/Cancel confirmation, removing its row, its company links and
    ''' both kinds of access rows.
    ''' </summary>
    Public Overloads Function gf_DeleteRecord(ByRef inForm As M_UserGroup, ByRef GroupID As String)

        Try
            Dim sqlservice As String
            Dim aDataset As DataSet
            Dim ParamId As System.Data.SqlClient.SqlParameter
            Dim ParamGroupId As System.Data.SqlClient.SqlParameter
            Dim ParamStatus As System.Data.SqlClient.SqlParameter
            Dim ParamMenuCode As System.Data.SqlClient.SqlParameter
            Dim ParamCompanyId As System.Data.SqlClient.SqlParameter
            ' With no group selected, ErrorDelete is shown and nothing else runs.
            If GroupID = "" Then
                gclsError.gf_ErrorHandler("ErrorDelete", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, True)
                Exit Function
            End If
            ParamId = New System.Data.SqlClient.SqlParameter("@Id", SqlDbType.Int)
            ParamGroupId = New SqlClient.SqlParameter("@GroupId", SqlDbType.Int)
            ParamStatus = New SqlClient.SqlParameter("@status", SqlDbType.Int)
            ParamMenuCode = New System.Data.SqlClient.SqlParameter("@MenuCode", SqlDbType.NVarChar, 100)
            ParamCompanyId = New System.Data.SqlClient.SqlParameter("@CompanyId", SqlDbType.NVarChar, 20)
            ' The user's own group and groups 1 and 2 cannot be deleted and get the
            ' UserGroupDelete message instead. Only a Yes answer deletes; No and Cancel leave
            ' everything unchanged.
            If Not (GroupID = gGroupId Or GroupID = 2 Or GroupID = 1) Then
                If gclsError.gf_ErrorHandler("DeleteUserGroup", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Exclamation, True) = Windows.Forms.DialogResult.Yes Then

                    ' The group row goes first, then its links and access rows by the same id.
                    sqlservice = "Finproc_M_UserGroupDelete"
                    ParamId.Value = GroupID
                    Call gf_ExecuteStoredProcedure(CommandType.StoredProcedure, sqlservice, ParamId)

                    sqlservice = "Finproc_M_UserGroup_DetailsDelete"
                    ParamGroupId.Value = GroupID
                    Call gf_ExecuteStoredProcedure(CommandType.StoredProcedure, sqlservice, ParamGroupId)

                    sqlservice = "Finproc_M_GroupAccessDeleteSec"
                    ParamGroupId.Value = GroupID
                    Call gf_ExecuteStoredProcedure(CommandType.StoredProcedure, sqlservice, ParamGroupId)

                    ' This last delete runs through gf_ExecuteDataset with the id quote-escaped,
                    ' unlike the three stored-procedure calls before it.
                    aDataset = gf_ExecuteDataset("DELETE FROM M_UserGroup_Access WHERE GroupId='" & Replace(GroupID, "'", "''") & "'")
                End If
            Else
                gclsError.gf_ErrorHandler("UserGroupDelete", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, True)
            End If

        Catch ex As Exception
            gclsError.gf_ErrorHandler(ex, True)
        End Try

    End Function

    ''' <summary>
    ''' Builds the company checklist with a Boolean tick column, the hidden CompanyID, Current Year
    ''' and Company Name, in that order, because other methods read cells by index 0 and 1.
    ''' </summary>
    Private Sub Datatable(ByRef inForm As M_UserGroup)
        ' EditOnEnter puts a cell into edit mode as soon as it is entered.
        inForm.dgCompany.EditMode = DataGridViewEditMode.EditOnEnter
        Dim tables As New Data.DataTable("UserGroup")
        Dim Check_Column As New DataColumn("Select Check", GetType(Boolean))
        tables.Columns.Add(Check_Column)
        Dim CompanyIDColumn As New DataColumn("CompanyID", GetType(String))
        tables.Columns.Add(CompanyIDColumn)
        Dim Description_Column As New DataColumn("Current Year", GetType(System.String))
        tables.Columns.Add(Description_Column)
        Dim CompanyNameColumn As New DataColumn("Company Name", GetType(String))
        tables.Columns.Add(CompanyNameColumn)
        ' Binding the empty table first gives the grid its columns even when no company is found,
        ' so hiding CompanyID below still finds the column.
        inForm.dgCompany.DataSource = tables
        Dim aDataset As DataSet
        ' Login 1 in group 1 and anyone in group 2 see every company; all other users see only the
        ' current company.
        If (gLoginId = 1 And gGroupId = 1) Or (gLoginId = 2 And gGroupId = 2) Or (gLoginId <> 2 And gGroupId = 2) Then
            aDataset = gf_ExecuteDataset("select CompanyID,CurrentYear,CompanyName FROM M_CompanyProfile Order By CurrentYear")
        Else
            aDataset = gf_ExecuteDataset("select CompanyID,CurrentYear,CompanyName FROM M_CompanyProfile WHERE CompanyID ='" & Replace(gCompanyID, "'", "''") & "' Order By CurrentYear")
        End If
        If aDataset.Tables(0).Rows.Count > 0 Then
            For i As Integer = 0 To aDataset.Tables(0).Rows.Count - 1
                With aDataset.Tables(0)
                    Dim row As Data.DataRow = tables.NewRow()
                    row("CompanyID") = (.Rows(i).Item("CompanyID"))
                    row("Current Year") = (.Rows(i).Item("CurrentYear"))
                    row("Company Name") = (.Rows(i).Item("CompanyName"))
                    ' Rows with an empty CompanyID keep a null tick instead of False.
                    If row("CompanyID") <> "" Then
                        row("Select Check") = False
                    End If
                    tables.Rows.Add(row)
                End With
            Next
            inForm.dgCompany.DataSource = tables
        End If
        inForm.dgCompany.Columns("CompanyID").Visible = False
    End Sub


End Class
