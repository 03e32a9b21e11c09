' Runs a data-entry form for capital allowance records. A summary tab lists records, either all of
' them or filtered by category and header, and a details tab edits one record for each period.
' Most reading and writing goes through the clsCapitalAllowanceDetail instance, which is handed
' the whole form. The record keys are kept in sTrxID, sItemNo and sHeader; when one of them is
' empty, the helper's FTrxID, FItemNo or FsHead is used instead. Code that fills controls sets
' mblnInitialize to InitializeStart so that DataTextChanged skips its reloads, then sets mblnDirty
' back to Clean, because those change events still mark the form dirty.
#Region " Imports "
Imports FMerge.Utilities.clsExtended
#End Region

Public Class Trx_CapitalAllowanceDetail
#Region " Private Variables "
    ''' <summary>
    ''' Shared and set outside this class. When both gSubCategory and gPeriod are non-empty, Load
    ''' opens the matching record at once, and dgCapitalAllowance_DoubleClick clears both
    ''' afterwards.
    ''' </summary>
    Public Shared gSubCategory As String
    Public Shared gPeriod As String
    Private pclsCapitalAllowanceDetail As New clsCapitalAllowanceDetails
    ''' <summary>
    ''' Record keys taken from the summary grid. An empty string means the helper's FTrxID or
    ''' FItemNo is used in their place.
    ''' </summary>
    Private sTrxID As String
    Private sItemNo As String
    Private sFPeriod As String
    ''' <summary>
    ''' Period picked in the details grid. RetrieveFormData passes it as the period for the Detail
    ''' lookup.
    ''' </summary>
    Private sSelPeriod As String
    ''' <summary>
    ''' Filled by the PrevTrxID lookup and passed to save and to the delete check. They are cleared
    ''' with the other keys on New and on the summary tab.
    ''' </summary>
    Private sPrevYearTrxID As String
    Private sPrevYearItemNo As String
    Private sHeader As String
    Private mblnDirty As Modified
    ''' <summary>
    ''' While this is InitializeStart, DataTextChanged stops after the steps it always runs, so
    ''' filling controls from code does not trigger reloads.
    ''' </summary>
    Private mblnInitialize As FormInitialize
    Private RetStatus As String
    ''' <summary>
    ''' Set to 1 once a record has been opened on the details tab and back to 0 on the summary tab.
    ''' </summary>
    Private DeleteDirty As Integer
    Private sSubCategoryId As String
#End Region

