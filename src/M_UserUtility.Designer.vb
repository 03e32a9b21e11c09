<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class M_UserUtility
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
        Me.components = New System.ComponentModel.Container
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(M_UserUtility))
        Me.dgUserUtility = New FMergeControl.FMerge_DataGridView(Me.components)
        Me.tsUserUtility = New System.Windows.Forms.ToolStrip
        Me.SaveToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.toolStripSeparator = New System.Windows.Forms.ToolStripSeparator
        Me.CloseToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.HelpToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.btnCopyGroup = New System.Windows.Forms.Button
        Me.chkCheckAll = New System.Windows.Forms.CheckBox
        CType(Me.dgUserUtility, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tsUserUtility.SuspendLayout()
        Me.SuspendLayout()
        '
        'dgUserUtility
        '
        Me.dgUserUtility.AllowUserToAddRows = False
        Me.dgUserUtility.AllowUserToResizeColumns = False
        Me.dgUserUtility.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.White
        Me.dgUserUtility.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgUserUtility.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.dgUserUtility.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgUserUtility.DefaultCellStyle = DataGridViewCellStyle2
        Me.dgUserUtility.Location = New System.Drawing.Point(0, 66)
        Me.dgUserUtility.Name = "dgUserUtility"
        Me.dgUserUtility.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgUserUtility.Size = New System.Drawing.Size(616, 401)
        Me.dgUserUtility.TabIndex = 16
        '
        'tsUserUtility
        '
        Me.tsUserUtility.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SaveToolStripButton, Me.toolStripSeparator, Me.CloseToolStripButton, Me.HelpToolStripButton})
        Me.tsUserUtility.Location = New System.Drawing.Point(0, 0)
        Me.tsUserUtility.Name = "tsUserUtility"
        Me.tsUserUtility.Size = New System.Drawing.Size(616, 36)
        Me.tsUserUtility.TabIndex = 17
        Me.tsUserUtility.Text = "ToolStrip1"
        '
        'SaveToolStripButton
        '
        Me.SaveToolStripButton.Image = CType(resources.GetObject("SaveToolStripButton.Image"), System.Drawing.Image)
        Me.SaveToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.SaveToolStripButton.Name = "SaveToolStripButton"
        Me.SaveToolStripButton.Size = New System.Drawing.Size(48, 33)
        Me.SaveToolStripButton.Text = "Process"
        Me.SaveToolStripButton.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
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
        'btnCopyGroup
        '
        Me.btnCopyGroup.Location = New System.Drawing.Point(343, 39)
        Me.btnCopyGroup.Name = "btnCopyGroup"
        Me.btnCopyGroup.Size = New System.Drawing.Size(134, 23)
        Me.btnCopyGroup.TabIndex = 18
        Me.btnCopyGroup.Text = "Copy Group"
        Me.btnCopyGroup.UseVisualStyleBackColor = True
        Me.btnCopyGroup.Visible = False
        '
        'chkCheckAll
        '
        Me.chkCheckAll.AutoSize = True
        Me.chkCheckAll.Location = New System.Drawing.Point(534, 43)
        Me.chkCheckAll.Name = "chkCheckAll"
        Me.chkCheckAll.Size = New System.Drawing.Size(70, 17)
        Me.chkCheckAll.TabIndex = 25
        Me.chkCheckAll.Text = "Select All"
        Me.chkCheckAll.UseVisualStyleBackColor = True
        '
        'M_UserUtility
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(616, 467)
        Me.Controls.Add(Me.chkCheckAll)
        Me.Controls.Add(Me.btnCopyGroup)
        Me.Controls.Add(Me.tsUserUtility)
        Me.Controls.Add(Me.dgUserUtility)
        Me.Name = "M_UserUtility"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "M_UserUtility"
        CType(Me.dgUserUtility, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tsUserUtility.ResumeLayout(False)
        Me.tsUserUtility.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents dgUserUtility As FMergeControl.FMerge_DataGridView
    Friend WithEvents tsUserUtility As System.Windows.Forms.ToolStrip
    Friend WithEvents SaveToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents toolStripSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CloseToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents HelpToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnCopyGroup As System.Windows.Forms.Button
    Friend WithEvents chkCheckAll As System.Windows.Forms.CheckBox
End Class
