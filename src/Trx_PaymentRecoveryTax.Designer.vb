<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Trx_PaymentRecoveryTax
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Trx_PaymentRecoveryTax))
        Me.tabPaymentRecoveryTax = New FMergeControl.FMerge_TabControl(Me.components)
        Me.tabpSummary = New System.Windows.Forms.TabPage
        Me.dgPaymentRecoveryTax = New FMergeControl.FMerge_DataGridView(Me.components)
        Me.tabpNewCA = New System.Windows.Forms.TabPage
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.gbPaymentRecovery = New System.Windows.Forms.GroupBox
        Me.txtRemarks = New FMergeControl.Fmerge_TextBox
        Me.lblYear = New System.Windows.Forms.Label
        Me.txtAmount = New FMergeControl.FMerge_NumberBox
        Me.lblPeriod = New System.Windows.Forms.Label
        Me.lblRemarks = New System.Windows.Forms.Label
        Me.cmbYear = New FMergeControl.FMerge_ComboBox
        Me.lblAmount = New System.Windows.Forms.Label
        Me.cmbPeriod = New FMergeControl.FMerge_ComboBox
        Me.tsPaymentRecovery = New System.Windows.Forms.ToolStrip
        Me.NewToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.SaveToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.DeleteToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.toolStripSeparator = New System.Windows.Forms.ToolStripSeparator
        Me.toolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.CloseToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.HelpToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.tabPaymentRecoveryTax.SuspendLayout()
        Me.tabpSummary.SuspendLayout()
        CType(Me.dgPaymentRecoveryTax, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabpNewCA.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.gbPaymentRecovery.SuspendLayout()
        Me.tsPaymentRecovery.SuspendLayout()
        Me.SuspendLayout()
        '
        'tabPaymentRecoveryTax
        '
        Me.tabPaymentRecoveryTax.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tabPaymentRecoveryTax.Controls.Add(Me.tabpSummary)
        Me.tabPaymentRecoveryTax.Controls.Add(Me.tabpNewCA)
        Me.tabPaymentRecoveryTax.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.tabPaymentRecoveryTax.Location = New System.Drawing.Point(0, 37)
        Me.tabPaymentRecoveryTax.Name = "tabPaymentRecoveryTax"
        Me.tabPaymentRecoveryTax.SelectedIndex = 0
        Me.tabPaymentRecoveryTax.Size = New System.Drawing.Size(562, 198)
        Me.tabPaymentRecoveryTax.TabIndex = 14
        Me.tabPaymentRecoveryTax.TabStop = False
        Me.tabPaymentRecoveryTax.ToolBar = Me.tsPaymentRecovery
        '
        'tabpSummary
        '
        Me.tabpSummary.Controls.Add(Me.dgPaymentRecoveryTax)
        Me.tabpSummary.Location = New System.Drawing.Point(4, 24)
        Me.tabpSummary.Name = "tabpSummary"
        Me.tabpSummary.Padding = New System.Windows.Forms.Padding(3)
        Me.tabpSummary.Size = New System.Drawing.Size(554, 170)
        Me.tabpSummary.TabIndex = 0
        Me.tabpSummary.Text = "Summary"
        Me.tabpSummary.UseVisualStyleBackColor = True
        '
        'dgPaymentRecoveryTax
        '
        Me.dgPaymentRecoveryTax.AllowUserToAddRows = False
        Me.dgPaymentRecoveryTax.AllowUserToDeleteRows = False
        Me.dgPaymentRecoveryTax.AllowUserToResizeColumns = False
        Me.dgPaymentRecoveryTax.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.White
        Me.dgPaymentRecoveryTax.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgPaymentRecoveryTax.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgPaymentRecoveryTax.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.dgPaymentRecoveryTax.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgPaymentRecoveryTax.DefaultCellStyle = DataGridViewCellStyle2
        Me.dgPaymentRecoveryTax.Location = New System.Drawing.Point(3, 3)
        Me.dgPaymentRecoveryTax.Name = "dgPaymentRecoveryTax"
        Me.dgPaymentRecoveryTax.ReadOnly = True
        Me.dgPaymentRecoveryTax.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgPaymentRecoveryTax.Size = New System.Drawing.Size(548, 164)
        Me.dgPaymentRecoveryTax.TabIndex = 8
        '
        'tabpNewCA
        '
        Me.tabpNewCA.Controls.Add(Me.Panel1)
        Me.tabpNewCA.Location = New System.Drawing.Point(4, 24)
        Me.tabpNewCA.Name = "tabpNewCA"
        Me.tabpNewCA.Padding = New System.Windows.Forms.Padding(3)
        Me.tabpNewCA.Size = New System.Drawing.Size(554, 170)
        Me.tabpNewCA.TabIndex = 1
        Me.tabpNewCA.Text = "Payment/(Recovery) of Current Taxation Data Entry"
        Me.tabpNewCA.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.Controls.Add(Me.gbPaymentRecovery)
        Me.Panel1.Location = New System.Drawing.Point(3, 6)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(543, 160)
        Me.Panel1.TabIndex = 6
        '
        'gbPaymentRecovery
        '
        Me.gbPaymentRecovery.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbPaymentRecovery.Controls.Add(Me.txtRemarks)
        Me.gbPaymentRecovery.Controls.Add(Me.lblYear)
        Me.gbPaymentRecovery.Controls.Add(Me.txtAmount)
        Me.gbPaymentRecovery.Controls.Add(Me.lblPeriod)
        Me.gbPaymentRecovery.Controls.Add(Me.lblRemarks)
        Me.gbPaymentRecovery.Controls.Add(Me.cmbYear)
        Me.gbPaymentRecovery.Controls.Add(Me.lblAmount)
        Me.gbPaymentRecovery.Controls.Add(Me.cmbPeriod)
        Me.gbPaymentRecovery.Location = New System.Drawing.Point(15, 12)
        Me.gbPaymentRecovery.Name = "gbPaymentRecovery"
        Me.gbPaymentRecovery.Size = New System.Drawing.Size(520, 139)
        Me.gbPaymentRecovery.TabIndex = 23
        Me.gbPaymentRecovery.TabStop = False
        '
        'txtRemarks
        '
        Me.txtRemarks.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtRemarks.DataType = Nothing
        Me.txtRemarks.DecimalPoint = CType(0, Short)
        Me.txtRemarks.Location = New System.Drawing.Point(151, 93)
        Me.txtRemarks.Name = "txtRemarks"
        Me.txtRemarks.Size = New System.Drawing.Size(343, 21)
        Me.txtRemarks.TabIndex = 4
        Me.txtRemarks.Tag = "Description"
        '
        'lblYear
        '
        Me.lblYear.AutoSize = True
        Me.lblYear.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblYear.Location = New System.Drawing.Point(8, 30)
        Me.lblYear.Name = "lblYear"
        Me.lblYear.Size = New System.Drawing.Size(85, 15)
        Me.lblYear.TabIndex = 0
        Me.lblYear.Text = "Financial Year"
        '
        'txtAmount
        '
        Me.txtAmount.DataType = "integer"
        Me.txtAmount.DecimalPoint = CType(0, Short)
        Me.txtAmount.Location = New System.Drawing.Point(151, 62)
        Me.txtAmount.Name = "txtAmount"
        Me.txtAmount.Size = New System.Drawing.Size(100, 21)
        Me.txtAmount.TabIndex = 3
        Me.txtAmount.Text = "0"
        Me.txtAmount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblPeriod
        '
        Me.lblPeriod.AutoSize = True
        Me.lblPeriod.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPeriod.Location = New System.Drawing.Point(311, 31)
        Me.lblPeriod.Name = "lblPeriod"
        Me.lblPeriod.Size = New System.Drawing.Size(43, 15)
        Me.lblPeriod.TabIndex = 2
        Me.lblPeriod.Text = "Period"
        '
        'lblRemarks
        '
        Me.lblRemarks.AutoSize = True
        Me.lblRemarks.Location = New System.Drawing.Point(8, 96)
        Me.lblRemarks.Name = "lblRemarks"
        Me.lblRemarks.Size = New System.Drawing.Size(57, 15)
        Me.lblRemarks.TabIndex = 19
        Me.lblRemarks.Text = "Remarks"
        '
        'cmbYear
        '
        Me.cmbYear.BackColor = System.Drawing.Color.AliceBlue
        Me.cmbYear.Enabled = False
        Me.cmbYear.FormattingEnabled = True
        Me.cmbYear.Location = New System.Drawing.Point(151, 29)
        Me.cmbYear.Name = "cmbYear"
        Me.cmbYear.Size = New System.Drawing.Size(121, 23)
        Me.cmbYear.TabIndex = 1
        Me.cmbYear.Tag = "FiscalYear"
        '
        'lblAmount
        '
        Me.lblAmount.AutoSize = True
        Me.lblAmount.Location = New System.Drawing.Point(8, 65)
        Me.lblAmount.Name = "lblAmount"
        Me.lblAmount.Size = New System.Drawing.Size(147, 19)
        Me.lblAmount.TabIndex = 18
        Me.lblAmount.Text = "Amount Paid/(Recovered)"
        Me.lblAmount.UseCompatibleTextRendering = True
        '
        'cmbPeriod
        '
        Me.cmbPeriod.BackColor = System.Drawing.Color.AliceBlue
        Me.cmbPeriod.FormattingEnabled = True
        Me.cmbPeriod.Location = New System.Drawing.Point(373, 29)
        Me.cmbPeriod.Name = "cmbPeriod"
        Me.cmbPeriod.Size = New System.Drawing.Size(121, 23)
        Me.cmbPeriod.TabIndex = 2
        Me.cmbPeriod.Tag = "FiscalMonth"
        '
        'tsPaymentRecovery
        '
        Me.tsPaymentRecovery.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NewToolStripButton, Me.SaveToolStripButton, Me.DeleteToolStripButton, Me.toolStripSeparator, Me.toolStripSeparator1, Me.CloseToolStripButton, Me.HelpToolStripButton})
        Me.tsPaymentRecovery.Location = New System.Drawing.Point(0, 0)
        Me.tsPaymentRecovery.Name = "tsPaymentRecovery"
        Me.tsPaymentRecovery.Size = New System.Drawing.Size(562, 36)
        Me.tsPaymentRecovery.TabIndex = 15
        Me.tsPaymentRecovery.Text = "ToolStrip1"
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
        'Trx_PaymentRecoveryTax
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(562, 235)
        Me.Controls.Add(Me.tsPaymentRecovery)
        Me.Controls.Add(Me.tabPaymentRecoveryTax)
        Me.Name = "Trx_PaymentRecoveryTax"
        Me.Text = "Payment/(Recovery) of Taxation Expenses Entry (Schedule Q-1)"
        Me.tabPaymentRecoveryTax.ResumeLayout(False)
        Me.tabpSummary.ResumeLayout(False)
        CType(Me.dgPaymentRecoveryTax, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabpNewCA.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.gbPaymentRecovery.ResumeLayout(False)
        Me.gbPaymentRecovery.PerformLayout()
        Me.tsPaymentRecovery.ResumeLayout(False)
        Me.tsPaymentRecovery.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents tabpSummary As System.Windows.Forms.TabPage
    Friend WithEvents dgPaymentRecoveryTax As FMergeControl.FMerge_DataGridView
    Friend WithEvents tabpNewCA As System.Windows.Forms.TabPage
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents cmbPeriod As FMergeControl.FMerge_ComboBox
    Friend WithEvents cmbYear As FMergeControl.FMerge_ComboBox
    Friend WithEvents lblPeriod As System.Windows.Forms.Label
    Friend WithEvents lblYear As System.Windows.Forms.Label
    Friend WithEvents txtRemarks As FMergeControl.Fmerge_TextBox
    Friend WithEvents txtAmount As FMergeControl.FMerge_NumberBox
    Friend WithEvents lblRemarks As System.Windows.Forms.Label
    Friend WithEvents lblAmount As System.Windows.Forms.Label
    Friend WithEvents tsPaymentRecovery As System.Windows.Forms.ToolStrip
    Friend WithEvents NewToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents SaveToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents DeleteToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents toolStripSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents toolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CloseToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents HelpToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents gbPaymentRecovery As System.Windows.Forms.GroupBox
    Friend WithEvents tabPaymentRecoveryTax As FMergeControl.FMerge_TabControl

End Class
