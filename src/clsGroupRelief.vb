' Manages group relief records for the current company and fiscal year on a Trx_GroupRelief form.
' It loads the grid and the year and type dropdowns, fills the edit fields from one record,
' validates input, and saves or deletes through stored procedures. The form-taking overloads do
' all the work; the parameterless overrides have empty bodies. Company and year come from the
' globals gCompanyID and gCurrentYear. getAdjustedIncomeLosses reads cmbYear.SelectedValue, so the
' year combo must be bound or set before it runs, and gf_SaveRecord later sends the figure it
' wrote into txtAdjIncomeLoss.
Option Strict Off
Option Explicit On

Imports System.Data.SqlClient
Public Class clsGroupRelief
    Inherits clsData

    ''' <summary>
    ''' The four overrides below have empty bodies, so the Boolean ones return False and
    ''' gf_RetrieveRecord returns Nothing.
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

    ''' <summary>
    ''' Starts at True and clears every error mark, then flags each failing field separately, so a
    ''' blank company and a negative amount can both show at once. If an exception occurs, the
    ''' handler is called and the value reached so far is returned.
    ''' </summary>
    Public Overloads Function gf_Validate(ByRef inForm As Trx_GroupRelief) As Boolean
        Try
            gf_Validate = True
            mdiMain.ErrorProvider.Clear()

            If inForm.txtCompany.Text = "" Then
                mdiMain.ErrorProvider.SetError((inForm.txtCompany), clsError.resourcesError.GetString("BlankGrpReliefCo"))
                gf_Validate = False
            End If

            ' The amount text is converted through clsExtended.IsDBNumberNull before the sign
            ' test, and the result is compared with zero.
            If clsExtended.IsDBNumberNull(inForm.txtAmount.Text) < 0 Then
                mdiMain.ErrorProvider.SetError((inForm.txtAmount), clsError.resourcesError.GetString("NegValueValidation"))
                gf_Validate = False
            End If
        Catch ex As Exception
            gclsError.gf_ErrorHandler(ex, False)
        End Try

    End Function
    ''' <summary>
    ''' Fills the grid with every relief entry for the company and current year. The inner join on
    ''' ParameterID supplies a readable type name, so a row whose GroupReliefType has no matching
    ''' M_SystemParameter entry is left out of the grid. Single quotes in the globals are doubled so
    ''' they stay inside the SQL literals.
    ''' </summary>
    Public Overloads Function gf_IntializeForm(ByRef inForm As Trx_GroupRelief) As Boolean
        Try
            Dim dtData As DataSet
            dtData = clsConnection.gf_ExecuteDataset("Select Trx_GroupRelief.* , " & _
                  "(M_SystemParameter.Description) as TypeOfGroupReflief From " & _
                  "Trx_GroupRelief INNER JOIN M_SystemParameter ON Trx_GroupRelief.GroupReliefType = " & _
                  "M_SystemParameter.ParameterID Where Trx_GroupRelief.CompanyID = '" & _
                  Replace(gCompanyID, "'", "''") & "' AND Trx_GroupRelief.FiscalYear = '" & Replace(gCurrentYear, "'", "''") & "'")
            inForm.dgGroupRelief.DataSource = dtData.Tables(0)
            inForm.dgGroupRelief.Refresh()
            ' Columns are found by name, so renaming a column in Trx_GroupRelief or changing the
            ' alias in the query above would make these lookups fail and send control to the error
            ' handler.
            inForm.dgGroupRelief.Columns("CompanyID").Visible = False
            inForm.dgGroupRelief.Columns("GroupReliefCode").Visible = False
            inForm.dgGroupRelief.Columns("GroupReliefType").Visible = False
            inForm.dgGroupRelief.Columns("Description").HeaderText = "Surrender / Claim Company"
            inForm.dgGroupRelief.Columns("FiscalYear").HeaderText = "Year"
            inForm.dgGroupRelief.Columns("TypeOfGroupReflief").HeaderText = "Type Of Group Relief"

            inForm.dgGroupRelief.Columns("FiscalYear").DisplayIndex = 0
            inForm.dgGroupRelief.Columns("Description").DisplayIndex = 1
            gclsLogin.gf_Login(inForm, "Trx_GroupRelief", gGroupId)

            dtData.Dispose()

            dtData = clsConnection.gf_ExecuteDataset("Select FiscalYear From M_Year Where CompanyID ='" & _
                            Replace(gCompanyID, "'", "''") & "'")


            ' DropDownList limits the choice to the years in M_Year. Display and value both use
            ' the FiscalYear column. The current year is then preselected if it is in the list.
            inForm.cmbYear.DropDownStyle = ComboBoxStyle.DropDownList
            inForm.cmbYear.DataSource = dtData.Tables(0)
            inForm.cmbYear.DisplayMember = dtData.Tables(0).Columns(0).ToString
            inForm.cmbYear.ValueMember = dtData.Tables(0).Columns(0).ToString
            inForm.cmbYear.SelectedValue = gCurrentYear
            dtData.Dispose()

            ' The type combo shows Description but holds ParameterID, which is the same key the
            ' grid query joins on and the value gf_SaveRecord sends as @GroupReliefType.
            dtData = clsConnection.gf_ExecuteDataset("Select ParameterID, Description From M_SystemParameter Where ParameterType = 'GROUPRELIEF'  ORDER BY Description ")

            inForm.cmbType.DropDownStyle = ComboBoxStyle.DropDownList
            inForm.cmbType.DataSource = dtData.Tables(0)
            inForm.cmbType.DisplayMember = dtData.Tables(0).Columns(1).ToString
            inForm.cmbType.ValueMember = dtData.Tables(0).Columns(0).ToString

            ' Must run after the year combo is bound, because the computation reads
            ' cmbYear.SelectedValue.
            getAdjustedIncomeLosses(inForm)

            ' Removes error marks left from an earlier validation of this form.
            mdiMain.ErrorProvider.Clear()

        Catch ex As Exception
            gclsError.gf_ErrorHandler(ex, False)
        End Try

    End Function
    ''' <summary>
    ''' Looks up one record by its integer code, filtered by gCurrentYear rather than by the year
    ''' combo. If no row matches, the edit fields keep whatever they held before.
    ''' </summary>
    Public Overloads Function gf_RetrieveRecord(ByRef inForm As Trx_GroupRelief, ByRef Code As Integer) As Boolean

        Try
            Dim dtData As DataSet
            Dim strsql As String
            strsql = "SELECT * From Trx_GroupRelief Where CompanyID ='" & Replace(gCompanyID, "'", "''") & "' AND " & _
            "FiscalYear ='" & Replace(gCurrentYear, "'", "''") & "' AND GroupReliefCode='" & Code & "' "

            dtData = clsConnection.gf_ExecuteDataset(strsql)
            With dtData.Tables(0)
                If .Rows.Count > 0 Then
                    inForm.cmbYear.SelectedValue = .Rows(0).Item("FiscalYear")
                    inForm.cmbType.SelectedValue = .Rows(0).Item("GroupReliefType")
                    inForm.txtCompany.Text = .Rows(0).Item("Description")
                    ' Shows the amount with zero decimal places, with digit grouping taken from
                    ' regional settings.
                    inForm.txtAmount.Text = FormatNumber(.Rows(0).Item("Amount"), 0)
                End If
            End With
            ' Recomputes the adjusted figure for the year just loaded into cmbYear.
            getAdjustedIncomeLosses(inForm)


        Catch ex As Exception
            gclsError.gf_ErrorHandler(ex, False)
        End Try

    End Function

    Public Overloads Function gf_SaveRecord(ByRef inForm As Trx_GroupRelief, ByRef sCode As String) As Boolean

        Try
            Dim prmCompanyID As SqlParameter = New SqlParameter("@CompanyID", SqlDbType.NVarChar, 20)
            Dim prmDescription As SqlParameter = New SqlParameter("@Description", SqlDbType.NVarChar, 100)
            Dim prmType As SqlParameter = New SqlParameter("@GroupReliefType", SqlDbType.NVarChar, 20)
            Dim prmCode As SqlParameter = New SqlParameter("@GroupReliefCode", SqlDbType.NVarChar, 20)
            Dim prmAmount As SqlParameter = New SqlParameter("@Amount", SqlDbType.NVarChar, 100)
            Dim prmFyear As SqlParameter = New SqlParameter("@FiscalYear", SqlDbType.NVarChar, 20)
            Dim prmAdjIncLoss As SqlParameter = New SqlParameter("@AdjIncomeLosses", SqlDbType.NVarChar, 100)
            Dim prmResult As SqlParameter = New SqlParameter("@ResultReturn", SqlDbType.NVarChar, 20)

            Dim strStoredProc As String
            Dim decAdjIncLosses As Decimal

            ' A code of "0" marks a new record: the insert procedure gets an empty code. Any other
            ' code selects the update procedure for that record.
            If sCode = "0" Then
                strStoredProc = "Finproc_Trx_GroupReliefInsert"
                prmCode.Value = ""
            Else
                strStoredProc = "Finproc_Trx_GroupReliefUpdate"
                prmCode.Value = sCode
            End If
            ' Sends the magnitude of the adjusted figure: "-500" is sent as 500, and "300" stays
            ' 300.
            If clsExtended.IsDBNumberNull(inForm.txtAdjIncomeLoss.Text) < 0 Then
                decAdjIncLosses = -clsExtended.IsDBNumberNull(inForm.txtAdjIncomeLoss.Text)
            Else
                decAdjIncLosses = clsExtended.IsDBNumberNull(inForm.txtAdjIncomeLoss.Text)
            End If


            prmCompanyID.Value = gCompanyID
            prmDescription.Value = inForm.txtCompany.Text
            prmType.Value = inForm.cmbType.SelectedValue
            prmAmount.Value = clsExtended.IsDBNumberNull(inForm.txtAmount.Text)
            prmFyear.Value = inForm.cmbYear.SelectedValue
            prmAdjIncLoss.Value = decAdjIncLosses
            ' The procedure reports its outcome through @ResultReturn.
            prmResult.Direction = ParameterDirection.Output

            clsConnection.gf_ExecuteStoredProcedure(CommandType.StoredProcedure, strStoredProc, prmCompanyID, prmFyear, prmType, prmCode, prmDescription, prmAmount, prmAdjIncLoss, prmResult)


            ' The DBNull test comes first, so the comparison with "1" only sees a value the
            ' procedure actually returned. A "1" raises the ExitedAdjustedIncomeLosses message.
            If Not IsDBNull(prmResult.Value) Then
                If prmResult.Value = "1" Then
                    gclsError.gf_ErrorHandler("ExitedAdjustedIncomeLosses", MessageBoxButtons.OK, MessageBoxIcon.Error, True)
                End If
            End If

        Catch ex As Exception
            gclsError.gf_ErrorHandler(ex, True)


        End Try

    End Function
    ''' <summary>
    ''' Has no Try block, so database errors reach the caller. The year comes from the caller, not
    ''' from gCurrentYear. prmType carries the record code.
    ''' </summary>
    Public Overloads Function gf_DeleteRecord(ByRef inForm As Trx_GroupRelief, ByRef sFYear As String, ByVal Code As Integer)
        Dim prmComp As SqlParameter = New SqlParameter("@CompanyID", SqlDbType.NVarChar, 20)
        Dim prmYear As SqlParameter = New SqlParameter("@FiscalYear", SqlDbType.NVarChar, 20)
        Dim prmType As SqlParameter = New SqlParameter("@GroupReliefCode", SqlDbType.NVarChar, 20)
        Dim strStoredProc As String


        strStoredProc = "Finproc_Trx_GroupReliefDelete"

        prmComp.Value = gCompanyID
        prmYear.Value = sFYear
        prmType.Value = Code

        clsConnection.gf_ExecuteStoredProcedure(CommandType.StoredProcedure, strStoredProc, prmComp, prmYear, prmType)
    End Function

    ''' <summary>
    ''' Asks Finproc_Trx_GroupRelief_Computation for the adjusted income losses of the selected year
    ''' as of today and writes the result into txtAdjIncomeLoss. A DBNull result shows as "0".
    ''' Errors are not caught here; both callers catch them.
    ''' </summary>
    Private Sub getAdjustedIncomeLosses(ByRef inForm As Trx_GroupRelief)
        Dim prmComp As SqlParameter = New SqlParameter("@sCompanyID", SqlDbType.NVarChar, 20)
        Dim prmYear As SqlParameter = New SqlParameter("@sYear", SqlDbType.NVarChar, 20)
        Dim prmDate As SqlParameter = New SqlParameter("@sToday", SqlDbType.DateTime, 20)
        Dim prmAdjIncLoss As SqlParameter = New SqlParameter("@nAdjIncomeLosses", SqlDbType.NVarChar, 25)
        Dim strStoredProc As String
        strStoredProc = "Finproc_Trx_GroupRelief_Computation"

        prmComp.Value = gCompanyID
        prmYear.Value = inForm.cmbYear.SelectedValue
        ' Today's date is passed as a short date string, which the DateTime parameter converts
        ' under the current culture.
        prmDate.Value = Date.Today.ToShortDateString
        prmAdjIncLoss.Direction = ParameterDirection.Output

        clsConnection.gf_ExecuteStoredProcedure(CommandType.StoredProcedure, strStoredProc, prmComp, prmYear, prmDate, prmAdjIncLoss)
        If IsDBNull(prmAdjIncLoss.Value) Then
            inForm.txtAdjIncomeLoss.Text = "0"
        Else
            inForm.txtAdjIncomeLoss.Text = prmAdjIncLoss.Value
        End If

    End Sub


End Class
