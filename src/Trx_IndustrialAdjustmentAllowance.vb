''' <summary>
''' A Windows Forms screen for industrial adjustment allowance records, with a summary tab at index
''' 0 listing records in a grid and an entry tab at index 1 for editing one period. Loading,
''' clearing, validating, saving, checking and deleting are all passed to the
''' pclsIndustrialAdjustmentAllowance helper, which receives the form itself. Shared fields tie the
''' handlers together. sFYear and sFPeriod hold the record picked from the grid, mblnDirty tracks
''' unsaved edits for the save prompts, and mblnInitialize blocks record retrieval while the form is
''' being reset. Validated handlers recompute each brought-forward plus current total and then the
''' group totals.
''' </summary>
Public Class Trx_IndustrialAdjustmentAllowance

#Region "Global Variables Declaration"
    ''' <summary>
    ''' Year and period of the grid row last double-clicked. New and a return to the summary tab
    ''' reset both to "", so the next save gets an empty period.
    ''' </summary>
    Dim sFYear, sFPeriod As String
    Private pclsIndustrialAdjustmentAllowance As clsIndustrialAdjustmentAllowance = New clsIndustrialAdjustmentAllowance
    Dim mblnDirty As clsData.Modified
    ''' <summary>
    ''' Set to 0 when the summary tab is shown and to 1 once a record is loaded on the entry tab.
    ''' </summary>
    Dim DeleteDirty As Integer
    Dim mblnInitialize As clsData.FormInitialize

#End Region

#Region " Form Methods "

    Private Sub Trx_IndustrialAdjustmentAllowance_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Held at InitializeStart while lengths and defaults are set, so the period-change handler
        ' does not retrieve a record mid-setup.
        mblnInitialize = clsData.FormInitialize.InitializeStart
        mblnInitialize = clsData.FormInitialize.InitializeStart
        pclsIndustrialAdjustmentAllowance.gf_SetMaxlength(Me, "Trx_IndustrialAdjustmentAllowance")
        pclsIndustrialAdjustmentAllowance.gf_IntializeForm(Me)

        mblnInitialize = clsData.FormInitialize.InitializeEnd
        ' Filling the controls fires DataTextChanged, which marks the form dirty, so the flag is
        ' reset once setup ends.
        mblnDirty = clsData.Modified.Clean

    End Sub

    Private Sub DataTextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNetAdjIncome.TextChanged, txtHistoricalAdj.TextChanged, txtCurrentYear.TextChanged, txtAmt.TextChanged, txtUtilised.TextChanged, txtOthers.TextChanged, txtBalBF.TextChanged, cmbPeriod.SelectedIndexChanged, cmbYear.SelectedIndexChanged, txtRemarks.TextChanged
        ' Period changes are checked against locks even during initialization. A non-"YEAR"
        ' transaction type also runs the historical adjustment period check first.
        If (sender.Equals(cmbPeriod)) Then
            If (gTransactionYearType <> "YEAR") Then
                gclsHistoricalAdjPeriod.gf_CheckHistoricalAdjPeriod(Me, cmbPeriod.Text)
                gclsHistoricalAdjPeriod.gf_CheckHisAdjDataLock(Me, "IAADataLock", cmbPeriod.Text)
            Else
                gclsHistoricalAdjPeriod.gf_CheckHisAdjDataLock(Me, "IAADataLock", cmbPeriod.Text)
            End If
        End If

        ' A record is only fetched for a period the user picked, not one set while the form is
        ' being reset.
        If mblnInitialize <> clsData.FormInitialize.InitializeStart Then
            If (sender.Equals(cmbPeriod)) Then
                pclsIndustrialAdjustmentAllowance.gf_RetrieveRecord(Me, cmbPeriod.SelectedValue, "")
            End If
        End If
        ' Every tracked edit, including a period change, marks the form dirty. This is what makes
        ' the close and tab-leave prompts offer a save.
        mblnDirty = clsData.Modified.Dirty
    End Sub

    Private Sub tabBalanceAllowanceCharges_Selected(ByVal sender As Object, ByVal e As System.Windows.Forms.TabControlEventArgs) Handles tabIndustrialAdjustmentAllowance.Selected
        ' Clearing or reloading below changes cmbPeriod. Flagging InitializeStart keeps
        ' DataTextChanged from calling gf_RetrieveRecord a second time.
        mblnInitialize = clsData.FormInitialize.InitializeStart
        Select Case tabIndustrialAdjustmentAllowance.SelectedIndex
            Case 0
                pclsIndustrialAdjustmentAllowance.gf_IntializeForm(Me)
                pclsIndustrialAdjustmentAllowance.gf_ClearForm(Me)
                DeleteDirty = 0
                mblnDirty = clsData.Modified.Clean
                sFYear = ""
                sFPeriod = ""
            Case 1
                ' Entering the entry tab reloads the selected period with the "NextPeriod" mode,
                ' unlike the "" mode used after a period change or a grid pick.
                pclsIndustrialAdjustmentAllowance.gf_RetrieveRecord(Me, cmbPeriod.SelectedValue, "NextPeriod")
                DeleteDirty = 1
                mblnDirty = clsData.Modified.Clean
        End Select
        mblnInitialize = clsData.FormInitialize.InitializeEnd
    End Sub

    Private Sub ToolBar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
        NewToolStripButton.Click, _
        SaveToolStripButton.Click, _
        DeleteToolStripButton.Click, _
        CloseToolStripButton.Click

        Select Case sender.name
            Case "SaveToolStripButton"
                ' Saving only happens from the entry tab. On success the form is cleared and
                ' returned to the summary.
                If tabIndustrialAdjustmentAllowance.SelectedIndex = 0 Then Exit Sub
                If SaveToolStripButton.Enabled = False Then Exit Sub
                If pclsIndustrialAdjustmentAllowance.gf_Validate(Me) = True Then
                    pclsIndustrialAdjustmentAllowance.gf_SaveRecord(Me, sFPeriod)
                    pclsIndustrialAdjustmentAllowance.gf_IntializeForm(Me)
                    pclsIndustrialAdjustmentAllowance.gf_ClearForm(Me)
                    mblnDirty = clsData.Modified.Clean
                    tabIndustrialAdjustmentAllowance.SelectTab("tabpSummary")
                End If

            Case "NewToolStripButton"
                sFYear = ""
                sFPeriod = ""
                pclsIndustrialAdjustmentAllowance.gf_ClearForm(Me)
                tabIndustrialAdjustmentAllowance.SelectTab("tabNewInAdjAllow")
                mblnDirty = clsData.Modified.Clean

            Case "DeleteToolStripButton"
                If tabIndustrialAdjustmentAllowance.SelectedIndex = 0 Then Exit Sub
                Dim lRow As Integer
                ' A row count of 0 means there is nothing stored for this period, so an info
                ' message is shown instead of the delete prompt.
                lRow = pclsIndustrialAdjustmentAllowance.gf_CheckRow(Me, cmbPeriod.SelectedValue)
                If lRow = 0 Then
                    clsData.gf_CheckInfo(clsData.Modified.Dirty)
                    Exit Sub
                Else
                    If clsData.gf_DeleteInfo(clsData.Modified.Dirty, False) = vbYes Then
                        pclsIndustrialAdjustmentAllowance.gf_DeleteRecord(Me)
                        pclsIndustrialAdjustmentAllowance.gf_IntializeForm(Me)
                        pclsIndustrialAdjustmentAllowance.gf_ClearForm(Me)
                        mblnDirty = clsData.Modified.Clean
                        tabIndustrialAdjustmentAllowance.SelectTab("tabpSummary")
                    End If
                End If

            Case "CloseToolStripButton"
                ' On a yes answer it saves first. mblnDirty is still dirty if the save was refused
                ' (summary tab or failed validation), so closing stops there. Otherwise the
                ' handler re-enters itself with the close button and the form is now clean.
                If clsData.gf_CloseForm(Me, mblnDirty) = vbYes Then
                    ToolBar_Click(SaveToolStripButton, e)
                    If mblnDirty <> clsData.Modified.Clean Then Exit Sub
                    ToolBar_Click(CloseToolStripButton, e)
                End If
        End Select
    End Sub

    Private Sub dgInAdjAllow_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgInAdjAllow.CellDoubleClick
        If dgInAdjAllow.RowCount <= 0 Then Exit Sub
        ' Grid cells 1 and 2 hold the year and period. The period is kept for the later
        ' gf_SaveRecord call.
        sFYear = dgInAdjAllow.CurrentRow.Cells(1).Value
        sFPeriod = dgInAdjAllow.CurrentRow.Cells(2).Value
        tabIndustrialAdjustmentAllowance.SelectTab("tabNewInAdjAllow")
        pclsIndustrialAdjustmentAllowance.gf_RetrieveRecord(Me, sFPeriod, "")
        gclsHistoricalAdjPeriod.gf_CheckHistoricalAdjPeriod(Me, sFPeriod)
        DeleteDirty = 1
        mblnDirty = clsData.Modified.Clean
    End Sub

    Private Sub txtGroupTotal1_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBalBF.Validated, txtHistoricalAdj.Validated
        ' Group total 1 is balance brought forward plus historical adjustment, with blank fields
        ' counted as 0, e.g. 50 + 10 = 60. Group totals 2 and 3 are then refreshed because they
        ' depend on it.
        txtGroupTotal1.Text = If(txtBalBF.Text <> "", CDbl(txtBalBF.Text), 0) + If(txtHistoricalAdj.Text <> "", CDbl(txtHistoricalAdj.Text), 0)
        txtGroupTotal2_Validated(Nothing, Nothing)
    End Sub

    Private Sub txtGroupTotal2_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtGroupTotal2.Validated, txtUtilised.Validated, txtAmt.Validated, txtAmt.Validated, txtOthers.Validated, txtCurrentYear.Validated
        ' Group total 2 = current-year total + others total − amount total, e.g. 100 + 20 − 30 =
        ' 90. Group total 3 = group total 1 + group total 2 − utilised total, e.g. 60 + 90 − 40 =
        ' 110.
        txtGroupTotal2.Text = (If(txtTotCurrentYear.Text <> "", CDbl(txtTotCurrentYear.Text), 0) + If(txtTotOthers.Text <> "", CDbl(txtTotOthers.Text), 0)) - If(txtTotAmt.Text <> "", CDbl(txtTotAmt.Text), 0)
        txtGroupTotal3.Text = (If(txtGroupTotal1.Text <> "", CDbl(txtGroupTotal1.Text), 0) + If(txtGroupTotal2.Text <> "", CDbl(txtGroupTotal2.Text), 0)) - If(txtTotUtilised.Text <> "", CDbl(txtTotUtilised.Text), 0)
    End Sub

    Private Sub txtCurrentYear_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCurrentYear.Validated
        ' Negative entries are flipped to positive, e.g. −25 becomes 25, before adding the
        ' brought-forward current-year figure.
        If IsDBNumberNull(txtCurrentYear.Text) < 0 Then txtCurrentYear.Text = IsDBNumberNull(txtCurrentYear.Text) * -1
        txtTotCurrentYear.Text = IsDBNumberNull(txtBFCurrentYear.Text) + IsDBNumberNull(txtCurrentYear.Text)
        txtGroupTotal2_Validated(Nothing, Nothing)
    End Sub

    Private Sub txtAmt_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAmt.Validated
        ' The amount is kept positive because group total 2 subtracts it.
        If IsDBNumberNull(txtAmt.Text) < 0 Then txtAmt.Text = IsDBNumberNull(txtAmt.Text) * -1
        txtTotAmt.Text = IsDBNumberNull(txtBFAmt.Text) + IsDBNumberNull(txtAmt.Text)
        txtGroupTotal2_Validated(Nothing, Nothing)
    End Sub

    Private Sub txtOthers_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtOthers.Validated
        ' Others is the one entry not forced positive, so a negative value here lowers group total
        ' 2.
        txtTotOthers.Text = IsDBNumberNull(txtBFOthers.Text) + IsDBNumberNull(txtOthers.Text)
        txtGroupTotal2_Validated(Nothing, Nothing)
    End Sub

    Private Sub txtUtilised_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtUtilised.Validated
        ' The utilised amount is kept positive because group total 3 subtracts it.
        If IsDBNumberNull(txtUtilised.Text) < 0 Then txtUtilised.Text = IsDBNumberNull(txtUtilised.Text) * -1
        txtTotUtilised.Text = IsDBNumberNull(txtBFUtilised.Text) + IsDBNumberNull(txtUtilised.Text)
        txtGroupTotal2_Validated(Nothing, Nothing)
    End Sub

    Private Sub tabNewInAdjAllow_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles tabNewInAdjAllow.Leave
        ' Skipped while the close button is pressed, since closing runs its own save prompt.
        If CloseToolStripButton.Pressed = True Then
            Exit Sub
        End If
        If (clsData.gf_CloseForm(mblnDirty) = vbYes) Then
            ToolBar_Click(SaveToolStripButton, e)
        End If
        ' The dirty flag is cleared whatever the answer, so declined edits no longer trigger a
        ' later prompt.
        mblnDirty = clsData.Modified.Clean
    End Sub

#End Region

End Class
