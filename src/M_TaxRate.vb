''' <summary>
''' Form for viewing and editing tax rates per financial year, with a summary tab holding a grid and
''' a details tab holding the edit fields. Loading, tab switches and grid double-clicks hand
''' retrieval, clearing and saving to pclsTaxRate. A shared dirty flag, set by field edits, decides
''' whether closing or leaving the details tab asks to save. A valid save resets the form and
''' returns to the summary tab.
''' </summary>
Public Class M_TaxRate


    Dim pclsTaxRate As New clsTaxRate
    Dim sYear As String
    ''' <summary>
    ''' Set to Dirty by any edit handled in DataTextChanged, and reset to Clean after each
    ''' programmatic load or clear.
    ''' </summary>
    Dim mblnDirty As clsData.Modified
    ''' <summary>
    ''' Set to 1 when a record is opened from the grid and back to 0 when the summary tab is shown.
    ''' </summary>
    Dim DeleteDirty As Integer
    Dim mblnInitialize As clsData.FormInitialize

    Private Sub M_TaxRate_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        mblnInitialize = clsData.FormInitialize.InitializeStart

        mblnInitialize = clsData.FormInitialize.InitializeStart

        pclsTaxRate.gf_SetMaxlength(Me, "M_TaxRate", Nothing)

        pclsTaxRate.gf_IntializeForm(Me)

        pclsTaxRate.gf_RetrieveRecord(Me, Nothing)

        mblnInitialize = clsData.FormInitialize.InitializeEnd

        ' Retrieval fills the bound fields and fires their change handlers, which mark the form
        ' dirty, so the flag is reset only after loading.
        mblnDirty = clsData.Modified.Clean

        ' New and Delete are hidden, and their shared Case does nothing.
        DeleteToolStripButton.Visible = False

        NewToolStripButton.Visible = False

    End Sub
    Private Sub ToolBar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveToolStripButton.Click, NewToolStripButton.Click, DeleteToolStripButton.Click, CloseToolStripButton.Click

        Select Case sender.name

            Case "SaveToolStripButton"

                ' Saving is ignored while the first tab is selected.
                If tabTaxRateInfo.SelectedIndex = 0 Then
                    Exit Sub
                End If

                If Not SaveToolStripButton.Enabled Then
                    Exit Sub
                End If

                ' If validation fails, nothing is reset, so the user's edits and the dirty flag
                ' stay.
                If pclsTaxRate.gf_Validate(Me) Then

                    pclsTaxRate.gf_SaveRecord(Me, cmbFinancialYear.SelectedValue)

                    pclsTaxRate.gf_IntializeForm(Me)

                    pclsTaxRate.gf_ClearForm(Me)

                    mblnDirty = clsData.Modified.Clean

                    tabTaxRateInfo.SelectTab("tabpSummary")

                End If

            Case "NewToolStripButton", "DeleteToolStripButton"

            Case "CloseToolStripButton"

                If clsData.gf_CloseForm(Me, mblnDirty) = Windows.Forms.DialogResult.Yes Then
                    ' A successful save marks the form clean, and Close is re-entered only then, so the
                    ' second gf_CloseForm call sees a clean form.
                    ToolBar_Click(SaveToolStripButton, e)

                    If mblnDirty = clsData.Modified.Clean Then ToolBar_Click(CloseToolStripButton, e)
                End If

        End Select

    End Sub
    Private Sub DataTextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtRA.TextChanged, txtITA.TextChanged, txtToChargeIncome.TextChanged, txtAboveChargeIncome.TextChanged, txtAboveTaxRate.TextChanged, txtFromChargeIncome.TextChanged, txtFromTaxRate.TextChanged, cmbFinancialYear.SelectedIndexChanged

        mblnDirty = clsData.Modified.Dirty

    End Sub
    Private Sub dgTaxRate_CellDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgTaxRate.CellDoubleClick
        If dgTaxRate.RowCount <= 0 Then Exit Sub
        tabTaxRateInfo.SelectTab("tabpDetails")

        ' The second cell of the chosen row holds the year used as the retrieval key.
        sYear = CType(dgTaxRate.CurrentRow.Cells(1).Value, String)

        ' This runs after the tab switch, so it replaces whatever the tab's Selected handler
        ' loaded.
        pclsTaxRate.gf_RetrieveRecord(Me, sYear)
        DeleteDirty = 1
        mblnDirty = clsData.Modified.Clean

    End Sub

    Private Sub tabTaxRateInfo_Selected(ByVal sender As Object, ByVal e As System.Windows.Forms.TabControlEventArgs) Handles tabTaxRateInfo.Selected

        mblnInitialize = clsData.FormInitialize.InitializeStart

        Select Case tabTaxRateInfo.SelectedIndex

            Case 0

                pclsTaxRate.gf_IntializeForm(Me)
                pclsTaxRate.gf_ClearForm(Me)
                DeleteDirty = 0
                mblnDirty = clsData.Modified.Clean
                sYear = ""

            Case 1

                pclsTaxRate.gf_RetrieveRecord(Me, gCurrentYear)
                mblnDirty = clsData.Modified.Clean

        End Select

        mblnInitialize = clsData.FormInitialize.InitializeEnd

    End Sub

    Private Sub txtToChargeIncome_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtToChargeIncome.Validating

        ' Clearing the shared provider also removes errors set by the other validators.
        mdiMain.ErrorProvider.Clear()

        ' The error is shown without setting e.Cancel, so focus can still leave the field.
        If clsExtended.IsDBNumberNull(txtToChargeIncome.Text) < 0 Then
            mdiMain.ErrorProvider.SetError(txtToChargeIncome, clsError.resourcesError.GetString("InvalidTaxRateToChargeIncome"))
        End If
        ' The above-charge band starts where this band ends, so its field mirrors this value.
        txtAboveChargeIncome.Text = txtToChargeIncome.Text

    End Sub

    Private Sub TaxRate_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtFromTaxRate.Validating, txtAboveTaxRate.Validating
        mdiMain.ErrorProvider.Clear()

        ' The lower band's rate may not exceed the upper band's rate: for example, from 30 and
        ' above 20 flags an error.
        If clsExtended.IsDBNumberNull(txtFromTaxRate.Text) > clsExtended.IsDBNumberNull(txtAboveTaxRate.Text) Then
            mdiMain.ErrorProvider.SetError(txtFromTaxRate, clsError.resourcesError.GetString("InvalidTaxRate"))
            Exit Sub
        End If


    End Sub

    Private Sub tabpDetails_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles tabpDetails.Leave

        ' When Close is pressed, the Close handler shows its own prompt, so this one is skipped.
        If CloseToolStripButton.Pressed = False Then
            If clsData.gf_CloseForm(mblnDirty) = Windows.Forms.DialogResult.Yes Then
                ToolBar_Click(SaveToolStripButton, e)
            End If
            ' The form is marked clean whatever the answer, so declined changes are not asked
            ' about again.
            mblnDirty = clsData.Modified.Clean
        End If

    End Sub

End Class
