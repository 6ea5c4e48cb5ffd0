''' <summary>
''' Builds a search URL for a film site from the film's names, downloads the result page and hands
''' it to a per-site hook that pulls out a link. The constructor copies the search criteria into the
''' inherited Film properties, and GetLink later reads SearchName, WebName and AlternativeName from
''' them. For each name, GetLink shapes it with GetFilmNameForSearch, escapes it with
''' ReplaceSymbolsAndFixName, downloads BaseUrl &amp; name &amp; EndOfUrl through FindUtils into
''' Html, then calls FindLink. FindLink passes Html to the matching Find*Film method and stores the
''' result in Link. Those methods return an empty string in this class, so Link stays empty unless a
''' derived class overrides them.
''' </summary>
Public Class SearchEngine
    Inherits Film

    Private _SC As FilmSearchCriteria

    ''' <summary>
    ''' Copies the criteria into the inherited properties. SearchName is copied as given;
    ''' SetSearchFilmName can replace it later with a version that has the year suffix and accents
    ''' removed.
    ''' </summary>
    Public Sub New(ByVal SC As FilmSearchCriteria)
        FilmName = SC.FilmName
        SearchName = SC.SearchName
        WebName = SC.WebName
        AlternativeName = SC.AlternativeName
        Year = SC.Year
        ImdbPath = SC.ImdbPath
        FilmPath = SC.FilePath
        Director = SC.Director
        DirectorLink = SC.DirectorLink
    End Sub

    ''' <summary>
    ''' Does nothing in this class; it is overridable so a derived class can supply its own search.
    ''' </summary>
    Public Overridable Sub SearchFilm()
    End Sub

    Public ReadOnly Property GoogleImageUrl As String
        Get
            Return "http://images.google.com/images?hl=en&source=hp&q="
        End Get
    End Property
    ''' <summary>
    ''' Written by FindLink after each download. An empty value tells GetLink to try the next name.
    ''' </summary>
    Public Property Link As String
        Get
            Return _link
        End Get
        Set(ByVal value As String)
            _link = value
        End Set
    End Property
    Private _googleImageUrl As String
    ''' <summary>
    ''' Holds the last page GetLink downloaded. Each pass overwrites it, and FindLink reads it.
    ''' </summary>
    Public Property Html As String
        Get
            Return _html
        End Get
        Set(ByVal value As String)
            _html = value
        End Set
    End Property
    Public Property Url As String
        Get
            Return _url
        End Get
        Set(ByVal value As String)
            _url = value
        End Set
    End Property
    Public Property NameYear As Integer
        Get
            Return _nameYear
        End Get
        Set(ByVal value As Integer)
            _nameYear = value
        End Set
    End Property
    Public Property UrlUri As Uri
        Get
            Return _urlUri
        End Get
        Set(ByVal value As Uri)
            _urlUri = value
        End Set
    End Property
    ''' <summary>
    ''' Link and Html start empty, so FindLink returns an empty link before any page has been
    ''' fetched.
    ''' </summary>
    Private _link As String = String.Empty
    Private _html As String = String.Empty
    Private _url As String = String.Empty
    Private _nameYear As Integer = 0
    Private _urlUri As Uri = Nothing
    ''' <summary>
    ''' GetLink builds each request as BaseUrl &amp; escapedName &amp; EndOfUrl, so both parts must
    ''' be set before GetLink runs. For example, a BaseUrl ending in "?q=" with the name
    ''' "the+matrix" requests "...?q=the+matrix".
    ''' </summary>
    Public Property BaseUrl As String
        Get
            Return _baseUrl
        End Get
        Set(ByVal value As String)
            _baseUrl = value
        End Set
    End Property
    Public Property EndOfUrl As String
        Get
            Return _endOfUrl
        End Get
        Set(ByVal value As String)
            _endOfUrl = value
        End Set
    End Property
    Public Property EndOfUrl2 As String
        Get
            Return _endOfUrl2
        End Get
        Set(ByVal value As String)
            _endOfUrl2 = value
        End Set
    End Property
    Private _baseUrl As String = String.Empty
    Private _endOfUrl As String = String.Empty
    Private _endOfUrl2 As String = String.Empty

    ''' <summary>
    ''' Order matters. The ",el" cut runs before commas become %2C, and the symbol escapes run
    ''' before spaces become "+". Example: "Amelie &amp; Co " gives "amelie+%26+co". "%" is escaped
    ''' first and a "+" in the title before the spaces, so neither reaches the URL unchanged.
    ''' </summary>
    Friend Overridable Function ReplaceSymbolsAndFixName(ByVal FilmName As String) As String
        ' Removes the "&#34;" entity entirely. Because this runs before "&" is escaped, the
        ' entity's own "&" is never turned into "%26".
        FilmName = FilmName.Replace("&#34;", "")
        If FilmName.StartsWith("'") Then FilmName = FilmName.Remove(0, 1)
        ' Lowercases the whole name before the later checks, so "%2C the" and ",el" only need to
        ' match lowercase text. " ii " is matched only between spaces, so a trailing "ii" at the
        ' very end of the name is left as it is.
        FilmName = FilmName.ToLower.Replace(" ii ", " 2 ")
        ' Keeps only the text before the last comma. For example, "a,b,el" becomes "a,b". The test
        ' needs ",el" with no space after the comma.
        If FilmName.ToLower.Contains(",el") Then
            Try
                FilmName = FilmName.Substring(0, FilmName.LastIndexOf(","))
            Catch ex As Exception

            End Try
        End If
        ' Only trailing spaces are trimmed. A leading space survives and later becomes a leading
        ' "+".
        FilmName = FilmName.TrimEnd(" "c)
        ' "%" is escaped first; otherwise the "%" in "%26" and the other new escapes would be
        ' escaped again.
        FilmName = FilmName.Replace("%", "%25")
        FilmName = FilmName.Replace("&", "%26")
        FilmName = FilmName.Replace("$", "%24")
        FilmName = FilmName.Replace("'", "%27")
        FilmName = FilmName.Replace(":", "%3A")
        FilmName = FilmName.Replace("#", "%23")
        FilmName = FilmName.Replace(",", "%2C")
        ' Turns " 1/2" into the single ½ character. Without the leading space there is no match.
        FilmName = FilmName.Replace(" 1/2", " " & ChrW(189))
        FilmName = FilmName.Replace(") -", "")

        If FilmName.EndsWith("%2C the") Then
            FilmName = "the " & FilmName.Substring(0, FilmName.IndexOf(("%2C the")))
        End If
        If FilmName.StartsWith("'") Then
            FilmName = FilmName.Remove(0, 1)
        End If
        ' A real "+" must become "%2B" before spaces become "+", or it would read as a space after
        ' decoding.
        FilmName = FilmName.Replace("+", "%2B")
        FilmName = FilmName.Replace(" ", "+")
        Return FilmName
    End Function

    ''' <summary>
    ''' Reverses the escapes of ReplaceSymbolsAndFixName, but not its lowercasing, trimming or cuts.
    ''' A "+" that was in the title comes back as "+".
    ''' </summary>
    Friend Overridable Function ReplaceToSymbols(ByVal FilmName As String) As String
        FilmName = FilmName.Replace("%26", "&")
        FilmName = FilmName.Replace("%24", "$")
        FilmName = FilmName.Replace("%27", "'")
        FilmName = FilmName.Replace("%3A", ":")
        FilmName = FilmName.Replace("%23", "#")
        FilmName = FilmName.Replace("%2C", ",")
        FilmName = FilmName.Replace(" " & ChrW(189), " 1/2")
        ' "+" is turned back into a space before "%2B" is decoded, so a "+" from the title is not
        ' changed into a space.
        FilmName = FilmName.Replace("+", " ")
        FilmName = FilmName.Replace("%2B", "+")
        ' "%25" is decoded last, so a literal "%" followed by hex digits in the title is not
        ' decoded a second time by the earlier lines.
        FilmName = FilmName.Replace("%25", "%")
        Return FilmName
    End Function

    ''' <summary>
    ''' These per-site hooks take the downloaded page and return the film's link, or an empty string
    ''' when they find none. FindLink calls them only when Html is not empty.
    ''' </summary>
    Public Overridable Function FindGoMoloFilm(ByVal WebSource As String) As String
        Return String.Empty
    End Function

    Public Overridable Function FindHanCinemaFilm(ByVal WebSource As String) As String
        Return String.Empty
    End Function

    Public Overridable Function FindTheMovieSiteFilm(ByVal WebSource As String) As String
        Return String.Empty
    End Function

    Public Overridable Function FindCinemagiaFilm(ByVal WebSource As String) As String
        Return String.Empty
    End Function
    Public Overridable Function FindAsianWikiFilm(ByVal WebSource As String) As String
        Return String.Empty
    End Function

    Public Overridable Function FindFilmaffinityFilm(ByVal WebSource As String) As String
        Return String.Empty
    End Function

    Public Overridable Function FindMoviePlayerFilm(ByVal WebSource As String) As String
        Return String.Empty
    End Function

    Public Overridable Function FindFilmItaliaFilm(ByVal WebSource As String) As String
        Return String.Empty
    End Function

    Public Overridable Function FindMyMoviesFilm(ByVal WebSource As String) As String
        Return String.Empty
    End Function

    Public Overridable Function FindDvdVerdictFilm(ByVal WebSource As String) As String
        Return String.Empty
    End Function

    Public Overridable Function FindRottenTomatoesFilm(ByVal WebSource As String) As String
        Return String.Empty
    End Function

    Public Overridable Function FindMetaCriticFilm(ByVal WebSource As String) As String
        Return String.Empty
    End Function

    Public Overridable Function FindNetFlixFilm(ByVal WebSource As String) As String
        Return String.Empty
    End Function

    Public Overridable Function FindAllocineFilm(ByVal WebSource As String) As String
        Return String.Empty
    End Function

    Public Overridable Function FindAmazonFilm(ByVal WebSource As String) As String
        Return String.Empty
    End Function

    Public Overridable Function FindCineuropaFilm(ByVal WebSource As String) As String
        Return String.Empty
    End Function
    Public Overridable Function FindCritickerFilm(ByVal WebSource As String) As String
        Return String.Empty
    End Function

    ''' <summary>
    ''' Overridable so a derived class can report the site it searches.
    ''' </summary>
    Public Overridable ReadOnly Property Source As EnumSource
        Get
            Return _Source
        End Get
    End Property
    Private _Source As EnumSource

    ''' <summary>
    ''' Cuts at the first underscore, not at the year. For example, "Alien_1979" gives "Alien", but
    ''' "Star_Wars_1977" gives "Star". A name with no "_19" or "_20" is returned unchanged.
    ''' </summary>
    Public Function RemoveYearFromName(ByVal filmName As String) As String
        If filmName.Contains("_19") OrElse filmName.Contains("_20") Then
            filmName = filmName.Substring(0, filmName.IndexOf("_"))
        End If
        Return filmName
    End Function

    ''' <summary>
    ''' Only the listed accented characters are replaced; any others pass into SearchName unchanged.
    ''' "a¦" becomes "æ", and "½" becomes " 1/2", which ReplaceSymbolsAndFixName later turns back
    ''' into ½.
    ''' </summary>
    Public Sub SetSearchFilmName(ByVal filmName As String)
        filmName = RemoveYearFromName(filmName)
        SearchName = filmName.ToString.Replace("à", "a").Replace("ş", "s").Replace("ì", "i").Replace("È", "E") _
            .Replace("ñ", "n").Replace("é", "e").Replace("î", "i").Replace("ü", "u").Replace("í", "i") _
            .Replace("è", "e").Replace("ä", "a").Replace("Ü", "U").Replace("a¦", "æ").Replace("½", " 1/2")
    End Sub

    ''' <summary>
    ''' Sets Link to an empty string when Html is empty. A source with no Case here leaves Link
    ''' holding the value from the previous pass.
    ''' </summary>
    Private Sub FindLink(ByVal source As EnumSource)
        Select Case source
            Case EnumSource.GoMolo
                Link = If(Not String.IsNullOrEmpty(Html), FindGoMoloFilm(Html), String.Empty)
            Case EnumSource.HanCinema
                Link = If(Not String.IsNullOrEmpty(Html), FindHanCinemaFilm(Html), String.Empty)
            Case EnumSource.TheMovieSite
                Link = If(Not String.IsNullOrEmpty(Html), FindTheMovieSiteFilm(Html), String.Empty)
            Case EnumSource.Cinemagia
                Link = If(Not String.IsNullOrEmpty(Html), FindCinemagiaFilm(Html), String.Empty)
            Case EnumSource.AsianWiki
                Link = If(Not String.IsNullOrEmpty(Html), FindAsianWikiFilm(Html), String.Empty)
            Case EnumSource.FilmAffinity
                Link = If(Not String.IsNullOrEmpty(Html), FindFilmaffinityFilm(Html), String.Empty)
            Case EnumSource.MoviePlayer
                Link = If(Not String.IsNullOrEmpty(Html), FindMoviePlayerFilm(Html), String.Empty)
            Case EnumSource.FilmItalia
                Link = If(Not String.IsNullOrEmpty(Html), FindFilmItaliaFilm(Html), String.Empty)
            Case EnumSource.MyMovies
                Link = If(Not String.IsNullOrEmpty(Html), FindMyMoviesFilm(Html), String.Empty)
            Case EnumSource.DvdVerdict
                Link = If(Not String.IsNullOrEmpty(Html), FindDvdVerdictFilm(Html), String.Empty)
            Case EnumSource.RottenTomatoes
                Link = If(Not String.IsNullOrEmpty(Html), FindRottenTomatoesFilm(Html), String.Empty)
            Case EnumSource.MetaCritic
                Link = If(Not String.IsNullOrEmpty(Html), FindMetaCriticFilm(Html), String.Empty)
            Case EnumSource.Allocine
                Link = If(Not String.IsNullOrEmpty(Html), FindAllocineFilm(Html), String.Empty)
            Case EnumSource.Amazon
                Link = If(Not String.IsNullOrEmpty(Html), FindAmazonFilm(Html), String.Empty)
            Case EnumSource.Cineuropa
                Link = If(Not String.IsNullOrEmpty(Html), FindCineuropaFilm(Html), String.Empty)
            Case EnumSource.Criticker
                Link = If(Not String.IsNullOrEmpty(Html), FindCritickerFilm(Html), String.Empty)
        End Select
    End Sub

    ''' <summary>
    ''' Tries SearchName first, then WebName, then each alternative name until one gives a link. Each pass downloads a
    ''' page and runs FindLink, which overwrites Link. Any exception ends the whole search silently,
    ''' and Link keeps whatever it held.
    ''' </summary>
    Public Overridable Sub GetLink(ByVal source As EnumSource, Optional ByVal ReplacePlusToHtml As Boolean = False, Optional ByVal ReplaceTextNumbersToNumbers As Boolean = False)

        Try
            ' The name is shaped for the site first and escaped afterwards. For MetaCritic, the
            ' hyphen slug therefore has no spaces left to become "+".
            Dim name As String = GetFilmNameForSearch(source, SearchName)
            If ReplaceTextNumbersToNumbers Then name = FindUtils.ReplaceTextNumbersToNumbers(name)

            name = ReplaceSymbolsAndFixName(name)

            ' Only the "+" characters that stand for spaces are turned into "%20". A title's own
            ' plus is already "%2B" and is not touched.
            name = If(ReplacePlusToHtml, name.Replace("+", "%20"), name)

            ' First tries FindUtils.GetSource and stops if the page contains "result_". Otherwise
            ' it fetches again with GetPageAsString and keeps that page whether or not it has the
            ' marker.
            If source = EnumSource.Amazon Then
                For i = 1 To 2
                    Html = If(i = 1, FindUtils.GetSource(BaseUrl & name & EndOfUrl), FindUtils.GetPageAsString(New Uri(BaseUrl & name & EndOfUrl)))
                    If Html.Contains("result_") Then Exit For
                Next

            Else
                ' If the download throws and FixAdditional changes the name, the adjusted name is
                ' fetched once. If it does not change the name, Html keeps the previous pass's
                ' page and FindLink parses that page. An exception from the retry leaves this
                ' inner handler and ends the whole search in the outer Catch.
                Try
                    Html = FindUtils.GetHtml(BaseUrl & name & EndOfUrl)
                Catch ex As Exception
                    Dim NewName As String = FixAdditional(source, name)
                    If name <> NewName Then
                        Html = FindUtils.GetHtml(BaseUrl & NewName & EndOfUrl)
                    End If
                End Try
            End If
            FindLink(source)

            ' The WebName pass runs only when no link was found, WebName is not empty, and the raw
            ' WebName differs from SearchName. This avoids downloading the same query twice.
            If String.IsNullOrEmpty(Link) AndAlso Not String.IsNullOrEmpty(WebName) AndAlso SearchName <> WebName Then
                name = GetFilmNameForSearch(source, WebName)
                If ReplaceTextNumbersToNumbers Then name = FindUtils.ReplaceTextNumbersToNumbers(name)
                name = ReplaceSymbolsAndFixName(name)

                name = If(ReplacePlusToHtml, name.Replace("+", "%20"), name)
                If source = EnumSource.Amazon Then
                    For i = 1 To 2
                        Html = If(i = 1, FindUtils.GetSource(BaseUrl & name & EndOfUrl), FindUtils.GetPageAsString(New Uri(BaseUrl & name & EndOfUrl)))
                        If Html.Contains("result_") Then Exit For
                    Next
                Else
                    Try
                        Html = FindUtils.GetHtml(BaseUrl & name & EndOfUrl)
                    Catch ex As Exception
                        Dim NewName As String = FixAdditional(source, name)
                        If name <> NewName Then
                            Html = FindUtils.GetHtml(BaseUrl & NewName & EndOfUrl)
                        End If
                    End Try
                End If
                FindLink(source)
            End If

            ' The loop stops on the first alternative name that gives a link.
            If String.IsNullOrEmpty(Link) AndAlso AlternativeName.Count <> 0 Then
                ' Each alternative name goes through the same shaping, escaping and download steps
                ' as SearchName.
                For Each filmName As String In AlternativeName
                    name = GetFilmNameForSearch(source, filmName)
                    If ReplaceTextNumbersToNumbers Then name = FindUtils.ReplaceTextNumbersToNumbers(name)
                    name = ReplaceSymbolsAndFixName(name)
                    name = If(ReplacePlusToHtml, name.Replace("+", "%20"), name)
                    If source = EnumSource.Amazon Then
                        For i = 1 To 2
                            Html = If(i = 1, FindUtils.GetSource(BaseUrl & name & EndOfUrl), FindUtils.GetPageAsString(New Uri(BaseUrl & name & EndOfUrl)))
                            If Html.Contains("result_") Then Exit For
                        Next
                    Else


                        Try
                            Html = FindUtils.GetHtml(BaseUrl & name & EndOfUrl)
                        Catch ex As Exception
                            Dim NewName As String = FixAdditional(source, name)
                            If name <> NewName Then
                                Html = FindUtils.GetHtml(BaseUrl & NewName & EndOfUrl)
                            End If
                        End Try
                    End If
                    FindLink(source)
                    ' Link is overwritten on every pass, so stopping here keeps the first link
                    ' found.
                    If Not String.IsNullOrEmpty(Link) Then Exit For
                Next
            End If


        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Only MetaCritic names are reshaped; every other source gets the name back unchanged.
    ''' </summary>
    Friend Function GetFilmNameForSearch(ByVal source As EnumSource, ByVal FilmName As String) As String
        Select Case source
            Case EnumSource.MetaCritic

                ' Builds a hyphenated slug. For example, "Alien - Director's Cut" becomes
                ' "alien---director's-cut" and then "alien---directors-cut", before the dash runs
                ' are collapsed.
                FilmName = FilmName.ToLower.Replace(" & ", " amp ").Replace(":", "").Replace(" ", "-").Replace(".", "").Replace("'", "").Replace(",", "").Replace("[", "").Replace("]", "")
                ' "---" is collapsed before "--". A run of four dashes becomes "--" and then "-".
                If FilmName.Contains("---") Then FilmName = FilmName.Replace("---", "-")
                If FilmName.Contains("--") Then FilmName = FilmName.Replace("--", "-")
        End Select
        Return FilmName
    End Function

    ''' <summary>
    ''' Used only after a failed download. For MetaCritic, a digit after a hyphen is rewritten as a
    ''' Roman numeral, so "rocky-2" becomes "rocky-ii". Other sources get the name back unchanged,
    ''' which means no retry is made.
    ''' </summary>
    Friend Function FixAdditional(ByVal source As EnumSource, ByVal FilmName As String) As String
        Select Case source
            Case EnumSource.MetaCritic
                ' The match is plain text anywhere in the name, so "-12" becomes "-i2". Each
                ' numeral it produces contains no digits, so the later replacements never act on
                ' it again.
                If FilmName.Contains("-1") OrElse FilmName.Contains("-2") OrElse FilmName.Contains("-3") OrElse FilmName.Contains("-4") OrElse FilmName.Contains("-5") Then
                    FilmName = FilmName.Replace("-1", "-i").Replace("-2", "-ii").Replace("-3", "-iii").Replace("-4", "-iv").Replace("-5", "-v")
                End If
        End Select
        Return FilmName
    End Function
End Class
