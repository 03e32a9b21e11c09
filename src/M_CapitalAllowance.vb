''' <summary>
''' Maintains capital allowance classes on a form with a summary tab (index 0), which lists records
''' in a grid, and a detail tab (index 1), which edits one record. Loading, saving, deleting and
''' clearing all go through the shared clsCapitalAllowance instance. The form tracks three things:
''' the current class ID, a dirty flag that edits to the three text boxes set, and a DeleteDirty
''' marker that opening a grid row sets. Returning to the summary tab resets all three. Leaving the
''' detail tab or closing the form offers to save through the toolbar's Save path.
''' </summary>
Public Class M_CapitalAllowance

    Private pclsCapitalAllowance As New clsCapitalAllowance

    ''' <summary>
    ''' Class of the loaded record, read from the grid's ClassID column; empty for a new one.
    ''' </summary>
    Private sClassID As String
    ''' <summary>
    ''' Reset to Clean after set-up, save, delete, New, grid retrieval and each tab change; only
    ''' DataTextChanged sets it to Dirty.
    ''' </summary>
    Private mblnDirty As clsData.Modified
    Private DeleteDirty As Integer

    Private Sub M_CapitalAllowance_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call pclsCapitalAllowance.gf_SetMaxlength(Me, "M_RateOfCapitalAllowance", Nothing)
        Call pclsCapitalAllowance.gf_IntializeForm(Me)
        ' Reset after set-up so that text changes made while initializing do not count as edits.
        mblnDirty = clsData.Modified.Clean
    End Sub

    Private Sub ToolBar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NewToolStripButton.Click, _
                                                                                                   SaveToolStripButton.Click, _
                                                                                                   DeleteToolStripButton.Click, _
                                                                                                   CloseToolStripButton.Click
        Select Case sender.name
            Case "SaveToolStripButton"
                ' The Enabled check matters because the Close case calls this handler directly,
                ' which bypasses a disabled button.
                If tabCapitalAllowance.SelectedIndex = 0 OrElse SaveToolStripButton.Enabled = False Then
                    Exit Sub
                End If
                If pclsCapitalAllowance.gf_Validate(Me) Then
                    ' sClassID is empty after New or after showing the summary tab, and holds the
                    ' grid's ClassID after a double-click.
                    Call pclsCapitalAllowance.gf_SaveRecord(Me, sClassID)
                    Call pclsCapitalAllowance.gf_IntializeForm(Me)
                    Call pclsCapitalAllowance.gf_ClearForm(Me)
                    ' The flag becomes Clean only when validation passes, and the Close case reads
                    ' it to tell whether the save went through.
                    mblnDirty = clsData.Modified.Clean
                    tabCapitalAllowance.SelectTab("tabpSummary")
                End If
            Case "NewToolStripButton"
                ' Clearing the ID and marker stops a later Save or Delete from acting on the
                ' previously opened record.
                sClassID = ""
                DeleteDirty = 0
                Call pclsCapitalAllowance.gf_ClearForm(Me)
                tabCapitalAllowance.SelectTab("tabpCapitalAllowance")
                mblnDirty = clsData.Modified.Clean
            Case "DeleteToolStripButton"
                If tabCapitalAllowance.SelectedIndex = 0 Then
                    Exit Sub
                End If
                ' DeleteDirty is 1 only while a record retrieved from the grid is shown.
                If clsData.gf_DeleteInfo(DeleteDirty, False) = System.Windows.Forms.DialogResult.Yes Then
                    Call pclsCapitalAllowance.gf_DeleteRecord(sClassID)
                    Call pclsCapitalAllowance.gf_IntializeForm(Me)
                    Call pclsCapitalAllowance.gf_ClearForm(Me)
                    mblnDirty = clsData.Modified.Clean
                    tabCapitalAllowance.SelectTab("tabpSummary")
                End If
            Case "CloseToolStripButton"
                If clsData.gf_CloseForm(Me, mblnDirty) = System.Windows.Forms.DialogResult.Yes Then
                    Call ToolBar_Click(SaveToolStripButton, e)
                    ' A failed or skipped save leaves the flag Dirty, so the form stays open.
                    If mblnDirty <> clsData.Modified.Clean Then Exit Sub
                    Call ToolBar_Click(CloseToolStripButton, e)
                End If
        End Select
    End Sub

    Private Sub DataTextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNameOfClass.TextChanged, txtIARate.TextChanged, txtAARate.TextChanged
        mblnDirty = clsData.Modified.Dirty
    End Sub

    Private Sub dgCapitalAllowance_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dgCapitalAllowance.DoubleClick
        ' An empty grid has no row to read, so nothing is loaded.
        If dgCapitalAllowance.RowCount <= 0 Then
            Exit Sub
        End If
        sClassID = CStr(dgCapitalAllowance.CurrentRow.Cells("ClassID").Value)
        Call pclsCapitalAllowance.gf_RetrieveRecord(Me, sClassID)
        tabCapitalAllowance.SelectTab("tabpCapitalAllowance")
        DeleteDirty = 1
        ' Cleared after retrieval because filling the text boxes raises DataTextChanged.
        mblnDirty = clsData.Modified.Clean
    End Sub

    Private Sub tabCapitalAllowance_Selected(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TabControlEventArgs) Handles tabCapitalAllowance.Selected
        Select Case tabCapitalAllowance.SelectedIndex
            Case 0
                ' Showing the summary tab discards the detail state, including any unsaved edits.
                Call pclsCapitalAllowance.gf_IntializeForm(Me)
                Call pclsCapitalAllowance.gf_ClearForm(Me)
                DeleteDirty = 0
                mblnDirty = clsData.Modified.Clean
                sClassID = ""
            Case 1
                mblnDirty = clsData.Modified.Clean
        End Select
    End Sub

    Private Sub tabpCapitalAllowance_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tabpCapitalAllowance.Leave
        ' Close asks its own question.
        If CloseToolStripButton.Pressed = True Then Exit Sub
        ' The flag is cleared whatever the answer, so declining drops the edits from tracking.
        If clsData.gf_CloseForm(mblnDirty) = System.Windows.Forms.DialogResult.Yes Then
            Call ToolBar_Click(SaveToolStripButton, e)
        End If
        mblnDirty = clsData.Modified.Clean
    End Sub
End Class
