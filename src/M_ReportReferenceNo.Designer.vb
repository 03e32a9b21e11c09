<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class M_ReportReferenceNo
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(M_ReportReferenceNo))
        Me.tabpReferenceIII = New System.Windows.Forms.TabPage
        Me.txtScheduleO = New FMergeControl.Fmerge_TextBox
        Me.lblScheduleO = New System.Windows.Forms.Label
        Me.txtScheduleP_2 = New FMergeControl.Fmerge_TextBox
        Me.txtScheduleP_1_2 = New FMergeControl.Fmerge_TextBox
        Me.txtScheduleP_1_1 = New FMergeControl.Fmerge_TextBox
        Me.txtScheduleP = New FMergeControl.Fmerge_TextBox
        Me.lblScheduleP_1_2 = New System.Windows.Forms.Label
        Me.lblScheduleP_1_1 = New System.Windows.Forms.Label
        Me.lblScheduleP_2 = New System.Windows.Forms.Label
        Me.lblScheduleP = New System.Windows.Forms.Label
        Me.txtSecheduleP_2_2 = New FMergeControl.Fmerge_TextBox
        Me.txtScheduleP_2_1 = New FMergeControl.Fmerge_TextBox
        Me.lblScheduleP_2_2 = New System.Windows.Forms.Label
        Me.lblScheduleP_2_1 = New System.Windows.Forms.Label
        Me.txtScheduleQ = New FMergeControl.Fmerge_TextBox
        Me.lblScheduleQ = New System.Windows.Forms.Label
        Me.txtScheduleQ_2 = New FMergeControl.Fmerge_TextBox
        Me.txtScheduleQ_1 = New FMergeControl.Fmerge_TextBox
        Me.lblScheduleQ_2 = New System.Windows.Forms.Label
        Me.lblScheduleQ_1 = New System.Windows.Forms.Label
        Me.tabpReferenceII = New System.Windows.Forms.TabPage
        Me.txtScheduleJ_3 = New FMergeControl.Fmerge_TextBox
        Me.lblScheduleJ_3 = New System.Windows.Forms.Label
        Me.txtScheduleI_1_1 = New FMergeControl.Fmerge_TextBox
        Me.txtScheduleI_1 = New FMergeControl.Fmerge_TextBox
        Me.txtScheduleG = New FMergeControl.Fmerge_TextBox
        Me.lblScheduleI_1_1 = New System.Windows.Forms.Label
        Me.lblScheduleI_1 = New System.Windows.Forms.Label
        Me.lblScheduleG = New System.Windows.Forms.Label
        Me.txtScheduleI_1_2 = New FMergeControl.Fmerge_TextBox
        Me.lblScheduleI_1_2 = New System.Windows.Forms.Label
        Me.txtScheduleJ_2_1 = New FMergeControl.Fmerge_TextBox
        Me.txtScheduleJ_2 = New FMergeControl.Fmerge_TextBox
        Me.txtScheduleI_3 = New FMergeControl.Fmerge_TextBox
        Me.txtScheduleI_1_3 = New FMergeControl.Fmerge_TextBox
        Me.txtScheduleI_2 = New FMergeControl.Fmerge_TextBox
        Me.lblScheduleJ_2_1 = New System.Windows.Forms.Label
        Me.lblScheduleJ_2 = New System.Windows.Forms.Label
        Me.lblSchedule1_3 = New System.Windows.Forms.Label
        Me.lblScheduleI_1_3 = New System.Windows.Forms.Label
        Me.ScheduleI_2 = New System.Windows.Forms.Label
        Me.tabpReferenceI = New System.Windows.Forms.TabPage
        Me.txtCompanyID = New FMergeControl.Fmerge_TextBox
        Me.txtScheduleE = New FMergeControl.Fmerge_TextBox
        Me.txtScheduleD = New FMergeControl.Fmerge_TextBox
        Me.txtScheduleC = New FMergeControl.Fmerge_TextBox
        Me.txtScheduleB3 = New FMergeControl.Fmerge_TextBox
        Me.txtScheduleB2 = New FMergeControl.Fmerge_TextBox
        Me.txtScheduleB1 = New FMergeControl.Fmerge_TextBox
        Me.txtStep6 = New FMergeControl.Fmerge_TextBox
        Me.txtStep5 = New FMergeControl.Fmerge_TextBox
        Me.txtStep4 = New FMergeControl.Fmerge_TextBox
        Me.lblScheduleE = New System.Windows.Forms.Label
        Me.lblScheduleD = New System.Windows.Forms.Label
        Me.lblScheduleC = New System.Windows.Forms.Label
        Me.lblScheduleB3 = New System.Windows.Forms.Label
        Me.lblScheduleB2 = New System.Windows.Forms.Label
        Me.lblScheduleB1 = New System.Windows.Forms.Label
        Me.lblStep6 = New System.Windows.Forms.Label
        Me.lblStep5 = New System.Windows.Forms.Label
        Me.lblStep4 = New System.Windows.Forms.Label
        Me.tabReportReferenceNo = New System.Windows.Forms.TabControl
        Me.tsReportReferenceNo = New System.Windows.Forms.ToolStrip
        Me.NewToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.SaveToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.DeleteToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.CloseToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.HelpToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.tabpReferenceIII.SuspendLayout()
        Me.tabpReferenceII.SuspendLayout()
        Me.tabpReferenceI.SuspendLayout()
        Me.tabReportReferenceNo.SuspendLayout()
        Me.tsReportReferenceNo.SuspendLayout()
        Me.SuspendLayout()
        '
        'tabpReferenceIII
        '
        Me.tabpReferenceIII.Controls.Add(Me.txtScheduleO)
        Me.tabpReferenceIII.Controls.Add(Me.lblScheduleO)
        Me.tabpReferenceIII.Controls.Add(Me.txtScheduleP_2)
        Me.tabpReferenceIII.Controls.Add(Me.txtScheduleP_1_2)
        Me.tabpReferenceIII.Controls.Add(Me.txtScheduleP_1_1)
        Me.tabpReferenceIII.Controls.Add(Me.txtScheduleP)
        Me.tabpReferenceIII.Controls.Add(Me.lblScheduleP_1_2)
        Me.tabpReferenceIII.Controls.Add(Me.lblScheduleP_1_1)
        Me.tabpReferenceIII.Controls.Add(Me.lblScheduleP_2)
        Me.tabpReferenceIII.Controls.Add(Me.lblScheduleP)
        Me.tabpReferenceIII.Controls.Add(Me.txtSecheduleP_2_2)
        Me.tabpReferenceIII.Controls.Add(Me.txtScheduleP_2_1)
        Me.tabpReferenceIII.Controls.Add(Me.lblScheduleP_2_2)
        Me.tabpReferenceIII.Controls.Add(Me.lblScheduleP_2_1)
        Me.tabpReferenceIII.Controls.Add(Me.txtScheduleQ)
        Me.tabpReferenceIII.Controls.Add(Me.lblScheduleQ)
        Me.tabpReferenceIII.Controls.Add(Me.txtScheduleQ_2)
        Me.tabpReferenceIII.Controls.Add(Me.txtScheduleQ_1)
        Me.tabpReferenceIII.Controls.Add(Me.lblScheduleQ_2)
        Me.tabpReferenceIII.Controls.Add(Me.lblScheduleQ_1)
        Me.tabpReferenceIII.Location = New System.Drawing.Point(4, 24)
        Me.tabpReferenceIII.Name = "tabpReferenceIII"
        Me.tabpReferenceIII.Padding = New System.Windows.Forms.Padding(3)
        Me.tabpReferenceIII.Size = New System.Drawing.Size(624, 376)
        Me.tabpReferenceIII.TabIndex = 2
        Me.tabpReferenceIII.Text = "Reference III"
        Me.tabpReferenceIII.UseVisualStyleBackColor = True
        '
        'txtScheduleO
        '
        Me.txtScheduleO.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtScheduleO.DataType = Nothing
        Me.txtScheduleO.DecimalPoint = CType(0, Short)
        Me.txtScheduleO.Location = New System.Drawing.Point(482, 16)
        Me.txtScheduleO.Name = "txtScheduleO"
        Me.txtScheduleO.Size = New System.Drawing.Size(100, 21)
        Me.txtScheduleO.TabIndex = 20
        Me.txtScheduleO.Tag = "ScheduleO"
        '
        'lblScheduleO
        '
        Me.lblScheduleO.AutoSize = True
        Me.lblScheduleO.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lblScheduleO.Location = New System.Drawing.Point(146, 21)
        Me.lblScheduleO.Name = "lblScheduleO"
        Me.lblScheduleO.Size = New System.Drawing.Size(304, 15)
        Me.lblScheduleO.TabIndex = 66
        Me.lblScheduleO.Text = "Reconciliation of Income Tax Expenses (Sechedule O)"
        '
        'txtScheduleP_2
        '
        Me.txtScheduleP_2.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtScheduleP_2.DataType = Nothing
        Me.txtScheduleP_2.DecimalPoint = CType(0, Short)
        Me.txtScheduleP_2.Location = New System.Drawing.Point(482, 143)
        Me.txtScheduleP_2.Name = "txtScheduleP_2"
        Me.txtScheduleP_2.Size = New System.Drawing.Size(100, 21)
        Me.txtScheduleP_2.TabIndex = 24
        Me.txtScheduleP_2.Tag = "ScheduleP_2"
        '
        'txtScheduleP_1_2
        '
        Me.txtScheduleP_1_2.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtScheduleP_1_2.DataType = Nothing
        Me.txtScheduleP_1_2.DecimalPoint = CType(0, Short)
        Me.txtScheduleP_1_2.Location = New System.Drawing.Point(482, 112)
        Me.txtScheduleP_1_2.Name = "txtScheduleP_1_2"
        Me.txtScheduleP_1_2.Size = New System.Drawing.Size(100, 21)
        Me.txtScheduleP_1_2.TabIndex = 23
        Me.txtScheduleP_1_2.Tag = "ScheduleP_1_2"
        '
        'txtScheduleP_1_1
        '
        Me.txtScheduleP_1_1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtScheduleP_1_1.DataType = Nothing
        Me.txtScheduleP_1_1.DecimalPoint = CType(0, Short)
        Me.txtScheduleP_1_1.Location = New System.Drawing.Point(482, 80)
        Me.txtScheduleP_1_1.Name = "txtScheduleP_1_1"
        Me.txtScheduleP_1_1.Size = New System.Drawing.Size(100, 21)
        Me.txtScheduleP_1_1.TabIndex = 22
        Me.txtScheduleP_1_1.Tag = "ScheduleP_1_1"
        '
        'txtScheduleP
        '
        Me.txtScheduleP.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtScheduleP.DataType = Nothing
        Me.txtScheduleP.DecimalPoint = CType(0, Short)
        Me.txtScheduleP.Location = New System.Drawing.Point(482, 48)
        Me.txtScheduleP.Name = "txtScheduleP"
        Me.txtScheduleP.Size = New System.Drawing.Size(100, 21)
        Me.txtScheduleP.TabIndex = 21
        Me.txtScheduleP.Tag = "ScheduleP"
        '
        'lblScheduleP_1_2
        '
        Me.lblScheduleP_1_2.AutoSize = True
        Me.lblScheduleP_1_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lblScheduleP_1_2.Location = New System.Drawing.Point(8, 117)
        Me.lblScheduleP_1_2.Name = "lblScheduleP_1_2"
        Me.lblScheduleP_1_2.Size = New System.Drawing.Size(442, 15)
        Me.lblScheduleP_1_2.TabIndex = 59
        Me.lblScheduleP_1_2.Text = "Under/(Over) Provision of Deferred Taxation In Previous Period (Schedule P-1-2)"
        '
        'lblScheduleP_1_1
        '
        Me.lblScheduleP_1_1.AutoSize = True
        Me.lblScheduleP_1_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lblScheduleP_1_1.Location = New System.Drawing.Point(189, 85)
        Me.lblScheduleP_1_1.Name = "lblScheduleP_1_1"
        Me.lblScheduleP_1_1.Size = New System.Drawing.Size(261, 15)
        Me.lblScheduleP_1_1.TabIndex = 58
        Me.lblScheduleP_1_1.Text = "Deferred Tax Liabilities/(Asset) Schedule P-1-1"
        '
        'lblScheduleP_2
        '
        Me.lblScheduleP_2.AutoSize = True
        Me.lblScheduleP_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lblScheduleP_2.Location = New System.Drawing.Point(258, 148)
        Me.lblScheduleP_2.Name = "lblScheduleP_2"
        Me.lblScheduleP_2.Size = New System.Drawing.Size(192, 15)
        Me.lblScheduleP_2.TabIndex = 57
        Me.lblScheduleP_2.Text = "Equity Component (Schedule P-2)"
        '
        'lblScheduleP
        '
        Me.lblScheduleP.AutoSize = True
        Me.lblScheduleP.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lblScheduleP.Location = New System.Drawing.Point(215, 53)
        Me.lblScheduleP.Name = "lblScheduleP"
        Me.lblScheduleP.Size = New System.Drawing.Size(235, 15)
        Me.lblScheduleP.TabIndex = 56
        Me.lblScheduleP.Text = "Deferred Taxation Summary (Schedule P)"
        '
        'txtSecheduleP_2_2
        '
        Me.txtSecheduleP_2_2.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtSecheduleP_2_2.DataType = Nothing
        Me.txtSecheduleP_2_2.DecimalPoint = CType(0, Short)
        Me.txtSecheduleP_2_2.Location = New System.Drawing.Point(482, 205)
        Me.txtSecheduleP_2_2.Name = "txtSecheduleP_2_2"
        Me.txtSecheduleP_2_2.Size = New System.Drawing.Size(100, 21)
        Me.txtSecheduleP_2_2.TabIndex = 26
        Me.txtSecheduleP_2_2.Tag = "ScheduleP_2_2"
        '
        'txtScheduleP_2_1
        '
        Me.txtScheduleP_2_1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtScheduleP_2_1.DataType = Nothing
        Me.txtScheduleP_2_1.DecimalPoint = CType(0, Short)
        Me.txtScheduleP_2_1.Location = New System.Drawing.Point(482, 174)
        Me.txtScheduleP_2_1.Name = "txtScheduleP_2_1"
        Me.txtScheduleP_2_1.Size = New System.Drawing.Size(100, 21)
        Me.txtScheduleP_2_1.TabIndex = 25
        Me.txtScheduleP_2_1.Tag = "ScheduleP_2_1"
        '
        'lblScheduleP_2_2
        '
        Me.lblScheduleP_2_2.AutoSize = True
        Me.lblScheduleP_2_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lblScheduleP_2_2.Location = New System.Drawing.Point(134, 210)
        Me.lblScheduleP_2_2.Name = "lblScheduleP_2_2"
        Me.lblScheduleP_2_2.Size = New System.Drawing.Size(318, 15)
        Me.lblScheduleP_2_2.TabIndex = 51
        Me.lblScheduleP_2_2.Text = "Deferred Taxation Summary - Equity Components (P-2-2)"
        '
        'lblScheduleP_2_1
        '
        Me.lblScheduleP_2_1.AutoSize = True
        Me.lblScheduleP_2_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lblScheduleP_2_1.Location = New System.Drawing.Point(73, 179)
        Me.lblScheduleP_2_1.Name = "lblScheduleP_2_1"
        Me.lblScheduleP_2_1.Size = New System.Drawing.Size(379, 15)
        Me.lblScheduleP_2_1.TabIndex = 50
        Me.lblScheduleP_2_1.Text = "Deferred Taxation Movement - Equity Components (Sehedule P-2-1)"
        '
        'txtScheduleQ
        '
        Me.txtScheduleQ.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtScheduleQ.DataType = Nothing
        Me.txtScheduleQ.DecimalPoint = CType(0, Short)
        Me.txtScheduleQ.Location = New System.Drawing.Point(482, 237)
        Me.txtScheduleQ.Name = "txtScheduleQ"
        Me.txtScheduleQ.Size = New System.Drawing.Size(100, 21)
        Me.txtScheduleQ.TabIndex = 27
        Me.txtScheduleQ.Tag = "ScheduleQ"
        '
        'lblScheduleQ
        '
        Me.lblScheduleQ.AutoSize = True
        Me.lblScheduleQ.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lblScheduleQ.Location = New System.Drawing.Point(203, 242)
        Me.lblScheduleQ.Name = "lblScheduleQ"
        Me.lblScheduleQ.Size = New System.Drawing.Size(249, 15)
        Me.lblScheduleQ.TabIndex = 48
        Me.lblScheduleQ.Text = "Current Tax Liabilities/(Assets)  (Schedule Q)"
        '
        'txtScheduleQ_2
        '
        Me.txtScheduleQ_2.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtScheduleQ_2.DataType = Nothing
        Me.txtScheduleQ_2.DecimalPoint = CType(0, Short)
        Me.txtScheduleQ_2.Location = New System.Drawing.Point(482, 296)
        Me.txtScheduleQ_2.Name = "txtScheduleQ_2"
        Me.txtScheduleQ_2.Size = New System.Drawing.Size(100, 21)
        Me.txtScheduleQ_2.TabIndex = 29
        Me.txtScheduleQ_2.Tag = "ScheduleQ_2"
        '
        'txtScheduleQ_1
        '
        Me.txtScheduleQ_1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtScheduleQ_1.DataType = Nothing
        Me.txtScheduleQ_1.DecimalPoint = CType(0, Short)
        Me.txtScheduleQ_1.Location = New System.Drawing.Point(482, 267)
        Me.txtScheduleQ_1.Name = "txtScheduleQ_1"
        Me.txtScheduleQ_1.Size = New System.Drawing.Size(100, 21)
        Me.txtScheduleQ_1.TabIndex = 28
        Me.txtScheduleQ_1.Tag = "ScheduleQ_1"
        '
        'lblScheduleQ_2
        '
        Me.lblScheduleQ_2.AutoSize = True
        Me.lblScheduleQ_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lblScheduleQ_2.Location = New System.Drawing.Point(71, 301)
        Me.lblScheduleQ_2.Name = "lblScheduleQ_2"
        Me.lblScheduleQ_2.Size = New System.Drawing.Size(381, 15)
        Me.lblScheduleQ_2.TabIndex = 39
        Me.lblScheduleQ_2.Text = "Under/(Over) Provision of Taxation in Previous Period (Schedule Q-2)"
        '
        'lblScheduleQ_1
        '
        Me.lblScheduleQ_1.AutoSize = True
        Me.lblScheduleQ_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lblScheduleQ_1.Location = New System.Drawing.Point(214, 272)
        Me.lblScheduleQ_1.Name = "lblScheduleQ_1"
        Me.lblScheduleQ_1.Size = New System.Drawing.Size(238, 15)
        Me.lblScheduleQ_1.TabIndex = 38
        Me.lblScheduleQ_1.Text = "Payment/(Recovery) of Tax (Schedule Q-1)"
        '
        'tabpReferenceII
        '
        Me.tabpReferenceII.Controls.Add(Me.txtScheduleJ_3)
        Me.tabpReferenceII.Controls.Add(Me.lblScheduleJ_3)
        Me.tabpReferenceII.Controls.Add(Me.txtScheduleI_1_1)
        Me.tabpReferenceII.Controls.Add(Me.txtScheduleI_1)
        Me.tabpReferenceII.Controls.Add(Me.txtScheduleG)
        Me.tabpReferenceII.Controls.Add(Me.lblScheduleI_1_1)
        Me.tabpReferenceII.Controls.Add(Me.lblScheduleI_1)
        Me.tabpReferenceII.Controls.Add(Me.lblScheduleG)
        Me.tabpReferenceII.Controls.Add(Me.txtScheduleI_1_2)
        Me.tabpReferenceII.Controls.Add(Me.lblScheduleI_1_2)
        Me.tabpReferenceII.Controls.Add(Me.txtScheduleJ_2_1)
        Me.tabpReferenceII.Controls.Add(Me.txtScheduleJ_2)
        Me.tabpReferenceII.Controls.Add(Me.txtScheduleI_3)
        Me.tabpReferenceII.Controls.Add(Me.txtScheduleI_1_3)
        Me.tabpReferenceII.Controls.Add(Me.txtScheduleI_2)
        Me.tabpReferenceII.Controls.Add(Me.lblScheduleJ_2_1)
        Me.tabpReferenceII.Controls.Add(Me.lblScheduleJ_2)
        Me.tabpReferenceII.Controls.Add(Me.lblSchedule1_3)
        Me.tabpReferenceII.Controls.Add(Me.lblScheduleI_1_3)
        Me.tabpReferenceII.Controls.Add(Me.ScheduleI_2)
        Me.tabpReferenceII.Location = New System.Drawing.Point(4, 24)
        Me.tabpReferenceII.Name = "tabpReferenceII"
        Me.tabpReferenceII.Padding = New System.Windows.Forms.Padding(3)
        Me.tabpReferenceII.Size = New System.Drawing.Size(624, 376)
        Me.tabpReferenceII.TabIndex = 1
        Me.tabpReferenceII.Text = "Reference II"
        Me.tabpReferenceII.UseVisualStyleBackColor = True
        '
        'txtScheduleJ_3
        '
        Me.txtScheduleJ_3.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtScheduleJ_3.DataType = Nothing
        Me.txtScheduleJ_3.DecimalPoint = CType(0, Short)
        Me.txtScheduleJ_3.Location = New System.Drawing.Point(480, 308)
        Me.txtScheduleJ_3.Name = "txtScheduleJ_3"
        Me.txtScheduleJ_3.Size = New System.Drawing.Size(100, 21)
        Me.txtScheduleJ_3.TabIndex = 19
        Me.txtScheduleJ_3.Tag = "ScheduleJ_3"
        '
        'lblScheduleJ_3
        '
        Me.lblScheduleJ_3.AutoSize = True
        Me.lblScheduleJ_3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lblScheduleJ_3.Location = New System.Drawing.Point(266, 313)
        Me.lblScheduleJ_3.Name = "lblScheduleJ_3"
        Me.lblScheduleJ_3.Size = New System.Drawing.Size(182, 15)
        Me.lblScheduleJ_3.TabIndex = 62
        Me.lblScheduleJ_3.Text = "Business Losses (Schedule J-3)"
        '
        'txtScheduleI_1_1
        '
        Me.txtScheduleI_1_1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtScheduleI_1_1.DataType = Nothing
        Me.txtScheduleI_1_1.DecimalPoint = CType(0, Short)
        Me.txtScheduleI_1_1.Location = New System.Drawing.Point(480, 83)
        Me.txtScheduleI_1_1.Name = "txtScheduleI_1_1"
        Me.txtScheduleI_1_1.Size = New System.Drawing.Size(100, 21)
        Me.txtScheduleI_1_1.TabIndex = 12
        Me.txtScheduleI_1_1.Tag = "ScheduleI_1_1"
        '
        'txtScheduleI_1
        '
        Me.txtScheduleI_1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtScheduleI_1.DataType = Nothing
        Me.txtScheduleI_1.DecimalPoint = CType(0, Short)
        Me.txtScheduleI_1.Location = New System.Drawing.Point(480, 51)
        Me.txtScheduleI_1.Name = "txtScheduleI_1"
        Me.txtScheduleI_1.Size = New System.Drawing.Size(100, 21)
        Me.txtScheduleI_1.TabIndex = 11
        Me.txtScheduleI_1.Tag = "ScheduleI_1"
        '
        'txtScheduleG
        '
        Me.txtScheduleG.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtScheduleG.DataType = Nothing
        Me.txtScheduleG.DecimalPoint = CType(0, Short)
        Me.txtScheduleG.Location = New System.Drawing.Point(480, 18)
        Me.txtScheduleG.Name = "txtScheduleG"
        Me.txtScheduleG.Size = New System.Drawing.Size(100, 21)
        Me.txtScheduleG.TabIndex = 52
        Me.txtScheduleG.Tag = "ScheduleG"
        '
        'lblScheduleI_1_1
        '
        Me.lblScheduleI_1_1.AutoSize = True
        Me.lblScheduleI_1_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lblScheduleI_1_1.Location = New System.Drawing.Point(260, 89)
        Me.lblScheduleI_1_1.Name = "lblScheduleI_1_1"
        Me.lblScheduleI_1_1.Size = New System.Drawing.Size(195, 15)
        Me.lblScheduleI_1_1.TabIndex = 51
        Me.lblScheduleI_1_1.Text = "Capital Allowance (Schedule I-1-1)"
        '
        'lblScheduleI_1
        '
        Me.lblScheduleI_1.AutoSize = True
        Me.lblScheduleI_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lblScheduleI_1.Location = New System.Drawing.Point(215, 57)
        Me.lblScheduleI_1.Name = "lblScheduleI_1"
        Me.lblScheduleI_1.Size = New System.Drawing.Size(240, 15)
        Me.lblScheduleI_1.TabIndex = 50
        Me.lblScheduleI_1.Text = "Capital Allowance Summary (Schedule I-1)"
        '
        'lblScheduleG
        '
        Me.lblScheduleG.AutoSize = True
        Me.lblScheduleG.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lblScheduleG.Location = New System.Drawing.Point(304, 24)
        Me.lblScheduleG.Name = "lblScheduleG"
        Me.lblScheduleG.Size = New System.Drawing.Size(151, 15)
        Me.lblScheduleG.TabIndex = 49
        Me.lblScheduleG.Text = "Group Relief (Schedule G)"
        '
        'txtScheduleI_1_2
        '
        Me.txtScheduleI_1_2.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtScheduleI_1_2.DataType = Nothing
        Me.txtScheduleI_1_2.DecimalPoint = CType(0, Short)
        Me.txtScheduleI_1_2.Location = New System.Drawing.Point(480, 117)
        Me.txtScheduleI_1_2.Name = "txtScheduleI_1_2"
        Me.txtScheduleI_1_2.Size = New System.Drawing.Size(100, 21)
        Me.txtScheduleI_1_2.TabIndex = 13
        Me.txtScheduleI_1_2.Tag = "ScheduleI_1_2"
        '
        'lblScheduleI_1_2
        '
        Me.lblScheduleI_1_2.AutoSize = True
        Me.lblScheduleI_1_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lblScheduleI_1_2.Location = New System.Drawing.Point(184, 122)
        Me.lblScheduleI_1_2.Name = "lblScheduleI_1_2"
        Me.lblScheduleI_1_2.Size = New System.Drawing.Size(264, 15)
        Me.lblScheduleI_1_2.TabIndex = 47
        Me.lblScheduleI_1_2.Text = "Capital Allowances (Provisional) Schedule I-1-2"
        '
        'txtScheduleJ_2_1
        '
        Me.txtScheduleJ_2_1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtScheduleJ_2_1.DataType = Nothing
        Me.txtScheduleJ_2_1.DecimalPoint = CType(0, Short)
        Me.txtScheduleJ_2_1.Location = New System.Drawing.Point(480, 278)
        Me.txtScheduleJ_2_1.Name = "txtScheduleJ_2_1"
        Me.txtScheduleJ_2_1.Size = New System.Drawing.Size(100, 21)
        Me.txtScheduleJ_2_1.TabIndex = 18
        Me.txtScheduleJ_2_1.Tag = "ScheduleJ_2_1"
        '
        'txtScheduleJ_2
        '
        Me.txtScheduleJ_2.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtScheduleJ_2.DataType = Nothing
        Me.txtScheduleJ_2.DecimalPoint = CType(0, Short)
        Me.txtScheduleJ_2.Location = New System.Drawing.Point(480, 244)
        Me.txtScheduleJ_2.Name = "txtScheduleJ_2"
        Me.txtScheduleJ_2.Size = New System.Drawing.Size(100, 21)
        Me.txtScheduleJ_2.TabIndex = 17
        Me.txtScheduleJ_2.Tag = "ScheduleJ_2"
        '
        'txtScheduleI_3
        '
        Me.txtScheduleI_3.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtScheduleI_3.DataType = Nothing
        Me.txtScheduleI_3.DecimalPoint = CType(0, Short)
        Me.txtScheduleI_3.Location = New System.Drawing.Point(480, 211)
        Me.txtScheduleI_3.Name = "txtScheduleI_3"
        Me.txtScheduleI_3.Size = New System.Drawing.Size(100, 21)
        Me.txtScheduleI_3.TabIndex = 16
        Me.txtScheduleI_3.Tag = "ScheduleI_3"
        '
        'txtScheduleI_1_3
        '
        Me.txtScheduleI_1_3.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtScheduleI_1_3.DataType = Nothing
        Me.txtScheduleI_1_3.DecimalPoint = CType(0, Short)
        Me.txtScheduleI_1_3.Location = New System.Drawing.Point(480, 180)
        Me.txtScheduleI_1_3.Name = "txtScheduleI_1_3"
        Me.txtScheduleI_1_3.Size = New System.Drawing.Size(100, 21)
        Me.txtScheduleI_1_3.TabIndex = 15
        Me.txtScheduleI_1_3.Tag = "ScheduleI_1_3"
        '
        'txtScheduleI_2
        '
        Me.txtScheduleI_2.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtScheduleI_2.DataType = Nothing
        Me.txtScheduleI_2.DecimalPoint = CType(0, Short)
        Me.txtScheduleI_2.Location = New System.Drawing.Point(480, 149)
        Me.txtScheduleI_2.Name = "txtScheduleI_2"
        Me.txtScheduleI_2.Size = New System.Drawing.Size(100, 21)
        Me.txtScheduleI_2.TabIndex = 14
        Me.txtScheduleI_2.Tag = "ScheduleI_2"
        '
        'lblScheduleJ_2_1
        '
        Me.lblScheduleJ_2_1.AutoSize = True
        Me.lblScheduleJ_2_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lblScheduleJ_2_1.Location = New System.Drawing.Point(186, 283)
        Me.lblScheduleJ_2_1.Name = "lblScheduleJ_2_1"
        Me.lblScheduleJ_2_1.Size = New System.Drawing.Size(262, 15)
        Me.lblScheduleJ_2_1.TabIndex = 28
        Me.lblScheduleJ_2_1.Text = "Investment Tax Allowance (ITA) Schedule J-2-1"
        '
        'lblScheduleJ_2
        '
        Me.lblScheduleJ_2.AutoSize = True
        Me.lblScheduleJ_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lblScheduleJ_2.Location = New System.Drawing.Point(205, 249)
        Me.lblScheduleJ_2.Name = "lblScheduleJ_2"
        Me.lblScheduleJ_2.Size = New System.Drawing.Size(243, 15)
        Me.lblScheduleJ_2.TabIndex = 27
        Me.lblScheduleJ_2.Text = "Reinvestment Allowance (RA) Schedule J-2"
        '
        'lblSchedule1_3
        '
        Me.lblSchedule1_3.AutoSize = True
        Me.lblSchedule1_3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lblSchedule1_3.Location = New System.Drawing.Point(168, 216)
        Me.lblSchedule1_3.Name = "lblSchedule1_3"
        Me.lblSchedule1_3.Size = New System.Drawing.Size(280, 15)
        Me.lblSchedule1_3.TabIndex = 26
        Me.lblSchedule1_3.Text = "Industrial Adjustment Allowance (IAA) Schedule I-3"
        '
        'lblScheduleI_1_3
        '
        Me.lblScheduleI_1_3.AutoSize = True
        Me.lblScheduleI_1_3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lblScheduleI_1_3.Location = New System.Drawing.Point(187, 181)
        Me.lblScheduleI_1_3.Name = "lblScheduleI_1_3"
        Me.lblScheduleI_1_3.Size = New System.Drawing.Size(261, 15)
        Me.lblScheduleI_1_3.TabIndex = 25
        Me.lblScheduleI_1_3.Text = "Balancing Allowance/Charges (Schedule I-1-3)"
        '
        'ScheduleI_2
        '
        Me.ScheduleI_2.AutoSize = True
        Me.ScheduleI_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.ScheduleI_2.Location = New System.Drawing.Point(183, 150)
        Me.ScheduleI_2.Name = "ScheduleI_2"
        Me.ScheduleI_2.Size = New System.Drawing.Size(265, 15)
        Me.ScheduleI_2.TabIndex = 24
        Me.ScheduleI_2.Text = "Industrial Building Allowance (IBA) Schedule I-2"
        '
        'tabpReferenceI
        '
        Me.tabpReferenceI.Controls.Add(Me.txtCompanyID)
        Me.tabpReferenceI.Controls.Add(Me.txtScheduleE)
        Me.tabpReferenceI.Controls.Add(Me.txtScheduleD)
        Me.tabpReferenceI.Controls.Add(Me.txtScheduleC)
        Me.tabpReferenceI.Controls.Add(Me.txtScheduleB3)
        Me.tabpReferenceI.Controls.Add(Me.txtScheduleB2)
        Me.tabpReferenceI.Controls.Add(Me.txtScheduleB1)
        Me.tabpReferenceI.Controls.Add(Me.txtStep6)
        Me.tabpReferenceI.Controls.Add(Me.txtStep5)
        Me.tabpReferenceI.Controls.Add(Me.txtStep4)
        Me.tabpReferenceI.Controls.Add(Me.lblScheduleE)
        Me.tabpReferenceI.Controls.Add(Me.lblScheduleD)
        Me.tabpReferenceI.Controls.Add(Me.lblScheduleC)
        Me.tabpReferenceI.Controls.Add(Me.lblScheduleB3)
        Me.tabpReferenceI.Controls.Add(Me.lblScheduleB2)
        Me.tabpReferenceI.Controls.Add(Me.lblScheduleB1)
        Me.tabpReferenceI.Controls.Add(Me.lblStep6)
        Me.tabpReferenceI.Controls.Add(Me.lblStep5)
        Me.tabpReferenceI.Controls.Add(Me.lblStep4)
        Me.tabpReferenceI.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.tabpReferenceI.Location = New System.Drawing.Point(4, 24)
        Me.tabpReferenceI.Name = "tabpReferenceI"
        Me.tabpReferenceI.Padding = New System.Windows.Forms.Padding(3)
        Me.tabpReferenceI.Size = New System.Drawing.Size(624, 376)
        Me.tabpReferenceI.TabIndex = 0
        Me.tabpReferenceI.Text = "Reference I"
        Me.tabpReferenceI.UseVisualStyleBackColor = True
        '
        'txtCompanyID
        '
        Me.txtCompanyID.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtCompanyID.DataType = Nothing
        Me.txtCompanyID.DecimalPoint = CType(0, Short)
        Me.txtCompanyID.Location = New System.Drawing.Point(4, 13)
        Me.txtCompanyID.Name = "txtCompanyID"
        Me.txtCompanyID.Size = New System.Drawing.Size(100, 21)
        Me.txtCompanyID.TabIndex = 21
        Me.txtCompanyID.Tag = "CompanyID"
        Me.txtCompanyID.Visible = False
        '
        'txtScheduleE
        '
        Me.txtScheduleE.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtScheduleE.DataType = Nothing
        Me.txtScheduleE.DecimalPoint = CType(0, Short)
        Me.txtScheduleE.Location = New System.Drawing.Point(481, 276)
        Me.txtScheduleE.Name = "txtScheduleE"
        Me.txtScheduleE.Size = New System.Drawing.Size(100, 21)
        Me.txtScheduleE.TabIndex = 9
        Me.txtScheduleE.Tag = "ScheduleE"
        '
        'txtScheduleD
        '
        Me.txtScheduleD.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtScheduleD.DataType = Nothing
        Me.txtScheduleD.DecimalPoint = CType(0, Short)
        Me.txtScheduleD.Location = New System.Drawing.Point(481, 242)
        Me.txtScheduleD.Name = "txtScheduleD"
        Me.txtScheduleD.Size = New System.Drawing.Size(100, 21)
        Me.txtScheduleD.TabIndex = 8
        Me.txtScheduleD.Tag = "ScheduleD"
        '
        'txtScheduleC
        '
        Me.txtScheduleC.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtScheduleC.DataType = Nothing
        Me.txtScheduleC.DecimalPoint = CType(0, Short)
        Me.txtScheduleC.Location = New System.Drawing.Point(481, 208)
        Me.txtScheduleC.Name = "txtScheduleC"
        Me.txtScheduleC.Size = New System.Drawing.Size(100, 21)
        Me.txtScheduleC.TabIndex = 7
        Me.txtScheduleC.Tag = "ScheduleC"
        '
        'txtScheduleB3
        '
        Me.txtScheduleB3.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtScheduleB3.DataType = Nothing
        Me.txtScheduleB3.DecimalPoint = CType(0, Short)
        Me.txtScheduleB3.Location = New System.Drawing.Point(481, 174)
        Me.txtScheduleB3.Name = "txtScheduleB3"
        Me.txtScheduleB3.Size = New System.Drawing.Size(100, 21)
        Me.txtScheduleB3.TabIndex = 6
        Me.txtScheduleB3.Tag = "ScheduleB3"
        '
        'txtScheduleB2
        '
        Me.txtScheduleB2.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtScheduleB2.DataType = Nothing
        Me.txtScheduleB2.DecimalPoint = CType(0, Short)
        Me.txtScheduleB2.Location = New System.Drawing.Point(481, 142)
        Me.txtScheduleB2.Name = "txtScheduleB2"
        Me.txtScheduleB2.Size = New System.Drawing.Size(100, 21)
        Me.txtScheduleB2.TabIndex = 5
        Me.txtScheduleB2.Tag = "ScheduleB2"
        '
        'txtScheduleB1
        '
        Me.txtScheduleB1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtScheduleB1.DataType = Nothing
        Me.txtScheduleB1.DecimalPoint = CType(0, Short)
        Me.txtScheduleB1.Location = New System.Drawing.Point(481, 108)
        Me.txtScheduleB1.Name = "txtScheduleB1"
        Me.txtScheduleB1.Size = New System.Drawing.Size(100, 21)
        Me.txtScheduleB1.TabIndex = 4
        Me.txtScheduleB1.Tag = "ScheduleB1"
        '
        'txtStep6
        '
        Me.txtStep6.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtStep6.DataType = Nothing
        Me.txtStep6.DecimalPoint = CType(0, Short)
        Me.txtStep6.Location = New System.Drawing.Point(481, 75)
        Me.txtStep6.Name = "txtStep6"
        Me.txtStep6.Size = New System.Drawing.Size(100, 21)
        Me.txtStep6.TabIndex = 3
        Me.txtStep6.Tag = "Step6"
        '
        'txtStep5
        '
        Me.txtStep5.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtStep5.DataType = Nothing
        Me.txtStep5.DecimalPoint = CType(0, Short)
        Me.txtStep5.Location = New System.Drawing.Point(481, 44)
        Me.txtStep5.Name = "txtStep5"
        Me.txtStep5.Size = New System.Drawing.Size(100, 21)
        Me.txtStep5.TabIndex = 2
        Me.txtStep5.Tag = "Step5"
        '
        'txtStep4
        '
        Me.txtStep4.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtStep4.DataType = Nothing
        Me.txtStep4.DecimalPoint = CType(0, Short)
        Me.txtStep4.Location = New System.Drawing.Point(481, 13)
        Me.txtStep4.Name = "txtStep4"
        Me.txtStep4.Size = New System.Drawing.Size(100, 21)
        Me.txtStep4.TabIndex = 1
        Me.txtStep4.Tag = "Step4"
        '
        'lblScheduleE
        '
        Me.lblScheduleE.AutoSize = True
        Me.lblScheduleE.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lblScheduleE.Location = New System.Drawing.Point(247, 282)
        Me.lblScheduleE.Name = "lblScheduleE"
        Me.lblScheduleE.Size = New System.Drawing.Size(209, 15)
        Me.lblScheduleE.TabIndex = 8
        Me.lblScheduleE.Text = "Non-Business Income (Sechedule E)"
        '
        'lblScheduleD
        '
        Me.lblScheduleD.AutoSize = True
        Me.lblScheduleD.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lblScheduleD.Location = New System.Drawing.Point(152, 248)
        Me.lblScheduleD.Name = "lblScheduleD"
        Me.lblScheduleD.Size = New System.Drawing.Size(304, 15)
        Me.lblScheduleD.TabIndex = 7
        Me.lblScheduleD.Text = "Deferred Expenditures/Unrealised Gain (Sechedule D)"
        '
        'lblScheduleC
        '
        Me.lblScheduleC.AutoSize = True
        Me.lblScheduleC.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lblScheduleC.Location = New System.Drawing.Point(3, 214)
        Me.lblScheduleC.Name = "lblScheduleC"
        Me.lblScheduleC.Size = New System.Drawing.Size(453, 15)
        Me.lblScheduleC.TabIndex = 6
        Me.lblScheduleC.Text = "Double Deduction Items/Non Taxable Income (Permanent Difference) Schedule C"
        '
        'lblScheduleB3
        '
        Me.lblScheduleB3.AutoSize = True
        Me.lblScheduleB3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lblScheduleB3.Location = New System.Drawing.Point(172, 180)
        Me.lblScheduleB3.Name = "lblScheduleB3"
        Me.lblScheduleB3.Size = New System.Drawing.Size(284, 15)
        Me.lblScheduleB3.TabIndex = 5
        Me.lblScheduleB3.Text = "Deferred Income (Timing Difference) Schedule B-3"
        '
        'lblScheduleB2
        '
        Me.lblScheduleB2.AutoSize = True
        Me.lblScheduleB2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lblScheduleB2.Location = New System.Drawing.Point(121, 142)
        Me.lblScheduleB2.Name = "lblScheduleB2"
        Me.lblScheduleB2.Size = New System.Drawing.Size(335, 15)
        Me.lblScheduleB2.TabIndex = 4
        Me.lblScheduleB2.Text = "Non-Deductible Expenses (Timing Difference) Schedule B-2"
        '
        'lblScheduleB1
        '
        Me.lblScheduleB1.AutoSize = True
        Me.lblScheduleB1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lblScheduleB1.Location = New System.Drawing.Point(95, 111)
        Me.lblScheduleB1.Name = "lblScheduleB1"
        Me.lblScheduleB1.Size = New System.Drawing.Size(361, 15)
        Me.lblScheduleB1.TabIndex = 3
        Me.lblScheduleB1.Text = "Non-Deductible Expenses (Permanent Difference) Schedule B-1 "
        '
        'lblStep6
        '
        Me.lblStep6.AutoSize = True
        Me.lblStep6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lblStep6.Location = New System.Drawing.Point(348, 78)
        Me.lblStep6.Name = "lblStep6"
        Me.lblStep6.Size = New System.Drawing.Size(108, 15)
        Me.lblStep6.TabIndex = 2
        Me.lblStep6.Text = "Tax Credit (Step 6)"
        '
        'lblStep5
        '
        Me.lblStep5.AutoSize = True
        Me.lblStep5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lblStep5.Location = New System.Drawing.Point(276, 50)
        Me.lblStep5.Name = "lblStep5"
        Me.lblStep5.Size = New System.Drawing.Size(180, 15)
        Me.lblStep5.TabIndex = 1
        Me.lblStep5.Text = "Finance Lease Creditor (Step 5)"
        '
        'lblStep4
        '
        Me.lblStep4.AutoSize = True
        Me.lblStep4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lblStep4.Location = New System.Drawing.Point(167, 19)
        Me.lblStep4.Name = "lblStep4"
        Me.lblStep4.Size = New System.Drawing.Size(289, 15)
        Me.lblStep4.TabIndex = 0
        Me.lblStep4.Text = "Qualifying and Non Qualifying Expenditures (Step 4)"
        '
        'tabReportReferenceNo
        '
        Me.tabReportReferenceNo.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tabReportReferenceNo.Controls.Add(Me.tabpReferenceI)
        Me.tabReportReferenceNo.Controls.Add(Me.tabpReferenceII)
        Me.tabReportReferenceNo.Controls.Add(Me.tabpReferenceIII)
        Me.tabReportReferenceNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.tabReportReferenceNo.Location = New System.Drawing.Point(0, 39)
        Me.tabReportReferenceNo.Name = "tabReportReferenceNo"
        Me.tabReportReferenceNo.SelectedIndex = 0
        Me.tabReportReferenceNo.Size = New System.Drawing.Size(632, 404)
        Me.tabReportReferenceNo.TabIndex = 10
        '
        'tsReportReferenceNo
        '
        Me.tsReportReferenceNo.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NewToolStripButton, Me.SaveToolStripButton, Me.DeleteToolStripButton, Me.ToolStripSeparator2, Me.ToolStripSeparator3, Me.CloseToolStripButton, Me.HelpToolStripButton})
        Me.tsReportReferenceNo.Location = New System.Drawing.Point(0, 0)
        Me.tsReportReferenceNo.Name = "tsReportReferenceNo"
        Me.tsReportReferenceNo.Size = New System.Drawing.Size(632, 36)
        Me.tsReportReferenceNo.TabIndex = 13
        Me.tsReportReferenceNo.Text = "ToolStrip1"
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
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 36)
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 36)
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
        'M_ReportReferenceNo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(632, 443)
        Me.Controls.Add(Me.tsReportReferenceNo)
        Me.Controls.Add(Me.tabReportReferenceNo)
        Me.Name = "M_ReportReferenceNo"
        Me.Text = "Report Reference No"
        Me.tabpReferenceIII.ResumeLayout(False)
        Me.tabpReferenceIII.PerformLayout()
        Me.tabpReferenceII.ResumeLayout(False)
        Me.tabpReferenceII.PerformLayout()
        Me.tabpReferenceI.ResumeLayout(False)
        Me.tabpReferenceI.PerformLayout()
        Me.tabReportReferenceNo.ResumeLayout(False)
        Me.tsReportReferenceNo.ResumeLayout(False)
        Me.tsReportReferenceNo.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents tabpReferenceIII As System.Windows.Forms.TabPage
    Friend WithEvents txtScheduleQ As FMergeControl.Fmerge_TextBox
    Friend WithEvents lblScheduleQ As System.Windows.Forms.Label
    Friend WithEvents txtScheduleQ_2 As FMergeControl.Fmerge_TextBox
    Friend WithEvents txtScheduleQ_1 As FMergeControl.Fmerge_TextBox
    Friend WithEvents lblScheduleQ_2 As System.Windows.Forms.Label
    Friend WithEvents lblScheduleQ_1 As System.Windows.Forms.Label
    Friend WithEvents tabpReferenceII As System.Windows.Forms.TabPage
    Friend WithEvents txtScheduleJ_2_1 As FMergeControl.Fmerge_TextBox
    Friend WithEvents txtScheduleJ_2 As FMergeControl.Fmerge_TextBox
    Friend WithEvents txtScheduleI_3 As FMergeControl.Fmerge_TextBox
    Friend WithEvents txtScheduleI_1_3 As FMergeControl.Fmerge_TextBox
    Friend WithEvents txtScheduleI_2 As FMergeControl.Fmerge_TextBox
    Friend WithEvents lblScheduleJ_2_1 As System.Windows.Forms.Label
    Friend WithEvents lblScheduleJ_2 As System.Windows.Forms.Label
    Friend WithEvents lblSchedule1_3 As System.Windows.Forms.Label
    Friend WithEvents lblScheduleI_1_3 As System.Windows.Forms.Label
    Friend WithEvents ScheduleI_2 As System.Windows.Forms.Label
    Friend WithEvents tabpReferenceI As System.Windows.Forms.TabPage
    Friend WithEvents txtScheduleE As FMergeControl.Fmerge_TextBox
    Friend WithEvents txtScheduleD As FMergeControl.Fmerge_TextBox
    Friend WithEvents txtScheduleC As FMergeControl.Fmerge_TextBox
    Friend WithEvents txtScheduleB3 As FMergeControl.Fmerge_TextBox
    Friend WithEvents txtScheduleB2 As FMergeControl.Fmerge_TextBox
    Friend WithEvents txtScheduleB1 As FMergeControl.Fmerge_TextBox
    Friend WithEvents txtStep6 As FMergeControl.Fmerge_TextBox
    Friend WithEvents txtStep5 As FMergeControl.Fmerge_TextBox
    Friend WithEvents txtStep4 As FMergeControl.Fmerge_TextBox
    Friend WithEvents lblScheduleE As System.Windows.Forms.Label
    Friend WithEvents lblScheduleD As System.Windows.Forms.Label
    Friend WithEvents lblScheduleC As System.Windows.Forms.Label
    Friend WithEvents lblScheduleB3 As System.Windows.Forms.Label
    Friend WithEvents lblScheduleB2 As System.Windows.Forms.Label
    Friend WithEvents lblScheduleB1 As System.Windows.Forms.Label
    Friend WithEvents lblStep6 As System.Windows.Forms.Label
    Friend WithEvents lblStep5 As System.Windows.Forms.Label
    Friend WithEvents lblStep4 As System.Windows.Forms.Label
    Friend WithEvents tabReportReferenceNo As System.Windows.Forms.TabControl
    Friend WithEvents txtScheduleI_1_2 As FMergeControl.Fmerge_TextBox
    Friend WithEvents lblScheduleI_1_2 As System.Windows.Forms.Label
    Friend WithEvents txtSecheduleP_2_2 As FMergeControl.Fmerge_TextBox
    Friend WithEvents txtScheduleP_2_1 As FMergeControl.Fmerge_TextBox
    Friend WithEvents lblScheduleP_2_2 As System.Windows.Forms.Label
    Friend WithEvents lblScheduleP_2_1 As System.Windows.Forms.Label
    Friend WithEvents txtScheduleO As FMergeControl.Fmerge_TextBox
    Friend WithEvents lblScheduleO As System.Windows.Forms.Label
    Friend WithEvents txtScheduleP_2 As FMergeControl.Fmerge_TextBox
    Friend WithEvents txtScheduleP_1_2 As FMergeControl.Fmerge_TextBox
    Friend WithEvents txtScheduleP_1_1 As FMergeControl.Fmerge_TextBox
    Friend WithEvents txtScheduleP As FMergeControl.Fmerge_TextBox
    Friend WithEvents lblScheduleP_1_2 As System.Windows.Forms.Label
    Friend WithEvents lblScheduleP_1_1 As System.Windows.Forms.Label
    Friend WithEvents lblScheduleP_2 As System.Windows.Forms.Label
    Friend WithEvents lblScheduleP As System.Windows.Forms.Label
    Friend WithEvents txtScheduleJ_3 As FMergeControl.Fmerge_TextBox
    Friend WithEvents lblScheduleJ_3 As System.Windows.Forms.Label
    Friend WithEvents txtScheduleI_1_1 As FMergeControl.Fmerge_TextBox
    Friend WithEvents txtScheduleI_1 As FMergeControl.Fmerge_TextBox
    Friend WithEvents txtScheduleG As FMergeControl.Fmerge_TextBox
    Friend WithEvents lblScheduleI_1_1 As System.Windows.Forms.Label
    Friend WithEvents lblScheduleI_1 As System.Windows.Forms.Label
    Friend WithEvents lblScheduleG As System.Windows.Forms.Label
    Friend WithEvents tsReportReferenceNo As System.Windows.Forms.ToolStrip
    Friend WithEvents NewToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents SaveToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents DeleteToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CloseToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents HelpToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents txtCompanyID As FMergeControl.Fmerge_TextBox
End Class
