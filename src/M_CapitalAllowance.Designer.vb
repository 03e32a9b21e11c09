<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class M_CapitalAllowance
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(M_CapitalAllowance))
        Me.tabCapitalAllowance = New FMergeControl.FMerge_TabControl(Me.components)
        Me.tabpSummary = New System.Windows.Forms.TabPage
        Me.dgCapitalAllowance = New FMergeControl.FMerge_DataGridView(Me.components)
        Me.tabpCapitalAllowance = New System.Windows.Forms.TabPage
        Me.cmbFinancialYear = New FMergeControl.FMerge_ComboBoxThm
        Me.lblNameOfClass = New System.Windows.Forms.Label
        Me.txtNameOfClass = New FMergeControl.Fmerge_TextBox
        Me.lblIARate = New System.Windows.Forms.Label
        Me.txtIARate = New FMergeControl.FMerge_NumberBox
        Me.lblAARate = New System.Windows.Forms.Label
        Me.txtAARate = New FMergeControl.FMerge_NumberBox
        Me.tsCapitalAllowance = New System.Windows.Forms.ToolStrip
        Me.NewToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.SaveToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.DeleteToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.toolStripSeparator = New System.Windows.Forms.ToolStripSeparator
        Me.toolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.CloseToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.HelpToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.tabCapitalAllowance.SuspendLayout()
        Me.tabpSummary.SuspendLayout()
        CType(Me.dgCapitalAllowance, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabpCapitalAllowance.SuspendLayout()
        Me.tsCapitalAllowance.SuspendLayout()
        Me.SuspendLayout()
        '
        'tabCapitalAllowance
        '
        Me.tabCapitalAllowance.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.tabCapitalAllowance.Controls.Add(Me.tabpSummary)
        Me.tabCapitalAllowance.Controls.Add(Me.tabpCapitalAllowance)
        Me.tabCapitalAllowance.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.tabCapitalAllowance.Location = New System.Drawing.Point(0, 36)
        Me.tabCapitalAllowance.Name = "tabCapitalAllowance"
        Me.tabCapitalAllowance.SelectedIndex = 0
        Me.tabCapitalAllowance.Size = New System.Drawing.Size(632, 397)
        Me.tabCapitalAllowance.TabIndex = 13
        Me.tabCapitalAllowance.TabStop = False
        Me.tabCapitalAllowance.ToolBar = Me.tsCapitalAllowance
        '
        'tabpSummary
        '
        Me.tabpSummary.Controls.Add(Me.dgCapitalAllowance)
        Me.tabpSummary.Location = New System.Drawing.Point(4, 24)
        Me.tabpSummary.Name = "tabpSummary"
        Me.tabpSummary.Padding = New System.Windows.Forms.Padding(3)
        Me.tabpSummary.Size = New System.Drawing.Size(624, 369)
        Me.tabpSummary.TabIndex = 0
        Me.tabpSummary.Text = "Summary"
        Me.tabpSummary.UseVisualStyleBackColor = True
        '
        'dgCapitalAllowance
        '
        Me.dgCapitalAllowance.AllowUserToAddRows = False
        Me.dgCapitalAllowance.AllowUserToDeleteRows = False
        Me.dgCapitalAllowance.AllowUserToResizeColumns = False
        Me.dgCapitalAllowance.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.White
        Me.dgCapitalAllowance.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgCapitalAllowance.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.dgCapitalAllowance.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.dgCapitalAllowance.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgCapitalAllowance.DefaultCellStyle = DataGridViewCellStyle2
        Me.dgCapitalAllowance.Location = New System.Drawing.Point(3, 3)
        Me.dgCapitalAllowance.Name = "dgCapitalAllowance"
        Me.dgCapitalAllowance.ReadOnly = True
        Me.dgCapitalAllowance.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgCapitalAllowance.Size = New System.Drawing.Size(618, 363)
        Me.dgCapitalAllowance.TabIndex = 0
        '
        'tabpCapitalAllowance
        '
        Me.tabpCapitalAllowance.Controls.Add(Me.cmbFinancialYear)
        Me.tabpCapitalAllowance.Controls.Add(Me.lblNameOfClass)
        Me.tabpCapitalAllowance.Controls.Add(Me.txtNameOfClass)
        Me.tabpCapitalAllowance.Controls.Add(Me.lblIARate)
        Me.tabpCapitalAllowance.Controls.Add(Me.txtIARate)
        Me.tabpCapitalAllowance.Controls.Add(Me.lblAARate)
        Me.tabpCapitalAllowance.Controls.Add(Me.txtAARate)
        Me.tabpCapitalAllowance.Location = New System.Drawing.Point(4, 24)
        Me.tabpCapitalAllowance.Name = "tabpCapitalAllowance"
        Me.tabpCapitalAllowance.Padding = New System.Windows.Forms.Padding(3)
        Me.tabpCapitalAllowance.Size = New System.Drawing.Size(624, 369)
        Me.tabpCapitalAllowance.TabIndex = 1
        Me.tabpCapitalAllowance.Text = "Capital Allowance Data Entry"
        Me.tabpCapitalAllowance.UseVisualStyleBackColor = True
        '
        'cmbFinancialYear
        '
        Me.cmbFinancialYear.Enabled = False
        Me.cmbFinancialYear.FormattingEnabled = True
        Me.cmbFinancialYear.LabelText = "Financial Year"
        Me.cmbFinancialYear.Location = New System.Drawing.Point(190, 17)
        Me.cmbFinancialYear.Name = "cmbFinancialYear"
        Me.cmbFinancialYear.Size = New System.Drawing.Size(121, 23)
        Me.cmbFinancialYear.TabIndex = 0
        '
        'lblNameOfClass
        '
        Me.lblNameOfClass.AutoSize = True
        Me.lblNameOfClass.Location = New System.Drawing.Point(10, 53)
        Me.lblNameOfClass.Name = "lblNameOfClass"
        Me.lblNameOfClass.Size = New System.Drawing.Size(89, 15)
        Me.lblNameOfClass.TabIndex = 1
        Me.lblNameOfClass.Text = "Name of Class"
        '
        'txtNameOfClass
        '
        Me.txtNameOfClass.BackColor = System.Drawing.Color.White
        Me.txtNameOfClass.DataType = Nothing
        Me.txtNameOfClass.DecimalPoint = CType(0, Short)
        Me.txtNameOfClass.Location = New System.Drawing.Point(190, 50)
        Me.txtNameOfClass.Name = "txtNameOfClass"
        Me.txtNameOfClass.Size = New System.Drawing.Size(395, 21)
        Me.txtNameOfClass.TabIndex = 2
        Me.txtNameOfClass.Tag = "Description"
        '
        'lblIARate
        '
        Me.lblIARate.AutoSize = True
        Me.lblIARate.Location = New System.Drawing.Point(10, 83)
        Me.lblIARate.Name = "lblIARate"
        Me.lblIARate.Size = New System.Drawing.Size(157, 15)
        Me.lblIARate.TabIndex = 3
        Me.lblIARate.Text = "Initial Allowance Rate (%)"
        '
        'txtIARate
        '
        Me.txtIARate.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtIARate.DataType = "numeric"
        Me.txtIARate.DecimalPoint = CType(0, Short)
        Me.txtIARate.Location = New System.Drawing.Point(190, 80)
        Me.txtIARate.Name = "txtIARate"
        Me.txtIARate.Size = New System.Drawing.Size(100, 21)
        Me.txtIARate.TabIndex = 4
        Me.txtIARate.Text = "0"
        Me.txtIARate.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblAARate
        '
        Me.lblAARate.AutoSize = True
        Me.lblAARate.Location = New System.Drawing.Point(10, 113)
        Me.lblAARate.Name = "lblAARate"
        Me.lblAARate.Size = New System.Drawing.Size(164, 15)
        Me.lblAARate.TabIndex = 5
        Me.lblAARate.Text = "Annual Allowance Rate (%)"
        '
        'txtAARate
        '
        Me.txtAARate.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtAARate.DataType = "numeric"
        Me.txtAARate.DecimalPoint = CType(0, Short)
        Me.txtAARate.Location = New System.Drawing.Point(190, 110)
        Me.txtAARate.Name = "txtAARate"
        Me.txtAARate.Size = New System.Drawing.Size(100, 21)
        Me.txtAARate.TabIndex = 6
        Me.txtAARate.Text = "0"
        Me.txtAARate.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tsCapitalAllowance
        '
        Me.tsCapitalAllowance.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NewToolStripButton, Me.SaveToolStripButton, Me.DeleteToolStripButton, Me.toolStripSeparator, Me.toolStripSeparator1, Me.CloseToolStripButton, Me.HelpToolStripButton})
        Me.tsCapitalAllowance.Location = New System.Drawing.Point(0, 0)
        Me.tsCapitalAllowance.Name = "tsCapitalAllowance"
        Me.tsCapitalAllowance.Size = New System.Drawing.Size(632, 36)
        Me.tsCapitalAllowance.TabIndex = 12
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
        'M_CapitalAllowance
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(632, 433)
        Me.Controls.Add(Me.tabCapitalAllowance)
        Me.Controls.Add(Me.tsCapitalAllowance)
        Me.Name = "M_CapitalAllowance"
        Me.Text = "Capital Allowance"
        Me.tabCapitalAllowance.ResumeLayout(False)
        Me.tabpSummary.ResumeLayout(False)
        CType(Me.dgCapitalAllowance, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabpCapitalAllowance.ResumeLayout(False)
        Me.tabpCapitalAllowance.PerformLayout()
        Me.tsCapitalAllowance.ResumeLayout(False)
        Me.tsCapitalAllowance.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents tabCapitalAllowance As FMergeControl.FMerge_TabControl
    Friend WithEvents tabpSummary As System.Windows.Forms.TabPage
    Friend WithEvents dgCapitalAllowance As FMergeControl.FMerge_DataGridView
    Friend WithEvents tabpCapitalAllowance As System.Windows.Forms.TabPage
    Friend WithEvents cmbFinancialYear As FMergeControl.FMerge_ComboBoxThm
    Friend WithEvents lblNameOfClass As System.Windows.Forms.Label
    Friend WithEvents txtNameOfClass As FMergeControl.Fmerge_TextBox
    Friend WithEvents lblIARate As System.Windows.Forms.Label
    Friend WithEvents txtIARate As FMergeControl.FMerge_NumberBox
    Friend WithEvents lblAARate As System.Windows.Forms.Label
    Friend WithEvents txtAARate As FMergeControl.FMerge_NumberBox
    Friend WithEvents tsCapitalAllowance As System.Windows.Forms.ToolStrip
    Friend WithEvents NewToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents SaveToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents DeleteToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents toolStripSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents toolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CloseToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents HelpToolStripButton As System.Windows.Forms.ToolStripButton
End Class
