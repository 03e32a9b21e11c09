' A report form: each toolbar click starts a background thread, then runs, views or closes the
' report through the shared clsReport instance, aborting that thread when the action ends. Loading
' the form lets the same instance initialize it.
Imports FMergeSecurity
Imports FMergerReport

Public Class Rpt_ChargeableIncome
    Private pclsReport As New clsReport
    Private pclsData As clsData
    Private mblnDirty As clsData.Modified

    ''' <summary>
    ''' One handler serves three buttons; the Select chooses by the sender's control name, so
    ''' renaming a button breaks its case.
    ''' </summary>
    Private Sub ToolBar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ViewStripButton.Click, ProcessStripButton.Click, CloseStripButton.Click
        Dim thdUpdateXML As System.Threading.Thread

        Try

            'Create a threading object.
            thdUpdateXML = New System.Threading.Thread(AddressOf BackgroundProcessSaveXML)
            'Set thread priority 
            thdUpdateXML.Priority = Threading.ThreadPriority.Highest
            'Set thread as backgound workder thread
            thdUpdateXML.IsBackground = True
            'Start thread
            thdUpdateXML.Start()


            '========================================================
            Select Case sender.name
                Case "ProcessStripButton"
                    pclsReport.gf_LoadReport(Me)
                    thdUpdateXML.Abort()

                Case "ViewStripButton"
                    ' Only the first table of the returned data set is bound to the grid.
                    Me.dgViewResult.DataSource = pclsReport.gf_LoadReport(Me).Tables(0)
                    Me.dgViewResult.Refresh()
                    thdUpdateXML.Abort()

                Case "CloseStripButton"
                    thdUpdateXML.Abort()
                    clsData.gf_CloseForm(Me, clsData.Modified.Clean)
            End Select
            ' Reset after any case, including a name matching no button; the Catch repeats this
            ' when an action throws.
            Me.Cursor = Cursors.Default
            mdiMain.Enabled = True
        Catch ex As Exception
            thdUpdateXML.Abort()
            Me.Cursor = Cursors.Default
            mdiMain.Enabled = True
            gclsError.gf_ErrorHandler(ex, False)
        End Try
    End Sub

    Private Sub Rpt_QualifyingAndNon_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        pclsReport.gf_IntializeForm(Me)

        pclsReport.gf_SetMaxlength(Me, "", Nothing)
    End Sub

End Class
