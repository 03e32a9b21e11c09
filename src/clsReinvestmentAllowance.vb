' Keeps a reinvestment allowance ledger with one row per fiscal period for the current company and
' year, and drives the Trx_ReinvestmentAllowance form that edits it. gf_IntializeForm binds the
' grid and the year and period lists, then fills the brought-forward boxes from a computation
' stored procedure and from sums of earlier periods. gf_RetrieveRecord zeroes the entry and total
' boxes, loads the chosen period's row and recomputes the totals. gf_SaveRecord and
' gf_DeleteRecord write through stored procedures, and gf_SaveRecord picks insert or update by
' first looking for the row. Every query is scoped by the shared gCompanyID and gCurrentYear, and
' every derived total is recomputed from the form's text boxes, so those boxes must hold numeric
' text before CalculateGrandTotal runs.
Imports System.Data.SqlClient
Imports DralaNorControl.DralaNor_ComboBox

Public Class clsReinvestmentAllowance
    Inherits clsData

    ''' <summary>
    ''' These hold the keys of the row found by gf_SaveRecord. They are assigned when that
    ''' lookup returns a row, and are cleared otherwise.
    ''' </summary>
    Public CampID As String
    Public Fyear As String
    Public Fmonth As String

    Public Overrides Function gf_DeleteRecord() As Boolean

    End Function

    Public Overrides Function gf_IntializeForm() As Boolean


        'form is link to flexi. Thus don't intialize actual form.


    End Function

    Public Overrides Function gf_RetrieveRecord() As System.Data.DataSet

    End Function

    Public Overrides Function gf_SaveRecord() As Boolean

    End Function

    Public Overrides Function gf_Validate() As Boolean

    End Function

    ''' <summary>
    ''' Checks the current-year, forfeited and utised boxes in that order and stops at the first
    ''' negative one, marking that box and returning False. Zero passes, and the historical and
    ''' other adjustment boxes are not checked here. The result is set to True before the checks, so
    ''' a caught exception leaves it True.
    ''' </summary>
    Public Overloads Function gf_Validate(ByRef inForm As Trx_ReinvestmentAllowance) As Boolean

        Try

            gf_Validate = True

            ' Clearing first removes marks from an earlier run, so only the box that fails this
            ' time is flagged.
            mdiMain.ErrorProvider.Clear()

            If clsExtended.IsDBNumberNull(inForm.txtCurrentYear.Text) < 0 Then
                mdiMain.ErrorProvider.SetError(inForm.txtCurrentYear, clsError.resourcesError.GetString("NegativeValue"))
                gf_Validate = False
                Exit Function
            End If


            If clsExtended.IsDBNumberNull(inForm.txtForfeithed.Text) < 0 Then
                mdiMain.ErrorProvider.SetError(inForm.txtForfeithed, clsError.resourcesError.GetString("NegativeValue"))
                gf_Validate = False
                Exit Function
            End If


            If clsExtended.IsDBNumberNull(inForm.txtUtilised.Text) < 0 Then
                mdiMain.ErrorProvider.SetError(inForm.txtUtilised, clsError.resourcesError.GetString("NegativeValue"))
                gf_Validate = False
                Exit Function
            End If

            gf_Validate = True

        Catch Exp As Exception

            gclsError.gf_ErrorHandler(Exp, False)

        End Try


    End Function

    ''' <summary>
    ''' Binds the grid to every period row of the current company and year except period 99, then
    ''' the year and period lists, then the brought-forward figures for the first selected period.
    ''' </summary>
    Public Overloads Function gf_IntializeForm(ByRef inForm As Trx_ReinvestmentAllowance) As Boolean

        Dim dsDS As DataSet
        Dim sSQL As String


        '*** Set DataGridview Datasource ***
        sSQL = "Select * From Trx_ReinvestmentAllowance Where CompanyID = '" & SqlText(gCompanyID) & "' AND CAST(FiscalMonth as int)<> '99' AND FiscalYear='" & SqlText(gCurrentYear) & "'" & " ORDER BY CAST(FiscalMonth as int)"
        dsDS = clsConnection.gf_ExecuteDataset(sSQL)

        inForm.dgReinvestmentAllowance.DataSource = dsDS.Tables(0)
        inForm.dgReinvestmentAllowance.Refresh()

        ' These columns exist only after the DataSource binding above, so the names here must
        ' match the table's column names exactly.
        inForm.dgReinvestmentAllowance.Columns("CompanyID").Visible = False
        inForm.dgReinvestmentAllowance.Columns("Description").Visible = False
        inForm.dgReinvestmentAllowance.Columns("HistoricalAdjustment").Visible = False
        inForm.dgReinvestmentAllowance.Columns("OtherAdjustment").Visible = False

        'Display Grid Header
        inForm.dgReinvestmentAllowance.Columns("FiscalYear").HeaderText = "Year"
        inForm.dgReinvestmentAllowance.Columns("FiscalMonth").HeaderText = "Period"
        inForm.dgReinvestmentAllowance.Columns("CurrentYear").HeaderText = "Current RA"
        inForm.dgReinvestmentAllowance.Columns("AmountForfeithed").HeaderText = "Amount Forfeithed"
        inForm.dgReinvestmentAllowance.Columns("Utilised").HeaderText = "RA Utilised"

        dsDS.Dispose()

        '*** Set Year ComboBox ***
        dsDS = clsConnection.gf_ExecuteDataset("Select FiscalYear From M_Year Where CompanyID ='" & SqlText(gCompanyID) & "'")

        ' The year list is restricted to M_Year values, and gCurrentYear is selected only after
        ' ValueMember is set so it is matched against FiscalYear.
        inForm.cmbYear.DropDownStyle = ComboBoxStyle.DropDownList
        inForm.cmbYear.DataSource = dsDS.Tables(0)
        inForm.cmbYear.DisplayMember = dsDS.Tables(0).Columns(0).ToString
        inForm.cmbYear.ValueMember = dsDS.Tables(0).Columns(0).ToString
        inForm.cmbYear.SelectedValue = gCurrentYear

        dsDS.Dispose()


        '*** Set Month ComboBox ***
        dsDS = clsConnection.gf_ExecuteDataset("Select FiscalMonth From M_Period Where CompanyID ='" & SqlText(gCompanyID) & "' AND FiscalYear ='" & SqlText(gCurrentYear) & "'Order by CAST(FiscalMonth AS int)")

        inForm.cmbPeriod.DropDownStyle = ComboBoxStyle.DropDownList
        inForm.cmbPeriod.DataSource = dsDS.Tables(0)
        inForm.cmbPeriod.DisplayMember = dsDS.Tables(0).Columns(0).ToString
        inForm.cmbPeriod.ValueMember = dsDS.Tables(0).Columns(0).ToString

        ' In YEAR mode the period picker is hidden and forced to the value from retrieveMaxPeriod,
        ' so all entry goes to that single period.
        If gTransactionYearType = "YEAR" Then
            inForm.cmbPeriod.Visible = False
            inForm.lblPeriod.Visible = False
            inForm.cmbPeriod.Text = clsExtended.retrieveMaxPeriod("")
        Else
            inForm.cmbPeriod.Visible = True
            inForm.lblPeriod.Visible = True
        End If

        ' RetrieveBF must run before RetrieveSum, because RetrieveSum ends in CalculateGrandTotal,
        ' which reads the txtBalBF box that RetrieveBF fills.
        RetrieveBF(inForm, inForm.cmbPeriod.SelectedValue)
        RetrieveSum(inForm, inForm.cmbPeriod.SelectedValue)

        gclsLogin.gf_Login(inForm, "Trx_ReinvestmentAllowance", gGroupId)
    End Function

    ''' <summary>
    ''' With sRetType "NextPeriod" the period is first advanced by retrieveNextPeriod, and because
    ''' sFiscalMonth is ByRef the caller also receives the period that was chosen.
    ''' </summary>
    Public Overloads Function gf_RetrieveRecord(ByRef inForm As Trx_ReinvestmentAllowance, ByRef sFiscalMonth As String, Optional ByRef sRetType As String = "") As Boolean

        Dim dsDS As DataSet
        Dim sSQL As String


        Try
            '*** Retrieve MAX Next Period ***
            If sRetType = "NextPeriod" Then
                '*** Calculate Next Available Period ***
                retrieveNextPeriod(inForm)
                sFiscalMonth = inForm.cmbPeriod.SelectedValue
            End If

            ' Zeroing before the load means a period with no saved row shows zeros instead of the
            ' previous period's figures, which is why the else branch only has to clear the
            ' remarks.
            InitializeBFValue(inForm)
            RetrieveBF(inForm, sFiscalMonth)

            ' The stored period is cast to int before comparing, so a stored "03" matches a
            ' requested "3".
            sSQL = "SELECT FiscalYear,FiscalMonth,HistoricalAdjustment,CurrentYear,AmountForfeithed,OtherAdjustment,Utilised,Description" & " FROM Trx_ReinvestmentAllowance" & " WHERE CompanyID ='" & SqlText(gCompanyID) & "' AND FiscalYear ='" & SqlText(gCurrentYear) & "' AND CAST(FiscalMonth as int)='" & SqlText(sFiscalMonth) & "' "
            dsDS = clsConnection.gf_ExecuteDataset(sSQL)

            With dsDS.Tables(0)

                If .Rows.Count > 0 Then

                    inForm.cmbYear.SelectedValue = .Rows(0).Item("FiscalYear")
                    inForm.cmbPeriod.SelectedValue = .Rows(0).Item("FiscalMonth")
                    inForm.txtHistoricalAdj.Text = .Rows(0).Item("HistoricalAdjustment")
                    inForm.txtCurrentYear.Text = .Rows(0).Item("CurrentYear")
                    inForm.txtForfeithed.Text = .Rows(0).Item("AmountForfeithed")
                    inForm.txtOthers.Text = .Rows(0).Item("OtherAdjustment")
                    inForm.txtUtilised.Text = .Rows(0).Item("Utilised")
                    inForm.txtRemarks.Text = .Rows(0).Item("Description")
                Else

                    inForm.txtRemarks.Text = ""

                End If

            End With

            ' RetrieveSum already recomputes totals when it succeeds; the extra call still
            ' refreshes them from the loaded values if RetrieveSum's own handler swallowed an
            ' error.
            RetrieveSum(inForm, sFiscalMonth)
            CalculateGrandTotal(inForm)

        Catch Exp As Exception

            gclsError.gf_ErrorHandler(Exp, False)

        End Try

    End Function

    ''' <summary>
    ''' Looks for an existing row with the current company, year and selected period. It then calls
    ''' the update procedure when that row is found and the insert procedure when it is not, sending
    ''' all amounts and the remarks.
    ''' </summary>
    Public Overloads Function gf_SaveRecord(ByRef inForm As Trx_ReinvestmentAllowance, ByRef MonthID As String) As Boolean

        Dim dsDS As DataSet
        Dim sSQL As String
        Dim bIsFMonth As Boolean
        Dim sCmdText As String

        sSQL = "select CompanyID, FiscalYear, FiscalMonth from Trx_ReinvestmentAllowance Where CompanyID ='" & SqlText(gCompanyID) & "' AND FiscalYear ='" & SqlText(gCurrentYear) & "'" & " AND CAST(FiscalMonth as int)='" & SqlText(inForm.cmbPeriod.SelectedValue) & "'"
        dsDS = clsConnection.gf_ExecuteDataset(sSQL)

        With dsDS.Tables(0)

            If .Rows.Count > 0 Then
                CampID = .Rows(0).Item("CompanyID")
                Fyear = .Rows(0).Item("FiscalYear")
                Fmonth = .Rows(0).Item("FiscalMonth")
            Else
                CampID = Nothing
                Fyear = Nothing
                Fmonth = Nothing
            End If

        End With

        ' Update is chosen only when the lookup returned a row whose three keys equal the current
        ' company, year and selected period; otherwise a new row is inserted.
        bIsFMonth = (CampID = gCompanyID) And (Fyear = gCurrentYear) And (Fmonth = inForm.cmbPeriod.SelectedValue)

        If bIsFMonth Then
            sCmdText = "Finproc_Trx_ReinvestmentAllowanceUpdate"
        Else
            sCmdText = "Finproc_Trx_ReinvestmentAllowanceInsert"
        End If


        ' FiscalMonth is sent as Int, so the selected period must convert to an integer. The
        ' amounts go as NVarChar(20) holding the converted numbers, and the remarks are limited to
        ' 100 characters.
        Dim sCompanyID As New SqlParameter("@CompanyID", SqlDbType.NVarChar, 20)
        Dim sFiscalYear As New SqlParameter("@FiscalYear", SqlDbType.NVarChar, 20)
        Dim nFiscalMonth As New SqlParameter("@FiscalMonth", SqlDbType.Int)


        Dim sHistorical As New SqlParameter("@HistoricalAdjustment", SqlDbType.NVarChar, 20)
        Dim nCurrentYear As New SqlParameter("@CurrentYear", SqlDbType.NVarChar, 20)
        Dim nAmountForfeited As New SqlParameter("@AmountForfeithed", SqlDbType.NVarChar, 20)
        Dim sOtherAdjustment As New SqlParameter("@OtherAdjustment", SqlDbType.NVarChar, 20)
        Dim dUtilised As New SqlParameter("@Utilised", SqlDbType.NVarChar, 20)

        Dim sRemarks As New SqlParameter("@Description", SqlDbType.NVarChar, 100)

        sCompanyID.Value = gCompanyID
        sFiscalYear.Value = gCurrentYear
        nFiscalMonth.Value = inForm.cmbPeriod.SelectedValue

        sHistorical.Value = clsExtended.IsDBNumberNull(inForm.txtHistoricalAdj.Text)
        nCurrentYear.Value = clsExtended.IsDBNumberNull(inForm.txtCurrentYear.Text)
        nAmountForfeited.Value = clsExtended.IsDBNumberNull(inForm.txtForfeithed.Text)
        sOtherAdjustment.Value = clsExtended.IsDBNumberNull(inForm.txtOthers.Text)
        dUtilised.Value = clsExtended.IsDBNumberNull(inForm.txtUtilised.Text)

        sRemarks.Value = inForm.txtRemarks.Text


        clsConnection.gf_ExecuteStoredProcedure(CommandType.StoredProcedure, sCmdText, sCompanyID, sFiscalYear, nFiscalMonth, sHistorical, nCurrentYear, nAmountForfeited, sOtherAdjustment, dUtilised, sRemarks, Nothing)

    End Function

    ''' <summary>
    ''' Removes the row for the current company, year and selected period through the delete
    ''' procedure, without first checking that such a row exists.
    ''' </summary>
    Public Overloads Function gf_DeleteRecord(ByRef inForm As Trx_ReinvestmentAllowance)

        Dim sCompanyID As New SqlParameter("@CompanyID", SqlDbType.NVarChar, 20)
        Dim sFiscalYear As New SqlParameter("@FiscalYear", SqlDbType.NVarChar, 20)
        Dim nFiscalMonth As New SqlParameter("@FiscalMonth", SqlDbType.Int)

        Dim sCmdText As String = "Finproc_Trx_ReinvestmentAllowanceDelete"

        sCompanyID.Value = gCompanyID
        ' The row is deleted by gCurrentYear, the year the save writes to, and the chosen period.
        sFiscalYear.Value = gCurrentYear
        nFiscalMonth.Value = inForm.cmbPeriod.SelectedValue

        clsConnection.gf_ExecuteStoredProcedure(CommandType.StoredProcedure, sCmdText, sCompanyID, sFiscalYear, nFiscalMonth)


    End Function


    ''' <summary>
    ''' Passes company, year and period as text to the computation procedure and reads two float
    ''' output parameters, statutory income and balance brought forward, into their boxes.
    ''' </summary>
    Private Function RetrieveBF(ByRef inform As Trx_ReinvestmentAllowance, ByRef sFiscalMonth As String)

        Try

            Dim sCompanyID As New SqlParameter("@sCompanyID", SqlDbType.NVarChar, 20)
            Dim sFiscalYear As New SqlParameter("@sYear", SqlDbType.NVarChar, 20)
            Dim sFiscalMonth1 As New SqlParameter("@sPeriod", SqlDbType.NVarChar, 20)

            Dim nStatutoryIncome As New SqlParameter("@nStatutoryIncome", SqlDbType.Float)
            Dim nBalanceBF As New SqlParameter("@nBalanceBF ", SqlDbType.Float)

            Dim sCmdText As String = "Finproc_Trx_ReinvestmentAllowance_Computation"

            sCompanyID.Value = gCompanyID
            sFiscalYear.Value = gCurrentYear
            sFiscalMonth1.Value = sFiscalMonth

            nStatutoryIncome.Direction = ParameterDirection.Output
            nBalanceBF.Direction = ParameterDirection.Output


            clsConnection.gf_ExecuteStoredProcedure(CommandType.StoredProcedure, sCmdText, sCompanyID, sFiscalYear, sFiscalMonth1, nStatutoryIncome, nBalanceBF)


            ' Output parameters hold values only after the procedure has run, so these reads must
            ' come after the call.
            inform.txtStatutoryIncome.Text = nStatutoryIncome.Value
            inform.txtBalBF.Text = nBalanceBF.Value

        Catch Exp As Exception

            gclsError.gf_ErrorHandler(Exp, True)

        End Try

    End Function

    ''' <summary>
    ''' Sums each amount over the periods strictly before sFiscalMonth for the same company and
    ''' year. For period 4, for example, this covers periods 1 to 3. An aggregate without GROUP BY
    ''' returns one row, and ISNULL turns it into zeros when no earlier period exists, such as for
    ''' period 1.
    ''' </summary>
    Private Function RetrieveSum(ByRef inForm As Trx_ReinvestmentAllowance, ByRef sFiscalMonth As String) As Boolean

        Dim dsDS As DataSet
        Dim sSQL As String
        Dim dtDT As DataTable


        Try

            sSQL = "Select ISNULL(SUM(HistoricalAdjustment),0) AS HistoricalAdjustment, ISNULL(SUM(CurrentYear),0) AS CurrentYear ,ISNULL(SUM(AmountForfeithed),0) AS AmountForfeithed,  ISNULL(SUM(OtherAdjustment),0) AS OtherAdjustment,ISNULL(SUM(Utilised),0) AS Utilised " & "From Trx_ReinvestmentAllowance Where CompanyID ='" & SqlText(gCompanyID) & "' AND FiscalYear = '" & SqlText(gCurrentYear) & "' AND CAST(FiscalMonth as int) < '" & SqlText(sFiscalMonth) & "'"

            dsDS = clsConnection.gf_ExecuteDataset(sSQL)

            dtDT = dsDS.Tables(0)

            With dtDT

                If .Rows.Count > 0 Then

                    inForm.txtBFCurrentYear.Text = .Rows(0).Item("CurrentYear")
                    inForm.txtBFForfeithed.Text = .Rows(0).Item("AmountForfeithed")
                    inForm.txtBFOthers.Text = .Rows(0).Item("OtherAdjustment")
                    inForm.txtBFUtilised.Text = .Rows(0).Item("Utilised")

                End If

            End With

            ' The brought-forward boxes just changed, so the totals are rebuilt from them.
            CalculateGrandTotal(inForm)


        Catch Exp As Exception

            gclsError.gf_ErrorHandler(Exp, True)

        End Try

    End Function

    ''' <summary>
    ''' Puts "0" in every brought-forward, total and entry box so that the CDbl calls in
    ''' CalculateGrandTotal have numeric text. The statutory income and balance brought-forward
    ''' boxes are left to RetrieveBF.
    ''' </summary>
    Private Function InitializeBFValue(ByRef inform As Trx_ReinvestmentAllowance)

        inform.txtBFCurrentYear.Text = "0"
        inform.txtBFForfeithed.Text = "0"
        inform.txtBFOthers.Text = "0"
        inform.txtBFUtilised.Text = "0"

        inform.txtTotCurrentYear.Text = "0"
        inform.txtTotForfeithed.Text = "0"
        inform.txtTotOthers.Text = "0"
        inform.txtTotUtilised.Text = "0"

        inform.txtCurrentYear.Text = "0"
        inform.txtForfeithed.Text = "0"
        inform.txtOthers.Text = "0"
        inform.txtUtilised.Text = "0"
        inform.txtHistoricalAdj.Text = "0"


    End Function

    ''' <summary>
    ''' Each total is brought forward plus this period. Group 1 is historical adjustment plus
    ''' balance brought forward. Group 2 is total current plus total others minus total forfeited.
    ''' Group 3 is group 1 plus group 2 minus total utilised. Example: BF current 100 and current 50
    ''' give 150; with others 10 and forfeited 20, group 2 is 140; with historical 0 and balance 30,
    ''' group 1 is 30; with utilised 40, group 3 is 30 + 140 - 40 = 130.
    ''' </summary>
    Private Sub CalculateGrandTotal(ByRef inform As Trx_ReinvestmentAllowance)

        inform.txtTotCurrentYear.Text = CDbl(inform.txtBFCurrentYear.Text) + CDbl(inform.txtCurrentYear.Text)
        inform.txtTotForfeithed.Text = CDbl(inform.txtBFForfeithed.Text) + CDbl(inform.txtForfeithed.Text)
        inform.txtTotOthers.Text = CDbl(inform.txtBFOthers.Text) + CDbl(inform.txtOthers.Text)
        inform.txtTotUtilised.Text = CDbl(inform.txtBFUtilised.Text) + CDbl(inform.txtUtilised.Text)


        ' The totals are written before the group amounts because the group formulas read the
        ' total boxes back.
        inform.txtGrpAmt1.Text = CDbl(inform.txtHistoricalAdj.Text) + CDbl(inform.txtBalBF.Text)
        inform.txtGrpAmt2.Text = CDbl(inform.txtTotCurrentYear.Text) + CDbl(inform.txtTotOthers.Text) - CDbl(inform.txtTotForfeithed.Text)
        inform.txtGrpAmt3.Text = CDbl(inform.txtGrpAmt1.Text) + CDbl(inform.txtGrpAmt2.Text) - CDbl(inform.txtTotUtilised.Text)

    End Sub


    ''' <summary>
    ''' Finds the highest saved period for the company and year. If it differs from the value of
    ''' retrieveMaxPeriod, the period after it is selected; if it equals that value, the last period
    ''' stays selected. Example: periods saved up to 5 with a maximum of 12 select 6, and saved up
    ''' to 12 keeps 12. With no saved rows the MAX is DBNull and the current selection is kept.
    ''' </summary>
    Private Sub retrieveNextPeriod(ByRef inform As Trx_ReinvestmentAllowance)
        Dim dsDS As Data.DataSet
        Dim dtDT As DataTable
        Dim sCurrentPeriod, sMaxMonth, sNextPeriod As String
        Dim cmd As Object

        Try

            sCurrentPeriod = clsExtended.retrieveMaxPeriod("")

            cmd = "SELECT MAX(CAST(FiscalMonth AS int)) As MaxMonth FROM Trx_ReinvestmentAllowance " & "WHERE CompanyID ='" & SqlText(gCompanyID) & "' AND FiscalYear ='" & SqlText(gCurrentYear) & "'"

            dsDS = clsConnection.gf_ExecuteDataset(cmd)

            sNextPeriod = inform.cmbPeriod.SelectedValue

            dtDT = dsDS.Tables(0)

            With dtDT

                If .Rows.Count > 0 Then

                    If Not IsDBNull(.Rows(0).Item("MaxMonth")) Then

                        sMaxMonth = .Rows(0).Item("MaxMonth")

                        ' This compares text, so the stored maximum and the retrieveMaxPeriod
                        ' value must use the same digit form to be treated as equal.
                        If sMaxMonth <> sCurrentPeriod Then
                            sNextPeriod = CInt(sMaxMonth) + 1
                            inform.cmbPeriod.SelectedValue = sNextPeriod

                        Else

                            inform.cmbPeriod.SelectedValue = sMaxMonth

                        End If

                    End If


                End If

            End With


        Catch Exp As Exception

            gclsError.gf_ErrorHandler(Exp, True)

        End Try

    End Sub

    ''' <summary>
    ''' Returns the number of rows saved for the company, current year and given period, compared as
    ''' an integer as in gf_RetrieveRecord, so the caller can tell whether that period already
    ''' exists.
    ''' </summary>
    Public Function gf_CheckRow(ByRef inForm As Trx_ReinvestmentAllowance, ByRef sFiscalMonth As String)


        Dim dsDS As DataSet
        Dim sSQL As String


        Try

            sSQL = "SELECT * FROM Trx_ReinvestmentAllowance WHERE CompanyID ='" & SqlText(gCompanyID) & "' AND FiscalYear ='" & SqlText(gCurrentYear) & "' AND CAST(FiscalMonth as int)='" & SqlText(sFiscalMonth) & "' "
            dsDS = clsConnection.gf_ExecuteDataset(sSQL)

            gf_CheckRow = dsDS.Tables(0).Rows.Count

        Catch Exp As Exception

            gclsError.gf_ErrorHandler(Exp, False)

        End Try


    End Function

    '*** Doubles single quotes so a value can be placed inside a SQL string literal
    Private Shared Function SqlText(ByVal oValue As Object) As String

        ' Every value concatenated into a query string in this class passes through here first.
        Return Convert.ToString(oValue).Replace("'", "''")

    End Function


End Class
