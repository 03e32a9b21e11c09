' Stand-in for the maker's FMergeWizard library: the new-company wizard.
Namespace FMergeWizard

    Public Class W_NewCompany
        Inherits Form
        Public Sub New(ByVal connection As Object, ByVal groupId As String)
        End Sub
    End Class

End Namespace
