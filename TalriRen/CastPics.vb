' Builds up to three actor profiles (name, photo, up to four known-for pictures with titles, and a
' biography) from a dictionary of cast entries and their candidate URLs. It then rewrites Cast as
' the keys of the people it kept. SearchFilm walks the dictionary in order. A name found in the
' TalriRenDB Actors table is copied as stored; otherwise each of its URLs is tried in turn against
' IMDb name pages, a direct jpg link, a moviedb page and finally a Google image search, until
' CheckIfActorFull is satisfied. Complete actors go straight into Actors, while partial ones are
' parked in two pools that fill any remaining slots afterwards. The CheckIfIn overloads compare
' names loosely so one person is not added twice, and the name-lookup helpers turn a bare name
' into an IMDb name URL.
Imports System.Text.RegularExpressions

Public Class CastPics : Inherits SearchEngine

#Region "Variables"

    ''' <summary>
    ''' Maps each cast entry to the list of URLs gathered for it. Keys may carry a " - " suffix and
    ''' a leading line feed, which SearchFilm strips before matching. The order of iteration decides
    ''' who takes the three slots.
    ''' </summary>
    Dim _Cast As New Dictionary(Of String, ArrayList)
    ''' <summary>
    ''' Scratch value shared by CastWeb1FindLink, which sets it, and CastFindName, which reads it
    ''' right after the call. It holds the IMDb path taken from a Google result page, not a full
    ''' URL.
    ''' </summary>
    Private _NameUrl As String

#End Region

#Region "Constructor"
    ''' <summary>
    ''' SC is passed on to the base constructor. Cast is stored as given and drives the whole loop
    ''' in SearchFilm.
    ''' </summary>
    Sub New(ByVal SC As Film.FilmSearchCriteria, ByVal Cast As Dictionary(Of String, ArrayList))
        MyBase.New(SC)
        _Cast = Cast
    End Sub
