''' <summary>
''' A Windows form for recording profit or loss before tax per year and period, with a summary tab
''' (index 0) holding the grid dgProfitLoss and an entry tab. The toolbar handler sends New, Save,
''' Delete and Close through the helper pclsProfitLossBeforeTax, which validates, saves, retrieves
''' and clears the form's fields. Shared fields coordinate the handlers. mblnInitialize stops
''' lookups while controls are being filled, mblnDirty decides whether leaving prompts to save, and
''' sFYear and sFPeriod hold the key taken from the grid. Saves and deletes finish by selecting the
''' summary tab, whose handler reinitializes and clears the form.
''' </summary>
Public Class Trx_ProfitLossBeforeTax

    Dim pclsProfitLossBeforeTax As New clsProfitLossBeforeTax
    Dim sFYear As String
    Dim sFPeriod As String
    Dim mblnDirty As Modified
    Dim DeleteDirty As Integer
    Dim mblnInitialize As FormInitialize

    Private Sub Trx_ProfitLossBeforeTax_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ' Marks setup as in progress so the change handler skips retrieval while controls are
        ' filled.
        mblnInitialize = FormInitialize.InitializeStart
        mblnInitialize = FormInitialize.InitializeStart
        pclsProfitLossBeforeTax.gf_SetMaxlength(Me, "Trx_GeneralValue", Nothing)
        pclsProfitLossBeforeTax.gf_IntializeForm(Me)
        mblnInitialize = FormInitialize.InitializeEnd
        ' Filling controls raises the change handler, which always sets Dirty, so the flag is
        ' reset last.
        mblnDirty = Modified.Clean

    End Sub

    ''' <summary>
    ''' The handler branches on the sender's control name, so other code can call it with a button
    ''' to reuse that branch, as Close and the tab Leave handler do with Save.
    ''' </summary>
    Private Sub ToolBar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles NewToolStripButton.Click, SaveToolStripButton.Click, DeleteToolStripButton.Click, CloseToolStripButton.Click
        Dim iRecCount As String
        Select Case sender.name
            Case "SaveToolStripButton"
                ' Save and Delete only act on the entry tab. On the summary tab they do nothing.
                If tabProfitLoss.SelectedIndex = 0 Then Exit Sub
                If SaveToolStripButton.Enabled = False Then Exit Sub
                If pclsProfitLossBeforeTax.gf_Validate(Me) Then
                    pclsProfitLossBeforeTax.gf_SaveRecord(Me, cmbYear.SelectedValue)
                    pclsProfitLossBeforeTax.gf_IntializeForm(Me)
                    pclsProfitLossBeforeTax.gf_ClearForm(Me)
                    mblnDirty = Modified.Clean
                    tabProfitLoss.SelectTab("tabpSummary")
                End If
            Case "NewToolStripButton"
                sFYear = ""
                sFPeriod = ""
                pclsProfitLossBeforeTax.gf_ClearForm(Me)
                tabProfitLoss.SelectTab("tabpNewProfitLoss")
                mblnDirty = Modified.Clean
            Case "DeleteToolStripButton"
                If tabProfitLoss.SelectedIndex = 0 Then Exit Sub

                ' A count of zero shows gf_CheckInfo and deletes nothing. Any other count asks for
                ' confirmation, and the record is removed only on Yes.
                iRecCount = pclsProfitLossBeforeTax.gf_CheckRow(Me, cmbYear.SelectedValue, cmbPeriod.SelectedValue)
                If iRecCount = 0 Then
                    gf_CheckInfo(Modified.Dirty)
                    Exit Sub
                Else
                    If gf_DeleteInfo(Modified.Dirty, False) = DialogResult.Yes Then
                        pclsProfitLossBeforeTax.gf_DeleteRecord(Me)
                        pclsProfitLossBeforeTax.gf_IntializeForm(Me)
                        pclsProfitLossBeforeTax.gf_ClearForm(Me)
                        mblnDirty = Modified.Clean
                        Call tabProfitLoss.SelectTab("tabpSummary")
                    End If
                End If
            Case "CloseToolStripButton"
                ' When the user agrees to save, the Save branch runs first. If validation fails,
                ' mblnDirty is not reset, so the exit below keeps the form open.
                If gf_CloseForm(Me, mblnDirty) = DialogResult.Yes Then
                    ToolBar_Click(SaveToolStripButton, e)
                    If mblnDirty <> Modified.Clean Then Exit Sub
                    ' Re-entered only when the save left the form Clean, so the second pass hands
                    ' Clean rather than Dirty to gf_CloseForm.
                    ToolBar_Click(CloseToolStripButton, e)
                End If
        End Select

    End Sub

    Private Sub txtPLBeforeTax_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbPeriod.SelectedIndexChanged, txtPLBeforeTax.TextChanged, cmbYear.TextChanged
        ' Combo changes look up the matching record only outside setup. Every change, including
        ' setup, still marks the form Dirty.
        If mblnInitialize <> FormInitialize.InitializeStart Then
            If sender.Equals(cmbPeriod) Or sender.Equals(cmbYear) Then
                pclsProfitLossBeforeTax.gf_RetrieveRecord(Me, cmbYear.SelectedValue, cmbPeriod.SelectedValue, "")
            End If
        End If
        mblnDirty = Modified.Dirty
    End Sub

    Private Sub dgProfitLoss_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgProfitLoss.DoubleClick
        If dgProfitLoss.RowCount <= 0 Then Exit Sub
        ' Column 0 of the double-clicked row supplies the year and column 1 the period used for
        ' retrieval.
        sFYear = dgProfitLoss.CurrentRow.Cells.Item(0).Value
        sFPeriod = dgProfitLoss.CurrentRow.Cells.Item(1).Value
        tabProfitLoss.SelectTab("tabpNewProfitLoss")

        pclsProfitLossBeforeTax.gf_RetrieveRecord(Me, sFYear, sFPeriod, "")
        DeleteDirty = 1
        ' Retrieval fills the fields and fires the change handler, so Clean must be set
        ' afterwards.
        mblnDirty = Modified.Clean
    End Sub

    Private Sub tabProfitLoss_Selected(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TabControlEventArgs) Handles tabProfitLoss.Selected
        ' Blocks the change handler's lookups while this handler reloads the selected tab.
        mblnInitialize = FormInitialize.InitializeStart
        Select Case tabProfitLoss.SelectedIndex
            Case 0
                pclsProfitLossBeforeTax.gf_IntializeForm(Me)
                pclsProfitLossBeforeTax.gf_ClearForm(Me)
                DeleteDirty = 0
                mblnDirty = Modified.Clean
            Case 1
                pclsProfitLossBeforeTax.gf_RetrieveRecord(Me, cmbYear.SelectedValue, "", "NextPeriod")
                DeleteDirty = 1
                mblnDirty = Modified.Clean
        End Select
        mblnInitialize = FormInitialize.InitializeEnd
    End Sub

    Private Sub tabpNewProfitLoss_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles tabpNewProfitLoss.Leave
        ' Leaving the tab because Close is pressed skips this prompt, since the Close branch
        ' prompts on its own.
        If CloseToolStripButton.Pressed Then Exit Sub
        If gf_CloseForm(mblnDirty) = DialogResult.Yes Then
            ToolBar_Click(SaveToolStripButton, e)
        End If
        ' The form is reset to Clean whatever the answer, so declining the save drops the
        ' pending-change state.
        mblnDirty = Modified.Clean

    End Sub
End Class
