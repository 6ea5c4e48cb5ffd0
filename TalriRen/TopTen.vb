' Shows a weekly top 10 film list in ten picture boxes, with the selected film's details, trailer
' page and star rating. On load it fetches the list and week title in a background task. It then
' fills the shared Film list from one of three places: a local XML cache for the same week, a node
' service holding exactly ten entries for that week, or fresh data from the other sources, with
' downloaded pictures, which is then saved. MajorResults, pics and PicsPaths share 0-based
' positions, while the per-source Film arrays are 1-based. LoadPics must run after FindOthers
' fills the sources, and SaveTop10 only after its picture tasks finish. Progress goes to a
' separate window through AdvanceProgressBar, and the FindTrailer setting is forced on during the
' build and restored afterwards.
Imports System.Web
Imports System.Threading
Imports System.IO
Imports System.Text.RegularExpressions.Regex

Public Class TopTen
    Private _Utils As Utils = Utils.GetSingleton
    Private _FindUtils As FindUtils = FindUtils.GetSingleton
    ''' <summary>
    ''' WithEvents lets AdvanceProgressBar handle this object's ProgressChanged, so the fetch
    ''' routines report progress to the same window as the form.
    ''' </summary>
    Private WithEvents _GetInfo As GetInformation
    ''' <summary>
    ''' Final merged Film per rank at positions 0 to 9; LoadInfo, SaveTop10 and LoadTop10 all index
    ''' it as rank minus one.
    ''' </summary>
    Private MajorResults As New ArrayList
    ''' <summary>
    ''' Week title of the list; it is compared with the saved Week to decide whether cached data is
    ''' current, and it is written into every saved row.
    ''' </summary>
    Private _stitle As String = String.Empty
    ''' <summary>
    ''' The per-source lists below are indexed 1 to 10 by rank, and slot 0 is a placeholder.
    ''' </summary>
    Private _TheMovieDBsArray As New ArrayList
    Private _ImdbFilmsArray As New ArrayList
    Private _YouTubeFilmsArray As New ArrayList
    Private _PostersArray As New ArrayList
    Private pics As New ArrayList
    ''' <summary>
    ''' Server-side picture path per slot, filled by ReceivePicture and sent to the node service
    ''' instead of the local JPEG path.
    ''' </summary>
    Private PicsPaths As New List(Of String)
    ''' <summary>
    ''' Ten picture tasks at positions 0 to 9, which FindOthers polls until all are complete.
    ''' </summary>
    Public LoadPicsTaskList As Task()
    ''' <summary>
    ''' Created on the first progress report, so the window appears only once work starts.
    ''' </summary>
    Private prog As Top10Progress = Nothing
    ''' <summary>
    ''' The user's FindTrailer setting, held while the form forces it to True.
    ''' </summary>
    Private _FindTrailer As Boolean

