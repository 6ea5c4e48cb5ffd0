''' <summary>
''' Fills a Film with details scraped from IMDb pages and reports it to FindFilmInfo.ImdbAnswer
''' together with its thread index. ProcessFilm either downloads an IMDb title URL already stored in
''' the film's ImdbPath, or searches IMDb by encoded name, lets FindTitleInSearchResults pick a
''' result through FindUtils.FindFilm and then downloads that title page. Web2FindInfo reads the
''' page into the film, mostly through FindUtils and local string cutters built on FindUrlMulti.
''' ProcessFilm then derives trailer and soundtrack URLs when the settings ask for them and copies
''' ImdbPath and TrailerLink from _timdbfilm before reporting. _webinfoMulti holds the page text
''' shared between these steps, so it must be assigned before Web2FindInfo looks up the title.
''' </summary>
Public Class FindImdbMulti


#Region "Declarations"
    Private _sFindInfo As FindFilmInfo
    Private _sThreadIndex As Integer
    Private _Delegate As ImdbAnswerCallback
    Private _HtmlOutput As String
    Private _myurl As Uri
    Private _sUtil As Utils
    ''' <summary>
    ''' HTML of the page currently being read; FindTitleMulti and the trailer-id fallback in
    ''' ProcessFilm read it instead of a parameter.
    ''' </summary>
    Private _webinfoMulti As String
    ''' <summary>
    ''' Prefix put in front of site-relative paths such as "/title/...".
    ''' </summary>
    Private _baseUrlImdb As String
    ''' <summary>
    ''' IMDb search URL prefix; the encoded film name is appended directly.
    ''' </summary>
    Private _firstPartUrlImdb As String
    Private _sFindUtil As FindUtils
    Private _sFilm As Film
    ''' <summary>
    ''' Its ImdbPath and TrailerLink replace the film's values just before the answer is sent.
    ''' </summary>
    Private _timdbfilm As Film
    ''' <summary>
    ''' The film's year as a number, 0 when Year cannot be converted; it guides result selection in
    ''' FindUtils.FindFilm.
    ''' </summary>
    Private _yearTxt As Integer
    Private _searchTitle As String
    Private _sFindTitle As String

    Private Delegate Sub ImdbAnswerCallback(ByVal ThreadIndex As Integer, ByVal TFilm As Film)    'declare a delegate

    Public Sub ProcessFilm()

        'We are have click to get film details from imdb
        Dim sFilmName As String = _sFilm.Name 'name of movie
        Dim startingPartOfText As String
        ' A path containing "/title" is treated as a title page, so the search step is skipped.
        If (_sFilm.ImdbPath <> "") And (_sFilm.ImdbPath.Contains("/title")) Then
            'don't search on imdb site, but use imdb url found on google site
            _myurl = New Uri(_sFilm.ImdbPath) 'The movie webpage
            ' "User Rating:" is the marker Web2FindInfo requires before it parses anything.
            _webinfoMulti = _sUtil.GetPageAsString(_myurl, "User Rating:")
            Web2FindInfo(_webinfoMulti)
            Application.DoEvents()
        Else
            'In case of '&' is included in movie name
            sFilmName = sFilmName.TrimEnd(" ")
            ' Example: "Rocky II Returns" becomes "rocky%202%20returns"; the whole name is
            ' lower-cased, and "ii" is replaced only between spaces.
            If sFilmName.Contains("&") Then sFilmName = sFilmName.Replace("&", "%26")
            sFilmName = sFilmName.Replace(" ", "%20") 'url encode for " "
            'when searching for Rocky 2 on the net
            sFilmName = sFilmName.ToLower.Replace("%20ii%20", "%202%20")

            'The movie webpage
            _myurl = New Uri(_firstPartUrlImdb & sFilmName)
            ' Stored first so that ImdbPath keeps the search URL when no result can be picked.
            _sFilm.ImdbPath = _firstPartUrlImdb & sFilmName

            Try
                _yearTxt = CInt(_sFilm.Year)
            Catch ex As Exception
                _yearTxt = 0
            End Try

            FindTitleInSearchResults(_sUtil.GetPageAsString(_myurl, "Displaying"), _yearTxt)
            ' When no result was picked this downloads the search URL again; Web2FindInfo then
            ' sets nothing unless that page holds "User Rating:".
            _myurl = New Uri(_sFilm.ImdbPath) 'The movie webpage

            _webinfoMulti = _sUtil.GetPageAsString(_myurl, "User Rating:")
            Web2FindInfo(_webinfoMulti)
        End If


        Try
            If My.Settings.FindTrailer Then
                ' Example: "/title/tt0000001/" gives "/title/tt0000001/trailers", while a path
                ' without the trailing slash gets "/trailers". This replaces any URL Web2FindInfo
                ' set earlier.
                If _sFilm.ImdbPath.EndsWith("/") Then
                    _sFilm.TrailerSearchUrl = _sFilm.ImdbPath & "trailers"
                ElseIf _sFilm.ImdbPath.Contains("/title/") Then
                    _sFilm.TrailerSearchUrl = _sFilm.ImdbPath & "/trailers"
                Else
                    ' The fallback takes the id from the page: "title/tt0000001/..." loses its
                    ' first six characters, leaving "tt0000001/...", and the id up to the next "/"
                    ' yields "/title/tt0000001/trailers" after the base URL. Any exception in
                    ' either block leaves the URL as it was.
                    startingPartOfText = _webinfoMulti.Remove(0, _webinfoMulti.IndexOf("title/"))
                    _sFilm.TrailerSearchUrl = _baseUrlImdb & "/title/" & FindUrlMulti(startingPartOfText, "/", "tt", "/", ">", "", False, 0, 0, 1) & "/trailers"
                End If
            End If
        Catch ex As Exception
        End Try

        Try
            If My.Settings.Soundtrack Then
                If _sFilm.ImdbPath.EndsWith("/") Then
                    _sFilm.SoundTrackUrl = _sFilm.ImdbPath & "soundtrack"
                ElseIf _sFilm.ImdbPath.Contains("/title/") Then
                    _sFilm.SoundTrackUrl = _sFilm.ImdbPath & "/soundtrack"
                Else
                    ' Reuses the trailer URL, so it depends on TrailerSearchUrl having been set
                    ' here or by Web2FindInfo.
                    _sFilm.SoundTrackUrl = _sFilm.TrailerSearchUrl.Replace("trailers", "soundtrack")
                End If
            End If
        Catch ex As Exception
        End Try

        ' The URLs above were derived from ImdbPath before this overwrite, so they need not match
        ' the path reported.
        _sFilm.ImdbPath = _timdbfilm.ImdbPath
        _sFilm.TrailerLink = _timdbfilm.TrailerLink
        _sFindInfo.ImdbAnswer(_sThreadIndex, _sFilm)
    End Sub

    ''' <summary>
    ''' d is the wanted year, passed on to FindUtils.FindFilm. A results list ("Displaying") sets
    ''' ImdbPath to the chosen title path, or leaves the search URL when none is chosen; a page that
    ''' already is a title page is kept in _webinfoMulti. An exception marks the film with no
    ''' picture and returns False; every other case returns True.
    ''' </summary>
    Private Function FindTitleInSearchResults(ByVal e As String, ByVal d As Integer) As Boolean
        Dim searchTitle As String
        If e.Contains("Displaying") Then 'we have a list of title
            Try
                _webinfoMulti = ""
                searchTitle = _sFindUtil.FindFilm(e, _sFilm.Name, d) 'finding the right movie to look for
                If searchTitle = "" Then
                    _sFilm.ImdbPath = _sFilm.ImdbPath 'second way to search for movies on imdb
                Else
                    _sFilm.ImdbPath = _baseUrlImdb & searchTitle
                End If
            Catch ex As Exception
                SetNoPicture()
                Return False
            End Try
        ElseIf e.ToLower.Contains("<title>") And Not e.ToLower.Contains("displaying") Then
            _webinfoMulti = e
        End If
        Return True
    End Function

#End Region

#Region "Private functions"

    '===============================================================================================================
    Public Function Web2FindInfo(ByVal UrlContent As String) As Boolean
        Try
            If UrlContent.Contains("User Rating:") Then
                Dim assart As String = UrlContent

                ' Only an empty WebName is filled; the title comes from _webinfoMulti, which both
                ' ProcessFilm paths set to this page before calling.
                If _sFilm.WebName = "" Then
                    _sFindTitle = FindTitleMulti(UrlContent) 'always find the page <title>
                    ' Keeps the title before the first "(", e.g. "Heat (1995)" gives "Heat";
                    ' with no "(" the whole title is kept.
                    If _sFindTitle.Contains("(") Then
                        _sFilm.WebName = _sFindTitle.Substring(0, _sFindTitle.IndexOf("(")).TrimEnd(" ")
                    Else
                        _sFilm.WebName = _sFindTitle.TrimEnd(" ")
                    End If
                End If

                ' Only an empty trailer URL is filled, using the first "/title" path after
                ' "/trailers" on the page.
                If _sFilm.TrailerSearchUrl = "" Then _sFilm.TrailerSearchUrl = _baseUrlImdb & FindTrailerUrlMulti(UrlContent)

                _sFilm.UserRating = _sFindUtil.FindUserRating(UrlContent)

                _sFilm.Year = _sFindUtil.FindYear(UrlContent) 'get every details about movie on imdb dvd page

                _sFilm.Parental = _sFindUtil.FindParental(UrlContent)
                _sFilm.Time = _sFindUtil.FindRuntime(UrlContent)
                _sFilm.Pic = _sFindUtil.FindPicPath(UrlContent)
                _sFilm.Usrcom = _sFindUtil.FindUserComment(UrlContent)
                _sFilm.Director = _sFindUtil.FindDirector(UrlContent)
                _sFilm.Director = _sUtil.CleanName(_sFilm.Director)
                _sFilm.Genre = _sFindUtil.FindGenre(UrlContent)
                ' Keeps the text after the last ">", e.g. a value ending in ">Drama" gives
                ' "Drama".
                If _sFilm.Genre.Contains(">") Then _sFilm.Genre = _sFilm.Genre.Remove(0, _sFilm.Genre.LastIndexOf(">") + 1)
                _sFilm.Plot = _sFindUtil.FindImdbPlot(UrlContent)
                ' Plots under 15 characters are treated as missing.
                If _sFilm.Plot.Length < 15 Then _sFilm.Plot = ""
                ' Derived from the rating string already found, not from the page.
                _sFilm.Gold = _sFindUtil.FindGoldStars(_sFilm.UserRating)
                _sFilm.Cast = _sFindUtil.FindCast(UrlContent)
                ' From here on UrlContent starts at "country:", since FindCountryMulti cuts it.
                _sFilm.Country = FindCountryMulti(UrlContent)
                _sFilm.Country = _sFilm.Country.TrimStart(vbLf)
                ' Removes everything through the last ">" plus the one character after it.
                If _sFilm.Country.Contains(">") Then _sFilm.Country = _sFilm.Country.Remove(0, _sFilm.Country.LastIndexOf(">") + 2)
                _sFilm.Recomended = Web2FindRecomendedMulti2(UrlContent)
                _sFilm.RecomendedTxt = FindRecomendedTextMulti(UrlContent)
            End If
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Removes p + kdel characters starting at newstart, where p is the first position of d
    ''' ignoring case. It then takes the text from l characters after f up to g, searched in a
    ''' lower-cased copy while slicing the original. A d of "starbar static" also skips ten
    ''' characters past "rating:". With x set it collects several f-to-g pieces while f comes before
    ''' m, and a newstart of 8 trims anything after ".jpg". Any failure returns "".
    ''' </summary>
    Private Function FindUrlMulti(ByVal e As String, ByVal d As String, ByVal f As String, ByVal g As String, ByVal m As String, _
                             ByVal t As String, ByVal x As Boolean, Optional ByVal newstart As Integer = 0, Optional ByVal l As Integer = 2, Optional ByVal kdel As Integer = 0) As String
        'newstart = 0 -> Default value
        Dim k As String
        Dim p As Integer
        Dim a As Integer
        Dim result As String
        Try
            k = e.ToLower
            p = k.IndexOf(d.ToLower)
            e = e.Remove(0 + newstart, p + kdel)
            k = k.Remove(0 + newstart, p + kdel)

            If d = "starbar static" Then 'en cas de premier vote
                p = k.IndexOf("rating:")
                e = e.Remove(0, p + 10)
                k = k.Remove(0, p + 10)
            End If

            Dim y As Integer
            result = ""
            If x Then
                Do While k.IndexOf(f) < k.IndexOf(m)
                    a = k.IndexOf(f) + l
                    result += e.Substring(a, k.IndexOf(g) - a)
                    ' Each piece is followed by a cut three characters past g. Only t = "Genre : "
                    ' keeps looping, joining pieces with "/" (e.g. "Drama/Crime") until a piece
                    ' contains "more" or the rest starts with ">", and then "/more" is removed;
                    ' any other t stops after the first piece.
                    y = k.IndexOf(g) + 3
                    e = e.Remove(0, y)
                    k = k.Remove(0, y)
                    If t = "Genre : " And result.Contains("more") = False And k.StartsWith(">") = False Then
                        'which is the difference between more and less genres ?
                        result += "/"
                    Else
                        If result.Contains("more") Then
                            result = result.Replace("/more", "")
                        End If
                        Exit Do
                    End If
                Loop
            Else
                a = k.IndexOf(f) + l
                result += e.Substring(a, k.IndexOf(g) - a).TrimStart(" ")
            End If
            result = result.TrimEnd(ControlChars.Quote)
            result = result.TrimEnd(Chr(13))
            If newstart = 8 Then
                ' Example: "a.jpg?x" becomes "a.jpg"; a result already ending in ".jpg" is kept.
                If Not result.IndexOf(".jpg") + 4 = result.Length Then result = result.Substring(0, result.IndexOf(".jpg") + 4)
            End If
            Return result
        Catch ex As Exception
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' From the first "/trailers", returns the first "/title" path up to the next ""&gt;", e.g.
    ''' "href="/title/tt0000001/trailers"&gt;" gives "/title/tt0000001/trailers". Returns "" when
    ''' "/trailers" is absent or the cut fails.
    ''' </summary>
    Private Function FindTrailerUrlMulti(ByVal e As String) As String
        Dim g As String = "/trailers"
        If e.ToLower.Contains(g.ToLower) Then 'find trailer url
            Try
                e = e.Remove(0, e.ToLower.IndexOf(g))
                Return e.Substring(e.IndexOf("/title"), e.IndexOf(ControlChars.Quote & ">") - e.IndexOf("/title"))
            Catch ex As Exception
            End Try
        End If
        Return ""
    End Function

    ''' <summary>
    ''' The caller's string is cut to start at "country:". Returns the upper-cased link text after
    ''' the first ""&gt;" up to the first "&lt;/a", e.g. "country: &lt;a
    ''' href="/c/fr"&gt;France&lt;/a&gt;" gives "FRANCE".
    ''' </summary>
    Private Function FindCountryMulti(ByRef e As String) As String
        Dim g As String = "country:"
        If e.ToLower.Contains(g) Then 'find title
            Try
                e = e.Remove(0, e.ToLower.IndexOf(g))
                Return e.Substring(e.IndexOf(ControlChars.Quote & ">") + 2, e.IndexOf("</a") - (e.IndexOf(ControlChars.Quote & ">") + 2)).ToUpper
            Catch ex As Exception
            End Try
        End If
        Return ""
    End Function

    ''' <summary>
    ''' Returns searchTitle only when it appears, ignoring case, before both "popular results" and
    ''' "exact matches". If either heading is missing, its position is -1, the title counts as after
    ''' it and "" is returned. On a match the caller's string is lower-cased and cut when that
    ''' succeeds.
    ''' </summary>
    Private Function FindMatchTitle(ByRef e As String, ByVal searchTitle As String) As String
        If e.ToLower.Contains(searchTitle.ToLower) Then
            Try
                If (e.ToLower.IndexOf(searchTitle.ToLower) > e.ToLower.IndexOf("popular results")) Or (e.ToLower.IndexOf(searchTitle.ToLower) > e.ToLower.IndexOf("exact matches")) Then 'false results in this case
                    Return ""
                Else
                    e = e.ToLower.Remove(0, e.IndexOf(searchTitle.ToLower))
                End If
            Catch ex As Exception
            End Try
            Return searchTitle
        Else
            Return ""
        End If
    End Function

    ''' <summary>
    ''' Returns d when the page contains it, ignoring case, and cuts the caller's string,
    ''' lower-cased, to start there; otherwise it returns "" and leaves e untouched.
    ''' </summary>
    Private Function FindTitleMulti(ByRef e As String, ByVal d As String) As String
        'correct code to find the <title> info
        If e.ToLower.Contains(d.ToLower) Then
            Try
                e = e.ToLower.Remove(0, e.IndexOf(d.ToLower))
            Catch ex As Exception
            End Try

            Return d
        Else
            Return ""
        End If
    End Function

    ''' <summary>
    ''' With d above 1, reads d entries, each a link target and its year, skips TV entries and
    ''' returns the title with the latest year; SortedList keeps keys ascending, so its last key is
    ''' that year. A repeated year, or a year CInt cannot read, throws and "" is returned. With d of
    ''' 1 or less, relevantinfo "Exact Match", "Popular Results" or "" selects the first link, and
    ''' any other value gives "".
    ''' </summary>
    Private Function FindFilm2Multi(ByRef e As String, ByVal d As Integer, ByVal relevantinfo As String) As String
        Dim sortedList As New SortedList(Of Integer, String)
        Dim title As String = ""
        Dim yearImdb As String = ""
        Dim searchTitle As String = ""

        Try
            If d > 1 Then
                For i As Integer = 1 To d
                    title = FindUrlMulti(e, "href", "=", "onclick", "</ol>", "", False, 0, 2, 0)
                    yearImdb = FindUrlMulti(e, "/title", "a>", ")<", "<em>", "", False, 0, 2, 0)
                    title = title.Trim(ControlChars.Quote, " "c)
                    If Not yearImdb.ToLower.Contains("(tv") Then
                        Try
                            yearImdb = yearImdb.Substring(0, yearImdb.IndexOf(" "))
                        Catch ex As Exception
                        End Try
                        If yearImdb.Contains("/") Then yearImdb = yearImdb.Substring(0, yearImdb.IndexOf("/"))

                        ' Example: "(1995/I) extra" is cut at the space to "(1995/I)", then at "/"
                        ' to "(1995", then trimmed to "1995".
                        yearImdb = yearImdb.Trim("("c, ")"c, "T"c, "t"c, "V"c, "v"c, " "c)
                        sortedList.Add(CInt(yearImdb), title)
                    End If
                    ' Moves past the current "/title" so the next pass reads the next entry.
                    e = e.Remove(0, e.IndexOf("/title") + "/title".Length)
                Next
                searchTitle = sortedList.Item(sortedList.Keys(sortedList.Count - 1))
            Else
                Select Case relevantinfo
                    Case "Exact Match"
                        If d <= 1 Then
                            searchTitle = FindUrlMulti(e, "href", "=", "onclick", "</ol>", "", False, 0, 2, 0)
                            searchTitle = searchTitle.Trim(ControlChars.Quote, " "c)
                        End If
                    Case "Popular Results", ""
                        searchTitle = FindUrlMulti(e, "href", "=", "onclick", "<em>", "", False, 0, 2, 0)
                        searchTitle = searchTitle.Trim(ControlChars.Quote, " "c)
                End Select
            End If
        Catch ex As Exception
        End Try
        Return searchTitle
    End Function

    ''' <summary>
    ''' Reads _webinfoMulti, not e. Removing through the "&lt;" of "&lt;title&gt;" leaves
    ''' "title&gt;Heat (1995)&lt;/title&gt;", and the text after "&gt;" up to the next "&lt;" gives
    ''' "Heat (1995)".
    ''' </summary>
    Private Function FindTitleMulti(ByRef e As String) As String
        Try
            Dim t As String = _
                FindUrlMulti(_webinfoMulti, "<title>", ">", "<", "more", "", False, 0, 1, 1)
            Return t
        Catch ex As Exception
        End Try
        Return ""
    End Function

    ''' <summary>
    ''' Starting at "If you enjoyed this title", takes exactly five links, each from the next "http"
    ''' to the next "&gt;&lt;/", then jumps ten characters past that "&gt;&lt;/". Fewer than five,
    ''' or a missing heading, throws and returns Nothing rather than a partial list. The caller's
    ''' string is left cut.
    ''' </summary>
    Private Function Web2FindRecomendedMulti2(ByRef e As String) As ArrayList
        Dim recomended As New ArrayList
        '(no 5 as in the recomendations). ALso look at the page of bleach to see
        '<DIV id="rec_div_tt0889762" style="display: none; background: #ffffff">
        Dim str As String
        Dim z As Integer
        Dim u As Integer
        Try
            e = e.Remove(0, e.IndexOf("If you enjoyed this title"))
            z = 1
            Do
                u = e.IndexOf("http")
                str = e.Substring(u, e.IndexOf("></") - u)
                str = str.Trim(ControlChars.Quote)
                recomended.Add(str)
                e = e.Remove(0, e.IndexOf("></") + 10)
                z += 1
            Loop While z <= 5
            Return recomended
        Catch ex As Exception
        End Try
        Return Nothing
    End Function

    ''' <summary>
    ''' Reads five link texts from the start of e, each between the next "/"&gt;" and "&lt;/a&gt;",
    ''' cleaned by CleanName and stripped of ";", jumping ten characters past each "&lt;/a&gt;". Any
    ''' failure returns Nothing.
    ''' </summary>
    Private Function FindRecomendedTextMulti(ByVal e As String) As ArrayList
        Dim recomendedtext As New ArrayList
        '(no 5 as in the recomendations). ALso look at the page of bleach to see
        '<DIV id="rec_div_tt0889762" style="display: none; background: #ffffff">
        Dim str As String
        Dim z As Integer
        Dim u As Integer
        Try
            z = 1
            Do
                u = e.IndexOf("/"">") + 3
                str = e.Substring(u, e.IndexOf("</a>") - u)
                str = str.Trim(ControlChars.Quote)
                str = _sUtil.CleanName(str)
                str = str.Replace(";", "")
                recomendedtext.Add(str)
                e = e.Remove(0, e.IndexOf("</a>") + 10)
                z += 1
            Loop While z <= 5
            Return recomendedtext
        Catch ex As Exception
        End Try
        Return Nothing
    End Function

    Private Sub SetNoPicture()
        ' Set when choosing a search result throws; the value is fixed text, not a path.
        _sFilm.Pic = "niet"
    End Sub

#End Region
End Class
