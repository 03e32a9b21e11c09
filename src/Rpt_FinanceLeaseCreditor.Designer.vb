<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Rpt_FinanceLeaseCreditor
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Rpt_FinanceLeaseCreditor))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.cmbFromSubCat = New FMergeControl.FMerge_ComboBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.cmbToMainCat = New FMergeControl.FMerge_ComboBox
        Me.cmbFromMainCat = New FMergeControl.FMerge_ComboBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.cmbFromPeriod = New FMergeControl.FMerge_ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.ProcessStripButton = New System.Windows.Forms.ToolStripButton
        Me.ViewStripButton = New System.Windows.Forms.ToolStripButton
        Me.dgViewResult = New FMergeControl.FMerge_DataGridView(Me.components)
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.CloseStripButton = New System.Windows.Forms.ToolStripButton
        Me.toolStripSeparator = New System.Windows.Forms.ToolStripSeparator
        Me.HelpToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.Label6 = New System.Windows.Forms.Label
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.rdnspecific = New System.Windows.Forms.RadioButton
        Me.rdnrange = New System.Windows.Forms.RadioButton
        Me.rdnAll = New System.Windows.Forms.RadioButton
        Me.cmbToSubCat = New FMergeControl.FMerge_ComboBox
        CType(Me.dgViewResult, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmbFromSubCat
        '
        Me.cmbFromSubCat.FormattingEnabled = True
        Me.cmbFromSubCat.Location = New System.Drawing.Point(121, 90)
        Me.cmbFromSubCat.Name = "cmbFromSubCat"
        Me.cmbFromSubCat.Size = New System.Drawing.Size(121, 21)
        Me.cmbFromSubCat.TabIndex = 13
        Me.cmbFromSubCat.Tag = "Description"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(6, 93)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(105, 13)
        Me.Label7.TabIndex = 12
        Me.Label7.Text = "From Sub Categories"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(251, 123)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(23, 13)
        Me.Label5.TabIndex = 11
        Me.Label5.Text = "To "
        Me.Label5.Visible = False
        '
        'cmbToMainCat
        '
        Me.cmbToMainCat.FormattingEnabled = True
        Me.cmbToMainCat.Location = New System.Drawing.Point(279, 116)
        Me.cmbToMainCat.Name = "cmbToMainCat"
        Me.cmbToMainCat.Size = New System.Drawing.Size(121, 21)
        Me.cmbToMainCat.TabIndex = 10
        Me.cmbToMainCat.Tag = "Description"
        Me.cmbToMainCat.Visible = False
        '
        'cmbFromMainCat
        '
        Me.cmbFromMainCat.FormattingEnabled = True
        Me.cmbFromMainCat.Location = New System.Drawing.Point(121, 117)
        Me.cmbFromMainCat.Name = "cmbFromMainCat"
        Me.cmbFromMainCat.Size = New System.Drawing.Size(121, 21)
        Me.cmbFromMainCat.TabIndex = 9
        Me.cmbFromMainCat.Tag = "Description"
        Me.cmbFromMainCat.Visible = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(6, 124)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(109, 13)
        Me.Label4.TabIndex = 8
        Me.Label4.Text = "From Main Categories"
        Me.Label4.Visible = False
        '
        'cmbFromPeriod
        '
        Me.cmbFromPeriod.FormattingEnabled = True
        Me.cmbFromPeriod.Location = New System.Drawing.Point(121, 15)
        Me.cmbFromPeriod.Name = "cmbFromPeriod"
        Me.cmbFromPeriod.Size = New System.Drawing.Size(121, 21)
        Me.cmbFromPeriod.TabIndex = 4
        Me.cmbFromPeriod.Tag = "FiscalMonth"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 23)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(82, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Financial Period"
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
        'dgViewResult
        '
        Me.dgViewResult.AllowUserToAddRows = False
        Me.dgViewResult.AllowUserToResizeColumns = False
        Me.dgViewResult.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.White
        Me.dgViewResult.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgViewResult.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.dgViewResult.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgViewResult.DefaultCellStyle = DataGridViewCellStyle2
        Me.dgViewResult.Location = New System.Drawing.Point(1, 154)
        Me.dgViewResult.Name = "dgViewResult"
        Me.dgViewResult.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgViewResult.Size = New System.Drawing.Size(443, 17)
        Me.dgViewResult.TabIndex = 16
        Me.dgViewResult.Visible = False
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ProcessStripButton, Me.ViewStripButton, Me.CloseStripButton, Me.toolStripSeparator, Me.HelpToolStripButton})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(433, 36)
        Me.ToolStrip1.TabIndex = 14
        Me.ToolStrip1.Text = "ToolStrip1"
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
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(251, 96)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(23, 13)
        Me.Label6.TabIndex = 15
        Me.Label6.Text = "To "
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.rdnspecific)
        Me.Panel1.Controls.Add(Me.rdnrange)
        Me.Panel1.Controls.Add(Me.rdnAll)
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Controls.Add(Me.cmbToSubCat)
        Me.Panel1.Controls.Add(Me.cmbFromSubCat)
        Me.Panel1.Controls.Add(Me.Label7)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.cmbToMainCat)
        Me.Panel1.Controls.Add(Me.cmbFromMainCat)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.cmbFromPeriod)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Location = New System.Drawing.Point(0, 35)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(433, 116)
        Me.Panel1.TabIndex = 15
        '
        'rdnspecific
        '
        Me.rdnspecific.AutoSize = True
        Me.rdnspecific.Location = New System.Drawing.Point(209, 55)
        Me.rdnspecific.Name = "rdnspecific"
        Me.rdnspecific.Size = New System.Drawing.Size(63, 17)
        Me.rdnspecific.TabIndex = 42
        Me.rdnspecific.Text = "Specific"
        Me.rdnspecific.UseVisualStyleBackColor = True
        '
        'rdnrange
        '
        Me.rdnrange.AutoSize = True
        Me.rdnrange.Location = New System.Drawing.Point(107, 55)
        Me.rdnrange.Name = "rdnrange"
        Me.rdnrange.Size = New System.Drawing.Size(57, 17)
        Me.rdnrange.TabIndex = 41
        Me.rdnrange.Text = "Range"
        Me.rdnrange.UseVisualStyleBackColor = True
        '
        'rdnAll
        '
        Me.rdnAll.AutoSize = True
        Me.rdnAll.Checked = True
        Me.rdnAll.Location = New System.Drawing.Point(12, 55)
        Me.rdnAll.Name = "rdnAll"
        Me.rdnAll.Size = New System.Drawing.Size(36, 17)
        Me.rdnAll.TabIndex = 40
        Me.rdnAll.TabStop = True
        Me.rdnAll.Text = "All"
        Me.rdnAll.UseVisualStyleBackColor = True
        '
        'cmbToSubCat
        '
        Me.cmbToSubCat.FormattingEnabled = True
        Me.cmbToSubCat.Location = New System.Drawing.Point(279, 89)
        Me.cmbToSubCat.Name = "cmbToSubCat"
        Me.cmbToSubCat.Size = New System.Drawing.Size(121, 21)
        Me.cmbToSubCat.TabIndex = 14
        Me.cmbToSubCat.Tag = "Description"
        '
        'Rpt_FinanceLeaseCreditor
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(433, 154)
        Me.Controls.Add(Me.dgViewResult)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.Panel1)
        Me.Name = "Rpt_FinanceLeaseCreditor"
        Me.Text = "Finance Lease Creditor Report"
        CType(Me.dgViewResult, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cmbFromSubCat As FMergeControl.FMerge_ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cmbToMainCat As FMergeControl.FMerge_ComboBox
    Friend WithEvents cmbFromMainCat As FMergeControl.FMerge_ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cmbFromPeriod As FMergeControl.FMerge_ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ProcessStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ViewStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents dgViewResult As FMergeControl.FMerge_DataGridView
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents CloseStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents toolStripSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents HelpToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents cmbToSubCat As FMergeControl.FMerge_ComboBox
    Friend WithEvents rdnspecific As System.Windows.Forms.RadioButton
    Friend WithEvents rdnrange As System.Windows.Forms.RadioButton
    Friend WithEvents rdnAll As System.Windows.Forms.RadioButton
End Class
