' Identifies a film on Filmaffinity and fills the film's fields from its page. SearchFilm sets the
' two parts of the search URL and calls the inherited GetLink. If that leaves a non-empty Link,
' FilmaffinityWeb2FindInfo runs seven FindUtils extractors on it at the same time and copies each
' finished result into the inherited properties. FindFilmaffinityFilm checks a downloaded page in
' one of two ways. A film page, marked by "Original title", is compared by its title directly. On
' a search-results page, it looks for a matching entry and downloads that entry's film page.
Imports System.Runtime.InteropServices
Imports System.Text.RegularExpressions

Imports System.Threading.Tasks

Public Class Filmaffinity
    Inherits SearchEngine

    ''' <summary>
    ''' Passes the search criteria to the base class and keeps no state of its own.
    ''' </summary>
    Sub New(ByVal SC As Film.FilmSearchCriteria)
        MyBase.New(SC)
    End Sub

    Public Overrides ReadOnly Property Source() As EnumSource
        Get
            ' Tags this engine so that the shared FindUtils helpers use the Filmaffinity rules.
            Return EnumSource.FilmAffinity
        End Get
    End Property

    Public Overrides Sub SearchFilm()
        Try
            ' Both URL parts are assigned before GetLink runs.
            BaseUrl = "http://www.filmaffinity.com/en/search.php?stext="
            EndOfUrl = "+&stype=title"
            GetLink(EnumSource.FilmAffinity) 'Don't change this one

            ' A null or empty Link gives an empty string here, so no lookup is made and every film
            ' field keeps its earlier value.
            Dim targetURI As String = IIf(String.IsNullOrEmpty(Link), String.Empty, Link)

            If Not String.IsNullOrEmpty(targetURI) Then
                FilmaffinityWeb2FindInfo(targetURI)
            End If

        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Returns the line-feed-free text of the page for the film matching SearchName or one of the
    ''' AlternativeName entries, or an empty string when nothing matches. Any exception also ends in
    ''' an empty string.
    ''' </summary>
    Public Overrides Function FindFilmaffinityFilm(ByVal WebSource As String) As String

        Try
            Dim Link As String = String.Empty
            Dim AlternativeTitle As String = String.Empty
            Dim EnglishTitle As String = String.Empty

            ' "Original title" marks a single film page, which is checked at once. The
            ' results-list scan below is only reached when the marker is absent.
            If WebSource.Contains("Original title") Then

                ' Line feeds are removed first because "." in these patterns does not match a
                ' newline without the Singleline option, so a match could not span lines.
                WebSource = FindUtils.RemoveLineFeedsFrom(WebSource)

                ' Name takes the text of the first "Original title" entry. Year is the first
                ' four-digit number from 1900 to 2099 that follows it.
                Dim titleRegex As Regex = New Regex("Original title</dt><dd>(?<Name>.*?)</dd.*?(?<Year>(19|20)[0-9]{2})", RegexOptions.IgnoreCase Or RegexOptions.Compiled)
                Dim titleMatch As Match = titleRegex.Match(WebSource)
                AlternativeTitle = titleMatch.Groups("Name").ToString
                ' A title such as "The Lives of Others (Das Leben der Anderen)" gives EnglishTitle
                ' "The Lives of Others" and AlternativeTitle "Das Leben der Anderen". A "(" with no
                ' ")" after it leaves the title whole.
                If AlternativeTitle.Contains("(") AndAlso AlternativeTitle.IndexOf(")") > AlternativeTitle.IndexOf("(") Then
                    EnglishTitle = AlternativeTitle.Substring(0, AlternativeTitle.IndexOf("(")).TrimEnd(" ")
                    EnglishTitle = FindUtils.CleanName(EnglishTitle)
                    AlternativeTitle = AlternativeTitle.Substring(AlternativeTitle.IndexOf("(") + 1, AlternativeTitle.IndexOf(")") - (AlternativeTitle.IndexOf("(") + 1))
                End If

                ' Each title is compared twice: as it stands, and with every ":" and "-" removed
                ' from both sides. For example, "Spider-Man: Homecoming" becomes "SpiderMan
                ' Homecoming" on both sides before the second comparison.
                If FindUtils.AreTheSame(AlternativeTitle, SearchName) OrElse FindUtils.AreTheSame(AlternativeTitle.Replace(":", "").Replace("-", ""), SearchName.Replace(":", "").Replace("-", "")) _
                OrElse FindUtils.AreTheSame(EnglishTitle, SearchName) OrElse FindUtils.AreTheSame(EnglishTitle.Replace(":", "").Replace("-", ""), SearchName.Replace(":", "").Replace("-", "")) Then
                    Return WebSource
                Else
                    ' Alternative names are tried only after SearchName fails, and with the same
                    ' four comparisons.
                    If AlternativeName.Count <> 0 Then
                        For Each Name As String In AlternativeName
                            If FindUtils.AreTheSame(AlternativeTitle, Name) OrElse FindUtils.AreTheSame(EnglishTitle, Name) _
                            OrElse FindUtils.AreTheSame(AlternativeTitle.Replace(":", "").Replace("-", ""), Name.Replace(":", "").Replace("-", "")) OrElse FindUtils.AreTheSame(EnglishTitle.Replace(":", "").Replace("-", ""), Name.Replace(":", "").Replace("-", "")) Then
                                Return WebSource
                            End If
                        Next
                    End If

                    ' A film page that matches no name returns empty here and does not go on to
                    ' the results-list scan.
                    Return String.Empty
                End If


            End If

            If WebSource.Contains("Results") Then
                ' Everything before the first "Results" is cut off, so that links earlier in the
                ' page are not taken as entries.
                WebSource = WebSource.Remove(0, WebSource.IndexOf("Results"))
                ' \x22 is a double quote. Name is the text of a title attribute, and Link is the
                ' first quoted path starting with /en/ that follows it.
                Dim resultsRegex As Regex = New Regex("title=\x22(?<Name>.*?)\x22.*?(?<Link>/en/.*?)\x22", RegexOptions.IgnoreCase Or RegexOptions.Compiled)
                Dim resultsMatches As MatchCollection = resultsRegex.Matches(WebSource)
                ' Entries are taken in page order, and the first one that matches returns at once.
                For Each resultMatch As Match In resultsMatches
                    Link = resultMatch.Groups("Link").ToString
                    ' Trailing spaces are trimmed so that "Alien " compares as "Alien".
                    AlternativeTitle = resultMatch.Groups("Name").ToString.TrimEnd(" ")
                    If FindUtils.AreTheSame(AlternativeTitle, SearchName) OrElse FindUtils.AreTheSame(AlternativeTitle.Replace(":", "").Replace("-", ""), SearchName.Replace(":", "").Replace("-", "")) Then
                        If Not String.IsNullOrEmpty(Link) Then
                            Try
                                Link = "http://www.filmaffinity.com" & Link
                                Dim UrlUri As System.Uri
                                UrlUri = New System.Uri(Link)
                                WebSource = FindUtils.GetPageAsString(UrlUri)

                                Return FindUtils.RemoveLineFeedsFrom(WebSource)

                            Catch ex As Exception
                                Return String.Empty
                            End Try
                        End If
                    ElseIf AlternativeName.Count <> 0 Then
                        For Each Name As String In AlternativeName
                            If FindUtils.AreTheSame(AlternativeTitle, Name) OrElse FindUtils.AreTheSame(AlternativeTitle.Replace(":", "").Replace("-", ""), Name.Replace(":", "").Replace("-", "")) Then
                                If Not String.IsNullOrEmpty(Link) Then
                                    Try
                                        Link = "http://www.filmaffinity.com" & Link
                                        Dim UrlUri As System.Uri
                                        UrlUri = New System.Uri(Link)
                                        WebSource = FindUtils.GetPageAsString(UrlUri)

                                        Return FindUtils.RemoveLineFeedsFrom(WebSource)

                                    Catch ex As Exception
                                        Return String.Empty
                                    End Try
                                End If
                            End If
                        Next
                    End If
                Next
            End If

        Catch ex As Exception
        End Try

        ' Reached when neither marker is in the page, or no entry matched a name.
        Return String.Empty
    End Function

    ''' <summary>
    ''' Runs each extractor as its own task so that they run side by side. Each result is stored
    ''' only if its task has ended in time.
    ''' </summary>
    Private Sub FilmaffinityWeb2FindInfo(ByVal UrlContent As String)

        ' Each Wait below allows up to ten seconds of its own. The seven waits run one after
        ' another, so a call can take up to about seventy seconds if no task ends.
        Dim ts As TimeSpan = TimeSpan.FromMilliseconds(10000)
        ' A task is built and then started explicitly, so its work is queued to the thread pool
        ' and runs at the same time as the others.
        Dim t1 As Task(Of String) = New Task(Of String)(Function()
                                                            Try
                                                                Return FindUtils.FindCountry(EnumSource.FilmAffinity, UrlContent)
                                                            Catch ex As AggregateException
                                                                Return String.Empty
                                                            End Try
                                                        End Function)
        ' The country task starts first but is only waited on further down, when Country is
        ' assigned.
        t1.Start()
        Dim t2 As Task(Of String) = New Task(Of String)(Function()
                                                            Try
                                                                Return FindUtils.FindYear(EnumSource.FilmAffinity, UrlContent)
                                                            Catch ex As AggregateException
                                                                Return String.Empty
                                                            End Try
                                                        End Function)
        t2.Start()
        Dim t3 As Task(Of String) = New Task(Of String)(Function()
                                                            Try
                                                                Return FindUtils.FindRuntime(EnumSource.FilmAffinity, UrlContent)
                                                            Catch ex As AggregateException
                                                                Return String.Empty
                                                            End Try
                                                        End Function)
        t3.Start()
        Dim t4 As Task(Of String) = New Task(Of String)(Function()
                                                            Try
                                                                Return FindUtils.FindPoster(EnumSource.FilmAffinity, UrlContent)
                                                            Catch ex As AggregateException
                                                                Return String.Empty
                                                            End Try
                                                        End Function)
        t4.Start()
        Dim t5 As Task(Of String) = New Task(Of String)(Function()
                                                            Try
                                                                Return FindUtils.FindPlot(EnumSource.FilmAffinity, UrlContent)
                                                            Catch ex As AggregateException
                                                                Return String.Empty
                                                            End Try
                                                        End Function)
        t5.Start()
        Dim t6 As Task(Of String) = New Task(Of String)(Function()
                                                            Try
                                                                Return FindUtils.FindUserRating(EnumSource.FilmAffinity, UrlContent)
                                                            Catch ex As AggregateException
                                                                Return String.Empty
                                                            End Try
                                                        End Function)
        t6.Start()
        Dim t7 As Task(Of String) = New Task(Of String)(Function()
                                                            Try
                                                                Return FindUtils.FindGenre(EnumSource.FilmAffinity, UrlContent)
                                                            Catch ex As AggregateException
                                                                Return String.Empty
                                                            End Try
                                                        End Function)
        t7.Start()

        Try
            ' The Boolean result of Wait is ignored here. Whether each task finished is checked
            ' through IsCompleted when its value is assigned.
            t3.Wait(ts)
        Catch ag As AggregateException

        End Try

        Try
            t2.Wait(ts)
        Catch ag As AggregateException

        End Try

        Try
            t4.Wait(ts)
        Catch ag As AggregateException

        End Try

        Try
            t5.Wait(ts)
        Catch ag As AggregateException

        End Try

        Try
            t6.Wait(ts)
        Catch ag As AggregateException

        End Try

        Try
            t7.Wait(ts)
        Catch ag As AggregateException

        End Try

        ' A task that has not ended within ts leaves its value unset. t2 to t7 were waited on
        ' above, so they are not waited on again.
        If t4.IsCompleted Then Me.Pic = t4.Result
        ' If the runtime task has not finished by now, Time keeps its previous value.
        If t3.IsCompleted Then Me.Time = t3.Result
        If t2.IsCompleted Then Me.Year = t2.Result
        If t5.IsCompleted Then Me.Plot = t5.Result

        ' The country task is waited on here for the first time, with its own ten-second limit.
        ' Its value is used only if it finished.
        If t1.Wait(ts) Then Me.Country = t1.Result
        If t6.IsCompleted Then Me.UserRating = t6.Result
        ' The gold value is worked out only from a non-empty rating. Otherwise Gold stays as it
        ' was.
        If Not String.IsNullOrEmpty(UserRating) Then
            Me.Gold = FindUtils.FindGoldStars(Me.UserRating)
        End If
        If t7.IsCompleted Then Me.Genre = t7.Result
        ' A combined genre is kept whole in GeneralGenre, and Genre is cut to the part before the
        ' first "/". For example, "Drama/Romance" gives GeneralGenre "Drama/Romance" and Genre
        ' "Drama".
        If Genre.Contains("/") Then
            GeneralGenre = Genre
            Genre = GeneralGenre.Substring(0, GeneralGenre.IndexOf("/"))
        End If


    End Sub

End Class
