''' <summary>
''' Windows form for listing and entering double-deduction records by account code, financial year
''' and period, handing all data work to a clsDoubleDeductNonTax helper that receives the form
''' itself. The summary tab (index 0) holds the record grid and the second tab holds the entry
''' fields. Double-clicking a grid row or switching tabs loads a record into the entry tab. Shared
''' fields keep the current account code, year, period and unsaved-edit state, and an initialization
''' flag stops change handlers from reloading data during setup. Toolbar buttons drive new, save,
''' delete and close, and both closing and leaving the entry tab can offer to save first.
''' </summary>
Public Class Trx_DoubleDeductNonTax
    
    Dim sFYear As String                            'Previous Financial Year
    Dim sFPeriod As String                          'Previous Financial Period
    Dim AccCode As Integer                          'Required field for clsDoubleDeductNonTax clas 
    Dim pclsDoubleDeductNonTax As New clsDoubleDeductNonTax
    ''' <summary>
    ''' Set to Dirty by any edit and back to Clean after loads, saves, clears and deletes; read when
    ''' closing or leaving the entry tab to decide whether to offer a save.
    ''' </summary>
    Dim mblnDirty As clsData.Modified
    ''' <summary>
    ''' Set to 1 once a record is loaded into the entry tab and reset to 0 on the summary tab.
    ''' </summary>
    Dim DeleteDirty As Integer
    ''' <summary>
    ''' Holds InitializeStart while controls are being filled, so that DataTextChanged skips its
    ''' record reload.
    ''' </summary>
    Dim mblnInitialize As clsData.FormInitialize

    Private Sub Trx_DoubleDeductNonTax_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        mblnInitialize = clsData.FormInitialize.InitializeStart
        mblnInitialize = clsData.FormInitialize.InitializeStart

        ' The WHERE 1=2 condition matches no rows, so the helper gets only the column layout of
        ' the two joined tables.
        pclsDoubleDeductNonTax.gf_SetMaxlength(Me, " ", "SELECT * From Trx_DoubleDeductNonTaxPD INNER JOIN M_AccCode ON Trx_DoubleDeductNonTaxPD.AccCode =M_AccCode.AccCode WHERE 1=2")

        'Initialize Form
        pclsDoubleDeductNonTax.gf_IntializeForm(Me)

        ' Initialization ends only after setup, so change events raised while the controls were
        ' filled did not trigger reloads.
        mblnInitialize = clsData.FormInitialize.InitializeEnd
        mblnDirty = clsData.Modified.Clean
    End Sub

    Private Sub DataTextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAmount.TextChanged, _
                                                                                           cmbPeriod.SelectedIndexChanged, _
                                                                                           cmbItemDesc.SelectedIndexChanged, _
                                                                                           cmbItemDesc.TextChanged, _
                                                                                           cmbFinancialYear.SelectedIndexChanged

        ' Only period and item changes re-read the account code and reload the record for the
        ' selected year and period. Amount and year changes just mark the form dirty.
        If Not mblnInitialize = clsData.FormInitialize.InitializeStart Then
            If sender.Equals(cmbPeriod) Or sender.Equals(cmbItemDesc) Then
                AccCode = pclsDoubleDeductNonTax.gf_CheckAccCodeChanged(Me)
                'Ada Perubahan pada period
                pclsDoubleDeductNonTax.gf_RetrieveRecordPeriodChanged(Me, cmbFinancialYear.SelectedValue, cmbPeriod.SelectedValue, AccCode, "")
            End If
        End If
        mblnDirty = clsData.Modified.Dirty
    End Sub

    Private Sub dgDoubleDeduction_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgDoubleDeduction.CellDoubleClick

        ' Cells 2, 3 and 4 of the current row give year, period and account code. Switching tabs
        ' first fires the Selected handler, which loads from the combo boxes, so this handler then
        ' reloads with the grid values.
        If dgDoubleDeduction.RowCount <= 0 Then Exit Sub

        tabDoubleDeductionPD.SelectTab("tabpNewDoubleDeduction")
        AccCode = dgDoubleDeduction.CurrentRow.Cells(4).Value
        sFYear = dgDoubleDeduction.CurrentRow.Cells(2).Value
        sFPeriod = dgDoubleDeduction.CurrentRow.Cells(3).Value
        pclsDoubleDeductNonTax.gf_RetrieveRecordPeriodChanged(Me, sFYear, sFPeriod, AccCode, "")
        DeleteDirty = 1
        ' Reset after loading, because filling the fields raises change events that mark the form
        ' dirty.
        mblnDirty = clsData.Modified.Clean

    End Sub

    Private Sub ToolBar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NewToolStripButton.Click, _
                                                                                                    SaveToolStripButton.Click, _
                                                                                                    DeleteToolStripButton.Click, _
                                                                                                    closeToolStripButton.Click

        Dim strRetErrMsg As String

        Select Case sender.name
            Case "SaveToolStripButton"

                ' Saving and deleting work only on the entry tab.
                If tabDoubleDeductionPD.SelectedIndex = 0 Then Exit Sub
                If Not SaveToolStripButton.Enabled Then Exit Sub
                If pclsDoubleDeductNonTax.gf_Validate(Me) Then

                    ' An item value of 0 means no item is chosen, so the account code kept from
                    ' the last load or change is saved instead.
                    pclsDoubleDeductNonTax.gf_SaveRecord(Me, IIf(cmbItemDesc.SelectedValue = 0, AccCode, cmbItemDesc.SelectedValue))
                    pclsDoubleDeductNonTax.gf_IntializeForm(Me)
                    pclsDoubleDeductNonTax.gf_ClearForm(Me)
                    mblnDirty = clsData.Modified.Clean
                    tabDoubleDeductionPD.SelectTab("tabpSummary")

                End If

            Case "NewToolStripButton"
                AccCode = "0"
                sFYear = "" : sFPeriod = "" : pclsDoubleDeductNonTax.gf_ClearForm(Me)
                tabDoubleDeductionPD.SelectTab("tabpNewDoubleDeduction")
                mblnDirty = clsData.Modified.Clean

            Case "DeleteToolStripButton"
                If tabDoubleDeductionPD.SelectedIndex = 0 Then Exit Sub
                strRetErrMsg = pclsDoubleDeductNonTax.gf_CheckAccCode(Me, AccCode, cmbPeriod.SelectedValue)
                ' An empty message from gf_CheckAccCode stops the delete after an information
                ' prompt; only a non-empty message goes on to the delete confirmation.
                If strRetErrMsg = "" Then
                    clsData.gf_CheckInfo(clsData.Modified.Dirty)
                    Exit Sub
                End If

                If clsData.gf_DeleteInfo(clsData.Modified.Dirty, False) = Windows.Forms.DialogResult.Yes Then
                    'delete record
                    pclsDoubleDeductNonTax.gf_DeleteRecord(Me)
                    pclsDoubleDeductNonTax.gf_IntializeForm(Me)
                    pclsDoubleDeductNonTax.gf_ClearForm(Me)
                    mblnDirty = clsData.Modified.Clean
                    tabDoubleDeductionPD.SelectTab("tabpSummary")
                End If
            Case "closeToolStripButton"
                If clsData.gf_CloseForm(Me, mblnDirty) = Windows.Forms.DialogResult.Yes Then
                    ' The form closes only when the save left it clean, so the nested close call
                    ' sees Clean, not Dirty, when it calls gf_CloseForm.
                    ToolBar_Click(SaveToolStripButton, e)
                    If mblnDirty <> clsData.Modified.Clean Then Exit Sub
                    ToolBar_Click(closeToolStripButton, e)
                End If
        End Select

    End Sub

    Private Sub tabDeferredIncomeTD_Selected(ByVal sender As Object, ByVal e As System.Windows.Forms.TabControlEventArgs) Handles tabDoubleDeductionPD.Selected
        ' Suppresses the reload in DataTextChanged while this handler fills the controls.
        mblnInitialize = clsData.FormInitialize.InitializeStart
        Select Case tabDoubleDeductionPD.SelectedIndex
            Case 0
                pclsDoubleDeductNonTax.gf_IntializeForm(Me)
                DeleteDirty = 0
                AccCode = 0
                pclsDoubleDeductNonTax.gf_ClearForm(Me)
                mblnDirty = clsData.Modified.Clean
                AccCode = "0"
                sFYear = "" : sFPeriod = "" 

            Case 1
                AccCode = pclsDoubleDeductNonTax.gf_CheckAccCodeChanged(Me)
                ' Entering the entry tab loads with the NextPeriod option, unlike the empty option
                ' used by the other loads.
                pclsDoubleDeductNonTax.gf_RetrieveRecordPeriodChanged(Me, cmbFinancialYear.SelectedValue, cmbPeriod.SelectedValue, AccCode, "NextPeriod")
                DeleteDirty = 1
                mblnDirty = clsData.Modified.Clean
        End Select
        mblnInitialize = clsData.FormInitialize.InitializeEnd

    End Sub

    Private Sub tabpNewDoubleDeduction_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles tabpNewDoubleDeduction.Leave
        ' Leaving the entry tab offers a save unless the close button is pressed, and the form is
        ' marked clean whatever the answer.
        If closeToolStripButton.Pressed Then Exit Sub
        If clsData.gf_CloseForm(mblnDirty) = Windows.Forms.DialogResult.Yes Then ToolBar_Click(SaveToolStripButton, e)
        mblnDirty = clsData.Modified.Clean
    End Sub
End Class
