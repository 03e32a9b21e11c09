''' <summary>J01: the start, up to the licence check.</summary>
Public Class StartTests

    ''' <summary>
    ''' Starting the main window is expected to show the splash, load each shared global and then
    ''' stop at a licence check that refuses.
    ''' </summary>
    <Fact>
    Public Sub Start_ShowsSplashLoadsGlobalsAndStopsAtTheRefusingLicenceCheck()
        ' The variable is declared outside the UI delegate so that the assertions and the Finally
        ' block, which run after Ui.Run returns, can reach the window it created.
        Dim main As mdiMain = Nothing
        Ui.Run(Sub()
                   main = New mdiMain
                   main.Show()
               End Sub)
        Try
            Assert.Contains(Ui.Seen, Function(s) s.StartsWith("SplashFrom:"))
            ' Exactly one entry is expected, the splash, so no other form or message box may
            ' appear on the way to the refused check.
            Assert.Equal(1, Ui.Seen.Count)
            Assert.NotNull(gclsConnection)
            Assert.NotNull(gclsReport)
            Assert.NotNull(gclsError)
            Assert.NotNull(gclsLogin)
            Assert.NotNull(gclsHistoricalAdjPeriod)
            Assert.NotNull(gclsMasterDetails)
            Assert.NotNull(gclsCloseButtonRemove)
            Assert.NotNull(gclsExcel)
            ' The security object must hold the same theme instance as the global, not merely an
            ' equal one.
            Assert.Same(gclsTheme, gclsSecurity.myclsTheme)
            ' The refused check leaves the main window without login screen or tabs.
            Assert.True(main.Visible)
            Assert.Empty(main.MdiChildren)
            Assert.Equal(0, main.plntab.Controls.OfType(Of RadioButton)().Count())
        Finally
            ' Hiding sits in Finally so that a failed assertion still leaves the main window
            ' hidden for the next test.
            Ui.Run(Sub() main.Hide())
        End Try
    End Sub

End Class
