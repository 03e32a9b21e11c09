' Entry form for under/over provision taxation records, with a summary tab (index 0) holding a
' grid and an entry tab for one record. All data work is done by the
' pclsUnderOverProvisionTaxation helper, and every handler passes it Me. The form keeps the record
' id and period picked from the grid, a dirty flag for unsaved edits, and an initialize flag that
' stops period retrieval while controls are being filled. Toolbar buttons and tab switches save or
' delete, then clear the form and reset this state.
#Region "Imports"
Imports VB = Microsoft.VisualBasic
#End Region

Public Class Trx_UnderOverProvisionTaxation

#Region "Class Variables"
    Private sFYear As String
    Private sFPeriod As String
    ''' <summary>
    ''' Id of the record being edited; 0 marks a new entry and is set by New and by the summary
    ''' reset.
    ''' </summary>
    Private TransID As Integer

    Private pclsUnderOverProvisionTaxation As New clsUnderOverProvisionTaxation
    ''' <summary>
    ''' Set to Dirty by any watched edit and back to Clean after load, save, delete or clear;
    ''' gf_CloseForm reads it to decide whether to prompt.
    ''' </summary>
    Private mblnDirty As clsData.Modified
    Private DeleteDirty As Integer
    ''' <summary>
    ''' Read by DataTextChanged so that filling the combos in code does not retrieve records.
    ''' </summary>
    Private mblnInitialize As clsData.FormInitialize

#End Region

#Region "Form Event"

    ''' <summary>
    ''' Max lengths are set before the form is initialized, and both run with the guard on.
    ''' </summary>
    Private Sub Trx_UnderOverProvisionTaxation_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Form Initialize Start
        mblnInitialize = clsData.FormInitialize.InitializeStart
        mblnInitialize = clsData.FormInitialize.InitializeStart

        pclsUnderOverProvisionTaxation.gf_SetMaxlength(Me, "Trx_UnderOverProvision", Nothing)
        pclsUnderOverProvisionTaxation.gf_IntializeForm(Me)

        'Form Initialize End
        mblnInitialize = clsData.FormInitialize.InitializeEnd

        ' Reset last, because filling the controls raises DataTextChanged, which marks the form
        ' Dirty.
        mblnDirty = clsData.Modified.Clean  'indicate that data is not dirty

    End Sub

    Private Sub DataTextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtAmount.TextChanged _
                                                                                                , cmbPeriod.SelectedIndexChanged _
                                                                                                , cmbYear.SelectedIndexChanged _
                                                                                                , txtRemarks.TextChanged


        If mblnInitialize <> clsData.FormInitialize.InitializeStart Then
            ' Only a period change reloads data, passing "" where entering the tab passes
            ' "NextPeriod".
            If sender.Equals(cmbPeriod) Then
                pclsUnderOverProvisionTaxation.gf_RetrieveRecordPeriodChanged(Me, cmbYear.SelectedValue, cmbPeriod.SelectedValue, "")
            End If
        End If

        ' Set even during initialization, so each caller resets it to Clean afterwards.
        mblnDirty = clsData.Modified.Dirty

    End Sub

    Private Sub dgUnderOverProvision_CellDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgUnderOverProvision.CellDoubleClick
        If dgUnderOverProvision.RowCount <= 0 Then Exit Sub

        ' Column 0 holds the record id and column 3 its period.
        TransID = dgUnderOverProvision.CurrentRow.Cells(0).Value
        sFPeriod = dgUnderOverProvision.CurrentRow.Cells(3).Value

        ' Switching tabs first runs the Selected handler's own retrieval, so the chosen row is
        ' loaded after it and wins.
        tabUnderOverProvision.SelectTab("tabpNewUnderOverProvision")
        pclsUnderOverProvisionTaxation.gf_RetrieveRecord(Me, TransID, sFPeriod)
        mblnDirty = clsData.Modified.Clean
    End Sub

    Private Sub ToolBar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles NewToolStripButton.Click _
                                                                                            , SaveToolStripButton.Click _
                                                                                            , DeleteToolStripButton.Click _
                                                                                            , CloseToolStripButton.Click

        ' Dispatch uses control names, so these strings must match the toolbar button names.
        Select Case sender.name
            Case "SaveToolStripButton"
                ' Save is ignored on the summary tab.
                If tabUnderOverProvision.SelectedIndex = 0 Then
                    Exit Sub
                End If
                If SaveToolStripButton.Enabled = False Then
                    Exit Sub
                End If
                ' After a valid save the form is reset and the summary shown; a failed validation
                ' leaves the form Dirty.
                If pclsUnderOverProvisionTaxation.gf_Validate(Me) = True Then
                    pclsUnderOverProvisionTaxation.gf_SaveRecord(Me, TransID)
                    pclsUnderOverProvisionTaxation.gf_IntializeForm(Me)
                    pclsUnderOverProvisionTaxation.gf_ClearForm(Me)
                    mblnDirty = clsData.Modified.Clean   'indicate that data is not dirty
                    tabUnderOverProvision.SelectTab("tabpSummary")
                End If
            Case "NewToolStripButton"
                TransID = "0"
                sFYear = ""
                sFPeriod = ""

                pclsUnderOverProvisionTaxation.gf_ClearForm(Me)
                tabUnderOverProvision.SelectTab("tabpNewUnderOverProvision")
                mblnDirty = clsData.Modified.Clean  'indicate that data is not dirty
            Case "DeleteToolStripButton"
                If tabUnderOverProvision.SelectedIndex = 0 Then
                    Exit Sub
                End If

                ' The id to delete is looked up from the selected period, not taken from the grid
                ' row.
                TransID = pclsUnderOverProvisionTaxation.gf_CheckTransID(Me, cmbPeriod.SelectedValue)
                ' A result of 0 means no record exists for that period, so nothing is deleted.
                If TransID = "0" Then
                    clsData.gf_CheckInfo(clsData.Modified.Dirty)
                    Exit Sub
                End If

                If clsData.gf_DeleteInfo(clsData.Modified.Dirty, False) = DialogResult.Yes Then
                    pclsUnderOverProvisionTaxation.gf_DeleteRecord(Me, TransID, cmbPeriod.SelectedValue)
                    pclsUnderOverProvisionTaxation.gf_IntializeForm(Me)
                    pclsUnderOverProvisionTaxation.gf_ClearForm(Me)
                    mblnDirty = clsData.Modified.Clean   'indicate that data is not dirty
                    tabUnderOverProvision.SelectTab("tabpSummary")
                End If
            Case "CloseToolStripButton"
                ' On Yes, saving runs through the Save branch; if the form is still Dirty, the
                ' form stays open, otherwise the Close branch runs again.
                If clsData.gf_CloseForm(Me, mblnDirty) = DialogResult.Yes Then
                    ToolBar_Click(SaveToolStripButton, e)
                    If mblnDirty <> clsData.Modified.Clean Then
                        Exit Sub
                    End If
                    ToolBar_Click(CloseToolStripButton, e)
                End If
        End Select

    End Sub

    Private Sub tabUnderOverProvision_Selected(ByVal sender As Object, ByVal e As System.Windows.Forms.TabControlEventArgs) Handles tabUnderOverProvision.Selected

        ' Guard is on while the tabs reset controls, so their change events do not retrieve
        ' records.
        mblnInitialize = clsData.FormInitialize.InitializeStart

        Select Case tabUnderOverProvision.SelectedIndex
            Case 0
                'on selected of Summary. Check clsData.Modified of "new under/over provision" tab if its dirty prompt to save and so on
                If clsData.gf_CloseForm(mblnDirty) = DialogResult.Yes Then
                    If SaveToolStripButton.Enabled AndAlso pclsUnderOverProvisionTaxation.gf_Validate(Me) Then
                        pclsUnderOverProvisionTaxation.gf_SaveRecord(Me, TransID)
                    End If
                End If
                pclsUnderOverProvisionTaxation.gf_IntializeForm(Me)
                pclsUnderOverProvisionTaxation.gf_ClearForm(Me)
                mblnDirty = clsData.Modified.Clean   'indicate that data is not dirty
                TransID = "0"
                sFYear = ""
                sFPeriod = ""
            Case 1
                ' Entering the entry tab loads data for the current year and period.
                pclsUnderOverProvisionTaxation.gf_RetrieveRecordPeriodChanged(Me, cmbYear.SelectedValue, cmbPeriod.SelectedValue, "NextPeriod")
                mblnDirty = clsData.Modified.Clean   'indicate that data is not dirty
        End Select

        mblnInitialize = clsData.FormInitialize.InitializeEnd
    End Sub

    ''' <summary>
    ''' Unless Close is pressed, leaving prompts and saves through Save, then clears the flag so the
    ''' later Selected handler does not prompt again.
    ''' </summary>
    Private Sub tabpNewUnderOverProvision_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles tabpNewUnderOverProvision.Leave
        If CloseToolStripButton.Pressed = False Then
            If clsData.gf_CloseForm(mblnDirty) = DialogResult.Yes Then
                ToolBar_Click(SaveToolStripButton, e)
            End If
            mblnDirty = clsData.Modified.Clean   'indicate that data is not dirty
        End If
    End Sub

#End Region

End Class
