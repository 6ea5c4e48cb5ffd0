' Looks up one film on several web sources and saves the merged record. FindFilm is the driver: it
' starts one background worker per source through the search methods, handing each worker slot
' index 0 and Me. Workers report back through the *Answer methods, which replace entries in
' webFilmsList, tFilmsList or picturesList. FindFilm spins on each thread's IsAlive with
' Application.DoEvents before it reads that worker's result, and checks Main.Abort between stages.
' Gaps in the webFilmsList record are then filled from tFilmsList, a poster is picked, and the
' record is written with objUtils.WriteToXml.
Imports System.Threading

Partial Public Class FindFilmInfo

    ''' <summary>
    ''' Base prefix that GoogleAnswer puts in front of a relative ImdbPath.
    ''' </summary>
    Private imdbUrl As String = "http://www.imdb.com"
    Private imdbUrlF As String = "http://www.imdb.com/find?s=all&q="
    Private googleUrlLV_ As String
    Dim objUtils As New Utils
    Private imdbUrl_ As String = ""
    Private imdbUrlLV_ As String
    Private objFindUtils As New FindUtils
    ''' <summary>
    ''' Each thread list holds a single slot, added as Nothing in New. The search methods assign the
    ''' started thread to Item(0) so FindFilm can poll it. Optional workers leave their slot Nothing
    ''' when their setting is off, which is why FindFilm tests for Nothing before polling those
    ''' slots.
    ''' </summary>
    Public GoogleThreadList As New ArrayList
    Public NYThreadList As New ArrayList
    Public ImdbThreadList As New ArrayList
    Public PosterThreadList As New ArrayList
    Public loadPicsThreadList As New ArrayList
    Public SoundThreadList As New ArrayList
    Public TrailerThreadList As New ArrayList
    Public CastThreadList As New ArrayList
    Public YahooThreadList As New ArrayList
    ''' <summary>
    ''' Second film record: it goes to the NY Times worker and is replaced by NyAnswer. FindFilm
    ''' copies its fields into webFilmsList(0) only where the latter is empty.
    ''' </summary>
    Private tFilmsList As New ArrayList
    ''' <summary>
    ''' Main film record: it is passed to most workers, merged by FindFilm and finally saved.
    ''' </summary>
    Private webFilmsList As New ArrayList
    Private myFilmName As String
    ''' <summary>
    ''' Slot 0 receives the poster path from PosterAnswer, which is the second choice in
    ''' LoadImageAndExtractPalette.
    ''' </summary>
    Private picturesList As New ArrayList
    Private myFindProgress As FindProgress = Nothing

    ''' <summary>
    ''' Name and Year are copied into the NY record first, so both searches use the same title. Year
    ''' was stored from an Integer in FindFilm, so the CInt for the Google worker converts it back.
    ''' </summary>
    Public Sub GoogleAndNySearch()
        CType(tFilmsList.Item(0), Film).Name = CType(webFilmsList.Item(0), Film).Name
        CType(tFilmsList.Item(0), Film).Year = CType(webFilmsList.Item(0), Film).Year

        'Check Google
        Dim ThreadIndex As Integer = 0
        Dim myFindGoogle As New FindGoogle(ThreadIndex, Nothing, CType(webFilmsList.Item(0), Film), CInt(CType(webFilmsList.Item(0), Film).Year), Me)
        ' A background thread does not keep the process alive when the application closes.
        Dim myThread As New Thread(AddressOf myFindGoogle.FindFilmInGoogle)
        myThread.IsBackground = True
        myThread.Start()
        ' Item(0) is assigned, not added, so New must already have created the slot.
        GoogleThreadList.Item(0) = myThread

        'Check NY Times
        Dim myFindInNy As New FindInNyTimes(ThreadIndex, Nothing, CType(tFilmsList.Item(0), Film), False, Me)
        Dim myNyThread As New Thread(AddressOf myFindInNy.FindFilmInNy)
        myNyThread.IsBackground = True
        myNyThread.Start()
        NYThreadList.Item(0) = myNyThread
    End Sub

    ''' <summary>
    ''' FindFilm waits for this thread before starting the poster search, because FindPoster copies
    ''' ImdbPath and Name when it is constructed.
    ''' </summary>
    Public Sub ImdbSearch()
        Dim ThreadIndex As Integer = 0
        Dim myFindMultiResults As New FindImdbMulti(ThreadIndex, Me, CType(webFilmsList.Item(0), Film))
        Dim myImdbThread As New Thread(AddressOf myFindMultiResults.ProcessFilm)
        myImdbThread.IsBackground = True
        myImdbThread.Start()
        ImdbThreadList.Item(0) = myImdbThread
    End Sub

    Public Sub FindPosterAndSoundtrack()
        'Check new address for poster
        Dim ThreadIndex As Integer = 0

        ' ImdbPath and Name are read as strings here, so changes made to the film after this line
        ' are not seen by the poster worker.
        Dim myFindPoster As New FindPoster(ThreadIndex, Nothing, CType(webFilmsList.Item(0), Film).ImdbPath, Me, CType(webFilmsList.Item(0), Film).Name)
        Dim myFindPosterThread As New Thread(AddressOf myFindPoster.FindFilmPoster)
        myFindPosterThread.IsBackground = True
        myFindPosterThread.Start()
        PosterThreadList.Item(0) = myFindPosterThread

        'Find Soundtrack
        If My.Settings.Soundtrack = True Then
            ' When the Soundtrack setting is off, SoundThreadList(0) stays Nothing.
            Dim myFindMusic As New FindMusic(ThreadIndex, CType(webFilmsList.Item(0), Film), Me)
            Dim mySoundThread As New Thread(AddressOf myFindMusic.FindFilmMusic)
            mySoundThread.IsBackground = True
            mySoundThread.Start()
            SoundThreadList.Item(0) = mySoundThread
        End If
    End Sub

    ''' <summary>
    ''' Runs only with the FindCritics setting, otherwise YahooThreadList(0) stays Nothing.
    ''' </summary>
    Public Sub YahooSearch()
        'Check Yahoo
        If CBool(My.Settings.FindCritics) = True Then
            Dim ThreadIndex As Integer = 0
            Dim myFindYahoo As New FindYahoo(ThreadIndex, CType(webFilmsList.Item(0), Film), Me)
            Dim myYahooThread As New Thread(AddressOf myFindYahoo.FindFilmInYahoo)
            myYahooThread.IsBackground = True
            myYahooThread.Start()
            YahooThreadList.Item(0) = myYahooThread
        End If
    End Sub

    Public Sub TrailerSearch()
        'Find Trailer
        If My.Settings.FindTrailer = True Then
            ' Starts a trailer search only when the main record has a search URL and the NY record
            ' has no trailer link yet.
            If Not CType(webFilmsList.Item(0), Film).TrailerSearchUrl = "" And CType(tFilmsList.Item(0), Film).TrailerLink = "" Then
                Dim ThreadIndex As Integer = 0
                Dim myFindTrailer As New FindTrailerMulti(ThreadIndex, CType(webFilmsList.Item(0), Film), Me)
                Dim myTrailerThread As New Thread(AddressOf myFindTrailer.FindTrailer)
                myTrailerThread.IsBackground = True
                myTrailerThread.Start()
                TrailerThreadList.Item(0) = myTrailerThread
            End If
        End If
    End Sub

    ''' <summary>
    ''' FindFilm may have copied the NY cast into the main record just before this call, so the
    ''' worker sees that fallback cast.
    ''' </summary>
    Public Sub SearchCastPics()
        If My.Settings.FindCastPics Then
            Dim ThreadIndex As Integer = 0

            Dim FindI As New FindCastPics(ThreadIndex, CType(webFilmsList.Item(0), Film), Me)
            Dim CI As New Thread(AddressOf FindI.FindCast)
            CI.IsBackground = True
            CI.Start()
            CastThreadList.Item(0) = CI

        End If
    End Sub

    Public Sub GoogleAnswer(ByVal ThreadIndex As Integer, ByVal TFilm As Film)
        If CType(webFilmsList.Item(ThreadIndex), Film).ImdbPath <> "" Then
            CType(webFilmsList.Item(ThreadIndex), Film).ImdbPath = imdbUrl & CType(webFilmsList.Item(ThreadIndex), Film).ImdbPath
        Else
            CType(webFilmsList.Item(ThreadIndex), Film).ImdbPath = ""
        End If
    End Sub

    ''' <summary>
    ''' Replaces the NY record with the worker's copy.
    ''' </summary>
    Public Sub NyAnswer(ByVal ThreadIndex As Integer, ByVal TFilm As Film)
        tFilmsList.Item(ThreadIndex) = TFilm
    End Sub

    Public Sub PosterAnswer(ByVal ThreadIndex As Integer, ByVal PosterPath As String)
        picturesList(ThreadIndex) = PosterPath
    End Sub

    ''' <summary>
    ''' Several workers, FindCastPics among them, report through this method. Whichever call comes
    ''' last decides the film kept at ThreadIndex.
    ''' </summary>
    Public Sub ImdbAnswer(ByVal ThreadIndex As Integer, ByVal TFilm As Film)
        webFilmsList.Item(ThreadIndex) = TFilm
    End Sub

    Public Sub SoundTrackAnswer(ByVal ThreadIndex As Integer, ByVal TFilm As Film)
        webFilmsList.Item(ThreadIndex) = TFilm
    End Sub

    Public Sub YahooAnswer(ByVal ThreadIndex As Integer, ByVal TFilm As Film)
        webFilmsList.Item(ThreadIndex) = TFilm
    End Sub

    Public Sub TrailerAnswer(ByVal ThreadIndex As Integer, ByVal TFilm As Film)
        webFilmsList.Item(ThreadIndex) = TFilm
    End Sub

    Public Sub CastAnswer(ByVal ThreadIndex As Integer, ByVal TFilm As Film)
        webFilmsList.Item(ThreadIndex) = TFilm
    End Sub

    ''' <summary>
    ''' FindFilm polls Main.Abort between stages and leaves early once it is set.
    ''' </summary>
    Public Sub ProgressAnswer(ByVal Abort As Boolean)
        Main.Abort = Abort
    End Sub

    ''' <summary>
    ''' Creates the single index-0 slot in every list, which all search and answer methods read or
    ''' assign.
    ''' </summary>
    Public Sub New()
        picturesList.Add(Nothing)
        tFilmsList.Add(New Film)
        webFilmsList.Add(New Film)
        GoogleThreadList.Add(Nothing)
        NYThreadList.Add(Nothing)
        ImdbThreadList.Add(Nothing)
        PosterThreadList.Add(Nothing)
        loadPicsThreadList.Add(Nothing)
        SoundThreadList.Add(Nothing)
        TrailerThreadList.Add(Nothing)
        CastThreadList.Add(Nothing)
        YahooThreadList.Add(Nothing)
    End Sub

    ''' <summary>
    ''' Stages run in order: Google and NY, IMDb, poster, soundtrack and Yahoo, trailer, cast
    ''' pictures. After that come the merge, the poster choice and the XML write. The progress steps
    ''' 5, 10, 15, 10, 10, 10, 10, 10, 10, 4, 3 and 3 add up to 100 on a full run.
    ''' </summary>
    Public Function FindFilm(ByVal FilmName As String, ByVal NameYear As Integer, Optional ByVal TitleLink As String = "") As Boolean
        Try
            Dim objUrl As Uri = Nothing
            CType(webFilmsList.Item(0), Film).Year = NameYear.ToString
            CType(webFilmsList.Item(0), Film).Name = FilmName.ToString
            myFilmName = FilmName.ToString
            AdvanceProgressBar(5, "Searching " + myFilmName.ToString)
            If Main.Abort Then Exit Function
            ' DoEvents lets the message loop run, so the UI keeps responding while this method
            ' waits.
            Application.DoEvents()
            FilmName = FilmName.TrimEnd(" "c)
            If FilmName.Contains("&") Then FilmName = FilmName.Replace("&", "%26")
            FilmName = FilmName.ToLower.Replace(" ii ", " 2 ")
            FilmName = FilmName.Replace(" ", "%20")

            'Search for film
            If Main.Abort Then Exit Function
            GoogleAndNySearch()
            If Main.Abort Then Exit Function
            ' Waiting for Google lets GoogleAnswer finish rewriting ImdbPath before the IMDb
            ' worker receives the film.
            While CType(GoogleThreadList.Item(0), Thread).IsAlive
                Application.DoEvents()
            End While

            ImdbSearch()
            AdvanceProgressBar(10, "Searching " + myFilmName.ToString)
            If Main.Abort Then Exit Function
            ' The IMDb worker may replace webFilmsList(0) through ImdbAnswer, so it must finish
            ' before the poster search reads ImdbPath from that record.
            While CType(ImdbThreadList.Item(0), Thread).IsAlive
                Application.DoEvents()
            End While

            Application.DoEvents()
            'Find Poster and soundtrack
            FindPosterAndSoundtrack()

            YahooSearch()

            ' Paths and subtitles come from the tree view, not from the web.
            FillMissingResult()
            AdvanceProgressBar(15, "Searching " + myFilmName.ToString)
            If Main.Abort Then Exit Function
            ' The NY record must be final before TrailerSearch and the cast fallback read it.
            While CType(NYThreadList.Item(0), Thread).IsAlive
                Application.DoEvents()
            End While

            TrailerSearch()
            AdvanceProgressBar(10, "Searching " + myFilmName.ToString)
            Application.DoEvents()
            If Main.Abort Then Exit Function

            ' The fallback cast must be set before SearchCastPics starts, because the worker reads
            ' Cast from this record.
            If CType(webFilmsList.Item(0), Film).Cast = "" Then
                CType(webFilmsList.Item(0), Film).Cast = CType(tFilmsList.Item(0), Film).Cast
            End If
            SearchCastPics()

            AdvanceProgressBar(10, "Searching " + myFilmName.ToString)
            If Main.Abort Then Exit Function

            If Not TrailerThreadList.Item(0) Is Nothing Then
                While CType(TrailerThreadList.Item(0), Thread).IsAlive
                    Application.DoEvents()
                End While
            End If

            If Main.Abort Then Exit Function

            ' IIf picks Name while imdbUrl_ is empty, otherwise WebName. IIf evaluates both
            ' arguments before choosing.
            If CType(webFilmsList.Item(0), Film).TrailerLink = "" And CType(tFilmsList.Item(0), Film).TrailerLink = "" Then
                Dim findVideo As New FindVideoDetective
                CType(webFilmsList.Item(0), Film).TrailerLink = findVideo.RetrieveXML(CStr(IIf(imdbUrl_ = "", CType(webFilmsList.Item(0), Film).Name, CType(webFilmsList.Item(0), Film).WebName)), CType(webFilmsList.Item(0), Film).Director)
            End If

            AdvanceProgressBar(10, "Searching " + myFilmName.ToString)

            If Not YahooThreadList.Item(0) Is Nothing Then
                While CType(YahooThreadList.Item(0), Thread).IsAlive
                    Application.DoEvents()
                End While
            End If

            If Main.Abort Then Exit Function

            ' Example: with YahooPlot off, web Plot "" and NY Plot "X", the first test fails
            ' because both plots are not empty. The ElseIf then applies because the web plot is
            ' empty, so "X" is used. Yahoo's plot wins only when its setting is on and the plot is
            ' non-empty after trimming line feeds, or when both other plots are empty.
            If (My.Settings.YahooPlot = True And CType(webFilmsList.Item(0), Film).YahooPlot.Trim(CType(ControlChars.Lf, Char)) <> "") Or (CType(webFilmsList.Item(0), Film).Plot = "" And CType(tFilmsList.Item(0), Film).Plot = "") Then
                CType(webFilmsList.Item(0), Film).Plot = CType(webFilmsList.Item(0), Film).YahooPlot
            ElseIf My.Settings.FullPlot = True OrElse CType(webFilmsList.Item(0), Film).Plot = "" Then
                If CType(tFilmsList.Item(0), Film).Plot <> "" Then
                    CType(webFilmsList.Item(0), Film).Plot = CType(tFilmsList.Item(0), Film).Plot
                End If
            End If

            AdvanceProgressBar(10, "Searching " + myFilmName.ToString)

            ' With SpecificGenre on, a non-empty NY genre overrides the web genre. Otherwise it
            ' only fills an empty one.
            If My.Settings.SpecificGenre = True OrElse CType(webFilmsList.Item(0), Film).Genre = "" Then
                If CType(tFilmsList.Item(0), Film).Genre <> "" Then
                    CType(webFilmsList.Item(0), Film).Genre = CType(tFilmsList.Item(0), Film).Genre
                End If
            End If

            ' For the fields below, the NY value only fills gaps and never overrides a web value.
            If CType(webFilmsList.Item(0), Film).Parental = "" Then
                CType(webFilmsList.Item(0), Film).Parental = CType(tFilmsList.Item(0), Film).Parental
            End If

            If CType(webFilmsList.Item(0), Film).Time = "" Then
                CType(webFilmsList.Item(0), Film).Time = CType(tFilmsList.Item(0), Film).Time
            End If

            If CType(webFilmsList.Item(0), Film).Year = "" Then
                CType(webFilmsList.Item(0), Film).Year = CType(tFilmsList.Item(0), Film).Year
            End If

            If CType(webFilmsList.Item(0), Film).TrailerLink = "" Then
                CType(webFilmsList.Item(0), Film).TrailerLink = CType(tFilmsList.Item(0), Film).TrailerLink
            End If

            If CType(webFilmsList.Item(0), Film).Country = "" Then
                CType(webFilmsList.Item(0), Film).Country = CType(tFilmsList.Item(0), Film).Country
            End If

            AdvanceProgressBar(10, "Searching " + myFilmName.ToString)

            'check if yahoo not finished
            If Not YahooThreadList.Item(0) Is Nothing Then
                While CType(YahooThreadList.Item(0), Thread).IsAlive
                    Application.DoEvents()
                End While
            End If

            If Main.Abort Then Exit Function

            'Time to save image
            AdvanceProgressBar(10, "Saving Film")

            ' No Nothing check is needed, because the poster thread is always started.
            While CType(PosterThreadList.Item(0), Thread).IsAlive
                Application.DoEvents()
            End While

            ' This must run after the poster wait, since picturesList(0) is one of the fallbacks.
            LoadImageAndExtractPalette(CType(webFilmsList.Item(0), Film).Name)

            AdvanceProgressBar(4, "Saving Film")

            If Not SoundThreadList.Item(0) Is Nothing Then
                While CType(SoundThreadList.Item(0), Thread).IsAlive
                    Application.DoEvents()
                End While
            End If

            ' The cast worker must finish first, because CastResults is part of the saved record.
            If Not CastThreadList.Item(0) Is Nothing Then
                While CType(CastThreadList.Item(0), Thread).IsAlive
                    Application.DoEvents()
                End While
            End If

            AdvanceProgressBar(3, "Saving Film")

            If Main.Abort Then Exit Function

            objUtils.WriteToXml(CType(webFilmsList.Item(0), Film).Name, CType(webFilmsList.Item(0), Film).Path, CType(webFilmsList.Item(0), Film).Path2, CType(webFilmsList.Item(0), Film).Subs, CType(webFilmsList.Item(0), Film).Subs2, CType(webFilmsList.Item(0), Film).Pic, CType(webFilmsList.Item(0), Film).Genre, CType(webFilmsList.Item(0), Film).Gold, CType(webFilmsList.Item(0), Film).Plot, CType(webFilmsList.Item(0), Film).Recomended, CType(webFilmsList.Item(0), Film).RecomendedTxt, CType(webFilmsList.Item(0), Film).UserRating, CType(webFilmsList.Item(0), Film).Usrcom, CType(webFilmsList.Item(0), Film).TrailerLink, CType(webFilmsList.Item(0), Film).Cast, CType(webFilmsList.Item(0), Film).Time, CType(webFilmsList.Item(0), Film).Director, CType(webFilmsList.Item(0), Film).Country, CType(webFilmsList.Item(0), Film).Critics, CType(webFilmsList.Item(0), Film).BoxOffice, CType(webFilmsList.Item(0), Film).Users, CType(webFilmsList.Item(0), Film).Parental, CType(webFilmsList.Item(0), Film).CastResults, CType(webFilmsList.Item(0), Film).TrackList, CType(webFilmsList.Item(0), Film).Year)

            AdvanceProgressBar(3, "Saving Film")

        Catch ex As Exception
            ' Any exception skips the save and jumps the progress bar to 100 with empty text.
            AdvanceProgressBar(100, "")
        End Try
    End Function

    ''' <summary>
    ''' Matching runs on a lower-case copy, and the same offsets are cut from the original to keep
    ''' its case. Example: actualRes "ab Key: &lt;b&gt;Drama&lt;/b&gt;", sA "key", sB "&lt;b&gt;",
    ''' sC "&lt;/b&gt;", addLeft2 3. sA is found at 3, so three characters are removed. sB is at 5,
    ''' so i = 8. sC is at 13, which yields "Drama". Any exception, such as a missing sA or an sC
    ''' found before i, returns "".
    ''' </summary>
    Private Function ParseHtmlString(ByVal actualRes As String, ByVal sA As String, ByVal sB As String, ByVal sC As String, ByVal sD As String, ByVal sE As String, ByVal sF As Boolean, Optional ByVal addLeft As Integer = 0, Optional ByVal addLeft2 As Integer = 2, Optional ByVal x As Integer = 0) As String
        Try
            'Shorten text to search code
            Dim temp As String = actualRes.ToLower
            Dim yyy As Integer = temp.IndexOf(sA.ToLower)
            'Discart search code fromm actual result
            actualRes = actualRes.Remove(0 + addLeft, yyy + x)
            temp = temp.Remove(0 + addLeft, yyy + x)
            Dim result As String = ""
            Dim ii As Integer
            Dim i As Integer

            'Find the beginning of the string and add addLeft2 character in order to avoid the beginning symbols
            'Find the end of the string which is closing with sC, not including the last sC character string
            If sA = "starbar static" Then
                ' "rating:" is seven characters, so i + 10 skips it plus three more.
                i = temp.IndexOf("rating:")
                actualRes = actualRes.Remove(0, i + 10)
                'Shorten text to search code
                temp = temp.Remove(0, i + 10)
            End If

            If sF Then
                ' Segments are collected while sB still appears before sD. Each pass drops the
                ' text through sC plus three characters.
                Do While (temp.IndexOf(sB) < temp.IndexOf(sD))
                    i = (temp.IndexOf(sB) + addLeft2)
                    result = result & actualRes.Substring(i, (temp.IndexOf(sC)) - i)
                    ii = temp.IndexOf(sC) + 3
                    actualRes = actualRes.Remove(0, ii)
                    temp = temp.Remove(0, ii)
                    ' For genres, segments are joined with "/" until "more" appears or the rest
                    ' starts with ">". Then "/more" is removed and the loop ends.
                    If sE = "Genre : " And Not result.Contains("more") And Not temp.StartsWith(">") Then
                        result += "/"
                    Else
                        If result.Contains("more") Then
                            result = result.Replace("/more", "")
                        End If
                        Exit Do
                    End If
                Loop
            Else
                i = (temp.IndexOf(sB) + addLeft2)
                result += actualRes.Substring(i, (temp.IndexOf(sC)) - i).TrimStart(" "c)
            End If

            'Cut rest
            result = result.TrimEnd(CType(ControlChars.Quote, Char))
            ' Converting vbCrLf to Char yields only its first character, the carriage return.
            result = result.TrimEnd(CType(vbCrLf, Char))
            ' With addLeft 8 the text is cut after the first ".jpg". For example, "a.jpg?x" gives
            ' index 1 + 4 = 5, which differs from length 7, so the result is "a.jpg".
            If addLeft = 8 Then
                If result.IndexOf(".jpg") + 4 <> result.Length Then
                    result = result.Substring(0, result.IndexOf(".jpg") + 4)
                End If
            End If
            Return result
        Catch ex As Exception
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Child 0 of the selected node holds the two paths and child 1 the two subtitle entries. Each
    ''' read has its own Try, so a missing node blanks only that field.
    ''' </summary>
    Private Sub FillMissingResult()
        Try
            CType(webFilmsList.Item(0), Film).Path = Main.FilmView.SelectedNode.Nodes.Item(0).Nodes.Item(0).Text
        Catch ex As Exception
            CType(webFilmsList.Item(0), Film).Path = ""
        End Try

        Try
            CType(webFilmsList.Item(0), Film).Path2 = Main.FilmView.SelectedNode.Nodes.Item(0).Nodes.Item(1).Text
        Catch ex As Exception
            CType(webFilmsList.Item(0), Film).Path2 = ""
        End Try

        Try
            CType(webFilmsList.Item(0), Film).Subs = Main.FilmView.SelectedNode.Nodes.Item(1).Nodes.Item(0).Text
        Catch ex As Exception
            CType(webFilmsList.Item(0), Film).Subs = ""
        End Try
        Try
            CType(webFilmsList.Item(0), Film).Subs2 = Main.FilmView.SelectedNode.Nodes.Item(1).Nodes.Item(1).Text
        Catch ex As Exception
            CType(webFilmsList.Item(0), Film).Subs2 = ""
        End Try
    End Sub

    ''' <summary>
    ''' Sources are tried in order: the web picture, the poster from picturesList, the NY picture,
    ''' then the Yahoo picture. pBoolean is read after each load as the success flag, and Pic is set
    ''' to "niet" when all four fail.
    ''' </summary>
    Private Sub LoadImageAndExtractPalette(ByVal filmName As String)
        Dim pb As New PictureBox
        Dim pBoolean As Boolean = True
        pb = New PictureBox
        objUtils.LoadWebImageToPictureBox(pb, CType(webFilmsList.Item(0), Film).Pic, False, pBoolean, filmName, True)
        If Not pBoolean Then
            pb = New PictureBox
            objUtils.LoadWebImageToPictureBox(pb, CType(picturesList.Item(0), String), False, pBoolean, filmName, True)
            If Not pBoolean Then
                pb = New PictureBox
                objUtils.LoadWebImageToPictureBox(pb, CType(tFilmsList.Item(0), Film).Pic, False, pBoolean, filmName, True)
                If Not pBoolean Then
                    pb = New PictureBox
                    objUtils.LoadWebImageToPictureBox(pb, CType(webFilmsList.Item(0), Film).YahooPic, False, pBoolean, filmName, True)
                    If Not pBoolean Then
                        CType(webFilmsList.Item(0), Film).Pic = "niet"
                    Else
                        CType(webFilmsList.Item(0), Film).Pic = CType(webFilmsList.Item(0), Film).YahooPic
                    End If
                Else
                    CType(webFilmsList.Item(0), Film).Pic = CType(tFilmsList.Item(0), Film).Pic
                End If
            Else
                CType(webFilmsList.Item(0), Film).Pic = CType(picturesList.Item(0), String)
            End If
        Else
            CType(webFilmsList.Item(0), Film).Pic = CType(webFilmsList.Item(0), Film).Pic
        End If
    End Sub

    ''' <summary>
    ''' Uses the same "niet" marker that LoadImageAndExtractPalette stores when no picture loads.
    ''' </summary>
    Private Sub FillMissingPicture()
        googleUrlLV_ = "niet"
    End Sub
End Class
