' A Windows form for browsing and editing group relief records on two tabs: a summary grid at
' index 0 and an edit tab. Double-clicking a grid row stores the row's key and year and opens the
' edit tab, where the record is loaded; the toolbar saves, clears, deletes or closes through the
' clsGroupRelief helper. Every handler shares a dirty flag set by input change events, the record
' key in Code and a DeleteDirty marker. A successful save or delete reinitializes and clears the
' form, then returns to the summary tab, which resets that shared state.
Imports FMergeControl
Imports FMergeWorkFlow
Imports FMergeUtilities.clsUtilities
Imports FMergeReport.clsReport


Public Class Trx_GroupRelief
    Private sFYear As String
    Private sFPeriod As String
    ''' <summary>
    ''' Key of the record on the edit tab; 0 after New or a return to the summary tab, and passed
    ''' as-is to the retrieve, save and delete calls.
    ''' </summary>
    Private Code As Integer
    Dim pclsGroupRelief As New clsGroupRelief
    Dim mblnDirty As clsData.Modified
    ' Added retrieve record on tab 
    Dim DeleteDirty As Integer
    Private mblnInitialize As clsData.FormInitialize

    Private Sub Trx_GroupRelief_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        mblnInitialize = clsData.FormInitialize.InitializeStart
        mblnInitialize = clsData.FormInitialize.InitializeStart
        ' Field lengths are applied before gf_IntializeForm prepares the controls.
        pclsGroupRelief.gf_SetMaxlength(Me, "Trx_GroupRelief", Nothing)
        pclsGroupRelief.gf_IntializeForm(Me)
        mblnInitialize = clsData.FormInitialize.InitializeEnd
        ' Make form as not isDirty
        mblnDirty = clsData.Modified.Clean
    End Sub
    ''' <summary>
    ''' Programmatic loads also fire these events, which is why every load or clear below explicitly
    ''' sets the flag back to Clean afterwards.
    ''' </summary>
    Private Sub DataTextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbYear.SelectedIndexChanged, _
                                                                                            cmbType.SelectedIndexChanged, _
                                                                                           txtAmount.TextChanged, _
                                                                                           txtCompany.TextChanged
        mblnDirty = clsData.Modified.Dirty
    End Sub

    Private Sub dgGroupRelief_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgGroupRelief.CellDoubleClick
        If Me.dgGroupRelief.RowCount > 0 Then
            ' Column 0 must hold the record key and column 2 the year, so the grid's column order
            ' is relied on here.
            Code = Me.dgGroupRelief.CurrentRow.Cells(0).Value
            ' Year 
            Me.sFYear = dgGroupRelief.CurrentRow.Cells(2).Value
            ' Code has to be set first: switching to the edit tab fires tabGroupRelief_Selected,
            ' which retrieves by Code.
            Me.tabGroupRelief.SelectTab("tabpNewGroupRelief")
            pclsGroupRelief.gf_RetrieveRecord(Me, Code)
            DeleteDirty = 1
            ' load  will set the Modified falg to true so explicitely setting the Modified to 0 after loading 
            mblnDirty = clsData.Modified.Clean
        End If
    End Sub

    Private Sub ToolBar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles NewToolStripButton.Click, _
                                                                                    CloseToolStripButton.Click, _
                                                                                    SaveToolStripButton.Click, _
                                                                                    DeleteToolStripButton.Click
        Select Case sender.name
            Case "SaveToolStripButton"

                ' Save is ignored on the summary tab.
                If tabGroupRelief.SelectedIndex = 0 Then
                    Exit Sub
                End If
                '' Save Button should be disabled on Group Relief Summary TAB
                If SaveToolStripButton.Enabled = False Then
                    Exit Sub
                End If
                ' Validates for Mandatory and Key Field Duplication
                If pclsGroupRelief.gf_Validate(Me) Then
                    ' Save Business logic
                    pclsGroupRelief.gf_SaveRecord(Me, Code)
                    ' User will get only fields which have been enabled for a selected year/period if there are no active fiscal year/ year/period has no data
                    pclsGroupRelief.gf_IntializeForm(Me)
                    pclsGroupRelief.gf_ClearForm(Me)
                    mblnDirty = clsData.Modified.Clean
                    tabGroupRelief.SelectTab("tabpSummary")
                End If
            Case "NewToolStripButton"
                ' Clearing the key makes the next save receive 0 instead of the last opened
                ' record's key.
                Code = 0
                sFYear = ""
                sFPeriod = ""
                pclsGroupRelief.gf_ClearForm(Me)
                pclsGroupRelief.gf_IntializeForm(Me)
                tabGroupRelief.SelectTab("tabpNewGroupRelief")
                mblnDirty = clsData.Modified.Clean
            Case "DeleteToolStripButton"
                If tabGroupRelief.SelectedIndex = 0 Then
                    Exit Sub
                End If
                ' The delete runs only when the confirmation returns Yes, using the year currently
                ' selected in cmbYear.
                If clsData.gf_DeleteInfo(DeleteDirty, False) = Windows.Forms.DialogResult.Yes Then
                    pclsGroupRelief.gf_DeleteRecord(Me, cmbYear.SelectedValue, Code)
                    ' User will get only fields which have been enabled for a selected year/period if there are no active fiscal year/ year/period has no data
                    pclsGroupRelief.gf_IntializeForm(Me)
                    pclsGroupRelief.gf_ClearForm(Me)
                    mblnDirty = clsData.Modified.Clean
                    tabGroupRelief.SelectTab("tabpSummary")
                End If
            Case "CloseToolStripButton"
                ' When the user chooses Yes, the save branch runs first; if validation fails
                ' there, the flag is still not Clean and closing stops so the edits are kept.
                If clsData.gf_CloseForm(Me, mblnDirty) = Windows.Forms.DialogResult.Yes Then
                    Call ToolBar_Click(SaveToolStripButton, e)
                    If mblnDirty <> clsData.Modified.Clean Then Exit Sub
                    ' Reached only after a clean save, so this rerun of the close branch passes a
                    ' Clean flag to gf_CloseForm.
                    Call ToolBar_Click(CloseToolStripButton, e)
                End If
        End Select
    End Sub

    Private Sub tabGroupRelief_Selected(ByVal sender As Object, ByVal e As System.Windows.Forms.TabControlEventArgs) Handles tabGroupRelief.Selected
        mblnInitialize = clsData.FormInitialize.InitializeStart
        ' Index 0 wipes the edit state so the next New or row open starts fresh; index 1 reloads
        ' by Code.
        Select Case tabGroupRelief.SelectedIndex
            Case 0
                pclsGroupRelief.gf_IntializeForm(Me)
                pclsGroupRelief.gf_ClearForm(Me)
                DeleteDirty = 0
                mblnDirty = clsData.Modified.Clean
                Code = 0
                sFYear = ""
                sFPeriod = ""
            Case 1
                pclsGroupRelief.gf_RetrieveRecord(Me, Code)
                mblnDirty = clsData.Modified.Clean
        End Select
        mblnInitialize = clsData.FormInitialize.InitializeEnd
    End Sub

    ''' <summary>
    ''' Validation runs again once the amount field loses focus; its result is not used here.
    ''' </summary>
    Private Sub txtAmount_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAmount.Validated
        pclsGroupRelief.gf_Validate(Me)
    End Sub

    Private Sub tabpNewGroupRelief_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles tabpNewGroupRelief.Leave
        ' Leaving the edit tab offers to save unless the Close button is pressed, because the
        ' close branch asks on its own.
        If Me.CloseToolStripButton.Pressed = False Then
            If clsData.gf_CloseForm(mblnDirty) = Windows.Forms.DialogResult.Yes Then
                ToolBar_Click(SaveToolStripButton, e)
            End If
            ' Reset whatever the answer, so the same unsaved change is not asked about again.
            mblnDirty = clsData.Modified.Clean
        End If
    End Sub
End Class
