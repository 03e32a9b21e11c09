' Runs the year-end step of a wizard form. gf_IntializeForm(inForm) fills the form from the last
' period of the current fiscal year and adds default tax bands. gf_Validate and CheckExistingYear
' mark bad input on the shared mdiMain.ErrorProvider. ProcessYearEnd then reads the form to
' optionally back up the company's rows to XML, insert the new year, quarter and monthly periods,
' run the summary procedure and switch gCurrentYear. The globals gCompanyID, gCurrentYear and
' gCompanyName tie the queries, file names and procedure calls to one company and year, and
' pclsWizard shows agent messages at each stage.
Imports DralaNorUtilities.clsConnection
Imports DralaNorControl

Public Class clsYearEnd
    Inherits clsData
    '***********************************************
    'Desc
    'Class used for YearEnd function
    '***********************************************

    Public pclsWizard As New DralaNorWizard.clsNewCompanyWizard

    ''' <summary>
    ''' These parameterless overrides have no body, so each returns its type's default: False, or
    ''' Nothing for the DataSet. The form work is done in the overloads that take a T_YearEnd.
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
    ''' Seeds the wizard so the new year starts the day after the current year's last period and
    ''' spans one year. The default XML export folder is placed under the application directory.
    ''' </summary>
    Public Overloads Function gf_IntializeForm(ByRef inForm As T_YearEnd) As Boolean
        Dim dsDataSet As DataSet
        Try
            inForm.txtLocation.Text = Application.StartupPath & "\Export"
            ' FiscalMonth is stored as text, so it is cast to int before MAX. As strings, "9"
            ' would beat "12" and the wrong period's end date would be picked. Single quotes are
            ' doubled so the globals stay inside their SQL literals.
            dsDataSet = gf_ExecuteDataset("SELECT EndDate " & _
                            "FROM M_Period " & _
                            "WHERE CompanyID='" & Replace(gCompanyID, "'", "''") & "' AND FiscalYear='" & Replace(gCurrentYear, "'", "''") & "' " & _
                             "AND FiscalMonth= " & _
                            "(SELECT max(cast(fiscalmonth as int))" & _
                            " FROM M_Period WHERE CompanyID='" & Replace(gCompanyID, "'", "''") & "' AND FiscalYear='" & Replace(gCurrentYear, "'", "''") & "')")
            ' If the current year has no periods, the year and date fields keep their designer
            ' values.
            If dsDataSet.Tables(0).Rows.Count > 0 Then
                ' Example: with a last end date of 31 March in year Y, the fiscal year is Y+1, the
                ' start is 1 April Y and the end is 31 March Y+1. A 29 February end date becomes
                ' 28 February, because adding a year clamps to the month's last day.
                inForm.txtFiscalYear.Text = DateAdd(DateInterval.Year, 1, dsDataSet.Tables(0).Rows(0)("EndDate")).Year
                inForm.dtpStartDate.Value = DateAdd(DateInterval.Day, 1, dsDataSet.Tables(0).Rows(0)("EndDate"))
                inForm.dtpEndDate.Value = DateAdd(DateInterval.Year, 1, dsDataSet.Tables(0).Rows(0)("EndDate"))
            End If
            mdiMain.ErrorProvider.Clear()

            ' If the key is missing, resourcesError.GetString returns "[?:welcome]" instead of
            ' throwing, so the greeting never aborts initialization.
            pclsWizard.gf_LoadMSAgent("Greet", clsError.resourcesError.GetString("welcome"), False)
            ' Both bands default to 27.00, which passes gf_Validate's rule that the lower rate
            ' must not exceed the upper rate. The three 70.00 fields also sit inside its 0 to 100
            ' range.
            inForm.txtFrmChargeableIncome.Text = 0
            inForm.txtToChargeableIncome.Text = "500000.00"
            inForm.txtFromTaxRate.Text = "27.00"
            inForm.txtAboveChargeableIncome.Text = "500000.00"
            inForm.txtAboveTaxRate.Text = "27.00"
            inForm.txtAverageTaxRate.Text = "27.00"
            inForm.txtITASI.Text = "70.00"
            inForm.txtRestrictRASI.Text = "70.00"
            inForm.txtIAA.Text = "70.00"

            mdiMain.ErrorProvider.Clear()
        Catch ex As Exception
            ' The handler shows the full exception text in a message box, and execution falls out
            ' of the method.
            gclsError.gf_ErrorHandler(ex, True)
        End Try
    End Function

    ''' <summary>
    ''' The backup runs first, so it holds the data as it stood before the new periods and the
    ''' summary. BackupDatabase catches its own exceptions, so a failure there shows a message and
    ''' processing continues. A failure in CreateSystemPeriod stops the year end before the summary
    ''' runs and the current year changes.
    ''' </summary>
    Public Function ProcessYearEnd(ByRef inForm As T_YearEnd) As Boolean
        Try
            Dim sSQLCmd As String
            ' The company and year parameters are NVarChar(20). The rates and incomes are Float,
            ' and the text-box strings assigned below are converted when the command executes.
            Dim paraCompanyID As New SqlClient.SqlParameter("@CompanyID", SqlDbType.NVarChar, 20)
            Dim paraFiscalYear As New SqlClient.SqlParameter("@FiscalYear", SqlDbType.NVarChar, 20)
            Dim paraNewFiscalYear As New SqlClient.SqlParameter("@NewFiscalYear", SqlDbType.NVarChar, 20)
            Dim paraFromC As New SqlClient.SqlParameter("@FromChargeableIncome", SqlDbType.Float)
            Dim paraToC As New SqlClient.SqlParameter("@ToChargeableIncome", SqlDbType.Float)
            Dim paraFromTaxR As New SqlClient.SqlParameter("@FromTaxRate", SqlDbType.Float)
            Dim paraAboveC As New SqlClient.SqlParameter("@AboveChargeableIncome", SqlDbType.Float)
            Dim paraAboveTaxR As New SqlClient.SqlParameter("@AboveTaxRate", SqlDbType.Float)
            Dim paraAverageTax As New SqlClient.SqlParameter("@AverageTaxRate", SqlDbType.Float)
            Dim paraRestrictRASI As New SqlClient.SqlParameter("@RA", SqlDbType.Float)
            Dim paraITASI As New SqlClient.SqlParameter("@ITA", SqlDbType.Float)
            Dim paraIAA As New SqlClient.SqlParameter("@IAA", SqlDbType.Float)

            pclsWizard.gf_LoadMSAgent("Processing", clsError.resourcesError.GetString("YearEndProcessStart"), False)
            ' The backup runs only when the user ticked the box. Its output folder comes from the
            ' text box filled during initialization.
            If inForm.chkBackup.Checked = True Then
                BackupDatabase(inForm.txtLocation.Text)
            End If

            ' This inserts the new year's rows before the summary procedure runs. It rethrows any
            ' error, so control jumps to the Catch and both the summary and the gCurrentYear
            ' switch are skipped.
            CreateSystemPeriod(inForm.txtFiscalYear, inForm.dtpStartDate, inForm.dtpEndDate, gCompanyID)

            ' The procedure receives the new year and the still-unchanged gCurrentYear, so it sees
            ' both the year being closed and the one being opened.
            paraNewFiscalYear.Value = inForm.txtFiscalYear.Text
            sSQLCmd = "Finproc_YearEnd_Summary"
            paraCompanyID.Value = gCompanyID
            paraFiscalYear.Value = gCurrentYear
            paraFromC.Value = inForm.txtFrmChargeableIncome.Text
            paraToC.Value = inForm.txtToChargeableIncome.Text
            paraFromTaxR.Value = inForm.txtFromTaxRate.Text
            paraAboveC.Value = inForm.txtAboveChargeableIncome.Text
            paraAboveTaxR.Value = inForm.txtAboveTaxRate.Text
            paraAverageTax.Value = inForm.txtAverageTaxRate.Text
            paraRestrictRASI.Value = inForm.txtRestrictRASI.Text
            paraITASI.Value = inForm.txtITASI.Text
            paraIAA.Value = inForm.txtIAA.Text

            ' This moves the bar to 50 in one burst before the long stored-procedure call and to
            ' Maximum after it. The bar's Maximum must be at least 50, or setting Value throws.
            For index As Integer = 0 To 50
                inForm.ProgressBar.Value = index
            Next
            gf_ExecuteStoredProcedure(CommandType.StoredProcedure, sSQLCmd, paraCompanyID, paraFiscalYear, paraNewFiscalYear, _
                                      paraFromC, paraToC, paraFromTaxR, paraAboveC, paraAboveTaxR, paraAverageTax, paraRestrictRASI, paraITASI, paraIAA)
            inForm.ProgressBar.Value = inForm.ProgressBar.Maximum
            ' The Yes option switches the session to the year just created. Otherwise the year
            ' picked in cmbFinYear becomes current.
            If inForm.rbtnYes.Checked = True Then
                gCurrentYear = inForm.txtFiscalYear.Text
            Else
                gCurrentYear = inForm.cmbFinYear.SelectedValue
            End If

            ' WizardInvisible also hides grpbFinish, so the finish panel must be shown after that
            ' call, not before.
            WizardInvisible(inForm)
            With inForm.grpbFinish
                .Visible = True
                .Dock = DockStyle.Fill
                .BackColor = Color.Transparent
            End With

            ' This is reached only when no step above threw.
            pclsWizard.gf_LoadMSAgent("Congratulate", clsError.resourcesError.GetString("ProcessSuccess"), False)
        Catch ex As Exception
            gclsError.gf_ErrorHandler(ex, True)
        End Try

    End Function

    ''' <summary>
    ''' Every check runs even after a failure, so all bad fields get marked together. Text is
    ''' compared to numbers through VB's implicit conversion to Double. Non-numeric or empty text
    ''' throws, and the Catch returns False without setting any error mark.
    ''' </summary>
    Public Overloads Function gf_Validate(ByRef inForm As T_YearEnd) As Boolean
        Try
            mdiMain.ErrorProvider.Clear()
            gf_Validate = True
            ' Example: "-1" or "101" marks the field with PercentErr, while "0" and "100" are
            ' accepted.
            If inForm.txtFromTaxRate.Text < 0 Or inForm.txtFromTaxRate.Text > 100 Then
                mdiMain.ErrorProvider.SetError(inForm.txtFromTaxRate, clsError.resourcesError.GetString("PercentErr"))
                gf_Validate = False
            End If
            If inForm.txtAverageTaxRate.Text < 0 Or inForm.txtAverageTaxRate.Text > 100 Then
                mdiMain.ErrorProvider.SetError(inForm.txtAverageTaxRate, clsError.resourcesError.GetString("PercentErr"))
                gf_Validate = False
            End If
            If inForm.txtAboveTaxRate.Text < 0 Or inForm.txtAboveTaxRate.Text > 100 Then
                mdiMain.ErrorProvider.SetError(inForm.txtAboveTaxRate, clsError.resourcesError.GetString("PercentErr"))
                gf_Validate = False
            End If
            If inForm.txtRestrictRASI.Text < 0 Or inForm.txtRestrictRASI.Text > 100 Then
                mdiMain.ErrorProvider.SetError(inForm.txtRestrictRASI, clsError.resourcesError.GetString("PercentErr"))
                gf_Validate = False
            End If
            If inForm.txtITASI.Text < 0 Or inForm.txtITASI.Text > 100 Then
                mdiMain.ErrorProvider.SetError(inForm.txtITASI, clsError.resourcesError.GetString("PercentErr"))
                gf_Validate = False
            End If
            If inForm.txtIAA.Text < 0 Or inForm.txtIAA.Text > 100 Then
                mdiMain.ErrorProvider.SetError(inForm.txtIAA, clsError.resourcesError.GetString("PercentErr"))
                gf_Validate = False
            End If

            ' Example: a lower-band rate of 30 against an upper rate of 27 fails. The
            ' InvalidTaxRate message replaces any PercentErr already set on txtFromTaxRate,
            ' because a control holds one error text.
            If CDbl(inForm.txtFromTaxRate.Text) > CDbl(inForm.txtAboveTaxRate.Text) Then
                mdiMain.ErrorProvider.SetError(inForm.txtFromTaxRate, clsError.resourcesError.GetString("InvalidTaxRate"))
                gf_Validate = False
            End If

        Catch ex As Exception
            gf_Validate = False
        End Try
    End Function

    ''' <summary>
    ''' Returns True, as an Object, only when the company has no M_Period row for the typed fiscal
    ''' year. Otherwise it marks txtFiscalYear with InvalidYear. It does not clear earlier marks, so
    ''' it can be combined with gf_Validate's results.
    ''' </summary>
    Public Function CheckExistingYear(ByRef inForm As T_YearEnd)
        Dim blnChk As Object = True
        Dim sSQL As String
        Dim dsDataSet As New DataSet
        sSQL = "SELECT FiscalYear FROM M_Period WHERE CompanyID='" & Replace(gCompanyID, "'", "''") & "' and FiscalYear='" & Replace(inForm.txtFiscalYear.Text, "'", "''") & "' "
        dsDataSet = gf_ExecuteDataset(sSQL)
        With dsDataSet.Tables(0)
            If .Rows.Count > 0 Then
                mdiMain.ErrorProvider.SetError(inForm.txtFiscalYear, clsError.resourcesError.GetString("InvalidYear"))
                blnChk = False
            End If
        End With
        Return blnChk
    End Function

    ''' <summary>
    ''' Copies every user table except the listed configuration and system tables, keeping only rows
    ''' whose CompanyID matches, into one DataSet. That DataSet is written as a single XML file with
    ''' its schema, so it can be read back with types intact. Errors are reported here and not
    ''' rethrown.
    ''' </summary>
    Private Sub BackupDatabase(ByRef sLocation As String)
        Try
            Dim dsDataSet As DataSet
            Dim dsData As DataSet
            Const sFOLDER_NAME_EXPORT As String = "\Export"

            Dim clsExport As New clsExport

            dsData = New DataSet

            ' Nothing is exported unless CheckFolderExists returns True for the chosen location,
            ' and in that case no message is shown.
            If clsExport.CheckFolderExists(sLocation) Then
                Dim dtTable As DataTable
                Dim ssql As String
                ' type 'U' restricts the SQL Server catalog query to user tables. Sorting by name
                ' fixes the order in which tables are added to dsData.
                ssql = "SELECT name FROM sys.all_objects WHERE  type ='U' order by name"
                dsDataSet = gf_ExecuteDataset(ssql)
                dtTable = dsDataSet.Tables(0)
                For index As Integer = 0 To dtTable.Rows.Count - 1

                    If dtTable.Rows(index)(0) <> "M_Menu" And dtTable.Rows(index)(0) <> "sysdiagrams" And dtTable.Rows(index)(0) <> "Temp_Rpt_QuanliyingSummary" And _
                    dtTable.Rows(index)(0) <> "M_Reports" And dtTable.Rows(index)(0) <> "Sys_Report_Main" And dtTable.Rows(index)(0) <> "Sys_Report_Detail" And dtTable.Rows(index)(0) <> "M_SystemSetting" _
                    And dtTable.Rows(index)(0) <> "M_SystemNetwork" And dtTable.Rows(index)(0) <> "M_User" And dtTable.Rows(index)(0) <> "M_UserGroup" And dtTable.Rows(index)(0) <> "M_UserGroup_Details" And dtTable.Rows(index)(0) <> "M_TableSequence" And dtTable.Rows(index)(0) <> "M_SystemParameter" And dtTable.Rows(index)(0) <> "M_SystemNetwork" Then

                        ' Each copied table must have a CompanyID column for this filter.
                        ' clsExport.ExecuteDataset receives the table name, which it can use to
                        ' name the table inside dsData.
                        ssql = "SELECT * FROM " & dtTable.Rows(index)(0) & " WHERE CompanyID='" & Replace(gCompanyID, "'", "''") & "'"
                        clsExport.ExecuteDataset(ssql, dtTable.Rows(index)(0), dsData)
                    End If
                Next

                ' Example: a location of D:\Backup writes
                ' D:\Backup\Export\<company>-<year>-<ddMMyyyyHHmm>.xml. The default location
                ' already ends in \Export, so no second folder is added. Two backups in the same
                ' minute produce the same name, and the later file replaces the earlier one.
                If sLocation = Application.StartupPath & sFOLDER_NAME_EXPORT Then
                    dsData.WriteXml(sLocation & "\" & gCompanyName & "-" & gCurrentYear & "-" & Date.Now.ToString("ddMMyyyyHHmm") & ".xml", XmlWriteMode.WriteSchema)
                Else
                    clsExport.CheckFolderExists(sLocation & sFOLDER_NAME_EXPORT)
                    dsData.WriteXml(sLocation & sFOLDER_NAME_EXPORT & "\" & gCompanyName & "-" & gCurrentYear & "-" & Date.Now.ToString("ddMMyyyyHHmm") & ".xml", XmlWriteMode.WriteSchema)
                End If

                dtTable = Nothing
            End If
        Catch ex As Exception
            ' Because the error is swallowed here, ProcessYearEnd goes on to create periods even
            ' when the backup failed.
            gclsError.gf_ErrorHandler(ex, True)
        End Try
    End Sub

    ''' <summary>
    ''' Writes one year row and one quarter row covering the whole range, then one period row per
    ''' month. Any error is rethrown to the caller.
    ''' </summary>
    Private Sub CreateSystemPeriod(ByRef Year As FMergeControl.FMerge_TextboxThm, ByRef StartDate As FMergeControl.FMerge_DatePickerThm, ByRef EndDate As FMergeControl.FMerge_DatePickerThm, ByVal sCompanyID As String)
        Try
            SaveFinancialYear(Year.Text, sCompanyID, StartDate.Value, EndDate.Value)

            Dim FromDate As Date = StartDate.Value
            Dim ToDate As Date = EndDate.Value


            ' The whole year is recorded as quarter 1, and every period below is also tagged
            ' quarter 1.
            SaveFinancialQuater(1, Year.Text, sCompanyID, FromDate, ToDate)
            Dim i As Integer = 0
            Dim m As Integer

            ' Example: a range from 1 April to 31 March of the next year gives m = 11 and takes
            ' the loop branch. That produces periods 1 through 12, from 1–30 April up to 1–31
            ' March.
            m = DateDiff(DateInterval.Month, FromDate, ToDate)
            If m = 0 Then
                ' When both dates fall in the same calendar month, only one period is written,
                ' numbered by that calendar month rather than 1.
                SaveFinancialPeriod(FromDate.Month, 1, Year.Text, sCompanyID, FromDate, ToDate)
            Else
                While True
                    i += 1
                    ' Each start date is offset from FromDate rather than chained from the
                    ' previous period. Each end date is the day before the next monthly boundary.
                    Dim TempStartDate As Date = DateAdd(DateInterval.Month, i - 1, FromDate)
                    Dim Period As Integer = i
                    Dim TempEndDate As Date = DateAdd(DateInterval.Month, 1, TempStartDate)
                    TempEndDate = DateAdd(DateInterval.Day, -1, TempEndDate)
                    ' The last period is clipped to ToDate, so a range ending mid-month produces a
                    ' short final period.
                    If TempEndDate > ToDate Then TempEndDate = ToDate
                    SaveFinancialPeriod(Period, 1, Year.Text, sCompanyID, TempStartDate, TempEndDate)

                    ' The loop stops once a period reaches ToDate. When ToDate comes before
                    ' FromDate, the first period is clipped and the loop exits after one row.
                    If TempEndDate >= ToDate Then Exit While
                End While
            End If
        Catch ex As Exception
            ' A bare Throw keeps the original stack trace. It lets ProcessYearEnd's handler stop
            ' the run before the summary executes.
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Inserts the year row through Finproc_M_YearInsert using the dates chosen in the wizard.
    ''' </summary>
    Private Sub SaveFinancialYear(ByVal FiscalYear As String, ByVal CoId As String, ByVal StartDate As Date, ByVal EndDate As Date)
        Dim paraFiscalYear As New SqlClient.SqlParameter("@FiscalYear", SqlDbType.NVarChar, 20)
        Dim paraCompanyID As New SqlClient.SqlParameter("@CompanyID", SqlDbType.NVarChar, 20)
        Dim paraStartDate As New SqlClient.SqlParameter("@StartDate", SqlDbType.DateTime, 20)
        Dim paraEndDate As New SqlClient.SqlParameter("@EndDate", SqlDbType.DateTime, 20)

        Dim ssql As String = "Finproc_M_YearInsert"
        paraFiscalYear.Value = FiscalYear
        paraCompanyID.Value = CoId
        paraStartDate.Value = StartDate
        paraEndDate.Value = EndDate

        gf_ExecuteStoredProcedure(CommandType.StoredProcedure, ssql, paraCompanyID, paraFiscalYear, paraStartDate, paraEndDate)
    End Sub

    ''' <summary>
    ''' The quarter arrives as a String, so the Integer 1 passed by CreateSystemPeriod becomes "1".
    ''' </summary>
    Private Sub SaveFinancialQuater(ByVal Quater As String, ByVal FiscalYear As String, ByVal CoId As String, ByVal StartDate As Date, ByVal EndDate As Date)
        Dim paraFiscalYear As New SqlClient.SqlParameter("@FiscalYear", SqlDbType.NVarChar, 20)
        Dim paraCompanyID As New SqlClient.SqlParameter("@CompanyID", SqlDbType.NVarChar, 20)
        Dim paraStartDate As New SqlClient.SqlParameter("@StartDate", SqlDbType.DateTime, 20)
        Dim paraEndDate As New SqlClient.SqlParameter("@EndDate", SqlDbType.DateTime, 20)
        Dim paraQuater As New SqlClient.SqlParameter("@Quater", SqlDbType.NVarChar, 20)
        Dim ssql As String = "Finproc_M_QuaterInsert"
        paraFiscalYear.Value = FiscalYear
        paraCompanyID.Value = CoId
        paraStartDate.Value = StartDate
        paraEndDate.Value = EndDate
        paraQuater.Value = Quater

        gf_ExecuteStoredProcedure(CommandType.StoredProcedure, ssql, paraCompanyID, paraFiscalYear, paraStartDate, paraEndDate, paraQuater)
    End Sub

    Private Sub SaveFinancialPeriod(ByVal Month As String, ByVal Quater As String, ByVal FiscalYear As String, ByVal CoId As String, ByVal StartDate As Date, ByVal EndDate As Date)
        Dim paraFiscalYear As New SqlClient.SqlParameter("@FiscalYear", SqlDbType.NVarChar, 20)
        Dim paraCompanyID As New SqlClient.SqlParameter("@CompanyID", SqlDbType.NVarChar, 20)
        Dim paraStartDate As New SqlClient.SqlParameter("@StartDate", SqlDbType.DateTime, 20)
        Dim paraEndDate As New SqlClient.SqlParameter("@EndDate", SqlDbType.DateTime, 20)
        Dim paraQuater As New SqlClient.SqlParameter("@Quater", SqlDbType.NVarChar, 20)
        ' FiscalMonth is NVarChar(2), so period numbers are stored as text. This is why
        ' gf_IntializeForm casts fiscalmonth to int before taking MAX.
        Dim paramonth As New SqlClient.SqlParameter("@FiscalMonth", SqlDbType.NVarChar, 2)

        Dim ssql As String = "Finproc_M_PeriodInsert"
        paraFiscalYear.Value = FiscalYear
        paraCompanyID.Value = CoId
        paraStartDate.Value = StartDate
        paraEndDate.Value = EndDate
        paraQuater.Value = Quater
        paramonth.Value = Month


        gf_ExecuteStoredProcedure(CommandType.StoredProcedure, ssql, paraCompanyID, paraFiscalYear, paraStartDate, paraEndDate, paraQuater, paramonth)
    End Sub


    ''' <summary>
    ''' T_YearEnd is a reference type, so hiding the panels here changes the caller's form even
    ''' though it is passed ByVal.
    ''' </summary>
    Private Sub WizardInvisible(ByVal inform As T_YearEnd)
        inform.grpbWelcome.Visible = False
        inform.grpbYesDefPeriod.Visible = False
        inform.grpbProgress.Visible = False
        inform.grpbFinish.Visible = False
        inform.grpbPeriodSel.Visible = False
        inform.grpbNoDefPeriod.Visible = False
    End Sub
End Class
