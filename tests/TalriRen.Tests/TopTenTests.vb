''' <summary>
''' The week's top ten, against the web stand-in started on a free port and reached as the http
''' proxy, with Use Proxy ticked and the film server's setting pointed where nothing answers.
''' </summary>
Public Class TopTenTests
    Implements IDisposable

    Private ReadOnly _web As New WebStandIn.Server(0)
    Private ReadOnly _requests As New StringWriter
    Private ReadOnly _systemProxy As Net.IWebProxy = Net.WebRequest.DefaultWebProxy
    Private ReadOnly _nodeServer As String = TalriRen.My.Settings.NodeServer
    Private ReadOnly _findTrailer As Boolean = TalriRen.My.Settings.FindTrailer
    Private ReadOnly _cache As String = Path.Combine(Application.StartupPath, "Top10.db")

    Public Sub New()
        _web.Log = _requests
        _web.Start()
        Net.WebRequest.DefaultWebProxy = New Net.WebProxy("127.0.0.1", _web.Port)
        Dim listener As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        listener.Start()
        TalriRen.My.Settings.NodeServer = $"http://127.0.0.1:{CType(listener.LocalEndpoint, Net.IPEndPoint).Port}/"
        listener.Stop()
        TalriRen.My.Settings.UseProxy = True
        TalriRen.My.Settings.GraphicsPath = TestFolders.NewFolder()
        TalriRen.My.Settings.FirstTime = False
        TalriRen.My.Settings.FindTrailer = False
        ' Saved, as the Settings form saves them: the main window's Load reads them back.
        TalriRen.My.Settings.Save()
        File.Delete(_cache)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        AppForms.Forms.Main = Nothing
        File.Delete(_cache)
        TalriRen.My.Settings.NodeServer = _nodeServer
        TalriRen.My.Settings.FindTrailer = _findTrailer
        TalriRen.My.Settings.Save()
        Net.WebRequest.DefaultWebProxy = _systemProxy
        _web.Stop()
    End Sub

    <Fact>
    Public Sub FindTop10NewFilmsReadsTheWeekAndTheTenNames()
        Dim films As New ArrayList
        For i As Integer = 0 To 10
            films.Add(New Film)
        Next
        Dim week As String = String.Empty

        Call New GetInformation(Nothing).FindTop10NewFilms(films, week)

        Assert.Matches("^ Weekend of [A-Z][a-z]+ \d{1,2}, \d{4}$", week)
        Assert.Equal({"Tidewater Lamps 2004", "Tidewater Lamps Return 2009", "Copper Orchard 2007", "Northbound Static 2013", "Paper Kites 2015",
                      "Saltmarsh Winter 2016", "The Glass Ferryman 2018", "Quiet Engines 2020", "Amber Signal 2022", "Gull Street 2023"},
                     films.Cast(Of Film).Skip(1).Select(Function(f) f.FilmName & " " & f.Year))
    End Sub

    ''' <summary>
    ''' Top 10 finds the ten films and caches them in Top10.db; opened again in the same week it
    ''' shows them from that file, asking the web for nothing but the week's list. Neither open
    ''' leaves Find Trailers switched on.
    ''' </summary>
    <Fact>
    Public Sub ASecondOpenInTheSameWeekReadsTop10DbInsteadOfSearching()
        Dim form As Main = AppForms.Forms.Main
        form.Show()

        Dim first As String() = OpenTopTen(form)
        Assert.Equal({"Tidewater Lamps", "A harbour pilot keeps the old lamps burning after the lighthouse closes. When a storm strands a ferry outside the bar, the town has to decide whom it trusts.",
                      "Wren Hollis - Mara Venn" & vbCrLf & "Jonah Pell - Eli Marsh" & vbCrLf & "Rosa Dunmore - Widow Kerr", "10 posters"}, first)
        Assert.True(File.Exists(_cache))
        Assert.Contains("www.imdb.com/title/tt9100001/", _requests.ToString())

        _requests.GetStringBuilder().Clear()
        Dim second As String() = OpenTopTen(form)
        ' The cached cast comes back with line feeds only (XML reads line ends that way).
        Assert.Equal(first.Select(Function(text) text.Replace(vbCr, "")), second.Select(Function(text) text.Replace(vbCr, "")))
        Dim asked As String() = _requests.ToString().Split({vbLf}, StringSplitOptions.RemoveEmptyEntries)
        Assert.Equal({"GET http://www.the-movie-times.com/thrsdir/TopTen.mv 200"}, asked.Select(Function(line) line.Substring(line.IndexOf(" "c) + 1)))
        Assert.False(TalriRen.My.Settings.FindTrailer)
    End Sub

    ''' <summary>
    ''' Clicks Top 10 as the user does and, once the window has loaded and shows, reads the first
    ''' film's name, plot and cast and counts the posters, then closes it from the window's own
    ''' loop. The click runs on the Windows Forms context, as the program's window thread runs it
    ''' (the progress window awaits on it).
    ''' </summary>
    Private Function OpenTopTen(ByVal form As Main) As String()
        Dim shown As String() = Nothing
        Dim topTen As TopTen = AppForms.Forms.TopTen
        Dim loaded As Boolean = False
        ' Added after the window's own Load handler, so this runs once the list is loaded (the
        ' load pumps messages, so Shown may come before it ends).
        AddHandler topTen.Load, Sub(sender, e) loaded = True
        Dim poll As New Timer With {.Interval = 100}
        AddHandler poll.Tick, Sub(sender, e)
                                  If Not loaded OrElse Not topTen.Visible Then Return
                                  poll.Stop()
                                  Dim posters As Integer = {topTen.PicFilm1, topTen.PicFilm2, topTen.PicFilm3, topTen.PicFilm4, topTen.PicFilm5,
                                      topTen.PicFilm6, topTen.PicFilm7, topTen.PicFilm8, topTen.PicFilm9, topTen.PicFilm10}.Count(Function(p) p.Image IsNot Nothing)
                                  shown = {topTen.LblFilmName.Text, topTen.TxtPlot.Text, topTen.LblCast.Text, posters & " posters"}
                                  topTen.Close()
                              End Sub
        poll.Start()
        Try
            OnWindowsFormsContext(AddressOf form.TSTop.PerformClick)
        Finally
            poll.Dispose()
        End Try
        Return shown
    End Function

End Class
