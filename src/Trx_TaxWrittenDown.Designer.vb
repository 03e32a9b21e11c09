<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Trx_TaxWrittenDown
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Trx_TaxWrittenDown))
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.cmbPeriod = New FMergeControl.FMerge_ComboBox
        Me.cmbYear = New FMergeControl.FMerge_ComboBox
        Me.lblPeriod = New System.Windows.Forms.Label
        Me.lblYear = New System.Windows.Forms.Label
        Me.grpbQualifying = New System.Windows.Forms.GroupBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtTotQualiDisposal = New FMergeControl.FMerge_NumberBox
        Me.txtTotQualiAdditions = New FMergeControl.FMerge_NumberBox
        Me.txtBFQualiDisposal = New FMergeControl.FMerge_NumberBox
        Me.txtBFQualiAdditions = New FMergeControl.FMerge_NumberBox
        Me.txtQualiGroupTot2 = New FMergeControl.FMerge_NumberBox
        Me.txtQualiGroupTot1 = New FMergeControl.FMerge_NumberBox
        Me.txtQualiBalBF = New FMergeControl.FMerge_NumberBox
        Me.lblQualiBalBF = New System.Windows.Forms.Label
        Me.txtQualiDisposal = New FMergeControl.FMerge_NumberBox
        Me.txtQualiAdditions = New FMergeControl.FMerge_NumberBox
        Me.txtQualiHistoricalAdj = New FMergeControl.FMerge_NumberBox
        Me.lblQualiDisposal = New System.Windows.Forms.Label
        Me.lblQualiAddtions = New System.Windows.Forms.Label
        Me.lblQualiHistoricalAdj = New System.Windows.Forms.Label
        Me.grpbResidual = New System.Windows.Forms.GroupBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.txtBFResidualAA = New FMergeControl.FMerge_NumberBox
        Me.txtBFResidualIA = New FMergeControl.FMerge_NumberBox
        Me.txtBFResidualDisposal = New FMergeControl.FMerge_NumberBox
        Me.txtBFResidualAdditions = New FMergeControl.FMerge_NumberBox
        Me.txtTotResidualAA = New FMergeControl.FMerge_NumberBox
        Me.txtTotResidualIA = New FMergeControl.FMerge_NumberBox
        Me.txtTotResidualDisposal = New FMergeControl.FMerge_NumberBox
        Me.txtTotResidualAdditions = New FMergeControl.FMerge_NumberBox
        Me.txtResidualGrandTot3 = New FMergeControl.FMerge_NumberBox
        Me.txtResidualGrandTot2 = New FMergeControl.FMerge_NumberBox
        Me.txtResidualGrandTot1 = New FMergeControl.FMerge_NumberBox
        Me.txtResidualBalBF = New FMergeControl.FMerge_NumberBox
        Me.lblResidualBalBF = New System.Windows.Forms.Label
        Me.txtResidualAA = New FMergeControl.FMerge_NumberBox
        Me.txtResidualIA = New FMergeControl.FMerge_NumberBox
        Me.lblResidualAA = New System.Windows.Forms.Label
        Me.lblResidualIA = New System.Windows.Forms.Label
        Me.txtResidualDisposal = New FMergeControl.FMerge_NumberBox
        Me.txtResidualAdditions = New FMergeControl.FMerge_NumberBox
        Me.txtResidualHistoricalAdj = New FMergeControl.FMerge_NumberBox
        Me.lblResidualDisposal = New System.Windows.Forms.Label
        Me.lblResidualAdditions = New System.Windows.Forms.Label
        Me.lblResidualHistoricalAdj = New System.Windows.Forms.Label
        Me.tsTaxWrinttenDown = New System.Windows.Forms.ToolStrip
        Me.NewToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.SaveToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.DeleteToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.toolStripSeparator = New System.Windows.Forms.ToolStripSeparator
        Me.toolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.CloseToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.HelpToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.tabTaxWrittenDown = New FMergeControl.FMerge_TabControl(Me.components)
        Me.tabpSummary = New System.Windows.Forms.TabPage
        Me.dgTaxWrittenDown = New FMergeControl.FMerge_DataGridView(Me.components)
        Me.tabpTaxWrittenDown = New System.Windows.Forms.TabPage
        Me.grpbQualifying.SuspendLayout()
        Me.grpbResidual.SuspendLayout()
        Me.tsTaxWrinttenDown.SuspendLayout()
        Me.tabTaxWrittenDown.SuspendLayout()
        Me.tabpSummary.SuspendLayout()
        CType(Me.dgTaxWrittenDown, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabpTaxWrittenDown.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmbPeriod
        '
        Me.cmbPeriod.BackColor = System.Drawing.Color.AliceBlue
        Me.cmbPeriod.FormattingEnabled = True
        Me.cmbPeriod.Location = New System.Drawing.Point(303, 13)
        Me.cmbPeriod.Name = "cmbPeriod"
        Me.cmbPeriod.Size = New System.Drawing.Size(121, 23)
        Me.cmbPeriod.TabIndex = 2
        Me.cmbPeriod.Tag = "FiscalMonth"
        '
        'cmbYear
        '
        Me.cmbYear.BackColor = System.Drawing.Color.AliceBlue
        Me.cmbYear.Enabled = False
        Me.cmbYear.FormattingEnabled = True
        Me.cmbYear.Location = New System.Drawing.Point(98, 13)
        Me.cmbYear.Name = "cmbYear"
        Me.cmbYear.Size = New System.Drawing.Size(121, 23)
        Me.cmbYear.TabIndex = 1
        Me.cmbYear.Tag = "FiscalYear"
        '
        'lblPeriod
        '
        Me.lblPeriod.AutoSize = True
        Me.lblPeriod.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPeriod.Location = New System.Drawing.Point(254, 16)
        Me.lblPeriod.Name = "lblPeriod"
        Me.lblPeriod.Size = New System.Drawing.Size(43, 15)
        Me.lblPeriod.TabIndex = 2
        Me.lblPeriod.Text = "Period"
        '
        'lblYear
        '
        Me.lblYear.AutoSize = True
        Me.lblYear.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblYear.Location = New System.Drawing.Point(7, 16)
        Me.lblYear.Name = "lblYear"
        Me.lblYear.Size = New System.Drawing.Size(85, 15)
        Me.lblYear.TabIndex = 0
        Me.lblYear.Text = "Financial Year"
        '
        'grpbQualifying
        '
        Me.grpbQualifying.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpbQualifying.Controls.Add(Me.Label5)
        Me.grpbQualifying.Controls.Add(Me.Label4)
        Me.grpbQualifying.Controls.Add(Me.Label2)
        Me.grpbQualifying.Controls.Add(Me.txtTotQualiDisposal)
        Me.grpbQualifying.Controls.Add(Me.txtTotQualiAdditions)
        Me.grpbQualifying.Controls.Add(Me.txtBFQualiDisposal)
        Me.grpbQualifying.Controls.Add(Me.txtBFQualiAdditions)
        Me.grpbQualifying.Controls.Add(Me.txtQualiGroupTot2)
        Me.grpbQualifying.Controls.Add(Me.txtQualiGroupTot1)
        Me.grpbQualifying.Controls.Add(Me.txtQualiBalBF)
        Me.grpbQualifying.Controls.Add(Me.lblQualiBalBF)
        Me.grpbQualifying.Controls.Add(Me.txtQualiDisposal)
        Me.grpbQualifying.Controls.Add(Me.txtQualiAdditions)
        Me.grpbQualifying.Controls.Add(Me.txtQualiHistoricalAdj)
        Me.grpbQualifying.Controls.Add(Me.lblQualiDisposal)
        Me.grpbQualifying.Controls.Add(Me.lblQualiAddtions)
        Me.grpbQualifying.Controls.Add(Me.lblQualiHistoricalAdj)
        Me.grpbQualifying.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.grpbQualifying.Location = New System.Drawing.Point(6, 44)
        Me.grpbQualifying.Name = "grpbQualifying"
        Me.grpbQualifying.Size = New System.Drawing.Size(627, 213)
        Me.grpbQualifying.TabIndex = 9
        Me.grpbQualifying.TabStop = False
        Me.grpbQualifying.Text = "Qualifying Expenditure"
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.RoyalBlue
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.Info
        Me.Label5.Location = New System.Drawing.Point(506, 104)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(99, 23)
        Me.Label5.TabIndex = 67
        Me.Label5.Text = "Total"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.RoyalBlue
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.Info
        Me.Label4.Location = New System.Drawing.Point(385, 104)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(99, 23)
        Me.Label4.TabIndex = 66
        Me.Label4.Text = "Current"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.RoyalBlue
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.Info
        Me.Label2.Location = New System.Drawing.Point(267, 104)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(99, 23)
        Me.Label2.TabIndex = 65
        Me.Label2.Text = "B/F"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtTotQualiDisposal
        '
        Me.txtTotQualiDisposal.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtTotQualiDisposal.DataType = "integer"
        Me.txtTotQualiDisposal.DecimalPoint = CType(0, Short)
        Me.txtTotQualiDisposal.Enabled = False
        Me.txtTotQualiDisposal.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotQualiDisposal.Location = New System.Drawing.Point(505, 155)
        Me.txtTotQualiDisposal.Name = "txtTotQualiDisposal"
        Me.txtTotQualiDisposal.Size = New System.Drawing.Size(100, 21)
        Me.txtTotQualiDisposal.TabIndex = 13
        Me.txtTotQualiDisposal.Tag = "Disposal"
        Me.txtTotQualiDisposal.Text = "0"
        Me.txtTotQualiDisposal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtTotQualiAdditions
        '
        Me.txtTotQualiAdditions.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtTotQualiAdditions.DataType = "integer"
        Me.txtTotQualiAdditions.DecimalPoint = CType(0, Short)
        Me.txtTotQualiAdditions.Enabled = False
        Me.txtTotQualiAdditions.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotQualiAdditions.Location = New System.Drawing.Point(505, 131)
        Me.txtTotQualiAdditions.Name = "txtTotQualiAdditions"
        Me.txtTotQualiAdditions.Size = New System.Drawing.Size(100, 21)
        Me.txtTotQualiAdditions.TabIndex = 12
        Me.txtTotQualiAdditions.Tag = "Additions"
        Me.txtTotQualiAdditions.Text = "0"
        Me.txtTotQualiAdditions.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtBFQualiDisposal
        '
        Me.txtBFQualiDisposal.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtBFQualiDisposal.DataType = "integer"
        Me.txtBFQualiDisposal.DecimalPoint = CType(0, Short)
        Me.txtBFQualiDisposal.Enabled = False
        Me.txtBFQualiDisposal.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBFQualiDisposal.Location = New System.Drawing.Point(265, 154)
        Me.txtBFQualiDisposal.Name = "txtBFQualiDisposal"
        Me.txtBFQualiDisposal.Size = New System.Drawing.Size(100, 21)
        Me.txtBFQualiDisposal.TabIndex = 10
        Me.txtBFQualiDisposal.Tag = "Disposal"
        Me.txtBFQualiDisposal.Text = "0"
        Me.txtBFQualiDisposal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtBFQualiAdditions
        '
        Me.txtBFQualiAdditions.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtBFQualiAdditions.DataType = "integer"
        Me.txtBFQualiAdditions.DecimalPoint = CType(0, Short)
        Me.txtBFQualiAdditions.Enabled = False
        Me.txtBFQualiAdditions.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBFQualiAdditions.Location = New System.Drawing.Point(265, 130)
        Me.txtBFQualiAdditions.Name = "txtBFQualiAdditions"
        Me.txtBFQualiAdditions.Size = New System.Drawing.Size(100, 21)
        Me.txtBFQualiAdditions.TabIndex = 9
        Me.txtBFQualiAdditions.Tag = "Additions"
        Me.txtBFQualiAdditions.Text = "0"
        Me.txtBFQualiAdditions.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtQualiGroupTot2
        '
        Me.txtQualiGroupTot2.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtQualiGroupTot2.DataType = "integer"
        Me.txtQualiGroupTot2.DecimalPoint = CType(0, Short)
        Me.txtQualiGroupTot2.Enabled = False
        Me.txtQualiGroupTot2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtQualiGroupTot2.Location = New System.Drawing.Point(505, 182)
        Me.txtQualiGroupTot2.Name = "txtQualiGroupTot2"
        Me.txtQualiGroupTot2.Size = New System.Drawing.Size(100, 21)
        Me.txtQualiGroupTot2.TabIndex = 8
        Me.txtQualiGroupTot2.Tag = "HistoricalAdjustment"
        Me.txtQualiGroupTot2.Text = "0"
        Me.txtQualiGroupTot2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtQualiGroupTot1
        '
        Me.txtQualiGroupTot1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtQualiGroupTot1.DataType = "integer"
        Me.txtQualiGroupTot1.DecimalPoint = CType(0, Short)
        Me.txtQualiGroupTot1.Enabled = False
        Me.txtQualiGroupTot1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtQualiGroupTot1.Location = New System.Drawing.Point(505, 71)
        Me.txtQualiGroupTot1.Name = "txtQualiGroupTot1"
        Me.txtQualiGroupTot1.Size = New System.Drawing.Size(100, 21)
        Me.txtQualiGroupTot1.TabIndex = 5
        Me.txtQualiGroupTot1.Tag = "HistoricalAdjustment"
        Me.txtQualiGroupTot1.Text = "0"
        Me.txtQualiGroupTot1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtQualiBalBF
        '
        Me.txtQualiBalBF.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtQualiBalBF.DataType = "integer"
        Me.txtQualiBalBF.DecimalPoint = CType(0, Short)
        Me.txtQualiBalBF.Enabled = False
        Me.txtQualiBalBF.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtQualiBalBF.Location = New System.Drawing.Point(505, 45)
        Me.txtQualiBalBF.Name = "txtQualiBalBF"
        Me.txtQualiBalBF.Size = New System.Drawing.Size(100, 21)
        Me.txtQualiBalBF.TabIndex = 3
        Me.txtQualiBalBF.Tag = "HistoricalAdjustment"
        Me.txtQualiBalBF.Text = "0"
        Me.txtQualiBalBF.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblQualiBalBF
        '
        Me.lblQualiBalBF.AutoSize = True
        Me.lblQualiBalBF.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblQualiBalBF.Location = New System.Drawing.Point(16, 48)
        Me.lblQualiBalBF.Name = "lblQualiBalBF"
        Me.lblQualiBalBF.Size = New System.Drawing.Size(73, 15)
        Me.lblQualiBalBF.TabIndex = 6
        Me.lblQualiBalBF.Text = "Balance B/F"
        '
        'txtQualiDisposal
        '
        Me.txtQualiDisposal.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtQualiDisposal.DataType = "integer"
        Me.txtQualiDisposal.DecimalPoint = CType(0, Short)
        Me.txtQualiDisposal.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtQualiDisposal.Location = New System.Drawing.Point(384, 155)
        Me.txtQualiDisposal.Name = "txtQualiDisposal"
        Me.txtQualiDisposal.Size = New System.Drawing.Size(100, 21)
        Me.txtQualiDisposal.TabIndex = 7
        Me.txtQualiDisposal.Tag = "Disposal"
        Me.txtQualiDisposal.Text = "0"
        Me.txtQualiDisposal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtQualiAdditions
        '
        Me.txtQualiAdditions.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtQualiAdditions.DataType = "integer"
        Me.txtQualiAdditions.DecimalPoint = CType(0, Short)
        Me.txtQualiAdditions.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtQualiAdditions.Location = New System.Drawing.Point(384, 131)
        Me.txtQualiAdditions.Name = "txtQualiAdditions"
        Me.txtQualiAdditions.Size = New System.Drawing.Size(100, 21)
        Me.txtQualiAdditions.TabIndex = 6
        Me.txtQualiAdditions.Tag = "Additions"
        Me.txtQualiAdditions.Text = "0"
        Me.txtQualiAdditions.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtQualiHistoricalAdj
        '
        Me.txtQualiHistoricalAdj.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtQualiHistoricalAdj.DataType = "integer"
        Me.txtQualiHistoricalAdj.DecimalPoint = CType(0, Short)
        Me.txtQualiHistoricalAdj.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtQualiHistoricalAdj.Location = New System.Drawing.Point(505, 20)
        Me.txtQualiHistoricalAdj.Name = "txtQualiHistoricalAdj"
        Me.txtQualiHistoricalAdj.Size = New System.Drawing.Size(100, 21)
        Me.txtQualiHistoricalAdj.TabIndex = 4
        Me.txtQualiHistoricalAdj.Tag = "HistoricalAdjustment"
        Me.txtQualiHistoricalAdj.Text = "0"
        Me.txtQualiHistoricalAdj.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblQualiDisposal
        '
        Me.lblQualiDisposal.AutoSize = True
        Me.lblQualiDisposal.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblQualiDisposal.Location = New System.Drawing.Point(15, 161)
        Me.lblQualiDisposal.Name = "lblQualiDisposal"
        Me.lblQualiDisposal.Size = New System.Drawing.Size(55, 15)
        Me.lblQualiDisposal.TabIndex = 2
        Me.lblQualiDisposal.Text = "Disposal"
        '
        'lblQualiAddtions
        '
        Me.lblQualiAddtions.AutoSize = True
        Me.lblQualiAddtions.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblQualiAddtions.Location = New System.Drawing.Point(15, 137)
        Me.lblQualiAddtions.Name = "lblQualiAddtions"
        Me.lblQualiAddtions.Size = New System.Drawing.Size(57, 15)
        Me.lblQualiAddtions.TabIndex = 1
        Me.lblQualiAddtions.Text = "Additions"
        '
        'lblQualiHistoricalAdj
        '
        Me.lblQualiHistoricalAdj.AutoSize = True
        Me.lblQualiHistoricalAdj.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblQualiHistoricalAdj.Location = New System.Drawing.Point(15, 26)
        Me.lblQualiHistoricalAdj.Name = "lblQualiHistoricalAdj"
        Me.lblQualiHistoricalAdj.Size = New System.Drawing.Size(122, 15)
        Me.lblQualiHistoricalAdj.TabIndex = 0
        Me.lblQualiHistoricalAdj.Text = "Historical Adjustment"
        '
        'grpbResidual
        '
        Me.grpbResidual.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpbResidual.Controls.Add(Me.Label1)
        Me.grpbResidual.Controls.Add(Me.Label3)
        Me.grpbResidual.Controls.Add(Me.Label6)
        Me.grpbResidual.Controls.Add(Me.txtBFResidualAA)
        Me.grpbResidual.Controls.Add(Me.txtBFResidualIA)
        Me.grpbResidual.Controls.Add(Me.txtBFResidualDisposal)
        Me.grpbResidual.Controls.Add(Me.txtBFResidualAdditions)
        Me.grpbResidual.Controls.Add(Me.txtTotResidualAA)
        Me.grpbResidual.Controls.Add(Me.txtTotResidualIA)
        Me.grpbResidual.Controls.Add(Me.txtTotResidualDisposal)
        Me.grpbResidual.Controls.Add(Me.txtTotResidualAdditions)
        Me.grpbResidual.Controls.Add(Me.txtResidualGrandTot3)
        Me.grpbResidual.Controls.Add(Me.txtResidualGrandTot2)
        Me.grpbResidual.Controls.Add(Me.txtResidualGrandTot1)
        Me.grpbResidual.Controls.Add(Me.txtResidualBalBF)
        Me.grpbResidual.Controls.Add(Me.lblResidualBalBF)
        Me.grpbResidual.Controls.Add(Me.txtResidualAA)
        Me.grpbResidual.Controls.Add(Me.txtResidualIA)
        Me.grpbResidual.Controls.Add(Me.lblResidualAA)
        Me.grpbResidual.Controls.Add(Me.lblResidualIA)
        Me.grpbResidual.Controls.Add(Me.txtResidualDisposal)
        Me.grpbResidual.Controls.Add(Me.txtResidualAdditions)
        Me.grpbResidual.Controls.Add(Me.txtResidualHistoricalAdj)
        Me.grpbResidual.Controls.Add(Me.lblResidualDisposal)
        Me.grpbResidual.Controls.Add(Me.lblResidualAdditions)
        Me.grpbResidual.Controls.Add(Me.lblResidualHistoricalAdj)
        Me.grpbResidual.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.grpbResidual.Location = New System.Drawing.Point(6, 259)
        Me.grpbResidual.Name = "grpbResidual"
        Me.grpbResidual.Size = New System.Drawing.Size(627, 288)
        Me.grpbResidual.TabIndex = 10
        Me.grpbResidual.TabStop = False
        Me.grpbResidual.Text = "Residual Expenditure"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.RoyalBlue
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.Info
        Me.Label1.Location = New System.Drawing.Point(506, 103)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(99, 23)
        Me.Label1.TabIndex = 70
        Me.Label1.Text = "Total"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.RoyalBlue
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.Info
        Me.Label3.Location = New System.Drawing.Point(385, 101)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(99, 23)
        Me.Label3.TabIndex = 69
        Me.Label3.Text = "Current"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.RoyalBlue
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.Info
        Me.Label6.Location = New System.Drawing.Point(267, 101)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(99, 23)
        Me.Label6.TabIndex = 68
        Me.Label6.Text = "B/F"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtBFResidualAA
        '
        Me.txtBFResidualAA.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtBFResidualAA.DataType = "integer"
        Me.txtBFResidualAA.DecimalPoint = CType(0, Short)
        Me.txtBFResidualAA.Enabled = False
        Me.txtBFResidualAA.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBFResidualAA.Location = New System.Drawing.Point(266, 234)
        Me.txtBFResidualAA.Name = "txtBFResidualAA"
        Me.txtBFResidualAA.Size = New System.Drawing.Size(100, 21)
        Me.txtBFResidualAA.TabIndex = 28
        Me.txtBFResidualAA.Tag = "AnnualAllowance"
        Me.txtBFResidualAA.Text = "0"
        Me.txtBFResidualAA.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtBFResidualIA
        '
        Me.txtBFResidualIA.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtBFResidualIA.DataType = "integer"
        Me.txtBFResidualIA.DecimalPoint = CType(0, Short)
        Me.txtBFResidualIA.Enabled = False
        Me.txtBFResidualIA.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBFResidualIA.Location = New System.Drawing.Point(266, 210)
        Me.txtBFResidualIA.Name = "txtBFResidualIA"
        Me.txtBFResidualIA.Size = New System.Drawing.Size(100, 21)
        Me.txtBFResidualIA.TabIndex = 27
        Me.txtBFResidualIA.Tag = "InitialAllowance"
        Me.txtBFResidualIA.Text = "0"
        Me.txtBFResidualIA.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtBFResidualDisposal
        '
        Me.txtBFResidualDisposal.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtBFResidualDisposal.DataType = "integer"
        Me.txtBFResidualDisposal.DecimalPoint = CType(0, Short)
        Me.txtBFResidualDisposal.Enabled = False
        Me.txtBFResidualDisposal.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBFResidualDisposal.Location = New System.Drawing.Point(266, 151)
        Me.txtBFResidualDisposal.Name = "txtBFResidualDisposal"
        Me.txtBFResidualDisposal.Size = New System.Drawing.Size(100, 21)
        Me.txtBFResidualDisposal.TabIndex = 25
        Me.txtBFResidualDisposal.Tag = "Disposal"
        Me.txtBFResidualDisposal.Text = "0"
        Me.txtBFResidualDisposal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtBFResidualAdditions
        '
        Me.txtBFResidualAdditions.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtBFResidualAdditions.DataType = "integer"
        Me.txtBFResidualAdditions.DecimalPoint = CType(0, Short)
        Me.txtBFResidualAdditions.Enabled = False
        Me.txtBFResidualAdditions.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBFResidualAdditions.Location = New System.Drawing.Point(266, 127)
        Me.txtBFResidualAdditions.Name = "txtBFResidualAdditions"
        Me.txtBFResidualAdditions.Size = New System.Drawing.Size(100, 21)
        Me.txtBFResidualAdditions.TabIndex = 24
        Me.txtBFResidualAdditions.Tag = "Additions"
        Me.txtBFResidualAdditions.Text = "0"
        Me.txtBFResidualAdditions.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtTotResidualAA
        '
        Me.txtTotResidualAA.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtTotResidualAA.DataType = "integer"
        Me.txtTotResidualAA.DecimalPoint = CType(0, Short)
        Me.txtTotResidualAA.Enabled = False
        Me.txtTotResidualAA.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotResidualAA.Location = New System.Drawing.Point(506, 236)
        Me.txtTotResidualAA.Name = "txtTotResidualAA"
        Me.txtTotResidualAA.Size = New System.Drawing.Size(100, 21)
        Me.txtTotResidualAA.TabIndex = 22
        Me.txtTotResidualAA.Tag = "AnnualAllowance"
        Me.txtTotResidualAA.Text = "0"
        Me.txtTotResidualAA.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtTotResidualIA
        '
        Me.txtTotResidualIA.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtTotResidualIA.DataType = "integer"
        Me.txtTotResidualIA.DecimalPoint = CType(0, Short)
        Me.txtTotResidualIA.Enabled = False
        Me.txtTotResidualIA.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotResidualIA.Location = New System.Drawing.Point(506, 212)
        Me.txtTotResidualIA.Name = "txtTotResidualIA"
        Me.txtTotResidualIA.Size = New System.Drawing.Size(100, 21)
        Me.txtTotResidualIA.TabIndex = 21
        Me.txtTotResidualIA.Tag = "InitialAllowance"
        Me.txtTotResidualIA.Text = "0"
        Me.txtTotResidualIA.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtTotResidualDisposal
        '
        Me.txtTotResidualDisposal.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtTotResidualDisposal.DataType = "integer"
        Me.txtTotResidualDisposal.DecimalPoint = CType(0, Short)
        Me.txtTotResidualDisposal.Enabled = False
        Me.txtTotResidualDisposal.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotResidualDisposal.Location = New System.Drawing.Point(506, 153)
        Me.txtTotResidualDisposal.Name = "txtTotResidualDisposal"
        Me.txtTotResidualDisposal.Size = New System.Drawing.Size(100, 21)
        Me.txtTotResidualDisposal.TabIndex = 19
        Me.txtTotResidualDisposal.Tag = "Disposal"
        Me.txtTotResidualDisposal.Text = "0"
        Me.txtTotResidualDisposal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtTotResidualAdditions
        '
        Me.txtTotResidualAdditions.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtTotResidualAdditions.DataType = "integer"
        Me.txtTotResidualAdditions.DecimalPoint = CType(0, Short)
        Me.txtTotResidualAdditions.Enabled = False
        Me.txtTotResidualAdditions.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotResidualAdditions.Location = New System.Drawing.Point(506, 129)
        Me.txtTotResidualAdditions.Name = "txtTotResidualAdditions"
        Me.txtTotResidualAdditions.Size = New System.Drawing.Size(100, 21)
        Me.txtTotResidualAdditions.TabIndex = 18
        Me.txtTotResidualAdditions.Tag = "Additions"
        Me.txtTotResidualAdditions.Text = "0"
        Me.txtTotResidualAdditions.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtResidualGrandTot3
        '
        Me.txtResidualGrandTot3.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtResidualGrandTot3.DataType = "integer"
        Me.txtResidualGrandTot3.DecimalPoint = CType(0, Short)
        Me.txtResidualGrandTot3.Enabled = False
        Me.txtResidualGrandTot3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtResidualGrandTot3.Location = New System.Drawing.Point(506, 263)
        Me.txtResidualGrandTot3.Name = "txtResidualGrandTot3"
        Me.txtResidualGrandTot3.Size = New System.Drawing.Size(100, 21)
        Me.txtResidualGrandTot3.TabIndex = 17
        Me.txtResidualGrandTot3.Tag = "HistoricalAdjustment"
        Me.txtResidualGrandTot3.Text = "0"
        Me.txtResidualGrandTot3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtResidualGrandTot2
        '
        Me.txtResidualGrandTot2.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtResidualGrandTot2.DataType = "integer"
        Me.txtResidualGrandTot2.DecimalPoint = CType(0, Short)
        Me.txtResidualGrandTot2.Enabled = False
        Me.txtResidualGrandTot2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtResidualGrandTot2.Location = New System.Drawing.Point(505, 180)
        Me.txtResidualGrandTot2.Name = "txtResidualGrandTot2"
        Me.txtResidualGrandTot2.Size = New System.Drawing.Size(100, 21)
        Me.txtResidualGrandTot2.TabIndex = 14
        Me.txtResidualGrandTot2.Tag = "HistoricalAdjustment"
        Me.txtResidualGrandTot2.Text = "0"
        Me.txtResidualGrandTot2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtResidualGrandTot1
        '
        Me.txtResidualGrandTot1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtResidualGrandTot1.DataType = "integer"
        Me.txtResidualGrandTot1.DecimalPoint = CType(0, Short)
        Me.txtResidualGrandTot1.Enabled = False
        Me.txtResidualGrandTot1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtResidualGrandTot1.Location = New System.Drawing.Point(505, 77)
        Me.txtResidualGrandTot1.Name = "txtResidualGrandTot1"
        Me.txtResidualGrandTot1.Size = New System.Drawing.Size(100, 21)
        Me.txtResidualGrandTot1.TabIndex = 11
        Me.txtResidualGrandTot1.Tag = "HistoricalAdjustment"
        Me.txtResidualGrandTot1.Text = "0"
        Me.txtResidualGrandTot1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtResidualBalBF
        '
        Me.txtResidualBalBF.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtResidualBalBF.DataType = "integer"
        Me.txtResidualBalBF.DecimalPoint = CType(0, Short)
        Me.txtResidualBalBF.Enabled = False
        Me.txtResidualBalBF.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtResidualBalBF.Location = New System.Drawing.Point(505, 53)
        Me.txtResidualBalBF.Name = "txtResidualBalBF"
        Me.txtResidualBalBF.Size = New System.Drawing.Size(100, 21)
        Me.txtResidualBalBF.TabIndex = 9
        Me.txtResidualBalBF.Tag = "HistoricalAdjustment"
        Me.txtResidualBalBF.Text = "0"
        Me.txtResidualBalBF.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblResidualBalBF
        '
        Me.lblResidualBalBF.AutoSize = True
        Me.lblResidualBalBF.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblResidualBalBF.Location = New System.Drawing.Point(13, 49)
        Me.lblResidualBalBF.Name = "lblResidualBalBF"
        Me.lblResidualBalBF.Size = New System.Drawing.Size(73, 15)
        Me.lblResidualBalBF.TabIndex = 10
        Me.lblResidualBalBF.Text = "Balance B/F"
        '
        'txtResidualAA
        '
        Me.txtResidualAA.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtResidualAA.DataType = "integer"
        Me.txtResidualAA.DecimalPoint = CType(0, Short)
        Me.txtResidualAA.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtResidualAA.Location = New System.Drawing.Point(385, 234)
        Me.txtResidualAA.Name = "txtResidualAA"
        Me.txtResidualAA.Size = New System.Drawing.Size(100, 21)
        Me.txtResidualAA.TabIndex = 16
        Me.txtResidualAA.Tag = "AnnualAllowance"
        Me.txtResidualAA.Text = "0"
        Me.txtResidualAA.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtResidualIA
        '
        Me.txtResidualIA.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtResidualIA.DataType = "integer"
        Me.txtResidualIA.DecimalPoint = CType(0, Short)
        Me.txtResidualIA.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtResidualIA.Location = New System.Drawing.Point(385, 210)
        Me.txtResidualIA.Name = "txtResidualIA"
        Me.txtResidualIA.Size = New System.Drawing.Size(100, 21)
        Me.txtResidualIA.TabIndex = 15
        Me.txtResidualIA.Tag = "InitialAllowance"
        Me.txtResidualIA.Text = "0"
        Me.txtResidualIA.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblResidualAA
        '
        Me.lblResidualAA.AutoSize = True
        Me.lblResidualAA.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblResidualAA.Location = New System.Drawing.Point(16, 240)
        Me.lblResidualAA.Name = "lblResidualAA"
        Me.lblResidualAA.Size = New System.Drawing.Size(104, 15)
        Me.lblResidualAA.TabIndex = 7
        Me.lblResidualAA.Text = "Annual Allowance"
        '
        'lblResidualIA
        '
        Me.lblResidualIA.AutoSize = True
        Me.lblResidualIA.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblResidualIA.Location = New System.Drawing.Point(16, 216)
        Me.lblResidualIA.Name = "lblResidualIA"
        Me.lblResidualIA.Size = New System.Drawing.Size(88, 15)
        Me.lblResidualIA.TabIndex = 6
        Me.lblResidualIA.Text = "Initial Allownce"
        '
        'txtResidualDisposal
        '
        Me.txtResidualDisposal.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtResidualDisposal.DataType = "integer"
        Me.txtResidualDisposal.DecimalPoint = CType(0, Short)
        Me.txtResidualDisposal.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtResidualDisposal.Location = New System.Drawing.Point(385, 151)
        Me.txtResidualDisposal.Name = "txtResidualDisposal"
        Me.txtResidualDisposal.Size = New System.Drawing.Size(100, 21)
        Me.txtResidualDisposal.TabIndex = 13
        Me.txtResidualDisposal.Tag = "Disposal"
        Me.txtResidualDisposal.Text = "0"
        Me.txtResidualDisposal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtResidualAdditions
        '
        Me.txtResidualAdditions.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtResidualAdditions.DataType = "integer"
        Me.txtResidualAdditions.DecimalPoint = CType(0, Short)
        Me.txtResidualAdditions.Enabled = False
        Me.txtResidualAdditions.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtResidualAdditions.Location = New System.Drawing.Point(385, 127)
        Me.txtResidualAdditions.Name = "txtResidualAdditions"
        Me.txtResidualAdditions.Size = New System.Drawing.Size(100, 21)
        Me.txtResidualAdditions.TabIndex = 12
        Me.txtResidualAdditions.Tag = "Additions"
        Me.txtResidualAdditions.Text = "0"
        Me.txtResidualAdditions.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtResidualHistoricalAdj
        '
        Me.txtResidualHistoricalAdj.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtResidualHistoricalAdj.DataType = "integer"
        Me.txtResidualHistoricalAdj.DecimalPoint = CType(0, Short)
        Me.txtResidualHistoricalAdj.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtResidualHistoricalAdj.Location = New System.Drawing.Point(505, 29)
        Me.txtResidualHistoricalAdj.Name = "txtResidualHistoricalAdj"
        Me.txtResidualHistoricalAdj.Size = New System.Drawing.Size(100, 21)
        Me.txtResidualHistoricalAdj.TabIndex = 10
        Me.txtResidualHistoricalAdj.Tag = "HistoricalAdjustment"
        Me.txtResidualHistoricalAdj.Text = "0"
        Me.txtResidualHistoricalAdj.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblResidualDisposal
        '
        Me.lblResidualDisposal.AutoSize = True
        Me.lblResidualDisposal.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblResidualDisposal.Location = New System.Drawing.Point(16, 157)
        Me.lblResidualDisposal.Name = "lblResidualDisposal"
        Me.lblResidualDisposal.Size = New System.Drawing.Size(55, 15)
        Me.lblResidualDisposal.TabIndex = 2
        Me.lblResidualDisposal.Text = "Disposal"
        '
        'lblResidualAdditions
        '
        Me.lblResidualAdditions.AutoSize = True
        Me.lblResidualAdditions.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblResidualAdditions.Location = New System.Drawing.Point(16, 133)
        Me.lblResidualAdditions.Name = "lblResidualAdditions"
        Me.lblResidualAdditions.Size = New System.Drawing.Size(57, 15)
        Me.lblResidualAdditions.TabIndex = 1
        Me.lblResidualAdditions.Text = "Additions"
        '
        'lblResidualHistoricalAdj
        '
        Me.lblResidualHistoricalAdj.AutoSize = True
        Me.lblResidualHistoricalAdj.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblResidualHistoricalAdj.Location = New System.Drawing.Point(13, 29)
        Me.lblResidualHistoricalAdj.Name = "lblResidualHistoricalAdj"
        Me.lblResidualHistoricalAdj.Size = New System.Drawing.Size(122, 15)
        Me.lblResidualHistoricalAdj.TabIndex = 0
        Me.lblResidualHistoricalAdj.Text = "Historical Adjustment"
        '
        'tsTaxWrinttenDown
        '
        Me.tsTaxWrinttenDown.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NewToolStripButton, Me.SaveToolStripButton, Me.DeleteToolStripButton, Me.toolStripSeparator, Me.toolStripSeparator1, Me.CloseToolStripButton, Me.HelpToolStripButton})
        Me.tsTaxWrinttenDown.Location = New System.Drawing.Point(0, 0)
        Me.tsTaxWrinttenDown.Name = "tsTaxWrinttenDown"
        Me.tsTaxWrinttenDown.Size = New System.Drawing.Size(647, 36)
        Me.tsTaxWrinttenDown.TabIndex = 13
        Me.tsTaxWrinttenDown.Text = "ToolStrip1"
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
        'tabTaxWrittenDown
        '
        Me.tabTaxWrittenDown.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tabTaxWrittenDown.Controls.Add(Me.tabpSummary)
        Me.tabTaxWrittenDown.Controls.Add(Me.tabpTaxWrittenDown)
        Me.tabTaxWrittenDown.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.tabTaxWrittenDown.Location = New System.Drawing.Point(0, 39)
        Me.tabTaxWrittenDown.Name = "tabTaxWrittenDown"
        Me.tabTaxWrittenDown.SelectedIndex = 0
        Me.tabTaxWrittenDown.Size = New System.Drawing.Size(647, 578)
        Me.tabTaxWrittenDown.TabIndex = 46
        Me.tabTaxWrittenDown.TabStop = False
        Me.tabTaxWrittenDown.ToolBar = Me.tsTaxWrinttenDown
        '
        'tabpSummary
        '
        Me.tabpSummary.Controls.Add(Me.dgTaxWrittenDown)
        Me.tabpSummary.Location = New System.Drawing.Point(4, 24)
        Me.tabpSummary.Name = "tabpSummary"
        Me.tabpSummary.Padding = New System.Windows.Forms.Padding(3)
        Me.tabpSummary.Size = New System.Drawing.Size(639, 550)
        Me.tabpSummary.TabIndex = 0
        Me.tabpSummary.Text = "Summary"
        Me.tabpSummary.UseVisualStyleBackColor = True
        '
        'dgTaxWrittenDown
        '
        Me.dgTaxWrittenDown.AllowUserToAddRows = False
        Me.dgTaxWrittenDown.AllowUserToDeleteRows = False
        Me.dgTaxWrittenDown.AllowUserToResizeColumns = False
        Me.dgTaxWrittenDown.AllowUserToResizeRows = False
        DataGridViewCellStyle4.BackColor = System.Drawing.Color.White
        Me.dgTaxWrittenDown.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle4
        Me.dgTaxWrittenDown.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgTaxWrittenDown.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.dgTaxWrittenDown.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgTaxWrittenDown.DefaultCellStyle = DataGridViewCellStyle3
        Me.dgTaxWrittenDown.Location = New System.Drawing.Point(3, 3)
        Me.dgTaxWrittenDown.Name = "dgTaxWrittenDown"
        Me.dgTaxWrittenDown.ReadOnly = True
        Me.dgTaxWrittenDown.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgTaxWrittenDown.Size = New System.Drawing.Size(633, 544)
        Me.dgTaxWrittenDown.TabIndex = 8
        '
        'tabpTaxWrittenDown
        '
        Me.tabpTaxWrittenDown.Controls.Add(Me.cmbPeriod)
        Me.tabpTaxWrittenDown.Controls.Add(Me.cmbYear)
        Me.tabpTaxWrittenDown.Controls.Add(Me.grpbResidual)
        Me.tabpTaxWrittenDown.Controls.Add(Me.lblPeriod)
        Me.tabpTaxWrittenDown.Controls.Add(Me.grpbQualifying)
        Me.tabpTaxWrittenDown.Controls.Add(Me.lblYear)
        Me.tabpTaxWrittenDown.Location = New System.Drawing.Point(4, 24)
        Me.tabpTaxWrittenDown.Name = "tabpTaxWrittenDown"
        Me.tabpTaxWrittenDown.Padding = New System.Windows.Forms.Padding(3)
        Me.tabpTaxWrittenDown.Size = New System.Drawing.Size(639, 550)
        Me.tabpTaxWrittenDown.TabIndex = 1
        Me.tabpTaxWrittenDown.Text = "Capital Allowance Data Entry(Summary)"
        Me.tabpTaxWrittenDown.UseVisualStyleBackColor = True
        '
        'Trx_TaxWrittenDown
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(647, 618)
        Me.Controls.Add(Me.tabTaxWrittenDown)
        Me.Controls.Add(Me.tsTaxWrinttenDown)
        Me.Name = "Trx_TaxWrittenDown"
        Me.Text = " Tax Written Down"
        Me.grpbQualifying.ResumeLayout(False)
        Me.grpbQualifying.PerformLayout()
        Me.grpbResidual.ResumeLayout(False)
        Me.grpbResidual.PerformLayout()
        Me.tsTaxWrinttenDown.ResumeLayout(False)
        Me.tsTaxWrinttenDown.PerformLayout()
        Me.tabTaxWrittenDown.ResumeLayout(False)
        Me.tabpSummary.ResumeLayout(False)
        CType(Me.dgTaxWrittenDown, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabpTaxWrittenDown.ResumeLayout(False)
        Me.tabpTaxWrittenDown.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cmbPeriod As FMergeControl.FMerge_ComboBox
    Friend WithEvents cmbYear As FMergeControl.FMerge_ComboBox
    Friend WithEvents lblPeriod As System.Windows.Forms.Label
    Friend WithEvents lblYear As System.Windows.Forms.Label
    Friend WithEvents grpbQualifying As System.Windows.Forms.GroupBox
    Friend WithEvents lblQualiDisposal As System.Windows.Forms.Label
    Friend WithEvents lblQualiAddtions As System.Windows.Forms.Label
    Friend WithEvents lblQualiHistoricalAdj As System.Windows.Forms.Label
    Friend WithEvents txtQualiDisposal As FMergeControl.FMerge_NumberBox
    Friend WithEvents txtQualiAdditions As FMergeControl.FMerge_NumberBox
    Friend WithEvents txtQualiHistoricalAdj As FMergeControl.FMerge_NumberBox
    Friend WithEvents grpbResidual As System.Windows.Forms.GroupBox
    Friend WithEvents txtResidualAA As FMergeControl.FMerge_NumberBox
    Friend WithEvents txtResidualIA As FMergeControl.FMerge_NumberBox
    Friend WithEvents lblResidualAA As System.Windows.Forms.Label
    Friend WithEvents lblResidualIA As System.Windows.Forms.Label
    Friend WithEvents txtResidualDisposal As FMergeControl.FMerge_NumberBox
    Friend WithEvents txtResidualAdditions As FMergeControl.FMerge_NumberBox
    Friend WithEvents txtResidualHistoricalAdj As FMergeControl.FMerge_NumberBox
    Friend WithEvents lblResidualDisposal As System.Windows.Forms.Label
    Friend WithEvents lblResidualAdditions As System.Windows.Forms.Label
    Friend WithEvents lblResidualHistoricalAdj As System.Windows.Forms.Label
    Friend WithEvents tsTaxWrinttenDown As System.Windows.Forms.ToolStrip
    Friend WithEvents NewToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents SaveToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents DeleteToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents toolStripSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents toolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CloseToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents HelpToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents tabpSummary As System.Windows.Forms.TabPage
    Friend WithEvents dgTaxWrittenDown As FMergeControl.FMerge_DataGridView
    Friend WithEvents tabpTaxWrittenDown As System.Windows.Forms.TabPage
    Friend WithEvents tabTaxWrittenDown As FMergeControl.FMerge_TabControl
    Friend WithEvents txtQualiGroupTot1 As FMergeControl.FMerge_NumberBox
    Friend WithEvents txtQualiBalBF As FMergeControl.FMerge_NumberBox
    Friend WithEvents lblQualiBalBF As System.Windows.Forms.Label
    Friend WithEvents txtResidualGrandTot1 As FMergeControl.FMerge_NumberBox
    Friend WithEvents txtResidualBalBF As FMergeControl.FMerge_NumberBox
    Friend WithEvents lblResidualBalBF As System.Windows.Forms.Label
    Friend WithEvents txtTotQualiDisposal As FMergeControl.FMerge_NumberBox
    Friend WithEvents txtTotQualiAdditions As FMergeControl.FMerge_NumberBox
    Friend WithEvents txtBFQualiDisposal As FMergeControl.FMerge_NumberBox
    Friend WithEvents txtBFQualiAdditions As FMergeControl.FMerge_NumberBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtBFResidualAA As FMergeControl.FMerge_NumberBox
    Friend WithEvents txtBFResidualIA As FMergeControl.FMerge_NumberBox
    Friend WithEvents txtBFResidualDisposal As FMergeControl.FMerge_NumberBox
    Friend WithEvents txtBFResidualAdditions As FMergeControl.FMerge_NumberBox
    Friend WithEvents txtTotResidualAA As FMergeControl.FMerge_NumberBox
    Friend WithEvents txtTotResidualIA As FMergeControl.FMerge_NumberBox
    Friend WithEvents txtTotResidualDisposal As FMergeControl.FMerge_NumberBox
    Friend WithEvents txtTotResidualAdditions As FMergeControl.FMerge_NumberBox
    Friend WithEvents txtQualiGroupTot2 As FMergeControl.FMerge_NumberBox
    Friend WithEvents txtResidualGrandTot3 As FMergeControl.FMerge_NumberBox
    Friend WithEvents txtResidualGrandTot2 As FMergeControl.FMerge_NumberBox

End Class
