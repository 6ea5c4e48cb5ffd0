' Stand-in for the QrCodeControl of the QrCodeNet library's demo, which no package registry serves.
' Written from TalriRen's use (QRCode.vb and its designer): a Control that shows its Text as a QR code.

Namespace Demo

    ''' <summary>
    ''' Draws its Text as a QR code (black on white) and redraws whenever Text changes. With AutoSize
    ''' the control takes ModuleSize pixels per module, quiet zone included; otherwise the code is
    ''' scaled to fit. An empty Text shows a blank control.
    ''' </summary>
    Public Class QrCodeControl
        Inherits Control

        Private Const ModuleSize As Integer = 6
        Private _matrix As List(Of Collections.BitArray)

        Public Sub New()
            SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw Or ControlStyles.UserPaint, True)
        End Sub

        Protected Overrides Sub OnTextChanged(ByVal e As EventArgs)
            _matrix = If(String.IsNullOrEmpty(Text), Nothing, Encoding.QrEncoder.Encode(Text))
            If AutoSize Then Size = GetPreferredSize(Size.Empty)
            Invalidate()
            MyBase.OnTextChanged(e)
        End Sub

        Public Overrides Function GetPreferredSize(ByVal proposedSize As Size) As Size
            If _matrix Is Nothing Then Return Size
            Return New Size(_matrix.Count * ModuleSize, _matrix.Count * ModuleSize)
        End Function

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            Encoding.Windows.Render.ModuleRenderer.Draw(e.Graphics, _matrix, ClientRectangle, Color.Black, Color.White)
            MyBase.OnPaint(e)
        End Sub
    End Class

End Namespace
