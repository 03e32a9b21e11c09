' A report form that starts a high-priority background thread running BackgroundProcessSaveXML on
' each toolbar click, then loads the report through the shared clsReport, shows its first table in
' the grid, or closes the form, and aborts the thread afterwards.
Imports System.Threading
Public Class Rpt_TaxationSummary
    Private pclsReport As New clsReport
    Private mblnDirty As clsData.Modified

    Private Sub ToolBar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CloseStripButton.Click, _
                                        ProcessStripButton.Click, ViewStripButton.Click
        Dim objThread As Thread
        Try
            objThread = New Thread(AddressOf BackgroundProcessSaveXML)
            objThread.Priority = ThreadPriority.Highest
            objThread.IsBackground = True
            objThread.Start()

            ' Late-bound name lookup, so each Case string must match the control's Name exactly.
            Select Case sender.name
                Case "ProcessStripButton"
                    pclsReport.gf_LoadReport(Me)
                    objThread.Abort()
                Case "ViewStripButton"
                    ' Only the first table of the loaded result is bound to the grid.
                    dgViewResult.DataSource = pclsReport.gf_LoadReport(Me).Tables(0)
                    Me.dgViewResult.Refresh()
                    objThread.Abort()
                Case "CloseStripButton"
                    objThread.Abort()
                    clsData.gf_CloseForm(Me, clsData.Modified.Clean)
            End Select

            ' The catch block repeats this reset, so the cursor and main window recover on failure
            ' too.
            Me.Cursor = Cursors.Default
            mdiMain.Enabled = True
        Catch ex As Exception
            objThread.Abort()
            Me.Cursor = Cursors.Default
            mdiMain.Enabled = True
            gclsError.gf_ErrorHandler(ex, False)
        End Try
    End Sub

    Private Sub Rpt_QualifyingAndNon_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Initialization runs before max lengths are set on the form's controls.
        pclsReport.gf_IntializeForm(Me)
        pclsReport.gf_SetMaxlength(Me, "", Nothing)
    End Sub
End Class
