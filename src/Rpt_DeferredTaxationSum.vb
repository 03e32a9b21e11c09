''' <summary>
''' A report form whose toolbar buttons each start a background thread running
''' globalModule.BackgroundProcessSaveXML, then either run the report through the shared clsReport
''' instance, bind the report's first table to the grid, or close the form. Each branch aborts that
''' thread once its work is done. Afterwards, or on any error, the cursor is reset and mdiMain is
''' re-enabled. On load, the same clsReport instance initializes the form and sets its field
''' lengths.
''' </summary>
Public Class Rpt_DeferredTaxationSum
    Private pclsReport As New clsReport
    Private mblnDirty As clsData.Modified

    Private Sub ToolBar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ProcessStripButton.Click, CloseStripButton.Click, ViewStripButton.Click
        Dim BackgroundDoProcess As Threading.Thread = Nothing
        Try
            ' The thread starts before the button is identified, so every button starts it, Close
            ' included.
            BackgroundDoProcess = New Threading.Thread(AddressOf globalModule.BackgroundProcessSaveXML)
            BackgroundDoProcess.Priority = Threading.ThreadPriority.Highest
            BackgroundDoProcess.IsBackground = True
            BackgroundDoProcess.Start()

            Select Case sender.name
                Case "ProcessStripButton"

                    Call pclsReport.gf_LoadReport(Me)
                    BackgroundDoProcess.Abort()

                Case "ViewStripButton"

                    ' The grid shows only Tables(0). An empty table collection throws here and is
                    ' handled by the Catch.
                    dgViewResult.DataSource = pclsReport.gf_LoadReport(Me).Tables(0)
                    dgViewResult.Refresh()
                    BackgroundDoProcess.Abort()

                Case "CloseStripButton"
                    BackgroundDoProcess.Abort()
                    ' The form closes as Modified.Clean whatever mblnDirty holds.
                    Call clsData.gf_CloseForm(Me, clsData.Modified.Clean)

            End Select
            Me.Cursor = Cursors.Default
            mdiMain.Enabled = True
        Catch ex As Exception
            ' The thread is Nothing if its construction threw, so it is checked before aborting.
            If BackgroundDoProcess IsNot Nothing Then BackgroundDoProcess.Abort()
            Me.Cursor = Cursors.Default
            mdiMain.Enabled = True
            gclsError.gf_ErrorHandler(ex, False)
        End Try
    End Sub

    Private Sub Rpt_QualifyingAndNon_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Call pclsReport.gf_IntializeForm(Me)
        Call pclsReport.gf_SetMaxlength(Me, "", Nothing)
    End Sub
End Class
