<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Trx_InvestmentTaxAllowance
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Trx_InvestmentTaxAllowance))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle24 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.pnlDetails = New System.Windows.Forms.Panel
        Me.txtGroupTot3 = New FMergeControl.FMerge_NumberBox
        Me.txtGroupTot2 = New FMergeControl.FMerge_NumberBox
        Me.txtGroupTot1 = New FMergeControl.FMerge_NumberBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtTotUtilised = New FMergeControl.FMerge_NumberBox
        Me.txtTotOther = New FMergeControl.FMerge_NumberBox
        Me.txtTotAmount = New FMergeControl.FMerge_NumberBox
        Me.txtTotCurrentYear = New FMergeControl.FMerge_NumberBox
        Me.txtBFUtilised = New FMergeControl.FMerge_NumberBox
        Me.txtBFOther = New FMergeControl.FMerge_NumberBox
        Me.txtBFAmount = New FMergeControl.FMerge_NumberBox
        Me.txtBFCurrentYear = New FMergeControl.FMerge_NumberBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.txtStatutory = New FMergeControl.FMerge_NumberBox
        Me.lblStatutory = New System.Windows.Forms.Label
        Me.txtBalBF = New FMergeControl.FMerge_NumberBox
        Me.lblBalBF = New System.Windows.Forms.Label
        Me.txtRemarks = New FMergeControl.Fmerge_TextBox
        Me.lblRemarks = New System.Windows.Forms.Label
        Me.txtUtilised = New FMergeControl.FMerge_NumberBox
        Me.txtOther = New FMergeControl.FMerge_NumberBox
        Me.txtAmount = New FMergeControl.FMerge_NumberBox
        Me.txtCurrentYear = New FMergeControl.FMerge_NumberBox
        Me.txtHistoricalAdj = New FMergeControl.FMerge_NumberBox
        Me.lblUtilised = New System.Windows.Forms.Label
        Me.lblOther = New System.Windows.Forms.Label
        Me.lblAmount = New System.Windows.Forms.Label
        Me.lblCurrentYear = New System.Windows.Forms.Label
        Me.lblHistoricalAdj = New System.Windows.Forms.Label
        Me.pnlPeriod = New System.Windows.Forms.Panel
        Me.cmbPeriod = New FMergeControl.FMerge_ComboBox
        Me.cmbYear = New FMergeControl.FMerge_ComboBox
        Me.lblPeriod = New System.Windows.Forms.Label
        Me.lblYear = New System.Windows.Forms.Label
        Me.tsInvestmentTax = New System.Windows.Forms.ToolStrip
        Me.NewToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.SaveToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.DeleteToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.toolStripSeparator = New System.Windows.Forms.ToolStripSeparator
        Me.toolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.CloseToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.HelpToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.tabInvestmentTaxAllowance = New FMergeControl.FMerge_TabControl(Me.components)
        Me.TabpSummary = New System.Windows.Forms.TabPage
        Me.dgInvestmentTaxAllowance = New FMergeControl.FMerge_DataGridView(Me.components)
        Me.TabNewInvestmentTaxAllowance = New System.Windows.Forms.TabPage
        Me.pnlDetails.SuspendLayout()
        Me.pnlPeriod.SuspendLayout()
        Me.tsInvestmentTax.SuspendLayout()
        Me.tabInvestmentTaxAllowance.SuspendLayout()
        Me.TabpSummary.SuspendLayout()
        CType(Me.dgInvestmentTaxAllowance, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabNewInvestmentTaxAllowance.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlDetails
        '
        Me.pnlDetails.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlDetails.Controls.Add(Me.txtGroupTot3)
        Me.pnlDetails.Controls.Add(Me.txtGroupTot2)
        Me.pnlDetails.Controls.Add(Me.txtGroupTot1)
        Me.pnlDetails.Controls.Add(Me.Label5)
        Me.pnlDetails.Controls.Add(Me.Label4)
        Me.pnlDetails.Controls.Add(Me.Label2)
        Me.pnlDetails.Controls.Add(Me.txtTotUtilised)
        Me.pnlDetails.Controls.Add(Me.txtTotOther)
        Me.pnlDetails.Controls.Add(Me.txtTotAmount)
        Me.pnlDetails.Controls.Add(Me.txtTotCurrentYear)
        Me.pnlDetails.Controls.Add(Me.txtBFUtilised)
        Me.pnlDetails.Controls.Add(Me.txtBFOther)
        Me.pnlDetails.Controls.Add(Me.txtBFAmount)
        Me.pnlDetails.Controls.Add(Me.txtBFCurrentYear)
        Me.pnlDetails.Controls.Add(Me.Label11)
        Me.pnlDetails.Controls.Add(Me.txtStatutory)
        Me.pnlDetails.Controls.Add(Me.lblStatutory)
        Me.pnlDetails.Controls.Add(Me.txtBalBF)
        Me.pnlDetails.Controls.Add(Me.lblBalBF)
        Me.pnlDetails.Controls.Add(Me.txtRemarks)
        Me.pnlDetails.Controls.Add(Me.lblRemarks)
        Me.pnlDetails.Controls.Add(Me.txtUtilised)
        Me.pnlDetails.Controls.Add(Me.txtOther)
        Me.pnlDetails.Controls.Add(Me.txtAmount)
        Me.pnlDetails.Controls.Add(Me.txtCurrentYear)
        Me.pnlDetails.Controls.Add(Me.txtHistoricalAdj)
        Me.pnlDetails.Controls.Add(Me.lblUtilised)
        Me.pnlDetails.Controls.Add(Me.lblOther)
        Me.pnlDetails.Controls.Add(Me.lblAmount)
        Me.pnlDetails.Controls.Add(Me.lblCurrentYear)
        Me.pnlDetails.Controls.Add(Me.lblHistoricalAdj)
        Me.pnlDetails.Location = New System.Drawing.Point(17, 54)
        Me.pnlDetails.Name = "pnlDetails"
        Me.pnlDetails.Size = New System.Drawing.Size(573, 364)
        Me.pnlDetails.TabIndex = 14
        '
        'txtGroupTot3
        '
        Me.txtGroupTot3.DataType = "integer"
        Me.txtGroupTot3.DecimalPoint = CType(0, Short)
        Me.txtGroupTot3.Enabled = False
        Me.txtGroupTot3.Location = New System.Drawing.Point(432, 283)
        Me.txtGroupTot3.Name = "txtGroupTot3"
        Me.txtGroupTot3.Size = New System.Drawing.Size(100, 21)
        Me.txtGroupTot3.TabIndex = 73
        Me.txtGroupTot3.Text = "0"
        Me.txtGroupTot3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtGroupTot2
        '
        Me.txtGroupTot2.DataType = "integer"
        Me.txtGroupTot2.DecimalPoint = CType(0, Short)
        Me.txtGroupTot2.Enabled = False
        Me.txtGroupTot2.Location = New System.Drawing.Point(432, 230)
        Me.txtGroupTot2.Name = "txtGroupTot2"
        Me.txtGroupTot2.Size = New System.Drawing.Size(100, 21)
        Me.txtGroupTot2.TabIndex = 72
        Me.txtGroupTot2.Text = "0"
        Me.txtGroupTot2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtGroupTot1
        '
        Me.txtGroupTot1.DataType = "integer"
        Me.txtGroupTot1.DecimalPoint = CType(0, Short)
        Me.txtGroupTot1.Enabled = False
        Me.txtGroupTot1.Location = New System.Drawing.Point(432, 108)
        Me.txtGroupTot1.Name = "txtGroupTot1"
        Me.txtGroupTot1.Size = New System.Drawing.Size(100, 21)
        Me.txtGroupTot1.TabIndex = 3
        Me.txtGroupTot1.Text = "0"
        Me.txtGroupTot1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.RoyalBlue
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.Info
        Me.Label5.Location = New System.Drawing.Point(434, 142)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(99, 23)
        Me.Label5.TabIndex = 70
        Me.Label5.Text = "Total"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.RoyalBlue
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.Info
        Me.Label4.Location = New System.Drawing.Point(316, 142)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(99, 23)
        Me.Label4.TabIndex = 69
        Me.Label4.Text = "Current"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label4.Visible = False
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.RoyalBlue
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.Info
        Me.Label2.Location = New System.Drawing.Point(197, 142)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(99, 23)
        Me.Label2.TabIndex = 68
        Me.Label2.Text = "B/F"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label2.Visible = False
        '
        'txtTotUtilised
        '
        Me.txtTotUtilised.DataType = "integer"
        Me.txtTotUtilised.DecimalPoint = CType(0, Short)
        Me.txtTotUtilised.Enabled = False
        Me.txtTotUtilised.Location = New System.Drawing.Point(432, 257)
        Me.txtTotUtilised.Name = "txtTotUtilised"
        Me.txtTotUtilised.Size = New System.Drawing.Size(100, 21)
        Me.txtTotUtilised.TabIndex = 30
        Me.txtTotUtilised.Text = "0"
        Me.txtTotUtilised.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtTotOther
        '
        Me.txtTotOther.DataType = "integer"
        Me.txtTotOther.DecimalPoint = CType(0, Short)
        Me.txtTotOther.Enabled = False
        Me.txtTotOther.Location = New System.Drawing.Point(432, 341)
        Me.txtTotOther.Name = "txtTotOther"
        Me.txtTotOther.Size = New System.Drawing.Size(100, 21)
        Me.txtTotOther.TabIndex = 29
        Me.txtTotOther.Text = "0"
        Me.txtTotOther.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtTotOther.Visible = False
        '
        'txtTotAmount
        '
        Me.txtTotAmount.DataType = "integer"
        Me.txtTotAmount.DecimalPoint = CType(0, Short)
        Me.txtTotAmount.Enabled = False
        Me.txtTotAmount.Location = New System.Drawing.Point(432, 203)
        Me.txtTotAmount.Name = "txtTotAmount"
        Me.txtTotAmount.Size = New System.Drawing.Size(100, 21)
        Me.txtTotAmount.TabIndex = 28
        Me.txtTotAmount.Text = "0"
        Me.txtTotAmount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtTotCurrentYear
        '
        Me.txtTotCurrentYear.DataType = "integer"
        Me.txtTotCurrentYear.DecimalPoint = CType(0, Short)
        Me.txtTotCurrentYear.Enabled = False
        Me.txtTotCurrentYear.Location = New System.Drawing.Point(432, 177)
        Me.txtTotCurrentYear.Name = "txtTotCurrentYear"
        Me.txtTotCurrentYear.Size = New System.Drawing.Size(100, 21)
        Me.txtTotCurrentYear.TabIndex = 27
        Me.txtTotCurrentYear.Text = "0"
        Me.txtTotCurrentYear.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtBFUtilised
        '
        Me.txtBFUtilised.DataType = "integer"
        Me.txtBFUtilised.DecimalPoint = CType(0, Short)
        Me.txtBFUtilised.Enabled = False
        Me.txtBFUtilised.Location = New System.Drawing.Point(200, 257)
        Me.txtBFUtilised.Name = "txtBFUtilised"
        Me.txtBFUtilised.Size = New System.Drawing.Size(100, 21)
        Me.txtBFUtilised.TabIndex = 26
        Me.txtBFUtilised.Text = "0"
        Me.txtBFUtilised.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtBFOther
        '
        Me.txtBFOther.DataType = "integer"
        Me.txtBFOther.DecimalPoint = CType(0, Short)
        Me.txtBFOther.Enabled = False
        Me.txtBFOther.Location = New System.Drawing.Point(200, 341)
        Me.txtBFOther.Name = "txtBFOther"
        Me.txtBFOther.Size = New System.Drawing.Size(100, 21)
        Me.txtBFOther.TabIndex = 25
        Me.txtBFOther.Text = "0"
        Me.txtBFOther.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtBFOther.Visible = False
        '
        'txtBFAmount
        '
        Me.txtBFAmount.DataType = "integer"
        Me.txtBFAmount.DecimalPoint = CType(0, Short)
        Me.txtBFAmount.Enabled = False
        Me.txtBFAmount.Location = New System.Drawing.Point(200, 203)
        Me.txtBFAmount.Name = "txtBFAmount"
        Me.txtBFAmount.Size = New System.Drawing.Size(100, 21)
        Me.txtBFAmount.TabIndex = 24
        Me.txtBFAmount.Text = "0"
        Me.txtBFAmount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtBFCurrentYear
        '
        Me.txtBFCurrentYear.DataType = "integer"
        Me.txtBFCurrentYear.DecimalPoint = CType(0, Short)
        Me.txtBFCurrentYear.Enabled = False
        Me.txtBFCurrentYear.Location = New System.Drawing.Point(200, 177)
        Me.txtBFCurrentYear.Name = "txtBFCurrentYear"
        Me.txtBFCurrentYear.Size = New System.Drawing.Size(100, 21)
        Me.txtBFCurrentYear.TabIndex = 23
        Me.txtBFCurrentYear.Text = "0"
        Me.txtBFCurrentYear.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(13, 266)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(192, 15)
        Me.Label11.TabIndex = 22
        Me.Label11.Text = "(Offset against Aggregate Income)"
        '
        'txtStatutory
        '
        Me.txtStatutory.DataType = "integer"
        Me.txtStatutory.DecimalPoint = CType(0, Short)
        Me.txtStatutory.Enabled = False
        Me.txtStatutory.Location = New System.Drawing.Point(432, 25)
        Me.txtStatutory.Name = "txtStatutory"
        Me.txtStatutory.Size = New System.Drawing.Size(100, 21)
        Me.txtStatutory.TabIndex = 0
        Me.txtStatutory.Text = "0"
        Me.txtStatutory.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblStatutory
        '
        Me.lblStatutory.AutoSize = True
        Me.lblStatutory.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lblStatutory.Location = New System.Drawing.Point(11, 26)
        Me.lblStatutory.Name = "lblStatutory"
        Me.lblStatutory.Size = New System.Drawing.Size(101, 15)
        Me.lblStatutory.TabIndex = 19
        Me.lblStatutory.Text = "Statutory Income "
        '
        'txtBalBF
        '
        Me.txtBalBF.DataType = "integer"
        Me.txtBalBF.DecimalPoint = CType(0, Short)
        Me.txtBalBF.Enabled = False
        Me.txtBalBF.Location = New System.Drawing.Point(432, 83)
        Me.txtBalBF.Name = "txtBalBF"
        Me.txtBalBF.Size = New System.Drawing.Size(100, 21)
        Me.txtBalBF.TabIndex = 2
        Me.txtBalBF.Text = "0"
        Me.txtBalBF.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblBalBF
        '
        Me.lblBalBF.AutoSize = True
        Me.lblBalBF.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lblBalBF.Location = New System.Drawing.Point(12, 81)
        Me.lblBalBF.Name = "lblBalBF"
        Me.lblBalBF.Size = New System.Drawing.Size(73, 15)
        Me.lblBalBF.TabIndex = 17
        Me.lblBalBF.Text = "Balance B/F"
        '
        'txtRemarks
        '
        Me.txtRemarks.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtRemarks.DataType = Nothing
        Me.txtRemarks.DecimalPoint = CType(0, Short)
        Me.txtRemarks.Location = New System.Drawing.Point(200, 313)
        Me.txtRemarks.Multiline = True
        Me.txtRemarks.Name = "txtRemarks"
        Me.txtRemarks.Size = New System.Drawing.Size(332, 23)
        Me.txtRemarks.TabIndex = 8
        Me.txtRemarks.Tag = "Description"
        '
        'lblRemarks
        '
        Me.lblRemarks.AutoSize = True
        Me.lblRemarks.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lblRemarks.Location = New System.Drawing.Point(13, 313)
        Me.lblRemarks.Name = "lblRemarks"
        Me.lblRemarks.Size = New System.Drawing.Size(57, 15)
        Me.lblRemarks.TabIndex = 15
        Me.lblRemarks.Text = "Remarks"
        '
        'txtUtilised
        '
        Me.txtUtilised.DataType = "integer"
        Me.txtUtilised.DecimalPoint = CType(0, Short)
        Me.txtUtilised.Location = New System.Drawing.Point(315, 257)
        Me.txtUtilised.Name = "txtUtilised"
        Me.txtUtilised.Size = New System.Drawing.Size(100, 21)
        Me.txtUtilised.TabIndex = 7
        Me.txtUtilised.Text = "0"
        Me.txtUtilised.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtOther
        '
        Me.txtOther.DataType = "integer"
        Me.txtOther.DecimalPoint = CType(0, Short)
        Me.txtOther.Location = New System.Drawing.Point(315, 341)
        Me.txtOther.Name = "txtOther"
        Me.txtOther.Size = New System.Drawing.Size(100, 21)
        Me.txtOther.TabIndex = 5
        Me.txtOther.Text = "0"
        Me.txtOther.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtOther.Visible = False
        '
        'txtAmount
        '
        Me.txtAmount.DataType = "integer"
        Me.txtAmount.DecimalPoint = CType(0, Short)
        Me.txtAmount.Location = New System.Drawing.Point(315, 203)
        Me.txtAmount.Name = "txtAmount"
        Me.txtAmount.Size = New System.Drawing.Size(100, 21)
        Me.txtAmount.TabIndex = 6
        Me.txtAmount.Text = "0"
        Me.txtAmount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtCurrentYear
        '
        Me.txtCurrentYear.DataType = "integer"
        Me.txtCurrentYear.DecimalPoint = CType(0, Short)
        Me.txtCurrentYear.Location = New System.Drawing.Point(315, 177)
        Me.txtCurrentYear.Name = "txtCurrentYear"
        Me.txtCurrentYear.Size = New System.Drawing.Size(100, 21)
        Me.txtCurrentYear.TabIndex = 4
        Me.txtCurrentYear.Text = "0"
        Me.txtCurrentYear.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtHistoricalAdj
        '
        Me.txtHistoricalAdj.DataType = "integer"
        Me.txtHistoricalAdj.DecimalPoint = CType(0, Short)
        Me.txtHistoricalAdj.Location = New System.Drawing.Point(432, 58)
        Me.txtHistoricalAdj.Name = "txtHistoricalAdj"
        Me.txtHistoricalAdj.Size = New System.Drawing.Size(100, 21)
        Me.txtHistoricalAdj.TabIndex = 1
        Me.txtHistoricalAdj.Text = "0"
        Me.txtHistoricalAdj.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblUtilised
        '
        Me.lblUtilised.AutoSize = True
        Me.lblUtilised.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lblUtilised.Location = New System.Drawing.Point(13, 251)
        Me.lblUtilised.Name = "lblUtilised"
        Me.lblUtilised.Size = New System.Drawing.Size(100, 15)
        Me.lblUtilised.TabIndex = 6
        Me.lblUtilised.Text = "Less: ITA Utilised"
        '
        'lblOther
        '
        Me.lblOther.AutoSize = True
        Me.lblOther.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lblOther.Location = New System.Drawing.Point(13, 347)
        Me.lblOther.Name = "lblOther"
        Me.lblOther.Size = New System.Drawing.Size(101, 15)
        Me.lblOther.TabIndex = 5
        Me.lblOther.Text = "Other Adjustment"
        Me.lblOther.Visible = False
        '
        'lblAmount
        '
        Me.lblAmount.AutoSize = True
        Me.lblAmount.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lblAmount.Location = New System.Drawing.Point(13, 209)
        Me.lblAmount.Name = "lblAmount"
        Me.lblAmount.Size = New System.Drawing.Size(132, 15)
        Me.lblAmount.TabIndex = 2
        Me.lblAmount.Text = "Less: Amount Forfeited"
        '
        'lblCurrentYear
        '
        Me.lblCurrentYear.AutoSize = True
        Me.lblCurrentYear.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lblCurrentYear.Location = New System.Drawing.Point(12, 184)
        Me.lblCurrentYear.Name = "lblCurrentYear"
        Me.lblCurrentYear.Size = New System.Drawing.Size(95, 15)
        Me.lblCurrentYear.TabIndex = 1
        Me.lblCurrentYear.Text = "Current Year ITA"
        '
        'lblHistoricalAdj
        '
        Me.lblHistoricalAdj.AutoSize = True
        Me.lblHistoricalAdj.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lblHistoricalAdj.Location = New System.Drawing.Point(12, 58)
        Me.lblHistoricalAdj.Name = "lblHistoricalAdj"
        Me.lblHistoricalAdj.Size = New System.Drawing.Size(125, 15)
        Me.lblHistoricalAdj.TabIndex = 0
        Me.lblHistoricalAdj.Text = "Historical  Adjustment"
        '
        'pnlPeriod
        '
        Me.pnlPeriod.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlPeriod.Controls.Add(Me.cmbPeriod)
        Me.pnlPeriod.Controls.Add(Me.cmbYear)
        Me.pnlPeriod.Controls.Add(Me.lblPeriod)
        Me.pnlPeriod.Controls.Add(Me.lblYear)
        Me.pnlPeriod.Location = New System.Drawing.Point(17, 11)
        Me.pnlPeriod.Name = "pnlPeriod"
        Me.pnlPeriod.Size = New System.Drawing.Size(573, 33)
        Me.pnlPeriod.TabIndex = 13
        '
        'cmbPeriod
        '
        Me.cmbPeriod.BackColor = System.Drawing.Color.AliceBlue
        Me.cmbPeriod.FormattingEnabled = True
        Me.cmbPeriod.Location = New System.Drawing.Point(307, 8)
        Me.cmbPeriod.Name = "cmbPeriod"
        Me.cmbPeriod.Size = New System.Drawing.Size(121, 23)
        Me.cmbPeriod.TabIndex = 1
        Me.cmbPeriod.Tag = "FiscalMonth"
        '
        'cmbYear
        '
        Me.cmbYear.BackColor = System.Drawing.Color.AliceBlue
        Me.cmbYear.Enabled = False
        Me.cmbYear.FormattingEnabled = True
        Me.cmbYear.Location = New System.Drawing.Point(102, 8)
        Me.cmbYear.Name = "cmbYear"
        Me.cmbYear.Size = New System.Drawing.Size(121, 23)
        Me.cmbYear.TabIndex = 0
        Me.cmbYear.Tag = "FiscalYear"
        '
        'lblPeriod
        '
        Me.lblPeriod.AutoSize = True
        Me.lblPeriod.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPeriod.Location = New System.Drawing.Point(258, 11)
        Me.lblPeriod.Name = "lblPeriod"
        Me.lblPeriod.Size = New System.Drawing.Size(43, 15)
        Me.lblPeriod.TabIndex = 2
        Me.lblPeriod.Text = "Period"
        '
        'lblYear
        '
        Me.lblYear.AutoSize = True
        Me.lblYear.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblYear.Location = New System.Drawing.Point(11, 11)
        Me.lblYear.Name = "lblYear"
        Me.lblYear.Size = New System.Drawing.Size(85, 15)
        Me.lblYear.TabIndex = 0
        Me.lblYear.Text = "Financial Year"
        '
        'tsInvestmentTax
        '
        Me.tsInvestmentTax.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NewToolStripButton, Me.SaveToolStripButton, Me.DeleteToolStripButton, Me.toolStripSeparator, Me.toolStripSeparator1, Me.CloseToolStripButton, Me.HelpToolStripButton})
        Me.tsInvestmentTax.Location = New System.Drawing.Point(0, 0)
        Me.tsInvestmentTax.Name = "tsInvestmentTax"
        Me.tsInvestmentTax.Size = New System.Drawing.Size(606, 36)
        Me.tsInvestmentTax.TabIndex = 15
        Me.tsInvestmentTax.Text = "ToolStrip1"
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
        'tabInvestmentTaxAllowance
        '
        Me.tabInvestmentTaxAllowance.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tabInvestmentTaxAllowance.Controls.Add(Me.TabpSummary)
        Me.tabInvestmentTaxAllowance.Controls.Add(Me.TabNewInvestmentTaxAllowance)
        Me.tabInvestmentTaxAllowance.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.tabInvestmentTaxAllowance.Location = New System.Drawing.Point(0, 37)
        Me.tabInvestmentTaxAllowance.Name = "tabInvestmentTaxAllowance"
        Me.tabInvestmentTaxAllowance.SelectedIndex = 0
        Me.tabInvestmentTaxAllowance.Size = New System.Drawing.Size(609, 471)
        Me.tabInvestmentTaxAllowance.TabIndex = 16
        Me.tabInvestmentTaxAllowance.TabStop = False
        Me.tabInvestmentTaxAllowance.ToolBar = Me.tsInvestmentTax
        '
        'TabpSummary
        '
        Me.TabpSummary.Controls.Add(Me.dgInvestmentTaxAllowance)
        Me.TabpSummary.Location = New System.Drawing.Point(4, 24)
        Me.TabpSummary.Name = "TabpSummary"
        Me.TabpSummary.Padding = New System.Windows.Forms.Padding(3)
        Me.TabpSummary.Size = New System.Drawing.Size(601, 443)
        Me.TabpSummary.TabIndex = 0
        Me.TabpSummary.Text = "Summary"
        Me.TabpSummary.UseVisualStyleBackColor = True
        '
        'dgInvestmentTaxAllowance
        '
        Me.dgInvestmentTaxAllowance.AllowUserToAddRows = False
        Me.dgInvestmentTaxAllowance.AllowUserToDeleteRows = False
        Me.dgInvestmentTaxAllowance.AllowUserToResizeColumns = False
        Me.dgInvestmentTaxAllowance.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.White
        Me.dgInvestmentTaxAllowance.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgInvestmentTaxAllowance.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgInvestmentTaxAllowance.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.dgInvestmentTaxAllowance.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle24.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle24.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle24.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        DataGridViewCellStyle24.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle24.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle24.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle24.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgInvestmentTaxAllowance.DefaultCellStyle = DataGridViewCellStyle24
        Me.dgInvestmentTaxAllowance.Location = New System.Drawing.Point(6, 6)
        Me.dgInvestmentTaxAllowance.Name = "dgInvestmentTaxAllowance"
        Me.dgInvestmentTaxAllowance.ReadOnly = True
        Me.dgInvestmentTaxAllowance.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgInvestmentTaxAllowance.Size = New System.Drawing.Size(587, 425)
        Me.dgInvestmentTaxAllowance.TabIndex = 0
        '
        'TabNewInvestmentTaxAllowance
        '
        Me.TabNewInvestmentTaxAllowance.Controls.Add(Me.pnlDetails)
        Me.TabNewInvestmentTaxAllowance.Controls.Add(Me.pnlPeriod)
        Me.TabNewInvestmentTaxAllowance.Location = New System.Drawing.Point(4, 24)
        Me.TabNewInvestmentTaxAllowance.Name = "TabNewInvestmentTaxAllowance"
        Me.TabNewInvestmentTaxAllowance.Padding = New System.Windows.Forms.Padding(3)
        Me.TabNewInvestmentTaxAllowance.Size = New System.Drawing.Size(601, 443)
        Me.TabNewInvestmentTaxAllowance.TabIndex = 1
        Me.TabNewInvestmentTaxAllowance.Text = "Investment TaxAllowance Data Entry"
        Me.TabNewInvestmentTaxAllowance.UseVisualStyleBackColor = True
        '
        'Trx_InvestmentTaxAllowance
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(606, 499)
        Me.Controls.Add(Me.tabInvestmentTaxAllowance)
        Me.Controls.Add(Me.tsInvestmentTax)
        Me.Name = "Trx_InvestmentTaxAllowance"
        Me.Text = "Investment Tax Allowance (ITA) Schedule J-2-1"
        Me.pnlDetails.ResumeLayout(False)
        Me.pnlDetails.PerformLayout()
        Me.pnlPeriod.ResumeLayout(False)
        Me.pnlPeriod.PerformLayout()
        Me.tsInvestmentTax.ResumeLayout(False)
        Me.tsInvestmentTax.PerformLayout()
        Me.tabInvestmentTaxAllowance.ResumeLayout(False)
        Me.TabpSummary.ResumeLayout(False)
        CType(Me.dgInvestmentTaxAllowance, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabNewInvestmentTaxAllowance.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents pnlDetails As System.Windows.Forms.Panel
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtStatutory As FMergeControl.FMerge_NumberBox
    Friend WithEvents lblStatutory As System.Windows.Forms.Label
    Friend WithEvents txtBalBF As FMergeControl.FMerge_NumberBox
    Friend WithEvents lblBalBF As System.Windows.Forms.Label
    Friend WithEvents txtRemarks As FMergeControl.Fmerge_TextBox
    Friend WithEvents lblRemarks As System.Windows.Forms.Label
    Friend WithEvents txtUtilised As FMergeControl.FMerge_NumberBox
    Friend WithEvents txtOther As FMergeControl.FMerge_NumberBox
    Friend WithEvents txtAmount As FMergeControl.FMerge_NumberBox
    Friend WithEvents txtCurrentYear As FMergeControl.FMerge_NumberBox
    Friend WithEvents txtHistoricalAdj As FMergeControl.FMerge_NumberBox
    Friend WithEvents lblUtilised As System.Windows.Forms.Label
    Friend WithEvents lblOther As System.Windows.Forms.Label
    Friend WithEvents lblAmount As System.Windows.Forms.Label
    Friend WithEvents lblCurrentYear As System.Windows.Forms.Label
    Friend WithEvents lblHistoricalAdj As System.Windows.Forms.Label
    Friend WithEvents pnlPeriod As System.Windows.Forms.Panel
    Friend WithEvents cmbPeriod As FMergeControl.FMerge_ComboBox
    Friend WithEvents cmbYear As FMergeControl.FMerge_ComboBox
    Friend WithEvents lblYear As System.Windows.Forms.Label
    Friend WithEvents tsInvestmentTax As System.Windows.Forms.ToolStrip
    Friend WithEvents NewToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents SaveToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents DeleteToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents toolStripSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents toolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CloseToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents HelpToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents lblPeriod As System.Windows.Forms.Label
    Friend WithEvents TabpSummary As System.Windows.Forms.TabPage
    Friend WithEvents TabNewInvestmentTaxAllowance As System.Windows.Forms.TabPage
    Friend WithEvents dgInvestmentTaxAllowance As FMergeControl.FMerge_DataGridView
    Friend WithEvents tabInvestmentTaxAllowance As FMergeControl.FMerge_TabControl
    Friend WithEvents txtTotUtilised As FMergeControl.FMerge_NumberBox
    Friend WithEvents txtTotOther As FMergeControl.FMerge_NumberBox
    Friend WithEvents txtTotAmount As FMergeControl.FMerge_NumberBox
    Friend WithEvents txtTotCurrentYear As FMergeControl.FMerge_NumberBox
    Friend WithEvents txtBFUtilised As FMergeControl.FMerge_NumberBox
    Friend WithEvents txtBFOther As FMergeControl.FMerge_NumberBox
    Friend WithEvents txtBFAmount As FMergeControl.FMerge_NumberBox
    Friend WithEvents txtBFCurrentYear As FMergeControl.FMerge_NumberBox
    Friend WithEvents txtGroupTot3 As FMergeControl.FMerge_NumberBox
    Friend WithEvents txtGroupTot2 As FMergeControl.FMerge_NumberBox
    Friend WithEvents txtGroupTot1 As FMergeControl.FMerge_NumberBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
End Class
