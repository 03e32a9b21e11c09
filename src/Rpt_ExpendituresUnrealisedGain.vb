' Drives a report form whose toolbar buttons share one click handler, after load passes the form
' to the report helper for initialisation and length limits. Each click starts a background thread
' running BackgroundProcessSaveXML, then loads the report or closes the form and aborts that
' thread.
Option Strict Off
Option Explicit On

Imports FMergeUtilities
Imports FMergeControl

Public Class Rpt_ExpendituresUnrealisedGain
    Inherits System.Windows.Forms.Form

    Dim pclsReport As New clsReport
    Dim pclsData As clsData

    Dim mblnDirty As clsData.Modified

    Private Sub Rpt_ExpendituresUnrealisedGain_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        pclsReport.gf_IntializeForm(Me)

        pclsReport.gf_SetMaxlength(Me, "", Nothing)

    End Sub

  
    Private Sub ToolBar_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ProcessStripButton.Click, ViewStripButton.Click, CloseStripButton.Click
        Dim objThread As System.Threading.Thread
        Try
            ' Started before dispatch so saving runs alongside the report load; every button
            ' starts one, and each case aborts it.
            objThread = New System.Threading.Thread(AddressOf BackgroundProcessSaveXML)
            objThread.Priority = Threading.ThreadPriority.Highest
            objThread.IsBackground = True
            objThread.Start()
            ' Late binding on the Object sender is allowed only because Option Strict is Off;
            ' renaming a button makes its click match no case.
            Select Case eventSender.name
                Case "ProcessStripButton"
                    pclsReport.gf_LoadReport(Me)
                    objThread.Abort()
                Case "ViewStripButton"
                    objThread.Abort()
                Case "CloseStripButton"
                    objThread.Abort()
                    clsData.gf_CloseForm(Me, clsData.Modified.Clean)
            End Select
            ' Runs after every case, including an unmatched name.
            Me.Cursor = System.Windows.Forms.Cursors.Default
            mdiMain.Enabled = True

        Catch ex As Exception
            ' Repeats the normal-path cleanup so the cursor and main window are restored before
            ' the error is reported.
            objThread.Abort()
            Me.Cursor = System.Windows.Forms.Cursors.Default
            mdiMain.Enabled = True
            gclsError.gf_ErrorHandler(ex, False)
        End Try
    End Sub

End Class
