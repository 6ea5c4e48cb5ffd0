''' <summary>
''' The shared film server's jobs, against the stand-in (stubs/NodeStandIn) started on a free port
''' with the NodeServer setting pointed at it.
''' </summary>
Public Class NodeServiceTests
    Implements IDisposable

    Private ReadOnly _kept As String = TalriRen.My.Settings.NodeServer
    Private ReadOnly _server As Process
    Private ReadOnly _port As Integer = FreePort()

    Public Sub New()
        Dim exe As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "NodeStandIn.exe")
        _server = Process.Start(New ProcessStartInfo("mono", $"""{exe}"" {_port}") With {.UseShellExecute = False})
        TalriRen.My.Settings.NodeServer = $"http://127.0.0.1:{_port}/"
        For i As Integer = 1 To 100
            Try
                Using client As New Net.Sockets.TcpClient("127.0.0.1", _port)
                    Exit For
                End Using
            Catch ex As Net.Sockets.SocketException
                Threading.Thread.Sleep(100)
            End Try
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        _server.Kill()
        TalriRen.My.Settings.NodeServer = _kept
    End Sub

    Private Shared Function FreePort() As Integer
        Dim listener As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        listener.Start()
        FreePort = CType(listener.LocalEndpoint, Net.IPEndPoint).Port
        listener.Stop()
    End Function

    <Fact>
    Public Sub AFilmSentWithWriteToWebComesBackFromGetFromWeb()
        Dim film As New Film With {.ImdbTitle = "tt0000101", .FilmName = "Harbour Lights", .Cast = "Ada Quill" & vbCrLf & "Bo Reed" & vbCrLf, .Plot = "A keeper's last winter."}
        Dim ns As New NodeService
        ns.WriteToWeb(film, New NodeService.Director With {._id = "Cy Moss"}, New NodeService.Actor With {._id = "Ada Quill"}, Nothing, Nothing)

        Dim back As NodeService.NodeFilm = ns.GetFromWeb("tt0000101")
        Assert.Equal("Harbour Lights", back.FilmName)
        Assert.Equal("A keeper's last winter.", back.Plot)
        Assert.Equal({"Ada Quill", "Bo Reed"}, back.Cast.Cast(Of String)())
        Assert.Equal("Cy Moss", back.Director._id)
        Assert.Equal("Ada Quill", back.Actor1._id)
        Assert.Null(back.Actor2)
    End Sub

    <Fact>
    Public Sub IncreaseAndDecreaseChangeTheCountGetTitleRatingReads()
        Dim ns As New NodeService
        ns.IncreaseTitleRating("tt0000102")
        ns.IncreaseTitleRating("tt0000102")
        ns.DecreaseTitleRating("tt0000102")
        Assert.Equal("1", ns.GetTitleRating("tt0000102"))
        Assert.Equal("0", ns.GetTitleRating("tt0000199"))
    End Sub

    <Fact>
    Public Sub TheTopTenWrittenIsReadBack()
        Dim list As New List(Of NodeService.Top10)
        For i As Integer = 1 To 10
            list.Add(New NodeService.Top10 With {._id = i, .Week = " May 1 - 7", .FilmName = "Film " & i, .Gold = "7." & i})
        Next
        Dim ns As New NodeService
        ns.WriteTop10(list)

        Assert.True(ns.IsSameWeek(" May 1 - 7"))
        Dim back As List(Of NodeService.Top10) = ns.GetTop10()
        Assert.Equal(list.Select(Function(t) t._id & t.FilmName & t.Gold), back.Select(Function(t) t._id & t.FilmName & t.Gold))
    End Sub

    ''' <summary>
    ''' A scan given a film's IMDb link asks the server first and, when it holds the film, stores
    ''' that record without searching the web.
    ''' </summary>
    <Fact>
    Public Sub AScanOfAFilmTheServerHoldsTakesItsRecord()
        TalriRen.My.Settings.GraphicsPath = TestFolders.NewFolder()
        Dim sent As New Film With {.ImdbTitle = "tt0000103", .FilmName = "Salt Road", .Cast = "Ada Quill", .Plot = "Two sisters walk to the coast.", .Genre = "Drama", .ImdbPath = "http://www.imdb.com/title/tt0000103/"}
        Call New NodeService().WriteToWeb(sent, New NodeService.Director With {._id = "Cy Moss"}, Nothing, Nothing, Nothing)

        Using find As New FindTheFilmInfo
            Assert.True(find.FindFilmInfo("Salt Road", 2001, "http://www.imdb.com/title/tt0000103/", Sub(e)
                                                                                                    End Sub))
        End Using
        Dim row As TalriRenData.FilmsTableRow = Statics.TalriRenDB.FilmsTable.FindByFilmName("Salt Road")
        Assert.Equal("Two sisters walk to the coast.", row.Plot)
        Assert.Equal("Cy Moss", row.Director)
        Assert.Equal("Drama", row.Genre)
    End Sub

    ''' <summary>
    ''' A find of a catalogue film through the web stand-in sends the film whole (insert, which
    ''' get/{id} answers); a find in a fresh database then takes the record from the server,
    ''' asking the web only for the film's IMDb page, not for its trailer, tracks or scores.
    ''' </summary>
    <Fact>
    Public Sub AFoundFilmIsSentWholeAndAFreshDatabaseTakesItBack()
        Dim requests As New StringWriter
        Dim web As New WebStandIn.Server(0) With {.Log = requests}
        Dim systemProxy As Net.IWebProxy = Net.WebRequest.DefaultWebProxy
        web.Start()
        Net.WebRequest.DefaultWebProxy = New Net.WebProxy("127.0.0.1", web.Port)
        TalriRen.My.Settings.UseProxy = True
        TalriRen.My.Settings.FindQuotes = True ' shipped True; a Settings save in another test may leave False
        Dim findInAFreshDatabase As Action = Sub()
                                                 TalriRen.My.Settings.GraphicsPath = TestFolders.NewFolder()
                                                 Statics.TalriRenDB.FilmsTable.Clear()
                                                 Using find As New FindTheFilmInfo
                                                     find.FindFilmInfo("Cinder Lane", 0, String.Empty, Sub(p) Exit Sub, Nothing, Threading.CancellationToken.None)
                                                 End Using
                                             End Sub
        Try
            findInAFreshDatabase()
            Dim sent As NodeService.NodeFilm = New NodeService().GetFromWeb("tt9100011")
            Assert.Equal({"Cinder Lane", "B-", "B"}, {sent.FilmName, sent.Critics, sent.Users})
            Assert.Contains("cL9xQ2rT7vK", sent.TrailerLink)

            requests.GetStringBuilder().Clear()
            findInAFreshDatabase()
            Assert.Contains("www.imdb.com", requests.ToString())
            Assert.DoesNotContain("www.youtube.com", requests.ToString())
            Dim film As TalriRenData.FilmsTableRow = Statics.TalriRenDB.FilmsTable.FindByFilmName("Cinder Lane")
            Assert.Equal({sent.Tracks, "B-", "B"}, {film.Tracks, film.Critics, film.Users})
            Assert.True(File.Exists(film.TrailerLink))
        Finally
            Net.WebRequest.DefaultWebProxy = systemProxy
            web.Stop()
        End Try
    End Sub

    ''' <summary>
    ''' "Recommend Others" (Rater1, disabled in the trial): its click, raised on the control as the
    ''' program's Handles clause joins it, counts the film on the server. The film was just scanned,
    ''' so its own TotalRatings is still empty.
    ''' </summary>
    <Fact>
    Public Sub RecommendOthersCountsTheFilmOnTheServer()
        TalriRen.My.Settings.GraphicsPath = TestFolders.NewFolder()
        Dim film As TalriRenData.FilmsTableRow = Statics.TalriRenDB.FilmsTable.NewFilmsTableRow()
        film.FilmName = "Quiet Tide"
        film.ImdbLink = "http://www.imdb.com/title/tt0000104/"
        Statics.TalriRenDB.FilmsTable.AddFilmsTableRow(film)
        Dim form As Main = AppForms.Forms.Main
        form.FilmView.SelectedNode = form.FilmView.Nodes.Add("Quiet Tide")

        form.Rater1.CurrentRating = 1
        Raise(form.Rater1, "OnClick", EventArgs.Empty)

        Assert.Equal("1", New NodeService().GetTitleRating("tt0000104"))
        Assert.Equal("1", film.TotalRatings)
    End Sub

    ''' <summary>
    ''' The ratings refresh takes each film's count from the server into TotalRatings.
    ''' </summary>
    <Fact>
    Public Sub UpdateRatingsTakesTheCountsFromTheServer()
        TalriRen.My.Settings.GraphicsPath = TestFolders.NewFolder()
        Dim film As TalriRenData.FilmsTableRow = Statics.TalriRenDB.FilmsTable.NewFilmsTableRow()
        film.FilmName = "Low Meadow"
        film.ImdbLink = "http://www.imdb.com/title/tt0000105/"
        Statics.TalriRenDB.FilmsTable.AddFilmsTableRow(film)
        Call New NodeService().IncreaseTitleRating("tt0000105")

        Using h As New ViewHelper
            h.UpdateRatings()
        End Using
        Assert.Equal("1", film.TotalRatings)
    End Sub

    ''' <summary>
    ''' Every job asks IsRunning first, so it must keep answering past the host's two connections.
    ''' </summary>
    <Fact>
    Public Sub IsRunningKeepsAnsweringCallAfterCall()
        Dim ns As New NodeService
        For i As Integer = 1 To 3
            Assert.True(ns.IsRunning())
        Next
    End Sub

    ''' <summary>
    ''' Under Mono a request that times out keeps its connection for good; after the program's start,
    ''' two IsRunning calls that time out on a server holding its answers leave it reachable for a third.
    ''' </summary>
    <Fact>
    Public Sub TwoTimedOutRequestsDoNotBlockTheServerAfterTheStart()
        TalriRen.My.Settings.GraphicsPath = TestFolders.NewFolder()
        TalriRen.My.Settings.FirstTime = False
        AppForms.Forms.Main = Nothing
        AppForms.Forms.Main.Show()
        AppForms.Forms.Main = Nothing
        Dim listener As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        listener.Start()
        TalriRen.My.Settings.NodeServer = $"http://127.0.0.1:{CType(listener.LocalEndpoint, Net.IPEndPoint).Port}/"
        Dim held As New List(Of Net.Sockets.TcpClient)
        Dim server As New Threading.Thread(Sub()
                                               For i As Integer = 1 To 3
                                                   Dim client As Net.Sockets.TcpClient = listener.AcceptTcpClient()
                                                   If i < 3 Then held.Add(client) : Continue For
                                                   client.GetStream().Read(New Byte(4095) {}, 0, 4096)
                                                   Dim ok As Byte() = Text.Encoding.ASCII.GetBytes("HTTP/1.1 200 OK" & vbCrLf & "Content-Length: 0" & vbCrLf & "Connection: close" & vbCrLf & vbCrLf)
                                                   client.GetStream().Write(ok, 0, ok.Length)
                                                   client.Close()
                                               Next
                                           End Sub) With {.IsBackground = True}
        server.Start()

        Dim ns As New NodeService
        Assert.Equal({False, False, True}, {ns.IsRunning(), ns.IsRunning(), ns.IsRunning()})
        held.ForEach(Sub(c) c.Close())
    End Sub

    <Fact>
    Public Sub GetFromWebGivesNothingForAFilmTheServerLacks()
        Assert.Null(New NodeService().GetFromWeb("tt0000198"))
    End Sub

    <Fact>
    Public Sub IsRunningIsFalseWhenNothingAnswersAtTheSetting()
        TalriRen.My.Settings.NodeServer = $"http://127.0.0.1:{FreePort()}/"
        Assert.False(New NodeService().IsRunning())
    End Sub

End Class
