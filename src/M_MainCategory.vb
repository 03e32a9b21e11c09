''' <summary>
''' A Windows Forms screen for maintaining main category records, with a summary tab (index 0)
''' holding the grid and an edit tab. Double-clicking the grid loads a record into the edit tab and
''' remembers its ID. The toolbar buttons create, save, delete or close, and each passes the data
''' work to one shared clsMainCategory helper. mblnDirty tracks unsaved edits: text changes set it,
''' and every load, save, delete, clear and tab switch resets it, so the close and leave prompts can
''' depend on it.
''' </summary>
Public Class M_MainCategory

    ''' <summary>
    ''' One helper instance serves every handler, and each call passes Me so the helper can read or
    ''' fill the form's controls.
    ''' </summary>
    Private pclsMainCategory As New clsMainCategory

    ''' <summary>
    ''' The ID of the record being edited is empty after New or on return to the summary tab, and is
    ''' filled from the grid on double-click.
    ''' </summary>
    Private sCategoryID As String
    Private mblnDirty As clsData.Modified
    ''' <summary>
    ''' This flag goes to gf_DeleteInfo: it is 1 only after a record was retrieved, and 0 after New
    ''' or a return to the summary tab.
    ''' </summary>
    Private DeleteDirty As Integer

    Private Sub M_MainCategory_Load(ByVal sender As System.Object, _
                                    ByVal e As System.EventArgs) _
                                    Handles MyBase.Load
        '---------------------------------------------------
        'Purpose: To intialize the form
        '---------------------------------------------------
        Call pclsMainCategory.gf_SetMaxlength(Me, "M_MainCategory", Nothing)
        Call pclsMainCategory.gf_IntializeForm(Me)
        ' The flag is reset after initialization so that control filling during setup doesn't
        ' leave the form marked as changed.
        mblnDirty = clsData.Modified.Clean
    End Sub

    Private Sub ToolBar_Click(ByVal sender As System.Object, _
                                   ByVal e As System.EventArgs) _
                                   Handles NewToolStripButton.Click, _
                                            SaveToolStripButton.Click, _
                                            DeleteToolStripButton.Click, _
                                            CloseToolStripButton.Click
        '---------------------------------------------------
        'Purpose: To save/add/delete/update the information.
        '---------------------------------------------------
        Select Case sender.name
            Case "SaveToolStripButton"
                ' No record is being edited on the summary tab, so Save does nothing there.
                If tabMainCategory.SelectedIndex = 0 OrElse SaveToolStripButton.Enabled = False Then
                    Exit Sub
                End If
                If Not pclsMainCategory.gf_Validate(Me, sCategoryID) Then
                    Exit Sub
                Else
                    'initialize the form
                    Call pclsMainCategory.gf_SaveRecord(Me, sCategoryID)
                    Call pclsMainCategory.gf_IntializeForm(Me)
                    Call pclsMainCategory.gf_ClearForm(Me)
                    mblnDirty = clsData.Modified.Clean
                    ' Selecting the summary tab also raises tabMainCategory_Selected, which runs
                    ' its index 0 branch and clears sCategoryID.
                    tabMainCategory.SelectTab("tabpSummary")
                End If
            Case "NewToolStripButton"
                ' Clearing the ID and DeleteDirty detaches the form from any previously retrieved
                ' record before the edit tab is shown.
                sCategoryID = ""
                DeleteDirty = 0
                Call pclsMainCategory.gf_ClearForm(Me)
                tabMainCategory.SelectTab("tabpMainCat")
                mblnDirty = clsData.Modified.Clean
            Case "DeleteToolStripButton"
                If tabMainCategory.SelectedIndex = 0 Then
                    Exit Sub
                End If
                ' Deletion runs only on a Yes answer.
                If clsData.gf_DeleteInfo(DeleteDirty, False) = System.Windows.Forms.DialogResult.Yes Then
                    Call pclsMainCategory.gf_DeleteRecord(sCategoryID)
                    Call pclsMainCategory.gf_IntializeForm(Me)
                    Call pclsMainCategory.gf_ClearForm(Me)
                    mblnDirty = clsData.Modified.Clean
                    tabMainCategory.SelectTab("tabpSummary")
                End If
            Case "CloseToolStripButton"
                If clsData.gf_CloseForm(Me, mblnDirty) = System.Windows.Forms.DialogResult.Yes Then
                    ' Save returns without saving on the summary tab, when Save is disabled, or
                    ' when validation fails. The form closes only when the save left the flag clean.
                    Call ToolBar_Click(SaveToolStripButton, e)
                    If mblnDirty <> clsData.Modified.Clean Then
                        Exit Sub
                    End If
                    mblnDirty = clsData.Modified.Clean 'make it unchanged so as not to ask the closing question twice
                    ' This re-enters the handler through the Close branch, now with a clean flag.
                    Call ToolBar_Click(CloseToolStripButton, e)
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Only the description box marks the form dirty.
    ''' </summary>
    Private Sub DataTextChanged(ByVal sender As System.Object, _
                                ByVal e As System.EventArgs) _
                                Handles txtItemDescription.TextChanged
        '---------------------------------------------------
        'Purpose: To watch the changes made to the entries.
        '---------------------------------------------------
        mblnDirty = clsData.Modified.Dirty
    End Sub

    Private Sub dgIndustrialBuilding_DoubleClick(ByVal sender As System.Object, _
                                              ByVal e As System.EventArgs) _
                                              Handles dgMainCategory.DoubleClick
        '---------------------------------------------------
        'Purpose: To  retrieve information.
        '---------------------------------------------------
        If dgMainCategory.RowCount <= 0 Then
            Exit Sub
        End If
        ' The first cell of the current row is taken as the category ID. An empty grid was
        ' rejected above.
        sCategoryID = dgMainCategory.CurrentRow.Cells(0).Value
        Call pclsMainCategory.gf_RetrieveRecord(Me, sCategoryID)
        tabMainCategory.SelectTab("tabpMainCat")
        DeleteDirty = 1
        ' The flag is reset after retrieval because filling the description box raises TextChanged
        ' and would mark an unedited record as dirty.
        mblnDirty = clsData.Modified.Clean
    End Sub

    Private Sub tabMainCategory_Selected(ByVal sender As System.Object, _
                                         ByVal e As System.Windows.Forms.TabControlEventArgs) _
                                         Handles tabMainCategory.Selected
        '---------------------------------------------------
        'Purpose: To refresh the page when select a new tab
        '---------------------------------------------------

        Select Case tabMainCategory.SelectedIndex
            ' Returning to the summary tab discards the edit state entirely: the controls are
            ' cleared, the ID is emptied and deletion is marked as having no loaded record.
            Case 0
                Call pclsMainCategory.gf_IntializeForm(Me)
                Call pclsMainCategory.gf_ClearForm(Me)
                DeleteDirty = 0
                mblnDirty = clsData.Modified.Clean 'make it unchanged so as not to ask the closing question twice
                sCategoryID = ""
            Case 1
                mblnDirty = clsData.Modified.Clean
        End Select
    End Sub

    Private Sub tabpMainCat_Leave(ByVal sender As System.Object, _
                                  ByVal e As System.EventArgs) _
                                  Handles tabpMainCat.Leave
        '---------------------------------------------------
        'Purpose: To ask if the users want to save the data 
        '         before leaving the form
        '---------------------------------------------------
        If CloseToolStripButton.Pressed = True Then Exit Sub
        ' Leaving the edit tab offers a save. A Yes answer goes through the normal Save path,
        ' including its validation.
        If clsData.gf_CloseForm(mblnDirty) = Windows.Forms.DialogResult.Yes Then
            Call ToolBar_Click(SaveToolStripButton, e)
        End If
    End Sub
End Class
