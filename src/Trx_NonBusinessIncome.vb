''' <summary>
''' Enters non-business income by account code and period, with a summary tab (index 0) and an entry
''' tab. A record reaches the entry tab through a grid double-click, entry into the tab (next
''' period) or a change of period or item in DataTextChanged; each path calls gf_RetrieveRecord.
''' Load and tab switching set mblnInitialize to InitializeStart around their own control changes,
''' which stops DataTextChanged from retrieving. Change handlers mark mblnDirty Dirty, and the load,
''' save, delete and tab paths reset it to Clean. Close and leaving the entry tab use mblnDirty to
''' offer a save through the Save branch of ToolBar_Click.
''' </summary>
Public Class Trx_NonBusinessIncome

    Dim sFYear As String
    Dim sFPeriod As String
    ''' <summary>
    ''' Account code of the item on the entry tab; New and the summary tab reset it to 0.
    ''' </summary>
    Dim AccCode As Integer
    Dim pclsNonBusinessIncome As New clsNonBusinessIncome
    Dim mblnDirty As clsData.Modified
    ''' <summary>
    ''' Set to 1 when a record is loaded and to 0 on the summary tab.
    ''' </summary>
    Dim DeleteDirty As Integer
    Dim mblnInitialize As clsData.FormInitialize

    Private Sub Trx_NonBusinessIncome_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' InitializeStart keeps DataTextChanged from retrieving while gf_IntializeForm fills the
        ' combos.
        mblnInitialize = clsData.FormInitialize.InitializeStart
        ' The query returns no rows, so only its column metadata is used.
        pclsNonBusinessIncome.gf_SetMaxlength(Me, " ", "SELECT * From Trx_NonBusinessIncome INNER JOIN M_AccCode ON Trx_NonBusinessIncome.AccCode =M_AccCode.AccCode WHERE 1=2")
        pclsNonBusinessIncome.gf_IntializeForm(Me)

        mblnInitialize = clsData.FormInitialize.InitializeEnd
        ' Marked Clean last, because filling the controls raised change events that marked the
        ' form Dirty.
        mblnDirty = clsData.Modified.Clean
    End Sub

    Private Sub DataTextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbYear.SelectedIndexChanged, _
                  cmbItemDesc.SelectedIndexChanged, cmbPeriod.SelectedIndexChanged, cmbItemDesc.TextChanged, txtCurrentYear.TextChanged, _
                  txtTaxAtSource.TextChanged, txtHistoricalAdj.TextChanged, txtClosingBalance.TextChanged

        mdiMain.ErrorProvider.Clear()

        ' These checks run even while initialising. The period check is skipped when
        ' gTransactionYearType is YEAR, but the data-lock check runs for every period change.
        If sender.Equals(cmbPeriod) Then
            If Not gTransactionYearType = "YEAR" Then
                gclsHistoricalAdjPeriod.gf_CheckHistoricalAdjPeriod(Me, cmbPeriod.Text)
            End If
            gclsHistoricalAdjPeriod.gf_CheckHisAdjDataLock(Me, "NBIDataLock", cmbPeriod.Text)
        End If

        ' While the form is initialising, combo changes come from filling or clearing the form,
        ' not from the user, so no record is retrieved for them.
        If Not mblnInitialize = clsData.FormInitialize.InitializeStart Then
            If sender.Equals(cmbPeriod) Or sender.Equals(cmbItemDesc) Then
                ' The code is kept in AccCode, so Save can use it when the typed description has
                ' no SelectedValue.
                AccCode = pclsNonBusinessIncome.gf_CheckCodeChanged(Me)
                pclsNonBusinessIncome.gf_RetrieveRecord(Me, AccCode, cmbPeriod.SelectedValue, "")
            End If
        End If
        ' Dirty is set after any retrieval, so a change that reloaded a record still counts as
        ' unsaved.
        mblnDirty = clsData.Modified.Dirty
    End Sub

    Private Sub dgNonBusinessIncome_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgNonBusinessIncome.CellDoubleClick
        If dgNonBusinessIncome.RowCount <= 0 Then Exit Sub

        tabNonBusinessIncome.SelectTab("tabpNewNonBusinessIncome")
        ' Cells are read by column name here, so reordering the grid columns does not change the
        ' values read.
        AccCode = dgNonBusinessIncome.CurrentRow.Cells("AccCode").Value
        sFYear = dgNonBusinessIncome.CurrentRow.Cells("FiscalYear").Value
        sFPeriod = dgNonBusinessIncome.CurrentRow.Cells("FiscalMonth").Value

        pclsNonBusinessIncome.gf_RetrieveRecord(Me, AccCode, sFPeriod, "")
        ' The grid path runs the period check itself and skips the YEAR test that DataTextChanged
        ' applies.
        gclsHistoricalAdjPeriod.gf_CheckHistoricalAdjPeriod(Me, sFPeriod)
        DeleteDirty = 1
        ' Clean last, so the values just loaded are not counted as user edits.
        mblnDirty = clsData.Modified.Clean
    End Sub

    Private Sub ToolBar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles NewToolStripButton.Click, _
        SaveToolStripButton.Click, DeleteToolStripButton.Click, CloseToolStripButton.Click
        Dim Desc As String
        Dim sAccCode As Object

        Select Case sender.name
            Case "SaveToolStripButton"
                ' Saving is possible only from the entry tab and only while the Save button is
                ' enabled.
                If tabNonBusinessIncome.SelectedIndex = 0 Then Exit Sub
                If Not SaveToolStripButton.Enabled Then Exit Sub

                If pclsNonBusinessIncome.gf_Validate(Me) Then
                    ' A description typed that is not in the list has no SelectedValue; the code
                    ' found for it (0 for a new one) is saved instead.
                    pclsNonBusinessIncome.gf_SaveRecord(Me, IIf(cmbItemDesc.SelectedValue = 0, AccCode, cmbItemDesc.SelectedValue))
                    pclsNonBusinessIncome.gf_IntializeForm(Me)
                    pclsNonBusinessIncome.gf_ClearForm(Me)
                    mblnDirty = clsData.Modified.Clean
                    tabNonBusinessIncome.SelectTab("tabpSummary")
                End If

            Case "NewToolStripButton"
                ' Resetting the code, year and period detaches the entry from any record loaded
                ' earlier.
                AccCode = 0
                sFYear = ""
                sFPeriod = ""
                pclsNonBusinessIncome.gf_ClearForm(Me)
                tabNonBusinessIncome.SelectTab("tabpNewNonBusinessIncome")
                mblnDirty = clsData.Modified.Clean

            Case "DeleteToolStripButton"
                If tabNonBusinessIncome.SelectedIndex = 0 Then Exit Sub

                ' The result is converted to a string in Desc, and that string chooses the branch
                ' below.
                sAccCode = pclsNonBusinessIncome.gf_CheckCode(Me, cmbPeriod.SelectedValue, AccCode)
                Desc = sAccCode

                ' No saved entry for this item and period: only the info message is shown.
                If Desc = "" Then
                    clsData.gf_CheckInfo(clsData.Modified.Dirty)
                Else
                    If clsData.gf_DeleteInfo(clsData.Modified.Dirty, False) = System.Windows.Forms.DialogResult.Yes Then
                        ' No key is passed, so the record to delete is taken from the form's
                        ' state.
                        pclsNonBusinessIncome.gf_DeleteRecord(Me)
                        pclsNonBusinessIncome.gf_IntializeForm(Me)
                        pclsNonBusinessIncome.gf_ClearForm(Me)
                        mblnDirty = clsData.Modified.Clean
                        tabNonBusinessIncome.SelectTab("tabpSummary")
                    End If
                End If
            Case "CloseToolStripButton"
                ' When the user chooses to save, Save runs first. Close is re-entered only if the
                ' save left the form Clean, so failed validation keeps the form open.
                If clsData.gf_CloseForm(Me, mblnDirty) = Windows.Forms.DialogResult.Yes Then
                    ToolBar_Click(SaveToolStripButton, e)
                    If mblnDirty <> clsData.Modified.Clean Then Exit Sub
                    ToolBar_Click(CloseToolStripButton, e)
                End If
        End Select

    End Sub

    Private Sub tabNonBusinessIncome_Selected(ByVal sender As Object, ByVal e As System.Windows.Forms.TabControlEventArgs) Handles tabNonBusinessIncome.Selected

        ' Clearing and retrieving below change the combos, and this flag stops DataTextChanged
        ' from retrieving again on each change.
        mblnInitialize = clsData.FormInitialize.InitializeStart

        ' Case 0 returns to the summary and clears every key field. Case 1 loads the next period
        ' for the current item's code.
        Select Case tabNonBusinessIncome.SelectedIndex
            Case 0
                pclsNonBusinessIncome.gf_IntializeForm(Me)
                pclsNonBusinessIncome.gf_ClearForm(Me)
                sFYear = ""
                sFPeriod = ""
                DeleteDirty = 0
                AccCode = 0
                mblnDirty = clsData.Modified.Clean
            Case 1
                AccCode = pclsNonBusinessIncome.gf_CheckCodeChanged(Me)
                ' The empty period together with NextPeriod asks for the next period after the
                ' last one stored for this code.
                pclsNonBusinessIncome.gf_RetrieveRecord(Me, AccCode, "", "NextPeriod")
                DeleteDirty = 1
                mblnDirty = clsData.Modified.Clean
        End Select

        ' From here on, user changes to the period or item retrieve records again.
        mblnInitialize = clsData.FormInitialize.InitializeEnd

    End Sub

    Private Sub txtCurrentYear_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCurrentYear.Validated, txtTaxAtSource.Validated, _
                  txtHistoricalAdj.Validated, txtClosingBalance.Validated
        ' The same sums gf_RetrieveRecord shows, worked again from the boxes; an empty box counts
        ' as 0.
        txtTotCurrentYear.Text = clsExtended.IsDBNumberNull(txtBfCurrentYear.Text) + clsExtended.IsDBNumberNull(txtCurrentYear.Text)
        txtTotTaxAtSource.Text = clsExtended.IsDBNumberNull(txtBfTaxAtSource.Text) + clsExtended.IsDBNumberNull(txtTaxAtSource.Text)
        ' Income is balance b/f plus historical adjustment plus the current-year total, less the
        ' closing balance. For example, 1,000 + 200 + 500 - 300 = 1,400, shown with no decimals.
        ' Liabilities is closing less b/f less historical, here 300 - 1,000 - 200 = -900. The -1
        ' digit count uses the default decimal places.
        txtIncome.Text = FormatNumber(clsExtended.IsDBNumberNull(txtBalBF.Text) + clsExtended.IsDBNumberNull(txtHistoricalAdj.Text) + clsExtended.IsDBNumberNull(txtTotCurrentYear.Text) - clsExtended.IsDBNumberNull(txtClosingBalance.Text), 0)
        txtLiabilities.Text = FormatNumber(clsExtended.IsDBNumberNull(txtClosingBalance.Text) - clsExtended.IsDBNumberNull(txtBalBF.Text) - clsExtended.IsDBNumberNull(txtHistoricalAdj.Text), -1)
    End Sub

    Private Sub tabpNewNonBusinessIncome_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles tabpNewNonBusinessIncome.Leave
        ' Close does its own save prompt, so this skips the prompt while Close is pressed.
        If CloseToolStripButton.Pressed = False Then
            If clsData.gf_CloseForm(mblnDirty) = Windows.Forms.DialogResult.Yes Then
                ToolBar_Click(SaveToolStripButton, e)
            End If
            ' The form is set Clean whether or not the user saved, so declining drops the pending
            ' changes and Close does not prompt again for them.
            mblnDirty = clsData.Modified.Clean
        End If
    End Sub

End Class
