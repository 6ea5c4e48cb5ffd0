Imports System.Net

''' <summary>
''' Holds the per-search state that the private methods share: sitename, BAAAA, CAAA0, trailer,
''' _htmltext and the Site list are written by one step and read by the next, so these methods have
''' to run in the order GetTrailerUrl drives them.
''' </summary>
Public Class FindTrailerMulti

    Private _htmltext As String
    Private utilities As Utils
    Private sitename As String
    Private trailer As String
    ''' <summary>
    ''' Site keys found on the search page, in the order they are tried. Entries are only appended
    ''' here and never cleared, so keys from an earlier call stay in front of new ones.
    ''' </summary>
    Private Site As ArrayList
    Private aURL As FindFilmInfo
    Private indexFilm As Integer
    Private asyncOp As FilmThreadCallback
    Private MFilms As Film

    ''' <summary>
    ''' MFilms, utilities, Site and aURL must already be set before this runs. The result is stored
    ''' on the film and then handed back with indexFilm, so the receiver can tell which film the
    ''' answer is for.
    ''' </summary>
    Public Sub FindTrailer()
        Dim pageUri As New Uri(MFilms.TrailerSearchUrl)
        BAAAA = GetTrailerUrl(utilities.GetPageAsString(pageUri, "</html>"))
        MFilms.TrailerLink = BAAAA
        aURL.TrailerAnswer(indexFilm, MFilms)
    End Sub

    ''' <summary>
    ''' Walks from the search page to a second page per site, and for some sites to a third page.
    ''' Each site is tried in the order of the checks below, and the first site that yields a value
    ''' for BAAAA wins.
    ''' </summary>
    Private Function GetTrailerUrl(ByVal HTMLTThrailer As String) As String
        'To add new site must add it in here and also in GetPageBySite

        If HTMLTThrailer.ToLower().Contains("www.moviesbox.us") Then
            ' The order of these checks sets the priority between sites. The lowercased page is
            ' matched, so a key is found whatever its case on the page.
            Site.Add("www.moviesbox.us")
        End If
        If HTMLTThrailer.ToLower().Contains("virgin") Then
            Site.Add("virgin")
        End If
        If HTMLTThrailer.ToLower().Contains("movies.clevver.com") Then
            Site.Add("movies.clevver.com")
        End If
        If HTMLTThrailer.ToLower().Contains("www.highlandmyst.com") Then
            Site.Add("www.highlandmyst.com")
        End If
        If HTMLTThrailer.ToLower().Contains("www.sinematurk.com") Then
            Site.Add("www.sinematurk.com")
        End If
        If HTMLTThrailer.ToLower().Contains("alltrailers.net") Then
            Site.Add("alltrailers.net")
        End If
        If HTMLTThrailer.ToLower().Contains("ultimate trailers") Then
            Site.Add("ultimate trailers")
        End If
        If HTMLTThrailer.ToLower().Contains("movie-list") Then
            Site.Add("movie-list")
        End If
        If HTMLTThrailer.ToLower().Contains("www.toxicshock.tv") Then
            Site.Add("www.toxicshock.tv")
        End If
        If HTMLTThrailer.ToLower().Contains("moviestrailer.org") Then
            Site.Add("moviestrailer.org")
        End If

        ' This is not reset between iterations. Every key that the checks above can add has a
        ' matching Case, so it is always overwritten before it is read.
        Dim tmptrailermovieboxdownload As String = ""

        For Each currentSite As String In Site
            Try
                Select Case currentSite
                    Case "movies.clevver.com", "www.highlandmyst.com", "alltrailers.net", "www.moviesbox.us", "apple.com", "www.sinematurk.com", "movie-list", "ultimate trailers", "www.toxicshock.tv", "moviestrailer.org"
                        ' GetPageBySite returns the URL of the second page and sets sitename,
                        ' which the steps below read to decide how that page is parsed.
                        tmptrailermovieboxdownload = GetPageBySite(HTMLTThrailer, currentSite, False)
                    Case "virgin"
                        tmptrailermovieboxdownload = GetPageBySite(HTMLTThrailer, currentSite, True)
                End Select

                If Not tmptrailermovieboxdownload = "" Then
                    Dim pageUri As New Uri(tmptrailermovieboxdownload)
                    _htmltext = utilities.GetPageAsString(pageUri, "")

                    ' For this site GetPageBySite already put the found link into BAAAA, so the
                    ' second page is fetched but not parsed.
                    If sitename = "highlandmyst" And Not BAAAA = "" Then
                        'already done into GetPageBySite function
                        Return BAAAA
                    Else
                        ' For the sites that embed the trailer directly, this sets BAAAA itself.
                        ' For "ultimate trailers" it only sets trailer to the third page to visit.
                        GetTrailerInPage(_htmltext)

                        ' A third page is fetched only for sites that do not embed the player on
                        ' the second page, and only when trailer holds a link.
                        If ((Not trailer = "") And ((Not sitename = "clevver") And (Not sitename = "moviesbox") And (Not sitename = "sinematurk") And (Not sitename = "alltrailers") And (Not sitename = "www.toxicshock.tv") And (Not sitename = "moviestrailer.org"))) Then
                            pageUri = New Uri(trailer)
                            _htmltext = utilities.GetPageAsString(pageUri, "</html>")
                            'find trailer in 3 page
                            If GetTrailer3Page(_htmltext) Then
                                'trailer found
                                Return BAAAA
                            End If
                        End If
                    End If

                    ' Any exception in a site's steps falls through to the empty Catch below, so a
                    ' failing site is skipped and the next one is tried.
                    If Not BAAAA = "" Then
                        Return BAAAA
                    End If

                End If

            Catch ex As Exception
            End Try
        Next
        ' Reached when no site produced a value for BAAAA.
        Return ""
    End Function

    ''' <summary>
    ''' The caller ignores the Boolean result. What matters is the side effect on trailer or BAAAA,
    ''' and which one is written depends on sitename.
    ''' </summary>
    Private Function GetTrailerInPage(ByVal _htmltext As String) As Boolean
        If sitename = "clevver" OrElse sitename = "alltrailers" OrElse sitename = "sinematurk" OrElse sitename = "moviesbox" OrElse sitename = "www.toxicshock.tv" OrElse sitename = "moviestrailer.org" Then
            trailer = FindTrailerSite(_htmltext)
            Return True
        ElseIf sitename = "ultimate trailers" Then
            ' Turns the review link kept in CAAA0 into its trailer page. For example,
            ' ".../review.php?id=5" becomes ".../trailer.php?id=5&item=0".
            trailer = CAAA0.ToString().Replace("review.php", "trailer.php") & "&item=0"
            Return True
        Else
            ' These markers are what the "class=\"trailer\"" and "URL" extractions in
            ' FindTrailerSite search for, so without them no extraction is attempted.
            If _htmltext.Contains("url=") Or _htmltext.Contains("class=""trailer""") Then
                Try
                    BAAAA = FindTrailerSite(_htmltext)
                    Return True
                Catch ex As Exception
                    Return False
                End Try
            End If
        End If
        Return False
    End Function
    ''' <summary>
    ''' BAAAA holds the final trailer result, which is either a link or a complete HTML page with a
    ''' player. Several methods write it, and GetTrailerUrl returns it.
    ''' </summary>
    Private BAAAA As String
    ''' <summary>
    ''' The link that GetPageBySite found for "ultimate trailers", kept for GetTrailerInPage.
    ''' </summary>
    Private CAAA0 As String

    ''' <summary>
    ''' Application.DoEvents lets the form process pending messages between page fetches. The page
    ''' is parsed only when it has a frameset or a quoted "src", and the result goes into BAAAA.
    ''' </summary>
    Private Function GetTrailer3Page(ByVal _htmltext As String) As Boolean
        Application.DoEvents()
        If _htmltext.ToLower().Contains("frameset") Or _htmltext.ToLower().Contains("""src""") Then
            Try
                BAAAA = FindTrailerSite(_htmltext)
                Return True
            Catch ex As Exception
                Return False
            End Try
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' Returns the text between the first b and the first c, counted after the first a, with posa
    ''' and posb shifting those two ends. For example, with stringToSearch `x vid=123" y`, a "vid=",
    ''' b "=", c `"` and posa 1: k is 2, the text becomes `vid=123" y`, i is 3+1=4 and j is 7, so
    ''' the result is "123". Any failure, such as a not being found (k is -1), returns "".
    ''' </summary>
    Private Function GetText(ByVal stringToSearch As String, ByVal a As String, ByVal b As String, ByVal c As String, ByVal d As String, ByVal e As String, ByVal hasToRemoveQuote As Boolean, Optional ByVal posdep As Integer = 0, Optional ByVal posa As Integer = 2, Optional ByVal posb As Integer = 0) As String
        Dim aa As String
        Try
            ' Only a is lowercased. b and c are matched case-sensitively against the lowercased
            ' copy, so only lowercase b and c can match.
            Dim search As String = stringToSearch.ToLower
            Dim k As Integer = search.IndexOf(a.ToLower)
            ' Removes k characters starting at posdep. With posdep 0 this cuts everything before
            ' a. With posdep 6 and the 6-character marker `data="`, the first 6 characters stay
            ' and the text resumes right after the marker.
            stringToSearch = stringToSearch.Remove(0 + posdep, k)
            search = search.Remove(0 + posdep, k)
            Dim g As String = ""
            Dim i As Integer = search.IndexOf(b) + posa
            ' c is searched from the start of the trimmed text, not after b. If c appears before
            ' b, the length comes out negative, Substring throws, and the result is "".
            Dim j As Integer = search.IndexOf(c) + posb
            g &= stringToSearch.Substring(i, j - i).TrimStart(" ")
            g = g.TrimEnd(Chr(34))
            g = g.TrimEnd(vbCrLf)
            'if k = -1 alors b n'existe pas
            aa = g
            Return aa
        Catch ex As Exception
            Return ""
        End Try
    End Function

    'Find trailer site ("url=") return the trailer url
    Private Function FindTrailerSite(ByRef _htmltext As String) As String
        ' Picks the extraction rule by sitename. Some cases also write BAAAA, either as a link or
        ' as a player page. The return value is the raw extracted part, so for "moviesbox" it is
        ' the clip value while BAAAA holds the HTML.
        Dim posurl As String = ""
        Try
            Select Case sitename
                Case "clevver"
                    posurl = GetText(_htmltext, "vid=", "=", """", "", "", False, 0, 1)
                    ' The "=" plus posa 1 skip past "vid=", so only the id is kept and then
                    ' appended to the player link.
                    posurl = "http://player.clevver.com/flash/clvembed.swf?vid=" & posurl.TrimEnd(Chr(34))
                    BAAAA = posurl
                Case "alltrailers"
                    posurl = GetText(_htmltext, """video", "value", "></", "", "", False, 0, 7)
                    posurl = posurl.TrimEnd(ControlChars.Quote)
                    If posurl = "" Then
                        posurl = GetText(_htmltext, "flvbaseclip=", "=", """", "", "", False, 0, 1)
                        ' This is a fallback when no video value is found: the flvbaseclip value
                        ' is wrapped in a player page instead.
                        posurl = GetMovieBoxPlayer(posurl)
                    End If
                    BAAAA = posurl
                Case "moviesbox"
                    posurl = GetText(_htmltext, "flvbaseclip=", "=", """", "", "", False, 0, 1)
                    BAAAA = GetMovieBoxPlayer(posurl)
                Case "ultimate trailers"
                    posurl = GetText(_htmltext, """src""", "http://", ".mov", "", "", False, 0, 0)
                    If Not posurl = "" Then posurl &= ".mov"
                Case "virgin"
                    posurl = GetText(_htmltext, "URL", "/", ">", "<", "", False, 0, 0)
                Case "sinematurk"
                    posurl = GetText(_htmltext, "http://www.sinematurk.com/video", "http", """>", "", "", False, 0, 0)
                    posurl = posurl.TrimEnd(" ")
                    If posurl = "" Then
                        'in 3 page
                        posurl = GetText(_htmltext, "filmid=", "=", "trailer", "", "", False, 0, 1)
                        If Not posurl = "" Then posurl = "http://www.sinematurk.com/video_player_advert.swf?file=http://www.sinedepo.com/frgmnx/" & posurl & ".flv&amp;adv=&amp;advurl=http://www.pixofun.com"
                    End If
                    If Not posurl = "" Then
                        BAAAA = GetSimplePlayer(posurl)
                    End If
                Case "apple"
                    posurl = GetText(_htmltext, "class=""trailer""", "http", ".mov", "", "", False, 0, 0)
                    posurl &= ".mov"
                Case "movielist"
                    posurl = GetText(_htmltext, "class=""trailer""", "http", ".mov", "", "", False, 0, 0)
                    If Not posurl = "" Then posurl &= ".mov"
                    ' An over-long match keeps its last 200 characters, then starts at the first
                    ' "http" within them. For example, 250 characters become 200, and any leading
                    ' text before "http" is dropped. If there is no "http", Substring throws and
                    ' the Catch returns "".
                    If posurl.Length > 200 Then
                        posurl = Right(posurl, 200)
                        posurl = posurl.Substring(posurl.IndexOf("http"), posurl.Length - posurl.IndexOf("http"))
                    End If
                Case "www.toxicshock.tv"
                    ' posdep 6 keeps the first 6 characters and resumes after `data="`, so the
                    ' first "http" after the marker starts the link, and the link ends at the next
                    ' quote.
                    posurl = GetText(_htmltext, "data=""", "http", """", "", "", False, 6, 0)
                    posurl = posurl.TrimEnd(ControlChars.Quote)
                    BAAAA = posurl
                Case "moviestrailer.org"
                    posurl = GetText(_htmltext, "data=""", "http", """", "", "", False, 6, 0)
                    posurl = posurl.TrimEnd(ControlChars.Quote)
                    If Not posurl = "" Then BAAAA = GetSimplePlayer(posurl)
            End Select
        Catch ex As Exception
            Return ""
        End Try
        Return posurl
    End Function

    'Find trailer site in 2nd page
    Private Function GetPageBySite(ByRef _htmltext As String, ByVal siteKey As String, ByVal hasToRemoveQuote As Boolean) As String
        Dim aa As String = ""
        Dim bb As String = ""
        'to add new site, must extract the name in this function!!!!
        Try
            ' This path is used only for "virgin". No Case below matches that key, so bb from here
            ' is what gets returned.
            If hasToRemoveQuote Then
                bb = GetText(_htmltext.ToLower, "virgin", "http", ">", "</p>", "", False, 0, 0, 0)
                If Not bb = "" Then
                    sitename = "virgin"
                End If
            End If

            Select Case siteKey
                Case "www.highlandmyst.com"
                    ' For this site the found link is itself the result, so it also goes into
                    ' BAAAA, which GetTrailerUrl then returns.
                    bb = GetText(_htmltext, "http://www.highlandmyst.com", "http", ">", "</p>", "", False, 0, 0, 0)
                    If Not bb = "" Then
                        BAAAA = bb
                        sitename = "highlandmyst"
                    End If
                Case "movies.clevver.com"
                    ' Here the whole page is lowercased before extraction, so the returned URL is
                    ' lowercase too.
                    bb = GetText(_htmltext.ToLower, "http://movies.clevver.com", "http", ">", "</p>", "", False, 0, 0, 0)
                    If Not bb = "" Then
                        sitename = "clevver"
                    End If
                Case "www.moviesbox.us"
                    ' The end marker `">` stops before the closing quote of the href.
                    bb = GetText(_htmltext, "http://www.moviesbox.us", "http", """>", "</p>", "", False, 0, 0, 0)
                    If Not bb = "" Then
                        sitename = "moviesbox"
                    End If
                Case "apple.com"
                    bb = GetText(_htmltext, "Apple.com", "http", ">", "</p>", "", False, 0, 0, 0)
                    If Not bb = "" Then
                        sitename = "apple"
                        ' The second page's URL gets "trailer" appended to it.
                        bb &= "trailer"
                    End If
                Case "www.sinematurk.com"
                    bb = GetText(_htmltext, "http://www.sinematurk.com", "http", ">", "</p>", "", False, 0, 0, 0)
                    If Not bb = "" Then
                        sitename = "sinematurk"
                        bb &= "trailer"
                    End If
                Case "movie-list"
                    bb = GetText(_htmltext.ToLower, "movie-list", "http", ">", "</p>", "", False, 0, 0, 0)
                    If bb = "" Then
                        bb = GetText(_htmltext.ToLower, "movie list", "http", ">", "</p>", "", False, 0, 0, 0)
                    End If
                    If Not bb = "" Then
                        sitename = "movielist"
                    End If
                Case "ultimate trailers"
                    bb = GetText(_htmltext.ToLower, "ultimate trailers", "http", ">", "</p>", "", False, 0, 0, 0)
                    ' Kept for GetTrailerInPage, which rewrites it into the trailer page. sitename
                    ' is set even when bb is empty.
                    CAAA0 = bb
                    sitename = "ultimate trailers"
                Case "alltrailers.net"
                    bb = GetText(_htmltext.ToLower, "http://alltrailers.net", "http", ">", "</p>", "", False, 0, 0, 0)
                    If Not bb = "" Then
                        sitename = "alltrailers"
                    End If
                Case "www.toxicshock.tv"
                    bb = GetText(_htmltext.ToLower, "http://www.toxicshock.tv", "http", ">", "</p>", "", False, 0, 0, 0)
                    sitename = "www.toxicshock.tv"
                Case "moviestrailer.org"
                    bb = GetText(_htmltext.ToLower, "http://moviestrailer.org", "http", ">", "</p>", "", False, 0, 0, 0)
                    sitename = "moviestrailer.org"
            End Select
        Catch ex As Exception
            ' Any failure during extraction returns an empty string, which GetTrailerUrl treats as
            ' no page for this site.
            Return aa
        End Try
        Return bb
    End Function

    ''' <summary>
    ''' Builds a complete HTML page that embeds the clip in a player. It returns "" when the clip is
    ''' empty.
    ''' </summary>
    Private Function GetMovieBoxPlayer(ByVal flvbaseclip As String) As String
        Dim TrailerHTML As String = ""
        Dim hauteur As String
        Dim largeur As String

        TrailerHTML = "<html>" & vbCrLf
        TrailerHTML &= "<body style='margin:0'>" & vbCrLf
        TrailerHTML &= "<div style='position:absolute;margin-left:0px;margin-top:0px;width:96px;height:96px;z-index:1'>"

        If Not flvbaseclip = "" Then
            ' The form's Thight and Twidth give the size when Thight is not empty. Otherwise the
            ' size falls back to 114 high by 196 wide, the same size GetSimplePlayer uses.
            If Not My.Forms.Main.Thight = "" Then
                hauteur = My.Forms.Main.Thight
                largeur = My.Forms.Main.Twidth
            Else
                hauteur = "114"
                largeur = "196"
            End If
            TrailerHTML &= "<embed width=""" & largeur & """ height=""" & hauteur & """src=""http://www.spike.com/efp"" quality=""high"" bgcolor=""000000"" name=""efp"" align=""middle"" type=""application/x-shockwave-flash"" pluginspage=""http://www.macromedia.com/go/getflashplayer"" flashvars=""flvbaseclip=" & EncodeAttribute(flvbaseclip) & "&ip=true"" allowfullscreen=""true"" allowscriptaccess=""always""></embed>" & vbCrLf
        Else
            Return ""
        End If

        Try
            TrailerHTML &= "</div>" & vbCrLf
            TrailerHTML &= "</body>" & vbCrLf
            TrailerHTML &= "</html>"
            Return TrailerHTML
        Catch ex As Exception
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Wraps the player link in a page with a fixed 196 by 114 embed.
    ''' </summary>
    Private Function GetSimplePlayer(ByVal playerUrl As String) As String
        Dim TrailerHTML As String = ""
        Try
            TrailerHTML = "<html>" & vbCrLf
            TrailerHTML &= "<body style='margin:0'>" & vbCrLf
            TrailerHTML &= "<div style='position:absolute;margin-left:0px;margin-top:0px;width:96px;height:96px;z-index:1'>"
            TrailerHTML = TrailerHTML & "<embed src=""" & EncodeAttribute(playerUrl) & """"
            TrailerHTML &= " allowfullscreen=""true"" width=""196"" height=""114"" type=""application/x-shockwave-flash"" pluginspage=""http://www.macromedia.com/go/getflashplayer"" allowscriptaccess=""always""></embed>" & vbCrLf
            TrailerHTML &= "</div>" & vbCrLf
            TrailerHTML &= "</body>" & vbCrLf
            TrailerHTML &= "</html>"
            Return TrailerHTML
        Catch ex As Exception
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Decoding first keeps already-encoded text from being encoded twice. For example,
    ''' "a&amp;amp;b" decodes to "a&amp;b" and encodes back to "a&amp;amp;b", not "a&amp;amp;amp;b".
    ''' </summary>
    Private Shared Function EncodeAttribute(ByVal value As String) As String
        Return WebUtility.HtmlEncode(WebUtility.HtmlDecode(value))
    End Function

    ''' <summary>
    ''' The callback shape for reporting a result: a thread index and the film.
    ''' </summary>
    Private Delegate Sub FilmThreadCallback(ByVal ThreadIndex As Integer, ByVal TFilms As Film)
End Class
