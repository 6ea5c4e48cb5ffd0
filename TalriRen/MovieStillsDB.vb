' Looks a film up on the stills search page and collects up to four small still-image URLs for it.
' SearchFilm fetches the results for the cleaned search name. MovieStillsDbFindFilm picks the
' first result whose title and year agree with the criteria. MovieStillsDbWeb2FindInfo then reads
' that film's page and fills PhotoStrip. The shared Link field is reused along the way: first for
' the chosen page address, then for the path segment the picture URLs are built from.
Imports System.Text.RegularExpressions

Public Class MovieStillsDB
    Inherits SearchEngine

    Public Overrides ReadOnly Property Source As EnumSource
        Get
            Return EnumSource.MovieStillsDB
        End Get
    End Property

    Public Sub New(ByVal SC As FilmSearchCriteria)
        MyBase.New(SC)
    End Sub

    Public Overrides Sub SearchFilm()
        BaseUrl = "http://www.moviestillsdb.com/search?query="
        Dim FixedName = ReplaceSymbolsAndFixName(SearchName)
        Dim WebSource As String = ""

        Html = FindUtils.GetSource(BaseUrl & FixedName)
        Html = FindUtils.RemoveLineFeedsFrom(Html)

        ' Dropping everything before the results-table marker keeps the match regex from hitting
        ' links earlier on the page; if the marker is missing, the whole page is scanned.
        If Html.Contains("table-striped") Then
            Html = Html.Remove(0, Html.IndexOf("table-striped"))
        End If

        Link = If(String.IsNullOrEmpty(Html), String.Empty, MovieStillsDbFindFilm(Html))

        If Not String.IsNullOrEmpty(Link) Then
            ' Only an absolute address is fetched; TryCreate also stores the parsed Uri in UrlUri
            ' for GetPageAsString.
            If Uri.TryCreate(Link, UriKind.Absolute, UrlUri) AndAlso UrlUri IsNot Nothing Then
                WebSource = FindUtils.GetPageAsString(UrlUri)
            Else
                WebSource = String.Empty
            End If
        End If

        If Not String.IsNullOrEmpty(WebSource) Then
            MovieStillsDbWeb2FindInfo(WebSource)
        End If
    End Sub


    Public Function MovieStillsDbFindFilm(ByRef WebSource As String) As String
        Try
            ' \x22 is a double quote, so each match is a quoted /movies/ link, its anchor text,
            ' and the first 19xx or 20xx year that follows it.
            Dim reg As Regex = New Regex("\x22 href=\x22(?<Link>/movies/.*?)\x22>(?<Name>.*?)</.*?(?<Year>(19|20)[0-9]{2})",
                                         RegexOptions.IgnoreCase Or RegexOptions.Compiled)
            Dim results As MatchCollection = reg.Matches(WebSource)
            For Each res As Match In results
                Link = res.Groups("Link").ToString
                Dim Title As String = res.Groups("Name").ToString
                Dim mYear As String = res.Groups("Year").ToString

                ' AndAlso binds tighter than OrElse, so a title matches on SearchName, on WebName
                ' when it is set, or on the first alternative name only.
                If FindUtils.AreTheSame(Title, SearchName) OrElse (Not String.IsNullOrEmpty(WebName) AndAlso FindUtils.AreTheSame(Title, WebName) OrElse _
                AlternativeName.Count <> 0 AndAlso FindUtils.AreTheSame(Title, AlternativeName(0).ToString)) Then
                    ' A match also needs a non-empty Year equal to the page year, so criteria
                    ' without a year never return a link.
                    If (Not FindUtils.Is0OrEmpty(Year)) AndAlso Year = mYear Then
                        Return ("http://www.moviestillsdb.com" & Link)
                    End If
                End If
            Next
        Catch ex As System.Exception
        End Try
        Return String.Empty
    End Function

    Private Sub MovieStillsDbWeb2FindInfo(ByVal UrlContent As String)
        Dim reg As Regex 'Link
        Dim results As Match
        Dim myPicRegEx As Regex
        Dim keepPictures As MatchCollection

        reg = New Regex("\x22image.*movies/(?<Link>.*?)-i", RegexOptions.IgnoreCase Or RegexOptions.Compiled)
        results = reg.Match(UrlContent)
        ' An unmatched group yields an empty string, which leaves Link empty and the picture URLs
        ' without that segment.
        Link = results.Groups("Link").ToString

        myPicRegEx = New Regex("<img nopin.*(?<Pic>(https|http).*?\b(png|jpg|jpeg))", RegexOptions.IgnoreCase Or RegexOptions.Compiled)
        keepPictures = myPicRegEx.Matches(UrlContent)
        ' Takes at most four pictures; with no matches the upper bound is -1 and the loop does not
        ' run.
        For i As Integer = 0 To Math.Min(keepPictures.Count, 4) - 1
            Dim shortPic As String = keepPictures(i).Groups("Pic").ToString
            ' Keeps the file name with its leading slash, so .../x/123.jpg becomes /123.jpg. The
            ' next step turns .jpg into /<Link>.jpg, giving the small-image prefix plus
            ' /123/<Link>.jpg. Png and jpeg names are only prefixed.
            shortPic = shortPic.Remove(0, shortPic.LastIndexOf("/"))
            shortPic = "http://cdn.moviestillsdb.com/sm" & shortPic.Replace(".jpg", "/" & Link & ".jpg")
            PhotoStrip.Add(shortPic)
        Next
    End Sub

End Class
