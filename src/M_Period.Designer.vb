<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class M_Period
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
        Dim DataGridViewCellStyle23 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle24 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle25 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle26 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle27 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle28 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(M_Period))
        Me.tabPeriod = New FMergeControl.FMerge_TabControl(Me.components)
        Me.tabpSummary = New System.Windows.Forms.TabPage()
        Me.dgFiscalYear = New FMergeControl.FMerge_DataGridView(Me.components)
        Me.tabpDetails = New System.Windows.Forms.TabPage()
        Me.grpbFiscalYear = New System.Windows.Forms.GroupBox()
        Me.txtFiscalYear = New FMergeControl.Fmerge_TextBox()
        Me.btnNewQuater = New System.Windows.Forms.Button()
        Me.tabDetails = New System.Windows.Forms.TabControl()
        Me.tabpQuaters = New System.Windows.Forms.TabPage()
        Me.cmbQuater = New FMergeControl.FMerge_ComboBox()
        Me.btnAddQuater = New System.Windows.Forms.Button()
        Me.lblQuater = New System.Windows.Forms.Label()
        Me.dtQuaterEnd = New FMergeControl.FMerge_DatePicker()
        Me.dtQuaterStart = New FMergeControl.FMerge_DatePicker()
        Me.lblQuaterStart = New System.Windows.Forms.Label()
        Me.lblQuaterEnd = New System.Windows.Forms.Label()
        Me.dgQuater = New FMergeControl.FMerge_DataGridView(Me.components)
        Me.tabpPeriods = New System.Windows.Forms.TabPage()
        Me.dgMonth = New FMergeControl.FMerge_DataGridView(Me.components)
        Me.dtEndDate = New FMergeControl.FMerge_DatePicker()
        Me.dtStartDate = New FMergeControl.FMerge_DatePicker()
        Me.lblFiscalYear = New System.Windows.Forms.Label()
        Me.lblStartDate = New System.Windows.Forms.Label()
        Me.lblEndDate = New System.Windows.Forms.Label()
        Me.tsPeriod = New System.Windows.Forms.ToolStrip()
        Me.NewToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.SaveToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.DeleteToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.toolStripSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.toolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.CloseToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.HelpToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.tabPeriod.SuspendLayout()
        Me.tabpSummary.SuspendLayout()
        CType(Me.dgFiscalYear, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabpDetails.SuspendLayout()
        Me.grpbFiscalYear.SuspendLayout()
        Me.tabDetails.SuspendLayout()
        Me.tabpQuaters.SuspendLayout()
        CType(Me.dgQuater, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabpPeriods.SuspendLayout()
        CType(Me.dgMonth, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tsPeriod.SuspendLayout()
        Me.SuspendLayout()
        '
        'tabPeriod
        '
        Me.tabPeriod.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.tabPeriod.Controls.Add(Me.tabpSummary)
        Me.tabPeriod.Controls.Add(Me.tabpDetails)
        Me.tabPeriod.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tabPeriod.Location = New System.Drawing.Point(0, 37)
        Me.tabPeriod.Name = "tabPeriod"
        Me.tabPeriod.SelectedIndex = 0
        Me.tabPeriod.Size = New System.Drawing.Size(632, 410)
        Me.tabPeriod.TabIndex = 3
        Me.tabPeriod.TabStop = False
        Me.tabPeriod.ToolBar = Me.tsPeriod
        '
        'tabpSummary
        '
        Me.tabpSummary.Controls.Add(Me.dgFiscalYear)
        Me.tabpSummary.Location = New System.Drawing.Point(4, 24)
        Me.tabpSummary.Name = "tabpSummary"
        Me.tabpSummary.Padding = New System.Windows.Forms.Padding(3)
        Me.tabpSummary.Size = New System.Drawing.Size(624, 382)
        Me.tabpSummary.TabIndex = 0
        Me.tabpSummary.Text = "Summary"
        Me.tabpSummary.UseVisualStyleBackColor = True
        '
        'dgFiscalYear
        '
        Me.dgFiscalYear.AllowUserToAddRows = False
        Me.dgFiscalYear.AllowUserToDeleteRows = False
        Me.dgFiscalYear.AllowUserToResizeColumns = False
        Me.dgFiscalYear.AllowUserToResizeRows = False
        DataGridViewCellStyle23.BackColor = System.Drawing.Color.White
        Me.dgFiscalYear.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle23
        Me.dgFiscalYear.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.dgFiscalYear.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.dgFiscalYear.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle24.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle24.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle24.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle24.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle24.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle24.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle24.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgFiscalYear.DefaultCellStyle = DataGridViewCellStyle24
        Me.dgFiscalYear.Location = New System.Drawing.Point(3, 3)
        Me.dgFiscalYear.Name = "dgFiscalYear"
        Me.dgFiscalYear.ReadOnly = True
        Me.dgFiscalYear.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgFiscalYear.Size = New System.Drawing.Size(618, 376)
        Me.dgFiscalYear.TabIndex = 0
        Me.dgFiscalYear.TabStop = False
        '
        'tabpDetails
        '
        Me.tabpDetails.Controls.Add(Me.grpbFiscalYear)
        Me.tabpDetails.Location = New System.Drawing.Point(4, 24)
        Me.tabpDetails.Name = "tabpDetails"
        Me.tabpDetails.Padding = New System.Windows.Forms.Padding(3)
        Me.tabpDetails.Size = New System.Drawing.Size(624, 382)
        Me.tabpDetails.TabIndex = 1
        Me.tabpDetails.Text = "Financial Year"
        Me.tabpDetails.UseVisualStyleBackColor = True
        '
        'grpbFiscalYear
        '
        Me.grpbFiscalYear.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.grpbFiscalYear.Controls.Add(Me.txtFiscalYear)
        Me.grpbFiscalYear.Controls.Add(Me.btnNewQuater)
        Me.grpbFiscalYear.Controls.Add(Me.tabDetails)
        Me.grpbFiscalYear.Controls.Add(Me.dtEndDate)
        Me.grpbFiscalYear.Controls.Add(Me.dtStartDate)
        Me.grpbFiscalYear.Controls.Add(Me.lblFiscalYear)
        Me.grpbFiscalYear.Controls.Add(Me.lblStartDate)
        Me.grpbFiscalYear.Controls.Add(Me.lblEndDate)
        Me.grpbFiscalYear.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpbFiscalYear.Location = New System.Drawing.Point(3, 3)
        Me.grpbFiscalYear.Name = "grpbFiscalYear"
        Me.grpbFiscalYear.Size = New System.Drawing.Size(618, 396)
        Me.grpbFiscalYear.TabIndex = 13
        Me.grpbFiscalYear.TabStop = False
        Me.grpbFiscalYear.Text = "Fiscal Year"
        '
        'txtFiscalYear
        '
        Me.txtFiscalYear.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtFiscalYear.DataType = Nothing
        Me.txtFiscalYear.DecimalPoint = CType(0, Short)
        Me.txtFiscalYear.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFiscalYear.Location = New System.Drawing.Point(96, 13)
        Me.txtFiscalYear.Name = "txtFiscalYear"
        Me.txtFiscalYear.Size = New System.Drawing.Size(100, 21)
        Me.txtFiscalYear.TabIndex = 1
        '
        'btnNewQuater
        '
        Me.btnNewQuater.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnNewQuater.Location = New System.Drawing.Point(495, 66)
        Me.btnNewQuater.Name = "btnNewQuater"
        Me.btnNewQuater.Size = New System.Drawing.Size(113, 23)
        Me.btnNewQuater.TabIndex = 4
        Me.btnNewQuater.Text = "New Period"
        Me.btnNewQuater.UseVisualStyleBackColor = True
        '
        'tabDetails
        '
        Me.tabDetails.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.tabDetails.Controls.Add(Me.tabpQuaters)
        Me.tabDetails.Controls.Add(Me.tabpPeriods)
        Me.tabDetails.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tabDetails.Location = New System.Drawing.Point(3, 73)
        Me.tabDetails.Name = "tabDetails"
        Me.tabDetails.SelectedIndex = 0
        Me.tabDetails.Size = New System.Drawing.Size(610, 300)
        Me.tabDetails.TabIndex = 17
        Me.tabDetails.TabStop = False
        '
        'tabpQuaters
        '
        Me.tabpQuaters.Controls.Add(Me.cmbQuater)
        Me.tabpQuaters.Controls.Add(Me.btnAddQuater)
        Me.tabpQuaters.Controls.Add(Me.lblQuater)
        Me.tabpQuaters.Controls.Add(Me.dtQuaterEnd)
        Me.tabpQuaters.Controls.Add(Me.dtQuaterStart)
        Me.tabpQuaters.Controls.Add(Me.lblQuaterStart)
        Me.tabpQuaters.Controls.Add(Me.lblQuaterEnd)
        Me.tabpQuaters.Controls.Add(Me.dgQuater)
        Me.tabpQuaters.Location = New System.Drawing.Point(4, 24)
        Me.tabpQuaters.Name = "tabpQuaters"
        Me.tabpQuaters.Padding = New System.Windows.Forms.Padding(3)
        Me.tabpQuaters.Size = New System.Drawing.Size(602, 272)
        Me.tabpQuaters.TabIndex = 0
        Me.tabpQuaters.Text = "Quaters"
        Me.tabpQuaters.UseVisualStyleBackColor = True
        '
        'cmbQuater
        '
        Me.cmbQuater.BackColor = System.Drawing.Color.AliceBlue
        Me.cmbQuater.FormattingEnabled = True
        Me.cmbQuater.Location = New System.Drawing.Point(89, 6)
        Me.cmbQuater.Name = "cmbQuater"
        Me.cmbQuater.Size = New System.Drawing.Size(100, 23)
        Me.cmbQuater.TabIndex = 5
        '
        'btnAddQuater
        '
        Me.btnAddQuater.Location = New System.Drawing.Point(404, 29)
        Me.btnAddQuater.Name = "btnAddQuater"
        Me.btnAddQuater.Size = New System.Drawing.Size(113, 23)
        Me.btnAddQuater.TabIndex = 8
        Me.btnAddQuater.Text = "Add Quater"
        Me.btnAddQuater.UseVisualStyleBackColor = True
        '
        'lblQuater
        '
        Me.lblQuater.AutoSize = True
        Me.lblQuater.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblQuater.Location = New System.Drawing.Point(6, 9)
        Me.lblQuater.Name = "lblQuater"
        Me.lblQuater.Size = New System.Drawing.Size(44, 15)
        Me.lblQuater.TabIndex = 33
        Me.lblQuater.Text = "Quater"
        '
        'dtQuaterEnd
        '
        Me.dtQuaterEnd.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtQuaterEnd.Location = New System.Drawing.Point(268, 31)
        Me.dtQuaterEnd.Name = "dtQuaterEnd"
        Me.dtQuaterEnd.Size = New System.Drawing.Size(111, 21)
        Me.dtQuaterEnd.TabIndex = 7
        '
        'dtQuaterStart
        '
        Me.dtQuaterStart.Enabled = False
        Me.dtQuaterStart.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtQuaterStart.Location = New System.Drawing.Point(89, 32)
        Me.dtQuaterStart.Name = "dtQuaterStart"
        Me.dtQuaterStart.Size = New System.Drawing.Size(100, 21)
        Me.dtQuaterStart.TabIndex = 6
        '
        'lblQuaterStart
        '
        Me.lblQuaterStart.AutoSize = True
        Me.lblQuaterStart.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblQuaterStart.Location = New System.Drawing.Point(4, 37)
        Me.lblQuaterStart.Name = "lblQuaterStart"
        Me.lblQuaterStart.Size = New System.Drawing.Size(61, 15)
        Me.lblQuaterStart.TabIndex = 29
        Me.lblQuaterStart.Text = "Start Date"
        '
        'lblQuaterEnd
        '
        Me.lblQuaterEnd.AutoSize = True
        Me.lblQuaterEnd.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblQuaterEnd.Location = New System.Drawing.Point(195, 35)
        Me.lblQuaterEnd.Name = "lblQuaterEnd"
        Me.lblQuaterEnd.Size = New System.Drawing.Size(58, 15)
        Me.lblQuaterEnd.TabIndex = 30
        Me.lblQuaterEnd.Text = "End Date"
        '
        'dgQuater
        '
        Me.dgQuater.AllowUserToAddRows = False
        Me.dgQuater.AllowUserToDeleteRows = False
        Me.dgQuater.AllowUserToResizeColumns = False
        Me.dgQuater.AllowUserToResizeRows = False
        DataGridViewCellStyle25.BackColor = System.Drawing.Color.White
        Me.dgQuater.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle25
        Me.dgQuater.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.dgQuater.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.dgQuater.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle26.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle26.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle26.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle26.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle26.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle26.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle26.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgQuater.DefaultCellStyle = DataGridViewCellStyle26
        Me.dgQuater.Location = New System.Drawing.Point(2, 59)
        Me.dgQuater.Name = "dgQuater"
        Me.dgQuater.ReadOnly = True
        Me.dgQuater.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgQuater.Size = New System.Drawing.Size(612, 208)
        Me.dgQuater.TabIndex = 12
        Me.dgQuater.TabStop = False
        '
        'tabpPeriods
        '
        Me.tabpPeriods.Controls.Add(Me.dgMonth)
        Me.tabpPeriods.Location = New System.Drawing.Point(4, 24)
        Me.tabpPeriods.Name = "tabpPeriods"
        Me.tabpPeriods.Padding = New System.Windows.Forms.Padding(3)
        Me.tabpPeriods.Size = New System.Drawing.Size(602, 272)
        Me.tabpPeriods.TabIndex = 1
        Me.tabpPeriods.Text = "Period"
        Me.tabpPeriods.UseVisualStyleBackColor = True
        '
        'dgMonth
        '
        Me.dgMonth.AllowUserToAddRows = False
        Me.dgMonth.AllowUserToDeleteRows = False
        Me.dgMonth.AllowUserToResizeColumns = False
        Me.dgMonth.AllowUserToResizeRows = False
        DataGridViewCellStyle27.BackColor = System.Drawing.Color.White
        Me.dgMonth.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle27
        Me.dgMonth.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.dgMonth.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.dgMonth.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle28.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle28.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle28.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle28.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle28.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle28.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle28.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgMonth.DefaultCellStyle = DataGridViewCellStyle28
        Me.dgMonth.Location = New System.Drawing.Point(-5, 3)
        Me.dgMonth.Name = "dgMonth"
        Me.dgMonth.ReadOnly = True
        Me.dgMonth.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgMonth.Size = New System.Drawing.Size(612, 263)
        Me.dgMonth.TabIndex = 22
        Me.dgMonth.TabStop = False
        '
        'dtEndDate
        '
        Me.dtEndDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtEndDate.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtEndDate.Location = New System.Drawing.Point(275, 40)
        Me.dtEndDate.Name = "dtEndDate"
        Me.dtEndDate.Size = New System.Drawing.Size(103, 20)
        Me.dtEndDate.TabIndex = 3
        '
        'dtStartDate
        '
        Me.dtStartDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtStartDate.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtStartDate.Location = New System.Drawing.Point(96, 40)
        Me.dtStartDate.Name = "dtStartDate"
        Me.dtStartDate.Size = New System.Drawing.Size(100, 20)
        Me.dtStartDate.TabIndex = 2
        '
        'lblFiscalYear
        '
        Me.lblFiscalYear.AutoSize = True
        Me.lblFiscalYear.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFiscalYear.Location = New System.Drawing.Point(5, 18)
        Me.lblFiscalYear.Name = "lblFiscalYear"
        Me.lblFiscalYear.Size = New System.Drawing.Size(85, 15)
        Me.lblFiscalYear.TabIndex = 0
        Me.lblFiscalYear.Text = "Financial Year"
        '
        'lblStartDate
        '
        Me.lblStartDate.AutoSize = True
        Me.lblStartDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStartDate.Location = New System.Drawing.Point(6, 44)
        Me.lblStartDate.Name = "lblStartDate"
        Me.lblStartDate.Size = New System.Drawing.Size(61, 15)
        Me.lblStartDate.TabIndex = 2
        Me.lblStartDate.Text = "Start Date"
        '
        'lblEndDate
        '
        Me.lblEndDate.AutoSize = True
        Me.lblEndDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEndDate.Location = New System.Drawing.Point(202, 45)
        Me.lblEndDate.Name = "lblEndDate"
        Me.lblEndDate.Size = New System.Drawing.Size(58, 15)
        Me.lblEndDate.TabIndex = 3
        Me.lblEndDate.Text = "End Date"
        '
        'tsPeriod
        '
        Me.tsPeriod.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NewToolStripButton, Me.SaveToolStripButton, Me.DeleteToolStripButton, Me.toolStripSeparator, Me.toolStripSeparator1, Me.CloseToolStripButton, Me.HelpToolStripButton})
        Me.tsPeriod.Location = New System.Drawing.Point(0, 0)
        Me.tsPeriod.Name = "tsPeriod"
        Me.tsPeriod.Size = New System.Drawing.Size(632, 36)
        Me.tsPeriod.TabIndex = 13
        Me.tsPeriod.Text = "ToolStrip1"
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
        'M_Period
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(632, 445)
        Me.Controls.Add(Me.tsPeriod)
        Me.Controls.Add(Me.tabPeriod)
        Me.Name = "M_Period"
        Me.Text = "Financial Period"
        Me.tabPeriod.ResumeLayout(False)
        Me.tabpSummary.ResumeLayout(False)
        CType(Me.dgFiscalYear, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabpDetails.ResumeLayout(False)
        Me.grpbFiscalYear.ResumeLayout(False)
        Me.grpbFiscalYear.PerformLayout()
        Me.tabDetails.ResumeLayout(False)
        Me.tabpQuaters.ResumeLayout(False)
        Me.tabpQuaters.PerformLayout()
        CType(Me.dgQuater, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabpPeriods.ResumeLayout(False)
        CType(Me.dgMonth, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tsPeriod.ResumeLayout(False)
        Me.tsPeriod.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents tabpDetails As System.Windows.Forms.TabPage
    Friend WithEvents grpbFiscalYear As System.Windows.Forms.GroupBox
    Friend WithEvents lblFiscalYear As System.Windows.Forms.Label
    Friend WithEvents lblStartDate As System.Windows.Forms.Label
    Friend WithEvents lblEndDate As System.Windows.Forms.Label
    Friend WithEvents dgFiscalYear As FMergeControl.FMerge_DataGridView
    Friend WithEvents dgQuater As FMergeControl.FMerge_DataGridView
    Friend WithEvents dtEndDate As FMergeControl.FMerge_DatePicker
    Friend WithEvents dtStartDate As FMergeControl.FMerge_DatePicker
    Friend WithEvents btnNewQuater As System.Windows.Forms.Button
    Friend WithEvents tsPeriod As System.Windows.Forms.ToolStrip
    Friend WithEvents NewToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents SaveToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents DeleteToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents toolStripSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents toolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CloseToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents HelpToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents tabDetails As System.Windows.Forms.TabControl
    Friend WithEvents tabpQuaters As System.Windows.Forms.TabPage
    Friend WithEvents tabpPeriods As System.Windows.Forms.TabPage
    Friend WithEvents dgMonth As FMergeControl.FMerge_DataGridView
    Friend WithEvents txtFiscalYear As FMergeControl.Fmerge_TextBox
    Friend WithEvents lblQuater As System.Windows.Forms.Label
    Friend WithEvents dtQuaterEnd As FMergeControl.FMerge_DatePicker
    Friend WithEvents dtQuaterStart As FMergeControl.FMerge_DatePicker
    Friend WithEvents lblQuaterStart As System.Windows.Forms.Label
    Friend WithEvents lblQuaterEnd As System.Windows.Forms.Label
    Friend WithEvents btnAddQuater As System.Windows.Forms.Button
    Friend WithEvents cmbQuater As FMergeControl.FMerge_ComboBox
    Friend WithEvents tabpSummary As System.Windows.Forms.TabPage
    Friend WithEvents tabPeriod As FMergeControl.FMerge_TabControl
End Class
