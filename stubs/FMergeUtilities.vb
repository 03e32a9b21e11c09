' Stand-in for the maker's FMergeUtilities library: the export-file upgrade.
' - clsUFormatImportXML.ReformatXMLDataColumn brings the tables of an export file (clsExport.vb: a DataSet
'   written with its schema) up to the tables of the current database, in place: a column the table has
'   gained is added with its type and default, a column it no longer has is dropped. It is False for a
'   file that is not an export of this program (none of its tables is a table of the database).
' - U_FormatImportXML is the Tools > Upgrade Export File dialog: it upgrades a chosen export file and
'   writes it back in the current layout, so the import (T_Import) takes it. A file protected with a
'   password is not read here.
' The database is the program's own, reached through SqlHelper with FinDefTax.clsConnection.strConnection.
Imports System.Globalization
Imports System.IO
Imports System.Xml

Namespace FMergeUtilities

    Public Class clsUFormatImportXML

        ' flag: clsImport.vb passes False; what the maker meant by it is not known, so it changes nothing.
        Public Function ReformatXMLDataColumn(ByVal pb As ProgressBar, ByRef ds As DataSet, ByVal flag As Boolean) As Boolean
            Dim strConnection As String = modConnection.gf_ConnectionString(Nothing)
            Dim dicTables As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
            Dim bExport As Boolean = False

            For Each dr As DataRow In SqlHelper.ExecuteDataset(strConnection, CommandType.Text, "SELECT name FROM sys.all_objects WHERE type ='U'").Tables(0).Rows
                dicTables(CStr(dr(0))) = CStr(dr(0))
            Next

            If pb IsNot Nothing Then
                pb.Value = 0
                pb.Maximum = Math.Max(ds.Tables.Count, 1)
            End If

            For Each dtFile As DataTable In ds.Tables
                If dicTables.ContainsKey(dtFile.TableName) Then
                    bExport = True
                    Dim strTable As String = "[" & dicTables(dtFile.TableName).Replace("]", "]]") & "]"
                    Dim dtCurrent As DataTable = SqlHelper.ExecuteDataset(strConnection, CommandType.Text, "SELECT * FROM " & strTable & " WHERE 1 = 0").Tables(0)
                    Dim dtInfo As DataTable = SqlHelper.ExecuteDataset(strConnection, CommandType.Text, "PRAGMA table_info(" & strTable & ")").Tables(0)

                    For iColumn As Integer = dtFile.Columns.Count - 1 To 0 Step -1
                        If Not dtCurrent.Columns.Contains(dtFile.Columns(iColumn).ColumnName) Then dtFile.Columns.RemoveAt(iColumn)
                    Next
                    For iColumn As Integer = 0 To dtCurrent.Columns.Count - 1
                        Dim strColumn As String = dtCurrent.Columns(iColumn).ColumnName
                        If Not dtFile.Columns.Contains(strColumn) Then
                            Dim dcNew As New DataColumn(strColumn, dtCurrent.Columns(iColumn).DataType)
                            For Each drInfo As DataRow In dtInfo.Rows
                                If String.Equals(CStr(drInfo("name")), strColumn, StringComparison.OrdinalIgnoreCase) AndAlso Not IsDBNull(drInfo("dflt_value")) Then
                                    dcNew.DefaultValue = pf_Default(CStr(drInfo("dflt_value")), dcNew.DataType)
                                End If
                            Next
                            dtFile.Columns.Add(dcNew)
                        End If
                        dtFile.Columns(strColumn).SetOrdinal(iColumn)
                    Next
                End If
                If pb IsNot Nothing Then pb.Increment(1)
            Next

            Return bExport
        End Function

        ' A column default as SQLite keeps it (0, 12, 'text') in the column's type.
        Private Function pf_Default(ByVal strDefault As String, ByVal tType As Type) As Object
            strDefault = strDefault.Trim()
            If strDefault.StartsWith("'") AndAlso strDefault.EndsWith("'") AndAlso strDefault.Length >= 2 Then strDefault = strDefault.Substring(1, strDefault.Length - 2).Replace("''", "'")
            If tType Is GetType(Boolean) Then Return strDefault <> "0" AndAlso Not strDefault.Equals("false", StringComparison.OrdinalIgnoreCase)
            Return Convert.ChangeType(strDefault, tType, CultureInfo.InvariantCulture)
        End Function
    End Class

    Public Class U_FormatImportXML
        Inherits Form

        Public WithEvents txtLocation As New TextBox
        Public WithEvents btnBrowse As New Button
        Public WithEvents btnUpgrade As New Button
        Public WithEvents btnClose As New Button
        Public ProgressBar As New ProgressBar
        Public OpenFileDialog As New OpenFileDialog

        Private pErrorHandler As Object

        ' connection: the program's clsConnection (the database is read through SqlHelper); errorHandler:
        ' its clsError, which shows the messages.
        Public Sub New(ByVal connection As Object, ByVal errorHandler As Object)
            pErrorHandler = errorHandler

            Text = "Upgrade Export File"
            FormBorderStyle = FormBorderStyle.FixedDialog
            MaximizeBox = False
            MinimizeBox = False
            StartPosition = FormStartPosition.CenterParent
            ClientSize = New Size(460, 120)

            Dim lblLocation As New Label With {.Text = "Export file", .Location = New Point(12, 18), .AutoSize = True}
            txtLocation.SetBounds(90, 15, 280, 20)
            btnBrowse.Text = "..."
            btnBrowse.SetBounds(378, 14, 70, 23)
            ProgressBar.SetBounds(12, 50, 436, 16)
            btnUpgrade.Text = "Upgrade"
            btnUpgrade.SetBounds(292, 82, 75, 25)
            btnClose.Text = "Close"
            btnClose.SetBounds(373, 82, 75, 25)
            Controls.AddRange(New Control() {lblLocation, txtLocation, btnBrowse, ProgressBar, btnUpgrade, btnClose})
            AcceptButton = btnUpgrade
            CancelButton = btnClose

            OpenFileDialog.Filter = "XML Files|*.xml"
            OpenFileDialog.DefaultExt = "xml"
            OpenFileDialog.InitialDirectory = Path.Combine(Application.StartupPath, "Export")
            OpenFileDialog.RestoreDirectory = True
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

        Private Sub btnBrowse_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnBrowse.Click
            If OpenFileDialog.ShowDialog() = DialogResult.OK Then txtLocation.Text = OpenFileDialog.FileName
        End Sub

        Private Sub btnClose_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnClose.Click
            Close()
        End Sub

        Private Sub btnUpgrade_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnUpgrade.Click
            Try
                If txtLocation.Text = "" Then
                    pErrorHandler.gf_ErrorHandler("SelectFile", MessageBoxButtons.OK, MessageBoxIcon.Error, True)
                    Exit Sub
                End If
                If Not File.Exists(txtLocation.Text) Then
                    pErrorHandler.gf_ErrorHandler("InvalidFile", MessageBoxButtons.OK, MessageBoxIcon.Error, True)
                    Exit Sub
                End If

                Dim xmlDoc As New XmlDocument
                xmlDoc.Load(txtLocation.Text)
                If xmlDoc.DocumentElement.LocalName = "EncryptedData" Then
                    pErrorHandler.gf_ErrorHandler("The file is protected with a password and cannot be upgraded here.", MessageBoxButtons.OK, MessageBoxIcon.Error, False)
                    Exit Sub
                End If

                Dim ds As New DataSet
                ds.ReadXml(txtLocation.Text)
                If Not New clsUFormatImportXML().ReformatXMLDataColumn(ProgressBar, ds, False) Then
                    pErrorHandler.gf_ErrorHandler("InvalidXMLVersion", MessageBoxButtons.OK, MessageBoxIcon.Error, True)
                    ProgressBar.Value = 0
                    Exit Sub
                End If
                ds.WriteXml(txtLocation.Text, XmlWriteMode.WriteSchema)
                ProgressBar.Value = 0
                pErrorHandler.gf_ErrorHandler("The export file is upgraded to the current version.", MessageBoxButtons.OK, MessageBoxIcon.Information, False)
            Catch ex As Exception
                pErrorHandler.gf_ErrorHandler(ex, True)
            End Try
        End Sub
    End Class

    ' The program's connection string: clsConnection.strConnection is Shared, read from the instance the
    ' caller gives, else from the program's clsConnection type.
    Friend Module modConnection
        Friend Function gf_ConnectionString(ByVal connection As Object) As String
            Dim tConnection As Type = Nothing
            If connection IsNot Nothing Then
                tConnection = connection.GetType()
            Else
                For Each asm As Reflection.Assembly In AppDomain.CurrentDomain.GetAssemblies()
                    tConnection = asm.GetType("FinDefTax.clsConnection", False)
                    If tConnection IsNot Nothing Then Exit For
                Next
            End If
            Return CStr(tConnection.GetField("strConnection").GetValue(Nothing))
        End Function
    End Module

End Namespace
