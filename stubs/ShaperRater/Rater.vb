' Stand-in for the ShaperRater library (a star/heart rating control), which no package registry
' serves. Written from TalriRen's use (Main designer, Main.*.vb, Colors.vb, SearchMovie.vb): only
' the members those callers use.

''' <summary>
''' A row of MaxRating stars or hearts. Shapes up to CurrentRating are filled; while the mouse is
''' over a shape, the shapes up to it show the hover colours. A click on a shape sets CurrentRating
''' to that shape (a click on the shape that is already the rating sets it back to 0) and then
''' raises Click. When LabelShow is set, a label is drawn right of the shapes: the LabelTextItems
''' entry of the hovered (else the current) rating, or LabelText when there is none.
''' </summary>
Public Class Rater
    Inherits UserControl
    Implements ISupportInitialize

    Public Enum eShape
        StarShape
        HeartShape
    End Enum

#Region "Fields"
    Private _currentRating As Integer
    Private _maxRating As Integer = 5
    Private _hoverRating As Integer
    Private _shape As eShape = eShape.StarShape
    Private _radiusOuter As Single = 10
    Private _radiusInner As Single
    Private _shapeGap As Integer = 6
    Private _labelShow As Boolean
    Private _labelText As String = String.Empty
    Private _labelTextItems As String() = New String() {}
    Private _labelAlignment As ContentAlignment = ContentAlignment.MiddleLeft
    Private _shapeColorEmpty As Color = Color.White
    Private _shapeColorFill As Color = Color.Gold
    Private _shapeColorHover As Color = Color.Orange
    Private _shapeBorderEmptyColor As Color = Color.Gray
    Private _shapeBorderFilledColor As Color = Color.DarkGoldenrod
    Private _shapeBorderHoverColor As Color = Color.DarkOrange
#End Region

    Public Sub New()
        SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw Or ControlStyles.UserPaint, True)
    End Sub

#Region "Properties"
    Public Property CurrentRating As Integer
        Get
            Return _currentRating
        End Get
        Set(ByVal value As Integer)
            _currentRating = Math.Max(0, Math.Min(value, _maxRating))
            Invalidate()
        End Set
    End Property

    Public Property MaxRating As Integer
        Get
            Return _maxRating
        End Get
        Set(ByVal value As Integer)
            _maxRating = Math.Max(1, value)
            _currentRating = Math.Min(_currentRating, _maxRating)
            LayoutChanged()
        End Set
    End Property

    Public Property Shape As eShape
        Get
            Return _shape
        End Get
        Set(ByVal value As eShape)
            _shape = value
            Invalidate()
        End Set
    End Property

    ''' <summary>
    ''' Half the width and height of one shape.
    ''' </summary>
    Public Property RadiusOuter As Single
        Get
            Return _radiusOuter
        End Get
        Set(ByVal value As Single)
            _radiusOuter = value
            LayoutChanged()
        End Set
    End Property

    ''' <summary>
    ''' The width of the border ring: the fill is drawn RadiusInner pixels inside the outline, the
    ''' ring in the border colour. With 0 the border is a one-pixel line.
    ''' </summary>
    Public Property RadiusInner As Single
        Get
            Return _radiusInner
        End Get
        Set(ByVal value As Single)
            _radiusInner = value
            Invalidate()
        End Set
    End Property

    ''' <summary>
    ''' Pixels between two shapes.
    ''' </summary>
    Public Property ShapeGap As Integer
        Get
            Return _shapeGap
        End Get
        Set(ByVal value As Integer)
            _shapeGap = value
            LayoutChanged()
        End Set
    End Property

    Public Property LabelShow As Boolean
        Get
            Return _labelShow
        End Get
        Set(ByVal value As Boolean)
            _labelShow = value
            LayoutChanged()
        End Set
    End Property

    Public Property LabelText As String
        Get
            Return _labelText
        End Get
        Set(ByVal value As String)
            _labelText = value
            Invalidate()
        End Set
    End Property

    ''' <summary>
    ''' One label per rating: item 0 for rating 1, and so on.
    ''' </summary>
    Public Property LabelTextItems As String()
        Get
            Return _labelTextItems
        End Get
        Set(ByVal value As String())
            _labelTextItems = If(value, New String() {})
            Invalidate()
        End Set
    End Property

    ''' <summary>
    ''' Where the label sits in the area right of the shapes.
    ''' </summary>
    Public Property LabelAlignment As ContentAlignment
        Get
            Return _labelAlignment
        End Get
        Set(ByVal value As ContentAlignment)
            _labelAlignment = value
            Invalidate()
        End Set
    End Property

    Public Property ShapeColorEmpty As Color
        Get
            Return _shapeColorEmpty
        End Get
        Set(ByVal value As Color)
            _shapeColorEmpty = value
            Invalidate()
        End Set
    End Property

    Public Property ShapeColorFill As Color
        Get
            Return _shapeColorFill
        End Get
        Set(ByVal value As Color)
            _shapeColorFill = value
            Invalidate()
        End Set
    End Property

    Public Property ShapeColorHover As Color
        Get
            Return _shapeColorHover
        End Get
        Set(ByVal value As Color)
            _shapeColorHover = value
            Invalidate()
        End Set
    End Property

    Public Property ShapeBorderEmptyColor As Color
        Get
            Return _shapeBorderEmptyColor
        End Get
        Set(ByVal value As Color)
            _shapeBorderEmptyColor = value
            Invalidate()
        End Set
    End Property

    Public Property ShapeBorderFilledColor As Color
        Get
            Return _shapeBorderFilledColor
        End Get
        Set(ByVal value As Color)
            _shapeBorderFilledColor = value
            Invalidate()
        End Set
    End Property

    Public Property ShapeBorderHoverColor As Color
        Get
            Return _shapeBorderHoverColor
        End Get
        Set(ByVal value As Color)
            _shapeBorderHoverColor = value
            Invalidate()
        End Set
    End Property

    ''' <summary>
    ''' The colour for numbers in the shapes. This stand-in draws no numbers; the value is kept for
    ''' the designer.
    ''' </summary>
    Public Property ShapeNumberColor As Color = Color.White
#End Region

#Region "Mouse"
    Protected Overrides Sub OnMouseMove(ByVal e As MouseEventArgs)
        Dim hover As Integer = 0
        For i As Integer = 1 To _maxRating
            If ShapeBounds(i).Contains(e.Location) Then hover = i
        Next
        If hover <> _hoverRating Then
            _hoverRating = hover
            Invalidate()
        End If
        MyBase.OnMouseMove(e)
    End Sub

    ''' <summary>
    ''' Drops the hover colours and repaints; also called directly (with Nothing, Nothing) to repaint
    ''' after a colour change.
    ''' </summary>
    Public Sub Rater_MouseLeave(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.MouseLeave
        _hoverRating = 0
        Invalidate()
    End Sub

    ''' <summary>
    ''' Sets the rating from the shape under the mouse before Click is raised, so Click handlers read
    ''' the new CurrentRating. A click beside the shapes leaves the rating as it is.
    ''' </summary>
    Protected Overrides Sub OnClick(ByVal e As EventArgs)
        If _hoverRating > 0 Then CurrentRating = If(_hoverRating = _currentRating, 0, _hoverRating)
        MyBase.OnClick(e)
    End Sub
#End Region

#Region "Drawing"
    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        e.Graphics.SmoothingMode = SmoothingMode.AntiAlias
        For i As Integer = 1 To _maxRating
            Dim fill As Color = _shapeColorEmpty
            Dim border As Color = _shapeBorderEmptyColor
            If _hoverRating > 0 Then
                If i <= _hoverRating Then fill = _shapeColorHover : border = _shapeBorderHoverColor
            ElseIf i <= _currentRating Then
                fill = _shapeColorFill : border = _shapeBorderFilledColor
            End If
            DrawShape(e.Graphics, ShapeBounds(i), fill, border)
        Next
        If _labelShow Then
            Dim area As New Rectangle(ShapesWidth() + _shapeGap, 0, Math.Max(0, Width - ShapesWidth() - _shapeGap), Height)
            TextRenderer.DrawText(e.Graphics, CurrentLabel(), Font, area, ForeColor, TextFlags(_labelAlignment))
        End If
        MyBase.OnPaint(e)
    End Sub

    Private Sub DrawShape(ByVal g As Graphics, ByVal bounds As RectangleF, ByVal fill As Color, ByVal border As Color)
        Using outline As GraphicsPath = ShapePath(bounds), fillBrush As New SolidBrush(fill), borderBrush As New SolidBrush(border)
            If _radiusInner > 0 Then
                g.FillPath(borderBrush, outline)
                Dim inner As RectangleF = bounds
                inner.Inflate(-_radiusInner, -_radiusInner)
                Using innerPath As GraphicsPath = ShapePath(inner)
                    g.FillPath(fillBrush, innerPath)
                End Using
            Else
                g.FillPath(fillBrush, outline)
                Using borderPen As New Pen(border)
                    g.DrawPath(borderPen, outline)
                End Using
            End If
        End Using
    End Sub

    ''' <summary>
    ''' A five-pointed star (point up) or a heart that fills the bounds.
    ''' </summary>
    Private Function ShapePath(ByVal r As RectangleF) As GraphicsPath
        Dim path As New GraphicsPath
        Dim cx As Single = r.X + r.Width / 2
        If _shape = eShape.HeartShape Then
            Dim top As Single = r.Y + r.Height * 0.3F
            path.AddBezier(cx, top, cx, r.Y, r.X, r.Y, r.X, top)
            path.AddBezier(r.X, top, r.X, r.Y + r.Height * 0.6F, cx, r.Y + r.Height * 0.75F, cx, r.Bottom)
            path.AddBezier(cx, r.Bottom, cx, r.Y + r.Height * 0.75F, r.Right, r.Y + r.Height * 0.6F, r.Right, top)
            path.AddBezier(r.Right, top, r.Right, r.Y, cx, r.Y, cx, top)
        Else
            Dim cy As Single = r.Y + r.Height / 2
            Dim points(9) As PointF
            For i As Integer = 0 To 9
                Dim radius As Single = If(i Mod 2 = 0, r.Width / 2, r.Width / 5)
                Dim angle As Double = -Math.PI / 2 + i * Math.PI / 5
                points(i) = New PointF(cx + radius * CSng(Math.Cos(angle)), cy + radius * CSng(Math.Sin(angle)))
            Next
            path.AddPolygon(points)
        End If
        path.CloseFigure()
        Return path
    End Function
