' Stand-in for the maker's FMergeControl library: the themed WinForms controls the screens are
' built from, the theme loader and the close-button helper. Each control is the WinForms control
' it stands for, with the extra properties the designers set.
Imports System.ComponentModel
Imports System.Drawing.Drawing2D

Namespace FMergeControl

    Public Enum LinearGradientMode
        Horizontal = 0
    End Enum

    ''' <summary>A text box that takes numbers only; it starts at 0.</summary>
    Public Class FMerge_NumberBox
        Inherits TextBox
        Public Property DecimalPoint As Short
        Public Property DataType As String

        Public Sub New()
            MyBase.Text = "0"
        End Sub

        Protected Overrides Sub OnKeyPress(ByVal e As KeyPressEventArgs)
            e.Handled = Not IsNumberKey(e.KeyChar)
            MyBase.OnKeyPress(e)
        End Sub

        Friend Shared Function IsNumberKey(ByVal c As Char) As Boolean
            Return Char.IsDigit(c) OrElse Char.IsControl(c) OrElse c = "."c OrElse c = "-"c OrElse c = ","c
        End Function
    End Class

    ''' <summary>A themed number box: a number box with a caption.</summary>
    Public Class FMerge_NumberBoxThm
        Inherits TextBox
        Public Property DecimalPoint As Short
        Public Property DataType As String
        Public Property LabelText As String
        Public Property BackColor2 As Color

        Public Sub New()
            MyBase.Text = "0"
        End Sub

        Protected Overrides Sub OnKeyPress(ByVal e As KeyPressEventArgs)
            e.Handled = Not FMerge_NumberBox.IsNumberKey(e.KeyChar)
            MyBase.OnKeyPress(e)
        End Sub
    End Class

    Public Class FMerge_TextboxThm
        Inherits TextBox
        Public Property DecimalPoint As Short
        Public Property DataType As String
        Public Property LabelText As String
        Public Property BackColor2 As Color
    End Class

    Public Class Fmerge_TextBox
        Inherits TextBox
        Public Property DecimalPoint As Short
        Public Property DataType As String
    End Class

    Public Class FMerge_ComboBox
        Inherits ComboBox
    End Class

    Public Class FMerge_ComboBoxThm
        Inherits ComboBox
        Public Enum DropDwonStyle
            DropDownList = 0
            [Select] = 1
        End Enum

        Public Property LabelText As String
        Public Property BackColor2 As Color

        ''' <summary>DropDownList is a list only; Select lets the user type as well.</summary>
        Public Shadows Property DropDownStyle As DropDwonStyle
            Get
                Return If(MyBase.DropDownStyle = ComboBoxStyle.DropDownList, DropDwonStyle.DropDownList, DropDwonStyle.Select)
            End Get
            Set(ByVal value As DropDwonStyle)
                MyBase.DropDownStyle = If(value = DropDwonStyle.DropDownList, ComboBoxStyle.DropDownList, ComboBoxStyle.DropDown)
            End Set
        End Property
    End Class

    Public Class FMerge_CheckBoxThm
        Inherits CheckBox
        Public Enum Align
            MiddelLeft = 0
        End Enum

        Public Property BackColor2 As Color

        ''' <summary>The caption shown beside the box.</summary>
        Public Property LabelText As String
            Get
                Return MyBase.Text
            End Get
            Set(ByVal value As String)
                MyBase.Text = value
            End Set
        End Property

        Public Shadows Property CheckAlign As Align
            Get
                Return Align.MiddelLeft
            End Get
            Set(ByVal value As Align)
                MyBase.CheckAlign = ContentAlignment.MiddleLeft
            End Set
        End Property
    End Class

    Public Class FMerge_CheckBox
        Inherits CheckBox
    End Class

    Public Class FMerge_DatePicker
        Inherits DateTimePicker

        ''' <summary>Takes any date text, as the Windows control does.</summary>
        Public Overrides Property Text As String
            Get
                Return MyBase.Text
            End Get
            Set(ByVal value As String)
                Dim dtValue As Date
                If Date.TryParse(value, dtValue) Then
                    Me.Value = dtValue
                Else
                    MyBase.Text = value
                End If
            End Set
        End Property
    End Class

    Public Class FMerge_DatePickerThm
        Inherits DateTimePicker
        Public Property LabelText As String
        Public Property BackColor2 As Color
    End Class

    Public Class FMerge_DataGridView
        Inherits DataGridView
        Public Sub New()
        End Sub
        Public Sub New(ByVal container As IContainer)
            container.Add(Me)
        End Sub
    End Class

    Public Class FMerge_TabControl
        Inherits TabControl
        ''' <summary>The tool strip that belongs to the screen of this tab control.</summary>
        Public Property ToolBar As ToolStrip
        Public Sub New()
        End Sub
        Public Sub New(ByVal container As IContainer)
            container.Add(Me)
        End Sub
    End Class

    ''' <summary>A panel painted with a gradient from BackColor to BackColor2.</summary>
    Public Class FMerge_Panel
        Inherits Panel
        Public Property BackColor2 As Color
        Public Property GradientMode As LinearGradientMode
        Public Property Curvature As Integer
        Public Property BorderWidth As Integer

        Protected Overrides Sub OnPaintBackground(ByVal e As PaintEventArgs)
            If BackColor2.IsEmpty OrElse Width = 0 OrElse Height = 0 Then
                MyBase.OnPaintBackground(e)
            Else
                Using brush As New LinearGradientBrush(ClientRectangle, BackColor, BackColor2, Drawing2D.LinearGradientMode.Horizontal)
                    e.Graphics.FillRectangle(brush, ClientRectangle)
                End Using
            End If
        End Sub
    End Class

    Public Class FMerge_ToolStrip
        Inherits ToolStrip
        Public Sub New()
            MyBase.New()
        End Sub
    End Class

    Public Class FMerge_ToolStripButton
        Inherits ToolStripButton
    End Class

    Public Class FMerge_ToolStripContainer
        Inherits ToolStripContainer
    End Class

    ''' <summary>A busy indicator: a ring of segments, one of them lit in turn.</summary>
    Public Class FMerge_CircularProgress
        Inherits Control
        Private WithEvents pTimer As New Timer With {.Interval = 100}
        Private pActive As Integer

        Public Property TransistionSegment As Integer = 12

        Public Sub New()
            SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.UserPaint Or ControlStyles.SupportsTransparentBackColor, True)
            pTimer.Start()
        End Sub

        Private Sub pTimer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles pTimer.Tick
            pActive = (pActive + 1) Mod Math.Max(TransistionSegment, 1)
            Invalidate()
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim segments As Integer = Math.Max(TransistionSegment, 1)
            Dim radius As Single = Math.Min(Width, Height) / 2.0F - 4
            If radius <= 0 Then Exit Sub
            e.Graphics.SmoothingMode = SmoothingMode.AntiAlias
            For i As Integer = 0 To segments - 1
                Dim angle As Double = 2 * Math.PI * i / segments
                Dim x As Single = CSng(Width / 2 + radius * Math.Cos(angle))
                Dim y As Single = CSng(Height / 2 + radius * Math.Sin(angle))
                Using brush As New SolidBrush(If(i = pActive, ForeColor, Color.LightGray))
                    e.Graphics.FillEllipse(brush, x - 3, y - 3, 6, 6)
                End Using
            Next
        End Sub

        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            If disposing Then pTimer.Dispose()
            MyBase.Dispose(disposing)
        End Sub
    End Class

    ''' <summary>Reads the colour theme from FMerge_theme.xml beside the program.</summary>
    Public Class clsLoadTheme
        Private pTheme As New DataSet

        Public Sub LoadTheme()
            Dim path As String = IO.Path.Combine(Application.StartupPath, "FMerge_theme.xml")
            pTheme = New DataSet
            If IO.File.Exists(path) Then pTheme.ReadXml(path)
        End Sub
    End Class

    ''' <summary>Takes away a screen's close box, so it is closed through its own Close button.</summary>
    Public Class clsCloseButtonRemove
        Public Shared Sub Disable(ByVal f As Form)
            f.ControlBox = False
        End Sub
    End Class

End Namespace
