' Finds poster images for a list of recommended film titles held by the SearchEngine base class.
' SearchFilm walks RecomendedTxt in order and sends each title to Google, or to Dogpile when
' FindUtils reports Google as unavailable. The matching themoviedb page is then read by
' NYRecWeb2FindInfo, and on the Google path NYRecWeb2FindLink reads a Google image search as a
' fallback. FindNyFilm and FindDogPileNyFilm run the same scan over the two engines' result pages.
' Posters go into the inherited Recomended list while their titles are collected in parallel, so
' RecomendedTxt and Recomended end up paired index by index.
Imports System.Text.RegularExpressions


Public Class NyRecommended
    Inherits SearchEngine

#Region "Constructors"

    Public Sub New(ByVal SC As Film.FilmSearchCriteria)
        MyBase.New(SC)
    End Sub
#End Region

#Region "Properties"

    Public Overrides ReadOnly Property Source() As EnumSource
        Get
            Return EnumSource.NYTimesRecommended
        End Get
    End Property

#End Region

#Region "public functions "
    Public Overrides Sub SearchFilm()
        ' Grows together with Recomended: a title is added here only in the same step that adds
        ' its poster there.
        Dim RecShow As New ArrayList
        Try


            ' Chooses the engine once for the whole list; the URL pieces below are inherited
            ' fields reused by every request in this run.
            Dim isGoogleDead As Boolean = FindUtils.IsGoogleDead
            If isGoogleDead = False Then

                BaseUrl = "https://www.google.com/search?hl=iw&q="
                EndOfUrl = "+tmdb&meta="
                EndOfUrl2 = "+www.themoviedb&meta="

                ' Titles are tried in list order, so the first ones that yield a poster win and
                ' the rest are dropped.
                For i = 0 To RecomendedTxt.Count - 1
                    Dim SearchName1 As String = RecomendedTxt(i).ToString

                    ' The cleaned name goes into the query, while the raw title is what candidate
                    ' page titles are compared against.
                    SearchName1 = ReplaceSymbolsAndFixName(SearchName1)
                    Html = FindUtils.GetHtml(BaseUrl + SearchName1 + EndOfUrl)

                    Link = FindNyFilm(Html, RecomendedTxt(i).ToString)
                    ' When no candidate matched, the same query is fetched and scanned once more
                    ' before moving on.
                    If String.IsNullOrEmpty(Link) Then
                        Html = FindUtils.GetHtml(BaseUrl + SearchName1 + EndOfUrl)
                        Link = FindNyFilm(Html, RecomendedTxt(i).ToString)

                    End If

                    Dim RecomendedNewFilm As String = String.Empty
                    If Not String.IsNullOrEmpty(Link) Then

                        Html = FindUtils.GetHtml(Link)
                        RecomendedNewFilm = NYRecWeb2FindInfo(Html)
                    End If

                    ' Fallback on the Google path only: the first image result for the name plus "
                    ' poster" is used if Statics.IsImageOK accepts it.
                    If String.IsNullOrEmpty(RecomendedNewFilm) Then
                        Dim Address As String = GoogleImageUrl & SearchName1 & " poster"
                        Html = FindUtils.GetSource(Address)

                        RecomendedNewFilm = NYRecWeb2FindLink(Html)
                    End If

                    If Not String.IsNullOrEmpty(RecomendedNewFilm) Then
                        RecShow.Add(RecomendedTxt(i))
                        Recomended.Add(RecomendedNewFilm)
                    End If


                    ' The count includes anything already in Recomended, so the loop ends once the
                    ' list holds five entries in total.
                    If Recomended.Count = 5 Then Exit For

                Next
            Else
                BaseUrl = "http://www.dogpile.com/search/web?&q="
                EndOfUrl = "+www.themoviedb"
                EndOfUrl2 = "+tmdb"


                For i = 0 To RecomendedTxt.Count - 1
                    Dim SearchName As String = RecomendedTxt(i).ToString

                    SearchName = ReplaceSymbolsAndFixName(SearchName)
                    ' Plus signs in the prepared name become %20 for the Dogpile query.
                    SearchName = SearchName.Replace("+", "%20")
                    Html = FindUtils.GetHtml(BaseUrl + SearchName + EndOfUrl2)
                    Link = FindDogPileNyFilm(Html, RecomendedTxt(i).ToString)
                    If String.IsNullOrEmpty(Link) Then
                        Html = FindUtils.GetHtml(BaseUrl + SearchName + EndOfUrl2)
                        Link = FindDogPileNyFilm(Html, RecomendedTxt(i).ToString)

                    End If

                    Dim RecomendedNewFilm As String = String.Empty
                    If Not String.IsNullOrEmpty(Link) Then

                        Html = FindUtils.GetHtml(Link)
                        RecomendedNewFilm = NYRecWeb2FindInfo(Html)
                    End If

                    ' No image-search fallback on this path: a title whose page gives no poster is
                    ' left out.
                    If Not String.IsNullOrEmpty(RecomendedNewFilm) Then
                        RecShow.Add(RecomendedTxt(i))
                        Recomended.Add(RecomendedNewFilm)
                    End If

                    If Recomended.Count = 5 Then Exit For

                Next
            End If
            ' Only titles that got a poster remain, in the same order as the addresses added to
            ' Recomended. If anything above throws, the Catch keeps only the titles matched so far.
            RecomendedTxt = RecShow

        Catch ex As Exception
            RecomendedTxt = RecShow
        End Try
    End Sub

