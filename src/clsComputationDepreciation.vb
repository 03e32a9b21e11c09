' Computes depreciation additions for ticked asset subcategories and writes them to
' M_QualifyingAndNon_Main. gf_IntializeForm binds the period and category combos and then calls
' RetrieveQualiyingAndNon, which loads the grid from a stored procedure and appends the Select
' checkbox column that gf_SaveRecord later reads. For each ticked row, gf_SaveRecord reads rate
' and threshold settings through RetrieveSubCategoryThreshold and derives qualifying and
' non-qualifying additions from the grid's hidden amount columns. It caps them using
' retrieveCFQualiAndNon, then either updates the existing AP rows or inserts a four-row set.
' Company and year come from gCompanyID and gCurrentYear, and the formulas switch on gDepAsset,
' gDepDisposal and gTransactionYearType.
Imports System.Data
Imports System.Data.SqlClient
Imports System.Windows.Forms


''' <summary>
''' Logic for the depreciation computation screen; it keeps no fields of its own and reads and
''' writes the controls of the M_ComputationDepreciation form passed into each method.
''' </summary>
Public Class clsComputationDepreciation
    Inherits clsData

    ''' <summary>
    ''' The parameterless overrides have no body, so a call through clsData returns the type's
    ''' default (False or Nothing); the overloads taking the form do the work.
    ''' </summary>
    Public Overrides Function gf_DeleteRecord() As Boolean

    End Function

    Public Overrides Function gf_IntializeForm() As Boolean

    End Function

    Public Overrides Function gf_RetrieveRecord() As DataSet

    End Function

    Public Overrides Function gf_SaveRecord() As Boolean

    End Function

    Public Overrides Function gf_Validate() As Boolean

    End Function


    ''' <summary>
    ''' Fills the period, main category and subcategory combos, loads the grid, and sets period
    ''' visibility by year type. Order matters: the subcategory query and the grid's stored
    ''' procedure both read SelectedValue from combos bound earlier in this method.
    ''' </summary>
    Public Overloads Function gf_IntializeForm(ByRef inForm As M_ComputationDepreciation) As Boolean
        'To intialize the value in control after retrieve the data

        Dim sSQLcmd As String
        Dim rsData As DataSet
        Try

            ' FiscalMonth is cast to int for ordering so periods sort numerically, e.g. 2 before
            ' 10, instead of as text; the one column serves as both display text and value.
            sSQLcmd = "Select FiscalMonth From M_Period Where CompanyID ='" & gCompanyID & "' AND FiscalYear ='" & gCurrentYear & "'Order by CAST(FiscalMonth AS int)"
            rsData = clsConnection.gf_ExecuteDataset(sSQLcmd)
            With inForm.cboPeriod
                ' DropDownList stops free typing, so the selection can only be one of the bound
                ' periods.
                .DropDownStyle = ComboBoxStyle.DropDownList
                .DataSource = rsData.Tables(0)
                .DisplayMember = rsData.Tables(0).Columns(0).ToString
                .ValueMember = rsData.Tables(0).Columns(0).ToString

            End With
            ' In YEAR mode there is no period choice: the combo and its label are hidden and the
            ' period returned by retrieveMaxPeriod is selected through Text, so the grid load
            ' below uses that period. Other year types show the combo for the user to pick.
            If gTransactionYearType = "YEAR" Then
                inForm.cboPeriod.Visible = False
                inForm.lblPeriod.Visible = False
                inForm.cboPeriod.Text = FinDefTax.clsExtended.retrieveMaxPeriod("")

            Else
                inForm.cboPeriod.Visible = True
                inForm.lblPeriod.Visible = True

            End If

            ' The inner join limits the list to main categories that have at least one subcategory
            ' for the company; DISTINCT removes the repeats the join produces when a category has
            ' several subcategories. Description is shown and CategoryID is the value.
            sSQLcmd = "Select Distinct M_MainCategory.CategoryID, M_MainCategory.Description From M_MainCategory INNER JOIN M_SubCategory ON  M_MainCategory.CategoryID = M_SubCategory.CategoryID Where M_MainCategory.CompanyID ='" & gCompanyID & "' AND M_SubCategory.CompanyID='" & gCompanyID & "'  ORDER BY Description"
            rsData = clsConnection.gf_ExecuteDataset(sSQLcmd)
            With inForm.cboMCat
                .DropDownStyle = ComboBoxStyle.DropDownList
                .DataSource = rsData.Tables(0)
                .DisplayMember = rsData.Tables(0).Columns(1).ToString
                .ValueMember = rsData.Tables(0).Columns(0).ToString
                .Enabled = True
            End With

            ' Subcategories are loaded once, for whichever main category is selected right after
            ' binding, which is the first by description when the list is not empty.
            rsData.Dispose()
            rsData = clsConnection.gf_ExecuteDataset("Select SubCategoryID, Description From M_SubCategory Where CompanyID ='" & gCompanyID & "' AND CategoryID='" & inForm.cboMCat.SelectedValue & "'  ORDER BY Description ")

            With inForm.cboSCat
                .DropDownStyle = ComboBoxStyle.DropDownList
                .DataSource = rsData.Tables(0)
                .DisplayMember = rsData.Tables(0).Columns(1).ToString
                .ValueMember = rsData.Tables(0).Columns(0).ToString
                .Enabled = True
            End With

            ' The grid loads only after all three combos are bound, because its stored procedure
            ' parameters are taken from their selected values.
            RetrieveQualiyingAndNon(inForm)

            gclsLogin.gf_Login(inForm, "M_ComputationDepreciation", gGroupId)

            ' The year-type rule is applied a second time after the login call, so the period
            ' combo ends in the state set here regardless of what that call changed.
            If gTransactionYearType = "YEAR" Then
                inForm.cboPeriod.Visible = False
                inForm.lblPeriod.Visible = False
                inForm.cboPeriod.Text = FinDefTax.clsExtended.retrieveMaxPeriod("")

            Else
                inForm.cboPeriod.Visible = True
                inForm.lblPeriod.Visible = True

            End If

        Catch ex As Exception
            ' Failures are reported through gf_ErrorHandler and not rethrown, so controls bound
            ' before the failure keep their new state.
            gclsError.gf_ErrorHandler(ex, True)

        End Try

    End Function
    ''' <summary>
    ''' Computes and stores the depreciation addition for each ticked grid row. Returns False when
    ''' no row is ticked or when an exception is caught. Each row's writes are issued as separate
    ''' calls, and no transaction is opened here.
    ''' </summary>
    Public Overloads Function gf_SaveRecord(ByRef inForm As M_ComputationDepreciation) As Boolean
        ' *************************************************************************
        ' Purpose   	:- To save data to respective table.
        ' *************************************************************************

        Dim sReturn As Boolean
        Dim iRow As Integer
        Dim sSql As String
        Dim rsData As DataSet

        Dim CompanyID As SqlParameter
        Dim FiscalYear As SqlParameter
        Dim FiscalMonth As SqlParameter
        Dim SubCategoryID As SqlParameter
        Dim DataType As SqlParameter
        Dim CodeType As SqlParameter
        Dim HistoricalAdjustment As SqlParameter
        Dim Addition As SqlParameter
        Dim Disposal As SqlParameter
        Dim FinanceType As SqlParameter

        Dim iCount As Integer

        Try
            ' sReturn starts True and is cleared only by the no-selection check or the catch.
            sReturn = True
            ' *********************************************************
            'Check whether any record is selected in the grid.
            For iCount = 0 To inForm.dgComputationOfDep.RowCount - 1
                ' The Select checkbox column is added by RetrieveQualiyingAndNon, so the grid must
                ' have been loaded through it first. Any single ticked row sets iRow to 1; the
                ' loop still scans every row.
                If inForm.dgComputationOfDep.Rows(iCount).Cells("Select").Value = True Then
                    iRow = 1
                End If
            Next

            ' With nothing ticked, a NoSubCatSelect warning is shown and the method returns False
            ' before any database call.
            If iRow <= 0 Then
                sReturn = False
                gclsError.gf_ErrorHandler("NoSubCatSelect", MessageBoxButtons.OK, MessageBoxIcon.Warning, True)
                Return sReturn
            End If

            With inForm.ProgressBar
                ' The bar advances once per grid row, ticked or not, so its maximum is the full
                ' row count.
                .Maximum = inForm.dgComputationOfDep.RowCount
            End With

            Dim iRowCount As Integer
            Dim dQuantLifying As Double
            Dim sUseThreshold As Boolean
            Dim dThresholdAmt As Double
            Dim dDepreciationRatePercentage As Double
            Dim dDepreciationRateDenominator As Double
            Dim dDepreciationRateNumerator As Double

            Dim dAdditionQuantifying As Double
            Dim dAdditionNonQuantifying As Double

            Dim dqualifyingAmount As Double
            Dim dNonQualifyingAmount As Double

            ' Main pass: each ticked row is computed and written on its own. The rate variables
            ' are declared outside this loop and only the two additions are reset per row, so the
            ' rate outputs carry over from the previous row if RetrieveSubCategoryThreshold finds
            ' no subcategory row.
            For iCount = 0 To inForm.dgComputationOfDep.RowCount - 1
                If inForm.dgComputationOfDep.Rows(iCount).Cells("Select").Value = True Then

                    ' *********************************************************
                    'to retrieve threshold of the subcategoryid
                    dAdditionQuantifying = 0
                    dAdditionNonQuantifying = 0

                    'Note - Calculation of adiition depends on the gDepAsset value and gDepDisposal value.
                    RetrieveSubCategoryThreshold(inForm.dgComputationOfDep.Rows(iCount).Cells("SubCategoryID").Value, sUseThreshold, dThresholdAmt, dDepreciationRatePercentage, dDepreciationRateDenominator, dDepreciationRateNumerator)

                    ' Threshold mode: the qualifying addition is based on the threshold amount
                    ' itself, and the non-qualifying addition on how far the combined qualifying
                    ' plus non-qualifying base exceeds the threshold. The four flag branches only
                    ' change how that combined base is built from the carried-forward, disposal
                    ' and addition columns.
                    If sUseThreshold = True Then
                        ' Example with gDepAsset True and gDepDisposal False: cf_Quanlifying
                        ' 8,000, cf_NonQuanlifying 4,000 and threshold 5,000 give a base of 7,000;
                        ' at 10 percent with a gDepValue1/gDepValue2 ratio of 1, qualifying
                        ' becomes 500 and non-qualifying 700.
                        If gDepAsset = True And gDepDisposal = False Then
                            'Accumulated C/f = Accumulated C/f + Accumulated Addition - Existing Threshold
                            dQuantLifying = (CDbl((inForm.dgComputationOfDep.Rows(iCount).Cells("cf_Quanlifying").Value) + (inForm.dgComputationOfDep.Rows(iCount).Cells("cf_NonQuanlifying").Value) - dThresholdAmt))
                        ElseIf gDepDisposal = True And gDepAsset = True Then
                            'Accumulated C/f = Accumulated C/f + Accumulated Disposal Quantitfying + Addition - Existing Threshold
                            dQuantLifying = (CDbl(((inForm.dgComputationOfDep.Rows(iCount).Cells("cf_Quanlifying").Value) + (inForm.dgComputationOfDep.Rows(iCount).Cells("Dis_Quanlifying").Value)) + ((inForm.dgComputationOfDep.Rows(iCount).Cells("cf_NonQuanlifying").Value) + (inForm.dgComputationOfDep.Rows(iCount).Cells("Dis_NonQuanlifying").Value)) - dThresholdAmt))
                        ElseIf gDepDisposal = True And gDepAsset = False Then
                            'Accumulated C/f = Accumulated C/f - Depreciation Addition + Accumulated Disposal Quantitfying + Addition - Existing Threshold
                            dQuantLifying = (CDbl(((inForm.dgComputationOfDep.Rows(iCount).Cells("cf_Quanlifying").Value) - (inForm.dgComputationOfDep.Rows(iCount).Cells("Add_Quanlifying").Value) + (inForm.dgComputationOfDep.Rows(iCount).Cells("Dis_Quanlifying").Value)) + ((inForm.dgComputationOfDep.Rows(iCount).Cells("cf_NonQuanlifying").Value) - (inForm.dgComputationOfDep.Rows(iCount).Cells("Add_NonQuanlifying").Value) + (inForm.dgComputationOfDep.Rows(iCount).Cells("Dis_NonQuanlifying").Value)) - dThresholdAmt))
                        ElseIf gDepDisposal = False And gDepAsset = False Then
                            'Accumulated C/f = (Accumulated C/f - Addition) - Existing Threshold
                            dQuantLifying = (CDbl(((inForm.dgComputationOfDep.Rows(iCount).Cells("cf_Quanlifying").Value) - (inForm.dgComputationOfDep.Rows(iCount).Cells("Add_Quanlifying").Value)) + ((inForm.dgComputationOfDep.Rows(iCount).Cells("cf_NonQuanlifying").Value) - (inForm.dgComputationOfDep.Rows(iCount).Cells("Add_NonQuanlifying").Value)) - dThresholdAmt))
                        End If
                        ' A base below the threshold is floored at zero, so that row gets no
                        ' non-qualifying addition.
                        If dQuantLifying < 0 Then
                            dQuantLifying = 0
                        End If
                        ' A positive percentage takes precedence; the fraction pair is used only
                        ' when the percentage is zero or less and both its fields are non-zero.
                        ' With neither, both additions stay at the zero set for this row.
                        If dDepreciationRatePercentage > 0 Then
                            ' gDepValue1/gDepValue2 scales the rate; with percentage 10, threshold
                            ' 5,000 and a ratio of 6/12, the qualifying addition is 250.
                            dAdditionQuantifying = (dThresholdAmt * (dDepreciationRatePercentage / 100) * (gDepValue1 / gDepValue2))
                            dAdditionNonQuantifying = (dQuantLifying * (dDepreciationRatePercentage / 100) * (gDepValue1 / gDepValue2))
                        ElseIf Not dDepreciationRateDenominator = 0 And Not dDepreciationRateNumerator = 0 Then
                            ' Here the rate factor is DepreciationRateDenominator divided by
                            ' DepreciationRateNumerator, e.g. fields of 1 and 5 give 0.2.
                            dAdditionQuantifying = (dThresholdAmt * (dDepreciationRateDenominator / dDepreciationRateNumerator) * (gDepValue1 / gDepValue2))
                            dAdditionNonQuantifying = (dQuantLifying * (dDepreciationRateDenominator / dDepreciationRateNumerator) * (gDepValue1 / gDepValue2))
                        End If

                    Else
                        ' Without a threshold, each addition is its own base times the rate:
                        ' qualifying columns feed the qualifying addition and non-qualifying
                        ' columns the non-qualifying one. Example with gDepAsset True and
                        ' gDepDisposal False: cf_Quanlifying 10,000 at 20 percent with a
                        ' gDepValue1/gDepValue2 ratio of 1 gives 2,000.
                        If dDepreciationRatePercentage > 0 Then
                            If gDepAsset = True And gDepDisposal = False Then
                                'Addition Quantifying = Accumulated C/f * Depreciation rate
                                dAdditionQuantifying = (((inForm.dgComputationOfDep.Rows(iCount).Cells("cf_Quanlifying").Value)) * (dDepreciationRatePercentage / 100)) * (gDepValue1 / gDepValue2)
                                dAdditionNonQuantifying = (((inForm.dgComputationOfDep.Rows(iCount).Cells("cf_NonQuanlifying").Value)) * (dDepreciationRatePercentage / 100)) * (gDepValue1 / gDepValue2)
                            ElseIf gDepDisposal = True And gDepAsset = True Then
                                'Addition Quantifying = (Accumulated C/f + Accumulated Disposal Quantifying) x Depreciation Rates
                                dAdditionQuantifying = (((inForm.dgComputationOfDep.Rows(iCount).Cells("cf_Quanlifying").Value) + (inForm.dgComputationOfDep.Rows(iCount).Cells("Dis_Quanlifying").Value)) * (dDepreciationRatePercentage / 100)) * (gDepValue1 / gDepValue2)
                                dAdditionNonQuantifying = (((inForm.dgComputationOfDep.Rows(iCount).Cells("cf_NonQuanlifying").Value) + (inForm.dgComputationOfDep.Rows(iCount).Cells("Dis_NonQuanlifying").Value)) * (dDepreciationRatePercentage / 100)) * (gDepValue1 / gDepValue2)
                            ElseIf gDepDisposal = True And gDepAsset = False Then
                                'Addition Quantifying = (Accumulated C/f - Accumulated Depreciation Addition + Accumulated Disposal Quantifying) x Depreciation Rates
                                dAdditionQuantifying = ((((inForm.dgComputationOfDep.Rows(iCount).Cells("cf_Quanlifying").Value) - (inForm.dgComputationOfDep.Rows(iCount).Cells("Add_Quanlifying").Value)) + (inForm.dgComputationOfDep.Rows(iCount).Cells("Dis_Quanlifying").Value)) * (dDepreciationRatePercentage / 100)) * (gDepValue1 / gDepValue2)
                                dAdditionNonQuantifying = ((((inForm.dgComputationOfDep.Rows(iCount).Cells("cf_NonQuanlifying").Value) - (inForm.dgComputationOfDep.Rows(iCount).Cells("Add_NonQuanlifying").Value)) + (inForm.dgComputationOfDep.Rows(iCount).Cells("Dis_NonQuanlifying").Value)) * (dDepreciationRatePercentage / 100)) * (gDepValue1 / gDepValue2)
                            ElseIf gDepDisposal = False And gDepAsset = False Then
                                'Addition Quantifying = (Accumulated C/f - Accumulated Depreciation Addition) x Depreciation Rates
                                dAdditionQuantifying = (((inForm.dgComputationOfDep.Rows(iCount).Cells("cf_Quanlifying").Value) - (inForm.dgComputationOfDep.Rows(iCount).Cells("Add_Quanlifying").Value)) * (dDepreciationRatePercentage / 100)) * (gDepValue1 / gDepValue2)
                                dAdditionNonQuantifying = (((inForm.dgComputationOfDep.Rows(iCount).Cells("cf_NonQuanlifying").Value) - (inForm.dgComputationOfDep.Rows(iCount).Cells("Add_NonQuanlifying").Value)) * (dDepreciationRatePercentage / 100)) * (gDepValue1 / gDepValue2)
                            End If
                        Else
                            ' Same four base formulas as the percentage branch, with the rate
                            ' factor taken from the denominator and numerator fields; skipped
                            ' entirely if either field is zero, which leaves both additions at
                            ' zero.
                            If Not dDepreciationRateDenominator = 0 And Not dDepreciationRateNumerator = 0 Then
                                If gDepAsset = True And gDepDisposal = False Then
                                    dAdditionQuantifying = (((inForm.dgComputationOfDep.Rows(iCount).Cells("cf_Quanlifying").Value)) * (dDepreciationRateDenominator / dDepreciationRateNumerator)) * (gDepValue1 / gDepValue2)
                                    dAdditionNonQuantifying = (((inForm.dgComputationOfDep.Rows(iCount).Cells("cf_NonQuanlifying").Value)) * (dDepreciationRateDenominator / dDepreciationRateNumerator)) * (gDepValue1 / gDepValue2)
                                ElseIf gDepDisposal = True And gDepAsset = True Then
                                    dAdditionQuantifying = (((inForm.dgComputationOfDep.Rows(iCount).Cells("cf_Quanlifying").Value) + (inForm.dgComputationOfDep.Rows(iCount).Cells("Dis_Quanlifying").Value)) * (dDepreciationRateDenominator / dDepreciationRateNumerator)) * (gDepValue1 / gDepValue2)
                                    dAdditionNonQuantifying = (((inForm.dgComputationOfDep.Rows(iCount).Cells("cf_NonQuanlifying").Value) + (inForm.dgComputationOfDep.Rows(iCount).Cells("Dis_NonQuanlifying").Value)) * (dDepreciationRateDenominator / dDepreciationRateNumerator)) * (gDepValue1 / gDepValue2)
                                ElseIf gDepDisposal = True And gDepAsset = False Then
                                    dAdditionQuantifying = ((((inForm.dgComputationOfDep.Rows(iCount).Cells("cf_Quanlifying").Value) - (inForm.dgComputationOfDep.Rows(iCount).Cells("Add_Quanlifying").Value)) + (inForm.dgComputationOfDep.Rows(iCount).Cells("Dis_Quanlifying").Value)) * (dDepreciationRateDenominator / dDepreciationRateNumerator)) * (gDepValue1 / gDepValue2)
                                    dAdditionNonQuantifying = ((((inForm.dgComputationOfDep.Rows(iCount).Cells("cf_NonQuanlifying").Value) - (inForm.dgComputationOfDep.Rows(iCount).Cells("Add_NonQuanlifying").Value)) + (inForm.dgComputationOfDep.Rows(iCount).Cells("Dis_NonQuanlifying").Value)) * (dDepreciationRateDenominator / dDepreciationRateNumerator)) * (gDepValue1 / gDepValue2)
                                ElseIf gDepDisposal = False And gDepAsset = False Then
                                    dAdditionQuantifying = ((((inForm.dgComputationOfDep.Rows(iCount).Cells("cf_Quanlifying").Value) - (inForm.dgComputationOfDep.Rows(iCount).Cells("Add_Quanlifying").Value))) * (dDepreciationRateDenominator / dDepreciationRateNumerator)) * (gDepValue1 / gDepValue2)
                                    dAdditionNonQuantifying = ((((inForm.dgComputationOfDep.Rows(iCount).Cells("cf_NonQuanlifying").Value) - (inForm.dgComputationOfDep.Rows(iCount).Cells("Add_NonQuanlifying").Value))) * (dDepreciationRateDenominator / dDepreciationRateNumerator)) * (gDepValue1 / gDepValue2)
                                End If
                            End If
                        End If
                    End If


                    ' Outside YEAR mode, the yearly addition is spread over the periods: each
                    ' amount is divided by the IsDBNumberNull form of retrieveMaxPeriod's result.
                    ' If that value is 12, an addition of 1,200 becomes 100.
                    If Not gTransactionYearType = "YEAR" Then
                        dAdditionQuantifying = dAdditionQuantifying * 1 / clsExtended.IsDBNumberNull(clsExtended.retrieveMaxPeriod(""))
                        dAdditionNonQuantifying = dAdditionNonQuantifying * 1 / clsExtended.IsDBNumberNull(clsExtended.retrieveMaxPeriod(""))
                    End If

                    rsData = New DataSet
                    dqualifyingAmount = 0

                    ' The amount already held is read with sExcludeAddition True, so the Addition
                    ' value this method is about to overwrite is not counted in it.
                    dqualifyingAmount = retrieveCFQualiAndNon(inForm.dgComputationOfDep.Rows(iCount).Cells("SubCategoryID").Value(), inForm.dgComputationOfDep.Rows(iCount).Cells("FiscalMonth").Value(), "QUALIFYING", "AP", True)

                    ' Cap: the addition may not exceed cf_Quanlifying minus the amount already
                    ' held. Example: cf_Quanlifying 10,000, held 9,500 and a computed 2,000 leave
                    ' 500; a held amount above cf_Quanlifying gives negative room, which is
                    ' floored to zero.
                    If dAdditionQuantifying > (inForm.dgComputationOfDep.Rows(iCount).Cells("cf_Quanlifying").Value - dqualifyingAmount) Then
                        dAdditionQuantifying = CDbl(inForm.dgComputationOfDep.Rows(iCount).Cells("cf_Quanlifying").Value - dqualifyingAmount)
                        If dAdditionQuantifying < 0 Then
                            dAdditionQuantifying = 0
                        End If
                    End If

                    dNonQualifyingAmount = 0

                    dNonQualifyingAmount = retrieveCFQualiAndNon(inForm.dgComputationOfDep.Rows(iCount).Cells("SubCategoryID").Value(), inForm.dgComputationOfDep.Rows(iCount).Cells("FiscalMonth").Value(), "NONQUALIFYING", "AP", True)

                    ' The same cap for the non-qualifying side, measured against cf_NonQuanlifying
                    ' and the NONQUALIFYING AP amount.
                    If dAdditionNonQuantifying > (inForm.dgComputationOfDep.Rows(iCount).Cells("cf_NonQuanlifying").Value - dNonQualifyingAmount) Then
                        dAdditionNonQuantifying = CDbl(inForm.dgComputationOfDep.Rows(iCount).Cells("cf_NonQuanlifying").Value - dNonQualifyingAmount)
                        If dAdditionNonQuantifying < 0 Then
                            dAdditionNonQuantifying = 0
                        End If
                    End If


                    ' Existence test for this subcategory and period in the current year. It does
                    ' not filter DataType or CodeType, so any existing row sends control to the
                    ' update branch, which touches only the two AP rows.
                    rsData = clsConnection.gf_ExecuteDataset("Select * From M_QualifyingAndNon_Main Where CompanyID ='" & gCompanyID & "' AND SubCategoryID ='" & inForm.dgComputationOfDep.Rows(iCount).Cells("SubCategoryID").Value & "' AND FiscalYear ='" & gCurrentYear & "' AND CAST(FiscalMonth as int)='" & inForm.dgComputationOfDep.Rows(iCount).Cells("FiscalMonth").Value & "'")

                    If rsData.Tables(0).Rows.Count > 0 Then
                        ' Amounts go into the SQL text with InvariantCulture so the decimal
                        ' separator is a dot whatever the regional settings; 1234.5 is written as
                        ' 1234.5 and not 1234,5.
                        sSql = "UPDATE M_QualifyingAndNon_Main SET Addition =" & dAdditionQuantifying.ToString(System.Globalization.CultureInfo.InvariantCulture) & _
                            " WHERE" & vbTab & "CompanyID ='" & gCompanyID & "'" & " AND " _
                            & "SubCategoryID = '" & inForm.dgComputationOfDep.Rows(iCount).Cells("SubCategoryID").Value & "' AND " _
                            & " FiscalYear ='" & gCurrentYear & "' AND " _
                            & " FiscalMonth ='" & inForm.dgComputationOfDep.Rows(iCount).Cells("FiscalMonth").Value & "' AND " _
                            & " DataType ='QUALIFYING' AND CodeType ='AP'"
                        ' gf_ExecuteDataset runs the UPDATE here; the returned dataset is
                        ' discarded, and only the side effect is used.
                        clsConnection.gf_ExecuteDataset(sSql)

                        sSql = "UPDATE M_QualifyingAndNon_Main SET Addition =" & dAdditionNonQuantifying.ToString(System.Globalization.CultureInfo.InvariantCulture) & _
                            " WHERE" & vbTab & "CompanyID ='" & gCompanyID & "'" & " AND " _
                            & "SubCategoryID = '" & inForm.dgComputationOfDep.Rows(iCount).Cells("SubCategoryID").Value & "' AND " _
                            & " FiscalYear ='" & gCurrentYear & "' AND " _
                            & " FiscalMonth ='" & inForm.dgComputationOfDep.Rows(iCount).Cells("FiscalMonth").Value & "' AND " _
                            & " DataType ='NONQUALIFYING' AND CodeType ='AP'"
                        clsConnection.gf_ExecuteDataset(sSql)
                    Else
                        ' *********************************************************
                        CompanyID = New SqlParameter("@CompanyID", SqlDbType.NVarChar, 20)
                        ' First computation for this subcategory and period: the parameter objects
                        ' are built once and reused for four insert calls, with only DataType,
                        ' CodeType and the amounts changed per pass.
                        FiscalYear = New SqlParameter("@FiscalYear", SqlDbType.NVarChar, 20)
                        FiscalMonth = New SqlParameter("@FiscalMonth", SqlDbType.NVarChar, 20)
                        SubCategoryID = New SqlParameter("@SubCategoryID", SqlDbType.NVarChar, 20)
                        DataType = New SqlParameter("@DataType", SqlDbType.NVarChar, 20)
                        CodeType = New SqlParameter("@CodeType", SqlDbType.NVarChar, 20)
                        HistoricalAdjustment = New SqlParameter("@HistoricalAdjustment", SqlDbType.Float, 20)
                        Addition = New SqlParameter("@Addition", SqlDbType.Float, 20)
                        Disposal = New SqlParameter("@Disposal", SqlDbType.Float, 20)
                        FinanceType = New SqlParameter("@FinanceType", SqlDbType.NVarChar, 20)

                        CompanyID.Value = gCompanyID
                        FiscalYear.Value = gCurrentYear
                        FiscalMonth.Value = inForm.dgComputationOfDep.Rows(iCount).Cells("FiscalMonth").Value
                        SubCategoryID.Value = inForm.dgComputationOfDep.Rows(iCount).Cells("SubCategoryID").Value
                        ' FinanceType comes from the hidden grid column and is the same for all
                        ' four inserted rows.
                        FinanceType.Value = inForm.dgComputationOfDep.Rows(iCount).Cells("FinanceType").Value

                        ' Inserts the full set: QUALIFYING and NONQUALIFYING for CodeType AP
                        ' carrying the computed additions, then the same pair for CSR with every
                        ' amount zero. HistoricalAdjustment and Disposal start at zero in all
                        ' four.
                        For iRowCount = 1 To 4

                            Select Case iRowCount
                                Case 1
                                    DataType.Value = "QUALIFYING"
                                    CodeType.Value = "AP"
                                    HistoricalAdjustment.Value = 0
                                    Addition.Value = dAdditionQuantifying
                                    Disposal.Value = 0
                                Case 2
                                    DataType.Value = "NONQUALIFYING"
                                    CodeType.Value = "AP"
                                    HistoricalAdjustment.Value = 0
                                    Addition.Value = dAdditionNonQuantifying
                                    Disposal.Value = 0
                                Case 3
                                    DataType.Value = "QUALIFYING"
                                    CodeType.Value = "CSR"
                                    HistoricalAdjustment.Value = 0
                                    Addition.Value = 0
                                    Disposal.Value = 0
                                Case 4
                                    DataType.Value = "NONQUALIFYING"
                                    CodeType.Value = "CSR"
                                    HistoricalAdjustment.Value = 0
                                    Addition.Value = 0
                                    Disposal.Value = 0
                            End Select

                            ' Each pass sends the same SqlParameter instances with their current
                            ' values, so the Select Case above must assign every varying field
                            ' before this call.
                            clsConnection.gf_ExecuteStoredProcedure(CommandType.StoredProcedure, _
                                        "Finproc_M_QualifyingAndNon_MainInsert", _
                                        New SqlParameter() {CompanyID, FiscalYear, FiscalMonth, SubCategoryID, DataType, CodeType, _
                                        HistoricalAdjustment, Addition, Disposal, FinanceType, Nothing})

                        Next
                    End If

                End If

                ' Sits outside the ticked-row check so the bar reaches its maximum after the last
                ' row.
                inForm.ProgressBar.Increment(1)
            Next

        Catch ex As Exception
            ' Any failure, including one rethrown by retrieveCFQualiAndNon, ends the whole loop:
            ' the remaining rows are not processed and False is returned.
            sReturn = False
            gclsError.gf_ErrorHandler(ex, True)
        End Try
        Return sReturn
    End Function

    ''' <summary>
    ''' Reads one subcategory's threshold flag, threshold amount and rate fields into the ByRef
    ''' outputs. When no row matches, the outputs keep the values the caller passed in. Errors are
    ''' reported and not rethrown, so the caller continues with whatever had already been assigned.
    ''' </summary>
    Sub RetrieveSubCategoryThreshold(ByRef sSubCatId As String, ByRef sUseThreshold As Boolean, ByRef dThresholdAmt As Double, ByRef dDepreciationRatePercentage As Double, ByRef dDepreciationRateDenominator As Double, ByRef dDepreciationRateNumerator As Double)
        Dim rsData As DataSet


        Try

            ' Only the first matching row is used; each column goes through IsDBBitNull or
            ' IsDBNumberNull before assignment.
            rsData = clsConnection.gf_ExecuteDataset("Select * From M_SubCategory Where CompanyID ='" & gCompanyID & "' AND SubCategoryID ='" & sSubCatId & "'")

            If rsData.Tables(0).Rows.Count > 0 Then
                sUseThreshold = clsExtended.IsDBBitNull(rsData.Tables(0).Rows(0).Item("UseThreshold"))
                dThresholdAmt = clsExtended.IsDBNumberNull(rsData.Tables(0).Rows(0).Item("ThresholdAmount"))
                dDepreciationRatePercentage = clsExtended.IsDBNumberNull(rsData.Tables(0).Rows(0).Item("DepreciationRatePercentage"))
                dDepreciationRateDenominator = clsExtended.IsDBNumberNull(rsData.Tables(0).Rows(0).Item("DepreciationRateDenominator"))
                dDepreciationRateNumerator = clsExtended.IsDBNumberNull(rsData.Tables(0).Rows(0).Item("DepreciationRateNumerator"))
            End If
        Catch ex As Exception
            gclsError.gf_ErrorHandler(ex, True)
        End Try
    End Sub
    ''' <summary>
    ''' Reloads the grid from Finproc_M_ComputationDepreciation_Select using the current combo and
    ''' checkbox selections, hides the amount columns, and appends the Select checkbox column. Must
    ''' run before gf_SaveRecord, whose row loop reads the Select cell and the hidden columns by
    ''' name.
    ''' </summary>
    Public Sub RetrieveQualiyingAndNon(ByRef inForm As M_ComputationDepreciation)

        Dim rsData As DataSet
        Dim paramYear As SqlParameter
        Dim paramPeriod As SqlParameter
        Dim paramCompanyID As SqlParameter

        Dim paramMaincatId As SqlParameter
        Dim paramSubCatId As SqlParameter
        Dim paramShowAllSubCat As SqlParameter
        Dim paramShowAllMainCat As SqlParameter

        Dim sSQLcmd As String


        Try

            'Financial year

            paramYear = New SqlParameter("@sYear", SqlDbType.NVarChar, 20)
            paramPeriod = New SqlParameter("@sPeriod", SqlDbType.NVarChar, 20)
            paramCompanyID = New SqlParameter("@sCompanyID", SqlDbType.NVarChar, 20)
            paramMaincatId = New SqlParameter("@sMaincatId", SqlDbType.NVarChar, 20)
            paramSubCatId = New SqlParameter("@sSubCatId", SqlDbType.NVarChar, 20)
            paramShowAllSubCat = New SqlParameter("@sShowAllSubCat", SqlDbType.Bit)
            paramShowAllMainCat = New SqlParameter("@sShowAllMainCat", SqlDbType.Bit)

            ' Columns are cleared first so the grid rebuilds them from the new table and the
            ' Select column is not added twice on a reload.
            inForm.dgComputationOfDep.Columns.Clear()

            sSQLcmd = "Finproc_M_ComputationDepreciation_Select"

            paramCompanyID.Value = gCompanyID
            paramYear.Value = gCurrentYear
            ' Period and categories are sent as their SelectedValue, so the grid reflects whatever
            ' the combos hold at call time; in YEAR mode the period is the one selected through
            ' Text in gf_IntializeForm.
            paramPeriod.Value = inForm.cboPeriod.SelectedValue
            paramMaincatId.Value = inForm.cboMCat.SelectedValue
            paramSubCatId.Value = inForm.cboSCat.SelectedValue
            ' The checkbox CheckState values go to the two bit parameters as the all-subcategories
            ' and all-main-categories flags.
            paramShowAllSubCat.Value = inForm.chkAllSubCat.CheckState
            paramShowAllMainCat.Value = inForm.chkMainCategory.CheckState

            rsData = clsConnection.gf_ExecuteStoredProcedureDataSet(CommandType.StoredProcedure, sSQLcmd,
                                                    New SqlParameter() {paramYear, paramPeriod, paramCompanyID, paramMaincatId, paramSubCatId, paramShowAllSubCat, paramShowAllMainCat})

            ' The grid is hidden while it is rebound and its columns adjusted, then shown again at
            ' the end.
            inForm.dgComputationOfDep.Visible = False
            inForm.dgComputationOfDep.DataSource = rsData.Tables(0)
            inForm.dgComputationOfDep.Refresh()


            ' The id and amount columns stay in the grid, hidden, because gf_SaveRecord reads
            ' their cell values by these exact names; these lookups also need the stored procedure
            ' to return every named column.
            inForm.dgComputationOfDep.Columns("CategoryID").Visible = False
            inForm.dgComputationOfDep.Columns("SubCategoryID").Visible = False

            inForm.dgComputationOfDep.Columns("Add_Quanlifying").Visible = False
            inForm.dgComputationOfDep.Columns("Dis_Quanlifying").Visible = False
            inForm.dgComputationOfDep.Columns("cf_Quanlifying").Visible = False
            inForm.dgComputationOfDep.Columns("FinanceType").Visible = False
            inForm.dgComputationOfDep.Columns("Add_NonQuanlifying").Visible = False
            inForm.dgComputationOfDep.Columns("Dis_NonQuanlifying").Visible = False
            inForm.dgComputationOfDep.Columns("cf_NonQuanlifying").Visible = False

            ' Only the header text changes; the columns keep their data names, which gf_SaveRecord
            ' still uses for FiscalMonth.
            inForm.dgComputationOfDep.Columns("FiscalMonth").HeaderText = "Period"
            inForm.dgComputationOfDep.Columns("CatDesc").HeaderText = "Main Category"
            inForm.dgComputationOfDep.Columns("SubCatDesc").HeaderText = "Sub Category"


            With inForm.dgComputationOfDep

                ' Unbound Boolean column named Select; gf_SaveRecord compares its value to True to
                ' decide which rows to compute.
                Dim chkSel As New DataGridViewCheckBoxColumn

                chkSel.HeaderText = "Select"
                chkSel.Name = "Select"
                chkSel.ThreeState = False
                chkSel.ReadOnly = False
                chkSel.FalseValue = False
                chkSel.TrueValue = True
                chkSel.ValueType = GetType(Boolean)

                .Columns.Add(chkSel)

            End With

            ' The grid itself is editable so the Select boxes can be ticked, while the descriptive
            ' columns and cf_Quanlifying are locked one by one.
            inForm.dgComputationOfDep.ReadOnly = False
            inForm.dgComputationOfDep.Columns("FiscalMonth").ReadOnly = True
            inForm.dgComputationOfDep.Columns("CatDesc").ReadOnly = True
            inForm.dgComputationOfDep.Columns("SubCatDesc").ReadOnly = True
            inForm.dgComputationOfDep.Columns("cf_Quanlifying").ReadOnly = True
            inForm.dgComputationOfDep.Visible = True
            inForm.dgComputationOfDep.SelectionMode = DataGridViewSelectionMode.RowHeaderSelect


        Catch ex As Exception
            gclsError.gf_ErrorHandler(ex, True)
        End Try

    End Sub

    ''' <summary>
    ''' Returns the amount already held for one subcategory, period, DataType and CodeType, built
    ''' from the main rows, the transfer details and the brought-forward totals. Any exception is
    ''' passed on to the caller.
    ''' </summary>
    Public Function retrieveCFQualiAndNon(ByRef sSubCategory As String, ByRef sFiscalMonth As String, ByRef sDataType As String, ByRef sCodeType As String, Optional ByRef sExcludeAddition As Boolean = False) As Double
        ' ************************************************************************************************
        ' Description:
        '   Retrieves information from Select_QualifyingandNon and M_QualifyingAndNon_Details
        ' ************************************************************************************************

        Dim rsData As DataSet
        ' Three parts are summed at the end: dMainQualiAmt for the period's own row,
        ' dTransferAmount for transfers in that period, and dbfCF for amounts brought forward from
        ' earlier.
        Dim sSQL As String
        Dim sFiscalYear As String

        Dim Retrievedtable As DataTable

        Dim dMainQualiAmt As Double
        Dim dTransferAmount As Double
        Dim dbfCF As Double

        Try
            dMainQualiAmt = 0
            dTransferAmount = 0
            dbfCF = 0

            ' With sExcludeAddition True the period's Addition is left out, giving
            ' HistoricalAdjustment minus Disposal; gf_SaveRecord uses this form so the figure it
            ' is about to overwrite is not counted.
            If sExcludeAddition Then
                sSQL = "SELECT ISNULL(HistoricalAdjustment - Disposal,0) AS QualifyingAmount FROM Select_QualifyingandNon" & _
                       " WHERE DataType ='" & sDataType & "'" & _
                       " AND CodeType='" & sCodeType & "'" & _
                       " AND  FiscalYear ='" & gCurrentYear & "'" & _
                       " AND CompanyID='" & gCompanyID & "'" & _
                       " AND  SubCategoryID='" & sSubCategory & "'" & _
                       " AND CAST(FiscalMonth AS int)='" & sFiscalMonth & "'"
            Else
                sSQL = "SELECT ISNULL(HistoricalAdjustment + Addition - Disposal,0) AS QualifyingAmount FROM Select_QualifyingandNon" & _
                      " WHERE DataType ='" & sDataType & "'" & _
                      " AND CodeType='" & sCodeType & "'" & _
                      " AND  FiscalYear ='" & gCurrentYear & "'" & _
                      " AND CompanyID='" & gCompanyID & "'" & _
                      " AND  SubCategoryID='" & sSubCategory & "'" & _
                      " AND CAST(FiscalMonth AS int)='" & sFiscalMonth & "'"
            End If

            rsData = clsConnection.gf_ExecuteDataset(sSQL)

            Retrievedtable = rsData.Tables(0)

            'retrieve existing record with the entire condition of sDataType and sCodeType
            If Retrievedtable.Rows.Count > 0 Then
                ' Only the first row of the view is read; with no row the main amount stays zero.
                dMainQualiAmt = CDbl(Retrievedtable.Rows(0)("QualifyingAmount"))
            End If

            Retrievedtable = Nothing
            rsData.Dispose()

            'transfer from
            sSQL = "SELECT ISNULL(SUM(Amount),0)*-1 AS TransferFrom FROM M_QualifyingAndNon_Details" & _
                     " WHERE CompanyID='" & gCompanyID & "'" & _
                     " AND FromSubCategoryID='" & sSubCategory & "'" & _
                     " AND FiscalYear='" & gCurrentYear & "'" & _
                     " AND FiscalMonth ='" & sFiscalMonth & "'" & _
                     " AND FromType ='" & sDataType & "'" & _
                     " AND CodeType='" & sCodeType & "'"

            ' Transfers out of this subcategory are summed and negated by the query, so they
            ' reduce the total; ISNULL turns an empty match into 0.
            rsData = clsConnection.gf_ExecuteDataset(sSQL)
            Retrievedtable = rsData.Tables(0)

            'retrieve existing record with the entire condition of sDataType and sCodeType
            If Retrievedtable.Rows.Count > 0 Then
                dTransferAmount = CDbl(Retrievedtable.Rows(0)("TransferFrom"))
            End If

            Retrievedtable = Nothing
            rsData.Dispose()


            'tranfer to
            sSQL = "SELECT ISNULL(SUM(Amount),0) AS TransferTo FROM M_QualifyingAndNon_Details" & _
                     " WHERE CompanyID='" & gCompanyID & "'" & _
                     " AND ToSubCategoryID='" & sSubCategory & "'" & _
                     " AND FiscalYear='" & gCurrentYear & "'" & _
                     " AND FiscalMonth ='" & sFiscalMonth & "'" & _
                     " AND ToType ='" & sDataType & "'" & _
                     " AND CodeType='" & sCodeType & "'"

            rsData = clsConnection.gf_ExecuteDataset(sSQL)
            Retrievedtable = rsData.Tables(0)

            'retrieve existing record with the entire condition of sDataType And sCodeType
            If Retrievedtable.Rows.Count > 0 Then
                ' Transfers into this subcategory for the same period, type and code are added
                ' with a positive sign.
                dTransferAmount += Retrievedtable.Rows(0)("TransferTo")
            End If

            Retrievedtable = Nothing
            rsData.Dispose()

            'bf cf of last financial year

            sSQL = "SELECT ISNULL(SUM(Addition)  + SUM(HistoricalAdjustment) - SUM(Disposal),0) AS Bf_Quanlifying FROM Select_QualifyingandNon" &
                       " WHERE (FiscalYear='" & clsExtended.retrievePreviousFinancialYear() & "' AND CAST(FiscalMonth AS int) ='99')" &
                       " AND SubCategoryID='" & sSubCategory & "'" &
                       " AND CompanyID='" & gCompanyID & "'" &
                       " AND DataType ='" & sDataType & "'" &
                       " AND CodeType='" & sCodeType & "'"

            ' The brought-forward part starts with the previous financial year's FiscalMonth 99
            ' rows from the view.
            rsData = clsConnection.gf_ExecuteDataset(sSQL)
            Retrievedtable = rsData.Tables(0)

            'retrieve existing record with the entire condition of sDataType And sCodeType
            If Retrievedtable.Rows.Count > 0 Then
                dbfCF = CDbl(Retrievedtable.Rows(0)("Bf_Quanlifying"))
            End If

            Retrievedtable = Nothing
            rsData.Dispose()

            'retrieve current financial year before the given period
            sSQL = "SELECT ISNULL(SUM(Addition)  + SUM(HistoricalAdjustment) - SUM(Disposal),0) AS Bf_Quanlifying FROM Select_QualifyingandNon" & _
                   " WHERE (FiscalYear='" & gCurrentYear & "' AND CAST(FiscalMonth AS int) <'" & sFiscalMonth & "')" & _
                   " AND SubCategoryID='" & sSubCategory & "'" & _
                   " AND CompanyID='" & gCompanyID & "'" & _
                   " AND  DataType ='" & sDataType & "'" & _
                   " AND CodeType='" & sCodeType & "'"


            ' Then every earlier period of the current year is added, compared numerically through
            ' the CAST, so for period 5 periods 1 to 4 are included.
            rsData = clsConnection.gf_ExecuteDataset(sSQL)
            Retrievedtable = rsData.Tables(0)

            'retrieve existing record with the entire condition of sDataType And sCodeType
            If Retrievedtable.Rows.Count > 0 Then
                dbfCF += Retrievedtable.Rows(0)("Bf_Quanlifying")
            End If

            Retrievedtable = Nothing
            rsData.Dispose()

            ' retrieve bf_Quanlifying for previous financial year + 99 (Moving Fwd)
            sSQL = "SELECT ISNULL(Sum(Amount)* -1,0)  AS Bf_TransferFromQuanlifying FROM M_QualifyingAndNon_Details" & _
                   " WHERE (FiscalYear='" & clsExtended.retrievePreviousFinancialYear() & "' AND CAST(FiscalMonth AS int) ='99')" & _
                   " AND FromSubCategoryID='" & sSubCategory & "'" & _
                   " AND CompanyID='" & gCompanyID & "'" & _
                   " AND FromType ='" & sDataType & "'" & _
                   " AND CodeType='" & sCodeType & "'"

            ' Transfers out of and into the subcategory recorded at the previous year's
            ' FiscalMonth 99 are added last, out with a negative sign and in with a positive one.
            rsData = clsConnection.gf_ExecuteDataset(sSQL)
            Retrievedtable = rsData.Tables(0)

            'retrieve existing record with the entire condition of sDataType and sCodeType
            If Retrievedtable.Rows.Count > 0 Then
                dbfCF += Retrievedtable.Rows(0)("Bf_TransferFromQuanlifying")
            End If

            Retrievedtable = Nothing

            sSQL = "SELECT ISNULL(Sum(Amount)* 1,0) AS Bf_TransferToQuanlifying " & _
                   " FROM M_QualifyingAndNon_Details" & _
                   " WHERE (FiscalYear='" & clsExtended.retrievePreviousFinancialYear() & "' AND CAST(FiscalMonth AS int) ='99')" & _
                   " AND ToSubCategoryID='" & sSubCategory & "'" & _
                   " AND CompanyID='" & gCompanyID & "'" & _
                   " AND ToType ='" & sDataType & "'" & _
                   " AND CodeType='" & sCodeType & "' "


            rsData = clsConnection.gf_ExecuteDataset(sSQL)
            Retrievedtable = rsData.Tables(0)

            'retrieve existing record with the entire condition of sDataType and sCodeType
            If Retrievedtable.Rows.Count > 0 Then
                dbfCF += Retrievedtable.Rows(0)("Bf_TransferToQuanlifying")
            End If

            Retrievedtable = Nothing

            ' Example: HistoricalAdjustment 1,000 and Disposal 200 with Addition excluded give
            ' 800; 300 transferred out and 100 in give -200; 5,000 brought forward plus 400 from
            ' earlier periods gives 5,400; the result is 6,000.
            retrieveCFQualiAndNon = dMainQualiAmt + dTransferAmount + dbfCF


        Catch ex As Exception
            ' Passed on, so the caller reports it once and stops instead of using a partial
            ' amount.
            Throw
        End Try

    End Function


End Class
