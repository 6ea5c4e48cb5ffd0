''' <summary>
''' A Panel painted from BackColor to BackColor2 in the direction GradientMode gives, with
''' LinearGradientMode.None painting BackColor alone (and, with a transparent BackColor, the
''' stretched BackgroundImage). The outline is drawn in BorderColor, BorderWidth pixels wide,
''' with corners rounded by Curvature pixels.
''' </summary>
Public Class CustomPanel
    Inherits Panel

    Private _backColor2 As Color = Color.White
    Private _gradientMode As LinearGradientMode = LinearGradientMode.None
    Private _borderColor As Color = SystemColors.ActiveBorder
    Private _borderWidth As Integer = 1
    Private _curvature As Integer

    Public Sub New()
        ' UserPaint with AllPaintingInWmPaint sends the background through OnPaintBackground
        ' during the paint message. Double buffering stops flicker, and ResizeRedraw repaints the
        ' whole panel on resize so the outline follows the new size.
        SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or
                 ControlStyles.ResizeRedraw Or ControlStyles.UserPaint Or
                 ControlStyles.SupportsTransparentBackColor, True)
    End Sub

    Public Property BackColor2 As Color
        Get
            Return _backColor2
        End Get
        Set(ByVal value As Color)
            _backColor2 = value
            ' Each setter invalidates, so a change shows on the next paint.
            Invalidate()
        End Set
    End Property

    Public Property GradientMode As LinearGradientMode
        Get
            Return _gradientMode
        End Get
        Set(ByVal value As LinearGradientMode)
            _gradientMode = value
            Invalidate()
        End Set
    End Property

    Public Property BorderColor As Color
        Get
            Return _borderColor
        End Get
        Set(ByVal value As Color)
            _borderColor = value
            Invalidate()
        End Set
    End Property

    Public Property BorderWidth As Integer
        Get
            Return _borderWidth
        End Get
        Set(ByVal value As Integer)
            _borderWidth = value
            Invalidate()
        End Set
    End Property

    Public Property Curvature As Integer
        Get
            Return _curvature
        End Get
        Set(ByVal value As Integer)
            _curvature = value
            Invalidate()
        End Set
    End Property

    ''' <summary>
    ''' The panel's outline, inset by half the border so that the pen stays inside the panel.
    ''' </summary>
    Private Function GetOutline() As Drawing2D.GraphicsPath
        Dim path As New Drawing2D.GraphicsPath
        Dim inset As Single = BorderWidth / 2.0F
        ' Width 100 and BorderWidth 4 give inset 2 and width 95, so the pen, centred on the path,
        ' covers pixels 0 to 99.
        Dim rect As New RectangleF(inset, inset, Width - BorderWidth - 1, Height - BorderWidth - 1)
        ' This is the arc diameter, capped by the shorter side so opposite corners never overlap:
        ' Curvature 10 gives 20, but on a 15-pixel-high rect it gives 15.
        Dim d As Single = Math.Min(Curvature * 2, Math.Min(rect.Width, rect.Height))
        If d <= 0 Then
            path.AddRectangle(rect)
        Else
            ' Quarter arcs go clockwise from the top-left corner, and CloseFigure adds the left
            ' edge back to the start.
            path.AddArc(rect.X, rect.Y, d, d, 180, 90)
            path.AddArc(rect.Right - d, rect.Y, d, d, 270, 90)
            path.AddArc(rect.Right - d, rect.Bottom - d, d, d, 0, 90)
            path.AddArc(rect.X, rect.Bottom - d, d, d, 90, 90)
            path.CloseFigure()
        End If
        Return path
    End Function

    Protected Overrides Sub OnPaintBackground(ByVal e As PaintEventArgs)
        MyBase.OnPaintBackground(e)
        ' Below 2 pixels the outline rectangle gets no positive size, so painting stops there.
        If GradientMode = LinearGradientMode.None OrElse Width < 2 OrElse Height < 2 Then Return
        Using outline As Drawing2D.GraphicsPath = GetOutline(),
              brush As New Drawing2D.LinearGradientBrush(ClientRectangle, BackColor, BackColor2, CType(GradientMode, Drawing2D.LinearGradientMode))
            e.Graphics.FillPath(brush, outline)
        End Using
    End Sub

    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        MyBase.OnPaint(e)
        ' A BorderWidth of zero or less means no outline.
        If BorderWidth <= 0 OrElse Width < 2 OrElse Height < 2 Then Return
        e.Graphics.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
        Using outline As Drawing2D.GraphicsPath = GetOutline(), pen As New Pen(BorderColor, BorderWidth)
            e.Graphics.DrawPath(pen, outline)
        End Using
    End Sub

End Class
