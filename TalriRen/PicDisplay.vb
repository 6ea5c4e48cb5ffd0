''' <summary>
''' Shows a picture over either the film or the large picture box on the main form, then fades it
''' out and closes itself. SetBackgroundPic must be called before the form loads, because Load reads
''' the flag it stores to choose the target box.
''' </summary>
Public Class PicDisplay
#Region "Variables de classe"
    Private _IsRec As Boolean
#End Region
#Region "Form"
    Private Sub PicDisplay_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If _IsRec = True Then
            Me.Location = Main.PicFilm.PointToScreen(Point.Empty)
            Me.Width = Main.PicFilm.Width
            Me.Height = Main.PicFilm.Height
        Else
            Me.Location = Main.PicLarge.PointToScreen(Point.Empty)
            Me.Width = Main.PicLarge.Width
            Me.Height = Main.PicLarge.Height
        End If
        Main.Focus()
        Me.Timer1.Enabled = True
    End Sub

    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Timer1.Tick
        ' From full opacity, about 50 ticks at 0.02 each fade the form out.
        Opacity -= 0.02
        If Opacity = 0 Then
            Timer1.Enabled = False
            Me.Close()
        End If
    End Sub

    Public Sub SetBackgroundPic(ByVal Pic As Image, ByVal IsRec As Boolean)
        BackgroundImage = Pic
        _IsRec = IsRec
    End Sub
#End Region

    ''' <summary>
    ''' Sends focus straight back to the film view, so the overlay never keeps keyboard input.
    ''' </summary>
    Private Sub PicDisplay_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.GotFocus
        Main.FilmView.Focus()
    End Sub
End Class
