' Report form that hands itself to a clsReport helper on load to set up its controls and field
' lengths. Each toolbar button first starts a high-priority background thread, then runs its
' action and aborts that thread. The cursor and the main window are restored after the action, on
' both the normal and the error path.
Imports System.Threading

Public Class Rpt_CapitalAllowanceSum

    'Class Variables
    'Object datatypes
    '
    Private pclsReport As New clsReport

    Private pclsData As clsData
    Private mblnDirty As clsData.Modified

    Private Sub Rpt_CapitalAllowanceSum_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' InitialiseForm.Call subroutine to populate the controls
        '
        Call pclsReport.gf_IntializeForm(Me)

        Call pclsReport.gf_SetMaxlength(Me, "", Nothing)


    End Sub



    ''' <summary>
    ''' One handler serves all three buttons and picks the action from the sender's Name through
    ''' late binding.
    ''' </summary>
    Private Sub ToolBar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ProcessStripButton.Click, ViewStripButton.Click, CloseStripButton.Click
        '----------------------------------------------------------------------------------------
        '   Purpose     : Calling Load Report ()
        '----------------------------------------------------------------------------------------

        'Code for using New Background Process
        Dim newThread As New System.Threading.Thread(AddressOf BackgroundProcessSaveXML)
        Try
            newThread.Priority = Threading.ThreadPriority.Highest
            newThread.IsBackground = True
            newThread.Start()

            ' A sender whose name matches no case leaves the thread running.
            Select Case sender.name

                Case "ProcessStripButton"

                    ' The thread is aborted only after the report load returns, so both run side
                    ' by side for the whole load.
                    pclsReport.gf_LoadReport(Me)
                    newThread.Abort()

                Case "ViewStripButton"
                    newThread.Abort()

                Case "CloseStripButton"
                    newThread.Abort()
                    ' Modified.Clean is passed as a fixed value, not the mblnDirty field.
                    Call clsData.gf_CloseForm(Me, clsData.Modified.Clean)

            End Select

            Cursor = Cursors.Default
            mdiMain.Enabled = True

        Catch ex As Exception
            ' The thread is also aborted here so it does not outlive a failed action.
            newThread.Abort()
            Cursor = Cursors.Default
            mdiMain.Enabled = True
            gclsError.gf_ErrorHandler(ex, False)
        End Try

    End Sub
End Class
