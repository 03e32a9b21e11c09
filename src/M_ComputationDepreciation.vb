''' <summary>
''' A Windows form where the user picks a main category, subcategory and period, or ticks the "all"
''' checkboxes, and the grid dgComputationOfDep is refilled through pclsComputationDepreciation,
''' then saved through gf_SaveRecord. DataTextChanged handles every selection change: it refills the
''' subcategory list when the main category changes, then reloads the grid. chkAll_CheckedChanged
''' handles the same checkboxes and keeps them and the combo boxes consistent. mblnInitialize stops
''' reloads while the form loads, and mblnDirty is handed to gf_CloseForm when the form closes.
''' </summary>
Public Class M_ComputationDepreciation

    Private pclsComputationDepreciation As New clsComputationDepreciation
    Private sSubCat, sFYear, sFPeriod As String
    Private mblnDirty As clsData.Modified
    Private DeleteDirty As Integer
    Private mblnInitialize As clsData.FormInitialize

    Private Sub M_ComputationDepreciation_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' The start flag stays set while gf_IntializeForm fills the controls, so the selection
        ' events those fills raise are skipped by DataTextChanged.
        mblnInitialize = clsData.FormInitialize.InitializeStart

        ' The WHERE 1=2 condition matches no rows, so only the column schema of the two joined
        ' tables comes back.
        pclsComputationDepreciation.gf_SetMaxlength(Me, " ", "Select * From M_QualifyingAndNon_Main, M_QualifyingAndNon_Details WHERE 1=2")
        pclsComputationDepreciation.gf_IntializeForm(Me)
        mblnInitialize = clsData.FormInitialize.InitializeEnd

    End Sub

    Private Sub ToolBar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CloseToolStripButton.Click, SaveToolStripButton.Click

        Select Case sender.name

            Case "SaveToolStripButton"

                ' Commits any cell still being edited so its value is in the grid before
                ' gf_SaveRecord reads it.
                Me.dgComputationOfDep.EndEdit(DataGridViewDataErrorContexts.LeaveControl)

                If pclsComputationDepreciation.gf_SaveRecord(Me) = True Then

                    gclsError.gf_ErrorHandler("ComputeDepreciationSuccess", MessageBoxButtons.OK, MessageBoxIcon.Information, True)

                    mblnDirty = clsData.Modified.Clean
                    ' After a successful save this re-enters the handler through its Close branch
                    ' with the form already marked clean.
                    ToolBar_Click(CloseToolStripButton, e)

                Else
                    gclsError.gf_ErrorHandler("ComputeDepreciationFailed", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, True)

                End If
                ' Runs after both success and failure, so the progress bar always starts from zero
                ' on the next save.
                Me.ProgressBar.Value = 0
                mblnDirty = clsData.Modified.Clean
            Case "CloseToolStripButton"
                If clsData.gf_CloseForm(Me, mblnDirty) = DialogResult.Yes Then
                    mblnDirty = clsData.Modified.Clean
                    ToolBar_Click(CloseToolStripButton, e)
                End If
        End Select

    End Sub

    Private Sub DataTextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkAllPeriod.CheckedChanged, cboMCat.SelectedIndexChanged, cboPeriod.SelectedIndexChanged, cboSCat.SelectedIndexChanged, chkAllSubCat.CheckedChanged, chkMainCategory.CheckedChanged
        Dim sSQL As String
        Dim lDs As DataSet

        If Not mblnInitialize = clsData.FormInitialize.InitializeStart Then
            mblnDirty = clsData.Modified.Dirty

            ' Only a main-category change refills the subcategory list; doubling single quotes
            ' keeps values such as A'B valid inside the SQL literal as A''B.
            If sender.Equals(Me.cboMCat) Then
                sSQL = "Select SubCategoryID, Description From M_SubCategory Where CompanyID ='" & Replace(gCompanyID, "'", "''") & "' AND CategoryID='" & Replace(Convert.ToString(Me.cboMCat.SelectedValue), "'", "''") & "' "

                sSQL &= " ORDER BY Description "

                lDs = clsConnection.gf_ExecuteDataset(sSQL)

                Me.cboSCat.DropDownStyle = ComboBoxStyle.DropDownList
                Me.cboSCat.DataSource = lDs.Tables(0)
                ' Column 1 (Description) is shown to the user, while column 0 (SubCategoryID) is
                ' the selected value.
                Me.cboSCat.DisplayMember = lDs.Tables(0).Columns(1).ToString
                Me.cboSCat.ValueMember = lDs.Tables(0).Columns(0).ToString
                Me.cboSCat.Enabled = True

            End If

            ' Resetting chkCheckAll to unchecked raises chkCheckAll_CheckedChanged if it was
            ' checked, which clears every Select cell of the reloaded rows.
            pclsComputationDepreciation.RetrieveQualiyingAndNon(Me)
            chkCheckAll.Text = "Select All"
            chkCheckAll.Checked = False
            mblnDirty = clsData.Modified.Clean
        End If

    End Sub


    Private Sub chkAll_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkAllPeriod.CheckedChanged, chkAllSubCat.CheckedChanged, chkMainCategory.CheckedChanged

        ' If chkMainCategory has just been checked while chkAllSubCat is on, the main-category
        ' branch wins and unticks chkAllSubCat. Each unticking here raises this handler and
        ' DataTextChanged again.
        If Me.chkAllSubCat.Checked AndAlso Not (sender.Equals(Me.chkMainCategory) AndAlso Me.chkMainCategory.Checked) Then
            Me.cboMCat.Enabled = False
            Me.cboSCat.Enabled = False

            Me.chkMainCategory.Checked = False
            ' The period combo stays untouched when gTransactionYearType is "YEAR".
            If gTransactionYearType <> "YEAR" Then Me.cboPeriod.Enabled = True

        ElseIf Me.chkMainCategory.Checked Then
            Me.cboMCat.Enabled = True
            Me.cboSCat.Enabled = False

            Me.chkAllSubCat.Checked = False
            If gTransactionYearType <> "YEAR" Then Me.cboPeriod.Enabled = True

        Else
            Me.cboMCat.Enabled = True
            Me.cboSCat.Enabled = True

            Me.chkMainCategory.Checked = False
            Me.chkAllSubCat.Checked = False

            If gTransactionYearType <> "YEAR" Then Me.cboPeriod.Enabled = True
        End If

    End Sub

    ''' <summary>
    ''' Sets the Select cell of every grid row to match the box and switches its caption between
    ''' "Select All" and "Clear All".
    ''' </summary>
    Private Sub chkCheckAll_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkCheckAll.CheckedChanged
        Dim i As Integer

        If chkCheckAll.Checked = True Then
            chkCheckAll.Text = "Clear All"
            With Me.dgComputationOfDep
                If .Rows.Count > 0 Then
                    For i = 0 To .Rows.Count - 1
                        .Rows(i).Cells("Select").Value = True
                    Next
                End If
            End With
        Else
            chkCheckAll.Text = "Select All"
            With Me.dgComputationOfDep
                If .Rows.Count > 0 Then
                    For i = 0 To .Rows.Count - 1
                        .Rows(i).Cells("Select").Value = False
                    Next
                End If
            End With
        End If

    End Sub
End Class
