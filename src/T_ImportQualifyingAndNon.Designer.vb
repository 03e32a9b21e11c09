<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class T_ImportQualifyingAndNon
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
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(T_ImportQualifyingAndNon))
        Me.tsImports = New System.Windows.Forms.ToolStrip()
        Me.ImportToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.toolStripSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.CloseToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.HelpToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.btnBrowse = New System.Windows.Forms.Button()
        Me.lblLocation = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.chkThreshold = New System.Windows.Forms.CheckBox()
        Me.chkDepreciationPercentage = New System.Windows.Forms.CheckBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblAccDeprec = New System.Windows.Forms.Label()
        Me.lblAtCostValuation = New System.Windows.Forms.Label()
        Me.chkADNonQualifyingChrgPeriod = New System.Windows.Forms.CheckBox()
        Me.chkADNonQualiHistoricalAdj = New System.Windows.Forms.CheckBox()
        Me.chkADQualifyingChrgPeriod = New System.Windows.Forms.CheckBox()
        Me.chkADQualiHistoricalAdj = New System.Windows.Forms.CheckBox()
        Me.chkNonQualifyingAdditions = New System.Windows.Forms.CheckBox()
        Me.chkNonQualiHistoricalAdj = New System.Windows.Forms.CheckBox()
        Me.chkQualAdditions = New System.Windows.Forms.CheckBox()
        Me.chkQualiHistoricalAdj = New System.Windows.Forms.CheckBox()
        Me.chkAll = New System.Windows.Forms.CheckBox()
        Me.lblYear = New System.Windows.Forms.Label()
        Me.lblPeriod = New System.Windows.Forms.Label()
        Me.ProgressBar = New System.Windows.Forms.ProgressBar()
        Me.OpenFileDialog = New System.Windows.Forms.OpenFileDialog()
        Me.cmbYear = New FMergeControl.FMerge_ComboBox()
        Me.cmbPeriod = New FMergeControl.FMerge_ComboBox()
        Me.txtLocation = New FMergeControl.Fmerge_TextBox()
        Me.tsImports.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'tsImports
        '
        Me.tsImports.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ImportToolStripButton, Me.toolStripSeparator, Me.CloseToolStripButton, Me.HelpToolStripButton})
        Me.tsImports.Location = New System.Drawing.Point(0, 0)
        Me.tsImports.Name = "tsImports"
        Me.tsImports.Size = New System.Drawing.Size(576, 36)
        Me.tsImports.TabIndex = 4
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
        'btnBrowse
        '
        Me.btnBrowse.Location = New System.Drawing.Point(528, 77)
        Me.btnBrowse.Name = "btnBrowse"
        Me.btnBrowse.Size = New System.Drawing.Size(30, 23)
        Me.btnBrowse.TabIndex = 10
        Me.btnBrowse.Text = "..."
        Me.btnBrowse.UseVisualStyleBackColor = True
        '
        'lblLocation
        '
        Me.lblLocation.AutoSize = True
        Me.lblLocation.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLocation.Location = New System.Drawing.Point(14, 80)
        Me.lblLocation.Name = "lblLocation"
        Me.lblLocation.Size = New System.Drawing.Size(92, 15)
        Me.lblLocation.TabIndex = 8
        Me.lblLocation.Text = "Import Location"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.chkThreshold)
        Me.GroupBox1.Controls.Add(Me.chkDepreciationPercentage)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.lblAccDeprec)
        Me.GroupBox1.Controls.Add(Me.lblAtCostValuation)
        Me.GroupBox1.Controls.Add(Me.chkADNonQualifyingChrgPeriod)
        Me.GroupBox1.Controls.Add(Me.chkADNonQualiHistoricalAdj)
        Me.GroupBox1.Controls.Add(Me.chkADQualifyingChrgPeriod)
        Me.GroupBox1.Controls.Add(Me.chkADQualiHistoricalAdj)
        Me.GroupBox1.Controls.Add(Me.chkNonQualifyingAdditions)
        Me.GroupBox1.Controls.Add(Me.chkNonQualiHistoricalAdj)
        Me.GroupBox1.Controls.Add(Me.chkQualAdditions)
        Me.GroupBox1.Controls.Add(Me.chkQualiHistoricalAdj)
        Me.GroupBox1.Controls.Add(Me.chkAll)
        Me.GroupBox1.Location = New System.Drawing.Point(17, 116)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(547, 337)
        Me.GroupBox1.TabIndex = 11
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Select Import Fields"
        '
        'chkThreshold
        '
        Me.chkThreshold.AutoSize = True
        Me.chkThreshold.Location = New System.Drawing.Point(13, 120)
        Me.chkThreshold.Name = "chkThreshold"
        Me.chkThreshold.Size = New System.Drawing.Size(112, 17)
        Me.chkThreshold.TabIndex = 75
        Me.chkThreshold.Text = "Threshold Amount"
        Me.chkThreshold.UseVisualStyleBackColor = True
        '
        'chkDepreciationPercentage
        '
        Me.chkDepreciationPercentage.AutoSize = True
        Me.chkDepreciationPercentage.Location = New System.Drawing.Point(13, 97)
        Me.chkDepreciationPercentage.Name = "chkDepreciationPercentage"
        Me.chkDepreciationPercentage.Size = New System.Drawing.Size(112, 17)
        Me.chkDepreciationPercentage.TabIndex = 73
        Me.chkDepreciationPercentage.Text = "Depreciation Rate"
        Me.chkDepreciationPercentage.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.RoyalBlue
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ButtonFace
        Me.Label1.Location = New System.Drawing.Point(14, 56)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(255, 23)
        Me.Label1.TabIndex = 72
        Me.Label1.Text = "SubCategory"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblAccDeprec
        '
        Me.lblAccDeprec.BackColor = System.Drawing.Color.RoyalBlue
        Me.lblAccDeprec.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAccDeprec.ForeColor = System.Drawing.SystemColors.ButtonFace
        Me.lblAccDeprec.Location = New System.Drawing.Point(14, 243)
        Me.lblAccDeprec.Name = "lblAccDeprec"
        Me.lblAccDeprec.Size = New System.Drawing.Size(255, 23)
        Me.lblAccDeprec.TabIndex = 71
        Me.lblAccDeprec.Text = "Accumulate Depreciation"
        Me.lblAccDeprec.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblAtCostValuation
        '
        Me.lblAtCostValuation.BackColor = System.Drawing.Color.RoyalBlue
        Me.lblAtCostValuation.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAtCostValuation.ForeColor = System.Drawing.SystemColors.ButtonFace
        Me.lblAtCostValuation.Location = New System.Drawing.Point(14, 149)
        Me.lblAtCostValuation.Name = "lblAtCostValuation"
        Me.lblAtCostValuation.Size = New System.Drawing.Size(255, 23)
        Me.lblAtCostValuation.TabIndex = 70
        Me.lblAtCostValuation.Text = "At Cost / Valuation"
        Me.lblAtCostValuation.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'chkADNonQualifyingChrgPeriod
        '
        Me.chkADNonQualifyingChrgPeriod.AutoSize = True
        Me.chkADNonQualifyingChrgPeriod.Location = New System.Drawing.Point(213, 213)
        Me.chkADNonQualifyingChrgPeriod.Name = "chkADNonQualifyingChrgPeriod"
        Me.chkADNonQualifyingChrgPeriod.Size = New System.Drawing.Size(141, 17)
        Me.chkADNonQualifyingChrgPeriod.TabIndex = 10
        Me.chkADNonQualifyingChrgPeriod.Text = "Non Qualifying Additions"
        Me.chkADNonQualifyingChrgPeriod.UseVisualStyleBackColor = True
        '
        'chkADNonQualiHistoricalAdj
        '
        Me.chkADNonQualiHistoricalAdj.AutoSize = True
        Me.chkADNonQualiHistoricalAdj.Location = New System.Drawing.Point(13, 213)
        Me.chkADNonQualiHistoricalAdj.Name = "chkADNonQualiHistoricalAdj"
        Me.chkADNonQualiHistoricalAdj.Size = New System.Drawing.Size(196, 17)
        Me.chkADNonQualiHistoricalAdj.TabIndex = 9
        Me.chkADNonQualiHistoricalAdj.Text = "Non Qualifying Historical Adjustment"
        Me.chkADNonQualiHistoricalAdj.UseVisualStyleBackColor = True
        '
        'chkADQualifyingChrgPeriod
        '
        Me.chkADQualifyingChrgPeriod.AutoSize = True
        Me.chkADQualifyingChrgPeriod.Location = New System.Drawing.Point(191, 189)
        Me.chkADQualifyingChrgPeriod.Name = "chkADQualifyingChrgPeriod"
        Me.chkADQualifyingChrgPeriod.Size = New System.Drawing.Size(118, 17)
        Me.chkADQualifyingChrgPeriod.TabIndex = 8
        Me.chkADQualifyingChrgPeriod.Text = "Qualifying Additions"
        Me.chkADQualifyingChrgPeriod.UseVisualStyleBackColor = True
        '
        'chkADQualiHistoricalAdj
        '
        Me.chkADQualiHistoricalAdj.AutoSize = True
        Me.chkADQualiHistoricalAdj.Location = New System.Drawing.Point(13, 189)
        Me.chkADQualiHistoricalAdj.Name = "chkADQualiHistoricalAdj"
        Me.chkADQualiHistoricalAdj.Size = New System.Drawing.Size(173, 17)
        Me.chkADQualiHistoricalAdj.TabIndex = 7
        Me.chkADQualiHistoricalAdj.Text = "Qualifying Historical Adjustment"
        Me.chkADQualiHistoricalAdj.UseVisualStyleBackColor = True
        '
        'chkNonQualifyingAdditions
        '
        Me.chkNonQualifyingAdditions.AutoSize = True
        Me.chkNonQualifyingAdditions.Location = New System.Drawing.Point(217, 304)
        Me.chkNonQualifyingAdditions.Name = "chkNonQualifyingAdditions"
        Me.chkNonQualifyingAdditions.Size = New System.Drawing.Size(205, 17)
        Me.chkNonQualifyingAdditions.TabIndex = 6
        Me.chkNonQualifyingAdditions.Text = "Non Qualifying Charge For The Period"
        Me.chkNonQualifyingAdditions.UseVisualStyleBackColor = True
        '
        'chkNonQualiHistoricalAdj
        '
        Me.chkNonQualiHistoricalAdj.AutoSize = True
        Me.chkNonQualiHistoricalAdj.Location = New System.Drawing.Point(15, 304)
        Me.chkNonQualiHistoricalAdj.Name = "chkNonQualiHistoricalAdj"
        Me.chkNonQualiHistoricalAdj.Size = New System.Drawing.Size(196, 17)
        Me.chkNonQualiHistoricalAdj.TabIndex = 5
        Me.chkNonQualiHistoricalAdj.Text = "Non Qualifying Historical Adjustment"
        Me.chkNonQualiHistoricalAdj.UseVisualStyleBackColor = True
        '
        'chkQualAdditions
        '
        Me.chkQualAdditions.AutoSize = True
        Me.chkQualAdditions.Location = New System.Drawing.Point(194, 280)
        Me.chkQualAdditions.Name = "chkQualAdditions"
        Me.chkQualAdditions.Size = New System.Drawing.Size(182, 17)
        Me.chkQualAdditions.TabIndex = 4
        Me.chkQualAdditions.Text = "Qualifying Charge For The Period"
        Me.chkQualAdditions.UseVisualStyleBackColor = True
        '
        'chkQualiHistoricalAdj
        '
        Me.chkQualiHistoricalAdj.AutoSize = True
        Me.chkQualiHistoricalAdj.Location = New System.Drawing.Point(15, 280)
        Me.chkQualiHistoricalAdj.Name = "chkQualiHistoricalAdj"
        Me.chkQualiHistoricalAdj.Size = New System.Drawing.Size(173, 17)
        Me.chkQualiHistoricalAdj.TabIndex = 3
        Me.chkQualiHistoricalAdj.Text = "Qualifying Historical Adjustment"
        Me.chkQualiHistoricalAdj.UseVisualStyleBackColor = True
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
        'lblYear
        '
        Me.lblYear.AutoSize = True
        Me.lblYear.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblYear.Location = New System.Drawing.Point(14, 54)
        Me.lblYear.Name = "lblYear"
        Me.lblYear.Size = New System.Drawing.Size(85, 15)
        Me.lblYear.TabIndex = 17
        Me.lblYear.Text = "Financial Year"
        '
        'lblPeriod
        '
        Me.lblPeriod.AutoSize = True
        Me.lblPeriod.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPeriod.Location = New System.Drawing.Point(262, 50)
        Me.lblPeriod.Name = "lblPeriod"
        Me.lblPeriod.Size = New System.Drawing.Size(43, 15)
        Me.lblPeriod.TabIndex = 18
        Me.lblPeriod.Text = "Period"
        '
        'ProgressBar
        '
        Me.ProgressBar.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ProgressBar.Location = New System.Drawing.Point(0, 459)
        Me.ProgressBar.Name = "ProgressBar"
        Me.ProgressBar.Size = New System.Drawing.Size(576, 23)
        Me.ProgressBar.TabIndex = 19
        '
        'OpenFileDialog
        '
        Me.OpenFileDialog.DefaultExt = "xml"
        '
        'cmbYear
        '
        Me.cmbYear.BackColor = System.Drawing.Color.AliceBlue
        Me.cmbYear.Enabled = False
        Me.cmbYear.FormattingEnabled = True
        Me.cmbYear.Location = New System.Drawing.Point(112, 49)
        Me.cmbYear.Name = "cmbYear"
        Me.cmbYear.Size = New System.Drawing.Size(121, 21)
        Me.cmbYear.TabIndex = 15
        Me.cmbYear.Tag = "FiscalYear"
        '
        'cmbPeriod
        '
        Me.cmbPeriod.BackColor = System.Drawing.Color.AliceBlue
        Me.cmbPeriod.FormattingEnabled = True
        Me.cmbPeriod.Location = New System.Drawing.Point(349, 49)
        Me.cmbPeriod.Name = "cmbPeriod"
        Me.cmbPeriod.Size = New System.Drawing.Size(121, 21)
        Me.cmbPeriod.TabIndex = 16
        Me.cmbPeriod.Tag = "FiscalMonth"
        '
        'txtLocation
        '
        Me.txtLocation.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtLocation.DataType = Nothing
        Me.txtLocation.DecimalPoint = CType(0, Short)
        Me.txtLocation.Location = New System.Drawing.Point(112, 79)
        Me.txtLocation.Name = "txtLocation"
        Me.txtLocation.Size = New System.Drawing.Size(416, 20)
        Me.txtLocation.TabIndex = 9
        '
        'T_ImportQualifyingAndNon
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(576, 482)
        Me.Controls.Add(Me.ProgressBar)
        Me.Controls.Add(Me.cmbYear)
        Me.Controls.Add(Me.lblYear)
        Me.Controls.Add(Me.cmbPeriod)
        Me.Controls.Add(Me.lblPeriod)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.btnBrowse)
        Me.Controls.Add(Me.txtLocation)
        Me.Controls.Add(Me.lblLocation)
        Me.Controls.Add(Me.tsImports)
        Me.Name = "T_ImportQualifyingAndNon"
        Me.Text = "Import Opening Balance Additions/Adjustment"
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
    Friend WithEvents btnBrowse As System.Windows.Forms.Button
    Friend WithEvents txtLocation As FMergeControl.Fmerge_TextBox
    Friend WithEvents lblLocation As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents chkAll As System.Windows.Forms.CheckBox
    Friend WithEvents chkADQualifyingChrgPeriod As System.Windows.Forms.CheckBox
    Friend WithEvents chkADQualiHistoricalAdj As System.Windows.Forms.CheckBox
    Friend WithEvents chkNonQualifyingAdditions As System.Windows.Forms.CheckBox
    Friend WithEvents chkNonQualiHistoricalAdj As System.Windows.Forms.CheckBox
    Friend WithEvents chkQualAdditions As System.Windows.Forms.CheckBox
    Friend WithEvents chkQualiHistoricalAdj As System.Windows.Forms.CheckBox
    Friend WithEvents chkADNonQualifyingChrgPeriod As System.Windows.Forms.CheckBox
    Friend WithEvents chkADNonQualiHistoricalAdj As System.Windows.Forms.CheckBox
    Friend WithEvents lblAtCostValuation As System.Windows.Forms.Label
    Friend WithEvents lblAccDeprec As System.Windows.Forms.Label
    Friend WithEvents cmbYear As FMergeControl.FMerge_ComboBox
    Friend WithEvents lblYear As System.Windows.Forms.Label
    Friend WithEvents cmbPeriod As FMergeControl.FMerge_ComboBox
    Friend WithEvents lblPeriod As System.Windows.Forms.Label
    Friend WithEvents ProgressBar As System.Windows.Forms.ProgressBar
    Friend WithEvents OpenFileDialog As System.Windows.Forms.OpenFileDialog
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents chkDepreciationPercentage As System.Windows.Forms.CheckBox
    Friend WithEvents chkThreshold As System.Windows.Forms.CheckBox
End Class
