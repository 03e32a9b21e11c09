<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class M_Transfer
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(M_Transfer))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.txtRemarks = New FMergeControl.Fmerge_TextBox
        Me.cmbToSubCat = New FMergeControl.FMerge_ComboBox
        Me.cmbFrSubCat = New FMergeControl.FMerge_ComboBox
        Me.cmbPeriod = New FMergeControl.FMerge_ComboBox
        Me.lblRemarks = New System.Windows.Forms.Label
        Me.cmbYear = New FMergeControl.FMerge_ComboBox
        Me.lblToSubCat = New System.Windows.Forms.Label
        Me.lblPeriod = New System.Windows.Forms.Label
        Me.lblFrSubCat = New System.Windows.Forms.Label
        Me.lblYear = New System.Windows.Forms.Label
        Me.lblAmountDepreciation = New System.Windows.Forms.Label
        Me.txtAmountDepreciation2 = New FMergeControl.FMerge_NumberBox
        Me.txtAmountDepreciation1 = New FMergeControl.FMerge_NumberBox
        Me.cmbToDepreciation2 = New FMergeControl.FMerge_ComboBox
        Me.cmbFromDepreciation2 = New FMergeControl.FMerge_ComboBox
        Me.cmbToDepreciation1 = New FMergeControl.FMerge_ComboBox
        Me.cmbFromDepreciation1 = New FMergeControl.FMerge_ComboBox
        Me.lblToDepreciation = New System.Windows.Forms.Label
        Me.lblFromDepreciation = New System.Windows.Forms.Label
        Me.lblAmountAtCost = New System.Windows.Forms.Label
        Me.txtAmountAtCost2 = New FMergeControl.FMerge_NumberBox
        Me.txtAmountAtCost1 = New FMergeControl.FMerge_NumberBox
        Me.cmbToAtCost2 = New FMergeControl.FMerge_ComboBox
        Me.cmbFromAtCost2 = New FMergeControl.FMerge_ComboBox
        Me.cmbToAtCost1 = New FMergeControl.FMerge_ComboBox
        Me.cmbFromAtCost1 = New FMergeControl.FMerge_ComboBox
        Me.lblToAtCost = New System.Windows.Forms.Label
        Me.lblFromAtCost = New System.Windows.Forms.Label
        Me.tsTransfer = New System.Windows.Forms.ToolStrip
        Me.NewToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.SaveToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.DeleteToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.toolStripSeparator = New System.Windows.Forms.ToolStripSeparator
        Me.toolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.CloseToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.HelpToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.tabTransfer = New FMergeControl.FMerge_TabControl(Me.components)
        Me.tabpSummary = New System.Windows.Forms.TabPage
        Me.dgTransfer = New FMergeControl.FMerge_DataGridView(Me.components)
        Me.tabpTransfer = New System.Windows.Forms.TabPage
        Me.tabTransferDetail = New System.Windows.Forms.TabControl
        Me.tabpAtCost = New System.Windows.Forms.TabPage
        Me.tabpDepreciation = New System.Windows.Forms.TabPage
        Me.btnDescEdit = New System.Windows.Forms.Button
        Me.tsTransfer.SuspendLayout()
        Me.tabTransfer.SuspendLayout()
        Me.tabpSummary.SuspendLayout()
        CType(Me.dgTransfer, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabpTransfer.SuspendLayout()
        Me.tabTransferDetail.SuspendLayout()
        Me.tabpAtCost.SuspendLayout()
        Me.tabpDepreciation.SuspendLayout()
        Me.SuspendLayout()
        '
        'txtRemarks
        '
        Me.txtRemarks.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtRemarks.DataType = Nothing
        Me.txtRemarks.DecimalPoint = CType(0, Short)
        Me.txtRemarks.Location = New System.Drawing.Point(130, 63)
        Me.txtRemarks.Name = "txtRemarks"
        Me.txtRemarks.Size = New System.Drawing.Size(424, 21)
        Me.txtRemarks.TabIndex = 5
        Me.txtRemarks.Tag = "Description"
        '
        'cmbToSubCat
        '
        Me.cmbToSubCat.BackColor = System.Drawing.Color.AliceBlue
        Me.cmbToSubCat.FormattingEnabled = True
        Me.cmbToSubCat.Location = New System.Drawing.Point(368, 39)
        Me.cmbToSubCat.Name = "cmbToSubCat"
        Me.cmbToSubCat.Size = New System.Drawing.Size(186, 23)
        Me.cmbToSubCat.TabIndex = 4
        Me.cmbToSubCat.Tag = "Description"
        '
        'cmbFrSubCat
        '
        Me.cmbFrSubCat.BackColor = System.Drawing.Color.AliceBlue
        Me.cmbFrSubCat.FormattingEnabled = True
        Me.cmbFrSubCat.Location = New System.Drawing.Point(130, 39)
        Me.cmbFrSubCat.Name = "cmbFrSubCat"
        Me.cmbFrSubCat.Size = New System.Drawing.Size(184, 23)
        Me.cmbFrSubCat.TabIndex = 3
        Me.cmbFrSubCat.Tag = "Description"
        '
        'cmbPeriod
        '
        Me.cmbPeriod.BackColor = System.Drawing.Color.AliceBlue
        Me.cmbPeriod.FormattingEnabled = True
        Me.cmbPeriod.Location = New System.Drawing.Point(368, 15)
        Me.cmbPeriod.Name = "cmbPeriod"
        Me.cmbPeriod.Size = New System.Drawing.Size(112, 23)
        Me.cmbPeriod.TabIndex = 2
        Me.cmbPeriod.Tag = "FiscalMonth"
        '
        'lblRemarks
        '
        Me.lblRemarks.AutoSize = True
        Me.lblRemarks.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRemarks.Location = New System.Drawing.Point(9, 65)
        Me.lblRemarks.Name = "lblRemarks"
        Me.lblRemarks.Size = New System.Drawing.Size(57, 15)
        Me.lblRemarks.TabIndex = 5
        Me.lblRemarks.Text = "Remarks"
        '
        'cmbYear
        '
        Me.cmbYear.BackColor = System.Drawing.Color.AliceBlue
        Me.cmbYear.Enabled = False
        Me.cmbYear.FormattingEnabled = True
        Me.cmbYear.Location = New System.Drawing.Point(130, 15)
        Me.cmbYear.Name = "cmbYear"
        Me.cmbYear.Size = New System.Drawing.Size(112, 23)
        Me.cmbYear.TabIndex = 1
        Me.cmbYear.Tag = "FiscalYear"
        '
        'lblToSubCat
        '
        Me.lblToSubCat.AutoSize = True
        Me.lblToSubCat.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblToSubCat.Location = New System.Drawing.Point(320, 40)
        Me.lblToSubCat.Name = "lblToSubCat"
        Me.lblToSubCat.Size = New System.Drawing.Size(21, 15)
        Me.lblToSubCat.TabIndex = 3
        Me.lblToSubCat.Text = "To"
        '
        'lblPeriod
        '
        Me.lblPeriod.AutoSize = True
        Me.lblPeriod.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPeriod.Location = New System.Drawing.Point(320, 16)
        Me.lblPeriod.Name = "lblPeriod"
        Me.lblPeriod.Size = New System.Drawing.Size(43, 15)
        Me.lblPeriod.TabIndex = 2
        Me.lblPeriod.Text = "Period"
        '
        'lblFrSubCat
        '
        Me.lblFrSubCat.AutoSize = True
        Me.lblFrSubCat.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFrSubCat.Location = New System.Drawing.Point(8, 42)
        Me.lblFrSubCat.Name = "lblFrSubCat"
        Me.lblFrSubCat.Size = New System.Drawing.Size(115, 15)
        Me.lblFrSubCat.TabIndex = 1
        Me.lblFrSubCat.Text = "From Sub Category "
        '
        'lblYear
        '
        Me.lblYear.AutoSize = True
        Me.lblYear.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblYear.Location = New System.Drawing.Point(9, 20)
        Me.lblYear.Name = "lblYear"
        Me.lblYear.Size = New System.Drawing.Size(85, 15)
        Me.lblYear.TabIndex = 0
        Me.lblYear.Text = "Financial Year"
        '
        'lblAmountDepreciation
        '
        Me.lblAmountDepreciation.AutoSize = True
        Me.lblAmountDepreciation.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAmountDepreciation.Location = New System.Drawing.Point(331, 23)
        Me.lblAmountDepreciation.Name = "lblAmountDepreciation"
        Me.lblAmountDepreciation.Size = New System.Drawing.Size(49, 15)
        Me.lblAmountDepreciation.TabIndex = 21
        Me.lblAmountDepreciation.Text = "Amount"
        '
        'txtAmountDepreciation2
        '
        Me.txtAmountDepreciation2.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtAmountDepreciation2.DataType = "integer"
        Me.txtAmountDepreciation2.DecimalPoint = CType(0, Short)
        Me.txtAmountDepreciation2.Location = New System.Drawing.Point(334, 86)
        Me.txtAmountDepreciation2.Name = "txtAmountDepreciation2"
        Me.txtAmountDepreciation2.Size = New System.Drawing.Size(100, 21)
        Me.txtAmountDepreciation2.TabIndex = 17
        Me.txtAmountDepreciation2.Tag = "Amount"
        Me.txtAmountDepreciation2.Text = "0"
        Me.txtAmountDepreciation2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtAmountDepreciation2.Visible = False
        '
        'txtAmountDepreciation1
        '
        Me.txtAmountDepreciation1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtAmountDepreciation1.DataType = "integer"
        Me.txtAmountDepreciation1.DecimalPoint = CType(0, Short)
        Me.txtAmountDepreciation1.Location = New System.Drawing.Point(334, 57)
        Me.txtAmountDepreciation1.Name = "txtAmountDepreciation1"
        Me.txtAmountDepreciation1.Size = New System.Drawing.Size(100, 21)
        Me.txtAmountDepreciation1.TabIndex = 14
        Me.txtAmountDepreciation1.Tag = "Amount"
        Me.txtAmountDepreciation1.Text = "0"
        Me.txtAmountDepreciation1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'cmbToDepreciation2
        '
        Me.cmbToDepreciation2.BackColor = System.Drawing.Color.AliceBlue
        Me.cmbToDepreciation2.Enabled = False
        Me.cmbToDepreciation2.FormattingEnabled = True
        Me.cmbToDepreciation2.Location = New System.Drawing.Point(174, 84)
        Me.cmbToDepreciation2.Name = "cmbToDepreciation2"
        Me.cmbToDepreciation2.Size = New System.Drawing.Size(146, 23)
        Me.cmbToDepreciation2.TabIndex = 16
        Me.cmbToDepreciation2.Tag = "Description"
        Me.cmbToDepreciation2.Visible = False
        '
        'cmbFromDepreciation2
        '
        Me.cmbFromDepreciation2.BackColor = System.Drawing.Color.AliceBlue
        Me.cmbFromDepreciation2.Enabled = False
        Me.cmbFromDepreciation2.FormattingEnabled = True
        Me.cmbFromDepreciation2.Location = New System.Drawing.Point(9, 85)
        Me.cmbFromDepreciation2.Name = "cmbFromDepreciation2"
        Me.cmbFromDepreciation2.Size = New System.Drawing.Size(146, 23)
        Me.cmbFromDepreciation2.TabIndex = 15
        Me.cmbFromDepreciation2.Tag = "Description"
        Me.cmbFromDepreciation2.Visible = False
        '
        'cmbToDepreciation1
        '
        Me.cmbToDepreciation1.BackColor = System.Drawing.Color.AliceBlue
        Me.cmbToDepreciation1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.Simple
        Me.cmbToDepreciation1.Enabled = False
        Me.cmbToDepreciation1.FormattingEnabled = True
        Me.cmbToDepreciation1.Location = New System.Drawing.Point(173, 57)
        Me.cmbToDepreciation1.Name = "cmbToDepreciation1"
        Me.cmbToDepreciation1.Size = New System.Drawing.Size(146, 23)
        Me.cmbToDepreciation1.TabIndex = 13
        Me.cmbToDepreciation1.Tag = "Description"
        '
        'cmbFromDepreciation1
        '
        Me.cmbFromDepreciation1.BackColor = System.Drawing.Color.AliceBlue
        Me.cmbFromDepreciation1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.Simple
        Me.cmbFromDepreciation1.Enabled = False
        Me.cmbFromDepreciation1.FormattingEnabled = True
        Me.cmbFromDepreciation1.Location = New System.Drawing.Point(8, 56)
        Me.cmbFromDepreciation1.Name = "cmbFromDepreciation1"
        Me.cmbFromDepreciation1.Size = New System.Drawing.Size(146, 23)
        Me.cmbFromDepreciation1.TabIndex = 12
        Me.cmbFromDepreciation1.Tag = "Description"
        '
        'lblToDepreciation
        '
        Me.lblToDepreciation.AutoSize = True
        Me.lblToDepreciation.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblToDepreciation.Location = New System.Drawing.Point(171, 23)
        Me.lblToDepreciation.Name = "lblToDepreciation"
        Me.lblToDepreciation.Size = New System.Drawing.Size(21, 15)
        Me.lblToDepreciation.TabIndex = 10
        Me.lblToDepreciation.Text = "To"
        '
        'lblFromDepreciation
        '
        Me.lblFromDepreciation.AutoSize = True
        Me.lblFromDepreciation.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFromDepreciation.Location = New System.Drawing.Point(6, 23)
        Me.lblFromDepreciation.Name = "lblFromDepreciation"
        Me.lblFromDepreciation.Size = New System.Drawing.Size(36, 15)
        Me.lblFromDepreciation.TabIndex = 9
        Me.lblFromDepreciation.Text = "From"
        '
        'lblAmountAtCost
        '
        Me.lblAmountAtCost.AutoSize = True
        Me.lblAmountAtCost.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAmountAtCost.Location = New System.Drawing.Point(330, 16)
        Me.lblAmountAtCost.Name = "lblAmountAtCost"
        Me.lblAmountAtCost.Size = New System.Drawing.Size(49, 15)
        Me.lblAmountAtCost.TabIndex = 21
        Me.lblAmountAtCost.Text = "Amount"
        '
        'txtAmountAtCost2
        '
        Me.txtAmountAtCost2.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtAmountAtCost2.DataType = "integer"
        Me.txtAmountAtCost2.DecimalPoint = CType(0, Short)
        Me.txtAmountAtCost2.Location = New System.Drawing.Point(333, 81)
        Me.txtAmountAtCost2.Name = "txtAmountAtCost2"
        Me.txtAmountAtCost2.Size = New System.Drawing.Size(100, 21)
        Me.txtAmountAtCost2.TabIndex = 11
        Me.txtAmountAtCost2.Tag = "Amount"
        Me.txtAmountAtCost2.Text = "0"
        Me.txtAmountAtCost2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtAmountAtCost1
        '
        Me.txtAmountAtCost1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtAmountAtCost1.DataType = "integer"
        Me.txtAmountAtCost1.DecimalPoint = CType(0, Short)
        Me.txtAmountAtCost1.Location = New System.Drawing.Point(333, 50)
        Me.txtAmountAtCost1.Name = "txtAmountAtCost1"
        Me.txtAmountAtCost1.Size = New System.Drawing.Size(100, 21)
        Me.txtAmountAtCost1.TabIndex = 8
        Me.txtAmountAtCost1.Tag = "Amount"
        Me.txtAmountAtCost1.Text = "0"
        Me.txtAmountAtCost1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'cmbToAtCost2
        '
        Me.cmbToAtCost2.BackColor = System.Drawing.Color.AliceBlue
        Me.cmbToAtCost2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.Simple
        Me.cmbToAtCost2.Enabled = False
        Me.cmbToAtCost2.FormattingEnabled = True
        Me.cmbToAtCost2.Location = New System.Drawing.Point(173, 79)
        Me.cmbToAtCost2.Name = "cmbToAtCost2"
        Me.cmbToAtCost2.Size = New System.Drawing.Size(146, 23)
        Me.cmbToAtCost2.TabIndex = 10
        Me.cmbToAtCost2.Tag = "Description"
        '
        'cmbFromAtCost2
        '
        Me.cmbFromAtCost2.BackColor = System.Drawing.Color.AliceBlue
        Me.cmbFromAtCost2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.Simple
        Me.cmbFromAtCost2.Enabled = False
        Me.cmbFromAtCost2.FormattingEnabled = True
        Me.cmbFromAtCost2.Location = New System.Drawing.Point(9, 78)
        Me.cmbFromAtCost2.Name = "cmbFromAtCost2"
        Me.cmbFromAtCost2.Size = New System.Drawing.Size(145, 23)
        Me.cmbFromAtCost2.TabIndex = 9
        Me.cmbFromAtCost2.Tag = "Description"
        '
        'cmbToAtCost1
        '
        Me.cmbToAtCost1.BackColor = System.Drawing.Color.AliceBlue
        Me.cmbToAtCost1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.Simple
        Me.cmbToAtCost1.Enabled = False
        Me.cmbToAtCost1.FormattingEnabled = True
        Me.cmbToAtCost1.Location = New System.Drawing.Point(172, 50)
        Me.cmbToAtCost1.Name = "cmbToAtCost1"
        Me.cmbToAtCost1.Size = New System.Drawing.Size(146, 23)
        Me.cmbToAtCost1.TabIndex = 7
        Me.cmbToAtCost1.Tag = "Description"
        '
        'cmbFromAtCost1
        '
        Me.cmbFromAtCost1.BackColor = System.Drawing.Color.AliceBlue
        Me.cmbFromAtCost1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.Simple
        Me.cmbFromAtCost1.Enabled = False
        Me.cmbFromAtCost1.FormattingEnabled = True
        Me.cmbFromAtCost1.Location = New System.Drawing.Point(8, 49)
        Me.cmbFromAtCost1.Name = "cmbFromAtCost1"
        Me.cmbFromAtCost1.Size = New System.Drawing.Size(146, 23)
        Me.cmbFromAtCost1.TabIndex = 6
        Me.cmbFromAtCost1.Tag = "Description"
        '
        'lblToAtCost
        '
        Me.lblToAtCost.AutoSize = True
        Me.lblToAtCost.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblToAtCost.Location = New System.Drawing.Point(170, 16)
        Me.lblToAtCost.Name = "lblToAtCost"
        Me.lblToAtCost.Size = New System.Drawing.Size(24, 15)
        Me.lblToAtCost.TabIndex = 10
        Me.lblToAtCost.Text = "To "
        '
        'lblFromAtCost
        '
        Me.lblFromAtCost.AutoSize = True
        Me.lblFromAtCost.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFromAtCost.Location = New System.Drawing.Point(6, 16)
        Me.lblFromAtCost.Name = "lblFromAtCost"
        Me.lblFromAtCost.Size = New System.Drawing.Size(36, 15)
        Me.lblFromAtCost.TabIndex = 9
        Me.lblFromAtCost.Text = "From"
        '
        'tsTransfer
        '
        Me.tsTransfer.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NewToolStripButton, Me.SaveToolStripButton, Me.DeleteToolStripButton, Me.toolStripSeparator, Me.toolStripSeparator1, Me.CloseToolStripButton, Me.HelpToolStripButton})
        Me.tsTransfer.Location = New System.Drawing.Point(0, 0)
        Me.tsTransfer.Name = "tsTransfer"
        Me.tsTransfer.Size = New System.Drawing.Size(630, 36)
        Me.tsTransfer.TabIndex = 13
        Me.tsTransfer.Text = "ToolStrip1"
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
        'tabTransfer
        '
        Me.tabTransfer.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tabTransfer.Controls.Add(Me.tabpSummary)
        Me.tabTransfer.Controls.Add(Me.tabpTransfer)
        Me.tabTransfer.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.tabTransfer.Location = New System.Drawing.Point(0, 38)
        Me.tabTransfer.Name = "tabTransfer"
        Me.tabTransfer.SelectedIndex = 0
        Me.tabTransfer.Size = New System.Drawing.Size(630, 284)
        Me.tabTransfer.TabIndex = 22
        Me.tabTransfer.TabStop = False
        Me.tabTransfer.ToolBar = Me.tsTransfer
        '
        'tabpSummary
        '
        Me.tabpSummary.Controls.Add(Me.dgTransfer)
        Me.tabpSummary.Location = New System.Drawing.Point(4, 24)
        Me.tabpSummary.Name = "tabpSummary"
        Me.tabpSummary.Padding = New System.Windows.Forms.Padding(3)
        Me.tabpSummary.Size = New System.Drawing.Size(622, 256)
        Me.tabpSummary.TabIndex = 0
        Me.tabpSummary.Text = "Summary"
        Me.tabpSummary.UseVisualStyleBackColor = True
        '
        'dgTransfer
        '
        Me.dgTransfer.AllowUserToAddRows = False
        Me.dgTransfer.AllowUserToDeleteRows = False
        Me.dgTransfer.AllowUserToResizeColumns = False
        Me.dgTransfer.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.White
        Me.dgTransfer.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgTransfer.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgTransfer.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.dgTransfer.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgTransfer.DefaultCellStyle = DataGridViewCellStyle2
        Me.dgTransfer.Location = New System.Drawing.Point(3, 3)
        Me.dgTransfer.Name = "dgTransfer"
        Me.dgTransfer.ReadOnly = True
        Me.dgTransfer.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgTransfer.Size = New System.Drawing.Size(616, 247)
        Me.dgTransfer.TabIndex = 4
        Me.dgTransfer.TabStop = False
        '
        'tabpTransfer
        '
        Me.tabpTransfer.Controls.Add(Me.btnDescEdit)
        Me.tabpTransfer.Controls.Add(Me.txtRemarks)
        Me.tabpTransfer.Controls.Add(Me.tabTransferDetail)
        Me.tabpTransfer.Controls.Add(Me.cmbToSubCat)
        Me.tabpTransfer.Controls.Add(Me.cmbYear)
        Me.tabpTransfer.Controls.Add(Me.cmbFrSubCat)
        Me.tabpTransfer.Controls.Add(Me.lblYear)
        Me.tabpTransfer.Controls.Add(Me.cmbPeriod)
        Me.tabpTransfer.Controls.Add(Me.lblFrSubCat)
        Me.tabpTransfer.Controls.Add(Me.lblRemarks)
        Me.tabpTransfer.Controls.Add(Me.lblPeriod)
        Me.tabpTransfer.Controls.Add(Me.lblToSubCat)
        Me.tabpTransfer.Location = New System.Drawing.Point(4, 24)
        Me.tabpTransfer.Name = "tabpTransfer"
        Me.tabpTransfer.Padding = New System.Windows.Forms.Padding(3)
        Me.tabpTransfer.Size = New System.Drawing.Size(622, 256)
        Me.tabpTransfer.TabIndex = 1
        Me.tabpTransfer.Text = "Transfer Data Entry"
        Me.tabpTransfer.UseVisualStyleBackColor = True
        '
        'tabTransferDetail
        '
        Me.tabTransferDetail.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tabTransferDetail.Controls.Add(Me.tabpAtCost)
        Me.tabTransferDetail.Controls.Add(Me.tabpDepreciation)
        Me.tabTransferDetail.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tabTransferDetail.Location = New System.Drawing.Point(6, 89)
        Me.tabTransferDetail.Name = "tabTransferDetail"
        Me.tabTransferDetail.SelectedIndex = 0
        Me.tabTransferDetail.Size = New System.Drawing.Size(610, 166)
        Me.tabTransferDetail.TabIndex = 5
        Me.tabTransferDetail.TabStop = False
        '
        'tabpAtCost
        '
        Me.tabpAtCost.Controls.Add(Me.lblAmountAtCost)
        Me.tabpAtCost.Controls.Add(Me.txtAmountAtCost2)
        Me.tabpAtCost.Controls.Add(Me.lblFromAtCost)
        Me.tabpAtCost.Controls.Add(Me.txtAmountAtCost1)
        Me.tabpAtCost.Controls.Add(Me.lblToAtCost)
        Me.tabpAtCost.Controls.Add(Me.cmbToAtCost2)
        Me.tabpAtCost.Controls.Add(Me.cmbFromAtCost1)
        Me.tabpAtCost.Controls.Add(Me.cmbFromAtCost2)
        Me.tabpAtCost.Controls.Add(Me.cmbToAtCost1)
        Me.tabpAtCost.Location = New System.Drawing.Point(4, 24)
        Me.tabpAtCost.Name = "tabpAtCost"
        Me.tabpAtCost.Padding = New System.Windows.Forms.Padding(3)
        Me.tabpAtCost.Size = New System.Drawing.Size(602, 138)
        Me.tabpAtCost.TabIndex = 0
        Me.tabpAtCost.Text = "At Cost/Valuation"
        Me.tabpAtCost.UseVisualStyleBackColor = True
        '
        'tabpDepreciation
        '
        Me.tabpDepreciation.Controls.Add(Me.lblAmountDepreciation)
        Me.tabpDepreciation.Controls.Add(Me.lblFromDepreciation)
        Me.tabpDepreciation.Controls.Add(Me.txtAmountDepreciation2)
        Me.tabpDepreciation.Controls.Add(Me.lblToDepreciation)
        Me.tabpDepreciation.Controls.Add(Me.txtAmountDepreciation1)
        Me.tabpDepreciation.Controls.Add(Me.cmbFromDepreciation1)
        Me.tabpDepreciation.Controls.Add(Me.cmbToDepreciation2)
        Me.tabpDepreciation.Controls.Add(Me.cmbToDepreciation1)
        Me.tabpDepreciation.Controls.Add(Me.cmbFromDepreciation2)
        Me.tabpDepreciation.Location = New System.Drawing.Point(4, 24)
        Me.tabpDepreciation.Name = "tabpDepreciation"
        Me.tabpDepreciation.Padding = New System.Windows.Forms.Padding(3)
        Me.tabpDepreciation.Size = New System.Drawing.Size(602, 138)
        Me.tabpDepreciation.TabIndex = 1
        Me.tabpDepreciation.Text = "Depreciation"
        Me.tabpDepreciation.UseVisualStyleBackColor = True
        '
        'btnDescEdit
        '
        Me.btnDescEdit.Image = CType(resources.GetObject("btnDescEdit.Image"), System.Drawing.Image)
        Me.btnDescEdit.Location = New System.Drawing.Point(554, 62)
        Me.btnDescEdit.Name = "btnDescEdit"
        Me.btnDescEdit.Size = New System.Drawing.Size(33, 23)
        Me.btnDescEdit.TabIndex = 12
        Me.btnDescEdit.UseVisualStyleBackColor = True
        '
        'M_Transfer
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(630, 322)
        Me.Controls.Add(Me.tabTransfer)
        Me.Controls.Add(Me.tsTransfer)
        Me.Name = "M_Transfer"
        Me.Text = "Transfer"
        Me.tsTransfer.ResumeLayout(False)
        Me.tsTransfer.PerformLayout()
        Me.tabTransfer.ResumeLayout(False)
        Me.tabpSummary.ResumeLayout(False)
        CType(Me.dgTransfer, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabpTransfer.ResumeLayout(False)
        Me.tabpTransfer.PerformLayout()
        Me.tabTransferDetail.ResumeLayout(False)
        Me.tabpAtCost.ResumeLayout(False)
        Me.tabpAtCost.PerformLayout()
        Me.tabpDepreciation.ResumeLayout(False)
        Me.tabpDepreciation.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cmbToSubCat As FMergeControl.FMerge_ComboBox
    Friend WithEvents cmbFrSubCat As FMergeControl.FMerge_ComboBox
    Friend WithEvents cmbPeriod As FMergeControl.FMerge_ComboBox
    Friend WithEvents lblRemarks As System.Windows.Forms.Label
    Friend WithEvents cmbYear As FMergeControl.FMerge_ComboBox
    Friend WithEvents lblToSubCat As System.Windows.Forms.Label
    Friend WithEvents lblPeriod As System.Windows.Forms.Label
    Friend WithEvents lblFrSubCat As System.Windows.Forms.Label
    Friend WithEvents lblYear As System.Windows.Forms.Label
    Friend WithEvents txtRemarks As FMergeControl.Fmerge_TextBox
    Friend WithEvents lblAmountDepreciation As System.Windows.Forms.Label
    Friend WithEvents txtAmountDepreciation2 As FMergeControl.FMerge_NumberBox
    Friend WithEvents txtAmountDepreciation1 As FMergeControl.FMerge_NumberBox
    Friend WithEvents cmbToDepreciation2 As FMergeControl.FMerge_ComboBox
    Friend WithEvents cmbFromDepreciation2 As FMergeControl.FMerge_ComboBox
    Friend WithEvents cmbToDepreciation1 As FMergeControl.FMerge_ComboBox
    Friend WithEvents cmbFromDepreciation1 As FMergeControl.FMerge_ComboBox
    Friend WithEvents lblToDepreciation As System.Windows.Forms.Label
    Friend WithEvents lblFromDepreciation As System.Windows.Forms.Label
    Friend WithEvents lblAmountAtCost As System.Windows.Forms.Label
    Friend WithEvents txtAmountAtCost2 As FMergeControl.FMerge_NumberBox
    Friend WithEvents txtAmountAtCost1 As FMergeControl.FMerge_NumberBox
    Friend WithEvents cmbToAtCost2 As FMergeControl.FMerge_ComboBox
    Friend WithEvents cmbFromAtCost2 As FMergeControl.FMerge_ComboBox
    Friend WithEvents cmbToAtCost1 As FMergeControl.FMerge_ComboBox
    Friend WithEvents cmbFromAtCost1 As FMergeControl.FMerge_ComboBox
    Friend WithEvents lblToAtCost As System.Windows.Forms.Label
    Friend WithEvents lblFromAtCost As System.Windows.Forms.Label
    Friend WithEvents tsTransfer As System.Windows.Forms.ToolStrip
    Friend WithEvents NewToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents SaveToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents DeleteToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents toolStripSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents toolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CloseToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents HelpToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents tabpSummary As System.Windows.Forms.TabPage
    Friend WithEvents dgTransfer As FMergeControl.FMerge_DataGridView
    Friend WithEvents tabpTransfer As System.Windows.Forms.TabPage
    Friend WithEvents tabTransferDetail As System.Windows.Forms.TabControl
    Friend WithEvents tabpAtCost As System.Windows.Forms.TabPage
    Friend WithEvents tabpDepreciation As System.Windows.Forms.TabPage
    Friend WithEvents tabTransfer As FMergeControl.FMerge_TabControl
    Friend WithEvents btnDescEdit As System.Windows.Forms.Button
End Class
