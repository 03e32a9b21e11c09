''' <summary>
''' Manages non-deductible expense records on two tabs: the first tab (index 0) lists rows in
''' dgNonDeductibleExpenses, and the second edits one record keyed by account code and period. All
''' data work is passed to pclsNonDeductibleExpensesTD, while this class keeps the selected AccCode,
''' year and period, the unsaved-changes flag mblnDirty, and mblnInitialize, which stops change
''' handlers from reloading while controls are filled. Double-clicking a row or switching to the
''' second tab loads a record. Save and Delete do nothing while the first tab is selected; after
''' they succeed, the form is reset and the summary tab is shown again. Closing the form or leaving
''' the edit tab with changes asks the user first and may run Save.
''' </summary>
Public Class Trx_NonDeductibleExpensesTD
    Private sFYear As String
    Private sFPeriod As String
    ''' <summary>
    ''' Account code of the loaded record, where 0 means none. Save falls back to it when no item is
    ''' chosen.
    ''' </summary>
    Private AccCode As Integer
    Private pclsNonDeductibleExpensesTD As New clsNonDeductibleExpensesTD
    Private mblnDirty As clsData.Modified
    Private DeleteDirty As Integer
    ''' <summary>
    ''' While this is InitializeStart, DataTextChanged skips record retrieval, so combos and text
    ''' boxes filled by code do not trigger reloads.
    ''' </summary>
    Dim mblnInitialize As clsData.FormInitialize

    Private Sub Trx_NonDeductibleExpensesTD_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        mblnInitialize = clsData.FormInitialize.InitializeStart
        mblnInitialize = clsData.FormInitialize.InitializeStart
        ' WHERE 1=2 makes the joined query return no rows, so only its column layout reaches
        ' gf_SetMaxlength.
        Call pclsNonDeductibleExpensesTD.gf_SetMaxlength(Me, " ", "SELECT * From Trx_NonDeductableExpensesTD INNER JOIN M_AccCode ON Trx_NonDeductableExpensesTD.AccCode =M_AccCode.AccCode WHERE 1=2")
        Call pclsNonDeductibleExpensesTD.gf_IntializeForm(Me) 'initialize form values
        mblnInitialize = clsData.FormInitialize.InitializeEnd
        ' Filling the controls above raised DataTextChanged, which set the flag to Dirty.
        ' Resetting it here keeps a freshly opened form from counting as edited.
        mblnDirty = clsData.Modified.Clean
    End Sub

    Private Sub DataTextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
    cmbYear.SelectedIndexChanged, cmbPeriod.SelectedIndexChanged, txtMovement.TextChanged, txtClosing.TextChanged, _
                txtHistoricalAdj.TextChanged, txtBalBF.TextChanged, cmbItemDesc.SelectedIndexChanged, cmbItemDesc.TextChanged

        ' Changes made by code also mark the form dirty, so any step that fills controls must
        ' reset mblnDirty afterwards.
        mblnDirty = clsData.Modified.Dirty
        'Clear all error icon
        mdiMain.ErrorProvider.Clear()

        'To avoid variable tax calculation period enter zero value
        If sender.Equals(cmbPeriod) Then
            ' The period checks run on every period change, even during initialization. The
            ' historical-adjustment check is skipped when gTransactionYearType is YEAR, but the
            ' NDETDDataLock check runs in both cases.
            If gTransactionYearType <> "YEAR" Then
                gclsHistoricalAdjPeriod.gf_CheckHistoricalAdjPeriod(Me, cmbPeriod.Text)
                gclsHistoricalAdjPeriod.gf_CheckHisAdjDataLock(Me, "NDETDDataLock", cmbPeriod.Text)
            Else
                gclsHistoricalAdjPeriod.gf_CheckHisAdjDataLock(Me, "NDETDDataLock", cmbPeriod.Text)
            End If
        End If

        If mblnInitialize <> clsData.FormInitialize.InitializeStart Then

            ' Changing the period or the item reloads the record for the account code from
            ' gf_CheckAccCodeChanged and the period text, so the detail fields follow that
            ' combination.
            If sender.Equals(cmbPeriod) Or sender.Equals(cmbItemDesc) Then
                AccCode = pclsNonDeductibleExpensesTD.gf_CheckAccCodeChanged(Me)
                Call pclsNonDeductibleExpensesTD.gf_RetrieveRecord(Me, AccCode, cmbPeriod.Text, "")
            End If

        End If
    End Sub
    Private Sub dgNonDeductibleExpenses_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgNonDeductibleExpenses.CellDoubleClick
        ' On an empty grid there is no CurrentRow to read, so the handler stops here.
        If dgNonDeductibleExpenses.RowCount <= 0 Then Exit Sub
        tabNonDeductibleExpensesTD.SelectTab("tabpNonDeductibleExpenses")
        ' Grid columns 4, 2 and 3 hold the account code, year and period of the row.
        AccCode = CInt(dgNonDeductibleExpenses.CurrentRow.Cells(4).Value)
        sFYear = CType(dgNonDeductibleExpenses.CurrentRow.Cells(2).Value, String)
        sFPeriod = CType(dgNonDeductibleExpenses.CurrentRow.Cells(3).Value, String)

        Call pclsNonDeductibleExpensesTD.gf_RetrieveRecord(Me, AccCode, sFPeriod, "")
        Call gclsHistoricalAdjPeriod.gf_CheckHistoricalAdjPeriod(Me, sFPeriod)

        DeleteDirty = 1
        ' Loading the record fills controls and raises DataTextChanged, so the flag is set back to
        ' Clean only after the load.
        mblnDirty = clsData.Modified.Clean

    End Sub

    Private Sub ToolBar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles NewToolStripButton.Click, SaveToolStripButton.Click, DeleteToolStripButton.Click, CloseToolStripButton.Click
        Select Case sender.name
            Case "SaveToolStripButton"

                'NonDeductibleExpensesTD NEXT PERIOD PREPARATION
                If tabNonDeductibleExpensesTD.SelectedIndex = 0 Then Exit Sub

                'To disable save button when user save information by hit enter key after navigate from toolbar 
                If Not SaveToolStripButton.Enabled Then Exit Sub
                ' The record is written only when gf_Validate passes. The Clean flag set
                ' afterwards is what the Close branch tests after calling Save.
                If pclsNonDeductibleExpensesTD.gf_Validate(Me) Then
                    ' When no item is chosen (SelectedValue 0), the kept AccCode is used instead.
                    ' For example, a row double-clicked with code 15 and no item picked saves
                    ' under 15.
                    pclsNonDeductibleExpensesTD.gf_SaveRecord(Me, IIf(cmbItemDesc.SelectedValue = 0, AccCode, cmbItemDesc.SelectedValue))
                    pclsNonDeductibleExpensesTD.gf_IntializeForm(Me) 'initialize form values
                    pclsNonDeductibleExpensesTD.gf_ClearForm(Me)
                    mblnDirty = clsData.Modified.Clean
                    tabNonDeductibleExpensesTD.SelectTab("tabpSummary")
                End If

            Case "NewToolStripButton"
                ' Clearing the key fields keeps a later Save from falling back to the previously
                ' loaded account code.
                AccCode = "0"
                sFPeriod = ""
                sFYear = ""
                pclsNonDeductibleExpensesTD.gf_ClearForm(Me)
                tabNonDeductibleExpensesTD.SelectTab("tabpNonDeductibleExpenses")
                mblnDirty = clsData.Modified.Clean
            Case "DeleteToolStripButton"
                Dim msg As String

                'NonDeductibleExpensesTD NEXT PERIOD PREPARATION
                If tabNonDeductibleExpensesTD.SelectedIndex = 0 Then Exit Sub

                ' An empty result stops the delete and shows the no-criteria message. Otherwise
                ' the user must answer Yes before gf_DeleteRecord runs.
                msg = pclsNonDeductibleExpensesTD.gf_CheckAccCode(Me, AccCode, cmbPeriod.SelectedValue)
                If msg = "" Then
                    Call clsData.gf_CheckInfo(clsData.Modified.Dirty) 'prompt no critieria selected message
                    Exit Sub
                End If
                If clsData.gf_DeleteInfo(clsData.Modified.Dirty, False) = Windows.Forms.DialogResult.Yes Then
                    pclsNonDeductibleExpensesTD.gf_DeleteRecord(Me)
                    pclsNonDeductibleExpensesTD.gf_IntializeForm(Me) 'initialize form values
                    pclsNonDeductibleExpensesTD.gf_ClearForm(Me)
                    mblnDirty = clsData.Modified.Clean
                    tabNonDeductibleExpensesTD.SelectTab("tabpSummary")
                End If
            Case "CloseToolStripButton"
                ' Only a Yes answer is acted on. Any other result leaves the handler with nothing
                ' further done.
                Select Case clsData.gf_CloseForm(Me, mblnDirty)
                    Case Windows.Forms.DialogResult.Yes
                        ' The Close branch runs again only when the save left the flag Clean;
                        ' otherwise the form stays open.
                        ToolBar_Click(SaveToolStripButton, e)
                        If mblnDirty <> clsData.Modified.Clean Then Exit Sub
                        ToolBar_Click(CloseToolStripButton, e)
                End Select
        End Select
    End Sub

    Private Sub tabNonDeductibleExpensesTD_Selected(ByVal sender As Object, ByVal e As System.Windows.Forms.TabControlEventArgs) Handles tabNonDeductibleExpensesTD.Selected
        ' Switching tabs refills controls, so this flag keeps DataTextChanged from retrieving
        ' records partway through.
        mblnInitialize = clsData.FormInitialize.InitializeStart
        Select Case tabNonDeductibleExpensesTD.SelectedIndex
            Case 0
                Call pclsNonDeductibleExpensesTD.gf_IntializeForm(Me) 'initialize form values
                Call pclsNonDeductibleExpensesTD.gf_ClearForm(Me)
                DeleteDirty = 0
                AccCode = 0
                mblnDirty = clsData.Modified.Clean
            Case 1
                AccCode = pclsNonDeductibleExpensesTD.gf_CheckAccCodeChanged(Me)
                ' The edit tab loads in NextPeriod mode with an empty period, using the account
                ' code read back from the form.
                Call pclsNonDeductibleExpensesTD.gf_RetrieveRecord(Me, AccCode, "", "NextPeriod")
                DeleteDirty = 1
                mblnDirty = clsData.Modified.Clean
        End Select
        mblnInitialize = clsData.FormInitialize.InitializeEnd
    End Sub

    Private Sub txtMovement_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMovement.Validated, _
                                       txtClosing.Validated, txtBalBF.Validated, txtHistoricalAdj.Validated
        If txtClosing.Text <> "" AndAlso CDbl(txtClosing.Text) < 0 Then txtClosing.Text = "0" ' so tat closing will not be an minus balance.
        ' Movement is closing minus historical adjustment minus balance brought forward, with
        ' blank boxes counted as 0. For example, 500 - 50 - 300 gives 150.
        txtMovement.Text = If(txtClosing.Text <> "", CDbl(txtClosing.Text), 0) - If(txtHistoricalAdj.Text <> "", CDbl(txtHistoricalAdj.Text), 0) - _
        If(txtBalBF.Text <> "", CDbl(txtBalBF.Text), 0)

    End Sub

    Private Sub tabpNonDeductibleExpenses_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles tabpNonDeductibleExpenses.Leave
        ' When Close is pressed, the Close branch of ToolBar_Click already asks about saving, so
        ' the question is not asked twice.
        If CloseToolStripButton.Pressed Then Exit Sub
        If clsData.gf_CloseForm(mblnDirty) = Windows.Forms.DialogResult.Yes Then ToolBar_Click(SaveToolStripButton, e)
        ' The flag is reset whatever the answer, so declining here means Close will not ask again.
        mblnDirty = clsData.Modified.Clean
    End Sub
End Class
