' Drives a group-access maintenance form: it fills the group and menu pickers, builds a grid of
' sub-menus with New, Save, Delete and View flags, overlays the flags stored for one group, and
' writes them back. gf_IntializeForm runs first to bind the pickers. gf_RetrieveRecord calls
' datatable to rebuild the grid from CmbMenu.SelectedValue and then copies matching M_GroupAccess
' rows into it. gf_SaveRecord and gf_DeleteRecord walk the same grid and call stored procedures
' once per row, keyed by cell 0 (the menu code), so they depend on the column order datatable
' creates. Text placed inside SQL literals goes through gf_SqlText first.
#Region "imports"

Imports FinSetting
Imports System.Data.SqlClient

#End Region

Public Class clsGroupAccess
    Inherits clsData

    ''' <summary>
    ''' The parameterless overrides have empty bodies, so they return the type's default (False, or
    ''' Nothing for the DataSet); the form-taking overloads below do the work.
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
    ''' Has no checks: it returns True for any form, so saving is never blocked here.
    ''' </summary>
    Public Overloads Function gf_Validate(ByRef inForm As M_GroupAccess) As Boolean
        Try
            Return True
        Catch ex As Exception
            gclsError.gf_ErrorHandler(ex, False)
        End Try
    End Function
    ''' <summary>
    ''' No Return statement is reached, so the function yields False even on success; callers should
    ''' not rely on its result.
    ''' </summary>
    Public Overloads Function gf_IntializeForm(ByRef inForm As M_GroupAccess) As Boolean
        Try
            Dim dtGroupAccess As DataSet


            ' VB's And binds tighter than Or, so the middle condition reduces to gGroupId = 2
            ' whatever the login id. For example, gLoginId = 5 with gGroupId = 2 takes the middle
            ' branch and lists every company group except ids 1 and 2. Login id 1 sees all company
            ' groups, and anyone else sees only their own group.
            If gLoginId = 1 Then
                dtGroupAccess = clsConnection.gf_ExecuteDataset("Select M_UserGroup.Id,M_UserGroup.GroupName,M_UserGroup.Description From M_UserGroup Inner Join M_UserGroup_Details On M_UserGroup.Id=M_UserGroup_Details.GroupId Where M_UserGroup_Details.CompanyId='" & gf_SqlText(gCompanyID) & "' order by M_UserGroup.Description ")
            ElseIf gGroupId = 2 And gLoginId = 2 Or gGroupId = 2 And gLoginId <> 2 Then
                dtGroupAccess = clsConnection.gf_ExecuteDataset("Select M_UserGroup.Id,M_UserGroup.GroupName,M_UserGroup.Description From M_UserGroup Inner Join M_UserGroup_Details On M_UserGroup.Id=M_UserGroup_Details.GroupId Where M_UserGroup_Details.CompanyId='" & gf_SqlText(gCompanyID) & "' AND M_UserGroup.Id <>'1' AND M_UserGroup.Id <>'2' order by M_UserGroup.Description ")
            Else
                dtGroupAccess = clsConnection.gf_ExecuteDataset("Select M_UserGroup.Id,M_UserGroup.GroupName,M_UserGroup.Description From M_UserGroup Inner Join M_UserGroup_Details On M_UserGroup.Id=M_UserGroup_Details.GroupId Where M_UserGroup_Details.CompanyId='" & gf_SqlText(gCompanyID) & "' AND M_UserGroup.Id ='" & gf_SqlText(gGroupId) & "'order by M_UserGroup.Description ")
            End If
            ' One table feeds both the grid and the group combo, so all three queries must return
            ' the columns Id, GroupName and Description under those names.
            inForm.dgGroupAccess.DataSource = dtGroupAccess.Tables(0)
            inForm.dgGroupAccess.Refresh()
            inForm.dgGroupAccess.Columns("GroupName").HeaderText = "Group Name"
            inForm.dgGroupAccess.Columns("Description").HeaderText = "Description"
            inForm.dgGroupAccess.Columns("Id").Visible = False
            gclsLogin.gf_Login(inForm, "M_GroupAccess", gGroupId)

            inForm.CmbGroup.DataSource = dtGroupAccess.Tables(0)
            ' Column 2 is Description and column 0 is Id, so the combo shows descriptions and its
            ' SelectedValue is the group Id.
            inForm.CmbGroup.DisplayMember = dtGroupAccess.Tables(0).Columns(2).ToString
            inForm.CmbGroup.ValueMember = dtGroupAccess.Tables(0).Columns(0).ToString
            dtGroupAccess.Dispose()

            ' SQL AND binds tighter than OR, so the PPEWorkFlow2–12 exclusions apply only to rows
            ' whose Parent is 'PPE'. Rows under the other parents, and the 'Tools' row matched by
            ' Code, pass unfiltered.
            dtGroupAccess = clsConnection.gf_ExecuteDataset("Select Code,Description From M_Menu Where Parent='Report' OR Parent='Setup' OR Parent='Transaction' OR Code='Tools' OR Parent='QandNQ Expenditures' OR Parent='PPE' and (code<>'PPEWorkFlow2' and code<>'PPEWorkFlow3' and code<>'PPEWorkFlow4' and code<>'PPEWorkFlow5' and code<>'PPEWorkFlow6' and code<>'PPEWorkFlow7' and code<>'PPEWorkFlow8' and code<>'PPEWorkFlow9' and code<>'PPEWorkFlow10' and code<>'PPEWorkFlow11' and code<>'PPEWorkFlow12') ORDER By Description")
            inForm.CmbMenu.DataSource = dtGroupAccess.Tables(0)
            ' The combo's value is the menu Code, which datatable later uses as the Parent filter
            ' for the sub-menu grid.
            inForm.CmbMenu.DisplayMember = dtGroupAccess.Tables(0).Columns(1).ToString
            inForm.CmbMenu.ValueMember = dtGroupAccess.Tables(0).Columns(0).ToString
            inForm.NewToolStripButton.Enabled = False


        Catch ex As Exception
            gclsError.gf_ErrorHandler(ex, False)
        End Try
    End Function

    ''' <summary>
    ''' Loads the stored flags for GroupID in the current company and lays them over a freshly built
    ''' sub-menu grid. Grid rows with no stored record keep the False defaults from datatable.
    ''' </summary>
    Public Overloads Function gf_RetrieveRecord(ByRef inForm As M_GroupAccess, ByRef GroupID As String) As Boolean
        Try
            Dim lstGroupMGA_New As New ArrayList
            Dim lstGroupMCode As New ArrayList
            Dim lstGroupMGA_Save As New ArrayList
            Dim lstGroupMGA_View As New ArrayList
            Dim lstGroupMGA_Delete As New ArrayList
            Dim lstGroupId As New ArrayList
            Dim row As Integer
            Dim rows As Integer
            Dim dtGroupM As DataSet
            ' This must run before the overlay: it replaces the grid's data source and rows for
            ' the currently selected menu.
            datatable(inForm)
            dtGroupM = clsConnection.gf_ExecuteDataset("select GroupId,MenuCode, Ga_New,Ga_Save,Ga_Delete,Ga_View FROM M_GroupAccess WHERE GroupId='" & gf_SqlText(GroupID) & "' AND CompanyId= '" & gf_SqlText(gCompanyID) & "'")
            ' The six lists are filled in step, so one index refers to the same database row in
            ' each list.
            With dtGroupM.Tables(0)
                If .Rows.Count > 0 Then
                    For row = 0 To .Rows.Count - 1
                        lstGroupId.Add(.Rows(row)("GroupId"))
                        lstGroupMCode.Add(.Rows(row)("MenuCode"))
                        lstGroupMGA_New.Add(.Rows(row)("Ga_New"))
                        lstGroupMGA_Save.Add(.Rows(row)("Ga_Save"))
                        lstGroupMGA_Delete.Add(.Rows(row)("Ga_Delete"))
                        lstGroupMGA_View.Add(.Rows(row)("Ga_View"))
                    Next row
                End If
            End With
            ' Each grid row is compared with every stored record (rows × records comparisons).
            ' Cell indices follow datatable's column order: 0 MCode, 3 GAGroupId, 5 New, 6 Save, 7
            ' Delete, 8 View.
            If inForm.dgSubMenu.RowCount > 0 Then
                For row = 0 To inForm.dgSubMenu.RowCount - 1
                    For rows = 0 To lstGroupMCode.Count - 1
                        If inForm.dgSubMenu.Rows(row).Cells(0).Value = lstGroupMCode.Item(rows) Then
                            inForm.dgSubMenu.Rows(row).Cells(3).Value = lstGroupId.Item(rows)
                            inForm.dgSubMenu.Rows(row).Cells(5).Value = lstGroupMGA_New.Item(rows)
                            inForm.dgSubMenu.Rows(row).Cells(6).Value = lstGroupMGA_Save.Item(rows)
                            inForm.dgSubMenu.Rows(row).Cells(7).Value = lstGroupMGA_Delete.Item(rows)
                            inForm.dgSubMenu.Rows(row).Cells(8).Value = lstGroupMGA_View.Item(rows)

                            ' Column visibility is a grid-wide setting, but it is set for each
                            ' matched row, so the last matched code in loop order decides it. For
                            ' example, if T_Import matches and a later row with an ordinary code
                            ' also matches, columns 6 and 7 end up visible.
                            If lstGroupMCode.Item(rows) = "Rpt_Others" Then
                                inForm.dgSubMenu.Columns(5).Visible = False
                                inForm.dgSubMenu.Columns(6).Visible = False
                                inForm.dgSubMenu.Columns(7).Visible = False
                            Else
                                If lstGroupMCode.Item(rows) = "T_Import" Or lstGroupMCode.Item(rows) = "T_Export" Or lstGroupMCode.Item(rows) = "T_ErrorReport" Or lstGroupMCode.Item(rows) = "T_YearEnd" Or lstGroupMCode.Item(rows) = "T_ImportQualifyingAndNon" Or lstGroupMCode.Item(rows) = "T_CapitalAllowanceDetail" Or lstGroupMCode.Item(rows) = "Rpt_BalancingAllowanceCharges" Or lstGroupMCode.Item(rows) = "Rpt_CapitalAllowance" Or lstGroupMCode.Item(rows) = "Rpt_ChargeableIncome" Or lstGroupMCode.Item(rows) = "Rpt_DeferredTaxationSum" Or lstGroupMCode.Item(rows) = "Rpt_Schedule0" Or lstGroupMCode.Item(rows) = "Rpt_TaxationSummary" Or lstGroupMCode.Item(rows) = "Rpt_EquityMovement" Or lstGroupMCode.Item(rows) = "Rpt_FinanceLeaseCreditor" Or lstGroupMCode.Item(rows) = "Rpt_QualifyingAndNon" Or lstGroupMCode.Item(rows) = "Rpt_Section108" Or lstGroupMCode.Item(rows) = "Rpt_CapitalAllowanceSum" Or lstGroupMCode.Item(rows) = "Rpt_CurrentTaxationLiabilities" Or lstGroupMCode.Item(rows) = "Rpt_IndustrialAdjustmentAllowanceSummary" Or lstGroupMCode.Item(rows) = "Rpt_InvestmentTaxAllowanceSummary" Or lstGroupMCode.Item(rows) = "Rpt_NonBusinessIncome" Or lstGroupMCode.Item(rows) = "Rpt_NonDeductibleExpensesTD" Or lstGroupMCode.Item(rows) = "Rpt_ExpendituresUnrealisedGain" Or lstGroupMCode.Item(rows) = "Rpt_ReinvestmentAllowanceSummary" Or lstGroupMCode.Item(rows) = "Rpt_DeferredIncome" Or lstGroupMCode.Item(rows) = "W_WorkFlow" Then
                                    inForm.dgSubMenu.Columns(5).Visible = False
                                    inForm.dgSubMenu.Columns(6).Visible = False
                                    inForm.dgSubMenu.Columns(7).Visible = False
                                Else
                                    inForm.dgSubMenu.Columns(5).Visible = True
                                    inForm.dgSubMenu.Columns(6).Visible = True
                                    inForm.dgSubMenu.Columns(7).Visible = True
                                End If
                            End If

                        End If
                    Next rows
                Next row
            End If
            ' Applied after the loop, so column 5 (New) ends hidden whatever the overlay set, and
            ' the description column cannot be edited.
            inForm.dgSubMenu.Columns(0).Visible = False
            inForm.dgSubMenu.Columns(1).ReadOnly = True
            inForm.dgSubMenu.Columns(5).Visible = False
        Catch ex As Exception
            gclsError.gf_ErrorHandler(ex, False)
        End Try
    End Function
    ''' <summary>
    ''' Rewrites the access rows for the sub-menus now in the grid. If the group already has
    ''' records, each grid menu code is first removed through the delete procedure, then every row
    ''' is inserted again. Records for menus not shown in the grid are not touched by either loop.
    ''' </summary>
    Public Overloads Function gf_SaveRecord(ByRef inForm As M_GroupAccess, ByRef GroupID As String) As Boolean
        Try
            Dim sqlText As String
            Dim rows As Integer
            Dim dtGroupMenu As DataSet
            Dim sparam_GroupId As SqlParameter
            Dim sparam_MenuCode As SqlParameter
            Dim sparam_Ga_New As SqlParameter
            Dim sparam_Ga_Save As SqlParameter
            Dim sparam_Ga_Delete As SqlParameter
            Dim sparam_Ga_View As SqlParameter
            Dim sparam_Status As SqlParameter
            Dim sparam_CompanyId As SqlParameter
            sparam_GroupId = New SqlParameter("@GroupId", SqlDbType.NVarChar, 20)
            sparam_MenuCode = New SqlParameter("@MenuCode", SqlDbType.NVarChar, 100)
            sparam_Ga_New = New SqlParameter("@Ga_New", SqlDbType.Bit)
            sparam_Ga_Save = New SqlParameter("@Ga_Save", SqlDbType.Bit)
            sparam_Ga_Delete = New SqlParameter("@Ga_Delete", SqlDbType.Bit)
            sparam_Ga_View = New SqlParameter("@Ga_View", SqlDbType.Bit)
            sparam_Status = New SqlParameter("@status", SqlDbType.Int)
            sparam_CompanyId = New SqlParameter("@CompanyId", SqlDbType.NVarChar, 20)
            ' This query only decides whether the delete pass runs; its rows are not read.
            dtGroupMenu = clsConnection.gf_ExecuteDataset("Select * From M_GroupAccess Where GroupId ='" & gf_SqlText(GroupID) & "' AND CompanyId='" & gf_SqlText(gCompanyID) & "'")
            If dtGroupMenu.Tables(0).Rows.Count > 0 Then
                ' The delete pass has its own handler, so a failure there is reported and
                ' execution still goes on to the insert loop.
                Try
                    sqlText = "Finproc_M_GroupAccessDelete"
                    If GroupID <> "0" Then
                        sparam_GroupId.Value = CInt(GroupID)
                        sparam_Status.Value = 0
                    End If
                    If inForm.dgSubMenu.Rows.Count > 0 Then
                        For rows = 0 To inForm.dgSubMenu.RowCount - 1
                            sparam_MenuCode.Value = inForm.dgSubMenu.Rows(rows).Cells(0).Value
                            sparam_CompanyId.Value = gCompanyID
                            clsConnection.gf_ExecuteStoredProcedure(CommandType.StoredProcedure, sqlText, sparam_GroupId, sparam_MenuCode, sparam_Status, sparam_CompanyId)
                        Next rows
                    End If
                Catch ex As Exception
                    gclsError.gf_ErrorHandler(ex, True)
                End Try
            End If
            ' EndEdit commits a checkbox still being edited (the grid uses EditOnEnter), so the
            ' insert loop reads the value shown rather than the previous one.
            inForm.dgSubMenu.EndEdit()
            If inForm.dgSubMenu.Rows.Count > 0 Then
                For rows = 0 To inForm.dgSubMenu.RowCount - 1
                    sqlText = "Finproc_M_GroupAccessInsert"
                    If GroupID <> "0" Then
                        sparam_GroupId.Value = CInt(GroupID)
                    End If
                    sparam_MenuCode.Value = inForm.dgSubMenu.Rows(rows).Cells(0).Value
                    ' Cell 5 is hidden, so Ga_New is written back as whatever value it already
                    ' held: the loaded value or datatable's False default.
                    sparam_Ga_New.Value = inForm.dgSubMenu.Rows(rows).Cells(5).Value
                    sparam_Ga_Save.Value = inForm.dgSubMenu.Rows(rows).Cells(6).Value
                    sparam_Ga_Delete.Value = inForm.dgSubMenu.Rows(rows).Cells(7).Value
                    sparam_Ga_View.Value = inForm.dgSubMenu.Rows(rows).Cells(8).Value
                    sparam_CompanyId.Value = gCompanyID
                    clsConnection.gf_ExecuteStoredProcedure(CommandType.StoredProcedure, sqlText, sparam_GroupId, sparam_MenuCode, sparam_Ga_New, sparam_Ga_Save, sparam_Ga_Delete, sparam_Ga_View, sparam_CompanyId, Nothing)
                Next rows
            End If
        Catch ex As Exception
            gclsError.gf_ErrorHandler(ex, False)
        End Try
    End Function

    ''' <summary>
    ''' Deletes the access rows for the grid's menu codes, but only if no user in the group is
    ''' linked to this company's group details and the group is neither the caller's own group nor
    ''' group 1 or 2. For example, GroupID "7" with gGroupId 3 and no users passes both checks and
    ''' goes to the confirmation prompt.
    ''' </summary>
    Public Overloads Function gf_DeleteRecord(ByRef inForm As M_GroupAccess, ByRef GroupID As String)

        Try
            Dim sqlText As String
            Dim rows As Integer

            Dim dtGroupMenu As DataSet
            Dim sparam_GroupId As SqlParameter
            Dim sparam_MenuCode As SqlParameter
            Dim sparam_Status As SqlParameter
            Dim sparam_CompanyId As SqlParameter
            sparam_GroupId = New SqlParameter("@GroupId", SqlDbType.Int)
            sparam_MenuCode = New SqlParameter("@MenuCode", SqlDbType.NVarChar, 100)
            sparam_Status = New SqlParameter("@status", SqlDbType.Int)
            sparam_CompanyId = New SqlParameter("@CompanyId", SqlDbType.NVarChar, 20)

            dtGroupMenu = clsConnection.gf_ExecuteDataset("Select M_User.* From M_User Inner Join M_UserGroup_Details On M_User.GroupId=M_UserGroup_Details.GroupId WHERE M_UserGroup_Details.CompanyId='" & gf_SqlText(gCompanyID) & "'AND M_User.GroupId= '" & gf_SqlText(GroupID) & "'")
            If dtGroupMenu.Tables(0).Rows.Count > 0 Then
                ' Any matching user blocks the delete before the group-id check and before the
                ' prompt.
                gclsError.gf_ErrorHandler("UserGroupDelete", MessageBoxButtons.OK, MessageBoxIcon.Warning, True)
                Exit Function
            End If

            If Not (GroupID = gGroupId Or GroupID = 2 Or GroupID = 1) Then
                ' Only a Yes answer proceeds; any other answer leaves the records unchanged.
                If gf_DeleteInfo(clsData.Modified.Dirty, False) = DialogResult.Yes Then
                    sqlText = "Finproc_M_GroupAccessDelete"
                    sparam_GroupId.Value = GroupID
                    sparam_Status.Value = 0
                    ' Only menu codes currently listed in the grid are deleted, so access rows
                    ' under other menus stay for this group.
                    If inForm.dgSubMenu.Rows.Count > 0 Then
                        For rows = 0 To inForm.dgSubMenu.RowCount - 1
                            sparam_MenuCode.Value = inForm.dgSubMenu.Rows(rows).Cells(0).Value
                            sparam_CompanyId.Value = gCompanyID
                            clsConnection.gf_ExecuteStoredProcedure(CommandType.StoredProcedure, sqlText, sparam_GroupId, sparam_MenuCode, sparam_Status, sparam_CompanyId)
                        Next rows
                    End If
                End If
            Else
                gclsError.gf_ErrorHandler("UserGroupDelete", MessageBoxButtons.OK, MessageBoxIcon.Warning, True)
                Exit Function
            End If
        Catch ex As Exception
            gclsError.gf_ErrorHandler(ex, False)
        End Try
    End Function
    ''' <summary>
    ''' Rebuilds dgSubMenu from scratch: an in-memory table with nine columns in fixed order, filled
    ''' with the children of the menu selected in CmbMenu. The order of the Columns.Add calls sets
    ''' the cell indices used by the retrieve, save and delete methods.
    ''' </summary>
    Private Sub datatable(ByRef inForm As M_GroupAccess)
        Dim datarowDetails As DataRow, datarowDetail As DataRow
        Dim dtGroupAccess As DataSet

        inForm.dgSubMenu.EditMode = DataGridViewEditMode.EditOnEnter
        Dim dtGroupMenu As New DataTable("GroupAccess")

        Dim MCode As DataColumn = New DataColumn("MCode", GetType(String))
        dtGroupMenu.Columns.Add(MCode)
        Dim MDescription As DataColumn = New DataColumn("MDescription", GetType(String))
        dtGroupMenu.Columns.Add(MDescription)
        Dim MParent As DataColumn = New DataColumn("MParent", GetType(String))
        dtGroupMenu.Columns.Add(MParent)
        Dim GAGroupId As DataColumn = New DataColumn("GAGroupId", GetType(String))
        dtGroupMenu.Columns.Add(GAGroupId)
        Dim GAMenuCode As DataColumn = New DataColumn("GAMenuCode", GetType(String))
        dtGroupMenu.Columns.Add(GAMenuCode)
        Dim GACheckNew As DataColumn = New DataColumn("GACheckNew", GetType(Boolean))
        dtGroupMenu.Columns.Add(GACheckNew)


        Dim GACheckSave As DataColumn = New DataColumn("GACheckSave", GetType(Boolean))
        dtGroupMenu.Columns.Add(GACheckSave)

        Dim GACheckDelete As DataColumn = New DataColumn("GACheckDelete", GetType(Boolean))
        dtGroupMenu.Columns.Add(GACheckDelete)


        Dim GACheckView As DataColumn = New DataColumn("GACheckView", GetType(Boolean))
        dtGroupMenu.Columns.Add(GACheckView)

        ' Binding the empty table first creates the grid columns. The data source is bound again
        ' after the rows are filled.
        inForm.dgSubMenu.DataSource = dtGroupMenu


        ' Under PPEWorkFlow only the W_WorkFlow entry is listed, not the other children of that
        ' parent.
        If inForm.CmbMenu.SelectedValue = "PPEWorkFlow" Then
            dtGroupAccess = clsConnection.gf_ExecuteDataset("select Code,Description,Parent FROM M_Menu WHERE Parent ='" & gf_SqlText(inForm.CmbMenu.SelectedValue) & "' and Code='W_WorkFlow' ORDER BY SortSeq")
        Else
            dtGroupAccess = clsConnection.gf_ExecuteDataset("select Code,Description,Parent FROM M_Menu WHERE Parent ='" & gf_SqlText(inForm.CmbMenu.SelectedValue) & "' ORDER BY SortSeq")
        End If
        If dtGroupAccess.Tables(0).Rows.Count > 0 Then
            Dim row As Integer
            For row = 0 To dtGroupAccess.Tables(0).Rows.Count - 1
                With dtGroupAccess.Tables(0)
                    datarowDetails = dtGroupMenu.NewRow()
                    datarowDetails.Item("MCode") = .Rows(row)("Code")
                    datarowDetails.Item("MDescription") = .Rows(row)("Description")
                    datarowDetails.Item("MParent") = .Rows(row)("Parent")
                    ' GAMenuCode and GAGroupId are string columns, so the False here is only a
                    ' placeholder; gf_RetrieveRecord writes the group id into cell 3 for matched
                    ' codes.
                    datarowDetails.Item("GAMenuCode") = False
                    datarowDetails.Item("GAGroupId") = False
                    ' Every flag starts unchecked, which is the value saved for a menu the group
                    ' has no stored record for.
                    datarowDetails.Item("GACheckNew") = False
                    datarowDetails.Item("GACheckSave") = False
                    datarowDetails.Item("GACheckDelete") = False
                    datarowDetails.Item("GACheckView") = False

                    dtGroupMenu.Rows.Add(datarowDetails)
                End With
            Next row
            inForm.dgSubMenu.DataSource = dtGroupMenu

        Else
            ' When the selected menu has no children, the grid still gets exactly one row, the
            ' Rpt_Others report entry, so there is always one row to save or delete.
            datarowDetail = dtGroupMenu.NewRow()
            datarowDetail.Item("MCode") = "Rpt_Others"
            datarowDetail.Item("MDescription") = "Others Listing Report"
            datarowDetail.Item("MParent") = "Report"
            datarowDetail.Item("GAMenuCode") = False
            datarowDetail.Item("GAGroupId") = False
            datarowDetail.Item("GACheckNew") = False
            datarowDetail.Item("GACheckSave") = False
            datarowDetail.Item("GACheckDelete") = False
            datarowDetail.Item("GACheckView") = False
            dtGroupMenu.Rows.Add(datarowDetail)
            inForm.dgSubMenu.DataSource = dtGroupMenu
        End If
        ' This leaves only Description, Save, Delete and View visible. Hiding New here matches the
        ' final hide in gf_RetrieveRecord.
        inForm.dgSubMenu.Columns("MCode").Visible = False
        inForm.dgSubMenu.Columns("MParent").Visible = False
        inForm.dgSubMenu.Columns("GAGroupId").Visible = False
        inForm.dgSubMenu.Columns("GAMenuCode").Visible = False
        inForm.dgSubMenu.Columns("GACheckNew").Visible = False
        inForm.dgSubMenu.Columns("MDescription").HeaderText = "Description"
        inForm.dgSubMenu.Columns("GACheckSave").HeaderText = "Save"
        inForm.dgSubMenu.Columns("GACheckDelete").HeaderText = "Delete"
        inForm.dgSubMenu.Columns("GACheckView").HeaderText = "View"
    End Sub

    ''' <summary>
    ''' Turns a value into text for a single-quoted SQL literal. Nothing or DBNull gives an empty
    ''' string; anything else is converted with CStr and each quote is doubled, so a'b becomes a''b.
    ''' </summary>
    Private Function gf_SqlText(ByVal value As Object) As String
        If value Is Nothing OrElse IsDBNull(value) Then
            Return ""
        End If
        Return Replace(CStr(value), "'", "''")
    End Function

End Class
