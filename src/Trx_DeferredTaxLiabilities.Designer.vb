<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Trx_DeferredTaxLiabilities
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Trx_DeferredTaxLiabilities))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.tsDeferredTax = New System.Windows.Forms.ToolStrip()
        Me.NewToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.SaveToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.DeleteToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.toolStripSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.toolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.CloseToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.HelpToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.tabDeferedTaxLiabilities = New FMergeControl.FMerge_TabControl(Me.components)
        Me.tabpSummary = New System.Windows.Forms.TabPage()
        Me.dgDeferredTaxLiabilities = New FMergeControl.FMerge_DataGridView(Me.components)
        Me.tabpDeferredTaxLiabilities = New System.Windows.Forms.TabPage()
        Me.grpbDeferredTax = New System.Windows.Forms.GroupBox()
        Me.txtAnalysisB = New FMergeControl.FMerge_NumberBox()
        Me.lblAnalysisB = New System.Windows.Forms.Label()
        Me.txtTransferIncome = New FMergeControl.FMerge_NumberBox()
        Me.lblTransferIncome = New System.Windows.Forms.Label()
        Me.txtChangeInRate = New FMergeControl.FMerge_NumberBox()
        Me.lblChageInRate = New System.Windows.Forms.Label()
        Me.txtAnalysisA = New FMergeControl.FMerge_NumberBox()
        Me.lblAnalysisA = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmbPeriod = New FMergeControl.FMerge_ComboBox()
        Me.lblPeriod = New System.Windows.Forms.Label()
        Me.txtTotal = New FMergeControl.FMerge_NumberBox()
        Me.cmbYear = New FMergeControl.FMerge_ComboBox()
        Me.lblFinancialYear = New System.Windows.Forms.Label()
        Me.txtBalCF = New FMergeControl.FMerge_NumberBox()
        Me.txtTransfer = New FMergeControl.FMerge_NumberBox()
        Me.txtChargedCredited = New FMergeControl.FMerge_NumberBox()
        Me.txtUnderOver = New FMergeControl.FMerge_NumberBox()
        Me.lblBalCF = New System.Windows.Forms.Label()
        Me.lblTransfer = New System.Windows.Forms.Label()
        Me.lblChargedCredited = New System.Windows.Forms.Label()
        Me.lblUnderOver = New System.Windows.Forms.Label()
        Me.txtBalBF = New FMergeControl.FMerge_NumberBox()
        Me.lblBalBF = New System.Windows.Forms.Label()
        Me.txtCurrentTotal = New FMergeControl.FMerge_NumberBox()
        Me.lblHistoricalAdj = New System.Windows.Forms.Label()
        Me.lblCurrentTotal = New System.Windows.Forms.Label()
        Me.lblTotal = New System.Windows.Forms.Label()
        Me.lblCurrentProvision = New System.Windows.Forms.Label()
        Me.lblSectionA = New System.Windows.Forms.Label()
        Me.lblSectionB = New System.Windows.Forms.Label()
        Me.txtSectionB = New FMergeControl.FMerge_NumberBox()
        Me.txtHistoricalAdj = New FMergeControl.FMerge_NumberBox()
        Me.txtSectionA = New FMergeControl.FMerge_NumberBox()
        Me.txtCurrentYear = New FMergeControl.FMerge_NumberBox()
        Me.tsDeferredTax.SuspendLayout()
        Me.tabDeferedTaxLiabilities.SuspendLayout()
        Me.tabpSummary.SuspendLayout()
        CType(Me.dgDeferredTaxLiabilities, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabpDeferredTaxLiabilities.SuspendLayout()
        Me.grpbDeferredTax.SuspendLayout()
        Me.SuspendLayout()
        '
        'tsDeferredTax
        '
        Me.tsDeferredTax.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NewToolStripButton, Me.SaveToolStripButton, Me.DeleteToolStripButton, Me.toolStripSeparator, Me.toolStripSeparator1, Me.CloseToolStripButton, Me.HelpToolStripButton})
        Me.tsDeferredTax.Location = New System.Drawing.Point(0, 0)
        Me.tsDeferredTax.Name = "tsDeferredTax"
        Me.tsDeferredTax.Size = New System.Drawing.Size(635, 36)
        Me.tsDeferredTax.TabIndex = 52
        Me.tsDeferredTax.Text = "tsTaxLiabilities"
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
        'tabDeferedTaxLiabilities
        '
        Me.tabDeferedTaxLiabilities.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tabDeferedTaxLiabilities.Controls.Add(Me.tabpSummary)
        Me.tabDeferedTaxLiabilities.Controls.Add(Me.tabpDeferredTaxLiabilities)
        Me.tabDeferedTaxLiabilities.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.tabDeferedTaxLiabilities.Location = New System.Drawing.Point(3, 39)
        Me.tabDeferedTaxLiabilities.Name = "tabDeferedTaxLiabilities"
        Me.tabDeferedTaxLiabilities.SelectedIndex = 0
        Me.tabDeferedTaxLiabilities.Size = New System.Drawing.Size(632, 549)
        Me.tabDeferedTaxLiabilities.TabIndex = 59
        Me.tabDeferedTaxLiabilities.TabStop = False
        Me.tabDeferedTaxLiabilities.ToolBar = Me.tsDeferredTax
        '
        'tabpSummary
        '
        Me.tabpSummary.Controls.Add(Me.dgDeferredTaxLiabilities)
        Me.tabpSummary.Location = New System.Drawing.Point(4, 24)
        Me.tabpSummary.Name = "tabpSummary"
        Me.tabpSummary.Padding = New System.Windows.Forms.Padding(3)
        Me.tabpSummary.Size = New System.Drawing.Size(624, 521)
        Me.tabpSummary.TabIndex = 0
        Me.tabpSummary.Text = "Summary"
        Me.tabpSummary.UseVisualStyleBackColor = True
        '
        'dgDeferredTaxLiabilities
        '
        Me.dgDeferredTaxLiabilities.AllowUserToAddRows = False
        Me.dgDeferredTaxLiabilities.AllowUserToDeleteRows = False
        Me.dgDeferredTaxLiabilities.AllowUserToResizeColumns = False
        Me.dgDeferredTaxLiabilities.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.White
        Me.dgDeferredTaxLiabilities.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgDeferredTaxLiabilities.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgDeferredTaxLiabilities.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.dgDeferredTaxLiabilities.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgDeferredTaxLiabilities.DefaultCellStyle = DataGridViewCellStyle2
        Me.dgDeferredTaxLiabilities.Location = New System.Drawing.Point(6, 6)
        Me.dgDeferredTaxLiabilities.Name = "dgDeferredTaxLiabilities"
        Me.dgDeferredTaxLiabilities.ReadOnly = True
        Me.dgDeferredTaxLiabilities.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgDeferredTaxLiabilities.Size = New System.Drawing.Size(615, 509)
        Me.dgDeferredTaxLiabilities.TabIndex = 4
        '
        'tabpDeferredTaxLiabilities
        '
        Me.tabpDeferredTaxLiabilities.Controls.Add(Me.grpbDeferredTax)
        Me.tabpDeferredTaxLiabilities.Location = New System.Drawing.Point(4, 24)
        Me.tabpDeferredTaxLiabilities.Name = "tabpDeferredTaxLiabilities"
        Me.tabpDeferredTaxLiabilities.Padding = New System.Windows.Forms.Padding(3)
        Me.tabpDeferredTaxLiabilities.Size = New System.Drawing.Size(624, 521)
        Me.tabpDeferredTaxLiabilities.TabIndex = 1
        Me.tabpDeferredTaxLiabilities.Text = "Deferred Tax Liabilities Data Entry"
        Me.tabpDeferredTaxLiabilities.UseVisualStyleBackColor = True
        '
        'grpbDeferredTax
        '
        Me.grpbDeferredTax.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpbDeferredTax.Controls.Add(Me.txtAnalysisB)
        Me.grpbDeferredTax.Controls.Add(Me.lblAnalysisB)
        Me.grpbDeferredTax.Controls.Add(Me.txtTransferIncome)
        Me.grpbDeferredTax.Controls.Add(Me.lblTransferIncome)
        Me.grpbDeferredTax.Controls.Add(Me.txtChangeInRate)
        Me.grpbDeferredTax.Controls.Add(Me.lblChageInRate)
        Me.grpbDeferredTax.Controls.Add(Me.txtAnalysisA)
        Me.grpbDeferredTax.Controls.Add(Me.lblAnalysisA)
        Me.grpbDeferredTax.Controls.Add(Me.Label1)
        Me.grpbDeferredTax.Controls.Add(Me.cmbPeriod)
        Me.grpbDeferredTax.Controls.Add(Me.lblPeriod)
        Me.grpbDeferredTax.Controls.Add(Me.txtTotal)
        Me.grpbDeferredTax.Controls.Add(Me.cmbYear)
        Me.grpbDeferredTax.Controls.Add(Me.lblFinancialYear)
        Me.grpbDeferredTax.Controls.Add(Me.txtBalCF)
        Me.grpbDeferredTax.Controls.Add(Me.txtTransfer)
        Me.grpbDeferredTax.Controls.Add(Me.txtChargedCredited)
        Me.grpbDeferredTax.Controls.Add(Me.txtUnderOver)
        Me.grpbDeferredTax.Controls.Add(Me.lblBalCF)
        Me.grpbDeferredTax.Controls.Add(Me.lblTransfer)
        Me.grpbDeferredTax.Controls.Add(Me.lblChargedCredited)
        Me.grpbDeferredTax.Controls.Add(Me.lblUnderOver)
        Me.grpbDeferredTax.Controls.Add(Me.txtBalBF)
        Me.grpbDeferredTax.Controls.Add(Me.lblBalBF)
        Me.grpbDeferredTax.Controls.Add(Me.txtCurrentTotal)
        Me.grpbDeferredTax.Controls.Add(Me.lblHistoricalAdj)
        Me.grpbDeferredTax.Controls.Add(Me.lblCurrentTotal)
        Me.grpbDeferredTax.Controls.Add(Me.lblTotal)
        Me.grpbDeferredTax.Controls.Add(Me.lblCurrentProvision)
        Me.grpbDeferredTax.Controls.Add(Me.lblSectionA)
        Me.grpbDeferredTax.Controls.Add(Me.lblSectionB)
        Me.grpbDeferredTax.Controls.Add(Me.txtSectionB)
        Me.grpbDeferredTax.Controls.Add(Me.txtHistoricalAdj)
        Me.grpbDeferredTax.Controls.Add(Me.txtSectionA)
        Me.grpbDeferredTax.Location = New System.Drawing.Point(10, 11)
        Me.grpbDeferredTax.Name = "grpbDeferredTax"
        Me.grpbDeferredTax.Size = New System.Drawing.Size(608, 506)
        Me.grpbDeferredTax.TabIndex = 25
        Me.grpbDeferredTax.TabStop = False
        '
        'txtAnalysisB
        '
        Me.txtAnalysisB.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtAnalysisB.DataType = "integer"
        Me.txtAnalysisB.DecimalPoint = CType(0, Short)
        Me.txtAnalysisB.Enabled = False
        Me.txtAnalysisB.Location = New System.Drawing.Point(236, 476)
        Me.txtAnalysisB.Name = "txtAnalysisB"
        Me.txtAnalysisB.Size = New System.Drawing.Size(100, 21)
        Me.txtAnalysisB.TabIndex = 72
        Me.txtAnalysisB.Text = "0"
        Me.txtAnalysisB.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblAnalysisB
        '
        Me.lblAnalysisB.AutoSize = True
        Me.lblAnalysisB.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAnalysisB.Location = New System.Drawing.Point(6, 481)
        Me.lblAnalysisB.Name = "lblAnalysisB"
        Me.lblAnalysisB.Size = New System.Drawing.Size(59, 15)
        Me.lblAnalysisB.TabIndex = 73
        Me.lblAnalysisB.Text = "Section B"
        '
        'txtTransferIncome
        '
        Me.txtTransferIncome.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtTransferIncome.DataType = "integer"
        Me.txtTransferIncome.DecimalPoint = CType(0, Short)
        Me.txtTransferIncome.Enabled = False
        Me.txtTransferIncome.Location = New System.Drawing.Point(236, 453)
        Me.txtTransferIncome.Name = "txtTransferIncome"
        Me.txtTransferIncome.Size = New System.Drawing.Size(100, 21)
        Me.txtTransferIncome.TabIndex = 70
        Me.txtTransferIncome.Text = "0"
        Me.txtTransferIncome.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblTransferIncome
        '
        Me.lblTransferIncome.AutoSize = True
        Me.lblTransferIncome.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTransferIncome.Location = New System.Drawing.Point(4, 458)
        Me.lblTransferIncome.Name = "lblTransferIncome"
        Me.lblTransferIncome.Size = New System.Drawing.Size(168, 15)
        Me.lblTransferIncome.TabIndex = 71
        Me.lblTransferIncome.Text = "Transfer of Income Statement"
        '
        'txtChangeInRate
        '
        Me.txtChangeInRate.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtChangeInRate.DataType = "integer"
        Me.txtChangeInRate.DecimalPoint = CType(0, Short)
        Me.txtChangeInRate.Enabled = False
        Me.txtChangeInRate.Location = New System.Drawing.Point(236, 407)
        Me.txtChangeInRate.Name = "txtChangeInRate"
        Me.txtChangeInRate.Size = New System.Drawing.Size(100, 21)
        Me.txtChangeInRate.TabIndex = 68
        Me.txtChangeInRate.Text = "0"
        Me.txtChangeInRate.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblChageInRate
        '
        Me.lblChageInRate.AutoSize = True
        Me.lblChageInRate.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblChageInRate.Location = New System.Drawing.Point(4, 412)
        Me.lblChageInRate.Name = "lblChageInRate"
        Me.lblChageInRate.Size = New System.Drawing.Size(92, 15)
        Me.lblChageInRate.TabIndex = 69
        Me.lblChageInRate.Text = "Change In Rate"
        '
        'txtAnalysisA
        '
        Me.txtAnalysisA.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtAnalysisA.DataType = "integer"
        Me.txtAnalysisA.DecimalPoint = CType(0, Short)
        Me.txtAnalysisA.Enabled = False
        Me.txtAnalysisA.Location = New System.Drawing.Point(236, 371)
        Me.txtAnalysisA.Name = "txtAnalysisA"
        Me.txtAnalysisA.Size = New System.Drawing.Size(100, 21)
        Me.txtAnalysisA.TabIndex = 67
        Me.txtAnalysisA.Text = "0"
        Me.txtAnalysisA.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblAnalysisA
        '
        Me.lblAnalysisA.AutoSize = True
        Me.lblAnalysisA.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAnalysisA.Location = New System.Drawing.Point(6, 376)
        Me.lblAnalysisA.Name = "lblAnalysisA"
        Me.lblAnalysisA.Size = New System.Drawing.Size(58, 15)
        Me.lblAnalysisA.TabIndex = 66
        Me.lblAnalysisA.Text = "Section A"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(6, 301)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(239, 15)
        Me.Label1.TabIndex = 65
        Me.Label1.Text = "Analysis of Movement of Deferred Taxation"
        '
        'cmbPeriod
        '
        Me.cmbPeriod.BackColor = System.Drawing.Color.AliceBlue
        Me.cmbPeriod.FormattingEnabled = True
        Me.cmbPeriod.Location = New System.Drawing.Point(238, 37)
        Me.cmbPeriod.Name = "cmbPeriod"
        Me.cmbPeriod.Size = New System.Drawing.Size(100, 23)
        Me.cmbPeriod.TabIndex = 64
        Me.cmbPeriod.Tag = "FiscalMonth"
        '
        'lblPeriod
        '
        Me.lblPeriod.AutoSize = True
        Me.lblPeriod.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPeriod.Location = New System.Drawing.Point(6, 38)
        Me.lblPeriod.Name = "lblPeriod"
        Me.lblPeriod.Size = New System.Drawing.Size(43, 15)
        Me.lblPeriod.TabIndex = 63
        Me.lblPeriod.Text = "Period"
        '
        'txtTotal
        '
        Me.txtTotal.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtTotal.DataType = "integer"
        Me.txtTotal.DecimalPoint = CType(0, Short)
        Me.txtTotal.Enabled = False
        Me.txtTotal.Location = New System.Drawing.Point(238, 123)
        Me.txtTotal.Name = "txtTotal"
        Me.txtTotal.Size = New System.Drawing.Size(100, 21)
        Me.txtTotal.TabIndex = 6
        Me.txtTotal.Text = "0"
        Me.txtTotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'cmbYear
        '
        Me.cmbYear.BackColor = System.Drawing.Color.AliceBlue
        Me.cmbYear.Enabled = False
        Me.cmbYear.FormattingEnabled = True
        Me.cmbYear.Location = New System.Drawing.Point(238, 12)
        Me.cmbYear.Name = "cmbYear"
        Me.cmbYear.Size = New System.Drawing.Size(100, 23)
        Me.cmbYear.TabIndex = 1
        Me.cmbYear.Tag = "FiscalYear"
        '
        'lblFinancialYear
        '
        Me.lblFinancialYear.AutoSize = True
        Me.lblFinancialYear.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFinancialYear.Location = New System.Drawing.Point(6, 18)
        Me.lblFinancialYear.Name = "lblFinancialYear"
        Me.lblFinancialYear.Size = New System.Drawing.Size(85, 15)
        Me.lblFinancialYear.TabIndex = 60
        Me.lblFinancialYear.Text = "Financial Year"
        '
        'txtBalCF
        '
        Me.txtBalCF.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtBalCF.DataType = "integer"
        Me.txtBalCF.DecimalPoint = CType(0, Short)
        Me.txtBalCF.Enabled = False
        Me.txtBalCF.Location = New System.Drawing.Point(238, 250)
        Me.txtBalCF.Name = "txtBalCF"
        Me.txtBalCF.Size = New System.Drawing.Size(100, 21)
        Me.txtBalCF.TabIndex = 13
        Me.txtBalCF.Text = "0"
        Me.txtBalCF.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtTransfer
        '
        Me.txtTransfer.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtTransfer.DataType = "integer"
        Me.txtTransfer.DecimalPoint = CType(0, Short)
        Me.txtTransfer.Enabled = False
        Me.txtTransfer.Location = New System.Drawing.Point(236, 430)
        Me.txtTransfer.Name = "txtTransfer"
        Me.txtTransfer.Size = New System.Drawing.Size(100, 21)
        Me.txtTransfer.TabIndex = 12
        Me.txtTransfer.Text = "0"
        Me.txtTransfer.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtChargedCredited
        '
        Me.txtChargedCredited.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtChargedCredited.DataType = "integer"
        Me.txtChargedCredited.DecimalPoint = CType(0, Short)
        Me.txtChargedCredited.Enabled = False
        Me.txtChargedCredited.Location = New System.Drawing.Point(236, 348)
        Me.txtChargedCredited.Name = "txtChargedCredited"
        Me.txtChargedCredited.Size = New System.Drawing.Size(100, 21)
        Me.txtChargedCredited.TabIndex = 11
        Me.txtChargedCredited.Text = "0"
        Me.txtChargedCredited.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtUnderOver
        '
        Me.txtUnderOver.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtUnderOver.DataType = "integer"
        Me.txtUnderOver.DecimalPoint = CType(0, Short)
        Me.txtUnderOver.Enabled = False
        Me.txtUnderOver.Location = New System.Drawing.Point(236, 325)
        Me.txtUnderOver.Name = "txtUnderOver"
        Me.txtUnderOver.Size = New System.Drawing.Size(100, 21)
        Me.txtUnderOver.TabIndex = 10
        Me.txtUnderOver.Text = "0"
        Me.txtUnderOver.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblBalCF
        '
        Me.lblBalCF.AutoSize = True
        Me.lblBalCF.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBalCF.Location = New System.Drawing.Point(6, 255)
        Me.lblBalCF.Name = "lblBalCF"
        Me.lblBalCF.Size = New System.Drawing.Size(73, 15)
        Me.lblBalCF.TabIndex = 54
        Me.lblBalCF.Text = "Balance C/F"
        '
        'lblTransfer
        '
        Me.lblTransfer.AutoSize = True
        Me.lblTransfer.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTransfer.Location = New System.Drawing.Point(4, 435)
        Me.lblTransfer.Name = "lblTransfer"
        Me.lblTransfer.Size = New System.Drawing.Size(101, 15)
        Me.lblTransfer.TabIndex = 53
        Me.lblTransfer.Text = "Transfer of Equity"
        '
        'lblChargedCredited
        '
        Me.lblChargedCredited.AutoSize = True
        Me.lblChargedCredited.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblChargedCredited.Location = New System.Drawing.Point(4, 353)
        Me.lblChargedCredited.Name = "lblChargedCredited"
        Me.lblChargedCredited.Size = New System.Drawing.Size(225, 15)
        Me.lblChargedCredited.TabIndex = 52
        Me.lblChargedCredited.Text = "Charged/(Credited) to income statement"
        '
        'lblUnderOver
        '
        Me.lblUnderOver.AutoSize = True
        Me.lblUnderOver.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUnderOver.Location = New System.Drawing.Point(6, 330)
        Me.lblUnderOver.Name = "lblUnderOver"
        Me.lblUnderOver.Size = New System.Drawing.Size(218, 15)
        Me.lblUnderOver.TabIndex = 51
        Me.lblUnderOver.Text = "Under/(Over) Provision in previous year"
        '
        'txtBalBF
        '
        Me.txtBalBF.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtBalBF.DataType = "integer"
        Me.txtBalBF.DecimalPoint = CType(0, Short)
        Me.txtBalBF.Enabled = False
        Me.txtBalBF.Location = New System.Drawing.Point(238, 99)
        Me.txtBalBF.Name = "txtBalBF"
        Me.txtBalBF.Size = New System.Drawing.Size(100, 21)
        Me.txtBalBF.TabIndex = 37
        Me.txtBalBF.Text = "0"
        Me.txtBalBF.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblBalBF
        '
        Me.lblBalBF.AutoSize = True
        Me.lblBalBF.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBalBF.Location = New System.Drawing.Point(6, 100)
        Me.lblBalBF.Name = "lblBalBF"
        Me.lblBalBF.Size = New System.Drawing.Size(73, 15)
        Me.lblBalBF.TabIndex = 26
        Me.lblBalBF.Text = "Balance B/F"
        '
        'txtCurrentTotal
        '
        Me.txtCurrentTotal.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtCurrentTotal.DataType = "integer"
        Me.txtCurrentTotal.DecimalPoint = CType(0, Short)
        Me.txtCurrentTotal.Enabled = False
        Me.txtCurrentTotal.Location = New System.Drawing.Point(238, 220)
        Me.txtCurrentTotal.Name = "txtCurrentTotal"
        Me.txtCurrentTotal.Size = New System.Drawing.Size(100, 21)
        Me.txtCurrentTotal.TabIndex = 50
        Me.txtCurrentTotal.Text = "0"
        Me.txtCurrentTotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblHistoricalAdj
        '
        Me.lblHistoricalAdj.AutoSize = True
        Me.lblHistoricalAdj.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHistoricalAdj.Location = New System.Drawing.Point(4, 77)
        Me.lblHistoricalAdj.Name = "lblHistoricalAdj"
        Me.lblHistoricalAdj.Size = New System.Drawing.Size(122, 15)
        Me.lblHistoricalAdj.TabIndex = 27
        Me.lblHistoricalAdj.Text = "Historical Adjustment"
        '
        'lblCurrentTotal
        '
        Me.lblCurrentTotal.AutoSize = True
        Me.lblCurrentTotal.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCurrentTotal.Location = New System.Drawing.Point(6, 225)
        Me.lblCurrentTotal.Name = "lblCurrentTotal"
        Me.lblCurrentTotal.Size = New System.Drawing.Size(34, 15)
        Me.lblCurrentTotal.TabIndex = 49
        Me.lblCurrentTotal.Text = "Total"
        '
        'lblTotal
        '
        Me.lblTotal.AutoSize = True
        Me.lblTotal.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotal.Location = New System.Drawing.Point(6, 130)
        Me.lblTotal.Name = "lblTotal"
        Me.lblTotal.Size = New System.Drawing.Size(34, 15)
        Me.lblTotal.TabIndex = 29
        Me.lblTotal.Text = "Total"
        '
        'lblCurrentProvision
        '
        Me.lblCurrentProvision.AutoSize = True
        Me.lblCurrentProvision.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCurrentProvision.Location = New System.Drawing.Point(6, 164)
        Me.lblCurrentProvision.Name = "lblCurrentProvision"
        Me.lblCurrentProvision.Size = New System.Drawing.Size(118, 15)
        Me.lblCurrentProvision.TabIndex = 30
        Me.lblCurrentProvision.Text = "Increase/(Decrease)"
        '
        'lblSectionA
        '
        Me.lblSectionA.AutoSize = True
        Me.lblSectionA.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSectionA.Location = New System.Drawing.Point(6, 179)
        Me.lblSectionA.Name = "lblSectionA"
        Me.lblSectionA.Size = New System.Drawing.Size(58, 15)
        Me.lblSectionA.TabIndex = 31
        Me.lblSectionA.Text = "Section A"
        '
        'lblSectionB
        '
        Me.lblSectionB.AutoSize = True
        Me.lblSectionB.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSectionB.Location = New System.Drawing.Point(6, 202)
        Me.lblSectionB.Name = "lblSectionB"
        Me.lblSectionB.Size = New System.Drawing.Size(187, 15)
        Me.lblSectionB.TabIndex = 32
        Me.lblSectionB.Text = "Section B(With Equity Componet)"
        '
        'txtSectionB
        '
        Me.txtSectionB.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtSectionB.DataType = "integer"
        Me.txtSectionB.DecimalPoint = CType(0, Short)
        Me.txtSectionB.Enabled = False
        Me.txtSectionB.Location = New System.Drawing.Point(238, 197)
        Me.txtSectionB.Name = "txtSectionB"
        Me.txtSectionB.Size = New System.Drawing.Size(100, 21)
        Me.txtSectionB.TabIndex = 43
        Me.txtSectionB.Text = "0"
        Me.txtSectionB.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtHistoricalAdj
        '
        Me.txtHistoricalAdj.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtHistoricalAdj.DataType = "integer"
        Me.txtHistoricalAdj.DecimalPoint = CType(0, Short)
        Me.txtHistoricalAdj.Location = New System.Drawing.Point(238, 76)
        Me.txtHistoricalAdj.Name = "txtHistoricalAdj"
        Me.txtHistoricalAdj.Size = New System.Drawing.Size(100, 21)
        Me.txtHistoricalAdj.TabIndex = 38
        Me.txtHistoricalAdj.Tag = "Amount"
        Me.txtHistoricalAdj.Text = "0"
        Me.txtHistoricalAdj.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtSectionA
        '
        Me.txtSectionA.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtSectionA.DataType = "integer"
        Me.txtSectionA.DecimalPoint = CType(0, Short)
        Me.txtSectionA.Enabled = False
        Me.txtSectionA.Location = New System.Drawing.Point(238, 174)
        Me.txtSectionA.Name = "txtSectionA"
        Me.txtSectionA.Size = New System.Drawing.Size(100, 21)
        Me.txtSectionA.TabIndex = 42
        Me.txtSectionA.Text = "0"
        Me.txtSectionA.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtCurrentYear
        '
        Me.txtCurrentYear.DataType = Nothing
        Me.txtCurrentYear.DecimalPoint = CType(0, Short)
        Me.txtCurrentYear.Location = New System.Drawing.Point(0, 0)
        Me.txtCurrentYear.Name = "txtCurrentYear"
        Me.txtCurrentYear.Size = New System.Drawing.Size(100, 20)
        Me.txtCurrentYear.TabIndex = 0
        Me.txtCurrentYear.Text = "0.00"
        Me.txtCurrentYear.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Trx_DeferredTaxLiabilities
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(635, 593)
        Me.Controls.Add(Me.tabDeferedTaxLiabilities)
        Me.Controls.Add(Me.tsDeferredTax)
        Me.Name = "Trx_DeferredTaxLiabilities"
        Me.Text = "Deferred Tax Liabilities/(Assets) (Schedule P-1-1)"
        Me.tsDeferredTax.ResumeLayout(False)
        Me.tsDeferredTax.PerformLayout()
        Me.tabDeferedTaxLiabilities.ResumeLayout(False)
        Me.tabpSummary.ResumeLayout(False)
        CType(Me.dgDeferredTaxLiabilities, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabpDeferredTaxLiabilities.ResumeLayout(False)
        Me.grpbDeferredTax.ResumeLayout(False)
        Me.grpbDeferredTax.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtCurrentTotal As FMergeControl.FMerge_NumberBox
    Friend WithEvents lblCurrentTotal As System.Windows.Forms.Label
    Friend WithEvents txtBalCF As FMergeControl.FMerge_NumberBox
    Friend WithEvents txtTransfer As FMergeControl.FMerge_NumberBox
    Friend WithEvents txtChargedCredited As FMergeControl.FMerge_NumberBox
    Friend WithEvents txtUnderOver As FMergeControl.FMerge_NumberBox
    Friend WithEvents txtSectionB As FMergeControl.FMerge_NumberBox
    Friend WithEvents txtSectionA As FMergeControl.FMerge_NumberBox
    Friend WithEvents txtCurrentYear As FMergeControl.FMerge_NumberBox
    Friend WithEvents txtHistoricalAdj As FMergeControl.FMerge_NumberBox
    Friend WithEvents txtBalBF As FMergeControl.FMerge_NumberBox
    Friend WithEvents lblBalCF As System.Windows.Forms.Label
    Friend WithEvents lblTransfer As System.Windows.Forms.Label
    Friend WithEvents lblChargedCredited As System.Windows.Forms.Label
    Friend WithEvents lblUnderOver As System.Windows.Forms.Label
    Friend WithEvents lblSectionB As System.Windows.Forms.Label
    Friend WithEvents lblSectionA As System.Windows.Forms.Label
    Friend WithEvents lblCurrentProvision As System.Windows.Forms.Label
    Friend WithEvents lblTotal As System.Windows.Forms.Label
    Friend WithEvents lblHistoricalAdj As System.Windows.Forms.Label
    Friend WithEvents lblBalBF As System.Windows.Forms.Label
    Friend WithEvents tsDeferredTax As System.Windows.Forms.ToolStrip
    Friend WithEvents NewToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents SaveToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents DeleteToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents toolStripSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents toolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CloseToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents HelpToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents tabpSummary As System.Windows.Forms.TabPage
    Friend WithEvents dgDeferredTaxLiabilities As FMergeControl.FMerge_DataGridView
    Friend WithEvents tabpDeferredTaxLiabilities As System.Windows.Forms.TabPage
    Friend WithEvents grpbDeferredTax As System.Windows.Forms.GroupBox
    Friend WithEvents tabDeferedTaxLiabilities As FMergeControl.FMerge_TabControl
    Friend WithEvents cmbYear As FMergeControl.FMerge_ComboBox
    Friend WithEvents lblFinancialYear As System.Windows.Forms.Label
    Friend WithEvents txtTotal As FMergeControl.FMerge_NumberBox
    Friend WithEvents cmbPeriod As FMergeControl.FMerge_ComboBox
    Friend WithEvents lblPeriod As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtAnalysisB As FMergeControl.FMerge_NumberBox
    Friend WithEvents lblAnalysisB As System.Windows.Forms.Label
    Friend WithEvents txtTransferIncome As FMergeControl.FMerge_NumberBox
    Friend WithEvents lblTransferIncome As System.Windows.Forms.Label
    Friend WithEvents txtChangeInRate As FMergeControl.FMerge_NumberBox
    Friend WithEvents lblChageInRate As System.Windows.Forms.Label
    Friend WithEvents txtAnalysisA As FMergeControl.FMerge_NumberBox
    Friend WithEvents lblAnalysisA As System.Windows.Forms.Label
End Class
