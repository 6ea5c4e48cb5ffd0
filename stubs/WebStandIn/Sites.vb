' Stand-in for the web sites TalriRen reads and posts to: which host and path gets which answer.
' Rovi's API (api.rovicorp.com, read by Rovi), the box-office top ten (www.the-movie-times.com,
' read by GetInformation), Facebook's Graph API (graph.facebook.com, the Facebook stand-in's Post)
' and Twitter's API (api.twitter.com, the Twitterizer stand-in) are answered here; IMDb's pages come
' from ImdbPages and every picture from Pictures.

''' <summary>
''' Answers a request by host and path; anything it does not know gets 404 at once. What is posted
''' to the social sites is kept for the run and listed back.
''' </summary>
Public Class Sites
    Private Const Rovi As String = "http://api.rovicorp.com"
    Private ReadOnly _posts As New List(Of Dictionary(Of String, String))
    Private ReadOnly _statuses As New List(Of Dictionary(Of String, Object))
    Private _tokens As Integer

    ''' <summary>
    ''' The posts made to /me/feed, each with its form fields and the id it was given.
    ''' </summary>
    Public ReadOnly Property Posts As List(Of Dictionary(Of String, String))
        Get
            Return _posts
        End Get
    End Property

    ''' <summary>
    ''' The statuses posted to /1.1/statuses/update.json (id, text, created_at).
    ''' </summary>
    Public ReadOnly Property Statuses As List(Of Dictionary(Of String, Object))
        Get
            Return _statuses
        End Get
    End Property

    Public Function Reply(ByVal request As Request) As Answer
        Dim path As String = request.Path
        Dim get_ As Boolean = request.Method = "GET"
        Select Case request.Host
            Case "www.imdb.com", "api.rovicorp.com"
                If get_ AndAlso path.StartsWith("/images/") AndAlso path.EndsWith(".jpg") Then
                    Dim picture As Byte() = Pictures.Jpeg(path.Substring(8, path.Length - 12))
                    If picture IsNot Nothing Then Return New Answer(200, "image/jpeg", picture)
                ElseIf get_ AndAlso request.Host = "api.rovicorp.com" Then
                    Return RoviAnswer(request)
                ElseIf get_ Then
                    Return ImdbAnswer(path, request.Query)
                End If
            Case "www.the-movie-times.com"
                If get_ AndAlso path = "/thrsdir/TopTen.mv" Then Return New Answer(200, "text/html", TopTenPage())
            Case "graph.facebook.com"
                If path = "/me/feed" Then Return FeedAnswer(request)
            Case "api.twitter.com"
                Return TwitterAnswer(request)
            Case "www.youtube.com", "www.amazon.com", "www.cduniverse.com", "www.metacritic.com"
                If get_ Then Return ExtraSites.Reply(request)
        End Select
        Return Answer.NotFound()
    End Function

#Region "IMDb"

    Private Function ImdbAnswer(ByVal path As String, ByVal query As Specialized.NameValueCollection) As Answer
        If path = "/find" Then Return Html(ImdbPages.FindPage(If(query("q"), String.Empty)))
        Dim parts As String() = path.Trim("/"c).Split("/"c)
        Dim entry As XElement = If(parts.Length >= 2, Catalogue.Find(parts(1)), Nothing)
        If entry Is Nothing OrElse parts.Length > 3 Then Return Answer.NotFound()
        Dim subName As String = If(parts.Length = 3, parts(2), String.Empty)
        If parts(0) = "title" AndAlso entry.Name.LocalName = "film" Then
            Return Html(If(subName = String.Empty, ImdbPages.TitlePage(entry), ImdbPages.SubPage(entry, subName)))
        ElseIf parts(0) = "name" AndAlso entry.Name.LocalName = "person" Then
            If subName = String.Empty Then Return Html(ImdbPages.NamePage(entry))
            If subName = "bio" Then Return Html(ImdbPages.BioPage(entry))
        End If
        Return Answer.NotFound()
    End Function

    Private Shared Function Html(ByVal page As String) As Answer
        If page Is Nothing Then Return Answer.NotFound()
        Return New Answer(200, "text/html", page)
    End Function

#End Region

#Region "Rovi"

    ''' <summary>
    ''' The match call (/recognition/v2.1/amgvideo/match/video?title=…&amp;releaseyear=…) answers the
    ''' catalogue film of that title as XML; the images call (/data/v1/video/images?cosmoid=…) its
    ''' four stills. The pictures' addresses carry a size query, as Rovi's do.
    ''' </summary>
    Private Function RoviAnswer(ByVal request As Request) As Answer
        Dim film As XElement
        Select Case request.Path
            Case "/recognition/v2.1/amgvideo/match/video"
                film = Catalogue.FindByTitle(If(request.Query("title"), String.Empty))
                If film Is Nothing Then Return New Answer(200, "text/xml", New XElement("matchResponse", New XElement("status", "nomatch")).ToString())
                Dim video As New XElement("video",
                    New XElement("title", film.@title),
                    New XElement("releaseYear", film.@year),
                    New XElement("duration", film.@minutes),
                    New XElement("ids", New XElement("cosmoId", film.@id)),
                    New XElement("genres", film.@genres.Split(","c).Select(Function(g) New XElement("genre", New XElement("id", g.Substring(0, 1)), New XElement("name", g)))),
                    New XElement("mpaa", film.@certificates.Split(","c)(0).Split(":"c)(1)),
                    New XElement("directors", New XElement("director", New XElement("id", film.@director), New XElement("name", Catalogue.PersonName(film.@director)))),
                    New XElement("videosUri", Rovi & "/data/v1/video/info?cosmoid=" & film.@id),
                    New XElement("synopsis", film.<plot>.Value),
                    New XElement("cast", film.Elements("cast").Select(Function(c) New XElement("member",
                        New XElement("name", Catalogue.PersonName(c.@person)), New XElement("role", c.@as),
                        New XElement("thumbnail", Rovi & "/images/" & c.@person & ".jpg?size=200x300")))),
                    New XElement("images", New XElement("image", New XElement("url", Rovi & "/images/" & film.@id & ".jpg?size=200x300"))))
                Return New Answer(200, "text/xml", New XElement("matchResponse", New XElement("status", "ok"), video).ToString())
            Case "/data/v1/video/images"
                film = Catalogue.Find(If(request.Query("cosmoid"), String.Empty))
                If film Is Nothing OrElse film.Name.LocalName <> "film" Then Return Answer.NotFound()
                Dim images As New XElement("images", Enumerable.Range(1, 4).Select(Function(n) New XElement("image",
                    New XElement("url", Rovi & "/images/" & film.@id & "-s" & n & ".jpg?size=480x270"),
                    New XElement("width", 480), New XElement("height", 270))))
                Return New Answer(200, "text/xml", New XElement("imagesResponse", New XElement("status", "ok"), images).ToString())
        End Select
        Return Answer.NotFound()
    End Function

#End Region

#Region "Top ten"

    ''' <summary>
    ''' The weekend's box office: the week in the title, then the ten catalogue films, each name on
    ''' the line after its (trailer-less) entry anchor.
    ''' </summary>
    Private Function TopTenPage() As String
        Dim friday As Date = Date.Today.AddDays(-((CInt(Date.Today.DayOfWeek) - CInt(DayOfWeek.Friday) + 7) Mod 7))
        Dim page As New StringBuilder
        page.Append("<html><head>" & vbLf & "<title>Box Office: Weekend of " & friday.ToString("MMMM d, yyyy", CultureInfo.InvariantCulture) & "</title>" & vbLf & "</head><body>" & vbLf & "<table>" & vbLf)
        Dim rank As Integer = 1
        For Each film As XElement In Catalogue.Films.Take(10)
            page.Append("<tr><td>" & rank & "</td><td><a name=""film" & rank & """ target=""_new"">" & vbLf & film.@title & " (" & film.@year & ")</a></td></tr>" & vbLf)
            rank += 1
        Next
        Return page.Append("</table>" & vbLf & "</body></html>" & vbLf).ToString()
    End Function

#End Region

#Region "Facebook and Twitter"

    ''' <summary>
    ''' POST /me/feed keeps the form fields as a post and answers its id; GET lists the posts as
    ''' {"data":[…]}.
    ''' </summary>
    Private Function FeedAnswer(ByVal request As Request) As Answer
        SyncLock _posts
            If request.Method = "POST" Then
                Dim post As New Dictionary(Of String, String)
                For Each key As String In request.Form.AllKeys
                    post(key) = request.Form(key)
                Next
                post("id") = "1000_" & (_posts.Count + 1)
                _posts.Add(post)
                Return Json(New Dictionary(Of String, String) From {{"id", post("id")}})
            End If
            Return Json(New Dictionary(Of String, Object) From {{"data", _posts}})
        End SyncLock
    End Function

    ''' <summary>
    ''' The OAuth token steps answer form-encoded token pairs; statuses/update.json keeps the status
    ''' and answers it as JSON; statuses/user_timeline.json lists the kept statuses, newest first.
    ''' </summary>
    Private Function TwitterAnswer(ByVal request As Request) As Answer
        SyncLock _statuses
            Select Case request.Method & " " & request.Path
                Case "POST /oauth/request_token", "POST /oauth/access_token"
                    _tokens += 1
                    Dim kind As String = If(request.Path.EndsWith("request_token"), "request", "access")
                    Dim pair As String = "oauth_token=" & kind & "-" & _tokens & "&oauth_token_secret=" & kind & "-secret-" & _tokens
                    pair &= If(kind = "request", "&oauth_callback_confirmed=true", "&user_id=1&screen_name=talriren")
                    Return New Answer(200, "application/x-www-form-urlencoded", pair)
                Case "POST /1.1/statuses/update.json"
                    Dim status As New Dictionary(Of String, Object) From {
                        {"id", _statuses.Count + 1},
                        {"text", request.Form("status")},
                        {"created_at", Date.UtcNow.ToString("ddd MMM dd HH:mm:ss +0000 yyyy", CultureInfo.InvariantCulture)}}
                    _statuses.Insert(0, status)
                    Return Json(status)
                Case "GET /1.1/statuses/user_timeline.json"
                    Return Json(_statuses)
            End Select
        End SyncLock
        Return Answer.NotFound()
    End Function

    Private Shared Function Json(ByVal value As Object) As Answer
        Return New Answer(200, "application/json", JsonConvert.SerializeObject(value))
    End Function

#End Region

End Class
