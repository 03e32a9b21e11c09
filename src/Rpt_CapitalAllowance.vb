''' <summary>
''' Report form whose toolbar handler starts a background thread running BackgroundProcessSaveXML
''' and then acts on the clicked button, using the shared clsReport instance. Process loads the
''' report, View binds the report's first table to the grid, and Close closes the form. Each of
''' these three branches aborts the thread. The Load handler initializes the form and sets maximum
''' field lengths through the same clsReport.
''' </summary>
Public Class Rpt_CapitalAllowance
    Dim pclsReport As New clsReport
    Dim mblnDirty As clsData.Modified

    Private Sub ToolBar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CloseStripButton.Click, ViewStripButton.Click, ProcessStripButton.Click
        Dim thdSaving As New System.Threading.Thread(AddressOf BackgroundProcessSaveXML)
        thdSaving.Priority = Threading.ThreadPriority.Highest
        thdSaving.IsBackground = True
        thdSaving.Start()
        ' The control name is read through late binding, so these case strings must match the
        ' button names exactly. Any other name leaves the thread running.
        Select Case sender.name
            Case "ProcessStripButton"
                Call pclsReport.gf_LoadReport(Me, True)
                ' The thread is aborted only after the load returns, so the background work runs
                ' alongside the load.
                thdSaving.Abort()
            Case "ViewStripButton"
                dgViewResult.DataSource = pclsReport.gf_LoadReport(Me, True).Tables(0)
                dgViewResult.Refresh()
                thdSaving.Abort()
            Case "CloseStripButton"
                thdSaving.Abort()
                clsData.gf_CloseForm(Me, clsData.Modified.Clean)
        End Select
        ' Runs after any branch, resetting the cursor and setting mdiMain enabled.
        Me.Cursor = Cursors.Default
        mdiMain.Enabled = True
    End Sub

    Private Sub Rpt_QualifyingAndNon_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call pclsReport.gf_IntializeForm(Me)

        Call pclsReport.gf_SetMaxlength(Me, "", Nothing)
    End Sub

End Class
