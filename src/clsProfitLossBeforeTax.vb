Imports System.Data.SqlClient
Imports System.Windows.Forms
Imports VB = Microsoft.VisualBasic
Imports FinanceMergerWizard.FinanceMergerWizardExt
''' <summary>
''' Works on Trx_GeneralValue rows whose Code is PLBEFORETAX, keyed by company, fiscal year and
''' period; the overloads that take a Trx_ProfitLossBeforeTax form read their keys and amount from
''' that form's controls and write results back into them.
''' </summary>
Public Class clsProfitLossBeforeTax : Inherits clsData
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
    ''' Fills the form in three steps: the grid gets the current year's saved amounts, then the year
    ''' list, then the period list; an exception passes to the shared error handler and leaves the
    ''' controls as far as they had been set.
    ''' </summary>
    Public Overloads Function gf_IntializeForm(ByRef inForm As Trx_ProfitLossBeforeTax) As Boolean
        Dim rsTmp As DataSet
        Try
            ' Period 99 is left out, and both the filter and the sort cast FiscalMonth to int, so
            ' period 10 follows 9 instead of 1.
            rsTmp = clsConnection.gf_ExecuteDataset("Select FiscalYear, FiscalMonth, Amount From Trx_GeneralValue Where CompanyID = '" & _
                                                            gCompanyID & "' AND Code ='" & "PLBEFORETAX" & "' AND CAST(FiscalMonth as int)<> '99' AND Trx_GeneralValue.FiscalYear = '" & _
                                                            gCurrentYear & "' ORDER BY cast(FiscalMonth as int)")
            inForm.dgProfitLoss.DataSource = rsTmp.Tables(0)
            inForm.dgProfitLoss.Refresh()

            ' These column lookups use the names from the SELECT above, so renaming a selected
            ' column breaks them at run time.
            inForm.dgProfitLoss.Columns("FiscalYear").Visible = False
            inForm.dgProfitLoss.Columns("FiscalMonth").HeaderText = "Period"
            inForm.dgProfitLoss.Columns("Amount").HeaderText = "Profit / (Loss) Before Taxation"
            gclsLogin.gf_Login(inForm, "Trx_ProfitLossBeforeTax", gGroupId)

            ' rsTmp is reused for each of the queries below, so each dataset is disposed once its
            ' table has been bound.
            rsTmp.Dispose()

            '======== Year Combobox ==========================================================
            rsTmp = clsConnection.gf_ExecuteDataset("Select FiscalYear From M_Year Where CompanyID ='" & _
            gCompanyID & "'")

            inForm.cmbYear.DropDownStyle = ComboBoxStyle.DropDownList
            inForm.cmbYear.DataSource = rsTmp.Tables(0)
            ' The single FiscalYear column is both the shown text and the value, so SelectedValue
            ' is the same year string the user sees.
            inForm.cmbYear.DisplayMember = rsTmp.Tables(0).Columns(0).ToString
            inForm.cmbYear.ValueMember = rsTmp.Tables(0).Columns(0).ToString
            inForm.cmbYear.SelectedValue = gCurrentYear
            rsTmp.Dispose()

            '======== Period ComboBox=========================================================

            rsTmp = clsConnection.gf_ExecuteDataset("Select FiscalMonth From M_Period Where CompanyID ='" & _
            gCompanyID & "' AND FiscalYear ='" & gCurrentYear & "'Order by CAST(FiscalMonth AS int)")

            inForm.cmbPeriod.DropDownStyle = ComboBoxStyle.DropDownList
            inForm.cmbPeriod.DataSource = rsTmp.Tables(0)
            inForm.cmbPeriod.DisplayMember = rsTmp.Tables(0).Columns(0).ToString
            inForm.cmbPeriod.ValueMember = rsTmp.Tables(0).Columns(0).ToString
            ' In YEAR mode the period controls are hidden and the period is fixed to the year's
            ' last one from retrieveMaxPeriod, so saves and deletes then always use that period;
            ' setting Text works here because text and value come from the same column.
            If gTransactionYearType = "YEAR" Then
                inForm.cmbPeriod.Visible = False
                inForm.lblPeriod.Visible = False
                inForm.cmbPeriod.Text = clsExtended.retrieveMaxPeriod(gCurrentYear)
            Else
                inForm.cmbPeriod.Visible = True
                inForm.lblPeriod.Visible = True
            End If
        Catch ex As Exception
            gclsError.gf_ErrorHandler(ex)
        End Try
    End Function
    ' to delete generalvalue table value
    Public Overloads Function gf_DeleteRecord(ByRef inform As Trx_ProfitLossBeforeTax)
        ' Deletes the PLBEFORETAX row for the year and period selected in the combos, not the row
        ' highlighted in the grid, by passing those keys to the stored procedure.
        Try
            '-- Declare parameters.
            Dim paramCompanyID As New SqlParameter("@CompanyID", SqlDbType.NVarChar, 20)
            Dim paramFisYear As New SqlParameter("@FiscalYear", SqlDbType.NVarChar, 20)
            Dim paramFisMonth As New SqlParameter("@FiscalMonth", SqlDbType.NVarChar, 20)
            Dim paramCode As New SqlParameter("@Code", SqlDbType.NVarChar, 20)

            Dim strSPName As String
            strSPName = "Finproc_Trx_GeneralValueDelete"

            paramCompanyID.Value = gCompanyID
            paramFisYear.Value = inform.cmbYear.SelectedValue
            paramFisMonth.Value = inform.cmbPeriod.SelectedValue
            ' This code is the one every query in the class filters on, so the delete only ever
            ' touches this figure's rows.
            paramCode.Value = "PLBEFORETAX"

            ' execute stores procedure
            Call clsConnection.gf_ExecuteStoredProcedure(CommandType.StoredProcedure, strSPName, paramCompanyID, paramFisYear, paramFisMonth, paramCode)
        Catch ex As Exception
            gclsError.gf_ErrorHandler(ex)
        End Try

    End Function
    ''' <summary>
    ''' Saves the amount as an insert or an update for year sYear, which the caller supplies, and
    ''' for the period in cmbPeriod; a lookup first decides which stored procedure to run.
    ''' </summary>
    Public Overloads Function gf_SaveRecord(ByRef inForm As Trx_ProfitLossBeforeTax, ByRef sYear As String) As Boolean
        Dim rsTmp As DataSet
        Dim paramCompanyID As SqlParameter
        Dim paramFisYear As SqlParameter
        Dim paramFisMonth As SqlParameter
        Dim paramCode As SqlParameter
        Dim paramDescription As SqlParameter
        Dim paramAmount As SqlParameter
        Dim paramModifyDate As SqlParameter
        Dim strSPName As String

        Try
            paramCompanyID = New SqlParameter("@CompanyID", SqlDbType.NVarChar, 20)
            paramFisYear = New SqlParameter("@FiscalYear", SqlDbType.NVarChar, 20)
            paramFisMonth = New SqlParameter("@FiscalMonth", SqlDbType.NVarChar, 20)
            paramCode = New SqlParameter("@Code", SqlDbType.NVarChar, 20)
            paramDescription = New SqlParameter("@Description", SqlDbType.NVarChar, 100)
            paramAmount = New SqlParameter("@Amount", SqlDbType.Float)

            '====== check whether already have data exist before
            rsTmp = clsConnection.gf_ExecuteDataset("Select Amount From Trx_GeneralValue Where CompanyID ='" & _
            gCompanyID & "' AND FiscalYear = '" & sYear & "' AND CAST(FiscalMonth as int)= '" & _
            inForm.cmbPeriod.SelectedValue & "' AND Code = 'PLBEFORETAX'")
            ' Any existing match, however many rows, selects the update procedure; both branches
            ' set the same year value and pass the same parameter list.
            If rsTmp.Tables(0).Rows.Count > 0 Then
                strSPName = "Finproc_Trx_GeneralValueUpdate"
                paramFisYear.Value = sYear
            Else
                strSPName = "Finproc_Trx_GeneralValueInsert"
                paramFisYear.Value = sYear
            End If
            paramCompanyID.Value = gCompanyID
            paramFisMonth.Value = inForm.cmbPeriod.SelectedValue
            paramCode.Value = "PLBEFORETAX"
            paramDescription.Value = "Profit/(Loss) Before Taxation"
            ' The textbox text goes through clsExtended.IsDBNumberNull before it is sent as a
            ' Float.
            paramAmount.Value = clsExtended.IsDBNumberNull(inForm.txtPLBeforeTax.Text)
            Call clsConnection.gf_ExecuteStoredProcedure(CommandType.StoredProcedure, strSPName, paramCompanyID, paramFisYear, paramFisMonth, paramCode, paramDescription, paramAmount, paramModifyDate)


        Catch ex As Exception
            gclsError.gf_ErrorHandler(ex)
        End Try
    End Function
    ' sRetType - Next Period
    Public Overloads Function gf_RetrieveRecord(ByRef inForm As Trx_ProfitLossBeforeTax, ByRef sYear As String, ByRef sPeriod As String, Optional ByRef sRetType As String = "") As Boolean

        Dim sSql As String
        Dim rsTmp As DataSet
        Try
            ' With sRetType "NextPeriod" the period is first advanced by retrieveNextPeriod, and
            ' because sPeriod is ByRef the caller's variable is overwritten with the new
            ' selection.
            If sRetType = "NextPeriod" Then
                retrieveNextPeriod(inForm)
                sPeriod = inForm.cmbPeriod.SelectedValue

            End If
            ' The period is compared as an int, so a stored '03' matches an sPeriod of '3'.
            sSql = "select * FROM Trx_GeneralValue WHERE FiscalYear ='" & sYear & "' AND CAST(FiscalMonth as int)= '" & _
                                 sPeriod & "' AND Code ='PLBEFORETAX' AND CompanyID='" & _
                                 gCompanyID & "'"
            rsTmp = clsConnection.gf_ExecuteDataset(sSql)
            With rsTmp.Tables(0)
                If .Rows.Count > 0 Then
                    ' On a match the amount, year and period are copied back to the form; if
                    ' several rows match, only the first is used.
                    inForm.txtPLBeforeTax.Text = .Rows(0).Item("Amount")
                    inForm.cmbYear.Text = .Rows(0).Item("FiscalYear")
                    inForm.cmbPeriod.SelectedValue = .Rows(0).Item("FiscalMonth")

                Else
                    ' With no saved row the amount shows 0, and the year and period combos keep
                    ' their current selection.
                    inForm.txtPLBeforeTax.Text = 0
                End If
            End With
        Catch ex As Exception
            gclsError.gf_ErrorHandler(ex)
        End Try
    End Function
    Public Overloads Function gf_Validate(ByRef inForm As Trx_ProfitLossBeforeTax) As Boolean

        Try
            ' Returns True without inspecting any field on the form.
            gf_Validate = True
        Catch ex As Exception
            gclsError.gf_ErrorHandler(ex, False)
        End Try
    End Function
    ''' <summary>
    ''' Moves cmbPeriod to the period after the highest one already saved for gCurrentYear, and
    ''' stops at the year's last period.
    ''' </summary>
    Private Sub retrieveNextPeriod(ByRef inform As Trx_ProfitLossBeforeTax)
        Dim rsTmp As DataSet
        Dim sSql As String
        Dim sMaxPeriod As String
        Dim sMaxMonth As String
        Dim NextPeriod As String
        Try
            sMaxPeriod = clsExtended.retrieveMaxPeriod(gCurrentYear)
            sSql = "SELECT MAX(CAST(FiscalMonth AS int)) As MaxMonth FROM Trx_GeneralValue WHERE CompanyID ='" & _
            gCompanyID & "' AND FiscalYear ='" & gCurrentYear & "' AND Code ='PLBEFORETAX'"

            rsTmp = clsConnection.gf_ExecuteDataset(sSql)
            NextPeriod = inform.cmbPeriod.SelectedValue

            With rsTmp.Tables(0)
                If .Rows.Count > 0 Then
                    ' MAX over no rows still returns one row holding NULL, so this check, not the
                    ' row count, is what catches a year with nothing saved; in that case the combo
                    ' keeps its selection.
                    If Not IsDBNull(.Rows(0).Item("MaxMonth")) Then
                        sMaxMonth = .Rows(0).Item("MaxMonth")
                        ' The comparison is between strings, so it expects retrieveMaxPeriod to
                        ' return the same text as the integer MAX. Example: if periods up to 5 are
                        ' saved and the maximum period is 12, the result is 6. If period 12 is
                        ' saved and 12 is the maximum, the period stays at 12.
                        If sMaxMonth <> sMaxPeriod Then
                            NextPeriod = CInt(sMaxMonth) + 1
                            inform.cmbPeriod.SelectedValue = NextPeriod
                        Else
                            inform.cmbPeriod.SelectedValue = sMaxMonth
                        End If
                    End If
                End If
            End With
        Catch ex As Exception
            gclsError.gf_ErrorHandler(ex)
        End Try

    End Sub
    ''' <summary>
    ''' Uses the same filter as gf_RetrieveRecord and returns the number of matching PLBEFORETAX
    ''' rows, so a caller can test whether that year and period already exist; on an error the
    ''' handler runs and nothing is returned.
    ''' </summary>
    Public Function gf_CheckRow(ByRef inForm As Trx_ProfitLossBeforeTax, ByRef sYear As String, ByRef sPeriod As String)
        Dim sSql As String
        Dim rsTmp As DataSet
        Try

            sSql = "select * FROM Trx_GeneralValue WHERE FiscalYear ='" & sYear & "' AND CAST(FiscalMonth as int)= '" & _
                                 sPeriod & "' AND Code ='PLBEFORETAX' AND CompanyID='" & _
                                 gCompanyID & "'"
            rsTmp = clsConnection.gf_ExecuteDataset(sSql)
            Return rsTmp.Tables(0).Rows.Count
        Catch ex As Exception
            gclsError.gf_ErrorHandler(ex)
        End Try
    End Function
End Class
