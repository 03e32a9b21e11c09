''' <summary>
''' A Windows Forms screen for entering, retrieving, saving and deleting current tax liability
''' records by year and period. All data work is handed to a clsCurrentTaxLiabilities instance. The
''' summary tab (index 0) lists records, and double-clicking a row loads it into the entry tab
''' (index 1). mblnDirty tracks unsaved edits and drives the save prompts on close and on leaving
''' the entry tab. mblnInitialize suppresses record retrieval while controls are being filled.
''' </summary>
Public Class Trx_CurrentTaxLiabilities

    Private pclsCurrentTaxLiabilities As New clsCurrentTaxLiabilities
    Private mblnDirty As clsData.Modified

    Private sFYear As String
    Private sFPeriod As String
    Private DeleteDirty As Integer

    Private mblnInitialize As clsData.FormInitialize


    Private Sub Trx_CurrentTaxLiabilities_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Marks the start of initialization so DataTextChanged skips record retrieval while the
        ' controls are populated; the form then ends with InitializeEnd and a clean dirty flag.
        mblnInitialize = clsData.FormInitialize.InitializeStart

        '//Initializing the form data 
        mblnInitialize = clsData.FormInitialize.InitializeStart
        pclsCurrentTaxLiabilities.gf_SetMaxlength(Me, "Trx_GeneralValue", Nothing)

        pclsCurrentTaxLiabilities.gf_IntializeForm(Me)
        mblnInitialize = clsData.FormInitialize.InitializeEnd
        mblnDirty = clsData.Modified.Clean

    End Sub
    ''' <summary>
    ''' Dispatches on the sender's Name, so renaming a toolbar button silently stops its case from
    ''' matching.
    ''' </summary>
    Private Sub ToolBar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NewToolStripButton.Click, SaveToolStripButton.Click, DeleteToolStripButton.Click, CloseToolStripButton.Click

        Dim strDataCheck As String

        Select Case sender.name
            Case "SaveToolStripButton"

                ' Save and Delete do nothing on the summary tab and act only on the entry tab.
                If tabTaxPaymentOther.SelectedIndex = 0 Then
                    Exit Sub
                End If
                If SaveToolStripButton.Enabled = False Then
                    Exit Sub
                End If
                ' A failed validation leaves the form, tab and dirty flag untouched; a successful
                ' save resets the form and returns to the summary tab.
                If pclsCurrentTaxLiabilities.gf_Validate(Me) = True Then
                    pclsCurrentTaxLiabilities.gf_SaveRecord(Me, cmbYear.SelectedValue)
                    pclsCurrentTaxLiabilities.gf_IntializeForm(Me)
                    pclsCurrentTaxLiabilities.gf_ClearForm(Me)
                    mblnDirty = clsData.Modified.Clean
                    tabTaxPaymentOther.SelectTab("tabpSummary")

                End If

            Case "NewToolStripButton"

                ' Forgets the year and period remembered from a grid double-click.
                sFYear = ""
                sFPeriod = ""
                pclsCurrentTaxLiabilities.gf_ClearForm(Me)
                tabTaxPaymentOther.SelectTab("tabpTaxPayment")
                mblnDirty = clsData.Modified.Clean

            Case "DeleteToolStripButton"
                If tabTaxPaymentOther.SelectedIndex = 0 Then
                    Exit Sub
                End If
                strDataCheck = pclsCurrentTaxLiabilities.gf_CheckData(Me, cmbYear.SelectedValue, cmbPeriod.SelectedValue)
                ' A check result of "0" is treated as nothing to delete: an info message is shown
                ' and deletion stops.
                If strDataCheck = "0" Then
                    clsData.gf_CheckInfo(clsData.Modified.Dirty)
                    Exit Sub
                Else
                    If clsData.gf_DeleteInfo(clsData.Modified.Dirty, False) = System.Windows.Forms.DialogResult.Yes Then
                        pclsCurrentTaxLiabilities.gf_DeleteRecord(cmbYear.SelectedValue, cmbPeriod.SelectedValue)
                        pclsCurrentTaxLiabilities.gf_IntializeForm(Me)
                        pclsCurrentTaxLiabilities.gf_ClearForm(Me)
                        mblnDirty = clsData.Modified.Clean
                        tabTaxPaymentOther.SelectTab("tabpSummary")
                    End If
                End If

            Case "CloseToolStripButton"

                ' On Yes, the handler re-enters itself for Save first. If the form is still dirty
                ' afterwards, because validation failed or the summary tab is showing, closing is
                ' abandoned; otherwise the Close case runs again with a clean flag.
                If clsData.gf_CloseForm(Me, mblnDirty) = System.Windows.Forms.DialogResult.Yes Then
                    ToolBar_Click(SaveToolStripButton, e)
                    If mblnDirty <> clsData.Modified.Clean Then Exit Sub
                    ToolBar_Click(CloseToolStripButton, e)

                End If

        End Select

    End Sub


    Private Sub DataTextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtHistoricalAdj.TextChanged, cmbPeriod.SelectedIndexChanged

        ' Every period change checks the data lock, but the historical-adjustment period check
        ' runs only when gTransactionYearType is not "YEAR".
        If sender.Equals(cmbPeriod) = True Then
            If gTransactionYearType <> "YEAR" Then
                gclsHistoricalAdjPeriod.gf_CheckHistoricalAdjPeriod(Me, cmbPeriod.Text)
                gclsHistoricalAdjPeriod.gf_CheckHisAdjDataLock(Me, "CTLADataLock", cmbPeriod.Text)
            Else
                gclsHistoricalAdjPeriod.gf_CheckHisAdjDataLock(Me, "CTLADataLock", cmbPeriod.Text)
            End If

        End If


        ' No retrieval while mblnInitialize is InitializeStart, so period changes made by loading
        ' or clearing code don't trigger another load.
        If mblnInitialize <> clsData.FormInitialize.InitializeStart Then

            If sender.Equals(cmbPeriod) = True Then
                pclsCurrentTaxLiabilities.gf_RetrieveRecord(Me, cmbYear.SelectedValue, (cmbPeriod.SelectedValue), "")
            End If

        End If

        ' Any change, including programmatic ones, marks the form dirty; code that loads data
        ' resets the flag to Clean afterwards.
        mblnDirty = clsData.Modified.Dirty

    End Sub

    Private Sub dgTaxPaymentOther_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dgTaxPaymentOther.DoubleClick

        If dgTaxPaymentOther.RowCount <= 0 Then Exit Sub

        ' The first two grid columns are taken as the year and the period.
        sFYear = dgTaxPaymentOther.CurrentRow.Cells.Item(0).Value
        sFPeriod = dgTaxPaymentOther.CurrentRow.Cells.Item(1).Value
        ' Selecting the tab first runs the Selected handler's "NextPeriod" retrieval; the
        ' retrieval below, using the grid's year and period, then replaces it.
        tabTaxPaymentOther.SelectTab("tabpTaxPayment")
        pclsCurrentTaxLiabilities.gf_RetrieveRecord(Me, sFYear, sFPeriod, "")

        gclsHistoricalAdjPeriod.gf_CheckHistoricalAdjPeriod(Me, sFPeriod)

        mblnDirty = clsData.Modified.Clean

    End Sub

    Private Sub tabTaxPaymentOther_Selected(ByVal sender As Object, ByVal e As System.Windows.Forms.TabControlEventArgs) Handles tabTaxPaymentOther.Selected

        ' Tab switches are bracketed with InitializeStart and InitializeEnd so that combo events
        ' raised during clearing or loading don't cause extra retrievals.
        mblnInitialize = clsData.FormInitialize.InitializeStart

        Select Case tabTaxPaymentOther.SelectedIndex

            Case 0
                pclsCurrentTaxLiabilities.gf_IntializeForm(Me)
                pclsCurrentTaxLiabilities.gf_ClearForm(Me)
                mblnDirty = clsData.Modified.Clean
                sFYear = ""
                sFPeriod = ""

            Case 1
                ' Entering the entry tab loads in "NextPeriod" mode using the current year and
                ' period selections.
                pclsCurrentTaxLiabilities.gf_RetrieveRecord(Me, cmbYear.SelectedValue, (cmbPeriod.SelectedValue), "NextPeriod")
                mblnDirty = clsData.Modified.Clean

        End Select

        mblnInitialize = clsData.FormInitialize.InitializeEnd

    End Sub

    Private Sub txtTotal_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtBalanceBF.Validated, txtHistoricalAdj.Validated

        ' Only Balance B/F and Historical Adjustment trigger this; the other amounts are disabled
        ' and all are added, so their sign decides the effect. Empty or non-numeric text counts
        ' as 0. Example: 1000 + (-200) = 800 total; 800 + 500 + 0 +
        ' (-300) + (-100) = 900 C/F.
        txtTotal.Text = If(IsNumeric(txtBalanceBF.Text), CDbl(txtBalanceBF.Text), 0) _
                        + If(IsNumeric(txtHistoricalAdj.Text), CDbl(txtHistoricalAdj.Text), 0)

        ' Built from the total just written above, so C/F always reflects the new B/F plus
        ' adjustment.
        txtBalanceCF.Text = If(IsNumeric(txtTotal.Text), CDbl(txtTotal.Text), 0) _
                             + If(IsNumeric(txtCurrentYearProvision.Text), CDbl(txtCurrentYearProvision.Text), 0) _
                             + If(IsNumeric(txtUnderProvision.Text), CDbl(txtUnderProvision.Text), 0) _
                             + If(IsNumeric(txtTaxDeducted.Text), CDbl(txtTaxDeducted.Text), 0) _
                             + If(IsNumeric(txtPaymentRecovery.Text), CDbl(txtPaymentRecovery.Text), 0)
    End Sub

    Private Sub tabpTaxPayment_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles tabpTaxPayment.Leave

        ' Skipped while Close is pressed, so closing doesn't prompt twice.
        If CloseToolStripButton.Pressed = True Then Exit Sub
        If clsData.gf_CloseForm(mblnDirty) = System.Windows.Forms.DialogResult.Yes Then
            ToolBar_Click(SaveToolStripButton, e)
        End If

        ' The flag is cleared whatever the answer, so leaving the tab after declining the save
        ' drops the dirty state.
        mblnDirty = clsData.Modified.Clean

    End Sub
End Class