#End Region

    ''' <summary>
    ''' Tags the results of this search with the CastPics source.
    ''' </summary>
    Overrides ReadOnly Property Source() As EnumSource
        Get
            Return EnumSource.CastPics
        End Get
    End Property

    ''' <summary>
    ''' Fills Actors with at most three people and finishes by writing their keys, each ending in
    ''' CRLF, into Cast. The list passed records the keys already placed in Actors. MatchFilm and
    ''' ThirdFilm are pools of partial actors, used only after the main loop and only if fewer than
    ''' three actors qualified there.
    ''' </summary>
    Overrides Sub SearchFilm()
        Dim passed As New ArrayList()
        ' MatchFilm holds partial actors that have a photo, capped at three. AllPassedFilms holds
        ' their keys at the same index, and the refill loop after the main loop relies on that
        ' alignment.
        Dim MatchFilm As New Film()
        Dim AllPassedFilms As New ArrayList()
        ' ThirdFilm holds partial actors with no photo, and ThirdFilms holds their keys at the
        ' same index. Unlike AllPassedFilms, these keys are stored without a trailing CRLF.
        Dim ThirdFilm As New Film()
        Dim ThirdFilms As New ArrayList()
        Dim newCast As String = String.Empty
        Try
            For Each castname In _Cast
                Dim actorWiki As String = String.Empty
                Dim matchActorName As String = castname.Key
                Dim actorURLList As ArrayList = castname.Value
                ' Keeps only the text before " -" and drops a leading line feed, e.g. "\nActor
                ' Name - Role" becomes "Actor Name". A key without " -" keeps any leading line
                ' feed it has.
                If matchActorName.Contains(" -") Then
                    matchActorName = matchActorName.Substring(0, matchActorName.IndexOf(" -")).TrimStart(vbLf)
                End If
                ' Empty names are skipped, and so are names that loosely match someone already in
                ' Actors, so no web work is repeated for a person already placed.
                If Not String.IsNullOrEmpty(matchActorName) AndAlso Not CheckIfIn(matchActorName) Then
                    Dim castActor As New Actor
                    Try
                        Dim ActorLine As TalriRenData.ActorsRow = Nothing
                        ' A failed lookup is swallowed and treated like a miss, which sends the
                        ' name down the web path instead.
                        Try
                            ActorLine = Statics.TalriRenDB.Actors.FindByActorName(matchActorName)
                        Catch ex As Exception
                        End Try
                        ' A stored row wins outright: its name, picture, four known-for pictures
                        ' and titles and its bio are copied, and no web request is made for this
                        ' name.
                        If Not ActorLine Is Nothing Then
                            castActor.ActorName = ActorLine.ActorName
                            castActor.ActorPic = ActorLine.ActorPic
                            castActor.ActorKnown.Add(ActorLine.ActorFilm1)
                            castActor.ActorKnown.Add(ActorLine.ActorFilm2)
                            castActor.ActorKnown.Add(ActorLine.ActorFilm3)
                            castActor.ActorKnown.Add(ActorLine.ActorFilm4)
                            castActor.ActorKnownTxt.Add(ActorLine.ActorTxt1)
                            castActor.ActorKnownTxt.Add(ActorLine.ActorTxt2)
                            castActor.ActorKnownTxt.Add(ActorLine.ActorTxt3)
                            castActor.ActorKnownTxt.Add(ActorLine.ActorTxt4)
                            castActor.ActorBio = ActorLine.ActorBio
                            If Not passed.ToString.Contains(castname.Key) Then
                                Actors.Add(castActor)
                                passed.Add(castname.Key & vbCrLf)
                            End If
                        Else
                            ' The URLs for this entry are tried in order, and castActor builds up
                            ' across the iterations. The photo and bio steps run only while their
                            ' field is still empty, so a later URL fills in what earlier ones
                            ' missed. The loop exits once the actor is full.
                            For Each ActorUrl As String In actorURLList
                                Dim namecast As String = ""
                                Try
                                    castActor.ActorName = matchActorName
                                    Try
                                        ' A URL containing "/name" is taken as the actor's IMDb
                                        ' page. Otherwise the name is resolved through
                                        ' CastFindName, whose empty result, or an exception caught
                                        ' here, leaves namecast empty and skips every IMDb step
                                        ' below.
                                        If ActorUrl.Contains("/name") Then
                                            namecast = ActorUrl.ToString.TrimStart(vbLf)
                                        Else
                                            namecast = CastFindName(matchActorName.TrimStart(vbLf))
                                        End If
                                    Catch ex As Exception
                                    End Try
                                    'Try to add actor photo from IMDB 
                                    Dim load As String = String.Empty
                                    Dim matches As MatchCollection = Nothing
                                    If Not String.IsNullOrEmpty(namecast) AndAlso Not String.IsNullOrEmpty(castActor.ActorName) Then
                                        Try
                                            load = FindUtils.GetHtml(namecast)
                                            ' Cuts everything before "nm" and any trailing slash
                                            ' to get the name id, e.g. ".../name/nm0000001/"
                                            ' becomes "nm0000001". If the URL has no "nm", IndexOf
                                            ' returns -1, Remove throws, and the photo attempt
                                            ' ends in the Catch.
                                            Dim actorNameId As String = namecast.Remove(0, namecast.IndexOf("nm")).TrimEnd("/")
                                            ' Three photo patterns are tried, each only if the one
                                            ' before found nothing: first the name id followed by
                                            ' "poster", then the escaped actor name followed by
                                            ' Picture", then "name-poster". A captured URL
                                            ' containing "nopicture" is never stored, so a
                                            ' placeholder image does not count as a photo.
                                            Dim Regex As New Regex(actorNameId & ".*poster[\s\S]*?(?<Pic>http.*jpg)", RegexOptions.IgnoreCase Or RegexOptions.Compiled)
                                            matches = Regex.Matches(load)
                                            If matches.Count <> 0 Then
                                                Dim Match As Match = matches.Item(0)
                                                If Not Match.Groups("Pic").ToString.Contains("nopicture") Then castActor.ActorPic = Match.Groups("Pic").ToString
                                            Else
                                                ' The name is escaped because it may hold regex
                                                ' metacharacters such as a period, which would
                                                ' otherwise match any character.
                                                Regex = New Regex(Regex.Escape(matchActorName) & ".*Picture\x22[\s\S]*?(?<Pic>http.*jpg)", RegexOptions.IgnoreCase Or RegexOptions.Compiled)
                                                matches = Regex.Matches(load)
                                                If matches.Count <> 0 Then
                                                    Dim Match As Match = matches.Item(0)
                                                    If Not Match.Groups("Pic").ToString.Contains("nopicture") Then castActor.ActorPic = Match.Groups("Pic").ToString
                                                Else
                                                    ' Removes double spaces, line feeds, carriage
                                                    ' returns and tabs into actorWiki, so the lazy
                                                    ' "name-poster" pattern, which cannot cross a
                                                    ' newline, can reach an image URL that sat on a
                                                    ' later line.
                                                    actorWiki = load.Replace("  ", "").Replace(vbLf, "").Replace(vbCr, "").Replace(vbTab, "")
                                                    Regex = New Regex("name-poster.*?(?<Pic>http.*?jpg)", RegexOptions.IgnoreCase Or RegexOptions.Compiled)
                                                    matches = Regex.Matches(actorWiki)
                                                    If matches.Count <> 0 Then
                                                        Dim Match As Match = matches.Item(0)
                                                        If Not Match.Groups("Pic").ToString.Contains("nopicture") Then castActor.ActorPic = Match.Groups("Pic").ToString
                                                    End If
                                                End If
                                            End If
                                        Catch ex As Exception
                                        End Try
                                    End If
                                    Try
                                        ' Fallback for the photo: a listed URL that is itself a
                                        ' .jpg link, and not a moviedb link, is used directly.
                                        If String.IsNullOrEmpty(castActor.ActorPic) Then
                                            If Not ActorUrl.Contains("moviedb") AndAlso ActorUrl.Contains(".jpg") Then
                                                castActor.ActorPic = ActorUrl
                                            End If
                                        End If
                                    Catch ex As Exception
                                    End Try
                                    Try
                                        ' For moviedb URLs the page is fetched and the og:image
                                        ' tag supplies the photo, unless that image contains
                                        ' "no-profile". With no match, Item(0) throws and the
                                        ' Catch leaves the photo empty. load now holds this page
                                        ' for the steps that follow.
                                        If String.IsNullOrEmpty(castActor.ActorPic) AndAlso ActorUrl.Contains("moviedb") AndAlso Not String.IsNullOrEmpty(castActor.ActorName) Then
                                            load = FindUtils.GetHtml(ActorUrl)
                                            Dim Regex As New Regex("og:image.*(?<Pic>https.*jpg)", RegexOptions.IgnoreCase Or RegexOptions.Compiled)
                                            matches = Regex.Matches(load)
                                            Dim Match As Match = matches.Item(0)
                                            If Not Match.Groups("Pic").ToString.Contains("no-profile") Then castActor.ActorPic = Match.Groups("Pic").ToString
                                        End If
                                    Catch ex As Exception
                                    End Try
                                    ' Last resort for the photo is a Google image search, skipped
                                    ' when a similar name already sits in the MatchFilm or
                                    ' ThirdFilm pool. Replacing "%25" with "%" decodes an encoded
                                    ' percent sign in the returned URL.
                                    If String.IsNullOrEmpty(castActor.ActorPic) AndAlso Not CheckIfIn(MatchFilm, castActor) AndAlso Not CheckIfIn(ThirdFilm, castActor) AndAlso Not String.IsNullOrEmpty(castActor.ActorName) Then
                                        castActor.ActorPic = FindPicInGoogle(castActor.ActorName)
                                        castActor.ActorPic = castActor.ActorPic.Replace("%25", "%")
                                    End If
                                    ' The known-for steps parse whatever load last received: an
                                    ' IMDb name page, a moviedb page, or nothing at all if no
                                    ' fetch ran for this URL.
                                    If Not String.IsNullOrEmpty(load) Then
                                        Try 'Try to add known for films
                                            ' The heading must be found after position 0 (IndexOf
                                            ' > 0); otherwise load is left whole for the patterns
                                            ' below.
                                            If load.IndexOf("<h2>Known For</h2>") > 0 Then
                                                ' Cuts the page down to the section between the
                                                ' Known For and Filmography headings. If Filmography
                                                ' is missing, the rest of the page is kept.
                                                If load.IndexOf("<h2>Filmography</h2>") > load.IndexOf("<h2>Known For</h2>") Then
                                                    load = load.Substring(load.IndexOf("<h2>Known For</h2>"), load.IndexOf("<h2>Filmography</h2>") - load.IndexOf("<h2>Known For</h2>"))
                                                Else
                                                    load = load.Substring(load.IndexOf("<h2>Known For</h2>"))
                                                End If
                                            End If
                                        Catch ex As Exception
                                            ' If the cut fails, load is emptied, so neither
                                            ' known-for pattern nor any later bio pattern that
                                            ' reads load finds anything.
                                            load = String.Empty
                                        End Try
                                        Try
                                            ' Each match pairs an image URL after "loadlate" with
                                            ' the alt text that follows it. Images containing
                                            ' "verdenab" are skipped, and entries from an earlier
                                            ' URL count toward the limit of four, which is the
                                            ' number CheckIfActorFull needs. The check before each
                                            ' add stops at four even when four are already
                                            ' present.
                                            Dim Regex As New Regex("loadlate.*(?<Pic>http.*jpg).*[\s\S]*?alt=\x22(?<Name>.*)\x22 ", RegexOptions.IgnoreCase Or RegexOptions.Compiled)
                                            matches = Regex.Matches(load)
                                            For i As Integer = 0 To matches.Count - 1
                                                Dim Match As Match = matches.Item(i)
                                                If Not Match.Groups("Pic").ToString.Contains("verdenab") Then
                                                    If castActor.ActorKnown.Count >= 4 Then Exit For
                                                    castActor.ActorKnown.Add(Match.Groups("Pic").ToString)
                                                    ' The HTML-escaped quote entity is removed before
                                                    ' FindUtils.CleanName, so titles are stored without
                                                    ' it.
                                                    castActor.ActorKnownTxt.Add(FindUtils.CleanName(Match.Groups("Name").ToString.Replace("&#x22;", "")))
                                                    If castActor.ActorKnown.Count >= 4 Then Exit For
                                                End If
                                            Next
                                        Catch ex As Exception
                                        End Try
                                        ' Runs only when the first pattern matched nothing. It
                                        ' clears both lists first, discarding anything gathered
                                        ' from earlier URLs, then pairs each title attribute after
                                        ' the Known For heading with the next image URL. Duplicate
                                        ' pictures are skipped and it stops at four.
                                        If Not IsNothing(matches) AndAlso matches.Count = 0 Then 'Try to add known for films alternate way
                                            Try
                                                If load.Contains("<h2>Known For</h2>") Then
                                                    load = load.Remove(0, load.IndexOf("<h2>Known For</h2>"))
                                                    castActor.ActorKnown.Clear()
                                                    castActor.ActorKnownTxt.Clear()
                                                    Dim Regex As New Regex("title=\x22(?<Name>.*)\x22.*[\s\S]*?(?<Pic>http.*jpg)", RegexOptions.IgnoreCase Or RegexOptions.Compiled)
                                                    matches = Regex.Matches(load)
                                                    For i As Integer = 0 To matches.Count - 1
                                                        Dim Match As Match = matches.Item(i)
                                                        If Not castActor.ActorKnown.Contains(Match.Groups("Pic").ToString) Then
                                                            castActor.ActorKnown.Add(Match.Groups("Pic").ToString)
                                                            castActor.ActorKnownTxt.Add(FindUtils.CleanName(Match.Groups("Name").ToString.Replace("&#x22;", "")))
                                                            Select Case castActor.ActorKnown.Count
                                                                Case 4
                                                                    Exit For
                                                            End Select
                                                        End If
                                                    Next
                                                End If
                                            Catch ex As Exception
                                            End Try
                                        End If
                                    End If
                                    ' Appends "bio" or "/bio" depending on the trailing slash to
                                    ' reach the IMDb biography page, e.g. ".../nm0000001/" becomes
                                    ' ".../nm0000001/bio". Two header spellings are tried: "Mini
                                    ' Biography<" first, then "Mini Bio ".
                                    If Not String.IsNullOrEmpty(namecast) AndAlso Not String.IsNullOrEmpty(castActor.ActorName) Then 'Try to add actor bio from imdb
                                        Try
                                            If namecast.EndsWith("/") Then
                                                namecast = namecast & "bio"
                                            Else
                                                namecast = namecast & "/bio"
                                            End If
                                            load = FindUtils.GetHtml(namecast)
                                            Dim Regex As New Regex("Mini Biography<.*([\s\S])*?</p>", RegexOptions.IgnoreCase Or RegexOptions.Compiled)
                                            matches = Regex.Matches(load)
                                            If matches.Count = 0 Then
                                                Regex = New Regex("Mini Bio .*([\s\S])*?</p>", RegexOptions.IgnoreCase Or RegexOptions.Compiled)
                                                matches = Regex.Matches(load)
                                            End If

                                            If matches.Count > 0 Then
                                                Dim Match As Match = matches.Item(0)
                                                Dim bioText As String = Match.ToString

                                                Try
                                                    ' Keeps the text between the first <p> (or, failing
                                                    ' that, <b>) and the first </p>; the +3 skips the
                                                    ' opening tag itself. If </p> comes before the
                                                    ' opening tag, the length is negative, Substring
                                                    ' throws, and the whole match goes on to tag
                                                    ' stripping.
                                                    If bioText.IndexOf("<p>") <> -1 Then
                                                        bioText = bioText.Substring(bioText.IndexOf("<p>") + 3, bioText.IndexOf("</p>") - (bioText.IndexOf("<p>") + 3))
                                                    ElseIf bioText.IndexOf("<b>") <> -1 Then
                                                        bioText = bioText.Substring(bioText.IndexOf("<b>") + 3, bioText.IndexOf("</p>") - (bioText.IndexOf("<b>") + 3))
                                                    End If
                                                Catch ex As Exception
                                                End Try

                                                ' Removes one tag per pass, from each "<" to the
                                                ' next ">" after it, e.g. "a <i>b</i> c" becomes "a
                                                ' b c". A "<" with no later ">" ends the loop and
                                                ' stays in the text.
                                                While bioText.IndexOf("<") <> -1 AndAlso bioText.IndexOf(">", bioText.IndexOf("<")) <> -1
                                                    bioText = bioText.Remove(bioText.IndexOf("<"), (bioText.IndexOf(">", bioText.IndexOf("<")) + 1) - bioText.IndexOf("<"))
                                                End While
                                                bioText = FindUtils.CleanName(bioText)
                                                ' Trimming twice handles spaces both before and
                                                ' after a leading line feed, e.g. " \n Text" becomes
                                                ' " Text" on the first pass and "Text" on the
                                                ' second.
                                                bioText = bioText.TrimStart(" ").TrimStart(vbLf)
                                                bioText = bioText.TrimStart(" ").TrimStart(vbLf)
                                                castActor.ActorBio = bioText
                                            End If
                                        Catch ex As Exception
                                            ' A failure here empties load, so the moviedb and
                                            ' nytimes bio patterns below, which read load without
                                            ' fetching, find nothing.
                                            load = String.Empty
                                        End Try
                                    End If
                                    ' Runs only while no bio has been found. It parses load as it
                                    ' stands after the steps above rather than fetching the
                                    ' moviedb page again.
                                    If String.IsNullOrEmpty(castActor.ActorBio) AndAlso ActorUrl.Contains("moviedb") AndAlso Not String.IsNullOrEmpty(ActorUrl) AndAlso Not String.IsNullOrEmpty(castActor.ActorName) Then
                                        'Try to add actor bio from moviedb.org
                                        Try
                                            ' The first pattern takes the text on the same line
                                            ' after biography">; the second reaches across lines
                                            ' to the first <p> after the biography marker. The
                                            ' same <p>/<b> cut and tag stripping as the IMDb bio
                                            ' then apply.
                                            Dim Regex As New Regex("biography\x22>(?<Bio>.*)<", RegexOptions.IgnoreCase Or RegexOptions.Compiled)
                                            matches = Regex.Matches(load)
                                            If matches.Count = 0 Then
                                                Regex = New Regex("biography\x22.*p>[\s\S]*?<p>(?<Bio>.*?)</", RegexOptions.IgnoreCase Or RegexOptions.Compiled)
                                                matches = Regex.Matches(load)
                                            End If
                                            If matches.Count > 0 Then
                                                Dim Match As Match = matches.Item(0)
                                                Dim bioText As String = Match.Groups("Bio").ToString
                                                Try
                                                    If bioText.IndexOf("<p>") <> -1 Then
                                                        bioText = bioText.Substring(bioText.IndexOf("<p>") + 3, bioText.IndexOf("</p>") - (bioText.IndexOf("<p>") + 3))
                                                    ElseIf bioText.IndexOf("<b>") <> -1 Then
                                                        bioText = bioText.Substring(bioText.IndexOf("<b>") + 3, bioText.IndexOf("</p>") - (bioText.IndexOf("<b>") + 3))
                                                    End If
                                                Catch ex As Exception
                                                End Try
                                                While bioText.IndexOf("<") <> -1 AndAlso bioText.IndexOf(">", bioText.IndexOf("<")) <> -1
                                                    bioText = bioText.Remove(bioText.IndexOf("<"), (bioText.IndexOf(">", bioText.IndexOf("<")) + 1) - bioText.IndexOf("<"))
                                                End While
                                                bioText = FindUtils.CleanName(bioText)
                                                castActor.ActorBio = bioText
                                            End If
                                        Catch ex As Exception
                                            load = String.Empty
                                        End Try

                                    End If
                                    ' Reads load as an nytimes biography and skips URLs that are
                                    ' themselves .jpg links. A captured text is kept only if it is
                                    ' longer than 50 characters, so short fragments do not become
                                    ' the bio.
                                    If String.IsNullOrEmpty(castActor.ActorBio) AndAlso Not actorURLList.Contains("moviedb") AndAlso actorURLList.Contains("nytimes") AndAlso Not String.IsNullOrEmpty(ActorUrl) AndAlso Not ActorUrl.Contains(".jpg") AndAlso Not String.IsNullOrEmpty(castActor.ActorName) Then
                                        'Try to add actor bio from nytimes.org
                                        Try
                                            Dim Regex As New Regex("bioBody[\s\S]*?<p>(?<Bio>.*)[\s\S]*?</div", RegexOptions.IgnoreCase Or RegexOptions.Compiled)
                                            matches = Regex.Matches(load)
                                            If matches.Count <> 0 Then
                                                Dim Match As Match = matches.Item(0)
                                                Dim bioText As String = Match.Groups("Bio").ToString
                                                If bioText.Length > 50 Then
                                                    Try
                                                        If bioText.IndexOf("<p>") <> -1 Then
                                                            bioText = bioText.Substring(bioText.IndexOf("<p>") + 3, bioText.IndexOf("</p>") - (bioText.IndexOf("<p>") + 3))
                                                        ElseIf bioText.IndexOf("<b>") <> -1 Then
                                                            bioText = bioText.Substring(bioText.IndexOf("<b>") + 3, bioText.IndexOf("</p>") - (bioText.IndexOf("<b>") + 3))
                                                        End If
                                                    Catch ex As Exception
                                                    End Try
                                                    While bioText.IndexOf("<") <> -1 AndAlso bioText.IndexOf(">", bioText.IndexOf("<")) <> -1
                                                        bioText = bioText.Remove(bioText.IndexOf("<"), (bioText.IndexOf(">", bioText.IndexOf("<")) + 1) - bioText.IndexOf("<"))
                                                    End While
                                                    bioText = FindUtils.CleanName(bioText)
                                                    ' A stray "<" with no closing ">" survives the
                                                    ' stripping loop; a leading one is trimmed here.
                                                    bioText = bioText.TrimStart("<")
                                                    castActor.ActorBio = bioText
                                                End If
                                            End If
                                        Catch ex As Exception
                                            load = String.Empty
                                        End Try
                                    End If
                                    ' Stops trying the remaining URLs for this name once every
                                    ' field is filled.
                                    If CheckIfActorFull(castActor) Then Exit For
                                Catch ex As Exception
                                End Try
                            Next
                            ' A full actor not already in Actors is placed and its key recorded.
                            ' Otherwise, an actor with a photo goes to MatchFilm while that pool
                            ' has fewer than three entries and no similar name. An actor without a
                            ' photo goes to ThirdFilm. An actor with a photo but no room left in
                            ' MatchFilm is dropped.
                            If CheckIfActorFull(castActor) AndAlso Not CheckIfIn(Me, castActor) Then
                                Actors.Add(castActor)
                                passed.Add(castname.Key & vbCrLf)
                            ElseIf Not String.IsNullOrEmpty(castActor.ActorPic) AndAlso MatchFilm.Actors.Count < 3 AndAlso Not CheckIfIn(MatchFilm, castActor) Then
                                MatchFilm.Actors.Add(castActor)
                                AllPassedFilms.Add(castname.Key & vbCrLf)
                            ElseIf String.IsNullOrEmpty(castActor.ActorPic) Then
                                ThirdFilm.Actors.Add(castActor)
                                ThirdFilms.Add(castname.Key)
                            End If
                        End If
                    Catch ex As Exception
                    End Try
                End If
                ' The main loop ends as soon as three actors are placed, so later cast entries are
                ' never fetched.
                If Actors.Count = 3 Then Exit For
            Next
            ' With fewer than three actors, free slots are filled first from MatchFilm (actors
            ' with a photo) and then from ThirdFilm (no photo). Names already in Actors are
            ' skipped, filling stops at three, and index i reads the matching key from the
            ' parallel key list.
            If Actors.Count < 3 Then
                Try
                    For i As Integer = 0 To MatchFilm.Actors.Count - 1
                        If Not CheckIfIn(Me, MatchFilm.Actors(i)) Then
                            Actors.Add(MatchFilm.Actors(i))
                            passed.Add(AllPassedFilms(i).ToString.TrimStart(vbCr).TrimStart(vbLf))
                        End If
                        Select Case Actors.Count
                            Case 3
                                Exit For
                        End Select
                    Next
                Catch ex As Exception
                End Try
                Try
                    If Actors.Count < 3 Then
                        For i As Integer = 0 To ThirdFilm.Actors.Count - 1
                            If Not CheckIfIn(Me, ThirdFilm.Actors(i)) Then
                                Actors.Add(ThirdFilm.Actors(i))
                                passed.Add(ThirdFilms(i).ToString.TrimStart(vbCr).TrimStart(vbLf))
                            End If
                            Select Case Actors.Count
                                Case 3
                                    Exit For
                            End Select
                        Next
                    End If
                Catch ex As Exception
                End Try
                ' Every key is made to end in CRLF before joining, because the keys taken from
                ' ThirdFilms have none. For example, "A\r\n" and "B" join to "A\r\nB\r\n", which
                ' replaces Cast.
                For i As Integer = 0 To passed.Count - 1
                    If Not passed(i).ToString.EndsWith(vbCrLf) Then
                        passed(i) = passed(i).ToString & vbCrLf
                    End If
                    newCast = newCast + passed(i).ToString()
                Next
                Cast = newCast
            Else
                ' The same joining is used when the main loop alone placed three actors.
                For i As Integer = 0 To passed.Count - 1
                    If Not passed(i).ToString.EndsWith(vbCrLf) Then
                        passed(i) = passed(i).ToString & vbCrLf
                    End If
                    newCast = newCast + passed(i).ToString()
                Next
                Cast = newCast
            End If
        Catch ex As Exception
        End Try
    End Sub


    ''' <summary>
    ''' Returns True if ActorName loosely matches someone already in Actors. Hyphens become spaces,
    ''' and two names equal after lower-casing, dropping spaces and folding á and é count as the
    ''' same, e.g. "Lé-Ba" and "le ba" both become "leba".
    ''' </summary>
    Private Function CheckIfIn(ByVal ActorName As String) As Boolean
        ActorName = ActorName.Replace("-", " ")
        For Each i As Actor In Actors
            Dim NewCastName As String = i.ActorName.Replace("-", " ")
            Dim namecast() As String = NewCastName.Split(" ")
            Dim namematch() As String = ActorName.Split(" ")
            If NewCastName.ToLower.Replace(" ", "").Replace("á", "a").Replace("é", "e") = ActorName.ToLower.Replace(" ", "").Replace("á", "a").Replace("é", "e") Then
                Return True
            Else
                Try
                    ' Otherwise a case-sensitive prefix test on the first two words, with equal
                    ' word counts, can also match, e.g. a candidate "Rob Smi" against a stored
                    ' "Robert Smith".
                    If namecast(0).StartsWith(namematch(0)) AndAlso namecast(1).StartsWith(namematch(1)) OrElse namecast(0).StartsWith(namematch(1)) Then
                        If namecast.Length = namematch.Length Then
                            Return True
                        End If
                    End If
                Catch ex As Exception
                    ' A one-word name makes index 1 throw. This fallback then compares only the
                    ' first words by prefix, together with the word counts.
                    If namecast(0).StartsWith(namematch(0)) AndAlso namecast.Length = namematch.Length Then
                        Return True
                    End If
                End Try
            End If
        Next
        Return False
    End Function

    ''' <summary>
    ''' Applies the same loose comparison to the actors of FilmArr. Here the two-word prefix test
    ''' runs only when the candidate has exactly two words; any other length compares the first word
    ''' by prefix and the word counts.
    ''' </summary>
    Private Function CheckIfIn(ByVal FilmArr As Film, ByVal Actor As Actor) As Boolean
        For Each i As Actor In FilmArr.Actors
            Dim NewCastName As String = i.ActorName.Replace("-", " ")
            Dim NewActorName As String = Actor.ActorName.Replace("-", " ")
            Dim namecast() As String = NewCastName.Split(" ")
            Dim nameactor() As String = NewActorName.Split(" ")
            If NewCastName.ToLower.Replace(" ", "").Replace("á", "a").Replace("é", "e") = NewActorName.ToLower.Replace(" ", "").Replace("á", "a").Replace("é", "e") Then
                Return True
            Else
                Try
                    If nameactor.Length = 2 Then
                        If (namecast(0).StartsWith(nameactor(0)) AndAlso namecast(1).StartsWith(nameactor(1))) OrElse namecast(0).StartsWith(nameactor(1)) Then
                            If namecast.Length = nameactor.Length Then
                                Return True
                            End If
                        End If
                    Else
                        If namecast(0).StartsWith(nameactor(0)) AndAlso namecast.Length = nameactor.Length Then
                            Return True
                        End If
                    End If
                Catch ex As Exception
                    If namecast(0).StartsWith(nameactor(0)) AndAlso namecast.Length = nameactor.Length Then
                        Return True
                    End If
                End Try

            End If
        Next
        Return False
    End Function

    ''' <summary>
    ''' True only when the name, bio and picture and the first four known-for pictures and titles
    ''' are all non-empty. The count check comes first so the index reads stay in range, and a
    ''' Nothing entry ends in the Catch as False.
    ''' </summary>
    Private Function CheckIfActorFull(ByVal Actor As Actor) As Boolean
        Try
            If Actor.ActorKnownTxt.Count < 4 OrElse Actor.ActorKnown.Count < 4 Then Return False
            If Not String.IsNullOrEmpty(Actor.ActorName) AndAlso Not String.IsNullOrEmpty(Actor.ActorBio) AndAlso Not String.IsNullOrEmpty(Actor.ActorPic) AndAlso Not String.IsNullOrEmpty(Actor.ActorKnown(0).ToString) AndAlso Not String.IsNullOrEmpty(Actor.ActorKnown(1).ToString) AndAlso Not String.IsNullOrEmpty(Actor.ActorKnown(2).ToString) AndAlso Not String.IsNullOrEmpty(Actor.ActorKnown(3).ToString) AndAlso Not String.IsNullOrEmpty(Actor.ActorKnownTxt(0).ToString) AndAlso Not String.IsNullOrEmpty(Actor.ActorKnownTxt(1).ToString) AndAlso Not String.IsNullOrEmpty(Actor.ActorKnownTxt(2).ToString) AndAlso Not String.IsNullOrEmpty(Actor.ActorKnownTxt(3).ToString) Then Return True
        Catch ex As Exception
            Return False
        End Try
        Return False
    End Function

    ''' <summary>
    ''' Reports whether the page contains an IMDb link and, if so, stores the extracted path in
    ''' _NameUrl, which the caller must read straight after.
    ''' </summary>
    Private Function CastWeb1FindLink(ByVal UrlContent As String) As Boolean
        If UrlContent.Contains("http://www.imdb.com") Then
            _NameUrl = FindNameInGoogle(UrlContent)
            Return True
        End If
        Return False
    End Function

    Private Function CastFindName(ByVal Name As String) As String
        Dim WebSource As String = String.Empty
        Dim name1 As String = ReplaceSymbolsAndFixName(Name)
        If Not FindUtils.IsGoogleDead Then 'Try google search
            Dim urlGoogle As String = "https://www.google.com/search?hl=iw&q="
            Dim urlEndGoogle As String = "+www.imdb&meta="
            WebSource = FindUtils.GetHtml(urlGoogle & name1 & urlEndGoogle)
            If CastWeb1FindLink(WebSource) AndAlso Not String.IsNullOrEmpty(_NameUrl) Then
                Return "http://www.imdb.com" & _NameUrl
            Else
                Return String.Empty
            End If
        Else
            Dim urlWeb As String = "http://www.imdb.com/find?q="
            Dim urlEndWeb As String = "&s=nm"
            WebSource = FindUtils.GetHtml(urlWeb & name1 & urlEndWeb)
            ' Cuts the page down to the Names section. If that heading is missing, IndexOf returns
            ' -1 and Remove throws to the caller, where SearchFilm's Catch leaves namecast empty.
            WebSource = WebSource.Remove(0, WebSource.IndexOf(">Names</h"))
            Return CastImdbFindLink(WebSource, Name)
        End If
    End Function

    ''' <summary>
    ''' Returns the first result whose link text equals the wanted name once both go through
    ''' FindUtils.CleanName. The captured link is the relative /name/nm.../ path, so the site root
    ''' is prefixed.
    ''' </summary>
    Private Function CastImdbFindLink(ByVal WebSource As String, ByVal CastName As String) As String
        Dim Regex As New Regex("text.*?(?<Link>/name/nm.*?/).*?>(?<Name>.*?)<", RegexOptions.IgnoreCase Or RegexOptions.Compiled)
        Dim matches As MatchCollection = Regex.Matches(WebSource)
        For Each Match As Match In matches
            If FindUtils.CleanName(Match.Groups("Name").ToString) = FindUtils.CleanName(CastName) Then
                Return "http://www.imdb.com" & Match.Groups("Link").ToString
            End If
        Next
        Return String.Empty
    End Function

    ''' <summary>
    ''' Drops everything before the first IMDb URL, then takes Finds.Find's result with "/n" and
    ''' "&amp;amp;" as arguments. If that result contains "maindetails", it searches again with
    ''' "maindetails" instead. When no IMDb URL is present, the Remove throws and the whole page is
    ''' searched.
    ''' </summary>
    Private Function FindNameInGoogle(ByRef WebSource As String) As String
        Dim CastGooglePage As String = ""
        Try
            WebSource = WebSource.Remove(0, WebSource.IndexOf("http://www.imdb.com"))
        Catch ex As Exception
        End Try
        CastGooglePage = Finds.Find(WebSource, "http://www.imdb.com", "/n", "&amp;", 0, 0, 0)
        If CastGooglePage.Contains("maindetails") Then CastGooglePage = Finds.Find(WebSource, "http://www.imdb.com", "/n", "maindetails", 0, 0, 0)
        Return CastGooglePage
    End Function

#Region "CastPic From Google"
    ''' <summary>
    ''' Runs up to two Google image searches for the quoted name, first with "+Actor" added and then
    ''' as an intitle query. It returns the first picture that passes every filter and whose title
    ''' or info text names the actor, or an empty string if none does.
    ''' </summary>
    Private Function FindPicInGoogle(ByVal Actor As String) As String
        Dim url As String = "http://images.google.com/images?hl=en&source=hp&q="
        Dim GoogleSource As String = ""
        Dim results As New ArrayList
        Try
            Actor = Actor.Replace("Jamie Seymour", "Dr Jamie Seymour")
            ' Actor1 is the space-separated form used for comparisons, with any trailing
            ' non-breaking space (Chr(160)) removed. Actor becomes the plus-joined form used in
            ' the query string.
            Dim Actor1 As String = Actor.Replace("+", " ").TrimEnd(Chr(160))
            Actor = Actor.Replace(" ", "+")
            For i As Integer = 1 To 2
                url = "http://images.google.com/images?hl=en&source=hp&q="
                Select Case i
                    Case 1
                        GoogleSource = FindUtils.GetSource(url & ControlChars.Quote & Actor & ControlChars.Quote & "+Actor&tbm=isch")
                    Case 2
                        GoogleSource = FindUtils.GetSource(url & "intitle%3A" & ControlChars.Quote & Actor & ControlChars.Quote & "&tbm=isch")
                End Select
                results = FindUtils.GetGooglePhotos(GoogleSource)
                Try
                    For j As Integer = 0 To results.Count - 1
                        Dim Pic As String = String.Empty, Height As String, Width As String, Title As String = String.Empty, Info As String = String.Empty
                        Pic = CType(results.Item(j), FindUtils.PhotoResult).Pic
                        Pic = Pic.Replace("&amp;", "")
                        Height = CType(results.Item(j), FindUtils.PhotoResult).Height
                        Width = CType(results.Item(j), FindUtils.PhotoResult).Width
                        Title = CType(results.Item(j), FindUtils.PhotoResult).Title
                        Info = CType(results.Item(j), FindUtils.PhotoResult).Info
                        ' A result goes on only if Resolutions.CheckCRes accepts its "width
                        ' height" text and the picture URL contains none of the listed substrings.
                        If Resolutions.CheckCRes(Width & " " & Height) AndAlso Not Pic.Contains("photobucket") AndAlso Not Pic.Contains("imagehost") AndAlso Not Pic.Contains("stagevu") AndAlso Not Pic.Contains("oneddl") AndAlso Not Pic.Contains("imageguru") AndAlso Not Pic.Contains("pix2links") AndAlso Not Pic.Contains("intorrents") AndAlso Not Pic.Contains("yukle") AndAlso Not Pic.Contains("pixhost") AndAlso Not Pic.Contains("entertainnow") AndAlso Not Pic.Contains("av-geek") AndAlso Not Pic.Contains("yourprops") AndAlso Not Pic.Contains("disneyinn") AndAlso Not Pic.Contains("aedes") AndAlso Not Pic.Contains("screen") AndAlso Not Pic.Contains("cover") AndAlso Not Pic.Contains("calum-worthy") AndAlso Not Pic.Contains("/0.jpg") AndAlso Not Pic.Contains("rudb") AndAlso Not Pic.Contains("bitbucket") AndAlso Not Pic.Contains("scenereleases") AndAlso Not Pic.Contains("imgobject") AndAlso Not Pic.Contains("postimage") AndAlso Not Pic.Contains("wikimedia") AndAlso Not Pic.Contains("wpcontent") AndAlso Not Pic.Contains("wikia") AndAlso Not Pic.Contains("asset-cache") AndAlso Not Pic.Contains("mytvseriesapp") AndAlso Not Pic.Contains("londonmore") AndAlso Not Pic.Contains("hamsternames.info") AndAlso Not Pic.Contains("horrorphilia") AndAlso Not Pic.Contains("name-is.com") AndAlso Not Pic.Contains("montenegroeraman") AndAlso Not Pic.Contains("wireimage") AndAlso Not Pic.Contains("media.theiapolis") AndAlso Not Pic.Contains("behindthevoiceactors") AndAlso Not Pic.Contains("dvd-copy.com") AndAlso Not Pic.Contains("blogspot") AndAlso Not Pic.Contains("signis.net") AndAlso Not Pic.Contains("stb139.co.jp") AndAlso Not Pic.Contains("barnesAndAlsonoble") AndAlso Not Pic.Contains("facebook.com") AndAlso Not Pic.Contains("mfcreative") AndAlso Not Pic.Contains("corbisimages") AndAlso Not Pic.Contains("bornofhope.com") AndAlso Not Pic.Contains("nab.or.jp") AndAlso Not Pic.Contains("getfreefiles") AndAlso Not Pic.Contains("flash-bang-movie-reviews") AndAlso Not Pic.Contains("ideastap.com") AndAlso Not Pic.Contains("airliners.net") AndAlso Not Pic.Contains("horschamp.qc.ca") AndAlso Not Pic.Contains("cinedica.com") AndAlso Not Pic.Contains("amazon.com") AndAlso Not Pic.Contains("brownsimcocksAndAlsoAndAlsorews") AndAlso Not Pic.Contains("peekyou.com") AndAlso Not Pic.Contains("westendtheatrebookings") AndAlso Not Pic.Contains("stan.be") AndAlso Not Pic.Contains("willowmanagement") AndAlso Not Pic.Contains("plonki.com") AndAlso Not Pic.Contains("filmstarts.de") AndAlso Not Pic.Contains("d-addicts.com") AndAlso Not Pic.Contains("youngactressreviews.org") AndAlso Not Pic.Contains("canoe.ca") AndAlso Not Pic.Contains("probertencyclopaedia.com") AndAlso Not Pic.Contains("vittoriofilmfestival.com") AndAlso Not Pic.Contains("laziowiki.org") AndAlso Not Pic.Contains("wlaciccia.it") AndAlso Not Pic.Contains("askactor.com") AndAlso Not Pic.Contains("multiply.com") AndAlso Not Pic.Contains("celebslists.com") AndAlso Not Pic.Contains("teatro.org") AndAlso Not Pic.Contains("filmfestivals.com") AndAlso Not Pic.Contains("linkedin.com") AndAlso Not Pic.Contains("starsbestpics.com") AndAlso Not Pic.Contains("tnasnc.it") AndAlso Not Pic.Contains("celebgreat.com") AndAlso Not Pic.Contains("video4asian") AndAlso Not Pic.Contains("securitate.org") AndAlso Not Pic.Contains("alexcarrera.com") AndAlso Not Pic.Contains("asianwiki.com") AndAlso Not Pic.Contains("bdbphotos.com") AndAlso Not Pic.Contains("imageshack.us") AndAlso Not Pic.Contains("cinemur.fr") AndAlso Not Pic.Contains("wiki-cine") AndAlso Not Pic.Contains("4ever.eu") AndAlso Not Pic.Contains("cps-static.rovicorp") AndAlso Not Pic.Contains("cinemastore.it") AndAlso Not Pic.Contains("ebayimg.com") AndAlso Not Pic.Contains("http://wiki.") AndAlso Not Pic.Contains("libreriauniversitaria") AndAlso Not Pic.Contains("ancestry.com") AndAlso Not Pic.Contains("pixogs.com") AndAlso Not Pic.Contains("jeevan4u") AndAlso Not Pic.Contains("famesteps.com") Then
                            ' Only URLs ending in .jpg, .png or jpeg and shorter than 150
                            ' characters are considered. Their encoded =, ? and & are then
                            ' decoded.
                            If Pic.ToString.ToLower.EndsWith(".jpg") OrElse Pic.ToString.ToLower.EndsWith(".png") OrElse Pic.ToString.ToLower.EndsWith("jpeg") Then
                                If Pic.Length < 150 Then
                                    Pic = Pic.Replace("%3D", "=").Replace("%3F", "?").Replace("%26", "&")
                                    ' Title and Info get identical cleanup so either can be
                                    ' compared with the name: tags, anything from "(" on, text up
                                    ' to ") ", anything from " ::" on, dots, underscores, commas,
                                    ' semicolons and several site suffixes are all removed.
                                    Title = Title.Replace("<b>", "").Replace("</b>", "")
                                    Info = Info.Replace("<b>", "").Replace("</b>", "")
                                    If Title.Contains("(") Then Title = Title.Substring(0, Title.IndexOf("("))
                                    If Info.Contains("(") Then Info = Info.Substring(0, Info.IndexOf("("))
                                    If Title.Contains(") ") Then
                                        Try
                                            Title = Title.Remove(0, Title.IndexOf(") ") + 2)
                                        Catch ex As Exception
                                        End Try
                                    End If
                                    If Info.Contains(") ") Then
                                        Try
                                            Info = Info.Remove(0, Info.IndexOf(") ") + 2)
                                        Catch ex As Exception
                                        End Try
                                    End If
                                    If Title.Contains(" ::") Then Title = Title.Substring(0, Title.IndexOf(" ::"))
                                    If Info.Contains(" ::") Then Info = Info.Substring(0, Info.IndexOf(" ::"))
                                    Title = Title.Replace(".", " ")
                                    Info = Info.Replace(".", " ")
                                    Title = Title.Replace("   ", " ").Replace("  ", " ")
                                    Info = Info.Replace("   ", " ").Replace("  ", " ")
                                    Title = FindUtils.CleanName(Title)
                                    Info = FindUtils.CleanName(Info)
                                    Title = Title.Replace("<br>", "")
                                    Info = Info.Replace("<br>", "")
                                    Title = Title.Replace(" Pictures", "")
                                    Info = Info.Replace(" Pictures", "")
                                    Title = Title.Replace(" - Telvis.", "")
                                    Info = Info.Replace(" - Telvis.", "")
                                    Title = Title.Replace("filmitalia org - ", "")
                                    Info = Info.Replace("filmitalia org - ", "")
                                    Title = Title.Replace(";", "")
                                    Info = Info.Replace(";", "")
                                    Title = Title.Replace("_", " ")
                                    Info = Info.Replace("_", " ")
                                    Title = Title.Replace(" jpg", "")
                                    Info = Info.Replace(" jpg", "")
                                    Title = Title.Replace(",", "")
                                    Info = Info.Replace(",", "")
                                    Title = Title.Replace(" - Notizie", "")
                                    Info = Info.Replace(" - Notizie", "")
                                    Title = Title.Replace(" | MYmovies", "")
                                    Info = Info.Replace(" | MYmovies", "")
                                    Title = Title.Replace(" - Rotten Tomatoes", "")
                                    Info = Info.Replace(" - Rotten Tomatoes", "")
                                    ' Hyphens are stripped only when the searched name has none,
                                    ' so a hyphenated name can still match.
                                    If Title.ToString.IndexOf("-") <> -1 AndAlso Not Actor1.Contains("-") Then Title = Title.Replace("-", "")
                                    If Info.ToString.IndexOf("-") <> -1 AndAlso Not Actor1.Contains("-") Then Info = Info.Replace("-", "")
                                    Title = Title.Replace(" Bio", "")
                                    Info = Info.Replace(" Bio", "")
                                    Try
                                        ' Drops everything before the first occurrence of the
                                        ' name's first word, e.g. for "Sam Cole" the title "photo
                                        ' of sam cole" becomes "sam cole". A one-word name has no
                                        ' space, so Substring(0, -1) throws and the text is left
                                        ' as it was.
                                        If Title.ToLower.IndexOf(Actor1.ToLower.Substring(0, Actor1.ToLower.IndexOf(" "))) <> -1 Then
                                            Title = Title.Remove(0, Title.ToLower.IndexOf(Actor1.ToLower.Substring(0, Actor1.ToLower.IndexOf(" "))))
                                        End If
                                    Catch ex As Exception
                                    End Try
                                    Try
                                        If Info.ToLower.IndexOf(Actor1.ToLower.Substring(0, Actor1.ToLower.IndexOf(" "))) <> -1 Then
                                            Info = Info.Remove(0, Info.ToLower.IndexOf(Actor1.ToLower.Substring(0, Actor1.ToLower.IndexOf(" "))))
                                        End If
                                    Catch ex As Exception
                                    End Try
                                    ' The picture is returned when FindUtils.AreContains holds in
                                    ' either direction between the name and Title or Info, and
                                    ' Statics.IsImageOK accepts the URL.
                                    If FindUtils.AreContains(Title, Actor1) OrElse FindUtils.AreContains(Actor1, Title) OrElse FindUtils.AreContains(Info, Actor1) OrElse FindUtils.AreContains(Actor1, Info) Then
                                        If Statics.IsImageOK(Pic) Then
                                            Return Pic
                                        End If
                                    End If
                                    ' For two-word names the reversed order is tried as well, e.g.
                                    ' "Sam Cole" becomes "Cole Sam".
                                    If Actor1.Split(" ").Count = 2 Then
                                        Dim reversename As String = Actor1.Split(" ")(1).ToString & " " & Actor1.Split(" ")(0).ToString
                                        If FindUtils.AreContains(Title, reversename) OrElse FindUtils.AreContains(reversename, Title) OrElse FindUtils.AreContains(Info, reversename) OrElse FindUtils.AreContains(reversename, Info) Then
                                            If Statics.IsImageOK(Pic) Then
                                                Return Pic
                                            End If
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    Next
                Catch ex As Exception
                End Try
            Next
        Catch ex As Exception
        End Try
        ' Reached when neither search yields an acceptable picture, or when an exception ends the
        ' search.
        Return String.Empty
    End Function
#End Region

End Class
