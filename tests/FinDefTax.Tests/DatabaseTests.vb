''' <summary>The database rules the screens rest on, as the program's own code uses them.</summary>
Public Class DatabaseTests

    <Fact>
    Public Sub SetMaxlength_TakesEachTaggedBoxsLengthFromItsColumn()
        TestProgram.StartWithCompany()
        Dim lengths As Integer() = Nothing
        Ui.Run(Sub()
                   Call New clsMain().ShowForm("M_AuditTeam", TestProgram.Main(), "Audit Team")
                   Dim screen As M_AuditTeam = TestProgram.Screen(Of M_AuditTeam)()
                   lengths = New Integer() {screen.txtName.MaxLength, screen.txtInitial.MaxLength}
               End Sub)
        ' 100 and 20 are the lengths of the columns tagged on the name and initial boxes.
        Assert.Equal(New Integer() {100, 20}, lengths)
    End Sub

    <Fact>
    Public Sub CarryForward_OfASubCategoryWithoutEntries_IsZero()
        TestProgram.StartWithCompany()
        ' Starting at -1 means a 0 afterwards shows the call itself wrote the total.
        Dim total As Double = -1
        Ui.Run(Sub() Call New clsBalancingAllowanceCharges().retrieveCFQualiAndNon("1", "3", total))
        ' No message or screen was shown, so the empty case raised no error.
        Assert.Empty(Ui.Seen)
        Assert.Equal(0, total)
    End Sub

End Class
