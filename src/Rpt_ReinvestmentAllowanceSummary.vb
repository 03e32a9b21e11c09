Public Class Rpt_ReinvestmentAllowanceSummary
    Private pclsReport As New clsReport
    Private pclsData As clsData                                              ' Used to declare our Data Access object.
    Private mblnDirty As clsData.Modified                                   ' Dirty flag set when changes are made to screen.

    Private Sub Rpt_ReinvestmentAllowanceSummary_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call pclsReport.gf_IntializeForm(Me)
        Call pclsReport.gf_SetMaxlength(Me, "", Nothing)
    End Sub 'Rpt_ReinvestmentAllowanceSummary_Load
    ''' <summary>
    ''' Buttons are told apart by their designer Name strings, read late-bound through sender, so
    ''' renaming a button stops its case from matching.
    ''' </summary>
    Private Sub ToolBar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ProcessStripButton.Click, ViewStripButton.Click, CloseStripButton.Click
        Dim objThread As System.Threading.Thread
        Try
            ' The save thread starts for every button, and each button aborts it.
            objThread = New System.Threading.Thread(AddressOf BackgroundProcessSaveXML)
            objThread.Priority = System.Threading.ThreadPriority.Highest
            ' As a background thread it will not keep the process alive after the forms close.
            objThread.IsBackground = True
            objThread.Start()

            Select Case sender.name
                Case "ProcessStripButton"                                           ' Process the selected report.
                    Call pclsReport.gf_LoadReport(Me)
                    objThread.Abort()

                Case "ViewStripButton"                                              ' Preview the selected report.
                    objThread.Abort()

                Case "CloseStripButton"                                             ' Exit the form.
                    objThread.Abort()
                    Call clsData.gf_CloseForm(Me, clsData.Modified.Clean)

            End Select

            Me.Cursor = Cursors.Default
            mdiMain.Enabled = True

        Catch exError As Exception
            objThread.Abort()
            Me.Cursor = Cursors.Default
            mdiMain.Enabled = True
            gclsError.gf_ErrorHandler(exError, False)
        End Try
    End Sub 'ToolBar_Click
End Class
