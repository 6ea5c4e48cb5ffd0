''' <summary>
''' The film's details: what selecting a film shows, and the panels, stills, ratings and poster
''' wall around them.
''' </summary>
Public Class FilmDetailsTests
    Implements IDisposable

    Private _folder As String

    ''' <summary>
    ''' A film row and its pictures written here show in the labels, the poster, the cast, the
    ''' stills, the recommendations and the stars once the film is selected.
    ''' </summary>
    <Fact>
    Public Sub SelectingAFilmShowsItsDetails()
        Dim form As Main = ShowMain()
        Settle()

        Assert.Equal("2004", form.LblYear.Text)
        Assert.Equal("Drama", form.LblGenre.Text)
        Assert.Equal("112 Minutes", form.LblTime.Text)
        Assert.Equal("Nell Varga", form.LblDirector.Text)
        Assert.Equal("A keeper's last winter.", form.TxtPlot.Text)
        Assert.Equal({"Ada Quill - Mara", "Bo Reed - Tom", "Cy Moss - Keeper"}, {form.LblMainCast1.Text, form.LblMainCast2.Text, form.LblMainCast3.Text})
        Assert.Equal("U.S. Box Office : $12,400,000", form.LblBoxOffice.Text)
        Assert.Equal("B+", form.LblCriticsRating.Text)
        Assert.Equal(40, form.PicFilm.Image.Width)
        Assert.InRange(DirectCast(form.PicFilm.Image, Bitmap).GetPixel(20, 30).B, 250, 255)
        Assert.Equal(40, form.PCast1.Image.Width)
        Assert.Equal(40, form.PicStrip1.Image.Width)
        Assert.Equal(40, form.PicRec5.Image.Width)
        Assert.Equal("Copper Hill", form.TxtRec5.Text)
        Assert.NotNull(form.PicStar10.Image)
        Assert.Equal(3, form.StarRater.CurrentRating)
        Assert.Equal("2", form.LblURating.Text)
        Assert.True(form.ButSoundtrack.Visible)
    End Sub

    ''' <summary>
    ''' A film without a poster shows the niet picture with its name under it.
    ''' </summary>
    <Fact>
    Public Sub AFilmWithoutAPosterShowsItsName()
        Dim form As Main = ShowMain()

        form.FilmView.SelectedNode = form.FilmView.Nodes(0)

        Assert.Equal("Amber Road", form.LblBoxOffice.Text)
        Assert.Equal("None", form.PicFilm.Tag)
        Assert.Equal("", form.LblYear.Text)
        Assert.Null(form.PicStrip1.Image)
        Assert.False(form.ButSoundtrack.Visible)
    End Sub

    ''' <summary>
    ''' My rating (StarRater, disabled in the trial, clicked through its wiring) is saved and comes
    ''' back when the program loads its database again.
    ''' </summary>
    <Fact>
    Public Sub MyRatingIsKeptAcrossAReload()
        Dim form As Main = ShowMain()
        Assert.False(form.StarRater.Enabled)

        form.StarRater.CurrentRating = 5
        Raise(form.StarRater, "OnClick", EventArgs.Empty)
        AppForms.Forms.Main = Nothing
        Statics.TalriRenDB.FilmsTable.Clear()
        form = AppForms.Forms.Main
        form.Show()
        form.FilmView.SelectedNode = form.FilmView.Nodes(1)

        Assert.Equal(5, form.StarRater.CurrentRating)
    End Sub

    ''' <summary>
    ''' Recommending (Rater1, disabled in the trial) shows the count Rate returns; taking it back
    ''' lowers it and keeps it on show while it stays above 0.
    ''' </summary>
    <Fact>
    Public Sub RecommendingShowsTheCountRateReturns()
        Dim form As Main = ShowMain()
        Assert.False(form.Rater1.Enabled)

        form.Rater1.CurrentRating = 1
        Raise(form.Rater1, "OnClick", EventArgs.Empty)
        Assert.Equal("3", form.LblURating.Text)
        Assert.True(form.LblURating.Visible)

        form.Rater1.CurrentRating = 0
        Raise(form.Rater1, "OnClick", EventArgs.Empty)
        Assert.Equal("2", form.LblURating.Text)
        Assert.True(form.LblURating.Visible)
        Assert.Equal("2", Statics.TalriRenDB.FilmsTable.FindByFilmName("Harbour Lights").TotalRatings)
    End Sub

    ''' <summary>
    ''' A click on a still shows it large; a click on the large still fades it out and hides it.
    ''' </summary>
    <Fact>
    Public Sub AStillEnlargesAndFadesOut()
        Dim form As Main = ShowMain()

        Raise(form.PicStrip1, "OnClick", EventArgs.Empty)
        Assert.True(form.PicLarge.Visible)
        Assert.Equal(form.PicStrip1.Image.Size, form.PicLarge.Image.Size)

        Raise(form.PicLarge, "OnClick", EventArgs.Empty)
        Settle()
        Assert.False(form.PicLarge.Visible)
        Assert.NotNull(form.PicStrip1.Image)
    End Sub

    ''' <summary>
    ''' On a fresh window a clicked still shows in front of the controls that share its place.
    ''' </summary>
    <Fact>
    Public Sub AStillShowsInFrontOnAFreshWindow()
        Dim form As Main = ShowMain()

        Raise(form.PicStrip1, "OnClick", EventArgs.Empty)
        Settle()

        Using shot As New Bitmap(1, 1), g As Graphics = Graphics.FromImage(shot)
            g.CopyFromScreen(form.PicLarge.PointToScreen(New Point(form.PicLarge.Width \ 2, form.PicLarge.Height \ 2)), Point.Empty, shot.Size)
            Assert.InRange(shot.GetPixel(0, 0).G, 200, 255)
        End Using
    End Sub

    ''' <summary>
    ''' Switched to Favourites, the list shows the selected film's own poster, though the films its
    ''' clearing selects on the way start their posters' fades too.
    ''' </summary>
    <Fact>
    Public Sub FavouritesShowTheSelectedFilmsOwnPoster()
        AddFilm("Lantern Bay")
        Picture("Amber Road", "Amber Road.jpg", Color.Red)
        Picture("Lantern Bay", "Lantern Bay.jpg", Color.Lime)
        For Each name As String In {"Amber Road", "Lantern Bay"}
            Statics.TalriRenDB.Favourits.Rows.Add(Statics.TalriRenDB.FilmsTable.FindByFilmName(name).ItemArray)
        Next
        Dim form As Main = ShowMain()

        form.TSFavourites.PerformClick()
        Settle()

        Assert.Equal("Amber Road", form.FilmView.SelectedNode.Text)
        Assert.InRange(DirectCast(form.PicFilm.Image, Bitmap).GetPixel(20, 30).R, 250, 255)
    End Sub

    ''' <summary>
    ''' A recommendation shows in the poster's place with its title under it, until a click on the
    ''' poster brings the film's own poster and box office back.
    ''' </summary>
    <Fact>
    Public Sub ARecommendationShowsUntilThePosterIsClicked()
        Dim form As Main = ShowMain()

        Raise(form.PicRec5, "OnClick", EventArgs.Empty)
        Assert.Equal("Copper Hill", form.LblBoxOffice.Text)
        Assert.Equal("Rec", form.PicFilm.Tag)
        Assert.InRange(DirectCast(form.PicFilm.Image, Bitmap).GetPixel(20, 30).G, 100, 255)

        Raise(form.PicFilm, "OnClick", EventArgs.Empty)
        Settle()
        Assert.Equal("U.S. Box Office : $12,400,000", form.LblBoxOffice.Text)
        Assert.InRange(DirectCast(form.PicFilm.Image, Bitmap).GetPixel(20, 30).B, 250, 255)
    End Sub

    ''' <summary>
    ''' The director's name, when the director is known, opens the director panel.
    ''' </summary>
    <Fact>
    Public Sub TheDirectorsNameOpensTheDirectorPanel()
        Statics.TalriRenDB.Directors.Clear()
        Dim director As TalriRenData.DirectorsRow = Statics.TalriRenDB.Directors.NewDirectorsRow()
        director.DirectorName = "Nell Varga"
        director.DirectorBio = "Films about the sea."
        Statics.TalriRenDB.Directors.AddDirectorsRow(director)
        Dim form As Main = ShowMain()

        Raise(form.LblDirector, "OnMouseEnter", EventArgs.Empty)
        Raise(form.LblDirector, "OnClick", EventArgs.Empty)

        Assert.True(form.GrpDirector.Visible)
        Assert.Equal(0, form.GrpDirector.Parent.Controls.GetChildIndex(form.GrpDirector))
        Assert.Equal("Nell Varga", form.LblGrpDirector.Text)
        Assert.Equal("Films about the sea.", form.TxtBio.Text)
    End Sub

    ''' <summary>
    ''' On a fresh window a known actor's name opens the actor panel in front of its siblings.
    ''' </summary>
    <Fact>
    Public Sub ACastNameOpensTheActorPanelInFront()
        Statics.TalriRenDB.Actors.Clear()
        Dim actor As TalriRenData.ActorsRow = Statics.TalriRenDB.Actors.NewActorsRow()
        actor.ActorName = "Ada Quill"
        actor.ActorBio = "Born by the sea."
        Statics.TalriRenDB.Actors.AddActorsRow(actor)
        Dim form As Main = ShowMain()

        Raise(form.LblMainCast1, "OnMouseEnter", EventArgs.Empty)
        Raise(form.LblMainCast1, "OnMouseClick", New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0))

        Assert.Equal("Actor", form.GrpDirector.Text)
        Assert.Equal("Born by the sea.", form.TxtBio.Text)
        Assert.Equal(0, form.GrpDirector.Parent.Controls.GetChildIndex(form.GrpDirector))
    End Sub

    ''' <summary>
    ''' The quote box opens the quotes large, each line starting with its speaker.
    ''' </summary>
    <Fact>
    Public Sub TheQuoteOpensLarge()
        Dim form As Main = ShowMain()

        Raise(form.TxtQuote, "OnMouseClick", New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0))

        Assert.True(form.GrpQuote.Visible)
        Assert.Equal("Mara : The light stays on." & vbLf & "Tom : Until spring.", form.TxtBigQuote.Text.Replace(vbCr, ""))
    End Sub

    ''' <summary>
    ''' The expand button opens the plot to its full height.
    ''' </summary>
    <Fact>
    Public Sub TheExpandButtonOpensThePlot()
        Dim form As Main = ShowMain()
        Dim height As Integer = form.TxtPlot.Height

        Raise(form.ButExpand, "OnClick", EventArgs.Empty)
        Settle(2500)

        Assert.True(form.TxtPlot.Height > height + 300)
    End Sub

    ''' <summary>
    ''' The poster wall starts at the selected film and pages by thirty; the frame over a thumbnail
    ''' shows its film, and a click on it selects the film and leaves the wall.
    ''' </summary>
    <Fact>
    Public Sub ThePosterWallPagesAndAClickSelects()
        For i As Integer = 1 To 30
            AddFilm("Film " & i.ToString("00"))
        Next
        Dim form As Main = ShowMain()
        form.FilmView.SelectedNode = form.FilmView.Nodes(0)

        form.ButVisual.PerformClick()
        Assert.True(form.CustomPanel1.Visible)
        Assert.NotNull(form.CPic10.Image)
        form.ButNext.PerformClick()
        Raise(form.APic2, "OnMouseEnter", EventArgs.Empty)
        Assert.Equal("Harbour Lights", form.LblFilmName.Text)
        Assert.Equal("Ada Quill", form.LblCast1.Text)

        Dim frame As MyPictureBox = form.CustomPanel1.Controls.OfType(Of MyPictureBox).Single()
        Raise(frame, "OnMouseClick", New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0))
        Assert.Equal("Harbour Lights", form.FilmView.SelectedNode.Text)
        Assert.False(form.CustomPanel1.Visible)
    End Sub

    ''' <summary>
    ''' Prev on the first page of exactly 30 films stays on that whole page.
    ''' </summary>
    <Fact>
    Public Sub PrevFromTheFirstPageOfThirtyKeepsTheWholePage()
        For i As Integer = 1 To 28
            AddFilm("Film " & i.ToString("00"))
        Next
        Dim form As Main = ShowMain()
        form.FilmView.SelectedNode = form.FilmView.Nodes(0)

        form.ButVisual.PerformClick()
        Raise(form.ButPrev, "OnClick", EventArgs.Empty)
        Assert.Equal(1, form.StartIndex)
        Assert.True(form.CPic10.Visible)
        Raise(form.APic1, "OnMouseEnter", EventArgs.Empty)
        Assert.Equal("Amber Road", form.LblFilmName.Text)
    End Sub

    ''' <summary>
    ''' Restoring the window from full screen gives the film list its fonts at size 11 again.
    ''' </summary>
    <Fact>
    Public Sub RestoreGivesTheListItsFontsBack()
        Dim form As Main = ShowMain()
        Dim kept As Font = Statics.BoldFont
        Statics.BoldFont = New Font(kept.FontFamily, 17, FontStyle.Bold)
        form.FilmView.Nodes(1).NodeFont = Statics.BoldFont

        Raise(form.TSRestore, "OnClick", EventArgs.Empty)

        Assert.Equal(11, form.FilmView.Nodes(1).NodeFont.Size)
        Assert.Same(Statics.BoldFont, form.FilmView.Nodes(1).NodeFont)
        Assert.True(form.FilmView.Nodes(1).NodeFont.Bold)
    End Sub

    ''' <summary>
    ''' Harbour Lights with its poster, a cast picture, a still and a recommendation, and Amber
    ''' Road with nothing; the main form of a test before is dropped, so Main_Load runs again.
    ''' </summary>
    Public Sub New()
        AppForms.Forms.Main = Nothing
        _folder = TestFolders.NewFolder()
        NewDatabase()
        Dim row As TalriRenData.FilmsTableRow = AddFilm("Harbour Lights")
        row.Genre = "Drama" : row.GenericGenre = "Drama" : row.FilmYear = "2004" : row.Time = "112" : row.Director = "Nell Varga"
        row.Plot = "A keeper's last winter." : row.Cast = "Ada Quill - Mara" & vbCr & "Bo Reed - Tom" & vbCr & "Cy Moss - Keeper"
        row.BoxOffice = "$12,400,000" : row.Critics = "b+" : row.Gold = "7" : row.MyRating = "3" : row.RecTxt5 = "Copper Hill"
        row.TotalRatings = "2" : row.Quotes = "Mara : The light stays on." & vbCrLf & "Tom : Until spring." & vbCrLf
        row.ImdbLink = "http://www.imdb.com/title/tt0000101/"
        row.Tracks = "1. Sea Song|http://127.0.0.1/sea.mp3"
        AddFilm("Amber Road")
        Picture("Harbour Lights", "Harbour Lights.jpg", Color.Blue)
        For Each name As String In {"PhotoStrip1", "Rec5"}
            Picture("Harbour Lights", "Harbour Lights" & name & ".jpg", Color.Lime)
        Next
        Picture("Actors", "Ada Quill.jpg", Color.Red)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        AppForms.Forms.Main = Nothing
    End Sub

    ''' <summary>
    ''' The main form on this test's folder, with Harbour Lights selected.
    ''' </summary>
    Private Function ShowMain() As Main
        TalriRen.My.Settings.GraphicsPath = _folder
        TalriRen.My.Settings.MoviesDir = Path.Combine(_folder, "none")
        TalriRen.My.Settings.FirstTime = False
        TalriRen.My.Settings.Save()
        Dim form As Main = AppForms.Forms.Main
        form.Show()
        form.FilmView.SelectedNode = form.FilmView.Nodes.Cast(Of TreeNode).First(Function(n) n.Text = "Harbour Lights")
        Return form
    End Function

    Private Function AddFilm(name As String) As TalriRenData.FilmsTableRow
        Dim row As TalriRenData.FilmsTableRow = Statics.TalriRenDB.FilmsTable.NewFilmsTableRow()
        row.FilmName = name : row._Auto = "TRUE" : row.Visible = "TRUE"
        Statics.TalriRenDB.FilmsTable.AddFilmsTableRow(row)
        Return row
    End Function

    ''' <summary>
    ''' A 40 x 60 JPEG of one colour under GraphicsPath\Graphics\folder.
    ''' </summary>
    Private Sub Picture(folder As String, file As String, colour As Color)
        Directory.CreateDirectory(Path.Combine(_folder, "Graphics", folder))
        Using bmp As New Bitmap(40, 60), g As Graphics = Graphics.FromImage(bmp)
            g.Clear(colour)
            bmp.Save(Path.Combine(_folder, "Graphics", folder, file), Imaging.ImageFormat.Jpeg)
        End Using
    End Sub

    ''' <summary>
    ''' Lets the window run its fades and slides (timers and awaited delays) for a while.
    ''' </summary>
    Private Sub Settle(Optional ms As Integer = 500)
        Dim until As Date = Date.Now.AddMilliseconds(ms)
        Do While Date.Now < until
            Application.DoEvents()
        Loop
    End Sub

End Class
