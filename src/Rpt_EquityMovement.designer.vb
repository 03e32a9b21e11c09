<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Rpt_EquityMovement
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Rpt_EquityMovement))
        Me.dgViewResult = New System.Windows.Forms.DataGridView()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ProcessStripButton = New System.Windows.Forms.ToolStripButton()
        Me.ViewStripButton = New System.Windows.Forms.ToolStripButton()
        Me.CloseStripButton = New System.Windows.Forms.ToolStripButton()
        Me.toolStripSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.HelpToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.lblRptType = New System.Windows.Forms.Label()
        Me.rbtnSummary = New System.Windows.Forms.RadioButton()
        Me.rbtnDetails = New System.Windows.Forms.RadioButton()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.cmbToMainCat = New FMergeControl.FMerge_ComboBox()
        Me.cmbFromMainCat = New FMergeControl.FMerge_ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cmbFromPeriod = New FMergeControl.FMerge_ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        CType(Me.dgViewResult, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'dgViewResult
        '
        Me.dgViewResult.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgViewResult.Location = New System.Drawing.Point(1, 422)
        Me.dgViewResult.Name = "dgViewResult"
        Me.dgViewResult.Size = New System.Drawing.Size(631, 11)
        Me.dgViewResult.TabIndex = 19
        Me.dgViewResult.Visible = False
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ProcessStripButton, Me.ViewStripButton, Me.CloseStripButton, Me.toolStripSeparator, Me.HelpToolStripButton})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(456, 36)
        Me.ToolStrip1.TabIndex = 17
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'ProcessStripButton
        '
        Me.ProcessStripButton.Image = CType(resources.GetObject("ProcessStripButton.Image"), System.Drawing.Image)
        Me.ProcessStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ProcessStripButton.Name = "ProcessStripButton"
        Me.ProcessStripButton.Size = New System.Drawing.Size(48, 33)
        Me.ProcessStripButton.Text = "Process"
        Me.ProcessStripButton.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ViewStripButton
        '
        Me.ViewStripButton.Image = CType(resources.GetObject("ViewStripButton.Image"), System.Drawing.Image)
        Me.ViewStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ViewStripButton.Name = "ViewStripButton"
        Me.ViewStripButton.Size = New System.Drawing.Size(33, 33)
        Me.ViewStripButton.Text = "Print"
        Me.ViewStripButton.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'CloseStripButton
        '
        Me.CloseStripButton.Image = CType(resources.GetObject("CloseStripButton.Image"), System.Drawing.Image)
        Me.CloseStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.CloseStripButton.Name = "CloseStripButton"
        Me.CloseStripButton.Size = New System.Drawing.Size(37, 33)
        Me.CloseStripButton.Text = "Close"
        Me.CloseStripButton.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'toolStripSeparator
        '
        Me.toolStripSeparator.Name = "toolStripSeparator"
        Me.toolStripSeparator.Size = New System.Drawing.Size(6, 36)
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
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.lblRptType)
        Me.Panel1.Controls.Add(Me.rbtnSummary)
        Me.Panel1.Controls.Add(Me.rbtnDetails)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.cmbToMainCat)
        Me.Panel1.Controls.Add(Me.cmbFromMainCat)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.cmbFromPeriod)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Location = New System.Drawing.Point(0, 35)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(456, 117)
        Me.Panel1.TabIndex = 18
        '
        'lblRptType
        '
        Me.lblRptType.AutoSize = True
        Me.lblRptType.Location = New System.Drawing.Point(34, 46)
        Me.lblRptType.Name = "lblRptType"
        Me.lblRptType.Size = New System.Drawing.Size(66, 13)
        Me.lblRptType.TabIndex = 12
        Me.lblRptType.Text = "Report Type"
        Me.lblRptType.Visible = False
        '
        'rbtnSummary
        '
        Me.rbtnSummary.AutoSize = True
        Me.rbtnSummary.Location = New System.Drawing.Point(232, 46)
        Me.rbtnSummary.Name = "rbtnSummary"
        Me.rbtnSummary.Size = New System.Drawing.Size(68, 17)
        Me.rbtnSummary.TabIndex = 1
        Me.rbtnSummary.TabStop = True
        Me.rbtnSummary.Text = "Summary"
        Me.rbtnSummary.UseVisualStyleBackColor = True
        Me.rbtnSummary.Visible = False
        '
        'rbtnDetails
        '
        Me.rbtnDetails.AutoSize = True
        Me.rbtnDetails.Checked = True
        Me.rbtnDetails.Location = New System.Drawing.Point(147, 46)
        Me.rbtnDetails.Name = "rbtnDetails"
        Me.rbtnDetails.Size = New System.Drawing.Size(57, 17)
        Me.rbtnDetails.TabIndex = 0
        Me.rbtnDetails.TabStop = True
        Me.rbtnDetails.Text = "Details"
        Me.rbtnDetails.UseVisualStyleBackColor = True
        Me.rbtnDetails.Visible = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(277, 75)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(23, 13)
        Me.Label5.TabIndex = 11
        Me.Label5.Text = "To "
        Me.Label5.Visible = False
        '
        'cmbToMainCat
        '
        Me.cmbToMainCat.FormattingEnabled = True
        Me.cmbToMainCat.Location = New System.Drawing.Point(305, 68)
        Me.cmbToMainCat.Name = "cmbToMainCat"
        Me.cmbToMainCat.Size = New System.Drawing.Size(121, 21)
        Me.cmbToMainCat.TabIndex = 10
        Me.cmbToMainCat.Tag = "ItemDescription"
        Me.cmbToMainCat.Visible = False
        '
        'cmbFromMainCat
        '
        Me.cmbFromMainCat.FormattingEnabled = True
        Me.cmbFromMainCat.Location = New System.Drawing.Point(147, 69)
        Me.cmbFromMainCat.Name = "cmbFromMainCat"
        Me.cmbFromMainCat.Size = New System.Drawing.Size(121, 21)
        Me.cmbFromMainCat.TabIndex = 9
        Me.cmbFromMainCat.Tag = "ItemDescription"
        Me.cmbFromMainCat.Visible = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(34, 72)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(87, 13)
        Me.Label4.TabIndex = 8
        Me.Label4.Text = "From Component"
        Me.Label4.Visible = False
        '
        'cmbFromPeriod
        '
        Me.cmbFromPeriod.FormattingEnabled = True
        Me.cmbFromPeriod.Location = New System.Drawing.Point(147, 19)
        Me.cmbFromPeriod.Name = "cmbFromPeriod"
        Me.cmbFromPeriod.Size = New System.Drawing.Size(121, 21)
        Me.cmbFromPeriod.TabIndex = 4
        Me.cmbFromPeriod.Tag = "FiscalMonth"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(34, 22)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(82, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Financial Period"
        '
        'Rpt_EquityMovement
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(456, 126)
        Me.Controls.Add(Me.dgViewResult)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.Panel1)
        Me.Name = "Rpt_EquityMovement"
        Me.Text = "Movement Equity Components"
        CType(Me.dgViewResult, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents dgViewResult As System.Windows.Forms.DataGridView
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ProcessStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ViewStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents CloseStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents toolStripSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents HelpToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cmbToMainCat As FMergeControl.FMerge_ComboBox
    Friend WithEvents cmbFromMainCat As FMergeControl.FMerge_ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cmbFromPeriod As FMergeControl.FMerge_ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblRptType As System.Windows.Forms.Label
    Friend WithEvents rbtnSummary As System.Windows.Forms.RadioButton
    Friend WithEvents rbtnDetails As System.Windows.Forms.RadioButton
End Class
