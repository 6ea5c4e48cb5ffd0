' Two search engines built on SearchEngine fill the shared film fields from web pages. Poster
' builds a Google Images query from the searched name and year and sets Pic to the first
' portrait-shaped result that passes its name and URL filters. If nothing is found, it retries
' once with WebName. RottenTommatoes resolves a Rotten Tomatoes page and reads its title and year.
' If they match the searched name and year, it fills critic and user grades, director, plot, cast,
' photos, iTunes recommendations and comments. FindRottenTomatoesFilm picks one link from a
' results page. Most failures are caught and swallowed, so a failed step leaves the fields as they
' were rather than raising.
Imports System.Text.RegularExpressions
Imports WatTmdb.V3

''' <summary>
''' Image-search engine whose only output is the Pic URL; it reads SearchName, WebName, Year and
''' IsSeries from the base criteria.
''' </summary>
Public Class Poster
    Inherits SearchEngine

    Public Sub New(ByVal SC As Film.FilmSearchCriteria)
        MyBase.New(SC)
    End Sub

    Public Overrides ReadOnly Property Source() As EnumSource
        Get
            Return EnumSource.Poster
        End Get
    End Property

    ''' <summary>
    ''' Runs at most two searches: one with SearchName, then one with WebName only when the first
    ''' set no Pic. Any exception, including one from a fetch, ends the search silently.
    ''' </summary>
    Public Overrides Sub SearchFilm()
        Try
            Dim UrlContent As String

            ' BaseUrl is reset here because the query is appended to it by concatenation; EndOfUrl
            ' is reused unchanged by the second attempt.
            BaseUrl = "http://images.google.com/images?hl=en&source=hp&q="
            EndOfUrl = "&tbm=isch"

            ' TempName keeps the unmodified name for title matching, while TempOriginalName
            ' becomes the symbol-fixed form that goes into the URL.
            Dim TempName As String = ""
            Dim TempOriginalName = SearchName
            If Not String.IsNullOrEmpty(TempOriginalName) Then
                TempName = TempOriginalName
                TempOriginalName = ReplaceSymbolsAndFixName(TempOriginalName)
                If IsSeries Then
                    ' The year is added only when it has exactly four characters; for a movie with
                    ' Year "1999" the query ends "+1999+movie+poster&tbm=isch", otherwise
                    ' "+movie+poster&tbm=isch".
                    If Year.Length = 4 Then
                        BaseUrl = BaseUrl & TempOriginalName & "+" & Year & "+poster" & EndOfUrl
                    Else
                        BaseUrl = BaseUrl & TempOriginalName & "+series+poster" & EndOfUrl
                    End If
                Else
                    If Year.Length = 4 Then
                        BaseUrl = BaseUrl & TempOriginalName & "+" & Year & "+movie+poster" & EndOfUrl
                    Else
                        BaseUrl = BaseUrl & TempOriginalName & "+movie+poster" & EndOfUrl
                    End If
                End If

                ' An empty page skips the scan, leaving Pic empty so the WebName retry below can
                ' still run.
                UrlContent = FindUtils.GetSource(BaseUrl)
                If Not String.IsNullOrEmpty(UrlContent) Then
                    PosterWeb2FindLink(UrlContent, TempName)
                End If

                ' The retry needs an empty Pic, a non-empty WebName and a WebName different from
                ' the raw name already tried, so the same query is never run twice.
                If String.IsNullOrEmpty(Pic) AndAlso Not String.IsNullOrEmpty(WebName) AndAlso TempName <> WebName Then
                    TempName = WebName
                    ' WebName itself is overwritten with its fixed form, so later readers of
                    ' WebName see that form; TempName holds the raw one for matching.
                    WebName = ReplaceSymbolsAndFixName(WebName)
                    ' The prefix is rebuilt because BaseUrl still holds the whole first query.
                    BaseUrl = "http://images.google.com/images?hl=en&source=hp&q="
                    If IsSeries Then
                        If Year.Length = 4 Then
                            ' For a series with a four-digit year, the year is not put in the
                            ' query; instead the name is quoted after intitle: (%3A is an encoded
                            ' colon).
                            BaseUrl = BaseUrl & "intitle%3A""" & WebName & """+series+poster" & EndOfUrl
                        Else
                            BaseUrl = BaseUrl & WebName & "+series+poster" & EndOfUrl
                        End If
                    Else
                        If Year.Length = 4 Then
                            BaseUrl = BaseUrl & WebName & "+" & Year & "+movie+poster" & EndOfUrl
                        Else
                            BaseUrl = BaseUrl & WebName & "+movie+poster" & EndOfUrl
                        End If
                    End If

                    ' The second scan matches against the raw WebName saved in TempName.
                    UrlContent = FindUtils.GetSource(BaseUrl)
                    If Not String.IsNullOrEmpty(UrlContent) Then
                        PosterWeb2FindLink(UrlContent, TempName)
                    End If
                End If

            End If

        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Walks the Google photo results in order and stores the first acceptable URL in Pic, then
    ''' stops. Pic is left unchanged when none qualifies.
    ''' </summary>
    Private Sub PosterWeb2FindLink(ByVal UrlContent As String, ByVal OriginalFilmName As String)
        Dim ie As IEnumerator

        Dim Photos As New ArrayList
        Photos = FindUtils.GetGooglePhotos(UrlContent)

        Try
            ' The enumerator is disposed in the Finally block, whether the loop ends normally, by
            ' Exit While or by an exception.
            ie = Photos.GetEnumerator
            While ie.MoveNext
                Dim Photo As FindUtils.PhotoResult = CType(ie.Current, FindUtils.PhotoResult)

                Dim PicUrl As String = String.Empty
                Dim Title As String = String.Empty
                Dim Info As String = String.Empty
                Dim Width As String
                Dim Height As String
                Dim Title1 As String = String.Empty

                ' "&amp;" is removed outright rather than turned into "&", and this happens
                ' before unescaping.
                PicUrl = Photo.Pic.Replace("&amp;", "")
                ' Unescaping comes after the "&amp;" removal, so an escaped "%26amp;" would become
                ' "&amp;" and survive.
                PicUrl = System.Uri.UnescapeDataString(PicUrl)

                Title = Photo.Title
                Title = System.Uri.UnescapeDataString(Title)

                Info = Photo.Info
                Info = System.Uri.UnescapeDataString(Info)

                ' Width and Height stay strings; a non-numeric value makes the portrait test
                ' throw, and the outer Catch then ends the whole scan, not just this photo.
                Width = Photo.Width
                Height = Photo.Height

                'Check if the pic is poster (width smaller than height), else skip it
                If Not String.IsNullOrEmpty(Height) AndAlso Not String.IsNullOrEmpty(Width) AndAlso CType(Height, Integer) > CType(Width, Integer) Then
                    ' Title1 keeps the title before the clean-up below, so the later "poster" test
                    ' can still see words the trimming removes.
                    Title1 = Title
                    Title = Title.Replace("<b>", "").Replace("</b>", "")
                    Info = Info.Replace("<b>", "").Replace("</b>", "")
                    ' Everything from the first "(" on is dropped, e.g. "Alien (1979) poster"
                    ' becomes "Alien ".
                    If Title.Contains("(") Then Title = Title.Substring(0, Title.IndexOf("("))
                    If Info.Contains("(") Then Info = Info.Substring(0, Info.IndexOf("("))
                    ' Because any "(" and what follows is already gone, this only fires for a ") "
                    ' with no earlier "(", and drops everything up to and including it.
                    If Title.Contains(") ") Then
                        Try
                            Title = Title.Remove(0, Title.IndexOf(") ") + 2)
                        Catch ex As Exception
                        End Try
                    End If
                    If Info.Contains(") ") Then
                        Try
                            Info = Info.Remove(0, Info.IndexOf(") ") + 2)
                        Catch ex As Exception
                        End Try
                    End If
                    ' Semicolons go before the "&#39" replacement below, which is why that entity
                    ' is matched without its ";".
                    Title = Title.Replace(".", " ").Replace(";", "")
                    Info = Info.Replace(".", " ").Replace(";", "")
                    ' One pass of each replace turns runs of two to four spaces into one; five
                    ' spaces end as two.
                    Title = Title.Replace("   ", " ").Replace("  ", " ")
                    Info = Info.Replace("   ", " ").Replace("  ", " ")
                    Title = Title.Replace("&#39", "'")
                    Info = Info.Replace("&#39", "'")
                    ' Leading and trailing "+" are trimmed before inner "+" become spaces, so an
                    ' encoded "+Alien+" gives "Alien" rather than " Alien ".
                    Title = Title.TrimStart(New Char() {"+"c})
                    Info = Info.TrimStart(New Char() {"+"c})
                    Title = Title.TrimEnd(New Char() {"+"c})
                    Info = Info.TrimEnd(New Char() {"+"c})
                    Title = Title.Replace("+", " ")
                    Info = Info.Replace("+", " ")
                    Title = Title.Replace("_", " ")
                    Info = Info.Replace("_", " ")
                    Title = FindUtils.CleanName(Title)
                    Info = FindUtils.CleanName(Info)

                    'Do not use ebay images
                    If Not PicUrl.Contains("cinema.ro") AndAlso Not PicUrl.Contains("ebayimg.com") Then

                        'Check if film name is contained in title/info
                        If FindUtils.AreContains(Title.Replace(",", ""), OriginalFilmName.Replace(",", "")) OrElse
                            FindUtils.AreContains(OriginalFilmName, Title) OrElse
                            FindUtils.AreContains(Info.Replace(",", ""), OriginalFilmName.Replace(",", "")) OrElse
                            FindUtils.AreContains(OriginalFilmName, Info) Then

                            'For long filmnames, we let googles results framework decide if a poster is the right one and put it in the results
                            If OriginalFilmName.Length > 13 Then
                                ' AndAlso binds tighter than OrElse, so a URL containing "poster"
                                ' is accepted with no host check, and the host exclusions apply
                                ' only to the "cover" case. This fast path is only for names
                                ' longer than 13 characters.
                                If PicUrl.ToLower.Contains("poster") OrElse PicUrl.ToLower.Contains("cover") AndAlso
                                        Not PicUrl.Contains("bucket") AndAlso Not PicUrl.Contains("blogspot") AndAlso Not PicUrl.Contains("rovicorp.com") AndAlso Not PicUrl.Contains("theiapolis.com") Then
                                    ' Exit While makes the first qualifying result win; later
                                    ' results are never looked at.
                                    Pic = PicUrl
                                    Exit While
                                End If
                            End If

                            ' Shorter names, or long names whose URL failed above, need a poster
                            ' or cover hint, the year in the cleaned title or info, "poster" in
                            ' the raw title, "affiche", or a case-sensitive "TV" in the URL.
                            If PicUrl.ToLower.Contains("poster") OrElse PicUrl.ToLower.Contains("cover") OrElse Title.Contains(Year) OrElse Info.Contains(Year) OrElse Title1.ToLower.Contains("poster") OrElse
                                PicUrl.ToLower.Contains("affiche") OrElse PicUrl.Contains("TV") Then
                                ' This exclusion list is wider than the long-name one and also
                                ' rejects any URL containing "imdb".
                                If Not PicUrl.Contains("pick52") AndAlso Not PicUrl.Contains("bucket") AndAlso Not PicUrl.Contains("blogspot") AndAlso Not PicUrl.Contains("thefightnerd.com") AndAlso
                                    Not PicUrl.Contains("rovicorp.com") AndAlso Not PicUrl.Contains("theiapolis.com") AndAlso Not PicUrl.Contains("imdb") Then
                                    Pic = PicUrl
                                    Exit While
                                End If
                            End If

                        End If
                    End If
                End If
            End While
        Catch ex As Exception
        Finally
            ' The enumerator is disposed only if it implements IDisposable; ArrayList's enumerator
            ' is otherwise just dropped.
            If TypeOf ie Is IDisposable Then TryCast(ie, IDisposable).Dispose()
        End Try
    End Sub

End Class

''' <summary>
''' Rating engine for Rotten Tomatoes pages; it only writes results when the page title matches the
''' searched names.
''' </summary>
Public Class RottenTommatoes
    Inherits SearchEngine
    Public Sub New(ByVal SC As Film.FilmSearchCriteria)
        MyBase.New(SC)
    End Sub

    Public Overrides ReadOnly Property Source() As EnumSource
        Get
            Return EnumSource.RottenTomatoes
        End Get
    End Property

    ''' <summary>
    ''' Gets a page, extracts a title with year, normalises that title, and if it matches
    ''' SearchName, WebName or an original-title variant, pulls every detail from the page. The year
    ''' check gates only the critic and user ratings; director, plot, cast and the rest run whenever
    ''' the name matched.
    ''' </summary>
    Public Overrides Sub SearchFilm()
        Try
            Dim NameYear As String = String.Empty
            Dim OriginalNameYear As String = String.Empty
            Dim HTMLPage As String = String.Empty
            Dim FoundYear As String = String.Empty
            ' OriginalNameToSearch is a local copy, so the " Movie" stripping below never changes
            ' SearchName.
            Dim OriginalNameToSearch As String

            OriginalNameToSearch = SearchName

            BaseUrl = "http://www.rottentomatoes.com/search/?search="
            ' Link is read right after GetLink and handled as three cases: a site-relative path, a
            ' whole HTML page (contains "DOCTYPE"), or empty.
            GetLink(EnumSource.RottenTomatoes)

            If Not String.IsNullOrEmpty(Link) AndAlso Not Link.Contains("DOCTYPE") Then
                ' A relative path such as "/m/alien" is made absolute with the site root before
                ' fetching.
                Link = "http://www.rottentomatoes.com" & Link
                UrlUri = New Uri(Link)
                Try
                    HTMLPage = FindUtils.GetPageAsString(UrlUri)
                Catch ex As Exception
                End Try
            Else
                If Link.Contains("DOCTYPE") Then
                    HTMLPage = Link
                Else
                    Try
                        ' Guesses the movie slug from the name: "Tom & Jerry: The Movie" becomes
                        ' "tom and jerry the movie" and then "tom_and_jerry_the_movie".
                        NameYear = OriginalNameToSearch.ToLower.Replace(" & ", " and ").Replace(":", "").Replace(" ", "_").Replace(".", "").Replace("'", "").Replace(",", "")
                        ' Double or triple spaces in the name would leave "__" or "___"; these two
                        ' replaces reduce them to one "_", e.g. "a  b" gives "a_b".
                        If NameYear.Contains("___") Then NameYear = NameYear.Replace("___", "_")
                        If NameYear.Contains("__") Then NameYear = NameYear.Replace("__", "_")
                        HTMLPage = FindUtils.GetHtml("http://www.rottentomatoes.com/m/" & NameYear)
                    Catch ex As Exception
                    End Try
                End If
            End If

            If Not String.IsNullOrEmpty(HTMLPage) Then
                'Sometimes after the itemprop name, Rotten adds the orginal name, not the translated one so the translated title is in a span positioned before
                HTMLPage = HTMLPage.Replace("<span itemprop=""name"">", "")

                ' Three title sources are tried in order: the og:title meta tag, then the <title>
                ' element, then a movie_title element. With property="og:title" content="Alien
                ' (1979)", the first \x22 closes the og:title attribute, the lazy .*? runs to the
                ' quote that opens content, and Title captures "Alien (1979)".
                Dim Regex As Regex = New Regex("og:title.*?\x22.*?\x22(?<Title>.*?)\x22", RegexOptions.IgnoreCase Or RegexOptions.Compiled)
                Dim Match As Match = Regex.Match(HTMLPage)
                If Match.Success Then
                    NameYear = Match.Groups("Title").ToString
                Else
                    Regex = New Regex("<title>(?<Title>.*?)<", RegexOptions.IgnoreCase Or RegexOptions.Compiled)
                    Match = Regex.Match(HTMLPage)
                    If Match.Success Then
                        NameYear = Match.Groups("Title").ToString
                    Else
                        Regex = New Regex("movie_title.*?\x22>(?<Title>.*?)</", RegexOptions.IgnoreCase Or RegexOptions.Compiled)
                        Match = Regex.Match(HTMLPage)
                        If Match.Success Then
                            NameYear = Match.Groups("Title").ToString
                        End If
                    End If
                End If

                'If no year found in title we look for it in the page
                If Not String.IsNullOrEmpty(NameYear) AndAlso Not NameYear.Contains("19") AndAlso Not NameYear.Contains("20") Then
                    ' The title becomes a pattern with parentheses escaped and "*" removed,
                    ' followed by the first "(19xx" or "(20xx" after it on the page; "Alien" and
                    ' "Alien ... (1979" give "Alien (1979)".
                    Regex = New Regex(NameYear.Replace("(", "\(").Replace(")", "\)").Replace("*", "") & ".*?\((?<year>(19|20)[0-9]{2})", RegexOptions.IgnoreCase Or RegexOptions.Compiled)
                    Match = Regex.Match(HTMLPage)
                    If Match.Success Then
                        NameYear = NameYear & " (" & Match.Groups("year").ToString & ")"
                    End If
                End If

                If Not String.IsNullOrEmpty(NameYear) Then
                    ' Any "19" or "20" in the text counts as a year, so a title like "2012" passes
                    ' this test even without a release year.
                    If NameYear.Contains("19") OrElse NameYear.Contains("20") Then

                        ' FoundYear is the last run of four digits in NameYear, so digits in the
                        ' title itself are not taken for the release year.
                        Regex = New Regex("(?<Year>[0-9]{4})", RegexOptions.IgnoreCase Or RegexOptions.Compiled Or RegexOptions.RightToLeft)
                        ' When no four-digit run exists, FoundYear becomes empty, and the year
                        ' tests below treat it as missing.
                        Match = Regex.Match(NameYear)
                        If Match.Success Then
                            FoundYear = Match.Groups("Year").ToString
                        Else
                            FoundYear = String.Empty
                        End If

                        'Remove references in title
                        If NameYear.Contains("<") AndAlso NameYear.Contains(">") Then
                            ' Only the first "<...>" span is cut, from the first "<" through the
                            ' first ">".
                            NameYear = NameYear.Remove(NameYear.IndexOf("<"), NameYear.IndexOf(">") + 1 - NameYear.IndexOf("<"))
                        End If
                        'Remove year from title unless the searched names contain it
                        If NameYear.Contains(FoundYear) AndAlso Not OriginalNameToSearch.Contains(FoundYear) OrElse
                            NameYear.Contains(FoundYear) AndAlso Not String.IsNullOrEmpty(WebName) AndAlso Not WebName.Contains(FoundYear) Then
                            ' The year is dropped when either the searched name or a non-empty
                            ' WebName lacks it, so "Alien (1979)" searched as "Alien" becomes
                            ' "Alien ()".
                            NameYear = NameYear.Replace(FoundYear, "")
                        End If
                        ' "Title (Other Title) ()" gives OriginalNameYear "Other Title" and
                        ' NameYear "Title"; for "Alien ()", OriginalNameYear is empty and NameYear
                        ' is "Alien".
                        If NameYear.Contains(" (") AndAlso Not OriginalNameToSearch.Contains(" (") Then
                            Try
                                ' If ")" comes before "(" the length is negative, Substring
                                ' throws, and OriginalNameYear keeps its earlier value while the
                                ' cut below still happens.
                                OriginalNameYear = NameYear.Substring(NameYear.IndexOf("(") + 1, NameYear.IndexOf(")") - (NameYear.IndexOf("(") + 1))
                            Catch ex As Exception
                            End Try
                            NameYear = NameYear.Substring(0, NameYear.IndexOf(" ("))
                        End If

                        ' Only the exact suffix " - The Movie" is removed, and only when the
                        ' searched name does not contain "The Movie".
                        If NameYear.Contains("The Movie") AndAlso Not OriginalNameToSearch.Contains("The Movie") Then
                            NameYear = NameYear.Replace(" - The Movie", "")
                        End If
                        ' Conversely, " Movie" is dropped from the searched name when the page
                        ' title lacks it, so both sides are compared without it.
                        If OriginalNameToSearch.Contains(" Movie") AndAlso Not NameYear.Contains(" Movie") Then
                            OriginalNameToSearch = OriginalNameToSearch.Replace(" Movie", "")
                        End If
                        ' For "X Presents: Y", with the test case-insensitive, OriginalNameYear
                        ' becomes "Y", the text two characters after the first colon, giving a
                        ' second candidate title to compare.
                        If NameYear.ToLower.Contains(" presents:") AndAlso Not OriginalNameToSearch.ToLower.Contains(" presents:") Then
                            OriginalNameYear = NameYear.Remove(0, NameYear.IndexOf(":") + 2)
                        End If

                        'Replace accents as Senor Lazhar
                        NameYear = NameYear.Replace("é", "e").Replace("è", "e").Replace("í", "i")

                        'Remove El in spanish titles
                        If NameYear.ToLower.StartsWith("el ") AndAlso Not OriginalNameToSearch.ToLower.StartsWith("el ") Then
                            ' The three characters "el " are removed, so a page title "El
                            ' Orfanato" compares as "Orfanato" when the search has no leading
                            ' "El".
                            NameYear = NameYear.Remove(0, 3)
                        End If

                        ' A match on any one of five tests accepts the page: page title against
                        ' the search name or WebName, the original-title variant against either,
                        ' or a title with a part marker from "1:" to "5:" that contains the search
                        ' name. "tres" is rewritten as "trs" only on the lowercased original-title
                        ' variant.
                        NameYear = NameYear.TrimStart(" "c).TrimEnd(" "c)
                        If FindUtils.AreTheSame(NameYear, OriginalNameToSearch) OrElse
                            FindUtils.AreTheSame(NameYear, WebName) AndAlso Not String.IsNullOrEmpty(WebName) OrElse
                            FindUtils.AreTheSame(OriginalNameYear.ToLower.Replace("tres", "trs"), OriginalNameToSearch) AndAlso Not String.IsNullOrEmpty(OriginalNameYear) OrElse
                            FindUtils.AreTheSame(OriginalNameYear.ToLower.Replace("tres", "trs"), WebName) AndAlso Not String.IsNullOrEmpty(WebName) AndAlso Not String.IsNullOrEmpty(OriginalNameYear) OrElse
                            (NameYear.Contains("1:") OrElse NameYear.Contains("2:") OrElse NameYear.Contains("3:") OrElse NameYear.Contains("4:") OrElse NameYear.Contains("5:")) AndAlso NameYear.Contains(OriginalNameToSearch) Then 'Serie same name as movie but 1: added in title
                            Dim NextYear As String
                            Dim PrevYear As String
                            Dim NextNextYear As String

                            'For series, rating can be from next years
                            Try
                                ' A non-numeric or empty Year makes CInt throw, leaving NextYear
                                ' empty and so unable to match.
                                NextYear = (CInt(Year) + 1).ToString
                            Catch ex As Exception
                                NextYear = String.Empty
                            End Try
                            Try
                                ' Built from NextYear, so this is Year plus two; for Year "2010"
                                ' it is "2012".
                                PrevYear = (CInt(NextYear) + 1).ToString
                            Catch ex As Exception
                                PrevYear = String.Empty
                            End Try
                            Try
                                ' FoundYear plus one, compared against Year below, so the page
                                ' year may also be one before the searched year.
                                NextNextYear = (CInt(FoundYear) + 1).ToString
                            Catch ex As Exception
                                NextNextYear = String.Empty
                            End Try
                            If Not String.IsNullOrEmpty(FoundYear) AndAlso Not String.IsNullOrEmpty(Year) Then
                                ' For Year "2010", found years 2009, 2010, 2011 and 2012 are all
                                ' accepted; anything else leaves Critics and Users untouched by
                                ' this method.
                                If FoundYear = Year OrElse FoundYear = NextYear OrElse FoundYear = PrevYear OrElse NextNextYear = Year Then
                                    Critics = FindUtils.FindCritics(EnumSource.RottenTomatoes, HTMLPage)
                                    Users = FindUtils.FindUsers(EnumSource.RottenTomatoes, HTMLPage)
                                End If
                            End If

                            Try
                                If Not String.IsNullOrEmpty(Critics) Then
                                    ' Maps a whole-number percentage to a letter grade, e.g. 73
                                    ' becomes "B-". A value outside 0 to 100 matches no Case and
                                    ' stays numeric, while non-integer text throws and clears
                                    ' Critics.
                                    Select Case CType(Critics, Integer)
                                        Case 0 To 7
                                            Critics = "F"
                                        Case 8 To 15
                                            Critics = "F+"
                                        Case 16 To 24
                                            Critics = "D-"
                                        Case 25 To 32
                                            Critics = "D"
                                        Case 33 To 41
                                            Critics = "D+"
                                        Case 42 To 49
                                            Critics = "C-"
                                        Case 50 To 57
                                            Critics = "C"
                                        Case 58 To 66
                                            Critics = "C+"
                                        Case 67 To 74
                                            Critics = "B-"
                                        Case 75 To 82
                                            Critics = "B"
                                        Case 83 To 90
                                            Critics = "B+"
                                        Case 91 To 95
                                            Critics = "A-"
                                        Case 96 To 100
                                            Critics = "A"
                                    End Select
                                End If
                            Catch ex As Exception
                                Critics = String.Empty
                            End Try

                            Try
                                If Not String.IsNullOrEmpty(Users) Then
                                    ' Dots are removed before conversion, so a user score of "8.2"
                                    ' is read as 82 and graded "B".
                                    Select Case CType(Users.Replace(".", ""), Integer)
                                        Case 0 To 7
                                            Users = "F"
                                        Case 8 To 15
                                            Users = "F+"
                                        Case 16 To 24
                                            Users = "D-"
                                        Case 25 To 32
                                            Users = "D"
                                        Case 33 To 41
                                            Users = "D+"
                                        Case 42 To 49
                                            Users = "C-"
                                        Case 50 To 57
                                            Users = "C"
                                        Case 58 To 66
                                            Users = "C+"
                                        Case 67 To 74
                                            Users = "B-"
                                        Case 75 To 82
                                            Users = "B"
                                        Case 83 To 90
                                            Users = "B+"
                                        Case 91 To 95
                                            Users = "A-"
                                        Case 96 To 100
                                            Users = "A"
                                    End Select
                                End If
                            Catch ex As Exception
                                Users = String.Empty
                            End Try

                            ' Expected layout by index: 0 director name, 2 picture, 3 bio, 4 and 5
                            ' lists copied into DirectorKnown and DirectorKnownTxt; index 1 is not
                            ' used here. A missing index throws, and the inner Catch skips the
                            ' remaining items.
                            Dim MovieDirector As New ArrayList
                            Try
                                MovieDirector = FindUtils.FindDirector(EnumSource.RottenTomatoes, HTMLPage)
                                Try
                                    Director = MovieDirector.Item(0).ToString
                                Catch ex As Exception
                                End Try
                                ' Picture, bio and known-for lists are read only when
                                ' FindDirectorInfo is enabled; the name is always read.
                                If My.Settings.FindDirectorInfo Then
                                    Try
                                        DirectorPic = MovieDirector.Item(2).ToString
                                        DirectorBio = MovieDirector.Item(3).ToString
                                        FindUtils.CopyArraylist(CType(MovieDirector.Item(4), ArrayList), DirectorKnown)
                                        FindUtils.CopyArraylist(CType(MovieDirector.Item(5), ArrayList), DirectorKnownTxt)
                                    Catch ex As Exception
                                    End Try
                                End If
                            Catch ex As Exception
                            End Try

                            If My.Settings.FindPhotoStrips Then
                                PhotoStrip = FindUtils.FindPhotoStrip(EnumSource.RottenTomatoes, HTMLPage, "")
                            End If

                            If My.Settings.FindCastPics Then
                                FindUtils.FindCast(EnumSource.RottenTomatoes, HTMLPage, True)
                            End If

                            Plot = FindUtils.FindPlot(EnumSource.RottenTomatoes, HTMLPage)

                            ' TmpPage keeps the Rotten Tomatoes page because HTMLPage is replaced
                            ' by the iTunes page below and is needed again for comments.
                            Dim TmpPage As String = HTMLPage
                            Dim ItuneLink As String = String.Empty

                            ' The greedy .* without Singleline runs to the last quote on the same
                            ' line, so the link may include text after the URL on that line.
                            Regex = New Regex("(?<Itune>https://itunes.*)\x22", RegexOptions.IgnoreCase Or RegexOptions.Compiled)
                            Match = Regex.Match(HTMLPage)
                            If Match.Success Then
                                ItuneLink = Match.Groups("Itune").ToString
                            Else
                                ItuneLink = String.Empty
                            End If

                            If Not String.IsNullOrEmpty(ItuneLink) Then
                                HTMLPage = FindUtils.GetHtml(ItuneLink)
                                ' A page showing the iTunes connecting notice is treated as having
                                ' no recommendations.
                                If Not HTMLPage.Contains("Connecting to the iTunes Store") Then
                                    Dim Reco As New ArrayList
                                    Reco = FindUtils.FindRecommended(EnumSource.RottenTomatoes, HTMLPage)
                                    If Not (IsNothing(Reco)) Then
                                        If Not Reco.Count.Equals(0) Then
                                            ' Reco holds up to two lists: recommended titles
                                            ' first, their texts second.
                                            Recomended = CType(Reco(0), ArrayList)
                                            If Reco.Count > 1 Then
                                                RecomendedTxt = CType(Reco(1), ArrayList)
                                            End If
                                        End If
                                    End If
                                End If
                            End If

                            ' Audience reviews are tried first with flag False; critic reviews are
                            ' tried only if no comment came back, with flag True.
                            If My.Settings.FindUserComments Then
                                'We first look in the audience Reviews. If none found we look in the critic reviews
                                HTMLPage = TmpPage
                                Try
                                    ' If the marker text is absent, IndexOf returns -1 and Remove
                                    ' throws, so the Catch skips straight to the critic-review
                                    ' fallback.
                                    HTMLPage = HTMLPage.Remove(0, HTMLPage.IndexOf("Audience Reviews for"))
                                    HTMLPage = HTMLPage.Replace(vbLf, "")
                                    Comments = FindUtils.FindUserComment(EnumSource.RottenTomatoes, HTMLPage, "", False)
                                Catch ex As Exception
                                End Try
                                If String.IsNullOrEmpty(Comments) Then
                                    Try
                                        TmpPage = TmpPage.Remove(0, TmpPage.IndexOf("Critic Reviews for"))
                                        TmpPage = TmpPage.Replace(vbLf, "")
                                        Comments = FindUtils.FindUserComment(EnumSource.RottenTomatoes, TmpPage, "", True)
                                    Catch ex As Exception
                                    End Try
                                End If
                            End If

                        End If

                    End If
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub

    'Next Rotten catch when no result (_new/1) or more than one. Either they search under AKA, remove "The" if exists, under partial name or they propose multiple results,
    'so we need to find a matching Title and year when several results
    Public Overrides Function FindRottenTomatoesFilm(ByVal WebSource As String) As String
        ' Picks one link from a Rotten Tomatoes results page in three tiers. With no Year, the
        ' first title match is remembered and the loop moves on. With a four-digit Year, the first
        ' title match whose year fits is returned at once. Any AlternativeName that matches with a
        ' fitting year is also returned at once. If nothing is returned early, the remembered link
        ' or an empty string comes back.
        Dim FilmFound As String
        Dim FilmLink As String = String.Empty
        Dim FilmTitle As String = String.Empty
        Dim FilmYear As String = String.Empty
        Dim First As Boolean = True
        Dim ChosenLink As String = String.Empty

        Dim ResultList = New ArrayList
        ResultList = FindUtils.GetRottenResults(WebSource)

        For Each Result As FindUtils.LinkResult In ResultList
            FilmLink = Result.Link
            FilmTitle = Result.Title
            FilmYear = Result.Year
            ' The " (...)" suffix is cut from the result title unless the search name or WebName
            ' contains " (" themselves.
            If FilmTitle.Contains(" (") AndAlso Not SearchName.Contains(" (") AndAlso Not WebName.Contains(" (") Then FilmTitle = FilmTitle.Substring(0, FilmTitle.IndexOf(" ("))

            'Check if same name
            If String.IsNullOrEmpty(Year) Then
                If FindUtils.AreTheSame(FilmTitle, SearchName) OrElse
                    (Not String.IsNullOrEmpty(WebName) AndAlso FindUtils.AreTheSame(FilmTitle, WebName)) Then
                    If Not String.IsNullOrEmpty(FilmLink) Then
                        If First Then
                            ChosenLink = FilmLink
                            First = False
                            ' Continue For skips the year and AKA tests for this result; later
                            ' title matches with no Year are ignored because First is now False.
                            Continue For
                        End If
                    End If
                End If
            End If

            If Year.Length = 4 AndAlso Not String.IsNullOrEmpty(FilmYear) Then
                If FindUtils.AreTheSame(FilmTitle, SearchName) OrElse
                            (Not String.IsNullOrEmpty(WebName) AndAlso FindUtils.AreTheSame(FilmTitle, WebName)) Then
                    ' Accepts the listed year or one year earlier than the searched one, so Year
                    ' 2011 takes 2011 or 2010. There is no Try here, so a non-numeric FilmYear
                    ' throws out to the caller.
                    If FilmYear = Year OrElse CInt(Year) = CInt(FilmYear) + 1 Then
                        FilmFound = FilmLink
                        Return FilmFound
                    End If
                End If
            End If

            If AlternativeName.Count <> 0 Then
                For Each AKA As String In AlternativeName
                    ' Each alternative name is compared both as is and with ":" and "-" removed
                    ' from both sides, so "Title: Part" matches "Title - Part".
                    If FindUtils.AreTheSame(FilmTitle, AKA) OrElse FindUtils.AreTheSame(FilmTitle.Replace(":", "").Replace("-", ""), AKA.Replace(":", "").Replace("-", "")) Then
                        If Not FindUtils.Is0OrEmpty(Year) Then
                            If FilmYear = Year OrElse CInt(Year) = CInt(FilmYear) + 1 Then
                                FilmFound = FilmLink
                                Return FilmFound
                            End If
                        End If
                    End If
                Next
            End If
        Next

        ' Reached only when no year-checked match returned early; ChosenLink is set only on the
        ' no-Year path.
        If (Not String.IsNullOrEmpty(ChosenLink)) Then
            FilmFound = ChosenLink
        Else
            FilmFound = String.Empty
        End If
        Return FilmFound
    End Function

End Class
