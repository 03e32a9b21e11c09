''' <summary>
''' A Windows Forms screen for keeping deferred tax liability records by year and period: one tab
''' lists saved records in a grid and the other edits one record. Loading, validation, saving,
''' clearing and deleting are handed to the clsTaxLiabilities instance; the form itself tracks
''' unsaved edits in mblnDirty and uses mblnInitialize to skip record retrieval while the controls
''' are first being filled. Toolbar buttons, tab switches and grid double-clicks each reload or
''' clear the entry fields and then reset the dirty flag. The total and carried-forward balance are
''' recomputed on the form itself whenever the brought-forward or historical adjustment box is
''' validated.
''' </summary>
Public Class Trx_DeferredTaxLiabilities

    Dim pclsTaxLiabilities As New clsTaxLiabilities
    ''' <summary>
    ''' Unsaved-edit state, passed to the close prompts in the Close button and tab-leave handlers.
    ''' </summary>
    Dim mblnDirty As clsData.Modified
    ''' <summary>
    ''' Year and period taken from the double-clicked grid row; the New button and selecting the
    ''' first tab set both back to empty.
    ''' </summary>
    Dim sFYear As String
    Dim sFMonth As String
    Dim DeleteDirty As Integer
    ''' <summary>
    ''' While this is InitializeStart, a period change does not retrieve a record.
    ''' </summary>
    Dim mblnInitialize As clsData.FormInitialize

    Private Sub Trx_DeferredTaxLiabilities_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        mblnInitialize = clsData.FormInitialize.InitializeStart   'Initialize screen

        mblnInitialize = clsData.FormInitialize.InitializeStart   'Initialize screen

        pclsTaxLiabilities.gf_SetMaxlength(Me, "Trx_GeneralValue", Nothing)
        'Populate Controls like Combo box, DataGrid
        pclsTaxLiabilities.gf_IntializeForm(Me)
        mblnInitialize = clsData.FormInitialize.InitializeEnd     'Initialize screen

        ' Filling the controls can fire the change handler, which sets Dirty, so the flag is reset
        ' after loading.
        mblnDirty = clsData.Modified.Clean

    End Sub

    Private Sub ToolBar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CloseToolStripButton.Click, SaveToolStripButton.Click, NewToolStripButton.Click, DeleteToolStripButton.Click

        Dim strMsg As String

        Select Case sender.name
            Case "SaveToolStripButton"  'Click Save


                ' Save does nothing while the first tab is selected.
                If tabDeferedTaxLiabilities.SelectedIndex = 0 Then
                    Exit Sub
                End If

                'Save button cannot be selected when the form is in the Entry mode

                If SaveToolStripButton.Enabled = False Then
                    Exit Sub

                End If


                'Add/Edit Mode
                If pclsTaxLiabilities.gf_Validate(Me) = True Then
                    ' The record is keyed by the selected year; afterwards the form is refilled
                    ' and cleared, and the summary tab is selected.
                    pclsTaxLiabilities.gf_SaveRecord(Me, cmbYear.SelectedValue)

                    pclsTaxLiabilities.gf_IntializeForm(Me)
                    pclsTaxLiabilities.gf_ClearForm(Me)

                    mblnDirty = clsData.Modified.Clean
                    tabDeferedTaxLiabilities.SelectTab("tabpSummary")

                End If
            Case "NewToolStripButton" 'Click New

                sFYear = ""
                sFMonth = ""
                pclsTaxLiabilities.gf_ClearForm(Me)

                tabDeferedTaxLiabilities.SelectTab("tabpDeferredTaxLiabilities")
                mblnDirty = clsData.Modified.Clean

            Case "DeleteToolStripButton"  'Click Delete

                If tabDeferedTaxLiabilities.SelectedIndex = 0 Then
                    Exit Sub
                End If


                ' A result of "0" shows an information message and stops the delete.
                strMsg = pclsTaxLiabilities.gf_checkdata(Me, cmbYear.SelectedValue, cmbPeriod.SelectedValue)
                If strMsg = "0" Then
                    Call clsData.gf_CheckInfo(clsData.Modified.Dirty)

                    Exit Sub
                End If

                ' The record is deleted only if the user confirms, using the year and period
                ' currently selected in the combo boxes.
                If clsData.gf_DeleteInfo(clsData.Modified.Dirty, False) = DialogResult.Yes Then
                    pclsTaxLiabilities.gf_DeleteRecord(cmbYear.SelectedValue, cmbPeriod.SelectedValue)

                    pclsTaxLiabilities.gf_IntializeForm(Me)
                    pclsTaxLiabilities.gf_ClearForm(Me)

                    mblnDirty = clsData.Modified.Clean
                    tabDeferedTaxLiabilities.SelectTab("tabpSummary")

                End If

            Case "CloseToolStripButton"   'Click Close
                If clsData.gf_CloseForm(Me, mblnDirty) = DialogResult.Yes Then
                    ' Save runs first, and the Close branch is entered again only when the save
                    ' left the state Clean.
                    Me.ToolBar_Click(SaveToolStripButton, e)
                    If mblnDirty <> clsData.Modified.Clean Then Exit Sub

                    Me.ToolBar_Click(CloseToolStripButton, e)

                End If
        End Select
    End Sub

    ''' <summary>
    ''' Shared by historical adjustment text edits and period selection; only a period change
    ''' retrieves a record.
    ''' </summary>
    Private Sub txtHistoricalAdj_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtHistoricalAdj.TextChanged, cmbPeriod.SelectedIndexChanged


        'To disable the warning dialog box when user tries to go back to summary page
        'For example:
        '            -Entry a record but do not save
        '            -Go back to summary page and found there are no warning dialog box to stop user from
        '            enterning data and left data entry page without saving

        mblnDirty = clsData.Modified.Clean


        ' Skipped during form load so filling the combo boxes does not load records.
        If mblnInitialize <> clsData.FormInitialize.InitializeStart Then
            If sender.Equals(cmbPeriod) Then

                Animated.FormOption = Animated.AnimeForm.ShowForm

                pclsTaxLiabilities.gf_RetrieveRecord(Me, cmbYear.SelectedValue, cmbPeriod.SelectedValue, "")

                ' The historical adjustment period check runs only when the transaction year type
                ' is not "YEAR".
                If gTransactionYearType <> "YEAR" Then
                    gclsHistoricalAdjPeriod.gf_CheckHistoricalAdjPeriod(Me, cmbPeriod.Text)

                End If

                Animated.FormOption = Animated.AnimeForm.HideForm

            End If
        End If
        ' Even right after a record is retrieved, the handler finishes by marking the form Dirty.
        mblnDirty = clsData.Modified.Dirty


    End Sub

    Private Sub dgDeferredTaxLiabilities_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgDeferredTaxLiabilities.DoubleClick


        ' An empty grid is ignored.
        If dgDeferredTaxLiabilities.RowCount <= 0 Then
            Exit Sub
        End If

        Animated.FormOption = Animated.AnimeForm.ShowForm

        ' Cells 0 and 1 of the current row supply the year and period; unlike a period change in
        ' the combo box, this path always runs the historical adjustment period check.
        sFYear = dgDeferredTaxLiabilities.CurrentRow.Cells(0).Value
        sFMonth = dgDeferredTaxLiabilities.CurrentRow.Cells(1).Value

        tabDeferedTaxLiabilities.SelectTab("tabpDeferredTaxLiabilities")
        pclsTaxLiabilities.gf_RetrieveRecord(Me, sFYear, sFMonth, "")

        gclsHistoricalAdjPeriod.gf_CheckHistoricalAdjPeriod(Me, sFMonth)

        mblnDirty = clsData.Modified.Clean

        Animated.FormOption = Animated.AnimeForm.HideForm

    End Sub

    Private Sub tabDeferedTaxLiabilities_Selected(ByVal sender As Object, ByVal e As System.Windows.Forms.TabControlEventArgs) Handles tabDeferedTaxLiabilities.Selected

        ' Selecting the first tab refills and clears the entry fields; selecting the second
        ' retrieves a record for the selected year and period with the "NextPeriod" option.
        Select Case tabDeferedTaxLiabilities.SelectedIndex
            Case 0
                pclsTaxLiabilities.gf_IntializeForm(Me)
                pclsTaxLiabilities.gf_ClearForm(Me)
                mblnDirty = clsData.Modified.Clean
                sFYear = ""
                sFMonth = ""
            Case 1
                pclsTaxLiabilities.gf_RetrieveRecord(Me, cmbYear.SelectedValue, cmbPeriod.SelectedValue, "NextPeriod")
                mblnDirty = clsData.Modified.Clean
        End Select

    End Sub

    ''' <summary>
    ''' Empty boxes count as 0, while non-numeric text makes CDbl throw. Example: BalBF 100 and an
    ''' empty HistoricalAdj give Total 100; with CurrentTotal 25, BalCF becomes 125.
    ''' </summary>
    Private Sub txtTotal_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBalBF.Validated, txtHistoricalAdj.Validated
        'Total=BalBf+HistoricalAdj
        txtTotal.Text = If(txtBalBF.Text <> "", CDbl(txtBalBF.Text), 0) + If(txtHistoricalAdj.Text <> "", CDbl(txtHistoricalAdj.Text), 0)

        'balance cf= total+current total
        txtBalCF.Text = If(txtTotal.Text <> "", CDbl(txtTotal.Text), 0) + If(txtCurrentTotal.Text <> "", CDbl(txtCurrentTotal.Text), 0)
    End Sub

    Private Sub tabpDeferredTaxLiabilities_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles tabpDeferredTaxLiabilities.Leave

        ' Unless Close is pressed, leaving the entry tab prompts about unsaved data and saves on
        ' Yes; the dirty flag is cleared whichever answer is given.
        If CloseToolStripButton.Pressed = False Then
            If clsData.gf_CloseForm(mblnDirty) = DialogResult.Yes Then
                Me.ToolBar_Click(SaveToolStripButton, e)

            End If
            mblnDirty = clsData.Modified.Clean
        End If

    End Sub

End Class
