' Looks up a film on AsianWiki and fills the poster, plot, runtime and user rating. SearchFilm
' parses Year into NameYear, sets the search URL pieces and calls GetLink. FindAsianWikiFilm picks
' the result link from the search page, and the page fetched from that link goes to
' AsianWikiFindInfo. That method runs the poster, plot and runtime extractions as parallel tasks
' while it computes the user rating, then copies each task result that finishes in time.
' Exceptions are swallowed, so a failed step leaves its property unchanged.
Imports System.Text.RegularExpressions

Public Class AsianWiki
    Inherits SearchEngine

    Public Sub New(ByVal SC As Film.FilmSearchCriteria)
        MyBase.New(SC)
    End Sub

    Public Overrides ReadOnly Property Source() As EnumSource
        Get
            Return EnumSource.AsianWiki
        End Get
    End Property

    Public Overrides Sub SearchFilm()
        Try
            BaseUrl = "http://asianwiki.com/index.php?title=Special%3ASearch&search="
            EndOfUrl = "&fulltext=Search"
            ' TryParse sets NameYear to 0 when Year is not an integer.
            Integer.TryParse(Year, NameYear)
            GetLink(EnumSource.AsianWiki, False, False)

            If Not String.IsNullOrEmpty(Link) Then
                ' Link is a site-relative path from the search results, so the host is prefixed
                ' before fetching.
                Html = FindUtils.GetHtml("http://asianwiki.com" & Link)
                AsianWikiFindInfo(Html)
            End If
        Catch ex As Exception
            ' if error occured, just return and try next scraper...
        End Try
    End Sub

    ''' <summary>
    ''' Returns the first result whose title matches SearchName, then WebName, then any
    ''' AlternativeName, each tried with and without colons and hyphens. No year is checked here,
    ''' and an empty string comes back on no match or on error.
    ''' </summary>
    Public Overrides Function FindAsianWikiFilm(ByVal WebSource As String) As String
        Try
            Dim ASIANWIKIlink As String = String.Empty
            Dim ASIANWIKIname As String = String.Empty

            ' Captures the href and title attributes that follow each "result-heading" marker, and
            ' the lazy quantifiers keep each capture inside the nearest pair of quotes.
            Dim r_compRes_ASIANWIKI As New Regex("result-heading.*?href=\x22(?<Link>.*?)\x22 title=\x22(?<Name>.*?)\x22", RegexOptions.IgnoreCase Or RegexOptions.Compiled)
            Dim l_ASIANWIKIres As MatchCollection = r_compRes_ASIANWIKI.Matches(WebSource)
            For Each l_resMatch As Match In l_ASIANWIKIres
                ASIANWIKIlink = l_resMatch.Groups("Link").ToString
                ASIANWIKIname = l_resMatch.Groups("Name").ToString

                If FindUtils.AreTheSame(ASIANWIKIname, SearchName) OrElse FindUtils.AreTheSame(ASIANWIKIname.Replace(":", "").Replace("-", ""), SearchName.Replace(":", "").Replace("-", "")) Then
                    Return ASIANWIKIlink
                Else
                    If Not String.IsNullOrEmpty(WebName) Then
                        If FindUtils.AreTheSame(ASIANWIKIname, WebName) OrElse FindUtils.AreTheSame(ASIANWIKIname.Replace(":", "").Replace("-", ""), WebName.Replace(":", "").Replace("-", "")) Then
                            Return ASIANWIKIlink
                        End If
                    Else

                        ' Alternative names are consulted only when WebName is empty.
                        If AlternativeName.Count = 0 Then Continue For

                        For Each alter As String In AlternativeName
                            If FindUtils.AreTheSame(ASIANWIKIname, alter) OrElse FindUtils.AreTheSame(ASIANWIKIname.Replace(":", "").Replace("-", ""), alter.Replace(":", "").Replace("-", "")) Then
                                Return ASIANWIKIlink
                            End If
                        Next
                    End If
                End If
            Next
        Catch ex As Exception
        End Try
        Return String.Empty
    End Function

    Private Function AsianWikiFindInfo(ByVal UrlContent As String) As Boolean
        ' Each extractor is wrapped so that its exception becomes an empty result rather than a
        ' faulted task.
        Dim Poster As New Task(Of String)(Function()
                                              Try
                                                  Return FindUtils.FindPoster(EnumSource.AsianWiki, UrlContent)
                                              Catch ex As Exception
                                                  Return String.Empty
                                              End Try
                                          End Function)
        Poster.Start()

        Dim Plot As New Task(Of String)(Function()
                                            Try
                                                Return FindUtils.FindPlot(EnumSource.AsianWiki, UrlContent)
                                            Catch ex As Exception
                                                Return String.Empty
                                            End Try
                                        End Function)
        Plot.Start()

        ' This local task shadows the Time property, which is why the assignment below goes
        ' through Me.Time. The Plot task likewise shadows Me.Plot.
        Dim Time As New Task(Of String)(Function()
                                            Try
                                                Return FindUtils.FindRuntime(EnumSource.AsianWiki, UrlContent)
                                            Catch ex As Exception
                                                Return String.Empty
                                            End Try
                                        End Function)
        Time.Start()

        Dim TimeOut As TimeSpan = TimeSpan.FromMilliseconds(10000)

        'POUR LES USERS
        Dim usersText As String = String.Empty
        Dim userDouble As Double = 0
        Try
            usersText = FindUtils.FindUsers(EnumSource.AsianWiki, UrlContent)
            If Not String.IsNullOrEmpty(usersText) Then
                userDouble = Math.Round(Double.Parse(usersText, System.Globalization.CultureInfo.InvariantCulture), 2)
                ' The rating is rounded and then divided by 20 before Replace5RatingToLetter, so
                ' "84" gives 84 / 2 / 10 = 4.2. Missing or unparsable text leaves the value at 0.
                userDouble = userDouble / 2 / 10
            End If
        Catch ex As Exception
            userDouble = 0
        End Try
        Me.Users = FindUtils.Replace5RatingToLetter(userDouble)
        'END POUR LES USERS

        If Poster.Wait(TimeOut) Then Me.Pic = Poster.Result
        ' Each Wait has its own ten-second limit counted from its call, and a task not finished in
        ' time leaves its property at the previous value.
        If Plot.Wait(TimeOut) Then Me.Plot = Plot.Result
        If Time.Wait(TimeOut) Then Me.Time = Time.Result
        ' The result is True whichever tasks completed.
        Return True
    End Function

End Class
