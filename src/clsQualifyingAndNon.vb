''' <summary>
''' Tracks, per company, fiscal year, month and sub-category, four sets of HistoricalAdjustment,
''' Addition and Disposal amounts keyed by DataType QUALIFYING or NONQUALIFYING and CodeType AP or
''' CSR, and serves both an entry form and a report form. The gf_IntializeForm overloads bind the
''' combo boxes. gf_RetrieveRecord dispatches to retrieveFormRecord, which calls RetrieveBF (itself
''' using gf_CalTransfer) and ends in CalGrandTotal to fill the brought-forward, transfer and
''' carried-forward boxes. gf_Validate checks the qualifying CSR total against a sub-category
''' threshold through retrieveCFQualiAndNon before gf_SaveRecord writes four rows. The globals
''' gCompanyID and gCurrentYear scope every query.
''' </summary>
Public Class clsQualifyingAndNon
    Inherits clsData


#Region "inherit Functions"
    Public dtMasterDetail As System.Data.DataTable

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
#End Region

    ''' <summary>
    ''' Fills two sets of controls on the entry form: the cbo combos that filter the summary grid
    ''' and the cmb combos used for entry. The order matters because each sub-category query reads
    ''' the main-category combo's SelectedValue right after binding, which is then the first row of
    ''' the sorted list, and the financing-type lookup at the end reads cmbSubCat the same way. When
    ''' gTransactionYearType is "YEAR", the period pickers are hidden and set to
    ''' retrieveMaxPeriod(""), so the user works on one fixed period.
    ''' </summary>
    Public Overloads Function gf_IntializeForm(ByRef inForm As M_QualifyingAndNon) As Boolean
        Dim dsList As System.Data.DataSet

        Try
            ' The period list is sorted as integers, so "10" follows "9" instead of following "1"
            ' as a text sort would place it.
            dsList = clsConnection.gf_ExecuteDataset("Select FiscalMonth From M_Period Where CompanyID ='" _
                                                    & gCompanyID & "' AND FiscalYear ='" & _
                                                    gCurrentYear & "'Order by CAST(FiscalMonth AS int)")
            inForm.cboPeriod.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
            inForm.cboPeriod.DataSource = dsList.Tables(0)
            inForm.cboPeriod.DisplayMember = dsList.Tables(0).Columns(0).ToString
            inForm.cboPeriod.ValueMember = dsList.Tables(0).Columns(0).ToString

            If gTransactionYearType = "YEAR" Then
                inForm.cboPeriod.Visible = False
                inForm.lblP.Visible = False
                ' Setting Text on a DropDownList combo selects the matching item, so the hidden
                ' picker still carries a value for the later queries. chkAllPeriod is hidden
                ' because only one period can be chosen.
                inForm.cboPeriod.Text = retrieveMaxPeriod("")
                inForm.chkAllPeriod.Visible = False
            Else
                inForm.cboPeriod.Visible = True
                inForm.lblP.Visible = True
                inForm.chkAllPeriod.Visible = True
            End If

            ' The inner join with DISTINCT limits the list to main categories that have at least
            ' one sub-category in this company, and lists each one once even when it has several
            ' sub-categories.
            dsList = clsConnection.gf_ExecuteDataset("Select Distinct M_MainCategory.CategoryID, M_MainCategory.Description " & _
                                                    "From M_MainCategory " & _
                                                    "INNER JOIN M_SubCategory " & _
                                                    "ON  M_MainCategory.CategoryID = M_SubCategory.CategoryID " & _
                                                    "Where M_MainCategory.CompanyID ='" _
                                                    & gCompanyID & "' AND M_SubCategory.CompanyID='" & _
                                                    gCompanyID & "' " & _
                                                    " ORDER BY Description")
            inForm.cboMCat.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
            inForm.cboMCat.DataSource = dsList.Tables(0)
            inForm.cboMCat.DisplayMember = dsList.Tables(0).Columns(1).ToString
            inForm.cboMCat.ValueMember = dsList.Tables(0).Columns(0).ToString
            inForm.cboMCat.Enabled = True

            dsList.Dispose()
            ' Uses cboMCat.SelectedValue, which after binding is the first main category by
            ' description, so the initial sub-category list belongs to that category.
            dsList = clsConnection.gf_ExecuteDataset("Select SubCategoryID, Description From M_SubCategory Where CompanyID ='" _
                                                    & gCompanyID & "' AND CategoryID='" & _
                                                    inForm.cboMCat.SelectedValue & "'  ORDER BY Description ")

            inForm.cboSCat.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
            inForm.cboSCat.DataSource = dsList.Tables(0)
            inForm.cboSCat.DisplayMember = dsList.Tables(0).Columns(1).ToString
            inForm.cboSCat.ValueMember = dsList.Tables(0).Columns(0).ToString
            inForm.cboSCat.Enabled = True

            ' Type "4" filters the grid by both cboPeriod and cboSCat, which is why it runs only
            ' after those two combos are bound.
            Me.SummarySelectTab(inForm, "4")

            gclsLogin.gf_Login(inForm, "M_QualifyingAndNon", gGroupId)
            dsList.Dispose()
            dsList = clsConnection.gf_ExecuteDataset("Select FiscalYear From M_Year Where CompanyID ='" & gCompanyID & "'")
            inForm.cmbYear.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
            inForm.cmbYear.DataSource = dsList.Tables(0)
            inForm.cmbYear.DisplayMember = dsList.Tables(0).Columns(0).ToString
            inForm.cmbYear.ValueMember = dsList.Tables(0).Columns(0).ToString
            ' Preselects the global current year. The M_Year query has no ORDER BY, so this
            ' assignment, not the list order, decides the initial choice.
            inForm.cmbYear.SelectedValue = gCurrentYear

            dsList.Dispose()
            ' Runs the same period query as the summary filter. Because cmbPeriod gets its own
            ' DataTable, its selection does not follow cboPeriod's.
            dsList = clsConnection.gf_ExecuteDataset("Select FiscalMonth From M_Period Where CompanyID ='" _
                                                            & gCompanyID & "' AND FiscalYear ='" & _
                                                            gCurrentYear & "'Order by CAST(FiscalMonth AS int)")

            inForm.cmbPeriod.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
            inForm.cmbPeriod.DataSource = dsList.Tables(0)
            inForm.cmbPeriod.DisplayMember = dsList.Tables(0).Columns(0).ToString
            inForm.cmbPeriod.ValueMember = dsList.Tables(0).Columns(0).ToString

            If gTransactionYearType = "YEAR" Then
                inForm.cmbPeriod.Visible = False
                inForm.lblPeriod.Visible = False
                inForm.cmbPeriod.Text = retrieveMaxPeriod("")
            Else
                inForm.cmbPeriod.Visible = True
                inForm.lblPeriod.Visible = True

            End If

            dsList.Dispose()
            dsList = clsConnection.gf_ExecuteDataset("Select Distinct M_MainCategory.CategoryID, M_MainCategory.Description " & _
                                                    "From M_MainCategory " & _
                                                    "INNER JOIN M_SubCategory " & _
                                                    "ON  M_MainCategory.CategoryID = M_SubCategory.CategoryID " & _
                                                    "Where M_MainCategory.CompanyID ='" _
                                                    & gCompanyID & "' AND M_SubCategory.CompanyID='" & _
                                                    gCompanyID & "' " & _
                                                    " ORDER BY Description")
            inForm.cmbMainCat.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
            inForm.cmbMainCat.DataSource = dsList.Tables(0)
            inForm.cmbMainCat.DisplayMember = dsList.Tables(0).Columns(1).ToString
            inForm.cmbMainCat.ValueMember = dsList.Tables(0).Columns(0).ToString
            inForm.cmbMainCat.Enabled = True

            dsList.Dispose()
            dsList = clsConnection.gf_ExecuteDataset("Select SubCategoryID, Description From M_SubCategory Where CompanyID ='" _
                                                    & gCompanyID & "' AND CategoryID='" & _
                                                    inForm.cmbMainCat.SelectedValue & "'  ORDER BY Description ")

            inForm.cmbSubCat.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
            inForm.cmbSubCat.DataSource = dsList.Tables(0)
            inForm.cmbSubCat.DisplayMember = dsList.Tables(0).Columns(1).ToString
            inForm.cmbSubCat.ValueMember = dsList.Tables(0).Columns(0).ToString
            inForm.cmbSubCat.Enabled = True

            dsList.Dispose()
            ' Financing types come from M_SystemParameter with no company filter. The combo shows
            ' Description and holds ParameterID as its value, which gf_SaveRecord sends as
            ' @FinanceType.
            dsList = clsConnection.gf_ExecuteDataset("Select ParameterID, Description From M_SystemParameter Where ParameterType ='FINANCINGTYPE'  ORDER BY Description ")
            inForm.cmbType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
            inForm.cmbType.DataSource = dsList.Tables(0)
            inForm.cmbType.DisplayMember = dsList.Tables(0).Columns(1).ToString
            inForm.cmbType.ValueMember = dsList.Tables(0).Columns(0).ToString


            ' Looks up the first sub-category's master row so the financing-type combo opens on
            ' its TypeOfFinancingCode. When no row matches, cmbType keeps the first item from its
            ' own binding.
            dsList = clsConnection.gf_ExecuteDataset("select * FROM M_SubCategory " & _
                        "WHERE  SubCategoryID ='" & inForm.cmbSubCat.SelectedValue & _
                        "' AND CompanyID='" & gCompanyID & "'")
            dsList.Dispose()
            With dsList.Tables(0)
                If .Rows.Count > 0 Then
                    inForm.cmbType.SelectedValue = .Rows(0).Item("TypeOfFinancingCode")
                End If
            End With
            ' Clears validation marks left from an earlier use of the form, because the error
            ' provider is shared through mdiMain.
            mdiMain.ErrorProvider.Clear()

        Catch ex As Exception
            gclsError.gf_ErrorHandler(ex, True)
        End Try
    End Function

    ''' <summary>
    ''' Prepares the report form. It checks the group's rights through gf_Login, calls
    ''' clsCloseButtonRemove.Disable, then binds from/to pairs for main category and sub-category
    ''' plus the period picker. Each pair shares one DataTable, so each 'to' combo gets its own
    ''' BindingContext.
    ''' </summary>
    Public Overloads Function gf_IntializeForm(ByRef inForm As Rpt_QualifyingAndNon) As Boolean
        'Purpose		:   Intialized the form


        'Declaration
        Dim dsList As System.Data.DataSet

        Try

            With inForm
                gclsLogin.gf_Login(inForm, "Rpt_QualifyingAndNon", gGroupId)
                clsCloseButtonRemove.Disable(inForm)
                dsList = clsConnection.gf_ExecuteDataset("Select CategoryID, Description From M_MainCategory Where CompanyID ='" _
                                                        & gCompanyID & "' ORDER BY CategoryID ")

                .cmbFromMainCat.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
                .cmbFromMainCat.DataSource = dsList.Tables(0)
                .cmbFromMainCat.DisplayMember = dsList.Tables(0).Columns(1).ToString
                .cmbFromMainCat.ValueMember = dsList.Tables(0).Columns(0).ToString

                ' Two combos bound to the same DataTable in the same BindingContext share one
                ' CurrencyManager, so choosing in one would move the other. A fresh BindingContext
                ' lets the 'to' bound be chosen independently of the 'from' bound.
                .cmbToMainCat.BindingContext = New System.Windows.Forms.BindingContext
                .cmbToMainCat.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
                .cmbToMainCat.DataSource = dsList.Tables(0)
                .cmbToMainCat.DisplayMember = dsList.Tables(0).Columns(1).ToString
                .cmbToMainCat.ValueMember = dsList.Tables(0).Columns(0).ToString

                dsList.Dispose()
                ' Sub-categories here are not filtered by main category and are ordered by
                ' description, while the main categories above are ordered by ID.
                dsList = clsConnection.gf_ExecuteDataset("Select SubCategoryID, Description From M_SubCategory Where CompanyID ='" _
                                                        & gCompanyID & "' ORDER BY Description")

                .cmbFromSubCat.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
                .cmbFromSubCat.DataSource = dsList.Tables(0)
                .cmbFromSubCat.DisplayMember = dsList.Tables(0).Columns(1).ToString
                .cmbFromSubCat.ValueMember = dsList.Tables(0).Columns(0).ToString

                .cmbToSubCat.BindingContext = New System.Windows.Forms.BindingContext
                .cmbToSubCat.DataSource = dsList.Tables(0)
                .cmbToSubCat.DisplayMember = dsList.Tables(0).Columns(1).ToString
                .cmbToSubCat.ValueMember = dsList.Tables(0).Columns(0).ToString
                .cmbToSubCat.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
                dsList.Dispose()
                dsList = clsConnection.gf_ExecuteDataset("Select FiscalMonth From M_Period Where CompanyID ='" _
                                                       & gCompanyID & "' AND FiscalYear ='" & _
                                                       gCurrentYear & "' ORDER BY CAST(FiscalMonth as int)")
                .cmbFromPeriod.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
                .cmbFromPeriod.DataSource = dsList.Tables(0)
                .cmbFromPeriod.DisplayMember = dsList.Tables(0).Columns(0).ToString
                .cmbFromPeriod.ValueMember = dsList.Tables(0).Columns(0).ToString

                ' Under the "YEAR" transaction type, the period is fixed at retrieveMaxPeriod("")
                ' and hidden along with its label. gf_LoadReport still reads
                ' cmbFromPeriod.SelectedValue, so the value has to be set even while the picker is
                ' hidden.
                If gTransactionYearType = "YEAR" Then
                    .cmbFromPeriod.Visible = False
                    .cmbFromPeriod.Text = retrieveMaxPeriod("")
                    .Label1.Visible = False
                Else
                    .cmbFromPeriod.Visible = True
                    .Label1.Visible = True
                End If


            End With

        Catch ex As Exception
            gclsError.gf_ErrorHandler(ex, True)

        End Try

    End Function

    ''' <summary>
    ''' Removes the saved data for one sub-category and month of the current year by calling the
    ''' delete stored procedure with company, year, month and sub-category. The month parameter is
    ''' sized for two characters, so callers pass the month as stored in FiscalMonth, such as "3" or
    ''' "12". Errors go to gf_ErrorHandler and are not rethrown.
    ''' </summary>
    Public Overloads Function gf_DeleteRecord(ByRef sFiscalPeriod As String, ByRef sSubCategory As String) As Boolean
        Dim pCompanyID As New System.Data.SqlClient.SqlParameter("@CompanyID", SqlDbType.NVarChar, 20)
        Dim pFiscalYear As New System.Data.SqlClient.SqlParameter("@FiscalYear", SqlDbType.NVarChar, 4)
        Dim pFiscalMonth As New System.Data.SqlClient.SqlParameter("@FiscalMonth", SqlDbType.NVarChar, 2)
        Dim pSubCategory As New System.Data.SqlClient.SqlParameter("@SubCategoryID", SqlDbType.NVarChar, 20)
        Dim sStoredProcedure As String

        Try
            sStoredProcedure = "Finproc_M_QualifyingAndNon_MainDelete"
            pCompanyID.Value = gCompanyID
            pFiscalYear.Value = gCurrentYear
            pFiscalMonth.Value = sFiscalPeriod
            pSubCategory.Value = sSubCategory

            gf_ExecuteStoredProcedure(System.Data.CommandType.StoredProcedure, sStoredProcedure, pCompanyID, pFiscalYear, pFiscalMonth, pSubCategory)

        Catch ex As Exception
            gclsError.gf_ErrorHandler(ex, True)
        End Try


    End Function
    ''' <summary>
    ''' Writes the form's twelve amounts as four rows, one for each DataType and CodeType pair.
    ''' Whether the update or the insert procedure runs is decided once, before the loop, by whether
    ''' any M_QualifyingAndNon_Main row exists for sSubCategory and sFiscalMonth. The values written
    ''' come from the period, sub-category and type combos. The result is True only when all four
    ''' procedure calls finish; an exception is reported and the default False is returned.
    ''' </summary>
    Public Overloads Function gf_SaveRecord(ByRef inForm As M_QualifyingAndNon, ByRef sSubCategory As String, ByRef sFiscalMonth As String) As Boolean
        Dim dsList As System.Data.DataSet
        Dim pCompanyID As New System.Data.SqlClient.SqlParameter("@CompanyID", SqlDbType.NVarChar, 20)
        Dim pFiscalYear As New System.Data.SqlClient.SqlParameter("@FiscalYear", SqlDbType.NVarChar, 20)
        Dim pFiscalMonth As New System.Data.SqlClient.SqlParameter("@FiscalMonth", SqlDbType.NVarChar, 20)
        Dim pSubCategoryID As New System.Data.SqlClient.SqlParameter("@SubCategoryID", SqlDbType.NVarChar, 20)
        Dim pDataType As New System.Data.SqlClient.SqlParameter("@DataType", SqlDbType.NVarChar, 20)
        Dim pCodeType As New System.Data.SqlClient.SqlParameter("@CodeType", SqlDbType.NVarChar, 20)
        Dim pHistoricalAdjustment As New System.Data.SqlClient.SqlParameter("@HistoricalAdjustment", SqlDbType.Float, 20)
        Dim pAddition As New System.Data.SqlClient.SqlParameter("@Addition", SqlDbType.Float, 20)
        Dim pDisposal As New System.Data.SqlClient.SqlParameter("@Disposal", SqlDbType.Float, 20)
        Dim pFinanceType As New System.Data.SqlClient.SqlParameter("@FinanceType", SqlDbType.NVarChar, 20)
        Dim iCount As Integer
        Dim sStoredProcedure As String

        Try

            ' The month is compared as an integer, so a stored "03" and a passed "3" count as the
            ' same month.
            dsList = clsConnection.gf_ExecuteDataset("Select * From M_QualifyingAndNon_Main " & _
                                                    "Where CompanyID ='" & gCompanyID & "' " & _
                                                    "AND SubCategoryID ='" & sSubCategory & _
                                                    "' AND FiscalYear ='" & gCurrentYear & "'" & _
                                                    " AND CAST(FiscalMonth as int)='" & sFiscalMonth & "'")

            ' One existence check governs all four calls. If the sub-category has any row for this
            ' month, every pair goes to the update procedure; otherwise every pair is inserted.
            If dsList.Tables(0).Rows.Count > 0 Then
                sStoredProcedure = "Finproc_M_QualifyingAndNon_MainUpdate"
            Else
                sStoredProcedure = "Finproc_M_QualifyingAndNon_MainInsert"
            End If

            ' These values are the same on every pass, so they are set once. The same SqlParameter
            ' objects are reused, and only the pair-specific values change inside the loop.
            pCompanyID.Value = gCompanyID
            pFiscalYear.Value = gCurrentYear
            pFiscalMonth.Value = inForm.cmbPeriod.SelectedValue
            pSubCategoryID.Value = inForm.cmbSubCat.SelectedValue
            pFinanceType.Value() = inForm.cmbType.SelectedValue
            ' Pass 1 is QUALIFYING/AP, pass 2 NONQUALIFYING/AP, pass 3 QUALIFYING/CSR and pass 4
            ' NONQUALIFYING/CSR. The Dep text boxes feed the AP passes and the AC text boxes feed
            ' the CSR passes, the same mapping retrieveFormRecord uses when it reads the rows
            ' back.
            For iCount = 1 To 4


                Select Case iCount

                    Case 1

                        pDataType.Value = "QUALIFYING"
                        pCodeType.Value = "AP"
                        pHistoricalAdjustment.Value = IsDBNumberNull(inForm.txtQualiDepHistoricalAdj.Text)
                        pAddition.Value = IsDBNumberNull(inForm.txtQualiDepAdditions.Text)
                        pDisposal.Value = IsDBNumberNull(inForm.txtQualiDepDisposal.Text)

                    Case 2

                        pDataType.Value = "NONQUALIFYING"
                        pCodeType.Value = "AP"
                        pHistoricalAdjustment.Value = IsDBNumberNull(inForm.txtNonQualiDepHistoricalAdj.Text)
                        pAddition.Value = IsDBNumberNull(inForm.txtNonQualiDepAdditions.Text)
                        pDisposal.Value = IsDBNumberNull(inForm.txtNonQualiDepDisposal.Text)

                    Case 3

                        pDataType.Value = "QUALIFYING"
                        pCodeType.Value = "CSR"
                        pHistoricalAdjustment.Value = IsDBNumberNull(inForm.txtQualiACHistoricalAdj.Text)
                        pAddition.Value = IsDBNumberNull(inForm.txtQualiACAdditions.Text)
                        pDisposal.Value = IsDBNumberNull(inForm.txtQualiACDisposal.Text)

                    Case 4

                        pDataType.Value = "NONQUALIFYING"
                        pCodeType.Value = "CSR"
                        pHistoricalAdjustment.Value = IsDBNumberNull(inForm.txtNonQualiACHistoricalAdj.Text)
                        pAddition.Value = IsDBNumberNull(inForm.txtNonQualiACAdditions.Text)
                        pDisposal.Value = IsDBNumberNull(inForm.txtNonQualiACDisposal.Text)

                End Select

                ' Each pass sends the same ten parameters followed by Nothing. The parameter names
                ' must match those the stored procedures declare, and the update and insert
                ' procedures receive the identical list.
                gf_ExecuteStoredProcedure(System.Data.CommandType.StoredProcedure, sStoredProcedure, pCompanyID, _
                                          pFiscalYear, pFiscalMonth, pSubCategoryID, _
                                          pDataType, pCodeType, _
                                          pHistoricalAdjustment, _
                                          pAddition, _
                                          pDisposal, _
                                          pFinanceType, _
                                          Nothing)
            Next
            gf_SaveRecord = True


        Catch ex As Exception
            gclsError.gf_ErrorHandler(ex, True)
        End Try

    End Function
    ''' <summary>
    ''' Dispatches on sRetrieveType. "FormData" reloads every box for a sub-category and month,
    ''' "SubCategory" refilters the sub-category combo for the chosen main category, and "BalBF"
    ''' recomputes only the brought-forward and carried-forward boxes; any other value does nothing.
    ''' sNextPeriod is passed on as retrieveFormRecord's sRetType, and because sFiscalMonth is
    ''' ByRef, the caller sees any month that retrieveFormRecord advances to.
    ''' </summary>
    Public Overloads Function gf_RetrieveRecord(ByRef inForm As M_QualifyingAndNon, ByRef sSubCategory As String, ByRef sFiscalMonth As String, ByRef SubClick As String, ByRef sRetrieveType As String, Optional ByVal sNextPeriod As String = "") As Boolean


        Try

            'Long process of retrieve Form record , This only happen when cahnge SubCategory or FiscalMonth

            If sRetrieveType = "FormData" Then
                Call retrieveFormRecord(inForm, sSubCategory, sFiscalMonth, sNextPeriod, SubClick)
            ElseIf sRetrieveType = "SubCategory" Then
                ' While a combo is still being bound, SelectedValue can be the row's DataRowView
                ' rather than the ValueMember column, and its ToString is then
                ' "System.Data.DataRowView". These checks skip the work until a real ID is
                ' available.
                If Not inForm.cmbMainCat.SelectedValue.ToString.Equals("System.Data.DataRowView") Then
                    FilterSubCategoryComboBox(inForm, inForm.cmbMainCat.SelectedValue, "")
                End If
            ElseIf sRetrieveType = "BalBF" Then
                If Not inForm.cmbPeriod.SelectedValue.ToString.Equals("System.Data.DataRowView") Then
                    If Not inForm.cmbSubCat.SelectedValue.ToString.Equals("System.Data.DataRowView") Then
                        RetrieveBF(inForm, inForm.cmbSubCat.SelectedValue, inForm.cmbPeriod.SelectedValue)
                        ' The BF boxes feed the carried-forward totals, so CalGrandTotal must run
                        ' after RetrieveBF.
                        Call CalGrandTotal(inForm)
                    End If
                End If
            End If

        Catch ex As Exception
            gclsError.gf_ErrorHandler(ex, True)
        End Try

    End Function

    ''' <summary>
    ''' Returns True unless the sub-category has a threshold and the qualifying CSR total would pass
    ''' it. The test adds the typed historical adjustment and addition to retrieveCFQualiAndNon's
    ''' total, which already leaves out this month's saved qualifying amount. For example, with a
    ''' threshold of 10000, other activity of 7000 and typed values of 500 and 3000, the total is
    ''' 10500, so the carried-forward box is flagged and False is returned. An exception also
    ''' returns False and is reported with False as the handler's second argument.
    ''' </summary>
    Public Overloads Function gf_Validate(ByRef inForm As M_QualifyingAndNon) As Boolean
        Dim bolIsThereQuota As Boolean
        Dim dThresHold As Object
        Dim dSubCategoryAmt As Double
        Dim clsBalAllo As clsBalancingAllowanceCharges
        Dim clsTrans As clsTransfer
        Try
            clsTrans = New clsTransfer()

            gf_Validate = True
            mdiMain.ErrorProvider.Clear()

            ' RetrieveSubCategoryThreshold fills bolIsThereQuota and dThresHold through ByRef
            ' arguments. When it reports no quota, the threshold is never compared.
            clsTrans.RetrieveSubCategoryThreshold(inForm.cmbSubCat.SelectedValue, bolIsThereQuota, dThresHold)
            clsBalAllo = New clsBalancingAllowanceCharges()
            ' Fills dSubCategoryAmt by reference with the sub-category's qualifying CSR total,
            ' minus this month's saved HistoricalAdjustment + Addition, so the typed values can
            ' take their place in the comparison.
            Call retrieveCFQualiAndNon(inForm.cmbSubCat.SelectedValue, inForm.cmbPeriod.SelectedValue, dSubCategoryAmt)

            If bolIsThereQuota = True Then
                ' dThresHold is typed Object, so the comparison with the Double sum is resolved at
                ' run time under Visual Basic's conversion rules.
                If CDbl(IsDBNumberNull(inForm.txtQualiACHistoricalAdj.Text)) + CDbl(IsDBNumberNull(inForm.txtQualiACAdditions.Text)) + dSubCategoryAmt > dThresHold Then
                    ' The error icon goes on the qualifying CSR carried-forward box, with the
                    ' message text read from the error resources under
                    ' "RestrictQualiCFToThreshold".
                    mdiMain.ErrorProvider.SetError(inForm.txtQualiACBalCF, clsError.resourcesError.GetString("RestrictQualiCFToThreshold"))
                    Return False
                End If
            End If

        Catch ex As Exception
            gf_Validate = False
            gclsError.gf_ErrorHandler(ex, False)


        End Try

    End Function

    ''' <summary>
    ''' Runs the summary stored procedure for the current year and the chosen period, then shows the
    ''' result through gclsReport.gf_ExecuteReport under mdiMain. The sub-category radio buttons set
    ''' the from/to bounds. The data set is also returned; when an exception is reported, the result
    ''' is Nothing.
    ''' </summary>
    Public Function gf_LoadReport(ByRef inForm As Rpt_QualifyingAndNon) As System.Data.DataSet
        Dim arrSubCat As System.Collections.ArrayList
        Dim dsTemp As System.Data.DataSet
        Dim pYear As New System.Data.SqlClient.SqlParameter("@sYear", SqlDbType.NVarChar, 20)
        Dim pPeriod As New System.Data.SqlClient.SqlParameter("@sPeriod", SqlDbType.NVarChar, 20)
        Dim pCompanyID As New System.Data.SqlClient.SqlParameter("@sCompanyID", SqlDbType.NVarChar, 20)
        Dim pFromSubCat As New System.Data.SqlClient.SqlParameter("@sFromSubCat", SqlDbType.NVarChar, 20)
        Dim pToSubCat As New System.Data.SqlClient.SqlParameter("@sToSubCat", SqlDbType.NVarChar, 20)
        Dim pbReturnResult As New System.Data.SqlClient.SqlParameter("@bReturnResult", SqlDbType.Bit)
        Dim sDataSetName, sReportFile, sReportTitle As String

        Try

            arrSubCat = New System.Collections.ArrayList
            ' The title, the report definition file and the data set name are passed together to
            ' gf_ExecuteReport. The data set name has to match the data source name the .rdlc
            ' report expects.
            sReportTitle = "Qualifying and Non-Qualifying Expenditures Summary"
            sReportFile = "Rpt_QuanlifyingSummary.rdlc"
            sDataSetName = "DS_Temp_Rpt_QuanliyingSummary"


            pYear.Value = gCurrentYear
            pPeriod.Value = inForm.cmbFromPeriod.SelectedValue
            pCompanyID.Value = gCompanyID

            ' For "All" and "Range", the procedure gets the wide bounds "1" and the run of z's, so
            ' it is asked for the whole span between those two strings. A range is then narrowed
            ' in code below rather than in SQL. "Specific" sends the same ID as both bounds. If
            ' none of the three buttons is checked, neither bound gets a value.
            If inForm.rdnAll.Checked = True Or inForm.rdnrange.Checked = True Then
                pFromSubCat.Value = "1"
                pToSubCat.Value = "zzzzzzzzzzzzzzzzz"
            ElseIf inForm.rdnspecific.Checked = True Then
                pFromSubCat.Value = inForm.cmbFromSubCat.SelectedValue
                pToSubCat.Value = inForm.cmbFromSubCat.SelectedValue
            End If
            ' Sets the procedure's bit flag to true; note that CInt(True) is -1 in Visual Basic.
            pbReturnResult.Value = CInt(True)
            dsTemp = gf_ExecuteStoredProcedureDataSet(System.Data.CommandType.StoredProcedure, "Finproc_Rpt_QualifyingSummary", pYear, pPeriod, pCompanyID, pFromSubCat, pToSubCat, pbReturnResult)

            ' For a range, FilterSubCategory builds a list from the two combos' display texts, not
            ' their IDs, and RemoveDatasetRow prunes dsTemp with that list before the report is
            ' shown.
            If inForm.rdnrange.Checked = True Then
                arrSubCat = FilterSubCategory(inForm.cmbFromSubCat.Text, inForm.cmbToSubCat.Text)
                RemoveDatasetRow(dsTemp, arrSubCat)
            End If

            ' The report form opens under mdiMain before the data set is handed back to the
            ' caller.
            ShowForm(gclsReport.gf_ExecuteReport(dsTemp, sReportTitle, sDataSetName, sReportFile, gCompanyName), mdiMain)
            Return dsTemp
        Catch ex As Exception
            gclsError.gf_ErrorHandler(ex, False)
        End Try
    End Function


