''' <summary>
''' Manages a business-losses screen whose per-period figures live in Trx_GeneralValue under two
''' codes: BUSINESSLOSSESS holds the historical adjustment and BUSSINESSFORFEITED holds the
''' forfeited amount. The parameterless overrides are empty, and the overloads that take the
''' Trx_BusinessLosses form do the work. gf_IntializeForm fills the summary grid and the period and
''' year lists. gf_RetrieveRecord loads one year and period into the text boxes and derives the
''' balances from a computation procedure. gf_SaveRecord writes both codes back, updating or
''' inserting each after checking for an existing row. Company and current year come from the
''' globals gCompanyID and gCurrentYear, and each method with a body passes exceptions to gclsError
''' instead of throwing them.
''' </summary>
Public Class clsBusinessLosses
    Inherits clsData

    ''' <summary>
    ''' These inherited overrides have empty bodies, so each returns its type's default: False for
    ''' the Boolean ones and Nothing for gf_RetrieveRecord.
    ''' </summary>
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
    ''' Binds the grid, then the period list, then the year list, and applies gf_Login only after
    ''' all three controls are populated. An exception skips every later step.
    ''' </summary>
    Public Overloads Function gf_IntializeForm(ByRef inForm As Trx_BusinessLosses) As Boolean
        Dim dsMain As DataSet
        Dim sSQL As String

        Try

            ' Returns one row per period of the current year, excluding period 99. The correlated
            ' subquery pulls the forfeited amount for the same month, and BusinessForfeited is
            ' NULL where no such row exists. Casting to int sorts numerically, so period 2 comes
            ' before 10, which a text sort would not do.
            sSQL = "Select FiscalYear, FiscalMonth, Amount, " & _
               "(SELECT Amount From Trx_GeneralValue AS B WHERE B.Code='BUSSINESSFORFEITED' AND CAST(B.FiscalMonth as int) <> '99' AND B.FiscalMonth=A.FiscalMonth AND B.FiscalYear='" & gCurrentYear & "' AND B.CompanyId='" & gCompanyID & "') As BusinessForfeited From Trx_GeneralValue AS A" & _
                " Where A.CompanyID ='" & gCompanyID & "' AND A.Code = 'BUSINESSLOSSESS' AND CAST(A.FiscalMonth as int)<> '99' AND A.FiscalYear='" & gCurrentYear & "' ORDER BY CAST(A.FiscalMonth as int)"
            dsMain = clsConnection.gf_ExecuteDataset(sSQL)
            inForm.dgBusinessLosses.DataSource = dsMain.Tables(0)
            inForm.dgBusinessLosses.Refresh()
            ' The named columns exist only once the table is bound, so the header renames must
            ' follow the DataSource assignment.
            inForm.dgBusinessLosses.Columns("FiscalYear").HeaderText = "Year"
            inForm.dgBusinessLosses.Columns("FiscalMonth").HeaderText = "Period"
            inForm.dgBusinessLosses.Columns("BusinessForfeited").HeaderText = "Business Losses Forfeited"
            inForm.dgBusinessLosses.Columns("Amount").HeaderText = "Historical Adjustment"
            dsMain.Dispose()

            ' FiscalMonth is both the display and the value member, so SelectedValue is the month
            ' text that the save and retrieve methods use as the period.
            sSQL = "Select FiscalMonth From M_Period Where CompanyID ='" & gCompanyID & "' AND FiscalYear ='" & gCurrentYear & "'Order by CAST(FiscalMonth AS int)"
            dsMain = clsConnection.gf_ExecuteDataset(sSQL)
            inForm.cmbPeriod.DropDownStyle = ComboBoxStyle.DropDownList
            inForm.cmbPeriod.DataSource = dsMain.Tables(0)
            inForm.cmbPeriod.DisplayMember = dsMain.Tables(0).Columns(0).ToString
            inForm.cmbPeriod.ValueMember = dsMain.Tables(0).Columns(0).ToString

            ' In yearly mode the period selector is hidden and pinned to the maximum period, so
            ' every save goes to that single period.
            If gTransactionYearType = "YEAR" Then
                inForm.cmbPeriod.Visible = False
                inForm.lblPeriod.Visible = False

                inForm.cmbPeriod.Text = clsExtended.retrieveMaxPeriod("")

            Else
                inForm.cmbPeriod.Visible = True
                inForm.lblPeriod.Visible = True
            End If

            dsMain.Dispose()

            sSQL = "Select FiscalYear From M_Year Where CompanyID ='" & gCompanyID & "'"
            dsMain = clsConnection.gf_ExecuteDataset(sSQL)
            inForm.cmbYear.DropDownStyle = ComboBoxStyle.DropDownList
            inForm.cmbYear.DataSource = dsMain.Tables(0)
            inForm.cmbYear.DisplayMember = dsMain.Tables(0).Columns(0).ToString
            inForm.cmbYear.ValueMember = dsMain.Tables(0).Columns(0).ToString
            ' Selecting gCurrentYear makes the year list match the year used by the grid and
            ' period queries above.
            inForm.cmbYear.SelectedValue = gCurrentYear

            gclsLogin.gf_Login(inForm, "Trx_BusinessLosses", gGroupId)
        Catch ex As Exception
            gclsError.gf_ErrorHandler(ex, True)
        End Try

    End Function

    Public Overloads Function gf_DeleteRecord(ByRef sYear As String, ByRef sPeriod As String)
        Dim sSQL As String
        Dim prmCompanyId, prmYear, prmPeriod, prmCode As SqlClient.SqlParameter
        Try
            prmCompanyId = New SqlClient.SqlParameter("@CompanyID", SqlDbType.NVarChar, 20)
            prmYear = New SqlClient.SqlParameter("@FiscalYear", SqlDbType.NVarChar, 20)
            prmPeriod = New SqlClient.SqlParameter("@FiscalMonth", SqlDbType.NVarChar, 20)
            prmCode = New SqlClient.SqlParameter("@Code", SqlDbType.NVarChar, 20)

            sSQL = "Finproc_Trx_GeneralValueDelete"

            prmCompanyId.Value = gCompanyID
            prmYear.Value = sYear
            prmPeriod.Value = sPeriod
            prmCode.Value = "BUSINESSLOSSESS"
            clsConnection.gf_ExecuteStoredProcedure(CommandType.StoredProcedure, sSQL, prmCompanyId, prmYear, prmPeriod, prmCode)

            sSQL = "Finproc_Trx_GeneralValueDelete"

            prmCompanyId.Value = gCompanyID
            prmYear.Value = sYear
            prmPeriod.Value = sPeriod
            prmCode.Value = "BUSSINESSFORFEITED"
            clsConnection.gf_ExecuteStoredProcedure(CommandType.StoredProcedure, sSQL, prmCompanyId, prmYear, prmPeriod, prmCode)

        Catch ex As Exception
            gclsError.gf_ErrorHandler(ex, True)
        End Try
    End Function

    Public Overloads Function gf_SaveRecord(ByRef inForm As Trx_BusinessLosses, ByRef sYear As String) As Boolean
        Dim sSQL As String
        Dim prmCompanyId, prmYear, prmPeriod, prmCode, prmDesc As SqlClient.SqlParameter
        Dim dsMain As DataSet
        Dim prmAmount As SqlClient.SqlParameter

        Try
            prmCompanyId = New SqlClient.SqlParameter("@CompanyID", SqlDbType.NVarChar, 20)
            prmYear = New SqlClient.SqlParameter("@FiscalYear", SqlDbType.NVarChar, 20)
            prmPeriod = New SqlClient.SqlParameter("@FiscalMonth", SqlDbType.NVarChar, 20)
            prmCode = New SqlClient.SqlParameter("@Code", SqlDbType.NVarChar, 20)
            prmDesc = New SqlClient.SqlParameter("@Description", SqlDbType.NVarChar, 100)
            prmAmount = New SqlClient.SqlParameter("@Amount", SqlDbType.Float)

            'check for saved data
            dsMain = clsConnection.gf_ExecuteDataset("Select Amount From Trx_GeneralValue Where CompanyID ='" & gCompanyID & "'" & " AND FiscalYear = '" & sYear & "'" & " AND CAST(FiscalMonth as int)= '" & inForm.cmbPeriod.SelectedValue & "' AND Code = 'BUSINESSLOSSESS'")
            If dsMain.Tables(0).Rows.Count > 0 Then
                sSQL = "Finproc_Trx_GeneralValueUpdate"
                prmYear.Value = sYear
            Else
                ' The year value is the caller's sYear in both branches, not the year combo's
                ' selection.
                sSQL = "Finproc_Trx_GeneralValueInsert"
                prmYear.Value = sYear
            End If

            prmCompanyId.Value = gCompanyID
            prmPeriod.Value = inForm.cmbPeriod.SelectedValue
            prmCode.Value = "BUSINESSLOSSESS"
            prmDesc.Value = "Business Losses"
            prmAmount.Value = clsExtended.IsDBNumberNull(inForm.txtHistoricalAdjusment.Text)
            clsConnection.gf_ExecuteStoredProcedure(CommandType.StoredProcedure, sSQL, prmCompanyId, prmYear, prmPeriod, prmCode, prmDesc, prmAmount, Nothing)

            ' Repeats the existence check for the forfeited code, so each code gets its own Update
            ' or Insert choice. For example, an existing adjustment can be updated while a new
            ' forfeited row is inserted.
            dsMain = clsConnection.gf_ExecuteDataset("Select Amount From Trx_GeneralValue Where CompanyID ='" & gCompanyID & "'" & " AND FiscalYear = '" & sYear & "'" & " AND CAST(FiscalMonth as int)= '" & inForm.cmbPeriod.SelectedValue & "' AND Code = 'BUSSINESSFORFEITED'")
            If dsMain.Tables(0).Rows.Count > 0 Then
                sSQL = "Finproc_Trx_GeneralValueUpdate"
                prmYear.Value = sYear
            Else
                sSQL = "Finproc_Trx_GeneralValueInsert"
                prmYear.Value = sYear
            End If

            prmCompanyId.Value = gCompanyID
            prmPeriod.Value = inForm.cmbPeriod.SelectedValue
            prmCode.Value = "BUSSINESSFORFEITED"
            prmDesc.Value = "Business forfeited"
            prmAmount.Value = clsExtended.IsDBNumberNull(inForm.txtForfeithed.Text)
            clsConnection.gf_ExecuteStoredProcedure(CommandType.StoredProcedure, sSQL, prmCompanyId, prmYear, prmPeriod, prmCode, prmDesc, prmAmount, Nothing)
            ' Reached only when both writes finish without an exception; otherwise the handler
            ' runs and the result stays False.
            gf_SaveRecord = True

        Catch ex As Exception
            gclsError.gf_ErrorHandler(ex, True)
        End Try
    End Function

    Public Overloads Function gf_RetrieveRecord(ByRef inForm As Trx_BusinessLosses, ByRef sYear As String, ByRef sPeriod As String, Optional ByRef sRetType As String = "") As Boolean
        Dim sSQL As String
        Dim dsMain As DataSet
        Dim prmCompanyId, prmYear, prmPeriod As SqlClient.SqlParameter
        Dim prmAggregate, prmChargeable, prmBalanceBF As SqlClient.SqlParameter
        Try
            ' The combo is moved first and then read back into sPeriod. Because sPeriod is ByRef,
            ' the caller also receives the new period.
            If sRetType = "NextPeriod" Then

                Call retrieveNextPeriod(inForm)
                sPeriod = inForm.cmbPeriod.SelectedValue
            End If

            prmCompanyId = New SqlClient.SqlParameter("@sCompanyID", SqlDbType.NVarChar, 20)
            prmYear = New SqlClient.SqlParameter("@sYear", SqlDbType.NVarChar, 20)
            prmPeriod = New SqlClient.SqlParameter("@sPeriod", SqlDbType.NVarChar, 20)
            prmAggregate = New SqlClient.SqlParameter("nAggregate", SqlDbType.NVarChar, 25)
            prmChargeable = New SqlClient.SqlParameter("@nChargeable", SqlDbType.NVarChar, 25)
            prmBalanceBF = New SqlClient.SqlParameter("@nBalanceBF", SqlDbType.NVarChar, 25)

            Dim dtMain, dtOthers As DataTable
            sSQL = "select * FROM Trx_GeneralValue WHERE CompanyID ='" & gCompanyID & "' AND FiscalYear ='" & sYear & "' AND CAST(FiscalMonth as int) = '" & sPeriod & "' AND Code ='BUSINESSLOSSESS'"
            dsMain = clsConnection.gf_ExecuteDataset(sSQL)
            dtMain = dsMain.Tables(0)

            ' When a row is found, the year and period controls are set from it. When none is
            ' found, only the adjustment box changes, to 0, and the selections are kept.
            If dtMain.Rows.Count > 0 Then
                inForm.cmbYear.Text = dtMain.Rows(0).Item("FiscalYear")
                inForm.cmbPeriod.SelectedValue = dtMain.Rows(0).Item("FiscalMonth")
                inForm.txtHistoricalAdjusment.Text = dtMain.Rows(0).Item("Amount")
            Else
                inForm.txtHistoricalAdjusment.Text = 0
            End If

            dtMain = Nothing
            dsMain = Nothing

            sSQL = "select * FROM Trx_GeneralValue WHERE CompanyID ='" & gCompanyID & "' AND FiscalYear ='" & sYear & "' AND CAST(FiscalMonth as int)= '" & sPeriod & "' AND Code ='BUSSINESSFORFEITED'"
            dsMain = clsConnection.gf_ExecuteDataset(sSQL)
            dtOthers = dsMain.Tables(0)

            If dtOthers.Rows.Count > 0 Then
                inForm.txtForfeithed.Text = dtOthers.Rows(0).Item("Amount")
                ' Finding a forfeited row locks the year selector; nothing in this method enables
                ' it again.
                inForm.cmbYear.Enabled = False
            Else
                inForm.txtForfeithed.Text = 0
            End If

            dtOthers = Nothing

            ' The procedure returns aggregate, chargeable and brought-forward balances through the
            ' three output parameters.
            sSQL = "Finproc_Trx_BusinessLosses_Computation"

            prmCompanyId.Value = gCompanyID
            prmYear.Value = sYear
            prmPeriod.Value = sPeriod
            prmAggregate.Direction = ParameterDirection.Output
            prmChargeable.Direction = ParameterDirection.Output
            prmBalanceBF.Direction = ParameterDirection.Output

            clsConnection.gf_ExecuteStoredProcedure(CommandType.StoredProcedure, sSQL, prmCompanyId, prmYear, prmPeriod, _
                                                    prmAggregate, prmChargeable, prmBalanceBF)

            inForm.txtAggregate.Text = prmAggregate.Value
            inForm.txtChargeable.Text = prmChargeable.Value
            inForm.txtBalBF.Text = prmBalanceBF.Value
            ' Total is brought-forward plus adjustment minus forfeited, and carried-forward is
            ' aggregate plus chargeable. For example, BalBF 1000, adjustment 200 and forfeited 50
            ' give a total of 1150, and aggregate 300 with chargeable 400 gives 700. A box holding
            ' non-numeric text makes CDbl throw, and the error handler runs instead.
            inForm.txtTotal.Text = CDbl(inForm.txtBalBF.Text) + CDbl(inForm.txtHistoricalAdjusment.Text) - CDbl(inForm.txtForfeithed.Text)
            inForm.txtBalCF.Text = CDbl(inForm.txtAggregate.Text) + CDbl(inForm.txtChargeable.Text)

            ' Clears leftover validation marks once a record has loaded completely.
            mdiMain.ErrorProvider.Clear()
        Catch ex As Exception
            gclsError.gf_ErrorHandler(ex, True)
        End Try
    End Function

    ''' <summary>
    ''' Only the forfeited amount is checked. A value of -5 marks the field and returns False, while
    ''' 0 or any positive value passes. The historical adjustment is not checked here.
    ''' </summary>
    Public Overloads Function gf_Validate(ByRef inForm As Trx_BusinessLosses) As Boolean

        Try
            gf_Validate = True
            mdiMain.ErrorProvider.Clear()
            If clsExtended.IsDBNumberNull(inForm.txtForfeithed.Text) < 0 Then
                mdiMain.ErrorProvider.SetError(inForm.txtForfeithed, clsError.resourcesError.GetString("NegValueValidation"))
                gf_Validate = False
            End If

        Catch ex As Exception
            gclsError.gf_ErrorHandler(ex, False)
        End Try

    End Function

    Private Sub retrieveNextPeriod(ByRef inform As Trx_BusinessLosses)
        Dim dsMain As DataSet
        Dim sMaxPeriod, sMaxMonth, sSelPeriod As String

        Dim obj As Object
        Try
            sMaxPeriod = clsExtended.retrieveMaxPeriod("")


            ' MAX always yields exactly one row. MaxMonth is NULL when nothing is saved, and the
            ' DBNull check below then leaves the selection unchanged. The query reads gCurrentYear
            ' rather than the year chosen on the form.
            obj = "SELECT MAX(CAST(FiscalMonth AS int)) As MaxMonth FROM Trx_GeneralValue WHERE CompanyID ='" & gCompanyID & "' AND FiscalYear ='" & gCurrentYear & "' AND Code ='BUSINESSLOSSESS'"


            dsMain = clsConnection.gf_ExecuteDataset(obj)
            sSelPeriod = inform.cmbPeriod.SelectedValue

            Dim dtinc As DataTable
            dtinc = dsMain.Tables(0)

            If dtinc.Rows.Count > 0 Then
                If IsDBNull(dtinc.Rows(0).Item("MaxMonth")) = False Then
                    sMaxMonth = dtinc.Rows(0).Item("MaxMonth")
                    ' The comparison is between strings. For example, with months up to 3 saved
                    ' and a maximum period of 12, period 4 is selected. Once 12 is saved, the
                    ' selection stays on 12.
                    If sMaxMonth <> sMaxPeriod Then
                        sSelPeriod = CInt(sMaxMonth) + 1
                        inform.cmbPeriod.SelectedValue = sSelPeriod
                    Else
                        inform.cmbPeriod.SelectedValue = sMaxMonth
                    End If
                End If
            End If
            dtinc = Nothing
            dsMain = Nothing
        Catch ex As Exception
            gclsError.gf_ErrorHandler(ex, True)
        End Try

    End Sub

    ''' <summary>
    ''' The declared return type is omitted, so the result is an Object. The row count passes
    ''' through the String sData, so callers receive text such as "0" or "1", and Nothing if an
    ''' exception occurs.
    ''' </summary>
    Public Function gf_CheckData(ByRef inForm As Trx_BusinessLosses, ByRef sYear As String, ByRef sPeriod As String)
        Dim sData, sSQL As String
        Dim dsMain As DataSet

        Try

            'check for saved data
            sSQL = "select * FROM Trx_GeneralValue WHERE CompanyID ='" & gCompanyID & "' AND FiscalYear ='" & sYear & "' AND CAST(FiscalMonth as int) = '" & sPeriod & "' AND Code ='BUSINESSLOSSESS'"
            dsMain = clsConnection.gf_ExecuteDataset(sSQL)
            sData = dsMain.Tables(0).Rows.Count

            gf_CheckData = sData

        Catch ex As Exception
            gclsError.gf_ErrorHandler(ex, True)
        End Try
    End Function


End Class
