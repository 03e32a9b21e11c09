' Schedule report form whose toolbar loads the report through one shared clsReport, shows and
' exports the result, or closes the form. A background thread runs the XML-save routine during
' each click, and the load handler prepares the input controls first.
#Region "Imports"
Imports FMergeUtilities
Imports FMergeControl
#End Region

Public Class Rpt_Schedule0
#Region "Class Level Variables"
    Private pclsReport As New clsReport
    Private mblnDirty As clsData.Modified 'Dirty Check Procedure
#End Region

#Region "Event Handlers"
    ''' <summary>
    ''' Each click starts the save thread, picks the action by the sender's control name, aborts the
    ''' thread once that action returns, then restores the cursor and re-enables the main window.
    ''' </summary>
    Private Sub ToolBar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ProcessStripButton.Click, _
                                                                                    ViewStripButton.Click, _
                                                                                    CloseStripButton.Click

        Dim thrSaveXML As New System.Threading.Thread(AddressOf globalModule.BackgroundProcessSaveXML)
        thrSaveXML.Priority = System.Threading.ThreadPriority.Highest
        thrSaveXML.IsBackground = True
        thrSaveXML.Start()
        Me.Cursor = Cursors.WaitCursor
        Select Case sender.name
            Case "ProcessStripButton"
                pclsReport.gf_LoadReport(Me, True)
                thrSaveXML.Abort()

            Case "ViewStripButton"
                ' The grid shows the first table of the loaded data set, and that table's parent
                ' data set goes to the Excel export.
                dgViewResult.DataSource = pclsReport.gf_LoadReport(Me, True).Tables(0)
                gclsExcel.gf_Export(dgViewResult.DataSource.dataset)
                thrSaveXML.Abort()

            Case "CloseStripButton"
                thrSaveXML.Abort()
                clsData.gf_CloseForm(Me, clsData.Modified.Clean)
        End Select
        Me.Cursor = Cursors.Default
        mdiMain.Enabled = True
        mdiMain.Refresh()
    End Sub


    Private Sub Rpt_QualifyingAndNon_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        'Initialize Combobox
        pclsReport.gf_IntializeForm(Me)
        'This for setting the maximum length on Input controls
        Call pclsReport.gf_SetMaxlength(Me, "", Nothing)
    End Sub
#End Region
End Class
