Option Explicit On

Imports System.Windows.Forms
Imports FinDefTax.clsConnection
Imports FinDefTax.clsExtended
Imports System.Data.SqlClient

Partial Public Class clsReport
    Inherits clsData
    ''' <summary>
    ''' Group is instance state that AddSecTreeNodes overwrites on every row, so after a call it
    ''' refers to the last node added.
    ''' </summary>
    Public TV As New TreeView
    ''' <summary>
    ''' In the code shown, only AddSecTreeNodes assigns Group. Until that method adds its first
    ''' node, Group is Nothing, and nothing in this class adds nodes to TV.
    ''' </summary>
    Public Group As TreeNode


#Region "initialization"
    ''' <summary>
    ''' Common setup for the single-period report screens: a permission check keyed by caption, then
    ''' the period list. No return value is ever set, so callers always receive False, and failures
    ''' surface only through gclsError.
    ''' </summary>
    Public Overloads Function gf_IntializeForm(ByRef inForm As System.Windows.Forms.Form) As Boolean
        ' Every step below sits inside one Try, including the permission call. A failure anywhere
        ' skips the remaining steps and goes to gf_ErrorHandler, and any controls already set up
        ' by then keep the state they reached.
        Try
            ' The caption is read before anything else touches the form, so whatever Text the form
            ' has at the moment of the call decides the permission name chosen below.
            Dim strReportName As String = inForm.Text
            ' strQuery gets no starting value. A caption that matches no Case therefore leaves it
            ' Nothing, and Nothing is what gf_Login then receives as the permission name.
            Dim strQuery As String
            ' The form caption is the only key here. It picks the permission name passed to
            ' gf_Login and must match character for character, including the double space in the
            ' Deferred Taxation summary caption. Forms passed with their own declared type reach
            ' the dedicated overloads; only a value typed as Form lands here.
            Select Case strReportName
                ' Each Case maps one exact caption to a permission name spelled like a report form
                ' type, such as Rpt_CapitalAllowance. A new single-period screen that reaches this
                ' overload needs its own Case with its caption copied exactly.
                Case "Schedule Of Capital Allowance (Provisional)"
                    strQuery = "Rpt_CapitalAllowance"
                Case "Computation of Chargeable Income"
                    strQuery = "Rpt_ChargeableIncome"
                Case "Deferred Taxation movement summary"
                    strQuery = "Rpt_DeferredTaxationSum"
                ' A form arriving with this caption gets the Rpt_Schedule0 permission. That
                ' screen's loader prints its form Text as the report title, so changing this
                ' caption also means changing this Case.
                Case "Reconciliation of Income Tax Expenses"
                    strQuery = "Rpt_Schedule0"
                Case "Deferred Taxation summary  (Summary)"
                    strQuery = "Rpt_TaxationSummary"
                Case "Deferred Taxation movement (Excluding equity component)"
                    strQuery = "Rpt_EquityMovementDetailsSummary"
                Case "Current Taxation Liabilities / (Assets)"
                    strQuery = "Rpt_CurrentTaxationLiabilities"
                ' Only the caption has to match here. The Section 108 loader prints a fixed,
                ' shorter title, so the caption and the printed heading can differ without effect.
                Case "Section 108 Tax Credit Report"
                    strQuery = "Rpt_Section108"
                ' The three "Not Recognized" captions map to the plain summary permissions, and
                ' the three "Recognized" captions further down map to the Deductible ones.
                ' Swapping those words in a caption selects the other permission name.
                Case "Industrial Adjustment Allowances (Not Recognized as Deferred Tax Assets) Summary"
                    strQuery = "Rpt_IndustrialAdjustmentAllowanceSummary"
                Case "Investment Tax Allowance (Not Recognized as Deferred Tax Assets) Summary"
                    strQuery = "Rpt_InvestmentTaxAllowanceSummary"
                Case "Reinvestment Allowance (Not Recognized as Deferred Tax Assets) Summary"
                    strQuery = "Rpt_ReinvestmentAllowanceSummary"
                ' Captions and permission names need not share words. "Utilisation of Capital
                ' Allowance Report" maps to Rpt_CapitalAllowanceSum, and "Capital Allowance
                ' Summary" maps to Rpt_TaxWrittenDownSummary.
                Case "Utilisation of Capital Allowance Report"
                    strQuery = "Rpt_CapitalAllowanceSum"
                Case "Capital Allowance Summary"
                    strQuery = "Rpt_TaxWrittenDownSummary"
                Case "Industrial Adjustment Allowances (Recognized as Deferred Tax Assets) Summary"
                    strQuery = "Rpt_IndustrialAdjustmentAllowanceDeductibleSummary"
                Case "Investment Tax Allowance (Recognized as Deferred Tax Assets) Summary"
                    strQuery = "Rpt_InvestmentTaxAllowanceDeductibleSummary"
                Case "Reinvestment Allowance (Recognized as Deferred Tax Assets) Summary"
                    strQuery = "Rpt_ReinvestmentAllowanceDeductibleSummary"
            End Select

            ' The permission call comes before the period query. The list is therefore loaded only
            ' after gf_Login returns without throwing.
            gclsLogin.gf_Login(inForm, strQuery, gGroupId)

            'Financial Period
            Dim dsYear As DataSet = gf_ExecuteStoredProcedureDataSet(CommandType.Text, "Select FiscalMonth From M_Period Where CompanyID = @CompanyID AND FiscalYear = @FiscalYear ORDER BY CAST(FiscalMonth as int)", New SqlParameter("@CompanyID", gCompanyID), New SqlParameter("@FiscalYear", gCurrentYear))
            ' The combo and label are looked up inside the form's first child control, not on the
            ' form itself. Controls("name") searches only direct children, so if cmbFromPeriod or
            ' Label1 moves out of that container, DirectCast yields Nothing and the next line
            ' throws, which the handler below catches.
            With inForm.Controls(0)
                ' If a child named cmbFromPeriod exists but is not a ComboBox, DirectCast throws
                ' an InvalidCastException, which the Catch below handles like any other failure.
                Dim cmbCombo As ComboBox = DirectCast(.Controls("cmbFromPeriod"), ComboBox)
                ' DropDownList limits the user to the listed periods. SelectedValue is therefore
                ' always one of the bound FiscalMonth values or Nothing, never typed text.
                cmbCombo.DropDownStyle = ComboBoxStyle.DropDownList
                ' Binding a non-empty DataTable selects its first row. In period mode the earliest
                ' month is preselected until the user picks another; with no rows, nothing is
                ' selected.
                cmbCombo.DataSource = dsYear.Tables(0)
                ' A DataColumn with no Expression returns its column name from ToString. Both
                ' members are therefore FiscalMonth, so the displayed text and the value sent to
                ' the procedures are the same string.
                cmbCombo.DisplayMember = dsYear.Tables(0).Columns(0).ToString
                cmbCombo.ValueMember = dsYear.Tables(0).Columns(0).ToString
                ' Label1 is looked up in the same first child container as the combo, so both must
                ' live there. If it is missing, lblCombo is Nothing, and whichever branch runs
                ' throws when it sets Visible.
                Dim lblCombo As Label = DirectCast(.Controls("Label1"), Label)
                clsCloseButtonRemove.Disable(inForm)
                ' Only this exact value hides the picker. Any other value of gTransactionYearType,
                ' including an empty one, takes the Else branch and shows both the combo and its
                ' label.
                If gTransactionYearType = "YEAR" Then
                    cmbCombo.Visible = False
                    ' On a DropDownList combo, setting Text selects the item whose text matches.
                    ' Because DisplayMember and ValueMember are both FiscalMonth, the hidden combo
                    ' then supplies that period as SelectedValue to the report loaders. This works
                    ' only after DataSource is bound, which is why it comes after the binding.
                    cmbCombo.Text = retrieveMaxPeriod()
                    lblCombo.Visible = False
                Else
                    cmbCombo.Visible = True
                    lblCombo.Visible = True
                End If
            End With
        Catch ex As Exception
            ' The initialisation overloads pass only the exception to gf_ErrorHandler, while every
            ' gf_LoadReport overload also passes False.
            gclsError.gf_ErrorHandler(ex)
        End Try
    End Function
 

    ''' <summary>
    ''' Unlike the other overloads, this one loads no period list; AddTreeNodes fills the screen
    ''' instead. Because it runs first, the tree is already built when gf_Login is called, and an
    ''' exception inside AddTreeNodes skips the permission call entirely.
    ''' </summary>
    Public Overloads Function gf_IntializeForm(ByRef inForm As Rpt_Others) As Boolean
        Try
            AddTreeNodes(inForm)
            gclsLogin.gf_Login(inForm, "Rpt_Others", gGroupId)

        Catch ex As Exception
            gclsError.gf_ErrorHandler(ex)
        End Try
    End Function

    ''' <summary>
    ''' The form parameter is typed, so its controls are reached directly by name rather than
    ''' through Controls(0). A fixed permission name replaces the caption lookup used by the generic
    ''' overload.
    ''' </summary>
    Public Overloads Function gf_IntializeForm(ByRef inForm As Rpt_NonDeductibleExpensesTD) As Boolean
        Try
            gclsLogin.gf_Login(inForm, "Rpt_NonDeductibleExpensesTD", gGroupId)

            'Financial Period
            With inForm
                ' The period query and its ordering match the generic overload. A single DataSet
                ' variable is reused for all three queries in this method, and each result is
                ' bound to its combo before the next query replaces it.
                Dim dsYear As DataSet = gf_ExecuteStoredProcedureDataSet(CommandType.Text, "Select FiscalMonth From M_Period Where CompanyID = @CompanyID AND FiscalYear = @FiscalYear ORDER BY CAST(FiscalMonth as int)", New SqlParameter("@CompanyID", gCompanyID), New SqlParameter("@FiscalYear", gCurrentYear))
                CType(.cmbFromPeriod, ComboBox).DropDownStyle = ComboBoxStyle.DropDownList
                CType(.cmbFromPeriod, ComboBox).DataSource = dsYear.Tables(0)
                .cmbFromPeriod.DisplayMember = dsYear.Tables(0).Columns(0).ToString
                .cmbFromPeriod.ValueMember = dsYear.Tables(0).Columns(0).ToString

                clsCloseButtonRemove.Disable(inForm)

                If gTransactionYearType = "YEAR" Then
                    .cmbFromPeriod.Visible = False
                    ' Same hidden-combo technique as the generic overload: Text selects the latest
                    ' period, so SelectedValue is still filled when the box is invisible.
                    CType(.cmbFromPeriod, ComboBox).Text = retrieveMaxPeriod()
                    .lblFinancialPeriod.Visible = False
                Else
                    .cmbFromPeriod.Visible = True
                    .lblFinancialPeriod.Visible = True
                End If

                ' Disposing the DataSet does not empty its tables, so the combo keeps the rows it
                ' is bound to. The variable is then pointed at the next query's result.
                dsYear.Dispose()

                ' Only accounts of GroupType 'B-2' are listed. The user sees Description, but
                ' ValueMember is AccCode, so the range later sent to the procedure is a pair of
                ' account codes.
                dsYear = gf_ExecuteStoredProcedureDataSet(CommandType.Text, "select AccCode, Description from M_AccCode Where CompanyID = @CompanyID AND GroupType = 'B-2'  ORDER BY AccCode", New SqlParameter("@CompanyID", gCompanyID))
                ' DropDown style lets the user type in the box, but only SelectedValue is read
                ' when the report runs, never the typed text.
                .cmbItemDescription1.DropDownStyle = ComboBoxStyle.DropDown
                ' Description is column 1 and AccCode is column 0 of the query. Reordering the
                ' SELECT list would therefore swap what the user sees with what is sent to the
                ' procedure.
                .cmbItemDescription1.DataSource = dsYear.Tables(0)
                .cmbItemDescription1.DisplayMember = dsYear.Tables(0).Columns(1).ToString
                .cmbItemDescription1.ValueMember = dsYear.Tables(0).Columns(0).ToString

                dsYear.Dispose()

                ' The second list runs its own query instead of sharing the first table. Two
                ' combos bound to the same DataTable on one form share a single CurrencyManager,
                ' so picking an account in one would move the other.
                dsYear = gf_ExecuteStoredProcedureDataSet(CommandType.Text, "select AccCode, Description from M_AccCode Where CompanyID = @CompanyID AND GroupType = 'B-2'  ORDER BY AccCode", New SqlParameter("@CompanyID", gCompanyID))
                ' Both range lists hold the same 'B-2' accounts. If the user picks a first account
                ' that sorts after the second, the pair is passed to the procedure unchanged,
                ' because nothing here compares them.
                .cmbItemDescription2.DropDownStyle = ComboBoxStyle.DropDown
                .cmbItemDescription2.DataSource = dsYear.Tables(0)
                .cmbItemDescription2.DisplayMember = dsYear.Tables(0).Columns(1).ToString
                .cmbItemDescription2.ValueMember = dsYear.Tables(0).Columns(0).ToString
                ' Defaults the upper bound to the last account. With the first combo left on its
                ' first bound item, the range then covers every listed account. With no accounts,
                ' Count - 1 is -1, which simply clears the selection.
                .cmbItemDescription2.SelectedIndex = .cmbItemDescription2.Items.Count - 1

            End With

        Catch ex As Exception
            gclsError.gf_ErrorHandler(ex)
        End Try
    End Function

    ''' <summary>
    ''' This overload mirrors the non-deductible expenses overload step for step. Only the
    ''' permission name and the account group, 'B-3', differ.
    ''' </summary>
    Public Overloads Function gf_IntializeForm(ByRef inForm As Rpt_DeferredIncome) As Boolean
        Try
            gclsLogin.gf_Login(inForm, "Rpt_DeferredIncome", gGroupId)

            'Financial Period
            With inForm
                Dim dsYear As DataSet = gf_ExecuteStoredProcedureDataSet(CommandType.Text, "Select FiscalMonth From M_Period Where CompanyID = @CompanyID AND FiscalYear = @FiscalYear ORDER BY CAST(FiscalMonth as int)", New SqlParameter("@CompanyID", gCompanyID), New SqlParameter("@FiscalYear", gCurrentYear))

                CType(.cmbFromPeriod, ComboBox).DropDownStyle = ComboBoxStyle.DropDownList
                CType(.cmbFromPeriod, ComboBox).DataSource = dsYear.Tables(0)
                .cmbFromPeriod.DisplayMember = dsYear.Tables(0).Columns(0).ToString
                .cmbFromPeriod.ValueMember = dsYear.Tables(0).Columns(0).ToString

                clsCloseButtonRemove.Disable(inForm)

                If gTransactionYearType = "YEAR" Then
                    .cmbFromPeriod.Visible = False
                    CType(.cmbFromPeriod, ComboBox).Text = retrieveMaxPeriod()
                    .lblFinancialPeriod.Visible = False
                Else
                    .cmbFromPeriod.Visible = True
                    .lblFinancialPeriod.Visible = True
                End If

                dsYear.Dispose()

                ' The account group is the only part of this query that differs from the 'B-2'
                ' screen. Changing it here without changing the second query below would give the
                ' two range combos different lists.
                dsYear = gf_ExecuteStoredProcedureDataSet(CommandType.Text, "select AccCode, Description from M_AccCode Where CompanyID = @CompanyID AND GroupType = 'B-3'  ORDER BY AccCode", New SqlParameter("@CompanyID", gCompanyID))
                .cmbItemDescription1.DropDownStyle = ComboBoxStyle.DropDown
                .cmbItemDescription1.DataSource = dsYear.Tables(0)
                .cmbItemDescription1.DisplayMember = dsYear.Tables(0).Columns(1).ToString
                .cmbItemDescription1.ValueMember = dsYear.Tables(0).Columns(0).ToString

                dsYear.Dispose()

                dsYear = gf_ExecuteStoredProcedureDataSet(CommandType.Text, "select AccCode, Description from M_AccCode Where CompanyID = @CompanyID AND GroupType = 'B-3'  ORDER BY AccCode", New SqlParameter("@CompanyID", gCompanyID))
                .cmbItemDescription2.DropDownStyle = ComboBoxStyle.DropDown
                .cmbItemDescription2.DataSource = dsYear.Tables(0)
                .cmbItemDescription2.DisplayMember = dsYear.Tables(0).Columns(1).ToString
                .cmbItemDescription2.ValueMember = dsYear.Tables(0).Columns(0).ToString
                ' Upper bound defaults to the last account, the same as the non-deductible
                ' expenses screen. An empty list gives -1 and no selection.
                .cmbItemDescription2.SelectedIndex = .cmbItemDescription2.Items.Count - 1

            End With

        Catch ex As Exception
            gclsError.gf_ErrorHandler(ex)
        End Try
    End Function

    ''' <summary>
    ''' This overload follows the same pattern as the non-deductible expenses overload, using
    ''' account group 'D' and AccCode order.
    ''' </summary>
    Public Overloads Function gf_IntializeForm(ByRef inForm As Rpt_ExpendituresUnrealisedGain) As Boolean
        Try
            gclsLogin.gf_Login(inForm, "Rpt_ExpendituresUnrealisedGain", gGroupId)

            'Financial Period
            With inForm
                Dim dsYear As DataSet = gf_ExecuteStoredProcedureDataSet(CommandType.Text, "Select FiscalMonth From M_Period Where CompanyID = @CompanyID AND FiscalYear = @FiscalYear ORDER BY CAST(FiscalMonth as int)", New SqlParameter("@CompanyID", gCompanyID), New SqlParameter("@FiscalYear", gCurrentYear))

                CType(.cmbFromPeriod, ComboBox).DropDownStyle = ComboBoxStyle.DropDownList
                CType(.cmbFromPeriod, ComboBox).DataSource = dsYear.Tables(0)
                .cmbFromPeriod.DisplayMember = dsYear.Tables(0).Columns(0).ToString
                .cmbFromPeriod.ValueMember = dsYear.Tables(0).Columns(0).ToString

                clsCloseButtonRemove.Disable(inForm)

                If gTransactionYearType = "YEAR" Then
                    .cmbFromPeriod.Visible = False
                    CType(.cmbFromPeriod, ComboBox).Text = retrieveMaxPeriod()
                    .lblFinancialPeriod.Visible = False
                Else
                    .cmbFromPeriod.Visible = True
                    .lblFinancialPeriod.Visible = True
                End If

                dsYear.Dispose()

                ' Both range queries must keep the same GroupType and ordering. The default range
                ' depends on the first item of one list and the last item of the other describing
                ' the same set of accounts.
                dsYear = gf_ExecuteStoredProcedureDataSet(CommandType.Text, "select AccCode, Description from M_AccCode Where CompanyID = @CompanyID AND GroupType = 'D'  ORDER BY AccCode", New SqlParameter("@CompanyID", gCompanyID))
                .cmbItemDescription1.DropDownStyle = ComboBoxStyle.DropDown
                .cmbItemDescription1.DataSource = dsYear.Tables(0)
                .cmbItemDescription1.DisplayMember = dsYear.Tables(0).Columns(1).ToString
                .cmbItemDescription1.ValueMember = dsYear.Tables(0).Columns(0).ToString

                dsYear.Dispose()

                dsYear = gf_ExecuteStoredProcedureDataSet(CommandType.Text, "select AccCode, Description from M_AccCode Where CompanyID = @CompanyID AND GroupType = 'D'  ORDER BY AccCode", New SqlParameter("@CompanyID", gCompanyID))
                .cmbItemDescription2.DropDownStyle = ComboBoxStyle.DropDown
                .cmbItemDescription2.DataSource = dsYear.Tables(0)
                .cmbItemDescription2.DisplayMember = dsYear.Tables(0).Columns(1).ToString
                .cmbItemDescription2.ValueMember = dsYear.Tables(0).Columns(0).ToString
                ' Upper bound defaults to the last account, the same as the non-deductible
                ' expenses screen. An empty list gives -1 and no selection.
                .cmbItemDescription2.SelectedIndex = .cmbItemDescription2.Items.Count - 1

            End With

        Catch ex As Exception
            gclsError.gf_ErrorHandler(ex)
        End Try
    End Function

    ''' <summary>
    ''' This overload repeats the temporary-difference pattern once more, with account group 'E',
    ''' except that its account lists are sorted by Description.
    ''' </summary>
    Public Overloads Function gf_IntializeForm(ByRef inForm As Rpt_NonBusinessIncome) As Boolean
        Try
            gclsLogin.gf_Login(inForm, "Rpt_NonBusinessIncome", gGroupId)

            'Financial Period
            With inForm
                Dim dsYear As DataSet = gf_ExecuteStoredProcedureDataSet(CommandType.Text, "Select FiscalMonth From M_Period Where CompanyID = @CompanyID AND FiscalYear = @FiscalYear ORDER BY CAST(FiscalMonth as int)", New SqlParameter("@CompanyID", gCompanyID), New SqlParameter("@FiscalYear", gCurrentYear))

                CType(.cmbFromPeriod, ComboBox).DropDownStyle = ComboBoxStyle.DropDownList
                CType(.cmbFromPeriod, ComboBox).DataSource = dsYear.Tables(0)
                .cmbFromPeriod.DisplayMember = dsYear.Tables(0).Columns(0).ToString
                .cmbFromPeriod.ValueMember = dsYear.Tables(0).Columns(0).ToString

                clsCloseButtonRemove.Disable(inForm)

                If gTransactionYearType = "YEAR" Then
                    .cmbFromPeriod.Visible = False
                    CType(.cmbFromPeriod, ComboBox).Text = retrieveMaxPeriod()
                    .lblFinancialPeriod.Visible = False
                Else
                    .cmbFromPeriod.Visible = True
                    .lblFinancialPeriod.Visible = True
                End If

                dsYear.Dispose()

                ' Ordered by Description, not AccCode as on the other temporary-difference
                ' screens, so "first" and "last" in the default range are alphabetical.
                dsYear = gf_ExecuteStoredProcedureDataSet(CommandType.Text, "select AccCode, Description from M_AccCode Where CompanyID = @CompanyID AND GroupType = 'E' " & _
                                           " ORDER BY Description ", New SqlParameter("@CompanyID", gCompanyID))
                .cmbItemDescription1.DropDownStyle = ComboBoxStyle.DropDown
                .cmbItemDescription1.DataSource = dsYear.Tables(0)
                .cmbItemDescription1.DisplayMember = dsYear.Tables(0).Columns(1).ToString
                .cmbItemDescription1.ValueMember = dsYear.Tables(0).Columns(0).ToString

                dsYear.Dispose()

                dsYear = gf_ExecuteStoredProcedureDataSet(CommandType.Text, "select AccCode, Description from M_AccCode Where CompanyID = @CompanyID AND GroupType = 'E' " & _
                                           " ORDER BY Description ", New SqlParameter("@CompanyID", gCompanyID))
                .cmbItemDescription2.DropDownStyle = ComboBoxStyle.DropDown
                .cmbItemDescription2.DataSource = dsYear.Tables(0)
                .cmbItemDescription2.DisplayMember = dsYear.Tables(0).Columns(1).ToString
                .cmbItemDescription2.ValueMember = dsYear.Tables(0).Columns(0).ToString
                ' Upper bound defaults to the last account in Description order, so the default
                ' range runs alphabetically rather than by code.
                .cmbItemDescription2.SelectedIndex = .cmbItemDescription2.Items.Count - 1

            End With

        Catch ex As Exception
            gclsError.gf_ErrorHandler(ex)
        End Try
    End Function

#End Region

    ''' <summary>
    ''' Adds one level of child nodes under Menu for the Sys_Report_Main rows whose Parent matches,
    ''' in SortSeq order; it does not descend further. Group is left pointing at the last node
    ''' added, and with no rows it keeps its earlier value.
    ''' </summary>
    Public Function AddSecTreeNodes(ByRef inForm As Rpt_Others, ByRef Parent As String, ByRef Menu As TreeNode)


        ' Select * returns every column, but only ReportID, Description, ReportName and
        ' ParameterSelect are read, each by name. Extra columns make no difference, while renaming
        ' any of those four breaks the loop.
        Dim strQuery As String
        ' Rows that share a SortSeq value come back in no guaranteed order. Sibling order is
        ' stable only when SortSeq values are distinct for one Parent.
        strQuery = "Select * From Sys_Report_Main WHERE Parent=@Parent ORDER BY SortSeq"

        ' These two hold one row's values only for the Add call that follows. They are declared
        ' outside the loop and overwritten on each pass.
        Dim strReportName As String
        Dim strSpName As String

        ' If(Parent, "") turns Nothing into an empty string. A call with no parent therefore
        ' fetches rows whose Parent is the empty string, not rows where Parent is NULL, because an
        ' = comparison never matches NULL.
        Dim clsds As DataSet = gf_ExecuteStoredProcedureDataSet(CommandType.Text, strQuery, New SqlParameter("@Parent", If(Parent, "")))
        ' Only the first result table is read.
        Dim clsds2 As DataTable = clsds.Tables(0)

        ' Rows are appended after any children Menu already has, because nothing clears Menu.Nodes
        ' first. Calling this twice with the same parent therefore adds the same reports a second
        ' time.
        For i As Integer = 0 To clsds2.Rows.Count - 1

            ' A NULL ReportName or ParameterSelect arrives as DBNull, which cannot convert to
            ' String, so one such row ends the loop with an exception.
            strReportName = clsds2.Rows(i).Item("ReportName")
            strSpName = clsds2.Rows(i).Item("ParameterSelect")
            ' The four-string Nodes.Add overload is (key, text, imageKey, selectedImageKey).
            ' ReportID becomes the node key and Description its text, while ReportName and
            ' ParameterSelect are stored in ImageKey and SelectedImageKey, which is where anything
            ' reading the node must look for them.
            Group = Menu.Nodes.Add(clsds2.Rows(i).Item("ReportID"), clsds2.Rows(i).Item("Description"), strReportName, strSpName)

        Next

        clsds2 = Nothing

    End Function

