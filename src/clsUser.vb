Imports System.Data.SqlClient
Imports FinDefTax.clsData
Imports FinDefTax.clsError
Imports FinDefTax.clsConnection
Imports FinDefTax.clsLogin
Public Class clsUser
    Inherits clsData
    ''' <summary>
    ''' Group id that gf_RetrieveRecord read from the loaded user's access row for the current
    ''' company; gf_SaveRecord treats a different selection as a group change. It is 0 until a
    ''' record is retrieved and keeps its last value if a later lookup finds no row.
    ''' </summary>
    Private PreviousGroupId As Int32
    ''' <summary>
    ''' The parameterless overrides have empty bodies and return the type's default (False or
    ''' Nothing); the form-taking overloads below do the work.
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
    ''' <summary>
    ''' Checks the user id, password, retyped password and then that the two passwords match,
    ''' stopping at the first failure. The failing control gets its message from resourcesError, and
    ''' the function returns False. The user name is not checked.
    ''' </summary>
    Public Overloads Function gf_Validate(ByRef inForm As M_User) As Boolean
        Try
            gf_Validate = True
            ' Clears marks left by an earlier attempt so that only the current failure is shown.
            mdiMain.ErrorProvider.Clear()


            If inForm.txtUserId.Text = "" Then
                mdiMain.ErrorProvider.SetError(inForm.txtUserId, _
                resourcesError.GetString("UserId"))
                gf_Validate = False
                Exit Function
            End If

            If inForm.txtPassword.Text = "" Then
                mdiMain.ErrorProvider.SetError(inForm.txtPassword, _
                resourcesError.GetString("UserPassword"))
                gf_Validate = False
                Exit Function
            End If

            If inForm.txtRepassword.Text = "" Then
                mdiMain.ErrorProvider.SetError(inForm.txtRepassword, _
                resourcesError.GetString("UserRepassword"))
                gf_Validate = False
                Exit Function
            End If
            ' Both password fields are non-empty by this point, so only a mismatch remains, and it
            ' is flagged on the retype box.
            If inForm.txtRepassword.Text <> inForm.txtPassword.Text Then
                mdiMain.ErrorProvider.SetError(inForm.txtRepassword, resourcesError.GetString("Confirmpassword"))
                gf_Validate = False
                Exit Function
            End If
            Exit Function
        Catch Exp As Exception
            gclsError.gf_ErrorHandler(Exp, False)
        End Try
    End Function
    ''' <summary>
    ''' Binds the grid to the users the logged-in account may see in gCompanyID, then binds the
    ''' group combo to the groups it may assign, using the same branching for both. Example: login 1
    ''' in group 1 sees every user with access in the company; login 2 in group 2 sees users whose
    ''' access group is not 1; a group-1 user other than login 1 sees everyone except logins 1 and
    ''' 2.
    ''' </summary>
    Public Overloads Function gf_IntializeForm(ByRef inForm As M_User) As Boolean
        Try
            Dim ds As DataSet
            If gLoginId = 1 And gGroupId = 1 Then
                ds = gf_ExecuteDataset("Select Distinct M_User.* From M_User Inner Join M_UserGroup_Access On M_User.LoginId=M_UserGroup_Access.LoginId WHERE M_UserGroup_Access.CompanyId='" & gCompanyID & "'order by M_User.LoginId ")
            ElseIf gLoginId = 2 And gGroupId = 2 Then
                ' Distinct collapses a user who has several access rows that pass the filter into
                ' one grid row.
                ds = gf_ExecuteDataset("Select Distinct M_User.* From M_User Inner Join M_UserGroup_Access On M_User.LoginId=M_UserGroup_Access.LoginId WHERE M_UserGroup_Access.CompanyId='" & gCompanyID & "'AND M_UserGroup_Access.GroupId <> '1' order by M_User.LoginId ")
            ElseIf gGroupId = 1 And gLoginId <> 1 Then
                ds = gf_ExecuteDataset("Select Distinct M_User.* From M_User Inner Join M_UserGroup_Access On M_User.LoginId=M_UserGroup_Access.LoginId WHERE M_UserGroup_Access.CompanyId='" & gCompanyID & "'AND M_User.LoginId<>'2' AND M_User.LoginId<>'1' order by M_User.LoginId ")
            ElseIf gGroupId = 2 And gLoginId <> 2 Then
                ds = gf_ExecuteDataset("Select Distinct M_User.* From M_User Inner Join M_UserGroup_Access On M_User.LoginId=M_UserGroup_Access.LoginId WHERE M_UserGroup_Access.CompanyId='" & gCompanyID & "'AND M_User.LoginId<>'2' AND M_User.LoginId<>'1' AND M_UserGroup_Access.GroupId<>'1' order by M_User.LoginId ")
            Else
                ' The branches above cover groups 1 and 2, so this one handles every other group
                ' by looking up the user's own group name in this company. SUPERUSER sees users
                ' outside groups 1 and 2, except logins 1 and 2. Anyone else sees only their own
                ' row.
                ds = gf_ExecuteDataset("SELECT M_UserGroup.GroupName FROM M_UserGroup INNER JOIN M_UserGroup_Access ON M_UserGroup.Id = M_UserGroup_Access.GroupId Where M_UserGroup_Access.LoginId='" & gLoginId & "' and M_UserGroup_Access.CompanyId='" & gCompanyID & "'")
                ' When no group row is found, ds still holds this one-column GroupName table, so
                ' setting up the user columns below raises and the Catch reports it.
                If ds.Tables(0).Rows.Count > 0 Then

                    If ds.Tables(0).Rows(0).Item("GroupName") = "SUPERUSER" Then
                        ds.Dispose()
                        ds = gf_ExecuteDataset("Select Distinct M_User.* From M_User Inner Join M_UserGroup_Access On M_User.LoginId=M_UserGroup_Access.LoginId WHERE M_UserGroup_Access.CompanyId='" & gCompanyID & "'AND M_User.LoginId<>'2' AND M_User.LoginId<>'1' AND M_UserGroup_Access.GroupId<>'1' AND M_UserGroup_Access.GroupId<>'2' order by M_User.LoginId ")
                    Else
                        ds.Dispose()
                        ds = gf_ExecuteDataset("Select Distinct M_User.* From M_User Inner Join M_UserGroup_Access On M_User.LoginId=M_UserGroup_Access.LoginId WHERE M_UserGroup_Access.CompanyId='" & gCompanyID & "'AND M_UserGroup_Access.GroupId= '" & gGroupId & "' AND M_User.LoginId<>'2' AND M_User.LoginId<>'1' AND M_User.LoginId='" & gLoginId & "'  order by M_User.LoginId ")
                    End If
                End If
            End If
       
        ' The column names set up below must exist in M_User because the grid selects M_User.*
        ' directly.
        inForm.dgUser.DataSource = ds.Tables(0)
        inForm.dgUser.Refresh()

        inForm.dgUser.Columns("UserLogin").HeaderText = "User ID"
        inForm.dgUser.Columns("UserName").HeaderText = "User Name"

        ' Key, password and group columns stay in the bound table for later use but are hidden
        ' from view.
        inForm.dgUser.Columns("LoginId").Visible = False
        inForm.dgUser.Columns("UserPassword").Visible = False
        inForm.dgUser.Columns("GroupId").Visible = False
        gclsLogin.gf_Login(inForm, "M_User", gGroupId)
        ds.Dispose()
        ' The group list follows the user list. Group 1 sees every group defined for the company,
        ' and group 2 sees all groups except 1. In the fallback branch, SUPERUSER also loses
        ' groups 1 and 2, and any other user is offered only their own group.
        If gGroupId = 1 And gLoginId = 1 Then
            ds = gf_ExecuteDataset("select Id,GroupName FROM M_UserGroup INNER JOIN M_UserGroup_Details ON M_UserGroup.Id= M_UserGroup_Details.GroupId Where M_UserGroup_Details.CompanyId = '" & gCompanyID & "' ORDER BY GroupName")
        ElseIf gGroupId = 2 And gLoginId = 2 Then
            ds = gf_ExecuteDataset("select Id,GroupName FROM M_UserGroup INNER JOIN M_UserGroup_Details ON M_UserGroup.Id= M_UserGroup_Details.GroupId Where M_UserGroup_Details.CompanyId = '" & gCompanyID & "' AND M_UserGroup.Id <> '1' AND M_UserGroup_Details.GroupId <> '1' ORDER BY GroupName")
        ElseIf gGroupId = 1 And gLoginId <> 1 Then
            ds = gf_ExecuteDataset("select Id,GroupName FROM M_UserGroup INNER JOIN M_UserGroup_Details ON M_UserGroup.Id= M_UserGroup_Details.GroupId Where M_UserGroup_Details.CompanyId = '" & gCompanyID & "' ORDER BY GroupName")
        ElseIf gGroupId = 2 And gLoginId <> 2 Then
            ds = gf_ExecuteDataset("select Id,GroupName FROM M_UserGroup INNER JOIN M_UserGroup_Details ON M_UserGroup.Id= M_UserGroup_Details.GroupId Where M_UserGroup_Details.CompanyId = '" & gCompanyID & "' AND M_UserGroup.Id <> '1' AND M_UserGroup_Details.GroupId <> '1' ORDER BY GroupName")
        Else

            ds = gf_ExecuteDataset("SELECT M_UserGroup.GroupName FROM M_UserGroup INNER JOIN M_UserGroup_Access ON M_UserGroup.Id = M_UserGroup_Access.GroupId Where M_UserGroup_Access.LoginId='" & gLoginId & "' and M_UserGroup_Access.CompanyId='" & gCompanyID & "'")
            If ds.Tables(0).Rows.Count > 0 Then
                If ds.Tables(0).Rows(0).Item("GroupName") = "SUPERUSER" Then
                    ds.Dispose()
                    ds = gf_ExecuteDataset("select Id,GroupName FROM M_UserGroup INNER JOIN M_UserGroup_Details ON M_UserGroup.Id= M_UserGroup_Details.GroupId Where M_UserGroup_Details.CompanyId = '" & gCompanyID & "' AND M_UserGroup.Id <> '1' AND M_UserGroup_Details.GroupId <> '1' AND M_UserGroup.Id<>'2' AND M_UserGroup_Details.GroupId <> '2' ORDER BY GroupName")
                Else
                    ds.Dispose()
                    ds = gf_ExecuteDataset("select Id,GroupName FROM M_UserGroup INNER JOIN M_UserGroup_Details ON M_UserGroup.Id= M_UserGroup_Details.GroupId Where M_UserGroup_Details.CompanyId = '" & gCompanyID & "' AND M_UserGroup.Id = '" & gGroupId & "' AND M_UserGroup_Details.GroupId = '" & gGroupId & "' ORDER BY GroupName")
                End If
            End If
        End If

        inForm.CmbUserGroup.DropDownStyle = ComboBoxStyle.DropDownList
        inForm.CmbUserGroup.DataSource = ds.Tables(0)
        ' Uses column positions rather than names, which relies on Id being first and GroupName
        ' second in each query above.
        inForm.CmbUserGroup.DisplayMember = ds.Tables(0).Columns(1).ToString
        inForm.CmbUserGroup.ValueMember = ds.Tables(0).Columns(0).ToString
        ' Re-enabled because gf_RetrieveRecord locks this box when it loads an existing user.
        inForm.txtUserId.Enabled = True
        mdiMain.ErrorProvider.Clear()

        Exit Function

        Catch Exp As Exception
            gclsError.gf_ErrorHandler(Exp, True)
        End Try
    End Function
    ''' <summary>
    ''' UserID is the numeric LoginId key, not the login text. It fills the text boxes from M_User
    ''' and then selects the user's group for gCompanyID in the combo. No return value is assigned,
    ''' so the function returns False even on success.
    ''' </summary>
    Public Overloads Function gf_RetrieveRecord(ByRef inForm As M_User, ByRef UserID As String) As Boolean
        Try
            Dim ds As DataSet
            Dim Dt As DataTable
            Dim ColumnType As Type
           
            ds = gf_ExecuteDataset("select UserLogin,UserName,UserPassword,GroupId From M_User WHERE LoginId ='" & UserID & "'")

            Dt = ds.Tables(0)
            If Dt.Rows.Count > 0 Then
                inForm.txtUserId.Text = CType(Dt.Rows(0).Item("UserLogin"), String)
                inForm.txtUserName.Text = CType(Dt.Rows(0).Item("UserName"), String)
                inForm.txtPassword.Text = CType(Dt.Rows(0).Item("UserPassword"), String)
                ' Locking the login box stops an existing account's login from being edited;
                ' gf_IntializeForm unlocks it again.
                inForm.txtUserId.Enabled = False
                ' Copying the stored password into the retype box lets gf_Validate pass when the
                ' password is left unchanged.
                inForm.txtRepassword.Text = inForm.txtPassword.Text
            End If
            Dt = Nothing
            ds.Dispose()

            ds = gf_ExecuteDataset("SELECT GroupId From M_UserGroup_Access  WHERE LoginId='" & UserID & "' And  CompanyId='" & gCompanyID & "'")
            Dt = ds.Tables(0)
            If Dt.Rows.Count > 0 Then
                ' Recorded before SelectedValue is changed so that gf_SaveRecord can tell whether
                ' the user picked a different group.
                PreviousGroupId = CType(Dt.Rows(0).Item("GroupId"), Int32)
                inForm.CmbUserGroup.SelectedValue = Dt.Rows(0).Item("GroupId")
            End If
            Dt = Nothing
        Catch Exp As Exception
            gclsError.gf_ErrorHandler(Exp, True)
        End Try
    End Function
    ''' <summary>
    ''' Chooses between updating and inserting by checking whether a user with LoginId = UserID
    ''' already exists. After the stored procedure runs, it adjusts M_UserGroup_Access. A new user
    ''' gets one row in the current company, or one row in every company when the group is 2. An
    ''' existing user's rows change only when the selected group differs from PreviousGroupId.
    ''' </summary>
    Public Overloads Function gf_SaveRecord(ByRef inForm As M_User, ByRef UserID As String) As Boolean
        Try
            Dim arrlst As ArrayList
            Dim ds As DataSet
            Dim TDs As DataSet
            Dim ChkUser As DataSet
            Dim ColumnType As Type
            Dim rowReferentialIntegrity As Boolean
            Dim LoginId As SqlParameter
            Dim strSQL As String
            Dim UserLogin As SqlParameter
            Dim UserName As SqlParameter
            Dim UserPassword As SqlParameter
            Dim UserGroupId As SqlParameter
            Dim LoginIdRtn As SqlParameter
            Dim ChkCompany As DataSet
            Dim Chk As DataTable
            Dim Ds1 As DataTable
            Dim col As DataColumn
            Dim strcode As SqlParameter
            Dim z As Integer
            Dim i As Integer
            Dim j As Integer
            Dim k As Integer
            Dim m As Integer
            arrlst = New ArrayList
            LoginId = New SqlParameter("@LoginId", SqlDbType.Int)
            UserLogin = New SqlParameter("@UserLogin", SqlDbType.NVarChar, 20)
            UserName = New SqlParameter("@UserName", SqlDbType.NVarChar, 20)
            UserPassword = New SqlParameter("@UserPassword", SqlDbType.NVarChar, 20)
            UserGroupId = New SqlParameter("@GroupId", SqlDbType.Int)
            LoginIdRtn = New SqlParameter("@LoginIdRtn", SqlDbType.Int)

            ' UserID is ByRef, so an empty value becomes "0" for the caller as well, and the later
            ' UserID = 0 tests then treat it as a new user.
            If UserID = "" Then
                UserID = "0"
            End If
            ChkUser = gf_ExecuteDataset("Select * From M_User Where LoginId ='" & UserID & "'")
            If ChkUser.Tables(0).Rows.Count > 0 Then
                strSQL = "Finproc_M_UserUpdate"
                ' On update, LoginIdRtn holds the existing id. It is not sent to the procedure,
                ' but the group-change insert further down reads its Value.
                LoginIdRtn.Value = UserID
                LoginId.Value = UserID
            Else
                ChkUser.Dispose()
                ChkUser = gf_ExecuteDataset("Select * From M_User")
                Chk = ChkUser.Tables(0)
                If Chk.Rows.Count > 0 Then
                    ' Collects every existing UserLogin so the new login text can be checked for
                    ' duplicates. A match stops the save before anything is written.
                    For i = 0 To ChkUser.Tables(0).Rows.Count - 1
                        arrlst.Add(Chk.Rows(i).Item("UserLogin"))
                    Next
                End If
                Chk = Nothing
                For j = 0 To arrlst.Count - 1
                    If inForm.txtUserId.Text = arrlst(j) Then
                        gclsError.gf_ErrorHandler("InvalidUserLogin", MessageBoxButtons.OK, MessageBoxIcon.Hand, True)
                        Exit Function
                    End If
                Next
                strSQL = "Finproc_M_UserInsert"

                ' Only an insert uses the output parameter, which carries back the LoginId
                ' assigned to the new user.
                LoginIdRtn.Direction = ParameterDirection.Output
            End If

            UserLogin.Value = inForm.txtUserId.Text
            UserName.Value = inForm.txtUserName.Text
            UserPassword.Value = inForm.txtPassword.Text
            UserGroupId.Value = inForm.CmbUserGroup.SelectedValue

            ' IIf evaluates both branches, then passes LoginIdRtn only for a new user. For
            ' example, UserID "0" passes the output parameter, while "15" passes Nothing in that
            ' slot.
            gf_ExecuteStoredProcedure(CommandType.StoredProcedure, strSQL, _
            LoginId, UserLogin, UserName, UserPassword, UserGroupId, _
            IIf(UserID = 0, LoginIdRtn, Nothing))
            ' For login 2 only the M_User row is written; its access rows are never touched here.
            If UserID = "2" Then
                Exit Function
            End If
            TDs = New DataSet
            ds = New DataSet
            If UserID = 0 Then

                ' A new group-2 user gets one access row per company listed in M_CompanyProfile,
                ' each with the id returned in LoginIdRtn.
                If inForm.CmbUserGroup.SelectedValue = 2 Then
                    ChkCompany = gf_ExecuteDataset("SELECT CompanyID FROM M_CompanyProfile")
                    Chk = ChkCompany.Tables(0)
                    If Chk.Rows.Count > 0 Then
                        For k = 0 To Chk.Rows.Count - 1
                            TDs = gf_ExecuteDataset("Insert INTO M_UserGroup_Access(GroupId, CompanyId, LoginId) VALUES ('" & inForm.CmbUserGroup.SelectedValue & "', " & " '" & Chk.Rows(k).Item("CompanyID") & "', " & " '" & LoginIdRtn.Value & "' ) ")
                        Next

                    End If
                    Chk = Nothing
                Else

                    TDs = gf_ExecuteDataset("Insert INTO M_UserGroup_Access(GroupId, CompanyId, LoginId) VALUES ('" & inForm.CmbUserGroup.SelectedValue & "', " & " '" & gCompanyID & "', " & " '" & LoginIdRtn.Value & "' ) ")
                End If
            Else
                ' A group change is refused for the logged-in user. The stored procedure above has
                ' already run by this point, so the M_User row is updated before the message is
                ' shown.
                If PreviousGroupId <> inForm.CmbUserGroup.SelectedValue Then
                    If UserID = gLoginId Then
                        gclsError.gf_ErrorHandler("EditUserGroup", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, True)
                        Exit Function
                    Else
                        ' Moving to a group other than 2 reads the user's first access row across
                        ' all companies. If that row was group 2, which holds a row per company,
                        ' every row is deleted and a single row for gCompanyID is inserted.
                        ' Otherwise only the current company's row is updated.
                        If inForm.CmbUserGroup.SelectedValue <> 2 Then
                            ds = gf_ExecuteDataset("SELECT GroupId FROM M_UserGroup_Access Where LoginId='" & UserID & "'")
                            Ds1 = ds.Tables(0)
                            If Ds1.Rows.Count > 0 Then
                                If Ds1.Rows(0).Item("GroupId") = 2 Then
                                    TDs = gf_ExecuteDataset("DELETE FROM M_UserGroup_Access WHERE LoginId='" & UserID & "'")
                                    TDs.Dispose()
                                    ' LoginIdRtn.Value was set to UserID in the update path, so
                                    ' this re-inserts the row under the existing id.
                                    TDs = gf_ExecuteDataset("Insert INTO M_UserGroup_Access(GroupId, CompanyId, LoginId) VALUES ('" & inForm.CmbUserGroup.SelectedValue & "', " & " '" & gCompanyID & "', " & " '" & LoginIdRtn.Value & "' ) ")

                                Else

                                    TDs = gf_ExecuteDataset("Update M_UserGroup_Access SET GroupId='" & _
                                    inForm.CmbUserGroup.SelectedValue & "' " & "WHERE CompanyId='" & _
                                    gCompanyID & "' " & "AND LoginId='" & UserID & "' ")
                                End If
                            End If
                            Ds1 = Nothing
                        Else
                            ' Moving into group 2 replaces all of the user's access rows with one
                            ' row per company profile. Each earlier result set is disposed before
                            ' the next insert replaces it.
                            TDs = gf_ExecuteDataset("DELETE FROM M_UserGroup_Access WHERE LoginId='" & UserID & "'")
                            ChkCompany = gf_ExecuteDataset("SELECT CompanyID FROM M_CompanyProfile")
                            Chk = ChkCompany.Tables(0)
                            If Chk.Rows.Count > 0 Then
                                For m = 0 To Chk.Rows.Count - 1
                                    TDs.Dispose()
                                    TDs = gf_ExecuteDataset("Insert INTO M_UserGroup_Access(GroupId, CompanyId, LoginId) VALUES ('" & inForm.CmbUserGroup.SelectedValue & "', " & " '" & Chk.Rows(m).Item("CompanyID") & "', " & " '" & LoginIdRtn.Value & "' ) ")
                                Next

                            End If
                            Chk = Nothing
                        End If
                    End If

                End If

            End If

            Exit Function

        Catch Exp As Exception
            gclsError.gf_ErrorHandler(Exp, True)
        End Try
    End Function
    ''' <summary>
    ''' Refuses an empty id, ids 1 and 2, and the logged-in user. Otherwise it asks for confirmation
    ''' through gf_DeleteInfo, then runs the delete procedure and removes the user's access rows in
    ''' every company. No return value is assigned, so the result is Nothing.
    ''' </summary>
    Public Overloads Function gf_DeleteRecord(ByRef inForm As M_User, ByRef UserID As String) As Object
        Dim LoginId As SqlParameter
        Dim strSQL As String
        Dim ds As DataSet
        If UserID = "" Then
            gclsError.gf_ErrorHandler("ErrorDelete", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, True)
            Exit Function
        ElseIf UserID = 1 Or UserID = 2 Then
            gclsError.gf_ErrorHandler("UserGroupDelete", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, True)
            Exit Function
        Else
            Try
                LoginId = New SqlParameter("@LoginId", SqlDbType.Int)

                If UserID <> gLoginId Then
                    ' Anything other than Yes leaves both tables untouched.
                    If gf_DeleteInfo(clsData.Modified.Dirty, False) = DialogResult.Yes Then
                        strSQL = "Finproc_M_UserDelete"
                        LoginId.Value = UserID
                        gf_ExecuteStoredProcedure(CommandType.StoredProcedure, strSQL, LoginId)
                        ' Runs after the procedure and has no company filter, so access rows in
                        ' all companies are removed.
                        ds = gf_ExecuteDataset("DELETE FROM M_UserGroup_Access WHERE LoginId='" & UserID & "'")
                    Else
                        Exit Function
                    End If
                Else
                    gclsError.gf_ErrorHandler("UserGroupDelete", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, True)
                    Exit Function
                End If

            Catch Exp As Exception
                gclsError.gf_ErrorHandler(Exp, True)
            End Try
        End If

    End Function
End Class
