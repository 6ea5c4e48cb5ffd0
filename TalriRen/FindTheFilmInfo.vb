' Fills one Film object by querying many web search engines in stages, then saves the result as
' local XML and, when the web store is running, as a web record. If the web store already holds
' the film's id, FindFilmInfo fills everything from there and stops early. Otherwise the stages
' run in turn, mostly as Parallel.For batches that all merge into the shared _finalFilm. The
' values from earlier stages decide which later engines are queued. Progress flows through Prog,
' partly through the Shared AddToProg event. Cast links arrive through FindUtils.AddToActors.
' Dispose must be called to unhook both shared events.
Imports System.Threading
Imports WatTmdb.V3
Imports System.Security
Imports System.Xml
Imports HtmlAgilityPack
Imports System.Threading.Tasks

''' <summary>
''' Implements IWebBrowser so that a WeBrowser running on its own thread can hand page source back
''' through WebAnswer. Implements IDisposable because New subscribes to two shared events that only
''' Dispose removes.
''' </summary>
Public Class FindTheFilmInfo
    Implements IDisposable, IWebBrowser

    Dim _tempName As String
    Dim WithEvents _GetInfo As New GetInformation(Nothing)
    ''' <summary>
    ''' _finalFilm is the single accumulator that every stage writes into, including Parallel.For
    ''' worker threads and the background photo-strip task. Its field values decide which later
    ''' stages run at all.
    ''' </summary>
    Dim _finalFilm As New Film
    ''' <summary>
    ''' _Title holds the id that CheckIfFoundInService cuts from the link. PassToService rejects the
    ''' film while it is empty, and the final web write copies it into ImdbTitle.
    ''' </summary>
    Dim _Title As String = String.Empty
    ''' <summary>
    ''' Remembers the last id looked up in the web store, so FindInService never asks for the same
    ''' id twice in a row on one instance.
    ''' </summary>
    Dim _ServiceCheckedTitle As String = String.Empty
    ''' <summary>
    ''' Starts empty and is first filled from _finalFilm.ImdbPath by CheckIfFoundInService. Once
    ''' set, every later check copies it back over ImdbPath.
    ''' </summary>
    Dim _TitleLink As String
    Dim _NyFilm As New Film
    Dim _lockobject As Object = New Object()
    ''' <summary>
    ''' WebAnswer writes the page source here on the scraper thread. The ImdbRecommended stage reads
    ''' it only after that thread has ended, and it stays Nothing if WebAnswer never ran.
    ''' </summary>
    Dim doc As String
    Dim RecommendedReturned As Boolean
    ''' <summary>
    ''' Set only when the scraper thread is started; it gates the ImdbRecommended parse of doc.
    ''' </summary>
    Dim RecommendedPassed As Boolean
    ''' <summary>
    ''' When the caller passes no token this holds the default token, which is never cancelled, so
    ''' Prog then never throws.
    ''' </summary>
    Dim _Token As CancellationToken
    Dim _Progress As Action(Of ProgressEventArgs)
    ''' <summary>
    ''' Records the first id checked. CheckIfFoundInService skips the service lookup when the id it
    ''' derives equals this value, which keeps the second check from repeating the first.
    ''' </summary>
    Private _GoggleTitle As String = String.Empty
    ''' <summary>
    ''' Maps an actor name to the links collected for it through AddToCast. It is locked on itself
    ''' because the event can fire from several search threads at once, and it is handed to
    ''' CastPics.
    ''' </summary>
    Dim Cast As Dictionary(Of String, ArrayList) = New Dictionary(Of String, ArrayList)()
    ''' <summary>
    ''' Keeps the caller's film name for naming image files in TryLoadPic and for restoring FilmName
    ''' before saving.
    ''' </summary>
    Private _orginalName As String
    ''' <summary>
    ''' Because the event is Shared, a raise from any instance reaches the AddToProgress handler of
    ''' every instance subscribed in New, not only the instance that raised it.
    ''' </summary>
    Public Shared Event AddToProg As DAddtoProg

    ''' <summary>
    ''' Both subscriptions are to shared events, so this instance stays reachable and keeps
    ''' receiving calls until Dispose removes them.
    ''' </summary>
    Public Sub New()
        AddHandler AddToProg, AddressOf AddToProgress
        AddHandler FindUtils.AddToActors, AddressOf AddToCast
    End Sub

    'PROGRESS

    Private Sub AddToProgress(ByVal value As Integer)

        ' Runs on whichever thread raised AddToProg, often a Parallel.For worker, so the progress
        ' callback and any cancellation exception happen on that thread. The ampersand is doubled
        ' so a WinForms label shows it literally instead of as an access-key prefix.
        Prog("Searching " & _finalFilm.FilmName.ToString.Replace(" & ", " && "), value)

    End Sub

    'WEBBROWSER - used to get recommended films from Imdb to avoid blacklisting

    Public Sub WebAnswer(websource As String) Implements IWebBrowser.WebAnswer
        ' Called by the WeBrowser that the scraper thread creates with _cClass set to this
        ' instance. The lock sets doc and the flag as one step, and any exception is swallowed so
        ' the browser side never sees one.
        Try
            SyncLock Me
                doc = websource
                RecommendedReturned = True
            End SyncLock
        Catch ex As Exception
        End Try
    End Sub

    'PROGRESS
    Private Sub Prog(ByVal text As String, ByVal value As Integer)

        ' The value is a per-step amount, not a running total. Each search block below sizes its
        ' closing call so that the AddToProg raises plus that call add up to a fixed share.
        Dim args As New ProgressEventArgs(text, value)


        ' On cancellation the caller first gets an Aborting report with value 0, then an
        ' OperationCanceledException is thrown. When this runs inside a Parallel.For body, that
        ' exception reaches FindFilmInfo wrapped in an AggregateException.
        If _Token.IsCancellationRequested Then

            args.Text = "Aborting ... Please Wait"
            args.Value = 0
            If _Progress IsNot Nothing Then _Progress.Invoke(args)
            _Token.ThrowIfCancellationRequested()
        End If

        ' FindFilmInfo accepts Nothing for progress, and then no report is sent.
        If _Progress IsNot Nothing Then _Progress.Invoke(args)


    End Sub


    'SEARCH FOR FILM INFO-------------------------------------------------------------------------------------------------------------------------------

    Public Function FindFilmInfo(ByVal FilmName As String, ByVal NameYear As Integer, Optional ByVal TitleLink As String = "", Optional ByVal progress As Action(Of ProgressEventArgs) = Nothing, Optional ByVal FilmPaths As FilmPaths = Nothing, Optional ByVal Token As CancellationToken = Nothing) As Boolean


        ' FindFilmInfo returns True on every path that completes: early when the web store already
        ' holds the film, or after all stages. Cancellation and uncaught errors leave as
        ' exceptions. nyTimesSearch and photoStripSearch stay Nothing unless their stage starts a
        ' background task.
        Dim nyTimesSearch As Task = Nothing
        Dim NyRecommendedSearch As NyRecommended = Nothing
        Dim photoStripSearch As Task = Nothing
        ' Each join of a background task uses this limit. The wait returns after ten seconds even
        ' if the task is still running, and nothing stops the task.
        Dim timeout As TimeSpan = TimeSpan.FromMilliseconds(10000)

        Dim _ViewHelper As New ViewHelper
        Dim _Utils = Utils.GetSingleton

        ' The caller's options are stored in fields because Prog and AddToProgress read them from
        ' other methods and from worker threads.
        _Token = Token
        _Progress = progress
        _orginalName = FilmName

        ' GetSearchCriteria is called again for every engine below, after the earlier stages have
        ' updated _finalFilm.
        _finalFilm.FilmName = FilmName
        _finalFilm.SearchName = FilmName

        ' Year is kept as text, so a NameYear of 0 becomes "0", which the Poster stage tests for.
        _finalFilm.Year = NameYear.ToString
        ' An empty TitleLink leaves ImdbPath empty, and that is what triggers the Google stage
        ' next.
        _finalFilm.ImdbPath = TitleLink

        ' If FilmPaths is Nothing, every path and subtitle field becomes an empty string.
        GetPaths(FilmPaths)

        Dim NodeService As New NodeService

        Prog("Searching " & _finalFilm.FilmName.Replace(" & ", " && "), 10)

        '1. GET Imdb Film info from Talriren webdb (doesnt need tmdbinfo)-------------------------------------------------------

        If String.IsNullOrEmpty(TitleLink) Then

            ' Runs only when there is no known link. Its results are merged through UpdateFilm
            ' before the first service check, and that check only proceeds if ImdbPath or
            ' _TitleLink is non-empty by then.
            Dim GoogleInfoSearch As New Google(_finalFilm.GetSearchCriteria)
            GoogleInfoSearch.SearchFilm()
            _finalFilm.UpdateFilm(EnumSource.Google, GoogleInfoSearch)
            GoogleInfoSearch.Dispose()

        End If

        Prog("Searching " & _finalFilm.FilmName.ToString.Replace(" & ", " && "), 3)

        'Get Add info from TalriRen Webdb to write to xml (hardcoded by me)--------------------------------------------------------------------------------

        If CheckIfFoundInService() Then
            ' A hit in the web store has already filled _finalFilm and written the XML inside
            ' FindInService, so nothing else runs.
            Return True

        Else

            ' Runs only when the store had no record.
            Dim ImdbInfoSearch As New Imdb(_finalFilm.GetSearchCriteria)
            ImdbInfoSearch.SearchFilm()
            _finalFilm.UpdateFilm(EnumSource.IMDB, ImdbInfoSearch)
            ImdbInfoSearch.Dispose()
        End If

        ' Case by case. If the first check had a link, _TitleLink is now set, ImdbPath is reset to
        ' it, the id equals _GoggleTitle and the lookup is skipped. If the first check had no
        ' link, the link the Imdb stage stored is looked up now, once.
        If CheckIfFoundInService() Then

            Return True

        Else

            '2. GET nytimes recommended films (as a task running in background curently limited to 10 calls a minute if registered with nytimes)-------------------

            If _finalFilm.RecomendedTxt.Count >= 5 AndAlso _finalFilm.Recomended.Count < 5 Then
                ' Runs only when at least five recommended titles are known as text but fewer than
                ' five resolved entries exist. The search works on its own long-running task over
                ' its own list of the titles, and is joined after the CastPics stage.
                NyRecommendedSearch = New NyRecommended(_finalFilm.GetSearchCriteria)
                NyRecommendedSearch.RecomendedTxt.AddRange(_finalFilm.RecomendedTxt)
                nyTimesSearch = Task.Factory.StartNew(Sub() NyRecommendedSearch.SearchFilm(), TaskCreationOptions.LongRunning)
            End If

            Prog("Searching " & _finalFilm.FilmName.ToString.Replace(" & ", " && "), 3)

            ' This list is reused by every stage below and cleared between stages. Each stage's
            ' Parallel.For runs SearchFilm, merges through UpdateFilm, disposes the engine and
            ' raises AddToProg(3), all on worker threads against the one shared _finalFilm.
            Dim SearchEngines As List(Of SearchEngine)
            'Most valuable search sources
            Dim TMdb As New TheMovieDB(_finalFilm.GetSearchCriteria)
            Dim MovieStillsSearch As New MovieStillsDB(_finalFilm.GetSearchCriteria)
            Dim kinopoisk As New Kinopoisk(_finalFilm.GetSearchCriteria)
            SearchEngines = New List(Of SearchEngine)({TMdb, MovieStillsSearch, kinopoisk})

            ' Parallel.For returns only after every queued engine has finished, so the country
            ' tests below see the merged results of these three engines.
            Parallel.For(0, SearchEngines.Count, Sub(i)

                                                     SearchEngines(i).SearchFilm()
                                                     _finalFilm.UpdateFilm(SearchEngines(i).Source, SearchEngines(i))
                                                     SearchEngines(i).Dispose()
                                                     RaiseEvent AddToProg(3)

                                                 End Sub)
            SearchEngines.Clear()

            'EASTERN SOURCES-----------------------------------------------------------------------------------------
            If _finalFilm.Country.ToLower = "india" Then
                Dim GoMolo As New GoMolo(_finalFilm.GetSearchCriteria)
                SearchEngines.Add(GoMolo)
            End If

            If _finalFilm.Country.ToLower = "south korea" Then
                Dim hanCinema As New HanCinema(_finalFilm.GetSearchCriteria)
                SearchEngines.Add(hanCinema)
            End If

            If _finalFilm.Country.ToLower = "south africa" Then
                Dim theMovieSite As New TheMovieSite(_finalFilm.GetSearchCriteria)
                SearchEngines.Add(theMovieSite)
            End If

            If _finalFilm.Country.ToLower = "romania" Then
                Dim cinemagia As New Cinemagia(_finalFilm.GetSearchCriteria)
                SearchEngines.Add(cinemagia)
            End If

            If _finalFilm.Country.ToLower = "japan" OrElse _finalFilm.Country.ToLower = "hong kong" OrElse _finalFilm.Country.ToLower = "china" Then
                Dim AsianSearch As New AsianWiki(_finalFilm.GetSearchCriteria)
                SearchEngines.Add(AsianSearch)
            End If

            Parallel.For(0, SearchEngines.Count, Sub(i)

                                                     SearchEngines(i).SearchFilm()
                                                     _finalFilm.UpdateFilm(SearchEngines(i).Source, SearchEngines(i))
                                                     SearchEngines(i).Dispose()
                                                     RaiseEvent AddToProg(3)

                                                 End Sub)

            ' SearchEngines.Count is still the queued count here, before Clear. One regional
            ' engine means 3 was reported through AddToProg, so 15 - 3 = 12 more is added; with
            ' none, all 15 come from this call.
            Prog("Searching " & _finalFilm.FilmName.ToString.Replace(" & ", " && "), 15 - (SearchEngines.Count * 3))
            SearchEngines.Clear()

            '3.GET Filmaffinity, user ratings page-------------------------------------------------------------------------------
            If Not _finalFilm.Country.ToLower = "usa" AndAlso Not _finalFilm.Country.ToLower = "united states" OrElse String.IsNullOrEmpty(_finalFilm.UserRating) OrElse String.IsNullOrEmpty(_finalFilm.Time) OrElse String.IsNullOrEmpty(_finalFilm.Plot) OrElse String.IsNullOrEmpty(_finalFilm.Pic) Then
                Dim FilmAffinity As New Filmaffinity(_finalFilm.GetSearchCriteria)
                SearchEngines.Add(FilmAffinity)

                Dim MoviePlayer As New MoviePlayer(_finalFilm.GetSearchCriteria)
                SearchEngines.Add(MoviePlayer)

            End If

            'Italian sources----------------------------------------------------------------------------------------------------------------

            If _finalFilm.Country.ToLower = "italy" Then
                ' The Italian engines share the next Parallel.For with the two queued above, so
                ' the closing Prog subtracts 3 for each of up to four engines.
                Dim FilmItalia As New FilmItalia(_finalFilm.GetSearchCriteria)
                SearchEngines.Add(FilmItalia)

                Dim MyMovies As New MyMovies(_finalFilm.GetSearchCriteria)
                SearchEngines.Add(MyMovies)
            End If


            Parallel.For(0, SearchEngines.Count, Sub(i)

                                                     SearchEngines(i).SearchFilm()
                                                     _finalFilm.UpdateFilm(SearchEngines(i).Source, SearchEngines(i))
                                                     SearchEngines(i).Dispose()
                                                     RaiseEvent AddToProg(3)

                                                 End Sub)

            ' Example: with only FilmAffinity and MoviePlayer queued, 6 was reported through
            ' AddToProg and this adds 15 - 6 = 9.
            Prog("Searching " & _finalFilm.FilmName.ToString.Replace(" & ", " && "), 15 - (SearchEngines.Count * 3))
            SearchEngines.Clear()

            '3+------------------------------------------------------------------------------------------------------------------------

            If IsNothing(_finalFilm.PhotoStrip) OrElse Not _finalFilm.PhotoStrip.Count = 4 AndAlso My.Settings.FindPhotoStrips = True Then

                ' Again AndAlso first: (pic and plot both present) or a user rating present. The
                ' task merges through UpdateFilm while the later stages also write to _finalFilm,
                ' and it is joined only at FINISH.
                If Not String.IsNullOrEmpty(_finalFilm.Pic) AndAlso Not String.IsNullOrEmpty(_finalFilm.Plot) OrElse Not String.IsNullOrEmpty(_finalFilm.UserRating) Then

                    photoStripSearch = Task.Factory.StartNew(Sub()

                                                                 Dim PhotoSearch As New PhotoStrip(_finalFilm.GetSearchCriteria)
                                                                 PhotoSearch.FindPhotoStrips()
                                                                 _finalFilm.UpdateFilm(PhotoSearch.Source, PhotoSearch)
                                                                 PhotoSearch.Dispose()

                                                             End Sub, TaskCreationOptions.LongRunning)
                End If
            End If

            'SECOND STAGE - Doing Global searches now

            Dim SoundTrack As New SoundTrackSE(_finalFilm.GetSearchCriteria)
            ' These four engines run for every film that gets this far. Four engines report 12
            ' through AddToProg, so 12 - 12 = 0 is added below.
            SearchEngines.Add(SoundTrack)

            Dim Rottentommatoes As New RottenTommatoes(_finalFilm.GetSearchCriteria)
            SearchEngines.Add(Rottentommatoes)

            Dim Youtube As New YouTubeSE(_finalFilm.GetSearchCriteria)
            SearchEngines.Add(Youtube)

            Dim MetaCritic As New MetaCritic(_finalFilm.GetSearchCriteria)
            SearchEngines.Add(MetaCritic)

            Parallel.For(0, SearchEngines.Count, Sub(i)

                                                     SearchEngines(i).SearchFilm()
                                                     _finalFilm.UpdateFilm(SearchEngines(i).Source, SearchEngines(i))
                                                     SearchEngines(i).Dispose()
                                                     RaiseEvent AddToProg(3)

                                                 End Sub)

            Prog("Searching " & _finalFilm.FilmName.ToString.Replace(" & ", " && "), 12 - (SearchEngines.Count * 3))
            SearchEngines.Clear()

            '5 (was 4). GET Netflix Recommended page (Only if info has not been found elsewhere)---------------------------------
            If String.IsNullOrEmpty(_finalFilm.Director) OrElse _finalFilm.Recomended.Count < 5 OrElse String.IsNullOrEmpty(_finalFilm.Time) OrElse String.IsNullOrEmpty(_finalFilm.Plot) OrElse String.IsNullOrEmpty(_finalFilm.Genre) OrElse String.IsNullOrEmpty(_finalFilm.Parental) OrElse String.IsNullOrEmpty(_finalFilm.UserRating) Then
                Dim NetFlix As New NetFlix(_finalFilm.GetSearchCriteria)
                SearchEngines.Add(NetFlix)
            End If

            Dim Allocine As New Allocine(_finalFilm.GetSearchCriteria)
            SearchEngines.Add(Allocine)


            Parallel.For(0, SearchEngines.Count, Sub(i)

                                                     SearchEngines(i).SearchFilm()
                                                     _finalFilm.UpdateFilm(SearchEngines(i).Source, SearchEngines(i))
                                                     SearchEngines(i).Dispose()
                                                     RaiseEvent AddToProg(3)

                                                 End Sub)

            ' With NetFlix and Allocine queued this adds 6 - 6 = 0; with Allocine alone it adds 3.
            ' The list is not cleared until after the scraper thread starts.
            Prog("Searching " & _finalFilm.FilmName.ToString.Replace(" & ", " && "), 6 - (SearchEngines.Count * 3))


            '7. GET Cast pics-------------------------------------------------------------------------------------------------
            Dim CastPics As New CastPics(_finalFilm.GetSearchCriteria, Cast)
            ' Cast was filled by AddToCast while the earlier stages raised AddToActors, so this
            ' stage has to come after them.
            CastPics.SearchFilm()
            _finalFilm.UpdateFilm(EnumSource.CastPics, CastPics)
            CastPics.Dispose()

            ' UpdateFilm runs with whatever NyRecommendedSearch holds once the wait returns,
            ' whether the task finished or the ten seconds ran out.
            If Not nyTimesSearch Is Nothing AndAlso Not NyRecommendedSearch Is Nothing Then
                nyTimesSearch.Wait(timeout)
                _finalFilm.UpdateFilm(EnumSource.NYTimesRecommended, NyRecommendedSearch)
            End If

            '8. GET Imdb Recommended films from imdb---------------------------------------------------------------------------------------------
            Dim scraperthread As Thread = Nothing
            ' Skipped when the film opts out or already has five recommended entries. In that case
            ' RecommendedPassed stays False and doc is never parsed.
            If _finalFilm.SearchImdbRecommended AndAlso Not _finalFilm.Recomended.Count = 5 Then

                ' WeBrowser fetches the page at ImdbPath and reports back through WebAnswer,
                ' because _cClass is this instance.
                scraperthread = New Thread(New ThreadStart(Sub()
                                                               Dim webcl As New WeBrowser
                                                               webcl.url = _finalFilm.ImdbPath
                                                               webcl._cClass = Me
                                                               webcl.Navigate()
                                                           End Sub))
                ' Apartment state can only be set before Start. IsBackground keeps the thread from
                ' holding the process open.
                scraperthread.SetApartmentState(ApartmentState.STA)
                scraperthread.IsBackground = True
                scraperthread.Start()
                RecommendedPassed = True
            Else
                RecommendedReturned = True
            End If

            SearchEngines.Clear()

            ' Amazon is queued now but only searched in the Parallel.For after the ImdbRecommended
            ' parse.
            Dim Amazon As New Amazon(_finalFilm.GetSearchCriteria)
            SearchEngines.Add(Amazon)

            If Not scraperthread Is Nothing Then
                ' Waits with no timeout until the scraper thread ends, pumping the calling
                ' thread's message queue through DoEvents while it spins.
                While scraperthread.IsAlive
                    Application.DoEvents()
                End While
            End If

            Prog("Searching " & _finalFilm.FilmName.ToString.Replace(" & ", " && "), 5)

            ' doc is read only after the thread has ended, so WebAnswer's write is complete by
            ' then.
            If RecommendedPassed Then
                Dim ImdbRecommendedSearch As New ImdbRecommended(_finalFilm.GetSearchCriteria, doc)
                ImdbRecommendedSearch.SearchFilm()
                _finalFilm.UpdateFilm(EnumSource.ImdbRecommended, ImdbRecommendedSearch)
                ImdbRecommendedSearch.Dispose()
            End If

            '6. GET Cineuropa page (For european films)-----------------------------------------------------------
            'It also searches for genereral critic information-------------------------------------------------

            If Not _finalFilm.Country.ToLower = "usa" AndAlso String.IsNullOrEmpty(_finalFilm.Plot) Then
                Dim cineuropa As New Cineuropa(_finalFilm.GetSearchCriteria)
                SearchEngines.Add(cineuropa)

                Dim Critic As New Criticker(_finalFilm.GetSearchCriteria)
                SearchEngines.Add(Critic)

            End If

            ' Poster runs when a plot exists or the year is anything but "0". It is skipped only
            ' for a plotless film given NameYear 0.
            If Not String.IsNullOrEmpty(_finalFilm.Plot) OrElse Not _finalFilm.Year = "0" Then
                Dim PosterSearch As New Poster(_finalFilm.GetSearchCriteria)
                SearchEngines.Add(PosterSearch)
            End If

            Parallel.For(0, SearchEngines.Count, Sub(i)

                                                     SearchEngines(i).SearchFilm()
                                                     _finalFilm.UpdateFilm(SearchEngines(i).Source, SearchEngines(i))
                                                     SearchEngines(i).Dispose()
                                                     RaiseEvent AddToProg(3)

                                                 End Sub)

            ' Amazon is always queued here. Amazon with Poster adds 6 - 6 = 0; Amazon alone adds 6
            ' - 3 = 3.
            Prog("Searching " & _finalFilm.FilmName.ToString.Replace(" & ", " && "), 6 - (SearchEngines.Count * 3))

            'Get the movie director
            FillDirector()

            ' FillDirector has just chosen Director from the votes of the sources, so this lookup
            ' uses the winning name.
            If My.Settings.FindDirectorInfo Then
                Dim DirectorSearch As New DirectorInfo(_finalFilm.GetSearchCriteria)
                DirectorSearch.SearchFilm()
                _finalFilm.UpdateFilm(EnumSource.DirectorInfo, DirectorSearch)
                DirectorSearch.Dispose()
            End If


            Prog("Downloading Images", 5)

            ' Restores the caller's name, whatever the search stages stored in FilmName, before
            ' images and records are saved under it.
            _finalFilm.FilmName = _orginalName

            ' TryLoadPic needs the posters every stage collected, so it has to run after all
            ' searches.
            TryLoadPic()
            Prog("Downloading Images", 8)

            ' A Nothing TrackList makes Replace throw; the catch leaves it as it is.
            Try
                _finalFilm.TrackList = _finalFilm.TrackList.Replace("&nbsp;", "")
            Catch ex As Exception
            End Try

            ' Downloads images for every actor the stages gathered in Actors.
            _Utils.DownloadSaveCast(_finalFilm.Actors)


            Prog("Saving Film", 5)


            ' With five recommended entries and four photo strips, the RoviSearch stage is
            ' skipped. FINISH still joins the photo-strip task.
            If Not IsNothing(_finalFilm.Recomended) Then
                If _finalFilm.Recomended.Count.Equals(5) AndAlso Not IsNothing(_finalFilm.PhotoStrip) Then
                    If _finalFilm.PhotoStrip.Count.Equals(4) Then
                        GoTo FINISH
                    End If
                End If
            End If


            '9. GET Avalable from Rovi (Rovi is riddled with errors, it is used as a last reason option)------------------------------------------------
            Dim RoviSearchInfo As New RoviSearch(_finalFilm.GetSearchCriteria)
            ' The last search stage; it runs on the calling thread.
            RoviSearchInfo.SearchFilm()
            _finalFilm.UpdateFilm(EnumSource.Rovi, RoviSearchInfo)
            RoviSearchInfo.Dispose()

