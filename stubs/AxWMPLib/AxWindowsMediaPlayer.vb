' Stand-in for AxWMPLib, the ActiveX wrapper of the Windows Media Player control, which no package
' registry serves (and no COM is here). Written from TalriRen's use (SoundTrack.vb and its designer):
' a plain control that keeps URL and play/stop state and paints them; it plays no sound.

''' <summary>
''' Shows the current URL and whether it is playing or stopped. Setting URL stops; Ctlcontrols.play()
''' plays the URL (when there is one), Ctlcontrols.stop() stops.
''' </summary>
Public Class AxWindowsMediaPlayer
    Inherits Control
    Implements ISupportInitialize

    Private _url As String = String.Empty
    Private _playing As Boolean

    Public Sub New()
        Ctlcontrols = New MediaPlayerControls(Me)
        BackColor = Color.Black
        ForeColor = Color.White
        SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw Or ControlStyles.UserPaint, True)
    End Sub

    ''' <summary>
    ''' The saved ActiveX state the designer assigns; kept as given (Nothing too), nothing reads it.
    ''' </summary>
    Public Property OcxState As AxHost.State

    Public Property URL As String
        Get
            Return _url
        End Get
        Set(ByVal value As String)
            _url = If(value, String.Empty)
            Playing = False
        End Set
    End Property

    Public ReadOnly Property Ctlcontrols As MediaPlayerControls

    Friend Property Playing As Boolean
        Get
            Return _playing
        End Get
        Set(ByVal value As Boolean)
            _playing = value
            Invalidate()
        End Set
    End Property

    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        Dim state As String = If(_playing, "Playing", "Stopped")
        TextRenderer.DrawText(e.Graphics, If(_url.Length = 0, state, state & ": " & _url), Font, ClientRectangle, ForeColor,
                              TextFormatFlags.VerticalCenter Or TextFormatFlags.Left Or TextFormatFlags.PathEllipsis Or TextFormatFlags.SingleLine)
        MyBase.OnPaint(e)
    End Sub

    Public Sub BeginInit() Implements ISupportInitialize.BeginInit
    End Sub

    Public Sub EndInit() Implements ISupportInitialize.EndInit
    End Sub
End Class

''' <summary>
''' The player's transport controls (AxWindowsMediaPlayer.Ctlcontrols).
''' </summary>
Public Class MediaPlayerControls
    Private ReadOnly _player As AxWindowsMediaPlayer

    Friend Sub New(ByVal player As AxWindowsMediaPlayer)
        _player = player
    End Sub

    Public Sub play()
        _player.Playing = _player.URL.Length > 0
    End Sub

    Public Sub [stop]()
        _player.Playing = False
    End Sub
End Class
