<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class M_MainCategory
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
        Dim dw_Mastersummary_DefaultCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim dw_Mastersummary_RowsDefaultCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(M_MainCategory))
        Me.tabMainCategory = New FMergeControl.FMerge_TabControl(Me.components)
        Me.tabpSummary = New System.Windows.Forms.TabPage
        Me.dgMainCategory = New FMergeControl.FMerge_DataGridView(Me.components)
        Me.tabpMainCat = New System.Windows.Forms.TabPage
        Me.txtItemDescription = New FMergeControl.Fmerge_TextBox
        Me.lblItemDescription = New System.Windows.Forms.Label
        Me.tsMainCategory = New System.Windows.Forms.ToolStrip
        Me.NewToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.SaveToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.DeleteToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.toolStripSeparator = New System.Windows.Forms.ToolStripSeparator
        Me.toolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.CloseToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.HelpToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.tabMainCategory.SuspendLayout()
        Me.tabpSummary.SuspendLayout()
        CType(Me.dgMainCategory, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabpMainCat.SuspendLayout()
        Me.tsMainCategory.SuspendLayout()
        Me.SuspendLayout()
        '
        'tabMainCategory
        '
        Me.tabMainCategory.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.tabMainCategory.Controls.Add(Me.tabpSummary)
        Me.tabMainCategory.Controls.Add(Me.tabpMainCat)
        Me.tabMainCategory.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.tabMainCategory.Location = New System.Drawing.Point(0, 36)
        Me.tabMainCategory.Name = "tabMainCategory"
        Me.tabMainCategory.SelectedIndex = 0
        Me.tabMainCategory.Size = New System.Drawing.Size(632, 397)
        Me.tabMainCategory.TabIndex = 13
        Me.tabMainCategory.TabStop = False
        Me.tabMainCategory.ToolBar = Me.tsMainCategory
        '
        'tabpSummary
        '
        Me.tabpSummary.Controls.Add(Me.dgMainCategory)
        Me.tabpSummary.Location = New System.Drawing.Point(4, 24)
        Me.tabpSummary.Name = "tabpSummary"
        Me.tabpSummary.Padding = New System.Windows.Forms.Padding(3)
        Me.tabpSummary.Size = New System.Drawing.Size(624, 369)
        Me.tabpSummary.TabIndex = 0
        Me.tabpSummary.Text = "Summary"
        Me.tabpSummary.UseVisualStyleBackColor = True
        '
        'dgMainCategory
        '
        Me.dgMainCategory.AllowUserToAddRows = False
        Me.dgMainCategory.AllowUserToDeleteRows = False
        Me.dgMainCategory.AllowUserToResizeColumns = False
        Me.dgMainCategory.AllowUserToResizeRows = False
        dw_Mastersummary_RowsDefaultCellStyle1.BackColor = System.Drawing.Color.White
        Me.dgMainCategory.AlternatingRowsDefaultCellStyle = dw_Mastersummary_RowsDefaultCellStyle1
        Me.dgMainCategory.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.dgMainCategory.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.dgMainCategory.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        dw_Mastersummary_DefaultCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        dw_Mastersummary_DefaultCellStyle1.BackColor = System.Drawing.SystemColors.Window
        dw_Mastersummary_DefaultCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        dw_Mastersummary_DefaultCellStyle1.ForeColor = System.Drawing.SystemColors.ControlText
        dw_Mastersummary_DefaultCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        dw_Mastersummary_DefaultCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        dw_Mastersummary_DefaultCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgMainCategory.DefaultCellStyle = dw_Mastersummary_DefaultCellStyle1
        Me.dgMainCategory.Location = New System.Drawing.Point(3, 3)
        Me.dgMainCategory.Name = "dgMainCategory"
        Me.dgMainCategory.ReadOnly = True
        Me.dgMainCategory.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgMainCategory.Size = New System.Drawing.Size(618, 383)
        Me.dgMainCategory.TabIndex = 4
        '
        'tabpMainCat
        '
        Me.tabpMainCat.Controls.Add(Me.txtItemDescription)
        Me.tabpMainCat.Controls.Add(Me.lblItemDescription)
        Me.tabpMainCat.Location = New System.Drawing.Point(4, 24)
        Me.tabpMainCat.Name = "tabpMainCat"
        Me.tabpMainCat.Padding = New System.Windows.Forms.Padding(3)
        Me.tabpMainCat.Size = New System.Drawing.Size(624, 369)
        Me.tabpMainCat.TabIndex = 1
        Me.tabpMainCat.Text = " Main Category Data Entry"
        Me.tabpMainCat.UseVisualStyleBackColor = True
        '
        'txtItemDescription
        '
        Me.txtItemDescription.BackColor = System.Drawing.Color.White
        Me.txtItemDescription.DataType = Nothing
        Me.txtItemDescription.DecimalPoint = CType(0, Short)
        Me.txtItemDescription.Location = New System.Drawing.Point(117, 17)
        Me.txtItemDescription.Name = "txtItemDescription"
        Me.txtItemDescription.Size = New System.Drawing.Size(468, 21)
        Me.txtItemDescription.TabIndex = 3
        Me.txtItemDescription.Tag = "Description"
        '
        'lblItemDescription
        '
        Me.lblItemDescription.AutoSize = True
        Me.lblItemDescription.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblItemDescription.Location = New System.Drawing.Point(10, 20)
        Me.lblItemDescription.Name = "lblItemDescription"
        Me.lblItemDescription.Size = New System.Drawing.Size(96, 15)
        Me.lblItemDescription.TabIndex = 1
        Me.lblItemDescription.Text = "Item Description"
        '
        'tsMainCategory
        '
        Me.tsMainCategory.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NewToolStripButton, Me.SaveToolStripButton, Me.DeleteToolStripButton, Me.toolStripSeparator, Me.toolStripSeparator1, Me.CloseToolStripButton, Me.HelpToolStripButton})
        Me.tsMainCategory.Location = New System.Drawing.Point(0, 0)
        Me.tsMainCategory.Name = "tsMainCategory"
        Me.tsMainCategory.Size = New System.Drawing.Size(632, 36)
        Me.tsMainCategory.TabIndex = 12
        Me.tsMainCategory.Text = "ToolStrip1"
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
        'M_MainCategory
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(632, 433)
        Me.Controls.Add(Me.tabMainCategory)
        Me.Controls.Add(Me.tsMainCategory)
        Me.Name = "M_MainCategory"
        Me.Text = "Main Category"
        Me.tabMainCategory.ResumeLayout(False)
        Me.tabpSummary.ResumeLayout(False)
        CType(Me.dgMainCategory, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabpMainCat.ResumeLayout(False)
        Me.tabpMainCat.PerformLayout()
        Me.tsMainCategory.ResumeLayout(False)
        Me.tsMainCategory.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblItemDescription As System.Windows.Forms.Label
    Friend WithEvents dgMainCategory As FMergeControl.FMerge_DataGridView
    Friend WithEvents tsMainCategory As System.Windows.Forms.ToolStrip
    Friend WithEvents NewToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents SaveToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents DeleteToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents toolStripSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents toolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CloseToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents HelpToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents tabpSummary As System.Windows.Forms.TabPage
    Friend WithEvents tabpMainCat As System.Windows.Forms.TabPage
    Friend WithEvents tabMainCategory As FMergeControl.FMerge_TabControl
    Friend WithEvents txtItemDescription As FMergeControl.Fmerge_TextBox
End Class
