Public Class M_User
    ''' <summary>
    ''' Shared helper that carries out every load, clear, validate, save, retrieve and delete for
    ''' this form.
    ''' </summary>
    Dim pclsUser As New clsUser
    ''' <summary>
    ''' Key of the record being edited: "0" marks a new user, otherwise it is the first grid column
    ''' of the double-clicked row; it is passed to save and delete.
    ''' </summary>
    Dim MUserId As String
    Dim sGroupID As String
    Dim sCompanyID As String
    ''' <summary>
    ''' Set to Dirty by any edit handler and reset to Clean after setup, loads, saves, deletes and
    ''' tab switches; the close and leave prompts read it.
    ''' </summary>
    Private mblnDirty As clsData.Modified
    Private DeleteDirty As Integer

    Private Sub M_User_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        pclsUser.gf_SetMaxlength(Me, "M_User", Nothing)
        Call pclsUser.gf_IntializeForm(Me)
        ' Reset after setup so that change events raised while preparing the controls do not count
        ' as user edits.
        mblnDirty = clsData.Modified.Clean
    End Sub

    Private Sub DataTextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtUserId.TextChanged, _
                        txtPassword.TextChanged, txtUserName.TextChanged, _
                        CmbUserGroup.SelectedValueChanged, txtRepassword.TextChanged
        mblnDirty = clsData.Modified.Dirty
    End Sub

    Private Sub tabUser_Selected(ByVal sender As Object, ByVal e As System.Windows.Forms.TabControlEventArgs) Handles tabUser.Selected
        ' Index 0 is the summary tab, where the edit fields are cleared and the key returns to
        ' "0"; index 1 is the edit tab.
        Select Case tabUser.SelectedIndex
            Case 0
                Call pclsUser.gf_IntializeForm(Me)
                Call pclsUser.gf_ClearForm(Me)
                DeleteDirty = 0
                mblnDirty = clsData.Modified.Clean
                MUserId = "0"
                sGroupID = ""

            Case 1
                mblnDirty = clsData.Modified.Clean
        End Select
    End Sub

    Private Sub ToolBar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NewToolStripButton.Click, SaveToolStripButton.Click, _
                                                        DeleteToolStripButton.Click, CloseToolStripButton.Click
        Select Case sender.name
            Case "SaveToolStripButton"
                ' Saving only happens from the edit tab.
                If tabUser.SelectedIndex = 0 Then Exit Sub
                If Not SaveToolStripButton.Enabled = True Then Exit Sub
                If pclsUser.gf_Validate(Me) Then
                    pclsUser.gf_SaveRecord(Me, MUserId)
                    pclsUser.gf_IntializeForm(Me)
                    Call pclsUser.gf_ClearForm(Me)
                    mblnDirty = clsData.Modified.Clean
                    ' Clean is set before leaving the edit tab, so its Leave handler sees no
                    ' pending edits.
                    tabUser.SelectTab("tabpSummary")
                End If

            Case "NewToolStripButton"
                MUserId = "0"
                sGroupID = ""
                pclsUser.gf_ClearForm(Me)
                tabUser.SelectTab("tabpNewUser")
                mblnDirty = clsData.Modified.Clean

            Case "DeleteToolStripButton"
                If tabUser.SelectedIndex = 0 Then Exit Sub
                pclsUser.gf_DeleteRecord(Me, MUserId)
                pclsUser.gf_IntializeForm(Me)
                pclsUser.gf_ClearForm(Me)
                mblnDirty = clsData.Modified.Clean
                tabUser.SelectTab("tabpSummary")

            Case "CloseToolStripButton"
                ' A Yes answer saves first; a failed validation leaves the form dirty, so the
                ' close is abandoned below.
                If clsData.gf_CloseForm(Me, mblnDirty) = Windows.Forms.DialogResult.Yes Then
                    Call ToolBar_Click(SaveToolStripButton, e)
                    If mblnDirty <> clsData.Modified.Clean Then Exit Sub
                    Call ToolBar_Click(CloseToolStripButton, e)
                End If
        End Select
    End Sub

    Private Sub dgUser_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgUser.CellDoubleClick
        If dgUser.RowCount > 0 Then
            ' The first cell of the row holds the user key.
            MUserId = dgUser.CurrentRow.Cells(0).Value
            pclsUser.gf_RetrieveRecord(Me, MUserId)
            tabUser.SelectTab("tabpNewUser")
            DeleteDirty = 1
            ' Cleared after retrieval because filling the fields raises the change handlers.
            mblnDirty = clsData.Modified.Clean
        End If
    End Sub

    Private Sub tabpNewUser_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles tabpNewUser.Leave
        ' Skipped while the close button is pressed, since the close path already prompts.
        If CloseToolStripButton.Pressed = False Then
            If clsData.gf_CloseForm(mblnDirty) = Windows.Forms.DialogResult.Yes Then
                Call ToolBar_Click(SaveToolStripButton, e)
            End If
            ' Reset whatever the answer, so declined edits no longer count as pending.
            mblnDirty = clsData.Modified.Clean

        End If
    End Sub

End Class
