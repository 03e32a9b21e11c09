<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Trx_UnderOverProvision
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Trx_UnderOverProvision))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.tsProfitLossBeforeTax = New System.Windows.Forms.ToolStrip()
        Me.NewToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.SaveToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.DeleteToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.toolStripSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.toolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.CloseToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.HelpToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.lblPLBeforeTax = New System.Windows.Forms.Label()
        Me.tabUnderOver = New FMergeControl.FMerge_TabControl(Me.components)
        Me.tabpSummary = New System.Windows.Forms.TabPage()
        Me.dgProfitLoss = New FMergeControl.FMerge_DataGridView(Me.components)
        Me.tabpNewUnderOver = New System.Windows.Forms.TabPage()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.txtDescription = New FMergeControl.Fmerge_TextBox()
        Me.lblDescription = New System.Windows.Forms.Label()
        Me.cmbPeriod = New FMergeControl.FMerge_ComboBox()
        Me.lblPeriod = New System.Windows.Forms.Label()
        Me.cmbYear = New FMergeControl.FMerge_ComboBox()
        Me.lblFinancialYear = New System.Windows.Forms.Label()
        Me.txtPLBeforeTax = New FMergeControl.FMerge_NumberBox()
        Me.tsProfitLossBeforeTax.SuspendLayout()
        Me.tabUnderOver.SuspendLayout()
        Me.tabpSummary.SuspendLayout()
        CType(Me.dgProfitLoss, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabpNewUnderOver.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'tsProfitLossBeforeTax
        '
        Me.tsProfitLossBeforeTax.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NewToolStripButton, Me.SaveToolStripButton, Me.DeleteToolStripButton, Me.toolStripSeparator, Me.toolStripSeparator1, Me.CloseToolStripButton, Me.HelpToolStripButton})
        Me.tsProfitLossBeforeTax.Location = New System.Drawing.Point(0, 0)
        Me.tsProfitLossBeforeTax.Name = "tsProfitLossBeforeTax"
        Me.tsProfitLossBeforeTax.Size = New System.Drawing.Size(615, 36)
        Me.tsProfitLossBeforeTax.TabIndex = 9
        Me.tsProfitLossBeforeTax.Text = "ToolStrip1"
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
        'lblPLBeforeTax
        '
        Me.lblPLBeforeTax.AutoSize = True
        Me.lblPLBeforeTax.Location = New System.Drawing.Point(14, 45)
        Me.lblPLBeforeTax.Name = "lblPLBeforeTax"
        Me.lblPLBeforeTax.Size = New System.Drawing.Size(49, 15)
        Me.lblPLBeforeTax.TabIndex = 32
        Me.lblPLBeforeTax.Text = "Amount"
        '
        'tabUnderOver
        '
        Me.tabUnderOver.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.tabUnderOver.Controls.Add(Me.tabpSummary)
        Me.tabUnderOver.Controls.Add(Me.tabpNewUnderOver)
        Me.tabUnderOver.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.tabUnderOver.Location = New System.Drawing.Point(0, 39)
        Me.tabUnderOver.Name = "tabUnderOver"
        Me.tabUnderOver.SelectedIndex = 0
        Me.tabUnderOver.Size = New System.Drawing.Size(615, 278)
        Me.tabUnderOver.TabIndex = 34
        Me.tabUnderOver.TabStop = False
        Me.tabUnderOver.ToolBar = Me.tsProfitLossBeforeTax
        '
        'tabpSummary
        '
        Me.tabpSummary.Controls.Add(Me.dgProfitLoss)
        Me.tabpSummary.Location = New System.Drawing.Point(4, 24)
        Me.tabpSummary.Name = "tabpSummary"
        Me.tabpSummary.Padding = New System.Windows.Forms.Padding(3)
        Me.tabpSummary.Size = New System.Drawing.Size(607, 250)
        Me.tabpSummary.TabIndex = 0
        Me.tabpSummary.Text = "Summary"
        Me.tabpSummary.UseVisualStyleBackColor = True
        '
        'dgProfitLoss
        '
        Me.dgProfitLoss.AllowUserToAddRows = False
        Me.dgProfitLoss.AllowUserToDeleteRows = False
        Me.dgProfitLoss.AllowUserToResizeColumns = False
        Me.dgProfitLoss.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.White
        Me.dgProfitLoss.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgProfitLoss.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.dgProfitLoss.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgProfitLoss.DefaultCellStyle = DataGridViewCellStyle2
        Me.dgProfitLoss.Location = New System.Drawing.Point(6, 6)
        Me.dgProfitLoss.Name = "dgProfitLoss"
        Me.dgProfitLoss.ReadOnly = True
        Me.dgProfitLoss.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgProfitLoss.Size = New System.Drawing.Size(596, 240)
        Me.dgProfitLoss.TabIndex = 4
        '
        'tabpNewUnderOver
        '
        Me.tabpNewUnderOver.Controls.Add(Me.GroupBox1)
        Me.tabpNewUnderOver.Location = New System.Drawing.Point(4, 24)
        Me.tabpNewUnderOver.Name = "tabpNewUnderOver"
        Me.tabpNewUnderOver.Padding = New System.Windows.Forms.Padding(3)
        Me.tabpNewUnderOver.Size = New System.Drawing.Size(607, 250)
        Me.tabpNewUnderOver.TabIndex = 1
        Me.tabpNewUnderOver.Text = "Under/(Over) Provision Data Entry"
        Me.tabpNewUnderOver.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.txtDescription)
        Me.GroupBox1.Controls.Add(Me.lblDescription)
        Me.GroupBox1.Controls.Add(Me.cmbPeriod)
        Me.GroupBox1.Controls.Add(Me.lblPeriod)
        Me.GroupBox1.Controls.Add(Me.cmbYear)
        Me.GroupBox1.Controls.Add(Me.lblFinancialYear)
        Me.GroupBox1.Controls.Add(Me.txtPLBeforeTax)
        Me.GroupBox1.Controls.Add(Me.lblPLBeforeTax)
        Me.GroupBox1.Location = New System.Drawing.Point(10, 11)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(588, 217)
        Me.GroupBox1.TabIndex = 25
        Me.GroupBox1.TabStop = False
        '
        'txtDescription
        '
        Me.txtDescription.BackColor = System.Drawing.Color.White
        Me.txtDescription.DataType = Nothing
        Me.txtDescription.DecimalPoint = CType(0, Short)
        Me.txtDescription.Location = New System.Drawing.Point(130, 17)
        Me.txtDescription.Name = "txtDescription"
        Me.txtDescription.Size = New System.Drawing.Size(322, 21)
        Me.txtDescription.TabIndex = 68
        Me.txtDescription.Tag = "Description"
        '
        'lblDescription
        '
        Me.lblDescription.AutoSize = True
        Me.lblDescription.Location = New System.Drawing.Point(14, 17)
        Me.lblDescription.Name = "lblDescription"
        Me.lblDescription.Size = New System.Drawing.Size(69, 15)
        Me.lblDescription.TabIndex = 67
        Me.lblDescription.Text = "Description"
        '
        'cmbPeriod
        '
        Me.cmbPeriod.BackColor = System.Drawing.Color.AliceBlue
        Me.cmbPeriod.FormattingEnabled = True
        Me.cmbPeriod.Location = New System.Drawing.Point(298, 191)
        Me.cmbPeriod.Name = "cmbPeriod"
        Me.cmbPeriod.Size = New System.Drawing.Size(100, 23)
        Me.cmbPeriod.TabIndex = 66
        Me.cmbPeriod.Visible = False
        '
        'lblPeriod
        '
        Me.lblPeriod.AutoSize = True
        Me.lblPeriod.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPeriod.Location = New System.Drawing.Point(232, 194)
        Me.lblPeriod.Name = "lblPeriod"
        Me.lblPeriod.Size = New System.Drawing.Size(43, 15)
        Me.lblPeriod.TabIndex = 65
        Me.lblPeriod.Text = "Period"
        Me.lblPeriod.Visible = False
        '
        'cmbYear
        '
        Me.cmbYear.BackColor = System.Drawing.Color.AliceBlue
        Me.cmbYear.Enabled = False
        Me.cmbYear.FormattingEnabled = True
        Me.cmbYear.Location = New System.Drawing.Point(105, 188)
        Me.cmbYear.Name = "cmbYear"
        Me.cmbYear.Size = New System.Drawing.Size(100, 23)
        Me.cmbYear.TabIndex = 1
        Me.cmbYear.Tag = "FiscalYear"
        Me.cmbYear.Visible = False
        '
        'lblFinancialYear
        '
        Me.lblFinancialYear.AutoSize = True
        Me.lblFinancialYear.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFinancialYear.Location = New System.Drawing.Point(14, 191)
        Me.lblFinancialYear.Name = "lblFinancialYear"
        Me.lblFinancialYear.Size = New System.Drawing.Size(85, 15)
        Me.lblFinancialYear.TabIndex = 34
        Me.lblFinancialYear.Text = "Financial Year"
        Me.lblFinancialYear.Visible = False
        '
        'txtPLBeforeTax
        '
        Me.txtPLBeforeTax.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtPLBeforeTax.DataType = "integer"
        Me.txtPLBeforeTax.DecimalPoint = CType(0, Short)
        Me.txtPLBeforeTax.Location = New System.Drawing.Point(130, 44)
        Me.txtPLBeforeTax.Name = "txtPLBeforeTax"
        Me.txtPLBeforeTax.Size = New System.Drawing.Size(100, 21)
        Me.txtPLBeforeTax.TabIndex = 2
        Me.txtPLBeforeTax.Tag = "Amount"
        Me.txtPLBeforeTax.Text = "0"
        Me.txtPLBeforeTax.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Trx_UnderOverProvision
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(615, 317)
        Me.Controls.Add(Me.tabUnderOver)
        Me.Controls.Add(Me.tsProfitLossBeforeTax)
        Me.Name = "Trx_UnderOverProvision"
        Me.Text = "Under/Over Provision"
        Me.tsProfitLossBeforeTax.ResumeLayout(False)
        Me.tsProfitLossBeforeTax.PerformLayout()
        Me.tabUnderOver.ResumeLayout(False)
        Me.tabpSummary.ResumeLayout(False)
        CType(Me.dgProfitLoss, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabpNewUnderOver.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents NewToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents SaveToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents DeleteToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents toolStripSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents toolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CloseToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents HelpToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents txtPLBeforeTax As FMergeControl.FMerge_NumberBox
    Friend WithEvents lblPLBeforeTax As System.Windows.Forms.Label
    Friend WithEvents tabpSummary As System.Windows.Forms.TabPage
    Friend WithEvents dgProfitLoss As FMergeControl.FMerge_DataGridView
    Friend WithEvents tabpNewUnderOver As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents tabUnderOver As FMergeControl.FMerge_TabControl
    Friend WithEvents cmbYear As FMergeControl.FMerge_ComboBox
    Friend WithEvents lblFinancialYear As System.Windows.Forms.Label
    Friend WithEvents cmbPeriod As FMergeControl.FMerge_ComboBox
    Friend WithEvents lblPeriod As System.Windows.Forms.Label
    Friend WithEvents tsProfitLossBeforeTax As System.Windows.Forms.ToolStrip
    Friend WithEvents txtDescription As FMergeControl.Fmerge_TextBox
    Friend WithEvents lblDescription As System.Windows.Forms.Label
End Class
