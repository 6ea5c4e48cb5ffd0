''' <summary>
''' Two made-up films in the shared database, listed in Main's film list by the program's own
''' ViewHelper, with their files and subtitles in a fresh folder.
''' </summary>
Friend Module MadeUpCollection

    ''' <summary>
    ''' Saves the settings before building Main, because Main's Load reads them back. The film list
    ''' is then filled from the database by ViewHelper.LoadWhenNotFound.
    ''' </summary>
    Friend Function ListTwoFilms() As Main
        Dim folder As String = TestFolders.NewFolder()
        TalriRen.My.Settings.FirstTime = False
        TalriRen.My.Settings.GraphicsPath = folder
        TalriRen.My.Settings.Save()
        ' Cleared so that AppForms.Forms.Main builds a new form, and its Load runs with the
        ' settings just saved.
        AppForms.Forms.Main = Nothing
        Dim form As Main = AppForms.Forms.Main
        form.Show()

        Dim films As TalriRenData.FilmsTableDataTable = Statics.TalriRenDB.FilmsTable
        films.Clear()
        Dim harbour As TalriRenData.FilmsTableRow = NewFilm(films, "Harbour Lights", "Drama", "A keeper finds a letter.", "7.4", "Ida Crane", "2004")
        ' Two parts, with subtitles given in the reverse order of the parts: the cd2 file goes in
        ' FilmSubs and the cd1 file in FilmSubs2.
        harbour.FilmPath = Path.Combine(folder, "Harbour Lights cd1.avi")
        harbour.FilmPath2 = Path.Combine(folder, "Harbour Lights cd2.avi")
        harbour.FilmSubs = Path.Combine(folder, "Harbour Lights cd2.srt")
        harbour.FilmSubs2 = Path.Combine(folder, "Harbour Lights cd1.srt")
        harbour.Cast = "Ada Quill - Mara" & vbCrLf & "Bo Lind - Jon" & vbCrLf & "Cy Moor - Eli"
        ' Entries are joined by "@", each a name with its link after "|". The middle entry has an
        ' empty link, and Lantern Bay's tracks carry no links at all.
        harbour.Tracks = "Sea Song|http://127.0.0.1/sea.mp3@Quay Waltz|@Last Light|http://127.0.0.1/light.mp3"
        Dim lantern As TalriRenData.FilmsTableRow = NewFilm(films, "Lantern Bay", "Mystery", "Fog hides a ferry.", "6.9", "Gus Penn", "2011")
        lantern.FilmPath = Path.Combine(folder, "Lantern Bay.mkv")
        lantern.Cast = "Dee Rowe - Ann" & vbCrLf & "Eli Voss - Tom" & vbCrLf & "Fay Hart - Sue"
        lantern.Tracks = "Fog Horn|Night Tide"

        ' Nodes added by Show are cleared, so only the two films listed by ViewHelper remain.
        form.FilmView.Nodes.Clear()
        Using h As New ViewHelper
            h.LoadWhenNotFound()
        End Using
        form.State(0) = True
        form.State(1) = False
        form.State(2) = False
        Return form
    End Function

    ''' <summary>
    ''' Both films get _Auto and Visible "TRUE" and WatchedVisble "FALSE". The row is added to the
    ''' table before it is returned, so callers set the paths on a row that is already in the table.
    ''' </summary>
    Private Function NewFilm(ByVal films As TalriRenData.FilmsTableDataTable, ByVal name As String, ByVal genre As String, ByVal plot As String, ByVal gold As String, ByVal director As String, ByVal year As String) As TalriRenData.FilmsTableRow
        Dim film As TalriRenData.FilmsTableRow = films.NewFilmsTableRow()
        film.FilmName = name
        film.Genre = genre
        film.Plot = plot
        film.Gold = gold
        film.Director = director
        film.FilmYear = year
        film._Auto = "TRUE"
        film.Visible = "TRUE"
        film.WatchedVisble = "FALSE"
        films.AddFilmsTableRow(film)
        Return film
    End Function

End Module

''' <summary>
''' Tests on the made-up collection leave no main window behind, so the next test that needs one
''' starts it afresh.
''' </summary>
Public MustInherit Class MadeUpCollectionTests
    Implements IDisposable

    Public Sub Dispose() Implements IDisposable.Dispose
        AppForms.Forms.Main = Nothing
    End Sub

End Class
