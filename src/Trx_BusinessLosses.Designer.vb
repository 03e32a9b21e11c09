<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Trx_BusinessLosses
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Trx_BusinessLosses))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.tsBusinessLosses = New System.Windows.Forms.ToolStrip
        Me.NewToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.SaveToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.DeleteToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.toolStripSeparator = New System.Windows.Forms.ToolStripSeparator
        Me.toolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.CloseToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.HelpToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.txtForfeithed = New FMergeControl.FMerge_NumberBox
        Me.txtChargeable = New FMergeControl.FMerge_NumberBox
        Me.txtAggregate = New FMergeControl.FMerge_NumberBox
        Me.lblTotal = New System.Windows.Forms.Label
        Me.txtTotal = New FMergeControl.FMerge_NumberBox
        Me.txtHistoricalAdjusment = New FMergeControl.FMerge_NumberBox
        Me.txtBalBF = New FMergeControl.FMerge_NumberBox
        Me.lblBalCF = New System.Windows.Forms.Label
        Me.lblForfeithed = New System.Windows.Forms.Label
        Me.lblChargeableLosses = New System.Windows.Forms.Label
        Me.lblAggregate = New System.Windows.Forms.Label
        Me.lblHistoricalAdjustment = New System.Windows.Forms.Label
        Me.lblBalBF = New System.Windows.Forms.Label
        Me.tabBusinessLosses = New FMergeControl.FMerge_TabControl(Me.components)
        Me.tabpSummary = New System.Windows.Forms.TabPage
        Me.dgBusinessLosses = New FMergeControl.FMerge_DataGridView(Me.components)
        Me.tabpNewBusinessLosses = New System.Windows.Forms.TabPage
        Me.grpbBusinessLosses = New System.Windows.Forms.GroupBox
        Me.cmbPeriod = New FMergeControl.FMerge_ComboBox
        Me.lblPeriod = New System.Windows.Forms.Label
        Me.txtBalCF = New FMergeControl.FMerge_NumberBox
        Me.cmbYear = New FMergeControl.FMerge_ComboBox
        Me.lblFinancialYear = New System.Windows.Forms.Label
        Me.tsBusinessLosses.SuspendLayout()
        Me.tabBusinessLosses.SuspendLayout()
        Me.tabpSummary.SuspendLayout()
        CType(Me.dgBusinessLosses, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabpNewBusinessLosses.SuspendLayout()
        Me.grpbBusinessLosses.SuspendLayout()
        Me.SuspendLayout()
        '
        'tsBusinessLosses
        '
        Me.tsBusinessLosses.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NewToolStripButton, Me.SaveToolStripButton, Me.DeleteToolStripButton, Me.toolStripSeparator, Me.toolStripSeparator1, Me.CloseToolStripButton, Me.HelpToolStripButton})
        Me.tsBusinessLosses.Location = New System.Drawing.Point(0, 0)
        Me.tsBusinessLosses.Name = "tsBusinessLosses"
        Me.tsBusinessLosses.Size = New System.Drawing.Size(615, 36)
        Me.tsBusinessLosses.TabIndex = 1
        Me.tsBusinessLosses.Text = "ToolStrip1"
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
        'txtForfeithed
        '
        Me.txtForfeithed.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtForfeithed.DataType = "integer"
        Me.txtForfeithed.DecimalPoint = CType(0, Short)
        Me.txtForfeithed.Location = New System.Drawing.Point(199, 129)
        Me.txtForfeithed.Name = "txtForfeithed"
        Me.txtForfeithed.Size = New System.Drawing.Size(100, 21)
        Me.txtForfeithed.TabIndex = 7
        Me.txtForfeithed.Text = "0"
        Me.txtForfeithed.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtChargeable
        '
        Me.txtChargeable.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtChargeable.DataType = "integer"
        Me.txtChargeable.DecimalPoint = CType(0, Short)
        Me.txtChargeable.Enabled = False
        Me.txtChargeable.Location = New System.Drawing.Point(199, 236)
        Me.txtChargeable.Name = "txtChargeable"
        Me.txtChargeable.Size = New System.Drawing.Size(100, 21)
        Me.txtChargeable.TabIndex = 6
        Me.txtChargeable.Text = "0"
        Me.txtChargeable.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtAggregate
        '
        Me.txtAggregate.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtAggregate.DataType = "integer"
        Me.txtAggregate.DecimalPoint = CType(0, Short)
        Me.txtAggregate.Enabled = False
        Me.txtAggregate.Location = New System.Drawing.Point(199, 210)
        Me.txtAggregate.Name = "txtAggregate"
        Me.txtAggregate.Size = New System.Drawing.Size(100, 21)
        Me.txtAggregate.TabIndex = 5
        Me.txtAggregate.Text = "0"
        Me.txtAggregate.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblTotal
        '
        Me.lblTotal.AutoSize = True
        Me.lblTotal.Location = New System.Drawing.Point(18, 164)
        Me.lblTotal.Name = "lblTotal"
        Me.lblTotal.Size = New System.Drawing.Size(34, 15)
        Me.lblTotal.TabIndex = 23
        Me.lblTotal.Text = "Total"
        '
        'txtTotal
        '
        Me.txtTotal.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtTotal.DataType = "integer"
        Me.txtTotal.DecimalPoint = CType(0, Short)
        Me.txtTotal.Enabled = False
        Me.txtTotal.Location = New System.Drawing.Point(199, 158)
        Me.txtTotal.Name = "txtTotal"
        Me.txtTotal.Size = New System.Drawing.Size(100, 21)
        Me.txtTotal.TabIndex = 4
        Me.txtTotal.Text = "0"
        Me.txtTotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtHistoricalAdjusment
        '
        Me.txtHistoricalAdjusment.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.txtHistoricalAdjusment.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtHistoricalAdjusment.DataType = "integer"
        Me.txtHistoricalAdjusment.DecimalPoint = CType(0, Short)
        Me.txtHistoricalAdjusment.Location = New System.Drawing.Point(199, 77)
        Me.txtHistoricalAdjusment.Name = "txtHistoricalAdjusment"
        Me.txtHistoricalAdjusment.Size = New System.Drawing.Size(100, 21)
        Me.txtHistoricalAdjusment.TabIndex = 3
        Me.txtHistoricalAdjusment.Tag = "Amount"
        Me.txtHistoricalAdjusment.Text = "0"
        Me.txtHistoricalAdjusment.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtBalBF
        '
        Me.txtBalBF.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtBalBF.DataType = "integer"
        Me.txtBalBF.DecimalPoint = CType(0, Short)
        Me.txtBalBF.Enabled = False
        Me.txtBalBF.Location = New System.Drawing.Point(199, 102)
        Me.txtBalBF.Name = "txtBalBF"
        Me.txtBalBF.Size = New System.Drawing.Size(100, 21)
        Me.txtBalBF.TabIndex = 2
        Me.txtBalBF.Text = "0"
        Me.txtBalBF.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblBalCF
        '
        Me.lblBalCF.AutoSize = True
        Me.lblBalCF.Location = New System.Drawing.Point(18, 271)
        Me.lblBalCF.Name = "lblBalCF"
        Me.lblBalCF.Size = New System.Drawing.Size(73, 15)
        Me.lblBalCF.TabIndex = 0
        Me.lblBalCF.Text = "Balance C/F"
        '
        'lblForfeithed
        '
        Me.lblForfeithed.AutoSize = True
        Me.lblForfeithed.Location = New System.Drawing.Point(18, 135)
        Me.lblForfeithed.Name = "lblForfeithed"
        Me.lblForfeithed.Size = New System.Drawing.Size(179, 15)
        Me.lblForfeithed.TabIndex = 18
        Me.lblForfeithed.Text = "Less:Business Losses Forfeited"
        '
        'lblChargeableLosses
        '
        Me.lblChargeableLosses.AutoSize = True
        Me.lblChargeableLosses.Location = New System.Drawing.Point(18, 241)
        Me.lblChargeableLosses.Name = "lblChargeableLosses"
        Me.lblChargeableLosses.Size = New System.Drawing.Size(113, 15)
        Me.lblChargeableLosses.TabIndex = 17
        Me.lblChargeableLosses.Text = "Chargeable Losses"
        '
        'lblAggregate
        '
        Me.lblAggregate.AutoSize = True
        Me.lblAggregate.Location = New System.Drawing.Point(18, 217)
        Me.lblAggregate.Name = "lblAggregate"
        Me.lblAggregate.Size = New System.Drawing.Size(105, 15)
        Me.lblAggregate.TabIndex = 16
        Me.lblAggregate.Text = "Aggregate Losses"
        '
        'lblHistoricalAdjustment
        '
        Me.lblHistoricalAdjustment.AutoSize = True
        Me.lblHistoricalAdjustment.Location = New System.Drawing.Point(18, 80)
        Me.lblHistoricalAdjustment.Name = "lblHistoricalAdjustment"
        Me.lblHistoricalAdjustment.Size = New System.Drawing.Size(122, 15)
        Me.lblHistoricalAdjustment.TabIndex = 15
        Me.lblHistoricalAdjustment.Text = "Historical Adjustment"
        '
        'lblBalBF
        '
        Me.lblBalBF.AutoSize = True
        Me.lblBalBF.Location = New System.Drawing.Point(18, 104)
        Me.lblBalBF.Name = "lblBalBF"
        Me.lblBalBF.Size = New System.Drawing.Size(73, 15)
        Me.lblBalBF.TabIndex = 2
        Me.lblBalBF.Text = "Balance B/F"
        '
        'tabBusinessLosses
        '
        Me.tabBusinessLosses.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tabBusinessLosses.Controls.Add(Me.tabpSummary)
        Me.tabBusinessLosses.Controls.Add(Me.tabpNewBusinessLosses)
        Me.tabBusinessLosses.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.tabBusinessLosses.Location = New System.Drawing.Point(0, 39)
        Me.tabBusinessLosses.Name = "tabBusinessLosses"
        Me.tabBusinessLosses.SelectedIndex = 0
        Me.tabBusinessLosses.Size = New System.Drawing.Size(615, 341)
        Me.tabBusinessLosses.TabIndex = 28
        Me.tabBusinessLosses.TabStop = False
        Me.tabBusinessLosses.ToolBar = Me.tsBusinessLosses
        '
        'tabpSummary
        '
        Me.tabpSummary.Controls.Add(Me.dgBusinessLosses)
        Me.tabpSummary.Location = New System.Drawing.Point(4, 24)
        Me.tabpSummary.Name = "tabpSummary"
        Me.tabpSummary.Padding = New System.Windows.Forms.Padding(3)
        Me.tabpSummary.Size = New System.Drawing.Size(607, 313)
        Me.tabpSummary.TabIndex = 0
        Me.tabpSummary.Text = "Summary"
        Me.tabpSummary.UseVisualStyleBackColor = True
        '
        'dgBusinessLosses
        '
        Me.dgBusinessLosses.AllowUserToAddRows = False
        Me.dgBusinessLosses.AllowUserToDeleteRows = False
        Me.dgBusinessLosses.AllowUserToResizeColumns = False
        Me.dgBusinessLosses.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.White
        Me.dgBusinessLosses.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgBusinessLosses.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgBusinessLosses.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.dgBusinessLosses.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgBusinessLosses.DefaultCellStyle = DataGridViewCellStyle2
        Me.dgBusinessLosses.Location = New System.Drawing.Point(6, 6)
        Me.dgBusinessLosses.Name = "dgBusinessLosses"
        Me.dgBusinessLosses.ReadOnly = True
        Me.dgBusinessLosses.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgBusinessLosses.Size = New System.Drawing.Size(596, 301)
        Me.dgBusinessLosses.TabIndex = 4
        '
        'tabpNewBusinessLosses
        '
        Me.tabpNewBusinessLosses.Controls.Add(Me.grpbBusinessLosses)
        Me.tabpNewBusinessLosses.Location = New System.Drawing.Point(4, 24)
        Me.tabpNewBusinessLosses.Name = "tabpNewBusinessLosses"
        Me.tabpNewBusinessLosses.Padding = New System.Windows.Forms.Padding(3)
        Me.tabpNewBusinessLosses.Size = New System.Drawing.Size(607, 313)
        Me.tabpNewBusinessLosses.TabIndex = 1
        Me.tabpNewBusinessLosses.Text = "Business Loss Data Entry"
        Me.tabpNewBusinessLosses.UseVisualStyleBackColor = True
        '
        'grpbBusinessLosses
        '
        Me.grpbBusinessLosses.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpbBusinessLosses.Controls.Add(Me.cmbPeriod)
        Me.grpbBusinessLosses.Controls.Add(Me.lblPeriod)
        Me.grpbBusinessLosses.Controls.Add(Me.txtBalCF)
        Me.grpbBusinessLosses.Controls.Add(Me.cmbYear)
        Me.grpbBusinessLosses.Controls.Add(Me.lblBalCF)
        Me.grpbBusinessLosses.Controls.Add(Me.lblFinancialYear)
        Me.grpbBusinessLosses.Controls.Add(Me.txtBalBF)
        Me.grpbBusinessLosses.Controls.Add(Me.lblBalBF)
        Me.grpbBusinessLosses.Controls.Add(Me.txtForfeithed)
        Me.grpbBusinessLosses.Controls.Add(Me.lblHistoricalAdjustment)
        Me.grpbBusinessLosses.Controls.Add(Me.txtChargeable)
        Me.grpbBusinessLosses.Controls.Add(Me.lblAggregate)
        Me.grpbBusinessLosses.Controls.Add(Me.txtAggregate)
        Me.grpbBusinessLosses.Controls.Add(Me.lblChargeableLosses)
        Me.grpbBusinessLosses.Controls.Add(Me.lblTotal)
        Me.grpbBusinessLosses.Controls.Add(Me.lblForfeithed)
        Me.grpbBusinessLosses.Controls.Add(Me.txtTotal)
        Me.grpbBusinessLosses.Controls.Add(Me.txtHistoricalAdjusment)
        Me.grpbBusinessLosses.Location = New System.Drawing.Point(13, 15)
        Me.grpbBusinessLosses.Name = "grpbBusinessLosses"
        Me.grpbBusinessLosses.Size = New System.Drawing.Size(588, 293)
        Me.grpbBusinessLosses.TabIndex = 25
        Me.grpbBusinessLosses.TabStop = False
        '
        'cmbPeriod
        '
        Me.cmbPeriod.BackColor = System.Drawing.Color.AliceBlue
        Me.cmbPeriod.FormattingEnabled = True
        Me.cmbPeriod.Location = New System.Drawing.Point(199, 41)
        Me.cmbPeriod.Name = "cmbPeriod"
        Me.cmbPeriod.Size = New System.Drawing.Size(100, 23)
        Me.cmbPeriod.TabIndex = 68
        Me.cmbPeriod.Tag = "FiscalMonth"
        '
        'lblPeriod
        '
        Me.lblPeriod.AutoSize = True
        Me.lblPeriod.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPeriod.Location = New System.Drawing.Point(18, 42)
        Me.lblPeriod.Name = "lblPeriod"
        Me.lblPeriod.Size = New System.Drawing.Size(43, 15)
        Me.lblPeriod.TabIndex = 67
        Me.lblPeriod.Text = "Period"
        '
        'txtBalCF
        '
        Me.txtBalCF.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtBalCF.DataType = "integer"
        Me.txtBalCF.DecimalPoint = CType(0, Short)
        Me.txtBalCF.Enabled = False
        Me.txtBalCF.Location = New System.Drawing.Point(199, 264)
        Me.txtBalCF.Name = "txtBalCF"
        Me.txtBalCF.Size = New System.Drawing.Size(100, 21)
        Me.txtBalCF.TabIndex = 8
        Me.txtBalCF.Text = "0"
        Me.txtBalCF.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'cmbYear
        '
        Me.cmbYear.BackColor = System.Drawing.Color.AliceBlue
        Me.cmbYear.Enabled = False
        Me.cmbYear.FormattingEnabled = True
        Me.cmbYear.Location = New System.Drawing.Point(199, 14)
        Me.cmbYear.Name = "cmbYear"
        Me.cmbYear.Size = New System.Drawing.Size(100, 23)
        Me.cmbYear.TabIndex = 1
        Me.cmbYear.Tag = "FiscalYear"
        '
        'lblFinancialYear
        '
        Me.lblFinancialYear.AutoSize = True
        Me.lblFinancialYear.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFinancialYear.Location = New System.Drawing.Point(18, 20)
        Me.lblFinancialYear.Name = "lblFinancialYear"
        Me.lblFinancialYear.Size = New System.Drawing.Size(85, 15)
        Me.lblFinancialYear.TabIndex = 36
        Me.lblFinancialYear.Text = "Financial Year"
        '
        'Trx_BusinessLosses
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(615, 382)
        Me.Controls.Add(Me.tabBusinessLosses)
        Me.Controls.Add(Me.tsBusinessLosses)
        Me.Name = "Trx_BusinessLosses"
        Me.Text = "Business Losses Schedule J-3"
        Me.tsBusinessLosses.ResumeLayout(False)
        Me.tsBusinessLosses.PerformLayout()
        Me.tabBusinessLosses.ResumeLayout(False)
        Me.tabpSummary.ResumeLayout(False)
        CType(Me.dgBusinessLosses, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabpNewBusinessLosses.ResumeLayout(False)
        Me.grpbBusinessLosses.ResumeLayout(False)
        Me.grpbBusinessLosses.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents tsBusinessLosses As System.Windows.Forms.ToolStrip
    Friend WithEvents NewToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents SaveToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents DeleteToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents toolStripSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents toolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CloseToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents HelpToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents txtForfeithed As FMergeControl.FMerge_NumberBox
    Friend WithEvents txtChargeable As FMergeControl.FMerge_NumberBox
    Friend WithEvents txtAggregate As FMergeControl.FMerge_NumberBox
    Friend WithEvents lblTotal As System.Windows.Forms.Label
    Friend WithEvents txtTotal As FMergeControl.FMerge_NumberBox
    Friend WithEvents txtHistoricalAdjusment As FMergeControl.FMerge_NumberBox
    Friend WithEvents txtBalBF As FMergeControl.FMerge_NumberBox
    Friend WithEvents lblBalCF As System.Windows.Forms.Label
    Friend WithEvents lblForfeithed As System.Windows.Forms.Label
    Friend WithEvents lblChargeableLosses As System.Windows.Forms.Label
    Friend WithEvents lblAggregate As System.Windows.Forms.Label
    Friend WithEvents lblBalBF As System.Windows.Forms.Label
    Friend WithEvents lblHistoricalAdjustment As System.Windows.Forms.Label
    Friend WithEvents tabpSummary As System.Windows.Forms.TabPage
    Friend WithEvents dgBusinessLosses As FMergeControl.FMerge_DataGridView
    Friend WithEvents tabpNewBusinessLosses As System.Windows.Forms.TabPage
    Friend WithEvents tabBusinessLosses As FMergeControl.FMerge_TabControl
    Private WithEvents grpbBusinessLosses As System.Windows.Forms.GroupBox
    Friend WithEvents cmbYear As FMergeControl.FMerge_ComboBox
    Friend WithEvents lblFinancialYear As System.Windows.Forms.Label
    Friend WithEvents txtBalCF As FMergeControl.FMerge_NumberBox
    Friend WithEvents cmbPeriod As FMergeControl.FMerge_ComboBox
    Friend WithEvents lblPeriod As System.Windows.Forms.Label
End Class
