' A report form that sets up its controls through clsReport on load. Each toolbar click starts
' globalModule.BackgroundProcessSaveXML on a background thread and then dispatches on the clicked
' button's name. The Process, View and Close cases each abort that thread, and Close then shuts
' the form as Clean.
Imports DralaNorUtilities
Public Class Rpt_InvestmentTaxAllowanceSummary

    Private pclsReport As New clsReport
    Private pclsData As clsData
    Private mblnDirty As clsData.Modified

    Private Sub Rpt_InvestmentTaxAllowanceSummary_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        pclsReport.gf_IntializeForm(Me)
        pclsReport.gf_SetMaxlength(Me, "", Nothing)
    End Sub
    Private Sub ToolBar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ProcessStripButton.Click, _
                                                                                            ViewStripButton.Click, _
                                                                                            CloseStripButton.Click
        Dim thdBackgroundProcess As Threading.Thread
        Try
            ' The thread is made at highest priority for each click and marked background, so it
            ' does not hold the process open.
            thdBackgroundProcess = New System.Threading.Thread(AddressOf globalModule.BackgroundProcessSaveXML)
            thdBackgroundProcess.Priority = Threading.ThreadPriority.Highest
            thdBackgroundProcess.IsBackground = True
            thdBackgroundProcess.Start()
            ' Dispatch compares the sender's Name string through late binding, so the case labels
            ' must match the designer names exactly.
            Select Case sender.name
                Case "ProcessStripButton"
                    pclsReport.gf_LoadReport(Me)
                    thdBackgroundProcess.Abort()
                Case "ViewStripButton"
                    thdBackgroundProcess.Abort()
                Case "CloseStripButton"
                    thdBackgroundProcess.Abort()
                    ' The form closes only after the thread is stopped, reporting its state as
                    ' Clean.
                    clsData.gf_CloseForm(Me, clsData.Modified.Clean)

                Case Else
                    'Do nothing
            End Select
            ' This handler re-enables mdiMain after each click and on error, but it never disables
            ' it.
            Cursor = Cursors.Default
            mdiMain.Enabled = True
        Catch ex As Exception
            thdBackgroundProcess.Abort()
            Cursor = Cursors.Default
            mdiMain.Enabled = True
            ' The exception goes to the shared handler with False after the cursor and main window
            ' have been restored.
            gclsError.gf_ErrorHandler(ex, False)
        End Try
    End Sub

End Class
