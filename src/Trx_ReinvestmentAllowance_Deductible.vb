''' <summary>
''' A Windows Forms screen with a summary tab and a data-entry tab for reinvestment allowance
''' deductible records, one record per period. Loading, validation, saving, deletion and clearing
''' are handed to a helper object, which gets the form itself so it can read and fill the controls.
''' Picking a period in the combo or double-clicking a summary row retrieves that period's record,
''' and the toolbar buttons save, start a new record, delete or close. Validated handlers on the
''' amount boxes rebuild running totals, and CalGroupTotal derives three group amounts from them. A
''' dirty flag tracks unsaved edits, and an initialize flag stops record retrieval while controls
''' are being filled by code.
''' </summary>
Public Class Trx_ReinvestmentAllowance_Deductible

    ''' <summary>
    ''' Year and period of the row picked on the summary grid; both are emptied for a new record or
    ''' on the summary tab, and sFPeriod is the key passed to gf_SaveRecord.
    ''' </summary>
    Private sFYear As String
    Private sFPeriod As String
    Dim pclsReinvestmentAllowance_Deductible As New clsReinvestmentAllowance_Deductible()
    ''' <summary>
    ''' Set Dirty by any watched text or combo change, and set Clean after load, save, delete, new,
    ''' row pick or tab switch; the close and tab-leave prompts read it.
    ''' </summary>
    Dim mblnDirty As clsData.Modified
    ''' <summary>
    ''' Holds 1 while the entry tab shows a record and 0 on the summary tab.
    ''' </summary>
    Dim DeleteDirty As Integer
    ''' <summary>
    ''' While this is InitializeStart, DataTextChanged skips record retrieval, so filling the combos
    ''' by code does not trigger a reload.
    ''' </summary>
    Private mblnInitialize As clsData.FormInitialize

    Private Sub Trx_ReinvestmentAllowance_Deductible_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Marks initialization so that combo changes raised by gf_SetMaxlength and
        ' gf_IntializeForm do not retrieve a record.
        mblnInitialize = clsData.FormInitialize.InitializeStart
        mblnInitialize = clsData.FormInitialize.InitializeStart
        pclsReinvestmentAllowance_Deductible.gf_SetMaxlength(Me, "Trx_ReinvestmentAllowance_Deductible", Nothing)

        pclsReinvestmentAllowance_Deductible.gf_IntializeForm(Me)
        mblnInitialize = clsData.FormInitialize.InitializeEnd
        ' Starts clean because filling the controls has already fired DataTextChanged and set
        ' Dirty.
        mblnDirty = clsData.Modified.Clean

    End Sub

    Private Sub DataTextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtHistoricalAdj.TextChanged, _
                                                                                                    txtBalBF.TextChanged, _
                                                                                                    txtCurrentYear.TextChanged, _
                                                                                                    txtForfeithed.TextChanged, _
                                                                                                    txtOthers.TextChanged, _
                                                                                                    txtUtilised.TextChanged, _
                                                                                                    txtRemarks.TextChanged, _
                                                                                                    txtStatutoryIncome.TextChanged, _
                                                                                                    cmbYear.SelectedIndexChanged, _
                                                                                                    cmbPeriod.SelectedIndexChanged

        mblnDirty = clsData.Modified.Dirty
        My.Forms.mdiMain.ErrorProvider.Clear()

        ' On a period change the "RADataLock" check runs in both branches, and the historical
        ' adjustment period check is added only when gTransactionYearType is not "YEAR".
        If sender.Equals(cmbPeriod) Then
            If gTransactionYearType <> "YEAR" Then
                gclsHistoricalAdjPeriod.gf_CheckHistoricalAdjPeriod(Me, cmbPeriod.Text)
                '-->Special for RADeductible
                gclsHistoricalAdjPeriod.gf_CheckHisAdjDataLock(Me, "RADataLock", cmbPeriod.Text)
            Else
                gclsHistoricalAdjPeriod.gf_CheckHisAdjDataLock(Me, "RADataLock", cmbPeriod.Text)
            End If
        End If


        ' Retrieval waits until initialization has ended and uses the period combo's SelectedValue
        ' as the key.
        If mblnInitialize <> clsData.FormInitialize.InitializeStart Then
            If sender.Equals(cmbPeriod) Then
                pclsReinvestmentAllowance_Deductible.gf_RetrieveRecord(Me, cmbPeriod.SelectedValue, "")
            End If
        End If
    End Sub
    Private Sub dgReinvestmentAllowance_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgReinvestmentAllowance.CellDoubleClick

        ' On an empty grid a double-click does nothing.
        If dgReinvestmentAllowance.RowCount <= 0 Then
        Else
            ' Cells 1 and 2 hold the year and period, and the period becomes the key for retrieval
            ' and for the later save.
            sFYear = dgReinvestmentAllowance.CurrentRow.Cells(1).Value
            sFPeriod = dgReinvestmentAllowance.CurrentRow.Cells(2).Value

            ' If the tab actually changes, TabReinvestmentAllowance_Selected runs first and
            ' retrieves in "NextPeriod" mode; the retrieval that follows then loads the chosen
            ' period over it.
            TabReinvestmentAllowance.SelectTab("TabNewReinvestmentAllowance")
            pclsReinvestmentAllowance_Deductible.gf_RetrieveRecord(Me, sFPeriod, "")
            gclsHistoricalAdjPeriod.gf_CheckHistoricalAdjPeriod(Me, sFPeriod)

            DeleteDirty = 1
            ' Reset because retrieval filled the controls and fired the change handler.
            mblnDirty = clsData.Modified.Clean

        End If
    End Sub
    Private Sub ToolBar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NewToolStripButton.Click, _
                                                                                                   CloseToolStripButton.Click, _
                                                                                                   SaveToolStripButton.Click, _
                                                                                                   DeleteToolStripButton.Click
        Dim Iresult As Integer

        ' Dispatches on the control's name, so Close can call back in here for Save and Close.
        Select Case sender.name
            Case "SaveToolStripButton"
                ' Save is ignored on the summary tab (index 0) or while the button is disabled; if
                ' gf_Validate returns False, nothing is saved and the dirty flag stays as it was.
                If TabReinvestmentAllowance.SelectedIndex = 0 Then Exit Sub
                If SaveToolStripButton.Enabled = False Then Exit Sub
                If pclsReinvestmentAllowance_Deductible.gf_Validate(Me) = True Then
                    pclsReinvestmentAllowance_Deductible.gf_SaveRecord(Me, sFPeriod)
                    pclsReinvestmentAllowance_Deductible.gf_IntializeForm(Me)
                    pclsReinvestmentAllowance_Deductible.gf_ClearForm(Me)

                    mblnDirty = clsData.Modified.Clean
                    TabReinvestmentAllowance.SelectTab("tabpSummary")
                End If

            Case "NewToolStripButton"
                sFYear = "" : sFPeriod = ""

                pclsReinvestmentAllowance_Deductible.gf_ClearForm(Me)
                TabReinvestmentAllowance.SelectTab("TabNewReinvestmentAllowance")
                mblnDirty = clsData.Modified.Clean

            Case "DeleteToolStripButton"
                If TabReinvestmentAllowance.SelectedIndex = 0 Then Exit Sub
                ' A result of 0 from gf_CheckRow stops the delete after an info message.
                Iresult = pclsReinvestmentAllowance_Deductible.gf_CheckRow(Me, cmbPeriod.SelectedValue)

                If Iresult = 0 Then
                    clsData.gf_CheckInfo(clsData.Modified.Dirty)
                    Exit Sub
                End If

                ' Deletes only on a Yes confirmation, then resets the form and returns to the
                ' summary tab.
                If clsData.gf_DeleteInfo(clsData.Modified.Dirty, False) = DialogResult.Yes Then
                    pclsReinvestmentAllowance_Deductible.gf_DeleteRecord(Me)
                    pclsReinvestmentAllowance_Deductible.gf_IntializeForm(Me)
                    pclsReinvestmentAllowance_Deductible.gf_ClearForm(Me)
                    mblnDirty = clsData.Modified.Clean
                    TabReinvestmentAllowance.SelectTab("tabpSummary")
                End If

            Case "CloseToolStripButton"
                If clsData.gf_CloseForm(Me, mblnDirty) = DialogResult.Yes Then
                    ' Saves, then runs Close again only when the save left the form clean, so the
                    ' second pass sees a clean form.
                    ToolBar_Click(SaveToolStripButton, e)
                    If mblnDirty = clsData.Modified.Clean Then
                        ToolBar_Click(CloseToolStripButton, e)
                    End If
                End If

        End Select

    End Sub

    Private Sub TabReinvestmentAllowance_Selected(ByVal sender As Object, ByVal e As System.Windows.Forms.TabControlEventArgs) Handles TabReinvestmentAllowance.Selected
        ' Raised so that combo changes made while filling the tab do not retrieve records through
        ' DataTextChanged.
        mblnInitialize = clsData.FormInitialize.InitializeStart

        Select Case TabReinvestmentAllowance.SelectedIndex
            Case 0 'Summary
                pclsReinvestmentAllowance_Deductible.gf_IntializeForm(Me)
                pclsReinvestmentAllowance_Deductible.gf_ClearForm(Me)
                DeleteDirty = 0
                mblnDirty = clsData.Modified.Clean
                sFYear = "" : sFPeriod = ""

            Case 1 'Data Entry
                ' Entering the data tab retrieves with an empty period and "NextPeriod" mode
                ' rather than a specific period.
                pclsReinvestmentAllowance_Deductible.gf_RetrieveRecord(Me, "", "NextPeriod")
                DeleteDirty = 1
                mblnDirty = clsData.Modified.Clean

        End Select

        mblnInitialize = clsData.FormInitialize.InitializeEnd
    End Sub
    Private Sub txtHistoricalAdj_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtHistoricalAdj.Validated
        CalGroupTotal()
    End Sub

    Private Sub txtCurrentYear_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCurrentYear.Validated
        ' Negative current-year, forfeited and utilised amounts are reset to "0", while Others
        ' keeps negatives. Each total is brought-forward plus current, for example BF 100 plus 50
        ' gives 150.
        If IsDBNumberNull(txtCurrentYear.Text) < 0 Then
            txtCurrentYear.Text = "0"
        End If
        txtTotCurrentYear.Text = IsDBNumberNull(txtBFCurrentYear.Text) + IsDBNumberNull(txtCurrentYear.Text)
        CalGroupTotal()
    End Sub

    Private Sub txtForfeithed_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtForfeithed.Validated
        If IsDBNumberNull(txtForfeithed.Text) < 0 Then
            txtForfeithed.Text = "0"
        End If
        txtTotForfeithed.Text = IsDBNumberNull(txtBFForfeithed.Text) + IsDBNumberNull(txtForfeithed.Text)
        CalGroupTotal()
    End Sub

    Private Sub txtOthers_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtOthers.Validated
        txtTotOthers.Text = IsDBNumberNull(txtBFOthers.Text) + IsDBNumberNull(txtOthers.Text)
        CalGroupTotal()
    End Sub

    Private Sub txtUtilised_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtUtilised.Validated
        If IsDBNumberNull(txtUtilised.Text) < 0 Then
            txtUtilised.Text = "0"
        End If
        txtTotUtilised.Text = IsDBNumberNull(txtBFUtilised.Text) + IsDBNumberNull(txtUtilised.Text)

        CalGroupTotal()
    End Sub

    Private Sub CalGroupTotal()
        ' Worked example: HistoricalAdj 10 and BalBF 90 give Grp1 100; TotCurrent 150 plus
        ' TotOthers 20 minus TotForfeited 30 gives Grp2 140; 100 plus 140 minus TotUtilised 40
        ' gives Grp3 200. Groups 2 and 3 read the total boxes through CDbl, so those boxes must
        ' hold numbers when this runs.
        txtGrpAmt1.Text = IsDBNumberNull(txtHistoricalAdj.Text) + IsDBNumberNull(txtBalBF.Text)
        txtGrpAmt2.Text = CDbl(txtTotCurrentYear.Text) + CDbl(txtTotOthers.Text) - CDbl(txtTotForfeithed.Text)
        txtGrpAmt3.Text = CDbl(txtGrpAmt1.Text) + CDbl(txtGrpAmt2.Text) - CDbl(txtTotUtilised.Text)
    End Sub

    Private Sub TabNewReinvestmentAllowance_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabNewReinvestmentAllowance.Leave
        ' Leaving the entry tab during a Close click skips this prompt, because Close asks on its
        ' own.
        If CloseToolStripButton.Pressed = True Then Exit Sub
        ' On Yes the record is saved. The flag is cleared whatever the answer, so declining drops
        ' the unsaved-change tracking.
        If clsData.gf_CloseForm(mblnDirty) = DialogResult.Yes Then
            ToolBar_Click(SaveToolStripButton, e)
        End If
        mblnDirty = clsData.Modified.Clean
    End Sub

End Class
