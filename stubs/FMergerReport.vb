' Stand-in for the maker's FMergerReport library: the report viewer (the .rdlc renderer) and the
' Excel export.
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
        Public Sub gf_Export(ByVal ds As DataSet)
        End Sub
    End Class

End Namespace