#Region "Form Stuff"

    Private Sub TopTen_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        _FindUtils.IsTop10 = True
        ' This adds 11 placeholder Films to each list, one after another (an ArrayList takes no
        ' adds from several threads). LoadPics reads indexes 1 to 10, so at least 11 entries are
        ' needed and index 0 is never used.
        For i As Integer = 1 To 11
            _PostersArray.Add(New Film)
            _TheMovieDBsArray.Add(New Film)
            _ImdbFilmsArray.Add(New Film)
            _YouTubeFilmsArray.Add(New Film)
        Next

        MajorResults.Clear()
        ' The saved value is put back by FindOthers and by TopTen_FormClosing, so it survives the
        ' forced True.
        _FindTrailer = My.Settings.FindTrailer : My.Settings.FindTrailer = True
        Colors.Instance.LoadTopTenColors()

        Me.AdvanceProgressBar(Me, New ProgressEventArgs("Fetching Top 10 List ...", 10))
        Application.DoEvents()
        _FindUtils.Top10 = Me
        _GetInfo = New GetInformation(Me)
        ' The fetch runs off the UI thread, and the loop pumps messages with DoEvents so the form
        ' stays responsive while it polls for completion.
        Dim GetNew As Task = Task.Run(Sub() _GetInfo.FindTop10NewFilms(_ImdbFilmsArray, _stitle))
        While Not GetNew.IsCompleted
            Application.DoEvents()
        End While
        Me.AdvanceProgressBar(Me, New ProgressEventArgs("Fetching Top 10 List ...", 10))
        Application.DoEvents()

        ' The order here maps positions 0 to 9 onto PicFilm1 to PicFilm10. LoadPics,
        ' ReceivePicture, SaveTop10 and LoadTop10 all index pics by that position.
        pics.Add(PicFilm1)
        pics.Add(PicFilm2)
        pics.Add(PicFilm3)
        pics.Add(PicFilm4)
        pics.Add(PicFilm5)
        pics.Add(PicFilm6)
        pics.Add(PicFilm7)
        pics.Add(PicFilm8)
        pics.Add(PicFilm9)
        pics.Add(PicFilm10)

        ' ReceivePicture assigns by index, so all ten slots must exist before any picture
        ' task starts.
        PicsPaths.Add(Nothing)
        PicsPaths.Add(Nothing)
        PicsPaths.Add(Nothing)
        PicsPaths.Add(Nothing)
        PicsPaths.Add(Nothing)
        PicsPaths.Add(Nothing)
        PicsPaths.Add(Nothing)
        PicsPaths.Add(Nothing)
        PicsPaths.Add(Nothing)
        PicsPaths.Add(Nothing)

        Dim _Node As New NodeService

        ' A cache file is used only if its first row's Week equals the fetched title. An empty
        ' table makes Rows(0) throw, and like any failure while loading from cache, that clears
        ' the data and rebuilds through FindOthers.
        If File.Exists(Application.StartupPath & "\Top10.db") Then
            TalriRenData1.Top10.ReadXml(Application.StartupPath & "\Top10.db")
            Try
                If _stitle = TalriRenData1.Top10.Rows(0).Item("Week").ToString Then
                    LblHeader.Text = "Top 10 Movies In Theatres For" & _stitle
                    LoadTop10(Nothing)
                    Me.AdvanceProgressBar(Me, New ProgressEventArgs("Processing Top 10 Results ...", 101))
                Else
                    TalriRenData1.Clear()
                    FindOthers()
                End If
            Catch ex As Exception
                TalriRenData1.Clear()
                MajorResults.Clear()
                FindOthers()
            End Try
        Else
            ' Without a cache file, the service is used only when it is running, holds the same
            ' week and returns exactly ten entries; otherwise the list is built from scratch.
            If _Node.IsRunning Then
                If _Node.IsSameWeek(_stitle) Then
                    Dim _Top10 As New List(Of NodeService.Top10)
                    _Top10 = _Node.GetTop10
                    If _Top10.Count = 10 Then
                        LblHeader.Text = "Top 10 Movies In Theatres For" & _stitle
                        LoadTop10(_Top10)
                        Me.AdvanceProgressBar(Me, New ProgressEventArgs("Processing Top 10 Results ...", 101))
                    Else
                        FindOthers()
                    End If
                Else
                    FindOthers()
                End If
            Else
                FindOthers()
            End If
        End If
    End Sub

#Region "Progress Bar"

    ''' <summary>
    ''' Undoes the load-time changes: the top 10 flag is cleared and the user's FindTrailer value is
    ''' restored.
    ''' </summary>
    Private Sub TopTen_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        _FindUtils.IsTop10 = False
        My.Settings.FindTrailer = _FindTrailer
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Shared by local calls and _GetInfo events. The update is queued through the delegate's
    ''' BeginInvoke, so this returns without waiting for the window to redraw.
    ''' </summary>
    Private Sub AdvanceProgressBar(ByVal sender As Object, ByVal e As ProgressEventArgs) Handles _GetInfo.ProgressChanged
        If prog Is Nothing Then
            prog = New Top10Progress
            prog.Show(My.Forms.Main)
        End If
        Dim PopulatePR As New Top10Progress.ProgressEvent(AddressOf prog.SetProgressEvent)
        PopulatePR.BeginInvoke(Me, e, Nothing, Nothing)
    End Sub

