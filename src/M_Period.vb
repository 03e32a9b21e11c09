''' <summary>
''' Maintains fiscal years and their month and quarter periods: a Summary tab lists the years in
''' dgFiscalYear and a Details tab edits one year. ToolBar_Click dispatches on the button name and
''' hands validating, saving, deleting and loading to pclsPeriod, then re-initializes and clears the
''' form. sFiscalYear, mblnDirty and DeleteDirty are shared by the handlers: change events mark the
''' form Dirty, and every load, save, delete or tab switch resets it to Clean. Adding a quarter
''' splits it into month rows and moves the pickers on to the next quarter.
''' </summary>
Public Class M_Period
#Region "Variables"

    ''' <summary>
    ''' One helper instance does all record work for this form, so it lives as long as the form.
    ''' </summary>
    Private pclsPeriod As New clsPeriod
    ''' <summary>
    ''' Key of the year opened by double-clicking the grid; Delete uses it, and New and the Summary
    ''' tab clear it.
    ''' </summary>
    Private sFiscalYear As String
    ''' <summary>
    ''' Checked by Close and by leaving the Details tab to decide whether to offer a save.
    ''' </summary>
    Private mblnDirty As clsData.Modified
    ''' <summary>
    ''' Starts at 0, is set to 1 once a year is opened from the grid and back to 0 on the Summary
    ''' tab; it is passed to the delete confirmation.
    ''' </summary>
    Private DeleteDirty As Integer

#End Region

#Region "Form Events"

    Private Sub M_Period_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ' Disposing the page removes it from tabDetails for the rest of the form's life.
        Me.tabDetails.TabPages("tabpQuaters").Dispose()

        pclsPeriod.gf_SetMaxlength(Me, "M_Year", Nothing)

        Me.pclsPeriod.gf_IntializeForm(Me)

        ' Initializing sets control values, which fires DataTextChanged, so the flag is reset
        ' afterwards.
        mblnDirty = clsData.Modified.Clean

    End Sub

#End Region

#Region "Toolbar Events"

    Private Sub ToolBar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles NewToolStripButton.Click, _
                                                                                           SaveToolStripButton.Click, _
                                                                                           DeleteToolStripButton.Click, _
                                                                                           CloseToolStripButton.Click

        ' Dispatch is by control name, late bound, so Close can re-enter this method by passing a
        ' button as sender.
        Select Case sender.name
            Case "SaveToolStripButton"
                ' Index 0 is the Summary tab; saving and deleting only act on Details.
                If Me.tabPeriod.SelectedIndex = 0 Then
                    Exit Sub
                End If
                ' Close calls this case directly rather than through a click, so the enabled state
                ' is checked here.
                If Not SaveToolStripButton.Enabled Then Exit Sub
                If Me.pclsPeriod.gf_Validate(Me) Then
                    ' The year is taken from the text box, not sFiscalYear, so a newly typed year
                    ' is saved under its own key.
                    Me.pclsPeriod.gf_SaveRecord(Me, Me.txtFiscalYear.Text)
                    mblnDirty = clsData.Modified.Clean
                    Me.pclsPeriod.gf_IntializeForm(Me)
                    ' Switching tabs fires tabPeriod_Selected, which re-initializes and clears the
                    ' form as well.
                    Me.tabPeriod.SelectTab("tabpSummary")
                    Me.pclsPeriod.gf_ClearForm(Me)
                End If

            Case "NewToolStripButton"
                Me.pclsPeriod.gf_ClearForm(Me)
                Me.tabPeriod.SelectTab("tabpDetails")
                ' Prefills the year from the last grid row; setting the text fires
                ' DataTextChanged, hence Clean afterwards.
                GetNewFiscalYear()
                mblnDirty = clsData.Modified.Clean
                sFiscalYear = ""
                txtFiscalYear.Enabled = True
            Case "DeleteToolStripButton"
                If (Me.tabPeriod.SelectedIndex = 0) Then
                    Exit Sub
                End If
                ' The record named by sFiscalYear is deleted only on a Yes answer.
                If clsData.gf_DeleteInfo(DeleteDirty, False) = Windows.Forms.DialogResult.Yes Then
                    Me.pclsPeriod.gf_DeleteRecord(sFiscalYear)
                    Me.pclsPeriod.gf_IntializeForm(Me)
                    Me.pclsPeriod.gf_ClearForm(Me)
                    mblnDirty = clsData.Modified.Clean
                    Me.tabPeriod.SelectTab("tabpSummary")
                End If
            ' If the user answers Yes, the handler saves and, only when the save has marked the
            ' form clean, runs this case again. On the Summary tab the Save case exits without
            ' saving.
            Case "CloseToolStripButton"
                If clsData.gf_CloseForm(Me, mblnDirty) = Windows.Forms.DialogResult.Yes Then
                    ToolBar_Click(Me.SaveToolStripButton, e)
                    If mblnDirty <> clsData.Modified.Clean Then Exit Sub
                    ToolBar_Click(Me.CloseToolStripButton, e)
                End If
        End Select
    End Sub
