''' <summary>
''' Finding film information online, against the web stand-in started on a free port and reached as
''' the http proxy, with Use Proxy ticked.
''' </summary>
Public Class FindTests
    Implements IDisposable

    Private ReadOnly _web As New WebStandIn.Server(0)
    Private ReadOnly _systemProxy As Net.IWebProxy = Net.WebRequest.DefaultWebProxy
    Private ReadOnly _folder As String = TestFolders.NewFolder()

    Public Sub New()
        _web.Start()
        Net.WebRequest.DefaultWebProxy = New Net.WebProxy("127.0.0.1", _web.Port)
        TalriRen.My.Settings.UseProxy = True
        TalriRen.My.Settings.GraphicsPath = _folder
        TalriRen.My.Settings.FirstTime = False
        ' Saved, as the Settings form saves them: the main window's Load reads them back.
        TalriRen.My.Settings.Save()
        Statics.TalriRenDB.FilmsTable.Clear()
        Statics.TalriRenDB.Actors.Clear()
        Statics.TalriRenDB.Directors.Clear()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        AppForms.Forms.Main = Nothing
        Net.WebRequest.DefaultWebProxy = _systemProxy
        _web.Stop()
    End Sub

    ''' <summary>
    ''' Find Movie Semi-Auto on a film: the candidates of IMDb's find page are offered, and the one
    ''' picked is found and written with its details and poster.
    ''' </summary>
    <Fact>
    Public Sub SemiAutoFindOffersTheCandidatesAndWritesThePickedFilm()
        Dim form As Main = ShowMainWith("Tidewater Lamps")
        form.FilmView.SelectedNode = form.FilmView.Nodes(0)
        Dim semi As SemiAuto = AppForms.Forms.SemiAuto
        Dim offered As New List(Of String)
        Dim pickFirst As EventHandler = Sub(sender, e)
                                            If semi.Visible Then semi.BeginInvoke(Sub()
                                                                                      offered.AddRange(semi.LstMovies.Items.Cast(Of String)())
                                                                                      semi.LstMovies.SelectedIndex = 0
                                                                                      semi.ButOk.PerformClick()
                                                                                  End Sub)
                                        End Sub
        AddHandler semi.VisibleChanged, pickFirst
        Try
            OnWindowsFormsContext(AddressOf form.FindManual.PerformClick)
        Finally
            RemoveHandler semi.VisibleChanged, pickFirst
        End Try

        Assert.Equal({"Tidewater Lamps (2004)", "Tidewater Lamps Return (2009)"}, offered)
        Dim film As TalriRenData.FilmsTableRow = Statics.TalriRenDB.FilmsTable.FindByFilmName("Tidewater Lamps")
        Assert.Equal("2004", film.FilmYear)
        Assert.Equal("Drama", film.Genre)
        Assert.StartsWith("A harbour pilot keeps the old lamps burning", film.Plot)
        Assert.Equal("Tomas Reyl", film.Director)
        Assert.Contains("Wren Hollis - Mara Venn", film.Cast)
        Assert.Equal("/films/Tidewater Lamps.avi", film.FilmPath)
        Assert.True(File.Exists(Path.Combine(_folder, "Graphics", "Tidewater Lamps", "Tidewater Lamps.jpg")))
    End Sub

    ''' <summary>
    ''' Scan For Film Info finds the films not searched yet, one after another, leaves a searched one
    ''' alone and shows the found ones bold.
    ''' </summary>
    <Fact>
    Public Sub ScanFindsEveryUnsearchedFilm()
        Dim searched As TalriRenData.FilmsTableRow = Statics.TalriRenDB.FilmsTable.NewFilmsTableRow()
        searched.FilmName = "Gull Street"
        searched.Genre = "Kept"
        searched.Searched = "TRUE"
        Statics.TalriRenDB.FilmsTable.AddFilmsTableRow(searched)
        Dim form As Main = ShowMainWith("Copper Orchard", "Paper Kites", "Gull Street")

        form.TSFind.Enabled = True
        OnWindowsFormsContext(AddressOf form.TSFind.PerformClick)

        Dim orchard As TalriRenData.FilmsTableRow = Statics.TalriRenDB.FilmsTable.FindByFilmName("Copper Orchard")
        Assert.Equal("2007", orchard.FilmYear)
        Assert.Equal("Ilse Varga", orchard.Director)
        Assert.Equal("/films/Copper Orchard.avi", orchard.FilmPath)
        Assert.Equal("2015", Statics.TalriRenDB.FilmsTable.FindByFilmName("Paper Kites").FilmYear)
        Assert.Equal("Kept", Statics.TalriRenDB.FilmsTable.FindByFilmName("Gull Street").Genre)
        For Each node As TreeNode In form.FilmView.Nodes
            Assert.Equal(node.Text <> "Gull Street", node.NodeFont IsNot Nothing AndAlso node.NodeFont.Bold)
        Next
    End Sub

    ''' <summary>
    ''' A film found by Scan For Film Info shows its first actor's portrait once the portrait is kept.
    ''' </summary>
    <Fact>
    Public Sub AFoundFilmsFirstCastPictureShowsItsPortrait()
        Dim form As Main = ShowMainWith("Tidewater Lamps")
        form.TSFind.Enabled = True
        OnWindowsFormsContext(AddressOf form.TSFind.PerformClick)
        Dim until As Date = Date.Now.AddSeconds(10)
        Do Until File.Exists(Path.Combine(_folder, "Graphics", "Actors", "Wren Hollis.jpg")) OrElse Date.Now > until
            Application.DoEvents()
        Loop

        form.FilmView.SelectedNode = form.FilmView.Nodes(0)
        form.FilmView_AfterSelect(Nothing, Nothing)

        Assert.Equal("Wren Hollis - Mara Venn", form.LblMainCast1.Text)
        Assert.Equal(New Size(200, 300), form.PCast1.Image.Size)
    End Sub

    ''' <summary>
    ''' A source that fails (the picture host has no poster for this film) does not stop the find:
    ''' the record is written from the other sources, the poster marked "niet".
    ''' </summary>
    <Fact>
    Public Sub AFailedSourceStillLetsTheRecordBeWritten()
        Using find As New FindTheFilmInfo
            Assert.True(find.FindFilmInfo("Cinder Lane", 0, String.Empty, Sub(p) Exit Sub, Nothing, Threading.CancellationToken.None))
        End Using

        Dim film As TalriRenData.FilmsTableRow = Statics.TalriRenDB.FilmsTable.FindByFilmName("Cinder Lane")
        Assert.Equal("TRUE", film.Searched)
        Assert.Equal("2012", film.FilmYear)
        Assert.Equal("Ilse Varga", film.Director)
        Assert.Equal("niet", film.PicturePath)
        Assert.False(File.Exists(Path.Combine(_folder, "Graphics", "Cinder Lane", "Cinder Lane.jpg")))
    End Sub

    ''' <summary>
    ''' A find writes the film's trailer page, its soundtrack's tracks (read from the MP3 album, each
    ''' with its sample link) and its critics' and users' scores.
    ''' </summary>
    <Fact>
    Public Sub AFindWritesTheTrailerPageTracksAndScores()
        Using find As New FindTheFilmInfo
            find.FindFilmInfo("Cinder Lane", 0, String.Empty, Sub(p) Exit Sub, Nothing, Threading.CancellationToken.None)
        End Using

        Dim film As TalriRenData.FilmsTableRow = Statics.TalriRenDB.FilmsTable.FindByFilmName("Cinder Lane")
        Assert.Contains("http://www.youtube.com/v/cL9xQ2rT7vK?", File.ReadAllText(film.TrailerLink))
        Dim sample As String = "|http://www.amazon.com/gp/dmusic/get_sample_url.html/ref=pd_ams_mp3?ie=UTF8&ASIN=B9100011T"
        Assert.Equal("1. Orla Fenn - Coal Yard Morning" & sample & "1@2. Hettie Crane - Somebody Remembers" & sample & "2@3. Orla Fenn - Cinder Lane" & sample & "3", film.Tracks)
        Assert.Equal({"B-", "B"}, {film.Critics, film.Users})
    End Sub

    ''' <summary>
    ''' Tags are stripped from a plot one at a time, also when a "&gt;" stands right before a "&lt;".
    ''' </summary>
    <Fact>
    Public Sub APlotWithACloseBracketRightBeforeAnOpenOneIsStillCleaned()
        Dim find As New FindUtils
        Dim plot = Threading.Tasks.Task.Run(Function() find.FindPlot(EnumSource.NetFlix, "synopsis"">Mara waits><br>for the tide.</"))
        Assert.True(plot.Wait(5000))
        Assert.Contains("for the tide", plot.Result)
    End Sub

    ''' <summary>
    ''' A title saved with its article at the end is searched with the article first; a ", the" inside
    ''' a title stays where it is.
    ''' </summary>
    <Fact>
    Public Sub ATrailingArticleGoesFirstInTheQuery()
        Dim engine As New SearchEngine(New Film.FilmSearchCriteria)
        Assert.Equal("the+harbour+lights", engine.ReplaceSymbolsAndFixName("Harbour Lights, The"))
        Assert.Equal("the+keeper%2C+the+letter+and+the+lamp", engine.ReplaceSymbolsAndFixName("The Keeper, the Letter and the Lamp"))
    End Sub

    ''' <summary>
    ''' A new main window with one node per film, each with its "Files" child holding the film's
    ''' file.
    ''' </summary>
    Private Function ShowMainWith(ParamArray films As String()) As Main
        AppForms.Forms.Main = Nothing
        Dim form As Main = AppForms.Forms.Main
        form.Show()
        form.FilmView.Nodes.Clear()
        For Each film As String In films
            form.FilmView.Nodes.Add(film).Nodes.Add("Files").Nodes.Add("/films/" & film & ".avi")
        Next
        Return form
    End Function

End Class
