''' <summary>
''' Windows form that loads, edits, saves and deletes one record per company, delegating each data
''' operation to the helper object held in pclsReportReferenceNo. Loading fills the form for
''' gCompanyID, and each toolbar button is routed through one handler by the button's name. The
''' shared mblnDirty flag is set by text edits and reset after load, save, new and delete. Close
''' reads the flag to decide whether to prompt before the form shuts.
''' </summary>
Public Class M_ReportReferenceNo

    Private pclsReportReferenceNo As New clsReportReferenceNo
    Dim sCompanyID As String

    ''' <summary>
    ''' Holds Dirty or Clean for the whole form; only DataTextChanged sets it Dirty, and every
    ''' successful toolbar action sets it back to Clean.
    ''' </summary>
    Private mblnDirty As clsData.Modified ' Variable to indicate dirty record


    Private Sub M_ReportReferenceNo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        'Set the field max length
        pclsReportReferenceNo.gf_SetMaxlength(Me, "M_ReportReferenceNo")

        'One time only initialisation 
        pclsReportReferenceNo.gf_IntializeForm(Me)
        ' The record loaded is always the one for gCompanyID, not for whatever the company ID text
        ' box holds.
        pclsReportReferenceNo.gf_RetrieveRecord(Me, gCompanyID)
        ' Reset after retrieval, so that TextChanged events raised while the record fills the form
        ' cannot leave it marked dirty.
        mblnDirty = clsData.Modified.Clean

    End Sub

    Private Sub ToolBar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveToolStripButton.Click, NewToolStripButton.Click, DeleteToolStripButton.Click, CloseToolStripButton.Click
        ' Dispatch is by the control's Name string with no Case Else, so a renamed button would
        ' silently do nothing here.
        Select Case sender.name
            Case "SaveToolStripButton"

                If pclsReportReferenceNo.gf_Validate(Me) = True Then
                    ' Saves under the ID typed in the text box, then reloads the gCompanyID
                    ' record, so the form shows that record afterwards.
                    pclsReportReferenceNo.gf_SaveRecord(Me, txtCompanyID.Text)
                    pclsReportReferenceNo.gf_RetrieveRecord(Me, gCompanyID)
                    Me.tabReportReferenceNo.SelectTab("tabpReferenceI")
                    mblnDirty = clsData.Modified.Clean
                End If

            Case "NewToolStripButton"
                sCompanyID = ""
                pclsReportReferenceNo.gf_ClearForm(Me)

                mblnDirty = clsData.Modified.Clean

            Case "DeleteToolStripButton"
                ' Only a Yes answer deletes; any other result leaves both the record and the dirty
                ' flag as they were.
                If clsData.gf_DeleteInfo(clsData.Modified.Dirty) = DialogResult.Yes Then
                    pclsReportReferenceNo.gf_DeleteRecord(txtCompanyID.Text)
                    pclsReportReferenceNo.gf_RetrieveRecord(Me, gCompanyID)
                    pclsReportReferenceNo.gf_ClearForm(Me)
                    mblnDirty = clsData.Modified.Clean
                    Me.tabReportReferenceNo.SelectTab("tabpReferenceI")
                End If

            Case "CloseToolStripButton"
                ' A Yes answer runs the Save branch first, then re-enters this branch to close
                ' only when the save left the record clean.
                If clsData.gf_CloseForm(Me, mblnDirty) = DialogResult.Yes Then
                    ToolBar_Click(SaveToolStripButton, e)
                    If mblnDirty = clsData.Modified.Clean Then
                        ToolBar_Click(CloseToolStripButton, e)
                    End If
                End If
        End Select
    End Sub

    Private Sub DataTextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtScheduleQ.TextChanged, txtScheduleQ_2.TextChanged, txtScheduleQ_1.TextChanged, _
        txtScheduleJ_2_1.TextChanged, txtScheduleJ_2.TextChanged, txtScheduleI_3.TextChanged, txtScheduleI_1_3.TextChanged, txtScheduleI_2.TextChanged, _
        txtScheduleE.TextChanged, txtScheduleD.TextChanged, txtScheduleC.TextChanged, txtScheduleB3.TextChanged, txtScheduleB2.TextChanged, txtScheduleB1.TextChanged, _
        txtStep6.TextChanged, txtStep5.TextChanged, txtStep4.TextChanged, txtScheduleI_1_2.TextChanged, txtSecheduleP_2_2.TextChanged, txtScheduleP_2_1.TextChanged, _
        txtScheduleO.TextChanged, txtScheduleP_2.TextChanged, txtScheduleP_1_2.TextChanged, txtScheduleP_1_1.TextChanged, txtScheduleP.TextChanged, _
        txtScheduleJ_3.TextChanged, txtScheduleI_1_1.TextChanged, txtScheduleI_1_1.TextChanged, txtScheduleI_1.TextChanged, txtScheduleG.TextChanged
        ' Only the text boxes in the Handles list mark the form dirty.
        mblnDirty = clsData.Modified.Dirty

    End Sub
End Class