#Region "Private Procedure"
    ''' <summary>
    ''' Loads the whole entry screen for one sub-category and month. It fills the brought-forward
    ''' boxes through RetrieveBF, then this month's transfers, then the saved amounts, then the
    ''' financing type and category, and finally the carried-forward boxes. When SubClick is 1 and
    ''' sRetType is "NextPeriod", it first moves cmbPeriod to the next month to enter, uses that
    ''' month for every query, and writes it back through the ByRef sFiscalMonth.
    ''' </summary>
    Private Sub retrieveFormRecord(ByRef inForm As M_QualifyingAndNon, ByRef sSubCategory As String, ByRef sFiscalMonth As String, ByRef sRetType As String, ByRef SubClick As String)
        Dim dsTemp As System.Data.DataSet
        Dim sSQL As String
        Dim iCount_TrfDt_From As Integer
        Dim iCount_TrfDt_To As Integer
        Dim iCount_SelectQualiNon As Integer

        Try


            ' SubClick is a string compared with the number 1, so Visual Basic converts between
            ' the two; "1" matches.
            If SubClick = 1 Then
                If sRetType = "NextPeriod" Then
                    retrieveNextPeriod(inForm)
                    ' Reads the month back from the combo so that every query below uses the
                    ' period retrieveNextPeriod chose.
                    sFiscalMonth = inForm.cmbPeriod.SelectedValue
                End If
            End If


            ' A Nothing sub-category ends the load here, after any period change above, and leaves
            ' the boxes as they were.
            If sSubCategory Is Nothing Then Exit Sub
            RetrieveBF(inForm, sSubCategory, sFiscalMonth)

            ' Outgoing transfers are negated in SQL, so amounts moved out of this sub-category
            ' lower its Transfer boxes, while the incoming amounts summed below raise them.
            sSQL = "SELECT	sum(Amount)*-1 As Transfer, DataType, CodeType, FromType" & _
                    " FROM M_QualifyingAndNon_Details" & _
                    " WHERE (FiscalYear='" & gCurrentYear & "' AND CAST(FiscalMonth AS int) ='" & sFiscalMonth & "')" & _
                    " AND FromSubCategoryID='" & sSubCategory & "' AND CompanyID='" & gCompanyID & "'" & _
                    " GROUP BY CodeType, DataType, FromType "

            dsTemp = gf_ExecuteDataset(sSQL)
            ' Zeroing first matters because both loops below add to the current box text. Without
            ' it, values from the previous sub-category or month would be counted again.
            inForm.txtQualiDepTransfer.Text = 0
            inForm.txtNonQualiDepTransfer.Text = 0
            inForm.txtQualiACTransfer.Text = 0
            inForm.txtNonQualiACTransfer.Text = 0

            With dsTemp.Tables(0)

                If .Rows.Count > 0 Then

                    ' Each row is routed by CodeType and FromType: AP goes to the Dep boxes and
                    ' any other code type to the AC boxes, with QUALIFYING or NONQUALIFYING
                    ' choosing the column. A FromType other than those two is ignored. For
                    ' example, 500 moved out of qualifying AP gives -500, and the 200 moved in,
                    ' added by the next loop, leaves -300 in txtQualiDepTransfer.
                    For iCount_TrfDt_From = 0 To .Rows.Count - 1
                        If .Rows(iCount_TrfDt_From).Item("CodeType") = "AP" Then
                            If .Rows(iCount_TrfDt_From).Item("FromType") = "NONQUALIFYING" Then
                                inForm.txtNonQualiDepTransfer.Text = CDbl(inForm.txtNonQualiDepTransfer.Text) + CDbl(.Rows(iCount_TrfDt_From).Item("Transfer"))
                            ElseIf .Rows(iCount_TrfDt_From).Item("FromType") = "QUALIFYING" Then
                                inForm.txtQualiDepTransfer.Text = CDbl(inForm.txtQualiDepTransfer.Text) + CDbl(.Rows(iCount_TrfDt_From).Item("Transfer"))
                            End If
                        Else
                            If .Rows(iCount_TrfDt_From).Item("FromType") = "NONQUALIFYING" Then
                                inForm.txtNonQualiACTransfer.Text = CDbl(inForm.txtNonQualiACTransfer.Text) + CDbl(.Rows(iCount_TrfDt_From).Item("Transfer"))
                            ElseIf .Rows(iCount_TrfDt_From).Item("FromType") = "QUALIFYING" Then
                                inForm.txtQualiACTransfer.Text = CDbl(inForm.txtQualiACTransfer.Text) + CDbl(.Rows(iCount_TrfDt_From).Item("Transfer"))
                            End If
                        End If

                    Next

                End If
            End With
            ' Incoming transfers are matched on ToSubCategoryID and ToType and stay positive.
            sSQL = "SELECT	sum(Amount) As Transfer, DataType, CodeType, ToType" & _
                           " FROM M_QualifyingAndNon_Details" & _
                           " WHERE (FiscalYear='" & gCurrentYear & "' AND CAST(FiscalMonth AS int) ='" & sFiscalMonth & "')" & _
                           " AND ToSubCategoryID='" & sSubCategory & "' AND CompanyID='" & gCompanyID & "'" & _
                           " GROUP BY CodeType, DataType, ToType "

            dsTemp.Dispose()
            dsTemp = gf_ExecuteDataset(sSQL)

            With dsTemp.Tables(0)

                If .Rows.Count > 0 Then

                    For iCount_TrfDt_To = 0 To .Rows.Count - 1
                        If .Rows(iCount_TrfDt_To).Item("CodeType") = "AP" Then
                            If .Rows(iCount_TrfDt_To).Item("ToType") = "NONQUALIFYING" Then
                                inForm.txtNonQualiDepTransfer.Text = CDbl(inForm.txtNonQualiDepTransfer.Text) + CDbl(.Rows(iCount_TrfDt_To).Item("Transfer"))
                            ElseIf .Rows(iCount_TrfDt_To).Item("ToType") = "QUALIFYING" Then
                                inForm.txtQualiDepTransfer.Text = CDbl(inForm.txtQualiDepTransfer.Text) + CDbl(.Rows(iCount_TrfDt_To).Item("Transfer"))
                            End If
                        Else
                            If .Rows(iCount_TrfDt_To).Item("ToType") = "NONQUALIFYING" Then
                                inForm.txtNonQualiACTransfer.Text = CDbl(inForm.txtNonQualiACTransfer.Text) + CDbl(.Rows(iCount_TrfDt_To).Item("Transfer"))
                            ElseIf .Rows(iCount_TrfDt_To).Item("ToType") = "QUALIFYING" Then
                                inForm.txtQualiACTransfer.Text = CDbl(inForm.txtQualiACTransfer.Text) + CDbl(.Rows(iCount_TrfDt_To).Item("Transfer"))
                            End If
                        End If

                    Next

                End If
            End With

            ' Reads this month's saved amounts. Each row's CodeType and DataType pick its three
            ' text boxes, mirroring the four passes in gf_SaveRecord.
            sSQL = "select * FROM Select_QualifyingandNon " & _
                        "WHERE CompanyID ='" & gCompanyID & "' AND FiscalYear ='" & gCurrentYear & "' " & _
                        "AND SubCategoryID ='" & sSubCategory & "' AND CAST(FiscalMonth AS int) ='" & sFiscalMonth & "' " & _
                        "AND CompanyID='" & gCompanyID & "'"


            dsTemp.Dispose()
            dsTemp = gf_ExecuteDataset(sSQL)

            With dsTemp.Tables(0)
                If .Rows.Count > 0 Then
                    ' Setting the combos from the first row lines the screen up with the stored
                    ' record, and cmbYear is locked while a saved record is shown.
                    inForm.cmbMainCat.SelectedValue = .Rows(0).Item("CategoryID")
                    inForm.cmbPeriod.SelectedValue = .Rows(0).Item("FiscalMonth")
                    inForm.cmbSubCat.SelectedValue = .Rows(0).Item("SubCategoryID")
                    inForm.cmbYear.Enabled = False

                    For iCount_SelectQualiNon = 0 To .Rows.Count - 1
                        If .Rows(iCount_SelectQualiNon).Item("CodeType") = "AP" Then
                            If .Rows(iCount_SelectQualiNon).Item("DataType") = "QUALIFYING" Then
                                inForm.txtQualiDepHistoricalAdj.Text = .Rows(iCount_SelectQualiNon).Item("HistoricalAdjustment")
                                inForm.txtQualiDepAdditions.Text = .Rows(iCount_SelectQualiNon).Item("Addition")
                                inForm.txtQualiDepDisposal.Text = .Rows(iCount_SelectQualiNon).Item("Disposal")
                            Else
                                inForm.txtNonQualiDepHistoricalAdj.Text = .Rows(iCount_SelectQualiNon).Item("HistoricalAdjustment")
                                inForm.txtNonQualiDepAdditions.Text = .Rows(iCount_SelectQualiNon).Item("Addition")
                                inForm.txtNonQualiDepDisposal.Text = .Rows(iCount_SelectQualiNon).Item("Disposal")
                            End If
                        Else
                            If .Rows(iCount_SelectQualiNon).Item("DataType") = "QUALIFYING" Then
                                inForm.txtQualiACHistoricalAdj.Text = .Rows(iCount_SelectQualiNon).Item("HistoricalAdjustment")
                                inForm.txtQualiACAdditions.Text = .Rows(iCount_SelectQualiNon).Item("Addition")
                                inForm.txtQualiACDisposal.Text = .Rows(iCount_SelectQualiNon).Item("Disposal")
                            Else
                                inForm.txtNonQualiACHistoricalAdj.Text = .Rows(iCount_SelectQualiNon).Item("HistoricalAdjustment")
                                inForm.txtNonQualiACAdditions.Text = .Rows(iCount_SelectQualiNon).Item("Addition")
                                inForm.txtNonQualiACDisposal.Text = .Rows(iCount_SelectQualiNon).Item("Disposal")
                            End If
                        End If
                    Next
                Else
                    ' When nothing is saved for this month, every entry box is reset to 0, so
                    ' CalGrandTotal finds numeric text in them.
                    inForm.txtQualiDepHistoricalAdj.Text = 0
                    inForm.txtQualiDepAdditions.Text = 0
                    inForm.txtQualiDepDisposal.Text = 0

                    inForm.txtNonQualiDepHistoricalAdj.Text = 0
                    inForm.txtNonQualiDepAdditions.Text = 0
                    inForm.txtNonQualiDepDisposal.Text = 0

                    inForm.txtQualiACHistoricalAdj.Text = 0
                    inForm.txtQualiACAdditions.Text = 0
                    inForm.txtQualiACDisposal.Text = 0

                    inForm.txtNonQualiACHistoricalAdj.Text = 0
                    inForm.txtNonQualiACAdditions.Text = 0
                    inForm.txtNonQualiACDisposal.Text = 0

                End If
            End With


            ' The sub-category master row supplies the financing type and the main category. If
            ' the row is missing, both combos keep their current selection.
            sSQL = "select * FROM M_SubCategory " & _
                        "WHERE  SubCategoryID ='" & sSubCategory & _
                        "' AND CompanyID='" & gCompanyID & "'"

            dsTemp.Dispose()
            dsTemp = gf_ExecuteDataset(sSQL)
            With dsTemp.Tables(0)
                If .Rows.Count > 0 Then
                    inForm.cmbType.SelectedValue = .Rows(0).Item("TypeOfFinancingCode")
                    inForm.cmbMainCat.SelectedValue = .Rows(0).Item("CategoryID")
                End If
            End With

            ' Reselects the requested sub-category after the main-category change above, so the
            ' combo ends on sSubCategory. An empty string skips this step.
            If Not sSubCategory = "" Then
                inForm.cmbSubCat.SelectedValue = sSubCategory
            End If
            ' Runs last because the carried-forward boxes depend on the BF, transfer and amount
            ' boxes filled above.
            CalGrandTotal(inForm)

        Catch ex As Exception
            gclsError.gf_ErrorHandler(ex, True)
        End Try

    End Sub

    ''' <summary>
    ''' Computes the four brought-forward boxes for a sub-category as of sFiscalMonth. Each box is
    ''' the sum of four parts: the previous year's month-99 transfers (outgoing negated, incoming
    ''' positive), the previous year's month-99 net amount (Addition + HistoricalAdjustment -
    ''' Disposal), the current year's net amount for months before sFiscalMonth, and
    ''' gf_CalTransfer's transfers for those same months. A Nothing sub-category leaves the boxes
    ''' untouched.
    ''' </summary>
    Private Sub RetrieveBF(ByRef inForm As M_QualifyingAndNon, ByRef sSubCategory As String, ByRef sFiscalMonth As String)

        Dim dsTemp As System.Data.DataSet
        Dim sSQL, sPrevFinancialYear As String
        Dim iCount_TrfDt_From As Integer
        Dim iCount_TrfDt_To As Integer
        Dim iCount_SelectQualiNon As Integer
        Dim dCurrent_APNonQulifying As Double
        Dim dCurrent_APQulifying As Double
        Dim dCurrent_CSRNonQulifying As Double
        Dim dCurrent_CSRQulifying As Double
        Dim dTotal_APQulifying As Double
        Dim dTotal_APNonQulifying As Double
        Dim dTotal_CSRQulifying As Double
        Dim dTotal_CSRNonQulifying As Double
        Dim Total_APQulify_TransferFromTo As Double
        Dim Total_APNonQulify_TransferFromTo As Double
        Dim Total_CSRQulify_TransferFromTo As Double
        Dim Total_CSRNonQulify_TransferFromTo As Double
        Dim dTotal_APQulifying_BF_Trf As Double
        Dim dTotal_APNonQulifying_BF_Trf As Double
        Dim dTotal_CSRQulifying_BF_Trf As Double
        Dim dTotal_CSRNonQulifying_BF_Trf As Double

        ' Supplies the year used by the two prior-year transfer queries and the prior-year amount
        ' query below.
        sPrevFinancialYear = retrievePreviousFinancialYear()

        If sSubCategory Is Nothing Then

        Else

            ' Only previous-year rows with month 99 are read here. GROUP BY returns no rows when
            ' nothing matches, so the loop then adds nothing and the totals stay 0.
            sSQL = "SELECT DataType, CodeType, Isnull(Sum(Amount)* -1,0) As TrfBF ,FromType " & _
                        "FROM M_QualifyingAndNon_Details    " & _
                        "WHERE (FiscalYear='" & sPrevFinancialYear & "' AND CAST(FiscalMonth AS int) ='99') " & _
                        "AND FromSubCategoryID='" & sSubCategory & "' AND CompanyID='" & gCompanyID & "' " & _
                        "GROUP BY CodeType, DataType,FromType"

            dsTemp = gf_ExecuteDataset(sSQL)

            With dsTemp.Tables(0)
                ' Uses the same routing as the current-month transfers: AP goes to the AP totals
                ' and other code types to the CSR totals, with FromType choosing qualifying or
                ' not. For example, -400 out and +150 in for non-qualifying CSR leaves -250 in
                ' dTotal_CSRNonQulifying_BF_Trf.
                For iCount_TrfDt_From = 0 To .Rows.Count - 1
                    If .Rows(iCount_TrfDt_From).Item("CodeType") = "AP" Then
                        If .Rows(iCount_TrfDt_From).Item("FromType") = "NONQUALIFYING" Then
                            dTotal_APNonQulifying_BF_Trf = dTotal_APNonQulifying_BF_Trf + CDbl(.Rows(iCount_TrfDt_From).Item("TrfBF"))

                        ElseIf .Rows(iCount_TrfDt_From).Item("FromType") = "QUALIFYING" Then
                            dTotal_APQulifying_BF_Trf = dTotal_APQulifying_BF_Trf + CDbl(.Rows(iCount_TrfDt_From).Item("TrfBF"))

                        End If

                    Else

                        If .Rows(iCount_TrfDt_From).Item("FromType") = "NONQUALIFYING" Then
                            dTotal_CSRNonQulifying_BF_Trf = dTotal_CSRNonQulifying_BF_Trf + CDbl(.Rows(iCount_TrfDt_From).Item("TrfBF"))

                        ElseIf .Rows(iCount_TrfDt_From).Item("FromType") = "QUALIFYING" Then
                            dTotal_CSRQulifying_BF_Trf = dTotal_CSRQulifying_BF_Trf + CDbl(.Rows(iCount_TrfDt_From).Item("TrfBF"))

                        End If
                    End If

                Next
            End With

            sSQL = "SELECT DataType, CodeType, Isnull(Sum(Amount)* 1,0) As TrfBF, ToType " & _
                    "FROM M_QualifyingAndNon_Details    " & _
                    "WHERE (FiscalYear='" & sPrevFinancialYear & "' AND CAST(FiscalMonth AS int) ='99') " & _
                    "AND ToSubCategoryID='" & sSubCategory & "' AND CompanyID='" & gCompanyID & "' " & _
                    " GROUP BY CodeType, DataType,ToType"

            dsTemp.Dispose()
            dsTemp = gf_ExecuteDataset(sSQL)

            With dsTemp.Tables(0)
                For iCount_TrfDt_To = 0 To .Rows.Count - 1
                    If .Rows(iCount_TrfDt_To).Item("CodeType") = "AP" Then
                        If .Rows(iCount_TrfDt_To).Item("ToType") = "NONQUALIFYING" Then
                            dTotal_APNonQulifying_BF_Trf = dTotal_APNonQulifying_BF_Trf + CDbl(.Rows(iCount_TrfDt_To).Item("TrfBF"))

                        ElseIf .Rows(iCount_TrfDt_To).Item("ToType") = "QUALIFYING" Then
                            dTotal_APQulifying_BF_Trf = dTotal_APQulifying_BF_Trf + CDbl(.Rows(iCount_TrfDt_To).Item("TrfBF"))

                        End If

                    Else

                        If .Rows(iCount_TrfDt_To).Item("ToType") = "NONQUALIFYING" Then
                            dTotal_CSRNonQulifying_BF_Trf = dTotal_CSRNonQulifying_BF_Trf + CDbl(.Rows(iCount_TrfDt_To).Item("TrfBF"))

                        ElseIf .Rows(iCount_TrfDt_To).Item("ToType") = "QUALIFYING" Then
                            dTotal_CSRQulifying_BF_Trf = dTotal_CSRQulifying_BF_Trf + CDbl(.Rows(iCount_TrfDt_To).Item("TrfBF"))

                        End If
                    End If

                Next
            End With
            ' gf_CalTransfer adds into the four ByRef totals rather than setting them. These
            ' locals start at 0, so afterward they hold only this year's transfers for months
            ' before sFiscalMonth.
            Call Me.gf_CalTransfer(inForm, sSubCategory, sFiscalMonth, Total_APQulify_TransferFromTo, Total_APNonQulify_TransferFromTo, Total_CSRQulify_TransferFromTo, Total_CSRNonQulify_TransferFromTo)

            ' GROUP BY CodeType, DataType yields at most one row per pair. Assigning each row's
            ' PrvBF below, where the leading plus is only a sign, therefore gives each total its
            ' single grouped value.
            sSQL = "SELECT DataType, CodeType, ISNULL(SUM(Addition)  + SUM(HistoricalAdjustment) - SUM(Disposal),0) As PrvBF FROM Select_QualifyingandNon WHERE (FiscalYear='" & sPrevFinancialYear & "' AND CAST(FiscalMonth AS int) ='99') " & _
                  "AND SubCategoryID='" & sSubCategory & "' AND CompanyID='" & gCompanyID & "' " & _
                  " GROUP BY CodeType, DataType"

            dsTemp.Dispose()
            dsTemp = gf_ExecuteDataset(sSQL)

            With dsTemp.Tables(0)
                For iCount_SelectQualiNon = 0 To .Rows.Count - 1
                    If .Rows(iCount_SelectQualiNon).Item("CodeType") = "AP" Then
                        If .Rows(iCount_SelectQualiNon).Item("DataType") = "QUALIFYING" Then
                            dTotal_APQulifying = +.Rows(iCount_SelectQualiNon).Item("PrvBF")
                        Else
                            dTotal_APNonQulifying = +.Rows(iCount_SelectQualiNon).Item("PrvBF")
                        End If
                    Else
                        If .Rows(iCount_SelectQualiNon).Item("DataType") = "QUALIFYING" Then
                            dTotal_CSRQulifying = +.Rows(iCount_SelectQualiNon).Item("PrvBF")
                        Else
                            dTotal_CSRNonQulifying = +.Rows(iCount_SelectQualiNon).Item("PrvBF")
                        End If
                    End If
                Next
            End With


            ' The month filter is strictly less than sFiscalMonth. For month 4, months 1 to 3
            ' count, and month 4's own amounts are left to the entry boxes; SQL Server converts
            ' the quoted month to int for the comparison.
            sSQL = "SELECT DataType, CodeType, ISNULL(SUM(Addition)  + SUM(HistoricalAdjustment) - SUM(Disposal),0) As PrvBF FROM Select_QualifyingandNon WHERE (FiscalYear='" & gCurrentYear & "' AND CAST(FiscalMonth AS int) <'" & sFiscalMonth & "') " & _
                    "AND SubCategoryID='" & sSubCategory & "' AND CompanyID='" & gCompanyID & "' " & _
                    " GROUP BY CodeType, DataType"

            dsTemp.Dispose()
            dsTemp = gf_ExecuteDataset(sSQL)
            With dsTemp.Tables(0)
                For iCount_SelectQualiNon = 0 To .Rows.Count - 1
                    If .Rows(iCount_SelectQualiNon).Item("CodeType") = "AP" Then
                        If .Rows(iCount_SelectQualiNon).Item("DataType") = "QUALIFYING" Then
                            dCurrent_APQulifying = +.Rows(iCount_SelectQualiNon).Item("PrvBF")
                        Else
                            dCurrent_APNonQulifying = +.Rows(iCount_SelectQualiNon).Item("PrvBF")
                        End If
                    Else
                        If .Rows(iCount_SelectQualiNon).Item("DataType") = "QUALIFYING" Then
                            dCurrent_CSRQulifying = +.Rows(iCount_SelectQualiNon).Item("PrvBF")
                        Else
                            dCurrent_CSRNonQulifying = +.Rows(iCount_SelectQualiNon).Item("PrvBF")
                        End If
                    End If
                Next
            End With
            ' For example, prior-year transfers of -250, a prior-year net of 5000, this year's
            ' earlier months at 1200 and their transfers at 300 give 6250 in the box. The Double
            ' result becomes text on assignment.
            inForm.txtQualiACBalBF.Text = dTotal_CSRQulifying_BF_Trf + dTotal_CSRQulifying + dCurrent_CSRQulifying + Total_CSRQulify_TransferFromTo
            inForm.txtNonQualiACBalBF.Text = dTotal_CSRNonQulifying_BF_Trf + dTotal_CSRNonQulifying + dCurrent_CSRNonQulifying + Total_CSRNonQulify_TransferFromTo
            inForm.txtQualiDepBalBF.Text = dTotal_APQulifying_BF_Trf + dTotal_APQulifying + dCurrent_APQulifying + Total_APQulify_TransferFromTo
            inForm.txtNonQualiDepBalBF.Text = dTotal_APNonQulifying_BF_Trf + dTotal_APNonQulifying + dCurrent_APNonQulifying + Total_APNonQulify_TransferFromTo
        End If
    End Sub

    ''' <summary>
    ''' Carried forward = BF + historical adjustment + additions - disposal + transfer, for each of
    ''' the four columns. For example, 1000 + 50 + 200 - 100 + (-300) = 850. Every box must hold
    ''' numeric text because CDbl is applied directly, and with no Try here, a conversion error goes
    ''' to the caller's handler.
    ''' </summary>
    Private Sub CalGrandTotal(ByRef inForm As M_QualifyingAndNon)

        inForm.txtQualiDepBalCF.Text = CDbl(inForm.txtQualiDepBalBF.Text) + CDbl(inForm.txtQualiDepHistoricalAdj.Text) + CDbl(inForm.txtQualiDepAdditions.Text) - CDbl(inForm.txtQualiDepDisposal.Text) + CDbl(inForm.txtQualiDepTransfer.Text)
        inForm.txtNonQualiDepBalCF.Text = CDbl(inForm.txtNonQualiDepBalBF.Text) + CDbl(inForm.txtNonQualiDepHistoricalAdj.Text) + CDbl(inForm.txtNonQualiDepAdditions.Text) - CDbl(inForm.txtNonQualiDepDisposal.Text) + CDbl(inForm.txtNonQualiDepTransfer.Text)

        inForm.txtQualiACBalCF.Text = CDbl(inForm.txtQualiACBalBF.Text) + CDbl(inForm.txtQualiACHistoricalAdj.Text) + CDbl(inForm.txtQualiACAdditions.Text) - CDbl(inForm.txtQualiACDisposal.Text) + CDbl(inForm.txtQualiACTransfer.Text)
        inForm.txtNonQualiACBalCF.Text = CDbl(inForm.txtNonQualiACBalBF.Text) + CDbl(inForm.txtNonQualiACHistoricalAdj.Text) + CDbl(inForm.txtNonQualiACAdditions.Text) - CDbl(inForm.txtNonQualiACDisposal.Text) + CDbl(inForm.txtNonQualiACTransfer.Text)

    End Sub

    ''' <summary>
    ''' Moves cmbPeriod to the month after the latest saved month for the selected sub-category. If
    ''' that latest month already equals retrieveMaxPeriod(""), the combo stays on it. For example,
    ''' saved months up to 3 with a maximum period of 12 select "4", while saved months up to 12
    ''' select "12". With no saved month, or no sub-category chosen, the selection is unchanged.
    ''' </summary>
    Private Sub retrieveNextPeriod(ByRef inform As M_QualifyingAndNon)
        Dim dsTemp As System.Data.DataSet
        Dim sMaxPeriod, sMaxMonth, sSQL, sCurrentMonth As String
        Try

            'Edited 2010- I'd added an SQL statement in order to covered the issue of allow user to retrieve Max Period without DB updated.
            sMaxPeriod = retrieveMaxPeriod("")
            If inform.cmbSubCat.SelectedValue Is Nothing Then
                Exit Sub
            End If
            ' Month 99 rows are excluded, so they never count as the latest month.
            sSQL = "SELECT MAX(CAST(FiscalMonth AS int)) As MaxMonth " & _
                                                    "FROM M_QualifyingAndNon_Main " & _
                                                    "WHERE CompanyID ='" _
                                                    & gCompanyID & "' " & _
                                                    "AND FiscalYear ='" & gCurrentYear & "'" & _
                                                    " AND SubCategoryID='" & inform.cmbSubCat.SelectedValue & "'" & _
                                                    " AND CAST(FiscalMonth as int)<>'99'"

            dsTemp = clsConnection.gf_ExecuteDataset(sSQL)

            sCurrentMonth = inform.cmbPeriod.SelectedValue
            With dsTemp.Tables(0)
                If .Rows.Count > 0 Then
                    ' MAX over no rows returns one row holding NULL, so the DBNull test, not the
                    ' row count, is what detects a sub-category with nothing saved.
                    If Not IsDBNull(.Rows(0).Item("MaxMonth")) Then
                        sMaxMonth = .Rows(0).Item("MaxMonth")

                        ' Both sides are strings, so this is an exact text comparison, such as
                        ' "12" against "12".
                        If sMaxMonth <> sMaxPeriod Then
                            ' The Integer sum is converted back to a string on assignment, so the
                            ' combo receives a value such as "4".
                            sCurrentMonth = CInt(sMaxMonth) + 1
                            inform.cmbPeriod.SelectedValue = sCurrentMonth
                        Else
                            inform.cmbPeriod.SelectedValue = sMaxMonth
                        End If
                    End If
                End If
            End With
        Catch ex As Exception
            gclsError.gf_ErrorHandler(ex, True)
        End Try
    End Sub

    ''' <summary>
    ''' Returns, as an untyped value, how many rows the view holds for the sub-category and month in
    ''' the current year; 0 means nothing is saved. After an exception is reported, the result is
    ''' Nothing.
    ''' </summary>
    Public Function gf_CheckRow(ByRef inForm As M_QualifyingAndNon, ByRef sSubCategory As String, ByRef sFiscalMonth As String)
        Dim dsTemp As System.Data.DataSet
        Dim sSQL As String
        Dim iCount As Integer
        Try

            sSQL = "select * FROM Select_QualifyingandNon " & _
                        "WHERE CompanyID ='" & gCompanyID & "' AND FiscalYear ='" & gCurrentYear & "' " & _
                        "AND SubCategoryID ='" & sSubCategory & "' AND CAST(FiscalMonth AS int) ='" & sFiscalMonth & "' "

            dsTemp = gf_ExecuteDataset(sSQL)
            iCount = dsTemp.Tables(0).Rows.Count
            gf_CheckRow = iCount

        Catch ex As Exception
            gclsError.gf_ErrorHandler(ex, True)
        End Try
    End Function
    ''' <summary>
    ''' Adds this year's transfers for months before sFiscalMonth into the four ByRef totals.
    ''' Amounts out of the sub-category are negated and amounts into it are positive, each routed by
    ''' CodeType (AP or other) and by FromType or ToType. The totals are added to rather than reset,
    ''' so callers pass zeroed variables, as RetrieveBF does. There is no error handler here, so
    ''' failures propagate to the caller.
    ''' </summary>
    Public Sub gf_CalTransfer(ByRef inForm As M_QualifyingAndNon, ByRef sSubCategory As String, ByRef sFiscalMonth As String, ByRef TTrf_APQuanlifying As Double, ByRef TTrf_APNonQuanlifying As Double, ByRef TTrf_CSRQuanlifying As Double, ByRef TTrf_CSRNonQuanlifying As Double)
        Dim dsTemp As System.Data.DataSet
        Dim sSQL As String
        Dim iCount_TrfDt_From As Integer
        Dim iCount_TrfDt_To As Integer


        ' The filter is strictly before sFiscalMonth, so for month 1 no earlier month qualifies
        ' and the totals stay as they were passed in.
        sSQL = "SELECT	Isnull(sum(Amount)*-1,0) As Transfer, DataType, CodeType, FromType" & _
                 " FROM M_QualifyingAndNon_Details" & _
                 " WHERE (FiscalYear='" & gCurrentYear & "' AND CAST(FiscalMonth AS int) <'" & sFiscalMonth & "')" & _
                 " AND FromSubCategoryID='" & sSubCategory & "' AND CompanyID='" & gCompanyID & "'" & _
                 " GROUP BY CodeType, DataType, FromType "

        dsTemp = gf_ExecuteDataset(sSQL)


        With dsTemp.Tables(0)

            For iCount_TrfDt_From = 0 To .Rows.Count - 1
                If .Rows(iCount_TrfDt_From).Item("CodeType") = "AP" Then
                    If .Rows(iCount_TrfDt_From).Item("FromType") = "NONQUALIFYING" Then
                        TTrf_APNonQuanlifying = TTrf_APNonQuanlifying + CDbl(.Rows(iCount_TrfDt_From).Item("Transfer"))
                    ElseIf .Rows(iCount_TrfDt_From).Item("FromType") = "QUALIFYING" Then
                        TTrf_APQuanlifying = TTrf_APQuanlifying + CDbl(.Rows(iCount_TrfDt_From).Item("Transfer"))
                    End If
                Else
                    If .Rows(iCount_TrfDt_From).Item("FromType") = "NONQUALIFYING" Then
                        TTrf_CSRNonQuanlifying = TTrf_CSRNonQuanlifying + CDbl(.Rows(iCount_TrfDt_From).Item("Transfer"))
                    ElseIf .Rows(iCount_TrfDt_From).Item("FromType") = "QUALIFYING" Then
                        TTrf_CSRQuanlifying = TTrf_CSRQuanlifying + CDbl(.Rows(iCount_TrfDt_From).Item("Transfer"))
                    End If
                End If
            Next

        End With
        ' The incoming side covers the same months and stays positive. For example, 600 out and
        ' 250 in for qualifying AP leave -350 in TTrf_APQuanlifying.
        sSQL = "SELECT	Isnull(sum(Amount),0) As Transfer, DataType, CodeType, ToType" & _
                       " FROM M_QualifyingAndNon_Details" & _
                       " WHERE (FiscalYear='" & gCurrentYear & "' AND CAST(FiscalMonth AS int) <'" & sFiscalMonth & "')" & _
                       " AND ToSubCategoryID='" & sSubCategory & "' AND CompanyID='" & gCompanyID & "'" & _
                       " GROUP BY CodeType, DataType, ToType "

        dsTemp.Dispose()
        dsTemp = gf_ExecuteDataset(sSQL)

        With dsTemp.Tables(0)

            For iCount_TrfDt_To = 0 To .Rows.Count - 1
                If .Rows(iCount_TrfDt_To).Item("CodeType") = "AP" Then
                    If .Rows(iCount_TrfDt_To).Item("ToType") = "NONQUALIFYING" Then
                        TTrf_APNonQuanlifying = TTrf_APNonQuanlifying + CDbl(.Rows(iCount_TrfDt_To).Item("Transfer"))
                    ElseIf .Rows(iCount_TrfDt_To).Item("ToType") = "QUALIFYING" Then
                        TTrf_APQuanlifying = TTrf_APQuanlifying + CDbl(.Rows(iCount_TrfDt_To).Item("Transfer"))
                    End If
                Else
                    If .Rows(iCount_TrfDt_To).Item("ToType") = "NONQUALIFYING" Then
                        TTrf_CSRNonQuanlifying = TTrf_CSRNonQuanlifying + CDbl(.Rows(iCount_TrfDt_To).Item("Transfer"))
                    ElseIf .Rows(iCount_TrfDt_To).Item("ToType") = "QUALIFYING" Then
                        TTrf_CSRQuanlifying = TTrf_CSRQuanlifying + CDbl(.Rows(iCount_TrfDt_To).Item("Transfer"))
                    End If
                End If
            Next

        End With

    End Sub
    ''' <summary>
    ''' Rebinds the summary grid to the current year's saved records, excluding month 99, with sType
    ''' choosing the filter: "1" applies none, "2" filters by cboPeriod, "3" by cboSCat and "4" by
    ''' both. The four queries share the same joins, grouping and ordering, so the columns hidden or
    ''' renamed below exist in each. Any other sType runs no query.
    ''' </summary>
    Public Sub SummarySelectTab(ByRef inForm As M_QualifyingAndNon, ByRef sType As String)
        Dim TempTable As System.Data.DataSet
        Try
            If sType = "1" Then
                TempTable = clsConnection.gf_ExecuteDataset("SELECT M_QualifyingAndNon_Main.CompanyID, M_QualifyingAndNon_Main.SubCategoryID, M_QualifyingAndNon_Main.FiscalYear, " & _
                                                            "M_QualifyingAndNon_Main.FinanceType, (M_SystemParameter.Description) as FinanceType2, (M_MainCategory.Description) as MainCategory , " & _
                                                            "(M_SubCategory.Description) as SubCategory, M_QualifyingAndNon_Main.FiscalMonth " & _
                                                            "From M_QualifyingAndNon_Main " & _
                                                            "INNER JOIN M_SubCategory ON M_QualifyingAndNon_Main.SubCategoryID = M_SubCategory.SubCategoryID " & _
                                                            "AND M_QualifyingAndNon_Main.CompanyID = M_SubCategory.CompanyID " & _
                                                            "INNER JOIN  M_MainCategory ON M_SubCategory.CategoryID = M_MainCategory.CategoryID " & _
                                                            "INNER JOIN  M_SystemParameter ON M_QualifyingAndNon_Main.FinanceType=M_SystemParameter.ParameterID " & _
                                                            "Where M_QualifyingAndNon_Main.CompanyID = '" & gCompanyID & "' AND M_SubCategory.CompanyID='" & gCompanyID & "' AND M_MainCategory.CompanyID='" & _
                                                            gCompanyID & "' AND M_QualifyingAndNon_Main.FiscalYear= '" & gCurrentYear & "' AND CAST(M_QualifyingAndNon_Main.FiscalMonth as int)<> '99' " & _
                                                            "Group By M_QualifyingAndNon_Main.CompanyID," & _
                                                            "M_QualifyingAndNon_Main.SubCategoryID, M_QualifyingAndNon_Main.FiscalYear, M_QualifyingAndNon_Main.FinanceType, M_SystemParameter.Description," & _
                                                            "M_SubCategory.Description,M_MainCategory.Description, M_QualifyingAndNon_Main.FiscalMonth Order by CAST(M_QualifyingAndNon_Main.FiscalMonth AS int)")


            ElseIf sType = "2" Then

                ' Unlike the integer comparisons elsewhere, FiscalMonth is compared here without
                ' CAST against cboPeriod's value, which itself comes from M_Period.FiscalMonth.
                TempTable = clsConnection.gf_ExecuteDataset("SELECT M_QualifyingAndNon_Main.CompanyID, M_QualifyingAndNon_Main.SubCategoryID, M_QualifyingAndNon_Main.FiscalYear, " & _
                                                           "M_QualifyingAndNon_Main.FinanceType, (M_SystemParameter.Description) as FinanceType2, (M_MainCategory.Description) as MainCategory , " & _
                                                           "(M_SubCategory.Description) as SubCategory, M_QualifyingAndNon_Main.FiscalMonth " & _
                                                           "From M_QualifyingAndNon_Main " & _
                                                           "INNER JOIN M_SubCategory ON M_QualifyingAndNon_Main.SubCategoryID = M_SubCategory.SubCategoryID " & _
                                                           "AND M_QualifyingAndNon_Main.CompanyID = M_SubCategory.CompanyID " & _
                                                           "INNER JOIN  M_MainCategory ON M_SubCategory.CategoryID = M_MainCategory.CategoryID " & _
                                                           "INNER JOIN  M_SystemParameter ON M_QualifyingAndNon_Main.FinanceType=M_SystemParameter.ParameterID " & _
                                                           "Where M_QualifyingAndNon_Main.CompanyID = '" & gCompanyID & "' " & _
                                                           "AND M_SubCategory.CompanyID='" & gCompanyID & "' " & _
                                                           "AND M_MainCategory.CompanyID='" & gCompanyID & "' " & _
                                                           "AND M_QualifyingAndNon_Main.FiscalYear= '" & gCurrentYear & "' " & _
                                                           "AND CAST(M_QualifyingAndNon_Main.FiscalMonth as int)<> '99' " & _
                                                           "AND M_QualifyingAndNon_Main.FiscalMonth = '" & inForm.cboPeriod.SelectedValue & "'" & _
                                                           "Group By M_QualifyingAndNon_Main.CompanyID," & _
                                                           "M_QualifyingAndNon_Main.SubCategoryID, " & _
                                                           "M_QualifyingAndNon_Main.FiscalYear, M_QualifyingAndNon_Main.FinanceType, " & _
                                                           "M_SystemParameter.Description,M_SubCategory.Description,M_MainCategory.Description, " & _
                                                           "M_QualifyingAndNon_Main.FiscalMonth " & _
                                                           "Order by CAST(M_QualifyingAndNon_Main.FiscalMonth AS int)")
            ElseIf sType = "3" Then

                TempTable = clsConnection.gf_ExecuteDataset("SELECT M_QualifyingAndNon_Main.CompanyID, M_QualifyingAndNon_Main.SubCategoryID, M_QualifyingAndNon_Main.FiscalYear, " & _
                                                           "M_QualifyingAndNon_Main.FinanceType, (M_SystemParameter.Description) as FinanceType2, (M_MainCategory.Description) as MainCategory , " & _
                                                           "(M_SubCategory.Description) as SubCategory, M_QualifyingAndNon_Main.FiscalMonth " & _
                                                           "From M_QualifyingAndNon_Main " & _
                                                           "INNER JOIN M_SubCategory ON M_QualifyingAndNon_Main.SubCategoryID = M_SubCategory.SubCategoryID " & _
                                                           "AND M_QualifyingAndNon_Main.CompanyID = M_SubCategory.CompanyID " & _
                                                           "INNER JOIN  M_MainCategory ON M_SubCategory.CategoryID = M_MainCategory.CategoryID " & _
                                                           "INNER JOIN  M_SystemParameter ON M_QualifyingAndNon_Main.FinanceType=M_SystemParameter.ParameterID " & _
                                                           "Where M_QualifyingAndNon_Main.CompanyID = '" & gCompanyID & "' " & _
                                                           "AND M_SubCategory.CompanyID='" & gCompanyID & "' " & _
                                                           "AND M_MainCategory.CompanyID='" & gCompanyID & "' " & _
                                                           "AND M_QualifyingAndNon_Main.FiscalYear= '" & gCurrentYear & "' " & _
                                                           "AND CAST(M_QualifyingAndNon_Main.FiscalMonth as int)<> '99' " & _
                                                           "AND M_QualifyingAndNon_Main.SubCategoryID = '" & inForm.cboSCat.SelectedValue & "'" & _
                                                           "Group By M_QualifyingAndNon_Main.CompanyID," & _
                                                           "M_QualifyingAndNon_Main.SubCategoryID, " & _
                                                           "M_QualifyingAndNon_Main.FiscalYear, M_QualifyingAndNon_Main.FinanceType, " & _
                                                           "M_SystemParameter.Description,M_SubCategory.Description,M_MainCategory.Description, " & _
                                                           "M_QualifyingAndNon_Main.FiscalMonth " & _
                                                           "Order by CAST(M_QualifyingAndNon_Main.FiscalMonth AS int)")
            ElseIf sType = "4" Then

                TempTable = clsConnection.gf_ExecuteDataset("SELECT M_QualifyingAndNon_Main.CompanyID, M_QualifyingAndNon_Main.SubCategoryID, M_QualifyingAndNon_Main.FiscalYear, " & _
                                                           "M_QualifyingAndNon_Main.FinanceType, (M_SystemParameter.Description) as FinanceType2, (M_MainCategory.Description) as MainCategory , " & _
                                                           "(M_SubCategory.Description) as SubCategory, M_QualifyingAndNon_Main.FiscalMonth " & _
                                                           "From M_QualifyingAndNon_Main " & _
                                                           "INNER JOIN M_SubCategory ON M_QualifyingAndNon_Main.SubCategoryID = M_SubCategory.SubCategoryID " & _
                                                           "AND M_QualifyingAndNon_Main.CompanyID = M_SubCategory.CompanyID " & _
                                                           "INNER JOIN  M_MainCategory ON M_SubCategory.CategoryID = M_MainCategory.CategoryID " & _
                                                           "INNER JOIN  M_SystemParameter ON M_QualifyingAndNon_Main.FinanceType=M_SystemParameter.ParameterID " & _
                                                           "Where M_QualifyingAndNon_Main.CompanyID = '" & gCompanyID & "' " & _
                                                           "AND M_SubCategory.CompanyID='" & gCompanyID & "' " & _
                                                           "AND M_MainCategory.CompanyID='" & gCompanyID & "' " & _
                                                           "AND M_QualifyingAndNon_Main.FiscalYear= '" & gCurrentYear & "' " & _
                                                           "AND CAST(M_QualifyingAndNon_Main.FiscalMonth as int)<> '99' " & _
                                                           "AND M_QualifyingAndNon_Main.FiscalMonth = '" & inForm.cboPeriod.SelectedValue & "'" & _
                                                           "AND M_QualifyingAndNon_Main.SubCategoryID = '" & inForm.cboSCat.SelectedValue & "'" & _
                                                           "Group By M_QualifyingAndNon_Main.CompanyID," & _
                                                           "M_QualifyingAndNon_Main.SubCategoryID, " & _
                                                           "M_QualifyingAndNon_Main.FiscalYear, M_QualifyingAndNon_Main.FinanceType, " & _
                                                           "M_SystemParameter.Description,M_SubCategory.Description,M_MainCategory.Description, " & _
                                                           "M_QualifyingAndNon_Main.FiscalMonth " & _
                                                           "Order by CAST(M_QualifyingAndNon_Main.FiscalMonth AS int)")
            End If

            ' The grid hides the key columns and renames the headers. These names come from the
            ' SELECT lists and aliases above, so a column renamed there has to be renamed here as
            ' well.
            inForm.dgNonDeductibleExpenses.DataSource = TempTable.Tables(0)
            inForm.dgNonDeductibleExpenses.Refresh()

            inForm.dgNonDeductibleExpenses.Columns.Item("CompanyID").Visible = False
            inForm.dgNonDeductibleExpenses.Columns.Item("SubCategoryID").Visible = False
            inForm.dgNonDeductibleExpenses.Columns.Item("FinanceType").Visible = False

            inForm.dgNonDeductibleExpenses.Columns.Item("FiscalYear").HeaderText = "Year"
            inForm.dgNonDeductibleExpenses.Columns.Item("FinanceType2").HeaderText = "Type Of Financing"
            inForm.dgNonDeductibleExpenses.Columns.Item("MainCategory").HeaderText = "Main Category"
            inForm.dgNonDeductibleExpenses.Columns.Item("SubCategory").HeaderText = "Sub Category"
            inForm.dgNonDeductibleExpenses.Columns.Item("FiscalMonth").HeaderText = "Period"

        Catch ex As Exception
            gclsError.gf_ErrorHandler(ex, True)
        End Try
    End Sub
    ''' <summary>
    ''' Sets dTotalCarryForward to the sub-category's qualifying CSR total, excluding this month's
    ''' saved HistoricalAdjustment + Addition. It adds current-year transfers over all months
    ''' (outgoing negated, incoming positive), the previous year's month-99 net amount and
    ''' transfers, and the current year's net amount up to retrieveMaxPeriod(""), then subtracts
    ''' this month's saved qualifying amount. For example, transfers of -200, a prior year of 6000
    ''' and this year's 3200, which includes a saved 2000 for the month, give 7000.
    ''' </summary>
    Private Sub retrieveCFQualiAndNon(ByRef sSubCategory As String, ByRef sFiscalMonth As String, ByRef dTotalCarryForward As Double)
        Dim dQualifyingAmount As Double
        Dim dTransferFrom As Double
        Dim dLastTransaction As Double
        Dim dsTemp As System.Data.DataSet
        Dim sSQL As String
        Try

            ' Resetting the ByRef total first means that a failure before the final line leaves 0
            ' rather than the caller's earlier value.
            dQualifyingAmount = 0
            dTransferFrom = 0
            dLastTransaction = 0
            dTotalCarryForward = 0

            ' Without SUM, this query reads only the first matching row, and if nothing is saved
            ' for the month the amount stays 0. ISNULL also covers a null in either column, since
            ' adding NULL gives NULL.
            sSQL = "SELECT ISNULL(HistoricalAdjustment + Addition,0) AS QualifyingAmount " & _
                "FROM Select_QualifyingandNon WHERE " & _
                "DataType ='QUALIFYING' AND CodeType='CSR' AND " & _
                " FiscalYear ='" & gCurrentYear & _
                "' AND CompanyID='" & gCompanyID & _
                "' AND  SubCategoryID='" & sSubCategory & _
                "' AND CAST(FiscalMonth AS int)='" & sFiscalMonth & "'"

            dsTemp = clsConnection.gf_ExecuteDataset(sSQL)

            With dsTemp.Tables(0)
                If .Rows.Count > 0 Then
                    dQualifyingAmount = .Rows(0).Item("QualifyingAmount")
                End If
            End With

            dsTemp.Dispose()
            'Calculate Transfer From
            sSQL = "SELECT ISNULL(SUM(Amount),0)*-1 AS TransferFrom " & _
            "FROM M_QualifyingAndNon_Details " & _
            "WHERE CompanyID='" & gCompanyID & _
            "' AND FromSubCategoryID='" & sSubCategory & _
            "' AND FiscalYear='" & gCurrentYear & _
            "' AND FromType ='QUALIFYING'" & _
            " AND CodeType='CSR'"

            ' The transfer queries have no month filter, so every month of the current year
            ' counts, unlike gf_CalTransfer, which stops before the chosen month.
            dsTemp = clsConnection.gf_ExecuteDataset(sSQL)

            With dsTemp.Tables(0)
                If .Rows.Count > 0 Then
                    dTransferFrom = .Rows(0).Item("TransferFrom")
                End If
            End With

            dsTemp.Dispose()

            'TransferTo
            sSQL = "SELECT ISNULL(SUM(Amount),0) AS TransferTo " & _
            "FROM M_QualifyingAndNon_Details " & _
            "WHERE CompanyID='" & gCompanyID & _
            "' AND ToSubCategoryID='" & sSubCategory & _
            "' AND FiscalYear='" & gCurrentYear & _
            "' AND ToType ='QUALIFYING'" & _
            " AND CodeType='CSR'"

            dsTemp = clsConnection.gf_ExecuteDataset(sSQL)

            With dsTemp.Tables(0)
                If .Rows.Count > 0 Then
                    ' Incoming transfers are added to the same variable as outgoing ones, so
                    ' dTransferFrom ends as the net transfer.
                    dTransferFrom += .Rows(0).Item("TransferTo")
                End If
            End With
            dsTemp.Dispose()

            'Bring Forward From Last Year
            sSQL = "SELECT ISNULL(SUM(Addition)  + SUM(HistoricalAdjustment) - SUM(Disposal),0) AS Bf_Quanlifying " & _
                "FROM Select_QualifyingandNon WHERE (FiscalYear='" & retrievePreviousFinancialYear() & _
                "' AND CAST(FiscalMonth AS int) ='99') AND SubCategoryID='" & sSubCategory & _
                "' AND CompanyID='" & gCompanyID & _
                "' AND DataType ='QUALIFYING'" & _
                " AND CodeType='CSR'"

            ' The previous year's month-99 net amount starts the brought-forward part of the
            ' total.
            dsTemp = clsConnection.gf_ExecuteDataset(sSQL)

            With dsTemp.Tables(0)
                If .Rows.Count > 0 Then
                    dLastTransaction = .Rows(0).Item("Bf_Quanlifying")
                End If
            End With

            dsTemp.Dispose()

            ' Months up to and including retrieveMaxPeriod("") count here, so the month being
            ' edited is included and then removed again through dQualifyingAmount at the end.
            sSQL = "SELECT ISNULL(SUM(Addition)  + SUM(HistoricalAdjustment) - SUM(Disposal),0) AS Bf_Quanlifying " & _
            "FROM Select_QualifyingandNon WHERE (FiscalYear='" & gCurrentYear & _
            "' AND CAST(FiscalMonth AS int) <='" & retrieveMaxPeriod("") & "') AND SubCategoryID='" & sSubCategory & _
            "' AND CompanyID='" & gCompanyID & _
            "' AND  DataType ='QUALIFYING'" & _
            " AND CodeType='CSR'"

            dsTemp = clsConnection.gf_ExecuteDataset(sSQL)

            With dsTemp.Tables(0)
                If .Rows.Count > 0 Then
                    dLastTransaction += .Rows(0).Item("Bf_Quanlifying")
                End If
            End With

            dsTemp.Dispose()
            'Transfer From
            'Bring Forward From Last Year
            sSQL = "SELECT ISNULL(Sum(Amount)* -1,0)  AS Bf_TransferFromQuanlifying" & _
            " FROM M_QualifyingAndNon_Details" & _
            " WHERE (FiscalYear='" & retrievePreviousFinancialYear() & "' AND CAST(FiscalMonth AS int) ='99') AND FromSubCategoryID='" & sSubCategory & _
            "' AND CompanyID='" & gCompanyID & _
            "' AND FromType ='QUALIFYING'" & _
            " AND CodeType='CSR'"

            ' Previous-year month-99 transfers join the brought-forward part, with outgoing
            ' amounts negated, mirroring the first two queries in RetrieveBF.
            dsTemp = clsConnection.gf_ExecuteDataset(sSQL)

            With dsTemp.Tables(0)
                If .Rows.Count > 0 Then
                    dLastTransaction += .Rows(0).Item("Bf_TransferFromQuanlifying")
                End If
            End With

            'Transfer To
            sSQL = "SELECT ISNULL(Sum(Amount)* 1,0) AS Bf_TransferToQuanlifying " & _
                " FROM M_QualifyingAndNon_Details" & _
                " WHERE (FiscalYear='" & retrievePreviousFinancialYear() & "' AND CAST(FiscalMonth AS int) ='99') AND ToSubCategoryID='" & sSubCategory & _
                "' AND CompanyID='" & gCompanyID & _
                "' AND ToType ='QUALIFYING'" & _
                " AND CodeType='CSR' "

            dsTemp = clsConnection.gf_ExecuteDataset(sSQL)

            With dsTemp.Tables(0)
                If .Rows.Count > 0 Then
                    dLastTransaction += .Rows(0).Item("Bf_TransferToQuanlifying")
                End If
            End With

            ' Net transfers plus the brought-forward and current-year amounts, minus this month's
            ' saved qualifying amount. gf_Validate then adds the typed values in place of that
            ' saved amount.
            dTotalCarryForward = dTransferFrom + dLastTransaction - dQualifyingAmount
        Catch ex As Exception
            gclsError.gf_ErrorHandler(ex, False)
        End Try
    End Sub
#End Region

End Class