#Region " Event Procedure "
    Private Sub Trx_CapitalAllowanceDetail_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        mblnInitialize = FormInitialize.InitializeStart
        ' WHERE 1=2 matches no rows, so the query gives gf_SetMaxlength only the column layout of
        ' the main and detail tables.
        Dim strSelectStmt As String = "Select * FROM Trx_CapitalAllowance_Main, Trx_CapitalAllowance_Detail WHERE 1=2 "
        mblnInitialize = FormInitialize.InitializeStart
        pclsCapitalAllowanceDetail.gf_SetMaxlength(Me, " ", strSelectStmt)
        pclsCapitalAllowanceDetail.gf_IntializeForm(Me, False)
        ' Ending initialization and then setting the flag to Clean drops the dirty state that the
        ' setup's change events produced.
        mblnInitialize = FormInitialize.InitializeEnd
        'FM 4.0 : Add on document control
        'changes from "No to "0"
        mblnDirty = Modified.Clean
        If Not gSubCategory Is Nothing Then
            ' VB treats a Nothing string as equal to "", so a missing gPeriod also skips the jump.
            ' Otherwise the summary loads in all-records mode and the double-click handler is
            ' called directly to find the row for gSubCategory.
            If gSubCategory <> "" And gPeriod <> "" Then
                pclsCapitalAllowanceDetail.SummarySelectTab(Me, True)
                dgCapitalAllowance_DoubleClick(Nothing, Nothing)
            End If
        End If
        ' If the value changes, this raises chkAll_CheckedChanged, which reloads the summary with
        ' or without the filters.
        chkAll.Checked = gAllCapitalAllow
    End Sub
    Private Sub ToolBar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NewToolStripButton.Click, SaveToolStripButton.Click, DeleteToolStripButton.Click, CloseToolStripButton.Click
        Dim iRowCount As Integer
        ' The button is identified by its control name through late binding, so each case depends
        ' on the button keeping that exact name.
        Select Case sender.name
            Case "SaveToolStripButton"
                If cmbMainCat.SelectedValue Is Nothing Then Exit Sub
                If cmbSubCat.SelectedValue Is Nothing Then Exit Sub
                ' Saving needs both categories chosen, the details tab active and the Save button
                ' enabled.
                If tabCapitalAllowance.SelectedIndex = 0 Then Exit Sub

                If Not SaveToolStripButton.Enabled Then
                    Exit Sub
                End If

                If pclsCapitalAllowanceDetail.gf_Validate(Me) = True Then
                    ' Empty keys fall back to the helper's FTrxID and FItemNo. The previous-year
                    ' keys are passed as they stand.
                    pclsCapitalAllowanceDetail.gf_SaveRecord(Me, IIf(sTrxID = "", pclsCapitalAllowanceDetail.FTrxID, sTrxID), _
                    IIf(sItemNo = "", pclsCapitalAllowanceDetail.FItemNo, sItemNo), sPrevYearTrxID, sPrevYearItemNo, _
                    RetStatus)
                    ' After a successful save the form is reset under InitializeStart and the
                    ' summary tab is chosen. Because Save only runs off that tab, this always
                    ' fires tabCapitalAllowance_Selected, which clears the keys.
                    mblnInitialize = FormInitialize.InitializeStart
                    pclsCapitalAllowanceDetail.gf_IntializeForm(Me, False)
                    pclsCapitalAllowanceDetail.gf_ClearForm(Me)
                    mblnInitialize = FormInitialize.InitializeEnd
                    mblnDirty = Modified.Clean
                    tabCapitalAllowance.SelectTab("tabpSummary")
                    tabCADetails.SelectTab("tabpCASummary")
                Else
                Exit Sub
                End If
            Case "NewToolStripButton" '///To set all the controls in Capital Allowance Data Entry - Details tab page to default
                ' The keys are emptied before the category checks, so they are cleared even when
                ' New exits early.
                sItemNo = ""
                sTrxID = ""
                sSelPeriod = ""
                sFPeriod = ""
                sHeader = ""
                sPrevYearTrxID = ""
                sPrevYearItemNo = ""
                If cmbMainCat.SelectedValue Is Nothing Then Exit Sub
                If cmbSubCat.SelectedValue Is Nothing Then Exit Sub
                mblnInitialize = FormInitialize.InitializeStart
                pclsCapitalAllowanceDetail.gf_ClearForm(Me)
                pclsCapitalAllowanceDetail.gf_IntializeForm(Me, False)
                mblnInitialize = FormInitialize.InitializeEnd
                ' Moving here from the summary fires tabCapitalAllowance_Selected, which loads
                ' data through RetrieveFormData with the just-cleared keys, so the helper's
                ' fallback values are used.
                tabCapitalAllowance.SelectTab("tabpNewCA")
                tabCADetails.SelectTab("tabpCADetails")
                mblnDirty = Modified.Clean
            Case "DeleteToolStripButton"
                If cmbMainCat.SelectedValue Is Nothing Then Exit Sub
                If cmbSubCat.SelectedValue Is Nothing Then Exit Sub
                '///To Check that the Trx_CapitalAllowance(Detail) Table is zero
                If pclsCapitalAllowanceDetail.getCapitalAllowanceRecNo(Me, IIf(sTrxID = "", pclsCapitalAllowanceDetail.FTrxID, sTrxID), _
                     sPrevYearTrxID) = True Then
                    ' When getCapitalAllowanceRecNo returns True, deletion is refused with the
                    ' AutoGenPeriod message. This happens before the tab check.
                    gclsError.gf_ErrorHandler("AutoGenPeriod", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, True)
                    Exit Sub
                End If
                If tabCapitalAllowance.SelectedIndex = 0 Then Exit Sub
                ' gf_CheckRow counts rows for the chosen period. With zero rows, gf_CheckInfo
                ' reports it and nothing is deleted.
                iRowCount = pclsCapitalAllowanceDetail.gf_CheckRow(Me, cmbPeriod.SelectedValue)
                If iRowCount = 0 Then
                    gf_CheckInfo(Modified.Dirty)
                    Exit Sub
                Else
                    If gf_DeleteInfo(Modified.Dirty, False) = Windows.Forms.DialogResult.Yes Then
                        ' After confirmation the chosen period's record is deleted. Then the sub
                        ' grid, the Detail data, the previous-year keys and the next period are
                        ' reloaded, in the same order RetrieveFormData uses, before the inputs are
                        ' cleared.
                        pclsCapitalAllowanceDetail.gf_DeleteRecord(IIf(sTrxID = "", pclsCapitalAllowanceDetail.FTrxID, sTrxID), _
                        cmbPeriod.SelectedValue)
                        pclsCapitalAllowanceDetail.NewSelectSubDatagrid_20_12_2006(Me)
                        pclsCapitalAllowanceDetail.gf_RetrieveRecord(Me, "FormData", IIf(sTrxID = "", pclsCapitalAllowanceDetail.FTrxID, _
                        sTrxID), IIf(sItemNo = "", pclsCapitalAllowanceDetail.FItemNo, sItemNo), "", "Detail", "", sHeader, "")
                        pclsCapitalAllowanceDetail.gf_RetrieveRecord(Me, "PrevTrxID", sPrevYearTrxID, sPrevYearItemNo, "", "", "", "", "")
                        pclsCapitalAllowanceDetail.gf_RetrieveRecord(Me, "NextPeriod", "", "", "", "", "", "", "")
                        tabCADetails.SelectTab("tabpCASummary")
                        pclsCapitalAllowanceDetail.gf_ClearForm(Me)
                        mblnDirty = Modified.Clean
                    End If
                End If
            Case "CloseToolStripButton"
                If gf_CloseForm(Me, mblnDirty) = Windows.Forms.DialogResult.Yes Then
                    ' On Yes the form saves first. If validation fails the flag stays dirty and
                    ' closing stops; otherwise the Close case runs again, so gf_CloseForm now sees
                    ' a clean form.
                    Call ToolBar_Click(SaveToolStripButton, e)
                    If mblnDirty <> Modified.Clean Then Exit Sub
                    Call ToolBar_Click(CloseToolStripButton, e)
                End If
                Exit Sub
        End Select
    End Sub
    Private Sub DataTextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbMainCat.SelectedIndexChanged, cmbPeriod.SelectedIndexChanged, _
    cmbHeader.SelectedIndexChanged, cmbHeader.TextChanged, cmbDescription.TextChanged, cmbSubCat.SelectedIndexChanged, _
    cmbDescription.SelectedIndexChanged, txtQualAdditions.TextChanged, txtResiAdditions.TextChanged, cmbClassID.SelectedIndexChanged, cboMCat.SelectedIndexChanged, _
    cboSCat.SelectedIndexChanged, cboHeader.SelectedIndexChanged, cmbYear.SelectedIndexChanged, txtQualiHistoricalAdj.TextChanged, txtResiHistoricalAdj.TextChanged, _
    txtAA.TextChanged, txtIA.TextChanged, txtQualDisposal.TextChanged, txtResiDisposal.TextChanged

        ' Every change clears the error markers and marks the form dirty, even during
        ' initialization.
        mdiMain.ErrorProvider.Clear()

        mblnDirty = Modified.Dirty
        ' The sub-category list is refreshed before the initialization check, so it follows the
        ' main category even while code fills the form.
        If sender.Equals(cmbMainCat) Then pclsCapitalAllowanceDetail.gf_RetrieveRecord(Me, "SubCategory", "", "", "", "", "", "", "")

        'refer to help file, topic "If users modified the check box "Basis Period"
        gclsHistoricalAdjPeriod.gf_CheckHisAdjDataLock(Me, "CADDataLock", cmbPeriod.Text)

        If mblnInitialize = FormInitialize.InitializeStart Then Exit Sub

        If sender.Equals(cmbDescription) Or _
            sender.Equals(cmbHeader) Or _
            sender.Equals(cmbMainCat) Or _
            sender.Equals(cmbSubCat) _
            Then

            ' A change of description, header or either category reloads the next period and the
            ' sub grid, then the SubDetail data for the period shown in cmbPeriod.
            pclsCapitalAllowanceDetail.gf_RetrieveRecord(Me, "NextPeriod", "", "", "", "", "", "", "")
            pclsCapitalAllowanceDetail.NewSelectSubDatagrid_20_12_2006(Me)

            pclsCapitalAllowanceDetail.gf_RetrieveRecord(Me, "FormData", _
                                           IIf(sTrxID = "", pclsCapitalAllowanceDetail.FTrxID, sTrxID), _
                                           IIf(sItemNo = "", pclsCapitalAllowanceDetail.FItemNo, sItemNo), _
                                           "", _
                                           "SubDetail", _
                                           cmbPeriod.Text, _
                                           IIf(sHeader = "", pclsCapitalAllowanceDetail.FsHead, sHeader), _
                                           RetStatus)
        End If
        If sender.Equals(txtQualAdditions) Then
            ' Residual additions copy qualifying additions on each text change. Editing
            ' txtResiAdditions on its own does not copy back.
            txtResiAdditions.Text = txtQualAdditions.Text
        End If

        If sender.Equals(cmbPeriod) Then
            'check the change of Historical adjustment period
            If gTransactionYearType <> "YEAR" Then
                ' This historical adjustment check is skipped when gTransactionYearType is "YEAR".
                gclsHistoricalAdjPeriod.gf_CheckHistoricalAdjPeriod(Me, cmbPeriod.Text)
            End If
            ' The sub grid and the SubDetail data are then reloaded for the newly chosen period.
            pclsCapitalAllowanceDetail.NewSelectSubDatagrid_20_12_2006(Me)
            pclsCapitalAllowanceDetail.gf_RetrieveRecord(Me, "FormData", _
                                            IIf(sTrxID = "", pclsCapitalAllowanceDetail.FTrxID, sTrxID), _
                                            IIf(sItemNo = "", pclsCapitalAllowanceDetail.FItemNo, sItemNo), _
                                            "", _
                                            "SubDetail", _
                                            cmbPeriod.Text, _
                                            IIf(sHeader = "", pclsCapitalAllowanceDetail.FsHead, sHeader), _
                                            RetStatus)
        End If
        If sender.equals(cmbClassID) Then
            ' A class ID change loads form data by class ID alone, with empty record keys.
            pclsCapitalAllowanceDetail.gf_RetrieveRecord(Me, "FormData", "", "", cmbClassID.SelectedValue, _
                                       "ClassId", "", "", RetStatus)
        End If
        If sender.Equals(cboMCat) Then
            ' Quotes in the company and category IDs are doubled so they stay inside the SQL
            ' literals. Sub-categories with financing type FINTYPE3 are left out, and the rest are
            ' sorted by description.
            Dim dsSubcat As DataSet = gf_ExecuteDataset("Select SubCategoryID, Description From M_SubCategory Where CompanyID ='" & _
           Replace(gCompanyID, "'", "''") & "'" & " AND CategoryID='" & Replace(Convert.ToString(cboMCat.SelectedValue), "'", "''") & "'" & " AND " & _
            "TypeOfFinancingCode<>'FINTYPE3' ORDER BY Description")
            cboSCat.DropDownStyle = ComboBoxStyle.DropDownList
            cboSCat.DataSource = dsSubcat.Tables(0)
            ' Column 1, the description, is displayed, and column 0, the SubCategoryID, is the
            ' value.
            cboSCat.DisplayMember = dsSubcat.Tables(0).Columns.Item(1).ToString()
            cboSCat.ValueMember = dsSubcat.Tables(0).Columns.Item(0).ToString()
            cboSCat.Enabled = True
            ' The summary filters are not record data, so changing them resets the dirty flag.
            mblnDirty = Modified.Clean
        End If
        If sender.Equals(cboSCat) Then
            ' Choosing a sub-category or a header refilters the summary grid with all-records mode
            ' off.
            pclsCapitalAllowanceDetail.SummarySelectTab(Me, False)
            mblnDirty = Modified.Clean
        End If
        If sender.Equals(cboHeader) Then
            pclsCapitalAllowanceDetail.SummarySelectTab(Me, False)
            mblnDirty = Modified.Clean
        End If
    End Sub
    Private Sub dgCapitalAllowance_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgCapitalAllowance.DoubleClick
        ' With an empty grid, any jump requested by Load is dropped.
        If dgCapitalAllowance.RowCount <= 0 Then
            gSubCategory = ""
            gPeriod = ""
            Exit Sub
        End If
        ' When called from Load, the first row whose SubCategoryID equals gSubCategory supplies
        ' the keys. If no row matches, the keys keep their earlier values.
        If gSubCategory <> "" Then
            Dim Count As Integer
            'To get the Period that contains the selected Sub category
            For Count = 0 To dgCapitalAllowance.RowCount - 1
                If dgCapitalAllowance.Rows(Count).Cells("SubCategoryID").Value = gSubCategory Then
                    ' Cells 0, 4, 7 and 5 hold the transaction ID, period, item number and header.
                    sTrxID = dgCapitalAllowance.Rows(Count).Cells(0).Value
                    sFPeriod = dgCapitalAllowance.Rows(Count).Cells(4).Value
                    sItemNo = dgCapitalAllowance.Rows(Count).Cells(7).Value
                    sHeader = dgCapitalAllowance.Rows(Count).Cells(5).Value
                    Exit For
                End If
            Next Count
        Else
            'Else get by the Period and item selected in the datagrid view
            sTrxID = dgCapitalAllowance.CurrentRow.Cells(0).Value 'Trx_ID
            sFPeriod = dgCapitalAllowance.CurrentRow.Cells(4).Value 'Period
            sItemNo = dgCapitalAllowance.CurrentRow.Cells(7).Value 'Item No
            sHeader = dgCapitalAllowance.CurrentRow.Cells(5).Value ' Header
        End If

        ' The keys must be set before this switch, because moving to tabpNewCA fires
        ' tabCapitalAllowance_Selected, whose RetrieveFormData reads them.
        tabCapitalAllowance.SelectTab("tabpNewCA")
        tabCADetails.SelectTab("tabpCADetails")
        ' Initialization has ended by now, so a change of period raises DataTextChanged and
        ' reloads the SubDetail data for gPeriod while the keys are still set.
        If gSubCategory <> "" Then cmbPeriod.SelectedValue = gPeriod
        ' After this clearing, later lookups fall back to the helper's FTrxID, FItemNo and FsHead.
        gSubCategory = ""
        gPeriod = ""
        sTrxID = ""
        sFPeriod = ""
        sItemNo = ""
        sHeader = ""
        DeleteDirty = 1
        mblnDirty = Modified.Clean
    End Sub
    Private Sub dgCADetails_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgCADetails.DoubleClick
        Dim objException As Exception
        Try
            If dgCADetails.RowCount <= 0 Then Exit Sub
            'get the selected period
            sSelPeriod = dgCADetails.CurrentRow.Cells(2).Value
            pclsCapitalAllowanceDetail.gf_RetrieveRecord(Me, "FormData", _
                                        IIf(sTrxID = "", pclsCapitalAllowanceDetail.FTrxID, sTrxID), _
                                          IIf(sItemNo = "", pclsCapitalAllowanceDetail.FItemNo, sItemNo), _
                                          "", _
                                          "SubDetail", _
                                          sSelPeriod, _
                                          sHeader, _
                                          "")
            tabCADetails.SelectTab("tabpCADetails")
            mblnDirty = Modified.Clean
        Catch objException
            ' Any exception is reported through gclsError and is not passed on.
            gclsError.gf_ErrorHandler(objException, True)
        End Try
    End Sub
    Private Sub tabCapitalAllowance_Selected(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TabControlEventArgs) Handles tabCapitalAllowance.Selected
        ' The whole switch runs under InitializeStart, so controls changed while clearing or
        ' loading do not trigger the reloads in DataTextChanged.
        mblnInitialize = FormInitialize.InitializeStart
        Select Case tabCapitalAllowance.SelectedIndex
            ' On the summary tab, all keys are cleared, the inputs are reset and the all-records
            ' checkbox is restored from gAllCapitalAllow.
            Case 0
                sItemNo = ""
                sTrxID = ""
                sSelPeriod = ""
                sFPeriod = ""
                sHeader = ""
                sPrevYearTrxID = ""
                sPrevYearItemNo = ""
                pclsCapitalAllowanceDetail.gf_ClearForm(Me)
                pclsCapitalAllowanceDetail.gf_IntializeForm(Me, False)
                chkAll.Checked = gAllCapitalAllow
                DeleteDirty = 0
                mblnDirty = Modified.Clean
            Case 1
                ' On the details tab, data for the current keys, or for the helper's fallbacks, is
                ' loaded.
                RetrieveFormData()
                mblnDirty = Modified.Clean
        End Select
        mblnInitialize = FormInitialize.InitializeEnd
    End Sub
    Private Sub RetrieveFormData()
        Me.Cursor = Cursors.WaitCursor
        ' Loads in this order: the sub grid, the Detail data for sSelPeriod, the previous-year
        ' keys, the next period, the SubDetail data for the period now in cmbPeriod, and then the
        ' DataExits lookup.
        pclsCapitalAllowanceDetail.NewSelectSubDatagrid_20_12_2006(Me)
        pclsCapitalAllowanceDetail.gf_RetrieveRecord(Me, "FormData", _
                                                 IIf(sTrxID = "", pclsCapitalAllowanceDetail.FTrxID, sTrxID), _
                                                 IIf(sItemNo = "", pclsCapitalAllowanceDetail.FItemNo, sItemNo), _
                                                 "", _
                                                 "Detail", _
                                                 sSelPeriod, _
                                                 IIf(sHeader = "", pclsCapitalAllowanceDetail.FsHead, sHeader), _
                                                 "")
        pclsCapitalAllowanceDetail.gf_RetrieveRecord(Me, "PrevTrxID", sPrevYearTrxID, sPrevYearItemNo, "", "", "", "", "")
        pclsCapitalAllowanceDetail.gf_RetrieveRecord(Me, "NextPeriod", "", "", "", "", "", "", "")
        pclsCapitalAllowanceDetail.gf_RetrieveRecord(Me, "FormData", _
            IIf(sTrxID = "", pclsCapitalAllowanceDetail.FTrxID, sTrxID), _
            IIf(sItemNo = "", pclsCapitalAllowanceDetail.FItemNo, sItemNo), _
            "", _
            "SubDetail", _
            cmbPeriod.Text, _
            IIf(sHeader = "", pclsCapitalAllowanceDetail.FsHead, sHeader), _
            RetStatus)
        pclsCapitalAllowanceDetail.gf_RetrieveRecord(Me, "DataExits", _
            IIf(sTrxID = "", pclsCapitalAllowanceDetail.FTrxID, sTrxID), _
            IIf(sItemNo = "", pclsCapitalAllowanceDetail.FItemNo, sItemNo), _
            "", _
            "", _
            "", _
            "", _
            "")

        ' As in DataTextChanged, the historical adjustment check is skipped when the year type is
        ' "YEAR".
        If gTransactionYearType <> "YEAR" Then gclsHistoricalAdjPeriod.gf_CheckHistoricalAdjPeriod(Me, cmbPeriod.Text)
        tabCADetails.SelectTab("tabpCADetails")
        DeleteDirty = 1
        Me.Cursor = Cursors.Default
    End Sub
    Private Sub tabpNewCA_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles tabpNewCA.Leave
        ' When leaving through Close, the Close case does its own save prompt.
        If CloseToolStripButton.Pressed Then Exit Sub
        ' Otherwise the user is asked whether to save. The flag is reset to Clean whatever the
        ' answer, so leaving the tab drops the dirty state.
        If gf_CloseForm(mblnDirty) = Windows.Forms.DialogResult.Yes Then
            ToolBar_Click(SaveToolStripButton, e)
        End If
        mblnDirty = Modified.Clean
    End Sub
    Private Sub btnEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDescEdit.Click, btnHeaderEdit.Click
        Dim frmDescUpdate As Trx_DescriptionUpdate
        Dim sOtherComboText As String
        ' The dialog gets the highlighted part of the combo if there is one, otherwise its full
        ' text, along with the combo's Tag, the sub-category and the other combo's selected value.
        If sender.Equals(btnHeaderEdit) Then
            If cmbHeader.Items.Count = 0 Then Exit Sub
            If cmbHeader.SelectedText = "" Then
                frmDescUpdate = New Trx_DescriptionUpdate( _
                                            lblHeader.Text, _
                                            cmbHeader.Text, _
                                            Me.Name.ToString, _
                                            cmbHeader.Tag, _
                                            cmbSubCat.SelectedValue, _
                                            cmbDescription.SelectedValue)
            Else
                frmDescUpdate = New Trx_DescriptionUpdate( _
                                            lblHeader.Text, _
                                            cmbHeader.SelectedText, _
                                            Me.Name.ToString, _
                                            cmbHeader.Tag, _
                                            cmbSubCat.SelectedValue, _
                                            cmbDescription.SelectedValue)
            End If
            ' The other combo's text is kept here and written back after gf_IntializeForm runs
            ' below.
            sOtherComboText = cmbDescription.Text
        End If
        If sender.Equals(btnDescEdit) Then
            If cmbDescription.Items.Count = 0 Then Exit Sub
            If cmbDescription.SelectedText = "" Then
                frmDescUpdate = New Trx_DescriptionUpdate( _
                                            lblDescription.Text, _
                                            cmbDescription.Text, _
                                            Me.Name.ToString, _
                                            cmbDescription.Tag, _
                                            cmbSubCat.SelectedValue, _
                                            cmbHeader.SelectedValue)
            Else
                frmDescUpdate = New Trx_DescriptionUpdate( _
                                            lblDescription.Text, _
                                            cmbDescription.SelectedText, _
                                            Me.Name.ToString, _
                                            cmbDescription.Tag, _
                                            cmbSubCat.SelectedValue, _
                                            cmbHeader.SelectedValue)
            End If
            sOtherComboText = cmbHeader.Text
        End If
        frmDescUpdate.ShowDialog()
        ' The form is reinitialized first; then the edited combo gets NewDesc and the other combo
        ' gets its saved text back.
        pclsCapitalAllowanceDetail.gf_IntializeForm(Me, True)
        If sender.Equals(btnHeaderEdit) Then
            cmbHeader.Text = frmDescUpdate.NewDesc
            cmbDescription.Text = sOtherComboText
        ElseIf sender.Equals(btnDescEdit) Then
            cmbDescription.Text = frmDescUpdate.NewDesc
            cmbHeader.Text = sOtherComboText
        End If
        ' NewDesc has already been read, so the dialog can be disposed here.
        frmDescUpdate.Dispose()
    End Sub
    Private Sub chkAll_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkAll.CheckedChanged
        ' When checked, every record is shown and the filter combos are disabled. When unchecked,
        ' the combos are enabled again and the summary is filtered.
        If chkAll.Checked = True Then
            cboMCat.Enabled = False
            cboSCat.Enabled = False
            cboHeader.Enabled = False
            pclsCapitalAllowanceDetail.SummarySelectTab(Me, True)
        Else
            cboMCat.Enabled = True
            cboSCat.Enabled = True
            cboHeader.Enabled = True
            pclsCapitalAllowanceDetail.SummarySelectTab(Me, False)
        End If
    End Sub
    Private Sub txtMovement_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtQualDisposal.Validated, txtQualAdditions.Validated, _
txtResiDisposal.Validated
        ' Any of the three fields that IsDBNumberNull reads as negative is set to "0". Resetting
        ' qualifying additions also resets residual additions through the copy in DataTextChanged,
        ' so -5 typed there becomes 0 in both boxes.
        If IsDBNumberNull(txtQualAdditions.Text) < 0 Then txtQualAdditions.Text = "0"
        If IsDBNumberNull(txtQualDisposal.Text) < 0 Then txtQualDisposal.Text = "0"
        If IsDBNumberNull(txtResiDisposal.Text) < 0 Then txtResiDisposal.Text = "0"
    End Sub
#End Region

End Class
