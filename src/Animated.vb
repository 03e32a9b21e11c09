' Semi-transparent form that callers show or hide by assigning the write-only FormOption property;
' on load it sits near the primary screen's bottom-right.
#Region "Imports Directives"
#End Region

Public Class Animated

#Region "Declaration"
    Public Enum AnimeForm
        ShowForm
        HideForm
    End Enum
#End Region

#Region "Properties"
    Public WriteOnly Property FormOption() As AnimeForm
        Set(ByVal value As AnimeForm)
            Select Case value
                Case AnimeForm.ShowForm
                    ' DoEvents lets pending messages run so the form paints before the caller
                    ' continues.
                    Application.DoEvents() : Application.DoEvents()
                    Me.Show()
                    Application.DoEvents()
                    Me.BringToFront()
                    Application.DoEvents()
                    Me.Refresh()
                ' Any value but ShowForm hides the form.
                Case Else
                    Me.Hide()
                    Application.DoEvents()
            End Select
        End Set
    End Property
#End Region

#Region "Constructors"
    Public Sub New()
        InitializeComponent()
    End Sub
#End Region

    Private Sub Animated_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.DoubleBuffered = True
        Me.AllowTransparency = True
        Me.Opacity = 0.9
        ' A 1920x1040 working area puts the top-left corner at (1690, 970).
        Me.Location = New System.Drawing.Point(Screen.PrimaryScreen.WorkingArea.Width - 230, Screen.PrimaryScreen.WorkingArea.Height - 70)
    End Sub
End Class
