' Finds a film's page on the Kinopoisk site through a web search and fills poster, user grade,
' parental rating, runtime and photo strip from it. SearchFilm builds a search URL.
' FindKinopoiskFilm, or FindKinopoiskFilmWithGoogle when Google is available, picks the result
' whose name and year fit the criteria. KinopoiskWeb2FindInfo then reads that page. Both the
' search and the parsing switch on FindUtils.IsGoogleDead, which selects the search engine and the
' result layout to expect. Every stage swallows exceptions, so a failure leaves the inherited
' fields unchanged.
Imports System.Text.RegularExpressions

Public Class Kinopoisk
    Inherits SearchEngine


    Sub New(ByVal SC As Film.FilmSearchCriteria)
        MyBase.New(SC)
    End Sub

    Public Overrides ReadOnly Property Source() As EnumSource
        Get
            Return EnumSource.Kinopoisk
        End Get
    End Property

    Public Overrides Sub SearchFilm()
        Try
            ' Google query limited to the Kinopoisk site; the quoted film name is appended below.
            BaseUrl = "https://www.google.com/search?hl=iw&q=site:www.kinopoisk.ru+"
            Dim FilmName As String = SearchName
            FilmName = ReplaceSymbolsAndFixName(FilmName)

            ' When Google is unavailable the search moves to Yandex, which takes the site as a
            ' trailing term and spaces as %20 rather than +.
            If FindUtils.IsGoogleDead Then
                BaseUrl = "http://yandex.ru/search/?text="
                EndOfUrl = "%20www.kinopoisk.ru%2Ffilm"
                FilmName = FilmName.Replace("+", "%20")
            End If

            'Search with specific name
            Html = FindUtils.GetHtml(BaseUrl & Chr(34) & FilmName & Chr(34) & EndOfUrl)
            Dim WebSource As String = String.Empty
            ' An empty page yields an empty Link, which triggers the retry with WebName.
            Link = If(Not String.IsNullOrEmpty(Html), FindKinopoiskFilm(Html), String.Empty)

            'Seach with web name alternative
            If String.IsNullOrEmpty(Link) Then
                If Not String.IsNullOrEmpty(WebName) Then
                    FilmName = ReplaceSymbolsAndFixName(WebName)
                    Html = FindUtils.GetHtml(BaseUrl & Chr(34) & FilmName & Chr(34) & EndOfUrl)
                    Link = If(Not String.IsNullOrEmpty(Html), FindKinopoiskFilm(Html), String.Empty)
                End If
            End If

            If Not String.IsNullOrEmpty(Link) Then
                If Not Link.Contains("://") Then Link = "https://" & Link
                WebSource = FindUtils.GetSource(Link)
            End If

            If Not String.IsNullOrEmpty(WebSource) Then
                KinopoiskWeb2FindInfo(Link, WebSource)
            End If

        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Scans search results for the first link whose title matches SearchName or WebName and whose
    ''' year is within one of the wanted year. Returns an empty string when nothing fits or when a
    ''' result raises an exception.
    ''' </summary>
    Private Function FindKinopoiskFilm(ByVal WebSource As String) As String
        Try
            Dim Link As String = String.Empty
            Dim FilmName As String = String.Empty
            Dim Year As String = ""

            Dim regex As Regex
            Dim nextYear As String
            Dim previousYear As String

            If FindUtils.IsGoogleDead Then
                ' Line feeds and bold tags are removed first so the regex can span a whole result
                ' and markup does not split the captured year.
                WebSource = FindUtils.RemoveLineFeedsFrom(WebSource)
                WebSource = WebSource.Replace("<b>", "").Replace("</b>", "")
                regex = New Regex("title-link.*?(?<Link>http://www.kinopoisk.ru/film/[0-9]*).*?, (?<Year>[0-9]{4})\)", RegexOptions.IgnoreCase Or RegexOptions.Compiled)
            Else
                ' With Google available, the dictionary-based parser below is used instead.
                Return FindKinopoiskFilmWithGoogle(WebSource)
            End If

            Dim matchCollection As MatchCollection = regex.Matches(WebSource)

            For j As Integer = 0 To matchCollection.Count - 1
                Try
                    Link = matchCollection.Item(j).Groups("Link").ToString
                    If Link.Contains("https://www.kinopoisk.ru/film/") AndAlso Link.Contains("&amp;") Then
                        ' Cuts the link at the first &amp;, dropping the query text that follows
                        ' it.
                        Link = Link.Substring(Link.IndexOf("https://www.kinopoisk.ru/film/"), Link.IndexOf("&amp;") - Link.IndexOf("https://www.kinopoisk.ru/film/"))
                    End If

                    If Not String.IsNullOrEmpty(Link) And Link.Contains("/film/") Then
                        Link = Link.TrimEnd("+"c)

                        If FindUtils.IsGoogleDead Then
                            ' Name and year are re-read from the whole matched result text, where
                            ' they are expected as "(Name, 1999".
                            regex = New Regex("tab.*\((?<Name>.*?), (?<Year>[0-9]{4})", RegexOptions.IgnoreCase Or RegexOptions.Compiled)
                            Dim lmatch As Match = regex.Match(matchCollection.Item(j).Value)
                            FilmName = lmatch.Groups("Name").ToString
                            Year = lmatch.Groups("Year").ToString

                        Else
                            regex = New Regex("\((?<Year>[0-9]{4}).*?— (?<Name>.*?)\.", RegexOptions.IgnoreCase Or RegexOptions.Compiled)
                            Dim lmatch As Match = regex.Match(matchCollection.Item(j).Groups("Name").ToString)
                            FilmName = lmatch.Groups("Name").ToString
                            Year = lmatch.Groups("Year").ToString

                        End If

                        FilmName = FilmName.Replace("+", " ")
                        ' Strips highlight tags, an "IMDb - " prefix and the first remaining <...>
                        ' tag so the name can be compared as plain text.
                        FilmName = FilmName.Replace("<em>", "").Replace("</em>", "").Replace("IMDb - ", "").TrimEnd(" "c)
                        FilmName = FilmName.Replace("<b>", "").Replace("</b>", "")
                        If FilmName.Contains("<") AndAlso FilmName.Contains(">") Then
                            FilmName = FilmName.Remove(FilmName.IndexOf("<"), FilmName.IndexOf(">") + 1 - FilmName.IndexOf("<"))
                        End If
                        FilmName = FindUtils.CleanName(FilmName)
                        FilmName = FilmName.Replace(Chr(194), "-").Replace(Chr(183), "")
                        FilmName = FilmName.TrimStart(" "c)
                        ' A closing parenthesis with no opening one marks trailing text, so the
                        ' name is cut there; e.g. "Heat) 1995" becomes "Heat".
                        If (FilmName.Contains(")") AndAlso Not FilmName.Contains("(")) Then
                            FilmName = FilmName.Substring(0, FilmName.IndexOf(")"))
                        End If

                        If Not SearchName.Contains(",") Then FilmName = FilmName.Replace(",", "") 'root is "rid, le"
                        ' A year not starting with 1 or 2 is treated as unknown, and an unknown
                        ' year is accepted by the checks below.
                        If Not Year.StartsWith("1") AndAlso Not Year.StartsWith("2") Then Year = ""

                        Try
                            ' A year off by one either way also counts as a match: for Me.Year
                            ' "2010", nextYear is "2011" and previousYear is "2009". If Me.Year is
                            ' not numeric, CInt throws and both stay empty.
                            nextYear = (CInt(Me.Year) + 1).ToString
                        Catch
                            nextYear = String.Empty
                        End Try
                        Try
                            previousYear = (CInt(Me.Year) - 1).ToString
                        Catch
                            previousYear = String.Empty
                        End Try

                        ' Names are compared as they stand and again with colons and hyphens
                        ' removed, so a name that differs only by those marks is also tried.
                        If FindUtils.AreTheSame(FilmName, SearchName) OrElse FindUtils.AreTheSame(FilmName.Replace(":", "").Replace("-", ""), SearchName.Replace(":", "").Replace("-", "")) Then
                            If Me.Year = Year OrElse String.IsNullOrEmpty(Year) OrElse Year = nextYear OrElse Year = previousYear Then
                                Return Link
                            Else
                                ' A wanted year of "0" accepts the link whatever year the result
                                ' shows.
                                If Me.Year = "0" Then
                                    Return Link
                                End If
                            End If
                        Else
                            ' WebName is tried only when SearchName fails, with the same name and
                            ' year rules.
                            If Not String.IsNullOrEmpty(WebName) Then
                                If FindUtils.AreTheSame(FilmName, WebName) OrElse FindUtils.AreTheSame(FilmName.Replace(":", "").Replace("-", ""), WebName.Replace(":", "").Replace("-", "")) Then
                                    If Me.Year = Year OrElse String.IsNullOrEmpty(Year) OrElse Year = nextYear OrElse Year = previousYear Then

                                        Return Link
                                    Else
                                        If Me.Year = "0" Then
                                            Return Link
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    End If

                Catch ex As Exception
                    ' An exception on any result abandons the remaining results, and the function
                    ' returns an empty string.
                    Exit For
                End Try
            Next

        Catch ex As Exception
        End Try

        Return String.Empty
    End Function

    ''' <summary>
    ''' Uses FindUtils.GetKinopoiskResults, whose keys are used as result titles and values as URLs.
    ''' Returns the first Kinopoisk URL whose title matches SearchName, WebName, or SearchName
    ''' without colons and hyphens. Unlike the other parser, it applies no year check.
    ''' </summary>
    Private Function FindKinopoiskFilmWithGoogle(ByVal WebSource As String) As String
        Try

            Dim GoogleResults As Dictionary(Of String, String) = FindUtils.GetKinopoiskResults(WebSource)
            For Each kvPair As KeyValuePair(Of String, String) In GoogleResults
                Try
                    If kvPair.Value.Contains("kinopoisk") Then
                        Dim FilmName As String = kvPair.Key
                        If FindUtils.AreTheSame(FilmName, SearchName) OrElse FindUtils.AreTheSame(FilmName, WebName) OrElse FindUtils.AreTheSame(FilmName.Replace(":", "").Replace("-", ""), SearchName.Replace(":", "").Replace("-", "")) Then
                            If kvPair.Value.StartsWith("http://") OrElse kvPair.Value.StartsWith("https://") Then Return kvPair.Value Else Return "http://" & kvPair.Value
                        End If
                    End If
                Catch ex As Exception
                    Exit For
                End Try
            Next

        Catch ex As Exception
        End Try
        Return String.Empty
    End Function

    ''' <summary>
    ''' Accepts the page only if its year is empty, equal to Year, or one away from it. It then
    ''' fills poster, grade, parental rating and runtime, and fetches the /stills/ subpage for the
    ''' photo strip. Returns True in every case, including a rejected year.
    ''' </summary>
    Private Function KinopoiskWeb2FindInfo(ByVal Link As String, ByVal UrlContent As String) As Boolean
        Dim FoundYear As String = FindUtils.FindYear(EnumSource.Kinopoisk, UrlContent)
        If Not FoundYear.StartsWith("1") AndAlso Not FoundYear.StartsWith("2") Then FoundYear = ""
        Dim nextYear As String
        Dim previousYear As String

        Try
            nextYear = (CInt(Year) + 1).ToString
        Catch
            nextYear = String.Empty
        End Try
        Try
            previousYear = (CInt(Year) - 1).ToString
        Catch
            previousYear = String.Empty
        End Try

        If FoundYear = Year OrElse String.IsNullOrEmpty(FoundYear) OrElse FoundYear = nextYear OrElse FoundYear = previousYear Then
            Me.Pic = FindUtils.FindPoster(EnumSource.Kinopoisk, UrlContent)
            Me.Users = Me.FindUsers(UrlContent)
            Me.Parental = FindUtils.FindParentalRating(EnumSource.Kinopoisk, UrlContent)
            Me.Time = FindUtils.FindRuntime(EnumSource.Kinopoisk, UrlContent)
            ' The stills are read from a separate page below the film URL, so a second request is
            ' made.
            Link = Link + "/stills/"
            UrlContent = FindUtils.GetHtml(Link)
            Me.PhotoStrip = FindUtils.FindPhotoStrip(EnumSource.Kinopoisk, UrlContent, "")
        End If
        Return True
    End Function

    ''' <summary>
    ''' Turns the site's user score into a letter grade. The parsed number is halved and placed into
    ''' thirteen bands of about 0.38 each, up to 5. E.g. 7.4 becomes 3.7, which falls in 3.42 to 3.8
    ''' and returns "B". An unparsable score leaves i at 0, and a result above 5 fits no band; both
    ''' return an empty string.
    ''' </summary>
    Private Function FindUsers(UrlContent As String) As String
        Dim i As Double = 0
        Double.TryParse(FindUtils.FindUsers(EnumSource.Kinopoisk, UrlContent), i)
        i = i / 2
        If i <> 0 Then
            Select Case i
                Case 0 To 0.38
                    Return "F"
                Case 0.39 To 0.76
                    Return "F+"
                Case 0.77 To 1.14
                    Return "D-"
                Case 1.15 To 1.52
                    Return "D"
                Case 1.53 To 1.9
                    Return "D+"
                Case 1.91 To 2.28
                    Return "C-"
                Case 2.29 To 2.66
                    Return "C"
                Case 2.67 To 3.04
                    Return "C+"
                Case 3.05 To 3.42
                    Return "B-"
                Case 3.42 To 3.8
                    Return "B"
                Case 3.81 To 4.18
                    Return "B+"
                Case 4.19 To 4.56
                    Return "A-"
                Case 4.57 To 5
                    Return "A"
            End Select
        End If
        Return ""
    End Function


End Class
