' Stand-in for the maker's DralaNorWizard library. Its helper character (Microsoft Agent) no longer
' exists, so it is not shown.
Namespace DralaNorWizard

    Public Class clsNewCompanyWizard
        Public Sub gf_LoadMSAgent(ByVal animation As String, ByVal speech As String, ByVal unload As Boolean)
        End Sub
    End Class

End Namespace