#Region "ReportSet"


#Region "Company"

    ''' <summary>
    ''' The gf_LoadReport overloads share one path. Each builds SqlParameters, fills them from the
    ''' global year and company and from the form's period combo, and runs a stored procedure. It
    ''' then passes the DataSet to gf_ExecuteReport, shows the result in mdiMain and returns the
    ''' DataSet. The form's declared type picks the overload, and only the Schedule O and capital
    ''' allowance versions can skip the viewer.
    ''' </summary>
    Public Function gf_LoadReport(ByRef inForm As Rpt_ChargeableIncome) As DataSet
        Try
            Dim dsTmp As DataSet
            Dim prmYear, prmPeriod, prmCompanyID, prmFromSubCat, prmToSubCat, prmReturnResult As SqlParameter
            Dim sTitle, strReportName, strDatasetName As String


            ' Every key, including year and period, is passed to the procedures as NVarChar(20)
            ' text.
            prmYear = New SqlParameter("@sYear", SqlDbType.NVarChar, 20)
            prmPeriod = New SqlParameter("@sPeriod", SqlDbType.NVarChar, 20)
            prmCompanyID = New SqlParameter("@sCompanyID", SqlDbType.NVarChar, 20)
            prmFromSubCat = New SqlParameter("@sFromSubCat", SqlDbType.NVarChar, 20)
            prmToSubCat = New SqlParameter("@sToSubCat", SqlDbType.NVarChar, 20)
            ' @bReturnResult is a Bit parameter, so the value 1 assigned below is sent as true.
            ' Every loader in this class sets it the same way.
            prmReturnResult = New SqlParameter("@bReturnResult", SqlDbType.Bit)

            ' The title is a literal that matches the caption mapped to Rpt_ChargeableIncome. The
            ' printed heading therefore does not follow the caption if the caption changes.
            sTitle = "Computation of Chargeable Income"
            strReportName = "Rpt_ComputationIncome.rdlc"
            ' Every layout in this class is given this same dataset name, spelling included.
            strDatasetName = "DS_Temp_Rpt_QuanliyingSummary"
            ' gCurrentYear and gCompanyID are read when the report runs, not when the form opened.
            ' If the year changed in between, the period list still belongs to the year current at
            ' setup, while this call uses the new one.
            prmYear.Value = gCurrentYear
            ' SelectedValue is Nothing when the period table has no rows. A SqlParameter whose
            ' Value is Nothing is not sent at all, so the procedure then falls back on its own
            ' default or rejects the call.
            prmPeriod.Value = CType(inForm.cmbFromPeriod, ComboBox).SelectedValue
            prmCompanyID.Value = gCompanyID
            prmReturnResult.Value = 1

            ' With CommandType.StoredProcedure, SqlClient matches parameters to the procedure by
            ' name. The order of the arguments does not matter, but each name, such as @sPeriod,
            ' must match the procedure's declaration.
            dsTmp = gf_ExecuteStoredProcedureDataSet(CommandType.StoredProcedure, "Finproc_Rpt_ComputationIncome", prmYear, prmPeriod, prmCompanyID, prmReturnResult)
            ' The dataset is still returned to the caller after the viewer has been opened with
            ' it.
            ShowForm(gclsReport.gf_ExecuteReport(dsTmp, sTitle, strDatasetName, strReportName, gCompanyName), mdiMain)

            ' Execution reaches this point only when both the procedure call and the viewer call
            ' have succeeded.
            Return dsTmp
        Catch ex As Exception
            ' No Return follows the handler, so after a failure the function ends and the caller
            ' receives Nothing. Callers must check for Nothing before using the result.
            gclsError.gf_ErrorHandler(ex, False)
        End Try
    End Function

    ''' <summary>
    ''' This loader takes the same four inputs as the chargeable income loader. Its printed title
    ''' equals the caption mapped to Rpt_CurrentTaxationLiabilities, but it is a literal, so
    ''' renaming the form's caption leaves the heading unchanged.
    ''' </summary>
    Public Function gf_LoadReport(ByRef inForm As Rpt_CurrentTaxationLiabilities) As DataSet
        Try
            Dim dsTmp As DataSet
            Dim prmYear, prmPeriod, prmCompanyID, prmReturnResult As SqlParameter
            Dim sTitle, strReportName, strDatasetName As String


            prmYear = New SqlParameter("@sYear", SqlDbType.NVarChar, 20)
            prmPeriod = New SqlParameter("@sPeriod", SqlDbType.NVarChar, 20)
            prmCompanyID = New SqlParameter("@sCompanyID", SqlDbType.NVarChar, 20)
            prmReturnResult = New SqlParameter("@bReturnResult", SqlDbType.Bit)

            prmYear.Value = gCurrentYear
            ' In YEAR mode this is the latest period, set on the hidden combo during setup. In
            ' period mode it is whichever month the user left selected, which is the first listed
            ' month by default.
            prmPeriod.Value = CType(inForm.cmbFromPeriod, ComboBox).SelectedValue
            prmCompanyID.Value = gCompanyID
            prmReturnResult.Value = 1
            ' The title and file names are set after the parameter values here. The order makes no
            ' difference, because nothing reads them until the procedure has run.
            sTitle = "Current Taxation Liabilities / (Assets)"
            strReportName = "Rpt_CurrentTaxationLiabilities.rdlc"
            strDatasetName = "DS_Temp_Rpt_QuanliyingSummary"

            dsTmp = gf_ExecuteStoredProcedureDataSet(CommandType.StoredProcedure, "Finproc_Rpt_CurrentTaxationLiabilities", prmYear, prmPeriod, prmCompanyID, prmReturnResult)
           
            ShowForm(gclsReport.gf_ExecuteReport(dsTmp, sTitle, strDatasetName, strReportName, gCompanyName), mdiMain)

            Return dsTmp
        Catch ex As Exception
            gclsError.gf_ErrorHandler(ex, False)
        End Try
    End Function

    ''' <summary>
    ''' The printed title is fixed and omits the word Report that the form caption carries. Only the
    ''' procedure and the layout distinguish this report from the other single-period ones.
    ''' </summary>
    Public Function gf_LoadReport(ByRef inForm As Rpt_Section108) As DataSet
        Try
            Dim dsTmp As DataSet
            Dim prmYear, prmPeriod, prmCompanyID, prmReturnResult As SqlParameter
            Dim sTitle, strReportName, strDatasetName As String


            prmYear = New SqlParameter("@sYear", SqlDbType.NVarChar, 20)
            prmPeriod = New SqlParameter("@sPeriod", SqlDbType.NVarChar, 20)
            prmCompanyID = New SqlParameter("@sCompanyID", SqlDbType.NVarChar, 20)
           
            prmReturnResult = New SqlParameter("@bReturnResult", SqlDbType.Bit)

            prmYear.Value = gCurrentYear
            prmPeriod.Value = CType(inForm.cmbFromPeriod, ComboBox).SelectedValue
            prmCompanyID.Value = gCompanyID
           
            prmReturnResult.Value = 1

            sTitle = "Section 108 Tax Credit"
            strReportName = "Rpt_Section108.rdlc"
            strDatasetName = "DS_Temp_Rpt_QuanliyingSummary"

            dsTmp = gf_ExecuteStoredProcedureDataSet(CommandType.StoredProcedure, "Finproc_Rpt_Section108", prmYear, prmPeriod, prmCompanyID, prmReturnResult)
            ShowForm(gclsReport.gf_ExecuteReport(dsTmp, sTitle, strDatasetName, strReportName, gCompanyName), mdiMain)

            Return dsTmp
        Catch ex As Exception
            gclsError.gf_ErrorHandler(ex, False)
        End Try
    End Function

    ''' <summary>
    ''' The form supplies both the period and, through rdbDetail, the choice between Detail and
    ''' Summary. Whenever rdbDetail is not checked, the Summary layout is used.
    ''' </summary>
    Public Function gf_LoadReport(ByRef inForm As Rpt_DeferredTaxationSum) As DataSet
        Try
            Dim dsTmp As DataSet
            Dim prmYear, prmPeriod, prmCompanyID, prmFromSubCat, prmToSubCat, prmReturnResult, prmReturnEquity As SqlParameter
            Dim sTitle, strReportName, strDatasetName As String

            prmYear = New SqlParameter("@sYear", SqlDbType.NVarChar, 20)
            prmPeriod = New SqlParameter("@sPeriod", SqlDbType.NVarChar, 20)
            prmCompanyID = New SqlParameter("@sCompanyID", SqlDbType.NVarChar, 20)
            prmFromSubCat = New SqlParameter("@sFromSubCat", SqlDbType.NVarChar, 20)
            prmToSubCat = New SqlParameter("@sToSubCat", SqlDbType.NVarChar, 20)
            prmReturnResult = New SqlParameter("@bReturnResult", SqlDbType.Bit)
            prmReturnEquity = New SqlParameter("@bReturnEquity", SqlDbType.Bit)


            prmYear.Value = gCurrentYear
            prmPeriod.Value = CType(inForm.cmbFromPeriod, ComboBox).SelectedValue
            prmCompanyID.Value = gCompanyID
            prmReturnResult.Value = 1
            ' @bReturnEquity is set to 0 (false) in only two places: here and in the taxation
            ' summary loader.
            prmReturnEquity.Value = 0


            ' rdbDetail chooses between two procedure and layout pairs. The Summary branch also
            ' passes @bReturnEquity, which the Detail call does not.
            If inForm.rdbDetail.Checked Then
                ' The Detail and Summary titles differ only in their bracketed suffix, and both
                ' layouts receive the same dataset name.
                sTitle = "Deferred taxation movement (exclude equity component) - (Detail)"
                strReportName = "Rpt_ScheduleP1.rdlc"
                strDatasetName = "DS_Temp_Rpt_QuanliyingSummary"

                ' The Detail call passes only the four common parameters, so the Detail procedure
                ' is called without prmReturnEquity.
                dsTmp = gf_ExecuteStoredProcedureDataSet(CommandType.StoredProcedure, "Finproc_Rpt_ScheduleP1", prmYear, prmPeriod, prmCompanyID, prmReturnResult)

            Else
                sTitle = "Deferred taxation movement (exclude equity component) - (Summary)"
                strReportName = "Rpt_ScheduleP1Summary.rdlc"
                strDatasetName = "DS_Temp_Rpt_QuanliyingSummary"

                dsTmp = gf_ExecuteStoredProcedureDataSet(CommandType.StoredProcedure, "Finproc_Rpt_ScheduleP1Summary", prmYear, prmPeriod, prmCompanyID, prmReturnResult, prmReturnEquity)

            End If

            ' Both branches set sTitle, strReportName and dsTmp, so this one viewer call serves
            ' either choice.
            ShowForm(gclsReport.gf_ExecuteReport(dsTmp, sTitle, strDatasetName, strReportName, gCompanyName), mdiMain)

            Return dsTmp
        Catch ex As Exception
            gclsError.gf_ErrorHandler(ex, False)
        End Try
    End Function

    ''' <summary>
    ''' With bLoadReport False, the Schedule O data is fetched and returned without opening a
    ''' viewer, for callers that need only the DataSet.
    ''' </summary>
    Public Function gf_LoadReport(ByRef inForm As Rpt_Schedule0, Optional ByVal bLoadReport As Boolean = True) As DataSet
        Try
            Dim dsTmp As DataSet
            Dim prmYear, prmPeriod, prmCompanyID, prmFromSubCat, prmToSubCat, prmReturnResult As SqlParameter
            Dim sTitle, strReportName, strDatasetName As String


            prmYear = New SqlParameter("@sYear", SqlDbType.NVarChar, 20)
            prmPeriod = New SqlParameter("@sPeriod", SqlDbType.NVarChar, 20)
            prmCompanyID = New SqlParameter("@sCompanyID", SqlDbType.NVarChar, 20)
            prmFromSubCat = New SqlParameter("@sFromSubCat", SqlDbType.NVarChar, 20)
            prmToSubCat = New SqlParameter("@sToSubCat", SqlDbType.NVarChar, 20)
            prmReturnResult = New SqlParameter("@bReturnResult", SqlDbType.Bit)

            ' The title comes from the form caption, so renaming the form changes both the
            ' permission key in gf_IntializeForm and the printed title.
            sTitle = DirectCast(inForm, System.Windows.Forms.Form).Text
            strReportName = "Rpt_ScheduleO.rdlc"
            strDatasetName = "DS_Temp_Rpt_QuanliyingSummary"
            prmYear.Value = gCurrentYear
            prmPeriod.Value = CType(inForm.cmbFromPeriod, ComboBox).SelectedValue
            prmCompanyID.Value = gCompanyID
            prmReturnResult.Value = 1

            ' The procedure runs whether or not the viewer is shown, so a data-only call still
            ' costs one full query.
            dsTmp = gf_ExecuteStoredProcedureDataSet(CommandType.StoredProcedure, "Finproc_Rpt_ScheduleO", prmYear, prmPeriod, prmCompanyID, prmReturnResult)
            ' When bLoadReport is False, no viewer is created. The caller receives the same
            ' DataSet the viewer would have shown and decides what to do with it.
            If bLoadReport = True Then
                ShowForm(gclsReport.gf_ExecuteReport(dsTmp, sTitle, strDatasetName, strReportName, gCompanyName), mdiMain)
            End If


            Return dsTmp
        Catch ex As Exception
            gclsError.gf_ErrorHandler(ex, False)
        End Try
    End Function

    ''' <summary>
    ''' With bLoadReport False, the capital allowance schedule is fetched and returned without
    ''' opening a viewer.
    ''' </summary>
    Public Function gf_LoadReport(ByRef inForm As Rpt_CapitalAllowance, Optional ByVal bLoadReport As Boolean = True) As DataSet
        Try
            Dim dsTmp As DataSet
            Dim prmYear, prmPeriod, prmCompanyID, prmReturnResult, prmSubCategoryID As SqlParameter
            Dim sTitle, strReportName, strDatasetName As String


            prmYear = New SqlParameter("@sYear", SqlDbType.NVarChar, 20)
            prmPeriod = New SqlParameter("@sPeriod", SqlDbType.NVarChar, 20)
            prmCompanyID = New SqlParameter("@sCompanyID", SqlDbType.NVarChar, 20)
            prmReturnResult = New SqlParameter("@bReturnResult", SqlDbType.Bit)
            prmSubCategoryID = New SqlParameter("@sSubCategoryID", SqlDbType.NVarChar, 20)

            ' The title is the form caption, which is also this screen's permission key.
            sTitle = DirectCast(inForm, System.Windows.Forms.Form).Text
            strReportName = "Rpt_ScheduleCapitalAllowance.rdlc"
            strDatasetName = "DS_Temp_Rpt_QuanliyingSummary"
            prmYear.Value = gCurrentYear
            prmPeriod.Value = CType(inForm.cmbFromPeriod, ComboBox).SelectedValue
            prmCompanyID.Value = gCompanyID
            prmReturnResult.Value = 1

            dsTmp = gf_ExecuteStoredProcedureDataSet(CommandType.StoredProcedure, "Finproc_Rpt_ScheduleCapitalAllowances", prmYear, prmPeriod, prmCompanyID, prmReturnResult, prmSubCategoryID)

            If bLoadReport = True Then
                ShowForm(gclsReport.gf_ExecuteReport(dsTmp, sTitle, strDatasetName, strReportName, gCompanyName), mdiMain)
            End If

            Return dsTmp
        Catch ex As Exception
            gclsError.gf_ErrorHandler(ex, False)
        End Try
    End Function


    ''' <summary>
    ''' No radio button is read here, so this screen always produces the summary and never offers a
    ''' Detail choice.
    ''' </summary>
    Public Function gf_LoadReport(ByRef inForm As Rpt_TaxationSummary) As DataSet
        Try
            Dim dsTmp As DataSet
            Dim prmYear, prmPeriod, prmCompanyID, prmFromSubCat, prmToSubCat, prmReturnResult, prmReturnEquity As SqlParameter
            Dim sTitle, strReportName, strDatasetName As String

            prmYear = New SqlParameter("@sYear", SqlDbType.NVarChar, 20)
            prmPeriod = New SqlParameter("@sPeriod", SqlDbType.NVarChar, 20)
            prmCompanyID = New SqlParameter("@sCompanyID", SqlDbType.NVarChar, 20)
            prmFromSubCat = New SqlParameter("@sFromSubCat", SqlDbType.NVarChar, 20)
            prmToSubCat = New SqlParameter("@sToSubCat", SqlDbType.NVarChar, 20)
            prmReturnResult = New SqlParameter("@bReturnResult", SqlDbType.Bit)
            prmReturnEquity = New SqlParameter("@bReturnEquity", SqlDbType.Bit)


            prmYear.Value = gCurrentYear
            prmPeriod.Value = CType(inForm.cmbFromPeriod, ComboBox).SelectedValue
            prmCompanyID.Value = gCompanyID
            prmReturnResult.Value = 1
            ' Same procedure and layout as the Summary branch of the Rpt_DeferredTaxationSum
            ' report, with @bReturnEquity fixed at 0.
            prmReturnEquity.Value = 0

            sTitle = "Deferred taxation movement summary"
            strReportName = "Rpt_ScheduleP1Summary.rdlc"
            strDatasetName = "DS_Temp_Rpt_QuanliyingSummary"

            dsTmp = gf_ExecuteStoredProcedureDataSet(CommandType.StoredProcedure, "Finproc_Rpt_ScheduleP1Summary", prmYear, prmPeriod, prmCompanyID, prmReturnResult, prmReturnEquity)
            ShowForm(gclsReport.gf_ExecuteReport(dsTmp, sTitle, strDatasetName, strReportName, gCompanyName), mdiMain)

            Return dsTmp
        Catch ex As Exception
            gclsError.gf_ErrorHandler(ex, False)
        End Try
    End Function


    ''' <summary>
    ''' The equity-component movement comes from its own procedure and layout, while the form
    ''' contributes only its selected period, like the other single-period loaders.
    ''' </summary>
    Public Function gf_LoadReport(ByRef inForm As Rpt_EquityMovementDetailsSummary) As DataSet
        Try
            Dim dsTmp As DataSet
            Dim prmYear, prmPeriod, prmCompanyID, prmReturnResult As SqlParameter
            Dim sTitle, strReportName, strDatasetName As String

            prmYear = New SqlParameter("@sYear", SqlDbType.NVarChar, 20)
            prmPeriod = New SqlParameter("@sPeriod", SqlDbType.NVarChar, 20)
            prmCompanyID = New SqlParameter("@sCompanyID", SqlDbType.NVarChar, 20)
            prmReturnResult = New SqlParameter("@bReturnResult", SqlDbType.Bit)


            prmYear.Value = gCurrentYear
            prmPeriod.Value = CType(inForm.cmbFromPeriod, ComboBox).SelectedValue
            prmCompanyID.Value = gCompanyID
            prmReturnResult.Value = 1

            sTitle = "Deferred taxation movement summary"
            strReportName = "Rpt_EquityMovementDetailsSummary.rdlc"
            strDatasetName = "DS_Temp_Rpt_QuanliyingSummary"

            dsTmp = gf_ExecuteStoredProcedureDataSet(CommandType.StoredProcedure, "Finproc_Rpt_EquityComponents_Summary_Movement", prmYear, prmPeriod, prmCompanyID, prmReturnResult)
            ShowForm(gclsReport.gf_ExecuteReport(dsTmp, sTitle, strDatasetName, strReportName, gCompanyName), mdiMain)

            Return dsTmp
        Catch ex As Exception
            gclsError.gf_ErrorHandler(ex, False)
        End Try
    End Function

    Public Function gf_LoadReport(ByRef inForm As Rpt_NonDeductibleExpensesTD) As DataSet
        Try
            Dim dsTmp As DataSet
            Dim prmYear, prmPeriod, prmCompanyID, prmItemDesc1, prmItemDesc2, prmReturnResult As SqlParameter
            Dim prmPrevYear, prmPrevMonth As SqlParameter
            Dim sTitle, strReportName, strDatasetName As String

            prmYear = New SqlParameter("@sYear", SqlDbType.NVarChar, 20)
            prmPeriod = New SqlParameter("@sPeriod", SqlDbType.NVarChar, 20)
            prmCompanyID = New SqlParameter("@sCompanyID", SqlDbType.NVarChar, 20)
            prmPrevYear = New SqlParameter("@PrevYear", SqlDbType.NVarChar, 20)
            prmPrevMonth = New SqlParameter("@PrevMonth", SqlDbType.NVarChar, 20)
            ' The account parameters allow 100 characters, against 20 for the keys. SqlClient
            ' truncates string values longer than a parameter's Size before sending them.
            prmItemDesc1 = New SqlParameter("@ItemDesc1", SqlDbType.NVarChar, 100)
            prmItemDesc2 = New SqlParameter("@ItemDesc2", SqlDbType.NVarChar, 100)
            prmReturnResult = New SqlParameter("@bReturnResult", SqlDbType.Bit)

            prmYear.Value = gCurrentYear
            prmPeriod.Value = CType(inForm.cmbFromPeriod, ComboBox).SelectedValue
            prmCompanyID.Value = gCompanyID
            If gTransactionYearType <> "YEAR" Then
                ' The previous period is one month back within the current year, except that
                ' period 1 rolls back to the last period of the previous financial year. Example:
                ' period 5 gives PrevYear = gCurrentYear and PrevMonth 4; period 1 gives the
                ' previous financial year and whatever retrieveMaxPeriod returns for that year.
                ' SelectedValue holds FiscalMonth text, so both the comparison with 1 and the
                ' subtraction rely on late-bound conversion of that text to a number.
                If CType(inForm.cmbFromPeriod, ComboBox).SelectedValue <> 1 Then
                    prmPrevYear.Value = gCurrentYear
                    ' Example: with period "5" selected, late-bound subtraction gives the number
                    ' 4, which the NVarChar parameter sends as "4". With an empty period list,
                    ' SelectedValue is Nothing, which late binding treats as 0. The <> 1 test then
                    ' passes and PrevMonth becomes -1.
                    prmPrevMonth.Value = CType(inForm.cmbFromPeriod, ComboBox).SelectedValue - 1
                Else
                    ' retrievePreviousFinancialYear must run first, because retrieveMaxPeriod is
                    ' given its result, read back from prmPrevYear.Value.
                    prmPrevYear.Value = retrievePreviousFinancialYear()
                    prmPrevMonth.Value = retrieveMaxPeriod(prmPrevYear.Value)
                End If
            Else
                ' In YEAR mode there is no month choice, so the comparison period is always the
                ' last period of the previous financial year.
                prmPrevYear.Value = retrievePreviousFinancialYear()
                prmPrevMonth.Value = retrieveMaxPeriod(prmPrevYear.Value)
            End If

            ' Despite the @ItemDesc names, these carry AccCode values, because ValueMember is the
            ' code column.
            prmItemDesc1.Value = CType(inForm.cmbItemDescription1, ComboBox).SelectedValue
            ' If either account list is empty, its SelectedValue is Nothing, so that end of the
            ' range is left out of the call, the same way an empty period is.
            prmItemDesc2.Value = CType(inForm.cmbItemDescription2, ComboBox).SelectedValue

            prmReturnResult.Value = 1

            sTitle = "Non-Deductible Expenses (Temporary Difference)"
            strReportName = "Rpt_NonDeductExTD.rdlc"
            strDatasetName = "DS_Temp_Rpt_QuanliyingSummary"

            ' The four temporary-difference loaders send the same eight parameters, each to its
            ' own procedure. Apart from the procedure, layout and title, the non-business income
            ' loader is the one whose comparison-period rule differs.
            dsTmp = gf_ExecuteStoredProcedureDataSet(CommandType.StoredProcedure, "Finproc_Rpt_NonDeductibleExpensesTD", prmYear, prmPeriod, prmCompanyID, _
                                                     prmPrevYear, prmPrevMonth, prmItemDesc1, _
                                                     prmItemDesc2, prmReturnResult)
            ShowForm(gclsReport.gf_ExecuteReport(dsTmp, sTitle, strDatasetName, strReportName, gCompanyName), mdiMain)

            Return dsTmp
        Catch ex As Exception
            gclsError.gf_ErrorHandler(ex, False)
        End Try
    End Function

    ''' <summary>
    ''' This loader matches the non-deductible expenses loader except for the procedure, layout and
    ''' title. Its account range comes from the 'B-3' lists.
    ''' </summary>
    Public Function gf_LoadReport(ByRef inForm As Rpt_DeferredIncome) As DataSet
        Try
            Dim dsTmp As DataSet
            Dim prmYear, prmPeriod, prmCompanyID, prmItemDesc1, prmItemDesc2, prmReturnResult As SqlParameter
            Dim prmPrevYear, prmPrevMonth As SqlParameter
            Dim sTitle, strReportName, strDatasetName As String

            prmYear = New SqlParameter("@sYear", SqlDbType.NVarChar, 20)
            prmPeriod = New SqlParameter("@sPeriod", SqlDbType.NVarChar, 20)
            prmCompanyID = New SqlParameter("@sCompanyID", SqlDbType.NVarChar, 20)
            prmPrevYear = New SqlParameter("@PrevYear", SqlDbType.NVarChar, 20)
            prmPrevMonth = New SqlParameter("@PrevMonth", SqlDbType.NVarChar, 20)
            prmItemDesc1 = New SqlParameter("@ItemDesc1", SqlDbType.NVarChar, 100)
            prmItemDesc2 = New SqlParameter("@ItemDesc2", SqlDbType.NVarChar, 100)
            prmReturnResult = New SqlParameter("@bReturnResult", SqlDbType.Bit)

            prmYear.Value = gCurrentYear
            prmPeriod.Value = CType(inForm.cmbFromPeriod, ComboBox).SelectedValue
            prmCompanyID.Value = gCompanyID

            If gTransactionYearType <> "YEAR" Then
                ' Same previous-period rule as the non-deductible expenses report: the selected
                ' month minus one, or the previous year's last period when period 1 is chosen.
                If CType(inForm.cmbFromPeriod, ComboBox).SelectedValue <> 1 Then
                    prmPrevYear.Value = gCurrentYear
                    prmPrevMonth.Value = CType(inForm.cmbFromPeriod, ComboBox).SelectedValue - 1
                Else
                    prmPrevYear.Value = retrievePreviousFinancialYear()
                    prmPrevMonth.Value = retrieveMaxPeriod(prmPrevYear.Value)
                End If
            Else
                ' In YEAR mode the selected period plays no part in the comparison. It is still
                ' sent as @sPeriod, taken from the hidden combo.
                prmPrevYear.Value = retrievePreviousFinancialYear()
                prmPrevMonth.Value = retrieveMaxPeriod(prmPrevYear.Value)
            End If

            prmItemDesc1.Value = CType(inForm.cmbItemDescription1, ComboBox).SelectedValue
            prmItemDesc2.Value = CType(inForm.cmbItemDescription2, ComboBox).SelectedValue

            prmReturnResult.Value = 1

            sTitle = "Deferred Income (Temporary Difference)"
            strReportName = "Rpt_DeferredIncome.rdlc"
            strDatasetName = "DS_Temp_Rpt_QuanliyingSummary"

            dsTmp = gf_ExecuteStoredProcedureDataSet(CommandType.StoredProcedure, "Finproc_Rpt_DeferredIncome", prmYear, prmPeriod, prmCompanyID, _
                                                     prmPrevYear, prmPrevMonth, prmItemDesc1, _
                                                     prmItemDesc2, prmReturnResult)
            ShowForm(gclsReport.gf_ExecuteReport(dsTmp, sTitle, strDatasetName, strReportName, gCompanyName), mdiMain)

            Return dsTmp
        Catch ex As Exception
            gclsError.gf_ErrorHandler(ex, False)
        End Try
    End Function

    ''' <summary>
    ''' This loader differs from the two above only in procedure, layout and title. Its range is
    ''' drawn from account group 'D'.
    ''' </summary>
    Public Function gf_LoadReport(ByRef inForm As Rpt_ExpendituresUnrealisedGain) As DataSet
        Try
            Dim dsTmp As DataSet
            Dim prmYear, prmPeriod, prmCompanyID, prmItemDesc1, prmItemDesc2, prmReturnResult As SqlParameter
            Dim prmPrevYear, prmPrevMonth As SqlParameter
            Dim sTitle, strReportName, strDatasetName As String

            prmYear = New SqlParameter("@sYear", SqlDbType.NVarChar, 20)
            prmPeriod = New SqlParameter("@sPeriod", SqlDbType.NVarChar, 20)
            prmCompanyID = New SqlParameter("@sCompanyID", SqlDbType.NVarChar, 20)
            prmPrevYear = New SqlParameter("@PrevYear", SqlDbType.NVarChar, 20)
            prmPrevMonth = New SqlParameter("@PrevMonth", SqlDbType.NVarChar, 20)
            prmItemDesc1 = New SqlParameter("@ItemDesc1", SqlDbType.NVarChar, 100)
            prmItemDesc2 = New SqlParameter("@ItemDesc2", SqlDbType.NVarChar, 100)
            prmReturnResult = New SqlParameter("@bReturnResult", SqlDbType.Bit)

            prmYear.Value = gCurrentYear
            prmPeriod.Value = CType(inForm.cmbFromPeriod, ComboBox).SelectedValue
            prmCompanyID.Value = gCompanyID
            If gTransactionYearType <> "YEAR" Then
                ' Same previous-period rule as the non-deductible expenses report: the selected
                ' month minus one, or the previous year's last period when period 1 is chosen.
                If CType(inForm.cmbFromPeriod, ComboBox).SelectedValue <> 1 Then
                    prmPrevYear.Value = gCurrentYear
                    prmPrevMonth.Value = CType(inForm.cmbFromPeriod, ComboBox).SelectedValue - 1
                Else
                    prmPrevYear.Value = retrievePreviousFinancialYear()
                    prmPrevMonth.Value = retrieveMaxPeriod(prmPrevYear.Value)
                End If
            Else
                prmPrevYear.Value = retrievePreviousFinancialYear()
                prmPrevMonth.Value = retrieveMaxPeriod(prmPrevYear.Value)
            End If


            prmItemDesc1.Value = CType(inForm.cmbItemDescription1, ComboBox).SelectedValue
            prmItemDesc2.Value = CType(inForm.cmbItemDescription2, ComboBox).SelectedValue

            prmReturnResult.Value = 1

            sTitle = "Deferred Expenditure/Unrealized Gains"
            strReportName = "Rpt_ExpendUnrealGain.rdlc"
            strDatasetName = "DS_Temp_Rpt_QuanliyingSummary"

            dsTmp = gf_ExecuteStoredProcedureDataSet(CommandType.StoredProcedure, "Finproc_Rpt_ExpendituresUnrealisedGain", prmYear, prmPeriod, prmCompanyID, _
                                                     prmPrevYear, prmPrevMonth, prmItemDesc1, _
                                                     prmItemDesc2, prmReturnResult)
            ShowForm(gclsReport.gf_ExecuteReport(dsTmp, sTitle, strDatasetName, strReportName, gCompanyName), mdiMain)

            Return dsTmp
        Catch ex As Exception
            gclsError.gf_ErrorHandler(ex, False)
        End Try
    End Function

    ''' <summary>
    ''' The account range here is chosen from 'E' accounts sorted by Description. The two ends mark
    ''' an alphabetical span, but the values sent are still the AccCodes of the chosen items.
    ''' </summary>
    Public Function gf_LoadReport(ByRef inForm As Rpt_NonBusinessIncome) As DataSet
        Try
            Dim dsTmp As DataSet
            Dim prmYear, prmPeriod, prmCompanyID, prmItemDesc1, prmItemDesc2, prmReturnResult As SqlParameter
            Dim prmPrevYear, prmPrevMonth As SqlParameter
            Dim sTitle, strReportName, strDatasetName As String

            prmYear = New SqlParameter("@sYear", SqlDbType.NVarChar, 20)
            prmPeriod = New SqlParameter("@sPeriod", SqlDbType.NVarChar, 20)
            prmCompanyID = New SqlParameter("@sCompanyID", SqlDbType.NVarChar, 20)
            prmPrevYear = New SqlParameter("@PrevYear", SqlDbType.NVarChar, 20)
            prmPrevMonth = New SqlParameter("@PrevMonth", SqlDbType.NVarChar, 20)
            prmItemDesc1 = New SqlParameter("@ItemDesc1", SqlDbType.NVarChar, 100)
            prmItemDesc2 = New SqlParameter("@ItemDesc2", SqlDbType.NVarChar, 100)
            prmReturnResult = New SqlParameter("@bReturnResult", SqlDbType.Bit)

            prmYear.Value = gCurrentYear
            prmPeriod.Value = CType(inForm.cmbFromPeriod, ComboBox).SelectedValue
            prmCompanyID.Value = gCompanyID
            ' This report does not use the month-minus-one rule of the other temporary-difference
            ' reports. PrevYear is always the previous financial year, and PrevMonth is the last
            ' period of that year, in both period and YEAR modes.
            prmPrevYear.Value = retrievePreviousFinancialYear()
            ' Example: with the current year's period 5 selected, the other temporary-difference
            ' loaders compare against period 4 of the same year. This one compares against the
            ' previous financial year's last period.
            prmPrevMonth.Value = retrieveMaxPeriod(prmPrevYear.Value)

            prmItemDesc1.Value = CType(inForm.cmbItemDescription1, ComboBox).SelectedValue
            prmItemDesc2.Value = CType(inForm.cmbItemDescription2, ComboBox).SelectedValue

            prmReturnResult.Value = 1

            sTitle = "Non-Business Income"
            strReportName = "Rpt_NonBIncome.rdlc"
            strDatasetName = "DS_Temp_Rpt_QuanliyingSummary"

            dsTmp = gf_ExecuteStoredProcedureDataSet(CommandType.StoredProcedure, "Finproc_Rpt_NonBusinessIncome", prmYear, prmPeriod, prmCompanyID, _
                                                     prmPrevYear, prmPrevMonth, prmItemDesc1, _
                                                     prmItemDesc2, prmReturnResult)
            ShowForm(gclsReport.gf_ExecuteReport(dsTmp, sTitle, strDatasetName, strReportName, gCompanyName), mdiMain)

            Return dsTmp
        Catch ex As Exception
            gclsError.gf_ErrorHandler(ex, False)
        End Try
    End Function

    ''' <summary>
    ''' The data comes from Finproc_Rpt_UtilisationCapitalAllowance. The title is a literal, so it
    ''' does not carry the word Report from the caption mapped to this form's permission.
    ''' </summary>
    Public Function gf_LoadReport(ByRef inForm As Rpt_CapitalAllowanceSum) As DataSet
        Try
            Dim dsTmp As DataSet
            Dim prmYear, prmPeriod, prmCompanyID, prmReturnResult As SqlParameter
            Dim sTitle, strReportName, strDatasetName As String


            prmYear = New SqlParameter("@sYear", SqlDbType.NVarChar, 20)
            prmPeriod = New SqlParameter("@sPeriod", SqlDbType.NVarChar, 20)
            prmCompanyID = New SqlParameter("@sCompanyID", SqlDbType.NVarChar, 20)
            prmReturnResult = New SqlParameter("@bReturnResult", SqlDbType.Bit)

            prmYear.Value = gCurrentYear
            prmPeriod.Value = CType(inForm.cmbFromPeriod, ComboBox).SelectedValue
            prmCompanyID.Value = gCompanyID
            prmReturnResult.Value = 1

            sTitle = "Utilisation of Capital Allowance"
            strReportName = "Rpt_CapitalAllowanceSum.rdlc"
            strDatasetName = "DS_Temp_Rpt_QuanliyingSummary"

            dsTmp = gf_ExecuteStoredProcedureDataSet(CommandType.StoredProcedure, "Finproc_Rpt_UtilisationCapitalAllowance", prmYear, prmPeriod, prmCompanyID, prmReturnResult)
            ShowForm(gclsReport.gf_ExecuteReport(dsTmp, sTitle, strDatasetName, strReportName, gCompanyName), mdiMain)

            Return dsTmp
        Catch ex As Exception
            gclsError.gf_ErrorHandler(ex, False)
        End Try
    End Function

    ''' <summary>
    ''' The "Not Recognized" summaries here and in the next two loaders call the plain procedures.
    ''' Their "Recognized" counterparts further down call procedures with a Deductible suffix. Each
    ''' title repeats its screen's caption as a literal.
    ''' </summary>
    Public Function gf_LoadReport(ByRef inForm As Rpt_IndustrialAdjustmentAllowanceSummary) As DataSet
        Try
            Dim dsTmp As DataSet
            Dim prmYear, prmPeriod, prmCompanyID, prmReturnResult As SqlParameter
            Dim sTitle, strReportName, strDatasetName As String


            prmYear = New SqlParameter("@sYear", SqlDbType.NVarChar, 20)
            prmPeriod = New SqlParameter("@sPeriod", SqlDbType.NVarChar, 20)
            prmCompanyID = New SqlParameter("@sCompanyID", SqlDbType.NVarChar, 20)
            prmReturnResult = New SqlParameter("@bReturnResult", SqlDbType.Bit)

            prmYear.Value = gCurrentYear
            prmPeriod.Value = CType(inForm.cmbFromPeriod, ComboBox).SelectedValue
            prmCompanyID.Value = gCompanyID
            prmReturnResult.Value = 1

            sTitle = "Industrial Adjustment Allowances (Not Recognized as Deferred Tax Assets) Summary"
            strReportName = "Rpt_IndustrialAdjustmentAllowanceSummary.rdlc"
            strDatasetName = "DS_Temp_Rpt_QuanliyingSummary"

            dsTmp = gf_ExecuteStoredProcedureDataSet(CommandType.StoredProcedure, "Finproc_Rpt_IndustrialAdjustmentAllowance", prmYear, prmPeriod, prmCompanyID, prmReturnResult)
            ShowForm(gclsReport.gf_ExecuteReport(dsTmp, sTitle, strDatasetName, strReportName, gCompanyName), mdiMain)

            Return dsTmp
        Catch ex As Exception
            gclsError.gf_ErrorHandler(ex, False)
        End Try
    End Function

    ''' <summary>
    ''' Only the procedure, layout and title differ from the industrial adjustment loader above. The
    ''' four parameters and their values are the same.
    ''' </summary>
    Public Function gf_LoadReport(ByRef inForm As Rpt_ReinvestmentAllowanceSummary) As DataSet
        Try
            Dim dsTmp As DataSet
            Dim prmYear, prmPeriod, prmCompanyID, prmReturnResult As SqlParameter
            Dim sTitle, strReportName, strDatasetName As String


            prmYear = New SqlParameter("@sYear", SqlDbType.NVarChar, 20)
            prmPeriod = New SqlParameter("@sPeriod", SqlDbType.NVarChar, 20)
            prmCompanyID = New SqlParameter("@sCompanyID", SqlDbType.NVarChar, 20)
            prmReturnResult = New SqlParameter("@bReturnResult", SqlDbType.Bit)

            prmYear.Value = gCurrentYear
            prmPeriod.Value = CType(inForm.cmbFromPeriod, ComboBox).SelectedValue
            prmCompanyID.Value = gCompanyID
            prmReturnResult.Value = 1

            sTitle = "Reinvestment Allowance (Not Recognized as Deferred Tax Assets) Summary"
            strReportName = "Rpt_ReinvestmentAllowanceSummary.rdlc"
            strDatasetName = "DS_Temp_Rpt_QuanliyingSummary"

            dsTmp = gf_ExecuteStoredProcedureDataSet(CommandType.StoredProcedure, "Finproc_Rpt_ReinvestmentAllowance", prmYear, prmPeriod, prmCompanyID, prmReturnResult)
            ShowForm(gclsReport.gf_ExecuteReport(dsTmp, sTitle, strDatasetName, strReportName, gCompanyName), mdiMain)

            Return dsTmp
        Catch ex As Exception
            gclsError.gf_ErrorHandler(ex, False)
        End Try
    End Function

    ''' <summary>
    ''' Same four parameters as above. The procedure name lacks the word Summary that the layout
    ''' file and form type carry.
    ''' </summary>
    Public Function gf_LoadReport(ByRef inForm As Rpt_InvestmentTaxAllowanceSummary) As DataSet
        Try
            Dim dsTmp As DataSet
            Dim prmYear, prmPeriod, prmCompanyID, prmReturnResult As SqlParameter
            Dim sTitle, strReportName, strDatasetName As String


            prmYear = New SqlParameter("@sYear", SqlDbType.NVarChar, 20)
            prmPeriod = New SqlParameter("@sPeriod", SqlDbType.NVarChar, 20)
            prmCompanyID = New SqlParameter("@sCompanyID", SqlDbType.NVarChar, 20)
            prmReturnResult = New SqlParameter("@bReturnResult", SqlDbType.Bit)

            prmYear.Value = gCurrentYear
            prmPeriod.Value = CType(inForm.cmbFromPeriod, ComboBox).SelectedValue
            prmCompanyID.Value = gCompanyID
            prmReturnResult.Value = 1

            sTitle = "Investment Tax Allowance (Not Recognized as Deferred Tax Assets) Summary"
            strReportName = "Rpt_InvestmentTaxAllowanceSummary.rdlc"
            strDatasetName = "DS_Temp_Rpt_QuanliyingSummary"

            dsTmp = gf_ExecuteStoredProcedureDataSet(CommandType.StoredProcedure, "Finproc_Rpt_InvestmentTaxAllowance", prmYear, prmPeriod, prmCompanyID, prmReturnResult)
            ShowForm(gclsReport.gf_ExecuteReport(dsTmp, sTitle, strDatasetName, strReportName, gCompanyName), mdiMain)

            Return dsTmp
        Catch ex As Exception
            gclsError.gf_ErrorHandler(ex, False)
        End Try
    End Function

    ''' <summary>
    ''' Finproc_Rpt_TaxWrittenDown and Rpt_TaxWrittenDownSummary.rdlc are what set this report
    ''' apart. The form contributes only its selected period, and its caption, "Capital Allowance
    ''' Summary", is not read here.
    ''' </summary>
    Public Function gf_LoadReport(ByRef inForm As Rpt_TaxWrittenDownSummary) As DataSet
        Try
            Dim dsTmp As DataSet
            Dim prmYear, prmPeriod, prmCompanyID, prmReturnResult As SqlParameter
            Dim sTitle, strReportName, strDatasetName As String


            prmYear = New SqlParameter("@sYear", SqlDbType.NVarChar, 20)
            prmPeriod = New SqlParameter("@sPeriod", SqlDbType.NVarChar, 20)
            prmCompanyID = New SqlParameter("@sCompanyID", SqlDbType.NVarChar, 20)
            prmReturnResult = New SqlParameter("@bReturnResult", SqlDbType.Bit)

            prmYear.Value = gCurrentYear
            prmPeriod.Value = CType(inForm.cmbFromPeriod, ComboBox).SelectedValue
            prmCompanyID.Value = gCompanyID
            prmReturnResult.Value = 1

            ' This report shares its printed title with Rpt_CapitalAllowanceSum, although the
            ' procedure and layout differ.
            sTitle = "Utilisation of Capital Allowance"
            strReportName = "Rpt_TaxWrittenDownSummary.rdlc"
            strDatasetName = "DS_Temp_Rpt_QuanliyingSummary"

            dsTmp = gf_ExecuteStoredProcedureDataSet(CommandType.StoredProcedure, "Finproc_Rpt_TaxWrittenDown", prmYear, prmPeriod, prmCompanyID, prmReturnResult)
            ShowForm(gclsReport.gf_ExecuteReport(dsTmp, sTitle, strDatasetName, strReportName, gCompanyName), mdiMain)

            Return dsTmp
        Catch ex As Exception
            gclsError.gf_ErrorHandler(ex, False)
        End Try
    End Function

    ''' <summary>
    ''' This is the first of three "Recognized" loaders. Each pairs a procedure with a Deductible
    ''' suffix with a layout named after its form type plus .rdlc.
    ''' </summary>
    Public Function gf_LoadReport(ByRef inForm As Rpt_IndustrialAdjustmentAllowanceDeductibleSummary) As DataSet
        Try
            Dim dsTmp As DataSet
            Dim prmYear, prmPeriod, prmCompanyID, prmReturnResult As SqlParameter
            Dim sTitle, strReportName, strDatasetName As String


            prmYear = New SqlParameter("@sYear", SqlDbType.NVarChar, 20)
            prmPeriod = New SqlParameter("@sPeriod", SqlDbType.NVarChar, 20)
            prmCompanyID = New SqlParameter("@sCompanyID", SqlDbType.NVarChar, 20)
            prmReturnResult = New SqlParameter("@bReturnResult", SqlDbType.Bit)

            prmYear.Value = gCurrentYear
            prmPeriod.Value = CType(inForm.cmbFromPeriod, ComboBox).SelectedValue
            prmCompanyID.Value = gCompanyID
            prmReturnResult.Value = 1

            sTitle = "Industrial Adjustment Allowances (Recognized as Deferred Tax Assets) Summary"
            strReportName = "Rpt_IndustrialAdjustmentAllowanceDeductibleSummary.rdlc"
            strDatasetName = "DS_Temp_Rpt_QuanliyingSummary"

            dsTmp = gf_ExecuteStoredProcedureDataSet(CommandType.StoredProcedure, "Finproc_Rpt_IndustrialAdjustmentAllowanceDeductible", prmYear, prmPeriod, prmCompanyID, prmReturnResult)
            ShowForm(gclsReport.gf_ExecuteReport(dsTmp, sTitle, strDatasetName, strReportName, gCompanyName), mdiMain)

            Return dsTmp
        Catch ex As Exception
            gclsError.gf_ErrorHandler(ex, False)
        End Try
    End Function

    ''' <summary>
    ''' Same shape as the loader above. The title equals the caption that the generic initialiser
    ''' maps to Rpt_InvestmentTaxAllowanceDeductibleSummary.
    ''' </summary>
    Public Function gf_LoadReport(ByRef inForm As Rpt_InvestmentTaxAllowanceDeductibleSummary) As DataSet
        Try
            Dim dsTmp As DataSet
            Dim prmYear, prmPeriod, prmCompanyID, prmReturnResult As SqlParameter
            Dim sTitle, strReportName, strDatasetName As String


            prmYear = New SqlParameter("@sYear", SqlDbType.NVarChar, 20)
            prmPeriod = New SqlParameter("@sPeriod", SqlDbType.NVarChar, 20)
            prmCompanyID = New SqlParameter("@sCompanyID", SqlDbType.NVarChar, 20)
            prmReturnResult = New SqlParameter("@bReturnResult", SqlDbType.Bit)

            prmYear.Value = gCurrentYear
            prmPeriod.Value = CType(inForm.cmbFromPeriod, ComboBox).SelectedValue
            prmCompanyID.Value = gCompanyID
            prmReturnResult.Value = 1

            sTitle = "Investment Tax Allowance (Recognized as Deferred Tax Assets) Summary"
            strReportName = "Rpt_InvestmentTaxAllowanceDeductibleSummary.rdlc"
            strDatasetName = "DS_Temp_Rpt_QuanliyingSummary"

            dsTmp = gf_ExecuteStoredProcedureDataSet(CommandType.StoredProcedure, "Finproc_Rpt_InvestmentTaxAllowanceDeductible", prmYear, prmPeriod, prmCompanyID, prmReturnResult)
            ShowForm(gclsReport.gf_ExecuteReport(dsTmp, sTitle, strDatasetName, strReportName, gCompanyName), mdiMain)

            Return dsTmp
        Catch ex As Exception
            gclsError.gf_ErrorHandler(ex, False)
        End Try
    End Function

    Public Function gf_LoadReport(ByRef inForm As Rpt_ReinvestmentAllowanceDeductibleSummary) As DataSet
        Try
            Dim dsTmp As DataSet
            Dim prmYear, prmPeriod, prmCompanyID, prmReturnResult As SqlParameter
            Dim sTitle, strReportName, strDatasetName As String


            prmYear = New SqlParameter("@sYear", SqlDbType.NVarChar, 20)
            prmPeriod = New SqlParameter("@sPeriod", SqlDbType.NVarChar, 20)
            prmCompanyID = New SqlParameter("@sCompanyID", SqlDbType.NVarChar, 20)
            prmReturnResult = New SqlParameter("@bReturnResult", SqlDbType.Bit)

            prmYear.Value = gCurrentYear
            prmPeriod.Value = CType(inForm.cmbFromPeriod, ComboBox).SelectedValue
            prmCompanyID.Value = gCompanyID
            prmReturnResult.Value = 1

            sTitle = "Reinvestment Allowance (Recognized as Deferred Tax Assets) Summary"
            strReportName = "Rpt_ReinvestmentAllowanceDeductibleSummary.rdlc"
            strDatasetName = "DS_Temp_Rpt_QuanliyingSummary"

            dsTmp = gf_ExecuteStoredProcedureDataSet(CommandType.StoredProcedure, "Finproc_Rpt_ReinvestmentAllowanceDeductible", prmYear, prmPeriod, prmCompanyID, prmReturnResult)
            ShowForm(gclsReport.gf_ExecuteReport(dsTmp, sTitle, strDatasetName, strReportName, gCompanyName), mdiMain)

            Return dsTmp
        Catch ex As Exception
            gclsError.gf_ErrorHandler(ex, False)
        End Try
    End Function

#End Region


#End Region

#Region "Misc"

    ''' <summary>
    ''' Required overrides of clsData. The bodies are empty, so each returns False or Nothing.
    ''' </summary>
    Public Overrides Function gf_DeleteRecord() As Boolean

    End Function

    ''' <summary>
    ''' Overload resolution never picks this member for a call that passes a form; only an
    ''' argument-free call reaches it.
    ''' </summary>
    Public Overrides Function gf_IntializeForm() As Boolean

    End Function

    ''' <summary>
    ''' In this class, report data comes from the gf_LoadReport overloads, and none of them calls
    ''' this override.
    ''' </summary>
    Public Overrides Function gf_RetrieveRecord() As DataSet

    End Function

    Public Overrides Function gf_SaveRecord() As Boolean

    End Function

    Public Overrides Function gf_Validate() As Boolean

    End Function

#End Region

End Class
