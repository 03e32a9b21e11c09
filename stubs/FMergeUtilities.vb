' Stand-in for the maker's FMergeUtilities library: the export-file upgrade.
Namespace FMergeUtilities

    Public Class clsUFormatImportXML
        Public Function ReformatXMLDataColumn(ByVal pb As ProgressBar, ByRef ds As DataSet, ByVal flag As Boolean) As Boolean
            Return True
        End Function
    End Class

    Public Class U_FormatImportXML
        Inherits Form
        Public Sub New(ByVal connection As Object, ByVal errorHandler As Object)
        End Sub
    End Class

End Namespace
