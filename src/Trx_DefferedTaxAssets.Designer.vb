<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Trx_DefferedTaxAssets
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Trx_DefferedTaxAssets))
        Me.tabDefferedTaxAssets = New FMergeControl.FMerge_TabControl(Me.components)
        Me.tabpSummary = New System.Windows.Forms.TabPage()
        Me.dgDefferedTaxAssets = New FMergeControl.FMerge_DataGridView(Me.components)
        Me.tabpDefferedTaxAssets = New System.Windows.Forms.TabPage()
        Me.lblBalCF = New System.Windows.Forms.Label()
        Me.lblTotal = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtTotCurrent = New FMergeControl.FMerge_NumberBox()
        Me.txtBFCurrent = New FMergeControl.FMerge_NumberBox()
        Me.txtGroupTot2 = New FMergeControl.FMerge_NumberBox()
        Me.txtGroupTot1 = New FMergeControl.FMerge_NumberBox()
        Me.txtBalBF = New FMergeControl.FMerge_NumberBox()
        Me.lblQualiBalBF = New System.Windows.Forms.Label()
        Me.txtCurrent = New FMergeControl.FMerge_NumberBox()
        Me.txtHistoricalAdjustment = New FMergeControl.FMerge_NumberBox()
        Me.lblQualiAddtions = New System.Windows.Forms.Label()
        Me.lblHistoricalAdj = New System.Windows.Forms.Label()
        Me.cmbPeriod = New FMergeControl.FMerge_ComboBox()
        Me.cmbYear = New FMergeControl.FMerge_ComboBox()
        Me.lblPeriod = New System.Windows.Forms.Label()
        Me.lblYear = New System.Windows.Forms.Label()
        Me.tsIndAdj = New System.Windows.Forms.ToolStrip()
        Me.NewToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.SaveToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.DeleteToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.toolStripSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.toolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.CloseToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.HelpToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.tabDefferedTaxAssets.SuspendLayout()
        Me.tabpSummary.SuspendLayout()
        CType(Me.dgDefferedTaxAssets, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabpDefferedTaxAssets.SuspendLayout()
        Me.tsIndAdj.SuspendLayout()
        Me.SuspendLayout()
        '
        'tabDefferedTaxAssets
        '
        Me.tabDefferedTaxAssets.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tabDefferedTaxAssets.Controls.Add(Me.tabpSummary)
        Me.tabDefferedTaxAssets.Controls.Add(Me.tabpDefferedTaxAssets)
        Me.tabDefferedTaxAssets.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.tabDefferedTaxAssets.Location = New System.Drawing.Point(2, 39)
        Me.tabDefferedTaxAssets.Name = "tabDefferedTaxAssets"
        Me.tabDefferedTaxAssets.SelectedIndex = 0
        Me.tabDefferedTaxAssets.Size = New System.Drawing.Size(554, 300)
        Me.tabDefferedTaxAssets.TabIndex = 47
        Me.tabDefferedTaxAssets.TabStop = False
        Me.tabDefferedTaxAssets.ToolBar = Nothing
        '
        'tabpSummary
        '
        Me.tabpSummary.Controls.Add(Me.dgDefferedTaxAssets)
        Me.tabpSummary.Location = New System.Drawing.Point(4, 24)
        Me.tabpSummary.Name = "tabpSummary"
        Me.tabpSummary.Padding = New System.Windows.Forms.Padding(3)
        Me.tabpSummary.Size = New System.Drawing.Size(546, 272)
        Me.tabpSummary.TabIndex = 0
        Me.tabpSummary.Text = "Summary"
        Me.tabpSummary.UseVisualStyleBackColor = True
        '
        'dgDefferedTaxAssets
        '
        Me.dgDefferedTaxAssets.AllowUserToAddRows = False
        Me.dgDefferedTaxAssets.AllowUserToDeleteRows = False
        Me.dgDefferedTaxAssets.AllowUserToResizeColumns = False
        Me.dgDefferedTaxAssets.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.White
        Me.dgDefferedTaxAssets.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgDefferedTaxAssets.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgDefferedTaxAssets.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.dgDefferedTaxAssets.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgDefferedTaxAssets.DefaultCellStyle = DataGridViewCellStyle2
        Me.dgDefferedTaxAssets.Location = New System.Drawing.Point(3, 3)
        Me.dgDefferedTaxAssets.Name = "dgDefferedTaxAssets"
        Me.dgDefferedTaxAssets.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgDefferedTaxAssets.Size = New System.Drawing.Size(540, 263)
        Me.dgDefferedTaxAssets.TabIndex = 8
        '
        'tabpDefferedTaxAssets
        '
        Me.tabpDefferedTaxAssets.Controls.Add(Me.lblBalCF)
        Me.tabpDefferedTaxAssets.Controls.Add(Me.lblTotal)
        Me.tabpDefferedTaxAssets.Controls.Add(Me.Label5)
        Me.tabpDefferedTaxAssets.Controls.Add(Me.Label4)
        Me.tabpDefferedTaxAssets.Controls.Add(Me.Label2)
        Me.tabpDefferedTaxAssets.Controls.Add(Me.txtTotCurrent)
        Me.tabpDefferedTaxAssets.Controls.Add(Me.txtBFCurrent)
        Me.tabpDefferedTaxAssets.Controls.Add(Me.txtGroupTot2)
        Me.tabpDefferedTaxAssets.Controls.Add(Me.txtGroupTot1)
        Me.tabpDefferedTaxAssets.Controls.Add(Me.txtBalBF)
        Me.tabpDefferedTaxAssets.Controls.Add(Me.lblQualiBalBF)
        Me.tabpDefferedTaxAssets.Controls.Add(Me.txtCurrent)
        Me.tabpDefferedTaxAssets.Controls.Add(Me.txtHistoricalAdjustment)
        Me.tabpDefferedTaxAssets.Controls.Add(Me.lblQualiAddtions)
        Me.tabpDefferedTaxAssets.Controls.Add(Me.lblHistoricalAdj)
        Me.tabpDefferedTaxAssets.Controls.Add(Me.cmbPeriod)
        Me.tabpDefferedTaxAssets.Controls.Add(Me.cmbYear)
        Me.tabpDefferedTaxAssets.Controls.Add(Me.lblPeriod)
        Me.tabpDefferedTaxAssets.Controls.Add(Me.lblYear)
        Me.tabpDefferedTaxAssets.Location = New System.Drawing.Point(4, 24)
        Me.tabpDefferedTaxAssets.Name = "tabpDefferedTaxAssets"
        Me.tabpDefferedTaxAssets.Padding = New System.Windows.Forms.Padding(3)
        Me.tabpDefferedTaxAssets.Size = New System.Drawing.Size(546, 272)
        Me.tabpDefferedTaxAssets.TabIndex = 1
        Me.tabpDefferedTaxAssets.Text = "Deferred Tax Assets Not Recognized Data Entry"
        Me.tabpDefferedTaxAssets.UseVisualStyleBackColor = True
        '
        'lblBalCF
        '
        Me.lblBalCF.AutoSize = True
        Me.lblBalCF.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBalCF.Location = New System.Drawing.Point(8, 210)
        Me.lblBalCF.Name = "lblBalCF"
        Me.lblBalCF.Size = New System.Drawing.Size(73, 15)
        Me.lblBalCF.TabIndex = 82
        Me.lblBalCF.Text = "Balance C/F"
        '
        'lblTotal
        '
        Me.lblTotal.AutoSize = True
        Me.lblTotal.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotal.Location = New System.Drawing.Point(7, 123)
        Me.lblTotal.Name = "lblTotal"
        Me.lblTotal.Size = New System.Drawing.Size(34, 15)
        Me.lblTotal.TabIndex = 81
        Me.lblTotal.Text = "Total"
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.RoyalBlue
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.Info
        Me.Label5.Location = New System.Drawing.Point(408, 150)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(99, 23)
        Me.Label5.TabIndex = 80
        Me.Label5.Text = "Total"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.RoyalBlue
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.Info
        Me.Label4.Location = New System.Drawing.Point(296, 150)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(99, 23)
        Me.Label4.TabIndex = 79
        Me.Label4.Text = "Current"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.RoyalBlue
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.Info
        Me.Label2.Location = New System.Drawing.Point(181, 150)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(99, 23)
        Me.Label2.TabIndex = 78
        Me.Label2.Text = "B/F"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtTotCurrent
        '
        Me.txtTotCurrent.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtTotCurrent.DataType = "integer"
        Me.txtTotCurrent.DecimalPoint = CType(0, Short)
        Me.txtTotCurrent.Enabled = False
        Me.txtTotCurrent.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotCurrent.Location = New System.Drawing.Point(407, 177)
        Me.txtTotCurrent.Name = "txtTotCurrent"
        Me.txtTotCurrent.Size = New System.Drawing.Size(100, 21)
        Me.txtTotCurrent.TabIndex = 77
        Me.txtTotCurrent.Tag = "Additions"
        Me.txtTotCurrent.Text = "0"
        Me.txtTotCurrent.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtBFCurrent
        '
        Me.txtBFCurrent.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtBFCurrent.DataType = "integer"
        Me.txtBFCurrent.DecimalPoint = CType(0, Short)
        Me.txtBFCurrent.Enabled = False
        Me.txtBFCurrent.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBFCurrent.Location = New System.Drawing.Point(179, 176)
        Me.txtBFCurrent.Name = "txtBFCurrent"
        Me.txtBFCurrent.Size = New System.Drawing.Size(100, 21)
        Me.txtBFCurrent.TabIndex = 76
        Me.txtBFCurrent.Tag = "Additions"
        Me.txtBFCurrent.Text = "0"
        Me.txtBFCurrent.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtGroupTot2
        '
        Me.txtGroupTot2.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtGroupTot2.DataType = "integer"
        Me.txtGroupTot2.DecimalPoint = CType(0, Short)
        Me.txtGroupTot2.Enabled = False
        Me.txtGroupTot2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtGroupTot2.Location = New System.Drawing.Point(407, 204)
        Me.txtGroupTot2.Name = "txtGroupTot2"
        Me.txtGroupTot2.Size = New System.Drawing.Size(100, 21)
        Me.txtGroupTot2.TabIndex = 75
        Me.txtGroupTot2.Tag = "HistoricalAdjustment"
        Me.txtGroupTot2.Text = "0"
        Me.txtGroupTot2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtGroupTot1
        '
        Me.txtGroupTot1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtGroupTot1.DataType = "integer"
        Me.txtGroupTot1.DecimalPoint = CType(0, Short)
        Me.txtGroupTot1.Enabled = False
        Me.txtGroupTot1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtGroupTot1.Location = New System.Drawing.Point(407, 117)
        Me.txtGroupTot1.Name = "txtGroupTot1"
        Me.txtGroupTot1.Size = New System.Drawing.Size(100, 21)
        Me.txtGroupTot1.TabIndex = 72
        Me.txtGroupTot1.Tag = "HistoricalAdjustment"
        Me.txtGroupTot1.Text = "0"
        Me.txtGroupTot1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtBalBF
        '
        Me.txtBalBF.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtBalBF.DataType = "integer"
        Me.txtBalBF.DecimalPoint = CType(0, Short)
        Me.txtBalBF.Enabled = False
        Me.txtBalBF.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBalBF.Location = New System.Drawing.Point(407, 91)
        Me.txtBalBF.Name = "txtBalBF"
        Me.txtBalBF.Size = New System.Drawing.Size(100, 21)
        Me.txtBalBF.TabIndex = 70
        Me.txtBalBF.Tag = "HistoricalAdjustment"
        Me.txtBalBF.Text = "0"
        Me.txtBalBF.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblQualiBalBF
        '
        Me.lblQualiBalBF.AutoSize = True
        Me.lblQualiBalBF.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblQualiBalBF.Location = New System.Drawing.Point(7, 97)
        Me.lblQualiBalBF.Name = "lblQualiBalBF"
        Me.lblQualiBalBF.Size = New System.Drawing.Size(73, 15)
        Me.lblQualiBalBF.TabIndex = 73
        Me.lblQualiBalBF.Text = "Balance B/F"
        '
        'txtCurrent
        '
        Me.txtCurrent.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtCurrent.DataType = "integer"
        Me.txtCurrent.DecimalPoint = CType(0, Short)
        Me.txtCurrent.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCurrent.Location = New System.Drawing.Point(295, 177)
        Me.txtCurrent.Name = "txtCurrent"
        Me.txtCurrent.Size = New System.Drawing.Size(100, 21)
        Me.txtCurrent.TabIndex = 74
        Me.txtCurrent.Tag = "Additions"
        Me.txtCurrent.Text = "0"
        Me.txtCurrent.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtHistoricalAdjustment
        '
        Me.txtHistoricalAdjustment.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtHistoricalAdjustment.DataType = "integer"
        Me.txtHistoricalAdjustment.DecimalPoint = CType(0, Short)
        Me.txtHistoricalAdjustment.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtHistoricalAdjustment.Location = New System.Drawing.Point(407, 66)
        Me.txtHistoricalAdjustment.Name = "txtHistoricalAdjustment"
        Me.txtHistoricalAdjustment.Size = New System.Drawing.Size(100, 21)
        Me.txtHistoricalAdjustment.TabIndex = 71
        Me.txtHistoricalAdjustment.Tag = "HistoricalAdjustment"
        Me.txtHistoricalAdjustment.Text = "0"
        Me.txtHistoricalAdjustment.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblQualiAddtions
        '
        Me.lblQualiAddtions.AutoSize = True
        Me.lblQualiAddtions.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblQualiAddtions.Location = New System.Drawing.Point(7, 183)
        Me.lblQualiAddtions.Name = "lblQualiAddtions"
        Me.lblQualiAddtions.Size = New System.Drawing.Size(47, 15)
        Me.lblQualiAddtions.TabIndex = 69
        Me.lblQualiAddtions.Text = "Current"
        '
        'lblHistoricalAdj
        '
        Me.lblHistoricalAdj.AutoSize = True
        Me.lblHistoricalAdj.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHistoricalAdj.Location = New System.Drawing.Point(8, 72)
        Me.lblHistoricalAdj.Name = "lblHistoricalAdj"
        Me.lblHistoricalAdj.Size = New System.Drawing.Size(122, 15)
        Me.lblHistoricalAdj.TabIndex = 68
        Me.lblHistoricalAdj.Text = "Historical Adjustment"
        '
        'cmbPeriod
        '
        Me.cmbPeriod.BackColor = System.Drawing.Color.AliceBlue
        Me.cmbPeriod.FormattingEnabled = True
        Me.cmbPeriod.Location = New System.Drawing.Point(303, 13)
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
        Me.cmbYear.Location = New System.Drawing.Point(98, 13)
        Me.cmbYear.Name = "cmbYear"
        Me.cmbYear.Size = New System.Drawing.Size(121, 23)
        Me.cmbYear.TabIndex = 1
        Me.cmbYear.Tag = "FiscalYear"
        '
        'lblPeriod
        '
        Me.lblPeriod.AutoSize = True
        Me.lblPeriod.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPeriod.Location = New System.Drawing.Point(254, 16)
        Me.lblPeriod.Name = "lblPeriod"
        Me.lblPeriod.Size = New System.Drawing.Size(43, 15)
        Me.lblPeriod.TabIndex = 2
        Me.lblPeriod.Text = "Period"
        '
        'lblYear
        '
        Me.lblYear.AutoSize = True
        Me.lblYear.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblYear.Location = New System.Drawing.Point(7, 16)
        Me.lblYear.Name = "lblYear"
        Me.lblYear.Size = New System.Drawing.Size(85, 15)
        Me.lblYear.TabIndex = 0
        Me.lblYear.Text = "Financial Year"
        '
        'tsIndAdj
        '
        Me.tsIndAdj.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NewToolStripButton, Me.SaveToolStripButton, Me.DeleteToolStripButton, Me.toolStripSeparator, Me.toolStripSeparator1, Me.CloseToolStripButton, Me.HelpToolStripButton})
        Me.tsIndAdj.Location = New System.Drawing.Point(0, 0)
        Me.tsIndAdj.Name = "tsIndAdj"
        Me.tsIndAdj.Size = New System.Drawing.Size(556, 36)
        Me.tsIndAdj.TabIndex = 48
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
        'Trx_DefferedTaxAssets
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(556, 341)
        Me.Controls.Add(Me.tsIndAdj)
        Me.Controls.Add(Me.tabDefferedTaxAssets)
        Me.Name = "Trx_DefferedTaxAssets"
        Me.Text = "Deferred Tax Assets Not Recognized"
        Me.tabDefferedTaxAssets.ResumeLayout(False)
        Me.tabpSummary.ResumeLayout(False)
        CType(Me.dgDefferedTaxAssets, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabpDefferedTaxAssets.ResumeLayout(False)
        Me.tabpDefferedTaxAssets.PerformLayout()
        Me.tsIndAdj.ResumeLayout(False)
        Me.tsIndAdj.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents tabDefferedTaxAssets As FMergeControl.FMerge_TabControl
    Friend WithEvents tabpSummary As System.Windows.Forms.TabPage
    Friend WithEvents dgDefferedTaxAssets As FMergeControl.FMerge_DataGridView
    Friend WithEvents tabpDefferedTaxAssets As System.Windows.Forms.TabPage
    Friend WithEvents cmbPeriod As FMergeControl.FMerge_ComboBox
    Friend WithEvents cmbYear As FMergeControl.FMerge_ComboBox
    Friend WithEvents lblPeriod As System.Windows.Forms.Label
    Friend WithEvents lblYear As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtTotCurrent As FMergeControl.FMerge_NumberBox
    Friend WithEvents txtBFCurrent As FMergeControl.FMerge_NumberBox
    Friend WithEvents txtGroupTot2 As FMergeControl.FMerge_NumberBox
    Friend WithEvents txtGroupTot1 As FMergeControl.FMerge_NumberBox
    Friend WithEvents txtBalBF As FMergeControl.FMerge_NumberBox
    Friend WithEvents lblQualiBalBF As System.Windows.Forms.Label
    Friend WithEvents txtCurrent As FMergeControl.FMerge_NumberBox
    Friend WithEvents txtHistoricalAdjustment As FMergeControl.FMerge_NumberBox
    Friend WithEvents lblQualiAddtions As System.Windows.Forms.Label
    Friend WithEvents lblHistoricalAdj As System.Windows.Forms.Label
    Friend WithEvents tsIndAdj As System.Windows.Forms.ToolStrip
    Friend WithEvents NewToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents SaveToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents DeleteToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents toolStripSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents toolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CloseToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents HelpToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents lblBalCF As System.Windows.Forms.Label
    Friend WithEvents lblTotal As System.Windows.Forms.Label
End Class
