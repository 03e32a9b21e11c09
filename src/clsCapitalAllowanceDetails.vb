Imports System.Data.SqlClient

''' <summary>
''' Data-access helper for the Trx_CapitalAllowanceDetail form. It fills the form's combo boxes and
''' grids, and it loads, validates, saves and deletes capital allowance rows. Rows live in three
''' linked tables, Main, Detail and SubDetail, which are tied together by TrxID and ItemNo.
''' </summary>
Public Class clsCapitalAllowanceDetails
    Inherits clsData
    ''' <summary>
    ''' Evaluated once, when the instance is constructed. Every previous-year query and update in
    ''' this class uses this captured value, so a later change of year is not seen by an existing
    ''' instance.
    ''' </summary>
    Private PrevYear As String = clsExtended.retrievePreviousFinancialYear()
    ''' <summary>
    ''' Filled by NewSelectSubDatagrid_20_12_2006 from the first matching Detail/Main row. All three
    ''' are set to empty strings when nothing matches, and the grid query then filters on an empty
    ''' ItemNo.
    ''' </summary>
    Public FItemNo, FTrxID, FsHead As String


    Public Overrides Function gf_DeleteRecord() As Boolean

    End Function

    Public Overrides Function gf_IntializeForm() As Boolean

    End Function

    Public Overrides Function gf_RetrieveRecord() As System.Data.DataSet

    End Function

    Public Overrides Function gf_SaveRecord() As Boolean

    End Function

    Public Overrides Function gf_Validate() As Boolean

    End Function

    ''' <summary>
    ''' Doubles every single quote so a value can sit inside a quoted SQL literal, e.g. Men's Tools
    ''' becomes Men''s Tools. It is applied only where called below, mostly to free-text values such
    ''' as descriptions, headers, TrxID and ItemNo.
    ''' </summary>
    Private Function SqlText(ByVal sValue As String) As String
        Return Replace(sValue, "'", "''")
    End Function

    ''' <summary>
    ''' Fills the form's lists in dependency order. With bUpdateDesc False it does a full load of
    ''' every combo, the summary grid, class rates, the sub-category filter, the login call and the
    ''' zeroed amount fields. With bUpdateDesc True only the summary grid and the header and
    ''' description lists are reloaded, for example after a save adds a new description.
    ''' </summary>
    Public Overloads Function gf_IntializeForm(ByRef inForm As Trx_CapitalAllowanceDetail, Optional ByRef bUpdateDesc As Boolean = False) As Boolean
        Dim ds As DataSet
        Dim sSql As String
        Try


            ' Everything inside this block runs only on a full load.
            If Not bUpdateDesc Then
                'Combobox
                ds = clsConnection.gf_ExecuteDataset("Select Distinct(Header) From Trx_CapitalAllowance_Main Where CompanyID = '" & gCompanyID & "'")
                inForm.cboHeader.DropDownStyle = ComboBoxStyle.DropDown
                inForm.cboHeader.DataSource = ds.Tables(0)
                inForm.cboHeader.DisplayMember = ds.Tables(0).Columns(0).ToString()
                inForm.cboHeader.ValueMember = ds.Tables(0).Columns(0).ToString()
                ds.Dispose()

                ' Lists a main category only if it has at least one sub-category whose
                ' TypeOfFinancingCode is not FINTYPE3. GROUP BY collapses the join's
                ' one-row-per-sub-category result to one row per category, ordered by Description.
                ds = clsConnection.gf_ExecuteDataset("Select M_MainCategory.CategoryID, M_MainCategory.Description From M_MainCategory INNER JOIN M_SubCategory ON M_MainCategory.CategoryID=M_SubCategory.CategoryID Where M_MainCategory.CompanyID='" & gCompanyID & " ' AND M_SubCategory.CompanyID='" & gCompanyID & "' AND M_SubCategory.TypeOfFinancingCode<>'FINTYPE3'GROUP BY M_MainCategory.CategoryID, M_MainCategory.Description ORDER BY M_MainCategory.Description")
                inForm.cboMCat.DropDownStyle = ComboBoxStyle.DropDownList
                inForm.cboMCat.DataSource = ds.Tables(0)
                inForm.cboMCat.DisplayMember = ds.Tables(0).Columns(1).ToString()
                inForm.cboMCat.ValueMember = ds.Tables(0).Columns(0).ToString()
                ds.Dispose()

                ' Depends on cboMCat already being bound. At this point its SelectedValue is the
                ' first category in Description order, so this list starts filtered to that
                ' category. If there are no categories, the filter value is blank and the list
                ' comes back empty.
                ds = clsConnection.gf_ExecuteDataset("Select SubCategoryID, Description From M_SubCategory Where CompanyID ='" & gCompanyID & "'" _
               & " AND CategoryID='" & inForm.cboMCat.SelectedValue & "' AND " _
               & "TypeOfFinancingCode<>'FINTYPE3' ORDER BY Description")
                inForm.cboSCat.DropDownStyle = ComboBoxStyle.DropDownList
                inForm.cboSCat.DataSource = ds.Tables(0)
                inForm.cboSCat.DisplayMember = ds.Tables(0).Columns(1).ToString()
                inForm.cboSCat.ValueMember = ds.Tables(0).Columns(0).ToString()
                ds.Dispose()

                ds = clsConnection.gf_ExecuteDataset("Select FiscalYear From M_Year Where CompanyID ='" & gCompanyID & "'")
                inForm.cmbYear.DropDownStyle = ComboBoxStyle.DropDownList
                inForm.cmbYear.DataSource = ds.Tables(0)
                inForm.cmbYear.DisplayMember = ds.Tables(0).Columns(0).ToString()
                inForm.cmbYear.ValueMember = ds.Tables(0).Columns(0).ToString()
                ' Preselects the current working year in the year list.
                inForm.cmbYear.SelectedValue = gCurrentYear
                ds.Dispose()

                ' Casting FiscalMonth to int orders periods numerically, so "10" follows "9"
                ' instead of "1".
                ds = clsConnection.gf_ExecuteDataset("Select FiscalMonth From M_Period Where CompanyID ='" & gCompanyID & "' AND " & _
                                                 "FiscalYear ='" & gCurrentYear & "'Order by CAST(FiscalMonth AS int)")
                inForm.cmbPeriod.DropDownStyle = ComboBoxStyle.DropDownList
                inForm.cmbPeriod.DataSource = ds.Tables(0)
                inForm.cmbPeriod.DisplayMember = ds.Tables(0).Columns(0).ToString()
                inForm.cmbPeriod.ValueMember = ds.Tables(0).Columns(0).ToString()
                ' When the transaction year type is "YEAR", the period picker and its label are
                ' hidden. The combo text is forced to the value returned by retrieveMaxPeriod, so
                ' later saves still send a period taken from this combo.
                If gTransactionYearType = "YEAR" Then
                    inForm.cmbPeriod.Visible = False
                    inForm.lblPeriod.Visible = False
                    inForm.cmbPeriod.Text = clsExtended.retrieveMaxPeriod("")
                Else
                    inForm.cmbPeriod.Visible = True
                    inForm.lblPeriod.Visible = True
                End If
                ds.Dispose()


                ' Same category query as cboMCat, but it runs into its own DataSet. The entry-side
                ' combo therefore has its own data source and its own selection, independent of
                ' the summary filter combo.
                ds = clsConnection.gf_ExecuteDataset("Select M_MainCategory.CategoryID, M_MainCategory.Description From M_MainCategory INNER JOIN M_SubCategory ON M_MainCategory.CategoryID=M_SubCategory.CategoryID Where M_MainCategory.CompanyID='" & gCompanyID & " ' AND M_SubCategory.CompanyID='" & gCompanyID & "' AND M_SubCategory.TypeOfFinancingCode<>'FINTYPE3'GROUP BY M_MainCategory.CategoryID, M_MainCategory.Description ORDER BY M_MainCategory.Description")
                inForm.cmbMainCat.DropDownStyle = ComboBoxStyle.DropDownList
                inForm.cmbMainCat.DataSource = ds.Tables(0)
                inForm.cmbMainCat.DisplayMember = ds.Tables(0).Columns(1).ToString()
                inForm.cmbMainCat.ValueMember = ds.Tables(0).Columns(0).ToString()
                ds.Dispose()

                ' Unfiltered sub-category list. It is narrowed to the selected main category
                ' later, by the "SubCategory" retrieval near the end of this method.
                ds = clsConnection.gf_ExecuteDataset("Select SubCategoryID, Description From M_SubCategory Where CompanyID ='" & gCompanyID & "' AND " _
                 & "TypeOfFinancingCode<>'FINTYPE3' ORDER BY Description")
                inForm.cmbSubCat.DropDownStyle = ComboBoxStyle.DropDownList
                inForm.cmbSubCat.DataSource = ds.Tables(0)
                inForm.cmbSubCat.DisplayMember = ds.Tables(0).Columns(1).ToString()
                inForm.cmbSubCat.ValueMember = ds.Tables(0).Columns(0).ToString()

                ' New entries default to using the formula. A loaded record overwrites this from
                ' its UseFormula column.
                inForm.chkUseFormula.Checked = True
            End If
            ' Passing "False" makes the summary grid filter on cboSCat and cboHeader as well as
            ' year and company. This runs in both modes, so the grid reflects the current filter
            ' combos.
            SummarySelectTab(inForm, "False")


            ' Reloaded in both modes so a header saved by gf_SaveRecord appears in the entry list.
            ds = clsConnection.gf_ExecuteDataset("Select Distinct(Header) From Trx_CapitalAllowance_Main Where CompanyID = '" & gCompanyID & "'")
            inForm.cmbHeader.DropDownStyle = ComboBoxStyle.DropDown
            inForm.cmbHeader.DataSource = ds.Tables(0)
            inForm.cmbHeader.DisplayMember = ds.Tables(0).Columns(0).ToString()
            inForm.cmbHeader.ValueMember = ds.Tables(0).Columns(0).ToString()

            ' Distinct descriptions already used in Detail rows for this company, sorted. DropDown
            ' style lets a new description be typed.
            ds = clsConnection.gf_ExecuteDataset("Select Distinct(Description) From Trx_CapitalAllowance_Detail Where CompanyID = '" & gCompanyID & "'  ORDER BY Description ")
            inForm.cmbDescription.DropDownStyle = ComboBoxStyle.DropDown
            inForm.cmbDescription.DataSource = ds.Tables(0)
            inForm.cmbDescription.DisplayMember = ds.Tables(0).Columns(0).ToString()
            inForm.cmbDescription.ValueMember = ds.Tables(0).Columns(0).ToString()

            ' The description DataSet is disposed only on a full load, just before the variable is
            ' reused for the class query.
            If Not bUpdateDesc Then
                ds.Dispose()


                ' Capital allowance classes for the current year only. The combo shows Description
                ' and returns ClassID, which is what is saved into the Detail row.
                ds = clsConnection.gf_ExecuteDataset("Select ClassID, Description, InitialAllowanceRate, AnnualAllowanceRate " & _
                "From M_RateOfCapitalAllowance Where CompanyID ='" & gCompanyID & "'" & _
                " AND FiscalYear ='" & gCurrentYear & "'")
                inForm.cmbClassID.DropDownStyle = ComboBoxStyle.DropDownList
                inForm.cmbClassID.DataSource = ds.Tables(0)
                inForm.cmbClassID.DisplayMember = ds.Tables(0).Columns(1).ToString()
                inForm.cmbClassID.ValueMember = ds.Tables(0).Columns(0).ToString()
                ' Prefills the rate boxes from the first class row. If the year has no classes,
                ' txtIA and txtAA keep whatever text they already had.
                If ds.Tables(0).Rows.Count > 0 Then
                    inForm.txtIA.Text = ds.Tables(0).Rows(0).Item("InitialAllowanceRate")
                    inForm.txtAA.Text = ds.Tables(0).Rows(0).Item("AnnualAllowanceRate")
                End If
                ' Re-reads the rates for the selected ClassID through the "ClassId" branch of
                ' retrieveFormRecord, which also refreshes the detail grid.
                If Not inForm.cmbClassID.SelectedValue = Nothing Then
                    gf_RetrieveRecord(inForm, "FormData", , , inForm.cmbClassID.SelectedValue, "ClassId")
                End If

                ' Narrows cmbSubCat to the main category now selected in cmbMainCat.
                gf_RetrieveRecord(inForm, "SubCategory")
                gclsLogin.gf_Login(inForm, "Trx_CapitalAllowanceDetail", gGroupId)
                ' Runs last, so all eight amount boxes start at "0" no matter what the earlier
                ' steps wrote.
                InitializeValue(inForm)

            End If

        Catch ex As Exception
            ' Any failure in the chain above is reported through the shared error handler. Steps
            ' after the failing one are skipped, so some combos may stay unbound.
            gclsError.gf_ErrorHandler(ex)
        End Try
    End Function

    ''' <summary>
    ''' Deletes one transaction, with child tables first: SubDetail, then Detail, then Main. Rows
    ''' that reference a TrxID are removed before the row they point to. The function has no
    ''' declared return type and no assignment, so callers get Nothing back.
    ''' </summary>
    Public Overloads Function gf_DeleteRecord(ByRef sTrxID As String, ByRef sFiscalMth As String)
        Try

            Dim sSql As String
            Dim odParameter As SqlParameter
            Dim osParameter As SqlParameter
            ' One @TrxID parameter object is reused for all three procedure calls. Only the
            ' SubDetail delete also receives @FiscalMonth.
            osParameter = New SqlParameter("@TrxID", SqlDbType.NVarChar, 20)
            odParameter = New SqlParameter("@FiscalMonth", SqlDbType.NVarChar, 20)
            osParameter.Value = sTrxID
            odParameter.Value = sFiscalMth

            ' The SubDetail procedure receives both TrxID and the fiscal month. The Detail and
            ' Main procedures receive only TrxID.
            sSql = "Finproc_Trx_CapitalAllowance_SubDetailDelete"
            clsConnection.gf_ExecuteStoredProcedure(CommandType.StoredProcedure, sSql, osParameter, odParameter)

            sSql = "Finproc_Trx_CapitalAllowance_DetailDelete"
            clsConnection.gf_ExecuteStoredProcedure(CommandType.StoredProcedure, sSql, osParameter)

            sSql = "Finproc_Trx_CapitalAllowance_MainDelete"
            clsConnection.gf_ExecuteStoredProcedure(CommandType.StoredProcedure, sSql, osParameter)

        Catch ex As Exception
            gclsError.gf_ErrorHandler(ex)
        End Try
    End Function

    ''' <summary>
    ''' Saves the form in three dependent steps: Main, then Detail, then two SubDetail rows. An
    ''' empty sTrxID or sItemNo selects the insert procedures, and the generated keys are read back
    ''' from output parameters for the next step. sPrevTrxID and sPrevItemNo point at the previous
    ''' year's rows, which are updated first when a Main row already exists. RetStatus "New" forces
    ''' a SubDetail insert for an existing item.
    ''' </summary>
    Public Overloads Function gf_SaveRecord(ByRef inForm As Trx_CapitalAllowanceDetail, ByRef sTrxID As String, ByRef sItemNo As String, ByRef sPrevTrxID As String, ByRef sPrevItemNo As String, Optional ByVal RetStatus As String = "") As Boolean
        Dim odParameter, ocParameter, osParameter, oiParameter, ocmParameter, ofmParameter, onParameter As SqlParameter
        Dim sSql As String
        Dim ilCounter As Integer
        Dim oHistAdjParameter, oDisposalParameter, oAdditionsParameter As SqlParameter
        Dim oyParameter, otrxIDParameter, oInup As SqlParameter
        Dim oitmnoParameter, odescParameter, oTrxtypeParameter, oUseFormulaParameter As SqlParameter
        Dim oclsidParameter As SqlParameter
        Try
            ' Parameters are created once and shared across the calls below. The same TrxID,
            ' company, year, period and sub-category objects are passed to Main, Detail and
            ' SubDetail so the three rows agree.
            otrxIDParameter = New SqlParameter("@TrxID", SqlDbType.NVarChar, 20)
            ocParameter = New SqlParameter("@CompanyID", SqlDbType.NVarChar, 20)
            onParameter = New SqlParameter("@SubCategoryID", SqlDbType.NVarChar, 20)
            osParameter = New SqlParameter("@FiscalYear", SqlDbType.NVarChar, 20)
            ' The period parameter holds at most 2 characters.
            ofmParameter = New SqlParameter("@FiscalMonth", SqlDbType.NVarChar, 2)
            oiParameter = New SqlParameter("@Header", SqlDbType.NVarChar, 100)
            Dim oCLParam As New SqlParameter("@ClassID", SqlDbType.NVarChar, 20)
            oitmnoParameter = New SqlParameter("@ItemNo", SqlDbType.NVarChar, 20)
            odescParameter = New SqlParameter("@Description", SqlDbType.NVarChar, 100)
            oyParameter = New SqlParameter("@YearOfPurchase", SqlDbType.NVarChar, 4)
            oTrxtypeParameter = New SqlParameter("@DataType", SqlDbType.NVarChar, 20)
            ' Amount parameters are typed Float. Their values come from clsExtended.IsDBNumberNull
            ' applied to the text boxes.
            oHistAdjParameter = New SqlParameter("@HistoricalAdjustment", SqlDbType.Float)
            oAdditionsParameter = New SqlParameter("@Additions", SqlDbType.Float)
            oDisposalParameter = New SqlParameter("@Disposal", SqlDbType.Float)

            ' Receives the generated TrxID, and only on insert, where its direction is switched to
            ' Output.
            oInup = New SqlParameter("@TrxIDRet", SqlDbType.NVarChar, 20)
            ' Receives the generated ItemNo on a Detail insert.
            ocmParameter = New SqlParameter("@ItemNoRet", SqlDbType.VarChar, 20)
            oUseFormulaParameter = New SqlParameter("@UseFormula", SqlDbType.Bit)


            ' An empty TrxID means this is a new Main row. Otherwise the existing row is updated.
            If sTrxID = "" Then
                sSql = "Finproc_Trx_CapitalAllowance_MainInsert"
                oInup.Direction = ParameterDirection.Output
                otrxIDParameter.Value = ""
            Else
                sSql = "Finproc_Trx_CapitalAllowance_MainUpdate"
                otrxIDParameter.Value = sTrxID

                ' The previous-year rows are updated before the current Main update.
                ' updatePrevYearSumData has no Try block, so an exception there lands in this
                ' method's Catch and none of the current-year writes happen.
                updatePrevYearSumData(inForm, sPrevTrxID, sPrevItemNo)
            End If
            ocParameter.Value = gCompanyID
            osParameter.Value = gCurrentYear
            ' The period comes from cmbPeriod even when it is hidden. In "YEAR" mode its text was
            ' forced during form initialisation.
            ofmParameter.Value = inForm.cmbPeriod.SelectedValue
            onParameter.Value = inForm.cmbSubCat.SelectedValue
            oiParameter.Value = inForm.cmbHeader.Text

            ' IIf evaluates both branches and yields the output parameter only for an insert. For
            ' an update, Nothing is passed in its place.
            clsConnection.gf_ExecuteStoredProcedure(CommandType.StoredProcedure, sSql, ocParameter, osParameter, ofmParameter, onParameter, oiParameter, otrxIDParameter, IIf(sTrxID = "", oInup, Nothing))

            oCLParam.Value = inForm.cmbClassID.SelectedValue
            ' On insert, the TrxID generated by the Main procedure is copied into @TrxID. The
            ' Detail and SubDetail rows written next then point at the new Main row.
            If sTrxID = "" Then
                otrxIDParameter.Value = oInup.Value
            End If
            ' An empty ItemNo selects the Detail insert, whose new number comes back through
            ' @ItemNoRet. Otherwise the existing item is updated.
            If sItemNo = "" Then
                sSql = "Finproc_Trx_CapitalAllowance_DetailInsert"
                ocmParameter.Direction = ParameterDirection.Output
                oitmnoParameter.Value = ""
            Else
                sSql = "Finproc_Trx_CapitalAllowance_DetailUpdate"
                oitmnoParameter.Value = sItemNo
            End If
            oCLParam.Value = inForm.cmbClassID.SelectedValue
            odescParameter.Value = inForm.cmbDescription.Text
            oyParameter.Value = inForm.txtYearPurchase.Text
            oUseFormulaParameter.Value = inForm.chkUseFormula.Checked

            ' Detail is written with the same company, year, period, sub-category and TrxID as
            ' Main, plus ClassID, description, year of purchase and the formula flag.
            clsConnection.gf_ExecuteStoredProcedure(CommandType.StoredProcedure, sSql, ocParameter, osParameter, ofmParameter, onParameter, otrxIDParameter, oCLParam, odescParameter, oyParameter, oitmnoParameter, IIf(sItemNo = "", ocmParameter, Nothing), oUseFormulaParameter)

            ' A brand-new item always gets inserted SubDetail rows, keyed by the ItemNo the Detail
            ' insert returned. For an existing item, RetStatus "New" (set by retrieveFormRecord
            ' when the selected period had no SubDetail rows) inserts, and any other value
            ' updates.
            If sItemNo = "" Then
                sSql = "Finproc_Trx_CapitalAllowance_SubDetailInsert"
                oitmnoParameter.Value = ocmParameter.Value
            Else
                If RetStatus = "New" Then
                    sSql = "Finproc_Trx_CapitalAllowance_SubDetailInsert"
                Else
                    sSql = "Finproc_Trx_CapitalAllowance_SubDetailUpdate"
                End If
                oitmnoParameter.Value = sItemNo
            End If

            ' Writes two SubDetail rows per item and period. Pass 1 is EXPENDITURE, from the
            ' Quali/Qual boxes. Pass 2 is RESIDUAL, from the Resi boxes. The same parameter
            ' objects are reused, with only their values changed between passes.
            For ilCounter = 1 To 2
                Select Case ilCounter

                    Case 1
                        oTrxtypeParameter.Value = "EXPENDITURE"
                        oHistAdjParameter.Value = clsExtended.IsDBNumberNull(inForm.txtQualiHistoricalAdj.Text)
                        oAdditionsParameter.Value = clsExtended.IsDBNumberNull(inForm.txtQualAdditions.Text)
                        oDisposalParameter.Value = clsExtended.IsDBNumberNull(inForm.txtQualDisposal.Text)

                    Case 2
                        oTrxtypeParameter.Value = "RESIDUAL"
                        oHistAdjParameter.Value = clsExtended.IsDBNumberNull(inForm.txtResiHistoricalAdj.Text)
                        oAdditionsParameter.Value = clsExtended.IsDBNumberNull(inForm.txtResiAdditions.Text)
                        oDisposalParameter.Value = clsExtended.IsDBNumberNull(inForm.txtResiDisposal.Text)

                End Select
                ' The same procedure name, chosen above, is used for both passes, so both rows are
                ' inserted or both are updated.
                clsConnection.gf_ExecuteStoredProcedure(CommandType.StoredProcedure, sSql, ocParameter, osParameter, ofmParameter, onParameter, otrxIDParameter, oitmnoParameter, oTrxtypeParameter, oHistAdjParameter, oAdditionsParameter, oDisposalParameter, Nothing)
            Next
            ' Set only after every procedure call has returned. Any exception goes to the handler
            ' and leaves the result at its default of False.
            gf_SaveRecord = True

        Catch ex As Exception
            gclsError.gf_ErrorHandler(ex)
        End Try
    End Function

    ''' <summary>
    ''' Dispatches on sRetrieveType, and an unrecognised value does nothing. sTrxID and sItemNo are
    ''' ByRef and are handed on ByRef, so the "DataExits" and "PrevTrxID" lookups write their
    ''' results back into the caller's variables. sRetStatus travels back the same way from a
    ''' "SubDetail" form load.
    ''' </summary>
    Public Overloads Function gf_RetrieveRecord(ByRef inForm As Trx_CapitalAllowanceDetail, ByRef sRetrieveType As String, Optional ByRef sTrxID As String = "", Optional ByRef sItemNo As String = "", Optional ByRef sClassID As String = "", Optional ByRef sType As String = "", Optional ByRef DetPeriod As String = "", Optional ByRef sHeader As String = "", Optional ByRef sRetStatus As String = "") As Boolean
        Try

            If sRetrieveType = "FormData" Then
                ' sType picks the branch inside retrieveFormRecord: "Detail", "SubDetail" or
                ' "ClassId".
                retrieveFormRecord(inForm, sTrxID, sItemNo, sClassID, sType, sHeader, DetPeriod, sRetStatus)
            ElseIf sRetrieveType = "SubCategory" Then
                If Not inForm.cmbMainCat.SelectedValue Is Nothing Then
                    ' While a combo is being bound, SelectedValue can briefly be the row object
                    ' itself. Its text then reads System.Data.DataRowView, and filtering on that
                    ' string would empty the sub-category list, so it is skipped.
                    If Not inForm.cmbMainCat.SelectedValue.ToString().Equals("System.Data.DataRowView") Then
                        ' Filters the sub-category combo to the chosen main category, passing
                        ' FINTYPE3 as the code used by the other queries here to exclude
                        ' sub-categories.
                        clsExtended.FilterSubCategoryComboBox(inForm, inForm.cmbMainCat.SelectedValue, "FINTYPE3")
                    End If
                End If
            ElseIf sRetrieveType = "CAClass" Then
                retrieveCAClass(inForm)
            ElseIf sRetrieveType = "NextPeriod" Then
                retrieveNextPeriod(inForm)
            ElseIf sRetrieveType = "DataExits" Then
                checkDataExits(inForm, sTrxID, sItemNo)
            ElseIf sRetrieveType = "PrevTrxID" Then
                getPrevYearTrxId(inForm, sTrxID, sItemNo)
            End If

        Catch ex As Exception
            gclsError.gf_ErrorHandler(ex)
        End Try
    End Function

    ''' <summary>
    ''' Clears earlier error marks and then runs the checks in a fixed order. The first failing
    ''' check marks its control, returns False and skips the rest, so at most one control is flagged
    ''' per call.
    ''' </summary>
    Public Overloads Function gf_Validate(ByRef inForm As Trx_CapitalAllowanceDetail) As Boolean
        Try
            gf_Validate = True

            mdiMain.ErrorProvider.Clear()
            ' Header and description must not be blank, since both are used as lookup keys by the
            ' retrieval queries.
            If inForm.cmbHeader.Text = "" Then
                mdiMain.ErrorProvider.SetError(inForm.cmbHeader, clsError.resourcesError.GetString("BlankHeader"))
                gf_Validate = False
                Exit Function
            ElseIf inForm.cmbDescription.Text = "" Then
                mdiMain.ErrorProvider.SetError(inForm.cmbDescription, clsError.resourcesError.GetString("BlankDesc"))
                gf_Validate = False
                Exit Function
            ElseIf clsExtended.IsDBNumberNull(inForm.txtQualDisposal.Text) > clsExtended.IsDBNumberNull(inForm.txtQualiBalBF.Text) + clsExtended.IsDBNumberNull(inForm.txtQualiHistoricalAdj.Text) + clsExtended.IsDBNumberNull(inForm.txtQualAdditions.Text) Then
                mdiMain.ErrorProvider.SetError(inForm.txtQualDisposal, clsError.resourcesError.GetString("InvalidDisposal"))
                gf_Validate = False
                Exit Function
            ElseIf clsExtended.IsDBNumberNull(inForm.txtResiDisposal.Text) > clsExtended.IsDBNumberNull(inForm.txtResiBalBF.Text) + clsExtended.IsDBNumberNull(inForm.txtResiHistoricalAdj.Text) + clsExtended.IsDBNumberNull(inForm.txtResiAdditions.Text) Then
                mdiMain.ErrorProvider.SetError(inForm.txtResiDisposal, clsError.resourcesError.GetString("InvalidDisposal"))
                gf_Validate = False
                Exit Function
            ElseIf clsExtended.IsDBNumberNull(inForm.txtQualAdditions.Text) < 0 Then
                mdiMain.ErrorProvider.SetError(inForm.txtQualAdditions, clsError.resourcesError.GetString("NegativeValue"))
                gf_Validate = False
                Exit Function
            ElseIf clsExtended.IsDBNumberNull(inForm.txtQualDisposal.Text) < 0 Then
                mdiMain.ErrorProvider.SetError(inForm.txtQualDisposal, clsError.resourcesError.GetString("NegativeValue"))
                gf_Validate = False
                Exit Function
            ElseIf clsExtended.IsDBNumberNull(inForm.txtResiDisposal.Text) < 0 Then
                mdiMain.ErrorProvider.SetError(inForm.txtResiDisposal, clsError.resourcesError.GetString("NegativeValue"))
                gf_Validate = False
                Exit Function
            End If

        Catch ex As Exception
            ' An exception after the first assignment reports the error and leaves whatever result
            ' was last set.
            gclsError.gf_ErrorHandler(ex, False)

        End Try

    End Function

    ''' <summary>
    ''' Rewrites the previous year's Main and Detail rows for this item so they carry the current
    ''' form's sub-category, header, description, year of purchase, formula flag and the class
    ''' matched by description. It has no error handling of its own, so failures reach
    ''' gf_SaveRecord.
    ''' </summary>
    Private Sub updatePrevYearSumData(ByRef inform As Trx_CapitalAllowanceDetail, ByRef sTrxID As String, ByRef sItemNo As String)
        Dim odOpbFixedAssestParam, ocParameter, odClassIDParameter, oydParameter, ocmParameter As SqlParameter
        Dim ods As DataSet
        Dim ofyParameter, ofmParameter, otrxIDParameter, oiParameter, oInup As SqlParameter
        Dim oitmnoParameter, odescParameter, oTrxtypeParameter, EPeriodsubCatparam, ocat, ocls As SqlParameter
        Dim oyParameter, oUseFormulaParameter As SqlParameter

        otrxIDParameter = New SqlParameter("@TrxID", SqlDbType.NVarChar, 20)
        ocParameter = New SqlParameter("@CompanyID", SqlDbType.NVarChar, 20)
        EPeriodsubCatparam = New SqlParameter("@SubCategoryID", SqlDbType.NVarChar, 20)
        ofyParameter = New SqlParameter("@FiscalYear", SqlDbType.NVarChar, 4)
        ofmParameter = New SqlParameter("@FiscalMonth", SqlDbType.NVarChar, 2)
        oiParameter = New SqlParameter("@Header", SqlDbType.NVarChar, 100)
        odClassIDParameter = New SqlParameter("@ClassID", SqlDbType.NVarChar, 20)
        oitmnoParameter = New SqlParameter("@ItemNo", SqlDbType.NVarChar, 20)
        odescParameter = New SqlParameter("@Description", SqlDbType.NVarChar, 100)
        oyParameter = New SqlParameter("@YearOfPurchase", SqlDbType.NVarChar, 4)
        oUseFormulaParameter = New SqlParameter("@UseFormula", SqlDbType.Bit)
        Dim sSql As String


        ' Class rates are stored per FiscalYear, so the previous year's ClassID is found by
        ' matching the current class's Description. If no class with that description exists in
        ' PrevYear, an empty ClassID is sent.
        Dim sCLS As String = "SELECT ClassID From M_RateOfCapitalAllowance WHERE FiscalYear='" & PrevYear & "' AND Description ='" & SqlText(inform.cmbClassID.Text) & "' AND CompanyID='" & gCompanyID & "'"
        ods = clsConnection.gf_ExecuteDataset(sCLS)
        With ods.Tables(0)
            If .Rows.Count > 0 Then
                odClassIDParameter.Value = .Rows(0)(0)
            Else
                odClassIDParameter.Value = ""
            End If
        End With

        ' The previous-year Main row is written with FiscalYear PrevYear and FiscalMonth "99".
        ' That is the same year and month getPrevYearTrxId searches for when it supplies sTrxID
        ' and sItemNo.
        sSql = "Finproc_Trx_CapitalAllowance_MainUpdate"
        otrxIDParameter.Value = sTrxID
        ocParameter.Value = gCompanyID
        ofyParameter.Value = PrevYear
        ofmParameter.Value = "99"
        EPeriodsubCatparam.Value = inform.cmbSubCat.SelectedValue
        oiParameter.Value = inform.cmbHeader.Text


        clsConnection.gf_ExecuteStoredProcedure(CommandType.StoredProcedure, sSql, ocParameter, ofyParameter, ofmParameter, EPeriodsubCatparam, oiParameter, otrxIDParameter)

        ' Detail is updated with the same previous-year and "99" parameter objects as Main. No
        ' SubDetail rows are written for the previous year here.
        sSql = "Finproc_Trx_CapitalAllowance_DetailUpdate"
        oitmnoParameter.Value = sItemNo
        odescParameter.Value = inform.cmbDescription.Text
        oyParameter.Value = inform.txtYearPurchase.Text
        oUseFormulaParameter.Value = inform.chkUseFormula.Checked

        clsConnection.gf_ExecuteStoredProcedure(CommandType.StoredProcedure, sSql, ocParameter, ofyParameter, ofmParameter, EPeriodsubCatparam, otrxIDParameter, odClassIDParameter, odescParameter, oyParameter, oitmnoParameter, oUseFormulaParameter)


    End Sub

    ''' <summary>
    ''' Counts the rows produced by joining Main, Detail and SubDetail for one TrxID. It returns
    ''' True only when that count is exactly 2 and a previous-year TrxID was supplied.
    ''' </summary>
    Public Function getCapitalAllowanceRecNo(ByRef inForm As Trx_CapitalAllowanceDetail, ByRef sTrxID As String, ByRef sPrevTrxID As String) As Boolean
        Try

            Dim NoofRec As Integer
            Dim ds As DataSet
            ' SubDetail joins to Detail on TrxID alone, so the count is the number of Detail rows
            ' times the number of SubDetail rows for the TrxID. One item with one saved period (an
            ' EXPENDITURE and a RESIDUAL row) gives 1 × 2 = 2, and a second saved period gives 1 ×
            ' 4 = 4.
            Dim sql As String = "SELECT Count(*) FROM Trx_CapitalAllowance_Main INNER JOIN Trx_CapitalAllowance_Detail " & _
                            "ON Trx_CapitalAllowance_Main.TrxID= Trx_CapitalAllowance_Detail.TrxID " & _
                            "INNER JOIN Trx_CapitalAllowance_SubDetail  " & _
                            "ON Trx_CapitalAllowance_SubDetail.TrxID = Trx_CapitalAllowance_Detail.TrxID " & _
                            "WHERE Trx_CapitalAllowance_Main.TrxID='" & SqlText(sTrxID) & "'"
            ds = clsConnection.gf_ExecuteDataset(sql)
            With ds.Tables(0)
                ' A COUNT query returns one row. NoofRec stays 0 only if the table somehow comes
                ' back empty.
                If ds.Tables(0).Rows.Count > 0 Then
                    NoofRec = .Rows(0)(0)
                End If
            End With

            ' With the example above, the check is True after the first period is saved and False
            ' once more periods exist or when sPrevTrxID is empty.
            If NoofRec = 2 And sPrevTrxID <> "" Then
                getCapitalAllowanceRecNo = True
            Else
                getCapitalAllowanceRecNo = False
            End If

        Catch ex As Exception
            ' Any failure answers False before reporting the error.
            getCapitalAllowanceRecNo = False
            gclsError.gf_ErrorHandler(ex)
        End Try
    End Function

    ''' <summary>
    ''' Preselects the class already used for this sub-category, year and description, taken from
    ''' the first distinct ClassID found. When nothing matches, the class combo keeps its current
    ''' selection.
    ''' </summary>
    Private Sub retrieveCAClass(ByRef inform As Trx_CapitalAllowanceDetail)
        Dim ds As DataSet
        Dim sSql As String
        Try
            ' Uses the description combo's SelectedValue, not its Text. Convert.ToString turns a
            ' missing value into an empty string, so no Detail row will match.
            sSql = "SELECT Distinct(ClassID) " & _
                "FROM Trx_CapitalAllowance_Detail " & _
                "WHERE SubCategoryID='" & inform.cmbSubCat.SelectedValue & "' AND " & _
                "CompanyID='" & gCompanyID & "' AND " & _
                "FiscalYear='" & inform.cmbYear.SelectedValue & "' AND " & _
                "Description='" & SqlText(Convert.ToString(inform.cmbDescription.SelectedValue)) & "'"
            ds = clsConnection.gf_ExecuteDataset(sSql)
            With ds.Tables(0)
                If ds.Tables(0).Rows.Count > 0 Then
                    inform.cmbClassID.SelectedValue = .Rows(0)("ClassID")
                End If
            End With
        Catch ex As Exception
            gclsError.gf_ErrorHandler(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Loads one record into the form in one of three modes. "Detail" fills the header fields, the
    ''' item fields and the per-period grid. "SubDetail" fills the same fields, loads one period's
    ''' amounts, sets sRetStatus and asks the computation procedure for the brought-forward
    ''' balances. "ClassId" only reloads the rates and the grid.
    ''' </summary>
    Private Sub retrieveFormRecord(ByRef inForm As Trx_CapitalAllowanceDetail, ByRef sTrxID As String, ByRef sItemNo As String, ByRef sClassID As String, ByRef sType As String, ByRef sHeader As String, Optional ByRef sDetPeriod As String = "", Optional ByRef sRetStatus As String = "")
        Dim ds As DataSet
        Dim sSqlQuery As String
        Dim ilCounter As Integer
        Dim iMaxCount As Integer
        Dim ocParameter, odsClassIDParameter, oMonthParameter As SqlParameter
        Dim oyParameter, EPeriodparam, oitmnoParameter, EPeriodsubCatparam, odHead As SqlParameter
        Dim oCompanyParameter, oYearParameter As SqlParameter
        Dim osbfResBalBFParameter, oQualiBFParameter, otyparam As SqlParameter
        ' These parameters are used only by the computation procedure in the "SubDetail" branch.
        ' Its two balance parameters become outputs there.
        oCompanyParameter = New SqlParameter("@sCompanyID", SqlDbType.NVarChar, 20)
        oYearParameter = New SqlParameter("@sYear", SqlDbType.NVarChar, 20)
        oMonthParameter = New SqlParameter("@sMonth", SqlDbType.NVarChar, 20)
        oitmnoParameter = New SqlParameter("@sItemNo", SqlDbType.NVarChar, 20)
        EPeriodsubCatparam = New SqlParameter("@sSubCategoryID", SqlDbType.NVarChar, 20)
        odHead = New SqlParameter("@sHeader", SqlDbType.NVarChar, 100)
        osbfResBalBFParameter = New SqlParameter("@sResBF", SqlDbType.Float)
        oQualiBFParameter = New SqlParameter("@sQlyBF ", SqlDbType.Float)
        otyparam = New SqlParameter("@sTransactionType", SqlDbType.NVarChar, 20)

        Try
            If sType = "Detail" Then
                ' Reads the Main row for this TrxID and header. The join through M_SubCategory
                ' supplies the CategoryID, so the main-category combo can be set alongside the
                ' sub-category.
                sSqlQuery = "select M_SubCategory.CategoryID," _
                 & " Trx_CapitalAllowance_Main.SubCategoryID," _
                 & " Trx_CapitalAllowance_Main.FiscalMonth, " _
                 & " Trx_CapitalAllowance_Main.FiscalYear," _
                 & " Trx_CapitalAllowance_Main.Header" _
                 & " from Trx_CapitalAllowance_Main INNER JOIN (M_SubCategory INNER JOIN M_MainCategory ON M_SubCategory.CategoryID=M_MainCategory.CategoryID)ON Trx_CapitalAllowance_Main.SubCategoryID = M_SubCategory.SubCategoryID" _
                 & " WHERE Trx_CapitalAllowance_Main.TrxID ='" & SqlText(sTrxID) & "' " _
                 & "AND Trx_CapitalAllowance_Main.CompanyID ='" & gCompanyID & "' " _
                 & "AND M_SubCategory.CompanyID='" & gCompanyID & "' " _
                 & "AND M_MainCategory.CompanyID='" & gCompanyID & "' " _
                 & "AND Trx_CapitalAllowance_Main.Header='" & SqlText(sHeader) & "'"
                ds = clsConnection.gf_ExecuteDataset(sSqlQuery)
                With ds.Tables(0)
                    If ds.Tables(0).Rows.Count > 0 Then
                        ' Only the first matching row is used. If nothing matches, the combos keep
                        ' their current selections.
                        inForm.cmbYear.SelectedValue = .Rows(0)("FiscalYear")
                        inForm.cmbMainCat.SelectedValue = .Rows(0)("CategoryID")
                        inForm.cmbSubCat.SelectedValue = .Rows(0)("SubCategoryID")
                        inForm.cmbHeader.SelectedValue = .Rows(0)("Header")
                        inForm.cmbPeriod.SelectedValue = .Rows(0)("FiscalMonth")
                    End If
                End With

                ' Item fields for the transaction, with rates joined from M_RateOfCapitalAllowance
                ' on ClassID and company. The first row returned fills the form.
                sSqlQuery = " SELECT Distinct(Trx_CapitalAllowance_Detail.ItemNo) AS ItemNo," _
                & "Trx_CapitalAllowance_Detail.Description," _
                & " Trx_CapitalAllowance_Detail.ClassID," _
                & "Trx_CapitalAllowance_Detail.YearOfPurchase," _
                 & " M_RateOfCapitalAllowance.InitialAllowanceRate," _
                 & " M_RateOfCapitalAllowance.AnnualAllowanceRate," _
                 & "Trx_CapitalAllowance_Detail.UseFormula " _
                 & "FROM Trx_CapitalAllowance_Detail " _
                & "INNER JOIN M_RateOfCapitalAllowance " _
                & "ON M_RateOfCapitalAllowance.ClassID=Trx_CapitalAllowance_Detail.ClassID" _
                & " WHERE Trx_CapitalAllowance_Detail.TrxID ='" & SqlText(sTrxID) & "' " _
                & "AND Trx_CapitalAllowance_Detail.CompanyID ='" & gCompanyID & "' " _
                & "AND M_RateOfCapitalAllowance.CompanyID='" & gCompanyID & "' "
                ds.Dispose()

                ds = clsConnection.gf_ExecuteDataset(sSqlQuery)
                With ds.Tables(0)
                    If ds.Tables(0).Rows.Count > 0 Then
                        inForm.cmbClassID.SelectedValue = .Rows(0)("ClassID")
                        ' The combo's SelectedValue is set to the stored ClassID, and the text
                        ' boxes take the rates that came with it.
                        inForm.txtYearPurchase.Text = .Rows(0)("YearOfPurchase")
                        inForm.cmbDescription.SelectedValue = .Rows(0)("Description")
                        inForm.txtIA.Text = .Rows(0)("InitialAllowanceRate")
                        inForm.txtAA.Text = .Rows(0)("AnnualAllowanceRate")
                        inForm.chkUseFormula.Checked = clsExtended.IsDBBitNull(.Rows(0)("UseFormula"))
                    End If
                End With

                ' Self-join of SubDetail: each EXPENDITURE row (A) is paired with the RESIDUAL row
                ' (B) of the same TrxID and month, giving one grid row per period. Month '99' rows
                ' are excluded and periods sort numerically.
                sSqlQuery = "SELECT A.ItemNo, A.FiscalYear,A.FiscalMonth,A.DataType, A.HistoricalAdjustment, " _
                                      & "A.Additions,A.Disposal,B.FiscalYear, B.FiscalMonth, B.DataType, " _
                                      & "B.HistoricalAdjustment, B.Additions, B.Disposal " _
                                      & " FROM Trx_CapitalAllowance_SubDetail A" _
                                      & " JOIN Trx_CapitalAllowance_SubDetail B" _
                                      & " ON A.TrxID=B.TrxID AND A.FiscalMonth=B.FiscalMonth" _
                                      & " WHERE A.CompanyID ='" & gCompanyID & "'" _
                                      & "AND B.CompanyID='" & gCompanyID & "'" _
                                      & "AND A.FiscalYear='" & inForm.cmbYear.SelectedValue & "'" _
                                      & "AND A.DataType='EXPENDITURE' AND B.DataType='RESIDUAL' " _
                                      & "AND A.ItemNo='" & SqlText(sItemNo) & "' AND A.FiscalMonth <> '99'" _
                                      & "ORDER BY cast(A.FiscalMonth as int)"


                ds.Dispose()
                ds = clsConnection.gf_ExecuteDataset(sSqlQuery)
                inForm.dgCADetails.DataSource = ds.Tables(0)
                inForm.dgCADetails.Refresh()

                ' The B columns repeat the A names, so the filled DataTable names them with a
                ' trailing 1 (FiscalYear1, Additions1 and so on). Keys, types and residual
                ' additions are hidden, and the rest are retitled QE for expenditure and RE for
                ' residual.
                inForm.dgCADetails.Columns("ItemNo").Visible = False
                inForm.dgCADetails.Columns("FiscalYear").Visible = False
                inForm.dgCADetails.Columns("FiscalYear1").Visible = False
                inForm.dgCADetails.Columns("FiscalMonth1").Visible = False
                inForm.dgCADetails.Columns("DataType").Visible = False
                inForm.dgCADetails.Columns("DataType1").Visible = False
                inForm.dgCADetails.Columns("Additions1").Visible = False
                inForm.dgCADetails.Columns("FiscalMonth").HeaderText = "Period"
                inForm.dgCADetails.Columns("HistoricalAdjustment").HeaderText = "QE Historical Adjustment"
                inForm.dgCADetails.Columns("HistoricalAdjustment1").HeaderText = "RE Historical Adjustment"
                inForm.dgCADetails.Columns("Additions").HeaderText = "QE Additions"
                inForm.dgCADetails.Columns("Disposal").HeaderText = "QE Disposal"
                inForm.dgCADetails.Columns("Disposal1").HeaderText = "RE Disposal"

            ElseIf sType = "SubDetail" Then
                ' Same Main lookup as the "Detail" branch, except the period is not taken from
                ' Main. It is set later from the SubDetail row for the requested period.
                sSqlQuery = "select M_SubCategory.CategoryID," _
                 & " Trx_CapitalAllowance_Main.SubCategoryID, Trx_CapitalAllowance_Main.FiscalMonth, " _
                 & " Trx_CapitalAllowance_Main.FiscalYear, Trx_CapitalAllowance_Main.Header" _
                 & " from Trx_CapitalAllowance_Main INNER JOIN (M_SubCategory " _
                 & "INNER JOIN M_MainCategory ON M_SubCategory.CategoryID=M_MainCategory.CategoryID)ON Trx_CapitalAllowance_Main.SubCategoryID = M_SubCategory.SubCategoryID" _
                 & " WHERE Trx_CapitalAllowance_Main.TrxID ='" & SqlText(sTrxID) & "' " _
                 & "AND Trx_CapitalAllowance_Main.CompanyID ='" & gCompanyID & "' " _
                 & "AND M_SubCategory.CompanyID='" & gCompanyID & "' " _
                 & "AND M_MainCategory.CompanyID='" & gCompanyID & "' " _
                 & " AND Trx_CapitalAllowance_Main.Header='" & SqlText(sHeader) & "'"

                ds = clsConnection.gf_ExecuteDataset(sSqlQuery)
                With ds.Tables(0)
                    If ds.Tables(0).Rows.Count > 0 Then
                        inForm.cmbYear.SelectedValue = .Rows(0)("FiscalYear")
                        inForm.cmbMainCat.SelectedValue = .Rows(0)("CategoryID")
                        inForm.cmbSubCat.SelectedValue = .Rows(0)("SubCategoryID")
                        inForm.cmbHeader.SelectedValue = .Rows(0)("Header")
                    End If
                End With

                ' Adds description and header filters on top of TrxID, so the item matches what
                ' the form currently shows.
                sSqlQuery = " SELECT Distinct(Trx_CapitalAllowance_Detail.ItemNo) AS ItemNo," _
                & "Trx_CapitalAllowance_Detail.Description, " _
                & "Trx_CapitalAllowance_Detail.ClassID," _
                & "Trx_CapitalAllowance_Detail.YearOfPurchase," _
                 & " M_RateOfCapitalAllowance.InitialAllowanceRate," _
                 & " M_RateOfCapitalAllowance.AnnualAllowanceRate,Trx_CapitalAllowance_Detail.UseFormula " _
                 & " FROM Trx_CapitalAllowance_Detail " _
                & "INNER JOIN M_RateOfCapitalAllowance ON M_RateOfCapitalAllowance.ClassID=Trx_CapitalAllowance_Detail.ClassID" _
                & " INNER JOIN Trx_CapitalAllowance_Main ON Trx_CapitalAllowance_Detail.TrxID=Trx_CapitalAllowance_Main.TrxID WHERE Trx_CapitalAllowance_Detail.TrxID ='" & SqlText(sTrxID) & "' " _
                & "AND Trx_CapitalAllowance_Detail.CompanyID ='" & gCompanyID & "' " _
                & "AND M_RateOfCapitalAllowance.CompanyID='" & gCompanyID & "' " _
                  & "AND Trx_CapitalAllowance_Detail.Description='" & SqlText(inForm.cmbDescription.Text) & "' " _
                & " AND Trx_CapitalAllowance_Main.Header='" & SqlText(sHeader) & "' "
                ds.Dispose()

                ds = clsConnection.gf_ExecuteDataset(sSqlQuery)
                With ds.Tables(0)
                    If ds.Tables(0).Rows.Count > 0 Then
                        inForm.cmbClassID.SelectedValue = .Rows(0)("ClassID")
                        inForm.txtYearPurchase.Text = .Rows(0)("YearOfPurchase")
                        inForm.cmbDescription.SelectedValue = .Rows(0)("Description")
                        inForm.txtIA.Text = .Rows(0)("InitialAllowanceRate")
                        inForm.txtAA.Text = .Rows(0)("AnnualAllowanceRate")
                        inForm.chkUseFormula.Checked = clsExtended.IsDBBitNull(.Rows(0)("UseFormula"))
                    End If
                End With
                ' Zeroes all eight amount boxes before the period lookup. A data type with no row
                ' stays at 0, and the brought-forward boxes are refilled by the computation
                ' procedure below.
                InitializeValue(inForm)

                ' FiscalMonth is cast to int, and SQL Server converts the quoted sDetPeriod to int
                ' for the comparison. A stored "03" and a passed "3" therefore both compare as 3.
                sSqlQuery = "SELECT * FROM Trx_CapitalAllowance_SubDetail WHERE TrxID ='" & SqlText(sTrxID) & "' " _
                & "AND ItemNo='" & SqlText(sItemNo) & "' " _
                & "AND CAST(FiscalMonth as int)='" & SqlText(sDetPeriod) & "' " _
                & "AND FiscalYear='" & inForm.cmbYear.SelectedValue & "' " _
                & "AND CompanyID='" & gCompanyID & "'"

                ds.Dispose()
                ds = clsConnection.gf_ExecuteDataset(sSqlQuery)
                With ds.Tables(0)
                    If .Rows.Count > 0 Then

                        ' Moves the period combo to the period actually found.
                        inForm.cmbPeriod.SelectedValue = .Rows(0)("FiscalMonth")

                        For ilCounter = 0 To .Rows.Count - 1
                            ' A row whose DataType is EXPENDITURE fills the qualifying boxes. Any
                            ' other DataType fills the residual boxes.
                            If .Rows(ilCounter)("DataType") = "EXPENDITURE" Then
                                inForm.txtQualiHistoricalAdj.Text = .Rows(ilCounter)("HistoricalAdjustment")
                                inForm.txtQualAdditions.Text = .Rows(ilCounter)("Additions")
                                inForm.txtQualDisposal.Text = .Rows(ilCounter)("Disposal")

                            Else
                                inForm.txtResiHistoricalAdj.Text = .Rows(ilCounter)("HistoricalAdjustment")
                                inForm.txtResiAdditions.Text = .Rows(ilCounter)("Additions")
                                inForm.txtResiDisposal.Text = .Rows(ilCounter)("Disposal")

                            End If
                        Next ilCounter
                        ' Flows back through gf_RetrieveRecord to the caller and is later passed
                        ' to gf_SaveRecord as RetStatus. "Update" leads to the SubDetail update
                        ' procedure and "New" to the insert procedure.
                        sRetStatus = "Update"
                    Else
                        sRetStatus = "New"
                    End If
                End With
                ' Computes the brought-forward balances for this item and period. It uses
                ' gCurrentYear rather than the year combo, and the period read from cmbPeriod
                ' after the lookup above.
                sSqlQuery = "Finproc_Trx_CapitalAllowances_Details_Computation"
                oCompanyParameter.Value = gCompanyID
                oYearParameter.Value = gCurrentYear
                oMonthParameter.Value = inForm.cmbPeriod.SelectedValue
                oitmnoParameter.Value = sItemNo
                EPeriodsubCatparam.Value = inForm.cmbSubCat.SelectedValue
                odHead.Value = inForm.cmbHeader.Text
                osbfResBalBFParameter.Direction = ParameterDirection.Output
                oQualiBFParameter.Direction = ParameterDirection.Output
                otyparam.Value = gTransactionYearType
                clsConnection.gf_ExecuteStoredProcedure(CommandType.StoredProcedure, sSqlQuery, oCompanyParameter, oYearParameter, oMonthParameter, oitmnoParameter, EPeriodsubCatparam, odHead, osbfResBalBFParameter, oQualiBFParameter, otyparam)
                ' The two output values replace the zeros InitializeValue put into the BF boxes.
                ' gf_Validate then uses them as the base of the disposal ceilings.
                inForm.txtQualiBalBF.Text = oQualiBFParameter.Value
                inForm.txtResiBalBF.Text = osbfResBalBFParameter.Value
                ' Rebuilds the per-period grid from the form's current year, sub-category,
                ' description and header.
                NewSelectSubDatagrid_20_12_2006(inForm)


            ElseIf sType = "ClassId" Then
                ' Rates are looked up by ClassID and company only, with no year filter. If several
                ' rows match, the first one returned fills the boxes.
                sSqlQuery = "select InitialAllowanceRate, AnnualAllowanceRate From M_RateOfCapitalAllowance   WHERE ClassID ='" & SqlText(sClassID) & "'" _
                & " AND CompanyID ='" & gCompanyID & "'"
                ds = clsConnection.gf_ExecuteDataset(sSqlQuery)
                With ds.Tables(0)
                    If ds.Tables(0).Rows.Count > 0 Then
                        inForm.txtIA.Text = .Rows(0)("InitialAllowanceRate")
                        inForm.txtAA.Text = .Rows(0)("AnnualAllowanceRate")
                    End If
                End With
                NewSelectSubDatagrid_20_12_2006(inForm)
            End If
        Catch ex As Exception
            gclsError.gf_ErrorHandler(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Resets the eight amount boxes, both data types' adjustments, additions, disposals and
    ''' brought-forward balances, to "0". Validation and saving then see numbers rather than blanks.
    ''' </summary>
    Private Sub InitializeValue(ByRef inform As Trx_CapitalAllowanceDetail)


        inform.txtQualiHistoricalAdj.Text = "0"
        inform.txtQualAdditions.Text = "0"
        inform.txtQualDisposal.Text = "0"
        inform.txtQualiBalBF.Text = "0"

        inform.txtResiHistoricalAdj.Text = "0"
        inform.txtResiAdditions.Text = "0"
        inform.txtResiDisposal.Text = "0"
        inform.txtResiBalBF.Text = "0"
    End Sub

    ''' <summary>
    ''' Looks for an existing Main/Detail pair for the selected sub-category, year, period and
    ''' description. It writes the TrxID and ItemNo of the first match into the caller's variables,
    ''' or empty strings when there is none. An empty pair leads gf_SaveRecord down its insert
    ''' paths.
    ''' </summary>
    Private Sub checkDataExits(ByRef inform As Trx_CapitalAllowanceDetail, ByRef sTrxID As String, ByRef sItemNo As String)
        Try
            Dim ds As DataSet
            Dim sSql As String

            ' The header is not part of this match, so an entry under a different header with the
            ' same description is still found.
            sSql = " SELECT Trx_CapitalAllowance_Main.TrxID,Trx_CapitalAllowance_Detail.ItemNo " _
                 & " FROM Trx_CapitalAllowance_Main INNER JOIN Trx_CapitalAllowance_Detail ON Trx_CapitalAllowance_Main.TrxID=Trx_CapitalAllowance_Detail.TrxID " _
                 & "WHERE Trx_CapitalAllowance_Main.CompanyID= '" & gCompanyID & "' AND " _
                 & "Trx_CapitalAllowance_Main.SubCategoryID='" & inform.cmbSubCat.SelectedValue & "' AND " _
                 & "Trx_CapitalAllowance_Main.FiscalYear='" & inform.cmbYear.SelectedValue & "' AND " _
                 & "CAST(Trx_CapitalAllowance_Main.FiscalMonth as int)='" & inform.cmbPeriod.SelectedValue & "' AND Trx_CapitalAllowance_Detail.Description ='" & SqlText(inform.cmbDescription.Text) & "'"

            ds = clsConnection.gf_ExecuteDataset(sSql)
            With ds.Tables(0)
                If .Rows.Count > 0 Then
                    sTrxID = .Rows(0)(0)
                    sItemNo = .Rows(0)(1)
                Else
                    sTrxID = ""
                    sItemNo = ""
                End If
            End With

        Catch ex As Exception
            gclsError.gf_ErrorHandler(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Finds the previous year's Main/Detail pair with FiscalMonth 99 for the same sub-category and
    ''' description. Its TrxID and ItemNo become sPrevTrxID and sPrevItemNo for gf_SaveRecord and
    ''' updatePrevYearSumData. Empty strings mean no such pair exists.
    ''' </summary>
    Private Sub getPrevYearTrxId(ByRef inform As Trx_CapitalAllowanceDetail, ByRef sTrxID As String, ByRef sItemNo As String)
        Try

            Dim ods As DataSet
            Dim sSql As String

            sSql = " SELECT Trx_CapitalAllowance_Main.TrxID,Trx_CapitalAllowance_Detail.ItemNo " _
                  & " FROM Trx_CapitalAllowance_Main INNER JOIN Trx_CapitalAllowance_Detail ON Trx_CapitalAllowance_Main.TrxID=Trx_CapitalAllowance_Detail.TrxID " _
                  & "WHERE Trx_CapitalAllowance_Main.CompanyID= '" & gCompanyID & "' AND " _
                  & "Trx_CapitalAllowance_Main.SubCategoryID='" & inform.cmbSubCat.SelectedValue & "' AND " _
                  & "Trx_CapitalAllowance_Main.FiscalYear='" & PrevYear & "' AND " _
                  & "CAST(Trx_CapitalAllowance_Main.FiscalMonth as int)='99' AND Trx_CapitalAllowance_Detail.Description ='" & SqlText(Convert.ToString(inform.cmbDescription.SelectedValue)) & "'"


            ods = clsConnection.gf_ExecuteDataset(sSql)
            With ods.Tables(0)
                If .Rows.Count > 0 Then
                    sTrxID = .Rows(0)(0)
                    sItemNo = .Rows(0)(1)
                Else
                    sTrxID = ""
                    sItemNo = ""
                End If
            End With

        Catch ex As Exception
            gclsError.gf_ErrorHandler(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Moves the period combo to the period after the last one saved for this description and
    ''' sub-category in the current year. At the last period it stays there, and with nothing saved
    ''' it keeps the current selection.
    ''' </summary>
    Private Sub retrieveNextPeriod(ByRef inform As Trx_CapitalAllowanceDetail)
        Dim ds As DataSet
        Dim stMaxPeriod, sNextPeriod, sPeriod As String

        Try
            stMaxPeriod = clsExtended.retrieveMaxPeriod("")
            ' Highest numeric SubDetail month across the joined rows, ignoring month 99. MAX
            ' returns a single row, with NULL when nothing matches.
            Dim sSql = "SELECT MAX(CAST(Trx_CapitalAllowance_SubDetail.FiscalMonth AS int)) As MaxMonth" & _
                  " FROM Trx_CapitalAllowance_Main" & _
                  " INNER JOIN (Trx_CapitalAllowance_Detail" & _
                  " INNER JOIN Trx_CapitalAllowance_SubDetail" & _
                  " ON Trx_CapitalAllowance_SubDetail.TrxID=Trx_CapitalAllowance_Detail.TrxID)" & _
                  " ON Trx_CapitalAllowance_Main.TrxID=Trx_CapitalAllowance_Detail.TrxID" & _
                  " WHERE Trx_CapitalAllowance_Main.CompanyID='" & gCompanyID & "'" & _
                  "AND Trx_CapitalAllowance_Detail.CompanyID='" & gCompanyID & "'" & _
                  "AND Trx_CapitalAllowance_SubDetail.CompanyID='" & gCompanyID & "'" & _
                  "AND Trx_CapitalAllowance_Main.FiscalYear='" & gCurrentYear & "' AND " & _
                  "Trx_CapitalAllowance_Detail.Description='" & SqlText(inform.cmbDescription.Text) & "' AND " & _
                  "Trx_CapitalAllowance_Detail.SubCategoryID='" & inform.cmbSubCat.SelectedValue & "' AND " & _
                  "CAST(Trx_CapitalAllowance_Detail.FiscalMonth as int)<>'99'"
            ds = clsConnection.gf_ExecuteDataset(sSql)

            sNextPeriod = inform.cmbPeriod.SelectedValue 'Setting the Default's value as the Selected Period value.

            With ds.Tables(0)
                If .Rows.Count > 0 Then
                    ' The NULL case leaves the period selection unchanged.
                    If Not IsDBNull(.Rows(0)("MaxMonth")) Then
                        sPeriod = .Rows(0)("MaxMonth")

                        ' The comparison is done on the text of both values. With MaxMonth 5 and a
                        ' max period of "12", the combo moves to 6. With MaxMonth 12 it stays on
                        ' 12.
                        If sPeriod <> stMaxPeriod Then

                            sNextPeriod = CInt(sPeriod) + 1
                            inform.cmbPeriod.SelectedValue = sNextPeriod
                        Else
                            inform.cmbPeriod.SelectedValue = sPeriod
                        End If
                    End If
                End If
            End With

        Catch ex As Exception
            gclsError.gf_ErrorHandler(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Returns how many SubDetail rows exist for the given period, the selected year and the
    ''' selected sub-category. The count matches every item in that sub-category, not only the one
    ''' on screen. With no declared return type the count comes back as an Object, and an exception
    ''' returns Nothing.
    ''' </summary>
    Public Function gf_CheckRow(ByRef inForm As Trx_CapitalAllowanceDetail, ByRef sFPeriod As String)
        Dim sSqlQuery As String
        Dim ds As DataSet
        Try
            'Checking the whether the date has already been entered
            sSqlQuery = "SELECT * FROM Trx_CapitalAllowance_SubDetail" _
            & " Where CAST(FiscalMonth as int)='" & SqlText(sFPeriod) & "' AND FiscalYear='" & inForm.cmbYear.SelectedValue & "' AND CompanyID='" & gCompanyID & "' AND SubCategoryID='" & inForm.cmbSubCat.SelectedValue & "'"

            ds = clsConnection.gf_ExecuteDataset(sSqlQuery)
            Return ds.Tables(0).Rows.Count

        Catch ex As Exception
            gclsError.gf_ErrorHandler(ex)
            Exit Function
        End Try

    End Function

    ''' <summary>
    ''' Refreshes the per-period grid in two steps. It first finds the Detail/Main pair matching the
    ''' form's year, sub-category, description and header, and stores its keys in FTrxID, FItemNo
    ''' and FsHead. It then loads the paired EXPENDITURE/RESIDUAL rows for that ItemNo.
    ''' </summary>
    Public Sub NewSelectSubDatagrid_20_12_2006(ByRef inForm As Trx_CapitalAllowanceDetail)
        Dim ds As DataSet
        Dim sSqlSelect As String
        Try
            'Retrieving the latest TrxId and ItemNo of the Retrieve Data
            sSqlSelect = "SELECT Trx_CapitalAllowance_Detail.TrxID,Trx_CapitalAllowance_Detail.ItemNo,Trx_CapitalAllowance_Main.Header" _
                & "  From Trx_CapitalAllowance_Detail" _
                & " INNER JOIN Trx_CapitalAllowance_Main " _
                & "  ON Trx_CapitalAllowance_Detail.TrxID =Trx_CapitalAllowance_Main.TrxID" _
                & " WHERE  Trx_CapitalAllowance_Detail.FiscalYear = '" & inForm.cmbYear.SelectedValue & "'" _
                & " AND Trx_CapitalAllowance_Detail.CompanyID ='" & gCompanyID & "' " _
                & "AND Trx_CapitalAllowance_Detail.SubCategoryID='" & inForm.cmbSubCat.SelectedValue & "' " _
                & "AND Trx_CapitalAllowance_Detail.Description='" & SqlText(inForm.cmbDescription.Text) & "' " _
                & "AND Trx_CapitalAllowance_Main.Header='" & SqlText(inForm.cmbHeader.Text) & "'"

            ' When several rows match, the first one returned supplies the stored keys.
            ds = clsConnection.gf_ExecuteDataset(sSqlSelect)
            With ds.Tables(0)
                If .Rows.Count > 0 Then
                    FTrxID = .Rows(0)("TrxID")
                    FItemNo = .Rows(0)("ItemNo")
                    FsHead = .Rows(0)("Header")
                Else
                    FTrxID = ""
                    FItemNo = ""
                    FsHead = ""
                End If
            End With

            ' Same pairing as the grid query in retrieveFormRecord, but filtered by the stored
            ' FItemNo and gCurrentYear rather than the year combo.
            sSqlSelect = "SELECT A.ItemNo, A.FiscalYear,A.FiscalMonth,A.DataType, A.HistoricalAdjustment, " _
                             & "A.Additions,A.Disposal,B.FiscalYear, B.FiscalMonth, B.DataType, " _
                             & "B.HistoricalAdjustment, B.Additions, B.Disposal " _
                             & " FROM Trx_CapitalAllowance_SubDetail A" _
                             & " INNER JOIN Trx_CapitalAllowance_SubDetail B" _
                             & " ON A.TrxID=B.TrxID AND A.FiscalMonth=B.FiscalMonth" _
                             & " WHERE A.CompanyID ='" & gCompanyID & "'" _
                             & "AND B.CompanyID='" & gCompanyID & "'" _
                             & "AND A.FiscalYear='" & gCurrentYear & "'" _
                             & "AND A.DataType='EXPENDITURE' AND B.DataType='RESIDUAL' " _
                             & "AND A.ItemNo='" & FItemNo & "' AND CAST(A.FiscalMonth as int) <> '99' " _
                             & "ORDER BY cast(A.FiscalMonth as int)"

            ds.Dispose()
            ds = clsConnection.gf_ExecuteDataset(sSqlSelect)
            inForm.dgCADetails.DataSource = ds.Tables(0)

            ' The hidden columns and headers repeat those set in retrieveFormRecord, so the grid
            ' looks the same whichever path filled it.
            inForm.dgCADetails.Columns("ItemNo").Visible = False
            inForm.dgCADetails.Columns("FiscalYear").Visible = False
            inForm.dgCADetails.Columns("FiscalYear1").Visible = False
            inForm.dgCADetails.Columns("FiscalMonth1").Visible = False
            inForm.dgCADetails.Columns("DataType").Visible = False
            inForm.dgCADetails.Columns("DataType1").Visible = False
            inForm.dgCADetails.Columns("Additions1").Visible = False

            inForm.dgCADetails.Columns("FiscalMonth").HeaderText = "Period"
            inForm.dgCADetails.Columns("HistoricalAdjustment").HeaderText = "QE Historical Adjustment"
            inForm.dgCADetails.Columns("HistoricalAdjustment1").HeaderText = "RE Historical Adjustment"
            inForm.dgCADetails.Columns("Additions").HeaderText = "QE Additions"
            inForm.dgCADetails.Columns("Disposal").HeaderText = "QE Disposal"
            inForm.dgCADetails.Columns("Disposal1").HeaderText = "RE Disposal"


        Catch ex As Exception
            gclsError.gf_ErrorHandler(ex)
        End Try
    End Sub


    ''' <summary>
    ''' Fills the summary grid with every Main/Detail row of the current year, excluding month 99.
    ''' Only the exact string "True" shows all rows. Any other value also filters by the
    ''' sub-category in cboSCat and the header in cboHeader.
    ''' </summary>
    Public Sub SummarySelectTab(ByRef inForm As Trx_CapitalAllowanceDetail, ByRef sType As String)
        Dim ds As DataSet

        Try
            If sType = "True" Then

                ds = clsConnection.gf_ExecuteDataset("Select Trx_CapitalAllowance_Main.*," _
                & "Trx_CapitalAllowance_Detail.Description," _
                & "Trx_CapitalAllowance_Detail.ItemNo," _
                & "(M_MainCategory.Description) as MainCategory," _
                & "(M_SubCategory.Description) as SubCategory" _
                     & " From Trx_CapitalAllowance_Main INNER JOIN" _
                     & " M_SubCategory ON Trx_CapitalAllowance_Main.SubcategoryID = M_SubCategory.SubCategoryID" _
                     & " INNER JOIN M_MainCategory ON M_SubCategory.CategoryID=M_MainCategory.CategoryID " _
                     & "INNER JOIN Trx_CapitalAllowance_Detail ON Trx_CapitalAllowance_Main.TrxID=Trx_CapitalAllowance_Detail.TrxID" _
                    & " Where Trx_CapitalAllowance_Main.CompanyID = '" & gCompanyID & "' " _
                    & "AND Trx_CapitalAllowance_Detail.CompanyID ='" & gCompanyID & "' " _
                    & "AND M_SubCategory.CompanyID ='" & gCompanyID & "' " _
                    & "AND M_MainCategory.CompanyID ='" & gCompanyID & "' " _
                    & "AND Trx_CapitalAllowance_Main.FiscalYear= '" & gCurrentYear & "' " _
                     & "AND CAST(Trx_CapitalAllowance_Main.FiscalMonth as int)<> '99'")

            Else
                ds = clsConnection.gf_ExecuteDataset("Select Trx_CapitalAllowance_Main.*," _
                  & "Trx_CapitalAllowance_Detail.Description," _
                  & "Trx_CapitalAllowance_Detail.ItemNo," _
                   & "(M_MainCategory.Description) as MainCategory," _
                   & "(M_SubCategory.Description) as SubCategory" _
                     & " From Trx_CapitalAllowance_Main INNER JOIN" _
                     & " M_SubCategory ON Trx_CapitalAllowance_Main.SubcategoryID = M_SubCategory.SubCategoryID" _
                     & " INNER JOIN M_MainCategory ON M_SubCategory.CategoryID=M_MainCategory.CategoryID " _
                     & "INNER JOIN Trx_CapitalAllowance_Detail ON Trx_CapitalAllowance_Main.TrxID=Trx_CapitalAllowance_Detail.TrxID" _
                    & " Where Trx_CapitalAllowance_Main.CompanyID = '" & gCompanyID & "' " _
                    & "AND Trx_CapitalAllowance_Detail.CompanyID ='" & gCompanyID & "' " _
                    & "AND M_SubCategory.CompanyID ='" & gCompanyID & "' " _
                    & "AND M_MainCategory.CompanyID ='" & gCompanyID & "' " _
                    & "AND Trx_CapitalAllowance_Main.FiscalYear= '" & gCurrentYear & "' " _
                     & "AND CAST(Trx_CapitalAllowance_Main.FiscalMonth as int)<> '99' " _
                     & "AND Trx_CapitalAllowance_Main.SubCategoryID='" & inForm.cboSCat.SelectedValue & "' " _
                     & "AND Trx_CapitalAllowance_Main.Header = '" & SqlText(Convert.ToString(inForm.cboHeader.SelectedValue)) & "' ")

            End If

            ' Main.* brings every Main column, including keys. The key columns are hidden and the
            ' remaining ones are given readable headers.
            inForm.dgCapitalAllowance.DataSource = ds.Tables(0)
            inForm.dgCapitalAllowance.Refresh()


            inForm.dgCapitalAllowance.Columns("FiscalYear").HeaderText = "Year"
            inForm.dgCapitalAllowance.Columns("MainCategory").HeaderText = "Main Category"
            inForm.dgCapitalAllowance.Columns("SubCategory").HeaderText = "Sub Category"
            inForm.dgCapitalAllowance.Columns("TrxID").Visible = False
            inForm.dgCapitalAllowance.Columns("CompanyID").Visible = False
            inForm.dgCapitalAllowance.Columns("SubCategoryID").Visible = False
            inForm.dgCapitalAllowance.Columns("ItemNo").Visible = False
            inForm.dgCapitalAllowance.Columns("FiscalMonth").Visible = False

        Catch ex As Exception
            gclsError.gf_ErrorHandler(ex)
        End Try
    End Sub

End Class
