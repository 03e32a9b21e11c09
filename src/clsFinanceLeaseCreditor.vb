' Keeps finance lease creditor entries for the current company and fiscal year and drives the
' maintenance form M_FinanceLeaseCreditor and the report form Rpt_FinanceLeaseCreditor. An entry
' is keyed by company, year, fiscal month, sub-category and item description, and is stored as
' four rows, one for each pairing of DataType QUALIFYING/NONQUALIFYING with CodeType
' INTERESTSUSPEND/PRINCIPAL; these match the four groups of amount text boxes on the form. The
' form overload of gf_IntializeForm binds the grid and combos, and gf_RetrieveRecord then
' dispatches on a string to fill amounts, narrow the sub-category list or reload item
' descriptions. gf_SaveRecord does no checking of its own; the form-level checks live in
' gf_Validate. There are no fields: state travels through globals such as gCompanyID, gCurrentYear
' and gTransactionYearType and through the form's controls, and exceptions are passed to gclsError
' instead of being rethrown.
Imports System.Data.SqlClient

Public Class clsFinanceLeaseCreditor
    Inherits clsData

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
    ''' Binds the grid to the company's current-year entries and, unless bUpdateDesc is True,
    ''' rebinds every lookup combo. In both cases it ends by rebuilding the item description list
    ''' for the selected sub-category.
    ''' </summary>
    Public Overloads Function gf_IntializeForm(ByRef inForm As M_FinanceLeaseCreditor, Optional ByRef bUpdateDesc As Boolean = False) As Boolean
        Try


            Dim dsFinancialYear As DataSet
            Dim dsPeriod As DataSet

            ' The GROUP BY covers every selected column, so the four DataType/CodeType rows of one
            ' entry collapse into a single grid row. Casting FiscalMonth to int sorts months
            ' numerically: months '1', '2' and '10' come out 1, 2, 10 rather than 1, 10, 2. Period
            ' 99 rows are left out of the grid.
            dsFinancialYear = clsConnection.gf_ExecuteDataset("Select M_FinanceLeaseCreditor.ItemDescription,M_FinanceLeaseCreditor.SubCategoryID, M_FinanceLeaseCreditor.FiscalYear, M_FinanceLeaseCreditor.FiscalMonth,(M_MainCategory.Description) as MainCategory, (M_SubCategory.Description) As SubCategory From M_FinanceLeaseCreditor " & _
                                           "INNER JOIN M_SubCategory ON M_FinanceLeaseCreditor.SubCategoryID=M_SubCategory.SubCategoryID INNER JOIN M_MainCategory ON M_SubCategory.CategoryID=M_MainCategory.CategoryID" & _
                                           " Where M_FinanceLeaseCreditor.CompanyID = '" & gCompanyID & "' AND M_MainCategory.CompanyID='" & gCompanyID & "' AND M_SubCategory.CompanyID='" & gCompanyID & "'" & _
                                           " AND M_FinanceLeaseCreditor.FiscalYear= '" & gCurrentYear & "' AND CAST(M_FinanceLeaseCreditor.FiscalMonth as int) <> '99' " & _
                                           "GROUP BY M_FinanceLeaseCreditor.ItemDescription,M_FinanceLeaseCreditor.SubCategoryID, M_FinanceLeaseCreditor.FiscalYear, M_FinanceLeaseCreditor.FiscalMonth,M_MainCategory.Description,M_SubCategory.Description ORDER BY CAST(M_FinanceLeaseCreditor.FiscalMonth as int)")
            ' Grid columns take their names from the query's column names and aliases, so renaming
            ' any of them breaks the header, order and visibility settings below.
            inForm.dgFinanceLeaseCreditor.DataSource = dsFinancialYear.Tables(0)
            inForm.dgFinanceLeaseCreditor.Refresh()

            inForm.dgFinanceLeaseCreditor.Columns("FiscalYear").HeaderText = "Year"
            inForm.dgFinanceLeaseCreditor.Columns("FiscalMonth").HeaderText = "Period"
            inForm.dgFinanceLeaseCreditor.Columns("ItemDescription").HeaderText = "Description"
            inForm.dgFinanceLeaseCreditor.Columns("MainCategory").HeaderText = "Main Category"
            inForm.dgFinanceLeaseCreditor.Columns("SubCategory").HeaderText = "Sub Category"
            inForm.dgFinanceLeaseCreditor.Columns("FiscalYear").DisplayIndex = 0
            inForm.dgFinanceLeaseCreditor.Columns("FiscalMonth").DisplayIndex = 1
            inForm.dgFinanceLeaseCreditor.Columns("ItemDescription").DisplayIndex = 2
            ' SubCategoryID stays in the bound table but is hidden, so each grid row still carries
            ' the id without showing it.
            inForm.dgFinanceLeaseCreditor.Columns("SubCategoryID").Visible = False

            ' With bUpdateDesc True the year, period and category combos are not rebound, so
            ' whatever the user has selected in them stays as it is; only the grid and the item
            ' description list are reloaded.
            If bUpdateDesc = False Then
                dsFinancialYear.Dispose()
                dsFinancialYear = clsConnection.gf_ExecuteDataset("Select FiscalYear From M_Year Where CompanyID ='" & gCompanyID & "'")
                inForm.cmbFinancialYear.DropDownStyle = ComboBoxStyle.DropDownList
                inForm.cmbFinancialYear.DataSource = dsFinancialYear.Tables(0)
                inForm.cmbFinancialYear.DisplayMember = dsFinancialYear.Tables(0).Columns(0).ToString
                inForm.cmbFinancialYear.ValueMember = dsFinancialYear.Tables(0).Columns(0).ToString
                ' SelectedValue is set after ValueMember, so it is matched against FiscalYear
                ' values and selects the current year.
                inForm.cmbFinancialYear.SelectedValue = gCurrentYear
                dsFinancialYear.Dispose()

                ' The period list is always built for gCurrentYear, not for whatever
                ' cmbFinancialYear shows. It is sorted as numbers, like the grid.
                dsPeriod = clsConnection.gf_ExecuteDataset("Select FiscalMonth From M_Period Where CompanyID ='" & gCompanyID & "' AND FiscalYear ='" & gCurrentYear & "' order by CAST(FiscalMonth AS Integer) ")
                inForm.cmbPeriod.DropDownStyle = ComboBoxStyle.DropDownList
                inForm.cmbPeriod.DataSource = dsPeriod.Tables(0)
                inForm.cmbPeriod.DisplayMember = dsPeriod.Tables(0).Columns(0).ToString
                inForm.cmbPeriod.ValueMember = dsPeriod.Tables(0).Columns(0).ToString
                ' In YEAR mode the period is never picked by the user. Setting Text on a
                ' DropDownList combo selects the matching item, so SelectedValue, which
                ' gf_SaveRecord reads, follows the value from retrieveMaxPeriod whenever that
                ' period is in the list.
                If gTransactionYearType = "YEAR" Then
                    inForm.cmbPeriod.Visible = False
                    inForm.lblPeriod.Visible = False
                    inForm.cmbPeriod.Text = clsExtended.retrieveMaxPeriod("")
                Else
                    inForm.cmbPeriod.Visible = True
                    inForm.lblPeriod.Visible = True
                End If

                dsPeriod.Dispose()

                ' Only main categories that have at least one FINTYPE3 sub-category of the company
                ' are listed. The join yields one row per such sub-category, and the GROUP BY
                ' folds them back into one row per main category.
                dsFinancialYear = clsConnection.gf_ExecuteDataset("Select M_MainCategory.CategoryID, M_MainCategory.Description From M_MainCategory INNER JOIN M_SubCategory ON M_MainCategory.CategoryID=M_SubCategory.CategoryID Where M_MainCategory.CompanyID='" & gCompanyID & " ' AND M_SubCategory.CompanyID='" & gCompanyID & "' AND M_SubCategory.TypeOfFinancingCode='FINTYPE3'GROUP BY M_MainCategory.CategoryID, M_MainCategory.Description ORDER BY M_MainCategory.Description")
                inForm.cmbMainCat.DropDownStyle = ComboBoxStyle.DropDownList

                inForm.cmbMainCat.DataSource = dsFinancialYear.Tables(0)
                inForm.cmbMainCat.DisplayMember = dsFinancialYear.Tables(0).Columns(1).ToString
                inForm.cmbMainCat.ValueMember = dsFinancialYear.Tables(0).Columns(0).ToString
                inForm.cmbMainCat.Enabled = True

                dsFinancialYear.Dispose()

                ' Every FINTYPE3 sub-category of the company is listed here regardless of main
                ' category; narrowing by main category happens later through gf_RetrieveRecord
                ' with "SubCategory".
                dsFinancialYear = clsConnection.gf_ExecuteDataset("Select SubCategoryID, Description From M_SubCategory Where CompanyID ='" & gCompanyID & "' AND TypeOfFinancingCode='FINTYPE3' ORDER BY Description")
                inForm.cmbSubCat.DropDownStyle = ComboBoxStyle.DropDownList
                inForm.cmbSubCat.DataSource = dsFinancialYear.Tables(0)
                inForm.cmbSubCat.DisplayMember = dsFinancialYear.Tables(0).Columns(1).ToString
                inForm.cmbSubCat.ValueMember = dsFinancialYear.Tables(0).Columns(0).ToString
                inForm.cmbSubCat.Enabled = True

                inForm.cmbItemDesc.Enabled = True
                gclsLogin.gf_Login(inForm, "M_FinanceLeaseCreditor", gGroupId)
            End If
            dsFinancialYear.Dispose()

            dsFinancialYear = clsConnection.gf_ExecuteDataset("Select Distinct(ItemDescription) FROM M_FinanceLeaseCreditor Where CompanyID = '" & gCompanyID & "'  ORDER BY ItemDescription")
            inForm.cmbItemDesc.DropDownStyle = ComboBoxStyle.DropDown
            inForm.cmbItemDesc.DataSource = dsFinancialYear.Tables(0)
            inForm.cmbItemDesc.DisplayMember = dsFinancialYear.Tables(0).Columns(0).ToString
            inForm.cmbItemDesc.ValueMember = dsFinancialYear.Tables(0).Columns(0).ToString
            ' When no sub-category is selected, SelectedValue is Nothing. SqlText hands it back
            ' unchanged and string concatenation treats it as empty, so the query then matches
            ' SubCategoryID = ''.
            retrieveItemDescription(inForm, inForm.cmbSubCat.SelectedValue)

        Catch ex As Exception
            gclsError.gf_ErrorHandler(ex, True)
        End Try
    End Function

    ''' <summary>
    ''' Sets up the report form: From and To main category, From and To sub-category, and a single
    ''' period combo. The From and To pairs are filled from the same query results.
    ''' </summary>
    Public Overloads Function gf_IntializeForm(ByRef inForm As Rpt_FinanceLeaseCreditor) As Boolean
        Try
            Dim dsPeriod As DataSet

            gclsLogin.gf_Login(inForm, "Rpt_FinanceLeaseCreditor", gGroupId)
            clsCloseButtonRemove.Disable(inForm)

            ' Unlike the maintenance form, main categories are ordered by CategoryID here, not by
            ' Description.
            dsPeriod = clsConnection.gf_ExecuteDataset("Select M_MainCategory.CategoryID, M_MainCategory.Description From M_MainCategory INNER JOIN M_SubCategory ON M_MainCategory.CategoryID=M_SubCategory.CategoryID Where M_MainCategory.CompanyID='" & gCompanyID & " ' AND M_SubCategory.CompanyID='" & gCompanyID & "' AND M_SubCategory.TypeOfFinancingCode='FINTYPE3'GROUP BY M_MainCategory.CategoryID, M_MainCategory.Description ORDER BY M_MainCategory.CategoryID")
            inForm.cmbFromMainCat.DropDownStyle = ComboBoxStyle.DropDownList
            inForm.cmbFromMainCat.DataSource = dsPeriod.Tables(0)
            inForm.cmbFromMainCat.DisplayMember = dsPeriod.Tables(0).Columns(1).ToString
            inForm.cmbFromMainCat.ValueMember = dsPeriod.Tables(0).Columns(0).ToString
            inForm.cmbToMainCat.BindingContext = New BindingContext
            inForm.cmbToMainCat.DropDownStyle = ComboBoxStyle.DropDownList
            inForm.cmbToMainCat.DataSource = dsPeriod.Tables(0)
            inForm.cmbToMainCat.DisplayMember = dsPeriod.Tables(0).Columns(1).ToString
            inForm.cmbToMainCat.ValueMember = dsPeriod.Tables(0).Columns(0).ToString
            dsPeriod.Dispose()

            dsPeriod = clsConnection.gf_ExecuteDataset("Select SubCategoryID, Description From M_SubCategory Where CompanyID ='" & gCompanyID & "' AND TypeOfFinancingCode='FINTYPE3' ORDER BY Description")
            inForm.cmbFromSubCat.DropDownStyle = ComboBoxStyle.DropDownList
            inForm.cmbFromSubCat.DataSource = dsPeriod.Tables(0)
            inForm.cmbFromSubCat.DisplayMember = dsPeriod.Tables(0).Columns(1).ToString
            inForm.cmbFromSubCat.ValueMember = dsPeriod.Tables(0).Columns(0).ToString
            inForm.cmbToSubCat.BindingContext = New BindingContext
            inForm.cmbToSubCat.DataSource = dsPeriod.Tables(0)
            inForm.cmbToSubCat.DisplayMember = dsPeriod.Tables(0).Columns(1).ToString
            inForm.cmbToSubCat.ValueMember = dsPeriod.Tables(0).Columns(0).ToString
            inForm.cmbToSubCat.DropDownStyle = ComboBoxStyle.DropDownList
            dsPeriod.Dispose()


            dsPeriod = clsConnection.gf_ExecuteDataset("Select FiscalMonth From M_Period Where CompanyID ='" & gCompanyID & "' AND FiscalYear ='" & gCurrentYear & "' ORDER BY CAST(FiscalMonth as int)")
            inForm.cmbFromPeriod.DropDownStyle = ComboBoxStyle.DropDownList
            inForm.cmbFromPeriod.DataSource = dsPeriod.Tables(0)
            inForm.cmbFromPeriod.DisplayMember = dsPeriod.Tables(0).Columns(0).ToString
            inForm.cmbFromPeriod.ValueMember = dsPeriod.Tables(0).Columns(0).ToString
            ' As on the maintenance form, YEAR mode hides the period combo and its label and
            ' selects the period from retrieveMaxPeriod through Text.
            If gTransactionYearType = "YEAR" Then
                inForm.cmbFromPeriod.Visible = False
                inForm.cmbFromPeriod.Text = clsExtended.retrieveMaxPeriod("")
                inForm.Label1.Visible = False
            Else
                inForm.cmbFromPeriod.Visible = True
                inForm.Label1.Visible = True
            End If
        Catch ex As Exception
            gclsError.gf_ErrorHandler(ex, True)
        End Try
    End Function

    ''' <summary>
    ''' Deletes one entry through Finproc_M_FinanceLeaseCreditorDelete. The year always comes from
    ''' gCurrentYear. The delete is refused, with a message, when CheckPreviousYear finds a period
    ''' 99 row for the same sub-category and item in the year before.
    ''' </summary>
    Public Overloads Function gf_DeleteRecord(ByRef sItemDesc As String, ByRef sFiscalPeriod As String, ByRef sSubCategory As String)
        Try
            Dim spCompanyID As New SqlParameter("@CompanyID", SqlDbType.NVarChar, 20)
            Dim spFiscalYear As New SqlParameter("@FiscalYear", SqlDbType.NVarChar, 4)
            Dim spFiscalMonth As New SqlParameter("@FiscalMonth", SqlDbType.NVarChar, 2)
            Dim spSubCategoryID As New SqlParameter("@SubCategoryID", SqlDbType.NVarChar, 20)
            Dim spItemDescription As New SqlParameter("@ItemDescription", SqlDbType.NVarChar, 100)
            Dim spReturnResult As New SqlParameter("@bReturnResult", SqlDbType.Bit)

            Dim sSQLString As String
            ' if last year data has already been closed, cannot be edit
            If CheckPreviousYear(sSubCategory, sItemDesc) = True Then
                gclsError.gf_ErrorHandler("DeleteFinanceLeaseRepayment", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, True)
                Exit Function
            End If

            sSQLString = "Finproc_M_FinanceLeaseCreditorDelete"
            spCompanyID.Value = gCompanyID
            spFiscalYear.Value = gCurrentYear
            spFiscalMonth.Value = sFiscalPeriod
            spSubCategoryID.Value = sSubCategory
            spItemDescription.Value = sItemDesc
            ' The bit is registered as Output, so after the call it holds what the procedure set.
            ' A True value is treated as a failed delete and shown to the user.
            spReturnResult.Direction = ParameterDirection.Output

            clsConnection.gf_ExecuteStoredProcedure(CommandType.StoredProcedure, sSQLString, _
                        spCompanyID, spFiscalYear, spFiscalMonth, spSubCategoryID, spItemDescription, spReturnResult)
            If spReturnResult.Value = True Then
                gclsError.gf_ErrorHandler("FinanceLeaseDeteleFailed", MessageBoxButtons.OK, MessageBoxIcon.Asterisk, True)
                Exit Function
            End If
        Catch ex As Exception
            gclsError.gf_ErrorHandler(ex, True)
        End Try
    End Function

    ''' <summary>
    ''' Writes the form's four amount groups for one entry. The insert-or-update choice is made with
    ''' the sItemDesc, sSubCategory and sFiscalMonth arguments, but the values written come from
    ''' cmbPeriod, cmbItemDesc and cmbSubCat. Callers must pass arguments that match those controls,
    ''' or the choice will not fit the key actually written.
    ''' </summary>
    Public Overloads Function gf_SaveRecord(ByRef inForm As M_FinanceLeaseCreditor, ByRef sItemDesc As String, ByRef sSubCategory As String, ByRef sFiscalMonth As String) As Boolean
        Try
            Dim dsExist As DataSet
            Dim sSQLString As String

            Dim spCompanyID As New SqlParameter("@CompanyID", SqlDbType.NVarChar, 20)
            Dim spFiscalYear As New SqlParameter("@FiscalYear", SqlDbType.NVarChar, 20)
            Dim spFiscalMonth As New SqlParameter("@FiscalMonth", SqlDbType.NVarChar, 20)
            Dim spItemDescription As New SqlParameter("@ItemDescription", SqlDbType.NVarChar, 100)
            Dim spSubCategoryID As New SqlParameter("@SubCategoryID", SqlDbType.NVarChar, 20)
            Dim spDataType As New SqlParameter("@DataType", SqlDbType.NVarChar, 20)
            Dim spCodeType As New SqlParameter("@CodeType", SqlDbType.NVarChar, 20)
            Dim spHistoricalAdjustment As New SqlParameter("@HistoricalAdjustment", SqlDbType.NVarChar, 100)
            Dim spAddition As New SqlParameter("@Addition", SqlDbType.NVarChar, 100)
            Dim spRepayment As New SqlParameter("@Repayment", SqlDbType.NVarChar, 100)
            Dim spSettlement As New SqlParameter("@Settlement", SqlDbType.NVarChar, 100)

            ' CAST(FiscalMonth as int) = '3' makes SQL Server convert '3' to int, so stored months
            ' '3' and '03' both match.
            dsExist = clsConnection.gf_ExecuteDataset("Select * From M_FinanceLeaseCreditor Where CompanyID ='" & gCompanyID & "' AND ItemDescription = '" & SqlText(sItemDesc) & "' AND SubCategoryID ='" & SqlText(sSubCategory) & "' AND FiscalYear ='" & gCurrentYear & "' AND CAST(FiscalMonth as int) ='" & SqlText(sFiscalMonth) & "'")
            ' If any row exists for the key, the update procedure is used for all four calls; the
            ' insert procedure is used only when none exists.
            If dsExist.Tables(0).Rows.Count > 0 Then
                sSQLString = "Finproc_M_FinanceLeaseCreditorUpdate"
            Else
                sSQLString = "Finproc_M_FinanceLeaseCreditorInsert"
            End If

            spCompanyID.Value = gCompanyID
            spFiscalYear.Value = gCurrentYear
            ' The year is always gCurrentYear; cmbFinancialYear has no part in what is saved.
            spFiscalMonth.Value = inForm.cmbPeriod.SelectedValue
            spItemDescription.Value = inForm.cmbItemDesc.Text
            spSubCategoryID.Value = inForm.cmbSubCat.SelectedValue

            ' The same SqlParameter objects are reused for all four calls. Each Case sets all six
            ' varying values, so nothing carries over from the previous pair. The text boxes read
            ' here must stay the same boxes that retrieveFormRecord fills for each pair, including
            ' the txtNonIS repayment and settlement boxes of the non-qualifying interest suspend
            ' group. If any call throws, the Catch ends the loop and the remaining pairs are not
            ' sent.
            For iLoop As Integer = 1 To 4
                Select Case iLoop
                    Case 1
                        spDataType.Value = "QUALIFYING"
                        spCodeType.Value = "INTERESTSUSPEND"
                        spHistoricalAdjustment.Value = clsExtended.IsDBNumberNull(inForm.txtQualiISHistoricalAdj.Text)
                        spAddition.Value = clsExtended.IsDBNumberNull(inForm.txtQualiISAdditions.Text)
                        spRepayment.Value = clsExtended.IsDBNumberNull(inForm.txtQualiISRepayment.Text)
                        spSettlement.Value = clsExtended.IsDBNumberNull(inForm.txtQualiISSettlement.Text)
                    Case 2
                        spDataType.Value = "NONQUALIFYING"
                        spCodeType.Value = "INTERESTSUSPEND"
                        spHistoricalAdjustment.Value = clsExtended.IsDBNumberNull(inForm.txtNonQualiISHistoricalAdj.Text)
                        spAddition.Value = clsExtended.IsDBNumberNull(inForm.txtNonQualiISAdditions.Text)
                        spRepayment.Value = clsExtended.IsDBNumberNull(inForm.txtNonISRepayment.Text)
                        spSettlement.Value = clsExtended.IsDBNumberNull(inForm.txtNonISSettlement.Text)
                    Case 3
                        spDataType.Value = "QUALIFYING"
                        spCodeType.Value = "PRINCIPAL"
                        spHistoricalAdjustment.Value = clsExtended.IsDBNumberNull(inForm.txtQualiPPHistoricalAdj.Text)
                        spAddition.Value = clsExtended.IsDBNumberNull(inForm.txtQualiPPAdditions.Text)
                        spRepayment.Value = clsExtended.IsDBNumberNull(inForm.txtQualiPPRepayment.Text)
                        spSettlement.Value = clsExtended.IsDBNumberNull(inForm.txtQualiPPSettlement.Text)
                    Case 4
                        spDataType.Value = "NONQUALIFYING"
                        spCodeType.Value = "PRINCIPAL"
                        spHistoricalAdjustment.Value = clsExtended.IsDBNumberNull(inForm.txtNonPPHistoricalAdj.Text)
                        spAddition.Value = clsExtended.IsDBNumberNull(inForm.txtNonPPAdditions.Text)
                        spRepayment.Value = clsExtended.IsDBNumberNull(inForm.txtNonPPRepayment.Text)
                        spSettlement.Value = clsExtended.IsDBNumberNull(inForm.txtNonPPSettlement.Text)
                End Select


                clsConnection.gf_ExecuteStoredProcedure(CommandType.StoredProcedure, sSQLString, _
                        spCompanyID, spFiscalYear, spFiscalMonth, spItemDescription, spSubCategoryID, spDataType, spCodeType, spHistoricalAdjustment, spAddition, spRepayment, spSettlement)
            Next
        Catch ex As Exception
            gclsError.gf_ErrorHandler(ex, True)
        End Try
    End Function

    ''' <summary>
    ''' Dispatches on sRetrieveType: "FormData" fills amounts and balances, "SubCategory" narrows
    ''' the sub-category list to the selected main category, and "ItemDescription" reloads
    ''' descriptions. Any other value does nothing. sNextPeriod is passed through as
    ''' retrieveFormRecord's sRetType, where "NextPeriod" moves the period forward first.
    ''' </summary>
    Public Overloads Function gf_RetrieveRecord(ByRef inForm As M_FinanceLeaseCreditor, ByRef sItemDesc As String, ByRef sSubCategory As String, ByRef sFiscalMonth As String, ByRef sRetrieveType As String, Optional ByVal sNextPeriod As String = "") As Boolean
        Try
            If sRetrieveType = "FormData" Then
                ' sFiscalMonth is ByRef here and in retrieveFormRecord, so when the period moves
                ' forward the caller's variable receives the new month as well.
                retrieveFormRecord(inForm, sItemDesc, sSubCategory, sFiscalMonth, sNextPeriod)
            ElseIf sRetrieveType = "SubCategory" Then
                ' Before the value binding takes effect, SelectedValue can be the DataRowView
                ' itself, whose ToString is its type name. Filtering is skipped in that case and
                ' when nothing is selected.
                If Not (inForm.cmbMainCat.SelectedValue Is Nothing OrElse inForm.cmbMainCat.SelectedValue.ToString.Equals("System.Data.DataRowView")) Then
                    clsExtended.FilterFinanceTypeSubCatComboBox(inForm, inForm.cmbMainCat.SelectedValue)
                End If
            ElseIf sRetrieveType = "ItemDescription" Then
                retrieveItemDescription(inForm, sSubCategory)
            End If
        Catch ex As Exception
            gclsError.gf_ErrorHandler(ex, True)
        End Try
    End Function

    ''' <summary>
    ''' Each brought-forward balance is the previous year's period 99 net plus the current year's
    ''' net for months before the selected one, where net is
    ''' Addition+HistoricalAdjustment-Repayment-Settlement. Carried forward is
    ''' BF+HistoricalAdjustment+Addition-Repayment-Settlement for the selected month. Example for
    ''' qualifying principal: a prior-year net of 1000 and months 1 and 2 nets of 200 and -50 give
    ''' BF 1150 for month 3; with adjustment 0, additions 100, repayment 300 and settlement 0, CF is
    ''' 950.
    ''' </summary>
    Private Sub retrieveFormRecord(ByRef inForm As M_FinanceLeaseCreditor, ByRef sItemDesc As String, ByRef sSubCategory As String, ByRef sFiscalMonth As String, ByRef sRetType As String)
        Try
            Dim dsData As DataSet
            Dim sSQL As String
            Dim sPreviousYear As String
            Dim dBFQualiPP As Double
            Dim dBFNonQualiPP As Double
            Dim dBFQualiIS As Double
            Dim dBFNonQualiIS As Double
            Dim i As Integer
            Dim iLoop2 As Integer

            ' retrieveNextPeriod may change cmbPeriod, so the month is read back from the combo
            ' afterwards and every query below uses the new month.
            If sRetType = "NextPeriod" Then
                retrieveNextPeriod(inForm)
                sFiscalMonth = inForm.cmbPeriod.SelectedValue
            End If

            sPreviousYear = clsExtended.retrievePreviousFinancialYear()
            ' Only period 99 rows of the previous year count here. Grouping by CodeType and
            ' DataType gives at most one row per pairing, and a pairing with no rows leaves its
            ' balance at 0.
            sSQL = "SELECT  SUM(Addition+HistoricalAdjustment-Repayment-Settlement) As BalBF, DataType, CodeType FROM Select_FinanceLeaseCreditor" & _
                   " WHERE CompanyID ='" & gCompanyID & "' AND FiscalYear ='" & sPreviousYear & "' AND SubCategoryID ='" & SqlText(sSubCategory) & "' AND CAST(FiscalMonth AS int) ='99' AND ItemDescription ='" & SqlText(sItemDesc) & "'" & _
                   " GROUP BY CodeType, DataType"
            dsData = clsConnection.gf_ExecuteDataset(sSQL)
            Dim dtBF As DataTable
            dtBF = dsData.Tables(0)
            If dtBF.Rows.Count > 0 Then
                For i = 0 To dtBF.Rows.Count - 1
                    ' Any CodeType other than INTERESTSUSPEND is treated as principal, and any
                    ' DataType other than QUALIFYING as non-qualifying, both here and in the loops
                    ' below.
                    If dtBF.Rows(i).Item("CodeType") = "INTERESTSUSPEND" Then
                        If dtBF.Rows(i).Item("DataType") = "QUALIFYING" Then
                            dBFQualiIS = CDbl(dtBF.Rows(i).Item("BalBF"))
                        Else
                            dBFNonQualiIS = CDbl(dtBF.Rows(i).Item("BalBF"))
                        End If
                    Else
                        If dtBF.Rows(i).Item("DataType") = "QUALIFYING" Then
                            dBFQualiPP = CDbl(dtBF.Rows(i).Item("BalBF"))
                        Else
                            dBFNonQualiPP = CDbl(dtBF.Rows(i).Item("BalBF"))
                        End If
                    End If
                Next
            End If
            dtBF = Nothing

            ' The comparison is strictly less than and numeric, so for month 3 only months 1 and 2
            ' of the current year are added, and the selected month's own amounts never enter BF.
            sSQL = "SELECT  SUM(Addition+HistoricalAdjustment-Repayment-Settlement) As BalBF, DataType, CodeType FROM Select_FinanceLeaseCreditor" & _
                    " WHERE CompanyID ='" & gCompanyID & "' AND FiscalYear ='" & gCurrentYear & "' AND SubCategoryID ='" & SqlText(sSubCategory) & "' AND CAST(FiscalMonth AS int) <'" & SqlText(sFiscalMonth) & "' AND ItemDescription ='" & SqlText(sItemDesc) & "'" & _
                    " GROUP BY CodeType, DataType"
            dsData = clsConnection.gf_ExecuteDataset(sSQL)
            Dim dtStack As DataTable
            dtStack = dsData.Tables(0)
            If dtStack.Rows.Count > 0 Then
                For i = 0 To dtStack.Rows.Count - 1
                    If dtStack.Rows(i).Item("CodeType") = "INTERESTSUSPEND" Then
                        If dtStack.Rows(i).Item("DataType") = "QUALIFYING" Then
                            ' += adds to the prior-year figure from the first query, so BF
                            ' combines both sources.
                            dBFQualiIS += CDbl(dtStack.Rows(i).Item("BalBF"))
                        Else
                            dBFNonQualiIS += CDbl(dtStack.Rows(i).Item("BalBF"))
                        End If
                    Else
                        If dtStack.Rows(i).Item("DataType") = "QUALIFYING" Then
                            dBFQualiPP += CDbl(dtStack.Rows(i).Item("BalBF"))
                        Else
                            dBFNonQualiPP += CDbl(dtStack.Rows(i).Item("BalBF"))
                        End If
                    End If
                Next
            End If
            dtStack = Nothing

            ' The BF boxes must be written before the CF formulas below, because those formulas
            ' read the BF values back from these boxes with CDbl.
            inForm.txtQualiPPBalBF.Text = dBFQualiPP
            inForm.txtNonPPBalBF.Text = dBFNonQualiPP
            inForm.txtQualiISBalBF.Text = dBFQualiIS
            inForm.txtNonQualiISBalBF.Text = dBFNonQualiIS

            sSQL = "select * FROM Select_FinanceLeaseCreditor WHERE CompanyID ='" & gCompanyID & "' AND FiscalYear ='" & gCurrentYear & "' AND SubCategoryID ='" & SqlText(sSubCategory) & "' AND CAST(FiscalMonth as int)='" & SqlText(sFiscalMonth) & "' AND ItemDescription ='" & SqlText(sItemDesc) & "'"
            dsData.Dispose()
            dsData = clsConnection.gf_ExecuteDataset(sSQL)
            Dim dtData As DataTable
            dtData = dsData.Tables(0)
            If dtData.Rows.Count > 0 Then
                ' Every row of this result shares one key, so the first row is enough to set the
                ' key combos. The year combo is disabled once a saved entry is shown.
                inForm.cmbMainCat.SelectedValue = dtData.Rows(0).Item("CategoryID")
                inForm.cmbSubCat.SelectedValue = dtData.Rows(0).Item("SubCategoryID")
                inForm.cmbPeriod.SelectedValue = dtData.Rows(0).Item("FiscalMonth")
                inForm.cmbItemDesc.SelectedValue = dtData.Rows(0).Item("ItemDescription")
                inForm.cmbFinancialYear.Enabled = False

                ' Each of the up to four rows fills its own group of boxes, and that group's CF is
                ' computed straight away from its BF box and the amounts just written.
                For iLoop2 = 0 To dtData.Rows.Count - 1
                    If dtData.Rows(iLoop2).Item("CodeType") = "PRINCIPAL" Then
                        If dtData.Rows(iLoop2).Item("DataType") = "QUALIFYING" Then
                            inForm.txtQualiPPHistoricalAdj.Text = dtData.Rows(iLoop2).Item("HistoricalAdjustment")
                            inForm.txtQualiPPAdditions.Text = dtData.Rows(iLoop2).Item("Addition")
                            inForm.txtQualiPPRepayment.Text = dtData.Rows(iLoop2).Item("Repayment")
                            inForm.txtQualiPPSettlement.Text = dtData.Rows(iLoop2).Item("Settlement")
                            inForm.txtQualiPPBalCF.Text = CDbl(inForm.txtQualiPPBalBF.Text) + CDbl(inForm.txtQualiPPHistoricalAdj.Text) + CDbl(inForm.txtQualiPPAdditions.Text) - CDbl(inForm.txtQualiPPRepayment.Text) - CDbl(inForm.txtQualiPPSettlement.Text)
                        Else
                            inForm.txtNonPPHistoricalAdj.Text = dtData.Rows(iLoop2).Item("HistoricalAdjustment")
                            inForm.txtNonPPAdditions.Text = dtData.Rows(iLoop2).Item("Addition")
                            inForm.txtNonPPRepayment.Text = dtData.Rows(iLoop2).Item("Repayment")
                            inForm.txtNonPPSettlement.Text = dtData.Rows(iLoop2).Item("Settlement")
                            inForm.txtNonPPBalCF.Text = CDbl(inForm.txtNonPPBalBF.Text) + CDbl(inForm.txtNonPPHistoricalAdj.Text) + CDbl(inForm.txtNonPPAdditions.Text) - CDbl(inForm.txtNonPPRepayment.Text) - CDbl(inForm.txtNonPPSettlement.Text)

                        End If


                    Else
                        If dtData.Rows(iLoop2).Item("DataType") = "QUALIFYING" Then
                            inForm.txtQualiISHistoricalAdj.Text = dtData.Rows(iLoop2).Item("HistoricalAdjustment")
                            inForm.txtQualiISAdditions.Text = dtData.Rows(iLoop2).Item("Addition")
                            inForm.txtQualiISRepayment.Text = dtData.Rows(iLoop2).Item("Repayment")
                            inForm.txtQualiISSettlement.Text = dtData.Rows(iLoop2).Item("Settlement")
                            inForm.txtQualiISBalCF.Text = CDbl(inForm.txtQualiISBalBF.Text) + CDbl(inForm.txtQualiISHistoricalAdj.Text) + CDbl(inForm.txtQualiISAdditions.Text) - CDbl(inForm.txtQualiISRepayment.Text) - CDbl(inForm.txtQualiISSettlement.Text)
                        Else
                            inForm.txtNonQualiISHistoricalAdj.Text = dtData.Rows(iLoop2).Item("HistoricalAdjustment")
                            inForm.txtNonQualiISAdditions.Text = dtData.Rows(iLoop2).Item("Addition")
                            inForm.txtNonISRepayment.Text = dtData.Rows(iLoop2).Item("Repayment")
                            inForm.txtNonISSettlement.Text = dtData.Rows(iLoop2).Item("Settlement")
                            inForm.txtNonQualiISBalCF.Text = CDbl(inForm.txtNonQualiISBalBF.Text) + CDbl(inForm.txtNonQualiISHistoricalAdj.Text) + CDbl(inForm.txtNonQualiISAdditions.Text) - CDbl(inForm.txtNonISRepayment.Text) - CDbl(inForm.txtNonISSettlement.Text)
                        End If
                    End If
                Next
            Else
                ' No saved row for this month means every amount box is set to 0, so each CF
                ' equals its BF; with the example above, BF 1150 gives CF 1150. The year combo is
                ' left enabled in this case.
                inForm.txtQualiPPHistoricalAdj.Text = 0
                inForm.txtQualiPPAdditions.Text = 0
                inForm.txtNonPPHistoricalAdj.Text = 0
                inForm.txtNonPPAdditions.Text = 0
                inForm.txtQualiISHistoricalAdj.Text = 0
                inForm.txtQualiISAdditions.Text = 0
                inForm.txtNonQualiISHistoricalAdj.Text = 0
                inForm.txtNonQualiISAdditions.Text = 0

                inForm.txtQualiPPRepayment.Text = 0
                inForm.txtQualiPPSettlement.Text = 0
                inForm.txtNonPPRepayment.Text = 0
                inForm.txtNonPPSettlement.Text = 0
                inForm.txtQualiISSettlement.Text = 0
                inForm.txtQualiISRepayment.Text = 0
                inForm.txtNonISRepayment.Text = 0
                inForm.txtNonISSettlement.Text = 0

                inForm.txtQualiPPBalCF.Text = CDbl(inForm.txtQualiPPBalBF.Text) + CDbl(inForm.txtQualiPPHistoricalAdj.Text) + CDbl(inForm.txtQualiPPAdditions.Text)
                inForm.txtNonPPBalCF.Text = CDbl(inForm.txtNonPPBalBF.Text) + CDbl(inForm.txtNonPPHistoricalAdj.Text) + CDbl(inForm.txtNonPPAdditions.Text)
                inForm.txtQualiISBalCF.Text = CDbl(inForm.txtQualiISBalBF.Text) + CDbl(inForm.txtQualiISHistoricalAdj.Text) + CDbl(inForm.txtQualiISAdditions.Text)
                inForm.txtNonQualiISBalCF.Text = CDbl(inForm.txtNonQualiISBalBF.Text) + CDbl(inForm.txtNonQualiISHistoricalAdj.Text) + CDbl(inForm.txtNonQualiISAdditions.Text)
            End If
            dtData = Nothing

        Catch ex As Exception
            gclsError.gf_ErrorHandler(ex, True)
        End Try
    End Sub


    ''' <summary>
    ''' Checks run in order and stop at the first failure, so at most one control carries an error
    ''' mark. The marks are cleared at the start of each run. A description is required, and only
    ''' the four Additions boxes are checked for a negative value.
    ''' </summary>
    Public Overloads Function gf_Validate(ByRef inForm As M_FinanceLeaseCreditor) As Boolean
        Try
            gf_Validate = True
            mdiMain.ErrorProvider.Clear()

            If inForm.cmbItemDesc.Text = "" Then
                mdiMain.ErrorProvider.SetError(inForm.cmbItemDesc, clsError.resourcesError.GetString("FinanceLeaveItemDesc"))
                gf_Validate = False
                Exit Function
            End If

            If clsExtended.IsDBNumberNull(inForm.txtQualiPPAdditions.Text) < 0 Then
                mdiMain.ErrorProvider.SetError(inForm.txtQualiPPAdditions, clsError.resourcesError.GetString("NegativeValue"))
                gf_Validate = False
                Exit Function
            End If

            If clsExtended.IsDBNumberNull(inForm.txtNonPPAdditions.Text) < 0 Then
                mdiMain.ErrorProvider.SetError(inForm.txtNonPPAdditions, clsError.resourcesError.GetString("NegativeValue"))
                gf_Validate = False
                Exit Function
            End If
            If clsExtended.IsDBNumberNull(inForm.txtQualiISAdditions.Text) < 0 Then
                mdiMain.ErrorProvider.SetError(inForm.txtQualiISAdditions, clsError.resourcesError.GetString("NegativeValue"))
                gf_Validate = False
                Exit Function
            End If
            If clsExtended.IsDBNumberNull(inForm.txtNonQualiISAdditions.Text) < 0 Then
                mdiMain.ErrorProvider.SetError(inForm.txtNonQualiISAdditions, clsError.resourcesError.GetString("NegativeValue"))
                gf_Validate = False
                Exit Function
            End If

        Catch ex As Exception
            gclsError.gf_ErrorHandler(ex, False)
        End Try
    End Function

    ''' <summary>
    ''' Runs Finproc_Rpt_FinanceLeaseCreditor for the current year and the chosen period, shows the
    ''' report through gclsReport, and returns the dataset.
    ''' </summary>
    Public Function gf_LoadReport(ByRef inForm As FinDefTax.Rpt_FinanceLeaseCreditor) As DataSet
        Try
            Dim DS As DataSet
            Dim arRowRemove As New ArrayList
            Dim BSPYear As New SqlParameter("@sYear", SqlDbType.NVarChar, 20)
            Dim BSPFromPeriod As New SqlParameter("@sPeriod", SqlDbType.NVarChar, 20)
            Dim BSPCompanyID As New SqlParameter("@sCompanyID", SqlDbType.NVarChar, 20)
            Dim BSPFromSubCat As New SqlParameter("@sFromSubCat", SqlDbType.NVarChar, 20)
            Dim BSPToSubCat As New SqlParameter("@sToSubCat", SqlDbType.NVarChar, 20)
            Dim BSPReturnResult As New SqlParameter("@bReturnResult", SqlDbType.Bit)
            Dim sReportName As String
            Dim sRDLCName As String
            Dim sDataSetName As String


            sReportName = "Finance Lease Creditor"
            sRDLCName = "Rpt_FinanceLeaseCreditor.rdlc"
            sDataSetName = "DS_Temp_Rpt_QuanliyingSummary"


            BSPYear.Value = gCurrentYear
            BSPFromPeriod.Value = inForm.cmbFromPeriod.SelectedValue


            BSPCompanyID.Value = gCompanyID
            ' "All" and "range" send the same wide sub-category bounds, so the procedure returns
            ' everything either way. A range is then narrowed in memory after the call, while
            ' "specific" sends the chosen id as both bounds.
            If inForm.rdnAll.Checked = True Or inForm.rdnrange.Checked = True Then
                BSPFromSubCat.Value = "1"
                BSPToSubCat.Value = "zzzzzzzzzzzzzzzzzzzzzzzzzzzzz"
            ElseIf inForm.rdnspecific.Checked = True Then
                BSPFromSubCat.Value = inForm.cmbFromSubCat.SelectedValue
                BSPToSubCat.Value = inForm.cmbFromSubCat.SelectedValue
            End If
            BSPReturnResult.Value = 1

            DS = clsConnection.gf_ExecuteStoredProcedureDataSet(CommandType.StoredProcedure, "Finproc_Rpt_FinanceLeaseCreditor", _
                                                       BSPYear, BSPFromPeriod, BSPCompanyID, BSPFromSubCat, BSPToSubCat, BSPReturnResult)
            If inForm.rdnrange.Checked = True Then
                ' The range is applied to the returned rows using the From and To combos' display
                ' text, not their ids.
                arRowRemove = clsExtended.FilterSubCategory(inForm.cmbFromSubCat.Text, inForm.cmbToSubCat.Text)
                clsExtended.RemoveDatasetRow(DS, arRowRemove)
            End If
            ShowForm(gclsReport.gf_ExecuteReport(DS, sReportName, sDataSetName, sRDLCName, gCompanyName), mdiMain)
            Return DS
        Catch ex As Exception
            gclsError.gf_ErrorHandler(ex, False)
        End Try
    End Function

    ''' <summary>
    ''' Selects the next period to work on for the chosen sub-category and item. It finds the
    ''' highest numeric month saved this year, then selects the month after it, or stays on that
    ''' month when it already equals retrieveMaxPeriod(""). Example: months saved up to 4 with a
    ''' maximum period of 12 selects 5, while saved month 12 stays on 12. With nothing saved, MAX is
    ''' NULL and the combo is left unchanged.
    ''' </summary>
    Private Sub retrieveNextPeriod(ByRef inform As M_FinanceLeaseCreditor)
        Try
            Dim dsData As DataSet
            Dim sPeriod As String
            Dim sMaxMonth As String
            Dim sNewPeriod As String
            Dim sSQL As String

            sPeriod = clsExtended.retrieveMaxPeriod("")
            ' CStr turns a missing selection into an empty string, so a description typed into the
            ' combo but not present in its list makes the query match ItemDescription = ''.
            sSQL = "SELECT MAX(CAST(FiscalMonth AS int)) As MaxMonth FROM M_FinanceLeaseCreditor WHERE CompanyID ='" & gCompanyID & "' AND FiscalYear ='" & gCurrentYear & "' AND SubCategoryID='" & SqlText(CStr(inform.cmbSubCat.SelectedValue)) & "' AND ItemDescription='" & SqlText(CStr(inform.cmbItemDesc.SelectedValue)) & "'"
            dsData = clsConnection.gf_ExecuteDataset(sSQL)
            sNewPeriod = inform.cmbPeriod.SelectedValue
            Dim dtTemp As DataTable
            dtTemp = dsData.Tables(0)
            If dtTemp.Rows.Count > 0 Then
                If Not IsDBNull(dtTemp.Rows(0).Item("MaxMonth")) Then
                    sMaxMonth = dtTemp.Rows(0).Item("MaxMonth")
                    ' The comparison is between strings, so it only finds them equal when
                    ' retrieveMaxPeriod returns the month in the same text form as the integer
                    ' MAX, such as "12".
                    If sMaxMonth <> sPeriod Then
                        ' The new value is text such as "5", and SelectedValue only moves when a
                        ' period item has exactly that value.
                        sNewPeriod = CInt(sMaxMonth) + 1
                        inform.cmbPeriod.SelectedValue = sNewPeriod
                    Else
                        inform.cmbPeriod.SelectedValue = sMaxMonth
                    End If
                End If
            End If
            dtTemp = Nothing
        Catch ex As Exception
            gclsError.gf_ErrorHandler(ex, True)
        End Try
    End Sub

    ''' <summary>
    ''' Returns how many rows exist for the key, using the same query as retrieveFormRecord; 0 means
    ''' nothing is saved for that item, sub-category and month this year.
    ''' </summary>
    Public Function gf_CheckRow(ByRef inForm As M_FinanceLeaseCreditor, ByRef sItemDesc As String, ByRef sSubCategory As String, ByRef sFiscalMonth As String)
        Try
            Dim dsRecord As DataSet
            Dim sSQL As String


            sSQL = "select * FROM Select_FinanceLeaseCreditor WHERE CompanyID ='" & gCompanyID & "' AND FiscalYear ='" & gCurrentYear & "' AND SubCategoryID ='" & SqlText(sSubCategory) & "' AND CAST(FiscalMonth as int)='" & SqlText(sFiscalMonth) & "' AND ItemDescription ='" & SqlText(sItemDesc) & "'"
            dsRecord = clsConnection.gf_ExecuteDataset(sSQL)
            Return dsRecord.Tables(0).Rows.Count

        Catch ex As Exception
            gclsError.gf_ErrorHandler(ex, True)
        End Try
    End Function

    ''' <summary>
    ''' Lists the descriptions used for the sub-category in any year. Both branches bind the result;
    ''' the empty branch first clears the selection. Only the DataSource changes, so the display and
    ''' value members set in gf_IntializeForm still apply.
    ''' </summary>
    Private Sub retrieveItemDescription(ByRef inForm As M_FinanceLeaseCreditor, ByVal sSubCategory As String)
        Try
            Dim dsRecord As DataSet
            Dim sSQL As String

            sSQL = "Select ItemDescription  From M_FinanceLeaseCreditor  WHERE CompanyID ='" & gCompanyID & "' AND SubCategoryID ='" & SqlText(sSubCategory) & "'  Group By ItemDescription "
            dsRecord = clsConnection.gf_ExecuteDataset(sSQL)
            Dim dtTemp As DataTable
            dtTemp = dsRecord.Tables(0)
            If dtTemp.Rows.Count > 0 Then
                inForm.cmbItemDesc.DataSource = dsRecord.Tables(0)
            Else
                inForm.cmbItemDesc.SelectedValue = ""
                inForm.cmbItemDesc.DataSource = dsRecord.Tables(0)
            End If
            dtTemp = Nothing
        Catch ex As Exception
            gclsError.gf_ErrorHandler(ex, True)
        End Try
    End Sub

    ''' <summary>
    ''' Returns True when the year before gCurrentYear has a period 99 row for this sub-category and
    ''' item. The previous year is gCurrentYear converted to a number minus one and then joined back
    ''' as text, so gCurrentYear must be numeric. If the query throws, the result stays at its
    ''' default, False.
    ''' </summary>
    Private Function CheckPreviousYear(ByRef sSubCategory As String, ByRef sItemDescription As String) As Boolean
        Try

            Dim sSQLString As String
            Dim dsData As DataSet

            sSQLString = "Select * FROM M_FinanceLeaseCreditor  WHERE CompanyID ='" & gCompanyID & "' AND FiscalYear ='" & CDbl(gCurrentYear) - 1 & "'  AND SubCategoryID ='" & SqlText(sSubCategory) & "'  AND CAST(FiscalMonth as int)='99'  AND ItemDescription = '" & SqlText(sItemDescription) & "'"
            dsData = clsConnection.gf_ExecuteDataset(sSQLString)

            If dsData.Tables(0).Rows.Count > 0 Then
                CheckPreviousYear = True
                Exit Function
            End If

            CheckPreviousYear = False
        Catch ex As Exception
            gclsError.gf_ErrorHandler(ex, True)
        End Try
    End Function

    ' Doubles single quotes so that a value can stand inside a quoted SQL literal.
    Private Function SqlText(ByVal sValue As String) As String
        ' Nothing is returned as is; string concatenation then treats it as empty. Otherwise A'B
        ' becomes A''B.
        If sValue Is Nothing Then
            Return sValue
        End If
        Return sValue.Replace("'", "''")
    End Function
End Class
