<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Trx_ReinvestmentAllowance_Deductible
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
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Trx_ReinvestmentAllowance_Deductible))
        Me.tsReinvestmentAllowance = New System.Windows.Forms.ToolStrip
        Me.NewToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.SaveToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.DeleteToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.toolStripSeparator = New System.Windows.Forms.ToolStripSeparator
        Me.toolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.CloseToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.HelpToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.TabReinvestmentAllowance = New FMergeControl.FMerge_TabControl(Me.components)
        Me.TabpSummary = New System.Windows.Forms.TabPage
        Me.dgReinvestmentAllowance = New FMergeControl.FMerge_DataGridView(Me.components)
        Me.TabNewReinvestmentAllowance = New System.Windows.Forms.TabPage
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.txtGrpAmt1 = New FMergeControl.FMerge_NumberBox
        Me.lblBalCF = New System.Windows.Forms.Label
        Me.txtGrpAmt3 = New FMergeControl.FMerge_NumberBox
        Me.txtGrpAmt2 = New FMergeControl.FMerge_NumberBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.txtTotUtilised = New FMergeControl.FMerge_NumberBox
        Me.txtTotOthers = New FMergeControl.FMerge_NumberBox
        Me.txtTotForfeithed = New FMergeControl.FMerge_NumberBox
        Me.txtTotCurrentYear = New FMergeControl.FMerge_NumberBox
        Me.txtBFUtilised = New FMergeControl.FMerge_NumberBox
        Me.txtBFOthers = New FMergeControl.FMerge_NumberBox
        Me.txtBFForfeithed = New FMergeControl.FMerge_NumberBox
        Me.txtBFCurrentYear = New FMergeControl.FMerge_NumberBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.txtStatutoryIncome = New FMergeControl.FMerge_NumberBox
        Me.lblStatutoryIncome = New System.Windows.Forms.Label
        Me.txtBalBF = New FMergeControl.FMerge_NumberBox
        Me.lblBalBF = New System.Windows.Forms.Label
        Me.txtRemarks = New FMergeControl.Fmerge_TextBox
        Me.lblRemarks = New System.Windows.Forms.Label
        Me.txtUtilised = New FMergeControl.FMerge_NumberBox
        Me.txtOthers = New FMergeControl.FMerge_NumberBox
        Me.txtForfeithed = New FMergeControl.FMerge_NumberBox
        Me.txtCurrentYear = New FMergeControl.FMerge_NumberBox
        Me.txtHistoricalAdj = New FMergeControl.FMerge_NumberBox
        Me.lblUtilised = New System.Windows.Forms.Label
        Me.lblOthers = New System.Windows.Forms.Label
        Me.lblForfeithed = New System.Windows.Forms.Label
        Me.lblCurrentYear = New System.Windows.Forms.Label
        Me.lblHistoricalAdj = New System.Windows.Forms.Label
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.cmbPeriod = New FMergeControl.FMerge_ComboBox
        Me.cmbYear = New FMergeControl.FMerge_ComboBox
        Me.lblPeriod = New System.Windows.Forms.Label
        Me.lblYear = New System.Windows.Forms.Label
        Me.tsReinvestmentAllowance.SuspendLayout()
        Me.TabReinvestmentAllowance.SuspendLayout()
        Me.TabpSummary.SuspendLayout()
        CType(Me.dgReinvestmentAllowance, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabNewReinvestmentAllowance.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'tsReinvestmentAllowance
        '
        Me.tsReinvestmentAllowance.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NewToolStripButton, Me.SaveToolStripButton, Me.DeleteToolStripButton, Me.toolStripSeparator, Me.toolStripSeparator1, Me.CloseToolStripButton, Me.HelpToolStripButton})
        Me.tsReinvestmentAllowance.Location = New System.Drawing.Point(0, 0)
        Me.tsReinvestmentAllowance.Name = "tsReinvestmentAllowance"
        Me.tsReinvestmentAllowance.Size = New System.Drawing.Size(621, 36)
        Me.tsReinvestmentAllowance.TabIndex = 14
        Me.tsReinvestmentAllowance.Text = "ToolStrip1"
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
        'TabReinvestmentAllowance
        '
        Me.TabReinvestmentAllowance.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.TabReinvestmentAllowance.Controls.Add(Me.TabpSummary)
        Me.TabReinvestmentAllowance.Controls.Add(Me.TabNewReinvestmentAllowance)
        Me.TabReinvestmentAllowance.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.TabReinvestmentAllowance.Location = New System.Drawing.Point(-1, 36)
        Me.TabReinvestmentAllowance.Name = "TabReinvestmentAllowance"
        Me.TabReinvestmentAllowance.SelectedIndex = 0
        Me.TabReinvestmentAllowance.Size = New System.Drawing.Size(622, 456)
        Me.TabReinvestmentAllowance.TabIndex = 15
        Me.TabReinvestmentAllowance.TabStop = False
        Me.TabReinvestmentAllowance.ToolBar = Me.tsReinvestmentAllowance
        '
        'TabpSummary
        '
        Me.TabpSummary.Controls.Add(Me.dgReinvestmentAllowance)
        Me.TabpSummary.Location = New System.Drawing.Point(4, 24)
        Me.TabpSummary.Name = "TabpSummary"
        Me.TabpSummary.Padding = New System.Windows.Forms.Padding(3)
        Me.TabpSummary.Size = New System.Drawing.Size(614, 428)
        Me.TabpSummary.TabIndex = 0
        Me.TabpSummary.Text = "Summary"
        Me.TabpSummary.UseVisualStyleBackColor = True
        '
        'dgReinvestmentAllowance
        '
        Me.dgReinvestmentAllowance.AllowUserToAddRows = False
        Me.dgReinvestmentAllowance.AllowUserToDeleteRows = False
        Me.dgReinvestmentAllowance.AllowUserToResizeColumns = False
        Me.dgReinvestmentAllowance.AllowUserToResizeRows = False
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.White
        Me.dgReinvestmentAllowance.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle2
        Me.dgReinvestmentAllowance.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.dgReinvestmentAllowance.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.dgReinvestmentAllowance.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgReinvestmentAllowance.DefaultCellStyle = DataGridViewCellStyle1
        Me.dgReinvestmentAllowance.Location = New System.Drawing.Point(8, 6)
        Me.dgReinvestmentAllowance.Name = "dgReinvestmentAllowance"
        Me.dgReinvestmentAllowance.ReadOnly = True
        Me.dgReinvestmentAllowance.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgReinvestmentAllowance.Size = New System.Drawing.Size(597, 419)
        Me.dgReinvestmentAllowance.TabIndex = 0
        '
        'TabNewReinvestmentAllowance
        '
        Me.TabNewReinvestmentAllowance.Controls.Add(Me.Panel2)
        Me.TabNewReinvestmentAllowance.Controls.Add(Me.Panel1)
        Me.TabNewReinvestmentAllowance.Location = New System.Drawing.Point(4, 24)
        Me.TabNewReinvestmentAllowance.Name = "TabNewReinvestmentAllowance"
        Me.TabNewReinvestmentAllowance.Padding = New System.Windows.Forms.Padding(3)
        Me.TabNewReinvestmentAllowance.Size = New System.Drawing.Size(614, 428)
        Me.TabNewReinvestmentAllowance.TabIndex = 1
        Me.TabNewReinvestmentAllowance.Text = "Deductible Reinvestment Allowance Data Entry"
        Me.TabNewReinvestmentAllowance.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        Me.Panel2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.Panel2.Controls.Add(Me.txtGrpAmt1)
        Me.Panel2.Controls.Add(Me.lblBalCF)
        Me.Panel2.Controls.Add(Me.txtGrpAmt3)
        Me.Panel2.Controls.Add(Me.txtGrpAmt2)
        Me.Panel2.Controls.Add(Me.Label1)
        Me.Panel2.Controls.Add(Me.Label3)
        Me.Panel2.Controls.Add(Me.Label6)
        Me.Panel2.Controls.Add(Me.txtTotUtilised)
        Me.Panel2.Controls.Add(Me.txtTotOthers)
        Me.Panel2.Controls.Add(Me.txtTotForfeithed)
        Me.Panel2.Controls.Add(Me.txtTotCurrentYear)
        Me.Panel2.Controls.Add(Me.txtBFUtilised)
        Me.Panel2.Controls.Add(Me.txtBFOthers)
        Me.Panel2.Controls.Add(Me.txtBFForfeithed)
        Me.Panel2.Controls.Add(Me.txtBFCurrentYear)
        Me.Panel2.Controls.Add(Me.Label11)
        Me.Panel2.Controls.Add(Me.txtStatutoryIncome)
        Me.Panel2.Controls.Add(Me.lblStatutoryIncome)
        Me.Panel2.Controls.Add(Me.txtBalBF)
        Me.Panel2.Controls.Add(Me.lblBalBF)
        Me.Panel2.Controls.Add(Me.txtRemarks)
        Me.Panel2.Controls.Add(Me.lblRemarks)
        Me.Panel2.Controls.Add(Me.txtUtilised)
        Me.Panel2.Controls.Add(Me.txtOthers)
        Me.Panel2.Controls.Add(Me.txtForfeithed)
        Me.Panel2.Controls.Add(Me.txtCurrentYear)
        Me.Panel2.Controls.Add(Me.txtHistoricalAdj)
        Me.Panel2.Controls.Add(Me.lblUtilised)
        Me.Panel2.Controls.Add(Me.lblOthers)
        Me.Panel2.Controls.Add(Me.lblForfeithed)
        Me.Panel2.Controls.Add(Me.lblCurrentYear)
        Me.Panel2.Controls.Add(Me.lblHistoricalAdj)
        Me.Panel2.Location = New System.Drawing.Point(20, 62)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(577, 358)
        Me.Panel2.TabIndex = 12
        '
        'txtGrpAmt1
        '
        Me.txtGrpAmt1.DataType = "integer"
        Me.txtGrpAmt1.DecimalPoint = CType(0, Short)
        Me.txtGrpAmt1.Enabled = False
        Me.txtGrpAmt1.Location = New System.Drawing.Point(458, 98)
        Me.txtGrpAmt1.Name = "txtGrpAmt1"
        Me.txtGrpAmt1.Size = New System.Drawing.Size(100, 21)
        Me.txtGrpAmt1.TabIndex = 3
        Me.txtGrpAmt1.Text = "0"
        Me.txtGrpAmt1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblBalCF
        '
        Me.lblBalCF.AutoSize = True
        Me.lblBalCF.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lblBalCF.Location = New System.Drawing.Point(8, 274)
        Me.lblBalCF.Name = "lblBalCF"
        Me.lblBalCF.Size = New System.Drawing.Size(73, 15)
        Me.lblBalCF.TabIndex = 76
        Me.lblBalCF.Text = "Balance C/F"
        '
        'txtGrpAmt3
        '
        Me.txtGrpAmt3.DataType = "integer"
        Me.txtGrpAmt3.DecimalPoint = CType(0, Short)
        Me.txtGrpAmt3.Enabled = False
        Me.txtGrpAmt3.Location = New System.Drawing.Point(458, 268)
        Me.txtGrpAmt3.Name = "txtGrpAmt3"
        Me.txtGrpAmt3.Size = New System.Drawing.Size(100, 21)
        Me.txtGrpAmt3.TabIndex = 75
        Me.txtGrpAmt3.Text = "0"
        Me.txtGrpAmt3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtGrpAmt2
        '
        Me.txtGrpAmt2.DataType = "integer"
        Me.txtGrpAmt2.DecimalPoint = CType(0, Short)
        Me.txtGrpAmt2.Enabled = False
        Me.txtGrpAmt2.Location = New System.Drawing.Point(458, 215)
        Me.txtGrpAmt2.Name = "txtGrpAmt2"
        Me.txtGrpAmt2.Size = New System.Drawing.Size(100, 21)
        Me.txtGrpAmt2.TabIndex = 74
        Me.txtGrpAmt2.Text = "0"
        Me.txtGrpAmt2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.RoyalBlue
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.Info
        Me.Label1.Location = New System.Drawing.Point(459, 138)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(99, 23)
        Me.Label1.TabIndex = 73
        Me.Label1.Text = "Total"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.RoyalBlue
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.Info
        Me.Label3.Location = New System.Drawing.Point(341, 138)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(99, 23)
        Me.Label3.TabIndex = 72
        Me.Label3.Text = "Current"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.RoyalBlue
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.Info
        Me.Label6.Location = New System.Drawing.Point(222, 138)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(99, 23)
        Me.Label6.TabIndex = 71
        Me.Label6.Text = "B/F"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtTotUtilised
        '
        Me.txtTotUtilised.DataType = "integer"
        Me.txtTotUtilised.DecimalPoint = CType(0, Short)
        Me.txtTotUtilised.Enabled = False
        Me.txtTotUtilised.Location = New System.Drawing.Point(458, 244)
        Me.txtTotUtilised.Name = "txtTotUtilised"
        Me.txtTotUtilised.Size = New System.Drawing.Size(100, 21)
        Me.txtTotUtilised.TabIndex = 30
        Me.txtTotUtilised.Text = "0"
        Me.txtTotUtilised.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtTotOthers
        '
        Me.txtTotOthers.DataType = "integer"
        Me.txtTotOthers.DecimalPoint = CType(0, Short)
        Me.txtTotOthers.Enabled = False
        Me.txtTotOthers.Location = New System.Drawing.Point(458, 325)
        Me.txtTotOthers.Name = "txtTotOthers"
        Me.txtTotOthers.Size = New System.Drawing.Size(100, 21)
        Me.txtTotOthers.TabIndex = 29
        Me.txtTotOthers.Text = "0"
        Me.txtTotOthers.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtTotOthers.Visible = False
        '
        'txtTotForfeithed
        '
        Me.txtTotForfeithed.DataType = "integer"
        Me.txtTotForfeithed.DecimalPoint = CType(0, Short)
        Me.txtTotForfeithed.Enabled = False
        Me.txtTotForfeithed.Location = New System.Drawing.Point(458, 189)
        Me.txtTotForfeithed.Name = "txtTotForfeithed"
        Me.txtTotForfeithed.Size = New System.Drawing.Size(100, 21)
        Me.txtTotForfeithed.TabIndex = 28
        Me.txtTotForfeithed.Text = "0"
        Me.txtTotForfeithed.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtTotCurrentYear
        '
        Me.txtTotCurrentYear.DataType = "integer"
        Me.txtTotCurrentYear.DecimalPoint = CType(0, Short)
        Me.txtTotCurrentYear.Enabled = False
        Me.txtTotCurrentYear.Location = New System.Drawing.Point(458, 164)
        Me.txtTotCurrentYear.Name = "txtTotCurrentYear"
        Me.txtTotCurrentYear.Size = New System.Drawing.Size(100, 21)
        Me.txtTotCurrentYear.TabIndex = 27
        Me.txtTotCurrentYear.Text = "0"
        Me.txtTotCurrentYear.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtBFUtilised
        '
        Me.txtBFUtilised.DataType = "integer"
        Me.txtBFUtilised.DecimalPoint = CType(0, Short)
        Me.txtBFUtilised.Enabled = False
        Me.txtBFUtilised.Location = New System.Drawing.Point(221, 244)
        Me.txtBFUtilised.Name = "txtBFUtilised"
        Me.txtBFUtilised.Size = New System.Drawing.Size(100, 21)
        Me.txtBFUtilised.TabIndex = 26
        Me.txtBFUtilised.Text = "0"
        Me.txtBFUtilised.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtBFOthers
        '
        Me.txtBFOthers.DataType = "integer"
        Me.txtBFOthers.DecimalPoint = CType(0, Short)
        Me.txtBFOthers.Enabled = False
        Me.txtBFOthers.Location = New System.Drawing.Point(221, 325)
        Me.txtBFOthers.Name = "txtBFOthers"
        Me.txtBFOthers.Size = New System.Drawing.Size(100, 21)
        Me.txtBFOthers.TabIndex = 25
        Me.txtBFOthers.Text = "0"
        Me.txtBFOthers.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtBFOthers.Visible = False
        '
        'txtBFForfeithed
        '
        Me.txtBFForfeithed.DataType = "integer"
        Me.txtBFForfeithed.DecimalPoint = CType(0, Short)
        Me.txtBFForfeithed.Enabled = False
        Me.txtBFForfeithed.Location = New System.Drawing.Point(221, 189)
        Me.txtBFForfeithed.Name = "txtBFForfeithed"
        Me.txtBFForfeithed.Size = New System.Drawing.Size(100, 21)
        Me.txtBFForfeithed.TabIndex = 24
        Me.txtBFForfeithed.Text = "0"
        Me.txtBFForfeithed.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtBFCurrentYear
        '
        Me.txtBFCurrentYear.DataType = "integer"
        Me.txtBFCurrentYear.DecimalPoint = CType(0, Short)
        Me.txtBFCurrentYear.Enabled = False
        Me.txtBFCurrentYear.Location = New System.Drawing.Point(221, 164)
        Me.txtBFCurrentYear.Name = "txtBFCurrentYear"
        Me.txtBFCurrentYear.Size = New System.Drawing.Size(100, 21)
        Me.txtBFCurrentYear.TabIndex = 23
        Me.txtBFCurrentYear.Text = "0"
        Me.txtBFCurrentYear.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(11, 252)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(192, 15)
        Me.Label11.TabIndex = 22
        Me.Label11.Text = "(Offset against Aggregate Income)"
        '
        'txtStatutoryIncome
        '
        Me.txtStatutoryIncome.DataType = "integer"
        Me.txtStatutoryIncome.DecimalPoint = CType(0, Short)
        Me.txtStatutoryIncome.Enabled = False
        Me.txtStatutoryIncome.Location = New System.Drawing.Point(458, 18)
        Me.txtStatutoryIncome.Name = "txtStatutoryIncome"
        Me.txtStatutoryIncome.Size = New System.Drawing.Size(100, 21)
        Me.txtStatutoryIncome.TabIndex = 0
        Me.txtStatutoryIncome.Text = "0"
        Me.txtStatutoryIncome.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblStatutoryIncome
        '
        Me.lblStatutoryIncome.AutoSize = True
        Me.lblStatutoryIncome.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lblStatutoryIncome.Location = New System.Drawing.Point(10, 18)
        Me.lblStatutoryIncome.Name = "lblStatutoryIncome"
        Me.lblStatutoryIncome.Size = New System.Drawing.Size(147, 15)
        Me.lblStatutoryIncome.TabIndex = 19
        Me.lblStatutoryIncome.Text = "Statutory Income Less ITA"
        '
        'txtBalBF
        '
        Me.txtBalBF.DataType = "integer"
        Me.txtBalBF.DecimalPoint = CType(0, Short)
        Me.txtBalBF.Enabled = False
        Me.txtBalBF.Location = New System.Drawing.Point(458, 73)
        Me.txtBalBF.Name = "txtBalBF"
        Me.txtBalBF.Size = New System.Drawing.Size(100, 21)
        Me.txtBalBF.TabIndex = 2
        Me.txtBalBF.Text = "0"
        Me.txtBalBF.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblBalBF
        '
        Me.lblBalBF.AutoSize = True
        Me.lblBalBF.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lblBalBF.Location = New System.Drawing.Point(10, 79)
        Me.lblBalBF.Name = "lblBalBF"
        Me.lblBalBF.Size = New System.Drawing.Size(73, 15)
        Me.lblBalBF.TabIndex = 17
        Me.lblBalBF.Text = "Balance B/F"
        '
        'txtRemarks
        '
        Me.txtRemarks.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtRemarks.DataType = Nothing
        Me.txtRemarks.DecimalPoint = CType(0, Short)
        Me.txtRemarks.Location = New System.Drawing.Point(221, 297)
        Me.txtRemarks.Multiline = True
        Me.txtRemarks.Name = "txtRemarks"
        Me.txtRemarks.Size = New System.Drawing.Size(337, 22)
        Me.txtRemarks.TabIndex = 8
        Me.txtRemarks.Tag = "Description"
        '
        'lblRemarks
        '
        Me.lblRemarks.AutoSize = True
        Me.lblRemarks.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lblRemarks.Location = New System.Drawing.Point(11, 298)
        Me.lblRemarks.Name = "lblRemarks"
        Me.lblRemarks.Size = New System.Drawing.Size(57, 15)
        Me.lblRemarks.TabIndex = 15
        Me.lblRemarks.Text = "Remarks"
        '
        'txtUtilised
        '
        Me.txtUtilised.DataType = "integer"
        Me.txtUtilised.DecimalPoint = CType(0, Short)
        Me.txtUtilised.Location = New System.Drawing.Point(340, 244)
        Me.txtUtilised.Name = "txtUtilised"
        Me.txtUtilised.Size = New System.Drawing.Size(100, 21)
        Me.txtUtilised.TabIndex = 7
        Me.txtUtilised.Text = "0"
        Me.txtUtilised.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtOthers
        '
        Me.txtOthers.DataType = "integer"
        Me.txtOthers.DecimalPoint = CType(0, Short)
        Me.txtOthers.Location = New System.Drawing.Point(340, 325)
        Me.txtOthers.Name = "txtOthers"
        Me.txtOthers.Size = New System.Drawing.Size(100, 21)
        Me.txtOthers.TabIndex = 5
        Me.txtOthers.Text = "0"
        Me.txtOthers.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtOthers.Visible = False
        '
        'txtForfeithed
        '
        Me.txtForfeithed.DataType = "integer"
        Me.txtForfeithed.DecimalPoint = CType(0, Short)
        Me.txtForfeithed.Location = New System.Drawing.Point(340, 189)
        Me.txtForfeithed.Name = "txtForfeithed"
        Me.txtForfeithed.Size = New System.Drawing.Size(100, 21)
        Me.txtForfeithed.TabIndex = 6
        Me.txtForfeithed.Text = "0"
        Me.txtForfeithed.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtCurrentYear
        '
        Me.txtCurrentYear.DataType = "integer"
        Me.txtCurrentYear.DecimalPoint = CType(0, Short)
        Me.txtCurrentYear.Location = New System.Drawing.Point(340, 164)
        Me.txtCurrentYear.Name = "txtCurrentYear"
        Me.txtCurrentYear.Size = New System.Drawing.Size(100, 21)
        Me.txtCurrentYear.TabIndex = 4
        Me.txtCurrentYear.Text = "0"
        Me.txtCurrentYear.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtHistoricalAdj
        '
        Me.txtHistoricalAdj.DataType = "integer"
        Me.txtHistoricalAdj.DecimalPoint = CType(0, Short)
        Me.txtHistoricalAdj.Location = New System.Drawing.Point(458, 49)
        Me.txtHistoricalAdj.Name = "txtHistoricalAdj"
        Me.txtHistoricalAdj.Size = New System.Drawing.Size(100, 21)
        Me.txtHistoricalAdj.TabIndex = 1
        Me.txtHistoricalAdj.Text = "0"
        Me.txtHistoricalAdj.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblUtilised
        '
        Me.lblUtilised.AutoSize = True
        Me.lblUtilised.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lblUtilised.Location = New System.Drawing.Point(11, 237)
        Me.lblUtilised.Name = "lblUtilised"
        Me.lblUtilised.Size = New System.Drawing.Size(102, 15)
        Me.lblUtilised.TabIndex = 6
        Me.lblUtilised.Text = "Less : RA Utilised"
        '
        'lblOthers
        '
        Me.lblOthers.AutoSize = True
        Me.lblOthers.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lblOthers.Location = New System.Drawing.Point(11, 330)
        Me.lblOthers.Name = "lblOthers"
        Me.lblOthers.Size = New System.Drawing.Size(101, 15)
        Me.lblOthers.TabIndex = 5
        Me.lblOthers.Text = "Other Adjustment"
        Me.lblOthers.Visible = False
        '
        'lblForfeithed
        '
        Me.lblForfeithed.AutoSize = True
        Me.lblForfeithed.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lblForfeithed.Location = New System.Drawing.Point(11, 194)
        Me.lblForfeithed.Name = "lblForfeithed"
        Me.lblForfeithed.Size = New System.Drawing.Size(135, 15)
        Me.lblForfeithed.TabIndex = 2
        Me.lblForfeithed.Text = "Less : Amount Forfeited"
        '
        'lblCurrentYear
        '
        Me.lblCurrentYear.AutoSize = True
        Me.lblCurrentYear.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lblCurrentYear.Location = New System.Drawing.Point(10, 170)
        Me.lblCurrentYear.Name = "lblCurrentYear"
        Me.lblCurrentYear.Size = New System.Drawing.Size(94, 15)
        Me.lblCurrentYear.TabIndex = 1
        Me.lblCurrentYear.Text = "Current Year RA"
        '
        'lblHistoricalAdj
        '
        Me.lblHistoricalAdj.AutoSize = True
        Me.lblHistoricalAdj.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lblHistoricalAdj.Location = New System.Drawing.Point(10, 55)
        Me.lblHistoricalAdj.Name = "lblHistoricalAdj"
        Me.lblHistoricalAdj.Size = New System.Drawing.Size(125, 15)
        Me.lblHistoricalAdj.TabIndex = 0
        Me.lblHistoricalAdj.Text = "Historical  Adjustment"
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.Panel1.Controls.Add(Me.cmbPeriod)
        Me.Panel1.Controls.Add(Me.cmbYear)
        Me.Panel1.Controls.Add(Me.lblPeriod)
        Me.Panel1.Controls.Add(Me.lblYear)
        Me.Panel1.Location = New System.Drawing.Point(20, 8)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(577, 49)
        Me.Panel1.TabIndex = 11
        '
        'cmbPeriod
        '
        Me.cmbPeriod.BackColor = System.Drawing.Color.AliceBlue
        Me.cmbPeriod.FormattingEnabled = True
        Me.cmbPeriod.Location = New System.Drawing.Point(307, 8)
        Me.cmbPeriod.Name = "cmbPeriod"
        Me.cmbPeriod.Size = New System.Drawing.Size(121, 23)
        Me.cmbPeriod.TabIndex = 3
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
        Me.cmbYear.TabIndex = 1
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
        Me.lblYear.Location = New System.Drawing.Point(11, 11)
        Me.lblYear.Name = "lblYear"
        Me.lblYear.Size = New System.Drawing.Size(85, 15)
        Me.lblYear.TabIndex = 0
        Me.lblYear.Text = "Financial Year"
        '
        'Trx_ReinvestmentAllowance_Deductible
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(621, 490)
        Me.Controls.Add(Me.TabReinvestmentAllowance)
        Me.Controls.Add(Me.tsReinvestmentAllowance)
        Me.Name = "Trx_ReinvestmentAllowance_Deductible"
        Me.Text = "Deductible  Reinvestment Allowance "
        Me.tsReinvestmentAllowance.ResumeLayout(False)
        Me.tsReinvestmentAllowance.PerformLayout()
        Me.TabReinvestmentAllowance.ResumeLayout(False)
        Me.TabpSummary.ResumeLayout(False)
        CType(Me.dgReinvestmentAllowance, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabNewReinvestmentAllowance.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents tsReinvestmentAllowance As System.Windows.Forms.ToolStrip
    Friend WithEvents NewToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents SaveToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents DeleteToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents toolStripSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents toolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CloseToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents HelpToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents TabReinvestmentAllowance As FMergeControl.FMerge_TabControl
    Friend WithEvents TabpSummary As System.Windows.Forms.TabPage
    Friend WithEvents dgReinvestmentAllowance As FMergeControl.FMerge_DataGridView
    Friend WithEvents TabNewReinvestmentAllowance As System.Windows.Forms.TabPage
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents txtGrpAmt1 As FMergeControl.FMerge_NumberBox
    Friend WithEvents lblBalCF As System.Windows.Forms.Label
    Friend WithEvents txtGrpAmt3 As FMergeControl.FMerge_NumberBox
    Friend WithEvents txtGrpAmt2 As FMergeControl.FMerge_NumberBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtTotUtilised As FMergeControl.FMerge_NumberBox
    Friend WithEvents txtTotOthers As FMergeControl.FMerge_NumberBox
    Friend WithEvents txtTotForfeithed As FMergeControl.FMerge_NumberBox
    Friend WithEvents txtTotCurrentYear As FMergeControl.FMerge_NumberBox
    Friend WithEvents txtBFUtilised As FMergeControl.FMerge_NumberBox
    Friend WithEvents txtBFOthers As FMergeControl.FMerge_NumberBox
    Friend WithEvents txtBFForfeithed As FMergeControl.FMerge_NumberBox
    Friend WithEvents txtBFCurrentYear As FMergeControl.FMerge_NumberBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtStatutoryIncome As FMergeControl.FMerge_NumberBox
    Friend WithEvents lblStatutoryIncome As System.Windows.Forms.Label
    Friend WithEvents txtBalBF As FMergeControl.FMerge_NumberBox
    Friend WithEvents lblBalBF As System.Windows.Forms.Label
    Friend WithEvents txtRemarks As FMergeControl.Fmerge_TextBox
    Friend WithEvents lblRemarks As System.Windows.Forms.Label
    Friend WithEvents txtUtilised As FMergeControl.FMerge_NumberBox
    Friend WithEvents txtOthers As FMergeControl.FMerge_NumberBox
    Friend WithEvents txtForfeithed As FMergeControl.FMerge_NumberBox
    Friend WithEvents txtCurrentYear As FMergeControl.FMerge_NumberBox
    Friend WithEvents txtHistoricalAdj As FMergeControl.FMerge_NumberBox
    Friend WithEvents lblUtilised As System.Windows.Forms.Label
    Friend WithEvents lblOthers As System.Windows.Forms.Label
    Friend WithEvents lblForfeithed As System.Windows.Forms.Label
    Friend WithEvents lblCurrentYear As System.Windows.Forms.Label
    Friend WithEvents lblHistoricalAdj As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents cmbPeriod As FMergeControl.FMerge_ComboBox
    Friend WithEvents cmbYear As FMergeControl.FMerge_ComboBox
    Friend WithEvents lblPeriod As System.Windows.Forms.Label
    Friend WithEvents lblYear As System.Windows.Forms.Label
End Class
