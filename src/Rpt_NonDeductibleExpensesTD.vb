''' <summary>
''' The form prepares itself through clsReport when it loads, and all three toolbar buttons go to
''' one shared handler. Each click starts a high-priority background thread running
''' globalModule.BackgroundProcessSaveXML, performs the chosen action, then aborts that thread.
''' Process loads the report, View does nothing further, and Close shuts the form as Clean. The
''' cursor and the main MDI window are reset both after success and in the error path.
''' </summary>
Public Class Rpt_NonDeductibleExpensesTD

    Private pclsReport As New clsReport
    Private pclsData As clsData
    Private mblnDirty As clsData.Modified

    Private Sub Rpt_NonDeductibleExpensesTD_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '   Description:    This function is called when the form is loaded
        '   Parameters:     none
        '   Returns:        nothing
        '   Date/Developer: 18-APR-08

        pclsReport.gf_IntializeForm(Me)
        pclsReport.gf_SetMaxlength(Me, "", Nothing)

    End Sub

    Private Sub ToolBar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ProcessStripButton.Click, _
                                                                                           ViewStripButton.Click, _
                                                                                           CloseStripButton.Click
        '   Description:    This function is called when click on any button on the toolbar
        '   Parameters:     Sender
        '   Returns:        nothing
        '   Date/Developer: 18-APR-08

        Dim objThread As System.Threading.Thread
        Try
            objThread = New System.Threading.Thread(AddressOf globalModule.BackgroundProcessSaveXML)
            objThread.Priority = System.Threading.ThreadPriority.Highest
            objThread.IsBackground = True
            objThread.Start()

            ' The name is read through late binding, and only the three handled buttons reach this
            ' point.
            Select Case sender.name
                Case "ProcessStripButton"
                    pclsReport.gf_LoadReport(Me)
                    objThread.Abort()
                Case "ViewStripButton"
                    objThread.Abort()
                Case "CloseStripButton"
                    objThread.Abort()
                    clsData.gf_CloseForm(Me, clsData.Modified.Clean)
            End Select

            ' This runs after every case, so any wait state is cleared before control returns.
            Me.Cursor = Cursors.Default
            My.Forms.mdiMain.Enabled = True

        Catch ex As Exception
            ' The reset repeats the normal path before the error handler is called.
            objThread.Abort()
            Me.Cursor = Cursors.Default
            My.Forms.mdiMain.Enabled = True
            gclsError.gf_ErrorHandler(ex, False)
        End Try

    End Sub
End Class
