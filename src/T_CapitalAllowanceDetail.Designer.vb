<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class T_CapitalAllowanceDetail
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(T_CapitalAllowanceDetail))
        Me.tsImports = New System.Windows.Forms.ToolStrip
        Me.ImportToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.toolStripSeparator = New System.Windows.Forms.ToolStripSeparator
        Me.CloseToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.HelpToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.cmbYear = New FMergeControl.FMerge_ComboBox
        Me.lblYear = New System.Windows.Forms.Label
        Me.cmbPeriod = New FMergeControl.FMerge_ComboBox
        Me.lblPeriod = New System.Windows.Forms.Label
        Me.btnBrowse = New System.Windows.Forms.Button
        Me.txtLocation = New FMergeControl.Fmerge_TextBox
        Me.lblLocation = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.chkResHistoricalAdj = New System.Windows.Forms.CheckBox
        Me.chkQualiAdd = New System.Windows.Forms.CheckBox
        Me.chkQualiHistoricalAdj = New System.Windows.Forms.CheckBox
        Me.chkResDisposal = New System.Windows.Forms.CheckBox
        Me.chkQualiDisposal = New System.Windows.Forms.CheckBox
        Me.chkAll = New System.Windows.Forms.CheckBox
        Me.ProgressBar = New System.Windows.Forms.ProgressBar
        Me.OpenFileDialog = New System.Windows.Forms.OpenFileDialog
        Me.lblExpenditure = New System.Windows.Forms.Label
        Me.lblResidual = New System.Windows.Forms.Label
        Me.tsImports.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'tsImports
        '
        Me.tsImports.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ImportToolStripButton, Me.toolStripSeparator, Me.CloseToolStripButton, Me.HelpToolStripButton})
        Me.tsImports.Location = New System.Drawing.Point(0, 0)
        Me.tsImports.Name = "tsImports"
        Me.tsImports.Size = New System.Drawing.Size(583, 36)
        Me.tsImports.TabIndex = 5
        Me.tsImports.Text = "tsImport"
        '
        'ImportToolStripButton
        '
        Me.ImportToolStripButton.Image = CType(resources.GetObject("ImportToolStripButton.Image"), System.Drawing.Image)
        Me.ImportToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ImportToolStripButton.Name = "ImportToolStripButton"
        Me.ImportToolStripButton.Size = New System.Drawing.Size(43, 33)
        Me.ImportToolStripButton.Text = "Import"
        Me.ImportToolStripButton.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'toolStripSeparator
        '
        Me.toolStripSeparator.Name = "toolStripSeparator"
        Me.toolStripSeparator.Size = New System.Drawing.Size(6, 36)
        '
        'CloseToolStripButton
        '
        Me.CloseToolStripButton.Enabled = False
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
        'cmbYear
        '
        Me.cmbYear.BackColor = System.Drawing.Color.AliceBlue
        Me.cmbYear.Enabled = False
        Me.cmbYear.FormattingEnabled = True
        Me.cmbYear.Location = New System.Drawing.Point(122, 51)
        Me.cmbYear.Name = "cmbYear"
        Me.cmbYear.Size = New System.Drawing.Size(121, 21)
        Me.cmbYear.TabIndex = 22
        Me.cmbYear.Tag = "FiscalYear"
        '
        'lblYear
        '
        Me.lblYear.AutoSize = True
        Me.lblYear.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblYear.Location = New System.Drawing.Point(24, 53)
        Me.lblYear.Name = "lblYear"
        Me.lblYear.Size = New System.Drawing.Size(85, 15)
        Me.lblYear.TabIndex = 24
        Me.lblYear.Text = "Financial Year"
        '
        'cmbPeriod
        '
        Me.cmbPeriod.BackColor = System.Drawing.Color.AliceBlue
        Me.cmbPeriod.FormattingEnabled = True
        Me.cmbPeriod.Location = New System.Drawing.Point(359, 51)
        Me.cmbPeriod.Name = "cmbPeriod"
        Me.cmbPeriod.Size = New System.Drawing.Size(121, 21)
        Me.cmbPeriod.TabIndex = 23
        Me.cmbPeriod.Tag = "FiscalMonth"
        '
        'lblPeriod
        '
        Me.lblPeriod.AutoSize = True
        Me.lblPeriod.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPeriod.Location = New System.Drawing.Point(272, 52)
        Me.lblPeriod.Name = "lblPeriod"
        Me.lblPeriod.Size = New System.Drawing.Size(43, 15)
        Me.lblPeriod.TabIndex = 25
        Me.lblPeriod.Text = "Period"
        '
        'btnBrowse
        '
        Me.btnBrowse.Location = New System.Drawing.Point(538, 79)
        Me.btnBrowse.Name = "btnBrowse"
        Me.btnBrowse.Size = New System.Drawing.Size(30, 23)
        Me.btnBrowse.TabIndex = 21
        Me.btnBrowse.Text = "..."
        Me.btnBrowse.UseVisualStyleBackColor = True
        '
        'txtLocation
        '
        Me.txtLocation.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtLocation.DataType = Nothing
        Me.txtLocation.DecimalPoint = 0
        Me.txtLocation.Location = New System.Drawing.Point(122, 81)
        Me.txtLocation.Name = "txtLocation"
        Me.txtLocation.Size = New System.Drawing.Size(416, 20)
        Me.txtLocation.TabIndex = 20
        '
        'lblLocation
        '
        Me.lblLocation.AutoSize = True
        Me.lblLocation.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLocation.Location = New System.Drawing.Point(24, 82)
        Me.lblLocation.Name = "lblLocation"
        Me.lblLocation.Size = New System.Drawing.Size(92, 15)
        Me.lblLocation.TabIndex = 19
        Me.lblLocation.Text = "Import Location"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.lblResidual)
        Me.GroupBox1.Controls.Add(Me.lblExpenditure)
        Me.GroupBox1.Controls.Add(Me.chkResHistoricalAdj)
        Me.GroupBox1.Controls.Add(Me.chkQualiAdd)
        Me.GroupBox1.Controls.Add(Me.chkQualiHistoricalAdj)
        Me.GroupBox1.Controls.Add(Me.chkResDisposal)
        Me.GroupBox1.Controls.Add(Me.chkQualiDisposal)
        Me.GroupBox1.Controls.Add(Me.chkAll)
        Me.GroupBox1.Location = New System.Drawing.Point(25, 121)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(543, 201)
        Me.GroupBox1.TabIndex = 26
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Select Import Fields"
        '
        'chkResHistoricalAdj
        '
        Me.chkResHistoricalAdj.AutoSize = True
        Me.chkResHistoricalAdj.Location = New System.Drawing.Point(226, 97)
        Me.chkResHistoricalAdj.Name = "chkResHistoricalAdj"
        Me.chkResHistoricalAdj.Size = New System.Drawing.Size(124, 17)
        Me.chkResHistoricalAdj.TabIndex = 9
        Me.chkResHistoricalAdj.Text = "Historical Adjustment"
        Me.chkResHistoricalAdj.UseVisualStyleBackColor = True
        '
        'chkQualiAdd
        '
        Me.chkQualiAdd.AutoSize = True
        Me.chkQualiAdd.Location = New System.Drawing.Point(17, 130)
        Me.chkQualiAdd.Name = "chkQualiAdd"
        Me.chkQualiAdd.Size = New System.Drawing.Size(69, 17)
        Me.chkQualiAdd.TabIndex = 8
        Me.chkQualiAdd.Text = "Additions"
        Me.chkQualiAdd.UseVisualStyleBackColor = True
        '
        'chkQualiHistoricalAdj
        '
        Me.chkQualiHistoricalAdj.AutoSize = True
        Me.chkQualiHistoricalAdj.Location = New System.Drawing.Point(17, 97)
        Me.chkQualiHistoricalAdj.Name = "chkQualiHistoricalAdj"
        Me.chkQualiHistoricalAdj.Size = New System.Drawing.Size(124, 17)
        Me.chkQualiHistoricalAdj.TabIndex = 7
        Me.chkQualiHistoricalAdj.Text = "Historical Adjustment"
        Me.chkQualiHistoricalAdj.UseVisualStyleBackColor = True
        '
        'chkResDisposal
        '
        Me.chkResDisposal.AutoSize = True
        Me.chkResDisposal.Location = New System.Drawing.Point(226, 164)
        Me.chkResDisposal.Name = "chkResDisposal"
        Me.chkResDisposal.Size = New System.Drawing.Size(122, 17)
        Me.chkResDisposal.TabIndex = 4
        Me.chkResDisposal.Text = "Disposal/Written Off"
        Me.chkResDisposal.UseVisualStyleBackColor = True
        '
        'chkQualiDisposal
        '
        Me.chkQualiDisposal.AutoSize = True
        Me.chkQualiDisposal.Location = New System.Drawing.Point(17, 164)
        Me.chkQualiDisposal.Name = "chkQualiDisposal"
        Me.chkQualiDisposal.Size = New System.Drawing.Size(122, 17)
        Me.chkQualiDisposal.TabIndex = 3
        Me.chkQualiDisposal.Text = "Disposal/Written Off"
        Me.chkQualiDisposal.UseVisualStyleBackColor = True
        '
        'chkAll
        '
        Me.chkAll.AutoSize = True
        Me.chkAll.Location = New System.Drawing.Point(17, 26)
        Me.chkAll.Name = "chkAll"
        Me.chkAll.Size = New System.Drawing.Size(37, 17)
        Me.chkAll.TabIndex = 0
        Me.chkAll.Text = "All"
        Me.chkAll.UseVisualStyleBackColor = True
        '
        'ProgressBar
        '
        Me.ProgressBar.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ProgressBar.Location = New System.Drawing.Point(0, 330)
        Me.ProgressBar.Name = "ProgressBar"
        Me.ProgressBar.Size = New System.Drawing.Size(583, 23)
        Me.ProgressBar.TabIndex = 27
        '
        'OpenFileDialog
        '
        Me.OpenFileDialog.DefaultExt = "xml"
        '
        'lblExpenditure
        '
        Me.lblExpenditure.BackColor = System.Drawing.Color.RoyalBlue
        Me.lblExpenditure.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblExpenditure.ForeColor = System.Drawing.SystemColors.ButtonFace
        Me.lblExpenditure.Location = New System.Drawing.Point(14, 61)
        Me.lblExpenditure.Name = "lblExpenditure"
        Me.lblExpenditure.Size = New System.Drawing.Size(172, 23)
        Me.lblExpenditure.TabIndex = 71
        Me.lblExpenditure.Text = "Qualifying Expenditure"
        Me.lblExpenditure.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblResidual
        '
        Me.lblResidual.BackColor = System.Drawing.Color.RoyalBlue
        Me.lblResidual.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblResidual.ForeColor = System.Drawing.SystemColors.ButtonFace
        Me.lblResidual.Location = New System.Drawing.Point(225, 62)
        Me.lblResidual.Name = "lblResidual"
        Me.lblResidual.Size = New System.Drawing.Size(177, 23)
        Me.lblResidual.TabIndex = 72
        Me.lblResidual.Text = "Residual Expenditure"
        Me.lblResidual.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'T_CapitalAllowanceDetail
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(583, 354)
        Me.Controls.Add(Me.ProgressBar)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.cmbYear)
        Me.Controls.Add(Me.lblYear)
        Me.Controls.Add(Me.cmbPeriod)
        Me.Controls.Add(Me.lblPeriod)
        Me.Controls.Add(Me.btnBrowse)
        Me.Controls.Add(Me.txtLocation)
        Me.Controls.Add(Me.lblLocation)
        Me.Controls.Add(Me.tsImports)
        Me.Name = "T_CapitalAllowanceDetail"
        Me.Text = "Import Capital Allowance Detail"
        Me.tsImports.ResumeLayout(False)
        Me.tsImports.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents tsImports As System.Windows.Forms.ToolStrip
    Friend WithEvents ImportToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents toolStripSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CloseToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents HelpToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmbYear As FMergeControl.FMerge_ComboBox
    Friend WithEvents lblYear As System.Windows.Forms.Label
    Friend WithEvents cmbPeriod As FMergeControl.FMerge_ComboBox
    Friend WithEvents lblPeriod As System.Windows.Forms.Label
    Friend WithEvents btnBrowse As System.Windows.Forms.Button
    Friend WithEvents txtLocation As FMergeControl.Fmerge_TextBox
    Friend WithEvents lblLocation As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents chkResHistoricalAdj As System.Windows.Forms.CheckBox
    Friend WithEvents chkQualiAdd As System.Windows.Forms.CheckBox
    Friend WithEvents chkQualiHistoricalAdj As System.Windows.Forms.CheckBox
    Friend WithEvents chkResDisposal As System.Windows.Forms.CheckBox
    Friend WithEvents chkQualiDisposal As System.Windows.Forms.CheckBox
    Friend WithEvents chkAll As System.Windows.Forms.CheckBox
    Friend WithEvents ProgressBar As System.Windows.Forms.ProgressBar
    Friend WithEvents OpenFileDialog As System.Windows.Forms.OpenFileDialog
    Friend WithEvents lblExpenditure As System.Windows.Forms.Label
    Friend WithEvents lblResidual As System.Windows.Forms.Label
End Class
