''' <summary>
''' Windows form for entering and editing non-deductible expense records, each keyed by account
''' code, fiscal year and period. Database access, validation and control setup are handed to the
''' pclsNonDeductibleExpensesPD helper. Tab index 0 is a summary grid, and double-clicking a row
''' loads that record into the detail tab at index 1. Form fields carry the current account code,
''' year and period between handlers, while mblnDirty tracks unsaved edits and mblnInitialize stops
''' record lookups while controls are filled by code. Toolbar buttons drive save, new, delete and
''' close, and close can save first.
''' </summary>
Public Class Trx_NonDeductibleExpensesPD
    Dim sFYear, sFPeriod As String
    Dim AccCode As Integer
    Dim pclsNonDeductibleExpensesPD As New clsNonDeductibleExpensesPD
    Dim mblnDirty As clsData.Modified
    Dim DeleteDirty As Integer
    Dim mblnInitialize As clsData.FormInitialize
    Private Sub Trx_NonDeductibleExpensesPD_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        mblnInitialize = clsData.FormInitialize.InitializeStart
        mblnInitialize = clsData.FormInitialize.InitializeStart
        'IdentityCol=AccCode, DelimitedFields = FYear, FPeriod
        'NonIdentityCols=Amount1,Amount2,AggregateIncome(int)
        'SELECT String should Contains JOINs to all related Tables
        pclsNonDeductibleExpensesPD.gf_SetMaxlength(Me, " ", "SELECT * From Trx_NonDeductableExpensesPD INNER JOIN M_AccCode ON Trx_NonDeductableExpensesPD.AccCode =M_AccCode.AccCode WHERE 1=2")
        'Initialize Combobox
        pclsNonDeductibleExpensesPD.gf_IntializeForm(Me)
        ' Initialization ends only after the helper has filled the controls, so the lookups in
        ' DataTextChanged react to user changes only.
        mblnInitialize = clsData.FormInitialize.InitializeEnd
        ' mblnDirty state : Clean,Dirty,""  ==> No need to check for closing the form 
        mblnDirty = clsData.Modified.Clean
    End Sub
    Private Sub DataTextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtAmount1.TextChanged, txtAmount2.TextChanged, cmbItemDesc.TextChanged, cmbItemDesc.SelectedIndexChanged, cmbPeriod.SelectedIndexChanged, cmbYear.SelectedIndexChanged
        ' While initialization is in progress, combo changes fired by code skip the lookup.
        ' Otherwise a period or item change resolves the account code and reloads the matching
        ' record.
        If mblnInitialize <> clsData.FormInitialize.InitializeStart Then
            If sender.Equals(cmbPeriod) Or sender.Equals(cmbItemDesc) Then
                AccCode = pclsNonDeductibleExpensesPD.gf_CheckAccCodeChanged(Me)
                pclsNonDeductibleExpensesPD.gf_RetrieveRecord(Me, AccCode, cmbPeriod.SelectedValue, "")
            End If
        End If

        ' Every handled change marks the form Dirty, even during initialization, which is why
        ' handlers that fill controls reset mblnDirty to Clean afterwards.
        mblnDirty = clsData.Modified.Dirty
    End Sub
    Private Sub dgNonDeductibleExpenses_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgNonDeductibleExpenses.CellDoubleClick
        If dgNonDeductibleExpenses.RowCount <= 0 Then
            Exit Sub
        End If
        ' Selecting the detail tab raises the Selected handler, which loads the next-period record
        ' first; the lines below then load the clicked row over it.
        tabNonDeductibleExpensesPD.SelectTab("tabpNonDeductibleExpenses")
        ' Cells are read by position, so the grid must keep the account code at index 4, the year
        ' at 2 and the period at 3.
        AccCode = dgNonDeductibleExpenses.CurrentRow.Cells(4).Value
        sFYear = dgNonDeductibleExpenses.CurrentRow.Cells(2).Value
        sFPeriod = dgNonDeductibleExpenses.CurrentRow.Cells(3).Value
        pclsNonDeductibleExpensesPD.gf_RetrieveRecord(Me, AccCode, sFPeriod, "")
        DeleteDirty = 1
        ' Loading the record raises DataTextChanged and marks the form Dirty, so the freshly
        ' loaded record is reset to Clean here.
        mblnDirty = clsData.Modified.Clean
    End Sub
    Private Sub chkAggregateIncome_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAggregateIncome.CheckedChanged
        ' The copy happens only when the box changes state; later edits to Amount1 are not carried
        ' into Amount2.
        If chkAggregateIncome.Checked Then
            txtAmount2.Text = txtAmount1.Text
        Else
            txtAmount2.Text = ""
        End If
    End Sub
    Private Sub ToolBar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveToolStripButton.Click, NewToolStripButton.Click, DeleteToolStripButton.Click, CloseToolStripButton.Click
        Dim strAccCode As String
        Select Case sender.name
            Case "SaveToolStripButton"
                ' Save does nothing while the summary tab is showing.
                If tabNonDeductibleExpensesPD.SelectedIndex = 0 Then Exit Sub
                If SaveToolStripButton.Enabled = False Then
                    Exit Sub
                End If
                If pclsNonDeductibleExpensesPD.gf_Validate(Me) Then
                    ' With no item chosen (SelectedValue 0) the record is saved under the
                    ' remembered account code; for example, item 0 with AccCode 15 saves under 15.
                    pclsNonDeductibleExpensesPD.gf_SaveRecord(Me, IIf(cmbItemDesc.SelectedValue = 0, AccCode, cmbItemDesc.SelectedValue))
                    'Clear TextBoxes
                    pclsNonDeductibleExpensesPD.gf_IntializeForm(Me)
                    pclsNonDeductibleExpensesPD.gf_ClearForm(Me)
                    mblnDirty = clsData.Modified.Clean
                    tabNonDeductibleExpensesPD.SelectTab("tabpSummary")
                End If
            Case "NewToolStripButton"
                ' New clears the remembered key, so a following save with no item chosen uses
                ' account code 0.
                AccCode = "0"
                sFYear = ""
                sFPeriod = ""
                pclsNonDeductibleExpensesPD.gf_ClearForm(Me)
                tabNonDeductibleExpensesPD.SelectTab("tabpNonDeductibleExpenses")
                mblnDirty = clsData.Modified.Clean
            Case "DeleteToolStripButton"
                If tabNonDeductibleExpensesPD.SelectedIndex = 0 Then Exit Sub
                ' An empty result means no record exists for this account code and period, so an
                ' info message is shown instead of a delete prompt.
                strAccCode = pclsNonDeductibleExpensesPD.gf_CheckAccCode(Me, AccCode, cmbPeriod.SelectedValue)
                If strAccCode = "" Then
                    clsData.gf_CheckInfo(clsData.Modified.Dirty)
                    Exit Sub
                End If
                ' The record is deleted and the form reset only when the user answers Yes.
                If clsData.gf_DeleteInfo(clsData.Modified.Dirty, False) = Windows.Forms.DialogResult.Yes Then
                    pclsNonDeductibleExpensesPD.gf_DeleteRecord(Me)
                    pclsNonDeductibleExpensesPD.gf_IntializeForm(Me)
                    pclsNonDeductibleExpensesPD.gf_ClearForm(Me)
                    mblnDirty = clsData.Modified.Clean
                    tabNonDeductibleExpensesPD.SelectTab("tabpSummary")
                End If
            Case "CloseToolStripButton"
                If clsData.gf_CloseForm(Me, mblnDirty) = Windows.Forms.DialogResult.Yes Then
                    ' Close is re-entered only when the save left the form clean, so gf_CloseForm
                    ' sees the saved state and does not ask again.
                    ToolBar_Click(SaveToolStripButton, e)
                    If mblnDirty <> clsData.Modified.Clean Then Exit Sub
                    ToolBar_Click(CloseToolStripButton, e)
                End If
        End Select
    End Sub
    Private Sub tabNonDeductibleExpensesPD_Selected(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TabControlEventArgs) Handles tabNonDeductibleExpensesPD.Selected
        ' Setting InitializeStart keeps the control changes made below from triggering lookups in
        ' DataTextChanged until the switch is done.
        mblnInitialize = clsData.FormInitialize.InitializeStart
        Select Case tabNonDeductibleExpensesPD.SelectedIndex
            Case 0
                pclsNonDeductibleExpensesPD.gf_IntializeForm(Me)
                pclsNonDeductibleExpensesPD.gf_ClearForm(Me)
                DeleteDirty = 0
                AccCode = 0
                mblnDirty = clsData.Modified.Clean
            Case 1
                AccCode = pclsNonDeductibleExpensesPD.gf_CheckAccCodeChanged(Me)
                ' An empty period with the NextPeriod mode asks the helper for the next period's
                ' record for the resolved account code.
                pclsNonDeductibleExpensesPD.gf_RetrieveRecord(Me, AccCode, "", "NextPeriod")
                DeleteDirty = 1
                mblnDirty = clsData.Modified.Clean
        End Select
        mblnInitialize = clsData.FormInitialize.InitializeEnd
    End Sub

    Private Sub tabpNonDeductibleExpenses_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles tabpNonDeductibleExpenses.Leave
        ' Leaving the detail tab without pressing Close offers to save. Whatever the answer, the
        ' form is then marked Clean, so unsaved edits are no longer tracked.
        If CloseToolStripButton.Pressed = False Then
            If clsData.gf_CloseForm(mblnDirty) = Windows.Forms.DialogResult.Yes Then
                ToolBar_Click(SaveToolStripButton, e)
            End If
            mblnDirty = clsData.Modified.Clean
        End If
    End Sub
End Class
