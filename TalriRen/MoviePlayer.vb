' Finds a film or series through the movieplayer.it site search and copies poster, plot and a
' letter grade from its page. SearchFilm sets the search URL and category, then reads Link after
' the inherited GetLink runs. FindMoviePlayerFilm picks a search result by name.
' MoviePlayerWeb2FindInfo fills the fields only when the page year equals Year.
Imports System.Text.RegularExpressions

Public Class MoviePlayer
    Inherits SearchEngine

    Sub New(ByVal SC As Film.FilmSearchCriteria)
        MyBase.New(SC)
    End Sub

    Public Overrides ReadOnly Property Source() As EnumSource
        Get
            Return EnumSource.MoviePlayer
        End Get
    End Property

    Public Overrides Sub SearchFilm()
        Try
            BaseUrl = "http://movieplayer.it/ricerca/?q="

            If IsSeries Then
                ' The category parameter restricts the site search to TV series or to films.
                EndOfUrl = ("&ct=serietv.serietv")
            Else
                EndOfUrl = "&ct=film.film"
            End If

            Dim i As Integer
            Int32.TryParse(Year, i)
            NameYear = i

            GetLink(EnumSource.MoviePlayer)

            Dim url As String = String.Empty

            ' No Link means no page request and no fields set.
            If Not String.IsNullOrEmpty(Link) Then url = FindUtils.GetPageAsString(New Uri(Link))
            If Not String.IsNullOrEmpty(url) Then MoviePlayerWeb2FindInfo(url)

        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Returns the absolute URL of the first search result whose name matches SearchName, WebName
    ''' or an alternative name. Returns an empty string when the results list is missing or nothing
    ''' matches.
    ''' </summary>
    Public Overrides Function FindMoviePlayerFilm(WebSource As String) As String
        Try
            Dim Link As String = String.Empty
            Dim FilmName As String = String.Empty

            ' Double spaces, line feeds, carriage returns and tabs are removed so the lazy regex
            ' can match a result written over several lines.
            WebSource = WebSource.Replace("  ", "").Replace(Chr(10), "").Replace(Chr(13), "").Replace(Chr(9), "")
            If WebSource.Contains("search-results-list") Then
                ' Text before the results list is dropped so earlier markup cannot be taken as a
                ' result.
                WebSource = WebSource.Remove(0, WebSource.IndexOf("search-results-list"))
            Else
                Return ""
            End If

            Dim regex As New Regex("search-result-title.*?href=\x22(?<Link>.*?)\x22>(?<Name>.*?)<", RegexOptions.IgnoreCase Or RegexOptions.Compiled)
            Dim matchCollection As MatchCollection = regex.Matches(WebSource)
            For Each Match As Match In matchCollection
                Link = Match.Groups("Link").ToString
                FilmName = Match.Groups("Name").ToString
                ' A " - " suffix in the result name is cut off before comparing; e.g. "Lost -
                ' Serie" becomes "Lost".
                If FilmName.Contains(" - ") Then
                    If Not SearchName.Contains(" - ") OrElse Not WebName.Contains(" - ") Then
                        FilmName = FilmName.Substring(0, FilmName.IndexOf(" - "))
                    End If
                End If
                If FindUtils.AreTheSame(FilmName, SearchName) OrElse FindUtils.AreTheSame(FilmName.Replace(":", "").Replace(" - ", " "), SearchName.Replace(":", "").Replace("-", "")) Then
                    ' Result links are site-relative paths, so the host is prefixed.
                    Return "http://movieplayer.it" & Link
                End If
                If Not String.IsNullOrEmpty(WebName) Then
                    If FindUtils.AreTheSame(FilmName, WebName) OrElse FindUtils.AreTheSame(FilmName.Replace(":", "").Replace(" - ", " "), WebName.Replace(":", "").Replace("-", "")) Then
                        Return "http://movieplayer.it" & Link
                    End If
                End If
                If Me.AlternativeName.Count <> 0 Then
                    For Each fName As String In Me.AlternativeName
                        ' The cut made here changes FilmName for the remaining alternative names
                        ' too.
                        If FilmName.Contains(" - ") AndAlso Not fName.Contains(" - ") Then
                            FilmName = FilmName.Substring(0, FilmName.IndexOf(" - "))
                        End If
                        If FindUtils.AreTheSame(FilmName, fName) OrElse FindUtils.AreTheSame(FilmName.Replace(":", "").Replace(" - ", " "), fName.Replace(":", "").Replace("-", "")) Then
                            Return "http://movieplayer.it" & Link
                        End If
                    Next
                End If
            Next
        Catch
        End Try
        Return ""
    End Function


    Private Function MoviePlayerIsSameYear(ByVal UrlContent As String) As Boolean
        Try
            ' With no wanted year, every page is accepted.
            If String.IsNullOrEmpty(Year) Then
                Return True
            Else
                ' Takes the first 19xx or 20xx year found after <p> and before a comma. The
                ' comparison is exact, with no one-year tolerance.
                Dim regex As New Regex("<p>(?<Year>(19|20)[0-9]{2}?)\,", RegexOptions.IgnoreCase Or RegexOptions.Compiled)
                Dim Year As String = regex.Match(UrlContent).Groups("Year").ToString
                Return Me.Year = Year
            End If
        Catch
            Return False
        End Try
    End Function

    Private Sub MoviePlayerWeb2FindInfo(ByVal UrlContent As String)
        Try
            If Not MoviePlayerIsSameYear(UrlContent) Then
                Exit Sub
            Else
                Me.Pic = FindUtils.FindPoster(EnumSource.MoviePlayer, UrlContent)
                Me.Plot = FindUtils.FindPlot(EnumSource.MoviePlayer, UrlContent)

                Try
                    Dim i As Double = 0
                    Dim UserStr As String = FindUtils.FindUsers(EnumSource.MoviePlayer, UrlContent)
                    ' Parsed with the invariant culture so a decimal point reads the same under
                    ' any locale. An empty score leaves 0 to pass to the converter.
                    If UserStr <> "" Then i = Double.Parse(UserStr, System.Globalization.CultureInfo.InvariantCulture)
                    Me.Users = FindUtils.Replace5RatingToLetter(i)
                Catch ex As Exception
                End Try

            End If
        Catch
        End Try
    End Sub

End Class
