' A Windows Forms screen for industrial adjustment allowance records, with a summary tab (index 0)
' holding a grid and an entry tab for one period; a helper object in a field does retrieval,
' validation, saving, deletion, clearing and control setup. Double-clicking a grid row stores that
' row's year and period and loads it into the entry tab, and the toolbar saves, clears, deletes or
' closes. mblnInitialize marks programmatic setup so period changes made then do not trigger a
' reload, while mblnDirty records unsaved edits for the prompts on close and on leaving the entry
' tab. The Validated handlers keep running totals: an entry plus its brought-forward value, then
' three chained group totals.
Imports System
Imports System.Windows.Forms

Public Class Trx_IndustrialAdjustmentAllowance_Deductible
    ''' <summary>
    ''' Set from grid columns 1 and 2 on double-click and cleared on New or on returning to the
    ''' summary tab; sFPeriod is the period handed to gf_SaveRecord, so it stays empty for a record
    ''' started with New.
    ''' </summary>
    Dim sFYear As String
    Dim sFPeriod As String
    Dim pclsIndustrialAdjustmentAllowanceDeductible As New clsIndustrialAdjustmentAllowanceDeductible
    Dim mblnDirty As clsData.Modified
    ''' <summary>
    ''' Set to 0 when the summary tab is shown and to 1 when a record is loaded into the entry tab.
    ''' </summary>
    Dim DeleteDirty As Integer
    Dim mblnInitialize As clsData.FormInitialize

    Private Sub Trx_IndustrialAdjustmentAllowance_Deductible_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        mblnInitialize = clsData.FormInitialize.InitializeStart

        mblnInitialize = clsData.FormInitialize.InitializeStart

        ' Field lengths are applied before gf_IntializeForm fills the controls.
        pclsIndustrialAdjustmentAllowanceDeductible.gf_SetMaxlength(Me, "Trx_IndustrialAdjustmentAllowance_Deductible", Nothing)

        'Call Procedure gf_IntializeForm()
        pclsIndustrialAdjustmentAllowanceDeductible.gf_IntializeForm(Me)

        mblnInitialize = clsData.FormInitialize.InitializeEnd

        ' Filling controls during setup raises DataTextChanged, which marks the form dirty, so the
        ' flag is reset only after setup ends.
        mblnDirty = clsData.Modified.Clean
    End Sub

    Private Sub DataTextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtRemarks.TextChanged, txtNetAdjIncome.TextChanged, cmbPeriod.SelectedIndexChanged, cmbYear.SelectedIndexChanged, txtHistoricalAdj.TextChanged, txtBalBF.TextChanged, txtUtilised.TextChanged, txtOthers.TextChanged, txtAmt.TextChanged, txtCurrentYear.TextChanged

        ' The period and data-lock checks run on every period change, even during initialization;
        ' only the reload below is gated.
        If sender.Equals(cmbPeriod) Then
            If gTransactionYearType <> "YEAR" Then
                gclsHistoricalAdjPeriod.gf_CheckHistoricalAdjPeriod(Me, cmbPeriod.Text)
                gclsHistoricalAdjPeriod.gf_CheckHisAdjDataLock(Me, "IAADataLock", cmbPeriod.Text)
            Else
                gclsHistoricalAdjPeriod.gf_CheckHisAdjDataLock(Me, "IAADataLock", cmbPeriod.Text)
            End If
        End If

        ' Skipping the reload while InitializeStart is set stops the period changes made by
        ' gf_IntializeForm or gf_RetrieveRecord from starting another retrieval.
        If mblnInitialize <> clsData.FormInitialize.InitializeStart Then
            If sender.Equals(cmbPeriod) Then
                pclsIndustrialAdjustmentAllowanceDeductible.gf_RetrieveRecord(Me, cmbPeriod.SelectedValue, "")
            End If
        End If

        ' Every change marks the form dirty, including programmatic ones, so each code path that
        ' fills controls resets the flag to Clean afterwards.
        mblnDirty = clsData.Modified.Dirty

    End Sub

    Private Sub tabBalanceAllowanceCharges_Selected(ByVal sender As Object, ByVal e As System.Windows.Forms.TabControlEventArgs) Handles tabIndustrialAdjustmentAllowance.Selected

        ' The flag stays at InitializeStart for the whole tab switch, so the combo changes made by
        ' the helper calls below do not reload a record.
        mblnInitialize = clsData.FormInitialize.InitializeStart

        Select Case Me.tabIndustrialAdjustmentAllowance.SelectedIndex
            ' Returning to the summary tab resets the entry controls and forgets the chosen year
            ' and period, so a later save does not reuse a stale period.
            Case 0
                pclsIndustrialAdjustmentAllowanceDeductible.gf_IntializeForm(Me)
                pclsIndustrialAdjustmentAllowanceDeductible.gf_ClearForm(Me)

                DeleteDirty = 0
                mblnDirty = clsData.Modified.Clean
                sFYear = ""
                sFPeriod = ""

            Case 1
                ' Entering the entry tab loads in "NextPeriod" mode, whereas a grid double-click
                ' passes an empty mode with the chosen period.
                pclsIndustrialAdjustmentAllowanceDeductible.gf_RetrieveRecord(Me, cmbPeriod.SelectedValue, "NextPeriod")
                DeleteDirty = 1
                mblnDirty = clsData.Modified.Clean
        End Select

        mblnInitialize = clsData.FormInitialize.InitializeEnd

    End Sub


    Private Sub ToolBar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SaveToolStripButton.Click, NewToolStripButton.Click, _
                                                                                            DeleteToolStripButton.Click, CloseToolStripButton.Click
        Dim iAllow As Integer
        Select Case sender.name
            Case "SaveToolStripButton"
                ' Save : Allowance
                If tabIndustrialAdjustmentAllowance.SelectedIndex = 0 Then Exit Sub
                If Me.SaveToolStripButton.Enabled = False Then Exit Sub
                If pclsIndustrialAdjustmentAllowanceDeductible.gf_Validate(Me) = True Then
                    pclsIndustrialAdjustmentAllowanceDeductible.gf_SaveRecord(Me, sFPeriod)
                    pclsIndustrialAdjustmentAllowanceDeductible.gf_IntializeForm(Me)
                    pclsIndustrialAdjustmentAllowanceDeductible.gf_ClearForm(Me)
                    mblnDirty = clsData.Modified.Clean
                    ' Selecting the summary tab runs the Selected handler's index 0 branch, which
                    ' resets the form and clears the stored period once more.
                    Me.tabIndustrialAdjustmentAllowance.SelectTab("tabpSummary")
                End If

            Case "NewToolStripButton"
                sFYear = ""
                sFPeriod = ""
                pclsIndustrialAdjustmentAllowanceDeductible.gf_ClearForm(Me)
                ' When the active tab actually changes, this runs the Selected handler's index 1
                ' branch, which loads in "NextPeriod" mode before the flag is set to Clean.
                Me.tabIndustrialAdjustmentAllowance.SelectTab("tabNewInAdjAllow")
                mblnDirty = clsData.Modified.Clean

            Case "DeleteToolStripButton"
                If tabIndustrialAdjustmentAllowance.SelectedIndex = 0 Then Exit Sub
                iAllow = pclsIndustrialAdjustmentAllowanceDeductible.gf_CheckRow(Me, cmbPeriod.SelectedValue)

                ' gf_CheckRow returning 0 ends the delete after an information message and before
                ' any confirmation.
                If iAllow = 0 Then
                    clsData.gf_CheckInfo(clsData.Modified.Dirty)
                    Exit Sub
                End If

                If clsData.gf_DeleteInfo(clsData.Modified.Dirty, False) = Windows.Forms.DialogResult.Yes Then

                    pclsIndustrialAdjustmentAllowanceDeductible.gf_DeleteRecord(Me)
                    pclsIndustrialAdjustmentAllowanceDeductible.gf_IntializeForm(Me)
                    pclsIndustrialAdjustmentAllowanceDeductible.gf_ClearForm(Me)
                    mblnDirty = clsData.Modified.Clean
                    Me.tabIndustrialAdjustmentAllowance.SelectTab("tabpSummary")
                End If

            Case "CloseToolStripButton"
                ' A Yes answer triggers a save and then a second close pass.
                If clsData.gf_CloseForm(Me, mblnDirty) = Windows.Forms.DialogResult.Yes Then
                    ' The second Close call runs only when the save left the form clean, so that
                    ' pass sees a clean form.
                    ToolBar_Click(SaveToolStripButton, e)
                    ' If the save returned early (summary tab, disabled button or failed
                    ' validation), the flag keeps its value and the close stops here.
                    If mblnDirty <> clsData.Modified.Clean Then Exit Sub
                    ToolBar_Click(CloseToolStripButton, e)
                End If

        End Select

    End Sub

    Private Sub dgInAdjAllow_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgInAdjAllow.CellDoubleClick
        ' An empty grid has no current row, so the handler returns.
        If dgInAdjAllow.RowCount <= 0 Then Exit Sub

        sFYear = dgInAdjAllow.CurrentRow.Cells(1).Value
        sFPeriod = dgInAdjAllow.CurrentRow.Cells(2).Value

        ' Switching tabs first runs the "NextPeriod" retrieval in the Selected handler; the
        ' retrieval below then overwrites it with the chosen period.
        Me.tabIndustrialAdjustmentAllowance.SelectTab("tabNewInAdjAllow")

        pclsIndustrialAdjustmentAllowanceDeductible.gf_RetrieveRecord(Me, sFPeriod, "")

        gclsHistoricalAdjPeriod.gf_CheckHistoricalAdjPeriod(Me, sFPeriod)

        DeleteDirty = 1
        ' Retrieval fills text boxes and raises DataTextChanged, so the flag is reset afterwards.
        mblnDirty = clsData.Modified.Clean
    End Sub

    Private Sub txtGroupTotal1_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBalBF.Validated, txtHistoricalAdj.Validated
        ' Empty boxes count as 0 and other text goes to CDbl; for example, brought forward 1000
        ' plus historical adjustment 200 gives 1200.
        txtGroupTotal1.Text = If(txtBalBF.Text <> "", CDbl(txtBalBF.Text), 0) + If(txtHistoricalAdj.Text <> "", CDbl(txtHistoricalAdj.Text), 0)

        ' Group total 3 depends on group total 1, so the chain is recomputed.
        txtGroupTotal2_Validated(Nothing, Nothing)
    End Sub

    Private Sub txtGroupTotal2_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtGroupTotal2.Validated, txtCurrentYear.Validated, txtAmt.Validated, txtAmt.Validated, txtOthers.Validated, txtUtilised.Validated
        ' Group total 2 is current-year total plus others total minus amount total; for example,
        ' 500 + 100 - 50 = 550.
        txtGroupTotal2.Text = (If(txtTotCurrentYear.Text <> "", CDbl(txtTotCurrentYear.Text), 0) + If(txtTotOthers.Text <> "", CDbl(txtTotOthers.Text), 0)) - _
                                      If(txtTotAmt.Text <> "", CDbl(txtTotAmt.Text), 0)

        ' Group total 3 is group 1 plus group 2 minus utilised total; with the numbers above and
        ' 300 utilised, 1200 + 550 - 300 = 1450.
        txtGroupTotal3.Text = (If(txtGroupTotal1.Text <> "", CDbl(txtGroupTotal1.Text), 0) + If(txtGroupTotal2.Text <> "", CDbl(txtGroupTotal2.Text), 0)) - _
                        If(txtTotUtilised.Text <> "", CDbl(txtTotUtilised.Text), 0)
    End Sub

    Private Sub txtCurrentYear_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCurrentYear.Validated
        ' Non-numeric text becomes 0 and a negative entry is made positive, so "-250" becomes 250.
        If Not IsNumeric(txtCurrentYear.Text) Then txtCurrentYear.Text = "0"
        If CDbl(txtCurrentYear.Text) < 0 Then txtCurrentYear.Text = CDbl(txtCurrentYear.Text) * -1

        ' The total is the brought-forward value plus this entry, for example 400 + 250 = 650.
        txtTotCurrentYear.Text = CDbl(txtBFCurrentYear.Text) + CDbl(txtCurrentYear.Text)

        txtGroupTotal2_Validated(Nothing, Nothing)
    End Sub

    Private Sub txtAmt_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAmt.Validated
        If Not IsNumeric(txtAmt.Text) Then txtAmt.Text = "0"
        If CDbl(txtAmt.Text) < 0 Then txtAmt.Text = CDbl(txtAmt.Text) * -1

        txtTotAmt.Text = CDbl(txtBFAmt.Text) + CDbl(txtAmt.Text)

        txtGroupTotal2_Validated(Nothing, Nothing)
    End Sub

    Private Sub txtOthers_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtOthers.Validated
        ' Unlike the other entries, a negative value here is kept, so it lowers the others total
        ' and group total 2.
        If Not IsNumeric(txtOthers.Text) Then txtOthers.Text = "0"
        txtTotOthers.Text = CDbl(txtBFOthers.Text) + CDbl(txtOthers.Text)

        txtGroupTotal2_Validated(Nothing, Nothing)
    End Sub

    Private Sub txtUtilised_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtUtilised.Validated
        If Not IsNumeric(txtUtilised.Text) Then txtUtilised.Text = "0"
        ' Utilised is forced positive because the group total 3 formula already subtracts it.
        If CDbl(txtUtilised.Text) < 0 Then txtUtilised.Text = CDbl(txtUtilised.Text) * -1

        txtTotUtilised.Text = CDbl(txtBFUtilised.Text) + CDbl(txtUtilised.Text)

        txtGroupTotal2_Validated(Nothing, Nothing)
    End Sub

    Private Sub tabNewInAdjAllow_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles tabNewInAdjAllow.Leave
        ' Leave also fires while the Close button is pressed; that case is skipped so the close
        ' path prompts instead.
        If Not CloseToolStripButton.Pressed Then
            If clsData.gf_CloseForm(mblnDirty) = Windows.Forms.DialogResult.Yes Then
                ToolBar_Click(SaveToolStripButton, e)
            End If
            ' The flag is cleared whatever the answer, so edits the user declined to save do not
            ' prompt again.
            mblnDirty = clsData.Modified.Clean
        End If
    End Sub

End Class
