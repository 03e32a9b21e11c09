Partial Class M_QualifyingAndNon
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(M_QualifyingAndNon))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.tsQualifyingAndNon = New System.Windows.Forms.ToolStrip()
        Me.NewToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.SaveToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.DeleteToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.toolStripSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.toolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.CloseToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.HelpToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.tabQualifyingAndNon = New FMergeControl.FMerge_TabControl(Me.components)
        Me.tabpSummary = New System.Windows.Forms.TabPage()
        Me.chkAllPeriod = New System.Windows.Forms.CheckBox()
        Me.chkAllSubCat = New System.Windows.Forms.CheckBox()
        Me.lblP = New System.Windows.Forms.Label()
        Me.lblSCat = New System.Windows.Forms.Label()
        Me.lblMCat = New System.Windows.Forms.Label()
        Me.cboPeriod = New FMergeControl.FMerge_ComboBox()
        Me.cboSCat = New FMergeControl.FMerge_ComboBox()
        Me.cboMCat = New FMergeControl.FMerge_ComboBox()
        Me.dgNonDeductibleExpenses = New FMergeControl.FMerge_DataGridView(Me.components)
        Me.tabpQualifyingAndNon = New System.Windows.Forms.TabPage()
        Me.cmbSubCat = New FMergeControl.FMerge_ComboBox()
        Me.cmbMainCat = New FMergeControl.FMerge_ComboBox()
        Me.cmbType = New FMergeControl.FMerge_ComboBox()
        Me.tabQualiDetails = New System.Windows.Forms.TabControl()
        Me.tabAtCost = New System.Windows.Forms.TabPage()
        Me.txtNonQualiACTransfer = New FMergeControl.FMerge_NumberBox()
        Me.lblNonACTransfer = New System.Windows.Forms.Label()
        Me.txtNonQualiACDisposal = New FMergeControl.FMerge_NumberBox()
        Me.lblNonACDisposal = New System.Windows.Forms.Label()
        Me.txtQualiACTransfer = New FMergeControl.FMerge_NumberBox()
        Me.lblQualiACTransfer = New System.Windows.Forms.Label()
        Me.txtQualiACDisposal = New FMergeControl.FMerge_NumberBox()
        Me.lblQualiACDisposal = New System.Windows.Forms.Label()
        Me.txtNonQualiACBalCF = New FMergeControl.FMerge_NumberBox()
        Me.lblNonACBalCF = New System.Windows.Forms.Label()
        Me.txtNonQualiACAdditions = New FMergeControl.FMerge_NumberBox()
        Me.lblNonACAdditions = New System.Windows.Forms.Label()
        Me.txtNonQualiACHistoricalAdj = New FMergeControl.FMerge_NumberBox()
        Me.lblNonACHistoricalAdj = New System.Windows.Forms.Label()
        Me.txtNonQualiACBalBF = New FMergeControl.FMerge_NumberBox()
        Me.lblNonACBalBF = New System.Windows.Forms.Label()
        Me.lblNonQualifying = New System.Windows.Forms.Label()
        Me.lblQualifying = New System.Windows.Forms.Label()
        Me.txtQualiACBalCF = New FMergeControl.FMerge_NumberBox()
        Me.lblQualiACBalCF = New System.Windows.Forms.Label()
        Me.txtQualiACAdditions = New FMergeControl.FMerge_NumberBox()
        Me.lblQualiACAdditions = New System.Windows.Forms.Label()
        Me.txtQualiACHistoricalAdj = New FMergeControl.FMerge_NumberBox()
        Me.lblQualiACHistoricalAdj = New System.Windows.Forms.Label()
        Me.txtQualiACBalBF = New FMergeControl.FMerge_NumberBox()
        Me.lblQualiACBalBF = New System.Windows.Forms.Label()
        Me.tabDep = New System.Windows.Forms.TabPage()
        Me.btnQualiPercent = New System.Windows.Forms.Button()
        Me.txtNonQualiDepTransfer = New FMergeControl.FMerge_NumberBox()
        Me.lblNonQualiDepTransfer = New System.Windows.Forms.Label()
        Me.txtNonQualiDepDisposal = New FMergeControl.FMerge_NumberBox()
        Me.lblNonQualiDepDisposal = New System.Windows.Forms.Label()
        Me.txtQualiDepTransfer = New FMergeControl.FMerge_NumberBox()
        Me.lblQualiDepTransfer = New System.Windows.Forms.Label()
        Me.txtQualiDepDisposal = New FMergeControl.FMerge_NumberBox()
        Me.lblQualiDepDisposal = New System.Windows.Forms.Label()
        Me.txtNonQualiDepBalCF = New FMergeControl.FMerge_NumberBox()
        Me.lblNonQualiDepBalCF = New System.Windows.Forms.Label()
        Me.txtNonQualiDepAdditions = New FMergeControl.FMerge_NumberBox()
        Me.lblNonQualiDepAdditions = New System.Windows.Forms.Label()
        Me.txtNonQualiDepHistoricalAdj = New FMergeControl.FMerge_NumberBox()
        Me.lblNonQualiDepHistoricalAdj = New System.Windows.Forms.Label()
        Me.txtNonQualiDepBalBF = New FMergeControl.FMerge_NumberBox()
        Me.lblNonQualiDepBalBF = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtQualiDepBalCF = New FMergeControl.FMerge_NumberBox()
        Me.lblQualiDepBalCF = New System.Windows.Forms.Label()
        Me.txtQualiDepAdditions = New FMergeControl.FMerge_NumberBox()
        Me.lblQualiDepAdditions = New System.Windows.Forms.Label()
        Me.txtQualiDepHistoricalAdj = New FMergeControl.FMerge_NumberBox()
        Me.lblQualiDepHistoricalAdj = New System.Windows.Forms.Label()
        Me.txtQualiDepBalBF = New FMergeControl.FMerge_NumberBox()
        Me.lblQualiDepBalBF = New System.Windows.Forms.Label()
        Me.lblType = New System.Windows.Forms.Label()
        Me.lblSubCat = New System.Windows.Forms.Label()
        Me.cmbYear = New FMergeControl.FMerge_ComboBox()
        Me.lblYear = New System.Windows.Forms.Label()
        Me.lblMainCat = New System.Windows.Forms.Label()
        Me.cmbPeriod = New FMergeControl.FMerge_ComboBox()
        Me.lblPeriod = New System.Windows.Forms.Label()
        Me.tsQualifyingAndNon.SuspendLayout()
        Me.tabQualifyingAndNon.SuspendLayout()
        Me.tabpSummary.SuspendLayout()
        CType(Me.dgNonDeductibleExpenses, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabpQualifyingAndNon.SuspendLayout()
        Me.tabQualiDetails.SuspendLayout()
        Me.tabAtCost.SuspendLayout()
        Me.tabDep.SuspendLayout()
        Me.SuspendLayout()
        '
        'tsQualifyingAndNon
        '
        Me.tsQualifyingAndNon.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NewToolStripButton, Me.SaveToolStripButton, Me.DeleteToolStripButton, Me.toolStripSeparator, Me.toolStripSeparator1, Me.CloseToolStripButton, Me.HelpToolStripButton})
        Me.tsQualifyingAndNon.Location = New System.Drawing.Point(0, 0)
        Me.tsQualifyingAndNon.Name = "tsQualifyingAndNon"
        Me.tsQualifyingAndNon.Size = New System.Drawing.Size(632, 36)
        Me.tsQualifyingAndNon.TabIndex = 13
        Me.tsQualifyingAndNon.Text = "ToolStrip1"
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
        'tabQualifyingAndNon
        '
        Me.tabQualifyingAndNon.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tabQualifyingAndNon.Controls.Add(Me.tabpSummary)
        Me.tabQualifyingAndNon.Controls.Add(Me.tabpQualifyingAndNon)
        Me.tabQualifyingAndNon.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.tabQualifyingAndNon.Location = New System.Drawing.Point(0, 39)
        Me.tabQualifyingAndNon.Name = "tabQualifyingAndNon"
        Me.tabQualifyingAndNon.SelectedIndex = 0
        Me.tabQualifyingAndNon.Size = New System.Drawing.Size(632, 492)
        Me.tabQualifyingAndNon.TabIndex = 21
        Me.tabQualifyingAndNon.TabStop = False
        Me.tabQualifyingAndNon.ToolBar = Me.tsQualifyingAndNon
        '
        'tabpSummary
        '
        Me.tabpSummary.Controls.Add(Me.chkAllPeriod)
        Me.tabpSummary.Controls.Add(Me.chkAllSubCat)
        Me.tabpSummary.Controls.Add(Me.lblP)
        Me.tabpSummary.Controls.Add(Me.lblSCat)
        Me.tabpSummary.Controls.Add(Me.lblMCat)
        Me.tabpSummary.Controls.Add(Me.cboPeriod)
        Me.tabpSummary.Controls.Add(Me.cboSCat)
        Me.tabpSummary.Controls.Add(Me.cboMCat)
        Me.tabpSummary.Controls.Add(Me.dgNonDeductibleExpenses)
        Me.tabpSummary.Location = New System.Drawing.Point(4, 24)
        Me.tabpSummary.Name = "tabpSummary"
        Me.tabpSummary.Padding = New System.Windows.Forms.Padding(3)
        Me.tabpSummary.Size = New System.Drawing.Size(624, 464)
        Me.tabpSummary.TabIndex = 0
        Me.tabpSummary.Text = "Summary"
        Me.tabpSummary.UseVisualStyleBackColor = True
        '
        'chkAllPeriod
        '
        Me.chkAllPeriod.AutoSize = True
        Me.chkAllPeriod.Location = New System.Drawing.Point(491, 46)
        Me.chkAllPeriod.Name = "chkAllPeriod"
        Me.chkAllPeriod.Size = New System.Drawing.Size(112, 19)
        Me.chkAllPeriod.TabIndex = 12
        Me.chkAllPeriod.Text = "Show All Period"
        Me.chkAllPeriod.UseVisualStyleBackColor = True
        '
        'chkAllSubCat
        '
        Me.chkAllSubCat.AutoSize = True
        Me.chkAllSubCat.Location = New System.Drawing.Point(315, 46)
        Me.chkAllSubCat.Name = "chkAllSubCat"
        Me.chkAllSubCat.Size = New System.Drawing.Size(149, 19)
        Me.chkAllSubCat.TabIndex = 11
        Me.chkAllSubCat.Text = "Show All Sub Category"
        Me.chkAllSubCat.UseVisualStyleBackColor = True
        '
        'lblP
        '
        Me.lblP.AutoSize = True
        Me.lblP.Location = New System.Drawing.Point(312, 17)
        Me.lblP.Name = "lblP"
        Me.lblP.Size = New System.Drawing.Size(43, 15)
        Me.lblP.TabIndex = 10
        Me.lblP.Text = "Period"
        '
        'lblSCat
        '
        Me.lblSCat.AutoSize = True
        Me.lblSCat.Location = New System.Drawing.Point(8, 45)
        Me.lblSCat.Name = "lblSCat"
        Me.lblSCat.Size = New System.Drawing.Size(80, 15)
        Me.lblSCat.TabIndex = 9
        Me.lblSCat.Text = "Sub Category"
        '
        'lblMCat
        '
        Me.lblMCat.AutoSize = True
        Me.lblMCat.Location = New System.Drawing.Point(8, 16)
        Me.lblMCat.Name = "lblMCat"
        Me.lblMCat.Size = New System.Drawing.Size(86, 15)
        Me.lblMCat.TabIndex = 8
        Me.lblMCat.Text = "Main Category"
        '
        'cboPeriod
        '
        Me.cboPeriod.FormattingEnabled = True
        Me.cboPeriod.Location = New System.Drawing.Point(361, 13)
        Me.cboPeriod.Name = "cboPeriod"
        Me.cboPeriod.Size = New System.Drawing.Size(130, 23)
        Me.cboPeriod.TabIndex = 7
        Me.cboPeriod.Tag = "FiscalMonth"
        '
        'cboSCat
        '
        Me.cboSCat.FormattingEnabled = True
        Me.cboSCat.Location = New System.Drawing.Point(100, 42)
        Me.cboSCat.Name = "cboSCat"
        Me.cboSCat.Size = New System.Drawing.Size(188, 23)
        Me.cboSCat.TabIndex = 6
        Me.cboSCat.Tag = "Description"
        '
        'cboMCat
        '
        Me.cboMCat.FormattingEnabled = True
        Me.cboMCat.Location = New System.Drawing.Point(100, 13)
        Me.cboMCat.Name = "cboMCat"
        Me.cboMCat.Size = New System.Drawing.Size(188, 23)
        Me.cboMCat.TabIndex = 5
        Me.cboMCat.Tag = "Description"
        '
        'dgNonDeductibleExpenses
        '
        Me.dgNonDeductibleExpenses.AllowUserToAddRows = False
        Me.dgNonDeductibleExpenses.AllowUserToDeleteRows = False
        Me.dgNonDeductibleExpenses.AllowUserToResizeColumns = False
        Me.dgNonDeductibleExpenses.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.White
        Me.dgNonDeductibleExpenses.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgNonDeductibleExpenses.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgNonDeductibleExpenses.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.dgNonDeductibleExpenses.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgNonDeductibleExpenses.DefaultCellStyle = DataGridViewCellStyle2
        Me.dgNonDeductibleExpenses.Location = New System.Drawing.Point(3, 71)
        Me.dgNonDeductibleExpenses.Name = "dgNonDeductibleExpenses"
        Me.dgNonDeductibleExpenses.ReadOnly = True
        Me.dgNonDeductibleExpenses.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgNonDeductibleExpenses.Size = New System.Drawing.Size(618, 390)
        Me.dgNonDeductibleExpenses.TabIndex = 4
        Me.dgNonDeductibleExpenses.TabStop = False
        '
        'tabpQualifyingAndNon
        '
        Me.tabpQualifyingAndNon.Controls.Add(Me.cmbSubCat)
        Me.tabpQualifyingAndNon.Controls.Add(Me.cmbMainCat)
        Me.tabpQualifyingAndNon.Controls.Add(Me.cmbType)
        Me.tabpQualifyingAndNon.Controls.Add(Me.tabQualiDetails)
        Me.tabpQualifyingAndNon.Controls.Add(Me.lblType)
        Me.tabpQualifyingAndNon.Controls.Add(Me.lblSubCat)
        Me.tabpQualifyingAndNon.Controls.Add(Me.cmbYear)
        Me.tabpQualifyingAndNon.Controls.Add(Me.lblYear)
        Me.tabpQualifyingAndNon.Controls.Add(Me.lblMainCat)
        Me.tabpQualifyingAndNon.Controls.Add(Me.cmbPeriod)
        Me.tabpQualifyingAndNon.Controls.Add(Me.lblPeriod)
        Me.tabpQualifyingAndNon.Location = New System.Drawing.Point(4, 24)
        Me.tabpQualifyingAndNon.Name = "tabpQualifyingAndNon"
        Me.tabpQualifyingAndNon.Padding = New System.Windows.Forms.Padding(3)
        Me.tabpQualifyingAndNon.Size = New System.Drawing.Size(624, 464)
        Me.tabpQualifyingAndNon.TabIndex = 1
        Me.tabpQualifyingAndNon.Text = "Opening Balance Adjustments / Additions Data Entry"
        Me.tabpQualifyingAndNon.UseVisualStyleBackColor = True
        '
        'cmbSubCat
        '
        Me.cmbSubCat.BackColor = System.Drawing.Color.AliceBlue
        Me.cmbSubCat.FormattingEnabled = True
        Me.cmbSubCat.Location = New System.Drawing.Point(402, 48)
        Me.cmbSubCat.Name = "cmbSubCat"
        Me.cmbSubCat.Size = New System.Drawing.Size(185, 23)
        Me.cmbSubCat.TabIndex = 18
        Me.cmbSubCat.Tag = "Description"
        '
        'cmbMainCat
        '
        Me.cmbMainCat.BackColor = System.Drawing.Color.AliceBlue
        Me.cmbMainCat.FormattingEnabled = True
        Me.cmbMainCat.Location = New System.Drawing.Point(121, 50)
        Me.cmbMainCat.Name = "cmbMainCat"
        Me.cmbMainCat.Size = New System.Drawing.Size(185, 23)
        Me.cmbMainCat.TabIndex = 17
        Me.cmbMainCat.Tag = "Description"
        '
        'cmbType
        '
        Me.cmbType.BackColor = System.Drawing.Color.AliceBlue
        Me.cmbType.Enabled = False
        Me.cmbType.FormattingEnabled = True
        Me.cmbType.Location = New System.Drawing.Point(121, 83)
        Me.cmbType.Name = "cmbType"
        Me.cmbType.Size = New System.Drawing.Size(185, 23)
        Me.cmbType.TabIndex = 16
        Me.cmbType.Tag = "Description"
        '
        'tabQualiDetails
        '
        Me.tabQualiDetails.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tabQualiDetails.Controls.Add(Me.tabAtCost)
        Me.tabQualiDetails.Controls.Add(Me.tabDep)
        Me.tabQualiDetails.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tabQualiDetails.Location = New System.Drawing.Point(6, 132)
        Me.tabQualiDetails.Name = "tabQualiDetails"
        Me.tabQualiDetails.SelectedIndex = 0
        Me.tabQualiDetails.Size = New System.Drawing.Size(610, 326)
        Me.tabQualiDetails.TabIndex = 5
        Me.tabQualiDetails.TabStop = False
        '
        'tabAtCost
        '
        Me.tabAtCost.Controls.Add(Me.txtNonQualiACTransfer)
        Me.tabAtCost.Controls.Add(Me.lblNonACTransfer)
        Me.tabAtCost.Controls.Add(Me.txtNonQualiACDisposal)
        Me.tabAtCost.Controls.Add(Me.lblNonACDisposal)
        Me.tabAtCost.Controls.Add(Me.txtQualiACTransfer)
        Me.tabAtCost.Controls.Add(Me.lblQualiACTransfer)
        Me.tabAtCost.Controls.Add(Me.txtQualiACDisposal)
        Me.tabAtCost.Controls.Add(Me.lblQualiACDisposal)
        Me.tabAtCost.Controls.Add(Me.txtNonQualiACBalCF)
        Me.tabAtCost.Controls.Add(Me.lblNonACBalCF)
        Me.tabAtCost.Controls.Add(Me.txtNonQualiACAdditions)
        Me.tabAtCost.Controls.Add(Me.lblNonACAdditions)
        Me.tabAtCost.Controls.Add(Me.txtNonQualiACHistoricalAdj)
        Me.tabAtCost.Controls.Add(Me.lblNonACHistoricalAdj)
        Me.tabAtCost.Controls.Add(Me.txtNonQualiACBalBF)
        Me.tabAtCost.Controls.Add(Me.lblNonACBalBF)
        Me.tabAtCost.Controls.Add(Me.lblNonQualifying)
        Me.tabAtCost.Controls.Add(Me.lblQualifying)
        Me.tabAtCost.Controls.Add(Me.txtQualiACBalCF)
        Me.tabAtCost.Controls.Add(Me.lblQualiACBalCF)
        Me.tabAtCost.Controls.Add(Me.txtQualiACAdditions)
        Me.tabAtCost.Controls.Add(Me.lblQualiACAdditions)
        Me.tabAtCost.Controls.Add(Me.txtQualiACHistoricalAdj)
        Me.tabAtCost.Controls.Add(Me.lblQualiACHistoricalAdj)
        Me.tabAtCost.Controls.Add(Me.txtQualiACBalBF)
        Me.tabAtCost.Controls.Add(Me.lblQualiACBalBF)
        Me.tabAtCost.Location = New System.Drawing.Point(4, 24)
        Me.tabAtCost.Name = "tabAtCost"
        Me.tabAtCost.Padding = New System.Windows.Forms.Padding(3)
        Me.tabAtCost.Size = New System.Drawing.Size(602, 298)
        Me.tabAtCost.TabIndex = 0
        Me.tabAtCost.Text = "At Cost/Valuation"
        Me.tabAtCost.UseVisualStyleBackColor = True
        '
        'txtNonQualiACTransfer
        '
        Me.txtNonQualiACTransfer.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtNonQualiACTransfer.DataType = "integer"
        Me.txtNonQualiACTransfer.DecimalPoint = CType(0, Short)
        Me.txtNonQualiACTransfer.Enabled = False
        Me.txtNonQualiACTransfer.Location = New System.Drawing.Point(465, 164)
        Me.txtNonQualiACTransfer.Name = "txtNonQualiACTransfer"
        Me.txtNonQualiACTransfer.Size = New System.Drawing.Size(100, 21)
        Me.txtNonQualiACTransfer.TabIndex = 16
        Me.txtNonQualiACTransfer.Text = "0"
        Me.txtNonQualiACTransfer.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblNonACTransfer
        '
        Me.lblNonACTransfer.AutoSize = True
        Me.lblNonACTransfer.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lblNonACTransfer.Location = New System.Drawing.Point(310, 169)
        Me.lblNonACTransfer.Name = "lblNonACTransfer"
        Me.lblNonACTransfer.Size = New System.Drawing.Size(52, 15)
        Me.lblNonACTransfer.TabIndex = 85
        Me.lblNonACTransfer.Text = "Transfer"
        '
        'txtNonQualiACDisposal
        '
        Me.txtNonQualiACDisposal.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtNonQualiACDisposal.DataType = "integer"
        Me.txtNonQualiACDisposal.DecimalPoint = CType(0, Short)
        Me.txtNonQualiACDisposal.Enabled = False
        Me.txtNonQualiACDisposal.Location = New System.Drawing.Point(465, 137)
        Me.txtNonQualiACDisposal.Name = "txtNonQualiACDisposal"
        Me.txtNonQualiACDisposal.Size = New System.Drawing.Size(100, 21)
        Me.txtNonQualiACDisposal.TabIndex = 15
        Me.txtNonQualiACDisposal.Tag = "Disposal"
        Me.txtNonQualiACDisposal.Text = "0"
        Me.txtNonQualiACDisposal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblNonACDisposal
        '
        Me.lblNonACDisposal.AutoSize = True
        Me.lblNonACDisposal.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lblNonACDisposal.Location = New System.Drawing.Point(310, 142)
        Me.lblNonACDisposal.Name = "lblNonACDisposal"
        Me.lblNonACDisposal.Size = New System.Drawing.Size(55, 15)
        Me.lblNonACDisposal.TabIndex = 83
        Me.lblNonACDisposal.Text = "Disposal"
        '
        'txtQualiACTransfer
        '
        Me.txtQualiACTransfer.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtQualiACTransfer.DataType = "integer"
        Me.txtQualiACTransfer.DecimalPoint = CType(0, Short)
        Me.txtQualiACTransfer.Enabled = False
        Me.txtQualiACTransfer.Location = New System.Drawing.Point(177, 163)
        Me.txtQualiACTransfer.Name = "txtQualiACTransfer"
        Me.txtQualiACTransfer.Size = New System.Drawing.Size(100, 21)
        Me.txtQualiACTransfer.TabIndex = 10
        Me.txtQualiACTransfer.Text = "0"
        Me.txtQualiACTransfer.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblQualiACTransfer
        '
        Me.lblQualiACTransfer.AutoSize = True
        Me.lblQualiACTransfer.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lblQualiACTransfer.Location = New System.Drawing.Point(22, 168)
        Me.lblQualiACTransfer.Name = "lblQualiACTransfer"
        Me.lblQualiACTransfer.Size = New System.Drawing.Size(52, 15)
        Me.lblQualiACTransfer.TabIndex = 81
        Me.lblQualiACTransfer.Text = "Transfer"
        '
        'txtQualiACDisposal
        '
        Me.txtQualiACDisposal.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtQualiACDisposal.DataType = "integer"
        Me.txtQualiACDisposal.DecimalPoint = CType(0, Short)
        Me.txtQualiACDisposal.Enabled = False
        Me.txtQualiACDisposal.Location = New System.Drawing.Point(177, 136)
        Me.txtQualiACDisposal.Name = "txtQualiACDisposal"
        Me.txtQualiACDisposal.Size = New System.Drawing.Size(100, 21)
        Me.txtQualiACDisposal.TabIndex = 9
        Me.txtQualiACDisposal.Tag = "Disposal"
        Me.txtQualiACDisposal.Text = "0"
        Me.txtQualiACDisposal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblQualiACDisposal
        '
        Me.lblQualiACDisposal.AutoSize = True
        Me.lblQualiACDisposal.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lblQualiACDisposal.Location = New System.Drawing.Point(22, 141)
        Me.lblQualiACDisposal.Name = "lblQualiACDisposal"
        Me.lblQualiACDisposal.Size = New System.Drawing.Size(55, 15)
        Me.lblQualiACDisposal.TabIndex = 79
        Me.lblQualiACDisposal.Text = "Disposal"
        '
        'txtNonQualiACBalCF
        '
        Me.txtNonQualiACBalCF.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtNonQualiACBalCF.DataType = "integer"
        Me.txtNonQualiACBalCF.DecimalPoint = CType(0, Short)
        Me.txtNonQualiACBalCF.Enabled = False
        Me.txtNonQualiACBalCF.Location = New System.Drawing.Point(465, 191)
        Me.txtNonQualiACBalCF.Name = "txtNonQualiACBalCF"
        Me.txtNonQualiACBalCF.Size = New System.Drawing.Size(100, 21)
        Me.txtNonQualiACBalCF.TabIndex = 17
        Me.txtNonQualiACBalCF.Text = "0"
        Me.txtNonQualiACBalCF.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblNonACBalCF
        '
        Me.lblNonACBalCF.AutoSize = True
        Me.lblNonACBalCF.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lblNonACBalCF.Location = New System.Drawing.Point(310, 198)
        Me.lblNonACBalCF.Name = "lblNonACBalCF"
        Me.lblNonACBalCF.Size = New System.Drawing.Size(73, 15)
        Me.lblNonACBalCF.TabIndex = 77
        Me.lblNonACBalCF.Text = "Balance C/F"
        '
        'txtNonQualiACAdditions
        '
        Me.txtNonQualiACAdditions.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtNonQualiACAdditions.DataType = "integer"
        Me.txtNonQualiACAdditions.DecimalPoint = CType(0, Short)
        Me.txtNonQualiACAdditions.Location = New System.Drawing.Point(465, 109)
        Me.txtNonQualiACAdditions.Name = "txtNonQualiACAdditions"
        Me.txtNonQualiACAdditions.Size = New System.Drawing.Size(100, 21)
        Me.txtNonQualiACAdditions.TabIndex = 14
        Me.txtNonQualiACAdditions.Tag = "Addition"
        Me.txtNonQualiACAdditions.Text = "0"
        Me.txtNonQualiACAdditions.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblNonACAdditions
        '
        Me.lblNonACAdditions.AutoSize = True
        Me.lblNonACAdditions.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lblNonACAdditions.Location = New System.Drawing.Point(310, 116)
        Me.lblNonACAdditions.Name = "lblNonACAdditions"
        Me.lblNonACAdditions.Size = New System.Drawing.Size(57, 15)
        Me.lblNonACAdditions.TabIndex = 75
        Me.lblNonACAdditions.Text = "Additions"
        '
        'txtNonQualiACHistoricalAdj
        '
        Me.txtNonQualiACHistoricalAdj.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtNonQualiACHistoricalAdj.DataType = "integer"
        Me.txtNonQualiACHistoricalAdj.DecimalPoint = CType(0, Short)
        Me.txtNonQualiACHistoricalAdj.Location = New System.Drawing.Point(465, 56)
        Me.txtNonQualiACHistoricalAdj.Name = "txtNonQualiACHistoricalAdj"
        Me.txtNonQualiACHistoricalAdj.Size = New System.Drawing.Size(100, 21)
        Me.txtNonQualiACHistoricalAdj.TabIndex = 13
        Me.txtNonQualiACHistoricalAdj.Tag = "HistoricalAdjustment"
        Me.txtNonQualiACHistoricalAdj.Text = "0"
        Me.txtNonQualiACHistoricalAdj.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblNonACHistoricalAdj
        '
        Me.lblNonACHistoricalAdj.AutoSize = True
        Me.lblNonACHistoricalAdj.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lblNonACHistoricalAdj.Location = New System.Drawing.Point(310, 59)
        Me.lblNonACHistoricalAdj.Name = "lblNonACHistoricalAdj"
        Me.lblNonACHistoricalAdj.Size = New System.Drawing.Size(122, 15)
        Me.lblNonACHistoricalAdj.TabIndex = 73
        Me.lblNonACHistoricalAdj.Text = "Historical Adjustmnet"
        '
        'txtNonQualiACBalBF
        '
        Me.txtNonQualiACBalBF.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtNonQualiACBalBF.DataType = "integer"
        Me.txtNonQualiACBalBF.DecimalPoint = CType(0, Short)
        Me.txtNonQualiACBalBF.Enabled = False
        Me.txtNonQualiACBalBF.Location = New System.Drawing.Point(465, 82)
        Me.txtNonQualiACBalBF.Name = "txtNonQualiACBalBF"
        Me.txtNonQualiACBalBF.Size = New System.Drawing.Size(100, 21)
        Me.txtNonQualiACBalBF.TabIndex = 12
        Me.txtNonQualiACBalBF.Text = "0"
        Me.txtNonQualiACBalBF.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblNonACBalBF
        '
        Me.lblNonACBalBF.AutoSize = True
        Me.lblNonACBalBF.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lblNonACBalBF.Location = New System.Drawing.Point(312, 86)
        Me.lblNonACBalBF.Name = "lblNonACBalBF"
        Me.lblNonACBalBF.Size = New System.Drawing.Size(73, 15)
        Me.lblNonACBalBF.TabIndex = 71
        Me.lblNonACBalBF.Text = "Balance B/F"
        '
        'lblNonQualifying
        '
        Me.lblNonQualifying.BackColor = System.Drawing.Color.RoyalBlue
        Me.lblNonQualifying.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNonQualifying.ForeColor = System.Drawing.SystemColors.ButtonFace
        Me.lblNonQualifying.Location = New System.Drawing.Point(312, 30)
        Me.lblNonQualifying.Name = "lblNonQualifying"
        Me.lblNonQualifying.Size = New System.Drawing.Size(253, 23)
        Me.lblNonQualifying.TabIndex = 70
        Me.lblNonQualifying.Text = "Non Qualifying"
        Me.lblNonQualifying.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblQualifying
        '
        Me.lblQualifying.BackColor = System.Drawing.Color.RoyalBlue
        Me.lblQualifying.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblQualifying.ForeColor = System.Drawing.SystemColors.ButtonFace
        Me.lblQualifying.Location = New System.Drawing.Point(22, 30)
        Me.lblQualifying.Name = "lblQualifying"
        Me.lblQualifying.Size = New System.Drawing.Size(255, 23)
        Me.lblQualifying.TabIndex = 69
        Me.lblQualifying.Text = "Qualifying"
        Me.lblQualifying.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtQualiACBalCF
        '
        Me.txtQualiACBalCF.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtQualiACBalCF.DataType = "integer"
        Me.txtQualiACBalCF.DecimalPoint = CType(0, Short)
        Me.txtQualiACBalCF.Enabled = False
        Me.txtQualiACBalCF.Location = New System.Drawing.Point(177, 192)
        Me.txtQualiACBalCF.Name = "txtQualiACBalCF"
        Me.txtQualiACBalCF.Size = New System.Drawing.Size(100, 21)
        Me.txtQualiACBalCF.TabIndex = 11
        Me.txtQualiACBalCF.Text = "0"
        Me.txtQualiACBalCF.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblQualiACBalCF
        '
        Me.lblQualiACBalCF.AutoSize = True
        Me.lblQualiACBalCF.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lblQualiACBalCF.Location = New System.Drawing.Point(22, 197)
        Me.lblQualiACBalCF.Name = "lblQualiACBalCF"
        Me.lblQualiACBalCF.Size = New System.Drawing.Size(73, 15)
        Me.lblQualiACBalCF.TabIndex = 67
        Me.lblQualiACBalCF.Text = "Balance C/F"
        '
        'txtQualiACAdditions
        '
        Me.txtQualiACAdditions.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtQualiACAdditions.DataType = "integer"
        Me.txtQualiACAdditions.DecimalPoint = CType(0, Short)
        Me.txtQualiACAdditions.Location = New System.Drawing.Point(177, 109)
        Me.txtQualiACAdditions.Name = "txtQualiACAdditions"
        Me.txtQualiACAdditions.Size = New System.Drawing.Size(100, 21)
        Me.txtQualiACAdditions.TabIndex = 8
        Me.txtQualiACAdditions.Tag = "Addition"
        Me.txtQualiACAdditions.Text = "0"
        Me.txtQualiACAdditions.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblQualiACAdditions
        '
        Me.lblQualiACAdditions.AutoSize = True
        Me.lblQualiACAdditions.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lblQualiACAdditions.Location = New System.Drawing.Point(22, 114)
        Me.lblQualiACAdditions.Name = "lblQualiACAdditions"
        Me.lblQualiACAdditions.Size = New System.Drawing.Size(57, 15)
        Me.lblQualiACAdditions.TabIndex = 65
        Me.lblQualiACAdditions.Text = "Additions"
        '
        'txtQualiACHistoricalAdj
        '
        Me.txtQualiACHistoricalAdj.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtQualiACHistoricalAdj.DataType = "integer"
        Me.txtQualiACHistoricalAdj.DecimalPoint = CType(0, Short)
        Me.txtQualiACHistoricalAdj.Location = New System.Drawing.Point(177, 56)
        Me.txtQualiACHistoricalAdj.Name = "txtQualiACHistoricalAdj"
        Me.txtQualiACHistoricalAdj.Size = New System.Drawing.Size(100, 21)
        Me.txtQualiACHistoricalAdj.TabIndex = 7
        Me.txtQualiACHistoricalAdj.Tag = "HistoricalAdjustment"
        Me.txtQualiACHistoricalAdj.Text = "0"
        Me.txtQualiACHistoricalAdj.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblQualiACHistoricalAdj
        '
        Me.lblQualiACHistoricalAdj.AutoSize = True
        Me.lblQualiACHistoricalAdj.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lblQualiACHistoricalAdj.Location = New System.Drawing.Point(22, 59)
        Me.lblQualiACHistoricalAdj.Name = "lblQualiACHistoricalAdj"
        Me.lblQualiACHistoricalAdj.Size = New System.Drawing.Size(122, 15)
        Me.lblQualiACHistoricalAdj.TabIndex = 63
        Me.lblQualiACHistoricalAdj.Text = "Historical Adjustment"
        '
        'txtQualiACBalBF
        '
        Me.txtQualiACBalBF.BackColor = System.Drawing.Color.White
        Me.txtQualiACBalBF.DataType = "integer"
        Me.txtQualiACBalBF.DecimalPoint = CType(0, Short)
        Me.txtQualiACBalBF.Enabled = False
        Me.txtQualiACBalBF.Location = New System.Drawing.Point(177, 82)
        Me.txtQualiACBalBF.Name = "txtQualiACBalBF"
        Me.txtQualiACBalBF.Size = New System.Drawing.Size(100, 21)
        Me.txtQualiACBalBF.TabIndex = 6
        Me.txtQualiACBalBF.Text = "0"
        Me.txtQualiACBalBF.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblQualiACBalBF
        '
        Me.lblQualiACBalBF.AutoSize = True
        Me.lblQualiACBalBF.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lblQualiACBalBF.Location = New System.Drawing.Point(22, 86)
        Me.lblQualiACBalBF.Name = "lblQualiACBalBF"
        Me.lblQualiACBalBF.Size = New System.Drawing.Size(73, 15)
        Me.lblQualiACBalBF.TabIndex = 61
        Me.lblQualiACBalBF.Text = "Balance B/F"
        '
        'tabDep
        '
        Me.tabDep.Controls.Add(Me.btnQualiPercent)
        Me.tabDep.Controls.Add(Me.txtNonQualiDepTransfer)
        Me.tabDep.Controls.Add(Me.lblNonQualiDepTransfer)
        Me.tabDep.Controls.Add(Me.txtNonQualiDepDisposal)
        Me.tabDep.Controls.Add(Me.lblNonQualiDepDisposal)
        Me.tabDep.Controls.Add(Me.txtQualiDepTransfer)
        Me.tabDep.Controls.Add(Me.lblQualiDepTransfer)
        Me.tabDep.Controls.Add(Me.txtQualiDepDisposal)
        Me.tabDep.Controls.Add(Me.lblQualiDepDisposal)
        Me.tabDep.Controls.Add(Me.txtNonQualiDepBalCF)
        Me.tabDep.Controls.Add(Me.lblNonQualiDepBalCF)
        Me.tabDep.Controls.Add(Me.txtNonQualiDepAdditions)
        Me.tabDep.Controls.Add(Me.lblNonQualiDepAdditions)
        Me.tabDep.Controls.Add(Me.txtNonQualiDepHistoricalAdj)
        Me.tabDep.Controls.Add(Me.lblNonQualiDepHistoricalAdj)
        Me.tabDep.Controls.Add(Me.txtNonQualiDepBalBF)
        Me.tabDep.Controls.Add(Me.lblNonQualiDepBalBF)
        Me.tabDep.Controls.Add(Me.Label7)
        Me.tabDep.Controls.Add(Me.Label8)
        Me.tabDep.Controls.Add(Me.txtQualiDepBalCF)
        Me.tabDep.Controls.Add(Me.lblQualiDepBalCF)
        Me.tabDep.Controls.Add(Me.txtQualiDepAdditions)
        Me.tabDep.Controls.Add(Me.lblQualiDepAdditions)
        Me.tabDep.Controls.Add(Me.txtQualiDepHistoricalAdj)
        Me.tabDep.Controls.Add(Me.lblQualiDepHistoricalAdj)
        Me.tabDep.Controls.Add(Me.txtQualiDepBalBF)
        Me.tabDep.Controls.Add(Me.lblQualiDepBalBF)
        Me.tabDep.Location = New System.Drawing.Point(4, 24)
        Me.tabDep.Name = "tabDep"
        Me.tabDep.Padding = New System.Windows.Forms.Padding(3)
        Me.tabDep.Size = New System.Drawing.Size(602, 298)
        Me.tabDep.TabIndex = 1
        Me.tabDep.Text = "Accumulated Depreciation"
        Me.tabDep.UseVisualStyleBackColor = True
        '
        'btnQualiPercent
        '
        Me.btnQualiPercent.Image = My.Resources.Resources.sign_percentage_16
        Me.btnQualiPercent.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnQualiPercent.Location = New System.Drawing.Point(29, 3)
        Me.btnQualiPercent.Name = "btnQualiPercent"
        Me.btnQualiPercent.Size = New System.Drawing.Size(173, 23)
        Me.btnQualiPercent.TabIndex = 104
        Me.btnQualiPercent.Text = "Compute Depreciation"
        Me.btnQualiPercent.UseVisualStyleBackColor = True
        '
        'txtNonQualiDepTransfer
        '
        Me.txtNonQualiDepTransfer.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtNonQualiDepTransfer.DataType = "integer"
        Me.txtNonQualiDepTransfer.DecimalPoint = CType(0, Short)
        Me.txtNonQualiDepTransfer.Enabled = False
        Me.txtNonQualiDepTransfer.Location = New System.Drawing.Point(469, 164)
        Me.txtNonQualiDepTransfer.Name = "txtNonQualiDepTransfer"
        Me.txtNonQualiDepTransfer.Size = New System.Drawing.Size(100, 21)
        Me.txtNonQualiDepTransfer.TabIndex = 28
        Me.txtNonQualiDepTransfer.Text = "0"
        Me.txtNonQualiDepTransfer.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblNonQualiDepTransfer
        '
        Me.lblNonQualiDepTransfer.AutoSize = True
        Me.lblNonQualiDepTransfer.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lblNonQualiDepTransfer.Location = New System.Drawing.Point(314, 169)
        Me.lblNonQualiDepTransfer.Name = "lblNonQualiDepTransfer"
        Me.lblNonQualiDepTransfer.Size = New System.Drawing.Size(52, 15)
        Me.lblNonQualiDepTransfer.TabIndex = 103
        Me.lblNonQualiDepTransfer.Text = "Transfer"
        '
        'txtNonQualiDepDisposal
        '
        Me.txtNonQualiDepDisposal.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtNonQualiDepDisposal.DataType = "integer"
        Me.txtNonQualiDepDisposal.DecimalPoint = CType(0, Short)
        Me.txtNonQualiDepDisposal.Enabled = False
        Me.txtNonQualiDepDisposal.Location = New System.Drawing.Point(469, 137)
        Me.txtNonQualiDepDisposal.Name = "txtNonQualiDepDisposal"
        Me.txtNonQualiDepDisposal.Size = New System.Drawing.Size(100, 21)
        Me.txtNonQualiDepDisposal.TabIndex = 27
        Me.txtNonQualiDepDisposal.Tag = "Disposal"
        Me.txtNonQualiDepDisposal.Text = "0"
        Me.txtNonQualiDepDisposal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblNonQualiDepDisposal
        '
        Me.lblNonQualiDepDisposal.AutoSize = True
        Me.lblNonQualiDepDisposal.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lblNonQualiDepDisposal.Location = New System.Drawing.Point(314, 142)
        Me.lblNonQualiDepDisposal.Name = "lblNonQualiDepDisposal"
        Me.lblNonQualiDepDisposal.Size = New System.Drawing.Size(55, 15)
        Me.lblNonQualiDepDisposal.TabIndex = 101
        Me.lblNonQualiDepDisposal.Text = "Disposal"
        '
        'txtQualiDepTransfer
        '
        Me.txtQualiDepTransfer.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtQualiDepTransfer.DataType = "integer"
        Me.txtQualiDepTransfer.DecimalPoint = CType(0, Short)
        Me.txtQualiDepTransfer.Enabled = False
        Me.txtQualiDepTransfer.Location = New System.Drawing.Point(181, 163)
        Me.txtQualiDepTransfer.Name = "txtQualiDepTransfer"
        Me.txtQualiDepTransfer.Size = New System.Drawing.Size(100, 21)
        Me.txtQualiDepTransfer.TabIndex = 22
        Me.txtQualiDepTransfer.Text = "0"
        Me.txtQualiDepTransfer.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblQualiDepTransfer
        '
        Me.lblQualiDepTransfer.AutoSize = True
        Me.lblQualiDepTransfer.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lblQualiDepTransfer.Location = New System.Drawing.Point(26, 168)
        Me.lblQualiDepTransfer.Name = "lblQualiDepTransfer"
        Me.lblQualiDepTransfer.Size = New System.Drawing.Size(52, 15)
        Me.lblQualiDepTransfer.TabIndex = 99
        Me.lblQualiDepTransfer.Text = "Transfer"
        '
        'txtQualiDepDisposal
        '
        Me.txtQualiDepDisposal.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtQualiDepDisposal.DataType = "integer"
        Me.txtQualiDepDisposal.DecimalPoint = CType(0, Short)
        Me.txtQualiDepDisposal.Enabled = False
        Me.txtQualiDepDisposal.Location = New System.Drawing.Point(181, 136)
        Me.txtQualiDepDisposal.Name = "txtQualiDepDisposal"
        Me.txtQualiDepDisposal.Size = New System.Drawing.Size(100, 21)
        Me.txtQualiDepDisposal.TabIndex = 21
        Me.txtQualiDepDisposal.Tag = "Disposal"
        Me.txtQualiDepDisposal.Text = "0"
        Me.txtQualiDepDisposal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblQualiDepDisposal
        '
        Me.lblQualiDepDisposal.AutoSize = True
        Me.lblQualiDepDisposal.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lblQualiDepDisposal.Location = New System.Drawing.Point(26, 141)
        Me.lblQualiDepDisposal.Name = "lblQualiDepDisposal"
        Me.lblQualiDepDisposal.Size = New System.Drawing.Size(55, 15)
        Me.lblQualiDepDisposal.TabIndex = 97
        Me.lblQualiDepDisposal.Text = "Disposal"
        '
        'txtNonQualiDepBalCF
        '
        Me.txtNonQualiDepBalCF.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtNonQualiDepBalCF.DataType = "integer"
        Me.txtNonQualiDepBalCF.DecimalPoint = CType(0, Short)
        Me.txtNonQualiDepBalCF.Enabled = False
        Me.txtNonQualiDepBalCF.Location = New System.Drawing.Point(469, 191)
        Me.txtNonQualiDepBalCF.Name = "txtNonQualiDepBalCF"
        Me.txtNonQualiDepBalCF.Size = New System.Drawing.Size(100, 21)
        Me.txtNonQualiDepBalCF.TabIndex = 29
        Me.txtNonQualiDepBalCF.Text = "0"
        Me.txtNonQualiDepBalCF.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblNonQualiDepBalCF
        '
        Me.lblNonQualiDepBalCF.AutoSize = True
        Me.lblNonQualiDepBalCF.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lblNonQualiDepBalCF.Location = New System.Drawing.Point(314, 198)
        Me.lblNonQualiDepBalCF.Name = "lblNonQualiDepBalCF"
        Me.lblNonQualiDepBalCF.Size = New System.Drawing.Size(73, 15)
        Me.lblNonQualiDepBalCF.TabIndex = 95
        Me.lblNonQualiDepBalCF.Text = "Balance C/F"
        '
        'txtNonQualiDepAdditions
        '
        Me.txtNonQualiDepAdditions.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtNonQualiDepAdditions.DataType = "integer"
        Me.txtNonQualiDepAdditions.DecimalPoint = CType(0, Short)
        Me.txtNonQualiDepAdditions.Location = New System.Drawing.Point(469, 110)
        Me.txtNonQualiDepAdditions.Name = "txtNonQualiDepAdditions"
        Me.txtNonQualiDepAdditions.Size = New System.Drawing.Size(100, 21)
        Me.txtNonQualiDepAdditions.TabIndex = 26
        Me.txtNonQualiDepAdditions.Tag = "Addition"
        Me.txtNonQualiDepAdditions.Text = "0"
        Me.txtNonQualiDepAdditions.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblNonQualiDepAdditions
        '
        Me.lblNonQualiDepAdditions.AutoSize = True
        Me.lblNonQualiDepAdditions.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lblNonQualiDepAdditions.Location = New System.Drawing.Point(314, 117)
        Me.lblNonQualiDepAdditions.Name = "lblNonQualiDepAdditions"
        Me.lblNonQualiDepAdditions.Size = New System.Drawing.Size(131, 15)
        Me.lblNonQualiDepAdditions.TabIndex = 93
        Me.lblNonQualiDepAdditions.Text = "Charge For The Period"
        '
        'txtNonQualiDepHistoricalAdj
        '
        Me.txtNonQualiDepHistoricalAdj.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtNonQualiDepHistoricalAdj.DataType = "integer"
        Me.txtNonQualiDepHistoricalAdj.DecimalPoint = CType(0, Short)
        Me.txtNonQualiDepHistoricalAdj.Location = New System.Drawing.Point(469, 57)
        Me.txtNonQualiDepHistoricalAdj.Name = "txtNonQualiDepHistoricalAdj"
        Me.txtNonQualiDepHistoricalAdj.Size = New System.Drawing.Size(100, 21)
        Me.txtNonQualiDepHistoricalAdj.TabIndex = 25
        Me.txtNonQualiDepHistoricalAdj.Tag = "HistoricalAdjustment"
        Me.txtNonQualiDepHistoricalAdj.Text = "0"
        Me.txtNonQualiDepHistoricalAdj.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblNonQualiDepHistoricalAdj
        '
        Me.lblNonQualiDepHistoricalAdj.AutoSize = True
        Me.lblNonQualiDepHistoricalAdj.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lblNonQualiDepHistoricalAdj.Location = New System.Drawing.Point(314, 60)
        Me.lblNonQualiDepHistoricalAdj.Name = "lblNonQualiDepHistoricalAdj"
        Me.lblNonQualiDepHistoricalAdj.Size = New System.Drawing.Size(122, 15)
        Me.lblNonQualiDepHistoricalAdj.TabIndex = 91
        Me.lblNonQualiDepHistoricalAdj.Text = "Historical Adjustmnet"
        '
        'txtNonQualiDepBalBF
        '
        Me.txtNonQualiDepBalBF.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtNonQualiDepBalBF.DataType = "integer"
        Me.txtNonQualiDepBalBF.DecimalPoint = CType(0, Short)
        Me.txtNonQualiDepBalBF.Enabled = False
        Me.txtNonQualiDepBalBF.Location = New System.Drawing.Point(469, 84)
        Me.txtNonQualiDepBalBF.Name = "txtNonQualiDepBalBF"
        Me.txtNonQualiDepBalBF.Size = New System.Drawing.Size(100, 21)
        Me.txtNonQualiDepBalBF.TabIndex = 24
        Me.txtNonQualiDepBalBF.Text = "0"
        Me.txtNonQualiDepBalBF.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblNonQualiDepBalBF
        '
        Me.lblNonQualiDepBalBF.AutoSize = True
        Me.lblNonQualiDepBalBF.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lblNonQualiDepBalBF.Location = New System.Drawing.Point(316, 87)
        Me.lblNonQualiDepBalBF.Name = "lblNonQualiDepBalBF"
        Me.lblNonQualiDepBalBF.Size = New System.Drawing.Size(73, 15)
        Me.lblNonQualiDepBalBF.TabIndex = 89
        Me.lblNonQualiDepBalBF.Text = "Balance B/F"
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.RoyalBlue
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ButtonFace
        Me.Label7.Location = New System.Drawing.Point(316, 31)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(253, 23)
        Me.Label7.TabIndex = 88
        Me.Label7.Text = "Non Qualifying"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.RoyalBlue
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.SystemColors.ButtonFace
        Me.Label8.Location = New System.Drawing.Point(26, 31)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(255, 23)
        Me.Label8.TabIndex = 87
        Me.Label8.Text = "Qualifying"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtQualiDepBalCF
        '
        Me.txtQualiDepBalCF.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtQualiDepBalCF.DataType = "integer"
        Me.txtQualiDepBalCF.DecimalPoint = CType(0, Short)
        Me.txtQualiDepBalCF.Enabled = False
        Me.txtQualiDepBalCF.Location = New System.Drawing.Point(181, 191)
        Me.txtQualiDepBalCF.Name = "txtQualiDepBalCF"
        Me.txtQualiDepBalCF.Size = New System.Drawing.Size(100, 21)
        Me.txtQualiDepBalCF.TabIndex = 23
        Me.txtQualiDepBalCF.Text = "0"
        Me.txtQualiDepBalCF.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblQualiDepBalCF
        '
        Me.lblQualiDepBalCF.AutoSize = True
        Me.lblQualiDepBalCF.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lblQualiDepBalCF.Location = New System.Drawing.Point(26, 196)
        Me.lblQualiDepBalCF.Name = "lblQualiDepBalCF"
        Me.lblQualiDepBalCF.Size = New System.Drawing.Size(73, 15)
        Me.lblQualiDepBalCF.TabIndex = 85
        Me.lblQualiDepBalCF.Text = "Balance C/F"
        '
        'txtQualiDepAdditions
        '
        Me.txtQualiDepAdditions.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtQualiDepAdditions.DataType = "integer"
        Me.txtQualiDepAdditions.DecimalPoint = CType(0, Short)
        Me.txtQualiDepAdditions.Location = New System.Drawing.Point(181, 110)
        Me.txtQualiDepAdditions.Name = "txtQualiDepAdditions"
        Me.txtQualiDepAdditions.Size = New System.Drawing.Size(100, 21)
        Me.txtQualiDepAdditions.TabIndex = 20
        Me.txtQualiDepAdditions.Tag = "Addition"
        Me.txtQualiDepAdditions.Text = "0"
        Me.txtQualiDepAdditions.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblQualiDepAdditions
        '
        Me.lblQualiDepAdditions.AutoSize = True
        Me.lblQualiDepAdditions.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lblQualiDepAdditions.Location = New System.Drawing.Point(26, 115)
        Me.lblQualiDepAdditions.Name = "lblQualiDepAdditions"
        Me.lblQualiDepAdditions.Size = New System.Drawing.Size(131, 15)
        Me.lblQualiDepAdditions.TabIndex = 83
        Me.lblQualiDepAdditions.Text = "Charge For The Period"
        '
        'txtQualiDepHistoricalAdj
        '
        Me.txtQualiDepHistoricalAdj.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtQualiDepHistoricalAdj.DataType = "integer"
        Me.txtQualiDepHistoricalAdj.DecimalPoint = CType(0, Short)
        Me.txtQualiDepHistoricalAdj.Location = New System.Drawing.Point(181, 57)
        Me.txtQualiDepHistoricalAdj.Name = "txtQualiDepHistoricalAdj"
        Me.txtQualiDepHistoricalAdj.Size = New System.Drawing.Size(100, 21)
        Me.txtQualiDepHistoricalAdj.TabIndex = 19
        Me.txtQualiDepHistoricalAdj.Tag = "HistoricalAdjustment"
        Me.txtQualiDepHistoricalAdj.Text = "0"
        Me.txtQualiDepHistoricalAdj.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblQualiDepHistoricalAdj
        '
        Me.lblQualiDepHistoricalAdj.AutoSize = True
        Me.lblQualiDepHistoricalAdj.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lblQualiDepHistoricalAdj.Location = New System.Drawing.Point(26, 60)
        Me.lblQualiDepHistoricalAdj.Name = "lblQualiDepHistoricalAdj"
        Me.lblQualiDepHistoricalAdj.Size = New System.Drawing.Size(122, 15)
        Me.lblQualiDepHistoricalAdj.TabIndex = 81
        Me.lblQualiDepHistoricalAdj.Text = "Historical Adjustment"
        '
        'txtQualiDepBalBF
        '
        Me.txtQualiDepBalBF.BackColor = System.Drawing.Color.White
        Me.txtQualiDepBalBF.DataType = "integer"
        Me.txtQualiDepBalBF.DecimalPoint = CType(0, Short)
        Me.txtQualiDepBalBF.Enabled = False
        Me.txtQualiDepBalBF.Location = New System.Drawing.Point(181, 84)
        Me.txtQualiDepBalBF.Name = "txtQualiDepBalBF"
        Me.txtQualiDepBalBF.Size = New System.Drawing.Size(100, 21)
        Me.txtQualiDepBalBF.TabIndex = 18
        Me.txtQualiDepBalBF.Text = "0"
        Me.txtQualiDepBalBF.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblQualiDepBalBF
        '
        Me.lblQualiDepBalBF.AutoSize = True
        Me.lblQualiDepBalBF.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lblQualiDepBalBF.Location = New System.Drawing.Point(26, 87)
        Me.lblQualiDepBalBF.Name = "lblQualiDepBalBF"
        Me.lblQualiDepBalBF.Size = New System.Drawing.Size(73, 15)
        Me.lblQualiDepBalBF.TabIndex = 79
        Me.lblQualiDepBalBF.Text = "Balance B/F"
        '
        'lblType
        '
        Me.lblType.AutoSize = True
        Me.lblType.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblType.Location = New System.Drawing.Point(11, 86)
        Me.lblType.Name = "lblType"
        Me.lblType.Size = New System.Drawing.Size(103, 15)
        Me.lblType.TabIndex = 5
        Me.lblType.Text = "Type of Financing"
        '
        'lblSubCat
        '
        Me.lblSubCat.AutoSize = True
        Me.lblSubCat.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSubCat.Location = New System.Drawing.Point(312, 51)
        Me.lblSubCat.Name = "lblSubCat"
        Me.lblSubCat.Size = New System.Drawing.Size(80, 15)
        Me.lblSubCat.TabIndex = 3
        Me.lblSubCat.Text = "Sub Category"
        '
        'cmbYear
        '
        Me.cmbYear.BackColor = System.Drawing.Color.AliceBlue
        Me.cmbYear.Enabled = False
        Me.cmbYear.FormattingEnabled = True
        Me.cmbYear.Location = New System.Drawing.Point(121, 14)
        Me.cmbYear.Name = "cmbYear"
        Me.cmbYear.Size = New System.Drawing.Size(121, 23)
        Me.cmbYear.TabIndex = 1
        Me.cmbYear.Tag = "FiscalYear"
        '
        'lblYear
        '
        Me.lblYear.AutoSize = True
        Me.lblYear.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblYear.Location = New System.Drawing.Point(7, 20)
        Me.lblYear.Name = "lblYear"
        Me.lblYear.Size = New System.Drawing.Size(85, 15)
        Me.lblYear.TabIndex = 13
        Me.lblYear.Text = "Financial Year"
        '
        'lblMainCat
        '
        Me.lblMainCat.AutoSize = True
        Me.lblMainCat.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMainCat.Location = New System.Drawing.Point(10, 53)
        Me.lblMainCat.Name = "lblMainCat"
        Me.lblMainCat.Size = New System.Drawing.Size(86, 15)
        Me.lblMainCat.TabIndex = 1
        Me.lblMainCat.Text = "Main Category"
        '
        'cmbPeriod
        '
        Me.cmbPeriod.BackColor = System.Drawing.Color.AliceBlue
        Me.cmbPeriod.FormattingEnabled = True
        Me.cmbPeriod.Location = New System.Drawing.Point(402, 14)
        Me.cmbPeriod.Name = "cmbPeriod"
        Me.cmbPeriod.Size = New System.Drawing.Size(121, 23)
        Me.cmbPeriod.TabIndex = 2
        Me.cmbPeriod.Tag = "FiscalMonth"
        '
        'lblPeriod
        '
        Me.lblPeriod.AutoSize = True
        Me.lblPeriod.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPeriod.Location = New System.Drawing.Point(315, 15)
        Me.lblPeriod.Name = "lblPeriod"
        Me.lblPeriod.Size = New System.Drawing.Size(43, 15)
        Me.lblPeriod.TabIndex = 14
        Me.lblPeriod.Text = "Period"
        '
        'M_QualifyingAndNon
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(632, 529)
        Me.Controls.Add(Me.tabQualifyingAndNon)
        Me.Controls.Add(Me.tsQualifyingAndNon)
        Me.Name = "M_QualifyingAndNon"
        Me.Text = "Qualifying and Non-Qualifying Expenditures "
        Me.tsQualifyingAndNon.ResumeLayout(False)
        Me.tsQualifyingAndNon.PerformLayout()
        Me.tabQualifyingAndNon.ResumeLayout(False)
        Me.tabpSummary.ResumeLayout(False)
        Me.tabpSummary.PerformLayout()
        CType(Me.dgNonDeductibleExpenses, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabpQualifyingAndNon.ResumeLayout(False)
        Me.tabpQualifyingAndNon.PerformLayout()
        Me.tabQualiDetails.ResumeLayout(False)
        Me.tabAtCost.ResumeLayout(False)
        Me.tabAtCost.PerformLayout()
        Me.tabDep.ResumeLayout(False)
        Me.tabDep.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
