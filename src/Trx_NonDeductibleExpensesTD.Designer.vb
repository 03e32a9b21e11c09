<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Trx_NonDeductibleExpensesTD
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
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Trx_NonDeductibleExpensesTD))
        Me.lblHistoricalAdj = New System.Windows.Forms.Label()
        Me.txtClosing = New FMergeControl.FMerge_NumberBox()
        Me.lblClosing = New System.Windows.Forms.Label()
        Me.dgNonDeductibleExpenses = New FMergeControl.FMerge_DataGridView(Me.components)
        Me.txtHistoricalAdj = New FMergeControl.FMerge_NumberBox()
        Me.tsNonDeductibleExpenses = New System.Windows.Forms.ToolStrip()
        Me.NewToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.SaveToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.DeleteToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.toolStripSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.toolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.CloseToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.HelpToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.tabNonDeductibleExpensesTD = New FMergeControl.FMerge_TabControl(Me.components)
        Me.tabpSummary = New System.Windows.Forms.TabPage()
        Me.tabpNonDeductibleExpenses = New System.Windows.Forms.TabPage()
        Me.gbNonDeductibleExpenses = New System.Windows.Forms.GroupBox()
        Me.cmbItemDesc = New FMergeControl.FMerge_ComboBox()
        Me.txtMovement = New FMergeControl.FMerge_NumberBox()
        Me.lblMovement = New System.Windows.Forms.Label()
        Me.txtBalBF = New FMergeControl.FMerge_NumberBox()
        Me.lblItemDesc = New System.Windows.Forms.Label()
        Me.lblBalanceBF = New System.Windows.Forms.Label()
        Me.cmbYear = New FMergeControl.FMerge_ComboBox()
        Me.lblYear = New System.Windows.Forms.Label()
        Me.lblPeriod = New System.Windows.Forms.Label()
        Me.cmbPeriod = New FMergeControl.FMerge_ComboBox()
        CType(Me.dgNonDeductibleExpenses, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tsNonDeductibleExpenses.SuspendLayout()
        Me.tabNonDeductibleExpensesTD.SuspendLayout()
        Me.tabpSummary.SuspendLayout()
        Me.tabpNonDeductibleExpenses.SuspendLayout()
        Me.gbNonDeductibleExpenses.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblHistoricalAdj
        '
        Me.lblHistoricalAdj.AutoSize = True
        Me.lblHistoricalAdj.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHistoricalAdj.Location = New System.Drawing.Point(45, 95)
        Me.lblHistoricalAdj.Name = "lblHistoricalAdj"
        Me.lblHistoricalAdj.Size = New System.Drawing.Size(122, 15)
        Me.lblHistoricalAdj.TabIndex = 1
        Me.lblHistoricalAdj.Text = "Historical Adjustment"
        '
        'txtClosing
        '
        Me.txtClosing.DataType = "integer"
        Me.txtClosing.DecimalPoint = CType(0, Short)
        Me.txtClosing.Location = New System.Drawing.Point(173, 147)
        Me.txtClosing.Name = "txtClosing"
        Me.txtClosing.Size = New System.Drawing.Size(116, 21)
        Me.txtClosing.TabIndex = 6
        Me.txtClosing.Text = "0"
        Me.txtClosing.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblClosing
        '
        Me.lblClosing.AutoSize = True
        Me.lblClosing.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblClosing.Location = New System.Drawing.Point(45, 147)
        Me.lblClosing.Name = "lblClosing"
        Me.lblClosing.Size = New System.Drawing.Size(96, 15)
        Me.lblClosing.TabIndex = 7
        Me.lblClosing.Text = "Closing Balance"
        '
        'dgNonDeductibleExpenses
        '
        Me.dgNonDeductibleExpenses.AllowUserToAddRows = False
        Me.dgNonDeductibleExpenses.AllowUserToDeleteRows = False
        Me.dgNonDeductibleExpenses.AllowUserToResizeColumns = False
        Me.dgNonDeductibleExpenses.AllowUserToResizeRows = False
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.White
        Me.dgNonDeductibleExpenses.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle3
        Me.dgNonDeductibleExpenses.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgNonDeductibleExpenses.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.dgNonDeductibleExpenses.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgNonDeductibleExpenses.DefaultCellStyle = DataGridViewCellStyle4
        Me.dgNonDeductibleExpenses.Location = New System.Drawing.Point(3, 3)
        Me.dgNonDeductibleExpenses.Name = "dgNonDeductibleExpenses"
        Me.dgNonDeductibleExpenses.ReadOnly = True
        Me.dgNonDeductibleExpenses.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgNonDeductibleExpenses.Size = New System.Drawing.Size(560, 242)
        Me.dgNonDeductibleExpenses.TabIndex = 4
        '
        'txtHistoricalAdj
        '
        Me.txtHistoricalAdj.DataType = "integer"
        Me.txtHistoricalAdj.DecimalPoint = CType(0, Short)
        Me.txtHistoricalAdj.Location = New System.Drawing.Point(173, 93)
        Me.txtHistoricalAdj.Name = "txtHistoricalAdj"
        Me.txtHistoricalAdj.Size = New System.Drawing.Size(116, 21)
        Me.txtHistoricalAdj.TabIndex = 5
        Me.txtHistoricalAdj.Text = "0"
        Me.txtHistoricalAdj.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tsNonDeductibleExpenses
        '
        Me.tsNonDeductibleExpenses.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NewToolStripButton, Me.SaveToolStripButton, Me.DeleteToolStripButton, Me.toolStripSeparator, Me.toolStripSeparator1, Me.CloseToolStripButton, Me.HelpToolStripButton})
        Me.tsNonDeductibleExpenses.Location = New System.Drawing.Point(0, 0)
        Me.tsNonDeductibleExpenses.Name = "tsNonDeductibleExpenses"
        Me.tsNonDeductibleExpenses.Size = New System.Drawing.Size(574, 36)
        Me.tsNonDeductibleExpenses.TabIndex = 13
        Me.tsNonDeductibleExpenses.Text = "ToolStrip1"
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
        'tabNonDeductibleExpensesTD
        '
        Me.tabNonDeductibleExpensesTD.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tabNonDeductibleExpensesTD.Controls.Add(Me.tabpSummary)
        Me.tabNonDeductibleExpensesTD.Controls.Add(Me.tabpNonDeductibleExpenses)
        Me.tabNonDeductibleExpensesTD.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.tabNonDeductibleExpensesTD.Location = New System.Drawing.Point(0, 38)
        Me.tabNonDeductibleExpensesTD.Name = "tabNonDeductibleExpensesTD"
        Me.tabNonDeductibleExpensesTD.SelectedIndex = 0
        Me.tabNonDeductibleExpensesTD.Size = New System.Drawing.Size(574, 276)
        Me.tabNonDeductibleExpensesTD.TabIndex = 20
        Me.tabNonDeductibleExpensesTD.TabStop = False
        Me.tabNonDeductibleExpensesTD.ToolBar = Me.tsNonDeductibleExpenses
        '
        'tabpSummary
        '
        Me.tabpSummary.Controls.Add(Me.dgNonDeductibleExpenses)
        Me.tabpSummary.Location = New System.Drawing.Point(4, 24)
        Me.tabpSummary.Name = "tabpSummary"
        Me.tabpSummary.Padding = New System.Windows.Forms.Padding(3)
        Me.tabpSummary.Size = New System.Drawing.Size(566, 248)
        Me.tabpSummary.TabIndex = 0
        Me.tabpSummary.Text = "Summary"
        Me.tabpSummary.UseVisualStyleBackColor = True
        '
        'tabpNonDeductibleExpenses
        '
        Me.tabpNonDeductibleExpenses.Controls.Add(Me.gbNonDeductibleExpenses)
        Me.tabpNonDeductibleExpenses.Location = New System.Drawing.Point(4, 24)
        Me.tabpNonDeductibleExpenses.Name = "tabpNonDeductibleExpenses"
        Me.tabpNonDeductibleExpenses.Padding = New System.Windows.Forms.Padding(3)
        Me.tabpNonDeductibleExpenses.Size = New System.Drawing.Size(566, 248)
        Me.tabpNonDeductibleExpenses.TabIndex = 1
        Me.tabpNonDeductibleExpenses.Text = "Non-Deductible Expenses Data Entry"
        Me.tabpNonDeductibleExpenses.UseVisualStyleBackColor = True
        '
        'gbNonDeductibleExpenses
        '
        Me.gbNonDeductibleExpenses.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbNonDeductibleExpenses.Controls.Add(Me.cmbItemDesc)
        Me.gbNonDeductibleExpenses.Controls.Add(Me.txtMovement)
        Me.gbNonDeductibleExpenses.Controls.Add(Me.lblHistoricalAdj)
        Me.gbNonDeductibleExpenses.Controls.Add(Me.lblMovement)
        Me.gbNonDeductibleExpenses.Controls.Add(Me.txtHistoricalAdj)
        Me.gbNonDeductibleExpenses.Controls.Add(Me.txtBalBF)
        Me.gbNonDeductibleExpenses.Controls.Add(Me.lblItemDesc)
        Me.gbNonDeductibleExpenses.Controls.Add(Me.lblBalanceBF)
        Me.gbNonDeductibleExpenses.Controls.Add(Me.lblClosing)
        Me.gbNonDeductibleExpenses.Controls.Add(Me.cmbYear)
        Me.gbNonDeductibleExpenses.Controls.Add(Me.txtClosing)
        Me.gbNonDeductibleExpenses.Controls.Add(Me.lblYear)
        Me.gbNonDeductibleExpenses.Controls.Add(Me.lblPeriod)
        Me.gbNonDeductibleExpenses.Controls.Add(Me.cmbPeriod)
        Me.gbNonDeductibleExpenses.Location = New System.Drawing.Point(15, 20)
        Me.gbNonDeductibleExpenses.Name = "gbNonDeductibleExpenses"
        Me.gbNonDeductibleExpenses.Size = New System.Drawing.Size(531, 215)
        Me.gbNonDeductibleExpenses.TabIndex = 21
        Me.gbNonDeductibleExpenses.TabStop = False
        '
        'cmbItemDesc
        '
        Me.cmbItemDesc.BackColor = System.Drawing.Color.AliceBlue
        Me.cmbItemDesc.FormattingEnabled = True
        Me.cmbItemDesc.Location = New System.Drawing.Point(173, 53)
        Me.cmbItemDesc.Name = "cmbItemDesc"
        Me.cmbItemDesc.Size = New System.Drawing.Size(301, 23)
        Me.cmbItemDesc.TabIndex = 3
        Me.cmbItemDesc.Tag = "Description"
        '
        'txtMovement
        '
        Me.txtMovement.DataType = "integer"
        Me.txtMovement.DecimalPoint = CType(0, Short)
        Me.txtMovement.Enabled = False
        Me.txtMovement.Location = New System.Drawing.Point(173, 176)
        Me.txtMovement.Name = "txtMovement"
        Me.txtMovement.Size = New System.Drawing.Size(116, 21)
        Me.txtMovement.TabIndex = 7
        Me.txtMovement.Text = "0"
        Me.txtMovement.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblMovement
        '
        Me.lblMovement.AutoSize = True
        Me.lblMovement.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMovement.Location = New System.Drawing.Point(45, 175)
        Me.lblMovement.Name = "lblMovement"
        Me.lblMovement.Size = New System.Drawing.Size(65, 15)
        Me.lblMovement.TabIndex = 19
        Me.lblMovement.Text = "Movement"
        '
        'txtBalBF
        '
        Me.txtBalBF.DataType = "integer"
        Me.txtBalBF.DecimalPoint = CType(0, Short)
        Me.txtBalBF.Enabled = False
        Me.txtBalBF.Location = New System.Drawing.Point(173, 121)
        Me.txtBalBF.Name = "txtBalBF"
        Me.txtBalBF.Size = New System.Drawing.Size(116, 21)
        Me.txtBalBF.TabIndex = 4
        Me.txtBalBF.Text = "0"
        Me.txtBalBF.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblItemDesc
        '
        Me.lblItemDesc.AutoSize = True
        Me.lblItemDesc.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblItemDesc.Location = New System.Drawing.Point(41, 53)
        Me.lblItemDesc.Name = "lblItemDesc"
        Me.lblItemDesc.Size = New System.Drawing.Size(96, 15)
        Me.lblItemDesc.TabIndex = 0
        Me.lblItemDesc.Text = "Item Description"
        '
        'lblBalanceBF
        '
        Me.lblBalanceBF.AutoSize = True
        Me.lblBalanceBF.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBalanceBF.Location = New System.Drawing.Point(45, 122)
        Me.lblBalanceBF.Name = "lblBalanceBF"
        Me.lblBalanceBF.Size = New System.Drawing.Size(73, 15)
        Me.lblBalanceBF.TabIndex = 17
        Me.lblBalanceBF.Text = "Balance B/F"
        '
        'cmbYear
        '
        Me.cmbYear.BackColor = System.Drawing.Color.AliceBlue
        Me.cmbYear.Enabled = False
        Me.cmbYear.FormattingEnabled = True
        Me.cmbYear.Location = New System.Drawing.Point(173, 20)
        Me.cmbYear.Name = "cmbYear"
        Me.cmbYear.Size = New System.Drawing.Size(121, 23)
        Me.cmbYear.TabIndex = 1
        Me.cmbYear.Tag = "FiscalYear"
        '
        'lblYear
        '
        Me.lblYear.AutoSize = True
        Me.lblYear.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblYear.Location = New System.Drawing.Point(41, 23)
        Me.lblYear.Name = "lblYear"
        Me.lblYear.Size = New System.Drawing.Size(85, 15)
        Me.lblYear.TabIndex = 13
        Me.lblYear.Text = "Financial Year"
        '
        'lblPeriod
        '
        Me.lblPeriod.AutoSize = True
        Me.lblPeriod.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPeriod.Location = New System.Drawing.Point(304, 21)
        Me.lblPeriod.Name = "lblPeriod"
        Me.lblPeriod.Size = New System.Drawing.Size(43, 15)
        Me.lblPeriod.TabIndex = 14
        Me.lblPeriod.Text = "Period"
        '
        'cmbPeriod
        '
        Me.cmbPeriod.BackColor = System.Drawing.Color.AliceBlue
        Me.cmbPeriod.FormattingEnabled = True
        Me.cmbPeriod.Location = New System.Drawing.Point(353, 20)
        Me.cmbPeriod.Name = "cmbPeriod"
        Me.cmbPeriod.Size = New System.Drawing.Size(121, 23)
        Me.cmbPeriod.TabIndex = 2
        Me.cmbPeriod.Tag = "FiscalMonth"
        '
        'Trx_NonDeductibleExpensesTD
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(574, 314)
        Me.Controls.Add(Me.tabNonDeductibleExpensesTD)
        Me.Controls.Add(Me.tsNonDeductibleExpenses)
        Me.Name = "Trx_NonDeductibleExpensesTD"
        Me.Text = "Non-Deductible Expenses (Temporary Difference) Schedule B-2"
        CType(Me.dgNonDeductibleExpenses, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tsNonDeductibleExpenses.ResumeLayout(False)
        Me.tsNonDeductibleExpenses.PerformLayout()
        Me.tabNonDeductibleExpensesTD.ResumeLayout(False)
        Me.tabpSummary.ResumeLayout(False)
        Me.tabpNonDeductibleExpenses.ResumeLayout(False)
        Me.gbNonDeductibleExpenses.ResumeLayout(False)
        Me.gbNonDeductibleExpenses.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtClosing As FMergeControl.FMerge_NumberBox
    Friend WithEvents lblClosing As System.Windows.Forms.Label
    Friend WithEvents dgNonDeductibleExpenses As FMergeControl.FMerge_DataGridView
    Friend WithEvents txtHistoricalAdj As FMergeControl.FMerge_NumberBox
    Friend WithEvents tsNonDeductibleExpenses As System.Windows.Forms.ToolStrip
    Friend WithEvents NewToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents SaveToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents DeleteToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents toolStripSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents toolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CloseToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents HelpToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents tabpSummary As System.Windows.Forms.TabPage
    Friend WithEvents tabpNonDeductibleExpenses As System.Windows.Forms.TabPage
    Friend WithEvents cmbYear As FMergeControl.FMerge_ComboBox
    Friend WithEvents lblYear As System.Windows.Forms.Label
    Friend WithEvents cmbPeriod As FMergeControl.FMerge_ComboBox
    Friend WithEvents lblPeriod As System.Windows.Forms.Label
    Friend WithEvents lblItemDesc As System.Windows.Forms.Label
    Friend WithEvents txtMovement As FMergeControl.FMerge_NumberBox
    Friend WithEvents lblMovement As System.Windows.Forms.Label
    Friend WithEvents txtBalBF As FMergeControl.FMerge_NumberBox
    Friend WithEvents lblBalanceBF As System.Windows.Forms.Label
    Friend WithEvents gbNonDeductibleExpenses As System.Windows.Forms.GroupBox
    Friend WithEvents tabNonDeductibleExpensesTD As FMergeControl.FMerge_TabControl
    Friend WithEvents cmbItemDesc As FMergeControl.FMerge_ComboBox
    Friend WithEvents lblHistoricalAdj As System.Windows.Forms.Label
End Class
