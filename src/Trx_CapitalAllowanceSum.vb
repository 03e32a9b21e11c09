''' <summary>
''' A Windows Forms screen that lists capital allowance summaries on a Summary tab (index 0) and
''' edits one period on a detail tab, handing load, validation, save, delete and clearing to a
''' clsCapitalAllowanceSum instance. A record is opened by double-clicking a grid row, picking a
''' period in cmbPeriod, or New, and each path retrieves data and then recomputes the derived totals
''' through txtManualTotal3_Validated. The mblnInitialize and bDoubleClick flags stop the
''' period-change and tab-selection handlers from reloading while code fills controls itself.
''' mblnDirty tracks unsaved edits and drives the save prompts on Close and when leaving the detail
''' tab.
''' </summary>
Public Class Trx_CapitalAllowanceSum

    Public Shared gFPeriod As String
    Private pclsCapitalAllowanceSum As New clsCapitalAllowanceSum
    ''' <summary>
    ''' Holds the period of the row opened by double-click, and is cleared on New and on return to
    ''' the Summary tab.
    ''' </summary>
    Private sFPeriod As String
    ''' <summary>
    ''' Set to Dirty by any watched input change and to Clean after load, retrieval, save or delete;
    ''' clsData.gf_CloseForm uses it to decide whether to prompt.
    ''' </summary>
    Private mblnDirty As clsData.Modified
    Private DeleteDirty As Integer
    ''' <summary>
    ''' InitializeStart while the form or a tab switch is filling controls, so DataTextChanged does
    ''' not treat those changes as a user picking a period.
    ''' </summary>
    Private mblnInitialize As clsData.FormInitialize
    ''' <summary>
    ''' True while code retrieves a record itself, which blocks both the period-change reload and
    ''' the detail tab's own NextPeriod retrieval.
    ''' </summary>
    Dim bDoubleClick As Boolean = False
    ''' <summary>
    ''' The InitializeStart state covers max-length setup and form initialization, so change events
    ''' raised meanwhile do not retrieve a record; the form ends Clean.
    ''' </summary>
    Private Sub Trx_CapitalAllowanceSum_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '........Intialize the Form
        mblnInitialize = clsData.FormInitialize.InitializeStart

        '........Intialize the Form
        mblnInitialize = clsData.FormInitialize.InitializeStart

        '........Set Maxlength of the fields
        pclsCapitalAllowanceSum.gf_SetMaxlength(Me, "Trx_CapitalAllowanceSummary", Nothing)

        '........Call the modular function to initialize the screen or form 
        pclsCapitalAllowanceSum.gf_IntializeForm(Me)

        '........Set the status of the form to False
        mblnInitialize = clsData.FormInitialize.InitializeEnd
        mblnDirty = clsData.Modified.Clean

    End Sub

    ''' <summary>
    ''' Dispatches on the sender's control name, so Close and tabpCASum_Leave can call it directly
    ''' with SaveToolStripButton to run the save path.
    ''' </summary>
    Private Sub ToolBar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SaveToolStripButton.Click, DeleteToolStripButton.Click, NewToolStripButton.Click, CloseToolStripButton.Click
        '........Code to handle the Click event of the Toolbar.
        Dim lRowCount As Integer

        Select Case sender.name
            Case "SaveToolStripButton"

                ' Save and Delete do nothing on the Summary tab, because no single period is
                ' loaded there.
                If tabCapitalAllowanceSum.SelectedIndex = 0 Then
                    Exit Sub
                End If

                If SaveToolStripButton.Enabled = False Then Exit Sub

                'Commit try on validation and save functions
                If pclsCapitalAllowanceSum.gf_Validate(Me) = True Then
                    pclsCapitalAllowanceSum.gf_SaveRecord(Me)
                    pclsCapitalAllowanceSum.gf_IntializeForm(Me)
                    pclsCapitalAllowanceSum.gf_ClearForm(Me)
                    mblnDirty = clsData.Modified.Clean
                    tabCapitalAllowanceSum.SelectTab("tabpSummary")
                End If

            Case "NewToolStripButton"
                'Clear the Data form
                sFPeriod = ""
                ' The flag stays raised through clearing, retrieval and SelectTab so none of their
                ' events reloads or overwrites the next-period record; it drops only after totals
                ' are recomputed.
                bDoubleClick = True
                pclsCapitalAllowanceSum.gf_ClearForm(Me)
                pclsCapitalAllowanceSum.gf_IntializeForm(Me)
                pclsCapitalAllowanceSum.gf_RetrieveRecord(Me, "", "NextPeriod")
                tabCapitalAllowanceSum.SelectTab("tabpCASum")
                mblnDirty = clsData.Modified.Clean
                ' The handler ignores its arguments, so Nothing is passed just to rerun the total
                ' calculation.
                txtManualTotal3_Validated(Nothing, Nothing)
                bDoubleClick = False
            Case "DeleteToolStripButton"

                If tabCapitalAllowanceSum.SelectedIndex = 0 Then
                    Exit Sub
                End If

                lRowCount = pclsCapitalAllowanceSum.gf_CheckRow(Me, cmbPeriod.SelectedValue)

                ' Zero rows means the period has no saved record, so an info message replaces the
                ' delete confirmation.
                If lRowCount = 0 Then
                    Call clsData.gf_CheckInfo(clsData.Modified.Dirty)
                    Exit Sub
                End If

                If clsData.gf_DeleteInfo(clsData.Modified.Dirty, False) = DialogResult.Yes Then
                    pclsCapitalAllowanceSum.gf_DeleteRecord(cmbPeriod.SelectedValue)
                    pclsCapitalAllowanceSum.gf_IntializeForm(Me)
                    pclsCapitalAllowanceSum.gf_ClearForm(Me)
                    mblnDirty = clsData.Modified.Clean
                    tabCapitalAllowanceSum.SelectTab("tabpSummary")
                End If

            Case "CloseToolStripButton"

                'Closing Form
                If clsData.gf_CloseForm(Me, mblnDirty) = DialogResult.Yes Then
                    ' The save is skipped if the Summary tab is selected or Save is disabled. If the
                    ' save is attempted but fails validation, the form stays open.
                    ' The state is set to Clean before the second Close pass so that pass is not
                    ' treated as having unsaved changes.
                    ToolBar_Click(SaveToolStripButton, e)
                    ' A successful save switches to the Summary tab, so still being on the detail
                    ' tab with Save enabled means the save path stopped before saving.
                    If tabCapitalAllowanceSum.SelectedIndex <> 0 And SaveToolStripButton.Enabled = True Then Exit Sub
                    mblnDirty = clsData.Modified.Clean
                    ToolBar_Click(CloseToolStripButton, e)
                End If


        End Select

    End Sub

    Private Sub DataTextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles cmbPeriod.SelectedValueChanged, cmbYear.SelectedIndexChanged, _
        txtHistoricalAdjustment.TextChanged, _
        txtAnnualAllowance.TextChanged, txtInitialAllowance.TextChanged, _
        txtCAUtilised1.TextChanged, txtIBAUtilised1.TextChanged, _
        txtOtherAdjustment1.TextChanged, txtForfeithed1.TextChanged
        mblnDirty = clsData.Modified.Dirty
        Call FinDefTax.mdiMain.ErrorProvider.Clear()
        If sender.Equals(cmbPeriod) Then
            ' For non-"YEAR" transaction years the period is also checked as a historical
            ' adjustment period; the data-lock check runs in both branches.
            If gTransactionYearType <> "YEAR" Then
                gclsHistoricalAdjPeriod.gf_CheckHistoricalAdjPeriod(Me, cmbPeriod.Text)
                gclsHistoricalAdjPeriod.gf_CheckHisAdjDataLock(Me, "UOCADataLock", cmbPeriod.Text)
            Else
                gclsHistoricalAdjPeriod.gf_CheckHisAdjDataLock(Me, "UOCADataLock", cmbPeriod.Text)
            End If
        End If
        ' Reloads only on a user change of period. InitializeValue zeroes the inputs first; the
        ' TextChanged events this raises re-enter here but only mark the form Dirty, since
        ' cmbPeriod is not their sender.
        If mblnInitialize <> clsData.FormInitialize.InitializeStart And bDoubleClick = False Then
            If sender.Equals(cmbPeriod) Then
                InitializeValue()
                pclsCapitalAllowanceSum.gf_RetrieveRecord(Me, cmbPeriod.SelectedValue, "")
                txtManualTotal3_Validated(Nothing, Nothing)
            End If

        End If

    End Sub

    ''' <summary>
    ''' An empty grid has no current row to read, so the handler exits.
    ''' </summary>
    Private Sub dgCapitalAllowanceSum_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgCapitalAllowanceSum.DoubleClick
        If Not dgCapitalAllowanceSum.RowCount > 0 Then
            Exit Sub
        End If

        Animated.FormOption = Animated.AnimeForm.ShowForm
        ' The third cell of the selected row supplies the period key passed to retrieval.
        sFPeriod = dgCapitalAllowanceSum.CurrentRow.Cells(2).Value
        ' Without the flag, SelectTab would fire the Selected handler's NextPeriod retrieval and
        ' replace the record just loaded.
        bDoubleClick = True

        pclsCapitalAllowanceSum.gf_RetrieveRecord(Me, sFPeriod, "")
        tabCapitalAllowanceSum.SelectTab("tabpCASum")
        gclsHistoricalAdjPeriod.gf_CheckHistoricalAdjPeriod(Me, sFPeriod)
        txtManualTotal3_Validated(Nothing, Nothing)

        bDoubleClick = False
        DeleteDirty = 1
        ' Retrieval raises change events that mark the form Dirty, so the state is reset after
        ' loading.
        mblnDirty = clsData.Modified.Clean
        Animated.FormOption = Animated.AnimeForm.HideForm
    End Sub

    Private Sub tabCapitalAllowanceSum_Selected(ByVal sender As Object, ByVal e As System.Windows.Forms.TabControlEventArgs) Handles tabCapitalAllowanceSum.Selected

        ' Held at InitializeStart so clearing or retrieval during the switch does not trigger the
        ' period reload in DataTextChanged.
        mblnInitialize = clsData.FormInitialize.InitializeStart

        Select Case tabCapitalAllowanceSum.SelectedIndex
            Case 0

                pclsCapitalAllowanceSum.gf_IntializeForm(Me)
                pclsCapitalAllowanceSum.gf_ClearForm(Me)
                DeleteDirty = 0
                mblnDirty = clsData.Modified.Clean
                sFPeriod = ""
            Case 1
                ' A switch made by double-click or New has already loaded a record, so the next
                ' period is fetched only for a plain tab switch.
                If bDoubleClick = False Then
                    InitializeValue()
                    pclsCapitalAllowanceSum.gf_RetrieveRecord(Me, "", "NextPeriod")
                    DeleteDirty = 1
                    mblnDirty = clsData.Modified.Clean
                End If
        End Select

        mblnInitialize = clsData.FormInitialize.InitializeEnd

    End Sub


    ''' <summary>
    ''' Example: CABF 100, net balancing 20, initial 10, annual 5, other adjustment total 3,
    ''' forfeited total 8 gives ManualTotal2 = 100+20+10+5+3-8 = 130; with CA utilised 30 and IBA
    ''' utilised 10, ManualTotal3 = 130-30-10 = 90. Each field read must hold text convertible to
    ''' Double, or CType throws.
    ''' </summary>
    Private Sub txtManualTotal3_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtOtherAdjustment.Validated, txtManualTotal2.Validated, _
                txtCAInitialAllowance.Validated, txtCAAnnualAllowance.Validated, txtHistoricalAdjustment.Validated, _
                txtAnnualAllowance.Validated, txtInitialAllowance.Validated, txtIBAUtilised.Validated, _
                txtCAUtilised.Validated, txtForfeithed.Validated, txtCAUtilised1.Validated, _
                txtIBAUtilised1.Validated, txtOtherAdjustment1.Validated, txtForfeithed1.Validated

        ' A negative forfeited entry is flipped positive, so forfeiture always reduces the total.
        If CType(txtForfeithed1.Text, Double) < 0 Then txtForfeithed1.Text = CType(txtForfeithed1.Text, Double) * -1

        'Offset Aggregate Incom
        txtOtherAdjustment2.Text = CType(txtOtherAdjustment.Text, Double) + CType(txtOtherAdjustment1.Text, Double)
        txtForfeithed2.Text = CType(txtForfeithed.Text, Double) + CType(txtForfeithed1.Text, Double)
        txtCAUtilised2.Text = CType(txtCAUtilised.Text, Double) + CType(txtCAUtilised1.Text, Double)
        txtIBAUtilised2.Text = CType(txtIBAUtilised.Text, Double) + CType(txtIBAUtilised1.Text, Double)

        txtManualTotal2.Text = CType(txtCABF.Text, Double) + CType(txtHistoricalAdjustment.Text, Double) + _
            CType(txtCANetBalancing.Text, Double) + CType(txtCAInitialAllowance.Text, Double) + _
            CType(txtCAAnnualAllowance.Text, Double) + CType(txtInitialAllowance.Text, Double) + _
            CType(txtAnnualAllowance.Text, Double) + CType(txtOtherAdjustment2.Text, Double) - CType(txtForfeithed2.Text, Double)
        txtManualTotal3.Text = CType(txtManualTotal2.Text, Double) - CType(txtCAUtilised2.Text, Double) - CType(txtIBAUtilised2.Text, Double)

    End Sub

    ''' <summary>
    ''' Seeds the editable and brought-forward inputs with "0" so each converts to Double in the
    ''' total calculation; the other fields used there are not reset here.
    ''' </summary>
    Private Sub InitializeValue()
        txtCABF.Text = "0"
        txtHistoricalAdjustment.Text = "0"
        txtCANetBalancing.Text = "0"
        txtCAInitialAllowance.Text = "0"
        txtCAAnnualAllowance.Text = "0"
        txtInitialAllowance.Text = "0"
        txtAnnualAllowance.Text = "0"
        txtForfeithed1.Text = "0"
        txtOtherAdjustment1.Text = "0"
        txtIBAUtilised1.Text = "0"
        txtCAUtilised1.Text = "0"

    End Sub

    Private Sub tabpCASum_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles tabpCASum.Leave
        ' The Close button runs its own save prompt, so this one is skipped while Close is
        ' pressed.
        If CloseToolStripButton.Pressed = False Then
            If clsData.gf_CloseForm(mblnDirty) = DialogResult.Yes Then
                ToolBar_Click(SaveToolStripButton, e)
            End If
            ' The form is marked Clean whatever the answer, so edits the user declines to save are
            ' not prompted for again.
            mblnDirty = clsData.Modified.Clean
        End If
    End Sub
End Class
