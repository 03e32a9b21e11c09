<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class M_SubCategory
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(M_SubCategory))
        Me.tabpSummary = New System.Windows.Forms.TabPage
        Me.chkMainCategory = New System.Windows.Forms.CheckBox
        Me.cboMCat = New FMergeControl.FMerge_ComboBox
        Me.lblMCat = New System.Windows.Forms.Label
        Me.dgSubCategory = New FMergeControl.FMerge_DataGridView(Me.components)
        Me.tabpSubCategory = New System.Windows.Forms.TabPage
        Me.lblPercent = New System.Windows.Forms.Label
        Me.chkRetrictCF = New System.Windows.Forms.CheckBox
        Me.chkUseThreshold = New System.Windows.Forms.CheckBox
        Me.txtThresholdAmount = New FMergeControl.FMerge_NumberBox
        Me.lblThreshold = New System.Windows.Forms.Label
        Me.lblDiv = New System.Windows.Forms.Label
        Me.txtNumerator = New FMergeControl.FMerge_NumberBox
        Me.txtDenominator = New FMergeControl.FMerge_NumberBox
        Me.txtDepreciationRate = New FMergeControl.FMerge_NumberBox
        Me.rbtnDenominator = New System.Windows.Forms.RadioButton
        Me.rbtnPercentage = New System.Windows.Forms.RadioButton
        Me.lblDepreRate = New System.Windows.Forms.Label
        Me.cmbTypeofFinancing = New FMergeControl.FMerge_ComboBox
        Me.lblTypeOfFinancing = New System.Windows.Forms.Label
        Me.cmbMainCategory = New FMergeControl.FMerge_ComboBox
        Me.lblMainCategory = New System.Windows.Forms.Label
        Me.txtItemDescription = New FMergeControl.Fmerge_TextBox
        Me.lblItemDescription = New System.Windows.Forms.Label
        Me.tabSubCategory = New FMergeControl.FMerge_TabControl(Me.components)
        Me.tsSubCategory = New System.Windows.Forms.ToolStrip
        Me.NewToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.SaveToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.DeleteToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.toolStripSeparator = New System.Windows.Forms.ToolStripSeparator
        Me.toolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.CloseToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.HelpToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.tabpSummary.SuspendLayout()
        CType(Me.dgSubCategory, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabpSubCategory.SuspendLayout()
        Me.tabSubCategory.SuspendLayout()
        Me.tsSubCategory.SuspendLayout()
        Me.SuspendLayout()
        '
        'tabpSummary
        '
        Me.tabpSummary.Controls.Add(Me.chkMainCategory)
        Me.tabpSummary.Controls.Add(Me.cboMCat)
        Me.tabpSummary.Controls.Add(Me.lblMCat)
        Me.tabpSummary.Controls.Add(Me.dgSubCategory)
        Me.tabpSummary.Location = New System.Drawing.Point(4, 24)
        Me.tabpSummary.Name = "tabpSummary"
        Me.tabpSummary.Padding = New System.Windows.Forms.Padding(3)
        Me.tabpSummary.Size = New System.Drawing.Size(624, 426)
        Me.tabpSummary.TabIndex = 0
        Me.tabpSummary.Text = "Summary"
        Me.tabpSummary.UseVisualStyleBackColor = True
        '
        'chkMainCategory
        '
        Me.chkMainCategory.AutoSize = True
        Me.chkMainCategory.Location = New System.Drawing.Point(294, 13)
        Me.chkMainCategory.Name = "chkMainCategory"
        Me.chkMainCategory.Size = New System.Drawing.Size(315, 19)
        Me.chkMainCategory.TabIndex = 25
        Me.chkMainCategory.Text = "Show all Sub Category under selected Main Category"
        Me.chkMainCategory.UseVisualStyleBackColor = True
        '
        'cboMCat
        '
        Me.cboMCat.FormattingEnabled = True
        Me.cboMCat.Location = New System.Drawing.Point(100, 11)
        Me.cboMCat.Name = "cboMCat"
        Me.cboMCat.Size = New System.Drawing.Size(188, 23)
        Me.cboMCat.TabIndex = 17
        Me.cboMCat.Tag = "Description"
        '
        'lblMCat
        '
        Me.lblMCat.AutoSize = True
        Me.lblMCat.Location = New System.Drawing.Point(8, 14)
        Me.lblMCat.Name = "lblMCat"
        Me.lblMCat.Size = New System.Drawing.Size(86, 15)
        Me.lblMCat.TabIndex = 18
        Me.lblMCat.Text = "Main Category"
        '
        'dgSubCategory
        '
        Me.dgSubCategory.AllowUserToAddRows = False
        Me.dgSubCategory.AllowUserToDeleteRows = False
        Me.dgSubCategory.AllowUserToResizeColumns = False
        Me.dgSubCategory.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.White
        Me.dgSubCategory.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgSubCategory.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.dgSubCategory.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.dgSubCategory.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgSubCategory.DefaultCellStyle = DataGridViewCellStyle2
        Me.dgSubCategory.Location = New System.Drawing.Point(3, 52)
        Me.dgSubCategory.Name = "dgSubCategory"
        Me.dgSubCategory.ReadOnly = True
        Me.dgSubCategory.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgSubCategory.Size = New System.Drawing.Size(618, 371)
        Me.dgSubCategory.TabIndex = 4
        '
        'tabpSubCategory
        '
        Me.tabpSubCategory.Controls.Add(Me.lblPercent)
        Me.tabpSubCategory.Controls.Add(Me.chkRetrictCF)
        Me.tabpSubCategory.Controls.Add(Me.chkUseThreshold)
        Me.tabpSubCategory.Controls.Add(Me.txtThresholdAmount)
        Me.tabpSubCategory.Controls.Add(Me.lblThreshold)
        Me.tabpSubCategory.Controls.Add(Me.lblDiv)
        Me.tabpSubCategory.Controls.Add(Me.txtNumerator)
        Me.tabpSubCategory.Controls.Add(Me.txtDenominator)
        Me.tabpSubCategory.Controls.Add(Me.txtDepreciationRate)
        Me.tabpSubCategory.Controls.Add(Me.rbtnDenominator)
        Me.tabpSubCategory.Controls.Add(Me.rbtnPercentage)
        Me.tabpSubCategory.Controls.Add(Me.lblDepreRate)
        Me.tabpSubCategory.Controls.Add(Me.cmbTypeofFinancing)
        Me.tabpSubCategory.Controls.Add(Me.lblTypeOfFinancing)
        Me.tabpSubCategory.Controls.Add(Me.cmbMainCategory)
        Me.tabpSubCategory.Controls.Add(Me.lblMainCategory)
        Me.tabpSubCategory.Controls.Add(Me.txtItemDescription)
        Me.tabpSubCategory.Controls.Add(Me.lblItemDescription)
        Me.tabpSubCategory.Location = New System.Drawing.Point(4, 24)
        Me.tabpSubCategory.Name = "tabpSubCategory"
        Me.tabpSubCategory.Padding = New System.Windows.Forms.Padding(3)
        Me.tabpSubCategory.Size = New System.Drawing.Size(624, 426)
        Me.tabpSubCategory.TabIndex = 1
        Me.tabpSubCategory.Text = "Sub Category Data Entry"
        Me.tabpSubCategory.UseVisualStyleBackColor = True
        '
        'lblPercent
        '
        Me.lblPercent.AutoSize = True
        Me.lblPercent.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPercent.Location = New System.Drawing.Point(261, 123)
        Me.lblPercent.Name = "lblPercent"
        Me.lblPercent.Size = New System.Drawing.Size(19, 15)
        Me.lblPercent.TabIndex = 25
        Me.lblPercent.Text = "%"
        '
        'chkRetrictCF
        '
        Me.chkRetrictCF.AutoSize = True
        Me.chkRetrictCF.Checked = True
        Me.chkRetrictCF.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkRetrictCF.Location = New System.Drawing.Point(19, 248)
        Me.chkRetrictCF.Name = "chkRetrictCF"
        Me.chkRetrictCF.Size = New System.Drawing.Size(268, 19)
        Me.chkRetrictCF.TabIndex = 24
        Me.chkRetrictCF.Text = "Restrict balance carried forward by threshold"
        Me.chkRetrictCF.UseVisualStyleBackColor = True
        '
        'chkUseThreshold
        '
        Me.chkUseThreshold.AutoSize = True
        Me.chkUseThreshold.Checked = True
        Me.chkUseThreshold.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkUseThreshold.Location = New System.Drawing.Point(19, 222)
        Me.chkUseThreshold.Name = "chkUseThreshold"
        Me.chkUseThreshold.Size = New System.Drawing.Size(190, 19)
        Me.chkUseThreshold.TabIndex = 23
        Me.chkUseThreshold.Text = "Use threshold for depreciation"
        Me.chkUseThreshold.UseVisualStyleBackColor = True
        '
        'txtThresholdAmount
        '
        Me.txtThresholdAmount.DataType = "integer"
        Me.txtThresholdAmount.DecimalPoint = CType(0, Short)
        Me.txtThresholdAmount.Location = New System.Drawing.Point(130, 184)
        Me.txtThresholdAmount.Name = "txtThresholdAmount"
        Me.txtThresholdAmount.Size = New System.Drawing.Size(100, 21)
        Me.txtThresholdAmount.TabIndex = 22
        Me.txtThresholdAmount.Text = "0"
        Me.txtThresholdAmount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblThreshold
        '
        Me.lblThreshold.AutoSize = True
        Me.lblThreshold.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblThreshold.Location = New System.Drawing.Point(16, 187)
        Me.lblThreshold.Name = "lblThreshold"
        Me.lblThreshold.Size = New System.Drawing.Size(107, 15)
        Me.lblThreshold.TabIndex = 21
        Me.lblThreshold.Text = "Threshold Amount"
        '
        'lblDiv
        '
        Me.lblDiv.AutoSize = True
        Me.lblDiv.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDiv.Location = New System.Drawing.Point(262, 149)
        Me.lblDiv.Name = "lblDiv"
        Me.lblDiv.Size = New System.Drawing.Size(11, 15)
        Me.lblDiv.TabIndex = 20
        Me.lblDiv.Text = "/"
        '
        'txtNumerator
        '
        Me.txtNumerator.DataType = "integer"
        Me.txtNumerator.DecimalPoint = CType(0, Short)
        Me.txtNumerator.Location = New System.Drawing.Point(275, 145)
        Me.txtNumerator.Name = "txtNumerator"
        Me.txtNumerator.Size = New System.Drawing.Size(100, 21)
        Me.txtNumerator.TabIndex = 19
        Me.txtNumerator.Text = "0"
        Me.txtNumerator.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtDenominator
        '
        Me.txtDenominator.DataType = "integer"
        Me.txtDenominator.DecimalPoint = CType(0, Short)
        Me.txtDenominator.Location = New System.Drawing.Point(160, 145)
        Me.txtDenominator.Name = "txtDenominator"
        Me.txtDenominator.Size = New System.Drawing.Size(100, 21)
        Me.txtDenominator.TabIndex = 18
        Me.txtDenominator.Text = "0"
        Me.txtDenominator.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtDepreciationRate
        '
        Me.txtDepreciationRate.DataType = Nothing
        Me.txtDepreciationRate.DecimalPoint = CType(0, Short)
        Me.txtDepreciationRate.Location = New System.Drawing.Point(160, 119)
        Me.txtDepreciationRate.Name = "txtDepreciationRate"
        Me.txtDepreciationRate.Size = New System.Drawing.Size(100, 21)
        Me.txtDepreciationRate.TabIndex = 17
        Me.txtDepreciationRate.Text = "0.00"
        Me.txtDepreciationRate.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'rbtnDenominator
        '
        Me.rbtnDenominator.AutoSize = True
        Me.rbtnDenominator.Location = New System.Drawing.Point(128, 153)
        Me.rbtnDenominator.Name = "rbtnDenominator"
        Me.rbtnDenominator.Size = New System.Drawing.Size(14, 13)
        Me.rbtnDenominator.TabIndex = 16
        Me.rbtnDenominator.TabStop = True
        Me.rbtnDenominator.UseVisualStyleBackColor = True
        '
        'rbtnPercentage
        '
        Me.rbtnPercentage.AutoSize = True
        Me.rbtnPercentage.Checked = True
        Me.rbtnPercentage.Location = New System.Drawing.Point(128, 123)
        Me.rbtnPercentage.Name = "rbtnPercentage"
        Me.rbtnPercentage.Size = New System.Drawing.Size(14, 13)
        Me.rbtnPercentage.TabIndex = 15
        Me.rbtnPercentage.TabStop = True
        Me.rbtnPercentage.UseVisualStyleBackColor = True
        '
        'lblDepreRate
        '
        Me.lblDepreRate.AutoSize = True
        Me.lblDepreRate.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDepreRate.Location = New System.Drawing.Point(16, 120)
        Me.lblDepreRate.Name = "lblDepreRate"
        Me.lblDepreRate.Size = New System.Drawing.Size(106, 15)
        Me.lblDepreRate.TabIndex = 14
        Me.lblDepreRate.Text = "Depreciation Rate"
        '
        'cmbTypeofFinancing
        '
        Me.cmbTypeofFinancing.BackColor = System.Drawing.Color.AliceBlue
        Me.cmbTypeofFinancing.FormattingEnabled = True
        Me.cmbTypeofFinancing.Location = New System.Drawing.Point(123, 85)
        Me.cmbTypeofFinancing.Name = "cmbTypeofFinancing"
        Me.cmbTypeofFinancing.Size = New System.Drawing.Size(190, 23)
        Me.cmbTypeofFinancing.TabIndex = 3
        Me.cmbTypeofFinancing.Tag = "Description"
        '
        'lblTypeOfFinancing
        '
        Me.lblTypeOfFinancing.AutoSize = True
        Me.lblTypeOfFinancing.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTypeOfFinancing.Location = New System.Drawing.Point(16, 89)
        Me.lblTypeOfFinancing.Name = "lblTypeOfFinancing"
        Me.lblTypeOfFinancing.Size = New System.Drawing.Size(106, 15)
        Me.lblTypeOfFinancing.TabIndex = 13
        Me.lblTypeOfFinancing.Text = "Type of Financing "
        '
        'cmbMainCategory
        '
        Me.cmbMainCategory.BackColor = System.Drawing.Color.AliceBlue
        Me.cmbMainCategory.DropDownWidth = 190
        Me.cmbMainCategory.FormattingEnabled = True
        Me.cmbMainCategory.Location = New System.Drawing.Point(123, 22)
        Me.cmbMainCategory.Name = "cmbMainCategory"
        Me.cmbMainCategory.Size = New System.Drawing.Size(190, 23)
        Me.cmbMainCategory.TabIndex = 1
        Me.cmbMainCategory.Tag = "Description"
        '
        'lblMainCategory
        '
        Me.lblMainCategory.AutoSize = True
        Me.lblMainCategory.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMainCategory.Location = New System.Drawing.Point(16, 24)
        Me.lblMainCategory.Name = "lblMainCategory"
        Me.lblMainCategory.Size = New System.Drawing.Size(86, 15)
        Me.lblMainCategory.TabIndex = 11
        Me.lblMainCategory.Text = "Main Category"
        '
        'txtItemDescription
        '
        Me.txtItemDescription.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtItemDescription.DataType = Nothing
        Me.txtItemDescription.DecimalPoint = CType(0, Short)
        Me.txtItemDescription.Location = New System.Drawing.Point(123, 54)
        Me.txtItemDescription.Name = "txtItemDescription"
        Me.txtItemDescription.Size = New System.Drawing.Size(301, 21)
        Me.txtItemDescription.TabIndex = 2
        Me.txtItemDescription.Tag = "Description"
        '
        'lblItemDescription
        '
        Me.lblItemDescription.AutoSize = True
        Me.lblItemDescription.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblItemDescription.Location = New System.Drawing.Point(16, 56)
        Me.lblItemDescription.Name = "lblItemDescription"
        Me.lblItemDescription.Size = New System.Drawing.Size(96, 15)
        Me.lblItemDescription.TabIndex = 9
        Me.lblItemDescription.Text = "Item Description"
        '
        'tabSubCategory
        '
        Me.tabSubCategory.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.tabSubCategory.Controls.Add(Me.tabpSummary)
        Me.tabSubCategory.Controls.Add(Me.tabpSubCategory)
        Me.tabSubCategory.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tabSubCategory.Location = New System.Drawing.Point(0, 37)
        Me.tabSubCategory.Name = "tabSubCategory"
        Me.tabSubCategory.SelectedIndex = 0
        Me.tabSubCategory.Size = New System.Drawing.Size(632, 454)
        Me.tabSubCategory.TabIndex = 13
        Me.tabSubCategory.TabStop = False
        Me.tabSubCategory.ToolBar = Me.tsSubCategory
        '
        'tsSubCategory
        '
        Me.tsSubCategory.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NewToolStripButton, Me.SaveToolStripButton, Me.DeleteToolStripButton, Me.toolStripSeparator, Me.toolStripSeparator1, Me.CloseToolStripButton, Me.HelpToolStripButton})
        Me.tsSubCategory.Location = New System.Drawing.Point(0, 0)
        Me.tsSubCategory.Name = "tsSubCategory"
        Me.tsSubCategory.Size = New System.Drawing.Size(632, 36)
        Me.tsSubCategory.TabIndex = 12
        Me.tsSubCategory.Text = "ToolStrip1"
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
        'M_SubCategory
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(632, 491)
        Me.Controls.Add(Me.tabSubCategory)
        Me.Controls.Add(Me.tsSubCategory)
        Me.Name = "M_SubCategory"
        Me.Text = "Sub Category"
        Me.tabpSummary.ResumeLayout(False)
        Me.tabpSummary.PerformLayout()
        CType(Me.dgSubCategory, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabpSubCategory.ResumeLayout(False)
        Me.tabpSubCategory.PerformLayout()
        Me.tabSubCategory.ResumeLayout(False)
        Me.tsSubCategory.ResumeLayout(False)
        Me.tsSubCategory.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents dgSubCategory As FMergeControl.FMerge_DataGridView
    Friend WithEvents tsSubCategory As System.Windows.Forms.ToolStrip
    Friend WithEvents NewToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents SaveToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents DeleteToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents toolStripSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents toolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CloseToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents HelpToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmbTypeofFinancing As FMergeControl.FMerge_ComboBox
    Friend WithEvents lblTypeOfFinancing As System.Windows.Forms.Label
    Friend WithEvents cmbMainCategory As FMergeControl.FMerge_ComboBox
    Friend WithEvents lblMainCategory As System.Windows.Forms.Label
    Friend WithEvents txtItemDescription As FMergeControl.Fmerge_TextBox
    Friend WithEvents lblItemDescription As System.Windows.Forms.Label
    Friend WithEvents tabSubCategory As FMergeControl.FMerge_TabControl
    Friend WithEvents tabpSummary As System.Windows.Forms.TabPage
    Friend WithEvents tabpSubCategory As System.Windows.Forms.TabPage
    Friend WithEvents lblDepreRate As System.Windows.Forms.Label
    Friend WithEvents rbtnPercentage As System.Windows.Forms.RadioButton
    Friend WithEvents lblThreshold As System.Windows.Forms.Label
    Friend WithEvents lblDiv As System.Windows.Forms.Label
    Friend WithEvents txtNumerator As FMergeControl.FMerge_NumberBox
    Friend WithEvents txtDenominator As FMergeControl.FMerge_NumberBox
    Friend WithEvents txtDepreciationRate As FMergeControl.FMerge_NumberBox
    Friend WithEvents rbtnDenominator As System.Windows.Forms.RadioButton
    Friend WithEvents chkRetrictCF As System.Windows.Forms.CheckBox
    Friend WithEvents chkUseThreshold As System.Windows.Forms.CheckBox
    Friend WithEvents txtThresholdAmount As FMergeControl.FMerge_NumberBox
    Friend WithEvents lblPercent As System.Windows.Forms.Label
    Friend WithEvents cboMCat As FMergeControl.FMerge_ComboBox
    Friend WithEvents lblMCat As System.Windows.Forms.Label
    Friend WithEvents chkMainCategory As System.Windows.Forms.CheckBox
End Class
