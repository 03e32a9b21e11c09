#Region "Header"
' Programme            : Fin_Finproc_M_Period
' Purpose              : Financial Year
#End Region

#Region "Namespace"
Imports System.Data.SqlClient
Imports System.Data
#End Region

''' <summary>
''' Maintains one company's fiscal years and their period and quarter rows behind an M_Period form.
''' The initialise overload lists every year for the global gCompanyID in dgFiscalYear and empties
''' dgMonth. The retrieve overload loads one year into the header controls and its periods into
''' dgMonth. The validate overload checks that form before the save overload writes the year row
''' and, when dgMonth has rows, replaces all of that year's quarter and period rows. The delete
''' overload removes periods, then quarters, then the year; every statement is scoped by gCompanyID
''' and errors go to gclsError.gf_ErrorHandler instead of being thrown.
''' </summary>
Public Class clsPeriod
    Inherits clsData

#Region "Overrides"

    ''' <summary>
    ''' The base-class overrides have empty bodies, so a call through clsData gets False or Nothing;
    ''' the working code is in the Overloads that take the form.
    ''' </summary>
    Public Overrides Function gf_DeleteRecord() As Boolean
    End Function

    Public Overrides Function gf_IntializeForm() As Boolean
    End Function

    Public Overrides Function gf_RetrieveRecord() As DataSet
    End Function

    Public Overrides Function gf_SaveRecord() As Boolean
    End Function

    Public Overrides Function gf_Validate() As Boolean
    End Function

#End Region

#Region "Customised Function"

#Region "gf_IntializeForm"

    'Programme Name: gf_IntializeForm
    'Purpose       : to intialize from form, retrieval and databinding
    'Created on    : 15/10/2005

    Public Overloads Function gf_IntializeForm(ByRef inForm As M_Period) As Boolean
        Dim sSql As String
        Dim dsFY As DataSet

        Try


            ' Single quotes in the company ID are doubled so the value stays inside the SQL string
            ' literal.
            sSql = "Select * From M_Year Where CompanyID = '" & Replace(gCompanyID, "'", "''") & "'"
            dsFY = clsConnection.gf_ExecuteDataset(sSql)
            inForm.dgFiscalYear.DataSource = dsFY.Tables(0)
            inForm.dgFiscalYear.Refresh()
            ' Columns are found by name, so M_Year must return FiscalYear, StartDate, EndDate and
            ' CompanyID; a missing one throws, and the catch skips the rest of the setup.
            inForm.dgFiscalYear.Columns.Item("FiscalYear").HeaderText = "Year"
            inForm.dgFiscalYear.Columns.Item("StartDate").HeaderText = "Start Date"
            inForm.dgFiscalYear.Columns.Item("EndDate").HeaderText = "End Date"
            inForm.dgFiscalYear.Columns.Item("CompanyID").Visible = False

            gclsLogin.gf_Login(inForm, "M_Period", gGroupId)
            dsFY.Dispose()

            ' With dgMonth empty, a following save writes only the year row, because the save
            ' overload skips all period work when RowCount is 0.
            If inForm.dgMonth.Columns.Count > 0 Then inForm.dgMonth.Columns.Clear()
            If inForm.dgMonth.Rows.Count > 0 Then inForm.dgMonth.Rows.Clear()

            ' The year box is opened for entering a new year; the retrieve overload disables it
            ' again once an existing year is loaded.
            inForm.txtFiscalYear.Enabled = True
            inForm.NewToolStripButton.Enabled = False
        Catch ex As Exception
            gclsError.gf_ErrorHandler(ex, True)
        End Try
    End Function

#End Region

#Region "gf_DeleteRecord"

    'Programme Name: gf_DeleteRecord
    'Purpose       : delete record not in used
    'Created on    : 15/10/2005

    Public Overloads Function gf_DeleteRecord(ByRef sFiscalYear As String)
        ' For deleting the current grid
        Try

            ' The same two parameter objects are passed to all three procedures.
            Dim prmFinYear As New SqlParameter("@FiscalYear", SqlDbType.NVarChar, 20)
            Dim prmCompany As New SqlParameter("@CompanyID", SqlDbType.NVarChar, 20)
            prmFinYear.Value = sFiscalYear
            prmCompany.Value = gCompanyID

            Dim sSqlStoredProcedure As String = "Finproc_M_PeriodDelete"
            ' Period rows go first, then quarter rows, and the year row last.
            clsConnection.gf_ExecuteStoredProcedure(CommandType.StoredProcedure, sSqlStoredProcedure, prmFinYear, prmCompany)

            sSqlStoredProcedure = "Finproc_M_QuaterDelete"
            clsConnection.gf_ExecuteStoredProcedure(CommandType.StoredProcedure, sSqlStoredProcedure, prmFinYear, prmCompany)

            sSqlStoredProcedure = "Finproc_M_YearDelete"
            clsConnection.gf_ExecuteStoredProcedure(CommandType.StoredProcedure, sSqlStoredProcedure, prmCompany, prmFinYear)

        Catch ex As Exception
            gclsError.gf_ErrorHandler(ex, True)
        End Try
    End Function
#End Region

#Region "gf_SaveRecord"

    'Programme Name: gf_SaveRecord
    'Purpose       : to save record stored procedure
    'Created on    : 15/10/2005

    Public Overloads Function gf_SaveRecord(ByRef inForm As M_Period, ByRef sFiscalYear As String) As Boolean
        Dim ssql As String
        Dim i As Integer

        Dim dsFY As DataSet
        Dim prmFinYear As SqlParameter
        Dim prmCompany As SqlParameter
        Dim prmStartDate As SqlParameter
        Dim prmEndDate As SqlParameter
        Dim prmQuater As SqlParameter
        Dim prmPeriod As SqlParameter
        Dim sStoredProcedure As String

        Try
            ' Create a new parameter
            prmFinYear = New SqlParameter("@FiscalYear", SqlDbType.NVarChar, 20)
            prmCompany = New SqlParameter("@CompanyID", SqlDbType.NVarChar, 20)
            prmStartDate = New SqlParameter("@StartDate", SqlDbType.DateTime, 20)
            prmEndDate = New SqlParameter("@EndDate", SqlDbType.DateTime, 20)
            prmQuater = New SqlParameter("@Quater", SqlDbType.NVarChar, 20)
            prmPeriod = New SqlParameter("@FiscalMonth", SqlDbType.NVarChar, 2)

            ' The lookup decides between update and insert: if year "2024" already has an M_Year
            ' row for this company, Finproc_M_YearUpdate runs, otherwise Finproc_M_YearInsert.
            ssql = "Select * From M_Year Where CompanyID ='" & Replace(gCompanyID, "'", "''") & "' AND FiscalYear ='" & Replace(sFiscalYear, "'", "''") & "'"
            dsFY = clsConnection.gf_ExecuteDataset(ssql)

            If dsFY.Tables(0).Rows.Count > 0 Then
                sStoredProcedure = "Finproc_M_YearUpdate"
            Else
                sStoredProcedure = "Finproc_M_YearInsert"
            End If

            prmFinYear.Value = (sFiscalYear)
            prmCompany.Value = (gCompanyID)
            prmStartDate.Value = inForm.dtStartDate.Value
            prmEndDate.Value = inForm.dtEndDate.Value

            clsConnection.gf_ExecuteStoredProcedure(CommandType.StoredProcedure, sStoredProcedure, prmCompany, prmFinYear, prmStartDate, prmEndDate, Nothing)

            ' With an empty grid only the year row is written, and the stored quarter and period
            ' rows stay as they were.
            If inForm.dgMonth.RowCount > 0 Then

                ' All existing period and quarter rows for the year are deleted before the grid is
                ' written back, so rows removed in the grid also disappear from the database.
                sStoredProcedure = "Finproc_M_PeriodDelete"
                prmFinYear.Value = (sFiscalYear)
                prmCompany.Value = (gCompanyID)
                clsConnection.gf_ExecuteStoredProcedure(CommandType.StoredProcedure, sStoredProcedure, prmFinYear, prmCompany)

                sStoredProcedure = "Finproc_M_QuaterDelete"
                prmFinYear.Value = (sFiscalYear)
                prmCompany.Value = (gCompanyID)
                clsConnection.gf_ExecuteStoredProcedure(CommandType.StoredProcedure, sStoredProcedure, prmFinYear, prmCompany)

                ' A single quarter numbered 1 is inserted, spanning the year's start and end
                ' dates, whatever Quater values the period rows carry.
                sStoredProcedure = "Finproc_M_QuaterInsert"
                prmQuater.Value = 1
                prmStartDate.Value = inForm.dtStartDate.Value
                prmEndDate.Value = inForm.dtEndDate.Value
                clsConnection.gf_ExecuteStoredProcedure(CommandType.StoredProcedure, sStoredProcedure, prmFinYear, prmCompany, prmQuater, prmStartDate, prmEndDate)

                With inForm.dgMonth
                    sStoredProcedure = "Finproc_M_PeriodInsert"


                    ' Cells are read by position: 2 is the period, 3 the start, 4 the end and 5
                    ' the quarter, matching the column order of the retrieve overload's select;
                    ' reordering that select would shift these values. Each grid row becomes one
                    ' period row under the year and company values set above.
                    For i = 0 To .RowCount - 1
                        prmPeriod.Value = .Rows(i).Cells(2).Value
                        prmStartDate.Value = .Rows(i).Cells(3).Value
                        prmEndDate.Value = .Rows(i).Cells(4).Value
                        prmQuater.Value = .Rows(i).Cells(5).Value
                        clsConnection.gf_ExecuteStoredProcedure(CommandType.StoredProcedure, sStoredProcedure, prmFinYear, prmCompany, prmQuater, prmStartDate, prmEndDate, prmPeriod)

                    Next
                End With
            End If

        Catch ex As Exception
            gclsError.gf_ErrorHandler(ex, True)
        End Try
    End Function

#End Region

#Region "gf_RetrieveRecord"
    'Programme Name: gf_RetrieveRecord
    'Purpose       : to intialize from form, retrieval and databinding
    'Created on    : 15/10/2005

    Public Overloads Function gf_RetrieveRecord(ByRef inForm As M_Period, ByRef sFiscalYear As String) As Boolean
        Dim ds As DataSet
        Dim sSql As String
        Dim dr As DataRow

        Try

            ' This first query fills only the header controls; the period grid is loaded by the
            ' second query below.
            sSql = "SELECT * FROM M_Year WHERE FiscalYear= '" & Replace(sFiscalYear, "'", "''") & "' AND CompanyID = '" & Replace(gCompanyID, "'", "''") & "'"

            ds = clsConnection.gf_ExecuteDataset(sSql)

            ' When no year row exists, the header controls keep their previous values and the year
            ' box stays enabled, but the grid is still rebound, to an empty result.
            If ds.Tables(0).Rows.Count > 0 Then
                dr = ds.Tables(0).Rows(0)
                inForm.txtFiscalYear.Text = CStr(dr("FiscalYear"))
                inForm.dtStartDate.Value = CDate(dr("StartDate"))
                inForm.dtEndDate.Value = CDate(dr("EndDate"))

                ' Disabling the year box keeps the later save tied to the year that was loaded.
                inForm.txtFiscalYear.Enabled = False

                dr = Nothing

            End If

            ds.Dispose()

            ' CAST(FiscalMonth AS int) sorts periods numerically, so "10" follows "9" rather than
            ' "1"; the validate overload relies on the first and last grid rows being the earliest
            ' and latest periods.
            sSql = "Select FiscalYear, CompanyID, FiscalMonth, StartDate, EndDate, Quater From M_Period Where CompanyID = '" & Replace(gCompanyID, "'", "''") & "' AND FiscalYear= '" & Replace(sFiscalYear, "'", "''") & "' Order by CAST(FiscalMonth AS int)"
            ds = clsConnection.gf_ExecuteDataset(sSql)
            inForm.dgMonth.DataSource = ds.Tables(0)
            inForm.dgMonth.Refresh()
            inForm.dgMonth.Columns.Item("FiscalMonth").HeaderText = "Period"
            inForm.dgMonth.Columns.Item("StartDate").HeaderText = "Start Date"
            inForm.dgMonth.Columns.Item("EndDate").HeaderText = "End Date"
            ' Hidden columns keep their positions, so the save overload's cell indexes 2 to 5
            ' still line up.
            inForm.dgMonth.Columns.Item("CompanyID").Visible = False
            inForm.dgMonth.Columns.Item("FiscalYear").Visible = False
            inForm.dgMonth.Columns.Item("Quater").Visible = False

        Catch ex As Exception
            gclsError.gf_ErrorHandler(ex, True)
        End Try
    End Function

#End Region

#Region "gf_Validate"

    'Programme Name: gf_Validate
    'Purpose       : to validate user input
    'Created on    : 10/11/2005

    Public Overloads Function gf_Validate(ByRef inForm As M_Period) As Boolean
        Dim dtEndDate As Date

        Try
            ' Earlier error marks are cleared so that only the failure found on this pass is
            ' shown.
            FinDefTax.mdiMain.ErrorProvider.Clear()
            ' The result starts as True, and each check exits at its first failure, so at most one
            ' error mark is set.
            gf_Validate = True


            If inForm.txtFiscalYear.Text = "" Then
                mdiMain.ErrorProvider.SetError(inForm.txtFiscalYear, clsError.resourcesError.GetString("BlankFinancialYear"))
                gf_Validate = False
                Exit Function
            End If


            ' Equal dates also fail, so the year must cover at least the start date plus a later
            ' end date.
            If inForm.dtStartDate.Value >= inForm.dtEndDate.Value Then
                mdiMain.ErrorProvider.SetError(inForm.dtEndDate, clsError.resourcesError.GetString("InvalidEndDate"))
                ' The end date is reset to the day before the start plus three months: a start of
                ' 1 April gives 31 March, then 30 June, since the month step clamps to the month's
                ' last day. Validation still returns False.
                dtEndDate = DateAdd("d", -1, inForm.dtStartDate.Value)
                inForm.dtEndDate.Value = DateAdd("m", 3, dtEndDate)

                gf_Validate = False
                Exit Function
            End If


            ' The first period must start on the year's start date; with an empty grid, Rows(0)
            ' throws, and the catch below turns that into False.
            If CDate(inForm.dgMonth.Rows(0).Cells(3).Value) <> inForm.dtStartDate.Value Then
                mdiMain.ErrorProvider.SetError(inForm.btnNewQuater, clsError.resourcesError.GetString("InvalidPeriod"))
                gf_Validate = False
                Exit Function
            End If

            ' The last period must end on the year's end date; gaps or overlaps between the middle
            ' rows are not checked.
            If CDate(inForm.dgMonth.Rows(inForm.dgMonth.Rows.Count - 1).Cells(4).Value) <> inForm.dtEndDate.Value Then
                mdiMain.ErrorProvider.SetError(inForm.btnNewQuater, clsError.resourcesError.GetString("InvalidPeriod"))
                gf_Validate = False
                Exit Function
            End If

        Catch ex As Exception
            ' Any exception, including an empty grid, makes validation fail instead of letting the
            ' save go ahead.
            gclsError.gf_ErrorHandler(ex, False)
            gf_Validate = False
        End Try

    End Function

#End Region

#End Region


End Class
