''' <summary>
''' A report form whose toolbar either runs the report, shows its first result table in the grid, or
''' closes the form, all through one shared clsQualifyingAndNon helper that also sets up the form on
''' load. Three radio buttons decide which subcategory combo boxes can be used: none for all, both
''' for a range, only the From box for a specific one.
''' </summary>
Public Class Rpt_QualifyingAndNon

#Region "Private Data Member"
    Private pclsQualifyingAndNon As New clsQualifyingAndNon
    Private mblnDirty As clsData.Modified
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
        ' Matches the clicked button by its Name, so renaming a button here means renaming it in
        ' the designer too.
        Select Case sender.name
            Case ProcessStripButton.Name
                pclsQualifyingAndNon.gf_LoadReport(Me)
                pthdBackGroundProcess.Abort()
            Case ViewStripButton.Name
                ' Only the first table of the returned data set is bound to the grid.
                dgViewResult.DataSource = (pclsQualifyingAndNon.gf_LoadReport(Me)).Tables(0)
                dgViewResult.Refresh()
                pthdBackGroundProcess.Abort()
            Case CloseStripButton.Name
                pthdBackGroundProcess.Abort()
                clsData.gf_CloseForm(Me, clsData.Modified.Clean)
        End Select
        Cursor = Cursors.Default
        ' The main window is re-enabled after every button, including Close.
        mdiMain.Enabled = True
    End Sub
#End Region

#Region "Events for all forms"
    'Description: Form_Load intialize the form and the maxlength of all textbox
    'Returns    : Void
    'Date       : 17 Feb 2009
    Private Sub Rpt_QualifyingAndNon_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Call pclsQualifyingAndNon.gf_IntializeForm(Me)
        pclsQualifyingAndNon.gf_SetMaxlength(Me, "", Nothing)
    End Sub
#End Region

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
