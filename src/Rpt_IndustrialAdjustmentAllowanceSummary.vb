' Report form that has the shared report helper prepare it on load. Its one toolbar handler starts
' a background thread on BackgroundProcessSaveXML, then branches on the clicked button's name.
' Process loads the report and Close closes the form as Clean, and each branch aborts the thread
' afterwards.
Imports FinDefTax.clsReport

Public Class Rpt_IndustrialAdjustmentAllowanceSummary
    Inherits System.Windows.Forms.Form
    Private pclsReport As New clsReport
    Private pclsData As clsData
    Private mblnDirty As clsData.Modified

    Private Sub Rpt_IndustrialAdjustmentAllowanceSummary_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        pclsReport.gf_IntializeForm(Me)
        pclsReport.gf_SetMaxlength(Me, "", Nothing)
    End Sub

    Private Sub ToolBar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ProcessStripButton.Click, ViewStripButton.Click, CloseStripButton.Click

        'Temp Field Updation
        Dim ThreadProcessSaveXML As New System.Threading.Thread(AddressOf BackgroundProcessSaveXML)
        ThreadProcessSaveXML.Priority = Threading.ThreadPriority.Highest
        ThreadProcessSaveXML.IsBackground = True
        ' IsBackground lets the process exit even if this thread is still running.
        ThreadProcessSaveXML.Start()

        Try
            ' Only the three buttons in the Handles clause reach here, so one of these cases
            ' always runs.
            Select Case sender.name

                Case "ProcessStripButton"
                    pclsReport.gf_LoadReport(Me)
                    ThreadProcessSaveXML.Abort()

                Case "ViewStripButton"
                    ThreadProcessSaveXML.Abort()

                Case "CloseStripButton"
                    ThreadProcessSaveXML.Abort()
                    ' The thread is aborted before the form closes, so it stops before the form is
                    ' gone.
                    clsData.gf_CloseForm(Me, clsData.Modified.Clean)

            End Select

            Me.Cursor = Cursors.Default
            ' The Catch also restores the cursor and the main window.
            My.Forms.mdiMain.Enabled = True
        Catch ex As Exception
            ThreadProcessSaveXML.Abort()
            Me.Cursor = Cursors.Default
            My.Forms.mdiMain.Enabled = True
            ' The cursor and main window are restored before the error is reported.
            gclsError.gf_ErrorHandler(ex, False)
        End Try
    End Sub

End Class
