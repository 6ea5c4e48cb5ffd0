' Sends film records, weekly top-10 lists, user names and title-rating changes to a remote HTTP
' server, and reads films, top-10 lists and ratings back from it. Writes copy a Film into the
' NodeFilm shape, serialize it with Json.NET, pass the JSON through the shared Utils Encrypt and
' post it as a single form field through SendPost. Reads fetch a raw string through GetResponse
' and, for films and top-10 lists, run it through Decrypt before deserializing. Every URL is the
' configured server address with a path appended directly, so the setting must end with its own
' separator.
Imports Newtonsoft.Json

Public Class NodeService
    
    ''' <summary>
    ''' Read once, when the instance is created, so a later change to the setting is not seen by an
    ''' existing instance.
    ''' </summary>
    Dim Server As String = My.Settings.NodeServer
    ''' <summary>
    ''' Shared instance whose Encrypt and Decrypt wrap the film and top-10 payloads in both
    ''' directions.
    ''' </summary>
    Public _Utils As Utils = Utils.GetSingleton

    ''' <summary>
    ''' Wire shape of a film: Json.NET uses the property names as written for the JSON keys, so
    ''' renaming one, including _id, changes what the server receives and what GetFromWeb can fill.
    ''' </summary>
    Public Class NodeFilm
        Public Property _id As String
        Public Property ImdbTitle As String
        Public Property FilmName As String
        Public Property PicturePath As String
        Public Property Genre As String
        Public Property Gold As String
        Public Property Plot As String
        Public Property Recommended As ArrayList
        Public Property RecommendedTxt As ArrayList
        Public Property UserRating As String
        Public Property TrailerLink As String
        Public Property Actor1 As Actor
        Public Property Actor2 As Actor
        Public Property Actor3 As Actor
        Public Property Cast As ArrayList
        Public Property Time As String
        Public Property Director As Director
        Public Property Country As String
        Public Property BoxOffice As String
        Public Property Critics As String
        Public Property Users As String
        Public Property Parental As String
        Public Property Tracks As String
        Public Property Year As String
        Public Property ImdbLink As String
        Public Property PhotoStrips As ArrayList
        Public Property Quotes As String
        Public Property Comments As String
        Public Property GenericGenre As String
        Public Property PlotSummary As String
        Public Property NyPlot As String
        Public Property Episodes As String
        Public Property TotalRatings As String
        Public Property Auto As Boolean
    End Class

    ''' <summary>
    ''' Nested inside NodeFilm as Actor1 to Actor3 and serialized with it.
    ''' </summary>
    Public Class Actor
        Public Property _id As String
        Public Property ActorBio As String
        Public Property ActorPic As String
        Public Property ActorFilms As ArrayList
        Public Property ActorFilmsText As ArrayList
    End Class

    Public Class Director
        Public Property _id As String
        Public Property DirectorBio As String
        Public Property DirectorPic As String
        Public Property DirectorFilms As ArrayList
        Public Property DirectorFilmsText As ArrayList
    End Class
    ''' <summary>
    ''' One entry of a weekly list; unlike NodeFilm its _id is an Integer.
    ''' </summary>
    Public Class Top10
        Public Property _id As Integer
        Public Property Week As String
        Public Property FilmName As String
        Public Property Genre As String
        Public Property Gold As String
        Public Property Plot As String
        Public Property Cast As String
        Public Property Director As String
        Public Property Parental As String
        Public Property TrailerLink As String
        Public Property PicturePath As String
        Public Property Time As String
        Public Property UserRating As String
    End Class
    ''' <summary>
    ''' Builds the full record, including director and three actors, and posts it to the insert
    ''' path. It returns True whenever it returns, since a failed post throws out of the method
    ''' instead of returning False.
    ''' </summary>
    Public Function WriteToWeb(FFilm As Film, Director As NodeService.Director, Actor1 As NodeService.Actor, Actor2 As NodeService.Actor, Actor3 As NodeService.Actor) As Boolean

        Dim NodeMovie As New NodeFilm
        ' FFilm.Cast must not be Nothing. Splitting on LF and stripping CR turns "A\r\nB\n\nC"
        ' into A, B, C; the empty entry between the two LFs is dropped. A line holding only a CR
        ' survives the split and is added as an empty string.
        Dim parts As String() = FFilm.Cast.Split(New Char() {ControlChars.Lf}, StringSplitOptions.RemoveEmptyEntries)
        Dim partsarr As New ArrayList
        For Each s As String In parts
            partsarr.Add(s.Replace(vbCrLf, "").Replace(vbLf, "").Replace(vbCr, ""))
        Next
        NodeMovie.Cast = partsarr
        NodeMovie.Actor1 = Actor1
        NodeMovie.Actor2 = Actor2
        NodeMovie.Actor3 = Actor3
        NodeMovie.Director = Director

        ' The IMDb title becomes the record key.
        NodeMovie._id = FFilm.ImdbTitle
        NodeMovie.FilmName = FFilm.FilmName
        NodeMovie.PicturePath = FFilm.Pic
        NodeMovie.Genre = FFilm.Genre
        NodeMovie.Gold = FFilm.Gold
        NodeMovie.Plot = FFilm.Plot
        NodeMovie.Recommended = FFilm.Recomended
        NodeMovie.RecommendedTxt = FFilm.RecomendedTxt
        NodeMovie.UserRating = FFilm.UserRating
        NodeMovie.TrailerLink = FFilm.TrailerLink
        NodeMovie.Time = FFilm.Time
        NodeMovie.Country = FFilm.Country
        NodeMovie.Critics = FFilm.Critics
        NodeMovie.BoxOffice = FFilm.BoxOffice
        NodeMovie.Users = FFilm.Users
        NodeMovie.Parental = FFilm.Parental
        NodeMovie.Tracks = FFilm.TrackList
        NodeMovie.Year = FFilm.Year
        NodeMovie.ImdbLink = FFilm.ImdbPath
        NodeMovie.PhotoStrips = FFilm.PhotoStrip
        NodeMovie.Quotes = FFilm.Quotes
        NodeMovie.Comments = FFilm.Comments
        NodeMovie.GenericGenre = FFilm.GeneralGenre
        NodeMovie.PlotSummary = FFilm.PlotSummary
        NodeMovie.Episodes = FFilm.Episodes
        ' Set to True on both write paths.
        NodeMovie.Auto = True
        Dim jsonData As String = JsonConvert.SerializeObject(NodeMovie).ToString()
        ' The encrypted text, not the JSON, is the value of the "film" form field.
        Dim encData As String = _Utils.Encrypt(jsonData)
        Call SendPost($"{Server}insert", "film", encData)

        Return True

    End Function
    ''' <summary>
    ''' Same mapping as WriteToWeb but without people, posted to insert/notfound; it also returns
    ''' True or throws.
    ''' </summary>
    Public Function WriteToNotFullWeb(FFilm As Film) As Boolean
        Dim NodeMovie As New NodeFilm
        Dim parts As String() = FFilm.Cast.Split(New Char() {ControlChars.Lf}, StringSplitOptions.RemoveEmptyEntries)
        Dim partsarr As New ArrayList
        For Each s As String In parts
            partsarr.Add(s.Replace(vbCrLf, "").Replace(vbLf, "").Replace(vbCr, ""))
        Next
        NodeMovie.Cast = partsarr
        ' Json.NET writes these as null by default, so the server receives the keys with null
        ' values.
        NodeMovie.Actor1 = Nothing
        NodeMovie.Actor2 = Nothing
        NodeMovie.Actor3 = Nothing
        NodeMovie.Director = Nothing
        NodeMovie._id = FFilm.ImdbTitle
        NodeMovie.FilmName = FFilm.FilmName
        NodeMovie.PicturePath = FFilm.Pic
        NodeMovie.Genre = FFilm.Genre
        NodeMovie.Gold = FFilm.Gold
        NodeMovie.Plot = FFilm.Plot
        NodeMovie.Recommended = FFilm.Recomended
        NodeMovie.RecommendedTxt = FFilm.RecomendedTxt
        NodeMovie.UserRating = FFilm.UserRating
        NodeMovie.TrailerLink = FFilm.TrailerLink
        NodeMovie.Time = FFilm.Time
        NodeMovie.Country = FFilm.Country
        NodeMovie.Critics = FFilm.Critics
        NodeMovie.BoxOffice = FFilm.BoxOffice
        NodeMovie.Users = FFilm.Users
        NodeMovie.Parental = FFilm.Parental
        NodeMovie.Tracks = FFilm.TrackList
        NodeMovie.Year = FFilm.Year
        NodeMovie.ImdbLink = FFilm.ImdbPath
        NodeMovie.PhotoStrips = FFilm.PhotoStrip
        NodeMovie.Quotes = FFilm.Quotes
        NodeMovie.Comments = FFilm.Comments
        NodeMovie.GenericGenre = FFilm.GeneralGenre
        NodeMovie.PlotSummary = FFilm.PlotSummary
        NodeMovie.Episodes = FFilm.Episodes
        NodeMovie.Auto = True
        Dim jsonData As String = JsonConvert.SerializeObject(NodeMovie).ToString()
        Dim encData As String = _Utils.Encrypt(jsonData)
        Call SendPost($"{Server}insert/notfound", "film", encData)
        Return True
    End Function


    ''' <summary>
    ''' The whole list is serialized as one JSON array, encrypted, and sent in the "top10" field.
    ''' </summary>
    Public Function WriteTop10(MajorResults As List(Of Top10)) As Boolean
        Dim jsonData As String = JsonConvert.SerializeObject(MajorResults).ToString()
        Dim encData As String = _Utils.Encrypt(jsonData)
        Call SendPost($"{Server}insert/top10", "top10", encData)
        Return True
    End Function
    ''' <summary>
    ''' Assumes the server answers with encrypted text; a failed fetch, decrypt or parse throws to
    ''' the caller.
    ''' </summary>
    Public Function GetTop10() As List(Of Top10)
        Dim myResponse As String = GetResponse($"{Server}top10")
        Return JsonConvert.DeserializeObject(Of List(Of Top10))(_Utils.Decrypt(myResponse))
    End Function
    Public Function IsSameWeek(Week As String) As Boolean
        ' Compares the raw reply, without Decrypt, by exact string equality, so any extra
        ' whitespace or case difference reads as a different week.
        If GetResponse($"{Server}top10Week") = Week Then
            Return True
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' Failures are swallowed, so logging never interrupts the caller.
    ''' </summary>
    Public Sub LogUser(UserName As String)
        Try
            Call SendPost($"{Server}insert/user", "user", UserName)
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Title goes into the path as given. Any failure, whether network, decryption or JSON, yields
    ''' Nothing, the same as a film the server cannot supply.
    ''' </summary>
    Public Function GetFromWeb(Title As String) As NodeFilm
        Try
            Dim Response As String = GetResponse($"{Server}get/{Title}")
            Response = _Utils.Decrypt(Response)
            Return JsonConvert.DeserializeObject(Of NodeFilm)(Response)
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Two stages must both pass: an ICMP ping to the server host, then an HTTP request that must
    ''' answer 200 within 2000 ms. A host that blocks ping therefore reads as not running even if
    ''' the web server is up.
    ''' </summary>
    Public Function IsRunning() As Boolean
        Try
            Dim ping As Net.NetworkInformation.Ping = New Net.NetworkInformation.Ping()
            ' The host pinged is the one in Server.
            Dim result As Net.NetworkInformation.PingReply = ping.Send(New Uri(Server).Host)
            If result.Status <> Net.NetworkInformation.IPStatus.Success Then
                Return False
            End If
        Catch ex As Exception
            Return False
        End Try
        Dim request As Net.WebRequest = Net.WebRequest.Create(Server)
        request.Timeout = 2000
        Try
            Dim response As Net.HttpWebResponse = DirectCast(request.GetResponse(), Net.HttpWebResponse)
            ' Error statuses normally arrive as a WebException from GetResponse and reach the
            ' Catch below, which also returns False.
            If response Is Nothing OrElse response.StatusCode <> Net.HttpStatusCode.OK Then
                response.Close()
                Return False
            Else
                ' Closed, or the open connection counts against the host's limit of two and
                ' the third request to the server waits until it times out.
                response.Close()
                Return True
            End If
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Three outcomes reach the caller: the server's text, "0" when that text contains "Not", and
    ''' an empty string when the request throws.
    ''' </summary>
    Public Function GetTitleRating(Title As String) As String
        Try
            Dim Response As String = GetResponse($"{Server}getTitleRating/{Title}")
            ' The check is case-sensitive, so "not" in lowercase passes through unchanged.
            If Response.Contains("Not") Then Response = "0"
            Return Response
        Catch ex As Exception
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Posts the title unencrypted in the "title" field; errors propagate, as in
    ''' DecreaseTitleRating.
    ''' </summary>
    Public Sub IncreaseTitleRating(Title As String)
        Call SendPost($"{Server}increase", "title", Title)
    End Sub
    Public Sub DecreaseTitleRating(Title As String)
        Call SendPost($"{Server}decrease", "title", Title)
    End Sub
    ''' <summary>
    ''' Posts one form-encoded key/value pair, discards the reply body, and lets WebClient
    ''' exceptions reach the caller; the Using disposes the client even when the upload throws.
    ''' </summary>
    Private Sub SendPost(url As String, key As String, value As String)

        Using client = New Net.WebClient()

            Dim postData As New Specialized.NameValueCollection()
            postData.Add(key, value)
            client.UploadValues(url, "POST", postData)
        End Using

    End Sub
    ''' <summary>
    ''' Returns the body exactly as downloaded; any decryption is left to the caller.
    ''' </summary>
    Private Function GetResponse(uri As String) As String
        Dim oClient = New Net.WebClient()
        Return oClient.DownloadString(uri)
    End Function

End Class
