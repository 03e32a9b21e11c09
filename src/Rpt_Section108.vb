' Report form that prepares itself through a clsReport helper on load, and on each toolbar click
' starts BackgroundProcessSaveXML on a background thread before acting on the clicked button.
Option Explicit On


Public Class Rpt_Section108
    Dim pclsReport As New clsReport
    Dim pclsData As clsData
    Private mblnDirty As clsData.Modified

    Private Sub Rpt_Section108_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Call pclsReport.gf_IntializeForm(Me)
        Call pclsReport.gf_SetMaxlength(Me, "", Nothing)
    End Sub

    Private Sub ToolBar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ProcessStripButton.Click, ViewStripButton.Click, CloseStripButton.Click
        Dim mthXML As Threading.Thread
        Try
            mthXML = New Threading.Thread(AddressOf BackgroundProcessSaveXML)
            ' Because the thread is a background thread, it does not keep the process alive after
            ' the foreground threads end.
            mthXML.Priority = Threading.ThreadPriority.Highest
            mthXML.IsBackground = True
            mthXML.Start()
            ' The name is read late-bound from sender. Each of the three wired buttons aborts the
            ' thread, and Process aborts it only after gf_LoadReport returns.
            Select Case sender.name
                Case "ProcessStripButton" : Call pclsReport.gf_LoadReport(Me) : mthXML.Abort()
                Case "ViewStripButton" : mthXML.Abort()
                Case "CloseStripButton" : mthXML.Abort() : Call clsData.gf_CloseForm(Me, clsData.Modified.Clean)
            End Select
            ' This reset is repeated in the Catch block, so the cursor and mdiMain are restored
            ' whether or not an exception occurs.
            Me.Cursor = Cursors.Default
            mdiMain.Enabled = True
        Catch ex As Exception
            mthXML.Abort()
            Me.Cursor = Cursors.Default
            mdiMain.Enabled = True
            gclsError.gf_ErrorHandler(ex, False)
        End Try
    End Sub

End Class
