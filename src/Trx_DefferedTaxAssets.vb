Public Class Trx_DefferedTaxAssets
    ''' <summary>
    ''' Empty for a new record; set from the grid row that was opened.
    ''' </summary>
    Private sFYear As String
    Private sFPeriod As String
    Private pclsDefferedTaxAssets As New clsDefferedTaxAssets
    Private mblnDirty As clsData.Modified
    ''' <summary>
    ''' 0 on the Summary tab and 1 on the data entry tab.
    ''' </summary>
    Private DeleteDirty As Integer
    Private mblnInitialize As clsData.FormInitialize

    Private Sub Trx_DefferedTaxAssets_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Initialize screen
        mblnInitialize = clsData.FormInitialize.InitializeStart

        mblnInitialize = clsData.FormInitialize.InitializeStart

        Call pclsDefferedTaxAssets.gf_SetMaxlength(Me, "Trx_DefferedTaxAssets", Nothing)
        Call pclsDefferedTaxAssets.gf_IntializeForm(Me)

        mblnInitialize = clsData.FormInitialize.InitializeEnd

        ' Filling the controls raises DataTextChanged, which marks the form Dirty, so the flag is
        ' reset after the fill.
        mblnDirty = clsData.Modified.Clean

    End Sub

    Private Sub DataTextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbYear.SelectedIndexChanged, cmbPeriod.SelectedIndexChanged, txtTotCurrent.TextChanged, txtBFCurrent.TextChanged, txtGroupTot2.TextChanged, txtGroupTot1.TextChanged, txtBalBF.TextChanged, txtCurrent.TextChanged, txtHistoricalAdjustment.TextChanged

        ' The period and lock checks run even during initialization, so a period set by code is
        ' checked too.
        If sender.Equals(cmbPeriod) Then
            ' The historical period check runs only when the year type is not "YEAR". The lock
            ' check always runs.
            If gTransactionYearType <> "YEAR" Then
                gclsHistoricalAdjPeriod.gf_CheckHistoricalAdjPeriod(Me, cmbPeriod.Text)
                gclsHistoricalAdjPeriod.gf_CheckHisAdjDataLock(Me, "DTANRDataLock", cmbPeriod.Text)
            Else
                gclsHistoricalAdjPeriod.gf_CheckHisAdjDataLock(Me, "DTANRDataLock", cmbPeriod.Text)
            End If
        End If

        ' While a fill is in progress, retrieval is suppressed, so loading values into the period
        ' combo does not start another retrieve.
        If mblnInitialize <> clsData.FormInitialize.InitializeStart Then

            If sender.Equals(cmbPeriod) Then
                Call pclsDefferedTaxAssets.gf_RetrieveRecord(Me, cmbPeriod.SelectedValue, "")
            End If

        End If
        ' Modified flag
        mblnDirty = clsData.Modified.Dirty

    End Sub


    Private Sub tabDefferedTaxAssets_Selected(ByVal sender As Object, ByVal e As System.Windows.Forms.TabControlEventArgs) Handles tabDefferedTaxAssets.Selected

        ' Marks a fill in progress, because the retrieves and clears below change the combos and
        ' number boxes.
        mblnInitialize = clsData.FormInitialize.InitializeStart

        Select Case tabDefferedTaxAssets.SelectedIndex
            Case 0
                If clsData.gf_CloseForm(mblnDirty) = Windows.Forms.DialogResult.Yes Then
                    If SaveToolStripButton.Enabled AndAlso pclsDefferedTaxAssets.gf_Validate(Me) Then
                        Call pclsDefferedTaxAssets.gf_SaveRecord(Me, sFPeriod)
                    End If
                End If
                Call pclsDefferedTaxAssets.gf_IntializeForm(Me)
                Call pclsDefferedTaxAssets.gf_ClearForm(Me)
                DeleteDirty = 0       ' Upon changing to Summary tab, disable FMerge_Delete button
                mblnDirty = clsData.Modified.Clean    ' Changing tab will cause lost of modification, hence reset to Clean
                sFYear = ""
                sFPeriod = ""

            Case 1
                ' "NextPeriod" retrieves with no period given.
                Call pclsDefferedTaxAssets.gf_RetrieveRecord(Me, "", "NextPeriod")
                DeleteDirty = 1       ' Upon changing to data entry tab, enable FMerge_Delete button
                mblnDirty = clsData.Modified.Clean    ' Changing tab will cause lost of modification, hence reset to Clean
        End Select

        mblnInitialize = clsData.FormInitialize.InitializeEnd

    End Sub


    Private Sub ToolBar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SaveToolStripButton.Click, NewToolStripButton.Click, DeleteToolStripButton.Click, CloseToolStripButton.Click

        Dim intFound As Integer

        Select Case sender.name

            Case "SaveToolStripButton"
                ' ===================================================================================
                ' Function    : Handle the Save button
                ' Purpose     : When 'Save' button is clicked:
                '               1. Alerts will be prompted if header is left empty
                '               2. When the table is left empty, any existing record will be 
                '                  deleted from the database table.
                ' Inputs      : Standard parameters passed by VB
                ' ===================================================================================
                If tabDefferedTaxAssets.SelectedIndex = 0 Then
                    Exit Sub
                End If

                ' Save is also called from the tab, Leave and Close handlers, so the button's
                ' enabled state is checked here too.
                If Not SaveToolStripButton.Enabled Then Exit Sub

                If pclsDefferedTaxAssets.gf_Validate(Me) Then
                    Call pclsDefferedTaxAssets.gf_SaveRecord(Me, sFPeriod)
                    Call pclsDefferedTaxAssets.gf_IntializeForm(Me)
                    ' The dirty flag is cleared before going back to Summary, so the tab's
                    ' Selected handler does not offer to save again.
                    Call pclsDefferedTaxAssets.gf_ClearForm(Me)
                    ' Reset the Modified flag
                    mblnDirty = clsData.Modified.Clean
                    ' put back into summary screen
                    tabDefferedTaxAssets.SelectTab("tabpSummary")
                End If
            Case "NewToolStripButton"
                ' ===================================================================================
                ' Function    : Handle the New button
                ' Purpose     : Clears the screen 
                ' Inputs      : Standard parameters passed by VB
                ' ===================================================================================
                ' when 'new' button is clicked
                sFYear = ""
                sFPeriod = ""
                Call pclsDefferedTaxAssets.gf_ClearForm(Me)

                ' Selecting the data entry tab runs its Selected handler, which retrieves the
                ' "NextPeriod" record.
                tabDefferedTaxAssets.SelectTab("tabpDefferedTaxAssets")

                ' Reset the Modified flag
                mblnDirty = clsData.Modified.Clean

            Case "DeleteToolStripButton"
                ' ===================================================================================
                ' Function    : Handle the Delete button
                ' Purpose     : When 'Delete' button is clicked:
                '               This function deletes the selected record from the  
                '               corresponding database tables.
                ' Inputs      : Standard parameters passed by VB
                ' ===================================================================================
                If tabDefferedTaxAssets.SelectedIndex = 0 Then
                    Exit Sub
                End If

                ' 0 means the selected period has no row, so there is nothing to delete.
                intFound = pclsDefferedTaxAssets.gf_CheckRow(Me, cmbPeriod.SelectedValue)
                If intFound = 0 Then
                    Call clsData.gf_CheckInfo(clsData.Modified.Dirty)
                    Exit Sub
                Else

                    If clsData.gf_DeleteInfo(clsData.Modified.Dirty, False) = Windows.Forms.DialogResult.Yes Then
                        ' this function delete the corresponding temporary table
                        ' and prepares the screen for a new record.
                        Call pclsDefferedTaxAssets.gf_DeleteRecord(Me)
                        Call pclsDefferedTaxAssets.gf_IntializeForm(Me)
                        Call pclsDefferedTaxAssets.gf_ClearForm(Me)
                        ' Reset the Modified flag
                        mblnDirty = clsData.Modified.Clean
                        ' Choose the Summary tab
                        tabDefferedTaxAssets.SelectTab("tabpSummary")
                    End If
                End If

            Case "CloseToolStripButton"
                ' The second call runs only when the save left the flag clean, so that call's
                ' prompt sees a clean form.
                If clsData.gf_CloseForm(Me, mblnDirty) = Windows.Forms.DialogResult.Yes Then
                    ToolBar_Click(SaveToolStripButton, e)
                    ' Stay open when the save did not complete
                    If mblnDirty <> clsData.Modified.Clean Then Exit Sub
                    ToolBar_Click(CloseToolStripButton, e)
                End If

        End Select

    End Sub

    Private Sub dgDefferedTaxAssets_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgDefferedTaxAssets.CellDoubleClick

        ' An empty grid has no record to open.
        If dgDefferedTaxAssets.RowCount <= 0 Then
            Exit Sub
        End If

        ' Column 1 holds the year and column 2 the period; the summary grid's column order must
        ' match.
        sFYear = dgDefferedTaxAssets.CurrentRow.Cells(1).Value
        sFPeriod = dgDefferedTaxAssets.CurrentRow.Cells(2).Value
        tabDefferedTaxAssets.SelectTab("tabpDefferedTaxAssets")
        Call pclsDefferedTaxAssets.gf_RetrieveRecord(Me, sFPeriod, "")
        Call gclsHistoricalAdjPeriod.gf_CheckHistoricalAdjPeriod(Me, sFPeriod)
        ' Enable the delete button
        DeleteDirty = 1
        ' Reset modified flag value
        mblnDirty = clsData.Modified.Clean
    End Sub

    Private Sub Total_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBalBF.Validated, txtCurrent.Validated, txtHistoricalAdjustment.Validated

        ' Order matters: txtTotCurrent and txtGroupTot1 are filled before txtGroupTot2 reads them.
        ' Empty text counts as 0. Example: B/F 100 and Current 50 give 150; Balance B/F 200 and
        ' adjustment -20 give 180; the grand total is 330.
        txtTotCurrent.Text = If(txtBFCurrent.Text <> "", CDbl(txtBFCurrent.Text), 0) + If(txtCurrent.Text <> "", CDbl(txtCurrent.Text), 0)
        txtGroupTot1.Text = If(txtBalBF.Text <> "", CDbl(txtBalBF.Text), 0) + If(txtHistoricalAdjustment.Text <> "", CDbl(txtHistoricalAdjustment.Text), 0)
        txtGroupTot2.Text = If(txtGroupTot1.Text <> "", CDbl(txtGroupTot1.Text), 0) + If(txtTotCurrent.Text <> "", CDbl(txtTotCurrent.Text), 0)
    End Sub

    Private Sub tabpDefferedTaxAssets_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles tabpDefferedTaxAssets.Leave

        ' While Close is pressed, its own handler asks about saving, so this prompt is skipped.
        If CloseToolStripButton.Pressed Then Exit Sub

        If clsData.gf_CloseForm(mblnDirty) = Windows.Forms.DialogResult.Yes Then
            Call ToolBar_Click(SaveToolStripButton, e)
        End If

        mblnDirty = clsData.Modified.Clean  ' Changing tab will lost modification, hence clear the modify flag

    End Sub
End Class
