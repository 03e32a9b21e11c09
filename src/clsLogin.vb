#Region " Imports "
Imports FMergeUtilities
Imports FMergeWizard
Imports FMergeControl
Imports FMergeSecurity
Imports FMergerReport
Imports System.IO
#End Region
''' <summary>
''' Handles login-time checks for the application. It verifies credentials against M_User and
''' applies group menu rights from M_GroupAccess to a form's toolbar and tabs. It reads the local
''' license file and the server-mode XML file, and it enforces the network seat limit and the
''' database version. lDataset holds the last query result, gf_LoadSecurity fills myLicenseStructure
''' and FinVersion, and gf_LoadServerStandAlone fills myServerStandAlone.
''' </summary>
Public Class clsLogin
    Inherits clsData
    ''' <summary>
    ''' Shared by every query method in this class, so it only ever holds the result of the most
    ''' recent clsConnection.gf_ExecuteDataset call.
    ''' </summary>
    Public lDataset As DataSet
    ''' <summary>
    ''' Set by CheckPassword only when a matching M_User row is found; when no row matches it is
    ''' left unchanged.
    ''' </summary>
    Public ComparePwd As String

#Region " Registration Key "
    ''' <summary>
    ''' Filled by gf_LoadSecurity; gf_Login reads TrialVersion, and gf_NetworkCount reads ProductID
    ''' and ActivationKey.
    ''' </summary>
    Public myLicenseStructure As LicenseStructure
    Structure LicenseStructure
        Dim CompanyName As String
        Dim CompanyRegister As String
        Dim RegisterUser As String
        Dim RegisterEmail As String
        Dim RegisterUnique As String
        Dim RegisterKey As String
        Dim ProductID As String
        Dim TrialVersion As Boolean
        Dim ActivationKey As String
    End Structure
    ''' <summary>
    ''' Filled from the M_FinmergeServer table of FMerge_theme.xml by gf_LoadServerStandAlone;
    ''' IsNetwork picks the version label and decides whether gf_NetworkVersion checks the database.
    ''' </summary>
    Public myServerStandAlone As ServerStandAlone
    ''' <summary>
    ''' DETVersion from the license file's M_Version table, compared by gf_NetworkVersion with
    ''' Fin_Version in M_SystemSetting.
    ''' </summary>
    Private FinVersion As String
    Structure ServerStandAlone
        Dim IsNetwork As Boolean
        Dim ServerName As String
        Dim UserId As String
        Dim UserPassword As String
    End Structure
#End Region

    ''' <summary>
    ''' Doubles each single quote so a value can sit inside a quoted SQL literal, for example ab'c
    ''' becomes ab''c; every query in this class passes its values through here.
    ''' </summary>
    Private Shared Function SqlText(ByVal value As String) As String
        Return Replace(value, "'", "''")
    End Function

    ''' <summary>
    ''' This and the next four overrides have empty bodies, so the Boolean ones return False and
    ''' gf_RetrieveRecord returns Nothing.
    ''' </summary>
    Public Overrides Function gf_DeleteRecord() As Boolean
        'Nothing to implement
    End Function

    Public Overrides Function gf_IntializeForm() As Boolean
        'Nothing to implement
    End Function

    Public Overrides Function gf_RetrieveRecord() As DataSet
        'Nothing to implement
    End Function

    Public Overrides Function gf_SaveRecord() As Boolean
        'Nothing to implement
    End Function

    Public Overrides Function gf_Validate() As Boolean
        'Nothing to implement
    End Function

    ''' <summary>
    ''' Performs no checks: the Try block only returns True, and the Catch path reports the error
    ''' and falls through to the default False.
    ''' </summary>
    Public Overloads Function gf_Validate(ByRef inForm As M_Login) As Boolean
        Try

            Return True
        Catch ex As Exception
            gclsError.gf_ErrorHandler(ex, False)
        End Try
    End Function

    ''' <summary>
    ''' Two-stage check: CheckPassword loads the stored password into ComparePwd, then a second
    ''' M_User query fetches LoginId and GroupId. On success the user, password, group and login-id
    ''' globals are set and company selection is shown modally, so this call does not return until
    ''' that dialog closes. No path returns a value, so the result is always False.
    ''' </summary>
    Public Overloads Function gf_RetrieveRecord(ByRef inForm As M_Login, ByRef UserID As String, ByRef Password As String) As Boolean
        Dim dtTable As DataTable
        Dim Result As DialogResult
        Dim MainScreen As M_CompanySelection
        Dim ErrorBox As DialogResult

        Try
            CheckPassword(UserID, Password)

            ' On mismatch only the InvalidLogin message is shown and no further query runs.
            If ComparePwd <> Password Then
                Result = gclsError.gf_ErrorHandler("InvalidLogin", MessageBoxButtons.OK, MessageBoxIcon.Error, True)
            Else

                lDataset = clsConnection.gf_ExecuteDataset("select LoginId, UserLogin,UserPassword,GroupId From M_User WHERE UserLogin ='" & SqlText(UserID) & "' AND UserPassword='" & SqlText(Password) & "'")

                dtTable = lDataset.Tables(0)

                ' If several rows match, only the first supplies GroupId and LoginId.
                If dtTable.Rows.Count > 0 Then
                    gUserKeyIn = UserID
                    gUserPasswrdKeyIn = Password
                    gGroupId = dtTable.Rows(0).Item("GroupId")
                    gLoginId = dtTable.Rows(0).Item("LoginId")
                    ' The login form is hidden rather than closed, so it stays alive while
                    ' ShowDialog blocks on the company selection screen.
                    inForm.Hide()
                    MainScreen = New M_CompanySelection
                    MainScreen.ShowDialog()

                Else
                    ErrorBox = gclsError.gf_ErrorHandler("InvalidLogin", MessageBoxButtons.OK, MessageBoxIcon.Error, True)
                    If ErrorBox = Windows.Forms.DialogResult.Cancel Then Exit Try


                End If
                dtTable = Nothing
            End If

        Catch ex As Exception
            gclsError.gf_ErrorHandler(ex, False)

        End Try

    End Function

    ''' <summary>
    ''' Applies one menu code's group rights to a form. It finds the ToolStrip and FMerge_TabControl
    ''' among the form's direct children, then queries M_GroupAccess by group, menu code and
    ''' gCompanyID. It then branches into report screens, import and export tools, two save-only
    ''' screens, and all other screens. Toolbar items are addressed by index, so each form's toolbar
    ''' order must match these indexes. The function has no return type and returns Nothing.
    ''' </summary>
    Public Function gf_Login(ByRef inForm As Form, ByVal strText As String, ByRef GroupId As String)
        Dim ctrl As Control
        Dim ts As ToolStrip
        Dim tabControl As TabControl
        Dim strViewOnly As String()
        Dim dtTable As DataTable
        Dim IntIndex As Integer
        Dim NewIndex As Integer
        Dim SaveIndex As Integer
        Dim ViewIndex As Integer


        ReDim strViewOnly(1)
        ' Only top-level controls are scanned; if a form has more than one toolbar or tab control,
        ' the last one found is used.
        For Each ctrl In inForm.Controls
            Select Case True
                Case TypeOf ctrl Is ToolStrip
                    ts = ctrl
                Case TypeOf ctrl Is FMerge_TabControl
                    tabControl = ctrl
            End Select
        Next


        lDataset = clsConnection.gf_ExecuteDataset("select * From M_GroupAccess WHERE GroupId ='" & SqlText(GroupId) & "' AND MenuCode='" & SqlText(strText) & "'AND CompanyID = '" & SqlText(gCompanyID) & "'")
        ' Report screens: toolbar items 0 and 1 both follow Ga_View.
        If strText = "Rpt_Others" Or strText = "Rpt_BalancingAllowanceCharges" Or strText = "Rpt_CapitalAllowance" Or strText = "Rpt_ChargeableIncome" _
       Or strText = "Rpt_DeferredTaxationSum" Or strText = "Rpt_Schedule0" Or strText = "Rpt_TaxationSummary" Or strText = "Rpt_EquityMovement" Or strText = "Rpt_FinanceLeaseCreditor" Or strText = "Rpt_QualifyingAndNon" _
       Or strText = "Rpt_EquityMovementDetailsSummary" Or strText = "Rpt_CurrentTaxationLiabilities" Or strText = "Rpt_Section108" Or strText = "Rpt_NonDeductibleExpensesTD" Or strText = "Rpt_DeferredIncome" Or strText = "Rpt_ExpendituresUnrealisedGain" _
       Or strText = "Rpt_NonBusinessIncome" Or strText = "Rpt_TaxWrittenDownSummary" Or strText = "Rpt_IndustrialAdjustmentAllowanceSummary" Or strText = "Rpt_ReinvestmentAllowanceSummary" Or strText = "Rpt_InvestmentTaxAllowanceSummary" _
       Or strText = "Rpt_CapitalAllowanceSum" Or strText = "Rpt_IndustrialAdjustmentAllowanceDeductibleSummary" Or strText = "Rpt_InvestmentTaxAllowanceDeductibleSummary" Or strText = "Rpt_ReinvestmentAllowanceDeductibleSummary" Then

            dtTable = lDataset.Tables(0)
            If dtTable.Rows.Count > 0 Then
                ' Each loop in this method exits after its first pass, so only the first access
                ' row is ever applied.
                For IntIndex = 0 To dtTable.Rows.Count - 1

                    ts.Items(0).Enabled = dtTable.Rows(IntIndex)("Ga_View")
                    ts.Items(1).Enabled = dtTable.Rows(IntIndex)("Ga_View")
                    Exit For
                Next

            End If
            dtTable = Nothing
        ElseIf strText = "T_Import" Or strText = "T_Export" Or strText = "T_ErrorReport" Or strText = "T_ImportQualifyingAndNon" Or strText = "T_CapitalAllowanceDetail" Or strText = "T_GenerateTemplate" Then
            ' Import and export tools: a trial license disables item 0 whatever the group rights
            ' are, otherwise item 0 follows Ga_View. If the license file cannot be read,
            ' gf_LoadSecurity returns False and the toolbar is left as it was.
            If gf_LoadSecurity() Then
                If myLicenseStructure.TrialVersion = True Then
                    ts.Items(0).Enabled = False
                Else
                    dtTable = lDataset.Tables(0)

                    If dtTable.Rows.Count > 0 Then
                        For NewIndex = 0 To dtTable.Rows.Count - 1

                            ts.Items(0).Enabled = dtTable.Rows(NewIndex)("Ga_View")
                            Exit For

                        Next

                    End If
                    dtTable = Nothing
                End If

            End If

        ElseIf strText = "M_ComputationDepreciation" Or strText = "M_UserUtility" Then

            ' For these two screens item 0 follows Ga_Save instead of Ga_New.
            dtTable = lDataset.Tables(0)
            If dtTable.Rows.Count > 0 Then
                For SaveIndex = 0 To dtTable.Rows.Count - 1

                    ts.Items(0).Enabled = dtTable.Rows(SaveIndex)("Ga_Save")
                    Exit For

                Next

            End If
            dtTable = Nothing
        Else
            ' Other screens: items 0 to 2 follow Ga_New, Ga_Save and Ga_Delete.
            dtTable = lDataset.Tables(0)
            If dtTable.Rows.Count > 0 Then
                For ViewIndex = 0 To dtTable.Rows.Count - 1

                    ts.Items(0).Enabled = dtTable.Rows(ViewIndex)("Ga_New")
                    ts.Items(1).Enabled = dtTable.Rows(ViewIndex)("Ga_Save")
                    ts.Items(2).Enabled = dtTable.Rows(ViewIndex)("Ga_Delete")
                    strViewOnly(0) = dtTable.Rows(ViewIndex)("Ga_View")
                    ' When Ga_View is False, item 5 is enabled and the TabpSummary page is
                    ' removed; when it is True, both are left as they were.
                    If Not CType(strViewOnly(0), Boolean) Then
                        ts.Items(5).Enabled = True
                        tabControl.Controls.RemoveByKey("TabpSummary")
                    End If
                    Exit For
                Next
            Else
                ' With no access row at all, only item 5 stays usable. If the first tab is
                ' selected, selection moves to the second before TabpSummary is removed; if
                ' another tab is already selected, the summary tab remains.
                ts.Items(0).Enabled = False ' We do not allow new in Main Sumamry 
                ts.Items(1).Enabled = False
                ts.Items(2).Enabled = False
                ts.Items(5).Enabled = True

                If tabControl.SelectedIndex = 0 Then
                    tabControl.SelectedIndex = 1
                    tabControl.Controls.RemoveByKey("TabpSummary")
                End If

            End If
            dtTable = Nothing
        End If

    End Function

    ''' <summary>
    ''' Matches on both login and password, so a row comes back only when both agree, and ComparePwd
    ''' then holds the stored password. The result is ComparePwd as Object; after an exception the
    ''' error is reported and Nothing is returned.
    ''' </summary>
    Public Function CheckPassword(ByVal UserID As String, ByVal sPassword As String)
        Dim dtTable As DataTable
        Try


            lDataset = clsConnection.gf_ExecuteDataset("select UserPassword From M_User WHERE UserLogin ='" & SqlText(UserID) & "' AND UserPassword='" & SqlText(sPassword) & "'")

            dtTable = lDataset.Tables(0)

            If dtTable.Rows.Count > 0 Then ComparePwd = CStr(dtTable.Rows(0).Item("UserPassword"))
            dtTable = Nothing
            Return ComparePwd
        Catch ex As Exception
            gclsError.gf_ErrorHandler(ex, False)
        End Try
    End Function

#Region " Loading Security "
    ''' <summary>
    ''' Reads FMerge_security.lic from the startup folder as DataSet XML. Each row overwrites
    ''' myLicenseStructure, so the last row wins, and each M_Version row overwrites FinVersion in
    ''' the same way. Returns True on success; a missing file or column shows the exception text and
    ''' returns False.
    ''' </summary>
    Private Function gf_LoadSecurity() As Boolean
        Dim ds As DataSet, PathValue As String, FileStream As FileStream
        Dim DataRecord As DataRow
        Dim InstructorTable As Object
        Dim CourseTable As Object
        Try
            InstructorTable = New DataTable
            CourseTable = New DataTable

            ds = New DataSet
            PathValue = Application.StartupPath & "\FMerge_Security.lic"
            FileStream = New FileStream(PathValue, FileMode.Open)
            Try
                ' A parse error is shown but not rethrown, and the stream is still closed. If the
                ' table is then absent, IndexOf gives -1 and the lookup below throws into the
                ' outer Catch.
                ds.ReadXml(FileStream)
            Catch et As Exception
                MsgBox(et.ToString)

            End Try
            FileStream.Close()
            FileStream.Dispose()


            InstructorTable = ds.Tables(ds.Tables.IndexOf("M_SecurityInformation"))

            ' The loop counts and reads rows from the DataSet's first table, reached through
            ' InstructorTable.DataSet, so M_SecurityInformation must be the first table in the
            ' file.
            For intIndex As Integer = 0 To ds.Tables(0).Rows.Count - 1
                DataRecord = InstructorTable.DataSet.Tables(0).Rows(intIndex)
                With DataRecord
                    Me.myLicenseStructure.CompanyName = .Item("CompanyName")
                    Me.myLicenseStructure.CompanyRegister = .Item("CompanyRegister")
                    Me.myLicenseStructure.RegisterUser = .Item("RegisterUser")
                    Me.myLicenseStructure.RegisterEmail = .Item("RegisterEmail")
                    Me.myLicenseStructure.RegisterUnique = .Item("RegisterUnique")
                    Me.myLicenseStructure.RegisterKey = .Item("RegisterKey")
                    Me.myLicenseStructure.ProductID = .Item("ProductID")
                    Me.myLicenseStructure.ActivationKey = .Item("ActivationKey")
                    ' TrialVersion is read as text and converted to Boolean, so values such as
                    ' True or false are accepted.
                    Me.myLicenseStructure.TrialVersion = CType(CType(.Item("TrialVersion"), String), Boolean)
                End With
            Next

            ''''''''''''''''''''''''''''''''''''''''''
            ' Version Table '
            ''''''''''''''''''''''''''''''''''''''''''
            CourseTable = ds.Tables(ds.Tables.IndexOf("M_Version"))
            For intIndex As Integer = 0 To CType(CourseTable.Rows.Count() - 1, Integer)
                DataRecord = CourseTable.DataSet.Tables("M_Version").Rows(intIndex)
                With DataRecord
                    Me.FinVersion = .Item("DETVersion")

                End With
            Next
            Return True

        Catch et As Exception
            MsgBox(et.ToString)
        End Try

    End Function
#End Region

    ''' <summary>
    ''' Seat check for network logins. It loads the license, publishes ProductID as gActivationKey
    ''' and returns True at once when ActivationKey is empty. Otherwise it deletes any
    ''' M_SystemNetwork row for this ProductID, counts the remaining rows against Fin_Network, and
    ''' inserts this key only when a seat is free.
    ''' </summary>
    Function gf_NetworkCount() As Boolean

        Try

            gf_LoadSecurity()

            gActivationKey = myLicenseStructure.ProductID
            If myLicenseStructure.ActivationKey = "" Then
                Return True
            End If

            Dim strSQL As String, MyDataSet As DataSet
            MyDataSet = clsConnection.gf_ExecuteDataset("Select * FROM M_SystemNetwork WHERE LogInKey='" & SqlText(myLicenseStructure.ProductID) & "'")

            ' Deleting this key's own row first means the same installation logging in again is
            ' not counted against its own seat.
            If MyDataSet.Tables(0).Rows.Count > 0 Then
                strSQL = "DELETE FROM M_SystemNetwork WHERE LogInKey='" & SqlText(myLicenseStructure.ProductID) & "'"
                clsConnection.gf_ExecuteDataset(strSQL)
            End If

            strSQL = "SELECT COUNT(LogInKey) AS LogIn,(SELECT Fin_Network FROM M_SystemSetting) AS AllowLogIn FROM M_SystemNetwork"
            MyDataSet = clsConnection.gf_ExecuteDataset(strSQL)

            If MyDataSet.Tables(0).Rows.Count > 0 Then
                With MyDataSet.Tables(0)
                    ' Example: with 3 rows and Fin_Network 3, 3 + 1 > 3, so InvalidNetwork is
                    ' shown and False is returned; with Fin_Network 4 the key is inserted. When
                    ' the limit evaluates to 0 or less, the check passes without recording a row.
                    If clsExtended.IsDBNumberNull(.Rows(0).Item("LogIn").ToString) + 1 > clsExtended.IsDBNumberNull(.Rows(0).Item("AllowLogIn").ToString) Then

                        If clsExtended.IsDBNumberNull(.Rows(0).Item("AllowLogIn").ToString) > 0 Then
                            Dim myErrorBox As DialogResult
                            myErrorBox = gclsError.gf_ErrorHandler("InvalidNetwork", MessageBoxButtons.OK, MessageBoxIcon.Error, True)
                            Return False

                        End If
                    Else
                        strSQL = "INSERT INTO M_SystemNetwork (LogInKey) VALUES ('" & SqlText(myLicenseStructure.ProductID) & "')"
                        clsConnection.gf_ExecuteDataset(strSQL)
                    End If
                End With
            End If

            Return True
        Catch ex As Exception
            ' After the message the function falls through to the default False.
            MsgBox(ex.ToString)
        End Try
    End Function

    ''' <summary>
    ''' Only in network mode does this compare FinVersion with Fin_Version in M_SystemSetting,
    ''' refusing with InvalidVersion on a mismatch. Standalone mode and an empty settings table both
    ''' pass, and any exception returns False without a message. IsNetwork and FinVersion must
    ''' already be loaded by gf_LoadServerStandAlone and gf_LoadSecurity, or their defaults are
    ''' compared.
    ''' </summary>
    Function gf_NetworkVersion(ByRef inForm As M_Login) As Boolean

        Try

            If myServerStandAlone.IsNetwork = True Then
                Dim strSQL As String, MyDataSet As DataSet
                strSQL = "SELECT Fin_Version FROM M_SystemSetting"
                MyDataSet = clsConnection.gf_ExecuteDataset(strSQL)

                If MyDataSet.Tables(0).Rows.Count > 0 Then
                    If FinVersion <> clsExtended.IsDBStrNull(MyDataSet.Tables(0).Rows(0).Item("Fin_Version")) Then
                        Dim myErrorBox As DialogResult
                        myErrorBox = gclsError.gf_ErrorHandler("InvalidVersion", MessageBoxButtons.OK, MessageBoxIcon.Error, True)
                        Return False
                    End If
                End If
            End If

            Return True
        Catch ex As Exception
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Reads FMerge_theme.xml from the startup folder and copies the first M_FinmergeServer row
    ''' into myServerStandAlone. With no rows the fields keep their earlier values and True is still
    ''' returned; failures show the exception text and return False.
    ''' </summary>
    Private Function gf_LoadServerStandAlone() As Boolean
        Dim ds As DataSet, PathValue As String, FileStream As FileStream

        Dim DataRecord As DataRow
        Dim FMergeTable As Object

        Try
            FMergeTable = New DataTable
            ds = New DataSet
            PathValue = Application.StartupPath & "\FMerge_theme.xml"
            FileStream = New FileStream(PathValue, FileMode.Open)
            Try
                ds.ReadXml(FileStream)
            Catch et As Exception
                MsgBox(et.ToString)
            End Try
            FileStream.Close()
            FileStream.Dispose()

            FMergeTable = ds.Tables(ds.Tables.IndexOf("M_FinmergeServer"))
            If FMergeTable.Rows.Count > 0 Then
                With FMergeTable.Rows(0)
                    Me.myServerStandAlone.IsNetwork = CType(.Item("IsNetwork"), Boolean)
                    Me.myServerStandAlone.ServerName = .Item("ServerName")
                    Me.myServerStandAlone.UserId = .Item("UserId")
                    Me.myServerStandAlone.UserPassword = .Item("UserPassword")

                End With
            End If


            Return True

        Catch et As Exception
            MsgBox(et.ToString)
        End Try

    End Function

    ''' <summary>
    ''' Loads server settings first so IsNetwork is current before choosing the label. A failed load
    ''' leaves IsNetwork at its earlier value, which is False at first, so the standalone label
    ''' appears. The function returns the default False.
    ''' </summary>
    Overloads Function gf_IntializeForm(ByRef lblVersion As TextBox) As Boolean
        Try
            gf_LoadServerStandAlone()
            If myServerStandAlone.IsNetwork = True Then
                lblVersion.Text = "Server Version 3.1.1"
            Else
                lblVersion.Text = "Standalone Version 3.1.1"
            End If
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try

    End Function
End Class
