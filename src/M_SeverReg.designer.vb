<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class M_SeverReg
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.FMerge_Panel1 = New FMergeControl.FMerge_Panel()
        Me.grpbServer = New System.Windows.Forms.GroupBox()
        Me.btnCheck = New System.Windows.Forms.Button()
        Me.txtServerPassword = New System.Windows.Forms.TextBox()
        Me.txtServerUserId = New System.Windows.Forms.TextBox()
        Me.lblPassword = New System.Windows.Forms.Label()
        Me.lblUserId = New System.Windows.Forms.Label()
        Me.txtServerName = New System.Windows.Forms.TextBox()
        Me.lblservername = New System.Windows.Forms.Label()
        Me.rbtnNetwork = New System.Windows.Forms.RadioButton()
        Me.rbtnLocal = New System.Windows.Forms.RadioButton()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.txtServerPassword1 = New FMergeControl.FMerge_TextboxThm()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.txtServerUserId1 = New FMergeControl.FMerge_TextboxThm()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.txtServerName1 = New FMergeControl.FMerge_TextboxThm()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.btnOk = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.PictureBox14 = New System.Windows.Forms.PictureBox()
        Me.FMerge_Panel1.SuspendLayout()
        Me.grpbServer.SuspendLayout()
        CType(Me.PictureBox14, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'FMerge_Panel1
        '
        Me.FMerge_Panel1.BackColor = System.Drawing.Color.Empty
        Me.FMerge_Panel1.BackColor2 = System.Drawing.Color.Empty
        Me.FMerge_Panel1.Controls.Add(Me.grpbServer)
        Me.FMerge_Panel1.Location = New System.Drawing.Point(3, 1)
        Me.FMerge_Panel1.Name = "FMerge_Panel1"
        Me.FMerge_Panel1.Size = New System.Drawing.Size(650, 451)
        Me.FMerge_Panel1.TabIndex = 28
        '
        'grpbServer
        '
        Me.grpbServer.BackColor = System.Drawing.Color.Transparent
        Me.grpbServer.Controls.Add(Me.btnCheck)
        Me.grpbServer.Controls.Add(Me.txtServerPassword)
        Me.grpbServer.Controls.Add(Me.txtServerUserId)
        Me.grpbServer.Controls.Add(Me.lblPassword)
        Me.grpbServer.Controls.Add(Me.lblUserId)
        Me.grpbServer.Controls.Add(Me.txtServerName)
        Me.grpbServer.Controls.Add(Me.lblservername)
        Me.grpbServer.Controls.Add(Me.rbtnNetwork)
        Me.grpbServer.Controls.Add(Me.rbtnLocal)
        Me.grpbServer.Controls.Add(Me.Label20)
        Me.grpbServer.Controls.Add(Me.txtServerPassword1)
        Me.grpbServer.Controls.Add(Me.Label17)
        Me.grpbServer.Controls.Add(Me.txtServerUserId1)
        Me.grpbServer.Controls.Add(Me.Label18)
        Me.grpbServer.Controls.Add(Me.txtServerName1)
        Me.grpbServer.Controls.Add(Me.Label19)
        Me.grpbServer.Controls.Add(Me.Label16)
        Me.grpbServer.Controls.Add(Me.btnOk)
        Me.grpbServer.Controls.Add(Me.btnCancel)
        Me.grpbServer.Controls.Add(Me.PictureBox14)
        Me.grpbServer.Location = New System.Drawing.Point(3, 0)
        Me.grpbServer.Name = "grpbServer"
        Me.grpbServer.Size = New System.Drawing.Size(644, 448)
        Me.grpbServer.TabIndex = 27
        Me.grpbServer.TabStop = False
        '
        'btnCheck
        '
        Me.btnCheck.Location = New System.Drawing.Point(505, 417)
        Me.btnCheck.Name = "btnCheck"
        Me.btnCheck.Size = New System.Drawing.Size(120, 23)
        Me.btnCheck.TabIndex = 25
        Me.btnCheck.Text = "Check Connection"
        Me.btnCheck.UseVisualStyleBackColor = True
        '
        'txtServerPassword
        '
        Me.txtServerPassword.Location = New System.Drawing.Point(330, 272)
        Me.txtServerPassword.Name = "txtServerPassword"
        Me.txtServerPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtServerPassword.Size = New System.Drawing.Size(295, 20)
        Me.txtServerPassword.TabIndex = 4
        '
        'txtServerUserId
        '
        Me.txtServerUserId.Location = New System.Drawing.Point(330, 209)
        Me.txtServerUserId.Name = "txtServerUserId"
        Me.txtServerUserId.Size = New System.Drawing.Size(295, 20)
        Me.txtServerUserId.TabIndex = 3
        '
        'lblPassword
        '
        Me.lblPassword.AutoSize = True
        Me.lblPassword.Location = New System.Drawing.Point(245, 279)
        Me.lblPassword.Name = "lblPassword"
        Me.lblPassword.Size = New System.Drawing.Size(53, 13)
        Me.lblPassword.TabIndex = 24
        Me.lblPassword.Text = "Password"
        '
        'lblUserId
        '
        Me.lblUserId.AutoSize = True
        Me.lblUserId.Location = New System.Drawing.Point(245, 212)
        Me.lblUserId.Name = "lblUserId"
        Me.lblUserId.Size = New System.Drawing.Size(41, 13)
        Me.lblUserId.TabIndex = 23
        Me.lblUserId.Text = "User Id"
        '
        'txtServerName
        '
        Me.txtServerName.Location = New System.Drawing.Point(330, 148)
        Me.txtServerName.Name = "txtServerName"
        Me.txtServerName.Size = New System.Drawing.Size(295, 20)
        Me.txtServerName.TabIndex = 2
        '
        'lblservername
        '
        Me.lblservername.AutoSize = True
        Me.lblservername.Location = New System.Drawing.Point(245, 151)
        Me.lblservername.Name = "lblservername"
        Me.lblservername.Size = New System.Drawing.Size(69, 13)
        Me.lblservername.TabIndex = 21
        Me.lblservername.Text = "Server Name"
        '
        'rbtnNetwork
        '
        Me.rbtnNetwork.AutoSize = True
        Me.rbtnNetwork.Location = New System.Drawing.Point(345, 314)
        Me.rbtnNetwork.Name = "rbtnNetwork"
        Me.rbtnNetwork.Size = New System.Drawing.Size(65, 17)
        Me.rbtnNetwork.TabIndex = 1
        Me.rbtnNetwork.Text = "Network"
        Me.rbtnNetwork.UseVisualStyleBackColor = True
        Me.rbtnNetwork.Visible = False
        '
        'rbtnLocal
        '
        Me.rbtnLocal.AutoSize = True
        Me.rbtnLocal.Checked = True
        Me.rbtnLocal.Location = New System.Drawing.Point(241, 313)
        Me.rbtnLocal.Name = "rbtnLocal"
        Me.rbtnLocal.Size = New System.Drawing.Size(51, 17)
        Me.rbtnLocal.TabIndex = 1
        Me.rbtnLocal.TabStop = True
        Me.rbtnLocal.Text = "Local"
        Me.rbtnLocal.UseVisualStyleBackColor = True
        Me.rbtnLocal.Visible = False
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(235, 59)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(239, 14)
        Me.Label20.TabIndex = 19
        Me.Label20.Text = "FinDefer Tax running at Local or Netowrk?"
        '
        'txtServerPassword1
        '
        Me.txtServerPassword1.BackColor = System.Drawing.Color.Empty
        Me.txtServerPassword1.BackColor2 = System.Drawing.Color.Empty
        Me.txtServerPassword1.DataType = Nothing
        Me.txtServerPassword1.DecimalPoint = CType(0, Short)
        Me.txtServerPassword1.LabelText = "Password       "
        Me.txtServerPassword1.Location = New System.Drawing.Point(231, 356)
        Me.txtServerPassword1.MaxLength = 32767
        Me.txtServerPassword1.Multiline = False
        Me.txtServerPassword1.Name = "txtServerPassword1"
        Me.txtServerPassword1.PasswordChar = "*"
        Me.txtServerPassword1.Size = New System.Drawing.Size(402, 29)
        Me.txtServerPassword1.TabIndex = 4
        Me.txtServerPassword1.Visible = False
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(235, 244)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(310, 14)
        Me.Label17.TabIndex = 17
        Me.Label17.Text = "Please provide server password for login to FinDeferTax"
        '
        'txtServerUserId1
        '
        Me.txtServerUserId1.BackColor = System.Drawing.Color.Empty
        Me.txtServerUserId1.BackColor2 = System.Drawing.Color.Empty
        Me.txtServerUserId1.DataType = Nothing
        Me.txtServerUserId1.DecimalPoint = CType(0, Short)
        Me.txtServerUserId1.LabelText = "User Id          "
        Me.txtServerUserId1.Location = New System.Drawing.Point(231, 337)
        Me.txtServerUserId1.MaxLength = 32767
        Me.txtServerUserId1.Multiline = False
        Me.txtServerUserId1.Name = "txtServerUserId1"
        Me.txtServerUserId1.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txtServerUserId1.Size = New System.Drawing.Size(402, 29)
        Me.txtServerUserId1.TabIndex = 3
        Me.txtServerUserId1.Visible = False
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(235, 181)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(297, 14)
        Me.Label18.TabIndex = 15
        Me.Label18.Text = "Please provide server user Id for login to FinDeferTax"
        '
        'txtServerName1
        '
        Me.txtServerName1.BackColor = System.Drawing.Color.Empty
        Me.txtServerName1.BackColor2 = System.Drawing.Color.Empty
        Me.txtServerName1.DataType = Nothing
        Me.txtServerName1.DecimalPoint = CType(0, Short)
        Me.txtServerName1.Enabled = False
        Me.txtServerName1.LabelText = "Server Name "
        Me.txtServerName1.Location = New System.Drawing.Point(231, 379)
        Me.txtServerName1.MaxLength = 32767
        Me.txtServerName1.Multiline = False
        Me.txtServerName1.Name = "txtServerName1"
        Me.txtServerName1.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txtServerName1.Size = New System.Drawing.Size(402, 29)
        Me.txtServerName1.TabIndex = 2
        Me.txtServerName1.Visible = False
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(235, 122)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(282, 14)
        Me.Label19.TabIndex = 13
        Me.Label19.Text = "What is server name or IP for using in FinDeferTax"
        '
        'Label16
        '
        Me.Label16.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(235, 17)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(398, 42)
        Me.Label16.TabIndex = 12
        Me.Label16.Text = "Please specify FinDeferTax server"
        '
        'btnOk
        '
        Me.btnOk.Location = New System.Drawing.Point(505, 417)
        Me.btnOk.Name = "btnOk"
        Me.btnOk.Size = New System.Drawing.Size(120, 23)
        Me.btnOk.TabIndex = 6
        Me.btnOk.Text = "Ok"
        Me.btnOk.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(379, 417)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(120, 23)
        Me.btnCancel.TabIndex = 5
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'PictureBox14
        '
        Me.PictureBox14.Image = My.Resources.Resources.j0400042
        Me.PictureBox14.Location = New System.Drawing.Point(6, 12)
        Me.PictureBox14.Name = "PictureBox14"
        Me.PictureBox14.Size = New System.Drawing.Size(216, 428)
        Me.PictureBox14.TabIndex = 0
        Me.PictureBox14.TabStop = False
        '
        'M_SeverReg
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(655, 452)
        Me.ControlBox = False
        Me.Controls.Add(Me.FMerge_Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "M_SeverReg"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.FMerge_Panel1.ResumeLayout(False)
        Me.grpbServer.ResumeLayout(False)
        Me.grpbServer.PerformLayout()
        CType(Me.PictureBox14, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents grpbServer As System.Windows.Forms.GroupBox
    Friend WithEvents rbtnNetwork As System.Windows.Forms.RadioButton
    Friend WithEvents rbtnLocal As System.Windows.Forms.RadioButton
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents txtServerPassword1 As FMergeControl.FMerge_TextboxThm
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents txtServerUserId1 As FMergeControl.FMerge_TextboxThm
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents txtServerName1 As FMergeControl.FMerge_TextboxThm
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents btnOk As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents PictureBox14 As System.Windows.Forms.PictureBox
    Friend WithEvents FMerge_Panel1 As FMergeControl.FMerge_Panel
    Friend WithEvents lblservername As System.Windows.Forms.Label
    Friend WithEvents txtServerName As System.Windows.Forms.TextBox
    Friend WithEvents txtServerPassword As System.Windows.Forms.TextBox
    Friend WithEvents txtServerUserId As System.Windows.Forms.TextBox
    Friend WithEvents lblPassword As System.Windows.Forms.Label
    Friend WithEvents lblUserId As System.Windows.Forms.Label
    Friend WithEvents btnCheck As System.Windows.Forms.Button
End Class
