''' <summary>
''' Scrapes Amazon's movies-and-TV search for a film and fills the inherited result properties with
''' runtime, parental rating, user rating, comments and recommendations. SearchFilm sets the search
''' URL pieces, calls GetLink, downloads the chosen page and passes its HTML to AmazonFindInfo.
''' AmazonFindInfo dispatches to small helpers, each of which hands the parsing to FindUtils with
''' EnumSource.Amazon. FindAmazonFilm picks the page link from a results page by comparing cleaned
''' titles against SearchName, WebName or AlternativeName within a year window around Year. Errors
''' in SearchFilm are swallowed, so a failed lookup leaves the properties as they were.
''' </summary>
Public Class Amazon
    Inherits SearchEngine

    Public Sub New(ByVal SC As Film.FilmSearchCriteria)
        MyBase.New(SC)
    End Sub

    Public Overrides ReadOnly Property Source() As EnumSource
        Get
            Return EnumSource.Amazon
        End Get
    End Property

    Public Overrides Sub SearchFilm()
        Try
            ' The query sits between the movies-tv search alias and a trailing "+DVD" term, and
            ' both pieces are assigned before GetLink is called.
            BaseUrl = "https://www.amazon.com/s/ref=nb_sb_noss_2?url=search-alias%3Dmovies-tv&field-keywords="
            EndOfUrl = "+DVD"
            GetLink(EnumSource.Amazon, False, False)
            Dim ResultHtml As String = String.Empty
            ' An empty Link means no result matched, so nothing is downloaded and ResultHtml stays
            ' empty, which also skips the parsing below.
            If Not String.IsNullOrEmpty(Link) Then
                UrlUri = New Uri(Link)
                ResultHtml = FindUtils.GetPageAsString(UrlUri)
            End If
            If Not String.IsNullOrEmpty(ResultHtml) Then
                AmazonFindInfo(ResultHtml)
            End If
        Catch ex As Exception
            ' if error occured, just return and try next scraper...
        End Try
    End Sub

    Private Function AmazonGetHtml(ByVal Link As String) As String
        Dim HtmlSearch As Uri = Nothing
        Dim USsource As String = ""

        ' A relative result path gets the site host prefixed, and a link that already contains the
        ' host is left alone.
        If Not Link.Contains("https://www.amazon.com") Then Link = "https://www.amazon.com" & Link
        ' If the string is still not a valid absolute URI, no request is made and the empty string
        ' is returned.
        If Uri.TryCreate(Link, UriKind.Absolute, HtmlSearch) Then USsource = FindUtils.GetPageAsString(HtmlSearch)
        Return USsource
    End Function

    Private Sub AmazonFindInfo(UrlContent As String)
        'Recommended

        If UrlContent.Contains("Customers Who Bought This Item Also Bought") OrElse UrlContent.Contains("Customers Who Viewed This Item Also Viewed") Then
            ' Recommendations, the full comment and the user rating are parsed only when the page
            ' shows one of the two "also bought/viewed" headings, while runtime and parental
            ' rating are read from every page.
            AmazonWeb2FindRecommended(UrlContent)
            If My.Settings.FindUserComments Then AmazonWeb2FindComments(UrlContent)
            AmazonWeb2FindUserRating(UrlContent)
        End If
        AmazonFindRuntime(UrlContent)
        AmazonFindParental(UrlContent)

        ' chercher commentaires dans la page Web    
        If My.Settings.FindUserComments Then
            ' The one-sentence comment is a fallback, used only when no full comment was found
            ' above.
            If String.IsNullOrEmpty(Comments) Then AmazonWeb2FindCommentSentence(UrlContent)
        End If
    End Sub

    Private Sub AmazonWeb2FindUserRating(UrlContent As String)
        Dim usersRating As String = String.Empty
        Try
            usersRating = FindUtils.FindUsers(EnumSource.Amazon, UrlContent)
            If Not String.IsNullOrEmpty(usersRating) Then
                ' Parsing with the invariant culture reads a dot decimal such as "4.5" the same
                ' way on any system locale, and a parse failure is swallowed, leaving Users
                ' unchanged.
                Users = FindUtils.Replace5RatingToLetter(Double.Parse(usersRating, System.Globalization.CultureInfo.InvariantCulture))
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub AmazonWeb2FindComments(UrlContent As String)
        Comments = FindUtils.FindUserComment(EnumSource.Amazon, UrlContent, SearchName, False)
    End Sub

    Private Sub AmazonWeb2FindCommentSentence(UrlContent As String)
        Comments = FindUtils.FindUserComment(EnumSource.Amazon, UrlContent, SearchName, True)
    End Sub

    Private Sub AmazonWeb2FindRecommended(UrlContent As String)
        Dim recommended As New ArrayList
        recommended = FindUtils.FindRecommended(EnumSource.Amazon, UrlContent)
        If Not IsNothing(recommended) Then
            If Not recommended.Count.Equals(0) Then
                ' FindRecommended returns an ArrayList of ArrayLists: element 0 goes to Recomended
                ' and element 1, when present, to RecomendedTxt. A null or empty result leaves
                ' both untouched.
                Recomended = DirectCast(recommended(0), ArrayList)
                If recommended.Count > 1 Then
                    RecomendedTxt = DirectCast(recommended(1), ArrayList)
                End If
            End If
        End If
    End Sub

    Private Sub AmazonFindRuntime(WebSource As String)
        Time = FindUtils.FindRuntime(EnumSource.Amazon, WebSource)
    End Sub

    Private Sub AmazonFindParental(WebSource As String)
        Parental = FindUtils.FindParentalRating(EnumSource.Amazon, WebSource)
    End Sub

    ''' <summary>
    ''' Returns the link of the first Amazon result whose cleaned title matches and whose year falls
    ''' in the window, and leaves that link in Link. When nothing matches, it clears Link and
    ''' returns an empty string.
    ''' </summary>
    Public Overrides Function FindAmazonFilm(ByVal UrlContent As String) As String
        Dim AmazonRes As New Dictionary(Of String, FindUtils.LinkResult)
        Dim n As String
        Dim name As String = String.Empty
        Dim siteYear As String = String.Empty
        Dim SName As String = SearchName
        Dim yearPlus1 As String = String.Empty
        Dim yearLess1 As String = String.Empty
        Dim yearLess2 As String = String.Empty
        AmazonRes = FindUtils.GetAmazonResults(UrlContent, False)
        For Each res As KeyValuePair(Of String, FindUtils.LinkResult) In AmazonRes
            name = res.Value.Title
            Link = res.Value.Link 'la page de ce film
            siteYear = res.Value.Year 'l'année affichée sur le site
            Try : yearPlus1 = (CInt(Year) + 1).ToString : Catch ex As Exception : yearPlus1 = String.Empty : End Try
            Try : yearLess1 = (CInt(Year) - 1).ToString : Catch ex As Exception : yearLess1 = String.Empty : End Try
            ' Accepted years run from two before to one after Year, so for Year "2005" the site
            ' year may be 2003, 2004, 2005 or 2006. A non-numeric Year makes all three neighbours
            ' empty, which leaves only the exact match.
            Try : yearLess2 = (CInt(yearLess1) - 1).ToString : Catch ex As Exception : yearLess2 = String.Empty : End Try

            'On enlève ce qu'il y a entre brackets dans le titre (souvent la période:"(1915-1990)" par exemple)
            If name.Contains(" [") Then name = name.Substring(0, name.IndexOf(" ["))

            ' Ampersands are brought to the search name's form: "&amp;" becomes "&" or "and"
            ' depending on which one SName uses, and " And" becomes " &" when SName uses " & ".
            If (name.Contains("&amp;")) AndAlso (SName.Contains("&")) Then
                name = name.Replace("&amp;", "&")
            ElseIf (name.Contains("&amp;")) AndAlso (SName.ToLower.Contains(" and")) Then
                name = name.Replace("&amp;", "and")
            ElseIf name.Contains(" And") AndAlso (SName.Contains(" & ")) Then
                name = name.Replace(" And", " &")
            End If
            ' A dash separator in the result title becomes a space unless the search name itself
            ' contains one.
            If (name.Contains(" - ")) AndAlso (Not SName.Contains(" - ")) Then
                name = name.Replace(" - ", " ")
            End If

            If (name.Contains("<span class=")) AndAlso (name.Contains("lrg bold")) Then
                name = name.Replace("<span class=""lrg bold"">", "")
            End If

            ' When the result title has a digit from 1 to 5, number words in the search name
            ' become digits, so "Rocky Two" turns into "Rocky 2". SName keeps this change for
            ' every later result.
            If name.Contains("1") OrElse name.Contains("2") OrElse name.Contains("3") OrElse name.Contains("4") OrElse name.Contains("5") Then
                SName = SName.Replace(" One", " 1")
                SName = SName.Replace(" Two", " 2")
                SName = SName.Replace(" Three", " 3")
                SName = SName.Replace(" Four", " 4")
                SName = SName.Replace(" Five", " 5")
            End If

            ' Each comparison is tried as is and again with colons and hyphens stripped from both
            ' sides.
            If FindUtils.AreTheSame(name, SName) OrElse FindUtils.AreTheSame(name.Replace(":", "").Replace("-", ""), SName.Replace(":", "").Replace("-", "")) Then
                ' When FindUtils.Is0OrEmpty(Year) holds, the site year is not checked at all.
                If FindUtils.Is0OrEmpty(Year) OrElse (Year = siteYear OrElse yearPlus1 = siteYear OrElse yearLess2 = siteYear OrElse yearLess1 = siteYear) Then
                    n = Link
                    Return n
                End If
            Else
                If Not String.IsNullOrEmpty(WebName) Then
                    If FindUtils.AreTheSame(name, WebName) OrElse FindUtils.AreTheSame(name.Replace(":", "").Replace("-", ""), WebName.Replace(":", "").Replace("-", "")) Then
                        If FindUtils.Is0OrEmpty(Year) OrElse (Year = siteYear OrElse yearPlus1 = siteYear OrElse yearLess2 = siteYear OrElse yearLess1 = siteYear) Then
                            n = Link
                            Return n
                        End If
                    End If
                Else
                    ' Alternative names are tried only when WebName is empty, and if there are
                    ' none the next result is examined.
                    If AlternativeName.Count = 0 Then Continue For

                    For Each alter As String In AlternativeName
                        If FindUtils.AreTheSame(name, alter) OrElse FindUtils.AreTheSame(name.Replace(":", "").Replace("-", ""), alter.Replace(":", "").Replace("-", "")) Then
                            ' Unlike the other branches, a match on an alternative name also needs
                            ' Year to be set and the site year to fall within the window.
                            If Not FindUtils.Is0OrEmpty(Year) Then
                                If (Year = siteYear OrElse yearPlus1 = siteYear OrElse yearLess2 = siteYear OrElse yearLess1 = siteYear) Then
                                    n = Link
                                    Return n
                                End If
                            End If
                        End If
                    Next

                End If
            End If
        Next
        Link = String.Empty
        n = Link
        Return n
    End Function

End Class
