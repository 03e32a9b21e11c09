Imports System.IO
Imports System.Data.SqlClient

Public Class M_SeverReg
    ''' <summary>
    ''' Shared license record filled by gf_LoadSecurity and read by CheckProductCode, so every
    ''' instance of the form sees the values loaded last.
    ''' </summary>
    Public Shared myLicenseStructure As New LicenseStructure
    ''' <summary>
    ''' Declared without a type, so it holds an Object; CheckConnectionString passes it through CStr
    ''' to use it as the initial catalog.
    ''' </summary>
    Public strDbFilename = "DETv1.1"
    ''' <summary>
    ''' CheckConnectionString assigns this before it runs its test query, so the string is kept even
    ''' when the test fails.
    ''' </summary>
    Public Shared strConnection As String
    Public Structure LicenseStructure
        Public CompanyName As String
        Public CompanyRegister As String
        Public RegisterUser As String
        Public RegisterEmail As String
        Public RegisterUnique As String
        Public RegisterKey As String
        Public ProductID As String
        Public TrialVersion As Boolean
        Public ActivationKey As String
    End Structure

    ''' <summary>
    ''' gf_LoadSecurity must run first, because CheckProductCode reads ActivationKey from the shared
    ''' record that it fills.
    ''' </summary>
    Private Sub M_SeverReg_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        gf_LoadSecurity()
        CheckProductCode()
    End Sub

    ''' <summary>
    ''' Both radio buttons share this handler, and the second If overrides the first, so the final
    ''' enabled state of the three fields depends only on rbtnNetwork.
    ''' </summary>
    Private Sub rbtnLocal_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbtnLocal.CheckedChanged, rbtnNetwork.CheckedChanged
        If rbtnLocal.Checked = True Then
            txtServerName.Enabled = False
            txtServerUserId.Enabled = False
            txtServerPassword.Enabled = False
        Else
            txtServerName.Enabled = True
            txtServerUserId.Enabled = True
            txtServerPassword.Enabled = True
        End If
        If rbtnNetwork.Checked = True Then
            txtServerName.Enabled = True
            txtServerUserId.Enabled = True
            txtServerPassword.Enabled = True
        Else
            txtServerName.Enabled = False
            txtServerUserId.Enabled = False
            txtServerPassword.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Appends one row to the M_FinmergeServer table in FMerge_theme.xml, rewrites the whole file
    ''' and closes the form.
    ''' </summary>
    Sub CreateNewServer()
        Dim drNew As DataRow
        Dim sourceData As New DataTable
        Dim strXMLFile As String
        Dim fileStream As FileStream
        Dim Source As New DataSet
        strXMLFile = Application.StartupPath & "\FMerge_theme.xml"
        fileStream = New System.IO.FileStream(strXMLFile, System.IO.FileMode.Open)
        Try
            Source.ReadXml(fileStream)
            ' The read stream is closed here so that WriteXml below can open the same path for
            ' writing.
            fileStream.Close()
            sourceData = Source.Tables(Source.Tables.IndexOf("M_FinmergeServer"))
            With sourceData
                drNew = .DataSet.Tables("M_FinmergeServer").NewRow
                With drNew
                    ' IsNetwork records which mode was chosen, while the three text values are
                    ' stored in either mode, including when their boxes are disabled.
                    If rbtnNetwork.Checked = True Then
                        .Item("IsNetwork") = True
                    Else : .Item("IsNetwork") = False
                    End If
                    .Item("ServerName") = txtServerName.Text
                    .Item("UserId") = txtServerUserId.Text
                    .Item("UserPassword") = txtServerPassword.Text
                End With
                .DataSet.Tables("M_FinmergeServer").Rows.Add(drNew)
            End With
            ' WriteSchema writes the schema with the data, so a later ReadXml rebuilds the same
            ' tables and column types.
            Source.WriteXml(strXMLFile, XmlWriteMode.WriteSchema)
            Me.Close()
        Catch ex As Exception
            fileStream.Close()
            gclsError.gf_ErrorHandler(ex, True)
        End Try
    End Sub

    ''' <summary>
    ''' Only network mode can fail: a blank server name sets an error on the shared ErrorProvider
    ''' and returns False, while local mode always returns True.
    ''' </summary>
    Private Function FormValidate() As Boolean
        FormValidate = True
        If rbtnNetwork.Checked = True Then
            If txtServerName.Text = "" Then
                mdiMain.ErrorProvider.SetError(Me.txtServerName, clsError.resourcesError.GetString("ServerBlank"))
                FormValidate = False
            End If
        End If

    End Function

    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        If FormValidate() = True Then
            CreateNewServer()
            ' CreateNewServer has already closed the form before the whole application restarts.
            System.Windows.Forms.Application.Restart()
        End If
    End Sub

    ''' <summary>
    ''' A successful test hides Check and shows OK, so OK only becomes reachable in network mode
    ''' after a working connection. On failure, OK leaves the dialog open for another try and Cancel
    ''' closes it, and in both cases Check stays visible.
    ''' </summary>
    Private Sub btnCheck_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCheck.Click
        If FormValidate() = True Then
            If CheckConnectionString() = False Then
                Select Case gclsError.gf_ErrorHandler("ErrorConn2", MessageBoxButtons.OKCancel, MessageBoxIcon.Information, True)
                    Case Windows.Forms.DialogResult.OK

                    Case Windows.Forms.DialogResult.Cancel
                        Me.Close()
                End Select
                Me.btnCheck.Visible = True
                Me.btnOk.Visible = False
            Else
                mdiMain.ErrorProvider.Clear()
                Me.btnCheck.Visible = False
                Me.btnOk.Visible = True
            End If
        End If
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Reads FMerge_Security.lic as an XML DataSet and copies each row's fields into
    ''' myLicenseStructure, so with several rows the last one wins. It returns True only when
    ''' nothing throws; otherwise it shows the exception text and returns the default False.
    ''' </summary>
    Public Function gf_LoadSecurity() As Boolean
        Try
            Dim drFill As DataRow
            Dim sourceRecord As Object = New System.Data.DataTable
            Dim Source As New DataSet
            Dim strXMLFile As String
            Dim fileStream As FileStream
            strXMLFile = Application.StartupPath & "\FMerge_Security.lic"
            fileStream = New System.IO.FileStream(strXMLFile, System.IO.FileMode.Open)
            Try
                Source.ReadXml(fileStream)
            Catch ex As Exception
                MsgBox(ex.ToString)
            End Try
            fileStream.Close()
            fileStream.Dispose()
            sourceRecord = Source.Tables(Source.Tables.IndexOf("M_SecurityInformation"))
            Dim I As Integer
            With Source.Tables.Item(0)
                For I = 0 To .Rows.Count - 1
                    drFill = sourceRecord.DataSet.Tables(0).Rows(I)
                    With drFill
                        myLicenseStructure.CompanyName = .Item("CompanyName")
                        myLicenseStructure.CompanyRegister = .Item("CompanyRegister")
                        myLicenseStructure.RegisterUser = .Item("RegisterUser")
                        myLicenseStructure.RegisterEmail = .Item("RegisterEmail")
                        myLicenseStructure.RegisterUnique = .Item("RegisterUnique")
                        myLicenseStructure.RegisterKey = .Item("RegisterKey")
                        myLicenseStructure.ProductID = .Item("ProductID")
                        myLicenseStructure.ActivationKey = .Item("ActivationKey")
                        ' The stored value goes through CStr and then CBool, so text such as
                        ' "True" or "False" becomes a Boolean.
                        myLicenseStructure.TrialVersion = CBool(CStr(.Item("TrialVersion")))
                    End With
                Next
            End With
            gf_LoadSecurity = True
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Function

    ''' <summary>
    ''' Chooses the layout from characters 6 to 8 of ActivationKey (Mid is 1-based). For example,
    ''' "ABCDE334XY" gives "334" and the client layout, which requires a server. Any other value,
    ''' including a key shorter than 8 characters, gives the standalone layout.
    ''' </summary>
    Private Function CheckProductCode()
        If Mid(myLicenseStructure.ActivationKey, 6, 3) = "334" Then
            Label16.Text = "Please specify server database location for " + vbCrLf + "FinDeferTax Client version"
            Label20.Visible = True
            Label20.Text = "If you want to upgrade the current system to server control," + vbCrLf + "Please goto Start -> All Programs ->  " + vbCrLf + "Mimetia -> FinDeferTax Upgrade Server."
            rbtnLocal.Checked = False
            rbtnLocal.Enabled = False
            rbtnNetwork.Enabled = True
            rbtnNetwork.Checked = True
            txtServerName.Enabled = True
            txtServerUserId.Enabled = True
            txtServerPassword.Enabled = True
            ' The client layout starts with Check shown and OK hidden; btnCheck_Click swaps them
            ' once a connection test succeeds.
            btnCheck.Visible = True
            btnOk.Visible = False
            Label19.Visible = True
            Label18.Visible = True
            Label17.Visible = True
            lblservername.Visible = True
            txtServerName.Visible = True
            lblUserId.Visible = True
            txtServerUserId.Visible = True
            lblPassword.Visible = True
            txtServerPassword.Visible = True
        Else
            Label16.Text = "FinDeferTax Standalone version."
            Label20.Visible = True
            Label20.Text = "Please press ok to complete the FinDeferTax configuration."
            Label19.Visible = False
            Label18.Visible = False
            Label17.Visible = False
            lblservername.Visible = False
            txtServerName.Visible = False
            lblUserId.Visible = False
            txtServerUserId.Visible = False
            lblPassword.Visible = False
            txtServerPassword.Visible = False
            btnCheck.Visible = False
            btnOk.Visible = True
            ' Setting Checked raises rbtnLocal_CheckedChanged, which disables the three fields;
            ' the explicit Enabled lines below set the same state.
            rbtnLocal.Checked = True
            rbtnLocal.Enabled = True
            rbtnNetwork.Enabled = False
            rbtnNetwork.Checked = False
            txtServerName.Enabled = False
            txtServerName.BackColor = Color.White
            txtServerUserId.Enabled = False
            txtServerUserId.BackColor = Color.White
            txtServerPassword.Enabled = False
            txtServerPassword.BackColor = Color.White
        End If

    End Function
    ''' <summary>
    ''' Builds a SQL Server connection string from the three text boxes and strDbFilename and stores
    ''' it in strConnection. It then proves the connection by running "SELECT 1" through
    ''' SqlHelper.ExecuteNonQuery, and any exception, such as a bad server name or bad credentials,
    ''' makes the result False.
    ''' </summary>
    Private Function CheckConnectionString() As Boolean
        Dim sqlconn As SqlConnection
        Try
            Dim csbConnection As New SqlConnectionStringBuilder
            csbConnection.DataSource = txtServerName.Text
            ' strDbFilename is untyped, so CStr converts it to the String the builder needs.
            csbConnection.InitialCatalog = CStr(strDbFilename)
            csbConnection.UserID = txtServerUserId.Text
            csbConnection.Password = txtServerPassword.Text
            strConnection = csbConnection.ConnectionString
            SqlHelper.ExecuteNonQuery(strConnection, CommandType.Text, "SELECT 1")
            CheckConnectionString = True
        Catch ex As Exception
            CheckConnectionString = False
            If sqlconn IsNot Nothing Then sqlconn.Dispose()
        End Try

    End Function
End Class
