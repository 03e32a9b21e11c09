''' <summary>
''' Drives a report form: on load it initialises the form and its control length limits through the
''' shared report helper. Each toolbar click disables the main window and starts a highest-priority
''' background thread running BackgroundProcessSaveXML. It then acts on the clicked button's name:
''' Process loads the report and Close closes the form as clean, with the thread aborted on each of
''' the three buttons. The cursor and main window are restored afterwards, and exceptions go to the
''' shared error handler.
''' </summary>
Public Class Rpt_TaxWrittenDownSummary

    Private pclsReport As New clsReport
    Private pclsData As clsData
    Private mblnDirty As clsData.Modified
    Private Sub Rpt_TaxWrittenDownSummary_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
       
        pclsReport.gf_IntializeForm((Me))
        ' Sets MAX length property to the combo controls
        pclsReport.gf_SetMaxlength((Me), "", Nothing)

    End Sub

    ''' ******************************************************************************
    ''' Procedure: 	ToolBar_Click
    '''
    ''' Arguments: 	sender as Object, e as EventArgs
    ''' Returns: 	None
    ''' ******************************************************************************
    Private Sub ToolBar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ProcessStripButton.Click, _
                                                                                           ViewStripButton.Click, _
                                                                                           CloseStripButton.Click

        Dim BackgroundThread_t As System.Threading.Thread
        Try
            ' The main window stays disabled while the button's work runs, and is re-enabled on
            ' both the normal and the exception path.
            mdiMain.Enabled = False
            'Call the Background thread
            BackgroundThread_t = New System.Threading.Thread(AddressOf BackgroundProcessSaveXML)
            With BackgroundThread_t
                'Setting the Thread priority to Highest 
                .Priority = Threading.ThreadPriority.Highest
                ' As a background thread, it does not keep the process alive on exit.
                .IsBackground = True
                'begin the thread
                .Start()
            End With
            'Check the sender and then do the desired operation
            Select Case sender.name
                ' The case is chosen by the control's Name, resolved late-bound from sender.
                Case "ProcessStripButton"
                    pclsReport.gf_LoadReport(Me)
                    BackgroundThread_t.Abort()

                Case "ViewStripButton"
                    BackgroundThread_t.Abort()

                Case "CloseStripButton"
                    BackgroundThread_t.Abort()
                    ' The close passes Clean rather than the mblnDirty field.
                    clsData.gf_CloseForm(Me, clsData.Modified.Clean)

            End Select
            Me.Cursor = Cursors.Default
            mdiMain.Enabled = True

        Catch ex As Exception
            ' This repeats the normal-path cleanup before reporting the error without rethrowing.
            BackgroundThread_t.Abort()
            Me.Cursor = Cursors.Default
            mdiMain.Enabled = True
            gclsError.gf_ErrorHandler(ex, False)
        End Try
    End Sub
End Class
