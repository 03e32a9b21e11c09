''' <summary>
''' Edits equity-component records on a form whose summary tab (index 0) lists records in a grid and
''' whose edit tab (index 1) shows one record, recomputing temporary differences and tax liabilities
''' whenever an input field is validated. Toolbar clicks, tab switches and grid double-clicks all go
''' through pclsEquityComponent to initialize, clear, retrieve, validate, save and delete. mblnDirty
''' tracks unsaved edits and drives the save prompts on close and tab changes. mblnInitialize is set
''' to InitializeStart while the form is filled in code, so change handlers skip reloading records
''' during that time.
''' </summary>
Public Class Trx_EquityComponent
    Private pclsEquityComponent As New clsEquityComponent
    Private mblnDirty As clsData.Modified
    Private mblnInitialize As clsData.FormInitialize

    ''' <summary>
    ''' Item description and period picked from the grid; both are cleared on New and on returning
    ''' to the summary tab.
    ''' </summary>
    Private sItemDesc As String
    Private sFPeriod As String
    ''' <summary>
    ''' Set to 1 when the edit tab shows a record and to 0 when the summary tab is shown.
    ''' </summary>
    Private DeleteDirty As Integer

    Private Sub Trx_EquityComponent_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        mblnInitialize = clsData.FormInitialize.InitializeStart
        pclsEquityComponent.gf_SetMaxlength(Me, "Trx_EquityComponents_Main", Nothing)
        pclsEquityComponent.gf_IntializeForm(Me, False)
        mblnInitialize = clsData.FormInitialize.InitializeEnd
        mblnDirty = clsData.Modified.Clean
    End Sub
    Private Sub ToolBar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles DeleteToolStripButton.Click, _
                    SaveToolStripButton.Click, NewToolStripButton.Click, CloseToolStripButton.Click

        Dim strTotal As String
        Select Case sender.name
            Case "SaveToolStripButton"
                ' Save and delete do nothing on the summary tab.
                If tabEquityComponent.SelectedIndex = 0 Then Exit Sub
                If SaveToolStripButton.Enabled = False Then Exit Sub

                If pclsEquityComponent.gf_Validate(Me) = True Then
                    ' Marking the form clean before switching tabs means the summary-tab handler
                    ' receives a clean flag for the record just saved.
                    pclsEquityComponent.gf_SaveRecord(Me, cmbItemDesc.Text, cmbPeriod.SelectedValue)
                    pclsEquityComponent.gf_IntializeForm(Me, False)
                    pclsEquityComponent.gf_ClearForm(Me)
                    mblnDirty = clsData.Modified.Clean
                    tabEquityComponent.SelectTab("tabpSummary")
                End If
            Case "NewToolStripButton"
                sItemDesc = ""
                sFPeriod = ""
                pclsEquityComponent.gf_ClearForm(Me)
                pclsEquityComponent.gf_IntializeForm(Me, False)
                tabEquityComponent.SelectTab("tabpEquityComponents")
                mblnDirty = clsData.Modified.Clean
            Case "DeleteToolStripButton"
                If tabEquityComponent.SelectedIndex = 0 Then Exit Sub
                ' strTotal is a String compared with 0 below through implicit conversion; a result
                ' of "0" shows an info message and stops without deleting.
                strTotal = pclsEquityComponent.gf_CheckGroupType(Me, clsExtended.IsDBStrNull(cmbItemDesc.SelectedValue), cmbPeriod.SelectedValue)
                If strTotal = 0 Then
                    clsData.gf_CheckInfo(clsData.Modified.Dirty)
                    Exit Sub
                End If
                ' The record is deleted only after the user answers Yes to the confirmation.
                If clsData.gf_DeleteInfo(clsData.Modified.Dirty, False) = Windows.Forms.DialogResult.Yes Then
                    pclsEquityComponent.gf_DeleteRecord(Me)
                    pclsEquityComponent.gf_IntializeForm(Me, False)
                    pclsEquityComponent.gf_ClearForm(Me)
                    mblnDirty = clsData.Modified.Clean
                    tabEquityComponent.SelectTab("tabpSummary")
                End If
            Case "CloseToolStripButton"
                If clsData.gf_CloseForm(Me, mblnDirty) = Windows.Forms.DialogResult.Yes Then
                    ' Close is re-entered only when the save left the form clean, so the second
                    ' close check sees a clean form.
                    ToolBar_Click(SaveToolStripButton, e)
                    ' The save path exits early without cleaning on the summary tab, when Save is
                    ' disabled, or when validation fails, so closing is abandoned and the edits
                    ' stay on the form.
                    If mblnDirty <> clsData.Modified.Clean Then Exit Sub
                    ToolBar_Click(CloseToolStripButton, e)
                End If
        End Select

    End Sub
    Private Sub DataTextChanged(ByVal sender As Object, ByVal e As EventArgs) _
    Handles txtHATempDiff.TextChanged, txtCFTempDiff.TextChanged, _
    txtHATaxRate.TextChanged, txtCFTaxRate.TextChanged, _
    txtHALiabilities.TextChanged, txtCFLiabilities.TextChanged, _
    txtCFTaxRateDiff.TextChanged, txtHATaxRateDiff.TextChanged, _
    txtLessIncomeComponent.TextChanged, cmbItemDesc.TextChanged, _
    txtCFCarryAmount.TextChanged, txtCFTaxBase.TextChanged, txtHACarryingAmount.TextChanged, txtHATaxBase.TextChanged, _
    txtCurrentTaxRate.TextChanged, txtPrevTaxRate.TextChanged, _
    cmbIncomeComponent.SelectedIndexChanged, cmbPeriod.SelectedIndexChanged, cmbYear.SelectedIndexChanged, cmbItemDesc.SelectedIndexChanged

        ' For non-"YEAR" year types a period change checks the historical-adjustment period and
        ' disables those controls before the IEQDataLock check; "YEAR" types run only the lock
        ' check.
        If sender.Equals(cmbPeriod) Then
            If gTransactionYearType <> "YEAR" Then
                gclsHistoricalAdjPeriod.gf_CheckHistoricalAdjPeriod(Me, cmbPeriod.Text)
                pclsEquityComponent.DisableHistoricalAdj(Me)
                gclsHistoricalAdjPeriod.gf_CheckHisAdjDataLock(Me, "IEQDataLock", cmbPeriod.Text)
            Else
                gclsHistoricalAdjPeriod.gf_CheckHisAdjDataLock(Me, "IEQDataLock", cmbPeriod.Text)
            End If
        End If
        ' Outside initialization, changing the period or item description reloads the record for
        ' the current description text and period value.
        If mblnInitialize <> clsData.FormInitialize.InitializeStart Then
            If sender.Equals(cmbPeriod) Or sender.Equals(cmbItemDesc) Then
                pclsEquityComponent.gf_RetrieveRecord(Me, cmbItemDesc.Text, cmbPeriod.SelectedValue, "")
            End If
        End If

        ' Every watched change marks the form dirty, including changes made by retrieval itself,
        ' so code that loads a record resets the flag afterward.
        mblnDirty = clsData.Modified.Dirty
    End Sub
    Private Sub dgEquityComponents_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles dgEquityComponents.DoubleClick
        If Me.dgEquityComponents.RowCount > 0 Then
            ' Grid columns 0 and 3 supply the item description and period used as the record key.
            sItemDesc = dgEquityComponents.CurrentRow.Cells(0).Value
            sFPeriod = dgEquityComponents.CurrentRow.Cells(3).Value
            ' If the tab changes, the Selected handler's NextPeriod retrieval runs first and is
            ' then replaced by the retrieval of this exact row.
            tabEquityComponent.SelectTab("tabpEquityComponents")
            pclsEquityComponent.gf_RetrieveRecord(Me, sItemDesc, sFPeriod, "")
            DeleteDirty = 1
            mblnDirty = clsData.Modified.Clean
        End If
    End Sub
    Private Sub tabEquityComponent_Selected(ByVal sender As Object, ByVal e As System.Windows.Forms.TabControlEventArgs) _
