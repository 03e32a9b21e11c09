<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class M_Percent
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
        Me.lblPercent = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.btnCompute = New System.Windows.Forms.Button
        Me.txtPercent = New FMergeControl.FMerge_NumberBox
        Me.lblDiv = New System.Windows.Forms.Label
        Me.txtNumerator = New FMergeControl.FMerge_NumberBox
        Me.txtDenominator = New FMergeControl.FMerge_NumberBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'lblPercent
        '
        Me.lblPercent.AutoSize = True
        Me.lblPercent.Location = New System.Drawing.Point(14, 16)
        Me.lblPercent.Name = "lblPercent"
        Me.lblPercent.Size = New System.Drawing.Size(93, 13)
        Me.lblPercent.TabIndex = 0
        Me.lblPercent.Text = "Depreciation Rate"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(259, 15)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(15, 13)
        Me.Label2.TabIndex = 15
        Me.Label2.Text = "%"
        '
        'btnCompute
        '
        Me.btnCompute.Location = New System.Drawing.Point(297, 67)
        Me.btnCompute.Name = "btnCompute"
        Me.btnCompute.Size = New System.Drawing.Size(75, 23)
        Me.btnCompute.TabIndex = 16
        Me.btnCompute.Text = "Compute"
        Me.btnCompute.UseVisualStyleBackColor = True
        '
        'txtPercent
        '
        Me.txtPercent.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtPercent.DataType = "numeric"
        Me.txtPercent.DecimalPoint = CType(0, Short)
        Me.txtPercent.Location = New System.Drawing.Point(153, 12)
        Me.txtPercent.Name = "txtPercent"
        Me.txtPercent.Size = New System.Drawing.Size(100, 20)
        Me.txtPercent.TabIndex = 17
        Me.txtPercent.Tag = "Percent"
        Me.txtPercent.Text = "0.00"
        Me.txtPercent.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblDiv
        '
        Me.lblDiv.AutoSize = True
        Me.lblDiv.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDiv.Location = New System.Drawing.Point(255, 45)
        Me.lblDiv.Name = "lblDiv"
        Me.lblDiv.Size = New System.Drawing.Size(11, 15)
        Me.lblDiv.TabIndex = 23
        Me.lblDiv.Text = "/"
        '
        'txtNumerator
        '
        Me.txtNumerator.DataType = "integer"
        Me.txtNumerator.DecimalPoint = CType(0, Short)
        Me.txtNumerator.Location = New System.Drawing.Point(268, 41)
        Me.txtNumerator.Name = "txtNumerator"
        Me.txtNumerator.Size = New System.Drawing.Size(100, 20)
        Me.txtNumerator.TabIndex = 22
        Me.txtNumerator.Text = "0"
        Me.txtNumerator.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtDenominator
        '
        Me.txtDenominator.DataType = "integer"
        Me.txtDenominator.DecimalPoint = CType(0, Short)
        Me.txtDenominator.Location = New System.Drawing.Point(153, 41)
        Me.txtDenominator.Name = "txtDenominator"
        Me.txtDenominator.Size = New System.Drawing.Size(100, 20)
        Me.txtDenominator.TabIndex = 21
        Me.txtDenominator.Text = "0"
        Me.txtDenominator.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(14, 45)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(126, 13)
        Me.Label1.TabIndex = 24
        Me.Label1.Text = "Depreciation Rate Factor"
        '
        'M_Percent
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(374, 98)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lblDiv)
        Me.Controls.Add(Me.txtNumerator)
        Me.Controls.Add(Me.txtDenominator)
        Me.Controls.Add(Me.txtPercent)
        Me.Controls.Add(Me.btnCompute)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.lblPercent)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "M_Percent"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Compute Depreciation"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblPercent As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents btnCompute As System.Windows.Forms.Button
    Friend WithEvents txtPercent As FMergeControl.FMerge_NumberBox
    Friend WithEvents lblDiv As System.Windows.Forms.Label
    Friend WithEvents txtNumerator As FMergeControl.FMerge_NumberBox
    Friend WithEvents txtDenominator As FMergeControl.FMerge_NumberBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
End Class
