' Stand-in for the maker's FMergeSecurity library: the licence check at start-up and the About box.
' No licence can be had here, so the check always refuses.
Namespace FMergeSecurity

    Public Class clsSecurity
        Public Property myclsTheme As FMergeControl.clsLoadTheme

        ''' <summary>The licence check. It always refuses: no key, switch or setting passes it.</summary>
        Public Function gf_LoadSecurity(ByVal owner As Form) As Boolean
            Return False
        End Function

        ''' <summary>Shows the program's name and version.</summary>
        Public Sub pf_LoadAbout(ByVal owner As Form)
            MessageBox.Show(owner, Application.ProductName & " " & Application.ProductVersion, "About " & Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Sub
    End Class

End Namespace
