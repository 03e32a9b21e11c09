' Stand-in for SQL Server and the maker's SqlHelper (FMergeUtilities): runs the program's SQL on SQLite
' through Mono.Data.Sqlite.
' - The connection string names the database file: Initial Catalog=X or AttachDbFilename=|DataDirectory|X.mdf
'   open X.db in the data directory (AppDomain "DataDirectory", else the program's folder). Only a server on
'   this machine can be reached. A missing file is created from Database\X.sql beside the program.
' - Text runs as given; only the T-SQL that SQLite can't parse or would answer differently is rewritten
'   (pf_Rewrite). A procedure is the file Database\Procedures\<name>.sql beside the program, run in one
'   transaction; each SELECT in it adds a table, an Output parameter takes the value of its column in the
'   last row selected, and a parameter the caller leaves out is NULL.
' - SqlParameters bind by name (trimmed, '@' optional), their values converted to their SqlDbType as
'   SqlClient would.
Imports System.Data.Common
Imports System.Data.SqlClient
Imports System.Globalization
Imports System.IO
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Namespace FMergeUtilities

    Public Class SqlHelper
        Public Shared Function ExecuteDataset(ByVal connectionString As String, ByVal commandType As CommandType, ByVal commandText As String, ByVal ParamArray commandParameters() As SqlParameter) As DataSet
            Return pf_Execute(connectionString, commandType = CommandType.StoredProcedure, commandText, commandParameters, 0)
        End Function

        ' clsConnection.gf_ExecuteStoredProcedureDataSet sends both procedure names and SELECT text with
        ' @names here: text holding white space is SQL, anything else names a procedure.
        Public Shared Function ExecuteDataset(ByVal connectionString As String, ByVal spName As String, ByVal ParamArray parameterValues() As Object) As DataSet
            Dim lParams As New List(Of SqlParameter)
            If parameterValues IsNot Nothing Then
                For Each oValue As Object In parameterValues
                    If TypeOf oValue Is SqlParameter Then lParams.Add(oValue)
                Next
            End If
            Return pf_Execute(connectionString, Not Regex.IsMatch(spName, "\s"), spName, lParams.ToArray(), 0)
        End Function

        Public Shared Function ExecuteNonQuery(ByVal connectionString As String, ByVal commandType As CommandType, ByVal commandText As String, ByVal ParamArray commandParameters() As SqlParameter) As Integer
            Dim iRows As Integer
            pf_Execute(connectionString, commandType = CommandType.StoredProcedure, commandText, commandParameters, iRows)
            Return iRows
        End Function

        Private Shared Function pf_Execute(ByVal strConnection As String, ByVal bProcedure As Boolean, ByVal strCommand As String, ByVal oParams() As SqlParameter, ByRef iRows As Integer) As DataSet
            Dim strSql As String
            Dim dsResult As New DataSet
            If oParams Is Nothing Then oParams = New SqlParameter() {}

            Dim strFile As String = pf_DatabaseFile(strConnection)
            If bProcedure Then
                Dim strProc As String = Path.Combine(Path.Combine(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Database"), "Procedures"), strCommand.Trim() & ".sql")
                If Not File.Exists(strProc) Then Throw New Exception("Could not find stored procedure '" & strCommand & "'.")
                strSql = File.ReadAllText(strProc)
            Else
                strSql = pf_Rewrite(strCommand)
            End If

            Using cn As New SqliteConnection("Data Source=" & strFile)
                cn.Open()
                Using tr As SqliteTransaction = cn.BeginTransaction(), cmd As SqliteCommand = cn.CreateCommand()
                    cmd.Transaction = tr
                    cmd.CommandText = strSql
                    For Each p As SqlParameter In oParams
                        If p IsNot Nothing AndAlso Not cmd.Parameters.Contains("@" & pf_Name(p)) Then
                            cmd.Parameters.Add(New SqliteParameter("@" & pf_Name(p), pf_Value(p)))
                        End If
                    Next
                    If bProcedure Then
                        ' A parameter the caller leaves out is NULL: the procedure gives its default with IFNULL.
                        For Each mName As Match In Regex.Matches(strSql, "@\w+")
                            If Not cmd.Parameters.Contains(mName.Value) Then cmd.Parameters.Add(New SqliteParameter(mName.Value, DBNull.Value))
                        Next
                    Else
                        pf_ConvertInsertValues(cmd)
                    End If

                    Using rdr As SqliteDataReader = cmd.ExecuteReader()
                        Dim adpReader As New ReaderAdapter
                        While rdr.FieldCount > 0
                            adpReader.FillTable(dsResult.Tables.Add("Table" & If(dsResult.Tables.Count = 0, "", CStr(dsResult.Tables.Count))), rdr)
                            If Not rdr.NextResult() Then Exit While
                        End While
                        iRows = rdr.RecordsAffected
                    End Using
                    tr.Commit()
                End Using
            End Using

            If bProcedure Then
                For Each p As SqlParameter In oParams
                    If p IsNot Nothing AndAlso (p.Direction = ParameterDirection.Output Or p.Direction = ParameterDirection.InputOutput) Then
                        For iTable As Integer = dsResult.Tables.Count - 1 To 0 Step -1
                            With dsResult.Tables(iTable)
                                If .Columns.Contains(pf_Name(p)) AndAlso .Rows.Count > 0 Then
                                    p.Value = .Rows(.Rows.Count - 1)(pf_Name(p))
                                    Exit For
                                End If
                            End With
                        Next
                    End If
                Next
            End If
            Return dsResult
        End Function

        ' Finds (and on first use creates) the SQLite file that the connection string names.
        Private Shared Function pf_DatabaseFile(ByVal strConnection As String) As String
            If String.IsNullOrEmpty(strConnection) Then Throw New InvalidOperationException("The ConnectionString property has not been initialized.")
            Dim csb As New DbConnectionStringBuilder
            csb.ConnectionString = strConnection

            Dim strServer As String = pf_Key(csb, "Data Source", "Server").Split("\"c)(0).Trim()
            If Not Regex.IsMatch(strServer, "^(|\.|\(local\)|localhost|127\.0\.0\.1|" & Regex.Escape(Environment.MachineName) & ")$", RegexOptions.IgnoreCase) Then
                Throw New Exception("A network-related or instance-specific error occurred while establishing a connection to SQL Server. The server was not found or was not accessible. Verify that the instance name is correct and that SQL Server is configured to allow remote connections. (server '" & strServer & "')")
            End If

            Dim strDataDir As String = Convert.ToString(AppDomain.CurrentDomain.GetData("DataDirectory"))
            If strDataDir = "" Then strDataDir = AppDomain.CurrentDomain.BaseDirectory
            Dim strFile As String
            Dim strAttach As String = pf_Key(csb, "AttachDbFilename")
            If strAttach <> "" Then
                strFile = Path.ChangeExtension(Path.Combine(strDataDir, strAttach.Replace("|DataDirectory|", "")), ".db")
            Else
                strFile = Path.Combine(strDataDir, pf_Key(csb, "Initial Catalog", "Database") & ".db")
            End If

            If Not File.Exists(strFile) Then
                Dim strName As String = Path.GetFileNameWithoutExtension(strFile)
                Dim strScript As String = Path.Combine(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Database"), strName & ".sql")
                If Not File.Exists(strScript) Then Throw New Exception("Cannot open database """ & strName & """ requested by the login. The login failed.")
                Try
                    Using cn As New SqliteConnection("Data Source=" & strFile)
                        cn.Open()
                        Using tr As SqliteTransaction = cn.BeginTransaction(), cmd As SqliteCommand = cn.CreateCommand()
                            cmd.Transaction = tr
                            cmd.CommandText = File.ReadAllText(strScript)
                            cmd.ExecuteNonQuery()
                            tr.Commit()
                        End Using
                    End Using
                Catch
                    SqliteConnection.ClearAllPools()
                    File.Delete(strFile)
                    Throw
                End Try
            End If
            Return strFile
        End Function

        Private Shared Function pf_Key(ByVal csb As DbConnectionStringBuilder, ByVal ParamArray strKeys() As String) As String
            Dim oValue As Object = Nothing
            For Each strKey As String In strKeys
                If csb.TryGetValue(strKey, oValue) Then Return Convert.ToString(oValue)
            Next
            Return ""
        End Function

        Private Shared Function pf_Name(ByVal p As SqlParameter) As String
            Return p.ParameterName.Trim().TrimStart("@"c)
        End Function

        ' The parameter's value converted to its SqlDbType, as SqlClient does before sending it.
        Private Shared Function pf_Value(ByVal p As SqlParameter) As Object
            Dim oValue As Object = p.Value
            If oValue Is Nothing OrElse oValue Is DBNull.Value Then Return DBNull.Value
            Select Case p.SqlDbType
                Case SqlDbType.Bit
                    Return If(Convert.ToBoolean(oValue), 1, 0)
                Case SqlDbType.TinyInt, SqlDbType.SmallInt, SqlDbType.Int, SqlDbType.BigInt
                    Return Convert.ToInt64(oValue)
                Case SqlDbType.Decimal, SqlDbType.Money, SqlDbType.SmallMoney, SqlDbType.Float, SqlDbType.Real
                    Return Convert.ToDouble(oValue)
                Case SqlDbType.DateTime, SqlDbType.SmallDateTime, SqlDbType.Date, SqlDbType.DateTime2
                    Return Convert.ToDateTime(oValue)
                Case SqlDbType.NVarChar, SqlDbType.VarChar, SqlDbType.NChar, SqlDbType.Char, SqlDbType.NText, SqlDbType.Text
                    Return Convert.ToString(oValue)
            End Select
            Return oValue
        End Function

        ' T-SQL that SQLite can't parse or would answer differently, rewritten where the program sends it.
        Private Shared Function pf_Rewrite(ByVal strSql As String) As String
            Const opt As RegexOptions = RegexOptions.IgnoreCase Or RegexOptions.Singleline
            Dim m As Match

            ' clsImport.vb:238-246: "SET IDENTITY_INSERT t ON SET DATEFORMAT DMY INSERT INTO t(...)". SQLite takes
            ' explicit key values as they are; the dd/MM/yyyy text is read in pf_ConvertInsertValues.
            strSql = Regex.Replace(strSql, "^\s*(SET\s+IDENTITY_INSERT\s+\S+\s+(ON|OFF)\s*;?\s*|SET\s+DATEFORMAT\s+\w+\s*;?\s*)+", "", opt)

            ' ISNULL(a,b) (ClsTaxWrittenDown.vb, ClsTransfer.vb, clsQualifyingAndNon.vb, clsCapitalAllowanceSum.vb:444, ...).
            strSql = Regex.Replace(strSql, "\bISNULL\s*\(", "IFNULL(", RegexOptions.IgnoreCase)

            ' clsExport.vb:77, clsYearEnd.vb:240: the user tables.
            strSql = Regex.Replace(strSql, "\bsys\.all_objects\s+WHERE\s+type\s*=\s*'U'", "sqlite_master WHERE type='table' AND name NOT LIKE 'sqlite\_%' ESCAPE '\'", RegexOptions.IgnoreCase)

            ' clsDescriptionUpdate.vb:30, :38: "UPDATE T SET T.col=... FROM T INNER JOIN U ON ... WHERE ..." updates
            ' the rows of T that the join selects.
            m = Regex.Match(strSql, "^\s*UPDATE\s+(\w+)\s+SET\s+((?:'[^']*'|[^'])*?)\s+FROM\s+(.*)$", opt)
            If m.Success AndAlso Regex.IsMatch(m.Groups(3).Value, "\b" & m.Groups(1).Value & "\b", RegexOptions.IgnoreCase) Then
                Dim strTable As String = m.Groups(1).Value
                strSql = "UPDATE " & strTable & " SET " & Regex.Replace(m.Groups(2).Value, "^" & strTable & "\.", "", RegexOptions.IgnoreCase) &
                         " WHERE rowid IN (SELECT " & strTable & ".rowid FROM " & m.Groups(3).Value & ")"
            End If

            ' clsBalancingAllowanceCharges.vb:187, clsComputationDepreciation.vb:67, clsQualifyingAndNon.vb:52, :109,
            ' clsSubCategory.vb:60: "SELECT ... M_MainCategory.Description FROM ... JOIN ... ORDER BY Description" -
            ' SQL Server takes the name from the select list, SQLite finds it ambiguous.
            m = Regex.Match(strSql, "\sORDER\s+BY\s+(\w+)(\s+(ASC|DESC))?\s*$", RegexOptions.IgnoreCase)
            If m.Success AndAlso Regex.IsMatch(strSql, "\bJOIN\b", RegexOptions.IgnoreCase) AndAlso Not Regex.IsMatch(strSql, "\bUNION\b", RegexOptions.IgnoreCase) Then
                Dim strList As String = Regex.Match(strSql, "^\s*SELECT\s+(?:DISTINCT\s+)?(.*?)\s+FROM\s", opt).Groups(1).Value
                Dim mItem As Match = Regex.Match(strList, "(?:^|,)\s*(\w+)\." & m.Groups(1).Value & "\s*(?:,|$)", RegexOptions.IgnoreCase)
                If mItem.Success Then strSql = strSql.Insert(m.Groups(1).Index, mItem.Groups(1).Value & ".")
            End If

            ' clsBalancingAllowanceCharges.vb:119, :230, :358: "CASE WHEN DateOfAcquisition=01/01/1900 THEN NULL ELSE
            ' CAST(DateOfAcquisition AS Datetime) END": 01/01/1900 is 0, i.e. 1900-01-01; the CAST is a no-op here.
            strSql = Regex.Replace(strSql, "([\w.]+)\s*=\s*01\s*/\s*01\s*/\s*1900\b", "datetime($1) = '1900-01-01 00:00:00'")
            strSql = Regex.Replace(strSql, "\bCAST\s*\(\s*([\w.]+)\s+AS\s+Datetime\s*\)", "$1", RegexOptions.IgnoreCase)

            ' clsImportQualifyingAndNon.vb:347, :355: "SET UseThreshold='True'" (a Boolean joined into the text) into
            ' a bit column.
            strSql = Regex.Replace(strSql, "\bSET\s+(UseThreshold|RestrictCarryForward)\s*=\s*'True'", "SET $1=1", RegexOptions.IgnoreCase)
            strSql = Regex.Replace(strSql, "\bSET\s+(UseThreshold|RestrictCarryForward)\s*=\s*'False'", "SET $1=0", RegexOptions.IgnoreCase)
            Return strSql
        End Function

        ' clsImport.vb:238-311 sends every value of an imported row as text ("INSERT INTO t([c],...) Values (@p0,...)"):
        ' SQL Server converts 'True'/'False' for a bit column and culture date text (or '' = 1900-01-01) for a
        ' datetime column; here the value is converted by the column's declared type.
        Private Shared Sub pf_ConvertInsertValues(ByVal cmd As SqliteCommand)
            Dim m As Match = Regex.Match(cmd.CommandText, "^\s*INSERT\s+INTO\s+\[?(\w+)\]?\s*\(([^)]*)\)\s*VALUES\s*\(([^)]*)\)\s*$", RegexOptions.IgnoreCase)
            If Not m.Success Then Exit Sub

            Dim dicTypes As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
            Using cmdInfo As New SqliteCommand("PRAGMA table_info(" & m.Groups(1).Value & ")", cmd.Connection, cmd.Transaction)
                Using rdr As SqliteDataReader = cmdInfo.ExecuteReader()
                    While rdr.Read()
                        dicTypes(rdr("name").ToString()) = rdr("type").ToString().ToLowerInvariant()
                    End While
                End Using
            End Using

            Dim strColumns() As String = m.Groups(2).Value.Split(","c)
            Dim strValues() As String = m.Groups(3).Value.Split(","c)
            For i As Integer = 0 To Math.Min(strColumns.Length, strValues.Length) - 1
                Dim strColumn As String = strColumns(i).Trim().Trim("["c, "]"c)
                Dim strValue As String = strValues(i).Trim()
                If dicTypes.ContainsKey(strColumn) AndAlso cmd.Parameters.Contains(strValue) AndAlso TypeOf cmd.Parameters(strValue).Value Is String Then
                    Dim strText As String = cmd.Parameters(strValue).Value
                    If dicTypes(strColumn).StartsWith("bit") Then
                        cmd.Parameters(strValue).DbType = DbType.Int32
                        cmd.Parameters(strValue).Value = If(strText.Trim() = "", 0, If(CBool(strText), 1, 0))
                    ElseIf dicTypes(strColumn).Contains("date") Then
                        cmd.Parameters(strValue).DbType = DbType.DateTime
                        cmd.Parameters(strValue).Value = If(strText.Trim() = "", New DateTime(1900, 1, 1), DateTime.Parse(strText, CultureInfo.CurrentCulture))
                    End If
                End If
            Next
        End Sub

        ' DataAdapter's fill of one table from the reader's current result: duplicate column names come back
        ' renamed (Description1), and a text column's MaxLength is its declared length (clsData.gf_SetMaxlength).
        Private Class ReaderAdapter
            Inherits DataAdapter

            Public Sub FillTable(ByVal dt As DataTable, ByVal rdr As IDataReader)
                Dim dtSchema As DataTable = rdr.GetSchemaTable()
                Fill(New DataTable() {dt}, rdr, 0, 0)
                For i As Integer = 0 To dtSchema.Rows.Count - 1
                    If dt.Columns(i).DataType Is GetType(String) AndAlso CInt(dtSchema.Rows(i)("ColumnSize")) < Integer.MaxValue Then
                        dt.Columns(i).MaxLength = CInt(dtSchema.Rows(i)("ColumnSize"))
                    End If
                Next
            End Sub
        End Class
    End Class

End Namespace