#End Region

    Private Sub DataTextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFiscalYear.TextChanged, _
                                                                                            dtStartDate.ValueChanged, _
                                                                                            dtEndDate.ValueChanged

        ' Fires for changes made in code too, which is why each load path resets the flag
        ' afterwards.
        mblnDirty = clsData.Modified.Dirty

    End Sub

    Private Sub dgFiscalYear_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgFiscalYear.DoubleClick
        ' An empty grid has no CurrentRow to read.
        If dgFiscalYear.RowCount <= 0 Then
            Exit Sub
        End If
        sFiscalYear = dgFiscalYear.CurrentRow.Cells(0).Value
        ' Selecting the tab first runs tabPeriod_Selected, which loads the last grid year; the
        ' retrieval below then replaces it with the clicked year, so this order matters.
        Me.tabPeriod.SelectTab("tabpDetails")

        Me.pclsPeriod.gf_RetrieveRecord(Me, sFiscalYear)

        ' Marks that a stored year is loaded, for the delete confirmation.
        DeleteDirty = 1
        mblnDirty = clsData.Modified.Clean
    End Sub

    Private Sub btnAddQuater_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddQuater.Click

        Dim iRowIndex As Integer
        Dim bIsFound As Boolean = False

        If QuaterValidation() = False Then
            Exit Sub
        End If

        With dgQuater
            ' Cell 2 holds the quarter; re-adding an existing quarter overwrites its dates instead
            ' of adding a row.
            For iRowIndex = 0 To dgQuater.RowCount - 1
                If .Rows(iRowIndex).Cells(2).Value = cmbQuater.SelectedValue Then
                    .Rows(iRowIndex).Cells(3).Value = dtQuaterStart.Value
                    .Rows(iRowIndex).Cells(4).Value = dtQuaterEnd.Value
                    bIsFound = True
                    Exit For
                End If
            Next
            If Not bIsFound Then dgQuater.Rows.Add(gCompanyID, txtFiscalYear.Text, cmbQuater.SelectedValue, dtQuaterStart.Value, dtQuaterEnd.Value)
        End With

        Dim iMonth As Integer
        Dim iMonthCount As Integer
        Dim iStartMonth As Integer
        Dim dtMonthStartDate As Date
        Dim dtMonthEndDate As Date
        With dgMonth
            iMonth = 0

            ' DateDiff counts calendar month boundaries crossed, so 1 Apr to 30 Jun gives 2; zero
            ' means the quarter lies within one calendar month and gets a single row.
            iMonthCount = DateDiff(DateInterval.Month, dtQuaterStart.Value, dtQuaterEnd.Value)
            If iMonthCount = 0 Then
                .Rows.Add(gCompanyID, txtFiscalYear.Text, dtQuaterStart.Value.Month, dtQuaterStart.Value, dtQuaterEnd.Value, cmbQuater.SelectedValue)
            Else
                Do While True
                    iMonth = iMonth + 1
                    ' Month n starts n-1 months after the quarter start and ends the day before
                    ' the next month start, clipped to the quarter end; 15 Apr to 14 Jul gives 15
                    ' Apr–14 May, 15 May–14 Jun, 15 Jun–14 Jul. Numbering restarts at 1 for each
                    ' quarter.
                    dtMonthStartDate = DateAdd(DateInterval.Month, iMonth - 1, dtQuaterStart.Value)
                    iStartMonth = dtMonthStartDate.Month
                    dtMonthEndDate = DateAdd(DateInterval.Month, 1, dtMonthStartDate)
                    dtMonthEndDate = DateAdd(DateInterval.Day, -1, dtMonthEndDate)
                    If dtMonthEndDate > dtQuaterEnd.Value Then
                        dtMonthEndDate = dtQuaterEnd.Value
                    Else
                        dtMonthEndDate = dtMonthEndDate

                    End If
                    .Rows.Add(gCompanyID, txtFiscalYear.Text, iMonth, dtMonthStartDate, dtMonthEndDate, cmbQuater.SelectedValue)
                    If dtMonthEndDate >= dtQuaterEnd.Value Then Exit Do
                Loop
            End If
        End With

        ' Once a quarter reaches the year end, no more quarters can be added.
        If dtQuaterEnd.Value >= dtEndDate.Value Then
            cmbQuater.Enabled = False
            btnAddQuater.Enabled = False
            dtQuaterEnd.Enabled = False
        Else
            ' Otherwise it moves to the next quarter, starting the day after this one's end and
            ' running three months less a day, capped at the year end; a 30 Jun end gives 1 Jul to
            ' 30 Sep.
            cmbQuater.SelectedIndex = cmbQuater.SelectedIndex + 1
            dtQuaterStart.Value = DateAdd(DateInterval.Day, 1, dtQuaterEnd.Value)
            dtQuaterEnd.Value = DateAdd(DateInterval.Month, 3, dtQuaterStart.Value)
            dtQuaterEnd.Value = DateAdd(DateInterval.Day, -1, dtQuaterEnd.Value)
            If dtQuaterEnd.Value > dtEndDate.Value Then
                dtQuaterEnd.Value = dtEndDate.Value
            Else
                dtQuaterEnd.Value = dtQuaterEnd.Value
            End If
        End If
    End Sub

    Private Sub dgQuater_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgQuater.DoubleClick
        If dgQuater.RowCount <= 0 Then
            Exit Sub
        End If
        ' Loading a row back into the pickers lets Add overwrite that quarter through the matching
        ' loop.
        cmbQuater.SelectedValue = dgQuater.CurrentRow.Cells(2).Value
        dtQuaterStart.Value = dgQuater.CurrentRow.Cells(3).Value
        dtQuaterEnd.Value = dgQuater.CurrentRow.Cells(4).Value

    End Sub

    Private Sub btnNewQuater_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNewQuater.Click

        Dim iMonth As Integer
        Dim iMonthCount As Integer
        Dim iStartMonth As Integer
        Dim dtMonthStartDate As Date
        Dim dtMonthEndDate As Date
        Dim bIsFound As Boolean = False

        With dgMonth
            ' A bound grid cannot have its rows cleared, so the data source is dropped first.
            .DataSource = Nothing
            .Rows.Clear()
            ' Columns are built only when none exist; their order must match the Rows.Add
            ' arguments here and in btnAddQuater_Click.
            If .Columns.Count <= 0 Then
                .Columns.Add("CompanyID", "Company ID")
                .Columns.Add("FiscalYear", "Fiscal Year")
                .Columns.Add("FiscalMonth", "Fiscal Month")
                .Columns.Add("StartDate", "Start Date")
                .Columns.Add("EndDate", "End Date")
                .Columns.Add("Quater", "Quater")
                .Columns("StartDate").DefaultCellStyle.Format = "d"
                .Columns("EndDate").DefaultCellStyle.Format = "d"
                .Columns("CompanyID").Visible = False
                .Columns("FiscalYear").Visible = False
                .Columns("Quater").Visible = False
            End If

        End With

        With dgMonth
            iMonth = 0

            ' Splits the whole year into months the same way as a quarter, writing quarter 1 on
            ' every row except in the single-month case, which uses the combo's value.
            iMonthCount = DateDiff(DateInterval.Month, dtStartDate.Value, dtEndDate.Value)
            If iMonthCount = 0 Then
                .Rows.Add(gCompanyID, txtFiscalYear.Text, dtStartDate.Value.Month, dtStartDate.Value, dtEndDate.Value, cmbQuater.SelectedValue)
            Else
                Do While True

                    iMonth = iMonth + 1
                    dtMonthStartDate = DateAdd(DateInterval.Month, iMonth - 1, dtStartDate.Value)
                    iStartMonth = dtMonthStartDate.Month
                    dtMonthEndDate = DateAdd(DateInterval.Month, 1, dtMonthStartDate)
                    dtMonthEndDate = DateAdd(DateInterval.Day, -1, dtMonthEndDate)
                    If dtMonthEndDate > dtEndDate.Value Then
                        dtMonthEndDate = dtEndDate.Value
                    Else
                        dtMonthEndDate = dtMonthEndDate

                    End If
                    .Rows.Add(gCompanyID, txtFiscalYear.Text, iMonth, dtMonthStartDate, dtMonthEndDate, 1)
                    If dtMonthEndDate >= dtEndDate.Value Then Exit Do

                Loop
            End If
        End With
    End Sub

    Private Function QuaterValidation() As Boolean

        ' A negative value is treated as no quarter chosen.
        If cmbQuater.SelectedValue < 0 Then
            gclsError.gf_ErrorHandler("BlankQuater", MessageBoxButtons.OK, MessageBoxIcon.Error, True)
            Return False
        ElseIf dtQuaterStart.Value >= dtQuaterEnd.Value Then
            gclsError.gf_ErrorHandler("InvalidEndDate", MessageBoxButtons.OK, MessageBoxIcon.Error, True)
            ' The quarter end is set to the day before the quarter start plus three months. For example,
            ' a 1 Apr start gives 30 Jun.
            Dim dtOrginalEndDate As Date = DateAdd("d", -1, dtQuaterStart.Value)
            dtQuaterEnd.Value = DateAdd("m", 3, dtOrginalEndDate)
            ' Returns False after the correction, so the user must press Add again.
            Return False
        End If

        Return True

    End Function

    Private Sub GetNewFiscalYear()

        ' With an empty grid the text box keeps its value.
        If dgFiscalYear.Rows.Count > 0 Then
            Dim dgrGrid As DataGridViewRow
            dgrGrid = dgFiscalYear.Rows(dgFiscalYear.Rows.Count - 1)
            txtFiscalYear.Text = dgrGrid.Cells(0).Value
            dgrGrid = Nothing
        End If

    End Sub

    Private Sub tabPeriod_Selected(ByVal sender As Object, ByVal e As System.Windows.Forms.TabControlEventArgs) Handles tabPeriod.Selected

        Select Case Me.tabPeriod.SelectedIndex
            ' The Summary tab discards the open year and all state flags.
            Case 0
                Me.pclsPeriod.gf_IntializeForm(Me)
                Me.pclsPeriod.gf_ClearForm(Me)
                Me.DeleteDirty = 0
                mblnDirty = clsData.Modified.Clean
                sFiscalYear = ""
            Case 1
                GetNewFiscalYear()
                ' Loads the year just put into the text box by GetNewFiscalYear.
                Me.pclsPeriod.gf_RetrieveRecord(Me, Me.txtFiscalYear.Text)
                mblnDirty = clsData.Modified.Clean
        End Select
    End Sub

    Private Sub tabpDetails_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles tabpDetails.Leave

        ' When Close is pressed it prompts itself, so leaving the tab does not ask again.
        If Not Me.CloseToolStripButton.Pressed Then

            If clsData.gf_CloseForm(mblnDirty) = Windows.Forms.DialogResult.Yes Then
                ToolBar_Click(Me.SaveToolStripButton, e)
            End If
            ' Reset whatever the answer, so a declined save is not offered again.
            mblnDirty = clsData.Modified.Clean
        End If

    End Sub

End Class
