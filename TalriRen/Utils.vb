' Keeps one shared Utils instance holding public film and rating lists. It also fetches a web page
' as text and fills Main's ten star picture boxes. Callers reach the instance through
' GetSingleton, which creates it on first use under a lock. CheckInternet returns the page text,
' or an empty string on any failure, so an empty result covers both no connection and an empty
' page. LoadStars puts clones of one star image into the first empty boxes in order, so successive
' calls add after each other and the boxes must be cleared before redrawing.
Imports System.Net

Partial Public Class Utils

#Region "Declarations"

#Region "Variables"

    Private Shared _thisInstance As Utils                                                                           ' Class object
    Public Films As New ArrayList                                                                                   ' collection of films
    Public Golds As New ArrayList                                                                                   ' collection of golds
    Public TotalRatings As New ArrayList                                                                            ' collection of ratings
    Public MyRatings As New ArrayList                                                                               ' collection of my ratings
    Private ts As TimeSpan = TimeSpan.FromMilliseconds(10000)
    Private Shared PadLock As New Object
    ''' <summary>
    ''' Unlike the other lists, this one is Shared, so it belongs to the class rather than to the
    ''' singleton instance.
    ''' </summary>
    Public Shared Cast As New ArrayList

#End Region

#End Region

#Region "New"

    Public Shared ReadOnly Property GetSingleton() As Utils                                                         ' Public readonly (getter) property 

        Get
            SyncLock PadLock                                                                                        ' Thread-safe sync object (only one thread can aquire)
                ' Checking inside the lock stops two threads that arrive together from both
                ' creating an instance; every call still takes the lock, even after creation.
                If _thisInstance Is Nothing Then _thisInstance = New Utils                                          ' If instance variable is nothing assign utils object
                Return _thisInstance
            End SyncLock                                                                                            'release sync object
        End Get

    End Property

#End Region

#Region "Web"

#Region "public"

    Public Function CheckInternet(address As Uri) As String

        Try
            Dim sReply As String = String.Empty

            Using client = New Net.WebClient()
                client.Headers(Net.HttpRequestHeader.UserAgent) = "Mozilla/4.0 (compatible; MSIE 7.0; Windows NT 5.1; .NET CLR 2.0.50727)"
                ' With the setting off, a Nothing proxy makes WebClient connect directly instead
                ' of through the system default proxy.
                If Not My.Settings.UseProxy Then client.Proxy = Nothing
                ' DownloadString throws on network or HTTP errors, and the Catch below turns any
                ' of them into an empty string.
                sReply = client.DownloadString(address)
            End Using

            If Not String.IsNullOrEmpty(sReply) Then                                                                ' we have web content
                Return sReply
            Else
                Return String.Empty                                                                                 ' no web content so nothing to parse
            End If
        Catch ex As Exception
            Return String.Empty
        End Try

    End Function

#End Region

#End Region

#Region "Images"

    Public Sub LoadStars(Star As String, HowMany As Integer)
        Try
            Dim starimage As Bitmap = Nothing
            ' For any other Star value starimage stays Nothing, so the first Clone or the Dispose
            ' throws and the empty Catch ends the sub without changing any box.
            Select Case Star
                Case "Gold"
                    starimage = My.Resources.goldstar
                    ' Opaque white pixels become transparent, so the box background shows around
                    ' the star.
                    starimage.MakeTransparent(Color.FromArgb(255, 255, 255, 255))
                Case "Gray"
                    starimage = My.Resources.greystar
                    starimage.MakeTransparent(Color.FromArgb(255, 255, 255, 255))
                Case "Half"
                    starimage = My.Resources.halfgold
                    starimage.MakeTransparent(Color.FromArgb(255, 255, 255, 255))
            End Select
            ' For example, LoadStars("Gold", 3), then ("Half", 1), then ("Gray", 6) fills boxes
            ' 1-3, 4 and 5-10. Once all ten are filled, further iterations change nothing.
            For i = 1 To HowMany
                If Main.PicStar1.Image Is Nothing Then
                    Main.PicStar1.Image = starimage.Clone()
                ElseIf Main.PicStar2.Image Is Nothing Then
                    Main.PicStar2.Image = starimage.Clone()
                ElseIf Main.PicStar3.Image Is Nothing Then
                    Main.PicStar3.Image = starimage.Clone()
                ElseIf Main.PicStar4.Image Is Nothing Then
                    Main.PicStar4.Image = starimage.Clone()
                ElseIf Main.PicStar5.Image Is Nothing Then
                    Main.PicStar5.Image = starimage.Clone()
                ElseIf Main.PicStar6.Image Is Nothing Then
                    Main.PicStar6.Image = starimage.Clone()
                ElseIf Main.PicStar7.Image Is Nothing Then
                    Main.PicStar7.Image = starimage.Clone()
                ElseIf Main.PicStar8.Image Is Nothing Then
                    Main.PicStar8.Image = starimage.Clone()
                ElseIf Main.PicStar9.Image Is Nothing Then
                    Main.PicStar9.Image = starimage.Clone()
                ElseIf Main.PicStar10.Image Is Nothing Then
                    Main.PicStar10.Image = starimage.Clone()
                End If
            Next
            ' Each box holds its own clone, so disposing the source image leaves the displayed
            ' stars intact.
            starimage.Dispose()
        Catch ex As Exception
        End Try
    End Sub

#End Region

End Class
