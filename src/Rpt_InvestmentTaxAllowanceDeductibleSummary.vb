' A report form that sets up its controls through a clsReport helper when it loads. Each toolbar
' click runs globalModule.BackgroundProcessSaveXML on its own thread while the chosen action runs.
' The main window is disabled during the click and enabled again afterwards, including after an
' error.
Imports DralaNorUtilities
Public Class Rpt_InvestmentTaxAllowanceDeductibleSummary

    Private pclsReport As New clsReport
    Private pclsData As clsData
    Private mblnDirty As clsData.Modified

    Private Sub Rpt_InvestmentTaxAllowanceDeductibleSummary_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Both setup calls hand the whole form to the same clsReport instance, which the Process
        ' button later uses to build the report.
        pclsReport.gf_IntializeForm(Me)
        pclsReport.gf_SetMaxlength(Me, "", Nothing)
    End Sub
    Private Sub ToolBar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ProcessStripButton.Click, _
                                                                                            ViewStripButton.Click, _
                                                                                            CloseStripButton.Click
        Dim thdBackgroundProcess As Threading.Thread
        Try
            mdiMain.Enabled = False
            ' A new thread is made for each click, and IsBackground stops it from keeping the
            ' process alive on exit.
            thdBackgroundProcess = New System.Threading.Thread(AddressOf globalModule.BackgroundProcessSaveXML)
            thdBackgroundProcess.Priority = Threading.ThreadPriority.Highest
            thdBackgroundProcess.IsBackground = True
            thdBackgroundProcess.Start()
            ' The button is matched by its Name at run time, so a renamed button would fall
            ' through to Case Else.
            Select Case sender.name
                Case "ProcessStripButton"
                    ' The report loads first, so the save work overlaps the whole load before the
                    ' thread is stopped.
                    pclsReport.gf_LoadReport(Me)
                    thdBackgroundProcess.Abort()
                Case "ViewStripButton"
                    thdBackgroundProcess.Abort()
                Case "CloseStripButton"
                    thdBackgroundProcess.Abort()
                    clsData.gf_CloseForm(Me, clsData.Modified.Clean)
                Case Else
                    'Do nothing
            End Select
            ' These restore steps are repeated in Catch, so both paths leave the window usable.
            Cursor = Cursors.Default
            mdiMain.Enabled = True
        Catch ex As Exception
            thdBackgroundProcess.Abort()
            Cursor = Cursors.Default
            mdiMain.Enabled = True
            gclsError.gf_ErrorHandler(ex, False)
        End Try
    End Sub

End Class
