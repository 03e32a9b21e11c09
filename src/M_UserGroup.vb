' Maintains user groups on a two-tab form: tab index 0 lists the groups in dgUserGroup, and index
' 1 edits one group's name, description and company grid. Double-clicking a row loads that group
' into the edit tab. The toolbar saves, deletes or starts a new group through pclsUserGroup, then
' resets the form and returns to the summary tab. sGroupID carries the group being edited between
' these handlers, and mblnDirty records unsaved edits so that closing or leaving the edit tab can
' prompt to save.
Imports System.Resources

Public Class M_UserGroup

    Dim pclsUserGroup As New clsUserGroup
    Dim sGroupID As String
    Dim mblnDirty As clsData.Modified
    Private Sub M_UserGroup_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        pclsUserGroup.gf_SetMaxlength(Me, "M_UserGroup", Nothing)
        pclsUserGroup.gf_IntializeForm(Me)
        mblnDirty = clsData.Modified.Clean
    End Sub

    Private Sub DataTextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtGroupName.TextChanged, txtDescription.TextChanged, dgCompany.Click

        mblnDirty = clsData.Modified.Dirty

    End Sub

    Private Sub ToolBar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CloseToolStripButton.Click, DeleteToolStripButton.Click, NewToolStripButton.Click, SaveToolStripButton.Click
        ' Dispatches on the control's name through late binding, so handlers that call this method
        ' directly pass the button itself as sender to select a case.
        Select Case sender.name
            Case "SaveToolStripButton"
                If tabUserGroup.SelectedIndex = 0 Then
                    Exit Sub
                End If
                If SaveToolStripButton.Enabled = False Then
                    Exit Sub
                End If
                If pclsUserGroup.gf_Validate(Me, sGroupID) Then
                    pclsUserGroup.gf_SaveRecord(Me, sGroupID)
                    pclsUserGroup.gf_IntializeForm(Me)
                    pclsUserGroup.gf_ClearForm(Me)
                    mblnDirty = clsData.Modified.Clean
                    ' Switching away from the edit tab raises tabUserGroup_Selected, which resets
                    ' the form again and empties sGroupID.
                    tabUserGroup.SelectTab("tabpSummary")
                End If

            Case "NewToolStripButton"
                ' sGroupID is passed to the validate, save and delete calls, so emptying it
                ' detaches the form from any group loaded earlier.
                sGroupID = ""
                pclsUserGroup.gf_ClearForm(Me)
                tabUserGroup.SelectTab("tabpNewUserGroup")
                mblnDirty = clsData.Modified.Clean
            Case "DeleteToolStripButton"
                If tabUserGroup.SelectedIndex = 0 Then
                    Exit Sub
                End If
                pclsUserGroup.gf_DeleteRecord(Me, sGroupID)
                pclsUserGroup.gf_IntializeForm(Me)
                pclsUserGroup.gf_ClearForm(Me)
                mblnDirty = clsData.Modified.Clean
                tabUserGroup.SelectTab("tabpSummary")
            Case "CloseToolStripButton"
                If clsData.gf_CloseForm(Me, mblnDirty) = System.Windows.Forms.DialogResult.Yes Then
                    ' The Save case leaves the flag Dirty on the summary tab or when validation
                    ' fails, and in those cases the form stays open.
                    ToolBar_Click(SaveToolStripButton, e)
                    If mblnDirty = clsData.Modified.Clean Then
                        ' Re-enters the Close case only once the save has left the flag Clean,
                        ' so this second gf_CloseForm call sees no pending changes.
                        ToolBar_Click(CloseToolStripButton, e)
                    End If

                End If
        End Select
    End Sub

    Private Sub tabUserGroup_Selected(ByVal sender As Object, ByVal e As System.Windows.Forms.TabControlEventArgs) Handles tabUserGroup.Selected
        Select Case tabUserGroup.SelectedIndex
            Case 0
                pclsUserGroup.gf_IntializeForm(Me)
                pclsUserGroup.gf_ClearForm(Me)
                DeleteDirty = 0
                mblnDirty = clsData.Modified.Clean
                sGroupID = ""
                txtGroupName.Enabled = True
            Case 1
                mblnDirty = clsData.Modified.Clean
        End Select

    End Sub

    Private Sub dgUserGroup_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgUserGroup.CellDoubleClick
        If dgUserGroup.RowCount <= 0 Then
            Exit Sub
        End If
        ' The first grid column holds the ID that gf_RetrieveRecord loads.
        sGroupID = dgUserGroup.CurrentRow.Cells(0).Value
        pclsUserGroup.gf_RetrieveRecord(Me, sGroupID)
        ' Once the SUPERUSER group is loaded, its name cannot be edited.
        If txtGroupName.Text = "SUPERUSER" Then
            txtGroupName.Enabled = False
        Else
            txtGroupName.Enabled = True
        End If
        tabUserGroup.SelectTab("tabpNewUserGroup")
        DeleteDirty = 1
        mblnDirty = clsData.Modified.Clean
    End Sub
    Dim DeleteDirty As Integer
    Private Sub tabpNewUserGroup_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles tabpNewUserGroup.Leave
        ' No prompt appears while Close is pressed, because the Close case already asks about
        ' saving.
        If CloseToolStripButton.Pressed Then Exit Sub
        If clsData.gf_CloseForm(mblnDirty) = System.Windows.Forms.DialogResult.Yes Then
            ToolBar_Click(SaveToolStripButton, e)
        End If
        ' The flag is reset even when the user declines, so the same edits do not prompt again.
        mblnDirty = clsData.Modified.Clean
    End Sub

End Class
