' Form for viewing audit team records on a summary tab and editing one on a details tab, with all
' loading, validation, saving, deleting and clearing handed to one clsAuditTeam instance. The
' toolbar handler, grid double-click and tab change share three fields: the selected record code,
' a modified flag, and an integer passed to the delete prompt. Double-clicking a row loads that
' record and sets the integer to 1. New and a return to the summary tab empty the code and reset
' the integer to 0. Save and Delete do nothing while the summary tab is active.
Option Explicit On

Imports FMergeControl


Imports FMergeSecurity

Imports FMergeUtilities.clsUtilities
Imports FMerge.User.clsUserPrivilege

Public Class M_AuditTeam
    Dim pclsAuditTeam As New clsAuditTeam
    Dim sAuditTeamCode As String
    ''' <summary>
    ''' Set to Dirty by any edit to name, position or initial, and back to Clean after load, save,
    ''' delete, New, a row retrieval and every tab switch; gf_CloseForm receives it.
    ''' </summary>
    Dim mblnDirty As clsData.Modified
    ''' <summary>
    ''' Passed to gf_DeleteInfo; 1 after a grid row is retrieved, 0 after New or a return to the
    ''' summary tab.
    ''' </summary>
    Dim DeleteDirty As Integer

#Region "Form Events"
  Private Sub M_AuditTeam_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    Call pclsAuditTeam.gf_SetMaxlength(Me, "M_AuditTeam", Nothing)

    Call pclsAuditTeam.gf_IntializeForm(Me)
    ' Cleared after initialization, so a Dirty raised while the form is set up is discarded.
    mblnDirty = clsData.Modified.Clean
  End Sub

  Private Sub ToolBar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles NewToolStripButton.Click, SaveToolStripButton.Click, DeleteToolStripButton.Click, CloseToolStripButton.Click

    Select Case sender.name
      Case "SaveToolStripButton"
        If Me.tabInfo.SelectedIndex = 0 Then Exit Sub
        ' Check if user enter data in the record before save it
        If Not Me.SaveToolStripButton.Enabled Then Exit Sub

        If pclsAuditTeam.gf_Validate(Me) Then
          ' sAuditTeamCode is empty after New and holds the row's code after a double-click.
          Call pclsAuditTeam.gf_SaveRecord(Me, sAuditTeamCode)
          Call pclsAuditTeam.gf_IntializeForm(Me)
          Call pclsAuditTeam.gf_ClearForm(Me)
          mblnDirty = clsData.Modified.Clean
          Me.tabInfo.SelectTab("tabpSummary")
        End If
      Case "NewToolStripButton"
        sAuditTeamCode = ""
        DeleteDirty = 0
        Call pclsAuditTeam.gf_ClearForm(Me)
        Me.tabInfo.SelectTab("tabpDetails")
        mblnDirty = clsData.Modified.Clean
      Case "DeleteToolStripButton"
        If Me.tabInfo.SelectedIndex = 0 Then Exit Sub

        If clsData.gf_DeleteInfo(DeleteDirty, False) = Windows.Forms.DialogResult.Yes Then
          Call pclsAuditTeam.gf_DeleteRecord(sAuditTeamCode)
          Call pclsAuditTeam.gf_IntializeForm(Me)
          Call pclsAuditTeam.gf_ClearForm(Me)
          mblnDirty = clsData.Modified.Clean
          Me.tabInfo.SelectTab("tabpSummary")
        End If

      Case "CloseToolStripButton"
        If clsData.gf_CloseForm(Me, mblnDirty) = Windows.Forms.DialogResult.Yes Then
          ' Saves, then re-enters as Close; a successful save leaves the flag Clean so the second
          ' pass passes Clean to gf_CloseForm.
          Call ToolBar_Click(SaveToolStripButton, e)
          If mblnDirty = clsData.Modified.Clean Then Call ToolBar_Click(CloseToolStripButton, e)
        End If
    End Select
  End Sub

  Private Sub DataTextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtName.TextChanged, cmbPosition.SelectedIndexChanged, txtInitial.TextChanged
    mblnDirty = clsData.Modified.Dirty
  End Sub
  Private Sub dgAuditTeam_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgAuditTeam.DoubleClick
    If Me.dgAuditTeam.RowCount <= 0 Then Exit Sub

    ' Show record for selected row
    sAuditTeamCode = CStr(Me.dgAuditTeam.CurrentRow.Cells(1).Value)

    Me.tabInfo.SelectTab("tabpDetails")
    pclsAuditTeam.gf_RetrieveRecord(Me, sAuditTeamCode)
    DeleteDirty = 1
    ' Set last, so a Dirty raised while the record fills the controls is discarded.
    mblnDirty = clsData.Modified.Clean
  End Sub

  Private Sub tabInfo_Selected(ByVal sender As Object, ByVal e As System.Windows.Forms.TabControlEventArgs) Handles tabInfo.Selected
    Select Case tabInfo.SelectedIndex
      ' Returning to the summary tab drops the edited record, even if the flag was Dirty.
      Case 0
        Call pclsAuditTeam.gf_IntializeForm(Me)
        Call pclsAuditTeam.gf_ClearForm(Me)
        DeleteDirty = 0
        mblnDirty = clsData.Modified.Clean
        sAuditTeamCode = ""
      Case 1
        mblnDirty = clsData.Modified.Clean
    End Select
  End Sub
#End Region

End Class
