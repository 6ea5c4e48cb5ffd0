' Stand-in for the Windows rendering part of the QrCodeNet library, which no package registry
' serves. TalriRen imports this namespace without using it.

Namespace Encoding.Windows.Render

    ''' <summary>
    ''' Draws a module matrix in whole-pixel modules, as large as fits the bounds, centred on a light
    ''' background.
    ''' </summary>
    Friend Module ModuleRenderer
        Friend Sub Draw(ByVal g As Graphics, ByVal matrix As List(Of Collections.BitArray), ByVal bounds As Rectangle, ByVal dark As Color, ByVal light As Color)
            Using lightBrush As New SolidBrush(light)
                g.FillRectangle(lightBrush, bounds)
            End Using
            If matrix Is Nothing OrElse matrix.Count = 0 Then Return
            Dim size As Integer = Math.Max(1, Math.Min(bounds.Width, bounds.Height) \ matrix.Count)
            Dim left As Integer = bounds.Left + (bounds.Width - size * matrix.Count) \ 2
            Dim top As Integer = bounds.Top + (bounds.Height - size * matrix.Count) \ 2
            Using darkBrush As New SolidBrush(dark)
                For y As Integer = 0 To matrix.Count - 1
                    For x As Integer = 0 To matrix(y).Count - 1
                        If matrix(y)(x) Then g.FillRectangle(darkBrush, left + x * size, top + y * size, size, size)
                    Next
                Next
            End Using
        End Sub
    End Module

End Namespace
