''' <summary>
''' A form for entering reinvestment allowance amounts by period, with a summary grid tab and an
''' entry tab, whose loading, clearing, validation, saving and deletion are done by
''' pclsReinvestmentAllowance. User edits set mblnDirty to Dirty, and the Close button and leaving
''' the entry tab use that flag to offer a save. A record is loaded by double-clicking a grid row,
''' by switching to the entry tab, or by picking a period. Validated handlers on the amount boxes
''' recompute each row total and then the three group amounts in CalGroupTotal. While a record is
''' being loaded, mblnInitialize holds InitializeStart so that the period changes this causes do not
''' start another retrieval.
''' </summary>
Public Class Trx_ReinvestmentAllowance
    'Declare variables
    Dim sFYear As String
    ''' <summary>
    ''' Period of the record opened from the grid, which is passed to gf_SaveRecord; it is reset to
    ''' empty, along with sFYear, for a new record or when the summary tab is shown.
    ''' </summary>
    Dim sFPeriod As String
    Dim pclsReinvestmentAllowance As New clsReinvestmentAllowance
    Dim mblnDirty As clsData.Modified
    ''' <summary>
    ''' Set to 1 whenever a record is loaded into the entry tab and to 0 when the summary tab is
    ''' shown.
    ''' </summary>
    Dim DeleteDirty As Integer
    Dim mblnInitialize As clsData.FormInitialize

    'Begin Form Function
    Private Sub Trx_ReinvestmentAllowance_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        mblnInitialize = clsData.FormInitialize.InitializeStart
        'Check initialize is start or end
        mblnInitialize = clsData.FormInitialize.InitializeStart

        'Set max length
        Call pclsReinvestmentAllowance.gf_SetMaxlength(Me, "Trx_ReinvestmentAllowance", Nothing)

        'Form initialize
        Call pclsReinvestmentAllowance.gf_IntializeForm(Me)

        ' Initialization ends only after max lengths and form setup are applied, so the change
        ' events they raise do not retrieve a record.
        mblnInitialize = clsData.FormInitialize.InitializeEnd

        'Set dirty flag
        mblnDirty = clsData.Modified.Clean

    End Sub

    Private Sub DataTextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtRemarks.TextChanged, txtUtilised.TextChanged, txtOthers.TextChanged, txtForfeithed.TextChanged, txtCurrentYear.TextChanged, txtHistoricalAdj.TextChanged, txtStatutoryIncome.TextChanged, txtBalBF.TextChanged, cmbPeriod.SelectedIndexChanged, cmbYear.SelectedIndexChanged
        'Change dirty flag if any data is change
        mblnDirty = clsData.Modified.Dirty
        ' Any edit removes error marks left by an earlier validation.
        mdiMain.ErrorProvider.Clear()

        ' A period change always checks the data lock; for transaction types other than "YEAR" it
        ' also checks the historical adjustment period first.
        If sender.Equals(cmbPeriod) Then
            If gTransactionYearType <> "YEAR" Then
                gclsHistoricalAdjPeriod.gf_CheckHistoricalAdjPeriod(Me, cmbPeriod.Text)
                gclsHistoricalAdjPeriod.gf_CheckHisAdjDataLock(Me, "RADataLock", cmbPeriod.Text)
            Else
                gclsHistoricalAdjPeriod.gf_CheckHisAdjDataLock(Me, "RADataLock", cmbPeriod.Text)
            End If
        End If

        'Check initialize is start or end
        If mblnInitialize <> clsData.FormInitialize.InitializeStart Then
            ' Only a period change made after initialization reloads the record, using the combo's
            ' selected value rather than its text.
            If sender.Equals(cmbPeriod) Then
                Call pclsReinvestmentAllowance.gf_RetrieveRecord(Me, cmbPeriod.SelectedValue, "")
            End If
        End If

    End Sub

    Private Sub dgReinvestmentAllowance_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgReinvestmentAllowance.CellDoubleClick
        'Check summary datagrid is empty or not
        If dgReinvestmentAllowance.RowCount <= 0 Then
            Exit Sub
        End If

        ' Cells 1 and 2 of the chosen row hold the year and period; column 0 is not read here.
        sFYear = dgReinvestmentAllowance.CurrentRow.Cells.Item(1).Value
        sFPeriod = dgReinvestmentAllowance.CurrentRow.Cells.Item(2).Value

        'Call TabControl to to tabNewReinvestmentAllowance
        TabReinvestmentAllowance.SelectTab("TabNewReinvestmentAllowance")

        'Retrieve the selected record from database
        Call pclsReinvestmentAllowance.gf_RetrieveRecord(Me, sFPeriod, "")

        'Disable historical period if period is after current transaction period
        Call gclsHistoricalAdjPeriod.gf_CheckHistoricalAdjPeriod(Me, sFPeriod)

        DeleteDirty = 1

        'Set dirty flag
        mblnDirty = clsData.Modified.Clean
    End Sub

    Private Sub ToolBar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveToolStripButton.Click, NewToolStripButton.Click, DeleteToolStripButton.Click, CloseToolStripButton.Click
        Dim iStatus As Integer

        Select Case sender.name
            Case "SaveToolStripButton"
                'Check Save button click from summary tabpage
                If TabReinvestmentAllowance.SelectedIndex = 0 Then
                    Exit Sub
                End If

                'Check saveToolStripButton is enable
                If SaveToolStripButton.Enabled = False Then
                    Exit Sub
                End If

                'Validate data
                If pclsReinvestmentAllowance.gf_Validate(Me) Then
                    ' A new record saves with an empty sFPeriod. Selecting the summary tab
                    ' afterwards also clears and reinitializes the form through the Selected
                    ' handler.
                    Call pclsReinvestmentAllowance.gf_SaveRecord(Me, sFPeriod)
                    'Initialize form
                    Call pclsReinvestmentAllowance.gf_IntializeForm(Me)

                    'Clear data for new
                    Call pclsReinvestmentAllowance.gf_ClearForm(Me)

                    'Clear dirty flag
                    mblnDirty = clsData.Modified.Clean

                    'Select summary tab
                    TabReinvestmentAllowance.SelectTab("tabpSummary")

                End If
            ' Clearing the year and period makes the next save treat the entry as a new record.
            Case "NewToolStripButton"
                'Create new reinvestment allowance record
                sFYear = ""
                sFPeriod = ""

                Call pclsReinvestmentAllowance.gf_ClearForm(Me)

                'Enable data entry
                TabReinvestmentAllowance.SelectTab("TabNewReinvestmentAllowance")
                mblnDirty = clsData.Modified.Clean

            Case "DeleteToolStripButton"
                'Check Delete button click from summary tabpage
                If TabReinvestmentAllowance.SelectedIndex = 0 Then
                    Exit Sub
                End If

                ' A status of 0 stops the delete after gf_CheckInfo shows its message.
                iStatus = pclsReinvestmentAllowance.gf_CheckRow(Me, cmbPeriod.SelectedValue)

                If iStatus = 0 Then
                    Call clsData.gf_CheckInfo(clsData.Modified.Dirty)
                    Exit Sub
                End If

                'Delete Data
                If clsData.gf_DeleteInfo(clsData.Modified.Dirty, False) = DialogResult.Yes Then
                    Call pclsReinvestmentAllowance.gf_DeleteRecord(Me)

                    'Initialize form
                    Call pclsReinvestmentAllowance.gf_IntializeForm(Me)

                    'Clear data for new
                    Call pclsReinvestmentAllowance.gf_ClearForm(Me)

                    mblnDirty = clsData.Modified.Clean
                    'Select summary tab
                    TabReinvestmentAllowance.SelectTab("tabpSummary")

                End If

            Case "CloseToolStripButton"
                ' Answering Yes runs a save. Only a save that passes gf_Validate resets mblnDirty
                ' to Clean, so failed validation keeps the form open; otherwise this Close branch
                ' runs again with a clean flag.
                If clsData.gf_CloseForm(Me, mblnDirty) = DialogResult.Yes Then
                    Call ToolBar_Click(SaveToolStripButton, e)
                    If mblnDirty <> clsData.Modified.Clean Then Exit Sub
                    Call ToolBar_Click(CloseToolStripButton, e)
                End If
        End Select

    End Sub

    Private Sub TabReinvestmentAllowance_Selected(ByVal sender As Object, ByVal e As System.Windows.Forms.TabControlEventArgs) Handles TabReinvestmentAllowance.Selected

        ' Guards the clearing and loading below from the period-change retrieval in
        ' DataTextChanged.
        mblnInitialize = clsData.FormInitialize.InitializeStart
        Select Case TabReinvestmentAllowance.SelectedIndex
            Case 0
                Call pclsReinvestmentAllowance.gf_IntializeForm(Me)

                Call pclsReinvestmentAllowance.gf_ClearForm(Me)

                DeleteDirty = 0

                'Set dirty flag
                mblnDirty = clsData.Modified.Clean

                sFYear = ""
                sFPeriod = ""

            Case 1
                ' The entry tab opens on the record found by "NextPeriod", with no period passed.
                Call pclsReinvestmentAllowance.gf_RetrieveRecord(Me, "", "NextPeriod")

                DeleteDirty = 1

                mblnDirty = clsData.Modified.Clean
        End Select
        mblnInitialize = clsData.FormInitialize.InitializeEnd
    End Sub


    Private Sub txtHistoricalAdj_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtHistoricalAdj.Validated
        Call CalGroupTotal()
    End Sub

    Private Sub txtCurrentYear_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCurrentYear.Validated
        ' A negative entry is replaced by 0, and the row total is the brought-forward box plus
        ' this entry, e.g. 100 brought forward and 50 entered gives 150.
        If IsDBNumberNull(txtCurrentYear.Text) < 0 Then
            txtCurrentYear.Text = "0"
        End If
        txtTotCurrentYear.Text = IsDBNumberNull(txtBFCurrentYear.Text) + IsDBNumberNull(txtCurrentYear.Text)

        Call CalGroupTotal()
    End Sub

    Private Sub txtForfeithed_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtForfeithed.Validated
        If IsDBNumberNull(txtForfeithed.Text) < 0 Then
            txtForfeithed.Text = "0"
        End If
        txtTotForfeithed.Text = IsDBNumberNull(txtBFForfeithed.Text) + IsDBNumberNull(txtForfeithed.Text)

        Call CalGroupTotal()
    End Sub

    Private Sub txtOthers_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtOthers.Validated
        ' Unlike the other amounts, Others is not clamped, so a negative value reduces its total.
        txtTotOthers.Text = IsDBNumberNull(txtBFOthers.Text) + IsDBNumberNull(txtOthers.Text)

        Call CalGroupTotal()
    End Sub

    Private Sub txtUtilised_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtUtilised.Validated
        If IsDBNumberNull(txtUtilised.Text) < 0 Then
            txtUtilised.Text = "0"
        End If
        txtTotUtilised.Text = IsDBNumberNull(txtBFUtilised.Text) + IsDBNumberNull(txtUtilised.Text)

        Call CalGroupTotal()

    End Sub

    ''' <summary>
    ''' Group 1 is historical adjustment plus balance brought forward; group 2 is current-year total
    ''' plus others total minus forfeited total; group 3 is group 1 plus group 2 minus utilised
    ''' total. For example, 0 and 1000, then 500 + 0 − 100, then minus 200 give 1000, 400 and 1200.
    ''' The total boxes go straight through CDbl, so they must already hold numbers.
    ''' </summary>
    Private Sub CalGroupTotal()
        txtGrpAmt1.Text = IsDBNumberNull(txtHistoricalAdj.Text) + IsDBNumberNull(txtBalBF.Text)
        txtGrpAmt2.Text = CDbl(txtTotCurrentYear.Text) + CDbl(txtTotOthers.Text) - CDbl(txtTotForfeithed.Text)
        txtGrpAmt3.Text = CDbl(txtGrpAmt1.Text) + CDbl(txtGrpAmt2.Text) - CDbl(txtTotUtilised.Text)

    End Sub

    ''' <summary>
    ''' Leaving the entry tab other than by the Close button offers to save unsaved changes, and the
    ''' flag is cleared whether or not the user saves.
    ''' </summary>
    Private Sub TabNewReinvestmentAllowance_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabNewReinvestmentAllowance.Leave
        If Not CloseToolStripButton.Pressed Then
            If clsData.gf_CloseForm(mblnDirty) = DialogResult.Yes Then
                Call ToolBar_Click(SaveToolStripButton, e)
            End If
            mblnDirty = clsData.Modified.Clean
        End If
    End Sub
End Class
