''' <summary>
''' Imports capital allowance rows from an Excel sheet into the current company and fiscal year,
''' creating missing main categories and subcategories as it goes. The form overload of
''' gf_IntializeForm fills the year and period lists first, and the import later reads the chosen
''' period and the field check boxes from that same form. gf_ImportCapitalAllowanceDetail validates
''' every row before writing any, then resolves each row's category pair and passes the row to
''' pf_InsertCapitalAllowanceDetailRecord. That method finds or creates a main record, an item and
''' two subdetail rows for the period, using sItemNo and sRetStatus as per-row scratch state.
''' </summary>
Public Class clsImportCapitalAllowanceDetail
    Inherits clsData

#Region "Class Member Declarations"
    ''' <summary>
    ''' Item number of the existing item that matches the row being written, or empty when a new
    ''' item has to be inserted. It is cleared at the start of each
    ''' pf_InsertCapitalAllowanceDetailRecord call and read by that call's later steps to choose
    ''' between insert and update.
    ''' </summary>
    Private sItemNo As String
    ''' <summary>
    ''' Holds "Update" when subdetail already exists for the item in the selected period, and "New"
    ''' otherwise. It is consulted only when the item itself already existed; a newly inserted item
    ''' always gets fresh subdetail rows.
    ''' </summary>
    Private sRetStatus As String
