Imports System.Threading
Public Class Rpt_CurrentTaxationLiabilities
    Private pclsReport As New clsReport
    Dim pclsData As clsData
    Dim mblnDirty As clsData.Modified

    Private Sub ToolBar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ViewStripButton.Click, ProcessStripButton.Click, CloseStripButton.Click
        ' Start the log in a separate thread. During this time the screen should be disabled. Only one
        ' report can be opened at a time
        Dim t As New Thread(AddressOf BackgroundProcessSaveXML)
        Try
            t.Priority = ThreadPriority.Highest
            t.IsBackground = True
            t.Start()
            ' Dispatch is late-bound on the button's Name string, so renaming a button in the
            ' designer silently stops its case from matching.
            Select Case sender.name
                Case "ProcessStripButton"
                    pclsReport.gf_LoadReport(Me)
                    ' The background thread is aborted only after the report load returns.
                    t.Abort()
                Case "ViewStripButton"
                    t.Abort()
                Case "CloseStripButton"
                    t.Abort()
                    clsData.gf_CloseForm(Me, clsData.Modified.Clean)
            End Select
            Me.Cursor = Cursors.Default
            ' Reached after every button, so the main window is re-enabled whichever button was
            ' pressed.
            mdiMain.Enabled = True
        Catch ex As Exception
            t.Abort()
            Me.Cursor = Cursors.Default
            mdiMain.Enabled = True
            gclsError.gf_ErrorHandler(ex, False)
        End Try

    End Sub

    Private Sub Rpt_CurrentTaxationLiabilities_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Initialise - End Date populated with latest fin period
        pclsReport.gf_IntializeForm(Me)
        ' Set Max Length for form controls
        pclsReport.gf_SetMaxlength(Me, "", Nothing)
    End Sub
End Class
