Imports System.Runtime.InteropServices

Imports System.Threading.Tasks

''' <summary>
''' Search engine for the Italian site. The film page is found through Dogpile web results limited
''' to filmitalia.org; year, runtime, plot and photo strip are then read from it.
''' </summary>
Public Class FilmItalia
    Inherits SearchEngine

    ''' <summary>
    ''' Hands the search criteria to the base class, which holds the shared search state this engine
    ''' reads, such as Year, SearchName, WebName, AlternativeName and Link.
    ''' </summary>
    Sub New(ByVal SC As Film.FilmSearchCriteria)
        MyBase.New(SC)
    End Sub

    ''' <summary>
    ''' Identifies the engine as FilmItalia. The same value is passed to GetLink and to every
    ''' FindUtils extractor below, so all the steps use the same site.
    ''' </summary>
    Public Overrides ReadOnly Property Source() As EnumSource
        Get
            Return EnumSource.FilmItalia
        End Get
    End Property

    ''' <summary>
    ''' Runs the whole lookup: it sets the query parts, parses the year, gets a link, downloads the
    ''' page and fills the film fields. The outer Try swallows every exception, so any failure
    ''' leaves those fields as they were.
    ''' </summary>
    Public Overrides Sub SearchFilm()

        Try

            ' Both members are assigned on every call, before GetLink runs. The suffix keeps the
            ' web search on the Italian site.
            BaseUrl = "http://www.dogpile.com/search/web?&q="
            EndOfUrl = "+filmitalia.org"

            ' Year is read here, before FilmItaliaWeb2FindInfo can overwrite it with the year
            ' found on the page.
            Dim yearText As String = Year

            ' TryParse sets NameYear to 0 when Year is empty or not a number.
            Integer.TryParse(yearText, NameYear)

            ' Link is checked only after this call. An empty Link skips both the download and the
            ' extraction.
            GetLink(EnumSource.FilmItalia, True)
            Dim UrlContent As String

            ' Starting from an empty string keeps the check further down valid when Link is empty
            ' and the download block never runs.
            UrlContent = String.Empty

            If Not String.IsNullOrEmpty(Link) Then
                Try
                    ' UrlUri is a member, not a local. A bad URI or a failed download leaves the
                    ' content empty, and extraction is skipped.
                    UrlUri = New System.Uri(Link)
                    UrlContent = FindUtils.GetPageAsString(UrlUri)
                Catch ex As Exception
                    UrlContent = String.Empty
                End Try
            End If

            ' Extraction runs only on content that was actually downloaded, so the film fields
            ' stay untouched when there is no page.
            If Not String.IsNullOrEmpty(UrlContent) Then
                ' Sets Time, Year, Plot and PhotoStrip from the downloaded page.
                FilmItaliaWeb2FindInfo(UrlContent)
            End If

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Returns the absolute URL of the first Dogpile result that passes the title and year checks,
    ''' or an empty string.
    ''' </summary>
    Public Overrides Function FindFilmItaliaFilm(ByVal WebSource As String) As String
        ' Any exception inside the loop ends the search and falls through to the final empty
        ' return. No later result is tried.
        Try
            ' The fresh dictionary is replaced at once by the parsed results. Keys are used as
            ' result titles and values as links.
            Dim ht As New Dictionary(Of String, String)
            ' This local Link hides the inherited member, so this function leaves the member
            ' unchanged and only returns the URL.
            Dim Link As String = String.Empty
            Dim AlternativeTitle As String = String.Empty
            Dim EnglishTitle As String = String.Empty
            Dim FoundYear As String = String.Empty
            Dim FoundOK As Boolean = False

            ht = FindUtils.GetDogPileResults(WebSource)
            ' The first entry that passes every check is returned at once, so later entries are
            ' not examined.
            For Each setting In ht
                ' An entry needs both the site suffix in its title and the site host in its link.
                ' Other results are skipped.
                If setting.Key.Contains(" - filmitalia.org") _
                AndAlso setting.Value.Contains("www.filmitalia.org") Then
                    AlternativeTitle = setting.Key
                    Link = setting.Value
                    ' The per-entry values are reset so that a title, year or match flag from an
                    ' earlier entry cannot carry over into this one.
                    EnglishTitle = String.Empty
                    FoundYear = String.Empty
                    FoundOK = False
                    'Trova Anno partendo da AlternativeTitle
                    Try
                        ' The four characters after the space are taken as the year, e.g.
                        ' "Novecento 1976 - filmitalia.org" gives "1976". The " 20" check runs
                        ' second, so it wins when both occur. Too few characters makes Substring
                        ' throw, and FoundYear then stays as it was.
                        If AlternativeTitle.Contains(" 19") Then
                            FoundYear = AlternativeTitle.Substring(AlternativeTitle.IndexOf(" 19") + 1, 4)
                        End If
                    Catch ex As Exception

                    End Try
                    Try
                        If AlternativeTitle.Contains(" 20") Then
                            FoundYear = AlternativeTitle.Substring(AlternativeTitle.IndexOf(" 20") + 1, 4)
                        End If
                    Catch ex As Exception

                    End Try
                    If AlternativeTitle.Contains("(") Then
                        ' "Titolo (Title) ..." gives EnglishTitle "Title" and AlternativeTitle
                        ' "Titolo ". This split runs before tag removal.
                        If AlternativeTitle.IndexOf(")") > AlternativeTitle.IndexOf("(") Then
                            ' For "Titolo (Title)", "(" is at 7 and ")" at 13, so the length is 13
                            ' - 1 - 7 = 5 and the text taken is "Title".
                            EnglishTitle = AlternativeTitle.Substring(AlternativeTitle.IndexOf("(") + 1, AlternativeTitle.IndexOf(")") - 1 - AlternativeTitle.IndexOf("("))
                        End If
                        ' The cut at "(" also happens when there is no ")" after it. In that case
                        ' EnglishTitle stays empty.
                        AlternativeTitle = AlternativeTitle.Substring(0, AlternativeTitle.IndexOf("("))
                    End If

                    If AlternativeTitle.Contains("â€") Then
                        Try
                            ' Removes everything up to the marker plus the one character after it,
                            ' since the marker is two characters long and 3 are added.
                            AlternativeTitle = AlternativeTitle.Remove(0, AlternativeTitle.IndexOf("â€") + 3)
                        Catch ex As Exception

                        End Try
                    End If
                    ' Uses the same marker removal as for AlternativeTitle, on the text taken from
                    ' the brackets.
                    If EnglishTitle.Contains("â€") Then
                        Try
                            EnglishTitle = EnglishTitle.Remove(0, EnglishTitle.IndexOf("â€") + 3)
                        Catch ex As Exception

                        End Try
                    End If

                    ' TrimEnd also removes the space left before "(" by the bracket split.
                    AlternativeTitle = AlternativeTitle.Replace("<em>", "").Replace("</em>", "").Replace("IMDb - ", "").TrimEnd(" ")
                    EnglishTitle = EnglishTitle.Replace("<em>", "").Replace("</em>", "").Replace("IMDb - ", "").TrimEnd(" ")

                    ' Tolgo grassetto
                    AlternativeTitle = AlternativeTitle.Replace("<b>", "").Replace("</b>", "")
                    EnglishTitle = EnglishTitle.Replace("<b>", "").Replace("</b>", "")

                    ' Tolgo tag
                    If AlternativeTitle.Contains("<") AndAlso AlternativeTitle.Contains(">") Then
                        Try
                            Do
                                ' Removes the first "<...>" span each pass. If a ">" comes before
                                ' the first "<", the length goes negative, and the Catch keeps the
                                ' text as it is.
                                AlternativeTitle = AlternativeTitle.Remove(AlternativeTitle.IndexOf("<"), AlternativeTitle.IndexOf(">") + 1 - AlternativeTitle.IndexOf("<"))
                            Loop While AlternativeTitle.Contains("<") AndAlso AlternativeTitle.Contains(">")
                        Catch ex As Exception

                        End Try
                    End If
                    ' Uses the same "<...>" removal loop as above, with the same Catch behaviour.
                    If EnglishTitle.Contains("<") AndAlso EnglishTitle.Contains(">") Then
                        Try
                            Do
                                EnglishTitle = EnglishTitle.Remove(EnglishTitle.IndexOf("<"), EnglishTitle.IndexOf(">") + 1 - EnglishTitle.IndexOf("<"))
                            Loop While EnglishTitle.Contains("<") AndAlso EnglishTitle.Contains(">")
                        Catch ex As Exception

                        End Try
                    End If

                    ' The site prefix is removed here and removed again after CleanName and the
                    ' character replacements below.
                    AlternativeTitle = AlternativeTitle.Replace(" - uscite 2012", "")
                    EnglishTitle = EnglishTitle.Replace(" - uscite 2012", "")
                    AlternativeTitle = AlternativeTitle.Replace("filmitalia.org - ", "")
                    EnglishTitle = EnglishTitle.Replace("filmitalia.org - ", "")

                    AlternativeTitle = FindUtils.CleanName(AlternativeTitle)
                    EnglishTitle = FindUtils.CleanName(EnglishTitle)

                    ' Each Chr(194) becomes "-" and each Chr(183) is dropped. The later " -"
                    ' removal then deletes such a hyphen when a space comes before it.
                    AlternativeTitle = AlternativeTitle.Replace(Chr(194), "-").Replace(Chr(183), "")
                    EnglishTitle = EnglishTitle.Replace(Chr(194), "-").Replace(Chr(183), "")

                    AlternativeTitle = AlternativeTitle.Replace("filmitalia.org - ", "").Replace(" - archivio", "").Replace(" - archive", "")
                    EnglishTitle = EnglishTitle.Replace("filmitalia.org - ", "").Replace(" - archivio", "").Replace(" - archive", "")

                    ' Commas are kept when the search name itself has one, so both sides are
                    ' compared in the same form.
                    If Not SearchName.Contains(",") Then
                        AlternativeTitle = AlternativeTitle.Replace(",", "")
                        EnglishTitle = EnglishTitle.Replace(",", "")
                    End If

                    ' Cuts at the first " 19" or " 20" whatever follows it, so "Novecento 1976"
                    ' becomes "Novecento".
                    Try
                        ' Only AlternativeTitle gets the year cut. EnglishTitle keeps any year it
                        ' contains.
                        If AlternativeTitle.Contains(" 19") Then
                            AlternativeTitle = AlternativeTitle.Substring(0, AlternativeTitle.IndexOf(" 19"))
                        End If
                    Catch ex As Exception

                    End Try

                    Try
                        If AlternativeTitle.Contains(" 20") Then
                            ' This runs after the " 19" cut, so "Film 2001 1999" first becomes
                            ' "Film 2001" and then "Film".
                            AlternativeTitle = AlternativeTitle.Substring(0, AlternativeTitle.IndexOf(" 20"))
                        End If
                    Catch ex As Exception

                    End Try

                    ' Every " -" is dropped, including one left after the year cut.
                    AlternativeTitle = AlternativeTitle.Replace(" -", "")
                    EnglishTitle = EnglishTitle.Replace(" -", "")

                    ' With a known Year, a title match also needs FoundYear equal to Year as text.
                    ' Without one, the title match alone is enough.
                    If Not FindUtils.Is0OrEmpty(Year) Then
                        ' SearchName is tried first, as is and then with ":" and "-" removed from
                        ' both sides. FoundYear is compared to Year as plain text, so "1976"
                        ' matches "1976" only.
                        If FindUtils.AreTheSame(AlternativeTitle, SearchName) OrElse FindUtils.AreTheSame(AlternativeTitle.Replace(":", "").Replace("-", ""), SearchName.Replace(":", "").Replace("-", "")) _
                            OrElse (String.IsNullOrEmpty(EnglishTitle) AndAlso FindUtils.AreTheSame(EnglishTitle, SearchName) OrElse FindUtils.AreTheSame(EnglishTitle.Replace(":", "").Replace("-", ""), SearchName.Replace(":", "").Replace("-", ""))) Then
                            If Not String.IsNullOrEmpty(FoundYear) AndAlso Year = FoundYear Then
                                FoundOK = True
                            End If
                        ElseIf Not String.IsNullOrEmpty(WebName) Then
                            ' WebName is tried only when it is set and SearchName did not match.
                            If (FindUtils.AreTheSame(AlternativeTitle, WebName) OrElse FindUtils.AreTheSame(AlternativeTitle.Replace(":", "").Replace("-", ""), WebName.Replace(":", "").Replace("-", ""))) OrElse (String.IsNullOrEmpty(EnglishTitle) AndAlso FindUtils.AreTheSame(EnglishTitle, WebName) OrElse FindUtils.AreTheSame(EnglishTitle.Replace(":", "").Replace("-", ""), WebName.Replace(":", "").Replace("-", ""))) Then
                                If Not String.IsNullOrEmpty(FoundYear) AndAlso Year = FoundYear Then
                                    FoundOK = True
                                End If
                            End If
                        End If
                        ' The alternative names are checked even after a SearchName or WebName
                        ' match. They can only set FoundOK to True, never back to False.
                        If AlternativeName.Count <> 0 Then
                            For Each Name As String In AlternativeName
                                If FindUtils.AreTheSame(AlternativeTitle, Name) OrElse FindUtils.AreTheSame(AlternativeTitle.Replace(":", "").Replace("-", ""), Name.Replace(":", "").Replace("-", "")) OrElse (String.IsNullOrEmpty(EnglishTitle) AndAlso FindUtils.AreTheSame(EnglishTitle, Name) OrElse FindUtils.AreTheSame(EnglishTitle.Replace(":", "").Replace("-", ""), Name.Replace(":", "").Replace("-", ""))) Then
                                    If Not String.IsNullOrEmpty(FoundYear) AndAlso Year = FoundYear Then
                                        FoundOK = True
                                        ' The first alternative name that matches with the right
                                        ' year is enough.
                                        Exit For
                                    End If
                                End If
                            Next
                        End If
                    Else
                        ' Same order of checks as above, but with no year condition, because no
                        ' usable Year was given.
                        If FindUtils.AreTheSame(AlternativeTitle, SearchName) OrElse FindUtils.AreTheSame(AlternativeTitle.Replace(":", "").Replace("-", ""), SearchName.Replace(":", "").Replace("-", "")) OrElse (String.IsNullOrEmpty(EnglishTitle) AndAlso FindUtils.AreTheSame(EnglishTitle, SearchName) OrElse FindUtils.AreTheSame(EnglishTitle.Replace(":", "").Replace("-", ""), SearchName.Replace(":", "").Replace("-", ""))) Then
                            FoundOK = True
                        ElseIf Not String.IsNullOrEmpty(WebName) Then
                            If FindUtils.AreTheSame(AlternativeTitle, WebName) OrElse FindUtils.AreTheSame(AlternativeTitle.Replace(":", "").Replace("-", ""), WebName.Replace(":", "").Replace("-", "")) OrElse (String.IsNullOrEmpty(EnglishTitle) AndAlso FindUtils.AreTheSame(EnglishTitle, WebName) OrElse FindUtils.AreTheSame(EnglishTitle.Replace(":", "").Replace("-", ""), WebName.Replace(":", "").Replace("-", ""))) Then
                                FoundOK = True
                            End If
                        End If
                        If AlternativeName.Count <> 0 Then
                            For Each Name As String In AlternativeName
                                If FindUtils.AreTheSame(AlternativeTitle, Name) OrElse FindUtils.AreTheSame(AlternativeTitle.Replace(":", "").Replace("-", ""), Name.Replace(":", "").Replace("-", "")) OrElse (String.IsNullOrEmpty(EnglishTitle) AndAlso FindUtils.AreTheSame(EnglishTitle, Name) OrElse FindUtils.AreTheSame(EnglishTitle.Replace(":", "").Replace("-", ""), Name.Replace(":", "").Replace("-", ""))) Then
                                    FoundOK = True
                                    Exit For
                                End If
                            Next
                        End If
                    End If
                    ' A title match alone is not enough. The link must also contain "did=", or the
                    ' search moves on to the next entry.
                    If FoundOK Then
                        If Link.Contains("did=") Then
                            Return "http://" & Link.Replace("&amp;", "&")
                        End If
                    End If
                End If
            Next
        Catch ex As Exception
        End Try
        ' Reached when no entry passes the checks or an exception ended the search.
        Return String.Empty
    End Function

    ''' <summary>
    ''' Every lambda catches all exceptions, so no task faults and the Waits need no Try. If a Wait
    ''' times out it returns False, and Result still blocks until the task ends.
    ''' </summary>
    Private Sub FilmItaliaWeb2FindInfo(ByVal UrlContent As String)

        ' Each Wait allows 10 s from the moment it is called. The four waits together can
        ' therefore take up to 40 s.
        Dim ts As TimeSpan = TimeSpan.FromMilliseconds(10000)

        ' Each extractor is built as an unstarted task and then started, so all four read the same
        ' content at the same time.
        Dim t1 As Task(Of ArrayList) = New Task(Of ArrayList)(Function()
                                                                  Try
                                                                      Return FindUtils.FindPhotoStrip(EnumSource.FilmItalia, UrlContent, "")
                                                                  Catch ex As Exception
                                                                      ' PhotoStrip becomes Nothing when the photo strip
                                                                      ' cannot be read.
                                                                      Return Nothing
                                                                  End Try
                                                              End Function)
        ' The task starts right after it is created, so it is already running while the other
        ' tasks are being built.
        t1.Start()
        Dim t2 As Task(Of String) = New Task(Of String)(Function()
                                                            Try
                                                                Return FindUtils.FindYear(EnumSource.FilmItalia, UrlContent)
                                                            Catch ex As Exception
                                                                Return String.Empty
                                                            End Try
                                                        End Function)
        t2.Start()
        Dim t3 As Task(Of String) = New Task(Of String)(Function()
                                                            Try
                                                                Return FindUtils.FindRuntime(EnumSource.FilmItalia, UrlContent)
                                                            Catch ex As Exception
                                                                Return String.Empty
                                                            End Try
                                                        End Function)
        t3.Start()
        Dim t4 As Task(Of String) = New Task(Of String)(Function()
                                                            Try
                                                                Return FindUtils.FindPlot(EnumSource.FilmItalia, UrlContent)
                                                            Catch ex As Exception
                                                                Return String.Empty
                                                            End Try
                                                        End Function)
        t4.Start()
        ' The tasks are waited on in the order runtime, year, plot, photo strip. A field is
        ' assigned only when its Wait returns True, so a task that runs too long leaves that field
        ' unchanged.
        If t3.Wait(ts) Then Me.Time = t3.Result
        ' This overwrites the Year that SearchFilm parsed into NameYear. The parse happened
        ' earlier, so NameYear keeps the value from the search criteria.
        If t2.Wait(ts) Then Me.Year = t2.Result
        If t4.Wait(ts) Then Me.Plot = t4.Result
        ' PhotoStrip can be set to Nothing here, because the lambda returns Nothing when reading
        ' the photo strip throws.
        If t1.Wait(ts) Then Me.PhotoStrip = t1.Result

    End Sub

End Class
