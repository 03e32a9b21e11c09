' Shared helpers for Windows Forms screens. They fill a form's sub-category combo box from
' M_SubCategory, read fiscal-year data for the company in gCompanyID, turn a range of descriptions
' into a list of sub-category IDs, prune a report table to such a list, map database nulls to
' plain values, and load an Excel sheet into a dataset. Queries run through clsConnection and
' errors go to gclsError. Each combo-box filler runs its query once, then walks the form's
' controls and passes nested containers, with the ready dataset, to an overload. Option Strict Off
' lets the implicit conversions below compile, such as assigning a Control to an FMerge_ComboBox
' variable.
Option Strict Off
Option Explicit On
Imports System.Data.Sql
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports FMergeControl


Public Class clsExtended

    Dim ExcelConn As OleDbConnection

    ''' <summary>
    ''' Lists the sub-categories of sMainCategory for the current company, ordered by description.
    ''' When sFinType is given, rows with that TypeOfFinancingCode are left out. The list is then
    ''' bound to the first FMerge_ComboBox named cmbSubCat found on the form.
    ''' </summary>
    Public Shared Sub FilterSubCategoryComboBox(ByVal inForm As Form, ByVal sMainCategory As String, Optional ByVal sFinType As String = "")
        Dim sSQL As String

        Dim cmbSubCategoryList As FMergeControl.FMerge_ComboBox
        Dim dsFinanceType As DataSet
        Dim ctlFin As Control

        If sFinType <> "" Then
            ' Each value has its single quotes doubled so it stays inside its SQL literal, so a'b
            ' becomes a''b.
            sSQL = "SELECT  SubCategoryID, Description FROM M_SubCategory WHERE CategoryID ='" & Replace(sMainCategory, "'", "''") & "' " & _
           "AND CompanyID= '" & Replace(gCompanyID, "'", "''") & "' AND TypeOfFinancingCode<>'" & Replace(sFinType, "'", "''") & "' " & _
           "Order by Description "
        Else
            sSQL = "SELECT  SubCategoryID, Description FROM M_SubCategory WHERE CategoryID ='" & Replace(sMainCategory, "'", "''") & "' " & _
            "AND CompanyID= '" & Replace(gCompanyID, "'", "''") & "' " & _
            "Order by Description "
        End If

     
        dsFinanceType = clsConnection.gf_ExecuteDataset(sSQL)

        ' A control with children is treated as a container and handed to the overload with the
        ' same dataset. Only a childless control can be the combo box itself.
        For Each ctlFin In inForm.Controls
            If ctlFin.Controls.Count > 0 Then
                FilterSubCategoryComboBox(ctlFin, dsFinanceType)
            Else
                ' The match needs both the FMerge_ComboBox type and the exact name cmbSubCat. Any
                ' other combo box is left as it is.
                If TypeOf (ctlFin) Is FMerge_ComboBox And ctlFin.Name = "cmbSubCat" Then
                    cmbSubCategoryList = ctlFin
                    With cmbSubCategoryList

                        ' DropDownList stops the user typing free text, so the selected value is
                        ' always a SubCategoryID from the query.
                        .DropDownStyle = ComboBoxStyle.DropDownList
                        .DataSource = dsFinanceType.Tables(0)
                        ' Column 1 (Description) is shown and column 0 (SubCategoryID) is the
                        ' value, in the order the SELECT lists them.
                        .DisplayMember = dsFinanceType.Tables(0).Columns(1).ToString
                        .ValueMember = dsFinanceType.Tables(0).Columns(0).ToString
                        .Enabled = True

                    End With
                    ' This ends only the loop at this level. Containers visited earlier in the
                    ' loop have already been searched by the recursive calls.
                    Exit For
                End If
            End If
        Next

    End Sub

    ''' <summary>
    ''' Recursive worker: it searches one container's children with a dataset already loaded by the
    ''' form-level overload, and binds it the same way.
    ''' </summary>
    Public Shared Sub FilterSubCategoryComboBox(ByRef inCtrl As Control, ByRef inDataset As DataSet)
        Dim cmbSubCategoryList As FMergeControl.FMerge_ComboBox

        ' The loop reuses the inCtrl parameter as its variable. Its Controls collection is read
        ' once, before the first pass, so the walk still covers that container's children.
        For Each inCtrl In inCtrl.Controls
            If inCtrl.Controls.Count > 0 Then
                FilterSubCategoryComboBox(inCtrl, inDataset)
            Else
                If TypeOf (inCtrl) Is FMerge_ComboBox And inCtrl.Name = "cmbSubCat" Then
                    cmbSubCategoryList = inCtrl
                    With cmbSubCategoryList

                        .DropDownStyle = ComboBoxStyle.DropDownList
                        .DataSource = inDataset.Tables(0)
                        .DisplayMember = inDataset.Tables(0).Columns(1).ToString
                        .ValueMember = inDataset.Tables(0).Columns(0).ToString
                        .Enabled = True

                    End With
                    Exit For
                End If
            End If
        Next

    End Sub

    ''' <summary>
    ''' Like FilterSubCategoryComboBox, but it keeps only sub-categories whose TypeOfFinancingCode
    ''' is 'FINTYPE3'. The query has no ORDER BY, so the list order is whatever the database
    ''' returns.
    ''' </summary>
    Public Shared Sub FilterFinanceTypeSubCatComboBox(ByVal inForm As Form, ByVal sMainCategory As String)
        Dim sSQL As String

        Dim cmbSubCategoryList As FMergeControl.FMerge_ComboBox
        Dim dsFinanceType As DataSet
        Dim ctlFin As Control

        sSQL = "SELECT  SubCategoryID, Description FROM M_SubCategory WHERE CategoryID ='" & Replace(sMainCategory, "'", "''") & "' " & _
               "AND CompanyID= '" & Replace(gCompanyID, "'", "''") & "' AND TypeOfFinancingCode='FINTYPE3'"
        dsFinanceType = clsConnection.gf_ExecuteDataset(sSQL)

        For Each ctlFin In inForm.Controls
            If ctlFin.Controls.Count > 0 Then
                ' Nested containers go through the FilterSubCategoryComboBox overload, which binds
                ' the dataset exactly as this method does.
                FilterSubCategoryComboBox(ctlFin, dsFinanceType)
            Else
                If TypeOf (ctlFin) Is FMerge_ComboBox And ctlFin.Name = "cmbSubCat" Then
                    cmbSubCategoryList = ctlFin
                    With cmbSubCategoryList
                        .DropDownStyle = ComboBoxStyle.DropDownList
                        .DataSource = dsFinanceType.Tables(0)
                        .DisplayMember = dsFinanceType.Tables(0).Columns(1).ToString
                        .ValueMember = dsFinanceType.Tables(0).Columns(0).ToString
                        .Enabled = True
                    End With

                    Exit For
                End If
            End If
        Next

    End Sub

    ''' <summary>
    ''' A counterpart of the container overload above. It too sends deeper containers to
    ''' FilterSubCategoryComboBox, so the binding is the same.
    ''' </summary>
    Public Shared Sub FilterFinanceTypeSubCatComboBox(ByRef inCtrl As Control, ByRef inDataset As DataSet)
        Dim cmbSubCategoryList As FMergeControl.FMerge_ComboBox

        For Each inCtrl In inCtrl.Controls
            If inCtrl.Controls.Count > 0 Then
                FilterSubCategoryComboBox(inCtrl, inDataset)
            Else
                If TypeOf (inCtrl) Is FMerge_ComboBox And inCtrl.Name = "cmbSubCat" Then
                    cmbSubCategoryList = inCtrl
                    With cmbSubCategoryList
                        .DropDownStyle = ComboBoxStyle.DropDownList
                        .DataSource = inDataset.Tables(0)
                        .DisplayMember = inDataset.Tables(0).Columns(1).ToString
                        .ValueMember = inDataset.Tables(0).Columns(0).ToString
                        .Enabled = True
                    End With

                    Exit For
                End If
            End If
        Next

    End Sub

    ''' <summary>
    ''' Calls the stored procedure Movement_prevFiscalYear with the company and gCurrentYear, and
    ''' reads back its output parameter. A DBNull result becomes an empty string.
    ''' </summary>
    Public Shared Function retrievePreviousFinancialYear() As String
        Dim sCompany As SqlParameter = New SqlParameter("@CompanyID", SqlDbType.NVarChar, 20)
        Dim sYear As SqlParameter = New SqlParameter("@FiscalYear", SqlDbType.NVarChar, 20)
        Dim sYearRtn As SqlParameter = New SqlParameter("@CompanyIDRtn", SqlDbType.NVarChar, 20)


        ' assign values to parameters
        sCompany.Value = gCompanyID
        sYear.Value = gCurrentYear
        ' The parameter must be marked Output before the call, or the procedure's value would not
        ' be copied back into sYearRtn.Value.
        sYearRtn.Direction = ParameterDirection.Output

        clsConnection.gf_ExecuteStoredProcedure(CommandType.StoredProcedure, "Movement_prevFiscalYear", _
                                        sCompany, sYear, sYearRtn)

        If IsDBNull(sYearRtn.Value) = True Then
            Return ""
        End If

        Return sYearRtn.Value
    End Function

    ''' <summary>
    ''' Returns the highest FiscalMonth in M_Period for the company, as a string. The year is sYear,
    ''' or gCurrentYear when sYear is empty.
    ''' </summary>
    Public Shared Function retrieveMaxPeriod(Optional ByVal sYear As String = "") As String
        Dim dsMaxMonth As DataSet
        Dim sSQL As String
        Dim sMaxMonth As String
        Dim dtTable As DataTable

        If sYear <> "" Then

            ' FiscalMonth is cast to int before MAX. On text, months 9 and 12 would give "9",
            ' since "9" sorts after "12"; as integers they give 12.
            sSQL = "SELECT MAX(CAST(FiscalMonth AS int)) As MaxMonth FROM M_Period WHERE CompanyID='" & Replace(gCompanyID, "'", "''") & _
                   "' AND FiscalYear='" & Replace(sYear, "'", "''") & "'"

        Else

            sSQL = "SELECT MAX(CAST(FiscalMonth AS int)) As MaxMonth FROM M_Period WHERE CompanyID='" & Replace(gCompanyID, "'", "''") & _
                   "' AND FiscalYear='" & Replace(gCurrentYear, "'", "''") & "'"

        End If

        dsMaxMonth = clsConnection.gf_ExecuteDataset(sSQL)


        dtTable = dsMaxMonth.Tables(0)

        ' An empty result or a NULL MAX, as for a year with no periods, takes the fallback branch.
        If dtTable.Rows.Count > 0 AndAlso Not IsDBNull(dtTable.Rows(0).Item(0)) Then
            sMaxMonth = dtTable.Rows(0).Item(0)
        Else
            ' With no period, the result is "0".
            sMaxMonth = 0
        End If
        dtTable = Nothing

        Return sMaxMonth
    End Function

    ''' <summary>
    ''' Maps a range of descriptions to sub-category IDs. Both ends are looked up by position in the
    ''' company's description-ordered list, and every ID from the first position to the second is
    ''' returned. Sorted A, B, C, D with "B" to "D" finds positions 1 and 3 and returns the IDs of
    ''' B, C and D.
    ''' </summary>
    Public Shared Function FilterSubCategory(ByVal sFromSubCat As String, ByVal sToSubCat As String) As ArrayList
        Dim sSQL As String
        Dim iSubCategoryFrom As Integer
        Dim iSubCategoryTo As Integer
        Dim arrSubCategoryData As ArrayList
        Dim dsSubCat As DataSet
        Dim dtTable As DataTable
        Dim dtSubTable As DataTable
        Dim i As Integer
        Dim j As Integer
        Dim k As Integer

        Try
            iSubCategoryFrom = 0
            iSubCategoryTo = 0

            arrSubCategoryData = New ArrayList

            'retrieve subCategoryID and order by description
            sSQL = "SELECT SubCategoryID, Description FROM M_SubCategory Where CompanyID='" & Replace(gCompanyID, "'", "''") & "' ORDER BY Description"
            dsSubCat = clsConnection.gf_ExecuteDataset(sSQL)

            'retrieve subCategoryID of choosing description from low to high
            dtTable = dsSubCat.Tables(0)
            ' A description that is not found leaves its index at 0, so the range then starts or
            ' ends at the first row.
            For i = 0 To dtTable.Rows.Count - 1
                If dtTable.Rows(i).Item("Description") = sFromSubCat Then
                    iSubCategoryFrom = i
                    Exit For
                End If
            Next

            For j = 0 To dtTable.Rows.Count - 1
                If dtTable.Rows(j).Item("Description") = sToSubCat Then
                    iSubCategoryTo = j
                    Exit For
                End If
            Next
            dtTable = Nothing

            'add ordered subcategoryid to arraylist
            dtSubTable = dsSubCat.Tables(0)

            ' If the "to" position is before the "from" position, this loop does not run and the
            ' list is empty. With no rows at all, Rows(0) throws and the Catch returns Nothing.
            For k = iSubCategoryFrom To iSubCategoryTo
                arrSubCategoryData.Add(dtSubTable.Rows(k).Item("SubCategoryID"))
            Next
            dtSubTable = Nothing

            'remove label
            dsSubCat.Tables(0).Rows.Remove(dsSubCat.Tables(0).Rows(0))

            'return arraylist
            Return arrSubCategoryData

        Catch ex As Exception
            gclsError.gf_ErrorHandler(ex, False)
            Return Nothing
        End Try

    End Function
    ''' <summary>
    ''' Deletes, in place, every row of the dataset's first table whose SubCategoryID is not in
    ''' arrSubCatFilter. An empty filter keeps every row, and a dataset with no tables is left
    ''' untouched.
    ''' </summary>
    Public Shared Function RemoveDatasetRow(ByRef lReportDataset As DataSet, ByRef arrSubCatFilter As ArrayList)
        Dim dtmonthlyMovement As DataTable
        Dim bRowExist As Boolean
        Dim dsMovement As DataSet
        Dim dtMvtTable As DataTable
        Dim j As Integer
        Dim i As Integer
        Dim k As Integer


        Try
            bRowExist = False
            dtMvtTable = New DataTable
            dsMovement = New DataSet
            k = 0
            'Case SubcategoryID Filter exists

            If lReportDataset.Tables.Count > 0 Then
                dtMvtTable = lReportDataset.Tables(0)
                Do While k < dtMvtTable.Rows.Count

                    bRowExist = False

                    If arrSubCatFilter.Count > 0 Then

                        For j = 0 To arrSubCatFilter.Count - 1

                            ' A DBNull SubCategoryID leaves bRowExist False, so when a filter is
                            ' given such rows are always removed.
                            If Not IsDBNull(dtMvtTable.Rows(k).Item("SubCategoryID")) Then
                                If dtMvtTable.Rows(k).Item("SubCategoryID") = arrSubCatFilter.Item(j) Then
                                    bRowExist = True
                                    Exit For
                                End If
                            Else
                                Exit For
                            End If

                        Next
                    Else
                        bRowExist = True
                    End If

                    If bRowExist = False Then
                        ' After a removal the scan restarts from row 0. Rows already kept are
                        ' checked again and pass again, so only the non-matching rows are dropped.
                        dtMvtTable.Rows.RemoveAt(k)
                        k = 0
                    Else
                        k = k + 1
                    End If
                Loop
                dtMvtTable = Nothing
            End If

        Catch ex As Exception
            gclsError.gf_ErrorHandler(ex, False)
        End Try

    End Function
    ''' <summary>
    ''' Returns a DBNull field as an empty string and any other value trimmed. Any failure in the
    ''' conversion also gives an empty string.
    ''' </summary>
    Public Shared Function IsDBStrNull(ByVal sString As Object) As String

        Dim str As String

        Try
            If IsDBNull(sString) = True Then
                str = String.Empty
            Else
                str = Trim(sString)
            End If
        Catch ex As Exception
            str = ""
        End Try

        Return str

    End Function

    ''' <summary>
    ''' Meant to turn a database field into a Double. Any value whose comparison or conversion
    ''' throws gives 0 through the Catch.
    ''' </summary>
    Public Shared Function IsDBNumberNull(ByVal sValue As Object) As Double

        Dim sNumber As Double

        Try
            Select Case sValue
                Case IsDBNull(sValue)
                    sNumber = 0
                Case Else
                    sNumber = sValue
            End Select
        Catch ex As Exception
            sNumber = 0
        End Try

        Return sNumber

    End Function

    ''' <summary>
    ''' Returns False for DBNull and for any value that cannot be converted to Boolean. Other values
    ''' are converted implicitly.
    ''' </summary>
    Public Shared Function IsDBBitNull(ByVal sValue As Object) As Boolean
        Dim sNumber As Boolean


        Try
            If IsDBNull(sValue) = True Then
                sNumber = False
            Else
                sNumber = sValue
            End If
        Catch ex As Exception
            sNumber = False
        End Try

        Return sNumber

    End Function

  
    ''' <summary>
    ''' Reads one sheet of the workbook at strLocation into a DataTable named ImportTable, keeps the
    ''' rows with both categories filled, and merges them into lDataset. It returns True on success.
    ''' On any failure, including a missing sheet or an empty sheet, it reports
    ''' "InvalidIncorrectFile" and returns False.
    ''' </summary>
    Public Shared Function ExcelConnection(ByRef strLocation As String, ByRef lDataset As DataSet, ByRef ExcelSheetName As String) As Boolean

        Dim ExcelData As DataTable
        Dim lRows As New List(Of Object())
        Dim sFilter As String

        Try
            ' The workbook is read with ExcelDataReader as the Jet OLEDB driver (Excel 8.0, HDR=YES,
            ' IMEX=1) read it, which runs on Windows only: the first sheet row gives the column
            ' names, so [Main Category] and [Sub Category] must match the header text; a blank
            ' heading is named F and the column number; a column of mixed types is read as text.

            ExcelConnection = True

            'Eliminate the rows with blank Main Category and Sub Category
            sFilter = "SELECT * FROM [" & ExcelSheetName & "] WHERE [Main Category] <>'' AND [Sub Category] <> ''"

            ' [CA$] is the sheet CA.
            Using stExcel As IO.Stream = IO.File.OpenRead(strLocation), rdrExcel As ExcelDataReader.IExcelDataReader = ExcelDataReader.ExcelReaderFactory.CreateReader(stExcel)
                ' The reader starts on the first sheet and NextResult moves to the next one.
                ' Stepping past the last sheet without a match raises the ArgumentException, which
                ' the Catch turns into a False result.
                Do Until rdrExcel.Name = ExcelSheetName.TrimEnd("$"c)
                    If Not rdrExcel.NextResult() Then Throw New ArgumentException("'" & ExcelSheetName & "' is not a valid name.")
                Loop
                Do While rdrExcel.Read()
                    Dim oValues(rdrExcel.FieldCount - 1) As Object
                    rdrExcel.GetValues(oValues)
                    lRows.Add(oValues)
                Loop
            End Using

            ExcelData = New DataTable("ImportTable")
            ' Row 0 holds the headers. Each column takes the type shared by all its non-empty data
            ' cells. A single mismatch, such as Double cells with one text cell, makes the column
            ' String, and a column with no values is String too.
            For iColumn As Integer = 0 To lRows(0).Length - 1
                Dim tColumn As Type = Nothing
                For iRow As Integer = 1 To lRows.Count - 1
                    If lRows(iRow)(iColumn) IsNot Nothing Then tColumn = If(tColumn Is Nothing OrElse tColumn Is lRows(iRow)(iColumn).GetType(), lRows(iRow)(iColumn).GetType(), GetType(String))
                Next
                ExcelData.Columns.Add(If(lRows(0)(iColumn) Is Nothing, "F" & (iColumn + 1), CStr(lRows(0)(iColumn))), If(tColumn, GetType(String)))
            Next
            For iRow As Integer = 1 To lRows.Count - 1
                ExcelData.Rows.Add(lRows(iRow))
            Next

            ' Rows land in the "ImportTable" table of the caller's dataset. If that table already
            ' exists, they are added to it. The WHERE clause of sFilter picks them.
            ExcelData.DefaultView.RowFilter = sFilter.Substring(sFilter.IndexOf(" WHERE ") + 7)
            lDataset.Merge(ExcelData.DefaultView.ToTable())

        Catch ex As Exception
            ExcelConnection = False
            gclsError.gf_ErrorHandler("InvalidIncorrectFile", MessageBoxButtons.OK, MessageBoxIcon.Error, True)
        End Try

    End Function

End Class
