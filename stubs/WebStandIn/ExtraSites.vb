' Stand-in for the web sites TalriRen reads a film's trailer, soundtrack and scores from: YouTube's
' search (EngineSE's YouTubeSE), Amazon's and CD Universe's soundtrack searches and album pages
' (SoundTrackSE) and MetaCritic's film page (MetaCritic.vb), in the shapes their parsers read
' (FindUtils.OtherSites.vb). Built from the catalogue's video, track and scores elements on each request.

''' <summary>
''' The trailer, soundtrack and score pages; 404 for anything else.
''' </summary>
Public Module ExtraSites
    Private Const Amazon As String = "http://www.amazon.com"

    Public Function Reply(ByVal request As Request) As Answer
        Dim path As String = request.Path
        Dim film As XElement
        Select Case request.Host
            Case "www.youtube.com"
                If path = "/results" Then Return Page(YouTubeResults(If(request.Query("search_query"), String.Empty)))
            Case "www.amazon.com"
                If path = "/s/ref=nb_sb_noss" Then Return Page(AmazonSearch(If(request.Query("field-keywords"), String.Empty)))
                If path.StartsWith("/gp/dmusic/get_sample_url.html") Then
                    ' The track's sample as a one-line playlist, which a media player follows.
                    Dim track As XElement = AmazonTrack(If(request.Query("ASIN"), String.Empty))
                    If track IsNot Nothing Then Return New Answer(200, "audio/x-mpegurl", track.@sample & vbLf)
                ElseIf path.Contains("/dp/") Then
                    film = AlbumFilm(path.Substring(path.LastIndexOf("/dp/") + 4))
                    If film IsNot Nothing Then Return Page(AmazonAlbum(film))
                End If
            Case "www.cduniverse.com"
                If path = "/sresult.asp" Then Return Page(CdUniverseSearch(If(request.Query("HT_Search_Info"), String.Empty)))
                film = Catalogue.Find("tt" & request.Query("pid"))
                If path = "/productinfo.asp" AndAlso film IsNot Nothing AndAlso film.<track>.Any() Then Return Page(CdUniverseProduct(film))
            Case "www.metacritic.com"
                film = Catalogue.Films.FirstOrDefault(Function(f) f.<scores>.Any() AndAlso path = "/movie/" & Slug(f.@title))
                If film IsNot Nothing Then Return Page(MetaCriticPage(film))
        End Select
        Return Answer.NotFound()
    End Function

    Private Function Page(ByVal html As String) As Answer
        Return New Answer(200, "text/html", html)
    End Function

    ''' <summary>
    ''' The catalogue films whose every title word is in the query (the searches add the year and
    ''' words such as "official trailer" or "soundtrack" to the title).
    ''' </summary>
    Private Function Named(ByVal query As String) As IEnumerable(Of XElement)
        Dim words As String() = query.ToLowerInvariant().Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)
        Return Catalogue.Films.Where(Function(f) f.@title.ToLowerInvariant().Split(" "c).All(Function(w) words.Contains(w)))
    End Function

    Private Function Slug(ByVal title As String) As String
        Return New String(title.ToLowerInvariant().Where(Function(c) Char.IsLetterOrDigit(c) OrElse c = " "c).ToArray()).Replace(" ", "-")
    End Function

    Private Function Head(ByVal title As String) As String
        Return "<html><head>" & vbLf & "<title>" & Web.HttpUtility.HtmlEncode(title) & "</title>" & vbLf & "</head><body>" & vbLf
    End Function

#Region "YouTube"

    ''' <summary>
    ''' /results?search_query=…: one result per named film that has a video, with its link, title and
    ''' view count where YouTubeSE reads them. A film without a video (the top ten's) has none.
    ''' </summary>
    Private Function YouTubeResults(ByVal query As String) As String
        Dim page As New StringBuilder(Head(query & " - YouTube"))
        For Each film As XElement In Named(query).Where(Function(f) f.<video>.Any())
            Dim title As String = film.@title & " Official Trailer (" & film.@year & ")"
            page.Append("<div class=""yt-lockup-content""><h3 class=""yt-lockup-title""><a href=""/watch?v=" & film.<video>.@id & """ title=""" & title & """>" & title & "</a></h3>" &
                        "<div class=""yt-lockup-byline"">by Catalogue Trailers</div><div class=""yt-lockup-meta""><ul class=""yt-lockup-meta-info""><li>" & film.@year & "</li><li>" &
                        (CInt(film.@minutes) * 13577).ToString("N0", CultureInfo.InvariantCulture) & " views</li></ul></div></div>" & vbLf)
        Next
        Return page.Append("</body></html>" & vbLf).ToString()
    End Function

#End Region

#Region "Amazon"

    ''' <summary>
    ''' The search: each named film with tracks has two albums, the MP3 one (ASIN B + id digits + M)
    ''' and the Audio CD (… + C), each a result_N item.
    ''' </summary>
    Private Function AmazonSearch(ByVal keywords As String) As String
        Dim page As New StringBuilder(Head("Amazon.com: " & keywords))
        Dim n As Integer = 0
        For Each film As XElement In Named(keywords).Where(Function(f) f.<track>.Any())
            For Each kind As String In {"M", "C"}
                Dim title As String = film.@title & If(kind = "M", " (Original Motion Picture Soundtrack)", " - Original Soundtrack")
                Dim link As String = Amazon & "/" & Slug(film.@title) & "-Soundtrack/dp/" & Asin(film) & kind & "/ref=sr_1_" & (n + 1)
                page.Append("<li id=""result_" & n & """><div class=""a-fixed-left-grid-col a-col-right"">" & vbLf &
                            "<div class=""a-row""><a class=""a-link-normal a-text-normal"" href=""" & link & """><h2>" & title & "</h2></a>" &
                            "<span> by </span><span>Various Artists</span><span>" & film.@year & "</span><span>Original Motion Picture Soundtrack</span></div>" & vbLf &
                            "<div class=""a-row"">" & If(kind = "M", "MP3 Music", "Audio CD") & "</div>" & vbLf & "</div></li>" & vbLf)
                n += 1
            Next
        Next
        Return page.Append("</body></html>" & vbLf).ToString()
    End Function

    ''' <summary>
    ''' An album's page: its track list, each title cell carrying the track's ASIN (album ASIN
    ''' without the kind letter, T and the track number) at the end of its id.
    ''' </summary>
    Private Function AmazonAlbum(ByVal film As XElement) As String
        Dim page As New StringBuilder(Head(film.@title & " (Original Motion Picture Soundtrack): Amazon.com Music"))
        page.Append("<table id=""dmusic_tracklist_content"">" & vbLf)
        Dim n As Integer = 1
        For Each track As XElement In film.<track>
            page.Append("<tr><td id=""dmusic_tracklist_track_title_" & Asin(film) & "T" & n & """>" & vbLf &
                        "<div>" & vbLf & "<a href=""/dp/" & Asin(film) & "T" & n & """>" & vbLf & "<span>" & track.Value & "</span>" & vbLf & "</a>" & vbLf & "</div>" & vbLf &
                        "<div>" & vbLf & "<span>" & vbLf & "<span>by</span>" & vbLf & "<a>" & track.@artist & "</a>" & vbLf & "</span>" & vbLf & "</div>" & vbLf & "</td></tr>" & vbLf)
            n += 1
        Next
        Return page.Append("</table>" & vbLf & "</body></html>" & vbLf).ToString()
    End Function

    Private Function Asin(ByVal film As XElement) As String
        Return "B" & film.@id.Substring(2)
    End Function

    ''' <summary>
    ''' The film with tracks whose album has this ASIN (B + id digits + M or C), or Nothing.
    ''' </summary>
    Private Function AlbumFilm(ByVal albumAsin As String) As XElement
        If albumAsin.Length < 2 OrElse Not "MC".Contains(albumAsin.Substring(albumAsin.Length - 1)) Then Return Nothing
        Dim film As XElement = Catalogue.Find("tt" & albumAsin.Substring(1, albumAsin.Length - 2))
        Return If(film IsNot Nothing AndAlso film.<track>.Any(), film, Nothing)
    End Function

    ''' <summary>
    ''' The track with this ASIN (B + id digits + T + number), or Nothing.
    ''' </summary>
    Private Function AmazonTrack(ByVal trackAsin As String) As XElement
        Dim t As Integer = trackAsin.LastIndexOf("T"c)
        Dim number As Integer
        If t < 2 OrElse Not Integer.TryParse(trackAsin.Substring(t + 1), number) Then Return Nothing
        Dim film As XElement = Catalogue.Find("tt" & trackAsin.Substring(1, t - 1))
        If film Is Nothing OrElse number < 1 Then Return Nothing
        Return film.<track>.ElementAtOrDefault(number - 1)
    End Function

#End Region

#Region "CD Universe"

    ''' <summary>
    ''' The search: a superchunky table with one row per named film with tracks, its product link
    ''' (pid = id digits) in the first cell, title and year in the second.
    ''' </summary>
    Private Function CdUniverseSearch(ByVal info As String) As String
        Dim page As New StringBuilder(Head("CD Universe - " & info))
        page.Append("<table id=""superchunky"">" & vbLf)
        For Each film As XElement In Named(info).Where(Function(f) f.<track>.Any())
            Dim link As String = "/productinfo.asp?pid=" & film.@id.Substring(2) & "&amp;style=music"
            page.Append("<tr>" & vbLf & "<td><a href=""" & link & """>Cover</a></td>" & vbLf &
                        "<td><a href=""" & link & """>" & film.@title & "</a><br><span>(" & film.@year & ") Soundtrack CD</span></td>" & vbLf & "</tr>" & vbLf)
        Next
        Return page.Append("</table>" & vbLf & "</body></html>" & vbLf).ToString()
    End Function

    ''' <summary>
    ''' A product page: the mp3bt table, a row per track with its sample link, title and artist.
    ''' </summary>
    Private Function CdUniverseProduct(ByVal film As XElement) As String
        Dim page As New StringBuilder(Head(film.@title & " Soundtrack CD - CD Universe"))
        page.Append("<table id=""mp3bt"">" & vbLf & "<tr><th>Listen</th><th>#</th><th>Title</th></tr>" & vbLf)
        Dim n As Integer = 1
        For Each track As XElement In film.<track>
            page.Append("<tr><td><span id=""mp3_" & n & """><a href=""" & track.@sample & """>Listen</a></span></td><td>" & n & "</td><td>" & track.Value & "<font>(with " & track.@artist & ")</font></td></tr>" & vbLf)
            n += 1
        Next
        Return page.Append("</table>" & vbLf & "</body></html>" & vbLf).ToString()
    End Function

#End Region

#Region "MetaCritic"

    ''' <summary>
    ''' /movie/slug-of-the-title: og:title, the critics' score (metascore_w larger movie positive,
    ''' mixed or negative) and the users' score (metascore_w user larger movie …).
    ''' </summary>
    Private Function MetaCriticPage(ByVal film As XElement) As String
        Dim critics As Integer = CInt(film.<scores>.@critics)
        Dim users As Double = Double.Parse(film.<scores>.@users, CultureInfo.InvariantCulture)
        Return Head(film.@title & " Reviews - Metacritic") &
               "<meta name=""og:title"" content=""" & film.@title & """ /><meta name=""og:type"" content=""video.movie"" />" & vbLf &
               "<div class=""metascore_wrap""><span class=""metascore_w larger movie " & Band(critics, 61, 40) & """>" & critics & "</span> Metascore</div>" & vbLf &
               "<div class=""userscore_wrap""><div class=""metascore_w user larger movie " & Band(users, 7, 4) & """>" & film.<scores>.@users & "</div> User Score</div>" & vbLf &
               "</body></html>" & vbLf
    End Function

    Private Function Band(ByVal score As Double, ByVal positive As Double, ByVal mixed As Double) As String
        Return If(score >= positive, "positive", If(score >= mixed, "mixed", "negative"))
    End Function

#End Region

End Module
