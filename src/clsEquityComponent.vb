' Loads, saves, deletes and recalculates equity-component records for the global company and
' current fiscal year, and drives the equity-movement report form. The initialization overloads
' bind combo boxes and a grid from queries built on gCompanyID and gCurrentYear. Saving writes one
' main row through an update-or-insert choice, then deletes and re-inserts the HA and CF detail
' rows. Retrieval zeroes the form, may move the period forward, fills the HA, CF and bf fields,
' and derives temporary differences, liabilities and totals from the text boxes. The methods share
' the globals, including gTransactionYearType, and the form's controls, so the form must be
' initialized before it is saved or retrieved.
Option Strict Off
Option Explicit On

''' <summary>
''' The class keeps no fields of its own; each working member takes the form it reads from and
''' writes to, and everything else comes from globals.
''' </summary>
Public Class clsEquityComponent
    Inherits clsData

    Public Overloads Overrides Function gf_DeleteRecord() As Boolean


    End Function

    Public Overloads Overrides Function gf_IntializeForm() As Boolean

    End Function

    ''' <summary>
    ''' Prepares the report form. It binds both ends of the From/To item range to one distinct
    ''' description list. It then binds the period combo to the current year's periods.
    ''' </summary>
    Public Overloads Function gf_IntializeForm(ByRef inForm As Rpt_EquityMovement) As Boolean
        Try
            gclsLogin.gf_Login(inForm, "Rpt_EquityMovement", gGroupId)
            clsCloseButtonRemove.Disable(inForm)

            Dim dsOption As DataSet
            Dim L_sSQL As String

            ' Distinct item descriptions for the company become the choices for both range ends,
            ' which gf_LoadReport passes to the report procedure.
            L_sSQL = "SELECT  DISTINCT ItemDescription FROM Select_EquityMovement WHERE CompanyID ='" & gCompanyID & "'"
            dsOption = clsConnection.gf_ExecuteDataset(L_sSQL)

            With inForm
                .cmbFromMainCat.DropDownStyle = ComboBoxStyle.DropDownList
                .cmbFromMainCat.DataSource = dsOption.Tables(0)
                .cmbFromMainCat.DisplayMember = dsOption.Tables(0).Columns(0).ToString
                .cmbFromMainCat.ValueMember = dsOption.Tables(0).Columns(0).ToString

                ' A fresh BindingContext gives the To combo its own currency manager over the
                ' shared table. Without it, both combos would share one position, so picking a
                ' value in one would move the other.
                .cmbToMainCat.BindingContext = New BindingContext
                .cmbToMainCat.DropDownStyle = ComboBoxStyle.DropDownList
                .cmbToMainCat.DataSource = dsOption.Tables(0)
                .cmbToMainCat.DisplayMember = dsOption.Tables(0).Columns(0).ToString
                .cmbToMainCat.ValueMember = dsOption.Tables(0).Columns(0).ToString


            End With
            ' Disposing the DataSet does not clear its tables, so the combos keep the rows they
            ' are bound to.
            dsOption.Dispose()

            ' CAST to int orders periods numerically, so 2 sorts before 10. A text sort would put
            ' '10' before '2'.
            L_sSQL = "Select FiscalMonth From M_Period Where CompanyID ='" & gCompanyID & "' AND FiscalYear ='" & gCurrentYear & "' ORDER BY CAST(FiscalMonth as int)"
            dsOption = clsConnection.gf_ExecuteDataset(L_sSQL)

            With inForm
                .cmbFromPeriod.DropDownStyle = ComboBoxStyle.DropDownList
                .cmbFromPeriod.DataSource = dsOption.Tables(0)
                .cmbFromPeriod.DisplayMember = dsOption.Tables(0).Columns(0).ToString
                .cmbFromPeriod.ValueMember = dsOption.Tables(0).Columns(0).ToString

                ' In YEAR mode the combo is pinned to retrieveMaxPeriod's value for the current
                ' year and hidden with its label. gf_LoadReport still reads the period from it.
                If gTransactionYearType = "YEAR" Then
                    .cmbFromPeriod.Enabled = False
                    .cmbFromPeriod.SelectedValue = retrieveMaxPeriod(gCurrentYear)
                    inForm.Label1.Visible = False
                    .cmbFromPeriod.Visible = False
                Else
                    .cmbFromPeriod.Enabled = True
                    inForm.Label1.Visible = True
                    .cmbFromPeriod.Visible = True
                End If
            End With
        Catch ex As Exception
            gclsError.gf_ErrorHandler(ex, True)
        End Try
    End Function

    Public Overloads Overrides Function gf_RetrieveRecord() As System.Data.DataSet

    End Function

    Public Overloads Overrides Function gf_SaveRecord() As Boolean

    End Function

    Public Overloads Overrides Function gf_Validate() As Boolean

    End Function

    ''' <summary>
    ''' Fills the entry form. The grid and the description list are reloaded on every call. Login
    ''' registration, the year and period combos, income components, statutory rate and provider
    ''' messages are set up only when bUpdateDesc is False. A caller that has just changed a
    ''' description can pass True to refresh the lists without resetting the other selections.
    ''' </summary>
    Public Overloads Function gf_IntializeForm(ByRef inForm As Trx_EquityComponent, Optional ByRef bUpdateDesc As Boolean = False) As Boolean

        Try
            Dim dsOption As DataSet
            Dim L_sSQL As String

            ' The details table is joined twice, as A for code type HA and B for CF, against the
            ' main table C. Matching on description and month gives one row per item and period,
            ' with both carry amounts side by side. Period 99 is excluded from all three tables,
            ' and rows are ordered numerically by month. An item or period that lacks either
            ' detail row does not appear in the grid.
            L_sSQL = "SELECT C.*,A.CarryAmount, A.FiscalYear, A.FiscalMonth, " & _
                    "  B.CarryAmount, B.FiscalYear, B.FiscalMonth " & _
                    "From Trx_EquityComponents_Details A, Trx_EquityComponents_Details B,Trx_EquityComponents_Main C " & _
                    " WHERE A.CompanyID='" & gCompanyID & "' AND B.CompanyID='" & gCompanyID & "' AND A.FiscalYear='" & _
                    gCurrentYear & "' AND B.FiscalYear='" & _
                    gCurrentYear & "' AND A.CodeType='HA' AND B.CodeType='CF' AND " & _
                    " CAST(A.FiscalMonth as int)<> '" & "99" & "' AND CAST(B.FiscalMonth as int) <> '" & "99" & "' AND " & _
                    " C.FiscalYear='" & gCurrentYear & "' AND CAST(C.FiscalMonth as int)<> '" & "99" & "' AND C.CompanyID='" & _
                    gCompanyID & "'AND  A.ItemDescription = B.ItemDescription And A.FiscalMonth = B.FiscalMonth And " & _
                    " A.ItemDescription = C.ItemDescription And A.FiscalMonth = C.FiscalMonth And " & _
                    " B.ItemDescription = C.ItemDescription And B.FiscalMonth = C.FiscalMonth " & _
                    " ORDER BY CAST(C.FiscalMonth as int) "
            dsOption = clsConnection.gf_ExecuteDataset(L_sSQL)

            With inForm
                .dgEquityComponents.DataSource = dsOption.Tables(0)
                .dgEquityComponents.Refresh()

                ' The fill renames repeated column names with numeric suffixes. A's year and month
                ' become FiscalYear1 and FiscalMonth1, B's become FiscalYear2 and FiscalMonth2,
                ' and B's CarryAmount becomes CarryAmount1. Changing the select list changes these
                ' names, and the column lookups here would then fail.
                .dgEquityComponents.Columns("CompanyID").Visible = False
                .dgEquityComponents.Columns("GroupType").Visible = False
                .dgEquityComponents.Columns("FiscalYear1").Visible = False
                .dgEquityComponents.Columns("FiscalYear2").Visible = False
                .dgEquityComponents.Columns("FiscalMonth1").Visible = False
                .dgEquityComponents.Columns("FiscalMonth2").Visible = False

                .dgEquityComponents.Columns("FiscalYear").HeaderText = "Year"
                .dgEquityComponents.Columns("FiscalMonth").HeaderText = "Period"
                .dgEquityComponents.Columns("ItemDescription").HeaderText = "Item Description"
                .dgEquityComponents.Columns("PreviousYearTaxRate").HeaderText = "Previous Year Tax Rate"
                .dgEquityComponents.Columns("CurrentYearTaxRate").HeaderText = "Current Year Tax Rate"
                .dgEquityComponents.Columns("LessIncomeComponent").HeaderText = "Income Component"
                ' Following the select order, CarryAmount is A's HA value and CarryAmount1 is B's
                ' CF value.
                .dgEquityComponents.Columns("CarryAmount").HeaderText = "Historical Adjustment"
                .dgEquityComponents.Columns("CarryAmount1").HeaderText = "Balance CF"

                ' Moves year, period and description to the leftmost grid positions, whatever
                ' their place in C.*.
                .dgEquityComponents.Columns("FiscalYear").DisplayIndex = 0
                .dgEquityComponents.Columns("FiscalMonth").DisplayIndex = 1
                .dgEquityComponents.Columns("ItemDescription").DisplayIndex = 2

                'bUpdateDesc is true if the item description changed
            End With

            If Not bUpdateDesc Then
                gclsLogin.gf_Login(inForm, "Trx_EquityComponent", gGroupId)

                dsOption.Dispose()
                ' The year list is bound and gCurrentYear preselected. Setting SelectedValue only
                ' changes the selection when that year is among the bound values.
                dsOption = clsConnection.gf_ExecuteDataset("Select FiscalYear From M_Year Where CompanyID ='" & gCompanyID & "'")

                With inForm
                    .cmbYear.DropDownStyle = ComboBoxStyle.DropDownList
                    .cmbYear.DataSource = dsOption.Tables(0)
                    .cmbYear.DisplayMember = dsOption.Tables(0).Columns(0).ToString
                    .cmbYear.ValueMember = dsOption.Tables(0).Columns(0).ToString
                    .cmbYear.SelectedValue = gCurrentYear
                End With

                dsOption.Dispose()
                ' The same numeric ordering as the report's period list is used, so periods appear
                ' as 1, 2 … 10 rather than in text order.
                L_sSQL = "Select FiscalMonth From M_Period Where CompanyID ='" & gCompanyID & "' AND FiscalYear ='" & gCurrentYear & "'Order by CAST(FiscalMonth AS int)"
                dsOption = clsConnection.gf_ExecuteDataset(L_sSQL)


                With inForm

                    .cmbPeriod.DropDownStyle = ComboBoxStyle.DropDownList
                    .cmbPeriod.DataSource = dsOption.Tables(0)
                    .cmbPeriod.DisplayMember = dsOption.Tables(0).Columns(0).ToString
                    .cmbPeriod.ValueMember = dsOption.Tables(0).Columns(0).ToString

                    ' In YEAR mode the period combo is hidden but still set to retrieveMaxPeriod's
                    ' value. Saving, deleting and retrieving all read cmbPeriod.SelectedValue.
                    If gTransactionYearType = "YEAR" Then
                        .cmbPeriod.Visible = False
                        .lblPeriod.Visible = False
                        .cmbPeriod.SelectedValue = retrieveMaxPeriod(gCurrentYear)
                    Else
                        .cmbPeriod.Visible = True
                        .lblPeriod.Visible = True
                    End If
                End With
            End If

            'distinct item description
            dsOption.Dispose()
            ' This runs even when bUpdateDesc is True, so a newly saved description appears.
            ' DropDown style lets the user type a new description, and gf_SaveRecord reads that
            ' typed value from Text.
            dsOption = clsConnection.gf_ExecuteDataset("select distinct ItemDescription from Trx_EquityComponents_Main Where CompanyID ='" & gCompanyID & "'  ORDER BY ItemDescription")
            With inForm
                .cmbItemDesc.DropDownStyle = ComboBoxStyle.DropDown
                .cmbItemDesc.DataSource = dsOption.Tables(0)
                .cmbItemDesc.DisplayMember = dsOption.Tables(0).Columns(0).ToString
                .cmbItemDesc.ValueMember = dsOption.Tables(0).Columns(0).ToString

                If Not bUpdateDesc Then

                    dsOption.Dispose()
                    ' Income-component choices display Description but carry ParameterID as the
                    ' value. gf_SaveRecord stores that ID as GroupType.
                    dsOption = clsConnection.gf_ExecuteDataset("Select ParameterID, Description From M_SystemParameter Where ParameterType ='INCOMECOM'  ORDER BY Description")

                    .cmbIncomeComponent.DropDownStyle = ComboBoxStyle.DropDownList
                    .cmbIncomeComponent.DataSource = dsOption.Tables(0)
                    .cmbIncomeComponent.DisplayMember = dsOption.Tables(0).Columns(1).ToString
                    .cmbIncomeComponent.ValueMember = dsOption.Tables(0).Columns(0).ToString

                    dsOption.Dispose()
                    ' Only the first AboveTaxRate row is used. When there is none, the statutory
                    ' rate box keeps its current text. gf_RetrieveRecord later feeds that text
                    ' into the income-component rate difference.
                    L_sSQL = "SELECT AboveTaxRate FROM M_TaxRate WHERE CompanyID ='" & gCompanyID & "' AND FiscalYear='" & _
                    gCurrentYear & "'"
                    dsOption = clsConnection.gf_ExecuteDataset(L_sSQL)
                    If dsOption.Tables(0).Rows.Count > 0 Then
                        .txtStatutoryTaxRate.Text = dsOption.Tables(0).Rows(0)(0)
                    End If

                    ' Formula hints from the error resources are attached to the two derived
                    ' fields. The error provider is cleared so no validation marks from an earlier
                    ' entry remain.
                    mdiMain.InfoProvider.SetError(.txtIncomeComTaxRateDiff, clsError.resourcesError.GetString("TaxRateDiffFormula"))
                    mdiMain.InfoProvider.SetError(.txtChgTaxRate, clsError.resourcesError.GetString("ChangeInTaxRate"))
                    mdiMain.ErrorProvider.Clear()

                End If
            End With
        Catch ex As Exception
            gclsError.gf_ErrorHandler(ex, True)
        End Try

    End Function

    ''' <summary>
    ''' Deletes the record keyed by company, current year, selected period and selected description.
    ''' The detail rows are removed first, then the main row, using the same four parameter objects
    ''' for both calls.
    ''' </summary>
    Public Overloads Function gf_DeleteRecord(ByRef inForm As Trx_EquityComponent)
        Try
            Dim L_sSPCompanyID As SqlClient.SqlParameter
            Dim L_sSPFiscalMonth As SqlClient.SqlParameter
            Dim L_sSPFiscalYear As SqlClient.SqlParameter
            Dim L_sSPItemDescription As SqlClient.SqlParameter
            Dim sSp As String

            L_sSPCompanyID = New SqlClient.SqlParameter("@CompanyID", SqlDbType.NVarChar, 20)
            L_sSPFiscalYear = New SqlClient.SqlParameter("@FiscalYear", SqlDbType.NVarChar, 20)
            L_sSPFiscalMonth = New SqlClient.SqlParameter("@FiscalMonth", SqlDbType.NVarChar, 2)
            L_sSPItemDescription = New SqlClient.SqlParameter("@ItemDescription", SqlDbType.NVarChar, 100)

            L_sSPCompanyID.Value = gCompanyID
            L_sSPFiscalYear.Value = gCurrentYear
            L_sSPFiscalMonth.Value = inForm.cmbPeriod.SelectedValue
            ' The description comes from SelectedValue, so the deleted item is one picked from the
            ' bound list. gf_SaveRecord instead writes the typed Text.
            L_sSPItemDescription.Value = inForm.cmbItemDesc.SelectedValue

            sSp = "Finproc_Trx_EquityComponents_DetailsDelete"
            clsConnection.gf_ExecuteStoredProcedure(CommandType.StoredProcedure, sSp, L_sSPCompanyID, L_sSPFiscalYear, L_sSPFiscalMonth, L_sSPItemDescription)

            sSp = "Finproc_Trx_EquityComponents_MainDelete"
            clsConnection.gf_ExecuteStoredProcedure(CommandType.StoredProcedure, sSp, L_sSPCompanyID, L_sSPFiscalYear, L_sSPFiscalMonth, L_sSPItemDescription)
        Catch ex As Exception
            gclsError.gf_ErrorHandler(ex, True)
        End Try

    End Function

    ''' <summary>
    ''' Writes the form's current entry. The existence check uses the sItemDescription and
    ''' sFiscalMonth arguments, but the stored values come from the form's combos and text boxes.
    ''' Callers therefore pass the description and period the form shows. The main row is written
    ''' first, then the key's detail rows are deleted and the HA and CF rows inserted.
    ''' </summary>
    Public Overloads Function gf_SaveRecord(ByRef inForm As Trx_EquityComponent, ByRef sItemDescription As String, ByRef sFiscalMonth As String) As Boolean
        Try
            Dim dsTransaction As DataSet
            Dim sSP, sSQL As String
            Dim L_sSPFiscalMonth, L_sSPCodeType, L_sSPCarryAmount, L_sSPTaxBase, L_sSPTaxRate As SqlClient.SqlParameter
            Dim L_sSPCompanyID, L_sSPFiscalYear, L_sSPItemDescription, L_sSPGroupType As SqlClient.SqlParameter
            Dim L_sSPPreviousYearTaxRate, L_sSPCurrentYearTaxRate, L_sSPIncomeComponent As SqlClient.SqlParameter

            L_sSPCompanyID = New SqlClient.SqlParameter("@CompanyID", SqlDbType.NVarChar, 20)
            L_sSPFiscalYear = New SqlClient.SqlParameter("@FiscalYear", SqlDbType.NVarChar, 20)
            L_sSPFiscalMonth = New SqlClient.SqlParameter("@FiscalMonth", SqlDbType.NVarChar, 2)
            L_sSPGroupType = New SqlClient.SqlParameter("@GroupType", SqlDbType.NVarChar, 20)
            L_sSPItemDescription = New SqlClient.SqlParameter("@ItemDescription", SqlDbType.NVarChar, 100)
            L_sSPPreviousYearTaxRate = New SqlClient.SqlParameter("@PreviousYearTaxRate", SqlDbType.Float)
            L_sSPCurrentYearTaxRate = New SqlClient.SqlParameter("@CurrentYearTaxRate", SqlDbType.Float)
            L_sSPIncomeComponent = New SqlClient.SqlParameter("@LessIncomeComponent", SqlDbType.Float)

            L_sSPCodeType = New SqlClient.SqlParameter("@CodeType", SqlDbType.NVarChar, 20)
            L_sSPCarryAmount = New SqlClient.SqlParameter("@CarryAmount", SqlDbType.Float)
            L_sSPTaxBase = New SqlClient.SqlParameter("@TaxBase", SqlDbType.Float)
            L_sSPTaxRate = New SqlClient.SqlParameter("@TaxRate", SqlDbType.Float)


            ' Apostrophes are doubled so the values stay inside the SQL string literals.
            ' CAST(FiscalMonth as int) compares numerically, so a stored '03' matches an argument
            ' of '3'.
            sSQL = "Select * From Trx_EquityComponents_Main Where CompanyID ='" & gCompanyID & _
             "' AND ItemDescription ='" & Replace(sItemDescription, "'", "''") & "' AND FiscalYear ='" & _
             gCurrentYear & "' AND CAST(FiscalMonth as int)='" & _
             Replace(sFiscalMonth, "'", "''") & "'"
            dsTransaction = clsConnection.gf_ExecuteDataset(sSQL)

            ' Any matching main row selects the update procedure; no match selects the insert
            ' procedure.
            If dsTransaction.Tables(0).Rows.Count > 0 Then
                sSP = "Finproc_Trx_EquityComponents_MainUpdate"
            Else
                sSP = "Finproc_Trx_EquityComponents_MainInsert"
            End If


            L_sSPCompanyID.Value = gCompanyID
            L_sSPFiscalYear.Value = gCurrentYear
            L_sSPFiscalMonth.Value = inForm.cmbPeriod.SelectedValue
            ' The description is taken from Text, so a description typed into the DropDown combo
            ' is saved as a new item.
            L_sSPItemDescription.Value = inForm.cmbItemDesc.Text

            ' GroupType is the selected income component's ParameterID. The three rate and income
            ' texts go through IsDBNumberNull before being bound to Float parameters.
            L_sSPGroupType.Value = inForm.cmbIncomeComponent.SelectedValue
            L_sSPPreviousYearTaxRate.Value = IsDBNumberNull(inForm.txtPrevTaxRate.Text)
            L_sSPCurrentYearTaxRate.Value = IsDBNumberNull(inForm.txtCurrentTaxRate.Text)
            L_sSPIncomeComponent.Value = IsDBNumberNull(inForm.txtCurIncomeCom.Text)

            clsConnection.gf_ExecuteStoredProcedure(CommandType.StoredProcedure, sSP, L_sSPCompanyID, L_sSPFiscalYear, L_sSPFiscalMonth, L_sSPItemDescription, L_sSPGroupType, L_sSPPreviousYearTaxRate, L_sSPCurrentYearTaxRate, L_sSPIncomeComponent, Nothing)

            'delete first the detail items to remove redundancy

            sSP = "Finproc_Trx_EquityComponents_DetailsDelete"
            clsConnection.gf_ExecuteStoredProcedure(CommandType.StoredProcedure, sSP, L_sSPCompanyID, L_sSPFiscalYear, L_sSPFiscalMonth, L_sSPItemDescription)

            sSP = "Finproc_Trx_EquityComponents_DetailsInsert"

            ' Two passes share one parameter set. Pass 1 writes the HA row from the HA boxes and
            ' pass 2 writes the CF row from the CF boxes. Company, year, month and description are
            ' not reassigned, so both rows carry the same key.
            For i As Integer = 1 To 2
                Select Case (i)
                    Case 1
                        L_sSPCodeType.Value = "HA"
                        L_sSPCarryAmount.Value = IsDBNumberNull(inForm.txtHACarryingAmount.Text)
                        L_sSPTaxBase.Value = IsDBNumberNull(inForm.txtHATaxBase.Text)
                        L_sSPTaxRate.Value = IsDBNumberNull(inForm.txtHATaxRate.Text)

                    Case 2
                        L_sSPCodeType.Value = "CF"
                        L_sSPCarryAmount.Value = IsDBNumberNull(inForm.txtCFCarryAmount.Text)
                        L_sSPTaxBase.Value = IsDBNumberNull(inForm.txtCFTaxBase.Text)
                        L_sSPTaxRate.Value = IsDBNumberNull(inForm.txtCFTaxRate.Text)

                End Select

                clsConnection.gf_ExecuteStoredProcedure(CommandType.StoredProcedure, sSP, L_sSPCompanyID, L_sSPFiscalYear, L_sSPFiscalMonth, L_sSPItemDescription, L_sSPCodeType, L_sSPTaxBase, L_sSPTaxRate, L_sSPCarryAmount, Nothing)

            Next
        Catch ex As Exception
            gclsError.gf_ErrorHandler(ex, True)
        End Try

    End Function

    ''' <summary>
    ''' Loads one item and period into the form and recalculates every derived figure from the text
    ''' boxes. InitializeData runs first so that fields with no stored value hold "0", which the
    ''' later CDbl calls can parse. In NextPeriod mode sFiscalMonth is replaced by the combo's new
    ''' period. Because the parameter is ByRef, the caller sees the changed month.
    ''' </summary>
    Public Overloads Function gf_RetrieveRecord(ByRef inForm As Trx_EquityComponent, ByRef sItemDescription As String, ByRef sFiscalMonth As String, Optional ByRef sRetType As String = "") As Boolean
        Try
            Dim dsTransaction As DataSet
            Dim L_sSQL, L_sSP As String
            Dim L_sSPCompanyID, L_sSPFiscalYear, L_sSPFiscalMonth, L_sSPItemDescription, L_sSPbfIncomeComponent As SqlClient.SqlParameter
            Dim L_sSPbfCarryAmount, L_sSPbfTaxBase, L_sSPbfTaxRate As SqlClient.SqlParameter


            L_sSPCompanyID = New SqlClient.SqlParameter("@CompanyID", SqlDbType.NVarChar, 20)
            L_sSPFiscalYear = New SqlClient.SqlParameter("@FiscalYear", SqlDbType.NVarChar, 20)
            L_sSPFiscalMonth = New SqlClient.SqlParameter("@FiscalMonth", SqlDbType.NVarChar, 20)
            L_sSPItemDescription = New SqlClient.SqlParameter("@ItemDescription", SqlDbType.NVarChar, 100)
            L_sSPbfCarryAmount = New SqlClient.SqlParameter("@bfCarryAmount", SqlDbType.Float)
            L_sSPbfTaxBase = New SqlClient.SqlParameter("@bfTaxBase", SqlDbType.Float)
            L_sSPbfTaxRate = New SqlClient.SqlParameter("@bfTaxRate", SqlDbType.Float)
            L_sSPbfIncomeComponent = New SqlClient.SqlParameter("@bfIncomeComponent", SqlDbType.Float)

            InitializeData(inForm)

            ' Only the exact text "NextPeriod" triggers the move. retrieveNextPeriod picks the
            ' period after the item's latest saved one, and all the queries below then use that
            ' month.
            If sRetType = "NextPeriod" Then
                retrieveNextPeriod(inForm)
                sFiscalMonth = inForm.cmbPeriod.SelectedValue
            End If

            ' This lookup filters by company, year and description but not period, so the two tax
            ' rates come from the first main row of any period of the item. With no row, the rates
            ' stay "0" and the combos are left as they are.
            L_sSQL = "SELECT * FROM Trx_EquityComponents_Main WHERE  CompanyID ='" & gCompanyID & "' AND FiscalYear ='" & gCurrentYear & "' AND  ItemDescription ='" & Replace(sItemDescription, "'", "''") & "'"
            dsTransaction = clsConnection.gf_ExecuteDataset(L_sSQL)
            With dsTransaction.Tables(0)
                If .Rows.Count > 0 Then
                    inForm.cmbItemDesc.SelectedValue = sItemDescription
                    inForm.cmbPeriod.SelectedValue = sFiscalMonth
                    inForm.cmbYear.SelectedValue = gCurrentYear
                    inForm.txtPrevTaxRate.Text = .Rows(0)("PreviousYearTaxRate")
                    inForm.txtCurrentTaxRate.Text = .Rows(0)("CurrentYearTaxRate")
                End If
            End With


            ' Main and details are joined on description, and both are filtered to the same
            ' company, year and numeric month. Each detail row therefore repeats the main fields,
            ' and LessIncomeComponent is read from the first row.
            L_sSQL = "SELECT Trx_EquityComponents_Main.GroupType, Trx_EquityComponents_Main.PreviousYearTaxRate," & _
            "Trx_EquityComponents_Main.CurrentYearTaxRate, " & _
                    "Trx_EquityComponents_Main.LessIncomeComponent, " & _
                    "Trx_EquityComponents_Details.CodeType, " & _
                    "Trx_EquityComponents_Details.CarryAmount, " & _
                    "Trx_EquityComponents_Details.TaxBase, " & _
                    "Trx_EquityComponents_Details.TaxRate " & _
                    "FROM Trx_EquityComponents_Main " & _
                    "INNER JOIN Trx_EquityComponents_Details " & _
                    "ON Trx_EquityComponents_Main.ItemDescription=Trx_EquityComponents_Details.ItemDescription " & _
                    "WHERE  Trx_EquityComponents_Main.CompanyID ='" & gCompanyID & "' AND Trx_EquityComponents_Details.CompanyID ='" & gCompanyID & _
                    "' AND Trx_EquityComponents_Main.FiscalYear ='" & gCurrentYear & "' AND Trx_EquityComponents_Details.FiscalYear ='" & gCurrentYear & _
                    "' AND  Trx_EquityComponents_Main.ItemDescription ='" & Replace(sItemDescription, "'", "''") & "' AND CAST(Trx_EquityComponents_Main.FiscalMonth AS INT) ='" & Replace(sFiscalMonth, "'", "''") & _
                    "' AND CAST(Trx_EquityComponents_Details.FiscalMonth AS INT) ='" & Replace(sFiscalMonth, "'", "''") & "'"

            dsTransaction.Dispose()
            dsTransaction = clsConnection.gf_ExecuteDataset(L_sSQL)

            With dsTransaction.Tables(0)
                If .Rows.Count > 0 Then
                    inForm.txtCurIncomeCom.Text = .Rows(0)("LessIncomeComponent")
                    ' Rows with CodeType HA fill the HA fields; any other code type fills the CF
                    ' fields. Temporary difference is carry amount minus tax base, so carry 1000
                    ' and base 600 give 400.
                    For i As Integer = 0 To (.Rows.Count - 1)
                        If .Rows(i)("CodeType") = "HA" Then
                            inForm.txtHACarryingAmount.Text = .Rows(i)("CarryAmount")
                            inForm.txtHATaxBase.Text = .Rows(i)("TaxBase")
                            inForm.txtHATempDiff.Text = CStr(CDbl(inForm.txtHACarryingAmount.Text) - CDbl(inForm.txtHATaxBase.Text))
                            inForm.txtHATaxRateDiff.Text = "0"
                        Else
                            inForm.txtCFCarryAmount.Text = .Rows(i)("CarryAmount")
                            inForm.txtCFTaxBase.Text = .Rows(i)("TaxBase")
                            inForm.txtCFTempDiff.Text = CStr(CDbl(inForm.txtCFCarryAmount.Text) - CDbl(inForm.txtCFTaxBase.Text))
                            inForm.txtCFTaxRateDiff.Text = "0"

                        End If
                    Next i

                End If

            End With

            'retrieves the bf amounts
            L_sSP = "Finproc_Trx_EquityComponents_Select"

            L_sSPCompanyID.Value = gCompanyID
            L_sSPFiscalYear.Value = gCurrentYear
            L_sSPFiscalMonth.Value = sFiscalMonth
            L_sSPItemDescription.Value = sItemDescription

            ' The four bf values come back as output parameters of the select procedure and are
            ' read only after the call returns.
            L_sSPbfCarryAmount.Direction = ParameterDirection.Output
            L_sSPbfTaxBase.Direction = ParameterDirection.Output
            L_sSPbfTaxRate.Direction = ParameterDirection.Output
            L_sSPbfIncomeComponent.Direction = ParameterDirection.Output

            clsConnection.gf_ExecuteStoredProcedure(CommandType.StoredProcedure, L_sSP, L_sSPCompanyID, L_sSPFiscalYear, L_sSPFiscalMonth, L_sSPItemDescription, L_sSPbfCarryAmount, L_sSPbfTaxBase, L_sSPbfTaxRate, L_sSPbfIncomeComponent)

            ' With Option Strict Off, the output values are converted to text implicitly. The
            ' later CDbl calls need that text to be numeric.
            inForm.txtbfIncomeCom.Text = L_sSPbfIncomeComponent.Value
            inForm.txtBFCarryingAmount.Text = L_sSPbfCarryAmount.Value
            inForm.txtBFTaxBase.Text = L_sSPbfTaxBase.Value
            inForm.txtBFTaxRateDiff.Text = "0"

            ' HA is costed at the previous-year rate and CF at the current-year rate.
            inForm.txtHATaxRate.Text = inForm.txtPrevTaxRate.Text
            inForm.txtCFTaxRate.Text = inForm.txtCurrentTaxRate.Text

            ' Liability is temporary difference × rate / 100. For example, an HA difference of 400
            ' at a rate of 25 gives 100.
            inForm.txtHALiabilities.Text = CStr(CDbl(inForm.txtHATempDiff.Text) * (CDbl(inForm.txtHATaxRate.Text) / 100))
            inForm.txtCFLiabilities.Text = CStr(CDbl(inForm.txtCFTempDiff.Text) * (CDbl(inForm.txtCFTaxRate.Text) / 100))



            ' The bf temporary difference follows the same rule: bf carry 1500 minus bf base 900
            ' gives 600.
            inForm.txtBFTempDiff.Text = CStr(CDbl(inForm.txtBFCarryingAmount.Text) - CDbl(inForm.txtBFTaxBase.Text))

            ' In period mode, only period 1 uses the previous-year rate for bf and computes a
            ' change in rate. Later periods use the current rate and a zero change. In YEAR mode
            ' the period-1 rule always applies. The change is (previous − current) / 100 × (HA
            ' difference + bf difference). For example, rates 25 and 20 with differences 400 and
            ' 600 give 0.05 × 1000 = 50.
            If gTransactionYearType <> "YEAR" Then
                ' The bound month value is compared with the number 1 through late binding, so '1'
                ' and '01' both match.
                If inForm.cmbPeriod.SelectedValue = 1 Then

                    inForm.txtBFTaxRate.Text = inForm.txtPrevTaxRate.Text
                    inForm.txtChgTaxRate.Text = CStr(((CDbl(inForm.txtPrevTaxRate.Text) - CDbl(inForm.txtCurrentTaxRate.Text)) / 100) * (CDbl(inForm.txtHATempDiff.Text) + CDbl(inForm.txtBFTempDiff.Text)))
                Else
                    inForm.txtBFTaxRate.Text = inForm.txtCurrentTaxRate.Text
                    inForm.txtChgTaxRate.Text = CStr(0)
                End If
            Else
                inForm.txtBFTaxRate.Text = inForm.txtPrevTaxRate.Text
                inForm.txtChgTaxRate.Text = CStr(((CDbl(inForm.txtPrevTaxRate.Text) - CDbl(inForm.txtCurrentTaxRate.Text)) / 100) * (CDbl(inForm.txtHATempDiff.Text) + CDbl(inForm.txtBFTempDiff.Text)))
            End If

            ' The bf liability uses whichever bf rate was just chosen. A bf difference of 600 at
            ' 25 gives 150.
            inForm.txtBFLiabilities.Text = CStr(CDbl(inForm.txtBFTempDiff.Text) * (CDbl(inForm.txtBFTaxRate.Text) / 100))


            ' Movement is CF minus HA minus bf, for both differences and liabilities. For example,
            ' CF 1200, HA 400 and bf 600 give a difference movement of 200.
            inForm.txtMovementTempDiff.Text = CStr(CDbl(inForm.txtCFTempDiff.Text) - CDbl(inForm.txtHATempDiff.Text) - CDbl(inForm.txtBFTempDiff.Text))
            inForm.txtMovementLiabilities.Text = CStr(CDbl(inForm.txtCFLiabilities.Text) - CDbl(inForm.txtHALiabilities.Text) - CDbl(inForm.txtBFLiabilities.Text))


            ' The income component is costed at the current rate: income 500 at 20 gives 100. Its
            ' rate difference is (statutory − current) / 100 × income, so statutory 24 gives 0.04
            ' × 500 = 20.
            inForm.txtIncomeComTaxRate.Text = inForm.txtCurrentTaxRate.Text
            inForm.txtIncomeComLiabilities.Text = CStr(CDbl(inForm.txtCurIncomeCom.Text) * CDbl(inForm.txtIncomeComTaxRate.Text) / 100)
            inForm.txtIncomeComTaxRateDiff.Text = CStr((CDbl(inForm.txtStatutoryTaxRate.Text) - CDbl(inForm.txtCurrentTaxRate.Text)) / 100 * CDbl(inForm.txtCurIncomeCom.Text))

            ' Total liability is movement liability + change in rate + income-component liability.
            ' Total difference is movement difference + current income component, so 200 + 500
            ' gives 700.
            inForm.txtEquityComLiabilities.Text = CStr(CDbl(inForm.txtMovementLiabilities.Text) + CDbl(inForm.txtChgTaxRate.Text) + CDbl(inForm.txtIncomeComLiabilities.Text))
            inForm.txtEquityComTempDiff.Text = CStr(CDbl(inForm.txtMovementTempDiff.Text) + CDbl(inForm.txtCurIncomeCom.Text))

        Catch ex As Exception
            gclsError.gf_ErrorHandler(ex, True)
        End Try

    End Function

    ''' <summary>
    ''' All three checks run rather than stopping at the first failure, so every failing control
    ''' gets a marker. The result is True only when the description is non-blank and both rates lie
    ''' in 0–100. This method does not clear earlier markers; the full gf_IntializeForm path does.
    ''' </summary>
    Public Overloads Function gf_Validate(ByRef inForm As Trx_EquityComponent) As Boolean
        Try
            gf_Validate = True
            If inForm.cmbItemDesc.Text = "" Then
                mdiMain.ErrorProvider.SetError(inForm.cmbItemDesc, clsError.resourcesError.GetString("FinanceLeaveItemDesc"))
                gf_Validate = False
            End If

            ' The bounds are inclusive: 0 and 100 pass, while −1 or 100.5 fail.
            If IsDBNumberNull(inForm.txtPrevTaxRate.Text) < 0 Or IsDBNumberNull(inForm.txtPrevTaxRate.Text) > 100 Then
                mdiMain.ErrorProvider.SetError(inForm.txtPrevTaxRate, clsError.resourcesError.GetString("PercentErr"))
                gf_Validate = False
            End If

            If IsDBNumberNull(inForm.txtCurrentTaxRate.Text) < 0 Or IsDBNumberNull(inForm.txtCurrentTaxRate.Text) > 100 Then
                mdiMain.ErrorProvider.SetError(inForm.txtCurrentTaxRate, clsError.resourcesError.GetString("PercentErr"))
                gf_Validate = False
            End If


        Catch ex As Exception
            gclsError.gf_ErrorHandler(ex, False)
        End Try

    End Function

    ''' <summary>
    ''' Runs the movement procedure for the current year, the chosen period and the From/To item
    ''' range. It passes the result to the report builder with the detail or summary layout, shows
    ''' the report under mdiMain and returns the DataSet. Any RptType other than exactly "Details"
    ''' selects the summary layout.
    ''' </summary>
    Public Function gf_LoadReport(ByRef inForm As Rpt_EquityMovement, ByRef RptType As String) As DataSet
        Try
            Dim dsPrepayment As DataSet
            Dim dsReturn As DataSet
            Dim L_sSPYear, L_sSPPeriod, L_sSPCompanyID As SqlClient.SqlParameter
            Dim L_sSPFromItemDesc, L_sSPToItemDesc As SqlClient.SqlParameter
            Dim L_sDataSetName As String
            Dim L_sSPReturnResult As SqlClient.SqlParameter
            Dim sRptFileName As String
            Dim sRptName As String

            L_sSPYear = New SqlClient.SqlParameter("@sYear", SqlDbType.NVarChar, 20)
            L_sSPPeriod = New SqlClient.SqlParameter("@sPeriod", SqlDbType.NVarChar, 20)
            L_sSPCompanyID = New SqlClient.SqlParameter("@sCompanyID", SqlDbType.NVarChar, 20)
            L_sSPFromItemDesc = New SqlClient.SqlParameter("@sFromItemDesc", SqlDbType.NVarChar, 100)
            L_sSPToItemDesc = New SqlClient.SqlParameter("@sToItemDesc", SqlDbType.NVarChar, 100)
            L_sSPReturnResult = New SqlClient.SqlParameter("@bReturnResult", SqlDbType.Bit)

            If RptType = "Details" Then
                sRptFileName = "Rpt_EquityMovement.rdlc"
                sRptName = "Deferred Taxation Movement - Equity Components (Detail)"
            Else
                sRptFileName = "Rpt_EquityMovementSummary.rdlc"
                sRptName = "Deferred Taxation Movement - Equity Components (Summary)"
            End If

            L_sDataSetName = "DS_Temp_Rpt_QuanliyingSummary"

            L_sSPYear.Value = gCurrentYear
            L_sSPPeriod.Value = inForm.cmbFromPeriod.SelectedValue
            L_sSPCompanyID.Value = gCompanyID
            L_sSPFromItemDesc.Value = inForm.cmbFromMainCat.SelectedValue
            L_sSPToItemDesc.Value = inForm.cmbToMainCat.SelectedValue
            L_sSPReturnResult.Value = 1


            dsReturn = clsConnection.gf_ExecuteStoredProcedureDataSet(CommandType.StoredProcedure, "Finproc_Rpt_EquityComponents_Movement", L_sSPYear, L_sSPPeriod, L_sSPCompanyID, L_sSPFromItemDesc, L_sSPToItemDesc, L_sSPReturnResult)
            clsData.ShowForm(gclsReport.gf_ExecuteReport(dsReturn, sRptName, L_sDataSetName, sRptFileName, gCompanyName), mdiMain)
            ' If an exception is handled above, control falls through and the function returns
            ' Nothing.
            Return dsReturn
        Catch ex As Exception
            gclsError.gf_ErrorHandler(ex)
        End Try
    End Function

    ''' <summary>
    ''' Moves the period combo to the period after the item's latest saved one. If that latest
    ''' period equals retrieveMaxPeriod's value, the combo stays on it: latest 3 with max 12 selects
    ''' 4, and latest 12 selects 12. If the item has no saved rows, MAX returns NULL and the combo
    ''' is left unchanged.
    ''' </summary>
    Private Sub retrieveNextPeriod(ByRef inform As Trx_EquityComponent)
        Dim dsCurrentMonth As DataSet
        Dim sLatestMonth, sMaxMonth, sPeriod As String
        Dim sSql As String

        Try
            sMaxMonth = retrieveMaxPeriod(gCurrentYear)

            ' The join and the filters pick the item's highest numeric month in the current year
            ' among rows that have details. The description comes from the combo's SelectedValue,
            ' with apostrophes doubled.
            sSql = "SELECT MAX(CAST(Trx_EquityComponents_Main.FiscalMonth AS int)) As MaxMonth " & _
                               "FROM Trx_EquityComponents_Main " & _
                               "INNER JOIN Trx_EquityComponents_Details " & _
                               "ON Trx_EquityComponents_Main.ItemDescription=Trx_EquityComponents_Details.ItemDescription " & _
                               "WHERE Trx_EquityComponents_Main.CompanyID= '" & gCompanyID & "' AND " & _
                               "Trx_EquityComponents_Details.CompanyID='" & gCompanyID & "' AND " & _
                               "Trx_EquityComponents_Main.FiscalYear= '" & gCurrentYear & "'  AND " & _
                               "Trx_EquityComponents_Main.ItemDescription = '" & Replace(Convert.ToString(inform.cmbItemDesc.SelectedValue), "'", "''") & "' "
            dsCurrentMonth = clsConnection.gf_ExecuteDataset(sSql)
            sPeriod = inform.cmbPeriod.SelectedValue
            With dsCurrentMonth.Tables(0)
                If .Rows.Count > 0 Then
                    If Not IsDBNull(.Rows(0)("MaxMonth")) Then
                        sLatestMonth = .Rows(0)("MaxMonth")
                        ' Both values are compared as text. MaxMonth arrives as an integer, so it
                        ' has no leading zeros.
                        If sLatestMonth <> sMaxMonth Then
                            ' Adding one only selects the new period if it is among the bound
                            ' periods, for example 4 after 3.
                            sPeriod = CStr(CInt(sLatestMonth) + 1)
                            inform.cmbPeriod.SelectedValue = sPeriod
                        Else
                            inform.cmbPeriod.SelectedValue = sLatestMonth
                        End If

                    End If
                End If
            End With

        Catch ex As Exception
            gclsError.gf_ErrorHandler(ex, True)
        End Try
    End Sub

    ''' <summary>
    ''' Returns how many main rows the item has in the current year across all periods. A return of
    ''' 0 means none, and 0 is also returned when the query fails, because the result is never
    ''' assigned on that path.
    ''' </summary>
    Public Function gf_CheckGroupType(ByRef inForm As Trx_EquityComponent, ByRef sItemDescription As String, ByRef sFiscalMonth As String) As Integer
        Dim iRows As Integer
        Dim dsTransaction As DataSet
        Dim L_sSQL As String

        Try
            iRows = 0
            L_sSQL = "SELECT * FROM Trx_EquityComponents_Main WHERE  CompanyID ='" & gCompanyID & "' AND FiscalYear ='" & gCurrentYear & "' AND  ItemDescription ='" & Replace(sItemDescription, "'", "''") & "'"
            dsTransaction = clsConnection.gf_ExecuteDataset(L_sSQL)
            If dsTransaction.Tables.Count > 0 Then
                iRows = dsTransaction.Tables(0).Rows.Count
            End If

            gf_CheckGroupType = iRows
        Catch ex As Exception
            gclsError.gf_ErrorHandler(ex, True)
        End Try
    End Function

    ''' <summary>
    ''' Sets the rate, HA, CF, bf, movement, income and total fields to "0". gf_RetrieveRecord's
    ''' arithmetic can then parse every field even when no main, detail or bf value is found.
    ''' </summary>
    Private Sub InitializeData(ByRef inForm As Trx_EquityComponent)
        inForm.txtPrevTaxRate.Text = "0"
        inForm.txtCurrentTaxRate.Text = "0"
        inForm.txtCurIncomeCom.Text = "0"

        inForm.txtHACarryingAmount.Text = "0"
        inForm.txtHATaxBase.Text = "0"
        inForm.txtHATaxRate.Text = "0"
        inForm.txtHATempDiff.Text = "0"
        inForm.txtHALiabilities.Text = "0"
        inForm.txtHATaxRateDiff.Text = "0"

        inForm.txtCFCarryAmount.Text = "0"
        inForm.txtCFTaxBase.Text = "0"
        inForm.txtCFTaxRate.Text = "0"
        inForm.txtCFTempDiff.Text = "0"
        inForm.txtCFLiabilities.Text = "0"
        inForm.txtCFTaxRateDiff.Text = "0"

        inForm.txtbfIncomeCom.Text = "0"
        inForm.txtBFCarryingAmount.Text = "0"
        inForm.txtBFTaxBase.Text = "0"
        inForm.txtBFTempDiff.Text = "0"
        inForm.txtBFTaxRate.Text = "0"
        inForm.txtBFLiabilities.Text = "0"

        inForm.txtTotIncomeCom.Text = "0"

        inForm.txtMovementTempDiff.Text = "0"
        inForm.txtMovementLiabilities.Text = "0"
        inForm.txtChgTaxRate.Text = "0"

        inForm.txtIncomeComTaxRate.Text = "0"
        inForm.txtIncomeComLiabilities.Text = "0"
        inForm.txtIncomeComTaxRateDiff.Text = "0"

        inForm.txtEquityComLiabilities.Text = "0"
        inForm.txtEquityComTempDiff.Text = "0"
    End Sub

    ''' <summary>
    ''' Shows the HA line and the change-in-rate line for period 1, or in YEAR mode. While the
    ''' period combo is still binding, SelectedValue can be the bound row object, DataRowView,
    ''' rather than a month, so that case is skipped.
    ''' </summary>
    Public Sub DisableHistoricalAdj(ByVal inform As Trx_EquityComponent)
        If inform.cmbPeriod.SelectedValue.ToString.Equals("System.Data.DataRowView") Then

        Else
            ' Any period other than 1 hides the HA inputs, derived cells and change line. Period 1
            ' shows the carry amount, rate, liability and change line, and leaves the tax base,
            ' difference and rate-difference boxes as they were.
            If Not (inform.cmbPeriod.SelectedValue = 1) Then
                inform.lblHistoricalAdj.Visible = False
                inform.txtHACarryingAmount.Visible = False
                inform.txtHATaxBase.Visible = False
                inform.txtHATempDiff.Visible = False
                inform.txtHATaxRate.Visible = False
                inform.txtHALiabilities.Visible = False
                inform.txtHATaxRateDiff.Visible = False
                inform.lblHAPercent.Visible = False
                inform.lblLessChgTaxRate.Visible = False
                inform.txtChgTaxRate.Visible = False

            Else
                inform.lblHistoricalAdj.Visible = True
                inform.txtHACarryingAmount.Visible = True
                inform.txtHATaxRate.Visible = True
                inform.txtHALiabilities.Visible = True
                inform.lblHAPercent.Visible = True
                inform.lblLessChgTaxRate.Visible = True
                inform.txtChgTaxRate.Visible = True
            End If

            ' YEAR mode then forces the HA label, carry amount and change line visible, matching
            ' gf_RetrieveRecord, which always computes the change in that mode.
            If gTransactionYearType = "YEAR" Then
                inform.lblHistoricalAdj.Visible = True
                inform.txtHACarryingAmount.Visible = True
                inform.txtChgTaxRate.Visible = True
                inform.lblLessChgTaxRate.Visible = True

            End If
        End If


    End Sub
End Class
