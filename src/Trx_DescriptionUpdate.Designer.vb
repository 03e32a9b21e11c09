<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Trx_DescriptionUpdate
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Trx_DescriptionUpdate))
        Me.tsCapitalAllowance = New System.Windows.Forms.ToolStrip
        Me.NewToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.SaveToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.DeleteToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.toolStripSeparator = New System.Windows.Forms.ToolStripSeparator
        Me.CloseToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.HelpToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.txtOrgDesc = New FMergeControl.Fmerge_TextBox
        Me.lblOrgDesc = New System.Windows.Forms.Label
        Me.txtNewDesc = New FMergeControl.Fmerge_TextBox
        Me.lblNewDesc = New System.Windows.Forms.Label
        Me.tsCapitalAllowance.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'tsCapitalAllowance
        '
        Me.tsCapitalAllowance.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NewToolStripButton, Me.SaveToolStripButton, Me.DeleteToolStripButton, Me.toolStripSeparator, Me.CloseToolStripButton, Me.HelpToolStripButton})
        Me.tsCapitalAllowance.Location = New System.Drawing.Point(0, 0)
        Me.tsCapitalAllowance.Name = "tsCapitalAllowance"
        Me.tsCapitalAllowance.Size = New System.Drawing.Size(532, 36)
        Me.tsCapitalAllowance.TabIndex = 13
        Me.tsCapitalAllowance.Text = "ToolStrip1"
        '
        'NewToolStripButton
        '
        Me.NewToolStripButton.Enabled = False
        Me.NewToolStripButton.Image = CType(resources.GetObject("NewToolStripButton.Image"), System.Drawing.Image)
        Me.NewToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.NewToolStripButton.Name = "NewToolStripButton"
        Me.NewToolStripButton.Size = New System.Drawing.Size(32, 33)
        Me.NewToolStripButton.Text = "New"
        Me.NewToolStripButton.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'SaveToolStripButton
        '
        Me.SaveToolStripButton.Image = CType(resources.GetObject("SaveToolStripButton.Image"), System.Drawing.Image)
        Me.SaveToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.SaveToolStripButton.Name = "SaveToolStripButton"
        Me.SaveToolStripButton.Size = New System.Drawing.Size(35, 33)
        Me.SaveToolStripButton.Text = "Save"
        Me.SaveToolStripButton.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'DeleteToolStripButton
        '
        Me.DeleteToolStripButton.Image = CType(resources.GetObject("DeleteToolStripButton.Image"), System.Drawing.Image)
        Me.DeleteToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.DeleteToolStripButton.Name = "DeleteToolStripButton"
        Me.DeleteToolStripButton.Size = New System.Drawing.Size(42, 33)
        Me.DeleteToolStripButton.Text = "Delete"
        Me.DeleteToolStripButton.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'toolStripSeparator
        '
        Me.toolStripSeparator.Name = "toolStripSeparator"
        Me.toolStripSeparator.Size = New System.Drawing.Size(6, 36)
        '
        'CloseToolStripButton
        '
        Me.CloseToolStripButton.Image = CType(resources.GetObject("CloseToolStripButton.Image"), System.Drawing.Image)
        Me.CloseToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.CloseToolStripButton.Name = "CloseToolStripButton"
        Me.CloseToolStripButton.Size = New System.Drawing.Size(37, 33)
        Me.CloseToolStripButton.Text = "Close"
        Me.CloseToolStripButton.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'HelpToolStripButton
        '
        Me.HelpToolStripButton.Image = CType(resources.GetObject("HelpToolStripButton.Image"), System.Drawing.Image)
        Me.HelpToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.HelpToolStripButton.Name = "HelpToolStripButton"
        Me.HelpToolStripButton.Size = New System.Drawing.Size(32, 33)
        Me.HelpToolStripButton.Text = "He&lp"
        Me.HelpToolStripButton.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.txtOrgDesc)
        Me.Panel1.Controls.Add(Me.lblOrgDesc)
        Me.Panel1.Controls.Add(Me.txtNewDesc)
        Me.Panel1.Controls.Add(Me.lblNewDesc)
        Me.Panel1.Location = New System.Drawing.Point(2, 39)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(527, 244)
        Me.Panel1.TabIndex = 14
        '
        'txtOrgDesc
        '
        Me.txtOrgDesc.BackColor = System.Drawing.Color.White
        Me.txtOrgDesc.DataType = Nothing
        Me.txtOrgDesc.DecimalPoint = CType(0, Short)
        Me.txtOrgDesc.Location = New System.Drawing.Point(128, 30)
        Me.txtOrgDesc.Name = "txtOrgDesc"
        Me.txtOrgDesc.Size = New System.Drawing.Size(384, 20)
        Me.txtOrgDesc.TabIndex = 3
        '
        'lblOrgDesc
        '
        Me.lblOrgDesc.AutoSize = True
        Me.lblOrgDesc.Location = New System.Drawing.Point(24, 33)
        Me.lblOrgDesc.Name = "lblOrgDesc"
        Me.lblOrgDesc.Size = New System.Drawing.Size(98, 13)
        Me.lblOrgDesc.TabIndex = 2
        Me.lblOrgDesc.Text = "Original Description"
        '
        'txtNewDesc
        '
        Me.txtNewDesc.BackColor = System.Drawing.Color.White
        Me.txtNewDesc.DataType = Nothing
        Me.txtNewDesc.DecimalPoint = CType(0, Short)
        Me.txtNewDesc.Location = New System.Drawing.Point(128, 56)
        Me.txtNewDesc.Name = "txtNewDesc"
        Me.txtNewDesc.Size = New System.Drawing.Size(384, 20)
        Me.txtNewDesc.TabIndex = 1
        '
        'lblNewDesc
        '
        Me.lblNewDesc.AutoSize = True
        Me.lblNewDesc.Location = New System.Drawing.Point(24, 59)
        Me.lblNewDesc.Name = "lblNewDesc"
        Me.lblNewDesc.Size = New System.Drawing.Size(85, 13)
        Me.lblNewDesc.TabIndex = 0
        Me.lblNewDesc.Text = "New Description"
        '
        'Trx_DescriptionUpdate
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(532, 155)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.tsCapitalAllowance)
        Me.Name = "Trx_DescriptionUpdate"
        Me.Text = "Description Update"
        Me.tsCapitalAllowance.ResumeLayout(False)
        Me.tsCapitalAllowance.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents tsCapitalAllowance As System.Windows.Forms.ToolStrip
    Friend WithEvents NewToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents SaveToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents DeleteToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents toolStripSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CloseToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents HelpToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents txtOrgDesc As FMergeControl.Fmerge_TextBox
    Friend WithEvents lblOrgDesc As System.Windows.Forms.Label
    Friend WithEvents txtNewDesc As FMergeControl.Fmerge_TextBox
    Friend WithEvents lblNewDesc As System.Windows.Forms.Label
End Class
