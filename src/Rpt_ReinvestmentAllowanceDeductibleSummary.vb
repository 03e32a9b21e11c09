Public Class Rpt_ReinvestmentAllowanceDeductibleSummary
    Private pclsReport As New clsReport                                     ' Declare the report object.
    Private pclsData As clsData                                             ' Used to declare our Data Access object.
    Private mblnDirty As clsData.Modified                                   ' Dirty flag set when changes are made to screen.

    Private Sub Rpt_ReinvestmentAllowanceDeductibleSummary_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call pclsReport.gf_IntializeForm(Me)
        Call pclsReport.gf_SetMaxlength(Me, "", Nothing)
    End Sub 'Rpt_ReinvestmentAllowanceDeductibleSummary_Load
    ''' <summary>
    ''' Buttons are matched by their designer Name strings through late-bound sender.name, so
    ''' renaming one stops its case from matching.
    ''' </summary>
    Private Sub ToolBar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ProcessStripButton.Click, ViewStripButton.Click, CloseStripButton.Click
        Dim objThread As System.Threading.Thread
        Try
            ' The main window stays disabled while the report is built and is re-enabled when
            ' the Select completes or fails with an exception.
            mdiMain.Enabled = False
            objThread = New System.Threading.Thread(AddressOf BackgroundProcessSaveXML)
            objThread.Priority = System.Threading.ThreadPriority.Highest
            objThread.IsBackground = True
            objThread.Start()

            Select Case sender.name
                Case "ProcessStripButton"                                           ' Process the report.
                    Call pclsReport.gf_LoadReport(Me)

                    ' This abort runs only after gf_LoadReport returns, so the save thread is
                    ' stopped whether or not it has finished.
                    objThread.Abort()

                Case "ViewStripButton"                                              ' Preview the report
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
