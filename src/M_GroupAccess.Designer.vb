<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class M_GroupAccess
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(M_GroupAccess))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.tsGroupAccess = New System.Windows.Forms.ToolStrip
        Me.NewToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.SaveToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.DeleteToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.toolStripSeparator = New System.Windows.Forms.ToolStripSeparator
        Me.toolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.CloseToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.HelpToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.tabGroupAccess = New FMergeControl.FMerge_TabControl(Me.components)
        Me.tabpSummary = New System.Windows.Forms.TabPage
        Me.dgGroupAccess = New FMergeControl.FMerge_DataGridView(Me.components)
        Me.tabpNewGroupAccess = New System.Windows.Forms.TabPage
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.ChkSelectAll = New FMergeControl.FMerge_CheckBox
        Me.CmbMenu = New FMergeControl.FMerge_ComboBox
        Me.CmbGroup = New FMergeControl.FMerge_ComboBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.dgSubMenu = New FMergeControl.FMerge_DataGridView(Me.components)
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.FMerge_DataGridView1 = New FMergeControl.FMerge_DataGridView(Me.components)
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.grpbBusinessLosses = New System.Windows.Forms.GroupBox
        Me.txtBalCF = New FMergeControl.FMerge_NumberBox
        Me.cmbYear = New FMergeControl.FMerge_ComboBox
        Me.lblBalCF = New System.Windows.Forms.Label
        Me.lblFinancialYear = New System.Windows.Forms.Label
        Me.txtBalBF = New FMergeControl.FMerge_NumberBox
        Me.lblBalBF = New System.Windows.Forms.Label
        Me.txtForfeithed = New FMergeControl.FMerge_NumberBox
        Me.lblHistoricalAdjustment = New System.Windows.Forms.Label
        Me.txtChargeable = New FMergeControl.FMerge_NumberBox
        Me.lblAggregate = New System.Windows.Forms.Label
        Me.txtAggregate = New FMergeControl.FMerge_NumberBox
        Me.lblChargeableLosses = New System.Windows.Forms.Label
        Me.lblTotal = New System.Windows.Forms.Label
        Me.lblForfeithed = New System.Windows.Forms.Label
        Me.txtTotal = New FMergeControl.FMerge_NumberBox
        Me.txtHistoricalAdjusment = New FMergeControl.FMerge_NumberBox
        Me.tsGroupAccess.SuspendLayout()
        Me.tabGroupAccess.SuspendLayout()
        Me.tabpSummary.SuspendLayout()
        CType(Me.dgGroupAccess, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabpNewGroupAccess.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.dgSubMenu, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage1.SuspendLayout()
        CType(Me.FMerge_DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        Me.grpbBusinessLosses.SuspendLayout()
        Me.SuspendLayout()
        '
        'tsGroupAccess
        '
        Me.tsGroupAccess.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NewToolStripButton, Me.SaveToolStripButton, Me.DeleteToolStripButton, Me.toolStripSeparator, Me.toolStripSeparator1, Me.CloseToolStripButton, Me.HelpToolStripButton})
        Me.tsGroupAccess.Location = New System.Drawing.Point(0, 0)
        Me.tsGroupAccess.Name = "tsGroupAccess"
        Me.tsGroupAccess.Size = New System.Drawing.Size(615, 36)
        Me.tsGroupAccess.TabIndex = 14
        Me.tsGroupAccess.Text = "ToolStrip1"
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
        'tabGroupAccess
        '
        Me.tabGroupAccess.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.tabGroupAccess.Controls.Add(Me.tabpSummary)
        Me.tabGroupAccess.Controls.Add(Me.tabpNewGroupAccess)
        Me.tabGroupAccess.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.tabGroupAccess.Location = New System.Drawing.Point(4, 40)
        Me.tabGroupAccess.Name = "tabGroupAccess"
        Me.tabGroupAccess.SelectedIndex = 0
        Me.tabGroupAccess.Size = New System.Drawing.Size(611, 458)
        Me.tabGroupAccess.TabIndex = 29
        Me.tabGroupAccess.TabStop = False
        Me.tabGroupAccess.ToolBar = Me.tsGroupAccess
        '
        'tabpSummary
        '
        Me.tabpSummary.Controls.Add(Me.dgGroupAccess)
        Me.tabpSummary.Location = New System.Drawing.Point(4, 24)
        Me.tabpSummary.Name = "tabpSummary"
        Me.tabpSummary.Padding = New System.Windows.Forms.Padding(3)
        Me.tabpSummary.Size = New System.Drawing.Size(603, 430)
        Me.tabpSummary.TabIndex = 0
        Me.tabpSummary.Text = "Summary"
        Me.tabpSummary.UseVisualStyleBackColor = True
        '
        'dgGroupAccess
        '
        Me.dgGroupAccess.AllowUserToAddRows = False
        Me.dgGroupAccess.AllowUserToDeleteRows = False
        Me.dgGroupAccess.AllowUserToResizeColumns = False
        Me.dgGroupAccess.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.White
        Me.dgGroupAccess.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgGroupAccess.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.dgGroupAccess.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.dgGroupAccess.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgGroupAccess.DefaultCellStyle = DataGridViewCellStyle2
        Me.dgGroupAccess.Location = New System.Drawing.Point(6, 6)
        Me.dgGroupAccess.Name = "dgGroupAccess"
        Me.dgGroupAccess.ReadOnly = True
        Me.dgGroupAccess.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgGroupAccess.Size = New System.Drawing.Size(592, 418)
        Me.dgGroupAccess.TabIndex = 4
        '
        'tabpNewGroupAccess
        '
        Me.tabpNewGroupAccess.Controls.Add(Me.GroupBox1)
        Me.tabpNewGroupAccess.Location = New System.Drawing.Point(4, 24)
        Me.tabpNewGroupAccess.Name = "tabpNewGroupAccess"
        Me.tabpNewGroupAccess.Padding = New System.Windows.Forms.Padding(3)
        Me.tabpNewGroupAccess.Size = New System.Drawing.Size(603, 430)
        Me.tabpNewGroupAccess.TabIndex = 1
        Me.tabpNewGroupAccess.Text = "Group Access Data Entry"
        Me.tabpNewGroupAccess.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.ChkSelectAll)
        Me.GroupBox1.Controls.Add(Me.CmbMenu)
        Me.GroupBox1.Controls.Add(Me.CmbGroup)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.dgSubMenu)
        Me.GroupBox1.Location = New System.Drawing.Point(10, 6)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(580, 415)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'ChkSelectAll
        '
        Me.ChkSelectAll.AutoSize = True
        Me.ChkSelectAll.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ChkSelectAll.Location = New System.Drawing.Point(317, 58)
        Me.ChkSelectAll.Name = "ChkSelectAll"
        Me.ChkSelectAll.Size = New System.Drawing.Size(79, 19)
        Me.ChkSelectAll.TabIndex = 6
        Me.ChkSelectAll.Text = "Select All "
        Me.ChkSelectAll.UseVisualStyleBackColor = True
        '
        'CmbMenu
        '
        Me.CmbMenu.BackColor = System.Drawing.Color.AliceBlue
        Me.CmbMenu.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbMenu.FormattingEnabled = True
        Me.CmbMenu.Location = New System.Drawing.Point(100, 54)
        Me.CmbMenu.Name = "CmbMenu"
        Me.CmbMenu.Size = New System.Drawing.Size(197, 23)
        Me.CmbMenu.TabIndex = 5
        Me.CmbMenu.Tag = ""
        '
        'CmbGroup
        '
        Me.CmbGroup.BackColor = System.Drawing.Color.AliceBlue
        Me.CmbGroup.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbGroup.FormattingEnabled = True
        Me.CmbGroup.Location = New System.Drawing.Point(100, 27)
        Me.CmbGroup.Name = "CmbGroup"
        Me.CmbGroup.Size = New System.Drawing.Size(197, 23)
        Me.CmbGroup.TabIndex = 4
        Me.CmbGroup.Tag = ""
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(6, 93)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(64, 15)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "Sub Menu"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(40, 57)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(39, 15)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Menu"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(40, 31)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(41, 15)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Group"
        '
        'dgSubMenu
        '
        Me.dgSubMenu.AllowUserToAddRows = False
        Me.dgSubMenu.AllowUserToResizeColumns = False
        Me.dgSubMenu.AllowUserToResizeRows = False
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.White
        Me.dgSubMenu.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle3
        Me.dgSubMenu.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.dgSubMenu.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.dgSubMenu.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgSubMenu.DefaultCellStyle = DataGridViewCellStyle4
        Me.dgSubMenu.Location = New System.Drawing.Point(6, 109)
        Me.dgSubMenu.Name = "dgSubMenu"
        Me.dgSubMenu.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgSubMenu.Size = New System.Drawing.Size(568, 300)
        Me.dgSubMenu.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.FMerge_DataGridView1)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(607, 283)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Summary"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'FMerge_DataGridView1
        '
        Me.FMerge_DataGridView1.AllowUserToAddRows = False
        Me.FMerge_DataGridView1.AllowUserToDeleteRows = False
        Me.FMerge_DataGridView1.AllowUserToResizeColumns = False
        Me.FMerge_DataGridView1.AllowUserToResizeRows = False
        DataGridViewCellStyle5.BackColor = System.Drawing.Color.White
        Me.FMerge_DataGridView1.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle5
        Me.FMerge_DataGridView1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.FMerge_DataGridView1.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.FMerge_DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle6.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        DataGridViewCellStyle6.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.FMerge_DataGridView1.DefaultCellStyle = DataGridViewCellStyle6
        Me.FMerge_DataGridView1.Location = New System.Drawing.Point(6, 6)
        Me.FMerge_DataGridView1.Name = "FMerge_DataGridView1"
        Me.FMerge_DataGridView1.ReadOnly = True
        Me.FMerge_DataGridView1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.FMerge_DataGridView1.Size = New System.Drawing.Size(596, 489)
        Me.FMerge_DataGridView1.TabIndex = 4
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.grpbBusinessLosses)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(607, 283)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Business Losses"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'grpbBusinessLosses
        '
        Me.grpbBusinessLosses.Controls.Add(Me.txtBalCF)
        Me.grpbBusinessLosses.Controls.Add(Me.cmbYear)
        Me.grpbBusinessLosses.Controls.Add(Me.lblBalCF)
        Me.grpbBusinessLosses.Controls.Add(Me.lblFinancialYear)
        Me.grpbBusinessLosses.Controls.Add(Me.txtBalBF)
        Me.grpbBusinessLosses.Controls.Add(Me.lblBalBF)
        Me.grpbBusinessLosses.Controls.Add(Me.txtForfeithed)
        Me.grpbBusinessLosses.Controls.Add(Me.lblHistoricalAdjustment)
        Me.grpbBusinessLosses.Controls.Add(Me.txtChargeable)
        Me.grpbBusinessLosses.Controls.Add(Me.lblAggregate)
        Me.grpbBusinessLosses.Controls.Add(Me.txtAggregate)
        Me.grpbBusinessLosses.Controls.Add(Me.lblChargeableLosses)
        Me.grpbBusinessLosses.Controls.Add(Me.lblTotal)
        Me.grpbBusinessLosses.Controls.Add(Me.lblForfeithed)
        Me.grpbBusinessLosses.Controls.Add(Me.txtTotal)
        Me.grpbBusinessLosses.Controls.Add(Me.txtHistoricalAdjusment)
        Me.grpbBusinessLosses.Location = New System.Drawing.Point(13, 15)
        Me.grpbBusinessLosses.Name = "grpbBusinessLosses"
        Me.grpbBusinessLosses.Size = New System.Drawing.Size(588, 261)
        Me.grpbBusinessLosses.TabIndex = 25
        Me.grpbBusinessLosses.TabStop = False
        '
        'txtBalCF
        '
        Me.txtBalCF.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtBalCF.DataType = Nothing
        Me.txtBalCF.DecimalPoint = CType(0, Short)
        Me.txtBalCF.Enabled = False
        Me.txtBalCF.Location = New System.Drawing.Point(175, 225)
        Me.txtBalCF.Name = "txtBalCF"
        Me.txtBalCF.Size = New System.Drawing.Size(100, 20)
        Me.txtBalCF.TabIndex = 8
        Me.txtBalCF.Text = "0.00"
        Me.txtBalCF.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'cmbYear
        '
        Me.cmbYear.BackColor = System.Drawing.Color.AliceBlue
        Me.cmbYear.FormattingEnabled = True
        Me.cmbYear.Location = New System.Drawing.Point(175, 14)
        Me.cmbYear.Name = "cmbYear"
        Me.cmbYear.Size = New System.Drawing.Size(100, 21)
        Me.cmbYear.TabIndex = 1
        Me.cmbYear.Tag = "FiscalYear"
        '
        'lblBalCF
        '
        Me.lblBalCF.AutoSize = True
        Me.lblBalCF.Location = New System.Drawing.Point(18, 232)
        Me.lblBalCF.Name = "lblBalCF"
        Me.lblBalCF.Size = New System.Drawing.Size(67, 13)
        Me.lblBalCF.TabIndex = 0
        Me.lblBalCF.Text = "Balance C/F"
        '
        'lblFinancialYear
        '
        Me.lblFinancialYear.AutoSize = True
        Me.lblFinancialYear.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFinancialYear.Location = New System.Drawing.Point(18, 20)
        Me.lblFinancialYear.Name = "lblFinancialYear"
        Me.lblFinancialYear.Size = New System.Drawing.Size(85, 15)
        Me.lblFinancialYear.TabIndex = 36
        Me.lblFinancialYear.Text = "Financial Year"
        '
        'txtBalBF
        '
        Me.txtBalBF.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtBalBF.DataType = Nothing
        Me.txtBalBF.DecimalPoint = CType(0, Short)
        Me.txtBalBF.Enabled = False
        Me.txtBalBF.Location = New System.Drawing.Point(175, 41)
        Me.txtBalBF.Name = "txtBalBF"
        Me.txtBalBF.Size = New System.Drawing.Size(100, 20)
        Me.txtBalBF.TabIndex = 2
        Me.txtBalBF.Text = "0.00"
        Me.txtBalBF.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblBalBF
        '
        Me.lblBalBF.AutoSize = True
        Me.lblBalBF.Location = New System.Drawing.Point(18, 48)
        Me.lblBalBF.Name = "lblBalBF"
        Me.lblBalBF.Size = New System.Drawing.Size(67, 13)
        Me.lblBalBF.TabIndex = 2
        Me.lblBalBF.Text = "Balance B/F"
        '
        'txtForfeithed
        '
        Me.txtForfeithed.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtForfeithed.DataType = Nothing
        Me.txtForfeithed.DecimalPoint = CType(0, Short)
        Me.txtForfeithed.Enabled = False
        Me.txtForfeithed.Location = New System.Drawing.Point(175, 198)
        Me.txtForfeithed.Name = "txtForfeithed"
        Me.txtForfeithed.Size = New System.Drawing.Size(100, 20)
        Me.txtForfeithed.TabIndex = 7
        Me.txtForfeithed.Text = "0.00"
        Me.txtForfeithed.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblHistoricalAdjustment
        '
        Me.lblHistoricalAdjustment.AutoSize = True
        Me.lblHistoricalAdjustment.Location = New System.Drawing.Point(18, 71)
        Me.lblHistoricalAdjustment.Name = "lblHistoricalAdjustment"
        Me.lblHistoricalAdjustment.Size = New System.Drawing.Size(105, 13)
        Me.lblHistoricalAdjustment.TabIndex = 15
        Me.lblHistoricalAdjustment.Text = "Historical Adjustment"
        '
        'txtChargeable
        '
        Me.txtChargeable.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtChargeable.DataType = Nothing
        Me.txtChargeable.DecimalPoint = CType(0, Short)
        Me.txtChargeable.Enabled = False
        Me.txtChargeable.Location = New System.Drawing.Point(175, 158)
        Me.txtChargeable.Name = "txtChargeable"
        Me.txtChargeable.Size = New System.Drawing.Size(100, 20)
        Me.txtChargeable.TabIndex = 6
        Me.txtChargeable.Text = "0.00"
        Me.txtChargeable.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblAggregate
        '
        Me.lblAggregate.AutoSize = True
        Me.lblAggregate.Location = New System.Drawing.Point(18, 139)
        Me.lblAggregate.Name = "lblAggregate"
        Me.lblAggregate.Size = New System.Drawing.Size(92, 13)
        Me.lblAggregate.TabIndex = 16
        Me.lblAggregate.Text = "Aggregate Losses"
        '
        'txtAggregate
        '
        Me.txtAggregate.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtAggregate.DataType = Nothing
        Me.txtAggregate.DecimalPoint = CType(0, Short)
        Me.txtAggregate.Enabled = False
        Me.txtAggregate.Location = New System.Drawing.Point(175, 132)
        Me.txtAggregate.Name = "txtAggregate"
        Me.txtAggregate.Size = New System.Drawing.Size(100, 20)
        Me.txtAggregate.TabIndex = 5
        Me.txtAggregate.Text = "0.00"
        Me.txtAggregate.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblChargeableLosses
        '
        Me.lblChargeableLosses.AutoSize = True
        Me.lblChargeableLosses.Location = New System.Drawing.Point(18, 163)
        Me.lblChargeableLosses.Name = "lblChargeableLosses"
        Me.lblChargeableLosses.Size = New System.Drawing.Size(97, 13)
        Me.lblChargeableLosses.TabIndex = 17
        Me.lblChargeableLosses.Text = "Chargeable Losses"
        '
        'lblTotal
        '
        Me.lblTotal.AutoSize = True
        Me.lblTotal.Location = New System.Drawing.Point(18, 96)
        Me.lblTotal.Name = "lblTotal"
        Me.lblTotal.Size = New System.Drawing.Size(31, 13)
        Me.lblTotal.TabIndex = 23
        Me.lblTotal.Text = "Total"
        '
        'lblForfeithed
        '
        Me.lblForfeithed.AutoSize = True
        Me.lblForfeithed.Location = New System.Drawing.Point(18, 205)
        Me.lblForfeithed.Name = "lblForfeithed"
        Me.lblForfeithed.Size = New System.Drawing.Size(135, 13)
        Me.lblForfeithed.TabIndex = 18
        Me.lblForfeithed.Text = "Business Losses Forfeithed"
        '
        'txtTotal
        '
        Me.txtTotal.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtTotal.DataType = Nothing
        Me.txtTotal.DecimalPoint = CType(0, Short)
        Me.txtTotal.Enabled = False
        Me.txtTotal.Location = New System.Drawing.Point(175, 93)
        Me.txtTotal.Name = "txtTotal"
        Me.txtTotal.Size = New System.Drawing.Size(100, 20)
        Me.txtTotal.TabIndex = 4
        Me.txtTotal.Text = "0.00"
        Me.txtTotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtHistoricalAdjusment
        '
        Me.txtHistoricalAdjusment.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtHistoricalAdjusment.DataType = Nothing
        Me.txtHistoricalAdjusment.DecimalPoint = CType(0, Short)
        Me.txtHistoricalAdjusment.Location = New System.Drawing.Point(175, 67)
        Me.txtHistoricalAdjusment.Name = "txtHistoricalAdjusment"
        Me.txtHistoricalAdjusment.Size = New System.Drawing.Size(100, 20)
        Me.txtHistoricalAdjusment.TabIndex = 3
        Me.txtHistoricalAdjusment.Tag = "Amount"
        Me.txtHistoricalAdjusment.Text = "0.00"
        Me.txtHistoricalAdjusment.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'M_GroupAccess
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(615, 502)
        Me.Controls.Add(Me.tabGroupAccess)
        Me.Controls.Add(Me.tsGroupAccess)
        Me.Name = "M_GroupAccess"
        Me.Text = "Group Access"
        Me.tsGroupAccess.ResumeLayout(False)
        Me.tsGroupAccess.PerformLayout()
        Me.tabGroupAccess.ResumeLayout(False)
        Me.tabpSummary.ResumeLayout(False)
        CType(Me.dgGroupAccess, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabpNewGroupAccess.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.dgSubMenu, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage1.ResumeLayout(False)
        CType(Me.FMerge_DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        Me.grpbBusinessLosses.ResumeLayout(False)
        Me.grpbBusinessLosses.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents tsGroupAccess As System.Windows.Forms.ToolStrip
    Friend WithEvents NewToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents SaveToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents DeleteToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents toolStripSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents toolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CloseToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents HelpToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents tabGroupAccess As FMergeControl.FMerge_TabControl
    Friend WithEvents tabpSummary As System.Windows.Forms.TabPage
    Friend WithEvents dgGroupAccess As FMergeControl.FMerge_DataGridView
    Friend WithEvents tabpNewGroupAccess As System.Windows.Forms.TabPage
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents FMerge_DataGridView1 As FMergeControl.FMerge_DataGridView
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Private WithEvents grpbBusinessLosses As System.Windows.Forms.GroupBox
    Friend WithEvents txtBalCF As FMergeControl.FMerge_NumberBox
    Friend WithEvents cmbYear As FMergeControl.FMerge_ComboBox
    Friend WithEvents lblBalCF As System.Windows.Forms.Label
    Friend WithEvents lblFinancialYear As System.Windows.Forms.Label
    Friend WithEvents txtBalBF As FMergeControl.FMerge_NumberBox
    Friend WithEvents lblBalBF As System.Windows.Forms.Label
    Friend WithEvents txtForfeithed As FMergeControl.FMerge_NumberBox
    Friend WithEvents lblHistoricalAdjustment As System.Windows.Forms.Label
    Friend WithEvents txtChargeable As FMergeControl.FMerge_NumberBox
    Friend WithEvents lblAggregate As System.Windows.Forms.Label
    Friend WithEvents txtAggregate As FMergeControl.FMerge_NumberBox
    Friend WithEvents lblChargeableLosses As System.Windows.Forms.Label
    Friend WithEvents lblTotal As System.Windows.Forms.Label
    Friend WithEvents lblForfeithed As System.Windows.Forms.Label
    Friend WithEvents txtTotal As FMergeControl.FMerge_NumberBox
    Friend WithEvents txtHistoricalAdjusment As FMergeControl.FMerge_NumberBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents dgSubMenu As FMergeControl.FMerge_DataGridView
    Friend WithEvents CmbMenu As FMergeControl.FMerge_ComboBox
    Friend WithEvents CmbGroup As FMergeControl.FMerge_ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents ChkSelectAll As FMergeControl.FMerge_CheckBox
End Class