#End Region

    ''' <summary>
    ''' For films 1 to 10 this starts a picture task and merges the other sources into the IMDB
    ''' entry. The arrays use 1-based indexes, while pics and the task list use i - 1. A failure
    ''' ends that film's merge early, but its picture task has already started.
    ''' </summary>
    Sub LoadPics()
        LoadPicsTaskList = New Threading.Tasks.Task(9) {}
        For i As Integer = 1 To 10
            Try
                Dim y As Integer = 0
                ' Entries not filled by the fetch are still the blank placeholders added in
                ' TopTen_Load, so the casts succeed.
                Dim ImdbItem As Film = CType(_ImdbFilmsArray.Item(i), Film)
                Dim MovieDBItem As Film = CType(_TheMovieDBsArray.Item(i), Film)
                Dim Poster As Film = CType(_PostersArray.Item(i), Film)
                Dim _LoadPic As LoadPic = New LoadPic(i, Me, ImdbItem.Pic, MovieDBItem.Pic, Poster.Pic)
                ' The task reports back through ReceivePicture with the 1-based index i.
                LoadPicsTaskList(i - 1) = Threading.Tasks.Task.Factory.StartNew(AddressOf _LoadPic.LoadPics)
                ' A non-zero count converts to True, so this runs when there is at least one cast
                ' name and the film has no cast of its own.
                If ImdbItem.AllCast.Count AndAlso ImdbItem.Cast = String.Empty Then
                    'Cast
                    For Each name As String In ImdbItem.AllCast.Keys
                        ImdbItem.Cast += name & vbCrLf
                        y += 1
                        If y = 3 Then
                            Exit For
                        End If
                    Next
                End If
                ' Strips trailing CR and LF characters, so the example above ends as "A" CrLf "B"
                ' CrLf "C".
                ImdbItem.Cast = ImdbItem.Cast.TrimEnd(vbCrLf.ToCharArray)
                'Director
                If String.IsNullOrEmpty(ImdbItem.Director) Then
                    ImdbItem.Director = MovieDBItem.Director
                End If
                'Genre
                If Not String.IsNullOrEmpty(MovieDBItem.Genre) Then 'Using MovieDB over IMDB
                    If MovieDBItem.Genre.Contains(",") Then ' Bourne, Total Recall  etc
                        MovieDBItem.Genre = MovieDBItem.Genre.Substring(0, MovieDBItem.Genre.IndexOf(","))
                    End If
                    ImdbItem.Genre = MovieDBItem.Genre
                End If
                'Trailer
                If Not String.IsNullOrEmpty(CType(_YouTubeFilmsArray.Item(i), Film).TrailerLink) Then
                    ImdbItem.TrailerLink = CType(_YouTubeFilmsArray.Item(i), Film).TrailerLink
                End If
                'Parental Rating
                If Not String.IsNullOrEmpty(MovieDBItem.Parental) AndAlso String.IsNullOrEmpty(ImdbItem.Parental) Then
                    ImdbItem.Parental = MovieDBItem.Parental
                End If
                'Lenght
                If Not String.IsNullOrEmpty(MovieDBItem.Time) Then 'Use MovieDB time
                    ImdbItem.Time = MovieDBItem.Time
                End If
                'Plot
                If MovieDBItem.Plot.Length > ImdbItem.Plot.Length Then
                    ImdbItem.Plot = MovieDBItem.Plot
                End If

                ' MajorResults is appended in loop order, so its positions match pics. A film
                ' whose merge fails still takes its place, as far as it was merged.
                MajorResults.Add(ImdbItem)
                ' The tooltip goes on the same 0-based slot that the picture task fills.
                ToolTip1.SetToolTip(CType(pics(i - 1), Control), ImdbItem.FilmName)
            Catch ex As Exception
                ' The count check keeps one entry per rank. If the failure came after the Add
                ' above, e.g. in SetToolTip, the film is already there and is not added twice.
                If MajorResults.Count < i Then MajorResults.Add(_ImdbFilmsArray.Item(i))
            End Try
        Next
    End Sub

    ''' <summary>
    ''' Called from the picture tasks with the 1-based index given to LoadPic, e.g. 3 fills PicFilm3
    ''' and PicsPaths(2). The lock serialises tasks that finish together.
    ''' </summary>
    Public Sub ReceivePicture(ByVal ThreadIndex As Integer, ByRef Pic As PictureBox, ByVal PicPath As String)
        SyncLock Me
            CType(pics(ThreadIndex - 1), PictureBox).Image = Pic.Image
            PicsPaths(ThreadIndex - 1) = PicPath
        End SyncLock
    End Sub

    ''' <summary>
    ''' Full rebuild path: gather the other sources, start picture tasks, wait for all ten, save,
    ''' then close progress and show rank 1.
    ''' </summary>
    Private Sub FindOthers()
        _GetInfo.FindOthers(_TheMovieDBsArray, _YouTubeFilmsArray)
        Try
            Me.AdvanceProgressBar(Me, New ProgressEventArgs("Downloading Pictures ...", 5))
            Application.DoEvents()
            LoadPics()
            ' Waits for every one of the ten tasks, pumping messages so ReceivePicture's image
            ' updates can be painted meanwhile.
            While Not LoadPicsTaskList(0).IsCompleted OrElse Not LoadPicsTaskList(1).IsCompleted OrElse Not LoadPicsTaskList(2).IsCompleted _
                OrElse Not LoadPicsTaskList(3).IsCompleted OrElse Not LoadPicsTaskList(4).IsCompleted OrElse Not LoadPicsTaskList(5).IsCompleted _
                OrElse Not LoadPicsTaskList(6).IsCompleted OrElse Not LoadPicsTaskList(7).IsCompleted OrElse Not LoadPicsTaskList(8).IsCompleted _
                OrElse Not LoadPicsTaskList(9).IsCompleted
                Application.DoEvents()
            End While
            Me.AdvanceProgressBar(Me, New ProgressEventArgs("Saving Top 10 ...", 4))
            Application.DoEvents()
            SaveTop10()
            Me.AdvanceProgressBar(Me, New ProgressEventArgs("Saving Top 10 ...", 1))
            Application.DoEvents()
        Catch ex As Exception

        End Try
        My.Forms.Top10Progress.Close()
        PicFilm1_Click(Nothing, Nothing)
        My.Settings.FindTrailer = _FindTrailer
    End Sub

    ''' <summary>
    ''' Builds a cache row and a service record per result, writes the whole table to the XML cache,
    ''' and uploads only when the rules below hold. FromWebService is True when the data came from
    ''' the service, so it is not sent back.
    ''' </summary>
    Private Sub SaveTop10(Optional ByVal FromWebService As Boolean = False)
        Dim NodeTop10 As New List(Of NodeService.Top10)
        For i As Integer = 0 To MajorResults.Count - 1
            Try
                Dim _CouchDBTop10 As New NodeService.Top10()
                Dim newpic As String = String.Empty
                Dim trailerlink As String = String.Empty
                Dim row As TalriRenData.Top10Row = TalriRenData1.Top10.NewTop10Row
                row.Week = _stitle
                If Not IO.Directory.Exists(My.Settings.GraphicsPath & "\Graphics") Then IO.Directory.CreateDirectory(My.Settings.GraphicsPath & "\Graphics")
                'Pic
                newpic = Statics.RemoveInvalidFileNameChars(CType(MajorResults.Item(i), Film).FilmName)
                ' A YouTube link is rewritten with autoplay=0 and stored in a local html file, made
                ' here around the link alone. The Film and the local row then point at that file,
                ' while the service gets the web link. Any other link is cleared.
                Dim youTube = Match(CType(MajorResults.Item(i), Film).TrailerLink, "src=\x22(?<Link>http://www\.youtube\.com/v/[\w\-]+\?[\w=&\-]*)\x22")
                If youTube.Success Then
                    'Top 10 Load    
                    Dim searchtrailer = _FindUtils.GetCode(youTube.Groups("Link").Value.Replace("autoplay=1", "autoplay=0"))
                    If Not Directory.Exists(Application.StartupPath & "\Top10") Then Directory.CreateDirectory(Application.StartupPath & "\Top10")
                    newpic = Statics.RemoveInvalidFileNameChars(newpic)
                    System.IO.File.WriteAllText(Application.StartupPath & "\Top10\" & newpic & ".html", searchtrailer)
                    trailerlink = CType(MajorResults.Item(i), Film).TrailerLink.Replace("autoplay=1", "autoplay=0")
                    CType(MajorResults.Item(i), Film).TrailerLink = Application.StartupPath & "\Top10\" & newpic & ".html"
                    row.TrailerLink = CType(MajorResults.Item(i), Film).TrailerLink
                Else
                    CType(MajorResults.Item(i), Film).TrailerLink = String.Empty
                End If
                ' The displayed image is copied into a new Bitmap and saved as JPEG. A save
                ' failure is ignored, and the row still records the path.
                Dim newPicture As New Bitmap(CType(pics(i), PictureBox).Image)
                Dim tmpName As String = My.Settings.GraphicsPath & "\Graphics\" & newpic & "Top10" & ".jpg"
                Try
                    newPicture.Save(Statics.SystemPath(tmpName), Imaging.ImageFormat.Jpeg)
                Catch ex As Exception
                End Try
                newPicture.Dispose()
                ' FilmIndex is the 1-based rank as text, which LoadTop10 looks up with
                ' FindByFilmIndex.
                row.FilmIndex = CStr(i + 1)
                row.PicturePath = My.Settings.GraphicsPath & "\Graphics\" & newpic & "Top10" & ".jpg"
                row.FilmName = CType(MajorResults.Item(i), Film).FilmName
                row.Cast = CType(MajorResults.Item(i), Film).Cast
                row.Director = CType(MajorResults.Item(i), Film).Director
                row.Genre = CType(MajorResults.Item(i), Film).Genre
                row.Gold = CType(MajorResults.Item(i), Film).Gold
                row.Parental = CType(MajorResults.Item(i), Film).Parental
                row.Plot = CType(MajorResults.Item(i), Film).Plot
                row.Time = CType(MajorResults.Item(i), Film).Time
                row.UserRating = CType(MajorResults.Item(i), Film).UserRating
                _CouchDBTop10._id = i + 1
                _CouchDBTop10.Week = row.Week
                _CouchDBTop10.FilmName = row.FilmName
                _CouchDBTop10.Genre = row.Genre
                _CouchDBTop10.Gold = row.Gold
                _CouchDBTop10.Plot = row.Plot
                _CouchDBTop10.Cast = row.Cast
                _CouchDBTop10.Director = row.Director
                _CouchDBTop10.Parental = row.Parental
                ' The service receives the web trailer link, not the local html path stored in the
                ' row.
                _CouchDBTop10.TrailerLink = trailerlink
                _CouchDBTop10.PicturePath = PicsPaths(i)
                _CouchDBTop10.Time = row.Time
                _CouchDBTop10.UserRating = row.UserRating
                NodeTop10.Add(_CouchDBTop10)
                TalriRenData1.Top10.AddTop10Row(row)
            Catch ex As Exception
                CType(MajorResults.Item(i), Film).TrailerLink = ""
            End Try
        Next
        TalriRenData1.Top10.WriteXml(Application.StartupPath & "\Top10.db")
        ' Upload needs exactly ten records, a running service that does not already hold this
        ' week, and every field non-empty with a non-zero _id. For example, one film lacking a
        ' trailer link stops the whole upload.
        If Not FromWebService AndAlso NodeTop10.Count = 10 Then
            Dim _NodeService As New NodeService
            Dim save As Boolean = True
            If _NodeService.IsRunning Then
                If Not _NodeService.IsSameWeek(_stitle) Then
                    For Each _Top10 In NodeTop10
                        If IsNothing(_Top10._id) OrElse _Top10._id = 0 Then
                            save = False
                            Exit For
                        End If
                        If String.IsNullOrEmpty(_Top10.Week) Then
                            save = False
                            Exit For
                        End If
                        If String.IsNullOrEmpty(_Top10.FilmName) Then
                            save = False
                            Exit For
                        End If
                        If String.IsNullOrEmpty(_Top10.Genre) Then
                            save = False
                            Exit For
                        End If
                        If String.IsNullOrEmpty(_Top10.Gold) Then
                            save = False
                            Exit For
                        End If
                        If String.IsNullOrEmpty(_Top10.Plot) Then
                            save = False
                            Exit For
                        End If
                        If String.IsNullOrEmpty(_Top10.Cast) Then
                            save = False
                            Exit For
                        End If
                        If String.IsNullOrEmpty(_Top10.Director) Then
                            save = False
                            Exit For
                        End If
                        If String.IsNullOrEmpty(_Top10.Parental) Then
                            save = False
                            Exit For
                        End If
                        If String.IsNullOrEmpty(_Top10.TrailerLink) Then
                            save = False
                            Exit For
                        End If
                        If String.IsNullOrEmpty(_Top10.PicturePath) Then
                            save = False
                            Exit For
                        End If
                        If String.IsNullOrEmpty(_Top10.Time) Then
                            save = False
                            Exit For
                        End If
                        If String.IsNullOrEmpty(_Top10.UserRating) Then
                            save = False
                            Exit For
                        End If
                    Next
                    If save Then
                        _NodeService.WriteTop10(NodeTop10)
                    End If
                End If
            End If
        End If
    End Sub


    ''' <summary>
    ''' Fills MajorResults and the picture boxes either from ten service entries or from the XML
    ''' cache already read into TalriRenData1, then shows rank 1.
    ''' </summary>
    Private Sub LoadTop10(ByVal WebsrvResults As List(Of NodeService.Top10))
        If Not IsNothing(WebsrvResults) AndAlso WebsrvResults.Count = 10 Then
            For i As Integer = 1 To 10
                MajorResults.Add(New Film())
                Dim _PictureBox As New PictureBox
                ' Service pictures are loaded from their stored path into a temporary PictureBox,
                ' and only its image is kept.
                Statics.LoadWebImageToPictureBox(_PictureBox, WebsrvResults(i - 1).PicturePath, False, True, "", False, False)
                CType(pics(i - 1), PictureBox).Image = _PictureBox.Image
                CType(pics(i - 1), PictureBox).Refresh()
                CType(MajorResults(i - 1), Film).FilmName = WebsrvResults(i - 1).FilmName
                CType(MajorResults(i - 1), Film).Genre = WebsrvResults(i - 1).Genre
                CType(MajorResults(i - 1), Film).Gold = WebsrvResults(i - 1).Gold
                CType(MajorResults(i - 1), Film).Plot = WebsrvResults(i - 1).Plot
                CType(MajorResults(i - 1), Film).Cast = WebsrvResults(i - 1).Cast
                CType(MajorResults(i - 1), Film).Director = WebsrvResults(i - 1).Director
                CType(MajorResults(i - 1), Film).Parental = WebsrvResults(i - 1).Parental
                CType(MajorResults(i - 1), Film).TrailerLink = WebsrvResults(i - 1).TrailerLink
                CType(MajorResults(i - 1), Film).Time = WebsrvResults(i - 1).Time
                CType(MajorResults(i - 1), Film).UserRating = WebsrvResults(i - 1).UserRating
            Next
            ' Writes the local cache for this week, and local trailer html files for YouTube
            ' links, without uploading back.
            SaveTop10(True)
        Else
            For i As Integer = 1 To 10
                ' A missing row skips the Add, so a later rank would index past the end of
                ' MajorResults and throw back to TopTen_Load's rebuild.
                Dim row As TalriRenData.Top10Row = TalriRenData1.Top10.FindByFilmIndex(CStr(i))
                If Not row Is Nothing Then
                    MajorResults.Add(New Film())
                    CType(pics(i - 1), PictureBox).Image = Image.FromFile(Statics.SystemPath(row.PicturePath))
                    CType(pics(i - 1), PictureBox).Refresh()
                    CType(MajorResults(i - 1), Film).FilmName = row.FilmName
                    CType(MajorResults(i - 1), Film).Cast = row.Cast
                    CType(MajorResults(i - 1), Film).Director = row.Director
                    CType(MajorResults(i - 1), Film).Genre = row.Genre
                    CType(MajorResults(i - 1), Film).Gold = row.Gold
                    CType(MajorResults(i - 1), Film).Parental = row.Parental
                    CType(MajorResults(i - 1), Film).Plot = row.Plot
                    CType(MajorResults(i - 1), Film).TrailerLink = row.TrailerLink
                    CType(MajorResults(i - 1), Film).Time = row.Time
                    CType(MajorResults(i - 1), Film).UserRating = row.UserRating
                End If
            Next
        End If
        PicFilm1_Click(Nothing, Nothing)
    End Sub


#End Region


#Region "Routines"

    ''' <summary>
    ''' Fills the next HowMany empty star boxes, in order 1 to 10, with the chosen image. Boxes
    ''' already set are skipped, so calls build up left to right after CleanUp, and requests beyond
    ''' ten are dropped. An unknown Star leaves Pic as Nothing, so the boxes stay empty.
    ''' </summary>
    Public Sub LoadStars(ByVal Star As String, ByVal HowMany As Integer)
        Try
            Dim Pic As Image = Nothing
            Select Case Star
                Case "Gold" : Pic = My.Resources.goldstar
                Case "Gray" : Pic = My.Resources.greystar
                Case "Half" : Pic = My.Resources.halfgold
            End Select
            For i As Integer = 1 To HowMany
                If PicStar1.Image Is Nothing Then
                    PicStar1.Image = Pic
                ElseIf PicStar2.Image Is Nothing Then
                    PicStar2.Image = Pic
                ElseIf PicStar3.Image Is Nothing Then
                    PicStar3.Image = Pic
                ElseIf PicStar4.Image Is Nothing Then
                    PicStar4.Image = Pic
                ElseIf PicStar5.Image Is Nothing Then
                    PicStar5.Image = Pic
                ElseIf PicStar6.Image Is Nothing Then
                    PicStar6.Image = Pic
                ElseIf PicStar7.Image Is Nothing Then
                    PicStar7.Image = Pic
                ElseIf PicStar8.Image Is Nothing Then
                    PicStar8.Image = Pic
                ElseIf PicStar9.Image Is Nothing Then
                    PicStar9.Image = Pic
                ElseIf PicStar10.Image Is Nothing Then
                    PicStar10.Image = Pic
                End If
            Next
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' index is the 1-based rank. CleanUp runs first so labels, stars and the browser start empty.
    ''' </summary>
    Private Sub LoadInfo(ByVal index As Integer)
        CleanUp()

        Try
            If Not String.IsNullOrEmpty(CType(MajorResults(index - 1), Film).TrailerLink) Then
                Me.Web.ScriptErrorsSuppressed = True
                ' Opens the local trailer page as a file URL with spaces escaped, then pumps
                ' messages until it finishes loading.
                Me.Web.Navigate("file:///" & CType(MajorResults(index - 1), Film).TrailerLink.Replace(" ", "%20"), False)
                While Web.ReadyState <> WebBrowserReadyState.Complete
                    System.Windows.Forms.Application.DoEvents()
                End While
                Me.Web.Visible = True
            End If
            ' The filler picture shows whenever no trailer page is visible.
            If Me.Web.Visible = True Then
                Me.PicFiller.Visible = False
            Else
                Me.PicFiller.Visible = True
            End If
        Catch ex As Exception
            Me.PicFiller.Image = My.Resources.curtain_for_website
            Me.Web.Visible = False
            Me.PicFiller.Visible = True
        End Try
        Try : TxtPlot.Text = CType(MajorResults(index - 1), Film).Plot : Catch ex As Exception : End Try
        Try : LblCast.Text = CType(MajorResults(index - 1), Film).Cast : Catch ex As Exception : End Try
        Try
            ' The label is cleared if nothing precedes " Minutes".
            If Not String.IsNullOrEmpty(CType(MajorResults(index - 1), Film).Time) Then
                LblTime.Text = CType(MajorResults(index - 1), Film).Time & " Minutes"
                If LblTime.Text = " Minutes" Then LblTime.Text = String.Empty
            End If
        Catch ex As Exception
        End Try
        Try : LblParental.Text = "Parental Rating : " & CType(MajorResults(index - 1), Film).Parental
            If LblParental.Text = "Parental Rating : " Then LblParental.Text = String.Empty
        Catch ex As Exception : End Try
        Try : LblGenre.Text = CType(MajorResults(index - 1), Film).Genre : Catch ex As Exception : End Try
        Try : LblRating.Text = CType(MajorResults(index - 1), Film).UserRating : Catch ex As Exception : End Try
        Try
            ' The first character gives whole gold stars and the last decides a half star. For
            ' "7.6": 7 gold, a half because 6 > 5, then 3 gray, so 11 stars are asked for and the
            ' last gray is dropped. For "7.2": 7 gold and 3 gray.
            Dim theGold As String = CType(MajorResults(index - 1), Film).Gold
            Dim star1 As String = theGold.Substring(theGold.Length - 1, 1)
            theGold = theGold.Substring(0, 1)
            If CInt(star1) > 5 Then
                LoadStars("Gold", CInt(theGold))
                LoadStars("Half", 1)
                LoadStars("Gray", 10 - CInt(theGold))
            Else
                LoadStars("Gold", CInt(theGold))
                If CInt(star1) = 5 Then
                    LoadStars("Half", 1)
                    LoadStars("Gray", 10 - CInt(theGold))
                Else
                    LoadStars("Gray", 10 - CInt(theGold))
                End If
            End If
        Catch ex As Exception : End Try
        Try : LblDirector.Text = CType(MajorResults(index - 1), Film).Director : Catch ex As Exception : End Try
        ' Ampersands are doubled so the label shows them rather than treating them as mnemonic
        ' markers.
        Try : LblFilmName.Text = CType(MajorResults(index - 1), Film).FilmName.Replace("&", "&&") : Catch ex As Exception : End Try
    End Sub

    ''' <summary>
    ''' LoadInfo's CleanUp empties MajorPic, so the large picture is set only after it. The other
    ''' nine click handlers follow the same order.
    ''' </summary>
    Private Sub PicFilm1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PicFilm1.Click
        LoadInfo(1)
        MajorPic.Image = PicFilm1.Image
        MajorPic.Refresh()
    End Sub

    Private Sub PicFilm2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PicFilm2.Click
        LoadInfo(2)
        MajorPic.Image = PicFilm2.Image
        MajorPic.Refresh()
    End Sub

    Private Sub PicFilm3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PicFilm3.Click
        LoadInfo(3)
        MajorPic.Image = PicFilm3.Image
        MajorPic.Refresh()
    End Sub

    Private Sub PicFilm4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PicFilm4.Click
        LoadInfo(4)
        MajorPic.Image = PicFilm4.Image
        MajorPic.Refresh()
    End Sub

    Private Sub PicFilm5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PicFilm5.Click
        LoadInfo(5)
        MajorPic.Image = PicFilm5.Image
        MajorPic.Refresh()
    End Sub

    Private Sub PicFilm6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PicFilm6.Click
        LoadInfo(6)
        MajorPic.Image = PicFilm6.Image
        MajorPic.Refresh()
    End Sub

    Private Sub PicFilm7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PicFilm7.Click
        LoadInfo(7)
        MajorPic.Image = PicFilm7.Image
        MajorPic.Refresh()
    End Sub

    Private Sub PicFilm8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PicFilm8.Click
        LoadInfo(8)
        MajorPic.Image = PicFilm8.Image
        MajorPic.Refresh()
    End Sub

    Private Sub PicFilm9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PicFilm9.Click
        LoadInfo(9)
        MajorPic.Image = PicFilm9.Image
        MajorPic.Refresh()
    End Sub

    Private Sub PicFilm10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PicFilm10.Click
        LoadInfo(10)
        MajorPic.Image = PicFilm10.Image
        MajorPic.Refresh()
    End Sub

    ''' <summary>
    ''' One handler for all ten picture boxes shows the hand cursor over any of them.
    ''' </summary>
    Private Sub PicFilm1_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles PicFilm1.MouseHover, PicFilm2.MouseHover _
    , PicFilm3.MouseHover, PicFilm4.MouseHover, PicFilm5.MouseHover, PicFilm6.MouseHover, PicFilm7.MouseHover, PicFilm8.MouseHover, PicFilm9.MouseHover, PicFilm10.MouseHover
        Me.Cursor = Cursors.Hand
    End Sub

    Private Sub PicFilm1_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PicFilm1.MouseLeave, PicFilm2.MouseLeave _
    , PicFilm3.MouseLeave, PicFilm4.MouseLeave, PicFilm5.MouseLeave, PicFilm6.MouseLeave, PicFilm7.MouseLeave, PicFilm8.MouseLeave, PicFilm9.MouseLeave, PicFilm10.MouseLeave
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Empties every detail control, including all ten star boxes, which LoadStars needs in order
    ''' to start again at PicStar1.
    ''' </summary>
    Private Sub CleanUp()
        Try
            LblGenre.Text = String.Empty
            LblRating.Text = String.Empty
            TxtPlot.Text = String.Empty
            MajorPic.Image = Nothing
            PicStar1.Image = Nothing
            PicStar2.Image = Nothing
            PicStar3.Image = Nothing
            PicStar4.Image = Nothing
            PicStar5.Image = Nothing
            PicStar6.Image = Nothing
            PicStar7.Image = Nothing
            PicStar8.Image = Nothing
            PicStar9.Image = Nothing
            PicStar10.Image = Nothing
            Web.Url = Nothing
            Web.Visible = False
            LblCast.Text = String.Empty
            LblTime.Text = String.Empty
            LblDirector.Text = String.Empty
            LblParental.Text = String.Empty
            LblFilmName.Text = String.Empty
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Moves focus away from the plot box whenever it is clicked.
    ''' </summary>
    Private Sub TxtPlot_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TxtPlot.MouseDown
        LblDirector.Focus()
    End Sub

#End Region

End Class
