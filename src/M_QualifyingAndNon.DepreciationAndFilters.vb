' Computes depreciation on additions for the form's qualifying and non-qualifying columns, and
' keeps the summary filter controls in step with two "all" checkboxes. The button handler reads
' the chosen subcategory's threshold and rate settings and lets the user confirm a rate in a
' percent dialog. It then picks a base for each column from the global asset and disposal flags,
' applies the rate, spreads the result over periods unless the year type is YEAR, and caps each
' column. Last, it runs the balance-carried-forward validation handlers. Both checkbox handlers
' map the same pair of checkbox states to one of four summary tabs, so that mapping must stay the
' same in both.
Partial Public Class M_QualifyingAndNon
    Inherits System.Windows.Forms.Form

    Private Sub btnQualiPercent_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnQualiPercent.Click
        Dim bUseThreshold As Boolean
        Dim nQualiBase As Double, nRatePercent As Double, nRateNumerator As Double, nRateDenominator As Double, nThresholdAmount As Double
        Dim nNonQBalCF As Double

        ' Without a selected subcategory there are no settings to look up, so the handler returns
        ' and no field changes.
        If cmbSubCat.SelectedValue Is Nothing Then
            Exit Sub
        End If
        nQualiBase = 0
        nNonQBalCF = 0

        ' The variables are passed ByRef and filled from the subcategory's stored settings; the
        ' retrieved percent becomes the dialog's starting rate.
        Call pclsComputationDepreciation.RetrieveSubCategoryThreshold(cmbSubCat.SelectedValue, bUseThreshold, nThresholdAmount, nRatePercent, nRateDenominator, nRateNumerator)

        Dim objPercent As New M_Percent(nRatePercent)
        objPercent.ShowDialog()

        ' Unless the dialog reports a compute click, no text box is touched.
        If objPercent.bComputeClick = True Then
            ' In this branch nThresholdAmount is the qualifying base. The non-qualifying base is
            ' whatever remains of the combined balances after nThresholdAmount is taken out.
            If bUseThreshold Then
                ' For example, with the asset flag set and the disposal flag clear, a qualifying
                ' balance of 80,000, a non-qualifying balance of 30,000 and a threshold of 50,000,
                ' the non-qualifying base is 110,000 - 50,000 = 60,000.
                If gDepAsset = True And gDepDisposal = False Then
                    nNonQBalCF = IsDBNumberNull(txtQualiACBalCF.Text) + IsDBNumberNull(txtNonQualiACBalCF.Text) - nThresholdAmount
                ElseIf gDepDisposal = True And gDepAsset = True Then
                    nNonQBalCF = IsDBNumberNull(txtQualiACBalCF.Text) + IsDBNumberNull(txtQualiACDisposal.Text) + (IsDBNumberNull(txtNonQualiACBalCF.Text) + IsDBNumberNull(txtNonQualiACDisposal.Text)) - nThresholdAmount
                ElseIf gDepDisposal = True And gDepAsset = False Then
                    ' When gDepAsset is False, additions are taken out of the balances, and when
                    ' gDepDisposal is True, disposals are added back. The four branches cover
                    ' every combination of the two flags.
                    nNonQBalCF = IsDBNumberNull(txtQualiACBalCF.Text) - IsDBNumberNull(txtQualiACAdditions.Text) + (IsDBNumberNull(txtQualiACDisposal.Text)) + (IsDBNumberNull(txtNonQualiACBalCF.Text) - IsDBNumberNull(txtNonQualiACAdditions.Text) + IsDBNumberNull(txtNonQualiACDisposal.Text)) - nThresholdAmount
                ElseIf gDepDisposal = False And gDepAsset = False Then
                    nNonQBalCF = IsDBNumberNull(txtQualiACBalCF.Text) - IsDBNumberNull(txtQualiACAdditions.Text) + (IsDBNumberNull(txtNonQualiACBalCF.Text) - IsDBNumberNull(txtNonQualiACAdditions.Text)) - nThresholdAmount
                End If
                ' nThresholdAmount can exceed the combined balance, so the remainder is floored at zero.
                If nNonQBalCF < 0 Then
                    nNonQBalCF = 0
                End If

                nQualiBase = nThresholdAmount
            Else
                ' Without a threshold, each column's base is its own balance, adjusted for the
                ' flags in the same way as above.
                If gDepAsset = True And gDepDisposal = False Then
                    nQualiBase = IsDBNumberNull(txtQualiACBalCF.Text)
                    nNonQBalCF = IsDBNumberNull(txtNonQualiACBalCF.Text)
                ElseIf gDepDisposal = True And gDepAsset = True Then
                    nQualiBase = IsDBNumberNull(txtQualiACBalCF.Text) + IsDBNumberNull(txtQualiACDisposal.Text)
                    nNonQBalCF = IsDBNumberNull(txtNonQualiACBalCF.Text) + IsDBNumberNull(txtNonQualiACDisposal.Text)
                ElseIf gDepDisposal = True And gDepAsset = False Then
                    nQualiBase = IsDBNumberNull(txtQualiACBalCF.Text) - IsDBNumberNull(txtQualiACAdditions.Text) + (IsDBNumberNull(txtQualiACDisposal.Text))
                    nNonQBalCF = IsDBNumberNull(txtNonQualiACBalCF.Text) - IsDBNumberNull(txtNonQualiACAdditions.Text) + IsDBNumberNull(txtNonQualiACDisposal.Text)
                ElseIf gDepDisposal = False And gDepAsset = False Then
                    nQualiBase = IsDBNumberNull(txtQualiACBalCF.Text) - IsDBNumberNull(txtQualiACAdditions.Text)
                    nNonQBalCF = IsDBNumberNull(txtNonQualiACBalCF.Text) - IsDBNumberNull(txtNonQualiACAdditions.Text)
                End If
            End If

            ' Each base is multiplied by percent/100 and by denominator/numerator from the dialog.
            ' For example, a base of 50,000 at 20 percent with a 1/1 fraction gives 10,000. The
            ' result is stored as text, and the later steps read it back from the box.
            txtQualiDepAdditions.Text = nQualiBase * (IsDBNumberNull(objPercent.nPercent) / 100) * (IsDBNumberNull(objPercent.nDenominator) / IsDBNumberNull(objPercent.nNumerator))
            txtNonQualiDepAdditions.Text = nNonQBalCF * (IsDBNumberNull(objPercent.nPercent) / 100) * (IsDBNumberNull(objPercent.nDenominator) / IsDBNumberNull(objPercent.nNumerator))

            If gTransactionYearType <> "YEAR" Then
                ' For a year type other than YEAR, the yearly figure is split evenly over the
                ' number of periods that retrieveMaxPeriod returns. For example, 10,000 over 12
                ' periods gives about 833.33.
                txtQualiDepAdditions.Text = CDbl(txtQualiDepAdditions.Text) * (1 / CInt(retrieveMaxPeriod("")))
                txtNonQualiDepAdditions.Text = CDbl(txtNonQualiDepAdditions.Text) * (1 / CInt(retrieveMaxPeriod("")))
            End If

            Dim nQualiTotal As Double = 0
            ' The existing total is the historical adjustment plus balance brought forward plus
            ' transfer, minus disposal, with blank boxes counted as 0. Additions are capped so
            ' that this total plus additions does not exceed the cost balance carried forward. For
            ' example, cost 100,000, total 95,000 and computed 10,000 give 5,000. If the total
            ' already exceeds cost, the negative remainder is floored at 0.
            nQualiTotal = (If(txtQualiDepHistoricalAdj.Text <> "", CDbl(txtQualiDepHistoricalAdj.Text), 0) + If(txtQualiDepBalBF.Text <> "", CDbl(txtQualiDepBalBF.Text), 0) + If(txtQualiDepTransfer.Text <> "", CDbl(txtQualiDepTransfer.Text), 0)) - If(txtQualiDepDisposal.Text <> "", CDbl(txtQualiDepDisposal.Text), 0)
            If IsDBNumberNull(txtQualiDepAdditions.Text) > IsDBNumberNull(txtQualiACBalCF.Text) - nQualiTotal Then
                txtQualiDepAdditions.Text = IsDBNumberNull(txtQualiACBalCF.Text) - nQualiTotal
                If IsDBNumberNull(txtQualiDepAdditions.Text) < 0 Then
                    txtQualiDepAdditions.Text = 0
                End If
            End If

            Dim nNonQualiTotal As Double = 0
            ' This applies the same cap to the non-qualifying column, using its own boxes.
            nNonQualiTotal = (If(txtNonQualiDepHistoricalAdj.Text <> "", CDbl(txtNonQualiDepHistoricalAdj.Text), 0) + If(txtNonQualiDepBalBF.Text <> "", CDbl(txtNonQualiDepBalBF.Text), 0) + If(txtNonQualiDepTransfer.Text <> "", CDbl(txtNonQualiDepTransfer.Text), 0)) - If(txtNonQualiDepDisposal.Text <> "", CDbl(txtNonQualiDepDisposal.Text), 0)
            If IsDBNumberNull(txtNonQualiDepAdditions.Text) > IsDBNumberNull(txtNonQualiACBalCF.Text) - nNonQualiTotal Then
                txtNonQualiDepAdditions.Text = IsDBNumberNull(txtNonQualiACBalCF.Text) - nNonQualiTotal
                If IsDBNumberNull(txtNonQualiDepAdditions.Text) < 0 Then
                    txtNonQualiDepAdditions.Text = 0
                End If
            End If

            ' The validation handlers are called directly with Nothing for sender and e, so they
            ' must not rely on either. They run only after both addition boxes hold their final
            ' values.
            Call txtQualiDepBalCF_Validated(Nothing, Nothing)
            Call txtNonQualiDepBalCF_Validated(Nothing, Nothing)

        End If

    End Sub

    ''' <summary>
    ''' The tab is chosen from the combined checkbox state: tab 1 when both boxes are checked, 2 for
    ''' subcategory only, 3 for period only, and 4 for neither. Only tab 4 re-enables the category
    ''' combos. cboPeriod is touched only when the year type is not YEAR.
    ''' </summary>
    Private Sub chkAll_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAllSubCat.CheckedChanged
        If chkAllSubCat.Checked = True Then
            If chkAllPeriod.Checked = True Then
                cboMCat.Enabled = False
                cboSCat.Enabled = False
                If gTransactionYearType <> "YEAR" Then
                    cboPeriod.Enabled = False
                End If
                pclsQualifyingAndNon.SummarySelectTab(Me, 1)
            Else
                cboMCat.Enabled = False
                cboSCat.Enabled = False
                If gTransactionYearType <> "YEAR" Then
                    cboPeriod.Enabled = False
                End If
                pclsQualifyingAndNon.SummarySelectTab(Me, 2)
            End If
        Else
            If chkAllPeriod.Checked = True Then
                cboMCat.Enabled = False
                cboSCat.Enabled = False
                If gTransactionYearType <> "YEAR" Then
                    cboPeriod.Enabled = False
                End If
                pclsQualifyingAndNon.SummarySelectTab(Me, 3)
            Else
                cboMCat.Enabled = True
                cboSCat.Enabled = True
                If gTransactionYearType <> "YEAR" Then
                    cboPeriod.Enabled = True
                End If
                pclsQualifyingAndNon.SummarySelectTab(Me, 4)
            End If
        End If
    End Sub

    ''' <summary>
    ''' This handler mirrors chkAll_CheckedChanged with the checkbox roles swapped, so the same pair
    ''' of states selects the same tab whichever box changed.
    ''' </summary>
    Private Sub chkAllPeriod_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAllPeriod.CheckedChanged
        If chkAllPeriod.Checked = True Then
            If chkAllSubCat.Checked = True Then
                cboMCat.Enabled = False
                cboSCat.Enabled = False
                If gTransactionYearType <> "YEAR" Then
                    cboPeriod.Enabled = False
                End If
                pclsQualifyingAndNon.SummarySelectTab(Me, 1)
            Else
                cboMCat.Enabled = False
                cboSCat.Enabled = False
                If gTransactionYearType <> "YEAR" Then
                    cboPeriod.Enabled = False
                End If
                pclsQualifyingAndNon.SummarySelectTab(Me, 3)
            End If
        Else
            If chkAllSubCat.Checked = True Then
                cboMCat.Enabled = False
                cboSCat.Enabled = False
                If gTransactionYearType <> "YEAR" Then
                    cboPeriod.Enabled = False
                End If
                pclsQualifyingAndNon.SummarySelectTab(Me, 2)
            Else
                cboMCat.Enabled = True
                cboSCat.Enabled = True
                If gTransactionYearType <> "YEAR" Then
                    cboPeriod.Enabled = True
                End If
                pclsQualifyingAndNon.SummarySelectTab(Me, 4)
            End If
        End If
    End Sub

End Class
