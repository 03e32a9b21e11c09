<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Trx_ExpendituresUnrealisedGain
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Trx_ExpendituresUnrealisedGain))
        Me.txtClosingBalance = New FMergeControl.FMerge_NumberBox
        Me.lblClosingBalance = New System.Windows.Forms.Label
        Me.dgExpendUnRealised = New FMergeControl.FMerge_DataGridView(Me.components)
        Me.txtHistoricalAdj = New FMergeControl.FMerge_NumberBox
        Me.lblHistoricalAdj = New System.Windows.Forms.Label
        Me.tsDeferredEx = New System.Windows.Forms.ToolStrip
        Me.NewToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.SaveToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.DeleteToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.toolStripSeparator = New System.Windows.Forms.ToolStripSeparator
        Me.toolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.CloseToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.HelpToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.tabExpendUnrealised = New FMergeControl.FMerge_TabControl(Me.components)
        Me.tabpSummary = New System.Windows.Forms.TabPage
        Me.tabpNewExpendUnrealised = New System.Windows.Forms.TabPage
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.cmbItemDesc = New FMergeControl.FMerge_ComboBox
        Me.lblFinancialYear = New System.Windows.Forms.Label
        Me.txtBalBf = New FMergeControl.FMerge_NumberBox
        Me.lblPeriod = New System.Windows.Forms.Label
        Me.lblBalBf = New System.Windows.Forms.Label
        Me.lblItemDesc = New System.Windows.Forms.Label
        Me.cmbFinancialYear = New System.Windows.Forms.ComboBox
        Me.txtMovement = New FMergeControl.FMerge_NumberBox
        Me.cmbPeriod = New System.Windows.Forms.ComboBox
        Me.lblMovement = New System.Windows.Forms.Label
        CType(Me.dgExpendUnRealised, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tsDeferredEx.SuspendLayout()
        Me.tabExpendUnrealised.SuspendLayout()
        Me.tabpSummary.SuspendLayout()
        Me.tabpNewExpendUnrealised.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'txtClosingBalance
        '
        Me.txtClosingBalance.DataType = "integer"
        Me.txtClosingBalance.DecimalPoint = CType(0, Short)
        Me.txtClosingBalance.Location = New System.Drawing.Point(184, 136)
        Me.txtClosingBalance.Name = "txtClosingBalance"
        Me.txtClosingBalance.Size = New System.Drawing.Size(100, 21)
        Me.txtClosingBalance.TabIndex = 6
        Me.txtClosingBalance.Text = "0"
        Me.txtClosingBalance.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblClosingBalance
        '
        Me.lblClosingBalance.AutoSize = True
        Me.lblClosingBalance.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblClosingBalance.Location = New System.Drawing.Point(4, 136)
        Me.lblClosingBalance.Name = "lblClosingBalance"
        Me.lblClosingBalance.Size = New System.Drawing.Size(96, 15)
        Me.lblClosingBalance.TabIndex = 7
        Me.lblClosingBalance.Text = "Closing Balance"
        '
        'dgExpendUnRealised
        '
        Me.dgExpendUnRealised.AllowUserToAddRows = False
        Me.dgExpendUnRealised.AllowUserToDeleteRows = False
        Me.dgExpendUnRealised.AllowUserToResizeColumns = False
        Me.dgExpendUnRealised.AllowUserToResizeRows = False
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.White
        Me.dgExpendUnRealised.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle3
        Me.dgExpendUnRealised.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.dgExpendUnRealised.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.dgExpendUnRealised.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgExpendUnRealised.DefaultCellStyle = DataGridViewCellStyle4
        Me.dgExpendUnRealised.Location = New System.Drawing.Point(3, 3)
        Me.dgExpendUnRealised.Name = "dgExpendUnRealised"
        Me.dgExpendUnRealised.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgExpendUnRealised.Size = New System.Drawing.Size(550, 227)
        Me.dgExpendUnRealised.TabIndex = 4
        '
        'txtHistoricalAdj
        '
        Me.txtHistoricalAdj.DataType = "integer"
        Me.txtHistoricalAdj.DecimalPoint = CType(0, Short)
        Me.txtHistoricalAdj.Location = New System.Drawing.Point(184, 86)
        Me.txtHistoricalAdj.Name = "txtHistoricalAdj"
        Me.txtHistoricalAdj.Size = New System.Drawing.Size(100, 21)
        Me.txtHistoricalAdj.TabIndex = 5
        Me.txtHistoricalAdj.Text = "0"
        Me.txtHistoricalAdj.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblHistoricalAdj
        '
        Me.lblHistoricalAdj.AutoSize = True
        Me.lblHistoricalAdj.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHistoricalAdj.Location = New System.Drawing.Point(4, 86)
        Me.lblHistoricalAdj.Name = "lblHistoricalAdj"
        Me.lblHistoricalAdj.Size = New System.Drawing.Size(122, 15)
        Me.lblHistoricalAdj.TabIndex = 1
        Me.lblHistoricalAdj.Text = "Historical Adjustment"
        '
        'tsDeferredEx
        '
        Me.tsDeferredEx.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NewToolStripButton, Me.SaveToolStripButton, Me.DeleteToolStripButton, Me.toolStripSeparator, Me.toolStripSeparator1, Me.CloseToolStripButton, Me.HelpToolStripButton})
        Me.tsDeferredEx.Location = New System.Drawing.Point(0, 0)
        Me.tsDeferredEx.Name = "tsDeferredEx"
        Me.tsDeferredEx.Size = New System.Drawing.Size(564, 36)
        Me.tsDeferredEx.TabIndex = 12
        Me.tsDeferredEx.Text = "ToolStrip1"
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
        'tabExpendUnrealised
        '
        Me.tabExpendUnrealised.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.tabExpendUnrealised.Controls.Add(Me.tabpSummary)
        Me.tabExpendUnrealised.Controls.Add(Me.tabpNewExpendUnrealised)
        Me.tabExpendUnrealised.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.tabExpendUnrealised.Location = New System.Drawing.Point(0, 38)
        Me.tabExpendUnrealised.Name = "tabExpendUnrealised"
        Me.tabExpendUnrealised.SelectedIndex = 0
        Me.tabExpendUnrealised.Size = New System.Drawing.Size(564, 261)
        Me.tabExpendUnrealised.TabIndex = 16
        Me.tabExpendUnrealised.TabStop = False
        Me.tabExpendUnrealised.ToolBar = Me.tsDeferredEx
        '
        'tabpSummary
        '
        Me.tabpSummary.Controls.Add(Me.dgExpendUnRealised)
        Me.tabpSummary.Location = New System.Drawing.Point(4, 24)
        Me.tabpSummary.Name = "tabpSummary"
        Me.tabpSummary.Padding = New System.Windows.Forms.Padding(3)
        Me.tabpSummary.Size = New System.Drawing.Size(556, 233)
        Me.tabpSummary.TabIndex = 0
        Me.tabpSummary.Text = "Summary"
        Me.tabpSummary.UseVisualStyleBackColor = True
        '
        'tabpNewExpendUnrealised
        '
        Me.tabpNewExpendUnrealised.Controls.Add(Me.GroupBox1)
        Me.tabpNewExpendUnrealised.Location = New System.Drawing.Point(4, 24)
        Me.tabpNewExpendUnrealised.Name = "tabpNewExpendUnrealised"
        Me.tabpNewExpendUnrealised.Padding = New System.Windows.Forms.Padding(3)
        Me.tabpNewExpendUnrealised.Size = New System.Drawing.Size(556, 233)
        Me.tabpNewExpendUnrealised.TabIndex = 1
        Me.tabpNewExpendUnrealised.Text = "Deferred Expenditure/Unrealized Gains Data Entry"
        Me.tabpNewExpendUnrealised.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.cmbItemDesc)
        Me.GroupBox1.Controls.Add(Me.lblFinancialYear)
        Me.GroupBox1.Controls.Add(Me.txtBalBf)
        Me.GroupBox1.Controls.Add(Me.lblPeriod)
        Me.GroupBox1.Controls.Add(Me.lblBalBf)
        Me.GroupBox1.Controls.Add(Me.lblItemDesc)
        Me.GroupBox1.Controls.Add(Me.txtClosingBalance)
        Me.GroupBox1.Controls.Add(Me.cmbFinancialYear)
        Me.GroupBox1.Controls.Add(Me.txtMovement)
        Me.GroupBox1.Controls.Add(Me.cmbPeriod)
        Me.GroupBox1.Controls.Add(Me.lblClosingBalance)
        Me.GroupBox1.Controls.Add(Me.lblHistoricalAdj)
        Me.GroupBox1.Controls.Add(Me.lblMovement)
        Me.GroupBox1.Controls.Add(Me.txtHistoricalAdj)
        Me.GroupBox1.Location = New System.Drawing.Point(15, 16)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(529, 200)
        Me.GroupBox1.TabIndex = 30
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.UseCompatibleTextRendering = True
        '
        'cmbItemDesc
        '
        Me.cmbItemDesc.BackColor = System.Drawing.Color.AliceBlue
        Me.cmbItemDesc.FormattingEnabled = True
        Me.cmbItemDesc.Location = New System.Drawing.Point(184, 59)
        Me.cmbItemDesc.Name = "cmbItemDesc"
        Me.cmbItemDesc.Size = New System.Drawing.Size(330, 23)
        Me.cmbItemDesc.TabIndex = 3
        Me.cmbItemDesc.Tag = "Description"
        '
        'lblFinancialYear
        '
        Me.lblFinancialYear.AutoSize = True
        Me.lblFinancialYear.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFinancialYear.Location = New System.Drawing.Point(3, 32)
        Me.lblFinancialYear.Name = "lblFinancialYear"
        Me.lblFinancialYear.Size = New System.Drawing.Size(85, 15)
        Me.lblFinancialYear.TabIndex = 8
        Me.lblFinancialYear.Text = "Financial Year"
        '
        'txtBalBf
        '
        Me.txtBalBf.DataType = "integer"
        Me.txtBalBf.DecimalPoint = CType(0, Short)
        Me.txtBalBf.Enabled = False
        Me.txtBalBf.Location = New System.Drawing.Point(184, 111)
        Me.txtBalBf.Name = "txtBalBf"
        Me.txtBalBf.Size = New System.Drawing.Size(100, 21)
        Me.txtBalBf.TabIndex = 4
        Me.txtBalBf.Text = "0"
        Me.txtBalBf.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblPeriod
        '
        Me.lblPeriod.AutoSize = True
        Me.lblPeriod.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPeriod.Location = New System.Drawing.Point(326, 29)
        Me.lblPeriod.Name = "lblPeriod"
        Me.lblPeriod.Size = New System.Drawing.Size(43, 15)
        Me.lblPeriod.TabIndex = 9
        Me.lblPeriod.Text = "Period"
        '
        'lblBalBf
        '
        Me.lblBalBf.AutoSize = True
        Me.lblBalBf.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lblBalBf.Location = New System.Drawing.Point(6, 111)
        Me.lblBalBf.Name = "lblBalBf"
        Me.lblBalBf.Size = New System.Drawing.Size(73, 15)
        Me.lblBalBf.TabIndex = 27
        Me.lblBalBf.Text = "Balance B/F"
        '
        'lblItemDesc
        '
        Me.lblItemDesc.AutoSize = True
        Me.lblItemDesc.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblItemDesc.Location = New System.Drawing.Point(3, 60)
        Me.lblItemDesc.Name = "lblItemDesc"
        Me.lblItemDesc.Size = New System.Drawing.Size(96, 15)
        Me.lblItemDesc.TabIndex = 2
        Me.lblItemDesc.Text = "Item Description"
        '
        'cmbFinancialYear
        '
        Me.cmbFinancialYear.Enabled = False
        Me.cmbFinancialYear.FormattingEnabled = True
        Me.cmbFinancialYear.Location = New System.Drawing.Point(184, 31)
        Me.cmbFinancialYear.Name = "cmbFinancialYear"
        Me.cmbFinancialYear.Size = New System.Drawing.Size(121, 23)
        Me.cmbFinancialYear.TabIndex = 1
        Me.cmbFinancialYear.Tag = "FiscalYear"
        '
        'txtMovement
        '
        Me.txtMovement.DataType = "integer"
        Me.txtMovement.DecimalPoint = CType(0, Short)
        Me.txtMovement.Enabled = False
        Me.txtMovement.Location = New System.Drawing.Point(184, 162)
        Me.txtMovement.Name = "txtMovement"
        Me.txtMovement.Size = New System.Drawing.Size(100, 21)
        Me.txtMovement.TabIndex = 7
        Me.txtMovement.Text = "0"
        Me.txtMovement.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'cmbPeriod
        '
        Me.cmbPeriod.FormattingEnabled = True
        Me.cmbPeriod.Location = New System.Drawing.Point(393, 29)
        Me.cmbPeriod.Name = "cmbPeriod"
        Me.cmbPeriod.Size = New System.Drawing.Size(121, 23)
        Me.cmbPeriod.TabIndex = 2
        Me.cmbPeriod.Tag = "FiscalMonth"
        '
        'lblMovement
        '
        Me.lblMovement.AutoSize = True
        Me.lblMovement.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lblMovement.Location = New System.Drawing.Point(4, 163)
        Me.lblMovement.Name = "lblMovement"
        Me.lblMovement.Size = New System.Drawing.Size(65, 15)
        Me.lblMovement.TabIndex = 21
        Me.lblMovement.Text = "Movement"
        '
        'Trx_ExpendituresUnrealisedGain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(564, 299)
        Me.Controls.Add(Me.tabExpendUnrealised)
        Me.Controls.Add(Me.tsDeferredEx)
        Me.Name = "Trx_ExpendituresUnrealisedGain"
        Me.Text = "Deferred Expenditures/Unrealised Gains (Schedule D)"
        CType(Me.dgExpendUnRealised, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tsDeferredEx.ResumeLayout(False)
        Me.tsDeferredEx.PerformLayout()
        Me.tabExpendUnrealised.ResumeLayout(False)
        Me.tabpSummary.ResumeLayout(False)
        Me.tabpNewExpendUnrealised.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtClosingBalance As FMergeControl.FMerge_NumberBox
    Friend WithEvents lblClosingBalance As System.Windows.Forms.Label
    Friend WithEvents dgExpendUnRealised As FMergeControl.FMerge_DataGridView
    Friend WithEvents txtHistoricalAdj As FMergeControl.FMerge_NumberBox
    Friend WithEvents NewToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents SaveToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents DeleteToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents toolStripSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents toolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CloseToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents HelpToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents tabpSummary As System.Windows.Forms.TabPage
    Friend WithEvents tabpNewExpendUnrealised As System.Windows.Forms.TabPage
    Friend WithEvents txtBalBf As FMergeControl.FMerge_NumberBox
    Friend WithEvents lblBalBf As System.Windows.Forms.Label
    Friend WithEvents txtMovement As FMergeControl.FMerge_NumberBox
    Friend WithEvents lblMovement As System.Windows.Forms.Label
    Friend WithEvents cmbPeriod As System.Windows.Forms.ComboBox
    Friend WithEvents cmbFinancialYear As System.Windows.Forms.ComboBox
    Friend WithEvents lblItemDesc As System.Windows.Forms.Label
    Friend WithEvents lblPeriod As System.Windows.Forms.Label
    Friend WithEvents lblFinancialYear As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents tabExpendUnrealised As FMergeControl.FMerge_TabControl
    Friend WithEvents tsDeferredEx As System.Windows.Forms.ToolStrip
    Friend WithEvents cmbItemDesc As FMergeControl.FMerge_ComboBox
    Friend WithEvents lblHistoricalAdj As System.Windows.Forms.Label
End Class
