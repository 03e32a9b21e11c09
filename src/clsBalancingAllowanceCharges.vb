' Backs a Windows Forms transaction screen and a report screen for balancing allowance and charge
' records, reading and writing them for the global gCompanyID and gCurrentYear. Initialisation
' fills combo boxes and the grid from queries. Retrieval copies one transaction's QUALIFYING and
' NONQUALIFYING detail rows into text boxes and recomputes the derived amounts. Saving writes the
' main row, replaces its two detail rows and then runs the Movement_M_QualifyingAndNon procedure
' for the period; deleting removes details, then main, then runs the same procedure.
' CheckTransIDSelectPeriod fills the shared fields sTrxID and Desription, which
' gf_RetrieveRecordPeriod reads afterwards, and most methods pass exceptions to gclsError instead
' of rethrowing.
Option Strict Off
Imports System.Data.SqlClient
Imports System.Windows.Forms

Public Class clsBalancingAllowanceCharges : Inherits clsData
    ''' <summary>
    ''' Holds the TrxID found by CheckTransIDSelectPeriod, or "0" when no transaction matches,
    ''' because the integer 0 is stored into this String field under Option Strict Off. It is also
    ''' the key used to read Desription.
    ''' </summary>
    Public sTrxID As String
    ''' <summary>
    ''' Description of the main row whose TrxID is sTrxID, or an empty string when no main row has
    ''' that id. gf_RetrieveRecordPeriod filters its query on this field, not on its own Description
    ''' argument.
    ''' </summary>
    Public Desription As String
    ''' <summary>
    ''' When it equals 1, CheckTransIDSelectPeriod looks up the TrxID without filtering on
    ''' description or on the details' CompanyID; any other value, including the default 0, adds
    ''' both filters. No method in this class assigns it.
    ''' </summary>
    Public CountVisible As Integer

    Public Overrides Function gf_DeleteRecord() As Boolean
    End Function

    Public Overrides Function gf_IntializeForm() As Boolean
    End Function

    ''' <summary>
    ''' Prepares the report form. It logs the form in for the user's group, disables its close
    ''' button, and fills the from/to main-category lists, the from/to sub-category lists and the
    ''' period list for the current company and year. On failure the error handler runs, and any
    ''' lists bound before the failure stay filled.
    ''' </summary>
    Public Overloads Function gf_IntializeForm(ByRef inForm As Rpt_BalancingAllowanceCharges) As Boolean
        Dim dsTemp As DataSet

        Try
            With gclsLogin
                .gf_Login(inForm, "Rpt_BalancingAllowanceCharges", gGroupID)
            End With
            clsCloseButtonRemove.Disable(inForm)

            'Load Main Category 
            dsTemp = clsConnection.gf_ExecuteDataset("Select CategoryID, Description From M_MainCategory Where CompanyID ='" & gCompanyID & "' ORDER BY CategoryID")
            inForm.cmbFromMainCat.DropDownStyle = Windows.Forms.ComboBoxStyle.DropDownList
            inForm.cmbFromMainCat.DataSource = dsTemp.Tables(0)
            ' Column indexes follow the SELECT order. Index 1, Description, is what the user sees,
            ' and index 0, the ID, is what SelectedValue returns.
            inForm.cmbFromMainCat.DisplayMember = dsTemp.Tables(0).Columns(1).ToString
            inForm.cmbFromMainCat.ValueMember = dsTemp.Tables(0).Columns(0).ToString
            ' Both combos bind to the same DataTable. Giving the To combo its own BindingContext
            ' gives it a separate currency manager, so choosing an item in one combo does not move
            ' the other.
            inForm.cmbToMainCat.BindingContext = New BindingContext()
            inForm.cmbToMainCat.DropDownStyle = Windows.Forms.ComboBoxStyle.DropDownList
            inForm.cmbToMainCat.DataSource = dsTemp.Tables(0)
            inForm.cmbToMainCat.DisplayMember = dsTemp.Tables(0).Columns(1).ToString
            inForm.cmbToMainCat.ValueMember = dsTemp.Tables(0).Columns(0).ToString
            ' Disposing the DataSet does not empty its DataTable, so the combos keep showing the
            ' rows bound above.
            dsTemp.Dispose()

            'Load Sub Category 
            dsTemp = clsConnection.gf_ExecuteDataset("Select SubCategoryID, Description From M_SubCategory Where CompanyID ='" & gCompanyID & "' ORDER BY Description")
            inForm.cmbFromSubCat.DropDownStyle = Windows.Forms.ComboBoxStyle.DropDownList
            inForm.cmbFromSubCat.DataSource = dsTemp.Tables(0)
            inForm.cmbFromSubCat.DisplayMember = dsTemp.Tables(0).Columns(1).ToString
            inForm.cmbFromSubCat.ValueMember = dsTemp.Tables(0).Columns(0).ToString
            ' A separate BindingContext here too, for the same reason as the main-category pair:
            ' otherwise From and To sub-category would always show the same item.
            inForm.cmbToSubCat.BindingContext = New BindingContext()
            inForm.cmbToSubCat.DataSource = dsTemp.Tables(0)
            inForm.cmbToSubCat.DisplayMember = dsTemp.Tables(0).Columns(1).ToString
            inForm.cmbToSubCat.ValueMember = dsTemp.Tables(0).Columns(0).ToString
            inForm.cmbToSubCat.DropDownStyle = Windows.Forms.ComboBoxStyle.DropDownList
            dsTemp.Dispose()

            'Load Period Details 
            dsTemp = clsConnection.gf_ExecuteDataset("Select FiscalMonth From M_Period Where CompanyID ='" & gCompanyID & "' AND FiscalYear ='" & gCurrentYear & "'Order by CAST(FiscalMonth AS int)")
            ' Periods are sorted by CAST to int, so month 10 follows 9. A plain text sort would
            ' put "10" right after "1".
            inForm.cmbFromPeriod.DropDownStyle = Windows.Forms.ComboBoxStyle.DropDownList
            inForm.cmbFromPeriod.DataSource = dsTemp.Tables(0)
            inForm.cmbFromPeriod.DisplayMember = dsTemp.Tables(0).Columns(0).ToString
            inForm.cmbFromPeriod.ValueMember = dsTemp.Tables(0).Columns(0).ToString
            ' In YEAR mode the user does not pick a period. The combo and its label are hidden,
            ' and the combo's Text is set to the maximum period from
            ' clsExtended.retrieveMaxPeriod. Setting Text on a DropDownList combo selects the item
            ' with that text, which is what gf_LoadReport later reads as SelectedValue.
            If gTransactionYearType = "YEAR" Then
                inForm.cmbFromPeriod.Visible = False
                'Get Maximum Period for current year 
                inForm.cmbFromPeriod.Text = clsExtended.retrieveMaxPeriod("")
                inForm.Label1.Visible = False
            Else
                inForm.cmbFromPeriod.Visible = True
                inForm.Label1.Visible = True
            End If
        Catch ex As Exception
            'Error Message "Error on load form"
            gclsError.gf_ErrorHandler(ex, True)
        End Try
    End Function

    Public Overrides Function gf_RetrieveRecord() As DataSet
    End Function

    Public Overrides Function gf_SaveRecord() As Boolean
    End Function

    Public Overrides Function gf_Validate() As Boolean
    End Function

    ''' <summary>
    ''' Rebinds the grid with the current year's transactions on every call. Only when bUpdateDesc
    ''' is False does it also log in the form and fill the year, period, main-category and
    ''' sub-category lists. Passing True refreshes the grid alone and leaves the combos and their
    ''' selections untouched.
    ''' </summary>
    Public Overloads Function gf_IntializeForm(ByRef inForm As Trx_BalancingAllowanceCharges, Optional ByRef bUpdateDesc As Boolean = False) As Boolean
        Dim dsTemp As DataSet
        Dim sSql As String

        Try
            'Load All Balancing Allowance Charges
            sSql = "Select Trx_BalanceAllowanceCharges_Details.TrxID, Trx_BalanceAllowanceCharges_Details.CompanyID, " & _
                   "Trx_BalanceAllowanceCharges_Details.SubCategoryID, Trx_BalanceAllowanceCharges_Details.FiscalYear," & _
                   "Trx_BalanceAllowanceCharges_Details.FiscalMonth, (M_SubCategory.Description) As SubCategory," & _
                   "Trx_BalanceAllowanceCharges_Main.Description, " & _
                   " CASE WHEN Trx_BalanceAllowanceCharges_Main.DateOfAcquisition=01/01/1900  THEN NULL ELSE Cast(Trx_BalanceAllowanceCharges_Main.DateOfAcquisition as Datetime) END as DateOfAcquisition " & _
                   " From Trx_BalanceAllowanceCharges_Details INNER JOIN M_SubCategory ON Trx_BalanceAllowanceCharges_Details.SubCategoryID = M_SubCategory.SubCategoryID " & _
                   "INNER JOIN Trx_BalanceAllowanceCharges_Main ON Trx_BalanceAllowanceCharges_Main.TrxID = Trx_BalanceAllowanceCharges_Details.TrxID " & _
                   "WHERE Trx_BalanceAllowanceCharges_Details.CompanyID = '" & gCompanyID & _
                   "' AND Trx_BalanceAllowanceCharges_Main.CompanyID ='" & gCompanyID & _
                   "' AND M_SubCategory.CompanyID='" & gCompanyID & "' AND CAST(Trx_BalanceAllowanceCharges_Details.FiscalMonth as int)<> '99' " & _
                   " AND Trx_BalanceAllowanceCharges_Details.FiscalYear = '" & gCurrentYear & "' Group By Trx_BalanceAllowanceCharges_Details.TrxID, Trx_BalanceAllowanceCharges_Details.CompanyID, " & _
                   "Trx_BalanceAllowanceCharges_Details.SubCategoryID, Trx_BalanceAllowanceCharges_Details.FiscalYear," & _
                   "Trx_BalanceAllowanceCharges_Details.FiscalMonth, M_SubCategory.Description,Trx_BalanceAllowanceCharges_Main.Description,DateOfAcquisition ORDER BY cast(Trx_BalanceAllowanceCharges_Details.FiscalMonth as int)"

            ' The query joins each detail row to its sub-category and main row and skips detail
            ' rows whose month casts to 99. It groups on every selected column; DataType is not
            ' among them, so a transaction's QUALIFYING and NONQUALIFYING rows collapse into one
            ' grid line. For example, a transaction saved for period 3 has two detail rows but
            ' shows as a single line for period 3.
            dsTemp = clsConnection.gf_ExecuteDataset(sSql)
            inForm.dgBalancingAllowanceCharges.DataSource = dsTemp.Tables(0)
            inForm.dgBalancingAllowanceCharges.Refresh()
            'Modify column header name
            inForm.dgBalancingAllowanceCharges.Columns("FiscalYear").HeaderText = "Year"
            inForm.dgBalancingAllowanceCharges.Columns("FiscalMonth").HeaderText = "Period"
            inForm.dgBalancingAllowanceCharges.Columns("SubCategory").HeaderText = "Sub Category"
            inForm.dgBalancingAllowanceCharges.Columns("Description").HeaderText = "Description"
            inForm.dgBalancingAllowanceCharges.Columns("DateOfAcquisition").HeaderText = "Date Of Acquisition"

            ' The key columns stay in each bound row but are hidden from view.
            inForm.dgBalancingAllowanceCharges.Columns("TrxID").Visible = False
            inForm.dgBalancingAllowanceCharges.Columns("CompanyID").Visible = False
            inForm.dgBalancingAllowanceCharges.Columns("SubCategoryID").Visible = False

            ' A False flag means the form is being set up from scratch. True skips the login and
            ' every list load below, leaving the current combo contents as they are.
            If bUpdateDesc = False Then
                With gclsLogin
                    .gf_Login(inForm, "Trx_BalancingAllowanceCharges", gGroupID)
                End With

                ' The grid already holds a reference to this DataSet's table, so disposing it here
                ' leaves the grid rows in place before dsTemp is reused.
                dsTemp.Dispose()
                'Load Financial Year Details 
                dsTemp = clsConnection.gf_ExecuteDataset("Select FiscalYear From M_Year Where CompanyID ='" & gCompanyID & "'")
                inForm.cmbFinancialYear.DropDownStyle = Windows.Forms.ComboBoxStyle.DropDownList
                inForm.cmbFinancialYear.DataSource = dsTemp.Tables(0)
                inForm.cmbFinancialYear.DisplayMember = dsTemp.Tables(0).Columns(0).ToString
                inForm.cmbFinancialYear.ValueMember = dsTemp.Tables(0).Columns(0).ToString
                ' SelectedValue is set after DataSource so that the current year is chosen from
                ' the rows just bound.
                inForm.cmbFinancialYear.SelectedValue = gCurrentYear
                dsTemp.Dispose()

                'Load Period Details 
                sSql = "Select FiscalMonth From M_Period Where CompanyID ='" & gCompanyID & "' AND FiscalYear ='" & gCurrentYear & "'  order by CAST(FiscalMonth AS Integer) "
                dsTemp = clsConnection.gf_ExecuteDataset(sSql)
                inForm.cmbPeriod.DropDownStyle = Windows.Forms.ComboBoxStyle.DropDownList
                inForm.cmbPeriod.DataSource = dsTemp.Tables(0)
                inForm.cmbPeriod.DisplayMember = dsTemp.Tables(0).Columns(0).ToString
                inForm.cmbPeriod.ValueMember = dsTemp.Tables(0).Columns(0).ToString
                ' The same YEAR-mode rule as on the report form. The period combo is hidden and
                ' forced to the maximum period, so gf_SaveRecord and the other readers of
                ' cmbPeriod.SelectedValue still get a value.
                If gTransactionYearType = "YEAR" Then
                    inForm.cmbPeriod.Visible = False
                    inForm.lblPeriod.Visible = False
                    'Get Maximum Period for current year 
                    inForm.cmbPeriod.Text = clsExtended.retrieveMaxPeriod("")
                Else
                    inForm.cmbPeriod.Visible = True
                    inForm.lblPeriod.Visible = True
                End If
                dsTemp.Dispose()

                'Load Main Category 
                sSql = "Select Distinct M_MainCategory.CategoryID, M_MainCategory.Description From M_MainCategory INNER JOIN M_SubCategory ON " & _
                          " M_MainCategory.CategoryID = M_SubCategory.CategoryID Where M_MainCategory.CompanyID ='" & gCompanyID & "' AND M_SubCategory.CompanyID='" & gCompanyID & "' " & _
                          " ORDER BY Description"
                ' The inner join with DISTINCT lists only main categories that have at least one
                ' sub-category for the company. This list is sorted by Description, while the
                ' report form sorts its main categories by CategoryID.
                dsTemp = clsConnection.gf_ExecuteDataset(sSql)
                inForm.cboMCat.DropDownStyle = Windows.Forms.ComboBoxStyle.DropDownList
                inForm.cboMCat.DataSource = dsTemp.Tables(0)
                inForm.cboMCat.DisplayMember = dsTemp.Tables(0).Columns(1).ToString
                inForm.cboMCat.ValueMember = dsTemp.Tables(0).Columns(0).ToString
                inForm.cboMCat.Enabled = True
                dsTemp.Dispose()

                'Load Sub Category 

                dsTemp = clsConnection.gf_ExecuteDataset("Select SubCategoryID, Description From M_SubCategory Where CompanyID ='" & gCompanyID & "' ORDER BY Description")
                ' Sub-categories come from every main category. The list is not narrowed by the
                ' main category chosen in cboMCat.
                inForm.cmbCatOfAsset.DropDownStyle = Windows.Forms.ComboBoxStyle.DropDownList
                inForm.cmbCatOfAsset.DataSource = dsTemp.Tables(0)
                inForm.cmbCatOfAsset.DisplayMember = dsTemp.Tables(0).Columns(1).ToString
                inForm.cmbCatOfAsset.ValueMember = dsTemp.Tables(0).Columns(0).ToString
            End If

            ' The grid and lists have just been reloaded, so validation marks left from an earlier
            ' gf_Validate run are cleared.
            mdiMain.ErrorProvider.Clear()
        Catch ex As Exception
            'Error Message "Error on load form"
            gclsError.gf_ErrorHandler(ex, True)
        End Try
    End Function

    ''' <summary>
    ''' Loads one transaction, identified by sub-category, TrxID, period and description, into the
    ''' form. The first row supplies the header fields. Each row then fills either the qualifying or
    ''' the non-qualifying boxes according to its DataType. When no row matches, nothing on the form
    ''' changes.
    ''' </summary>
    Public Overloads Function gf_RetrieveRecord(ByRef inForm As Trx_BalancingAllowanceCharges, ByRef sSubCat As String, ByVal TransID As Int32, ByVal sFPeriod As String, ByVal sFDescription As String) As Boolean
        Dim dsTemp As DataSet
        Dim sSql As String

        Try
            ' Values are spliced into the SQL text, and string arguments pass through SqlText,
            ' which doubles single quotes. The period is compared after casting FiscalMonth to
            ' int, so a stored "03" matches an sFPeriod of "3".
            sSql = " SELECT Trx_BalanceAllowanceCharges_Details.CompanyID, Trx_BalanceAllowanceCharges_Details.SubCategoryID, " & _
                   " Trx_BalanceAllowanceCharges_Details.FiscalYear, Trx_BalanceAllowanceCharges_Details.FiscalMonth, " & _
                   " Trx_BalanceAllowanceCharges_Details.DataType, Trx_BalanceAllowanceCharges_Details.DisposalProceed, " & _
                   " Trx_BalanceAllowanceCharges_Details.Cost, Trx_BalanceAllowanceCharges_Details.AccumulatedDepreciation, " & _
                   " Trx_BalanceAllowanceCharges_Details.TWDV, Trx_BalanceAllowanceCharges_Details.NotionAllowance, " & _
                   " Trx_BalanceAllowanceCharges_Main.Clawback, Trx_BalanceAllowanceCharges_Main.Description, " & _
                   " CASE WHEN Trx_BalanceAllowanceCharges_Main.DateOfAcquisition = 01 / 01 / 1900 THEN NULL " & _
                   " ELSE CAST(Trx_BalanceAllowanceCharges_Main.DateOfAcquisition AS Datetime)" & _
                   " END AS DateOfAcquisition, " & _
                   " M_MainCategory.CategoryID " & _
                   " FROM Trx_BalanceAllowanceCharges_Main INNER JOIN " & _
                   " Trx_BalanceAllowanceCharges_Details ON Trx_BalanceAllowanceCharges_Main.TrxID = Trx_BalanceAllowanceCharges_Details.TrxID INNER JOIN  " & _
                   " M_SubCategory ON Trx_BalanceAllowanceCharges_Main.SubCategoryID = M_SubCategory.SubCategoryID INNER JOIN  " & _
                   " M_MainCategory ON M_SubCategory.CategoryID = M_MainCategory.CategoryID WHERE Trx_BalanceAllowanceCharges_Main.CompanyID ='" & gCompanyID & "'" & _
                   " AND Trx_BalanceAllowanceCharges_Details.CompanyID='" & gCompanyID & "' AND M_SubCategory.CompanyID ='" & gCompanyID & "' AND M_MainCategory.CompanyID='" & gCompanyID & "'" & _
                   " AND Trx_BalanceAllowanceCharges_Details.FiscalYear ='" & gCurrentYear & "' AND Trx_BalanceAllowanceCharges_Main.SubCategoryID ='" & SqlText(sSubCat) & "'" & _
                   "AND Trx_BalanceAllowanceCharges_Details.TrxID='" & TransID & "' AND CAST(Trx_BalanceAllowanceCharges_Details.FiscalMonth as int)='" & SqlText(sFPeriod) & "'" & _
                   "AND Trx_BalanceAllowanceCharges_Main.Description='" & SqlText(sFDescription) & "'"
            ' Every table in the join is also filtered on gCompanyID, so a row returns only when
            ' its main row, details, sub-category and main category all belong to the current
            ' company.
            dsTemp = clsConnection.gf_ExecuteDataset(sSql)

            With dsTemp.Tables(0)
                ' Only the header fields come from row 0. The amounts are set inside the loop from
                ' each row in turn.
                If .Rows.Count > 0 Then

                    'Load Main Category
                    inForm.cboMCat.SelectedValue = .Rows(0).Item("CategoryID")
                    'Load Sub Category
                    inForm.cmbCatOfAsset.SelectedValue = .Rows(0).Item("SubCategoryID")
                    'Period 
                    inForm.cmbPeriod.SelectedValue = .Rows(0).Item("FiscalMonth")
                    'FinancialYear
                    inForm.cmbFinancialYear.SelectedValue = .Rows(0).Item("FiscalYear")
                    'Date Of Acquisition
                    inForm.dtDateOfAcquisition.Text = IIf(IsDBNull(.Rows(0).Item("DateOfAcquisition")) = False, .Rows(0).Item("DateOfAcquisition"), Now())
                    'Trx Description
                    inForm.cmbItemDesc.Text = .Rows(0).Item("Description")
                    ' Clawback must be set before the loop, because each pass reads
                    ' chkClawback.Checked to choose the BABC formula.
                    inForm.chkClawback.Checked = .Rows(0).Item("Clawback")

                    ' Each amount is formatted to whole numbers first and then read back with
                    ' CDbl. Derived values are therefore computed from the rounded figures the
                    ' user sees, not from the raw database values.
                    For iCount = 0 To .Rows.Count - 1
                        If .Rows(iCount).Item("DataType") = "QUALIFYING" Then
                            inForm.txtQualiDisposal.Text = FormatNumber(.Rows(iCount).Item("DisposalProceed"), 0)
                            inForm.txtQualiCost.Text = FormatNumber(.Rows(iCount).Item("Cost"), 0)
                            inForm.txtQualiAccDepreciation.Text = FormatNumber(.Rows(iCount).Item("AccumulatedDepreciation"), 0)
                            ' Net carrying amount is cost minus accumulated depreciation. Cost
                            ' 10,000 and depreciation 4,000 give 6,000.
                            inForm.txtQualiNetCarryingAmount.Text = FormatNumber(CDbl(inForm.txtQualiCost.Text) - CDbl(inForm.txtQualiAccDepreciation.Text), 0)
                            ' Gain or loss is disposal proceeds minus net carrying amount.
                            ' Proceeds of 7,000 against 6,000 give 1,000, and proceeds of 5,000
                            ' give -1,000.
                            inForm.txtQualiGainLoss.Text = FormatNumber(CDbl(inForm.txtQualiDisposal.Text) - CDbl(inForm.txtQualiNetCarryingAmount.Text), 0)
                            inForm.txtQualiTWDV.Text = FormatNumber(.Rows(iCount).Item("TWDV"), 0)
                            inForm.txtQualiNotional.Text = FormatNumber(.Rows(iCount).Item("NotionAllowance"), 0)
                            ' Capital allowance is cost minus TWDV minus notional allowance. Cost
                            ' 10,000, TWDV 5,000 and notional 1,000 give 4,000.
                            inForm.txtQualiCapitalAllowance.Text = FormatNumber(CDbl(inForm.txtQualiCost.Text) - CDbl(inForm.txtQualiTWDV.Text) - CDbl(inForm.txtQualiNotional.Text), 0)
                            ' With clawback, BABC equals the whole capital allowance. With cost
                            ' 10,000, TWDV 5,000 and notional 1,000, BABC is 4,000.
                            If inForm.chkClawback.Checked = True Then
                                inForm.txtBABC.Text = FormatNumber(inForm.txtQualiCapitalAllowance.Text, 0)
                            Else
                                ' Without clawback, BABC is proceeds minus TWDV, capped at the
                                ' capital allowance. Proceeds 7,000 minus TWDV 5,000 gives 2,000,
                                ' which is kept because it is below 4,000. Proceeds 12,000 would
                                ' give 7,000, which is cut back to 4,000.
                                inForm.txtBABC.Text = FormatNumber(CDbl(inForm.txtQualiDisposal.Text) - CDbl(inForm.txtQualiTWDV.Text), 0)
                                If CDbl(inForm.txtBABC.Text) > CDbl(inForm.txtQualiCapitalAllowance.Text) Then
                                    ' The cap copies the capital allowance text as it stands; it
                                    ' is already formatted.
                                    inForm.txtBABC.Text = inForm.txtQualiCapitalAllowance.Text
                                End If
                            End If
                        Else
                            'Load Non Qualifying data
                            inForm.txtNonQualiDisposal.Text = FormatNumber(.Rows(iCount).Item("DisposalProceed"), 0)
                            inForm.txtNonQualiCost.Text = FormatNumber(.Rows(iCount).Item("Cost"), 0)
                            inForm.txtNonQualiAccDepreciation.Text = FormatNumber(.Rows(iCount).Item("AccumulatedDepreciation"), 0)
                            inForm.txtNonQualiNetCarrying.Text = FormatNumber(CDbl(inForm.txtNonQualiCost.Text) - CDbl(inForm.txtNonQualiAccDepreciation.Text), 0)
                            inForm.txtNonQualiGainLoss.Text = FormatNumber(CDbl(inForm.txtNonQualiDisposal.Text) - CDbl(inForm.txtNonQualiNetCarrying.Text), 0)
                            inForm.txtNonQualiTWDV.Text = FormatNumber(.Rows(iCount).Item("TWDV"), 0)
                            inForm.txtNonQualiNotional.Text = FormatNumber(.Rows(iCount).Item("NotionAllowance"), 0)
                            inForm.txtNonQualiCapitalAllowance.Text = FormatNumber(CDbl(inForm.txtNonQualiCost.Text) - CDbl(inForm.txtNonQualiTWDV.Text) - CDbl(inForm.txtNonQualiNotional.Text), 0)
                            If inForm.chkClawback.Checked = True Then
                                inForm.txtNonQualiBABC.Text = FormatNumber(inForm.txtNonQualiCapitalAllowance.Text, 0)
                            Else
                                ' The non-qualifying side uses the same proceeds-minus-TWDV rule
                                ' but has no cap at the capital allowance. Proceeds 12,000 and
                                ' TWDV 5,000 keep a BABC of 7,000.
                                inForm.txtNonQualiBABC.Text = FormatNumber(CDbl(inForm.txtNonQualiDisposal.Text) - CDbl(inForm.txtNonQualiTWDV.Text), 0)
                            End If
                        End If
                        'Fin lease
                        inForm.txtFinLeaseCA.Text = FormatNumber(CDbl(inForm.txtQualiTWDV.Text) - CDbl(inForm.txtQualiNetCarryingAmount.Text), 0)
                    Next
                End If
            End With
        Catch ex As Exception
            'Error Message "Error on retrieve data"
            gclsError.gf_ErrorHandler(ex, True)
        End Try
    End Function

    ''' <summary>
    ''' Shows the transaction for a sub-category and period, or zeroes every amount box when none
    ''' exists. With sRetType "NextPeriod" it first moves cmbPeriod on through retrieveNextPeriod
    ''' and uses the resulting period. It then calls CheckTransIDSelectPeriod, and its query filters
    ''' on the Desription field that call sets, not on the Description argument.
    ''' </summary>
    Public Function gf_RetrieveRecordPeriod(ByRef inForm As Trx_BalancingAllowanceCharges, ByRef sSubCat As String, ByVal sFPeriod As String, Optional ByVal sRetType As String = "", Optional ByVal Description As String = "") As Boolean
        Dim dsTemp As DataSet
        Dim sSql As String

        Try

            If sRetType = "NextPeriod" Then
                Call retrieveNextPeriod(inForm)
                ' The period is read back from the combo because retrieveNextPeriod may have
                ' changed the selection.
                sFPeriod = inForm.cmbPeriod.SelectedValue
            End If
            ' Must run before the query below, because it sets Desription, which the WHERE clause
            ' reads. It takes the period from cmbPeriod.Text and receives Description only to
            ' filter its own lookup.
            Call CheckTransIDSelectPeriod(inForm, sSubCat, sFPeriod, Description)
            '
            'Load All Balancing Allowance Charges
            sSql = "select Trx_BalanceAllowanceCharges_Details.CompanyID, Trx_BalanceAllowanceCharges_Details.SubCategoryID, " & _
                   "Trx_BalanceAllowanceCharges_Details.FiscalYear, Trx_BalanceAllowanceCharges_Details.FiscalMonth, " & _
                   "Trx_BalanceAllowanceCharges_Details.DataType, Trx_BalanceAllowanceCharges_Details.DisposalProceed, " & _
                   "Trx_BalanceAllowanceCharges_Details.Cost, Trx_BalanceAllowanceCharges_Details.AccumulatedDepreciation," & _
                   "Trx_BalanceAllowanceCharges_Details.TWDV, Trx_BalanceAllowanceCharges_Details.NotionAllowance, " & _
                   "Trx_BalanceAllowanceCharges_Main.Clawback, Trx_BalanceAllowanceCharges_Main.Description, " & _
                   " CASE WHEN Trx_BalanceAllowanceCharges_Main.DateOfAcquisition=01/01/1900  THEN NULL ELSE Cast(Trx_BalanceAllowanceCharges_Main.DateOfAcquisition as Datetime) END as DateOfAcquisition , " & _
                   " M_MainCategory.CategoryID" & _
                   " from Trx_BalanceAllowanceCharges_Main INNER JOIN Trx_BalanceAllowanceCharges_Details " & _
                   " ON Trx_BalanceAllowanceCharges_Main.TrxID = Trx_BalanceAllowanceCharges_Details.TrxID" & _
                   " INNER JOIN M_SubCategory ON Trx_BalanceAllowanceCharges_Main.SubCategoryID = M_SubCategory.SubCategoryID" & _
                   " INNER JOIN M_MainCategory ON M_SubCategory.CategoryID = M_MainCategory.CategoryID " & _
                   "WHERE Trx_BalanceAllowanceCharges_Main.CompanyID ='" & gCompanyID & "'" & _
                   " AND Trx_BalanceAllowanceCharges_Details.CompanyID='" & gCompanyID & "' " & _
                   "AND Trx_BalanceAllowanceCharges_Details.FiscalYear ='" & gCurrentYear & "' " & _
                   "AND Trx_BalanceAllowanceCharges_Main.SubCategoryID ='" & SqlText(sSubCat) & "'" & _
                   "AND CAST(Trx_BalanceAllowanceCharges_Details.FiscalMonth as int)='" & SqlText(sFPeriod) & "'" & _
                   "AND Trx_BalanceAllowanceCharges_Main.Description='" & SqlText(Desription) & "'"
            ' The query has no TrxID filter. Rows match on sub-category, year, period and
            ' Desription, and the loop writes each row into the boxes, so for each DataType the
            ' last row returned is the one shown.
            dsTemp = clsConnection.gf_ExecuteDataset(sSql)


            With dsTemp.Tables(0)
                ' Unlike gf_RetrieveRecord, this path leaves cboMCat and cmbPeriod as they are;
                ' the period was already chosen by the caller or by retrieveNextPeriod.
                If .Rows.Count > 0 Then
                    'Load Sub Category
                    inForm.cmbCatOfAsset.SelectedValue = .Rows(0).Item("SubCategoryID")
                    'FinancialYear
                    inForm.cmbFinancialYear.SelectedValue = .Rows(0).Item("FiscalYear")
                    'Date Of Acquisition
                    inForm.dtDateOfAcquisition.Text = IIf(IsDBNull(.Rows(0).Item("DateOfAcquisition")) = False, .Rows(0).Item("DateOfAcquisition"), Now())
                    'Trx Description
                    inForm.cmbItemDesc.Text = .Rows(0).Item("Description")
                    ' Set before the loop for the same reason as in gf_RetrieveRecord: the BABC
                    ' formulas below depend on it. The derivations also match that method,
                    ' including the cap that applies only on the qualifying side.
                    inForm.chkClawback.Checked = .Rows(0).Item("Clawback")

                    For iCount = 0 To .Rows.Count - 1
                        If .Rows(iCount).Item("DataType") = "QUALIFYING" Then
                            inForm.txtQualiDisposal.Text = FormatNumber(.Rows(iCount).Item("DisposalProceed"), 0)
                            inForm.txtQualiCost.Text = FormatNumber(.Rows(iCount).Item("Cost"), 0)
                            inForm.txtQualiAccDepreciation.Text = FormatNumber(.Rows(iCount).Item("AccumulatedDepreciation"), 0)
                            inForm.txtQualiNetCarryingAmount.Text = FormatNumber(CDbl(inForm.txtQualiCost.Text) - CDbl(inForm.txtQualiAccDepreciation.Text), 0)
                            inForm.txtQualiGainLoss.Text = FormatNumber(CDbl(inForm.txtQualiDisposal.Text) - CDbl(inForm.txtQualiNetCarryingAmount.Text), 0)
                            inForm.txtQualiTWDV.Text = FormatNumber(.Rows(iCount).Item("TWDV"), 0)
                            inForm.txtQualiNotional.Text = FormatNumber(.Rows(iCount).Item("NotionAllowance"), 0)
                            inForm.txtQualiCapitalAllowance.Text = FormatNumber(CDbl(inForm.txtQualiCost.Text) - CDbl(inForm.txtQualiTWDV.Text) - CDbl(inForm.txtQualiNotional.Text), 0)
                            If inForm.chkClawback.Checked = True Then
                                inForm.txtBABC.Text = FormatNumber(inForm.txtQualiCapitalAllowance.Text, 0)
                            Else
                                inForm.txtBABC.Text = FormatNumber(CDbl(inForm.txtQualiDisposal.Text) - CDbl(inForm.txtQualiTWDV.Text), 0)
                                If CDbl(inForm.txtBABC.Text) > CDbl(inForm.txtQualiCapitalAllowance.Text) Then
                                    inForm.txtBABC.Text = inForm.txtQualiCapitalAllowance.Text
                                End If
                            End If
                        Else
                            'Load Non Qualifying data
                            inForm.txtNonQualiDisposal.Text = FormatNumber(.Rows(iCount).Item("DisposalProceed"), 0)
                            inForm.txtNonQualiCost.Text = FormatNumber(.Rows(iCount).Item("Cost"), 0)
                            inForm.txtNonQualiAccDepreciation.Text = FormatNumber(.Rows(iCount).Item("AccumulatedDepreciation"), 0)
                            inForm.txtNonQualiNetCarrying.Text = FormatNumber(CDbl(inForm.txtNonQualiCost.Text) - CDbl(inForm.txtNonQualiAccDepreciation.Text), 0)
                            inForm.txtNonQualiGainLoss.Text = FormatNumber(CDbl(inForm.txtNonQualiDisposal.Text) - CDbl(inForm.txtNonQualiNetCarrying.Text), 0)
                            inForm.txtNonQualiTWDV.Text = FormatNumber(.Rows(iCount).Item("TWDV"), 0)
                            inForm.txtNonQualiNotional.Text = FormatNumber(.Rows(iCount).Item("NotionAllowance"), 0)
                            inForm.txtNonQualiCapitalAllowance.Text = FormatNumber(CDbl(inForm.txtNonQualiCost.Text) - CDbl(inForm.txtNonQualiTWDV.Text) - CDbl(inForm.txtNonQualiNotional.Text), 0)
                            If inForm.chkClawback.Checked = True Then
                                inForm.txtNonQualiBABC.Text = FormatNumber(inForm.txtNonQualiCapitalAllowance.Text, 0)
                            Else
                                inForm.txtNonQualiBABC.Text = FormatNumber(CDbl(inForm.txtNonQualiDisposal.Text) - CDbl(inForm.txtNonQualiTWDV.Text), 0)
                            End If
                        End If
                        'Fin lease
                        inForm.txtFinLeaseCA.Text = FormatNumber(CDbl(inForm.txtQualiTWDV.Text) - CDbl(inForm.txtQualiNetCarryingAmount.Text), 0)
                    Next
                Else
                    ' With no stored transaction, every amount box is reset to 0 and clawback is
                    ' cleared, so figures from the previously shown period do not linger.
                    ' Assigning the integer 0 to Text relies on Option Strict Off.
                    inForm.txtQualiDisposal.Text = 0
                    inForm.txtQualiCost.Text = 0
                    inForm.txtQualiAccDepreciation.Text = 0
                    inForm.txtQualiNetCarryingAmount.Text = 0
                    inForm.txtQualiGainLoss.Text = 0
                    inForm.txtQualiTWDV.Text = 0
                    inForm.txtQualiNotional.Text = 0
                    inForm.txtQualiCapitalAllowance.Text = 0
                    inForm.chkClawback.Checked = False
                    inForm.txtBABC.Text = 0

                    inForm.txtNonQualiDisposal.Text = 0
                    inForm.txtNonQualiCost.Text = 0
                    inForm.txtNonQualiAccDepreciation.Text = 0
                    inForm.txtNonQualiNetCarrying.Text = 0
                    inForm.txtNonQualiGainLoss.Text = 0
                    inForm.txtNonQualiTWDV.Text = 0
                    inForm.txtNonQualiNotional.Text = 0
                    inForm.txtNonQualiCapitalAllowance.Text = 0
                    inForm.txtNonQualiBABC.Text = 0
                    'Load default value
                    inForm.dtDateOfAcquisition.Text = Now()

                    inForm.txtFinLeaseCA.Text = 0
                End If
            End With
        Catch ex As Exception
            'Error Message "Error on retrieve data"
            gclsError.gf_ErrorHandler(ex, True)
        End Try
    End Function

    ''' <summary>
    ''' Sets sTrxID to the first TrxID whose main and detail rows match the sub-category and the
    ''' period in cmbPeriod.Text for the current year, or to 0 when none match. It then sets
    ''' Desription from that TrxID's main row. gf_RetrieveRecordPeriod relies on both fields being
    ''' set before it queries.
    ''' </summary>
    Public Sub CheckTransIDSelectPeriod(ByRef inForm As Trx_BalancingAllowanceCharges, ByRef sSubCat As String, ByVal sFPeriod As String, Optional ByVal Description As String = "")
        Dim dsTemp As DataSet
        Dim sSql As String

        Try
            ' When CountVisible is 1, the first TrxID for the sub-category and period is taken
            ' whatever its description. Otherwise the description must also match, and the details
            ' must belong to the current company.
            If CountVisible = 1 Then
                sSql = "SELECT Trx_BalanceAllowanceCharges_Main.TrxID From Trx_BalanceAllowanceCharges_Main" & _
                       " INNER JOIN Trx_BalanceAllowanceCharges_Details" & _
                       " ON Trx_BalanceAllowanceCharges_Main.TrxID = Trx_BalanceAllowanceCharges_Details.TrxID WHERE Trx_BalanceAllowanceCharges_Main.CompanyID='" & gCompanyID & "'" & _
                       " AND Trx_BalanceAllowanceCharges_Main.SubcategoryID='" & SqlText(sSubCat) & "'AND Trx_BalanceAllowanceCharges_Details.SubcategoryID='" & SqlText(sSubCat) & "'AND CAST(Trx_BalanceAllowanceCharges_Details.FiscalMonth as int)='" & SqlText(inForm.cmbPeriod.Text) & "'" & _
                       "AND Trx_BalanceAllowanceCharges_Details.FiscalYear='" & gCurrentYear & "' GROUP BY Trx_BalanceAllowanceCharges_Main.TrxID"
            Else
                sSql = "SELECT Trx_BalanceAllowanceCharges_Main.TrxID From Trx_BalanceAllowanceCharges_Main" & _
                       " INNER JOIN Trx_BalanceAllowanceCharges_Details" & _
                       " ON Trx_BalanceAllowanceCharges_Main.TrxID = Trx_BalanceAllowanceCharges_Details.TrxID WHERE Trx_BalanceAllowanceCharges_Main.CompanyID='" & gCompanyID & "' AND Trx_BalanceAllowanceCharges_Details.CompanyID= '" & gCompanyID & "' AND Trx_BalanceAllowanceCharges_Main.SubcategoryID='" & SqlText(sSubCat) & "'AND Trx_BalanceAllowanceCharges_Details.SubcategoryID='" & SqlText(sSubCat) & "'AND Trx_BalanceAllowanceCharges_Main.Description= '" & SqlText(Description) & "'AND CAST(Trx_BalanceAllowanceCharges_Details.FiscalMonth as int)='" & SqlText(inForm.cmbPeriod.Text) & "'" & _
                       "AND Trx_BalanceAllowanceCharges_Details.FiscalYear='" & gCurrentYear & "' GROUP BY Trx_BalanceAllowanceCharges_Main.TrxID"
            End If
            dsTemp = clsConnection.gf_ExecuteDataset(sSql)
            With dsTemp.Tables(0)
                If .Rows.Count > 0 Then
                    ' GROUP BY returns each TrxID once however many detail rows it has. Only the
                    ' first TrxID is kept when several transactions share the sub-category and
                    ' period.
                    sTrxID = .Rows(0).Item("TrxID")
                Else
                    ' 0 marks that no transaction was found. It is the same "0" that gf_SaveRecord
                    ' treats as a new transaction.
                    sTrxID = 0
                End If
            End With
            ' The description is looked up by TrxID alone. When no main row has that id, for
            ' example for 0, Desription becomes empty.
            sSql = "Select Description From Trx_BalanceAllowanceCharges_Main Where TrxID = '" & sTrxID & "'"
            dsTemp.Dispose()
            dsTemp = clsConnection.gf_ExecuteDataset(sSql)
            With dsTemp.Tables(0)
                If .Rows.Count > 0 Then
                    Desription = .Rows(0).Item("Description")
                Else
                    Desription = ""
                End If
            End With
        Catch ex As Exception
            ' An error here can leave sTrxID and Desription holding values from the previous call.
            gclsError.gf_ErrorHandler(ex, True)
        End Try

    End Sub

    ''' <summary>
    ''' Runs every check instead of stopping at the first failure, so all bad controls are marked
    ''' through mdiMain.ErrorProvider at once. It returns False if any check failed. Numbers are
    ''' read through clsExtended.IsDBNumberNull before being compared.
    ''' </summary>
    Public Overloads Function gf_Validate(ByRef inForm As Trx_BalancingAllowanceCharges) As Boolean

        Try
            ' Marks from an earlier run are cleared first; otherwise a corrected field would still
            ' show its old error.
            mdiMain.ErrorProvider.Clear()
            ' The result starts as True, and each failing check below only ever sets it to False.
            gf_Validate = True

            'Trx_BalancingAllowanceCharges
            If inForm.txtItemDesc.Text = "" Then
                ' A blank txtItemDesc is an error only when cmbItemDesc is hidden. When the combo
                ' is in use, its text is checked below instead.
                If inForm.cmbItemDesc.Visible = False Then
                    mdiMain.ErrorProvider.SetError(inForm.txtItemDesc, clsError.resourcesError.GetString("FinanceLeaveItemDesc"))
                    gf_Validate = False
                End If
            End If
            ' When the combo is in use, its text must not be empty, whether it was typed or picked
            ' from the list.
            If inForm.cmbItemDesc.Visible = True AndAlso inForm.cmbItemDesc.Text = "" Then
                mdiMain.ErrorProvider.SetError(inForm.cmbItemDesc, clsError.resourcesError.GetString("FinanceLeaveItemDesc"))
                gf_Validate = False
            End If
            ' Accumulated depreciation may not exceed cost. Cost 5,000 with depreciation 6,000
            ' fails; equal values pass.
            If clsExtended.IsDBNumberNull(inForm.txtQualiAccDepreciation.Text) > clsExtended.IsDBNumberNull(inForm.txtQualiCost.Text) Then
                mdiMain.ErrorProvider.SetError(inForm.txtQualiAccDepreciation, clsError.resourcesError.GetString("InvalidValue"))
                gf_Validate = False
            End If
            If clsExtended.IsDBNumberNull(inForm.txtNonQualiAccDepreciation.Text) > clsExtended.IsDBNumberNull(inForm.txtNonQualiCost.Text) Then
                mdiMain.ErrorProvider.SetError(inForm.txtNonQualiAccDepreciation, clsError.resourcesError.GetString("InvalidValue"))
                gf_Validate = False
            End If
            ' Each negative-value check marks its own box, so several boxes can be flagged in one
            ' pass.
            If clsExtended.IsDBNumberNull(inForm.txtQualiDisposal.Text) < 0 Then
                mdiMain.ErrorProvider.SetError(inForm.txtQualiDisposal, clsError.resourcesError.GetString("NegValueValidation"))
                gf_Validate = False
            End If
            If clsExtended.IsDBNumberNull(inForm.txtQualiCost.Text) < 0 Then
                mdiMain.ErrorProvider.SetError(inForm.txtQualiCost, clsError.resourcesError.GetString("NegValueValidation"))
                gf_Validate = False
            End If
            If clsExtended.IsDBNumberNull(inForm.txtQualiAccDepreciation.Text) < 0 Then
                mdiMain.ErrorProvider.SetError(inForm.txtQualiAccDepreciation, clsError.resourcesError.GetString("NegValueValidation"))
                gf_Validate = False
            End If
            If clsExtended.IsDBNumberNull(inForm.txtQualiTWDV.Text) < 0 Then
                mdiMain.ErrorProvider.SetError(inForm.txtQualiTWDV, clsError.resourcesError.GetString("NegValueValidation"))
                gf_Validate = False
            End If

            If clsExtended.IsDBNumberNull(inForm.txtQualiNotional.Text) < 0 Then
                mdiMain.ErrorProvider.SetError(inForm.txtQualiNotional, clsError.resourcesError.GetString("NegValueValidation"))
                gf_Validate = False
            End If

            If clsExtended.IsDBNumberNull(inForm.txtNonQualiDisposal.Text) < 0 Then
                mdiMain.ErrorProvider.SetError(inForm.txtNonQualiDisposal, clsError.resourcesError.GetString("NegValueValidation"))
                gf_Validate = False
            End If
            If clsExtended.IsDBNumberNull(inForm.txtNonQualiCost.Text) < 0 Then
                mdiMain.ErrorProvider.SetError(inForm.txtNonQualiCost, clsError.resourcesError.GetString("NegValueValidation"))
                gf_Validate = False
            End If
            If clsExtended.IsDBNumberNull(inForm.txtNonQualiAccDepreciation.Text) < 0 Then
                mdiMain.ErrorProvider.SetError(inForm.txtNonQualiAccDepreciation, clsError.resourcesError.GetString("NegValueValidation"))
                gf_Validate = False
            End If
            ' Capital allowance is derived as cost minus TWDV minus notional, so it can go
            ' negative even when every input is non-negative. For example, cost 3,000 and TWDV
            ' 4,000 give -1,000, which is rejected with its own message.
            If clsExtended.IsDBNumberNull(inForm.txtQualiCapitalAllowance.Text) < 0 Then
                mdiMain.ErrorProvider.SetError(inForm.txtQualiCapitalAllowance, clsError.resourcesError.GetString("NegValueValidation4"))
                gf_Validate = False
            End If
            ' The threshold check runs last, in save mode (bDelete False), and it may add a mark
            ' on the qualifying cost box.
            If gf_ThresholdValidate(inForm, False) = False Then gf_Validate = False
        Catch ex As Exception
            gclsError.gf_ErrorHandler(ex, False)
        End Try
    End Function

    ''' <summary>
    ''' Compares the sub-category's qualifying total from retrieveCFQualiAndNon (with
    ''' bExcludeDisposal True) against the threshold from clsTransfer.RetrieveSubCategoryThreshold.
    ''' In save mode the qualifying cost is subtracted from the total; in delete mode it is added.
    ''' Only the save path marks a control, and nothing fails when the threshold is inactive.
    ''' </summary>
    Public Function gf_ThresholdValidate(ByRef inForm As Trx_BalancingAllowanceCharges, ByRef bDelete As Boolean) As Boolean
        Dim dThreshold As Double
        Dim bThresholdActive As Boolean
        Dim dTotalBalance As Double

        Try
            ' The temporary clsTransfer serves only the threshold lookup. The unqualified
            ' retrieveCFQualiAndNon call inside the With block is this class's own method.
            With New clsTransfer
                ' The extra parentheses pass copies of SelectedValue into the ByRef parameters, so
                ' the called methods cannot write back into the combos. dTotalBalance and the
                ' threshold values are filled through ByRef.
                Call retrieveCFQualiAndNon((inForm.cmbCatOfAsset.SelectedValue), (inForm.cmbPeriod.SelectedValue), dTotalBalance, True)
                Call .RetrieveSubCategoryThreshold((inForm.cmbCatOfAsset.SelectedValue), bThresholdActive, dThreshold)
            End With
            ' Set after the lookups. If an error occurs below, the handler runs and the result
            ' stays True.
            gf_ThresholdValidate = True

            If bDelete = False Then
                If bThresholdActive = True Then
                    ' Save check, for example: a total of 50,000, cost 10,000 and threshold 30,000
                    ' give 40,000, which is above 30,000, so the check fails and the cost box is
                    ' marked.
                    If dTotalBalance - clsExtended.IsDBNumberNull(inForm.txtQualiCost.Text) > dThreshold Then
                        mdiMain.ErrorProvider.SetError(inForm.txtQualiCost, clsError.resourcesError.GetString("RestrictDisposalToThreshold"))
                        gf_ThresholdValidate = False
                    End If
                End If
            Else
                If bThresholdActive = True Then
                    ' Delete check, for example: a total of 25,000 plus cost 10,000 gives 35,000,
                    ' which is above a threshold of 30,000, so the result is False. No control is
                    ' marked, and the caller decides what to do.
                    If dTotalBalance + clsExtended.IsDBNumberNull(inForm.txtQualiCost.Text) > dThreshold Then
                        gf_ThresholdValidate = False
                    End If
                End If
            End If
        Catch ex As Exception
            gclsError.gf_ErrorHandler(ex, False)
        End Try
    End Function

    ''' <summary>
    ''' Deletes a transaction. The detail rows go first, then the main row, each through its own
    ''' stored procedure with the same three parameters, and finally the movement procedure is rerun
    ''' for the period in cmbPeriod. The procedures take the sub-category from cmbCatOfAsset, while
    ''' the movement step uses the sSubCategory argument.
    ''' </summary>
    Public Overloads Function gf_DeleteRecord(ByRef inform As Trx_BalancingAllowanceCharges, ByRef sSubCategory As String, ByVal TransID As Int32, ByRef sFPeriod As String)

        Try
            ' The same three parameter objects are passed to both delete procedures.
            Dim ParaTrxID As New SqlParameter("@TrxID", SqlDbType.Int)
            Dim ParaCompanyID As New SqlParameter("@CompanyID", SqlDbType.NVarChar, 20)
            Dim ParaSubCategoryID As New SqlParameter("@SubCategoryID", SqlDbType.NVarChar, 20)
            Dim sStoredProcedure As String

            sStoredProcedure = "Finproc_Trx_BalanceAllowanceCharges_DetailsDelete"

            ParaTrxID.Value = TransID
            ParaCompanyID.Value = gCompanyID
            ParaSubCategoryID.Value = inform.cmbCatOfAsset.SelectedValue

            clsConnection.gf_ExecuteStoredProcedure(CommandType.StoredProcedure, sStoredProcedure, ParaTrxID, ParaCompanyID, ParaSubCategoryID)

            ' The main row is deleted only after its details.
            sStoredProcedure = "Finproc_Trx_BalanceAllowanceCharges_MainDelete"
            clsConnection.gf_ExecuteStoredProcedure(CommandType.StoredProcedure, sStoredProcedure, ParaTrxID, ParaCompanyID, ParaSubCategoryID)
            ' Runs after both deletes so the movement procedure works on the period without this
            ' transaction's rows.
            Call UpdateQualifyingAndNon(gCompanyID, sSubCategory, gCurrentYear, inform.cmbPeriod.SelectedValue)
        Catch ex As Exception
            gclsError.gf_ErrorHandler(ex, True)
        End Try
    End Function


    Public Overloads Function gf_SaveRecord(ByRef inForm As Trx_BalancingAllowanceCharges, ByRef TransID As String) As Boolean
        Dim sStoredProcedure As String

        Dim ParaMainCompanyID As New SqlParameter("@CompanyID", SqlDbType.NVarChar, 20)
        Dim ParaMainSubCategoryID As New SqlParameter("@SubCategoryID", SqlDbType.NVarChar, 20)
        Dim ParaMainClawback As New SqlParameter("@Clawback", SqlDbType.Bit, 20)
        Dim ParaMainBADescription As New SqlParameter("@Description", SqlDbType.NVarChar, 100)
        Dim ParaMainDateOfAcquisition As New SqlParameter("@DateOfAcquisition", SqlDbType.DateTime, 20)
        Dim ParaMainTrxIDRtn As New SqlParameter("@TrxIDRtn", SqlDbType.Int, 20)

        Dim ParaTrxID As New SqlParameter("@TrxID", SqlDbType.Int, 20)
        Dim ParaSubCategoryID As New SqlParameter("@SubCategoryID", SqlDbType.NVarChar, 20)
        Dim ParaCompanyID As New SqlParameter("@CompanyID", SqlDbType.NVarChar, 20)
        Dim ParaFiscalYear As New SqlParameter("@FiscalYear", SqlDbType.NVarChar, 20)
        Dim ParaFiscalMonth As New SqlParameter("@FiscalMonth", SqlDbType.NVarChar, 2)
        Dim ParaDataType As New SqlParameter("@DataType", SqlDbType.NVarChar, 20)
        Dim ParaDisposalProceed As New SqlParameter("@DisposalProceed", SqlDbType.Float)
        Dim ParaCost As New SqlParameter("@Cost", SqlDbType.Float)
        Dim ParaAccumulatedDepreciaiton As New SqlParameter("@AccumulatedDepreciation", SqlDbType.Float)
        Dim ParaTWDV As New SqlParameter("@TWDV", SqlDbType.Float)
        Dim ParaNotionAllowance As New SqlParameter("@NotionAllowance", SqlDbType.Float)
        Dim iTrxID As Integer

        Try
            'Check Qualifying and Non exists or not 
            If ValidateQualifyingAndNonExits(gCompanyID, inForm.cmbCatOfAsset.SelectedValue, gCurrentYear, inForm.cmbPeriod.SelectedValue) = False Then
                ' Creates four zeroed summary rows, QUALIFYING and NONQUALIFYING for both AP and
                ' CSR, but only when none exist for this company, sub-category, year and period.
                Call InsertQualifyingAndNon(inForm.cmbCatOfAsset.SelectedValue, inForm.cmbPeriod.SelectedValue)
            End If

            ' The string "0" selects the insert procedure, and @TrxIDRtn becomes an output that
            ' receives the new id. Any other value selects the update procedure and passes the
            ' existing id in the same parameter.
            If TransID = "0" Then
                sStoredProcedure = "Finproc_Trx_BalanceAllowanceCharges_MainInsert"
                ParaMainTrxIDRtn.Direction = ParameterDirection.Output
            Else
                'Assign trxID and Update Main table
                sStoredProcedure = "Finproc_Trx_BalanceAllowanceCharges_MainUpdate"
                ParaMainTrxIDRtn.Value = TransID
            End If

            'Insert into Trx_BalanceAllowanceCharges_Main
            ParaMainCompanyID.Value = gCompanyID
            ' The main row's sub-category, clawback flag, description and date all come straight
            ' from the form controls.
            ParaMainSubCategoryID.Value = inForm.cmbCatOfAsset.SelectedValue
            ParaMainClawback.Value = inForm.chkClawback.Checked
            ParaMainBADescription.Value = inForm.cmbItemDesc.Text
            ' The date is passed as the picker's text, and ADO.NET converts it to a DateTime when
            ' the command runs.
            ParaMainDateOfAcquisition.Value = inForm.dtDateOfAcquisition.Text
            ' Must run before the detail steps, which read the new TrxID from
            ' ParaMainTrxIDRtn.Value after this call.
            clsConnection.gf_ExecuteStoredProcedure(CommandType.StoredProcedure, sStoredProcedure, ParaMainCompanyID, ParaMainSubCategoryID, ParaMainClawback, ParaMainBADescription, ParaMainDateOfAcquisition, ParaMainTrxIDRtn, Nothing)

            ' A failure deleting the old details is reported here, and the inner catch still lets
            ' the inserts below run.
            Try

                ' The existing details are deleted so that the two inserts below replace the
                ' transaction's rows instead of adding to them.
                sStoredProcedure = "Finproc_Trx_BalanceAllowanceCharges_DetailsDelete"
                If TransID = "0" Then
                    ' For a new transaction, the id comes from the output parameter filled by the
                    ' main insert.
                    ParaTrxID.Value = ParaMainTrxIDRtn.Value
                Else
                    ParaTrxID.Value = CInt(TransID)
                End If
                ParaCompanyID.Value = gCompanyID
                ParaSubCategoryID.Value = inForm.cmbCatOfAsset.SelectedValue
                clsConnection.gf_ExecuteStoredProcedure(CommandType.StoredProcedure, sStoredProcedure, ParaTrxID, ParaSubCategoryID, ParaCompanyID)
            Catch ex As Exception
                gclsError.gf_ErrorHandler(ex, True)
            End Try

            'Insert into Trx_BalanceAllowanceCharges_Details
            sStoredProcedure = "Finproc_Trx_BalanceAllowanceCharges_DetailsInsert"
            If TransID = "0" Then
                ParaTrxID.Value = ParaMainTrxIDRtn.Value
            Else
                ParaTrxID.Value = CInt(TransID)
            End If
            ParaFiscalYear.Value = gCurrentYear
            ParaFiscalMonth.Value = inForm.cmbPeriod.SelectedValue
            ParaSubCategoryID.Value = inForm.cmbCatOfAsset.SelectedValue
            ParaCompanyID.Value = gCompanyID

            ' Both passes reuse the same parameter objects. Pass 1 writes the qualifying boxes
            ' under "QUALIFYING", and pass 2 writes the non-qualifying boxes under
            ' "NONQUALIFYING"; only DataType and the five amounts change between them.
            For iCount = 1 To 2
                Select Case iCount
                    Case 1
                        ParaDataType.Value = "QUALIFYING"
                        ParaDisposalProceed.Value = clsExtended.IsDBNumberNull(inForm.txtQualiDisposal.Text)
                        ParaCost.Value = clsExtended.IsDBNumberNull(inForm.txtQualiCost.Text)
                        ParaAccumulatedDepreciaiton.Value = clsExtended.IsDBNumberNull(inForm.txtQualiAccDepreciation.Text)
                        ParaTWDV.Value = clsExtended.IsDBNumberNull(inForm.txtQualiTWDV.Text)
                        ParaNotionAllowance.Value = clsExtended.IsDBNumberNull(inForm.txtQualiNotional.Text)

                    Case 2
                        ParaDataType.Value = "NONQUALIFYING"
                        ParaDisposalProceed.Value = clsExtended.IsDBNumberNull(inForm.txtNonQualiDisposal.Text)
                        ParaCost.Value = clsExtended.IsDBNumberNull(inForm.txtNonQualiCost.Text)
                        ParaAccumulatedDepreciaiton.Value = clsExtended.IsDBNumberNull(inForm.txtNonQualiAccDepreciation.Text)
                        ParaTWDV.Value = clsExtended.IsDBNumberNull(inForm.txtNonQualiTWDV.Text)
                        ParaNotionAllowance.Value = clsExtended.IsDBNumberNull(inForm.txtNonQualiNotional.Text)
                End Select

                clsConnection.gf_ExecuteStoredProcedure(CommandType.StoredProcedure, sStoredProcedure, ParaTrxID, ParaCompanyID, ParaSubCategoryID, ParaFiscalYear, ParaFiscalMonth, ParaDataType, ParaDisposalProceed, ParaCost, ParaAccumulatedDepreciaiton, ParaTWDV, ParaNotionAllowance, Nothing)
            Next
            ' Runs after both detail rows exist, so the movement procedure sees the amounts just
            ' saved for this sub-category and period.
            Call UpdateQualifyingAndNon(gCompanyID, inForm.cmbCatOfAsset.SelectedValue, gCurrentYear, inForm.cmbPeriod.SelectedValue)

        Catch ex As Exception
            gclsError.gf_ErrorHandler(ex, True)
        End Try
    End Function

    ''' <summary>
    ''' Builds the report data from Finproc_Rpt_BalancingAllowanceCharges for the current year, the
    ''' chosen period and a range of sub-categories. In range mode it trims the result, then shows
    ''' it through gclsReport inside mdiMain and returns it. On error the handler runs and the
    ''' function returns Nothing.
    ''' </summary>
    Public Function gf_LoadReport(ByRef inForm As Rpt_BalancingAllowanceCharges) As DataSet
        Dim ParaCompanyID As SqlParameter
        Dim ParaFromSubCat As SqlParameter
        Dim ParaToSubCat As SqlParameter
        Dim ParaReturn As SqlParameter
        Dim paraFiscalYear As SqlParameter
        Dim paraFromPeriod As SqlParameter
        Dim dSet As DataSet
        Dim sReportName As String
        Dim sRPTFile As String
        Dim sDataSetName As String
        Dim arrSubCategory As New ArrayList

        Try
            'This procedure is used to retrieve those un-matching records between 
            'Maximum of Balancing Allowance/Charges and All SubCategory and insert these records into Trx_BalancingAllowanceCharges_Details

            paraFiscalYear = New SqlParameter("@sYear", SqlDbType.NVarChar, 20)
            paraFromPeriod = New SqlParameter("@sPeriod", SqlDbType.NVarChar, 20)
            ParaCompanyID = New SqlParameter("@sCompanyID", SqlDbType.NVarChar, 20)
            ParaFromSubCat = New SqlParameter("@sFromSubCat", SqlDbType.NVarChar, 20)
            ParaToSubCat = New SqlParameter("@sToSubCat", SqlDbType.NVarChar, 20)
            ParaReturn = New SqlParameter("@bReturnResult", SqlDbType.Bit)

            sReportName = "Balancing Allowances / Charges"
            sRPTFile = "Rpt_BalancingAllowanceCharges.rdlc"
            sDataSetName = "DS_Temp_Rpt_QuanliyingSummary"

            paraFiscalYear.Value = gCurrentYear
            paraFromPeriod.Value = inForm.cmbFromPeriod.SelectedValue
            ParaCompanyID.Value = gCompanyID

            ' All and Range both ask the procedure for the widest range, from "1" up to a long run
            ' of "z". Range is narrowed afterwards on the client. Specific sends the single
            ' selected sub-category as both bounds.
            If inForm.rdnAll.Checked = True Or inForm.rdnrange.Checked = True Then
                ParaFromSubCat.Value = "1"
                ParaToSubCat.Value = "zzzzzzzzzzzzzzzzzzzzzzzzzzzzz"
            ElseIf inForm.rdnspecific.Checked = True Then
                ParaFromSubCat.Value = inForm.cmbFromSubCat.SelectedValue
                ParaToSubCat.Value = inForm.cmbFromSubCat.SelectedValue
            End If
            ' @bReturnResult is always sent as 1 from this form.
            ParaReturn.Value = 1
            dSet = clsConnection.gf_ExecuteStoredProcedureDataSet(CommandType.StoredProcedure, "Finproc_Rpt_BalancingAllowanceCharges", paraFiscalYear, paraFromPeriod, ParaCompanyID, ParaFromSubCat, ParaToSubCat, ParaReturn)
            ' Range mode passes the From and To combo texts, which are descriptions rather than
            ' IDs, to clsExtended.FilterSubCategory. The resulting list goes to RemoveDatasetRow,
            ' which acts on dSet before it is displayed and returned.
            If inForm.rdnrange.Checked = True Then
                arrSubCategory = clsExtended.FilterSubCategory(inForm.cmbFromSubCat.Text, inForm.cmbToSubCat.Text)
                clsExtended.RemoveDatasetRow(dSet, arrSubCategory)
            End If
            ' The same dataset is both shown and returned, so any change the report path makes to
            ' it is visible to the caller.
            ShowForm(gclsReport.gf_ExecuteReport(dSet, sReportName, sDataSetName, sRPTFile, gCompanyName), mdiMain)
            Return dSet
        Catch ex As Exception
            gclsError.gf_ErrorHandler(ex, False)
        End Try
    End Function

    ''' <summary>
    ''' Writes four zeroed rows into the qualifying-and-non summary for the sub-category and period:
    ''' QUALIFYING and NONQUALIFYING, each for code AP and for code CSR. Every row is tagged with
    ''' the sub-category's financing code. The method re-checks existence itself and uses the update
    ''' procedure instead of the insert when a row already exists.
    ''' </summary>
    Private Function InsertQualifyingAndNon(ByVal sSubCategory As String, ByVal sFiscalMonth As String) As Boolean
        Dim ds As DataSet
        Dim sStoredProcedure As String
        Dim ParaCompanyID As SqlParameter
        Dim ParaFiscalYear As SqlParameter
        Dim ParaFiscalMonth As SqlParameter
        Dim ParaDataType As SqlParameter
        Dim ParaCodeType As SqlParameter
        Dim ParaHA As SqlParameter
        Dim ParaAddition As SqlParameter
        Dim ParaDisposal As SqlParameter
        Dim _ParaSubCategory As SqlParameter
        Dim _ParaFinanceType As SqlParameter
        Dim retValue As Integer
        Dim sSql As String
        Dim iCount As Integer

        Try
            ParaCompanyID = New SqlParameter("@CompanyID", SqlDbType.NVarChar, 20)
            ParaFiscalYear = New SqlParameter("@FiscalYear", SqlDbType.NVarChar, 20)
            ParaFiscalMonth = New SqlParameter("@FiscalMonth", SqlDbType.NVarChar, 20)
            _ParaSubCategory = New SqlParameter("@SubCategoryID", SqlDbType.NVarChar, 20)
            ParaDataType = New SqlParameter("@DataType", SqlDbType.NVarChar, 20)
            ParaCodeType = New SqlParameter("@CodeType", SqlDbType.NVarChar, 20)
            ParaHA = New SqlParameter("@HistoricalAdjustment", SqlDbType.Float, 20)
            ParaAddition = New SqlParameter("@Addition", SqlDbType.Float, 20)
            ParaDisposal = New SqlParameter("@Disposal", SqlDbType.Float, 20)
            _ParaFinanceType = New SqlParameter("@FinanceType", SqlDbType.NVarChar, 20)

            sSql = "Select * From M_QualifyingAndNon_Main Where CompanyID ='" & gCompanyID & "' AND SubCategoryID ='" & SqlText(sSubCategory) & "' AND FiscalYear ='" & gCurrentYear & "' AND CAST(FiscalMonth as int)='" & SqlText(sFiscalMonth) & "'"
            ds = clsConnection.gf_ExecuteDataset(sSql)
            ' The choice between update and insert is made once, and all four passes below use the
            ' same procedure.
            If ds.Tables(0).Rows.Count > 0 Then
                sStoredProcedure = "Finproc_M_QualifyingAndNon_MainUpdate"
            Else
                sStoredProcedure = "Finproc_M_QualifyingAndNon_MainInsert"
            End If
            'Update Action 
            ParaCompanyID.Value = gCompanyID
            ParaFiscalYear.Value = gCurrentYear
            ParaFiscalMonth.Value = sFiscalMonth
            _ParaSubCategory.Value = sSubCategory

            ' An empty string is sent when the sub-category is not found in M_SubCategory.
            _ParaFinanceType.Value = GetFinanceType(sSubCategory)
            ' Only DataType and CodeType differ between the four passes; HistoricalAdjustment,
            ' Addition and Disposal are 0 every time.
            For iCount = 1 To 4
                Select Case iCount
                    Case 1  'Qualifying 
                        ParaDataType.Value = "QUALIFYING"
                        ParaCodeType.Value = "AP" 'Common Pool 
                        ParaHA.Value = 0
                        ParaAddition.Value = 0
                        ParaDisposal.Value = 0
                    Case 2  'Non Qualifying
                        ParaDataType.Value = "NONQUALIFYING"
                        ParaCodeType.Value = "AP" 'Common Pool 
                        ParaHA.Value = 0
                        ParaAddition.Value = 0
                        ParaDisposal.Value = 0
                    Case 3  'Qualifying 
                        ParaDataType.Value = "QUALIFYING"
                        ParaCodeType.Value = "CSR" 'Single Asset Pool 
                        ParaHA.Value = 0
                        ParaAddition.Value = 0
                        ParaDisposal.Value = 0
                    Case 4  'Non Qualifying
                        ParaDataType.Value = "NONQUALIFYING"
                        ParaCodeType.Value = "CSR" 'Single Asset Pool 
                        ParaHA.Value = 0
                        ParaAddition.Value = 0
                        ParaDisposal.Value = 0
                End Select
                clsConnection.gf_ExecuteStoredProcedure(CommandType.StoredProcedure, sStoredProcedure, ParaCompanyID, ParaFiscalYear, ParaFiscalMonth, _ParaSubCategory, ParaDataType, ParaCodeType, ParaHA, ParaAddition, ParaDisposal, _ParaFinanceType, Nothing)
            Next iCount

        Catch ex As Exception
            gclsError.gf_ErrorHandler(ex, True)
        End Try
    End Function

    ''' <summary>
    ''' Returns True when at least one summary row exists for the company, year, period and
    ''' sub-category. It has no error handler, so a failed query reaches the catch in gf_SaveRecord,
    ''' which then skips the rest of the save.
    ''' </summary>
    Private Function ValidateQualifyingAndNonExits(ByVal sCompanyId As String, ByVal sSubCategory As String, ByVal sFiscalYear As String, ByVal sFiscalMonth As String) As Boolean

        Dim sSql As String
        Dim ds As DataSet

        sSql = "SELECT * FROM M_QualifyingAndNon_Main WHERE CompanyID ='" & SqlText(sCompanyId) & "' AND FiscalYear ='" & SqlText(sFiscalYear) & _
               "' AND CAST(FiscalMonth as int)='" & SqlText(sFiscalMonth) & "'AND SubCategoryID='" & SqlText(sSubCategory) & "' "
        ds = clsConnection.gf_ExecuteDataset(sSql)

        If ds.Tables(0).Rows.Count > 0 Then
            Return True
        Else
            Return False
        End If

    End Function

    ''' <summary>
    ''' Runs Movement_M_QualifyingAndNon for one company, sub-category, year and period. Both save
    ''' and delete call it as their last step, after the detail rows have changed.
    ''' </summary>
    Private Sub UpdateQualifyingAndNon(ByVal sCompanyId As String, ByVal sSubCategory As String, ByVal sFiscalYear As String, ByVal sFiscalMonth As String)

        Dim sStoredProcedure As String
        Dim ParaSubCategory As New SqlParameter("@SubCategoryID", SqlDbType.NVarChar, 20)
        Dim ParaCompanyID As New SqlParameter("@CompanyID", SqlDbType.NVarChar, 20)
        Dim paraFiscalYear As New SqlParameter("@FiscalYear", SqlDbType.NVarChar, 20)
        Dim paraFiscalMonth As New SqlParameter("@FiscalMonth", SqlDbType.NVarChar, 20)

        Try
            'Update balance for remain Qualifying And Nonqualifying 
            'When period changes 
            sStoredProcedure = "Movement_M_QualifyingAndNon"
            ParaCompanyID.Value = sCompanyId
            ParaSubCategory.Value = sSubCategory
            paraFiscalYear.Value = sFiscalYear
            paraFiscalMonth.Value = sFiscalMonth

            clsConnection.gf_ExecuteStoredProcedure(CommandType.StoredProcedure, sStoredProcedure, ParaCompanyID, ParaSubCategory, paraFiscalYear, paraFiscalMonth)

        Catch ex As Exception
            gclsError.gf_ErrorHandler(ex, True)
        End Try

    End Sub

    ''' <summary>
    ''' Fills cmbItemDesc with descriptions for the selected sub-category and shows it in place of
    ''' txtItemDesc. When the first query returns any row, the list is fixed and btnHeaderEdit is
    ''' hidden. Otherwise the fallback query supplies saved descriptions and the combo accepts typed
    ''' text.
    ''' </summary>
    Public Sub gf_LoadFinanceLeaseDesc(ByRef inForm As Trx_BalancingAllowanceCharges)
        Dim sSql As String
        Dim ds As DataSet

        Try

            sSql = "SELECT DISTINCT M_FinanceLeaseCreditor.ItemDescription As Description " & _
                   "FROM M_FinanceLeaseCreditor INNER JOIN " & _
                   "M_SubCategory ON M_FinanceLeaseCreditor.SubCategoryID = M_SubCategory.SubCategoryID LEFT JOIN " & _
                   "Trx_BalanceAllowanceCharges_Main ON M_SubCategory.SubCategoryID = Trx_BalanceAllowanceCharges_Main.SubCategoryID " & _
                   "AND Trx_BalanceAllowanceCharges_Main.CompanyID='" & gCompanyID & "' " & _
                   "WHERE M_SubCategory.TypeOfFinancingCode = 'FINTYPE3' " & _
                   "AND M_SubCategory.CompanyID ='" & gCompanyID & "' AND " & _
                   "M_FinanceLeaseCreditor.CompanyID='" & gCompanyID & "' AND " & _
                   " M_SubCategory.SubCategoryId='" & SqlText(inForm.cmbCatOfAsset.SelectedValue) & "'" & _
                   "UNION ALL " & _
                   "SELECT DISTINCT Trx_BalanceAllowanceCharges_Main.Description " & _
                   "FROM M_SubCategory INNER JOIN " & _
                   "Trx_BalanceAllowanceCharges_Main ON  " & _
                   "M_SubCategory.SubCategoryID = Trx_BalanceAllowanceCharges_Main.SubCategoryID " & _
                   "WHERE M_SubCategory.TypeOfFinancingCode = 'FINTYPE3' AND " & _
                   "M_SubCategory.CompanyID ='" & gCompanyID & "' AND " & _
                   "Trx_BalanceAllowanceCharges_Main.CompanyID='" & gCompanyID & "' AND " & _
                   " M_SubCategory.SubCategoryId='" & SqlText(inForm.cmbCatOfAsset.SelectedValue) & "'"
            ' The first half lists creditor item descriptions and the second half saved
            ' transaction descriptions, both only for a FINTYPE3 sub-category. UNION ALL keeps
            ' duplicates across the halves, so a text present in both appears twice.
            ds = clsConnection.gf_ExecuteDataset(sSql)

            ' Any row means a FINTYPE3 sub-category with known descriptions, so the user must pick
            ' one from the list.
            If ds.Tables(0).Rows.Count > 0 Then
                inForm.cmbItemDesc.DropDownStyle = ComboBoxStyle.DropDownList
                inForm.btnHeaderEdit.Visible = False
            Else
                ds.Dispose()
                sSql = "SELECT DISTINCT Trx_BalanceAllowanceCharges_Main.Description " & _
                       "FROM M_SubCategory INNER JOIN " & _
                       "Trx_BalanceAllowanceCharges_Main ON M_SubCategory.SubCategoryID = Trx_BalanceAllowanceCharges_Main.SubCategoryID " & _
                       "WHERE M_SubCategory.TypeOfFinancingCode <> 'FINTYPE3' AND " & _
                       "M_SubCategory.CompanyID ='" & gCompanyID & "' AND " & _
                       "Trx_BalanceAllowanceCharges_Main.CompanyID='" & gCompanyID & "' AND " & _
                       " M_SubCategory.SubCategoryId='" & SqlText(inForm.cmbCatOfAsset.SelectedValue) & "'"
                ' The fallback lists saved descriptions only for sub-categories that are not
                ' FINTYPE3. It can return no rows, in which case the combo is empty but still
                ' editable.
                ds = clsConnection.gf_ExecuteDataset(sSql)
                inForm.cmbItemDesc.DropDownStyle = ComboBoxStyle.DropDown
                inForm.btnHeaderEdit.Visible = True
            End If

            ' After this, gf_Validate checks the combo text instead of txtItemDesc, because the
            ' combo is the visible one.
            inForm.txtItemDesc.Visible = False
            inForm.cmbItemDesc.Visible = True
            inForm.cmbItemDesc.Text = ""
            ' Text is cleared before the new table is bound, so text typed for a previous
            ' sub-category does not carry over.
            inForm.cmbItemDesc.DataSource = ds.Tables(0)
            inForm.cmbItemDesc.DisplayMember = ds.Tables(0).Columns(0).ToString
            inForm.cmbItemDesc.ValueMember = ds.Tables(0).Columns(0).ToString

        Catch ex As Exception
            gclsError.gf_ErrorHandler(ex, True)
        End Try
    End Sub

    'To retrieve current month for all subcategory which have record
    Private Sub retrieveNextPeriod(ByRef inform As Trx_BalancingAllowanceCharges)
        ' Finds the highest month saved for the selected sub-category this year. It moves
        ' cmbPeriod to the month after that, unless that month already equals the maximum period
        ' from retrieveMaxPeriod, in which case it selects that month. With no saved month, the
        ' combo keeps its current selection.
        Dim dsTemp As DataSet
        Dim sMonth As String
        Dim sPeriod As String
        Dim sSql As Object

        Try
            sPeriod = clsExtended.retrieveMaxPeriod("")
            'Return maximum fiscal period no. match the category 
            sSql = "SELECT MAX(CAST(Trx_BalanceAllowanceCharges_Details.FiscalMonth AS int)) As MaxMonth FROM Trx_BalanceAllowanceCharges_Main " & _
                   "INNER JOIN  Trx_BalanceAllowanceCharges_Details ON Trx_BalanceAllowanceCharges_Main.SubCategoryID = Trx_BalanceAllowanceCharges_Details.SubCategoryID " & _
                   "WHERE Trx_BalanceAllowanceCharges_Main.CompanyID ='" & gCompanyID & "' " & _
                   " AND Trx_BalanceAllowanceCharges_Details.CompanyID ='" & gCompanyID & "' " & _
                   "AND Trx_BalanceAllowanceCharges_Details.FiscalYear ='" & gCurrentYear & "' " & _
                   "AND Trx_BalanceAllowanceCharges_Main.SubCategoryID ='" & SqlText(inform.cmbCatOfAsset.SelectedValue) & "'"

            ' The join is on SubCategoryID, not TrxID, so every main row of the sub-category pairs
            ' with every detail row. MAX is unaffected by those repeated rows.
            dsTemp = clsConnection.gf_ExecuteDataset(sSql)
            sMonth = inform.cmbPeriod.SelectedValue
            With dsTemp.Tables(0)
                If .Rows.Count > 0 Then
                    If IsDBNull(.Rows(0).Item("MaxMonth")) = False Then
                        sMonth = .Rows(0).Item("MaxMonth")
                        ' Months are compared as strings. A MaxMonth of 5 against a maximum period
                        ' of "12" is not equal, so 6 is selected. When both are 12, period 12
                        ' stays selected and the period never moves past the maximum.
                        If sMonth <> sPeriod Then
                            sMonth = CInt(sMonth) + 1
                            inform.cmbPeriod.SelectedValue = sMonth
                        Else
                            inform.cmbPeriod.SelectedValue = sMonth
                        End If
                    End If
                End If

            End With
        Catch ex As Exception
            gclsError.gf_ErrorHandler(ex, True)
        End Try
    End Sub

    ''' <summary>
    ''' Sets TransID to the first TrxID with detail rows for the selected sub-category and period in
    ''' the current year. When there is no such row, TransID keeps whatever the caller passed in.
    ''' </summary>
    Private Sub checkDataExits(ByRef inForm As Trx_BalancingAllowanceCharges, ByRef TransID As Int32)

        Dim sSql As Object
        Dim dsTemp As DataSet

        Try
            sSql = "SELECT TrxID FROM Trx_BalanceAllowanceCharges_Details WHERE CompanyID ='" & gCompanyID & "' " & _
                   "AND FiscalYear ='" & gCurrentYear & "' " & _
                   "AND SubCategoryID ='" & SqlText(inForm.cmbCatOfAsset.SelectedValue) & "' " & _
                   "AND CAST(FiscalMonth as int)='" & SqlText(inForm.cmbPeriod.SelectedValue) & "' " & _
                   "Group By TrxID"
            dsTemp = clsConnection.gf_ExecuteDataset(sSql)
            With dsTemp.Tables(0)
                If .Rows.Count > 0 Then
                    TransID = .Rows(0).Item(0)
                End If
            End With
        Catch ex As Exception
            gclsError.gf_ErrorHandler(ex, True)
        End Try
    End Sub

    ''' <summary>
    ''' Returns, as a string inside an Object, the number of rows in the join of main and detail
    ''' rows on SubCategoryID for the sub-category and period. Each matching main row pairs with
    ''' each matching detail row, so 2 main rows and 4 detail rows give 8. On error the result is
    ''' Nothing.
    ''' </summary>
    Public Function gf_CheckRow(ByRef inForm As Trx_BalancingAllowanceCharges, ByRef sSubCat As String, ByVal sFPeriod As String) As Object
        Dim sResult As String
        Dim dsTemp As DataSet
        Dim sSql As String

        Try
            'Load All Balancing Allowance Charges
            sSql = "select * from Trx_BalanceAllowanceCharges_Main INNER JOIN Trx_BalanceAllowanceCharges_Details " & _
                   " ON Trx_BalanceAllowanceCharges_Main.SubCategoryID = Trx_BalanceAllowanceCharges_Details.SubCategoryID " & _
                   "WHERE Trx_BalanceAllowanceCharges_Main.CompanyID ='" & gCompanyID & "' " & _
                   "AND Trx_BalanceAllowanceCharges_Details.FiscalYear ='" & gCurrentYear & "' " & _
                   "AND Trx_BalanceAllowanceCharges_Main.SubCategoryID ='" & SqlText(sSubCat) & "'" & _
                   "AND CAST(Trx_BalanceAllowanceCharges_Details.FiscalMonth as int)='" & SqlText(sFPeriod) & "' "
            dsTemp = clsConnection.gf_ExecuteDataset(sSql)
            ' The integer row count is stored into a String under Option Strict Off, so a caller
            ' compares it against text such as "0".
            sResult = dsTemp.Tables(0).Rows.Count
            gf_CheckRow = sResult
        Catch ex As Exception
            'Error Message "Error on retrieve data"
            gclsError.gf_ErrorHandler(ex, True)
        End Try
    End Function

    ''' <summary>
    ''' Returns the sub-category's TypeOfFinancingCode, or an empty string when the sub-category is
    ''' not found. It has no error handler, so a failure reaches the catch in
    ''' InsertQualifyingAndNon.
    ''' </summary>
    Private Function GetFinanceType(ByVal sSubCategory As String) As String
        Dim sSql As String
        Dim ds As DataSet

        sSql = "SELECT TypeOfFinancingCode FROM M_SubCategory WHERE CompanyID ='" & gCompanyID & "' AND SubCategoryID ='" & SqlText(sSubCategory) & "'"
        ds = clsConnection.gf_ExecuteDataset(sSql)
        GetFinanceType = ""
        With ds.Tables(0)
            If .Rows.Count > 0 Then
                GetFinanceType = .Rows(0).Item("TypeOfFinancingCode")
            End If
        End With
    End Function

    ''' <summary>
    ''' Switches the qualifying panel between two layouts according to the sub-category's financing
    ''' code. FINTYPE3 hides clawback, notional, capital allowance and BABC, relabels the TWDV box
    ''' and shows the fin-lease box. Any other code, including the empty string for an unknown
    ''' sub-category, restores the standard layout.
    ''' </summary>
    Public Sub gf_FinLeaseCheck(ByRef inForm As Trx_BalancingAllowanceCharges)
        Dim ds As DataSet
        Dim slease As String = ""

        ds = clsConnection.gf_ExecuteDataset("Select TypeOfFinancingCode From M_SubCategory Where CompanyID ='" & gCompanyID & "' AND SubCategoryID='" & SqlText(inForm.cmbCatOfAsset.SelectedValue) & "'")
        With ds.Tables(0)
            If .Rows.Count > 0 Then
                slease = .Rows(0).Item("TypeOfFinancingCode")
            End If
        End With
        ' The default of "" means a sub-category with no row falls into the standard layout below.
        If slease = "FINTYPE3" Then
            inForm.chkClawback.Visible = False
            inForm.lblQualiNotional.Visible = False
            inForm.txtQualiNotional.Visible = False
            inForm.lblQualiCapitalAllowance.Visible = False
            inForm.txtQualiCapitalAllowance.Visible = False
            inForm.lblQualiBABC.Visible = False
            inForm.txtBABC.Visible = False
            ' Only the label text changes. The box itself is still txtQualiTWDV, which retrieval
            ' and save read as TWDV.
            inForm.lblQualiTWDV.Text = "Finance Lease Creditor (Principal Portion)"
            inForm.lblFinLeaseCA.Visible = True
            inForm.txtFinLeaseCA.Visible = True
        Else
            inForm.chkClawback.Visible = True
            inForm.lblQualiNotional.Visible = True
            inForm.txtQualiNotional.Visible = True
            inForm.lblQualiCapitalAllowance.Visible = True
            inForm.txtQualiCapitalAllowance.Visible = True
            inForm.lblQualiBABC.Visible = True
            inForm.txtBABC.Visible = True
            inForm.lblQualiTWDV.Text = "TWDV"
            inForm.lblFinLeaseCA.Visible = False
            inForm.txtFinLeaseCA.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' Sums qualifying CSR amounts for a sub-category from the Select_QualifyingandNon view and
    ''' from the transfer rows in M_QualifyingAndNon_Details, and returns a total through
    ''' dTotalCarryForward. With bExcludeDisposal the total is history transfers plus
    ''' brought-forward plus current-period disposals. With bExcludeTransfer it is history transfers
    ''' plus brought-forward minus current-period transfers, and this one wins when both flags are
    ''' set. With neither flag the total stays 0.
    ''' </summary>
    Public Sub retrieveCFQualiAndNon(ByRef sSubCategory As String, ByRef sFiscalMonth As String, ByRef dTotalCarryForward As Double, Optional ByVal bExcludeDisposal As Boolean = False, Optional ByVal bExcludeTransfer As Boolean = False)
        Dim sSql As String
        Dim ds As DataSet
        Dim dCQualifying As Double
        Dim dTransferFromHis As Double
        Dim dBfQualifying As Double
        Dim dTransferFromCP As Double

        Try
            ' Every accumulator is reset first. dTotalCarryForward is assigned only at the end, so
            ' a failure part-way through leaves the caller with 0.
            dCQualifying = 0
            dTransferFromHis = 0
            dBfQualifying = 0
            dTotalCarryForward = 0
            dTransferFromCP = 0

            'SubCategory Group by Qualifying
            sSql = "SELECT ISNULL(SUM(Disposal),0) AS QualifyingAmount FROM Select_QualifyingandNon" & _
                   " WHERE DataType ='QUALIFYING' AND CodeType='CSR' AND " & _
                   " FiscalYear ='" & gCurrentYear & "' AND CompanyID='" & gCompanyID & "' AND " & _
                   " SubCategoryID='" & SqlText(sSubCategory) & "' AND CAST(FiscalMonth AS int)='" & SqlText(sFiscalMonth) & "'"
            ' ISNULL around SUM yields 0 when no row matches, and an aggregate always returns
            ' exactly one row, so the Rows.Count test always passes.
            ds = clsConnection.gf_ExecuteDataset(sSql)
            With ds.Tables(0)
                If .Rows.Count > 0 Then
                    dCQualifying = .Rows(0).Item("QualifyingAmount")
                End If
            End With

            'SubCategory and Month Group by Transfer From Qualifying
            ds.Dispose()
            ' This query is not aggregated, so the first returned row's Amount is taken, negated
            ' because it is a transfer out. When no row matches, the value stays 0 from the reset.
            sSql = "SELECT ISNULL(Amount,0)*-1 AS TransferFrom FROM M_QualifyingAndNon_Details WHERE CompanyID='" & gCompanyID & "' AND" & _
                   " FromSubCategoryID='" & SqlText(sSubCategory) & "' AND FiscalYear='" & gCurrentYear & "' AND " & _
                   "FiscalMonth ='" & SqlText(sFiscalMonth) & "' AND FromType ='QUALIFYING' AND CodeType='CSR'"
            ds = clsConnection.gf_ExecuteDataset(sSql)
            With ds.Tables(0)
                If .Rows.Count > 0 Then
                    dTransferFromCP = .Rows(0).Item("TransferFrom")
                End If
            End With
            'Transfer To Qualifying
            ds.Dispose()
            ' The transfer in is added to the negated transfer out, giving a net for the period.
            ' Out 1,000 and in 400 give -600.
            sSql = "SELECT ISNULL(Amount,0) AS TransferTo FROM M_QualifyingAndNon_Details WHERE CompanyID='" & gCompanyID & "' AND" & _
                   " ToSubCategoryID='" & SqlText(sSubCategory) & "' AND FiscalYear='" & gCurrentYear & "' AND " & _
                   "FiscalMonth ='" & SqlText(sFiscalMonth) & "' AND ToType ='QUALIFYING' AND CodeType='CSR'"
            ds = clsConnection.gf_ExecuteDataset(sSql)
            With ds.Tables(0)
                If .Rows.Count > 0 Then
                    dTransferFromCP = dTransferFromCP + .Rows(0).Item("TransferTo")
                End If
            End With

            'Retrieve transfer From , Transfer To , CaryForward from Last Year and Last Year
            ds.Dispose()
            ' Year-to-date transfers out through the maximum period, negated. The FiscalMonth
            ' comparison against the int CAST converts the stored month to int.
            sSql = "SELECT ISNULL(SUM(Amount),0)*-1 AS TransferFrom FROM M_QualifyingAndNon_Details WHERE CompanyID='" & gCompanyID & "' AND" & _
                   " FromSubCategoryID='" & SqlText(sSubCategory) & "' AND FiscalYear='" & gCurrentYear & "' AND FiscalMonth <=CAST('" & clsExtended.retrieveMaxPeriod("") & "'AS int) AND FromType ='QUALIFYING' AND CodeType='CSR'"
            ds = clsConnection.gf_ExecuteDataset(sSql)
            With ds.Tables(0)
                If .Rows.Count > 0 Then
                    dTransferFromHis = .Rows(0).Item("TransferFrom")
                End If
            End With
            ds.Dispose()
            ' Year-to-date transfers in are added, so dTransferFromHis becomes a net figure. Out
            ' 3,000 and in 1,000 give -2,000.
            sSql = "SELECT ISNULL(SUM(Amount),0) AS TransferTo FROM M_QualifyingAndNon_Details WHERE CompanyID='" & gCompanyID & "' AND" & _
                   " ToSubCategoryID='" & SqlText(sSubCategory) & "' AND FiscalYear='" & gCurrentYear & "' AND FiscalMonth <=CAST('" & clsExtended.retrieveMaxPeriod("") & "'AS int) AND ToType ='QUALIFYING' AND CodeType='CSR'"
            ds = clsConnection.gf_ExecuteDataset(sSql)
            With ds.Tables(0)
                If .Rows.Count > 0 Then
                    dTransferFromHis = dTransferFromHis + .Rows(0).Item("TransferTo")
                End If
            End With

            'Group By Sub Category From Last Year 
            ds.Dispose()
            ' Brought-forward balance from the previous year's rows whose month casts to 99:
            ' additions plus historical adjustments minus disposals.
            sSql = "SELECT ISNULL(SUM(Addition)  + SUM(HistoricalAdjustment) - SUM(Disposal),0) AS Bf_Quanlifying FROM Select_QualifyingandNon" & _
                    " WHERE (FiscalYear='" & clsExtended.retrievePreviousFinancialYear() & "' AND " & _
                   "CAST(FiscalMonth AS int) ='99') AND SubCategoryID='" & SqlText(sSubCategory) & "' AND " & _
                   "CompanyID='" & gCompanyID & "' AND DataType ='QUALIFYING' AND CodeType='CSR'"
            ds = clsConnection.gf_ExecuteDataset(sSql)
            With ds.Tables(0)
                If .Rows.Count > 0 Then
                    dBfQualifying = .Rows(0).Item("Bf_Quanlifying")
                End If
            End With

            'Group By Sub Category From history for current year
            ds.Dispose()
            ' The current year's movements through the maximum period are added to the
            ' brought-forward balance.
            sSql = "SELECT ISNULL(SUM(Addition)  + SUM(HistoricalAdjustment) - SUM(Disposal),0) AS Bf_Quanlifying FROM Select_QualifyingandNon WHERE (FiscalYear='" & gCurrentYear & "' AND " & _
                   "CAST(FiscalMonth AS int) <=CAST('" & clsExtended.retrieveMaxPeriod("") & "'AS int)) AND SubCategoryID='" & SqlText(sSubCategory) & "' AND " & _
                   "CompanyID='" & gCompanyID & "' AND  DataType ='QUALIFYING' AND CodeType='CSR'"
            ds = clsConnection.gf_ExecuteDataset(sSql)
            With ds.Tables(0)
                If .Rows.Count > 0 Then
                    dBfQualifying = dBfQualifying + .Rows(0).Item("Bf_Quanlifying")
                End If
            End With

            'Retrieve Last Year Transfer From and Transfer To 
            'Transfer From
            ds.Dispose()
            ' The previous year's transfers out, for rows whose month casts to 99, are negated and
            ' added to the balance.
            sSql = "SELECT ISNULL(Sum(Amount)* -1,0)  AS Bf_TransferFromQuanlifying FROM M_QualifyingAndNon_Details WHERE " & _
                   "(FiscalYear='" & clsExtended.retrievePreviousFinancialYear() & "' AND CAST(FiscalMonth AS int) ='99') AND " & _
                   "FromSubCategoryID='" & SqlText(sSubCategory) & "' AND CompanyID='" & gCompanyID & "' AND FromType ='QUALIFYING' AND CodeType='CSR'"
            ds = clsConnection.gf_ExecuteDataset(sSql)
            With ds.Tables(0)
                If .Rows.Count > 0 Then
                    dBfQualifying = dBfQualifying + .Rows(0).Item("Bf_TransferFromQuanlifying")
                End If
            End With

            'Transfer To  
            sSql = "SELECT ISNULL(Sum(Amount)* 1,0) AS Bf_TransferToQuanlifying  FROM M_QualifyingAndNon_Details WHERE " & _
                                "(FiscalYear='" & clsExtended.retrievePreviousFinancialYear() & "' AND " & _
                                "CAST(FiscalMonth AS int) ='99') " & _
                                "AND ToSubCategoryID='" & SqlText(sSubCategory) & "' AND CompanyID='" & gCompanyID & "' AND ToType ='QUALIFYING' AND CodeType='CSR' "
            ' The previous year's transfers in, for the same rows, are added without a sign
            ' change.
            ds = clsConnection.gf_ExecuteDataset(sSql)
            With ds.Tables(0)
                If .Rows.Count > 0 Then
                    dBfQualifying = dBfQualifying + .Rows(0).Item("Bf_TransferToQuanlifying")
                End If
            End With

            ' Example: history transfers of -2,000, a brought-forward balance of 50,000 and
            ' current disposals of 3,000 give 51,000.
            If bExcludeDisposal = True Then
                dTotalCarryForward = dTransferFromHis + dBfQualifying + dCQualifying
            End If

            ' Example with the same figures and a period net transfer of -600: -2,000 + 50,000 -
            ' (-600) gives 48,600. This overwrites the value above when both flags are True.
            If bExcludeTransfer = True Then
                dTotalCarryForward = dTransferFromHis + dBfQualifying - dTransferFromCP
            End If
        Catch ex As Exception
            gclsError.gf_ErrorHandler(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Doubles each single quote so the value can sit inside a quoted SQL literal; for example,
    ''' cat's becomes cat''s. It is Shared because it uses no instance state.
    ''' </summary>
    Private Shared Function SqlText(ByVal sValue As String) As String
        Return Replace(sValue, "'", "''")
    End Function

End Class
