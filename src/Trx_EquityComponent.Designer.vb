<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Trx_EquityComponent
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Trx_EquityComponent))
        Me.txtHATempDiff = New FMergeControl.FMerge_NumberBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.txtLessIncomeComponent = New FMergeControl.FMerge_NumberBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtPrevTaxRate = New FMergeControl.FMerge_NumberBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtCurrentTaxRate = New FMergeControl.FMerge_NumberBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.cmbIncomeComponent = New FMergeControl.FMerge_ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.dgEquityComponents = New FMergeControl.FMerge_DataGridView(Me.components)
        Me.tsEquityComponent = New System.Windows.Forms.ToolStrip()
        Me.NewToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.SaveToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.DeleteToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.toolStripSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.toolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.CloseToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.HelpToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.tabEquityComponent = New FMergeControl.FMerge_TabControl(Me.components)
        Me.tabpSummary = New System.Windows.Forms.TabPage()
        Me.tabpEquityComponents = New System.Windows.Forms.TabPage()
        Me.btnHeaderEdit = New System.Windows.Forms.Button()
        Me.lblCarryAmount = New System.Windows.Forms.Label()
        Me.lblTaxRate = New System.Windows.Forms.Label()
        Me.txtIncomeComLiabilities = New FMergeControl.FMerge_NumberBox()
        Me.lblEquityComponent = New System.Windows.Forms.Label()
        Me.txtIncomeComTaxRate = New FMergeControl.FMerge_NumberBox()
        Me.txtBFTaxRate = New FMergeControl.FMerge_NumberBox()
        Me.txtEquityComLiabilities = New FMergeControl.FMerge_NumberBox()
        Me.txtCFTaxRate = New FMergeControl.FMerge_NumberBox()
        Me.txtHATaxRate = New FMergeControl.FMerge_NumberBox()
        Me.txtEquityComTempDiff = New FMergeControl.FMerge_NumberBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.txtIncomeComTaxRateDiff = New FMergeControl.FMerge_NumberBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.lblHAPercent = New System.Windows.Forms.Label()
        Me.grpbAnalysis = New System.Windows.Forms.GroupBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtbfIncomeCom = New FMergeControl.FMerge_NumberBox()
        Me.txtTotIncomeCom = New FMergeControl.FMerge_NumberBox()
        Me.lblTempDiff = New System.Windows.Forms.Label()
        Me.txtHATaxBase = New FMergeControl.FMerge_NumberBox()
        Me.txtCFTaxBase = New FMergeControl.FMerge_NumberBox()
        Me.txtCFTempDiff = New FMergeControl.FMerge_NumberBox()
        Me.lblTaxBase = New System.Windows.Forms.Label()
        Me.txtBFTaxBase = New FMergeControl.FMerge_NumberBox()
        Me.txtBFTempDiff = New FMergeControl.FMerge_NumberBox()
        Me.txtChgTaxRate = New FMergeControl.FMerge_NumberBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.lblLessChgTaxRate = New System.Windows.Forms.Label()
        Me.txtMovementLiabilities = New FMergeControl.FMerge_NumberBox()
        Me.txtMovementTempDiff = New FMergeControl.FMerge_NumberBox()
        Me.txtCurIncomeCom = New FMergeControl.FMerge_NumberBox()
        Me.lblMovement = New System.Windows.Forms.Label()
        Me.txtBFTaxRateDiff = New FMergeControl.FMerge_NumberBox()
        Me.txtBFLiabilities = New FMergeControl.FMerge_NumberBox()
        Me.txtBFCarryingAmount = New FMergeControl.FMerge_NumberBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.lblHistoricalAdj = New System.Windows.Forms.Label()
        Me.lblTaxRateDiff = New System.Windows.Forms.Label()
        Me.lblDeffTaxLiabilities = New System.Windows.Forms.Label()
        Me.cmbItemDesc = New FMergeControl.FMerge_ComboBox()
        Me.txtCFTaxRateDiff = New FMergeControl.FMerge_NumberBox()
        Me.txtCFLiabilities = New FMergeControl.FMerge_NumberBox()
        Me.txtCFCarryAmount = New FMergeControl.FMerge_NumberBox()
        Me.txtHATaxRateDiff = New FMergeControl.FMerge_NumberBox()
        Me.txtHALiabilities = New FMergeControl.FMerge_NumberBox()
        Me.txtHACarryingAmount = New FMergeControl.FMerge_NumberBox()
        Me.lblBalanceBF = New System.Windows.Forms.Label()
        Me.cmbPeriod = New FMergeControl.FMerge_ComboBox()
        Me.cmbYear = New FMergeControl.FMerge_ComboBox()
        Me.lblItemDesc = New System.Windows.Forms.Label()
        Me.lblPeriod = New System.Windows.Forms.Label()
        Me.lblFinancialYear = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtStatutoryTaxRate = New FMergeControl.FMerge_NumberBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        CType(Me.dgEquityComponents, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tsEquityComponent.SuspendLayout()
        Me.tabEquityComponent.SuspendLayout()
        Me.tabpSummary.SuspendLayout()
        Me.tabpEquityComponents.SuspendLayout()
        Me.grpbAnalysis.SuspendLayout()
        Me.SuspendLayout()
        '
        'txtHATempDiff
        '
        Me.txtHATempDiff.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtHATempDiff.DataType = "integer"
        Me.txtHATempDiff.DecimalPoint = CType(0, Short)
        Me.txtHATempDiff.Enabled = False
        Me.txtHATempDiff.Location = New System.Drawing.Point(457, 58)
        Me.txtHATempDiff.Name = "txtHATempDiff"
        Me.txtHATempDiff.Size = New System.Drawing.Size(100, 21)
        Me.txtHATempDiff.TabIndex = 10
        Me.txtHATempDiff.Text = "0"
        Me.txtHATempDiff.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtHATempDiff.Visible = False
        '
        'Panel1
        '
        Me.Panel1.Location = New System.Drawing.Point(2, 36)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(627, 130)
        Me.Panel1.TabIndex = 6
        '
        'txtLessIncomeComponent
        '
        Me.txtLessIncomeComponent.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtLessIncomeComponent.DataType = "integer"
        Me.txtLessIncomeComponent.DecimalPoint = CType(0, Short)
        Me.txtLessIncomeComponent.Location = New System.Drawing.Point(235, 510)
        Me.txtLessIncomeComponent.Name = "txtLessIncomeComponent"
        Me.txtLessIncomeComponent.Size = New System.Drawing.Size(121, 21)
        Me.txtLessIncomeComponent.TabIndex = 7
        Me.txtLessIncomeComponent.Tag = "LessIncomeComponent"
        Me.txtLessIncomeComponent.Text = "0"
        Me.txtLessIncomeComponent.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtLessIncomeComponent.Visible = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(6, 515)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(223, 15)
        Me.Label4.TabIndex = 16
        Me.Label4.Text = "Amount Charged To Imcome Statement"
        Me.Label4.Visible = False
        '
        'txtPrevTaxRate
        '
        Me.txtPrevTaxRate.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtPrevTaxRate.DataType = "integer"
        Me.txtPrevTaxRate.DecimalPoint = CType(0, Short)
        Me.txtPrevTaxRate.Location = New System.Drawing.Point(187, 65)
        Me.txtPrevTaxRate.Name = "txtPrevTaxRate"
        Me.txtPrevTaxRate.Size = New System.Drawing.Size(121, 21)
        Me.txtPrevTaxRate.TabIndex = 5
        Me.txtPrevTaxRate.Tag = "PreviousYearTaxRate"
        Me.txtPrevTaxRate.Text = "0"
        Me.txtPrevTaxRate.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(5, 70)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(159, 15)
        Me.Label2.TabIndex = 14
        Me.Label2.Text = "Previous Year Tax Rate (Y1)"
        '
        'txtCurrentTaxRate
        '
        Me.txtCurrentTaxRate.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtCurrentTaxRate.DataType = "integer"
        Me.txtCurrentTaxRate.DecimalPoint = CType(0, Short)
        Me.txtCurrentTaxRate.Location = New System.Drawing.Point(187, 90)
        Me.txtCurrentTaxRate.Name = "txtCurrentTaxRate"
        Me.txtCurrentTaxRate.Size = New System.Drawing.Size(121, 21)
        Me.txtCurrentTaxRate.TabIndex = 6
        Me.txtCurrentTaxRate.Tag = "CurrentYearTaxRate"
        Me.txtCurrentTaxRate.Text = "0"
        Me.txtCurrentTaxRate.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(5, 95)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(152, 15)
        Me.Label7.TabIndex = 12
        Me.Label7.Text = "Current Year Tax Rate (Y2)"
        '
        'cmbIncomeComponent
        '
        Me.cmbIncomeComponent.BackColor = System.Drawing.Color.AliceBlue
        Me.cmbIncomeComponent.FormattingEnabled = True
        Me.cmbIncomeComponent.Location = New System.Drawing.Point(191, 486)
        Me.cmbIncomeComponent.Name = "cmbIncomeComponent"
        Me.cmbIncomeComponent.Size = New System.Drawing.Size(268, 23)
        Me.cmbIncomeComponent.TabIndex = 4
        Me.cmbIncomeComponent.Tag = "GroupType"
        Me.cmbIncomeComponent.Visible = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(10, 492)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(115, 15)
        Me.Label6.TabIndex = 10
        Me.Label6.Text = "Income Component"
        Me.Label6.Visible = False
        '
        'dgEquityComponents
        '
        Me.dgEquityComponents.AllowUserToAddRows = False
        Me.dgEquityComponents.AllowUserToDeleteRows = False
        Me.dgEquityComponents.AllowUserToResizeColumns = False
        Me.dgEquityComponents.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.White
        Me.dgEquityComponents.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgEquityComponents.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgEquityComponents.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.dgEquityComponents.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgEquityComponents.DefaultCellStyle = DataGridViewCellStyle2
        Me.dgEquityComponents.Location = New System.Drawing.Point(3, 3)
        Me.dgEquityComponents.Name = "dgEquityComponents"
        Me.dgEquityComponents.ReadOnly = True
        Me.dgEquityComponents.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgEquityComponents.Size = New System.Drawing.Size(581, 352)
        Me.dgEquityComponents.TabIndex = 7
        '
        'tsEquityComponent
        '
        Me.tsEquityComponent.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NewToolStripButton, Me.SaveToolStripButton, Me.DeleteToolStripButton, Me.toolStripSeparator, Me.toolStripSeparator1, Me.CloseToolStripButton, Me.HelpToolStripButton})
        Me.tsEquityComponent.Location = New System.Drawing.Point(0, 0)
        Me.tsEquityComponent.Name = "tsEquityComponent"
        Me.tsEquityComponent.Size = New System.Drawing.Size(595, 36)
        Me.tsEquityComponent.TabIndex = 12
        Me.tsEquityComponent.Text = "ToolStrip1"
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
        'tabEquityComponent
        '
        Me.tabEquityComponent.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tabEquityComponent.Controls.Add(Me.tabpSummary)
        Me.tabEquityComponent.Controls.Add(Me.tabpEquityComponents)
        Me.tabEquityComponent.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.tabEquityComponent.Location = New System.Drawing.Point(0, 39)
        Me.tabEquityComponent.Name = "tabEquityComponent"
        Me.tabEquityComponent.SelectedIndex = 0
        Me.tabEquityComponent.Size = New System.Drawing.Size(595, 386)
        Me.tabEquityComponent.TabIndex = 0
        Me.tabEquityComponent.TabStop = False
        Me.tabEquityComponent.ToolBar = Me.tsEquityComponent
        '
        'tabpSummary
        '
        Me.tabpSummary.Controls.Add(Me.dgEquityComponents)
        Me.tabpSummary.Location = New System.Drawing.Point(4, 24)
        Me.tabpSummary.Name = "tabpSummary"
        Me.tabpSummary.Padding = New System.Windows.Forms.Padding(3)
        Me.tabpSummary.Size = New System.Drawing.Size(587, 358)
        Me.tabpSummary.TabIndex = 0
        Me.tabpSummary.Text = "Summary"
        Me.tabpSummary.UseVisualStyleBackColor = True
        '
        'tabpEquityComponents
        '
        Me.tabpEquityComponents.Controls.Add(Me.btnHeaderEdit)
        Me.tabpEquityComponents.Controls.Add(Me.lblCarryAmount)
        Me.tabpEquityComponents.Controls.Add(Me.lblTaxRate)
        Me.tabpEquityComponents.Controls.Add(Me.txtIncomeComLiabilities)
        Me.tabpEquityComponents.Controls.Add(Me.lblEquityComponent)
        Me.tabpEquityComponents.Controls.Add(Me.txtIncomeComTaxRate)
        Me.tabpEquityComponents.Controls.Add(Me.txtBFTaxRate)
        Me.tabpEquityComponents.Controls.Add(Me.txtEquityComLiabilities)
        Me.tabpEquityComponents.Controls.Add(Me.txtCFTaxRate)
        Me.tabpEquityComponents.Controls.Add(Me.txtHATaxRate)
        Me.tabpEquityComponents.Controls.Add(Me.txtEquityComTempDiff)
        Me.tabpEquityComponents.Controls.Add(Me.Label14)
        Me.tabpEquityComponents.Controls.Add(Me.txtIncomeComTaxRateDiff)
        Me.tabpEquityComponents.Controls.Add(Me.Label13)
        Me.tabpEquityComponents.Controls.Add(Me.lblHAPercent)
        Me.tabpEquityComponents.Controls.Add(Me.grpbAnalysis)
        Me.tabpEquityComponents.Controls.Add(Me.txtChgTaxRate)
        Me.tabpEquityComponents.Controls.Add(Me.Label9)
        Me.tabpEquityComponents.Controls.Add(Me.lblLessChgTaxRate)
        Me.tabpEquityComponents.Controls.Add(Me.txtMovementLiabilities)
        Me.tabpEquityComponents.Controls.Add(Me.txtMovementTempDiff)
        Me.tabpEquityComponents.Controls.Add(Me.txtCurIncomeCom)
        Me.tabpEquityComponents.Controls.Add(Me.lblMovement)
        Me.tabpEquityComponents.Controls.Add(Me.txtBFTaxRateDiff)
        Me.tabpEquityComponents.Controls.Add(Me.txtBFLiabilities)
        Me.tabpEquityComponents.Controls.Add(Me.txtBFCarryingAmount)
        Me.tabpEquityComponents.Controls.Add(Me.Label20)
        Me.tabpEquityComponents.Controls.Add(Me.lblHistoricalAdj)
        Me.tabpEquityComponents.Controls.Add(Me.lblTaxRateDiff)
        Me.tabpEquityComponents.Controls.Add(Me.lblDeffTaxLiabilities)
        Me.tabpEquityComponents.Controls.Add(Me.cmbItemDesc)
        Me.tabpEquityComponents.Controls.Add(Me.txtCFTaxRateDiff)
        Me.tabpEquityComponents.Controls.Add(Me.txtCFLiabilities)
        Me.tabpEquityComponents.Controls.Add(Me.txtCFCarryAmount)
        Me.tabpEquityComponents.Controls.Add(Me.txtHATaxRateDiff)
        Me.tabpEquityComponents.Controls.Add(Me.txtLessIncomeComponent)
        Me.tabpEquityComponents.Controls.Add(Me.txtHALiabilities)
        Me.tabpEquityComponents.Controls.Add(Me.Label4)
        Me.tabpEquityComponents.Controls.Add(Me.txtPrevTaxRate)
        Me.tabpEquityComponents.Controls.Add(Me.Label2)
        Me.tabpEquityComponents.Controls.Add(Me.txtCurrentTaxRate)
        Me.tabpEquityComponents.Controls.Add(Me.Label7)
        Me.tabpEquityComponents.Controls.Add(Me.cmbIncomeComponent)
        Me.tabpEquityComponents.Controls.Add(Me.Label6)
        Me.tabpEquityComponents.Controls.Add(Me.txtHACarryingAmount)
        Me.tabpEquityComponents.Controls.Add(Me.lblBalanceBF)
        Me.tabpEquityComponents.Controls.Add(Me.cmbPeriod)
        Me.tabpEquityComponents.Controls.Add(Me.cmbYear)
        Me.tabpEquityComponents.Controls.Add(Me.lblItemDesc)
        Me.tabpEquityComponents.Controls.Add(Me.lblPeriod)
        Me.tabpEquityComponents.Controls.Add(Me.lblFinancialYear)
        Me.tabpEquityComponents.Controls.Add(Me.Label11)
        Me.tabpEquityComponents.Controls.Add(Me.txtStatutoryTaxRate)
        Me.tabpEquityComponents.Controls.Add(Me.Label10)
        Me.tabpEquityComponents.Controls.Add(Me.Label15)
        Me.tabpEquityComponents.Controls.Add(Me.Label16)
        Me.tabpEquityComponents.Location = New System.Drawing.Point(4, 24)
        Me.tabpEquityComponents.Name = "tabpEquityComponents"
        Me.tabpEquityComponents.Padding = New System.Windows.Forms.Padding(3)
        Me.tabpEquityComponents.Size = New System.Drawing.Size(587, 358)
        Me.tabpEquityComponents.TabIndex = 1
        Me.tabpEquityComponents.Text = "Items with Equity Component Data Entry"
        Me.tabpEquityComponents.UseVisualStyleBackColor = True
        '
        'btnHeaderEdit
        '
        Me.btnHeaderEdit.Image = CType(resources.GetObject("btnHeaderEdit.Image"), System.Drawing.Image)
        Me.btnHeaderEdit.Location = New System.Drawing.Point(546, 39)
        Me.btnHeaderEdit.Name = "btnHeaderEdit"
        Me.btnHeaderEdit.Size = New System.Drawing.Size(33, 23)
        Me.btnHeaderEdit.TabIndex = 126
        Me.btnHeaderEdit.UseVisualStyleBackColor = True
        '
        'lblCarryAmount
        '
        Me.lblCarryAmount.BackColor = System.Drawing.Color.Transparent
        Me.lblCarryAmount.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCarryAmount.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblCarryAmount.Location = New System.Drawing.Point(143, 123)
        Me.lblCarryAmount.Name = "lblCarryAmount"
        Me.lblCarryAmount.Size = New System.Drawing.Size(133, 38)
        Me.lblCarryAmount.TabIndex = 84
        Me.lblCarryAmount.Text = "Carrying Amount" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(Revaluation Portion)"
        Me.lblCarryAmount.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblTaxRate
        '
        Me.lblTaxRate.BackColor = System.Drawing.Color.Transparent
        Me.lblTaxRate.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTaxRate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTaxRate.Location = New System.Drawing.Point(271, 125)
        Me.lblTaxRate.Name = "lblTaxRate"
        Me.lblTaxRate.Size = New System.Drawing.Size(67, 35)
        Me.lblTaxRate.TabIndex = 87
        Me.lblTaxRate.Text = "Tax Rate"
        Me.lblTaxRate.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtIncomeComLiabilities
        '
        Me.txtIncomeComLiabilities.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtIncomeComLiabilities.DataType = "integer"
        Me.txtIncomeComLiabilities.DecimalPoint = CType(0, Short)
        Me.txtIncomeComLiabilities.Enabled = False
        Me.txtIncomeComLiabilities.Location = New System.Drawing.Point(348, 271)
        Me.txtIncomeComLiabilities.Name = "txtIncomeComLiabilities"
        Me.txtIncomeComLiabilities.Size = New System.Drawing.Size(100, 21)
        Me.txtIncomeComLiabilities.TabIndex = 112
        Me.txtIncomeComLiabilities.Text = "0"
        Me.txtIncomeComLiabilities.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblEquityComponent
        '
        Me.lblEquityComponent.AutoSize = True
        Me.lblEquityComponent.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lblEquityComponent.Location = New System.Drawing.Point(3, 334)
        Me.lblEquityComponent.Name = "lblEquityComponent"
        Me.lblEquityComponent.Size = New System.Drawing.Size(107, 15)
        Me.lblEquityComponent.TabIndex = 116
        Me.lblEquityComponent.Text = "Equity Component"
        '
        'txtIncomeComTaxRate
        '
        Me.txtIncomeComTaxRate.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtIncomeComTaxRate.DataType = "integer"
        Me.txtIncomeComTaxRate.DecimalPoint = CType(0, Short)
        Me.txtIncomeComTaxRate.Enabled = False
        Me.txtIncomeComTaxRate.Location = New System.Drawing.Point(269, 271)
        Me.txtIncomeComTaxRate.Name = "txtIncomeComTaxRate"
        Me.txtIncomeComTaxRate.Size = New System.Drawing.Size(60, 21)
        Me.txtIncomeComTaxRate.TabIndex = 111
        Me.txtIncomeComTaxRate.Text = "0"
        Me.txtIncomeComTaxRate.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtBFTaxRate
        '
        Me.txtBFTaxRate.BackColor = System.Drawing.Color.White
        Me.txtBFTaxRate.DataType = "integer"
        Me.txtBFTaxRate.DecimalPoint = CType(0, Short)
        Me.txtBFTaxRate.Enabled = False
        Me.txtBFTaxRate.Location = New System.Drawing.Point(271, 186)
        Me.txtBFTaxRate.Name = "txtBFTaxRate"
        Me.txtBFTaxRate.Size = New System.Drawing.Size(60, 21)
        Me.txtBFTaxRate.TabIndex = 95
        Me.txtBFTaxRate.Tag = "TaxRate"
        Me.txtBFTaxRate.Text = "0"
        Me.txtBFTaxRate.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtEquityComLiabilities
        '
        Me.txtEquityComLiabilities.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtEquityComLiabilities.DataType = "integer"
        Me.txtEquityComLiabilities.DecimalPoint = CType(0, Short)
        Me.txtEquityComLiabilities.Enabled = False
        Me.txtEquityComLiabilities.Location = New System.Drawing.Point(348, 327)
        Me.txtEquityComLiabilities.Name = "txtEquityComLiabilities"
        Me.txtEquityComLiabilities.Size = New System.Drawing.Size(100, 21)
        Me.txtEquityComLiabilities.TabIndex = 115
        Me.txtEquityComLiabilities.Text = "0"
        Me.txtEquityComLiabilities.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtCFTaxRate
        '
        Me.txtCFTaxRate.BackColor = System.Drawing.Color.White
        Me.txtCFTaxRate.DataType = "integer"
        Me.txtCFTaxRate.DecimalPoint = CType(0, Short)
        Me.txtCFTaxRate.Enabled = False
        Me.txtCFTaxRate.Location = New System.Drawing.Point(271, 211)
        Me.txtCFTaxRate.Name = "txtCFTaxRate"
        Me.txtCFTaxRate.Size = New System.Drawing.Size(60, 21)
        Me.txtCFTaxRate.TabIndex = 17
        Me.txtCFTaxRate.Tag = "TaxRate"
        Me.txtCFTaxRate.Text = "0"
        Me.txtCFTaxRate.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtHATaxRate
        '
        Me.txtHATaxRate.BackColor = System.Drawing.Color.White
        Me.txtHATaxRate.DataType = "integer"
        Me.txtHATaxRate.DecimalPoint = CType(0, Short)
        Me.txtHATaxRate.Enabled = False
        Me.txtHATaxRate.Location = New System.Drawing.Point(271, 161)
        Me.txtHATaxRate.Name = "txtHATaxRate"
        Me.txtHATaxRate.Size = New System.Drawing.Size(60, 21)
        Me.txtHATaxRate.TabIndex = 11
        Me.txtHATaxRate.Tag = "TaxRate"
        Me.txtHATaxRate.Text = "0"
        Me.txtHATaxRate.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtEquityComTempDiff
        '
        Me.txtEquityComTempDiff.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtEquityComTempDiff.DataType = "integer"
        Me.txtEquityComTempDiff.DecimalPoint = CType(0, Short)
        Me.txtEquityComTempDiff.Enabled = False
        Me.txtEquityComTempDiff.Location = New System.Drawing.Point(163, 327)
        Me.txtEquityComTempDiff.Name = "txtEquityComTempDiff"
        Me.txtEquityComTempDiff.Size = New System.Drawing.Size(100, 21)
        Me.txtEquityComTempDiff.TabIndex = 114
        Me.txtEquityComTempDiff.Text = "0"
        Me.txtEquityComTempDiff.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label14.Location = New System.Drawing.Point(327, 211)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(21, 21)
        Me.Label14.TabIndex = 124
        Me.Label14.Text = "%"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtIncomeComTaxRateDiff
        '
        Me.txtIncomeComTaxRateDiff.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtIncomeComTaxRateDiff.DataType = "integer"
        Me.txtIncomeComTaxRateDiff.DecimalPoint = CType(0, Short)
        Me.txtIncomeComTaxRateDiff.Enabled = False
        Me.txtIncomeComTaxRateDiff.Location = New System.Drawing.Point(457, 271)
        Me.txtIncomeComTaxRateDiff.Name = "txtIncomeComTaxRateDiff"
        Me.txtIncomeComTaxRateDiff.Size = New System.Drawing.Size(100, 21)
        Me.txtIncomeComTaxRateDiff.TabIndex = 113
        Me.txtIncomeComTaxRateDiff.Text = "0"
        Me.txtIncomeComTaxRateDiff.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label13.Location = New System.Drawing.Point(327, 185)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(21, 21)
        Me.Label13.TabIndex = 123
        Me.Label13.Text = "%"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblHAPercent
        '
        Me.lblHAPercent.BackColor = System.Drawing.Color.Transparent
        Me.lblHAPercent.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHAPercent.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblHAPercent.Location = New System.Drawing.Point(327, 162)
        Me.lblHAPercent.Name = "lblHAPercent"
        Me.lblHAPercent.Size = New System.Drawing.Size(21, 21)
        Me.lblHAPercent.TabIndex = 122
        Me.lblHAPercent.Text = "%"
        Me.lblHAPercent.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'grpbAnalysis
        '
        Me.grpbAnalysis.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpbAnalysis.Controls.Add(Me.Label8)
        Me.grpbAnalysis.Controls.Add(Me.Label5)
        Me.grpbAnalysis.Controls.Add(Me.Label3)
        Me.grpbAnalysis.Controls.Add(Me.Label1)
        Me.grpbAnalysis.Controls.Add(Me.txtbfIncomeCom)
        Me.grpbAnalysis.Controls.Add(Me.txtTotIncomeCom)
        Me.grpbAnalysis.Controls.Add(Me.lblTempDiff)
        Me.grpbAnalysis.Controls.Add(Me.txtHATaxBase)
        Me.grpbAnalysis.Controls.Add(Me.txtHATempDiff)
        Me.grpbAnalysis.Controls.Add(Me.txtCFTaxBase)
        Me.grpbAnalysis.Controls.Add(Me.txtCFTempDiff)
        Me.grpbAnalysis.Controls.Add(Me.lblTaxBase)
        Me.grpbAnalysis.Controls.Add(Me.txtBFTaxBase)
        Me.grpbAnalysis.Controls.Add(Me.txtBFTempDiff)
        Me.grpbAnalysis.Location = New System.Drawing.Point(5, 365)
        Me.grpbAnalysis.Name = "grpbAnalysis"
        Me.grpbAnalysis.Size = New System.Drawing.Size(578, 0)
        Me.grpbAnalysis.TabIndex = 121
        Me.grpbAnalysis.TabStop = False
        Me.grpbAnalysis.Text = "Analysis of Movement"
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.RoyalBlue
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.SystemColors.Info
        Me.Label8.Location = New System.Drawing.Point(5, 17)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(103, 23)
        Me.Label8.TabIndex = 104
        Me.Label8.Text = "B/F"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.RoyalBlue
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.Info
        Me.Label5.Location = New System.Drawing.Point(121, 17)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(103, 23)
        Me.Label5.TabIndex = 105
        Me.Label5.Text = "Current"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.RoyalBlue
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.Info
        Me.Label3.Location = New System.Drawing.Point(231, 17)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(103, 23)
        Me.Label3.TabIndex = 106
        Me.Label3.Text = "Total"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label1.Location = New System.Drawing.Point(6, 127)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(322, 30)
        Me.Label1.TabIndex = 102
        Me.Label1.Text = "(Ave Rate in Y1-Y2) x Total Temporary Difference In Year 1"
        '
        'txtbfIncomeCom
        '
        Me.txtbfIncomeCom.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtbfIncomeCom.DataType = "integer"
        Me.txtbfIncomeCom.DecimalPoint = CType(0, Short)
        Me.txtbfIncomeCom.Enabled = False
        Me.txtbfIncomeCom.Location = New System.Drawing.Point(8, 59)
        Me.txtbfIncomeCom.Name = "txtbfIncomeCom"
        Me.txtbfIncomeCom.Size = New System.Drawing.Size(100, 21)
        Me.txtbfIncomeCom.TabIndex = 108
        Me.txtbfIncomeCom.Text = "0"
        Me.txtbfIncomeCom.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtTotIncomeCom
        '
        Me.txtTotIncomeCom.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtTotIncomeCom.DataType = "integer"
        Me.txtTotIncomeCom.DecimalPoint = CType(0, Short)
        Me.txtTotIncomeCom.Enabled = False
        Me.txtTotIncomeCom.Location = New System.Drawing.Point(234, 59)
        Me.txtTotIncomeCom.Name = "txtTotIncomeCom"
        Me.txtTotIncomeCom.Size = New System.Drawing.Size(100, 21)
        Me.txtTotIncomeCom.TabIndex = 110
        Me.txtTotIncomeCom.Text = "0"
        Me.txtTotIncomeCom.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblTempDiff
        '
        Me.lblTempDiff.BackColor = System.Drawing.Color.Transparent
        Me.lblTempDiff.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTempDiff.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTempDiff.Location = New System.Drawing.Point(454, 17)
        Me.lblTempDiff.Name = "lblTempDiff"
        Me.lblTempDiff.Size = New System.Drawing.Size(103, 35)
        Me.lblTempDiff.TabIndex = 86
        Me.lblTempDiff.Text = "Temporary Difference"
        Me.lblTempDiff.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblTempDiff.Visible = False
        '
        'txtHATaxBase
        '
        Me.txtHATaxBase.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtHATaxBase.DataType = "integer"
        Me.txtHATaxBase.DecimalPoint = CType(0, Short)
        Me.txtHATaxBase.Location = New System.Drawing.Point(347, 58)
        Me.txtHATaxBase.Name = "txtHATaxBase"
        Me.txtHATaxBase.Size = New System.Drawing.Size(100, 21)
        Me.txtHATaxBase.TabIndex = 9
        Me.txtHATaxBase.Tag = "TaxBase"
        Me.txtHATaxBase.Text = "0"
        Me.txtHATaxBase.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtHATaxBase.Visible = False
        '
        'txtCFTaxBase
        '
        Me.txtCFTaxBase.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtCFTaxBase.DataType = "integer"
        Me.txtCFTaxBase.DecimalPoint = CType(0, Short)
        Me.txtCFTaxBase.Location = New System.Drawing.Point(347, 107)
        Me.txtCFTaxBase.Name = "txtCFTaxBase"
        Me.txtCFTaxBase.Size = New System.Drawing.Size(100, 21)
        Me.txtCFTaxBase.TabIndex = 15
        Me.txtCFTaxBase.Tag = "TaxBase"
        Me.txtCFTaxBase.Text = "0"
        Me.txtCFTaxBase.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtCFTaxBase.Visible = False
        '
        'txtCFTempDiff
        '
        Me.txtCFTempDiff.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtCFTempDiff.DataType = "integer"
        Me.txtCFTempDiff.DecimalPoint = CType(0, Short)
        Me.txtCFTempDiff.Enabled = False
        Me.txtCFTempDiff.Location = New System.Drawing.Point(457, 107)
        Me.txtCFTempDiff.Name = "txtCFTempDiff"
        Me.txtCFTempDiff.Size = New System.Drawing.Size(100, 21)
        Me.txtCFTempDiff.TabIndex = 16
        Me.txtCFTempDiff.Text = "0"
        Me.txtCFTempDiff.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtCFTempDiff.Visible = False
        '
        'lblTaxBase
        '
        Me.lblTaxBase.BackColor = System.Drawing.Color.Transparent
        Me.lblTaxBase.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTaxBase.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTaxBase.Location = New System.Drawing.Point(345, 19)
        Me.lblTaxBase.Name = "lblTaxBase"
        Me.lblTaxBase.Size = New System.Drawing.Size(103, 35)
        Me.lblTaxBase.TabIndex = 85
        Me.lblTaxBase.Text = "Tax Base"
        Me.lblTaxBase.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblTaxBase.Visible = False
        '
        'txtBFTaxBase
        '
        Me.txtBFTaxBase.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtBFTaxBase.DataType = "integer"
        Me.txtBFTaxBase.DecimalPoint = CType(0, Short)
        Me.txtBFTaxBase.Enabled = False
        Me.txtBFTaxBase.Location = New System.Drawing.Point(347, 83)
        Me.txtBFTaxBase.Name = "txtBFTaxBase"
        Me.txtBFTaxBase.Size = New System.Drawing.Size(100, 21)
        Me.txtBFTaxBase.TabIndex = 93
        Me.txtBFTaxBase.Tag = "TaxBase"
        Me.txtBFTaxBase.Text = "0"
        Me.txtBFTaxBase.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtBFTaxBase.Visible = False
        '
        'txtBFTempDiff
        '
        Me.txtBFTempDiff.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtBFTempDiff.DataType = "integer"
        Me.txtBFTempDiff.DecimalPoint = CType(0, Short)
        Me.txtBFTempDiff.Enabled = False
        Me.txtBFTempDiff.Location = New System.Drawing.Point(457, 83)
        Me.txtBFTempDiff.Name = "txtBFTempDiff"
        Me.txtBFTempDiff.Size = New System.Drawing.Size(100, 21)
        Me.txtBFTempDiff.TabIndex = 94
        Me.txtBFTempDiff.Text = "0"
        Me.txtBFTempDiff.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtBFTempDiff.Visible = False
        '
        'txtChgTaxRate
        '
        Me.txtChgTaxRate.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtChgTaxRate.DataType = "integer"
        Me.txtChgTaxRate.DecimalPoint = CType(0, Short)
        Me.txtChgTaxRate.Enabled = False
        Me.txtChgTaxRate.Location = New System.Drawing.Point(348, 300)
        Me.txtChgTaxRate.Name = "txtChgTaxRate"
        Me.txtChgTaxRate.Size = New System.Drawing.Size(100, 21)
        Me.txtChgTaxRate.TabIndex = 103
        Me.txtChgTaxRate.Text = "0"
        Me.txtChgTaxRate.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label9.Location = New System.Drawing.Point(6, 264)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(152, 37)
        Me.Label9.TabIndex = 107
        Me.Label9.Text = "Income Component (Permanent Differences)"
        '
        'lblLessChgTaxRate
        '
        Me.lblLessChgTaxRate.AutoSize = True
        Me.lblLessChgTaxRate.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lblLessChgTaxRate.Location = New System.Drawing.Point(3, 301)
        Me.lblLessChgTaxRate.Name = "lblLessChgTaxRate"
        Me.lblLessChgTaxRate.Size = New System.Drawing.Size(115, 15)
        Me.lblLessChgTaxRate.TabIndex = 101
        Me.lblLessChgTaxRate.Text = "Change in Tax Rate"
        '
        'txtMovementLiabilities
        '
        Me.txtMovementLiabilities.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtMovementLiabilities.DataType = "integer"
        Me.txtMovementLiabilities.DecimalPoint = CType(0, Short)
        Me.txtMovementLiabilities.Enabled = False
        Me.txtMovementLiabilities.Location = New System.Drawing.Point(348, 244)
        Me.txtMovementLiabilities.Name = "txtMovementLiabilities"
        Me.txtMovementLiabilities.Size = New System.Drawing.Size(100, 21)
        Me.txtMovementLiabilities.TabIndex = 100
        Me.txtMovementLiabilities.Text = "0"
        Me.txtMovementLiabilities.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtMovementTempDiff
        '
        Me.txtMovementTempDiff.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtMovementTempDiff.DataType = "integer"
        Me.txtMovementTempDiff.DecimalPoint = CType(0, Short)
        Me.txtMovementTempDiff.Enabled = False
        Me.txtMovementTempDiff.Location = New System.Drawing.Point(163, 244)
        Me.txtMovementTempDiff.Name = "txtMovementTempDiff"
        Me.txtMovementTempDiff.Size = New System.Drawing.Size(100, 21)
        Me.txtMovementTempDiff.TabIndex = 99
        Me.txtMovementTempDiff.Text = "0"
        Me.txtMovementTempDiff.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtCurIncomeCom
        '
        Me.txtCurIncomeCom.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtCurIncomeCom.DataType = "integer"
        Me.txtCurIncomeCom.DecimalPoint = CType(0, Short)
        Me.txtCurIncomeCom.Location = New System.Drawing.Point(163, 271)
        Me.txtCurIncomeCom.Name = "txtCurIncomeCom"
        Me.txtCurIncomeCom.Size = New System.Drawing.Size(100, 21)
        Me.txtCurIncomeCom.TabIndex = 109
        Me.txtCurIncomeCom.Text = "0"
        Me.txtCurIncomeCom.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblMovement
        '
        Me.lblMovement.AutoSize = True
        Me.lblMovement.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lblMovement.Location = New System.Drawing.Point(5, 246)
        Me.lblMovement.Name = "lblMovement"
        Me.lblMovement.Size = New System.Drawing.Size(65, 15)
        Me.lblMovement.TabIndex = 98
        Me.lblMovement.Text = "Movement"
        '
        'txtBFTaxRateDiff
        '
        Me.txtBFTaxRateDiff.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtBFTaxRateDiff.DataType = "integer"
        Me.txtBFTaxRateDiff.DecimalPoint = CType(0, Short)
        Me.txtBFTaxRateDiff.Enabled = False
        Me.txtBFTaxRateDiff.Location = New System.Drawing.Point(457, 189)
        Me.txtBFTaxRateDiff.Name = "txtBFTaxRateDiff"
        Me.txtBFTaxRateDiff.Size = New System.Drawing.Size(100, 21)
        Me.txtBFTaxRateDiff.TabIndex = 97
        Me.txtBFTaxRateDiff.Text = "0"
        Me.txtBFTaxRateDiff.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtBFTaxRateDiff.Visible = False
        '
        'txtBFLiabilities
        '
        Me.txtBFLiabilities.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtBFLiabilities.DataType = "integer"
        Me.txtBFLiabilities.DecimalPoint = CType(0, Short)
        Me.txtBFLiabilities.Enabled = False
        Me.txtBFLiabilities.Location = New System.Drawing.Point(348, 188)
        Me.txtBFLiabilities.Name = "txtBFLiabilities"
        Me.txtBFLiabilities.Size = New System.Drawing.Size(100, 21)
        Me.txtBFLiabilities.TabIndex = 96
        Me.txtBFLiabilities.Text = "0"
        Me.txtBFLiabilities.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtBFCarryingAmount
        '
        Me.txtBFCarryingAmount.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtBFCarryingAmount.DataType = "integer"
        Me.txtBFCarryingAmount.DecimalPoint = CType(0, Short)
        Me.txtBFCarryingAmount.Enabled = False
        Me.txtBFCarryingAmount.Location = New System.Drawing.Point(163, 188)
        Me.txtBFCarryingAmount.Name = "txtBFCarryingAmount"
        Me.txtBFCarryingAmount.Size = New System.Drawing.Size(100, 21)
        Me.txtBFCarryingAmount.TabIndex = 92
        Me.txtBFCarryingAmount.Tag = "CarryAmount"
        Me.txtBFCarryingAmount.Text = "0"
        Me.txtBFCarryingAmount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label20.Location = New System.Drawing.Point(2, 209)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(73, 15)
        Me.Label20.TabIndex = 91
        Me.Label20.Text = "Balance C/F"
        '
        'lblHistoricalAdj
        '
        Me.lblHistoricalAdj.AutoSize = True
        Me.lblHistoricalAdj.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lblHistoricalAdj.Location = New System.Drawing.Point(2, 160)
        Me.lblHistoricalAdj.Name = "lblHistoricalAdj"
        Me.lblHistoricalAdj.Size = New System.Drawing.Size(122, 15)
        Me.lblHistoricalAdj.TabIndex = 90
        Me.lblHistoricalAdj.Text = "Historical Adjustment"
        '
        'lblTaxRateDiff
        '
        Me.lblTaxRateDiff.BackColor = System.Drawing.Color.Transparent
        Me.lblTaxRateDiff.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTaxRateDiff.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTaxRateDiff.Location = New System.Drawing.Point(457, 123)
        Me.lblTaxRateDiff.Name = "lblTaxRateDiff"
        Me.lblTaxRateDiff.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblTaxRateDiff.Size = New System.Drawing.Size(103, 35)
        Me.lblTaxRateDiff.TabIndex = 89
        Me.lblTaxRateDiff.Text = "Tax Rate Differences"
        Me.lblTaxRateDiff.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblDeffTaxLiabilities
        '
        Me.lblDeffTaxLiabilities.BackColor = System.Drawing.Color.Transparent
        Me.lblDeffTaxLiabilities.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDeffTaxLiabilities.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblDeffTaxLiabilities.Location = New System.Drawing.Point(329, 123)
        Me.lblDeffTaxLiabilities.Name = "lblDeffTaxLiabilities"
        Me.lblDeffTaxLiabilities.Size = New System.Drawing.Size(129, 35)
        Me.lblDeffTaxLiabilities.TabIndex = 88
        Me.lblDeffTaxLiabilities.Text = "Deferred Tax Liabilities/(Assets)"
        Me.lblDeffTaxLiabilities.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmbItemDesc
        '
        Me.cmbItemDesc.BackColor = System.Drawing.Color.AliceBlue
        Me.cmbItemDesc.FormattingEnabled = True
        Me.cmbItemDesc.Location = New System.Drawing.Point(187, 39)
        Me.cmbItemDesc.Name = "cmbItemDesc"
        Me.cmbItemDesc.Size = New System.Drawing.Size(359, 23)
        Me.cmbItemDesc.TabIndex = 3
        Me.cmbItemDesc.Tag = "ItemDescription"
        '
        'txtCFTaxRateDiff
        '
        Me.txtCFTaxRateDiff.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtCFTaxRateDiff.DataType = "integer"
        Me.txtCFTaxRateDiff.DecimalPoint = CType(0, Short)
        Me.txtCFTaxRateDiff.Location = New System.Drawing.Point(457, 213)
        Me.txtCFTaxRateDiff.Name = "txtCFTaxRateDiff"
        Me.txtCFTaxRateDiff.Size = New System.Drawing.Size(100, 21)
        Me.txtCFTaxRateDiff.TabIndex = 19
        Me.txtCFTaxRateDiff.Text = "0"
        Me.txtCFTaxRateDiff.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtCFTaxRateDiff.Visible = False
        '
        'txtCFLiabilities
        '
        Me.txtCFLiabilities.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtCFLiabilities.DataType = "integer"
        Me.txtCFLiabilities.DecimalPoint = CType(0, Short)
        Me.txtCFLiabilities.Enabled = False
        Me.txtCFLiabilities.Location = New System.Drawing.Point(348, 213)
        Me.txtCFLiabilities.Name = "txtCFLiabilities"
        Me.txtCFLiabilities.Size = New System.Drawing.Size(100, 21)
        Me.txtCFLiabilities.TabIndex = 18
        Me.txtCFLiabilities.Text = "0"
        Me.txtCFLiabilities.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtCFCarryAmount
        '
        Me.txtCFCarryAmount.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtCFCarryAmount.DataType = "integer"
        Me.txtCFCarryAmount.DecimalPoint = CType(0, Short)
        Me.txtCFCarryAmount.Location = New System.Drawing.Point(163, 213)
        Me.txtCFCarryAmount.Name = "txtCFCarryAmount"
        Me.txtCFCarryAmount.Size = New System.Drawing.Size(100, 21)
        Me.txtCFCarryAmount.TabIndex = 14
        Me.txtCFCarryAmount.Tag = "CarryAmount"
        Me.txtCFCarryAmount.Text = "0"
        Me.txtCFCarryAmount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtHATaxRateDiff
        '
        Me.txtHATaxRateDiff.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtHATaxRateDiff.DataType = "integer"
        Me.txtHATaxRateDiff.DecimalPoint = CType(0, Short)
        Me.txtHATaxRateDiff.Location = New System.Drawing.Point(457, 163)
        Me.txtHATaxRateDiff.Name = "txtHATaxRateDiff"
        Me.txtHATaxRateDiff.Size = New System.Drawing.Size(100, 21)
        Me.txtHATaxRateDiff.TabIndex = 13
        Me.txtHATaxRateDiff.Text = "0"
        Me.txtHATaxRateDiff.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtHATaxRateDiff.Visible = False
        '
        'txtHALiabilities
        '
        Me.txtHALiabilities.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtHALiabilities.DataType = "integer"
        Me.txtHALiabilities.DecimalPoint = CType(0, Short)
        Me.txtHALiabilities.Enabled = False
        Me.txtHALiabilities.Location = New System.Drawing.Point(348, 163)
        Me.txtHALiabilities.Name = "txtHALiabilities"
        Me.txtHALiabilities.Size = New System.Drawing.Size(100, 21)
        Me.txtHALiabilities.TabIndex = 12
        Me.txtHALiabilities.Text = "0"
        Me.txtHALiabilities.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtHACarryingAmount
        '
        Me.txtHACarryingAmount.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtHACarryingAmount.DataType = "integer"
        Me.txtHACarryingAmount.DecimalPoint = CType(0, Short)
        Me.txtHACarryingAmount.Location = New System.Drawing.Point(163, 163)
        Me.txtHACarryingAmount.Name = "txtHACarryingAmount"
        Me.txtHACarryingAmount.Size = New System.Drawing.Size(100, 21)
        Me.txtHACarryingAmount.TabIndex = 8
        Me.txtHACarryingAmount.Tag = "CarryAmount"
        Me.txtHACarryingAmount.Text = "0"
        Me.txtHACarryingAmount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblBalanceBF
        '
        Me.lblBalanceBF.AutoSize = True
        Me.lblBalanceBF.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lblBalanceBF.Location = New System.Drawing.Point(2, 185)
        Me.lblBalanceBF.Name = "lblBalanceBF"
        Me.lblBalanceBF.Size = New System.Drawing.Size(73, 15)
        Me.lblBalanceBF.TabIndex = 15
        Me.lblBalanceBF.Text = "Balance B/F"
        '
        'cmbPeriod
        '
        Me.cmbPeriod.BackColor = System.Drawing.Color.AliceBlue
        Me.cmbPeriod.FormattingEnabled = True
        Me.cmbPeriod.Location = New System.Drawing.Point(445, 10)
        Me.cmbPeriod.Name = "cmbPeriod"
        Me.cmbPeriod.Size = New System.Drawing.Size(121, 23)
        Me.cmbPeriod.TabIndex = 2
        Me.cmbPeriod.Tag = "FiscalMonth"
        '
        'cmbYear
        '
        Me.cmbYear.BackColor = System.Drawing.Color.AliceBlue
        Me.cmbYear.Enabled = False
        Me.cmbYear.FormattingEnabled = True
        Me.cmbYear.Location = New System.Drawing.Point(187, 12)
        Me.cmbYear.Name = "cmbYear"
        Me.cmbYear.Size = New System.Drawing.Size(121, 23)
        Me.cmbYear.TabIndex = 1
        Me.cmbYear.Tag = "FiscalYear"
        '
        'lblItemDesc
        '
        Me.lblItemDesc.AutoSize = True
        Me.lblItemDesc.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblItemDesc.Location = New System.Drawing.Point(6, 43)
        Me.lblItemDesc.Name = "lblItemDesc"
        Me.lblItemDesc.Size = New System.Drawing.Size(96, 15)
        Me.lblItemDesc.TabIndex = 2
        Me.lblItemDesc.Text = "Item Description"
        '
        'lblPeriod
        '
        Me.lblPeriod.AutoSize = True
        Me.lblPeriod.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPeriod.Location = New System.Drawing.Point(329, 10)
        Me.lblPeriod.Name = "lblPeriod"
        Me.lblPeriod.Size = New System.Drawing.Size(43, 15)
        Me.lblPeriod.TabIndex = 21
        Me.lblPeriod.Text = "Period"
        '
        'lblFinancialYear
        '
        Me.lblFinancialYear.AutoSize = True
        Me.lblFinancialYear.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFinancialYear.Location = New System.Drawing.Point(6, 16)
        Me.lblFinancialYear.Name = "lblFinancialYear"
        Me.lblFinancialYear.Size = New System.Drawing.Size(85, 15)
        Me.lblFinancialYear.TabIndex = 8
        Me.lblFinancialYear.Text = "Financial Year"
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Location = New System.Drawing.Point(304, 90)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(21, 21)
        Me.Label11.TabIndex = 119
        Me.Label11.Text = "%"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtStatutoryTaxRate
        '
        Me.txtStatutoryTaxRate.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtStatutoryTaxRate.DataType = "integer"
        Me.txtStatutoryTaxRate.DecimalPoint = CType(0, Short)
        Me.txtStatutoryTaxRate.Location = New System.Drawing.Point(445, 69)
        Me.txtStatutoryTaxRate.Name = "txtStatutoryTaxRate"
        Me.txtStatutoryTaxRate.Size = New System.Drawing.Size(121, 21)
        Me.txtStatutoryTaxRate.TabIndex = 117
        Me.txtStatutoryTaxRate.Tag = ""
        Me.txtStatutoryTaxRate.Text = "0"
        Me.txtStatutoryTaxRate.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtStatutoryTaxRate.Visible = False
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(333, 71)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(106, 15)
        Me.Label10.TabIndex = 118
        Me.Label10.Text = "Statutory Tax Rate"
        Me.Label10.Visible = False
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label15.Location = New System.Drawing.Point(326, 271)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(21, 21)
        Me.Label15.TabIndex = 121
        Me.Label15.Text = "%"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label16
        '
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label16.Location = New System.Drawing.Point(304, 67)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(21, 21)
        Me.Label16.TabIndex = 125
        Me.Label16.Text = "%"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Trx_EquityComponent
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(595, 425)
        Me.Controls.Add(Me.tabEquityComponent)
        Me.Controls.Add(Me.tsEquityComponent)
        Me.Controls.Add(Me.Panel1)
        Me.Name = "Trx_EquityComponent"
        Me.Text = "Equity Components (Schedule P-2)"
        CType(Me.dgEquityComponents, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tsEquityComponent.ResumeLayout(False)
        Me.tsEquityComponent.PerformLayout()
        Me.tabEquityComponent.ResumeLayout(False)
        Me.tabpSummary.ResumeLayout(False)
        Me.tabpEquityComponents.ResumeLayout(False)
        Me.tabpEquityComponents.PerformLayout()
        Me.grpbAnalysis.ResumeLayout(False)
        Me.grpbAnalysis.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents txtCurrentTaxRate As FMergeControl.FMerge_NumberBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents cmbIncomeComponent As FMergeControl.FMerge_ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents dgEquityComponents As FMergeControl.FMerge_DataGridView
    Friend WithEvents txtLessIncomeComponent As FMergeControl.FMerge_NumberBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents tsEquityComponent As System.Windows.Forms.ToolStrip
    Friend WithEvents NewToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents SaveToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents DeleteToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents toolStripSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents toolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CloseToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents HelpToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents tabpSummary As System.Windows.Forms.TabPage
    Friend WithEvents tabpEquityComponents As System.Windows.Forms.TabPage
    Friend WithEvents txtHALiabilities As FMergeControl.FMerge_NumberBox
    Friend WithEvents txtHATaxBase As FMergeControl.FMerge_NumberBox
    Friend WithEvents txtHACarryingAmount As FMergeControl.FMerge_NumberBox
    Friend WithEvents lblBalanceBF As System.Windows.Forms.Label
    Friend WithEvents cmbPeriod As FMergeControl.FMerge_ComboBox
    Friend WithEvents cmbYear As FMergeControl.FMerge_ComboBox
    Friend WithEvents lblItemDesc As System.Windows.Forms.Label
    Friend WithEvents lblPeriod As System.Windows.Forms.Label
    Friend WithEvents lblFinancialYear As System.Windows.Forms.Label
    Friend WithEvents txtHATaxRateDiff As FMergeControl.FMerge_NumberBox
    Friend WithEvents txtHATaxRate As FMergeControl.FMerge_NumberBox
    Friend WithEvents txtCFTaxRate As FMergeControl.FMerge_NumberBox
    Friend WithEvents txtCFTaxRateDiff As FMergeControl.FMerge_NumberBox
    Friend WithEvents txtCFLiabilities As FMergeControl.FMerge_NumberBox
    Friend WithEvents txtCFTaxBase As FMergeControl.FMerge_NumberBox
    Friend WithEvents txtCFCarryAmount As FMergeControl.FMerge_NumberBox
    Friend WithEvents cmbItemDesc As FMergeControl.FMerge_ComboBox
    Friend WithEvents txtHATempDiff As FMergeControl.FMerge_NumberBox
    Friend WithEvents txtCFTempDiff As FMergeControl.FMerge_NumberBox
    Friend WithEvents tabEquityComponent As FMergeControl.FMerge_TabControl
    Friend WithEvents lblCarryAmount As System.Windows.Forms.Label
    Friend WithEvents lblTaxRateDiff As System.Windows.Forms.Label
    Friend WithEvents lblDeffTaxLiabilities As System.Windows.Forms.Label
    Friend WithEvents lblTaxRate As System.Windows.Forms.Label
    Friend WithEvents lblTempDiff As System.Windows.Forms.Label
    Friend WithEvents lblTaxBase As System.Windows.Forms.Label
    Friend WithEvents txtBFTaxRate As FMergeControl.FMerge_NumberBox
    Friend WithEvents txtBFTaxRateDiff As FMergeControl.FMerge_NumberBox
    Friend WithEvents txtBFLiabilities As FMergeControl.FMerge_NumberBox
    Friend WithEvents txtBFTempDiff As FMergeControl.FMerge_NumberBox
    Friend WithEvents txtBFTaxBase As FMergeControl.FMerge_NumberBox
    Friend WithEvents txtBFCarryingAmount As FMergeControl.FMerge_NumberBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents lblHistoricalAdj As System.Windows.Forms.Label
    Friend WithEvents txtChgTaxRate As FMergeControl.FMerge_NumberBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblLessChgTaxRate As System.Windows.Forms.Label
    Friend WithEvents txtMovementLiabilities As FMergeControl.FMerge_NumberBox
    Friend WithEvents txtMovementTempDiff As FMergeControl.FMerge_NumberBox
    Friend WithEvents lblMovement As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtIncomeComTaxRateDiff As FMergeControl.FMerge_NumberBox
    Friend WithEvents txtIncomeComLiabilities As FMergeControl.FMerge_NumberBox
    Friend WithEvents txtIncomeComTaxRate As FMergeControl.FMerge_NumberBox
    Friend WithEvents txtTotIncomeCom As FMergeControl.FMerge_NumberBox
    Friend WithEvents txtCurIncomeCom As FMergeControl.FMerge_NumberBox
    Friend WithEvents txtbfIncomeCom As FMergeControl.FMerge_NumberBox
    Friend WithEvents txtEquityComLiabilities As FMergeControl.FMerge_NumberBox
    Friend WithEvents txtEquityComTempDiff As FMergeControl.FMerge_NumberBox
    Friend WithEvents lblEquityComponent As System.Windows.Forms.Label
    Friend WithEvents txtStatutoryTaxRate As FMergeControl.FMerge_NumberBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtPrevTaxRate As FMergeControl.FMerge_NumberBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents grpbAnalysis As System.Windows.Forms.GroupBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents lblHAPercent As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents btnHeaderEdit As System.Windows.Forms.Button
End Class
