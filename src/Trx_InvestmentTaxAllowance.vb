''' <summary>
''' Windows Forms screen for keeping investment tax allowance records by period. It has a summary
''' tab at index 0 and an entry tab at index 1. Loading, tab switches and toolbar buttons send work
''' to pclsInvestmentTaxAllowance to initialize, clear, retrieve, validate, save or delete.
''' mblnInitialize stops record retrieval while controls are filled by code, and mblnDirty tracks
''' unsaved edits for the close and leave prompts. The Validated handlers add each entry to its
''' brought-forward figure and then recompute three group totals in a fixed chain.
''' </summary>
Public Class Trx_InvestmentTaxAllowance
    ''' <summary>
    ''' Year and period of the record opened from the grid. Both are cleared by New and by returning
    ''' to the summary tab, so a save with an empty sFPeriod passes "" to gf_SaveRecord.
    ''' </summary>
    Dim sFYear, sFPeriod As String
    Dim pclsInvestmentTaxAllowance As New clsInvestmentTaxAllowance
    Dim mblnDirty As clsData.Modified
    ''' <summary>
    ''' Set to 1 whenever a record is loaded into the entry tab and to 0 on the summary tab.
    ''' </summary>
    Dim DeleteDirty As Integer
    Dim mblnInitialize As clsData.FormInitialize

    Private Sub Trx_InvestmentTaxAllowance_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' InitializeStart must be set before the helpers fill the controls, so DataTextChanged
        ' skips record retrieval while they run.
        mblnInitialize = clsData.FormInitialize.InitializeStart
        mblnInitialize = clsData.FormInitialize.InitializeStart
        pclsInvestmentTaxAllowance.gf_SetMaxlength(Me, "Trx_InvestmentTaxAllowance", Nothing)
        pclsInvestmentTaxAllowance.gf_IntializeForm(Me)
        mblnInitialize = clsData.FormInitialize.InitializeEnd
        ' The fills above fire DataTextChanged, which marks the form Dirty, so the form is reset
        ' to Clean once loading ends.
        mblnDirty = clsData.Modified.Clean
    End Sub
    'Display history period data
    Private Sub DataTextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtStatutory.TextChanged, txtBalBF.TextChanged, txtRemarks.TextChanged, txtUtilised.TextChanged, txtOther.TextChanged, txtAmount.TextChanged, txtCurrentYear.TextChanged, txtHistoricalAdj.TextChanged, cmbPeriod.SelectedIndexChanged, cmbYear.SelectedIndexChanged
        ' A period change always runs the ITADataLock check. It runs the historical adjustment
        ' period check only when gTransactionYearType is not "YEAR".
        If sender.Equals(cmbPeriod) Then
            If gTransactionYearType <> "YEAR" Then
                gclsHistoricalAdjPeriod.gf_CheckHistoricalAdjPeriod(Me, cmbPeriod.Text)
                gclsHistoricalAdjPeriod.gf_CheckHisAdjDataLock(Me, "ITADataLock", cmbPeriod.Text)
            Else
                gclsHistoricalAdjPeriod.gf_CheckHisAdjDataLock(Me, "ITADataLock", cmbPeriod.Text)
            End If
        End If

        ' Retrieval happens only for user changes to cmbPeriod, not for values set during load or
        ' a tab switch.
        If mblnInitialize <> clsData.FormInitialize.InitializeStart Then
            If sender.Equals(cmbPeriod) Then
                pclsInvestmentTaxAllowance.gf_RetrieveRecord(Me, cmbPeriod.SelectedValue, "")
            End If

        End If

        ' Every change marks the form Dirty, including changes made during initialization, so
        ' callers set it back to Clean afterwards.
        mblnDirty = clsData.Modified.Dirty
    End Sub
    'Display selected record
    Private Sub dgInvestmentTaxAllowance_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgInvestmentTaxAllowance.CellDoubleClick
        If dgInvestmentTaxAllowance.RowCount <= 0 Then
            Exit Sub
        End If
        ' Grid cells 1 and 2 hold year and period. sFPeriod becomes the key the later save uses.
        sFYear = dgInvestmentTaxAllowance.CurrentRow.Cells(1).Value
        sFPeriod = dgInvestmentTaxAllowance.CurrentRow.Cells(2).Value
        ' If the tab actually changes, the Selected handler first loads the "NextPeriod" record;
        ' the next line then replaces it with the chosen period.
        tabInvestmentTaxAllowance.SelectTab("TabNewInvestmentTaxAllowance")
        pclsInvestmentTaxAllowance.gf_RetrieveRecord(Me, sFPeriod, "")
        gclsHistoricalAdjPeriod.gf_CheckHistoricalAdjPeriod(Me, sFPeriod)
        DeleteDirty = 1
        mblnDirty = clsData.Modified.Clean
    End Sub
    'Tab menu's coding
    Private Sub ToolBar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles NewToolStripButton.Click, SaveToolStripButton.Click, DeleteToolStripButton.Click, CloseToolStripButton.Click
        Dim intErrorCode As Integer
        ' Buttons are matched by control Name, so renaming a button breaks its case.
        Select Case sender.name
            Case "SaveToolStripButton"
                ' Save and Delete do nothing on the summary tab.
                If tabInvestmentTaxAllowance.SelectedIndex = 0 Then
                    Exit Sub
                End If
                If Me.SaveToolStripButton.Enabled = False Then
                    Exit Sub
                End If

                If pclsInvestmentTaxAllowance.gf_Validate(Me) = True Then
                    pclsInvestmentTaxAllowance.gf_SaveRecord(Me, sFPeriod)
                    pclsInvestmentTaxAllowance.gf_IntializeForm(Me)
                    pclsInvestmentTaxAllowance.gf_ClearForm(Me)
                    mblnDirty = clsData.Modified.Clean
                    tabInvestmentTaxAllowance.SelectTab("tabpSummary")
                End If
            Case "NewToolStripButton"
                sFYear = ""
                sFPeriod = ""
                pclsInvestmentTaxAllowance.gf_ClearForm(Me)
                tabInvestmentTaxAllowance.SelectTab("TabNewInvestmentTaxAllowance")
                mblnDirty = clsData.Modified.Clean

            Case "DeleteToolStripButton"
                If tabInvestmentTaxAllowance.SelectedIndex = 0 Then
                    Exit Sub
                End If
                ' A result of 0 from gf_CheckRow shows a message and deletes nothing. Any other
                ' result asks for confirmation first.
                intErrorCode = pclsInvestmentTaxAllowance.gf_CheckRow(Me, cmbPeriod.SelectedValue)
                If intErrorCode = 0 Then
                    clsData.gf_CheckInfo(clsData.Modified.Dirty)
                    Exit Select
                Else
                    If clsData.gf_DeleteInfo(clsData.Modified.Dirty, False) = DialogResult.Yes Then
                        pclsInvestmentTaxAllowance.gf_DeleteRecord(Me)
                        pclsInvestmentTaxAllowance.gf_IntializeForm(Me)
                        pclsInvestmentTaxAllowance.gf_ClearForm(Me)
                        mblnDirty = clsData.Modified.Clean
                        tabInvestmentTaxAllowance.SelectTab("tabpSummary")
                    End If
                End If
            Case "CloseToolStripButton"
                ' If the user chooses to save on close, a failed validation leaves mblnDirty
                ' Dirty, so the close is abandoned.
                If clsData.gf_CloseForm(Me, mblnDirty) = DialogResult.Yes Then
                    ' Close is re-entered only when the save left mblnDirty Clean, so the second
                    ' pass hands gf_CloseForm a clean form.
                    ToolBar_Click(SaveToolStripButton, e)
                    If mblnDirty <> clsData.Modified.Clean Then
                        Exit Select
                    End If
                    ToolBar_Click(CloseToolStripButton, e)
                End If
            Case Else
        End Select
    End Sub
    'Tab control's coding
    Private Sub tabInvestmentTaxAllowance_Selected(ByVal sender As Object, ByVal e As System.Windows.Forms.TabControlEventArgs) Handles tabInvestmentTaxAllowance.Selected
        Dim intErr As Integer
        ' This holds off DataTextChanged retrieval while the tab's controls are reset or filled.
        mblnInitialize = clsData.FormInitialize.InitializeStart
        Select Case tabInvestmentTaxAllowance.SelectedIndex
            Case 0
                pclsInvestmentTaxAllowance.gf_IntializeForm(Me)
                pclsInvestmentTaxAllowance.gf_ClearForm(Me)
                DeleteDirty = 0
                mblnDirty = clsData.Modified.Clean
                sFYear = ""
                sFPeriod = ""
            Case 1
                ' An empty period with the "NextPeriod" mode lets the helper pick which record to
                ' show.
                pclsInvestmentTaxAllowance.gf_RetrieveRecord(Me, "", "NextPeriod")
                DeleteDirty = 1
                mblnDirty = clsData.Modified.Clean
            Case Else
        End Select
        mblnInitialize = clsData.FormInitialize.InitializeEnd
    End Sub
    Private Sub txtGroupTot1_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtHistoricalAdj.Validated, txtBalBF.Validated
        ' Group total 1 is BalBF plus HistoricalAdj, with empty boxes counted as 0 (1000 + 200 =
        ' 1200). It then chains into totals 2 and 3. Non-numeric text makes CDbl throw.
        txtGroupTot1.Text = If(txtBalBF.Text <> "", CDbl(txtBalBF.Text), 0) + If(txtHistoricalAdj.Text <> "", CDbl(txtHistoricalAdj.Text), 0)
        txtGroupTot2_Validated(Nothing, Nothing)
    End Sub


    Private Sub txtGroupTot2_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCurrentYear.Validated, txtUtilised.Validated, txtOther.Validated, txtAmount.Validated, txtAmount.Validated, txtGroupTot2.Validated
        ' Total 2 is TotCurrentYear + TotOther - TotAmount, e.g. 500 + 100 - 50 = 550. Total 3 is
        ' GroupTot1 + GroupTot2 - TotUtilised, e.g. 1200 + 550 - 300 = 1450. This handler also
        ' fires directly on the entry boxes' Validated events, and the per-field handlers call it
        ' again after updating their totals, so the last pass uses current figures.
        txtGroupTot2.Text = (If(txtTotCurrentYear.Text <> "", CDbl(txtTotCurrentYear.Text), 0) + If(txtTotOther.Text <> "", CDbl(txtTotOther.Text), 0) - If(txtTotAmount.Text <> "", CDbl(txtTotAmount.Text), 0))
        txtGroupTot3.Text = (If(txtGroupTot1.Text <> "", CDbl(txtGroupTot1.Text), 0) + If(txtGroupTot2.Text <> "", CDbl(txtGroupTot2.Text), 0) - If(txtTotUtilised.Text <> "", CDbl(txtTotUtilised.Text), 0))
    End Sub
    Private Sub txtCurrentYear_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCurrentYear.Validated
        ' Stored as a positive figure; the group totals do the subtracting. These lines read the
        ' text with IsDBNumberNull, so an empty box counts as 0.
        If IsDBNumberNull(txtCurrentYear.Text) < 0 Then
            ' For example, -250 becomes 250.
            txtCurrentYear.Text = IsDBNumberNull(txtCurrentYear.Text) * -1
        End If
        ' The current-year total is the brought-forward figure plus this period's entry.
        txtTotCurrentYear.Text = IsDBNumberNull(txtBFCurrentYear.Text) + IsDBNumberNull(txtCurrentYear.Text)
        txtGroupTot2_Validated(Nothing, Nothing)
    End Sub

    Private Sub txtAmt_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAmount.Validated
        ' A negative amount is flipped to positive in the same way before it is totalled and
        ' subtracted in group total 2.
        If IsDBNumberNull(txtAmount.Text) < 0 Then
            txtAmount.Text = IsDBNumberNull(txtAmount.Text) * -1
        End If
        txtTotAmount.Text = IsDBNumberNull(txtBFAmount.Text) + IsDBNumberNull(txtAmount.Text)
        txtGroupTot2_Validated(Nothing, Nothing)
    End Sub


    Private Sub txtOthers_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtOther.Validated
        ' Other is not sign-flipped, so a negative entry here lowers group total 2 directly.
        txtTotOther.Text = IsDBNumberNull(txtBFOther.Text) + IsDBNumberNull(txtOther.Text)
        txtGroupTot2_Validated(Nothing, Nothing)
    End Sub

    Private Sub txtUtilised_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtUtilised.Validated
        ' Utilised is kept positive because group total 3 subtracts its total.
        If IsDBNumberNull(txtUtilised.Text) < 0 Then
            txtUtilised.Text = IsDBNumberNull(txtUtilised.Text) * -1
        End If
        txtTotUtilised.Text = IsDBNumberNull(txtBFUtilised.Text) + IsDBNumberNull(txtUtilised.Text)
        txtGroupTot2_Validated(Nothing, Nothing)
    End Sub

    Private Sub TabNewInvestmentTaxAllowance_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabNewInvestmentTaxAllowance.Leave
        ' When focus leaves the entry tab, the user is prompted unless the Close button is
        ' pressed. Yes saves. mblnDirty is then set to Clean whatever the answer, so edits
        ' declined here are not prompted for again.
        If Not CloseToolStripButton.Pressed Then
            If clsData.gf_CloseForm(mblnDirty) = DialogResult.Yes Then
                ToolBar_Click(SaveToolStripButton, e)
            End If
            mblnDirty = clsData.Modified.Clean
        End If
    End Sub
End Class
