<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class M_FinanceLeaseCreditor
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(M_FinanceLeaseCreditor))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.tsFinanceLeaseC = New System.Windows.Forms.ToolStrip
        Me.NewToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.SaveToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.DeleteToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.toolStripSeparator = New System.Windows.Forms.ToolStripSeparator
        Me.toolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.CloseToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.HelpToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.tabInfo = New FMergeControl.FMerge_TabControl(Me.components)
        Me.tabpSummary = New System.Windows.Forms.TabPage
        Me.dgFinanceLeaseCreditor = New FMergeControl.FMerge_DataGridView(Me.components)
        Me.tabpDetails = New System.Windows.Forms.TabPage
        Me.btnHeaderEdit = New System.Windows.Forms.Button
        Me.cmbItemDesc = New FMergeControl.FMerge_ComboBox
        Me.cmbSubCat = New FMergeControl.FMerge_ComboBox
        Me.cmbMainCat = New FMergeControl.FMerge_ComboBox
        Me.tabDetails = New System.Windows.Forms.TabControl
        Me.tabpPrincipal = New System.Windows.Forms.TabPage
        Me.txtNonPPSettlement = New FMergeControl.FMerge_NumberBox
        Me.lblNonPPSettlement = New System.Windows.Forms.Label
        Me.txtQualiPPSettlement = New FMergeControl.FMerge_NumberBox
        Me.lblQualiPPSettlement = New System.Windows.Forms.Label
        Me.txtNonPPRepayment = New FMergeControl.FMerge_NumberBox
        Me.lblNonPPRepayment = New System.Windows.Forms.Label
        Me.txtQualiPPRepayment = New FMergeControl.FMerge_NumberBox
        Me.lblQualiPPRepayment = New System.Windows.Forms.Label
        Me.txtNonPPBalCF = New FMergeControl.FMerge_NumberBox
        Me.lblNonPPBalCF = New System.Windows.Forms.Label
        Me.txtNonPPAdditions = New FMergeControl.FMerge_NumberBox
        Me.lblNonPPAdditions = New System.Windows.Forms.Label
        Me.txtNonPPHistoricalAdj = New FMergeControl.FMerge_NumberBox
        Me.lblNonPPHistoricalAdj = New System.Windows.Forms.Label
        Me.txtNonPPBalBF = New FMergeControl.FMerge_NumberBox
        Me.lblNonPPBalBF = New System.Windows.Forms.Label
        Me.lblNonQualifying = New System.Windows.Forms.Label
        Me.lblQualifying = New System.Windows.Forms.Label
        Me.txtQualiPPBalCF = New FMergeControl.FMerge_NumberBox
        Me.lblQualiPPBalCF = New System.Windows.Forms.Label
        Me.txtQualiPPAdditions = New FMergeControl.FMerge_NumberBox
        Me.lblQualiPPAdditions = New System.Windows.Forms.Label
        Me.txtQualiPPHistoricalAdj = New FMergeControl.FMerge_NumberBox
        Me.lblQualiPPHistoricalAdj = New System.Windows.Forms.Label
        Me.txtQualiPPBalBF = New FMergeControl.FMerge_NumberBox
        Me.lblQualiPPBalBF = New System.Windows.Forms.Label
        Me.tabpInterest = New System.Windows.Forms.TabPage
        Me.txtNonISSettlement = New FMergeControl.FMerge_NumberBox
        Me.lblNonISSettlement = New System.Windows.Forms.Label
        Me.txtQualiISSettlement = New FMergeControl.FMerge_NumberBox
        Me.lblQualiISSettlement = New System.Windows.Forms.Label
        Me.txtNonISRepayment = New FMergeControl.FMerge_NumberBox
        Me.lblNonISRepayment = New System.Windows.Forms.Label
        Me.txtQualiISRepayment = New FMergeControl.FMerge_NumberBox
        Me.lblQualiISRepayment = New System.Windows.Forms.Label
        Me.txtNonQualiISBalCF = New FMergeControl.FMerge_NumberBox
        Me.lblNonQualiISBalCF = New System.Windows.Forms.Label
        Me.txtNonQualiISAdditions = New FMergeControl.FMerge_NumberBox
        Me.lblNonQualiISAdditions = New System.Windows.Forms.Label
        Me.txtNonQualiISHistoricalAdj = New FMergeControl.FMerge_NumberBox
        Me.lblNonQualiISHistoricalAdj = New System.Windows.Forms.Label
        Me.txtNonQualiISBalBF = New FMergeControl.FMerge_NumberBox
        Me.lblNonQualiISBalBF = New System.Windows.Forms.Label
        Me.lblNonQuali = New System.Windows.Forms.Label
        Me.lblQuali = New System.Windows.Forms.Label
        Me.txtQualiISBalCF = New FMergeControl.FMerge_NumberBox
        Me.lblQualiISBalCF = New System.Windows.Forms.Label
        Me.txtQualiISAdditions = New FMergeControl.FMerge_NumberBox
        Me.lblQualiISAdditions = New System.Windows.Forms.Label
        Me.txtQualiISHistoricalAdj = New FMergeControl.FMerge_NumberBox
        Me.lblQualiISHistoricalAdj = New System.Windows.Forms.Label
        Me.txtQualiISBalBF = New FMergeControl.FMerge_NumberBox
        Me.lblQualiISBalBF = New System.Windows.Forms.Label
        Me.lblSubCategory = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.cmbPeriod = New FMergeControl.FMerge_ComboBox
        Me.cmbFinancialYear = New FMergeControl.FMerge_ComboBox
        Me.lblItemDesc = New System.Windows.Forms.Label
        Me.lblPeriod = New System.Windows.Forms.Label
        Me.lblFinancialYear = New System.Windows.Forms.Label
        Me.tsFinanceLeaseC.SuspendLayout()
        Me.tabInfo.SuspendLayout()
        Me.tabpSummary.SuspendLayout()
        CType(Me.dgFinanceLeaseCreditor, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabpDetails.SuspendLayout()
        Me.tabDetails.SuspendLayout()
        Me.tabpPrincipal.SuspendLayout()
        Me.tabpInterest.SuspendLayout()
        Me.SuspendLayout()
        '
        'tsFinanceLeaseC
        '
        Me.tsFinanceLeaseC.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NewToolStripButton, Me.SaveToolStripButton, Me.DeleteToolStripButton, Me.toolStripSeparator, Me.toolStripSeparator1, Me.CloseToolStripButton, Me.HelpToolStripButton})
        Me.tsFinanceLeaseC.Location = New System.Drawing.Point(0, 0)
        Me.tsFinanceLeaseC.Name = "tsFinanceLeaseC"
        Me.tsFinanceLeaseC.Size = New System.Drawing.Size(632, 36)
        Me.tsFinanceLeaseC.TabIndex = 12
        Me.tsFinanceLeaseC.Text = "ToolStrip1"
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
        'tabInfo
        '
        Me.tabInfo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.tabInfo.Controls.Add(Me.tabpSummary)
        Me.tabInfo.Controls.Add(Me.tabpDetails)
        Me.tabInfo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.tabInfo.Location = New System.Drawing.Point(0, 39)
        Me.tabInfo.Name = "tabInfo"
        Me.tabInfo.SelectedIndex = 0
        Me.tabInfo.Size = New System.Drawing.Size(632, 394)
        Me.tabInfo.TabIndex = 17
        Me.tabInfo.TabStop = False
        Me.tabInfo.ToolBar = Me.tsFinanceLeaseC
        '
        'tabpSummary
        '
        Me.tabpSummary.Controls.Add(Me.dgFinanceLeaseCreditor)
        Me.tabpSummary.Location = New System.Drawing.Point(4, 24)
        Me.tabpSummary.Name = "tabpSummary"
        Me.tabpSummary.Padding = New System.Windows.Forms.Padding(3)
        Me.tabpSummary.Size = New System.Drawing.Size(624, 366)
        Me.tabpSummary.TabIndex = 0
        Me.tabpSummary.Text = "Summary"
        Me.tabpSummary.UseVisualStyleBackColor = True
        '
        'dgFinanceLeaseCreditor
        '
        Me.dgFinanceLeaseCreditor.AllowUserToAddRows = False
        Me.dgFinanceLeaseCreditor.AllowUserToDeleteRows = False
        Me.dgFinanceLeaseCreditor.AllowUserToResizeColumns = False
        Me.dgFinanceLeaseCreditor.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.White
        Me.dgFinanceLeaseCreditor.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgFinanceLeaseCreditor.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.dgFinanceLeaseCreditor.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.dgFinanceLeaseCreditor.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgFinanceLeaseCreditor.DefaultCellStyle = DataGridViewCellStyle2
        Me.dgFinanceLeaseCreditor.Location = New System.Drawing.Point(3, 3)
        Me.dgFinanceLeaseCreditor.Name = "dgFinanceLeaseCreditor"
        Me.dgFinanceLeaseCreditor.ReadOnly = True
        Me.dgFinanceLeaseCreditor.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgFinanceLeaseCreditor.Size = New System.Drawing.Size(618, 360)
        Me.dgFinanceLeaseCreditor.TabIndex = 4
        Me.dgFinanceLeaseCreditor.TabStop = False
        '
        'tabpDetails
        '
        Me.tabpDetails.Controls.Add(Me.btnHeaderEdit)
        Me.tabpDetails.Controls.Add(Me.cmbItemDesc)
        Me.tabpDetails.Controls.Add(Me.cmbSubCat)
        Me.tabpDetails.Controls.Add(Me.cmbMainCat)
        Me.tabpDetails.Controls.Add(Me.tabDetails)
        Me.tabpDetails.Controls.Add(Me.lblSubCategory)
        Me.tabpDetails.Controls.Add(Me.Label2)
        Me.tabpDetails.Controls.Add(Me.cmbPeriod)
        Me.tabpDetails.Controls.Add(Me.cmbFinancialYear)
        Me.tabpDetails.Controls.Add(Me.lblItemDesc)
        Me.tabpDetails.Controls.Add(Me.lblPeriod)
        Me.tabpDetails.Controls.Add(Me.lblFinancialYear)
        Me.tabpDetails.Location = New System.Drawing.Point(4, 24)
        Me.tabpDetails.Name = "tabpDetails"
        Me.tabpDetails.Padding = New System.Windows.Forms.Padding(3)
        Me.tabpDetails.Size = New System.Drawing.Size(624, 366)
        Me.tabpDetails.TabIndex = 1
        Me.tabpDetails.Text = "Opening Balance Adjustments / Additions Data Entry"
        Me.tabpDetails.UseVisualStyleBackColor = True
        '
        'btnHeaderEdit
        '
        Me.btnHeaderEdit.Image = CType(resources.GetObject("btnHeaderEdit.Image"), System.Drawing.Image)
        Me.btnHeaderEdit.Location = New System.Drawing.Point(317, 58)
        Me.btnHeaderEdit.Name = "btnHeaderEdit"
        Me.btnHeaderEdit.Size = New System.Drawing.Size(33, 23)
        Me.btnHeaderEdit.TabIndex = 12
        Me.btnHeaderEdit.UseVisualStyleBackColor = True
        '
        'cmbItemDesc
        '
        Me.cmbItemDesc.BackColor = System.Drawing.Color.AliceBlue
        Me.cmbItemDesc.FormattingEnabled = True
        Me.cmbItemDesc.Location = New System.Drawing.Point(131, 58)
        Me.cmbItemDesc.Name = "cmbItemDesc"
        Me.cmbItemDesc.Size = New System.Drawing.Size(185, 23)
        Me.cmbItemDesc.TabIndex = 4
        Me.cmbItemDesc.Tag = "ItemDescription"
        '
        'cmbSubCat
        '
        Me.cmbSubCat.BackColor = System.Drawing.Color.AliceBlue
        Me.cmbSubCat.FormattingEnabled = True
        Me.cmbSubCat.Location = New System.Drawing.Point(431, 35)
        Me.cmbSubCat.Name = "cmbSubCat"
        Me.cmbSubCat.Size = New System.Drawing.Size(185, 23)
        Me.cmbSubCat.TabIndex = 3
        Me.cmbSubCat.Tag = ""
        '
        'cmbMainCat
        '
        Me.cmbMainCat.BackColor = System.Drawing.Color.AliceBlue
        Me.cmbMainCat.FormattingEnabled = True
        Me.cmbMainCat.Location = New System.Drawing.Point(131, 33)
        Me.cmbMainCat.Name = "cmbMainCat"
        Me.cmbMainCat.Size = New System.Drawing.Size(185, 23)
        Me.cmbMainCat.TabIndex = 2
        Me.cmbMainCat.Tag = ""
        '
        'tabDetails
        '
        Me.tabDetails.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.tabDetails.Controls.Add(Me.tabpPrincipal)
        Me.tabDetails.Controls.Add(Me.tabpInterest)
        Me.tabDetails.Location = New System.Drawing.Point(6, 87)
        Me.tabDetails.Name = "tabDetails"
        Me.tabDetails.SelectedIndex = 0
        Me.tabDetails.Size = New System.Drawing.Size(612, 278)
        Me.tabDetails.TabIndex = 11
        Me.tabDetails.TabStop = False
        '
        'tabpPrincipal
        '
        Me.tabpPrincipal.Controls.Add(Me.txtNonPPSettlement)
        Me.tabpPrincipal.Controls.Add(Me.lblNonPPSettlement)
        Me.tabpPrincipal.Controls.Add(Me.txtQualiPPSettlement)
        Me.tabpPrincipal.Controls.Add(Me.lblQualiPPSettlement)
        Me.tabpPrincipal.Controls.Add(Me.txtNonPPRepayment)
        Me.tabpPrincipal.Controls.Add(Me.lblNonPPRepayment)
        Me.tabpPrincipal.Controls.Add(Me.txtQualiPPRepayment)
        Me.tabpPrincipal.Controls.Add(Me.lblQualiPPRepayment)
        Me.tabpPrincipal.Controls.Add(Me.txtNonPPBalCF)
        Me.tabpPrincipal.Controls.Add(Me.lblNonPPBalCF)
        Me.tabpPrincipal.Controls.Add(Me.txtNonPPAdditions)
        Me.tabpPrincipal.Controls.Add(Me.lblNonPPAdditions)
        Me.tabpPrincipal.Controls.Add(Me.txtNonPPHistoricalAdj)
        Me.tabpPrincipal.Controls.Add(Me.lblNonPPHistoricalAdj)
        Me.tabpPrincipal.Controls.Add(Me.txtNonPPBalBF)
        Me.tabpPrincipal.Controls.Add(Me.lblNonPPBalBF)
        Me.tabpPrincipal.Controls.Add(Me.lblNonQualifying)
        Me.tabpPrincipal.Controls.Add(Me.lblQualifying)
        Me.tabpPrincipal.Controls.Add(Me.txtQualiPPBalCF)
        Me.tabpPrincipal.Controls.Add(Me.lblQualiPPBalCF)
        Me.tabpPrincipal.Controls.Add(Me.txtQualiPPAdditions)
        Me.tabpPrincipal.Controls.Add(Me.lblQualiPPAdditions)
        Me.tabpPrincipal.Controls.Add(Me.txtQualiPPHistoricalAdj)
        Me.tabpPrincipal.Controls.Add(Me.lblQualiPPHistoricalAdj)
        Me.tabpPrincipal.Controls.Add(Me.txtQualiPPBalBF)
        Me.tabpPrincipal.Controls.Add(Me.lblQualiPPBalBF)
        Me.tabpPrincipal.Location = New System.Drawing.Point(4, 24)
        Me.tabpPrincipal.Name = "tabpPrincipal"
        Me.tabpPrincipal.Padding = New System.Windows.Forms.Padding(3)
        Me.tabpPrincipal.Size = New System.Drawing.Size(604, 250)
        Me.tabpPrincipal.TabIndex = 0
        Me.tabpPrincipal.Text = "Principal Portion"
        Me.tabpPrincipal.UseVisualStyleBackColor = True
        '
        'txtNonPPSettlement
        '
        Me.txtNonPPSettlement.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtNonPPSettlement.DataType = "integer"
        Me.txtNonPPSettlement.DecimalPoint = CType(0, Short)
        Me.txtNonPPSettlement.Enabled = False
        Me.txtNonPPSettlement.Location = New System.Drawing.Point(454, 145)
        Me.txtNonPPSettlement.Name = "txtNonPPSettlement"
        Me.txtNonPPSettlement.Size = New System.Drawing.Size(100, 21)
        Me.txtNonPPSettlement.TabIndex = 65
        Me.txtNonPPSettlement.Tag = ""
        Me.txtNonPPSettlement.Text = "0"
        Me.txtNonPPSettlement.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblNonPPSettlement
        '
        Me.lblNonPPSettlement.AutoSize = True
        Me.lblNonPPSettlement.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lblNonPPSettlement.Location = New System.Drawing.Point(299, 152)
        Me.lblNonPPSettlement.Name = "lblNonPPSettlement"
        Me.lblNonPPSettlement.Size = New System.Drawing.Size(66, 15)
        Me.lblNonPPSettlement.TabIndex = 67
        Me.lblNonPPSettlement.Text = "Settlement"
        '
        'txtQualiPPSettlement
        '
        Me.txtQualiPPSettlement.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtQualiPPSettlement.DataType = "integer"
        Me.txtQualiPPSettlement.DecimalPoint = CType(0, Short)
        Me.txtQualiPPSettlement.Enabled = False
        Me.txtQualiPPSettlement.Location = New System.Drawing.Point(166, 145)
        Me.txtQualiPPSettlement.Name = "txtQualiPPSettlement"
        Me.txtQualiPPSettlement.Size = New System.Drawing.Size(100, 21)
        Me.txtQualiPPSettlement.TabIndex = 64
        Me.txtQualiPPSettlement.Tag = ""
        Me.txtQualiPPSettlement.Text = "0"
        Me.txtQualiPPSettlement.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblQualiPPSettlement
        '
        Me.lblQualiPPSettlement.AutoSize = True
        Me.lblQualiPPSettlement.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lblQualiPPSettlement.Location = New System.Drawing.Point(11, 150)
        Me.lblQualiPPSettlement.Name = "lblQualiPPSettlement"
        Me.lblQualiPPSettlement.Size = New System.Drawing.Size(66, 15)
        Me.lblQualiPPSettlement.TabIndex = 66
        Me.lblQualiPPSettlement.Text = "Settlement"
        '
        'txtNonPPRepayment
        '
        Me.txtNonPPRepayment.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtNonPPRepayment.DataType = "integer"
        Me.txtNonPPRepayment.DecimalPoint = CType(0, Short)
        Me.txtNonPPRepayment.Enabled = False
        Me.txtNonPPRepayment.Location = New System.Drawing.Point(454, 120)
        Me.txtNonPPRepayment.Name = "txtNonPPRepayment"
        Me.txtNonPPRepayment.Size = New System.Drawing.Size(100, 21)
        Me.txtNonPPRepayment.TabIndex = 61
        Me.txtNonPPRepayment.Tag = ""
        Me.txtNonPPRepayment.Text = "0"
        Me.txtNonPPRepayment.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblNonPPRepayment
        '
        Me.lblNonPPRepayment.AutoSize = True
        Me.lblNonPPRepayment.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lblNonPPRepayment.Location = New System.Drawing.Point(299, 127)
        Me.lblNonPPRepayment.Name = "lblNonPPRepayment"
        Me.lblNonPPRepayment.Size = New System.Drawing.Size(70, 15)
        Me.lblNonPPRepayment.TabIndex = 63
        Me.lblNonPPRepayment.Text = "Repayment"
        '
        'txtQualiPPRepayment
        '
        Me.txtQualiPPRepayment.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtQualiPPRepayment.DataType = "integer"
        Me.txtQualiPPRepayment.DecimalPoint = CType(0, Short)
        Me.txtQualiPPRepayment.Enabled = False
        Me.txtQualiPPRepayment.Location = New System.Drawing.Point(166, 120)
        Me.txtQualiPPRepayment.Name = "txtQualiPPRepayment"
        Me.txtQualiPPRepayment.Size = New System.Drawing.Size(100, 21)
        Me.txtQualiPPRepayment.TabIndex = 60
        Me.txtQualiPPRepayment.Tag = ""
        Me.txtQualiPPRepayment.Text = "0"
        Me.txtQualiPPRepayment.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblQualiPPRepayment
        '
        Me.lblQualiPPRepayment.AutoSize = True
        Me.lblQualiPPRepayment.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lblQualiPPRepayment.Location = New System.Drawing.Point(11, 125)
        Me.lblQualiPPRepayment.Name = "lblQualiPPRepayment"
        Me.lblQualiPPRepayment.Size = New System.Drawing.Size(70, 15)
        Me.lblQualiPPRepayment.TabIndex = 62
        Me.lblQualiPPRepayment.Text = "Repayment"
        '
        'txtNonPPBalCF
        '
        Me.txtNonPPBalCF.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtNonPPBalCF.DataType = "integer"
        Me.txtNonPPBalCF.DecimalPoint = CType(0, Short)
        Me.txtNonPPBalCF.Enabled = False
        Me.txtNonPPBalCF.Location = New System.Drawing.Point(454, 170)
        Me.txtNonPPBalCF.Name = "txtNonPPBalCF"
        Me.txtNonPPBalCF.Size = New System.Drawing.Size(100, 21)
        Me.txtNonPPBalCF.TabIndex = 7
        Me.txtNonPPBalCF.Text = "0"
        Me.txtNonPPBalCF.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblNonPPBalCF
        '
        Me.lblNonPPBalCF.AutoSize = True
        Me.lblNonPPBalCF.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lblNonPPBalCF.Location = New System.Drawing.Point(299, 177)
        Me.lblNonPPBalCF.Name = "lblNonPPBalCF"
        Me.lblNonPPBalCF.Size = New System.Drawing.Size(73, 15)
        Me.lblNonPPBalCF.TabIndex = 59
        Me.lblNonPPBalCF.Text = "Balance C/F"
        '
        'txtNonPPAdditions
        '
        Me.txtNonPPAdditions.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtNonPPAdditions.DataType = "integer"
        Me.txtNonPPAdditions.DecimalPoint = CType(0, Short)
        Me.txtNonPPAdditions.Location = New System.Drawing.Point(454, 95)
        Me.txtNonPPAdditions.Name = "txtNonPPAdditions"
        Me.txtNonPPAdditions.Size = New System.Drawing.Size(100, 21)
        Me.txtNonPPAdditions.TabIndex = 6
        Me.txtNonPPAdditions.Tag = ""
        Me.txtNonPPAdditions.Text = "0"
        Me.txtNonPPAdditions.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblNonPPAdditions
        '
        Me.lblNonPPAdditions.AutoSize = True
        Me.lblNonPPAdditions.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lblNonPPAdditions.Location = New System.Drawing.Point(299, 102)
        Me.lblNonPPAdditions.Name = "lblNonPPAdditions"
        Me.lblNonPPAdditions.Size = New System.Drawing.Size(57, 15)
        Me.lblNonPPAdditions.TabIndex = 57
        Me.lblNonPPAdditions.Text = "Additions"
        '
        'txtNonPPHistoricalAdj
        '
        Me.txtNonPPHistoricalAdj.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtNonPPHistoricalAdj.DataType = "integer"
        Me.txtNonPPHistoricalAdj.DecimalPoint = CType(0, Short)
        Me.txtNonPPHistoricalAdj.Location = New System.Drawing.Point(454, 46)
        Me.txtNonPPHistoricalAdj.Name = "txtNonPPHistoricalAdj"
        Me.txtNonPPHistoricalAdj.Size = New System.Drawing.Size(100, 21)
        Me.txtNonPPHistoricalAdj.TabIndex = 4
        Me.txtNonPPHistoricalAdj.Tag = ""
        Me.txtNonPPHistoricalAdj.Text = "0"
        Me.txtNonPPHistoricalAdj.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblNonPPHistoricalAdj
        '
        Me.lblNonPPHistoricalAdj.AutoSize = True
        Me.lblNonPPHistoricalAdj.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lblNonPPHistoricalAdj.Location = New System.Drawing.Point(299, 49)
        Me.lblNonPPHistoricalAdj.Name = "lblNonPPHistoricalAdj"
        Me.lblNonPPHistoricalAdj.Size = New System.Drawing.Size(122, 15)
        Me.lblNonPPHistoricalAdj.TabIndex = 55
        Me.lblNonPPHistoricalAdj.Text = "Historical Adjustmnet"
        '
        'txtNonPPBalBF
        '
        Me.txtNonPPBalBF.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtNonPPBalBF.DataType = "integer"
        Me.txtNonPPBalBF.DecimalPoint = CType(0, Short)
        Me.txtNonPPBalBF.Enabled = False
        Me.txtNonPPBalBF.Location = New System.Drawing.Point(454, 69)
        Me.txtNonPPBalBF.Name = "txtNonPPBalBF"
        Me.txtNonPPBalBF.Size = New System.Drawing.Size(100, 21)
        Me.txtNonPPBalBF.TabIndex = 5
        Me.txtNonPPBalBF.Text = "0"
        Me.txtNonPPBalBF.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblNonPPBalBF
        '
        Me.lblNonPPBalBF.AutoSize = True
        Me.lblNonPPBalBF.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lblNonPPBalBF.Location = New System.Drawing.Point(299, 73)
        Me.lblNonPPBalBF.Name = "lblNonPPBalBF"
        Me.lblNonPPBalBF.Size = New System.Drawing.Size(73, 15)
        Me.lblNonPPBalBF.TabIndex = 53
        Me.lblNonPPBalBF.Text = "Balance B/F"
        '
        'lblNonQualifying
        '
        Me.lblNonQualifying.BackColor = System.Drawing.Color.RoyalBlue
        Me.lblNonQualifying.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNonQualifying.ForeColor = System.Drawing.SystemColors.ButtonFace
        Me.lblNonQualifying.Location = New System.Drawing.Point(301, 16)
        Me.lblNonQualifying.Name = "lblNonQualifying"
        Me.lblNonQualifying.Size = New System.Drawing.Size(253, 23)
        Me.lblNonQualifying.TabIndex = 52
        Me.lblNonQualifying.Text = "Non Qualifying"
        Me.lblNonQualifying.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblQualifying
        '
        Me.lblQualifying.BackColor = System.Drawing.Color.RoyalBlue
        Me.lblQualifying.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblQualifying.ForeColor = System.Drawing.SystemColors.ButtonFace
        Me.lblQualifying.Location = New System.Drawing.Point(11, 16)
        Me.lblQualifying.Name = "lblQualifying"
        Me.lblQualifying.Size = New System.Drawing.Size(255, 23)
        Me.lblQualifying.TabIndex = 51
        Me.lblQualifying.Text = "Qualifying"
        Me.lblQualifying.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtQualiPPBalCF
        '
        Me.txtQualiPPBalCF.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtQualiPPBalCF.DataType = "integer"
        Me.txtQualiPPBalCF.DecimalPoint = CType(0, Short)
        Me.txtQualiPPBalCF.Enabled = False
        Me.txtQualiPPBalCF.Location = New System.Drawing.Point(166, 170)
        Me.txtQualiPPBalCF.Name = "txtQualiPPBalCF"
        Me.txtQualiPPBalCF.Size = New System.Drawing.Size(100, 21)
        Me.txtQualiPPBalCF.TabIndex = 3
        Me.txtQualiPPBalCF.Text = "0"
        Me.txtQualiPPBalCF.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblQualiPPBalCF
        '
        Me.lblQualiPPBalCF.AutoSize = True
        Me.lblQualiPPBalCF.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lblQualiPPBalCF.Location = New System.Drawing.Point(11, 175)
        Me.lblQualiPPBalCF.Name = "lblQualiPPBalCF"
        Me.lblQualiPPBalCF.Size = New System.Drawing.Size(73, 15)
        Me.lblQualiPPBalCF.TabIndex = 49
        Me.lblQualiPPBalCF.Text = "Balance C/F"
        '
        'txtQualiPPAdditions
        '
        Me.txtQualiPPAdditions.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtQualiPPAdditions.DataType = "integer"
        Me.txtQualiPPAdditions.DecimalPoint = CType(0, Short)
        Me.txtQualiPPAdditions.Location = New System.Drawing.Point(166, 95)
        Me.txtQualiPPAdditions.Name = "txtQualiPPAdditions"
        Me.txtQualiPPAdditions.Size = New System.Drawing.Size(100, 21)
        Me.txtQualiPPAdditions.TabIndex = 2
        Me.txtQualiPPAdditions.Tag = ""
        Me.txtQualiPPAdditions.Text = "0"
        Me.txtQualiPPAdditions.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblQualiPPAdditions
        '
        Me.lblQualiPPAdditions.AutoSize = True
        Me.lblQualiPPAdditions.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lblQualiPPAdditions.Location = New System.Drawing.Point(11, 100)
        Me.lblQualiPPAdditions.Name = "lblQualiPPAdditions"
        Me.lblQualiPPAdditions.Size = New System.Drawing.Size(57, 15)
        Me.lblQualiPPAdditions.TabIndex = 47
        Me.lblQualiPPAdditions.Text = "Additions"
        '
        'txtQualiPPHistoricalAdj
        '
        Me.txtQualiPPHistoricalAdj.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtQualiPPHistoricalAdj.DataType = "integer"
        Me.txtQualiPPHistoricalAdj.DecimalPoint = CType(0, Short)
        Me.txtQualiPPHistoricalAdj.Location = New System.Drawing.Point(166, 46)
        Me.txtQualiPPHistoricalAdj.Name = "txtQualiPPHistoricalAdj"
        Me.txtQualiPPHistoricalAdj.Size = New System.Drawing.Size(100, 21)
        Me.txtQualiPPHistoricalAdj.TabIndex = 0
        Me.txtQualiPPHistoricalAdj.Tag = ""
        Me.txtQualiPPHistoricalAdj.Text = "0"
        Me.txtQualiPPHistoricalAdj.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblQualiPPHistoricalAdj
        '
        Me.lblQualiPPHistoricalAdj.AutoSize = True
        Me.lblQualiPPHistoricalAdj.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lblQualiPPHistoricalAdj.Location = New System.Drawing.Point(11, 49)
        Me.lblQualiPPHistoricalAdj.Name = "lblQualiPPHistoricalAdj"
        Me.lblQualiPPHistoricalAdj.Size = New System.Drawing.Size(122, 15)
        Me.lblQualiPPHistoricalAdj.TabIndex = 45
        Me.lblQualiPPHistoricalAdj.Text = "Historical Adjustment"
        '
        'txtQualiPPBalBF
        '
        Me.txtQualiPPBalBF.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtQualiPPBalBF.DataType = "integer"
        Me.txtQualiPPBalBF.DecimalPoint = CType(0, Short)
        Me.txtQualiPPBalBF.Enabled = False
        Me.txtQualiPPBalBF.Location = New System.Drawing.Point(166, 70)
        Me.txtQualiPPBalBF.Name = "txtQualiPPBalBF"
        Me.txtQualiPPBalBF.Size = New System.Drawing.Size(100, 21)
        Me.txtQualiPPBalBF.TabIndex = 1
        Me.txtQualiPPBalBF.Text = "0"
        Me.txtQualiPPBalBF.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblQualiPPBalBF
        '
        Me.lblQualiPPBalBF.AutoSize = True
        Me.lblQualiPPBalBF.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lblQualiPPBalBF.Location = New System.Drawing.Point(11, 75)
        Me.lblQualiPPBalBF.Name = "lblQualiPPBalBF"
        Me.lblQualiPPBalBF.Size = New System.Drawing.Size(73, 15)
        Me.lblQualiPPBalBF.TabIndex = 43
        Me.lblQualiPPBalBF.Text = "Balance B/F"
        '
        'tabpInterest
        '
        Me.tabpInterest.Controls.Add(Me.txtNonISSettlement)
        Me.tabpInterest.Controls.Add(Me.lblNonISSettlement)
        Me.tabpInterest.Controls.Add(Me.txtQualiISSettlement)
        Me.tabpInterest.Controls.Add(Me.lblQualiISSettlement)
        Me.tabpInterest.Controls.Add(Me.txtNonISRepayment)
        Me.tabpInterest.Controls.Add(Me.lblNonISRepayment)
        Me.tabpInterest.Controls.Add(Me.txtQualiISRepayment)
        Me.tabpInterest.Controls.Add(Me.lblQualiISRepayment)
        Me.tabpInterest.Controls.Add(Me.txtNonQualiISBalCF)
        Me.tabpInterest.Controls.Add(Me.lblNonQualiISBalCF)
        Me.tabpInterest.Controls.Add(Me.txtNonQualiISAdditions)
        Me.tabpInterest.Controls.Add(Me.lblNonQualiISAdditions)
        Me.tabpInterest.Controls.Add(Me.txtNonQualiISHistoricalAdj)
        Me.tabpInterest.Controls.Add(Me.lblNonQualiISHistoricalAdj)
        Me.tabpInterest.Controls.Add(Me.txtNonQualiISBalBF)
        Me.tabpInterest.Controls.Add(Me.lblNonQualiISBalBF)
        Me.tabpInterest.Controls.Add(Me.lblNonQuali)
        Me.tabpInterest.Controls.Add(Me.lblQuali)
        Me.tabpInterest.Controls.Add(Me.txtQualiISBalCF)
        Me.tabpInterest.Controls.Add(Me.lblQualiISBalCF)
        Me.tabpInterest.Controls.Add(Me.txtQualiISAdditions)
        Me.tabpInterest.Controls.Add(Me.lblQualiISAdditions)
        Me.tabpInterest.Controls.Add(Me.txtQualiISHistoricalAdj)
        Me.tabpInterest.Controls.Add(Me.lblQualiISHistoricalAdj)
        Me.tabpInterest.Controls.Add(Me.txtQualiISBalBF)
        Me.tabpInterest.Controls.Add(Me.lblQualiISBalBF)
        Me.tabpInterest.Location = New System.Drawing.Point(4, 24)
        Me.tabpInterest.Name = "tabpInterest"
        Me.tabpInterest.Padding = New System.Windows.Forms.Padding(3)
        Me.tabpInterest.Size = New System.Drawing.Size(604, 250)
        Me.tabpInterest.TabIndex = 1
        Me.tabpInterest.Text = "Interest In Suspense"
        Me.tabpInterest.UseVisualStyleBackColor = True
        '
        'txtNonISSettlement
        '
        Me.txtNonISSettlement.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtNonISSettlement.DataType = "integer"
        Me.txtNonISSettlement.DecimalPoint = CType(0, Short)
        Me.txtNonISSettlement.Enabled = False
        Me.txtNonISSettlement.Location = New System.Drawing.Point(454, 145)
        Me.txtNonISSettlement.Name = "txtNonISSettlement"
        Me.txtNonISSettlement.Size = New System.Drawing.Size(100, 21)
        Me.txtNonISSettlement.TabIndex = 83
        Me.txtNonISSettlement.Tag = ""
        Me.txtNonISSettlement.Text = "0"
        Me.txtNonISSettlement.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblNonISSettlement
        '
        Me.lblNonISSettlement.AutoSize = True
        Me.lblNonISSettlement.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lblNonISSettlement.Location = New System.Drawing.Point(299, 152)
        Me.lblNonISSettlement.Name = "lblNonISSettlement"
        Me.lblNonISSettlement.Size = New System.Drawing.Size(66, 15)
        Me.lblNonISSettlement.TabIndex = 85
        Me.lblNonISSettlement.Text = "Settlement"
        '
        'txtQualiISSettlement
        '
        Me.txtQualiISSettlement.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtQualiISSettlement.DataType = "integer"
        Me.txtQualiISSettlement.DecimalPoint = CType(0, Short)
        Me.txtQualiISSettlement.Enabled = False
        Me.txtQualiISSettlement.Location = New System.Drawing.Point(166, 145)
        Me.txtQualiISSettlement.Name = "txtQualiISSettlement"
        Me.txtQualiISSettlement.Size = New System.Drawing.Size(100, 21)
        Me.txtQualiISSettlement.TabIndex = 82
        Me.txtQualiISSettlement.Tag = ""
        Me.txtQualiISSettlement.Text = "0"
        Me.txtQualiISSettlement.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblQualiISSettlement
        '
        Me.lblQualiISSettlement.AutoSize = True
        Me.lblQualiISSettlement.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lblQualiISSettlement.Location = New System.Drawing.Point(11, 150)
        Me.lblQualiISSettlement.Name = "lblQualiISSettlement"
        Me.lblQualiISSettlement.Size = New System.Drawing.Size(66, 15)
        Me.lblQualiISSettlement.TabIndex = 84
        Me.lblQualiISSettlement.Text = "Settlement"
        '
        'txtNonISRepayment
        '
        Me.txtNonISRepayment.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtNonISRepayment.DataType = "integer"
        Me.txtNonISRepayment.DecimalPoint = CType(0, Short)
        Me.txtNonISRepayment.Enabled = False
        Me.txtNonISRepayment.Location = New System.Drawing.Point(454, 120)
        Me.txtNonISRepayment.Name = "txtNonISRepayment"
        Me.txtNonISRepayment.Size = New System.Drawing.Size(100, 21)
        Me.txtNonISRepayment.TabIndex = 79
        Me.txtNonISRepayment.Tag = ""
        Me.txtNonISRepayment.Text = "0"
        Me.txtNonISRepayment.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblNonISRepayment
        '
        Me.lblNonISRepayment.AutoSize = True
        Me.lblNonISRepayment.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lblNonISRepayment.Location = New System.Drawing.Point(299, 127)
        Me.lblNonISRepayment.Name = "lblNonISRepayment"
        Me.lblNonISRepayment.Size = New System.Drawing.Size(70, 15)
        Me.lblNonISRepayment.TabIndex = 81
        Me.lblNonISRepayment.Text = "Repayment"
        '
        'txtQualiISRepayment
        '
        Me.txtQualiISRepayment.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtQualiISRepayment.DataType = "integer"
        Me.txtQualiISRepayment.DecimalPoint = CType(0, Short)
        Me.txtQualiISRepayment.Enabled = False
        Me.txtQualiISRepayment.Location = New System.Drawing.Point(166, 120)
        Me.txtQualiISRepayment.Name = "txtQualiISRepayment"
        Me.txtQualiISRepayment.Size = New System.Drawing.Size(100, 21)
        Me.txtQualiISRepayment.TabIndex = 78
        Me.txtQualiISRepayment.Tag = ""
        Me.txtQualiISRepayment.Text = "0"
        Me.txtQualiISRepayment.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblQualiISRepayment
        '
        Me.lblQualiISRepayment.AutoSize = True
        Me.lblQualiISRepayment.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lblQualiISRepayment.Location = New System.Drawing.Point(11, 125)
        Me.lblQualiISRepayment.Name = "lblQualiISRepayment"
        Me.lblQualiISRepayment.Size = New System.Drawing.Size(70, 15)
        Me.lblQualiISRepayment.TabIndex = 80
        Me.lblQualiISRepayment.Text = "Repayment"
        '
        'txtNonQualiISBalCF
        '
        Me.txtNonQualiISBalCF.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtNonQualiISBalCF.DataType = "integer"
        Me.txtNonQualiISBalCF.DecimalPoint = CType(0, Short)
        Me.txtNonQualiISBalCF.Enabled = False
        Me.txtNonQualiISBalCF.Location = New System.Drawing.Point(454, 170)
        Me.txtNonQualiISBalCF.Name = "txtNonQualiISBalCF"
        Me.txtNonQualiISBalCF.Size = New System.Drawing.Size(100, 21)
        Me.txtNonQualiISBalCF.TabIndex = 7
        Me.txtNonQualiISBalCF.Text = "0"
        Me.txtNonQualiISBalCF.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblNonQualiISBalCF
        '
        Me.lblNonQualiISBalCF.AutoSize = True
        Me.lblNonQualiISBalCF.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lblNonQualiISBalCF.Location = New System.Drawing.Point(299, 177)
        Me.lblNonQualiISBalCF.Name = "lblNonQualiISBalCF"
        Me.lblNonQualiISBalCF.Size = New System.Drawing.Size(73, 15)
        Me.lblNonQualiISBalCF.TabIndex = 77
        Me.lblNonQualiISBalCF.Text = "Balance C/F"
        '
        'txtNonQualiISAdditions
        '
        Me.txtNonQualiISAdditions.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtNonQualiISAdditions.DataType = "integer"
        Me.txtNonQualiISAdditions.DecimalPoint = CType(0, Short)
        Me.txtNonQualiISAdditions.Location = New System.Drawing.Point(454, 95)
        Me.txtNonQualiISAdditions.Name = "txtNonQualiISAdditions"
        Me.txtNonQualiISAdditions.Size = New System.Drawing.Size(100, 21)
        Me.txtNonQualiISAdditions.TabIndex = 6
        Me.txtNonQualiISAdditions.Tag = ""
        Me.txtNonQualiISAdditions.Text = "0"
        Me.txtNonQualiISAdditions.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblNonQualiISAdditions
        '
        Me.lblNonQualiISAdditions.AutoSize = True
        Me.lblNonQualiISAdditions.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lblNonQualiISAdditions.Location = New System.Drawing.Point(299, 102)
        Me.lblNonQualiISAdditions.Name = "lblNonQualiISAdditions"
        Me.lblNonQualiISAdditions.Size = New System.Drawing.Size(57, 15)
        Me.lblNonQualiISAdditions.TabIndex = 75
        Me.lblNonQualiISAdditions.Text = "Additions"
        '
        'txtNonQualiISHistoricalAdj
        '
        Me.txtNonQualiISHistoricalAdj.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtNonQualiISHistoricalAdj.DataType = "integer"
        Me.txtNonQualiISHistoricalAdj.DecimalPoint = CType(0, Short)
        Me.txtNonQualiISHistoricalAdj.Location = New System.Drawing.Point(454, 46)
        Me.txtNonQualiISHistoricalAdj.Name = "txtNonQualiISHistoricalAdj"
        Me.txtNonQualiISHistoricalAdj.Size = New System.Drawing.Size(100, 21)
        Me.txtNonQualiISHistoricalAdj.TabIndex = 4
        Me.txtNonQualiISHistoricalAdj.Tag = ""
        Me.txtNonQualiISHistoricalAdj.Text = "0"
        Me.txtNonQualiISHistoricalAdj.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblNonQualiISHistoricalAdj
        '
        Me.lblNonQualiISHistoricalAdj.AutoSize = True
        Me.lblNonQualiISHistoricalAdj.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lblNonQualiISHistoricalAdj.Location = New System.Drawing.Point(299, 49)
        Me.lblNonQualiISHistoricalAdj.Name = "lblNonQualiISHistoricalAdj"
        Me.lblNonQualiISHistoricalAdj.Size = New System.Drawing.Size(122, 15)
        Me.lblNonQualiISHistoricalAdj.TabIndex = 73
        Me.lblNonQualiISHistoricalAdj.Text = "Historical Adjustmnet"
        '
        'txtNonQualiISBalBF
        '
        Me.txtNonQualiISBalBF.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtNonQualiISBalBF.DataType = "integer"
        Me.txtNonQualiISBalBF.DecimalPoint = CType(0, Short)
        Me.txtNonQualiISBalBF.Enabled = False
        Me.txtNonQualiISBalBF.Location = New System.Drawing.Point(454, 69)
        Me.txtNonQualiISBalBF.Name = "txtNonQualiISBalBF"
        Me.txtNonQualiISBalBF.Size = New System.Drawing.Size(100, 21)
        Me.txtNonQualiISBalBF.TabIndex = 5
        Me.txtNonQualiISBalBF.Text = "0"
        Me.txtNonQualiISBalBF.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblNonQualiISBalBF
        '
        Me.lblNonQualiISBalBF.AutoSize = True
        Me.lblNonQualiISBalBF.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lblNonQualiISBalBF.Location = New System.Drawing.Point(299, 73)
        Me.lblNonQualiISBalBF.Name = "lblNonQualiISBalBF"
        Me.lblNonQualiISBalBF.Size = New System.Drawing.Size(73, 15)
        Me.lblNonQualiISBalBF.TabIndex = 71
        Me.lblNonQualiISBalBF.Text = "Balance B/F"
        '
        'lblNonQuali
        '
        Me.lblNonQuali.BackColor = System.Drawing.Color.RoyalBlue
        Me.lblNonQuali.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNonQuali.ForeColor = System.Drawing.SystemColors.ButtonFace
        Me.lblNonQuali.Location = New System.Drawing.Point(301, 16)
        Me.lblNonQuali.Name = "lblNonQuali"
        Me.lblNonQuali.Size = New System.Drawing.Size(253, 23)
        Me.lblNonQuali.TabIndex = 70
        Me.lblNonQuali.Text = "Non Qualifying"
        Me.lblNonQuali.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblQuali
        '
        Me.lblQuali.BackColor = System.Drawing.Color.RoyalBlue
        Me.lblQuali.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblQuali.ForeColor = System.Drawing.SystemColors.ButtonFace
        Me.lblQuali.Location = New System.Drawing.Point(11, 16)
        Me.lblQuali.Name = "lblQuali"
        Me.lblQuali.Size = New System.Drawing.Size(255, 23)
        Me.lblQuali.TabIndex = 69
        Me.lblQuali.Text = "Qualifying"
        Me.lblQuali.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtQualiISBalCF
        '
        Me.txtQualiISBalCF.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtQualiISBalCF.DataType = "integer"
        Me.txtQualiISBalCF.DecimalPoint = CType(0, Short)
        Me.txtQualiISBalCF.Enabled = False
        Me.txtQualiISBalCF.Location = New System.Drawing.Point(166, 170)
        Me.txtQualiISBalCF.Name = "txtQualiISBalCF"
        Me.txtQualiISBalCF.Size = New System.Drawing.Size(100, 21)
        Me.txtQualiISBalCF.TabIndex = 3
        Me.txtQualiISBalCF.Text = "0"
        Me.txtQualiISBalCF.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblQualiISBalCF
        '
        Me.lblQualiISBalCF.AutoSize = True
        Me.lblQualiISBalCF.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lblQualiISBalCF.Location = New System.Drawing.Point(11, 175)
        Me.lblQualiISBalCF.Name = "lblQualiISBalCF"
        Me.lblQualiISBalCF.Size = New System.Drawing.Size(73, 15)
        Me.lblQualiISBalCF.TabIndex = 67
        Me.lblQualiISBalCF.Text = "Balance C/F"
        '
        'txtQualiISAdditions
        '
        Me.txtQualiISAdditions.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtQualiISAdditions.DataType = "integer"
        Me.txtQualiISAdditions.DecimalPoint = CType(0, Short)
        Me.txtQualiISAdditions.Location = New System.Drawing.Point(166, 95)
        Me.txtQualiISAdditions.Name = "txtQualiISAdditions"
        Me.txtQualiISAdditions.Size = New System.Drawing.Size(100, 21)
        Me.txtQualiISAdditions.TabIndex = 2
        Me.txtQualiISAdditions.Tag = ""
        Me.txtQualiISAdditions.Text = "0"
        Me.txtQualiISAdditions.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblQualiISAdditions
        '
        Me.lblQualiISAdditions.AutoSize = True
        Me.lblQualiISAdditions.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lblQualiISAdditions.Location = New System.Drawing.Point(11, 100)
        Me.lblQualiISAdditions.Name = "lblQualiISAdditions"
        Me.lblQualiISAdditions.Size = New System.Drawing.Size(57, 15)
        Me.lblQualiISAdditions.TabIndex = 65
        Me.lblQualiISAdditions.Text = "Additions"
        '
        'txtQualiISHistoricalAdj
        '
        Me.txtQualiISHistoricalAdj.BackColor = System.Drawing.Color.White
        Me.txtQualiISHistoricalAdj.DataType = "integer"
        Me.txtQualiISHistoricalAdj.DecimalPoint = CType(0, Short)
        Me.txtQualiISHistoricalAdj.Location = New System.Drawing.Point(166, 46)
        Me.txtQualiISHistoricalAdj.Name = "txtQualiISHistoricalAdj"
        Me.txtQualiISHistoricalAdj.Size = New System.Drawing.Size(100, 21)
        Me.txtQualiISHistoricalAdj.TabIndex = 0
        Me.txtQualiISHistoricalAdj.Tag = ""
        Me.txtQualiISHistoricalAdj.Text = "0"
        Me.txtQualiISHistoricalAdj.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblQualiISHistoricalAdj
        '
        Me.lblQualiISHistoricalAdj.AutoSize = True
        Me.lblQualiISHistoricalAdj.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lblQualiISHistoricalAdj.Location = New System.Drawing.Point(11, 49)
        Me.lblQualiISHistoricalAdj.Name = "lblQualiISHistoricalAdj"
        Me.lblQualiISHistoricalAdj.Size = New System.Drawing.Size(122, 15)
        Me.lblQualiISHistoricalAdj.TabIndex = 63
        Me.lblQualiISHistoricalAdj.Text = "Historical Adjustment"
        '
        'txtQualiISBalBF
        '
        Me.txtQualiISBalBF.BackColor = System.Drawing.Color.White
        Me.txtQualiISBalBF.DataType = "integer"
        Me.txtQualiISBalBF.DecimalPoint = CType(0, Short)
        Me.txtQualiISBalBF.Enabled = False
        Me.txtQualiISBalBF.Location = New System.Drawing.Point(166, 70)
        Me.txtQualiISBalBF.Name = "txtQualiISBalBF"
        Me.txtQualiISBalBF.Size = New System.Drawing.Size(100, 21)
        Me.txtQualiISBalBF.TabIndex = 1
        Me.txtQualiISBalBF.Text = "0"
        Me.txtQualiISBalBF.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblQualiISBalBF
        '
        Me.lblQualiISBalBF.AutoSize = True
        Me.lblQualiISBalBF.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lblQualiISBalBF.Location = New System.Drawing.Point(11, 75)
        Me.lblQualiISBalBF.Name = "lblQualiISBalBF"
        Me.lblQualiISBalBF.Size = New System.Drawing.Size(73, 15)
        Me.lblQualiISBalBF.TabIndex = 61
        Me.lblQualiISBalBF.Text = "Balance B/F"
        '
        'lblSubCategory
        '
        Me.lblSubCategory.AutoSize = True
        Me.lblSubCategory.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSubCategory.Location = New System.Drawing.Point(332, 41)
        Me.lblSubCategory.Name = "lblSubCategory"
        Me.lblSubCategory.Size = New System.Drawing.Size(80, 15)
        Me.lblSubCategory.TabIndex = 3
        Me.lblSubCategory.Text = "Sub Category"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(3, 35)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(86, 15)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Main Category"
        '
        'cmbPeriod
        '
        Me.cmbPeriod.BackColor = System.Drawing.Color.AliceBlue
        Me.cmbPeriod.FormattingEnabled = True
        Me.cmbPeriod.Location = New System.Drawing.Point(431, 9)
        Me.cmbPeriod.Name = "cmbPeriod"
        Me.cmbPeriod.Size = New System.Drawing.Size(121, 23)
        Me.cmbPeriod.TabIndex = 1
        Me.cmbPeriod.Tag = "FiscalMonth"
        '
        'cmbFinancialYear
        '
        Me.cmbFinancialYear.BackColor = System.Drawing.Color.AliceBlue
        Me.cmbFinancialYear.Enabled = False
        Me.cmbFinancialYear.FormattingEnabled = True
        Me.cmbFinancialYear.Location = New System.Drawing.Point(131, 7)
        Me.cmbFinancialYear.Name = "cmbFinancialYear"
        Me.cmbFinancialYear.Size = New System.Drawing.Size(121, 23)
        Me.cmbFinancialYear.TabIndex = 0
        Me.cmbFinancialYear.Tag = "FiscalYear"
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
        'lblPeriod
        '
        Me.lblPeriod.AutoSize = True
        Me.lblPeriod.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPeriod.Location = New System.Drawing.Point(336, 9)
        Me.lblPeriod.Name = "lblPeriod"
        Me.lblPeriod.Size = New System.Drawing.Size(43, 15)
        Me.lblPeriod.TabIndex = 9
        Me.lblPeriod.Text = "Period"
        '
        'lblFinancialYear
        '
        Me.lblFinancialYear.AutoSize = True
        Me.lblFinancialYear.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFinancialYear.Location = New System.Drawing.Point(3, 13)
        Me.lblFinancialYear.Name = "lblFinancialYear"
        Me.lblFinancialYear.Size = New System.Drawing.Size(85, 15)
        Me.lblFinancialYear.TabIndex = 8
        Me.lblFinancialYear.Text = "Financial Year"
        '
        'M_FinanceLeaseCreditor
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(632, 433)
        Me.Controls.Add(Me.tabInfo)
        Me.Controls.Add(Me.tsFinanceLeaseC)
        Me.Name = "M_FinanceLeaseCreditor"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.WindowsDefaultBounds
        Me.Text = "Finance Lease Creditor"
        Me.tsFinanceLeaseC.ResumeLayout(False)
        Me.tsFinanceLeaseC.PerformLayout()
        Me.tabInfo.ResumeLayout(False)
        Me.tabpSummary.ResumeLayout(False)
        CType(Me.dgFinanceLeaseCreditor, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabpDetails.ResumeLayout(False)
        Me.tabpDetails.PerformLayout()
        Me.tabDetails.ResumeLayout(False)
        Me.tabpPrincipal.ResumeLayout(False)
        Me.tabpPrincipal.PerformLayout()
        Me.tabpInterest.ResumeLayout(False)
        Me.tabpInterest.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cmbSubCat As FMergeControl.FMerge_ComboBox
    Friend WithEvents cmbMainCat As FMergeControl.FMerge_ComboBox
    Friend WithEvents lblSubCategory As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents tabDetails As System.Windows.Forms.TabControl
    Friend WithEvents tabpInterest As System.Windows.Forms.TabPage
    Friend WithEvents tsFinanceLeaseC As System.Windows.Forms.ToolStrip
    Friend WithEvents NewToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents SaveToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents DeleteToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents toolStripSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents toolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CloseToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents HelpToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents tabpSummary As System.Windows.Forms.TabPage
    Friend WithEvents dgFinanceLeaseCreditor As FMergeControl.FMerge_DataGridView
    Friend WithEvents tabpDetails As System.Windows.Forms.TabPage
    Friend WithEvents cmbPeriod As FMergeControl.FMerge_ComboBox
    Friend WithEvents cmbFinancialYear As FMergeControl.FMerge_ComboBox
    Friend WithEvents lblItemDesc As System.Windows.Forms.Label
    Friend WithEvents lblPeriod As System.Windows.Forms.Label
    Friend WithEvents lblFinancialYear As System.Windows.Forms.Label
    Friend WithEvents tabpPrincipal As System.Windows.Forms.TabPage
    Friend WithEvents txtNonPPBalCF As FMergeControl.FMerge_NumberBox
    Friend WithEvents lblNonPPBalCF As System.Windows.Forms.Label
    Friend WithEvents lblNonPPAdditions As System.Windows.Forms.Label
    Friend WithEvents lblNonPPHistoricalAdj As System.Windows.Forms.Label
    Friend WithEvents txtNonPPBalBF As FMergeControl.FMerge_NumberBox
    Friend WithEvents lblNonPPBalBF As System.Windows.Forms.Label
    Friend WithEvents lblNonQualifying As System.Windows.Forms.Label
    Friend WithEvents lblQualifying As System.Windows.Forms.Label
    Friend WithEvents txtQualiPPBalCF As FMergeControl.FMerge_NumberBox
    Friend WithEvents lblQualiPPBalCF As System.Windows.Forms.Label
    Friend WithEvents lblQualiPPAdditions As System.Windows.Forms.Label
    Friend WithEvents lblQualiPPHistoricalAdj As System.Windows.Forms.Label
    Friend WithEvents txtQualiPPBalBF As FMergeControl.FMerge_NumberBox
    Friend WithEvents lblQualiPPBalBF As System.Windows.Forms.Label
    Friend WithEvents txtNonQualiISBalCF As FMergeControl.FMerge_NumberBox
    Friend WithEvents lblNonQualiISBalCF As System.Windows.Forms.Label
    Friend WithEvents lblNonQualiISAdditions As System.Windows.Forms.Label
    Friend WithEvents txtNonQualiISHistoricalAdj As FMergeControl.FMerge_NumberBox
    Friend WithEvents lblNonQualiISHistoricalAdj As System.Windows.Forms.Label
    Friend WithEvents txtNonQualiISBalBF As FMergeControl.FMerge_NumberBox
    Friend WithEvents lblNonQualiISBalBF As System.Windows.Forms.Label
    Friend WithEvents lblNonQuali As System.Windows.Forms.Label
    Friend WithEvents lblQuali As System.Windows.Forms.Label
    Friend WithEvents txtQualiISBalCF As FMergeControl.FMerge_NumberBox
    Friend WithEvents lblQualiISBalCF As System.Windows.Forms.Label
    Friend WithEvents lblQualiISAdditions As System.Windows.Forms.Label
    Friend WithEvents txtQualiISHistoricalAdj As FMergeControl.FMerge_NumberBox
    Friend WithEvents lblQualiISHistoricalAdj As System.Windows.Forms.Label
    Friend WithEvents txtQualiISBalBF As FMergeControl.FMerge_NumberBox
    Friend WithEvents lblQualiISBalBF As System.Windows.Forms.Label
    Friend WithEvents txtNonQualiISAdditions As FMergeControl.FMerge_NumberBox
    Friend WithEvents txtQualiISAdditions As FMergeControl.FMerge_NumberBox
    Friend WithEvents txtNonPPAdditions As FMergeControl.FMerge_NumberBox
    Friend WithEvents txtQualiPPAdditions As FMergeControl.FMerge_NumberBox
    Friend WithEvents txtQualiPPHistoricalAdj As FMergeControl.FMerge_NumberBox
    Friend WithEvents txtNonPPHistoricalAdj As FMergeControl.FMerge_NumberBox
    Friend WithEvents tabInfo As FMergeControl.FMerge_TabControl
    Friend WithEvents cmbItemDesc As FMergeControl.FMerge_ComboBox
    Friend WithEvents txtNonPPSettlement As FMergeControl.FMerge_NumberBox
    Friend WithEvents lblNonPPSettlement As System.Windows.Forms.Label
    Friend WithEvents txtQualiPPSettlement As FMergeControl.FMerge_NumberBox
    Friend WithEvents lblQualiPPSettlement As System.Windows.Forms.Label
    Friend WithEvents txtNonPPRepayment As FMergeControl.FMerge_NumberBox
    Friend WithEvents lblNonPPRepayment As System.Windows.Forms.Label
    Friend WithEvents txtQualiPPRepayment As FMergeControl.FMerge_NumberBox
    Friend WithEvents lblQualiPPRepayment As System.Windows.Forms.Label
    Friend WithEvents txtNonISSettlement As FMergeControl.FMerge_NumberBox
    Friend WithEvents lblNonISSettlement As System.Windows.Forms.Label
    Friend WithEvents txtQualiISSettlement As FMergeControl.FMerge_NumberBox
    Friend WithEvents lblQualiISSettlement As System.Windows.Forms.Label
    Friend WithEvents txtNonISRepayment As FMergeControl.FMerge_NumberBox
    Friend WithEvents lblNonISRepayment As System.Windows.Forms.Label
    Friend WithEvents txtQualiISRepayment As FMergeControl.FMerge_NumberBox
    Friend WithEvents lblQualiISRepayment As System.Windows.Forms.Label
    Friend WithEvents btnHeaderEdit As System.Windows.Forms.Button
End Class
