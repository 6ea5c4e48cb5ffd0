' Scrapes director, cast, parental rating, country and box-office details out of movie-site HTML
' for the partial FindUtils class. Each public method takes an EnumSource plus the page text,
' picks a source-specific regular expression, and turns the captures into plain strings or, for
' the director, an ArrayList. Cleanup goes through shared helpers such as CleanName, ClearLines,
' RemoveLineFeedsFrom, Find and GetHtml. FindCast also raises AddToActors once per accepted actor
' and prefixes IMDB actor paths with _BaseUrl. FindParentalRating sets _FoundParentalRating when
' it yields a usable rating.
Imports System.Text.RegularExpressions

Partial Public Class FindUtils
    Implements IDisposable

#Region "ImportFromOtherSources"

#Region "Delegates events"
#End Region

#Region "Parameters"

#End Region

#Region "Private Methods"

    ''' <summary>
    ''' Returns a six-item ArrayList in a fixed order: name, link, picture, bio text, an ArrayList
    ''' of known-for pictures and an ArrayList of known-for names. Items stay as empty strings or
    ''' empty lists when nothing is found. For RottenTomatoes and NetFlix, when
    ''' My.Settings.FindDirectorInfo is on, it fetches the director's own page with GetHtml to fill
    ''' the picture, bio and up to four known-for entries.
    ''' </summary>
    Public Function FindDirector(ByVal sfrom As EnumSource, ByVal WebSource As String) As ArrayList

        Dim regExp As Regex
        Dim DirectMatch As Match = Nothing
        Dim FindName As String
        Dim FindLink As String
        Dim FindPics As String
        Dim FindText As String

        Dim FindResult As New ArrayList

        FindName = ""
        FindLink = ""
        FindPics = ""
        FindText = ""

        Dim FindKnownPics As New ArrayList
        Dim FindKnownNames As New ArrayList


        Select Case sfrom
            Case EnumSource.IMDB
                WebSource = ClearLines(WebSource)
                ' The alternation accepts singular or plural Director/Creator headers. Lazy
                ' quantifiers take the first person after the header: Link is the /name path
                ' before the first question mark, and Director is the anchor text that follows.
                regExp = New Regex("(Director:</h|Directors:</h|Creator:</h|Creators:</h).*?(?<Link>\/name.*?)\?.*?\x22>(?<Director>.*?)</", RegexOptions.Compiled Or RegexOptions.IgnoreCase)
                DirectMatch = regExp.Match(WebSource)

            Case EnumSource.NetFlix
                regExp = New Regex("Director.*?(?<Link>http.*?)\x22.*?>(?<Director>.*?)<", RegexOptions.None)
                DirectMatch = regExp.Match(WebSource)

            Case EnumSource.RottenTomatoes
                ' Line feeds are removed first because "." does not cross newlines without
                ' Singleline, so the header and the link must end up on one line.
                WebSource = RemoveLineFeedsFrom(WebSource)
                regExp = New Regex("Directed By:.*?href=\x22(?<Link>.*?)\x22.*?>(?<Director>.*?)</", RegexOptions.None)
                DirectMatch = regExp.Match(WebSource)


        End Select

        ' Rejects an empty capture and the "See more" anchor, which can sit where a name is
        ' expected.
        If DirectMatch.Success AndAlso Not String.IsNullOrEmpty(DirectMatch.Groups("Director").ToString) AndAlso Not DirectMatch.Groups("Director").ToString.Contains("See more") Then

            FindName = DirectMatch.Groups("Director").ToString.Replace("&eacute;", "").Replace(";", "").Replace("</span>", "").Replace("Contact Us", "")
            FindName = FindName.Replace("Advanced Name Search", "")
            FindName = CleanName(FindName)
            ' Only the first tag is cut, from the first "<" through the first ">". For example,
            ' "Jane <b>Doe" gives Remove(5, 7 + 1 - 5), which drops "<b>" and leaves "Jane Doe".
            If FindName.Contains("<") AndAlso FindName.Contains(">") Then
                FindName = FindName.Remove(FindName.IndexOf("<"), FindName.IndexOf(">") + 1 - FindName.IndexOf("<"))
            End If

            Select Case sfrom
                Case EnumSource.IMDB
                    FindLink = DirectMatch.Groups("Link").ToString
                    ' Keeps only the part before any query string, so the stored link is the bare
                    ' /name path.
                    If FindLink.Contains("?") Then
                        FindLink = FindLink.Substring(0, FindLink.IndexOf("?"))
                    End If

                Case EnumSource.RottenTomatoes

                    ' Detail lookups cost an extra page download, so they run only when this
                    ' setting is enabled.
                    If My.Settings.FindDirectorInfo Then

                        Dim DirectLink As String = ""
                        Dim PageHtml As String = ""

                        DirectLink = DirectMatch.Groups("Link").ToString
                        If Not String.IsNullOrEmpty(DirectLink) Then

                            ' The Link capture here is an href relative to the site, so it is
                            ' appended to the site root.
                            PageHtml = GetHtml("https://www.rottentomatoes.com/" & DirectLink)
                            ' Collapses double spaces and strips line breaks and tabs, so the
                            ' following single-line patterns can span the whole page.
                            PageHtml = PageHtml.Replace("  ", "").Replace(vbLf, "").Replace(vbCr, "").Replace(vbTab, "")

                            ' Pic is the first image after celebPhotoCol. Because ".*Bio:" is
                            ' greedy, the bio starts at the last "Bio:" that still has a "</table"
                            ' after it.
                            regExp = New Regex("celebPhotoCol.*?src=\x22(?<Pic>.*?)\x22.*Bio:(?<Bio>.*?)</table", RegexOptions.Compiled Or RegexOptions.IgnoreCase)
                            DirectMatch = regExp.Match(PageHtml)

                            If DirectMatch.Success Then

                                FindPics = DirectMatch.Groups("Pic").ToString

                                ' TEXT
                                Dim BioText As String = DirectMatch.Groups("Bio").ToString

                                If Not String.IsNullOrEmpty(BioText) Then
                                    ' Drops any leading text before the first tag, so the loop
                                    ' below starts on markup.
                                    BioText = BioText.Remove(0, BioText.IndexOf("<"))
                                    ' Strips every complete tag, one "<...>" pair per pass. It
                                    ' stops when no "<" remains or the remaining "<" has no ">"
                                    ' after it. For example, "a<b>c</b>" becomes "ac".
                                    While BioText.IndexOf("<") <> -1 AndAlso BioText.IndexOf(">", BioText.IndexOf("<")) <> -1
                                        BioText = BioText.Remove(BioText.IndexOf("<"), BioText.IndexOf(">", BioText.IndexOf("<")) + 1 - BioText.IndexOf("<"))
                                    End While
                                    BioText = CleanName(BioText)
                                    ' Each TrimStart removes only a leading run of one character,
                                    ' in this order: CR, tab, LF, CR, space. A space that comes
                                    ' before a line break therefore stays in front of it.
                                    BioText = BioText.TrimStart(Chr(13)).TrimStart(Chr(9)).TrimStart(Chr(10)).TrimStart(Chr(13)).TrimStart(Chr(32))
                                    BioText = BioText.Replace("&hellip;", "...")
                                    FindText = BioText
                                End If


                                ' Failures while reading known-for entries are swallowed, so the
                                ' name, picture and bio found above are still returned.
                                Try


                                    ' Each list item image yields its URL (KnownPic) and its alt
                                    ' text (KnownName).
                                    regExp = New Regex("li>.*?img src=\x22(?<KnownPic>.*?)\x22 alt=\x22(?<KnownName>.*?)\x22/", RegexOptions.Compiled Or RegexOptions.IgnoreCase)
                                    Dim DirectKnown As MatchCollection = regExp.Matches(PageHtml)

                                    For I As Integer = 0 To DirectKnown.Count - 1
                                        DirectMatch = DirectKnown(I)

                                        FindKnownPics.Add(DirectMatch.Groups("KnownPic").ToString)
                                        FindKnownNames.Add(CleanName(DirectMatch.Groups("KnownName").ToString))

                                        ' Pictures and names are added in pairs, so their indexes
                                        ' line up. The list is capped at four entries.
                                        If FindKnownPics.Count = 4 Then Exit For
                                    Next


                                Catch ex As Exception

                                End Try

                            End If
                        End If
                    End If

                ' The NetFlix pattern requires the link to start with http, so the captured URL is
                ' fetched as is, without a root prefix.
                Case EnumSource.NetFlix

                    If My.Settings.FindDirectorInfo Then

                        Dim DirectLink As String = ""
                        Dim PageHtml As String = ""

                        DirectLink = DirectMatch.Groups("Link").ToString
                        If Not String.IsNullOrEmpty(DirectLink) Then

                            PageHtml = GetHtml(DirectLink)
                            PageHtml = PageHtml.Replace("  ", "").Replace(vbLf, "").Replace(vbCr, "").Replace(vbTab, "")

                            ' The character class [s|d] matches "s", "|" or "d", so the bio ends
                            ' at the first closing tag starting with one of those characters.
                            regExp = New Regex("class=\x22headShot.*?(?<Pic>http.*?)\x22.*?bioText\x22>(?<Bio>.*?)</[s|d]", RegexOptions.Compiled Or RegexOptions.IgnoreCase)
                            DirectMatch = regExp.Match(PageHtml)

                            If DirectMatch.Success Then

                                FindPics = DirectMatch.Groups("Pic").ToString

                                ' TEXT
                                Dim BioText As String = DirectMatch.Groups("Bio").ToString

                                ' Unlike the RottenTomatoes branch, leading text before the first
                                ' tag is kept here.
                                If Not String.IsNullOrEmpty(BioText) Then

                                    While BioText.IndexOf("<") <> -1 AndAlso BioText.IndexOf(">", BioText.IndexOf("<")) <> -1
                                        BioText = BioText.Remove(BioText.IndexOf("<"), BioText.IndexOf(">", BioText.IndexOf("<")) + 1 - BioText.IndexOf("<"))
                                    End While

                                    BioText = CleanName(BioText)
                                    BioText = BioText.TrimStart(Chr(13)).TrimStart(Chr(9)).TrimStart(Chr(10)).TrimStart(Chr(13)).TrimStart(Chr(32))
                                    FindText = BioText
                                End If

                                Try

                                    ' Only images whose URL contains "boxshots" and ends in jpg
                                    ' count as known-for works.
                                    regExp = New Regex("data-src.*?(?<KnownPic>http.*?boxshots.*?jpg).*?alt=\x22(?<KnownName>.*?)\x22", RegexOptions.Compiled Or RegexOptions.IgnoreCase)
                                    Dim DirectKnown As MatchCollection = regExp.Matches(PageHtml)

                                    For I As Integer = 0 To DirectKnown.Count - 1
                                        DirectMatch = DirectKnown(I)

                                        FindKnownPics.Add(DirectMatch.Groups("KnownPic").ToString)
                                        FindKnownNames.Add(CleanName(DirectMatch.Groups("KnownName").ToString))

                                        If FindKnownPics.Count = 4 Then Exit For
                                    Next


                                Catch ex As Exception

                                End Try


                            End If
                        End If
                    End If

            End Select

        End If

        ' Callers read the results by position, so this order and the two trailing lists must stay
        ' fixed.
        FindResult.Add(FindName)
        FindResult.Add(FindLink)
        FindResult.Add(FindPics)
        FindResult.Add(FindText)

        FindResult.Add(FindKnownPics)
        FindResult.Add(FindKnownNames)

        Return FindResult
    End Function

    ''' <summary>
    ''' Returns lines of the form "Actor - Role", one per actor, and raises AddToActors for each
    ''' accepted entry with its link or picture URL. The result is empty when nothing is accepted or
    ''' when the text exceeds 200 characters. Allocine and RottenTomatoes are handed to their own
    ''' helpers. IsOnlyCastWithPics changes only the IMDB path: true walks regex matches that carry
    ''' an image, false scans the text three times with Find.
    ''' </summary>
    Public Function FindCast(ByVal sfrom As EnumSource, ByVal WebSource As String, Optional ByVal IsOnlyCastWithPics As Boolean = True) As String

        Dim CastMatch As Match = Nothing
        Dim CastMatches As MatchCollection = Nothing
        Dim regExp As Regex
        Dim Actor As String
        Dim Acting As String = String.Empty
        Dim ActorLink As String = String.Empty
        Dim Cast As String = String.Empty
        Dim ActorLinks As New ArrayList


        Select Case sfrom

            Case EnumSource.IMDB

                Try
                    ' Moves the page start to the cast section so later patterns cannot match
                    ' earlier parts of the page. The Try swallows errors raised while cutting.
                    If WebSource.Contains("cast.gif") Then
                        ' we isolate the content
                        WebSource = WebSource.Remove(0, WebSource.IndexOf("cast.gif"))
                    Else
                        ' AndAlso binds tighter than OrElse. The page is cut at ">cast<" when that
                        ' marker exists and either comes before "if you enjoyed this title" or
                        ' that phrase is absent. Otherwise the method returns empty.
                        If WebSource.ToLower.IndexOf(">cast<") <> -1 AndAlso WebSource.ToLower.IndexOf(">cast<") < WebSource.ToLower.IndexOf("if you enjoyed this title") _
                         OrElse WebSource.ToLower.IndexOf("if you enjoyed this title") = -1 AndAlso WebSource.ToLower.IndexOf(">cast<") <> -1 Then
                            WebSource = WebSource.Remove(0, WebSource.ToLower.IndexOf(">cast<"))
                        Else
                            Return String.Empty
                        End If
                    End If

                Catch
                End Try

                ' Each match takes the alt text as the actor, a loadlate .jpg or .png image, the
                ' link before "?", and everything up to the row end "/tr" as raw role text.
                regExp = New Regex("alt=\x22(?<Actor>.*?)\x22.*loadlate=\x22(?<Pic>.*(.jpg|.png)).*[\s\S]*?href=\x22(?<Link>.*?)\?(?<Acting>[\s\S]*?/tr)", _
                                                    RegexOptions.Compiled Or RegexOptions.IgnoreCase)
                CastMatches = regExp.Matches(WebSource)


            Case EnumSource.Allocine
                Return GetAllocineCast(WebSource)

            Case EnumSource.HanCinema
                ' We will search for names with correspondins pic available ( & text )
                regExp = New Regex("(?<Link>http://pho.*?.jpg).*?alt=\x22(?<Actor>.*?) \(.*?As<br>(?<Acting>.*?)<", _
                                    RegexOptions.Compiled Or RegexOptions.IgnoreCase)
                ' First tries entries that have a photo, a name and an "As" role. With fewer than
                ' three hits, it retries without the role, which leaves Acting empty in every
                ' match.
                CastMatches = regExp.Matches(WebSource)

                ' We will search for names with correspondins pic available ( no text )
                If CastMatches.Count < 3 Then
                    regExp = New Regex("(?<Link>http://pho.*?.jpg).*?alt=\x22(?<Actor>.*?) \(", _
                                        RegexOptions.Compiled Or RegexOptions.IgnoreCase)
                    CastMatches = regExp.Matches(WebSource)
                End If

            Case EnumSource.MyMovies
                ' Cuts the page at "Filmmakers" so crew photos further down are not taken as cast.
                If WebSource.Contains("Filmmakers") Then
                    WebSource = WebSource.Substring(0, WebSource.IndexOf("Filmmakers"))
                End If

                regExp = New Regex("(?<Link>http://pad.*jpg?)\x22.*?alt=\x22(?<Actor>.*?)\x22[\s\S]*?bold.*?>(?<Acting>.*?)<", RegexOptions.Compiled Or RegexOptions.IgnoreCase)
                CastMatches = regExp.Matches(WebSource)

            Case EnumSource.RottenTomatoes
                Return GetRottenCast(WebSource)

            Case EnumSource.Cinemagia
                regExp = New Regex("(?<Link>http://static.cinemagia.ro/img/resize/db/actor/.*?jpg?)\x22 alt=\x22(?<Actor>.*?)\x22.*?block\x22>(?<Acting>.*?)<", RegexOptions.Compiled Or RegexOptions.IgnoreCase Or RegexOptions.Multiline)
                CastMatches = regExp.Matches(WebSource)

        End Select

        ' When IsOnlyCastWithPics is False, processing continues even with no matches, because the
        ' IMDB text scan does not use CastMatches.
        If CastMatches.Count > 0 OrElse Not IsOnlyCastWithPics Then


            Select Case sfrom

                Case EnumSource.IMDB

                    If IsOnlyCastWithPics Then
                        For i As Integer = 0 To CastMatches.Count - 1
                            CastMatch = CastMatches(i)
                            Actor = String.Empty
                            Acting = String.Empty
                            ActorLink = String.Empty
                            Actor = CastMatch.Groups("Actor").ToString
                            ActorLink = CastMatch.Groups("Link").ToString

                            Try
                                ' Drops everything from the last slash. For example, "/name/x/"
                                ' becomes "/name/x". A link with no slash raises and keeps its
                                ' value.
                                ActorLink = ActorLink.Substring(0, ActorLink.LastIndexOf("/"))
                            Catch ex As Exception

                            End Try


                            Acting = CastMatch.Groups("Acting").ToString

                            If Not String.IsNullOrEmpty(Acting) Then
                                ' Role text is pulled from the row by the Find helper. Double
                                ' spaces, outer spaces and line feeds are then removed.
                                Acting = Find(Acting, "<div>", ">", "</", "</t>", "", False, 0, 1, 2)
                                Acting = Acting.Replace("  ", "").TrimStart(Chr(32)).TrimEnd(Chr(32)).Replace(vbLf, "")
                                ' Removes everything up to the first ">" that is left over from an
                                ' anchor around the role.
                                If Acting.Contains(">") Then Acting = Acting.Remove(0, Acting.IndexOf(">") + 1)
                                Actor = CleanName(Actor)
                                Acting = CleanName(Acting.Replace("(archive footage)", ""))

                                ' Skips empty values and alt texts that are known not to be actor
                                ' names.
                                If Not String.IsNullOrEmpty(Actor) AndAlso Not String.IsNullOrEmpty(Acting) AndAlso Actor <> "RSS Feeds" AndAlso Actor <> "advertisement" Then
                                    Cast += (Actor & " - " & Acting & vbCrLf)
                                    If Not String.IsNullOrEmpty(ActorLink) Then
                                        ' An entry is added to ActorLinks even when the link is
                                        ' empty, so its count equals the number of accepted
                                        ' actors. The loop below stops at three.
                                        ActorLinks.Add(_BaseUrl & ActorLink)
                                        RaiseEvent AddToActors(Actor & " - " & Acting, _BaseUrl & ActorLink)
                                    Else
                                        ActorLinks.Add("")
                                        RaiseEvent AddToActors(Actor & " - " & Acting, "")

                                    End If

                                End If
                                If ActorLinks.Count = 3 Then Exit For

                            End If
                        Next
                    Else
                        ' The text scan runs exactly three times. Each pass cuts consumed text off
                        ' the front of WebSource, so the next pass reaches the next actor.
                        For i As Integer = 1 To 3
                            Acting = String.Empty
                            Actor = String.Empty
                            ActorLink = String.Empty
                            ' When no alt text is found, the page is advanced to the next "/name
                            ' link, and the name is read from that anchor's text instead.
                            Actor = Find(WebSource, "alt=", "=", Chr(34) & " ", "</td>", "", False, 0, 2, 0)
                            If String.IsNullOrEmpty(Actor) Then
                                Try
                                    WebSource = WebSource.Remove(0, WebSource.ToLower.IndexOf(Chr(34) & "/name") + 5)
                                    WebSource = WebSource.Remove(0, WebSource.ToLower.IndexOf("</a") - 20)

                                Catch ex As Exception

                                End Try
                                Actor = Find(WebSource, Chr(34) & "/name", ">", "<", "</td>", "", False, 0, 1, 0)
                            End If

                            Acting = Find(WebSource, "<div>", ">", "</", "</t>", "", False, 0, 1, 2)
                            Acting = Acting.Replace("  ", "").TrimStart(Chr(32)).TrimEnd(Chr(32)).Replace(vbLf, "")

                            ' Advances past the current alt attribute so the next pass does not
                            ' find it again.
                            WebSource = WebSource.Remove(0, WebSource.IndexOf("alt=") + 5)

                            ActorLink = Find(WebSource, "/name/", "/name", Chr(34), "</td>", "", False, 0, 0, 0)
                            Try
                                If ActorLink.Contains("/") Then ActorLink = ActorLink.Substring(0, ActorLink.LastIndexOf("/"))
                            Catch ex As Exception

                            End Try


                            ' A ">" in the role means it came from a character link. The anchor
                            ' prefix is dropped and the page is advanced past "/character".
                            If Acting.Contains(">") Then
                                Acting = Acting.Remove(0, Acting.IndexOf(">") + 1)
                                WebSource = WebSource.Remove(0, WebSource.IndexOf("/character") + 2)
                            End If

                            WebSource = WebSource.Remove(0, WebSource.IndexOf("</div>") + 2)

                            Actor = CleanName(Actor)
                            Acting = CleanName(Acting.Replace("(archive footage)", ""))
                            ' Unlike the picture path, an entry is accepted here even when its
                            ' role is empty.
                            If Not String.IsNullOrEmpty(Actor) AndAlso Actor <> "RSS Feeds" AndAlso Actor <> "advertisement" Then
                                Cast += (Actor & " - " & Acting & vbCrLf)
                                If Not String.IsNullOrEmpty(ActorLink) Then
                                    RaiseEvent AddToActors(Actor & " - " & Acting, _BaseUrl & ActorLink)
                                Else
                                    ' To prevent name and comments displayed as a link
                                    If Actor.Length < 25 Then
                                        RaiseEvent AddToActors(Actor & " - " & Acting, "")
                                    End If
                                End If
                            End If

                        Next
                    End If

                ' The condition reduces to a non-empty actor whose link lacks "no-profile",
                ' because its first half implies its second half.
                Case EnumSource.HanCinema

                    For i As Integer = 0 To CastMatches.Count - 1
                        CastMatch = CastMatches(i)

                        If Not String.IsNullOrEmpty(CastMatch.Groups("Actor").ToString) AndAlso _
                        Not String.IsNullOrEmpty(CastMatch.Groups("Acting").ToString) AndAlso _
                        Not CastMatch.Groups("Link").ToString.Contains("no-profile") OrElse _
                        Not String.IsNullOrEmpty(CastMatch.Groups("Actor").ToString) AndAlso _
                               Not CastMatch.Groups("Link").ToString.Contains("no-profile") Then

                            ' Acting is empty when the fallback pattern without roles was used, so
                            ' only the name is written.
                            If CastMatch.Groups("Acting").ToString = "" Then
                                Cast += CastMatch.Groups("Actor").ToString & vbCrLf
                            Else
                                Cast += CastMatch.Groups("Actor").ToString & " - " & CastMatch.Groups("Acting").ToString & vbCrLf
                            End If

                            If Not String.IsNullOrEmpty(CastMatch.Groups("Link").ToString) Then
                                ActorLinks.Add(CastMatch.Groups("Link").ToString)
                                RaiseEvent AddToActors(CastMatch.Groups("Actor").ToString & " - " & CastMatch.Groups("Acting").ToString, CastMatch.Groups("Link").ToString)
                            Else
                                ActorLinks.Add("")
                                RaiseEvent AddToActors(CastMatch.Groups("Actor").ToString & " - " & CastMatch.Groups("Acting").ToString, "")

                            End If
                        End If
                        If ActorLinks.Count = 3 Then Exit For
                    Next

                Case EnumSource.MyMovies
                    ' The loop starts at 1, so the first match is always ignored.
                    For i As Integer = 1 To CastMatches.Count - 1
                        CastMatch = CastMatches(i)

                        If Not String.IsNullOrEmpty(CastMatch.Groups("Actor").ToString) AndAlso _
                        Not String.IsNullOrEmpty(CastMatch.Groups("Acting").ToString) AndAlso _
                        Not CastMatch.Groups("Link").ToString.Contains("star_big") Then
                            Cast += CastMatch.Groups("Actor").ToString & " - " & CastMatch.Groups("Acting").ToString & vbCrLf
                            If Not String.IsNullOrEmpty(CastMatch.Groups("Link").ToString) Then
                                ActorLinks.Add(CastMatch.Groups("Link").ToString)
                                RaiseEvent AddToActors(CastMatch.Groups("Actor").ToString & " - " & CastMatch.Groups("Acting").ToString, CastMatch.Groups("Link").ToString)
                            Else
                                ActorLinks.Add("")
                                RaiseEvent AddToActors(CastMatch.Groups("Actor").ToString & " - " & CastMatch.Groups("Acting").ToString, "")

                            End If
                        End If

                        If ActorLinks.Count = 3 Then Exit For
                    Next

                Case EnumSource.Cinemagia
                    ' A separate counter stops the loop at three accepted actors, because this
                    ' branch does not fill ActorLinks.
                    Dim Count As Integer = 0
                    For i As Integer = 0 To CastMatches.Count - 1
                        ' A failing entry is skipped and not counted.
                        Try

                            CastMatch = CastMatches(i)
                            Acting = CastMatch.Groups("Acting").ToString
                            Actor = CastMatch.Groups("Actor").ToString
                            Acting = CleanName(Acting)
                            Actor = CleanName(Actor)

                            Cast += Actor & " - " & Acting & vbCrLf
                            ' Replacing "_xs." with "." in the image URL changes the file name the
                            ' event receives.
                            RaiseEvent AddToActors(Actor & " - " & Acting, CastMatch.Groups("Link").ToString.Replace("_xs.", "."))
                            Count += 1
                            If Count = 3 Then Exit For

                        Catch ex As Exception

                        End Try

                    Next

            End Select


            ' The text is returned only when it is 1 to 200 characters long. For example, three
            ' lines of 70 characters each total 210, and the method returns empty.
            If Cast.Length > 0 AndAlso Cast.Length <= 200 Then

                ' CleanName runs on the whole text only when no parenthesis is present.
                If Not Cast.Contains("(") Then Cast = CleanName(Cast)
                Cast = Cast.Replace(Chr(34), "")
                ' "quot;" must be replaced before all semicolons are removed on the next line.
                ' Otherwise a bare "quot" would remain.
                Cast = Cast.Replace("quot;", " ")
                Cast = Cast.Replace(";", "")
                Cast = Cast.Replace("#xF1", "n")
                Cast = Cast.Replace("#xE9", "e")
                Cast = Cast.Replace("#x27", "'")
                Cast = Cast.Replace("#x22", "'")
                Cast = Cast.Replace("&#xE7", "")
                Return Cast
            Else
                Return String.Empty

            End If

        Else
            Return String.Empty
        End If
    End Function

    ''' <summary>
    ''' For IMDB, scans every certificate entry and keeps the largest number found, with letter
    ''' ratings stored as a fallback. Other sources read a single match, and Amazon is delegated.
    ''' When the result is non-empty, not "-1" and does not contain "NR", _FoundParentalRating is
    ''' set to True. A "-1" result is returned as "".
    ''' </summary>
    Public Function FindParentalRating(ByVal sfrom As EnumSource, ByVal WebSource As String) As String

        Dim match As Match = Nothing
        Dim matches As MatchCollection = Nothing
        Dim regExp As Regex
        Dim ParentalTempo As String = String.Empty
        Dim TempParental As Integer = -1
        Dim ParentalBackup As String = String.Empty

        Select Case sfrom

            Case EnumSource.IMDB
                ' Parental is the text after the first colon following "certificates", up to the
                ' next "<".
                regExp = New Regex("certificates.*?>.*?:(?<Parental>.*?)<", RegexOptions.Compiled Or RegexOptions.IgnoreCase)
                matches = regExp.Matches(WebSource)

                Dim limiteInferieure As Integer = 0
                Dim PasseReels As Boolean = True

                Try

                    For i As Integer = 0 To matches.Count - 1

                        match = matches(i)
                        Dim number As String = String.Empty
                        Dim parental As String = match.Groups("Parental").ToString
                        ' All digits in the value are joined into number. For example, "PG-13"
                        ' gives "13" and "16" gives "16".
                        For Each c As Char In parental

                            If Char.IsDigit(c) Then
                                number &= c
                            Else

                                ' The check runs on each non-digit character. Because of
                                ' PasseReels, only the first PG, TV-MA or M value becomes the
                                ' fallback, while a later "G" can still replace it.
                                If (PasseReels AndAlso (match.Groups("Parental").ToString = "PG" OrElse match.Groups("Parental").ToString = "TV-MA" OrElse match.Groups("Parental").ToString = "M") OrElse
                                    match.Groups("Parental").ToString = "G") Then
                                    If match.Groups("Parental").ToString = "PG" Then
                                        ParentalBackup = match.Groups("Parental").ToString
                                    ElseIf match.Groups("Parental").ToString = "TV-MA" Then
                                        ParentalBackup = "R"
                                    ElseIf match.Groups("Parental").ToString = "M" Then
                                        ParentalBackup = "M"
                                    ElseIf match.Groups("Parental").ToString = "G" Then
                                        ParentalBackup = "G"
                                    End If

                                    PasseReels = False
                                End If

                            End If
                        Next


                        Try
                            ' "T" is forced to "0" and "G" to "1", so these letters still compete
                            ' as numbers against real ages.
                            If match.Groups("Parental").ToString = "T" Then
                                number = "0" ' So that it is not taken into account because we can assume it is not the correct parental advice
                            End If
                            If match.Groups("Parental").ToString = "G" Then
                                number = "1"
                            End If
                            If number.Length <> 0 Then
                                ' CInt failing on an over-long digit string is caught by the
                                ' surrounding Try, and that entry is skipped. Across entries only
                                ' the maximum is kept: "16" then "12" leaves 16.
                                limiteInferieure = CInt(number)
                                If limiteInferieure > TempParental Then
                                    TempParental = limiteInferieure
                                End If

                            End If
                        Catch ex As Exception
                        End Try

                    Next

                Catch ex As Exception
                End Try


                ' Values above 70 keep their first two digits. For example, 180 becomes 18, and
                ' 1216 becomes 12.
                If TempParental > 70 Then TempParental = CInt(TempParental.ToString.Substring(0, 2))
                ' The value stays "-1" when no entry produced a number.
                ParentalTempo = TempParental.ToString


            Case EnumSource.DvdVerdict
                regExp = New Regex("Rated (?<Parental>.*)<", System.Text.RegularExpressions.RegexOptions.IgnoreCase Or System.Text.RegularExpressions.RegexOptions.Compiled)
                match = regExp.Match(WebSource)

            Case EnumSource.Amazon
                Return GetAmazonParental(WebSource)

            Case EnumSource.Kinopoisk
                regExp = New Regex("mpaa.(?<Parental>.*)\.gif", System.Text.RegularExpressions.RegexOptions.IgnoreCase Or System.Text.RegularExpressions.RegexOptions.Compiled)
                match = regExp.Match(WebSource)

            Case EnumSource.NetFlix
                regExp = New Regex("value rating-(?<Parental>.*?)\x22.*?Des.*?>(?<Description>.*?)</", RegexOptions.Compiled Or RegexOptions.IgnoreCase)
                match = regExp.Match(WebSource)

        End Select

        ' For IMDB, matches is set even with zero hits, so this block always runs for that source.
        If (Not IsNothing(match) AndAlso match.Success) OrElse Not IsNothing(matches) Then

            Select Case sfrom

                Case EnumSource.IMDB
                    ParentalTempo = GetParentalString(ParentalTempo)
                    ' The converted value is kept when it is non-empty and either is not "-1" or
                    ' no fallback exists. Otherwise the fallback letter rating replaces it, even
                    ' when that fallback is empty.
                    If Not String.IsNullOrEmpty(ParentalTempo) AndAlso (Not ParentalTempo.Equals("-1") OrElse String.IsNullOrEmpty(ParentalBackup)) Then

                    Else
                        ParentalTempo = ParentalBackup
                    End If

                Case EnumSource.DvdVerdict, EnumSource.Kinopoisk

                    ParentalTempo = match.Groups("Parental").ToString.Replace("<span>", "").Replace("</span>", "")

                Case EnumSource.NetFlix
                    ' NetFlix returns the rating and its description joined as "rating -
                    ' description".
                    ParentalTempo = match.Groups("Parental").ToString.Replace("<span>", "").Replace("</span>", "") & " - " & match.Groups("Description").ToString.Replace("<span>", "").Replace("</span>", "")

            End Select

            ' The flag is only ever set to True here. This method never resets it.
            If Not String.IsNullOrEmpty(ParentalTempo) AndAlso Not ParentalTempo.Equals("-1") AndAlso Not ParentalTempo.Contains("NR") Then _FoundParentalRating = True

            If ParentalTempo.Equals("-1") Then ParentalTempo = ""
            Return ParentalTempo
        Else
            Return String.Empty
        End If

    End Function

    ''' <summary>
    ''' Returns the country name for IMDB or FilmAffinity, or an empty string when none is found.
    ''' </summary>
    Public Function FindCountry(ByVal sfrom As EnumSource, ByVal WebSource As String) As String

        Dim match As Match = Nothing
        Dim matches As MatchCollection = Nothing
        Dim regExp As Regex

        Select Case sfrom

            Case EnumSource.IMDB

                Dim country As String = String.Empty

                If WebSource.Contains("/country/") Then
                    ' Cuts the page at the first /country/ link. The greedy group then runs from
                    ' the first ">" to the last "</a" on the same line, and only the first match
                    ' is used.
                    WebSource = WebSource.Remove(0, WebSource.IndexOf("/country/"))

                    regExp = New Regex(">(?<country>(.*))</a", RegexOptions.Compiled Or RegexOptions.IgnoreCase)
                    matches = regExp.Matches(WebSource)
                    If matches.Count <> 0 Then
                        country = matches(0).Groups("country").ToString
                    End If
                End If
                ' Fallback used when the link form is absent: the page is flattened to one line
                ' and the quoted anchor text after "Country:" is read.
                If country = String.Empty Then
                    WebSource = RemoveLineFeedsFrom(WebSource)

                    If WebSource.Contains("Country:") Then
                        regExp = New Regex("Country:.*?'>(?<country>.*?)<", RegexOptions.Compiled Or RegexOptions.IgnoreCase)
                        matches = regExp.Matches(WebSource)
                        If matches.Count <> 0 Then
                            country = matches(0).Groups("country").ToString
                        End If
                    End If
                End If
                Return country

            Case EnumSource.FilmAffinity
                ' The group name "Counrty" must be spelled identically here and in the Groups
                ' lookup below.
                regExp = New Regex("country-img.*?title=\x22(?<Counrty>.*?)\x22", RegexOptions.None)
                match = regExp.Match(WebSource)

                If match.Success Then

                    Return match.Groups("Counrty").ToString
                End If

        End Select
        Return String.Empty
    End Function

    ''' <summary>
    ''' Reads the IMDB gross figure: the text on the line after "&gt;Gross" up to "(", with three
    ''' numeric entities turned into currency symbols and trailing whitespace trimmed. For example,
    ''' "&gt;Gross:&lt;/h4&gt;" followed by a line "$1,234 (USA)" gives "$1,234".
    ''' </summary>
    Public Function FindBoxOffice(ByVal sfrom As EnumSource, ByVal WebSource As String) As String

        Dim regExp As Regex
        Dim People As String = ""

        Dim match As Match = Nothing

        Select Case sfrom
            Case EnumSource.IMDB
                ' Greedy ".*" stays on the ">Gross" line because "." does not match a newline.
                ' \r?\n then crosses to the next line.
                regExp = New Regex(">Gross.*\r?\n(?<BoxOffice>.*?)\(", RegexOptions.Compiled Or RegexOptions.IgnoreCase)
                match = regExp.Match(WebSource)

        End Select

        If match.Success Then
            People = match.Groups("BoxOffice").ToString.Replace("<", "").Replace("&#8364;", "€").Replace("&#163;", "£").Replace("&#165;", "¥").TrimEnd(Chr(9)).TrimEnd(Chr(13)).TrimEnd(Chr(10)).TrimEnd(Chr(32)).TrimEnd(Chr(13))
            ' Results longer than 15 characters are discarded as unlikely to be an amount.
            If People.Length > 15 Then People = ""
            Return People
        Else
            Return String.Empty
        End If
    End Function

#End Region

#End Region

End Class
