''' <summary>
''' A form for editing each group's menu access rights, with a summary tab at index 0 and an edit
''' tab at index 1. The edit tab holds a group combo, a menu combo and a sub-menu grid with check
''' columns. Loading, retrieving, validating, saving and clearing are all passed to one
''' clsGroupAccess instance, which is handed the form itself. Two flags track unsaved grid edits:
''' mblnDirty and DeleteDirty. Grid edits set them, and save, tab switches and combo changes reset
''' them. While mblnInitialize is InitializeStart, during load or a tab switch, the combo handler
''' ignores the selection events that filling the controls raises.
''' </summary>
Public Class M_GroupAccess
    Private pclsGroupAccess As [clsGroupAccess] = New clsGroupAccess
    ''' <summary>
    ''' Holds the group whose rights are shown. It is set from the group combo or from the first
    ''' cell of a summary grid row.
    ''' </summary>
    Dim sGroupID As String
    Private mblnDirty As [clsData].Modified
    ''' <summary>
    ''' Set to 1 by a grid cell change and reset to 0 on each combo change, save or tab switch. It
    ''' is the value the combo handler passes to gf_CloseForm.
    ''' </summary>
    Dim DeleteDirty As Integer

    Private mblnInitialize As clsData.FormInitialize

    Private Sub M_GroupAccess_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        mblnInitialize = clsData.FormInitialize.InitializeStart


        mblnInitialize = clsData.FormInitialize.InitializeStart

        'set max length of textboxes according to datadictionary
        pclsGroupAccess.gf_SetMaxlength(Me, "M_GroupAccess", Nothing)

        With pclsGroupAccess
            .gf_IntializeForm(Me)
        End With

        ' From here on, combo selection changes are handled as user actions.
        mblnInitialize = clsData.FormInitialize.InitializeEnd

        DeleteToolStripButton.Enabled = False

        mblnDirty = clsData.Modified.Clean
    End Sub
    Private Sub DataTextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmbGroup.SelectedIndexChanged, CmbMenu.SelectedIndexChanged
        ' Skips the SelectedIndexChanged events that are raised while controls are being filled.
        If mblnInitialize <> clsData.FormInitialize.InitializeStart Then
            If sender.Equals(CmbGroup) Or sender.Equals(CmbMenu) Then
                ' A Yes answer saves under the group still held in sGroupID and does not load the
                ' new selection.
                If clsData.gf_CloseForm(DeleteDirty) = Windows.Forms.DialogResult.Yes Then
                    ToolBar_Click(SaveToolStripButton, e)
                    mblnDirty = clsData.Modified.Clean
                Else
                    ' While a combo is still being bound, SelectedValue can be the DataRowView row
                    ' itself rather than its value member. Retrieval therefore waits until both
                    ' combos hold real values.
                    If CmbGroup.SelectedValue.ToString.Equals("System.Data.DataRowView") = False Then
                        If CmbMenu.SelectedValue.ToString.Equals("System.Data.DataRowView") = False Then
                            sGroupID = CmbGroup.SelectedValue
                            With pclsGroupAccess
                                .gf_RetrieveRecord(Me, (CmbGroup.SelectedValue))
                            End With
                        End If
                    End If
                End If
            End If
            mblnDirty = clsData.Modified.Clean

        End If
        ' Runs even while initializing, so every selection event discards the pending-edit marker.
        DeleteDirty = 0
    End Sub
    Private Sub ToolBar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SaveToolStripButton.Click, _
                                                                                           NewToolStripButton.Click, _
                                                                                           DeleteToolStripButton.Click, _
                                                                                           CloseToolStripButton.Click
        Dim iResponse As Integer


        ' Dispatches on the control's Name, so other handlers can call this method directly with a
        ' button as the sender.
        Select Case sender.name
            Case "SaveToolStripButton"
                ' Saving is refused on the summary tab and while the button is disabled.
                If tabGroupAccess.SelectedIndex = 0 Then
                    Exit Sub
                End If
                If SaveToolStripButton.Enabled = False Then
                    Exit Sub
                End If
                If pclsGroupAccess.gf_Validate(Me) Then

                    ' Saved under the group whose rights the grid shows; when the group combo has
                    ' just changed, that is still the previous group.
                    pclsGroupAccess.gf_SaveRecord(Me, sGroupID)
                    DeleteDirty = 0
                    ' Selecting the summary tab next also runs tabGroupAccess_Selected case 0,
                    ' which initializes and clears the form again.
                    pclsGroupAccess.gf_IntializeForm(Me)
                    pclsGroupAccess.gf_ClearForm(Me)
                    mblnDirty = [clsData].Modified.Clean
                    tabGroupAccess.SelectTab("tabpSummary")

                End If

            Case "NewToolStripButton"
                pclsGroupAccess.gf_ClearForm(Me)
                tabGroupAccess.SelectTab("tabpNewGroupAccess")
                mblnDirty = clsData.Modified.Clean

            Case "DeleteToolStripButton"
            Case "CloseToolStripButton"
                iResponse = clsData.gf_CloseForm(Me, mblnDirty)

                If iResponse = Windows.Forms.DialogResult.Yes Then

                    ToolBar_Click(SaveToolStripButton, e)
                    ' If the save left the form dirty, for example because validation failed, the
                    ' form stays open.
                    If mblnDirty <> clsData.Modified.Clean Then Exit Sub

                    ToolBar_Click(CloseToolStripButton, e)
                End If
        End Select
    End Sub
    Private Sub tabGroupAccess_Selected(ByVal sender As Object, ByVal e As System.Windows.Forms.TabControlEventArgs) Handles tabGroupAccess.Selected
        ' Guards the combo handler while this switch refills the controls.
        mblnInitialize = clsData.FormInitialize.InitializeStart

        Select Case tabGroupAccess.SelectedIndex
            Case 0
                DeleteDirty = 0
                pclsGroupAccess.gf_IntializeForm(Me)
                pclsGroupAccess.gf_ClearForm(Me)
                mblnDirty = clsData.Modified.Clean
                DeleteToolStripButton.Enabled = False
            ' The edit tab reloads whatever group the combo currently shows.
            Case 1
                DeleteToolStripButton.Enabled = False
                sGroupID = CmbGroup.SelectedValue
                pclsGroupAccess.gf_RetrieveRecord(Me, (CmbGroup.SelectedValue))
                mblnDirty = clsData.Modified.Clean
                DeleteDirty = 0
        End Select
        mblnInitialize = clsData.FormInitialize.InitializeEnd

    End Sub

    Private Sub dgGroupAccess_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgGroupAccess.CellDoubleClick
        ' A double-click on an empty grid does nothing.
        If dgGroupAccess.RowCount <= 0 Then
            Exit Sub
        End If
        ' The first cell of the current row is taken as the group id. When the tab actually
        ' changes, the Selected handler's case 1 then reloads from CmbGroup's value.
        sGroupID = dgGroupAccess.CurrentRow.Cells.Item(0).Value
        pclsGroupAccess.gf_RetrieveRecord(Me, sGroupID)
        tabGroupAccess.SelectTab("tabpNewGroupAccess")
        mblnDirty = clsData.Modified.Clean
    End Sub
    Private Sub ChkSelectAll_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ChkSelectAll.CheckedChanged
        ' Each assignment raises CellValueChanged, so ticking or clearing all four cells in every
        ' row can mark the form dirty.
        If ChkSelectAll.Checked Then
            For intCtr As Integer = 0 To dgSubMenu.Rows.Count - 1
                dgSubMenu.Rows(intCtr).Cells(5).Value = True
                dgSubMenu.Rows(intCtr).Cells(6).Value = True
                dgSubMenu.Rows(intCtr).Cells(7).Value = True
                dgSubMenu.Rows(intCtr).Cells(8).Value = True

            Next
        Else
            For intCtr As Integer = 0 To dgSubMenu.Rows.Count - 1
                dgSubMenu.Rows(intCtr).Cells(5).Value = False
                dgSubMenu.Rows(intCtr).Cells(6).Value = False
                dgSubMenu.Rows(intCtr).Cells(7).Value = False
                dgSubMenu.Rows(intCtr).Cells(8).Value = False

            Next

        End If


    End Sub
    Private Sub dgSubMenu_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgSubMenu.CellValueChanged

        ' The test is true unless all four named columns are selected together. For example, with
        ' only GACheckNew selected, GACheckSave is False, so both flags are set.
        If dgSubMenu.Columns("GACheckNew").Selected = False _
            Or dgSubMenu.Columns("GACheckSave").Selected = False _
            Or dgSubMenu.Columns("GACheckDelete").Selected = False _
            Or dgSubMenu.Columns("GACheckView").Selected = False Then
            DeleteDirty = 1
            mblnDirty = [clsData].Modified.Dirty
        End If

    End Sub
    Private Sub tabpNewGroupAccess_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles tabpNewGroupAccess.Leave
        ' No prompt is shown when the tab is left because Close is being pressed.
        If CloseToolStripButton.Pressed = False Then
            Dim iResponse As Integer
            ' Leaving the edit tab offers a save, and the dirty flag is cleared whatever the
            ' answer.
            iResponse = clsData.gf_CloseForm(mblnDirty)
            If iResponse = System.Windows.Forms.DialogResult.Yes Then
                ToolBar_Click(SaveToolStripButton, e)
            End If
            mblnDirty = clsData.Modified.Clean
        End If
    End Sub
End Class
