''' <summary>
''' Maintains Section 108 tax credit records on a two-tab form: a Summary grid at tab index 0 and an
''' edit page at index 1, with loading, saving, deleting and clearing done by the helper held in
''' pclsSec108TaxCredit. Choosing a period, opening the edit tab or double-clicking a summary row
''' loads a record; a double-click also stores its year and period in sFYear and sFPeriod, which
''' Save passes on. mblnInitialize holds back record retrieval while the form fills controls itself.
''' Every tracked text or combo change marks mblnDirty, so each programmatic load ends by resetting
''' it to Clean. Close and leaving the edit tab ask whether to save pending changes first.
''' </summary>
Public Class Trx_Sec108TaxCredit

#Region "Form Control Declaration"

    ''' <summary>
    ''' Single helper instance shared by every handler, so all loads, saves and deletes go through
    ''' the same object.
    ''' </summary>
    Dim pclsSec108TaxCredit As New clsSec108TaxCredit
#End Region

#Region "Local Variable Declaration"

    ''' <summary>
    ''' Clean or Dirty; close and tab-leave read it to decide whether to ask about saving.
    ''' </summary>
    Private mblnDirty As clsData.Modified

    ''' <summary>
    ''' Set to 0 when the Summary tab is shown and to 1 once a record is loaded on the edit tab.
    ''' </summary>
    Private DeleteDirty As Integer
    Private mblnInitialize As clsData.FormInitialize

    ''' <summary>
    ''' Year and period of the row double-clicked in the summary grid; emptied by New and on return
    ''' to Summary, so Save receives an empty period for an entry that did not come from the grid.
    ''' </summary>
    Private sFYear As String
    Private sFPeriod As String

#End Region

#Region "Form's Event Procedures"

    Private Sub Trx_Sec108TaxCredit_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        'Initialize Flag
        mblnInitialize = clsData.FormInitialize.InitializeStart
        mblnInitialize = clsData.FormInitialize.InitializeStart

        'Set max length of fields
        pclsSec108TaxCredit.gf_SetMaxlength(Me, "Trx_Sec108TaxCredit", Nothing)

        'Initialize form
        pclsSec108TaxCredit.gf_IntializeForm(Me)

        'Set Flag
        mblnInitialize = clsData.FormInitialize.InitializeEnd
        ' Filling controls during initialisation raises DataTextChanged, which marks the form
        ' Dirty, so it is reset here.
        mblnDirty = clsData.Modified.Clean

    End Sub

    Private Sub DataTextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbYear.SelectedIndexChanged, cmbPeriod.SelectedIndexChanged, _
                                                          txtTotAddition.TextChanged, txtBFAddition.TextChanged, txtGroupTot2.TextChanged, txtGroupTot1.TextChanged, txtBalBF.TextChanged, _
                                                          txtAddition.TextChanged, txtHistoricalAdjustment.TextChanged, txtTotUtilised.TextChanged, txtBfUtilised.TextChanged, txtUtilised.TextChanged

        'Clear ErrorProvider
        mdiMain.ErrorProvider.Clear()

        ' Period checks run even during initialisation. When gTransactionYearType is not "YEAR",
        ' the period is checked against the historical adjustment period before the data-lock
        ' check; in YEAR mode only the lock check runs.
        If sender.Equals(Me.cmbPeriod) Then
            If Not gTransactionYearType = "YEAR" Then
                gclsHistoricalAdjPeriod.gf_CheckHistoricalAdjPeriod(Me, cmbPeriod.Text)
                gclsHistoricalAdjPeriod.gf_CheckHisAdjDataLock(Me, "Sec108DataLock", cmbPeriod.Text)
            Else
                gclsHistoricalAdjPeriod.gf_CheckHisAdjDataLock(Me, "Sec108DataLock", cmbPeriod.Text)
            End If

        End If

        ' Retrieval is skipped while controls are being filled by code; otherwise loading a record
        ' would reload it in a loop through the period combo.
        If Not mblnInitialize = clsData.FormInitialize.InitializeStart Then

            If sender.Equals(Me.cmbPeriod) Then

                'Retrieve the row.
                'refer gf_RetrieveRecord function.
                pclsSec108TaxCredit.gf_RetrieveRecord(Me, Me.cmbPeriod.SelectedValue, "")

            End If

        End If

        'Set Flag
        mblnDirty = clsData.Modified.Dirty

    End Sub

    ''' <summary>
    ''' InitializeStart is set for the whole switch so that period combo changes made by these
    ''' helpers do not trigger a second retrieval.
    ''' </summary>
    Private Sub tabTaxCredit_Selected(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TabControlEventArgs) Handles tabTaxCredit.Selected

        'Initialize Flag
        mblnInitialize = clsData.FormInitialize.InitializeStart

        Select Case tabTaxCredit.SelectedIndex

            Case 0  'Summary

                'Initialize form
                pclsSec108TaxCredit.gf_IntializeForm(Me)
                'clear the form
                pclsSec108TaxCredit.gf_ClearForm(Me)
                'Set Flag
                DeleteDirty = 0

                ' Clearing the fields fired DataTextChanged and marked the form Dirty; nothing the
                ' user typed is pending, so it is reset.
                mblnDirty = clsData.Modified.Clean

                sFYear = ""
                sFPeriod = ""

            ' An empty period together with "NextPeriod" asks the helper to prepare the period
            ' after the last one, rather than load a named period.
            Case 1  'Tax Credit

                'Retrieve the Record
                'refer gf_RetrieveRecord function.
                pclsSec108TaxCredit.gf_RetrieveRecord(Me, "", "NextPeriod")

                'Set Flag
                DeleteDirty = 1

                ' Loading filled the fields and marked the form Dirty, so the flag is reset to
                ' Clean.
                mblnDirty = clsData.Modified.Clean


        End Select

        'Set Flag
        mblnInitialize = clsData.FormInitialize.InitializeEnd


    End Sub

#End Region

#Region "Tool Bar Events Procedure"

    'Common Procedure to all tool bar options
    Private Sub ToolBar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveToolStripButton.Click, DeleteToolStripButton.Click, NewToolStripButton.Click, CloseToolStripButton.Click

        Dim strVariable As Integer
        ' Picks the action from the button name; with late binding, sender.name must exactly match
        ' the ToolStrip item names.
        Select Case sender.name

            Case "SaveToolStripButton"
                ' Saving is ignored on the Summary tab, where no record is being edited.
                If tabTaxCredit.SelectedIndex = 0 Then Exit Sub
                If SaveToolStripButton.Enabled = False Then Exit Sub

                'Validate data before update
                'refer gf_Validate function.
                If pclsSec108TaxCredit.gf_Validate(Me) Then

                    'Update the Record
                    'refer gf_SaveRecord function.
                    pclsSec108TaxCredit.gf_SaveRecord(Me, sFPeriod)
                    pclsSec108TaxCredit.gf_IntializeForm(Me)
                    pclsSec108TaxCredit.gf_ClearForm(Me)
                    ' The form goes back to Clean only after a valid save; if validation fails it
                    ' stays Dirty, which the Close branch depends on.
                    mblnDirty = clsData.Modified.Clean
                    'Select tab.
                    tabTaxCredit.SelectTab("tabpSummary")

                End If

            ' Selecting the edit tab from Summary raises tabTaxCredit_Selected, which loads the
            ' next period into the cleared form.
            Case "NewToolStripButton"
                sFYear = ""
                sFPeriod = ""

                'Clear the form
                'refer gf_ClearForm function.
                pclsSec108TaxCredit.gf_ClearForm(Me)

                tabTaxCredit.SelectTab("tabpTaxCredit")
                mblnDirty = clsData.Modified.Clean


            Case "DeleteToolStripButton"
                If tabTaxCredit.SelectedIndex = 0 Then Exit Sub

                'Check whether the row already deleted by another user or not
                'refer gf_CheckRow function.
                strVariable = pclsSec108TaxCredit.gf_CheckRow(Me, cmbPeriod.SelectedValue)

                ' A zero result from gf_CheckRow means the row for the selected period no longer
                ' exists, so an information message is shown instead of a delete.
                If strVariable = 0 Then
                    'Show the information message
                    'refer gf_CheckInfo function in clsData.
                    clsData.gf_CheckInfo(clsData.Modified.Dirty)

                    Exit Sub
                Else
                    'Confirm before delete
                    'refer gf_DeleteInfo function in clsData.
                    If clsData.gf_DeleteInfo(clsData.Modified.Dirty, False) = Windows.Forms.DialogResult.Yes Then

                        'Delete the record
                        'refer gf_DeleteRecord function.
                        pclsSec108TaxCredit.gf_DeleteRecord(Me)

                        pclsSec108TaxCredit.gf_IntializeForm(Me)
                        pclsSec108TaxCredit.gf_ClearForm(Me)
                        mblnDirty = clsData.Modified.Clean
                        tabTaxCredit.SelectTab("tabpSummary")
                    End If
                End If

            Case "CloseToolStripButton"

                'Check whether Data Modified or not
                'refer gf_CloseForm function in clsData.
                If clsData.gf_CloseForm(Me, mblnDirty) = Windows.Forms.DialogResult.Yes Then
                    ' Saves first; the form closes only when the save left it clean, so the
                    ' recursive close call sees no pending changes.
                    ToolBar_Click(SaveToolStripButton, e)
                    ' A failed validation leaves mblnDirty Dirty, which stops the close here so
                    ' the user can correct the data.
                    If mblnDirty <> clsData.Modified.Clean Then Exit Sub
                    ToolBar_Click(CloseToolStripButton, e)

                End If

        End Select
    End Sub

#End Region

    Private Sub dgDefferedTaxAssets_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgDefferedTaxAssets.CellDoubleClick

        ' An empty grid has no current row to read.
        If dgDefferedTaxAssets.RowCount <= 0 Then Exit Sub

        ' Column 1 holds the year and column 2 the period; both are converted implicitly to
        ' strings.
        sFYear = dgDefferedTaxAssets.CurrentRow.Cells(1).Value

        sFPeriod = dgDefferedTaxAssets.CurrentRow.Cells(2).Value

        ' If this switches tabs, the Selected handler first loads the next period; the retrieval
        ' below then replaces it with the chosen period.
        tabTaxCredit.SelectTab("tabpTaxCredit")
        pclsSec108TaxCredit.gf_RetrieveRecord(Me, sFPeriod, "")

        gclsHistoricalAdjPeriod.gf_CheckHistoricalAdjPeriod(Me, sFPeriod)

        DeleteDirty = 1
        mblnDirty = clsData.Modified.Clean

    End Sub

    ''' <summary>
    ''' Any negative Addition or Utilised is reset to 0, then the totals are rebuilt in order,
    ''' because GroupTot2 reads the three totals worked out before it. Example: BalBF 1000 and
    ''' HistoricalAdjustment -100 give GroupTot1 900; BFAddition 200 and Addition 300 give
    ''' TotAddition 500; BfUtilised 50 and Utilised 150 give TotUtilised 200; GroupTot2 = 900 + 500
    ''' - 200 = 1200. Blank fields count as 0.
    ''' </summary>
    Private Sub Total_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtBalBF.Validated, txtAddition.Validated, txtHistoricalAdjustment.Validated, txtUtilised.Validated

        If txtAddition.Text <> "" AndAlso txtAddition.Text < 0 Then txtAddition.Text = "0"
        If txtUtilised.Text <> "" AndAlso txtUtilised.Text < 0 Then txtUtilised.Text = "0"

        txtTotAddition.Text = If(txtBFAddition.Text <> "", CDbl(txtBFAddition.Text), 0) + If(txtAddition.Text <> "", CDbl(txtAddition.Text), 0)

        txtTotUtilised.Text = If(txtBfUtilised.Text <> "", CDbl(txtBfUtilised.Text), 0) + If(txtUtilised.Text <> "", CDbl(txtUtilised.Text), 0)

        txtGroupTot1.Text = If(txtBalBF.Text <> "", CDbl(txtBalBF.Text), 0) + If(txtHistoricalAdjustment.Text <> "", CDbl(txtHistoricalAdjustment.Text), 0)

        txtGroupTot2.Text = If(txtGroupTot1.Text <> "", CDbl(txtGroupTot1.Text), 0) + If(txtTotAddition.Text <> "", CDbl(txtTotAddition.Text), 0) - If(txtTotUtilised.Text <> "", CDbl(txtTotUtilised.Text), 0)

    End Sub

    ''' <summary>
    ''' The save prompt is skipped when the Close button is pressed, because the Close branch of
    ''' ToolBar_Click asks on its own.
    ''' </summary>
    Private Sub tabpTaxCredit_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles tabpTaxCredit.Leave

        If CloseToolStripButton.Pressed = False Then

            If clsData.gf_CloseForm(mblnDirty) = Windows.Forms.DialogResult.Yes Then
                ToolBar_Click(SaveToolStripButton, e)
            End If
            ' Set whether the user saved or declined, so declined changes no longer count as
            ' pending.
            mblnDirty = clsData.Modified.Clean
        End If

    End Sub


End Class
