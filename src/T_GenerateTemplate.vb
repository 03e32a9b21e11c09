' Collects a folder and file name and passes the form to a clsGenerateTemplate instance for
' export. On load, it picks the Q or CAD radio button from the form caption and hides the choice
' when the caption already fixes it.
Option Strict Off
Option Explicit On
Public Class T_GenerateTemplate
    Dim pclsGenerateTemplate As New clsGenerateTemplate
    Private Sub btnBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowse.Click

        ' If the dialog is cancelled, txtLocation keeps its current text.
        If FolderBrowserDialog.ShowDialog = Windows.Forms.DialogResult.OK Then
            txtLocation.Text = FolderBrowserDialog.SelectedPath
        Else
            Exit Sub
        End If
    End Sub

    Private Sub ToolBar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GenerateToolStripButton.Click, CloseToolStripButton.Click
        ' Both toolbar buttons share this handler and branch on the sender's control name, so
        ' renaming a button silently disables its case. The late-bound sender.name relies on
        ' Option Strict Off.
        Select Case sender.name
            Case "GenerateToolStripButton"
                ' Export runs only when both fields are non-empty; if either is blank, a warning
                ' is shown instead.
                If txtFileName.Text = "" Or txtLocation.Text = "" Then
                    gclsError.gf_ErrorHandler("InvalidFileName", MessageBoxButtons.OK, MessageBoxIcon.Warning, True)
                Else
                    pclsGenerateTemplate.ExportData(Me)
                End If
            Case "CloseToolStripButton"
                clsData.gf_CloseForm(Me, clsData.Modified.Clean)
        End Select
    End Sub

    Private Sub T_GenerateTemplate_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        pclsGenerateTemplate.gf_IntializeForm(Me)
        pclsGenerateTemplate.gf_SetMaxlength(Me, "", Nothing)

        ' Captions must match exactly. Any other caption shows both radio buttons with Q selected
        ' by default.
        If Me.Text = "Generate Template (Qualifying and Non Qualifying)" Then
            rdbtnQ.Checked = True
            rdbtnCAD.Checked = False
            rdbtnQ.Visible = False
            rdbtnCAD.Visible = False
        ElseIf Me.Text = "Generate Template (Capital Allowance)" Then
            rdbtnQ.Checked = False
            rdbtnCAD.Checked = True
            rdbtnQ.Visible = False
            rdbtnCAD.Visible = False
        Else
            rdbtnQ.Visible = True
            rdbtnCAD.Visible = True
            rdbtnQ.Checked = True
            rdbtnCAD.Checked = False
        End If
    End Sub
End Class
