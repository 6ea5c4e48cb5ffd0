' Scrapes a top-ten film listing page into ten Film entries, then enriches each entry through
' Google, IMDB, TheMovieDB and YouTube searches. FindTop10NewFilms must run first, since it stores
' the film list and page title that FindOthers reads. FindOthers clears Top10.db and the Top10
' folder beside the executable, then handles the ten films in parallel, reporting through
' ProgressChanged. Every list is indexed 1 to 10, so each needs at least eleven Film elements.
Imports System.Web
Imports System.Text.RegularExpressions

Public Class GetInformation
    Implements IDisposable

    ''' <summary>
    ''' Field initialisers run before the constructor body, so this instance is already set when New
    ''' resets its found state.
    ''' </summary>
    Private _FindUtils As FindUtils = FindUtils.GetSingleton()
    Private _m_Top10 As TopTen
    Private _doc As String
    Private _Top10BaseUrl As String = "http://www.the-movie-times.com/thrsdir/TopTen.mv"
    Private _stitle As String = String.Empty
    Private _FilmsArray As ArrayList
    Private _TheMovieDBArray As ArrayList
    Private _YouTubeArray As ArrayList

    ''' <summary>
    ''' The amounts reported over a full FindOthers run add up to 80: 10 at the start, then 2, 2 and
    ''' 3 for each of the ten films.
    ''' </summary>
    Public Event ProgressChanged As EventHandler(Of ProgressEventArgs)
    Private Sub AdvanceProgressBar(ByVal Value As Integer, ByVal Text As String)

        Dim e As New ProgressEventArgs(Text, Value)
        RaiseEvent ProgressChanged(Me, e)

    End Sub

