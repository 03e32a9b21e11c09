<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Trx_CurrentTaxLiabilities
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Trx_CurrentTaxLiabilities))
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.txtUnderProvision = New FMergeControl.FMerge_NumberBox()
        Me.lblUnderProvision = New System.Windows.Forms.Label()
        Me.txtBalanceCF = New FMergeControl.FMerge_NumberBox()
        Me.lblBalanceCF = New System.Windows.Forms.Label()
        Me.txtCurrentYearProvision = New FMergeControl.FMerge_NumberBox()
        Me.txtTotal = New FMergeControl.FMerge_NumberBox()
        Me.txtPaymentRecovery = New FMergeControl.FMerge_NumberBox()
        Me.txtHistoricalAdj = New FMergeControl.FMerge_NumberBox()
        Me.txtBalanceBF = New FMergeControl.FMerge_NumberBox()
        Me.lblTaxDeducted = New System.Windows.Forms.Label()
        Me.lblCurrentYearProvision = New System.Windows.Forms.Label()
        Me.lblTotal = New System.Windows.Forms.Label()
        Me.lblPaymentRecovery = New System.Windows.Forms.Label()
        Me.lblHistoricalAdj = New System.Windows.Forms.Label()
        Me.lblBalanceBF = New System.Windows.Forms.Label()
        Me.tsTaxLiabilities = New System.Windows.Forms.ToolStrip()
        Me.NewToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.SaveToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.DeleteToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.toolStripSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.toolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.CloseToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.HelpToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.tabTaxPaymentOther = New FMergeControl.FMerge_TabControl(Me.components)
        Me.tabpSummary = New System.Windows.Forms.TabPage()
        Me.dgTaxPaymentOther = New FMergeControl.FMerge_DataGridView(Me.components)
        Me.tabpTaxPayment = New System.Windows.Forms.TabPage()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.cmbPeriod = New FMergeControl.FMerge_ComboBox()
        Me.lblPeriod = New System.Windows.Forms.Label()
        Me.cmbYear = New FMergeControl.FMerge_ComboBox()
        Me.lblFinancialYear = New System.Windows.Forms.Label()
        Me.txtTaxDeducted = New FMergeControl.FMerge_NumberBox()
        Me.tsTaxLiabilities.SuspendLayout()
        Me.tabTaxPaymentOther.SuspendLayout()
        Me.tabpSummary.SuspendLayout()
        CType(Me.dgTaxPaymentOther, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabpTaxPayment.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'txtUnderProvision
        '
        Me.txtUnderProvision.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtUnderProvision.DataType = "integer"
        Me.txtUnderProvision.DecimalPoint = CType(0, Short)
        Me.txtUnderProvision.Enabled = False
        Me.txtUnderProvision.Location = New System.Drawing.Point(232, 185)
        Me.txtUnderProvision.Name = "txtUnderProvision"
        Me.txtUnderProvision.Size = New System.Drawing.Size(100, 21)
        Me.txtUnderProvision.TabIndex = 8
        Me.txtUnderProvision.Text = "0"
        Me.txtUnderProvision.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblUnderProvision
        '
        Me.lblUnderProvision.AutoSize = True
        Me.lblUnderProvision.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUnderProvision.Location = New System.Drawing.Point(19, 191)
        Me.lblUnderProvision.Name = "lblUnderProvision"
        Me.lblUnderProvision.Size = New System.Drawing.Size(169, 15)
        Me.lblUnderProvision.TabIndex = 55
        Me.lblUnderProvision.Text = " Under/(Over) Provision of Tax"
        '
        'txtBalanceCF
        '
        Me.txtBalanceCF.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtBalanceCF.DataType = "integer"
        Me.txtBalanceCF.DecimalPoint = CType(0, Short)
        Me.txtBalanceCF.Enabled = False
        Me.txtBalanceCF.Location = New System.Drawing.Point(232, 275)
        Me.txtBalanceCF.Name = "txtBalanceCF"
        Me.txtBalanceCF.Size = New System.Drawing.Size(100, 21)
        Me.txtBalanceCF.TabIndex = 9
        Me.txtBalanceCF.Text = "0"
        Me.txtBalanceCF.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblBalanceCF
        '
        Me.lblBalanceCF.AutoSize = True
        Me.lblBalanceCF.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBalanceCF.Location = New System.Drawing.Point(19, 282)
        Me.lblBalanceCF.Name = "lblBalanceCF"
        Me.lblBalanceCF.Size = New System.Drawing.Size(73, 15)
        Me.lblBalanceCF.TabIndex = 53
        Me.lblBalanceCF.Text = "Balance C/F"
        '
        'txtCurrentYearProvision
        '
        Me.txtCurrentYearProvision.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtCurrentYearProvision.DataType = "integer"
        Me.txtCurrentYearProvision.DecimalPoint = CType(0, Short)
        Me.txtCurrentYearProvision.Enabled = False
        Me.txtCurrentYearProvision.Location = New System.Drawing.Point(232, 161)
        Me.txtCurrentYearProvision.Name = "txtCurrentYearProvision"
        Me.txtCurrentYearProvision.Size = New System.Drawing.Size(100, 21)
        Me.txtCurrentYearProvision.TabIndex = 5
        Me.txtCurrentYearProvision.Text = "0"
        Me.txtCurrentYearProvision.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtTotal
        '
        Me.txtTotal.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtTotal.DataType = "integer"
        Me.txtTotal.DecimalPoint = CType(0, Short)
        Me.txtTotal.Enabled = False
        Me.txtTotal.Location = New System.Drawing.Point(232, 122)
        Me.txtTotal.Name = "txtTotal"
        Me.txtTotal.Size = New System.Drawing.Size(100, 21)
        Me.txtTotal.TabIndex = 4
        Me.txtTotal.Text = "0"
        Me.txtTotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtPaymentRecovery
        '
        Me.txtPaymentRecovery.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtPaymentRecovery.DataType = "integer"
        Me.txtPaymentRecovery.DecimalPoint = CType(0, Short)
        Me.txtPaymentRecovery.Enabled = False
        Me.txtPaymentRecovery.Location = New System.Drawing.Point(232, 233)
        Me.txtPaymentRecovery.Name = "txtPaymentRecovery"
        Me.txtPaymentRecovery.Size = New System.Drawing.Size(100, 21)
        Me.txtPaymentRecovery.TabIndex = 7
        Me.txtPaymentRecovery.Text = "0"
        Me.txtPaymentRecovery.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtHistoricalAdj
        '
        Me.txtHistoricalAdj.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtHistoricalAdj.DataType = "integer"
        Me.txtHistoricalAdj.DecimalPoint = CType(0, Short)
        Me.txtHistoricalAdj.Location = New System.Drawing.Point(232, 75)
        Me.txtHistoricalAdj.Name = "txtHistoricalAdj"
        Me.txtHistoricalAdj.Size = New System.Drawing.Size(100, 21)
        Me.txtHistoricalAdj.TabIndex = 3
        Me.txtHistoricalAdj.Tag = "Amount"
        Me.txtHistoricalAdj.Text = "0"
        Me.txtHistoricalAdj.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtBalanceBF
        '
        Me.txtBalanceBF.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtBalanceBF.DataType = "integer"
        Me.txtBalanceBF.DecimalPoint = CType(0, Short)
        Me.txtBalanceBF.Enabled = False
        Me.txtBalanceBF.Location = New System.Drawing.Point(232, 99)
        Me.txtBalanceBF.Name = "txtBalanceBF"
        Me.txtBalanceBF.Size = New System.Drawing.Size(100, 21)
        Me.txtBalanceBF.TabIndex = 2
        Me.txtBalanceBF.Text = "0"
        Me.txtBalanceBF.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblTaxDeducted
        '
        Me.lblTaxDeducted.AutoSize = True
        Me.lblTaxDeducted.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTaxDeducted.Location = New System.Drawing.Point(19, 215)
        Me.lblTaxDeducted.Name = "lblTaxDeducted"
        Me.lblTaxDeducted.Size = New System.Drawing.Size(138, 15)
        Me.lblTaxDeducted.TabIndex = 46
        Me.lblTaxDeducted.Text = "Tax Deducted At Source"
        '
        'lblCurrentYearProvision
        '
        Me.lblCurrentYearProvision.AutoSize = True
        Me.lblCurrentYearProvision.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCurrentYearProvision.Location = New System.Drawing.Point(19, 168)
        Me.lblCurrentYearProvision.Name = "lblCurrentYearProvision"
        Me.lblCurrentYearProvision.Size = New System.Drawing.Size(128, 15)
        Me.lblCurrentYearProvision.TabIndex = 45
        Me.lblCurrentYearProvision.Text = "Current Year Provision"
        '
        'lblTotal
        '
        Me.lblTotal.AutoSize = True
        Me.lblTotal.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotal.Location = New System.Drawing.Point(19, 127)
        Me.lblTotal.Name = "lblTotal"
        Me.lblTotal.Size = New System.Drawing.Size(34, 15)
        Me.lblTotal.TabIndex = 44
        Me.lblTotal.Text = "Total"
        '
        'lblPaymentRecovery
        '
        Me.lblPaymentRecovery.AutoSize = True
        Me.lblPaymentRecovery.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPaymentRecovery.Location = New System.Drawing.Point(19, 240)
        Me.lblPaymentRecovery.Name = "lblPaymentRecovery"
        Me.lblPaymentRecovery.Size = New System.Drawing.Size(152, 15)
        Me.lblPaymentRecovery.TabIndex = 43
        Me.lblPaymentRecovery.Text = "(Payment)/Recovery of Tax"
        '
        'lblHistoricalAdj
        '
        Me.lblHistoricalAdj.AutoSize = True
        Me.lblHistoricalAdj.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHistoricalAdj.Location = New System.Drawing.Point(19, 78)
        Me.lblHistoricalAdj.Name = "lblHistoricalAdj"
        Me.lblHistoricalAdj.Size = New System.Drawing.Size(122, 15)
        Me.lblHistoricalAdj.TabIndex = 42
        Me.lblHistoricalAdj.Text = "Historical Adjustment"
        '
        'lblBalanceBF
        '
        Me.lblBalanceBF.AutoSize = True
        Me.lblBalanceBF.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBalanceBF.Location = New System.Drawing.Point(19, 101)
        Me.lblBalanceBF.Name = "lblBalanceBF"
        Me.lblBalanceBF.Size = New System.Drawing.Size(73, 15)
        Me.lblBalanceBF.TabIndex = 41
        Me.lblBalanceBF.Text = "Balance B/F"
        '
        'tsTaxLiabilities
        '
        Me.tsTaxLiabilities.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NewToolStripButton, Me.SaveToolStripButton, Me.DeleteToolStripButton, Me.toolStripSeparator, Me.toolStripSeparator1, Me.CloseToolStripButton, Me.HelpToolStripButton})
        Me.tsTaxLiabilities.Location = New System.Drawing.Point(0, 0)
        Me.tsTaxLiabilities.Name = "tsTaxLiabilities"
        Me.tsTaxLiabilities.Size = New System.Drawing.Size(632, 36)
        Me.tsTaxLiabilities.TabIndex = 57
        Me.tsTaxLiabilities.Text = "ToolStrip1"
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
        'tabTaxPaymentOther
        '
        Me.tabTaxPaymentOther.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tabTaxPaymentOther.Controls.Add(Me.tabpSummary)
        Me.tabTaxPaymentOther.Controls.Add(Me.tabpTaxPayment)
        Me.tabTaxPaymentOther.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.tabTaxPaymentOther.Location = New System.Drawing.Point(8, 39)
        Me.tabTaxPaymentOther.Name = "tabTaxPaymentOther"
        Me.tabTaxPaymentOther.SelectedIndex = 0
        Me.tabTaxPaymentOther.Size = New System.Drawing.Size(615, 348)
        Me.tabTaxPaymentOther.TabIndex = 58
        Me.tabTaxPaymentOther.TabStop = False
        Me.tabTaxPaymentOther.ToolBar = Me.tsTaxLiabilities
        '
        'tabpSummary
        '
        Me.tabpSummary.Controls.Add(Me.dgTaxPaymentOther)
        Me.tabpSummary.Location = New System.Drawing.Point(4, 24)
        Me.tabpSummary.Name = "tabpSummary"
        Me.tabpSummary.Padding = New System.Windows.Forms.Padding(3)
        Me.tabpSummary.Size = New System.Drawing.Size(607, 320)
        Me.tabpSummary.TabIndex = 0
        Me.tabpSummary.Text = "Summary"
        Me.tabpSummary.UseVisualStyleBackColor = True
        '
        'dgTaxPaymentOther
        '
        Me.dgTaxPaymentOther.AllowUserToAddRows = False
        Me.dgTaxPaymentOther.AllowUserToDeleteRows = False
        Me.dgTaxPaymentOther.AllowUserToResizeColumns = False
        Me.dgTaxPaymentOther.AllowUserToResizeRows = False
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.White
        Me.dgTaxPaymentOther.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle3
        Me.dgTaxPaymentOther.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgTaxPaymentOther.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.dgTaxPaymentOther.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgTaxPaymentOther.DefaultCellStyle = DataGridViewCellStyle4
        Me.dgTaxPaymentOther.Location = New System.Drawing.Point(6, 6)
        Me.dgTaxPaymentOther.Name = "dgTaxPaymentOther"
        Me.dgTaxPaymentOther.ReadOnly = True
        Me.dgTaxPaymentOther.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgTaxPaymentOther.Size = New System.Drawing.Size(596, 308)
        Me.dgTaxPaymentOther.TabIndex = 4
        '
        'tabpTaxPayment
        '
        Me.tabpTaxPayment.Controls.Add(Me.GroupBox1)
        Me.tabpTaxPayment.Location = New System.Drawing.Point(4, 24)
        Me.tabpTaxPayment.Name = "tabpTaxPayment"
        Me.tabpTaxPayment.Padding = New System.Windows.Forms.Padding(3)
        Me.tabpTaxPayment.Size = New System.Drawing.Size(607, 320)
        Me.tabpTaxPayment.TabIndex = 1
        Me.tabpTaxPayment.Text = "Current Taxation Liabilities/(Assets) Data Entry "
        Me.tabpTaxPayment.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.cmbPeriod)
        Me.GroupBox1.Controls.Add(Me.lblPeriod)
        Me.GroupBox1.Controls.Add(Me.cmbYear)
        Me.GroupBox1.Controls.Add(Me.lblFinancialYear)
        Me.GroupBox1.Controls.Add(Me.txtTaxDeducted)
        Me.GroupBox1.Controls.Add(Me.txtBalanceBF)
        Me.GroupBox1.Controls.Add(Me.lblBalanceBF)
        Me.GroupBox1.Controls.Add(Me.lblBalanceCF)
        Me.GroupBox1.Controls.Add(Me.txtUnderProvision)
        Me.GroupBox1.Controls.Add(Me.lblHistoricalAdj)
        Me.GroupBox1.Controls.Add(Me.lblUnderProvision)
        Me.GroupBox1.Controls.Add(Me.lblPaymentRecovery)
        Me.GroupBox1.Controls.Add(Me.txtBalanceCF)
        Me.GroupBox1.Controls.Add(Me.lblTotal)
        Me.GroupBox1.Controls.Add(Me.lblCurrentYearProvision)
        Me.GroupBox1.Controls.Add(Me.lblTaxDeducted)
        Me.GroupBox1.Controls.Add(Me.txtCurrentYearProvision)
        Me.GroupBox1.Controls.Add(Me.txtHistoricalAdj)
        Me.GroupBox1.Controls.Add(Me.txtTotal)
        Me.GroupBox1.Controls.Add(Me.txtPaymentRecovery)
        Me.GroupBox1.Location = New System.Drawing.Point(10, 9)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(588, 305)
        Me.GroupBox1.TabIndex = 25
        Me.GroupBox1.TabStop = False
        '
        'cmbPeriod
        '
        Me.cmbPeriod.BackColor = System.Drawing.Color.AliceBlue
        Me.cmbPeriod.FormattingEnabled = True
        Me.cmbPeriod.Location = New System.Drawing.Point(232, 37)
        Me.cmbPeriod.Name = "cmbPeriod"
        Me.cmbPeriod.Size = New System.Drawing.Size(100, 23)
        Me.cmbPeriod.TabIndex = 70
        Me.cmbPeriod.Tag = "FiscalMonth"
        '
        'lblPeriod
        '
        Me.lblPeriod.AutoSize = True
        Me.lblPeriod.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPeriod.Location = New System.Drawing.Point(19, 43)
        Me.lblPeriod.Name = "lblPeriod"
        Me.lblPeriod.Size = New System.Drawing.Size(43, 15)
        Me.lblPeriod.TabIndex = 69
        Me.lblPeriod.Text = "Period"
        '
        'cmbYear
        '
        Me.cmbYear.BackColor = System.Drawing.Color.AliceBlue
        Me.cmbYear.Enabled = False
        Me.cmbYear.FormattingEnabled = True
        Me.cmbYear.Location = New System.Drawing.Point(232, 10)
        Me.cmbYear.Name = "cmbYear"
        Me.cmbYear.Size = New System.Drawing.Size(100, 23)
        Me.cmbYear.TabIndex = 1
        Me.cmbYear.Tag = "FiscalYear"
        '
        'lblFinancialYear
        '
        Me.lblFinancialYear.AutoSize = True
        Me.lblFinancialYear.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFinancialYear.Location = New System.Drawing.Point(19, 16)
        Me.lblFinancialYear.Name = "lblFinancialYear"
        Me.lblFinancialYear.Size = New System.Drawing.Size(85, 15)
        Me.lblFinancialYear.TabIndex = 58
        Me.lblFinancialYear.Text = "Financial Year"
        '
        'txtTaxDeducted
        '
        Me.txtTaxDeducted.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtTaxDeducted.DataType = "integer"
        Me.txtTaxDeducted.DecimalPoint = CType(0, Short)
        Me.txtTaxDeducted.Enabled = False
        Me.txtTaxDeducted.Location = New System.Drawing.Point(232, 209)
        Me.txtTaxDeducted.Name = "txtTaxDeducted"
        Me.txtTaxDeducted.Size = New System.Drawing.Size(100, 21)
        Me.txtTaxDeducted.TabIndex = 6
        Me.txtTaxDeducted.Text = "0"
        Me.txtTaxDeducted.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Trx_CurrentTaxLiabilities
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(632, 395)
        Me.Controls.Add(Me.tabTaxPaymentOther)
        Me.Controls.Add(Me.tsTaxLiabilities)
        Me.Name = "Trx_CurrentTaxLiabilities"
        Me.Text = "Current Taxation Liabilities/(Assets) Schedule Q"
        Me.tsTaxLiabilities.ResumeLayout(False)
        Me.tsTaxLiabilities.PerformLayout()
        Me.tabTaxPaymentOther.ResumeLayout(False)
        Me.tabpSummary.ResumeLayout(False)
        CType(Me.dgTaxPaymentOther, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabpTaxPayment.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtUnderProvision As FMergeControl.FMerge_NumberBox
    Friend WithEvents lblUnderProvision As System.Windows.Forms.Label
    Friend WithEvents txtBalanceCF As FMergeControl.FMerge_NumberBox
    Friend WithEvents lblBalanceCF As System.Windows.Forms.Label
    Friend WithEvents txtCurrentYearProvision As FMergeControl.FMerge_NumberBox
    Friend WithEvents txtTotal As FMergeControl.FMerge_NumberBox
    Friend WithEvents txtPaymentRecovery As FMergeControl.FMerge_NumberBox
    Friend WithEvents txtHistoricalAdj As FMergeControl.FMerge_NumberBox
    Friend WithEvents txtBalanceBF As FMergeControl.FMerge_NumberBox
    Friend WithEvents lblTaxDeducted As System.Windows.Forms.Label
    Friend WithEvents lblCurrentYearProvision As System.Windows.Forms.Label
    Friend WithEvents lblTotal As System.Windows.Forms.Label
    Friend WithEvents lblPaymentRecovery As System.Windows.Forms.Label
    Friend WithEvents lblHistoricalAdj As System.Windows.Forms.Label
    Friend WithEvents lblBalanceBF As System.Windows.Forms.Label
    Friend WithEvents tsTaxLiabilities As System.Windows.Forms.ToolStrip
    Friend WithEvents NewToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents SaveToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents DeleteToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents toolStripSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents toolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CloseToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents HelpToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents tabpSummary As System.Windows.Forms.TabPage
    Friend WithEvents dgTaxPaymentOther As FMergeControl.FMerge_DataGridView
    Friend WithEvents tabpTaxPayment As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents tabTaxPaymentOther As FMergeControl.FMerge_TabControl
    Friend WithEvents txtTaxDeducted As FMergeControl.FMerge_NumberBox
    Friend WithEvents cmbYear As FMergeControl.FMerge_ComboBox
    Friend WithEvents lblFinancialYear As System.Windows.Forms.Label
    Friend WithEvents cmbPeriod As FMergeControl.FMerge_ComboBox
    Friend WithEvents lblPeriod As System.Windows.Forms.Label
End Class
