Imports System.Data.SqlClient
Imports System.Windows.Forms
''' <summary>
''' Reads and writes Trx_UnderOverProvision rows whose GroupType is 'PAYMENTRECOVERY', always scoped
''' to gCompanyID. The parameterless overrides have empty bodies; the working code is in the
''' overloads that take the Trx_PaymentRecoveryTax form and read or fill its year and period combos,
''' amount box and remarks box directly.
''' </summary>
Public Class clsPaymentRecoveryTax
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

    ''' <summary>
    ''' Makes no checks, so every call returns True.
    ''' </summary>
    Public Overloads Function gf_Validate(ByRef inForm As Trx_PaymentRecoveryTax) As Boolean
        Try

            Return True
        Catch ex As Exception
            gclsError.gf_ErrorHandler(ex, False)
        End Try
    End Function
    ''' <summary>
    ''' Fills the grid with the current year's payment/recovery rows, then loads the year and period
    ''' combos. The period combo is hidden when transactions are kept per year rather than per
    ''' period.
    ''' </summary>
    Public Overloads Function gf_IntializeForm(ByRef inForm As Trx_PaymentRecoveryTax) As Boolean
        Dim sSQL As String
        Dim dsTemp As DataSet
        Try
            ' FiscalMonth is cast to int so the months sort numerically, giving 1, 2, 10 rather
            ' than 1, 10, 2. Period 99 is left out of the grid.
            sSQL = "Select * From Trx_UnderOverProvision " & _
                    "Where CompanyID = '" & gCompanyID & "'" & _
                    "AND GroupType='PAYMENTRECOVERY' AND FiscalYear = '" & gCurrentYear & "' " & _
                    " AND CAST(FiscalMonth as int)<> '99'" & _
                    "ORDER BY CAST(FiscalMonth as int)"

            dsTemp = gf_ExecuteDataset(sSQL)

            inForm.dgPaymentRecoveryTax.DataSource = dsTemp.Tables(0)
            inForm.dgPaymentRecoveryTax.Refresh()

            ' These lines assume the Select * result has these column names; the table's own
            ' columns decide the set, and a missing name makes the indexer yield Nothing and the
            ' handler run.
            inForm.dgPaymentRecoveryTax.Columns("TrxID").Visible = False
            inForm.dgPaymentRecoveryTax.Columns("CompanyID").Visible = False

            inForm.dgPaymentRecoveryTax.Columns("GroupType").Visible = False
            inForm.dgPaymentRecoveryTax.Columns("FiscalYear").HeaderText = "Year"
            inForm.dgPaymentRecoveryTax.Columns("FiscalMonth").HeaderText = "Period"
            inForm.dgPaymentRecoveryTax.Columns("Description").HeaderText = "Remarks"
            inForm.dgPaymentRecoveryTax.Columns("Amount").HeaderText = "Amount Paid / (Recovered)"

            gclsLogin.gf_Login(inForm, "Trx_PaymentRecoveryTax", gGroupId)

            ' Disposing the DataSet does not clear its tables, so the grid keeps showing the table
            ' bound above.
            dsTemp.Dispose()

            dsTemp = gf_ExecuteDataset("Select FiscalYear From M_Year Where CompanyID ='" & gCompanyID & "'")

            inForm.cmbYear.DropDownStyle = ComboBoxStyle.DropDownList

            inForm.cmbYear.DataSource = dsTemp.Tables(0)
            ' Display and value are both the single FiscalYear column, so the shown text and the
            ' selected value are the same year string, which lets SelectedValue = gCurrentYear
            ' pick the matching item.
            inForm.cmbYear.DisplayMember = dsTemp.Tables(0).Columns(0).ToString
            inForm.cmbYear.ValueMember = dsTemp.Tables(0).Columns(0).ToString
            inForm.cmbYear.SelectedValue = gCurrentYear

            'disposed data set
            dsTemp.Dispose()
            ' Only the periods defined for gCurrentYear are listed, ordered numerically like the
            ' grid.
            sSQL = "Select FiscalMonth From M_Period " & _
                    "Where CompanyID ='" & gCompanyID & "' " & _
                    "AND FiscalYear ='" & gCurrentYear & "'" & _
                    "Order by CAST(FiscalMonth AS int)"

            dsTemp = gf_ExecuteDataset(sSQL)

            inForm.cmbPeriod.DropDownStyle = ComboBoxStyle.DropDownList

            inForm.cmbPeriod.DataSource = dsTemp.Tables(0)
            inForm.cmbPeriod.DisplayMember = dsTemp.Tables(0).Columns(0).ToString
            inForm.cmbPeriod.ValueMember = dsTemp.Tables(0).Columns(0).ToString

            ' In "YEAR" mode the user cannot pick a period, so the combo is pointed at the value
            ' from retrieveMaxPeriod, and later saves use that period.
            If gTransactionYearType = "YEAR" Then
                inForm.cmbPeriod.Visible = False
                inForm.lblPeriod.Visible = False
                inForm.cmbPeriod.Text = retrieveMaxPeriod("")
            Else
                inForm.cmbPeriod.Visible = True
                inForm.lblPeriod.Visible = True
            End If


        Catch ex As Exception
            gclsError.gf_ErrorHandler(ex, True)
        End Try
    End Function

    ''' <summary>
    ''' Loads one row, matched by TrxID, period and gCurrentYear, into the edit fields. If no row
    ''' matches, the fields keep their current contents. A NULL column in the row fails the text
    ''' conversion and goes to the handler, leaving any fields already set.
    ''' </summary>
    Public Overloads Function gf_RetrieveRecord(ByRef inForm As Trx_PaymentRecoveryTax, ByVal TransID As Integer, ByVal sMonth As String) As Boolean
        Dim dsTemp As DataSet
        Dim sSQL As String
        Try
            sSQL = "select CompanyID, FiscalYear, FiscalMonth, Amount,Description from Trx_UnderOverProvision " & _
       "WHERE CompanyID ='" & gCompanyID & "' " & _
       "AND FiscalYear ='" & gCurrentYear & "' " & _
       "AND CAST(FiscalMonth as int)='" & sMonth & "' " & _
       "AND TrxID='" & TransID & "' AND GroupType='PAYMENTRECOVERY' "

            dsTemp = gf_ExecuteDataset(sSQL)
            With dsTemp.Tables(0)
                If .Rows.Count > 0 Then
                    inForm.cmbYear.Text = .Rows(0)("FiscalYear")
                    inForm.cmbPeriod.Text = .Rows(0)("FiscalMonth")
                    inForm.txtAmount.Text = .Rows(0)("Amount")
                    inForm.txtRemarks.Text = .Rows(0)("Description")


                End If
            End With
        Catch ex As Exception
            gclsError.gf_ErrorHandler(ex, False)
        End Try
    End Function

    ''' <summary>
    ''' Inserts or updates the row for the selected year and period, and passes back through TransID
    ''' the ID found before saving. gf_CheckTransID decides the branch: "0" means no row exists yet,
    ''' so the insert procedure runs; any other ID runs the update.
    ''' </summary>
    Public Overloads Function gf_SaveRecord(ByRef inForm As Trx_PaymentRecoveryTax, ByRef TransID As String) As Boolean
        Dim sqlParameter(7) As SqlParameter
        Dim sqlParameterID As SqlParameter
        Dim sqlParameterCompanyID As SqlParameter
        Dim sqlParameterFYear As SqlParameter
        Dim sqlParameterFPeriod As SqlParameter
        Dim sqlParameterGType As SqlParameter
        Dim sqlParameterAmount As SqlParameter
        Dim sqlParameterDesc As SqlParameter
        Dim sCommand As String
        Try
            'get the transID
            TransID = gf_CheckTransID(inForm, inForm.cmbPeriod.SelectedValue)
            ' gf_CheckTransID yields Nothing when its query fails, and then nothing is saved.
            If TransID Is Nothing Then Exit Function

            sqlParameterID = New SqlParameter("@TrxID", SqlDbType.Int, 20)
            sqlParameterCompanyID = New SqlParameter("@CompanyID", SqlDbType.NVarChar, 20)
            sqlParameterFYear = New SqlParameter("@FiscalYear", SqlDbType.NVarChar, 20)
            sqlParameterFPeriod = New SqlParameter("@FiscalMonth", SqlDbType.NVarChar, 2)
            sqlParameterGType = New SqlParameter("@GroupType", SqlDbType.NVarChar, 20)
            sqlParameterAmount = New SqlParameter("@Amount", SqlDbType.NVarChar, 20)
            sqlParameterDesc = New SqlParameter("@Description", SqlDbType.NVarChar, 100)

            'If insert then add rather than update
            If TransID = "0" Then
                sCommand = "Finproc_Trx_UnderOverProvisionInsert"

                sqlParameterID.Value = CInt(TransID)
            Else

                sCommand = "Finproc_Trx_UnderOverProvisionUpdate"
                sqlParameterID.Value = CInt(TransID)
            End If
            sqlParameterCompanyID.Value = gCompanyID
            sqlParameterFYear.Value = inForm.cmbYear.Text
            sqlParameterFPeriod.Value = inForm.cmbPeriod.Text
            sqlParameterGType.Value = "PAYMENTRECOVERY"
            ' Amount travels as NVarChar after IsDBNumberNull turns the box's text into the value
            ' to send.
            sqlParameterAmount.Value = IsDBNumberNull(inForm.txtAmount.Text)
            sqlParameterDesc.Value = inForm.txtRemarks.Text


            'add in the parameters into the collection
            sqlParameter = New SqlParameter() {sqlParameterID, sqlParameterCompanyID, sqlParameterFYear, _
            sqlParameterFPeriod, sqlParameterGType, sqlParameterAmount, sqlParameterDesc, Nothing}


            'exceute the parameter
            gf_ExecuteStoredProcedure(CommandType.StoredProcedure, sCommand, sqlParameter)

        Catch ex As Exception
            gclsError.gf_ErrorHandler(ex, True)
        End Try
    End Function
    ''' <summary>
    ''' Deletes through the stored procedure. The year and period are taken from the combos'
    ''' SelectedValue, so the combos must show the row being deleted.
    ''' </summary>
    Public Overloads Function gf_DeleteRecord(ByRef inForm As Trx_PaymentRecoveryTax, ByVal TransID As Integer, ByVal sFPeriod As Integer)
        Dim sqlParameter(3) As SqlParameter
        Dim sqlParamter_TransID As SqlParameter
        Dim sqlParameter_CompanyID As SqlParameter
        Dim sqlParameter_FY As SqlParameter
        Dim sqlParameter_FP As SqlParameter

        Dim sCommand As String

        Try
            sqlParamter_TransID = New SqlParameter("@TrxID", SqlDbType.Int)
            sqlParameter_CompanyID = New SqlParameter("@CompanyID", SqlDbType.NVarChar, 20)
            sqlParameter_FY = New SqlParameter("@FiscalYear", SqlDbType.NVarChar, 20)
            sqlParameter_FP = New SqlParameter("@FiscalMonth", SqlDbType.NVarChar, 20)
            sCommand = "Finproc_Trx_UnderOverProvisionDelete"
            sqlParamter_TransID.Value = TransID
            sqlParameter_CompanyID.Value = gCompanyID
            sqlParameter_FY.Value = inForm.cmbYear.SelectedValue
            sqlParameter_FP.Value = inForm.cmbPeriod.SelectedValue

            sqlParameter = New SqlParameter() {sqlParamter_TransID, sqlParameter_CompanyID, sqlParameter_FY, sqlParameter_FP}

            gf_ExecuteStoredProcedure(CommandType.StoredProcedure, sCommand, sqlParameter)
        Catch ex As Exception
            gclsError.gf_ErrorHandler(ex, True)
        End Try
    End Function

    ''' <summary>
    ''' Shows the row for the given year and month, or clears the fields for a new entry when none
    ''' exists. With sRetType "NextPeriod", retrieveNextPeriod first moves the period combo, and its
    ''' SelectedValue then replaces sFMonth. A Nothing selection converts to 0.
    ''' </summary>
    Public Function gf_RetrieveRecordPeriodchanged(ByRef inForm As Trx_PaymentRecoveryTax, ByVal sFYear As String, ByVal sFMonth As Integer, Optional ByRef sRetType As String = "") As Boolean
        Dim dsTemp As DataSet
        Dim sSQL As String
        Try

            'use the new method to determine the next period
            If sRetType = "NextPeriod" Then
                retrieveNextPeriod(inForm)
                sFMonth = inForm.cmbPeriod.SelectedValue
            End If

            sSQL = "select CompanyID, FiscalYear, FiscalMonth, Amount,Description from Trx_UnderOverProvision " & _
                   "WHERE CompanyID ='" & gCompanyID & "' " & _
                   "AND FiscalYear ='" & sFYear & "' " & _
                   "AND CAST(FiscalMonth as int)='" & sFMonth & "' " & _
                   "AND GroupType='PAYMENTRECOVERY' "

            dsTemp = gf_ExecuteDataset(sSQL)

            With dsTemp.Tables(0)
                If .Rows.Count > 0 Then
                    inForm.cmbYear.Text = .Rows(0)("FiscalYear")
                    inForm.cmbPeriod.Text = .Rows(0)("FiscalMonth")
                    inForm.txtAmount.Text = .Rows(0)("Amount")
                    inForm.txtRemarks.Text = .Rows(0)("Description")
                Else

                    ' Zero and blank remarks mark a period that has no saved row.
                    inForm.txtAmount.Text = 0
                    inForm.txtRemarks.Text = ""

                End If
            End With
        Catch ex As Exception
            gclsError.gf_ErrorHandler(ex, False)
        End Try
    End Function
    ''' <summary>
    ''' Moves the period combo to the period after the last one saved for gCurrentYear, unless the
    ''' last saved period already equals the value from retrieveMaxPeriod. For example, with months
    ''' 1 to 4 saved and a maximum of "12", "4" differs from "12", so period 5 is selected. With 12
    ''' saved, the combo stays on 12.
    ''' </summary>
    Private Sub retrieveNextPeriod(ByRef inform As Trx_PaymentRecoveryTax)
        Dim dsMax As DataSet
        Dim sCurrentValue As String
        Dim sMaxMonth As String
        Dim sNextMonth As String
        Dim sSQL
        Try
            'get the max period based on the max period
            sCurrentValue = retrieveMaxPeriod("")
            ' The query uses the global gCurrentYear, whatever year the form is showing. MAX
            ' returns one row even when nothing is saved, and its NULL value is handled below.
            sSQL = "SELECT MAX(CAST(FiscalMonth AS int)) As MaxMonth FROM Trx_UnderOverProvision " & _
               "WHERE CompanyID ='" + gCompanyID + "' " & _
               "AND FiscalYear ='" + gCurrentYear + "' " & _
               "AND GroupType='PAYMENTRECOVERY'"

            dsMax = gf_ExecuteDataset(sSQL)
            sNextMonth = inform.cmbPeriod.SelectedValue

            With dsMax.Tables(0)

                If .Rows.Count > 0 Then

                    ' With no saved rows MaxMonth is NULL and the combo's selection is left as it
                    ' was.
                    If Not IsDBNull(.Rows(0)("MaxMonth")) Then
                        sMaxMonth = .Rows(0)("MaxMonth")

                        'if it is not yet the same (for any scenario), then select the next month after the last month + 1, else retain
                        If Not sMaxMonth = sCurrentValue Then
                            sNextMonth = CInt(sMaxMonth) + 1
                            inform.cmbPeriod.SelectedValue = sNextMonth
                        Else
                            inform.cmbPeriod.SelectedValue = sMaxMonth
                        End If

                    End If

                End If


            End With
        Catch ex As Exception
            gclsError.gf_ErrorHandler(ex, True)
        End Try
    End Sub
    ''' <summary>
    ''' Returns the TrxID of the payment/recovery row for the form's year text and the given month,
    ''' or 0 when none exists. The function has no declared type, so after a caught error it returns
    ''' Nothing, which gf_SaveRecord checks for.
    ''' </summary>
    Public Function gf_CheckTransID(ByRef inForm As Trx_PaymentRecoveryTax, ByVal sMonth As String)
        Dim dsTemp As DataSet
        Dim sSQL As String
        Dim sTransID As String
        Try
            sSQL = "select TrxID from Trx_UnderOverProvision " & _
          "WHERE CompanyID ='" + gCompanyID + "' " & _
          "AND FiscalYear ='" + inForm.cmbYear.Text + "' " & _
          "AND CAST(FiscalMonth as int)='" + sMonth + "' " & _
          "AND GroupType='PAYMENTRECOVERY' "

            dsTemp = gf_ExecuteDataset(sSQL)

            With dsTemp.Tables(0)
                If .Rows.Count > 0 Then
                    sTransID = .Rows(0)("TrxID")
                Else
                    ' The integer 0 becomes the string "0", which is the value gf_SaveRecord tests
                    ' to choose the insert procedure.
                    sTransID = 0
                End If
            End With

            Return sTransID
        Catch ex As Exception
            gclsError.gf_ErrorHandler(ex, False)
        End Try
    End Function
End Class
