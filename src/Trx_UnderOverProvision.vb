' Edits under/over provision records in a two-tab form: tab index 0 is a summary grid and index 1
' is the entry page, and a clsUnderOverProvision instance created with the form does the data
' work. One toolbar handler dispatches on the sender's name. mblnDirty tracks unsaved edits: text
' changes set it Dirty, and loading, saving, deleting, retrieving or switching tabs resets it to
' Clean. Double-clicking a grid row copies its year and period into sFYear and sFPeriod and opens
' that record on the entry tab.
Imports FMerge.Utility
Imports System.Windows.Forms
Imports FMergeWizard

Public Class Trx_UnderOverProvision
    Private pclsUnderOverProvision As clsUnderOverProvision = New clsUnderOverProvision()
    Private sFYear As String
    Private sFPeriod As String
    ''' <summary>
    ''' Only DataTextChanged sets this to Dirty; the close prompts read it to decide whether to
    ''' offer a save.
    ''' </summary>
    Private mblnDirty As clsData.Modified
    ''' <summary>
    ''' Set to 1 while the entry tab holds a record and to 0 when the summary tab is shown.
    ''' </summary>
    Private DeleteDirty As Integer
    Private mblnInitialize As clsData.FormInitialize


    Private Sub Trx_ProfitLossBeforeTax_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        mblnInitialize = clsData.FormInitialize.InitializeStart
        mblnInitialize = clsData.FormInitialize.InitializeStart
        Call pclsUnderOverProvision.gf_SetMaxlength(Me, "Trx_GeneralValue", Nothing)
        Call pclsUnderOverProvision.gf_IntializeForm(Me)
        mblnInitialize = clsData.FormInitialize.InitializeEnd
        ' Reset to Clean last, so that any TextChanged raised while the form is being filled does
        ' not count as an edit.
        mblnDirty = clsData.Modified.Clean
    End Sub

    Private Sub ToolBar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SaveToolStripButton.Click, CloseToolStripButton.Click, NewToolStripButton.Click, DeleteToolStripButton.Click

        Dim strDelChk As String
        ' Late-bound lookup of the control's Name, so each Case string must match a button name
        ' exactly.
        Select Case sender.name
            Case "SaveToolStripButton"

                ' Saving is ignored on the summary tab; only the entry tab holds editable data.
                If tabUnderOver.SelectedIndex = 0 Then
                    Exit Sub
                End If
                If SaveToolStripButton.Enabled = False Then Exit Sub

                If pclsUnderOverProvision.gf_Validate(Me) Then
                    Call pclsUnderOverProvision.gf_SaveRecord(Me, cmbYear.SelectedValue)
                    Call pclsUnderOverProvision.gf_IntializeForm(Me)

                    Call pclsUnderOverProvision.gf_ClearForm(Me)
                    mblnDirty = clsData.Modified.Clean
                    ' Showing the summary tab raises Selected, which initializes and clears the
                    ' form again.
                    tabUnderOver.SelectTab("tabpSummary")

                End If
            Case "NewToolStripButton"
                sFYear = ""
                sFPeriod = ""
                Call pclsUnderOverProvision.gf_ClearForm(Me)
                ' Reloads using the current combo selections rather than a grid row, with an empty
                ' third argument.
                Call pclsUnderOverProvision.gf_RetrieveRecord(Me, cmbYear.SelectedValue, cmbPeriod.SelectedValue, "")
                tabUnderOver.SelectTab("tabpNewUnderOver")
                mblnDirty = clsData.Modified.Clean
            Case "DeleteToolStripButton"
                If tabUnderOver.SelectedIndex = 0 Then
                    Exit Sub
                End If
                strDelChk = pclsUnderOverProvision.gf_CheckRow(Me, cmbYear.SelectedValue, cmbPeriod.SelectedValue)
                ' The check result comes back as text; "0" means there is no matching row, so the
                ' user is told and nothing is deleted.
                If CDbl(strDelChk) = 0 Then
                    Call clsData.gf_CheckInfo(clsData.Modified.Dirty)
                    Exit Sub
                End If
                If clsData.gf_DeleteInfo(clsData.Modified.Dirty, False) = DialogResult.Yes Then
                    Call pclsUnderOverProvision.gf_DeleteRecord(Me)
                    Call pclsUnderOverProvision.gf_IntializeForm(Me)

                    Call pclsUnderOverProvision.gf_ClearForm(Me)
                    mblnDirty = clsData.Modified.Clean
                    tabUnderOver.SelectTab("tabpSummary")
                End If
            Case "CloseToolStripButton"
                If clsData.gf_CloseForm(Me, mblnDirty) = DialogResult.Yes Then
                    ' Save runs first. A successful save marks the form Clean, so the second Close pass
                    ' hands Clean to gf_CloseForm.
                    Call ToolBar_Click(SaveToolStripButton, e)
                    ' A save skipped on the summary tab, or one that fails validation, leaves the
                    ' form Dirty, so the recursive close never runs and the form stays open.
                    If mblnDirty = clsData.Modified.Clean Then
                        Call ToolBar_Click(CloseToolStripButton, e)
                    End If
                End If
        End Select
    End Sub

    Private Sub DataTextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPLBeforeTax.TextChanged, txtDescription.TextChanged
        mblnDirty = clsData.Modified.Dirty
    End Sub

    Private Sub dgProfitLoss_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgProfitLoss.DoubleClick
        If dgProfitLoss.RowCount <= 0 Then Exit Sub
        ' Column 0 holds the year and column 1 the period; the cell values are converted
        ' implicitly to String.
        sFYear = dgProfitLoss.CurrentRow.Cells(0).Value
        sFPeriod = dgProfitLoss.CurrentRow.Cells(1).Value
        ' Selecting the tab raises Selected first, which retrieves by the combo values; the next
        ' line then loads the row that was clicked.
        tabUnderOver.SelectTab("tabpNewUnderOver")
        Call pclsUnderOverProvision.gf_RetrieveRecord(Me, sFYear, sFPeriod, "")
        DeleteDirty = 1
        mblnDirty = clsData.Modified.Clean
    End Sub

    Private Sub tabProfitLoss_Selected(ByVal sender As Object, ByVal e As System.Windows.Forms.TabControlEventArgs) Handles tabUnderOver.Selected, tabUnderOver.Selected
        mblnInitialize = clsData.FormInitialize.InitializeStart
        Select Case tabUnderOver.SelectedIndex
            Case 0
                Call pclsUnderOverProvision.gf_IntializeForm(Me)
                Call pclsUnderOverProvision.gf_ClearForm(Me)
                DeleteDirty = 0
                mblnDirty = clsData.Modified.Clean
            Case 1
                ' Retrieves by cmbYear and cmbPeriod, not by sFYear and sFPeriod.
                Call pclsUnderOverProvision.gf_RetrieveRecord(Me, cmbYear.SelectedValue, cmbPeriod.SelectedValue, "")
                DeleteDirty = 1
                mblnDirty = clsData.Modified.Clean
        End Select
        mblnInitialize = clsData.FormInitialize.InitializeEnd
    End Sub

    Private Sub tabpNewUnderOver_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles tabpNewUnderOver.Leave
        ' When closing from the toolbar, the close handler has already asked about saving.
        If CloseToolStripButton.Pressed Then Exit Sub
        If clsData.gf_CloseForm(mblnDirty) = DialogResult.Yes Then
            Call ToolBar_Click(SaveToolStripButton, e)
        End If
        ' Cleared whichever answer was given, so leaving the tab never prompts twice for the same
        ' edits.
        mblnDirty = clsData.Modified.Clean
    End Sub
End Class
