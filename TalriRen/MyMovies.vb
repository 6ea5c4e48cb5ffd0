''' <summary>
''' Finds a film's cast page on a film site through a general web search, then reads the cast and
''' user rating from that page. SearchFilm sets BaseUrl, EndOfUrl and NameYear, relies on the base
''' GetLink to leave the chosen page in Link, fetches it and hands it to MyMoviesWeb2FindInfo.
''' FindMyMoviesFilm, the override that turns a results page into a link, cleans the HTML, parses
''' title/URL pairs and asks GetMyMoviesLink twice: first requiring the year, then by title alone.
''' Every method swallows exceptions, so a failure leaves the fields unchanged or yields an empty
''' link.
''' </summary>
Public Class MyMovies
    Inherits SearchEngine

    Public Overrides ReadOnly Property Source As EnumSource
        Get
            Return EnumSource.MyMovies
        End Get
    End Property

    Public Sub New(ByVal SC As FilmSearchCriteria)
        MyBase.New(SC)
    End Sub

    Public Overrides Sub SearchFilm()
        Try
            BaseUrl = "http://www.dogpile.com/search/web?&q="
            EndOfUrl = "+www.mymovies.it"

            ' An empty or non-numeric Year leaves NameYear at 0, since TryParse writes 0 on
            ' failure.
            Integer.TryParse(Year, NameYear)

            ' Link is read right after this call, so GetLink is what must set it; an empty Link
            ' ends the search quietly.
            GetLink(EnumSource.MyMovies, True, False)
            Dim WebSource = String.Empty

            If Not String.IsNullOrEmpty(Link) Then WebSource = FindUtils.GetHtml(Link)

            If Not String.IsNullOrEmpty(WebSource) Then MyMoviesWeb2FindInfo(WebSource)

        Catch ex As Exception
        End Try
    End Sub

    Public Overrides Function FindMyMoviesFilm(ByVal WebSource As String) As String
        Try
            Dim results As Dictionary(Of String, String) = New Dictionary(Of String, String)
            Dim MyMoviesUrl As String = String.Empty

            WebSource = FindUtils.RemoveLineFeedsFrom(WebSource)
            ' Bold tags are stripped so titles reach the result parser as plain text.
            WebSource = WebSource.Replace("<strong>", "")
            WebSource = WebSource.Replace("</strong>", "")
            results = FindUtils.GetDogPileResults(WebSource)
            ' Exit Try skips both lookups and falls through to the empty return.
            If results.Count = 0 Then Exit Try

            ' The year-matched pass runs first; only if it finds nothing are titles accepted
            ' regardless of year.
            MyMoviesUrl = GetMyMoviesLink(results, True)

            'look for title without year
            If String.IsNullOrEmpty(MyMoviesUrl) Then
                MyMoviesUrl = GetMyMoviesLink(results, False)
            End If
            Return MyMoviesUrl

        Catch ex As Exception
        End Try
        Return String.Empty
    End Function

    Private Function GetMyMoviesLink(ByVal results As Dictionary(Of String, String), ByVal getyear As Boolean) As String
        Try
            Dim Title As String = String.Empty
            Dim FoundYear As String = String.Empty
            Dim link As String = String.Empty
            Dim IsFound As Boolean = False

            ' A result counts only when its key carries the site's title suffix and its value
            ' points at the site, so keys are titles and values are URLs.
            For Each res As KeyValuePair(Of String, String) In results
                If res.Key.Contains(" - MYmovies.it") AndAlso res.Value.Contains("www.mymovies.it") Then
                    Title = res.Key
                    ' Title cleanup cuts the site suffix, normalises via CleanName, drops
                    ' everything from the first parenthesis, then strips em and b tags, trailing
                    ' spaces and " -".
                    Title = Title.Substring(0, Title.IndexOf(" - MYmovies.it"))
                    Title = FindUtils.CleanName(Title)
                    If Title.Contains("(") Then Title = Title.Substring(0, Title.IndexOf("("))
                    If Title.Contains("â€") Then Title = Title.Substring(0, Title.IndexOf("â€"))
                    Title = Title.Replace("<em>", "").Replace("</em>", "").TrimEnd(" "c)
                    Title = Title.Replace("<b>", "").Replace("</b>", "").Replace(" -", "")
                    ' The value has no scheme; the encoded colon and slash are restored, and %3d
                    ' becomes ?, which the cast-link step below splits on.
                    link = "http://" & res.Value.ToString.Replace("%3a", ":").Replace("%2f", "/").Replace("%3d", "?")
                    If getyear Then
                        ' In this pass the year comes from the link text, not from the title.
                        FoundYear = FindUtils.ExtractYearFromString(link)
                        'with the year
                        If FindUtils.AreTheSame(Title, SearchName) OrElse FindUtils.AreTheSame(Title.Replace(":", "").Replace("-", ""), SearchName.Replace(":", "").Replace("-", "")) Then 'includes ignore case
                            ' When the title matches SearchName, the year must match too; a
                            ' mismatch ends this result without trying WebName or the alternative
                            ' names.
                            If Not String.IsNullOrEmpty(FoundYear) AndAlso Year = FoundYear Then IsFound = True
                        ElseIf Not String.IsNullOrEmpty(WebName) AndAlso (FindUtils.AreTheSame(Title, WebName) OrElse FindUtils.AreTheSame(Title.Replace(":", "").Replace("-", ""), WebName.Replace(":", "").Replace("-", ""))) AndAlso (Not FindUtils.Is0OrEmpty(Year) AndAlso Year = FoundYear) Then
                            IsFound = True
                        ElseIf AlternativeName.Count <> 0 Then
                            For Each f As String In AlternativeName
                                If FindUtils.AreTheSame(Title, f) OrElse FindUtils.AreTheSame(Title.Replace(":", "").Replace("-", ""), f.Replace(":", "").Replace("-", "")) Then
                                    If (Not FindUtils.Is0OrEmpty(Year) AndAlso Year = FoundYear) Then
                                        IsFound = True
                                        Exit For
                                    End If
                                End If
                            Next
                        End If
                        'without year
                    ElseIf FindUtils.AreTheSame(Title, SearchName) OrElse FindUtils.AreTheSame(Title.Replace(":", "").Replace("-", ""), SearchName.Replace(":", "").Replace("-", "")) Then 'includes ignore case
                        IsFound = True
                    ElseIf Not String.IsNullOrEmpty(WebName) AndAlso (FindUtils.AreTheSame(Title, WebName) OrElse FindUtils.AreTheSame(Title.Replace(":", "").Replace("-", ""), WebName.Replace(":", "").Replace("-", ""))) Then
                        IsFound = True
                    ElseIf AlternativeName.Count <> 0 Then
                        For Each f As String In AlternativeName
                            If FindUtils.AreTheSame(Title, f) OrElse FindUtils.AreTheSame(Title.Replace(":", "").Replace("-", ""), f.Replace(":", "").Replace("-", "")) Then
                                IsFound = True
                                Exit For

                            End If
                        Next
                    End If
                End If
                ' IsFound is never reset, but the method returns as soon as it becomes true.
                If IsFound Then
                    ' With a query, the cast page is rebuilt from the text after the last ?, so a
                    ' link ending ?id?42 yields the cast page with ?42. Otherwise "cast" is
                    ' appended, so a link ending /film/ gives /film/cast.
                    If link.Contains("?") Then Return "http://www.mymovies.it/cast/?" & link.Remove(0, link.LastIndexOf("?") + 1)
                    Return link & "cast"
                End If
            Next
        Catch ex As System.Exception
        End Try
        Return ""
    End Function
    Private Sub MyMoviesWeb2FindInfo(ByVal UrlContent As String)
        Try
            Dim actors As String = String.Empty

            FindUtils.FindCast(EnumSource.MyMovies, UrlContent, True)

            Dim myusers As Double = 0

            ' The inner Try keeps a bad rating string from aborting the method, so Users is still
            ' set, from 0.
            Try
                Dim s = FindUtils.FindUsers(EnumSource.MyMovies, UrlContent)
                ' Parsing with the invariant culture reads 7.5 as seven and a half on any locale.
                If Not String.IsNullOrEmpty(s) Then myusers = Double.Parse(s, System.Globalization.CultureInfo.InvariantCulture)
            Catch
                myusers = 0
            End Try

            Users = FindUtils.Replace5RatingToLetter(myusers)

        Catch ex As System.Exception
        End Try
    End Sub
End Class
