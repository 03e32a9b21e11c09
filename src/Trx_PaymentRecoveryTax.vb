''' <summary>
''' A Windows Forms screen for payment recovery tax entries, with a summary grid tab at index 0 and
''' an entry tab, handing all data work to one clsPaymentRecoveryTax instance. Edits set mblnDirty
''' to Dirty; loading, saving, deleting, New and tab switches set it back to Clean. mblnInitialize
''' stays at InitializeStart while controls are filled, so their change events skip the period
''' lookup. TransID carries the loaded record into save, with 0 meaning nothing saved is loaded.
''' </summary>
Public Class Trx_PaymentRecoveryTax

    Dim sFYear As String
    Dim sFPeriod As String
    ''' <summary>
    ''' Id of the record on the entry tab; "0" is assigned on New and on return to the summary, and
    ''' delete treats 0 as nothing saved.
    ''' </summary>
    Dim TransID As Integer
    Private pclsPaymentRecoveryTax As New clsPaymentRecoveryTax
    Private mblnDirty As clsData.Modified
    Private DeleteDirty As Integer
    Private mblnInitialize As clsData.FormInitialize

    Private Sub Trx_PaymentRecoveryTax_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' InitializeStart makes DataTextChanged skip the period lookup while the helper fills the
        ' combos.
        mblnInitialize = clsData.FormInitialize.InitializeStart
        mblnInitialize = clsData.FormInitialize.InitializeStart
        Call pclsPaymentRecoveryTax.gf_SetMaxlength(Me, "Trx_UnderOverProvision", Nothing)
        Call pclsPaymentRecoveryTax.gf_IntializeForm(Me)
        mblnInitialize = clsData.FormInitialize.InitializeEnd
        ' to detect if the data is modified or not
        mblnDirty = clsData.Modified.Clean
    End Sub
    ''' <summary>
    ''' Every edit marks the form Dirty, even during initialization. Only a period change outside
    ''' initialization reloads data, with an empty mode string where tab selection passes
    ''' "NextPeriod".
    ''' </summary>
    Private Sub DataTextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtRemarks.TextChanged, cmbYear.SelectedIndexChanged, cmbPeriod.SelectedIndexChanged, txtAmount.TextChanged
        If mblnInitialize <> clsData.FormInitialize.InitializeStart Then
            If sender.Equals(cmbPeriod) Then
                'for financial information retrieval
                Call pclsPaymentRecoveryTax.gf_RetrieveRecordPeriodchanged(Me, cmbYear.SelectedValue, cmbPeriod.SelectedValue, "")
            End If
        End If
        mblnDirty = clsData.Modified.Dirty
    End Sub
    Private Sub dgPaymentRecoveryTax_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgPaymentRecoveryTax.CellDoubleClick
        ' An empty grid has no current row to read, so the double-click is ignored.
        If dgPaymentRecoveryTax.RowCount <= 0 Then
            Exit Sub
        End If

        ' Cell 0 holds the record id and cell 3 its period; both are passed to gf_RetrieveRecord.
        TransID = dgPaymentRecoveryTax.CurrentRow.Cells(0).Value
        sFPeriod = dgPaymentRecoveryTax.CurrentRow.Cells(3).Value

        Me.tabPaymentRecoveryTax.SelectTab("tabpNewCA")

        'to retrieve record
        Call pclsPaymentRecoveryTax.gf_RetrieveRecord(Me, TransID, sFPeriod)

        ' Set after retrieval because filling the controls fires DataTextChanged, which would
        ' otherwise leave the freshly loaded record marked Dirty.
        mblnDirty = clsData.Modified.Clean
    End Sub
    Private Sub ToolBar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles NewToolStripButton.Click, SaveToolStripButton.Click, DeleteToolStripButton.Click, CloseToolStripButton.Click
        Select Case sender.name
            Case "SaveToolStripButton"
                ' Save and Delete do nothing on the summary tab (index 0).
                If tabPaymentRecoveryTax.SelectedIndex = 0 Then Exit Sub
                If Not SaveToolStripButton.Enabled Then Exit Sub
                If pclsPaymentRecoveryTax.gf_Validate(Me) Then
                    'save information
                    Call pclsPaymentRecoveryTax.gf_SaveRecord(Me, TransID)
                    ' initialise the form with information

                    Call pclsPaymentRecoveryTax.gf_IntializeForm(Me)
                    Call pclsPaymentRecoveryTax.gf_ClearForm(Me)
                    ' The form has been re-initialized and cleared, so it is marked Clean before
                    ' the summary tab's Selected handler runs.
                    mblnDirty = clsData.Modified.Clean
                    tabPaymentRecoveryTax.SelectTab("tabpSummary")
                End If

            Case "NewToolStripButton"
                TransID = "0"
                sFYear = ""
                sFPeriod = ""
                Call pclsPaymentRecoveryTax.gf_ClearForm(Me)
                tabPaymentRecoveryTax.SelectTab("tabpNewCA")
                mblnDirty = clsData.Modified.Clean
            Case "DeleteToolStripButton"
                If tabPaymentRecoveryTax.SelectedIndex = 0 Then Exit Sub
                ' The id is looked up from the selected period rather than taken from TransID, so
                ' Delete acts on whatever period the combo shows.
                TransID = pclsPaymentRecoveryTax.gf_CheckTransID(Me, cmbPeriod.SelectedValue)
                ' if nothing is saved before then terminate the whole procedure
                If TransID = "0" Then
                    Call clsData.gf_CheckInfo(clsData.Modified.Dirty)
                    Exit Sub
                End If

                If clsData.gf_DeleteInfo(clsData.Modified.Dirty, False) = DialogResult.Yes Then
                    Call pclsPaymentRecoveryTax.gf_DeleteRecord(Me, TransID, cmbPeriod.SelectedValue)
                    Call pclsPaymentRecoveryTax.gf_IntializeForm(Me)
                    Call pclsPaymentRecoveryTax.gf_ClearForm(Me)
                    mblnDirty = clsData.Modified.Clean
                    tabPaymentRecoveryTax.SelectTab("tabpSummary")
                End If

            Case "CloseToolStripButton"
                ' On Yes the save path runs; if the form is still not Clean (validation failed or
                ' Save disabled), the form stays open, otherwise the Close branch runs again.
                If clsData.gf_CloseForm(Me, mblnDirty) = DialogResult.Yes Then
                    Call ToolBar_Click(Me.SaveToolStripButton, e)
                    If mblnDirty <> clsData.Modified.Clean Then Exit Sub
                    Call ToolBar_Click(Me.CloseToolStripButton, e)
                End If

        End Select

    End Sub

    Private Sub tabPaymentRecoveryTax_Selected(ByVal sender As Object, ByVal e As System.Windows.Forms.TabControlEventArgs) Handles tabPaymentRecoveryTax.Selected
        ' Held at InitializeStart until the end so combo changes made while resetting or loading
        ' do not trigger the period lookup.
        mblnInitialize = clsData.FormInitialize.InitializeStart
        ' initialise the tabcontrol
        Select Case tabPaymentRecoveryTax.SelectedIndex
            Case 0
                ' Returning to the summary offers to save pending edits, then always resets the
                ' entry tab and TransID to a new-entry state.
                If clsData.gf_CloseForm(mblnDirty) = DialogResult.Yes Then
                    If SaveToolStripButton.Enabled AndAlso pclsPaymentRecoveryTax.gf_Validate(Me) Then
                        Call pclsPaymentRecoveryTax.gf_SaveRecord(Me, TransID)
                    End If
                End If
                Call pclsPaymentRecoveryTax.gf_IntializeForm(Me)
                Call pclsPaymentRecoveryTax.gf_ClearForm(Me)
                mblnDirty = clsData.Modified.Clean
                TransID = "0"
                sFYear = ""
                sFPeriod = ""

            Case 1
                ' Opening the entry tab loads the selected year and period in "NextPeriod" mode;
                ' the result counts as unchanged.
                Call pclsPaymentRecoveryTax.gf_RetrieveRecordPeriodchanged(Me, cmbYear.SelectedValue, cmbPeriod.SelectedValue, "NextPeriod")
                mblnDirty = clsData.Modified.Clean
        End Select

        mblnInitialize = clsData.FormInitialize.InitializeEnd
    End Sub
    ''' <summary>
    ''' Edits are marked Clean after the prompt whatever the answer, so declined changes are not
    ''' asked about again.
    ''' </summary>
    Private Sub tabpNewCA_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles tabpNewCA.Leave
        ' even when click close, this function is also called... hence
        If CloseToolStripButton.Pressed = False Then
            If clsData.gf_CloseForm(mblnDirty) = DialogResult.Yes Then
                ToolBar_Click(Me.SaveToolStripButton, e)
            End If
            mblnDirty = clsData.Modified.Clean
        End If
    End Sub
End Class
