<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class T_ErrorReport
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim ComponentResourceManager As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(T_ErrorReport))
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.btnGenerate = New System.Windows.Forms.Button()
        Me.cmbPeriod = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.tabInfo = New FMergeControl.FMerge_TabControl(Me.components)
        Me.tabpResidualExpdAdd = New System.Windows.Forms.TabPage()
        Me.txtResAddTotal = New FMergeControl.FMerge_NumberBoxThm()
        Me.txtResAddNetVariance = New FMergeControl.FMerge_NumberBoxThm()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtResAddCASum = New FMergeControl.FMerge_NumberBoxThm()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.dgvResAddtions = New FMergeControl.FMerge_DataGridView(Me.components)
        Me.tabpCostDisposal = New System.Windows.Forms.TabPage()
        Me.txtCostTotal = New FMergeControl.FMerge_NumberBoxThm()
        Me.txtCostNetVariance = New FMergeControl.FMerge_NumberBoxThm()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtCostCASum = New FMergeControl.FMerge_NumberBoxThm()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.dgvCostDisposal = New FMergeControl.FMerge_DataGridView(Me.components)
        Me.tabpResDisposal = New System.Windows.Forms.TabPage()
        Me.txtResDisposalTotal = New FMergeControl.FMerge_NumberBoxThm()
        Me.txtResDisposalCAVariance = New FMergeControl.FMerge_NumberBoxThm()
        Me.txtResDisposalCASum = New FMergeControl.FMerge_NumberBoxThm()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.dgvResDisposal = New FMergeControl.FMerge_DataGridView(Me.components)
        Me.tsExport = New System.Windows.Forms.ToolStrip()
        Me.GenerateToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.toolStripSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.CloseToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.HelpToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.Panel1.SuspendLayout()
        Me.tabInfo.SuspendLayout()
        Me.tabpResidualExpdAdd.SuspendLayout()
        CType(Me.dgvResAddtions, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabpCostDisposal.SuspendLayout()
        CType(Me.dgvCostDisposal, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabpResDisposal.SuspendLayout()
        CType(Me.dgvResDisposal, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tsExport.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.btnClose)
        Me.Panel1.Controls.Add(Me.btnGenerate)
        Me.Panel1.Controls.Add(Me.cmbPeriod)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Location = New System.Drawing.Point(0, 37)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(828, 29)
        Me.Panel1.TabIndex = 15
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(746, 2)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(75, 23)
        Me.btnClose.TabIndex = 20
        Me.btnClose.Text = "Close"
        Me.btnClose.UseVisualStyleBackColor = True
        Me.btnClose.Visible = False
        '
        'btnGenerate
        '
        Me.btnGenerate.Location = New System.Drawing.Point(665, 2)
        Me.btnGenerate.Name = "btnGenerate"
        Me.btnGenerate.Size = New System.Drawing.Size(75, 23)
        Me.btnGenerate.TabIndex = 19
        Me.btnGenerate.Text = "Generate"
        Me.btnGenerate.UseVisualStyleBackColor = True
        Me.btnGenerate.Visible = False
        '
        'cmbPeriod
        '
        Me.cmbPeriod.FormattingEnabled = True
        Me.cmbPeriod.Location = New System.Drawing.Point(122, 4)
        Me.cmbPeriod.Name = "cmbPeriod"
        Me.cmbPeriod.Size = New System.Drawing.Size(121, 21)
        Me.cmbPeriod.TabIndex = 18
        Me.cmbPeriod.Tag = "FiscalMonth"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(8, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(82, 13)
        Me.Label1.TabIndex = 16
        Me.Label1.Text = "Financial Period"
        '
        'tabInfo
        '
        Me.tabInfo.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tabInfo.Controls.Add(Me.tabpResidualExpdAdd)
        Me.tabInfo.Controls.Add(Me.tabpCostDisposal)
        Me.tabInfo.Controls.Add(Me.tabpResDisposal)
        Me.tabInfo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.tabInfo.Location = New System.Drawing.Point(0, 69)
        Me.tabInfo.Name = "tabInfo"
        Me.tabInfo.SelectedIndex = 0
        Me.tabInfo.Size = New System.Drawing.Size(828, 511)
        Me.tabInfo.TabIndex = 29
        Me.tabInfo.TabStop = False
        Me.tabInfo.ToolBar = Nothing
        '
        'tabpResidualExpdAdd
        '
        Me.tabpResidualExpdAdd.Controls.Add(Me.txtResAddTotal)
        Me.tabpResidualExpdAdd.Controls.Add(Me.txtResAddNetVariance)
        Me.tabpResidualExpdAdd.Controls.Add(Me.Label5)
        Me.tabpResidualExpdAdd.Controls.Add(Me.txtResAddCASum)
        Me.tabpResidualExpdAdd.Controls.Add(Me.Label6)
        Me.tabpResidualExpdAdd.Controls.Add(Me.Label7)
        Me.tabpResidualExpdAdd.Controls.Add(Me.dgvResAddtions)
        Me.tabpResidualExpdAdd.Location = New System.Drawing.Point(4, 24)
        Me.tabpResidualExpdAdd.Name = "tabpResidualExpdAdd"
        Me.tabpResidualExpdAdd.Padding = New System.Windows.Forms.Padding(3)
        Me.tabpResidualExpdAdd.Size = New System.Drawing.Size(820, 483)
        Me.tabpResidualExpdAdd.TabIndex = 0
        Me.tabpResidualExpdAdd.Text = "Residual Expd. Additions"
        Me.tabpResidualExpdAdd.UseVisualStyleBackColor = True
        '
        'txtResAddTotal
        '
        Me.txtResAddTotal.BackColor = System.Drawing.Color.Empty
        Me.txtResAddTotal.BackColor2 = System.Drawing.Color.Empty
        Me.txtResAddTotal.DataType = CType(Nothing, String)
        Me.txtResAddTotal.DecimalPoint = CType(0, Short)
        Me.txtResAddTotal.Enabled = False
        Me.txtResAddTotal.LabelText = ""
        Me.txtResAddTotal.Location = New System.Drawing.Point(609, 383)
        Me.txtResAddTotal.MaxLength = 32767
        Me.txtResAddTotal.Multiline = False
        Me.txtResAddTotal.Name = "txtResAddTotal"
        Me.txtResAddTotal.Size = New System.Drawing.Size(203, 28)
        Me.txtResAddTotal.TabIndex = 40
        Me.txtResAddTotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtResAddNetVariance
        '
        Me.txtResAddNetVariance.BackColor = System.Drawing.Color.Empty
        Me.txtResAddNetVariance.BackColor2 = System.Drawing.Color.Empty
        Me.txtResAddNetVariance.DataType = CType(Nothing, String)
        Me.txtResAddNetVariance.DecimalPoint = CType(0, Short)
        Me.txtResAddNetVariance.Enabled = False
        Me.txtResAddNetVariance.LabelText = ""
        Me.txtResAddNetVariance.Location = New System.Drawing.Point(611, 449)
        Me.txtResAddNetVariance.MaxLength = 32767
        Me.txtResAddNetVariance.Multiline = False
        Me.txtResAddNetVariance.Name = "txtResAddNetVariance"
        Me.txtResAddNetVariance.Size = New System.Drawing.Size(203, 28)
        Me.txtResAddNetVariance.TabIndex = 39
        Me.txtResAddNetVariance.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(8, 449)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(77, 15)
        Me.Label5.TabIndex = 38
        Me.Label5.Text = "Net Variance"
        '
        'txtResAddCASum
        '
        Me.txtResAddCASum.BackColor = System.Drawing.Color.Empty
        Me.txtResAddCASum.BackColor2 = System.Drawing.Color.Empty
        Me.txtResAddCASum.DataType = CType(Nothing, String)
        Me.txtResAddCASum.DecimalPoint = CType(0, Short)
        Me.txtResAddCASum.Enabled = False
        Me.txtResAddCASum.LabelText = ""
        Me.txtResAddCASum.Location = New System.Drawing.Point(609, 415)
        Me.txtResAddCASum.MaxLength = 32767
        Me.txtResAddCASum.Multiline = False
        Me.txtResAddCASum.Name = "txtResAddCASum"
        Me.txtResAddCASum.Size = New System.Drawing.Size(203, 28)
        Me.txtResAddCASum.TabIndex = 37
        Me.txtResAddCASum.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(6, 415)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(344, 15)
        Me.Label6.TabIndex = 36
        Me.Label6.Text = "Capital Capital Allowance Summary - Residual Expd Additions"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(6, 383)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(34, 15)
        Me.Label7.TabIndex = 35
        Me.Label7.Text = "Total"
        '
        'dgvResAddtions
        '
        Me.dgvResAddtions.AllowUserToAddRows = False
        Me.dgvResAddtions.AllowUserToDeleteRows = False
        Me.dgvResAddtions.AllowUserToResizeColumns = False
        Me.dgvResAddtions.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.White
        Me.dgvResAddtions.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvResAddtions.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvResAddtions.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.dgvResAddtions.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvResAddtions.DefaultCellStyle = DataGridViewCellStyle2
        Me.dgvResAddtions.Location = New System.Drawing.Point(3, 3)
        Me.dgvResAddtions.Name = "dgvResAddtions"
        Me.dgvResAddtions.ReadOnly = True
        Me.dgvResAddtions.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvResAddtions.Size = New System.Drawing.Size(814, 374)
        Me.dgvResAddtions.TabIndex = 4
        Me.dgvResAddtions.TabStop = False
        '
        'tabpCostDisposal
        '
        Me.tabpCostDisposal.Controls.Add(Me.txtCostTotal)
        Me.tabpCostDisposal.Controls.Add(Me.txtCostNetVariance)
        Me.tabpCostDisposal.Controls.Add(Me.Label4)
        Me.tabpCostDisposal.Controls.Add(Me.txtCostCASum)
        Me.tabpCostDisposal.Controls.Add(Me.Label3)
        Me.tabpCostDisposal.Controls.Add(Me.Label2)
        Me.tabpCostDisposal.Controls.Add(Me.dgvCostDisposal)
        Me.tabpCostDisposal.Location = New System.Drawing.Point(4, 24)
        Me.tabpCostDisposal.Name = "tabpCostDisposal"
        Me.tabpCostDisposal.Padding = New System.Windows.Forms.Padding(3)
        Me.tabpCostDisposal.Size = New System.Drawing.Size(820, 483)
        Me.tabpCostDisposal.TabIndex = 1
        Me.tabpCostDisposal.Text = "Cost - Disposal"
        Me.tabpCostDisposal.UseVisualStyleBackColor = True
        '
        'txtCostTotal
        '
        Me.txtCostTotal.BackColor = System.Drawing.Color.Empty
        Me.txtCostTotal.BackColor2 = System.Drawing.Color.Empty
        Me.txtCostTotal.DataType = CType(Nothing, String)
        Me.txtCostTotal.DecimalPoint = CType(0, Short)
        Me.txtCostTotal.Enabled = False
        Me.txtCostTotal.LabelText = ""
        Me.txtCostTotal.Location = New System.Drawing.Point(611, 381)
        Me.txtCostTotal.MaxLength = 32767
        Me.txtCostTotal.Multiline = False
        Me.txtCostTotal.Name = "txtCostTotal"
        Me.txtCostTotal.Size = New System.Drawing.Size(203, 28)
        Me.txtCostTotal.TabIndex = 34
        Me.txtCostTotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtCostNetVariance
        '
        Me.txtCostNetVariance.BackColor = System.Drawing.Color.Empty
        Me.txtCostNetVariance.BackColor2 = System.Drawing.Color.Empty
        Me.txtCostNetVariance.DataType = CType(Nothing, String)
        Me.txtCostNetVariance.DecimalPoint = CType(0, Short)
        Me.txtCostNetVariance.Enabled = False
        Me.txtCostNetVariance.LabelText = ""
        Me.txtCostNetVariance.Location = New System.Drawing.Point(611, 446)
        Me.txtCostNetVariance.MaxLength = 32767
        Me.txtCostNetVariance.Multiline = False
        Me.txtCostNetVariance.Name = "txtCostNetVariance"
        Me.txtCostNetVariance.Size = New System.Drawing.Size(203, 28)
        Me.txtCostNetVariance.TabIndex = 33
        Me.txtCostNetVariance.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(8, 452)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(77, 15)
        Me.Label4.TabIndex = 32
        Me.Label4.Text = "Net Variance"
        '
        'txtCostCASum
        '
        Me.txtCostCASum.BackColor = System.Drawing.Color.Empty
        Me.txtCostCASum.BackColor2 = System.Drawing.Color.Empty
        Me.txtCostCASum.DataType = CType(Nothing, String)
        Me.txtCostCASum.DecimalPoint = CType(0, Short)
        Me.txtCostCASum.Enabled = False
        Me.txtCostCASum.LabelText = ""
        Me.txtCostCASum.Location = New System.Drawing.Point(611, 413)
        Me.txtCostCASum.MaxLength = 32767
        Me.txtCostCASum.Multiline = False
        Me.txtCostCASum.Name = "txtCostCASum"
        Me.txtCostCASum.Size = New System.Drawing.Size(203, 28)
        Me.txtCostCASum.TabIndex = 31
        Me.txtCostCASum.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(6, 420)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(350, 15)
        Me.Label3.TabIndex = 30
        Me.Label3.Text = "Capital Allowance Summary - Disposal of Qualifying PPE (Cost)"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(6, 393)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(34, 15)
        Me.Label2.TabIndex = 28
        Me.Label2.Text = "Total"
        '
        'dgvCostDisposal
        '
        Me.dgvCostDisposal.AllowUserToAddRows = False
        Me.dgvCostDisposal.AllowUserToResizeColumns = False
        Me.dgvCostDisposal.AllowUserToResizeRows = False
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.White
        Me.dgvCostDisposal.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle3
        Me.dgvCostDisposal.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvCostDisposal.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.dgvCostDisposal.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvCostDisposal.DefaultCellStyle = DataGridViewCellStyle4
        Me.dgvCostDisposal.Location = New System.Drawing.Point(6, 3)
        Me.dgvCostDisposal.Name = "dgvCostDisposal"
        Me.dgvCostDisposal.ReadOnly = True
        Me.dgvCostDisposal.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvCostDisposal.Size = New System.Drawing.Size(808, 372)
        Me.dgvCostDisposal.TabIndex = 27
        '
        'tabpResDisposal
        '
        Me.tabpResDisposal.Controls.Add(Me.txtResDisposalTotal)
        Me.tabpResDisposal.Controls.Add(Me.txtResDisposalCAVariance)
        Me.tabpResDisposal.Controls.Add(Me.txtResDisposalCASum)
        Me.tabpResDisposal.Controls.Add(Me.Label8)
        Me.tabpResDisposal.Controls.Add(Me.Label9)
        Me.tabpResDisposal.Controls.Add(Me.Label10)
        Me.tabpResDisposal.Controls.Add(Me.dgvResDisposal)
        Me.tabpResDisposal.Location = New System.Drawing.Point(4, 24)
        Me.tabpResDisposal.Name = "tabpResDisposal"
        Me.tabpResDisposal.Padding = New System.Windows.Forms.Padding(3)
        Me.tabpResDisposal.Size = New System.Drawing.Size(820, 483)
        Me.tabpResDisposal.TabIndex = 2
        Me.tabpResDisposal.Text = "Residual Expd - Disposal"
        Me.tabpResDisposal.UseVisualStyleBackColor = True
        '
        'txtResDisposalTotal
        '
        Me.txtResDisposalTotal.BackColor = System.Drawing.Color.Empty
        Me.txtResDisposalTotal.BackColor2 = System.Drawing.Color.Empty
        Me.txtResDisposalTotal.DataType = CType(Nothing, String)
        Me.txtResDisposalTotal.DecimalPoint = CType(0, Short)
        Me.txtResDisposalTotal.Enabled = False
        Me.txtResDisposalTotal.LabelText = ""
        Me.txtResDisposalTotal.Location = New System.Drawing.Point(609, 383)
        Me.txtResDisposalTotal.MaxLength = 32767
        Me.txtResDisposalTotal.Multiline = False
        Me.txtResDisposalTotal.Name = "txtResDisposalTotal"
        Me.txtResDisposalTotal.Size = New System.Drawing.Size(203, 28)
        Me.txtResDisposalTotal.TabIndex = 38
        Me.txtResDisposalTotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtResDisposalCAVariance
        '
        Me.txtResDisposalCAVariance.BackColor = System.Drawing.Color.Empty
        Me.txtResDisposalCAVariance.BackColor2 = System.Drawing.Color.Empty
        Me.txtResDisposalCAVariance.DataType = CType(Nothing, String)
        Me.txtResDisposalCAVariance.DecimalPoint = CType(0, Short)
        Me.txtResDisposalCAVariance.Enabled = False
        Me.txtResDisposalCAVariance.LabelText = ""
        Me.txtResDisposalCAVariance.Location = New System.Drawing.Point(609, 448)
        Me.txtResDisposalCAVariance.MaxLength = 32767
        Me.txtResDisposalCAVariance.Multiline = False
        Me.txtResDisposalCAVariance.Name = "txtResDisposalCAVariance"
        Me.txtResDisposalCAVariance.Size = New System.Drawing.Size(203, 28)
        Me.txtResDisposalCAVariance.TabIndex = 37
        Me.txtResDisposalCAVariance.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtResDisposalCASum
        '
        Me.txtResDisposalCASum.BackColor = System.Drawing.Color.Empty
        Me.txtResDisposalCASum.BackColor2 = System.Drawing.Color.Empty
        Me.txtResDisposalCASum.DataType = CType(Nothing, String)
        Me.txtResDisposalCASum.DecimalPoint = CType(0, Short)
        Me.txtResDisposalCASum.Enabled = False
        Me.txtResDisposalCASum.LabelText = ""
        Me.txtResDisposalCASum.Location = New System.Drawing.Point(609, 416)
        Me.txtResDisposalCASum.MaxLength = 32767
        Me.txtResDisposalCASum.Multiline = False
        Me.txtResDisposalCASum.Name = "txtResDisposalCASum"
        Me.txtResDisposalCASum.Size = New System.Drawing.Size(203, 28)
        Me.txtResDisposalCASum.TabIndex = 36
        Me.txtResDisposalCASum.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(8, 448)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(77, 15)
        Me.Label8.TabIndex = 35
        Me.Label8.Text = "Net Variance"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(6, 416)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(353, 15)
        Me.Label9.TabIndex = 34
        Me.Label9.Text = "Capital Allowance Summary - Disposal  of Qualifying PPE (Cost)"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(8, 383)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(34, 15)
        Me.Label10.TabIndex = 33
        Me.Label10.Text = "Total"
        '
        'dgvResDisposal
        '
        Me.dgvResDisposal.AllowUserToAddRows = False
        Me.dgvResDisposal.AllowUserToResizeColumns = False
        Me.dgvResDisposal.AllowUserToResizeRows = False
        DataGridViewCellStyle5.BackColor = System.Drawing.Color.White
        Me.dgvResDisposal.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle5
        Me.dgvResDisposal.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvResDisposal.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.dgvResDisposal.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle6.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        DataGridViewCellStyle6.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvResDisposal.DefaultCellStyle = DataGridViewCellStyle6
        Me.dgvResDisposal.Location = New System.Drawing.Point(0, 3)
        Me.dgvResDisposal.Name = "dgvResDisposal"
        Me.dgvResDisposal.ReadOnly = True
        Me.dgvResDisposal.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvResDisposal.Size = New System.Drawing.Size(820, 374)
        Me.dgvResDisposal.TabIndex = 28
        '
        'tsExport
        '
        Me.tsExport.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.GenerateToolStripButton, Me.toolStripSeparator, Me.CloseToolStripButton, Me.HelpToolStripButton})
        Me.tsExport.Location = New System.Drawing.Point(0, 0)
        Me.tsExport.Name = "tsExport"
        Me.tsExport.Size = New System.Drawing.Size(828, 36)
        Me.tsExport.TabIndex = 30
        Me.tsExport.Text = "ToolStrip1"
        '
        'GenerateToolStripButton
        '
        Me.GenerateToolStripButton.Image = CType(ComponentResourceManager.GetObject("GenerateToolStripButton.Image"), System.Drawing.Image)
        Me.GenerateToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.GenerateToolStripButton.Name = "GenerateToolStripButton"
        Me.GenerateToolStripButton.Size = New System.Drawing.Size(56, 33)
        Me.GenerateToolStripButton.Text = "Generate"
        Me.GenerateToolStripButton.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'toolStripSeparator
        '
        Me.toolStripSeparator.Name = "toolStripSeparator"
        Me.toolStripSeparator.Size = New System.Drawing.Size(6, 36)
        '
        'CloseToolStripButton
        '
        Me.CloseToolStripButton.Image = CType(ComponentResourceManager.GetObject("CloseToolStripButton.Image"), System.Drawing.Image)
        Me.CloseToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.CloseToolStripButton.Name = "CloseToolStripButton"
        Me.CloseToolStripButton.Size = New System.Drawing.Size(37, 33)
        Me.CloseToolStripButton.Text = "Close"
        Me.CloseToolStripButton.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'HelpToolStripButton
        '
        Me.HelpToolStripButton.Image = CType(ComponentResourceManager.GetObject("HelpToolStripButton.Image"), System.Drawing.Image)
        Me.HelpToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.HelpToolStripButton.Name = "HelpToolStripButton"
        Me.HelpToolStripButton.Size = New System.Drawing.Size(32, 33)
        Me.HelpToolStripButton.Text = "He&lp"
        Me.HelpToolStripButton.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'T_ErrorReport
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(828, 580)
        Me.Controls.Add(Me.tsExport)
        Me.Controls.Add(Me.tabInfo)
        Me.Controls.Add(Me.Panel1)
        Me.Name = "T_ErrorReport"
        Me.Text = "Error Report"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.tabInfo.ResumeLayout(False)
        Me.tabpResidualExpdAdd.ResumeLayout(False)
        Me.tabpResidualExpdAdd.PerformLayout()
        CType(Me.dgvResAddtions, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabpCostDisposal.ResumeLayout(False)
        Me.tabpCostDisposal.PerformLayout()
        CType(Me.dgvCostDisposal, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabpResDisposal.ResumeLayout(False)
        Me.tabpResDisposal.PerformLayout()
        CType(Me.dgvResDisposal, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tsExport.ResumeLayout(False)
        Me.tsExport.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents cmbPeriod As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents dgvCostDisposal As FMergeControl.FMerge_DataGridView
    Friend WithEvents btnGenerate As System.Windows.Forms.Button
    Friend WithEvents dgvResDisposal As FMergeControl.FMerge_DataGridView
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents tabInfo As FMergeControl.FMerge_TabControl
    Friend WithEvents tabpResidualExpdAdd As System.Windows.Forms.TabPage
    Friend WithEvents dgvResAddtions As FMergeControl.FMerge_DataGridView
    Friend WithEvents tabpCostDisposal As System.Windows.Forms.TabPage
    Friend WithEvents tabpResDisposal As System.Windows.Forms.TabPage
    Friend WithEvents txtCostCASum As FMergeControl.FMerge_NumberBoxThm
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtCostTotal As FMergeControl.FMerge_NumberBoxThm
    Friend WithEvents txtCostNetVariance As FMergeControl.FMerge_NumberBoxThm
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtResAddTotal As FMergeControl.FMerge_NumberBoxThm
    Friend WithEvents txtResAddNetVariance As FMergeControl.FMerge_NumberBoxThm
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtResAddCASum As FMergeControl.FMerge_NumberBoxThm
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtResDisposalTotal As FMergeControl.FMerge_NumberBoxThm
    Friend WithEvents txtResDisposalCAVariance As FMergeControl.FMerge_NumberBoxThm
    Friend WithEvents txtResDisposalCASum As FMergeControl.FMerge_NumberBoxThm
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents tsExport As System.Windows.Forms.ToolStrip
    Friend WithEvents GenerateToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents toolStripSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CloseToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents HelpToolStripButton As System.Windows.Forms.ToolStripButton

End Class
