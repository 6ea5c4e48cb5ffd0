''' <summary>
''' The jobs of the film list's right-click menu and of Search, on a made-up collection of three
''' films, each clicked as a user would: right-click the film, then the menu item, then the
''' dialog's own buttons. What each job saves is read back from its file, as the next start reads it.
''' </summary>
Public Class CollectionTests
    Implements IDisposable

    Private ReadOnly data As String = TestFolders.NewFolder()
    Private ReadOnly movies As String = Path.Combine(TestFolders.NewFolder(), "movies")
    Private ReadOnly form As Main

    Public Sub New()
        Directory.CreateDirectory(movies)
        NewDatabase()
        AddFilm("Lantern Bay", "Ada Vale")
        AddFilm("Copper Hill", "Ben Orr")
        AddFilm("Quiet Room", "Ada Vale")
        TalriRen.My.Settings.GraphicsPath = data
        TalriRen.My.Settings.MoviesDir = movies
        TalriRen.My.Settings.FirstTime = False
        TalriRen.My.Settings.Save()
        form = AppForms.Forms.Main
        form.Show()
        form.TSViewAll.PerformClick()
    End Sub

    ''' <summary>
    ''' Add to favourites saves Favourits.db; in the favourites list, Remove from favourites takes
    ''' the film off the list and out of the file.
    ''' </summary>
    <Fact>
    Public Sub FavouritesAreAddedAndRemoved()
        RightClick("Lantern Bay")
        form.AddToFavouritsMenu.PerformClick()
        RightClick("Copper Hill")
        form.AddToFavouritsMenu.PerformClick()
        Assert.Equal({"Lantern Bay", "Copper Hill"}, SavedNames("Favourits.db", Statics.TalriRenDB.Favourits))

        form.TSFavourites.PerformClick()
        Assert.All(form.FilmView.Nodes.Cast(Of TreeNode), Sub(n) Assert.Same(Statics.BoldFont, n.NodeFont))
        RightClick("Lantern Bay")
        form.RemoveFromFavouritsMenu.PerformClick()

        Assert.Equal({"Copper Hill"}, ListedNames())
        Assert.Equal({"Copper Hill"}, SavedNames("Favourits.db", Statics.TalriRenDB.Favourits))
    End Sub

    ''' <summary>
    ''' With no favourites, Favourites keeps the list on show and Scan usable.
    ''' </summary>
    <Fact>
    Public Sub FavouritesWithNoneKeepTheListAndScan()
        form.TSFavourites.PerformClick()

        Assert.Equal({"Copper Hill", "Lantern Bay", "Quiet Room"}, ListedNames())
        Assert.True(form.TSFind.Enabled)
    End Sub

    ''' <summary>
    ''' Clear favourites deletes Favourits.db and leaves the favourites list empty on screen.
    ''' </summary>
    <Fact>
    Public Sub ClearFavouritesEmptiesTheListOnShow()
        RightClick("Lantern Bay")
        form.AddToFavouritsMenu.PerformClick()
        form.TSFavourites.PerformClick()

        RightClick("Lantern Bay")
        form.ClearMenu.PerformClick()

        Assert.Empty(ListedNames())
        Assert.Equal("", form.LblTotal.Text)
        Assert.False(File.Exists(Path.Combine(data, "Favourits.db")))
    End Sub

    ''' <summary>
    ''' Add to viewed saves Viewed.db; in the viewed list, Remove from viewed takes the film off
    ''' the list and out of the file.
    ''' </summary>
    <Fact>
    Public Sub ViewedFilmsAreAddedAndRemoved()
        RightClick("Lantern Bay")
        form.AddToViewed.PerformClick()
        RightClick("Quiet Room")
        form.AddToViewed.PerformClick()
        Assert.Equal({"Lantern Bay", "Quiet Room"}, SavedNames("Viewed.db", Statics.TalriRenDB.Viewed))

        form.TSViewed.PerformClick()
        RightClick("Quiet Room")
        form.RemoveFromViewedMenu.PerformClick()

        Assert.Equal({"Lantern Bay"}, ListedNames())
        Assert.Equal({"Lantern Bay"}, SavedNames("Viewed.db", Statics.TalriRenDB.Viewed))
    End Sub

    ''' <summary>
    ''' Hide film takes the film off the list and saves it hidden; Unhide films opens the Hidden
    ''' form, whose Unhide saves it visible again and whose OK lists it again.
    ''' </summary>
    <Fact>
    Public Sub HiddenFilmIsUnhiddenInTheHiddenForm()
        RightClick("Copper Hill")
        form.HideFilm.PerformClick()
        Assert.Equal({"Lantern Bay", "Quiet Room"}, ListedNames())
        Assert.Equal("FALSE", SavedFilm("Copper Hill").Visible)

        Dim hidden As Hidden = AppForms.Forms.Hidden
        Dim listed As String() = Nothing
        WhenShown(hidden, Sub()
                              listed = hidden.LstHidden.Items.Cast(Of String).ToArray()
                              hidden.ButUnHide.PerformClick()
                              hidden.ButSave.PerformClick()
                          End Sub)
        RightClick("Lantern Bay")
        form.UnHideFilm.PerformClick()

        Assert.Equal({"Copper Hill"}, listed)
        Assert.Equal("TRUE", SavedFilm("Copper Hill").Visible)
        Assert.Equal({"Copper Hill", "Lantern Bay", "Quiet Room"}, ListedNames())
    End Sub

    ''' <summary>
    ''' Delete takes the film off the list and its row out of TalriRen.db.
    ''' </summary>
    <Fact>
    Public Sub DeleteRemovesTheFilmFromTheCollection()
        RightClick("Copper Hill")
        form.DeleteMenu.PerformClick()

        Assert.Equal({"Lantern Bay", "Quiet Room"}, ListedNames())
        Assert.Null(SavedFilm("Copper Hill"))
        Assert.NotNull(SavedFilm("Lantern Bay"))
    End Sub

    ''' <summary>
    ''' Rename with Keep Info renames the film's row, keeps the first name in OrgFilmName and
    ''' stores the mapping in Renamed.db, so the next list shows the file under the new name with
    ''' its information.
    ''' </summary>
    <Fact>
    Public Sub RenameKeepingInfoRenamesTheRow()
        RenameQuietRoom(True)

        Assert.Equal("Quiet Room", SavedFilm("Quiet Room Redux").OrgFilmName)
        Assert.Null(SavedFilm("Quiet Room"))
        Assert.Equal("Quiet Room Redux", SavedRename("Quiet Room"))
        form.TSViewAll.PerformClick()
        Assert.Equal({"Copper Hill", "Lantern Bay", "Quiet Room Redux"}, ListedNames())
        Assert.Same(Statics.BoldFont, Node("Quiet Room Redux").NodeFont)
    End Sub

    ''' <summary>
    ''' Rename without Keep Info drops the film's row, so the film is listed under the new name
    ''' without information, ready for a fresh search.
    ''' </summary>
    <Fact>
    Public Sub RenameWithoutKeepInfoDropsTheRow()
        RenameQuietRoom(False)

        Assert.Null(SavedFilm("Quiet Room"))
        Assert.Null(SavedFilm("Quiet Room Redux"))
        Assert.Equal("Quiet Room Redux", SavedRename("Quiet Room"))
        form.TSViewAll.PerformClick()
        Assert.Equal({"Copper Hill", "Lantern Bay", "Quiet Room Redux"}, ListedNames())
        Assert.NotSame(Statics.BoldFont, Node("Quiet Room Redux").NodeFont)
    End Sub

    ''' <summary>
    ''' Add movie manually adds the film with its file to the list and to TalriRen.db as a manual
    ''' film, and writes its name to Manual.txt beside the databases, where the search reads it.
    ''' </summary>
    <Fact>
    Public Sub AddMovieManuallyAddsAManualFilm()
        Dim file As String = Path.Combine(TestFolders.NewFolder(), "Night Harbour.avi")
        Dim dialog As AddMovie = AppForms.Forms.AddMovie
        WhenShown(dialog, Sub()
                              dialog.TxtMovieName.Text = "night harbour"
                              dialog.TxtMovieCd1Location.Text = file
                              dialog.ButAdd.PerformClick()
                          End Sub)
        RightClick("Lantern Bay")
        form.AddMovieMenu.PerformClick()

        Assert.Equal(file, Node("Night Harbour").Nodes(0).Nodes(0).Text)
        Assert.Equal("FALSE", SavedFilm("Night Harbour")._Auto)
        Assert.Equal(file, SavedFilm("Night Harbour").FilmPath)
        Assert.Contains("Night Harbour", System.IO.File.ReadAllText(Path.Combine(data, "Manual.txt")))
    End Sub

    ''' <summary>
    ''' Edit movie information opens on the film's data and its poster under GraphicsPath, and
    ''' Save writes a changed field to TalriRen.db and the poster back in its place.
    ''' </summary>
    <Fact>
    Public Sub EditMovieInfoSavesAChangedField()
        Dim poster As String = data & "\Graphics\Lantern Bay\Lantern Bay.jpg"
        Directory.CreateDirectory(Path.Combine(data, "Graphics", "Lantern Bay"))
        Using picture As New Bitmap(4, 6)
            picture.Save(Path.Combine(data, "Graphics", "Lantern Bay", "Lantern Bay.jpg"), Imaging.ImageFormat.Jpeg)
        End Using
        Dim dialog As EditMovieInfo = AppForms.Forms.EditMovieInfo
        Dim shownDirector As String = Nothing
        Dim shownPoster As String = Nothing
        WhenShown(dialog, Sub()
                              shownDirector = dialog.TxtDirector.Text
                              shownPoster = dialog.TxtPicPath.Text
                              dialog.TxtTime.Text = "112"
                              dialog.ButSave.PerformClick()
                          End Sub)
        RightClick("Lantern Bay")
        form.EditMenu.PerformClick()

        Assert.Equal("Ada Vale", shownDirector)
        Assert.Equal(poster, shownPoster)
        Assert.Equal("112", SavedFilm("Lantern Bay").Time)
        Assert.True(File.Exists(Path.Combine(data, "Graphics", "Lantern Bay", "Lantern Bay.jpg")))
    End Sub

    ''' <summary>
    ''' Search by director, started from the favourites list, lists the films of that director,
    ''' selects the first, and gives the menu of the whole collection.
    ''' </summary>
    <Fact>
    Public Sub SearchByDirectorListsAndSelectsTheHits()
        RightClick("Copper Hill")
        form.AddToFavouritsMenu.PerformClick()
        form.TSFavourites.PerformClick()
        Dim dialog As SearchMovie = AppForms.Forms.SearchMovie
        WhenShown(dialog, Sub()
                              dialog.RadDirector.Checked = True
                              dialog.TxtDirector.Text = "ada"
                              dialog.ButSearch.PerformClick()
                          End Sub)

        form.ButSearch.PerformClick()

        Assert.Equal({"Lantern Bay", "Quiet Room"}, ListedNames())
        Assert.Equal("2 Films", form.LblTotal.Text)
        Assert.Same(form.FilmView.Nodes(0), form.FilmView.SelectedNode)
        RightClick("Quiet Room")
        Assert.True(form.EditMenu.Available)
        Assert.False(form.RemoveFromFavouritsMenu.Available)
    End Sub

    Private Sub RenameQuietRoom(keepInfo As Boolean)
        Dim dialog As Rename = AppForms.Forms.Rename
        WhenShown(dialog, Sub()
                              dialog.ChkKeepInfo.Checked = keepInfo
                              dialog.TxtMovieName.Text = "Quiet Room Redux"
                              dialog.ButRename.PerformClick()
                          End Sub)
        RightClick("Quiet Room")
        form.RenameMovieMenu.PerformClick()
        Assert.Equal({"Copper Hill", "Lantern Bay", "Quiet Room Redux"}, ListedNames())
    End Sub

    ''' <summary>
    ''' A film of the movie folder with its row in the collection, its information found.
    ''' </summary>
    Private Sub AddFilm(name As String, director As String)
        Dim file As String = Path.Combine(movies, name & ".avi")
        System.IO.File.WriteAllText(file, "")
        Dim row As TalriRenData.FilmsTableRow = Statics.TalriRenDB.FilmsTable.NewFilmsTableRow()
        row.FilmName = name
        row.FilmPath = file
        row.Director = director
        row.Visible = "TRUE"
        row.Searched = "TRUE"
        row._Auto = "TRUE"
        Statics.TalriRenDB.FilmsTable.AddFilmsTableRow(row)
    End Sub

    Private Function Node(name As String) As TreeNode
        Return form.FilmView.Nodes.Cast(Of TreeNode).Single(Function(n) n.Text = name)
    End Function

    Private Function ListedNames() As String()
        Return form.FilmView.Nodes.Cast(Of TreeNode).Select(Function(n) n.Text).ToArray()
    End Function

    ''' <summary>
    ''' A right-click on the film's node, which selects it and sets the menu of the list on show.
    ''' </summary>
    Private Sub RightClick(name As String)
        Dim args As New TreeNodeMouseClickEventArgs(Node(name), MouseButtons.Right, 1, 0, 0)
        Raise(form.FilmView, "OnNodeMouseClick", args)
    End Sub

    ''' <summary>
    ''' Runs the action once, when the dialog has been shown, as the user's input into it.
    ''' </summary>
    Private Sub WhenShown(dialog As Form, action As Action)
        Dim handler As EventHandler = Nothing
        handler = Sub(sender, e)
                      RemoveHandler dialog.Shown, handler
                      action()
                  End Sub
        AddHandler dialog.Shown, handler
    End Sub

    ''' <summary>
    ''' The film names saved in a database file, read into an empty copy of the live table.
    ''' </summary>
    Private Function SavedNames(file As String, table As DataTable) As String()
        Dim saved As DataTable = table.Clone()
        Using h As New ViewHelper
            h.LoadEncoded(Path.Combine(data, file), saved)
        End Using
        Return saved.Rows.Cast(Of DataRow).Select(Function(r) CStr(r("FilmName"))).ToArray()
    End Function

    Private Function SavedFilm(name As String) As TalriRenData.FilmsTableRow
        Dim saved As New TalriRenData
        Using h As New ViewHelper
            h.LoadEncoded(Path.Combine(data, "TalriRen.db"), saved.FilmsTable)
        End Using
        Return saved.FilmsTable.FindByFilmName(name)
    End Function

    Private Function SavedRename(original As String) As String
        Dim saved As New Renamed
        saved.ReadXml(Path.Combine(data, "Renamed.db"))
        Return saved.RenamedTable.Rows.Cast(Of Renamed.RenamedTableRow).Single(Function(r) r.Orginal = original).Renamed
    End Function

    ''' <summary>
    ''' Each test leaves the main form and the dialogs unbuilt, so the next one that shows them
    ''' runs their Load and Shown again.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        AppForms.Forms.Main = Nothing
        AppForms.Forms.Hidden = Nothing
        AppForms.Forms.Rename = Nothing
        AppForms.Forms.AddMovie = Nothing
        AppForms.Forms.EditMovieInfo = Nothing
        AppForms.Forms.SearchMovie = Nothing
    End Sub

End Class
