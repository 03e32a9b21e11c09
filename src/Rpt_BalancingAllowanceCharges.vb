Public Class Rpt_BalancingAllowanceCharges

#Region "Private Data Member"
    Private pclsBalancingAllowanceCharges As New clsBalancingAllowanceCharges
#End Region

#Region "All control events"
    Private Sub ToolBar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ProcessStripButton.Click, ViewStripButton.Click, CloseStripButton.Click
        'Create a new thread 
        'The thread will be used to run back group process
        Dim pthdBackGroundProcess As New Threading.Thread(AddressOf BackgroundProcessSaveXML)
        With pthdBackGroundProcess
            .Priority = Threading.ThreadPriority.Highest
            .IsBackground = True
            .Start()
        End With

        Cursor = Cursors.WaitCursor
        Select Case sender.name
            Case ProcessStripButton.Name
                pclsBalancingAllowanceCharges.gf_LoadReport(Me)
                pthdBackGroundProcess.Abort()
            Case ViewStripButton.Name
                ' This report has no result grid; View only ends the busy indicator.
                pthdBackGroundProcess.Abort()
            Case CloseStripButton.Name
                pthdBackGroundProcess.Abort()
                clsData.gf_CloseForm(Me, clsData.Modified.Clean)
        End Select
        Cursor = Cursors.Default
        mdiMain.Enabled = True
    End Sub
#End Region

#Region "Events for all forms"
    Private Sub Rpt_BalancingAllowanceCharges_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Call pclsBalancingAllowanceCharges.gf_IntializeForm(Me)
        pclsBalancingAllowanceCharges.gf_SetMaxlength(Me, "", Nothing)
    End Sub
#End Region

    ''' <summary>
    ''' All needs no sub category, Range uses both boxes and Specific only the From box.
    ''' </summary>
    Private Sub rdnAll_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles rdnAll.CheckedChanged, rdnrange.CheckedChanged, rdnspecific.CheckedChanged
        If sender.Equals(rdnAll) Then
            cmbFromSubCat.Enabled = False
            cmbToSubCat.Enabled = False
        ElseIf sender.Equals(rdnrange) Then
            cmbFromSubCat.Enabled = True
            cmbToSubCat.Enabled = True
        ElseIf sender.Equals(rdnspecific) Then
            cmbFromSubCat.Enabled = True
            cmbToSubCat.Enabled = False
        End If
    End Sub
End Class
