''' <summary>
''' A form that collects a server name, user id and password, tests them by running a trivial query
''' against the catalog named in strDbFilename, and then saves them. btnCheck_Click validates and
''' tests, then hides Check and shows OK only on success. btnOk_Click validates again, rewrites the
''' single server row in the theme XML, asks gclsConnection to reload connection information and
''' closes the form. strConnection is shared, so the last string built stays readable by other code
''' after the form closes.
''' </summary>
Public Class M_ConnServer
    Public strDbFilename As Object = "DETv1.1"
    Public Shared strConnection As String

    Private Sub btnCheck_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCheck.Click
        If FormValidate() = True Then
            If CheckConnectionString() = False Then
                gclsError.gf_ErrorHandler("NoConn", MessageBoxButtons.OK, MessageBoxIcon.Information, True)
                btnCheck.Visible = True
                btnOk.Visible = False
            Else
                mdiMain.ErrorProvider.Clear()
                btnCheck.Visible = False
                btnOk.Visible = True
            End If
        End If
    End Sub

    Private Function FormValidate() As Boolean
        Dim blnFlag As Boolean = True

        ' Only an empty server name fails here; a blank user id or password passes, and this error
        ' stays on the control until a successful check clears the ErrorProvider.
        If txtServerName.Text = "" Then
            mdiMain.ErrorProvider.SetError(txtServerName, clsError.resourcesError.GetString("ServerBlank"))
            blnFlag = False
        Else
        End If
        Return blnFlag
    End Function

    Private Function CheckConnectionString() As Boolean
        Dim cnnX As System.Data.SqlClient.SqlConnection = Nothing
        Try
            Dim csbX As New System.Data.SqlClient.SqlConnectionStringBuilder
            csbX.DataSource = txtServerName.Text
            csbX.InitialCatalog = CStr(strDbFilename)
            csbX.UserID = txtServerUserId.Text
            csbX.Password = txtServerPassword.Text
            ' strConnection is assigned before the test query, so it keeps the new string even
            ' when the query fails.
            strConnection = csbX.ConnectionString
            ' Any exception from opening the connection or running the query sends control to the
            ' catch, so the method returns False.
            SqlHelper.ExecuteNonQuery(strConnection, CommandType.Text, "SELECT 1")
            CheckConnectionString = True
        Catch exp As Exception
            CheckConnectionString = False
            If cnnX IsNot Nothing Then cnnX.Dispose()
        End Try

    End Function

    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        If FormValidate() Then
            CreateNewServer()
            ' The reload runs after the file has been rewritten, so it reads the new row; it also
            ' runs when CreateNewServer has reported an error.
            gclsConnection.SelCompLoadConnectionInfomation()
            Me.Close()
        End If
    End Sub
    Private Sub CreateNewServer()
        Dim dtb As DataTable
        Dim drw As DataRow
        Dim strThemePath As String
        Dim mFrStrm As System.IO.FileStream
        Dim dtsTheme As New DataSet


        dtb = New DataTable
        strThemePath = Application.StartupPath & "\FMerge_theme.xml"

        mFrStrm = New System.IO.FileStream(strThemePath, IO.FileMode.Open)
        Try
            dtsTheme.ReadXml(mFrStrm)
            mFrStrm.Close()
            ' If the XML has no M_FinmergeServer table, this lookup throws and the catch reports
            ' the error before anything is written.
            dtb = dtsTheme.Tables(dtsTheme.Tables.IndexOf("M_FinmergeServer"))
            drw = dtb.DataSet.Tables("M_FinmergeServer").NewRow

            With drw
                .Item("IsNetwork") = False
                .Item("ServerName") = Me.txtServerName.Text
                .Item("UserId") = Me.txtServerUserId.Text
                .Item("UserPassword") = Me.txtServerPassword.Text
            End With

            ' Clearing the rows before adding one leaves exactly one server row, so each save
            ' replaces the previous server.
            dtb.DataSet.Tables("M_FinmergeServer").Rows.Clear()
            dtb.DataSet.Tables("M_FinmergeServer").Rows.Add(drw)
            ' Writing the schema along with the data lets the next ReadXml rebuild the same table
            ' and columns.
            dtsTheme.WriteXml(strThemePath, XmlWriteMode.WriteSchema)
        Catch ex As Exception
            gclsError.gf_ErrorHandler(ex, True)
        End Try
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub
End Class
