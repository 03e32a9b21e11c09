''' <summary>
''' Edits the single company profile record identified by gCompanyID, with the toolbar buttons
''' handled by one dispatcher and the field work delegated to a clsCompanyProfile helper. Load
''' initializes the form and marks it Clean. Any edit in the listed controls marks it Dirty, and the
''' Close path reads that flag. Saving validates first, then writes the record, reloads the form and
''' restarts the application.
''' </summary>
Public Class M_CompanyProfile

    Dim pclsCompanyprofile As New clsCompanyProfile
    Dim mblnDirty As clsData.Modified

    Private Sub ToolBar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SaveToolStripButton.Click, NewToolStripButton.Click, DeleteToolStripButton.Click, CloseToolStripButton.Click

        ' The buttons are told apart by their control Name, late-bound, so renaming a button makes
        ' its case silently stop matching.
        Select Case sender.name
            Case "SaveToolStripButton"
                If pclsCompanyprofile.gf_Validate(Me) = True Then
                    pclsCompanyprofile.gf_SaveRecord(Me, gCompanyID)
                    pclsCompanyprofile.gf_IntializeForm(Me)
                    ' The whole application is restarted after every successful save, not just
                    ' this form.
                    Application.Restart()
                End If
            Case "NewToolStripButton"
                pclsCompanyprofile.gf_ClearForm(Me)
                mblnDirty = clsData.Modified.Clean
            Case "DeleteToolStripButton"

                ' The record is deleted and the form reloaded only when this prompt returns Yes.
                If clsData.gf_DeleteInfo(clsData.Modified.Dirty, True) = Windows.Forms.DialogResult.Yes Then
                    pclsCompanyprofile.gf_DeleteRecord(gCompanyID)
                    pclsCompanyprofile.gf_IntializeForm(Me)
                    mblnDirty = clsData.Modified.Clean
                End If
            Case "CloseToolStripButton"
                If clsData.gf_CloseForm(Me, mblnDirty) = System.Windows.Forms.DialogResult.Yes Then
                    ' A failed validation cancels the close entirely, so invalid data is neither
                    ' saved nor discarded.
                    If pclsCompanyprofile.gf_Validate(Me) = False Then Exit Sub
                    ToolBar_Click(SaveToolStripButton, e)
                    ' The flag is set to Clean before the Close branch is re-entered, so the
                    ' recursive call sees no pending changes.
                    mblnDirty = clsData.Modified.Clean
                    ToolBar_Click(CloseToolStripButton, e)
                End If
        End Select
    End Sub
    Private Sub M_CompanyProfile_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        pclsCompanyprofile.gf_SetMaxlength(Me, "M_CompanyProfile", Nothing)
        pclsCompanyprofile.gf_IntializeForm(Me)

        ' This resets any Dirty flag that DataTextChanged set while the initialization filled the
        ' controls.
        mblnDirty = clsData.Modified.Clean

    End Sub
    ''' <summary>
    ''' A new input control must be added to this Handles list, or its edits will not mark the form
    ''' Dirty.
    ''' </summary>
    Private Sub DataTextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCompanyName.TextChanged, txtCompanyNo.TextChanged, numCAValue1.TextChanged, txtAuditFile.TextChanged, numCAValue2.TextChanged, numDepValue1.TextChanged, numDepValue2.TextChanged, ChkDepAsset.CheckedChanged, ChkDepDisposal.CheckedChanged, chkQANDNONQ.CheckedChanged, chkRA.CheckedChanged, chkCAD.CheckedChanged, chkITA.CheckedChanged, chkIAA.CheckedChanged, chkNBID.CheckedChanged, chkDITD.CheckedChanged, chkDEUG.CheckedChanged, chkNDETD.CheckedChanged, chkCTLA.CheckedChanged, chkBL.CheckedChanged, chkFLC.CheckedChanged, chkYear.CheckedChanged, ChkAllCADetail.CheckedChanged, ChkAllQualifying.CheckedChanged
        mblnDirty = clsData.Modified.Dirty
    End Sub
End Class
