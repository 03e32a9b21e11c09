' Form that sets itself up through a report helper on load and handles three toolbar buttons. Each
' click starts a high-priority background thread on BackgroundProcessSaveXML, acts on the button's
' name, then aborts that thread. The cursor and the main MDI form's Enabled state are reset on
' both the success and error paths.
Imports System.Threading

Public Class Rpt_NonBusinessIncome
    Inherits System.Windows.Forms.Form

    Private pclsReport As New clsReport
    Private pclsData As clsData
    Private mblnDirty As clsData.Modified
    Private Sub Rpt_NonBusinessIncome_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        pclsReport.gf_IntializeForm(Me)
        pclsReport.gf_SetMaxlength(Me, "", Nothing)
    End Sub
    Private Sub ToolBar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ProcessStripButton.Click, ViewStripButton.Click, CloseStripButton.Click
        Dim oThread As Thread
        Try
            oThread = New Thread(AddressOf BackgroundProcessSaveXML)
            oThread.Priority = ThreadPriority.Highest
            ' A background thread does not keep the application alive after the foreground threads
            ' end.
            oThread.IsBackground = True
            oThread.Start()
            ' Matching is by control Name, late-bound, so a renamed button matches no case and
            ' only the reset below runs.
            Select Case sender.name
                Case "ProcessStripButton"
                    pclsReport.gf_LoadReport(Me)
                    ' Abort runs only after gf_LoadReport returns, so the thread runs alongside
                    ' the report load.
                    oThread.Abort()
                Case "ViewStripButton"
                    oThread.Abort()
                Case "CloseStripButton"
                    oThread.Abort()
                    ' Always passes Clean, whatever mblnDirty holds.
                    clsData.gf_CloseForm(Me, clsData.Modified.Clean)
            End Select
            Me.Cursor = Cursors.Default
            My.Forms.mdiMain.Enabled = True
        Catch ex As Exception
            oThread.Abort()
            Me.Cursor = Cursors.Default
            My.Forms.mdiMain.Enabled = True
            gclsError.gf_ErrorHandler(ex, False)
        End Try
    End Sub
End Class
