' Looks a film up through a search page that is loaded in a browser control on its own thread.
' SearchFilm runs a WeBrowser on a background STA thread and pumps UI messages until that thread
' ends. It then reads doc, which is written only by WebAnswer, the IWebBrowser callback on this
' instance. FindNetFlixFilm picks the result whose title matches and whose year is within one of
' the criteria year, and that page is fetched. NetFlixFindInfo extracts director, recommendations,
' poster, runtime, plot, genre, parental and user rating, mostly in parallel tasks. doc is cleared
' after every search, so each search depends on the callback of its own browser run.
Imports System.Text.RegularExpressions
Imports System.ComponentModel
Imports System.Threading


Public Class NetFlix
    Inherits SearchEngine
    Implements IWebBrowser

    ''' <summary>
    ''' Result-page text handed back through WebAnswer; written under SyncLock and read by
    ''' SearchFilm only after the browser thread has ended.
    ''' </summary>
    Private doc As String

    Public Overrides ReadOnly Property Source As EnumSource
        Get
            Return EnumSource.NetFlix
        End Get
    End Property

    Public Sub New(ByVal SC As FilmSearchCriteria)
        MyBase.New(SC)
    End Sub

    Public Overrides Sub SearchFilm()                                               'rev 6.5.2
        Try
            Integer.TryParse(Year, NameYear)
            ' The adjusted name is cleaned of symbols next and appended directly to the search
            ' URL.
            Dim FilmName = GetFilmNameForSearch(Source, SearchName)
            Dim thread As Thread

            FilmName = ReplaceSymbolsAndFixName(FilmName)
            BaseUrl = "http://dvd.netflix.com/Search?v1="
            thread = Nothing
            thread = New Thread(Sub()
                                    ' Passing Me as _cClass gives the browser this IWebBrowser
                                    ' instance.
                                    Dim browser As New WeBrowser With {.url = BaseUrl & FilmName, ._cClass = Me}
                                    browser.Navigate()
                                End Sub)
            'Make the thread an STA thread. 
            thread.SetApartmentState(ApartmentState.STA)
            ' A background thread does not keep the process alive if the application exits during
            ' navigation.
            thread.IsBackground = True
            thread.Start()

            If thread IsNot Nothing Then
                ' Waits with no time limit; DoEvents keeps the UI responsive while the browser
                ' thread works.
                While thread.IsAlive
                    Application.DoEvents()
                End While
            End If

            ' On the first search doc is Nothing if the callback never ran. After an earlier
            ' search it is an empty string, so FindNetFlixFilm still runs and finds nothing.
            If Not IsNothing(doc) Then
                Html = doc.ToString
                Link = FindNetFlixFilm(Html)
            End If

            ' FindNetFlixFilm returns Nothing on no match, which IsNullOrEmpty treats as empty.
            If Not String.IsNullOrEmpty(Link) Then
                Html = FindUtils.GetHtml(Link)
                NetFlixFindInfo(Html)
            End If
            thread = Nothing
        Catch ex As Exception
        End Try
        ' Placed outside the Try so a failed search still clears doc for the next one.
        doc = ""
    End Sub

    Public Overrides Function FindNetFlixFilm(ByVal WebSource As String) As String
        Dim results As New ArrayList
        Dim link As String = String.Empty
        Dim title As String = String.Empty
        Dim foundYear As String = String.Empty
        Dim plusONEyear As String = String.Empty
        Dim minusONEyear As String = String.Empty

        results = FindUtils.GetNetFlixResults(WebSource)

        For Each r As Object In results                                         'rev 6.5.2
            Dim result As FindUtils.LinkResult = CType(r, FindUtils.LinkResult) 'rev 6.5.2
            link = result.Link
            title = result.Title
            foundYear = result.Year

            Try
                ' For Year 2005 the window is 2004 to 2006. An empty or non-numeric Year makes
                ' CInt throw, leaving both neighbours empty.
                plusONEyear = (CInt(Year) + 1).ToString
            Catch ex As Exception
                plusONEyear = String.Empty
            End Try

            Try
                minusONEyear = (CInt(Year) - 1).ToString
            Catch ex As Exception
                minusONEyear = String.Empty
            End Try

            If FindUtils.AreTheSame(title, SearchName) OrElse FindUtils.AreTheSame(title.Replace(":", "").Replace("-", ""), SearchName.Replace(":", "").Replace("-", "")) Then          'rev 6.5.5
                ' A SearchName match with no Year, or with a year outside the window, skips this
                ' result. Because this branch and the WebName branch always Return or Continue,
                ' alternative names are only tried when WebName is empty.
                If FindUtils.Is0OrEmpty(Year) OrElse (Year <> foundYear AndAlso plusONEyear <> foundYear AndAlso minusONEyear <> foundYear) Then Continue For
                Return link
            ElseIf Not String.IsNullOrEmpty(WebName) Then
                ' AndAlso binds first, so a result is skipped unless its title matches WebName (as
                ' is or without colons and dashes) and its year is within the window.
                If (Not FindUtils.AreTheSame(title, WebName)) AndAlso (Not FindUtils.AreTheSame(title.Replace(":", "").Replace("-", ""), WebName.Replace(":", "").Replace("-", ""))) OrElse FindUtils.Is0OrEmpty(Year) OrElse (Year <> foundYear AndAlso plusONEyear <> foundYear AndAlso minusONEyear <> foundYear) Then Continue For
                Return link
            End If
            If AlternativeName.Count <> 0 Then
                For Each f As String In AlternativeName
                    If FindUtils.AreTheSame(title, f) OrElse FindUtils.AreTheSame(title.Replace(":", "").Replace("-", ""), f.Replace(":", "").Replace("-", "")) Then
                        If (Not FindUtils.Is0OrEmpty(Year)) Then
                            If Year = foundYear OrElse plusONEyear = foundYear OrElse minusONEyear = foundYear Then
                                Return link
                            End If
                        End If
                    End If
                Next
            End If
        Next
        ' Nothing, not an empty string, signals that no result matched.
        Return Nothing
    End Function

    Private Function NetFlixFindInfo(ByVal UrlContent As String) As Boolean
        Dim WebSource = UrlContent
        Dim span As TimeSpan = TimeSpan.FromMilliseconds(10000)
        Dim Director As New ArrayList

        'for regex search
        WebSource = WebSource.Replace("  ", "").Replace(vbLf, "").Replace(vbCr, "").Replace(vbTab, "")

        ' The director and recommendation tasks have no Try of their own, so their exceptions
        ' surface at Wait and are caught below; the five string lookups return empty on error
        ' instead.
        Dim ltask = New Task(Of ArrayList)(Function() FindUtils.FindDirector(EnumSource.NetFlix, WebSource))
        ltask.Start()
        Dim rtask = New Task(Of ArrayList)(Function() FindUtils.FindRecommended(EnumSource.NetFlix, WebSource))
        rtask.Start()

        Dim backgroundTask1 = New Task(Of String)(Function()
                                                      Try
                                                          Return FindUtils.FindPoster(EnumSource.NetFlix, WebSource)
                                                      Catch
                                                          Return String.Empty
                                                      End Try
                                                  End Function)
        backgroundTask1.Start()
        Dim backgroundTask2 = New Task(Of String)(Function()
                                                      Try
                                                          Return FindUtils.FindRuntime(EnumSource.NetFlix, WebSource)
                                                      Catch
                                                          Return String.Empty
                                                      End Try
                                                  End Function)
        backgroundTask2.Start()
        Dim backgroundTask3 = New Task(Of String)(Function()
                                                      Try
                                                          Return FindUtils.FindPlot(EnumSource.NetFlix, WebSource)
                                                      Catch
                                                          Return String.Empty
                                                      End Try
                                                  End Function)
        backgroundTask3.Start()
        Dim backgroundTask4 = New Task(Of String)(Function()
                                                      Try
                                                          Return FindUtils.FindGenre(EnumSource.NetFlix, WebSource)
                                                      Catch
                                                          Return String.Empty
                                                      End Try
                                                  End Function)
        backgroundTask4.Start()
        Dim backgroundTask5 = New Task(Of String)(Function()
                                                      Try
                                                          Return FindUtils.FindParentalRating(EnumSource.NetFlix, WebSource)
                                                      Catch
                                                          Return String.Empty
                                                      End Try
                                                  End Function)
        backgroundTask5.Start()

        ' The user rating is read on this thread while the tasks run, rounded to two decimals,
        ' then converted by Replace5RatingToLetter; a parse failure gives 0.
        Dim myusers As Double = 0
        Try
            Dim s = FindUtils.FindUsers(EnumSource.NetFlix, WebSource)
            If Not String.IsNullOrEmpty(s) Then myusers = Math.Round(Double.Parse(s, System.Globalization.CultureInfo.InvariantCulture), 2)
        Catch
            myusers = 0
        End Try
        Users = FindUtils.Replace5RatingToLetter(myusers)

        Try
            ' Each Wait allows up to ten seconds, and on timeout the field keeps its previous
            ' value. The tasks already run concurrently, so the waits mostly overlap.
            If ltask.Wait(span) Then Director = ltask.Result
            Try
                ' Director list layout as used here: 0 the name, 2 picture, 3 biography, 4 and 5
                ' ArrayLists copied into DirectorKnown and DirectorKnownTxt. A shorter or empty
                ' list stops at the first missing index and is caught, keeping what was already
                ' set.
                Me.Director = Director(0).ToString
            Catch
            End Try
            ' The extra director details are copied only when the FindDirectorInfo setting is on.
            If My.Settings.FindDirectorInfo Then
                Try
                    DirectorPic = Director(2).ToString
                    DirectorBio = Director(3).ToString
                    FindUtils.CopyArraylist(CType(Director(4), ArrayList), DirectorKnown)
                    FindUtils.CopyArraylist(CType(Director(5), ArrayList), DirectorKnownTxt)
                Catch
                End Try
            End If
        Catch
        End Try

        Try
            If rtask.Wait(span) AndAlso Not IsNothing(rtask.Result) Then
                ' Element 0 is the recommended list and, when present, element 1 its companion
                ' text list.
                If Not rtask.Result.Count.Equals(0) Then
                    Recomended = CType(rtask.Result(0), ArrayList)
                    If rtask.Result.Count > 1 Then RecomendedTxt = CType(rtask.Result(1), ArrayList)
                End If
            End If
        Catch
        End Try

        ' A lookup that failed inside its task still completes, so its field is set to an empty
        ' string rather than left unchanged.
        If backgroundTask1.Wait(span) Then Pic = backgroundTask1.Result
        If backgroundTask2.Wait(span) Then Time = backgroundTask2.Result
        If backgroundTask3.Wait(span) Then Plot = backgroundTask3.Result
        If backgroundTask4.Wait(span) Then Genre = backgroundTask4.Result
        If backgroundTask5.Wait(span) Then Parental = backgroundTask5.Result

        ' Returns True on every path.
        Return True
    End Function

    'Thread to write searchresult
    Public Sub WebAnswer(websource As String) Implements IWebBrowser.WebAnswer
        Try
            ' The lock guards the write against other threads; SearchFilm reads doc only after the
            ' browser thread has stopped.
            SyncLock Me
                doc = websource
            End SyncLock
        Catch ex As Exception
        End Try
    End Sub

End Class
