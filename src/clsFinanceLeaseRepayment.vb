' Loads, shows and stores lease repayment settlement entries for a Trx_RepaymentSettlement form,
' keyed by sub category, item description, payment type, fiscal year and period. gf_IntializeForm
' binds the grid and the combo boxes. gf_RetrieveRecord routes form requests to loaders that copy
' a stored entry into the controls. gf_Validate checks the inputs, and gf_SaveRecord and
' gf_DeleteRecord write through stored procedures before calling UpdateFinanceLeaseCreditor. The
' shared globals gCompanyID and gCurrentYear scope the queries, and save, delete and the loaders
' read their keys from the form's current combo selections, so those selections must be set before
' the call.
Imports System.Data.SqlClient

''' <summary>
''' All reads here go through gf_ExecuteDataset, using the first table of its result, and all writes
''' go through gf_ExecuteStoredProcedure with CommandType.StoredProcedure. Each public gf_ method
''' that does real work is an overload that takes the settlement form and reads its inputs from that
''' form's controls.
''' </summary>
Public Class clsFinanceLeaseRepayment
    Inherits clsData
#Region "Constructor"
    Public Overrides Function gf_DeleteRecord() As Boolean
    End Function

    Public Overrides Function gf_IntializeForm() As Boolean

    End Function

    Public Overrides Function gf_RetrieveRecord() As Data.DataSet

    End Function

    Public Overrides Function gf_SaveRecord() As Boolean

    End Function

    Public Overrides Function gf_Validate() As Boolean

    End Function

    'GET all default values into the form controls when intialise.
    Public Overloads Function gf_IntializeForm(ByRef inForm As FinDefTax.Trx_RepaymentSettlement) As Boolean
        Dim sSql As String
        Dim dsFinanceLeaseRepayment As DataSet
        Try
            ' Lists the current year's repayment transactions for the grid, leaving out rows whose
            ' FiscalMonth casts to 99. DataType, Principal and Interest are not selected, so the
            ' GROUP BY folds the QUALIFYING and NONQUALIFYING detail rows of one transaction and
            ' month into a single grid row. The integer cast in ORDER BY sorts month 10 after
            ' month 9 instead of after month 1.
            sSql = "Select Trx_FinanceLeaseRepayment_Main.TrxID, " & _
                  "Trx_FinanceLeaseRepayment_Details.FiscalYear, Trx_FinanceLeaseRepayment_Details.FiscalMonth," & _
                  "Trx_FinanceLeaseRepayment_Main.SubCategoryID, " & _
                  "Trx_FinanceLeaseRepayment_Main.ItemDescription, " & _
                  "Trx_FinanceLeaseRepayment_Main.TypeOfPayment ,M_SystemParameter.Description, " & _
                  "(M_MainCategory.Description) as MainCategory, (M_SubCategory.Description) as SubCategory " & _
                  "From Trx_FinanceLeaseRepayment_Main " & _
                  "INNER JOIN Trx_FinanceLeaseRepayment_Details ON " & _
                  "Trx_FinanceLeaseRepayment_Main.TrxID = Trx_FinanceLeaseRepayment_Details.TrxID " & _
                  "INNER JOIN M_SubCategory ON Trx_FinanceLeaseRepayment_Details.SubCategoryID=M_SubCategory.SubcategoryID " & _
                  "INNER JOIN M_MainCategory ON M_MainCategory.CategoryID=M_SubCategory.CategoryID " & _
                  "INNER JOIN M_SystemParameter ON Trx_FinanceLeaseRepayment_Main.TypeOfPayment = M_SystemParameter.ParameterID " & _
                  "Where Trx_FinanceLeaseRepayment_Main.CompanyID = '" & gCompanyID & "'" & _
                  "AND Trx_FinanceLeaseRepayment_Details.CompanyID='" & gCompanyID & "'" & _
                  "AND M_SubCategory.CompanyID='" & gCompanyID & "'" & _
                  "AND M_MainCategory.CompanyID='" & gCompanyID & "'" & _
                  "AND CAST(Trx_FinanceLeaseRepayment_Details.FiscalMonth as int) <> '99' AND " & _
                  "Trx_FinanceLeaseRepayment_Details.FiscalYear = '" & gCurrentYear & _
                  "'GROUP BY Trx_FinanceLeaseRepayment_Main.TrxID, " & _
                  "Trx_FinanceLeaseRepayment_Details.FiscalYear, " & _
                  "Trx_FinanceLeaseRepayment_Details.FiscalMonth,Trx_FinanceLeaseRepayment_Main.SubCategoryID, Trx_FinanceLeaseRepayment_Main.ItemDescription, Trx_FinanceLeaseRepayment_Main.TypeOfPayment,M_SystemParameter.Description, " & _
                  "M_MainCategory.Description, M_SubCategory.Description ORDER BY cast(Trx_FinanceLeaseRepayment_Details.FiscalMonth as int)"
            dsFinanceLeaseRepayment = gf_ExecuteDataset(sSql)
            With inForm
                ' The grid binds to the first table of the result. The renames and hides below
                ' look columns up by these exact names and aliases, so renaming a column in the
                ' SELECT breaks those lines.
                .dgFinanceLeaseRepayment.DataSource = dsFinanceLeaseRepayment.Tables(0)
                .dgFinanceLeaseRepayment.Refresh()
                .dgFinanceLeaseRepayment.Columns("FiscalYear").HeaderText = "Year"
                .dgFinanceLeaseRepayment.Columns("FiscalMonth").HeaderText = "Period"
                .dgFinanceLeaseRepayment.Columns("ItemDescription").HeaderText = "Item Description"
                .dgFinanceLeaseRepayment.Columns("MainCategory").HeaderText = "Main Category"
                .dgFinanceLeaseRepayment.Columns("SubCategory").HeaderText = "Sub Category"
                ' Description is the M_SystemParameter text joined in through TypeOfPayment, which
                ' is why it is labelled as the payment type.
                .dgFinanceLeaseRepayment.Columns("Description").HeaderText = "Type Of Payment"
                ' These key columns are hidden from view but remain in the bound table, where the
                ' selected row's TrxID, SubCategoryID and TypeOfPayment can still be read.
                .dgFinanceLeaseRepayment.Columns("TrxID").Visible = False
                .dgFinanceLeaseRepayment.Columns("SubCategoryID").Visible = False
                .dgFinanceLeaseRepayment.Columns("TypeOfPayment").Visible = False
            End With

            gclsLogin.gf_Login(inForm, "Trx_RepaymentSettlement", gGroupId)


            ' Each result is disposed once its table has been bound, and the same variable is then
            ' reused for the next lookup.
            dsFinanceLeaseRepayment.Dispose()


            'get current period year on default
            dsFinanceLeaseRepayment = gf_ExecuteDataset("Select FiscalYear From M_Year Where CompanyID ='" & gCompanyID & "'")
            ' The year list holds every fiscal year of the company and starts on gCurrentYear.
            ' DropDownList blocks free typing, so only listed years can be picked.
            inForm.cmbYear.DropDownStyle = ComboBoxStyle.DropDownList
            inForm.cmbYear.DataSource = dsFinanceLeaseRepayment.Tables(0)
            inForm.cmbYear.DisplayMember = dsFinanceLeaseRepayment.Tables(0).Columns(0).ToString
            inForm.cmbYear.ValueMember = dsFinanceLeaseRepayment.Tables(0).Columns(0).ToString
            inForm.cmbYear.SelectedValue = gCurrentYear
            dsFinanceLeaseRepayment.Dispose()

            'assign index value based on the period default
            sSql = "Select FiscalMonth From M_Period Where CompanyID ='" & gCompanyID & "' AND FiscalYear ='" & gCurrentYear & "'" & "Order by CAST(FiscalMonth AS int)"

            ' Periods come from the current year only and are ordered by the integer value of
            ' FiscalMonth, so "10" follows "9".
            dsFinanceLeaseRepayment = gf_ExecuteDataset(sSql)
            inForm.cmbPeriod.DropDownStyle = ComboBoxStyle.DropDownList
            inForm.cmbPeriod.DataSource = dsFinanceLeaseRepayment.Tables(0)
            inForm.cmbPeriod.DisplayMember = dsFinanceLeaseRepayment.Tables(0).Columns(0).ToString
            inForm.cmbPeriod.ValueMember = dsFinanceLeaseRepayment.Tables(0).Columns(0).ToString
            ' When gTransactionYearType is "YEAR", the period picker and its label are hidden and
            ' the period is set to whatever retrieveMaxPeriod("") returns, so later saves and
            ' lookups use that period. Any other value leaves the picker visible for the user.
            If gTransactionYearType = "YEAR" Then
                inForm.cmbPeriod.Visible = False
                inForm.lblPeriod.Visible = False
                inForm.cmbPeriod.Text = retrieveMaxPeriod("")
            Else
                inForm.cmbPeriod.Visible = True
                inForm.lblPeriod.Visible = True
            End If
            dsFinanceLeaseRepayment.Dispose()

            'Get the dropdownlist values from the table: M_MainCategory for MainCategory combobox;
            sSql = "Select M_MainCategory.CategoryID, M_MainCategory.Description From M_MainCategory INNER JOIN M_SubCategory ON M_MainCategory.CategoryID=M_SubCategory.CategoryID Where M_MainCategory.CompanyID='" & gCompanyID & " ' AND M_SubCategory.CompanyID='" & gCompanyID & "' AND M_SubCategory.TypeOfFinancingCode='FINTYPE3'GROUP BY M_MainCategory.CategoryID, M_MainCategory.Description ORDER BY M_MainCategory.Description"
            ' Only main categories owning at least one FINTYPE3 sub category are listed. The GROUP
            ' BY removes the repeats the join makes when one category has several such sub
            ' categories.
            dsFinanceLeaseRepayment = gf_ExecuteDataset(sSql)
            inForm.cmbMainCat.DropDownStyle = ComboBoxStyle.DropDownList
            inForm.cmbMainCat.DataSource = dsFinanceLeaseRepayment.Tables(0)
            inForm.cmbMainCat.DisplayMember = dsFinanceLeaseRepayment.Tables(0).Columns(1).ToString
            inForm.cmbMainCat.ValueMember = dsFinanceLeaseRepayment.Tables(0).Columns(0).ToString
            dsFinanceLeaseRepayment.Dispose()

            'Filter the SubCategory combobox data from the table M_SubCategory based on the MainCategory Combobox data
            dsFinanceLeaseRepayment = gf_ExecuteDataset("Select SubCategoryID, Description From M_SubCategory Where CompanyID ='" & gCompanyID & "' And CategoryID='" & SqlLiteral(inForm.cmbMainCat.SelectedValue) & "' AND TypeOfFinancingCode='FINTYPE3' ORDER BY Description")
            inForm.cmbSubCat.DropDownStyle = ComboBoxStyle.DropDownList
            inForm.cmbSubCat.DataSource = dsFinanceLeaseRepayment.Tables(0)
            inForm.cmbSubCat.DisplayMember = dsFinanceLeaseRepayment.Tables(0).Columns(1).ToString
            ' SubCategoryID is the value member; gf_SaveRecord, gf_checkTransID and the movement
            ' call all read cmbSubCat.SelectedValue as that id.
            inForm.cmbSubCat.ValueMember = dsFinanceLeaseRepayment.Tables(0).Columns(0).ToString
            dsFinanceLeaseRepayment.Dispose()

            'Get the dropdownlist values from the table: M_SystemParameter for Types combobox
            dsFinanceLeaseRepayment = gf_ExecuteDataset("Select ParameterID, Description From M_SystemParameter Where ParameterType ='PAYMENTTYPE'")
            inForm.cmbTypes.DropDownStyle = ComboBoxStyle.DropDownList
            inForm.cmbTypes.DataSource = dsFinanceLeaseRepayment.Tables(0)
            inForm.cmbTypes.DisplayMember = dsFinanceLeaseRepayment.Tables(0).Columns(1).ToString
            inForm.cmbTypes.ValueMember = dsFinanceLeaseRepayment.Tables(0).Columns(0).ToString
            ' Starts the payment type on the LEASERENTAL parameter.
            inForm.cmbTypes.SelectedValue = "LEASERENTAL"
            dsFinanceLeaseRepayment.Dispose()

            'Get the Item Description from the table: M_FinanceLeaseCreditor. 
            sSql = "select Distinct ItemDescription from M_FinanceLeaseCreditor Where CompanyID ='" & gCompanyID & "' AND FiscalYear='" & gCurrentYear & "'"
            ' Item descriptions are the distinct texts in M_FinanceLeaseCreditor for the company
            ' and current year. The same column is both display and value, and
            ' RetrieveItemDescription later rebinds this combo to a table with the same column
            ' name, so these members keep working.
            dsFinanceLeaseRepayment = gf_ExecuteDataset(sSql)
            inForm.cmbItemDesc.DropDownStyle = ComboBoxStyle.DropDownList
            inForm.cmbItemDesc.DataSource = dsFinanceLeaseRepayment.Tables(0)
            inForm.cmbItemDesc.DisplayMember = dsFinanceLeaseRepayment.Tables(0).Columns(0).ToString
            inForm.cmbItemDesc.ValueMember = dsFinanceLeaseRepayment.Tables(0).Columns(0).ToString

        Catch ex As Exception
            ' A failure here stops the remaining bindings, so combos after the failing step stay
            ' as they were.
            gclsError.gf_ErrorHandler(ex, True)
        End Try
    End Function

    ''' <summary>
    ''' Deletes one repayment transaction. The detail delete takes only the TrxID, the main delete
    ''' then takes company, TrxID, sub category and item description, and UpdateFinanceLeaseCreditor
    ''' runs last.
    ''' </summary>
    Public Overloads Function gf_DeleteRecord(ByRef Inform As FinDefTax.Trx_RepaymentSettlement, ByRef sTrxID As String, ByRef sSubCategory As String, ByRef sItemDescription As String)
        Dim prmCompanyID As SqlParameter
        Dim prmTrxID As SqlParameter
        Dim prmItemDescription As SqlParameter
        Dim prmSubCategoryID As SqlParameter
        Dim sSql As String
        Try
            prmTrxID = New SqlParameter("@TrxID", SqlDbType.NVarChar, 20)

            prmCompanyID = New SqlParameter("@CompanyID", SqlDbType.NVarChar, 20)
            prmItemDescription = New SqlParameter("@ItemDescription", SqlDbType.NVarChar, 100)
            prmSubCategoryID = New SqlParameter("@SubCategoryID", SqlDbType.NVarChar, 20)

            prmTrxID.Value = sTrxID
            prmCompanyID.Value = gCompanyID

            prmSubCategoryID.Value = sSubCategory
            prmItemDescription.Value = sItemDescription

            sSql = "Finproc_Trx_FinanceLeaseRepayment_DetailsDelete"
            ' Detail rows are removed before the main row, and the same prmTrxID object is passed
            ' to both procedures.
            gf_ExecuteStoredProcedure(CommandType.StoredProcedure, sSql, prmTrxID)

            sSql = "Finproc_Trx_FinanceLeaseRepayment_MainDelete"
            gf_ExecuteStoredProcedure(CommandType.StoredProcedure, sSql, prmCompanyID, prmTrxID, prmSubCategoryID, prmItemDescription)
            ' The movement refresh reads sub category, period, item and type from the form, not
            ' from sSubCategory or sItemDescription, so the form must still show the deleted
            ' entry's values when this runs.
            UpdateFinanceLeaseCreditor(Inform)
        Catch ex As Exception
            gclsError.gf_ErrorHandler(ex, True)
        End Try
    End Function

    'Insert the new record (if command is new) and update the record (if command is update)
    Public Overloads Function gf_SaveRecord(ByRef inForm As FinDefTax.Trx_RepaymentSettlement, ByRef sTrxID As String) As Boolean
        Dim prmCompanyID As SqlParameter
        Dim prmTrxID As SqlParameter
        Dim prmItemDescription As SqlParameter
        Dim prmSubCategoryID As SqlParameter
        Dim prmTypeOfPayment As SqlParameter
        Dim prmTrxIDRtn As SqlParameter


        Dim prmFiscalYear As SqlParameter
        Dim prmFiscalMonth As SqlParameter
        Dim prmDataType As SqlParameter
        Dim prmPrincipal As SqlParameter
        Dim prmInterest As SqlParameter
        Dim sSql As String
        Dim iCnt As Integer
        Dim dsFinanceLeaseRepayment As DataSet

        Try

            ' Looks up an existing TrxID for the form's sub category, period, payment type and
            ' item text. gf_checkTransID yields "0" when none exists, which chooses the insert
            ' path below.
            sTrxID = gf_checkTransID(inForm)
            prmTrxID = New SqlParameter("@TrxID", SqlDbType.NVarChar, 20)

            prmCompanyID = New SqlParameter("@CompanyID", SqlDbType.NVarChar, 20)
            prmSubCategoryID = New SqlParameter("@SubCategoryID", SqlDbType.NVarChar, 20)
            prmItemDescription = New SqlParameter("@ItemDescription", SqlDbType.NVarChar, 100)
            prmTypeOfPayment = New SqlParameter("@TypeOfPayment", SqlDbType.NVarChar, 20)
            prmTrxIDRtn = New SqlParameter("@TrxIDRtn", SqlDbType.NVarChar, 20)

            prmFiscalYear = New SqlParameter("@FiscalYear", SqlDbType.NVarChar, 20)
            prmFiscalMonth = New SqlParameter("@FiscalMonth", SqlDbType.NVarChar, 2)
            prmDataType = New SqlParameter("@DataType", SqlDbType.NVarChar, 20)
            prmPrincipal = New SqlParameter("@Principal", SqlDbType.NVarChar, 20)
            prmInterest = New SqlParameter("@Interest", SqlDbType.NVarChar, 20)

            ' The item must already have a creditor row for this sub category and year at or
            ' before the selected period. For example, with a creditor row only at month 4, saving
            ' period 3 finds nothing and stops, while period 6 passes because 4 <= 6.
            dsFinanceLeaseRepayment = gf_ExecuteDataset("Select * From M_FinanceLeaseCreditor Where CompanyID ='" & gCompanyID & "'" & " AND ItemDescription = '" & SqlLiteral(inForm.cmbItemDesc.SelectedValue) & "'" & " AND SubCategoryID ='" & SqlLiteral(inForm.cmbSubCat.SelectedValue) & "'" & " AND FiscalYear ='" & gCurrentYear & "'" & " AND CAST(FiscalMonth as int) <='" & SqlLiteral(inForm.cmbPeriod.SelectedValue) & "'")
            If dsFinanceLeaseRepayment.Tables(0).Rows.Count <= 0 Then
                ' On this path GoTo skips every write and the function returns False, because
                ' gf_SaveRecord is set True only at the end of the Try.
                gclsError.gf_ErrorHandler("FinCreditorOpenNotFound", MessageBoxButtons.OK, MessageBoxIcon.Information, True)
                GoTo FinishOff
            End If
            ' If the creditor has no row for the exact selected month, four zero-valued creditor
            ' rows are written for that month before the repayment itself is stored.
            If Not ValidateFinanceLeaseCreditor(gCompanyID, inForm.cmbItemDesc.SelectedValue, gCurrentYear, inForm.cmbPeriod.SelectedValue, inForm.cmbSubCat.SelectedValue) Then
                InsertFinanceLeaseCreditor(inForm.cmbSubCat.SelectedValue, inForm.cmbItemDesc.SelectedValue, inForm.cmbPeriod.SelectedValue)
            End If

            ' A "0" id means a new transaction. The insert procedure gets an empty @TrxID and an
            ' output @TrxIDRtn for the generated id; otherwise the update procedure gets the
            ' existing id.
            If sTrxID = "0" Then
                sSql = "Finproc_Trx_FinanceLeaseRepayment_MainInsert"
                prmTrxIDRtn.Direction = ParameterDirection.Output
                prmTrxID.Value = ""
            Else
                sSql = "Finproc_Trx_FinanceLeaseRepayment_MainUpdate"
                prmTrxID.Value = sTrxID
            End If

            prmCompanyID.Value = gCompanyID
            ' Keys come from SelectedValue, while gf_checkTransID matched the item by
            ' cmbItemDesc.Text. The two agree because the item combo uses one column for both
            ' display and value.
            prmSubCategoryID.Value = inForm.cmbSubCat.SelectedValue
            prmItemDescription.Value = inForm.cmbItemDesc.SelectedValue
            prmTypeOfPayment.Value = inForm.cmbTypes.SelectedValue

            ' IIf passes prmTrxIDRtn only on the insert path and Nothing on update, so the output
            ' parameter is sent only when a new id is expected.
            gf_ExecuteStoredProcedure(CommandType.StoredProcedure, sSql, prmTrxID, prmCompanyID, prmSubCategoryID, prmItemDescription, prmTypeOfPayment, IIf(sTrxID = "0", prmTrxIDRtn, Nothing))
            If sTrxID = "0" Then
                ' The generated id goes into prmTrxID for the detail calls below. The caller's
                ' sTrxID argument still holds "0" afterwards.
                prmTrxID.Value = CStr(prmTrxIDRtn.Value)
            End If

            'Detach process
            sSql = "Finproc_Trx_FinanceLeaseRepayment_DetailsDelete"
            ' Detail rows are replaced, not edited. Everything under this TrxID is deleted, and
            ' then exactly two rows are inserted for the current year and the selected period.
            gf_ExecuteStoredProcedure(CommandType.StoredProcedure, sSql, prmTrxID)

            sSql = "Finproc_Trx_FinanceLeaseRepayment_DetailsInsert"
            prmFiscalYear.Value = gCurrentYear
            prmFiscalMonth.Value = inForm.cmbPeriod.SelectedValue

            ' Pass 1 writes the QUALIFYING principal and interest boxes and pass 2 the
            ' NONQUALIFYING ones. Each box text goes through IsDBNumberNull, and the same
            ' parameter objects are reused with only DataType, Principal and Interest changed.
            For iCnt = 1 To 2
                Select Case iCnt
                    Case 1
                        prmDataType.Value = "QUALIFYING"
                        prmPrincipal.Value = IsDBNumberNull(inForm.txtPrincipalQuali.Text)
                        prmInterest.Value = IsDBNumberNull(inForm.txtInterestQuali.Text)
                    Case 2
                        prmDataType.Value = "NONQUALIFYING"
                        prmPrincipal.Value = IsDBNumberNull(inForm.txtPrincipalNonQuali.Text)
                        prmInterest.Value = IsDBNumberNull(inForm.txtInterestNonQuali.Text)
                End Select

                gf_ExecuteStoredProcedure(CommandType.StoredProcedure, sSql, prmTrxID, prmCompanyID, prmFiscalYear, prmFiscalMonth, prmSubCategoryID, prmDataType, prmItemDescription, prmPrincipal, prmInterest, Nothing)
            Next
            ' The movement procedure runs only after the main and detail writes finish. An
            ' exception in any earlier call jumps to the Catch and leaves the result False.
            UpdateFinanceLeaseCreditor(inForm)
            gf_SaveRecord = True
        Catch ex As Exception
            gclsError.gf_ErrorHandler(ex, True)
        End Try
FinishOff:
    End Function

    Public Overloads Function gf_RetrieveRecord(ByRef inForm As FinDefTax.Trx_RepaymentSettlement, ByRef sTrxID As String, ByRef sSubCategory As String, ByRef sFiscalMonth As String, ByRef sType As String, ByRef sRetrieveType As String, Optional ByRef NextPeriod As String = "") As Boolean
        ' Dispatches on sRetrieveType, which must be "FormData", "SubCategory", "PeriodChange" or
        ' "ItemDescription"; any other text does nothing.
        If sRetrieveType = "FormData" Then
            retrieveFormRecord(inForm, sTrxID, sSubCategory, sFiscalMonth, sType)
        ElseIf sRetrieveType = "SubCategory" Then
            ' While a combo is being bound, SelectedValue can briefly be the DataRowView itself
            ' before ValueMember applies. That case and Nothing are skipped, so the sub category
            ' filter runs only with a real CategoryID.
            If inForm.cmbMainCat.SelectedValue Is Nothing OrElse inForm.cmbMainCat.SelectedValue.ToString.Equals("System.Data.DataRowView") Then
            Else
                FilterFinanceTypeSubCatComboBox(inForm, inForm.cmbMainCat.SelectedValue)
            End If
        ElseIf sRetrieveType = "PeriodChange" Then
            ' NextPeriod arrives here as the sRetType argument, and only the text "NextPeriod"
            ' makes the loader move the period forward first.
            RetrieveFormRecordPeriodChange(inForm, sSubCategory, sFiscalMonth, NextPeriod, sType)
        ElseIf sRetrieveType = "ItemDescription" Then
            RetrieveItemDescription(inForm, sSubCategory, sFiscalMonth)
        End If
    End Function

    'Validate the compulsory fields
    Public Overloads Function gf_Validate(ByRef inForm As FinDefTax.Trx_RepaymentSettlement) As Boolean
        Try
            ' The result starts True and becomes False only at the first failing check. The checks
            ' run in order: item description, qualifying interest, non-qualifying interest,
            ' non-qualifying principal, qualifying principal. So at most one error icon is shown
            ' at a time.
            gf_Validate = True
            ' Clears the icons from an earlier attempt before checking again.
            mdiMain.ErrorProvider.Clear()

            If inForm.cmbItemDesc.Text = "" Then
                mdiMain.ErrorProvider.SetError(inForm.cmbItemDesc, clsError.resourcesError.GetString("FinanceLeaveItemDesc"))
                Return False
            ElseIf IsDBNumberNull(inForm.txtInterestQuali.Text) < 0 Then
                mdiMain.ErrorProvider.SetError(inForm.txtInterestQuali, clsError.resourcesError.GetString("NegativeValue"))
                Return False
            ElseIf IsDBNumberNull(inForm.txtInterestNonQuali.Text) < 0 Then
                mdiMain.ErrorProvider.SetError(inForm.txtInterestNonQuali, clsError.resourcesError.GetString("NegativeValue"))
                Return False
            ElseIf IsDBNumberNull(inForm.txtPrincipalNonQuali.Text) < 0 Then
                mdiMain.ErrorProvider.SetError(inForm.txtPrincipalNonQuali, clsError.resourcesError.GetString("NegativeValue"))
                Return False
            ElseIf IsDBNumberNull(inForm.txtPrincipalQuali.Text) < 0 Then
                mdiMain.ErrorProvider.SetError(inForm.txtPrincipalQuali, clsError.resourcesError.GetString("NegativeValue"))
                Return False
            End If
        Catch ex As Exception
            gclsError.gf_ErrorHandler(ex, False)
        End Try
    End Function

    ''' <summary>
    ''' Loads one saved transaction into the form, matched by TrxID, sub category, period, payment
    ''' type and the current year. When nothing matches, the form is left as it was.
    ''' </summary>
    Private Sub retrieveFormRecord(ByRef inForm As FinDefTax.Trx_RepaymentSettlement, ByRef sTrxID As String, ByRef sSubCategory As String, ByRef sFiscalMonth As String, ByRef sType As String)
        Dim sSql As String
        Dim dsFinanceLeaseRepayment As DataSet
        Dim trFinanceLeaseRepayment As DataTable
        Dim iCnt As Integer

        Try
            ' The month is compared after a CAST to int against a quoted number. SQL Server
            ' converts the quoted literal to int, so a stored "03" matches a requested "3".
            sSql = "Select Trx_FinanceLeaseRepayment_Main.TrxID, Trx_FinanceLeaseRepayment_Main.SubCategoryID, Trx_FinanceLeaseRepayment_Main.ItemDescription, " & _
                 "Trx_FinanceLeaseRepayment_Main.TypeOfPayment, Trx_FinanceLeaseRepayment_Details.FiscalYear, " & _
                 "Trx_FinanceLeaseRepayment_Details.FiscalMonth, Trx_FinanceLeaseRepayment_Details.Principal, " & _
                 "Trx_FinanceLeaseRepayment_Details.Interest, Trx_FinanceLeaseRepayment_Details.DataType, " & _
                 "M_SubCategory.CategoryID from Trx_FinanceLeaseRepayment_Main INNER JOIN (Trx_FinanceLeaseRepayment_Details " & _
                 "INNER JOIN M_SubCategory ON Trx_FinanceLeaseRepayment_Details.SubCategoryID = " & _
                 "M_SubCategory.SubCategoryID) ON Trx_FinanceLeaseRepayment_Main.TrxID=Trx_FinanceLeaseRepayment_Details.TrxID " & _
                 "WHERE Trx_FinanceLeaseRepayment_Main.TrxID='" & SqlLiteral(sTrxID) & "'" & _
                 " AND Trx_FinanceLeaseRepayment_Main.CompanyID ='" & gCompanyID & "'" & _
                 "AND Trx_FinanceLeaseRepayment_Details.CompanyID='" & gCompanyID & "'" & _
                 " AND M_SubCategory.CompanyID='" & gCompanyID & "'" & _
                 " AND Trx_FinanceLeaseRepayment_Details.FiscalYear ='" & gCurrentYear & "'" & _
                 " AND Trx_FinanceLeaseRepayment_Main.SubCategoryID ='" & SqlLiteral(sSubCategory) & "'" & _
                 " AND CAST(Trx_FinanceLeaseRepayment_Details.FiscalMonth as int)='" & SqlLiteral(sFiscalMonth) & "'" & _
                 " AND Trx_FinanceLeaseRepayment_Main.TypeOfPayment='" & SqlLiteral(sType) & "'"

            dsFinanceLeaseRepayment = gf_ExecuteDataset(sSql)
            trFinanceLeaseRepayment = dsFinanceLeaseRepayment.Tables(0)
            If trFinanceLeaseRepayment.Rows.Count > 0 Then
                ' The year, period, category, sub category, type and item selections are all taken
                ' from the first returned row.
                inForm.cmbYear.SelectedValue = trFinanceLeaseRepayment.Rows(0).Item("FiscalYear")
                inForm.cmbPeriod.SelectedValue = trFinanceLeaseRepayment.Rows(0).Item("FiscalMonth")
                inForm.cmbMainCat.SelectedValue = trFinanceLeaseRepayment.Rows(0).Item("CategoryID")
                inForm.cmbSubCat.SelectedValue = trFinanceLeaseRepayment.Rows(0).Item("SubCategoryID")
                inForm.cmbTypes.SelectedValue = trFinanceLeaseRepayment.Rows(0).Item("TypeOfPayment")
                inForm.cmbItemDesc.SelectedValue = trFinanceLeaseRepayment.Rows(0).Item("ItemDescription")
                ' Each detail row fills one group of boxes by DataType: "QUALIFYING" goes to the
                ' qualifying boxes and any other value to the non-qualifying ones. Each total is
                ' interest plus principal, so 150.5 and 1000 give 1150.5.
                For iCnt = 0 To trFinanceLeaseRepayment.Rows.Count - 1
                    If trFinanceLeaseRepayment.Rows(iCnt).Item("DataType") = "QUALIFYING" Then
                        inForm.txtInterestQuali.Text = trFinanceLeaseRepayment.Rows(iCnt).Item("Interest")
                        inForm.txtPrincipalQuali.Text = trFinanceLeaseRepayment.Rows(iCnt).Item("Principal")
                        inForm.txtTotalQuali.Text = CDbl(inForm.txtInterestQuali.Text) + CDbl(inForm.txtPrincipalQuali.Text)
                    Else
                        inForm.txtInterestNonQuali.Text = trFinanceLeaseRepayment.Rows(iCnt).Item("Interest")
                        inForm.txtPrincipalNonQuali.Text = trFinanceLeaseRepayment.Rows(iCnt).Item("Principal")
                        inForm.txtTotalNonQuali.Text = CDbl(inForm.txtInterestNonQuali.Text) + CDbl(inForm.txtPrincipalNonQuali.Text)
                    End If

                Next
            End If
            trFinanceLeaseRepayment = Nothing

        Catch ex As Exception
            gclsError.gf_ErrorHandler(ex, True)
        End Try
    End Sub

    ''' <summary>
    ''' Reloads the form for the selected sub category, period, type and item text after a period
    ''' change, and can move the period forward first. Unlike retrieveFormRecord, it zeros the six
    ''' amount boxes when no entry exists.
    ''' </summary>
    Private Sub RetrieveFormRecordPeriodChange(ByRef inForm As FinDefTax.Trx_RepaymentSettlement, ByRef sSubCategory As String, ByRef sFiscalMonth As String, ByRef sRetType As String, ByRef sType As String)
        Dim sSql As String
        Dim dsFinanceLeaseRepayment As DataSet
        Dim trFinanceLeaseRepayment As DataTable
        Dim iCnt As Integer

        Try
            ' Moving the period changes cmbPeriod, so sFiscalMonth is overwritten with the new
            ' selection before the query is built. Because it is ByRef, the caller's variable
            ' changes too.
            If sRetType = "NextPeriod" Then
                retrieveNextPeriod(inForm)
                sFiscalMonth = inForm.cmbPeriod.SelectedValue
            End If
            ' There is no TrxID filter here. The match comes from sub category, month, payment
            ' type, current year and the item text currently shown in cmbItemDesc.
            sSql = "Select Trx_FinanceLeaseRepayment_Main.TrxID, Trx_FinanceLeaseRepayment_Main.SubCategoryID, Trx_FinanceLeaseRepayment_Main.ItemDescription, " & _
                 "Trx_FinanceLeaseRepayment_Main.TypeOfPayment, Trx_FinanceLeaseRepayment_Details.FiscalYear, " & _
                 "Trx_FinanceLeaseRepayment_Details.FiscalMonth, Trx_FinanceLeaseRepayment_Details.Principal, " & _
                 "Trx_FinanceLeaseRepayment_Details.Interest, Trx_FinanceLeaseRepayment_Details.DataType, " & _
                 "M_SubCategory.CategoryID from Trx_FinanceLeaseRepayment_Main INNER JOIN (Trx_FinanceLeaseRepayment_Details " & _
                 "INNER JOIN M_SubCategory ON Trx_FinanceLeaseRepayment_Details.SubCategoryID = " & _
                 "M_SubCategory.SubCategoryID) ON Trx_FinanceLeaseRepayment_Main.TrxID=Trx_FinanceLeaseRepayment_Details.TrxID " & _
                 "WHERE Trx_FinanceLeaseRepayment_Main.CompanyID ='" & gCompanyID & "'" & _
                 "AND Trx_FinanceLeaseRepayment_Details.CompanyID='" & gCompanyID & "'" & _
                 " AND M_SubCategory.CompanyID='" & gCompanyID & "'" & _
                 "AND Trx_FinanceLeaseRepayment_Details.FiscalYear ='" & gCurrentYear & "'" & _
                 " AND Trx_FinanceLeaseRepayment_Main.SubCategoryID ='" & SqlLiteral(sSubCategory) & "'" & _
                 " AND CAST(Trx_FinanceLeaseRepayment_Details.FiscalMonth as int)='" & SqlLiteral(sFiscalMonth) & "'" & _
                 " AND Trx_FinanceLeaseRepayment_Main.TypeOfPayment='" & SqlLiteral(sType) & "'" & _
                 " AND Trx_FinanceLeaseRepayment_Main.ItemDescription='" & SqlLiteral(inForm.cmbItemDesc.Text) & "'"

            dsFinanceLeaseRepayment = gf_ExecuteDataset(sSql)
            trFinanceLeaseRepayment = dsFinanceLeaseRepayment.Tables(0)

            If trFinanceLeaseRepayment.Rows.Count > 0 Then
                inForm.cmbYear.SelectedValue = trFinanceLeaseRepayment.Rows(0).Item("FiscalYear")
                inForm.cmbPeriod.SelectedValue = trFinanceLeaseRepayment.Rows(0).Item("FiscalMonth")
                inForm.cmbMainCat.SelectedValue = trFinanceLeaseRepayment.Rows(0).Item("CategoryID")
                inForm.cmbSubCat.SelectedValue = trFinanceLeaseRepayment.Rows(0).Item("SubCategoryID")
                inForm.cmbTypes.SelectedValue = trFinanceLeaseRepayment.Rows(0).Item("TypeOfPayment")
                inForm.cmbItemDesc.SelectedValue = trFinanceLeaseRepayment.Rows(0).Item("ItemDescription")
                ' Once an existing entry is loaded, the year picker is locked.
                inForm.cmbYear.Enabled = False
                For iCnt = 0 To trFinanceLeaseRepayment.Rows.Count - 1
                    If trFinanceLeaseRepayment.Rows(iCnt).Item("DataType") = "QUALIFYING" Then
                        inForm.txtInterestQuali.Text = trFinanceLeaseRepayment.Rows(iCnt).Item("Interest")
                        inForm.txtPrincipalQuali.Text = trFinanceLeaseRepayment.Rows(iCnt).Item("Principal")
                        inForm.txtTotalQuali.Text = CDbl(inForm.txtInterestQuali.Text) + CDbl(inForm.txtPrincipalQuali.Text)
                    Else
                        inForm.txtInterestNonQuali.Text = trFinanceLeaseRepayment.Rows(iCnt).Item("Interest")
                        inForm.txtPrincipalNonQuali.Text = trFinanceLeaseRepayment.Rows(iCnt).Item("Principal")
                        inForm.txtTotalNonQuali.Text = CDbl(inForm.txtInterestNonQuali.Text) + CDbl(inForm.txtPrincipalNonQuali.Text)
                    End If
                Next
            Else
                ' When no saved entry exists for this combination, all six amount boxes show 0;
                ' the integer is converted to the text "0".
                inForm.txtInterestQuali.Text = 0
                inForm.txtPrincipalQuali.Text = 0
                inForm.txtTotalQuali.Text = 0
                inForm.txtInterestNonQuali.Text = 0
                inForm.txtPrincipalNonQuali.Text = 0
                inForm.txtTotalNonQuali.Text = 0
            End If
            trFinanceLeaseRepayment = Nothing

        Catch ex As Exception
            gclsError.gf_ErrorHandler(ex, True)
        End Try
    End Sub

    ''' <summary>
    ''' Moves cmbPeriod to the period after the latest one already used by this sub category and
    ''' payment type in the current year, counted across every item description.
    ''' </summary>
    Private Sub retrieveNextPeriod(ByRef inform As FinDefTax.Trx_RepaymentSettlement)
        Dim trPeriod As DataTable
        Dim MaxMonth As String
        Dim MaxPeriod As String
        Dim NextPeriod As String
        Dim dsPeriod As DataSet
        Dim sSql As Object
        Try
            ' The value from retrieveMaxPeriod("") is the cap compared below, which keeps the step
            ' from going past it.
            MaxPeriod = retrieveMaxPeriod("")
            ' MAX over the integer cast gives a number. With no matching rows the query still
            ' returns one row holding NULL, which the IsDBNull test below catches, leaving the
            ' period untouched.
            sSql = "Select MAX(CAST(Trx_FinanceLeaseRepayment_Details.FiscalMonth AS int)) As MaxMonth" & _
              " FROM Trx_FinanceLeaseRepayment_Main INNER JOIN (Trx_FinanceLeaseRepayment_Details " & _
                    "INNER JOIN M_SubCategory ON Trx_FinanceLeaseRepayment_Details.SubCategoryID = " & _
                    "M_SubCategory.SubCategoryID) ON Trx_FinanceLeaseRepayment_Main.TrxID=Trx_FinanceLeaseRepayment_Details.TrxID " & _
                    "WHERE Trx_FinanceLeaseRepayment_Main.CompanyID ='" & gCompanyID & "'" & _
                    " AND Trx_FinanceLeaseRepayment_Details.CompanyID='" & gCompanyID & "'" & _
                    " AND M_SubCategory.CompanyID='" & gCompanyID & "'" & _
                    " AND Trx_FinanceLeaseRepayment_Details.FiscalYear ='" & gCurrentYear & "'" & _
                    " AND Trx_FinanceLeaseRepayment_Main.SubCategoryID ='" & SqlLiteral(inform.cmbSubCat.SelectedValue) & "'" & _
                    " AND Trx_FinanceLeaseRepayment_Main.TypeOfPayment='" & SqlLiteral(inform.cmbTypes.SelectedValue) & "'"
            dsPeriod = gf_ExecuteDataset(sSql)
            NextPeriod = inform.cmbPeriod.SelectedValue
            trPeriod = dsPeriod.Tables(0)
            If trPeriod.Rows.Count > 0 Then
                If Not IsDBNull(trPeriod.Rows(0).Item("MaxMonth")) Then
                    MaxMonth = trPeriod.Rows(0).Item("MaxMonth")
                    ' Compares the highest used month against the cap as text. For example, a
                    ' highest month of 4 with cap "12" selects "5", while a highest month of 12
                    ' with cap "12" stays on 12.
                    If Not MaxMonth = MaxPeriod Then
                        NextPeriod = CStr(CInt(MaxMonth) + 1)
                        inform.cmbPeriod.SelectedValue = NextPeriod
                    Else
                        inform.cmbPeriod.SelectedValue = MaxMonth
                    End If
                End If
            End If
            trPeriod = Nothing

        Catch ex As Exception
            gclsError.gf_ErrorHandler(ex, True)
        End Try
    End Sub


    ''' <summary>
    ''' Runs Movement_Trx_FinanceLeaseRepayment with company, sub category, current year, selected
    ''' period, item and payment type, reading the form at call time. Both save and delete call it
    ''' as their last step.
    ''' </summary>
    Private Sub UpdateFinanceLeaseCreditor(ByVal inform As FinDefTax.Trx_RepaymentSettlement)
        Dim prmSubCategoryID As New SqlParameter("@SubCategoryID", SqlDbType.NVarChar, 20)
        Dim prmCompanyID As SqlParameter
        Dim prmFiscalYear As SqlParameter
        Dim prmFiscalMonth As SqlParameter
        Dim prmItemDesc As SqlParameter
        Dim prmTypes As New SqlParameter("@TypeOfPayment", SqlDbType.NVarChar, 20)
        Dim sSql As String
        Try
            prmCompanyID = New SqlParameter("@CompanyID", SqlDbType.NVarChar, 20)
            prmFiscalYear = New SqlParameter("@FiscalYear", SqlDbType.NVarChar, 20)
            prmFiscalMonth = New SqlParameter("@FiscalMonth", SqlDbType.NVarChar, 20)
            prmItemDesc = New SqlParameter("@ItemDescription", SqlDbType.NVarChar, 100)

            sSql = "Movement_Trx_FinanceLeaseRepayment"

            prmCompanyID.Value = gCompanyID
            prmSubCategoryID.Value = inform.cmbSubCat.SelectedValue
            prmFiscalYear.Value = gCurrentYear
            prmFiscalMonth.Value = inform.cmbPeriod.SelectedValue
            prmItemDesc.Value = inform.cmbItemDesc.SelectedValue
            prmTypes.Value = inform.cmbTypes.SelectedValue

            gf_ExecuteStoredProcedure(CommandType.StoredProcedure, sSql, prmCompanyID, prmSubCategoryID, prmFiscalYear, prmFiscalMonth, prmItemDesc, prmTypes)
        Catch ex As Exception
            gclsError.gf_ErrorHandler(ex, True)
        End Try
    End Sub

    ''' <summary>
    ''' Finds the TrxID of a stored entry for the form's sub category, period, payment type and item
    ''' text in the current year, and returns "0" when none matches. gf_SaveRecord relies on that
    ''' "0" to choose insert over update.
    ''' </summary>
    Public Function gf_checkTransID(ByRef inForm As FinDefTax.Trx_RepaymentSettlement) As Object
        Dim trOpeningAccumulatedDepreciation As DataTable
        Dim dsOpeningAccumulatedDepreciation As DataSet
        Dim sSql As Object
        Dim sTransID As String
        Try
            ' The join through the detail table finds only transactions with a detail row for the
            ' selected month. Each save writes two detail rows, so the same TrxID can come back
            ' twice, and only the first row is used.
            sSql = "Select Trx_FinanceLeaseRepayment_Main.TrxID" & _
                " FROM Trx_FinanceLeaseRepayment_Main INNER JOIN (Trx_FinanceLeaseRepayment_Details " & _
                    "INNER JOIN M_SubCategory ON Trx_FinanceLeaseRepayment_Details.SubCategoryID = " & _
                    "M_SubCategory.SubCategoryID) ON Trx_FinanceLeaseRepayment_Main.TrxID=Trx_FinanceLeaseRepayment_Details.TrxID " & _
                    "WHERE Trx_FinanceLeaseRepayment_Main.CompanyID ='" & gCompanyID & "'" & _
                    " AND Trx_FinanceLeaseRepayment_Details.CompanyID='" & gCompanyID & "'" & _
                    " AND M_SubCategory.CompanyID='" & gCompanyID & "' " & _
                    " AND Trx_FinanceLeaseRepayment_Details.FiscalYear ='" & gCurrentYear & "'" & _
                    " AND Trx_FinanceLeaseRepayment_Main.SubCategoryID ='" & SqlLiteral(inForm.cmbSubCat.SelectedValue) & "'" & _
                    " AND CAST(Trx_FinanceLeaseRepayment_Details.FiscalMonth as int)='" & SqlLiteral(inForm.cmbPeriod.SelectedValue) & "'" & _
                    " AND Trx_FinanceLeaseRepayment_Main.TypeOfPayment='" & SqlLiteral(inForm.cmbTypes.SelectedValue) & "'" & _
                    " AND Trx_FinanceLeaseRepayment_Main.ItemDescription = '" & SqlLiteral(inForm.cmbItemDesc.Text) & "'"

            dsOpeningAccumulatedDepreciation = gf_ExecuteDataset(sSql)
            trOpeningAccumulatedDepreciation = dsOpeningAccumulatedDepreciation.Tables(0)
            If trOpeningAccumulatedDepreciation.Rows.Count > 0 Then
                sTransID = trOpeningAccumulatedDepreciation.Rows(0).Item(0)
            Else
                ' The integer 0 is stored into a String, giving "0", the exact text gf_SaveRecord
                ' compares against.
                sTransID = 0
            End If
            trOpeningAccumulatedDepreciation = Nothing
            Return sTransID
        Catch ex As Exception
            ' On an exception no Return runs, so the Object result is Nothing.
            gclsError.gf_ErrorHandler(ex, True)
        End Try
    End Function

    ''' <summary>
    ''' Rebinds cmbItemDesc to every item description of the given sub category in
    ''' M_FinanceLeaseCreditor for the company, from any fiscal year, with one entry per distinct
    ''' text.
    ''' </summary>
    Private Sub RetrieveItemDescription(ByRef inForm As FinDefTax.Trx_RepaymentSettlement, ByRef sSubCategory As String, ByRef sFiscalMonth As String)
        Dim sSql As String
        Dim dsFinanceLeaseRepayment As DataSet
        Dim trFinanceLeaseRepayment As DataTable

        Try
            sSql = "Select ItemDescription  From M_FinanceLeaseCreditor " & _
                    " WHERE CompanyID ='" & gCompanyID & "'" & _
                    " AND SubCategoryID ='" & SqlLiteral(sSubCategory) & "'" & _
                    "  Group By ItemDescription "

            dsFinanceLeaseRepayment = gf_ExecuteDataset(sSql)
            trFinanceLeaseRepayment = dsFinanceLeaseRepayment.Tables(0)

            ' Both branches bind the new table. The empty-result branch differs only by first
            ' resetting SelectedValue to "".
            If trFinanceLeaseRepayment.Rows.Count > 0 Then
                inForm.cmbItemDesc.DataSource = dsFinanceLeaseRepayment.Tables(0)
            Else
                inForm.cmbItemDesc.SelectedValue = ""
                inForm.cmbItemDesc.DataSource = dsFinanceLeaseRepayment.Tables(0)
            End If
            trFinanceLeaseRepayment = Nothing
        Catch ex As Exception
            gclsError.gf_ErrorHandler(ex, True)
        End Try


    End Sub

    ''' <summary>
    ''' Returns True when M_FinanceLeaseCreditor already holds a row for this item, sub category,
    ''' year and exact month. There is no Try block, so a query failure propagates to the handler in
    ''' gf_SaveRecord.
    ''' </summary>
    Private Function ValidateFinanceLeaseCreditor(ByVal sCompanyId As String, ByVal sItemDescription As String, ByVal sFiscalYear As String, ByVal sFiscalMonth As String, ByVal sSubcat As String) As Boolean
        Dim sSql As String
        Dim dsFinanceLeaseCreditor As DataSet
        sSql = "Select * From M_FinanceLeaseCreditor Where CompanyID ='" & gCompanyID & "'" & " AND ItemDescription = '" & SqlLiteral(sItemDescription) & "'" & " AND SubCategoryID ='" & SqlLiteral(sSubcat) & "'" & " AND FiscalYear ='" & SqlLiteral(sFiscalYear) & "'" & " AND CAST(FiscalMonth as int) ='" & SqlLiteral(sFiscalMonth) & "'"

        dsFinanceLeaseCreditor = gf_ExecuteDataset(sSql)
        If dsFinanceLeaseCreditor.Tables(0).Rows.Count > 0 Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Writes four zero-valued creditor rows for one item, sub category and month of the current
    ''' year. It uses the update procedure when a row for that month already exists and the insert
    ''' procedure otherwise. It repeats the lookup ValidateFinanceLeaseCreditor makes, so when
    ''' gf_SaveRecord calls it after that check found nothing, the insert branch is taken.
    ''' </summary>
    Private Function InsertFinanceLeaseCreditor(ByVal sSubCategory As String, ByVal sItemDescription As String, ByVal sFiscalMonth As String) As Boolean
        Dim prmCompanyID As SqlParameter
        Dim prmSettlement As SqlParameter
        Dim prmItemDescription As SqlParameter
        Dim prmSubCategoryID As SqlParameter
        Dim prmTypeOfPayment As SqlParameter
        Dim prmRepayment As SqlParameter


        Dim prmFiscalYear As SqlParameter
        Dim prmFiscalMonth As SqlParameter
        Dim prmDataType As SqlParameter
        Dim prmAddition As SqlParameter
        Dim prmHistoricalAdjustment As SqlParameter
        Dim sSql As String
        Dim iCnt As Integer
        Dim dsFinanceLeaseCreditor As DataSet

        Try
            prmCompanyID = New SqlParameter("@CompanyID", SqlDbType.NVarChar, 20)
            prmFiscalYear = New SqlParameter("@FiscalYear", SqlDbType.NVarChar, 20)
            prmFiscalMonth = New SqlParameter("@FiscalMonth", SqlDbType.NVarChar, 20)
            prmItemDescription = New SqlParameter("@ItemDescription", SqlDbType.NVarChar, 100)
            prmSubCategoryID = New SqlParameter("@SubCategoryID", SqlDbType.NVarChar, 20)
            prmDataType = New SqlParameter("@DataType", SqlDbType.NVarChar, 20)
            ' The payment kind is sent under the name @CodeType here, not @TypeOfPayment as in the
            ' repayment procedures.
            prmTypeOfPayment = New SqlParameter("@CodeType", SqlDbType.NVarChar, 20)
            prmHistoricalAdjustment = New SqlParameter("@HistoricalAdjustment", SqlDbType.NVarChar, 100)
            prmAddition = New SqlParameter("@Addition", SqlDbType.NVarChar, 100)
            prmRepayment = New SqlParameter("@Repayment", SqlDbType.NVarChar, 100)
            prmSettlement = New SqlParameter("@Settlement", SqlDbType.NVarChar, 100)

            dsFinanceLeaseCreditor = gf_ExecuteDataset("Select * From M_FinanceLeaseCreditor Where CompanyID ='" & gCompanyID & "'" & " AND ItemDescription = '" & SqlLiteral(sItemDescription) & "'" & " AND SubCategoryID ='" & SqlLiteral(sSubCategory) & "'" & " AND FiscalYear ='" & gCurrentYear & "'" & " AND CAST(FiscalMonth as int) ='" & SqlLiteral(sFiscalMonth) & "'")
            If dsFinanceLeaseCreditor.Tables(0).Rows.Count > 0 Then
                sSql = "Finproc_M_FinanceLeaseCreditorUpdate"
            Else
                sSql = "Finproc_M_FinanceLeaseCreditorInsert"
            End If

            prmCompanyID.Value = gCompanyID
            prmFiscalYear.Value = gCurrentYear
            prmFiscalMonth.Value = sFiscalMonth
            prmItemDescription.Value = sItemDescription
            prmSubCategoryID.Value = sSubCategory

            ' The four passes cover each pair of DataType and code type: (QUALIFYING,
            ' INTERESTSUSPEND), (NONQUALIFYING, INTERESTSUSPEND), (QUALIFYING, PRINCIPAL) and
            ' (NONQUALIFYING, PRINCIPAL). In each pass the historical adjustment, addition,
            ' repayment and settlement are all 0.
            For iCnt = 1 To 4
                Select Case iCnt
                    Case 1
                        prmDataType.Value = "QUALIFYING"
                        prmTypeOfPayment.Value = "INTERESTSUSPEND"
                        prmHistoricalAdjustment.Value = 0
                        prmAddition.Value = 0
                        prmRepayment.Value = 0
                        prmSettlement.Value = 0
                    Case 2
                        prmDataType.Value = "NONQUALIFYING"
                        prmTypeOfPayment.Value = "INTERESTSUSPEND"
                        prmHistoricalAdjustment.Value = 0
                        prmAddition.Value = 0
                        prmRepayment.Value = 0
                        prmSettlement.Value = 0
                    Case 3
                        prmDataType.Value = "QUALIFYING"
                        prmTypeOfPayment.Value = "PRINCIPAL"
                        prmHistoricalAdjustment.Value = 0
                        prmAddition.Value = 0
                        prmRepayment.Value = 0
                        prmSettlement.Value = 0
                    Case 4
                        prmDataType.Value = "NONQUALIFYING"
                        prmTypeOfPayment.Value = "PRINCIPAL"
                        prmHistoricalAdjustment.Value = 0
                        prmAddition.Value = 0
                        prmRepayment.Value = 0
                        prmSettlement.Value = 0
                End Select
                ' Each pass reuses the same parameter objects and changes only their values, so
                ' all four calls share company, year, month, item and sub category.
                gf_ExecuteStoredProcedure(CommandType.StoredProcedure, sSql, prmCompanyID, prmFiscalYear, prmFiscalMonth, prmItemDescription, prmSubCategoryID, prmDataType, prmTypeOfPayment, prmHistoricalAdjustment, prmAddition, prmRepayment, prmSettlement)
            Next

        Catch ex As Exception
            gclsError.gf_ErrorHandler(ex, True)
        End Try
    End Function

    ''' <summary>
    ''' Turns any value into SQL literal text by doubling single quotes, so Lessee's van becomes
    ''' Lessee''s van. Nothing becomes an empty string through Convert.ToString. The caller still
    ''' adds the surrounding quotes.
    ''' </summary>
    Private Function SqlLiteral(ByVal value As Object) As String
        Return Convert.ToString(value).Replace("'", "''")
    End Function

#End Region

End Class
