' Loads and drives a maintenance form for qualifying and non-deductible records keyed by a
' sub-category and a period. Load sets field lengths, initializes the controls between the
' InitializeStart and InitializeEnd flags, marks the form clean, and opens a record at once when
' gSubCategory and gPeriod are both set. ToolBar_Click branches on the clicked button's Name. Save
' and Delete both need a selected sub-category and a tab other than the first, and on success
' reinitialize, clear, mark the form clean and return to the summary tab. Close runs Save when
' gf_CloseForm answers Yes and re-enters itself only if the form became clean.
Partial Public Class M_QualifyingAndNon
    Inherits System.Windows.Forms.Form

	Private Sub Trx_QualifyingAndNon_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

		' initial the form
		mblnInitialize = clsData.FormInitialize.InitializeStart
        mblnInitialize = clsData.FormInitialize.InitializeStart
        ' The WHERE 1=2 condition matches no row, so the query returns only the columns of the two
        ' joined tables.
        pclsQualifyingAndNon.gf_SetMaxlength(Me, " ", "Select * From M_QualifyingAndNon_Main, M_QualifyingAndNon_Details WHERE 1=2")
        pclsQualifyingAndNon.gf_IntializeForm(Me)
		mblnInitialize = clsData.FormInitialize.InitializeEnd
		' variable assignment
		mblnDirty = clsData.Modified.Clean

		' The grid double-click handler is called with Nothing for both arguments, so it must not
		' rely on its sender or event args.
		If gSubCategory <> "" And gPeriod <> "" Then
            pclsQualifyingAndNon.SummarySelectTab(Me, 1)
			dgNonDeductibleExpenses_DoubleClick(Nothing, Nothing)
		End If
        chkAllSubCat.Checked = gAllQualifying
	End Sub

	Private Sub ToolBar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles NewToolStripButton.Click, SaveToolStripButton.Click, DeleteToolStripButton.Click, CloseToolStripButton.Click

		Select Case sender.name
			Case "SaveToolStripButton"
				' Runs the balance field's validation before any of Save's early exits.
				txtQualiACBalCF_Validated(Nothing, Nothing)
				If cmbSubCat.SelectedValue Is Nothing Then Exit Sub
                If tabQualifyingAndNon.SelectedIndex = 0 Then Exit Sub
                If SaveToolStripButton.Enabled = False Then Exit Sub
                If pclsQualifyingAndNon.gf_Validate(Me) Then
                    pclsQualifyingAndNon.gf_SaveRecord(Me, cmbSubCat.SelectedValue, cmbPeriod.SelectedValue)
                    pclsQualifyingAndNon.gf_IntializeForm(Me)
                    pclsQualifyingAndNon.gf_ClearForm(Me)
                    ' Close relies on this flag, since mblnDirty is set back to Clean only when
                    ' validation and saving succeed.
                    mblnDirty = clsData.Modified.Clean
                    tabQualiDetails.SelectTab("tabAtCost")
                    tabQualifyingAndNon.SelectTab("tabpSummary")
                End If

			Case "NewToolStripButton"
                If cmbSubCat.SelectedValue Is Nothing Then Exit Sub

				sSubCat = ""
                sFPeriod = ""
                pclsQualifyingAndNon.gf_ClearForm(Me)
                tabQualiDetails.SelectTab("tabAtCost")
                tabQualifyingAndNon.SelectTab("tabpQualifyingAndNon")
				mblnDirty = clsData.Modified.Clean

			Case "DeleteToolStripButton"
				Dim iStatus As Integer
                If cmbSubCat.SelectedValue Is Nothing Then Exit Sub
                If tabQualifyingAndNon.SelectedIndex = 0 Then Exit Sub
                ' A status of 0 shows an info message and stops, and any other status leads to the
                ' delete confirmation.
                iStatus = pclsQualifyingAndNon.gf_CheckRow(Me, cmbSubCat.SelectedValue, cmbPeriod.SelectedValue)
				If iStatus = 0 Then
					clsData.gf_CheckInfo(clsData.Modified.Dirty)
					Exit Sub
				ElseIf clsData.gf_DeleteInfo(clsData.Modified.Dirty, False) = System.Windows.Forms.DialogResult.Yes Then
                    pclsQualifyingAndNon.gf_DeleteRecord(cmbPeriod.SelectedValue, cmbSubCat.SelectedValue)
                    pclsQualifyingAndNon.gf_IntializeForm(Me)
                    pclsQualifyingAndNon.gf_ClearForm(Me)
                    mblnDirty = clsData.Modified.Clean
                    tabQualiDetails.SelectTab("tabAtCost")
                    tabQualifyingAndNon.SelectTab("tabpSummary")
				End If

			Case "CloseToolStripButton"
				' A Yes answer first tries to save the pending changes.
				If clsData.gf_CloseForm(Me, mblnDirty) = System.Windows.Forms.DialogResult.Yes Then
					'update,add record if dirty =1.
					ToolBar_Click(SaveToolStripButton, e)
					' keep the form open when nothing was saved
					If mblnDirty <> clsData.Modified.Clean Then Exit Sub
					' close form
					ToolBar_Click(CloseToolStripButton, e)
				End If

		End Select
	End Sub

End Class
