<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Trx_NonBusinessIncome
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Trx_NonBusinessIncome))
        Me.dgNonBusinessIncome = New FMergeControl.FMerge_DataGridView(Me.components)
        Me.tsNonBusinessIncome = New System.Windows.Forms.ToolStrip
        Me.NewToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.SaveToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.DeleteToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.toolStripSeparator = New System.Windows.Forms.ToolStripSeparator
        Me.toolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.CloseToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.HelpToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.tabNonBusinessIncome = New FMergeControl.FMerge_TabControl(Me.components)
        Me.tabpSummary = New System.Windows.Forms.TabPage
        Me.tabpNewNonBusinessIncome = New System.Windows.Forms.TabPage
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.cmbYear = New FMergeControl.FMerge_ComboBox
        Me.cmbPeriod = New FMergeControl.FMerge_ComboBox
        Me.cmbItemDesc = New FMergeControl.FMerge_ComboBox
        Me.txtBfCurrentYear = New FMergeControl.FMerge_NumberBox
        Me.txtCurrentYear = New FMergeControl.FMerge_NumberBox
        Me.txtTotCurrentYear = New FMergeControl.FMerge_NumberBox
        Me.txtBfTaxAtSource = New FMergeControl.FMerge_NumberBox
        Me.txtTaxAtSource = New FMergeControl.FMerge_NumberBox
        Me.txtTotTaxAtSource = New FMergeControl.FMerge_NumberBox
        Me.txtHistoricalAdj = New FMergeControl.FMerge_NumberBox
        Me.txtBalBF = New FMergeControl.FMerge_NumberBox
        Me.txtClosingBalance = New FMergeControl.FMerge_NumberBox
        Me.txtIncome = New FMergeControl.FMerge_NumberBox
        Me.txtLiabilities = New FMergeControl.FMerge_NumberBox
        Me.lblFinancialYear = New System.Windows.Forms.Label
        Me.lblPeriod = New System.Windows.Forms.Label
        Me.lblItemDesc = New System.Windows.Forms.Label
        Me.lblBF = New System.Windows.Forms.Label
        Me.lblCurrentPeriod = New System.Windows.Forms.Label
        Me.lblTotal = New System.Windows.Forms.Label
        Me.lblIncomeCurrentYear = New System.Windows.Forms.Label
        Me.lblTaxAtSource = New System.Windows.Forms.Label
        Me.lblHistoricalAdj = New System.Windows.Forms.Label
        Me.lblBalBF = New System.Windows.Forms.Label
        Me.lblClosingBalance = New System.Windows.Forms.Label
        Me.lblIncome = New System.Windows.Forms.Label
        Me.lblLiabilities = New System.Windows.Forms.Label
        CType(Me.dgNonBusinessIncome, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tsNonBusinessIncome.SuspendLayout()
        Me.tabNonBusinessIncome.SuspendLayout()
        Me.tabpSummary.SuspendLayout()
        Me.tabpNewNonBusinessIncome.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'dgNonBusinessIncome
        '
        Me.dgNonBusinessIncome.AllowUserToAddRows = False
        Me.dgNonBusinessIncome.AllowUserToDeleteRows = False
        Me.dgNonBusinessIncome.AllowUserToResizeColumns = False
        Me.dgNonBusinessIncome.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.White
        Me.dgNonBusinessIncome.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgNonBusinessIncome.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.dgNonBusinessIncome.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.dgNonBusinessIncome.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgNonBusinessIncome.DefaultCellStyle = DataGridViewCellStyle2
        Me.dgNonBusinessIncome.Location = New System.Drawing.Point(2, 4)
        Me.dgNonBusinessIncome.Name = "dgNonBusinessIncome"
        Me.dgNonBusinessIncome.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgNonBusinessIncome.Size = New System.Drawing.Size(548, 325)
        Me.dgNonBusinessIncome.TabIndex = 2
        '
        'tsNonBusinessIncome
        '
        Me.tsNonBusinessIncome.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NewToolStripButton, Me.SaveToolStripButton, Me.DeleteToolStripButton, Me.toolStripSeparator, Me.toolStripSeparator1, Me.CloseToolStripButton, Me.HelpToolStripButton})
        Me.tsNonBusinessIncome.Location = New System.Drawing.Point(0, 0)
        Me.tsNonBusinessIncome.Name = "tsNonBusinessIncome"
        Me.tsNonBusinessIncome.Size = New System.Drawing.Size(566, 36)
        Me.tsNonBusinessIncome.TabIndex = 1
        Me.tsNonBusinessIncome.Text = "ToolStrip1"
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
        'tabNonBusinessIncome
        '
        Me.tabNonBusinessIncome.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.tabNonBusinessIncome.Controls.Add(Me.tabpSummary)
        Me.tabNonBusinessIncome.Controls.Add(Me.tabpNewNonBusinessIncome)
        Me.tabNonBusinessIncome.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.tabNonBusinessIncome.Location = New System.Drawing.Point(0, 37)
        Me.tabNonBusinessIncome.Name = "tabNonBusinessIncome"
        Me.tabNonBusinessIncome.SelectedIndex = 0
        Me.tabNonBusinessIncome.Size = New System.Drawing.Size(566, 362)
        Me.tabNonBusinessIncome.TabIndex = 0
        Me.tabNonBusinessIncome.TabStop = False
        Me.tabNonBusinessIncome.ToolBar = Me.tsNonBusinessIncome
        '
        'tabpSummary
        '
        Me.tabpSummary.Controls.Add(Me.dgNonBusinessIncome)
        Me.tabpSummary.Location = New System.Drawing.Point(4, 24)
        Me.tabpSummary.Name = "tabpSummary"
        Me.tabpSummary.Padding = New System.Windows.Forms.Padding(3)
        Me.tabpSummary.Size = New System.Drawing.Size(558, 334)
        Me.tabpSummary.TabIndex = 0
        Me.tabpSummary.Text = "Summary"
        Me.tabpSummary.UseVisualStyleBackColor = True
        '
        'tabpNewNonBusinessIncome
        '
        Me.tabpNewNonBusinessIncome.Controls.Add(Me.GroupBox1)
        Me.tabpNewNonBusinessIncome.Location = New System.Drawing.Point(4, 24)
        Me.tabpNewNonBusinessIncome.Name = "tabpNewNonBusinessIncome"
        Me.tabpNewNonBusinessIncome.Padding = New System.Windows.Forms.Padding(3)
        Me.tabpNewNonBusinessIncome.Size = New System.Drawing.Size(558, 334)
        Me.tabpNewNonBusinessIncome.TabIndex = 1
        Me.tabpNewNonBusinessIncome.Text = "Non-Business Income Data Entry"
        Me.tabpNewNonBusinessIncome.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.cmbYear)
        Me.GroupBox1.Controls.Add(Me.cmbPeriod)
        Me.GroupBox1.Controls.Add(Me.cmbItemDesc)
        Me.GroupBox1.Controls.Add(Me.txtBfCurrentYear)
        Me.GroupBox1.Controls.Add(Me.txtCurrentYear)
        Me.GroupBox1.Controls.Add(Me.txtTotCurrentYear)
        Me.GroupBox1.Controls.Add(Me.txtBfTaxAtSource)
        Me.GroupBox1.Controls.Add(Me.txtTaxAtSource)
        Me.GroupBox1.Controls.Add(Me.txtTotTaxAtSource)
        Me.GroupBox1.Controls.Add(Me.txtHistoricalAdj)
        Me.GroupBox1.Controls.Add(Me.txtBalBF)
        Me.GroupBox1.Controls.Add(Me.txtClosingBalance)
        Me.GroupBox1.Controls.Add(Me.txtIncome)
        Me.GroupBox1.Controls.Add(Me.txtLiabilities)
        Me.GroupBox1.Controls.Add(Me.lblFinancialYear)
        Me.GroupBox1.Controls.Add(Me.lblPeriod)
        Me.GroupBox1.Controls.Add(Me.lblItemDesc)
        Me.GroupBox1.Controls.Add(Me.lblBF)
        Me.GroupBox1.Controls.Add(Me.lblCurrentPeriod)
        Me.GroupBox1.Controls.Add(Me.lblTotal)
        Me.GroupBox1.Controls.Add(Me.lblIncomeCurrentYear)
        Me.GroupBox1.Controls.Add(Me.lblTaxAtSource)
        Me.GroupBox1.Controls.Add(Me.lblHistoricalAdj)
        Me.GroupBox1.Controls.Add(Me.lblBalBF)
        Me.GroupBox1.Controls.Add(Me.lblClosingBalance)
        Me.GroupBox1.Controls.Add(Me.lblIncome)
        Me.GroupBox1.Controls.Add(Me.lblLiabilities)
        Me.GroupBox1.Location = New System.Drawing.Point(11, 9)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(536, 315)
        Me.GroupBox1.TabIndex = 23
        Me.GroupBox1.TabStop = False
        '
        'cmbYear
        '
        Me.cmbYear.BackColor = System.Drawing.Color.AliceBlue
        Me.cmbYear.Enabled = False
        Me.cmbYear.FormattingEnabled = True
        Me.cmbYear.Location = New System.Drawing.Point(192, 29)
        Me.cmbYear.Name = "cmbYear"
        Me.cmbYear.Size = New System.Drawing.Size(121, 23)
        Me.cmbYear.TabIndex = 1
        Me.cmbYear.Tag = "FiscalYear"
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
        'cmbItemDesc
        '
        Me.cmbItemDesc.BackColor = System.Drawing.Color.AliceBlue
        Me.cmbItemDesc.FormattingEnabled = True
        Me.cmbItemDesc.Location = New System.Drawing.Point(192, 59)
        Me.cmbItemDesc.Name = "cmbItemDesc"
        Me.cmbItemDesc.Size = New System.Drawing.Size(312, 23)
        Me.cmbItemDesc.TabIndex = 3
        Me.cmbItemDesc.Tag = "Description"
        '
        'txtBfCurrentYear
        '
        Me.txtBfCurrentYear.DataType = "integer"
        Me.txtBfCurrentYear.DecimalPoint = CType(0, Short)
        Me.txtBfCurrentYear.Enabled = False
        Me.txtBfCurrentYear.Location = New System.Drawing.Point(192, 112)
        Me.txtBfCurrentYear.Name = "txtBfCurrentYear"
        Me.txtBfCurrentYear.Size = New System.Drawing.Size(100, 21)
        Me.txtBfCurrentYear.TabIndex = 8
        Me.txtBfCurrentYear.Text = "0"
        Me.txtBfCurrentYear.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtCurrentYear
        '
        Me.txtCurrentYear.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtCurrentYear.DataType = "integer"
        Me.txtCurrentYear.DecimalPoint = CType(0, Short)
        Me.txtCurrentYear.Location = New System.Drawing.Point(298, 112)
        Me.txtCurrentYear.Name = "txtCurrentYear"
        Me.txtCurrentYear.Size = New System.Drawing.Size(100, 21)
        Me.txtCurrentYear.TabIndex = 4
        Me.txtCurrentYear.Text = "0"
        Me.txtCurrentYear.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtTotCurrentYear
        '
        Me.txtTotCurrentYear.DataType = "integer"
        Me.txtTotCurrentYear.DecimalPoint = CType(0, Short)
        Me.txtTotCurrentYear.Enabled = False
        Me.txtTotCurrentYear.Location = New System.Drawing.Point(404, 112)
        Me.txtTotCurrentYear.Name = "txtTotCurrentYear"
        Me.txtTotCurrentYear.Size = New System.Drawing.Size(100, 21)
        Me.txtTotCurrentYear.TabIndex = 9
        Me.txtTotCurrentYear.Text = "0"
        Me.txtTotCurrentYear.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtBfTaxAtSource
        '
        Me.txtBfTaxAtSource.DataType = "integer"
        Me.txtBfTaxAtSource.DecimalPoint = CType(0, Short)
        Me.txtBfTaxAtSource.Enabled = False
        Me.txtBfTaxAtSource.Location = New System.Drawing.Point(192, 139)
        Me.txtBfTaxAtSource.Name = "txtBfTaxAtSource"
        Me.txtBfTaxAtSource.Size = New System.Drawing.Size(100, 21)
        Me.txtBfTaxAtSource.TabIndex = 10
        Me.txtBfTaxAtSource.Text = "0"
        Me.txtBfTaxAtSource.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtTaxAtSource
        '
        Me.txtTaxAtSource.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtTaxAtSource.DataType = "integer"
        Me.txtTaxAtSource.DecimalPoint = CType(0, Short)
        Me.txtTaxAtSource.Location = New System.Drawing.Point(298, 139)
        Me.txtTaxAtSource.Name = "txtTaxAtSource"
        Me.txtTaxAtSource.Size = New System.Drawing.Size(100, 21)
        Me.txtTaxAtSource.TabIndex = 5
        Me.txtTaxAtSource.Text = "0"
        Me.txtTaxAtSource.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtTotTaxAtSource
        '
        Me.txtTotTaxAtSource.DataType = "integer"
        Me.txtTotTaxAtSource.DecimalPoint = CType(0, Short)
        Me.txtTotTaxAtSource.Enabled = False
        Me.txtTotTaxAtSource.Location = New System.Drawing.Point(404, 139)
        Me.txtTotTaxAtSource.Name = "txtTotTaxAtSource"
        Me.txtTotTaxAtSource.Size = New System.Drawing.Size(100, 21)
        Me.txtTotTaxAtSource.TabIndex = 11
        Me.txtTotTaxAtSource.Text = "0"
        Me.txtTotTaxAtSource.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtHistoricalAdj
        '
        Me.txtHistoricalAdj.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtHistoricalAdj.DataType = "integer"
        Me.txtHistoricalAdj.DecimalPoint = CType(0, Short)
        Me.txtHistoricalAdj.Location = New System.Drawing.Point(192, 166)
        Me.txtHistoricalAdj.Name = "txtHistoricalAdj"
        Me.txtHistoricalAdj.Size = New System.Drawing.Size(100, 21)
        Me.txtHistoricalAdj.TabIndex = 6
        Me.txtHistoricalAdj.Text = "0"
        Me.txtHistoricalAdj.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtBalBF
        '
        Me.txtBalBF.DataType = "integer"
        Me.txtBalBF.DecimalPoint = CType(0, Short)
        Me.txtBalBF.Enabled = False
        Me.txtBalBF.Location = New System.Drawing.Point(192, 193)
        Me.txtBalBF.Name = "txtBalBF"
        Me.txtBalBF.Size = New System.Drawing.Size(100, 21)
        Me.txtBalBF.TabIndex = 12
        Me.txtBalBF.Text = "0"
        Me.txtBalBF.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtClosingBalance
        '
        Me.txtClosingBalance.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtClosingBalance.DataType = "integer"
        Me.txtClosingBalance.DecimalPoint = CType(0, Short)
        Me.txtClosingBalance.Location = New System.Drawing.Point(192, 220)
        Me.txtClosingBalance.Name = "txtClosingBalance"
        Me.txtClosingBalance.Size = New System.Drawing.Size(100, 21)
        Me.txtClosingBalance.TabIndex = 7
        Me.txtClosingBalance.Text = "0"
        Me.txtClosingBalance.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtIncome
        '
        Me.txtIncome.DataType = "integer"
        Me.txtIncome.DecimalPoint = CType(0, Short)
        Me.txtIncome.Enabled = False
        Me.txtIncome.Location = New System.Drawing.Point(192, 247)
        Me.txtIncome.Name = "txtIncome"
        Me.txtIncome.Size = New System.Drawing.Size(100, 21)
        Me.txtIncome.TabIndex = 13
        Me.txtIncome.Text = "0"
        Me.txtIncome.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtLiabilities
        '
        Me.txtLiabilities.DataType = "integer"
        Me.txtLiabilities.DecimalPoint = CType(0, Short)
        Me.txtLiabilities.Enabled = False
        Me.txtLiabilities.Location = New System.Drawing.Point(192, 274)
        Me.txtLiabilities.Name = "txtLiabilities"
        Me.txtLiabilities.Size = New System.Drawing.Size(100, 21)
        Me.txtLiabilities.TabIndex = 14
        Me.txtLiabilities.Text = "0"
        Me.txtLiabilities.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblFinancialYear
        '
        Me.lblFinancialYear.AutoSize = True
        Me.lblFinancialYear.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFinancialYear.Location = New System.Drawing.Point(36, 32)
        Me.lblFinancialYear.Name = "lblFinancialYear"
        Me.lblFinancialYear.TabIndex = 15
        Me.lblFinancialYear.Text = "Financial Year"
        '
        'lblPeriod
        '
        Me.lblPeriod.AutoSize = True
        Me.lblPeriod.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPeriod.Location = New System.Drawing.Point(327, 32)
        Me.lblPeriod.Name = "lblPeriod"
        Me.lblPeriod.TabIndex = 16
        Me.lblPeriod.Text = "Period"
        '
        'lblItemDesc
        '
        Me.lblItemDesc.AutoSize = True
        Me.lblItemDesc.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblItemDesc.Location = New System.Drawing.Point(36, 62)
        Me.lblItemDesc.Name = "lblItemDesc"
        Me.lblItemDesc.TabIndex = 17
        Me.lblItemDesc.Text = "Item Description"
        '
        'lblBF
        '
        Me.lblBF.AutoSize = True
        Me.lblBF.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBF.Location = New System.Drawing.Point(192, 92)
        Me.lblBF.Name = "lblBF"
        Me.lblBF.TabIndex = 18
        Me.lblBF.Text = "B/F"
        '
        'lblCurrentPeriod
        '
        Me.lblCurrentPeriod.AutoSize = True
        Me.lblCurrentPeriod.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCurrentPeriod.Location = New System.Drawing.Point(298, 92)
        Me.lblCurrentPeriod.Name = "lblCurrentPeriod"
        Me.lblCurrentPeriod.TabIndex = 19
        Me.lblCurrentPeriod.Text = "Current Period"
        '
        'lblTotal
        '
        Me.lblTotal.AutoSize = True
        Me.lblTotal.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotal.Location = New System.Drawing.Point(404, 92)
        Me.lblTotal.Name = "lblTotal"
        Me.lblTotal.TabIndex = 20
        Me.lblTotal.Text = "Total"
        '
        'lblIncomeCurrentYear
        '
        Me.lblIncomeCurrentYear.AutoSize = True
        Me.lblIncomeCurrentYear.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblIncomeCurrentYear.Location = New System.Drawing.Point(36, 115)
        Me.lblIncomeCurrentYear.Name = "lblIncomeCurrentYear"
        Me.lblIncomeCurrentYear.TabIndex = 21
        Me.lblIncomeCurrentYear.Text = "Income Current Year"
        '
        'lblTaxAtSource
        '
        Me.lblTaxAtSource.AutoSize = True
        Me.lblTaxAtSource.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTaxAtSource.Location = New System.Drawing.Point(36, 142)
        Me.lblTaxAtSource.Name = "lblTaxAtSource"
        Me.lblTaxAtSource.TabIndex = 22
        Me.lblTaxAtSource.Text = "Tax At Source"
        '
        'lblHistoricalAdj
        '
        Me.lblHistoricalAdj.AutoSize = True
        Me.lblHistoricalAdj.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHistoricalAdj.Location = New System.Drawing.Point(36, 169)
        Me.lblHistoricalAdj.Name = "lblHistoricalAdj"
        Me.lblHistoricalAdj.TabIndex = 23
        Me.lblHistoricalAdj.Text = "Historical Adjustment"
        '
        'lblBalBF
        '
        Me.lblBalBF.AutoSize = True
        Me.lblBalBF.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBalBF.Location = New System.Drawing.Point(36, 196)
        Me.lblBalBF.Name = "lblBalBF"
        Me.lblBalBF.TabIndex = 24
        Me.lblBalBF.Text = "Balance B/F"
        '
        'lblClosingBalance
        '
        Me.lblClosingBalance.AutoSize = True
        Me.lblClosingBalance.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblClosingBalance.Location = New System.Drawing.Point(36, 223)
        Me.lblClosingBalance.Name = "lblClosingBalance"
        Me.lblClosingBalance.TabIndex = 25
        Me.lblClosingBalance.Text = "Closing Balance"
        '
        'lblIncome
        '
        Me.lblIncome.AutoSize = True
        Me.lblIncome.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblIncome.Location = New System.Drawing.Point(36, 250)
        Me.lblIncome.Name = "lblIncome"
        Me.lblIncome.TabIndex = 26
        Me.lblIncome.Text = "Income"
        '
        'lblLiabilities
        '
        Me.lblLiabilities.AutoSize = True
        Me.lblLiabilities.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLiabilities.Location = New System.Drawing.Point(36, 277)
        Me.lblLiabilities.Name = "lblLiabilities"
        Me.lblLiabilities.TabIndex = 27
        Me.lblLiabilities.Text = "Liabilities"
        '
        'Trx_NonBusinessIncome
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(566, 399)
        Me.Controls.Add(Me.tabNonBusinessIncome)
        Me.Controls.Add(Me.tsNonBusinessIncome)
        Me.Name = "Trx_NonBusinessIncome"
        Me.Text = "Non-Business Income Schedule E"
        CType(Me.dgNonBusinessIncome, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tsNonBusinessIncome.ResumeLayout(False)
        Me.tsNonBusinessIncome.PerformLayout()
        Me.tabNonBusinessIncome.ResumeLayout(False)
        Me.tabpSummary.ResumeLayout(False)
        Me.tabpNewNonBusinessIncome.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents dgNonBusinessIncome As FMergeControl.FMerge_DataGridView
    Friend WithEvents tsNonBusinessIncome As System.Windows.Forms.ToolStrip
    Friend WithEvents NewToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents SaveToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents DeleteToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents toolStripSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents toolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CloseToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents HelpToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents tabNonBusinessIncome As FMergeControl.FMerge_TabControl
    Friend WithEvents tabpSummary As System.Windows.Forms.TabPage
    Friend WithEvents tabpNewNonBusinessIncome As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents cmbYear As FMergeControl.FMerge_ComboBox
    Friend WithEvents cmbPeriod As FMergeControl.FMerge_ComboBox
    Friend WithEvents cmbItemDesc As FMergeControl.FMerge_ComboBox
    Friend WithEvents txtBfCurrentYear As FMergeControl.FMerge_NumberBox
    Friend WithEvents txtCurrentYear As FMergeControl.FMerge_NumberBox
    Friend WithEvents txtTotCurrentYear As FMergeControl.FMerge_NumberBox
    Friend WithEvents txtBfTaxAtSource As FMergeControl.FMerge_NumberBox
    Friend WithEvents txtTaxAtSource As FMergeControl.FMerge_NumberBox
    Friend WithEvents txtTotTaxAtSource As FMergeControl.FMerge_NumberBox
    Friend WithEvents txtHistoricalAdj As FMergeControl.FMerge_NumberBox
    Friend WithEvents txtBalBF As FMergeControl.FMerge_NumberBox
    Friend WithEvents txtClosingBalance As FMergeControl.FMerge_NumberBox
    Friend WithEvents txtIncome As FMergeControl.FMerge_NumberBox
    Friend WithEvents txtLiabilities As FMergeControl.FMerge_NumberBox
    Friend WithEvents lblFinancialYear As System.Windows.Forms.Label
    Friend WithEvents lblPeriod As System.Windows.Forms.Label
    Friend WithEvents lblItemDesc As System.Windows.Forms.Label
    Friend WithEvents lblBF As System.Windows.Forms.Label
    Friend WithEvents lblCurrentPeriod As System.Windows.Forms.Label
    Friend WithEvents lblTotal As System.Windows.Forms.Label
    Friend WithEvents lblIncomeCurrentYear As System.Windows.Forms.Label
    Friend WithEvents lblTaxAtSource As System.Windows.Forms.Label
    Friend WithEvents lblHistoricalAdj As System.Windows.Forms.Label
    Friend WithEvents lblBalBF As System.Windows.Forms.Label
    Friend WithEvents lblClosingBalance As System.Windows.Forms.Label
    Friend WithEvents lblIncome As System.Windows.Forms.Label
    Friend WithEvents lblLiabilities As System.Windows.Forms.Label
End Class