Handles tabEquityComponent.Selected
        Dim iResponse As Integer

        ' The whole handler runs in initialize mode so that clearing and retrieval do not start
        ' another retrieval through DataTextChanged.
        mblnInitialize = clsData.FormInitialize.InitializeStart

        Select Case tabEquityComponent.SelectedIndex
            Case 0
                ' When the user agrees to save, the save happens only if Save is enabled and
                ' validation passes; otherwise the clear below discards the edits.
                If clsData.gf_CloseForm(mblnDirty) = Windows.Forms.DialogResult.Yes Then
                    If SaveToolStripButton.Enabled = True AndAlso pclsEquityComponent.gf_Validate(Me) = True Then
                        pclsEquityComponent.gf_SaveRecord(Me, cmbItemDesc.Text, cmbPeriod.SelectedValue)
                    End If
                End If
                pclsEquityComponent.gf_ClearForm(Me)
                pclsEquityComponent.gf_IntializeForm(Me, False)
                DeleteDirty = 0
                mblnDirty = clsData.Modified.Clean
                sItemDesc = ""
                sFPeriod = ""
            Case 1
                ' With list items present the record is looked up by the combo's selected value,
                ' otherwise by its typed text, in NextPeriod mode with no period.
                If cmbItemDesc.Items.Count > 0 Then
                    pclsEquityComponent.gf_RetrieveRecord(Me, cmbItemDesc.SelectedValue, "", "NextPeriod")
                Else
                    pclsEquityComponent.gf_RetrieveRecord(Me, cmbItemDesc.Text, "", "NextPeriod")
                End If
                DeleteDirty = 1
                mblnDirty = clsData.Modified.Clean
        End Select
        mblnInitialize = clsData.FormInitialize.InitializeEnd
    End Sub
    ''' <summary>
    ''' Entering the field shows its hint; leaving clears all hints and shows the formula hints on
    ''' the two computed fields.
    ''' </summary>
    Private Sub txtCurIncomeCom_Enter(ByVal sender As Object, ByVal e As EventArgs) Handles txtCurIncomeCom.Enter
        MDIMain.InfoProvider.SetError(txtCurIncomeCom, clsError.resourcesError.GetString("CurrentIncomeCom"))
    End Sub
    Private Sub txtCurIncomeCom_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles txtCurIncomeCom.Leave
        MDIMain.InfoProvider.Clear()
        MDIMain.InfoProvider.SetError(txtIncomeComTaxRateDiff, clsError.resourcesError.GetString("TaxRateDiffFormula"))
        MDIMain.InfoProvider.SetError(txtChgTaxRate, clsError.resourcesError.GetString("ChangeInTaxRate"))
    End Sub

    Private Sub Data_Validated(ByVal sender As Object, ByVal e As EventArgs) Handles _
    txtPrevTaxRate.Validated, txtCurrentTaxRate.Validated, txtCurIncomeCom.Validated, txtHATaxBase.Validated, _
    txtCFTaxBase.Validated, txtCFCarryAmount.Validated, txtHATempDiff.Validated, txtCFTempDiff.Validated, _
    txtHATaxRate.Validated, txtCFTaxRate.Validated, _
    txtHACarryingAmount.Validated

        ' Both rates are rechecked after any watched field validates, so an error marker stays
        ' only while a rate is still outside 0 to 100 (e.g. "120" is flagged).
        MDIMain.ErrorProvider.Clear()

        If txtPrevTaxRate.Text < 0 Or txtPrevTaxRate.Text > 100 Then MDIMain.ErrorProvider.SetError(txtPrevTaxRate, clsError.resourcesError.GetString("PercentErr"))
        If txtCurrentTaxRate.Text < 0 Or txtCurrentTaxRate.Text > 100 Then MDIMain.ErrorProvider.SetError(txtCurrentTaxRate, clsError.resourcesError.GetString("PercentErr"))

        ' The figures are recomputed even when a rate is flagged.
        Call Computation()
    End Sub
    Private Sub Computation()

        ' Text fields are converted to numbers implicitly; temporary difference is carrying amount
        ' minus tax base.
        txtBFTempDiff.Text = txtBFCarryingAmount.Text - txtBFTaxBase.Text

        txtHATaxRate.Text = txtPrevTaxRate.Text
        ' HA fields use the previous rate and CF fields the current rate, e.g. carrying 1000, base
        ' 600, rate 25 gives difference 400 and liability 100.
        txtHATempDiff.Text = txtHACarryingAmount.Text - txtHATaxBase.Text
        txtHALiabilities.Text = txtHATempDiff.Text * (txtHATaxRate.Text / 100)

        txtCFTaxRate.Text = txtCurrentTaxRate.Text
        txtCFTempDiff.Text = txtCFCarryAmount.Text - txtCFTaxBase.Text
        txtCFLiabilities.Text = txtCFTempDiff.Text * (txtCFTaxRate.Text / 100)

        ' For "YEAR" types, and for period value 1 otherwise, the rate change is (previous −
        ' current)/100 × (HA + BF differences), e.g. (30−25)/100 × (400+600) = 50; other periods
        ' use the current rate for BF and zero change.
        If gTransactionYearType <> "YEAR" Then
            If cmbPeriod.SelectedValue = 1 Then
                txtBFTaxRate.Text = txtPrevTaxRate.Text
                txtChgTaxRate.Text = CDbl(((txtPrevTaxRate.Text - txtCurrentTaxRate.Text) / 100) * (CDbl(txtHATempDiff.Text) + CDbl(txtBFTempDiff.Text)))
            Else
                txtBFTaxRate.Text = txtCurrentTaxRate.Text
                txtChgTaxRate.Text = 0
            End If
        Else
            txtBFTaxRate.Text = txtPrevTaxRate.Text
            txtChgTaxRate.Text = CDbl(((txtPrevTaxRate.Text - txtCurrentTaxRate.Text) / 100) * (CDbl(txtHATempDiff.Text) + CDbl(txtBFTempDiff.Text)))
        End If
        txtBFLiabilities.Text = txtBFTempDiff.Text * (txtBFTaxRate.Text / 100)
        ' Movement is CF minus HA minus BF, e.g. 1500 − 400 − 600 = 500.
        txtMovementTempDiff.Text = CDbl(txtCFTempDiff.Text) - CDbl(txtHATempDiff.Text) - CDbl(txtBFTempDiff.Text)
        txtMovementLiabilities.Text = CDbl(txtCFLiabilities.Text) - CDbl(txtHALiabilities.Text) - CDbl(txtBFLiabilities.Text)

        txtIncomeComTaxRate.Text = txtCurrentTaxRate.Text
        txtIncomeComLiabilities.Text = CDbl(txtCurIncomeCom.Text) * CDbl(txtIncomeComTaxRate.Text) / 100
        ' Rate difference is (statutory − current)/100 × income component, e.g. (30−25)/100 × 200
        ' = 10.
        txtIncomeComTaxRateDiff.Text = ((txtStatutoryTaxRate.Text - txtCurrentTaxRate.Text) / 100) * txtCurIncomeCom.Text


        ' These totals read the text written above, so they must stay after every line that sets
        ' their inputs.
        txtEquityComLiabilities.Text = CDbl(txtMovementLiabilities.Text) + CDbl(txtChgTaxRate.Text) + CDbl(txtIncomeComLiabilities.Text)
        txtEquityComTempDiff.Text = CDbl(txtMovementTempDiff.Text) + CDbl(txtCurIncomeCom.Text)
    End Sub
    Private Sub tabpEquityComponents_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles tabpEquityComponents.Leave
        ' Unless the close button is pressed, leaving the edit tab offers a save and then marks
        ' the form clean whether or not the save succeeded.
        If CloseToolStripButton.Pressed = False Then
            If clsData.gf_CloseForm(mblnDirty) = Windows.Forms.DialogResult.Yes Then
                ToolBar_Click(SaveToolStripButton, e)
            End If
            mblnDirty = clsData.Modified.Clean
        End If
    End Sub

    Private Sub btnHeaderEdit_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnHeaderEdit.Click
        Dim objDesc As Trx_DescriptionUpdate = Nothing

        If sender.equals(btnHeaderEdit) Then
            If Me.cmbItemDesc.Items.Count = 0 Then Exit Sub
            ' SelectedText is only the highlighted part of the combo text; when nothing is
            ' highlighted the whole text is passed to the dialog.
            If Me.cmbItemDesc.SelectedText = "" Then
                objDesc = New Trx_DescriptionUpdate(lblItemDesc.Text, Me.cmbItemDesc.Text, Me.Name.ToString, CType(Me.cmbItemDesc.Tag, String), String.Empty, String.Empty)
            Else
                objDesc = New Trx_DescriptionUpdate(lblItemDesc.Text, Me.cmbItemDesc.SelectedText, Me.Name.ToString, CType(Me.cmbItemDesc.Tag, String), String.Empty, String.Empty)
            End If
        End If
        objDesc.ShowDialog()

        pclsEquityComponent.gf_IntializeForm(Me, True)
        ' Setting the combo text raises DataTextChanged, which reloads the record for the new
        ' description and marks the form dirty.
        Me.cmbItemDesc.Text = objDesc.NewDesc
        objDesc.Dispose()
    End Sub
End Class
