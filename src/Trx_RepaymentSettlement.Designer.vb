<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Trx_RepaymentSettlement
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Trx_RepaymentSettlement))
        Me.cmbTypes = New FMergeControl.FMerge_ComboBox
        Me.lblTypes = New System.Windows.Forms.Label
        Me.cmbItemDesc = New FMergeControl.FMerge_ComboBox
        Me.cmbSubCat = New FMergeControl.FMerge_ComboBox
        Me.cmbMainCat = New FMergeControl.FMerge_ComboBox
        Me.cmbPeriod = New FMergeControl.FMerge_ComboBox
        Me.lblItemDesc = New System.Windows.Forms.Label
        Me.cmbYear = New FMergeControl.FMerge_ComboBox
        Me.lblSubCat = New System.Windows.Forms.Label
        Me.lblPeriod = New System.Windows.Forms.Label
        Me.lblMainCat = New System.Windows.Forms.Label
        Me.lblYear = New System.Windows.Forms.Label
        Me.dgFinanceLeaseRepayment = New FMergeControl.FMerge_DataGridView(Me.components)
        Me.tsFinanceLeasRepayment = New System.Windows.Forms.ToolStrip
        Me.NewToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.SaveToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.DeleteToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.toolStripSeparator = New System.Windows.Forms.ToolStripSeparator
        Me.toolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.CloseToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.HelpToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.tabFinanceLeaseRepayment = New FMergeControl.FMerge_TabControl(Me.components)
        Me.tabpSummary = New System.Windows.Forms.TabPage
        Me.tabpFinanceLeaseRepayment = New System.Windows.Forms.TabPage
        Me.pnlDetails = New System.Windows.Forms.Panel
        Me.txtTotalNonQuali = New FMergeControl.FMerge_NumberBox
        Me.txtTotalQuali = New FMergeControl.FMerge_NumberBox
        Me.txtInterestNonQuali = New FMergeControl.FMerge_NumberBox
        Me.txtInterestQuali = New FMergeControl.FMerge_NumberBox
        Me.txtPrincipalNonQuali = New FMergeControl.FMerge_NumberBox
        Me.txtPrincipalQuali = New FMergeControl.FMerge_NumberBox
        Me.lblNonQuali = New System.Windows.Forms.Label
        Me.lblQualifying = New System.Windows.Forms.Label
        Me.lblTotal = New System.Windows.Forms.Label
        Me.lblNonQualifying = New System.Windows.Forms.Label
        Me.lblPrincipal = New System.Windows.Forms.Label
        CType(Me.dgFinanceLeaseRepayment, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tsFinanceLeasRepayment.SuspendLayout()
        Me.tabFinanceLeaseRepayment.SuspendLayout()
        Me.tabpSummary.SuspendLayout()
        Me.tabpFinanceLeaseRepayment.SuspendLayout()
        Me.pnlDetails.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmbTypes
        '
        Me.cmbTypes.BackColor = System.Drawing.Color.AliceBlue
        Me.cmbTypes.FormattingEnabled = True
        Me.cmbTypes.Location = New System.Drawing.Point(121, 86)
        Me.cmbTypes.Name = "cmbTypes"
        Me.cmbTypes.Size = New System.Drawing.Size(185, 23)
        Me.cmbTypes.TabIndex = 6
        Me.cmbTypes.Tag = ""
        '
        'lblTypes
        '
        Me.lblTypes.AutoSize = True
        Me.lblTypes.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTypes.Location = New System.Drawing.Point(11, 89)
        Me.lblTypes.Name = "lblTypes"
        Me.lblTypes.Size = New System.Drawing.Size(103, 15)
        Me.lblTypes.TabIndex = 10
        Me.lblTypes.Text = "Types of Payment"
        '
        'cmbItemDesc
        '
        Me.cmbItemDesc.BackColor = System.Drawing.Color.AliceBlue
        Me.cmbItemDesc.FormattingEnabled = True
        Me.cmbItemDesc.Location = New System.Drawing.Point(121, 62)
        Me.cmbItemDesc.Name = "cmbItemDesc"
        Me.cmbItemDesc.Size = New System.Drawing.Size(466, 23)
        Me.cmbItemDesc.TabIndex = 5
        Me.cmbItemDesc.Tag = "ItemDescription"
        '
        'cmbSubCat
        '
        Me.cmbSubCat.BackColor = System.Drawing.Color.AliceBlue
        Me.cmbSubCat.FormattingEnabled = True
        Me.cmbSubCat.Location = New System.Drawing.Point(402, 35)
        Me.cmbSubCat.Name = "cmbSubCat"
        Me.cmbSubCat.Size = New System.Drawing.Size(185, 23)
        Me.cmbSubCat.TabIndex = 4
        Me.cmbSubCat.Tag = ""
        '
        'cmbMainCat
        '
        Me.cmbMainCat.BackColor = System.Drawing.Color.AliceBlue
        Me.cmbMainCat.FormattingEnabled = True
        Me.cmbMainCat.Location = New System.Drawing.Point(121, 36)
        Me.cmbMainCat.Name = "cmbMainCat"
        Me.cmbMainCat.Size = New System.Drawing.Size(185, 23)
        Me.cmbMainCat.TabIndex = 3
        Me.cmbMainCat.Tag = ""
        '
        'cmbPeriod
        '
        Me.cmbPeriod.BackColor = System.Drawing.Color.AliceBlue
        Me.cmbPeriod.FormattingEnabled = True
        Me.cmbPeriod.Location = New System.Drawing.Point(402, 11)
        Me.cmbPeriod.Name = "cmbPeriod"
        Me.cmbPeriod.Size = New System.Drawing.Size(121, 23)
        Me.cmbPeriod.TabIndex = 2
        Me.cmbPeriod.Tag = "FiscalMonth"
        '
        'lblItemDesc
        '
        Me.lblItemDesc.AutoSize = True
        Me.lblItemDesc.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblItemDesc.Location = New System.Drawing.Point(11, 65)
        Me.lblItemDesc.Name = "lblItemDesc"
        Me.lblItemDesc.Size = New System.Drawing.Size(96, 15)
        Me.lblItemDesc.TabIndex = 5
        Me.lblItemDesc.Text = "Item Description"
        '
        'cmbYear
        '
        Me.cmbYear.BackColor = System.Drawing.Color.AliceBlue
        Me.cmbYear.Enabled = False
        Me.cmbYear.FormattingEnabled = True
        Me.cmbYear.Location = New System.Drawing.Point(121, 11)
        Me.cmbYear.Name = "cmbYear"
        Me.cmbYear.Size = New System.Drawing.Size(121, 23)
        Me.cmbYear.TabIndex = 1
        Me.cmbYear.Tag = "FiscalYear"
        '
        'lblSubCat
        '
        Me.lblSubCat.AutoSize = True
        Me.lblSubCat.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSubCat.Location = New System.Drawing.Point(312, 39)
        Me.lblSubCat.Name = "lblSubCat"
        Me.lblSubCat.Size = New System.Drawing.Size(80, 15)
        Me.lblSubCat.TabIndex = 3
        Me.lblSubCat.Text = "Sub Category"
        '
        'lblPeriod
        '
        Me.lblPeriod.AutoSize = True
        Me.lblPeriod.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPeriod.Location = New System.Drawing.Point(312, 15)
        Me.lblPeriod.Name = "lblPeriod"
        Me.lblPeriod.Size = New System.Drawing.Size(43, 15)
        Me.lblPeriod.TabIndex = 2
        Me.lblPeriod.Text = "Period"
        '
        'lblMainCat
        '
        Me.lblMainCat.AutoSize = True
        Me.lblMainCat.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMainCat.Location = New System.Drawing.Point(10, 41)
        Me.lblMainCat.Name = "lblMainCat"
        Me.lblMainCat.Size = New System.Drawing.Size(86, 15)
        Me.lblMainCat.TabIndex = 1
        Me.lblMainCat.Text = "Main Category"
        '
        'lblYear
        '
        Me.lblYear.AutoSize = True
        Me.lblYear.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblYear.Location = New System.Drawing.Point(9, 16)
        Me.lblYear.Name = "lblYear"
        Me.lblYear.Size = New System.Drawing.Size(85, 15)
        Me.lblYear.TabIndex = 0
        Me.lblYear.Text = "Financial Year"
        '
        'dgFinanceLeaseRepayment
        '
        Me.dgFinanceLeaseRepayment.AllowUserToAddRows = False
        Me.dgFinanceLeaseRepayment.AllowUserToDeleteRows = False
        Me.dgFinanceLeaseRepayment.AllowUserToResizeColumns = False
        Me.dgFinanceLeaseRepayment.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.White
        Me.dgFinanceLeaseRepayment.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgFinanceLeaseRepayment.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.dgFinanceLeaseRepayment.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.dgFinanceLeaseRepayment.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgFinanceLeaseRepayment.DefaultCellStyle = DataGridViewCellStyle2
        Me.dgFinanceLeaseRepayment.Location = New System.Drawing.Point(3, 3)
        Me.dgFinanceLeaseRepayment.Name = "dgFinanceLeaseRepayment"
        Me.dgFinanceLeaseRepayment.ReadOnly = True
        Me.dgFinanceLeaseRepayment.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgFinanceLeaseRepayment.Size = New System.Drawing.Size(618, 360)
        Me.dgFinanceLeaseRepayment.TabIndex = 6
        '
        'tsFinanceLeasRepayment
        '
        Me.tsFinanceLeasRepayment.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NewToolStripButton, Me.SaveToolStripButton, Me.DeleteToolStripButton, Me.toolStripSeparator, Me.toolStripSeparator1, Me.CloseToolStripButton, Me.HelpToolStripButton})
        Me.tsFinanceLeasRepayment.Location = New System.Drawing.Point(0, 0)
        Me.tsFinanceLeasRepayment.Name = "tsFinanceLeasRepayment"
        Me.tsFinanceLeasRepayment.Size = New System.Drawing.Size(632, 36)
        Me.tsFinanceLeasRepayment.TabIndex = 13
        Me.tsFinanceLeasRepayment.Text = "ToolStrip1"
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
        'tabFinanceLeaseRepayment
        '
        Me.tabFinanceLeaseRepayment.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.tabFinanceLeaseRepayment.Controls.Add(Me.tabpSummary)
        Me.tabFinanceLeaseRepayment.Controls.Add(Me.tabpFinanceLeaseRepayment)
        Me.tabFinanceLeaseRepayment.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.tabFinanceLeaseRepayment.Location = New System.Drawing.Point(0, 39)
        Me.tabFinanceLeaseRepayment.Name = "tabFinanceLeaseRepayment"
        Me.tabFinanceLeaseRepayment.SelectedIndex = 0
        Me.tabFinanceLeaseRepayment.Size = New System.Drawing.Size(632, 394)
        Me.tabFinanceLeaseRepayment.TabIndex = 15
        Me.tabFinanceLeaseRepayment.TabStop = False
        Me.tabFinanceLeaseRepayment.ToolBar = Me.tsFinanceLeasRepayment
        '
        'tabpSummary
        '
        Me.tabpSummary.Controls.Add(Me.dgFinanceLeaseRepayment)
        Me.tabpSummary.Location = New System.Drawing.Point(4, 24)
        Me.tabpSummary.Name = "tabpSummary"
        Me.tabpSummary.Padding = New System.Windows.Forms.Padding(3)
        Me.tabpSummary.Size = New System.Drawing.Size(624, 366)
        Me.tabpSummary.TabIndex = 0
        Me.tabpSummary.Text = "Summary"
        Me.tabpSummary.UseVisualStyleBackColor = True
        '
        'tabpFinanceLeaseRepayment
        '
        Me.tabpFinanceLeaseRepayment.Controls.Add(Me.pnlDetails)
        Me.tabpFinanceLeaseRepayment.Location = New System.Drawing.Point(4, 24)
        Me.tabpFinanceLeaseRepayment.Name = "tabpFinanceLeaseRepayment"
        Me.tabpFinanceLeaseRepayment.Padding = New System.Windows.Forms.Padding(3)
        Me.tabpFinanceLeaseRepayment.Size = New System.Drawing.Size(624, 366)
        Me.tabpFinanceLeaseRepayment.TabIndex = 1
        Me.tabpFinanceLeaseRepayment.Text = "Payment of Installment / Settlement Data Entry"
        Me.tabpFinanceLeaseRepayment.UseVisualStyleBackColor = True
        '
        'pnlDetails
        '
        Me.pnlDetails.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.pnlDetails.Controls.Add(Me.txtTotalNonQuali)
        Me.pnlDetails.Controls.Add(Me.txtTotalQuali)
        Me.pnlDetails.Controls.Add(Me.txtInterestNonQuali)
        Me.pnlDetails.Controls.Add(Me.txtInterestQuali)
        Me.pnlDetails.Controls.Add(Me.txtPrincipalNonQuali)
        Me.pnlDetails.Controls.Add(Me.txtPrincipalQuali)
        Me.pnlDetails.Controls.Add(Me.lblNonQuali)
        Me.pnlDetails.Controls.Add(Me.lblQualifying)
        Me.pnlDetails.Controls.Add(Me.lblTotal)
        Me.pnlDetails.Controls.Add(Me.lblNonQualifying)
        Me.pnlDetails.Controls.Add(Me.lblPrincipal)
        Me.pnlDetails.Controls.Add(Me.lblPeriod)
        Me.pnlDetails.Controls.Add(Me.lblYear)
        Me.pnlDetails.Controls.Add(Me.cmbTypes)
        Me.pnlDetails.Controls.Add(Me.lblMainCat)
        Me.pnlDetails.Controls.Add(Me.lblTypes)
        Me.pnlDetails.Controls.Add(Me.lblSubCat)
        Me.pnlDetails.Controls.Add(Me.cmbItemDesc)
        Me.pnlDetails.Controls.Add(Me.cmbYear)
        Me.pnlDetails.Controls.Add(Me.cmbSubCat)
        Me.pnlDetails.Controls.Add(Me.lblItemDesc)
        Me.pnlDetails.Controls.Add(Me.cmbMainCat)
        Me.pnlDetails.Controls.Add(Me.cmbPeriod)
        Me.pnlDetails.Location = New System.Drawing.Point(3, 6)
        Me.pnlDetails.Name = "pnlDetails"
        Me.pnlDetails.Size = New System.Drawing.Size(618, 359)
        Me.pnlDetails.TabIndex = 6
        '
        'txtTotalNonQuali
        '
        Me.txtTotalNonQuali.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtTotalNonQuali.DataType = "integer"
        Me.txtTotalNonQuali.DecimalPoint = CType(0, Short)
        Me.txtTotalNonQuali.Enabled = False
        Me.txtTotalNonQuali.Location = New System.Drawing.Point(487, 186)
        Me.txtTotalNonQuali.Name = "txtTotalNonQuali"
        Me.txtTotalNonQuali.Size = New System.Drawing.Size(100, 21)
        Me.txtTotalNonQuali.TabIndex = 12
        Me.txtTotalNonQuali.Text = "0"
        Me.txtTotalNonQuali.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtTotalQuali
        '
        Me.txtTotalQuali.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtTotalQuali.DataType = "integer"
        Me.txtTotalQuali.DecimalPoint = CType(0, Short)
        Me.txtTotalQuali.Enabled = False
        Me.txtTotalQuali.Location = New System.Drawing.Point(487, 160)
        Me.txtTotalQuali.Name = "txtTotalQuali"
        Me.txtTotalQuali.Size = New System.Drawing.Size(100, 21)
        Me.txtTotalQuali.TabIndex = 11
        Me.txtTotalQuali.Text = "0"
        Me.txtTotalQuali.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtInterestNonQuali
        '
        Me.txtInterestNonQuali.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtInterestNonQuali.DataType = "integer"
        Me.txtInterestNonQuali.DecimalPoint = CType(0, Short)
        Me.txtInterestNonQuali.Location = New System.Drawing.Point(292, 186)
        Me.txtInterestNonQuali.Name = "txtInterestNonQuali"
        Me.txtInterestNonQuali.Size = New System.Drawing.Size(100, 21)
        Me.txtInterestNonQuali.TabIndex = 10
        Me.txtInterestNonQuali.Tag = "Interest"
        Me.txtInterestNonQuali.Text = "0"
        Me.txtInterestNonQuali.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtInterestQuali
        '
        Me.txtInterestQuali.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtInterestQuali.DataType = "integer"
        Me.txtInterestQuali.DecimalPoint = CType(0, Short)
        Me.txtInterestQuali.Location = New System.Drawing.Point(292, 160)
        Me.txtInterestQuali.Name = "txtInterestQuali"
        Me.txtInterestQuali.Size = New System.Drawing.Size(100, 21)
        Me.txtInterestQuali.TabIndex = 9
        Me.txtInterestQuali.Tag = "Interest"
        Me.txtInterestQuali.Text = "0"
        Me.txtInterestQuali.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtPrincipalNonQuali
        '
        Me.txtPrincipalNonQuali.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtPrincipalNonQuali.DataType = "integer"
        Me.txtPrincipalNonQuali.DecimalPoint = CType(0, Short)
        Me.txtPrincipalNonQuali.Location = New System.Drawing.Point(121, 187)
        Me.txtPrincipalNonQuali.Name = "txtPrincipalNonQuali"
        Me.txtPrincipalNonQuali.Size = New System.Drawing.Size(100, 21)
        Me.txtPrincipalNonQuali.TabIndex = 8
        Me.txtPrincipalNonQuali.Tag = "Principal"
        Me.txtPrincipalNonQuali.Text = "0"
        Me.txtPrincipalNonQuali.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtPrincipalQuali
        '
        Me.txtPrincipalQuali.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtPrincipalQuali.DataType = "integer"
        Me.txtPrincipalQuali.DecimalPoint = CType(0, Short)
        Me.txtPrincipalQuali.Location = New System.Drawing.Point(121, 160)
        Me.txtPrincipalQuali.Name = "txtPrincipalQuali"
        Me.txtPrincipalQuali.Size = New System.Drawing.Size(100, 21)
        Me.txtPrincipalQuali.TabIndex = 7
        Me.txtPrincipalQuali.Tag = "Principal"
        Me.txtPrincipalQuali.Text = "0"
        Me.txtPrincipalQuali.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblNonQuali
        '
        Me.lblNonQuali.AutoSize = True
        Me.lblNonQuali.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lblNonQuali.Location = New System.Drawing.Point(12, 192)
        Me.lblNonQuali.Name = "lblNonQuali"
        Me.lblNonQuali.Size = New System.Drawing.Size(87, 15)
        Me.lblNonQuali.TabIndex = 75
        Me.lblNonQuali.Text = "Non Qualifying"
        '
        'lblQualifying
        '
        Me.lblQualifying.AutoSize = True
        Me.lblQualifying.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lblQualifying.Location = New System.Drawing.Point(12, 165)
        Me.lblQualifying.Name = "lblQualifying"
        Me.lblQualifying.Size = New System.Drawing.Size(61, 15)
        Me.lblQualifying.TabIndex = 74
        Me.lblQualifying.Text = "Qualifying"
        '
        'lblTotal
        '
        Me.lblTotal.BackColor = System.Drawing.Color.RoyalBlue
        Me.lblTotal.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotal.ForeColor = System.Drawing.SystemColors.ButtonFace
        Me.lblTotal.Location = New System.Drawing.Point(442, 127)
        Me.lblTotal.Name = "lblTotal"
        Me.lblTotal.Size = New System.Drawing.Size(171, 23)
        Me.lblTotal.TabIndex = 73
        Me.lblTotal.Text = "Total"
        Me.lblTotal.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblNonQualifying
        '
        Me.lblNonQualifying.BackColor = System.Drawing.Color.RoyalBlue
        Me.lblNonQualifying.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNonQualifying.ForeColor = System.Drawing.SystemColors.ButtonFace
        Me.lblNonQualifying.Location = New System.Drawing.Point(254, 127)
        Me.lblNonQualifying.Name = "lblNonQualifying"
        Me.lblNonQualifying.Size = New System.Drawing.Size(171, 23)
        Me.lblNonQualifying.TabIndex = 72
        Me.lblNonQualifying.Text = "Interest In Suspense"
        Me.lblNonQualifying.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblPrincipal
        '
        Me.lblPrincipal.BackColor = System.Drawing.Color.RoyalBlue
        Me.lblPrincipal.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPrincipal.ForeColor = System.Drawing.SystemColors.ButtonFace
        Me.lblPrincipal.Location = New System.Drawing.Point(15, 127)
        Me.lblPrincipal.Name = "lblPrincipal"
        Me.lblPrincipal.Size = New System.Drawing.Size(223, 23)
        Me.lblPrincipal.TabIndex = 71
        Me.lblPrincipal.Text = "Principal"
        Me.lblPrincipal.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Trx_RepaymentSettlement
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(632, 433)
        Me.Controls.Add(Me.tabFinanceLeaseRepayment)
        Me.Controls.Add(Me.tsFinanceLeasRepayment)
        Me.Name = "Trx_RepaymentSettlement"
        Me.Text = "Finance Lease Repayment/Settlement "
        CType(Me.dgFinanceLeaseRepayment, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tsFinanceLeasRepayment.ResumeLayout(False)
        Me.tsFinanceLeasRepayment.PerformLayout()
        Me.tabFinanceLeaseRepayment.ResumeLayout(False)
        Me.tabpSummary.ResumeLayout(False)
        Me.tabpFinanceLeaseRepayment.ResumeLayout(False)
        Me.pnlDetails.ResumeLayout(False)
        Me.pnlDetails.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cmbItemDesc As FMergeControl.FMerge_ComboBox
    Friend WithEvents cmbSubCat As FMergeControl.FMerge_ComboBox
    Friend WithEvents cmbMainCat As FMergeControl.FMerge_ComboBox
    Friend WithEvents cmbPeriod As FMergeControl.FMerge_ComboBox
    Friend WithEvents lblItemDesc As System.Windows.Forms.Label
    Friend WithEvents cmbYear As FMergeControl.FMerge_ComboBox
    Friend WithEvents lblSubCat As System.Windows.Forms.Label
    Friend WithEvents lblMainCat As System.Windows.Forms.Label
    Friend WithEvents lblYear As System.Windows.Forms.Label
    Friend WithEvents cmbTypes As FMergeControl.FMerge_ComboBox
    Friend WithEvents lblTypes As System.Windows.Forms.Label
    Friend WithEvents dgFinanceLeaseRepayment As FMergeControl.FMerge_DataGridView
    Friend WithEvents tsFinanceLeasRepayment As System.Windows.Forms.ToolStrip
    Friend WithEvents NewToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents SaveToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents DeleteToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents toolStripSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents toolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CloseToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents HelpToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents tabpSummary As System.Windows.Forms.TabPage
    Friend WithEvents tabpFinanceLeaseRepayment As System.Windows.Forms.TabPage
    Friend WithEvents pnlDetails As System.Windows.Forms.Panel
    Friend WithEvents lblNonQuali As System.Windows.Forms.Label
    Friend WithEvents lblQualifying As System.Windows.Forms.Label
    Friend WithEvents lblTotal As System.Windows.Forms.Label
    Friend WithEvents lblNonQualifying As System.Windows.Forms.Label
    Friend WithEvents lblPrincipal As System.Windows.Forms.Label
    Friend WithEvents txtTotalNonQuali As FMergeControl.FMerge_NumberBox
    Friend WithEvents txtTotalQuali As FMergeControl.FMerge_NumberBox
    Friend WithEvents txtInterestNonQuali As FMergeControl.FMerge_NumberBox
    Friend WithEvents txtInterestQuali As FMergeControl.FMerge_NumberBox
    Friend WithEvents txtPrincipalNonQuali As FMergeControl.FMerge_NumberBox
    Friend WithEvents txtPrincipalQuali As FMergeControl.FMerge_NumberBox
    Friend WithEvents lblPeriod As System.Windows.Forms.Label
    Friend WithEvents tabFinanceLeaseRepayment As FMergeControl.FMerge_TabControl

End Class
