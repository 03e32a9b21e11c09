''' <summary>
''' Maintains one period's tax written-down figures through a summary tab (index 0) holding the grid
''' dgTaxWrittenDown and a detail tab (index 1) holding the entry fields, with the single
''' clsTaxWrittenDown instance doing the initialising, clearing, retrieving, validating, saving and
''' deleting against this form. A grid double-click, or a gFPeriod preset seen at Load, puts the
''' chosen period in sFPeriod and loads it on the detail tab, while selecting the summary tab clears
''' everything. Edits to the tracked fields set mblnDirty, which save, New, delete and tab selection
''' reset to Clean and which Close and leaving the detail tab check before offering a save.
''' Qualifying and residual totals are recomputed in cascades of Validated handlers that make
''' entered amounts non-negative and add brought-forward values.
''' </summary>
Public Class Trx_TaxWrittenDown
    ''' <summary>
    ''' Shared across instances and read once, by Load or, when the form is already open, by the
    ''' next double-click; when set, the form opens straight on the summary row whose FiscalMonth
    ''' cell equals it.
    ''' </summary>
    Public Shared gFPeriod As String
    ''' <summary>
    ''' The one helper instance; every call hands it Me, so it reads and writes this form's controls
    ''' directly.
    ''' </summary>
    Dim pclsTaxWrittenDown As New clsTaxWrittenDown
    ''' <summary>
    ''' Period currently loaded on the detail tab. It is set by the double-click handler, and
    ''' cleared by New and by selecting the summary tab.
    ''' </summary>
    Dim sFPeriod As String
    ''' <summary>
    ''' Becomes Dirty on any change to the fields DataTextChanged handles, including changes made by
    ''' code. Each path that finishes loading, saving, deleting or clearing sets it back to Clean.
    ''' </summary>
    Dim mblnDirty As clsData.Modified
    ''' <summary>
    ''' Set to 1 whenever a period is loaded on the detail tab and to 0 when the summary tab is
    ''' selected.
    ''' </summary>
    Dim DeleteDirty As Integer
    ''' <summary>
    ''' Holds InitializeStart while Load or the tab handler fills controls, so that DataTextChanged
    ''' skips its retrieval and recalculation during that time.
    ''' </summary>
    Dim mblnInitialize As clsData.FormInitialize

    Private Sub Trx_TaxWrittenDown_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        mblnInitialize = clsData.FormInitialize.InitializeStart

        mblnInitialize = clsData.FormInitialize.InitializeStart
        ' The form's own name is passed as the key for the limits applied to this form's controls.
        pclsTaxWrittenDown.gf_SetMaxlength(Me, "Trx_TaxWrittenDown", Nothing)

        '---------------------------------------------------------------------------
        ' Function:-    gf_IntializeForm
        ' Argument:-    Form
        ' Output:-      NIL
        '--------------------------------------------------------------------------- 
        pclsTaxWrittenDown.gf_IntializeForm(Me)

        ' Initialisation ends only after gf_IntializeForm has filled the controls, so their change
        ' events did not trigger a record retrieval.
        mblnInitialize = clsData.FormInitialize.InitializeEnd
        ' The change events raised while filling the controls marked the form Dirty, so the flag
        ' is reset here.
        mblnDirty = clsData.Modified.Clean


        ' A preset period reuses the double-click handler. Its Nothing arguments are never read,
        ' because that handler works only from the grid.
        If gFPeriod <> "" Then
            dgTaxWrittenDown_DoubleClick(Nothing, Nothing)
        End If

    End Sub

    Private Sub ToolBar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveToolStripButton.Click, NewToolStripButton.Click, DeleteToolStripButton.Click, CloseToolStripButton.Click

        ' The sender is late-bound, so it must be an object with a Name property. The recursive
        ' calls in the Close branch pass the toolbar buttons themselves.
        Dim strIndicate As Object = sender.name


        ' check user click which button
        If strIndicate = "SaveToolStripButton" Then

            ' There is nothing to save on the summary tab.
            If tabTaxWrittenDown.SelectedIndex = 0 Then
                Exit Sub
            End If

            ' This guard matters because the Close branch calls Save directly, without a real
            ' button click.
            If Me.SaveToolStripButton.Enabled = False Then
                Exit Sub
            End If

            '---------------------------------------------------------------------------
            ' Class :-      clsTaxWrittenDown
            ' Function:-    gf_Validate
            ' Argument:-    Form
            ' Output:-      On Success, On Failure
            '---------------------------------------------------------------------------
            If pclsTaxWrittenDown.gf_Validate(Me) Then

                '--------------------------------------------------------------------------
                ' Class :-      clsTaxWrittenDown
                ' Function:-    gf_SaveRecord
                ' Argument:-    Form
                ' Output:-      NIL
                '---------------------------------------------------------------------------
                pclsTaxWrittenDown.gf_SaveRecord(Me)

                ' The form is re-initialised and cleared only when gf_Validate succeeds. On
                ' failure the entries and the Dirty flag stay as they are.
                pclsTaxWrittenDown.gf_IntializeForm(Me)
                pclsTaxWrittenDown.gf_ClearForm(Me)


                ' Clean is set before the tab switch, because leaving the detail tab runs
                ' tabpTaxWrittenDown_Leave, which passes mblnDirty to gf_CloseForm.
                mblnDirty = clsData.Modified.Clean
                tabTaxWrittenDown.SelectTab("tabpSummary")

            End If

        ElseIf strIndicate = "NewToolStripButton" Then

            ' The period is cleared first so that no earlier selection stays attached to the blank
            ' entry form.
            sFPeriod = ""
            pclsTaxWrittenDown.gf_ClearForm(Me)
            tabTaxWrittenDown.SelectTab("tabpTaxWrittenDown")
            ' Clean is set last, after any change events raised by clearing the fields and by the
            ' tab switch have marked the form Dirty.
            mblnDirty = clsData.Modified.Clean

        ElseIf strIndicate = "DeleteToolStripButton" Then

            ' Deleting works only on the detail tab, where cmbPeriod names the record.
            If tabTaxWrittenDown.SelectedIndex = 0 Then
                Exit Sub
            End If

            '---------------------------------------------------------------------------
            ' Class :-      clsTaxWrittenDown
            ' Function:-    gf_CheckRow
            ' Argument:-    1. Form  2. Period
            ' Output:-      Row count
            '--------------------------------------------------------------------------- 
            Dim i As Integer = pclsTaxWrittenDown.gf_CheckRow(Me, cmbPeriod.SelectedValue)

            ' A row count of 0 for the selected period means there is nothing stored to delete, so
            ' the handler returns after gf_CheckInfo without asking for confirmation.
            If i = 0 Then
                '-----------------------------
                'Calling Method for reset Dirty Fasle,pass String
                '----------------------------- 
                clsData.gf_CheckInfo(clsData.Modified.Dirty)
                Exit Sub
            End If

            '----------------------------------------------------------------------------
            'Calling Method for Delete, pass String
            '----------------------------------------------------------------------------
            If clsData.gf_DeleteInfo(clsData.Modified.Dirty, False) = Windows.Forms.DialogResult.Yes Then
                '--------------------------------------------------------------------------
                ' Class:-      clsTaxWrittenDown
                ' Function:-    gf_DeleteRecord
                ' Argument:-    string code
                ' Output:-      NIL
                '--------------------------------------------------------------------------
                pclsTaxWrittenDown.gf_DeleteRecord(Me.cmbPeriod.SelectedValue)

                '--------------------------------------------------------------------------
                ' Class:-      clsTaxWrittenDown
                ' Function:-    gf_IntializeForm
                ' Argument:-    Form
                ' Output:-      NIL
                '--------------------------------------------------------------------------
                pclsTaxWrittenDown.gf_IntializeForm(Me)


                '--------------------------------------------------------------------------
                ' Class:-      clsTaxWrittenDown
                ' Function:-    gf_ClearForm
                ' Argument:-    Form
                ' Output:-      NIL
                '--------------------------------------------------------------------------
                pclsTaxWrittenDown.gf_ClearForm(Me)

                ' This follows the same reset order as Save: clear the form, mark it Clean, then
                ' leave the detail tab.
                mblnDirty = clsData.Modified.Clean
                tabTaxWrittenDown.SelectTab("tabpSummary")

            End If
            '---------------------------------------------------------------------------

        ElseIf strIndicate = "CloseToolStripButton" Then

            '------------------------------------
            ' Calling Method for Close Any Form
            '------------------------------------
            If clsData.gf_CloseForm(Me, mblnDirty) = Windows.Forms.DialogResult.Yes Then
                ' Saves first; Close is re-entered only when the save left the form clean, so
                ' gf_CloseForm is asked again with a clean flag.
                ToolBar_Click(Me.SaveToolStripButton, e)
                If mblnDirty <> clsData.Modified.Clean Then Exit Sub
                ToolBar_Click(Me.CloseToolStripButton, e)
            End If

        End If

    End Sub

    ''' <summary>
    ''' Every handled control sets the form Dirty, even while it is initialising. This is why the
    ''' load paths reset the flag afterwards.
    ''' </summary>
    Private Sub DataTextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbPeriod.SelectedIndexChanged, cmbYear.SelectedIndexChanged, txtQualiDisposal.TextChanged, txtQualiAdditions.TextChanged, txtQualiHistoricalAdj.TextChanged, txtResidualDisposal.TextChanged, txtResidualAdditions.TextChanged, txtResidualHistoricalAdj.TextChanged, txtResidualAA.TextChanged, txtResidualIA.TextChanged
        mblnDirty = clsData.Modified.Dirty

        ' Only a period change runs the data-lock check. When gTransactionYearType is not "YEAR",
        ' the historical-adjustment period check runs first, and the lock check runs in both
        ' cases.
        If sender.Equals(cmbPeriod) Then
            '----------------------------------------------------------------------------------------------------------
            ' Class :- clsHistoricalAdjPeriod
            ' Function:- gf_CheckHistoricalAdjPeriod
            ' Argument:- 1. Form   2. Code
            ' Output:- NIL
            '----------------------------------------------------------------------------------------------------------
            If gTransactionYearType <> "YEAR" Then
                ' The period is passed as the combo's display text here, while retrieval uses
                ' SelectedValue.
                gclsHistoricalAdjPeriod.gf_CheckHistoricalAdjPeriod(Me, cmbPeriod.Text)
                gclsHistoricalAdjPeriod.gf_CheckHisAdjDataLock(Me, "CASDataLock", cmbPeriod.Text)
            Else
                gclsHistoricalAdjPeriod.gf_CheckHisAdjDataLock(Me, "CASDataLock", cmbPeriod.Text)
            End If

        End If

        ' Without this guard, each change that gf_IntializeForm, gf_ClearForm or the tab handler's
        ' retrievals make to cmbPeriod would start a further record retrieval.
        If mblnInitialize <> clsData.FormInitialize.InitializeStart Then
            If sender.Equals(cmbPeriod) Then
                pclsTaxWrittenDown.gf_RetrieveRecord(Me, cmbPeriod.SelectedValue, "")
            End If

            ' Typing in txtQualiAdditions runs both of its validation handlers at once. The
            ' residual additions and the qualifying totals therefore follow each keystroke, not
            ' only the moment focus leaves the field.
            If sender.Equals(txtQualiAdditions) Then
                txtQualiAdditions_Validating(Nothing, Nothing)
                txtQualiAdditions_Validated(Nothing, Nothing)
            End If
        End If

    End Sub

    Private Sub dgTaxWrittenDown_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dgTaxWrittenDown.DoubleClick
        ' An empty grid exits here, dropping any preset. Otherwise CurrentRow below would have no
        ' row to read.
        If dgTaxWrittenDown.RowCount <= 0 Then
            gFPeriod = ""
            Exit Sub
        End If

        ' A preset period is matched against the grid rows instead of using the grid's current
        ' row.
        If gFPeriod <> "" Then
            For i As Integer = 0 To dgTaxWrittenDown.RowCount - 1
                ' The match uses the FiscalMonth column, but the period loaded is taken from cell
                ' index 2. If no row matches, sFPeriod is unchanged.
                If dgTaxWrittenDown.Rows(i).Cells("FiscalMonth").Value = gFPeriod Then
                    sFPeriod = dgTaxWrittenDown.Rows(i).Cells(2).Value
                    Exit For
                End If
            Next
            ' Cleared whether or not a row matched, so the preset is used only once.
            gFPeriod = ""
        Else
            ' Without a preset, the period comes from the same cell index 2 of the current row.
            sFPeriod = dgTaxWrittenDown.CurrentRow.Cells(2).Value
        End If

        ' When the tab actually changes, the switch runs the Selected handler's Case 1 retrievals
        ' first. The retrieval below runs after them, so the sFPeriod load comes last.
        tabTaxWrittenDown.SelectTab("tabpTaxWrittenDown")

        '--------------------------------------------
        'Retrieve datagridview selected cell Record 
        '--------------------------------------------
        pclsTaxWrittenDown.gf_RetrieveRecord(Me, sFPeriod, "")
        '----------------------------------------------------------------------------------------------------------
        ' Class :- clsHistoricalAdjPeriod
        ' Function:- gf_CheckHistoricalAdjPeriod
        ' Argument:- 1. Form   2. Code
        ' Output:- NIL
        '----------------------------------------------------------------------------------------------------------
        gclsHistoricalAdjPeriod.gf_CheckHistoricalAdjPeriod(Me, sFPeriod)
        ' Values loaded in code do not raise Validated, so the residual totals are recomputed here
        ' by hand.
        CalResidualGrandTotal()
        DeleteDirty = 1
        ' Clean is set after the retrieval, since loading the fields raised DataTextChanged.
        mblnDirty = clsData.Modified.Clean

    End Sub

    '--------------------------------------------
    ' Retrieve record according to selected tab
    '--------------------------------------------
    Private Sub tabBalanceAllowanceCharges_Selected(ByVal sender As Object, ByVal e As System.Windows.Forms.TabControlEventArgs) Handles tabTaxWrittenDown.Selected
        ' The flag stays at InitializeStart for the whole switch, so the field changes caused by
        ' clearing or retrieving do not start more retrievals in DataTextChanged.
        mblnInitialize = clsData.FormInitialize.InitializeStart

        Select Case tabTaxWrittenDown.SelectedIndex
            Case 0
                ' Returning to the summary tab discards the detail entries and the selected
                ' period.
                pclsTaxWrittenDown.gf_IntializeForm(Me)
                pclsTaxWrittenDown.gf_ClearForm(Me)
                DeleteDirty = 0
                mblnDirty = clsData.Modified.Clean
                sFPeriod = ""
            Case 1
                ' Two retrievals run in order: one with an empty period and the "NextPeriod" mode,
                ' then one for whatever value cmbPeriod then holds.
                pclsTaxWrittenDown.gf_RetrieveRecord(Me, "", "NextPeriod")
                pclsTaxWrittenDown.gf_RetrieveRecord(Me, cmbPeriod.SelectedValue, "")
                DeleteDirty = 1
                mblnDirty = clsData.Modified.Clean
        End Select

        ' Initialisation is ended in both cases, including for a tab index the Select Case does
        ' not handle.
        mblnInitialize = clsData.FormInitialize.InitializeEnd
    End Sub

    '-------------------------------------------
    ' Caclculate Resdiual Group Grand Total 
    '-------------------------------------------
    Private Sub txtQualiGroupTot1_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtQualiBalBF.Validated, txtQualiHistoricalAdj.Validated
        ' A change to the balance brought forward or to the historical adjustment affects only the
        ' first and second qualifying totals.
        CalQualiGroupTotal()
    End Sub

    ''' <summary>
    ''' Because txtQualiGroupTot1 is also handled here, validating that total repeats the sign fix
    ''' and both recalculations.
    ''' </summary>
    Private Sub txtQualiGroupTot2_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtQualiAdditions.Validated, txtQualiDisposal.Validated, txtQualiGroupTot1.Validated
        ' A negative entry has its sign flipped, for example "-250" becomes 250. Disposals are
        ' then always subtracted, and additions always added, by the formulas.
        If clsExtended.IsDBNumberNull(txtQualiAdditions.Text) < 0 Then
            txtQualiAdditions.Text = txtQualiAdditions.Text * -1
        End If
        If clsExtended.IsDBNumberNull(txtQualiDisposal.Text) < 0 Then
            txtQualiDisposal.Text = txtQualiDisposal.Text * -1
        End If
        CalQualiGroupTotal()
        CalResidualGrandTotal()
    End Sub

    ''' <summary>
    ''' A change to the residual balance brought forward or to the historical adjustment reruns the
    ''' whole residual chain.
    ''' </summary>
    Private Sub txtResidualGrandTot1_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtResidualBalBF.Validated, txtResidualHistoricalAdj.Validated
        CalResidualGrandTotal()
    End Sub

    ''' <summary>
    ''' The residual additions and disposal get the same sign fix as the qualifying fields, for
    ''' example "-300" becomes 300, before the residual chain is recomputed.
    ''' </summary>
    Private Sub txtResidualGrandTot2_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtResidualAdditions.Validated, txtResidualDisposal.Validated, txtResidualGrandTot1.Validated
        If clsExtended.IsDBNumberNull(txtResidualAdditions.Text) < 0 Then
            txtResidualAdditions.Text = txtResidualAdditions.Text * -1
        End If
        If clsExtended.IsDBNumberNull(txtResidualDisposal.Text) < 0 Then
            txtResidualDisposal.Text = txtResidualDisposal.Text * -1
        End If
        CalResidualGrandTotal()
    End Sub

    ''' <summary>
    ''' The initial and annual allowances are made non-negative, because CalResidualGrandTotal
    ''' subtracts their totals from the second total.
    ''' </summary>
    Private Sub txtResidualGrandTot3_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtResidualIA.Validated, txtResidualAA.Validated, txtResidualGrandTot2.Validated
        If clsExtended.IsDBNumberNull(txtResidualIA.Text) < 0 Then
            txtResidualIA.Text = txtResidualIA.Text * -1
        End If
        If clsExtended.IsDBNumberNull(txtResidualAA.Text) < 0 Then
            txtResidualAA.Text = txtResidualAA.Text * -1
        End If
        CalResidualGrandTotal()
    End Sub

    Private Sub txtQualiAdditions_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtQualiAdditions.Validating
        ' The qualifying additions are copied into the residual additions, and that field's
        ' Validated handler is called directly, because a value set in code raises no Validated
        ' event.
        txtResidualAdditions.Text = clsExtended.IsDBNumberNull(txtQualiAdditions.Text)
        txtResidualAdditions_Validated(Nothing, Nothing)
        CalQualiGroupTotal()
    End Sub

    Private Sub txtQualiAdditions_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtQualiAdditions.Validated
        ' The additions total is the brought-forward amount plus the current entry, for example
        ' 1000 + 250 = 1250. CalQualiGroupTotal reads this total, so it must be written first.
        txtTotQualiAdditions.Text = clsExtended.IsDBNumberNull(txtBFQualiAdditions.Text) + clsExtended.IsDBNumberNull(txtQualiAdditions.Text)
        CalQualiGroupTotal()
    End Sub

    Private Sub txtQualiDisposal_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtQualiDisposal.Validated
        ' Same sum for disposals; CalQualiGroupTotal subtracts this total, not the raw entry.
        txtTotQualiDisposal.Text = clsExtended.IsDBNumberNull(txtBFQualiDisposal.Text) + clsExtended.IsDBNumberNull(txtQualiDisposal.Text)
        CalQualiGroupTotal()
    End Sub

    Private Sub txtResidualAdditions_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtResidualAdditions.Validated
        ' The residual totals feed CalResidualGrandTotal, so each one is updated before the chain
        ' is recomputed.
        txtTotResidualAdditions.Text = clsExtended.IsDBNumberNull(txtBFResidualAdditions.Text) + clsExtended.IsDBNumberNull(txtResidualAdditions.Text)
        CalResidualGrandTotal()
    End Sub

    Private Sub txtResidualDisposal_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtResidualDisposal.Validated
        txtTotResidualDisposal.Text = clsExtended.IsDBNumberNull(txtBFResidualDisposal.Text) + clsExtended.IsDBNumberNull(txtResidualDisposal.Text)
        CalResidualGrandTotal()
    End Sub

    Private Sub txtResidualIA_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtResidualIA.Validated
        ' The initial allowance total is brought-forward plus current. The third residual total
        ' subtracts it.
        txtTotResidualIA.Text = clsExtended.IsDBNumberNull(txtBFResidualIA.Text) + clsExtended.IsDBNumberNull(txtResidualIA.Text)
        CalResidualGrandTotal()
    End Sub

    Private Sub txtResidualAA_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtResidualAA.Validated
        ' The annual allowance total is built the same way and is also subtracted in the third
        ' total.
        txtTotResidualAA.Text = clsExtended.IsDBNumberNull(txtBFResidualAA.Text) + clsExtended.IsDBNumberNull(txtResidualAA.Text)
        CalResidualGrandTotal()
    End Sub

    '-----------------------------------------------------------
    'Balance Brought Forward + Historical Adjustment 
    '= Grand Total 1
    '-----------------------------------------------------------
    Private Sub CalQualiGroupTotal()

        ' The second total reads back the first total's text box, so that box must be written
        ' first. For example, a balance of 10000 with an adjustment of -500 gives 9500, and 9500 +
        ' 1250 - 300 gives 10450.
        txtQualiGroupTot1.Text = (clsExtended.IsDBNumberNull(txtQualiBalBF.Text) + clsExtended.IsDBNumberNull(txtQualiHistoricalAdj.Text))

        '-----------------------------------------------------------
        'Grand Total 1 + Additions - Disposal = Grand Total 2
        '-----------------------------------------------------------
        txtQualiGroupTot2.Text = (clsExtended.IsDBNumberNull(txtQualiGroupTot1.Text) + clsExtended.IsDBNumberNull(txtTotQualiAdditions.Text)) - (clsExtended.IsDBNumberNull(txtTotQualiDisposal.Text))


    End Sub

    '-----------------------------------------------------------
    'Balance Brought Forward + Historical Adjustment = Grand Total 1
    '----------------------------------------------------------- 
    Private Sub CalResidualGrandTotal()

        '-----------------------------------------------------------
        'Grand Total 1 + Additions - Disposal = Grand Total 2
        '-----------------------------------------------------------
        txtResidualGrandTot1.Text = (clsExtended.IsDBNumberNull(txtResidualBalBF.Text) + clsExtended.IsDBNumberNull(txtResidualHistoricalAdj.Text))
        ' Each step reads the text box written by the step before it. For example, a first total
        ' of 7000 with 1500 of total additions and 500 of total disposals gives 8000, and 8000 -
        ' 2000 (initial allowance) - 1200 (annual allowance) gives a third total of 4800.
        txtResidualGrandTot2.Text = (clsExtended.IsDBNumberNull(txtResidualGrandTot1.Text) + clsExtended.IsDBNumberNull(txtTotResidualAdditions.Text)) - (clsExtended.IsDBNumberNull(txtTotResidualDisposal.Text))

        '-----------------------------------------------------------
        'Grand Total 2 - Initial Allowance - Annual Allowance 
        '= Grand Total 3
        '-----------------------------------------------------------
        txtResidualGrandTot3.Text = (clsExtended.IsDBNumberNull(txtResidualGrandTot2.Text)) - (clsExtended.IsDBNumberNull(txtTotResidualIA.Text)) - (clsExtended.IsDBNumberNull(txtTotResidualAA.Text))


    End Sub

    Private Sub tabpTaxWrittenDown_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles tabpTaxWrittenDown.Leave
        ' When Close is pressed, the leave prompt is skipped because the Close branch of
        ' ToolBar_Click asks its own question.
        If Not CloseToolStripButton.Pressed Then
            ' A Yes answer runs the ordinary save path, which keeps its own tab and enabled
            ' checks.
            If clsData.gf_CloseForm(mblnDirty) = Windows.Forms.DialogResult.Yes Then
                ToolBar_Click(Me.SaveToolStripButton, e)
            End If
            ' The flag is reset whatever the answer, so unsaved edits stop counting as Dirty once
            ' the detail tab is left.
            mblnDirty = clsData.Modified.Clean
        End If
    End Sub
End Class
