Imports System.Data.SqlClient
Imports System.IO
Imports System.Xml
Imports FMergeControl.modGlobal
Imports FMergeUtilities
Imports FinDefTax.globalModule

''' <summary>
''' Builds and holds the shared SQL Server connection string and runs queries against it for the
''' rest of the program. One of the two loaders must run first. Each reads the first row of the
''' M_FinmergeServer table from FMerge_theme.xml beside the executable and sets the shared
''' strConnection, either to a named server with a SQL login or to a local SQL Express database
''' file. The shared execute helpers then pass that string to SqlHelper, and
''' ChangeGlobalModuleLoginId uses it to check the typed-in login and fill the global login and
''' group IDs.
''' </summary>
Public Class clsConnection
    ''' <summary>
    ''' Catalog name used on a named server; the local connection instead attaches the matching .mdf
    ''' file from the data directory.
    ''' </summary>
    Public strDbFilename = "DETv1.1"
    Public strDbFilenameLocal = "DETv1.1.mdf"

    ''' <summary>
    ''' Shared by every instance and by the shared helpers; it stays Nothing until one of the
    ''' loaders has run.
    ''' </summary>
    Public Shared strConnection As String

    ''' <summary>
    ''' Runs strSQL as plain command text on the shared connection and returns all result sets in
    ''' one DataSet.
    ''' </summary>
    Public Shared Function gf_ExecuteDataset(ByVal strSQL As String) As DataSet
        Return SqlHelper.ExecuteDataset(strConnection, CommandType.Text, strSQL)
    End Function

    ''' <summary>
    ''' Returns what SqlHelper.ExecuteNonQuery gives, typed as Object, which is the affected row
    ''' count.
    ''' </summary>
    Public Shared Function gf_ExecuteStoredProcedure(ByVal commandType As CommandType, ByVal commandText As String, ByVal ParamArray commandParameters() As SqlParameter) As Object
        Return SqlHelper.ExecuteNonQuery(strConnection, commandType, commandText, commandParameters)
    End Function


    ''' <summary>
    ''' commandType is accepted but not passed on; the SqlHelper overload used here takes only the
    ''' command text and the parameters.
    ''' </summary>
    Public Shared Function gf_ExecuteStoredProcedureDataSet(ByVal commandType As CommandType, ByVal commandText As String, ByVal ParamArray commandParameters() As SqlParameter) As DataSet
        Try
            Return SqlHelper.ExecuteDataset(strConnection, commandText, commandParameters)
        Catch ex As Exception
            If Not ex Is Nothing Then
                While ex.Message.GetHashCode <> 0
                    System.Threading.Thread.Sleep(5000)
                    ex = Nothing 'RESET EXCEPTION
                    Dim oResult As Object = SqlHelper.ExecuteDataset(strConnection, commandText, commandParameters)
                    If ex Is Nothing Then
                        Return DirectCast(oResult, DataSet)
                    End If
                End While
            End If
        End Try
    End Function


    ''' <summary>
    ''' Reads the server settings and sets strConnection according to the network flag. Returns True
    ''' once the string is set, and False when the settings table is empty or reading fails.
    ''' </summary>
    Public Function LoadConnectionInfomation() As Boolean
        Dim dtServer As New DataTable
        Dim strFilePath As String
        Dim M_SeverReg As M_SeverReg

        Dim dsServer As New DataSet
        Dim drServer As DataRow
        strFilePath = Application.StartupPath & "\FMerge_theme.xml"

        ' The stream opens before the Try, so a missing settings file raises to the caller instead
        ' of reaching the handler below.
        Dim fsReadXml As New System.IO.FileStream(strFilePath, System.IO.FileMode.Open)

        Try
            dsServer.ReadXml(fsReadXml)
            fsReadXml.Close()
            ' IndexOf gives -1 when the table is absent, so this lookup then throws into the
            ' Catch.
            dtServer = dsServer.Tables(dsServer.Tables.IndexOf("M_FinmergeServer"))

            If dtServer.Rows.Count > 0 Then
                drServer = dtServer.Rows(0)
                ' Columns are read by position: 0 is the network flag, 1 the server name, 2 the
                ' user ID and 3 the password.
                myServer.IsNetwork = drServer(0)
                myServer.ServerName = drServer(1).ToString
                myServer.UserId = drServer(2).ToString
                myServer.UserPassword = drServer(3).ToString
                drServer = Nothing

                If myServer.IsNetwork Then
                    ' Network mode uses the named server and fixed catalog, with a SQL login built
                    ' from the stored user and password.
                    strConnection = "Data Source=" & myServer.ServerName & ";Initial Catalog=" & strDbFilename & ";User ID=" & myServer.UserId & ";Password=" & myServer.UserPassword
                Else
                    ' Local mode attaches the .mdf file on the local SQL Express instance and uses
                    ' Windows authentication.
                    strConnection = "Data Source=.\SQLEXPRESS;AttachDbFilename=|DataDirectory|" & strDbFilenameLocal & ";Integrated Security=True;Connect Timeout=30;User Instance=False"
                End If
                Return True
            Else
                ' No server is stored yet, so the function returns False and lets the user
                ' register one in M_SeverReg.
                LoadConnectionInfomation = False
                M_SeverReg = New M_SeverReg
                M_SeverReg.ShowDialog()
            End If
        Catch bError As Exception
            fsReadXml.Close()
            gclsError.gf_ErrorHandler(bError, True)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Works like LoadConnectionInfomation but ignores the network flag. Any non-empty server name
    ''' is tried first and tested live, with the local database as the fallback. Returns True even
    ''' when the settings table has no rows.
    ''' </summary>
    Public Function SelCompLoadConnectionInfomation() As Boolean
        Dim dtServer As New DataTable
        Dim strFilePath As String
        Dim MsgResult As DialogResult
        Dim drServer As DataRow
        Dim M_ConnServer As M_ConnServer
        Dim dsServer As New DataSet
        strFilePath = Application.StartupPath & "\FMerge_theme.xml"

        Dim fsReadXml As New System.IO.FileStream(strFilePath, System.IO.FileMode.Open)

        Try
            dsServer.ReadXml(fsReadXml)
            fsReadXml.Close()
            dtServer = dsServer.Tables(dsServer.Tables.IndexOf("M_FinmergeServer"))

            If dtServer.Rows.Count > 0 Then
                drServer = dtServer.Rows(0)
                myServer.IsNetwork = drServer(0)
                myServer.ServerName = drServer(1).ToString
                myServer.UserId = drServer(2).ToString
                myServer.UserPassword = drServer(3).ToString
                drServer = Nothing

                If myServer.ServerName <> "" Then
                    strConnection = "Data Source=" & myServer.ServerName & ";Initial Catalog=" & strDbFilename & ";User ID=" & myServer.UserId & ";Password=" & myServer.UserPassword
                    ' Connser records which database was chosen: 0 for the named server and 1 for
                    ' the local fallback.
                    Connser = 0
                    ' If the live test fails, the NoConn message is shown before switching to the
                    ' local connection string.
                    If Not CheckConnectionString(strConnection) Then
                        MsgResult = gclsError.gf_ErrorHandler("NoConn", MessageBoxButtons.OK, MessageBoxIcon.Error, True)
                        strConnection = "Data Source=.\SQLEXPRESS;AttachDbFilename=|DataDirectory|" & strDbFilenameLocal & ";Integrated Security=True;Connect Timeout=30;User Instance=False"
                        Connser = 1

                    End If

                Else
                    ' No server name is stored, so the user picks one in M_ConnServer;
                    ' strConnection keeps its earlier value.
                    M_ConnServer = New M_ConnServer
                    M_ConnServer.ShowDialog()
                End If
            End If

            Return True
        Catch bError As Exception
            fsReadXml.Close()
            SelCompLoadConnectionInfomation = False
            gclsError.gf_ErrorHandler(bError, True)
        End Try
    End Function

    ''' <summary>
    ''' Runs a trivial query; any exception, whether from the login, the network or a timeout,
    ''' counts as failure. The ByRef string is never changed.
    ''' </summary>
    Private Function CheckConnectionString(ByRef strConnection As String) As Boolean
        Dim bnCheck As Boolean
        Try
            SqlHelper.ExecuteNonQuery(strConnection, CommandType.Text, "SELECT 1")
            bnCheck = True
        Catch ex As Exception
            bnCheck = False
        End Try
        Return bnCheck
    End Function

    ''' <summary>
    ''' Looks up the globally stored login and password. On a match it copies GroupId and LoginId
    ''' into globals and returns True; otherwise it returns False and sends the user back through
    ''' the login dialog.
    ''' </summary>
    Public Function ChangeGlobalModuleLoginId(ByRef inform As M_CompanySelection) As Boolean
        Dim dsUser As DataSet
        Dim myTable As DataTable
        Dim M_Login As M_Login
        Dim resp As DialogResult
        Try
            ChangeGlobalModuleLoginId = True
            ' If() turns a Nothing login or password into an empty string, so both parameters
            ' always carry a value.
            dsUser = SqlHelper.ExecuteDataset(strConnection, CommandType.Text, "select LoginId, UserLogin,UserPassword,GroupId From M_User WHERE UserLogin = @UserLogin AND UserPassword = @UserPassword", New SqlParameter("@UserLogin", If(gUserKeyIn, "")), New SqlParameter("@UserPassword", If(gUserPasswrdKeyIn, "")))
            myTable = dsUser.Tables(0)
            If myTable.Rows.Count > 0 Then
                ' If several users match, only the first row is used.
                gGroupId = myTable.Rows(0)("GroupId")
                gLoginId = myTable.Rows(0)("LoginId")
            Else
                resp = gclsError.gf_ErrorHandler("InvalidLogin", MessageBoxButtons.OK, MessageBoxIcon.Error, True)
                ChangeGlobalModuleLoginId = False
                ' Closes the company selection form, then keeps the main window disabled until the
                ' modal login dialog returns.
                inform.Hide()
                inform.Close()
                mdiMain.Enabled = False
                M_Login = New M_Login
                mdiMain.Hide()
                mdiMain.Show()
                M_Login.ShowDialog()
                mdiMain.Enabled = True
            End If
            myTable = Nothing
        Catch ex As Exception
            ChangeGlobalModuleLoginId = False
            gclsError.gf_ErrorHandler(ex, False)
        End Try
    End Function
End Class
