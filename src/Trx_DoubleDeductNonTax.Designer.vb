<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Trx_DoubleDeductNonTax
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
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Trx_DoubleDeductNonTax))
        Me.dgDoubleDeduction = New FMergeControl.FMerge_DataGridView(Me.components)
        Me.tsDoubleDeductNon = New System.Windows.Forms.ToolStrip
        Me.NewToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.SaveToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.DeleteToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.toolStripSeparator = New System.Windows.Forms.ToolStripSeparator
        Me.toolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.closeToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.HelpToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.tabDoubleDeductionPD = New FMergeControl.FMerge_TabControl(Me.components)
        Me.tabpSummary = New System.Windows.Forms.TabPage
        Me.tabpNewDoubleDeduction = New System.Windows.Forms.TabPage
        Me.grpbDoubleDeduction = New System.Windows.Forms.GroupBox
        Me.cmbItemDesc = New FMergeControl.FMerge_ComboBox
        Me.cmbPeriod = New FMergeControl.FMerge_ComboBox
        Me.txtAmount = New FMergeControl.FMerge_NumberBox
        Me.lblFinancialYear = New System.Windows.Forms.Label
        Me.lblAmount = New System.Windows.Forms.Label
        Me.lblPeriod = New System.Windows.Forms.Label
        Me.lblItemDesc = New System.Windows.Forms.Label
        Me.cmbFinancialYear = New FMergeControl.FMerge_ComboBox
        CType(Me.dgDoubleDeduction, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tsDoubleDeductNon.SuspendLayout()
        Me.tabDoubleDeductionPD.SuspendLayout()
        Me.tabpSummary.SuspendLayout()
        Me.tabpNewDoubleDeduction.SuspendLayout()
        Me.grpbDoubleDeduction.SuspendLayout()
        Me.SuspendLayout()
        '
        'dgDoubleDeduction
        '
        Me.dgDoubleDeduction.AllowUserToAddRows = False
        Me.dgDoubleDeduction.AllowUserToDeleteRows = False
        Me.dgDoubleDeduction.AllowUserToResizeColumns = False
        Me.dgDoubleDeduction.AllowUserToResizeRows = False
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.White
        Me.dgDoubleDeduction.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle3
        Me.dgDoubleDeduction.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgDoubleDeduction.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.dgDoubleDeduction.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgDoubleDeduction.DefaultCellStyle = DataGridViewCellStyle4
        Me.dgDoubleDeduction.Location = New System.Drawing.Point(3, 3)
        Me.dgDoubleDeduction.Name = "dgDoubleDeduction"
        Me.dgDoubleDeduction.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgDoubleDeduction.Size = New System.Drawing.Size(520, 179)
        Me.dgDoubleDeduction.TabIndex = 4
        '
        'tsDoubleDeductNon
        '
        Me.tsDoubleDeductNon.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NewToolStripButton, Me.SaveToolStripButton, Me.DeleteToolStripButton, Me.toolStripSeparator, Me.toolStripSeparator1, Me.closeToolStripButton, Me.HelpToolStripButton})
        Me.tsDoubleDeductNon.Location = New System.Drawing.Point(0, 0)
        Me.tsDoubleDeductNon.Name = "tsDoubleDeductNon"
        Me.tsDoubleDeductNon.Size = New System.Drawing.Size(534, 36)
        Me.tsDoubleDeductNon.TabIndex = 12
        Me.tsDoubleDeductNon.Text = "ToolStrip1"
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
        'closeToolStripButton
        '
        Me.closeToolStripButton.Image = CType(resources.GetObject("closeToolStripButton.Image"), System.Drawing.Image)
        Me.closeToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.closeToolStripButton.Name = "closeToolStripButton"
        Me.closeToolStripButton.Size = New System.Drawing.Size(37, 33)
        Me.closeToolStripButton.Text = "Close"
        Me.closeToolStripButton.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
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
        'tabDoubleDeductionPD
        '
        Me.tabDoubleDeductionPD.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tabDoubleDeductionPD.Controls.Add(Me.tabpSummary)
        Me.tabDoubleDeductionPD.Controls.Add(Me.tabpNewDoubleDeduction)
        Me.tabDoubleDeductionPD.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.tabDoubleDeductionPD.Location = New System.Drawing.Point(0, 38)
        Me.tabDoubleDeductionPD.Name = "tabDoubleDeductionPD"
        Me.tabDoubleDeductionPD.SelectedIndex = 0
        Me.tabDoubleDeductionPD.Size = New System.Drawing.Size(534, 213)
        Me.tabDoubleDeductionPD.TabIndex = 15
        Me.tabDoubleDeductionPD.TabStop = False
        Me.tabDoubleDeductionPD.ToolBar = Me.tsDoubleDeductNon
        '
        'tabpSummary
        '
        Me.tabpSummary.Controls.Add(Me.dgDoubleDeduction)
        Me.tabpSummary.Location = New System.Drawing.Point(4, 24)
        Me.tabpSummary.Name = "tabpSummary"
        Me.tabpSummary.Padding = New System.Windows.Forms.Padding(3)
        Me.tabpSummary.Size = New System.Drawing.Size(526, 185)
        Me.tabpSummary.TabIndex = 0
        Me.tabpSummary.Text = "Summary"
        Me.tabpSummary.UseVisualStyleBackColor = True
        '
        'tabpNewDoubleDeduction
        '
        Me.tabpNewDoubleDeduction.Controls.Add(Me.grpbDoubleDeduction)
        Me.tabpNewDoubleDeduction.Location = New System.Drawing.Point(4, 24)
        Me.tabpNewDoubleDeduction.Name = "tabpNewDoubleDeduction"
        Me.tabpNewDoubleDeduction.Padding = New System.Windows.Forms.Padding(3)
        Me.tabpNewDoubleDeduction.Size = New System.Drawing.Size(526, 185)
        Me.tabpNewDoubleDeduction.TabIndex = 1
        Me.tabpNewDoubleDeduction.Text = "Additional Deduction Tax Exempt Income Data Entry"
        Me.tabpNewDoubleDeduction.UseVisualStyleBackColor = True
        '
        'grpbDoubleDeduction
        '
        Me.grpbDoubleDeduction.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpbDoubleDeduction.Controls.Add(Me.cmbItemDesc)
        Me.grpbDoubleDeduction.Controls.Add(Me.cmbPeriod)
        Me.grpbDoubleDeduction.Controls.Add(Me.txtAmount)
        Me.grpbDoubleDeduction.Controls.Add(Me.lblFinancialYear)
        Me.grpbDoubleDeduction.Controls.Add(Me.lblAmount)
        Me.grpbDoubleDeduction.Controls.Add(Me.lblPeriod)
        Me.grpbDoubleDeduction.Controls.Add(Me.lblItemDesc)
        Me.grpbDoubleDeduction.Controls.Add(Me.cmbFinancialYear)
        Me.grpbDoubleDeduction.Location = New System.Drawing.Point(8, 6)
        Me.grpbDoubleDeduction.Name = "grpbDoubleDeduction"
        Me.grpbDoubleDeduction.Size = New System.Drawing.Size(493, 163)
        Me.grpbDoubleDeduction.TabIndex = 17
        Me.grpbDoubleDeduction.TabStop = False
        '
        'cmbItemDesc
        '
        Me.cmbItemDesc.BackColor = System.Drawing.Color.AliceBlue
        Me.cmbItemDesc.FormattingEnabled = True
        Me.cmbItemDesc.Location = New System.Drawing.Point(162, 71)
        Me.cmbItemDesc.Name = "cmbItemDesc"
        Me.cmbItemDesc.Size = New System.Drawing.Size(305, 23)
        Me.cmbItemDesc.TabIndex = 3
        Me.cmbItemDesc.Tag = "Description"
        '
        'cmbPeriod
        '
        Me.cmbPeriod.BackColor = System.Drawing.Color.AliceBlue
        Me.cmbPeriod.FormattingEnabled = True
        Me.cmbPeriod.Location = New System.Drawing.Point(354, 40)
        Me.cmbPeriod.Name = "cmbPeriod"
        Me.cmbPeriod.Size = New System.Drawing.Size(121, 23)
        Me.cmbPeriod.TabIndex = 2
        Me.cmbPeriod.Tag = "FiscalMonth"
        '
        'txtAmount
        '
        Me.txtAmount.DataType = "integer"
        Me.txtAmount.DecimalPoint = CType(0, Short)
        Me.txtAmount.Location = New System.Drawing.Point(162, 102)
        Me.txtAmount.Name = "txtAmount"
        Me.txtAmount.Size = New System.Drawing.Size(100, 21)
        Me.txtAmount.TabIndex = 4
        Me.txtAmount.Text = "0"
        Me.txtAmount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblFinancialYear
        '
        Me.lblFinancialYear.AutoSize = True
        Me.lblFinancialYear.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFinancialYear.Location = New System.Drawing.Point(6, 42)
        Me.lblFinancialYear.Name = "lblFinancialYear"
        Me.lblFinancialYear.Size = New System.Drawing.Size(85, 15)
        Me.lblFinancialYear.TabIndex = 8
        Me.lblFinancialYear.Text = "Financial Year"
        '
        'lblAmount
        '
        Me.lblAmount.AutoSize = True
        Me.lblAmount.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lblAmount.Location = New System.Drawing.Point(6, 104)
        Me.lblAmount.Name = "lblAmount"
        Me.lblAmount.Size = New System.Drawing.Size(49, 15)
        Me.lblAmount.TabIndex = 15
        Me.lblAmount.Text = "Amount"
        '
        'lblPeriod
        '
        Me.lblPeriod.AutoSize = True
        Me.lblPeriod.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPeriod.Location = New System.Drawing.Point(305, 43)
        Me.lblPeriod.Name = "lblPeriod"
        Me.lblPeriod.Size = New System.Drawing.Size(43, 15)
        Me.lblPeriod.TabIndex = 9
        Me.lblPeriod.Text = "Period"
        '
        'lblItemDesc
        '
        Me.lblItemDesc.AutoSize = True
        Me.lblItemDesc.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblItemDesc.Location = New System.Drawing.Point(6, 72)
        Me.lblItemDesc.Name = "lblItemDesc"
        Me.lblItemDesc.Size = New System.Drawing.Size(96, 15)
        Me.lblItemDesc.TabIndex = 2
        Me.lblItemDesc.Text = "Item Description"
        '
        'cmbFinancialYear
        '
        Me.cmbFinancialYear.BackColor = System.Drawing.Color.AliceBlue
        Me.cmbFinancialYear.Enabled = False
        Me.cmbFinancialYear.FormattingEnabled = True
        Me.cmbFinancialYear.Location = New System.Drawing.Point(162, 40)
        Me.cmbFinancialYear.Name = "cmbFinancialYear"
        Me.cmbFinancialYear.Size = New System.Drawing.Size(121, 23)
        Me.cmbFinancialYear.TabIndex = 1
        Me.cmbFinancialYear.Tag = "FiscalYear"
        '
        'Trx_DoubleDeductNonTax
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(534, 251)
        Me.Controls.Add(Me.tabDoubleDeductionPD)
        Me.Controls.Add(Me.tsDoubleDeductNon)
        Me.Name = "Trx_DoubleDeductNonTax"
        Me.Text = "Double Deduction Item/ Non Taxable Income (Permanent Difference) Schedule C"
        CType(Me.dgDoubleDeduction, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tsDoubleDeductNon.ResumeLayout(False)
        Me.tsDoubleDeductNon.PerformLayout()
        Me.tabDoubleDeductionPD.ResumeLayout(False)
        Me.tabpSummary.ResumeLayout(False)
        Me.tabpNewDoubleDeduction.ResumeLayout(False)
        Me.grpbDoubleDeduction.ResumeLayout(False)
        Me.grpbDoubleDeduction.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents dgDoubleDeduction As FMergeControl.FMerge_DataGridView
    Friend WithEvents NewToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents SaveToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents DeleteToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents toolStripSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents toolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents closeToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents HelpToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents tabpSummary As System.Windows.Forms.TabPage
    Friend WithEvents tabpNewDoubleDeduction As System.Windows.Forms.TabPage
    Friend WithEvents txtAmount As FMergeControl.FMerge_NumberBox
    Friend WithEvents lblAmount As System.Windows.Forms.Label
    Friend WithEvents cmbPeriod As FMergeControl.FMerge_ComboBox
    Friend WithEvents cmbFinancialYear As FMergeControl.FMerge_ComboBox
    Friend WithEvents lblItemDesc As System.Windows.Forms.Label
    Friend WithEvents lblPeriod As System.Windows.Forms.Label
    Friend WithEvents lblFinancialYear As System.Windows.Forms.Label
    Friend WithEvents grpbDoubleDeduction As System.Windows.Forms.GroupBox
    Friend WithEvents tabDoubleDeductionPD As FMergeControl.FMerge_TabControl
    Friend WithEvents tsDoubleDeductNon As System.Windows.Forms.ToolStrip
    Friend WithEvents cmbItemDesc As FMergeControl.FMerge_ComboBox
End Class
