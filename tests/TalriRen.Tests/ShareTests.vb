''' <summary>
''' Main's Share, Tweet and QR code buttons on the film selected in the list.
''' </summary>
Public Class ShareTests

    ''' <summary>
    ''' The QR picture opens QRCode on the selected film's IMDb link.
    ''' </summary>
    <Fact>
    Public Sub QRCodeShowsTheSelectedFilmsLink()
        Dim form As Main = AppForms.Forms.Main
        Dim qr As QRCode = AppForms.Forms.QRCode
        Dim shown As String = Nothing
        Dim closeQr As EventHandler = Sub()
                                          shown = qr.QrCodeCtl.Text
                                          qr.Close()
                                      End Sub
        AddHandler qr.Shown, closeQr
        Using film As New SelectedFilm("Salt & Pepper", "http://www.imdb.com/title/tt0000001/")
            Raise(form.PicQRCode, "OnClick", EventArgs.Empty)
        End Using
        RemoveHandler qr.Shown, closeQr

        Assert.Equal("http://www.imdb.com/title/tt0000001/", qr.Link)
        Assert.Equal(qr.Link, shown)
        Assert.Equal(qr.Link, qr.LblImdb.Text)
    End Sub

    ''' <summary>
    ''' Share signs in, then posts the film to /me/feed with its name as it is (no doubled "&amp;").
    ''' </summary>
    <Fact>
    Public Sub SharePostsTheFilmToTheFeed()
        Dim form As Main = AppForms.Forms.Main
        Dim share As Share = AppForms.Forms.Share
        ' Accepts the sign-in dialog, then presses Share on the preview.
        Dim clicker As New Timer With {.Interval = 100}
        AddHandler clicker.Tick, Sub()
                                     If AcceptSignIn() Then Return
                                     If share.Visible Then
                                         clicker.Stop()
                                         share.ButShare.PerformClick()
                                     End If
                                 End Sub
        Using web As New WebStandInProxy, film As New SelectedFilm("Salt & Pepper", "http://www.imdb.com/title/tt0000002/")
            clicker.Start()
            Raise(form.ButShare, "OnClick", EventArgs.Empty)
            clicker.Dispose()

            Dim post = Assert.Single(web.Server.Sites.Posts)
            Assert.Equal("Salt & Pepper (1999)", post("name"))
            Assert.Equal("I saw this movie and i would like to recommend it...", post("message"))
            Assert.Equal("http://www.imdb.com/title/tt0000002/", post("link"))
            Assert.False(String.IsNullOrEmpty(post("access_token")))
        End Using
    End Sub

    ''' <summary>
    ''' A post that fails, here with the network gone, is reported before the preview closes.
    ''' </summary>
    <Fact>
    Public Sub AFailedPostIsReported()
        Dim form As Main = AppForms.Forms.Main
        Dim share As Share = AppForms.Forms.Share
        Dim clicked As Boolean = False
        Dim reported As Boolean = False
        Using web As New WebStandInProxy, film As New SelectedFilm("Salt & Pepper", "http://www.imdb.com/title/tt0000004/")
            Dim clicker As New Timer With {.Interval = 100}
            AddHandler clicker.Tick, Sub()
                                         If AcceptSignIn() Then Return
                                         For Each open As Form In Application.OpenForms
                                             If open.GetType().Name = "MessageBoxForm" Then
                                                 reported = True
                                                 open.Close()
                                                 Return
                                             End If
                                         Next
                                         If share.Visible AndAlso Not clicked Then
                                             clicked = True
                                             web.Server.Stop()
                                             ' Clicked after this tick ends, so the timer ticks on while the message shows.
                                             share.BeginInvoke(New MethodInvoker(AddressOf share.ButShare.PerformClick))
                                         End If
                                     End Sub
            clicker.Start()
            Raise(form.ButShare, "OnClick", EventArgs.Empty)
            clicker.Dispose()

            Assert.True(reported)
            Assert.Empty(web.Server.Sites.Posts)
        End Using
    End Sub

    ''' <summary>
    ''' Presses OK on the sign-in dialog when it is open; True when it was.
    ''' </summary>
    Private Shared Function AcceptSignIn() As Boolean
        For Each open As Form In Application.OpenForms
            If TypeOf open Is FirstFacebookApplication.FacebookLoginDialog Then
                open.AcceptButton.PerformClick()
                Return True
            End If
        Next
        Return False
    End Function

    ''' <summary>
    ''' With tokens in the settings, Tweet posts the film's status from the user's account and from
    ''' the program's own.
    ''' </summary>
    <Fact>
    Public Sub TweetPostsTheFilmsStatusTwice()
        Dim form As Main = AppForms.Forms.Main
        Dim tweet As Tweet = AppForms.Forms.Tweet
        Dim send As EventHandler = Sub() tweet.ButTweet.PerformClick()
        AddHandler tweet.Shown, send
        TalriRen.My.Settings.AccessToken = "user-token"
        TalriRen.My.Settings.TalriRenAT = "own-token"
        Try
            Using web As New WebStandInProxy, film As New SelectedFilm("Salt & Pepper", "http://www.imdb.com/title/tt0000003/")
                Raise(form.ButTweet, "OnClick", EventArgs.Empty)

                Assert.Equal(2, web.Server.Sites.Statuses.Count)
                For Each status In web.Server.Sites.Statuses
                    Assert.Equal("Just watched : Salt & Pepper, [Genre] Comedy, [Rating] 8 Stars , " & vbCrLf & "http://www.imdb.com/title/tt0000003/  By TalriRen™", status("text"))
                Next
            End Using
        Finally
            RemoveHandler tweet.Shown, send
            TalriRen.My.Settings.AccessToken = String.Empty
            TalriRen.My.Settings.TalriRenAT = String.Empty
        End Try
    End Sub

End Class

''' <summary>
''' A film in the full list, selected in Main's tree, as the list leaves it; gone again on Dispose.
''' </summary>
Friend Class SelectedFilm
    Implements IDisposable

    Private ReadOnly _row As TalriRenData.FilmsTableRow
    Private ReadOnly _node As TreeNode

    Public Sub New(ByVal name As String, ByVal imdbLink As String)
        Dim form As Main = AppForms.Forms.Main
        ' Main_Load adds the three list flags; the full list is the one shown.
        If form.State.Count = 0 Then form.State.AddRange({False, False, False})
        form.State(0) = True
        form.State(1) = False
        form.State(2) = False
        _row = Statics.TalriRenDB.FilmsTable.NewFilmsTableRow()
        _row.FilmName = name
        _row.FilmYear = "1999"
        _row.Genre = "Comedy"
        _row.Director = "Ada Quill"
        _row.Gold = "8"
        _row.ImdbLink = imdbLink
        Statics.TalriRenDB.FilmsTable.AddFilmsTableRow(_row)
        _node = form.FilmView.Nodes.Add(name)
        form.FilmView.SelectedNode = _node
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        _node.Remove()
        Statics.TalriRenDB.FilmsTable.RemoveFilmsTableRow(_row)
    End Sub
End Class

''' <summary>
''' The web stand-in on a free port, reached as the program's proxy; Dispose stops it and puts the
''' proxy back.
''' </summary>
Friend Class WebStandInProxy
    Implements IDisposable

    Public ReadOnly Server As New WebStandIn.Server(0)
    Private ReadOnly _proxy As IWebProxy = WebRequest.DefaultWebProxy

    Public Sub New()
        Server.Start()
        WebRequest.DefaultWebProxy = New WebProxy("127.0.0.1", Server.Port)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        WebRequest.DefaultWebProxy = _proxy
        Server.Stop()
    End Sub
End Class
