' Reads IMDb search-result and title pages, held as raw HTML strings, and picks out links, names,
' years, parental rating, plot and original title; it also offers three ways to download a page.
' FindShortFilm and FindSeriesByEpisode walk the numbered result anchors ("fn_al_tt_1",
' "fn_al_tt_2", ...) one entry at a time, cutting the front off the page string as they go, and
' keep fallback candidates in sorted lists keyed by four-digit year. Both write the shared
' _WebName field. The title-page parsers are standalone regex or string scans over HTML the caller
' has already fetched, and only FindOriginalTitle may fetch a releaseinfo page itself through
' GetHtml. GetHtml alternates its user agent through the shared ChangeAgent flag and sets
' _IsGoogleDead on a 503 from a Google address.
Imports System.Text.RegularExpressions
Imports System.Web.HttpUtility
Imports HtmlAgilityPack
Imports System.Data.SqlClient
Imports System.Security.Cryptography
Imports System.Net.Http


Imports System.Threading
Imports System.Windows.Forms
Imports System.Drawing
Imports System.Windows

Partial Public Class FindUtils
    Implements IDisposable

    ''' <summary>
    ''' Returns the link of a result entry tagged as a short (not a TV episode) whose name, or an
    ''' "aka" name, matches FilmName. It returns the year-list fallback when no entry matches
    ''' directly, and "none" when neither gives anything. A direct match stops the scan, so the
    ''' first matching entry in page order wins.
    ''' </summary>
    Public Function FindShortFilm(ByVal WebSource As String, FilmName As String, ByVal NameYear As Integer) As String
        ' Both lists get the same key on every Add, so position i refers to the same entry in
        ' each; the final loop relies on this. Only the first entry seen for a year is kept, and
        ' unparsed years share the key 0.
        Dim SortIMDBLinkByYear As New SortedList(Of Integer, String)
        Dim IMDBNamesByYear As New SortedList(Of Integer, String)
        Dim ILink As String = String.Empty
        Dim IMDBLinkResult As String = String.Empty
        Dim IMDByear As String = String.Empty
        ' Used to reject entries dated after the current year.
        Dim CurrentYear As String = Now.Year.ToString
        Dim IMDBName As String = String.Empty
        Dim ANumberedIMDBName As String = String.Empty
        Dim AlsoKnownIMDbName As String = String.Empty
        Dim ResultName As String = String.Empty

        ' The search name is normalized to the one-word spelling before any comparison.
        FilmName = FilmName.Replace("Sponge Bob", "SpongeBob")

        ' Dropping "(I)" keeps that tag from being seen as the first parenthesis by the year
        ' checks below.
        WebSource = WebSource.Replace("(I)", "")
        ' With no "fn_al_tt_" marker the page is left as is, and the loop below finds nothing.
        If WebSource.IndexOf("fn_al_tt_") <> -1 Then WebSource = WebSource.Remove(0, WebSource.IndexOf("fn_al_tt_"))

        ' Suffix of the current entry's anchor; it has to advance in step with the entries,
        ' because names are looked up by "fn_al_tt_" & FNCounter.
        Dim FNCounter As Integer = 1
        Try

            ' The scan ends when the markers run out or as soon as a direct match sets
            ' IMDBLinkResult.
            While WebSource.ToLower.Contains("fn_al_tt_") AndAlso String.IsNullOrEmpty(IMDBLinkResult)
                IMDBName = String.Empty
                AlsoKnownIMDbName = String.Empty

                ' ILink is read while this entry's marker is still at the front; the Remove then
                ' drops through the marker's 9 characters, so later IndexOf calls search from
                ' inside the entry.
                ILink = Find(WebSource, "href", "=""", "?", "fn_al_tt_", "", False, 0, 2, 0)
                WebSource = WebSource.Remove(0, WebSource.IndexOf("fn_al_tt_") + 9)
                ' The anchor is tried with a space before ">" first; when that yields nothing, the
                ' form without the space is tried.
                IMDBName = Find(WebSource, "fn_al_tt_" & FNCounter.ToString, """ >", "</", "a>", "", False, 0, 3, 0)
                If String.IsNullOrEmpty(IMDBName) Then
                    IMDBName = Find(WebSource, "fn_al_tt_" & FNCounter.ToString, """>", "</", "a>", "", False, 0, 2, 0)
                End If
                If Not String.IsNullOrEmpty(IMDBName) Then
                    IMDBName = GetNameWithMinus(IMDBName, FilmName)

                    ' IndexOf finds the name's first occurrence. Example: name at 100 with length
                    ' 20 gives 170; "(TV Ep" at 160 rejects the entry as an episode, while "(TV
                    ' Ep" at 200 or absent lets it through.
                    If WebSource.IndexOf("(TV Ep") = -1 OrElse WebSource.IndexOf(IMDBName) + IMDBName.Length + 50 < WebSource.IndexOf("(TV Ep") Then
                        ' Uses the same 50-character window, but here "(Short" must fall inside
                        ' it, so only shorts go on.
                        If WebSource.IndexOf("(Short") <> -1 AndAlso WebSource.IndexOf(IMDBName) + IMDBName.Length + 50 > WebSource.IndexOf("(Short") Then
                            IMDBName = CleanName(IMDBName)
                            Dim WebSourceCopy As String = WebSource
                            ' The scan works on a copy so WebSource is not moved. It stops at the
                            ' next entry's marker, at the first aka name matching FilmName, or
                            ' when Find returns empty. Each pass cuts past ">aka" (4 characters)
                            ' plus one more.
                            While WebSourceCopy.IndexOf(">aka") <> -1 AndAlso ((WebSourceCopy.IndexOf(">aka") < WebSourceCopy.IndexOf("fn_al_tt_" & (FNCounter + 1).ToString)) OrElse (WebSourceCopy.IndexOf("fn_al_tt_" & (FNCounter + 1).ToString) = -1)) AndAlso String.IsNullOrEmpty(AlsoKnownIMDbName)
                                ANumberedIMDBName = Find(WebSourceCopy, ">aka", """", """<", "</td>", "", False, 0, 1, 0)
                                If String.IsNullOrEmpty(ANumberedIMDBName) Then Exit While
                                ANumberedIMDBName = CleanName(ANumberedIMDBName)
                                If AreTheSame(ANumberedIMDBName.ToLower, FilmName.ToLower) Then AlsoKnownIMDbName = ANumberedIMDBName
                                WebSourceCopy = WebSourceCopy.Remove(0, WebSourceCopy.IndexOf(">aka") + 5)
                            End While

                            ' When the first "(" opens a number starting with 1 or 2, it is read
                            ' as the year. Otherwise the first parenthesis is tested as an
                            ' alternate name, the name is cut at " (", and the year comes from the
                            ' next parenthesis. With no "(" at all, both IndexOf calls give -1 and
                            ' the first branch runs.
                            If WebSource.IndexOf("(1") = WebSource.IndexOf("(") OrElse WebSource.IndexOf("(2") = WebSource.IndexOf("(") Then
                                IMDByear = Find(WebSource, "/title", "(", ")", "</td>", "", False, 0, 1, 0)
                            Else
                                Try
                                    ' With no " (" in the name, IndexOf gives -1 and Substring
                                    ' throws; the empty Catch leaves the name unchanged.
                                    IMDBName = IMDBName.Substring(0, IMDBName.IndexOf(" ("))
                                Catch ex As Exception

                                End Try
                                AlsoKnownIMDbName = Find(WebSource, "/title", "(", ")", "</td>", "", False, 0, 1, 0)
                                ANumberedIMDBName = CleanName(AlsoKnownIMDbName)
                                If AreTheSame(ANumberedIMDBName.ToLower, FilmName.ToLower) Then
                                    AlsoKnownIMDbName = ANumberedIMDBName
                                Else
                                    AlsoKnownIMDbName = String.Empty
                                End If
                                Try
                                    WebSource = WebSource.Remove(0, WebSource.IndexOf(")") + 1)
                                Catch ex As Exception

                                End Try
                                IMDByear = Find(WebSource, "/title", "(", ")", "</td>", "", False, 0, 1, 0)
                            End If
                            ' Any year that is not exactly four characters becomes "0". A year-0
                            ' entry fails the "> 2002" test but still passes "<= CurrentYear".
                            If IMDByear.Length <> 4 Then
                                IMDByear = "0"
                            End If

                            ILink = ILink.Trim(""""c, " "c)
                            ' The lowered name with " & " is what gets compared, stored in
                            ' _WebName and put in the year lists.
                            IMDBName = IMDBName.ToLower.Replace(" and ", " & ")

                            ' A given NameYear needs an exact year match; the first such entry
                            ' ends the scan.
                            If NameYear <> 0 Then
                                ' "&#34;" is an encoded double quote; names holding it are
                                ' never picked.
                                If Not IMDBName.Contains("&#34;") Then
                                    If (AreTheSame(IMDBName.ToLower, FilmName.ToLower()) OrElse AreTheSame(AlsoKnownIMDbName.ToLower, FilmName.ToLower)) Then
                                        If String.IsNullOrEmpty(IMDBLinkResult) AndAlso CInt(IMDByear) = NameYear Then
                                            IMDBLinkResult = ILink
                                            _WebName = IMDBName
                                        End If
                                    End If
                                End If
                            Else
                                ' The tests run from strict to loose, and GoTo NextCard skips the
                                ' rest once a link is set. The Try absorbs CInt failures on odd
                                ' four-character years and the colon Substring below.
                                Try
                                    If Not IMDBName.Contains("&#34;") AndAlso (AreTheSame(IMDBName.ToLower, FilmName.ToLower) OrElse AreTheSame(AlsoKnownIMDbName.ToLower, FilmName.ToLower)) Then
                                        ' For one entry, a name match with any year up to the
                                        ' current year is taken by this test or the next one.
                                        ' Entries dated in the future fall through to the looser
                                        ' tests, which do not check the year.
                                        If String.IsNullOrEmpty(IMDBLinkResult) AndAlso CInt(IMDByear) > 2002 AndAlso CInt(IMDByear) <= CInt(CurrentYear) Then
                                            IMDBLinkResult = ILink
                                            _WebName = IMDBName
                                            GoTo NextCard
                                        End If
                                    End If
                                    If Not IMDBName.Contains("&#34;") AndAlso (AreTheSame(IMDBName.ToLower, FilmName.ToLower) OrElse AreTheSame(AlsoKnownIMDbName.ToLower, FilmName.ToLower)) Then
                                        If String.IsNullOrEmpty(IMDBLinkResult) AndAlso CInt(IMDByear) <= CInt(CurrentYear) Then
                                            IMDBLinkResult = ILink
                                            _WebName = IMDBName
                                            GoTo NextCard
                                        End If
                                    End If

                                    ' A match on the aka name alone is accepted here with no year
                                    ' check.
                                    If Not IMDBName.Contains("&#34;") AndAlso AreTheSame(AlsoKnownIMDbName.ToLower, FilmName.ToLower) AndAlso String.IsNullOrEmpty(IMDBLinkResult) Then
                                        IMDBLinkResult = ILink
                                        _WebName = IMDBName
                                    ElseIf IMDBName.Contains(":") AndAlso ((AreTheSame(IMDBName.ToLower, FilmName.ToLower) OrElse AreTheSame(IMDBName.ToLower.Substring(0, IMDBName.ToLower.IndexOf(":")), FilmName.ToLower))) Then
                                        If String.IsNullOrEmpty(IMDBLinkResult) Then
                                            IMDBLinkResult = ILink
                                            _WebName = IMDBName
                                            GoTo NextCard
                                        End If
                                    ElseIf IMDBName.ToLower.Replace(" ", "") = FilmName.ToLower.Replace(" ", "") OrElse AlsoKnownIMDbName.ToLower.Replace(" ", "") = FilmName.ToLower.Replace(" ", "") Then
                                        If String.IsNullOrEmpty(IMDBLinkResult) Then
                                            IMDBLinkResult = ILink
                                            _WebName = IMDBName
                                        End If
                                    End If
NextCard:
                                Catch
                                End Try
                            End If

                            Try
                                ' Every short entry that passes these filters is kept as a
                                ' fallback, whether it matched or not: its year must not already
                                ' be a key, its name must not hold "&#34;", its year must not be
                                ' in the future, and its link must not contain "/name/".
                                If Not String.IsNullOrEmpty(IMDBName) AndAlso Not SortIMDBLinkByYear.ContainsKey(CInt(IMDByear)) AndAlso Not IMDBName.Contains("&#34;") AndAlso CInt(IMDByear) <= CInt(CurrentYear) AndAlso Not ILink.Contains("/name/") Then
                                    SortIMDBLinkByYear.Add(CInt(IMDByear), ILink)
                                    IMDBNamesByYear.Add(CInt(IMDByear), IMDBName)
                                End If
                            Catch
                            End Try
                        End If
                    End If
                End If
                FNCounter = FNCounter + 1
                Try
                    If WebSource.IndexOf("fn_al_tt_" & FNCounter.ToString) <> -1 Then
                        WebSource = WebSource.Remove(0, WebSource.IndexOf("fn_al_tt_" & FNCounter.ToString))
                    Else
                        Exit While
                    End If
                Catch ex As Exception
                    Exit While
                End Try
            End While
            ' A NameYear missing from the list makes the indexer throw KeyNotFoundException. The
            ' outer Catch then leaves ResultName empty, and the result is "none" unless a direct
            ' match was found.
            If NameYear <> 0 Then
                ResultName = SortIMDBLinkByYear(NameYear)
            Else
                Try
                    ' Walks from the latest year down and takes the first entry whose stored name
                    ' matches. It sets _WebName only when no direct match already set it.
                    For i As Integer = IMDBNamesByYear.Count - 1 To 0 Step -1
                        If AreTheSame(IMDBNamesByYear(IMDBNamesByYear.Keys(i)).ToLower, FilmName.ToLower()) Then
                            ResultName = SortIMDBLinkByYear(SortIMDBLinkByYear.Keys(i))
                            If Not String.IsNullOrEmpty(_WebName) Then
                            Else
                                _WebName = IMDBNamesByYear(IMDBNamesByYear.Keys(i))
                                Exit For
                            End If
                            Exit For
                        End If
                    Next
                Catch ex As Exception

                End Try
            End If
        Catch

        End Try
        ' A direct match takes precedence over the year-list fallback.
        If String.IsNullOrEmpty(IMDBLinkResult) AndAlso String.IsNullOrEmpty(ResultName) Then
            Return "none"
        Else
            If String.IsNullOrEmpty(IMDBLinkResult) Then
                Return ResultName
            Else
                Return IMDBLinkResult
            End If
        End If
    End Function
    ''' <summary>
    ''' Scans the same result layout for TV episode entries and records, per year, the parent series
    ''' link, name and year. On a match it returns the parent link and, through the ByRef arguments,
    ''' replaces SearchName with the parent name and NameYear with the parent year. With a nonzero
    ''' NameYear on entry, it returns the link stored for that year and leaves both arguments as
    ''' they were.
    ''' </summary>
    Public Function FindSeriesByEpisode(ByVal WebSource As String, ByRef SearchName As String, ByRef NameYear As Integer) As String
        Dim MySortIMDBLinkByYear As New SortedList(Of Integer, String)
        ' Each value is an ArrayList holding the episode name, parent name and parent year at
        ' indexes 0, 1 and 2. Its keys are added together with MySortIMDBLinkByYear, so index i
        ' lines up in both lists.
        Dim MySortParentLinkByYear As New SortedList(Of Integer, Collections.ArrayList)
        Dim ILink As String = String.Empty
        Dim IMDBLinkResult As String = String.Empty
        Dim IMDByear As String = String.Empty
        Dim CurrentYear As String = Now.Year.ToString
        Dim IMDBName As String = String.Empty
        Dim ANumberedIMDBName As String = String.Empty
        Dim AlsoKnownIMDbName As String = String.Empty
        Dim ResultName As String = String.Empty

        Dim EpisodeName As String = SearchName
        Dim ParentLink As String = String.Empty
        Dim ParnetName As String = String.Empty
        Dim ParentYear As String = String.Empty


        EpisodeName = EpisodeName.Replace("Sponge Bob", "SpongeBob")

        WebSource = WebSource.Replace("(I)", "")
        If WebSource.IndexOf("fn_al_tt_") <> -1 Then WebSource = WebSource.Remove(0, WebSource.IndexOf("fn_al_tt_"))

        Dim FNCounter As Integer = 1
        Try

            ' Unlike FindShortFilm, there is no early stop, so every entry is examined.
            While WebSource.ToLower.Contains("fn_al_tt_")
                IMDBName = String.Empty
                AlsoKnownIMDbName = String.Empty
                ILink = Find(WebSource, "href", "=""", "?", "fn_al_tt_", "", False, 0, 2, 0)
                WebSource = WebSource.Remove(0, WebSource.IndexOf("fn_al_tt_") + 9)
                IMDBName = Find(WebSource, "fn_al_tt_" & FNCounter.ToString, """ >", "</", "a>", "", False, 0, 3, 0)
                If String.IsNullOrEmpty(IMDBName) Then
                    IMDBName = Find(WebSource, "fn_al_tt_" & FNCounter.ToString, """>", "</", "a>", "", False, 0, 2, 0)
                End If
                If Not String.IsNullOrEmpty(IMDBName) Then
                    IMDBName = GetNameWithMinus(IMDBName, EpisodeName)


                    ' This is the opposite of FindShortFilm's test: the entry is kept only when
                    ' "(TV Ep" lies within 50 characters after the episode name.
                    If WebSource.IndexOf("(TV Ep") <> -1 AndAlso WebSource.IndexOf(IMDBName) + IMDBName.Length + 50 > WebSource.IndexOf("(TV Ep") Then
                        'And tv is not before
                        Dim GetText As String = WebSource.Remove(0, WebSource.IndexOf(IMDBName))
                        ' The parent link and name are read from the "fn_al_tt_" anchor that
                        ' follows the episode's own anchor, which is already cut away.
                        ParentLink = Find(WebSource, "href", "=""", "?", "fn_al_tt_", "", False, 0, 2, 0)

                        GetText = GetText.Remove(0, GetText.IndexOf("fn_al_tt_") + 9)

                        ParnetName = Find(GetText, " >", " >", "</", "a>", "", False, 0, 2, 0)
                        ' The parent year is read from the parenthesis after the parent name and
                        ' stored as-is. Its format is not checked until TryParse runs at the end.
                        ParentYear = Find(GetText, ParnetName, "(", ")", "</td>", "", False, 0, 1, 0)
                        IMDBName = CleanName(IMDBName)
                        ParnetName = CleanName(ParnetName)
                        ' Same year and alternate-name handling as in FindShortFilm.
                        If WebSource.IndexOf("(1") = WebSource.IndexOf("(") OrElse WebSource.IndexOf("(2") = WebSource.IndexOf("(") Then
                            IMDByear = Find(WebSource, "/title", "(", ")", "</td>", "", False, 0, 1, 0)
                        Else
                            Try
                                IMDBName = IMDBName.Substring(0, IMDBName.IndexOf(" ("))
                            Catch

                            End Try
                            AlsoKnownIMDbName = Find(WebSource, "/title", "(", ")", "</td>", "", False, 0, 1, 0)
                            ANumberedIMDBName = CleanName(AlsoKnownIMDbName)
                            If AreTheSame(ANumberedIMDBName.ToLower, EpisodeName.ToLower) Then
                                AlsoKnownIMDbName = ANumberedIMDBName
                            Else
                                AlsoKnownIMDbName = String.Empty
                            End If
                            Try
                                WebSource = WebSource.Remove(0, WebSource.IndexOf(")") + 1)
                            Catch

                            End Try
                            IMDByear = Find(WebSource, "/title", "(", ")", "</td>", "", False, 0, 1, 0)
                        End If
                        If IMDByear.Length <> 4 Then
                            IMDByear = "0"
                        End If

                        ILink = ILink.Trim(""""c, " "c)
                        IMDBName = IMDBName.ToLower.Replace(" and ", " & ")
                        Try
                            ' The value keyed by the episode's year is ParentLink, not the
                            ' episode's own ILink.
                            If Not String.IsNullOrEmpty(IMDBName) AndAlso Not MySortIMDBLinkByYear.ContainsKey(CInt(IMDByear)) AndAlso Not IMDBName.Contains("&#34;") AndAlso CInt(IMDByear) <= CInt(CurrentYear) AndAlso Not ILink.Contains("/name/") Then

                                Dim CollectionNow As New Collections.ArrayList
                                CollectionNow.Add(IMDBName)
                                CollectionNow.Add(ParnetName)
                                CollectionNow.Add(ParentYear)

                                MySortIMDBLinkByYear.Add(CInt(IMDByear), ParentLink)
                                MySortParentLinkByYear.Add(CInt(IMDByear), CollectionNow)
                            End If
                        Catch
                        End Try
                    End If
                End If
                FNCounter = FNCounter + 1
                Try
                    If WebSource.IndexOf("fn_al_tt_" & FNCounter.ToString) <> -1 Then
                        WebSource = WebSource.Remove(0, WebSource.IndexOf("fn_al_tt_" & FNCounter.ToString))
                    Else
                        Exit While
                    End If
                Catch ex As Exception
                    Exit While
                End Try
            End While
            ' A NameYear missing from the list throws here, and the outer Catch turns that into
            ' "none".
            If NameYear <> 0 Then
                ResultName = MySortIMDBLinkByYear(NameYear)
            Else
                Try
                    ' Newest year first; the comparison is against the episode name at index 0. A
                    ' parent year that does not parse leaves NameYear at 0, because TryParse
                    ' writes 0 on failure.
                    For i As Integer = MySortParentLinkByYear.Count - 1 To 0 Step -1
                        If AreTheSame(MySortParentLinkByYear(MySortParentLinkByYear.Keys(i))(0).ToString.ToLower, EpisodeName.ToLower()) Then
                            ResultName = MySortIMDBLinkByYear(MySortIMDBLinkByYear.Keys(i))
                            SearchName = MySortParentLinkByYear(MySortParentLinkByYear.Keys(i))(1).ToString
                            Integer.TryParse(CStr(MySortParentLinkByYear(MySortParentLinkByYear.Keys(i))(2)), NameYear)
                            _WebName = String.Empty
                            Exit For
                        End If
                    Next
                Catch ex As Exception

                End Try
            End If
        Catch

        End Try
        ' IMDBLinkResult is never assigned in this function, so the result is ResultName or
        ' "none".
        If String.IsNullOrEmpty(IMDBLinkResult) AndAlso String.IsNullOrEmpty(ResultName) Then
            Return "none"
        Else
            If String.IsNullOrEmpty(IMDBLinkResult) Then
                Return ResultName
            Else
                Return IMDBLinkResult
            End If
        End If
    End Function
    ''' <summary>
    ''' First tries the text after contentRating"&gt; that starts with R (either case). The greedy
    ''' ".*" runs to the last "&lt;" on that line. Failing that, it takes the alt text after
    ''' "infobar" if it is shorter than 6 characters and is neither "NR" nor a single space; "TV_PG"
    ''' comes back as "PG".
    ''' </summary>
    Public Function FindParentalOnIMDBMainPage(ByVal WebSource As String) As String
        Dim rgex As New Regex("(?<Stam>contentRating\x22>)(?<parental>(R.*))<", RegexOptions.IgnoreCase Or RegexOptions.Compiled)
        Dim mm = rgex.Match(WebSource)

        If mm.Success Then
            Return mm.Groups("parental").ToString
        Else
            Dim rgex1 As New Regex("infobar.*[\s\S]*?alt=\x22(?<Rating>.*?)\x22", RegexOptions.IgnoreCase Or RegexOptions.Compiled)
            mm = rgex1.Match(WebSource)
            If mm.Success AndAlso mm.Groups("Rating").ToString.Length < 6 AndAlso mm.Groups("Rating").ToString <> "NR" AndAlso mm.Groups("Rating").ToString <> " " Then
                Return mm.Groups("Rating").ToString.Replace("TV_", "")
            Else
                Return String.Empty
            End If
        End If

    End Function
    ''' <summary>
    ''' Counts as unreleased only when both phrases are on the page; either one alone returns True.
    ''' </summary>
    Public Function IsReleased(ByVal WebSource As String) As Boolean
        If WebSource.Contains("Not yet released") AndAlso WebSource.Contains("voting begins after release") Then
            Return False
        Else
            Return True
        End If

    End Function
    ''' <summary>
    ''' The lazy ".*?" stops at the first "/" after "tt", so the match ends with the id and its
    ''' slash. Only http addresses match; https ones do not.
    ''' </summary>
    Public Function FindImdbPath(ByVal Websource As String) As String
        Dim rgex As New Regex("http://www.imdb.com/title/tt.*?/", RegexOptions.IgnoreCase Or RegexOptions.Compiled)
        Dim mm = rgex.Match(Websource)
        If mm.Success Then
            Return mm.Groups(0).ToString
        Else
            Return String.Empty
        End If
    End Function
    ''' <summary>
    ''' The greedy ".*" runs to the last "(" on the line after "title&gt;". For "title&gt;Foo (2001)
    ''' - IMDb", the group is "Foo ", which is trimmed to "Foo".
    ''' </summary>
    Public Function FindImdbTitle(ByVal WebSource As String) As String
        Dim Title As String = String.Empty
        Dim rgex As New Regex("(?<Stam>title>)(?<title>.*)[\s]*\(", RegexOptions.IgnoreCase Or RegexOptions.Compiled)
        Dim mm = rgex.Match(WebSource)
        If mm.Success Then
            Return mm.Groups("title").ToString.Replace(" - IMDb", "").Replace("IMDb - ", "").Replace(":)", "").TrimEnd(" "c)
        Else
            Return String.Empty
        End If
    End Function
    ''' <summary>
    ''' Takes the line right after the description"&gt; line and gives up when that line contains a
    ''' link. It then strips tags, cuts trailing credits and "See full summary", decodes a few
    ''' entities and removes leftover symbols.
    ''' </summary>
    Public Function FindImdbPlotSummary(ByVal WebSource As String) As String
        Dim Summary As String = String.Empty
        Dim rgex As New Regex("(?<Stam>description\b\x22>\r?\n)(?<plot>(.*))\r?\n", RegexOptions.IgnoreCase Or RegexOptions.Multiline)
        Dim mm = rgex.Match(WebSource)

        If mm.Success AndAlso Not mm.Groups("plot").ToString.Contains("href") Then
            Summary = mm.Groups("plot").ToString
        Else
            Return String.Empty
        End If

        ' Each pass removes one span from the first "<" through the first ">". For example, "a
        ' <b>x</b>" becomes "a x". The loop stops when ">" comes before "<", when ">" is at index
        ' 0, or when "<" is missing, because Remove then throws and the Catch exits.
        While Summary.IndexOf(">") > 0
            Try
                If Summary.IndexOf(">") < Summary.IndexOf("<") Then Exit While
                Summary = Summary.Remove(Summary.IndexOf("<"), Summary.IndexOf(">") + 1 - Summary.IndexOf("<"))
            Catch
                Exit While
            End Try
        End While
        Try
            ' LastIndexOf cuts at the final "Written by", so earlier occurrences in the text stay.
            If Summary.Contains("Written by") Then Summary = Summary.Substring(0, Summary.LastIndexOf("Written by"))
        Catch ex As Exception

        End Try
        Try
            If Summary.Contains("See full summary") Then Summary = Summary.Substring(0, Summary.LastIndexOf("See full summary"))
        Catch ex As Exception

        End Try

        ' Entities are matched without their ";". The ";" left behind is stripped further
        ' down, so "&#38;" ends as "&". Keep these replacements before that line.
        Summary = Summary.Replace("&#38", "&")
        Summary = Summary.Replace("&#xEF", "i")
        Summary = Summary.Replace("&#xE1", "a")
        Summary = Summary.Replace("&#xC1", "A")
        Summary = Summary.Replace("&#xED", "i")
        Summary = Summary.Replace("&#x27", "'")
        Summary = Summary.Replace("&#x22", """")
        Summary = Summary.Replace("&#34;", "")
        ' The bare "<", ">" and "|" removals run after tag stripping and catch any pieces left
        ' over from unmatched tags.
        Summary = Summary.Replace("<", "")
        Summary = Summary.Replace(">", "")
        Summary = Summary.Replace(";", "")
        Summary = Summary.Replace("<br>", "")
        Summary = Summary.Replace("class=", "")
        Summary = Summary.Replace("<b", "")
        Summary = Summary.Replace("</b>", "")
        Summary = Summary.Replace("|", "")
        Summary = Summary.Replace("&#xE7", "ח")
        ' Leading spaces and trailing line feeds are trimmed before the final CleanName pass.
        Summary = Summary.TrimStart(" "c)
        Summary = Summary.TrimEnd(ControlChars.Lf)

        Summary = CleanName(Summary)

        Return Summary

    End Function

    ''' <summary>
    ''' Looks for the original title in three places, in order: the text after "title-extra" near
    ''' "original", the first "Also Known As" entry, and the "original title" row of the releaseinfo
    ''' page, which is downloaded only when the first two give nothing. Text containing "}" is taken
    ''' as script, not a title, and returns empty.
    ''' </summary>
    Public Function FindOriginalTitle(ByVal WebSource As String, Link As String, ByVal Title As String) As String

        Dim WeblValue As String = ""
        Dim OrgTitle As String = String.Empty
        If WebSource.IndexOf("""title-extra") > -1 Then WebSource = WebSource.Remove(0, WebSource.IndexOf("""title-extra"))
        OrgTitle = Find(WebSource, ">", ">", "<", "original", "", False, 0, 1, 0) 'English title
        If OrgTitle.Contains("}") Then
            Return String.Empty
        Else
            If Not String.IsNullOrEmpty(OrgTitle) Then
                ' Tab, CR and LF are trimmed in separate passes. A single Trim call with all of
                ' them would strip any mix of these characters, while this sequence stops at the
                ' first character that is not the one being trimmed.
                OrgTitle = OrgTitle.Trim(ControlChars.Tab).Trim(ControlChars.Cr).Trim(ControlChars.Lf).Trim(ControlChars.Cr).TrimEnd(" "c)
                OrgTitle = CleanName(OrgTitle)
            End If
            If WebSource.Contains("Also Known As") AndAlso String.IsNullOrEmpty(OrgTitle) Then
                Dim rgex As New Regex("Also Known As.*?>(?<Name>.*)", RegexOptions.IgnoreCase Or RegexOptions.Compiled)
                Dim mm = rgex.Match(WebSource)
                If mm.Success Then OrgTitle = mm.Groups("Name").ToString
                If String.IsNullOrEmpty(OrgTitle) Then
                    ' Builds the releaseinfo address with exactly one slash whether or not Link
                    ' ends with one.
                    If Link.EndsWith("/") Then
                        Link = Link & "releaseinfo"
                    Else
                        Link = Link & "/releaseinfo"
                    End If
                    WeblValue = GetHtml(Link)
                    Dim rgex1 As New Regex("(original title).*\r?\n.*?>(?<Name>.*?)<", RegexOptions.IgnoreCase Or RegexOptions.Compiled)
                    mm = rgex1.Match(WeblValue)
                    If mm.Success Then OrgTitle = mm.Groups("Name").ToString
                End If
            End If
            OrgTitle = CleanName(OrgTitle)
            ' Without this removal, the case-insensitive "english title" regex below would also
            ' match the "Japan (English title)" row.
            WeblValue = WeblValue.Replace("Japan (English title)", "")
            ' WeblValue is only non-empty after the releaseinfo fetch, so this English-title
            ' override can only take effect on that path.
            If OrgTitle = Title AndAlso Not WeblValue.Contains("World-wide") Then
                Dim rgex1 As New Regex("(english title).*\r?\n.*?>(?<Name>.*?)<", RegexOptions.IgnoreCase Or RegexOptions.Compiled)
                Dim mm = rgex1.Match(WeblValue)
                If mm.Success Then OrgTitle = mm.Groups("Name").ToString
            End If

            Return OrgTitle
        End If
    End Function

    ''' <summary>
    ''' A digit is replaced only when a space follows it, including inside longer numbers: "21 jump"
    ''' becomes "2one jump". "10 " survives the earlier replacements because none of them matches "0
    ''' ", so it becomes "ten ". A digit at the end of the string is left alone.
    ''' </summary>
    Public Function ReplaceNumbersToText(ByVal FilmName As String) As String
        FilmName = FilmName.Replace("1 ", "one ").Replace("2 ", "two ").Replace("3 ", "three ").Replace("4 ", "four ").Replace("5 ", "five ").Replace("6 ", "six ").Replace("7 ", "seven ").Replace("8 ", "eight ").Replace("9 ", "nine ").Replace("10 ", "ten ")
        Return FilmName
    End Function

    ''' <summary>
    ''' Dest is ByRef, so a list created here reaches the caller. Dest is cleared and refilled only
    ''' when Source exists. Elements are added as-is, so reference items are shared between the two
    ''' lists.
    ''' </summary>
    Public Sub CopyArraylist(ByRef Source As Collections.ArrayList, ByRef Dest As Collections.ArrayList)
        Try
            If IsNothing(Dest) Then Dest = New Collections.ArrayList
            If Not IsNothing(Source) Then
                Dest.Clear()
                For i As Integer = 0 To Source.Count - 1
                    Dest.Add(Source(i))
                Next
            End If
        Catch

        End Try
    End Sub
    ''' <summary>
    ''' The regex has no word boundaries, so it takes the first 19xx or 20xx run anywhere: "Released
    ''' 1999-05" gives "1999", and "12019" gives "2019".
    ''' </summary>
    Public Function ExtractYearFromString(ByVal YearString As String) As String
        Dim rgex As New Regex("(?<Year>(19|20)[0-9]{2})")
        Dim mm = rgex.Match(YearString)

        If mm.Success Then
            Return mm.Groups("Year").ToString()
        Else
            Return String.Empty
        End If
    End Function
    ''' <summary>
    ''' Returns "" when Link is not an absolute URI or when the request fails. The second
    ''' MaxResponseContentBufferSize assignment replaces the first. The Timeout of 200000000 ticks
    ''' is 20 seconds.
    ''' </summary>
    Public Function GetHtml(Link As String) As String
        Dim LinkUri As Uri = Nothing
        Dim WebValue As String = ""

        Dim TimeOutd As TimeSpan = TimeSpan.FromMilliseconds(10000)

        If Uri.TryCreate(Link, UriKind.Absolute, LinkUri) Then
            ' With UseProxy on, the system proxy (the one the WebRequest-based fetches use) carries
            ' https requests too.
            Using client As New HttpClient(New HttpClientHandler With {.Proxy = If(My.Settings.UseProxy, Net.WebRequest.DefaultWebProxy, Nothing)})

                client.MaxResponseContentBufferSize = 256000
                client.Timeout = New TimeSpan(200000000L)
                client.MaxResponseContentBufferSize = 9999999
                client.DefaultRequestHeaders.UserAgent.Clear()

                ' ChangeAgent flips on each call, so consecutive requests alternate between the
                ' short and the full user-agent string.
                If ChangeAgent Then
                    client.DefaultRequestHeaders.UserAgent.ParseAdd("Chrome 41.0.2228.0")
                    ChangeAgent = False
                Else
                    client.DefaultRequestHeaders.UserAgent.ParseAdd("Mozilla/5.0 (Windows NT 6.1) AppleWebKit/537.36 (KHTML, like Gecko) Chrome/41.0.2228.0 Safari/537.36")
                    ChangeAgent = True
                End If

                Try

                    Dim AggregateData As Task(Of String) = Task.Run(Function() client.GetStringAsync(LinkUri))
                    ' Wait returns after at most 10 seconds, but reading Result then blocks until
                    ' the task finishes. The 20-second client timeout is what bounds the call.
                    AggregateData.Wait(TimeOutd)
                    WebValue = AggregateData.Result

                Catch ex As Exception
                    ' Only a failure message containing "503" on a Google address sets the shared
                    ' flag. All other failures just leave WebValue empty.
                    If ex.Message.Contains("503") AndAlso Link.ToLower.Contains("google") Then
                        _IsGoogleDead = True
                    End If
                End Try
            End Using
        End If

        Return WebValue
    End Function

    ''' <summary>
    ''' Loads the page with the SimpleBrowser library under a fixed user agent and returns its
    ''' current HTML. Any exception yields "".
    ''' </summary>
    Public Function GetSource(ByVal Link As String) As String
        Try
            Dim Source As String
            Dim SimBrowser As New SimpleBrowser.Browser() With {.UserAgent = "Mozilla/5.0 (Windows; U; Windows NT 6.1; en-US) AppleWebKit/534.10 (KHTML, like Gecko) Chrome/8.0.552.224 Safari/534.10"}
            SimBrowser.Navigate(Link)
            Source = SimBrowser.CurrentHtml.ToString
            SimBrowser.Close()

            Return Source
        Catch
            Return String.Empty
        End Try


    End Function

    ''' <summary>
    ''' Returns "" for a link that is not an absolute URI; otherwise it hands the parsed Uri to
    ''' GetPageAsString.
    ''' </summary>
    Public Function GetHtml2ndWay(Link As String) As String
        Dim LinkUri As Uri = Nothing
        Dim WebValue As String = ""
        If Uri.TryCreate(Link, UriKind.Absolute, LinkUri) Then
            WebValue = GetPageAsString(LinkUri)
        End If
        Return WebValue
    End Function

End Class
