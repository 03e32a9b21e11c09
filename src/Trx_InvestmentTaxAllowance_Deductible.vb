' Windows Forms screen for investment tax allowance deductible records, with a summary grid tab
' and an entry tab for one year and period. Loading, validating, saving, deleting and clearing are
' delegated to the pclsInvestmentTaxAllowanceDeductible helper, while the form keeps a dirty flag
' and an initialising flag. Choosing a period runs lock and adjustment checks and reloads that
' period's record unless the form is initialising. Validated handlers on the amount boxes rebuild
' running totals, and each one finishes by calling txtGroupTot2_Validated so the group totals stay
' current. Toolbar actions and tab switches reset the dirty flag once they finish.
Imports VB = Microsoft.VisualBasic
Public Class Trx_InvestmentTaxAllowance_Deductible

    'Global Variables

    Dim sFYear As String
    ''' <summary>
    ''' Period of the loaded record, taken from the grid; it is empty for a new entry and is passed
    ''' to gf_SaveRecord.
    ''' </summary>
    Dim sFPeriod As String
    Dim pclsInvestmentTaxAllowanceDeductible As New clsInvestmentTaxAllowanceDeductible
    ''' <summary>
    ''' Set to Dirty by any edit and back to Clean after a load, save, delete or clear; gf_CloseForm
    ''' uses it to decide whether to prompt.
    ''' </summary>
    Dim mblnDirty As clsData.Modified
    ''' <summary>
    ''' Set to 1 whenever a record is shown on the entry tab and to 0 on the summary tab.
    ''' </summary>
    Dim DeleteDirty As Integer
    ''' <summary>
    ''' Holds InitializeStart while the form fills its controls, so combo changes made by code do
    ''' not load records.
    ''' </summary>
    Dim mblnInitialize As clsData.FormInitialize

    Private Sub Trx_InvestmentTaxAllowance_Deductible_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        mblnInitialize = clsData.FormInitialize.InitializeStart
        mblnInitialize = clsData.FormInitialize.InitializeStart

        pclsInvestmentTaxAllowanceDeductible.gf_SetMaxlength(Me, "Trx_InvestmentTaxAllowance_Deductible", Nothing)
        'Sets the description lenght to max

        pclsInvestmentTaxAllowanceDeductible.gf_IntializeForm(Me)

        mblnInitialize = clsData.FormInitialize.InitializeEnd
        ' DataTextChanged still marks the form dirty during initialisation, so the flag is reset
        ' here after the controls are filled.
        mblnDirty = clsData.Modified.Clean
    End Sub

    Private Sub DataTextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbPeriod.SelectedIndexChanged, cmbYear.SelectedIndexChanged, txtBalBF.TextChanged, txtHistoricalAdj.TextChanged, txtCurrentYear.TextChanged, txtAmount.TextChanged, txtOther.TextChanged, txtUtilised.TextChanged, txtRemarks.TextChanged, txtStatutory.TextChanged
        ' The period checks run even during initialisation; only the record load below is gated by
        ' the flag.
        If sender.Equals(cmbPeriod) Then
            ' The historical adjustment period check is skipped for year-type transactions, but
            ' both branches check the "ITADataLock" lock.
            If gTransactionYearType <> "YEAR" Then
                gclsHistoricalAdjPeriod.gf_CheckHistoricalAdjPeriod(Me, cmbPeriod.Text)
                gclsHistoricalAdjPeriod.gf_CheckHisAdjDataLock(Me, "ITADataLock", cmbPeriod.Text)
            Else
                gclsHistoricalAdjPeriod.gf_CheckHisAdjDataLock(Me, "ITADataLock", cmbPeriod.Text)
            End If
        End If
        If mblnInitialize <> clsData.FormInitialize.InitializeStart Then
            If sender.Equals(cmbPeriod) Then
                pclsInvestmentTaxAllowanceDeductible.gf_RetrieveRecord(Me, cmbPeriod.SelectedValue, "")
            End If
        End If
        ' The flag is set after the retrieve, so choosing a period by hand leaves the form dirty.
        mblnDirty = clsData.Modified.Dirty
    End Sub

    Private Sub dgInvestmentTaxAllowance_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgInvestmentTaxAllowance.CellDoubleClick
        ' Guards against an empty grid, where CurrentRow would not be usable.
        If dgInvestmentTaxAllowance.RowCount <= 0 Then Exit Sub

        ' Grid columns 1 and 2 hold the year and period of the clicked row.
        sFYear = dgInvestmentTaxAllowance.CurrentRow.Cells(1).Value
        sFPeriod = dgInvestmentTaxAllowance.CurrentRow.Cells(2).Value

        tabInvestmentTaxAllowance.SelectTab("TabNewInvestmentTaxAllowance")
        ' Switching tabs can fire tabInvestmentTaxAllowance_Selected, which loads its own record,
        ' so this later retrieve decides what the tab shows.
        pclsInvestmentTaxAllowanceDeductible.gf_RetrieveRecord(Me, sFPeriod, "")

        gclsHistoricalAdjPeriod.gf_CheckHistoricalAdjPeriod(Me, sFPeriod)

        DeleteDirty = 1
        mblnDirty = clsData.Modified.Clean
    End Sub

    Private Sub ToolBar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CloseToolStripButton.Click, NewToolStripButton.Click, DeleteToolStripButton.Click, SaveToolStripButton.Click

        ' Buttons are told apart by control name through the late-bound sender.
        Select Case sender.name
            Case "SaveToolStripButton"
                ' Save and Delete do nothing while the summary tab (index 0) is showing.
                If tabInvestmentTaxAllowance.SelectedIndex = 0 Then Exit Sub
                If SaveToolStripButton.Enabled = False Then Exit Sub
                If pclsInvestmentTaxAllowanceDeductible.gf_Validate(Me) = True Then
                    Call pclsInvestmentTaxAllowanceDeductible.gf_SaveRecord(Me, sFPeriod)
                    ' The form is reset after the save; selecting the summary tab then resets it
                    ' again through the Selected handler.
                    Call pclsInvestmentTaxAllowanceDeductible.gf_IntializeForm(Me)

                    Call pclsInvestmentTaxAllowanceDeductible.gf_ClearForm(Me)
                    mblnDirty = clsData.Modified.Clean
                    tabInvestmentTaxAllowance.SelectTab("tabpSummary")
                End If

            Case "NewToolStripButton"
                sFYear = ""
                sFPeriod = ""
                pclsInvestmentTaxAllowanceDeductible.gf_ClearForm(Me)
                tabInvestmentTaxAllowance.SelectTab("TabNewInvestmentTaxAllowance")
                mblnDirty = clsData.Modified.Clean
            Case "DeleteToolStripButton"
                If tabInvestmentTaxAllowance.SelectedIndex = 0 Then Exit Sub
                Dim intFound As Integer
                intFound = pclsInvestmentTaxAllowanceDeductible.gf_CheckRow(Me, cmbPeriod.SelectedValue)

                ' gf_CheckRow returning 0 means no record exists for the period, so an info
                ' message is shown instead of deleting.
                If intFound = 0 Then
                    Call clsData.gf_CheckInfo(clsData.Modified.Dirty)
                    Exit Sub
                End If

                ' Only a Yes answer to the confirmation deletes the record.
                If clsData.gf_DeleteInfo(clsData.Modified.Dirty, False) = Windows.Forms.DialogResult.Yes Then
                    Call pclsInvestmentTaxAllowanceDeductible.gf_DeleteRecord(Me)
                    Call pclsInvestmentTaxAllowanceDeductible.gf_IntializeForm(Me)

                    Call pclsInvestmentTaxAllowanceDeductible.gf_ClearForm(Me)
                    mblnDirty = clsData.Modified.Clean
                    tabInvestmentTaxAllowance.SelectTab("tabpSummary")
                End If
            Case "CloseToolStripButton"
                If clsData.gf_CloseForm(Me, mblnDirty) = Windows.Forms.DialogResult.Yes Then
                    ' The Close case runs again only when the save left the form clean, so the
                    ' second pass sees no pending changes.
                    Call ToolBar_Click(SaveToolStripButton, e)
                    ' A save that fails validation, or is skipped on the summary tab, leaves the
                    ' flag dirty, and closing stops here.
                    If mblnDirty <> clsData.Modified.Clean Then Exit Sub
                    Call ToolBar_Click(CloseToolStripButton, e)
                End If
        End Select

    End Sub

    Private Sub tabInvestmentTaxAllowance_Selected(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TabControlEventArgs) Handles tabInvestmentTaxAllowance.Selected
        ' The start and end flags around the tab reset keep DataTextChanged from retrieving while
        ' the combos are refilled.
        mblnInitialize = clsData.FormInitialize.InitializeStart
        Select Case tabInvestmentTaxAllowance.SelectedIndex
            Case 0
                pclsInvestmentTaxAllowanceDeductible.gf_IntializeForm(Me)

                pclsInvestmentTaxAllowanceDeductible.gf_ClearForm(Me)
                DeleteDirty = 0
                mblnDirty = clsData.Modified.Clean
                sFYear = ""
                sFPeriod = ""
            Case 1

                ' The entry tab opens on the "NextPeriod" record with no period given.
                pclsInvestmentTaxAllowanceDeductible.gf_RetrieveRecord(Me, "", "NextPeriod")
                DeleteDirty = 1
                mblnDirty = clsData.Modified.Clean
        End Select
        mblnInitialize = clsData.FormInitialize.InitializeEnd
    End Sub

    Private Sub txtGroupTot1_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBalBF.Validated, txtHistoricalAdj.Validated
        ' Blank boxes count as 0, and text that is not numeric makes CDbl throw. Example: 1000
        ' brought forward plus -200 adjustment gives 800.
        txtGroupTot1.Text = If(txtBalBF.Text <> "", CDbl(txtBalBF.Text), 0) + If(txtHistoricalAdj.Text <> "", CDbl(txtHistoricalAdj.Text), 0)
        txtGroupTot2_Validated(Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' Totals come out right in any handler order, because txtCurrentYear_Validated and the others
    ''' refresh their own totals and then call this method again.
    ''' </summary>
    Private Sub txtGroupTot2_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtGroupTot2.Validated, txtOther.Validated, txtAmount.Validated, txtCurrentYear.Validated, txtUtilised.Validated, txtAmount.Validated
        ' Example: 500 current year plus 100 other minus 50 amount gives 550.
        txtGroupTot2.Text = If(txtTotCurrentYear.Text <> "", CDbl(txtTotCurrentYear.Text), 0) + If(txtTotOther.Text <> "", CDbl(txtTotOther.Text), 0) - If(txtTotAmount.Text <> "", CDbl(txtTotAmount.Text), 0)
        ' Group total 3 depends on group total 1 being current, which is why
        ' txtGroupTot1_Validated chains into this method. Example: 800 + 550 − 300 utilised gives
        ' 1050.
        txtGroupTot3.Text = If(txtGroupTot1.Text <> "", CDbl(txtGroupTot1.Text), 0) + If(txtGroupTot2.Text <> "", CDbl(txtGroupTot2.Text), 0) - If(txtTotUtilised.Text <> "", CDbl(txtTotUtilised.Text), 0)

    End Sub
   
    Private Sub txtCurrentYear_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCurrentYear.Validated
        ' A negative entry is flipped, so -250 becomes 250, before being added to the
        ' brought-forward value.
        If txtCurrentYear.Text <> "" AndAlso CDbl(txtCurrentYear.Text) < 0 Then txtCurrentYear.Text = CDbl(txtCurrentYear.Text) * -1
        txtTotCurrentYear.Text = If(txtBFCurrentYear.Text <> "", CDbl(txtBFCurrentYear.Text), 0) + If(txtCurrentYear.Text <> "", CDbl(txtCurrentYear.Text), 0)
        txtGroupTot2_Validated(Nothing, Nothing)
    End Sub

    Private Sub txtAmt_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAmount.Validated
        ' The amount is kept positive because group total 2 subtracts it.
        If txtAmount.Text <> "" AndAlso CDbl(txtAmount.Text) < 0 Then txtAmount.Text = CDbl(txtAmount.Text) * -1
        txtTotAmount.Text = If(txtBFAmount.Text <> "", CDbl(txtBFAmount.Text), 0) + If(txtAmount.Text <> "", CDbl(txtAmount.Text), 0)
        txtGroupTot2_Validated(Nothing, Nothing)
    End Sub

    Private Sub txtOthers_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtOther.Validated
        ' Unlike the other inputs, Other is not forced positive, so a negative value reduces the
        ' total.
        txtTotOther.Text = If(txtBFOther.Text <> "", CDbl(txtBFOther.Text), 0) + If(txtOther.Text <> "", CDbl(txtOther.Text), 0)
        txtGroupTot2_Validated(Nothing, Nothing)
    End Sub
    Private Sub txtUtilised_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtUtilised.Validated
        ' Utilised is kept positive because group total 3 subtracts it.
        If txtUtilised.Text <> "" AndAlso CDbl(txtUtilised.Text) < 0 Then txtUtilised.Text = CDbl(txtUtilised.Text) * -1
        txtTotUtilised.Text = If(txtBFUtilised.Text <> "", CDbl(txtBFUtilised.Text), 0) + If(txtUtilised.Text <> "", CDbl(txtUtilised.Text), 0)
        txtGroupTot2_Validated(Nothing, Nothing)
    End Sub

    Private Sub TabNewInvestmentTaxAllowance_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabNewInvestmentTaxAllowance.Leave
        ' When Close is pressed, the Close path does its own prompting, so this one is skipped.
        If CloseToolStripButton.Pressed = False Then
            If clsData.gf_CloseForm(mblnDirty) = Windows.Forms.DialogResult.Yes Then
                Call ToolBar_Click(SaveToolStripButton, e)
            End If
            ' The flag is cleared whatever the answer, so declining the prompt drops the pending
            ' changes from the close check.
            mblnDirty = clsData.Modified.Clean
        End If
    End Sub
End Class
