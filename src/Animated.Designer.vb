<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Animated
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
        Me.FMerge_Panel1 = New FMergeControl.FMerge_Panel
        Me.Label1 = New System.Windows.Forms.Label
        Me.FMerge_CircularProgress1 = New FMergeControl.FMerge_CircularProgress
        Me.FMerge_Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'FMerge_Panel1
        '
        Me.FMerge_Panel1.BackColor = System.Drawing.Color.Empty
        Me.FMerge_Panel1.BackColor2 = System.Drawing.Color.Empty
        Me.FMerge_Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.FMerge_Panel1.BorderWidth = 3
        Me.FMerge_Panel1.Controls.Add(Me.Label1)
        Me.FMerge_Panel1.Controls.Add(Me.FMerge_CircularProgress1)
        Me.FMerge_Panel1.Curvature = 20
        Me.FMerge_Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FMerge_Panel1.GradientMode = FMergeControl.LinearGradientMode.Horizontal
        Me.FMerge_Panel1.Location = New System.Drawing.Point(0, 0)
        Me.FMerge_Panel1.Name = "FMerge_Panel1"
        Me.FMerge_Panel1.Size = New System.Drawing.Size(227, 42)
        Me.FMerge_Panel1.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(6, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(179, 19)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Loading in Progress......"
        '
        'FMerge_CircularProgress1
        '
        Me.FMerge_CircularProgress1.BackColor = System.Drawing.Color.Transparent
        Me.FMerge_CircularProgress1.Cursor = System.Windows.Forms.Cursors.AppStarting
        Me.FMerge_CircularProgress1.Location = New System.Drawing.Point(184, 4)
        Me.FMerge_CircularProgress1.Name = "FMerge_CircularProgress1"
        Me.FMerge_CircularProgress1.Size = New System.Drawing.Size(36, 35)
        Me.FMerge_CircularProgress1.TabIndex = 2
        Me.FMerge_CircularProgress1.TransistionSegment = 9
        '
        'Animated
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(227, 42)
        Me.ControlBox = False
        Me.Controls.Add(Me.FMerge_Panel1)
        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Animated"
        Me.Opacity = 0.9
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Animated"
        Me.TopMost = True
        Me.TransparencyKey = System.Drawing.Color.Transparent
        Me.FMerge_Panel1.ResumeLayout(False)
        Me.FMerge_Panel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents FMerge_Panel1 As FMergeControl.FMerge_Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents FMerge_CircularProgress1 As FMergeControl.FMerge_CircularProgress
End Class
