Imports FMergeUtilities
Imports FMergeWizard
Imports Fin_WorkFlow
Imports System.Data.SqlClient

Public Class Trx_DeferredIncome 

    Dim sFYear As String
    Dim sFPeriod As String
    Dim AccCode As Integer
    Dim pclsDeferredIncome As New clsDeferredIncome
    ''' <summary>
    ''' Holds whether the entry tab has unsaved edits. Any data change sets it to Dirty; load, save,
    ''' delete, New, a grid double-click and each tab switch reset it to Clean. The close and
    ''' tab-leave prompts read it.
    ''' </summary>
    Dim mblnDirty As clsData.Modified
    Dim DeleteDirty As Integer
    ''' <summary>
    ''' While this is InitializeStart, DataTextChanged skips record retrieval, so controls can be
    ''' filled by code without reloading records.
    ''' </summary>
    Dim mblnInitialize As clsData.FormInitialize

    Private Sub Trx_DeferredIncome_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        mblnInitialize = clsData.FormInitialize.InitializeStart
        mblnInitialize = clsData.FormInitialize.InitializeStart
        ' The condition 1=2 matches no rows, so the query yields only the column layout of the
        ' joined tables and no data.
        pclsDeferredIncome.gf_SetMaxlength(Me, " ", "SELECT * From Trx_DeferredIncomeTD INNER JOIN M_AccCode ON Trx_DeferredIncomeTD.AccCode =M_AccCode.AccCode WHERE 1=2")
        pclsDeferredIncome.gf_IntializeForm(Me)

        mblnInitialize = clsData.FormInitialize.InitializeEnd
        ' A freshly loaded form counts as unchanged, so closing it straight away does not ask to
        ' save.
        mblnDirty = clsData.Modified.Clean
    End Sub

    Private Sub DataTextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbFinancialYear.SelectedIndexChanged, _
                  cmbItemDesc.SelectedIndexChanged, cmbPeriod.SelectedIndexChanged, cmbItemDesc.TextChanged, txtBalanceBF.TextChanged, txtClosing.TextChanged, _
                  txtHistoricalAdj.TextChanged, txtMovement.TextChanged

        mdiMain.ErrorProvider.Clear()

        ' The period checks sit outside the initialization guard, so they also run when code
        ' changes the period during load or a tab switch.
        If sender.Equals(cmbPeriod) Then
            ' The data lock is checked for every transaction year type. The historical adjustment
            ' period check runs only when the type is not "YEAR".
            If Not gTransactionYearType = "YEAR" Then
                gclsHistoricalAdjPeriod.gf_CheckHistoricalAdjPeriod(Me, cmbPeriod.Text)
                gclsHistoricalAdjPeriod.gf_CheckHisAdjDataLock(Me, "DITDDataLock", cmbPeriod.Text)
            Else
                gclsHistoricalAdjPeriod.gf_CheckHisAdjDataLock(Me, "DITDDataLock", cmbPeriod.Text)
            End If
        End If


        ' Only a user's change of period or item reloads a record. Changes made while loading or
        ' switching tabs are skipped here.
        If Not mblnInitialize = clsData.FormInitialize.InitializeStart Then


            If sender.Equals(cmbPeriod) Or sender.Equals(cmbItemDesc) Then


                AccCode = pclsDeferredIncome.gf_CheckAccCodeChanged(Me)
                pclsDeferredIncome.gf_RetrieveRecord(Me, AccCode, cmbPeriod.SelectedValue, "")


            End If

        End If
        ' Programmatic changes also reach this line. Load and tab selection therefore set the flag
        ' back to Clean once they finish.
        mblnDirty = clsData.Modified.Dirty

    End Sub

    Private Sub dgDeferredIncome_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgDeferredIncome.CellDoubleClick
        'If there is no record. just leave. cause user might be clicking on the header row.
        If dgDeferredIncome.RowCount <= 0 Then Exit Sub

        tabDeferredIncomeTD.SelectTab("tabpNewDeferredIncome")
        ' The grid columns are read by position: 4 is the account code, 2 the year and 3 the
        ' period. Reordering the grid columns breaks this.
        AccCode = dgDeferredIncome.CurrentRow.Cells(4).Value
        sFYear = dgDeferredIncome.CurrentRow.Cells(2).Value
        sFPeriod = dgDeferredIncome.CurrentRow.Cells(3).Value

        pclsDeferredIncome.gf_RetrieveRecord(Me, AccCode, sFPeriod, "")
        gclsHistoricalAdjPeriod.gf_CheckHistoricalAdjPeriod(Me, sFPeriod)
        DeleteDirty = 1
        ' Selecting the tab and retrieving the record raise change events that mark the form
        ' Dirty. Resetting here means only the user's later edits count.
        mblnDirty = clsData.Modified.Clean
    End Sub

    Private Sub ToolBar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles NewToolStripButton.Click, _
        SaveToolStripButton.Click, DeleteToolStripButton.Click, CloseToolStripButton.Click
        Dim Desc As String
        Dim sAccCode As Object

        Select Case sender.name
            Case "SaveToolStripButton"
                If tabDeferredIncomeTD.SelectedIndex = 0 Then Exit Sub
                If Not SaveToolStripButton.Enabled Then Exit Sub

                If pclsDeferredIncome.gf_Validate(Me) Then
                    ' IIf evaluates both arguments. When no item is chosen (SelectedValue 0), the
                    ' account code of the record already loaded is used.
                    pclsDeferredIncome.gf_SaveRecord(Me, IIf(cmbItemDesc.SelectedValue = 0, AccCode, cmbItemDesc.SelectedValue))
                    pclsDeferredIncome.gf_IntializeForm(Me)
                    pclsDeferredIncome.gf_ClearForm(Me)
                    mblnDirty = clsData.Modified.Clean
                    tabDeferredIncomeTD.SelectTab("tabpSummary")
                End If

            Case "NewToolStripButton"
                ' The string "0" converts implicitly to the Integer 0.
                AccCode = "0"
                sFYear = ""
                sFPeriod = ""
                pclsDeferredIncome.gf_ClearForm(Me)
                tabDeferredIncomeTD.SelectTab("tabpNewDeferredIncome")
                mblnDirty = clsData.Modified.Clean

            Case "DeleteToolStripButton"
                If tabDeferredIncomeTD.SelectedIndex = 0 Then Exit Sub

                ' An empty description means no stored record was found for this account and
                ' period. The user then gets an information message instead of a delete
                ' confirmation.
                sAccCode = pclsDeferredIncome.gf_CheckAccCode(Me, AccCode, cmbPeriod.SelectedValue)
                Desc = sAccCode

                If Desc = "" Then
                    clsData.gf_CheckInfo(clsData.Modified.Dirty)
                Else
                    If clsData.gf_DeleteInfo(clsData.Modified.Dirty, False) = System.Windows.Forms.DialogResult.Yes Then
                        pclsDeferredIncome.gf_DeleteRecord(Me)
                        pclsDeferredIncome.gf_IntializeForm(Me)
                        pclsDeferredIncome.gf_ClearForm(Me)
                        mblnDirty = clsData.Modified.Clean
                        tabDeferredIncomeTD.SelectTab("tabpSummary")
                    End If
                End If
            Case "CloseToolStripButton"
                If clsData.gf_CloseForm(Me, mblnDirty) = Windows.Forms.DialogResult.Yes Then
                    ' Close is run again only when the save left the form clean, so the second
                    ' pass sees no pending changes.
                    ToolBar_Click(SaveToolStripButton, e)
                    If mblnDirty <> clsData.Modified.Clean Then Exit Sub
                    ToolBar_Click(CloseToolStripButton, e)
                End If
        End Select

    End Sub

    Private Sub tabDeferredIncomeTD_Selected(ByVal sender As Object, ByVal e As System.Windows.Forms.TabControlEventArgs) Handles tabDeferredIncomeTD.Selected

        mblnInitialize = clsData.FormInitialize.InitializeStart

        ' Index 0 is the summary tab and index 1 is the entry tab, which matches the SelectedIndex
        ' checks in ToolBar_Click.
        Select Case tabDeferredIncomeTD.SelectedIndex
            Case 0
                pclsDeferredIncome.gf_IntializeForm(Me)
                pclsDeferredIncome.gf_ClearForm(Me)
                AccCode = "0"
                sFYear = ""
                sFPeriod = ""
                DeleteDirty = 0
                AccCode = 0
                mblnDirty = clsData.Modified.Clean
            Case 1
                AccCode = pclsDeferredIncome.gf_CheckAccCodeChanged(Me)
                ' No period is passed here. The "NextPeriod" argument is left for
                ' gf_RetrieveRecord to resolve.
                pclsDeferredIncome.gf_RetrieveRecord(Me, AccCode, "", "NextPeriod")
                DeleteDirty = 1
                mblnDirty = clsData.Modified.Clean
        End Select

        mblnInitialize = clsData.FormInitialize.InitializeEnd

    End Sub

    Private Sub txtMovement_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtClosing.Validated, txtHistoricalAdj.Validated, txtBalanceBF.Validated
        ' A negative closing balance is forced to 0 before the movement is worked out.
        If IsNumeric(txtClosing.Text) AndAlso CDbl(txtClosing.Text) < 0 Then txtClosing.Text = "0"
        ' Movement = Closing − HistoricalAdj − BalanceBF, and any non-numeric field counts as 0.
        ' For example, closing 500, adjustment 50 and balance 300 give a movement of 150.
        txtMovement.Text = If(IsNumeric(txtClosing.Text), CDbl(txtClosing.Text), 0) - _
                            If(IsNumeric(txtHistoricalAdj.Text), CDbl(txtHistoricalAdj.Text), 0) - _
                            If(IsNumeric(txtBalanceBF.Text), CDbl(txtBalanceBF.Text), 0)
    End Sub

    Private Sub tabpNewDeferredIncome_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles tabpNewDeferredIncome.Leave
        ' Leaving the entry tab other than through the Close button offers a save. The flag is
        ' then set Clean whatever the answer, so discarded edits do not prompt again.
        If CloseToolStripButton.Pressed = False Then
            If clsData.gf_CloseForm(mblnDirty) = Windows.Forms.DialogResult.Yes Then
                ToolBar_Click(SaveToolStripButton, e)
            End If
            mblnDirty = clsData.Modified.Clean
        End If
    End Sub

End Class
