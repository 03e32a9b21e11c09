<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class M_ComputationDepreciation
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(M_ComputationDepreciation))
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.tsQualifyingAndNon = New System.Windows.Forms.ToolStrip()
        Me.SaveToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.toolStripSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.CloseToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.HelpToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.chkAllPeriod = New System.Windows.Forms.CheckBox()
        Me.chkAllSubCat = New System.Windows.Forms.CheckBox()
        Me.lblPeriod = New System.Windows.Forms.Label()
        Me.lblSCat = New System.Windows.Forms.Label()
        Me.lblMCat = New System.Windows.Forms.Label()
        Me.cboPeriod = New FMergeControl.FMerge_ComboBox()
        Me.cboSCat = New FMergeControl.FMerge_ComboBox()
        Me.cboMCat = New FMergeControl.FMerge_ComboBox()
        Me.dgComputationOfDep = New FMergeControl.FMerge_DataGridView(Me.components)
        Me.ProgressBar = New System.Windows.Forms.ProgressBar()
        Me.chkMainCategory = New System.Windows.Forms.CheckBox()
        Me.chkCheckAll = New System.Windows.Forms.CheckBox()
        Me.tsQualifyingAndNon.SuspendLayout()
        CType(Me.dgComputationOfDep, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'tsQualifyingAndNon
        '
        Me.tsQualifyingAndNon.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SaveToolStripButton, Me.toolStripSeparator, Me.CloseToolStripButton, Me.HelpToolStripButton})
        Me.tsQualifyingAndNon.Location = New System.Drawing.Point(0, 0)
        Me.tsQualifyingAndNon.Name = "tsQualifyingAndNon"
        Me.tsQualifyingAndNon.Size = New System.Drawing.Size(626, 36)
        Me.tsQualifyingAndNon.TabIndex = 14
        Me.tsQualifyingAndNon.Text = "ToolStrip1"
        '
        'SaveToolStripButton
        '
        Me.SaveToolStripButton.Enabled = False
        Me.SaveToolStripButton.Image = CType(resources.GetObject("SaveToolStripButton.Image"), System.Drawing.Image)
        Me.SaveToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.SaveToolStripButton.Name = "SaveToolStripButton"
        Me.SaveToolStripButton.Size = New System.Drawing.Size(48, 33)
        Me.SaveToolStripButton.Text = "Process"
        Me.SaveToolStripButton.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'toolStripSeparator
        '
        Me.toolStripSeparator.Name = "toolStripSeparator"
        Me.toolStripSeparator.Size = New System.Drawing.Size(6, 36)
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
        'chkAllPeriod
        '
        Me.chkAllPeriod.AutoSize = True
        Me.chkAllPeriod.Location = New System.Drawing.Point(505, 45)
        Me.chkAllPeriod.Name = "chkAllPeriod"
        Me.chkAllPeriod.Size = New System.Drawing.Size(100, 17)
        Me.chkAllPeriod.TabIndex = 20
        Me.chkAllPeriod.Text = "Show All Period"
        Me.chkAllPeriod.UseVisualStyleBackColor = True
        Me.chkAllPeriod.Visible = False
        '
        'chkAllSubCat
        '
        Me.chkAllSubCat.AutoSize = True
        Me.chkAllSubCat.Location = New System.Drawing.Point(297, 84)
        Me.chkAllSubCat.Name = "chkAllSubCat"
        Me.chkAllSubCat.Size = New System.Drawing.Size(134, 17)
        Me.chkAllSubCat.TabIndex = 19
        Me.chkAllSubCat.Text = "Show All Sub Category"
        Me.chkAllSubCat.UseVisualStyleBackColor = True
        '
        'lblPeriod
        '
        Me.lblPeriod.AutoSize = True
        Me.lblPeriod.Location = New System.Drawing.Point(294, 45)
        Me.lblPeriod.Name = "lblPeriod"
        Me.lblPeriod.Size = New System.Drawing.Size(37, 13)
        Me.lblPeriod.TabIndex = 18
        Me.lblPeriod.Text = "Period"
        '
        'lblSCat
        '
        Me.lblSCat.AutoSize = True
        Me.lblSCat.Location = New System.Drawing.Point(3, 77)
        Me.lblSCat.Name = "lblSCat"
        Me.lblSCat.Size = New System.Drawing.Size(71, 13)
        Me.lblSCat.TabIndex = 17
        Me.lblSCat.Text = "Sub Category"
        '
        'lblMCat
        '
        Me.lblMCat.AutoSize = True
        Me.lblMCat.Location = New System.Drawing.Point(3, 46)
        Me.lblMCat.Name = "lblMCat"
        Me.lblMCat.Size = New System.Drawing.Size(75, 13)
        Me.lblMCat.TabIndex = 16
        Me.lblMCat.Text = "Main Category"
        '
        'cboPeriod
        '
        Me.cboPeriod.FormattingEnabled = True
        Me.cboPeriod.Location = New System.Drawing.Point(343, 41)
        Me.cboPeriod.Name = "cboPeriod"
        Me.cboPeriod.Size = New System.Drawing.Size(130, 21)
        Me.cboPeriod.TabIndex = 15
        Me.cboPeriod.Tag = "FiscalMonth"
        '
        'cboSCat
        '
        Me.cboSCat.FormattingEnabled = True
        Me.cboSCat.Location = New System.Drawing.Point(95, 74)
        Me.cboSCat.Name = "cboSCat"
        Me.cboSCat.Size = New System.Drawing.Size(188, 21)
        Me.cboSCat.TabIndex = 14
        Me.cboSCat.Tag = "Description"
        '
        'cboMCat
        '
        Me.cboMCat.FormattingEnabled = True
        Me.cboMCat.Location = New System.Drawing.Point(95, 43)
        Me.cboMCat.Name = "cboMCat"
        Me.cboMCat.Size = New System.Drawing.Size(188, 21)
        Me.cboMCat.TabIndex = 13
        Me.cboMCat.Tag = "Description"
        '
        'dgComputationOfDep
        '
        Me.dgComputationOfDep.AllowUserToAddRows = False
        Me.dgComputationOfDep.AllowUserToDeleteRows = False
        Me.dgComputationOfDep.AllowUserToResizeColumns = False
        Me.dgComputationOfDep.AllowUserToResizeRows = False
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.White
        Me.dgComputationOfDep.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle3
        Me.dgComputationOfDep.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgComputationOfDep.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgComputationOfDep.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.dgComputationOfDep.CausesValidation = False
        Me.dgComputationOfDep.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgComputationOfDep.DefaultCellStyle = DataGridViewCellStyle4
        Me.dgComputationOfDep.Location = New System.Drawing.Point(0, 107)
        Me.dgComputationOfDep.Name = "dgComputationOfDep"
        Me.dgComputationOfDep.ReadOnly = True
        Me.dgComputationOfDep.RowHeadersVisible = False
        Me.dgComputationOfDep.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dgComputationOfDep.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgComputationOfDep.Size = New System.Drawing.Size(626, 395)
        Me.dgComputationOfDep.TabIndex = 21
        Me.dgComputationOfDep.TabStop = False
        '
        'ProgressBar
        '
        Me.ProgressBar.Location = New System.Drawing.Point(0, 502)
        Me.ProgressBar.Name = "ProgressBar"
        Me.ProgressBar.Size = New System.Drawing.Size(626, 23)
        Me.ProgressBar.TabIndex = 22
        '
        'chkMainCategory
        '
        Me.chkMainCategory.AutoSize = True
        Me.chkMainCategory.Location = New System.Drawing.Point(297, 65)
        Me.chkMainCategory.Name = "chkMainCategory"
        Me.chkMainCategory.Size = New System.Drawing.Size(264, 17)
        Me.chkMainCategory.TabIndex = 23
        Me.chkMainCategory.Text = "Show Sub Category under selected Main Category"
        Me.chkMainCategory.UseVisualStyleBackColor = True
        '
        'chkCheckAll
        '
        Me.chkCheckAll.AutoSize = True
        Me.chkCheckAll.Location = New System.Drawing.Point(552, 84)
        Me.chkCheckAll.Name = "chkCheckAll"
        Me.chkCheckAll.Size = New System.Drawing.Size(70, 17)
        Me.chkCheckAll.TabIndex = 24
        Me.chkCheckAll.Text = "Select All"
        Me.chkCheckAll.UseVisualStyleBackColor = True
        '
        'M_ComputationDepreciation
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(626, 525)
        Me.Controls.Add(Me.chkCheckAll)
        Me.Controls.Add(Me.chkMainCategory)
        Me.Controls.Add(Me.ProgressBar)
        Me.Controls.Add(Me.dgComputationOfDep)
        Me.Controls.Add(Me.chkAllPeriod)
        Me.Controls.Add(Me.tsQualifyingAndNon)
        Me.Controls.Add(Me.chkAllSubCat)
        Me.Controls.Add(Me.lblPeriod)
        Me.Controls.Add(Me.cboMCat)
        Me.Controls.Add(Me.lblSCat)
        Me.Controls.Add(Me.cboSCat)
        Me.Controls.Add(Me.lblMCat)
        Me.Controls.Add(Me.cboPeriod)
        Me.Name = "M_ComputationDepreciation"
        Me.Text = "M_ComputationDepreciation"
        Me.tsQualifyingAndNon.ResumeLayout(False)
        Me.tsQualifyingAndNon.PerformLayout()
        CType(Me.dgComputationOfDep, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents tsQualifyingAndNon As System.Windows.Forms.ToolStrip
    Friend WithEvents SaveToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents toolStripSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CloseToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents HelpToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents chkAllPeriod As System.Windows.Forms.CheckBox
    Friend WithEvents chkAllSubCat As System.Windows.Forms.CheckBox
    Friend WithEvents lblPeriod As System.Windows.Forms.Label
    Friend WithEvents lblSCat As System.Windows.Forms.Label
    Friend WithEvents lblMCat As System.Windows.Forms.Label
    Friend WithEvents cboPeriod As FMergeControl.FMerge_ComboBox
    Friend WithEvents cboSCat As FMergeControl.FMerge_ComboBox
    Friend WithEvents cboMCat As FMergeControl.FMerge_ComboBox
    Friend WithEvents dgComputationOfDep As FMergeControl.FMerge_DataGridView
    Friend WithEvents ProgressBar As System.Windows.Forms.ProgressBar
    Friend WithEvents chkMainCategory As System.Windows.Forms.CheckBox
    Friend WithEvents chkCheckAll As System.Windows.Forms.CheckBox
End Class
