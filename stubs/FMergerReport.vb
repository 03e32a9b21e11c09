' Stand-in for the maker's FMergerReport library: the report viewer (the .rdlc renderer) and the
' Excel export (NPOI).
Namespace FMergerReport

    Public Class clsReportView
        ''' <summary>Returns a viewer form with the title, the company and the rows of the report.</summary>
        Public Function gf_ExecuteReport(ByVal ds As DataSet, ByVal title As String, ByVal dataSetName As String, ByVal reportFile As String, ByVal companyName As String) As Form
            Dim viewer As New Form With {.Name = IO.Path.GetFileNameWithoutExtension(reportFile), .Text = title}
            Dim grid As New DataGridView With {.Dock = DockStyle.Fill, .ReadOnly = True, .AllowUserToAddRows = False}
            Dim header As New Label With {.Dock = DockStyle.Top, .Height = 40, .Text = companyName & vbCrLf & title}
            If ds IsNot Nothing AndAlso ds.Tables.Count > 0 Then grid.DataSource = ds.Tables(0)
            viewer.Controls.Add(grid)
            viewer.Controls.Add(header)
            Return viewer
        End Function
    End Class

    Public Class clsExcel
        ''' <summary>
        ''' Writes every table of the data set to a sheet of an Excel workbook (.xls, through NPOI), the
        ''' column names as its first row, into the user's temporary folder under the data set's name
        ''' and the time, then opens it with the desktop's program for it where there is one.
        ''' </summary>
        Public Sub gf_Export(ByVal ds As DataSet)
            Dim book As New NPOI.HSSF.UserModel.HSSFWorkbook
            For Each table As DataTable In ds.Tables
                Dim sheet As NPOI.SS.UserModel.ISheet = book.CreateSheet(NPOI.SS.Util.WorkbookUtil.CreateSafeSheetName(table.TableName))
                Dim header As NPOI.SS.UserModel.IRow = sheet.CreateRow(0)
                For iColumn As Integer = 0 To table.Columns.Count - 1
                    header.CreateCell(iColumn).SetCellValue(table.Columns(iColumn).ColumnName)
                Next
                For iRow As Integer = 0 To table.Rows.Count - 1
                    Dim line As NPOI.SS.UserModel.IRow = sheet.CreateRow(iRow + 1)
                    For iColumn As Integer = 0 To table.Columns.Count - 1
                        Dim value As Object = table.Rows(iRow)(iColumn)
                        If IsDBNull(value) Then Continue For
                        If TypeOf value Is String OrElse TypeOf value Is Boolean OrElse TypeOf value Is Date OrElse Not IsNumeric(value) Then
                            line.CreateCell(iColumn).SetCellValue(Convert.ToString(value))
                        Else
                            line.CreateCell(iColumn).SetCellValue(Convert.ToDouble(value))
                        End If
                    Next
                Next
            Next

            Dim strFile As String = IO.Path.Combine(IO.Path.GetTempPath(), ds.DataSetName & "_" & Now.ToString("yyyyMMddHHmmss") & ".xls")
            Using stream As New IO.FileStream(strFile, IO.FileMode.Create)
                book.Write(stream)
            End Using
            Try
                Process.Start(New ProcessStartInfo(strFile) With {.UseShellExecute = True})
            Catch ex As Exception
            End Try
        End Sub
    End Class

End Namespace
