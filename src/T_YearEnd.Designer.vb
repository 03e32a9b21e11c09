<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class T_YearEnd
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(T_YearEnd))
        Me.lblInfo = New System.Windows.Forms.Label()
        Me.FolderBrowserDialog = New System.Windows.Forms.FolderBrowserDialog()
        Me.FMerge_Panel1 = New FMergeControl.FMerge_Panel()
        Me.pnlGroup = New FMergeControl.FMerge_Panel()
        Me.grpbYesDefPeriod = New System.Windows.Forms.GroupBox()
        Me.txtFiscalYear = New FMergeControl.FMerge_TextboxThm()
        Me.dtpEndDate = New FMergeControl.FMerge_DatePickerThm()
        Me.dtpStartDate = New FMergeControl.FMerge_DatePickerThm()
        Me.btnYesDefPeriodBack = New System.Windows.Forms.Button()
        Me.btnYesDefPeriodNext = New System.Windows.Forms.Button()
        Me.lblPeriodHeader1 = New System.Windows.Forms.Label()
        Me.pbYesDefPeriod = New System.Windows.Forms.PictureBox()
        Me.grpbWelcome = New System.Windows.Forms.GroupBox()
        Me.lblWelcomeHeader2 = New System.Windows.Forms.Label()
        Me.btnWelcomeCancel = New System.Windows.Forms.Button()
        Me.btnWelcomeNext = New System.Windows.Forms.Button()
        Me.lblWelcomeHeader1 = New System.Windows.Forms.Label()
        Me.pbWelcome = New System.Windows.Forms.PictureBox()
        Me.grpbPeriodSel = New System.Windows.Forms.GroupBox()
        Me.rbtnNo = New System.Windows.Forms.RadioButton()
        Me.rbtnYes = New System.Windows.Forms.RadioButton()
        Me.btnSelPeriodBack = New System.Windows.Forms.Button()
        Me.btnSelPeriodNext = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.grpbBackup = New System.Windows.Forms.GroupBox()
        Me.chkBackup = New System.Windows.Forms.CheckBox()
        Me.txtLocation = New FMergeControl.FMerge_TextboxThm()
        Me.btnBrowse = New System.Windows.Forms.Button()
        Me.btnBackupBack = New System.Windows.Forms.Button()
        Me.btnBackupNext = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.pbBackup = New System.Windows.Forms.PictureBox()
        Me.grpbTaxIncentive = New System.Windows.Forms.GroupBox()
        Me.lblIAA = New System.Windows.Forms.Label()
        Me.txtIAA = New FMergeControl.FMerge_NumberBoxThm()
        Me.lblITA = New System.Windows.Forms.Label()
        Me.lblRA = New System.Windows.Forms.Label()
        Me.txtITASI = New FMergeControl.FMerge_NumberBoxThm()
        Me.txtRestrictRASI = New FMergeControl.FMerge_NumberBoxThm()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.btnTaxIncentiveBack = New System.Windows.Forms.Button()
        Me.btnTaxIncentiveNext = New System.Windows.Forms.Button()
        Me.PictureBox4 = New System.Windows.Forms.PictureBox()
        Me.grpbFinish = New System.Windows.Forms.GroupBox()
        Me.btnFinish = New System.Windows.Forms.Button()
        Me.lblFinishHeader = New System.Windows.Forms.Label()
        Me.pbFinish = New System.Windows.Forms.PictureBox()
        Me.grpbTaxRate = New System.Windows.Forms.GroupBox()
        Me.txtAverageTaxRate = New FMergeControl.FMerge_NumberBoxThm()
        Me.txtAboveTaxRate = New FMergeControl.FMerge_NumberBoxThm()
        Me.txtAboveChargeableIncome = New FMergeControl.FMerge_NumberBoxThm()
        Me.txtFromTaxRate = New FMergeControl.FMerge_NumberBoxThm()
        Me.txtToChargeableIncome = New FMergeControl.FMerge_NumberBoxThm()
        Me.txtFrmChargeableIncome = New FMergeControl.FMerge_NumberBoxThm()
        Me.lblStatutoryTaxRate = New System.Windows.Forms.Label()
        Me.btnTaxRateBack = New System.Windows.Forms.Button()
        Me.btnTaxRateNext = New System.Windows.Forms.Button()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.grpbProgress = New System.Windows.Forms.GroupBox()
        Me.lblStatus = New System.Windows.Forms.Label()
        Me.ProgressBar = New System.Windows.Forms.ProgressBar()
        Me.btnProgressBack = New System.Windows.Forms.Button()
        Me.btnProgressNext = New System.Windows.Forms.Button()
        Me.lblProgressHeader = New System.Windows.Forms.Label()
        Me.pbProgress = New System.Windows.Forms.PictureBox()
        Me.grpbNoDefPeriod = New System.Windows.Forms.GroupBox()
        Me.cmbFinYear = New FMergeControl.FMerge_ComboBoxThm()
        Me.btnNoDefPeriodBack = New System.Windows.Forms.Button()
        Me.btnNoDefPeriodNext = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.pbLogo = New System.Windows.Forms.PictureBox()
        Me.FMerge_Panel1.SuspendLayout()
        Me.pnlGroup.SuspendLayout()
        Me.grpbYesDefPeriod.SuspendLayout()
        CType(Me.pbYesDefPeriod, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpbWelcome.SuspendLayout()
        CType(Me.pbWelcome, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpbPeriodSel.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpbBackup.SuspendLayout()
        CType(Me.pbBackup, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpbTaxIncentive.SuspendLayout()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpbFinish.SuspendLayout()
        CType(Me.pbFinish, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpbTaxRate.SuspendLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpbProgress.SuspendLayout()
        CType(Me.pbProgress, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpbNoDefPeriod.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblInfo
        '
        Me.lblInfo.AutoSize = True
        Me.lblInfo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblInfo.Location = New System.Drawing.Point(12, 45)
        Me.lblInfo.Name = "lblInfo"
        Me.lblInfo.Size = New System.Drawing.Size(0, 15)
        Me.lblInfo.TabIndex = 6
        Me.lblInfo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'FMerge_Panel1
        '
        Me.FMerge_Panel1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.FMerge_Panel1.BackColor = System.Drawing.Color.Empty
        Me.FMerge_Panel1.BackColor2 = System.Drawing.Color.Empty
        Me.FMerge_Panel1.Controls.Add(Me.pnlGroup)
        Me.FMerge_Panel1.Controls.Add(Me.pbLogo)
        Me.FMerge_Panel1.Location = New System.Drawing.Point(3, 3)
        Me.FMerge_Panel1.Name = "FMerge_Panel1"
        Me.FMerge_Panel1.Size = New System.Drawing.Size(688, 565)
        Me.FMerge_Panel1.TabIndex = 7
        '
        'pnlGroup
        '
        Me.pnlGroup.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlGroup.BackColor = System.Drawing.Color.Empty
        Me.pnlGroup.BackColor2 = System.Drawing.Color.Empty
        Me.pnlGroup.Controls.Add(Me.grpbYesDefPeriod)
        Me.pnlGroup.Controls.Add(Me.grpbWelcome)
        Me.pnlGroup.Controls.Add(Me.grpbPeriodSel)
        Me.pnlGroup.Controls.Add(Me.grpbBackup)
        Me.pnlGroup.Controls.Add(Me.grpbTaxIncentive)
        Me.pnlGroup.Controls.Add(Me.grpbFinish)
        Me.pnlGroup.Controls.Add(Me.grpbTaxRate)
        Me.pnlGroup.Controls.Add(Me.grpbProgress)
        Me.pnlGroup.Controls.Add(Me.grpbNoDefPeriod)
        Me.pnlGroup.Location = New System.Drawing.Point(3, 100)
        Me.pnlGroup.Name = "pnlGroup"
        Me.pnlGroup.Size = New System.Drawing.Size(673, 462)
        Me.pnlGroup.TabIndex = 3
        '
        'grpbYesDefPeriod
        '
        Me.grpbYesDefPeriod.BackColor = System.Drawing.Color.Lavender
        Me.grpbYesDefPeriod.Controls.Add(Me.txtFiscalYear)
        Me.grpbYesDefPeriod.Controls.Add(Me.dtpEndDate)
        Me.grpbYesDefPeriod.Controls.Add(Me.dtpStartDate)
        Me.grpbYesDefPeriod.Controls.Add(Me.btnYesDefPeriodBack)
        Me.grpbYesDefPeriod.Controls.Add(Me.btnYesDefPeriodNext)
        Me.grpbYesDefPeriod.Controls.Add(Me.lblPeriodHeader1)
        Me.grpbYesDefPeriod.Controls.Add(Me.pbYesDefPeriod)
        Me.grpbYesDefPeriod.Location = New System.Drawing.Point(58, 5)
        Me.grpbYesDefPeriod.Name = "grpbYesDefPeriod"
        Me.grpbYesDefPeriod.Size = New System.Drawing.Size(18, 451)
        Me.grpbYesDefPeriod.TabIndex = 3
        Me.grpbYesDefPeriod.TabStop = False
        Me.grpbYesDefPeriod.Visible = False
        '
        'txtFiscalYear
        '
        Me.txtFiscalYear.BackColor = System.Drawing.Color.Empty
        Me.txtFiscalYear.BackColor2 = System.Drawing.Color.Empty
        Me.txtFiscalYear.DataType = Nothing
        Me.txtFiscalYear.DecimalPoint = CType(0, Short)
        Me.txtFiscalYear.LabelText = "Financial Year"
        Me.txtFiscalYear.Location = New System.Drawing.Point(262, 58)
        Me.txtFiscalYear.MaxLength = 32767
        Me.txtFiscalYear.Multiline = False
        Me.txtFiscalYear.Name = "txtFiscalYear"
        Me.txtFiscalYear.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txtFiscalYear.Size = New System.Drawing.Size(274, 29)
        Me.txtFiscalYear.TabIndex = 1
        '
        'dtpEndDate
        '
        Me.dtpEndDate.BackColor = System.Drawing.Color.Empty
        Me.dtpEndDate.BackColor2 = System.Drawing.Color.Empty
        Me.dtpEndDate.LabelText = "End Date       "
        Me.dtpEndDate.Location = New System.Drawing.Point(262, 133)
        Me.dtpEndDate.Name = "dtpEndDate"
        Me.dtpEndDate.Size = New System.Drawing.Size(271, 29)
        Me.dtpEndDate.TabIndex = 3
        Me.dtpEndDate.Value = "12/Jan/2006 3:50:50 PM"
        '
        'dtpStartDate
        '
        Me.dtpStartDate.BackColor = System.Drawing.Color.Empty
        Me.dtpStartDate.BackColor2 = System.Drawing.Color.Empty
        Me.dtpStartDate.Enabled = False
        Me.dtpStartDate.LabelText = "Start Date      "
        Me.dtpStartDate.Location = New System.Drawing.Point(262, 95)
        Me.dtpStartDate.Name = "dtpStartDate"
        Me.dtpStartDate.Size = New System.Drawing.Size(274, 29)
        Me.dtpStartDate.TabIndex = 2
        Me.dtpStartDate.Value = "12/Jan/2006 3:50:50 PM"
        '
        'btnYesDefPeriodBack
        '
        Me.btnYesDefPeriodBack.Location = New System.Drawing.Point(490, 417)
        Me.btnYesDefPeriodBack.Name = "btnYesDefPeriodBack"
        Me.btnYesDefPeriodBack.Size = New System.Drawing.Size(75, 23)
        Me.btnYesDefPeriodBack.TabIndex = 5
        Me.btnYesDefPeriodBack.Text = "Back"
        Me.btnYesDefPeriodBack.UseVisualStyleBackColor = True
        '
        'btnYesDefPeriodNext
        '
        Me.btnYesDefPeriodNext.Location = New System.Drawing.Point(580, 417)
        Me.btnYesDefPeriodNext.Name = "btnYesDefPeriodNext"
        Me.btnYesDefPeriodNext.Size = New System.Drawing.Size(75, 23)
        Me.btnYesDefPeriodNext.TabIndex = 4
        Me.btnYesDefPeriodNext.Text = "Next"
        Me.btnYesDefPeriodNext.UseVisualStyleBackColor = True
        '
        'lblPeriodHeader1
        '
        Me.lblPeriodHeader1.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPeriodHeader1.Location = New System.Drawing.Point(226, 16)
        Me.lblPeriodHeader1.Name = "lblPeriodHeader1"
        Me.lblPeriodHeader1.Size = New System.Drawing.Size(437, 49)
        Me.lblPeriodHeader1.TabIndex = 1
        Me.lblPeriodHeader1.Text = "Please specified start and end date of New financial year"
        '
        'pbYesDefPeriod
        '
        Me.pbYesDefPeriod.BackgroundImage = My.Resources.Resources.fotolia_1310430
        Me.pbYesDefPeriod.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.pbYesDefPeriod.Location = New System.Drawing.Point(6, 12)
        Me.pbYesDefPeriod.Name = "pbYesDefPeriod"
        Me.pbYesDefPeriod.Size = New System.Drawing.Size(216, 434)
        Me.pbYesDefPeriod.TabIndex = 0
        Me.pbYesDefPeriod.TabStop = False
        '
        'grpbWelcome
        '
        Me.grpbWelcome.BackColor = System.Drawing.Color.LightSteelBlue
        Me.grpbWelcome.Controls.Add(Me.lblWelcomeHeader2)
        Me.grpbWelcome.Controls.Add(Me.btnWelcomeCancel)
        Me.grpbWelcome.Controls.Add(Me.btnWelcomeNext)
        Me.grpbWelcome.Controls.Add(Me.lblWelcomeHeader1)
        Me.grpbWelcome.Controls.Add(Me.pbWelcome)
        Me.grpbWelcome.Location = New System.Drawing.Point(3, 5)
        Me.grpbWelcome.Name = "grpbWelcome"
        Me.grpbWelcome.Size = New System.Drawing.Size(13, 451)
        Me.grpbWelcome.TabIndex = 6
        Me.grpbWelcome.TabStop = False
        Me.grpbWelcome.Visible = False
        '
        'lblWelcomeHeader2
        '
        Me.lblWelcomeHeader2.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWelcomeHeader2.Location = New System.Drawing.Point(225, 54)
        Me.lblWelcomeHeader2.Name = "lblWelcomeHeader2"
        Me.lblWelcomeHeader2.Size = New System.Drawing.Size(419, 74)
        Me.lblWelcomeHeader2.TabIndex = 8
        Me.lblWelcomeHeader2.Text = resources.GetString("lblWelcomeHeader2.Text")
        '
        'btnWelcomeCancel
        '
        Me.btnWelcomeCancel.Location = New System.Drawing.Point(477, 417)
        Me.btnWelcomeCancel.Name = "btnWelcomeCancel"
        Me.btnWelcomeCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnWelcomeCancel.TabIndex = 2
        Me.btnWelcomeCancel.Text = "Cancel"
        Me.btnWelcomeCancel.UseVisualStyleBackColor = True
        '
        'btnWelcomeNext
        '
        Me.btnWelcomeNext.Location = New System.Drawing.Point(558, 417)
        Me.btnWelcomeNext.Name = "btnWelcomeNext"
        Me.btnWelcomeNext.Size = New System.Drawing.Size(75, 23)
        Me.btnWelcomeNext.TabIndex = 1
        Me.btnWelcomeNext.Text = "Next"
        Me.btnWelcomeNext.UseVisualStyleBackColor = True
        '
        'lblWelcomeHeader1
        '
        Me.lblWelcomeHeader1.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWelcomeHeader1.Location = New System.Drawing.Point(226, 16)
        Me.lblWelcomeHeader1.Name = "lblWelcomeHeader1"
        Me.lblWelcomeHeader1.Size = New System.Drawing.Size(442, 49)
        Me.lblWelcomeHeader1.TabIndex = 1
        Me.lblWelcomeHeader1.Text = "Welcome to FinDeferTax Year End Closing"
        '
        'pbWelcome
        '
        Me.pbWelcome.BackgroundImage = My.Resources.Resources.fotolia_2268687
        Me.pbWelcome.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.pbWelcome.InitialImage = Nothing
        Me.pbWelcome.Location = New System.Drawing.Point(6, 12)
        Me.pbWelcome.Name = "pbWelcome"
        Me.pbWelcome.Size = New System.Drawing.Size(216, 436)
        Me.pbWelcome.TabIndex = 0
        Me.pbWelcome.TabStop = False
        '
        'grpbPeriodSel
        '
        Me.grpbPeriodSel.BackColor = System.Drawing.Color.LemonChiffon
        Me.grpbPeriodSel.Controls.Add(Me.rbtnNo)
        Me.grpbPeriodSel.Controls.Add(Me.rbtnYes)
        Me.grpbPeriodSel.Controls.Add(Me.btnSelPeriodBack)
        Me.grpbPeriodSel.Controls.Add(Me.btnSelPeriodNext)
        Me.grpbPeriodSel.Controls.Add(Me.Label1)
        Me.grpbPeriodSel.Controls.Add(Me.PictureBox1)
        Me.grpbPeriodSel.Location = New System.Drawing.Point(40, 5)
        Me.grpbPeriodSel.Name = "grpbPeriodSel"
        Me.grpbPeriodSel.Size = New System.Drawing.Size(12, 451)
        Me.grpbPeriodSel.TabIndex = 9
        Me.grpbPeriodSel.TabStop = False
        Me.grpbPeriodSel.Visible = False
        '
        'rbtnNo
        '
        Me.rbtnNo.AutoSize = True
        Me.rbtnNo.Checked = True
        Me.rbtnNo.Location = New System.Drawing.Point(229, 95)
        Me.rbtnNo.Name = "rbtnNo"
        Me.rbtnNo.Size = New System.Drawing.Size(39, 17)
        Me.rbtnNo.TabIndex = 1
        Me.rbtnNo.TabStop = True
        Me.rbtnNo.Text = "No"
        Me.rbtnNo.UseVisualStyleBackColor = True
        '
        'rbtnYes
        '
        Me.rbtnYes.AutoSize = True
        Me.rbtnYes.Location = New System.Drawing.Point(229, 67)
        Me.rbtnYes.Name = "rbtnYes"
        Me.rbtnYes.Size = New System.Drawing.Size(43, 17)
        Me.rbtnYes.TabIndex = 1
        Me.rbtnYes.TabStop = True
        Me.rbtnYes.Text = "Yes"
        Me.rbtnYes.UseVisualStyleBackColor = True
        '
        'btnSelPeriodBack
        '
        Me.btnSelPeriodBack.Location = New System.Drawing.Point(490, 417)
        Me.btnSelPeriodBack.Name = "btnSelPeriodBack"
        Me.btnSelPeriodBack.Size = New System.Drawing.Size(75, 23)
        Me.btnSelPeriodBack.TabIndex = 3
        Me.btnSelPeriodBack.Text = "Back"
        Me.btnSelPeriodBack.UseVisualStyleBackColor = True
        '
        'btnSelPeriodNext
        '
        Me.btnSelPeriodNext.Location = New System.Drawing.Point(580, 417)
        Me.btnSelPeriodNext.Name = "btnSelPeriodNext"
        Me.btnSelPeriodNext.Size = New System.Drawing.Size(75, 23)
        Me.btnSelPeriodNext.TabIndex = 2
        Me.btnSelPeriodNext.Text = "Next"
        Me.btnSelPeriodNext.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(226, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(437, 49)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Create new Financial Period ?"
        '
        'PictureBox1
        '
        Me.PictureBox1.BackgroundImage = My.Resources.Resources.j0401941
        Me.PictureBox1.Location = New System.Drawing.Point(6, 12)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(216, 435)
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'grpbBackup
        '
        Me.grpbBackup.BackColor = System.Drawing.Color.Honeydew
        Me.grpbBackup.Controls.Add(Me.chkBackup)
        Me.grpbBackup.Controls.Add(Me.txtLocation)
        Me.grpbBackup.Controls.Add(Me.btnBrowse)
        Me.grpbBackup.Controls.Add(Me.btnBackupBack)
        Me.grpbBackup.Controls.Add(Me.btnBackupNext)
        Me.grpbBackup.Controls.Add(Me.Label3)
        Me.grpbBackup.Controls.Add(Me.pbBackup)
        Me.grpbBackup.Location = New System.Drawing.Point(22, 5)
        Me.grpbBackup.Name = "grpbBackup"
        Me.grpbBackup.Size = New System.Drawing.Size(12, 451)
        Me.grpbBackup.TabIndex = 11
        Me.grpbBackup.TabStop = False
        Me.grpbBackup.Visible = False
        '
        'chkBackup
        '
        Me.chkBackup.AutoSize = True
        Me.chkBackup.Checked = True
        Me.chkBackup.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkBackup.Location = New System.Drawing.Point(572, 91)
        Me.chkBackup.Name = "chkBackup"
        Me.chkBackup.Size = New System.Drawing.Size(105, 17)
        Me.chkBackup.TabIndex = 2
        Me.chkBackup.Text = "Export Database"
        Me.chkBackup.UseVisualStyleBackColor = True
        '
        'txtLocation
        '
        Me.txtLocation.BackColor = System.Drawing.Color.Empty
        Me.txtLocation.BackColor2 = System.Drawing.Color.Empty
        Me.txtLocation.DataType = Nothing
        Me.txtLocation.DecimalPoint = CType(0, Short)
        Me.txtLocation.Enabled = False
        Me.txtLocation.LabelText = "Export Location"
        Me.txtLocation.Location = New System.Drawing.Point(229, 58)
        Me.txtLocation.MaxLength = 32767
        Me.txtLocation.Multiline = False
        Me.txtLocation.Name = "txtLocation"
        Me.txtLocation.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txtLocation.Size = New System.Drawing.Size(418, 27)
        Me.txtLocation.TabIndex = 11
        '
        'btnBrowse
        '
        Me.btnBrowse.Location = New System.Drawing.Point(648, 59)
        Me.btnBrowse.Name = "btnBrowse"
        Me.btnBrowse.Size = New System.Drawing.Size(26, 23)
        Me.btnBrowse.TabIndex = 1
        Me.btnBrowse.Text = "..."
        Me.btnBrowse.UseVisualStyleBackColor = True
        '
        'btnBackupBack
        '
        Me.btnBackupBack.Location = New System.Drawing.Point(490, 417)
        Me.btnBackupBack.Name = "btnBackupBack"
        Me.btnBackupBack.Size = New System.Drawing.Size(75, 23)
        Me.btnBackupBack.TabIndex = 4
        Me.btnBackupBack.Text = "Back"
        Me.btnBackupBack.UseVisualStyleBackColor = True
        '
        'btnBackupNext
        '
        Me.btnBackupNext.Location = New System.Drawing.Point(580, 417)
        Me.btnBackupNext.Name = "btnBackupNext"
        Me.btnBackupNext.Size = New System.Drawing.Size(75, 23)
        Me.btnBackupNext.TabIndex = 3
        Me.btnBackupNext.Text = "Next"
        Me.btnBackupNext.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(226, 16)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(437, 49)
        Me.Label3.TabIndex = 1
        Me.Label3.Text = "Please backup the database before proceed."
        '
        'pbBackup
        '
        Me.pbBackup.BackgroundImage = My.Resources.Resources.fotolia_2590845
        Me.pbBackup.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.pbBackup.Location = New System.Drawing.Point(6, 12)
        Me.pbBackup.Name = "pbBackup"
        Me.pbBackup.Size = New System.Drawing.Size(216, 434)
        Me.pbBackup.TabIndex = 0
        Me.pbBackup.TabStop = False
        '
        'grpbTaxIncentive
        '
        Me.grpbTaxIncentive.BackColor = System.Drawing.Color.LightCoral
        Me.grpbTaxIncentive.Controls.Add(Me.lblIAA)
        Me.grpbTaxIncentive.Controls.Add(Me.txtIAA)
        Me.grpbTaxIncentive.Controls.Add(Me.lblITA)
        Me.grpbTaxIncentive.Controls.Add(Me.lblRA)
        Me.grpbTaxIncentive.Controls.Add(Me.txtITASI)
        Me.grpbTaxIncentive.Controls.Add(Me.txtRestrictRASI)
        Me.grpbTaxIncentive.Controls.Add(Me.Label4)
        Me.grpbTaxIncentive.Controls.Add(Me.btnTaxIncentiveBack)
        Me.grpbTaxIncentive.Controls.Add(Me.btnTaxIncentiveNext)
        Me.grpbTaxIncentive.Controls.Add(Me.PictureBox4)
        Me.grpbTaxIncentive.Location = New System.Drawing.Point(119, 8)
        Me.grpbTaxIncentive.Name = "grpbTaxIncentive"
        Me.grpbTaxIncentive.Size = New System.Drawing.Size(11, 451)
        Me.grpbTaxIncentive.TabIndex = 13
        Me.grpbTaxIncentive.TabStop = False
        Me.grpbTaxIncentive.Visible = False
        '
        'lblIAA
        '
        Me.lblIAA.AutoSize = True
        Me.lblIAA.Location = New System.Drawing.Point(260, 171)
        Me.lblIAA.Name = "lblIAA"
        Me.lblIAA.Size = New System.Drawing.Size(156, 13)
        Me.lblIAA.TabIndex = 17
        Me.lblIAA.Text = "Industrial Adjustment Allowance"
        '
        'txtIAA
        '
        Me.txtIAA.BackColor = System.Drawing.Color.Empty
        Me.txtIAA.BackColor2 = System.Drawing.Color.Empty
        Me.txtIAA.DataType = "integer"
        Me.txtIAA.DecimalPoint = CType(0, Short)
        Me.txtIAA.LabelText = "Restriction to % of Statutory Income"
        Me.txtIAA.Location = New System.Drawing.Point(239, 191)
        Me.txtIAA.MaxLength = 32767
        Me.txtIAA.Multiline = False
        Me.txtIAA.Name = "txtIAA"
        Me.txtIAA.Size = New System.Drawing.Size(301, 27)
        Me.txtIAA.TabIndex = 3
        Me.txtIAA.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblITA
        '
        Me.lblITA.AutoSize = True
        Me.lblITA.Location = New System.Drawing.Point(260, 121)
        Me.lblITA.Name = "lblITA"
        Me.lblITA.Size = New System.Drawing.Size(158, 13)
        Me.lblITA.TabIndex = 15
        Me.lblITA.Text = "Investment Tax Allowance (ITA)"
        '
        'lblRA
        '
        Me.lblRA.AutoSize = True
        Me.lblRA.Location = New System.Drawing.Point(260, 73)
        Me.lblRA.Name = "lblRA"
        Me.lblRA.Size = New System.Drawing.Size(124, 13)
        Me.lblRA.TabIndex = 14
        Me.lblRA.Text = "Reinvestment Allowance"
        '
        'txtITASI
        '
        Me.txtITASI.BackColor = System.Drawing.Color.Empty
        Me.txtITASI.BackColor2 = System.Drawing.Color.Empty
        Me.txtITASI.DataType = "integer"
        Me.txtITASI.DecimalPoint = CType(0, Short)
        Me.txtITASI.LabelText = "Restriction to % of Statutory Income"
        Me.txtITASI.Location = New System.Drawing.Point(239, 141)
        Me.txtITASI.MaxLength = 32767
        Me.txtITASI.Multiline = False
        Me.txtITASI.Name = "txtITASI"
        Me.txtITASI.Size = New System.Drawing.Size(301, 27)
        Me.txtITASI.TabIndex = 2
        Me.txtITASI.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtRestrictRASI
        '
        Me.txtRestrictRASI.BackColor = System.Drawing.Color.Empty
        Me.txtRestrictRASI.BackColor2 = System.Drawing.Color.Empty
        Me.txtRestrictRASI.DataType = "integer"
        Me.txtRestrictRASI.DecimalPoint = CType(0, Short)
        Me.txtRestrictRASI.LabelText = "Restriction to % of Statutory Income"
        Me.txtRestrictRASI.Location = New System.Drawing.Point(239, 87)
        Me.txtRestrictRASI.MaxLength = 32767
        Me.txtRestrictRASI.Multiline = False
        Me.txtRestrictRASI.Name = "txtRestrictRASI"
        Me.txtRestrictRASI.Size = New System.Drawing.Size(301, 27)
        Me.txtRestrictRASI.TabIndex = 1
        Me.txtRestrictRASI.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(239, 15)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(290, 18)
        Me.Label4.TabIndex = 8
        Me.Label4.Text = "Please specify new year tax incentive"
        '
        'btnTaxIncentiveBack
        '
        Me.btnTaxIncentiveBack.Location = New System.Drawing.Point(506, 414)
        Me.btnTaxIncentiveBack.Name = "btnTaxIncentiveBack"
        Me.btnTaxIncentiveBack.Size = New System.Drawing.Size(75, 23)
        Me.btnTaxIncentiveBack.TabIndex = 5
        Me.btnTaxIncentiveBack.Text = "Back"
        Me.btnTaxIncentiveBack.UseVisualStyleBackColor = True
        '
        'btnTaxIncentiveNext
        '
        Me.btnTaxIncentiveNext.Location = New System.Drawing.Point(587, 414)
        Me.btnTaxIncentiveNext.Name = "btnTaxIncentiveNext"
        Me.btnTaxIncentiveNext.Size = New System.Drawing.Size(75, 23)
        Me.btnTaxIncentiveNext.TabIndex = 4
        Me.btnTaxIncentiveNext.Text = "Next"
        Me.btnTaxIncentiveNext.UseVisualStyleBackColor = True
        '
        'PictureBox4
        '
        Me.PictureBox4.Image = My.Resources.Resources.j0400967
        Me.PictureBox4.InitialImage = Nothing
        Me.PictureBox4.Location = New System.Drawing.Point(6, 10)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(216, 436)
        Me.PictureBox4.TabIndex = 0
        Me.PictureBox4.TabStop = False
        '
        'grpbFinish
        '
        Me.grpbFinish.BackColor = System.Drawing.Color.AliceBlue
        Me.grpbFinish.Controls.Add(Me.btnFinish)
        Me.grpbFinish.Controls.Add(Me.lblFinishHeader)
        Me.grpbFinish.Controls.Add(Me.pbFinish)
        Me.grpbFinish.Location = New System.Drawing.Point(158, 3)
        Me.grpbFinish.Name = "grpbFinish"
        Me.grpbFinish.Size = New System.Drawing.Size(10, 451)
        Me.grpbFinish.TabIndex = 8
        Me.grpbFinish.TabStop = False
        Me.grpbFinish.Visible = False
        '
        'btnFinish
        '
        Me.btnFinish.Location = New System.Drawing.Point(584, 417)
        Me.btnFinish.Name = "btnFinish"
        Me.btnFinish.Size = New System.Drawing.Size(75, 23)
        Me.btnFinish.TabIndex = 1
        Me.btnFinish.Text = "Finish"
        Me.btnFinish.UseVisualStyleBackColor = True
        Me.btnFinish.Visible = False
        '
        'lblFinishHeader
        '
        Me.lblFinishHeader.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFinishHeader.Location = New System.Drawing.Point(248, 16)
        Me.lblFinishHeader.Name = "lblFinishHeader"
        Me.lblFinishHeader.Size = New System.Drawing.Size(362, 52)
        Me.lblFinishHeader.TabIndex = 1
        Me.lblFinishHeader.Text = "Year end process completed. Thank You. FinDeferTax is restarting.. Please wait..."
        '
        'pbFinish
        '
        Me.pbFinish.BackgroundImage = My.Resources.Resources.fotolia_1598064
        Me.pbFinish.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.pbFinish.Location = New System.Drawing.Point(6, 9)
        Me.pbFinish.Name = "pbFinish"
        Me.pbFinish.Size = New System.Drawing.Size(216, 437)
        Me.pbFinish.TabIndex = 0
        Me.pbFinish.TabStop = False
        '
        'grpbTaxRate
        '
        Me.grpbTaxRate.BackColor = System.Drawing.Color.Silver
        Me.grpbTaxRate.Controls.Add(Me.txtAverageTaxRate)
        Me.grpbTaxRate.Controls.Add(Me.txtAboveTaxRate)
        Me.grpbTaxRate.Controls.Add(Me.txtAboveChargeableIncome)
        Me.grpbTaxRate.Controls.Add(Me.txtFromTaxRate)
        Me.grpbTaxRate.Controls.Add(Me.txtToChargeableIncome)
        Me.grpbTaxRate.Controls.Add(Me.txtFrmChargeableIncome)
        Me.grpbTaxRate.Controls.Add(Me.lblStatutoryTaxRate)
        Me.grpbTaxRate.Controls.Add(Me.btnTaxRateBack)
        Me.grpbTaxRate.Controls.Add(Me.btnTaxRateNext)
        Me.grpbTaxRate.Controls.Add(Me.PictureBox3)
        Me.grpbTaxRate.Location = New System.Drawing.Point(98, 5)
        Me.grpbTaxRate.Name = "grpbTaxRate"
        Me.grpbTaxRate.Size = New System.Drawing.Size(15, 451)
        Me.grpbTaxRate.TabIndex = 12
        Me.grpbTaxRate.TabStop = False
        Me.grpbTaxRate.Visible = False
        '
        'txtAverageTaxRate
        '
        Me.txtAverageTaxRate.BackColor = System.Drawing.Color.Empty
        Me.txtAverageTaxRate.BackColor2 = System.Drawing.Color.Empty
        Me.txtAverageTaxRate.DataType = "numeric"
        Me.txtAverageTaxRate.DecimalPoint = CType(0, Short)
        Me.txtAverageTaxRate.LabelText = "Average Tax Rate             "
        Me.txtAverageTaxRate.Location = New System.Drawing.Point(274, 253)
        Me.txtAverageTaxRate.MaxLength = 32767
        Me.txtAverageTaxRate.Multiline = False
        Me.txtAverageTaxRate.Name = "txtAverageTaxRate"
        Me.txtAverageTaxRate.Size = New System.Drawing.Size(249, 27)
        Me.txtAverageTaxRate.TabIndex = 6
        Me.txtAverageTaxRate.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtAboveTaxRate
        '
        Me.txtAboveTaxRate.BackColor = System.Drawing.Color.Empty
        Me.txtAboveTaxRate.BackColor2 = System.Drawing.Color.Empty
        Me.txtAboveTaxRate.DataType = "numeric"
        Me.txtAboveTaxRate.DecimalPoint = CType(0, Short)
        Me.txtAboveTaxRate.LabelText = "Tax Rate                           "
        Me.txtAboveTaxRate.Location = New System.Drawing.Point(274, 194)
        Me.txtAboveTaxRate.MaxLength = 32767
        Me.txtAboveTaxRate.Multiline = False
        Me.txtAboveTaxRate.Name = "txtAboveTaxRate"
        Me.txtAboveTaxRate.Size = New System.Drawing.Size(249, 27)
        Me.txtAboveTaxRate.TabIndex = 5
        Me.txtAboveTaxRate.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtAboveChargeableIncome
        '
        Me.txtAboveChargeableIncome.BackColor = System.Drawing.Color.Empty
        Me.txtAboveChargeableIncome.BackColor2 = System.Drawing.Color.Empty
        Me.txtAboveChargeableIncome.DataType = "integer"
        Me.txtAboveChargeableIncome.DecimalPoint = CType(0, Short)
        Me.txtAboveChargeableIncome.Enabled = False
        Me.txtAboveChargeableIncome.LabelText = "Above Chargeable Income"
        Me.txtAboveChargeableIncome.Location = New System.Drawing.Point(274, 160)
        Me.txtAboveChargeableIncome.MaxLength = 32767
        Me.txtAboveChargeableIncome.Multiline = False
        Me.txtAboveChargeableIncome.Name = "txtAboveChargeableIncome"
        Me.txtAboveChargeableIncome.Size = New System.Drawing.Size(249, 27)
        Me.txtAboveChargeableIncome.TabIndex = 4
        Me.txtAboveChargeableIncome.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtFromTaxRate
        '
        Me.txtFromTaxRate.BackColor = System.Drawing.Color.Empty
        Me.txtFromTaxRate.BackColor2 = System.Drawing.Color.Empty
        Me.txtFromTaxRate.DataType = "numeric"
        Me.txtFromTaxRate.DecimalPoint = CType(0, Short)
        Me.txtFromTaxRate.LabelText = "Tax Rate                           "
        Me.txtFromTaxRate.Location = New System.Drawing.Point(274, 97)
        Me.txtFromTaxRate.MaxLength = 32767
        Me.txtFromTaxRate.Multiline = False
        Me.txtFromTaxRate.Name = "txtFromTaxRate"
        Me.txtFromTaxRate.Size = New System.Drawing.Size(249, 27)
        Me.txtFromTaxRate.TabIndex = 3
        Me.txtFromTaxRate.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtToChargeableIncome
        '
        Me.txtToChargeableIncome.BackColor = System.Drawing.Color.Empty
        Me.txtToChargeableIncome.BackColor2 = System.Drawing.Color.Empty
        Me.txtToChargeableIncome.DataType = "integer"
        Me.txtToChargeableIncome.DecimalPoint = CType(0, Short)
        Me.txtToChargeableIncome.LabelText = "Up To                               "
        Me.txtToChargeableIncome.Location = New System.Drawing.Point(274, 62)
        Me.txtToChargeableIncome.MaxLength = 32767
        Me.txtToChargeableIncome.Multiline = False
        Me.txtToChargeableIncome.Name = "txtToChargeableIncome"
        Me.txtToChargeableIncome.Size = New System.Drawing.Size(249, 27)
        Me.txtToChargeableIncome.TabIndex = 2
        Me.txtToChargeableIncome.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtFrmChargeableIncome
        '
        Me.txtFrmChargeableIncome.BackColor = System.Drawing.Color.Empty
        Me.txtFrmChargeableIncome.BackColor2 = System.Drawing.Color.Empty
        Me.txtFrmChargeableIncome.DataType = "integer"
        Me.txtFrmChargeableIncome.DecimalPoint = CType(0, Short)
        Me.txtFrmChargeableIncome.Enabled = False
        Me.txtFrmChargeableIncome.LabelText = "From Chargeable Income  "
        Me.txtFrmChargeableIncome.Location = New System.Drawing.Point(275, 36)
        Me.txtFrmChargeableIncome.MaxLength = 32767
        Me.txtFrmChargeableIncome.Multiline = False
        Me.txtFrmChargeableIncome.Name = "txtFrmChargeableIncome"
        Me.txtFrmChargeableIncome.Size = New System.Drawing.Size(249, 27)
        Me.txtFrmChargeableIncome.TabIndex = 1
        Me.txtFrmChargeableIncome.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtFrmChargeableIncome.Visible = False
        '
        'lblStatutoryTaxRate
        '
        Me.lblStatutoryTaxRate.AutoSize = True
        Me.lblStatutoryTaxRate.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStatutoryTaxRate.Location = New System.Drawing.Point(239, 15)
        Me.lblStatutoryTaxRate.Name = "lblStatutoryTaxRate"
        Me.lblStatutoryTaxRate.Size = New System.Drawing.Size(149, 18)
        Me.lblStatutoryTaxRate.TabIndex = 8
        Me.lblStatutoryTaxRate.Text = "Statutory Tax Rate"
        '
        'btnTaxRateBack
        '
        Me.btnTaxRateBack.Location = New System.Drawing.Point(506, 414)
        Me.btnTaxRateBack.Name = "btnTaxRateBack"
        Me.btnTaxRateBack.Size = New System.Drawing.Size(75, 23)
        Me.btnTaxRateBack.TabIndex = 8
        Me.btnTaxRateBack.Text = "Back"
        Me.btnTaxRateBack.UseVisualStyleBackColor = True
        '
        'btnTaxRateNext
        '
        Me.btnTaxRateNext.Location = New System.Drawing.Point(587, 414)
        Me.btnTaxRateNext.Name = "btnTaxRateNext"
        Me.btnTaxRateNext.Size = New System.Drawing.Size(75, 23)
        Me.btnTaxRateNext.TabIndex = 7
        Me.btnTaxRateNext.Text = "Next"
        Me.btnTaxRateNext.UseVisualStyleBackColor = True
        '
        'PictureBox3
        '
        Me.PictureBox3.BackgroundImage = My.Resources.Resources.fotolia_1804836
        Me.PictureBox3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox3.InitialImage = Nothing
        Me.PictureBox3.Location = New System.Drawing.Point(4, 9)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(216, 436)
        Me.PictureBox3.TabIndex = 0
        Me.PictureBox3.TabStop = False
        '
        'grpbProgress
        '
        Me.grpbProgress.BackColor = System.Drawing.Color.LavenderBlush
        Me.grpbProgress.Controls.Add(Me.lblStatus)
        Me.grpbProgress.Controls.Add(Me.ProgressBar)
        Me.grpbProgress.Controls.Add(Me.btnProgressBack)
        Me.grpbProgress.Controls.Add(Me.btnProgressNext)
        Me.grpbProgress.Controls.Add(Me.lblProgressHeader)
        Me.grpbProgress.Controls.Add(Me.pbProgress)
        Me.grpbProgress.Location = New System.Drawing.Point(136, 3)
        Me.grpbProgress.Name = "grpbProgress"
        Me.grpbProgress.Size = New System.Drawing.Size(16, 451)
        Me.grpbProgress.TabIndex = 7
        Me.grpbProgress.TabStop = False
        Me.grpbProgress.Visible = False
        '
        'lblStatus
        '
        Me.lblStatus.Location = New System.Drawing.Point(233, 48)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(421, 195)
        Me.lblStatus.TabIndex = 9
        '
        'ProgressBar
        '
        Me.ProgressBar.Location = New System.Drawing.Point(228, 416)
        Me.ProgressBar.Name = "ProgressBar"
        Me.ProgressBar.Size = New System.Drawing.Size(433, 23)
        Me.ProgressBar.TabIndex = 8
        '
        'btnProgressBack
        '
        Me.btnProgressBack.Location = New System.Drawing.Point(505, 387)
        Me.btnProgressBack.Name = "btnProgressBack"
        Me.btnProgressBack.Size = New System.Drawing.Size(75, 23)
        Me.btnProgressBack.TabIndex = 2
        Me.btnProgressBack.Text = "Back"
        Me.btnProgressBack.UseVisualStyleBackColor = True
        Me.btnProgressBack.Visible = False
        '
        'btnProgressNext
        '
        Me.btnProgressNext.Location = New System.Drawing.Point(586, 387)
        Me.btnProgressNext.Name = "btnProgressNext"
        Me.btnProgressNext.Size = New System.Drawing.Size(75, 23)
        Me.btnProgressNext.TabIndex = 1
        Me.btnProgressNext.Text = "Next"
        Me.btnProgressNext.UseVisualStyleBackColor = True
        Me.btnProgressNext.Visible = False
        '
        'lblProgressHeader
        '
        Me.lblProgressHeader.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProgressHeader.Location = New System.Drawing.Point(226, 16)
        Me.lblProgressHeader.Name = "lblProgressHeader"
        Me.lblProgressHeader.Size = New System.Drawing.Size(442, 32)
        Me.lblProgressHeader.TabIndex = 1
        Me.lblProgressHeader.Text = "Setup in progress, please wait. .........."
        '
        'pbProgress
        '
        Me.pbProgress.BackgroundImage = My.Resources.Resources.fotolia_2229245
        Me.pbProgress.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.pbProgress.Location = New System.Drawing.Point(6, 12)
        Me.pbProgress.Name = "pbProgress"
        Me.pbProgress.Size = New System.Drawing.Size(216, 436)
        Me.pbProgress.TabIndex = 0
        Me.pbProgress.TabStop = False
        '
        'grpbNoDefPeriod
        '
        Me.grpbNoDefPeriod.BackColor = System.Drawing.Color.PeachPuff
        Me.grpbNoDefPeriod.Controls.Add(Me.cmbFinYear)
        Me.grpbNoDefPeriod.Controls.Add(Me.btnNoDefPeriodBack)
        Me.grpbNoDefPeriod.Controls.Add(Me.btnNoDefPeriodNext)
        Me.grpbNoDefPeriod.Controls.Add(Me.Label2)
        Me.grpbNoDefPeriod.Controls.Add(Me.PictureBox2)
        Me.grpbNoDefPeriod.Location = New System.Drawing.Point(82, 3)
        Me.grpbNoDefPeriod.Name = "grpbNoDefPeriod"
        Me.grpbNoDefPeriod.Size = New System.Drawing.Size(10, 451)
        Me.grpbNoDefPeriod.TabIndex = 10
        Me.grpbNoDefPeriod.TabStop = False
        Me.grpbNoDefPeriod.Visible = False
        '
        'cmbFinYear
        '
        Me.cmbFinYear.BackColor = System.Drawing.Color.Empty
        Me.cmbFinYear.BackColor2 = System.Drawing.Color.Empty
        Me.cmbFinYear.DataSource = Nothing
        Me.cmbFinYear.DisplayMember = ""
        Me.cmbFinYear.DropDownStyle = FMergeControl.FMerge_ComboBoxThm.DropDwonStyle.DropDownList
        Me.cmbFinYear.FormattingEnabled = False
        Me.cmbFinYear.LabelText = "New Financial Year"
        Me.cmbFinYear.Location = New System.Drawing.Point(228, 48)
        Me.cmbFinYear.Name = "cmbFinYear"
        Me.cmbFinYear.SelectedText = ""
        Me.cmbFinYear.SelectedValue = Nothing
        Me.cmbFinYear.Size = New System.Drawing.Size(352, 31)
        Me.cmbFinYear.TabIndex = 1
        Me.cmbFinYear.ValueMember = ""
        '
        'btnNoDefPeriodBack
        '
        Me.btnNoDefPeriodBack.Location = New System.Drawing.Point(490, 417)
        Me.btnNoDefPeriodBack.Name = "btnNoDefPeriodBack"
        Me.btnNoDefPeriodBack.Size = New System.Drawing.Size(75, 23)
        Me.btnNoDefPeriodBack.TabIndex = 3
        Me.btnNoDefPeriodBack.Text = "Back"
        Me.btnNoDefPeriodBack.UseVisualStyleBackColor = True
        '
        'btnNoDefPeriodNext
        '
        Me.btnNoDefPeriodNext.Location = New System.Drawing.Point(580, 417)
        Me.btnNoDefPeriodNext.Name = "btnNoDefPeriodNext"
        Me.btnNoDefPeriodNext.Size = New System.Drawing.Size(75, 23)
        Me.btnNoDefPeriodNext.TabIndex = 2
        Me.btnNoDefPeriodNext.Text = "Next"
        Me.btnNoDefPeriodNext.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(226, 16)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(437, 49)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Please specified new financial year"
        '
        'PictureBox2
        '
        Me.PictureBox2.BackgroundImage = My.Resources.Resources.j0422497
        Me.PictureBox2.Location = New System.Drawing.Point(6, 12)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(216, 433)
        Me.PictureBox2.TabIndex = 0
        Me.PictureBox2.TabStop = False
        '
        'pbLogo
        '
        Me.pbLogo.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pbLogo.Location = New System.Drawing.Point(3, 4)
        Me.pbLogo.Name = "pbLogo"
        Me.pbLogo.Size = New System.Drawing.Size(673, 89)
        Me.pbLogo.TabIndex = 2
        Me.pbLogo.TabStop = False
        '
        'T_YearEnd
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(682, 571)
        Me.Controls.Add(Me.FMerge_Panel1)
        Me.Controls.Add(Me.lblInfo)
        Me.Name = "T_YearEnd"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text = "Year End Process"
        Me.FMerge_Panel1.ResumeLayout(False)
        Me.pnlGroup.ResumeLayout(False)
        Me.grpbYesDefPeriod.ResumeLayout(False)
        CType(Me.pbYesDefPeriod, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpbWelcome.ResumeLayout(False)
        CType(Me.pbWelcome, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpbPeriodSel.ResumeLayout(False)
        Me.grpbPeriodSel.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpbBackup.ResumeLayout(False)
        Me.grpbBackup.PerformLayout()
        CType(Me.pbBackup, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpbTaxIncentive.ResumeLayout(False)
        Me.grpbTaxIncentive.PerformLayout()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpbFinish.ResumeLayout(False)
        CType(Me.pbFinish, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpbTaxRate.ResumeLayout(False)
        Me.grpbTaxRate.PerformLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpbProgress.ResumeLayout(False)
        CType(Me.pbProgress, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpbNoDefPeriod.ResumeLayout(False)
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbLogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblInfo As System.Windows.Forms.Label
    Friend WithEvents FMerge_Panel1 As FMergeControl.FMerge_Panel
    Friend WithEvents pbLogo As System.Windows.Forms.PictureBox
    Friend WithEvents pnlGroup As FMergeControl.FMerge_Panel
    Friend WithEvents grpbYesDefPeriod As System.Windows.Forms.GroupBox
    Friend WithEvents txtFiscalYear As FMergeControl.FMerge_TextboxThm
    Friend WithEvents dtpEndDate As FMergeControl.FMerge_DatePickerThm
    Friend WithEvents btnYesDefPeriodBack As System.Windows.Forms.Button
    Friend WithEvents btnYesDefPeriodNext As System.Windows.Forms.Button
    Friend WithEvents lblPeriodHeader1 As System.Windows.Forms.Label
    Friend WithEvents pbYesDefPeriod As System.Windows.Forms.PictureBox
    Friend WithEvents grpbProgress As System.Windows.Forms.GroupBox
    Friend WithEvents lblStatus As System.Windows.Forms.Label
    Friend WithEvents ProgressBar As System.Windows.Forms.ProgressBar
    Friend WithEvents btnProgressBack As System.Windows.Forms.Button
    Friend WithEvents btnProgressNext As System.Windows.Forms.Button
    Friend WithEvents lblProgressHeader As System.Windows.Forms.Label
    Friend WithEvents pbProgress As System.Windows.Forms.PictureBox
    Friend WithEvents grpbFinish As System.Windows.Forms.GroupBox
    Friend WithEvents btnFinish As System.Windows.Forms.Button
    Friend WithEvents lblFinishHeader As System.Windows.Forms.Label
    Friend WithEvents pbFinish As System.Windows.Forms.PictureBox
    Friend WithEvents grpbWelcome As System.Windows.Forms.GroupBox
    Friend WithEvents lblWelcomeHeader2 As System.Windows.Forms.Label
    Friend WithEvents btnWelcomeCancel As System.Windows.Forms.Button
    Friend WithEvents btnWelcomeNext As System.Windows.Forms.Button
    Friend WithEvents lblWelcomeHeader1 As System.Windows.Forms.Label
    Friend WithEvents pbWelcome As System.Windows.Forms.PictureBox
    Friend WithEvents dtpStartDate As FMergeControl.FMerge_DatePickerThm
    Friend WithEvents grpbPeriodSel As System.Windows.Forms.GroupBox
    Friend WithEvents btnSelPeriodBack As System.Windows.Forms.Button
    Friend WithEvents btnSelPeriodNext As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents rbtnNo As System.Windows.Forms.RadioButton
    Friend WithEvents rbtnYes As System.Windows.Forms.RadioButton
    Friend WithEvents grpbNoDefPeriod As System.Windows.Forms.GroupBox
    Friend WithEvents cmbFinYear As FMergeControl.FMerge_ComboBoxThm
    Friend WithEvents btnNoDefPeriodBack As System.Windows.Forms.Button
    Friend WithEvents btnNoDefPeriodNext As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents grpbBackup As System.Windows.Forms.GroupBox
    Friend WithEvents btnBackupBack As System.Windows.Forms.Button
    Friend WithEvents btnBackupNext As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents pbBackup As System.Windows.Forms.PictureBox
    Friend WithEvents grpbTaxRate As System.Windows.Forms.GroupBox
    Friend WithEvents btnTaxRateBack As System.Windows.Forms.Button
    Friend WithEvents btnTaxRateNext As System.Windows.Forms.Button
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents lblStatutoryTaxRate As System.Windows.Forms.Label
    Friend WithEvents txtToChargeableIncome As FMergeControl.FMerge_NumberBoxThm
    Friend WithEvents txtFrmChargeableIncome As FMergeControl.FMerge_NumberBoxThm
    Friend WithEvents txtFromTaxRate As FMergeControl.FMerge_NumberBoxThm
    Friend WithEvents txtAboveTaxRate As FMergeControl.FMerge_NumberBoxThm
    Friend WithEvents txtAboveChargeableIncome As FMergeControl.FMerge_NumberBoxThm
    Friend WithEvents txtAverageTaxRate As FMergeControl.FMerge_NumberBoxThm
    Friend WithEvents grpbTaxIncentive As System.Windows.Forms.GroupBox
    Friend WithEvents txtITASI As FMergeControl.FMerge_NumberBoxThm
    Friend WithEvents txtRestrictRASI As FMergeControl.FMerge_NumberBoxThm
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents btnTaxIncentiveBack As System.Windows.Forms.Button
    Friend WithEvents btnTaxIncentiveNext As System.Windows.Forms.Button
    Friend WithEvents PictureBox4 As System.Windows.Forms.PictureBox
    Friend WithEvents lblRA As System.Windows.Forms.Label
    Friend WithEvents lblITA As System.Windows.Forms.Label
    Friend WithEvents txtLocation As FMergeControl.FMerge_TextboxThm
    Friend WithEvents btnBrowse As System.Windows.Forms.Button
    Friend WithEvents FolderBrowserDialog As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents lblIAA As System.Windows.Forms.Label
    Friend WithEvents txtIAA As FMergeControl.FMerge_NumberBoxThm
    Friend WithEvents chkBackup As System.Windows.Forms.CheckBox
End Class
