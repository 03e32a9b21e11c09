' Backs a report form that generates a report through a clsErrorReport helper and lets the user
' jump from report figures to the data-entry forms behind them. Clicking a nonzero cell in certain
' columns of three grids copies the row's SubCategoryID and the period selected in cmbPeriod into
' shared fields of a target form class. It then asks the helper to show that form, and adds a
' panel to the main MDI window when lstrFormName is empty afterwards. Double-clicking one of three
' total text boxes does the same for the summary form, passing only the period. One counter,
' shared by all three grids, suppresses these cell clicks after a double-click until a cell is
' left.
Imports Fin_WorkFlow
Imports FMergeUtilities
Imports FMergeUtilities.clsMessages
Imports FMergeUtilities.clsGlobal
Imports FMergeUtilities.clsData
Imports FMergeControl.clsSearch
Imports FMergeControl.clsHelp
Imports FMergeControl.clsControl
Imports FMerge_ColumnHeader

Public Class T_ErrorReport

    ''' <summary>
    ''' Single helper instance used for form setup, report generation and opening the drill-down
    ''' forms.
    ''' </summary>
    Private pclsErrorReport As New clsErrorReport
    ''' <summary>
    ''' Shared across all three grids. Any CellDoubleClick sets it to 1, which makes every CellClick
    ''' handler return at once. CellLeave on any grid, or opening a form from a cell, puts it back
    ''' to 0.
    ''' </summary>
    Dim CountCellClickTimes As Integer

    Private Sub T_ErrorReport_Load(ByVal sender As System.Object, _
                                   ByVal e As System.EventArgs) Handles MyBase.Load
        ' The helper's initialization runs first, then its maxlength setup, both against this
        ' form.
        pclsErrorReport.gf_IntializeForm(Me)
        pclsErrorReport.gf_SetMaxlength(Me, "", Nothing)
    End Sub

    Private Sub ToolBar_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles GenerateToolStripButton.Click, _
            CloseToolStripButton.Click

        ' Dispatches on the late-bound control name; any other sender name matches no case, and
        ' nothing happens.
        Select Case sender.name

            Case "GenerateToolStripButton"
                pclsErrorReport.GenerateReport(Me)

            Case "CloseToolStripButton"
                ' The toolbar close goes through gf_CloseForm with Modified.Clean, unlike
                ' btnClose, which calls Me.Close directly.
                gf_CloseForm(Me, Modified.Clean)
        End Select

    End Sub

    Private Sub btnGenerate_Click(ByVal sender As System.Object, _
                                  ByVal e As System.EventArgs) Handles btnGenerate.Click
        ' Same action as the toolbar Generate button.
        pclsErrorReport.GenerateReport(Me)
    End Sub

    ''' <summary>
    ''' Each handled column maps to one target form, opened only when that column's value in the
    ''' current row is nonzero. Example: a click in column 9 on a row with SubCategoryID 12, a
    ''' nonzero amount and period P selected sets Trx_CapitalAllowanceDetail.gSubCategory to 12 and
    ''' gPeriod to P. Those shared fields are set before ShowForm is called.
    ''' </summary>
    Private Sub dgvResAddtions_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvResAddtions.CellClick
        Dim lstrFormName As String
        Dim lobjTrx_CapitalAllowance As New Trx_CapitalAllowanceDetail
        Dim lobjTrx_QualifyingNonQualifying As New M_QualifyingAndNon
        Dim lobjTrx_FinanceLeaseCreditor As New M_FinanceLeaseCreditor

        ' Skips the click while a double-click is registered in the shared counter.
        If CountCellClickTimes = 1 Then
            Exit Sub
        End If

        ' Ignores empty grids and header-row clicks, where RowIndex is -1.
        If dgvResAddtions.Rows.Count <= 0 OrElse e.RowIndex < 0 Then Exit Sub

        If e.ColumnIndex = 7 Then
            ' Zero cells open nothing; the cell's Object value is compared late-bound against 0.
            If Not dgvResAddtions.CurrentRow.Cells.Item(7).Value = 0 Then
                M_QualifyingAndNon.gSubCategory = dgvResAddtions.CurrentRow.Cells.Item("SubCategoryID").Value
                M_QualifyingAndNon.gPeriod = cmbPeriod.SelectedValue
                CountCellClickTimes = 0
                ' The caption passed here matches the AddPanel text below, so both paths use the
                ' same name and title.
                pclsErrorReport.ShowForm("M_QualifyingAndNon", mdiMain, "Opening Balance Adjustments / Additions", lstrFormName, Nothing)

                ' When lstrFormName is empty after ShowForm, a panel with the same form name and
                ' caption is added to the main window.
                If lstrFormName = "" Then
                    FinDefTax.mdiMain.AddPanel("M_QualifyingAndNon", "Opening Balance Adjustments / Additions")
                End If
            End If

        ElseIf e.ColumnIndex = 8 Then
            ' Column 8 sets no sub-category or period, so M_Transfer is opened without any shared
            ' field being set here.
            If Not dgvResAddtions.CurrentRow.Cells.Item(8).Value = 0 Then
                CountCellClickTimes = 0
                pclsErrorReport.ShowForm("M_Transfer", mdiMain, "Transfer", lstrFormName, Nothing)

                If lstrFormName = "" Then
                    FinDefTax.mdiMain.AddPanel("M_Transfer", "Transfer")
                End If
            End If

        ElseIf e.ColumnIndex = 9 Then
            If Not dgvResAddtions.CurrentRow.Cells.Item(9).Value = 0 Then

                Trx_CapitalAllowanceDetail.gSubCategory = dgvResAddtions.CurrentRow.Cells.Item("SubCategoryID").Value
                Trx_CapitalAllowanceDetail.gPeriod = cmbPeriod.SelectedValue
                CountCellClickTimes = 0
                pclsErrorReport.ShowForm("Trx_CapitalAllowanceDetail", mdiMain, "Capital Allowance Data Entry (Detail)", lstrFormName, Nothing)

                If lstrFormName = "" Then
                    FinDefTax.mdiMain.AddPanel("Trx_CapitalAllowanceDetail", "Capital Allowance Data Entry (Detail)")
                End If
            End If

        ElseIf e.ColumnIndex = 10 Then
            ' Column 10 targets the finance lease form and is fed the same way as column 7.
            If Not dgvResAddtions.CurrentRow.Cells.Item(10).Value = 0 Then
                M_FinanceLeaseCreditor.gSubCategory = dgvResAddtions.CurrentRow.Cells.Item("SubCategoryID").Value
                M_FinanceLeaseCreditor.gPeriod = cmbPeriod.SelectedValue
                CountCellClickTimes = 0
                pclsErrorReport.ShowForm("M_FinanceLeaseCreditor", mdiMain, "Finance Lease Opening Balance Adjustments/Additions", lstrFormName, Nothing)

                If lstrFormName = "" Then
                    FinDefTax.mdiMain.AddPanel("M_FinanceLeaseCreditor", "Finance Lease Opening Balance Adjustments/Additions")
                End If
            End If

        End If


    End Sub

    ''' <summary>
    ''' Same pattern as dgvResAddtions_CellClick, but with two columns: 7 opens the balancing
    ''' allowance form and 8 the capital allowance detail form.
    ''' </summary>
    Private Sub dgvCostDisposal_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvCostDisposal.CellClick
        Dim lstrFormName As String
        Dim lobjTrx_CapitalAllowance As New Trx_CapitalAllowanceDetail
        Dim lobjTrx_BalancingAllowanceCharges As New Trx_BalancingAllowanceCharges
        ' Shares the double-click guard with the other grids.
        If CountCellClickTimes = 1 Then
            Exit Sub
        End If

        If dgvCostDisposal.Rows.Count <= 0 OrElse e.RowIndex < 0 Then Exit Sub

        If e.ColumnIndex = 7 Then
            If Not dgvCostDisposal.CurrentRow.Cells.Item(7).Value = 0 Then
                Trx_BalancingAllowanceCharges.gSubCategory = dgvCostDisposal.CurrentRow.Cells.Item("SubCategoryID").Value
                Trx_BalancingAllowanceCharges.gPeriod = cmbPeriod.SelectedValue
                CountCellClickTimes = 0
                pclsErrorReport.ShowForm("Trx_BalancingAllowanceCharges", mdiMain, "Disposal/Written Off (With Computation of Balancing Allowances/Charges)", lstrFormName, Nothing)

                If lstrFormName = "" Then
                    FinDefTax.mdiMain.AddPanel("Trx_BalancingAllowanceCharges", "Disposal/Written Off (With Computation of Balancing Allowances/Charges)")
                End If
            End If

        ElseIf e.ColumnIndex = 8 Then
            If Not dgvCostDisposal.CurrentRow.Cells.Item(8).Value = 0 Then
                Trx_CapitalAllowanceDetail.gSubCategory = dgvCostDisposal.CurrentRow.Cells.Item("SubCategoryID").Value
                Trx_CapitalAllowanceDetail.gPeriod = cmbPeriod.SelectedValue
                CountCellClickTimes = 0
                pclsErrorReport.ShowForm("Trx_CapitalAllowanceDetail", mdiMain, "Capital Allowance Data Entry (Detail)", lstrFormName, Nothing)

                If lstrFormName = "" Then
                    FinDefTax.mdiMain.AddPanel("Trx_CapitalAllowanceDetail", "Capital Allowance Data Entry (Detail)")
                End If
            End If
        End If

    End Sub


    ''' <summary>
    ''' Disposal grid version. Columns 7 and 8 both lead to the balancing allowance form, column 9
    ''' to the capital allowance detail form, and column 10 to the settlement form.
    ''' </summary>
    Private Sub dgvResDisposal_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvResDisposal.CellClick
        Dim lstrFormName As String
        Dim lobjTrx_CapitalAllowance As New Trx_CapitalAllowanceDetail
        Dim lobjTrx_BalancingAllowanceCharges As New Trx_BalancingAllowanceCharges
        Dim lobjTrx_RepaymentSettlement As New Trx_RepaymentSettlement
        If CountCellClickTimes = 1 Then
            Exit Sub
        End If

        If dgvResDisposal.Rows.Count <= 0 OrElse e.RowIndex < 0 Then Exit Sub

        If e.ColumnIndex = 7 Or e.ColumnIndex = 8 Then
            ' The form opens if either column 7 or column 8 is nonzero, whichever was clicked. For
            ' example, clicking column 8 holding 0 still opens it when column 7 holds 5.
            If Not dgvResDisposal.CurrentRow.Cells.Item(7).Value = 0 Or Not dgvResDisposal.CurrentRow.Cells.Item(8).Value = 0 Then
                Trx_BalancingAllowanceCharges.gSubCategory = dgvResDisposal.CurrentRow.Cells.Item("SubCategoryID").Value
                Trx_BalancingAllowanceCharges.gPeriod = cmbPeriod.SelectedValue
                CountCellClickTimes = 0
                pclsErrorReport.ShowForm("Trx_BalancingAllowanceCharges", mdiMain, "Disposal/Written Off (With Computation of Balancing Allowances/Charges)", lstrFormName, Nothing)

                If lstrFormName = "" Then
                    FinDefTax.mdiMain.AddPanel("Trx_BalancingAllowanceCharges", "Disposal/Written Off (With Computation of Balancing Allowances/Charges)")
                End If
            End If

        ElseIf e.ColumnIndex = 9 Then
            If Not dgvResDisposal.CurrentRow.Cells.Item(9).Value = 0 Then

                Trx_CapitalAllowanceDetail.gSubCategory = dgvResDisposal.CurrentRow.Cells.Item("SubCategoryID").Value
                Trx_CapitalAllowanceDetail.gPeriod = cmbPeriod.SelectedValue
                CountCellClickTimes = 0
                pclsErrorReport.ShowForm("Trx_CapitalAllowanceDetail", mdiMain, "Capital Allowance Data Entry (Detail)", lstrFormName, Nothing)

                If lstrFormName = "" Then
                    FinDefTax.mdiMain.AddPanel("Trx_CapitalAllowanceDetail", "Capital Allowance Data Entry (Detail)")
                End If
            End If
        ElseIf e.ColumnIndex = 10 Then
            If Not dgvResDisposal.CurrentRow.Cells.Item(10).Value = 0 Then

                Trx_RepaymentSettlement.gSubCategory = dgvResDisposal.CurrentRow.Cells.Item("SubCategoryID").Value
                Trx_RepaymentSettlement.gPeriod = cmbPeriod.SelectedValue
                ' Only this path sets gPaymentType, fixing it to DISPOSAL before the settlement
                ' form is shown.
                Trx_RepaymentSettlement.gPaymentType = "DISPOSAL"
                CountCellClickTimes = 0
                pclsErrorReport.ShowForm("Trx_RepaymentSettlement", mdiMain, "Payment of Installment / Settlement", lstrFormName, Nothing)

                If lstrFormName = "" Then
                    FinDefTax.mdiMain.AddPanel("Trx_RepaymentSettlement", "Payment of Installment / Settlement")
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Closes directly, without the gf_CloseForm path used by the toolbar.
    ''' </summary>
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Shared by the three CA sum text boxes. It passes only the period, as gFPeriod, and never
    ''' checks the click counter, so a double-click here always opens the summary form.
    ''' </summary>
    Private Sub txtResAddCASum_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtResAddCASum.DoubleClick, txtCostCASum.DoubleClick, txtResDisposalCASum.DoubleClick
        Dim lstrFormName As String
        Dim lobjTrx_TaxWrittenDown As New Trx_TaxWrittenDown
        Trx_TaxWrittenDown.gFPeriod = cmbPeriod.SelectedValue
        pclsErrorReport.ShowForm("Trx_TaxWrittenDown", mdiMain, "Capital Allowance Data Entry (Summary)", lstrFormName, Nothing)
        If lstrFormName = "" Then
            FinDefTax.mdiMain.AddPanel("Trx_TaxWrittenDown", "Capital Allowance Data Entry (Summary)")
        End If
    End Sub

    ''' <summary>
    ''' Marks a double-click so the CellClick handlers of all three grids return early.
    ''' </summary>
    Private Sub dgvCostDisposal_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvCostDisposal.CellDoubleClick
        CountCellClickTimes = 1
    End Sub

    Private Sub dgvResAddtions_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvResAddtions.CellDoubleClick
        CountCellClickTimes = 1
    End Sub

    Private Sub dgvResDisposal_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvResDisposal.CellDoubleClick
        CountCellClickTimes = 1
    End Sub

    ''' <summary>
    ''' Leaving a cell clears the double-click mark so single clicks open forms again.
    ''' </summary>
    Private Sub dgvResAddtions_CellLeave(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvResAddtions.CellLeave
        CountCellClickTimes = 0
    End Sub

    Private Sub dgvCostDisposal_CellLeave(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvCostDisposal.CellLeave
        CountCellClickTimes = 0
    End Sub

    Private Sub dgvResDisposal_CellLeave(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvResDisposal.CellLeave
        CountCellClickTimes = 0
    End Sub
End Class
