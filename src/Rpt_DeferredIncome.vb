' A report form that hands its setup and report loading to one shared clsReport instance and
' responds to three toolbar buttons. On load, that instance initializes the form and sets the
' field maximum lengths. Each toolbar click first starts a high-priority background thread running
' BackgroundProcessSaveXML. It then branches on the clicked button's name and aborts that thread.
' Afterwards the cursor is reset and the main MDI window is re-enabled, and this also happens when
' an exception is reported.
Imports FMergeUtilities
Imports FMergeSecurity
Imports FMergeControl.FMerge_ComboBox
Imports System.Threading
Public Class Rpt_DeferredIncome
    Inherits System.Windows.Forms.Form

#Region " Form level and procedure level object declarations "

    Private pclsReport As New clsReport
    Private pclsData As clsData
    Private mblnDirty As clsData.Modified

#End Region

#Region " Form and Control Events "

    '********************************************************************************
    '* Procedure:		Form_Load
    '* Type:			Event
    '* Description:		Initializes the form.
    '********************************************************************************
    Private Sub Rpt_DeferredIncome_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        pclsReport.gf_IntializeForm(Me)

        pclsReport.gf_SetMaxlength(Me, "", Nothing)


    End Sub

    '*******************************************************************
    '   Name                 : ToolBar_Click
    '   Type                 : Event Handler
    '   Arguments            : Sender, EventArgs
    '   Return Value         : None
    '   Purpose              : This procedure handles the click events of the Tool Bar
    '   Calls                : clsReport.gf_LoadReport, clsData.gf_CloseForm
    '   Created on           : 25 Sep 2008
    '*******************************************************************

    Private Sub ToolBar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ProcessStripButton.Click, _
                                                                                 ViewStripButton.Click, _
                                                                                 CloseStripButton.Click
        Try

            ' The thread is started before the branch, so it runs alongside gf_LoadReport until
            ' the branch aborts it.
            Dim thrBackgroundThread As New Threading.Thread(AddressOf BackgroundProcessSaveXML)

            With thrBackgroundThread
                .Priority = ThreadPriority.Highest
                ' A background thread cannot keep the process alive after the form closes.
                .IsBackground = True
                .Start()
            End With

            ' Dispatch uses the control's Name through late binding, so renaming a button means
            ' its branch no longer runs.
            Select Case sender.name

                Case "ProcessStripButton"
                    pclsReport.gf_LoadReport(Me)
                    thrBackgroundThread.Abort()

                Case "ViewStripButton"
                    thrBackgroundThread.Abort()


                Case "CloseStripButton"
                    thrBackgroundThread.Abort()
                    clsData.gf_CloseForm(Me, clsData.Modified.Clean)

            End Select

            ' The same reset runs in Catch, so the UI is usable again whether or not the action
            ' failed.
            Me.Cursor = Cursors.Default
            My.Forms.mdiMain.Enabled = True

        Catch ex As Exception
            Me.Cursor = Cursors.Default
            My.Forms.mdiMain.Enabled = True
            gclsError.gf_ErrorHandler(ex, False)

        End Try

    End Sub

#End Region


End Class
