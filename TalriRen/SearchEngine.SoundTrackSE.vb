' Builds a soundtrack track list for the film in the search criteria by querying Amazon and CD
' Universe in parallel, then storing one of the two lists in TrackList. SearchFilm runs two tasks
' that write to separate fields. The Amazon task goes from search results through FindLinkInAmazon
' and Compare, which pick an MP3 link and an audio link, and then ExtractAmazonSongs fills _Links.
' The CD Universe task goes through FindLinkInCdUniverse and then ExtractCdUniverseSongs, which
' fills _CdLinks. After both waits, SearchFilm chooses between _Links and _CdLinks. Each list
' holds entries of the form "N. Artist - Title|link", joined by "@".
Imports System.Net
Imports System
Imports HtmlAgilityPack
Imports System.Threading


Public Class SoundTrackSE

    Inherits SearchEngine

    ''' <summary>
    ''' Amazon track list in the "N. Artist - Title|link@…" format; SoundTrackFindTrackList also
    ''' appends here, using "|" between entries and no links. It starts as Nothing, not empty.
    ''' </summary>
    Private _Links As String
    ''' <summary>
    ''' Amazon result link chosen by Compare for the first matching MP3 result; FindLinkInAmazon
    ''' resets it before each scan.
    ''' </summary>
    Private _MPLink As String
    ''' <summary>
    ''' Amazon result link chosen by Compare for any other matching result; it is not reset between
    ''' scans, and a later match overwrites it.
    ''' </summary>
    Private _AudioLink As String


    ''' <summary>
    ''' Absolute CD Universe album page, built from the relative link of the first matching search
    ''' result.
    ''' </summary>
    Private _CdLink As String
    ''' <summary>
    ''' CD Universe track list, in the same "N. Artist - Title|link@…" format as _Links.
    ''' </summary>
    Private _CdLinks As String

    Public Sub New(ByVal SC As Film.FilmSearchCriteria)
        MyBase.New(SC)
    End Sub

    Public Overrides ReadOnly Property Source() As EnumSource
        Get
            Return EnumSource.SoundTrack
        End Get
    End Property

    Public Overrides Sub SearchFilm()


        Dim SName As String

        Try

            Dim bExtractionError As Boolean = False
            ' The fixed name is concatenated as-is into both search URLs below, so both tasks
            ' query with the same text.
            SName = ReplaceSymbolsAndFixName(SearchName)

            ' Used for each Wait separately. If the Amazon task runs past 10 seconds, the CD task
            ' then gets up to 10 more seconds, so the total wait can reach about 20 seconds.
            Dim timeout = TimeSpan.FromMilliseconds(10000)
            Dim task1 = New Task(Sub()

                                     Dim Content As String = String.Empty

                                     Try

                                         Dim AmazonSearchURL As String = "http://www.amazon.com/s/ref=nb_sb_noss?url=search-alias%3Daps&field-keywords="
                                         Dim AmazonSearchURL_end As String = "+soundtrack"
                                         Dim uri As Uri = New Uri(AmazonSearchURL + SName + AmazonSearchURL_end)

                                         Try

                                             Dim PageResponse As String = String.Empty

                                             'Lance 2 requettes Amazon au besoin car pas toujours fiable d'un coup 

                                             For indexAmazon = 1 To 2

                                                 Try
                                                     PageResponse = FindUtils.GetPageAsString(uri)
                                                 Catch
                                                 End Try

                                                 If PageResponse.Contains("result_") Then
                                                     Exit For
                                                 End If

                                             Next

                                             Dim results As Dictionary(Of String, FindUtils.LinkResult) = FindUtils.GetAmazonResults(PageResponse, True)
                                             ' Songs are extracted only when both an MP3 link and
                                             ' an audio link were found. A search that yields just
                                             ' one of them leaves _Links untouched.
                                             If FindLinkInAmazon(results) Then

                                                 'MP3
                                                 If Not String.IsNullOrEmpty(_MPLink) Then

                                                     uri = New Uri(_MPLink)

                                                     Try
                                                         Content = FindUtils.GetPageAsString(uri)
                                                     Catch
                                                     End Try

                                                     Try
                                                         ' When no songs are parsed, _Links is still Nothing,
                                                         ' so the TrimEnd inside ExtractAmazonSongs throws.
                                                         ' That sets bExtractionError and sends control to
                                                         ' the audio-link fallback below.
                                                         ExtractAmazonSongs(Content)
                                                     Catch ex As Exception
                                                         'Cas ou il trouve le pas le bon lien
                                                         bExtractionError = True
                                                     End Try

                                                 End If

                                                 'AUTRE QUE MP3
                                                 If bExtractionError OrElse (String.IsNullOrEmpty(_Links) AndAlso Not String.IsNullOrEmpty(_AudioLink)) Then

                                                     'Récupère le 1er lien
                                                     Try

                                                         ' The audio page is parsed with the same song
                                                         ' extractor, which appends to whatever _Links
                                                         ' already holds.
                                                         uri = New Uri(_AudioLink)
                                                         Content = FindUtils.GetPageAsString(uri)
                                                         ExtractAmazonSongs(Content)

                                                     Catch
                                                     End Try

                                                 End If

                                             End If

                                         Catch ex As Exception
                                             ' Any other failure in the Amazon path discards its
                                             ' partial list so the merge below treats Amazon as
                                             ' empty.
                                             _Links = String.Empty
                                         End Try

                                     Catch
                                     End Try

                                 End Sub)

            Dim task2 = New Task(Sub()

                                     Try

                                         Dim CdSearchURL As String = "http://www.cduniverse.com/sresult.asp?HT_Search=SoundTRACK&HT_Search_Info="
                                         Dim CdSearchURL_end As String = "&style=music"
                                         Dim uri As Uri = New Uri(CdSearchURL + SName + CdSearchURL_end)


                                         Dim CdPageContent As String = String.Empty

                                         Try

                                             Using client As New Net.WebClient()

                                                 ' The same user-agent string is sent on both CD
                                                 ' Universe requests.
                                                 client.Headers(HttpRequestHeader.UserAgent) = "Mozilla/4.0 (compatible; MSIE 7.0; Windows NT 5.1; .NET CLR 2.0.50727)"
                                                 ' When the setting is off, clearing Proxy makes
                                                 ' WebClient connect directly instead of through the
                                                 ' default proxy.
                                                 If My.Settings.UseProxy = False Then
                                                     client.Proxy = Nothing
                                                 End If


                                                 ' A failed download leaves CdPageContent empty, and
                                                 ' the results parser still runs on that empty
                                                 ' string.
                                                 CdPageContent = client.DownloadString(uri)
                                             End Using

                                         Catch Ex As Exception
                                         End Try

                                         Dim results As ArrayList = FindUtils.GetCdUniverseResults(CdPageContent)

                                         If FindLinkInCdUniverse(results) Then

                                             ' _CdLink is already absolute because
                                             ' FindLinkInCdUniverse prefixes the host.
                                             uri = New Uri(_CdLink, UriKind.Absolute)

                                             Try

                                                 Using client As New Net.WebClient()

                                                     client.Headers(HttpRequestHeader.UserAgent) = "Mozilla/4.0 (compatible; MSIE 7.0; Windows NT 5.1; .NET CLR 2.0.50727)"
                                                     If My.Settings.UseProxy = False Then
                                                         client.Proxy = Nothing
                                                     End If

                                                     ' If this second download fails, CdPageContent still
                                                     ' holds the search results page, and that page is
                                                     ' what gets parsed for songs.
                                                     CdPageContent = client.DownloadString(uri)

                                                 End Using

                                             Catch
                                             End Try

                                             ExtractCdUniverseSongs(CdPageContent)

                                         End If

                                     Catch Ex As Exception
                                         _Links = String.Empty
                                     End Try

                                 End Sub)


            task1.Start()
            task2.Start()

            ' Wait returns False on timeout without stopping the task. The merge below reads
            ' whatever the fields hold at that moment.
            task1.Wait(timeout)
            task2.Wait(timeout)

            ' CD Universe replaces Amazon when Amazon produced nothing, or when Amazon's list
            ' contains "|@" and CD Universe's does not. "|@" appears where an entry has an empty
            ' link and another entry follows it, e.g. "1. A|@2. B|x" contains it.
            If Not String.IsNullOrEmpty(_CdLinks) AndAlso String.IsNullOrEmpty(_Links) Then
                _Links = _CdLinks
            ElseIf Not String.IsNullOrEmpty(_CdLinks) AndAlso Not String.IsNullOrEmpty(_Links) Then
                'Si pas qu'une seul musique sur Amazon et Plusieurs musiques sur Cd , garde Cd
                If _Links.Contains("|@") AndAlso Not _CdLinks.Contains("|@") Then
                    _Links = _CdLinks
                End If
            End If

        Catch ex As Exception

        Finally
            Try
                ' _Links can still be Nothing here when neither site produced entries; TrackList
                ' then receives Nothing.
                If Not IsNothing(_Links) Then
                    _Links = _Links.Replace("&amp;", "&")
                End If

            Catch ex As Exception
            End Try
            ' Runs in Finally, so TrackList is assigned even when the search throws.
            TrackList = _Links

        End Try

    End Sub


    ''' <summary>
    ''' Scans the Amazon results in dictionary order and lets Compare set _MPLink and _AudioLink for
    ''' each one. It returns True only when both links are set, and stops at the first result that
    ''' completes the pair.
    ''' </summary>
    Private Function FindLinkInAmazon(ByVal results As Dictionary(Of String, FindUtils.LinkResult)) As Boolean

        Dim title As String = String.Empty
        Dim DiskLink As String = String.Empty
        Dim DiskTitle As String = String.Empty
        ' A local copy of the name, because the digit substitution below changes it. That change
        ' then persists for all later results in the loop.
        Dim SName As String = SearchName

        Dim MP3DiskLink As String = String.Empty

        _MPLink = String.Empty

        For Each kvp As KeyValuePair(Of String, FindUtils.LinkResult) In results

            'title title_info link
            Dim res As FindUtils.LinkResult = kvp.Value
            title = kvp.Value.Title.ToString.Replace("</span>", "")

            'Exceptions :
            If title.Contains("&amp;") AndAlso SName.Contains("&") Then
                title = title.Replace("&amp;", "&")
            ElseIf title.Contains("&amp;") AndAlso SName.ToLower.Contains(" and") Then
                title = title.Replace("&amp;", "and")
            ElseIf title.Contains(" And") AndAlso SName.Contains(" & ") Then
                title = title.Replace(" And", " &")

            End If

            ' A " - " separator is dropped from the title unless the name itself contains one, so
            ' "Alien - Soundtrack" becomes "Alien Soundtrack".
            If title.Contains(" - ") AndAlso Not SName.Contains(" - ") Then
                title = title.Replace(" - ", " ")
            End If

            ' When the title holds a digit from 1 to 5, spelled numbers in the name become digits.
            ' For example, "Toy Story Three" becomes "Toy Story 3", so it can match "Toy Story 3".
            If title.Contains("1") OrElse title.Contains("2") OrElse title.Contains("3") OrElse title.Contains("4") OrElse title.Contains("5") Then

                'One -> 1
                'Two -> 2  référence en chiffres
                'Three ->3
                'Four -> 4
                'Five -> 5
                SName = SName.Replace(" One", " 1")
                SName = SName.Replace(" Two", " 2")
                SName = SName.Replace(" Three", " 3")
                SName = SName.Replace(" Four", " 4")
                SName = SName.Replace(" Five", " 5")

            End If

            ' The normalised title is used by Compare only in its loose AreTheSame test. Its other
            ' tests read the raw result title and title info.
            Compare(res, title, SName)
            If Not String.IsNullOrEmpty(_MPLink) AndAlso Not String.IsNullOrEmpty(_AudioLink) Then
                Exit For
            End If

        Next

        If Not String.IsNullOrEmpty(_MPLink) AndAlso Not String.IsNullOrEmpty(_AudioLink) Then
            Return True
        End If

        Return False

    End Function

    ''' <summary>
    ''' Numbers each song from 1 and builds an Amazon sample URL from the song's ASIN. It appends
    ''' "Title|url@" to _Links, then trims the trailing "@". It returns True when _Links ends up
    ''' non-empty.
    ''' </summary>
    Private Function ExtractAmazonSongs(ByVal UrlContent As String) As Boolean


        Dim results As ArrayList = New ArrayList
        Dim Song As String = String.Empty, Title As String = String.Empty, Artist As String = String.Empty
        Dim CdLink As String

        results = FindUtils.GetAmazonSongList(UrlContent)

        For i = 0 To results.Count - 1

            ' A bad item is skipped, but its index still counts, so the numbering can show gaps.
            Try
                Song = DirectCast(results(i), FindUtils.SongResult).Link
                Title = DirectCast(results(i), FindUtils.SongResult).Title
                Artist = DirectCast(results(i), FindUtils.SongResult).Artist


                ' For example, artist "Hans Zimmer" with title "Time" at index 0 gives "1. Hans
                ' Zimmer - Time". With no artist it gives "1. Time".
                Title = (i + 1).ToString + ". " + If(Not String.IsNullOrEmpty(Artist), Artist + " - ", "").ToString + Title
                CdLink = "http://www.amazon.com/gp/dmusic/get_sample_url.html/ref=pd_ams_mp3?ie=UTF8&ASIN=" + Song
                _Links += Title + "|" + CdLink + "@"

            Catch ex As Exception
            End Try

        Next

        ' Throws if nothing was ever appended, because _Links is then Nothing; SearchFilm relies
        ' on this exception for its fallback.
        _Links = _Links.TrimEnd("@")

        If Not String.IsNullOrEmpty(_Links) Then
            Return True
        Else
            Return False
        End If

    End Function

    ''' <summary>
    ''' Returns the first result whose title matches the search name (case-insensitive, colons
    ''' removed), has a link, and whose Year equals the film's Year. It sets _CdLink from that
    ''' result.
    ''' </summary>
    Private Function FindLinkInCdUniverse(ByVal results As ArrayList) As Boolean

        Dim sf As String = SearchName

        For Each o As Object In results

            Dim res As New FindUtils.LinkResult
            res = DirectCast(o, FindUtils.LinkResult)


            If FindUtils.AreTheSame(sf.ToLower.Replace(":", ""), res.Title.ToLower.Replace(":", "")) AndAlso Not String.IsNullOrEmpty(res.Link) AndAlso Year = res.Year Then

                ' Result links are site-relative, so the host is prefixed here.
                _CdLink = "http://www.cduniverse.com" + res.Link
                Return True
            End If

        Next

        Return False

    End Function

    ''' <summary>
    ''' Builds _CdLinks the same way ExtractAmazonSongs builds _Links, but keeps each song link
    ''' exactly as parsed. An empty link therefore yields "Title|@".
    ''' </summary>
    Private Function ExtractCdUniverseSongs(ByVal UrlContent As String) As Boolean
        Dim results As ArrayList = New ArrayList
        Dim Song As String = String.Empty, Title As String = String.Empty, Artist As String = String.Empty
        Dim CdLink As String

        results = FindUtils.GetCdUniverseSongList(UrlContent)

        For i = 0 To results.Count - 1

            Try
                Song = DirectCast(results(i), FindUtils.SongResult).Link
                Title = DirectCast(results(i), FindUtils.SongResult).Title
                Artist = DirectCast(results(i), FindUtils.SongResult).Artist


                Title = (i + 1).ToString + ". " + If(Not String.IsNullOrEmpty(Artist), Artist + " - ", "").ToString + Title
                CdLink = Song
                _CdLinks += Title + "|" + CdLink + "@"

            Catch ex As Exception
            End Try

        Next

        ' The null check lets the trim succeed when no song was appended, leaving an empty string
        ' instead of throwing.
        _CdLinks = If(_CdLinks, String.Empty).TrimEnd("@")

        If Not String.IsNullOrEmpty(_CdLinks) Then
            Return True
        Else
            Return False
        End If

    End Function


    ''' <summary>
    ''' Returns False only when SoundTrackFindTrackList lets an exception escape; otherwise it
    ''' returns True regardless of what was found.
    ''' </summary>
    Private Function SoundTrackWeb2FindInfo(ByVal UrlContent As String) As Boolean

        Try

            SoundTrackFindTrackList(UrlContent)

            Return True

        Catch ex As Exception
            Return False
        End Try

    End Function


    ''' <summary>
    ''' Reads up to 30 "&lt;li&gt;" items from raw HTML, pairing each song text with an artist found
    ''' after "performed", or after " by " as a fallback. Entries are appended to _Links separated
    ''' by "|", without links.
    ''' </summary>
    Private Sub SoundTrackFindTrackList(ByVal WebSource As String)
        Dim OneSong As String
        Dim OneArtist As String
        Dim TrackSong As String
        Try
            Dim j As Integer = 1
            Do
                Try
                    OneSong = Finds.Find(WebSource, "<li>", ">", "<", 0, 1, 3)
                    'Exceptions :
                    If String.IsNullOrEmpty(OneSong) Then Exit Do
                    OneSong = OneSong.Replace(Chr(34), "")
                    ' Each pass searches from the start of WebSource, which the Remove at the end
                    ' of the loop shortens, so every pass sees the next item.
                    OneArtist = Finds.Find(WebSource, "performed", Chr(34) + ">", "</", 0, 2, 0)
                    'Fix les pb d'espace chez Universal
                    If String.IsNullOrEmpty(OneArtist) OrElse OneArtist.Length = 1 Then
                        Try
                            ' The fallback takes the text from the first " by " up to the first
                            ' "<" in the remaining source. If "<" comes first, the length is
                            ' negative and the empty Catch ignores the error.
                            OneArtist = WebSource.Substring(WebSource.IndexOf(" by "), WebSource.IndexOf("<") - WebSource.IndexOf(" by "))
                            OneArtist = OneArtist.Replace(" by ", "")
                        Catch
                        End Try
                    End If

                    ' Accented "o" entities become a plain "o" and "&#38;" becomes "&" in
                    ' artist names.
                    OneArtist = OneArtist.Replace("&#243;", "o")
                    OneArtist = OneArtist.Replace("&#245;", "o")
                    OneArtist = OneArtist.Replace("&#246;", "o")
                    OneArtist = OneArtist.Replace("&#38;", "&")
                    ' A one-character song or one containing four spaces is treated as the end of
                    ' the list.
                    If String.IsNullOrEmpty(OneSong) OrElse OneSong.Length = 1 OrElse OneSong.Contains("    ") Then Exit Do
                    ' An entry is kept when the artist has more than 2 characters or the song more
                    ' than 4. The counter j still advances for skipped items, so the numbering can
                    ' jump.
                    If OneArtist.Length > 2 OrElse OneSong.Length > 4 Then
                        TrackSong = j.ToString + ". " + If(String.IsNullOrEmpty(OneArtist), "", OneArtist + " - ").ToString + OneSong.ToString
                        _Links += TrackSong + "|"
                    End If
                Catch ex As Exception
                    _Links = _Links.TrimEnd("|")
                    Exit Do
                End Try
                ' Drops the text up to one character past the first "<li>", so the next Find
                ' starts at the following item.
                WebSource = WebSource.Remove(0, WebSource.IndexOf("<li>") + 5)
                j += 1
            Loop Until j > 30
            _Links = _Links.TrimEnd("|")
        Catch ex As Exception
            _Links = _Links.TrimEnd("|")
        End Try

    End Sub


    ''' <summary>
    ''' Classifies one Amazon result. A matching MP3 result fills _MPLink if it is still empty; any
    ''' other match, including a second MP3, overwrites _AudioLink. The return value tells whether
    ''' at least one of the two links is set. Series and films use different keyword sets.
    ''' </summary>
    Private Function Compare(ByVal result As FindUtils.LinkResult, ByVal Title As String, ByVal OriginalFilmName As String) As Boolean

        Dim FinalLink As String = result.Link

        If IsSeries Then

            ' The name must match, together with either "original television soundtrack"
            ' or "soundtrack" without "(from".
            If (result.Title.ToLower.Contains(OriginalFilmName.ToLower) OrElse result.Title.ToLower.Contains(OriginalFilmName.ToLower.Replace(" the", ""))) AndAlso (result.Title.ToLower.Contains("original television soundtrack") OrElse result.Title.ToLower.Contains("soundtrack") AndAlso Not result.Title.ToLower.Contains("(from")) Then

                If String.IsNullOrEmpty(_MPLink) AndAlso result.isMP3 Then
                    _MPLink = FinalLink
                Else
                    _AudioLink = FinalLink
                End If
            ElseIf (result.Title.ToLower.Contains(OriginalFilmName.ToLower) OrElse result.Title.ToLower.Contains(OriginalFilmName.ToLower.Replace(" the", ""))) AndAlso (result.Title.ToLower.Contains("original television soundtrack") OrElse result.Title.ToLower.Contains("soundtrack") AndAlso Not result.Title.ToLower.Contains("(from")) Then
                _AudioLink = FinalLink

            ElseIf (result.TitleInfo.ToLower.Contains(OriginalFilmName.ToLower) OrElse result.TitleInfo.ToLower.Contains(OriginalFilmName.ToLower.Replace(" the", ""))) AndAlso (result.TitleInfo.ToLower.Contains("original television soundtrack") OrElse result.TitleInfo.ToLower.Contains("soundtrack") AndAlso Not result.Title.ToLower.Contains("(from")) Then
                If String.IsNullOrEmpty(_MPLink) AndAlso result.isMP3 Then
                    _MPLink = FinalLink
                Else
                    _AudioLink = FinalLink
                End If

            ElseIf FindUtils.AreTheSame(result.Title.ToLower, OriginalFilmName.ToLower) AndAlso Not String.IsNullOrEmpty(FinalLink) Then
                If String.IsNullOrEmpty(_MPLink) AndAlso result.isMP3 Then
                    _MPLink = FinalLink
                Else
                    _AudioLink = FinalLink
                End If


            End If

        Else

            ' Film checks run in order and return at the first that applies: main title with film
            ' keywords, then title info, then a loose title match.
            If result.Title.ToLower.Contains(OriginalFilmName.ToLower) OrElse result.Title.ToLower.Contains(OriginalFilmName.ToLower.Replace(" the", "")) Then
                If result.Title.ToLower.Contains("music from the motion picture") OrElse result.Title.ToLower.Contains("music from and inspired by the motion picture") OrElse result.Title.ToLower.Contains("soundtrack") AndAlso Not result.Title.ToLower.Contains("(from") Then

                    If String.IsNullOrEmpty(_MPLink) AndAlso result.isMP3 Then
                        _MPLink = FinalLink
                    Else
                        _AudioLink = FinalLink
                    End If

                    Return Not String.IsNullOrEmpty(_MPLink) OrElse Not String.IsNullOrEmpty(_AudioLink)
                End If

            End If

            If result.TitleInfo.ToLower.Contains(OriginalFilmName.ToLower) OrElse result.TitleInfo.ToLower.Contains(OriginalFilmName.ToLower.Replace(" the", "")) Then
                If result.TitleInfo.ToLower.Contains("music from the motion picture") OrElse result.TitleInfo.ToLower.Contains("music from and inspired by the motion picture") OrElse result.TitleInfo.ToLower.Contains("soundtrack") AndAlso Not result.Title.ToLower.Contains("(from") Then
                    If String.IsNullOrEmpty(_MPLink) AndAlso result.isMP3 Then
                        _MPLink = FinalLink
                    Else
                        _AudioLink = FinalLink
                    End If

                    Return Not String.IsNullOrEmpty(_MPLink) OrElse Not String.IsNullOrEmpty(_AudioLink)
                End If
            End If

            If result.Title.ToLower.Contains(OriginalFilmName.ToLower) OrElse result.Title.ToLower.Contains(OriginalFilmName.ToLower.Replace(" the", "")) Then
                If result.Title.ToLower.Contains("music from the motion picture") OrElse result.Title.ToLower.Contains("music from and inspired by the motion picture") OrElse result.Title.ToLower.Contains("soundtrack") AndAlso Not result.Title.ToLower.Contains("(from") Then
                    _AudioLink = FinalLink
                    Return Not String.IsNullOrEmpty(_MPLink) OrElse Not String.IsNullOrEmpty(_AudioLink)
                End If
            End If


            ' The loose match applies only while no audio link exists, so it never overwrites one
            ' chosen by a keyword test.
            If FindUtils.AreTheSame(Title.ToLower, OriginalFilmName.ToLower) AndAlso String.IsNullOrEmpty(_AudioLink) Then
                If String.IsNullOrEmpty(_MPLink) AndAlso result.isMP3 Then
                    _MPLink = FinalLink
                Else
                    _AudioLink = FinalLink
                End If
            End If


        End If

        If Not String.IsNullOrEmpty(_MPLink) OrElse Not String.IsNullOrEmpty(_AudioLink) Then
            Return True
        Else
            Return False
        End If

    End Function

End Class
