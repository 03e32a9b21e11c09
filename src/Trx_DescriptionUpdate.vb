''' <summary>
''' Edits one description in a dialog and leaves the saving to a clsDescriptionUpdate helper. The
''' constructor stores the save targets, has the helper fill the form, and marks it clean. Typing in
''' txtNewDesc marks it dirty. Save passes the stored targets to the helper, closes the form, and
''' copies the helper's NewDesc into the public field for the caller. Close asks about saving only
''' when the form is dirty.
''' </summary>
Public Class Trx_DescriptionUpdate
    Private pclsDescriptionUpdate As New clsDescriptionUpdate

    Dim mblnDirty As clsData.Modified

    Private sFormLabel As String, sFormDesc As String, sUpdateFormName As String, sUpdateFormField As String, sSubCat As String, sUpdateHeader As String
    Public NewDesc As String

    Private Sub Trx_DescriptionUpdate_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
    End Sub

    Public Sub New(ByVal sLabel As String, ByVal sDesc As String, ByVal sUpdateForm As String, ByVal sUpdateField As String, Optional ByVal sSubCategory As String = "", Optional ByVal sHeader As String = "")

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        sFormLabel = sLabel
        sFormDesc = sDesc
        sUpdateFormName = sUpdateForm
        sUpdateFormField = sUpdateField
        sSubCat = sSubCategory
        sUpdateHeader = sHeader

        Call pclsDescriptionUpdate.gf_IntializeForm(Me, sLabel, sDesc)

        ' Clean is set after the helper call, so any TextChanged raised while it fills the
        ' controls does not count as an edit.
        mblnDirty = clsData.Modified.Clean
    End Sub

    Private Sub ToolBar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles NewToolStripButton.Click, SaveToolStripButton.Click, DeleteToolStripButton.Click, CloseToolStripButton.Click
        Dim intAnswer As DialogResult
        ' Buttons are matched by control name, and New and Delete match no Case, so clicking them
        ' does nothing.
        Select Case sender.name
            Case "SaveToolStripButton"
                Call pclsDescriptionUpdate.gf_SaveRecord(Me, sUpdateFormName, sUpdateFormField, sSubCat, sUpdateHeader)
                mblnDirty = clsData.Modified.Clean
                Me.Close()
                ' Read from the helper, not from txtNewDesc, so the value is still available after
                ' Close above.
                Me.NewDesc = pclsDescriptionUpdate.NewDesc
            Case "CloseToolStripButton"
                If mblnDirty = clsData.Modified.Dirty Then
                    intAnswer = MessageBox.Show("Save the changes?", "", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Information)
                    If intAnswer = DialogResult.No Then
                        Me.Close()
                    ElseIf intAnswer = DialogResult.Cancel Then
                        ' Cancel leaves the dialog open with the edit still in place.
                        Me.Show()
                        Me.Refresh()
                    ElseIf intAnswer = DialogResult.Yes Then
                        ' Yes runs the same Save branch by passing the Save button as the sender.
                        Call ToolBar_Click(SaveToolStripButton, e)
                    End If
                Else
                    Me.Close()
                End If
        End Select

    End Sub

    Private Sub DataTextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNewDesc.TextChanged
        ' Any change marks the form dirty, even retyping the original text.
        mblnDirty = clsData.Modified.Dirty
    End Sub
End Class