#End Region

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
    ''' Prepares the import form: enables the close button and all five field check boxes, clears
    ''' Select All, and binds the year and period lists. Each list is bound to the first column of
    ''' its query for both display and value, so the text shown and SelectedValue are the same
    ''' string.
    ''' </summary>
    Public Overloads Function gf_IntializeForm(ByRef inform As T_CapitalAllowanceDetail) As Boolean
        inform.CloseToolStripButton.Enabled = True

        Call gclsLogin.gf_Login(inform, "T_CapitalAllowanceDetail", gGroupId)

        ' Select All starts cleared, so the user has to tick it or at least one individual field
        ' box before validation will let an import run.
        inform.chkAll.Checked = False

        inform.chkQualiHistoricalAdj.Enabled = True
        inform.chkQualiAdd.Enabled = True
        inform.chkQualiDisposal.Enabled = True
        inform.chkResHistoricalAdj.Enabled = True
        inform.chkResDisposal.Enabled = True

        'Populate Year combo box
        Dim dsYear As DataSet
        ' Every fiscal year recorded for the current company is offered in the list, and
        ' gCurrentYear is preselected below.
        dsYear = clsConnection.gf_ExecuteDataset("Select FiscalYear From M_Year Where CompanyID ='" & gCompanyID & "'")

        ' DropDownList limits the choice to the queried values, so no free text can be typed into
        ' the year box.
        inform.cmbYear.DropDownStyle = ComboBoxStyle.DropDownList
        inform.cmbYear.DataSource = dsYear.Tables(0)
        inform.cmbYear.DisplayMember = dsYear.Tables(0).Columns(0).ToString
        inform.cmbYear.ValueMember = dsYear.Tables(0).Columns(0).ToString
        ' The year list is for display only: the import writes every record to gCurrentYear,
        ' whatever year is selected here.
        inform.cmbYear.SelectedValue = gCurrentYear

        dsYear.Dispose()

        'Populate Period combo box
        Dim dsPeriod As DataSet
        ' Only the periods of gCurrentYear are listed. FiscalMonth is cast to int for sorting so
        ' that the order is 1, 2, …, 9, 10, 11, 12 rather than the text order 1, 10, 11, 12, 2.
        dsPeriod = clsConnection.gf_ExecuteDataset("Select FiscalMonth From M_Period Where CompanyID ='" & gCompanyID & "' AND FiscalYear ='" & gCurrentYear & "' ORDER BY CAST(FiscalMonth as int)")

        inform.cmbPeriod.DropDownStyle = ComboBoxStyle.DropDownList
        inform.cmbPeriod.DataSource = dsPeriod.Tables(0)
        inform.cmbPeriod.DisplayMember = dsPeriod.Tables(0).Columns(0).ToString
        inform.cmbPeriod.ValueMember = dsPeriod.Tables(0).Columns(0).ToString

        ' In YEAR mode the period list and its label are hidden and the period is set from
        ' retrieveMaxPeriod for the current year. Setting Text on a DropDownList combo selects the
        ' matching item, and that item's SelectedValue is what the import uses as the period. With
        ' the list hidden, the historical-adjustment zeroing in
        ' pf_InsertCapitalAllowanceDetailRecord does not apply.
        If gTransactionYearType = "YEAR" Then
            inform.cmbPeriod.Visible = False
            inform.cmbPeriod.Text = retrieveMaxPeriod(gCurrentYear)
            inform.lblPeriod.Visible = False
        Else
            ' Otherwise the user picks the period; no default is chosen here, so the list shows
            ' whichever bound period the binding selected first.
            inform.cmbPeriod.Visible = True
            inform.lblPeriod.Visible = True
        End If
    End Function


    ''' <summary>
    ''' Runs the whole import for the form and returns True only when every row has been validated
    ''' and written. Each helper failure returns False straight away; most have already shown a
    ''' message through gclsError, and an exception raised in this method itself is reported by the
    ''' Catch below.
    ''' </summary>
    Public Function gf_ImportCapitalAllowanceDetail(ByRef inform As T_CapitalAllowanceDetail) As Boolean
        Try
            Dim lExcelDataset As DataSet = New DataSet
            Dim sCategoryID As String
            Dim sSubCategoryID As String

            ' Both IDs are passed ByRef to the lookup and insert helpers, which overwrite them for
            ' each row, so a previous row's IDs do not carry into the next row's category
            ' decision.
            sCategoryID = ""
            sSubCategoryID = ""

            ' Now call methods to import excel file into dataset
            If Not clsExtended.ExcelConnection(inform.txtLocation.Text, lExcelDataset, "CA$") Then
                Return False
            End If

            'System Record Validation
            If Not pf_ImportCapitalAllowanceDetailRecordValidation(lExcelDataset, inform) Then
                Return False
            End If

            ' Validation has just advanced the same bar one step per row; it is reset here and
            ' this pass advances two steps per row. For 5 rows the maximum is 10, and five
            ' increments of 2 reach it exactly.
            inform.ProgressBar.Value = 0
            Dim lDataTable As DataTable = lExcelDataset.Tables(0)
            inform.ProgressBar.Maximum = (lDataTable.Rows.Count) * 2

            Dim nCount As Integer
            ' Columns are read by position: 0 main category, 1 subcategory, 2 header, 3
            ' description, 4 year of purchase, 5 class of CA, 6 to 10 the five amounts, 11 the
            ' use-formula flag.
            For nCount = 0 To lDataTable.Rows.Count - 1
                'Category
                If Not pf_CheckIsMainCategoryExits(IsDBStrNull(lDataTable.Rows(nCount)(0)), sCategoryID) And
                    Not pf_CheckIsSubCategoryExits(IsDBStrNull(lDataTable.Rows(nCount)(1)), sSubCategoryID, sCategoryID) Then
                    ' VB's And does not short-circuit, so both lookups in each condition run, and
                    ' the main-category lookup runs first and stores sCategoryID before the
                    ' subcategory lookup filters by it. In this branch neither exists: the main
                    ' category is inserted, its new ID replaces sCategoryID, and the subcategory
                    ' is created under that ID.
                    If Not pf_InsertMainCategoryRecord(IsDBStrNull(lDataTable.Rows(nCount)(0)), sCategoryID) Then Return False
                    If Not pf_InsertSubCategoryRecord(IsDBStrNull(lDataTable.Rows(nCount)(1)), sCategoryID, IsDBStrNull(lDataTable.Rows(nCount)(2)), sSubCategoryID) Then Return False
                ElseIf pf_CheckIsMainCategoryExits(IsDBStrNull(lDataTable.Rows(nCount)(0)), sCategoryID) And
                    Not pf_CheckIsSubCategoryExits(IsDBStrNull(lDataTable.Rows(nCount)(1)), sSubCategoryID, sCategoryID) Then
                    ' The main category exists but has no subcategory of that description under
                    ' it, so only the subcategory is inserted, under the CategoryID the lookup has
                    ' just returned.
                    If Not pf_InsertSubCategoryRecord(IsDBStrNull(lDataTable.Rows(nCount)(1)), sCategoryID, IsDBStrNull(lDataTable.Rows(nCount)(2)), sSubCategoryID) Then Return False
                ElseIf Not pf_CheckIsMainCategoryExits(IsDBStrNull(lDataTable.Rows(nCount)(0)), sCategoryID) And
                    pf_CheckIsSubCategoryExits(IsDBStrNull(lDataTable.Rows(nCount)(1)), sSubCategoryID, sCategoryID) Then
                    ' A subcategory was found although the main category was not, and the import
                    ' stops here without a message of its own. When both exist, no branch matches
                    ' and the IDs set by the lookups are used unchanged.
                    Return False
                End If

                Dim sHeader As String
                sHeader = IsDBStrNull(lDataTable.Rows(nCount)(2))
                Dim sDescription As String
                sDescription = IsDBStrNull(lDataTable.Rows(nCount)(3))
                Dim sYearPurchase As String
                ' The year of purchase is read as a number and turned back into text, because it
                ' is sent through the NVarChar(4) @YearOfPurchase parameter.
                sYearPurchase = CStr(IsDBNumberNull(lDataTable.Rows(nCount)(4)))
                Dim sClass As String
                sClass = IsDBStrNull(lDataTable.Rows(nCount)(5))
                Dim dQualiHisAdj As Double
                dQualiHisAdj = IsDBNumberNull(lDataTable.Rows(nCount)(6))
                Dim dQualiAdd As Double
                dQualiAdd = IsDBNumberNull(lDataTable.Rows(nCount)(7))
                Dim dQualiDispose As Double
                dQualiDispose = IsDBNumberNull(lDataTable.Rows(nCount)(8))
                Dim dResHistoricalAdj As Double
                dResHistoricalAdj = IsDBNumberNull(lDataTable.Rows(nCount)(9))
                Dim dResDisposal As Double
                dResDisposal = IsDBNumberNull(lDataTable.Rows(nCount)(10))
                Dim sUseFormula As String
                sUseFormula = IsDBStrNull(lDataTable.Rows(nCount)(11))


                ' The period comes from the period list, not from a cell, so every row of one
                ' import is written to the same period; sSubCategoryID is the ID resolved or
                ' created above.
                If Not pf_InsertCapitalAllowanceDetailRecord(inform, inform.cmbPeriod.SelectedValue, sSubCategoryID,
                                                             sHeader, sDescription, sYearPurchase,
                                                             sClass, dQualiHisAdj, dQualiAdd, dQualiDispose,
                                                             dResHistoricalAdj, dResDisposal, sUseFormula) Then
                    Return False
                End If

                inform.ProgressBar.Increment(2)
                ' DoEvents lets the form repaint the progress bar and process input between rows,
                ' since this loop runs on the thread that owns the form.
                Application.DoEvents()
            Next

            lDataTable = Nothing
            ' Return Exit code '
            Return True
        Catch ex As Exception
            ' An exception raised in this method, for example while reading the sheet, is reported
            ' through the handler and the import returns False.
            Call gclsError.gf_ErrorHandler(ex, True)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Doubles each single quote so the value can sit inside a quoted SQL literal; for example
    ''' Tom's becomes Tom''s.
    ''' </summary>
    Private Function pf_SqlText(ByVal sValue As String) As String
        Return Replace(sValue, "'", "''")
    End Function

    ''' <summary>
    ''' Looks up a main category by its trimmed description within the current company. A match
    ''' writes the CategoryID into sCategoryId and returns True; no match or an exception clears
    ''' sCategoryId and returns False, so after any call the caller's ID reflects this latest
    ''' lookup.
    ''' </summary>
    Private Function pf_CheckIsMainCategoryExits(ByVal sMainCategoryDesc As String, ByRef sCategoryId As String) As Boolean
        Try
            Dim lDataSet As DataSet
            Dim sSQL As String
            sSQL = "SELECT CategoryID FROM M_MainCategory WHERE " & _
                    "Description='" & pf_SqlText(Trim(sMainCategoryDesc)) & "' AND " & _
                    "CompanyID='" & gCompanyID & "'"
            lDataSet = clsConnection.gf_ExecuteDataset(sSQL)
            If lDataSet.Tables(0).Rows.Count > 0 Then
                ' When several main categories share the description, only the first returned row
                ' is used.
                sCategoryId = lDataSet.Tables(0).Rows(0).Item("CategoryID")
                Return True
            Else
                sCategoryId = ""
                Return False
            End If
        Catch ex As Exception
            sCategoryId = ""
            Call gclsError.gf_ErrorHandler(ex, True)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Same pattern as the main-category lookup, but a match also needs the FINTYPE2 financing code
    ''' and the given category, so a subcategory with the same description under another category or
    ''' financing type is not found. With an empty sCategoryId the search is for CategoryID ''.
    ''' sSubCategoryId is set on every path: the found ID, or empty.
    ''' </summary>
    Private Function pf_CheckIsSubCategoryExits(ByVal sSubCategoryDesc As String, ByRef sSubCategoryId As String, ByVal sCategoryId As String) As Boolean
        Try
            Dim lDataSet As DataSet
            Dim sSQL As String
            sSQL = "SELECT SubCategoryID FROM M_SubCategory WHERE " & _
                    "Description='" & pf_SqlText(Trim(sSubCategoryDesc)) & "' AND " & _
                    "CompanyID='" & gCompanyID & "' AND " & _
                    "TypeOfFinancingCode='" & "FINTYPE2" & "' AND " & _
                    "CategoryID='" & sCategoryId & "'"
            lDataSet = clsConnection.gf_ExecuteDataset(sSQL)
            If lDataSet.Tables(0).Rows.Count > 0 Then
                sSubCategoryId = lDataSet.Tables(0).Rows(0).Item("SubCategoryID")
                Return True
            Else
                sSubCategoryId = ""
                Return False
            End If
        Catch ex As Exception
            sSubCategoryId = ""
            Call gclsError.gf_ErrorHandler(ex, True)
            Return False
        End Try
    End Function


    Private Function pf_InsertMainCategoryRecord(ByRef sCategoryDesc As String, ByRef sCategoryId As String) As Boolean
        Try
            Dim sParamCategoryID As SqlClient.SqlParameter
            Dim sParamCompanyID As SqlClient.SqlParameter
            Dim sParamDescription As SqlClient.SqlParameter
            Dim sParamCategoryIDRet As SqlClient.SqlParameter
            Dim sSPName As String

            sParamCompanyID = New SqlClient.SqlParameter("@CompanyID", SqlDbType.NVarChar, 20)
            sParamCategoryID = New SqlClient.SqlParameter("@CategoryID", SqlDbType.NVarChar, 20)
            sParamDescription = New SqlClient.SqlParameter("@Description", SqlDbType.NVarChar, 100)
            sParamCategoryIDRet = New SqlClient.SqlParameter("@CategoryIDRet", SqlDbType.NVarChar, 20)
            sSPName = "Finproc_M_MainCategoryInsert"

            ' Set Param Direction
            sParamCategoryIDRet.Direction = ParameterDirection.Output

            ' Set Param value from the field and put the data into DB
            sParamCompanyID.Value = gCompanyID
            sParamDescription.Value = Trim(sCategoryDesc)
            clsConnection.gf_ExecuteStoredProcedure(CommandType.StoredProcedure, sSPName, sParamCategoryID, sParamCompanyID, sParamDescription, sParamCategoryIDRet)
            sCategoryId = IsDBStrNull(sParamCategoryIDRet.Value)
            Return True

        Catch ex As Exception
            Call gclsError.gf_ErrorHandler(ex, True)
            Return False
        End Try
    End Function

    Private Function pf_InsertSubCategoryRecord(ByRef sSubCategoryDesc As String, ByRef sCategoryID As String, _
                                              ByRef sTypeOfFinancing As String, ByRef sSubCategoryID As String) As Boolean
        Try
            Dim sParamSubCategoryID As SqlClient.SqlParameter
            Dim sParamCompanyID As SqlClient.SqlParameter
            Dim sParamDescription As SqlClient.SqlParameter
            Dim sParamCategoryID As SqlClient.SqlParameter
            Dim sParamTypeOfFinancing As SqlClient.SqlParameter
            Dim sParamSubCategoryIDRet As SqlClient.SqlParameter
            Dim sSPName As String

            Dim sParamDepreciationRatePercentage As SqlClient.SqlParameter
            Dim sParamDepreciationRateDenominator As SqlClient.SqlParameter
            Dim sParamDepreciationRateNumerator As SqlClient.SqlParameter
            Dim sParamThresholdAmount As SqlClient.SqlParameter
            Dim sParamUseThreshold As SqlClient.SqlParameter
            Dim sParamRestrictCarryForward As SqlClient.SqlParameter

            sParamCompanyID = New SqlClient.SqlParameter("@CompanyID", SqlDbType.NVarChar, 20)
            sParamSubCategoryID = New SqlClient.SqlParameter("@SubCategoryID", SqlDbType.NVarChar, 20)
            sParamCategoryID = New SqlClient.SqlParameter("@CategoryID", SqlDbType.NVarChar, 20)
            sParamDescription = New SqlClient.SqlParameter("@Description", SqlDbType.NVarChar, 100)
            sParamTypeOfFinancing = New SqlClient.SqlParameter("@TypeOfFinancingCode", SqlDbType.NVarChar, 20)
            sParamSubCategoryIDRet = New SqlClient.SqlParameter("@SubCategoryIDRet", SqlDbType.NVarChar, 20)

            sParamDepreciationRatePercentage = New SqlClient.SqlParameter("@DepreciationRatePercentage", SqlDbType.Float)
            sParamDepreciationRateDenominator = New SqlClient.SqlParameter("@DepreciationRateDenominator", SqlDbType.Float)
            sParamDepreciationRateNumerator = New SqlClient.SqlParameter("@DepreciationRateNumerator", SqlDbType.Float)
            sParamThresholdAmount = New SqlClient.SqlParameter("@ThresholdAmount", SqlDbType.Float)
            sParamUseThreshold = New SqlClient.SqlParameter("@UseThreshold", SqlDbType.Bit)
            sParamRestrictCarryForward = New SqlClient.SqlParameter("@RestrictCarryForward", SqlDbType.Bit)


            sSPName = "Finproc_M_SubCategoryInsert"

            ' Set Param Direction
            sParamSubCategoryIDRet.Direction = ParameterDirection.Output

            ' Set Param value from the field and put the data into DB
            sParamSubCategoryID.Value = ""
            sParamCompanyID.Value = gCompanyID
            sParamDescription.Value = Trim(sSubCategoryDesc)
            sParamCategoryID.Value = sCategoryID
            sParamTypeOfFinancing.Value = "FINTYPE2"
            sParamDepreciationRatePercentage.Value = 0
            sParamDepreciationRateDenominator.Value = 0
            sParamDepreciationRateNumerator.Value = 0
            sParamThresholdAmount.Value = 0
            sParamUseThreshold.Value = False
            sParamRestrictCarryForward.Value = False
            clsConnection.gf_ExecuteStoredProcedure(CommandType.StoredProcedure, sSPName, _
                                                    sParamSubCategoryID, sParamCompanyID, sParamTypeOfFinancing, _
                                                    sParamDescription, sParamCategoryID, _
                                                    sParamDepreciationRatePercentage, sParamDepreciationRateDenominator, _
                                                    sParamDepreciationRateNumerator, sParamThresholdAmount, sParamUseThreshold, _
                                                    sParamRestrictCarryForward, sParamSubCategoryIDRet)
            ' The output value goes back to the caller's sSubCategoryID, which the import then
            ' passes on as the subcategory of this row's records.
            sSubCategoryID = sParamSubCategoryIDRet.Value
            Return True
        Catch ex As Exception
            Call gclsError.gf_ErrorHandler(ex, True)
            Return False
        End Try
    End Function


    ''' <summary>
    ''' Updates a subcategory's description, category, rates, threshold and carry-forward setting
    ''' through Finproc_M_SubCategoryUpdate, again with the financing code fixed to FINTYPE2.
    ''' Numeric inputs arrive as strings and the two flags as text that is either "Y" or something
    ''' else.
    ''' </summary>
    Private Function pf_UpdateSubCategoryRecord(ByRef sSubCategoryDesc As String, ByRef sCategoryID As String, _
                                                ByRef sTypeOfFinancing As String, ByRef sSubCategoryID As String, _
                                                ByRef DepreciationRatePercentage As String, ByRef DepreciationRateDenominator As String, _
                                                ByRef DepreciationRateNumerator As String, ByRef ThresholdAmount As String, _
                                                ByRef UseThreshold As String, ByRef RestrictCarryForward As String) As Boolean
        Try
            Dim sParamSubCategoryID As SqlClient.SqlParameter
            Dim sParamCompanyID As SqlClient.SqlParameter
            Dim sParamDescription As SqlClient.SqlParameter
            Dim sParamCategoryID As SqlClient.SqlParameter
            Dim sParamTypeOfFinancing As SqlClient.SqlParameter
            Dim sParamSubCategoryIDRet As SqlClient.SqlParameter
            Dim sSPName As String

            Dim sParamDepreciationRatePercentage As SqlClient.SqlParameter
            Dim sParamDepreciationRateDenominator As SqlClient.SqlParameter
            Dim sParamDepreciationRateNumerator As SqlClient.SqlParameter
            Dim sParamThresholdAmount As SqlClient.SqlParameter
            Dim sParamUseThreshold As SqlClient.SqlParameter
            Dim sParamRestrictCarryForward As SqlClient.SqlParameter

            sParamCompanyID = New SqlClient.SqlParameter("@CompanyID", SqlDbType.NVarChar, 20)
            sParamSubCategoryID = New SqlClient.SqlParameter("@SubCategoryID", SqlDbType.NVarChar, 20)
            sParamCategoryID = New SqlClient.SqlParameter("@CategoryID", SqlDbType.NVarChar, 20)
            sParamDescription = New SqlClient.SqlParameter("@Description", SqlDbType.NVarChar, 100)
            sParamTypeOfFinancing = New SqlClient.SqlParameter("@TypeOfFinancingCode", SqlDbType.NVarChar, 20)
            sParamSubCategoryIDRet = New SqlClient.SqlParameter("@SubCategoryIDRet", SqlDbType.NVarChar, 20)

            sParamDepreciationRatePercentage = New SqlClient.SqlParameter("@DepreciationRatePercentage", SqlDbType.Float)
            sParamDepreciationRateDenominator = New SqlClient.SqlParameter("@DepreciationRateDenominator", SqlDbType.Float)
            sParamDepreciationRateNumerator = New SqlClient.SqlParameter("@DepreciationRateNumerator", SqlDbType.Float)
            sParamThresholdAmount = New SqlClient.SqlParameter("@ThresholdAmount", SqlDbType.Float)
            sParamUseThreshold = New SqlClient.SqlParameter("@UseThreshold", SqlDbType.Bit)
            sParamRestrictCarryForward = New SqlClient.SqlParameter("@RestrictCarryForward", SqlDbType.Bit)

            ' The result is set to True up front and only the Catch resets it, so a run that
            ' finishes without an exception returns True.
            pf_UpdateSubCategoryRecord = True
            sSPName = "Finproc_M_SubCategoryUpdate"

            ' Set Param value from the field and put the data into DB
            sParamSubCategoryID.Value = sSubCategoryID
            sParamCompanyID.Value = gCompanyID
            sParamDescription.Value = Trim(sSubCategoryDesc)
            sParamCategoryID.Value = sCategoryID
            sParamTypeOfFinancing.Value = "FINTYPE2"
            ' A nonzero percentage takes precedence and the fraction is sent as 0 over 0;
            ' otherwise the percentage is sent as 0 and the numerator and denominator pass
            ' through. For example "12.5" gives percentage 12.5 with 0 and 0, while "0" with
            ' numerator "1" and denominator "5" gives 0, 1 and 5. CDbl throws on text that is not
            ' a number, which ends in the Catch.
            If CDbl(DepreciationRatePercentage) <> 0 Then
                sParamDepreciationRatePercentage.Value = DepreciationRatePercentage
                sParamDepreciationRateDenominator.Value = 0
                sParamDepreciationRateNumerator.Value = 0
            Else
                sParamDepreciationRatePercentage.Value = 0
                sParamDepreciationRateDenominator.Value = DepreciationRateDenominator
                sParamDepreciationRateNumerator.Value = DepreciationRateNumerator
            End If

            sParamThresholdAmount.Value = ThresholdAmount
            ' Only "Y" sets the flag to True; any other text, including an empty string, sends
            ' False. RestrictCarryForward below follows the same rule.
            If UseThreshold = "Y" Then
                sParamUseThreshold.Value = True
            Else
                sParamUseThreshold.Value = False
            End If
            If RestrictCarryForward = "Y" Then
                sParamRestrictCarryForward.Value = True
            Else
                sParamRestrictCarryForward.Value = False
            End If

            clsConnection.gf_ExecuteStoredProcedure(CommandType.StoredProcedure, sSPName, _
                                                    sParamSubCategoryID, sParamCompanyID, _
                                                    sParamTypeOfFinancing, sParamDescription, sParamCategoryID, _
                                                    sParamDepreciationRatePercentage, sParamDepreciationRateDenominator, _
                                                    sParamDepreciationRateNumerator, sParamThresholdAmount, sParamUseThreshold, _
                                                    sParamRestrictCarryForward)
        Catch ex As Exception
            ' An exception is reported through the handler and the function returns False.
            pf_UpdateSubCategoryRecord = False
            Call gclsError.gf_ErrorHandler(ex, True)
        End Try
    End Function

#Region "Data insertion"

    'Import Validation
    Private Function pf_ImportCapitalAllowanceDetailRecordValidation(ByRef lExcelDataset As DataSet, ByRef inform As T_CapitalAllowanceDetail) As Boolean
        ' Checks the field selection and then every sheet row, returning False at the first
        ' failure after showing a single message. Rows are checked in order and, within a row, the
        ' rules run in the order written, so only the first broken rule of the first bad row is
        ' reported. Nothing is written to the database here; the method only reads the sheet and
        ' the rate table.
        Try
            Dim nCount As Integer
            Dim dsYearType As DataSet

            ' Starts as True; only the explicit Return False paths and the Catch change it, so a
            ' sheet that passes every check ends with True.
            pf_ImportCapitalAllowanceDetailRecordValidation = True

            ' With Select All off, at least one of the five field boxes must be ticked, because
            ' otherwise every amount would be written as zero or left unchanged.
            If inform.chkAll.Checked = False Then
                If inform.chkQualiHistoricalAdj.Checked = False And inform.chkQualiAdd.Checked = False And inform.chkQualiDisposal.Checked = False _
                    And inform.chkResHistoricalAdj.Checked = False And inform.chkResDisposal.Checked = False Then

                    gclsError.gf_ErrorHandler("InvalidImportFieldsSelection", MessageBoxButtons.OK, MessageBoxIcon.Error, True)
                    Return False
                End If
            End If

            ' The bar is sized for the two passes: this pass adds one step per row, and the import
            ' resets the bar before its own pass of two steps per row.
            inform.ProgressBar.Value = 0
            Dim lDataTable As DataTable = lExcelDataset.Tables(0)
            inform.ProgressBar.Maximum = (lDataTable.Rows.Count) * 2

            ' The third column's caption must be "Header"; a sheet whose columns lack that caption
            ' is rejected before any row is read.
            If Not lDataTable.Columns(2).Caption = "Header" Then    ' Checking of invalid blank page of Excel file
                gclsError.gf_ErrorHandler("InvalidFile", MessageBoxButtons.OK, MessageBoxIcon.Error, True)
                Return False
            End If

            For nCount = 0 To lDataTable.Rows.Count - 1
                'Validate blank main category
                If IsDBStrNull(lDataTable.Rows(nCount)(0)).Length <= 0 Then
                    gclsError.gf_ErrorHandler("InvalidMainCatBlank", MessageBoxButtons.OK, MessageBoxIcon.Error, True)
                    Return False
                End If

                'Validate blank sub category
                If IsDBStrNull(lDataTable.Rows(nCount)(1)).Length <= 0 Then
                    gclsError.gf_ErrorHandler("InvalidSubCatBlank", MessageBoxButtons.OK, MessageBoxIcon.Error, True)
                    Return False
                End If

                'Validate blank header
                If IsDBStrNull(lDataTable.Rows(nCount)(2)).Length <= 0 Then
                    gclsError.gf_ErrorHandler("InvalidHeader", MessageBoxButtons.OK, MessageBoxIcon.Error, True)
                    Return False
                End If

                'Validate blank description
                If IsDBStrNull(lDataTable.Rows(nCount)(3)).Length <= 0 Then
                    gclsError.gf_ErrorHandler("InvalidDescription", MessageBoxButtons.OK, MessageBoxIcon.Error, True)
                    Return False
                End If

                'Validate invalid use formula
                If IsDBStrNull(lDataTable.Rows(nCount)(11)) <> "" Then
                    ' A non-blank use-formula cell must trim to N or n, and blank means yes. At
                    ' import a blank cell sets @UseFormula to True and any other value to False.
                    If IsDBStrNull(Trim(lDataTable.Rows(nCount)(11))) <> "N" And IsDBStrNull(Trim(lDataTable.Rows(nCount)(11))) <> "n" Then
                        ' Row numbers in messages are nCount + 2 so that they match the sheet: the
                        ' first data row, index 0, sits below the column-name row and is reported
                        ' as row 2.
                        gclsError.gf_ErrorHandler("Invalid Value,Please enter N to represent 'No' or blank to represent 'Yes', " & vbCrLf & "at row " & nCount + 2 & " in At Use Formula", MessageBoxButtons.OK, MessageBoxIcon.Error, False)
                        Return False
                    End If
                End If

                'Validate blank class of CA 
                If IsDBStrNull(lDataTable.Rows(nCount)(5)).Length <= 0 Then
                    ' Class of CA is required because it is matched further down against
                    ' M_RateOfCapitalAllowance; this message is shown with MsgBox rather than
                    ' through gclsError.
                    MsgBox("Please Insert Class of CA in Row " & (nCount + 2) & "")
                    Return False
                End If

                'Validate invalid length for main category
                If IsDBStrNull(lDataTable.Rows(nCount)(0)).Length > 40 Then
                    gclsError.gf_ErrorHandler("InvalidImportMainCatLen", MessageBoxButtons.OK, MessageBoxIcon.Error, True)
                    Return False
                End If

                'Validate invalid length for sub category
                If IsDBStrNull(lDataTable.Rows(nCount)(1)).Length > 40 Then
                    gclsError.gf_ErrorHandler("InvalidImportSubCatLen", MessageBoxButtons.OK, MessageBoxIcon.Error, True)
                    Return False
                End If

                'Validate invalid length for header
                If IsDBStrNull(lDataTable.Rows(nCount)(2)).Length > 40 Then
                    gclsError.gf_ErrorHandler("InvalidImportValue", MessageBoxButtons.OK, MessageBoxIcon.Error, True)
                    Return False
                End If

                'Validate invalid length for description
                If IsDBStrNull(lDataTable.Rows(nCount)(3)).Length > 40 Then
                    gclsError.gf_ErrorHandler("InvalidImportValue", MessageBoxButtons.OK, MessageBoxIcon.Error, True)
                    Return False
                End If

                'Validate invalid length for year of purchase
                If IsDBStrNull(lDataTable.Rows(nCount)(4)).Length > 4 Then
                    gclsError.gf_ErrorHandler("InvalidImportValueYear", MessageBoxButtons.OK, MessageBoxIcon.Error, True)
                    Return False
                End If

                'Validate invalid length for qualifying historical adjustment
                If IsDBStrNull(lDataTable.Rows(nCount)(6)) <> "" Then
                    ' Each amount must be below 10 ^ 13, so 9999999999999.99 passes and
                    ' 10000000000000 fails; this check allows negative values. Because CDbl runs
                    ' here before the IsNumeric checks further down, non-numeric text in columns 6
                    ' to 10 raises an exception that ends in the Catch rather than producing the
                    ' InvalidNumberOnly message.
                    If CDbl(IsDBStrNull(lDataTable.Rows(nCount)(6))) >= 10 ^ 13 Then
                        gclsError.gf_ErrorHandler("Invalid Value,Please enter value less than 13 digits, " & vbCrLf & "at row " & nCount + 2 & " in Qualifying Historical Adjustment", MessageBoxButtons.OK, MessageBoxIcon.Error, False)
                        Return False
                    End If
                End If

                'Validate invalid length for qualifying addition
                If IsDBStrNull(lDataTable.Rows(nCount)(7)) <> "" Then
                    If CDbl(IsDBStrNull(lDataTable.Rows(nCount)(7))) >= 10 ^ 13 Then
                        gclsError.gf_ErrorHandler("Invalid Value,Please enter value less than 13 digits, " & vbCrLf & "at row " & nCount + 2 & " in Qualifying Additions", MessageBoxButtons.OK, MessageBoxIcon.Error, False)
                        Return False
                    End If
                End If

                'Validate invalid length for qualifying disposal
                If IsDBStrNull(lDataTable.Rows(nCount)(8)) <> "" Then
                    If CDbl(IsDBStrNull(lDataTable.Rows(nCount)(8))) >= 10 ^ 13 Then
                        gclsError.gf_ErrorHandler("Invalid Value,Please enter value less than 13 digits, " & vbCrLf & "at row " & nCount + 2 & " in Qualifying Disposal/Write Off", MessageBoxButtons.OK, MessageBoxIcon.Error, False)
                        Return False
                    End If
                End If

                'Validate invalid length for residual historical adjustment
                If IsDBStrNull(lDataTable.Rows(nCount)(9)) <> "" Then
                    If CDbl(IsDBStrNull(lDataTable.Rows(nCount)(9))) >= 10 ^ 13 Then
                        gclsError.gf_ErrorHandler("Invalid Value,Please enter value less than 13 digits, " & vbCrLf & "at row " & nCount + 2 & " in Residual Historical Adjustment", MessageBoxButtons.OK, MessageBoxIcon.Error, False)
                        Return False
                    End If
                End If

                'Validate invalid length for residual disposal
                If IsDBStrNull(lDataTable.Rows(nCount)(10)) <> "" Then
                    If CDbl(IsDBStrNull(lDataTable.Rows(nCount)(10))) >= 10 ^ 13 Then
                        gclsError.gf_ErrorHandler("Invalid Value,Please enter value less than 13 digits, " & vbCrLf & "at row " & nCount + 2 & " in Residual Disposal/Write off", MessageBoxButtons.OK, MessageBoxIcon.Error, False)
                        Return False
                    End If
                End If

                'Validate negative qualifying addition
                If IsDBStrNull(lDataTable.Rows(nCount)(7)) <> "" Then
                    ' Additions and both disposal amounts may not be negative, so -1 fails; the
                    ' two historical adjustments are never checked for sign and may be negative.
                    If CDbl(IsDBStrNull(lDataTable.Rows(nCount)(7))) < 0 Then
                        gclsError.gf_ErrorHandler("Value not allow negative, at row " & nCount + 2 & vbCrLf & "in Qualifying Additions", MessageBoxButtons.OK, MessageBoxIcon.Error, False)
                        Return False
                    End If
                End If

                'Validate negative qualifying disposal
                If IsDBStrNull(lDataTable.Rows(nCount)(8)) <> "" Then
                    If CDbl(IsDBStrNull(lDataTable.Rows(nCount)(8))) < 0 Then
                        gclsError.gf_ErrorHandler("Value not allow negative, at row " & nCount + 2 & vbCrLf & "in Qualifying Disposal/Write Off", MessageBoxButtons.OK, MessageBoxIcon.Error, False)
                        Return False
                    End If
                End If

                'Validate negative residual disposal
                If IsDBStrNull(lDataTable.Rows(nCount)(10)) <> "" Then
                    If CDbl(IsDBStrNull(lDataTable.Rows(nCount)(10))) < 0 Then
                        gclsError.gf_ErrorHandler("Value not allow negative, at row " & nCount + 2 & vbCrLf & "in Residual Disposal/Write off", MessageBoxButtons.OK, MessageBoxIcon.Error, False)
                        Return False
                    End If
                End If

                ' Year of purchase and each amount, when present, must pass IsNumeric; blank cells
                ' skip these checks and are allowed.
                If IsDBStrNull(lDataTable.Rows(nCount)(4)).Length > 0 Then
                    If Not (IsNumeric(lDataTable.Rows(nCount)(4))) Then
                        gclsError.gf_ErrorHandler("InvalidNumberOnly", MessageBoxButtons.OK, MessageBoxIcon.Error, True)
                        Return False
                    End If
                End If

                If IsDBStrNull(lDataTable.Rows(nCount)(6)).Length > 0 Then
                    If Not (IsNumeric(lDataTable.Rows(nCount)(6))) Then
                        gclsError.gf_ErrorHandler("InvalidNumberOnly", MessageBoxButtons.OK, MessageBoxIcon.Error, True)
                        Return False
                    End If
                End If
                If IsDBStrNull(lDataTable.Rows(nCount)(7)).Length > 0 Then
                    If Not (IsNumeric(lDataTable.Rows(nCount)(7))) Then
                        gclsError.gf_ErrorHandler("InvalidNumberOnly", MessageBoxButtons.OK, MessageBoxIcon.Error, True)
                        Return False
                    End If
                End If
                If IsDBStrNull(lDataTable.Rows(nCount)(8)).Length > 0 Then
                    If Not (IsNumeric(lDataTable.Rows(nCount)(8))) Then
                        gclsError.gf_ErrorHandler("InvalidNumberOnly", MessageBoxButtons.OK, MessageBoxIcon.Error, True)
                        Return False
                    End If
                End If
                If IsDBStrNull(lDataTable.Rows(nCount)(9)).Length > 0 Then
                    If Not (IsNumeric(lDataTable.Rows(nCount)(9))) Then
                        gclsError.gf_ErrorHandler("InvalidNumberOnly", MessageBoxButtons.OK, MessageBoxIcon.Error, True)
                        Return False
                    End If
                End If
                If IsDBStrNull(lDataTable.Rows(nCount)(10)).Length > 0 Then
                    If Not (IsNumeric(lDataTable.Rows(nCount)(10))) Then
                        gclsError.gf_ErrorHandler("InvalidNumberOnly", MessageBoxButtons.OK, MessageBoxIcon.Error, True)
                        Return False
                    End If
                End If

                ' The class text must equal a Description in M_RateOfCapitalAllowance for the
                ' current company and gCurrentYear. pf_InsertCapitalAllowanceDetailRecord repeats
                ' the same lookup to obtain the ClassID. This runs one query per row.
                dsYearType = clsConnection.gf_ExecuteDataset(" Select * From M_RateOfCapitalAllowance " & _
                                                            " WHERE CompanyID='" & gCompanyID & "'" & _
                                                            " AND FiscalYear='" & gCurrentYear & "'" & _
                                                            " AND Description='" & pf_SqlText(lDataTable.Rows(nCount)(5)) & "'")

                If dsYearType.Tables(0).Rows.Count < 1 Then
                    MsgBox("Class of CA in row " & (nCount + 2) & " was not found in the system.")
                    Return False
                End If

                inform.ProgressBar.Increment(1)
            Next
            lDataTable = Nothing
        Catch ex As Exception
            ' An exception is reported through the handler and the caller sees False.
            pf_ImportCapitalAllowanceDetailRecordValidation = False
            Call gclsError.gf_ErrorHandler(ex, True)

        End Try
    End Function

    ''' <summary>
    ''' Writes one sheet row at three levels: a main record keyed by subcategory and header, an item
    ''' under it keyed by description, and the period's subdetail rows for the EXPENDITURE and
    ''' RESIDUAL data types. Each level is inserted when missing and updated or reused when present,
    ''' and new IDs come back through output parameters that the next level passes on. Returns True
    ''' when every call completes; an exception is reported and gives False.
    ''' </summary>
    Private Function pf_InsertCapitalAllowanceDetailRecord(ByRef inform As T_CapitalAllowanceDetail, ByRef sFiscalMonth As String, ByRef sSubCategory As String, _
     ByRef sHeader As String, ByRef sDescription As String, ByRef sYearPurchase As String, ByRef sClass As String, _
     ByRef QualiHistoricalAdj As Double, ByRef QualiAdditions As Double, ByRef QualiDisposal As Double, _
     ByRef ResHistoricalAdj As Double, ByRef ResDisposal As Double, ByRef UseFormula As String) As Boolean
        Try
            Dim dsExisted As DataSet
            Dim sCompanyID As SqlClient.SqlParameter
            Dim sFiscalYear As SqlClient.SqlParameter
            Dim sFiscalMonth1 As SqlClient.SqlParameter
            Dim sSubCategoryID As SqlClient.SqlParameter
            Dim sHeader1 As SqlClient.SqlParameter
            Dim sTrxID As SqlClient.SqlParameter
            Dim sClasses As SqlClient.SqlParameter
            Dim sDescription1 As SqlClient.SqlParameter
            Dim sYOP As SqlClient.SqlParameter
            Dim sItem As SqlClient.SqlParameter
            Dim sDataType As SqlClient.SqlParameter
            Dim dHistorical As SqlClient.SqlParameter
            Dim dAdditions As SqlClient.SqlParameter
            Dim dDisposal As SqlClient.SqlParameter
            Dim sTrxIDRet As SqlClient.SqlParameter
            Dim sItemRet As SqlClient.SqlParameter
            Dim sUseFormula As SqlClient.SqlParameter

            Dim sSPName As String
            Dim nRowCount As Integer
            Dim lCount As Integer

            ' In period mode, historical adjustments are kept only for period 1; for any other
            ' period both are zeroed, so period 3 writes 0 for both even when the sheet holds
            ' values. The parameters are ByRef, so the caller's variables change too. In YEAR mode
            ' the list is hidden and the values pass through unchanged.
            If inform.cmbPeriod.Visible = True Then
                If sFiscalMonth <> "1" Then
                    QualiHistoricalAdj = 0
                    ResHistoricalAdj = 0
                End If
            End If

            sCompanyID = New SqlClient.SqlParameter("@CompanyID", SqlDbType.NVarChar, 20)
            sFiscalYear = New SqlClient.SqlParameter("@FiscalYear", SqlDbType.NVarChar, 20)
            sFiscalMonth1 = New SqlClient.SqlParameter("@FiscalMonth", SqlDbType.NVarChar, 20)
            sSubCategoryID = New SqlClient.SqlParameter("@SubCategoryID", SqlDbType.NVarChar, 20)
            sHeader1 = New SqlClient.SqlParameter("@Header", SqlDbType.NVarChar, 40)
            sTrxID = New SqlClient.SqlParameter("@TrxID", SqlDbType.NVarChar, 20)
            sClasses = New SqlClient.SqlParameter("@ClassID", SqlDbType.NVarChar, 20)
            sDescription1 = New SqlClient.SqlParameter("@Description", SqlDbType.NVarChar, 100)
            sYOP = New SqlClient.SqlParameter("@YearOfPurchase", SqlDbType.NVarChar, 4)
            sItem = New SqlClient.SqlParameter("@ItemNo", SqlDbType.NVarChar, 20)
            sDataType = New SqlClient.SqlParameter("@DataType", SqlDbType.NVarChar, 20)
            dHistorical = New SqlClient.SqlParameter("@HistoricalAdjustment", SqlDbType.Float)
            dAdditions = New SqlClient.SqlParameter("@Additions", SqlDbType.Float)
            dDisposal = New SqlClient.SqlParameter("@Disposal", SqlDbType.Float)
            sTrxIDRet = New SqlClient.SqlParameter("@TrxIDRet", SqlDbType.NVarChar, 20)
            sItemRet = New SqlClient.SqlParameter("@ItemNoRet", SqlDbType.VarChar, 20)
            sUseFormula = New SqlClient.SqlParameter("@UseFormula", SqlDbType.Bit)

            ' Finds an existing main record by subcategory and header, and its item by
            ' description, within the current company and year, whatever the period. The same item
            ' imported for several periods therefore shares one TrxID and ItemNo. If several rows
            ' match, the first is used.
            dsExisted = clsConnection.gf_ExecuteDataset("SELECT Trx_CapitalAllowance_Main.TrxID,Trx_CapitalAllowance_Detail.ItemNo FROM Trx_CapitalAllowance_Main LEFT JOIN Trx_CapitalAllowance_Detail " & _
                                                        "ON Trx_CapitalAllowance_Main.TrxID = Trx_CapitalAllowance_Detail.TrxID AND Trx_CapitalAllowance_Detail.Description='" & pf_SqlText(sDescription) & "' WHERE Trx_CapitalAllowance_Main.SubCategoryID='" & sSubCategory & "' " & _
                                                        " AND Trx_CapitalAllowance_Main.Header='" & pf_SqlText(sHeader) & "' " & _
                                                        " AND Trx_CapitalAllowance_Main.CompanyID = '" & gCompanyID & "' " & _
                                                         " AND Trx_CapitalAllowance_Main.FiscalYear = '" & gCurrentYear & "' ORDER BY Trx_CapitalAllowance_Detail.ItemNo DESC")

            ' Cleared first so that an ItemNo left from the previous row cannot make this row look
            ' like an existing item.
            sItemNo = ""

            nRowCount = dsExisted.Tables(0).Rows.Count

            ' No main record: it is inserted and its TrxID comes back through the output
            ' parameter. Existing main record: it is updated under its TrxID.
            If nRowCount = 0 Then
                sSPName = "Finproc_Trx_CapitalAllowance_MainInsert"
                sTrxIDRet.Direction = ParameterDirection.Output
                sTrxID.Value = ""
            Else
                sSPName = "Finproc_Trx_CapitalAllowance_MainUpdate"
                ' With the LEFT JOIN, a main record whose items have no matching description still
                ' returns a row, with a null ItemNo. ORDER BY ItemNo DESC places a row with a real
                ' ItemNo ahead of such rows, since SQL Server sorts nulls lowest.
                sItemNo = IsDBStrNull(dsExisted.Tables(0).Rows(0)("ItemNo"))
                sTrxID.Value = dsExisted.Tables(0).Rows(0)("TrxID")
            End If
            sCompanyID.Value = gCompanyID
            sFiscalYear.Value = gCurrentYear
            sFiscalMonth1.Value = inform.cmbPeriod.SelectedValue
            sSubCategoryID.Value = sSubCategory
            sHeader1.Value = sHeader

            ' The main procedure receives sTrxIDRet as its last argument only on insert; an update
            ' passes Nothing in that slot.
            clsConnection.gf_ExecuteStoredProcedure(CommandType.StoredProcedure, sSPName, _
                sCompanyID, sFiscalYear, sFiscalMonth1, sSubCategoryID, sHeader1, sTrxID, IIf(nRowCount = 0, sTrxIDRet, Nothing))
            If nRowCount = 0 Then
                ' The new TrxID is copied into sTrxID so that the detail and subdetail calls
                ' below, which pass sTrxID, link to this main record.
                sTrxID.Value = sTrxIDRet.Value
            End If

            ' An empty sItemNo means no item with this description exists under the main record,
            ' so the item is inserted and its ItemNo returned through @ItemNoRet; otherwise the
            ' existing item is updated under its ItemNo.
            If sItemNo = "" Then
                sSPName = "Finproc_Trx_CapitalAllowance_DetailInsert"
                sItemRet.Direction = ParameterDirection.Output
                sItem.Value = ""
            Else
                sSPName = "Finproc_Trx_CapitalAllowance_DetailUpdate"
                sItem.Value = sItemNo
            End If


            dsExisted.Dispose()

            ' The class description from the sheet is turned into a ClassID for the current year.
            ' Validation already required a match; if none is found now, @ClassID is sent with no
            ' value set.
            dsExisted = clsConnection.gf_ExecuteDataset(" Select ClassID From M_RateOfCapitalAllowance " & _
                                                            " WHERE CompanyID='" & gCompanyID & "'" & _
                                                            " AND FiscalYear='" & gCurrentYear & "'" & _
                                                            " AND Description='" & pf_SqlText(sClass) & "'")
            If dsExisted.Tables(0).Rows.Count > 0 Then
                sClasses.Value = dsExisted.Tables(0).Rows(0)("ClassID")
            End If

            sDescription1.Value = sDescription
            sYOP.Value = sYearPurchase
            ' A blank use-formula cell means use the formula, so True is sent; N or n sends False.
            If UseFormula = "" Then
                sUseFormula.Value = True
            Else
                sUseFormula.Value = False
            End If
            ' sItemRet is passed only when inserting; its output value is read below as the new
            ' item's number.
            clsConnection.gf_ExecuteStoredProcedure(CommandType.StoredProcedure, sSPName, _
                                                    sCompanyID, sFiscalYear, sFiscalMonth1, sSubCategoryID, sTrxID, _
                                                    sClasses, sDescription1, sYOP, sUseFormula, sItem, IIf(sItemNo = "", sItemRet, Nothing))

            dsExisted.Dispose()


            ' Checks whether this item already has subdetail for the chosen period and current year. The
            ' result matters only for an existing item.
            dsExisted = clsConnection.gf_ExecuteDataset("SELECT * FROM Trx_CapitalAllowance_SubDetail WHERE " & _
                                                        "TrxID ='" & sTrxID.Value & "' AND " & "ItemNo='" & sItemNo & "' AND " & _
                                                        "CAST(FiscalMonth as int)='" & inform.cmbPeriod.SelectedValue & "' " & " AND FiscalYear='" & gCurrentYear & "' AND " & _
                                                        "CompanyID='" & gCompanyID & "'")

            If dsExisted.Tables(0).Rows.Count > 0 Then
                sRetStatus = "Update"
            Else
                sRetStatus = "New"
            End If

            ' New item: its ItemNo is taken from the insert's output, and two subdetail rows are
            ' inserted, one per data type.
            If sItemNo = "" Then

                sSPName = "Finproc_Trx_CapitalAllowance_SubDetailInsert"
                sItem.Value = sItemRet.Value

                ' Pass 1 writes the EXPENDITURE row and pass 2 the RESIDUAL row. With Select All
                ' off, an amount whose box is unticked is written as 0 rather than being left out.
                For lCount = 1 To 2
                    Select Case lCount
                        Case 1
                            sDataType.Value = "EXPENDITURE"
                            If inform.chkAll.Checked = True Or inform.chkQualiHistoricalAdj.Checked = True Then
                                dHistorical.Value = QualiHistoricalAdj
                            Else
                                dHistorical.Value = 0
                            End If

                            If inform.chkAll.Checked = True Or inform.chkQualiAdd.Checked = True Then
                                dAdditions.Value = QualiAdditions
                            Else
                                dAdditions.Value = 0
                            End If

                            If inform.chkAll.Checked = True Or inform.chkQualiDisposal.Checked = True Then
                                dDisposal.Value = QualiDisposal
                            Else
                                dDisposal.Value = 0
                            End If
                        Case 2
                            sDataType.Value = "RESIDUAL"
                            If inform.chkAll.Checked = True Or inform.chkResHistoricalAdj.Checked = True Then
                                dHistorical.Value = ResHistoricalAdj
                            Else
                                dHistorical.Value = 0
                            End If

                            If inform.chkAll.Checked = True Or inform.chkQualiAdd.Checked = True Then
                                dAdditions.Value = QualiAdditions
                            Else
                                dAdditions.Value = 0
                            End If

                            If inform.chkAll.Checked = True Or inform.chkResDisposal.Checked = True Then
                                dDisposal.Value = ResDisposal
                            Else
                                dDisposal.Value = 0
                            End If
                    End Select

                    ' Both passes reuse the same parameter objects, changing only the data type
                    ' and the three amounts, and pass Nothing as the last argument.
                    clsConnection.gf_ExecuteStoredProcedure(CommandType.StoredProcedure, sSPName, _
                                                            sCompanyID, sFiscalYear, sFiscalMonth1, sSubCategoryID, sTrxID, _
                                                            sItem, sDataType, dHistorical, dAdditions, dDisposal, Nothing)
                Next
            Else
                ' The item exists but has no subdetail for this period, so the same two inserts
                ' run under the existing ItemNo; a later period therefore adds rows instead of
                ' changing an earlier period's rows.
                If sRetStatus = "New" Then

                    sSPName = "Finproc_Trx_CapitalAllowance_SubDetailInsert"
                    sItem.Value = sItemNo

                    For lCount = 1 To 2
                        Select Case lCount
                            Case 1
                                sDataType.Value = "EXPENDITURE"
                                If inform.chkAll.Checked = True Or inform.chkQualiHistoricalAdj.Checked = True Then
                                    dHistorical.Value = QualiHistoricalAdj
                                Else
                                    dHistorical.Value = 0
                                End If

                                If inform.chkAll.Checked = True Or inform.chkQualiAdd.Checked = True Then
                                    dAdditions.Value = QualiAdditions
                                Else
                                    dAdditions.Value = 0
                                End If

                                If inform.chkAll.Checked = True Or inform.chkQualiDisposal.Checked = True Then
                                    dDisposal.Value = QualiDisposal
                                Else
                                    dDisposal.Value = 0
                                End If
                            Case 2
                                sDataType.Value = "RESIDUAL"
                                If inform.chkAll.Checked = True Or inform.chkResHistoricalAdj.Checked = True Then
                                    dHistorical.Value = ResHistoricalAdj
                                Else
                                    dHistorical.Value = 0
                                End If

                                If inform.chkAll.Checked = True Or inform.chkQualiAdd.Checked = True Then
                                    dAdditions.Value = QualiAdditions
                                Else
                                    dAdditions.Value = 0
                                End If

                                If inform.chkAll.Checked = True Or inform.chkResDisposal.Checked = True Then
                                    dDisposal.Value = ResDisposal
                                Else
                                    dDisposal.Value = 0
                                End If
                        End Select

                        clsConnection.gf_ExecuteStoredProcedure(CommandType.StoredProcedure, sSPName, _
                                                                sCompanyID, sFiscalYear, sFiscalMonth1, sSubCategoryID, sTrxID, _
                                                                sItem, sDataType, dHistorical, dAdditions, dDisposal, Nothing)
                    Next

                Else
                    'Else close sRetStatus
                    For lCount = 1 To 2
                        ' The item already has subdetail for this period, so only ticked fields
                        ' are changed, each by its own UPDATE statement. An unticked field keeps
                        ' its stored value, unlike the insert paths, which write 0 for it.
                        Select Case lCount
                            Case 1
                                If inform.chkAll.Checked = True Or inform.chkQualiHistoricalAdj.Checked = True Then
                                    ' The previous DataSet is disposed before each call replaces
                                    ' it, because gf_ExecuteDataset is also used here to run the
                                    ' UPDATE statements.
                                    dsExisted.Dispose()
                                    ' Each UPDATE is narrowed to this TrxID, ItemNo, subcategory,
                                    ' company, gCurrentYear, selected period and data type, so the
                                    ' other data type's row for the same item is not touched.
                                    dsExisted = clsConnection.gf_ExecuteDataset("UPDATE Trx_CapitalAllowance_SubDetail SET HistoricalAdjustment='" & QualiHistoricalAdj & "' " & _
                                                  "WHERE TrxID='" & sTrxID.Value & "' AND " & "CompanyID='" & gCompanyID & "' " & _
                                                  "AND SubCategoryID='" & sSubCategory & "' AND FiscalYear='" & gCurrentYear & "' " & _
                                                  "AND FiscalMonth='" & inform.cmbPeriod.SelectedValue & "' AND DataType='EXPENDITURE' " & _
                                                  "AND ItemNo='" & sItemNo & "' ")
                                End If

                                If inform.chkAll.Checked = True Or inform.chkQualiAdd.Checked = True Then
                                    dsExisted.Dispose()
                                    dsExisted = clsConnection.gf_ExecuteDataset("UPDATE Trx_CapitalAllowance_SubDetail SET Additions='" & QualiAdditions & "' " & _
                                                     "WHERE TrxID='" & sTrxID.Value & "' AND " & "CompanyID='" & gCompanyID & "' " & _
                                                  "AND SubCategoryID='" & sSubCategory & "' AND FiscalYear='" & gCurrentYear & "' " & _
                                                  "AND FiscalMonth='" & inform.cmbPeriod.SelectedValue & "' AND DataType='EXPENDITURE' " & _
                                                  "AND ItemNo='" & sItemNo & "' ")
                                End If

                                If inform.chkAll.Checked = True Or inform.chkQualiDisposal.Checked = True Then
                                    dsExisted.Dispose()
                                    dsExisted = clsConnection.gf_ExecuteDataset("UPDATE Trx_CapitalAllowance_SubDetail SET Disposal='" & QualiDisposal & "' " & _
                                                    "WHERE TrxID='" & sTrxID.Value & "' AND " & "CompanyID='" & gCompanyID & "' " & _
                                                  "AND SubCategoryID='" & sSubCategory & "' AND FiscalYear='" & gCurrentYear & "' " & _
                                                  "AND FiscalMonth='" & inform.cmbPeriod.SelectedValue & "' AND DataType='EXPENDITURE' " & _
                                                  "AND ItemNo='" & sItemNo & "' ")
                                End If


                            Case 2
                                ' The same field-by-field updates, this time against the RESIDUAL
                                ' row of the item for the selected period.
                                If inform.chkAll.Checked = True Or inform.chkResHistoricalAdj.Checked = True Then
                                    dsExisted.Dispose()
                                    dsExisted = clsConnection.gf_ExecuteDataset("UPDATE Trx_CapitalAllowance_SubDetail SET HistoricalAdjustment='" & ResHistoricalAdj & "' " & _
                                                  "WHERE TrxID='" & sTrxID.Value & "' AND " & "CompanyID='" & gCompanyID & "' " & _
                                                  "AND SubCategoryID='" & sSubCategory & "' AND FiscalYear='" & gCurrentYear & "' " & _
                                                  "AND FiscalMonth='" & inform.cmbPeriod.SelectedValue & "' AND DataType='RESIDUAL' " & _
                                                  "AND ItemNo='" & sItemNo & "' ")
                                End If

                                If inform.chkAll.Checked = True Or inform.chkQualiAdd.Checked = True Then
                                    dsExisted.Dispose()
                                    dsExisted = clsConnection.gf_ExecuteDataset("UPDATE Trx_CapitalAllowance_SubDetail SET Additions='" & QualiAdditions & "' " & _
                                                     "WHERE TrxID='" & sTrxID.Value & "' AND " & "CompanyID='" & gCompanyID & "' " & _
                                                  "AND SubCategoryID='" & sSubCategory & "' AND FiscalYear='" & gCurrentYear & "' " & _
                                                  "AND FiscalMonth='" & inform.cmbPeriod.SelectedValue & "' AND DataType='RESIDUAL' " & _
                                                  "AND ItemNo='" & sItemNo & "' ")
                                End If
                                If inform.chkAll.Checked = True Or inform.chkResDisposal.Checked = True Then
                                    dsExisted.Dispose()
                                    dsExisted = clsConnection.gf_ExecuteDataset("UPDATE Trx_CapitalAllowance_SubDetail SET Disposal='" & ResDisposal & "' " & _
                                                    "WHERE TrxID='" & sTrxID.Value & "' AND " & "CompanyID='" & gCompanyID & "' " & _
                                                  "AND SubCategoryID='" & sSubCategory & "' AND FiscalYear='" & gCurrentYear & "' " & _
                                                  "AND FiscalMonth='" & inform.cmbPeriod.SelectedValue & "' AND DataType='RESIDUAL' " & _
                                                  "AND ItemNo='" & sItemNo & "' ")
                                End If


                        End Select
                    Next

                End If
            End If

            ' Reaching this point means every procedure call and every update for this row
            ' completed without an exception.
            Return True
        Catch ex As Exception
            Call gclsError.gf_ErrorHandler(ex, True)
            Return False
        End Try
    End Function

#End Region

End Class
