<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Trx_DeferredIncome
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Trx_DeferredIncome))
        Me.dgDeferredIncome = New FMergeControl.FMerge_DataGridView(Me.components)
        Me.tsDeferredIncome = New System.Windows.Forms.ToolStrip
        Me.NewToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.SaveToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.DeleteToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.toolStripSeparator = New System.Windows.Forms.ToolStripSeparator
        Me.toolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.CloseToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.HelpToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.tabDeferredIncomeTD = New FMergeControl.FMerge_TabControl(Me.components)
        Me.tabpSummary = New System.Windows.Forms.TabPage
        Me.tabpNewDeferredIncome = New System.Windows.Forms.TabPage
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.cmbItemDesc = New FMergeControl.FMerge_ComboBox
        Me.txtClosing = New FMergeControl.FMerge_NumberBox
        Me.cmbPeriod = New FMergeControl.FMerge_ComboBox
        Me.txtMovement = New FMergeControl.FMerge_NumberBox
        Me.lblFinancialYear = New System.Windows.Forms.Label
        Me.lblMovement = New System.Windows.Forms.Label
        Me.lblPeriod = New System.Windows.Forms.Label
        Me.lblItemDesc = New System.Windows.Forms.Label
        Me.lblClosingBalance = New System.Windows.Forms.Label
        Me.cmbFinancialYear = New FMergeControl.FMerge_ComboBox
        Me.txtHistoricalAdj = New FMergeControl.FMerge_NumberBox
        Me.lblHistoricalAdj = New System.Windows.Forms.Label
        Me.lblBalanceBF = New System.Windows.Forms.Label
        Me.txtBalanceBF = New FMergeControl.FMerge_NumberBox
        CType(Me.dgDeferredIncome, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tsDeferredIncome.SuspendLayout()
        Me.tabDeferredIncomeTD.SuspendLayout()
        Me.tabpSummary.SuspendLayout()
        Me.tabpNewDeferredIncome.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'dgDeferredIncome
        '
        Me.dgDeferredIncome.AllowUserToAddRows = False
        Me.dgDeferredIncome.AllowUserToDeleteRows = False
        Me.dgDeferredIncome.AllowUserToResizeColumns = False
        Me.dgDeferredIncome.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.White
        Me.dgDeferredIncome.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgDeferredIncome.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.dgDeferredIncome.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.dgDeferredIncome.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgDeferredIncome.DefaultCellStyle = DataGridViewCellStyle2
        Me.dgDeferredIncome.Location = New System.Drawing.Point(2, 4)
        Me.dgDeferredIncome.Name = "dgDeferredIncome"
        Me.dgDeferredIncome.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgDeferredIncome.Size = New System.Drawing.Size(529, 221)
        Me.dgDeferredIncome.TabIndex = 2
        '
        'tsDeferredIncome
        '
        Me.tsDeferredIncome.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NewToolStripButton, Me.SaveToolStripButton, Me.DeleteToolStripButton, Me.toolStripSeparator, Me.toolStripSeparator1, Me.CloseToolStripButton, Me.HelpToolStripButton})
        Me.tsDeferredIncome.Location = New System.Drawing.Point(0, 0)
        Me.tsDeferredIncome.Name = "tsDeferredIncome"
        Me.tsDeferredIncome.Size = New System.Drawing.Size(547, 36)
        Me.tsDeferredIncome.TabIndex = 1
        Me.tsDeferredIncome.Text = "ToolStrip1"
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
        'tabDeferredIncomeTD
        '
        Me.tabDeferredIncomeTD.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.tabDeferredIncomeTD.Controls.Add(Me.tabpSummary)
        Me.tabDeferredIncomeTD.Controls.Add(Me.tabpNewDeferredIncome)
        Me.tabDeferredIncomeTD.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.tabDeferredIncomeTD.Location = New System.Drawing.Point(0, 37)
        Me.tabDeferredIncomeTD.Name = "tabDeferredIncomeTD"
        Me.tabDeferredIncomeTD.SelectedIndex = 0
        Me.tabDeferredIncomeTD.Size = New System.Drawing.Size(547, 256)
        Me.tabDeferredIncomeTD.TabIndex = 0
        Me.tabDeferredIncomeTD.TabStop = False
        Me.tabDeferredIncomeTD.ToolBar = Me.tsDeferredIncome
        '
        'tabpSummary
        '
        Me.tabpSummary.Controls.Add(Me.dgDeferredIncome)
        Me.tabpSummary.Location = New System.Drawing.Point(4, 24)
        Me.tabpSummary.Name = "tabpSummary"
        Me.tabpSummary.Padding = New System.Windows.Forms.Padding(3)
        Me.tabpSummary.Size = New System.Drawing.Size(539, 228)
        Me.tabpSummary.TabIndex = 0
        Me.tabpSummary.Text = "Summary"
        Me.tabpSummary.UseVisualStyleBackColor = True
        '
        'tabpNewDeferredIncome
        '
        Me.tabpNewDeferredIncome.Controls.Add(Me.GroupBox1)
        Me.tabpNewDeferredIncome.Location = New System.Drawing.Point(4, 24)
        Me.tabpNewDeferredIncome.Name = "tabpNewDeferredIncome"
        Me.tabpNewDeferredIncome.Padding = New System.Windows.Forms.Padding(3)
        Me.tabpNewDeferredIncome.Size = New System.Drawing.Size(539, 228)
        Me.tabpNewDeferredIncome.TabIndex = 1
        Me.tabpNewDeferredIncome.Text = "Deferred Income Data Entry"
        Me.tabpNewDeferredIncome.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.cmbItemDesc)
        Me.GroupBox1.Controls.Add(Me.txtClosing)
        Me.GroupBox1.Controls.Add(Me.cmbPeriod)
        Me.GroupBox1.Controls.Add(Me.txtMovement)
        Me.GroupBox1.Controls.Add(Me.lblFinancialYear)
        Me.GroupBox1.Controls.Add(Me.lblMovement)
        Me.GroupBox1.Controls.Add(Me.lblPeriod)
        Me.GroupBox1.Controls.Add(Me.lblItemDesc)
        Me.GroupBox1.Controls.Add(Me.lblClosingBalance)
        Me.GroupBox1.Controls.Add(Me.cmbFinancialYear)
        Me.GroupBox1.Controls.Add(Me.txtHistoricalAdj)
        Me.GroupBox1.Controls.Add(Me.lblHistoricalAdj)
        Me.GroupBox1.Controls.Add(Me.lblBalanceBF)
        Me.GroupBox1.Controls.Add(Me.txtBalanceBF)
        Me.GroupBox1.Location = New System.Drawing.Point(11, 9)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(516, 209)
        Me.GroupBox1.TabIndex = 23
        Me.GroupBox1.TabStop = False
        '
        'cmbItemDesc
        '
        Me.cmbItemDesc.BackColor = System.Drawing.Color.AliceBlue
        Me.cmbItemDesc.FormattingEnabled = True
        Me.cmbItemDesc.Location = New System.Drawing.Point(192, 56)
        Me.cmbItemDesc.Name = "cmbItemDesc"
        Me.cmbItemDesc.Size = New System.Drawing.Size(305, 23)
        Me.cmbItemDesc.TabIndex = 3
        Me.cmbItemDesc.Tag = "Description"
        '
        'txtClosing
        '
        Me.txtClosing.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtClosing.DataType = "integer"
        Me.txtClosing.DecimalPoint = CType(0, Short)
        Me.txtClosing.Location = New System.Drawing.Point(192, 140)
        Me.txtClosing.Name = "txtClosing"
        Me.txtClosing.Size = New System.Drawing.Size(100, 21)
        Me.txtClosing.TabIndex = 6
        Me.txtClosing.Text = "0"
        Me.txtClosing.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'cmbPeriod
        '
        Me.cmbPeriod.BackColor = System.Drawing.Color.AliceBlue
        Me.cmbPeriod.FormattingEnabled = True
        Me.cmbPeriod.Location = New System.Drawing.Point(376, 29)
        Me.cmbPeriod.Name = "cmbPeriod"
        Me.cmbPeriod.Size = New System.Drawing.Size(121, 23)
        Me.cmbPeriod.TabIndex = 2
        Me.cmbPeriod.Tag = "FiscalMonth"
        '
        'txtMovement
        '
        Me.txtMovement.DataType = "integer"
        Me.txtMovement.DecimalPoint = CType(0, Short)
        Me.txtMovement.Enabled = False
        Me.txtMovement.Location = New System.Drawing.Point(192, 164)
        Me.txtMovement.Name = "txtMovement"
        Me.txtMovement.Size = New System.Drawing.Size(100, 21)
        Me.txtMovement.TabIndex = 7
        Me.txtMovement.Text = "0"
        Me.txtMovement.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblFinancialYear
        '
        Me.lblFinancialYear.AutoSize = True
        Me.lblFinancialYear.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFinancialYear.Location = New System.Drawing.Point(36, 32)
        Me.lblFinancialYear.Name = "lblFinancialYear"
        Me.lblFinancialYear.Size = New System.Drawing.Size(85, 15)
        Me.lblFinancialYear.TabIndex = 8
        Me.lblFinancialYear.Text = "Financial Year"
        '
        'lblMovement
        '
        Me.lblMovement.AutoSize = True
        Me.lblMovement.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lblMovement.Location = New System.Drawing.Point(37, 171)
        Me.lblMovement.Name = "lblMovement"
        Me.lblMovement.Size = New System.Drawing.Size(65, 15)
        Me.lblMovement.TabIndex = 21
        Me.lblMovement.Text = "Movement"
        '
        'lblPeriod
        '
        Me.lblPeriod.AutoSize = True
        Me.lblPeriod.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPeriod.Location = New System.Drawing.Point(327, 32)
        Me.lblPeriod.Name = "lblPeriod"
        Me.lblPeriod.Size = New System.Drawing.Size(43, 15)
        Me.lblPeriod.TabIndex = 9
        Me.lblPeriod.Text = "Period"
        '
        'lblItemDesc
        '
        Me.lblItemDesc.AutoSize = True
        Me.lblItemDesc.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblItemDesc.Location = New System.Drawing.Point(37, 65)
        Me.lblItemDesc.Name = "lblItemDesc"
        Me.lblItemDesc.Size = New System.Drawing.Size(96, 15)
        Me.lblItemDesc.TabIndex = 2
        Me.lblItemDesc.Text = "Item Description"
        '
        'lblClosingBalance
        '
        Me.lblClosingBalance.AutoSize = True
        Me.lblClosingBalance.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lblClosingBalance.Location = New System.Drawing.Point(37, 146)
        Me.lblClosingBalance.Name = "lblClosingBalance"
        Me.lblClosingBalance.Size = New System.Drawing.Size(96, 15)
        Me.lblClosingBalance.TabIndex = 19
        Me.lblClosingBalance.Text = "Closing Balance"
        '
        'cmbFinancialYear
        '
        Me.cmbFinancialYear.BackColor = System.Drawing.Color.AliceBlue
        Me.cmbFinancialYear.Enabled = False
        Me.cmbFinancialYear.FormattingEnabled = True
        Me.cmbFinancialYear.Location = New System.Drawing.Point(192, 29)
        Me.cmbFinancialYear.Name = "cmbFinancialYear"
        Me.cmbFinancialYear.Size = New System.Drawing.Size(121, 23)
        Me.cmbFinancialYear.TabIndex = 1
        Me.cmbFinancialYear.Tag = "FiscalYear"
        '
        'txtHistoricalAdj
        '
        Me.txtHistoricalAdj.DataType = "integer"
        Me.txtHistoricalAdj.DecimalPoint = CType(0, Short)
        Me.txtHistoricalAdj.Location = New System.Drawing.Point(192, 90)
        Me.txtHistoricalAdj.Name = "txtHistoricalAdj"
        Me.txtHistoricalAdj.Size = New System.Drawing.Size(100, 21)
        Me.txtHistoricalAdj.TabIndex = 5
        Me.txtHistoricalAdj.Text = "0"
        Me.txtHistoricalAdj.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblHistoricalAdj
        '
        Me.lblHistoricalAdj.AutoSize = True
        Me.lblHistoricalAdj.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lblHistoricalAdj.Location = New System.Drawing.Point(37, 93)
        Me.lblHistoricalAdj.Name = "lblHistoricalAdj"
        Me.lblHistoricalAdj.Size = New System.Drawing.Size(122, 15)
        Me.lblHistoricalAdj.TabIndex = 17
        Me.lblHistoricalAdj.Text = "Historical Adjustment"
        '
        'lblBalanceBF
        '
        Me.lblBalanceBF.AutoSize = True
        Me.lblBalanceBF.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lblBalanceBF.Location = New System.Drawing.Point(37, 117)
        Me.lblBalanceBF.Name = "lblBalanceBF"
        Me.lblBalanceBF.Size = New System.Drawing.Size(73, 15)
        Me.lblBalanceBF.TabIndex = 15
        Me.lblBalanceBF.Text = "Balance B/F"
        '
        'txtBalanceBF
        '
        Me.txtBalanceBF.DataType = "integer"
        Me.txtBalanceBF.DecimalPoint = CType(0, Short)
        Me.txtBalanceBF.Enabled = False
        Me.txtBalanceBF.Location = New System.Drawing.Point(192, 117)
        Me.txtBalanceBF.Name = "txtBalanceBF"
        Me.txtBalanceBF.Size = New System.Drawing.Size(100, 21)
        Me.txtBalanceBF.TabIndex = 4
        Me.txtBalanceBF.Text = "0"
        Me.txtBalanceBF.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Trx_DeferredIncome
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(547, 293)
        Me.Controls.Add(Me.tabDeferredIncomeTD)
        Me.Controls.Add(Me.tsDeferredIncome)
        Me.Name = "Trx_DeferredIncome"
        Me.Text = "Deferred Income (Temporary  Difference) Schedule B-3"
        CType(Me.dgDeferredIncome, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tsDeferredIncome.ResumeLayout(False)
        Me.tsDeferredIncome.PerformLayout()
        Me.tabDeferredIncomeTD.ResumeLayout(False)
        Me.tabpSummary.ResumeLayout(False)
        Me.tabpNewDeferredIncome.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents dgDeferredIncome As FMergeControl.FMerge_DataGridView
    Friend WithEvents tsDeferredIncome As System.Windows.Forms.ToolStrip
    Friend WithEvents NewToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents SaveToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents DeleteToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents toolStripSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents toolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CloseToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents HelpToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents tabpSummary As System.Windows.Forms.TabPage
    Friend WithEvents tabpNewDeferredIncome As System.Windows.Forms.TabPage
    Friend WithEvents txtMovement As FMergeControl.FMerge_NumberBox
    Friend WithEvents lblMovement As System.Windows.Forms.Label
    Friend WithEvents lblClosingBalance As System.Windows.Forms.Label
    Friend WithEvents txtHistoricalAdj As FMergeControl.FMerge_NumberBox
    Friend WithEvents lblHistoricalAdj As System.Windows.Forms.Label
    Friend WithEvents txtBalanceBF As FMergeControl.FMerge_NumberBox
    Friend WithEvents lblBalanceBF As System.Windows.Forms.Label
    Friend WithEvents cmbPeriod As FMergeControl.FMerge_ComboBox
    Friend WithEvents cmbFinancialYear As FMergeControl.FMerge_ComboBox
    Friend WithEvents lblItemDesc As System.Windows.Forms.Label
    Friend WithEvents lblPeriod As System.Windows.Forms.Label
    Friend WithEvents lblFinancialYear As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents txtClosing As FMergeControl.FMerge_NumberBox
    Friend WithEvents tabDeferredIncomeTD As FMergeControl.FMerge_TabControl
    Friend WithEvents cmbItemDesc As FMergeControl.FMerge_ComboBox
End Class
