' Runs a Windows form for entering and reviewing business loss records by year and period, with a
' summary tab at index 0 (holding the grid) and an entry tab at index 1. Loading, validation,
' retrieval, saving and deletion are delegated to one clsBusinessLosses instance, and clsData
' supplies the close and delete prompts. Text edits mark the form dirty, and loading, saving,
' deleting, retrieving or switching tabs resets it to clean. The close and tab-leave handlers read
' that flag to offer a save, and the selected period also controls whether the forfeited field is
' shown.
Option Explicit On
Option Strict Off
Imports FMergeControl
Public Class Trx_BusinessLosses
    ''' <summary>
    ''' The one helper instance shared by every handler; each gf_ call receives the form itself so
    ''' it can read and fill the controls.
    ''' </summary>
    Dim pclsBusinessLosses As New clsBusinessLosses
    ''' <summary>
    ''' Unsaved-edit flag, set to Dirty only by the text-changed handler and passed to gf_CloseForm
    ''' when the form closes or the entry tab is left.
    ''' </summary>
    Dim mblnDirty As clsData.Modified

    ''' <summary>
    ''' Year and period of the record opened from the grid; cleared on New and whenever the summary
    ''' tab is selected.
    ''' </summary>
    Dim sFYear As String
    Dim sFPeriod As String
    Dim DeleteDirty As Integer
    ''' <summary>
    ''' Set to InitializeStart before, and InitializeEnd after, form loading and tab-switch work.
    ''' </summary>
    Dim mblnInitialize As clsData.FormInitialize

    Private Sub Trx_BusinessLosses_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        mblnInitialize = clsData.FormInitialize.InitializeStart
        mblnInitialize = clsData.FormInitialize.InitializeStart
        pclsBusinessLosses.gf_SetMaxlength(Me, "Trx_GeneralValue", Nothing)
        pclsBusinessLosses.gf_IntializeForm(Me)
        mblnInitialize = clsData.FormInitialize.InitializeEnd
        mblnDirty = clsData.Modified.Clean
    End Sub

    Private Sub ToolBar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NewToolStripButton.Click, SaveToolStripButton.Click, DeleteToolStripButton.Click, CloseToolStripButton.Click
        Dim msg As String

        Select Case sender.name

            Case "SaveToolStripButton"
                ' Save does nothing on the summary tab or while the Save button is disabled.
                If tabBusinessLosses.SelectedIndex = 0 Then
                    Exit Sub
                ElseIf SaveToolStripButton.Enabled = False Then
                    Exit Sub
                End If

                ' Only after validation passes is the record saved under the selected year, the
                ' form reset and marked clean, and the summary shown; a failed validation leaves
                ' the form dirty on the entry tab.
                If pclsBusinessLosses.gf_Validate(Me) Then
                    pclsBusinessLosses.gf_SaveRecord(Me, CStr(cmbYear.SelectedValue))
                    pclsBusinessLosses.gf_IntializeForm(Me)
                    pclsBusinessLosses.gf_ClearForm(Me)
                    mblnDirty = clsData.Modified.Clean
                    tabBusinessLosses.SelectTab("tabpSummary")
                End If

            Case "NewToolStripButton"
                sFYear = ""
                sFPeriod = ""
                pclsBusinessLosses.gf_ClearForm(Me)
                tabBusinessLosses.SelectTab("tabpNewBusinessLosses")
                mblnDirty = clsData.Modified.Clean

            Case "DeleteToolStripButton"
                If tabBusinessLosses.SelectedIndex = 0 Then
                    Exit Sub
                End If

                ' A result of "0" shows an information message instead of the delete prompt; any
                ' other result asks for confirmation before deleting by the selected year and
                ' period.
                msg = pclsBusinessLosses.gf_CheckData(Me, CStr(cmbYear.SelectedValue), CStr(cmbPeriod.SelectedValue))
                If msg = "0" Then
                    Call clsData.gf_CheckInfo(clsData.Modified.Dirty)
                Else
                    If clsData.gf_DeleteInfo(clsData.Modified.Dirty, False) = DialogResult.Yes Then
                        pclsBusinessLosses.gf_DeleteRecord(CStr(cmbYear.SelectedValue), CStr(cmbPeriod.SelectedValue))
                        pclsBusinessLosses.gf_IntializeForm(Me)
                        pclsBusinessLosses.gf_ClearForm(Me)
                        mblnDirty = clsData.Modified.Clean
                        tabBusinessLosses.SelectTab("tabpSummary")
                    End If
                End If

            Case "CloseToolStripButton"
                ' A Yes answer is routed through the Save case.
                If clsData.gf_CloseForm(Me, mblnDirty) = DialogResult.Yes Then
                    ToolBar_Click(SaveToolStripButton, e)
                    ' A successful save marks the form clean, so the second gf_CloseForm call
                    ' sees no pending changes; otherwise the form stays open.
                    If mblnDirty = clsData.Modified.Clean Then
                        ToolBar_Click(CloseToolStripButton, e)
                    End If
                End If

        End Select

    End Sub

    Private Sub txtHistoricalAdjusment_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtHistoricalAdjusment.TextChanged, txtForfeithed.TextChanged
        mblnDirty = clsData.Modified.Dirty
    End Sub

    Private Sub dgProfitLoss_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgBusinessLosses.DoubleClick

        ' Ignores double-clicks on an empty grid.
        If dgBusinessLosses.RowCount <= 0 Then
            Exit Sub
        End If

        ' Grid column 0 holds the year and column 1 the period; together they choose the record to
        ' retrieve.
        sFYear = dgBusinessLosses.CurrentRow.Cells(0).Value
        sFPeriod = dgBusinessLosses.CurrentRow.Cells(1).Value
        tabBusinessLosses.SelectTab("tabpNewBusinessLosses")
        pclsBusinessLosses.gf_RetrieveRecord(Me, sFYear, sFPeriod, "")
        Call gclsHistoricalAdjPeriod.gf_CheckHistoricalAdjPeriod(Me, sFPeriod)
        mblnDirty = clsData.Modified.Clean

    End Sub

    Private Sub tabBusinessLosses_Selected(ByVal sender As Object, ByVal e As System.Windows.Forms.TabControlEventArgs) Handles tabBusinessLosses.Selected
        mblnInitialize = clsData.FormInitialize.InitializeStart

        ' Index 0 (summary) resets and clears the form and forgets the opened record; index 1
        ' (entry) retrieves for the selected year and period with the "NextPeriod" option.
        Select Case tabBusinessLosses.SelectedIndex
            Case 0
                pclsBusinessLosses.gf_IntializeForm(Me)
                pclsBusinessLosses.gf_ClearForm(Me)
                mblnDirty = clsData.Modified.Clean
                sFYear = ""
                sFPeriod = ""

            Case 1
                pclsBusinessLosses.gf_RetrieveRecord(Me, cmbYear.SelectedValue, cmbPeriod.SelectedValue, "NextPeriod")
                mblnDirty = clsData.Modified.Clean

        End Select

        mblnInitialize = clsData.FormInitialize.InitializeEnd

    End Sub

    Private Sub txtTotal_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtHistoricalAdjusment.Validated, txtBalBF.Validated, txtForfeithed.Validated

        pclsBusinessLosses.gf_Validate(Me)
        ' Total is brought forward plus historical adjustment minus forfeited, with blank boxes
        ' counted as 0; for example 500, 100 and 50 give 550. Balance carried forward is aggregate
        ' plus chargeable.
        txtTotal.Text = (If((txtBalBF.Text <> ""), CDbl(txtBalBF.Text), 0) + If((txtHistoricalAdjusment.Text <> ""), CDbl(txtHistoricalAdjusment.Text), 0)) - (If((txtForfeithed.Text) <> "", CDbl(txtForfeithed.Text), 0))
        txtBalCF.Text = (If((txtAggregate.Text) <> "", CDbl(txtAggregate.Text), 0) + If((txtChargeable.Text <> ""), CDbl(txtChargeable.Text), 0))

    End Sub

    Private Sub cmbPeriod_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbPeriod.SelectedIndexChanged
        Call gclsHistoricalAdjPeriod.gf_CheckHisAdjDataLock(Me, "BLDataLock", cmbPeriod.Text)
        ' Without a year there is nothing to retrieve, although the data-lock check above has
        ' already run.
        If cmbYear.Text = "" Then
            Exit Sub
        End If
        pclsBusinessLosses.gf_RetrieveRecord(Me, cmbYear.Text, cmbPeriod.Text, "")

        ' Period checks run only when SelectedValue is a real value rather than a DataRowView row
        ' object.
        If cmbPeriod.SelectedValue.ToString.Equals("System.Data.DataRowView") = False Then
            ' For transaction year types other than "YEAR", the forfeited box and label are shown
            ' only for period 1.
            If gTransactionYearType <> "YEAR" Then
                gclsHistoricalAdjPeriod.gf_CheckHistoricalAdjPeriod(Me, cmbPeriod.Text)
                If (cmbPeriod.Text <> 1 And cmbPeriod.Text <> "System.Data.DataRowView") Then
                    Me.txtForfeithed.Visible = False
                    Me.lblForfeithed.Visible = False
                Else
                    Me.txtForfeithed.Visible = True
                    Me.lblForfeithed.Visible = True
                End If
            End If
        End If
    End Sub

    Private Sub tabpNewBusinessLosses_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles tabpNewBusinessLosses.Leave
        ' Skipped while Close is pressed, since the close path asks about saving itself.
        If CloseToolStripButton.Pressed Then Exit Sub

        ' Leaving the entry tab offers a save, and the form is marked clean afterwards whatever
        ' the answer, so declined edits are no longer tracked.
        If clsData.gf_CloseForm(mblnDirty) = DialogResult.Yes Then
            ToolBar_Click(SaveToolStripButton, e)
        End If
        mblnDirty = clsData.Modified.Clean
    End Sub
End Class
