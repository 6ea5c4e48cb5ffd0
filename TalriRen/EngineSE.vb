' Two search engines built on SearchEngine, each reporting its source through Source and doing its
' work in SearchFilm. TheMovieSite turns Year into NameYear, sets a search BaseUrl and calls the
' inherited GetLink; if that leaves a Link, it passes the page text to FindUtils.FindPlot to fill
' Plot. FindTheMovieSiteFilm takes result HTML, tests up to three candidate links and returns the
' first whose cleaned title matches SearchName, WebName or an AlternativeName. YouTubeSE overrides
' GetLink so that each query's result page goes through FindTrailer, which ranks the results and
' sets TrailerLink. SearchFilm has to set OrginalName, and GetLink has to set pFilmName, before
' FindTrailer reads them.
Imports HtmlAgilityPack
Imports WatTmdb
Imports WatTmdb.V3

#Region "TheMovieSite"
''' <summary>
''' Search engine that takes plot text from the page whose link the inherited GetLink finds.
''' </summary>
Public Class TheMovieSite
    Inherits SearchEngine

#Region " Constructors "

    Public Sub New(ByVal SC As Film.FilmSearchCriteria)
        MyBase.New(SC)
    End Sub

#End Region

#Region " Properties & Fields "

    Public Overrides ReadOnly Property Source As EnumSource
        Get
            Return EnumSource.TheMovieSite
        End Get
    End Property

#End Region

#Region " Methods "

    ''' <summary>
    ''' Any exception is swallowed, so a failed search leaves Plot as it was.
    ''' </summary>
    Public Overrides Sub SearchFilm()
        Dim HtmlContent As String
        Try
            Dim intyear As Integer
            Dim stryear As String = Year
            ' TryParse leaves intyear at 0 when Year is not numeric, so an empty or malformed Year
            ' gives NameYear = 0.
            Integer.TryParse(stryear, intyear)
            NameYear = intyear
            BaseUrl = "https://www.google.com/search?hl=iw&q=site:www.moviesite.co.za+"
            ' Both optional flags are off for this source: no "+" to "%20" replacement and no
            ' text-number conversion.
            GetLink(EnumSource.TheMovieSite, False, False)
            ' HtmlContent starts empty, so when GetLink sets no Link, FindPlot is never called.
            HtmlContent = String.Empty
            If String.IsNullOrEmpty(Link) = False Then
                HtmlContent = FindUtils.GetHtml(Link)
            End If
            If (String.IsNullOrEmpty(HtmlContent) = False) Then TheMovieSiteWeb2FindInfo(HtmlContent)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Returns the matching result link, or an empty string when no candidate among the first three
    ''' matches or parsing fails.
    ''' </summary>
    Public Overrides Function FindTheMovieSiteFilm(ByVal WebSource As String) As String
        Dim inumber As Integer
        Dim tmpLink As String
        Dim tmpTitle As String

        tmpLink = String.Empty
        tmpTitle = String.Empty

        Try
            ' Removes these markup fragments first so that the title search below sees simpler
            ' text.
            WebSource = WebSource.Replace("')"">", "")
            WebSource = WebSource.Replace("(this", "")

            ' At most three result links are examined.
            For inumber = 0 To 2
                Try
                    tmpLink = Finds.Find(WebSource, "http://www.moviesite.co.za", "http", "&amp;", 0, 0, 0)
                    If String.IsNullOrEmpty(tmpLink) = False Then
                        ' WebSource is cut to start at this candidate, so the title search reads
                        ' this result's own title.
                        WebSource = WebSource.Remove(0, WebSource.IndexOf(tmpLink))
                        tmpTitle = Finds.Find(WebSource, "ltr"">", ">", "</span>", 0, 1, 1)
                        ' When the title carries the site's branding, that text is stripped and
                        ' the title is cut to its first "<b>". Remove throws when IndexOf returns
                        ' -1; the exception is swallowed and the title is kept.
                        If tmpTitle.ToLower.Contains("moviesite") Then
                            tmpTitle = tmpTitle.Replace("The <b>Moviesite</b> - ", "").Replace( _
                                "The <b>MovieSite</b>", "").Replace("www.<b>moviesite</b>.co.za", "").Replace( _
                                                                    " - ", "")
                            Try
                                tmpTitle = tmpTitle.Remove(0, tmpTitle.IndexOf("<b>"))
                            Catch ex As Exception
                            End Try
                        End If
                        ' Drops everything from the first "(" onward, e.g. "Alien (1979)" becomes
                        ' "Alien ", and the TrimEnd below removes the trailing space.
                        If tmpTitle.Contains("(") Then tmpTitle = tmpTitle.Substring(0, tmpTitle.IndexOf("("))
                        If tmpTitle.Contains("â€") Then
                            Try
                                tmpTitle = tmpTitle.Remove(0, tmpTitle.IndexOf("â€") + 3)
                            Catch ex As Exception
                            End Try
                        End If
                        tmpTitle = tmpTitle.Replace("<em>", "").Replace("</em>", "").Replace("IMDb - ", "").TrimEnd(New Char() {" "c})
                        tmpTitle = tmpTitle.Replace("<b>", "").Replace("</b>", "")
                        ' Removes one leftover tag, from the first "<" to the first ">" inclusive.
                        ' For "A<i>B", Remove(1, 3) gives "AB".
                        If tmpTitle.Contains("<") AndAlso tmpTitle.Contains(">") Then _
                            tmpTitle = tmpTitle.Remove(tmpTitle.IndexOf("<"), tmpTitle.IndexOf(">") + 1 - tmpTitle.IndexOf("<"))
                        tmpTitle = FindUtils.CleanName(tmpTitle)
                        tmpTitle = tmpTitle.Replace(Chr(194), "-").Replace(Chr(183), "")
                        tmpTitle = tmpTitle.TrimStart(New Char() {" "c})
                        tmpTitle = tmpTitle.Replace(".html", "")
                        ' Commas are dropped unless the search name has one. Likewise, hyphens
                        ' become spaces only when the search name has none.
                        If SearchName.Contains(",") = False Then tmpTitle = tmpTitle.Replace(",", "")
                        If tmpTitle.Contains("-") = True AndAlso SearchName.Contains("-") = False Then _
                            tmpTitle = tmpTitle.Replace("-", " ")
                        tmpTitle = tmpTitle.Replace(".html", "")
                        ' Matching runs in order: SearchName, then WebName, then each
                        ' AlternativeName. Each name is compared as is and again with ":" and "-"
                        ' removed, and the first match returns tmpLink.
                        If FindUtils.AreTheSame(tmpTitle, SearchName) OrElse FindUtils.AreTheSame(tmpTitle.Replace(":", "").Replace("-", ""), SearchName.Replace(":", "").Replace("-", "")) Then
                            FindTheMovieSiteFilm = tmpLink
                            Return FindTheMovieSiteFilm
                        ElseIf String.IsNullOrEmpty(WebName) = False Then
                            If FindUtils.AreTheSame(tmpTitle, WebName) OrElse _
                                FindUtils.AreTheSame(tmpTitle.Replace(":", "").Replace("-", ""), WebName.Replace(":", "").Replace("-", "")) Then
                                FindTheMovieSiteFilm = tmpLink
                                Return FindTheMovieSiteFilm
                            End If
                        End If
                        If AlternativeName.Count <> 0 Then
                            For Each m As String In AlternativeName
                                If FindUtils.AreTheSame(tmpTitle, m) OrElse _
                                    FindUtils.AreTheSame(tmpTitle.Replace(":", "").Replace("-", ""), m.Replace(":", "").Replace("-", "")) Then
                                    FindTheMovieSiteFilm = tmpLink
                                    Return FindTheMovieSiteFilm
                                End If
                            Next
                        End If
                    End If
                    ' Moves WebSource past the current result so the next pass finds a different
                    ' link.
                    WebSource = WebSource.Remove(0, 20)
                    WebSource = WebSource.Remove(0, WebSource.IndexOf(tmpLink) + 20)
                Catch ex As Exception
                    ' After a failure the same advance is tried; if it fails too, the loop stops.
                    Try
                        WebSource = WebSource.Remove(0, 20)
                        WebSource = WebSource.Remove(0, WebSource.IndexOf(tmpLink) + 20)
                    Catch
                        Exit For
                    End Try
                End Try
            Next
        Catch ex As Exception
        End Try
        Return String.Empty
    End Function

    ''' <summary>
    ''' Plot comes from FindUtils.FindPlot applied to the downloaded page text.
    ''' </summary>
    Private Sub TheMovieSiteWeb2FindInfo(ByVal UrlContent As String)
        Plot = FindUtils.FindPlot(EnumSource.TheMovieSite, UrlContent)
    End Sub

#End Region

End Class
#End Region

#Region "YouTube"
''' <summary>
''' Search engine that looks for a trailer among video search results and stores its code in
''' TrailerLink.
''' </summary>
Public Class YouTubeSE
    Inherits SearchEngine


#Region " Constructors "

    Public Sub New(ByVal SC As Film.FilmSearchCriteria)
        MyBase.New(SC)
    End Sub

#End Region

#Region " Properties & Fields "

    Public Overrides ReadOnly Property Source As EnumSource
        Get
            Return EnumSource.YouTube
        End Get
    End Property
    ''' <summary>
    ''' SearchName as it was when SearchFilm started; FindTrailer uses it for title matching and for
    ''' its word count.
    ''' </summary>
    Dim OrginalName As String = String.Empty
    ''' <summary>
    ''' Query form of the current name, built by GetLink and read by FindTrailer through
    ''' ReplaceToSymbols.
    ''' </summary>
    Dim pFilmName As String = String.Empty

#End Region

#Region " Methods "

    ''' <summary>
    ''' Tries the "+official+trailer" suffix first and falls back to "+movie+trailer" only when no
    ''' trailer was found.
    ''' </summary>
    Public Overrides Sub SearchFilm()
        Dim tmpLink As String = String.Empty
        Try
            BaseUrl = "http://www.youtube.com/results?search_query="
            EndOfUrl = "+official+trailer"
            ' Must be set before GetLink, because FindTrailer reads OrginalName.
            OrginalName = SearchName
            GetLink(EnumSource.YouTube, False, True)
            If String.IsNullOrEmpty(TrailerLink) Then
                EndOfUrl = "+movie+trailer"
                GetLink(EnumSource.YouTube, False, True)
            End If

        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Runs up to four queries: name with year, name alone, then WebName with year and WebName
    ''' alone. Each query except the first runs only while TrailerLink is still empty.
    ''' </summary>
    Public Overrides Sub GetLink(ByVal source As EnumSource, Optional ByVal ReplacePlusToHtml As Boolean = False, Optional ByVal ReplaceTextNumbersToNumbers As Boolean = False)
        pFilmName = SearchName
        ' E.g. "Fast & Furious: Hobbs" becomes "Fast and Furious Hobbs" before symbol fixing.
        pFilmName = pFilmName.Replace(" & ", " and ").Replace(":", "")
        If ReplaceTextNumbersToNumbers Then pFilmName = FindUtils.ReplaceTextNumbersToNumbers(pFilmName)
        pFilmName = ReplaceSymbolsAndFixName(pFilmName)
        ' IIf evaluates both branches and returns Object, which is assigned back to the String.
        pFilmName = IIf(ReplacePlusToHtml, pFilmName.Replace("+", "%20"), pFilmName)
        ' The year is added to the query only when Year has exactly four characters.
        If Year.Length = 4 Then
            Html = FindUtils.GetHtml(BaseUrl & pFilmName & "+" & Year & EndOfUrl)
            FindTrailer(Html)
        End If
        ' The name-only query is skipped for names shorter than four characters.
        If String.IsNullOrEmpty(TrailerLink) AndAlso pFilmName.Length >= 4 Then
            Html = FindUtils.GetHtml(BaseUrl & pFilmName & EndOfUrl)
            FindTrailer(Html)
        End If

        ' The WebName pass runs only when WebName differs from SearchName, so the same queries are
        ' not repeated.
        If String.IsNullOrEmpty(TrailerLink) AndAlso Not String.IsNullOrEmpty(WebName) AndAlso SearchName <> WebName Then
            pFilmName = WebName.Replace(" & ", " and ").Replace(":", "")
            If ReplaceTextNumbersToNumbers Then pFilmName = FindUtils.ReplaceTextNumbersToNumbers(pFilmName)
            pFilmName = ReplaceSymbolsAndFixName(pFilmName)
            pFilmName = IIf(ReplacePlusToHtml, pFilmName.Replace("+", "%20"), pFilmName)
            If Year.Length = 4 Then
                Html = FindUtils.GetHtml(BaseUrl & pFilmName & "+" & Year & EndOfUrl)
                FindTrailer(Html)
            End If
            If String.IsNullOrEmpty(TrailerLink) AndAlso pFilmName.Length >= 4 Then
                Html = FindUtils.GetHtml(BaseUrl & pFilmName & EndOfUrl)
                FindTrailer(Html)
            End If

        End If
    End Sub


    ''' <summary>
    ''' Keeps two candidates. tmpLink wins at once when rebuilt as an embed address on an Exit For
    ''' path. tmpLinkOfficial keeps the first looser match. The result prefers the former, then the
    ''' latter, then empty, and is stored in TrailerLink.
    ''' </summary>
    Private Function FindTrailer(ByVal WebSource As String) As String
        Dim aryLinkResults As New ArrayList
        Dim tmpTitle As String = String.Empty
        Dim tmpViews As String = String.Empty
        Dim tmpLink As String = String.Empty
        Dim tmpYear As String = String.Empty
        Dim tmpLinkOfficial As String = String.Empty
        ' Word count of OrginalName, e.g. "Blade Runner" gives 2; the rule further down skips
        ' two-word names.
        Dim tmpWords As Integer = OrginalName.Split(New Char() {" "c}).Length
        Dim pFilmName2 As String = ReplaceToSymbols(pFilmName)
        aryLinkResults = FindUtils.GetYouTubeResults(WebSource)
        For i As Integer = 0 To aryLinkResults.Count - 1
            tmpTitle = CType(aryLinkResults(i), FindUtils.LinkResult).Title
            tmpViews = CType(aryLinkResults(i), FindUtils.LinkResult).Views
            tmpLink = CType(aryLinkResults(i), FindUtils.LinkResult).Link
            tmpYear = CType(aryLinkResults(i), FindUtils.LinkResult).Year

            ' Results with 1000 views or fewer are ignored entirely.
            If CInt(tmpViews) > 1000 Then
                ' Strong title patterns are checked only on the first four results (i from 0 to
                ' 3).
                If i <= 3 Then 'Prioritize first results
                    If tmpTitle.ToLower.Contains(OrginalName.ToLower & " official") OrElse tmpTitle.ToLower.Contains(pFilmName2.ToLower & " official") OrElse _
                        tmpTitle.ToLower.Contains(pFilmName2.ToLower & " - official") OrElse tmpTitle.ToLower.Contains(pFilmName2.ToLower & " trailer official") OrElse _
                        tmpTitle.ToLower.Contains(pFilmName2.ToLower & " - trailer ufficiale") OrElse tmpTitle.ToLower.Contains(pFilmName2.ToLower & " - deutscher trailer") OrElse _
                    tmpTitle.ToLower.Contains(pFilmName2.ToLower & " anteprima") OrElse tmpTitle.ToLower.Contains(pFilmName2.ToLower & " bande annonce") OrElse _
                    tmpTitle.ToLower.Contains("official trailer " & pFilmName2.ToLower) OrElse tmpTitle.ToLower.Contains("official trailer for " & pFilmName2.ToLower.Replace(".", "")) OrElse _
                    tmpTitle.ToLower.Replace(":", "").Replace("the ", "").Replace("'", "").Contains(pFilmName2.ToLower.Replace("the ", "").Replace("'", "") & " theatrical") OrElse
                    tmpTitle.ToLower.Replace(":", "").Replace("the ", "").Replace("'", "").Replace("l oro", "loro").Contains(pFilmName2.ToLower.Replace("the ", "").Replace("'", "").Replace("l oro", "loro") & " - trailer ufficiale") Then
                        ' A strong match with an empty link is skipped; otherwise its embed
                        ' address ends the search.
                        If String.IsNullOrEmpty(tmpLink) Then Continue For
                        tmpLink = "http://www.youtube.com/v/" & tmpLink & "?modestbranding=1&HD=1&fs=1&rel=0&controls=0&version=3&showinfo=0&autoplay=1"
                        Exit For
                    End If
                End If
                ' A title with the name plus a generic trailer word fills the fallback slot only
                ' if it is still empty.
                If tmpTitle.ToLower.Contains(OrginalName.ToLower) OrElse tmpTitle.ToLower.Contains(SearchName.ToLower) Then
                    If tmpTitle.ToLower.Contains("movie trailer") OrElse tmpTitle.ToLower.Contains("film trailer") OrElse _
                        tmpTitle.ToLower.Contains("official promo") OrElse tmpTitle.ToLower.Contains("bande annonce") OrElse _
                        tmpTitle.ToLower.Contains("ufficiale") OrElse tmpTitle.ToLower.Contains(" anteprima") Then
                        If String.IsNullOrEmpty(tmpLinkOfficial) Then
                            If String.IsNullOrEmpty(tmpLink) OrElse String.IsNullOrEmpty(tmpLinkOfficial) = False Then Continue For
                            tmpLinkOfficial = "http://www.youtube.com/v/" & tmpLink & "?modestbranding=1&HD=1&fs=1&rel=0&controls=0&version=3&showinfo=0&autoplay=1"
                            Continue For
                        End If
                    End If
                End If
                ' Applies only to names of at least 15 characters, comparing with " e o " written
                ' as " eo ".
                If OrginalName.Length >= 15 AndAlso tmpTitle.ToLower.Contains(OrginalName.ToLower.Replace(" e o ", " eo ")) Then
                    If tmpTitle.ToLower.Contains("trailer") OrElse tmpTitle.ToLower.Contains("bande annonce") OrElse _
                        tmpTitle.ToLower.Contains("ufficiale") OrElse tmpTitle.ToLower.Contains("deutscher trailer") OrElse tmpTitle.ToLower.Contains(" anteprima") Then
                        If String.IsNullOrEmpty(tmpLink) OrElse String.IsNullOrEmpty(tmpLinkOfficial) = False Then Continue For
                        tmpLinkOfficial = "http://www.youtube.com/v/" & tmpLink & "?modestbranding=1&HD=1&fs=1&rel=0&controls=0&version=3&showinfo=0&autoplay=1"
                        Continue For
                    End If
                End If
                If FindUtils.AreContains(tmpTitle.ToLower.Replace(" - ", " ").Replace(" trailer", ""), OrginalName.ToLower.Replace(" - ", " ")) Then
                    If tmpTitle.ToLower.Contains("trailer") OrElse tmpTitle.ToLower.Contains("bande annonce") OrElse _
                        tmpTitle.ToLower.Contains("ufficiale") OrElse tmpTitle.ToLower.Contains("deutscher trailer") OrElse tmpTitle.ToLower.Contains(" anteprima") Then
                        ' Teasers, titles starting with "the" and two-word names are excluded from
                        ' this rule.
                        If tmpTitle.ToLower.Contains("teaser") = False AndAlso tmpTitle.ToLower.StartsWith("the") = False AndAlso tmpWords <> 2 Then
                            If String.IsNullOrEmpty(tmpLink) OrElse String.IsNullOrEmpty(tmpLinkOfficial) = False Then Continue For
                            tmpLinkOfficial = "http://www.youtube.com/v/" & tmpLink & "?modestbranding=1&HD=1&fs=1&rel=0&controls=0&version=3&showinfo=0&autoplay=1"
                            Continue For
                        End If
                    End If
                End If
                ' For series, an intro or preview whose title contains the name is taken at once.
                If IsSeries AndAlso tmpTitle.ToLower.Contains(OrginalName.ToLower) Then
                    If tmpTitle.ToLower.Contains("intro") OrElse tmpTitle.ToLower.Contains("preview") Then
                        If String.IsNullOrEmpty(tmpLink) Then Continue For
                        tmpLink = "http://www.youtube.com/v/" & tmpLink & "?modestbranding=1&HD=1&fs=1&rel=0&controls=0&version=3&showinfo=0&autoplay=1"
                        Exit For
                    End If
                End If

                ' Loose containment alone is enough for names of 40 or more characters.
                If FindUtils.AreContains(tmpTitle.ToLower.Replace(" - ", " ").Replace(" trailer", ""), OrginalName.ToLower.Replace(" - ", " ")) AndAlso OrginalName.Length >= 40 Then
                    If String.IsNullOrEmpty(tmpLink) = False AndAlso String.IsNullOrEmpty(tmpLinkOfficial) Then
                        tmpLinkOfficial = "http://www.youtube.com/v/" & tmpLink & "?modestbranding=1&HD=1&fs=1&rel=0&controls=0&version=3&showinfo=0&autoplay=1"
                    End If
                ElseIf FindUtils.ReplaceNumbersToText(tmpTitle).ToLower.Contains(FindUtils.ReplaceNumbersToText(OrginalName).ToLower) AndAlso tmpTitle.ToLower.Contains("trailer") Then
                    If String.IsNullOrEmpty(tmpLink) = False AndAlso String.IsNullOrEmpty(tmpLinkOfficial) Then
                        tmpLinkOfficial = "http://www.youtube.com/v/" & tmpLink & "?modestbranding=1&HD=1&fs=1&rel=0&controls=0&version=3&showinfo=0&autoplay=1"
                    End If
                Else
                    ' A non-matching result becomes the fallback only when it is the very first
                    ' result and its year equals Year.
                    If i = 0 AndAlso tmpYear = Year Then
                        If tmpTitle.ToLower.Contains(OrginalName.ToLower) OrElse tmpTitle.ToLower.Contains(SearchName.ToLower) Then
                            If String.IsNullOrEmpty(tmpLink) OrElse String.IsNullOrEmpty(tmpLinkOfficial) = False Then Continue For
                            tmpLinkOfficial = "http://www.youtube.com/v/" & tmpLink & "?modestbranding=1&HD=1&fs=1&rel=0&controls=0&version=3&showinfo=0&autoplay=1"
                            Continue For
                        End If
                    End If
                    ' Clears tmpLink so that a non-matching result is not picked up after the
                    ' loop.
                    tmpLink = String.Empty
                    Continue For
                End If
            End If
        Next

        ' tmpLink becomes an embed address only on the two Exit For paths; otherwise it holds the
        ' last result's raw Link or nothing, and the "youtube" check decides whether it beats the
        ' fallback.
        If Not String.IsNullOrEmpty(tmpLink) AndAlso tmpLink.Contains("youtube") Then
            TrailerLink = FindUtils.GetCode(tmpLink, "250", "145")
        Else
            If Not String.IsNullOrEmpty(tmpLinkOfficial) Then
                TrailerLink = FindUtils.GetCode(tmpLinkOfficial, "250", "145")
            Else
                TrailerLink = String.Empty
            End If
        End If

        ' GetLink ignores this return value and reads TrailerLink instead.
        Return TrailerLink
    End Function

#End Region
End Class
#End Region
