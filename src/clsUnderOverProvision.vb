Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System.Data.SqlClient
Imports Microsoft.VisualBasic.ApplicationServices

''' <summary>
''' Loads, displays, saves and deletes under/over provision amounts for the Trx_UnderOverProvision
''' form, stored as Trx_GeneralValue rows with Code UNDEROVER and keyed by company, fiscal year and
''' fiscal month. gf_IntializeForm fills the grid with the current year's entries and binds the
''' period and year combo boxes. The other overloads read cmbPeriod and cmbYear SelectedValue as the
''' row key, so initialisation has to run before them. gf_RetrieveRecord and gf_CheckRow look up one
''' year/period row, gf_SaveRecord chooses the update or insert procedure depending on whether that
''' row exists, and gf_DeleteRecord removes it. The company always comes from gCompanyID, and
''' exceptions are passed to gclsError.gf_ErrorHandler rather than rethrown.
''' </summary>
Public Class clsUnderOverProvision
    Inherits clsData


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

    Public Overloads Function gf_IntializeForm(ByRef inForm As Trx_UnderOverProvision) As Boolean
        Dim dsTemp As DataSet
        Dim iYears As Integer
        Dim sYears As String

        Try

            ' The grid shows only gCurrentYear, whatever year is later picked in cmbYear, and
            ' skips period 99. Sorting on CAST(FiscalMonth as int) puts period 10 after 9 instead
            ' of after 1.
            dsTemp = clsConnection.gf_ExecuteDataset("Select FiscalYear, FiscalMonth, Description, Amount From Trx_GeneralValue Where CompanyID = '" & gCompanyID & "' AND Code ='UNDEROVER'" & " AND CAST(FiscalMonth as int)<> '99' AND Trx_GeneralValue.FiscalYear = '" & gCurrentYear & "'" & _
                                                     "ORDER BY cast(FiscalMonth as int)")
            inForm.dgProfitLoss.DataSource = dsTemp.Tables(0)
            inForm.dgProfitLoss.Refresh()
            ' These lookups by column name rely on the grid having generated columns from the
            ' table bound on the line above, so they must stay after that binding.
            inForm.dgProfitLoss.Columns("FiscalYear").Visible = False
            inForm.dgProfitLoss.Columns("FiscalMonth").Visible = False
            inForm.dgProfitLoss.Columns("FiscalYear").HeaderText = "Year"
            inForm.dgProfitLoss.Columns("FiscalMonth").HeaderText = "Period"

            gclsLogin.gf_Login(inForm, "Trx_UnderOverProvision", gGroupId)
            dsTemp.Dispose()

            ' This fills the period list from M_Period for the current year in numeric order. The
            ' FiscalMonth values in it become @FiscalMonth for save and delete.
            dsTemp = clsConnection.gf_ExecuteDataset("Select FiscalMonth From M_Period Where CompanyID ='" & gCompanyID & "' AND FiscalYear ='" & gCurrentYear & "'Order by CAST(FiscalMonth AS int)")
            With inForm.cmbPeriod
                .DropDownStyle = ComboBoxStyle.DropDownList
                .DataSource = dsTemp.Tables(0)
                ' The result has a single column, so the displayed text and SelectedValue are the
                ' same FiscalMonth string.
                .DisplayMember = dsTemp.Tables(0).Columns(0).ToString
                .ValueMember = dsTemp.Tables(0).Columns(0).ToString
            End With
            dsTemp.Dispose()

            dsTemp = clsConnection.gf_ExecuteDataset("Select FiscalYear From M_Year Where CompanyID ='" & gCompanyID & "'")
            With inForm.cmbYear
                .DropDownStyle = ComboBoxStyle.DropDownList
                .DataSource = dsTemp.Tables(0)
                .DisplayMember = dsTemp.Tables(0).Columns(0).ToString
                .ValueMember = dsTemp.Tables(0).Columns(0).ToString
                ' The year combo starts on gCurrentYear, which lines it up with the year shown in
                ' the grid.
                .SelectedValue = gCurrentYear
            End With

        Catch ex As Exception
            gclsError.gf_ErrorHandler(ex, True)
        End Try

    End Function

    ''' <summary>
    ''' This deletes the UNDEROVER row for whatever year and period are selected at call time,
    ''' through Finproc_Trx_GeneralValueDelete. The caller must set the combos before calling.
    ''' </summary>
    Public Overloads Function gf_DeleteRecord(ByRef inform As Trx_UnderOverProvision)
        Dim paramCompanyID As SqlParameter
        Dim paramFiscalYear As SqlParameter
        Dim paramFiscalMonth As SqlParameter
        Dim paramCode As SqlParameter
        Dim sProcName As String

        Try

            'Initialise the parameters
            paramCompanyID = New SqlParameter("@CompanyID", SqlDbType.NVarChar, 20)
            paramFiscalYear = New SqlParameter("@FiscalYear", SqlDbType.NVarChar, 20)
            paramFiscalMonth = New SqlParameter("@FiscalMonth", SqlDbType.NVarChar, 20)
            paramCode = New SqlParameter("@Code", SqlDbType.NVarChar, 20)
            sProcName = "Finproc_Trx_GeneralValueDelete"

            'Assign the value to the parameters
            paramCompanyID.Value = gCompanyID
            paramFiscalYear.Value = inform.cmbYear.SelectedValue
            paramFiscalMonth.Value = inform.cmbPeriod.SelectedValue
            paramCode.Value = "UNDEROVER"

            'Execute the delete
            clsConnection.gf_ExecuteStoredProcedure(CommandType.StoredProcedure, sProcName, _
                                                                New SqlParameter() {paramCompanyID, paramFiscalYear, paramFiscalMonth, paramCode})


        Catch ex As Exception
            gclsError.gf_ErrorHandler(ex, True)

        End Try
    End Function

    ''' <summary>
    ''' The year comes from the sYear argument, not from cmbYear, while the period comes from
    ''' cmbPeriod. A caller passing a different year than the one on screen writes to that year.
    ''' </summary>
    Public Overloads Function gf_SaveRecord(ByRef inForm As Trx_UnderOverProvision, ByRef sYear As String) As Boolean
        ' Purpose  : This Function saves the data into Trx_GeneralValue table
        ' Inputs   : inForm, sYear
        ' Calls    : clsExtended.IsDBNumberNull
        ' ------------------------------------------------------

        Dim paramCompanyID As SqlParameter
        Dim paramFiscalMonth As SqlParameter
        Dim paramFiscalYear As SqlParameter
        Dim paramDescription As SqlParameter
        Dim paramCode As SqlParameter
        Dim paramAmount As SqlParameter
        Dim sProcName As String
        Dim dsCheck As DataSet


        Try

            paramCompanyID = New SqlParameter("@CompanyID", SqlDbType.NVarChar, 20)
            paramFiscalYear = New SqlParameter("@FiscalYear", SqlDbType.NVarChar, 20)
            paramFiscalMonth = New SqlParameter("@FiscalMonth", SqlDbType.NVarChar, 20)
            paramCode = New SqlParameter("@Code", SqlDbType.NVarChar, 20)
            paramDescription = New SqlParameter("@Description", SqlDbType.NVarChar, 100)
            paramAmount = New SqlParameter("@Amount", SqlDbType.NVarChar, 20)

            ' This existence check compares periods as integers. A selected period "3" therefore
            ' matches a stored "03", so the update path is taken and no second row is inserted.
            dsCheck = clsConnection.gf_ExecuteDataset("Select Amount From Trx_GeneralValue" & _
            " Where CompanyID ='" & gCompanyID & "'" & " AND FiscalYear = '" & sYear & "'" & _
            " AND CAST(FiscalMonth as int)= '" & inForm.cmbPeriod.SelectedValue & "' AND Code = 'UNDEROVER'")

            ' Both branches set the same year; only the stored procedure name differs between
            ' update and insert.
            If dsCheck.Tables(0).Rows.Count > 0 Then
                sProcName = "Finproc_Trx_GeneralValueUpdate"
                paramFiscalYear.Value = sYear
            Else
                sProcName = "Finproc_Trx_GeneralValueInsert"
                paramFiscalYear.Value = sYear
            End If

            'Assign the value to the parameters
            paramCompanyID.Value = gCompanyID
            paramFiscalMonth.Value = inForm.cmbPeriod.SelectedValue
            paramCode.Value = "UNDEROVER"
            paramDescription.Value = inForm.txtDescription.Text
            ' The amount text goes through clsExtended.IsDBNumberNull before it is sent as an
            ' NVarChar parameter of length 20.
            paramAmount.Value = clsExtended.IsDBNumberNull(inForm.txtPLBeforeTax.Text)

            'Execute the insert
            clsConnection.gf_ExecuteStoredProcedure(CommandType.StoredProcedure, sProcName, _
                                                                New SqlParameter() {paramCompanyID, paramFiscalYear, paramFiscalMonth, paramCode, paramDescription, paramAmount, Nothing})

        Catch ex As Exception
            gclsError.gf_ErrorHandler(ex, True)
        End Try

    End Function

    ''' <summary>
    ''' This fills the description and amount boxes for one year and period, using the same integer
    ''' period matching as gf_SaveRecord. When no row exists the form is reset rather than left
    ''' showing the previous period.
    ''' </summary>
    Public Overloads Function gf_RetrieveRecord(ByRef inForm As Trx_UnderOverProvision, ByRef sYear As String, ByRef sPeriod As String, Optional ByRef sRetType As String = "") As Boolean
        Dim dsResult As DataSet
        Dim sSQL As String
        Dim datatable1 As DataTable

        Try
            sSQL = "select * FROM Trx_GeneralValue WHERE " & _
                            "FiscalYear ='" & sYear & "'" & _
                            " AND CAST(FiscalMonth as int)= '" & sPeriod & "' AND Code ='UNDEROVER' AND CompanyID='" & gCompanyID & "'"

            dsResult = clsConnection.gf_ExecuteDataset(sSQL)
            datatable1 = dsResult.Tables(0)

            With datatable1
                If .Rows.Count > 0 Then
                    ' Only the first matching row is used if several rows share the key.
                    inForm.txtDescription.Text = .Rows(0).Item("Description")
                    inForm.txtPLBeforeTax.Text = .Rows(0).Item("Amount")

                Else
                    inForm.txtDescription.Text = ""
                    ' Under Option Strict Off the integer 0 is converted implicitly, so the box
                    ' shows "0".
                    inForm.txtPLBeforeTax.Text = 0

                End If

            End With
            datatable1 = Nothing
        Catch ex As Exception
            gclsError.gf_ErrorHandler(ex, True)
        End Try

    End Function

    ''' <summary>
    ''' Every call returns True, because no field on the form is inspected.
    ''' </summary>
    Public Overloads Function gf_Validate(ByRef inForm As Trx_UnderOverProvision) As Boolean
        '*************************************************************
        'Purpose :This Function validates the data input by the user
        'Inputs  :Inform
        'Returns :True if data is validated else false
        '*************************************************************

        Try

            Return True
        Catch ex As Exception
            gclsError.gf_ErrorHandler(ex, False)
            Exit Function
        End Try
    End Function

    ''' <summary>
    ''' This returns the number of UNDEROVER rows for the given year and period as an untyped value,
    ''' so a caller can treat 0 as "no saved entry". Its query matches gf_RetrieveRecord exactly.
    ''' </summary>
    Public Function gf_CheckRow(ByRef inForm As Trx_UnderOverProvision, ByRef sYear As String, ByRef sPeriod As String)
        Dim dsReturn As DataSet
        Dim sSQL As String

        Try

            sSQL = "select * FROM Trx_GeneralValue WHERE " & _
                            "FiscalYear ='" & sYear & "'" & _
                            " AND CAST(FiscalMonth as int)= '" & sPeriod & "' AND Code ='UNDEROVER' AND CompanyID='" & gCompanyID & "'"

            dsReturn = clsConnection.gf_ExecuteDataset(sSQL)

            ' For example, a single saved entry for period "3" in year "2" gives 1 here, whether
            ' the row stores FiscalMonth as "3" or "03".
            Return dsReturn.Tables(0).Rows.Count

        Catch ex As Exception
            gclsError.gf_ErrorHandler(ex, True)

        End Try

    End Function

End Class
