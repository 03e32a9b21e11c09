Imports System.Data.SqlClient

''' <summary>
''' Binds the Trx_DefferedTaxAssets form to the Trx_DefferedTaxAssets table for the company in
''' gCompanyID and the year in gCurrentYear. The parameterless overrides are empty, and the
''' overloads that take the form do the work.
''' </summary>
Public Class clsDefferedTaxAssets
    Inherits clsData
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
    ''' Runs in this order: fill the grid with the year's saved rows, load the year and period
    ''' dropdowns, set period visibility from gTransactionYearType, and only then hand the populated
    ''' form to gclsLogin.gf_Login. Any exception goes to gclsError.gf_ErrorHandler with True.
    ''' </summary>
    Public Overloads Function gf_IntializeForm(ByRef inForm As FinDefTax.Trx_DefferedTaxAssets) As Boolean
        Dim odsTemp As DataSet
        Try
            ' Rows with period 99 are filtered out. The rest are sorted on the integer value of
            ' FiscalMonth, so period 10 follows 9 rather than 1.
            odsTemp = gf_ExecuteDataset("Select * From Trx_DefferedTaxAssets " & _
                    "Where CompanyID = '" & gCompanyID & "' AND CAST(FiscalMonth as int)<> '99' AND FiscalYear='" & _
                    gCurrentYear & "'" & _
                    "ORDER BY CAST(FiscalMonth as int)")
            inForm.dgDefferedTaxAssets.DataSource = odsTemp.Tables(0)
            inForm.dgDefferedTaxAssets.Refresh()
            ' Columns(name) relies on the grid having generated its columns from the table's
            ' column names. A renamed column would make this lookup return Nothing and throw,
            ' which lands in the Catch.
            inForm.dgDefferedTaxAssets.Columns("CompanyID").Visible = False
            inForm.dgDefferedTaxAssets.Columns("FiscalYear").HeaderText = "Year"
            inForm.dgDefferedTaxAssets.Columns("FiscalMonth").HeaderText = "Period"
            inForm.dgDefferedTaxAssets.Columns("HistoricalAdjustment").HeaderText = "Historical Adjustment"
            inForm.dgDefferedTaxAssets.Columns("CurrentAmount").HeaderText = "Current Amount"

            ' The one DataSet variable is reused for each lookup. The grid and combos keep their
            ' own references to the tables they were bound to.
            odsTemp.Dispose()
            odsTemp = gf_ExecuteDataset("Select FiscalYear From M_Year Where CompanyID ='" & gCompanyID & "'")
            ' DropDownList limits the choice to the loaded years. Column 0 serves as both display
            ' and value, so SelectedValue is the FiscalYear itself.
            inForm.cmbYear.DropDownStyle = ComboBoxStyle.DropDownList
            inForm.cmbYear.DataSource = odsTemp.Tables(0)
            inForm.cmbYear.DisplayMember = odsTemp.Tables(0).Columns(0).ToString
            inForm.cmbYear.ValueMember = odsTemp.Tables(0).Columns(0).ToString
            inForm.cmbYear.SelectedValue = gCurrentYear
            odsTemp.Dispose()

            ' Periods are limited to the current year and sorted numerically, the same way as the
            ' grid.
            odsTemp = gf_ExecuteDataset("Select FiscalMonth From M_Period " & _
                    "Where CompanyID ='" & gCompanyID & "' AND FiscalYear ='" & gCurrentYear & "'Order by CAST(FiscalMonth AS int)")
            inForm.cmbPeriod.DropDownStyle = ComboBoxStyle.DropDownList
            inForm.cmbPeriod.DataSource = odsTemp.Tables(0)
            inForm.cmbPeriod.DisplayMember = odsTemp.Tables(0).Columns(0).ToString
            inForm.cmbPeriod.ValueMember = odsTemp.Tables(0).Columns(0).ToString
            ' In YEAR mode the period is fixed to the result of retrieveMaxPeriod and hidden with
            ' its label. Later calls that read cmbPeriod then act on that period without a user
            ' choice.
            If gTransactionYearType = "YEAR" Then
                inForm.cmbPeriod.Text = retrieveMaxPeriod("")
                inForm.cmbPeriod.Visible = False
                inForm.lblPeriod.Visible = False
            Else
                inForm.cmbPeriod.Visible = True
                inForm.lblPeriod.Visible = True
            End If
            gclsLogin.gf_Login(inForm, "Trx_DefferedTaxAssets", gGroupId)
        Catch ex As Exception
            gclsError.gf_ErrorHandler(ex, True)
        End Try
    End Function
    ''' <summary>
    ''' Gets the period's four figures from the computation procedure as output parameters, shows
    ''' them, and derives three totals on the form. With sRetType "NextPeriod", retrieveNextPeriod
    ''' first moves cmbPeriod, and the chosen period is written back to the ByRef sMonthID for the
    ''' caller.
    ''' </summary>
    Public Overloads Function gf_RetrieveRecord(ByRef inForm As FinDefTax.Trx_DefferedTaxAssets, _
                                      ByRef sMonthID As String, _
                            Optional ByVal sRetType As String = "") As Boolean
        Dim sComputation As String
        Try
            ' The inputs are strings of up to 20 characters. The four Float outputs are filled by
            ' the procedure and read only after gf_ExecuteStoredProcedure returns.
            Dim prmCompanyID As New SqlParameter("@sCompanyID", SqlDbType.NVarChar, 20)
            Dim prmYear As New SqlParameter("@sYear", SqlDbType.NVarChar, 20)
            Dim prmPeriod As New SqlParameter("@sPeriod", SqlDbType.NVarChar, 20)
            Dim prmHistoricalAdjustment As New SqlParameter("@HistoricalAdjustment", SqlDbType.Float)
            Dim prmCurrentAmount As New SqlParameter("@CurrentAmount", SqlDbType.Float)
            Dim prmBfCurrentAmount As New SqlParameter("@BfCurrentAmount", SqlDbType.Float)
            Dim prmBalanceBf As New SqlParameter("@BalanceBf", SqlDbType.Float)

            If sRetType = "NextPeriod" Then
                retrieveNextPeriod(inForm)
                sMonthID = inForm.cmbPeriod.SelectedValue
            End If

            sComputation = "Finproc_Trx_DefferedTaxAssets_Computation"
            prmCompanyID.Value = gCompanyID
            prmYear.Value = gCurrentYear
            prmPeriod.Value = sMonthID
            prmHistoricalAdjustment.Direction = ParameterDirection.Output
            prmCurrentAmount.Direction = ParameterDirection.Output
            prmBfCurrentAmount.Direction = ParameterDirection.Output
            prmBalanceBf.Direction = ParameterDirection.Output

            gf_ExecuteStoredProcedure(CommandType.StoredProcedure, _
                                      sComputation, _
                                      prmCompanyID, _
                                      prmYear, _
                                      prmPeriod, _
                                      prmHistoricalAdjustment, _
                                      prmCurrentAmount, _
                                      prmBfCurrentAmount, _
                                      prmBalanceBf)

            'Display for initialization
            InitializeValue(inForm)
            ' Reselects sMonthID so the combo shows the period whose figures are displayed,
            ' including after a NextPeriod move.
            inForm.cmbPeriod.SelectedValue = sMonthID
            ' An output that comes back as DBNull cannot be converted to text, so the Catch runs.
            ' Boxes not yet filled then keep the "0" set by InitializeValue.
            inForm.txtBalBF.Text = prmBalanceBf.Value
            inForm.txtHistoricalAdjustment.Text = prmHistoricalAdjustment.Value
            inForm.txtBFCurrent.Text = prmBfCurrentAmount.Value
            inForm.txtCurrent.Text = prmCurrentAmount.Value
            'Total Amount
            inForm.txtTotCurrent.Text = CDbl(inForm.txtCurrent.Text) + _
                                        CDbl(inForm.txtBFCurrent.Text)
            ' Example: BalBF 100 and HistoricalAdjustment 20 give GroupTot1 120. Current 30 plus
            ' BFCurrent 50 gives TotCurrent 80, so GroupTot2 becomes 200.
            inForm.txtGroupTot1.Text = CDbl(inForm.txtBalBF.Text) + _
                                       CDbl(inForm.txtHistoricalAdjustment.Text)
            ' Re-reads the two totals just written, so it must stay after both lines above.
            inForm.txtGroupTot2.Text = CDbl(inForm.txtGroupTot1.Text) + CDbl(inForm.txtTotCurrent.Text)
        Catch ex As Exception
            gclsError.gf_ErrorHandler(ex, False)
        End Try
    End Function

    ''' <summary>
    ''' Chooses Update or Insert by checking for an existing row for the selected period, then sends
    ''' the same five parameters to that procedure. The period comes from cmbPeriod. With no Try
    ''' here, database errors reach the caller.
    ''' </summary>
    Public Overloads Function gf_SaveRecord(ByRef inForm As FinDefTax.Trx_DefferedTaxAssets, ByRef MonthID As String) As Boolean
        Dim sStoredProcName As String
        Dim sSql As String
        Dim prmCompanyID As New SqlParameter("@CompanyID", SqlDbType.NVarChar, 20)
        Dim prmYear As New SqlParameter("@FiscalYear", SqlDbType.NVarChar, 20)
        Dim prmMonth As New SqlParameter("@FiscalMonth", SqlDbType.Int)
        Dim prmHistoricalAdjustment As New SqlParameter("@HistoricalAdjustment", SqlDbType.NVarChar, 20)
        Dim prmCurrentAmount As New SqlParameter("@CurrentAmount", SqlDbType.NVarChar, 20)
        Dim ods As DataSet
        sSql = "SELECT CompanyID, FiscalYear, FiscalMonth from Trx_DefferedTaxAssets " & _
               "Where CompanyID ='" & gCompanyID & "' AND FiscalYear ='" & gCurrentYear & _
                    "' AND CAST(FiscalMonth as int)='" & inForm.cmbPeriod.SelectedValue & "'"
        ods = gf_ExecuteDataset(sSql)
        With ods.Tables(0)
            ' Any existing row selects Update and zero rows selects Insert, so saving one period
            ' twice changes that row instead of adding another.
            If .Rows.Count > 0 Then
                'Update
                sStoredProcName = "Finproc_Trx_DefferedTaxAssetsUpdate"
            Else
                sStoredProcName = "Finproc_Trx_DefferedTaxAssetsInsert"
            End If
        End With

        prmCompanyID.Value = gCompanyID
        prmYear.Value = gCurrentYear
        prmMonth.Value = inForm.cmbPeriod.SelectedValue
        ' The amounts are sent as NVarChar(20) text after passing through IsDBNumberNull, not as
        ' Float.
        prmHistoricalAdjustment.Value = IsDBNumberNull(inForm.txtHistoricalAdjustment.Text)
        prmCurrentAmount.Value = IsDBNumberNull(inForm.txtCurrent.Text)

        gf_ExecuteStoredProcedure(CommandType.StoredProcedure, _
                                  sStoredProcName, _
                                  prmCompanyID, _
                                  prmYear, _
                                  prmMonth, _
                                  prmHistoricalAdjustment, _
                                  prmCurrentAmount)
    End Function
    ''' <summary>
    ''' Removes the row keyed by company, year and the period selected in cmbPeriod. Like the save,
    ''' it has no Try, so failures reach the caller.
    ''' </summary>
    Public Overloads Function gf_DeleteRecord(ByRef inForm As FinDefTax.Trx_DefferedTaxAssets)
        Dim sStoredProcName As String
        Dim prmCompanyID As New SqlParameter("@CompanyID", SqlDbType.NVarChar, 20)
        Dim prmYear As New SqlParameter("@FiscalYear", SqlDbType.NVarChar, 20)
        Dim prmMonth As New SqlParameter("@FiscalMonth", SqlDbType.Int)

        sStoredProcName = "Finproc_Trx_DefferedTaxAssetsDelete"
        prmCompanyID.Value = gCompanyID
        prmYear.Value = gCurrentYear
        prmMonth.Value = inForm.cmbPeriod.SelectedValue
        gf_ExecuteStoredProcedure(CommandType.StoredProcedure, _
                                  sStoredProcName, _
                                  prmCompanyID, _
                                  prmYear, _
                                  prmMonth)
    End Function

    ''' <summary>
    ''' Performs no checks. Assigning True cannot throw, so callers get True on every call.
    ''' </summary>
    Public Overloads Function gf_Validate(ByRef inForm As FinDefTax.Trx_DefferedTaxAssets) As Boolean

        Try
            gf_Validate = True
        Catch ex As Exception
            gclsError.gf_ErrorHandler(ex, False)
        End Try

    End Function
    ''' <summary>
    ''' Resets all seven amount boxes to "0". Figures from the previously shown period then do not
    ''' linger if filling stops early.
    ''' </summary>
    Private Sub InitializeValue(ByRef inForm As FinDefTax.Trx_DefferedTaxAssets)
        inForm.txtBalBF.Text = "0"
        inForm.txtHistoricalAdjustment.Text = "0"
        inForm.txtBFCurrent.Text = "0"
        inForm.txtCurrent.Text = "0"
        inForm.txtTotCurrent.Text = "0"
        inForm.txtGroupTot1.Text = "0"
        inForm.txtGroupTot2.Text = "0"
    End Sub
    ''' <summary>
    ''' Selects the period after the highest one saved for this company and year. If that highest
    ''' period already equals the result of retrieveMaxPeriod, it stays on it. Example: saved up to
    ''' 5 with a maximum of 12 selects 6, while saved up to 12 selects 12. With no saved rows MAX
    ''' returns NULL, and the combo keeps its current selection.
    ''' </summary>
    Private Sub retrieveNextPeriod(ByRef inform As FinDefTax.Trx_DefferedTaxAssets)
        Dim ods As DataSet
        Dim sMaxMonthYR, sMaxMonthDetail, sCurrentMonthDetail As String
        Dim sSql As Object
        Try
            sMaxMonthYR = retrieveMaxPeriod("")
            sSql = "select MAX(CAST(FiscalMonth AS int)) As MaxMonth FROM Trx_DefferedTaxAssets " & _
                            "WHERE CompanyID ='" & gCompanyID & "' AND FiscalYear ='" & gCurrentYear & "'"

            ods = gf_ExecuteDataset(sSql)
            sCurrentMonthDetail = CType(inform.cmbPeriod.SelectedValue, String)

            With ods.Tables(0)
                If .Rows.Count > 0 Then
                    If Not IsDBNull(.Rows(0).Item("MaxMonth")) Then
                        sMaxMonthDetail = .Rows(0).Item("MaxMonth")
                        ' The two values are compared as text, so they match only when they have
                        ' identical strings, such as "12" and "12".
                        If sMaxMonthDetail <> sMaxMonthYR Then
                            sCurrentMonthDetail = CType(sMaxMonthDetail, Integer) + 1
                            inform.cmbPeriod.SelectedValue = sCurrentMonthDetail
                        Else
                            inform.cmbPeriod.SelectedValue = sMaxMonthDetail

                        End If
                    End If

                End If

            End With

        Catch ex As Exception
            gclsError.gf_ErrorHandler(ex, True)
        End Try
    End Sub
    ''' <summary>
    ''' Returns the number of saved rows for sMonthID in the current company and year as an untyped
    ''' result, where 0 means nothing is saved. On error the handler runs with False, and the result
    ''' is Nothing.
    ''' </summary>
    Public Function gf_CheckRow(ByRef inForm As FinDefTax.Trx_DefferedTaxAssets, ByRef sMonthID As String)
        Dim ods As System.Data.DataSet
        Dim iCount As Integer
        Dim sSql As String
        Try

            sSql = "SELECT * FROM Trx_DefferedTaxAssets Where CompanyID ='" & gCompanyID & _
                   "' AND FiscalYear ='" & gCurrentYear & "' AND CAST(FiscalMonth as int)='" & sMonthID & "' "
            ods = gf_ExecuteDataset(sSql)
            iCount = ods.Tables(0).Rows.Count
            gf_CheckRow = iCount
        Catch ex As Exception
            gclsError.gf_ErrorHandler(ex, False)
        End Try
    End Function
End Class