#End Region

#Region "Layout"
    ''' <summary>
    ''' The square of shape number index (1 to MaxRating), vertically centred.
    ''' </summary>
    Private Function ShapeBounds(ByVal index As Integer) As RectangleF
        Dim side As Single = _radiusOuter * 2
        Return New RectangleF(1 + (index - 1) * (side + _shapeGap), (Height - side) / 2, side, side)
    End Function

    Private Function ShapesWidth() As Integer
        Return CInt(Math.Ceiling(_maxRating * _radiusOuter * 2 + (_maxRating - 1) * _shapeGap)) + 2
    End Function

    Private Function CurrentLabel() As String
        Dim rating As Integer = If(_hoverRating > 0, _hoverRating, _currentRating)
        If rating > 0 AndAlso rating <= _labelTextItems.Length Then Return _labelTextItems(rating - 1)
        Return _labelText
    End Function

    Private Shared Function TextFlags(ByVal alignment As ContentAlignment) As TextFormatFlags
        Dim flags As TextFormatFlags = TextFormatFlags.SingleLine
        Select Case alignment
            Case ContentAlignment.TopCenter, ContentAlignment.MiddleCenter, ContentAlignment.BottomCenter : flags = flags Or TextFormatFlags.HorizontalCenter
            Case ContentAlignment.TopRight, ContentAlignment.MiddleRight, ContentAlignment.BottomRight : flags = flags Or TextFormatFlags.Right
        End Select
        Select Case alignment
            Case ContentAlignment.MiddleLeft, ContentAlignment.MiddleCenter, ContentAlignment.MiddleRight : flags = flags Or TextFormatFlags.VerticalCenter
            Case ContentAlignment.BottomLeft, ContentAlignment.BottomCenter, ContentAlignment.BottomRight : flags = flags Or TextFormatFlags.Bottom
        End Select
        Return flags
    End Function

    ''' <summary>
    ''' With AutoSize the control fits the shapes (and the label when shown).
    ''' </summary>
    Public Overrides Function GetPreferredSize(ByVal proposedSize As Size) As Size
        Dim width As Integer = ShapesWidth()
        If _labelShow Then width += _shapeGap + TextRenderer.MeasureText(CurrentLabel(), Font).Width
        Return New Size(width, CInt(Math.Ceiling(_radiusOuter * 2)) + 2)
    End Function

    Private Sub LayoutChanged()
        If AutoSize Then Size = GetPreferredSize(Size.Empty)
        Invalidate()
    End Sub
#End Region

#Region "ISupportInitialize"
    ''' <summary>
    ''' The designer brackets its property settings with these; nothing waits for them here.
    ''' </summary>
    Public Sub BeginInit() Implements ISupportInitialize.BeginInit
    End Sub

    Public Sub EndInit() Implements ISupportInitialize.EndInit
    End Sub
#End Region

End Class
