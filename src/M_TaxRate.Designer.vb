<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class M_TaxRate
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(M_TaxRate))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.tabTaxRate = New System.Windows.Forms.TabControl
        Me.tabpTaxRate = New System.Windows.Forms.TabPage
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtAverageTaxRate = New FMergeControl.FMerge_NumberBox
        Me.lblAverageTaxRate = New System.Windows.Forms.Label
        Me.txtAboveTaxRate = New FMergeControl.FMerge_NumberBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.txtFromTaxRate = New FMergeControl.FMerge_NumberBox
        Me.txtToChargeIncome = New FMergeControl.FMerge_NumberBox
        Me.lblToChargeIncome = New System.Windows.Forms.Label
        Me.txtAboveChargeIncome = New FMergeControl.FMerge_NumberBox
        Me.txtFromChargeIncome = New FMergeControl.FMerge_NumberBox
        Me.lblAboveChargeIncome = New System.Windows.Forms.Label
        Me.lblFromChargeIncome = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.tabpOtherTax = New System.Windows.Forms.TabPage
        Me.Label6 = New System.Windows.Forms.Label
        Me.txtIAA = New FMergeControl.FMerge_NumberBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.txtITA = New FMergeControl.FMerge_NumberBox
        Me.txtRA = New FMergeControl.FMerge_NumberBox
        Me.lblITA2 = New System.Windows.Forms.Label
        Me.lblITA1 = New System.Windows.Forms.Label
        Me.lblRA2 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.lblRA1 = New System.Windows.Forms.Label
        Me.lblFinancialYear = New System.Windows.Forms.Label
        Me.cmbFinancialYear = New FMergeControl.FMerge_ComboBox
        Me.tsTaxRate = New System.Windows.Forms.ToolStrip
        Me.NewToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.SaveToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.DeleteToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.toolStripSeparator = New System.Windows.Forms.ToolStripSeparator
        Me.toolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.CloseToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.HelpToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.txtCompanyID = New FMergeControl.Fmerge_TextBox
        Me.tabTaxRateInfo = New FMergeControl.FMerge_TabControl(Me.components)
        Me.tabpSummary = New System.Windows.Forms.TabPage
        Me.dgTaxRate = New FMergeControl.FMerge_DataGridView(Me.components)
        Me.tabpDetails = New System.Windows.Forms.TabPage
        Me.tabTaxRate.SuspendLayout()
        Me.tabpTaxRate.SuspendLayout()
        Me.tabpOtherTax.SuspendLayout()
        Me.tsTaxRate.SuspendLayout()
        Me.tabTaxRateInfo.SuspendLayout()
        Me.tabpSummary.SuspendLayout()
        CType(Me.dgTaxRate, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabpDetails.SuspendLayout()
        Me.SuspendLayout()
        '
        'tabTaxRate
        '
        Me.tabTaxRate.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.tabTaxRate.Controls.Add(Me.tabpTaxRate)
        Me.tabTaxRate.Controls.Add(Me.tabpOtherTax)
        Me.tabTaxRate.Location = New System.Drawing.Point(8, 56)
        Me.tabTaxRate.Name = "tabTaxRate"
        Me.tabTaxRate.SelectedIndex = 0
        Me.tabTaxRate.Size = New System.Drawing.Size(557, 257)
        Me.tabTaxRate.TabIndex = 4
        Me.tabTaxRate.TabStop = False
        '
        'tabpTaxRate
        '
        Me.tabpTaxRate.Controls.Add(Me.Label5)
        Me.tabpTaxRate.Controls.Add(Me.Label4)
        Me.tabpTaxRate.Controls.Add(Me.Label1)
        Me.tabpTaxRate.Controls.Add(Me.Label2)
        Me.tabpTaxRate.Controls.Add(Me.txtAverageTaxRate)
        Me.tabpTaxRate.Controls.Add(Me.lblAverageTaxRate)
        Me.tabpTaxRate.Controls.Add(Me.txtAboveTaxRate)
        Me.tabpTaxRate.Controls.Add(Me.Label7)
        Me.tabpTaxRate.Controls.Add(Me.txtFromTaxRate)
        Me.tabpTaxRate.Controls.Add(Me.txtToChargeIncome)
        Me.tabpTaxRate.Controls.Add(Me.lblToChargeIncome)
        Me.tabpTaxRate.Controls.Add(Me.txtAboveChargeIncome)
        Me.tabpTaxRate.Controls.Add(Me.txtFromChargeIncome)
        Me.tabpTaxRate.Controls.Add(Me.lblAboveChargeIncome)
        Me.tabpTaxRate.Controls.Add(Me.lblFromChargeIncome)
        Me.tabpTaxRate.Controls.Add(Me.Label3)
        Me.tabpTaxRate.Location = New System.Drawing.Point(4, 24)
        Me.tabpTaxRate.Name = "tabpTaxRate"
        Me.tabpTaxRate.Padding = New System.Windows.Forms.Padding(3)
        Me.tabpTaxRate.Size = New System.Drawing.Size(549, 229)
        Me.tabpTaxRate.TabIndex = 0
        Me.tabpTaxRate.Text = "Tax Rate"
        Me.tabpTaxRate.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(129, 163)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(18, 15)
        Me.Label5.TabIndex = 16
        Me.Label5.Text = "%"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(499, 104)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(18, 15)
        Me.Label4.TabIndex = 15
        Me.Label4.Text = "%"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(499, 76)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(18, 15)
        Me.Label1.TabIndex = 14
        Me.Label1.Text = "%"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(23, 23)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(124, 15)
        Me.Label2.TabIndex = 13
        Me.Label2.Text = "Statutory Tax Rate"
        '
        'txtAverageTaxRate
        '
        Me.txtAverageTaxRate.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtAverageTaxRate.DataType = "numeric"
        Me.txtAverageTaxRate.DecimalPoint = CType(0, Short)
        Me.txtAverageTaxRate.Location = New System.Drawing.Point(24, 160)
        Me.txtAverageTaxRate.Name = "txtAverageTaxRate"
        Me.txtAverageTaxRate.Size = New System.Drawing.Size(100, 21)
        Me.txtAverageTaxRate.TabIndex = 7
        Me.txtAverageTaxRate.Text = "0.00"
        Me.txtAverageTaxRate.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblAverageTaxRate
        '
        Me.lblAverageTaxRate.AutoSize = True
        Me.lblAverageTaxRate.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAverageTaxRate.Location = New System.Drawing.Point(21, 138)
        Me.lblAverageTaxRate.Name = "lblAverageTaxRate"
        Me.lblAverageTaxRate.Size = New System.Drawing.Size(119, 15)
        Me.lblAverageTaxRate.TabIndex = 11
        Me.lblAverageTaxRate.Text = "Average Tax Rate"
        '
        'txtAboveTaxRate
        '
        Me.txtAboveTaxRate.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtAboveTaxRate.DataType = "numeric"
        Me.txtAboveTaxRate.DecimalPoint = CType(0, Short)
        Me.txtAboveTaxRate.Location = New System.Drawing.Point(396, 98)
        Me.txtAboveTaxRate.Name = "txtAboveTaxRate"
        Me.txtAboveTaxRate.Size = New System.Drawing.Size(100, 21)
        Me.txtAboveTaxRate.TabIndex = 6
        Me.txtAboveTaxRate.Text = "0.00"
        Me.txtAboveTaxRate.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.RoyalBlue
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label7.Location = New System.Drawing.Point(396, 45)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(100, 23)
        Me.Label7.TabIndex = 9
        Me.Label7.Text = "Tax Rate"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtFromTaxRate
        '
        Me.txtFromTaxRate.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtFromTaxRate.DataType = "numeric"
        Me.txtFromTaxRate.DecimalPoint = CType(0, Short)
        Me.txtFromTaxRate.Location = New System.Drawing.Point(396, 71)
        Me.txtFromTaxRate.Name = "txtFromTaxRate"
        Me.txtFromTaxRate.Size = New System.Drawing.Size(100, 21)
        Me.txtFromTaxRate.TabIndex = 4
        Me.txtFromTaxRate.Text = "0.00"
        Me.txtFromTaxRate.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtToChargeIncome
        '
        Me.txtToChargeIncome.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtToChargeIncome.DataType = "integer"
        Me.txtToChargeIncome.DecimalPoint = CType(0, Short)
        Me.txtToChargeIncome.Location = New System.Drawing.Point(245, 73)
        Me.txtToChargeIncome.Name = "txtToChargeIncome"
        Me.txtToChargeIncome.Size = New System.Drawing.Size(100, 21)
        Me.txtToChargeIncome.TabIndex = 3
        Me.txtToChargeIncome.Text = "0"
        Me.txtToChargeIncome.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblToChargeIncome
        '
        Me.lblToChargeIncome.AutoSize = True
        Me.lblToChargeIncome.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblToChargeIncome.Location = New System.Drawing.Point(198, 76)
        Me.lblToChargeIncome.Name = "lblToChargeIncome"
        Me.lblToChargeIncome.Size = New System.Drawing.Size(21, 15)
        Me.lblToChargeIncome.TabIndex = 6
        Me.lblToChargeIncome.Text = "To"
        '
        'txtAboveChargeIncome
        '
        Me.txtAboveChargeIncome.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtAboveChargeIncome.DataType = "integer"
        Me.txtAboveChargeIncome.DecimalPoint = CType(0, Short)
        Me.txtAboveChargeIncome.Enabled = False
        Me.txtAboveChargeIncome.Location = New System.Drawing.Point(81, 99)
        Me.txtAboveChargeIncome.Name = "txtAboveChargeIncome"
        Me.txtAboveChargeIncome.Size = New System.Drawing.Size(100, 21)
        Me.txtAboveChargeIncome.TabIndex = 5
        Me.txtAboveChargeIncome.Text = "0"
        Me.txtAboveChargeIncome.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtFromChargeIncome
        '
        Me.txtFromChargeIncome.BackColor = System.Drawing.Color.White
        Me.txtFromChargeIncome.DataType = "integer"
        Me.txtFromChargeIncome.DecimalPoint = CType(0, Short)
        Me.txtFromChargeIncome.Enabled = False
        Me.txtFromChargeIncome.Location = New System.Drawing.Point(81, 73)
        Me.txtFromChargeIncome.Name = "txtFromChargeIncome"
        Me.txtFromChargeIncome.Size = New System.Drawing.Size(100, 21)
        Me.txtFromChargeIncome.TabIndex = 2
        Me.txtFromChargeIncome.Text = "0"
        Me.txtFromChargeIncome.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblAboveChargeIncome
        '
        Me.lblAboveChargeIncome.AutoSize = True
        Me.lblAboveChargeIncome.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAboveChargeIncome.Location = New System.Drawing.Point(25, 103)
        Me.lblAboveChargeIncome.Name = "lblAboveChargeIncome"
        Me.lblAboveChargeIncome.Size = New System.Drawing.Size(40, 15)
        Me.lblAboveChargeIncome.TabIndex = 3
        Me.lblAboveChargeIncome.Text = "Above"
        '
        'lblFromChargeIncome
        '
        Me.lblFromChargeIncome.AutoSize = True
        Me.lblFromChargeIncome.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFromChargeIncome.Location = New System.Drawing.Point(23, 76)
        Me.lblFromChargeIncome.Name = "lblFromChargeIncome"
        Me.lblFromChargeIncome.Size = New System.Drawing.Size(36, 15)
        Me.lblFromChargeIncome.TabIndex = 2
        Me.lblFromChargeIncome.Text = "From"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.RoyalBlue
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ButtonFace
        Me.Label3.Location = New System.Drawing.Point(24, 45)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(366, 23)
        Me.Label3.TabIndex = 1
        Me.Label3.Text = "Chargeable Income"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'tabpOtherTax
        '
        Me.tabpOtherTax.Controls.Add(Me.Label6)
        Me.tabpOtherTax.Controls.Add(Me.txtIAA)
        Me.tabpOtherTax.Controls.Add(Me.Label8)
        Me.tabpOtherTax.Controls.Add(Me.Label9)
        Me.tabpOtherTax.Controls.Add(Me.Label15)
        Me.tabpOtherTax.Controls.Add(Me.Label14)
        Me.tabpOtherTax.Controls.Add(Me.txtITA)
        Me.tabpOtherTax.Controls.Add(Me.txtRA)
        Me.tabpOtherTax.Controls.Add(Me.lblITA2)
        Me.tabpOtherTax.Controls.Add(Me.lblITA1)
        Me.tabpOtherTax.Controls.Add(Me.lblRA2)
        Me.tabpOtherTax.Controls.Add(Me.Label10)
        Me.tabpOtherTax.Controls.Add(Me.lblRA1)
        Me.tabpOtherTax.Location = New System.Drawing.Point(4, 24)
        Me.tabpOtherTax.Name = "tabpOtherTax"
        Me.tabpOtherTax.Padding = New System.Windows.Forms.Padding(3)
        Me.tabpOtherTax.Size = New System.Drawing.Size(549, 229)
        Me.tabpOtherTax.TabIndex = 1
        Me.tabpOtherTax.Text = "Other Tax Incentives"
        Me.tabpOtherTax.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(320, 153)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(18, 15)
        Me.Label6.TabIndex = 12
        Me.Label6.Text = "%"
        '
        'txtIAA
        '
        Me.txtIAA.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtIAA.DataType = "integer"
        Me.txtIAA.DecimalPoint = CType(0, Short)
        Me.txtIAA.Location = New System.Drawing.Point(217, 149)
        Me.txtIAA.Name = "txtIAA"
        Me.txtIAA.Size = New System.Drawing.Size(100, 21)
        Me.txtIAA.TabIndex = 13
        Me.txtIAA.Text = "0"
        Me.txtIAA.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(12, 155)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(199, 15)
        Me.Label8.TabIndex = 11
        Me.Label8.Text = "Restriction to % of Statutory Income"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(13, 133)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(211, 15)
        Me.Label9.TabIndex = 10
        Me.Label9.Text = "Industrial Adjustment Allowance  (IAA)"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(317, 96)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(18, 15)
        Me.Label15.TabIndex = 8
        Me.Label15.Text = "%"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(316, 42)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(18, 15)
        Me.Label14.TabIndex = 7
        Me.Label14.Text = "%"
        '
        'txtITA
        '
        Me.txtITA.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtITA.DataType = "integer"
        Me.txtITA.DecimalPoint = CType(0, Short)
        Me.txtITA.Location = New System.Drawing.Point(214, 90)
        Me.txtITA.Name = "txtITA"
        Me.txtITA.Size = New System.Drawing.Size(100, 21)
        Me.txtITA.TabIndex = 9
        Me.txtITA.Text = "0"
        Me.txtITA.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtRA
        '
        Me.txtRA.BackColor = System.Drawing.Color.White
        Me.txtRA.DataType = "integer"
        Me.txtRA.DecimalPoint = CType(0, Short)
        Me.txtRA.Location = New System.Drawing.Point(214, 36)
        Me.txtRA.Name = "txtRA"
        Me.txtRA.Size = New System.Drawing.Size(100, 21)
        Me.txtRA.TabIndex = 8
        Me.txtRA.Text = "0"
        Me.txtRA.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblITA2
        '
        Me.lblITA2.AutoSize = True
        Me.lblITA2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblITA2.Location = New System.Drawing.Point(9, 98)
        Me.lblITA2.Name = "lblITA2"
        Me.lblITA2.Size = New System.Drawing.Size(199, 15)
        Me.lblITA2.TabIndex = 4
        Me.lblITA2.Text = "Restriction to % of Statutory Income"
        '
        'lblITA1
        '
        Me.lblITA1.AutoSize = True
        Me.lblITA1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblITA1.Location = New System.Drawing.Point(10, 76)
        Me.lblITA1.Name = "lblITA1"
        Me.lblITA1.Size = New System.Drawing.Size(176, 15)
        Me.lblITA1.TabIndex = 3
        Me.lblITA1.Text = "Investment Tax Allowance (ITA)"
        '
        'lblRA2
        '
        Me.lblRA2.AutoSize = True
        Me.lblRA2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRA2.Location = New System.Drawing.Point(9, 45)
        Me.lblRA2.Name = "lblRA2"
        Me.lblRA2.Size = New System.Drawing.Size(199, 15)
        Me.lblRA2.TabIndex = 2
        Me.lblRA2.Text = "Restriction to % of Statutory Income"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(158, 23)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(31, 15)
        Me.Label10.TabIndex = 1
        Me.Label10.Text = "(RA)"
        '
        'lblRA1
        '
        Me.lblRA1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRA1.Location = New System.Drawing.Point(10, 17)
        Me.lblRA1.Name = "lblRA1"
        Me.lblRA1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblRA1.Size = New System.Drawing.Size(142, 23)
        Me.lblRA1.TabIndex = 0
        Me.lblRA1.Text = "Reinvestment Allowance "
        Me.lblRA1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblFinancialYear
        '
        Me.lblFinancialYear.AutoSize = True
        Me.lblFinancialYear.Location = New System.Drawing.Point(25, 19)
        Me.lblFinancialYear.Name = "lblFinancialYear"
        Me.lblFinancialYear.Size = New System.Drawing.Size(85, 15)
        Me.lblFinancialYear.TabIndex = 5
        Me.lblFinancialYear.Text = "Financial Year"
        '
        'cmbFinancialYear
        '
        Me.cmbFinancialYear.BackColor = System.Drawing.Color.AliceBlue
        Me.cmbFinancialYear.Enabled = False
        Me.cmbFinancialYear.FormattingEnabled = True
        Me.cmbFinancialYear.Location = New System.Drawing.Point(116, 16)
        Me.cmbFinancialYear.Name = "cmbFinancialYear"
        Me.cmbFinancialYear.Size = New System.Drawing.Size(121, 23)
        Me.cmbFinancialYear.TabIndex = 1
        Me.cmbFinancialYear.Tag = "FiscalYear"
        '
        'tsTaxRate
        '
        Me.tsTaxRate.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NewToolStripButton, Me.SaveToolStripButton, Me.DeleteToolStripButton, Me.toolStripSeparator, Me.toolStripSeparator1, Me.CloseToolStripButton, Me.HelpToolStripButton})
        Me.tsTaxRate.Location = New System.Drawing.Point(0, 0)
        Me.tsTaxRate.Name = "tsTaxRate"
        Me.tsTaxRate.Size = New System.Drawing.Size(577, 36)
        Me.tsTaxRate.TabIndex = 12
        Me.tsTaxRate.Text = "ToolStrip1"
        '
        'NewToolStripButton
        '
        Me.NewToolStripButton.Enabled = False
        Me.NewToolStripButton.Image = CType(resources.GetObject("NewToolStripButton.Image"), System.Drawing.Image)
        Me.NewToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.NewToolStripButton.Name = "NewToolStripButton"
        Me.NewToolStripButton.Size = New System.Drawing.Size(32, 33)
        Me.NewToolStripButton.Text = "New"
        Me.NewToolStripButton.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'SaveToolStripButton
        '
        Me.SaveToolStripButton.Image = CType(resources.GetObject("SaveToolStripButton.Image"), System.Drawing.Image)
        Me.SaveToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.SaveToolStripButton.Name = "SaveToolStripButton"
        Me.SaveToolStripButton.Size = New System.Drawing.Size(35, 33)
        Me.SaveToolStripButton.Text = "Save"
        Me.SaveToolStripButton.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'DeleteToolStripButton
        '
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
        'txtCompanyID
        '
        Me.txtCompanyID.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtCompanyID.DataType = Nothing
        Me.txtCompanyID.DecimalPoint = CType(0, Short)
        Me.txtCompanyID.Location = New System.Drawing.Point(281, 17)
        Me.txtCompanyID.Name = "txtCompanyID"
        Me.txtCompanyID.Size = New System.Drawing.Size(100, 21)
        Me.txtCompanyID.TabIndex = 13
        Me.txtCompanyID.Visible = False
        '
        'tabTaxRateInfo
        '
        Me.tabTaxRateInfo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.tabTaxRateInfo.Controls.Add(Me.tabpSummary)
        Me.tabTaxRateInfo.Controls.Add(Me.tabpDetails)
        Me.tabTaxRateInfo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.tabTaxRateInfo.Location = New System.Drawing.Point(0, 37)
        Me.tabTaxRateInfo.Name = "tabTaxRateInfo"
        Me.tabTaxRateInfo.SelectedIndex = 0
        Me.tabTaxRateInfo.Size = New System.Drawing.Size(579, 351)
        Me.tabTaxRateInfo.TabIndex = 11
        Me.tabTaxRateInfo.TabStop = False
        Me.tabTaxRateInfo.ToolBar = Me.tsTaxRate
        '
        'tabpSummary
        '
        Me.tabpSummary.Controls.Add(Me.dgTaxRate)
        Me.tabpSummary.Location = New System.Drawing.Point(4, 24)
        Me.tabpSummary.Name = "tabpSummary"
        Me.tabpSummary.Padding = New System.Windows.Forms.Padding(3)
        Me.tabpSummary.Size = New System.Drawing.Size(571, 323)
        Me.tabpSummary.TabIndex = 0
        Me.tabpSummary.Text = "Summary"
        Me.tabpSummary.UseVisualStyleBackColor = True
        '
        'dgTaxRate
        '
        Me.dgTaxRate.AllowUserToAddRows = False
        Me.dgTaxRate.AllowUserToDeleteRows = False
        Me.dgTaxRate.AllowUserToResizeColumns = False
        Me.dgTaxRate.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.White
        Me.dgTaxRate.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgTaxRate.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.dgTaxRate.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.dgTaxRate.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgTaxRate.DefaultCellStyle = DataGridViewCellStyle2
        Me.dgTaxRate.Location = New System.Drawing.Point(8, 6)
        Me.dgTaxRate.Name = "dgTaxRate"
        Me.dgTaxRate.ReadOnly = True
        Me.dgTaxRate.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgTaxRate.Size = New System.Drawing.Size(557, 313)
        Me.dgTaxRate.TabIndex = 0
        Me.dgTaxRate.TabStop = False
        '
        'tabpDetails
        '
        Me.tabpDetails.Controls.Add(Me.lblFinancialYear)
        Me.tabpDetails.Controls.Add(Me.txtCompanyID)
        Me.tabpDetails.Controls.Add(Me.tabTaxRate)
        Me.tabpDetails.Controls.Add(Me.cmbFinancialYear)
        Me.tabpDetails.Location = New System.Drawing.Point(4, 24)
        Me.tabpDetails.Name = "tabpDetails"
        Me.tabpDetails.Padding = New System.Windows.Forms.Padding(3)
        Me.tabpDetails.Size = New System.Drawing.Size(571, 323)
        Me.tabpDetails.TabIndex = 1
        Me.tabpDetails.Text = "Details"
        Me.tabpDetails.UseVisualStyleBackColor = True
        '
        'M_TaxRate
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(577, 386)
        Me.Controls.Add(Me.tabTaxRateInfo)
        Me.Controls.Add(Me.tsTaxRate)
        Me.Name = "M_TaxRate"
        Me.Text = "Tax Rate"
        Me.tabTaxRate.ResumeLayout(False)
        Me.tabpTaxRate.ResumeLayout(False)
        Me.tabpTaxRate.PerformLayout()
        Me.tabpOtherTax.ResumeLayout(False)
        Me.tabpOtherTax.PerformLayout()
        Me.tsTaxRate.ResumeLayout(False)
        Me.tsTaxRate.PerformLayout()
        Me.tabTaxRateInfo.ResumeLayout(False)
        Me.tabpSummary.ResumeLayout(False)
        CType(Me.dgTaxRate, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabpDetails.ResumeLayout(False)
        Me.tabpDetails.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents tabTaxRate As System.Windows.Forms.TabControl
    Friend WithEvents tabpTaxRate As System.Windows.Forms.TabPage
    Friend WithEvents tabpOtherTax As System.Windows.Forms.TabPage
    Friend WithEvents lblFinancialYear As System.Windows.Forms.Label
    Friend WithEvents cmbFinancialYear As FMergeControl.FMerge_ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtAboveChargeIncome As FMergeControl.FMerge_NumberBox
    Friend WithEvents txtFromChargeIncome As FMergeControl.FMerge_NumberBox
    Friend WithEvents lblAboveChargeIncome As System.Windows.Forms.Label
    Friend WithEvents lblFromChargeIncome As System.Windows.Forms.Label
    Friend WithEvents txtAverageTaxRate As FMergeControl.FMerge_NumberBox
    Friend WithEvents lblAverageTaxRate As System.Windows.Forms.Label
    Friend WithEvents txtAboveTaxRate As FMergeControl.FMerge_NumberBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtFromTaxRate As FMergeControl.FMerge_NumberBox
    Friend WithEvents txtToChargeIncome As FMergeControl.FMerge_NumberBox
    Friend WithEvents lblToChargeIncome As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblRA1 As System.Windows.Forms.Label
    Friend WithEvents txtITA As FMergeControl.FMerge_NumberBox
    Friend WithEvents txtRA As FMergeControl.FMerge_NumberBox
    Friend WithEvents lblITA2 As System.Windows.Forms.Label
    Friend WithEvents lblITA1 As System.Windows.Forms.Label
    Friend WithEvents lblRA2 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents tsTaxRate As System.Windows.Forms.ToolStrip
    Friend WithEvents NewToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents SaveToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents DeleteToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents toolStripSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents toolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CloseToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents HelpToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtCompanyID As FMergeControl.Fmerge_TextBox
    Friend WithEvents tabTaxRateInfo As FMergeControl.FMerge_TabControl
    Friend WithEvents tabpSummary As System.Windows.Forms.TabPage
    Friend WithEvents tabpDetails As System.Windows.Forms.TabPage
    Friend WithEvents dgTaxRate As FMergeControl.FMerge_DataGridView
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtIAA As FMergeControl.FMerge_NumberBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label



End Class
