<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class M_AuditTeam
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
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(M_AuditTeam))
        Me.dgAuditTeam = New FMergeControl.FMerge_DataGridView(Me.components)
        Me.tabInfo = New FMergeControl.FMerge_TabControl(Me.components)
        Me.tabpSummary = New System.Windows.Forms.TabPage()
        Me.tabpDetails = New System.Windows.Forms.TabPage()
        Me.cmbPosition = New FMergeControl.FMerge_ComboBoxThm()
        Me.txtInitial = New FMergeControl.FMerge_TextboxThm()
        Me.txtName = New FMergeControl.FMerge_TextboxThm()
        Me.tsAuditTeam = New System.Windows.Forms.ToolStrip()
        Me.NewToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.SaveToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.DeleteToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.toolStripSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.toolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.CloseToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.HelpToolStripButton = New System.Windows.Forms.ToolStripButton()
        CType(Me.dgAuditTeam, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabInfo.SuspendLayout()
        Me.tabpSummary.SuspendLayout()
        Me.tabpDetails.SuspendLayout()
        Me.tsAuditTeam.SuspendLayout()
        Me.SuspendLayout()
        '
        'dgAuditTeam
        '
        Me.dgAuditTeam.AllowUserToAddRows = False
        Me.dgAuditTeam.AllowUserToDeleteRows = False
        Me.dgAuditTeam.AllowUserToResizeColumns = False
        Me.dgAuditTeam.AllowUserToResizeRows = False
        DataGridViewCellStyle5.BackColor = System.Drawing.Color.White
        Me.dgAuditTeam.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle5
        Me.dgAuditTeam.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgAuditTeam.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.dgAuditTeam.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle6.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        DataGridViewCellStyle6.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgAuditTeam.DefaultCellStyle = DataGridViewCellStyle6
        Me.dgAuditTeam.Location = New System.Drawing.Point(3, 3)
        Me.dgAuditTeam.Name = "dgAuditTeam"
        Me.dgAuditTeam.ReadOnly = True
        Me.dgAuditTeam.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgAuditTeam.Size = New System.Drawing.Size(636, 396)
        Me.dgAuditTeam.TabIndex = 0
        '
        'tabInfo
        '
        Me.tabInfo.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tabInfo.Controls.Add(Me.tabpSummary)
        Me.tabInfo.Controls.Add(Me.tabpDetails)
        Me.tabInfo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.tabInfo.Location = New System.Drawing.Point(0, 39)
        Me.tabInfo.Name = "tabInfo"
        Me.tabInfo.SelectedIndex = 0
        Me.tabInfo.Size = New System.Drawing.Size(650, 430)
        Me.tabInfo.TabIndex = 11
        Me.tabInfo.TabStop = False
        Me.tabInfo.ToolBar = Me.tsAuditTeam
        '
        'tabpSummary
        '
        Me.tabpSummary.Controls.Add(Me.dgAuditTeam)
        Me.tabpSummary.Location = New System.Drawing.Point(4, 24)
        Me.tabpSummary.Name = "tabpSummary"
        Me.tabpSummary.Padding = New System.Windows.Forms.Padding(3)
        Me.tabpSummary.Size = New System.Drawing.Size(642, 402)
        Me.tabpSummary.TabIndex = 0
        Me.tabpSummary.Text = "Summary"
        Me.tabpSummary.UseVisualStyleBackColor = True
        '
        'tabpDetails
        '
        Me.tabpDetails.Controls.Add(Me.cmbPosition)
        Me.tabpDetails.Controls.Add(Me.txtInitial)
        Me.tabpDetails.Controls.Add(Me.txtName)
        Me.tabpDetails.Location = New System.Drawing.Point(4, 24)
        Me.tabpDetails.Name = "tabpDetails"
        Me.tabpDetails.Padding = New System.Windows.Forms.Padding(3)
        Me.tabpDetails.Size = New System.Drawing.Size(642, 402)
        Me.tabpDetails.TabIndex = 1
        Me.tabpDetails.Text = "Audit Team Member Data Entry"
        Me.tabpDetails.UseVisualStyleBackColor = True
        '
        'cmbPosition
        '
        Me.cmbPosition.BackColor = System.Drawing.Color.Empty
        Me.cmbPosition.BackColor2 = System.Drawing.Color.Empty
        Me.cmbPosition.DataSource = Nothing
        Me.cmbPosition.DisplayMember = ""
        Me.cmbPosition.DropDownStyle = CType(FMergeControl.FMerge_ComboBoxThm.DropDwonStyle.Select, FMergeControl.FMerge_ComboBoxThm.DropDwonStyle)
        Me.cmbPosition.FormattingEnabled = True
        Me.cmbPosition.LabelText = "Position"
        Me.cmbPosition.Location = New System.Drawing.Point(18, 20)
        Me.cmbPosition.Name = "cmbPosition"
        Me.cmbPosition.SelectedText = ""
        Me.cmbPosition.SelectedValue = Nothing
        Me.cmbPosition.Size = New System.Drawing.Size(257, 33)
        Me.cmbPosition.TabIndex = 1
        Me.cmbPosition.Tag = "Description"
        Me.cmbPosition.ValueMember = ""
        '
        'txtInitial
        '
        Me.txtInitial.BackColor = System.Drawing.Color.Empty
        Me.txtInitial.BackColor2 = System.Drawing.Color.Empty
        Me.txtInitial.DataType = Nothing
        Me.txtInitial.DecimalPoint = CType(0, Short)
        Me.txtInitial.LabelText = "Initial               "
        Me.txtInitial.Location = New System.Drawing.Point(18, 92)
        Me.txtInitial.MaxLength = 32767
        Me.txtInitial.Multiline = False
        Me.txtInitial.Name = "txtInitial"
        Me.txtInitial.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txtInitial.Size = New System.Drawing.Size(407, 28)
        Me.txtInitial.TabIndex = 3
        Me.txtInitial.Tag = "AuditorInitial"
        '
        'txtName
        '
        Me.txtName.BackColor = System.Drawing.Color.Empty
        Me.txtName.BackColor2 = System.Drawing.Color.Empty
        Me.txtName.DataType = Nothing
        Me.txtName.DecimalPoint = CType(0, Short)
        Me.txtName.LabelText = "Name             "
        Me.txtName.Location = New System.Drawing.Point(18, 58)
        Me.txtName.MaxLength = 32767
        Me.txtName.Multiline = False
        Me.txtName.Name = "txtName"
        Me.txtName.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txtName.Size = New System.Drawing.Size(407, 28)
        Me.txtName.TabIndex = 2
        Me.txtName.Tag = "AuditorName"
        '
        'tsAuditTeam
        '
        Me.tsAuditTeam.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NewToolStripButton, Me.SaveToolStripButton, Me.DeleteToolStripButton, Me.toolStripSeparator, Me.toolStripSeparator1, Me.CloseToolStripButton, Me.HelpToolStripButton})
        Me.tsAuditTeam.Location = New System.Drawing.Point(0, 0)
        Me.tsAuditTeam.Name = "tsAuditTeam"
        Me.tsAuditTeam.Size = New System.Drawing.Size(650, 36)
        Me.tsAuditTeam.TabIndex = 13
        Me.tsAuditTeam.Text = "ToolStrip1"
        '
        'NewToolStripButton
        '
        Me.NewToolStripButton.Image = CType(resources.GetObject("NewToolStripButton.Image"), System.Drawing.Image)
        Me.NewToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.NewToolStripButton.Name = "NewToolStripButton"
        Me.NewToolStripButton.Size = New System.Drawing.Size(32, 33)
        Me.NewToolStripButton.Text = "New"
        Me.NewToolStripButton.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'SaveToolStripButton
        '
        Me.SaveToolStripButton.Enabled = False
        Me.SaveToolStripButton.Image = CType(resources.GetObject("SaveToolStripButton.Image"), System.Drawing.Image)
        Me.SaveToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.SaveToolStripButton.Name = "SaveToolStripButton"
        Me.SaveToolStripButton.Size = New System.Drawing.Size(35, 33)
        Me.SaveToolStripButton.Text = "Save"
        Me.SaveToolStripButton.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'DeleteToolStripButton
        '
        Me.DeleteToolStripButton.Enabled = False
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
        'toolStripSeparator1
        '
        Me.toolStripSeparator1.Name = "toolStripSeparator1"
        Me.toolStripSeparator1.Size = New System.Drawing.Size(6, 36)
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
        'M_AuditTeam
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(650, 469)
        Me.Controls.Add(Me.tsAuditTeam)
        Me.Controls.Add(Me.tabInfo)
        Me.Name = "M_AuditTeam"
        Me.Text = "Audit Team"
        CType(Me.dgAuditTeam, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabInfo.ResumeLayout(False)
        Me.tabpSummary.ResumeLayout(False)
        Me.tabpDetails.ResumeLayout(False)
        Me.tsAuditTeam.ResumeLayout(False)
        Me.tsAuditTeam.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
  Friend WithEvents dgAuditTeam As FMergeControl.FMerge_DataGridView
  Friend WithEvents txtInitial As FMergeControl.FMerge_TextboxThm
  Friend WithEvents txtName As FMergeControl.FMerge_TextboxThm
  Friend WithEvents tabpSummary As System.Windows.Forms.TabPage
  Friend WithEvents tabpDetails As System.Windows.Forms.TabPage
  Friend WithEvents tsAuditTeam As System.Windows.Forms.ToolStrip
  Friend WithEvents NewToolStripButton As System.Windows.Forms.ToolStripButton
  Friend WithEvents SaveToolStripButton As System.Windows.Forms.ToolStripButton
  Friend WithEvents DeleteToolStripButton As System.Windows.Forms.ToolStripButton
  Friend WithEvents toolStripSeparator As System.Windows.Forms.ToolStripSeparator
  Friend WithEvents toolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
  Friend WithEvents CloseToolStripButton As System.Windows.Forms.ToolStripButton
  Friend WithEvents HelpToolStripButton As System.Windows.Forms.ToolStripButton
  Friend WithEvents cmbPosition As FMergeControl.FMerge_ComboBoxThm
  Friend WithEvents tabInfo As FMergeControl.FMerge_TabControl
End Class
