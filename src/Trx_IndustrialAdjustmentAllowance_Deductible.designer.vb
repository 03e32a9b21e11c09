<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Trx_IndustrialAdjustmentAllowance_Deductible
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Trx_IndustrialAdjustmentAllowance_Deductible))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.tsIndAdj = New System.Windows.Forms.ToolStrip
        Me.NewToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.SaveToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.DeleteToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.toolStripSeparator = New System.Windows.Forms.ToolStripSeparator
        Me.toolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.CloseToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.HelpToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.tabIndustrialAdjustmentAllowance = New FMergeControl.FMerge_TabControl(Me.components)
        Me.TabpSummary = New System.Windows.Forms.TabPage
        Me.dgInAdjAllow = New FMergeControl.FMerge_DataGridView(Me.components)
        Me.tabNewInAdjAllow = New System.Windows.Forms.TabPage
        Me.pnlDetails = New System.Windows.Forms.Panel
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtTotUtilised = New FMergeControl.FMerge_NumberBox
        Me.txtTotOthers = New FMergeControl.FMerge_NumberBox
        Me.txtTotAmt = New FMergeControl.FMerge_NumberBox
        Me.txtTotCurrentYear = New FMergeControl.FMerge_NumberBox
        Me.txtBFUtilised = New FMergeControl.FMerge_NumberBox
        Me.txtBFOthers = New FMergeControl.FMerge_NumberBox
        Me.txtBFAmt = New FMergeControl.FMerge_NumberBox
        Me.txtBFCurrentYear = New FMergeControl.FMerge_NumberBox
        Me.lblBalCF = New System.Windows.Forms.Label
        Me.txtTotal = New FMergeControl.FMerge_NumberBox
        Me.txtGroupTotal3 = New FMergeControl.FMerge_NumberBox
        Me.txtGroupTotal2 = New FMergeControl.FMerge_NumberBox
        Me.txtGroupTotal1 = New FMergeControl.FMerge_NumberBox
        Me.txtIBAUtilised = New FMergeControl.FMerge_NumberBox
        Me.lblIBAUtilised = New System.Windows.Forms.Label
        Me.txtCAUtilised = New FMergeControl.FMerge_NumberBox
        Me.lblCAUtilised = New System.Windows.Forms.Label
        Me.txtRemarks = New FMergeControl.Fmerge_TextBox
        Me.lblRemarks = New System.Windows.Forms.Label
        Me.txtNetAdjIncome = New FMergeControl.FMerge_NumberBox
        Me.lblNetAdjIncome = New System.Windows.Forms.Label
        Me.txtBalBF = New FMergeControl.FMerge_NumberBox
        Me.lblBalBF = New System.Windows.Forms.Label
        Me.txtUtilised = New FMergeControl.FMerge_NumberBox
        Me.txtOthers = New FMergeControl.FMerge_NumberBox
        Me.txtAmt = New FMergeControl.FMerge_NumberBox
        Me.txtCurrentYear = New FMergeControl.FMerge_NumberBox
        Me.txtHistoricalAdj = New FMergeControl.FMerge_NumberBox
        Me.lblUtilised = New System.Windows.Forms.Label
        Me.lblOthers = New System.Windows.Forms.Label
        Me.lblAmt = New System.Windows.Forms.Label
        Me.lblCurrentYear = New System.Windows.Forms.Label
        Me.lblHistoricalAdj = New System.Windows.Forms.Label
        Me.pnlPeriod = New System.Windows.Forms.Panel
        Me.cmbPeriod = New FMergeControl.FMerge_ComboBox
        Me.cmbYear = New FMergeControl.FMerge_ComboBox
        Me.lblPeriod = New System.Windows.Forms.Label
        Me.lblYear = New System.Windows.Forms.Label
        Me.tsIndAdj.SuspendLayout()
        Me.tabIndustrialAdjustmentAllowance.SuspendLayout()
        Me.TabpSummary.SuspendLayout()
        CType(Me.dgInAdjAllow, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabNewInAdjAllow.SuspendLayout()
        Me.pnlDetails.SuspendLayout()
        Me.pnlPeriod.SuspendLayout()
        Me.SuspendLayout()
        '
        'tsIndAdj
        '
        Me.tsIndAdj.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NewToolStripButton, Me.SaveToolStripButton, Me.DeleteToolStripButton, Me.toolStripSeparator, Me.toolStripSeparator1, Me.CloseToolStripButton, Me.HelpToolStripButton})
        Me.tsIndAdj.Location = New System.Drawing.Point(0, 0)
        Me.tsIndAdj.Name = "tsIndAdj"
        Me.tsIndAdj.Size = New System.Drawing.Size(564, 36)
        Me.tsIndAdj.TabIndex = 13
        Me.tsIndAdj.Text = "ToolStrip1"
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
        'tabIndustrialAdjustmentAllowance
        '
        Me.tabIndustrialAdjustmentAllowance.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tabIndustrialAdjustmentAllowance.Controls.Add(Me.TabpSummary)
        Me.tabIndustrialAdjustmentAllowance.Controls.Add(Me.tabNewInAdjAllow)
        Me.tabIndustrialAdjustmentAllowance.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.tabIndustrialAdjustmentAllowance.Location = New System.Drawing.Point(0, 38)
        Me.tabIndustrialAdjustmentAllowance.Name = "tabIndustrialAdjustmentAllowance"
        Me.tabIndustrialAdjustmentAllowance.SelectedIndex = 0
        Me.tabIndustrialAdjustmentAllowance.Size = New System.Drawing.Size(564, 525)
        Me.tabIndustrialAdjustmentAllowance.TabIndex = 14
        Me.tabIndustrialAdjustmentAllowance.TabStop = False
        Me.tabIndustrialAdjustmentAllowance.ToolBar = Me.tsIndAdj
        '
        'TabpSummary
        '
        Me.TabpSummary.Controls.Add(Me.dgInAdjAllow)
        Me.TabpSummary.Location = New System.Drawing.Point(4, 24)
        Me.TabpSummary.Name = "TabpSummary"
        Me.TabpSummary.Padding = New System.Windows.Forms.Padding(3)
        Me.TabpSummary.Size = New System.Drawing.Size(556, 497)
        Me.TabpSummary.TabIndex = 0
        Me.TabpSummary.Text = "Summary"
        Me.TabpSummary.UseVisualStyleBackColor = True
        '
        'dgInAdjAllow
        '
        Me.dgInAdjAllow.AllowUserToAddRows = False
        Me.dgInAdjAllow.AllowUserToDeleteRows = False
        Me.dgInAdjAllow.AllowUserToResizeColumns = False
        Me.dgInAdjAllow.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.White
        Me.dgInAdjAllow.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgInAdjAllow.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgInAdjAllow.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.dgInAdjAllow.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgInAdjAllow.DefaultCellStyle = DataGridViewCellStyle2
        Me.dgInAdjAllow.Location = New System.Drawing.Point(3, 6)
        Me.dgInAdjAllow.Name = "dgInAdjAllow"
        Me.dgInAdjAllow.ReadOnly = True
        Me.dgInAdjAllow.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgInAdjAllow.Size = New System.Drawing.Size(547, 485)
        Me.dgInAdjAllow.TabIndex = 0
        '
        'tabNewInAdjAllow
        '
        Me.tabNewInAdjAllow.Controls.Add(Me.pnlDetails)
        Me.tabNewInAdjAllow.Controls.Add(Me.pnlPeriod)
        Me.tabNewInAdjAllow.Location = New System.Drawing.Point(4, 24)
        Me.tabNewInAdjAllow.Name = "tabNewInAdjAllow"
        Me.tabNewInAdjAllow.Padding = New System.Windows.Forms.Padding(3)
        Me.tabNewInAdjAllow.Size = New System.Drawing.Size(556, 497)
        Me.tabNewInAdjAllow.TabIndex = 1
        Me.tabNewInAdjAllow.Text = "Deductible Industrial Adjustment Allowance Data Entry"
        Me.tabNewInAdjAllow.UseVisualStyleBackColor = True
        '
        'pnlDetails
        '
        Me.pnlDetails.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlDetails.Controls.Add(Me.Label5)
        Me.pnlDetails.Controls.Add(Me.Label4)
        Me.pnlDetails.Controls.Add(Me.Label2)
        Me.pnlDetails.Controls.Add(Me.txtTotUtilised)
        Me.pnlDetails.Controls.Add(Me.txtTotOthers)
        Me.pnlDetails.Controls.Add(Me.txtTotAmt)
        Me.pnlDetails.Controls.Add(Me.txtTotCurrentYear)
        Me.pnlDetails.Controls.Add(Me.txtBFUtilised)
        Me.pnlDetails.Controls.Add(Me.txtBFOthers)
        Me.pnlDetails.Controls.Add(Me.txtBFAmt)
        Me.pnlDetails.Controls.Add(Me.txtBFCurrentYear)
        Me.pnlDetails.Controls.Add(Me.lblBalCF)
        Me.pnlDetails.Controls.Add(Me.txtTotal)
        Me.pnlDetails.Controls.Add(Me.txtGroupTotal3)
        Me.pnlDetails.Controls.Add(Me.txtGroupTotal2)
        Me.pnlDetails.Controls.Add(Me.txtGroupTotal1)
        Me.pnlDetails.Controls.Add(Me.txtIBAUtilised)
        Me.pnlDetails.Controls.Add(Me.lblIBAUtilised)
        Me.pnlDetails.Controls.Add(Me.txtCAUtilised)
        Me.pnlDetails.Controls.Add(Me.lblCAUtilised)
        Me.pnlDetails.Controls.Add(Me.txtRemarks)
        Me.pnlDetails.Controls.Add(Me.lblRemarks)
        Me.pnlDetails.Controls.Add(Me.txtNetAdjIncome)
        Me.pnlDetails.Controls.Add(Me.lblNetAdjIncome)
        Me.pnlDetails.Controls.Add(Me.txtBalBF)
        Me.pnlDetails.Controls.Add(Me.lblBalBF)
        Me.pnlDetails.Controls.Add(Me.txtUtilised)
        Me.pnlDetails.Controls.Add(Me.txtOthers)
        Me.pnlDetails.Controls.Add(Me.txtAmt)
        Me.pnlDetails.Controls.Add(Me.txtCurrentYear)
        Me.pnlDetails.Controls.Add(Me.txtHistoricalAdj)
        Me.pnlDetails.Controls.Add(Me.lblUtilised)
        Me.pnlDetails.Controls.Add(Me.lblOthers)
        Me.pnlDetails.Controls.Add(Me.lblAmt)
        Me.pnlDetails.Controls.Add(Me.lblCurrentYear)
        Me.pnlDetails.Controls.Add(Me.lblHistoricalAdj)
        Me.pnlDetails.Location = New System.Drawing.Point(16, 66)
        Me.pnlDetails.Name = "pnlDetails"
        Me.pnlDetails.Size = New System.Drawing.Size(524, 425)
        Me.pnlDetails.TabIndex = 11
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.RoyalBlue
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.Info
        Me.Label5.Location = New System.Drawing.Point(407, 201)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(99, 23)
        Me.Label5.TabIndex = 67
        Me.Label5.Text = "Total"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.RoyalBlue
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.Info
        Me.Label4.Location = New System.Drawing.Point(292, 201)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(99, 23)
        Me.Label4.TabIndex = 66
        Me.Label4.Text = "Current"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label4.Visible = False
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.RoyalBlue
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.Info
        Me.Label2.Location = New System.Drawing.Point(182, 201)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(99, 23)
        Me.Label2.TabIndex = 65
        Me.Label2.Text = "B/F"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label2.Visible = False
        '
        'txtTotUtilised
        '
        Me.txtTotUtilised.DataType = "integer"
        Me.txtTotUtilised.DecimalPoint = CType(0, Short)
        Me.txtTotUtilised.Enabled = False
        Me.txtTotUtilised.Location = New System.Drawing.Point(406, 311)
        Me.txtTotUtilised.Name = "txtTotUtilised"
        Me.txtTotUtilised.Size = New System.Drawing.Size(100, 21)
        Me.txtTotUtilised.TabIndex = 42
        Me.txtTotUtilised.Text = "0"
        Me.txtTotUtilised.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtTotOthers
        '
        Me.txtTotOthers.DataType = "integer"
        Me.txtTotOthers.DecimalPoint = CType(0, Short)
        Me.txtTotOthers.Enabled = False
        Me.txtTotOthers.Location = New System.Drawing.Point(406, 395)
        Me.txtTotOthers.Name = "txtTotOthers"
        Me.txtTotOthers.Size = New System.Drawing.Size(100, 21)
        Me.txtTotOthers.TabIndex = 40
        Me.txtTotOthers.Text = "0"
        Me.txtTotOthers.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtTotOthers.Visible = False
        '
        'txtTotAmt
        '
        Me.txtTotAmt.DataType = "integer"
        Me.txtTotAmt.DecimalPoint = CType(0, Short)
        Me.txtTotAmt.Enabled = False
        Me.txtTotAmt.Location = New System.Drawing.Point(406, 258)
        Me.txtTotAmt.Name = "txtTotAmt"
        Me.txtTotAmt.Size = New System.Drawing.Size(100, 21)
        Me.txtTotAmt.TabIndex = 39
        Me.txtTotAmt.Text = "0"
        Me.txtTotAmt.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtTotCurrentYear
        '
        Me.txtTotCurrentYear.DataType = "integer"
        Me.txtTotCurrentYear.DecimalPoint = CType(0, Short)
        Me.txtTotCurrentYear.Enabled = False
        Me.txtTotCurrentYear.Location = New System.Drawing.Point(406, 233)
        Me.txtTotCurrentYear.Name = "txtTotCurrentYear"
        Me.txtTotCurrentYear.Size = New System.Drawing.Size(100, 21)
        Me.txtTotCurrentYear.TabIndex = 38
        Me.txtTotCurrentYear.Text = "0"
        Me.txtTotCurrentYear.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtBFUtilised
        '
        Me.txtBFUtilised.DataType = "integer"
        Me.txtBFUtilised.DecimalPoint = CType(0, Short)
        Me.txtBFUtilised.Enabled = False
        Me.txtBFUtilised.Location = New System.Drawing.Point(181, 311)
        Me.txtBFUtilised.Name = "txtBFUtilised"
        Me.txtBFUtilised.Size = New System.Drawing.Size(100, 21)
        Me.txtBFUtilised.TabIndex = 37
        Me.txtBFUtilised.Text = "0"
        Me.txtBFUtilised.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtBFOthers
        '
        Me.txtBFOthers.DataType = "integer"
        Me.txtBFOthers.DecimalPoint = CType(0, Short)
        Me.txtBFOthers.Enabled = False
        Me.txtBFOthers.Location = New System.Drawing.Point(181, 392)
        Me.txtBFOthers.Name = "txtBFOthers"
        Me.txtBFOthers.Size = New System.Drawing.Size(100, 21)
        Me.txtBFOthers.TabIndex = 35
        Me.txtBFOthers.Text = "0"
        Me.txtBFOthers.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtBFOthers.Visible = False
        '
        'txtBFAmt
        '
        Me.txtBFAmt.DataType = "integer"
        Me.txtBFAmt.DecimalPoint = CType(0, Short)
        Me.txtBFAmt.Enabled = False
        Me.txtBFAmt.Location = New System.Drawing.Point(181, 255)
        Me.txtBFAmt.Name = "txtBFAmt"
        Me.txtBFAmt.Size = New System.Drawing.Size(100, 21)
        Me.txtBFAmt.TabIndex = 34
        Me.txtBFAmt.Text = "0"
        Me.txtBFAmt.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtBFCurrentYear
        '
        Me.txtBFCurrentYear.DataType = "integer"
        Me.txtBFCurrentYear.DecimalPoint = CType(0, Short)
        Me.txtBFCurrentYear.Enabled = False
        Me.txtBFCurrentYear.Location = New System.Drawing.Point(181, 230)
        Me.txtBFCurrentYear.Name = "txtBFCurrentYear"
        Me.txtBFCurrentYear.Size = New System.Drawing.Size(100, 21)
        Me.txtBFCurrentYear.TabIndex = 33
        Me.txtBFCurrentYear.Text = "0"
        Me.txtBFCurrentYear.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblBalCF
        '
        Me.lblBalCF.AutoSize = True
        Me.lblBalCF.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lblBalCF.Location = New System.Drawing.Point(8, 338)
        Me.lblBalCF.Name = "lblBalCF"
        Me.lblBalCF.Size = New System.Drawing.Size(73, 15)
        Me.lblBalCF.TabIndex = 32
        Me.lblBalCF.Text = "Balance C/F"
        '
        'txtTotal
        '
        Me.txtTotal.DataType = "integer"
        Me.txtTotal.DecimalPoint = CType(0, Short)
        Me.txtTotal.Enabled = False
        Me.txtTotal.Location = New System.Drawing.Point(406, 60)
        Me.txtTotal.Name = "txtTotal"
        Me.txtTotal.Size = New System.Drawing.Size(100, 21)
        Me.txtTotal.TabIndex = 4
        Me.txtTotal.Text = "0"
        Me.txtTotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtTotal.Visible = False
        '
        'txtGroupTotal3
        '
        Me.txtGroupTotal3.DataType = "integer"
        Me.txtGroupTotal3.DecimalPoint = CType(0, Short)
        Me.txtGroupTotal3.Enabled = False
        Me.txtGroupTotal3.Location = New System.Drawing.Point(406, 335)
        Me.txtGroupTotal3.Name = "txtGroupTotal3"
        Me.txtGroupTotal3.Size = New System.Drawing.Size(100, 21)
        Me.txtGroupTotal3.TabIndex = 16
        Me.txtGroupTotal3.Text = "0"
        Me.txtGroupTotal3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtGroupTotal2
        '
        Me.txtGroupTotal2.DataType = "integer"
        Me.txtGroupTotal2.DecimalPoint = CType(0, Short)
        Me.txtGroupTotal2.Enabled = False
        Me.txtGroupTotal2.Location = New System.Drawing.Point(407, 283)
        Me.txtGroupTotal2.Name = "txtGroupTotal2"
        Me.txtGroupTotal2.Size = New System.Drawing.Size(100, 21)
        Me.txtGroupTotal2.TabIndex = 14
        Me.txtGroupTotal2.Text = "0"
        Me.txtGroupTotal2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtGroupTotal1
        '
        Me.txtGroupTotal1.DataType = "integer"
        Me.txtGroupTotal1.DecimalPoint = CType(0, Short)
        Me.txtGroupTotal1.Enabled = False
        Me.txtGroupTotal1.Location = New System.Drawing.Point(407, 160)
        Me.txtGroupTotal1.Name = "txtGroupTotal1"
        Me.txtGroupTotal1.Size = New System.Drawing.Size(100, 21)
        Me.txtGroupTotal1.TabIndex = 7
        Me.txtGroupTotal1.Text = "0"
        Me.txtGroupTotal1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtIBAUtilised
        '
        Me.txtIBAUtilised.DataType = "integer"
        Me.txtIBAUtilised.DecimalPoint = CType(0, Short)
        Me.txtIBAUtilised.Enabled = False
        Me.txtIBAUtilised.Location = New System.Drawing.Point(406, 84)
        Me.txtIBAUtilised.Name = "txtIBAUtilised"
        Me.txtIBAUtilised.Size = New System.Drawing.Size(100, 21)
        Me.txtIBAUtilised.TabIndex = 2
        Me.txtIBAUtilised.Text = "0"
        Me.txtIBAUtilised.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtIBAUtilised.Visible = False
        '
        'lblIBAUtilised
        '
        Me.lblIBAUtilised.AutoSize = True
        Me.lblIBAUtilised.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lblIBAUtilised.Location = New System.Drawing.Point(8, 90)
        Me.lblIBAUtilised.Name = "lblIBAUtilised"
        Me.lblIBAUtilised.Size = New System.Drawing.Size(69, 15)
        Me.lblIBAUtilised.TabIndex = 23
        Me.lblIBAUtilised.Text = "IBA Utilised"
        Me.lblIBAUtilised.Visible = False
        '
        'txtCAUtilised
        '
        Me.txtCAUtilised.DataType = "integer"
        Me.txtCAUtilised.DecimalPoint = CType(0, Short)
        Me.txtCAUtilised.Enabled = False
        Me.txtCAUtilised.Location = New System.Drawing.Point(406, 35)
        Me.txtCAUtilised.Name = "txtCAUtilised"
        Me.txtCAUtilised.Size = New System.Drawing.Size(100, 21)
        Me.txtCAUtilised.TabIndex = 1
        Me.txtCAUtilised.Text = "0"
        Me.txtCAUtilised.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtCAUtilised.Visible = False
        '
        'lblCAUtilised
        '
        Me.lblCAUtilised.AutoSize = True
        Me.lblCAUtilised.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lblCAUtilised.Location = New System.Drawing.Point(9, 41)
        Me.lblCAUtilised.Name = "lblCAUtilised"
        Me.lblCAUtilised.Size = New System.Drawing.Size(148, 15)
        Me.lblCAUtilised.TabIndex = 21
        Me.lblCAUtilised.Text = "Capital Allowance Utilised"
        Me.lblCAUtilised.Visible = False
        '
        'txtRemarks
        '
        Me.txtRemarks.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtRemarks.DataType = Nothing
        Me.txtRemarks.DecimalPoint = CType(0, Short)
        Me.txtRemarks.Location = New System.Drawing.Point(181, 370)
        Me.txtRemarks.Multiline = True
        Me.txtRemarks.Name = "txtRemarks"
        Me.txtRemarks.Size = New System.Drawing.Size(325, 19)
        Me.txtRemarks.TabIndex = 12
        Me.txtRemarks.Tag = "Description"
        '
        'lblRemarks
        '
        Me.lblRemarks.AutoSize = True
        Me.lblRemarks.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lblRemarks.Location = New System.Drawing.Point(8, 374)
        Me.lblRemarks.Name = "lblRemarks"
        Me.lblRemarks.Size = New System.Drawing.Size(57, 15)
        Me.lblRemarks.TabIndex = 19
        Me.lblRemarks.Text = "Remarks"
        '
        'txtNetAdjIncome
        '
        Me.txtNetAdjIncome.DataType = "integer"
        Me.txtNetAdjIncome.DecimalPoint = CType(0, Short)
        Me.txtNetAdjIncome.Enabled = False
        Me.txtNetAdjIncome.Location = New System.Drawing.Point(406, 11)
        Me.txtNetAdjIncome.Name = "txtNetAdjIncome"
        Me.txtNetAdjIncome.Size = New System.Drawing.Size(100, 21)
        Me.txtNetAdjIncome.TabIndex = 0
        Me.txtNetAdjIncome.Text = "0"
        Me.txtNetAdjIncome.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblNetAdjIncome
        '
        Me.lblNetAdjIncome.AutoSize = True
        Me.lblNetAdjIncome.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lblNetAdjIncome.Location = New System.Drawing.Point(9, 17)
        Me.lblNetAdjIncome.Name = "lblNetAdjIncome"
        Me.lblNetAdjIncome.Size = New System.Drawing.Size(120, 15)
        Me.lblNetAdjIncome.TabIndex = 17
        Me.lblNetAdjIncome.Text = "Net Adjusted Income"
        '
        'txtBalBF
        '
        Me.txtBalBF.DataType = "integer"
        Me.txtBalBF.DecimalPoint = CType(0, Short)
        Me.txtBalBF.Enabled = False
        Me.txtBalBF.Location = New System.Drawing.Point(407, 136)
        Me.txtBalBF.Name = "txtBalBF"
        Me.txtBalBF.Size = New System.Drawing.Size(100, 21)
        Me.txtBalBF.TabIndex = 6
        Me.txtBalBF.Text = "0"
        Me.txtBalBF.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblBalBF
        '
        Me.lblBalBF.AutoSize = True
        Me.lblBalBF.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lblBalBF.Location = New System.Drawing.Point(8, 138)
        Me.lblBalBF.Name = "lblBalBF"
        Me.lblBalBF.Size = New System.Drawing.Size(73, 15)
        Me.lblBalBF.TabIndex = 15
        Me.lblBalBF.Text = "Balance B/F"
        '
        'txtUtilised
        '
        Me.txtUtilised.DataType = "integer"
        Me.txtUtilised.DecimalPoint = CType(0, Short)
        Me.txtUtilised.Location = New System.Drawing.Point(291, 311)
        Me.txtUtilised.Name = "txtUtilised"
        Me.txtUtilised.Size = New System.Drawing.Size(100, 21)
        Me.txtUtilised.TabIndex = 11
        Me.txtUtilised.Text = "0"
        Me.txtUtilised.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtOthers
        '
        Me.txtOthers.DataType = "integer"
        Me.txtOthers.DecimalPoint = CType(0, Short)
        Me.txtOthers.Location = New System.Drawing.Point(291, 395)
        Me.txtOthers.Name = "txtOthers"
        Me.txtOthers.Size = New System.Drawing.Size(100, 21)
        Me.txtOthers.TabIndex = 9
        Me.txtOthers.Text = "0"
        Me.txtOthers.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtOthers.Visible = False
        '
        'txtAmt
        '
        Me.txtAmt.DataType = "integer"
        Me.txtAmt.DecimalPoint = CType(0, Short)
        Me.txtAmt.Location = New System.Drawing.Point(291, 258)
        Me.txtAmt.Name = "txtAmt"
        Me.txtAmt.Size = New System.Drawing.Size(100, 21)
        Me.txtAmt.TabIndex = 10
        Me.txtAmt.Text = "0"
        Me.txtAmt.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtCurrentYear
        '
        Me.txtCurrentYear.DataType = "integer"
        Me.txtCurrentYear.DecimalPoint = CType(0, Short)
        Me.txtCurrentYear.Location = New System.Drawing.Point(291, 233)
        Me.txtCurrentYear.Name = "txtCurrentYear"
        Me.txtCurrentYear.Size = New System.Drawing.Size(100, 21)
        Me.txtCurrentYear.TabIndex = 8
        Me.txtCurrentYear.Text = "0"
        Me.txtCurrentYear.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtHistoricalAdj
        '
        Me.txtHistoricalAdj.DataType = "integer"
        Me.txtHistoricalAdj.DecimalPoint = CType(0, Short)
        Me.txtHistoricalAdj.Location = New System.Drawing.Point(406, 109)
        Me.txtHistoricalAdj.Name = "txtHistoricalAdj"
        Me.txtHistoricalAdj.Size = New System.Drawing.Size(100, 21)
        Me.txtHistoricalAdj.TabIndex = 5
        Me.txtHistoricalAdj.Text = "0"
        Me.txtHistoricalAdj.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblUtilised
        '
        Me.lblUtilised.AutoSize = True
        Me.lblUtilised.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lblUtilised.Location = New System.Drawing.Point(9, 317)
        Me.lblUtilised.Name = "lblUtilised"
        Me.lblUtilised.Size = New System.Drawing.Size(103, 15)
        Me.lblUtilised.TabIndex = 6
        Me.lblUtilised.Text = "Less : IAA Utilised"
        '
        'lblOthers
        '
        Me.lblOthers.AutoSize = True
        Me.lblOthers.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lblOthers.Location = New System.Drawing.Point(9, 398)
        Me.lblOthers.Name = "lblOthers"
        Me.lblOthers.Size = New System.Drawing.Size(101, 15)
        Me.lblOthers.TabIndex = 5
        Me.lblOthers.Text = "Other Adjustment"
        Me.lblOthers.Visible = False
        '
        'lblAmt
        '
        Me.lblAmt.AutoSize = True
        Me.lblAmt.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lblAmt.Location = New System.Drawing.Point(9, 261)
        Me.lblAmt.Name = "lblAmt"
        Me.lblAmt.Size = New System.Drawing.Size(135, 15)
        Me.lblAmt.TabIndex = 2
        Me.lblAmt.Text = "Less : Amount Forfeited"
        '
        'lblCurrentYear
        '
        Me.lblCurrentYear.AutoSize = True
        Me.lblCurrentYear.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lblCurrentYear.Location = New System.Drawing.Point(8, 239)
        Me.lblCurrentYear.Name = "lblCurrentYear"
        Me.lblCurrentYear.Size = New System.Drawing.Size(106, 15)
        Me.lblCurrentYear.TabIndex = 1
        Me.lblCurrentYear.Text = "Current Period IAA"
        '
        'lblHistoricalAdj
        '
        Me.lblHistoricalAdj.AutoSize = True
        Me.lblHistoricalAdj.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lblHistoricalAdj.Location = New System.Drawing.Point(8, 114)
        Me.lblHistoricalAdj.Name = "lblHistoricalAdj"
        Me.lblHistoricalAdj.Size = New System.Drawing.Size(125, 15)
        Me.lblHistoricalAdj.TabIndex = 0
        Me.lblHistoricalAdj.Text = "Historical  Adjustment"
        '
        'pnlPeriod
        '
        Me.pnlPeriod.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlPeriod.Controls.Add(Me.cmbPeriod)
        Me.pnlPeriod.Controls.Add(Me.cmbYear)
        Me.pnlPeriod.Controls.Add(Me.lblPeriod)
        Me.pnlPeriod.Controls.Add(Me.lblYear)
        Me.pnlPeriod.Location = New System.Drawing.Point(16, 11)
        Me.pnlPeriod.Name = "pnlPeriod"
        Me.pnlPeriod.Size = New System.Drawing.Size(526, 46)
        Me.pnlPeriod.TabIndex = 10
        '
        'cmbPeriod
        '
        Me.cmbPeriod.BackColor = System.Drawing.Color.AliceBlue
        Me.cmbPeriod.FormattingEnabled = True
        Me.cmbPeriod.Location = New System.Drawing.Point(307, 8)
        Me.cmbPeriod.Name = "cmbPeriod"
        Me.cmbPeriod.Size = New System.Drawing.Size(121, 23)
        Me.cmbPeriod.TabIndex = 1
        Me.cmbPeriod.Tag = "FiscalMonth"
        '
        'cmbYear
        '
        Me.cmbYear.BackColor = System.Drawing.Color.AliceBlue
        Me.cmbYear.Enabled = False
        Me.cmbYear.FormattingEnabled = True
        Me.cmbYear.Location = New System.Drawing.Point(102, 8)
        Me.cmbYear.Name = "cmbYear"
        Me.cmbYear.Size = New System.Drawing.Size(121, 23)
        Me.cmbYear.TabIndex = 0
        Me.cmbYear.Tag = "FiscalYear"
        '
        'lblPeriod
        '
        Me.lblPeriod.AutoSize = True
        Me.lblPeriod.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPeriod.Location = New System.Drawing.Point(258, 11)
        Me.lblPeriod.Name = "lblPeriod"
        Me.lblPeriod.Size = New System.Drawing.Size(43, 15)
        Me.lblPeriod.TabIndex = 2
        Me.lblPeriod.Text = "Period"
        '
        'lblYear
        '
        Me.lblYear.AutoSize = True
        Me.lblYear.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblYear.Location = New System.Drawing.Point(11, 10)
        Me.lblYear.Name = "lblYear"
        Me.lblYear.Size = New System.Drawing.Size(85, 15)
        Me.lblYear.TabIndex = 0
        Me.lblYear.Text = "Financial Year"
        '
        'Trx_IndustrialAdjustmentAllowance_Deductible
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(564, 561)
        Me.Controls.Add(Me.tabIndustrialAdjustmentAllowance)
        Me.Controls.Add(Me.tsIndAdj)
        Me.Name = "Trx_IndustrialAdjustmentAllowance_Deductible"
        Me.Text = "Deductible Industrial Adjustment Allowance"
        Me.tsIndAdj.ResumeLayout(False)
        Me.tsIndAdj.PerformLayout()
        Me.tabIndustrialAdjustmentAllowance.ResumeLayout(False)
        Me.TabpSummary.ResumeLayout(False)
        CType(Me.dgInAdjAllow, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabNewInAdjAllow.ResumeLayout(False)
        Me.pnlDetails.ResumeLayout(False)
        Me.pnlDetails.PerformLayout()
        Me.pnlPeriod.ResumeLayout(False)
        Me.pnlPeriod.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents tsIndAdj As System.Windows.Forms.ToolStrip
    Friend WithEvents NewToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents SaveToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents DeleteToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents toolStripSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents toolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CloseToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents HelpToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents tabIndustrialAdjustmentAllowance As FMergeControl.FMerge_TabControl
    Friend WithEvents TabpSummary As System.Windows.Forms.TabPage
    Friend WithEvents dgInAdjAllow As FMergeControl.FMerge_DataGridView
    Friend WithEvents tabNewInAdjAllow As System.Windows.Forms.TabPage
    Friend WithEvents pnlDetails As System.Windows.Forms.Panel
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtTotUtilised As FMergeControl.FMerge_NumberBox
    Friend WithEvents txtTotOthers As FMergeControl.FMerge_NumberBox
    Friend WithEvents txtTotAmt As FMergeControl.FMerge_NumberBox
    Friend WithEvents txtTotCurrentYear As FMergeControl.FMerge_NumberBox
    Friend WithEvents txtBFUtilised As FMergeControl.FMerge_NumberBox
    Friend WithEvents txtBFOthers As FMergeControl.FMerge_NumberBox
    Friend WithEvents txtBFAmt As FMergeControl.FMerge_NumberBox
    Friend WithEvents txtBFCurrentYear As FMergeControl.FMerge_NumberBox
    Friend WithEvents lblBalCF As System.Windows.Forms.Label
    Friend WithEvents txtTotal As FMergeControl.FMerge_NumberBox
    Friend WithEvents txtGroupTotal3 As FMergeControl.FMerge_NumberBox
    Friend WithEvents txtGroupTotal2 As FMergeControl.FMerge_NumberBox
    Friend WithEvents txtGroupTotal1 As FMergeControl.FMerge_NumberBox
    Friend WithEvents txtIBAUtilised As FMergeControl.FMerge_NumberBox
    Friend WithEvents lblIBAUtilised As System.Windows.Forms.Label
    Friend WithEvents txtCAUtilised As FMergeControl.FMerge_NumberBox
    Friend WithEvents lblCAUtilised As System.Windows.Forms.Label
    Friend WithEvents txtRemarks As FMergeControl.Fmerge_TextBox
    Friend WithEvents lblRemarks As System.Windows.Forms.Label
    Friend WithEvents txtNetAdjIncome As FMergeControl.FMerge_NumberBox
    Friend WithEvents lblNetAdjIncome As System.Windows.Forms.Label
    Friend WithEvents txtBalBF As FMergeControl.FMerge_NumberBox
    Friend WithEvents lblBalBF As System.Windows.Forms.Label
    Friend WithEvents txtUtilised As FMergeControl.FMerge_NumberBox
    Friend WithEvents txtOthers As FMergeControl.FMerge_NumberBox
    Friend WithEvents txtAmt As FMergeControl.FMerge_NumberBox
    Friend WithEvents txtCurrentYear As FMergeControl.FMerge_NumberBox
    Friend WithEvents txtHistoricalAdj As FMergeControl.FMerge_NumberBox
    Friend WithEvents lblUtilised As System.Windows.Forms.Label
    Friend WithEvents lblOthers As System.Windows.Forms.Label
    Friend WithEvents lblAmt As System.Windows.Forms.Label
    Friend WithEvents lblCurrentYear As System.Windows.Forms.Label
    Friend WithEvents lblHistoricalAdj As System.Windows.Forms.Label
    Friend WithEvents pnlPeriod As System.Windows.Forms.Panel
    Friend WithEvents cmbPeriod As FMergeControl.FMerge_ComboBox
    Friend WithEvents cmbYear As FMergeControl.FMerge_ComboBox
    Friend WithEvents lblPeriod As System.Windows.Forms.Label
    Friend WithEvents lblYear As System.Windows.Forms.Label
End Class
