' A Windows form for maintaining sub-category records, with a summary tab holding a grid and a
' details tab for editing. The toolbar handler picks Save, New, Delete or Close by the sender's
' name and hands validation, saving, retrieval, deletion and clearing to pclsSubCategory.
' sSubCategoryID, DeleteDirty and mblnDirty are shared by every handler. Double-clicking a grid
' row loads that record and moves to the details tab. Selecting the summary tab clears the form
' and resets all three values.
Imports VB = Microsoft.VisualBasic
Imports System.String
Imports System.Math

Public Class M_SubCategory
    Inherits System.Windows.Forms.Form

#Region "Variable Initialization"
    Private pclsSubCategory As New clsSubCategory
    ''' <summary>
    ''' Holds the current record's ID, taken from the grid on double-click; an empty string marks a
    ''' new record, and the value is passed to validate, save and delete.
    ''' </summary>
    Private sSubCategoryID As String
    Private mblnDirty As clsData.Modified
    ''' <summary>
    ''' Set to 1 only after a grid record is retrieved and to 0 after New or a return to the summary
    ''' tab; it is passed to gf_DeleteInfo before any delete.
    ''' </summary>
    Private DeleteDirty As Integer
#End Region


    Private Sub M_SubCategory_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        pclsSubCategory.gf_SetMaxlength(Me, "M_SubCategory", Nothing)
        pclsSubCategory.gf_IntializeForm(Me)
        ' Set after both initialization calls, so any change events they raise cannot leave the
        ' form marked dirty.
        mblnDirty = clsData.Modified.Clean
        chkRetrictCF.Checked = False
        chkUseThreshold.Checked = False
    End Sub

    Private Sub ToolBar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveToolStripButton.Click, NewToolStripButton.Click, DeleteToolStripButton.Click, _
           CloseToolStripButton.Click
        ' Dispatch is late-bound on the control's Name, so renaming a toolbar button silently
        ' disables its case.
        Select Case sender.name
            Case "SaveToolStripButton" 'save record
                'Check if there is any record to be saved
                If cmbMainCategory.SelectedValue Is Nothing Then
                    Exit Sub
                End If
                ' Saving is ignored on the summary tab (index 0); only the details tab can save.
                If (Me.tabSubCategory.SelectedIndex = 0) Then
                    Exit Sub
                End If
                ' Also stops the saves that Close and the details-tab Leave handler trigger when
                ' the button is disabled.
                If (Me.SaveToolStripButton.Enabled) = False Then Exit Sub
                'if Validation is sucessfull at each tabpage, save record
                If pclsSubCategory.gf_Validate(Me, sSubCategoryID) = True Then
                    pclsSubCategory.gf_SaveRecord(Me, sSubCategoryID)
                    pclsSubCategory.gf_IntializeForm(Me)
                    pclsSubCategory.gf_ClearForm(Me)
                    mblnDirty = clsData.Modified.Clean
                    ' Selecting the summary tab raises tabSubCategory_Selected, which clears the
                    ' form again and empties sSubCategoryID.
                    Me.tabSubCategory.SelectTab("tabpSummary")
                End If

            Case "NewToolStripButton" 'new record
                'Check if there is any record to be saved
                If cmbMainCategory.SelectedValue Is Nothing Then
                    Exit Sub
                End If
                sSubCategoryID = ""
                DeleteDirty = 0
                pclsSubCategory.gf_ClearForm(Me)
                Me.tabSubCategory.SelectTab("tabpSubCategory")
                mblnDirty = clsData.Modified.Clean

            Case "DeleteToolStripButton" 'Delete Record
                'Check if there is any record to be deleted
                If cmbMainCategory.SelectedValue Is Nothing Then
                    Exit Sub
                End If
                If (Me.tabSubCategory.SelectedIndex = 0) Then
                    Exit Sub
                End If
                ' Only a Yes from the confirmation deletes; the form is then reset the same way as
                ' after a save.
                If clsData.gf_DeleteInfo(DeleteDirty, False) = Windows.Forms.DialogResult.Yes Then
                    pclsSubCategory.gf_DeleteRecord(sSubCategoryID)
                    pclsSubCategory.gf_IntializeForm(Me)
                    pclsSubCategory.gf_ClearForm(Me)
                    mblnDirty = clsData.Modified.Clean
                    Me.tabSubCategory.SelectTab("tabpSummary")
                End If
            Case "CloseToolStripButton" 'close form
                If clsData.gf_CloseForm(Me, mblnDirty) = Windows.Forms.DialogResult.Yes Then
                    ' The Close case is re-entered only once the save has left the form clean, so
                    ' the second gf_CloseForm call sees a clean form.
                    ToolBar_Click(Me.SaveToolStripButton, e)
                    ' If the save exited early or failed validation, mblnDirty keeps its previous
                    ' value and the close is not retried, so the form stays open.
                    If mblnDirty = clsData.Modified.Clean Then
                        ToolBar_Click(Me.CloseToolStripButton, e)
                    End If
                End If
        End Select
    End Sub

    Private Sub DataTextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles txtItemDescription.TextChanged, cmbTypeofFinancing.SelectedIndexChanged, cmbMainCategory.SelectedValueChanged
        ' Only these three controls mark the form dirty; edits to the other fields do not.
        mblnDirty = clsData.Modified.Dirty
    End Sub

    Private Sub dgSubCategory_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dgSubCategory.DoubleClick
        If Me.dgSubCategory.RowCount > 0 Then
            ' Column index 1 of the grid holds the sub-category ID.
            sSubCategoryID = Me.dgSubCategory.CurrentRow.Cells(1).Value
            pclsSubCategory.gf_RetrieveRecord(Me, sSubCategoryID)
            Me.tabSubCategory.SelectTab("tabpSubCategory")
            DeleteDirty = 1
            mblnDirty = clsData.Modified.Clean
        End If
    End Sub

    Private Sub tabSubCategory_Selected(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TabControlEventArgs) Handles tabSubCategory.Selected
        Select Case Me.tabSubCategory.SelectedIndex
            Case 0
                'on Summary Page
                pclsSubCategory.gf_IntializeForm(Me)
                pclsSubCategory.gf_ClearForm(Me)
                DeleteDirty = 0
                mblnDirty = clsData.Modified.Clean
                sSubCategoryID = ""
            Case 1
                'on Details Page
                mblnDirty = clsData.Modified.Clean
        End Select
    End Sub

    Private Sub tabpSubCategory_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles tabpSubCategory.Leave
        ' Skips the prompt while Close is pressed, so the Close case's own prompt is not shown
        ' twice.
        If Me.CloseToolStripButton.Pressed = False Then
            If clsData.gf_CloseForm(mblnDirty) = Windows.Forms.DialogResult.Yes Then
                ToolBar_Click(Me.SaveToolStripButton, e)
            End If
            ' Reset whatever the answer, so declining the prompt discards the unsaved-changes
            ' flag.
            mblnDirty = clsData.Modified.Clean
        End If
    End Sub

    Private Sub rbtnDenominator_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbtnDenominator.CheckedChanged, rbtnPercentage.CheckedChanged
        ' The two radio buttons are exclusive. For example, choosing Percentage enables only the
        ' rate field and sets numerator and denominator to 0.
        If rbtnDenominator.Checked = True Then
            txtDenominator.Enabled = True
            txtNumerator.Enabled = True
            txtDepreciationRate.Enabled = False
            txtDepreciationRate.Text = 0
        Else
            txtDenominator.Enabled = False
            txtNumerator.Enabled = False
            txtDepreciationRate.Enabled = True
            txtDenominator.Text = 0
            txtNumerator.Text = 0
        End If
    End Sub

    Private Sub chkAllSubCat_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkMainCategory.CheckedChanged
        ' Passes the checkbox state so the class can change the main-category setup.
        pclsSubCategory.gf_IntializeFormMainCat(Me, chkMainCategory.Checked)
    End Sub

End Class
