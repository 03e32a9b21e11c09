''' <summary>
''' Lets an operator give each listed user one group for the current company and tick which
''' assignments to keep. gf_IntializeForm binds users to dgUserUtility, adds a Group combo column
''' and a Select check column, then presets each row from M_UserGroup_Access and records the group
''' it loaded for each row in arrUser. gf_Validate requires at least one ticked row and a nonzero
''' group on every ticked row. gf_SaveRecord compares each row's tick and combo value with its
''' arrUser entry to decide whether to insert, update, delete or leave the access row. For that
''' reason gf_IntializeForm must have run on the same grid first, and the rows must stay in the
''' order they were loaded.
''' </summary>
Public Class clsUserUtility
    Inherits clsData
    ''' <summary>
    ''' Holds one entry per grid row, in row order: the GroupId loaded for that user at
    ''' initialisation, or 0 when the user had no access row in gCompanyID. gf_SaveRecord reads it
    ''' by row index.
    ''' </summary>
    Private arrUser As ArrayList
    Sub New()
        arrUser = New ArrayList
    End Sub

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


    Public Overloads Function gf_IntializeForm(ByRef inForm As M_UserUtility) As Boolean

        Dim dsTempIntialize As DataSet
        Dim cmbColumn As DataGridViewComboBoxColumn
        Dim colchk As DataGridViewCheckBoxColumn
        Try
            gclsLogin.gf_Login(inForm, "M_UserUtility", gGroupId)
            'Loading LoginID into the Grid View
            dsTempIntialize = clsConnection.gf_ExecuteDataset("SELECT DISTINCT M_User.LoginId,M_User.UserLogin FROM M_User INNER JOIN M_UserGroup_Access ON M_User.LoginId = M_UserGroup_Access.LoginId Where M_UserGroup_Access.GroupId <> 1 And M_UserGroup_Access.GroupId <> 2  Union SELECT LoginId,UserLogin FROM M_User WHERE LoginId  NOT IN(SELECT LoginId FROM M_UserGroup_Access) Order By M_User.LoginId,M_User.UserLogin")

            ' The query above lists every user with at least one access row in a group other than
            ' 1 or 2, plus every user with no access row at all. UNION drops the duplicates
            ' between the two parts.
            inForm.dgUserUtility.DataSource = dsTempIntialize.Tables(0)
            inForm.dgUserUtility.Refresh()
            ' LoginId stays in the grid, hidden, because every later query reads the user key from
            ' it row by row.
            inForm.dgUserUtility.Columns.Item("LoginId").Visible = False
            inForm.dgUserUtility.Columns.Item("UserLogin").ReadOnly = True
            dsTempIntialize.Dispose()

            'Loading GroupId into the Grid view
            dsTempIntialize = clsConnection.gf_ExecuteDataset("SELECT M_UserGroup.Id,M_UserGroup.Description FROM M_UserGroup Inner Join M_UserGroup_Details ON M_UserGroup.Id = M_UserGroup_Details.GroupId Where M_UserGroup_Details.CompanyId='" & gCompanyID & "' AND M_UserGroup.Id <> 1 AND  M_UserGroup.Id <> 2 AND M_UserGroup_Details.GroupId <> 1  AND  M_UserGroup_Details.GroupId <> 2 Order By M_UserGroup.Id,  M_UserGroup_Details.GroupId")

            cmbColumn = New DataGridViewComboBoxColumn
            cmbColumn.HeaderText = "Group"
            cmbColumn.Name = "Group"
            cmbColumn.ReadOnly = False
            ' The combo offers the groups tied to gCompanyID except ids 1 and 2. With Id as
            ' ValueMember and Description as DisplayMember, the Group cell stores the group id
            ' while showing its description.
            cmbColumn.DataSource = dsTempIntialize.Tables(0)
            cmbColumn.DisplayMember = dsTempIntialize.Tables(0).Columns(1).ToString
            cmbColumn.ValueMember = dsTempIntialize.Tables(0).Columns(0).ToString
            inForm.dgUserUtility.Columns.Add(cmbColumn)

            colchk = New DataGridViewCheckBoxColumn
            With inForm.dgUserUtility

                colchk.HeaderText = "Select"
                colchk.Name = "Select"
                colchk.ThreeState = False
                colchk.ReadOnly = False
                colchk.FalseValue = False
                colchk.TrueValue = True
                colchk.ValueType = GetType(Boolean)
                .Columns.Add(colchk)
            End With
            inForm.dgUserUtility.SelectionMode = DataGridViewSelectionMode.RowHeaderSelect
            ' Sorting is switched off on every column so that row indexes keep matching arrUser,
            ' which is filled in load order and read by index at save time.
            For Each sortCol As DataGridViewColumn In inForm.dgUserUtility.Columns
                sortCol.SortMode = DataGridViewColumnSortMode.NotSortable
            Next

            ' With no rows the method returns before presetting anything, leaving arrUser without
            ' entries.
            If Not inForm.dgUserUtility.Rows.Count > 0 Then
                Exit Function
            End If
            With inForm.dgUserUtility
                Dim Count As Integer
                For Count = 0 To .Rows.Count - 1

                    dsTempIntialize.Dispose()
                    ' This runs one query per user row. When the user has several access rows in
                    ' this company, only the first GroupId returned is used.
                    dsTempIntialize = clsConnection.gf_ExecuteDataset("SELECT M_UserGroup_Access.GroupId FROM M_User Inner Join M_UserGroup_Access ON M_User.LoginId=M_UserGroup_Access.LoginId WHERE M_UserGroup_Access.CompanyId='" & gCompanyID & "' AND M_User.LoginId='" & IsDBNumberNull(.Rows(Count).Cells("LoginId").Value) & "'")
                    If dsTempIntialize.Tables(0).Rows.Count > 0 Then
                        .Rows(Count).Cells("Group").Value = dsTempIntialize.Tables(0).Rows(0).Item("GroupId")
                        .Rows(Count).Cells("Select").Value = True
                        ' A row with an access row pushes its group and a row without one pushes
                        ' 0, so arrUser gains exactly one entry per row.
                        arrUser.Add(dsTempIntialize.Tables(0).Rows(0).Item("GroupId"))
                    Else
                        arrUser.Add(0)
                    End If
                Next
            End With

        Catch ex As Exception
            gclsError.gf_ErrorHandler(ex, True)
        End Try
    End Function

    Public Overloads Function gf_Validate(ByRef inForm As M_UserUtility) As Boolean
        Dim Chkcnt, Rowcount As Integer

        Dim DSTempValidate As DataSet

        Try
            gf_Validate = True
            ' Chkcnt works only as a flag, set to 1 as soon as any row's Select cell equals True.
            For Rowcount = 0 To inForm.dgUserUtility.RowCount - 1
                If inForm.dgUserUtility.Rows(Rowcount).Cells("Select").Value = True Then
                    Chkcnt = 1
                End If
            Next
            If Chkcnt <= 0 Then
                gf_Validate = False
                gclsError.gf_ErrorHandler("NoSelect", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, True)
                Exit Function
            End If
            With inForm.dgUserUtility
                If .Rows.Count() > 0 Then
                    For Rowcount = 0 To .Rows.Count() - 1
                        ' Only ticked rows are checked. The first one whose Group value
                        ' IsDBNumberNull turns into 0 stops validation and is reported 1-based, so
                        ' row index 0 shows as Row '1'.
                        If .Rows(Rowcount).Cells("Select").Value = True Then

                            If IsDBNumberNull(.Rows(Rowcount).Cells("Group").Value) = 0 Then
                                gf_Validate = False
                                MsgBox("Invalid Group, at Row '" & (Rowcount + 1) & "'")
                                Exit Function
                            End If
                        End If
                    Next
                End If
            End With
        Catch ex As Exception
            gclsError.gf_ErrorHandler(ex, True)
        End Try
    End Function

    'Data not saved to M_UserGroup_Details but M_UserGroup_Access for superuser is saved.
    Public Overloads Function gf_SaveRecord(ByRef inForm As M_UserUtility) As Boolean
        Dim DsTempSave, dsaccess, dsGroupAccess As DataSet
        Dim dtGrid As DataTable
        Dim ParamGrpID, ParamCompID As SqlClient.SqlParameter
        Dim RowCount, lUserID, CompCount As Integer
        Try
            gf_SaveRecord = True
            DsTempSave = New DataSet
            dsaccess = New DataSet
            ParamGrpID = New SqlClient.SqlParameter("@GroupId", SqlDbType.Int, 20)
            ParamCompID = New SqlClient.SqlParameter("@CompanyID", SqlDbType.Int, 20)
            With inForm.dgUserUtility
                If .Rows.Count() > 0 Then
                    ' Each row has three cases. A ticked row with a loaded group writes only when
                    ' the combo changed. A ticked row with nothing loaded inserts unless a
                    ' matching row exists. An unticked row deletes.
                    For RowCount = 0 To .Rows.Count() - 1
                        If .Rows(RowCount).Cells("Select").Value = True Then
                            If arrUser(RowCount) <> 0 Then 'Initially Used

                                ' For example, if arrUser holds 5 and the combo now shows 7, the
                                ' row takes this branch and the UPDATE below moves its access row
                                ' for gCompanyID from group 5 to 7. If the combo still shows 5,
                                ' nothing is written.
                                If arrUser(RowCount) <> IsDBNumberNull(.Rows(RowCount).Cells("Group").Value) Then 'User Changes
                                    If IsDBNumberNull(.Rows(RowCount).Cells("Group").Value) = 2 Then

                                        ' This delete has no CompanyId filter, so all of the
                                        ' user's access rows in every company go. The loop below
                                        ' then inserts one group 2 row per M_CompanyProfile row,
                                        ' so three companies give three inserts.
                                        DsTempSave = clsConnection.gf_ExecuteDataset("DELETE FROM M_UserGroup_Access WHERE LoginId='" & IsDBNumberNull(.Rows(RowCount).Cells("LoginId").Value) & "'")

                                        'Add new record if access id = superuser
                                        lUserID = IsDBNumberNull(.Rows(RowCount).Cells("LoginId").Value)

                                        'Insert jika ada CO lain
                                        dsaccess = clsConnection.gf_ExecuteDataset("SELECT CompanyID FROM M_CompanyProfile")
                                        dtGrid = dsaccess.Tables(0)
                                        If dtGrid.Rows.Count > 0 Then
                                            For CompCount = 0 To dtGrid.Rows.Count - 1
                                                DsTempSave.Dispose()
                                                DsTempSave = clsConnection.gf_ExecuteDataset("Insert INTO M_UserGroup_Access(GroupId, CompanyId, LoginId) VALUES ('2','" & dtGrid.Rows(CompCount).Item("CompanyID") & "','" & lUserID & "')")
                                            Next
                                        End If
                                        dtGrid = Nothing
                                    Else
                                        'If Not using Super User
                                        DsTempSave = clsConnection.gf_ExecuteDataset("Update M_UserGroup_Access SET GroupId ='" & IsDBNumberNull(.Rows(RowCount).Cells("Group").Value) & "' WHERE " & "CompanyId = '" & gCompanyID & "' AND " & "LoginId= '" & IsDBNumberNull(.Rows(RowCount).Cells("LoginId").Value) & "' AND " & "GroupId='" & arrUser(RowCount) & "' ")
                                    End If
                                End If
                            Else
                                ' Nothing was loaded for this row, so it first looks for an
                                ' existing row with the same company, login and combo group. This
                                ' keeps a repeated save from adding a duplicate.
                                dsGroupAccess = clsConnection.gf_ExecuteDataset("SELECT * FROM M_User Inner Join M_UserGroup_Access  ON M_User.LoginId=M_UserGroup_Access.LoginId  WHERE M_UserGroup_Access.CompanyId='" & gCompanyID & "' AND  M_User.LoginId='" & IsDBNumberNull(.Rows(RowCount).Cells("LoginId").Value) & "' AND M_UserGroup_Access.GroupId='" & IsDBNumberNull(.Rows(RowCount).Cells("Group").Value) & "' ")
                                If dsGroupAccess.Tables(0).Rows.Count() = 0 Then
                                    DsTempSave = clsConnection.gf_ExecuteDataset("Insert INTO M_UserGroup_Access(GroupId, CompanyId, LoginId) VALUES ('" & IsDBNumberNull(.Rows(RowCount).Cells("Group").Value) & "',  '" & gCompanyID & "',  '" & IsDBNumberNull(.Rows(RowCount).Cells("LoginId").Value) & "' ) ")
                                End If
                            End If
                            'User Deselection
                        Else
                            ' Unticked rows delete the row for the group stored in arrUser, or the
                            ' group now in the combo when none was loaded.
                            DsTempSave = clsConnection.gf_ExecuteDataset("DELETE FROM M_UserGroup_Access WHERE GroupId='" & IIf(arrUser(RowCount) <> 0, arrUser(RowCount), IsDBNumberNull(.Rows(RowCount).Cells("Group").Value)) & "'AND CompanyId='" & gCompanyID & "' AND LoginId='" & IsDBNumberNull(.Rows(RowCount).Cells("LoginId").Value) & "' ")
                        End If

                    Next
                End If
            End With

        Catch ex As Exception
            ' Any exception returns False. Statements already run for earlier rows are not undone
            ' here.
            gf_SaveRecord = False
            gclsError.gf_ErrorHandler(ex, True)
        End Try
    End Function
End Class
