Public Class FilmListTests
    Implements IDisposable

    ''' <summary>
    ''' View All scans the movie folders: one node per film, "Files" with its parts, "SubTitles"
    ''' with the subtitle found beside it, bold once the film's information was found, and a
    ''' film hidden in the database left out.
    ''' </summary>
    <Fact>
    Public Sub ViewAllListsTheFilmsOfTheMovieFolders()
        Dim movies As String = MovieFolder("Lantern Bay (2004).avi", "Copper Hill cd1.avi", "Copper Hill cd2.avi", "Copper Hill.srt", "Quiet Room.avi")
        NewDatabase()
        AddFilm("Lantern Bay", "Drama", "8", "2004", "TRUE").Searched = "TRUE"
        AddFilm("Quiet Room", "Drama", "9", "2010", "FALSE")
        Dim form As Main = ShowMain(movies)

        form.TSViewAll.PerformClick()

        Assert.Equal({"Copper Hill", "Lantern Bay"}, form.FilmView.Nodes.Cast(Of TreeNode).Select(Function(n) n.Text))
        Dim copper As TreeNode = form.FilmView.Nodes(0)
        Assert.Equal("Files", copper.Nodes(0).Text)
        Assert.Equal({Path.Combine(movies, "Copper Hill cd1.avi"), Path.Combine(movies, "Copper Hill cd2.avi")},
                     copper.Nodes(0).Nodes.Cast(Of TreeNode).Select(Function(n) n.Text).OrderBy(Function(t) t))
        Assert.Equal("SubTitles", copper.Nodes(1).Text)
        Assert.Equal(Path.Combine(movies, "Copper Hill.srt"), copper.Nodes(1).Nodes(0).Text)
        Dim lantern As TreeNode = form.FilmView.Nodes(1)
        Assert.Equal(1, lantern.Nodes.Count)
        Assert.Equal(Path.Combine(movies, "Lantern Bay (2004).avi"), lantern.Nodes(0).Nodes(0).Text)
        Assert.Same(Statics.BoldFont, lantern.NodeFont)
        Assert.NotSame(Statics.BoldFont, copper.NodeFont)
        Assert.Equal("2 Films", form.LblTotal.Text)
    End Sub

    ''' <summary>
    ''' When the folders give no film (a drive not plugged in), View All lists the films the
    ''' database holds, and the films added by hand in every case.
    ''' </summary>
    <Fact>
    Public Sub ViewAllFallsBackOnTheDatabaseWhenTheFoldersAreEmpty()
        NewDatabase()
        AddFilm("Lantern Bay", "Drama", "8", "2004", "TRUE").FilmPath = "/nowhere/Lantern Bay.avi"
        Dim manual As TalriRenData.FilmsTableRow = AddFilm("Copper Hill", "Comedy", "7", "1999", "TRUE")
        manual._Auto = "FALSE"
        manual.Searched = "FALSE"
        Dim form As Main = ShowMain(MovieFolder())

        form.TSViewAll.PerformClick()

        Assert.Equal({"Copper Hill", "Lantern Bay"}, form.FilmView.Nodes.Cast(Of TreeNode).Select(Function(n) n.Text))
        Assert.Equal("/nowhere/Lantern Bay.avi", form.FilmView.Nodes(1).Nodes(0).Nodes(0).Text)
        Assert.Same(Statics.BoldFont, form.FilmView.Nodes(1).NodeFont)
        Assert.Same(Statics.RegularFont, form.FilmView.Nodes(0).NodeFont)
        Assert.Equal("2 Films", form.LblTotal.Text)
    End Sub

    ''' <summary>
    ''' A file whose name the scan cannot simplify does not stop the scan of the other folders.
    ''' </summary>
    <Fact>
    Public Sub ViewAllScansPastANameWithAStrayBrace()
        Dim movies As String = MovieFolder("Brass Key }.avi")
        Directory.CreateDirectory(Path.Combine(movies, "more"))
        File.WriteAllText(Path.Combine(movies, "more", "Copper Hill.avi"), "")
        NewDatabase()
        Dim form As Main = ShowMain(movies)

        form.TSViewAll.PerformClick()

        Assert.Contains("Copper Hill", form.FilmView.Nodes.Cast(Of TreeNode).Select(Function(n) n.Text))
    End Sub

    ''' <summary>
    ''' The combo holds the views and the genres of the visible films; a genre, TOP RATED and
    ''' BY YEAR each list their films.
    ''' </summary>
    <Fact>
    Public Sub GenreAndRatingViewsPickTheirFilms()
        NewDatabase()
        AddFilm("Lantern Bay", "Drama", "8", "2004", "TRUE")
        AddFilm("Copper Hill", "Comedy", "7", "2010", "TRUE")
        AddFilm("Amber Road", "Comedy", "4", "1999", "TRUE")
        AddFilm("Quiet Room", "Western", "9", "2001", "FALSE")
        TalriRen.My.Settings.TopRated = 6
        TalriRen.My.Settings.LowRated = 3
        Dim form As Main = ShowMain(MovieFolder())
        form.LoadCombo()

        Assert.Equal({"GENRE", "TOP RATED", "LOW RATED", "BY YEAR", "RECOMMENDED", "MY RATING", "COMEDY", "DRAMA"},
                     form.CmbGenre.Items.Cast(Of String))
        form.CmbGenre.SelectedItem = "DRAMA"
        Assert.Equal({"Lantern Bay"}, form.FilmView.Nodes.Cast(Of TreeNode).Select(Function(n) n.Text))
        form.CmbGenre.SelectedItem = "TOP RATED"
        Assert.Equal({"Copper Hill", "Lantern Bay"}, form.FilmView.Nodes.Cast(Of TreeNode).Select(Function(n) n.Text))
        Assert.Equal("2 Films", form.LblTotal.Text)
        form.CmbGenre.SelectedItem = "BY YEAR"
        Assert.Equal({"Copper Hill", "Lantern Bay", "Amber Road"}, form.FilmView.Nodes.Cast(Of TreeNode).Select(Function(n) n.Text))
        form.CmbGenre.SelectedItem = "LOW RATED"
        Assert.Empty(form.FilmView.Nodes)
        Assert.Equal("0 Films", form.LblTotal.Text)
    End Sub

    ''' <summary>
    ''' In the thumbnail grid a letter button selects the first film of its letter.
    ''' </summary>
    <Fact>
    Public Sub LetterButtonJumpsToTheFirstFilmOfItsLetter()
        Dim movies As String = MovieFolder("Lantern Bay.avi", "Copper Hill.avi")
        NewDatabase()
        AddFilm("Lantern Bay", "Drama", "8", "2004", "TRUE")
        AddFilm("Copper Hill", "Comedy", "7", "2010", "TRUE")
        Dim form As Main = ShowMain(movies)
        TalriRen.My.Settings.DefaultViewThumb = True
        Try
            form.TSViewAll.PerformClick()
        Finally
            TalriRen.My.Settings.DefaultViewThumb = False
        End Try
        Assert.Equal("Copper Hill", form.FilmView.SelectedNode.Text)

        Raise(form.ButL, "OnMouseClick", New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0))

        Assert.Equal("Lantern Bay", form.FilmView.SelectedNode.Text)
    End Sub

    ''' <summary>
    ''' A right-click selects the film under the mouse and shows the menu of the list on show:
    ''' all films, then the favourites.
    ''' </summary>
    <Fact>
    Public Sub RightClickSelectsTheFilmAndShowsTheMenuOfTheList()
        Dim movies As String = MovieFolder("Lantern Bay.avi", "Copper Hill.avi")
        NewDatabase()
        AddFilm("Lantern Bay", "Drama", "8", "2004", "TRUE")
        Dim favourite As TalriRenData.FavouritsRow = Statics.TalriRenDB.Favourits.NewFavouritsRow()
        favourite.ItemArray = AddFilm("Copper Hill", "Comedy", "7", "2010", "TRUE").ItemArray
        Statics.TalriRenDB.Favourits.Rows.Add(favourite)
        Dim form As Main = ShowMain(movies)
        form.TSViewAll.PerformClick()

        Raise(form.FilmView, "OnNodeMouseClick", New TreeNodeMouseClickEventArgs(form.FilmView.Nodes(1), MouseButtons.Right, 1, 0, 0))

        Assert.Equal("Lantern Bay", form.FilmView.SelectedNode.Text)
        Assert.True(form.AddToFavouritsMenu.Available)
        Assert.False(form.RemoveFromFavouritsMenu.Available)

        form.TSFavourites.PerformClick()
        Raise(form.FilmView, "OnNodeMouseClick", New TreeNodeMouseClickEventArgs(form.FilmView.Nodes(0), MouseButtons.Right, 1, 0, 0))

        Assert.Equal({"Copper Hill"}, form.FilmView.Nodes.Cast(Of TreeNode).Select(Function(n) n.Text))
        Assert.False(form.AddToFavouritsMenu.Available)
        Assert.True(form.RemoveFromFavouritsMenu.Available)
        Assert.True(form.OpenFileLocation.Available)
    End Sub

    ''' <summary>
    ''' A fresh movie folder holding empty files of the given names.
    ''' </summary>
    Private Function MovieFolder(ByVal ParamArray files() As String) As String
        Dim folder As String = Path.Combine(TestFolders.NewFolder(), "movies")
        Directory.CreateDirectory(folder)
        For Each name As String In files
            File.WriteAllText(Path.Combine(folder, name), "")
        Next
        Return folder
    End Function

    Private Function AddFilm(name As String, genre As String, gold As String, year As String, visible As String) As TalriRenData.FilmsTableRow
        Dim row As TalriRenData.FilmsTableRow = Statics.TalriRenDB.FilmsTable.NewFilmsTableRow()
        row.FilmName = name
        row.Genre = genre
        row.Gold = gold
        row.FilmYear = year
        row.Visible = visible
        Statics.TalriRenDB.FilmsTable.AddFilmsTableRow(row)
        Return row
    End Function

    ''' <summary>
    ''' The main form, shown, with its data in a fresh folder and the given movie folder.
    ''' </summary>
    Private Function ShowMain(movies As String) As Main
        TalriRen.My.Settings.GraphicsPath = TestFolders.NewFolder()
        TalriRen.My.Settings.MoviesDir = movies
        TalriRen.My.Settings.FirstTime = False
        TalriRen.My.Settings.Save()
        Dim form As Main = AppForms.Forms.Main
        form.Show()
        Return form
    End Function

    ''' <summary>
    ''' Each test leaves the main form unbuilt, so the next one that shows it runs Main_Load again.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        AppForms.Forms.Main = Nothing
    End Sub

End Class
