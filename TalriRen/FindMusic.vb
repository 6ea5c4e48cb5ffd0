''' <summary>
''' Builds a film's soundtrack listing by scraping up to three sources in turn: an Amazon search,
''' then CD Universe, then the film's IMDb soundtrack page. For each store, a Find step locates an
''' album page URL in albumUrl, and a Parse/Read step appends entries to the shared trackList field.
''' The found flag makes each later source run only when the earlier ones produced nothing. Errors
''' inside a source are swallowed so the next one can run. The result is written to film.TrackList
''' and handed back through filmInfoFinder.ImdbAnswer with threadIndex, so film, utilities,
''' filmInfoFinder, threadIndex and the first search URL parts must be set before FindFilmMusic.
''' </summary>
Public Class FindMusic
    ' ****************************************************************
    '   FIELDS
    ' ****************************************************************
    Private searchUrlPrefix As String
    Private searchUrlSuffix As String
    Private pageHtml As String
    Private searchTitle As String
    Private filmTitle As String
    Private searchUrl As String
    Private utilities As Utils
    Private trackList As String
    Private albumUrl As String
    Private found As Boolean
    Private filmInfoFinder As FindFilmInfo
    Private threadIndex As Integer
    Private Delegate Sub FilmUpdateCallback(ByVal ThreadIndex As Integer, ByVal TFilms As Film)
    Private filmUpdated As FilmUpdateCallback
    Private film As Film

    ' ****************************************************************
    '   METHODS
    ' ****************************************************************
    Public Sub FindFilmMusic()
        Dim pageUrl As Uri
        Try


            filmTitle = film.WebName

            ' Cleans the title for a query string: a title containing ",el" is cut at its last
            ' comma ("Abc,El" gives "Abc"). Then &, ', : and spaces are escaped, so "Up: Down &
            ' Out" becomes "Up%3A+Down+%26+Out".
            searchTitle = film.WebName.Replace("&#34;", "")
            If searchTitle.ToLower.Contains(",el") Then searchTitle = searchTitle.Substring(0, searchTitle.LastIndexOf(","))
            searchTitle = searchTitle.TrimEnd(CChar(" "))
            searchTitle = searchTitle.Replace("&", "%26")
            searchTitle = searchTitle.Replace("'", "%27")
            searchTitle = searchTitle.Replace(":", "%3A")
            searchTitle = searchTitle.Replace(" ", "+")

            ' searchUrlPrefix and searchUrlSuffix are not assigned before this point in this
            ' method, so they must already hold the first store's search URL parts.
            searchUrl = searchUrlPrefix & searchTitle & searchUrlSuffix
            pageUrl = New Uri(searchUrl)
            Try

                If FindAmazonAlbum(utilities.GetPageAsString(pageUrl, "</html>")) Then
                    pageUrl = New Uri(albumUrl, UriKind.Absolute)
                    pageHtml = utilities.GetPageAsString(pageUrl, "</html>")
                    ParseAmazonTracks(pageHtml)
                    ' trackList starts as Nothing, so found is set only when the Amazon reader
                    ' actually appended entries.
                    If Me.trackList IsNot Nothing Then found = True
                End If
            Catch

            End Try
            'CD Universe
            Try
                If Not found Then
                    ' Reuses the same prefix and suffix fields for CD Universe, with the escaped
                    ' title from above.
                    searchUrlPrefix = "http://www.cduniverse.com/sresult.asp?HT_Search_Info="
                    searchUrlSuffix = "&HT_Search=SOUNDTRACK&cart=631314802&style=music&altsearch=yes&image.x=7&image.y=9"
                    searchUrl = searchUrlPrefix & searchTitle & searchUrlSuffix
                    pageUrl = New Uri(searchUrl)
                    If FindCdUniverseAlbum(utilities.GetPageAsString(pageUrl, "</html>")) Then
                        pageUrl = New Uri(albumUrl, UriKind.Absolute)
                        pageHtml = utilities.GetPageAsString(pageUrl, "</html>")
                        ParseCdUniverseTracks(pageHtml)
                        If Me.trackList IsNot Nothing Then found = True
                    End If
                End If
            Catch

            End Try
            'IMDB
            Try
                If Not found Then
                    ' IMDb needs no search: the soundtrack page address comes straight from the
                    ' film.
                    pageUrl = New Uri(film.SoundTrackUrl)
                    pageHtml = utilities.GetPageAsString(pageUrl, "</html>")
                    If ParseImdbTracks(pageHtml) Then
                        Me.trackList = Me.trackList.TrimEnd(CChar("|"))
                        found = True
                    Else
                        ' A failed IMDb parse leaves an empty string rather than Nothing, so the
                        ' film always receives a string.
                        trackList = ""
                    End If
                End If
            Catch
                trackList = ""
            End Try
        Catch
            ' Reached when the title or the first search URL cannot be built, for example if
            ' WebName is Nothing.
            trackList = ""
        End Try

        film.TrackList = trackList

        ' Returns the result with threadIndex, so the receiver can tell which worker produced it.
        filmInfoFinder.ImdbAnswer(threadIndex, film)

    End Sub

    ''' <summary>
    ''' Treats a page without "&lt;/html&gt;" as no result. Returns True only when a non-empty album
    ''' URL was stored in albumUrl for the caller to fetch.
    ''' </summary>
    Private Function FindCdUniverseAlbum(ByVal html As String) As Boolean
        If html.Contains("</html>") Then
            Try
                pageHtml = ""
                albumUrl = GetCdUniverseAlbumUrl(html)
                If albumUrl <> "" Then
                    Return True
                Else
                    Return False
                End If
            Catch
                Return False
            End Try
        End If
        Return False
    End Function

    ''' <summary>
    ''' Returns an absolute product URL only when the first result's title equals filmTitle,
    ''' ignoring case; otherwise it returns "". Because html is ByRef, the trimmed text flows back
    ''' to the caller's variable.
    ''' </summary>
    Private Function GetCdUniverseAlbumUrl(ByRef html As String) As String
        Dim amazonPageUrl As String
        Try
            If Not html.ToLower.Contains("we could not find any") Then
                html = html.Remove(0, html.ToLower.IndexOf("search results"))
                If html.ToLower.Contains("future release") Then
                    ' When a "future release" appears, skips past three product links, so the next
                    ' extraction reads a later result. Each Remove drops up to five characters
                    ' past the match, so the following IndexOf finds the next link.
                    For cv As Integer = 0 To 2
                        html = html.Remove(0, html.IndexOf("/productinfo.asp?") + 5)
                    Next cv
                End If
                ' With open marker "/" and offset 0, the result keeps its leading
                ' "/productinfo.asp?…" path up to the closing quote-bracket, ready to be appended
                ' to the host name.
                amazonPageUrl = ExtractText(html, "/productinfo.asp?", "/", """>", "<b>", "", False, 0, 0, 0)
                Dim title = ExtractText(html, "<font size=2>", ">", "<", "/", "", False, 0, 1, 1)

                If title.ToLower = filmTitle.ToLower Then
                    Return "http://www.cduniverse.com" & amazonPageUrl
                Else
                    Return ""
                End If
            End If
        Catch

        End Try
        Return ""
    End Function

    Private Function ParseCdUniverseTracks(ByVal html As String) As Boolean
        Try
            ReadCdUniverseTracks(html)
            Return True
        Catch
            Return False
        End Try
    End Function

    Private Sub ReadCdUniverseTracks(ByVal html As String)
        Try
            html = html.Remove(0, html.IndexOf("Song Title"))

            For cv As Integer = 1 To 30
                ' If "<b>n" is missing, IndexOf returns -1 and Remove throws, which ends the loop
                ' through the Catch.
                html = html.Remove(0, html.IndexOf(("<b>" & cv.ToString)))
                ' removeExtra 2 cuts "ab<td>Song</td>" to "d>Song</td>". The first ">" is at 1 and
                ' the first "<" is at 6, giving ">Song", so the next line strips the ">".
                Dim trackTitle = ExtractText(html, "<td>", ">", "<", "/", "", False, 0, 0, 2)
                trackTitle = trackTitle.Replace(">", "")
                If trackTitle = "" Then Exit For
                trackList = trackList & cv.ToString & ". " & trackTitle & "|@"
            Next cv
            trackList = trackList.TrimEnd(CChar("@"))
        Catch
            trackList = trackList.TrimEnd(CChar("@"))
        End Try
    End Sub

    Private Function ParseImdbTracks(ByVal html As String) As Boolean
        Try
            ReadImdbTracks(html)
            Return True
        Catch
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Walks the "&lt;li&gt;" items of the soundtrack page, up to 30. Each kept item becomes "n.
    ''' performer - title|" or "n. title|", and html is advanced past the current item at the end of
    ''' each pass.
    ''' </summary>
    Private Sub ReadImdbTracks(ByVal html As String)
        Dim originalString As String = html
        Dim temp As String
        Dim trackTitle As String

        Try
            For cv As Integer = 1 To 30
                Try
                    'track url
                    trackTitle = ExtractText(html, "<li>", ">", "<", "</a>", "", False, 0, 1, 3)
                    If (trackTitle = "") Then
                        Exit For
                    Else
                        trackTitle = trackTitle.Replace(Chr(34), "")
                    End If

                    ' Takes the text of the first link after "performed", starting two characters
                    ' past its quote-bracket.
                    temp = ExtractText(html, "performed", """>", "</", "</a>", "", False, 0, 2, 0)
                    If temp = "" Or temp.Length = 1 Then
                        Try
                            ' Fallback performer: the text between " by " and the first "<". When
                            ' that "<" comes before " by ", the negative length throws and temp
                            ' stays unchanged.
                            temp = html.Substring(html.IndexOf(" by "), html.IndexOf("<") - html.IndexOf(" by "))
                            temp = temp.Replace(" by ", "")
                        Catch
                        End Try
                    End If

                    temp = temp.Replace("&#243;", "o")
                    temp = temp.Replace("&#245;", "o")
                    temp = temp.Replace("&#246;", "o")
                    temp = temp.Replace("&#38;", "&")

                    If trackTitle = "" Or trackTitle.Length = 1 Then
                        Exit For
                    End If
                    ' Keeps an entry only if the performer has more than two characters or the
                    ' title more than four. A title "Song" with no performer is dropped, but
                    ' "Songs" is kept.
                    If temp.Length > 2 Or trackTitle.Length > 4 Then

                        trackTitle = cv.ToString & ". " & IIf(temp = "", "", temp & " - ") & trackTitle
                        trackList = trackList & trackTitle & "|"
                    End If
                Catch ex As Exception
                    trackList = trackList.TrimEnd(CChar("|"))
                    Exit For
                End Try
                html = html.Remove(0, html.IndexOf("<li>") + 5)
            Next cv
            trackList = trackList.TrimEnd(CChar("|"))
        Catch

            trackList = trackList.TrimEnd(CChar("|"))

        End Try
    End Sub

    Private Function FindAmazonAlbum(ByVal html As String) As Boolean
        If html.Contains("</html>") Then
            Try
                pageHtml = ""
                albumUrl = GetAmazonAlbumUrl(html)
                If albumUrl <> "" Then
                    Return True
                Else
                    Return False
                End If
            Catch
                Return False
            End Try
        End If
        Return False
    End Function

    ''' <summary>
    ''' Checks up to five "productTitle" entries. A matching title that mentions "motion picture" is
    ''' returned at once; otherwise the first matching product URL is kept and returned after the
    ''' loop or on any exception.
    ''' </summary>
    Private Function GetAmazonAlbumUrl(ByRef html As String) As String
        Dim createdFromCD As String = ""
        Dim foundAlbum As Boolean = False
        Try
            For loopcounter As Integer = 1 To 5
                foundAlbum = False
                ' The +14 skips "productTitle" (12 characters) plus two more, so the next pass
                ' finds the following product.
                html = html.Remove(0, html.IndexOf("productTitle") + 14)
                Dim title = html.Substring(html.IndexOf("""" & ">") + 2, html.IndexOf("</") - (html.IndexOf("""" & ">") + 2))
                If title.ToLower.Contains("motion picture") Then foundAlbum = True
                If title.ToLower.Contains("music from the motion picture") Then
                    foundAlbum = True
                    ' For example, "Film Name: Music From The Motion Picture" becomes "film name:
                    ' " here and "film name" after the colon cut and the trims.
                    title = title.ToLower.Replace("music from the motion picture", "")
                End If
                If title.Contains("&quot;") Then title = title.ToLower.Replace("&quot;", "")
                If title.Contains(":") Then title = title.Substring(0, title.IndexOf(":"))
                If title.Contains(" - ") Then title = title.Substring(0, title.IndexOf(" -"))
                title = title.TrimStart(CChar(" "))
                title = title.TrimEnd(CChar(" "))


                If title = "" Then Exit For
                ' Titles of 25 characters or more are never accepted, however well they match.
                If title.Length < 25 And utilities.AreTheSame(title.ToLower, filmTitle.ToLower) Then
                    Dim productUrl As String = html.Substring(html.IndexOf("http://"), html.IndexOf("""" & ">") - html.IndexOf("http://"))
                    If foundAlbum Then
                        Return productUrl
                    Else
                        If createdFromCD = "" Then createdFromCD = productUrl
                    End If
                End If
            Next loopcounter
            Return createdFromCD
        Catch

            Return createdFromCD
        End Try

    End Function

    Private Function ParseAmazonTracks(ByVal html As String) As Boolean
        Try
            ReadAmazonTracks(html)
            Return True
        Catch
            Return False
        End Try
    End Function

#Region "amazonFindFilmMusic"
    ''' <summary>
    ''' Finds the track section by one of three headings and exits with trackList unchanged if none
    ''' is present. Each entry is "title|sampleUrl@", with the final "@" trimmed.
    ''' </summary>
    Private Sub ReadAmazonTracks(ByVal html As String)
        Dim sftex As String = ""
        Dim hasartist As Boolean = False
        Try
            If html.ToLower.Contains("listen to samples") Then
                html = html.Remove(0, html.ToLower.IndexOf("listen to samples"))
            ElseIf html.ToLower.Contains("track listings") Then
                html = html.Remove(0, html.ToLower.IndexOf("track listings"))
            ElseIf html.ToLower.Contains("mp3 songs") Then
                html = html.Remove(0, html.ToLower.IndexOf("mp3 songs"))
            Else
                Exit Sub
            End If
            If html.ToLower.Contains("<td>artist</td>") Then hasartist = True
            Dim temp As String
            Dim trackTitle As String
            ' Pages with "sample.m3u" links give each track an ASIN-based sample URL. When an
            ' artist column exists, the entry reads "n. artist - title".
            If html.Contains("sample.m3u") Then
                For cv As Integer = 1 To 30
                    html = html.Remove(0, html.IndexOf("sample.m3u") + 5)
                    temp = ExtractText(html, "product/", "/", "/r", "</a>", "", False, 0, 1, 0)
                    ' An empty product id, or one longer than 15 characters, is taken as the end
                    ' of the track rows.
                    If temp = "" Or temp.Length > 15 Then Exit For Else temp = "http://www.amazon.com/gp/dmusic/get_sample_url.html/ref=pd_ams_mp3?ie=UTF8&ASIN=" & temp
                    html = html.Remove(0, html.IndexOf("product/"))
                    trackTitle = ExtractText(html, "/", ">", "<", "</a>", "", False, 0, 1, 0)
                    trackTitle = trackTitle.Trim(Chr(10))
                    trackTitle = trackTitle.Replace("&amp;", "&")
                    trackTitle = trackTitle.Replace("&quot;", Chr(34))
                    If hasartist = True Then
                        ' Stepping one character past the current "product/" makes the next
                        ' IndexOf find the artist link instead of the track link.
                        html = html.Remove(0, 1)
                        html = html.Remove(0, html.IndexOf("product/"))
                        sftex = ExtractText(html, "/", ">", "<", "</a>", "", False, 0, 1, 0)
                        sftex = sftex.Replace("&amp;", "&")
                        sftex = sftex.Replace("&quot;", Chr(34))
                    End If
                    If trackTitle = "" Then Exit For
                    If hasartist = True Then
                        trackTitle = cv.ToString & ". " & sftex & " - " & trackTitle
                    Else
                        trackTitle = cv.ToString & ". " & trackTitle
                    End If
                    trackList = trackList & trackTitle & "|" & temp & "@"
                Next cv
            Else
                For cv As Integer = 1 To 30

                    ' Stops once the next "n. " lies past the "editorial reviews" heading, so
                    ' numbered review text is not read as tracks.
                    If html.ToLower.Contains("editorial reviews") AndAlso html.IndexOf(cv.ToString & ". ") > html.ToLower.IndexOf("editorial reviews") Then Exit For
                    ' Open marker is the number itself with offset 0, so the title keeps its
                    ' prefix, for example "3. Theme".
                    trackTitle = ExtractText(html, cv.ToString & ". ", cv.ToString, "<", "/", "", False, 0, 0, 0)
                    If trackTitle = "" Then Exit For
                    html = html.Remove(0, html.IndexOf(cv.ToString & ". ") + 5)
                    temp = ExtractText(html, "wma-pop-up", "/", "/r", "</a>", "", False, 0, 1, 0)
                    ' A clip URL is added only when a "wma-pop-up" link is found; html is then
                    ' advanced past its href.
                    If temp <> "" Then temp = "http://www.amazon.com/gp/music/clipserve/" & temp & "/0" : html = html.Remove(0, html.IndexOf("href=") + 5)
                    trackList = trackList & trackTitle & "|" & temp & "@"

                Next cv
            End If
            trackList = trackList.TrimEnd(CChar("@"))
        Catch
            trackList = trackList.TrimEnd(CChar("@"))
        End Try
    End Sub

    ''' <summary>
    ''' Cuts the text just before startMarker plus removeExtra more characters, in both the original
    ''' and a lower-cased copy. It returns the original text from the first openMarker plus
    ''' openOffset up to the first closeMarker. For "x&lt;b&gt;Hi&lt;/b&gt;" with start "&lt;b&gt;",
    ''' open "&gt;", close "&lt;", openOffset 1 and removeExtra 1, the text becomes
    ''' "b&gt;Hi&lt;/b&gt;" and the result is "Hi". The open and close markers are looked up in the
    ''' lower-cased copy, and any failure returns "".
    ''' </summary>
    Private Function ExtractText(ByVal text As String, ByVal startMarker As String, ByVal openMarker As String, ByVal closeMarker As String, ByVal endMarker As String, ByVal extra As String, ByVal flag As Boolean, Optional ByVal removeStart As Integer = 0, Optional ByVal openOffset As Integer = 2, Optional ByVal removeExtra As Integer = 0) As String
        Dim S As String
        Try
            Dim S2 As String = text.ToLower
            Dim l As Integer = S2.IndexOf(startMarker.ToLower)
            text = text.Remove(0 + removeStart, l + removeExtra)
            S2 = S2.Remove(0 + removeStart, l + removeExtra)
            S = ""
            Dim st As Integer = S2.IndexOf(openMarker) + openOffset
            S = S & text.Substring(st, S2.IndexOf(closeMarker) - st).TrimStart(CChar(" "))
            ' Drops a trailing quote and carriage return left by attribute values or line ends.
            S = S.TrimEnd(CChar("""")) : S = S.TrimEnd(Chr(13))
            Return S
        Catch
            Return ""
        End Try
    End Function

#End Region

End Class
