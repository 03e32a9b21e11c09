Option Strict Off
Option Explicit On
Imports FMergeUtilities.clsgGeneral
Imports FMergeUtilities.clsgGeneralUI
Imports System.Data.SqlClient
Imports System.Collections.Generic
Imports System.Globalization
Imports System.IO
Imports System.Xml
Imports System.Text
Imports System.Security.Cryptography
Imports System.Security.Cryptography.Xml


''' <summary>
''' Imports a company's data from an XML export file, which may be password-encrypted, into the SQL
''' Server database behind a T_Import form. ImportData reads the file through readXmlFile. That
''' method decrypts the file on disk, reads it into a DataSet and encrypts it again. ImportData then
''' checks the columns with the shared clsUFormatImportXML instance and either creates a blank
''' company with CreateNewCompany or uses the company already in gCompanyID. clearData deletes that
''' company's rows table by table, and the private ImportData overload re-inserts the file's rows in
''' the order stored in M_TableSequence. When the company then has no M_UserGroup_Details rows, user
''' groups and menu access are added, using DATDefaultValue.xml tables that ImportData keeps in the
''' two DataTable fields for CreateUserGroup and CreateGroupAccess.
''' </summary>
Public Class clsImport
    Inherits clsData

    ''' <summary>
    ''' Default menu-access rows from the M_GroupAccess table of DATDefaultValue.xml: column 0 is
    ''' the group, column 1 the menu code and columns 2 to 5 the new, save, delete and view flags.
    ''' It is filled only when ImportData creates a company; otherwise it keeps its earlier
    ''' contents, which are empty on a new instance.
    ''' </summary>
    Dim dtGroupAccess As New DataTable
    ''' <summary>
    ''' Default user groups from the M_UserGroup table of DATDefaultValue.xml, with the name in
    ''' column 0 and the description in column 1. Like dtGroupAccess, it is set only in the
    ''' create-company branch of ImportData.
    ''' </summary>
    Dim dtUserGroup As New DataTable
    ''' <summary>
    ''' ImportData uses this to check and reshape the read DataSet's columns before any database
    ''' change; a False result stops the import.
    ''' </summary>
    Dim pclsUFormatImportXML As New FMergeUtilities.clsUFormatImportXML


    ''' <summary>
    ''' The five base overrides have empty bodies, so each returns False, the Boolean default; the
    ''' form's real setup is in the T_Import overload of gf_IntializeForm.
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
    ''' Prepares the import form: it enables the close button, sets the location box to the program
    ''' folder, limits the file dialog to XML under the Export subfolder and turns password entry
    ''' off until chkSetPassword is ticked, then applies permissions and the window title. The
    ''' result is never assigned, so the function returns False even on success; errors are reported
    ''' through gclsError.
    ''' </summary>
    Public Overloads Function gf_IntializeForm(ByRef inForm As T_Import) As Boolean
        Dim ds As DataSet
        Dim Sql As String

        Try
            inForm.tsImports.Items("CloseToolStripButton").Enabled = True

            inForm.txtLocation.Text = Application.StartupPath

            inForm.OpenFileDialog.InitialDirectory = Application.StartupPath & "\Export"
            inForm.OpenFileDialog.Filter = "XML Files|*.xml"
            inForm.OpenFileDialog.DefaultExt = "xml"
            inForm.OpenFileDialog.FilterIndex = 2
            inForm.OpenFileDialog.RestoreDirectory = True

            inForm.chkSetPassword.Checked = False
            inForm.txtPassword.Enabled = False

            ' Passes the form, its menu code and the current gGroupId to the shared login helper
            ' before the title lookup.
            gclsLogin.gf_Login(inForm, "T_Import", gGroupId)

            ' The form's Name serves as the M_Menu code; if no row matches, the form keeps its
            ' design-time caption.
            Sql = "SELECT Description FROM M_Menu WHERE Code= '" & inForm.Name & "'"

            ds = clsConnection.gf_ExecuteDataset(Sql)

            With ds.Tables(0)
                If .Rows.Count > 0 Then
                    inForm.Text = .Rows(0).Item("Description")
                End If
            End With

        Catch ex As Exception
            gclsError.gf_ErrorHandler(ex, True)
        End Try

    End Function

    ''' <summary>
    ''' Reads the chosen file's CompanyID and reports whether that company already has an
    ''' M_CompanyProfile row. ExportError becomes True when the file yields no CompanyID (unreadable
    ''' file, wrong password or no company table) and the function then returns False. An exception
    ''' also returns False but leaves ExportError unchanged.
    ''' </summary>
    Public Function checkCompanyExist(ByRef inform As T_Import, ByRef ExportError As Boolean) As Boolean
        Dim resultString As String
        Dim ds As New DataSet
        Dim sql As String
        Try

            ' The checkbox only decides whether readXmlFile decrypts first; the password text is
            ' passed in both cases.
            If inform.chkSetPassword.Checked = True Then
                resultString = readXmlFile(ds, inform.txtLocation.Text, inform.txtPassword.Text, True)
            Else
                resultString = readXmlFile(ds, inform.txtLocation.Text, inform.txtPassword.Text, False)
            End If

            If resultString <> "" Then
                ExportError = False

                ' validSQLStr doubles each single quote so the ID stays one SQL literal; for
                ' example O'Neil becomes O''Neil.
                sql = "SELECT * FROM M_CompanyProfile WHERE CompanyID='" & validSQLStr(resultString) & "'"
                ' ds is reused here: the DataSet read from the file is replaced by the query
                ' result.
                ds = clsConnection.gf_ExecuteDataset(sql)

                If ds.Tables(0).Rows.Count > 0 Then
                    Return True
                Else
                    Return False
                End If
            Else
                ExportError = True
            End If

        Catch ex As Exception
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Runs the whole import from the form's current settings. It returns False if the file can't
    ''' be read, fails the column check or an exception is thrown. A failed row insert shows
    ''' ImportFailed but leaves the result True. With bCreateCo True a new blank company is made and
    ''' filled. With False the company already in gCompanyID has its rows deleted and replaced by
    ''' the file's rows.
    ''' </summary>
    Public Function ImportData(ByRef inForm As T_Import, ByRef bCreateCo As Boolean) As Boolean
        Dim ldataset As New DataSet
        Dim ldsDefaultValues As New DataSet
        Dim ldsTmp As New DataSet
        Dim st As FileStream
        Dim resultString As String


        ImportData = True
        Try

            ' Both branches read the whole file into ldataset; resultString is the CompanyID of
            ' the file's first M_CompanyProfile row, or empty on any failure.
            If (inForm.chkSetPassword.Checked) Then
                resultString = readXmlFile(ldataset, inForm.txtLocation.Text, inForm.txtPassword.Text, True)
            Else
                resultString = readXmlFile(ldataset, inForm.txtLocation.Text, inForm.txtPassword.Text, False)
            End If

            ' An empty result covers a missing file or company table as well as a wrong password;
            ' all of them show the InvalidImportPassword message.
            If resultString = "" Then
                gclsError.gf_ErrorHandler("InvalidImportPassword", MessageBoxButtons.OK, MessageBoxIcon.Error, True)
                ImportData = False
                Exit Function
            End If

            '============================================================================================
            ' Validation Existing XML and New Xml schema
            '============================================================================================

            If pclsUFormatImportXML.ReformatXMLDataColumn(inForm.ProgressBar, ldataset, False) = False Then
                ' Reached when ReformatXMLDataColumn rejects the DataSet's columns; nothing in the
                ' database has been changed yet.
                gclsError.gf_ErrorHandler("InvalidXMLVersion", MessageBoxButtons.OK, MessageBoxIcon.Error, True)
                ImportData = False
                Exit Function
            End If

            inForm.ProgressBar.Value = 0

            ' dtGroupAccess and dtUserGroup are refreshed only in this branch. When an existing
            ' company is chosen, CreateUserGroup and CreateGroupAccess work from whatever those
            ' fields already hold.
            If bCreateCo = True Then '  Create Co from Data File

                resultString = ""
                ' DATDefaultValue.xml must be in the program folder; if it is missing, FileStream
                ' throws and the catch below ends the import before any company is created.
                st = New FileStream(Application.StartupPath & "/DATDefaultValue.xml", FileMode.Open)

                ldsDefaultValues.ReadXml(st)
                st.Close()

                ' Tables are picked by name; a table the file lacks leaves the matching field as
                ' it was.
                For i As Integer = 0 To ldsDefaultValues.Tables.Count - 1
                    If ldsDefaultValues.Tables(i).TableName = "M_GroupAccess" Then
                        dtGroupAccess = ldsDefaultValues.Tables(i)
                    ElseIf ldsDefaultValues.Tables(i).TableName = "M_UserGroup" Then
                        dtUserGroup = ldsDefaultValues.Tables(i)
                    End If
                Next

                ' CreateNewCompany returns Nothing when the stored procedure gives back no ID or
                ' fails. In VB, Nothing compares equal to an empty string, so the check below then
                ' skips the import without any message.
                resultString = CreateNewCompany()


                ' From here gCompanyID names the new company for clearData, the inserts and the
                ' checks below; the private ImportData also writes it into every CompanyID column.
                gCompanyID = resultString

            Else ' Choose compnay
            End If

            ' When an existing company is chosen, resultString still holds the file's CompanyID,
            ' while clearData and the inserts use gCompanyID; only AssignUserGroup and
            ' CreateUserGroup receive resultString.
            If resultString <> "" Then
                ' All rows of the target company are deleted first, so the import replaces its
                ' data instead of merging into it.
                Call clearData(gCompanyID)

                If ImportData(inForm, ldataset) = True Then
                    ' The profile row is confirmed present before any groups are set up for the
                    ' company.
                    ldsTmp = clsConnection.gf_ExecuteDataset("Select * From M_CompanyProfile WHERE CompanyID='" & gCompanyID & "'")

                    If ldsTmp.Tables.Count > 0 Then
                        If ldsTmp.Tables(0).Rows.Count > 0 Then

                            ldsTmp = clsConnection.gf_ExecuteDataset("Select * From M_UserGroup_Details WHERE CompanyID='" & gCompanyID & "'")

                            ' Groups are added only when no M_UserGroup_Details row links this
                            ' company yet, so importing into a company that already has groups
                            ' leaves them as they are.
                            If ldsTmp.Tables(0).Rows.Count <= 0 Then
                                ' Assign user group to company
                                Call AssignUserGroup(resultString)
                                '' Assign User to company

                                Call CreateUserGroup(resultString)
                            End If


                        End If
                    End If
                    gclsError.gf_ErrorHandler("ImportSuccess", MessageBoxButtons.OK, MessageBoxIcon.Information, True)
                Else
                    Call clearData(gCompanyID)
                    gclsError.gf_ErrorHandler("ImportFailed", MessageBoxButtons.OK, MessageBoxIcon.Information, True)
                End If

                inForm.ProgressBar.Value = 0
            End If

        Catch ex As Exception
            ImportData = False
            gclsError.gf_ErrorHandler(ex, True)
        End Try

    End Function

    ''' <summary>
    ''' Inserts every row of ldataset, table by table, in Fin_UpdateSeq order from M_TableSequence;
    ''' dataset tables not listed there are ignored. Each row is one parameterised INSERT sent in
    ''' its own ExecuteNonQuery call. A failing row is reported and sets the result False, but the
    ''' loop moves on and rows already inserted stay.
    ''' </summary>
    Private Function ImportData(ByRef inForm As T_Import, ByVal ldataset As DataSet) As Boolean
        Dim lCounter As Integer
        Dim sSQL As String
        Dim sSQlvalue As String
        Dim lParams As List(Of SqlParameter)
        Dim lds As DataSet
        ' The current culture's short date pattern decides whether the inserts run under SET
        ' DATEFORMAT DMY, because date values are sent as text formatted in that culture.
        Dim DateFormt As DateTimeFormatInfo = New CultureInfo(CultureInfo.CurrentCulture.ToString).DateTimeFormat

        Dim sDateFormat As String = DateFormt.ShortDatePattern

        ImportData = True
        Try

            sSQL = "SELECT Fin_TableName,Fin_Identity FROM M_TableSequence ORDER BY CAST(Fin_UpdateSeq AS int)"
            lds = clsConnection.gf_ExecuteDataset(sSQL)

            inForm.ProgressBar.Maximum = lds.Tables.Count

            ' The outer loop follows the table order from M_TableSequence and the inner loop finds
            ' the matching table in the file. Exit For stops at the first match, so each listed
            ' table is imported once.
            For lCounter = 0 To lds.Tables(0).Rows.Count() - 1
                'For each dataset table
                For lTableCounter As Integer = 0 To ldataset.Tables.Count - 1
                    'matching table name and FromDate to generate record number for particular table
                    If ldataset.Tables(lTableCounter).TableName = lds.Tables(0).Rows(lCounter).Item("Fin_TableName") Then
                        'match with dataset table row
                        For lRowCounter As Integer = 0 To ldataset.Tables(lTableCounter).Rows.Count - 1
                            sSQL = ""
                            ' Only these four day-first patterns add SET DATEFORMAT DMY. For
                            ' example, under dd/MM/yyyy with Fin_Identity true on table T, the
                            ' prefix is SET IDENTITY_INSERT T ON SET DATEFORMAT DMY INSERT INTO T(
                            ' .
                            If sDateFormat = "dd/MM/yyyy" Or sDateFormat = "dd-MM-yy" Or sDateFormat = "dd-MM-yyyy" Or sDateFormat = "dd/MM/yy" Then

                                ' Fin_Identity true turns IDENTITY_INSERT on, so the file's own
                                ' identity values are stored instead of new ones being generated.
                                If CBool(lds.Tables(0).Rows(lCounter).Item("Fin_Identity")) = True Then
                                    sSQL = "SET IDENTITY_INSERT " & ldataset.Tables(lTableCounter).TableName & " ON SET DATEFORMAT DMY INSERT INTO " & ldataset.Tables(lTableCounter).TableName & "("
                                Else
                                    sSQL = "SET DATEFORMAT DMY INSERT INTO " & ldataset.Tables(lTableCounter).TableName & "("
                                End If


                            Else
                                If CBool(lds.Tables(0).Rows(lCounter).Item("Fin_Identity")) = True Then
                                    sSQL = "SET IDENTITY_INSERT " & ldataset.Tables(lTableCounter).TableName & " ON INSERT INTO " & ldataset.Tables(lTableCounter).TableName & "("
                                Else
                                    sSQL = "INSERT INTO " & ldataset.Tables(lTableCounter).TableName & "("
                                End If

                            End If


                            ' Column names and placeholders are built side by side, one @p per
                            ' column index. A table with columns A and B ends as INSERT INTO
                            ' T([A],[B]) Values (@p0,@p1).
                            sSQlvalue = "Values ("
                            ' A new parameter list is made for each row, since its parameters
                            ' belong to the command run for that row.
                            lParams = New List(Of SqlParameter)
                            For i As Integer = 0 To ldataset.Tables(lTableCounter).Columns.Count - 1
                                Dim prmValue As New SqlParameter()
                                prmValue.ParameterName = "@p" & i.ToString

                                If i <> ldataset.Tables(lTableCounter).Columns.Count - 1 Then
                                    sSQL = sSQL & QuoteIdentifier(ldataset.Tables(lTableCounter).Columns(i).ColumnName) & ","
                                    sSQlvalue = sSQlvalue & prmValue.ParameterName & ","
                                Else
                                    sSQL = sSQL & QuoteIdentifier(ldataset.Tables(lTableCounter).Columns(i).ColumnName) & ") "
                                    sSQlvalue = sSQlvalue & prmValue.ParameterName & ")"
                                End If

                                ' Strings, dates and booleans are all sent as NVarChar text, and
                                ' SQL Server converts them to the column's type; this is why the
                                ' date format setting above matters.
                                If ldataset.Tables(lTableCounter).Columns(i).DataType.Equals(GetType(String)) Or _
                                    ldataset.Tables(lTableCounter).Columns(i).DataType.Equals(GetType(Date)) Or _
                                    ldataset.Tables(lTableCounter).Columns(i).DataType.Equals(GetType(Boolean)) Then

                                    'when data type with date type pass as text
                                    If ldataset.Tables(lTableCounter).Columns(i).ColumnName = "CompanyID" Then
                                        prmValue.SqlDbType = SqlDbType.NVarChar
                                        ' Every CompanyID column is overwritten with gCompanyID,
                                        ' so the file's rows land under the target company
                                        ' whatever ID they carried.
                                        prmValue.Value = gCompanyID
                                    Else

                                        Try
                                            prmValue.SqlDbType = SqlDbType.NVarChar
                                            prmValue.Value = ldataset.Tables(lTableCounter).Rows(lRowCounter).Item(i).ToString
                                        Catch ex As Exception
                                            ' A failure here is reported, and the loop then goes
                                            ' on; the parameter is still added and the row insert
                                            ' is still attempted.
                                            gclsError.gf_ErrorHandler(ex, True)
                                        End Try

                                    End If

                                Else '---this part if datatype is not string,datetime or boolean
                                    ' not boolean

                                    ' If column name is companyID insert global company ID
                                    If ldataset.Tables(lTableCounter).Columns(i).ColumnName = "CompanyID" Then
                                        prmValue.SqlDbType = SqlDbType.NVarChar
                                        prmValue.Value = gCompanyID

                                    Else
                                        ' Replace blank integer value to 0
                                        If ldataset.Tables(lTableCounter).Rows(lRowCounter).Item(i).ToString = "" Then
                                            ' An empty value, including DBNull whose ToString is
                                            ' empty, becomes 0 for these non-text columns, so
                                            ' nulls in the file are stored as zero.
                                            prmValue.Value = 0
                                        Else
                                            Try
                                                ' Other types keep their .NET value, and the
                                                ' parameter's SQL type is inferred from it.
                                                prmValue.Value = ldataset.Tables(lTableCounter).Rows(lRowCounter).Item(i)
                                            Catch ex As Exception
                                                gclsError.gf_ErrorHandler(ex, True)
                                            End Try
                                        End If
                                    End If
                                End If
                                lParams.Add(prmValue)
                            Next
                            Try
                                ' The SET options travel in the same command text as the INSERT
                                ' because each SqlHelper call given a connection string opens its
                                ' own connection, so a setting from an earlier call would not
                                ' carry over.
                                SqlHelper.ExecuteNonQuery(clsConnection.strConnection, CommandType.Text, sSQL & sSQlvalue, lParams.ToArray())
                            Catch ex As Exception
                                ImportData = False
                                gclsError.gf_ErrorHandler(ex, True)
                            End Try
                        Next
                        Exit For
                    End If
                Next

                inForm.ProgressBar.Increment(lCounter)
            Next
        Catch ex As Exception
            ImportData = False
            gclsError.gf_ErrorHandler(ex, True)
        End Try
    End Function

    ''' <summary>
    ''' Deletes the given company's rows from each table in M_TableSequence, ordered by
    ''' Fin_DeleteSeq, which is kept separate from the insert order. It returns True when every
    ''' delete ran. The first failure returns False, and tables already processed stay emptied for
    ''' that company.
    ''' </summary>
    Private Function clearData(ByVal sCompanyId As String) As Boolean
        Dim lds As DataSet
        Dim sSQL As String
        Dim lCounter As Integer
        Try

            sSQL = "SELECT Fin_TableName  FROM M_TableSequence ORDER BY CAST(Fin_DeleteSeq AS int)"
            lds = clsConnection.gf_ExecuteDataset(sSQL)

            For lCounter = 0 To lds.Tables(0).Rows.Count - 1
                ' Each listed table needs a CompanyId column, or this delete throws and ends the
                ' loop.
                sSQL = "DELETE FROM " & lds.Tables(0).Rows(lCounter).Item(0) & " WHERE CompanyId ='" & sCompanyId & "'"
                SqlHelper.ExecuteNonQuery(clsConnection.strConnection, CommandType.Text, sSQL)
            Next
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Fills lDataset from the file and returns the CompanyID of its first M_CompanyProfile row, or
    ''' an empty string on any error. With sPassStatus True, the file is decrypted in place on disk,
    ''' read and then encrypted again, so the read has to happen between Decrypt and Encrypt. If
    ''' Decrypt fails, nothing is read and the empty DataSet gives an empty result.
    ''' </summary>
    Private Function readXmlFile(ByRef lDataset As DataSet, _
                                 ByVal sImportLocation As String, _
                                 ByVal sPassword As String, _
                                 ByVal sPassStatus As Boolean) As String

        Dim ldt As New DataTable
        Dim st As FileStream

        Try

            If sPassStatus = True Then
                'Decrypt  
                If Decrypt(sImportLocation, sPassword) Then
                    st = New FileStream(sImportLocation, FileMode.Open)
                    ' The stream is closed before Encrypt, because the file can't be rewritten
                    ' while this stream still holds it open.
                    lDataset.ReadXml(st)
                    st.Close()
                    'Encrypt
                    Encrypt(sImportLocation, sPassword)
                End If

            Else
                st = New FileStream(sImportLocation, FileMode.Open)
                lDataset.ReadXml(st)
                st.Close()
            End If

            If lDataset.Tables.Count > 0 Then
                ' IndexOf returns -1 when the file has no M_CompanyProfile table. The lookup then
                ' throws and the catch returns an empty string, as it also does when that table
                ' has no rows.
                ldt = lDataset.Tables(lDataset.Tables.IndexOf("M_CompanyProfile"))
                readXmlFile = ldt.Rows(0).Item("CompanyID")
            Else
                readXmlFile = ""
            End If

        Catch ex As Exception
            readXmlFile = ""
        End Try

    End Function

    ''' <summary>
    ''' Wraps a name in square brackets and doubles any closing bracket inside it, so a column named
    ''' a]b becomes [a]]b].
    ''' </summary>
    Private Function QuoteIdentifier(ByVal sName As String) As String
        Return "[" & sName.Replace("]", "]]") & "]"
    End Function

    ''' <summary>
    ''' Doubles every single quote. Left keeps the text up to and including the quote, and Mid
    ''' restarts at that same quote, so O'Neil becomes O''Neil. The next search starts two places
    ''' on, past the pair just made.
    ''' </summary>
    Private Function validSQLStr(ByVal InputString As String) As String

        Dim iPos As Integer
        iPos = InStr(InputString, "'")

        Do While iPos <> 0
            InputString = Left(InputString, iPos) + Mid(InputString, iPos)
            iPos = InStr(iPos + 2, InputString, "'")
        Loop

        Return InputString

    End Function

    ''' <summary>
    ''' Decrypts the file's first EncryptedData element with a TripleDES key built from the password
    ''' and saves the plain XML over the file. It returns False when the key or the file can't be
    ''' loaded, when the file has no EncryptedData element, or when decryption fails, which is shown
    ''' as ImportPasswordWrong. The file is rewritten only on success.
    ''' </summary>
    Private Function Decrypt(ByVal sLocation As String, ByVal sPassword As String) As Boolean

        Try
            Decrypt = True
            Dim DES As New System.Security.Cryptography.TripleDESCryptoServiceProvider
            Dim UTF8 As New System.Text.UTF8Encoding
            Dim bKey As Byte()
            Dim xmlDoc As New XmlDocument
            Dim encryptedElement As XmlElement
            Dim exml As New EncryptedXml
            Dim edElement As New EncryptedData
            Dim decryptedData As Byte()

            sPassword = CheckPassword(sPassword)

            ' CheckPassword always yields 23 characters, and ReDim with upper bound 23 gives a
            ' 24-element array, the key size used here. Encrypt builds its key the same way, which
            ' is what lets the re-encrypted file open with the same password.
            ReDim bKey(sPassword.Length)
            UTF8.GetBytes(sPassword, 0, sPassword.Length, bKey, 0)
            Try
                DES.Key = bKey
                xmlDoc.Load(sLocation)

            Catch ex As Exception
                gclsError.gf_ErrorHandler(ex, True)
                Return False
            End Try


            ' Only the first EncryptedData element is processed, which matches the single element
            ' Encrypt writes.
            encryptedElement = CType(xmlDoc.GetElementsByTagName("EncryptedData")(0), XmlElement)
            edElement.LoadXml(encryptedElement)

            Try
                ' A failure to decrypt or to place the result back into the document, as a wrong
                ' password causes, is reported as ImportPasswordWrong.
                decryptedData = exml.DecryptData(edElement, DES)
                exml.ReplaceData(encryptedElement, decryptedData)
                ' The decrypted XML is saved over the encrypted file, so readXmlFile can read it
                ' as plain XML before encrypting it again.
                xmlDoc.Save(sLocation)
            Catch ex As Exception
                gclsError.gf_ErrorHandler("ImportPasswordWrong", MessageBoxButtons.OK, MessageBoxIcon.Information, True)
                Return False
            End Try


        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Encrypts the file's root NewDataSet element with a TripleDES key built from the password and
    ''' saves the result over the file, reversing what Decrypt did once readXmlFile has read it.
    ''' </summary>
    Private Sub Encrypt(ByVal sLocation As String, ByVal sPassword As String)
        Dim xmlDoc As New System.Xml.XmlDocument
        Dim exml As New Security.Cryptography.Xml.EncryptedXml(xmlDoc)

        Dim DES As New System.Security.Cryptography.TripleDESCryptoServiceProvider
        Dim UTF8 As New System.Text.UTF8Encoding
        Dim bKey As Byte()
        Dim toEncrypt As XmlElement
        Dim Encrypted As Byte()
        Dim edElement As Security.Cryptography.Xml.EncryptedData = New Security.Cryptography.Xml.EncryptedData

        Try
            ' A load failure is only written to the console. The method carries on, and the
            ' missing element then makes EncryptData throw to the caller.
            xmlDoc.Load(sLocation)
        Catch e As Exception
            Console.WriteLine(e.Message)
        End Try

        sPassword = CheckPassword(sPassword)

        ' The key is derived exactly as in Decrypt, a 23-character password in a 24-byte array, so
        ' the two stay compatible.
        ReDim bKey(sPassword.Length)
        UTF8.GetBytes(sPassword, 0, sPassword.Length, bKey, 0)

        ' Set the secret key for the tripleDES algorithm.  

        DES.Key = bKey


        ' Find the NewDataSet element to encrypt.

        toEncrypt = xmlDoc.SelectSingleNode("/NewDataSet")

        ' Encrypt the element using the TripleDES algorithm.  

        Encrypted = exml.EncryptData(CType(toEncrypt, XmlElement), DES, False)

        ' Construct an EncryptedData object and populate
        ' it with the desired encryption information.  

        edElement.Type = EncryptedXml.XmlEncElementUrl
        ' The EncryptedData element records the element type and the TripleDES method, so Decrypt
        ' can load it back with EncryptedData.LoadXml.
        edElement.EncryptionMethod = New EncryptionMethod(EncryptedXml.XmlEncTripleDESUrl)
        edElement.CipherData = New CipherData()
        edElement.CipherData.CipherValue = Encrypted

        ' Replace the element from the original XmlDocument
        ' object with the EncryptedData element.  

        EncryptedXml.ReplaceElement(CType(toEncrypt, XmlElement), edElement, False)

        ' Save the XmlDocument object to disk.  

        Try
            xmlDoc.Save(sLocation)
        Catch e As Exception
            gclsError.gf_ErrorHandler(e, True)
            Return
        End Try

    End Sub

    ''' <summary>
    ''' Forces the password to exactly 23 characters: longer ones are cut, and shorter ones are
    ''' padded with the first digit of 0, 1, 2 and so on. For example, abc gets 0123456789 and then
    ''' ten 1s (from 10 to 19), giving 23 characters.
    ''' </summary>
    Private Function CheckPassword(ByVal sPassword As String) As String
        Dim i, m As Integer
        If sPassword.Length > 23 Then
            sPassword = sPassword.Substring(0, 23)
        ElseIf sPassword.Length < 23 Then
            m = 23 - sPassword.Length
            For i = 0 To m - 1
                sPassword = sPassword & i.ToString.Substring(0, 1)
            Next
        End If
        Return sPassword
    End Function

    Private Function CreateNewCompany() As String
        Dim ParamName As String
        '=============================================================

        Dim prmCompanyID As SqlParameter
        Dim prmCompanyName As SqlParameter
        Dim prmCompanyNo As SqlParameter
        Dim prmFinancialController As SqlParameter
        Dim prmCurrentYear As SqlParameter

        Dim prmParameterID As SqlParameter

        Dim prmAccountantInCharge As SqlParameter
        Dim prmAccountsExecutive As SqlParameter

        Dim prmAddress1 As SqlParameter
        Dim prmAddress2 As SqlParameter
        Dim prmAddress3 As SqlParameter

        Dim prmTelephoneNo As SqlParameter
        Dim prmFaxNo As SqlParameter
        Dim prmQANDNONQDataLock As SqlParameter

        Dim prmNDETDDataLock As SqlParameter
        Dim prmDITDDataLock As SqlParameter
        Dim prmDEUGDataLock As SqlParameter

        Dim prmNBIDataLock As SqlParameter
        Dim prmIAADataLock As SqlParameter
        Dim prmRADataLock As SqlParameter

        Dim prmITADataLock As SqlParameter
        Dim prmCADDataLock As SqlParameter
        Dim prmCASDataLock As SqlParameter

        Dim prmUOCADataLock As SqlParameter
        Dim prmFLCDataLock As SqlParameter
        Dim prmBLDataLock As SqlParameter

        Dim prmCTLADataLock As SqlParameter

        Dim prmSec108DataLock As SqlParameter
        Dim prmIEQDataLock As SqlParameter

        Dim prmDTANRDataLock As SqlParameter

        Dim prmYearDataLock As SqlParameter

        Dim prmCAValue1 As SqlParameter
        Dim prmCAValue2 As SqlParameter

        Dim prmDepValue1 As SqlParameter
        Dim prmDepValue2 As SqlParameter
        Dim prmDepAsset As SqlParameter
        Dim prmDepDisposal As SqlParameter

        Dim prmAuditFile As SqlParameter
        Dim prmCompanyIDRet As SqlParameter

        Try

            prmCompanyID = New SqlParameter("@CompanyID", SqlDbType.NVarChar, 100)
            prmCurrentYear = New SqlParameter("@CurrentYear", SqlDbType.NVarChar, 20)
            prmParameterID = New SqlParameter("@ParameterID", SqlDbType.NVarChar, 20)
            prmCompanyNo = New SqlParameter("@CompanyNo", SqlDbType.NVarChar, 100)
            prmCompanyName = New SqlParameter("@CompanyName", SqlDbType.NVarChar, 100)
            prmFinancialController = New SqlParameter("@FinancialController", SqlDbType.NVarChar, 100)
            prmAccountantInCharge = New SqlParameter("@AccountantInCharge", SqlDbType.NVarChar, 100)
            prmAccountsExecutive = New SqlParameter("@AccountsExecutive", SqlDbType.NVarChar, 100)
            prmAddress1 = New SqlParameter("@Address1", SqlDbType.NVarChar, 100)
            prmAddress2 = New SqlParameter("@Address2", SqlDbType.NVarChar, 100)
            prmAddress3 = New SqlParameter("@Address3", SqlDbType.NVarChar, 100)
            prmTelephoneNo = New SqlParameter("@TelephoneNo", SqlDbType.NVarChar, 20)
            prmFaxNo = New SqlParameter("@FaxNo ", SqlDbType.NVarChar, 20)

            prmQANDNONQDataLock = New SqlParameter("@QANDNONQDataLock ", SqlDbType.Bit)
            prmNDETDDataLock = New SqlParameter("@NDETDDataLock ", SqlDbType.Bit)
            prmDITDDataLock = New SqlParameter("@DITDDataLock ", SqlDbType.Bit)
            prmDEUGDataLock = New SqlParameter("@DEUGDataLock ", SqlDbType.Bit)
            prmNBIDataLock = New SqlParameter("@NBIDataLock ", SqlDbType.Bit)
            prmIAADataLock = New SqlParameter("@IAADataLock ", SqlDbType.Bit)
            prmRADataLock = New SqlParameter("@RADataLock ", SqlDbType.Bit)
            prmITADataLock = New SqlParameter("@ITADataLock ", SqlDbType.Bit)
            prmCADDataLock = New SqlParameter("@CADDataLock ", SqlDbType.Bit)
            prmCASDataLock = New SqlParameter("@CASDataLock ", SqlDbType.Bit)
            prmUOCADataLock = New SqlParameter("@UOCADataLock ", SqlDbType.Bit)
            prmFLCDataLock = New SqlParameter("@FLCDataLock ", SqlDbType.Bit)
            prmBLDataLock = New SqlParameter("@BLDataLock ", SqlDbType.Bit)
            prmCTLADataLock = New SqlParameter("@CTLADataLock ", SqlDbType.Bit)
            prmSec108DataLock = New SqlParameter("@Sec108DataLock ", SqlDbType.Bit)
            prmIEQDataLock = New SqlParameter("@IEQDataLock ", SqlDbType.Bit)
            prmDTANRDataLock = New SqlParameter("@DTANRDataLock ", SqlDbType.Bit)
            prmYearDataLock = New SqlParameter("@YearDataLock ", SqlDbType.Bit)
            prmCompanyIDRet = New SqlParameter("@CompanyIDRet", SqlDbType.NVarChar, 50)

            prmCAValue1 = New SqlParameter("@CAValue1", SqlDbType.Int)
            prmCAValue2 = New SqlParameter("@CAValue2", SqlDbType.Int)

            prmDepValue1 = New SqlParameter("@DepValue1", SqlDbType.Int)
            prmDepValue2 = New SqlParameter("@DepValue2", SqlDbType.Int)
            prmDepAsset = New SqlParameter("@DepAsset", SqlDbType.Bit)
            prmDepDisposal = New SqlParameter("@DepDisposal", SqlDbType.Bit)

            prmAuditFile = New SqlParameter("@AuditFile", SqlDbType.NVarChar, 50)

            ParamName = "Finproc_M_CompanyProfileInsert"

            ' Only @CompanyIDRet is an output parameter, and its value is read after the call.
            prmCompanyIDRet.Direction = ParameterDirection.Output

            prmCompanyID.Value = ""
            prmCurrentYear.Value = ""
            prmCompanyNo.Value = ""
            prmCompanyName.Value = ""
            prmFinancialController.Value = ""
            prmAccountantInCharge.Value = ""
            prmAccountsExecutive.Value = ""
            prmAddress1.Value = ""
            prmAddress2.Value = ""
            prmAddress3.Value = ""
            prmTelephoneNo.Value = ""
            prmFaxNo.Value = ""
            prmParameterID.Value = ""
            prmQANDNONQDataLock.Value = False
            prmNDETDDataLock.Value = False
            prmDITDDataLock.Value = False
            prmDEUGDataLock.Value = False
            prmNBIDataLock.Value = False
            prmIAADataLock.Value = False
            prmRADataLock.Value = False
            prmITADataLock.Value = False
            prmCADDataLock.Value = False
            prmCASDataLock.Value = False
            prmUOCADataLock.Value = False
            prmFLCDataLock.Value = False
            prmBLDataLock.Value = False
            prmCTLADataLock.Value = False
            prmSec108DataLock.Value = False
            prmIEQDataLock.Value = False
            prmDTANRDataLock.Value = False
            prmYearDataLock.Value = False
            prmCAValue1.Value = 12
            prmCAValue2.Value = 12
            prmDepValue1.Value = 12
            prmDepValue2.Value = 12
            prmDepAsset.Value = True
            prmDepDisposal.Value = False
            prmAuditFile.Value = ""

            clsConnection.gf_ExecuteStoredProcedure(CommandType.StoredProcedure, _
                                      ParamName, prmCompanyID, prmCurrentYear, prmParameterID, prmCompanyNo, prmCompanyName, _
                                      prmFinancialController, prmAccountantInCharge, prmAccountsExecutive, prmAddress1, prmAddress2, prmAddress3, _
                                      prmTelephoneNo, prmFaxNo, prmQANDNONQDataLock, prmNDETDDataLock, prmDITDDataLock, _
                                      prmDEUGDataLock, prmNBIDataLock, prmIAADataLock, prmRADataLock, prmITADataLock, _
                                      prmCADDataLock, prmCASDataLock, prmUOCADataLock, prmFLCDataLock, prmBLDataLock, prmCTLADataLock, _
                                      prmSec108DataLock, prmIEQDataLock, prmDTANRDataLock, prmYearDataLock, _
                                      prmCAValue1, prmCAValue2, prmDepValue1, prmDepValue2, prmDepAsset, prmDepDisposal, prmAuditFile, prmCompanyIDRet)

            If prmCompanyIDRet.Value <> "" Then
                CreateNewCompany = prmCompanyIDRet.Value
            Else
                CreateNewCompany = Nothing
            End If

        Catch ex As Exception
            gclsError.gf_ErrorHandler(ex, True)
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Links the current gGroupId to the company, then adds M_UserGroup_Access rows: login 1 in
    ''' group 1, login 2 in group 2, and every other login already in group 2 under any company also
    ''' in group 2 for this one. The inserts run through gf_ExecuteDataset and the returned sets are
    ''' unused. A failure stops the remaining inserts and is reported.
    ''' </summary>
    Private Sub AssignUserGroup(ByRef sCompanyId As String)

        Dim prmGroupId As SqlParameter
        Dim prmCompanyId As SqlParameter
        Dim ParamName As String
        Dim Sql As String

        Dim lds As DataSet
        Dim lCounter As Integer
        Try

            prmCompanyId = New SqlParameter("@CompanyId", SqlDbType.NVarChar, 100)
            prmGroupId = New SqlParameter("@GroupId", SqlDbType.NVarChar, 20)


            ParamName = "Finproc_M_UserGroup_DetailsInsert"
            prmGroupId.Value = gGroupId
            prmCompanyId.Value = sCompanyId

            Call clsConnection.gf_ExecuteStoredProcedure(CommandType.StoredProcedure, ParamName, prmGroupId, prmCompanyId)

            ' Insert User group Access
            lds = New DataSet
            lds = clsConnection.gf_ExecuteDataset("Insert INTO M_UserGroup_Access(GroupId, CompanyId, LoginId) VALUES ('1', '" & sCompanyId & "','1' ) ")
            lds.Dispose()

            lds = clsConnection.gf_ExecuteDataset("Insert INTO M_UserGroup_Access(GroupId, CompanyId, LoginId) VALUES ('2', '" & sCompanyId & "','2' ) ")
            lds.Dispose()

            ' DISTINCT keeps one row per login even when that login has group 2 in several
            ' companies.
            lds = clsConnection.gf_ExecuteDataset("SELECT DISTINCT LoginId FROM M_UserGroup_Access WHERE LoginId <> 1 and LoginId <>2 and GroupId=2")
            If lds.Tables(0).Rows.Count > 0 Then
                For lCounter = 0 To lds.Tables(0).Rows.Count - 1
                    Sql = "Insert INTO M_UserGroup_Access(GroupId, CompanyId, LoginId) VALUES ('2', '" & sCompanyId & "','" & lds.Tables(0).Rows(lCounter).Item("LoginId") & "')"
                    Dim lds1 As DataSet
                    lds1 = clsConnection.gf_ExecuteDataset(Sql)
                Next
            End If

        Catch ex As Exception
            gclsError.gf_ErrorHandler(ex, True)

        End Try
    End Sub

    ''' <summary>
    ''' For each default group in dtUserGroup, this creates the group through
    ''' Finproc_M_UserGroupInsert, links the new group ID to the company, then copies that group's
    ''' menu rights with CreateGroupAccess.
    ''' </summary>
    Private Sub CreateUserGroup(ByVal sCompanyID As String)
        'Parameter
        Dim prmGroupName As SqlParameter
        Dim prmGroupDescription As SqlParameter
        Dim prmAccCodeRtn As SqlParameter
        ' UserGroup_Access
        Dim prmId As SqlParameter
        ' UserGroup_Details
        Dim prmGroupId As SqlParameter
        Dim prmCompanyID As SqlParameter

        Dim sCmd As String
        Dim iCounter As Integer


        Try
            prmGroupName = New SqlParameter("@GroupName", SqlDbType.NVarChar, 20)
            prmGroupDescription = New SqlParameter("@Description", SqlDbType.NVarChar, 100)
            prmAccCodeRtn = New SqlParameter("@AccCodeRtn", SqlDbType.Int)

            prmId = New SqlParameter("@Id", SqlDbType.Int)
            prmGroupId = New SqlParameter("@GroupId", SqlDbType.Int, 20)

            prmCompanyID = New SqlParameter("@CompanyID", SqlDbType.Int, 20)
            ' An empty dtUserGroup, as when no company was created in this run, means no groups
            ' are created.
            With dtUserGroup
                For iCounter = 0 To .Rows.Count - 1
                    sCmd = "Finproc_M_UserGroupInsert"

                    prmAccCodeRtn.Direction = ParameterDirection.Output
                    prmGroupName.Value = .Rows(iCounter).Item(0)
                    prmGroupDescription.Value = .Rows(iCounter).Item(1)

                    clsConnection.gf_ExecuteStoredProcedure(CommandType.StoredProcedure, _
                                            sCmd, prmId, prmGroupName, prmGroupDescription, prmAccCodeRtn)

                    'Insert UserGroup_Details
                    sCmd = "Finproc_M_UserGroup_DetailsInsert"
                    ' The new group's ID comes back through the @AccCodeRtn output of the previous
                    ' call and becomes the GroupId for the details and access rows.
                    prmGroupId.Value = prmAccCodeRtn.Value
                    prmCompanyID.Value = sCompanyID
                    clsConnection.gf_ExecuteStoredProcedure(CommandType.StoredProcedure, _
                                            sCmd, prmGroupId, prmCompanyID)

                    'Insert GroupAccess
                    CreateGroupAccess(sCompanyID, prmAccCodeRtn.Value, .Rows(iCounter).Item(0))
                Next

            End With

        Catch ex As Exception
            gclsError.gf_ErrorHandler(ex, True)

        End Try

    End Sub
    ''' <summary>
    ''' Inserts menu rights for one new group from dtGroupAccess, where rows whose column 0 equals
    ''' sGroupName go in under sGroupID. Rows for the fixed groups 1 and 2 are also inserted, but
    ''' before each one the group's M_GroupAccess rows for this company are counted again, and the
    ''' row is skipped once 77 exist.
    ''' </summary>
    Private Sub CreateGroupAccess(ByVal sCompanyID As String, ByVal sGroupID As String, ByVal sGroupName As String)

        'GroupAccess
        Dim ds As DataSet
        Dim prmGroupId As New SqlParameter("@GroupId", SqlDbType.NVarChar, 20)
        Dim prmMenuCode As New SqlParameter("@MenuCode", SqlDbType.NVarChar, 100)
        Dim prmGa_New As SqlParameter
        Dim prmGa_Save As SqlParameter
        Dim prmGa_Delete As SqlParameter
        Dim prmGa_View As SqlParameter
        Dim prmStatus As New SqlParameter("@status", SqlDbType.Int)
        Dim prmCompanyID As New SqlParameter("@CompanyId", SqlDbType.NVarChar, 20)
        Dim sCmd As String
        Dim iCounter As Integer
        Dim Sql As String

        prmGa_New = New SqlParameter("@Ga_New", SqlDbType.Bit)
        prmGa_Save = New SqlParameter("@Ga_Save", SqlDbType.Bit)
        prmGa_Delete = New SqlParameter("@Ga_Delete", SqlDbType.Bit)
        prmGa_View = New SqlParameter("@Ga_View", SqlDbType.Bit)
        sCmd = "Finproc_M_GroupAccessInsert"

        With dtGroupAccess
            For iCounter = 0 To .Rows.Count - 1
                ' A row whose column 0 equals sGroupName takes this branch even when that value is
                ' 1 or 2, so it is stored under the new group's ID.
                If .Rows(iCounter).Item(0) = sGroupName Then
                    prmGroupId.Value = sGroupID
                    prmMenuCode.Value = .Rows(iCounter).Item(1)
                    prmGa_New.Value = .Rows(iCounter).Item(2)
                    prmGa_Save.Value = .Rows(iCounter).Item(3)
                    prmGa_Delete.Value = .Rows(iCounter).Item(4)
                    prmGa_View.Value = .Rows(iCounter).Item(5)
                    prmCompanyID.Value = sCompanyID
                    clsConnection.gf_ExecuteStoredProcedure(CommandType.StoredProcedure, _
                                              sCmd, prmGroupId, prmMenuCode, prmGa_New, prmGa_Save, prmGa_Delete, prmGa_View, prmCompanyID)
                Else
                    If .Rows(iCounter).Item(0) = "1" Or .Rows(iCounter).Item(0) = "2" Then
                        Sql = "SELECT * FROM M_GroupAccess WHERE  GroupId= '" & .Rows(iCounter).Item(0) & "' AND CompanyID = '" & sCompanyID & "'"
                        ds = clsConnection.gf_ExecuteDataset(Sql)
                        ' (76 + 1) is 77: with 76 rows already present, one more is added; at 77
                        ' or more, the row is skipped.
                        If ds.Tables(0).Rows.Count < (76 + 1) Then
                            prmGroupId.Value = .Rows(iCounter).Item(0)
                            prmMenuCode.Value = .Rows(iCounter).Item(1)
                            prmGa_New.Value = .Rows(iCounter).Item(2)
                            prmGa_Save.Value = .Rows(iCounter).Item(3)
                            prmGa_Delete.Value = .Rows(iCounter).Item(4)
                            prmGa_View.Value = .Rows(iCounter).Item(5)
                            prmCompanyID.Value = sCompanyID
                            clsConnection.gf_ExecuteStoredProcedure(CommandType.StoredProcedure, _
                                                      sCmd, prmGroupId, prmMenuCode, prmGa_New, prmGa_Save, prmGa_Delete, prmGa_View, prmCompanyID)
                        End If
                    End If
                End If
            Next
        End With

    End Sub


End Class
