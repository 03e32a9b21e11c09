' Stand-in for the maker's FMergeWizard library: the new-company wizard, shown from the company list
' (M_CompanySelection "Create Company"). It asks for the company name and number, the financial year with
' its start and end date and the transaction type, and on Finish writes the company as the program reads
' it: M_CompanyProfile (the new CompanyID comes from Finproc_M_CompanyProfileInsert), the year with one
' quarter "1" and its monthly periods (M_Year, M_Quater, M_Period, as clsYearEnd.vb creates a year), the
' links of the built-in groups 1 and 2 and the caller's group (M_UserGroup_Details), the logins of groups
' 1 and 2 (M_UserGroup_Access, as clsImport.vb AssignUserGroup gives them) and the rights of groups 1 and 2
' on every menu code, copied from the template rows of group 1 in company 1 (M_GroupAccess).
' The database is the program's own, reached through SqlHelper with the caller's clsConnection.strConnection.
Imports System.Data.SqlClient
Imports FMergeUtilities

Namespace FMergeWizard

    Public Class W_NewCompany
        Inherits Form

        Public txtCompanyName As New TextBox With {.MaxLength = 100}
        Public txtCompanyNo As New TextBox With {.MaxLength = 100}
        Public txtFiscalYear As New TextBox With {.MaxLength = 20}
        Public dtStartDate As New DateTimePicker With {.Format = DateTimePickerFormat.Short}
        Public dtEndDate As New DateTimePicker With {.Format = DateTimePickerFormat.Short}
        Public cmbTransType As New ComboBox With {.DropDownStyle = ComboBoxStyle.DropDownList}
        Public WithEvents btnFinish As New Button With {.Text = "Finish"}
        Public WithEvents btnCancel As New Button With {.Text = "Cancel"}

        Private pConnection As Object
        Private pGroupId As String

        ' connection: the program's clsConnection; groupId: the group of the user who creates the company.
        Public Sub New(ByVal connection As Object, ByVal groupId As String)
            pConnection = connection
            pGroupId = groupId

            Text = "New Company Wizard"
            FormBorderStyle = FormBorderStyle.FixedDialog
            MaximizeBox = False
            MinimizeBox = False
            StartPosition = FormStartPosition.CenterParent
            ClientSize = New Size(400, 250)

            Dim iTop As Integer = 15
            For Each oField As Object() In New Object()() {
                    New Object() {"Company Name", txtCompanyName}, New Object() {"Company No", txtCompanyNo},
                    New Object() {"Financial Year", txtFiscalYear}, New Object() {"Start Date", dtStartDate},
                    New Object() {"End Date", dtEndDate}, New Object() {"Transaction Type", cmbTransType}}
                Controls.Add(New Label With {.Text = CStr(oField(0)), .Location = New Point(12, iTop + 3), .AutoSize = True})
                CType(oField(1), Control).SetBounds(130, iTop, 255, 20)
                Controls.Add(CType(oField(1), Control))
                iTop += 30
            Next
            btnFinish.SetBounds(229, 212, 75, 25)
            btnCancel.SetBounds(310, 212, 75, 25)
            Controls.AddRange(New Control() {btnFinish, btnCancel})
            AcceptButton = btnFinish
            CancelButton = btnCancel

            txtFiscalYear.Text = CStr(Today.Year)
            dtStartDate.Value = New Date(Today.Year, 1, 1)
            dtEndDate.Value = New Date(Today.Year, 12, 31)
            Try
                cmbTransType.DataSource = SqlHelper.ExecuteDataset(pf_Connection(), CommandType.Text, "SELECT ParameterID, Description FROM M_SystemParameter WHERE ParameterType = 'TRANSTYPE'").Tables(0)
                cmbTransType.DisplayMember = "Description"
                cmbTransType.ValueMember = "ParameterID"
            Catch ex As Exception
                MessageBox.Show(ex.Message, Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End Sub

        ' Mono makes the active window the owner of a modal window (this dialog, its message boxes). A window
        ' left undisposed keeps its owner, and its finalizer lays that owner out again when the program ends,
        ' which fails there; the links are dropped on closing.
        Private Sub Me_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles Me.FormClosed
            For Each frmOwned As Form In OwnedForms
                frmOwned.Owner = Nothing
            Next
            Owner = Nothing
        End Sub

        Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnCancel.Click
            DialogResult = DialogResult.Cancel
            Close()
        End Sub

        Private Sub btnFinish_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnFinish.Click
            Dim strMessage As String = ""
            If txtCompanyName.Text.Trim() = "" Then
                strMessage = "Please enter the company name."
            ElseIf txtCompanyNo.Text.Trim() = "" Then
                strMessage = "Please enter the company number."
            ElseIf txtFiscalYear.Text.Trim() = "" Then
                strMessage = "Please enter the financial year."
            ElseIf dtEndDate.Value.Date <= dtStartDate.Value.Date Then
                strMessage = "The end date must be after the start date."
            ElseIf cmbTransType.SelectedValue Is Nothing Then
                strMessage = "Please choose the transaction type."
            End If
            If strMessage <> "" Then
                MessageBox.Show(strMessage, Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If

            Try
                Cursor = Cursors.WaitCursor
                pf_CreateCompany(txtCompanyName.Text.Trim(), txtCompanyNo.Text.Trim(), txtFiscalYear.Text.Trim(), dtStartDate.Value.Date, dtEndDate.Value.Date, CStr(cmbTransType.SelectedValue))
                DialogResult = DialogResult.OK
                Close()
            Catch ex As Exception
                MessageBox.Show(ex.Message, Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Finally
                Cursor = Cursors.Default
            End Try
        End Sub

        Private Sub pf_CreateCompany(ByVal strName As String, ByVal strNo As String, ByVal strYear As String, ByVal dtStart As Date, ByVal dtEnd As Date, ByVal strTransType As String)
            Dim strCompanyID As String
            Dim prmCompanyIDRet As New SqlParameter("@CompanyIDRet", SqlDbType.NVarChar, 50)
            prmCompanyIDRet.Direction = ParameterDirection.Output
            pf_Procedure("Finproc_M_CompanyProfileInsert", pf_Param("@CompanyID", SqlDbType.NVarChar, ""), pf_Param("@CurrentYear", SqlDbType.NVarChar, strYear),
                         pf_Param("@ParameterID", SqlDbType.NVarChar, strTransType), pf_Param("@CompanyNo", SqlDbType.NVarChar, strNo),
                         pf_Param("@CompanyName", SqlDbType.NVarChar, strName), prmCompanyIDRet)
            strCompanyID = CStr(prmCompanyIDRet.Value)

            ' The year, one quarter "1" over the whole year and a period for each month from the start date,
            ' the last one ending on the end date (clsYearEnd.vb CreateSystemPeriod).
            pf_Procedure("Finproc_M_YearInsert", pf_Param("@CompanyID", SqlDbType.NVarChar, strCompanyID), pf_Param("@FiscalYear", SqlDbType.NVarChar, strYear),
                         pf_Param("@StartDate", SqlDbType.DateTime, dtStart), pf_Param("@EndDate", SqlDbType.DateTime, dtEnd))
            pf_Procedure("Finproc_M_QuaterInsert", pf_Param("@CompanyID", SqlDbType.NVarChar, strCompanyID), pf_Param("@FiscalYear", SqlDbType.NVarChar, strYear),
                         pf_Param("@StartDate", SqlDbType.DateTime, dtStart), pf_Param("@EndDate", SqlDbType.DateTime, dtEnd), pf_Param("@Quater", SqlDbType.NVarChar, "1"))
            Dim iMonth As Integer = 0
            Dim dtTo As Date
            Do
                iMonth += 1
                Dim dtFrom As Date = dtStart.AddMonths(iMonth - 1)
                dtTo = dtFrom.AddMonths(1).AddDays(-1)
                If dtTo > dtEnd Then dtTo = dtEnd
                pf_Procedure("Finproc_M_PeriodInsert", pf_Param("@CompanyID", SqlDbType.NVarChar, strCompanyID), pf_Param("@FiscalYear", SqlDbType.NVarChar, strYear),
                             pf_Param("@StartDate", SqlDbType.DateTime, dtFrom), pf_Param("@EndDate", SqlDbType.DateTime, dtTo),
                             pf_Param("@Quater", SqlDbType.NVarChar, "1"), pf_Param("@FiscalMonth", SqlDbType.NVarChar, CStr(iMonth)))
            Loop While dtTo < dtEnd

            ' The groups that see the company: the built-in groups and the creator's group.
            Dim lGroups As New List(Of String) From {"1", "2"}
            If pGroupId <> "" AndAlso Not lGroups.Contains(pGroupId) Then lGroups.Add(pGroupId)
            For Each strGroup As String In lGroups
                pf_Procedure("Finproc_M_UserGroup_DetailsInsert", pf_Param("@GroupId", SqlDbType.NVarChar, strGroup), pf_Param("@CompanyId", SqlDbType.NVarChar, strCompanyID))
            Next

            ' The logins: 1 in group 1, 2 and every other login of the Admin group in group 2.
            Const INSERT_LOGIN As String = "INSERT INTO M_UserGroup_Access (GroupId, CompanyId, LoginId) VALUES (@GroupId, @CompanyId, @LoginId)"
            Dim lLogins As New List(Of String()) From {New String() {"1", "1"}, New String() {"2", "2"}}
            For Each dr As DataRow In pf_Select("SELECT DISTINCT LoginId FROM M_UserGroup_Access WHERE LoginId <> 1 AND LoginId <> 2 AND GroupId = 2").Rows
                lLogins.Add(New String() {"2", CStr(dr("LoginId"))})
            Next
            For Each strLogin As String() In lLogins
                SqlHelper.ExecuteNonQuery(pf_Connection(), CommandType.Text, INSERT_LOGIN, pf_Param("@GroupId", SqlDbType.Int, strLogin(0)),
                                          pf_Param("@CompanyId", SqlDbType.NVarChar, strCompanyID), pf_Param("@LoginId", SqlDbType.Int, strLogin(1)))
            Next

            ' The rights of groups 1 and 2: the template rows, skipping those the company already has.
            Const SELECT_ACCESS As String = "SELECT MenuCode, Ga_New, Ga_Save, Ga_Delete, Ga_View FROM M_GroupAccess WHERE GroupId = @GroupId AND CompanyId = @CompanyId"
            Dim dtTemplate As DataTable = pf_Select(SELECT_ACCESS, pf_Param("@GroupId", SqlDbType.Int, 1), pf_Param("@CompanyId", SqlDbType.NVarChar, "1"))
            For Each strGroup As String In New String() {"1", "2"}
                Dim lHave As New List(Of String)
                For Each dr As DataRow In pf_Select(SELECT_ACCESS, pf_Param("@GroupId", SqlDbType.Int, strGroup), pf_Param("@CompanyId", SqlDbType.NVarChar, strCompanyID)).Rows
                    lHave.Add(CStr(dr("MenuCode")).ToUpperInvariant())
                Next
                For Each dr As DataRow In dtTemplate.Rows
                    If Not lHave.Contains(CStr(dr("MenuCode")).ToUpperInvariant()) Then
                        lHave.Add(CStr(dr("MenuCode")).ToUpperInvariant())
                        pf_Procedure("Finproc_M_GroupAccessInsert", pf_Param("@GroupId", SqlDbType.NVarChar, strGroup), pf_Param("@MenuCode", SqlDbType.NVarChar, dr("MenuCode")),
                                     pf_Param("@Ga_New", SqlDbType.Bit, dr("Ga_New")), pf_Param("@Ga_Save", SqlDbType.Bit, dr("Ga_Save")),
                                     pf_Param("@Ga_Delete", SqlDbType.Bit, dr("Ga_Delete")), pf_Param("@Ga_View", SqlDbType.Bit, dr("Ga_View")),
                                     pf_Param("@CompanyId", SqlDbType.NVarChar, strCompanyID))
                    End If
                Next
            Next
        End Sub

        Private Function pf_Connection() As String
            Return modConnection.gf_ConnectionString(pConnection)
        End Function

        Private Function pf_Param(ByVal strName As String, ByVal dbType As SqlDbType, ByVal oValue As Object) As SqlParameter
            Dim prm As New SqlParameter(strName, dbType)
            prm.Value = oValue
            Return prm
        End Function

        Private Sub pf_Procedure(ByVal strName As String, ByVal ParamArray prms() As SqlParameter)
            SqlHelper.ExecuteNonQuery(pf_Connection(), CommandType.StoredProcedure, strName, prms)
        End Sub

        Private Function pf_Select(ByVal strSql As String, ByVal ParamArray prms() As SqlParameter) As DataTable
            Return SqlHelper.ExecuteDataset(pf_Connection(), CommandType.Text, strSql, prms).Tables(0)
        End Function
    End Class

End Namespace
