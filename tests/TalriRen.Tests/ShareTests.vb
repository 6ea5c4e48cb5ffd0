Imports TalriRen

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
            ClickOn(form.PicQRCode)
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
                                     For Each open As Form In Application.OpenForms
                                         If TypeOf open Is FirstFacebookApplication.FacebookLoginDialog Then
                                             open.AcceptButton.PerformClick()
                                             Return
                                         End If
                                     Next
                                     If share.Visible Then
                                         clicker.Stop()
                                         share.ButShare.PerformClick()
                                     End If
                                 End Sub
        Using server As New WebCatcher, film As New SelectedFilm("Salt & Pepper", "http://www.imdb.com/title/tt0000002/")
            clicker.Start()
            ClickOn(form.ButShare)
            clicker.Dispose()

            Dim post = Assert.Single(server.Requests)
            Assert.Equal("http://graph.facebook.com/me/feed", post.Url)
            Assert.Equal("Salt & Pepper (1999)", post.Form("name"))
            Assert.Equal("I saw this movie and i would like to recommend it...", post.Form("message"))
            Assert.Equal("http://www.imdb.com/title/tt0000002/", post.Form("link"))
            Assert.False(String.IsNullOrEmpty(post.Form("access_token")))
        End Using
    End Sub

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
            Using server As New WebCatcher, film As New SelectedFilm("Salt & Pepper", "http://www.imdb.com/title/tt0000003/")
                ClickOn(form.ButTweet)

                Assert.Equal(2, server.Requests.Count)
                For Each post In server.Requests
                    Assert.Equal("http://api.twitter.com/1.1/statuses/update.json", post.Url)
                    Assert.Equal("Just watched : Salt & Pepper, [Genre] Comedy, [Rating] 8 Stars , " & vbCrLf & "http://www.imdb.com/title/tt0000003/  By TalriRen™", post.Form("status"))
                Next
                Assert.Contains(server.Requests, Function(p) p.Authorization.Contains("oauth_token=""user-token"""))
                Assert.Contains(server.Requests, Function(p) p.Authorization.Contains("oauth_token=""own-token"""))
            End Using
        Finally
            RemoveHandler tweet.Shown, send
            TalriRen.My.Settings.AccessToken = String.Empty
            TalriRen.My.Settings.TalriRenAT = String.Empty
        End Try
    End Sub

    ''' <summary>
    ''' Raises the control's Click as a mouse click would.
    ''' </summary>
    Private Shared Sub ClickOn(ByVal control As Control)
        GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(control, {EventArgs.Empty})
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
''' A throw-away web server that the program reaches as its proxy (graph.facebook.com,
''' api.twitter.com): it keeps each request's address, form fields and Authorization header and
''' answers 200 with a JSON id. Dispose stops it and puts the proxy back.
''' </summary>
Friend Class WebCatcher
    Implements IDisposable

    Public Class Request
        Public Property Url As String
        Public Property Form As Specialized.NameValueCollection
        Public Property Authorization As String
    End Class

    Public ReadOnly Requests As New Concurrent.ConcurrentQueue(Of Request)
    Private ReadOnly _listener As New HttpListener
    Private ReadOnly _proxy As IWebProxy = WebRequest.DefaultWebProxy

    Public Sub New()
        Dim probe As New Sockets.TcpListener(IPAddress.Loopback, 0)
        probe.Start()
        Dim port As Integer = CType(probe.LocalEndpoint, IPEndPoint).Port
        probe.Stop()
        _listener.Prefixes.Add("http://*:" & port & "/")
        _listener.Start()
        WebRequest.DefaultWebProxy = New WebProxy("127.0.0.1", port)
        Task.Run(AddressOf Serve)
    End Sub

    Private Sub Serve()
        Try
            Do
                Dim context As HttpListenerContext = _listener.GetContext()
                Using reader As New StreamReader(context.Request.InputStream)
                    Requests.Enqueue(New Request With {.Url = context.Request.RawUrl,
                                                       .Form = Web.HttpUtility.ParseQueryString(reader.ReadToEnd()),
                                                       .Authorization = context.Request.Headers("Authorization")})
                End Using
                Dim answer As Byte() = Text.Encoding.UTF8.GetBytes("{""id"":""1""}")
                context.Response.OutputStream.Write(answer, 0, answer.Length)
                context.Response.Close()
            Loop
        Catch ex As Exception
            ' Stopped.
        End Try
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        WebRequest.DefaultWebProxy = _proxy
        _listener.Close()
    End Sub
End Class
