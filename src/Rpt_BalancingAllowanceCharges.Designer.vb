<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Rpt_BalancingAllowanceCharges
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Rpt_BalancingAllowanceCharges))
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ProcessStripButton = New System.Windows.Forms.ToolStripButton()
        Me.ViewStripButton = New System.Windows.Forms.ToolStripButton()
        Me.CloseStripButton = New System.Windows.Forms.ToolStripButton()
        Me.toolStripSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.HelpToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.rdnspecific = New System.Windows.Forms.RadioButton()
        Me.rdnrange = New System.Windows.Forms.RadioButton()
        Me.rdnAll = New System.Windows.Forms.RadioButton()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.cmbToSubCat = New FMergeControl.FMerge_ComboBox()
        Me.cmbFromSubCat = New FMergeControl.FMerge_ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.cmbToMainCat = New FMergeControl.FMerge_ComboBox()
        Me.cmbFromMainCat = New FMergeControl.FMerge_ComboBox()
        Me.cmbFromPeriod = New FMergeControl.FMerge_ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ToolStrip1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ProcessStripButton, Me.ViewStripButton, Me.CloseStripButton, Me.toolStripSeparator, Me.HelpToolStripButton})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(448, 36)
        Me.ToolStrip1.TabIndex = 11
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'ProcessStripButton
        '
        Me.ProcessStripButton.Image = CType(resources.GetObject("ProcessStripButton.Image"), System.Drawing.Image)
        Me.ProcessStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ProcessStripButton.Name = "ProcessStripButton"
        Me.ProcessStripButton.Size = New System.Drawing.Size(48, 33)
        Me.ProcessStripButton.Text = "Process"
        Me.ProcessStripButton.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ViewStripButton
        '
        Me.ViewStripButton.Image = CType(resources.GetObject("ViewStripButton.Image"), System.Drawing.Image)
        Me.ViewStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ViewStripButton.Name = "ViewStripButton"
        Me.ViewStripButton.Size = New System.Drawing.Size(33, 33)
        Me.ViewStripButton.Text = "Print"
        Me.ViewStripButton.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'CloseStripButton
        '
        Me.CloseStripButton.Image = CType(resources.GetObject("CloseStripButton.Image"), System.Drawing.Image)
        Me.CloseStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.CloseStripButton.Name = "CloseStripButton"
        Me.CloseStripButton.Size = New System.Drawing.Size(37, 33)
        Me.CloseStripButton.Text = "Close"
        Me.CloseStripButton.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'toolStripSeparator
        '
        Me.toolStripSeparator.Name = "toolStripSeparator"
        Me.toolStripSeparator.Size = New System.Drawing.Size(6, 36)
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
        Me.Panel1.Controls.Add(Me.rdnspecific)
        Me.Panel1.Controls.Add(Me.rdnrange)
        Me.Panel1.Controls.Add(Me.rdnAll)
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Controls.Add(Me.cmbToSubCat)
        Me.Panel1.Controls.Add(Me.cmbFromSubCat)
        Me.Panel1.Controls.Add(Me.Label7)
        Me.Panel1.Controls.Add(Me.cmbToMainCat)
        Me.Panel1.Controls.Add(Me.cmbFromMainCat)
        Me.Panel1.Controls.Add(Me.cmbFromPeriod)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Location = New System.Drawing.Point(0, 35)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(448, 110)
        Me.Panel1.TabIndex = 12
        '
        'rdnspecific
        '
        Me.rdnspecific.AutoSize = True
        Me.rdnspecific.Location = New System.Drawing.Point(213, 49)
        Me.rdnspecific.Name = "rdnspecific"
        Me.rdnspecific.Size = New System.Drawing.Size(63, 17)
        Me.rdnspecific.TabIndex = 45
        Me.rdnspecific.Text = "Specific"
        Me.rdnspecific.UseVisualStyleBackColor = True
        '
        'rdnrange
        '
        Me.rdnrange.AutoSize = True
        Me.rdnrange.Location = New System.Drawing.Point(111, 49)
        Me.rdnrange.Name = "rdnrange"
        Me.rdnrange.Size = New System.Drawing.Size(57, 17)
        Me.rdnrange.TabIndex = 44
        Me.rdnrange.Text = "Range"
        Me.rdnrange.UseVisualStyleBackColor = True
        '
        'rdnAll
        '
        Me.rdnAll.AutoSize = True
        Me.rdnAll.Checked = True
        Me.rdnAll.Location = New System.Drawing.Point(16, 49)
        Me.rdnAll.Name = "rdnAll"
        Me.rdnAll.Size = New System.Drawing.Size(36, 17)
        Me.rdnAll.TabIndex = 43
        Me.rdnAll.TabStop = True
        Me.rdnAll.Text = "All"
        Me.rdnAll.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(258, 86)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(23, 13)
        Me.Label6.TabIndex = 15
        Me.Label6.Text = "To "
        '
        'cmbToSubCat
        '
        Me.cmbToSubCat.FormattingEnabled = True
        Me.cmbToSubCat.Location = New System.Drawing.Point(286, 79)
        Me.cmbToSubCat.Name = "cmbToSubCat"
        Me.cmbToSubCat.Size = New System.Drawing.Size(121, 21)
        Me.cmbToSubCat.TabIndex = 14
        Me.cmbToSubCat.Tag = "Description"
        '
        'cmbFromSubCat
        '
        Me.cmbFromSubCat.FormattingEnabled = True
        Me.cmbFromSubCat.Location = New System.Drawing.Point(128, 80)
        Me.cmbFromSubCat.Name = "cmbFromSubCat"
        Me.cmbFromSubCat.Size = New System.Drawing.Size(121, 21)
        Me.cmbFromSubCat.TabIndex = 13
        Me.cmbFromSubCat.Tag = "Description"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(13, 87)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(105, 13)
        Me.Label7.TabIndex = 12
        Me.Label7.Text = "From Sub Categories"
        '
        'cmbToMainCat
        '
        Me.cmbToMainCat.FormattingEnabled = True
        Me.cmbToMainCat.Location = New System.Drawing.Point(286, 115)
        Me.cmbToMainCat.Name = "cmbToMainCat"
        Me.cmbToMainCat.Size = New System.Drawing.Size(121, 21)
        Me.cmbToMainCat.TabIndex = 10
        Me.cmbToMainCat.Visible = False
        '
        'cmbFromMainCat
        '
        Me.cmbFromMainCat.FormattingEnabled = True
        Me.cmbFromMainCat.Location = New System.Drawing.Point(128, 116)
        Me.cmbFromMainCat.Name = "cmbFromMainCat"
        Me.cmbFromMainCat.Size = New System.Drawing.Size(121, 21)
        Me.cmbFromMainCat.TabIndex = 9
        Me.cmbFromMainCat.Visible = False
        '
        'cmbFromPeriod
        '
        Me.cmbFromPeriod.FormattingEnabled = True
        Me.cmbFromPeriod.Location = New System.Drawing.Point(128, 13)
        Me.cmbFromPeriod.Name = "cmbFromPeriod"
        Me.cmbFromPeriod.Size = New System.Drawing.Size(121, 21)
        Me.cmbFromPeriod.TabIndex = 4
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(13, 17)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(82, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Financial Period"
        '
        'Rpt_BalancingAllowanceCharges
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(448, 148)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Name = "Rpt_BalancingAllowanceCharges"
        Me.Text = "Balancing Allowances / Charges"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ProcessStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ViewStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents CloseStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents toolStripSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents HelpToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents cmbFromPeriod As FMergeControl.FMerge_ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents cmbToSubCat As FMergeControl.FMerge_ComboBox
    Friend WithEvents cmbFromSubCat As FMergeControl.FMerge_ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents cmbToMainCat As FMergeControl.FMerge_ComboBox
    Friend WithEvents cmbFromMainCat As FMergeControl.FMerge_ComboBox
    Friend WithEvents rdnspecific As System.Windows.Forms.RadioButton
    Friend WithEvents rdnrange As System.Windows.Forms.RadioButton
    Friend WithEvents rdnAll As System.Windows.Forms.RadioButton
End Class
