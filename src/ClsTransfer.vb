' Backs the M_Transfer form, which moves amounts between sub-categories and between the QUALIFYING
' and NONQUALIFYING types. gf_IntializeForm binds the lookup combos and the grid of saved
' transfers. gf_SaveRecord writes each transfer as four rows of M_QualifyingAndNon_Details under
' one TransferID, and gf_RetrieveRecord and gf_NewRetrieveRecord map those rows back onto the form
' by CodeType and DataType. gf_CheckTransID finds an existing TransferID for the form's key
' fields, and gf_Validate checks the amounts, including a threshold on the destination
' sub-category. The private balance routines share eight class-level fields: RetrieveQualiAndNonBF
' fills the brought-forward ones, and retrieveQualiAndNon then reads them to set the
' carried-forward ones.
Imports System.Data.SqlClient
Public Class clsTransfer
    Inherits clsData

    ''' <summary>
    ''' Running balances shared by the balance routines. RetrieveQualiAndNonBF and
    ''' InitializeQliaAndNon write the four BF fields. retrieveQualiAndNon computes the four CF
    ''' fields from them, so the BF fields must be filled first, which retrieveQualiAndNon does by
    ''' calling RetrieveQualiAndNonBF at its start.
    ''' </summary>
    Dim QualiACBalBF As Double
    Dim NonQualiACBalBF As Double
    Dim QualiDepBalBF As Double
    Dim NonQualiDepBalBF As Double
    Dim QualiDepBalCF As Double
    Dim NonQualiDepBalCF As Double
    Dim QualiACBalCF As Double
    Dim NonQualiACBalCF As Double

    ''' <summary>
    ''' The parameterless overrides from clsData have empty bodies and return their type's default,
    ''' False or Nothing. The form works through the Overloads versions below, which take the
    ''' M_Transfer instance.
    ''' </summary>
    Overrides Function gf_DeleteRecord() As Boolean

    End Function
    Overrides Function gf_IntializeForm() As Boolean

    End Function

    Overrides Function gf_RetrieveRecord() As DataSet

    End Function

    Overrides Function gf_SaveRecord() As Boolean

    End Function

    Overrides Function gf_Validate() As Boolean

    End Function
    ''' <summary>
    ''' Prepares the form: it signs the form in through gclsLogin, then fills every combo and the
    ''' grid from the database, scoped to gCompanyID and gCurrentYear. Each combo gets its own query
    ''' and DataTable, because two combos bound to one table would share a currency manager and
    ''' picking in one would move the other. Any failure goes to gclsError, and the remaining steps
    ''' are skipped.
    ''' </summary>
    Public Overloads Function gf_IntializeForm(ByRef inForm As M_Transfer) As Boolean
        Dim dsMyDataSet As DataSet

        Try
            gclsLogin.gf_Login(inForm, "M_Transfer", gGroupId)
            'Year---------------------------------------------------------------------------
            dsMyDataSet = gf_ExecuteDataset("Select FiscalYear From M_Year Where CompanyID ='" & SqlEscape(gCompanyID) & "'")

            ' DropDownList stops free typing, so the year can only be one of the rows returned for
            ' the company. SelectedValue then picks gCurrentYear if it is among them.
            inForm.cmbYear.DropDownStyle = ComboBoxStyle.DropDownList
            inForm.cmbYear.DataSource = dsMyDataSet.Tables(0)
            inForm.cmbYear.DisplayMember = dsMyDataSet.Tables(0).Columns(0).ToString()
            inForm.cmbYear.ValueMember = dsMyDataSet.Tables(0).Columns(0).ToString()
            inForm.cmbYear.SelectedValue = gCurrentYear
            dsMyDataSet.Dispose()

            'Period------------------------------------------------------------------------------------
            dsMyDataSet = gf_ExecuteDataset("Select FiscalMonth From M_Period Where CompanyID ='" & SqlEscape(gCompanyID) & "' AND FiscalYear ='" & SqlEscape(gCurrentYear) & "'Order by CAST(FiscalMonth AS int)")

            ' Periods are ordered numerically through CAST, so 2 comes before 10 rather than after
            ' it, as a text sort would place it.
            inForm.cmbPeriod.DropDownStyle = ComboBoxStyle.DropDownList
            inForm.cmbPeriod.DataSource = dsMyDataSet.Tables(0)
            inForm.cmbPeriod.DisplayMember = dsMyDataSet.Tables(0).Columns(0).ToString()
            inForm.cmbPeriod.ValueMember = dsMyDataSet.Tables(0).Columns(0).ToString()
            ' When gTransactionYearType is "YEAR", the user does not pick the period: the combo
            ' and its label are hidden, and the text is set to retrieveMaxPeriod(gCurrentYear).
            ' gf_SaveRecord reads cmbPeriod.SelectedValue, so that text must match one of the
            ' bound FiscalMonth rows to be saved.
            If gTransactionYearType = "YEAR" Then
                inForm.cmbPeriod.Visible = False
                inForm.lblPeriod.Visible = False
                inForm.cmbPeriod.Text = retrieveMaxPeriod(gCurrentYear)
            Else
                inForm.cmbPeriod.Visible = True
                inForm.lblPeriod.Visible = True
            End If
            dsMyDataSet.Dispose()

            'From Sub Category----------------------------------------------------------------
            dsMyDataSet = gf_ExecuteDataset("Select SubCategoryID, Description From M_SubCategory Where CompanyID ='" & SqlEscape(gCompanyID) & "' ORDER BY Description")

            ' The value is SubCategoryID and the display is Description. gf_SaveRecord,
            ' gf_NewRetrieveRecord and gf_CheckTransID all read SelectedValue, so they work with
            ' the ID.
            inForm.cmbFrSubCat.DropDownStyle = ComboBoxStyle.DropDownList
            inForm.cmbFrSubCat.DataSource = dsMyDataSet.Tables(0)
            inForm.cmbFrSubCat.DisplayMember = dsMyDataSet.Tables(0).Columns(1).ToString()
            inForm.cmbFrSubCat.ValueMember = dsMyDataSet.Tables(0).Columns(0).ToString()
            dsMyDataSet.Dispose()

            'To Sub Category----------------------------------------------------------------
            dsMyDataSet = gf_ExecuteDataset("Select SubCategoryID, Description From M_SubCategory Where CompanyID ='" & SqlEscape(gCompanyID) & "' ORDER BY Description")

            ' This runs the same query as the From list but gets a separate DataTable, so the From
            ' and To selections stay independent.
            inForm.cmbToSubCat.DropDownStyle = ComboBoxStyle.DropDownList
            inForm.cmbToSubCat.DataSource = dsMyDataSet.Tables(0)
            inForm.cmbToSubCat.DisplayMember = dsMyDataSet.Tables(0).Columns(1).ToString()
            inForm.cmbToSubCat.ValueMember = dsMyDataSet.Tables(0).Columns(0).ToString()
            dsMyDataSet.Dispose()

            'From Qualifying & Non Qualifying-----------------------------------------------
            dsMyDataSet = gf_ExecuteDataset("Select ParameterID, Description From M_SystemParameter Where  ParameterID IN ('QUALIFYING', 'NONQUALIFYING')")

            ' Six combos each take the two M_SystemParameter rows QUALIFYING and NONQUALIFYING
            ' from their own query. gf_SaveRecord stores the ParameterID value as FromType and
            ' ToType.
            inForm.cmbFromAtCost1.DropDownStyle = ComboBoxStyle.DropDownList
            inForm.cmbFromAtCost1.DataSource = dsMyDataSet.Tables(0)
            inForm.cmbFromAtCost1.DisplayMember = dsMyDataSet.Tables(0).Columns(1).ToString()
            inForm.cmbFromAtCost1.ValueMember = dsMyDataSet.Tables(0).Columns(0).ToString()
            dsMyDataSet.Dispose()

            'To Qualifying & Non Qualifying-----------------------------------------------
            dsMyDataSet = gf_ExecuteDataset("Select ParameterID, Description From M_SystemParameter Where  ParameterID IN ('QUALIFYING', 'NONQUALIFYING')")

            inForm.cmbToAtCost1.DropDownStyle = ComboBoxStyle.DropDownList
            inForm.cmbToAtCost1.DataSource = dsMyDataSet.Tables(0)
            inForm.cmbToAtCost1.DisplayMember = dsMyDataSet.Tables(0).Columns(1).ToString()
            inForm.cmbToAtCost1.ValueMember = dsMyDataSet.Tables(0).Columns(0).ToString()
            dsMyDataSet.Dispose()

            'From Qualifying & Non Qualifying-----------------------------------------------
            dsMyDataSet = gf_ExecuteDataset("Select ParameterID, Description From M_SystemParameter Where  ParameterID IN ('QUALIFYING', 'NONQUALIFYING')")

            inForm.cmbFromAtCost2.DropDownStyle = ComboBoxStyle.DropDownList
            inForm.cmbFromAtCost2.DataSource = dsMyDataSet.Tables(0)
            inForm.cmbFromAtCost2.DisplayMember = dsMyDataSet.Tables(0).Columns(1).ToString()
            inForm.cmbFromAtCost2.ValueMember = dsMyDataSet.Tables(0).Columns(0).ToString()
            dsMyDataSet.Dispose()

            'To Qualifying & Non Qualifying-----------------------------------------------
            dsMyDataSet = gf_ExecuteDataset("Select ParameterID, Description From M_SystemParameter Where  ParameterID IN ('QUALIFYING', 'NONQUALIFYING')")

            inForm.cmbToAtCost2.DropDownStyle = ComboBoxStyle.DropDownList
            inForm.cmbToAtCost2.DataSource = dsMyDataSet.Tables(0)
            inForm.cmbToAtCost2.DisplayMember = dsMyDataSet.Tables(0).Columns(1).ToString()
            inForm.cmbToAtCost2.ValueMember = dsMyDataSet.Tables(0).Columns(0).ToString()
            ' This is the only type combo given an explicit default: index 1, the second of the
            ' two returned rows.
            inForm.cmbToAtCost2.SelectedIndex = 1
            dsMyDataSet.Dispose()

            'From Qualifying & Non Qualifying-----------------------------------------------
            dsMyDataSet = gf_ExecuteDataset("Select ParameterID, Description From M_SystemParameter Where  ParameterID IN ('QUALIFYING', 'NONQUALIFYING')")

            inForm.cmbFromDepreciation1.DropDownStyle = ComboBoxStyle.DropDownList
            inForm.cmbFromDepreciation1.DataSource = dsMyDataSet.Tables(0)
            inForm.cmbFromDepreciation1.DisplayMember = dsMyDataSet.Tables(0).Columns(1).ToString()
            inForm.cmbFromDepreciation1.ValueMember = dsMyDataSet.Tables(0).Columns(0).ToString()
            dsMyDataSet.Dispose()

            'From Qualifying & Non Qualifying-----------------------------------------------
            dsMyDataSet = gf_ExecuteDataset("Select ParameterID, Description From M_SystemParameter Where  ParameterID IN ('QUALIFYING', 'NONQUALIFYING')")

            inForm.cmbFromDepreciation2.DropDownStyle = ComboBoxStyle.DropDownList
            inForm.cmbFromDepreciation2.DataSource = dsMyDataSet.Tables(0)
            inForm.cmbFromDepreciation2.DisplayMember = dsMyDataSet.Tables(0).Columns(1).ToString()
            inForm.cmbFromDepreciation2.ValueMember = dsMyDataSet.Tables(0).Columns(0).ToString()
            dsMyDataSet.Dispose()

            'To Qualifying & Non Qualifying-----------------------------------------------
            dsMyDataSet = gf_ExecuteDataset("Select ParameterID, Description From M_SystemParameter Where  ParameterID IN ('QUALIFYING', 'NONQUALIFYING')")

            inForm.cmbToDepreciation1.DropDownStyle = ComboBoxStyle.DropDownList
            inForm.cmbToDepreciation1.DataSource = dsMyDataSet.Tables(0)
            inForm.cmbToDepreciation1.DisplayMember = dsMyDataSet.Tables(0).Columns(1).ToString()
            inForm.cmbToDepreciation1.ValueMember = dsMyDataSet.Tables(0).Columns(0).ToString()
            dsMyDataSet.Dispose()

            'To Qualifying & Non Qualifying-----------------------------------------------
            dsMyDataSet = gf_ExecuteDataset("Select ParameterID, Description From M_SystemParameter Where  ParameterID IN ('QUALIFYING', 'NONQUALIFYING')")

            inForm.cmbToDepreciation2.DropDownStyle = ComboBoxStyle.DropDownList
            inForm.cmbToDepreciation2.DataSource = dsMyDataSet.Tables(0)
            inForm.cmbToDepreciation2.DisplayMember = dsMyDataSet.Tables(0).Columns(1).ToString()
            inForm.cmbToDepreciation2.ValueMember = dsMyDataSet.Tables(0).Columns(0).ToString()
            dsMyDataSet.Dispose()

            'DataGrid Loading-----------------------------------------------
            dsMyDataSet = gf_ExecuteDataset("Select TransferID, FiscalYear,FiscalMonth, Description From M_QualifyingAndNon_Details Where CompanyID = '" & SqlEscape(gCompanyID) & "' AND FiscalMonth <> '99' AND FiscalYear='" & SqlEscape(gCurrentYear) & "' Group By TransferID, FiscalYear,FiscalMonth, Description ORDER BY CAST(FiscalMonth as int) ")

            ' The grid query groups by TransferID, year, month and Description, so the four rows
            ' gf_SaveRecord writes per transfer show as one grid line. Rows with FiscalMonth '99'
            ' are left out.
            inForm.dgTransfer.DataSource = dsMyDataSet.Tables(0)
            inForm.dgTransfer.Refresh()

            inForm.txtRemarks.Enabled = True

            ' These lookups use the column names from the SELECT above. Renaming one there makes
            ' Columns(...) return Nothing, and the property access then throws.
            inForm.dgTransfer.Columns("FiscalYear").HeaderText = "Year"
            inForm.dgTransfer.Columns("FiscalMonth").HeaderText = "Period"
            inForm.dgTransfer.Columns("Description").HeaderText = "Remarks"
            ' TransferID is hidden but still bound, so each grid row still carries its ID.
            inForm.dgTransfer.Columns("TransferID").Visible = False

            mdiMain.ErrorProvider.Clear()

        Catch ex As Exception
            gclsError.gf_ErrorHandler(ex, True)
        End Try

    End Function
    ''' <summary>
    ''' Deletes a transfer through the stored procedure, passing company, TransferID and current
    ''' year as typed parameters rather than joining them into SQL text. Errors go to gclsError.
    ''' </summary>
    Public Overloads Function gf_DeleteRecord(ByRef sTransferID As String)
        Dim CompanyID, TransferID, FiscalYear As SqlParameter
        Dim SQL As String

        Try
            CompanyID = New SqlParameter("@CompanyID", SqlDbType.NVarChar, 20)
            TransferID = New SqlParameter("@TransferID", SqlDbType.NVarChar, 20)
            FiscalYear = New SqlParameter("@FiscalYear", SqlDbType.NVarChar, 20)
            SQL = "Finproc_M_QualifyingAndNon_DetailsDelete"

            CompanyID.Value = gCompanyID
            TransferID.Value = sTransferID
            FiscalYear.Value = gCurrentYear

            gf_ExecuteStoredProcedure(CommandType.StoredProcedure, SQL, CompanyID, TransferID, FiscalYear)

        Catch ex As Exception
            gclsError.gf_ErrorHandler(ex, True)
        End Try

    End Function

    ''' <summary>
    ''' Writes the form as four rows, one per CodeType/DataType pair: CSR with QUALIFYING and
    ''' NONQUALIFYING from the at-cost fields, then AP with the same two from the depreciation
    ''' fields. An empty sTransferID selects the insert procedure, with an output parameter for the
    ''' new ID; otherwise the update procedure runs against that ID. The header parameters are set
    ''' once and reused by all four calls, and only DataType, CodeType, FromType, ToType and Amount
    ''' change inside the loop.
    ''' </summary>
    Public Overloads Function gf_SaveRecord(ByRef inForm As M_Transfer, ByRef sTransferID As String) As Boolean
        Dim CompanyID, TransferID, CodeType, FiscalYear, FiscalMonth, SubCategoryID, FromSubCategoryID, ToSubCategoryID, DataType, FromType, ToType, Description, Amount, TransferIDRet As SqlParameter
        Dim iCount As Integer
        Dim SQL As String

        Try
            ' Parameter sizes cap what is sent: FiscalMonth at 2 characters, Description at 100
            ' and the IDs at 20. Amount is sent as Float.
            CompanyID = New SqlParameter("@CompanyID", SqlDbType.NVarChar, 20)
            TransferID = New SqlParameter("@TransferID", SqlDbType.NVarChar, 20)
            FiscalYear = New SqlParameter("@FiscalYear", SqlDbType.NVarChar, 20)
            FiscalMonth = New SqlParameter("@FiscalMonth", SqlDbType.NVarChar, 2)
            Description = New SqlParameter("@Description", SqlDbType.NVarChar, 100)
            CodeType = New SqlParameter("@CodeType", SqlDbType.NVarChar, 20)
            DataType = New SqlParameter("@DataType", SqlDbType.NVarChar, 20)
            Amount = New SqlParameter("@Amount", SqlDbType.Float)
            FromSubCategoryID = New SqlParameter("@FromSubCategoryID", SqlDbType.NVarChar, 20)
            ToSubCategoryID = New SqlParameter("@ToSubCategoryID", SqlDbType.NVarChar, 20)
            FromType = New SqlParameter("@FromType", SqlDbType.NVarChar, 20)
            ToType = New SqlParameter("@ToType", SqlDbType.NVarChar, 20)
            TransferIDRet = New SqlParameter("@TransferIDRet", SqlDbType.NVarChar, 20)

            ' Only the insert path marks TransferIDRet as Output. On update it stays an unset
            ' input and is not passed; see the IIf in the call below.
            If sTransferID = "" Then
                SQL = "Finproc_M_QualifyingAndNon_DetailsInsert"
                TransferIDRet.Direction = ParameterDirection.Output
                ' The first insert goes in with an empty TransferID, and the procedure returns the
                ' ID it assigns through TransferIDRet.
                TransferID.Value = ""
            Else
                SQL = "Finproc_M_QualifyingAndNon_DetailsUpdate"
                TransferID.Value = sTransferID
            End If

            CompanyID.Value = gCompanyID
            Description.Value = inForm.txtRemarks.Text
            FiscalYear.Value = gCurrentYear
            FiscalMonth.Value = inForm.cmbPeriod.SelectedValue
            FromSubCategoryID.Value = inForm.cmbFrSubCat.SelectedValue
            ' The sub-category IDs come from SelectedValue, which is the SubCategoryID column
            ' bound in gf_IntializeForm.
            ToSubCategoryID.Value = inForm.cmbToSubCat.SelectedValue

            For iCount = 1 To 4
                ' After the first insert the output parameter holds the new ID, and from the
                ' second pass on it is copied into TransferID so that all four rows share it.
                ' Before then the value is Nothing, which VB compares as equal to "", so the first
                ' pass keeps the empty ID. On update TransferIDRet is never filled, and
                ' sTransferID stays in use for all four calls.
                If TransferIDRet.Value <> "" Then
                    TransferID.Value = TransferIDRet.Value
                End If
                Select Case iCount
                    Case 1
                        DataType.Value = "QUALIFYING"
                        CodeType.Value = "CSR"
                        FromType.Value = inForm.cmbFromAtCost1.SelectedValue
                        ToType.Value = inForm.cmbToAtCost1.SelectedValue
                        Amount.Value = IsDBNumberNull(inForm.txtAmountAtCost1.Text)
                    Case 2
                        DataType.Value = "NONQUALIFYING"
                        CodeType.Value = "CSR"
                        FromType.Value = inForm.cmbFromAtCost2.SelectedValue
                        ToType.Value = inForm.cmbToAtCost2.SelectedValue
                        Amount.Value = IsDBNumberNull(inForm.txtAmountAtCost2.Text)
                    Case 3
                        DataType.Value = "QUALIFYING"
                        CodeType.Value = "AP"
                        FromType.Value = inForm.cmbFromDepreciation1.SelectedValue
                        ToType.Value = inForm.cmbToDepreciation1.SelectedValue
                        Amount.Value = IsDBNumberNull(inForm.txtAmountDepreciation1.Text)
                    Case 4
                        DataType.Value = "NONQUALIFYING"
                        CodeType.Value = "AP"
                        FromType.Value = inForm.cmbFromDepreciation2.SelectedValue
                        ToType.Value = inForm.cmbToDepreciation2.SelectedValue
                        Amount.Value = IsDBNumberNull(inForm.txtAmountDepreciation2.Text)
                End Select
                ' IIf evaluates both branches, which does no harm here because both are plain
                ' values. It passes TransferIDRet only when inserting, so the update procedure
                ' receives no output parameter.
                gf_ExecuteStoredProcedure(CommandType.StoredProcedure, SQL, CompanyID, Description, FiscalYear, FiscalMonth, DataType, CodeType, FromSubCategoryID, ToSubCategoryID, Amount, FromType, ToType, TransferID, IIf(sTransferID = "", TransferIDRet, Nothing))
            Next


        Catch ex As Exception
            gclsError.gf_ErrorHandler(ex, True)
        End Try

    End Function

    ''' <summary>
    ''' Loads one saved transfer by TransferID for the current company and year. Header fields come
    ''' from the first row, since gf_SaveRecord gives all rows of a transfer the same ones. Each row
    ''' then fills one group of controls: any CodeType other than CSR goes to the depreciation
    ''' fields, and any DataType other than QUALIFYING goes to the second set, so a row with AP and
    ''' NONQUALIFYING fills the Depreciation2 controls. With no rows the form is left unchanged.
    ''' </summary>
    Public Overloads Function gf_RetrieveRecord(ByRef inForm As M_Transfer, ByRef sTransferID As String) As Boolean
        Dim dsMyDataSet As DataSet
        Dim SQL As String
        Dim iCount As Integer

        Try
            SQL = "SELECT * FROM M_QualifyingAndNon_Details WHERE TransferID= '" & SqlEscape(sTransferID) & "' AND CompanyID = '" & SqlEscape(gCompanyID) & "' AND FiscalYear = '" & SqlEscape(gCurrentYear) & "'"
            dsMyDataSet = gf_ExecuteDataset(SQL)

            With dsMyDataSet.Tables(0)
                If .Rows.Count > 0 Then
                    inForm.cmbYear.SelectedValue = .Rows(0).Item("FiscalYear")
                    inForm.cmbPeriod.SelectedValue = .Rows(0).Item("FiscalMonth")
                    inForm.txtRemarks.Text = .Rows(0).Item("Description")
                    inForm.cmbFrSubCat.SelectedValue = .Rows(0).Item("FromSubCategoryID")
                    inForm.cmbToSubCat.SelectedValue = .Rows(0).Item("ToSubCategoryID")

                    ' If two rows map to the same group, the later row's values overwrite the
                    ' earlier ones.
                    For iCount = 0 To .Rows.Count - 1
                        If .Rows(iCount).Item("CodeType") = "CSR" Then
                            If .Rows(iCount).Item("DataType") = "QUALIFYING" Then
                                inForm.cmbFromAtCost1.Text = .Rows(iCount).Item("FromType")
                                inForm.cmbToAtCost1.Text = .Rows(iCount).Item("ToType")
                                inForm.txtAmountAtCost1.Text = .Rows(iCount).Item("Amount")
                            Else
                                inForm.cmbFromAtCost2.Text = .Rows(iCount).Item("FromType")
                                inForm.cmbToAtCost2.Text = .Rows(iCount).Item("ToType")
                                inForm.txtAmountAtCost2.Text = .Rows(iCount).Item("Amount")
                            End If
                        Else
                            If .Rows(iCount).Item("DataType") = "QUALIFYING" Then
                                inForm.cmbFromDepreciation1.Text = .Rows(iCount).Item("FromType")
                                inForm.cmbToDepreciation1.Text = .Rows(iCount).Item("ToType")
                                inForm.txtAmountDepreciation1.Text = .Rows(iCount).Item("Amount")
                            Else
                                inForm.cmbFromDepreciation2.Text = .Rows(iCount).Item("FromType")
                                inForm.cmbToDepreciation2.Text = .Rows(iCount).Item("ToType")
                                inForm.txtAmountDepreciation2.Text = .Rows(iCount).Item("Amount")
                            End If
                        End If
                    Next iCount
                End If
            End With

        Catch ex As Exception
            gclsError.gf_ErrorHandler(ex, True)
        End Try

    End Function

    ''' <summary>
    ''' Looks up a transfer by what is on the form rather than by ID: From and To sub-category,
    ''' period, remarks, company and year, the same key gf_CheckTransID uses. On a match it fills
    ''' the form exactly as gf_RetrieveRecord does. With no match it sets all twelve type and amount
    ''' controls to 0 and leaves the header fields as the user set them.
    ''' </summary>
    Public Function gf_NewRetrieveRecord(ByRef inForm As M_Transfer) As Boolean
        Dim dsMyDataSet As DataSet
        Dim SQL As String
        Dim iCount As Integer

        Try
            ' FiscalMonth is cast to int and compared with a quoted literal, which SQL Server
            ' converts to int, so a stored "03" matches a selected period of "3" or "03". Remarks
            ' must match exactly, with their quotes doubled.
            SQL = "SELECT * FROM M_QualifyingAndNon_Details WHERE FromSubCategoryID= '" & SqlEscape(inForm.cmbFrSubCat.SelectedValue) & "'" & "AND ToSubCategoryID='" & SqlEscape(inForm.cmbToSubCat.SelectedValue) & "'" & "AND CompanyID = '" & SqlEscape(gCompanyID) & "' AND FiscalYear = '" & SqlEscape(gCurrentYear) & "' AND CAST(FiscalMonth as int)= '" & SqlEscape(inForm.cmbPeriod.SelectedValue) & "' AND Description='" & Replace(inForm.txtRemarks.Text, "'", "''") & "'"

            dsMyDataSet = gf_ExecuteDataset(SQL)

            With dsMyDataSet.Tables(0)
                If .Rows.Count > 0 Then
                    inForm.cmbYear.SelectedValue = .Rows(0).Item("FiscalYear")
                    inForm.cmbPeriod.SelectedValue = .Rows(0).Item("FiscalMonth")
                    inForm.txtRemarks.Text = .Rows(0).Item("Description")
                    inForm.cmbFrSubCat.SelectedValue = .Rows(0).Item("FromSubCategoryID")
                    inForm.cmbToSubCat.SelectedValue = .Rows(0).Item("ToSubCategoryID")

                    For iCount = 0 To .Rows.Count - 1
                        If .Rows(iCount).Item("CodeType") = "CSR" Then
                            If .Rows(iCount).Item("DataType") = "QUALIFYING" Then
                                inForm.cmbFromAtCost1.Text = .Rows(iCount).Item("FromType")
                                inForm.cmbToAtCost1.Text = .Rows(iCount).Item("ToType")
                                inForm.txtAmountAtCost1.Text = .Rows(iCount).Item("Amount")
                            Else
                                inForm.cmbFromAtCost2.Text = .Rows(iCount).Item("FromType")
                                inForm.cmbToAtCost2.Text = .Rows(iCount).Item("ToType")
                                inForm.txtAmountAtCost2.Text = .Rows(iCount).Item("Amount")
                            End If
                        Else
                            If .Rows(iCount).Item("DataType") = "QUALIFYING" Then
                                inForm.cmbFromDepreciation1.Text = .Rows(iCount).Item("FromType")
                                inForm.cmbToDepreciation1.Text = .Rows(iCount).Item("ToType")
                                inForm.txtAmountDepreciation1.Text = .Rows(iCount).Item("Amount")
                            Else
                                inForm.cmbFromDepreciation2.Text = .Rows(iCount).Item("FromType")
                                inForm.cmbToDepreciation2.Text = .Rows(iCount).Item("ToType")
                                inForm.txtAmountDepreciation2.Text = .Rows(iCount).Item("Amount")
                            End If
                        End If
                    Next iCount

                Else
                    ' No saved transfer matches the key, so each control is given the text "0",
                    ' the Integer being converted to a string on assignment.
                    inForm.cmbFromAtCost1.Text = 0
                    inForm.cmbToAtCost1.Text = 0
                    inForm.txtAmountAtCost1.Text = 0
                    inForm.cmbFromAtCost2.Text = 0
                    inForm.cmbToAtCost2.Text = 0
                    inForm.txtAmountAtCost2.Text = 0
                    inForm.cmbFromDepreciation1.Text = 0
                    inForm.cmbToDepreciation1.Text = 0
                    inForm.txtAmountDepreciation1.Text = 0
                    inForm.cmbFromDepreciation2.Text = 0
                    inForm.cmbToDepreciation2.Text = 0
                    inForm.txtAmountDepreciation2.Text = 0
                End If
            End With

        Catch ex As Exception
            gclsError.gf_ErrorHandler(ex, True)
        End Try

    End Function

    ''' <summary>
    ''' Returns True only if every check passes. Each failing check sets its own ErrorProvider
    ''' message and every check runs, so several controls can be flagged at once.
    ''' </summary>
    Public Overloads Function gf_Validate(ByRef inForm As M_Transfer) As Boolean
        Dim bValidate, bSubCatgoryExists As Boolean
        Dim dtThresholdAmt As Object
        Dim dtQualifyingBal As Double
        Dim objCSR As clsBalancingAllowanceCharges

        Try
            bValidate = True
            ' Clearing first removes marks from an earlier run, so only the current failures stay
            ' shown.
            mdiMain.ErrorProvider.Clear()
            objCSR = New clsBalancingAllowanceCharges()
            ' dtQualifyingBal is passed to retrieveCFQualiAndNon for the To sub-category and
            ' chosen period, and is then used as the balance in the threshold check.
            objCSR.retrieveCFQualiAndNon(inForm.cmbToSubCat.SelectedValue, inForm.cmbPeriod.SelectedValue, dtQualifyingBal, False, True)

            ' The second argument receives the sub-category's RestrictCarryForward bit, so the
            ' threshold check runs only when that bit is set. If no M_SubCategory row matches, the
            ' flag keeps its default False and the check is skipped.
            RetrieveSubCategoryThreshold(inForm.cmbToSubCat.SelectedValue, bSubCatgoryExists, dtThresholdAmt)

            If bSubCatgoryExists Then
                ' Only the second at-cost line is tested against the threshold, and only when its
                ' To type is QUALIFYING.
                If inForm.cmbToAtCost2.SelectedValue = "QUALIFYING" Then
                    ' The comparison is strictly greater than. Balance 8,000 + amount 3,000 =
                    ' 11,000 against a threshold of 10,000 fails, but exactly 10,000 passes. If
                    ' any check raises an error, the method returns False.
                    If dtQualifyingBal + IsDBNumberNull(inForm.txtAmountAtCost2.Text) > dtThresholdAmt Then
                        mdiMain.ErrorProvider.SetError(inForm.txtAmountAtCost2, resourcesError.GetString("RestrictTransferToThreshold"))
                        bValidate = False
                    End If
                End If
            End If
            ' Each amount is checked on its own: a value of -1 in any box sets NegValueValidation
            ' on that box, while 0 passes.
            If IsDBNumberNull(inForm.txtAmountAtCost1.Text) < 0 Then
                mdiMain.ErrorProvider.SetError(inForm.txtAmountAtCost1, resourcesError.GetString("NegValueValidation"))
                bValidate = False
            End If
            If IsDBNumberNull(inForm.txtAmountAtCost2.Text) < 0 Then
                mdiMain.ErrorProvider.SetError(inForm.txtAmountAtCost2, resourcesError.GetString("NegValueValidation"))
                bValidate = False
            End If
            If IsDBNumberNull(inForm.txtAmountDepreciation1.Text) < 0 Then
                mdiMain.ErrorProvider.SetError(inForm.txtAmountDepreciation1, resourcesError.GetString("NegValueValidation"))
                bValidate = False
            End If
            If IsDBNumberNull(inForm.txtAmountDepreciation2.Text) < 0 Then
                mdiMain.ErrorProvider.SetError(inForm.txtAmountDepreciation2, resourcesError.GetString("NegValueValidation"))
                bValidate = False
            End If

        Catch ex As Exception
            gclsError.gf_ErrorHandler(ex, False)
            bValidate = False
        End Try

        gf_Validate = bValidate

    End Function
    ''' <summary>
    ''' Computes the four carried-forward balances for one sub-category and period into the CF
    ''' fields. It first fills the BF fields through RetrieveQualiAndNonBF, then reads the period's
    ''' row from Select_QualifyingandNon and the year's transfer-in totals, and adds them to the BF
    ''' values. Any exception goes to gclsError and leaves the CF fields as they were, including one
    ''' from RetrieveQualiAndNonBF, which has no handler of its own.
    ''' </summary>
    Private Sub retrieveQualiAndNon(ByRef sSubCategory As String, ByRef sFiscalMonth As String)
        Dim dsMyDataSet As DataSet
        Dim sSQL As String
        Dim dQualiAddition As Double
        Dim dQualiDisposal As Double
        Dim dQualiAdj As Double
        Dim dNonQualiAddition As Double
        Dim dNonQualiDisposal As Double
        Dim dNonQualiAdj As Double
        Dim dQualiTrfInBalBF, dNonQualiTrfInBalBF As Double
        Dim dQualiTrfOutBalBF, dNonQualiTrfOutBalBF As Double
        Dim dQualiAPAdd, dNonQualiAPAdd As Double
        Dim dQualiAPAddBF, dNonQualiAPAddBF As Double
        Dim dQualiTrfInCurr, dNonQualiTrfInCurr As Double
        Dim iCount As Integer

        Try
            RetrieveQualiAndNonBF(sSubCategory, sFiscalMonth)

            'Retrieve current years transaction
            sSQL = "select * FROM Select_QualifyingandNon WHERE CompanyID ='" & SqlEscape(gCompanyID) & "' AND FiscalYear ='" & SqlEscape(gCurrentYear) & "' AND SubCategoryID ='" & SqlEscape(sSubCategory) & "' AND CAST(FiscalMonth AS int) ='" & SqlEscape(sFiscalMonth) & "' AND CompanyID='" & SqlEscape(gCompanyID) & "'"

            ' Rows are split by CodeType: AP rows feed the depreciation locals and all other rows
            ' feed the at-cost locals, each then split by DataType. If several rows share a pair,
            ' the last one read wins.
            dsMyDataSet = gf_ExecuteDataset(sSQL)

            If dsMyDataSet.Tables(0).Rows.Count > 0 Then
                With dsMyDataSet.Tables(0)
                    For iCount = 0 To .Rows.Count - 1
                        If .Rows(iCount).Item("CodeType") = "AP" Then
                            'Depreciation Value
                            If .Rows(iCount).Item("DataType") = "QUALIFYING" Then
                                dQualiAdj = .Rows(iCount).Item("HistoricalAdjustment")
                                dQualiAddition = .Rows(iCount).Item("Addition")
                                dQualiDisposal = .Rows(iCount).Item("Disposal")
                            Else
                                dNonQualiAdj = .Rows(iCount).Item("HistoricalAdjustment")
                                dNonQualiAddition = .Rows(iCount).Item("Addition")
                                dNonQualiDisposal = .Rows(iCount).Item("Disposal")
                            End If
                        Else
                            'At Cost Value
                            If .Rows(iCount).Item("DataType") = "QUALIFYING" Then
                                dQualiTrfInBalBF = .Rows(iCount).Item("HistoricalAdjustment")
                                dQualiAPAdd = .Rows(iCount).Item("Addition")
                                dQualiTrfOutBalBF = .Rows(iCount).Item("Disposal")
                            Else
                                dNonQualiTrfInBalBF = .Rows(iCount).Item("HistoricalAdjustment")
                                dNonQualiAPAdd = .Rows(iCount).Item("Addition")
                                dNonQualiTrfOutBalBF = .Rows(iCount).Item("Disposal")
                            End If
                        End If
                    Next iCount
                End With
            Else
                ' With no row for the period every local is set to 0. Double locals already start
                ' at 0, so this branch only makes that explicit.
                dQualiTrfInBalBF = 0
                dQualiAPAdd = 0
                dQualiTrfOutBalBF = 0
                dNonQualiTrfInBalBF = 0
                dNonQualiAPAdd = 0
                dNonQualiTrfOutBalBF = 0
                dQualiAdj = 0
                dQualiAddition = 0
                dQualiDisposal = 0
                dNonQualiAdj = 0
                dNonQualiAddition = 0
                dNonQualiDisposal = 0
            End If

            'Value of Transfer-In (Qualifying/Non-Qualifying) during current year
            sSQL = "SELECT DataType, CodeType, Isnull(Sum(Amount)*1,0) As TrfBF " & _
                   " FROM M_QualifyingAndNon_Details " & _
                   "  WHERE (FiscalYear='" & SqlEscape(gCurrentYear) & "' AND CAST(FiscalMonth AS int) <>'99') AND ToSubCategoryID='" & SqlEscape(sSubCategory) & "' AND CompanyID='" & SqlEscape(gCompanyID) & "' " & _
                   " GROUP BY CodeType, DataType"
            ' This query sums Amount over the current year, except month 99, for rows whose
            ' ToSubCategoryID is this sub-category, grouped by CodeType and DataType. ISNULL turns
            ' an empty sum into 0, and a group that is missing leaves its local at 0.
            dsMyDataSet = gf_ExecuteDataset(sSQL)
            With dsMyDataSet.Tables(0)
                For iCount = 0 To .Rows.Count - 1
                    If .Rows(iCount).Item("CodeType") = "AP" Then
                        'Depreciation - Transfer-In
                        If .Rows(iCount).Item("DataType") = "QUALIFYING" Then
                            dQualiAPAddBF = .Rows(iCount).Item("TrfBF")
                        Else
                            dNonQualiAPAddBF = .Rows(iCount).Item("TrfBF")
                        End If
                    Else
                        'At Cost(CSR) Value
                        If .Rows(iCount).Item("DataType") = "QUALIFYING" Then
                            dQualiTrfInCurr = .Rows(iCount).Item("TrfBF")
                        Else
                            dNonQualiTrfInCurr = .Rows(iCount).Item("TrfBF")
                        End If
                    End If
                Next iCount
            End With

            ' Each CF balance is its BF value plus the period's adjustment and addition, minus its
            ' disposal, plus a transfer-in total. The transfers-in are crossed: the qualifying
            ' balance takes the NONQUALIFYING transfer total, and the non-qualifying balance takes
            ' the QUALIFYING one. For example, BF 1,000, adjustment 0, addition 200, disposal 50
            ' and NONQUALIFYING AP transfers-in of 300 give 1,000 + 0 + 200 - 50 + 300 = 1,450.
            QualiDepBalCF = QualiDepBalBF + dQualiAdj + dQualiAddition - dQualiDisposal + dNonQualiAPAddBF

            NonQualiDepBalCF = NonQualiDepBalBF + dNonQualiAdj + dNonQualiAddition - dNonQualiDisposal + dQualiAPAddBF

            ' The at-cost balances follow the same pattern with the CSR values. The locals named
            ' TrfInBalBF, APAdd and TrfOutBalBF hold HistoricalAdjustment, Addition and Disposal
            ' respectively.
            QualiACBalCF = QualiACBalBF + dQualiTrfInBalBF + dQualiAPAdd - dQualiTrfOutBalBF + dNonQualiTrfInCurr

            NonQualiACBalCF = NonQualiACBalBF + dNonQualiTrfInBalBF + dNonQualiAPAdd - dNonQualiTrfOutBalBF + dQualiTrfInCurr

            dsMyDataSet = Nothing

        Catch ex As Exception
            gclsError.gf_ErrorHandler(ex, True)
        End Try

    End Sub
    ''' <summary>
    ''' Sets the four BF fields for a sub-category from three sources, each grouped by CodeType and
    ''' DataType. They are last year's FiscalMonth 99 transfer rows, last year's FiscalMonth 99
    ''' totals from Select_QualifyingandNon, and this year's totals for months before sFiscalMonth.
    ''' The method has no Try block, so errors reach the caller's handler. Locals start at 0, so a
    ''' group missing from every query contributes nothing.
    ''' </summary>
    Private Sub RetrieveQualiAndNonBF(ByRef sSubCategory As String, ByRef sFiscalMonth As String)
        Dim dsMyDataSet As DataSet
        Dim dQualiTrfOutPrvBF, dQualiTrfOutBalBF As Double
        Dim dNonQualiTrfOutPrvBF, dNonQualiTrfOutBalBF As Double
        Dim dNonQualiTrfOutCurrBalBF, dQualiTrfOutCurrBalBF As Double

        Dim dNonQualiDepTrfOutBalBF, dQualiDepTrfOutBalBF As Double
        Dim dNonQualiDepTrfOutPrvBF, dQualiDepTrfOutPrvBF As Double
        Dim dNonQualiDepTrfOutCurrBalBF, dQualiDepTrfOutCurrBalBF As Double

        Dim sSQL As String
        Dim sPreviousYear As String
        Dim iCount As Integer

        ' retrievePreviousFinancialYear supplies the previous year, which scopes the first three
        ' queries.
        sPreviousYear = retrievePreviousFinancialYear()

        sSQL = "SELECT DataType, CodeType, Isnull(Sum(Amount)*-1,0) As TrfBF " & _
                " FROM M_QualifyingAndNon_Details " & _
                "  WHERE (FiscalYear='" & SqlEscape(sPreviousYear) & "' AND CAST(FiscalMonth AS int) ='99') AND FromSubCategoryID='" & SqlEscape(sSubCategory) & "' AND CompanyID='" & SqlEscape(gCompanyID) & "' " & _
                " GROUP BY CodeType, DataType"
        ' Transfer rows where this sub-category is the source are summed and negated by the *-1,
        ' so a stored total of 400 arrives as -400.
        dsMyDataSet = gf_ExecuteDataset(sSQL)
        With dsMyDataSet.Tables(0)
            For iCount = 0 To .Rows.Count - 1
                If .Rows(iCount).Item("CodeType") = "AP" Then
                    'Depreciation - Transfer-In
                    If .Rows(iCount).Item("DataType") = "QUALIFYING" Then
                        dQualiDepTrfOutBalBF = .Rows(iCount).Item("TrfBF")
                    Else
                        dNonQualiDepTrfOutBalBF = .Rows(iCount).Item("TrfBF")
                    End If
                Else
                    'At Cost(CSR) Value
                    If .Rows(iCount).Item("DataType") = "QUALIFYING" Then
                        dQualiTrfOutBalBF = .Rows(iCount).Item("TrfBF")
                    Else
                        dNonQualiTrfOutBalBF = .Rows(iCount).Item("TrfBF")
                    End If
                End If
            Next iCount
        End With

        'Retrieve Transfer-Out TO ANOTHER SUBCATEGORY-BF 
        sSQL = "SELECT DataType, CodeType, Isnull(Sum(Amount)*-1,0) As TrfBF " & _
                " FROM M_QualifyingAndNon_Details " & _
                "  WHERE (FiscalYear='" & SqlEscape(sPreviousYear) & "' AND CAST(FiscalMonth AS int) ='99') AND ToSubCategoryID='" & SqlEscape(sSubCategory) & "' AND CompanyID='" & SqlEscape(gCompanyID) & "' " & _
                " GROUP BY CodeType, DataType"
        ' The second query adds into the same variables as the first, so for a matching CodeType
        ' and DataType both values are kept.
        dsMyDataSet.Dispose()
        ' The destination-side query is negated the same way. With -400 from the first query and a
        ' To-side total of 100, the field ends at -500.
        dsMyDataSet = gf_ExecuteDataset(sSQL)
        With dsMyDataSet.Tables(0)
            For iCount = 0 To .Rows.Count - 1
                If .Rows(iCount).Item("CodeType") = "AP" Then
                    'Depreciation - Transfer-In
                    If .Rows(iCount).Item("DataType") = "QUALIFYING" Then
                        dQualiDepTrfOutBalBF += .Rows(iCount).Item("TrfBF")
                    Else
                        dNonQualiDepTrfOutBalBF += .Rows(iCount).Item("TrfBF")
                    End If
                Else
                    'At Cost(CSR) Value
                    If .Rows(iCount).Item("DataType") = "QUALIFYING" Then
                        dQualiTrfOutBalBF += .Rows(iCount).Item("TrfBF")
                    Else
                        dNonQualiTrfOutBalBF += .Rows(iCount).Item("TrfBF")
                    End If
                End If
            Next iCount
        End With

        'Retrieve the LAST YEAR total Qualifying & Non Qualifying
        sSQL = "SELECT DataType, CodeType, ISNULL(SUM(Addition),0) + ISNULL(SUM(Disposal),0) + ISNULL(SUM(HistoricalAdjustment),0) As PrvBF" & _
                " FROM Select_QualifyingandNon WHERE (FiscalYear='" & SqlEscape(sPreviousYear) & "' AND CAST(FiscalMonth AS int) ='99') AND SubCategoryID='" & SqlEscape(sSubCategory) & "' AND CompanyID='" & SqlEscape(gCompanyID) & "' " & _
                " GROUP BY CodeType, DataType"

        ' In the query above, ISNULL wraps each SUM, so a NULL SUM counts as 0; for example,
        ' additions of 500 with all-NULL disposals give 500.
        dsMyDataSet.Dispose()
        ' These previous-year totals fill the PrvBF locals. Each group is the view's Addition +
        ' Disposal + HistoricalAdjustment sums, with no sign change applied here.
        dsMyDataSet = gf_ExecuteDataset(sSQL)

        With dsMyDataSet.Tables(0)
            For iCount = 0 To .Rows.Count - 1
                If .Rows(iCount).Item("CodeType") = "AP" Then
                    'Previous Year qualifying/Non-Qualifying = Historical (BF) + Addition + Disposals
                    If .Rows(iCount).Item("DataType") = "QUALIFYING" Then
                        dQualiDepTrfOutPrvBF = .Rows(iCount).Item("PrvBF")
                    Else
                        dNonQualiDepTrfOutPrvBF = .Rows(iCount).Item("PrvBF")
                    End If
                Else
                    'Previous Year qualifying/Non-Qualifying = Historical (BF) + Addition + Disposals
                    If .Rows(iCount).Item("DataType") = "QUALIFYING" Then
                        dQualiTrfOutPrvBF = .Rows(iCount).Item("PrvBF")
                    Else
                        dNonQualiTrfOutPrvBF = .Rows(iCount).Item("PrvBF")
                    End If
                End If
            Next iCount
        End With

        ' The month filter casts to int, so for sFiscalMonth "4" only months 1 to 3 are included.
        ' A text comparison would also take "10" to "12", since "10" sorts before "4".
        sSQL = "SELECT DataType, CodeType, ISNULL(SUM(Addition),0) + ISNULL(SUM(Disposal),0) + ISNULL(SUM(HistoricalAdjustment),0) As PrvBF" & _
                " FROM Select_QualifyingandNon WHERE (FiscalYear='" & SqlEscape(gCurrentYear) & "' AND CAST(FiscalMonth AS int) <'" & SqlEscape(sFiscalMonth) & "') AND SubCategoryID='" & SqlEscape(sSubCategory) & "' AND CompanyID='" & SqlEscape(gCompanyID) & "' " & _
                " GROUP BY CodeType, DataType"

        dsMyDataSet.Dispose()
        dsMyDataSet = gf_ExecuteDataset(sSQL)

        With dsMyDataSet.Tables(0)
            For iCount = 0 To .Rows.Count - 1
                If .Rows(iCount).Item("CodeType") = "AP" Then
                    If .Rows(iCount).Item("DataType") = "QUALIFYING" Then
                        dQualiDepTrfOutCurrBalBF = .Rows(iCount).Item("PrvBF")
                    Else
                        dNonQualiDepTrfOutCurrBalBF = .Rows(iCount).Item("PrvBF")
                    End If
                Else
                    If .Rows(iCount).Item("DataType") = "QUALIFYING" Then
                        dQualiTrfOutCurrBalBF = .Rows(iCount).Item("PrvBF")
                    Else
                        dNonQualiTrfOutCurrBalBF = .Rows(iCount).Item("PrvBF")
                    End If
                End If
            Next iCount
        End With

        'Transfer-Out ANOTHER SUBCATEGORY
        QualiACBalBF = dQualiTrfOutBalBF + dQualiTrfOutCurrBalBF + dQualiTrfOutPrvBF
        ' Each BF field, like QualiACBalBF above, adds its three parts. For example, a transfer
        ' part of -500, a current-year part of 200 and a previous-year part of 1,000 give 700.
        NonQualiACBalBF = dNonQualiTrfOutBalBF + dNonQualiTrfOutCurrBalBF + dNonQualiTrfOutPrvBF
        QualiDepBalBF = dQualiDepTrfOutBalBF + dQualiDepTrfOutCurrBalBF + dQualiDepTrfOutPrvBF
        NonQualiDepBalBF = dNonQualiDepTrfOutBalBF + dNonQualiDepTrfOutCurrBalBF + dNonQualiDepTrfOutPrvBF

    End Sub
    ''' <summary>
    ''' Resets all eight balance fields, BF and CF, to 0, so the next computation does not start
    ''' from values left by an earlier one.
    ''' </summary>
    Private Sub InitializeQliaAndNon()
        QualiACBalBF = 0 '=================BALANCES B/F
        NonQualiACBalBF = 0
        QualiDepBalBF = 0
        NonQualiDepBalBF = 0
        QualiDepBalCF = 0      '=================C/F=BF + Addition + Disposals
        NonQualiDepBalCF = 0
        QualiACBalCF = 0
        NonQualiACBalCF = 0
    End Sub
    ''' <summary>
    ''' Finds a saved transfer matching the form's From and To sub-categories and the given period
    ''' and remarks, in the current company and year. It writes the first match's TransferID into
    ''' sTransferID, or "" when nothing matches, which is the value gf_SaveRecord takes as a request
    ''' to insert. The result is the number of matching rows as a string; a transfer saved by
    ''' gf_SaveRecord has four rows, so a match returns "4". On an error both sTransferID and the
    ''' result are left unset.
    ''' </summary>
    Public Function gf_CheckTransID(ByRef inForm As M_Transfer, ByRef sPeriod As String, ByRef sDesc As String, ByRef sTransferID As String)
        Dim dsMyDataSet As DataSet
        Dim MyValue As String
        Dim SQL As String

        Try
            SQL = "SELECT TransferID FROM M_QualifyingAndNon_Details WHERE CompanyID = '" & SqlEscape(gCompanyID) & "' AND FiscalYear = '" & SqlEscape(gCurrentYear) & "' AND CAST(FiscalMonth as int)='" & SqlEscape(sPeriod) & "'" & " AND FromSubCategoryID='" & SqlEscape(inForm.cmbFrSubCat.SelectedValue) & "' " & " AND  ToSubCategoryID = '" & SqlEscape(inForm.cmbToSubCat.SelectedValue) & "' " & " AND Description ='" & Replace(sDesc, "'", "''") & "'"

            dsMyDataSet = gf_ExecuteDataset(SQL)

            With dsMyDataSet.Tables(0)
                If .Rows.Count > 0 Then
                    sTransferID = .Rows(0).Item("TransferID")
                Else
                    sTransferID = ""
                End If
            End With

            MyValue = dsMyDataSet.Tables(0).Rows.Count
            gf_CheckTransID = MyValue

        Catch ex As Exception
            gclsError.gf_ErrorHandler(ex, True)
        End Try

    End Function
    ''' <summary>
    ''' Reads the RestrictCarryForward flag and ThresholdAmount of one sub-category into the two
    ''' ByRef arguments, through IsDBBitNull and IsDBNumberNull. When no row matches, both arguments
    ''' keep whatever values the caller passed in.
    ''' </summary>
    Public Sub RetrieveSubCategoryThreshold(ByRef sSubCatId As String, ByRef sRestrictCarryForward As Boolean, ByRef dThresholdAmt As Double)
        Dim dsMyData As DataSet
        Dim sSQL As String
        Try
            sSQL = "Select * From M_SubCategory Where CompanyID ='" & SqlEscape(gCompanyID) & "' AND SubCategoryID ='" & SqlEscape(sSubCatId) & "'"
            dsMyData = gf_ExecuteDataset(sSQL)
            If dsMyData.Tables(0).Rows.Count > 0 Then
                sRestrictCarryForward = IsDBBitNull(dsMyData.Tables(0).Rows(0).Item("RestrictCarryForward"))
                dThresholdAmt = IsDBNumberNull(dsMyData.Tables(0).Rows(0).Item("ThresholdAmount"))
            End If
        Catch ex As Exception
            gclsError.gf_ErrorHandler(ex, True)
        End Try
    End Sub
    ''' <summary>
    ''' Fits a value inside a single-quoted SQL literal by doubling each quote, so it's becomes
    ''' it''s. Convert.ToString turns Nothing into an empty string rather than throwing.
    ''' </summary>
    Private Function SqlEscape(ByVal value As Object) As String
        Return Replace(Convert.ToString(value), "'", "''")
    End Function
End Class
