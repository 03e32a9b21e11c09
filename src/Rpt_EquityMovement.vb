' Runs an equity movement report form from its toolbar. Each click first starts a background
' thread, then Process or View loads the report through the shared equity component in Details or
' Summary mode, and View also shows the result in the grid. Every branch aborts that thread once
' its work is done. On load, the same component sets up the form and its field lengths.
Option Explicit On

Public Class Rpt_EquityMovement
    Private pclsEquityComponent As New clsEquityComponent
    Private mblnDirty As clsData.Modified


    Private Sub ToolBar_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles ProcessStripButton.Click, ViewStripButton.Click, CloseStripButton.Click

        '----------------------------------------------------------------------
        ' PROCEDURE : ToolBar_Click
        '
        ' DESCRIPTION : Event procedure used to handle the toolbar
        '                   Click events
        '----------------------------------------------------------------------

        Dim perform_task As Threading.Thread

        '----------------------------------------------------------------------
        ' Call a background process for performing the task shown in tool bar
        '----------------------------------------------------------------------
        perform_task = New Threading.Thread(AddressOf BackgroundProcessSaveXML)
        perform_task.Priority = Threading.ThreadPriority.Highest
        ' Making it a background thread means it cannot keep the process alive if the form goes
        ' away before Abort is reached.
        perform_task.IsBackground = True
        perform_task.Start()

        ' Depending on the button's name, perform the task in a sub
        Select Case sender.name

            Case "ProcessStripButton"
                ' Any state other than Details being checked falls through to Summary mode.
                If rbtnDetails.Checked = True Then
                    pclsEquityComponent.gf_LoadReport(Me, "Details")
                Else
                    pclsEquityComponent.gf_LoadReport(Me, "Summary")
                End If
                perform_task.Abort()

            Case "ViewStripButton"
                If rbtnDetails.Checked = True Then
                    ' Only the first table of whatever gf_LoadReport returns is bound to the grid.
                    dgViewResult.DataSource = pclsEquityComponent.gf_LoadReport(Me, "Details").Tables(0)
                Else
                    dgViewResult.DataSource = pclsEquityComponent.gf_LoadReport(Me, "Summary").Tables(0)
                End If
                dgViewResult.Refresh()
                perform_task.Abort()

            Case "CloseStripButton"
                ' The thread is aborted before the form closes, since nothing after gf_CloseForm
                ' in this branch stops it.
                perform_task.Abort()
                clsData.gf_CloseForm(Me, clsData.Modified.Clean)

        End Select

        ' Set back cursor to normal
        Me.Cursor = Cursors.Default
        ' This runs after whichever branch was taken, so the MDI parent is enabled again after
        ' each click.
        mdiMain.Enabled = True

    End Sub

    Private Sub Rpt_QualifyingAndNon_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        '--------------------------------------------------------------------------------
        ' PROCEDURE: Rpt_QualifyingAndNon_Load
        '--------------------------------------------------------------------------------

        pclsEquityComponent.gf_IntializeForm(Me)
        pclsEquityComponent.gf_SetMaxlength(Me, "", Nothing)
    End Sub

End Class
