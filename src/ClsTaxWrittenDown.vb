' Binds a tax written-down entry form to the Trx_TaxWrittenDown table, where each company, fiscal
' year and period holds one EXPENDITURE row and one RESIDUAL row. Form setup fills the grid and
' the year and period combos, then loads brought-forward balances and the sums of earlier periods.
' gf_RetrieveRecord, gf_SaveRecord, gf_DeleteRecord and gf_CheckRow then work on the period picked
' in the combo. All of them share the form's text boxes as state. CalculateGrandTotal reads the
' balance, sum and entry boxes, so it must run after those boxes are filled. Every query is
' limited to the global gCompanyID and gCurrentYear.
#Region "Imports Statements"

#End Region

Public Class clsTaxWrittenDown
    Inherits clsData

#Region "Function Implementation"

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
    ''' Initialize Form
    ''' </summary>
    Public Overloads Function gf_IntializeForm(ByRef inForm As Trx_TaxWrittenDown) As Boolean

        Dim dRecord As DataSet
        Try

            Dim sCompanyID As String = SqlText(gCompanyID)
            Dim sCurrentYear As String = SqlText(gCurrentYear)

            ' Returns one grid row per EXPENDITURE month of the current year, skipping month 99,
            ' ordered numerically. Each correlated subquery pulls the matching RESIDUAL row's
            ' value for the same month into an R-prefixed column. Each subquery must find at most
            ' one RESIDUAL row per month, or SQL Server raises an error. A month with no RESIDUAL
            ' row gets NULL in every R column.
            dRecord = gf_ExecuteDataset("SELECT *, (SELECT DataType FROM Trx_TaxWrittenDown as R WHERE R.DataType='RESIDUAL' AND CAST(R.FiscalMonth AS int)<>'99' " & _
                                        "AND A.FiscalMonth = R.FiscalMonth AND R.CompanyID='" & sCompanyID & "' AND  R.FiscalYear= '" & sCurrentYear & "' ) " & _
                                        "As RDataType,(SELECT HistoricalAdjustment FROM Trx_TaxWrittenDown as R WHERE R.DataType='RESIDUAL' AND CAST(R.FiscalMonth AS int)<>'99' " & _
                                        "AND A.FiscalMonth = R.FiscalMonth AND R.CompanyID='" & sCompanyID & "'  AND  R.FiscalYear= '" & sCurrentYear & "' ) " & _
                                        "As RHistoricalAdjustment,(SELECT Additions FROM Trx_TaxWrittenDown as R WHERE R.DataType='RESIDUAL' AND CAST(R.FiscalMonth AS int)<>'99' " & _
                                        "AND A.FiscalMonth = R.FiscalMonth AND R.CompanyID='" & sCompanyID & "'  AND  R.FiscalYear= '" & sCurrentYear & "' ) As RAdditions, " & _
                                        "(SELECT Disposal FROM Trx_TaxWrittenDown as R WHERE R.DataType='RESIDUAL' AND CAST(R.FiscalMonth AS int)<>'99' AND A.FiscalMonth = R.FiscalMonth " & _
                                        "AND R.CompanyID='" & sCompanyID & "' AND  R.FiscalYear= '" & sCurrentYear & "'  ) As RDisposal,(SELECT InitialAllowance FROM Trx_TaxWrittenDown " & _
                                        "as R WHERE R.DataType='RESIDUAL' AND CAST(R.FiscalMonth AS int)<>'99' AND A.FiscalMonth = R.FiscalMonth AND R.CompanyID='" & sCompanyID & "'  " & _
                                        "AND  R.FiscalYear= '" & sCurrentYear & "' ) As RInitialAllowance,(SELECT AnnualAllowance FROM Trx_TaxWrittenDown as R WHERE R.DataType='RESIDUAL' AND CAST(R.FiscalMonth AS int)<>'99' " & _
                                        "AND A.FiscalMonth = R.FiscalMonth AND R.CompanyID='" & sCompanyID & "'  AND  R.FiscalYear= '" & sCurrentYear & "' ) As RAnnualAllowance " & _
                                        "From Trx_TaxWrittenDown AS A " & _
                                        "Where A.CompanyID = '" & sCompanyID & "' AND A.FiscalYear= '" & sCurrentYear & "' AND A.DataType='EXPENDITURE' AND CAST(A.FiscalMonth AS int)<> '99' " & _
                                        "ORDER BY Cast(A.FiscalMonth as int)")

            ' Every column name used below must exist in the query result, or the lookup throws
            ' and the rest of setup is skipped through the Catch. Plain columns show EXPENDITURE
            ' values and R columns show RESIDUAL values.
            inForm.dgTaxWrittenDown.DataSource = dRecord.Tables(0)
            inForm.dgTaxWrittenDown.Refresh()
            inForm.dgTaxWrittenDown.Columns("FiscalYear").HeaderText = "Year"
            inForm.dgTaxWrittenDown.Columns("FiscalMonth").HeaderText = "Period"
            inForm.dgTaxWrittenDown.Columns("HistoricalAdjustment").HeaderText = "QE Historical Adjustment"
            inForm.dgTaxWrittenDown.Columns("Additions").HeaderText = "QE Additions"
            inForm.dgTaxWrittenDown.Columns("Disposal").HeaderText = "QE Disposal"
            inForm.dgTaxWrittenDown.Columns("RHistoricalAdjustment").HeaderText = "RE Historical Adjustment"
            inForm.dgTaxWrittenDown.Columns("RDisposal").HeaderText = "RE Disposal"
            inForm.dgTaxWrittenDown.Columns("RInitialAllowance").HeaderText = "RE Initial Allowance"
            inForm.dgTaxWrittenDown.Columns("RAnnualAllowance").HeaderText = "RE Annual Allowance"
            inForm.dgTaxWrittenDown.Columns("CompanyID").Visible = False
            inForm.dgTaxWrittenDown.Columns("DataType").Visible = False
            ' EXPENDITURE allowance columns are hidden because gf_SaveRecord always writes "0"
            ' into them for that data type.
            inForm.dgTaxWrittenDown.Columns("InitialAllowance").Visible = False
            inForm.dgTaxWrittenDown.Columns("AnnualAllowance").Visible = False
            inForm.dgTaxWrittenDown.Columns("RDataType").Visible = False
            inForm.dgTaxWrittenDown.Columns("RAdditions").Visible = False

            dRecord.Dispose()

            ' The year combo binds to the first column, FiscalYear, for both display and value, so
            ' SelectedValue can be set straight from gCurrentYear.
            dRecord = gf_ExecuteDataset("Select FiscalYear From M_Year Where CompanyID ='" & sCompanyID & "'")
            inForm.cmbYear.DropDownStyle = ComboBoxStyle.DropDownList
            inForm.cmbYear.DataSource = dRecord.Tables(0)
            inForm.cmbYear.DisplayMember = CStr(dRecord.Tables(0).Columns(0).ToString)
            inForm.cmbYear.ValueMember = CStr(dRecord.Tables(0).Columns(0).ToString)
            inForm.cmbYear.SelectedValue = gCurrentYear
            dRecord.Dispose()

            ' Periods are sorted by their integer value, so "10" comes after "9" rather than after
            ' "1".
            dRecord = gf_ExecuteDataset("Select FiscalMonth From M_Period Where CompanyID ='" & sCompanyID & "' AND FiscalYear ='" & sCurrentYear & "'Order by CAST(FiscalMonth AS int)")
            inForm.cmbPeriod.DropDownStyle = ComboBoxStyle.DropDownList
            inForm.cmbPeriod.DataSource = dRecord.Tables(0)
            inForm.cmbPeriod.DisplayMember = CStr(dRecord.Tables(0).Columns(0).ToString)
            inForm.cmbPeriod.ValueMember = CStr(dRecord.Tables(0).Columns(0).ToString)

            ' In YEAR mode the period picker is hidden and fixed to the value from
            ' retrieveMaxPeriod. Setting Text on a DropDownList combo selects the item with that
            ' text, so SelectedValue below follows it.
            If gTransactionYearType = "YEAR" Then
                inForm.lblPeriod.Visible = False
                inForm.cmbPeriod.Visible = False
                inForm.cmbPeriod.Text = retrieveMaxPeriod(gCurrentYear)
            Else
                inForm.lblPeriod.Visible = True
                inForm.cmbPeriod.Visible = True
            End If

            ' RetrieveBF must run before RetrieveSum. RetrieveSum ends by calling
            ' CalculateGrandTotal, which reads the balance brought-forward boxes that RetrieveBF
            ' fills.
            RetrieveBF(inForm, inForm.cmbPeriod.SelectedValue)
            RetrieveSum(inForm, inForm.cmbPeriod.SelectedValue)

            ' Runs only after the data is loaded, with the form, this table's name and the current
            ' group id.
            Call gclsLogin.gf_Login(inForm, "Trx_TaxWrittenDown", gGroupId)

        Catch ex As Exception
            gclsError.gf_ErrorHandler(ex, True)
        End Try
    End Function

    'Deleting the row
    Public Overloads Function gf_DeleteRecord(ByRef sFiscalMonth As String)
        ' Deletes every row for the given month of the current year and company through the stored
        ' procedure. The month parameter is four characters wide.
        Try
            Dim lCompanyID As New SqlClient.SqlParameter("@CompanyID", SqlDbType.NVarChar, 20)
            Dim lFiscalYear As New SqlClient.SqlParameter("@FiscalYear", SqlDbType.NVarChar, 20)
            Dim lFiscalMonth As New SqlClient.SqlParameter("@FiscalMonth", SqlDbType.NVarChar, 4)
            Dim sProcName As String

            sProcName = "Finproc_Trx_TaxWrittenDownDelete"

            lCompanyID.Value = gCompanyID
            lFiscalYear.Value = gCurrentYear
            lFiscalMonth.Value = sFiscalMonth

            gf_ExecuteStoredProcedure(CommandType.StoredProcedure, sProcName, lCompanyID, lFiscalYear, lFiscalMonth)

        Catch ex As Exception
            gclsError.gf_ErrorHandler(ex, True)
        End Try
    End Function

    ''' <summary>
    ''' Function SaveRecord
    ''' used to save record.
    ''' </summary>
    ''' <param name="inform"></param>
    ''' <remarks>Used to save record.</remarks>
    Public Overloads Function gf_SaveRecord(ByRef inForm As Trx_TaxWrittenDown) As Boolean

        Try

            Dim dRecord As DataSet
            Dim lCompanyID As New SqlClient.SqlParameter("@CompanyID", SqlDbType.NVarChar, 20)
            Dim lYear As New SqlClient.SqlParameter("@FiscalYear", SqlDbType.NVarChar, 20)
            Dim lPeriod As New SqlClient.SqlParameter("@FiscalMonth", SqlDbType.NVarChar, 20)
            Dim lDataType As New SqlClient.SqlParameter("@DataType", SqlDbType.NVarChar, 20)
            Dim lHistoricalAdjustment As New SqlClient.SqlParameter("@HistoricalAdjustment", SqlDbType.NVarChar, 20)
            Dim lAdditions As New SqlClient.SqlParameter("@Additions", SqlDbType.NVarChar, 20)
            Dim lDisposal As New SqlClient.SqlParameter("@Disposal", SqlDbType.NVarChar, 20)
            Dim lInitialAllowance As New SqlClient.SqlParameter("@InitialAllowance", SqlDbType.NVarChar, 20)
            Dim lAnnualAllowance As New SqlClient.SqlParameter("@AnnualAllowance", SqlDbType.NVarChar, 20)
            Dim sProcName As String
            Dim iCount As Integer

            ' Checks whether any row of either data type already exists for the selected period.
            ' CAST on FiscalMonth makes SQL Server compare the period as an integer with the
            ' quoted value.
            dRecord = gf_ExecuteDataset("Select * From Trx_TaxWrittenDown Where CompanyID ='" & SqlText(gCompanyID) & "' AND FiscalYear = '" & SqlText(gCurrentYear) & "' AND CAST(FiscalMonth AS int) = '" & SqlText(inForm.cmbPeriod.SelectedValue) & "'")

            ' A single check picks the procedure for both passes of the loop. If any row exists,
            ' both the EXPENDITURE row and the RESIDUAL row go through Update; otherwise both go
            ' through Insert.
            If dRecord.Tables(0).Rows.Count > 0 Then
                sProcName = "Finproc_Trx_TaxWrittenDownUpdate"
            Else
                sProcName = "Finproc_Trx_TaxWrittenDownInsert"
            End If

            ' Writes two rows per save. Pass 1 writes EXPENDITURE and pass 2 writes RESIDUAL,
            ' reusing the same parameter objects with fresh values. Company, year and period are
            ' set again on each pass.
            For iCount = 1 To 2
                lCompanyID.Value = gCompanyID
                lYear.Value = gCurrentYear
                lPeriod.Value = inForm.cmbPeriod.SelectedValue

                Select Case iCount
                    Case 1
                        lDataType.Value = "EXPENDITURE"
                        lHistoricalAdjustment.Value = IsDBNumberNull(inForm.txtQualiHistoricalAdj.Text)
                        lAdditions.Value = IsDBNumberNull(inForm.txtQualiAdditions.Text)
                        lDisposal.Value = IsDBNumberNull(inForm.txtQualiDisposal.Text)
                        ' The EXPENDITURE row has no allowance inputs on the form, so its
                        ' allowances are stored as zero.
                        lInitialAllowance.Value = "0"
                        lAnnualAllowance.Value = "0"

                    Case 2
                        lDataType.Value = "RESIDUAL"
                        lHistoricalAdjustment.Value = IsDBNumberNull(inForm.txtResidualHistoricalAdj.Text)
                        lAdditions.Value = IsDBNumberNull(inForm.txtResidualAdditions.Text)
                        lDisposal.Value = IsDBNumberNull(inForm.txtResidualDisposal.Text)
                        lInitialAllowance.Value = IsDBNumberNull(inForm.txtResidualIA.Text)
                        lAnnualAllowance.Value = IsDBNumberNull(inForm.txtResidualAA.Text)

                End Select

                gf_ExecuteStoredProcedure(CommandType.StoredProcedure, sProcName, lCompanyID, lYear, lPeriod, lDataType, lHistoricalAdjustment, lAdditions, lDisposal, lInitialAllowance, lAnnualAllowance, Nothing)

            Next

        Catch ex As Exception
            gclsError.gf_ErrorHandler(ex, True)
        End Try

    End Function


    ''' <summary>
    ''' Function RetrieveRecord
    ''' Used to Retrieve the record
    ''' </summary>
    ''' <param name="inForm"></param>
    Public Overloads Function gf_RetrieveRecord(ByRef inForm As Trx_TaxWrittenDown, ByRef sFiscalMonth As String, ByRef sRetrieveOption As String) As Boolean

        Dim dRecord As DataSet
        Dim sSQLSTR As String
        Dim iTempCount As Integer
        Dim dRecordTable As DataTable

        Try

            ' "Period" refreshes only the brought-forward values and prior sums and keeps whatever
            ' the user typed in the entry boxes. "NextPeriod" only moves the period combo. Any
            ' other option reloads the saved entry values too.
            If sRetrieveOption = "Period" Then
                'Retrieve BF Value
                RetrieveBF(inForm, sFiscalMonth)
                'Retrieve SUM of each POC datatype
                RetrieveSum(inForm, sFiscalMonth)
            ElseIf sRetrieveOption = "NextPeriod" Then
                retrieveNextPeriod(inForm)
            Else
                ' Zeros the brought-forward and total boxes first, so a period with no earlier
                ' rows shows 0 rather than stale values.
                InitializeBFValue(inForm)

                'Retrieve BF Value
                RetrieveBF(inForm, sFiscalMonth)

                sSQLSTR = "select * " & _
                          "FROM Trx_TaxWrittenDown " & _
                          "WHERE CompanyID ='" & SqlText(gCompanyID) & "' " & _
                          "AND FiscalYear ='" & SqlText(gCurrentYear) & "'" & _
                          " AND CAST(FiscalMonth AS int) ='" & SqlText(sFiscalMonth) & "' "

                dRecord = gf_ExecuteDataset(sSQLSTR)
                dRecordTable = dRecord.Tables(0)

                ' Uses the first row to sync the year and period combos. Each row then fills the
                ' box set for its type, and any DataType other than EXPENDITURE fills the residual
                ' boxes.
                If dRecordTable.Rows.Count > 0 Then
                    inForm.cmbYear.SelectedValue = dRecordTable.Rows(0).Item("FiscalYear")
                    inForm.cmbPeriod.SelectedValue = dRecordTable.Rows(0).Item("FiscalMonth")

                    For iTempCount = 0 To dRecordTable.Rows.Count - 1

                        If dRecordTable.Rows(iTempCount).Item("DataType") = "EXPENDITURE" Then
                            inForm.txtQualiHistoricalAdj.Text = dRecordTable.Rows(iTempCount).Item("HistoricalAdjustment")
                            inForm.txtQualiAdditions.Text = dRecordTable.Rows(iTempCount).Item("Additions")
                            inForm.txtQualiDisposal.Text = dRecordTable.Rows(iTempCount).Item("Disposal")
                        Else
                            inForm.txtResidualHistoricalAdj.Text = dRecordTable.Rows(iTempCount).Item("HistoricalAdjustment")
                            inForm.txtResidualAdditions.Text = dRecordTable.Rows(iTempCount).Item("Additions")
                            inForm.txtResidualDisposal.Text = dRecordTable.Rows(iTempCount).Item("Disposal")
                            inForm.txtResidualIA.Text = dRecordTable.Rows(iTempCount).Item("InitialAllowance")
                            inForm.txtResidualAA.Text = dRecordTable.Rows(iTempCount).Item("AnnualAllowance")
                        End If

                    Next
                Else
                    ' A period with no saved rows shows zero in every entry box, ready for a new
                    ' entry.
                    inForm.txtQualiHistoricalAdj.Text = 0
                    inForm.txtQualiAdditions.Text = 0
                    inForm.txtQualiDisposal.Text = 0

                    inForm.txtResidualHistoricalAdj.Text = 0
                    inForm.txtResidualAdditions.Text = 0
                    inForm.txtResidualDisposal.Text = 0
                    inForm.txtResidualIA.Text = 0
                    inForm.txtResidualAA.Text = 0
                End If
                dRecordTable = Nothing
                'Retrieve SUM of each POC datatype
                RetrieveSum(inForm, sFiscalMonth)
            End If

            ' Runs for every option. In the "NextPeriod" branch no boxes are reloaded, so the
            ' totals are recomputed from whatever the form already shows.
            CalculateGrandTotal(inForm)

        Catch ex As Exception
            gclsError.gf_ErrorHandler(ex, True)
        End Try

    End Function

    Public Overloads Function gf_Validate(ByRef inForm As Trx_TaxWrittenDown) As Boolean

        Try


            ' Sets the result to True on success; if an exception is raised, the result stays
            ' False.
            gf_Validate = True

        Catch ex As Exception
            gclsError.gf_ErrorHandler(ex, False)
        End Try

    End Function

#Region "Control Events"

#End Region

#Region "Function "

    Private Function RetrieveBF(ByRef inform As Trx_TaxWrittenDown, ByRef sFiscalMonth As String)

        Try
            Dim lCompanyID As New SqlClient.SqlParameter("@sCompanyID", SqlDbType.NVarChar, 20)
            Dim lYear As New SqlClient.SqlParameter("@sYear", SqlDbType.NVarChar, 20)
            Dim lPeriod As New SqlClient.SqlParameter("@sPeriod", SqlDbType.NVarChar, 20)
            Dim lQualiBF As New SqlClient.SqlParameter("@nQualiBF", SqlDbType.Float)
            Dim lResidualBF As New SqlClient.SqlParameter("@nResidualBF", SqlDbType.Float)
            Dim sProcName As String

            sProcName = "Finproc_Trx_TaxWrittenDown_Computation"

            lCompanyID.Value = gCompanyID
            lYear.Value = gCurrentYear
            lPeriod.Value = sFiscalMonth
            lQualiBF.Direction = ParameterDirection.Output
            lResidualBF.Direction = ParameterDirection.Output

            gf_ExecuteStoredProcedure(CommandType.StoredProcedure, sProcName, lYear, lPeriod, lCompanyID, lQualiBF, lResidualBF)

            ' The output values are read only after the procedure call has returned.
            inform.txtQualiBalBF.Text = lQualiBF.Value
            inform.txtResidualBalBF.Text = lResidualBF.Value

        Catch ex As Exception
            gclsError.gf_ErrorHandler(ex, True)
        End Try

    End Function

    Private Function RetrieveSum(ByRef inForm As Trx_TaxWrittenDown, ByRef sFiscalMonth As String) As Boolean

        Dim dRecord As DataSet
        Dim iTempCount As Integer
        Dim dRecordTable As DataTable

        Try

            ' Sums each data type over the year's months strictly below the selected month. For
            ' example, selecting period 3 adds up months 1 and 2. ISNULL turns an all-NULL sum
            ' into 0.
            dRecord = gf_ExecuteDataset("Select DataType, " & _
                                        "ISNULL(SUM(HistoricalAdjustment),0) AS HistoricalAdjustment, " & _
                                        "ISNULL(SUM(Additions),0) AS Additions ," & _
                                        "ISNULL(SUM(Disposal),0) AS Disposal, " & _
                                        "ISNULL(SUM(InitialAllowance),0) AS InitialAllowance, " & _
                                        "ISNULL(SUM(AnnualAllowance),0) AS AnnualAllowance " & _
                                        "From Trx_TaxWrittenDown " & _
                                        "Where CompanyID ='" & SqlText(gCompanyID) & "' AND FiscalYear = '" & SqlText(gCurrentYear) & "' AND CAST(FiscalMonth AS int) < '" & SqlText(sFiscalMonth) & "'" & _
                                        " GROUP BY DataType")

            ' Resets first because a data type with no earlier rows returns no group. Its boxes
            ' must then read 0 instead of the previous period's sums.
            InitializeBFValue(inForm)
            dRecordTable = dRecord.Tables(0)

            For iTempCount = 0 To dRecordTable.Rows.Count - 1
                If dRecordTable.Rows(iTempCount).Item("DataType").ToString = "EXPENDITURE" Then
                    inForm.txtBFQualiAdditions.Text = dRecordTable.Rows(iTempCount).Item("Additions")
                    inForm.txtBFQualiDisposal.Text = dRecordTable.Rows(iTempCount).Item("Disposal")
                Else
                    inForm.txtBFResidualAdditions.Text = dRecordTable.Rows(iTempCount).Item("Additions")
                    inForm.txtBFResidualDisposal.Text = dRecordTable.Rows(iTempCount).Item("Disposal")
                    inForm.txtBFResidualIA.Text = dRecordTable.Rows(iTempCount).Item("InitialAllowance")
                    inForm.txtBFResidualAA.Text = dRecordTable.Rows(iTempCount).Item("AnnualAllowance")
                End If
            Next
            dRecordTable = Nothing
            ' The reset above also cleared the total boxes, so the grand totals are rebuilt here
            ' from the new sums.
            CalculateGrandTotal(inForm)

        Catch ex As Exception
            gclsError.gf_ErrorHandler(ex, True)
        End Try

    End Function


    ''' <summary>
    ''' Sets every prior-period sum box and every total box to "0". The entry boxes and the balance
    ''' brought-forward boxes are left unchanged.
    ''' </summary>
    Private Function InitializeBFValue(ByRef inform As Trx_TaxWrittenDown)
        inform.txtBFQualiAdditions.Text = "0"
        inform.txtBFQualiDisposal.Text = "0"

        inform.txtBFResidualAdditions.Text = "0"
        inform.txtBFResidualDisposal.Text = "0"
        inform.txtBFResidualIA.Text = "0"
        inform.txtBFResidualAA.Text = "0"

        inform.txtTotQualiAdditions.Text = "0"
        inform.txtTotQualiDisposal.Text = "0"

        inform.txtTotResidualAdditions.Text = "0"
        inform.txtTotResidualDisposal.Text = "0"
        inform.txtTotResidualIA.Text = "0"
        inform.txtTotResidualAA.Text = "0"

    End Function

    ''' <summary>
    ''' Each total is the prior-period sum plus the current entry. Each group total then builds on
    ''' the one before it, so the order of these lines matters.
    ''' </summary>
    Private Sub CalculateGrandTotal(ByRef inform As Trx_TaxWrittenDown)
        inform.txtTotQualiAdditions.Text = IsDBNumberNull(inform.txtBFQualiAdditions.Text) + IsDBNumberNull(inform.txtQualiAdditions.Text)
        inform.txtTotQualiDisposal.Text = IsDBNumberNull(inform.txtBFQualiDisposal.Text) + IsDBNumberNull(inform.txtQualiDisposal.Text)

        inform.txtTotResidualAdditions.Text = IsDBNumberNull(inform.txtBFResidualAdditions.Text) + IsDBNumberNull(inform.txtResidualAdditions.Text)
        inform.txtTotResidualDisposal.Text = IsDBNumberNull(inform.txtBFResidualDisposal.Text) + IsDBNumberNull(inform.txtResidualDisposal.Text)
        inform.txtTotResidualIA.Text = IsDBNumberNull(inform.txtBFResidualIA.Text) + IsDBNumberNull(inform.txtResidualIA.Text)
        inform.txtTotResidualAA.Text = IsDBNumberNull(inform.txtBFResidualAA.Text) + IsDBNumberNull(inform.txtResidualAA.Text)

        ' For example, a balance brought forward of 1000 with a historical adjustment of 50 gives
        ' Tot1 = 1050. With total additions of 300 and disposals of 80, Tot2 = 1270.
        inform.txtQualiGroupTot1.Text = IsDBNumberNull(inform.txtQualiBalBF.Text) + IsDBNumberNull(inform.txtQualiHistoricalAdj.Text)
        inform.txtQualiGroupTot2.Text = IsDBNumberNull(inform.txtQualiGroupTot1.Text) + IsDBNumberNull(inform.txtTotQualiAdditions.Text) - IsDBNumberNull(inform.txtTotQualiDisposal.Text)

        inform.txtResidualGrandTot1.Text = IsDBNumberNull(inform.txtResidualBalBF.Text) + IsDBNumberNull(inform.txtResidualHistoricalAdj.Text)
        inform.txtResidualGrandTot2.Text = IsDBNumberNull(inform.txtResidualGrandTot1.Text) + IsDBNumberNull(inform.txtTotResidualAdditions.Text) - IsDBNumberNull(inform.txtTotResidualDisposal.Text)
        ' Continuing the residual case: if Tot2 is 1270, an initial allowance of 100 and an annual
        ' allowance of 150 leave Tot3 = 1020.
        inform.txtResidualGrandTot3.Text = IsDBNumberNull(inform.txtResidualGrandTot2.Text) - IsDBNumberNull(inform.txtTotResidualIA.Text) - IsDBNumberNull(inform.txtTotResidualAA.Text)

    End Sub

    Private Sub retrieveNextPeriod(ByRef inform As Trx_TaxWrittenDown)

        Dim dRecord As DataSet
        Dim swhereMaxPeriod, sMaxPeriod, sNextPeriod As String, ssql As Object
        Dim dRecordTable As DataTable

        Try

            ' The period limit for the year, compared against the highest saved month below.
            swhereMaxPeriod = retrieveMaxPeriod(gCurrentYear)

            ' MAX over no rows still returns one row holding NULL, so an empty year reaches the
            ' IsDBNull check and leaves the combo unchanged.
            ssql = "select MAX(CAST(FiscalMonth AS int)) As MaxMonth " & _
                   "FROM Trx_TaxWrittenDown " & _
                   "WHERE CompanyID ='" & SqlText(gCompanyID) & "' " & _
                   "AND FiscalYear ='" & SqlText(gCurrentYear) & "'"

            dRecord = gf_ExecuteDataset(ssql)
            sNextPeriod = inform.cmbPeriod.SelectedValue

            dRecordTable = dRecord.Tables(0)
            If dRecordTable.Rows.Count > 0 Then
                If Not IsDBNull(dRecordTable.Rows(0).Item("MaxMonth")) Then
                    sMaxPeriod = dRecordTable.Rows(0).Item("MaxMonth")

                    ' Moves to the month after the last saved one unless the limit has been
                    ' reached. For example, with a saved maximum of 4 and a limit of 12, the combo
                    ' moves to 5; at 12 it stays at 12.
                    If sMaxPeriod <> swhereMaxPeriod Then
                        sNextPeriod = CStr(CInt(sMaxPeriod) + 1)
                        inform.cmbPeriod.SelectedValue = sNextPeriod
                    Else
                        inform.cmbPeriod.SelectedValue = sMaxPeriod
                    End If
                End If
            End If
            dRecordTable = Nothing

        Catch ex As Exception
            gclsError.gf_ErrorHandler(ex, True)
        End Try

    End Sub

    ''' <summary>
    ''' Returns the number of saved rows of both data types for the given month. The function has no
    ''' As clause, so the count comes back as an Object. Zero means the period has nothing saved
    ''' yet.
    ''' </summary>
    Public Function gf_CheckRow(ByRef inForm As Trx_TaxWrittenDown, ByRef sFiscalMonth As String)

        Dim dRecord As DataSet
        Dim sSQLSTR As String
        Dim iRetRow As Integer

        Try

            sSQLSTR = "select * " & _
                            "FROM Trx_TaxWrittenDown " & _
                            "WHERE CompanyID ='" & SqlText(gCompanyID) & "' " & _
                            "AND FiscalYear ='" & SqlText(gCurrentYear) & "'" & _
                            " AND CAST(FiscalMonth AS int) ='" & SqlText(sFiscalMonth) & "' "

            dRecord = gf_ExecuteDataset(sSQLSTR)
            iRetRow = dRecord.Tables(0).Rows.Count

            gf_CheckRow = iRetRow

        Catch ex As Exception
            gclsError.gf_ErrorHandler(ex, True)
        End Try

    End Function

    ''' <summary>
    ''' Turns the value into text and doubles each single quote so it stays inside a quoted SQL
    ''' literal. For example, O'Neil becomes O''Neil.
    ''' </summary>
    Private Shared Function SqlText(ByVal oValue As Object) As String
        Return Convert.ToString(oValue).Replace("'", "''")
    End Function


#End Region


End Class
