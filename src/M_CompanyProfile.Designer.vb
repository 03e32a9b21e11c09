<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class M_CompanyProfile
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(M_CompanyProfile))
        Me.ToolStripContainer1 = New FMergeControl.FMerge_ToolStripContainer
        Me.pnlFormBG = New FMergeControl.FMerge_Panel
        Me.txtAuditFile = New FMergeControl.FMerge_TextboxThm
        Me.txtCurrentYear = New FMergeControl.FMerge_TextboxThm
        Me.cmbTransType = New FMergeControl.FMerge_ComboBoxThm
        Me.TabControl1 = New FMergeControl.FMerge_TabControl(Me.components)
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.txtAccountInCharge = New FMergeControl.FMerge_TextboxThm
        Me.txtFinancialController = New FMergeControl.FMerge_TextboxThm
        Me.txtAccountExecutive = New FMergeControl.FMerge_TextboxThm
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.mskFaxNo = New FMergeControl.FMerge_TextboxThm
        Me.mskTelephone = New FMergeControl.FMerge_TextboxThm
        Me.txtAddress1 = New FMergeControl.FMerge_TextboxThm
        Me.TabPage3 = New System.Windows.Forms.TabPage
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.chkUOCA = New FMergeControl.FMerge_CheckBoxThm
        Me.chkCAS = New FMergeControl.FMerge_CheckBoxThm
        Me.chkIAA = New FMergeControl.FMerge_CheckBoxThm
        Me.chkQANDNONQ = New FMergeControl.FMerge_CheckBoxThm
        Me.chkNDETD = New FMergeControl.FMerge_CheckBoxThm
        Me.chkRA = New FMergeControl.FMerge_CheckBoxThm
        Me.chkDITD = New FMergeControl.FMerge_CheckBoxThm
        Me.chkCAD = New FMergeControl.FMerge_CheckBoxThm
        Me.chkITA = New FMergeControl.FMerge_CheckBoxThm
        Me.chkNBID = New FMergeControl.FMerge_CheckBoxThm
        Me.chkDEUG = New FMergeControl.FMerge_CheckBoxThm
        Me.TabPage4 = New System.Windows.Forms.TabPage
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.chkYear = New FMergeControl.FMerge_CheckBoxThm
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.chkDTANR = New FMergeControl.FMerge_CheckBoxThm
        Me.chkIEQ = New FMergeControl.FMerge_CheckBoxThm
        Me.chkSec108 = New FMergeControl.FMerge_CheckBoxThm
        Me.chkCTLA = New FMergeControl.FMerge_CheckBoxThm
        Me.chkBL = New FMergeControl.FMerge_CheckBoxThm
        Me.chkFLC = New FMergeControl.FMerge_CheckBoxThm
        Me.TabPage5 = New System.Windows.Forms.TabPage
        Me.GroupBox7 = New System.Windows.Forms.GroupBox
        Me.ChkDepDisposal = New FMergeControl.FMerge_CheckBoxThm
        Me.ChkDepAsset = New FMergeControl.FMerge_CheckBoxThm
        Me.numDepValue2 = New FMergeControl.FMerge_NumberBoxThm
        Me.Label1 = New System.Windows.Forms.Label
        Me.numDepValue1 = New FMergeControl.FMerge_NumberBoxThm
        Me.numCAValue2 = New FMergeControl.FMerge_NumberBoxThm
        Me.lblDivide = New System.Windows.Forms.Label
        Me.numCAValue1 = New FMergeControl.FMerge_NumberBoxThm
        Me.TabPage6 = New System.Windows.Forms.TabPage
        Me.GroupBox6 = New System.Windows.Forms.GroupBox
        Me.ChkAllCADetail = New FMergeControl.FMerge_CheckBoxThm
        Me.ChkAllQualifying = New FMergeControl.FMerge_CheckBoxThm
        Me.txtCompanyNo = New FMergeControl.FMerge_TextboxThm
        Me.txtCompanyName = New FMergeControl.FMerge_TextboxThm
        Me.tsToolbar = New FMergeControl.FMerge_ToolStrip
        Me.NewToolStripButton = New FMergeControl.FMerge_ToolStripButton
        Me.SaveToolStripButton = New FMergeControl.FMerge_ToolStripButton
        Me.DeleteToolStripButton = New FMergeControl.FMerge_ToolStripButton
        Me.toolStripSeparator = New System.Windows.Forms.ToolStripSeparator
        Me.toolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.CloseToolStripButton = New FMergeControl.FMerge_ToolStripButton
        Me.HelpToolStripButton = New FMergeControl.FMerge_ToolStripButton
        Me.ErrorProvider = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.FMerge_CheckBoxThm1 = New FMergeControl.FMerge_CheckBoxThm
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.FMerge_CheckBoxThm2 = New FMergeControl.FMerge_CheckBoxThm
        Me.FMerge_CheckBoxThm3 = New FMergeControl.FMerge_CheckBoxThm
        Me.FMerge_CheckBoxThm4 = New FMergeControl.FMerge_CheckBoxThm
        Me.FMerge_CheckBoxThm5 = New FMergeControl.FMerge_CheckBoxThm
        Me.FMerge_CheckBoxThm6 = New FMergeControl.FMerge_CheckBoxThm
        Me.FMerge_CheckBoxThm7 = New FMergeControl.FMerge_CheckBoxThm
        Me.ToolStripContainer1.ContentPanel.SuspendLayout()
        Me.ToolStripContainer1.TopToolStripPanel.SuspendLayout()
        Me.ToolStripContainer1.SuspendLayout()
        Me.pnlFormBG.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.TabPage5.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.TabPage6.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.tsToolbar.SuspendLayout()
        CType(Me.ErrorProvider, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStripContainer1
        '
        Me.ToolStripContainer1.ContentPanel.AutoScroll = True
        Me.ToolStripContainer1.ContentPanel.Controls.Add(Me.pnlFormBG)
        Me.ToolStripContainer1.ContentPanel.Size = New System.Drawing.Size(542, 518)
        Me.ToolStripContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ToolStripContainer1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStripContainer1.Name = "ToolStripContainer1"
        Me.ToolStripContainer1.Size = New System.Drawing.Size(542, 554)
        Me.ToolStripContainer1.TabIndex = 2
        Me.ToolStripContainer1.Text = "ToolStripContainer1"
        '
        'ToolStripContainer1.TopToolStripPanel
        '
        Me.ToolStripContainer1.TopToolStripPanel.BackColor = System.Drawing.SystemColors.Control
        Me.ToolStripContainer1.TopToolStripPanel.Controls.Add(Me.tsToolbar)
        '
        'pnlFormBG
        '
        Me.pnlFormBG.BackColor = System.Drawing.Color.Empty
        Me.pnlFormBG.BackColor2 = System.Drawing.Color.Empty
        Me.pnlFormBG.Controls.Add(Me.txtAuditFile)
        Me.pnlFormBG.Controls.Add(Me.txtCurrentYear)
        Me.pnlFormBG.Controls.Add(Me.cmbTransType)
        Me.pnlFormBG.Controls.Add(Me.TabControl1)
        Me.pnlFormBG.Controls.Add(Me.txtCompanyNo)
        Me.pnlFormBG.Controls.Add(Me.txtCompanyName)
        Me.pnlFormBG.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlFormBG.Location = New System.Drawing.Point(0, 0)
        Me.pnlFormBG.Name = "pnlFormBG"
        Me.pnlFormBG.Size = New System.Drawing.Size(542, 518)
        Me.pnlFormBG.TabIndex = 0
        '
        'txtAuditFile
        '
        Me.txtAuditFile.BackColor = System.Drawing.Color.Empty
        Me.txtAuditFile.BackColor2 = System.Drawing.Color.Empty
        Me.txtAuditFile.DataType = Nothing
        Me.txtAuditFile.DecimalPoint = CType(0, Short)
        Me.txtAuditFile.LabelText = "Audit File           "
        Me.txtAuditFile.Location = New System.Drawing.Point(16, 102)
        Me.txtAuditFile.MaxLength = 32767
        Me.txtAuditFile.Multiline = False
        Me.txtAuditFile.Name = "txtAuditFile"
        Me.txtAuditFile.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txtAuditFile.Size = New System.Drawing.Size(459, 27)
        Me.txtAuditFile.TabIndex = 3
        Me.txtAuditFile.Tag = "AuditFile"
        '
        'txtCurrentYear
        '
        Me.txtCurrentYear.BackColor = System.Drawing.Color.Empty
        Me.txtCurrentYear.BackColor2 = System.Drawing.Color.Empty
        Me.txtCurrentYear.DataType = Nothing
        Me.txtCurrentYear.DecimalPoint = CType(0, Short)
        Me.txtCurrentYear.Enabled = False
        Me.txtCurrentYear.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtCurrentYear.LabelText = "Current Year     "
        Me.txtCurrentYear.Location = New System.Drawing.Point(16, 3)
        Me.txtCurrentYear.MaxLength = 32767
        Me.txtCurrentYear.Multiline = False
        Me.txtCurrentYear.Name = "txtCurrentYear"
        Me.txtCurrentYear.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txtCurrentYear.Size = New System.Drawing.Size(459, 27)
        Me.txtCurrentYear.TabIndex = 0
        Me.txtCurrentYear.Tag = "CurrentYear"
        '
        'cmbTransType
        '
        Me.cmbTransType.BackColor = System.Drawing.Color.Empty
        Me.cmbTransType.BackColor2 = System.Drawing.Color.Empty
        Me.cmbTransType.DataSource = Nothing
        Me.cmbTransType.DisplayMember = ""
        Me.cmbTransType.DropDownStyle = FMergeControl.FMerge_ComboBoxThm.DropDwonStyle.DropDownList
        Me.cmbTransType.Enabled = False
        Me.cmbTransType.FormattingEnabled = False
        Me.cmbTransType.LabelText = "Transaction Type"
        Me.cmbTransType.Location = New System.Drawing.Point(16, 135)
        Me.cmbTransType.Name = "cmbTransType"
        Me.cmbTransType.SelectedText = ""
        Me.cmbTransType.SelectedValue = Nothing
        Me.cmbTransType.Size = New System.Drawing.Size(266, 30)
        Me.cmbTransType.TabIndex = 4
        Me.cmbTransType.Tag = "Description"
        Me.cmbTransType.ValueMember = ""
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Controls.Add(Me.TabPage5)
        Me.TabControl1.Controls.Add(Me.TabPage6)
        Me.TabControl1.Location = New System.Drawing.Point(12, 171)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(527, 344)
        Me.TabControl1.TabIndex = 25
        Me.TabControl1.TabStop = False
        Me.TabControl1.ToolBar = Nothing
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.txtAccountInCharge)
        Me.TabPage1.Controls.Add(Me.txtFinancialController)
        Me.TabPage1.Controls.Add(Me.txtAccountExecutive)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(519, 318)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Person In Charge"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'txtAccountInCharge
        '
        Me.txtAccountInCharge.BackColor = System.Drawing.Color.Empty
        Me.txtAccountInCharge.BackColor2 = System.Drawing.Color.Empty
        Me.txtAccountInCharge.DataType = Nothing
        Me.txtAccountInCharge.DecimalPoint = CType(0, Short)
        Me.txtAccountInCharge.LabelText = "Accountant In Charge"
        Me.txtAccountInCharge.Location = New System.Drawing.Point(6, 5)
        Me.txtAccountInCharge.MaxLength = 32767
        Me.txtAccountInCharge.Multiline = False
        Me.txtAccountInCharge.Name = "txtAccountInCharge"
        Me.txtAccountInCharge.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txtAccountInCharge.Size = New System.Drawing.Size(435, 27)
        Me.txtAccountInCharge.TabIndex = 5
        Me.txtAccountInCharge.Tag = "AccountantInCharge"
        '
        'txtFinancialController
        '
        Me.txtFinancialController.BackColor = System.Drawing.Color.Empty
        Me.txtFinancialController.BackColor2 = System.Drawing.Color.Empty
        Me.txtFinancialController.DataType = Nothing
        Me.txtFinancialController.DecimalPoint = CType(0, Short)
        Me.txtFinancialController.LabelText = "Financial Controller     "
        Me.txtFinancialController.Location = New System.Drawing.Point(6, 71)
        Me.txtFinancialController.MaxLength = 32767
        Me.txtFinancialController.Multiline = False
        Me.txtFinancialController.Name = "txtFinancialController"
        Me.txtFinancialController.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txtFinancialController.Size = New System.Drawing.Size(435, 27)
        Me.txtFinancialController.TabIndex = 7
        Me.txtFinancialController.Tag = "FinancialController"
        '
        'txtAccountExecutive
        '
        Me.txtAccountExecutive.BackColor = System.Drawing.Color.Empty
        Me.txtAccountExecutive.BackColor2 = System.Drawing.Color.Empty
        Me.txtAccountExecutive.DataType = Nothing
        Me.txtAccountExecutive.DecimalPoint = CType(0, Short)
        Me.txtAccountExecutive.LabelText = "Account Executive     "
        Me.txtAccountExecutive.Location = New System.Drawing.Point(6, 38)
        Me.txtAccountExecutive.MaxLength = 32767
        Me.txtAccountExecutive.Multiline = False
        Me.txtAccountExecutive.Name = "txtAccountExecutive"
        Me.txtAccountExecutive.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txtAccountExecutive.Size = New System.Drawing.Size(435, 27)
        Me.txtAccountExecutive.TabIndex = 6
        Me.txtAccountExecutive.Tag = "AccountsExecutive"
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.mskFaxNo)
        Me.TabPage2.Controls.Add(Me.mskTelephone)
        Me.TabPage2.Controls.Add(Me.txtAddress1)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(519, 318)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Contact Information"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'mskFaxNo
        '
        Me.mskFaxNo.BackColor = System.Drawing.Color.Empty
        Me.mskFaxNo.BackColor2 = System.Drawing.Color.Empty
        Me.mskFaxNo.DataType = Nothing
        Me.mskFaxNo.DecimalPoint = CType(0, Short)
        Me.mskFaxNo.LabelText = "Fax No             "
        Me.mskFaxNo.Location = New System.Drawing.Point(12, 190)
        Me.mskFaxNo.MaxLength = 32767
        Me.mskFaxNo.Multiline = False
        Me.mskFaxNo.Name = "mskFaxNo"
        Me.mskFaxNo.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.mskFaxNo.Size = New System.Drawing.Size(253, 27)
        Me.mskFaxNo.TabIndex = 10
        Me.mskFaxNo.Tag = "FaxNo"
        '
        'mskTelephone
        '
        Me.mskTelephone.BackColor = System.Drawing.Color.Empty
        Me.mskTelephone.BackColor2 = System.Drawing.Color.Empty
        Me.mskTelephone.DataType = Nothing
        Me.mskTelephone.DecimalPoint = CType(0, Short)
        Me.mskTelephone.LabelText = "Telephone No  "
        Me.mskTelephone.Location = New System.Drawing.Point(12, 157)
        Me.mskTelephone.MaxLength = 32767
        Me.mskTelephone.Multiline = False
        Me.mskTelephone.Name = "mskTelephone"
        Me.mskTelephone.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.mskTelephone.Size = New System.Drawing.Size(253, 27)
        Me.mskTelephone.TabIndex = 9
        Me.mskTelephone.Tag = "TelephoneNo"
        '
        'txtAddress1
        '
        Me.txtAddress1.BackColor = System.Drawing.Color.Empty
        Me.txtAddress1.BackColor2 = System.Drawing.Color.Empty
        Me.txtAddress1.DataType = Nothing
        Me.txtAddress1.DecimalPoint = CType(0, Short)
        Me.txtAddress1.LabelText = "Address            "
        Me.txtAddress1.Location = New System.Drawing.Point(12, 16)
        Me.txtAddress1.MaxLength = 32767
        Me.txtAddress1.Multiline = True
        Me.txtAddress1.Name = "txtAddress1"
        Me.txtAddress1.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txtAddress1.Size = New System.Drawing.Size(447, 135)
        Me.txtAddress1.TabIndex = 8
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.GroupBox1)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(519, 318)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Data Lock I"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.chkUOCA)
        Me.GroupBox1.Controls.Add(Me.chkCAS)
        Me.GroupBox1.Controls.Add(Me.chkIAA)
        Me.GroupBox1.Controls.Add(Me.chkQANDNONQ)
        Me.GroupBox1.Controls.Add(Me.chkNDETD)
        Me.GroupBox1.Controls.Add(Me.chkRA)
        Me.GroupBox1.Controls.Add(Me.chkDITD)
        Me.GroupBox1.Controls.Add(Me.chkCAD)
        Me.GroupBox1.Controls.Add(Me.chkITA)
        Me.GroupBox1.Controls.Add(Me.chkNBID)
        Me.GroupBox1.Controls.Add(Me.chkDEUG)
        Me.GroupBox1.Location = New System.Drawing.Point(7, 6)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(492, 306)
        Me.GroupBox1.TabIndex = 13
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Historical Adjustment Data Lock"
        '
        'chkUOCA
        '
        Me.chkUOCA.AutoSize = True
        Me.chkUOCA.BackColor = System.Drawing.Color.Empty
        Me.chkUOCA.BackColor2 = System.Drawing.Color.Empty
        Me.chkUOCA.CheckAlign = FMergeControl.FMerge_CheckBoxThm.Align.MiddelLeft
        Me.chkUOCA.Checked = False
        Me.chkUOCA.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkUOCA.LabelText = "Utilisation of capital Allowance "
        Me.chkUOCA.Location = New System.Drawing.Point(11, 270)
        Me.chkUOCA.Name = "chkUOCA"
        Me.chkUOCA.Size = New System.Drawing.Size(401, 25)
        Me.chkUOCA.TabIndex = 21
        Me.chkUOCA.UseVisualStyleBackColor = False
        '
        'chkCAS
        '
        Me.chkCAS.AutoSize = True
        Me.chkCAS.BackColor = System.Drawing.Color.Empty
        Me.chkCAS.BackColor2 = System.Drawing.Color.Empty
        Me.chkCAS.CheckAlign = FMergeControl.FMerge_CheckBoxThm.Align.MiddelLeft
        Me.chkCAS.Checked = False
        Me.chkCAS.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkCAS.LabelText = "Capital Allowance Data Entry (Summary)"
        Me.chkCAS.Location = New System.Drawing.Point(11, 244)
        Me.chkCAS.Name = "chkCAS"
        Me.chkCAS.Size = New System.Drawing.Size(401, 25)
        Me.chkCAS.TabIndex = 20
        Me.chkCAS.UseVisualStyleBackColor = False
        '
        'chkIAA
        '
        Me.chkIAA.AutoSize = True
        Me.chkIAA.BackColor = System.Drawing.Color.Empty
        Me.chkIAA.BackColor2 = System.Drawing.Color.Empty
        Me.chkIAA.CheckAlign = FMergeControl.FMerge_CheckBoxThm.Align.MiddelLeft
        Me.chkIAA.Checked = False
        Me.chkIAA.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkIAA.LabelText = "Industrial Adjustment Allowances"
        Me.chkIAA.Location = New System.Drawing.Point(11, 144)
        Me.chkIAA.Name = "chkIAA"
        Me.chkIAA.Size = New System.Drawing.Size(401, 25)
        Me.chkIAA.TabIndex = 16
        Me.chkIAA.UseVisualStyleBackColor = False
        '
        'chkQANDNONQ
        '
        Me.chkQANDNONQ.AutoSize = True
        Me.chkQANDNONQ.BackColor = System.Drawing.Color.Empty
        Me.chkQANDNONQ.BackColor2 = System.Drawing.Color.Empty
        Me.chkQANDNONQ.CheckAlign = FMergeControl.FMerge_CheckBoxThm.Align.MiddelLeft
        Me.chkQANDNONQ.Checked = False
        Me.chkQANDNONQ.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkQANDNONQ.LabelText = "Qualifying/NonQualifying-(Opening Balance Adjustments/Additions)"
        Me.chkQANDNONQ.Location = New System.Drawing.Point(11, 19)
        Me.chkQANDNONQ.Name = "chkQANDNONQ"
        Me.chkQANDNONQ.Size = New System.Drawing.Size(401, 25)
        Me.chkQANDNONQ.TabIndex = 11
        Me.chkQANDNONQ.UseVisualStyleBackColor = False
        '
        'chkNDETD
        '
        Me.chkNDETD.AutoSize = True
        Me.chkNDETD.BackColor = System.Drawing.Color.Empty
        Me.chkNDETD.BackColor2 = System.Drawing.Color.Empty
        Me.chkNDETD.CheckAlign = FMergeControl.FMerge_CheckBoxThm.Align.MiddelLeft
        Me.chkNDETD.Checked = False
        Me.chkNDETD.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkNDETD.LabelText = "Non-Deductible Expenses (Temporary Difference) "
        Me.chkNDETD.Location = New System.Drawing.Point(11, 44)
        Me.chkNDETD.Name = "chkNDETD"
        Me.chkNDETD.Size = New System.Drawing.Size(401, 25)
        Me.chkNDETD.TabIndex = 12
        Me.chkNDETD.UseVisualStyleBackColor = False
        '
        'chkRA
        '
        Me.chkRA.AutoSize = True
        Me.chkRA.BackColor = System.Drawing.Color.Empty
        Me.chkRA.BackColor2 = System.Drawing.Color.Empty
        Me.chkRA.CheckAlign = FMergeControl.FMerge_CheckBoxThm.Align.MiddelLeft
        Me.chkRA.Checked = False
        Me.chkRA.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkRA.LabelText = "Reinvestment Allowance"
        Me.chkRA.Location = New System.Drawing.Point(11, 169)
        Me.chkRA.Name = "chkRA"
        Me.chkRA.Size = New System.Drawing.Size(401, 25)
        Me.chkRA.TabIndex = 17
        Me.chkRA.UseVisualStyleBackColor = False
        '
        'chkDITD
        '
        Me.chkDITD.AutoSize = True
        Me.chkDITD.BackColor = System.Drawing.Color.Empty
        Me.chkDITD.BackColor2 = System.Drawing.Color.Empty
        Me.chkDITD.CheckAlign = FMergeControl.FMerge_CheckBoxThm.Align.MiddelLeft
        Me.chkDITD.Checked = False
        Me.chkDITD.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkDITD.LabelText = "Deferred Income (Temporary Difference) "
        Me.chkDITD.Location = New System.Drawing.Point(11, 69)
        Me.chkDITD.Name = "chkDITD"
        Me.chkDITD.Size = New System.Drawing.Size(401, 25)
        Me.chkDITD.TabIndex = 13
        Me.chkDITD.UseVisualStyleBackColor = False
        '
        'chkCAD
        '
        Me.chkCAD.AutoSize = True
        Me.chkCAD.BackColor = System.Drawing.Color.Empty
        Me.chkCAD.BackColor2 = System.Drawing.Color.Empty
        Me.chkCAD.CheckAlign = FMergeControl.FMerge_CheckBoxThm.Align.MiddelLeft
        Me.chkCAD.Checked = False
        Me.chkCAD.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkCAD.LabelText = "Capital Allowance Data Entry (Detail)"
        Me.chkCAD.Location = New System.Drawing.Point(11, 219)
        Me.chkCAD.Name = "chkCAD"
        Me.chkCAD.Size = New System.Drawing.Size(401, 25)
        Me.chkCAD.TabIndex = 19
        Me.chkCAD.UseVisualStyleBackColor = False
        '
        'chkITA
        '
        Me.chkITA.AutoSize = True
        Me.chkITA.BackColor = System.Drawing.Color.Empty
        Me.chkITA.BackColor2 = System.Drawing.Color.Empty
        Me.chkITA.CheckAlign = FMergeControl.FMerge_CheckBoxThm.Align.MiddelLeft
        Me.chkITA.Checked = False
        Me.chkITA.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkITA.LabelText = "Investment Tax Allowance"
        Me.chkITA.Location = New System.Drawing.Point(11, 194)
        Me.chkITA.Name = "chkITA"
        Me.chkITA.Size = New System.Drawing.Size(401, 25)
        Me.chkITA.TabIndex = 18
        Me.chkITA.UseVisualStyleBackColor = False
        '
        'chkNBID
        '
        Me.chkNBID.AutoSize = True
        Me.chkNBID.BackColor = System.Drawing.Color.Empty
        Me.chkNBID.BackColor2 = System.Drawing.Color.Empty
        Me.chkNBID.CheckAlign = FMergeControl.FMerge_CheckBoxThm.Align.MiddelLeft
        Me.chkNBID.Checked = False
        Me.chkNBID.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkNBID.LabelText = "Non-Business Income "
        Me.chkNBID.Location = New System.Drawing.Point(11, 119)
        Me.chkNBID.Name = "chkNBID"
        Me.chkNBID.Size = New System.Drawing.Size(401, 25)
        Me.chkNBID.TabIndex = 15
        Me.chkNBID.UseVisualStyleBackColor = False
        '
        'chkDEUG
        '
        Me.chkDEUG.AutoSize = True
        Me.chkDEUG.BackColor = System.Drawing.Color.Empty
        Me.chkDEUG.BackColor2 = System.Drawing.Color.Empty
        Me.chkDEUG.CheckAlign = FMergeControl.FMerge_CheckBoxThm.Align.MiddelLeft
        Me.chkDEUG.Checked = False
        Me.chkDEUG.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkDEUG.LabelText = "Deferred Expenditure/Unrealized Gains (Temporary Difference)"
        Me.chkDEUG.Location = New System.Drawing.Point(11, 94)
        Me.chkDEUG.Name = "chkDEUG"
        Me.chkDEUG.Size = New System.Drawing.Size(401, 25)
        Me.chkDEUG.TabIndex = 14
        Me.chkDEUG.UseVisualStyleBackColor = False
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.GroupBox3)
        Me.TabPage4.Controls.Add(Me.GroupBox2)
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage4.Size = New System.Drawing.Size(519, 318)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "Data Lock II"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox3.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox3.Controls.Add(Me.chkYear)
        Me.GroupBox3.Location = New System.Drawing.Point(6, 192)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(482, 120)
        Me.GroupBox3.TabIndex = 15
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Previous Year Data Lock"
        Me.GroupBox3.Visible = False
        '
        'chkYear
        '
        Me.chkYear.AutoSize = True
        Me.chkYear.BackColor = System.Drawing.Color.Empty
        Me.chkYear.BackColor2 = System.Drawing.Color.Empty
        Me.chkYear.CheckAlign = FMergeControl.FMerge_CheckBoxThm.Align.MiddelLeft
        Me.chkYear.Checked = False
        Me.chkYear.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkYear.LabelText = "Previous Year Data"
        Me.chkYear.Location = New System.Drawing.Point(10, 19)
        Me.chkYear.Name = "chkYear"
        Me.chkYear.Size = New System.Drawing.Size(445, 27)
        Me.chkYear.TabIndex = 23
        Me.chkYear.UseVisualStyleBackColor = False
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox2.Controls.Add(Me.chkDTANR)
        Me.GroupBox2.Controls.Add(Me.chkIEQ)
        Me.GroupBox2.Controls.Add(Me.chkSec108)
        Me.GroupBox2.Controls.Add(Me.chkCTLA)
        Me.GroupBox2.Controls.Add(Me.chkBL)
        Me.GroupBox2.Controls.Add(Me.chkFLC)
        Me.GroupBox2.Location = New System.Drawing.Point(6, 7)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(482, 185)
        Me.GroupBox2.TabIndex = 14
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Historical Adjustment Data Lock"
        '
        'chkDTANR
        '
        Me.chkDTANR.AutoSize = True
        Me.chkDTANR.BackColor = System.Drawing.Color.Empty
        Me.chkDTANR.BackColor2 = System.Drawing.Color.Empty
        Me.chkDTANR.CheckAlign = FMergeControl.FMerge_CheckBoxThm.Align.MiddelLeft
        Me.chkDTANR.Checked = False
        Me.chkDTANR.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkDTANR.LabelText = "Deferred Tax Assets Not Recognized"
        Me.chkDTANR.Location = New System.Drawing.Point(10, 142)
        Me.chkDTANR.Name = "chkDTANR"
        Me.chkDTANR.Size = New System.Drawing.Size(445, 23)
        Me.chkDTANR.TabIndex = 25
        Me.chkDTANR.UseVisualStyleBackColor = False
        '
        'chkIEQ
        '
        Me.chkIEQ.AutoSize = True
        Me.chkIEQ.BackColor = System.Drawing.Color.Empty
        Me.chkIEQ.BackColor2 = System.Drawing.Color.Empty
        Me.chkIEQ.CheckAlign = FMergeControl.FMerge_CheckBoxThm.Align.MiddelLeft
        Me.chkIEQ.Checked = False
        Me.chkIEQ.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkIEQ.LabelText = "Items with Equity Component"
        Me.chkIEQ.Location = New System.Drawing.Point(10, 117)
        Me.chkIEQ.Name = "chkIEQ"
        Me.chkIEQ.Size = New System.Drawing.Size(445, 23)
        Me.chkIEQ.TabIndex = 24
        Me.chkIEQ.UseVisualStyleBackColor = False
        '
        'chkSec108
        '
        Me.chkSec108.AutoSize = True
        Me.chkSec108.BackColor = System.Drawing.Color.Empty
        Me.chkSec108.BackColor2 = System.Drawing.Color.Empty
        Me.chkSec108.CheckAlign = FMergeControl.FMerge_CheckBoxThm.Align.MiddelLeft
        Me.chkSec108.Checked = False
        Me.chkSec108.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkSec108.LabelText = "Section 108 Tax Credit"
        Me.chkSec108.Location = New System.Drawing.Point(10, 91)
        Me.chkSec108.Name = "chkSec108"
        Me.chkSec108.Size = New System.Drawing.Size(445, 23)
        Me.chkSec108.TabIndex = 23
        Me.chkSec108.UseVisualStyleBackColor = False
        '
        'chkCTLA
        '
        Me.chkCTLA.AutoSize = True
        Me.chkCTLA.BackColor = System.Drawing.Color.Empty
        Me.chkCTLA.BackColor2 = System.Drawing.Color.Empty
        Me.chkCTLA.CheckAlign = FMergeControl.FMerge_CheckBoxThm.Align.MiddelLeft
        Me.chkCTLA.Checked = False
        Me.chkCTLA.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkCTLA.LabelText = "Current Taxation Liabilities/(Assets) - Opening Balance Adjustments"
        Me.chkCTLA.Location = New System.Drawing.Point(10, 67)
        Me.chkCTLA.Name = "chkCTLA"
        Me.chkCTLA.Size = New System.Drawing.Size(445, 23)
        Me.chkCTLA.TabIndex = 22
        Me.chkCTLA.UseVisualStyleBackColor = False
        '
        'chkBL
        '
        Me.chkBL.AutoSize = True
        Me.chkBL.BackColor = System.Drawing.Color.Empty
        Me.chkBL.BackColor2 = System.Drawing.Color.Empty
        Me.chkBL.CheckAlign = FMergeControl.FMerge_CheckBoxThm.Align.MiddelLeft
        Me.chkBL.Checked = False
        Me.chkBL.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkBL.LabelText = "Business Loss Data Entry"
        Me.chkBL.Location = New System.Drawing.Point(10, 44)
        Me.chkBL.Name = "chkBL"
        Me.chkBL.Size = New System.Drawing.Size(445, 23)
        Me.chkBL.TabIndex = 21
        Me.chkBL.UseVisualStyleBackColor = False
        '
        'chkFLC
        '
        Me.chkFLC.AutoSize = True
        Me.chkFLC.BackColor = System.Drawing.Color.Empty
        Me.chkFLC.BackColor2 = System.Drawing.Color.Empty
        Me.chkFLC.CheckAlign = FMergeControl.FMerge_CheckBoxThm.Align.MiddelLeft
        Me.chkFLC.Checked = False
        Me.chkFLC.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkFLC.LabelText = "Finance Lease Creditors-Opening Balance Adjustments / Additions"
        Me.chkFLC.Location = New System.Drawing.Point(10, 19)
        Me.chkFLC.Name = "chkFLC"
        Me.chkFLC.Size = New System.Drawing.Size(445, 23)
        Me.chkFLC.TabIndex = 20
        Me.chkFLC.UseVisualStyleBackColor = False
        '
        'TabPage5
        '
        Me.TabPage5.Controls.Add(Me.GroupBox7)
        Me.TabPage5.Location = New System.Drawing.Point(4, 22)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage5.Size = New System.Drawing.Size(519, 318)
        Me.TabPage5.TabIndex = 4
        Me.TabPage5.Text = "Configuration"
        Me.TabPage5.UseVisualStyleBackColor = True
        '
        'GroupBox7
        '
        Me.GroupBox7.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox7.Controls.Add(Me.ChkDepDisposal)
        Me.GroupBox7.Controls.Add(Me.ChkDepAsset)
        Me.GroupBox7.Controls.Add(Me.numDepValue2)
        Me.GroupBox7.Controls.Add(Me.Label1)
        Me.GroupBox7.Controls.Add(Me.numDepValue1)
        Me.GroupBox7.Controls.Add(Me.numCAValue2)
        Me.GroupBox7.Controls.Add(Me.lblDivide)
        Me.GroupBox7.Controls.Add(Me.numCAValue1)
        Me.GroupBox7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox7.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(513, 312)
        Me.GroupBox7.TabIndex = 16
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "Formula Setting"
        '
        'ChkDepDisposal
        '
        Me.ChkDepDisposal.AutoSize = True
        Me.ChkDepDisposal.BackColor = System.Drawing.Color.Empty
        Me.ChkDepDisposal.BackColor2 = System.Drawing.Color.Empty
        Me.ChkDepDisposal.CheckAlign = FMergeControl.FMerge_CheckBoxThm.Align.MiddelLeft
        Me.ChkDepDisposal.Checked = False
        Me.ChkDepDisposal.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkDepDisposal.LabelText = "Full depreciation is provided for the period in which the assets is disposed"
        Me.ChkDepDisposal.Location = New System.Drawing.Point(23, 122)
        Me.ChkDepDisposal.Name = "ChkDepDisposal"
        Me.ChkDepDisposal.Size = New System.Drawing.Size(445, 24)
        Me.ChkDepDisposal.TabIndex = 23
        Me.ChkDepDisposal.UseVisualStyleBackColor = False
        '
        'ChkDepAsset
        '
        Me.ChkDepAsset.AutoSize = True
        Me.ChkDepAsset.BackColor = System.Drawing.Color.Empty
        Me.ChkDepAsset.BackColor2 = System.Drawing.Color.Empty
        Me.ChkDepAsset.CheckAlign = FMergeControl.FMerge_CheckBoxThm.Align.MiddelLeft
        Me.ChkDepAsset.Checked = False
        Me.ChkDepAsset.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkDepAsset.LabelText = "Full depreciation is provided for the period in which the assets is acquired"
        Me.ChkDepAsset.Location = New System.Drawing.Point(23, 93)
        Me.ChkDepAsset.Name = "ChkDepAsset"
        Me.ChkDepAsset.Size = New System.Drawing.Size(445, 23)
        Me.ChkDepAsset.TabIndex = 22
        Me.ChkDepAsset.UseVisualStyleBackColor = False
        '
        'numDepValue2
        '
        Me.numDepValue2.BackColor = System.Drawing.Color.Empty
        Me.numDepValue2.BackColor2 = System.Drawing.Color.Empty
        Me.numDepValue2.DataType = "integer"
        Me.numDepValue2.DecimalPoint = CType(0, Short)
        Me.numDepValue2.LabelText = ""
        Me.numDepValue2.Location = New System.Drawing.Point(240, 60)
        Me.numDepValue2.MaxLength = 32767
        Me.numDepValue2.Multiline = False
        Me.numDepValue2.Name = "numDepValue2"
        Me.numDepValue2.Size = New System.Drawing.Size(54, 27)
        Me.numDepValue2.TabIndex = 27
        Me.numDepValue2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label1.Location = New System.Drawing.Point(222, 60)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(15, 24)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "/"
        '
        'numDepValue1
        '
        Me.numDepValue1.BackColor = System.Drawing.Color.Empty
        Me.numDepValue1.BackColor2 = System.Drawing.Color.Empty
        Me.numDepValue1.DataType = "integer"
        Me.numDepValue1.DecimalPoint = CType(0, Short)
        Me.numDepValue1.LabelText = "Depreciation Rate Factor"
        Me.numDepValue1.Location = New System.Drawing.Point(10, 60)
        Me.numDepValue1.MaxLength = 32767
        Me.numDepValue1.Multiline = False
        Me.numDepValue1.Name = "numDepValue1"
        Me.numDepValue1.Size = New System.Drawing.Size(212, 27)
        Me.numDepValue1.TabIndex = 26
        Me.numDepValue1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'numCAValue2
        '
        Me.numCAValue2.BackColor = System.Drawing.Color.Empty
        Me.numCAValue2.BackColor2 = System.Drawing.Color.Empty
        Me.numCAValue2.DataType = "integer"
        Me.numCAValue2.DecimalPoint = CType(0, Short)
        Me.numCAValue2.LabelText = ""
        Me.numCAValue2.Location = New System.Drawing.Point(266, 27)
        Me.numCAValue2.MaxLength = 32767
        Me.numCAValue2.Multiline = False
        Me.numCAValue2.Name = "numCAValue2"
        Me.numCAValue2.Size = New System.Drawing.Size(54, 27)
        Me.numCAValue2.TabIndex = 25
        Me.numCAValue2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblDivide
        '
        Me.lblDivide.AutoSize = True
        Me.lblDivide.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lblDivide.Location = New System.Drawing.Point(245, 27)
        Me.lblDivide.Name = "lblDivide"
        Me.lblDivide.Size = New System.Drawing.Size(15, 24)
        Me.lblDivide.TabIndex = 1
        Me.lblDivide.Text = "/"
        '
        'numCAValue1
        '
        Me.numCAValue1.BackColor = System.Drawing.Color.Empty
        Me.numCAValue1.BackColor2 = System.Drawing.Color.Empty
        Me.numCAValue1.DataType = "integer"
        Me.numCAValue1.DecimalPoint = CType(0, Short)
        Me.numCAValue1.LabelText = "Annual Allowance Rate Factor"
        Me.numCAValue1.Location = New System.Drawing.Point(10, 27)
        Me.numCAValue1.MaxLength = 32767
        Me.numCAValue1.Multiline = False
        Me.numCAValue1.Name = "numCAValue1"
        Me.numCAValue1.Size = New System.Drawing.Size(229, 27)
        Me.numCAValue1.TabIndex = 24
        Me.numCAValue1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TabPage6
        '
        Me.TabPage6.Controls.Add(Me.GroupBox6)
        Me.TabPage6.Location = New System.Drawing.Point(4, 22)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage6.Size = New System.Drawing.Size(519, 318)
        Me.TabPage6.TabIndex = 5
        Me.TabPage6.Text = "View Option"
        Me.TabPage6.UseVisualStyleBackColor = True
        '
        'GroupBox6
        '
        Me.GroupBox6.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox6.Controls.Add(Me.ChkAllCADetail)
        Me.GroupBox6.Controls.Add(Me.ChkAllQualifying)
        Me.GroupBox6.Location = New System.Drawing.Point(6, 6)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(507, 93)
        Me.GroupBox6.TabIndex = 17
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Show all on Startup"
        '
        'ChkAllCADetail
        '
        Me.ChkAllCADetail.AutoSize = True
        Me.ChkAllCADetail.BackColor = System.Drawing.Color.Empty
        Me.ChkAllCADetail.BackColor2 = System.Drawing.Color.Empty
        Me.ChkAllCADetail.CheckAlign = FMergeControl.FMerge_CheckBoxThm.Align.MiddelLeft
        Me.ChkAllCADetail.Checked = False
        Me.ChkAllCADetail.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkAllCADetail.LabelText = "Capital Allowance (Details)"
        Me.ChkAllCADetail.Location = New System.Drawing.Point(20, 44)
        Me.ChkAllCADetail.Name = "ChkAllCADetail"
        Me.ChkAllCADetail.Size = New System.Drawing.Size(445, 23)
        Me.ChkAllCADetail.TabIndex = 23
        Me.ChkAllCADetail.UseVisualStyleBackColor = False
        '
        'ChkAllQualifying
        '
        Me.ChkAllQualifying.AutoSize = True
        Me.ChkAllQualifying.BackColor = System.Drawing.Color.Empty
        Me.ChkAllQualifying.BackColor2 = System.Drawing.Color.Empty
        Me.ChkAllQualifying.CheckAlign = FMergeControl.FMerge_CheckBoxThm.Align.MiddelLeft
        Me.ChkAllQualifying.Checked = False
        Me.ChkAllQualifying.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkAllQualifying.LabelText = "Opening Balance Adjustments/Addition"
        Me.ChkAllQualifying.Location = New System.Drawing.Point(20, 19)
        Me.ChkAllQualifying.Name = "ChkAllQualifying"
        Me.ChkAllQualifying.Size = New System.Drawing.Size(445, 23)
        Me.ChkAllQualifying.TabIndex = 22
        Me.ChkAllQualifying.UseVisualStyleBackColor = False
        '
        'txtCompanyNo
        '
        Me.txtCompanyNo.BackColor = System.Drawing.Color.Empty
        Me.txtCompanyNo.BackColor2 = System.Drawing.Color.Empty
        Me.txtCompanyNo.DataType = Nothing
        Me.txtCompanyNo.DecimalPoint = CType(0, Short)
        Me.txtCompanyNo.LabelText = "Company No     "
        Me.txtCompanyNo.Location = New System.Drawing.Point(16, 69)
        Me.txtCompanyNo.MaxLength = 32767
        Me.txtCompanyNo.Multiline = False
        Me.txtCompanyNo.Name = "txtCompanyNo"
        Me.txtCompanyNo.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txtCompanyNo.Size = New System.Drawing.Size(459, 27)
        Me.txtCompanyNo.TabIndex = 2
        Me.txtCompanyNo.Tag = "CompanyNo"
        '
        'txtCompanyName
        '
        Me.txtCompanyName.BackColor = System.Drawing.Color.Empty
        Me.txtCompanyName.BackColor2 = System.Drawing.Color.Empty
        Me.txtCompanyName.DataType = Nothing
        Me.txtCompanyName.DecimalPoint = CType(0, Short)
        Me.txtCompanyName.LabelText = "Company Name"
        Me.txtCompanyName.Location = New System.Drawing.Point(16, 36)
        Me.txtCompanyName.MaxLength = 32767
        Me.txtCompanyName.Multiline = False
        Me.txtCompanyName.Name = "txtCompanyName"
        Me.txtCompanyName.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txtCompanyName.Size = New System.Drawing.Size(459, 27)
        Me.txtCompanyName.TabIndex = 1
        Me.txtCompanyName.Tag = "CompanyName"
        '
        'tsToolbar
        '
        Me.tsToolbar.Dock = System.Windows.Forms.DockStyle.None
        Me.tsToolbar.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NewToolStripButton, Me.SaveToolStripButton, Me.DeleteToolStripButton, Me.toolStripSeparator, Me.toolStripSeparator1, Me.CloseToolStripButton, Me.HelpToolStripButton})
        Me.tsToolbar.Location = New System.Drawing.Point(3, 0)
        Me.tsToolbar.Name = "tsToolbar"
        Me.tsToolbar.Size = New System.Drawing.Size(202, 36)
        Me.tsToolbar.TabIndex = 13
        Me.tsToolbar.Text = "ToolStrip1"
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
        Me.SaveToolStripButton.Image = CType(resources.GetObject("SaveToolStripButton.Image"), System.Drawing.Image)
        Me.SaveToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.SaveToolStripButton.Name = "SaveToolStripButton"
        Me.SaveToolStripButton.Size = New System.Drawing.Size(35, 33)
        Me.SaveToolStripButton.Text = "Save"
        Me.SaveToolStripButton.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'DeleteToolStripButton
        '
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
        'ErrorProvider
        '
        Me.ErrorProvider.ContainerControl = Me
        '
        'GroupBox4
        '
        Me.GroupBox4.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox4.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox4.Controls.Add(Me.FMerge_CheckBoxThm1)
        Me.GroupBox4.Location = New System.Drawing.Point(6, 192)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(464, 114)
        Me.GroupBox4.TabIndex = 15
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Previous Year Data Lock"
        '
        'FMerge_CheckBoxThm1
        '
        Me.FMerge_CheckBoxThm1.AutoSize = True
        Me.FMerge_CheckBoxThm1.BackColor = System.Drawing.Color.Empty
        Me.FMerge_CheckBoxThm1.BackColor2 = System.Drawing.Color.Empty
        Me.FMerge_CheckBoxThm1.CheckAlign = FMergeControl.FMerge_CheckBoxThm.Align.MiddelLeft
        Me.FMerge_CheckBoxThm1.Checked = False
        Me.FMerge_CheckBoxThm1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FMerge_CheckBoxThm1.LabelText = "Previous Year Data"
        Me.FMerge_CheckBoxThm1.Location = New System.Drawing.Point(10, 19)
        Me.FMerge_CheckBoxThm1.Name = "FMerge_CheckBoxThm1"
        Me.FMerge_CheckBoxThm1.Size = New System.Drawing.Size(445, 27)
        Me.FMerge_CheckBoxThm1.TabIndex = 23
        Me.FMerge_CheckBoxThm1.UseVisualStyleBackColor = False
        '
        'GroupBox5
        '
        Me.GroupBox5.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox5.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox5.Controls.Add(Me.FMerge_CheckBoxThm2)
        Me.GroupBox5.Controls.Add(Me.FMerge_CheckBoxThm3)
        Me.GroupBox5.Controls.Add(Me.FMerge_CheckBoxThm4)
        Me.GroupBox5.Controls.Add(Me.FMerge_CheckBoxThm5)
        Me.GroupBox5.Controls.Add(Me.FMerge_CheckBoxThm6)
        Me.GroupBox5.Controls.Add(Me.FMerge_CheckBoxThm7)
        Me.GroupBox5.Location = New System.Drawing.Point(6, 7)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(464, 179)
        Me.GroupBox5.TabIndex = 14
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Historical Adjustment Data Lock"
        '
        'FMerge_CheckBoxThm2
        '
        Me.FMerge_CheckBoxThm2.AutoSize = True
        Me.FMerge_CheckBoxThm2.BackColor = System.Drawing.Color.Empty
        Me.FMerge_CheckBoxThm2.BackColor2 = System.Drawing.Color.Empty
        Me.FMerge_CheckBoxThm2.CheckAlign = FMergeControl.FMerge_CheckBoxThm.Align.MiddelLeft
        Me.FMerge_CheckBoxThm2.Checked = False
        Me.FMerge_CheckBoxThm2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FMerge_CheckBoxThm2.LabelText = "Deferred Tax Assets Not Recognized"
        Me.FMerge_CheckBoxThm2.Location = New System.Drawing.Point(10, 142)
        Me.FMerge_CheckBoxThm2.Name = "FMerge_CheckBoxThm2"
        Me.FMerge_CheckBoxThm2.Size = New System.Drawing.Size(445, 23)
        Me.FMerge_CheckBoxThm2.TabIndex = 25
        Me.FMerge_CheckBoxThm2.UseVisualStyleBackColor = False
        '
        'FMerge_CheckBoxThm3
        '
        Me.FMerge_CheckBoxThm3.AutoSize = True
        Me.FMerge_CheckBoxThm3.BackColor = System.Drawing.Color.Empty
        Me.FMerge_CheckBoxThm3.BackColor2 = System.Drawing.Color.Empty
        Me.FMerge_CheckBoxThm3.CheckAlign = FMergeControl.FMerge_CheckBoxThm.Align.MiddelLeft
        Me.FMerge_CheckBoxThm3.Checked = False
        Me.FMerge_CheckBoxThm3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FMerge_CheckBoxThm3.LabelText = "Items with Equity Component"
        Me.FMerge_CheckBoxThm3.Location = New System.Drawing.Point(10, 117)
        Me.FMerge_CheckBoxThm3.Name = "FMerge_CheckBoxThm3"
        Me.FMerge_CheckBoxThm3.Size = New System.Drawing.Size(445, 23)
        Me.FMerge_CheckBoxThm3.TabIndex = 24
        Me.FMerge_CheckBoxThm3.UseVisualStyleBackColor = False
        '
        'FMerge_CheckBoxThm4
        '
        Me.FMerge_CheckBoxThm4.AutoSize = True
        Me.FMerge_CheckBoxThm4.BackColor = System.Drawing.Color.Empty
        Me.FMerge_CheckBoxThm4.BackColor2 = System.Drawing.Color.Empty
        Me.FMerge_CheckBoxThm4.CheckAlign = FMergeControl.FMerge_CheckBoxThm.Align.MiddelLeft
        Me.FMerge_CheckBoxThm4.Checked = False
        Me.FMerge_CheckBoxThm4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FMerge_CheckBoxThm4.LabelText = "Section 108 Tax Credit"
        Me.FMerge_CheckBoxThm4.Location = New System.Drawing.Point(10, 91)
        Me.FMerge_CheckBoxThm4.Name = "FMerge_CheckBoxThm4"
        Me.FMerge_CheckBoxThm4.Size = New System.Drawing.Size(445, 23)
        Me.FMerge_CheckBoxThm4.TabIndex = 23
        Me.FMerge_CheckBoxThm4.UseVisualStyleBackColor = False
        '
        'FMerge_CheckBoxThm5
        '
        Me.FMerge_CheckBoxThm5.AutoSize = True
        Me.FMerge_CheckBoxThm5.BackColor = System.Drawing.Color.Empty
        Me.FMerge_CheckBoxThm5.BackColor2 = System.Drawing.Color.Empty
        Me.FMerge_CheckBoxThm5.CheckAlign = FMergeControl.FMerge_CheckBoxThm.Align.MiddelLeft
        Me.FMerge_CheckBoxThm5.Checked = False
        Me.FMerge_CheckBoxThm5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FMerge_CheckBoxThm5.LabelText = "Current Taxation Liabilities/(Assets) - Opening Balance Adjustments"
        Me.FMerge_CheckBoxThm5.Location = New System.Drawing.Point(10, 67)
        Me.FMerge_CheckBoxThm5.Name = "FMerge_CheckBoxThm5"
        Me.FMerge_CheckBoxThm5.Size = New System.Drawing.Size(445, 23)
        Me.FMerge_CheckBoxThm5.TabIndex = 22
        Me.FMerge_CheckBoxThm5.UseVisualStyleBackColor = False
        '
        'FMerge_CheckBoxThm6
        '
        Me.FMerge_CheckBoxThm6.AutoSize = True
        Me.FMerge_CheckBoxThm6.BackColor = System.Drawing.Color.Empty
        Me.FMerge_CheckBoxThm6.BackColor2 = System.Drawing.Color.Empty
        Me.FMerge_CheckBoxThm6.CheckAlign = FMergeControl.FMerge_CheckBoxThm.Align.MiddelLeft
        Me.FMerge_CheckBoxThm6.Checked = False
        Me.FMerge_CheckBoxThm6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FMerge_CheckBoxThm6.LabelText = "Business Loss Data Entry"
        Me.FMerge_CheckBoxThm6.Location = New System.Drawing.Point(10, 44)
        Me.FMerge_CheckBoxThm6.Name = "FMerge_CheckBoxThm6"
        Me.FMerge_CheckBoxThm6.Size = New System.Drawing.Size(445, 23)
        Me.FMerge_CheckBoxThm6.TabIndex = 21
        Me.FMerge_CheckBoxThm6.UseVisualStyleBackColor = False
        '
        'FMerge_CheckBoxThm7
        '
        Me.FMerge_CheckBoxThm7.AutoSize = True
        Me.FMerge_CheckBoxThm7.BackColor = System.Drawing.Color.Empty
        Me.FMerge_CheckBoxThm7.BackColor2 = System.Drawing.Color.Empty
        Me.FMerge_CheckBoxThm7.CheckAlign = FMergeControl.FMerge_CheckBoxThm.Align.MiddelLeft
        Me.FMerge_CheckBoxThm7.Checked = False
        Me.FMerge_CheckBoxThm7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FMerge_CheckBoxThm7.LabelText = "Finance Lease Creditors-Opening Balance Adjustments / Additions"
        Me.FMerge_CheckBoxThm7.Location = New System.Drawing.Point(10, 19)
        Me.FMerge_CheckBoxThm7.Name = "FMerge_CheckBoxThm7"
        Me.FMerge_CheckBoxThm7.Size = New System.Drawing.Size(445, 23)
        Me.FMerge_CheckBoxThm7.TabIndex = 20
        Me.FMerge_CheckBoxThm7.UseVisualStyleBackColor = False
        '
        'M_CompanyProfile
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(542, 554)
        Me.Controls.Add(Me.ToolStripContainer1)
        Me.DoubleBuffered = True
        Me.Name = "M_CompanyProfile"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Company Profile"
        Me.ToolStripContainer1.ContentPanel.ResumeLayout(False)
        Me.ToolStripContainer1.TopToolStripPanel.ResumeLayout(False)
        Me.ToolStripContainer1.TopToolStripPanel.PerformLayout()
        Me.ToolStripContainer1.ResumeLayout(False)
        Me.ToolStripContainer1.PerformLayout()
        Me.pnlFormBG.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage3.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.TabPage4.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.TabPage5.ResumeLayout(False)
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        Me.TabPage6.ResumeLayout(False)
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.tsToolbar.ResumeLayout(False)
        Me.tsToolbar.PerformLayout()
        CType(Me.ErrorProvider, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlFormBG As FMergeControl.FMerge_Panel
    Friend WithEvents txtCompanyNo As FMergeControl.FMerge_TextboxThm
    Friend WithEvents txtCompanyName As FMergeControl.FMerge_TextboxThm
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents chkQANDNONQ As FMergeControl.FMerge_CheckBoxThm
    Friend WithEvents chkRA As FMergeControl.FMerge_CheckBoxThm
    Friend WithEvents chkCAD As FMergeControl.FMerge_CheckBoxThm
    Friend WithEvents chkITA As FMergeControl.FMerge_CheckBoxThm
    Friend WithEvents chkIAA As FMergeControl.FMerge_CheckBoxThm
    Friend WithEvents chkNBID As FMergeControl.FMerge_CheckBoxThm
    Friend WithEvents chkDITD As FMergeControl.FMerge_CheckBoxThm
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents chkCTLA As FMergeControl.FMerge_CheckBoxThm
    Friend WithEvents chkBL As FMergeControl.FMerge_CheckBoxThm
    Friend WithEvents chkFLC As FMergeControl.FMerge_CheckBoxThm
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents chkYear As FMergeControl.FMerge_CheckBoxThm
    Friend WithEvents cmbTransType As FMergeControl.FMerge_ComboBoxThm
    Friend WithEvents txtAddress1 As FMergeControl.FMerge_TextboxThm
    Friend WithEvents txtAccountExecutive As FMergeControl.FMerge_TextboxThm
    Friend WithEvents txtFinancialController As FMergeControl.FMerge_TextboxThm
    Friend WithEvents txtAccountInCharge As FMergeControl.FMerge_TextboxThm
    Friend WithEvents txtCurrentYear As FMergeControl.FMerge_TextboxThm
    Friend WithEvents TabControl1 As FMergeControl.FMerge_TabControl
    Friend WithEvents mskTelephone As FMergeControl.FMerge_TextboxThm
    Friend WithEvents mskFaxNo As FMergeControl.FMerge_TextboxThm
    Friend WithEvents ToolStripContainer1 As FMergeControl.FMerge_ToolStripContainer
    Friend WithEvents tsToolbar As FMergeControl.FMerge_ToolStrip
    Friend WithEvents NewToolStripButton As FMergeControl.FMerge_ToolStripButton
    Friend WithEvents SaveToolStripButton As FMergeControl.FMerge_ToolStripButton
    Friend WithEvents DeleteToolStripButton As FMergeControl.FMerge_ToolStripButton
    Friend WithEvents toolStripSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents toolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CloseToolStripButton As FMergeControl.FMerge_ToolStripButton
    Friend WithEvents HelpToolStripButton As FMergeControl.FMerge_ToolStripButton
    Friend WithEvents ErrorProvider As System.Windows.Forms.ErrorProvider
    Friend WithEvents chkCAS As FMergeControl.FMerge_CheckBoxThm
    Friend WithEvents chkDTANR As FMergeControl.FMerge_CheckBoxThm
    Friend WithEvents chkSec108 As FMergeControl.FMerge_CheckBoxThm
    Friend WithEvents chkIEQ As FMergeControl.FMerge_CheckBoxThm
    Friend WithEvents chkDEUG As FMergeControl.FMerge_CheckBoxThm
    Friend WithEvents chkNDETD As FMergeControl.FMerge_CheckBoxThm
    Friend WithEvents chkUOCA As FMergeControl.FMerge_CheckBoxThm
    Friend WithEvents TabPage5 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents FMerge_CheckBoxThm1 As FMergeControl.FMerge_CheckBoxThm
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents FMerge_CheckBoxThm2 As FMergeControl.FMerge_CheckBoxThm
    Friend WithEvents FMerge_CheckBoxThm3 As FMergeControl.FMerge_CheckBoxThm
    Friend WithEvents FMerge_CheckBoxThm4 As FMergeControl.FMerge_CheckBoxThm
    Friend WithEvents FMerge_CheckBoxThm5 As FMergeControl.FMerge_CheckBoxThm
    Friend WithEvents FMerge_CheckBoxThm6 As FMergeControl.FMerge_CheckBoxThm
    Friend WithEvents FMerge_CheckBoxThm7 As FMergeControl.FMerge_CheckBoxThm
    Friend WithEvents numCAValue1 As FMergeControl.FMerge_NumberBoxThm
    Friend WithEvents txtAuditFile As FMergeControl.FMerge_TextboxThm
    Friend WithEvents numCAValue2 As FMergeControl.FMerge_NumberBoxThm
    Friend WithEvents lblDivide As System.Windows.Forms.Label
    Friend WithEvents ChkDepDisposal As FMergeControl.FMerge_CheckBoxThm
    Friend WithEvents ChkDepAsset As FMergeControl.FMerge_CheckBoxThm
    Friend WithEvents numDepValue2 As FMergeControl.FMerge_NumberBoxThm
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents numDepValue1 As FMergeControl.FMerge_NumberBoxThm
    Friend WithEvents TabPage6 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents ChkAllCADetail As FMergeControl.FMerge_CheckBoxThm
    Friend WithEvents ChkAllQualifying As FMergeControl.FMerge_CheckBoxThm
End Class