#Region "Initialisation"
    Public Sub New(ByVal m_Top10 As TopTen)
        _m_Top10 = m_Top10
        _FindUtils.ResetFounds()
    End Sub

    Public Sub FindOthers(ByRef TheMovieDBArray As ArrayList, ByRef YouTubeArray As ArrayList)

        _TheMovieDBArray = TheMovieDBArray
        _YouTubeArray = YouTubeArray

        If IO.File.Exists(Application.StartupPath & "\Top10.db") Then
            IO.File.Delete(Application.StartupPath & "\Top10.db")
        End If
        If IO.Directory.Exists(Application.StartupPath & "\Top10") Then
            For Each foundFile As String In IO.Directory.GetFiles(Application.StartupPath & "\Top10")
                IO.File.Delete(foundFile)
            Next
        End If

        ' _stitle comes from FindTop10NewFilms and begins right after the title's colon, so any
        ' separating space after "For" comes from the page.
        _m_Top10.LblHeader.Text = ("Top 10 Movies In Theatres For" + _stitle)
        AdvanceProgressBar(10, "Gathering Information ...")
        Application.DoEvents()

        ' The upper bound is exclusive, so i runs 1 to 10 and index 0 is never touched. Order
        ' within an iteration matters: Google and IMDB update the main Film first, and only then
        ' are its search fields copied into the TheMovieDB and YouTube entries, so those searches
        ' start from what the first two found.
        Parallel.For(1, 11, Sub(i)
                            Dim ggl As Google = New Google(CType(_FilmsArray(i), Film).GetSearchCriteria)
                            ggl.SearchFilm()
                            CType(_FilmsArray(i), Film).UpdateFilm(EnumSource.Google, ggl)
                            AdvanceProgressBar(2, "Gathering Information ...")
                            Application.DoEvents()

                            Dim imdbSearch As Imdb = New Imdb(CType(_FilmsArray(i), Film).GetSearchCriteria)
                            imdbSearch.SearchFilm()
                            CType(_FilmsArray(i), Film).UpdateFilm(EnumSource.IMDB, imdbSearch)
                            ' Its own cast: every Film hears every film's AddToActors, so AllCast mixes the ten.
                            CType(_FilmsArray(i), Film).Cast = imdbSearch.Cast
                            AdvanceProgressBar(2, "Gathering Information ...")
                            Application.DoEvents()

                            GetFilmSearch(CType(_FilmsArray(i), Film), CType(_TheMovieDBArray(i), Film))
                            Dim movieDbSearch As TheMovieDB = New TheMovieDB(CType(_TheMovieDBArray(i), Film).GetSearchCriteria)
                            movieDbSearch.SearchFilm()
                            CType(_TheMovieDBArray(i), Film).UpdateFilm(EnumSource.TheMovieDB, movieDbSearch)

                            GetFilmSearch(CType(_FilmsArray(i), Film), CType(_YouTubeArray(i), Film))
                            ' The YouTube query is built from the main Film's criteria, not from
                            ' the YouTube entry it updates.
                            Dim YouTube As YouTubeSE = New YouTubeSE(CType(_FilmsArray(i), Film).GetSearchCriteria)
                            YouTube.SearchFilm()
                            CType(_YouTubeArray(i), Film).UpdateFilm(EnumSource.YouTube, YouTube)

                            AdvanceProgressBar(3, "Gathering Information ...")
                            Application.DoEvents()
                        End Sub)

    End Sub

    ''' <summary>
    ''' Copies only the naming, link, director and year fields, so a per-source Film begins its
    ''' search from the main film's findings while its other data is left as it is.
    ''' </summary>
    Private Sub GetFilmSearch(ByVal source As Film, ByVal dest As Film)
        dest.SearchName = source.SearchName
        dest.FilmName = source.FilmName
        dest.WebName = source.WebName
        dest.AlternativeName = source.AlternativeName
        dest.ImdbPath = source.ImdbPath
        dest.ImdbTitle = source.ImdbTitle
        dest.Director = source.Director
        dest.TheMovieDbLink = source.TheMovieDbLink
        dest.Year = source.Year
    End Sub

    Public Sub FindTop10NewFilms(ByRef FilmsArray As ArrayList, ByRef sTitle As String)

        Dim _DisplayString As String = String.Empty
        _FilmsArray = FilmsArray
        _stitle = sTitle

        _DisplayString = _FindUtils.GetHtml(_Top10BaseUrl)
        ' A False result triggers one more download and parse whose result is not checked; entries
        ' filled before a failure are not cleared.
        If (Top10Web1FindLink(_DisplayString) = False) Then
            _DisplayString = _FindUtils.GetHtml(_Top10BaseUrl)
            Top10Web1FindLink(_DisplayString)
        End If

        sTitle = _stitle

    End Sub

    Private Function Top10Web1FindLink(ByVal UrlContent As String) As Boolean

        ' Greedy matching takes the text after the last colon on the title line, up to that line's
        ' last '<': '<title>Top Ten: Weekend</title>' yields ' Weekend'. Only the first match is
        ' read.
        Dim regex1 As Regex = New Regex("<title>.*:(?<title>.*)<", RegexOptions.Compiled Or RegexOptions.IgnoreCase)
        Dim mc1 As MatchCollection = regex1.Matches(UrlContent)
        Dim m1 As Match
        m1 = mc1(0)
        _stitle = m1.Groups("title").ToString

        ' Matches a line containing target followed by new, then captures the next line up to its
        ' first '<' as the film name.
        Dim regex As Regex = New Regex("target.*new.*\r?\n(?<moviename>.*?)<", RegexOptions.Compiled Or RegexOptions.IgnoreCase)
        Dim mc As MatchCollection = regex.Matches(UrlContent)
        Dim m As Match
        Try
            For i As Integer = 1 To 10
                Dim FilmTitle As String = String.Empty
                Dim FilmYear As String = String.Empty
                ' Fewer than ten matches, or a list too short for index 10, throws here and the
                ' Catch returns False.
                m = mc(i - 1)

                FilmTitle = m.Groups("moviename").ToString.TrimEnd(" "c).TrimEnd(ControlChars.Cr).TrimEnd(ControlChars.Cr).TrimEnd(ControlChars.Cr).TrimStart(ControlChars.Tab)

                If FilmTitle.Contains("(") AndAlso FilmTitle.Contains(")") Then
                    ' For 'Avatar (2009)' the '(' is at 7 and ')' at 12, so the year becomes
                    ' Substring(8, 4) = '2009' and the title becomes 'Avatar ' before trimming to
                    ' 'Avatar'. Without both brackets the year stays empty.
                    FilmYear = FilmTitle.Substring(FilmTitle.IndexOf("(") + 1, FilmTitle.IndexOf(")") - (FilmTitle.IndexOf("(") + 1))
                    FilmTitle = FilmTitle.Substring(0, FilmTitle.IndexOf("("))
                    FilmTitle = FilmTitle.TrimEnd(" "c).TrimEnd(ControlChars.Cr).TrimEnd(ControlChars.Cr).TrimEnd(ControlChars.Cr).TrimStart(ControlChars.Tab)
                End If

                CType(_FilmsArray(i), Film).FilmName = FilmTitle
                CType(_FilmsArray(i), Film).SearchName = FilmTitle
                CType(_FilmsArray(i), Film).Year = FilmYear
            Next

            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

#End Region

#Region "IDisposable Members"

    Private disposedValue As Boolean = False        ' To detect redundant calls
    ' IDisposable
    Protected Overridable Overloads Sub Dispose(ByVal disposing As Boolean)
        If Not Me.disposedValue Then
            _FindUtils = Nothing
            _m_Top10 = Nothing
            _doc = String.Empty
            _FilmsArray = Nothing
            _TheMovieDBArray = Nothing
            _YouTubeArray = Nothing
        End If
        Me.disposedValue = True
    End Sub

#Region " IDisposable Support "
    Public Overloads Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
    End Sub
#End Region

#End Region

End Class
