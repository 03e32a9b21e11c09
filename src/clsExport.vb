Imports System.IO
Imports System.Data.SqlClient
Imports System.Xml
Imports System.Security.Cryptography
Imports System.Security.Cryptography.Xml
Imports System.Security.AccessControl
Imports System.Text
Imports System.Data

Public Class clsExport
    Inherits clsData

#Region " Method Overriding "
    Public Overrides Function gf_IntializeForm() As Boolean

    End Function

    Public Overrides Function gf_RetrieveRecord() As System.Data.DataSet

    End Function

    Public Overrides Function gf_SaveRecord() As Boolean

    End Function

    Public Overrides Function gf_DeleteRecord() As Boolean

    End Function

    Public Overrides Function gf_Validate() As Boolean

    End Function
#End Region


    Public Overloads Function gf_IntializeForm(ByRef inForm As T_Export) As Boolean


        Dim oDs As DataSet
        Dim sSql As String

        Try
            inForm.tsExport.Items("CloseToolStripButton").Enabled = True

            inForm.txtLocation.Text = Application.StartupPath & "\Export"
            inForm.txtLocation.Enabled = False

            inForm.chkSetPassword.Checked = False
            inForm.txtPassword.Enabled = False
            inForm.txtConfirm.Enabled = False

            gclsLogin.gf_Login(inForm, "T_Export", gGroupId)

            'Update the form caption
            sSql = "SELECT Description FROM M_Menu WHERE Code= '" & inForm.Name.Replace("'", "''") & "'"
            oDs = clsConnection.gf_ExecuteDataset(sSql)
            With oDs.Tables(0)
                If .Rows.Count > 0 Then
                    inForm.Text = .Rows(0).Item("Description")
                End If
            End With
            Exit Function

        Catch ex As Exception
            gclsError.gf_ErrorHandler(ex, True)
        End Try
    End Function
    Public Function ExportData(ByRef inForm As T_Export) As Boolean
        Try
            Dim sSql, sSqlQuery, sTemp As String
            Dim dsAdv1 As New DataSet
            Dim tblAdv1 As DataTable
            Dim dsAdv2 As DataSet

            ' check if folder exists
            If CheckFolderExists(inForm.txtLocation.Text) Then
                sSqlQuery = "SELECT name FROM sys.all_objects WHERE  type ='U' order by name"
                dsAdv2 = clsConnection.gf_ExecuteDataset(sSqlQuery)
                With dsAdv2
                    tblAdv1 = .Tables(0)
                    inForm.ProgressBar.Maximum = tblAdv1.Rows.Count
                    For i As Integer = 0 To tblAdv1.Rows.Count - 1
                        If (tblAdv1.Rows(i).Item(0) <> "M_Menu") And (tblAdv1.Rows(i).Item(0) <> "sysdiagrams") And (tblAdv1.Rows(i).Item(0) <> "Temp_Rpt_QuanliyingSummary") And (tblAdv1.Rows(i).Item(0) <> "M_Reports") And (tblAdv1.Rows(i).Item(0) <> "Sys_Report_Main") And (tblAdv1.Rows(i).Item(0) <> "Sys_Report_Detail") And (tblAdv1.Rows(i).Item(0) <> "M_SystemSetting") And (tblAdv1.Rows(i).Item(0) <> "M_SystemNetwork") And (tblAdv1.Rows(i).Item(0) <> "M_User") And (tblAdv1.Rows(i).Item(0) <> "M_UserGroup") And (tblAdv1.Rows(i).Item(0) <> "M_UserGroup_Details") And (tblAdv1.Rows(i).Item(0) <> "M_TableSequence") And (tblAdv1.Rows(i).Item(0) <> "M_SystemParameter") And (tblAdv1.Rows(i).Item(0) <> "M_SystemNetwork") Then
                            sTemp = "SELECT * FROM [" & CStr(tblAdv1.Rows(i).Item(0)).Replace("]", "]]") & "] WHERE CompanyID='" & CStr(gCompanyID).Replace("'", "''") & "'"
                            ExecuteDataset(sTemp, tblAdv1.Rows(i).Item(0), dsAdv1)
                            inForm.ProgressBar.Increment(1)
                        End If
                    Next
                    Dim tempSqlPath As String
                    Dim sSqlPath As String = "\Export"
                    If inForm.txtLocation.Text = Application.StartupPath & sSqlPath Then
                        tempSqlPath = inForm.txtLocation.Text & "\" & gCompanyName & "-" & gCurrentYear & "-" & Date.Now.ToString("ddMMyyyyHHmm") & ".xml"
                    Else
                        tempSqlPath = inForm.txtLocation.Text & "\" & gCompanyName & "-" & gCurrentYear & "-" & Date.Now.ToString("ddMMyyyyHHmm") & ".xml"
                    End If


                    dsAdv1.WriteXml(tempSqlPath, System.Data.XmlWriteMode.WriteSchema)


                    If inForm.chkSetPassword.Checked Then
                        Encrypt(tempSqlPath, inForm.txtPassword.Text)
                    End If
                    gclsError.gf_ErrorHandler("ExportSuccess", MessageBoxButtons.OK, MessageBoxIcon.Information, True)
                    inForm.ProgressBar.Value = 0
                End With
            End If

            Exit Function
        Catch ex As Exception
            gclsError.gf_ErrorHandler(ex, True)
        End Try
    End Function
    'Folder Action
    Function CheckFolderExists(ByVal sDBPath As String)
        If Directory.Exists(sDBPath) = False Then
            Try
                Directory.CreateDirectory(sDBPath)
                AddDirectorySecurity(sDBPath, "Everyone", FileSystemRights.Read, AccessControlType.Allow)
                Return True
            Catch e As Exception
                If Directory.Exists(sDBPath) Then Return True
                gclsError.gf_ErrorHandler(e, True)
                Return False
            End Try
        Else
            Return True
        End If
    End Function

    Private Sub AddDirectorySecurity(ByVal FileName As String, ByVal Account As String, ByVal Rights As FileSystemRights, ByVal ControlType As AccessControlType)
        ' Folder access lists exist on Windows only; elsewhere GetAccessControl throws.
        If Environment.OSVersion.Platform <> PlatformID.Win32NT Then Exit Sub
        ' Create a new DirectoryInfo object.
        Dim dInfo As New DirectoryInfo(FileName)
        ' Get a DirectorySecurity object that represents the current security settings.
        Dim dSecurity As DirectorySecurity = dInfo.GetAccessControl()
        ' Add the FileSystemAccessRule to the security settings. 
        dSecurity.AddAccessRule(New FileSystemAccessRule(Account, Rights, ControlType))
        ' Set the new access settings.
        dInfo.SetAccessControl(dSecurity)
    End Sub
    Public Sub ExecuteDataset(ByVal strSql As String, ByVal sTblName As String, ByRef ds As DataSet)
        Dim dt As DataTable = SqlHelper.ExecuteDataset(clsConnection.strConnection, CommandType.Text, strSql).Tables(0)
        dt.TableName = sTblName
        ds.Merge(dt)
    End Sub
    Private Sub Encrypt(ByVal sLocation As String, ByVal sPassword As String)

        ' Create a new TripleDES key. 
        Dim Key As TripleDESCryptoServiceProvider = New TripleDESCryptoServiceProvider
        ' Create a new XmlDocument object. 
        Dim xmlDoc As XmlDocument = New XmlDocument()
        ' Create a new XmlEncryptedData object. 
        Dim eXml As EncryptedXml = New EncryptedXml(xmlDoc)
        ' Create a byte array to store the encrypted data in it.
        Dim encryptedElement As Byte()
        ' Create a Byte array to store encrypted password
        Dim byteKey As Byte()
        ' Init an enscryption object for the password
        Dim encryptionObject = New UTF8Encoding()
        ' Create an Encrypted Data object
        Dim ED As EncryptedData = New EncryptedData()

        Try
            ' Load the file into the XmlDocument object. 
            xmlDoc.Load(sLocation)
        Catch e As Exception
            Console.WriteLine(e.Message)
        End Try

        ' Check Password
        sPassword = CheckPassword(sPassword)
        ' Convert the password to a byte array
        ReDim byteKey(sPassword.Length)
        encryptionObject.GetBytes(sPassword, 0, sPassword.Length, byteKey, 0)
        ' Set the key from the byte array
        Key.Key = byteKey

        ' Encrypt the XML data
        Dim elementToEncrypt As XmlElement = xmlDoc.SelectSingleNode("/NewDataSet")
        encryptedElement = eXml.EncryptData(elementToEncrypt, Key, False)
        ' Construct an Encrypted Data object and populate it with: 
        '  1. The type of data that was encrypted and 
        '  2. The encryption method (TripleDES). 
        '  3. A CipherData element with the cipher value filled in
        ED.Type = EncryptedXml.XmlEncElementUrl
        ED.EncryptionMethod = New EncryptionMethod(EncryptedXml.XmlEncTripleDESUrl)
        ED.CipherData = New CipherData
        ED.CipherData.CipherValue = encryptedElement
        ' Replace the element from the original XmlDocument object with the EncryptedData element.
        EncryptedXml.ReplaceElement(elementToEncrypt, ED, False)

        Try
            ' Save the XmlDocument object back to the file. 
            xmlDoc.Save(sLocation)
        Catch e As Exception
            gclsError.gf_ErrorHandler(e, True)
        End Try
    End Sub
    Private Function CheckPassword(ByVal sPassword As String) As String
        If sPassword.Length > 23 Then
            sPassword = sPassword.Substring(0, 23)
        ElseIf sPassword.Length < 23 Then
            Dim sCount As Integer = 23 - sPassword.Length
            For i As Integer = 0 To sCount - 1
                sPassword &= i.ToString.Substring(0, 1)
            Next
        End If
        Return sPassword
    End Function

End Class
