' This Windows form edits transfer records between sub-categories and hands all loading,
' validating, saving and deleting to a clsTransfer helper that takes the form itself. A grid row
' double-click loads a record into the tabpTransfer page by its ID, and the toolbar saves, clears,
' deletes or closes that record. The ID of the current record, a dirty flag and an initialize flag
' are shared by every handler. While the initialize flag is InitializeStart, edits to the key
' fields do not trigger a re-retrieve.
Imports FMergeControl
Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.ControlChars

Public Class M_Transfer
    Private pclsTransfer As New clsTransfer
    ''' <summary>
    ''' Holds the ID of the record being edited. It is set from the grid and reset to an empty
    ''' string for a new entry or on tab 0.
    ''' </summary>
    Private sTransferID As String
    ''' <summary>
    ''' Becomes Dirty on any data-control change and Clean after a load, save, delete or clear. The
    ''' close path decides whether to prompt from it.
    ''' </summary>
    Private mblnDirty As clsData.Modified
    ''' <summary>
    ''' While this is InitializeStart, DataTextChanged skips the clear-and-retrieve step for key
    ''' fields.
    ''' </summary>
    Private mblnInitialize As clsData.FormInitialize
    Private DeleteDirty As Integer

    Private Sub Trx_Transfer_Load(ByVal sender As System.Object, _
                ByVal e As System.EventArgs) Handles MyBase.Load

        ' Setting InitializeStart first stops change events raised by gf_SetMaxlength and
        ' gf_IntializeForm from triggering a retrieve.
        mblnInitialize = clsData.FormInitialize.InitializeStart
        mblnInitialize = clsData.FormInitialize.InitializeStart
        pclsTransfer.gf_SetMaxlength(Me, "M_QualifyingAndNon_Details", Nothing)
        pclsTransfer.gf_IntializeForm(Me)
        mblnInitialize = clsData.FormInitialize.InitializeEnd
        ' The population above raised change events that marked the form Dirty, so it is reset
        ' here.
        mblnDirty = clsData.Modified.Clean


    End Sub

    ''' <summary>
    ''' Dispatches on the sender's name. The Close branch also calls this handler directly to reuse
    ''' the Save branch.
    ''' </summary>
    Private Sub ToolBar_Click(ByVal sender As Object, _
                ByVal e As System.EventArgs) Handles NewToolStripButton.Click, _
                SaveToolStripButton.Click, DeleteToolStripButton.Click, _
                CloseToolStripButton.Click

        Select Case sender.name

            Case "SaveToolStripButton"

                ' Saving needs a from sub-category, a tab other than index 0 and an enabled Save
                ' button.
                If cmbFrSubCat.SelectedValue Is Nothing Then Exit Sub

                If tabTransfer.SelectedIndex = 0 Then
                    Exit Sub
                End If

                If Not SaveToolStripButton.Enabled Then Exit Sub


                ' gf_CheckTransID runs with the period and remarks before gf_SaveRecord gets
                ' sTransferID. Afterwards the form is reset and switched to the summary tab.
                If pclsTransfer.gf_Validate(Me) = True Then
                    pclsTransfer.gf_CheckTransID(Me, cmbPeriod.SelectedValue, txtRemarks.Text, _
                               sTransferID)

                    pclsTransfer.gf_SaveRecord(Me, sTransferID)
                    pclsTransfer.gf_IntializeForm(Me)
                    pclsTransfer.gf_ClearForm(Me)
                    mblnDirty = clsData.Modified.Clean
                    tabTransfer.SelectTab("tabpSummary")


                End If


            Case "NewToolStripButton"
                If cmbFrSubCat.SelectedValue Is Nothing Then Exit Sub
                sTransferID = ""
                pclsTransfer.gf_ClearForm(Me)
                tabTransfer.SelectTab("tabpTransfer")
                mblnDirty = clsData.Modified.Clean



            Case "DeleteToolStripButton"


                If cmbFrSubCat.SelectedValue Is Nothing Then Exit Sub
                If tabTransfer.SelectedIndex = 0 Then
                    Exit Sub
                End If

                ' When gf_CheckTransID converts to zero, gf_CheckInfo is shown and nothing is
                ' deleted.
                If CInt(pclsTransfer.gf_CheckTransID(Me, cmbPeriod.SelectedValue, txtRemarks.Text, _
                             sTransferID)) = 0 Then
                    clsData.gf_CheckInfo(clsData.Modified.Dirty)
                    Exit Sub
                End If

                ' Only a Yes from the confirmation dialog deletes the record and resets the form.
                If clsData.gf_DeleteInfo(clsData.Modified.Dirty, False) = DialogResult.Yes Then
                    pclsTransfer.gf_DeleteRecord(sTransferID)

                    pclsTransfer.gf_IntializeForm(Me)
                    pclsTransfer.gf_ClearForm(Me)
                    mblnDirty = clsData.Modified.Clean
                    tabTransfer.SelectTab("tabpSummary")
                End If


            Case "CloseToolStripButton"
                ' On Yes, the Save branch runs first. If validation failed and the flag is still
                ' Dirty, closing stops. Otherwise this handler runs again and gf_CloseForm now
                ' sees Clean, for example Dirty → Yes → save succeeds → Clean → second call.
                If clsData.gf_CloseForm(Me, mblnDirty) = DialogResult.Yes Then
                    ToolBar_Click(SaveToolStripButton, e)
                    If mblnDirty <> clsData.Modified.Clean Then Exit Sub
                    ToolBar_Click(CloseToolStripButton, e)
                End If


        End Select

    End Sub

    ''' <summary>
    ''' Every data control funnels here and always marks the form Dirty, even during initialization,
    ''' so callers reset the flag afterwards. Only the two sub-category combos, the period and the
    ''' remarks clear errors and reload through gf_NewRetrieveRecord, and only outside
    ''' initialization.
    ''' </summary>
    Private Sub DataTextChanged(ByVal sender As Object, _
                            ByVal e As System.EventArgs) _
                            Handles cmbFrSubCat.SelectedIndexChanged, _
                            cmbToSubCat.SelectedIndexChanged, cmbPeriod.SelectedIndexChanged, _
                            txtRemarks.TextChanged, cmbYear.SelectedIndexChanged, _
                            txtAmountDepreciation2.TextChanged, txtAmountDepreciation1.TextChanged, _
                            cmbToDepreciation2.SelectedIndexChanged, cmbFromDepreciation2.SelectedIndexChanged, _
                            cmbToDepreciation1.SelectedIndexChanged, cmbFromDepreciation1.SelectedIndexChanged, _
                            txtAmountAtCost2.TextChanged, txtAmountAtCost1.TextChanged, _
                            cmbToAtCost2.SelectedIndexChanged, cmbFromAtCost2.SelectedIndexChanged, _
                            cmbToAtCost1.SelectedIndexChanged, cmbFromAtCost1.SelectedIndexChanged

        If mblnInitialize <> clsData.FormInitialize.InitializeStart Then
            If sender.Equals(cmbFrSubCat) Or sender.Equals(cmbToSubCat) Or _
                sender.Equals(cmbPeriod) Or sender.Equals(txtRemarks) Then
                mdiMain.ErrorProvider.Clear()
                pclsTransfer.gf_NewRetrieveRecord(Me)

            End If
        End If
        mblnDirty = clsData.Modified.Dirty

    End Sub

    Private Sub dgTransfer_DoubleClick(ByVal sender As Object, _
                ByVal e As System.EventArgs) Handles dgTransfer.DoubleClick

        ' An empty grid has no current row to read. The ID comes from the first cell of the
        ' current row.
        If dgTransfer.RowCount <= 0 Then Exit Sub
        sTransferID = dgTransfer.CurrentRow.Cells(0).Value
        tabTransfer.SelectTab("tabpTransfer")

        ' Filling the controls raises DataTextChanged, which sets Dirty, so Clean is restored
        ' afterwards.
        pclsTransfer.gf_RetrieveRecord(Me, sTransferID)
        DeleteDirty = 1
        mblnDirty = clsData.Modified.Clean

    End Sub

    Private Sub tabTransfer_Selected(ByVal sender As Object, _
                ByVal e As System.Windows.Forms.TabControlEventArgs) Handles tabTransfer.Selected
        ' Guards the tab switch so that clearing or retrieving does not cascade through
        ' DataTextChanged.
        mblnInitialize = clsData.FormInitialize.InitializeStart

        Select Case tabTransfer.SelectedIndex

            ' Tab 0 fully resets the form and forgets the current ID.
            Case 0
                pclsTransfer.gf_IntializeForm(Me)
                pclsTransfer.gf_ClearForm(Me)
                DeleteDirty = 0
                mblnDirty = clsData.Modified.Clean
                sTransferID = ""

            ' Tab 1 reloads from the current selections and starts Clean.
            Case 1
                pclsTransfer.gf_NewRetrieveRecord(Me)
                mblnDirty = clsData.Modified.Clean

        End Select

        mblnInitialize = clsData.FormInitialize.InitializeEnd

    End Sub

    Private Sub tabpTransfer_Leave(ByVal sender As Object, _
                ByVal e As System.EventArgs) Handles tabpTransfer.Leave
        ' When Close is pressed, the Close branch already prompts, so this prompt is skipped.
        ' Otherwise the form becomes Clean whatever the answer or save outcome.
        If CloseToolStripButton.Pressed Then
        Else
            If clsData.gf_CloseForm(mblnDirty) = DialogResult.Yes Then
                ToolBar_Click(SaveToolStripButton, e)
            End If
            mblnDirty = clsData.Modified.Clean
        End If
    End Sub

    Private Sub txtAmountAtCost1_Validating(ByVal sender As Object, _
            ByVal e As System.ComponentModel.CancelEventArgs) _
            Handles txtAmountAtCost1.Validating, txtAmountAtCost2.Validating, _
                     txtAmountDepreciation1.Validating

        ' Runs whole-form validation; e.Cancel is not set, so focus leaves the box either way.
        pclsTransfer.gf_Validate(Me)

    End Sub


    Private Sub btnDescEdit_Click(ByVal sender As System.Object, _
            ByVal e As System.EventArgs) Handles btnDescEdit.Click

        Dim ufrmDescEdit As Trx_DescriptionUpdate

        ' In each branch the second constructor call overwrites the first, so the dialog shown is
        ' the one built with cmbToSubCat's value.
        If sender.Equals(btnDescEdit) Then

            If txtRemarks.Text = "" Then Exit Sub

            If txtRemarks.Text = "" Then
                ufrmDescEdit = New Trx_DescriptionUpdate _
                    (Me.lblRemarks.Text, Me.txtRemarks.Text, Me.Name.ToString, _
                     Me.txtRemarks.Tag, Me.cmbFrSubCat.SelectedValue, Me.cmbFrSubCat.SelectedValue)

                ufrmDescEdit = New Trx_DescriptionUpdate _
                    (Me.lblRemarks.Text, Me.txtRemarks.Text, Me.Name.ToString, _
                    Me.txtRemarks.Tag, Me.cmbToSubCat.SelectedValue, Me.cmbToSubCat.SelectedValue)
            Else
                ufrmDescEdit = New Trx_DescriptionUpdate _
                    (Me.lblRemarks.Text, Me.txtRemarks.Text, Me.Name.ToString, _
                    Me.txtRemarks.Tag, Me.cmbFrSubCat.SelectedValue, Me.cmbFrSubCat.SelectedValue)

                ufrmDescEdit = New Trx_DescriptionUpdate _
                    (Me.lblRemarks.Text, Me.txtRemarks.Text, Me.Name.ToString, _
                    Me.txtRemarks.Tag, Me.cmbToSubCat.SelectedValue, Me.cmbToSubCat.SelectedValue)

            End If

        End If

        ' Modal. Writing NewDesc into txtRemarks raises TextChanged, which re-retrieves through
        ' DataTextChanged and marks the form Dirty.
        ufrmDescEdit.ShowDialog()

        If sender.Equals(btnDescEdit) Then
            Me.txtRemarks.Text = ufrmDescEdit.NewDesc
        End If
        ' Disposed only after NewDesc has been read.
        ufrmDescEdit.Dispose()

    End Sub

End Class
