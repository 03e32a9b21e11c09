<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Trx_CapitalAllowanceSum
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Trx_CapitalAllowanceSum))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.tsCapitalAllowance = New System.Windows.Forms.ToolStrip
        Me.NewToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.SaveToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.DeleteToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.toolStripSeparator = New System.Windows.Forms.ToolStripSeparator
        Me.toolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.CloseToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.HelpToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.tabCapitalAllowanceSum = New FMergeControl.FMerge_TabControl(Me.components)
        Me.tabpSummary = New System.Windows.Forms.TabPage
        Me.dgCapitalAllowanceSum = New FMergeControl.FMerge_DataGridView(Me.components)
        Me.tabpCASum = New System.Windows.Forms.TabPage
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtCAUtilised2 = New FMergeControl.FMerge_NumberBox
        Me.txtIBAUtilised2 = New FMergeControl.FMerge_NumberBox
        Me.txtOtherAdjustment2 = New FMergeControl.FMerge_NumberBox
        Me.txtForfeithed2 = New FMergeControl.FMerge_NumberBox
        Me.txtCAUtilised1 = New FMergeControl.FMerge_NumberBox
        Me.txtIBAUtilised1 = New FMergeControl.FMerge_NumberBox
        Me.txtOtherAdjustment1 = New FMergeControl.FMerge_NumberBox
        Me.txtForfeithed1 = New FMergeControl.FMerge_NumberBox
        Me.lblBalCF = New System.Windows.Forms.Label
        Me.lblOffset = New System.Windows.Forms.Label
        Me.lblManualIA = New System.Windows.Forms.Label
        Me.lblManualAA = New System.Windows.Forms.Label
        Me.txtCABF = New FMergeControl.FMerge_NumberBox
        Me.txtCANetBalancing = New FMergeControl.FMerge_NumberBox
        Me.txtCAInitialAllowance = New FMergeControl.FMerge_NumberBox
        Me.txtCAAnnualAllowance = New FMergeControl.FMerge_NumberBox
        Me.txtManualTotal3 = New FMergeControl.FMerge_NumberBox
        Me.txtManualTotal2 = New FMergeControl.FMerge_NumberBox
        Me.lblManual = New System.Windows.Forms.Label
        Me.lblCASummary = New System.Windows.Forms.Label
        Me.lblLinkCA = New System.Windows.Forms.Label
        Me.lblNetAdjIncome = New System.Windows.Forms.Label
        Me.txtNetAdjIncome = New FMergeControl.FMerge_NumberBox
        Me.txtIBAUtilised = New FMergeControl.FMerge_NumberBox
        Me.lblIBAUtilised = New System.Windows.Forms.Label
        Me.txtCAUtilised = New FMergeControl.FMerge_NumberBox
        Me.lblCAUtilised = New System.Windows.Forms.Label
        Me.lblCAForfeithed = New System.Windows.Forms.Label
        Me.txtOtherAdjustment = New FMergeControl.FMerge_NumberBox
        Me.lblOtherAdj = New System.Windows.Forms.Label
        Me.txtForfeithed = New FMergeControl.FMerge_NumberBox
        Me.cmbYear = New FMergeControl.FMerge_ComboBox
        Me.cmbPeriod = New FMergeControl.FMerge_ComboBox
        Me.txtHistoricalAdjustment = New FMergeControl.FMerge_NumberBox
        Me.lblCABF = New System.Windows.Forms.Label
        Me.lblHistoricalAdj = New System.Windows.Forms.Label
        Me.lblNetBalAllowance = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.lblLinkIA = New System.Windows.Forms.Label
        Me.lblLinkAA = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtInitialAllowance = New FMergeControl.FMerge_NumberBox
        Me.txtAnnualAllowance = New FMergeControl.FMerge_NumberBox
        Me.tsCapitalAllowance.SuspendLayout()
        Me.tabCapitalAllowanceSum.SuspendLayout()
        Me.tabpSummary.SuspendLayout()
        CType(Me.dgCapitalAllowanceSum, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabpCASum.SuspendLayout()
        Me.SuspendLayout()
        '
        'tsCapitalAllowance
        '
        Me.tsCapitalAllowance.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NewToolStripButton, Me.SaveToolStripButton, Me.DeleteToolStripButton, Me.toolStripSeparator, Me.toolStripSeparator1, Me.CloseToolStripButton, Me.HelpToolStripButton})
        Me.tsCapitalAllowance.Location = New System.Drawing.Point(0, 0)
        Me.tsCapitalAllowance.Name = "tsCapitalAllowance"
        Me.tsCapitalAllowance.Size = New System.Drawing.Size(567, 36)
        Me.tsCapitalAllowance.TabIndex = 46
        Me.tsCapitalAllowance.Text = "ToolStrip1"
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
        'tabCapitalAllowanceSum
        '
        Me.tabCapitalAllowanceSum.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tabCapitalAllowanceSum.Controls.Add(Me.tabpSummary)
        Me.tabCapitalAllowanceSum.Controls.Add(Me.tabpCASum)
        Me.tabCapitalAllowanceSum.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.tabCapitalAllowanceSum.Location = New System.Drawing.Point(0, 39)
        Me.tabCapitalAllowanceSum.Name = "tabCapitalAllowanceSum"
        Me.tabCapitalAllowanceSum.SelectedIndex = 0
        Me.tabCapitalAllowanceSum.Size = New System.Drawing.Size(567, 544)
        Me.tabCapitalAllowanceSum.TabIndex = 45
        Me.tabCapitalAllowanceSum.TabStop = False
        Me.tabCapitalAllowanceSum.ToolBar = Me.tsCapitalAllowance
        '
        'tabpSummary
        '
        Me.tabpSummary.Controls.Add(Me.dgCapitalAllowanceSum)
        Me.tabpSummary.Location = New System.Drawing.Point(4, 24)
        Me.tabpSummary.Name = "tabpSummary"
        Me.tabpSummary.Padding = New System.Windows.Forms.Padding(3)
        Me.tabpSummary.Size = New System.Drawing.Size(559, 516)
        Me.tabpSummary.TabIndex = 0
        Me.tabpSummary.Text = "Summary"
        Me.tabpSummary.UseVisualStyleBackColor = True
        '
        'dgCapitalAllowanceSum
        '
        Me.dgCapitalAllowanceSum.AllowUserToAddRows = False
        Me.dgCapitalAllowanceSum.AllowUserToDeleteRows = False
        Me.dgCapitalAllowanceSum.AllowUserToResizeColumns = False
        Me.dgCapitalAllowanceSum.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.White
        Me.dgCapitalAllowanceSum.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgCapitalAllowanceSum.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.dgCapitalAllowanceSum.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgCapitalAllowanceSum.DefaultCellStyle = DataGridViewCellStyle2
        Me.dgCapitalAllowanceSum.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgCapitalAllowanceSum.Location = New System.Drawing.Point(3, 3)
        Me.dgCapitalAllowanceSum.Name = "dgCapitalAllowanceSum"
        Me.dgCapitalAllowanceSum.ReadOnly = True
        Me.dgCapitalAllowanceSum.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgCapitalAllowanceSum.Size = New System.Drawing.Size(553, 510)
        Me.dgCapitalAllowanceSum.TabIndex = 8
        '
        'tabpCASum
        '
        Me.tabpCASum.Controls.Add(Me.Label5)
        Me.tabpCASum.Controls.Add(Me.Label4)
        Me.tabpCASum.Controls.Add(Me.Label2)
        Me.tabpCASum.Controls.Add(Me.txtCAUtilised2)
        Me.tabpCASum.Controls.Add(Me.txtIBAUtilised2)
        Me.tabpCASum.Controls.Add(Me.txtOtherAdjustment2)
        Me.tabpCASum.Controls.Add(Me.txtForfeithed2)
        Me.tabpCASum.Controls.Add(Me.txtCAUtilised1)
        Me.tabpCASum.Controls.Add(Me.txtIBAUtilised1)
        Me.tabpCASum.Controls.Add(Me.txtOtherAdjustment1)
        Me.tabpCASum.Controls.Add(Me.txtForfeithed1)
        Me.tabpCASum.Controls.Add(Me.lblBalCF)
        Me.tabpCASum.Controls.Add(Me.lblOffset)
        Me.tabpCASum.Controls.Add(Me.lblManualIA)
        Me.tabpCASum.Controls.Add(Me.lblManualAA)
        Me.tabpCASum.Controls.Add(Me.txtCABF)
        Me.tabpCASum.Controls.Add(Me.txtCANetBalancing)
        Me.tabpCASum.Controls.Add(Me.txtCAInitialAllowance)
        Me.tabpCASum.Controls.Add(Me.txtCAAnnualAllowance)
        Me.tabpCASum.Controls.Add(Me.txtManualTotal3)
        Me.tabpCASum.Controls.Add(Me.txtManualTotal2)
        Me.tabpCASum.Controls.Add(Me.lblManual)
        Me.tabpCASum.Controls.Add(Me.lblCASummary)
        Me.tabpCASum.Controls.Add(Me.lblLinkCA)
        Me.tabpCASum.Controls.Add(Me.lblNetAdjIncome)
        Me.tabpCASum.Controls.Add(Me.txtNetAdjIncome)
        Me.tabpCASum.Controls.Add(Me.txtIBAUtilised)
        Me.tabpCASum.Controls.Add(Me.lblIBAUtilised)
        Me.tabpCASum.Controls.Add(Me.txtCAUtilised)
        Me.tabpCASum.Controls.Add(Me.lblCAUtilised)
        Me.tabpCASum.Controls.Add(Me.lblCAForfeithed)
        Me.tabpCASum.Controls.Add(Me.txtOtherAdjustment)
        Me.tabpCASum.Controls.Add(Me.lblOtherAdj)
        Me.tabpCASum.Controls.Add(Me.txtForfeithed)
        Me.tabpCASum.Controls.Add(Me.cmbYear)
        Me.tabpCASum.Controls.Add(Me.cmbPeriod)
        Me.tabpCASum.Controls.Add(Me.txtHistoricalAdjustment)
        Me.tabpCASum.Controls.Add(Me.lblCABF)
        Me.tabpCASum.Controls.Add(Me.lblHistoricalAdj)
        Me.tabpCASum.Controls.Add(Me.lblNetBalAllowance)
        Me.tabpCASum.Controls.Add(Me.Label3)
        Me.tabpCASum.Controls.Add(Me.lblLinkIA)
        Me.tabpCASum.Controls.Add(Me.lblLinkAA)
        Me.tabpCASum.Controls.Add(Me.Label1)
        Me.tabpCASum.Controls.Add(Me.txtInitialAllowance)
        Me.tabpCASum.Controls.Add(Me.txtAnnualAllowance)
        Me.tabpCASum.Location = New System.Drawing.Point(4, 24)
        Me.tabpCASum.Name = "tabpCASum"
        Me.tabpCASum.Padding = New System.Windows.Forms.Padding(3)
        Me.tabpCASum.Size = New System.Drawing.Size(559, 516)
        Me.tabpCASum.TabIndex = 1
        Me.tabpCASum.Text = "Utilisation of Capital Allowance  Data Entry"
        Me.tabpCASum.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.RoyalBlue
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.Info
        Me.Label5.Location = New System.Drawing.Point(435, 349)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(99, 23)
        Me.Label5.TabIndex = 64
        Me.Label5.Text = "Total"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.RoyalBlue
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.Info
        Me.Label4.Location = New System.Drawing.Point(330, 349)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(99, 23)
        Me.Label4.TabIndex = 63
        Me.Label4.Text = "Current"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.RoyalBlue
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.Info
        Me.Label2.Location = New System.Drawing.Point(224, 349)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(99, 23)
        Me.Label2.TabIndex = 62
        Me.Label2.Text = "B/F"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtCAUtilised2
        '
        Me.txtCAUtilised2.BackColor = System.Drawing.Color.White
        Me.txtCAUtilised2.DataType = "integer"
        Me.txtCAUtilised2.DecimalPoint = CType(0, Short)
        Me.txtCAUtilised2.Enabled = False
        Me.txtCAUtilised2.Location = New System.Drawing.Point(434, 430)
        Me.txtCAUtilised2.Name = "txtCAUtilised2"
        Me.txtCAUtilised2.Size = New System.Drawing.Size(100, 21)
        Me.txtCAUtilised2.TabIndex = 23
        Me.txtCAUtilised2.Tag = "CapitalAllowanceUtilised"
        Me.txtCAUtilised2.Text = "0"
        Me.txtCAUtilised2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtIBAUtilised2
        '
        Me.txtIBAUtilised2.BackColor = System.Drawing.Color.White
        Me.txtIBAUtilised2.DataType = "integer"
        Me.txtIBAUtilised2.DecimalPoint = CType(0, Short)
        Me.txtIBAUtilised2.Enabled = False
        Me.txtIBAUtilised2.Location = New System.Drawing.Point(434, 457)
        Me.txtIBAUtilised2.Name = "txtIBAUtilised2"
        Me.txtIBAUtilised2.Size = New System.Drawing.Size(100, 21)
        Me.txtIBAUtilised2.TabIndex = 19
        Me.txtIBAUtilised2.Tag = "CapitalAllowanceUtilised"
        Me.txtIBAUtilised2.Text = "0"
        Me.txtIBAUtilised2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtOtherAdjustment2
        '
        Me.txtOtherAdjustment2.BackColor = System.Drawing.Color.White
        Me.txtOtherAdjustment2.DataType = "integer"
        Me.txtOtherAdjustment2.DecimalPoint = CType(0, Short)
        Me.txtOtherAdjustment2.Enabled = False
        Me.txtOtherAdjustment2.Location = New System.Drawing.Point(434, 350)
        Me.txtOtherAdjustment2.Name = "txtOtherAdjustment2"
        Me.txtOtherAdjustment2.Size = New System.Drawing.Size(100, 21)
        Me.txtOtherAdjustment2.TabIndex = 16
        Me.txtOtherAdjustment2.Tag = "CapitalAllowanceUtilised"
        Me.txtOtherAdjustment2.Text = "0"
        Me.txtOtherAdjustment2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtOtherAdjustment2.Visible = False
        '
        'txtForfeithed2
        '
        Me.txtForfeithed2.BackColor = System.Drawing.Color.White
        Me.txtForfeithed2.DataType = "integer"
        Me.txtForfeithed2.DecimalPoint = CType(0, Short)
        Me.txtForfeithed2.Enabled = False
        Me.txtForfeithed2.Location = New System.Drawing.Point(434, 381)
        Me.txtForfeithed2.Name = "txtForfeithed2"
        Me.txtForfeithed2.Size = New System.Drawing.Size(100, 21)
        Me.txtForfeithed2.TabIndex = 13
        Me.txtForfeithed2.Tag = "CapitalAllowanceUtilised"
        Me.txtForfeithed2.Text = "0"
        Me.txtForfeithed2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtCAUtilised1
        '
        Me.txtCAUtilised1.BackColor = System.Drawing.Color.White
        Me.txtCAUtilised1.DataType = "integer"
        Me.txtCAUtilised1.DecimalPoint = CType(0, Short)
        Me.txtCAUtilised1.Location = New System.Drawing.Point(328, 430)
        Me.txtCAUtilised1.Name = "txtCAUtilised1"
        Me.txtCAUtilised1.Size = New System.Drawing.Size(100, 21)
        Me.txtCAUtilised1.TabIndex = 11
        Me.txtCAUtilised1.Tag = "CapitalAllowanceUtilised"
        Me.txtCAUtilised1.Text = "0"
        Me.txtCAUtilised1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtIBAUtilised1
        '
        Me.txtIBAUtilised1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtIBAUtilised1.DataType = "integer"
        Me.txtIBAUtilised1.DecimalPoint = CType(0, Short)
        Me.txtIBAUtilised1.Location = New System.Drawing.Point(330, 457)
        Me.txtIBAUtilised1.Name = "txtIBAUtilised1"
        Me.txtIBAUtilised1.Size = New System.Drawing.Size(100, 21)
        Me.txtIBAUtilised1.TabIndex = 12
        Me.txtIBAUtilised1.Tag = "IBAUtilised"
        Me.txtIBAUtilised1.Text = "0"
        Me.txtIBAUtilised1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtOtherAdjustment1
        '
        Me.txtOtherAdjustment1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtOtherAdjustment1.DataType = "integer"
        Me.txtOtherAdjustment1.DecimalPoint = CType(0, Short)
        Me.txtOtherAdjustment1.Location = New System.Drawing.Point(329, 350)
        Me.txtOtherAdjustment1.Name = "txtOtherAdjustment1"
        Me.txtOtherAdjustment1.Size = New System.Drawing.Size(100, 21)
        Me.txtOtherAdjustment1.TabIndex = 15
        Me.txtOtherAdjustment1.Tag = "OtherAdjustment"
        Me.txtOtherAdjustment1.Text = "0"
        Me.txtOtherAdjustment1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtOtherAdjustment1.Visible = False
        '
        'txtForfeithed1
        '
        Me.txtForfeithed1.BackColor = System.Drawing.Color.White
        Me.txtForfeithed1.DataType = "integer"
        Me.txtForfeithed1.DecimalPoint = CType(0, Short)
        Me.txtForfeithed1.Location = New System.Drawing.Point(329, 381)
        Me.txtForfeithed1.Name = "txtForfeithed1"
        Me.txtForfeithed1.Size = New System.Drawing.Size(100, 21)
        Me.txtForfeithed1.TabIndex = 10
        Me.txtForfeithed1.Tag = "CapitalAllowanceForfeithed"
        Me.txtForfeithed1.Text = "0"
        Me.txtForfeithed1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblBalCF
        '
        Me.lblBalCF.AutoSize = True
        Me.lblBalCF.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lblBalCF.Location = New System.Drawing.Point(12, 488)
        Me.lblBalCF.Name = "lblBalCF"
        Me.lblBalCF.Size = New System.Drawing.Size(73, 15)
        Me.lblBalCF.TabIndex = 61
        Me.lblBalCF.Text = "Balance C/F"
        '
        'lblOffset
        '
        Me.lblOffset.AutoSize = True
        Me.lblOffset.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lblOffset.Location = New System.Drawing.Point(12, 412)
        Me.lblOffset.Name = "lblOffset"
        Me.lblOffset.Size = New System.Drawing.Size(59, 15)
        Me.lblOffset.TabIndex = 60
        Me.lblOffset.Text = "Sub Total"
        '
        'lblManualIA
        '
        Me.lblManualIA.AutoSize = True
        Me.lblManualIA.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lblManualIA.Location = New System.Drawing.Point(12, 298)
        Me.lblManualIA.Name = "lblManualIA"
        Me.lblManualIA.Size = New System.Drawing.Size(95, 15)
        Me.lblManualIA.TabIndex = 58
        Me.lblManualIA.Text = "Initial Allowance"
        '
        'lblManualAA
        '
        Me.lblManualAA.AutoSize = True
        Me.lblManualAA.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lblManualAA.Location = New System.Drawing.Point(11, 321)
        Me.lblManualAA.Name = "lblManualAA"
        Me.lblManualAA.Size = New System.Drawing.Size(104, 15)
        Me.lblManualAA.TabIndex = 59
        Me.lblManualAA.Text = "Annual Allowance"
        '
        'txtCABF
        '
        Me.txtCABF.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtCABF.DataType = "integer"
        Me.txtCABF.DecimalPoint = CType(0, Short)
        Me.txtCABF.Enabled = False
        Me.txtCABF.Location = New System.Drawing.Point(435, 123)
        Me.txtCABF.Name = "txtCABF"
        Me.txtCABF.Size = New System.Drawing.Size(100, 21)
        Me.txtCABF.TabIndex = 4
        Me.txtCABF.Text = "0"
        Me.txtCABF.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtCANetBalancing
        '
        Me.txtCANetBalancing.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtCANetBalancing.DataType = "integer"
        Me.txtCANetBalancing.DecimalPoint = CType(0, Short)
        Me.txtCANetBalancing.Enabled = False
        Me.txtCANetBalancing.Location = New System.Drawing.Point(435, 145)
        Me.txtCANetBalancing.Name = "txtCANetBalancing"
        Me.txtCANetBalancing.Size = New System.Drawing.Size(100, 21)
        Me.txtCANetBalancing.TabIndex = 5
        Me.txtCANetBalancing.Tag = "NetBalancingAllowance"
        Me.txtCANetBalancing.Text = "0"
        Me.txtCANetBalancing.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtCAInitialAllowance
        '
        Me.txtCAInitialAllowance.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtCAInitialAllowance.DataType = "integer"
        Me.txtCAInitialAllowance.DecimalPoint = CType(0, Short)
        Me.txtCAInitialAllowance.Enabled = False
        Me.txtCAInitialAllowance.Location = New System.Drawing.Point(435, 201)
        Me.txtCAInitialAllowance.Name = "txtCAInitialAllowance"
        Me.txtCAInitialAllowance.Size = New System.Drawing.Size(100, 21)
        Me.txtCAInitialAllowance.TabIndex = 6
        Me.txtCAInitialAllowance.Tag = "InitialAllowance"
        Me.txtCAInitialAllowance.Text = "0"
        Me.txtCAInitialAllowance.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtCAAnnualAllowance
        '
        Me.txtCAAnnualAllowance.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtCAAnnualAllowance.DataType = "integer"
        Me.txtCAAnnualAllowance.DecimalPoint = CType(0, Short)
        Me.txtCAAnnualAllowance.Enabled = False
        Me.txtCAAnnualAllowance.Location = New System.Drawing.Point(435, 224)
        Me.txtCAAnnualAllowance.Name = "txtCAAnnualAllowance"
        Me.txtCAAnnualAllowance.Size = New System.Drawing.Size(100, 21)
        Me.txtCAAnnualAllowance.TabIndex = 7
        Me.txtCAAnnualAllowance.Tag = "AnnualAllowance"
        Me.txtCAAnnualAllowance.Text = "0"
        Me.txtCAAnnualAllowance.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtManualTotal3
        '
        Me.txtManualTotal3.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtManualTotal3.DataType = "integer"
        Me.txtManualTotal3.DecimalPoint = CType(0, Short)
        Me.txtManualTotal3.Enabled = False
        Me.txtManualTotal3.Location = New System.Drawing.Point(434, 482)
        Me.txtManualTotal3.Name = "txtManualTotal3"
        Me.txtManualTotal3.Size = New System.Drawing.Size(100, 21)
        Me.txtManualTotal3.TabIndex = 24
        Me.txtManualTotal3.Tag = ""
        Me.txtManualTotal3.Text = "0"
        Me.txtManualTotal3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtManualTotal2
        '
        Me.txtManualTotal2.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtManualTotal2.DataType = "integer"
        Me.txtManualTotal2.DecimalPoint = CType(0, Short)
        Me.txtManualTotal2.Enabled = False
        Me.txtManualTotal2.Location = New System.Drawing.Point(434, 406)
        Me.txtManualTotal2.Name = "txtManualTotal2"
        Me.txtManualTotal2.Size = New System.Drawing.Size(100, 21)
        Me.txtManualTotal2.TabIndex = 20
        Me.txtManualTotal2.Tag = ""
        Me.txtManualTotal2.Text = "0"
        Me.txtManualTotal2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblManual
        '
        Me.lblManual.BackColor = System.Drawing.Color.RoyalBlue
        Me.lblManual.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblManual.ForeColor = System.Drawing.SystemColors.Info
        Me.lblManual.Location = New System.Drawing.Point(436, 258)
        Me.lblManual.Name = "lblManual"
        Me.lblManual.Size = New System.Drawing.Size(99, 23)
        Me.lblManual.TabIndex = 57
        Me.lblManual.Text = "CA (Summary)"
        Me.lblManual.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblCASummary
        '
        Me.lblCASummary.BackColor = System.Drawing.Color.RoyalBlue
        Me.lblCASummary.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCASummary.ForeColor = System.Drawing.SystemColors.Info
        Me.lblCASummary.Location = New System.Drawing.Point(436, 74)
        Me.lblCASummary.Name = "lblCASummary"
        Me.lblCASummary.Size = New System.Drawing.Size(99, 23)
        Me.lblCASummary.TabIndex = 56
        Me.lblCASummary.Text = "CA Summary"
        Me.lblCASummary.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblLinkCA
        '
        Me.lblLinkCA.BackColor = System.Drawing.Color.RoyalBlue
        Me.lblLinkCA.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLinkCA.ForeColor = System.Drawing.SystemColors.Info
        Me.lblLinkCA.Location = New System.Drawing.Point(435, 169)
        Me.lblLinkCA.Name = "lblLinkCA"
        Me.lblLinkCA.Size = New System.Drawing.Size(100, 23)
        Me.lblLinkCA.TabIndex = 55
        Me.lblLinkCA.Text = "CA (Detail)"
        Me.lblLinkCA.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblNetAdjIncome
        '
        Me.lblNetAdjIncome.AutoSize = True
        Me.lblNetAdjIncome.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lblNetAdjIncome.Location = New System.Drawing.Point(11, 52)
        Me.lblNetAdjIncome.Name = "lblNetAdjIncome"
        Me.lblNetAdjIncome.Size = New System.Drawing.Size(169, 15)
        Me.lblNetAdjIncome.TabIndex = 53
        Me.lblNetAdjIncome.Text = "Net Adjusted Income Less IAA"
        '
        'txtNetAdjIncome
        '
        Me.txtNetAdjIncome.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtNetAdjIncome.DataType = "integer"
        Me.txtNetAdjIncome.DecimalPoint = CType(0, Short)
        Me.txtNetAdjIncome.Enabled = False
        Me.txtNetAdjIncome.Location = New System.Drawing.Point(434, 44)
        Me.txtNetAdjIncome.Name = "txtNetAdjIncome"
        Me.txtNetAdjIncome.Size = New System.Drawing.Size(100, 21)
        Me.txtNetAdjIncome.TabIndex = 2
        Me.txtNetAdjIncome.Text = "0"
        Me.txtNetAdjIncome.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtIBAUtilised
        '
        Me.txtIBAUtilised.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtIBAUtilised.DataType = "integer"
        Me.txtIBAUtilised.DecimalPoint = CType(0, Short)
        Me.txtIBAUtilised.Enabled = False
        Me.txtIBAUtilised.Location = New System.Drawing.Point(223, 457)
        Me.txtIBAUtilised.Name = "txtIBAUtilised"
        Me.txtIBAUtilised.Size = New System.Drawing.Size(100, 21)
        Me.txtIBAUtilised.TabIndex = 17
        Me.txtIBAUtilised.Tag = "IBAUtilised"
        Me.txtIBAUtilised.Text = "0"
        Me.txtIBAUtilised.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblIBAUtilised
        '
        Me.lblIBAUtilised.AutoSize = True
        Me.lblIBAUtilised.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lblIBAUtilised.Location = New System.Drawing.Point(12, 457)
        Me.lblIBAUtilised.Name = "lblIBAUtilised"
        Me.lblIBAUtilised.Size = New System.Drawing.Size(200, 30)
        Me.lblIBAUtilised.TabIndex = 51
        Me.lblIBAUtilised.Text = "Less : IBA Utilised Offset Aggregate " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Income"
        '
        'txtCAUtilised
        '
        Me.txtCAUtilised.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtCAUtilised.DataType = "integer"
        Me.txtCAUtilised.DecimalPoint = CType(0, Short)
        Me.txtCAUtilised.Enabled = False
        Me.txtCAUtilised.Location = New System.Drawing.Point(222, 431)
        Me.txtCAUtilised.Name = "txtCAUtilised"
        Me.txtCAUtilised.Size = New System.Drawing.Size(100, 21)
        Me.txtCAUtilised.TabIndex = 21
        Me.txtCAUtilised.Tag = "CapitalAllowanceUtilised"
        Me.txtCAUtilised.Text = "0"
        Me.txtCAUtilised.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblCAUtilised
        '
        Me.lblCAUtilised.AutoSize = True
        Me.lblCAUtilised.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lblCAUtilised.Location = New System.Drawing.Point(12, 436)
        Me.lblCAUtilised.Name = "lblCAUtilised"
        Me.lblCAUtilised.Size = New System.Drawing.Size(183, 15)
        Me.lblCAUtilised.TabIndex = 49
        Me.lblCAUtilised.Text = "Less : Capital Allowance Utilised"
        '
        'lblCAForfeithed
        '
        Me.lblCAForfeithed.AutoSize = True
        Me.lblCAForfeithed.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lblCAForfeithed.Location = New System.Drawing.Point(12, 386)
        Me.lblCAForfeithed.Name = "lblCAForfeithed"
        Me.lblCAForfeithed.Size = New System.Drawing.Size(197, 15)
        Me.lblCAForfeithed.TabIndex = 45
        Me.lblCAForfeithed.Text = "Less : Capital Allowance Forfeithed"
        '
        'txtOtherAdjustment
        '
        Me.txtOtherAdjustment.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtOtherAdjustment.DataType = "integer"
        Me.txtOtherAdjustment.DecimalPoint = CType(0, Short)
        Me.txtOtherAdjustment.Enabled = False
        Me.txtOtherAdjustment.Location = New System.Drawing.Point(223, 351)
        Me.txtOtherAdjustment.Name = "txtOtherAdjustment"
        Me.txtOtherAdjustment.Size = New System.Drawing.Size(100, 21)
        Me.txtOtherAdjustment.TabIndex = 14
        Me.txtOtherAdjustment.Tag = "OtherAdjustment"
        Me.txtOtherAdjustment.Text = "0"
        Me.txtOtherAdjustment.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtOtherAdjustment.Visible = False
        '
        'lblOtherAdj
        '
        Me.lblOtherAdj.AutoSize = True
        Me.lblOtherAdj.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lblOtherAdj.Location = New System.Drawing.Point(11, 356)
        Me.lblOtherAdj.Name = "lblOtherAdj"
        Me.lblOtherAdj.Size = New System.Drawing.Size(101, 15)
        Me.lblOtherAdj.TabIndex = 46
        Me.lblOtherAdj.Text = "Other Adjustment"
        Me.lblOtherAdj.Visible = False
        '
        'txtForfeithed
        '
        Me.txtForfeithed.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtForfeithed.DataType = "integer"
        Me.txtForfeithed.DecimalPoint = CType(0, Short)
        Me.txtForfeithed.Enabled = False
        Me.txtForfeithed.Location = New System.Drawing.Point(223, 382)
        Me.txtForfeithed.Name = "txtForfeithed"
        Me.txtForfeithed.Size = New System.Drawing.Size(100, 21)
        Me.txtForfeithed.TabIndex = 11
        Me.txtForfeithed.Tag = "CapitalAllowanceForfeithed"
        Me.txtForfeithed.Text = "0"
        Me.txtForfeithed.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'cmbYear
        '
        Me.cmbYear.BackColor = System.Drawing.Color.AliceBlue
        Me.cmbYear.Enabled = False
        Me.cmbYear.FormattingEnabled = True
        Me.cmbYear.Location = New System.Drawing.Point(102, 7)
        Me.cmbYear.Name = "cmbYear"
        Me.cmbYear.Size = New System.Drawing.Size(121, 23)
        Me.cmbYear.TabIndex = 0
        Me.cmbYear.Tag = "FiscalYear"
        '
        'cmbPeriod
        '
        Me.cmbPeriod.BackColor = System.Drawing.Color.AliceBlue
        Me.cmbPeriod.FormattingEnabled = True
        Me.cmbPeriod.Location = New System.Drawing.Point(307, 7)
        Me.cmbPeriod.Name = "cmbPeriod"
        Me.cmbPeriod.Size = New System.Drawing.Size(121, 23)
        Me.cmbPeriod.TabIndex = 1
        Me.cmbPeriod.Tag = "FiscalMonth"
        '
        'txtHistoricalAdjustment
        '
        Me.txtHistoricalAdjustment.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtHistoricalAdjustment.DataType = "integer"
        Me.txtHistoricalAdjustment.DecimalPoint = CType(0, Short)
        Me.txtHistoricalAdjustment.Location = New System.Drawing.Point(435, 100)
        Me.txtHistoricalAdjustment.Name = "txtHistoricalAdjustment"
        Me.txtHistoricalAdjustment.Size = New System.Drawing.Size(100, 21)
        Me.txtHistoricalAdjustment.TabIndex = 3
        Me.txtHistoricalAdjustment.Tag = "HistoricalAdjustment"
        Me.txtHistoricalAdjustment.Text = "0"
        Me.txtHistoricalAdjustment.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblCABF
        '
        Me.lblCABF.AutoSize = True
        Me.lblCABF.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lblCABF.Location = New System.Drawing.Point(12, 125)
        Me.lblCABF.Name = "lblCABF"
        Me.lblCABF.Size = New System.Drawing.Size(125, 15)
        Me.lblCABF.TabIndex = 39
        Me.lblCABF.Text = "Capital Allowance B/F"
        '
        'lblHistoricalAdj
        '
        Me.lblHistoricalAdj.AutoSize = True
        Me.lblHistoricalAdj.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lblHistoricalAdj.Location = New System.Drawing.Point(12, 103)
        Me.lblHistoricalAdj.Name = "lblHistoricalAdj"
        Me.lblHistoricalAdj.Size = New System.Drawing.Size(186, 15)
        Me.lblHistoricalAdj.TabIndex = 24
        Me.lblHistoricalAdj.Text = "Historical Balance b/f Adjustment"
        '
        'lblNetBalAllowance
        '
        Me.lblNetBalAllowance.AutoSize = True
        Me.lblNetBalAllowance.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lblNetBalAllowance.Location = New System.Drawing.Point(12, 153)
        Me.lblNetBalAllowance.Name = "lblNetBalAllowance"
        Me.lblNetBalAllowance.Size = New System.Drawing.Size(200, 15)
        Me.lblNetBalAllowance.TabIndex = 25
        Me.lblNetBalAllowance.Text = "Net Balancing Allowance/(Charges)"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(258, 10)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(43, 15)
        Me.Label3.TabIndex = 27
        Me.Label3.Text = "Period"
        '
        'lblLinkIA
        '
        Me.lblLinkIA.AutoSize = True
        Me.lblLinkIA.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lblLinkIA.Location = New System.Drawing.Point(12, 206)
        Me.lblLinkIA.Name = "lblLinkIA"
        Me.lblLinkIA.Size = New System.Drawing.Size(95, 15)
        Me.lblLinkIA.TabIndex = 26
        Me.lblLinkIA.Text = "Initial Allowance"
        '
        'lblLinkAA
        '
        Me.lblLinkAA.AutoSize = True
        Me.lblLinkAA.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lblLinkAA.Location = New System.Drawing.Point(12, 228)
        Me.lblLinkAA.Name = "lblLinkAA"
        Me.lblLinkAA.Size = New System.Drawing.Size(104, 15)
        Me.lblLinkAA.TabIndex = 28
        Me.lblLinkAA.Text = "Annual Allowance"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(11, 10)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(85, 15)
        Me.Label1.TabIndex = 23
        Me.Label1.Text = "Financial Year"
        '
        'txtInitialAllowance
        '
        Me.txtInitialAllowance.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtInitialAllowance.DataType = "integer"
        Me.txtInitialAllowance.DecimalPoint = CType(0, Short)
        Me.txtInitialAllowance.Enabled = False
        Me.txtInitialAllowance.Location = New System.Drawing.Point(435, 290)
        Me.txtInitialAllowance.Name = "txtInitialAllowance"
        Me.txtInitialAllowance.Size = New System.Drawing.Size(100, 21)
        Me.txtInitialAllowance.TabIndex = 8
        Me.txtInitialAllowance.Tag = "InitialAllowance"
        Me.txtInitialAllowance.Text = "0"
        Me.txtInitialAllowance.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtAnnualAllowance
        '
        Me.txtAnnualAllowance.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtAnnualAllowance.DataType = "integer"
        Me.txtAnnualAllowance.DecimalPoint = CType(0, Short)
        Me.txtAnnualAllowance.Enabled = False
        Me.txtAnnualAllowance.Location = New System.Drawing.Point(435, 313)
        Me.txtAnnualAllowance.Name = "txtAnnualAllowance"
        Me.txtAnnualAllowance.Size = New System.Drawing.Size(100, 21)
        Me.txtAnnualAllowance.TabIndex = 9
        Me.txtAnnualAllowance.Tag = "AnnualAllowance"
        Me.txtAnnualAllowance.Text = "0"
        Me.txtAnnualAllowance.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Trx_CapitalAllowanceSum
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(567, 584)
        Me.Controls.Add(Me.tsCapitalAllowance)
        Me.Controls.Add(Me.tabCapitalAllowanceSum)
        Me.Name = "Trx_CapitalAllowanceSum"
        Me.Text = "Capital Allowance Summary (Schedule I-1)"
        Me.tsCapitalAllowance.ResumeLayout(False)
        Me.tsCapitalAllowance.PerformLayout()
        Me.tabCapitalAllowanceSum.ResumeLayout(False)
        Me.tabpSummary.ResumeLayout(False)
        CType(Me.dgCapitalAllowanceSum, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabpCASum.ResumeLayout(False)
        Me.tabpCASum.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cmbPeriod As FMergeControl.FMerge_ComboBox
    Friend WithEvents cmbYear As FMergeControl.FMerge_ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblHistoricalAdj As System.Windows.Forms.Label
    Friend WithEvents lblNetBalAllowance As System.Windows.Forms.Label
    Friend WithEvents lblLinkIA As System.Windows.Forms.Label
    Friend WithEvents lblCABF As System.Windows.Forms.Label
    Friend WithEvents lblLinkAA As System.Windows.Forms.Label
    Friend WithEvents tabpSummary As System.Windows.Forms.TabPage
    Friend WithEvents dgCapitalAllowanceSum As FMergeControl.FMerge_DataGridView
    Friend WithEvents tabpCASum As System.Windows.Forms.TabPage
    Friend WithEvents lblIBAUtilised As System.Windows.Forms.Label
    Friend WithEvents lblCAUtilised As System.Windows.Forms.Label
    Friend WithEvents lblCAForfeithed As System.Windows.Forms.Label
    Friend WithEvents lblOtherAdj As System.Windows.Forms.Label
    Friend WithEvents tabCapitalAllowanceSum As FMergeControl.FMerge_TabControl
    Friend WithEvents lblNetAdjIncome As System.Windows.Forms.Label
    Friend WithEvents txtNetAdjIncome As FMergeControl.FMerge_NumberBox
    Friend WithEvents lblLinkCA As System.Windows.Forms.Label
    Friend WithEvents lblManual As System.Windows.Forms.Label
    Friend WithEvents lblCASummary As System.Windows.Forms.Label
    Friend WithEvents txtOtherAdjustment As FMergeControl.FMerge_NumberBox
    Friend WithEvents txtManualTotal2 As FMergeControl.FMerge_NumberBox
    Friend WithEvents txtCABF As FMergeControl.FMerge_NumberBox
    Friend WithEvents txtCANetBalancing As FMergeControl.FMerge_NumberBox
    Friend WithEvents txtCAInitialAllowance As FMergeControl.FMerge_NumberBox
    Friend WithEvents txtCAAnnualAllowance As FMergeControl.FMerge_NumberBox
    Friend WithEvents txtHistoricalAdjustment As FMergeControl.FMerge_NumberBox
    Friend WithEvents txtAnnualAllowance As FMergeControl.FMerge_NumberBox
    Friend WithEvents txtInitialAllowance As FMergeControl.FMerge_NumberBox
    Friend WithEvents txtIBAUtilised As FMergeControl.FMerge_NumberBox
    Friend WithEvents txtCAUtilised As FMergeControl.FMerge_NumberBox
    Friend WithEvents txtForfeithed As FMergeControl.FMerge_NumberBox
    Friend WithEvents tsCapitalAllowance As System.Windows.Forms.ToolStrip
    Friend WithEvents NewToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents SaveToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents DeleteToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents toolStripSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents toolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CloseToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents HelpToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents lblManualIA As System.Windows.Forms.Label
    Friend WithEvents lblManualAA As System.Windows.Forms.Label
    Friend WithEvents lblBalCF As System.Windows.Forms.Label
    Friend WithEvents lblOffset As System.Windows.Forms.Label
    Friend WithEvents txtCAUtilised2 As FMergeControl.FMerge_NumberBox
    Friend WithEvents txtIBAUtilised2 As FMergeControl.FMerge_NumberBox
    Friend WithEvents txtOtherAdjustment2 As FMergeControl.FMerge_NumberBox
    Friend WithEvents txtForfeithed2 As FMergeControl.FMerge_NumberBox
    Friend WithEvents txtCAUtilised1 As FMergeControl.FMerge_NumberBox
    Friend WithEvents txtIBAUtilised1 As FMergeControl.FMerge_NumberBox
    Friend WithEvents txtOtherAdjustment1 As FMergeControl.FMerge_NumberBox
    Friend WithEvents txtForfeithed1 As FMergeControl.FMerge_NumberBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtManualTotal3 As FMergeControl.FMerge_NumberBox
End Class
