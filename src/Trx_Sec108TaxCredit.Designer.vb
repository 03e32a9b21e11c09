<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Trx_Sec108TaxCredit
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Trx_Sec108TaxCredit))
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.tsIndAdj = New System.Windows.Forms.ToolStrip()
        Me.NewToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.SaveToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.DeleteToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.toolStripSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.toolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.CloseToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.HelpToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.tabTaxCredit = New FMergeControl.FMerge_TabControl(Me.components)
        Me.tabpSummary = New System.Windows.Forms.TabPage()
        Me.dgDefferedTaxAssets = New FMergeControl.FMerge_DataGridView(Me.components)
        Me.tabpTaxCredit = New System.Windows.Forms.TabPage()
        Me.txtTotUtilised = New FMergeControl.FMerge_NumberBox()
        Me.txtBfUtilised = New FMergeControl.FMerge_NumberBox()
        Me.txtUtilised = New FMergeControl.FMerge_NumberBox()
        Me.lblUtilised = New System.Windows.Forms.Label()
        Me.lblBalCF = New System.Windows.Forms.Label()
        Me.lblTotal = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtTotAddition = New FMergeControl.FMerge_NumberBox()
        Me.txtBFAddition = New FMergeControl.FMerge_NumberBox()
        Me.txtGroupTot2 = New FMergeControl.FMerge_NumberBox()
        Me.txtGroupTot1 = New FMergeControl.FMerge_NumberBox()
        Me.txtBalBF = New FMergeControl.FMerge_NumberBox()
        Me.lblQualiBalBF = New System.Windows.Forms.Label()
        Me.txtAddition = New FMergeControl.FMerge_NumberBox()
        Me.txtHistoricalAdjustment = New FMergeControl.FMerge_NumberBox()
        Me.lblAddtion = New System.Windows.Forms.Label()
        Me.lblHistoricalAdj = New System.Windows.Forms.Label()
        Me.cmbPeriod = New FMergeControl.FMerge_ComboBox()
        Me.cmbYear = New FMergeControl.FMerge_ComboBox()
        Me.lblPeriod = New System.Windows.Forms.Label()
        Me.lblYear = New System.Windows.Forms.Label()
        Me.tsIndAdj.SuspendLayout()
        Me.tabTaxCredit.SuspendLayout()
        Me.tabpSummary.SuspendLayout()
        CType(Me.dgDefferedTaxAssets, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabpTaxCredit.SuspendLayout()
        Me.SuspendLayout()
        '
        'tsIndAdj
        '
        Me.tsIndAdj.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NewToolStripButton, Me.SaveToolStripButton, Me.DeleteToolStripButton, Me.toolStripSeparator, Me.toolStripSeparator1, Me.CloseToolStripButton, Me.HelpToolStripButton})
        Me.tsIndAdj.Location = New System.Drawing.Point(0, 0)
        Me.tsIndAdj.Name = "tsIndAdj"
        Me.tsIndAdj.Size = New System.Drawing.Size(567, 36)
        Me.tsIndAdj.TabIndex = 50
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
        'tabTaxCredit
        '
        Me.tabTaxCredit.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.tabTaxCredit.Controls.Add(Me.tabpSummary)
        Me.tabTaxCredit.Controls.Add(Me.tabpTaxCredit)
        Me.tabTaxCredit.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.tabTaxCredit.Location = New System.Drawing.Point(0, 39)
        Me.tabTaxCredit.Name = "tabTaxCredit"
        Me.tabTaxCredit.SelectedIndex = 0
        Me.tabTaxCredit.Size = New System.Drawing.Size(567, 300)
        Me.tabTaxCredit.TabIndex = 49
        Me.tabTaxCredit.TabStop = False
        Me.tabTaxCredit.ToolBar = Nothing
        '
        'tabpSummary
        '
        Me.tabpSummary.Controls.Add(Me.dgDefferedTaxAssets)
        Me.tabpSummary.Location = New System.Drawing.Point(4, 24)
        Me.tabpSummary.Name = "tabpSummary"
        Me.tabpSummary.Padding = New System.Windows.Forms.Padding(3)
        Me.tabpSummary.Size = New System.Drawing.Size(556, 272)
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
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.White
        Me.dgDefferedTaxAssets.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle3
        Me.dgDefferedTaxAssets.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgDefferedTaxAssets.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.dgDefferedTaxAssets.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgDefferedTaxAssets.DefaultCellStyle = DataGridViewCellStyle4
        Me.dgDefferedTaxAssets.Location = New System.Drawing.Point(3, 6)
        Me.dgDefferedTaxAssets.Name = "dgDefferedTaxAssets"
        Me.dgDefferedTaxAssets.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgDefferedTaxAssets.Size = New System.Drawing.Size(550, 263)
        Me.dgDefferedTaxAssets.TabIndex = 8
        '
        'tabpTaxCredit
        '
        Me.tabpTaxCredit.Controls.Add(Me.txtTotUtilised)
        Me.tabpTaxCredit.Controls.Add(Me.txtBfUtilised)
        Me.tabpTaxCredit.Controls.Add(Me.txtUtilised)
        Me.tabpTaxCredit.Controls.Add(Me.lblUtilised)
        Me.tabpTaxCredit.Controls.Add(Me.lblBalCF)
        Me.tabpTaxCredit.Controls.Add(Me.lblTotal)
        Me.tabpTaxCredit.Controls.Add(Me.Label5)
        Me.tabpTaxCredit.Controls.Add(Me.Label4)
        Me.tabpTaxCredit.Controls.Add(Me.Label2)
        Me.tabpTaxCredit.Controls.Add(Me.txtTotAddition)
        Me.tabpTaxCredit.Controls.Add(Me.txtBFAddition)
        Me.tabpTaxCredit.Controls.Add(Me.txtGroupTot2)
        Me.tabpTaxCredit.Controls.Add(Me.txtGroupTot1)
        Me.tabpTaxCredit.Controls.Add(Me.txtBalBF)
        Me.tabpTaxCredit.Controls.Add(Me.lblQualiBalBF)
        Me.tabpTaxCredit.Controls.Add(Me.txtAddition)
        Me.tabpTaxCredit.Controls.Add(Me.txtHistoricalAdjustment)
        Me.tabpTaxCredit.Controls.Add(Me.lblAddtion)
        Me.tabpTaxCredit.Controls.Add(Me.lblHistoricalAdj)
        Me.tabpTaxCredit.Controls.Add(Me.cmbPeriod)
        Me.tabpTaxCredit.Controls.Add(Me.cmbYear)
        Me.tabpTaxCredit.Controls.Add(Me.lblPeriod)
        Me.tabpTaxCredit.Controls.Add(Me.lblYear)
        Me.tabpTaxCredit.Location = New System.Drawing.Point(4, 24)
        Me.tabpTaxCredit.Name = "tabpTaxCredit"
        Me.tabpTaxCredit.Padding = New System.Windows.Forms.Padding(3)
        Me.tabpTaxCredit.Size = New System.Drawing.Size(559, 272)
        Me.tabpTaxCredit.TabIndex = 1
        Me.tabpTaxCredit.Text = "Section 108 Tax Credit Data Entry"
        Me.tabpTaxCredit.UseVisualStyleBackColor = True
        '
        'txtTotUtilised
        '
        Me.txtTotUtilised.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtTotUtilised.DataType = "integer"
        Me.txtTotUtilised.DecimalPoint = CType(0, Short)
        Me.txtTotUtilised.Enabled = False
        Me.txtTotUtilised.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotUtilised.Location = New System.Drawing.Point(407, 202)
        Me.txtTotUtilised.Name = "txtTotUtilised"
        Me.txtTotUtilised.Size = New System.Drawing.Size(100, 21)
        Me.txtTotUtilised.TabIndex = 86
        Me.txtTotUtilised.Tag = "Utilised"
        Me.txtTotUtilised.Text = "0"
        Me.txtTotUtilised.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtBfUtilised
        '
        Me.txtBfUtilised.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtBfUtilised.DataType = "integer"
        Me.txtBfUtilised.DecimalPoint = CType(0, Short)
        Me.txtBfUtilised.Enabled = False
        Me.txtBfUtilised.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBfUtilised.Location = New System.Drawing.Point(179, 201)
        Me.txtBfUtilised.Name = "txtBfUtilised"
        Me.txtBfUtilised.Size = New System.Drawing.Size(100, 21)
        Me.txtBfUtilised.TabIndex = 85
        Me.txtBfUtilised.Tag = "Utilised"
        Me.txtBfUtilised.Text = "0"
        Me.txtBfUtilised.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtUtilised
        '
        Me.txtUtilised.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtUtilised.DataType = "integer"
        Me.txtUtilised.DecimalPoint = CType(0, Short)
        Me.txtUtilised.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtUtilised.Location = New System.Drawing.Point(295, 202)
        Me.txtUtilised.Name = "txtUtilised"
        Me.txtUtilised.Size = New System.Drawing.Size(100, 21)
        Me.txtUtilised.TabIndex = 84
        Me.txtUtilised.Tag = "Utilised"
        Me.txtUtilised.Text = "0"
        Me.txtUtilised.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblUtilised
        '
        Me.lblUtilised.AutoSize = True
        Me.lblUtilised.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUtilised.Location = New System.Drawing.Point(7, 208)
        Me.lblUtilised.Name = "lblUtilised"
        Me.lblUtilised.Size = New System.Drawing.Size(128, 15)
        Me.lblUtilised.TabIndex = 83
        Me.lblUtilised.Text = "Less : Amount Utilised"
        '
        'lblBalCF
        '
        Me.lblBalCF.AutoSize = True
        Me.lblBalCF.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBalCF.Location = New System.Drawing.Point(8, 234)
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
        'txtTotAddition
        '
        Me.txtTotAddition.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtTotAddition.DataType = "integer"
        Me.txtTotAddition.DecimalPoint = CType(0, Short)
        Me.txtTotAddition.Enabled = False
        Me.txtTotAddition.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotAddition.Location = New System.Drawing.Point(407, 177)
        Me.txtTotAddition.Name = "txtTotAddition"
        Me.txtTotAddition.Size = New System.Drawing.Size(100, 21)
        Me.txtTotAddition.TabIndex = 77
        Me.txtTotAddition.Tag = "Addition"
        Me.txtTotAddition.Text = "0"
        Me.txtTotAddition.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtBFAddition
        '
        Me.txtBFAddition.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtBFAddition.DataType = "integer"
        Me.txtBFAddition.DecimalPoint = CType(0, Short)
        Me.txtBFAddition.Enabled = False
        Me.txtBFAddition.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBFAddition.Location = New System.Drawing.Point(179, 176)
        Me.txtBFAddition.Name = "txtBFAddition"
        Me.txtBFAddition.Size = New System.Drawing.Size(100, 21)
        Me.txtBFAddition.TabIndex = 76
        Me.txtBFAddition.Tag = "Addition"
        Me.txtBFAddition.Text = "0"
        Me.txtBFAddition.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtGroupTot2
        '
        Me.txtGroupTot2.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtGroupTot2.DataType = "integer"
        Me.txtGroupTot2.DecimalPoint = CType(0, Short)
        Me.txtGroupTot2.Enabled = False
        Me.txtGroupTot2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtGroupTot2.Location = New System.Drawing.Point(407, 228)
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
        'txtAddition
        '
        Me.txtAddition.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtAddition.DataType = "integer"
        Me.txtAddition.DecimalPoint = CType(0, Short)
        Me.txtAddition.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAddition.Location = New System.Drawing.Point(295, 177)
        Me.txtAddition.Name = "txtAddition"
        Me.txtAddition.Size = New System.Drawing.Size(100, 21)
        Me.txtAddition.TabIndex = 74
        Me.txtAddition.Tag = "Addition"
        Me.txtAddition.Text = "0"
        Me.txtAddition.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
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
        'lblAddtion
        '
        Me.lblAddtion.AutoSize = True
        Me.lblAddtion.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAddtion.Location = New System.Drawing.Point(7, 183)
        Me.lblAddtion.Name = "lblAddtion"
        Me.lblAddtion.Size = New System.Drawing.Size(51, 15)
        Me.lblAddtion.TabIndex = 69
        Me.lblAddtion.Text = "Addition"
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
        'Trx_Sec108TaxCredit
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(567, 336)
        Me.Controls.Add(Me.tsIndAdj)
        Me.Controls.Add(Me.tabTaxCredit)
        Me.Name = "Trx_Sec108TaxCredit"
        Me.Text = "Trx_Sec108TaxCredit"
        Me.tsIndAdj.ResumeLayout(False)
        Me.tsIndAdj.PerformLayout()
        Me.tabTaxCredit.ResumeLayout(False)
        Me.tabpSummary.ResumeLayout(False)
        CType(Me.dgDefferedTaxAssets, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabpTaxCredit.ResumeLayout(False)
        Me.tabpTaxCredit.PerformLayout()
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
    Friend WithEvents tabTaxCredit As FMergeControl.FMerge_TabControl
    Friend WithEvents tabpSummary As System.Windows.Forms.TabPage
    Friend WithEvents dgDefferedTaxAssets As FMergeControl.FMerge_DataGridView
    Friend WithEvents tabpTaxCredit As System.Windows.Forms.TabPage
    Friend WithEvents lblBalCF As System.Windows.Forms.Label
    Friend WithEvents lblTotal As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtTotAddition As FMergeControl.FMerge_NumberBox
    Friend WithEvents txtBFAddition As FMergeControl.FMerge_NumberBox
    Friend WithEvents txtGroupTot2 As FMergeControl.FMerge_NumberBox
    Friend WithEvents txtGroupTot1 As FMergeControl.FMerge_NumberBox
    Friend WithEvents txtBalBF As FMergeControl.FMerge_NumberBox
    Friend WithEvents lblQualiBalBF As System.Windows.Forms.Label
    Friend WithEvents txtAddition As FMergeControl.FMerge_NumberBox
    Friend WithEvents txtHistoricalAdjustment As FMergeControl.FMerge_NumberBox
    Friend WithEvents lblAddtion As System.Windows.Forms.Label
    Friend WithEvents lblHistoricalAdj As System.Windows.Forms.Label
    Friend WithEvents cmbPeriod As FMergeControl.FMerge_ComboBox
    Friend WithEvents cmbYear As FMergeControl.FMerge_ComboBox
    Friend WithEvents lblPeriod As System.Windows.Forms.Label
    Friend WithEvents lblYear As System.Windows.Forms.Label
    Friend WithEvents txtTotUtilised As FMergeControl.FMerge_NumberBox
    Friend WithEvents txtBfUtilised As FMergeControl.FMerge_NumberBox
    Friend WithEvents txtUtilised As FMergeControl.FMerge_NumberBox
    Friend WithEvents lblUtilised As System.Windows.Forms.Label
End Class