' Both paths meet here. The photo-strip task is joined before FillPhotoStrips reads PhotoStrips,
' so its results can take part.
FINISH:

            If Not photoStripSearch Is Nothing Then
                photoStripSearch.Wait(timeout)
            End If

            ' FillPhotoStrips and FillPlots overwrite PhotoStrip and Plot with the best picks
            ' across all sources.
            FillPhotoStrips()
            FillPlots()

            ' Expands a short rating code into a full sentence. Codes not in the table stay
            ' unchanged.
            _finalFilm.Parental = GetParentalString(_finalFilm.Parental)

            Try
                ' Any exception while building or writing the web record is swallowed, so the
                ' local XML below is written either way.
                If NodeService.IsRunning Then

                    Dim director = New NodeService.Director()

                    _finalFilm.ImdbTitle = _Title

                    ' A complete record goes through WriteToWeb with the director and up to three
                    ' actors. Otherwise only the film goes through WriteToNotFullWeb.
                    If PassToService() Then
                        ' Set after GetParentalString, so "Not Rated" is stored as this text.
                        If String.IsNullOrEmpty(_finalFilm.Parental) Then
                            _finalFilm.Parental = "Not Rated"
                        End If

                        Try
                            ' A full director entry needs bio, picture and exactly four known
                            ' films with four captions. Otherwise only the id is sent.
                            If Not String.IsNullOrEmpty(_finalFilm.DirectorBio) AndAlso Not String.IsNullOrEmpty(_finalFilm.DirectorPic) AndAlso _finalFilm.DirectorKnown.Count = 4 AndAlso _finalFilm.DirectorKnownTxt.Count = 4 Then
                                director._id = _finalFilm.Director
                                director.DirectorBio = _finalFilm.DirectorBio
                                director.DirectorPic = _finalFilm.DirectorPic
                                director.DirectorFilms = _finalFilm.DirectorKnown
                                director.DirectorFilmsText = _finalFilm.DirectorKnownTxt
                            Else
                                director._id = _finalFilm.Director
                            End If
                        Catch ex As Exception
                            ' Any error rebuilds a bare director that carries only the id.
                            director = New NodeService.Director
                            director._id = _finalFilm.Director
                        End Try


                        Dim Actor1 = New NodeService.Actor
                        Dim Actor2 = New NodeService.Actor
                        Dim Actor3 = New NodeService.Actor

                        Try

                            ' If Actors has no entry at this index, the outer catch sets this
                            ' actor to Nothing. An error on a single field only blanks that field.
                            ' The same pattern repeats for indexes 1 and 2.
                            Actor1._id = DirectCast(_finalFilm.Actors(0), Actor).ActorName

                            Try
                                Actor1.ActorPic = DirectCast(_finalFilm.Actors(0), Actor).ActorPic
                            Catch ex As Exception
                                Actor1.ActorPic = ""
                            End Try

                            Try
                                Actor1.ActorBio = DirectCast(_finalFilm.Actors(0), Actor).ActorBio
                            Catch ex As Exception
                                Actor1.ActorBio = ""
                            End Try
                            Try
                                Actor1.ActorFilms = DirectCast(_finalFilm.Actors(0), Actor).ActorKnown
                            Catch ex As Exception
                                Actor1.ActorFilms = Nothing
                            End Try
                            Try
                                Actor1.ActorFilmsText = DirectCast(_finalFilm.Actors(0), Actor).ActorKnownTxt
                            Catch ex As Exception
                                Actor1.ActorFilmsText = Nothing
                            End Try

                        Catch ex As Exception
                            Actor1 = Nothing
                        End Try


                        Try

                            ' Second actor, built in the same way from Actors(1).
                            Actor2._id = DirectCast(_finalFilm.Actors(1), Actor).ActorName

                            Try
                                Actor2.ActorPic = DirectCast(_finalFilm.Actors(1), Actor).ActorPic
                            Catch ex As Exception
                                Actor2.ActorPic = ""
                            End Try

                            Try
                                Actor2.ActorBio = DirectCast(_finalFilm.Actors(1), Actor).ActorBio
                            Catch ex As Exception
                                Actor2.ActorBio = ""
                            End Try
                            Try
                                Actor2.ActorFilms = DirectCast(_finalFilm.Actors(1), Actor).ActorKnown
                            Catch ex As Exception
                                Actor2.ActorFilms = Nothing
                            End Try
                            Try
                                Actor2.ActorFilmsText = DirectCast(_finalFilm.Actors(1), Actor).ActorKnownTxt
                            Catch ex As Exception
                                Actor2.ActorFilmsText = Nothing
                            End Try

                        Catch ex As Exception
                            Actor2 = Nothing
                        End Try


                        Try

                            ' Third actor, built in the same way from Actors(2).
                            Actor3._id = DirectCast(_finalFilm.Actors(2), Actor).ActorName

                            Try
                                Actor3.ActorPic = DirectCast(_finalFilm.Actors(2), Actor).ActorPic
                            Catch ex As Exception
                                Actor3.ActorPic = ""
                            End Try

                            Try
                                Actor3.ActorBio = DirectCast(_finalFilm.Actors(2), Actor).ActorBio
                            Catch ex As Exception
                                Actor3.ActorBio = ""
                            End Try
                            Try
                                Actor3.ActorFilms = DirectCast(_finalFilm.Actors(2), Actor).ActorKnown
                            Catch ex As Exception
                                Actor3.ActorFilms = Nothing
                            End Try
                            Try
                                Actor3.ActorFilmsText = DirectCast(_finalFilm.Actors(2), Actor).ActorKnownTxt
                            Catch ex As Exception
                                Actor3.ActorFilmsText = Nothing
                            End Try

                        Catch ex As Exception
                            Actor3 = Nothing
                        End Try

                        ' Any of the three actors may be Nothing here.
                        NodeService.WriteToWeb(_finalFilm, director, Actor1, Actor2, Actor3)

                    Else
                        NodeService.WriteToNotFullWeb(_finalFilm)

                    End If
                End If

            Catch ex As Exception
            End Try


            ' The XML is written from _finalFilm after the web write, whatever its outcome.
            _ViewHelper.WriteDirectorToXml(_finalFilm.Director, _finalFilm.DirectorPic, _finalFilm.DirectorBio, _finalFilm.DirectorKnown, _finalFilm.DirectorKnownTxt)
            _ViewHelper.WriteActorsToXml(_finalFilm.Actors)

            ' The last argument is an empty string; FindInService passes TotalRatings in that
            ' position.
            _ViewHelper.WriteToXml(_finalFilm.FilmName, _finalFilm.FilmPath, _finalFilm.FilmPath2, _finalFilm.FilmSubs, _finalFilm.FilmSubs2, _finalFilm.Pic, _finalFilm.Genre, _finalFilm.Gold, _finalFilm.Plot, _finalFilm.Recomended, _finalFilm.RecomendedTxt, _finalFilm.UserRating, _finalFilm.TrailerLink, _finalFilm.Cast, _finalFilm.Time, _finalFilm.Director, _finalFilm.Country, _finalFilm.Critics, _finalFilm.BoxOffice, _finalFilm.Users, _finalFilm.Parental, _finalFilm.TrackList, _finalFilm.Year, _finalFilm.ImdbPath, _finalFilm.PhotoStrip, _finalFilm.Quotes, _finalFilm.Comments, _finalFilm.GeneralGenre, _finalFilm.PlotSummary, _finalFilm.Episodes, _finalFilm.SeriesFiles, _finalFilm.SeriesSubs, "")

            Prog("Saving Film", 8)

            ' Flushes and closes the Debug listeners.
            Debug.Close()

            NodeService = Nothing

            _Utils = Nothing

            _ViewHelper.Dispose()

            Return True

        End If
    End Function

    ''' <summary>
    ''' Signature of the shared AddToProg event; the value is a per-step progress amount.
    ''' </summary>
    Public Delegate Sub DAddtoProg(ByVal value As Integer)

    ''' <summary>
    ''' Handler for FindUtils.AddToActors. A new name gets a list holding its link. A name that
    ''' ActorInCollection matches gets the link appended only if that name is also an exact key, so
    ''' a fuzzy match under another spelling adds nothing.
    ''' </summary>
    Private Sub AddToCast(Actor As String, ActorLink As String)

        SyncLock Cast 'Needed cause cast may already have actor name

            If Not ActorInCollection(Actor) Then

                ' This rewrite happens only for names judged new, after the fuzzy check.
                Actor = Actor.Replace("""Gabby""", "'Gabby'")

                Try
                    ' If the rewritten name already exists as a key, Add throws and the catch
                    ' drops the link.
                    Cast.Add(Actor, New ArrayList) 'Needed if region removed
                    Cast(Actor).Add(ActorLink)
                Catch ex As Exception
                End Try

            Else

                If Cast.ContainsKey(Actor) Then 'Needed if  region removed
                    If Not Cast(Actor).Contains(ActorLink) Then 'To Stop duplicates
                        Cast(Actor).Add(ActorLink)
                    End If
                End If

            End If

        End SyncLock

    End Sub
    'SOME CHECK ROUTINES--------------------------------------------------------------------------------------------------------------

    Private Function ActorInCollection(ActorName As String) As Boolean 'Safe in a sense that it is only used adter a lock has bee ablished
        ' Returns True when ActorName resembles any key in Cast under one of three rules checked
        ' per key: equal after normalising, more than two shared words, or two-word prefixes. An
        ' empty Cast or any exception gives False.
        Try
            ' Hyphens become spaces and everything from the first parenthesis on is cut, so
            ' "Jean-Luc Doe (I)" and "Jean Luc Doe" compare alike.
            ActorName = ActorName.Replace("-", " ")
            If ActorName.Contains("(") Then
                ActorName = ActorName.Substring(0, ActorName.IndexOf("("))
            End If


            For Each item In Cast.Keys
                Dim item2 = item
                item2 = item2.Replace("-", " ")
                Dim splitby As Char() = {" "}
                If item2.Contains("(") Then
                    item2 = item2.Substring(0, item2.IndexOf("("))
                End If
                Dim NameSplit As String() = item2.Split(splitby, StringSplitOptions.RemoveEmptyEntries)
                Dim ActorSplit As String() = ActorName.Split(splitby, StringSplitOptions.RemoveEmptyEntries)

                ' Rule 1: both sides are lower-cased, spaces and commas removed, á and é folded to
                ' a and e, and leading line feeds trimmed. For example, "José Diaz" and "jose
                ' diaz" both become "josediaz".
                If item2.ToLower.Replace(" ", "").Replace("á", "a").Replace("é", "e").Replace(",", "").TrimStart(vbLf) = ActorName.ToLower.Replace(" ", "").Replace("á", "a").Replace("é", "e").Replace(",", "").TrimStart(vbLf) Then
                    Return True
                End If

                ' Rule 2 counts every equal word pair, case-sensitively, so a repeated word is
                ' counted once per match. More than two matches are needed.
                Dim ContainInt As Integer = 0

                For Each name In ActorSplit
                    For Each actor In NameSplit

                        If name = actor Then
                            ContainInt = ContainInt + 1
                        End If

                    Next
                Next

                If ContainInt > 2 Then
                    Return True
                End If

                Try

                    ' Rule 3 applies only when both names have two words. Because AndAlso binds
                    ' first, either both key words start with the matching actor words (quotes
                    ' stripped), as key "Robert Smithson" for "Rob Smith", or the key's first word
                    ' starts with the actor's second, as key "Smith John" for "John Smith".
                    If NameSplit.Length = 2 AndAlso ActorSplit.Length = 2 Then
                        If NameSplit(0).Replace("'", "").Replace("""", "").StartsWith(ActorSplit(0).Replace("'", "").Replace("""", "")) AndAlso NameSplit(1).Replace("'", "").Replace("""", "").StartsWith(ActorSplit(1).Replace("'", "").Replace("""", "")) OrElse NameSplit(0).StartsWith(ActorSplit(1)) Then
                            If NameSplit.Length = ActorSplit.Length Then
                                Return True
                            End If
                        End If
                    End If
                Catch ex As Exception
                    ' Fallback if the comparison throws: first-word prefix with equal word counts.
                    If NameSplit(0).StartsWith(ActorSplit(0)) Then
                        If NameSplit.Length = ActorSplit.Length Then
                            Return True
                        End If
                    End If

                End Try
            Next

            Return False

        Catch ex As Exception
            Return False
        End Try
    End Function

    Private Sub FillDirector()

        ' FilmDirectors holds one entry per source, read by position: 0 name, 1 picture, 2 bio, 3
        ' known films, 4 their captions. Names get one vote per source that reports them; for
        ' example "A", "A", "B" gives A two votes and A becomes Director.
        Dim Directors As New Dictionary(Of String, Integer)
        For Each DirectorInfo In _finalFilm.FilmDirectors.Values
            If Not String.IsNullOrEmpty(DirectorInfo(0).ToString) Then
                If Directors.ContainsKey(DirectorInfo(0).ToString) Then
                    Directors(DirectorInfo(0).ToString) += 1
                Else
                    Directors.Add(DirectorInfo(0).ToString, 1)
                End If
            End If
        Next

        If Not Directors.Count = 0 Then
            ' OrderBy is stable, so on a tie the name that Directors enumerates first wins.
            Dim DirList = (From tPair In Directors Order By tPair.Value Descending Select tPair.Key).ToList

            _finalFilm.Director = DirList(0)

            ' Picture and bio come from matching sources only while they are still empty, so the
            ' first non-empty value is kept. The known list is replaced by each matching source
            ' until one holding exactly four films has been taken.
            For Each DirKey In _finalFilm.FilmDirectors.Keys

                If _finalFilm.FilmDirectors(DirKey)(0).ToString = _finalFilm.Director Then

                    If String.IsNullOrEmpty(_finalFilm.DirectorPic) Then
                        _finalFilm.DirectorPic = _finalFilm.FilmDirectors(DirKey)(1).ToString
                    End If
                    If String.IsNullOrEmpty(_finalFilm.DirectorBio) Then
                        _finalFilm.DirectorBio = _finalFilm.FilmDirectors(DirKey)(2).ToString
                    End If

                    If Not _finalFilm.DirectorKnown.Count = 4 Then
                        _finalFilm.DirectorKnown = _finalFilm.FilmDirectors(DirKey)(3)
                        _finalFilm.DirectorKnownTxt = _finalFilm.FilmDirectors(DirKey)(4)
                    End If
                End If

            Next

        End If

    End Sub

    Private Sub FillPlots()

        ' Keeps the longest text across the current Plot and every source's entry in Plots. On
        ' equal length the current one stays.
        For Each PlotStr In _finalFilm.Plots.Values

            If PlotStr.Length > _finalFilm.Plot.Length Then
                _finalFilm.Plot = PlotStr
            End If

        Next

    End Sub

    Private Sub FillPhotoStrips()

        ' Builds at most four strip URLs, preferring those without "imdb" anywhere in them (any
        ' case) and adding imdb ones only when fewer than four others exist. For example, 2 others
        ' and 3 imdb give the 2 others, then the first 2 imdb. The result replaces PhotoStrip, so
        ' no sources at all gives an empty list.
        Dim ImdbList As New ArrayList
        Dim OtherList As New ArrayList

        For Each PhotoStrips In _finalFilm.PhotoStrips.Values

            For Each item As String In PhotoStrips

                ' The duplicate check looks only at OtherList.
                If Not OtherList.Contains(item) Then

                    If item.ToLower.Contains("imdb") Then
                        ImdbList.Add(item)
                    Else
                        OtherList.Add(item)
                    End If

                End If

                If OtherList.Count = 4 Then
                    Exit For
                End If

            Next

            If OtherList.Count = 4 Then
                Exit For
            End If

        Next

        If OtherList.Count < 4 AndAlso ImdbList.Count >= 1 Then
            For Each item As String In ImdbList

                OtherList.Add(item)

                If OtherList.Count = 4 Then
                    Exit For
                End If

            Next
        End If

        _finalFilm.PhotoStrip = OtherList

    End Sub

    Private Sub TryLoadPic()

        ' Tries each source's poster in a fixed order: TVDB for series first, then Cinemagia,
        ' AsianWiki, TheMovieDB, IMDB, NetFlix, FilmAffinity, Kinopoisk, MoviePlayer, GoMolo,
        ' Poster. It keeps the first URL whose load leaves Success True. Pic changes only on such
        ' a success, or to "niet" after a failed last attempt.
        Dim _TryPic As PictureBox = New PictureBox
        ' Starts True, so when posters exist but none comes from a listed source, no load is
        ' attempted and Pic is left unchanged.
        Dim Success As Boolean = True

        Try
        If Not _finalFilm Is Nothing AndAlso _finalFilm.FilmPosters.Count > 0 Then

            If _finalFilm.IsSeries = True AndAlso _finalFilm.FilmPosters.ContainsKey(EnumSource.TVDB) AndAlso Not String.IsNullOrEmpty(_finalFilm.FilmPosters(EnumSource.TVDB)) Then
                _TryPic.Dispose()
                _TryPic = New PictureBox
                LoadWebImageToPictureBox(_TryPic, _finalFilm.FilmPosters(EnumSource.TVDB), False, Success, _orginalName, True, False)

                If Success = True Then
                    _finalFilm.Pic = _finalFilm.FilmPosters(EnumSource.TVDB)
                    _TryPic.Dispose()
                    Exit Sub
                End If
            End If

            _TryPic.Dispose()
            _TryPic = New PictureBox

            If _finalFilm.FilmPosters.ContainsKey(EnumSource.Cinemagia) AndAlso Not String.IsNullOrEmpty(_finalFilm.FilmPosters(EnumSource.Cinemagia)) Then
                LoadWebImageToPictureBox(_TryPic, _finalFilm.FilmPosters(EnumSource.Cinemagia), False, Success, _orginalName, True, False)
                If Success = True Then
                    _finalFilm.Pic = _finalFilm.FilmPosters(EnumSource.Cinemagia)
                    Exit Sub
                End If
            End If

            If _finalFilm.FilmPosters.ContainsKey(EnumSource.AsianWiki) AndAlso Not String.IsNullOrEmpty(_finalFilm.FilmPosters(EnumSource.AsianWiki)) Then
                LoadWebImageToPictureBox(_TryPic, _finalFilm.FilmPosters(EnumSource.AsianWiki), False, Success, _orginalName, True, False)
                If Success = True Then
                    _finalFilm.Pic = _finalFilm.FilmPosters(EnumSource.AsianWiki)
                    Exit Sub
                End If
            End If

            If _finalFilm.FilmPosters.ContainsKey(EnumSource.TheMovieDB) AndAlso Not String.IsNullOrEmpty(_finalFilm.FilmPosters(EnumSource.TheMovieDB)) Then
                LoadWebImageToPictureBox(_TryPic, _finalFilm.FilmPosters(EnumSource.TheMovieDB), False, Success, _orginalName, True, False)
                If Success = True Then
                    _finalFilm.Pic = _finalFilm.FilmPosters(EnumSource.TheMovieDB)
                    Exit Sub
                End If
            End If

            If _finalFilm.FilmPosters.ContainsKey(EnumSource.IMDB) AndAlso Not String.IsNullOrEmpty(_finalFilm.FilmPosters(EnumSource.IMDB)) Then
                LoadWebImageToPictureBox(_TryPic, _finalFilm.FilmPosters(EnumSource.IMDB), False, Success, _orginalName, True, False)
                If Success = True Then
                    _finalFilm.Pic = _finalFilm.FilmPosters(EnumSource.IMDB)
                    Exit Sub
                End If
            End If

            If _finalFilm.FilmPosters.ContainsKey(EnumSource.NetFlix) AndAlso Not String.IsNullOrEmpty(_finalFilm.FilmPosters(EnumSource.NetFlix)) Then
                LoadWebImageToPictureBox(_TryPic, _finalFilm.FilmPosters(EnumSource.NetFlix), False, Success, _orginalName, True, False)
                If Success = True Then
                    _finalFilm.Pic = _finalFilm.FilmPosters(EnumSource.NetFlix)
                    Exit Sub
                End If
            End If

            If _finalFilm.FilmPosters.ContainsKey(EnumSource.FilmAffinity) AndAlso Not String.IsNullOrEmpty(_finalFilm.FilmPosters(EnumSource.FilmAffinity)) Then
                LoadWebImageToPictureBox(_TryPic, _finalFilm.FilmPosters(EnumSource.FilmAffinity), False, Success, _orginalName, True, False)
                If Success = True Then
                    _finalFilm.Pic = _finalFilm.FilmPosters(EnumSource.FilmAffinity)
                    Exit Sub
                End If
            End If

            If _finalFilm.FilmPosters.ContainsKey(EnumSource.Kinopoisk) AndAlso Not String.IsNullOrEmpty(_finalFilm.FilmPosters(EnumSource.Kinopoisk)) Then
                LoadWebImageToPictureBox(_TryPic, _finalFilm.FilmPosters(EnumSource.Kinopoisk), False, Success, _orginalName, True, False)
                If Success = True Then
                    _finalFilm.Pic = _finalFilm.FilmPosters(EnumSource.Kinopoisk)
                    Exit Sub
                End If
            End If

            If _finalFilm.FilmPosters.ContainsKey(EnumSource.MoviePlayer) AndAlso Not String.IsNullOrEmpty(_finalFilm.FilmPosters(EnumSource.MoviePlayer)) Then
                LoadWebImageToPictureBox(_TryPic, _finalFilm.FilmPosters(EnumSource.MoviePlayer), False, Success, _orginalName, True, False)
                If Success = True Then
                    _finalFilm.Pic = _finalFilm.FilmPosters(EnumSource.MoviePlayer)
                    Exit Sub
                End If
            End If


            If _finalFilm.FilmPosters.ContainsKey(EnumSource.GoMolo) AndAlso Not String.IsNullOrEmpty(_finalFilm.FilmPosters(EnumSource.GoMolo)) Then
                LoadWebImageToPictureBox(_TryPic, _finalFilm.FilmPosters(EnumSource.GoMolo), False, Success, _orginalName, True, False)
                If Success = True Then
                    _finalFilm.Pic = _finalFilm.FilmPosters(EnumSource.GoMolo)
                    Exit Sub
                End If
            End If

            If _finalFilm.FilmPosters.ContainsKey(EnumSource.Poster) AndAlso Not String.IsNullOrEmpty(_finalFilm.FilmPosters(EnumSource.Poster)) Then
                LoadWebImageToPictureBox(_TryPic, _finalFilm.FilmPosters(EnumSource.Poster), False, Success, _orginalName, True, False)
                If Success = True Then
                    _finalFilm.Pic = _finalFilm.FilmPosters(EnumSource.Poster)
                    Exit Sub
                End If
            End If

            If _finalFilm.FilmPosters.ContainsKey(EnumSource.Poster) AndAlso Not String.IsNullOrEmpty(_finalFilm.FilmPosters(EnumSource.Poster)) Then
                LoadWebImageToPictureBox(_TryPic, _finalFilm.FilmPosters(EnumSource.Poster), False, Success, _orginalName, True, False)
                If Success = True Then
                    _finalFilm.Pic = _finalFilm.FilmPosters(EnumSource.Poster)
                    Exit Sub
                End If
            End If

        Else

            ' With no posters collected, the existing Pic is only tested; if it fails, Pic becomes
            ' "niet" below.
            If Not String.IsNullOrEmpty(_finalFilm.Pic) Then
                LoadWebImageToPictureBox(_TryPic, _finalFilm.Pic, False, Success, _orginalName, True, False)
            End If


        End If

        ' Success reflects only the last attempt made.
        If Success = False Then
            _finalFilm.Pic = "niet"
        End If

        Finally
            ' Also runs on each Exit Sub, so the PictureBox in use at exit is disposed.
            _TryPic.Dispose()
        End Try

    End Sub

    Private Function GetParentalString(Parental As String) As String

        ' Matching is on the upper-cased code, so "pg-13" and "PG 13" map to the same text. A code
        ' not listed, such as an already expanded sentence, is returned unchanged.
        Select Case Parental.ToUpper

            Case "NR" : Parental = "Rated NR - No Rating General Audiences. All Ages Admitted."
            Case "G" : Parental = "Rated G - General Audiences. All Ages Admitted."
            Case "PG" : Parental = "Rated PG - Parental Guidance Suggested. Some Material May Not Be Suitable For Children."
            Case "12" : Parental = "Rated 12 - Recommended For 12 Years And Older. Anybody Under 12 May See It, As Long As Parents Of Guardians Say They Can."
            Case "UA" : Parental = "Rated UA - Recommended For 12 Years And Older. Anybody Under 12 May See It, As Long As Parents Of Guardians Say They Can."
            Case "FSK 12" : Parental = "Rated 12 - Recommended For 12 Years And Older. Anybody Under 12 May See It, As Long As Parents Of Guardians Say They Can."
            Case "PG-13" : Parental = "Rated PG-13 - Parents Strongly Cautioned. Some Material May Be Inappropriate For Children Under 13."
            Case "PG 13" : Parental = "Rated PG-13 - Parents Strongly Cautioned. Some Material May Be Inappropriate For Children Under 13."
            Case "PG_13" : Parental = "Rated PG-13 - Parents Strongly Cautioned. Some Material May Be Inappropriate For Children Under 13."
            Case "PG13" : Parental = "Rated PG-13 - Parents Strongly Cautioned. Some Material May Be Inappropriate For Children Under 13."
            Case "15" : Parental = "Rated 15 - Only Age 15 Or Older. May Contain Adult Themes, Drugs, Frequent Strong Language."
            Case "MA15" : Parental = "Rated 15 - Only Age 15 Or Older. May Contain Adult Themes, Drugs, Frequent Strong Language."
            Case "16" : Parental = "Rated 16 - Not Recommended For Ages Under 16. May Contain Violence, Sex and Nudity, Drugs."
            Case "R" : Parental = "Rated R - Restricted. Children Under 17 Require Accompanying Parent or Adult Guardian."
            Case "R (RESTRICTED)" : Parental = "Rated R - Restricted. Children Under 17 Require Accompanying Parent or Adult Guardian."
            Case "NC-17" : Parental = "Rated NC-17 - No One 17 And Under Admitted."
            Case "FSK 18" : Parental = "Rated FSK 18 - Only Age 18 Or Older."
            Case "18" : Parental = "Rated 18 - Only Age 18 Or Older. May Contain Extreme Gore/Violence And/Or Sexually Explicit Content."
            Case "U" : Parental = "Rated U - Rated For All Ages."
            Case "M" : Parental = "Rated M - Recommended For Mature Audiences. There Are No Age Restrictions."
            Case "X" : Parental = "Rated X - Only For Adults."
            Case "A" : Parental = "Rated A - Recommended For Children Has An Educational Nature."
            Case "T" : Parental = "Rated T - No Rating General Audiences. All Ages Admitted."
        End Select

        Return Parental

    End Function

    'WEBSERVICES--------------------------------A function to passfilm directly from the webdb into the database---------------------------------------------------------------------------

    Private Function FindInService(ByVal FilmName As String, ByVal Title As String) As Boolean
        ' Looks the id up in the web store only when Title is non-empty, the film has not been
        ' searched locally before, and this id was not the last one tried. On a hit it fills
        ' _finalFilm, writes actor, director and film XML, starts the image downloads and returns
        ' True. A miss or any error returns False.
        Dim NodeService As New NodeService
        Dim Timeout As TimeSpan = TimeSpan.FromMilliseconds(10000)
        Dim _ViewHelper As New ViewHelper
        Dim _Utils = Utils.GetSingleton
        Try


            If Not String.IsNullOrEmpty(Title) AndAlso Not _ViewHelper.CheckIfSearched(FilmName) AndAlso Not _ServiceCheckedTitle = Title Then


                If NodeService.IsRunning Then

                    ' Marked before the call, so a lookup that fails is not retried for the same
                    ' id.
                    _ServiceCheckedTitle = Title
                    Dim web As NodeService.NodeFilm
                    web = NodeService.GetFromWeb(Title)

                    If Not IsNothing(web) Then

                        Prog("Fetching Information ...", 25)

                        _finalFilm.FilmName = FilmName

                        _finalFilm.Pic = web.PicturePath

                        ' _actors always receives three entries, in order. An actor the record
                        ' lacks, or whose fields throw, becomes a Nothing entry.
                        Dim _actors As New ArrayList

                        Dim tActor As New Actor

                        Try
                            tActor.ActorName = web.Actor1._id
                            tActor.ActorPic = web.Actor1.ActorPic
                            tActor.ActorBio = web.Actor1.ActorBio
                            tActor.ActorKnown = web.Actor1.ActorFilms
                            tActor.ActorKnownTxt = web.Actor1.ActorFilmsText

                            _actors.Add(tActor)
                        Catch ex As Exception
                            _actors.Add(Nothing)
                        End Try

                        Dim tActor2 As New Actor
                        Try

                            tActor2.ActorName = web.Actor2._id
                            tActor2.ActorPic = web.Actor2.ActorPic

                            tActor2.ActorBio = web.Actor2.ActorBio
                            tActor2.ActorKnown = web.Actor2.ActorFilms
                            tActor2.ActorKnownTxt = web.Actor2.ActorFilmsText

                            _actors.Add(tActor2)
                        Catch ex As Exception
                            _actors.Add(Nothing)
                        End Try

                        Dim tActor3 As New Actor
                        Try

                            tActor3.ActorName = web.Actor3._id
                            tActor3.ActorPic = web.Actor3.ActorPic
                            tActor3.ActorBio = web.Actor3.ActorBio
                            tActor3.ActorKnown = web.Actor3.ActorFilms
                            tActor3.ActorKnownTxt = web.Actor3.ActorFilmsText

                            _actors.Add(tActor3)
                        Catch ex As Exception
                            _actors.Add(Nothing)
                        End Try

                        ' The four tasks run alongside the field copying below. Each is joined for
                        ' at most Timeout before the film XML is written.
                        Dim taskWriteActors As Task = Task.Factory.StartNew(Sub() 'This is becasue influence had a different strucure in webdb
                                                                                Try
                                                                                    _ViewHelper.WriteActorsToXml(_actors)
                                                                                Catch ex As Exception
                                                                                End Try
                                                                            End Sub)
                        Dim taskDownload As Task = Task.Factory.StartNew(Sub()
                                                                             _Utils.DownloadSaveCast(_actors)
                                                                         End Sub, TaskCreationOptions.LongRunning)

                        Dim taskWriteDirector As Task = Task.Factory.StartNew(Sub()
                                                                                  Try
                                                                                      _ViewHelper.WriteDirectorToXml(web.Director._id, web.Director.DirectorPic, web.Director.DirectorBio, web.Director.DirectorFilms, web.Director.DirectorFilmsText)
                                                                                  Catch ex As Exception
                                                                                  End Try
                                                                              End Sub)

                        Dim taskDownloadDirector As Task = Task.Factory.StartNew(Sub()
                                                                                     Try
                                                                                         _Utils.DownloadSaveDirector(web.Director._id, web.Director.DirectorPic, web.Director.DirectorFilms)
                                                                                     Catch ex As Exception
                                                                                     End Try
                                                                                 End Sub, TaskCreationOptions.LongRunning)

                        ' Each cast entry is appended on its own line, then the trailing CR and LF
                        ' are trimmed; entries "A" and "B" give "A", a newline, then "B".
                        For Each item As String In web.Cast
                            _finalFilm.Cast = _finalFilm.Cast & item & vbNewLine
                        Next

                        _finalFilm.Cast = _finalFilm.Cast.TrimEnd(ControlChars.Cr, ControlChars.Lf)
                        _finalFilm.Genre = web.Genre
                        _finalFilm.Gold = web.Gold
                        _finalFilm.Plot = web.Plot
                        _finalFilm.Recomended = web.Recommended
                        _finalFilm.RecomendedTxt = web.RecommendedTxt
                        _finalFilm.UserRating = web.UserRating
                        _finalFilm.TrailerLink = web.TrailerLink

                        _finalFilm.Time = web.Time
                        ' A record without a director leaves Director unchanged.
                        Try
                            _finalFilm.Director = web.Director._id
                        Catch ex As Exception

                        End Try
                        _finalFilm.Country = web.Country
                        _finalFilm.Critics = web.Critics
                        _finalFilm.BoxOffice = web.BoxOffice
                        _finalFilm.Users = web.Users
                        _finalFilm.Parental = web.Parental
                        _finalFilm.TrackList = web.Tracks
                        _finalFilm.Year = web.Year
                        _finalFilm.ImdbPath = web.ImdbLink
                        _finalFilm.PhotoStrip = web.PhotoStrips
                        _finalFilm.Quotes = web.Quotes
                        _finalFilm.Comments = web.Comments
                        _finalFilm.GeneralGenre = web.GenericGenre
                        _finalFilm.PlotSummary = web.PlotSummary
                        _finalFilm.Episodes = web.Episodes
                        _finalFilm.TotalRatings = web.TotalRatings

                        Prog("Fetching Information ...", 45)

                        taskDownloadDirector.Wait(Timeout)
                        taskDownload.Wait(Timeout)
                        taskWriteDirector.Wait(Timeout)
                        taskWriteActors.Wait(Timeout)

                        Prog("Fetching Information ...", 15)

                        _ViewHelper.WriteToXml(_finalFilm.FilmName, _finalFilm.FilmPath, _finalFilm.FilmPath2, _finalFilm.FilmSubs, _finalFilm.FilmSubs2, _finalFilm.Pic, _finalFilm.Genre, _finalFilm.Gold, _finalFilm.Plot, _finalFilm.Recomended, _finalFilm.RecomendedTxt, _finalFilm.UserRating, _finalFilm.TrailerLink, _finalFilm.Cast, _finalFilm.Time, _finalFilm.Director, _finalFilm.Country, _finalFilm.Critics, _finalFilm.BoxOffice, _finalFilm.Users, _finalFilm.Parental, _finalFilm.TrackList, _finalFilm.Year, _finalFilm.ImdbPath, _finalFilm.PhotoStrip, _finalFilm.Quotes, _finalFilm.Comments, _finalFilm.GeneralGenre, _finalFilm.PlotSummary, _finalFilm.Episodes, _finalFilm.SeriesFiles, _finalFilm.SeriesSubs, _finalFilm.TotalRatings)

                        Prog("Saving...", 5)

                        ' Only download tasks that have finished are disposed; one still running
                        ' after its wait is left to complete.
                        If taskDownload.IsCompleted Then taskDownload.Dispose()
                        If taskDownloadDirector.IsCompleted Then taskDownloadDirector.Dispose()

                        Return True
                    End If

                End If


            End If

        Catch ex As Exception
        Finally
            NodeService = Nothing
            _Utils = Nothing
            ' The Finally also runs on the True return, so the helper is disposed on every exit.
            _ViewHelper.Dispose()
        End Try

        Return False
    End Function

    Private Function PassToService() As Boolean

        ' Returns True only when the record is complete enough for WriteToWeb. Each test below
        ' rejects the film at the first missing piece.
        With _finalFilm

            If String.IsNullOrEmpty(_Title) Then Return False
            If String.IsNullOrEmpty(.Pic) Then Return False

            If String.IsNullOrEmpty(.Genre) Then Return False
            If String.IsNullOrEmpty(.Plot) Then Return False
            If String.IsNullOrEmpty(.Time) Then Return False
            If String.IsNullOrEmpty(.Cast) Then Return False
            If String.IsNullOrEmpty(.Country) Then Return False
            If String.IsNullOrEmpty(.UserRating) Then Return False
            If String.IsNullOrEmpty(.TrailerLink) Then Return False
            If .Gold = "0" Then Return False
            ' Missing both Users and Critics is accepted only when Year, as text, equals the
            ' current calendar year.
            If String.IsNullOrEmpty(.Users) AndAlso String.IsNullOrEmpty(.Critics) Then
                If Not .Year.ToString.Equals(Now.Year.ToString) Then
                    Return False
                End If
            End If

            ' Missing both quotes and comments is accepted only for italy, france, iceland or
            ' spain.
            If String.IsNullOrEmpty(.Quotes) AndAlso String.IsNullOrEmpty(.Comments) AndAlso Not .Country.ToLower.Equals("italy") AndAlso Not .Country.ToLower.Equals("france") AndAlso Not .Country.ToLower.Equals("iceland") AndAlso Not .Country.ToLower.Equals("spain") Then
                Return False
            End If

            ' Also requires at least four strips, exactly five recommended entries, at least one
            ' actor, and a director unless the film is a series.
            If .PhotoStrip.Count < 4 Then Return False
            If .Recomended.Count <> 5 Then Return False
            If .Actors.Count = 0 Then Return False
            If String.IsNullOrEmpty(.Director) AndAlso Not _finalFilm.IsSeries Then Return False

            Return True

        End With


    End Function

    Private Function CheckIfFoundInService() As Boolean
        'CHECK IF BANNED AND WEBDB
        If Not String.IsNullOrEmpty(_TitleLink) OrElse Not String.IsNullOrEmpty(_finalFilm.ImdbPath) Then

            Try

                If Not String.IsNullOrEmpty(_TitleLink) Then
                    _finalFilm.ImdbPath = _TitleLink
                Else
                    _TitleLink = _finalFilm.ImdbPath 'in case passed from import
                End If

                Try
                    ' The id runs from just after the "/" of "/tt" to the end: "/title/tt123/"
                    ' gives "tt123/", which is trimmed to "tt123" below. With no "/tt", IndexOf
                    ' gives -1 and the whole link is taken.
                    _Title = _TitleLink.Substring(_TitleLink.IndexOf("/tt") + 1, _TitleLink.Length - (_TitleLink.IndexOf("/tt") + 1))
                Catch ex As Exception

                End Try
                _Title = _Title.TrimEnd("/")

                If Not _Title = _GoggleTitle Then 'Avoid infinite loops


                    If FindInService(_finalFilm.FilmName, _Title) Then
                        Return True
                    End If

                End If

                ' Only the first id checked is kept, so later checks skip FindInService for that
                ' same id.
                If String.IsNullOrEmpty(_GoggleTitle) Then
                    _GoggleTitle = _Title 'Last Ditch and Avoid Inf loop
                End If
            Catch ex As Exception
            End Try
        End If

        Return False

    End Function

    Private Sub GetPaths(filmP As FilmPaths)
        Try
            _finalFilm.SeriesFiles = If(IsNothing(filmP), String.Empty, filmP.SeriesFiles)
            _finalFilm.SeriesSubs = If(IsNothing(filmP), String.Empty, filmP.SeriesSubs)
            _finalFilm.FilmPath = If(IsNothing(filmP), String.Empty, filmP.FilmPath)
            _finalFilm.FilmPath2 = If(IsNothing(filmP), String.Empty, filmP.FilmPath2)
            _finalFilm.FilmSubs = If(IsNothing(filmP), String.Empty, filmP.FilmSubs)
            _finalFilm.FilmSubs2 = If(IsNothing(filmP), String.Empty, filmP.FilmSubs2)


        Catch ex As Exception
        End Try

    End Sub

#Region "IDisposable Support"
    Private disposedValue As Boolean ' To detect redundant calls

    ''' <summary>
    ''' Owned objects are disposed only when called through Dispose(). The handlers on the shared
    ''' events are removed on the first call in either case, because otherwise those events would
    ''' keep delivering to this instance.
    ''' </summary>
    Protected Overridable Sub Dispose(disposing As Boolean)
        If Not Me.disposedValue Then
            If disposing Then

                _finalFilm.Dispose()
                _NyFilm.Dispose()
                _GetInfo.Dispose()

            End If

            RemoveHandler AddToProg, AddressOf AddToProgress
            RemoveHandler FindUtils.AddToActors, AddressOf AddToCast

            _lockobject = Nothing
            doc = Nothing
            _Token = Nothing
            _Progress = Nothing
            Cast = Nothing
        End If
        ' Once set, repeat calls skip everything above.
        Me.disposedValue = True
    End Sub


    Public Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
#End Region

End Class
