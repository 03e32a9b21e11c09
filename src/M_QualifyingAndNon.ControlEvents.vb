' Event handlers for the qualifying and non-qualifying form: combo and text edits reload records
' and mark the form dirty, a grid double-click loads a row into the detail tab, tab selection
' resets or advances the record, and Validated events recompute the carried-forward balances.
' mblnInitialize is set to InitializeStart while a tab is being populated so DataTextChanged skips
' its retrieval and dirty marking. SubClick, sSubCat, sFPeriod, gSubCategory and gPeriod pass the
' chosen sub-category and period between the double-click and tab handlers. Leaving the detail tab
' offers to save when mblnDirty says it was edited.
Option Strict Off

Imports System.Windows.Forms
Imports DralaNorUtilities.clsData


Partial Public Class M_QualifyingAndNon
    Inherits System.Windows.Forms.Form

#Region "Declarations"


#End Region

#Region "Methods"

    ''' <summary>
    ''' Shared handler for every listed combo and amount box; the sender decides which reload, if
    ''' any, runs.
    ''' </summary>
    Private Sub DataTextChanged(ByVal sender As Object, _
                  ByVal e As System.EventArgs) _
                  Handles cmbSubCat.SelectedIndexChanged, cmbMainCat.SelectedIndexChanged, cmbYear.SelectedIndexChanged, cmbPeriod.SelectedIndexChanged, cmbPeriod.TextChanged, cboPeriod.SelectedIndexChanged, cboSCat.SelectedIndexChanged, cboMCat.SelectedIndexChanged, _
                   txtNonQualiDepHistoricalAdj.TextChanged, txtQualiDepHistoricalAdj.TextChanged, txtNonQualiACAdditions.TextChanged, txtQualiACAdditions.TextChanged, txtNonQualiDepAdditions.TextChanged, txtQualiDepAdditions.TextChanged, _
                   txtQualiACDisposal.TextChanged, txtNonQualiACDisposal.TextChanged, txtNonQualiDepDisposal.TextChanged, txtQualiDepDisposal.TextChanged, txtNonQualiACHistoricalAdj.TextChanged, txtQualiACHistoricalAdj.TextChanged

        mdiMain.ErrorProvider.Clear()

        Dim DSfillcombo As DataSet


        ' The period checks sit before the initialization guard, so they also run when the period
        ' is set programmatically; the historical adjustment period check runs only when the
        ' transaction year type is not "YEAR", while the data-lock check runs in both cases.
        If sender.Equals(cmbPeriod) Then
            If gTransactionYearType <> "YEAR" Then
                'Check for the Historical Adjustment Periord
                gclsHistoricalAdjPeriod.gf_CheckHistoricalAdjPeriod(Me, cmbPeriod.Text)
                gclsHistoricalAdjPeriod.gf_CheckHisAdjDataLock(Me, "QANDNONQDataLock", cmbPeriod.Text)
            Else
                gclsHistoricalAdjPeriod.gf_CheckHisAdjDataLock(Me, "QANDNONQDataLock", cmbPeriod.Text)
            End If
        End If

        ' Tab selection brackets its work with InitializeStart/InitializeEnd, so changes made
        ' while loading neither trigger retrievals nor mark the form dirty.
        If Not mblnInitialize = FormInitialize.InitializeStart Then

            If sender.Equals(cmbMainCat) Then

                ' A main category change reloads only the sub-category list (mode "SubCategory");
                ' no sub-category or period is passed yet.
                pclsQualifyingAndNon.gf_RetrieveRecord(Me, "", "", 1, "SubCategory")


            End If
            ' Uses Or, not OrElse, so both comparisons are evaluated; either a period or a
            ' sub-category change reloads the form data for the current pair.
            If sender.Equals(cmbPeriod) Or sender.Equals(cmbSubCat) Then
                pclsQualifyingAndNon.gf_RetrieveRecord(Me, cmbSubCat.SelectedValue, cmbPeriod.SelectedValue, 1, "FormData")

            End If
            'For combo--------------------------------------------------------------------------------------
            mblnDirty = Modified.Dirty
            ' Every change past the guard was just marked Dirty; the summary-tab combos below set
            ' it back to Clean because filtering the summary is not an edit.
            If sender.Equals(cboMCat) Then

                ' Single quotes in the company and category values are doubled so each value stays
                ' inside its SQL string literal.
                DSfillcombo = clsConnection.gf_ExecuteDataset("Select SubCategoryID, Description From M_SubCategory Where CompanyID ='" & _
                                                                      Replace(gCompanyID, "'", "''") & "' AND CategoryID='" & _
                                                                     Replace(Convert.ToString(cboMCat.SelectedValue), "'", "''") & _
                                                                      "'  ORDER BY Description ")
                ' Columns(0) and Columns(1) follow the SELECT order, so SubCategoryID becomes the
                ' value and Description the displayed text.
                cboSCat.DropDownStyle = ComboBoxStyle.DropDownList
                cboSCat.DataSource = DSfillcombo.Tables(0)
                cboSCat.DisplayMember = DSfillcombo.Tables(0).Columns(1).ToString()
                cboSCat.ValueMember = DSfillcombo.Tables(0).Columns(0).ToString()
                cboSCat.Enabled = True
                mblnDirty = Modified.Clean
            End If

            If sender.Equals(cboSCat) Then
                pclsQualifyingAndNon.SummarySelectTab(Me, 4)
                mblnDirty = Modified.Clean
            End If

            If sender.Equals(cboPeriod) Then
                pclsQualifyingAndNon.SummarySelectTab(Me, 4)
                mblnDirty = Modified.Clean
            End If



        End If


    End Sub
    ''' <summary>
    ''' Loads a grid row into the detail tab: when gSubCategory is preset, the row with that
    ''' SubCategoryID is used with gPeriod; otherwise the current row's cells 1, 3 and 7 supply
    ''' sub-category, type and period.
    ''' </summary>
    Private Sub dgNonDeductibleExpenses_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgNonDeductibleExpenses.DoubleClick

        Dim lintRow As Integer
        ' An empty grid clears any preset so it cannot apply to a later double-click.
        If dgNonDeductibleExpenses.RowCount <= 0 Then
            gSubCategory = ""
            gPeriod = ""
            Exit Sub
        End If
        If gSubCategory <> "" Then
            For lintRow = 0 To dgNonDeductibleExpenses.RowCount - 1
                ' Option Strict Off lets the Object cell value be compared to the string by late
                ' binding.
                If dgNonDeductibleExpenses.Rows(lintRow).Cells("SubCategoryID").Value = gSubCategory Then
                    sSubCat = dgNonDeductibleExpenses.Rows(lintRow).Cells("SubCategoryID").Value
                    cmbType.SelectedValue = dgNonDeductibleExpenses.Rows(lintRow).Cells(3).Value
                    Exit For
                End If
            Next
        Else
            sSubCat = dgNonDeductibleExpenses.CurrentRow().Cells(1).Value
            cmbType.SelectedValue = dgNonDeductibleExpenses.CurrentRow().Cells(3).Value
        End If

        If gSubCategory <> "" Then
            ' SubClick = 0 tells the tab Selected handler's Case 1 not to retrieve the next period
            ' over the record just loaded.
            pclsQualifyingAndNon.gf_RetrieveRecord(Me, sSubCat, gPeriod, 0, "FormData")
            SubClick = 0
        Else
            sFPeriod = dgNonDeductibleExpenses.CurrentRow().Cells(7).Value
            pclsQualifyingAndNon.gf_RetrieveRecord(Me, sSubCat, sFPeriod, 0, "FormData")
            SubClick = 0
        End If

        If gSubCategory = "" Then
            ' A current cell holding the blank, minus or plus marker stops before the tab switch,
            ' although the record was already retrieved above.
            If (dgNonDeductibleExpenses.CurrentCell.Value.Equals(gclsMasterDetails.blank) Or
                dgNonDeductibleExpenses.CurrentCell.Value.Equals(gclsMasterDetails.minus) Or
                 dgNonDeductibleExpenses.CurrentCell.Value.Equals(gclsMasterDetails.Plus)) Then
                Exit Sub
            End If
        Else
            ' The preset path selects the preset period and clears both globals, so the next
            ' double-click falls back to the current row.
            cmbPeriod.SelectedValue = gPeriod
            gSubCategory = ""
            gPeriod = ""
        End If

        ' Selecting the tab raises tabQualifyingAndNon_Selected, which runs with the SubClick
        ' value set above.
        tabQualifyingAndNon.SelectTab("tabpQualifyingAndNon")


        gclsHistoricalAdjPeriod.gf_CheckHistoricalAdjPeriod(Me, cmbPeriod.Text)

        ' DeleteDirty = 1 records that a row is loaded; Case 0 of the tab handler resets it to 0.
        DeleteDirty = 1
        mblnDirty = Modified.Clean
    End Sub

    ''' <summary>
    ''' Tab index 0 resets and clears the form; index 1 advances to the next period unless SubClick
    ''' is 0, then sets SubClick to 1 so later visits do advance.
    ''' </summary>
    Private Sub tabQualifyingAndNon_Selected(ByVal sender As Object, ByVal e As System.Windows.Forms.TabControlEventArgs) Handles tabQualifyingAndNon.Selected

        mblnInitialize = FormInitialize.InitializeStart

        Select Case tabQualifyingAndNon.SelectedIndex

            Case 0
                pclsQualifyingAndNon.gf_IntializeForm(Me)
                pclsQualifyingAndNon.gf_ClearForm(Me)
                tabQualiDetails.SelectTab("tabAtCost")
                Me.DeleteDirty = 0
                sSubCat = ""
                sFPeriod = ""
                mblnDirty = Modified.Clean
                chkAllSubCat.Checked = gAllQualifying

            Case 1
                ' A nonzero SubClick means the tab was reached other than through a double-click;
                ' with no sub-category selected, initialization is ended before leaving early.
                If SubClick <> 0 Then
                    If cmbSubCat.SelectedValue Is Nothing Then
                        mblnInitialize = FormInitialize.InitializeEnd
                        Exit Sub
                    End If
                    pclsQualifyingAndNon.gf_RetrieveRecord(Me, cmbSubCat.SelectedValue, "", SubClick, "FormData", "NextPeriod")
                End If
                SubClick = 1
                mblnDirty = Modified.Clean
        End Select

        mblnInitialize = FormInitialize.InitializeEnd

    End Sub

    ''' <summary>
    ''' Carried forward = historical adjustment + brought forward + additions + transfer − disposal,
    ''' with blank boxes counted as 0 and negative additions made positive; e.g. BF 1000, additions
    ''' -200 (becomes 200), adjustment 50, transfer 0, disposal 100 gives 1150. Non-numeric text
    ''' makes CDbl throw.
    ''' </summary>
    Private Sub txtQualiACBalCF_Validated(ByVal sender As Object, ByVal e As System.EventArgs) _
           Handles txtQualiACAdditions.Validated, _
           txtQualiACHistoricalAdj.Validated, txtQualiACDisposal.Validated
        If txtQualiACAdditions.Text <> "" AndAlso CDbl(txtQualiACAdditions.Text) < 0 Then txtQualiACAdditions.Text = CDbl(txtQualiACAdditions.Text) * -1
        txtQualiACBalCF.Text = If(txtQualiACHistoricalAdj.Text <> "", CDbl(txtQualiACHistoricalAdj.Text), 0) + If(txtQualiACBalBF.Text <> "", CDbl(txtQualiACBalBF.Text), 0) + If(txtQualiACAdditions.Text <> "", CDbl(txtQualiACAdditions.Text), 0) + If(txtQualiACTransfer.Text <> "", CDbl(txtQualiACTransfer.Text), 0) - If(txtQualiACDisposal.Text <> "", CDbl(txtQualiACDisposal.Text), 0)
    End Sub

    ''' <summary>
    ''' Same carried-forward formula and sign rule for the non-qualifying cost column.
    ''' </summary>
    Private Sub txtNonQualiACBalCF_Validated(ByVal sender As Object, ByVal e As System.EventArgs) _
          Handles txtNonQualiACAdditions.Validated, _
          txtNonQualiACHistoricalAdj.Validated, txtNonQualiACDisposal.Validated
        If txtNonQualiACAdditions.Text <> "" AndAlso CDbl(txtNonQualiACAdditions.Text) < 0 Then txtNonQualiACAdditions.Text = CDbl(txtNonQualiACAdditions.Text) * -1
        txtNonQualiACBalCF.Text = If(txtNonQualiACHistoricalAdj.Text <> "", CDbl(txtNonQualiACHistoricalAdj.Text), 0) + If(txtNonQualiACBalBF.Text <> "", CDbl(txtNonQualiACBalBF.Text), 0) + If(txtNonQualiACAdditions.Text <> "", CDbl(txtNonQualiACAdditions.Text), 0) + If(txtNonQualiACTransfer.Text <> "", CDbl(txtNonQualiACTransfer.Text), 0) - If(txtNonQualiACDisposal.Text <> "", CDbl(txtNonQualiACDisposal.Text), 0)

    End Sub

    ''' <summary>
    ''' Same formula for the qualifying depreciation column.
    ''' </summary>
    Private Sub txtQualiDepBalCF_Validated(ByVal sender As Object, ByVal e As System.EventArgs) _
          Handles txtQualiDepAdditions.Validated, _
          txtQualiDepHistoricalAdj.Validated, txtQualiDepDisposal.Validated
        If txtQualiDepAdditions.Text <> "" AndAlso CDbl(txtQualiDepAdditions.Text) < 0 Then txtQualiDepAdditions.Text = CDbl(txtQualiDepAdditions.Text) * -1

        txtQualiDepBalCF.Text = If(txtQualiDepHistoricalAdj.Text <> "", CDbl(txtQualiDepHistoricalAdj.Text), 0) + If(txtQualiDepBalBF.Text <> "", CDbl(txtQualiDepBalBF.Text), 0) + If(txtQualiDepAdditions.Text <> "", CDbl(txtQualiDepAdditions.Text), 0) + If(txtQualiDepTransfer.Text <> "", CDbl(txtQualiDepTransfer.Text), 0) - If(txtQualiDepDisposal.Text <> "", CDbl(txtQualiDepDisposal.Text), 0)
    End Sub

    ''' <summary>
    ''' Same formula for the non-qualifying depreciation column.
    ''' </summary>
    Private Sub txtNonQualiDepBalCF_Validated(ByVal sender As Object, ByVal e As System.EventArgs) _
          Handles txtNonQualiDepAdditions.Validated, _
          txtNonQualiDepHistoricalAdj.Validated, txtNonQualiDepDisposal.Validated
        If txtNonQualiDepAdditions.Text <> "" AndAlso CDbl(txtNonQualiDepAdditions.Text) < 0 Then txtNonQualiDepAdditions.Text = CDbl(txtNonQualiDepAdditions.Text) * -1
        txtNonQualiDepBalCF.Text = If(txtNonQualiDepHistoricalAdj.Text <> "", CDbl(txtNonQualiDepHistoricalAdj.Text), 0) + If(txtNonQualiDepBalBF.Text <> "", CDbl(txtNonQualiDepBalBF.Text), 0) + If(txtNonQualiDepAdditions.Text <> "", CDbl(txtNonQualiDepAdditions.Text), 0) + If(txtNonQualiDepTransfer.Text <> "", CDbl(txtNonQualiDepTransfer.Text), 0) - If(txtNonQualiDepDisposal.Text <> "", CDbl(txtNonQualiDepDisposal.Text), 0)
    End Sub

    ''' <summary>
    ''' Unless the Close button is pressed, gf_CloseForm is asked with the dirty state; Yes saves
    ''' through the toolbar's Save handler, and the flag is cleared whatever the answer, so the same
    ''' edits are not offered for saving twice.
    ''' </summary>
    Private Sub tabpQualifyingAndNon_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles tabpQualifyingAndNon.Leave
        If Not CloseToolStripButton.Pressed Then
            If gf_CloseForm(mblnDirty) = DialogResult.Yes Then
                ToolBar_Click(SaveToolStripButton, e)
            End If
            mblnDirty = Modified.Clean
        End If
    End Sub

#End Region


End Class
