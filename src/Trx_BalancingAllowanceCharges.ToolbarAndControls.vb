' Handles the toolbar, tab and field events of the balancing allowance and charge form, and keeps
' its derived amounts in step as the user types. Save, New, Delete and Close all go through one
' handler. It resolves the transaction ID from the subcategory, period and item description, then
' passes the form to pclsBalancingAllowanceCharges for the database work. The handlers share the
' mblnDirty flag: any edit marks it Dirty, and each load or reset sets it back to Clean after the
' fields are filled. mblnInitialize suppresses the change logic during loading, and the tab
' Selected handler ends that phase.
Imports FMergeControl
Imports FMergeUtilities.clsData

Partial Public Class Trx_BalancingAllowanceCharges
    Inherits System.Windows.Forms.Form

#Region "Toolbar & Control Events"
    ''' <summary>
    ''' One handler serves all four toolbar buttons, dispatching on the sender's control name. Close
    ''' calls it again with the Save and Close buttons as sender.
    ''' </summary>
    Private Sub ToolBar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles SaveToolStripButton.Click, DeleteToolStripButton.Click, NewToolStripButton.Click, CloseToolStripButton.Click
        Dim iStatus As Integer

        Select Case sender.name
            Case "SaveToolStripButton"
                ' Save needs a main category and subcategory, the detail tab (index 0 is the
                ' summary) and an enabled Save button. Otherwise it returns without a message.
                If cboMCat.SelectedValue Is Nothing Then Exit Sub
                If cmbCatOfAsset.SelectedValue Is Nothing Then Exit Sub
                If tabBalanceAllowanceCharges.SelectedIndex = 0 Then Exit Sub
                If Not SaveToolStripButton.Enabled = True Then Exit Sub
                If pclsBalancingAllowanceCharges.gf_Validate(Me) Then
                    ' CheckTransIDSelectPeriod leaves its result in sTrxID. It must run before
                    ' gf_SaveRecord so the record is matched by subcategory, period text and item
                    ' description rather than by a stale TransID.
                    pclsBalancingAllowanceCharges.CheckTransIDSelectPeriod(Me, cmbCatOfAsset.SelectedValue, cmbPeriod.Text, cmbItemDesc.Text)
                    TransID = pclsBalancingAllowanceCharges.sTrxID

                    mdiMain.ErrorProvider.Clear()
                    pclsBalancingAllowanceCharges.gf_SaveRecord(Me, TransID)

                    pclsBalancingAllowanceCharges.gf_IntializeForm(Me, False)

                    pclsBalancingAllowanceCharges.gf_ClearForm(Me)
                    pclsBalancingAllowanceCharges.gf_ClearForm(Me)
                    ' Clean is set only after clearing, because clearing the fields can raise the
                    ' change events that DataTextChanged turns into Dirty.
                    mblnDirty = Modified.Clean
                    tabBalanceAllowanceCharges.SelectTab("tabpSummary")
                End If

            Case "NewToolStripButton"
                If cboMCat.SelectedValue Is Nothing Then Exit Sub
                If cmbCatOfAsset.SelectedValue Is Nothing Then Exit Sub

                ' A TransID of "0" marks a new record. The summary-tab reset uses the same value.
                TransID = "0"
                tabBalanceAllowanceCharges.SelectTab("tabpNewBABC")
                pclsBalancingAllowanceCharges.gf_ClearForm(Me)
                txtQualiCapitalAllowance.Text = 0
                txtBABC.Text = 0
                mblnDirty = Modified.Clean

            Case "DeleteToolStripButton"
                If cboMCat.SelectedValue Is Nothing Then Exit Sub
                If cmbCatOfAsset.SelectedValue Is Nothing Then Exit Sub
                If tabBalanceAllowanceCharges.SelectedIndex = 0 Then Exit Sub
                ' A status of 0 from gf_CheckRow means there is nothing to delete for this
                ' subcategory and period. The user gets an information prompt and nothing is
                ' removed.
                iStatus = pclsBalancingAllowanceCharges.gf_CheckRow(Me, cmbCatOfAsset.SelectedValue, cmbPeriod.SelectedValue)
                If iStatus = 0 Then
                    gf_CheckInfo(Modified.Dirty)
                    Exit Sub
                End If

                ' Deletion is refused, with an error message, when the threshold check fails. This
                ' check runs before the user is asked to confirm.
                If pclsBalancingAllowanceCharges.gf_ThresholdValidate(Me, True) = False Then
                    gclsError.gf_ErrorHandler("RestrictDisposalToThresholdDelete", MessageBoxButtons.OK, MessageBoxIcon.Error, True)
                    Exit Sub
                End If

                If gf_DeleteInfo(Modified.Dirty, False) = Windows.Forms.DialogResult.Yes Then
                    ' The transaction ID is resolved again at delete time, so the delete targets
                    ' the record matching the current selections.
                    pclsBalancingAllowanceCharges.CheckTransIDSelectPeriod(Me, cmbCatOfAsset.SelectedValue, cmbPeriod.Text, cmbItemDesc.Text)
                    TransID = pclsBalancingAllowanceCharges.sTrxID
                    pclsBalancingAllowanceCharges.gf_DeleteRecord(Me, sSubCat, TransID, cmbPeriod.SelectedValue)

                    pclsBalancingAllowanceCharges.gf_IntializeForm(Me, False)

                    pclsBalancingAllowanceCharges.gf_ClearForm(Me)
                    mblnDirty = Modified.Clean
                    tabBalanceAllowanceCharges.SelectTab("tabpSummary")
                End If

            Case "CloseToolStripButton"
                If gf_CloseForm(Me, mblnDirty) = Windows.Forms.DialogResult.Yes Then
                    ' The form is saved first, and this handler is re-entered for Close only when
                    ' the save left it Clean. The second pass therefore sees no pending changes.
                    ToolBar_Click(Me.SaveToolStripButton, e)
                    ' If the save did not leave the form Clean (for example, validation failed),
                    ' the form stays open.
                    If mblnDirty <> Modified.Clean Then Exit Sub
                    ToolBar_Click(Me.CloseToolStripButton, e)
                End If

        End Select

    End Sub

    ''' <summary>
    ''' Central change tracker for every editable field and combo. Any change marks the form Dirty
    ''' and clears error markers before the load bypass is checked.
    ''' </summary>
    Private Sub DataTextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles _
    cmbPeriod.SelectedIndexChanged, cmbItemDesc.TextChanged, cmbItemDesc.SelectedIndexChanged, txtQualiAccDepreciation.TextChanged, txtQualiCapitalAllowance.TextChanged, txtQualiCost.TextChanged, _
    txtQualiDisposal.TextChanged, txtQualiGainLoss.TextChanged, txtQualiNetCarryingAmount.TextChanged, txtQualiTWDV.TextChanged, txtQualiNotional.TextChanged, _
    txtNonQualiCost.TextChanged, txtNonQualiAccDepreciation.TextChanged, txtNonQualiCapitalAllowance.TextChanged, txtNonQualiDisposal.TextChanged, _
    txtNonQualiGainLoss.TextChanged, txtNonQualiNetCarrying.TextChanged, txtNonQualiNotional.TextChanged, txtNonQualiTWDV.TextChanged, _
    txtBABC.TextChanged, txtNonQualiBABC.TextChanged, cboMCat.SelectedIndexChanged, cmbCatOfAsset.SelectedIndexChanged, _
        chkClawback.CheckedChanged, dtDateOfAcquisition.ValueChanged, cmbFinancialYear.SelectedIndexChanged

        mblnDirty = Modified.Dirty
        mdiMain.ErrorProvider.Clear()

        'Bypass the load
        If mblnInitialize <> FormInitialize.InitializeStart Then
            If TypeOf sender Is FMerge_ComboBox Then
                Select Case DirectCast(sender, FMerge_ComboBox).Name
                    Case "cmbCatOfAsset"

                        ' Changing the subcategory reloads the finance lease descriptions and
                        ' copies the current item description into the text box.
                        If cmbCatOfAsset.Items.Count < 0 Then Exit Select
                        pclsBalancingAllowanceCharges.gf_LoadFinanceLeaseDesc(Me)
                        txtItemDesc.Text = cmbItemDesc.Text
                    Case "cmbItemDesc"
                        txtItemDesc.Text = cmbItemDesc.Text
                End Select
            End If

            If sender.Equals(cmbPeriod) Or sender.Equals(cmbCatOfAsset) Or sender.Equals(cmbItemDesc) Then
                If cmbCatOfAsset.SelectedValue <> Nothing Then
                    ' A change of period, subcategory or item description reloads the saved record
                    ' for that combination, then reapplies the finance lease state. It only runs
                    ' once a subcategory is selected.
                    pclsBalancingAllowanceCharges.gf_RetrieveRecordPeriod(Me, cmbCatOfAsset.SelectedValue, cmbPeriod.SelectedValue, "", cmbItemDesc.Text)
                    pclsBalancingAllowanceCharges.gf_FinLeaseCheck(Me)
                End If


            End If

            If sender.Equals(cboMCat) Then
                Dim dsFillData As DataSet
                ' Single quotes in the company and category IDs are doubled before being placed in
                ' the SQL literals. The result lists that category's subcategories ordered by
                ' description.
                dsFillData = gf_ExecuteDataset("Select SubCategoryID, Description From M_SubCategory" & _
                                                " Where CompanyID ='" & Replace(CStr(gCompanyID), "'", "''") & "'" & _
                                                " AND CategoryID='" & Replace(CStr(cboMCat.SelectedValue), "'", "''") & "' " & _
                                                " ORDER BY Description ")

                cmbCatOfAsset.DropDownStyle = ComboBoxStyle.DropDownList
                cmbCatOfAsset.DataSource = dsFillData.Tables(0)
                cmbCatOfAsset.DisplayMember = dsFillData.Tables(0).Columns(1).ToString()
                cmbCatOfAsset.ValueMember = dsFillData.Tables(0).Columns(0).ToString()
                cmbCatOfAsset.Enabled = True
                ' Rebinding the subcategory list is not a user edit, so the form is set back to
                ' Clean after the rebinding.
                mblnDirty = Modified.Clean

            End If
        End If
    End Sub


    Private Sub tabBalanceAllowanceCharges_Selected(ByVal sender As Object, ByVal e As System.Windows.Forms.TabControlEventArgs) Handles tabBalanceAllowanceCharges.Selected
        If cboMCat.SelectedValue Is Nothing Then Exit Sub
        If cmbCatOfAsset.SelectedValue Is Nothing Then Exit Sub

        mdiMain.ErrorProvider.Clear()
        'Bypass the load
        If mblnInitialize <> FormInitialize.InitializeStart Then
            Select Case tabBalanceAllowanceCharges.SelectedIndex
                Case 0

                    ' Returning to the summary discards the entry state. The stored description,
                    ' TransID and DeleteDirty are reset, and the form is marked Clean after it has
                    ' been cleared.
                    sFDescription = ""
                    mblnDirty = Modified.Clean
                    pclsBalancingAllowanceCharges.gf_IntializeForm(Me, False)
                    pclsBalancingAllowanceCharges.gf_ClearForm(Me)
                    DeleteDirty = 0
                    TransID = "0"
                    mblnDirty = Modified.Clean
                Case 1
                    pclsBalancingAllowanceCharges.gf_LoadFinanceLeaseDesc(Me)
                    ' With no stored description, the record is looked up by the combo's text;
                    ' otherwise sFDescription is used. Either way, the "NextPeriod" mode is
                    ' requested with an empty period.
                    If sFDescription = "" Then
                        pclsBalancingAllowanceCharges.gf_RetrieveRecordPeriod(Me, cmbCatOfAsset.SelectedValue, "", "NextPeriod", cmbItemDesc.Text)
                    Else
                        pclsBalancingAllowanceCharges.gf_RetrieveRecordPeriod(Me, cmbCatOfAsset.SelectedValue, "", "NextPeriod", sFDescription)
                    End If
                    pclsBalancingAllowanceCharges.gf_FinLeaseCheck(Me)

                    DeleteDirty = 1
                    ' Loading the record fills fields that fire DataTextChanged, so Clean is
                    ' restored afterwards.
                    mblnDirty = Modified.Clean
            End Select
        End If
        mblnInitialize = FormInitialize.InitializeEnd
    End Sub

    ''' <summary>
    ''' Ticking clawback sets the balancing figure to the full capital allowance. Unticking
    ''' recomputes disposal less TWDV, capped at the allowance. For example, disposal 3,000 with
    ''' TWDV 5,000 gives -2,000, which is below the cap and kept.
    ''' </summary>
    Private Sub chkClawback_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkClawback.CheckedChanged
        mdiMain.ErrorProvider.Clear()
        If chkClawback.Checked = True Then
            If CDbl(txtBABC.Text) > CDbl(txtQualiCapitalAllowance.Text) Then
                txtBABC.Text = txtQualiCapitalAllowance.Text
            Else
                txtBABC.Text = txtQualiCapitalAllowance.Text
            End If
        Else
            txtBABC.Text = 0
            txtBABC.Text = IsDBNumberNull(txtQualiDisposal.Text) - IsDBNumberNull(txtQualiTWDV.Text)
            If CDbl(txtBABC.Text) > CDbl(txtQualiCapitalAllowance.Text) Then
                txtBABC.Text = txtQualiCapitalAllowance.Text
            End If
        End If
    End Sub

    Private Sub txtQualiAccDepreciation_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtQualiAccDepreciation.Validated, txtQualiCost.Validated, _
        txtQualiDisposal.Validated

        pclsBalancingAllowanceCharges.gf_Validate(Me)

        ' Net carrying amount is cost less accumulated depreciation, and gain or loss is disposal
        ' less that amount. Cost 10,000 and depreciation 4,000 give 6,000; a disposal of 7,000
        ' then gives a gain of 1,000.
        txtQualiNetCarryingAmount.Text = IsDBNumberNull(txtQualiCost.Text) - IsDBNumberNull(txtQualiAccDepreciation.Text)
        txtQualiGainLoss.Text = IsDBNumberNull(txtQualiDisposal.Text) - IsDBNumberNull(txtQualiNetCarryingAmount.Text)
        ' With clawback ticked, the balancing figure is the whole capital allowance. Without it,
        ' it is disposal less TWDV, capped at the capital allowance. Disposal 7,000 and TWDV 5,000
        ' give 2,000; with an allowance of 1,500 it becomes 1,500.
        If chkClawback.Checked = True Then
            txtBABC.Text = txtQualiCapitalAllowance.Text
        Else
            txtBABC.Text = IsDBNumberNull(txtQualiDisposal.Text) - IsDBNumberNull(txtQualiTWDV.Text)
            If CDbl(txtBABC.Text) > CDbl(txtQualiCapitalAllowance.Text) Then
                txtBABC.Text = txtQualiCapitalAllowance.Text
            End If
        End If
        ' The finance lease figure is TWDV less net carrying amount. TWDV 5,000 against 6,000
        ' gives -1,000.
        txtFinLeaseCA.Text = IsDBNumberNull(txtQualiTWDV.Text) - IsDBNumberNull(txtQualiNetCarryingAmount.Text)
    End Sub

    Private Sub txtQualiCapitalAllowance_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtQualiCost.Validated, txtQualiTWDV.TextChanged, _
        txtQualiNotional.TextChanged
        If mblnInitialize <> FormInitialize.InitializeStart Then
            If txtQualiTWDV.Text = "" Or txtQualiNotional.Text = "" Then
                Exit Sub
            End If
            pclsBalancingAllowanceCharges.gf_Validate(Me)

            txtQualiCapitalAllowance.Text = IsDBNumberNull(txtQualiCost.Text) - _
                                            IsDBNumberNull(txtQualiTWDV.Text) - _
                                            IsDBNumberNull(txtQualiNotional.Text)
            If chkClawback.Checked = True Then
                txtBABC.Text = txtQualiCapitalAllowance.Text
            Else
                txtBABC.Text = IsDBNumberNull(txtQualiDisposal.Text) - IsDBNumberNull(txtQualiTWDV.Text)
                If CDbl(txtBABC.Text) > CDbl(txtQualiCapitalAllowance.Text) Then
                    txtBABC.Text = txtQualiCapitalAllowance.Text
                End If
            End If
            txtFinLeaseCA.Text = IsDBNumberNull(txtQualiTWDV.Text) - IsDBNumberNull(txtQualiNetCarryingAmount.Text)
        End If
    End Sub

    Private Sub txtNonQualiNetCarrying_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNonQualiCost.Validated, txtNonQualiDisposal.Validated, _
        txtNonQualiAccDepreciation.Validated
        pclsBalancingAllowanceCharges.gf_Validate(Me)

        txtNonQualiNetCarrying.Text = IsDBNumberNull(txtNonQualiCost.Text) - IsDBNumberNull(txtNonQualiAccDepreciation.Text)
        txtNonQualiGainLoss.Text = IsDBNumberNull(txtNonQualiDisposal.Text) - IsDBNumberNull(txtNonQualiNetCarrying.Text)

    End Sub

    Private Sub tabpNewBABC_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles tabpNewBABC.Leave
        mdiMain.ErrorProvider.Clear()
        ' Leaving the entry tab, unless via Close, offers to save. The form is then marked Clean
        ' whatever the answer, so unsaved edits are dropped without a second prompt.
        If CloseToolStripButton.Pressed = False Then
            If gf_CloseForm(mblnDirty) = DialogResult.Yes Then
                ToolBar_Click(Me.SaveToolStripButton, e)
            End If
            mblnDirty = Modified.Clean
        End If

    End Sub

    Private Sub btnHeaderEdit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnHeaderEdit.Click
        Dim frmDescUpdate As Trx_DescriptionUpdate

        If sender.Equals(btnHeaderEdit) Then
            ' When the description list is empty, the editor is not opened.
            If cmbItemDesc.Items.Count = 0 Then Exit Sub


            ' If part of the combo text is selected, only that selection is passed as the
            ' description to edit; otherwise the whole text is passed.
            If cmbItemDesc.SelectedText = "" Then
                frmDescUpdate = New Trx_DescriptionUpdate(lblItemDesc.Text, cmbItemDesc.Text, Me.Name.ToString, cmbItemDesc.Tag, cmbCatOfAsset.SelectedValue, "")

            Else
                frmDescUpdate = New Trx_DescriptionUpdate(lblItemDesc.Text, cmbItemDesc.SelectedText, Me.Name.ToString, cmbItemDesc.Tag, cmbCatOfAsset.SelectedValue, "")
            End If

        End If
        frmDescUpdate.ShowDialog()

        ' After the modal editor closes, the form is re-initialised with True. The edited
        ' description is then read from NewDesc, which must happen before the dialog is disposed
        ' on the next line.
        pclsBalancingAllowanceCharges.gf_IntializeForm(Me, True)

        cmbItemDesc.Text = frmDescUpdate.NewDesc
        frmDescUpdate.Dispose()
    End Sub

#End Region
End Class
