''' <summary>
''' Report form that initializes itself through a clsReport helper on load and sends all three
''' toolbar buttons through one handler. Each click starts a high-priority background thread running
''' BackgroundProcessSaveXML, then picks an action from the sender's control name. Errors go to the
''' shared error handler.
''' </summary>
Public Class Rpt_EquityMovementDetailsSummary
    Private pclsReport As New clsReport
    Private pclsData As clsData
    Private mblnDirty As clsData.Modified

#Region "Event Procedures"

    Private Sub Rpt_EquityMovementDetailsSummary_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        Call pclsReport.gf_IntializeForm(Me)

        Call pclsReport.gf_SetMaxlength(Me, "", Nothing) 'Set Max length

    End Sub

    ''' <summary>
    ''' sender.name is late-bound, so each case string must match a control's Name exactly; an
    ''' unmatched name runs no case and leaves the thread running.
    ''' </summary>
    Private Sub ToolBar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CloseStripButton.Click _
                                                                                            , ViewStripButton.Click _
                                                                                            , ProcessStripButton.Click
        Dim loThread As System.Threading.Thread = Nothing

        Try

            ' A save thread starts on every click and each case aborts it.
            loThread = New System.Threading.Thread(AddressOf BackgroundProcessSaveXML)

            loThread.Priority = Threading.ThreadPriority.Highest
            ' As a background thread it cannot keep the process alive on exit.
            loThread.IsBackground = True
            loThread.Start()

            Select Case sender.name

                Case "ProcessStripButton"

                    ' The report loads on the UI thread while the background thread runs, until
                    ' the abort below.
                    Call pclsReport.gf_LoadReport(Me)

                    loThread.Abort()

                Case "ViewStripButton"

                    'Deleted No further use
                    loThread.Abort()

                Case "CloseStripButton"

                    loThread.Abort()

                    Call clsData.gf_CloseForm(Me, clsData.Modified.Clean)

            End Select

        Catch ex As Exception

            ' The Nothing check covers an exception thrown before the thread was created.
            If loThread IsNot Nothing Then loThread.Abort()

            gclsError.gf_ErrorHandler(ex, False)

        Finally

            ' Runs even when an exception is raised, so the cursor and main window are always
            ' restored.
            Me.Cursor = System.Windows.Forms.Cursors.Default
            mdiMain.Enabled = True

        End Try

    End Sub

#End Region

End Class