#End Region

#Region "Private Functions"

    ''' <summary>
    ''' Checks up to six themoviedb links on a Dogpile result page and returns the first whose link
    ''' text matches FilmName, or an empty string. Each pass cuts consumed text off WebSource so the
    ''' next search starts after the previous candidate.
    ''' </summary>
    Private Function FindDogPileNyFilm(ByVal WebSource As String, ByVal FilmName As String) As String
        Try
            Dim Link As String = String.Empty
            Dim NewName As String = String.Empty
            WebSource = WebSource.Replace("')"">", "")
            WebSource = WebSource.Replace("(this", "")
            For i = 0 To 5
                Try

                    Link = Finds.Find(WebSource, "https://www.themoviedb.org", "http", "&amp;", 0, 0, 0)

                    If Not String.IsNullOrEmpty(Link) Then
                        ' Cutting the page at the link makes the title lookup read the text right
                        ' after this link.
                        WebSource = WebSource.Remove(0, WebSource.IndexOf(Link))
                        NewName = Finds.Find(WebSource, ">", ">", "â€", 0, 1, 1)

                        If NewName.Contains("â€") Then NewName = NewName.Substring(0, NewName.IndexOf("â€"))
                        ' Cutting at "(" drops a trailing year, and TrimEnd removes the leftover
                        ' space: "Heat (1995)" becomes "Heat".
                        If NewName.Contains("(") Then NewName = NewName.Substring(0, NewName.IndexOf("("))
                        NewName = NewName.Replace("<em>", "").Replace("</em>", "").Replace("IMDb - ", "").TrimEnd(" ")
                        NewName = NewName.Replace("<b>", "").Replace("</b>", "")


                        NewName = NewName.Replace("Ã£", "a")
                        'keeping only the text the is not inside brackets.
                        If NewName.Contains("<") AndAlso NewName.Contains(">") Then NewName = NewName.Remove(NewName.IndexOf("<"), (NewName.IndexOf(">") + 1) - NewName.IndexOf("<"))
                        NewName = FindUtils.CleanName(NewName)
                        NewName = NewName.Replace(Chr(194), "-").Replace(Chr(183), "")

                        ' SearchName is the inherited field, not SearchFilm's local; when it has
                        ' no comma, commas are stripped from the candidate.
                        If Not SearchName.Contains(",") Then NewName = NewName.Replace(",", "")

                        ' The second comparison ignores colons and hyphens on both sides, so
                        ' "Mission: Impossible" matches "Mission Impossible".
                        If FindUtils.AreTheSame(NewName, FilmName) OrElse FindUtils.AreTheSame(NewName.Replace(":", "").Replace("-", ""), FilmName.Replace(":", "").Replace("-", "")) Then
                            Return Link
                        End If


                    End If
                    ' Skips this candidate: 20 characters go, breaking the current link text, then
                    ' everything up to 20 past the next occurrence of Link. With none, IndexOf
                    ' gives -1 and 19 more characters go.
                    WebSource = WebSource.Remove(0, 20)
                    WebSource = WebSource.Remove(0, WebSource.IndexOf(Link) + 20)

                Catch ex As Exception
                    Try
                        ' The skip is retried once; if the text is too short for Remove again, the
                        ' scan ends.
                        WebSource = WebSource.Remove(0, 20)
                        WebSource = WebSource.Remove(0, WebSource.IndexOf(Link) + 20)

                    Catch exx As Exception
                        Exit For
                    End Try
                End Try
            Next



        Catch ex As Exception

        End Try
        Return String.Empty
    End Function


    ''' <summary>
    ''' Same scan as FindDogPileNyFilm, applied to a Google result page.
    ''' </summary>
    Private Function FindNyFilm(ByVal WebSource As String, ByVal FilmName As String) As String
        Try
            Dim Link As String = String.Empty
            Dim NewName As String = String.Empty
            WebSource = WebSource.Replace("')"">", "")
            WebSource = WebSource.Replace("(this", "")
            For i = 0 To 5
                Try

                    Link = Finds.Find(WebSource, "https://www.themoviedb.org", "http", "&amp;", 0, 0, 0)

                    If Not String.IsNullOrEmpty(Link) Then
                        WebSource = WebSource.Remove(0, WebSource.IndexOf(Link))
                        NewName = Finds.Find(WebSource, ">", ">", "â€", 0, 1, 1)

                        If NewName.Contains("â€") Then NewName = NewName.Substring(0, NewName.IndexOf("â€"))
                        If NewName.Contains("(") Then NewName = NewName.Substring(0, NewName.IndexOf("("))
                        NewName = NewName.Replace("<em>", "").Replace("</em>", "").Replace("IMDb - ", "").TrimEnd(" ")
                        NewName = NewName.Replace("<b>", "").Replace("</b>", "")


                        NewName = NewName.Replace("Ã£", "a")
                        'keeping only the text the is not inside brackets.
                        If NewName.Contains("<") AndAlso NewName.Contains(">") Then NewName = NewName.Remove(NewName.IndexOf("<"), (NewName.IndexOf(">") + 1) - NewName.IndexOf("<"))
                        NewName = FindUtils.CleanName(NewName)
                        NewName = NewName.Replace(Chr(194), "-").Replace(Chr(183), "")

                        If Not SearchName.Contains(",") Then NewName = NewName.Replace(",", "")

                        If FindUtils.AreTheSame(NewName, FilmName) OrElse FindUtils.AreTheSame(NewName.Replace(":", "").Replace("-", ""), FilmName.Replace(":", "").Replace("-", "")) Then
                            Return Link
                        End If


                    End If
                    WebSource = WebSource.Remove(0, 20)
                    WebSource = WebSource.Remove(0, WebSource.IndexOf(Link) + 20)

                Catch ex As Exception
                    Try
                        WebSource = WebSource.Remove(0, 20)
                        WebSource = WebSource.Remove(0, WebSource.IndexOf(Link) + 20)

                    Catch exx As Exception
                        Exit For
                    End Try
                End Try
            Next



        Catch ex As Exception

        End Try
        Return String.Empty
    End Function


    ''' <summary>
    ''' Uses only the first imgurl= match: the lazy pattern stops at the first png, jpg or jpeg
    ''' ending a word. After "&amp;amp;" is removed, the address is returned only if
    ''' Statics.IsImageOK accepts it; later matches are not tried.
    ''' </summary>
    Private Function NYRecWeb2FindLink(ByVal UrlContent As String) As String

        Dim fanart As String = String.Empty
        Dim PicRegex As New Regex("imgurl=(?<Pic>http.*?\b(png|jpg|jpeg))", RegexOptions.Compiled Or RegexOptions.IgnoreCase)

        Dim Pics As MatchCollection = PicRegex.Matches(UrlContent)

        If Pics.Count > 0 Then
            fanart = Pics(0).Groups("Pic").ToString()
            fanart = fanart.Replace("&amp;", "")
            If Statics.IsImageOK(fanart) = True Then
                Return fanart
            End If
        End If

        Return String.Empty
    End Function



    Private Function NYRecWeb2FindInfo(ByVal UrlContent As String) As String

        ' Needs a line containing "poster" followed by a line containing "src"; "." never crosses
        ' a line break, so the capture stays on that second line, and the greedy ".*" makes it
        ' start at the last "https" there.
        Dim PicRegex As New Regex("poster.*\r?\n.*src.*(?<Poster>https.*.jpg)", RegexOptions.Compiled Or RegexOptions.IgnoreCase Or RegexOptions.Multiline)

        Dim match As Match = PicRegex.Match(UrlContent)
        If match.Success Then
            Dim Poster As String = match.Groups("Poster").ToString()
            If Not String.IsNullOrEmpty(Poster) Then
                Try
                    ' Keeps only the final path segment, slash included, behind the image base in
                    ' the code: "/w500/abc.jpg" becomes the base plus "/abc.jpg". With no "/",
                    ' Substring throws and the capture stays unchanged.
                    Poster = "http://image.tmdb.org/t/p/original" & Poster.Substring(Poster.LastIndexOf("/"), Poster.Length - Poster.LastIndexOf("/"))
                Catch
                End Try
            End If

            ' Addresses containing "no-profile" are rejected, so SearchFilm sees no poster and, on
            ' the Google path, tries the image search.
            If Not Poster.Contains("no-profile") Then

                Return Poster
            End If

        End If

        Return String.Empty
    End Function

#End Region

End Class
