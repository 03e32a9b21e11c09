''' <summary>
''' A data-entry form for unrealised-gain expenditure records, with a summary grid tab and an edit
''' tab, that hands loading, validation, saving and deleting to a shared helper object. Form-level
''' fields carry the current account code, year and period between event handlers. mblnDirty tracks
''' unsaved edits, and mblnInitialize suppresses record retrieval while controls are filled by code.
''' Opening the edit tab, double-clicking a grid row, or changing the period or item combo loads a
''' record into the controls. Toolbar buttons then save, delete, reset or close, and a save or
''' delete returns to the summary tab.
''' </summary>
Public Class Trx_ExpendituresUnrealisedGain
    Dim sFYear, sFPeriod As String
    Dim AccCode As Integer
    Dim pclsExpendituresUnrealisedGain As New clsExpendituresUnrealisedGain
    ''' <summary>
    ''' Set to Dirty by every control change in DataTextChanged and reset to Clean after load,
    ''' retrieval, save, delete or new; the close and tab-leave prompts read it.
    ''' </summary>
    Dim mblnDirty As clsData.Modified
    Dim DeleteDirty As Integer
    ''' <summary>
    ''' While this is InitializeStart, DataTextChanged skips record retrieval, so filling controls
    ''' by code does not start nested loads.
    ''' </summary>
    Dim mblnInitialize As clsData.FormInitialize

    Private Sub Trx_ExpendituresUnrealisedGain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        mblnInitialize = clsData.FormInitialize.InitializeStart
        mblnInitialize = clsData.FormInitialize.InitializeStart
        ' The WHERE 1=2 condition matches no rows, so only the column layout of the joined tables
        ' reaches gf_SetMaxlength.
        pclsExpendituresUnrealisedGain.gf_SetMaxlength(Me, " ", "SELECT * From Trx_ExpendituresUnrealizedGain INNER JOIN M_AccCode ON Trx_ExpendituresUnrealizedGain.AccCode =M_AccCode.AccCode WHERE 1=2")
        pclsExpendituresUnrealisedGain.gf_IntializeForm(Me)
        mblnInitialize = clsData.FormInitialize.InitializeEnd
        ' Set to Clean last so the change events raised during initialization do not leave the
        ' form marked as modified.
        mblnDirty = clsData.Modified.Clean
    End Sub
    Private Sub DataTextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtHistoricalAdj.TextChanged, txtBalBf.TextChanged, txtClosingBalance.TextChanged, txtMovement.TextChanged, cmbPeriod.SelectedIndexChanged, cmbFinancialYear.SelectedIndexChanged, cmbItemDesc.TextChanged, cmbItemDesc.SelectedIndexChanged
        mdiMain.ErrorProvider.Clear()

        ' The data-lock check runs in both branches; the historical-period check is skipped only
        ' when gTransactionYearType is "YEAR".
        If sender.Equals(cmbPeriod) = True Then
            If gTransactionYearType <> "YEAR" Then
                gclsHistoricalAdjPeriod.gf_CheckHistoricalAdjPeriod(Me, cmbPeriod.Text)
                gclsHistoricalAdjPeriod.gf_CheckHisAdjDataLock(Me, "DEUGDataLock", cmbPeriod.Text)
            Else
                gclsHistoricalAdjPeriod.gf_CheckHisAdjDataLock(Me, "DEUGDataLock", cmbPeriod.Text)
            End If
        End If

        ' Only a period or item change reloads, using the account code read back from the form and
        ' the selected period value.
        If mblnInitialize <> clsData.FormInitialize.InitializeStart Then
            If sender.Equals(cmbPeriod) = True Or sender.Equals(cmbItemDesc) = True Then
                AccCode = (pclsExpendituresUnrealisedGain.gf_CheckAccCodeChanged(Me))
                pclsExpendituresUnrealisedGain.gf_RetrieveRecord(Me, AccCode, CStr(cmbPeriod.SelectedValue), "")
            End If
        End If
        ' Every change ends Dirty, including changes made by code, so code that fills controls
        ' must reset to Clean afterwards.
        mblnDirty = clsData.Modified.Dirty
    End Sub

    Private Sub dgExpendUnRealised_CellDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgExpendUnRealised.CellDoubleClick
        If dgExpendUnRealised.RowCount <= 0 Then Exit Sub
        tabExpendUnrealised.SelectTab("tabpNewExpendUnrealised")
        ' Cells 4, 2 and 3 of the current row supply the account code, year and period, so the
        ' grid columns must keep these positions.
        AccCode = dgExpendUnRealised.CurrentRow.Cells(4).Value
        sFYear = dgExpendUnRealised.CurrentRow.Cells(2).Value
        sFPeriod = dgExpendUnRealised.CurrentRow.Cells(3).Value
        pclsExpendituresUnrealisedGain.gf_RetrieveRecord(Me, AccCode, sFPeriod, "")
        gclsHistoricalAdjPeriod.gf_CheckHistoricalAdjPeriod(Me, sFPeriod)
        DeleteDirty = 1
        ' Set to Clean after retrieval so the values just loaded are not treated as user edits.
        mblnDirty = clsData.Modified.Clean

    End Sub

    Private Sub ToolBar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SaveToolStripButton.Click, NewToolStripButton.Click, DeleteToolStripButton.Click, CloseToolStripButton.Click
        Dim sAccCode As String

        ' Dispatches on the control name; other handlers call this method directly with a button
        ' as sender to reuse its logic.
        Select Case sender.name
            Case "SaveToolStripButton"
                ' Index 0 is the summary tab, so saving happens only from the edit tab.
                If tabExpendUnrealised.SelectedIndex = 0 Then Exit Sub
                If SaveToolStripButton.Enabled = False Then Exit Sub
                If pclsExpendituresUnrealisedGain.gf_Validate(Me) Then
                    ' A selected item value of 0 falls back to the stored account code; for
                    ' example, combo 0 with AccCode 12 saves "12", while combo 5 saves "5".
                    pclsExpendituresUnrealisedGain.gf_SaveRecord(Me, CStr(IIf(cmbItemDesc.SelectedValue = 0, AccCode, cmbItemDesc.SelectedValue)))
                    pclsExpendituresUnrealisedGain.gf_IntializeForm(Me)
                    pclsExpendituresUnrealisedGain.gf_ClearForm(Me)
                    mblnDirty = clsData.Modified.Clean
                    tabExpendUnrealised.SelectTab("tabpSummary")
                End If

            Case "NewToolStripButton"
                AccCode = "0"
                sFYear = ""
                sFPeriod = ""
                pclsExpendituresUnrealisedGain.gf_ClearForm(Me)
                tabExpendUnrealised.SelectTab("tabpNewExpendUnrealised")
                mblnDirty = clsData.Modified.Clean

            Case "DeleteToolStripButton"
                If tabExpendUnrealised.SelectedIndex = 0 Then Exit Sub

                ' An empty result means no record exists for this account and period, so the user
                ' is informed and nothing is deleted.
                sAccCode = pclsExpendituresUnrealisedGain.gf_CheckAccCode(Me, AccCode, CStr(cmbPeriod.SelectedValue))
                If sAccCode = "" Then
                    clsData.gf_CheckInfo(clsData.Modified.Dirty)
                    Exit Sub
                End If
                If clsData.gf_DeleteInfo(clsData.Modified.Dirty, False) = Windows.Forms.DialogResult.Yes Then
                    pclsExpendituresUnrealisedGain.gf_DeleteRecord(Me)
                    pclsExpendituresUnrealisedGain.gf_IntializeForm(Me)
                    pclsExpendituresUnrealisedGain.gf_ClearForm(Me)
                    mblnDirty = clsData.Modified.Clean
                    tabExpendUnrealised.SelectTab("tabpSummary")
                End If

            Case "CloseToolStripButton"
                If clsData.gf_CloseForm(Me, mblnDirty) = Windows.Forms.DialogResult.Yes Then
                    ' Close is re-entered only when the save left mblnDirty Clean, so the second
                    ' pass hands a clean state to gf_CloseForm.
                    ToolBar_Click(SaveToolStripButton, e)
                    If mblnDirty <> clsData.Modified.Clean Then Exit Sub
                    ToolBar_Click(CloseToolStripButton, e)
                End If

        End Select

    End Sub

    Private Sub tabNonDeductibleExpensesPD_Selected(ByVal sender As Object, ByVal e As System.Windows.Forms.TabControlEventArgs) Handles tabExpendUnrealised.Selected
        ' Held at InitializeStart for the whole tab switch so the control changes made by clear or
        ' retrieve do not trigger another retrieval.
        mblnInitialize = clsData.FormInitialize.InitializeStart
        Select Case tabExpendUnrealised.SelectedIndex()
            ' Returning to the summary tab resets the account code, year and period, so no stale
            ' record key carries over to the next edit.
            Case 0
                pclsExpendituresUnrealisedGain.gf_IntializeForm(Me)
                pclsExpendituresUnrealisedGain.gf_ClearForm(Me)
                DeleteDirty = 0
                AccCode = 0
                mblnDirty = clsData.Modified.Clean
                AccCode = "0"
                sFYear = ""
                sFPeriod = ""
            Case 1
                AccCode = (pclsExpendituresUnrealisedGain.gf_CheckAccCodeChanged(Me))
                ' On the edit tab the record is fetched with an empty period and the "NextPeriod"
                ' flag rather than a chosen period.
                pclsExpendituresUnrealisedGain.gf_RetrieveRecord(Me, AccCode, "", "NextPeriod")
                DeleteDirty = 1
                mblnDirty = clsData.Modified.Clean
        End Select
        mblnInitialize = clsData.FormInitialize.InitializeEnd
    End Sub

    Private Sub txtMovement_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtHistoricalAdj.Validated, txtBalBf.Validated, txtClosingBalance.Validated
        ' A negative closing balance is clamped to zero before the movement is derived from it.
        If txtClosingBalance.Text <> "" AndAlso CDbl(txtClosingBalance.Text) < 0 Then
            txtClosingBalance.Text = "0"
        End If
        ' Movement is the closing balance minus historical adjustment minus balance brought
        ' forward, with blanks counted as 0; for example, 500 - 50 - 300 gives 150.
        txtMovement.Text = If(txtClosingBalance.Text <> "", CDbl(txtClosingBalance.Text), 0) _
            - If(txtHistoricalAdj.Text <> "", CDbl(txtHistoricalAdj.Text), 0) _
            - If(txtBalBf.Text <> "", CDbl(txtBalBf.Text), 0)
    End Sub

    Private Sub tabpNewExpendUnrealised_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles tabpNewExpendUnrealised.Leave
        ' Leaving the edit tab by any route other than the Close button offers to save, then
        ' clears the flag whatever the answer, so the same edits are not prompted for again.
        If CloseToolStripButton.Pressed = False Then
            If clsData.gf_CloseForm(mblnDirty) = Windows.Forms.DialogResult.Yes Then
                ToolBar_Click(SaveToolStripButton, e)
            End If
            mblnDirty = clsData.Modified.Clean
        End If
    End Sub

End Class
