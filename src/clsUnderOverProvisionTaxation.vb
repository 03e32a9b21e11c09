' Reads and writes the PROVISIONTAXATION rows of Trx_UnderOverProvision for the current company,
' and binds them to the form's grid, year and period lists, amount and remarks boxes.
' gf_IntializeForm must run first: it fills the grid and binds cmbYear and cmbPeriod, and the
' other methods read those controls' selected values. gf_RetrieveRecordPeriodChanged can first
' move the period forward through retrieveNextPeriod, then loads that period's row or blanks the
' editors. gf_SaveRecord asks gf_CheckTransID whether a row exists for the chosen year and period,
' and calls the insert procedure if not or the update procedure if so. gf_DeleteRecord calls the
' delete procedure for the selected year and period.
Imports System.Data.SqlClient

Public Class clsUnderOverProvisionTaxation
    Inherits clsData

    ''' <summary>
    ''' Empty override, so it returns the Boolean default False; the overload that takes the form
    ''' does the deleting.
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
        'Create Your Own Validate Function Based xon Overload Below
    End Function

    ''' <summary>
    ''' Accepts every form state and returns True.
    ''' </summary>
    Public Overloads Function gf_Validate(ByRef inForm As Trx_UnderOverProvisionTaxation) As Boolean

        Try

            Return True

        Catch ex As Exception

            gclsError.gf_ErrorHandler(ex)

        End Try

    End Function

    Public Overloads Function gf_IntializeForm(ByRef inForm As Trx_UnderOverProvisionTaxation) As Boolean

        Try

            Dim dsTemp As DataSet
            Dim sSQL As String

            ' Lists every period of the current year except period 99, sorted as integers so "10"
            ' comes after "9" and not after "1". Replace doubles any apostrophe so the value stays
            ' inside its quoted literal.
            sSQL = "Select * From Trx_UnderOverProvision Where CompanyID = '" & Replace(gCompanyID, "'", "''") & "' AND FiscalYear='" & Replace(gCurrentYear, "'", "''") & "'AND GroupType='PROVISIONTAXATION' AND CAST(FiscalMonth as int)<> '99'ORDER BY CAST(FiscalMonth as int)"
            dsTemp = clsConnection.gf_ExecuteDataset(sSQL)
            inForm.dgUnderOverProvision.DataSource = dsTemp.Tables(0)
            inForm.dgUnderOverProvision.Refresh()
            ' These columns come from the Select * above. If one is missing, the lookup yields
            ' Nothing and the property set throws, which goes to the handler.
            inForm.dgUnderOverProvision.Columns("TrxID").Visible = False
            inForm.dgUnderOverProvision.Columns("CompanyID").Visible = False
            inForm.dgUnderOverProvision.Columns("GroupType").Visible = False
            inForm.dgUnderOverProvision.Columns("FiscalYear").HeaderText = "Year"
            inForm.dgUnderOverProvision.Columns("FiscalMonth").HeaderText = "Period"
            inForm.dgUnderOverProvision.Columns("Description").HeaderText = "Remarks"
            inForm.dgUnderOverProvision.Columns("Amount").HeaderText = "Under / (Over) Provision"

            Call gclsLogin.gf_Login(inForm, "Trx_UnderOverProvisionTaxation", gGroupId)
            dsTemp.Dispose()

            dsTemp = clsConnection.gf_ExecuteDataset("Select FiscalYear From M_Year Where CompanyID ='" & Replace(gCompanyID, "'", "''") & "'")
            inForm.cmbYear.DropDownStyle = ComboBoxStyle.DropDownList
            inForm.cmbYear.DataSource = dsTemp.Tables(0)
            ' Display and value use the same single column, so SelectedValue always equals the
            ' shown text.
            inForm.cmbYear.DisplayMember = dsTemp.Tables(0).Columns(0).ToString
            inForm.cmbYear.ValueMember = dsTemp.Tables(0).Columns(0).ToString
            ' The year list is bound before the current year is selected; setting it earlier would
            ' have no items to match.
            inForm.cmbYear.SelectedValue = gCurrentYear
            dsTemp.Dispose()

            sSQL = "Select FiscalMonth From M_Period Where CompanyID ='" & Replace(gCompanyID, "'", "''") & "' AND FiscalYear ='" & Replace(gCurrentYear, "'", "''") & "'Order by CAST(FiscalMonth AS int)"
            dsTemp = clsConnection.gf_ExecuteDataset(sSQL)
            inForm.cmbPeriod.DropDownStyle = ComboBoxStyle.DropDownList
            inForm.cmbPeriod.DataSource = dsTemp.Tables(0)
            inForm.cmbPeriod.DisplayMember = dsTemp.Tables(0).Columns(0).ToString
            inForm.cmbPeriod.ValueMember = dsTemp.Tables(0).Columns(0).ToString

            ' In YEAR mode the period picker is hidden and its text is forced to
            ' retrieveMaxPeriod(""), so later saves and lookups target that one period.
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
    ''' Copies the row that matches TrxID, period and current year into the editors. If no row
    ''' matches, the editors keep their old values.
    ''' </summary>
    Public Overloads Function gf_RetrieveRecord(ByRef inForm As Trx_UnderOverProvisionTaxation, ByVal TransID As Integer, ByVal sMonth As String) As Boolean
        Try

            Dim dsTemp As DataSet
            Dim sSQL As String

            ' The month is compared after casting the stored FiscalMonth to int, so a stored "03"
            ' matches sMonth "3".
            sSQL = "select CompanyID, FiscalYear, FiscalMonth, Amount,Description from Trx_UnderOverProvision WHERE CompanyID ='" & Replace(gCompanyID, "'", "''") & "' AND FiscalYear ='" & Replace(gCurrentYear, "'", "''") & "' AND CAST(FiscalMonth as int)='" & Replace(sMonth, "'", "''") & "' AND TrxID='" & TransID & "' AND GroupType='PROVISIONTAXATION' "
            dsTemp = clsConnection.gf_ExecuteDataset(sSQL)
            With dsTemp.Tables(0)
                If .Rows.Count > 0 Then
                    inForm.cmbYear.Text = .Rows(0)("FiscalYear")
                    inForm.cmbPeriod.Text = .Rows(0)("FiscalMonth")
                    inForm.txtAmount.Text = .Rows(0)("Amount")
                    inForm.txtRemarks.Text = .Rows(0)("Description")
                End If
            End With

        Catch ex As Exception

            gclsError.gf_ErrorHandler(ex)

        End Try

    End Function

    Public Overloads Function gf_SaveRecord(ByRef inForm As Trx_UnderOverProvisionTaxation, ByRef TransID As String) As Boolean

        Try

            Dim SaveRecordSP As String
            Dim TrxIDPara As SqlParameter
            Dim CompIDPara As SqlParameter
            Dim FYPara As SqlParameter
            Dim FPPara As SqlParameter
            Dim AmountPara As SqlParameter
            Dim GroupTypePara As SqlParameter
            Dim RemarkPara As SqlParameter

            ' gf_CheckTransID yields "0" when no row exists and the row's TrxID otherwise. It
            ' yields Nothing only after its own handler caught an error, and then nothing is
            ' saved.
            TransID = gf_CheckTransID(inForm, inForm.cmbPeriod.SelectedValue)
            If TransID Is Nothing Then Exit Function

            TrxIDPara = New SqlParameter("@TrxID", SqlDbType.Int, 20)
            CompIDPara = New SqlParameter("@CompanyID", SqlDbType.NVarChar, 20)
            FYPara = New SqlParameter("@FiscalYear", SqlDbType.NVarChar, 20)
            FPPara = New SqlParameter("@FiscalMonth", SqlDbType.NVarChar, 2)
            GroupTypePara = New SqlParameter("@GroupType", SqlDbType.NVarChar, 20)
            AmountPara = New SqlParameter("@Amount", SqlDbType.NVarChar, 20)
            RemarkPara = New SqlParameter("@Description", SqlDbType.NVarChar, 100)

            ' For example, if period 3 already holds TrxID 57, the update procedure runs with
            ' @TrxID 57. With no row, the insert procedure runs with @TrxID 0.
            If TransID = "0" Then
                SaveRecordSP = "Finproc_Trx_UnderOverProvisionInsert"
                TrxIDPara.Value = CInt(TransID)
            Else
                SaveRecordSP = "Finproc_Trx_UnderOverProvisionUpdate"
                TrxIDPara.Value = CInt(TransID)
            End If

            CompIDPara.Value = gCompanyID
            ' Year and period are taken from the combo text, not from gCurrentYear, so the row
            ' saved is the one the user sees.
            FYPara.Value = inForm.cmbYear.Text
            FPPara.Value = inForm.cmbPeriod.Text
            GroupTypePara.Value = "PROVISIONTAXATION"
            ' Amount is sent as an NVarChar string, not as a numeric type.
            AmountPara.Value = IsDBNumberNull(inForm.txtAmount.Text)
            RemarkPara.Value = inForm.txtRemarks.Text

            clsConnection.gf_ExecuteStoredProcedure(Data.CommandType.StoredProcedure, SaveRecordSP, TrxIDPara, CompIDPara, FYPara, FPPara, GroupTypePara, AmountPara, RemarkPara, Nothing)

        Catch ex As Exception

            gclsError.gf_ErrorHandler(ex, True)

        End Try

    End Function

    ''' <summary>
    ''' The year and period sent to the procedure come from the combos' selected values, so those
    ''' must point at the row being deleted.
    ''' </summary>
    Public Overloads Function gf_DeleteRecord(ByRef inForm As Trx_UnderOverProvisionTaxation, ByVal TransID As Integer, ByVal sFPeriod As Integer)

        Try

            Dim DeleteProc As String
            Dim TransIDPara As SqlParameter
            Dim CompIDPara As SqlParameter
            Dim FYPara As SqlParameter
            Dim FPPara As SqlParameter

            TransIDPara = New SqlParameter("@TrxID", SqlDbType.Int)
            CompIDPara = New SqlParameter("@CompanyID", SqlDbType.NVarChar, 20)
            FYPara = New SqlParameter("@FiscalYear", SqlDbType.NVarChar, 20)
            FPPara = New SqlParameter("@FiscalMonth", SqlDbType.NVarChar, 20)

            DeleteProc = "Finproc_Trx_UnderOverProvisionDelete"
            TransIDPara.Value = TransID
            CompIDPara.Value = gCompanyID
            FYPara.Value = inForm.cmbYear.SelectedValue
            FPPara.Value = inForm.cmbPeriod.SelectedValue

            clsConnection.gf_ExecuteStoredProcedure(Data.CommandType.StoredProcedure, DeleteProc, TransIDPara, CompIDPara, FYPara, FPPara)

        Catch ex As Exception

            gclsError.gf_ErrorHandler(ex, True)

        End Try

    End Function

    ''' <summary>
    ''' With sRetType "NextPeriod", the period is advanced first and sFMonth is replaced by the new
    ''' selection. Otherwise sFMonth is used as given.
    ''' </summary>
    Public Function gf_RetrieveRecordPeriodChanged(ByRef inForm As Trx_UnderOverProvisionTaxation, ByVal sFYear As String, ByVal sFMonth As Integer, Optional ByRef sRetType As String = "") As Boolean
        Try

            Dim dsTmp As DataSet
            Dim sSQL As String

            If sRetType = "NextPeriod" Then
                retrieveNextPeriod(inForm)
                ' SelectedValue is converted to Integer here. An empty selection would throw and
                ' go to the handler.
                sFMonth = inForm.cmbPeriod.SelectedValue
            End If

            ' sFMonth is an Integer, so it can hold no apostrophe and needs no Replace.
            sSQL = "select CompanyID, FiscalYear, FiscalMonth, Amount,Description from Trx_UnderOverProvision WHERE CompanyID ='" & Replace(gCompanyID, "'", "''") & "' AND FiscalYear ='" & Replace(sFYear, "'", "''") & "' AND CAST(FiscalMonth as int)='" & sFMonth & "' AND GroupType='PROVISIONTAXATION' "
            dsTmp = clsConnection.gf_ExecuteDataset(sSQL)

            With dsTmp.Tables(0)
                If .Rows.Count > 0 Then
                    inForm.cmbYear.Text = .Rows(0)("FiscalYear")
                    inForm.cmbPeriod.Text = .Rows(0)("FiscalMonth")
                    inForm.txtAmount.Text = .Rows(0)("Amount")
                    inForm.txtRemarks.Text = .Rows(0)("Description")
                Else
                    inForm.txtAmount.Text = 0
                    inForm.txtRemarks.Text = ""
                End If
            End With

        Catch ex As Exception

            gclsError.gf_ErrorHandler(ex)

        End Try

    End Function

    ''' <summary>
    ''' Moves cmbPeriod to the period after the highest one already saved for the current year. If
    ''' that highest period equals retrieveMaxPeriod(""), it stays on that period. When nothing is
    ''' saved yet, MAX returns NULL and the selection is left unchanged.
    ''' </summary>
    Private Sub retrieveNextPeriod(ByRef inform As Trx_UnderOverProvisionTaxation)
        Try

            Dim dsMax As DataSet
            Dim aMonth As String
            Dim aMaxMonth As String
            Dim sSQL As Object
            Dim sMonth As String = retrieveMaxPeriod("")

            sSQL = "SELECT MAX(CAST(FiscalMonth AS int)) As MaxMonth FROM Trx_UnderOverProvision WHERE CompanyID ='" & Replace(gCompanyID, "'", "''") & "' AND FiscalYear ='" & Replace(gCurrentYear, "'", "''") & "' AND GroupType='PROVISIONTAXATION' "
            dsMax = clsConnection.gf_ExecuteDataset(sSQL)

            aMonth = inform.cmbPeriod.SelectedValue

            With dsMax.Tables(0)
                If .Rows.Count > 0 Then
                    If Not IsDBNull(.Rows(0)("MaxMonth")) Then
                        aMaxMonth = .Rows(0)("MaxMonth")
                        ' The comparison is between strings. For example, saved max 4 against "12"
                        ' selects 5, while saved max 12 against "12" selects 12.
                        If Not aMaxMonth = sMonth Then
                            ' The sum is stored in a String, so SelectedValue is set to text such
                            ' as "5", not to an integer.
                            aMonth = CInt(aMaxMonth) + 1
                            inform.cmbPeriod.SelectedValue = aMonth
                        Else
                            inform.cmbPeriod.SelectedValue = aMaxMonth
                        End If
                    End If
                End If
            End With

        Catch ex As Exception

            gclsError.gf_ErrorHandler(ex, True)

        End Try
    End Sub

    ''' <summary>
    ''' Has no declared return type, so it returns Object: the TrxID of the row for cmbYear.Text and
    ''' sMonth, or "0" when no row exists. After a caught error it returns Nothing.
    ''' </summary>
    Public Function gf_CheckTransID(ByRef inForm As Trx_UnderOverProvisionTaxation, ByVal sMonth As String)
        Try

            Dim dsTemp As DataSet
            Dim sSQL As String
            Dim TransID As String

            sSQL = "select TrxID from Trx_UnderOverProvision WHERE CompanyID ='" & Replace(gCompanyID, "'", "''") & "' AND FiscalYear ='" & Replace(inForm.cmbYear.Text, "'", "''") & "' AND CAST(FiscalMonth as int)='" & Replace(sMonth, "'", "''") & "' AND GroupType='PROVISIONTAXATION' "
            dsTemp = clsConnection.gf_ExecuteDataset(sSQL)
            With dsTemp.Tables(0)
                If .Rows.Count > 0 Then
                    TransID = .Rows(0)("TrxID")
                Else
                    ' Assigning 0 to the String TransID gives "0", which is the value
                    ' gf_SaveRecord tests to choose insert.
                    TransID = 0
                End If
            End With

            Return TransID

        Catch ex As Exception

            gclsError.gf_ErrorHandler(ex)

        End Try

    End Function

End Class
