' Resolves a film name to an IMDb title link by searching the web with the query restricted to
' IMDb, after first consulting a hard-coded table of known names. SearchFilm drives the flow.
' CheckIfNameExist may fill Link, SearchName, WebName and TheMovieDbLink directly. Otherwise
' GetURL builds a query, optionally swapping in a name found by file hash through GetNameFromFile;
' FindGoogleFilm scores the Google page, and FindAskFilm scores the Ask page when no page text is
' held. Both scorers keep a winner and a backup, check the winner against its fetched IMDb page in
' FindUtils.GoogleImdbSourcePage, and may prefix it with 'Ignore ', which SearchFilm turns into
' IgnoreLink.
Imports System.Text.RegularExpressions
Imports System.Net
Imports System.Text
Imports System.Xml

''' <summary>
''' Search source whose per-film state (Link, Year, NameYear, Html, Url, SearchName, WebName,
''' FilmName, FilmPath and the result fields) lives in inherited SearchEngine members. The methods
''' here communicate almost entirely by reading and writing those members rather than through return
''' values.
''' </summary>
Public Class Google
    Inherits SearchEngine

    ''' <summary>
    ''' The criteria object is handed straight to the base constructor, which is where the inherited
    ''' members read below are initialised.
    ''' </summary>
    Public Sub New(ByVal SC As Film.FilmSearchCriteria)
        MyBase.New(SC)
    End Sub

    Public Overrides ReadOnly Property Source() As EnumSource
        Get
            ' Tags whatever this class finds as coming from the Google source, even when the link
            ' was actually found through the Ask fallback or the name table.
            Return EnumSource.Google
        End Get
    End Property

    ''' <summary>
    ''' Returns nothing. Results leave only through inherited members: ImdbPath or IgnoreLink, Link,
    ''' Year, SearchName, WebName and Html. The empty Catch at the end discards any exception, so a
    ''' failure part-way leaves whatever members were already set at that point and the caller sees
    ''' no error.
    ''' </summary>
    Public Overrides Sub SearchFilm()
        ' Snapshot of SearchName taken before CheckIfNameExist can rewrite it. The comparison near
        ' the end uses this snapshot, so both a table rewrite and a trilogy retry make SearchName
        ' differ from oldName and trigger the swap there.
        Dim oldName As String = SearchName
        Try
            ' A Year that is not a whole number leaves NameYear at 0, and 0 means 'no year known'
            ' in every method below. GetURL then adds no '+year' term, and the scorers use their
            ' best-match ranking instead of the year filter. Example: Year '2010' gives NameYear
            ' 2010; Year '' or 'abc' gives 0.
            Integer.TryParse(Year, NameYear)

            ' Not CheckIfNameExist is evaluated first, so the name table is consulted on every
            ' call and may set Link, SearchName, WebName and TheMovieDbLink. The web search is
            ' skipped only for a table hit with NameYear 0. With a known year the search still
            ' runs and may overwrite the Link the table supplied; e.g. a table hit plus Year
            ' '2010' still queries the engines.
            If Not CheckIfNameExist(Link, NameYear) OrElse NameYear <> 0 Then
                '---------------------------------------------------------
                'Search Google
                '---------------------------------------------------------
                Url = GetURL(SearchName, "https://www.google.com/search?hl=iw&q=", "+www.imdb&meta=", True)

                'Is it Top 10 or GoogleSwitch? works faster to send(only for them)
                If FindUtils.IsTop10 OrElse FindUtils.GoogleSwitch Then
                    ' Url was built just above with useMD5 True, the only call that may consult
                    ' the file-hash lookup. That lookup writes Html itself, so this fetch replaces
                    ' its XML. When neither IsTop10 nor GoogleSwitch is set, this block is skipped
                    ' and Html keeps whatever the lookup or an earlier step left in it.
                    Html = FindUtils.GetHtml(Url)
                    ' An empty page gives an empty Link without parsing. Otherwise FindGoogleFilm
                    ' returns an absolute link, the same link prefixed with 'Ignore ', or an empty
                    ' string, and may also set Year as a side effect.
                    Link = If(String.IsNullOrEmpty(Html), String.Empty, FindGoogleFilm(Html, SearchName, NameYear))

                    'Is it a Film Trilogy?
                    If String.IsNullOrEmpty(Link) AndAlso FilmName.Contains(" Part ") Then
                        'Search for 'Film Name'
                        'e.g. Jurassic Park, instead of 'Jurassic Park Part 2'
                        oldName = SearchName.Substring(0, FilmName.IndexOf(" Part "))
                        ' The retry query is built from the shortened oldName with useMD5 False,
                        ' so the file-hash name cannot replace it. oldName is SearchName cut at
                        ' the position where ' Part ' begins in FilmName, so it is a clean prefix
                        ' only when the two strings line up.
                        Url = GetURL(oldName, "https://www.google.com/search?hl=iw&q=", "+www.imdb&meta=", False)
                        ' Html is overwritten by the retry page, so the Ask check below sees the
                        ' result of this second fetch, not the first.
                        Html = FindUtils.GetHtml(Url)
                        ' Candidates are still compared against the full SearchName, not the
                        ' shortened text used in the query, so a result titled with only the
                        ' shortened name must still pass AreTheSame against the full name.
                        Link = If(String.IsNullOrEmpty(Html), String.Empty, FindGoogleFilm(Html, SearchName, NameYear))
                    End If
                End If

                'How the General Population Searches
                If String.IsNullOrEmpty(Html) Then
                    ' Runs only when Html is empty at this point: the Google branch was skipped
                    ' with nothing left in Html, or the Google fetch returned nothing. A Google
                    ' page that merely produced no match leaves Html non-empty, so Ask is not
                    ' tried in that case.
                    Url = GetURL(SearchName, "http://www.ask.com/web?q=", "+www.imdb&meta=", False)
                    ' The Ask query never uses the file-hash name, since useMD5 is False, but it
                    ' keeps the '+year' term when NameYear is known.
                    Html = FindUtils.GetHtml(Url)
                    ' Html is passed ByRef, and FindAskFilm trims it while scanning, so afterwards
                    ' Html holds a tail of the results page rather than the full download.
                    Link = If(String.IsNullOrEmpty(Html), String.Empty, FindAskFilm(Html, SearchName, NameYear))
                End If

                'Is it a Film Trilogy?
                If SearchName <> oldName Then
                    ' WebName receives the current SearchName, and SearchName takes oldName. After
                    ' a trilogy retry SearchName becomes the shortened name and WebName keeps the
                    ' full one. After a table rewrite with a known year, SearchName reverts to the
                    ' name from before the table lookup and WebName keeps the table's replacement.
                    WebName = SearchName
                    ' The swap happens only inside the search branch. A table hit with NameYear 0
                    ' skips it, so that SearchName keeps the table's replacement text.
                    SearchName = oldName
                End If
            End If

            ' An 'Ignore ' prefix from the scorers marks a candidate that failed the IMDb page
            ' checks. Such links, and empty ones, go to IgnoreLink with the prefix and
            ' '/fullcredits' removed; an empty Link simply yields an empty IgnoreLink.
            If Not String.IsNullOrEmpty(Link) AndAlso Not Link.Contains("Ignore") Then
                'Remove Film?fullcredits for the IMDB poster and the Cast
                If Link.StartsWith("http://www.imdb.com") Then
                    ImdbPath = Link.Replace("/fullcredits", "")
                Else
                    ' Site-relative paths, as produced by CheckIfNameExist and FindAskFilm, get
                    ' the host prepended; e.g. '/title/<id>' becomes the full title URL.
                    ImdbPath = "http://www.imdb.com" & Link.Replace("/fullcredits", "")
                End If
            Else
                'Remove Film?fullcredits for the IMDB poster and the Cast
                IgnoreLink = Link.Replace("Ignore ", "").Replace("/fullcredits", "")
            End If

        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Builds a search URL as BaseUrl + cleaned name + optional '+year' + EndOfUrl. With useMD5
    ''' set, the UseMD5 setting on and FilmPath non-empty, the name comes from the file-hash lookup
    ''' instead of the SearchName argument. Any exception returns an empty string, which SearchFilm
    ''' then passes to FindUtils.GetHtml unchanged.
    ''' </summary>
    Private Function GetURL(ByVal SearchName As String, Optional ByVal BaseUrl As String = "", Optional ByVal EndOfUrl As String = "", Optional ByVal useMD5 As Boolean = False) As String
        Try
            'Get MD5 Name on GoogleSwitch
            Dim MD5Name As String = ""
            ' All three conditions must hold before the network lookup is made. SearchFilm passes
            ' useMD5 True only for its first Google query, so the retry and Ask queries never
            ' trigger a lookup.
            If useMD5 AndAlso My.Settings.UseMD5 AndAlso Not String.IsNullOrEmpty(FilmPath) Then
                ' MD5Name and the inherited Year go in ByRef. A hit fills MD5Name with the title
                ' and overwrites Year, while NameYear, already parsed by SearchFilm, is not
                ' touched here and still drives the year term below.
                GetNameFromFile(MD5Name, Year, FilmPath)
            End If
            ' An empty MD5Name (lookup skipped, failed, or no usable title) falls back to the
            ' SearchName argument. Both paths pass through ReplaceSymbolsAndFixName, so either
            ' name is normalised the same way before it goes into the URL.
            If String.IsNullOrEmpty(MD5Name) Then
                MD5Name = ReplaceSymbolsAndFixName(SearchName)
            Else
                MD5Name = ReplaceSymbolsAndFixName(MD5Name)
            End If

            ' Example: if the cleaned name is 'some+film' and NameYear is 2010, the result is
            ' BaseUrl & 'some+film+2010' & EndOfUrl. With NameYear 0 the year term and its '+' are
            ' both omitted.
            Return If(NameYear <> 0, BaseUrl & MD5Name & "+" & NameYear.ToString() & EndOfUrl, BaseUrl & MD5Name & EndOfUrl)

        Catch ex As Exception
            Return String.Empty
        End Try
    End Function

    ''' <summary>
    ''' Scores Google result entries that point at IMDb and returns the chosen link. With a known
    ''' year (_NameYear not 0), the first title match whose year is not later is returned at once.
    ''' Otherwise a winner and a backup are tracked across all results and then checked against the
    ''' fetched IMDb page. Returns an absolute link, that link prefixed with 'Ignore ', or empty,
    ''' and sets Year on success. WebSource is ByRef but only read.
    ''' </summary>
    Private Function FindGoogleFilm(ByRef WebSource As String, ByVal OriginalFilmName As String, ByVal _NameYear As Integer) As String
        ' Link is rebuilt for each result. FoundFilmInfo and FoundYear are declared outside the
        ' loop and never reset, so a result with no parenthesised info keeps the previous result's
        ' info and year.
        Dim Link As String = String.Empty
        Dim FoundFilmName As String = String.Empty
        Dim FoundFilmInfo As String = String.Empty
        ' BestMatchLink and BestMatchYear hold the current winner, which later results may
        ' replace. BestMatchLink1 and BestMatchYear1 hold the backup, fixed by the first perfect
        ' or sequel match and used only if the winner fails verification.
        Dim BestMatchYear As Integer = 0
        Dim FoundYear As Integer = 0
        Dim BestMatchLink As String = String.Empty
        Dim BestMatchLink1 As String = String.Empty
        Dim BestMatchYear1 As Integer = 0
        ' True until the first perfect or sequel-style match. Once False, step 1 and the sequel
        ' rule are skipped for all later results, and only steps 2 and 3 can still change the
        ' winner.
        Dim checkBestMatch As Boolean = True

        Dim dGoogleResults As New Dictionary(Of String, String)
        ' Keys are used as result titles and values as URLs without a scheme. The dictionary's
        ' enumeration order decides which of two equally good results is seen first, and therefore
        ' which wins the first-match rules.
        dGoogleResults = FindUtils.GetGoogleResults(WebSource)

        For Each result As KeyValuePair(Of String, String) In dGoogleResults
            ' Only entries whose URL mentions the IMDb host are scored; any other result is
            ' skipped without touching the running state.
            If result.Value.Contains("www.imdb.com") Then
                Try
                    Link = "http://" & result.Value
                    ' Cuts the URL at 'maindetails', e.g. '.../title/<id>/maindetails' becomes
                    ' '.../title/<id>/', so the same title in either form yields the same link.
                    If Link.Contains("maindetails") Then Link = Link.Substring(0, Link.IndexOf("maindetails"))

                    FoundFilmName = result.Key.Replace(" - IMDb", "")
                    ' GoTo Fin jumps to the end of this result's Try, so the result is dropped
                    ' without any scoring or state change.
                    If FoundFilmName.ToLower.Contains("video game") Then GoTo Fin

                    ' Requires at least one character between the first '(' and the first ')'.
                    ' Example: 'Some Film (TV Movie 2005)' gives info '2005' once 'TV Movie ' is
                    ' removed; bold and emphasis markers are also stripped from the info.
                    If FoundFilmName.IndexOf("(") >= 0 AndAlso FoundFilmName.IndexOf(")") > FoundFilmName.IndexOf("(") + 1 Then
                        FoundFilmInfo = FoundFilmName.Substring(FoundFilmName.IndexOf("(") + 1, FoundFilmName.IndexOf(")") - (FoundFilmName.IndexOf("(") + 1)).Replace("</em>", "").Replace("<b>", "").Replace("</b>", "").Replace("TV Movie ", "")
                    End If
                    ' Uses > 0, so a title beginning with '(' is not cut to nothing. Only the text
                    ' before the first '(' is kept, e.g. 'Some Film (2010)' becomes 'Some Film ',
                    ' whose trailing space is trimmed just below.
                    If FoundFilmName.IndexOf("(") > 0 Then
                        FoundFilmName = FoundFilmName.Substring(0, FoundFilmName.IndexOf("("))
                    End If

                    'Clean FoundFilmName
                    FoundFilmName = FoundFilmName.Replace("<em>", "").Replace("</em>", "").Replace("IMDb - ", "").TrimEnd(" "c)
                    If FoundFilmName.Contains("<") AndAlso FoundFilmName.Contains(">") Then
                        ' Removes a single tag span from the first '<' through the first '>', e.g.
                        ' 'A <x>B' becomes 'A B'. If '>' comes before '<' the count is negative,
                        ' Remove throws, and the Catch drops this result.
                        FoundFilmName = FoundFilmName.Remove(FoundFilmName.IndexOf("<"), FoundFilmName.IndexOf(">") + 1 - FoundFilmName.IndexOf("<"))
                    End If
                    ' CleanName runs after the tag removal, so it sees plain text. The
                    ' replacements on the next line then strip separator characters and a few
                    ' leftover fragments.
                    FoundFilmName = FindUtils.CleanName(FoundFilmName)
                    FoundFilmName = FoundFilmName.Replace(Chr(194), "-").Replace(Chr(183), "").Replace(" - <b", "").Replace(": Or", "")
                    ' Commas and question marks are removed only when the searched name lacks
                    ' them, so punctuation the user typed is still compared and punctuation only
                    ' the site shows is ignored.
                    If Not OriginalFilmName.Contains(",") Then FoundFilmName = FoundFilmName.Replace(",", "")
                    If Not OriginalFilmName.Contains("?") Then FoundFilmName = FoundFilmName.Replace("?", "")
                    If FoundFilmName.Contains(":") AndAlso Not OriginalFilmName.Contains(":") Then
                        ' Drops everything up to the first colon when the search name has none,
                        ' e.g. 'Series: Subtitle' becomes 'Subtitle'. This lets a bare subtitle
                        ' match a title listed with a series prefix.
                        FoundFilmName = FoundFilmName.Remove(0, FoundFilmName.IndexOf(":") + 1).TrimStart(" "c)
                    End If

                    'Does the found film have a release date?
                    If Not FoundFilmInfo.Contains("TV Series") AndAlso Not FoundFilmInfo.Contains("????") Then
                        ' Takes the first run of four digits in the info, e.g. '2010' or 'I 2010'
                        ' both give 2010. If nothing matches, FoundYear keeps its earlier value;
                        ' TryParse on a matched run always succeeds.
                        Dim yearRegex As New Regex("[0-9]{4}", RegexOptions.IgnoreCase Or RegexOptions.Compiled)
                        Dim mYear As Match = yearRegex.Match(FoundFilmInfo)
                        If mYear.Success Then Integer.TryParse(mYear.Value.ToString, FoundYear)
                    Else
                        ' Info with '????' but no 'TV Series' empties the name, so none of the
                        ' name comparisons below can match it. TV series entries keep their name
                        ' but get year 0.
                        If FoundFilmInfo.Contains("????") AndAlso Not FoundFilmInfo.Contains("TV Series") Then
                            FoundFilmName = String.Empty
                        Else
                            FoundYear = 0
                        End If
                    End If

                    ' Collapses double spaces in a single pass only, so four spaces become two,
                    ' not one.
                    FoundFilmName = FoundFilmName.Replace("  ", " ")

                    'Correct Film
                    If FoundFilmName.Contains(" in 4D") AndAlso Not OriginalFilmName.Contains(" in 4D") Then
                        ' Because of the ElseIf, at most one of the two tags is removed per
                        ' result. A tag that the user's own search name contains is left in place.
                        FoundFilmName = FoundFilmName.Replace(" in 4D", "")
                    ElseIf FoundFilmName.Contains(" 3D") AndAlso Not OriginalFilmName.Contains(" 3D") Then
                        FoundFilmName = FoundFilmName.Replace(" 3D", "")
                    End If

                    ' A known year switches the method to first-acceptable-wins. The link is
                    ' returned immediately, and the page verification after the loop is skipped
                    ' entirely.
                    If _NameYear <> 0 Then
                        'Year is write on File name : Film (2010)
                        If _NameYear = FoundYear OrElse (_NameYear > FoundYear) Then
                            ' Accepts FoundYear <= _NameYear, including 0 from a missing year:
                            ' with 2010, a 2009 or yearless result passes and 2011 fails. Both
                            ' sides are lowercased and lose ':', quotes and '-'. The search side
                            ' is also decoded from URL form, e.g. 'the+film%3a+part' becomes 'the
                            ' film part'.
                            If FindUtils.AreTheSame(FoundFilmName.ToLower.Replace(":", "").Replace("'", "").Replace("-", ""), OriginalFilmName.ToLower.Replace("+", " ").Replace("%27", "'").Replace("'", "").Replace("%26", "&").Replace(":", "").Replace("%3a", "").Replace("-", "")) Then
                                ' Year is set to the requested year, not FoundYear, so a yearless
                                ' or earlier match still reports the year taken from the file
                                ' name.
                                Year = _NameYear.ToString
                                Return Link
                            End If
                        End If
                    Else
                        ' Step 1 runs until the first perfect match. Such a match sets winner and
                        ' backup to the same result, so unless a later step replaces the winner,
                        ' the check after the loop takes its single-candidate branch.
                        If checkBestMatch Then
                            ' 1. Perfect match Film and Year
                            If FindUtils.AreTheSame(FoundFilmName, OriginalFilmName) OrElse
                               FindUtils.AreTheSame(FoundFilmName.Replace(":", "").Replace("-", "").Replace("'", " ").ToString, OriginalFilmName.Replace(":", "").Replace("-", "")) Then
                                ' The alternative comparison treats ':' and '-' as absent and
                                ' apostrophes on the found side as spaces, so small punctuation
                                ' differences still count as a perfect match.
                                BestMatchYear = FoundYear
                                BestMatchLink = Link
                                BestMatchYear1 = FoundYear
                                BestMatchLink1 = Link
                                checkBestMatch = False
                                ' Skips steps 2 and 3 for this result, since it has just become
                                ' both winner and backup.
                                GoTo Fin
                            End If
                        End If

                        ' Length > 4 keeps very short names out. A name ending in ' 1' to ' 8' or
                        ' ' I' to ' V' takes the first IMDb result that reaches this point as
                        ' winner and backup, even with no name match, and ends step 1 for all
                        ' later results.
                        If checkBestMatch AndAlso OriginalFilmName.Length > 4 Then
                            ' Add the best match film that end with Number or Roman Numeral
                            If OriginalFilmName.EndsWith(" 1") OrElse OriginalFilmName.EndsWith(" 2") OrElse OriginalFilmName.EndsWith(" 3") OrElse OriginalFilmName.EndsWith(" 4") OrElse OriginalFilmName.EndsWith(" 5") OrElse OriginalFilmName.EndsWith(" 6") OrElse OriginalFilmName.EndsWith(" 7") OrElse OriginalFilmName.EndsWith(" 8") _
                            OrElse OriginalFilmName.EndsWith(" I") OrElse OriginalFilmName.EndsWith(" II") OrElse OriginalFilmName.EndsWith(" III") OrElse OriginalFilmName.EndsWith(" IV") OrElse OriginalFilmName.EndsWith(" V") Then
                                BestMatchYear = FoundYear
                                BestMatchLink = Link
                                BestMatchYear1 = FoundYear
                                BestMatchLink1 = Link
                                checkBestMatch = False
                                ' Skips steps 2 and 3 for this result, just as a perfect match
                                ' does.
                                GoTo Fin
                            End If
                        End If

                        ' 2. only year or film match and year < current year and < found year
                        If (FoundYear > BestMatchYear AndAlso FoundYear <= Now.Year) OrElse (BestMatchYear1 = Now.Year) Then
                            ' Step 2 replaces the winner with a newer same-name result that is not
                            ' in the future, e.g. winner 1990 plus a matching 2005 result gives
                            ' 2005. The other alternative lets any matching result through when
                            ' the backup's year is the current year. The backup itself is never
                            ' changed here.
                            If FindUtils.AreTheSame(FoundFilmName, OriginalFilmName) OrElse
                               FindUtils.AreTheSame(FoundFilmName.Replace(":", "").Replace("-", ""), OriginalFilmName.Replace(":", "").Replace("-", "")) Then
                                BestMatchYear = FoundYear
                                BestMatchLink = Link
                                ' Leaves step 3 out for this result once step 2 has taken it.
                                GoTo Fin
                            End If
                        End If
                    End If

                    ' 3. if not found year try year < current year and <= found year
                    If (FoundFilmName.Contains(OriginalFilmName) AndAlso FoundFilmName.Contains("/") AndAlso FoundFilmName.Length <= OriginalFilmName.Length + 6) _
                    OrElse (FoundFilmName.ToLower.Contains(" it") AndAlso FoundFilmName.Length <= OriginalFilmName.Length + 3) Then
                        ' Step 3 runs in both year modes and needs no year. It accepts a title
                        ' that contains the search name plus a '/' within 6 extra characters, or
                        ' one containing ' it' within 3 extra. E.g. a 4-character name allows
                        ' titles up to 10 characters. In known-year mode this sets a winner that
                        ' the loop never returns directly.
                        BestMatchYear = FoundYear
                        BestMatchLink = Link
                    End If
                    '-----------------------------------------------------------------------------------------------------------
Fin:
                Catch ex As Exception
                End Try
            End If
        Next

        ' Verification fetches the winner's IMDb page into the shared
        ' FindUtils.GoogleImdbSourcePage, which later code reads for posters and cast. This branch
        ' is skipped in Top 10 mode, which has its own check below.
        If Not String.IsNullOrEmpty(BestMatchLink) AndAlso Not FindUtils.IsTop10 Then
            'Find the Right Imdb Year and Poster
            FindUtils.GoogleImdbSourcePage = FindUtils.GetHtml2ndWay(BestMatchLink)
            ' Rating, poster, genre, release state and page title all come from the same fetched
            ' page; together they decide whether to keep the winner, fall back to the backup, or
            ' mark the result as ignored.
            Dim Rating As String = FindUtils.FindUserRating(EnumSource.IMDB, FindUtils.GoogleImdbSourcePage)
            Dim Poster As String = FindUtils.FindPoster(EnumSource.IMDB, FindUtils.GoogleImdbSourcePage)
            ' FoundUserRating is cleared immediately after the rating lookup, before the other
            ' lookups on the page run.
            FindUtils.FoundUserRating = False 'reset value
            Dim Genre As String = FindUtils.FindGenre(EnumSource.IMDB, FindUtils.GoogleImdbSourcePage)
            Dim IsReleased As Boolean = FindUtils.IsReleased(FindUtils.GoogleImdbSourcePage)
            Dim FilmTitle As String = FindUtils.FindImdbTitle(FindUtils.GoogleImdbSourcePage)
            ' Two distinct candidates exist: a winner from step 2 or 3 and a backup from step 1 or
            ' the sequel rule. This branch can fall back; the single-candidate branch below can
            ' only mark the result as ignored.
            If BestMatchLink <> BestMatchLink1 AndAlso Not String.IsNullOrEmpty(BestMatchLink) AndAlso Not String.IsNullOrEmpty(BestMatchLink1) Then
                ' With _NameYear 0 the second alternative is always true, since 0 never equals
                ' Now.Year, so the checks always run. Only a year equal to the current year, with
                ' an unreleased title, bypasses them.
                If IsReleased OrElse (Not IsReleased AndAlso _NameYear <> Now.Year) Then
                    ' A missing poster or rating, a genre containing 'short', or a page title that
                    ' does not match the search name all send the choice back to the backup.
                    If String.IsNullOrEmpty(Poster) OrElse
                       String.IsNullOrEmpty(Rating) OrElse
                       Genre.ToLower.Contains("short") OrElse
                        Not FindUtils.AreTheSame(FilmTitle, OriginalFilmName) Then
                        BestMatchLink = BestMatchLink1
                        BestMatchYear = BestMatchYear1
                        ' The refetch keeps GoogleImdbSourcePage in step with the link actually
                        ' returned, so later readers of that page see the backup's page.
                        FindUtils.GoogleImdbSourcePage = FindUtils.GetHtml2ndWay(BestMatchLink)
                    End If
                End If
            Else
                ' Single candidate, or winner equal to backup: no fallback exists here. The same
                ' release gate applies, but the page title is not compared on this path.
                If IsReleased OrElse (Not IsReleased AndAlso _NameYear <> Now.Year) Then
                    If String.IsNullOrEmpty(Poster) OrElse
                       String.IsNullOrEmpty(Rating) OrElse
                       Genre.ToLower.Contains("short") Then
                        ' The 'Ignore ' prefix is what SearchFilm tests to route the link to
                        ' IgnoreLink, and it also stops Year from being set below.
                        BestMatchLink = "Ignore " & BestMatchLink
                        ' Clearing the cached page stops later readers from using the page of a
                        ' rejected title.
                        FindUtils.GoogleImdbSourcePage = String.Empty
                    End If
                End If
            End If
        ElseIf FindUtils.IsTop10 Then
            'Find the Right Imdb Year and Poster
            FindUtils.GoogleImdbSourcePage = FindUtils.GetHtml2ndWay(BestMatchLink)
            ' Top 10 mode checks only the rating. This branch runs whenever IsTop10 is set,
            ' whether or not a winner was recorded.
            Dim Rating As String = FindUtils.FindUserRating(EnumSource.IMDB, FindUtils.GoogleImdbSourcePage)
            If String.IsNullOrEmpty(Rating) Then
                ' An empty rating falls back to the backup with no further checks; the backup may
                ' itself be empty or identical to the winner.
                BestMatchLink = BestMatchLink1
                BestMatchYear = BestMatchYear1
                ' Refetched so the shared page matches the returned link, as in the fallback
                ' branch above.
                FindUtils.GoogleImdbSourcePage = FindUtils.GetHtml2ndWay(BestMatchLink)
            End If
        End If

        If Not String.IsNullOrEmpty(BestMatchLink) AndAlso Not BestMatchLink.Contains("Ignore") Then
            ' Year receives the winner's year as text; a winner whose info held no year gives '0'.
            Year = BestMatchYear.ToString
        End If

        Return BestMatchLink
    End Function

    ''' <summary>
    ''' Scans an Ask results page as raw text rather than parsing it. It cuts WebSource to the
    ''' results section, then for at most six IMDb links extracts a '/title/' path and the text
    ''' before '&gt;IMDb' as the title. Each entry is scored with the same rules as FindGoogleFilm,
    ''' then WebSource advances past it. Returns a site-relative link, that link prefixed with
    ''' 'Ignore ', or empty.
    ''' </summary>
    Private Function FindAskFilm(ByRef WebSource As String, ByVal OriginalFilmName As String, ByVal _NameYear As Integer) As String
        ' Everything, including the verification fetch, sits inside this Try, so any exception
        ' returns an empty string. Because WebSource is ByRef, the caller's Html ends up holding
        ' the trimmed text.
        Try
            Dim Link As String = String.Empty
            Dim FoundLink As String = String.Empty
            Dim FoundFilmName As String = String.Empty
            Dim FoundFilmInfo As String = String.Empty
            Dim BestMatchYear As Integer = 0
            Dim FoundYear As Integer = 0
            Dim BestMatchLink As String = String.Empty
            Dim BestMatchLink1 As String = String.Empty
            Dim BestMatchYear1 As Integer = 0
            Dim checkBestMatch As Boolean = True

            ' An index of 0 counts as missing too, since the test is <= 0. The cut below keeps
            ' 'Web Results' and everything after it.
            If WebSource.IndexOf("Web Results") <= 0 Then Return String.Empty

            WebSource = WebSource.Remove(0, WebSource.IndexOf("Web Results"))
            ' The first check accepts any IMDb URL, but the cut then looks for a title URL. If
            ' only non-title IMDb URLs follow, IndexOf returns -1, Remove throws, and the outer
            ' Catch returns an empty string.
            If WebSource.IndexOf("http://www.imdb.com") <= 0 Then Return String.Empty
            WebSource = WebSource.Remove(0, WebSource.IndexOf("http://www.imdb.com/title"))
            WebSource = WebSource.Replace("')"">", "")
            WebSource = WebSource.Replace("(this", "")

            ' At most six links are examined. The loop also exits early when 20 or fewer
            ' characters remain to skip, or when no further IMDb URL exists.
            For i As Integer = 0 To 5
                Try
                    ' Finds.Find extracts the candidate link from the remaining text, which the
                    ' code before the loop and the realignment at the loop's end have started at
                    ' an IMDb URL. Cutting at 'maindetails' matches the Google path.
                    FoundLink = Finds.Find(WebSource, "http://www.imdb.com", "/t", """", 0, 0, 0)
                    If FoundLink.Contains("maindetails") Then FoundLink = FoundLink.Substring(0, FoundLink.IndexOf("maindetails"))

                    If Not String.IsNullOrEmpty(FoundLink) Then
                        'Search imdb index
                        Dim _imdbRegex As New Regex("tt[0-9]*")
                        Dim m As Match = _imdbRegex.Match(FoundLink)
                        If m.Success Then
                            Link = "/title/" & m.ToString
                        Else
                            ' Marks the entry for skipping, but the title extraction just below
                            ' overwrites this marker whenever it finds text before '>IMDb'.
                            FoundFilmName = "video game"
                        End If

                        'Film Name
                        If WebSource.IndexOf(">") >= 0 AndAlso WebSource.IndexOf(">IMDb") > WebSource.IndexOf(">") + 1 Then
                            FoundFilmName = WebSource.Substring(WebSource.IndexOf(">") + 1, WebSource.IndexOf(">IMDb") - (WebSource.IndexOf(">") + 1)) 'Film informations
                        End If
                        If FoundFilmName.ToLower.Contains("video game") Then GoTo Fin

                        ' Only the presence of both brackets is tested here. A ')' before '('
                        ' makes the info Substring throw, which the inner Catch ignores, and a '('
                        ' at position 0 leaves an empty name.
                        If FoundFilmName.Contains("(") AndAlso FoundFilmName.Contains(")") Then
                            Try
                                FoundFilmInfo = FoundFilmName.Substring(FoundFilmName.IndexOf("(") + 1, FoundFilmName.IndexOf(")") - (FoundFilmName.IndexOf("(") + 1)).Replace("</em>", "").Replace("<b>", "").Replace("</b>", "")
                            Catch
                            End Try
                            FoundFilmName = FoundFilmName.Substring(0, FoundFilmName.IndexOf("("))
                        End If
                        ' Very long captures are cut at the first closing span tag. A name still
                        ' 100 characters or longer is not scored at all, but the scan still moves
                        ' forward at Fin.
                        If FoundFilmName.Length > 100 AndAlso FoundFilmName.IndexOf("</span") > 0 Then
                            FoundFilmName = FoundFilmName.Substring(0, FoundFilmName.IndexOf("</span"))
                        End If

                        If FoundFilmName.Length < 100 Then
                            ' From here the cleanup and scoring mirror FindGoogleFilm, with <KW>
                            ' markers removed as well as bold tags.
                            FoundFilmName = FoundFilmName.Replace("</KW>", "").Replace("<KW>", "").Replace("IMDb - ", "").TrimEnd(" "c)
                            FoundFilmName = FoundFilmName.Replace("<b>", "").Replace("</b>", "")
                            If FoundFilmName.Contains("<") AndAlso FoundFilmName.Contains(">") Then
                                ' Same single-span removal as the Google version; a '>' before '<'
                                ' throws and the Catch skips both scoring and the advance at Fin.
                                FoundFilmName = FoundFilmName.Remove(FoundFilmName.IndexOf("<"), FoundFilmName.IndexOf(">") + 1 - FoundFilmName.IndexOf("<"))
                            End If
                            FoundFilmName = FindUtils.CleanName(FoundFilmName)
                            FoundFilmName = FoundFilmName.Replace(Chr(194), "-").Replace(Chr(183), "").Replace(" - <b", "")
                            If Not OriginalFilmName.Contains(",") Then FoundFilmName = FoundFilmName.Replace(",", "")
                            If Not OriginalFilmName.Contains("?") Then FoundFilmName = FoundFilmName.Replace("?", "")
                            If FoundFilmName.Contains(":") AndAlso Not OriginalFilmName.Contains(":") Then
                                FoundFilmName = FoundFilmName.Remove(0, FoundFilmName.IndexOf(":") + 1).TrimStart(" "c)
                            End If

                            'Does the found film have a release date?
                            If Not FoundFilmInfo.Contains("TV Series") AndAlso Not FoundFilmInfo.Contains("????") Then
                                ' Same first-four-digits rule as the Google version. FoundYear and
                                ' FoundFilmInfo carry over between links here as well.
                                Dim yearRegex As New Regex("[0-9]{4}", RegexOptions.IgnoreCase Or RegexOptions.Compiled)
                                Dim mYear As Match = yearRegex.Match(FoundFilmInfo)
                                If mYear.Success Then Integer.TryParse(mYear.Value.ToString, FoundYear)
                            Else
                                If FoundFilmInfo.Contains("????") AndAlso Not FoundFilmInfo.Contains("TV Series") Then
                                    ' Emptied names cannot match any comparison below, but they
                                    ' still reach step 3's length tests.
                                    FoundFilmName = String.Empty
                                Else
                                    FoundYear = 0
                                End If
                            End If

                            ' Single pass, so runs of four spaces become two.
                            FoundFilmName = FoundFilmName.Replace("  ", " ")

                            'Correct Film
                            If FoundFilmName.Contains(" in 4D") AndAlso Not OriginalFilmName.Contains(" in 4D") Then
                                FoundFilmName = FoundFilmName.Replace(" in 4D", "")
                            ElseIf FoundFilmName.Contains(" 3D") AndAlso Not OriginalFilmName.Contains(" 3D") Then
                                FoundFilmName = FoundFilmName.Replace(" 3D", "")
                            End If

                            ' Known-year mode returns the site-relative Link directly and skips
                            ' verification, using the same FoundYear <= _NameYear rule as the
                            ' Google version.
                            If _NameYear <> 0 Then
                                'Year is write on File name : Film (2010)
                                If _NameYear = FoundYear OrElse (_NameYear > FoundYear) Then
                                    If FindUtils.AreTheSame(FoundFilmName.ToLower.Replace(":", "").Replace("'", "").Replace("-", ""), OriginalFilmName.ToLower.Replace("+", " ").Replace("%27", "'").Replace("'", "").Replace("%26", "&").Replace(":", "").Replace("%3a", "").Replace("-", "")) Then
                                        Year = _NameYear.ToString
                                        ' Link here can still hold a previous entry's path if this
                                        ' entry's id match failed, since Link is not cleared
                                        ' between entries.
                                        Return Link
                                    End If
                                End If
                            Else
                                ' Step 1 and the sequel rule below work exactly as in
                                ' FindGoogleFilm, setting winner and backup together and ending
                                ' step 1 for later links.
                                If checkBestMatch Then
                                    ' 1. Perfect match Film and Year
                                    If FindUtils.AreTheSame(FoundFilmName, OriginalFilmName) OrElse
                                       FindUtils.AreTheSame(FoundFilmName.Replace(":", "").Replace("-", "").Replace("'", " ").ToString, OriginalFilmName.Replace(":", "").Replace("-", "")) Then
                                        BestMatchYear = FoundYear
                                        BestMatchLink = Link
                                        BestMatchYear1 = FoundYear
                                        BestMatchLink1 = Link
                                        checkBestMatch = False
                                        GoTo Fin
                                    End If
                                End If

                                If checkBestMatch AndAlso OriginalFilmName.Length > 4 Then
                                    ' Add the best match film that end with Number or Roman Numeral
                                    If OriginalFilmName.EndsWith(" 1") OrElse OriginalFilmName.EndsWith(" 2") OrElse OriginalFilmName.EndsWith(" 3") OrElse OriginalFilmName.EndsWith(" 4") OrElse OriginalFilmName.EndsWith(" 5") OrElse OriginalFilmName.EndsWith(" 6") OrElse OriginalFilmName.EndsWith(" 7") OrElse OriginalFilmName.EndsWith(" 8") _
                                    OrElse OriginalFilmName.EndsWith(" I") OrElse OriginalFilmName.EndsWith(" II") OrElse OriginalFilmName.EndsWith(" III") OrElse OriginalFilmName.EndsWith(" IV") OrElse OriginalFilmName.EndsWith(" V") Then
                                        BestMatchYear = FoundYear
                                        BestMatchLink = Link
                                        BestMatchYear1 = FoundYear
                                        BestMatchLink1 = Link
                                        checkBestMatch = False
                                        GoTo Fin
                                    End If
                                End If

                                ' 2. only year or film match and year < current year and > found year
                                If FoundYear > BestMatchYear AndAlso FoundYear <= Now.Year Then
                                    ' Step 2 here has no extra alternative for a backup from the
                                    ' current year, so only a strictly newer, non-future,
                                    ' same-name result replaces the winner.
                                    If FindUtils.AreTheSame(FoundFilmName, OriginalFilmName) OrElse
                                       FindUtils.AreTheSame(FoundFilmName.Replace(":", "").Replace("-", ""), OriginalFilmName.Replace(":", "").Replace("-", "")) Then
                                        BestMatchYear = FoundYear
                                        BestMatchLink = Link
                                        ' Leaves step 3 out for this link once step 2 has taken
                                        ' it.
                                        GoTo Fin
                                    End If
                                End If
                            End If

                            ' 3. if not found year try year < current year and > found year
                            If (FoundFilmName.Contains(OriginalFilmName) AndAlso FoundFilmName.Contains("/") AndAlso FoundFilmName.Length <= OriginalFilmName.Length + 6) _
                            OrElse (FoundFilmName.ToLower.Contains(" it") AndAlso FoundFilmName.Length <= OriginalFilmName.Length + 3) Then
                                ' Step 3 uses the same length limits as the Google version:
                                ' search-name length + 6 with a '/', or + 3 with ' it'.
                                BestMatchYear = FoundYear
                                BestMatchLink = Link
                            End If
                            '-----------------------------------------------------------------------------------------------------------
                        End If
                    End If
' Skipped and scored entries both reach this label to advance the scan. An exception skips this
' advance, but the realignment after the Try still runs.
Fin:
                    ' With a Link set and FoundLink found past position 0, the text through its
                    ' last occurrence plus 20 characters is dropped; e.g. a last occurrence at 500
                    ' removes the first 520 characters. If that runs past the end, Remove throws
                    ' and WebSource is left as it was.
                    If Not String.IsNullOrEmpty(Link) AndAlso WebSource.LastIndexOf(FoundLink) > 0 Then
                        WebSource = WebSource.Remove(0, WebSource.LastIndexOf(FoundLink) + 20)
                    ElseIf WebSource.Length > 20 Then
                        ' Dropping 20 characters moves past the current link, so the search below
                        ' cannot find the same URL at position 0 again.
                        WebSource = WebSource.Remove(0, 20)
                    Else
                        ' Fewer than 21 characters cannot hold another IMDb link, so the scan
                        ' stops.
                        Exit For
                    End If
                Catch ex As Exception
                End Try

                ' Realigns the text so the next Finds.Find call starts at an IMDb URL, preferring
                ' title URLs over other IMDb pages.
                If WebSource.IndexOf("http://www.imdb.com/title/tt") <> -1 Then
                    WebSource = WebSource.Remove(0, WebSource.IndexOf("http://www.imdb.com/title/tt"))
                ElseIf WebSource.IndexOf("http://www.imdb.com") <> -1 Then
                    WebSource = WebSource.Remove(0, WebSource.IndexOf("http://www.imdb.com"))
                Else
                    ' No further IMDb URL ends the scan, even if fewer than six links were
                    ' examined.
                    Exit For
                End If
            Next

            ' Same verification as FindGoogleFilm, but the page comes from GetHtml on the host
            ' plus the relative link, and it shares GoogleImdbSourcePage with the Google path.
            ' There is no Top 10 branch here, so in Top 10 mode the winner is returned unchecked.
            If Not String.IsNullOrEmpty(BestMatchLink) AndAlso Not FindUtils.IsTop10 Then
                'Find the Right Imdb Year and Poster
                FindUtils.GoogleImdbSourcePage = FindUtils.GetHtml("http://www.imdb.com" & BestMatchLink)
                Dim Poster As String = FindUtils.FindPoster(EnumSource.IMDB, FindUtils.GoogleImdbSourcePage)
                Dim Rating As String = FindUtils.FindUserRating(EnumSource.IMDB, FindUtils.GoogleImdbSourcePage)
                ' Cleared right after the rating lookup, matching the order used in
                ' FindGoogleFilm.
                FindUtils.FoundUserRating = False 'reset value
                Dim Genre As String = FindUtils.FindGenre(EnumSource.IMDB, FindUtils.GoogleImdbSourcePage)
                Dim IsReleased As Boolean = FindUtils.IsReleased(FindUtils.GoogleImdbSourcePage)
                Dim FilmTitle As String = FindUtils.FindImdbTitle(FindUtils.GoogleImdbSourcePage)

                ' The fallback applies only when winner and backup are both set and differ; the
                ' release gate is always passed when _NameYear is 0.
                If BestMatchLink <> BestMatchLink1 AndAlso Not String.IsNullOrEmpty(BestMatchLink) AndAlso Not String.IsNullOrEmpty(BestMatchLink1) Then
                    If IsReleased OrElse (Not IsReleased AndAlso _NameYear <> Now.Year) Then
                        ' Same four rejection tests as the Google version: missing poster, missing
                        ' rating, short genre, or a page title that does not match the search
                        ' name.
                        If String.IsNullOrEmpty(Poster) OrElse
                           String.IsNullOrEmpty(Rating) OrElse
                           Genre.ToLower.Contains("short") OrElse
                           Not FindUtils.AreTheSame(FilmTitle, OriginalFilmName) Then
                            BestMatchLink = BestMatchLink1
                            BestMatchYear = BestMatchYear1
                            ' Refetched so the shared page belongs to the backup link actually
                            ' returned.
                            FindUtils.GoogleImdbSourcePage = FindUtils.GetHtml("http://www.imdb.com" & BestMatchLink)
                        End If
                    End If
                Else
                    ' No fallback exists on this path, so a failed check can only mark the link
                    ' with 'Ignore '.
                    If IsReleased OrElse (Not IsReleased AndAlso _NameYear <> Now.Year) Then
                        If String.IsNullOrEmpty(Poster) OrElse
                           String.IsNullOrEmpty(Rating) OrElse
                           Genre.ToLower.Contains("short") Then
                            ' The prefix is what makes SearchFilm store the link in IgnoreLink
                            ' instead of ImdbPath.
                            BestMatchLink = "Ignore " & BestMatchLink
                            ' Clearing the page stops later readers from using a rejected title's
                            ' page.
                            FindUtils.GoogleImdbSourcePage = String.Empty
                        End If
                    End If
                End If
            End If

            If Not String.IsNullOrEmpty(BestMatchLink) AndAlso Not BestMatchLink.Contains("Ignore") Then
                ' Year as text, '0' for a winner whose info held no year.
                Year = BestMatchYear.ToString
            End If

            ' Site-relative; SearchFilm prefixes it with the IMDb host when building ImdbPath.
            Return BestMatchLink
        Catch
            Return String.Empty
        End Try
    End Function

    ''' <summary>
    ''' Looks up the file's hash on OpenSubtitles' simple XML search and, on a hit, writes the title
    ''' and year into the ByRef arguments. The parameter names shadow the inherited FilmName and
    ''' Year, so the caller's variables change, along with the inherited Html and UrlUri used for
    ''' the request. Network and XML failures are swallowed.
    ''' </summary>
    Private Sub GetNameFromFile(ByRef FilmName As String, ByRef Year As String, ByVal FilePath As String)
        ' GetHash.Main computes the hash from the file path; ToHexadecimal turns the bytes into
        ' the lowercase hex form placed in the query.
        Dim hash As Byte() = GetHash.Main.ComputeHash(FilePath)
        Dim fileHash As String = ToHexadecimal(hash)
        Dim newHtml As New XmlDocument
        ' With no resolver, LoadXml does not fetch external DTDs or entities referenced by the
        ' response.
        newHtml.XmlResolver = Nothing
        If fileHash <> "0000000000000000" Then
            Try
                Dim fileHashUrl As String = "http://www.opensubtitles.org/en/search/sublanguageid-all/moviehash-" & fileHash & "/simplexml"
                ' TryCreate also stores the parsed URI in the inherited UrlUri; a string that does
                ' not parse as an absolute URI skips the request.
                If Uri.TryCreate(fileHashUrl, UriKind.Absolute, UrlUri) Then
                    ' Using disposes the client even when DownloadString throws.
                    Using client = New WebClient
                        ' The secret is the following UserAgent:
                        client.Headers(HttpRequestHeader.UserAgent) = "Mozilla/4.0 (compatible; MSIE 7.0; Windows NT 5.1; .NET CLR 2.0.50727)"
                        ' The response goes into the inherited Html, the same member SearchFilm
                        ' later tests and overwrites.
                        Html = client.DownloadString(UrlUri)
                    End Using
                    If Not String.IsNullOrEmpty(Html) Then
                        newHtml.LoadXml(Html)
                        ' Only the first <movie> element is read. With none, the list indexer
                        ' gives Nothing, reading InnerText throws, and the Catch ends the lookup
                        ' with the arguments unchanged.
                        Dim movieNode As XmlNodeList = newHtml.GetElementsByTagName("movie")
                        ' An empty title or the 'NO MOVIE TITLE' text counts as no hit, leaving
                        ' both arguments as they were.
                        If Not IsNothing(movieNode(0).InnerText) AndAlso Not String.IsNullOrEmpty(movieNode(0).InnerText) AndAlso movieNode(0).InnerText <> "NO MOVIE TITLE" Then
                            ' Takes the text before the last ' (' as the title, e.g. 'Some Film
                            ' (2010)' gives 'Some Film'. Without ' (' FilmName stays as passed in,
                            ' which is empty from GetURL, but Year is still written.
                            If movieNode(0).InnerText.Contains(" (") Then FilmName = movieNode(0).InnerText.Substring(0, movieNode(0).InnerText.LastIndexOf(" ("))
                            ' Year receives whatever ExtractYearFromString finds anywhere in the
                            ' full element text.
                            Year = FindUtils.ExtractYearFromString(movieNode(0).InnerText)
                        End If
                    End If
                End If
            Catch ex As Exception
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Produces two lowercase hex digits per byte, in order; e.g. bytes 10 and 255 give '0aff'. An
    ''' empty array gives an empty string.
    ''' </summary>
    Private Function ToHexadecimal(ByVal bytes As Byte()) As String
        Dim hexadecimal As StringBuilder = New StringBuilder
        For i As Integer = 0 To bytes.Length - 1
            hexadecimal.Append(bytes(i).ToString("x2"))
        Next

        Return hexadecimal.ToString
    End Function

    ''' <summary>
    ''' Maps known file names to fixed IMDb title paths. Select Case True compares True with each
    ''' Case expression in order, so the first true case wins and later overlapping cases never see
    ''' that name. A hit writes Link (SearchFilm's Link, ByRef) and may set SearchName, WebName and
    ''' TheMovieDbLink, then returns True; no hit returns False.
    ''' </summary>
    Private Function CheckIfNameExist(ByRef Link As String, ByVal _NameYear As Integer) As Boolean
        Try
            ' Equals cases need the whole lowercased name. Contains and StartsWith cases match
            ' inside longer names too, so a broad Contains entry placed early would catch names
            ' meant for a later, more specific entry.
            Select Case True
                ' Problem FilmName
                ' Correction of Film name for a better research
                Case Is = FilmName.ToLower.Contains("indiana jones 4")
                    ' Links are site-relative title paths that SearchFilm prefixes with the IMDb
                    ' host. A hit with NameYear 0 skips the web search entirely, so this path
                    ' becomes ImdbPath unchanged.
                    Link = "/title/tt0367882"
                    Return True
                Case Is = FilmName.ToLower.Contains("jurassic park ii the lost world")
                    Link = "/title/tt0119567"
                    Return True
                ' The numeral form is tested with Equals and the digit form with Contains, so a
                ' longer name ending in the numeral falls through unless an earlier case, such as
                ' the one above, caught it.
                Case Is = FilmName.ToLower.Equals("jurassic park ii") OrElse FilmName.ToLower.Contains("jurassic park 2")
                    Link = "/title/tt0119567"
                    Return True
                Case Is = FilmName.ToLower.Contains("the godfather part 1") OrElse FilmName.ToLower.Contains("the godfather part i")
                    Link = "/title/tt0068646"
                    Return True
                Case Is = FilmName.ToLower.Equals("tomb raider") OrElse FilmName.ToLower.Contains("tomb raider 1") OrElse FilmName.ToLower.Equals("tomb raider i") OrElse FilmName.ToLower.Contains("tomb raider part 1")
                    Link = "/title/tt0146316"
                    Return True
                Case Is = FilmName.ToLower.Contains("aliens vs. predator 2") OrElse FilmName.ToLower.Equals("aliens vs. predator ii")
                    Link = "/title/tt0758730"
                    Return True
                Case Is = FilmName.ToLower.Contains("aliens vs. predator - requiem") OrElse FilmName.ToLower.Equals("aliens vs predator") OrElse FilmName.ToLower.Equals("alien vs predator")
                    ' Only some cases set TheMovieDbLink; the others leave whatever value it
                    ' already had.
                    TheMovieDbLink = "http://www.themoviedb.org/movie/440-aliens-vs-predator-requiem"
                    Link = "/title/tt0758730"
                    Return True
                Case Is = FilmName.ToLower.Contains("american pie 4 presents the band camp") OrElse FilmName.ToLower.Contains("american pie 4")
                    Link = "/title/tt0436058"
                    Return True
                Case Is = FilmName.ToLower.Contains("borat the movie") OrElse FilmName.ToLower.Contains("borat")
                    TheMovieDbLink = "http://www.themoviedb.org/movie/496-borat-cultural-learnings-of-america-for-make-benefit-glorious-nation-of-kazakhstan"
                    Link = "/title/tt0443453"
                    Return True
                Case Is = FilmName.ToLower.Contains("curse of the black pearl")
                    ' Cases that set SearchName change the text any later search uses. SearchFilm
                    ' moves that text to WebName and restores the earlier SearchName only when the
                    ' search still runs, which requires a non-zero NameYear.
                    SearchName = "Pirates of the Caribbean: The Curse of the Black Pearl"
                    Link = "/title/tt0325980"
                    Return True
                Case Is = FilmName.ToLower.Equals("faceoff")
                    Link = "/title/tt0119094"
                    Return True
                Case Is = FilmName.ToLower.Contains("gnomeo")
                    Link = "/title/tt0377981"
                    Return True
                Case Is = FilmName.ToLower.Contains("jackie chan's mr nice guy")
                    SearchName = "Mr. Nice Guy"
                    Link = "/title/tt0117786"
                    Return True
                Case Is = FilmName.ToLower.Contains("kill bill volume 1") OrElse FilmName.ToLower.Contains("kill bill 1") OrElse FilmName.ToLower.Equals("kill bill") OrElse FilmName.ToLower.Equals("kill bill i")
                    Link = "/title/tt0266697"
                    Return True
                Case Is = FilmName.ToLower.Contains("last stand of the")
                    SearchName = "Last Stand of the 300"
                    Link = "/title/tt0892737"
                    Return True
                Case Is = FilmName.ToLower.Contains("night at the museum ii battle of the smithsonian") OrElse FilmName.ToLower.Equals("night at the museum ii") OrElse FilmName.ToLower.Contains("night at the museum 2")
                    Link = "/title/tt1078912"
                    Return True
                Case Is = FilmName.ToLower.Contains("notorious b i g") OrElse FilmName.ToLower.Contains("notorious b.i.g")
                    Link = "/title/tt0472198"
                    Return True
                Case Is = FilmName.ToLower.Contains("road trip ii beer pong") OrElse FilmName.ToLower.Equals("road trip ii")
                    Link = "/title/tt1319733"
                    Return True
                Case Is = FilmName.ToLower.Equals("saw i") OrElse FilmName.ToLower.Equals("saw part i") OrElse FilmName.ToLower.Contains("saw part 1") OrElse FilmName.ToLower.Contains("saw 1")
                    Link = "/title/tt0387564"
                    Return True
                Case Is = FilmName.ToLower.Contains("shrek the third forever after")
                    Link = "/title/tt0892791"
                    Return True
                Case Is = FilmName.ToLower.Equals("smokin aces ii") OrElse FilmName.ToLower.Contains("smokin aces 2")
                    Link = "/title/tt1319743"
                    Return True
                Case Is = FilmName.ToLower.Contains("street fighter alpha the animated movie")
                    SearchName = "Street Fighter II: The Animated Movie"
                    Link = "/title/tt0114563"
                    Return True
                Case Is = FilmName.ToLower.Contains("the big bang theory")
                    Link = "/title/tt0898266"
                    Return True
                Case Is = FilmName.ToLower.Contains("the naked gun 2 & a half")
                    Link = "/title/tt0102510"
                    Return True
                Case Is = FilmName.ToLower.Contains("the penguins of madagascar operation") OrElse FilmName.ToLower.Contains("the penguins of madagascar-operation")
                    Link = "/title/tt1700493"
                    Return True
                Case Is = FilmName.ToLower.Contains("tyler perry whats done in the dark 1") OrElse FilmName.ToLower.Equals("tyler perry whats done in the dark i") OrElse FilmName.ToLower.Contains("tyler perry whats done in the dark 2")
                    Link = "/title/tt1849213"
                    Return True
                Case Is = FilmName.ToLower.Equals("tyler perry whats done in the dark ii")
                    Link = "/title/tt2334877"
                    Return True
                Case Is = FilmName.ToLower.Contains("underworld ii") OrElse FilmName.ToLower.Contains("underworld 2")
                    ' This path, like a few others, ends with '/'. SearchFilm strips only
                    ' '/fullcredits', so the trailing slash is kept in ImdbPath.
                    Link = "/title/tt0401855/"
                    Return True
                Case Is = FilmName.ToLower.Equals("alien iii")
                    Link = "/title/tt0103644"
                    Return True
                ' A Contains on a name with a digit also matches longer names that contain the
                ' same text, so ordering among the numbered entries decides which one wins.
                Case Is = FilmName.ToLower.Contains("anaconda 1") OrElse FilmName.ToLower.Equals("anaconda i")
                    SearchName = "Anaconda"
                    Link = "/title/tt0118615"
                    Return True
                Case Is = FilmName.ToLower.Contains("anaconda 2") OrElse FilmName.ToLower.Equals("anaconda ii")
                    SearchName = "Anacondas: The Hunt for the Blood Orchid"
                    Link = "/title/tt0366174"
                    Return True
                Case Is = FilmName.ToLower.Contains("anaconda 3") OrElse FilmName.ToLower.Contains("anaconda iii")
                    SearchName = "Anaconda 3: Offspring"
                    TheMovieDbLink = "http://www.themoviedb.org/movie/14863-anaconda-3-offspring"
                    Link = "/title/tt1137996"
                    Return True
                Case Is = FilmName.ToLower.Contains("aoahsp")
                    SearchName = "Assassination of a High School President"
                    Link = "/title/tt1018818"
                    Return True
                Case Is = FilmName.ToLower.Contains("cheerleader camp")
                    SearchName = "#1 Cheerleader Camp"
                    Link = "/title/tt1637976"
                    Return True
                Case Is = FilmName.ToLower.Contains("days in paris")
                    SearchName = "2 Days in Paris"
                    Link = "/title/tt0841044"
                    Return True
                Case Is = FilmName.ToLower.Contains("deepcove")
                    SearchName = "Deep Cove"
                    Link = "/title/tt1109583"
                    Return True
                Case Is = FilmName.ToLower.Contains("doctor strange")
                    SearchName = "Doctor Strange"
                    Link = "/title/tt0910865"
                    Return True
                Case Is = FilmName.ToLower.Equals("gnaw")
                    SearchName = "Gnaw: A Glimpse at the Zombie Apocalypse"
                    Link = "/title/tt1279168"
                    Return True
                Case Is = FilmName.ToLower.Equals("house broken")
                    SearchName = "Housebroken"
                    Link = "/title/tt1054631"
                    Return True
                Case Is = FilmName.ToLower.Equals("house on haunted hill ii")
                    Link = "/title/tt0827782"
                    Return True
                Case Is = FilmName.ToLower.Equals("kevin hart laugh at my pain")
                    Link = "/title/tt1999192"
                    Return True
                Case Is = FilmName.ToLower.Equals("mr bean holiday")
                    Link = "/title/tt0453451"
                    Return True
                Case Is = FilmName.ToLower.Equals("watchmen the ultimate cut")
                    SearchName = "Watchmen"
                    Link = "/title/tt0409459"
                    Return True
                Case Is = FilmName.ToLower.Equals("50")
                    SearchName = "50/50"
                    Link = "/title/tt1306980"
                    Return True
                Case Is = FilmName.ToLower.Contains("mammoth christmas")
                    SearchName = "Ice Age: A Mammoth Christmas"
                    Link = "/title/tt2100546"
                    Return True
                Case Is = FilmName.ToLower.Equals("apocalypto hard")
                    SearchName = "Apocalypto"
                    Link = "/title/tt0472043"
                    Return True
                Case Is = FilmName.ToLower.Equals("army brat")
                    SearchName = "Army Brats"
                    Link = "/title/tt0088050"
                    Return True
                Case Is = FilmName.ToLower.Equals("casino royal")
                    SearchName = "Casino Royale"
                    Link = "/title/tt0381061"
                    Return True
                Case Is = FilmName.ToLower.Equals("for the love of god")
                    Link = "/title/tt2035601"
                    Return True
                Case Is = FilmName.ToLower.Equals("a sangue freddo in cold blood")
                    SearchName = "A Sangue Freddo"
                    Link = "/title/tt0116619"
                    Return True
                Case Is = FilmName.ToLower.Equals("book of secrets")
                    SearchName = "National Treasure: Book of Secrets"
                    Link = "/title/tt0465234"
                    Return True
                Case Is = FilmName.ToLower.Equals("dead alive aka braindead")
                    SearchName = "Dead Alive"
                    Link = "/title/tt0103873"
                    Return True
                Case Is = FilmName.ToLower.Equals("dead man's chest")
                    SearchName = "Pirates of the Caribbean: Dead Man's Chest"
                    Link = "/title/tt0383574"
                    Return True
                Case Is = FilmName.ToLower.Equals("dickie roberts")
                    SearchName = "Dickie Roberts: Former Child Star"
                    Link = "/title/tt0325258"
                    Return True
                Case Is = FilmName.ToLower.Contains("strangelove or how")
                    SearchName = "Dr. Strangelove or: How I Learned to Stop Worrying and Love the Bomb"
                    Link = "/title/tt0057012"
                    Return True
                Case Is = FilmName.ToLower.Contains("gummi bears")
                    SearchName = "Disney's Adventures of the Gummi Bears"
                    Link = "/title/tt0088528"
                    Return True
                Case Is = FilmName.ToLower.Contains("mgsb")
                    SearchName = "Mardi Gras: Spring Break"
                    Link = "/title/tt1083462"
                    Return True
                ' Equals on a single letter matches only a name that is exactly that letter, after
                ' lowercasing.
                Case Is = FilmName.ToLower.Equals("j")
                    SearchName = "J. Edgar"
                    Link = "/title/tt1616195"
                    Return True
                Case Is = FilmName.ToLower.Equals("left behind iii") OrElse FilmName.ToLower.Equals("left behind 3")
                    SearchName = "Left Behind: World at War"
                    Link = "/title/tt0443567"
                    Return True
                Case Is = FilmName.ToLower.Contains("l-mtb")
                    SearchName = "Meet the Browns"
                    Link = "/title/tt1047494"
                    Return True
                Case Is = FilmName.ToLower.Equals("number 9")
                    SearchName = "9"
                    Link = "/title/tt0472033"
                    Return True
                Case Is = FilmName.ToLower.Equals("operation end game")
                    SearchName = "Operation: Endgame"
                    Link = "/title/tt1268987"
                    Return True
                Case Is = FilmName.ToLower.Equals("sbpe")
                    SearchName = "Superman Batman: Public Enemies"
                    Link = "/title/tt1398941"
                    Return True
                ' 'AndAlso _NameYear.Equals(0)' limits a case to names without a year. With a year
                ' the name falls through to later cases and then to the web search.
                Case Is = FilmName.ToLower.Equals("sisters") AndAlso _NameYear.Equals(0)
                    TheMovieDbLink = "https://www.themoviedb.org/movie/266294-the-nest"
                    Link = "/title/tt1850457/"
                    Return True
                Case Is = FilmName.ToLower.Equals("fl")
                    SearchName = "Four Lions"
                    Link = "/title/tt1341167"
                    Return True
                Case Is = FilmName.ToLower.Equals("taking of pelham") OrElse FilmName.ToLower.Equals("the taking of pelham") OrElse FilmName.ToLower.Equals("pelham")
                    TheMovieDbLink = "http://www.themoviedb.org/movie/18487-the-taking-of-pelham-123"
                    SearchName = "The Taking of Pelham 1 2 3"
                    Link = "/title/tt1111422"
                    Return True
                Case Is = FilmName.ToLower.Equals("the twilight saga breaking dawn") OrElse FilmName.ToLower.Equals("the twilight saga breaking dawn part 1")
                    SearchName = "The Twilight Saga: Breaking Dawn - Part 1"
                    Link = "/title/tt1324999"
                    Return True
                Case Is = FilmName.ToLower.Equals("welcome to the kingdom")
                    SearchName = "Animalia"
                    Link = "/title/tt0887305"
                    Return True
                Case Is = FilmName.ToLower.Equals("cave of the golden roses 1")
                    SearchName = "The Cave of the Golden Rose"
                    Link = "/title/tt0101095"
                    Return True
                Case Is = FilmName.ToLower.Equals("cave of the golden roses 2")
                    SearchName = "The Cave of the Golden Rose 2"
                    Link = "/title/tt0103409"
                    Return True
                Case Is = FilmName.ToLower.Equals("d e b s")
                    SearchName = "D.E.B.S."
                    Link = "/title/tt0367631"
                    Return True
                Case Is = FilmName.ToLower.Equals("goal") OrElse FilmName.ToLower.Equals("goal i") OrElse FilmName.ToLower.Equals("goal 1")
                    SearchName = "Goal! The Dream Begins"
                    Link = "/title/tt0380389"
                    Return True
                Case Is = FilmName.ToLower.Equals("goal 2") OrElse FilmName.ToLower.Equals("goal ii")
                    SearchName = "Goal II: Living the Dream"
                    Link = "/title/tt0473360"
                    Return True
                Case Is = FilmName.ToLower.Equals("goal 3") OrElse FilmName.ToLower.Equals("goal iii")
                    SearchName = "Goal! 3: Taking on the World"
                    Link = "/title/tt0499487"
                    Return True
                Case Is = FilmName.ToLower.Equals("hackers 3")
                    SearchName = "Hackers Wanted"
                    Link = "/title/tt2292707"
                    Return True
                Case Is = FilmName.ToLower.Equals("hsm2")
                    SearchName = "High School Musical 2"
                    Link = "/title/tt0810900"
                    Return True
                Case Is = FilmName.ToLower.Contains("rocky vi")
                    SearchName = "Rocky Balboa"
                    Link = "/title/tt0479143"
                    Return True
                ' Both substrings must appear, in any order and anywhere in the lowercased name.
                Case Is = FilmName.ToLower.Contains("storm riders") AndAlso FilmName.ToLower.Contains("fung wan")
                    SearchName = "The Storm Riders"
                    Link = "/title/tt0165499"
                    Return True
                Case Is = FilmName.ToLower.Equals("angel") AndAlso _NameYear.Equals(0)
                    SearchName = "Angel"
                    Link = "/title/tt0162065"
                    Return True
                Case Is = FilmName.ToLower.Equals("bob")
                    Link = "/title/tt0103372"
                    Return True
                Case Is = FilmName.ToLower.Equals("mare dentro")
                    SearchName = "The Sea Inside"
                    Link = "/title/tt0369702"
                    Return True
                Case Is = FilmName.ToLower.Equals("the lion king 3 hakuna matata")
                    SearchName = "The Lion King 3"
                    Link = "/title/tt0318403"
                    Return True
                Case Is = FilmName.ToLower.Equals("diario de una ninfómana")
                    SearchName = "Diary of a Nymphomaniac"
                    Link = "/title/tt1111890"
                    Return True
                Case Is = FilmName.ToLower.Equals("hablame de amor")
                    SearchName = "Tell Me About Love"
                    Link = "/title/tt1038142"
                    Return True
                Case Is = FilmName.ToLower.Equals("la isla")
                    SearchName = "The Island"
                    Link = "/title/tt0399201"
                    Return True
                Case Is = FilmName.ToLower.Equals("atrapada")
                    SearchName = "Atrapada"
                    Link = "/title/tt0280380"
                    Return True
                Case Is = FilmName.ToLower.Equals("el cuervo") AndAlso _NameYear.Equals(0)
                    SearchName = "The Raven"
                    Link = "/title/tt1486192"
                    Return True
                Case Is = FilmName.ToLower.Equals("grand hotel") AndAlso _NameYear.Equals(0)
                    SearchName = "Four Rooms"
                    Link = "/title/tt0113101"
                    Return True
                Case Is = FilmName.ToLower.Contains("elf bowling the movie")
                    SearchName = "Elf Bowling The Movie"
                    Link = "/title/tt0460811"
                    Return True
                Case Is = FilmName.ToLower.Contains("la oportunidad de")
                    SearchName = "The Chance of My Life"
                    Link = "/title/tt1667100"
                    Return True
                Case Is = FilmName.ToLower.Equals("ladrones")
                    SearchName = "Thieves"
                    Link = "/title/tt0815457"
                    Return True
                Case Is = FilmName.ToLower.Equals("percy jackson") AndAlso Not FilmName.Contains("sea of monsters")
                    SearchName = "Percy Jackson & the Olympians: The Lightning Thief"
                    Link = "/title/tt0814255"
                    Return True
                Case Is = FilmName.ToLower.Equals("primos") AndAlso _NameYear.Equals(0)
                    SearchName = "Cousinhood"
                    Link = "/title/tt1592521"
                    Return True
                Case Is = FilmName.ToLower.Equals("sin frenos")
                    SearchName = "Premium Rush"
                    Link = "/title/tt1547234"
                    Return True
                Case Is = FilmName.ToLower.Equals("sombras tenebrosas") AndAlso _NameYear.Equals(0)
                    SearchName = "Dark Shadows"
                    Link = "/title/tt1077368"
                    Return True
                Case Is = FilmName.ToLower.Equals("truth or dare") AndAlso _NameYear.Equals(0)
                    SearchName = "Madonna: Truth or Dare"
                    Link = "/title/tt0102370"
                    Return True
                Case Is = FilmName.ToLower.Equals("turkey shoot") AndAlso _NameYear.Equals(0)
                    SearchName = "Escape 2000"
                    Link = "/title/tt0082338"
                    Return True
                ' The parentheses group the two spellings, so the zero-year condition applies to
                ' both.
                Case Is = (FilmName.ToLower.Equals("tyler perry whats done in the dark") OrElse FilmName.ToLower.Equals("tyler perry what's done in the dark")) AndAlso _NameYear.Equals(0)
                    SearchName = "What's Done in the Dark"
                    Link = "/title/tt1849213"
                    Return True
                Case Is = FilmName.ToLower.Equals("valor de ley") AndAlso _NameYear.Equals(0)
                    SearchName = "Valor de ley"
                    Link = "/title/tt1403865"
                    Return True
                Case Is = FilmName.ToLower.Equals("vhs") AndAlso _NameYear.Equals(0)
                    SearchName = "V/H/S"
                    Link = "/title/tt2105044"
                    Return True
                Case Is = FilmName.ToLower.Equals("area 51") AndAlso _NameYear.Equals(0)
                    SearchName = "Area 51"
                    Link = "/title/tt1629439"
                    Return True
                Case Is = FilmName.ToLower.Equals("247f")
                    SearchName = "247 Degrees Fahrenheit"
                    Link = "/title/tt1877543"
                    Return True
                Case Is = FilmName.ToLower.Equals("a c a b all cops are bastards")
                    SearchName = "ACAB All Cops Are Bastards"
                    Link = "/title/tt1893195"
                    Return True
                Case Is = FilmName.ToLower.Equals("an honest man")
                    SearchName = "Honest Man"
                    Link = "/title/tt1623777"
                    Return True
                Case Is = FilmName.ToLower.Equals("astérix et obélix mission cléopâtre")
                    SearchName = "Astérix & Obélix: Mission Cléopâtre"
                    Link = "/title/tt0363444"
                    Return True
                Case Is = FilmName.ToLower.Equals("back from hell") AndAlso _NameYear.Equals(0)
                    SearchName = "Back From Hell"
                    Link = "/title/tt2078613"
                    Return True
                Case Is = FilmName.ToLower.Equals("big city") AndAlso _NameYear.Equals(0)
                    SearchName = "Big City"
                    Link = "/title/tt0865868"
                    Return True
                Case Is = FilmName.ToLower.Equals("blanche-neige, la suite") OrElse FilmName.ToLower.Equals("blanche neige, la suite")
                    SearchName = "Snow White: The Sequel"
                    Link = "/title/tt0922366"
                    Return True
                Case Is = FilmName.ToLower.Equals("bob et bobette et les diables du texas")
                    SearchName = "Luke and Lucy: The Texas Rangers"
                    Link = "/title/tt1433915"
                    Return True
                Case Is = FilmName.ToLower.Equals("breaking the girl") OrElse FilmName.ToLower.Equals("breaking the girls")
                    SearchName = "Breaking The Girls"
                    Link = "/title/tt1510686"
                    Return True
                Case Is = FilmName.ToLower.Equals("cicatrices") AndAlso _NameYear.Equals(0)
                    SearchName = "Paranormal Xperience"
                    Link = "/title/tt1838618"
                    Return True
                Case Is = FilmName.ToLower.Equals("code 207") AndAlso _NameYear.Equals(0)
                    SearchName = "Chained: Code 207"
                    Link = "/title/tt1295026"
                    Return True
                Case Is = FilmName.ToLower.Equals("cuckoo") AndAlso _NameYear.Equals(0)
                    SearchName = "Cuckoo"
                    Link = "/title/tt1148779"
                    Return True
                Case Is = FilmName.ToLower.Contains("darjeeling")
                    SearchName = "Il treno per il Darjeeling"
                    Link = "/title/tt0838221"
                    Return True
                Case Is = FilmName.ToLower.Equals("dej vu") OrElse FilmName.ToLower.Equals("dejavu")
                    SearchName = "Deja Vu"
                    Link = "/title/tt0453467"
                    TheMovieDbLink = "http://www.themoviedb.org/movie/7551-deja-vu"
                    Return True
                Case Is = FilmName.ToLower.Equals("deserter")
                    SearchName = "Deserter"
                    Link = "/title/tt0313608"
                    Return True
                Case Is = FilmName.ToLower.Equals("escape") AndAlso _NameYear.Equals(0)
                    SearchName = "Escape"
                    Link = "/title/tt2147277"
                    Return True
                Case Is = FilmName.ToLower.Equals("extinction") AndAlso _NameYear.Equals(0)
                    SearchName = "Resident Evil: Extinction"
                    Link = "/title/tt0432021"
                    Return True
                Case Is = FilmName.ToLower.Equals("ferdinando") AndAlso _NameYear.Equals(0)
                    SearchName = "Ferdinando"
                    Link = "/title/tt0225717"
                    Return True
                Case Is = FilmName.ToLower.Equals("four") AndAlso _NameYear.Equals(0)
                    SearchName = "Four"
                    Link = "/title/tt1645074"
                    Return True
                Case Is = FilmName.ToLower.Equals("hantise") AndAlso _NameYear.Equals(0)
                    SearchName = "Hantise"
                    Link = "/title/tt0171363"
                    Return True
                Case Is = FilmName.ToLower.Equals("ice") AndAlso _NameYear.Equals(0)
                    SearchName = "9 Songs"
                    Link = "/title/tt0411705"
                    Return True
                Case Is = FilmName.ToLower.Equals("iwo jima") AndAlso _NameYear.Equals(0)
                    SearchName = "Letters from Iwo Jima"
                    Link = "/title/tt0498380"
                    Return True
                Case Is = FilmName.ToLower.Equals("juan de los muertos") AndAlso _NameYear.Equals(0)
                    SearchName = "Juan of the Dead"
                    Link = "/title/tt1838571"
                    Return True
                Case Is = FilmName.ToLower.Equals("ken le survivant") AndAlso _NameYear.Equals(0)
                    TheMovieDbLink = "http://www.themoviedb.org/movie/26300-fist-of-the-north-star"
                    SearchName = "Fist of the North Star"
                    Link = "/title/tt0113074"
                    Return True
                ' AndAlso binds tighter than OrElse, so the zero-year condition applies only to
                ' the last alternative; the first two names match with any year.
                Case Is = FilmName.ToLower.Equals("la foret enchantee") OrElse FilmName.ToLower.Equals("the living forest") OrElse FilmName.ToLower.Equals("el bosque animado") AndAlso _NameYear.Equals(0)
                    TheMovieDbLink = "http://www.themoviedb.org/movie/49612-el-bosque-animado"
                    SearchName = "La Foret Enchantee"
                    Link = "/title/tt0310790"
                    Return True
                Case Is = FilmName.ToLower.Equals("last man standing") AndAlso _NameYear.Equals(0)
                    TheMovieDbLink = "http://www.themoviedb.org/movie/86709-last-man-standing"
                    SearchName = "Last Man Standing"
                    Link = "/title/tt1753597"
                    Return True
                Case Is = FilmName.ToLower.Equals("le garçon qui venait du ciel") AndAlso _NameYear.Equals(0)
                    TheMovieDbLink = "http://www.themoviedb.org/movie/23614-the-heavenly-kid"
                    SearchName = "The Heavenly Kid"
                    Link = "/title/tt0089265"
                    Return True
                Case Is = FilmName.ToLower.Equals("l'inchiesta") AndAlso _NameYear.Equals(0)
                    TheMovieDbLink = "http://www.themoviedb.org/movie/57805-l-inchiesta"
                    SearchName = "L'inchiesta"
                    Link = "/title/tt0491720"
                    Return True
                Case Is = FilmName.ToLower.Equals("lizzie mcguire, le film") AndAlso _NameYear.Equals(0)
                    TheMovieDbLink = "http://www.themoviedb.org/movie/18736-the-lizzie-mcguire-movie"
                    SearchName = "The Lizzie McGuire Movie"
                    Link = "/title/tt0306841"
                    Return True
                Case Is = FilmName.ToLower.Equals("meikyu monogatari") AndAlso _NameYear.Equals(0)
                    TheMovieDbLink = "http://www.themoviedb.org/movie/37433-meiky-monogatari"
                    SearchName = "Manie-Manie"
                    Link = "/title/tt0185481"
                    Return True
                Case Is = FilmName.ToLower.Equals("night & day") AndAlso _NameYear.Equals(0)
                    TheMovieDbLink = "http://www.themoviedb.org/movie/57859-night-and-day"
                    SearchName = "Night and Day"
                    Link = "/title/tt1176096"
                    Return True
                Case Is = FilmName.ToLower.Equals("plume, le petit ours polaire") AndAlso _NameYear.Equals(0)
                    TheMovieDbLink = "http://www.themoviedb.org/movie/9084-der-kleine-eisb-r"
                    SearchName = "The Little Polar Bear"
                    Link = "/title/tt0293849"
                    Return True
                Case Is = FilmName.ToLower.Equals("pure") AndAlso _NameYear.Equals(0)
                    TheMovieDbLink = "http://www.themoviedb.org/movie/18072-pure"
                    SearchName = "Pure"
                    Link = "/title/tt0308772"
                    Return True
                Case Is = FilmName.ToLower.Equals("schemer") AndAlso _NameYear.Equals(0)
                    TheMovieDbLink = "http://www.themoviedb.org/movie/63784-schemer"
                    SearchName = "Dusk"
                    Link = "/title/tt1467061"
                    Return True
                Case Is = FilmName.ToLower.Contains("star wars") AndAlso FilmName.ToLower.Contains("episode v") AndAlso _NameYear.Equals(0)
                    TheMovieDbLink = "http://www.themoviedb.org/movie/1891-star-wars-episode-v-the-empire-strikes-back"
                    SearchName = "Star Wars: Episode V - The Empire Strikes Back"
                    Link = "/title/tt0080684"
                    Return True
                Case Is = FilmName.ToLower.Contains("terminator iii") OrElse FilmName.ToLower.Contains("terminator 3")
                    TheMovieDbLink = "http://www.themoviedb.org/movie/296-terminator-3-rise-of-the-machines"
                    SearchName = "Terminator 3: Rise of the Machines"
                    Link = "/title/tt0181852"
                    Return True
                Case Is = FilmName.ToLower.Equals("the abducted") AndAlso _NameYear.Equals(0)
                    TheMovieDbLink = "http://www.themoviedb.org/movie/19847-match-dead"
                    SearchName = "The Abducted"
                    Link = "/title/tt1218507"
                    Return True
                Case Is = FilmName.ToLower.Equals("the frankenstein syndrome") AndAlso _NameYear.Equals(0)
                    TheMovieDbLink = "http://www.themoviedb.org/movie/64108-the-frankenstein-syndrome"
                    SearchName = "The Frankenstein Syndrome"
                    Link = "/title/tt1337686"
                    Return True
                Case Is = FilmName.ToLower.Equals("the woods") AndAlso _NameYear.Equals(0)
                    TheMovieDbLink = "http://www.themoviedb.org/movie/6948-the-woods"
                    SearchName = "The Woods"
                    Link = "/title/tt0380066"
                    Return True
                Case Is = FilmName.ToLower.Equals("tornado!") AndAlso _NameYear.Equals(0)
                    TheMovieDbLink = "http://www.themoviedb.org/movie/36983-tornado"
                    SearchName = "Tornado!"
                    Link = "/title/tt0117942"
                    Return True
                Case Is = FilmName.ToLower.Equals("ucuncu sayfa") AndAlso _NameYear.Equals(0)
                    TheMovieDbLink = "http://www.themoviedb.org/movie/79085-nc-sayfa"
                    SearchName = "Ucuncu Sayfa"
                    Link = "/title/tt0208606"
                    Return True
                Case Is = FilmName.ToLower.Contains("1066") AndAlso _NameYear.Equals(0)
                    TheMovieDbLink = "http://www.themoviedb.org/movie/45988-1066"
                    SearchName = "1066: The Battle for Middle Earth"
                    Link = "/title/tt1329539"
                    Return True
                Case Is = FilmName.ToLower.Equals("area 51") AndAlso _NameYear.Equals(0)
                    TheMovieDbLink = "http://www.themoviedb.org/movie/57876-area-51"
                    SearchName = "Area 51"
                    Link = "/title/tt1629439"
                    Return True
                Case Is = FilmName.ToLower.Equals("artificial intelligence") AndAlso _NameYear.Equals(0)
                    TheMovieDbLink = "http://www.themoviedb.org/movie/644-a-i-artificial-intelligence"
                    SearchName = "A.I. Artificial Intelligence"
                    Link = "/title/tt0212720"
                    Return True
                Case Is = FilmName.ToLower.Equals("biancaneve e i sette nani") AndAlso _NameYear.Equals(0)
                    TheMovieDbLink = "http://www.themoviedb.org/movie/59075-snow-white"
                    SearchName = "Biancaneve e i sette nani"
                    Link = "/title/tt0093999"
                    Return True
                Case Is = FilmName.ToLower.Equals("castaway") AndAlso _NameYear.Equals(0)
                    TheMovieDbLink = "http://www.themoviedb.org/movie/52886-castaway"
                    SearchName = "Castaway"
                    Link = "/title/tt0092732"
                    Return True
                Case Is = FilmName.ToLower.Equals("delete") AndAlso _NameYear.Equals(0)
                    TheMovieDbLink = "http://www.themoviedb.org/movie/29899-claustrophobia"
                    SearchName = "Claustrophobia"
                    Link = "/title/tt0315411"
                    Return True
                Case Is = FilmName.ToLower.Equals("dog eat dog") AndAlso _NameYear.Equals(0)
                    TheMovieDbLink = "http://www.themoviedb.org/movie/33558-dog-eat-dog"
                    SearchName = "Dog Eat Dog"
                    Link = "/title/tt1157631"
                    Return True
                Case Is = FilmName.ToLower.Equals("dole") AndAlso _NameYear.Equals(0)
                    SearchName = "Dole"
                    Link = "/title/tt0270318"
                    Return True
                Case Is = FilmName.ToLower.Equals("31") AndAlso _NameYear.Equals(0)
                    SearchName = "31"
                    Link = "/title/tt1916778"
                    Return True
                ' By precedence this reads StartsWith('5x') OrElse (StartsWith('5 x') AndAlso year
                ' 0). The second StartsWith is applied to FilmName as given, not lowercased, so it
                ' is case-sensitive.
                Case Is = FilmName.ToLower.StartsWith("5x") OrElse FilmName.StartsWith("5 x") AndAlso _NameYear.Equals(0)
                    TheMovieDbLink = "http://www.themoviedb.org/movie/45534-5x-favela-agora-por-nos-mesmos"
                    SearchName = "5 x Favela Agora Por Nós Mesmos"
                    Link = "/title/tt1646956"
                    Return True
                Case Is = FilmName.ToLower.StartsWith("ao the last neanderthal")
                    TheMovieDbLink = "http://www.themoviedb.org/movie/56623-ao-le-dernier-n-andertal"
                    SearchName = "Ao The Last Neanderthal"
                    Link = "/title/tt1526578"
                    Return True
                Case Is = FilmName.ToLower.StartsWith("aquele querido mes de agosto") OrElse FilmName.ToLower.StartsWith("our beloved month of august")
                    TheMovieDbLink = "http://www.themoviedb.org/movie/54384-aquele-querido-m-s-de-agosto"
                    ' Sets WebName instead of SearchName, so the search text stays as it was and
                    ' only the stored alternative name changes.
                    WebName = "Our Beloved Month of August"
                    Link = "/title/tt1081929"
                    Return True
                Case Is = FilmName.ToLower.StartsWith("ascenseur pour") AndAlso FilmName.ToLower.Contains("echafaud")
                    TheMovieDbLink = "http://www.themoviedb.org/movie/1093-ascenseur-pour-l-chafaud"
                    Link = "/title/tt0051378"
                    Return True
                Case Is = FilmName.ToLower.Equals("august") AndAlso _NameYear.Equals(0)
                    TheMovieDbLink = "http://www.themoviedb.org/movie/13692-august"
                    SearchName = "August"
                    Link = "/title/tt0470679"
                    Return True
                Case Is = FilmName.ToLower.Equals("cinnamon") AndAlso _NameYear.Equals(0)
                    TheMovieDbLink = "http://www.themoviedb.org/movie/79007-my-dog-s-christmas-miracle"
                    SearchName = "Cinnamon"
                    Link = "/title/tt1811319"
                    Return True
                Case Is = (FilmName.ToLower.Equals("daddy i'm a zombie") OrElse FilmName.ToLower.Equals("papá, soy una zombi")) AndAlso _NameYear.Equals(0)
                    TheMovieDbLink = "http://www.themoviedb.org/movie/89247-pap-soy-una-zombie"
                    SearchName = "Daddy I'm a Zombie"
                    Link = "/title/tt2243469"
                    Return True
                ' By precedence the first alternative matches with any year, and only the second
                ' needs year 0.
                Case Is = FilmName.ToLower.Equals("harry potter") OrElse FilmName.ToLower.Equals("harry potter 1") AndAlso _NameYear.Equals(0)
                    TheMovieDbLink = "http://www.themoviedb.org/movie/671-harry-potter-and-the-philosopher-s-stone"
                    SearchName = "Harry Potter and the Sorcerer's Stone"
                    Link = "/title/tt0241527"
                    Return True
                Case Is = FilmName.ToLower.Contains("i am curious") AndAlso FilmName.ToLower.Contains("blue") AndAlso _NameYear.Equals(0)
                    TheMovieDbLink = "http://www.themoviedb.org/movie/45690-jag-r-nyfiken-en-film-i-bl-tt"
                    SearchName = "I Am Curious (Blue)"
                    Link = "/title/tt0063149"
                    Return True
                ' As above, only the last alternative carries the zero-year condition; the two
                ' Contains tests match with any year.
                Case Is = FilmName.ToLower.Contains("raiders of the lost ark") OrElse FilmName.ToLower.Contains("indiana jones 1") OrElse FilmName.ToLower.Equals("indiana jones") AndAlso _NameYear.Equals(0)
                    TheMovieDbLink = "http://www.themoviedb.org/movie/85-raiders-of-the-lost-ark"
                    SearchName = "Raiders of the Lost Ark"
                    Link = "/title/tt0082971"
                    Return True
                Case Is = FilmName.ToLower.Equals("necronomicon") AndAlso _NameYear.Equals(0)
                    TheMovieDbLink = "http://www.themoviedb.org/movie/32998-necronomicon"
                    SearchName = "Necronomicon"
                    Link = "/title/tt0107664"
                    Return True
                ' Only the second substring test needs year 0; the first matches at any year.
                Case Is = FilmName.ToLower.Contains("sleepaway camp") OrElse FilmName.ToLower.Contains("unhappy campers") AndAlso _NameYear.Equals(0)
                    TheMovieDbLink = "http://www.themoviedb.org/movie/34311-sleepaway-camp-ii-unhappy-campers"
                    SearchName = "Sleepaway Camp II: Unhappy Campers"
                    Link = "/title/tt0096118"
                    Return True
                Case Is = FilmName.ToLower.Contains("star wars") AndAlso FilmName.ToLower.Contains("new hope") AndAlso _NameYear.Equals(0)
                    TheMovieDbLink = "http://www.themoviedb.org/movie/11-star-wars-episode-iv-a-new-hope"
                    SearchName = "Star Wars: Episode IV - A New Hope"
                    Link = "/title/tt0076759"
                    Return True
                Case Is = FilmName.ToLower.Contains("beastmaster") AndAlso FilmName.ToLower.Contains("braxus") AndAlso _NameYear.Equals(0)
                    TheMovieDbLink = "http://www.themoviedb.org/movie/36291-beastmaster-the-eye-of-braxus"
                    SearchName = "Beastmaster: The Eye of Braxus"
                    Link = "/title/tt0112469"
                    Return True
                ' Contains('ii') matches those two letters anywhere in the name. A name that also
                ' satisfies the case above is taken there first, since Select Case stops at the
                ' first true case.
                Case Is = FilmName.ToLower.Contains("beastmaster") AndAlso FilmName.ToLower.Contains("ii") AndAlso _NameYear.Equals(0)
                    TheMovieDbLink = "http://www.themoviedb.org/movie/27549-beastmaster-2-through-the-portal-of-time"
                    SearchName = "Beastmaster 2: Through the Portal of Time"
                    Link = "/title/tt0101412"
                    Return True
                Case Is = FilmName.ToLower.Equals("the year we make contact") AndAlso _NameYear.Equals(0)
                    TheMovieDbLink = "http://www.themoviedb.org/movie/4437-2010"
                    SearchName = "2010: The Year We Make Contact"
                    Link = "/title/tt0086837"
                    Return True
                Case Is = FilmName.ToLower.Contains("i don't want to do wrong") OrElse FilmName.ToLower.Contains("i dont want to do wrong") AndAlso _NameYear.Equals(0)
                    TheMovieDbLink = "http://www.themoviedb.org/movie/135698-tyler-perry-s-i-don-t-want-to-do-wrong-the-play"
                    SearchName = "Tyler Perry's I Don't Want to Do Wrong: The Play"
                    Link = "/title/tt2479348"
                    Return True
                Case Is = FilmName.ToLower.Equals("61") AndAlso _NameYear.Equals(0)
                    TheMovieDbLink = "http://www.themoviedb.org/movie/20536-61"
                    SearchName = "61*"
                    Link = "/title/tt0250934"
                    Return True
                Case Is = FilmName.ToLower.Equals("attack of the clones") AndAlso _NameYear.Equals(0)
                    TheMovieDbLink = "http://www.themoviedb.org/movie/1894-star-wars-episode-ii-attack-of-the-clones"
                    SearchName = "Star Wars: Episode II - Attack of the Clones"
                    Link = "/title/tt0121765"
                    Return True
                ' Three conditions, all joined by AndAlso, so every one must hold, including year
                ' 0.
                Case Is = FilmName.ToLower.Contains("arn") AndAlso FilmName.ToLower.Contains("the kingdom") AndAlso _NameYear.Equals(0)
                    TheMovieDbLink = "http://www.themoviedb.org/movie/13522-arn-riket-vid-v-gens-slut"
                    WebName = "Arn: The Kingdom at Road's End"
                    Link = "/title/tt0950739"
                    Return True
                ' By precedence the bare '45' matches at any year, and '.45' only with year 0.
                Case Is = FilmName.ToLower.Equals("45") OrElse FilmName.ToLower.Equals(".45") AndAlso _NameYear.Equals(0)
                    WebName = "Dot Forty-Five"
                    TheMovieDbLink = "http://www.themoviedb.org/movie/14062-45"
                    SearchName = ".45"
                    Link = "/title/tt0259822"
                    Return True
                Case Is = FilmName.ToLower.Equals("akira kurosawa") AndAlso _NameYear.Equals(0)
                    TheMovieDbLink = "http://www.themoviedb.org/movie/37525-a-k"
                    SearchName = "A.K."
                    Link = "/title/tt0088658"
                    Return True
                Case Is = FilmName.ToLower.Contains("draquila") AndAlso _NameYear.Equals(0)
                    TheMovieDbLink = "http://www.themoviedb.org/movie/44211-draquila-l-italia-che-trema"
                    SearchName = "Draquila - L'Italia che trema"
                    Link = "/title/tt1650404"
                    Return True
                Case Is = FilmName.ToLower.Contains("darkwatchers") AndAlso _NameYear.Equals(0)
                    TheMovieDbLink = "http://www.themoviedb.org/movie/102156-dark-watchers-the-women-in-black"
                    SearchName = "Dark Watchers: The Women in Black"
                    Link = "/title/tt2099673"
                    Return True
                Case Is = FilmName.ToLower.Contains("asterix") AndAlso FilmName.ToLower.Contains("vikings") AndAlso _NameYear.Equals(0)
                    TheMovieDbLink = "http://www.themoviedb.org/movie/9642-ast-rix-et-les-vikings"
                    SearchName = "Asterix And The Vikings"
                    Link = "/title/tt0371552"
                    Return True
                Case Is = FilmName.ToLower.Contains("as far as my feet will carry me") AndAlso _NameYear.Equals(0)
                    TheMovieDbLink = "http://www.themoviedb.org/movie/11476-so-weit-die-f-sse-tragen"
                    SearchName = "As Far As My Feet Will Carry Me"
                    Link = "/title/tt0277327"
                    Return True
                ' The first substring matches at any year; only the second needs year 0.
                Case Is = FilmName.ToLower.Contains("arthur 2 & the revenge of maltazard") OrElse FilmName.ToLower.Contains("arthur & the revenge of maltazard") AndAlso _NameYear.Equals(0)
                    TheMovieDbLink = "http://www.themoviedb.org/movie/26505-arthur-et-la-vengeance-de-maltazard"
                    SearchName = "Arthur and the Revenge of Maltazard"
                    Link = "/title/tt0940657"
                    Return True
                ' The Equals alternative matches at any year; the Contains alternative needs year
                ' 0.
                Case Is = FilmName.ToLower.Equals("airbender") OrElse FilmName.ToLower.Contains("the last airbender") AndAlso _NameYear.Equals(0)
                    TheMovieDbLink = "http://www.themoviedb.org/movie/10196-the-last-airbender"
                    SearchName = "The Last Airbender"
                    Link = "/title/tt0938283"
                    Return True
                Case Is = FilmName.ToLower.Contains("balto") AndAlso FilmName.ToLower.Contains("wolf quest") AndAlso _NameYear.Equals(0)
                    TheMovieDbLink = "http://www.themoviedb.org/movie/25913-balto-ii-wolf-quest"
                    SearchName = "Balto II Wolf Quest"
                    Link = "/title/tt0281634"
                    Return True
                Case Is = FilmName.ToLower.Contains("bridget jones") AndAlso FilmName.ToLower.Contains("diary") AndAlso _NameYear.Equals(0)
                    TheMovieDbLink = "http://www.themoviedb.org/movie/634-bridget-jones-s-diary"
                    SearchName = "Bridget Jones's Diary"
                    Link = "/title/tt0243155"
                    Return True
                ' Only the second Contains is tied to year 0.
                Case Is = FilmName.ToLower.Contains("dunston licenza di ridere") OrElse FilmName.ToLower.Contains("dunston checks in") AndAlso _NameYear.Equals(0)
                    TheMovieDbLink = "http://www.themoviedb.org/movie/17414-dunston-checks-in"
                    SearchName = "Dunston Checks In"
                    Link = "/title/tt0116151"
                    Return True
                ' Only the second spelling is tied to year 0.
                Case Is = FilmName.ToLower.Contains("dr strangelove") OrElse FilmName.ToLower.Contains("dr. strangelove") AndAlso _NameYear.Equals(0)
                    TheMovieDbLink = "http://www.themoviedb.org/movie/935-dr-strangelove-or-how-i-learned-to-stop-worrying-and-love-the-bomb"
                    SearchName = "Dr. Strangelove or: How I Learned to Stop Worrying and Love the Bomb"
                    Link = "/title/tt0057012"
                    Return True
                Case Is = FilmName.ToLower.Contains("corky romano") AndAlso _NameYear.Equals(0)
                    TheMovieDbLink = "http://www.themoviedb.org/movie/17708-corky-romano"
                    SearchName = "Corky Romano"
                    Link = "/title/tt0250310"
                    Return True
                Case Is = FilmName.ToLower.Equals("commando") AndAlso _NameYear.Equals(0)
                    TheMovieDbLink = "http://www.themoviedb.org/movie/10999-commando"
                    SearchName = "Commando"
                    Link = "/title/tt0088944"
                    Return True
                Case Is = FilmName.ToLower.Contains("c'est pas parce qu'on") AndAlso _NameYear.Equals(0)
                    SearchName = "C'est pas parce qu'on a rien à dire qu'il faut fermer sa gueule..."
                    Link = "/title/tt0155581"
                    TheMovieDbLink = "http://www.themoviedb.org/movie/58652-c-est-pas-parce-qu-on-n-a-rien-a-dire-qu-il-faut-fermer-sa-gueule?language=fr"
                    Return True
                Case Is = FilmName.ToLower.Contains("certamente") AndAlso _NameYear.Equals(0)
                    TheMovieDbLink = "http://www.themoviedb.org/movie/8390-definitely-maybe"
                    SearchName = "Definitely, Maybe"
                    Link = "/title/tt0832266"
                    Return True
                Case Is = FilmName.ToLower.Contains("ehi ci stai") AndAlso _NameYear.Equals(0)
                    TheMovieDbLink = "http://www.themoviedb.org/movie/17258-the-pick-up-artist"
                    SearchName = "Ehi Ci Stai"
                    Link = "/title/tt0093737"
                    Return True
                Case Is = FilmName.ToLower.Contains("hachiko") AndAlso _NameYear.Equals(0)
                    TheMovieDbLink = "http://www.themoviedb.org/movie/28178-hachi-a-dog-s-tale"
                    SearchName = "Hachi: A Dog's Tale"
                    Link = "/title/tt1028532"
                    Return True
                ' The parentheses make the zero-year condition cover both spellings.
                Case Is = (FilmName.ToLower.Equals("m a s h") OrElse FilmName.ToLower.Equals("mash")) AndAlso _NameYear.Equals(0)
                    TheMovieDbLink = "http://www.themoviedb.org/movie/651-mash"
                    SearchName = "M.A.S.H."
                    Link = "/title/tt0068098"
                    Return True
                Case Is = (FilmName.ToLower.Equals("man from deep river") OrElse FilmName.ToLower.Equals("sacrifice!")) AndAlso _NameYear.Equals(0)
                    TheMovieDbLink = "http://www.themoviedb.org/movie/68146-il-paese-del-sesso-selvaggio"
                    SearchName = "Man from Deep River"
                    Link = "/title/tt0069956"
                    Return True
                Case Is = (FilmName.ToLower.Contains("rise of the reeker") OrElse FilmName.ToLower.Contains("rise of reeker")) AndAlso _NameYear.Equals(0)
                    TheMovieDbLink = "http://www.themoviedb.org/movie/18616-no-man-s-land-the-rise-of-reeker"
                    SearchName = "No Man's Land: The Rise of Reeker"
                    Link = "/title/tt1090671"
                    Return True
                Case Is = FilmName.ToLower.Contains("silent hill") AndAlso FilmName.ToLower.Contains("revelation") AndAlso _NameYear.Equals(0)
                    TheMovieDbLink = "http://www.themoviedb.org/movie/61012-silent-hill-revelation"
                    SearchName = "Silent Hill: Revelation 3D"
                    Link = "/title/tt0938330"
                    Return True
                Case Is = (FilmName.ToLower.Contains("southpark") OrElse FilmName.ToLower.Equals("south park")) AndAlso _NameYear.Equals(0)
                    ' Sets TheMovieDbLink to an empty string explicitly, clearing any earlier
                    ' value rather than leaving it.
                    TheMovieDbLink = String.Empty
                    SearchName = "South Park"
                    Link = "/title/tt0121955"
                    Return True
                Case Is = (FilmName.ToLower.Contains("sta zitto non rompere") OrElse FilmName.ToLower.Equals("ruby & quentin") OrElse FilmName.ToLower.Equals("tais-toi!") OrElse FilmName.ToLower.Equals("shut up!")) AndAlso _NameYear.Equals(0)
                    TheMovieDbLink = "http://www.themoviedb.org/movie/7229-tais-toi"
                    SearchName = "Tais-toi!"
                    Link = "/title/tt0310203"
                    Return True
                Case Is = FilmName.ToLower.Contains("the assassination of jesse james") AndAlso _NameYear.Equals(0)
                    TheMovieDbLink = "http://www.themoviedb.org/movie/4512-the-assassination-of-jesse-james-by-the-coward-robert-ford"
                    SearchName = "The Assassination of Jesse James by the Coward Robert Ford"
                    Link = "/title/tt0443680"
                    Return True
                Case Is = FilmName.ToLower.Contains("the pick of destiny") AndAlso _NameYear.Equals(0)
                    TheMovieDbLink = "http://www.themoviedb.org/movie/2179-tenacious-d-in-the-pick-of-destiny"
                    SearchName = "Tenacious D in The Pick of Destiny"
                    Link = "/title/tt0365830"
                    Return True
                Case Is = FilmName.ToLower.Contains("the stranger & the gunfighter") AndAlso _NameYear.Equals(0)
                    TheMovieDbLink = "http://www.themoviedb.org/movie/42544-el-k-rate-el-colt-y-el-impostor"
                    SearchName = "The Stranger & the Gunfighter"
                    Link = "/title/tt0071784"
                    Return True
                Case Is = (FilmName.ToLower.Contains("legends of valhalla: thor") OrElse FilmName.ToLower.Contains("thor legend of the magical hammer")) AndAlso _NameYear.Equals(0)
                    TheMovieDbLink = "http://www.themoviedb.org/movie/106631-hetjur-valhallar-r"
                    SearchName = "Thor Legend Of The Magical Hammer"
                    Link = "/title/tt1241721"
                    Return True
                Case Is = (FilmName.ToLower.Contains("un mercoledì da leoni") OrElse FilmName.ToLower.Contains("un mercoledi da leoni") OrElse FilmName.ToLower.Equals("big wednesday")) AndAlso _NameYear.Equals(0)
                    TheMovieDbLink = "http://www.themoviedb.org/movie/18387-big-wednesday"
                    SearchName = "Big Wednesday"
                    Link = "/title/tt0077235"
                    Return True
                Case Is = (FilmName.ToLower.Contains("blade ii") OrElse FilmName.ToLower.Contains("blade 2")) AndAlso _NameYear.Equals(0)
                    TheMovieDbLink = "http://www.themoviedb.org/movie/36586-blade-ii"
                    SearchName = "Blade II"
                    Link = "/title/tt0187738"
                    Return True
                Case Is = (FilmName.ToLower = "columbiana" OrElse FilmName.ToLower = "colombiana") AndAlso _NameYear.Equals(0)
                    TheMovieDbLink = "http://www.themoviedb.org/movie/62835-colombiana"
                    SearchName = "Colombiana"
                    Link = "/title/tt1657507"
                    Return True
                Case Is = (FilmName.ToLower = "l esplosivo piano di bazil" OrElse FilmName.ToLower = "micmacs à tire-larigot" OrElse FilmName.ToLower = "micmacs") AndAlso _NameYear.Equals(0)
                    TheMovieDbLink = "http://www.themoviedb.org/movie/27936-micmacs-tire-larigot"
                    SearchName = "Micmacs"
                    Link = "/title/tt1149361"
                    Return True
                Case Is = (FilmName.ToLower.Contains("lo zio boonmee") OrElse FilmName.ToLower.Contains("uncle boonmee")) AndAlso _NameYear.Equals(0)
                    TheMovieDbLink = "http://www.themoviedb.org/movie/38368-loong-boonmee-raleuk-chat"
                    SearchName = "Uncle Boonmee"
                    Link = "/title/tt1588895"
                    Return True
                Case Is = (FilmName.ToLower = "marty, vita di un timido" OrElse FilmName.ToLower = "marty") AndAlso _NameYear.Equals(0)
                    TheMovieDbLink = "http://www.themoviedb.org/movie/15919-marty"
                    SearchName = "Marty"
                    Link = "/title/tt0048356"
                    Return True
                Case Is = (FilmName.ToLower = "radiazioni bx distruzione uomo" OrElse FilmName.ToLower = "the incredible shrinking man") AndAlso _NameYear.Equals(0)
                    TheMovieDbLink = "http://www.themoviedb.org/movie/31682-the-incredible-shrinking-man"
                    SearchName = "The Incredible Shrinking Man"
                    Link = "/title/tt0050539"
                    Return True
                Case Is = FilmName.ToLower.Contains("the gruffalo") AndAlso _NameYear.Equals(0)
                    TheMovieDbLink = "http://www.themoviedb.org/movie/28118-the-gruffalo"
                    SearchName = "The Gruffalo"
                    Link = "/title/tt1461418"
                    Return True
                Case Is = FilmName.ToLower.Contains("two thirteen") AndAlso _NameYear.Equals(0)
                    TheMovieDbLink = "http://www.themoviedb.org/movie/39303-2-13"
                    SearchName = "Two Thirteen"
                    Link = "/title/tt1002561"
                    Return True
                Case Is = FilmName.ToLower.Contains("des mondes la boussole") AndAlso _NameYear.Equals(0)
                    TheMovieDbLink = "http://www.themoviedb.org/movie/2268-the-golden-compass"
                    SearchName = "The Golden Compass"
                    Link = "/title/tt0385752"
                    Return True
                Case Is = FilmName.ToLower.Contains("rencontre de forrester") AndAlso _NameYear.Equals(0)
                    TheMovieDbLink = "http://www.themoviedb.org/movie/711-finding-forrester"
                    SearchName = "A la rencontre de Forrester"
                    Link = "/title/tt0181536"
                    Return True
                Case Is = FilmName.ToLower.Contains("deathproof") AndAlso _NameYear.Equals(0)
                    TheMovieDbLink = "http://www.themoviedb.org/movie/1991-death-proof"
                    SearchName = "Death Proof"
                    Link = "/title/tt1028528"
                    Return True
                Case Is = FilmName.ToLower.Contains("hercules") AndAlso FilmName.ToLower.Contains("the circle of fire") AndAlso _NameYear.Equals(0)
                    TheMovieDbLink = "http://www.themoviedb.org/movie/75822-hercules-and-the-circle-of-fire"
                    SearchName = "Hercules and the Circle of Fire"
                    Link = "/title/tt0110016"
                    Return True
                Case Is = FilmName.ToLower.Contains("hercules") AndAlso FilmName.ToLower.Contains("the lost kingdom") AndAlso _NameYear.Equals(0)
                    TheMovieDbLink = "http://www.themoviedb.org/movie/75826-hercules-and-the-lost-kingdom"
                    SearchName = "Hercules and the Lost Kingdom"
                    Link = "/title/tt0110017"
                    Return True
                Case Is = FilmName.ToLower.Contains("legacy") AndAlso FilmName.ToLower.Contains("black ops") AndAlso _NameYear.Equals(0)
                    TheMovieDbLink = "http://www.themoviedb.org/movie/45568-legacy"
                    SearchName = "Legacy: Black Ops"
                    Link = "/title/tt1436034"
                    Return True
                Case Is = FilmName.ToLower.Contains("national lampoons vacation") AndAlso _NameYear.Equals(0)
                    TheMovieDbLink = "http://www.themoviedb.org/movie/11153-national-lampoon-s-vacation"
                    SearchName = "National Lampoons Vacation"
                    Link = "/title/tt0085995"
                    Return True
                Case Is = (FilmName.ToLower.Contains("nobita mermaid") OrElse FilmName.ToLower.Contains("nobita's mermaid legend")) AndAlso _NameYear.Equals(0)
                    TheMovieDbLink = "http://www.themoviedb.org/movie/86184-eiga-doraemon-nobita-no-ningyo-daikaisen"
                    SearchName = "Doraemon the Movie: Nobita's Mermaid Legend"
                    Link = "/title/tt1613031"
                    Return True
                Case Is = FilmName.ToLower.Equals("recreator") AndAlso _NameYear.Equals(0)
                    TheMovieDbLink = "http://www.themoviedb.org/movie/127594-recreator"
                    SearchName = "Recreator"
                    Link = "/title/tt1540005"
                    Return True
                Case Is = FilmName.ToLower.Equals("sparks") AndAlso _NameYear.Equals(0)
                    TheMovieDbLink = "http://www.themoviedb.org/movie/171776-sparks"
                    SearchName = "Sparks"
                    Link = "/title/tt2234429"
                    Return True
                Case Is = FilmName.ToLower.Equals("the voyage of the dawn treader") AndAlso _NameYear.Equals(0)
                    TheMovieDbLink = "http://www.themoviedb.org/movie/10140-the-chronicles-of-narnia-the-voyage-of-the-dawn-treader"
                    SearchName = "The Chronicles of Narnia: The Voyage of the Dawn Treader"
                    Link = "/title/tt0980970"
                    Return True
                ' Both alternatives compare the same text, so the group is true exactly when the
                ' name equals it.
                Case Is = (FilmName.ToLower.Equals("vicky & the treasure of the gods") OrElse FilmName.ToLower.Equals("vicky & the treasure of the gods")) AndAlso _NameYear.Equals(0)
                    TheMovieDbLink = "http://www.themoviedb.org/movie/80109-wickie-auf-gro-er-fahrt"
                    SearchName = "Vicky and the Treasure of the Gods"
                    Link = "/title/tt1584941"
                    Return True
                Case Is = FilmName.ToLower.Equals("abducted") AndAlso _NameYear.Equals(0)
                    TheMovieDbLink = "http://www.themoviedb.org/movie/157663-layover"
                    SearchName = "Abducted"
                    Link = "/title/tt2306236"
                    Return True
                Case Is = FilmName.ToLower.Contains("arthur 3") AndAlso _NameYear.Equals(0)
                    TheMovieDbLink = "http://www.themoviedb.org/movie/42949-arthur-et-la-guerre-des-deux-mondes"
                    SearchName = "Arthur 3: The War of the Two Worlds"
                    Link = "/title/tt0940656"
                    Return True
                Case Is = (FilmName.ToLower.Equals("attila le hun") OrElse FilmName.ToLower.Equals("attila the hun")) AndAlso _NameYear.Equals(0)
                    TheMovieDbLink = "http://www.themoviedb.org/movie/18976-attila"
                    SearchName = "Attila"
                    Link = "/title/tt0259127"
                    Return True
                Case Is = (FilmName.ToLower.Contains("au nom de la lib") OrElse FilmName.ToLower.Equals("catch a fire")) AndAlso _NameYear.Equals(0)
                    TheMovieDbLink = "http://www.themoviedb.org/movie/1123-catch-a-fire"
                    SearchName = "Au nom de la liberté"
                    Link = "/title/tt0437232"
                    Return True
                Case Is = (FilmName.ToLower.Equals("blindes") OrElse FilmName.ToLower.Equals("armored")) AndAlso _NameYear.Equals(0)
                    TheMovieDbLink = "http://www.themoviedb.org/movie/4597-armored"
                    SearchName = "Armored"
                    Link = "/title/tt0913354"
                    Return True
                Case Is = (FilmName.ToLower.Equals("city of life and death") OrElse FilmName.ToLower.Equals("city of life & death") OrElse FilmName.ToLower.Equals("nanjing! nanjing!")) AndAlso _NameYear.Equals(0)
                    TheMovieDbLink = "http://www.themoviedb.org/movie/21345-nanjing-nanjing"
                    SearchName = "City of Life and Death"
                    Link = "/title/tt1124052"
                    Return True
                Case Is = (FilmName.ToLower.Equals("creance de sang") OrElse FilmName.ToLower.Equals("blood work")) AndAlso _NameYear.Equals(0)
                    TheMovieDbLink = "http://www.themoviedb.org/movie/9573-blood-work"
                    SearchName = "Blood Work"
                    Link = "/title/tt0309377"
                    Return True
                Case Is = (FilmName.ToLower.Equals("demineur") OrElse FilmName.ToLower.Equals("the hurt locker")) AndAlso _NameYear.Equals(0)
                    TheMovieDbLink = "http://www.themoviedb.org/movie/12162-the-hurt-locker"
                    SearchName = "The Hurt Locker"
                    Link = "/title/tt0887912"
                    Return True
                Case Is = (FilmName.ToLower.Equals("detour mortel") OrElse FilmName.ToLower.Equals("wrong turn")) AndAlso _NameYear.Equals(0)
                    TheMovieDbLink = "http://www.themoviedb.org/movie/9902-wrong-turn"
                    SearchName = "Wrong Turn"
                    Link = "/title/tt0295700"
                    Return True
                Case Is = (FilmName.ToLower.Equals("dragon age: blood mage no seisen") OrElse FilmName.ToLower.Equals("dragon age: dawn of the seeker")) AndAlso _NameYear.Equals(0)
                    TheMovieDbLink = "http://www.themoviedb.org/movie/103173-dragon-age-dawn-of-the-seeker"
                    SearchName = "Dragon Age: Dawn of the Seeker"
                    Link = "/title/tt1709652"
                    Return True
                Case Is = FilmName.ToLower.Equals("entity") AndAlso _NameYear.Equals(0)
                    TheMovieDbLink = "http://www.themoviedb.org/movie/131887-entity"
                    SearchName = "Entity"
                    Link = "/title/tt1842356"
                    Return True
                Case Is = (FilmName.ToLower.Equals("ip man") OrElse FilmName.ToLower.Equals("yip man")) AndAlso _NameYear.Equals(0)
                    TheMovieDbLink = "http://www.themoviedb.org/movie/14756-ip-man"
                    SearchName = "Ip Man"
                    Link = "/title/tt1220719"
                    Return True
                Case Is = (FilmName.ToLower.Equals("la cité interdite") OrElse FilmName.ToLower.Equals("la cite interdite") OrElse FilmName.ToLower.Equals("curse of the golden flower")) AndAlso _NameYear.Equals(0)
                    TheMovieDbLink = "http://www.themoviedb.org/movie/1494-man-cheng-jin-dai-huang-jin-jia"
                    SearchName = "Curse of the Golden Flower"
                    Link = "/title/tt0473444"
                    Return True
                Case Is = (FilmName.ToLower.Equals("le mariage de l'année") OrElse FilmName.ToLower.Equals("le mariage de l'annee")) AndAlso _NameYear.Equals(0)
                    TheMovieDbLink = "http://www.themoviedb.org/movie/16162-the-best-man"
                    SearchName = "Le Mariage de l'annee"
                    Link = "/title/tt0168501"
                    Return True
                Case Is = FilmName.ToLower.Equals("61") AndAlso _NameYear.Equals(0)
                    TheMovieDbLink = "http://www.themoviedb.org/movie/20536-61"
                    SearchName = "61*"
                    Link = "/title/tt0250934"
                    Return True

                ' Sets SearchName for the search text and WebName for the alternative name
                ' separately, so both are available afterwards.
                Case Is = FilmName.ToLower.Equals("american virgins") AndAlso _NameYear.Equals(0)
                    SearchName = "Gettin' In"
                    WebName = "American Virgins"
                    TheMovieDbLink = "http://www.themoviedb.org/movie/210411-american-virgins"
                    Link = "/title/tt2204282"
                    Return True
                Case Is = FilmName.ToLower.Equals("ate que a sorte nos separe") AndAlso _NameYear.Equals(0)
                    SearchName = "Ate Que a Sorte Nos Separe"
                    WebName = "Till Luck Do Us Part"
                    TheMovieDbLink = "http://www.themoviedb.org/movie/154441-at-que-a-sorte-nos-separe"
                    Link = "/title/tt2332518"
                    Return True
                ' By precedence the first two alternatives match at any year, and only the last
                ' needs year 0.
                Case Is = FilmName.ToLower.Equals("always san chome no yuhi") OrElse FilmName.ToLower.Contains("sunset on third street") OrElse FilmName.ToLower.Equals("always san-chôme no yûhi") AndAlso _NameYear.Equals(0)
                    SearchName = "Always - Sunset on Third Street"
                    WebName = "Always San Chome No Yuhi"
                    TheMovieDbLink = "http://www.themoviedb.org/movie/13430-always-san-ch-me-no-y-h"
                    Link = "/title/tt0488870"
                    Return True
                Case Is = FilmName.ToLower.Contains("airport 79") AndAlso _NameYear.Equals(0)
                    SearchName = "Airport 79"
                    Link = "/title/tt0078740"
                    TheMovieDbLink = "http://www.themoviedb.org/movie/29723-airport-79-the-concorde"
                    Return True
                Case Is = FilmName.ToLower.Equals("a d") AndAlso _NameYear.Equals(0)
                    SearchName = "A.D."
                    Link = "/title/tt0088471"
                    TheMovieDbLink = "http://www.themoviedb.org/movie/2641-a-d"
                    Return True
                Case Is = FilmName.ToLower.Equals("augustus") AndAlso _NameYear.Equals(0)
                    SearchName = "Imperium: Augustus"
                    Link = "/title/tt0340529"
                    TheMovieDbLink = "http://www.themoviedb.org/movie/58933-imperium-augustus"
                    Return True
                Case Is = FilmName.ToLower.Contains("camp fema") AndAlso _NameYear.Equals(0)
                    SearchName = "American Lockdown: Camp FEMA Part 1"
                    Link = "/title/tt1566925"
                    TheMovieDbLink = "http://www.themoviedb.org/movie/144777-american-lockdown-camp-fema-part-1"
                    Return True
                Case Is = (FilmName.ToLower.Contains("claudine's return") OrElse FilmName.ToLower.Equals("kiss of fire")) AndAlso _NameYear.Equals(0)
                    WebName = "Kiss Of Fire"
                    Link = "/title/tt0120634"
                    TheMovieDbLink = "http://www.themoviedb.org/movie/76658-kiss-of-fire"
                    Return True
                ' No zero-year condition: this case matches whatever year was given.
                Case Is = (FilmName.ToLower.Contains("dragnet 1966"))
                    WebName = "Dragnet 1966"
                    Link = "/title/tt0064257"
                    Return True
                Case Is = (FilmName.ToLower.Contains("due samurai per cento geishe") OrElse FilmName.ToLower.Equals("2 samurai per 100 geishe")) AndAlso _NameYear.Equals(0)
                    WebName = "2 Samurai Per 100 Geishe"
                    Link = "/title/tt0055938"
                    TheMovieDbLink = "http://www.themoviedb.org/movie/132076-2-samurai-per-100-geishe"
                    Return True
                Case Is = (FilmName.ToLower.Contains("frontier(s)") OrElse FilmName.ToLower.Equals("frontière(s)") OrElse FilmName.ToLower.Equals("frontiers ai confini dell inferno")) AndAlso _NameYear.Equals(0)
                    WebName = "frontière(s)"
                    Link = "/title/tt0814685"
                    TheMovieDbLink = "http://www.themoviedb.org/movie/13492-fronti-re-s"
                    Return True
                Case Is = (FilmName.ToLower.Equals("g i joe") OrElse FilmName.ToLower.Contains("gi joe")) AndAlso _NameYear.Equals(0)
                    WebName = "G.I. Joe: Retaliation"
                    Link = "/title/tt1583421"
                    TheMovieDbLink = "http://www.themoviedb.org/movie/72559-g-i-joe-retaliation"
                    Return True
                Case Is = (FilmName.ToLower.Equals("gotham") OrElse FilmName.ToLower.Contains("the dark knight rises")) AndAlso _NameYear.Equals(0)
                    WebName = "The Dark Knight Rises"
                    Link = "/title/tt1345836"
                    TheMovieDbLink = "http://www.themoviedb.org/movie/49026-the-dark-knight-rises"
                    Return True
                Case Is = FilmName.ToLower.Equals("green") AndAlso _NameYear.Equals(0)
                    WebName = "Green"
                    Link = "/title/tt1826684"
                    TheMovieDbLink = "http://www.themoviedb.org/movie/128499-green"
                    Return True
                Case Is = (FilmName.ToLower.Contains("history of the world") AndAlso _NameYear.Equals(0))
                    WebName = "History of the World"
                    Link = "/title/tt0082517"
                    TheMovieDbLink = "http://www.themoviedb.org/movie/10156-history-of-the-world-part-i"
                    Return True
                Case Is = (FilmName.ToLower.Contains("painted skin") OrElse FilmName.ToLower.Contains("hua pi 2")) AndAlso _NameYear.Equals(0)
                    WebName = "Painted Skin: The Resurrection"
                    Link = "/title/tt2371411"
                    TheMovieDbLink = "http://www.themoviedb.org/movie/124471-painted-skin-the-resurrection"
                    Return True
                Case Is = FilmName.ToLower.Contains("i am curious yellow") AndAlso _NameYear.Equals(0)
                    WebName = "I Am Curious (Yellow)"
                    Link = "/title/tt0061834"
                    TheMovieDbLink = "http://www.themoviedb.org/movie/42695-jag-r-nyfiken-en-film-i-gult"
                    Return True
                Case Is = FilmName.ToLower.Equals("i will always love you") AndAlso _NameYear.Equals(0)
                    SearchName = "I Will Always Love You"
                    Link = "/title/tt0497777"
                    TheMovieDbLink = "http://www.themoviedb.org/movie/167915-i-will-always-love-you"
                    Return True
                Case Is = (FilmName.ToLower.Equals("king kong vs godzilla") OrElse FilmName.ToLower.Equals("kingu kongu tai gojira")) AndAlso _NameYear.Equals(0)
                    SearchName = "King Kong Vs Godzilla"
                    Link = "/title/tt0056142"
                    TheMovieDbLink = "http://www.themoviedb.org/movie/1680-kingu-kongu-tai-gojira"
                    Return True
                ' The inner AndAlso binds before OrElse: the first name, or both of the other two
                ' substrings. The outer parentheses then make the whole group need year 0.
                Case Is = (FilmName.ToLower.Equals("yau ching yam shui baau") OrElse FilmName.ToLower.Contains("love me") AndAlso FilmName.ToLower.Contains("love my money")) AndAlso _NameYear.Equals(0)
                    WebName = "Yau ching yam shui baau"
                    Link = "/title/tt0338565"
                    TheMovieDbLink = "http://www.themoviedb.org/movie/45473-yau-ching-yam-shui-baau"
                    Return True
                Case Is = (FilmName.ToLower.Equals("meridian") OrElse FilmName.ToLower.Contains("meridian kiss of the beast")) AndAlso _NameYear.Equals(0)
                    WebName = "Meridian"
                    Link = "/title/tt0100139"
                    TheMovieDbLink = "http://www.themoviedb.org/movie/72756-meridian"
                    Return True
                Case Is = (FilmName.ToLower.Equals("meteor") OrElse FilmName.ToLower.Contains("meteor path to destruction")) AndAlso _NameYear.Equals(0)
                    WebName = "Meteor"
                    Link = "/title/tt1260995"
                    TheMovieDbLink = "http://www.themoviedb.org/movie/65990-meteor"
                    Return True
                Case Is = (FilmName.ToLower.Equals("moving day") AndAlso _NameYear.Equals(0))
                    WebName = "Moving Day"
                    Link = "/title/tt1864526"
                    TheMovieDbLink = "http://www.themoviedb.org/movie/119740-moving-day"
                    Return True
                Case Is = (FilmName.ToLower.Equals("non dirmelo... non ci credo") OrElse FilmName.ToLower.Equals("non dirmelo non ci credo")) AndAlso _NameYear.Equals(0)
                    WebName = "Non Dirmelo... Non Ci Credo"
                    Link = "/title/tt0101356"
                    TheMovieDbLink = "http://www.themoviedb.org/movie/23303-another-you"
                    Return True
                Case Is = (FilmName.ToLower.Equals("pirates of the caribbean: on stranger tides") OrElse FilmName.ToLower.Equals("on stranger tides")) AndAlso _NameYear.Equals(0)
                    SearchName = "Pirates of the Caribbean: On Stranger Tides"
                    Link = "/title/tt1298650"
                    TheMovieDbLink = "http://www.themoviedb.org/movie/1865-pirates-of-the-caribbean-on-stranger-tides"
                    Return True
                ' Needs one substring plus either of two others, all under year 0.
                Case Is = (FilmName.ToLower.Contains("paco") AndAlso (FilmName.ToLower.Contains("magical picture book") OrElse FilmName.ToLower.Contains("magical book")) AndAlso _NameYear.Equals(0))
                    WebName = "Pako to maho no ehon"
                    Link = "/title/tt1056435"
                    TheMovieDbLink = "http://www.themoviedb.org/movie/68308-pako-to-mah-no-ehon"
                    Return True
                Case Is = (FilmName.ToLower.Equals("pornography") OrElse FilmName.ToLower.Equals("pornography a thriller")) AndAlso _NameYear.Equals(0)
                    WebName = "Pornography A Thriller"
                    Link = "/title/tt1144811"
                    TheMovieDbLink = "http://www.themoviedb.org/movie/40854-pornography-a-thriller"
                    Return True
                Case Is = (FilmName.ToLower.Equals("puss in boots the three diablos") AndAlso _NameYear.Equals(0))
                    WebName = "Puss in Boots The Three Diablos"
                    Link = "/title/tt2268617"
                    TheMovieDbLink = "http://www.themoviedb.org/movie/83201-puss-in-boots-the-three-diablos"
                    Return True
                ' Either alternative inside the parentheses requires the same substring, so the
                ' case reduces to that substring plus year 0.
                Case Is = (FilmName.ToLower.Contains("rambo") AndAlso FilmName.ToLower.Contains("first blood") OrElse FilmName.ToLower.Contains("first blood")) AndAlso _NameYear.Equals(0)
                    WebName = "First Blood"
                    Link = "/title/tt0083944"
                    TheMovieDbLink = "http://www.themoviedb.org/movie/1368-first-blood"
                    Return True
                Case Is = (FilmName.ToLower.Equals("rest on your shoulder") OrElse FilmName.ToLower.Contains("jian shang die")) AndAlso _NameYear.Equals(0)
                    SearchName = "Rest on Your Shoulder"
                    WebName = "Jian Shang Die"
                    Link = "/title/tt1990256"
                    TheMovieDbLink = "http://www.themoviedb.org/movie/75464-jian-shang-die"
                    Return True
                Case Is = (FilmName.ToLower.Equals("east of shanghai") OrElse FilmName.ToLower.Contains("rich & strange")) AndAlso _NameYear.Equals(0)
                    SearchName = "East of Shanghai"
                    WebName = "Rich and Strange"
                    Link = "/title/tt0023395"
                    TheMovieDbLink = "http://www.themoviedb.org/movie/36049-rich-and-strange"
                    Return True
                Case Is = FilmName.ToLower.Equals("snap!") AndAlso _NameYear.Equals(0)
                    WebName = "Snap!"
                    Link = "/title/tt0082126"
                    Return True
                Case Is = FilmName.ToLower.Contains("the elf on the shelf") AndAlso _NameYear.Equals(0)
                    WebName = "An Elf's Story"
                    Link = "/title/tt2094761"
                    TheMovieDbLink = "http://www.themoviedb.org/movie/79579-an-elf-s-story"
                    Return True
                Case Is = (FilmName.ToLower.Equals("the three amigos") OrElse FilmName.ToLower.Equals("three amigos") OrElse FilmName.ToLower.Contains("¡three amigos!")) AndAlso _NameYear.Equals(0)
                    SearchName = "¡Three Amigos!"
                    WebName = "The Three Amigos"
                    Link = "/title/tt0092086"
                    TheMovieDbLink = "http://www.themoviedb.org/movie/8388-three-amigos"
                    Return True
                Case Is = (FilmName.ToLower.Equals("tatanka") AndAlso _NameYear.Equals(0))
                    WebName = "Tatanka"
                    Link = "/title/tt1571219"
                    TheMovieDbLink = "http://www.themoviedb.org/movie/63313-tatanka"
                    Return True
                Case Is = (FilmName.ToLower.Equals("ultrà") AndAlso _NameYear.Equals(0))
                    WebName = "Ultrà"
                    Link = "/title/tt0100835"
                    ' The stored link keeps its query part, since nothing here removes it.
                    TheMovieDbLink = "http://www.themoviedb.org/movie/59241-ultr?language=it"
                    Return True
                Case Is = (FilmName.ToLower.Equals("un amour de jeunesse") OrElse FilmName.ToLower.Equals("goodbye first love") OrElse FilmName.ToLower.Contains("un amore di giovent")) AndAlso _NameYear.Equals(0)
                    SearchName = "Goodbye First Love"
                    WebName = "Un amour de jeunesse"
                    Link = "/title/tt1618447"
                    TheMovieDbLink = "http://www.themoviedb.org/movie/82327-un-amour-de-jeunesse"
                    Return True
                Case Is = (FilmName.ToLower.Equals("westward ho") AndAlso _NameYear.Equals(0))
                    WebName = "Westward Ho"
                    Link = "/title/tt0119053"
                    TheMovieDbLink = "http://www.themoviedb.org/movie/14342-almost-heroes"
                    Return True
                Case Is = (FilmName.ToLower.Contains("what the bleep do we know") AndAlso _NameYear.Equals(0))
                    WebName = "What the Bleep Do We Know!?"
                    Link = "/title/tt0399877"
                    TheMovieDbLink = "http://www.themoviedb.org/movie/8357-what-the-do-we-k-now"
                    Return True
                Case Is = (FilmName.ToLower.Contains("atraco!") AndAlso _NameYear.Equals(0))
                    WebName = "¡Atraco!"
                    Link = "/title/tt2203951"
                    TheMovieDbLink = "http://www.themoviedb.org/movie/138092-atraco"
                    Return True
                Case Is = (FilmName.ToLower.Contains("si vivimos todos juntos") AndAlso _NameYear.Equals(0))
                    WebName = "All Together"
                    Link = "/title/tt1674057"
                    TheMovieDbLink = "http://www.themoviedb.org/movie/86391-et-si-on-vivait-tous-ensemble"
                    Return True
                Case Is = (FilmName.ToLower.Equals("bad company") OrElse FilmName.ToLower.Contains("protocollo praga")) AndAlso _NameYear.Equals(0)
                    SearchName = "Bad Company"
                    Link = "/title/tt0280486"
                    TheMovieDbLink = "http://www.themoviedb.org/movie/3132-bad-company"
                    Return True
                Case Is = (FilmName.ToLower.Contains("birdwatchers") AndAlso FilmName.ToLower.Contains("la terra degli uomini rossi") AndAlso _NameYear.Equals(0))
                    WebName = "Birdwatchers"
                    Link = "/title/tt1054674"
                    TheMovieDbLink = "http://www.themoviedb.org/movie/12811-la-terra-degli-uomini-rossi"
                    Return True
                Case Is = (FilmName.ToLower.Contains("buongiorno pap") OrElse FilmName.ToLower.Equals("out of the blue")) AndAlso _NameYear.Equals(0)
                    SearchName = "Out of the Blue"
                    WebName = "Buongiorno Papa"
                    Link = "/title/tt2751576"
                    TheMovieDbLink = "http://www.themoviedb.org/movie/175116-buongiorno-pap?language=it"
                    Return True
                Case Is = (FilmName.ToLower.Contains("anaconda") AndAlso FilmName.ToLower.Contains("trail of blood") AndAlso _NameYear.Equals(0))
                    SearchName = "Anacondas: Trail of Blood"
                    Link = "/title/tt1150934"
                    TheMovieDbLink = "http://www.themoviedb.org/movie/19543-anaconda-4-trail-of-blood"
                    Return True
                ' Matches the bare letter or the letter in single quotes, only with year 0.
                Case Is = (FilmName.ToLower.Equals("d") OrElse FilmName.ToLower.Equals("'d'")) AndAlso _NameYear.Equals(0)
                    SearchName = "D"
                    Link = "/title/tt0454435"
                    TheMovieDbLink = "http://www.themoviedb.org/movie/97361-d"
                    Return True
                Case Is = (FilmName.ToLower.Equals("diecovery") OrElse FilmName.ToLower.Equals("the ghost hid the corpse")) AndAlso _NameYear.Equals(0)
                    WebName = "The Ghost Hid the Corpse"
                    Link = "/title/tt2455580"
                    TheMovieDbLink = "http://www.themoviedb.org/movie/127126-phee-suan-suph"
                    Return True
                Case Is = (FilmName.ToLower.Contains("dragon lore") AndAlso FilmName.ToLower.Contains("curse of the shadow") AndAlso _NameYear.Equals(0))
                    WebName = "SAGA - Curse of the Shadow"
                    Link = "/title/tt2250234"
                    TheMovieDbLink = "http://www.themoviedb.org/movie/198677-saga-curse-of-the-shadow"
                    Return True
                Case Is = (FilmName.ToLower.Contains("godzilla") AndAlso FilmName.ToLower.Contains("hedorah") AndAlso _NameYear.Equals(0))
                    Link = "/title/tt0067148"
                    TheMovieDbLink = "http://www.themoviedb.org/movie/39464-gojira-tai-hedora"
                    Return True
                Case Is = (FilmName.ToLower.Contains("godzilla") AndAlso FilmName.ToLower.Contains("monster zero") AndAlso _NameYear.Equals(0))
                    Link = "/title/tt0059346"
                    TheMovieDbLink = "http://www.themoviedb.org/movie/19545-kaij-daisens"
                    Return True
                Case Is = (FilmName.ToLower.Contains("godzilla") AndAlso FilmName.ToLower.Contains("mothra") AndAlso _NameYear.Equals(0))
                    WebName = "Godzilla Vs Mothra"
                    Link = "/title/tt0104352"
                    TheMovieDbLink = "http://www.themoviedb.org/movie/39465-gojira-tai-mosura"
                    Return True
                ' Two substrings anywhere in the name, so a longer name containing both also
                ' matches.
                Case Is = (FilmName.ToLower.Contains("hulk") AndAlso FilmName.ToLower.Contains("thor") AndAlso _NameYear.Equals(0))
                    WebName = "Hulk Vs Thor"
                    Link = "/title/tt1325753"
                    TheMovieDbLink = "http://www.themoviedb.org/movie/15257-hulk-vs-wolverine"
                    Return True
                Case Is = (FilmName.ToLower.Contains("hungama") AndAlso _NameYear.Equals(0))
                    WebName = "Hungama"
                    Link = "/title/tt0371735"
                    TheMovieDbLink = "http://www.themoviedb.org/movie/21184-hungama"
                    Return True
                Case Is = (FilmName.ToLower.Contains("in love with the dead") AndAlso _NameYear.Equals(0))
                    SearchName = "In Love with the Dead"
                    WebName = "Chung oi"
                    Link = "/title/tt1151318"
                    TheMovieDbLink = "http://www.themoviedb.org/movie/29148-chung-oi"
                    Return True
                Case Is = (FilmName.ToLower.Contains("ken il guerriero") AndAlso FilmName.ToLower.Contains("di julia") AndAlso _NameYear.Equals(0))
                    WebName = "Ken il guerriero - La leggenda di Julia"
                    Link = "/title/tt0456982"
                    TheMovieDbLink = "http://www.themoviedb.org/movie/114370-shin-kyuseishu-densetsu-hokuto-no-ken-yuria-den"
                    Return True
                Case Is = ((FilmName.ToLower.Contains("la clinique de") OrElse FilmName.ToLower.Contains("la clinica dell")) AndAlso _NameYear.Equals(0))
                    WebName = "La clinique de l'amour!"
                    Link = "/title/tt1966505"
                    TheMovieDbLink = "http://www.themoviedb.org/movie/98877-la-clinique-de-l-amour"
                    Return True
                Case Is = ((FilmName.ToLower.Equals("la mula") OrElse FilmName.ToLower.Equals("the mule")) AndAlso _NameYear.Equals(0))
                    WebName = "La Mula"
                    Link = "/title/tt0804509"
                    TheMovieDbLink = "http://www.themoviedb.org/movie/172265-la-mula"
                    Return True
                Case Is = ((FilmName.ToLower.Equals("legion the final exorcism") OrElse FilmName.ToLower.Equals("confession of an exorcist")) AndAlso _NameYear.Equals(0))
                    WebName = "Confession of an Exorcist"
                    Link = "/title/tt0810811"
                    TheMovieDbLink = "http://www.themoviedb.org/movie/57061-costa-chica-confession-of-an-exorcist"
                    Return True
                Case Is = ((FilmName.ToLower.Equals("peter") OrElse FilmName.ToLower.Equals("peter: a study for a portrait of a serial killer")) AndAlso _NameYear.Equals(0))
                    WebName = "Peter: A Study for a Portrait of a Serial Killer"
                    Link = "/title/tt1674780"
                    TheMovieDbLink = "http://www.themoviedb.org/movie/76393-peter-a-study-for-a-portrait-of-a-serial-killer"
                    Return True
                Case Is = (FilmName.ToLower.Equals("7live") AndAlso _NameYear.Equals(0))
                    WebName = "7live"
                    Link = "/title/tt1558246"
                    TheMovieDbLink = "http://www.themoviedb.org/movie/50495-7lives"
                    Return True
                Case Is = (FilmName.ToLower.Equals("a ghost of a chance") AndAlso _NameYear.Equals(0))
                    WebName = "A Ghost of a Chance"
                    Link = "/title/tt1677603"
                    TheMovieDbLink = "http://www.themoviedb.org/movie/130023"
                    Return True
                Case Is = (FilmName.ToLower.Equals("bill") AndAlso _NameYear.Equals(0))
                    WebName = "Meet Bill"
                    Link = "/title/tt0790623"
                    TheMovieDbLink = "https://www.themoviedb.org/movie/13243-meet-bill"
                    Return True
                ' No year condition here either, so this case matches with any year.
                Case Is = (FilmName.ToLower.Contains("american pie") AndAlso FilmName.ToLower.Contains("reunion"))
                    WebName = "American Reunion"
                    Link = "/title/tt1605630"
                    TheMovieDbLink = "https://www.themoviedb.org/movie/71552-american-reunion"
                    Return True
                Case Is = (FilmName.ToLower.Equals("the dark knight") OrElse FilmName.ToLower.Equals("batman the dark knight")) AndAlso _NameYear.Equals(0)
                    WebName = "The Dark Knight"
                    Link = "/title/tt0468569"
                    TheMovieDbLink = "http://www.themoviedb.org/movie/155-the-dark-knight"
                    Return True
                Case Is = (FilmName.ToLower.Equals("13hrs") OrElse FilmName.ToLower.Equals("night wolf")) AndAlso _NameYear.Equals(0)
                    WebName = "Night Wolf"
                    Link = "/title/tt1411232"
                    TheMovieDbLink = "https://www.themoviedb.org/movie/48015-13hrs"
                    Return True
                ' Reads as (Contains('fantastic') AndAlso Contains(...)) OrElse (Equals('4')
                ' AndAlso year 0). The first pair matches at any year, and '4' is compared on
                ' FilmName as given.
                Case Is = FilmName.ToLower.Contains("fantastic") AndAlso FilmName.ToLower.Contains("rise of the silver surfer") OrElse FilmName.Equals("4") AndAlso _NameYear.Equals(0)
                    WebName = "Fantastic 4: Rise of the Silver Surfer"
                    Link = "/title/tt0486576"
                    TheMovieDbLink = "https://www.themoviedb.org/movie/1979-4-rise-of-the-silver-surfer"
                    Return True

                ' Exact names, each mapped to the same series title and path, with no year
                ' condition; a name must equal one of them in full.
                Case Is = (FilmName.ToLower.Equals("my big bird") OrElse FilmName.ToLower.Equals("my buddy's booty") OrElse FilmName.ToLower.Equals("my cake") OrElse FilmName.ToLower.Equals("my chief concern") OrElse FilmName.ToLower.Equals("my chopped liver") OrElse FilmName.ToLower.Equals("my comedy show") OrElse FilmName.ToLower.Equals("my cookie pants") OrElse FilmName.ToLower.Equals("my extra mile") OrElse FilmName.ToLower.Equals("my faith in humanity") OrElse FilmName.ToLower.Equals("my first kill") OrElse FilmName.ToLower.Equals("my happy place") OrElse FilmName.ToLower.Equals("my hypocritical oath") OrElse FilmName.ToLower.Equals("my intern's eyes") OrElse FilmName.ToLower.Equals("my jerks") OrElse FilmName.ToLower.Equals("my last chance") OrElse FilmName.ToLower.Equals("my last words") OrElse FilmName.ToLower.Equals("my lawyer's in love") OrElse FilmName.ToLower.Equals("my life in four cameras") OrElse FilmName.ToLower.Equals("my missed perception") OrElse FilmName.ToLower.Equals("my new role") OrElse FilmName.ToLower.Equals("my new suit") OrElse FilmName.ToLower.Equals("my office") OrElse FilmName.ToLower.Equals("my own personal hell") OrElse FilmName.ToLower.Equals("my quarantine") OrElse FilmName.ToLower.Equals("my rite of passage") OrElse FilmName.ToLower.Equals("my roommates") OrElse FilmName.ToLower.Equals("my saving grace") OrElse FilmName.ToLower.Equals("my soul on fire, part 1") OrElse FilmName.ToLower.Equals("my soul on fire, part 2") OrElse FilmName.ToLower.Equals("my way home") OrElse FilmName.ToLower.Equals("their story ii") OrElse FilmName.ToLower.Equals("my full moon"))
                    SearchName = "Scrubs"
                    Link = "/title/tt0285403"
                    Return True
            End Select
        Catch ex As Exception
        End Try

        ' Reached when no case matched, and also after the empty Catch; e.g. a Nothing FilmName
        ' makes ToLower throw and the method returns False, so SearchFilm goes on to the web
        ' search.
        Return False
    End Function
End Class
