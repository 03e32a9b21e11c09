''' <summary>
''' A Windows Forms screen for viewing and editing finance lease repayment records on two tabs: a
''' summary grid at index 0 and a detail tab at index 1. Loading, validating, saving and deleting
''' are handed to a clsFinanceLeaseRepayment instance, which is given the form itself. Four private
''' key fields (transaction id, period, sub-category, type) are filled by a grid double-click,
''' cleared by New or by returning to the summary tab, and passed to Save and Delete. mblnDirty
''' tracks unsaved edits, while mblnInitialize stops combo change events from running cascading
''' lookups while controls are being filled. When all three shared fields are non-empty at load, the
''' matching record is opened straight away.
''' </summary>
Public Class Trx_RepaymentSettlement
    ''' <summary>
    ''' Set by a caller before the form loads; the load and double-click handlers read them, and the
    ''' double-click handler blanks gSubCategory and gPeriod after use.
    ''' </summary>
    Public Shared gSubCategory As String
    Public Shared gPeriod As String
    Public Shared gPaymentType As String

    '   Data Initialization
    Private pclsFinanceLeaseRepayment As New clsFinanceLeaseRepayment
    ''' <summary>
    ''' Set to Dirty by every edit handler and back to Clean after load, save, delete, New, record
    ''' selection and tab changes; gf_CloseForm receives it to decide whether to ask about saving.
    ''' </summary>
    Private mblnDirty As clsData.Modified
    Private sTrxID As String
    Private sFPeriod As String
    Private sSubCategory As String
    Private sFType As String
    Private DeleteDirty As Integer
    ''' <summary>
    ''' While this is InitializeStart, DataTextChanged still marks the form dirty but skips all
    ''' lookups.
    ''' </summary>
    Private mblnInitialize As clsData.FormInitialize

    Private Sub Trx_RepaymentSettlement_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Set before any setup so that change events raised while controls are filled run no
        ' lookups.
        mblnInitialize = clsData.FormInitialize.InitializeStart

        'Default Form control setting
        mblnInitialize = clsData.FormInitialize.InitializeStart
        'Set maximum of Textlength
        pclsFinanceLeaseRepayment.gf_SetMaxlength(Me, "Trx_FinanceLeaseRepayment_Details", Nothing)
        'Initialize form control
        pclsFinanceLeaseRepayment.gf_IntializeForm(Me)

        mblnInitialize = clsData.FormInitialize.InitializeEnd
        mblnDirty = clsData.Modified.Clean
        ' Passes Nothing for sender and e, which the double-click handler never reads.
        If gSubCategory <> "" And gPeriod <> "" And gPaymentType <> "" Then dgFinanceLeaseRepayment_DoubleClick(Nothing, Nothing)

    End Sub

    'To perform ToolBar events
    Private Sub ToolBar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveToolStripButton.Click, NewToolStripButton.Click, CloseToolStripButton.Click, DeleteToolStripButton.Click

        Dim lstrTest As String

        ' Late-bound: the button is matched by its Name property, so renaming a button stops its
        ' case from matching.
        Select Case sender.name

            Case "SaveToolStripButton"
                If Me.tabFinanceLeaseRepayment.SelectedIndex = 0 Then Exit Sub  'Cannot save in this tab
                If Me.SaveToolStripButton.Enabled = False Then Exit Sub

                ' With no sub-categories there is nothing to save the record under.
                If Me.cmbSubCat.Items.Count <= 0 Then
                    gclsError.gf_ErrorHandler("FinLeaseSubCatSave", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Asterisk, True)
                    Exit Sub
                End If

                If pclsFinanceLeaseRepayment.gf_Validate(Me) Then
                    ' sTrxID holds the key of the record opened from the grid, or is empty after
                    ' New or a return to the summary tab.
                    pclsFinanceLeaseRepayment.gf_SaveRecord(Me, sTrxID)
                    pclsFinanceLeaseRepayment.gf_IntializeForm(Me)
                    pclsFinanceLeaseRepayment.gf_ClearForm(Me)
                    mblnDirty = clsData.Modified.Clean
                    ' Moving to the summary tab raises its Selected handler, which clears the form
                    ' and the key fields again.
                    Me.tabFinanceLeaseRepayment.SelectTab("tabpSummary")
                End If

            Case "NewToolStripButton"
                ' Clearing the keys stops the next save from being tied to the record that was
                ' last opened.
                sTrxID = ""
                sFPeriod = ""
                sSubCategory = ""
                sFType = ""

                pclsFinanceLeaseRepayment.gf_ClearForm(Me)
                Me.tabFinanceLeaseRepayment.SelectTab("tabpFinanceLeaseRepayment")
                mblnDirty = clsData.Modified.Clean

            Case "DeleteToolStripButton"
                If Me.tabFinanceLeaseRepayment.SelectedIndex = 0 Then Exit Sub  'Cannot delete in this tab
                ' A result of "0" shows an information message and stops the delete.
                lstrTest = pclsFinanceLeaseRepayment.gf_checkTransID(Me)
                If lstrTest = "0" Then
                    clsData.gf_CheckInfo(clsData.Modified.Dirty)
                    Exit Sub
                End If

                If clsData.gf_DeleteInfo(clsData.Modified.Dirty, False) = System.Windows.Forms.DialogResult.Yes Then
                    ' The delete uses the selected sub-category and item description together with
                    ' sTrxID.
                    pclsFinanceLeaseRepayment.gf_DeleteRecord(Me, sTrxID, Me.cmbSubCat.SelectedValue, Me.cmbItemDesc.SelectedValue)
                    pclsFinanceLeaseRepayment.gf_IntializeForm(Me)
                    pclsFinanceLeaseRepayment.gf_ClearForm(Me)
                    mblnDirty = clsData.Modified.Clean
                    Me.tabFinanceLeaseRepayment.SelectTab("tabpSummary")

                End If

            Case "CloseToolStripButton"
                ' If the user answers Yes, Save runs first. Close is then invoked again only if
                ' that save succeeded.
                If clsData.gf_CloseForm(Me, mblnDirty) = System.Windows.Forms.DialogResult.Yes Then
                    ' The second Close call runs only when the save left the flag Clean, so
                    ' gf_CloseForm receives Clean on that pass.
                    ToolBar_Click(SaveToolStripButton, e)
                    If mblnDirty <> clsData.Modified.Clean Then Exit Sub
                    ToolBar_Click(CloseToolStripButton, e)
                End If

        End Select

    End Sub

    Private Sub DataTextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbItemDesc.SelectedIndexChanged, cmbMainCat.SelectedIndexChanged, cmbPeriod.SelectedIndexChanged, cmbSubCat.SelectedIndexChanged, cmbTypes.SelectedIndexChanged, cmbYear.SelectedIndexChanged, txtInterestNonQuali.TextChanged, txtInterestQuali.TextChanged, txtPrincipalNonQuali.TextChanged, txtPrincipalQuali.TextChanged, txtTotalNonQuali.TextChanged, txtTotalQuali.TextChanged

        ' Marks the form dirty and clears the error provider even during initialization; only the
        ' lookups below are gated.
        mblnDirty = clsData.Modified.Dirty
        mdiMain.ErrorProvider.Clear()

        If mblnInitialize <> clsData.FormInitialize.InitializeStart Then
            ' Order matters: the second lookup reads cmbSubCat.SelectedValue, so sub-categories
            ' must be refilled first.
            If sender.Equals(Me.cmbMainCat) Then
                'Retrieve relevant sub-category
                pclsFinanceLeaseRepayment.gf_RetrieveRecord(Me, Nothing, Nothing, Nothing, Nothing, "SubCategory", "")
                pclsFinanceLeaseRepayment.gf_RetrieveRecord(Me, Nothing, Me.cmbSubCat.SelectedValue, Me.cmbPeriod.SelectedValue, Nothing, "ItemDescription", "")
            End If

            If sender.Equals(Me.cmbSubCat) Then
                'Populate the payment type
                pclsFinanceLeaseRepayment.gf_RetrieveRecord(Me, Nothing, Me.cmbSubCat.SelectedValue, Me.cmbPeriod.SelectedValue, Nothing, "ItemDescription", "")
                ' Guards against an empty sub-category list, where SelectedValue has nothing to
                ' give.
                If Me.cmbSubCat.Items.Count > 0 Then
                    pclsFinanceLeaseRepayment.gf_RetrieveRecord(Me, Nothing, Me.cmbSubCat.SelectedValue, Me.cmbPeriod.SelectedValue, Me.cmbTypes.SelectedValue, "PeriodChange", "")
                End If
            End If


            ' A change in period, type or item description reloads the values for the current
            ' selection.
            If sender.Equals(Me.cmbPeriod) Or sender.Equals(Me.cmbTypes) Or sender.Equals(Me.cmbItemDesc) Then
                If Me.cmbSubCat.Items.Count > 0 Then
                    pclsFinanceLeaseRepayment.gf_RetrieveRecord(Me, Nothing, Me.cmbSubCat.SelectedValue, Me.cmbPeriod.SelectedValue, Me.cmbTypes.SelectedValue, "PeriodChange", "")
                End If
            End If
        End If


    End Sub

    Private Sub dgFinanceLeaseRepayment_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgFinanceLeaseRepayment.DoubleClick
        ' This also covers the load-time call, where the grid may be empty.
        If Me.dgFinanceLeaseRepayment.RowCount <= 0 Then Exit Sub

        Dim lint As Integer

        ' A caller's preselection opens the first row whose sub-category and payment type match;
        ' gPeriod plays no part in the match. If no row matches, the key fields keep their earlier
        ' values.
        If gSubCategory <> "" Then
            For lint = 0 To Me.dgFinanceLeaseRepayment.RowCount - 1

                If Me.dgFinanceLeaseRepayment.Rows(lint).Cells("SubCategoryID").Value = gSubCategory And _
                    Me.dgFinanceLeaseRepayment.Rows(lint).Cells("TypeOfPayment").Value = gPaymentType Then
                    sTrxID = Me.dgFinanceLeaseRepayment.Rows(lint).Cells(0).Value
                    sFPeriod = Me.dgFinanceLeaseRepayment.Rows(lint).Cells(2).Value
                    sSubCategory = Me.dgFinanceLeaseRepayment.Rows(lint).Cells(3).Value
                    sFType = Me.dgFinanceLeaseRepayment.Rows(lint).Cells(5).Value
                    Exit For
                End If
            Next lint
        Else
            ' Reads the same cell positions as the search branch: 0 for the id, 2 for the period,
            ' 3 for the sub-category and 5 for the type.
            sTrxID = Me.dgFinanceLeaseRepayment.CurrentRow.Cells(0).Value
            sFPeriod = Me.dgFinanceLeaseRepayment.CurrentRow.Cells(2).Value
            sSubCategory = Me.dgFinanceLeaseRepayment.CurrentRow.Cells(3).Value
            sFType = Me.dgFinanceLeaseRepayment.CurrentRow.Cells(5).Value
        End If


        ' The tab is switched before the record is loaded, so the lookups run by the Selected
        ' handler happen first and the FormData load is applied last.
        Me.tabFinanceLeaseRepayment.SelectTab("tabpFinanceLeaseRepayment")
        pclsFinanceLeaseRepayment.gf_RetrieveRecord(Me, sTrxID, sSubCategory, sFPeriod, sFType, "FormData", "")

        ' Setting the period fires DataTextChanged after initialization has ended, so a
        ' PeriodChange lookup runs for that period.
        If gSubCategory <> "" Then Me.cmbPeriod.SelectedValue = gPeriod
        ' Blanked so that later double-clicks use the current row rather than searching again.
        gSubCategory = ""
        gPeriod = ""

        DeleteDirty = 1
        ' Change events raised while the record loaded set the flag to Dirty; resetting it means a
        ' just-opened record does not prompt for saving.
        mblnDirty = clsData.Modified.Clean
    End Sub

    Private Sub tabFinanceLeaseRepayment_Selected(ByVal sender As Object, ByVal e As System.Windows.Forms.TabControlEventArgs) Handles tabFinanceLeaseRepayment.Selected
        ' Suppresses cascading lookups while the tab's controls are reset or refilled.
        mblnInitialize = clsData.FormInitialize.InitializeStart

        'Default Form control setting
        Select Case Me.tabFinanceLeaseRepayment.SelectedIndex
            Case 0
                pclsFinanceLeaseRepayment.gf_IntializeForm(Me)
                pclsFinanceLeaseRepayment.gf_ClearForm(Me)
                DeleteDirty = 0

                mblnDirty = clsData.Modified.Clean
                sTrxID = ""
                sFPeriod = ""
                sSubCategory = ""
                sFType = ""

            Case 1
                If Me.cmbSubCat.Items.Count > 0 Then
                    'Redirect to next payment period
                    pclsFinanceLeaseRepayment.gf_RetrieveRecord(Me, Nothing, Me.cmbSubCat.SelectedValue, "", Me.cmbTypes.SelectedValue, "PeriodChange", "NextPeriod")
                    pclsFinanceLeaseRepayment.gf_RetrieveRecord(Me, Nothing, Me.cmbSubCat.SelectedValue, Me.cmbPeriod.SelectedValue, Nothing, "ItemDescription", "")
                End If
                DeleteDirty = 1
                ' The lookups above fire change events that mark the form dirty, so the flag is
                ' reset.
                mblnDirty = clsData.Modified.Clean

        End Select

        mblnInitialize = clsData.FormInitialize.InitializeEnd

    End Sub

    Private Sub txtTotalQuali_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtInterestQuali.Validated, txtPrincipalQuali.Validated

        ' Negative entries are reset to "0" before the total is computed. For example, principal
        ' 100 and interest 25 give a total of 125, while interest -5 becomes 0 and the total
        ' equals the principal.
        If IsDBNumberNull(txtInterestQuali.Text) < 0 Then txtInterestQuali.Text = "0"
        If IsDBNumberNull(txtPrincipalQuali.Text) < 0 Then txtPrincipalQuali.Text = "0"

        txtTotalQuali.Text = IsDBNumberNull(txtPrincipalQuali.Text) + IsDBNumberNull(txtInterestQuali.Text)
    End Sub

    ''' <summary>
    ''' Same rule for the non-qualifying pair; writing the total raises TextChanged, which marks the
    ''' form dirty.
    ''' </summary>
    Private Sub txtTotalNonQuali_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPrincipalNonQuali.Validated, txtInterestNonQuali.Validated
        If IsDBNumberNull(txtInterestNonQuali.Text) < 0 Then txtInterestNonQuali.Text = "0"
        If IsDBNumberNull(txtPrincipalNonQuali.Text) < 0 Then txtPrincipalNonQuali.Text = "0"

        txtTotalNonQuali.Text = IsDBNumberNull(txtPrincipalNonQuali.Text) + IsDBNumberNull(txtInterestNonQuali.Text)

    End Sub

    Private Sub Trx_RepaymentSettlement_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' Only warns; the form stays open with no sub-categories.
        If Me.cmbSubCat.Items.Count <= 0 Then
            gclsError.gf_ErrorHandler("FinLeaseSubCat", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Asterisk, True)
            Exit Sub
        End If

    End Sub

    Private Sub tabpFinanceLeaseRepayment_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles tabpFinanceLeaseRepayment.Leave
        ' Skipped when the Close button is pressed, because the close path asks its own question.
        ' If a save is offered here, answering Yes saves; either way the flag is then forced to
        ' Clean, so declined edits no longer trigger a prompt.
        If Me.CloseToolStripButton.Pressed = False Then
            If clsData.gf_CloseForm(mblnDirty) = System.Windows.Forms.DialogResult.Yes Then ToolBar_Click(SaveToolStripButton, e)
            mblnDirty = clsData.Modified.Clean

        End If
    End Sub
End Class
