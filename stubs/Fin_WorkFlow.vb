' Stand-in for the maker's Fin_WorkFlow library: the property, plant and equipment wizard.
Namespace Fin_WorkFlow

    Public Class W_WorkFlow
        Inherits Form
        Public Sub New(ByVal connection As Object, ByVal workFlowForm As Form, ByVal companyId As String, ByVal currentYear As String, ByVal transactionYearType As String)
        End Sub
    End Class

End Namespace
