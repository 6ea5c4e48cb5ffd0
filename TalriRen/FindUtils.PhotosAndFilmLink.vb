' Turns raw HTML from several film sites into usable data with regular expressions: still-image
' URLs, recommended titles with their pictures, a plain rating number, and the link of one film
' chosen from a search-result page. The finders share one shape. A Select Case on EnumSource picks
' the pattern, the matches are gathered, and a second per-source pass rewrites, filters,
' deduplicates or caps what was captured. Results return as ArrayLists or strings, and success is
' also written to the class fields _FoundPhotoStrip, _FoundRecommended and _WebName. Title
' extraction and comparison rely on the class helpers Find, CleanName, AreTheSame and
' GetNameWithMinus.
Imports System.Text.RegularExpressions

Partial Public Class FindUtils : Implements IDisposable

    ''' <summary>
    ''' Returns Nothing when no pattern matched. That includes an IMDB title containing " in " and
    ''' any source with no pattern in the first Select, so callers must test for Nothing before
    ''' using the list. WebSource is ByRef because the last IMDB fallback cuts it, and the caller
    ''' sees the shortened page. At most four URLs are kept per source.
    ''' </summary>
    Public Function FindPhotoStrip(ByVal sfrom As EnumSource, ByRef WebSource As String, Optional ByVal FilmName As String = "") As ArrayList
        Dim m As Match, mc As MatchCollection : mc = Nothing : m = Nothing
        Dim Compos As String = String.Empty, strPS As String = String.Empty
        Dim np As New ArrayList
        Select Case sfrom
            Case EnumSource.IMDB
                ' A title containing " in ", in any case, skips all three IMDB patterns, so the
                ' method returns Nothing.
                If Not (FilmName.ToLower.Contains(" in ")) Then
                    ' Only the text before the first apostrophe is used, e.g. "Ocean's Eleven"
                    ' becomes "Ocean".
                    If FilmName.Contains("'") Then FilmName = FilmName.Substring(0, FilmName.IndexOf("'"))
                    ' An empty FilmName splits into one empty word, giving Compos ".*", so the
                    ' patterns then accept any title.
                    Dim filmsplit() As String = FilmName.Split(" "c)
                    For Each pscompo As String In filmsplit
                        ' Every word becomes a ".*"-prefixed fragment, with regex metacharacters escaped. For
                        ' example, "Star Wars" gives ".*Star.*Wars".
                        Compos += ".*" + Regex.Escape(pscompo)
                    Next
                    ' Without RegexOptions.Singleline the dots stop at line ends, so each match
                    ' lies on one line. The greedy .* before the group makes Photostrip start at
                    ' the last "http" on that line that still reaches a "jpg", and the greedy
                    ' http.*jpg runs to the last "jpg".
                    Dim strrgstPS As New Regex("href=\x22.* in " + Compos + ".*src.*(?<Photostrip>http.*jpg)", RegexOptions.IgnoreCase Or RegexOptions.Compiled)
                    mc = strrgstPS.Matches(WebSource)
                    If mc.Count = 0 Then
                        ' Second try anchors on a title attribute. The lazy [\s\S]*? lets the
                        ' match cross line breaks until the nearest line holding "src" followed by
                        ' an http...jpg URL.
                        Dim strrgstPS2 As New Regex("title=.* in " + Compos + ".*[\s\S]*?src.*(?<Photostrip>http.*jpg)", RegexOptions.IgnoreCase Or RegexOptions.Compiled)
                        mc = strrgstPS2.Matches(WebSource)
                        If mc.Count = 0 Then
                            ' Last resort: everything before the "Photo Gallery</h1" heading is
                            ' dropped, and any src with a jpg URL after it is taken. The cut
                            ' persists in the caller's string.
                            If WebSource.IndexOf("Photo Gallery</h1") >= 0 Then
                            WebSource = WebSource.Remove(0, WebSource.IndexOf("Photo Gallery</h1"))
                            Dim strrgstPS3 As New Regex("src=.*(?<Photostrip>http.*jpg)", RegexOptions.IgnoreCase Or RegexOptions.Compiled)
                            mc = strrgstPS3.Matches(WebSource)
                            End If
                        End If
                    End If
                End If
            Case EnumSource.FilmItalia
                ' Captures from "Files" to the nearest "jpg" with no named group. The whole match
                ' is a relative path, which is completed with the site root in the second pass.
                Dim strrgstPS As New Regex("Files.*?jpg", RegexOptions.IgnoreCase Or RegexOptions.Compiled)
                mc = strrgstPS.Matches(WebSource)
            Case EnumSource.RottenTomatoes 'https://resizing.flixster.com/iGH19NW-3XBHzH93TGEzE9YQ9zs=/200x300/v1.bzsxMzcxODtqOzE4MzExOzIwNDg7MTExNDs2MDAw
                ' Lazy quantifiers keep each capture inside one quoted value: a URL on the
                ' resizing host, ending at the next quote and holding a size segment such as
                ' 200x300 (two or three digits on each side).
                Dim strrgstPS As New Regex("thumbnail\x22.*?(?<Photostrip>https://resizing.flixster.com/.*?[0-9]{2,3}x[0-9]{2,3}.*?)\x22", RegexOptions.IgnoreCase Or RegexOptions.Compiled)
                mc = strrgstPS.Matches(WebSource)
            Case EnumSource.Kinopoisk
                ' Greedy like the first IMDB pattern, so at most one capture per line follows each
                ' "/picture/".
                Dim strrgstPS As New Regex("/picture/.*(?<Photostrip>http.*jpg)", RegexOptions.IgnoreCase Or RegexOptions.Compiled)
                mc = strrgstPS.Matches(WebSource)
            Case EnumSource.Cinemagia
                Dim strrgstPS As New Regex("galleria-launcher.*?(?<Photostrip>http.*?thumbnail_gallery.jpg)", RegexOptions.IgnoreCase Or RegexOptions.Compiled)
                mc = strrgstPS.Matches(WebSource)
        End Select
        ' From here on at least one match exists. A returned list that is short or empty means the
        ' second pass filtered the matches out.
        If IsNothing(mc) OrElse mc.Count = 0 Then Return Nothing
        Select Case sfrom
            Case EnumSource.IMDB
                ' Any exception in the IMDB pass discards the partial list and returns Nothing.
                Try
                    If mc.Count <> 0 Then
                        For i As Integer = 0 To mc.Count - 1
                            m = mc(i)
                            strPS = m.Groups("Photostrip").ToString
                            ' URLs already in the list and those containing "shopbop" are skipped.
                            If Not (np.Contains(strPS)) AndAlso Not strPS.Contains("shopbop") Then
                                ' Cropped images are reduced to their base name: everything up to
                                ' and including "@@" is kept and ".jpg" appended. For example,
                                ' "abc@@._V1_CR0,0,300,400_.jpg" becomes "abc@@.jpg".
                                If strPS.IndexOf("@@") >= 0 AndAlso strPS.IndexOf("_CR") >= 0 Then
                                    np.Add(strPS.Substring(0, strPS.IndexOf("@@") + 2) + ".jpg")
                                Else
                                    ' Otherwise everything after "V1" is dropped, e.g.
                                    ' "abc._V1_SX300.jpg" becomes "abc._V1.jpg". A URL without
                                    ' "V1" is kept unchanged.
                                    If strPS.Contains("V1") Then strPS = strPS.Substring(0, strPS.IndexOf("V1")) + "V1.jpg"
                                    np.Add(strPS)
                                End If
                            End If
                            ' Four URLs are enough, so the loop stops there.
                            If np.Count = 4 Then Exit For
                        Next
                    End If
                Catch ex As Exception
                    Return Nothing
                End Try
            Case EnumSource.FilmItalia
                For i As Integer = 0 To mc.Count - 1
                    Try
                        m = mc(i)
                        ' m.Value is the relative "Files...jpg" path. No duplicate check is made
                        ' in this branch.
                        np.Add("http://www.filmitalia.org/" & m.Value)
                        If np.Count = 4 Then Exit For
                    Catch ex As Exception
                    End Try
                Next
            Case EnumSource.MoviePlayer
                For i As Integer = 0 To mc.Count - 1
                    Try
                        m = mc(i)
                        strPS = m.Groups("Photostrip").ToString
                        ' Keeps the text through "jpg" (index of "jpg_" plus 3) and appends a
                        ' fixed size suffix. For example, "x.jpg_small" becomes
                        ' "x.jpg_716x1024_crop_q100.jpg".
                        Try : strPS = strPS.Substring(0, strPS.IndexOf("jpg_") + 3) + "_716x1024_crop_q100.jpg"
                            If Not np.Contains(strPS) Then np.Add(strPS)
                        Catch ex As Exception
                        End Try
                        If np.Count = 4 Then Exit For
                    Catch ex As Exception
                    End Try
                Next
            Case EnumSource.RottenTomatoes
                For i As Integer = 0 To mc.Count - 1
                    m = mc(i)
                    strPS = m.Groups("Photostrip").ToString
                    ' A capture containing "x60" is cut right after its first ".jpg", dropping any
                    ' trailing text.
                    If strPS.Contains("x60") AndAlso strPS.Contains(".jpg") Then strPS = strPS.Substring(0, strPS.IndexOf(".jpg") + 4)
                    ' Empty captures and those containing "rtactor" are skipped. Unlike the IMDB
                    ' pass, repeats are not removed here.
                    If Not String.IsNullOrEmpty(strPS) AndAlso Not strPS.Contains("rtactor") Then np.Add(strPS)
                    If np.Count = 4 Then Exit For
                Next
            Case EnumSource.Kinopoisk
                For i As Integer = 0 To mc.Count - 1
                    m = mc(i)
                    strPS = m.Groups("Photostrip").ToString
                    ' When the URL has no "_N.jpg" or "_NN.jpg" ending, the "sm_" prefix is
                    ' removed, e.g. ".../sm_poster.jpg" becomes ".../poster.jpg". URLs with such
                    ' an ending keep the prefix.
                    Dim rgstPS As New Regex("_[0-9]{1,2}.jpg", RegexOptions.IgnoreCase Or RegexOptions.Compiled)
                    m = rgstPS.Match(strPS)
                    If Not m.Success Then strPS = strPS.Replace("sm_", "")
                    If Not String.IsNullOrEmpty(strPS) Then np.Add(strPS)
                    If np.Count = 4 Then Exit For
                Next
            Case EnumSource.Cinemagia
                For i As Integer = 0 To mc.Count - 1
                    m = mc(i)
                    strPS = m.Groups("Photostrip").ToString
                    ' Captures containing "175x0" are skipped.
                    If Not String.IsNullOrEmpty(strPS) AndAlso Not strPS.Contains("175x0") Then np.Add(strPS)
                    If np.Count = 4 Then Exit For
                Next
        End Select
        ' Each loop stops at four, so this flag is set exactly when four URLs were found. With
        ' fewer, the flag is left as it was, not reset.
        If np.Count >= 4 Then _FoundPhotoStrip = True   'at least 4 PS were found! Otherwise proceed to external provider
        Return np
    End Function

    ''' <summary>
    ''' Returns a two-element list, pictures then names, when at least five names were gathered;
    ''' otherwise it returns an empty list. The Amazon source instead passes back
    ''' GetAmazonRecommeneded's result as it is. For IMDB the picture list stays empty.
    ''' </summary>
    Public Function FindRecommended(ByVal sfrom As EnumSource, ByVal WebSource As String) As ArrayList
        Dim m As Match = Nothing, mc As MatchCollection = Nothing, ReturnedList As New ArrayList
        Dim recpic As New ArrayList, recname As New ArrayList, recname2, recpic2 As String
        recpic2 = String.Empty : recname2 = String.Empty
        Select Case sfrom
            Case EnumSource.IMDB
                Dim recnamepic As New SortedList(Of Integer, String)
                ' Each match yields the title text between ">" and "<" and the first four-digit
                ' number in parentheses after it.
                Dim recrg As New Regex("/\x22.*?>(?<Name>.*?)<.*?\((?<Year>[0-9]{4})", RegexOptions.IgnoreCase Or RegexOptions.Compiled)
                mc = recrg.Matches(WebSource)
                Try
                    For i As Integer = 0 To mc.Count - 1
                        m = mc(i)
                        Try
                            Dim recommName As String = m.Groups("Name").ToString
                            recommName = CleanName(recommName)
                            ' The key sorts by year first, then by page position: year 2010 at
                            ' match 3 gives 201003. Adding a key that already exists throws, and
                            ' the inner catch just skips that title.
                            Dim key As Integer = CInt(m.Groups("Year").ToString) * 100 + i
                            recnamepic.Add(key, recommName)
                        Catch ex As Exception
                        End Try
                    Next
                    ' Walking the sorted keys backwards lists the newest year first and, within
                    ' one year, the later page entries first.
                    For j As Integer = recnamepic.Count - 1 To 0 Step -1
                        recname.Add(recnamepic.Values(j).ToString)
                    Next
                Catch ex As Exception
                End Try
            Case EnumSource.RottenTomatoes
                'https://www.rottentomatoes.com/m/jungle_cruise/
                'alt="Dwayne Johnson" src="https://resizing.flixster.com/vDj-jn60uSWmziem9NampWDOTo0=/80x80/v1.bzsxMzA0Njt1OzE4Mjg3OzIwNDg7NDMyOzYwMA" data-src="https://resizing.flixster.com/vDj-jn60uSWmziem9NampWDOTo0=/85x85/v1.bzsxMzA0Njt1OzE4Mjg3OzIwNDg7NDMyOzYwMA" width="140" height="140" name="Dwayne Johnson"
                Dim recrg As New Regex("alt=\x22.*?(jpg|jpeg)\x22", RegexOptions.IgnoreCase Or RegexOptions.Compiled)
                ' Each match runs from alt=" to the nearest jpg or jpeg followed by a quote. A
                ' second pattern below splits this span into name and picture.
                mc = recrg.Matches(WebSource)
                For i As Integer = 0 To mc.Count - 1
                    Try
                        Dim x As String = String.Empty
                        m = mc(i)
                        x = m.Value : Dim rec2rg As New Regex("alt=\x22(?<Name>.*)\x22 .*(?<Pic>http.*.(jpg|jpeg))", RegexOptions.IgnoreCase Or RegexOptions.Compiled)
                        ' Matches(x)(0) throws when the second pattern finds nothing, and the
                        ' catch skips that entry.
                        Dim recM As Match = rec2rg.Matches(x)(0)
                        ' Picture URLs in the 140x140-75 size are rewritten to the 600x600-75
                        ' size, for both extensions.
                        recpic.Add(recM.Groups("Pic").ToString.Replace(".140x140-75.jpg", ".600x600-75.jpg").Replace(".140x140-75.jpeg", ".600x600-75.jpeg"))
                        recname.Add(CleanName(recM.Groups("Name").ToString))
                        ' Stops after match index 4, that is after five matches, which is the
                        ' count the final check needs.
                        If i = 4 Then Exit For
                    Catch ex As Exception
                    End Try
                Next
            Case EnumSource.Amazon 'no need for WebSource as it is already set to picture and alt
                ' The result goes back directly, bypassing the five-name check and the
                ' _FoundRecommended flag.
                Return GetAmazonRecommeneded(WebSource)
            Case EnumSource.Allocine
                ' Removing line breaks, tabs and double spaces joins the markup, so the
                ' non-Singleline pattern can span what were separate lines. Each pair of spaces is
                ' removed, not collapsed.
                WebSource = WebSource.Replace("  ", "").Replace(Chr(10), "").Replace(Chr(13), "").Replace(Chr(9), "")
                Dim recrg As New Regex("class=\x22thumbnail-img.*?data.*?(?<RecPic>http.*?jpg).*?alt=\x22(?<RecTxt>.*?)\x22", RegexOptions.IgnoreCase Or RegexOptions.Compiled)
                mc = recrg.Matches(WebSource)
                For Each m In mc
                    recpic2 = m.Groups("RecPic").ToString.TrimStart(" "c).TrimEnd(" "c)
                    recname2 = m.Groups("RecTxt").ToString.TrimStart(" "c)
                    recname2 = recname2.Replace("</span>", "")
                    ' Only the first tag is removed. When "<" exists and the first ">" comes after
                    ' it, the span between them is cut, e.g. "<b>Title" becomes "Title".
                    If recname2.IndexOf("<") >= 0 AndAlso recname2.IndexOf(">") >= 0 AndAlso recname2.IndexOf(">") + 1 > recname2.IndexOf("<") Then
                        recname2 = recname2.Remove(recname2.IndexOf("<"), recname2.IndexOf(">") + 1 - recname2.IndexOf("<"))
                    End If
                    ' A pair is kept only when both picture and name are non-empty, so the two
                    ' lists stay the same length.
                    If Not String.IsNullOrEmpty(recpic2) AndAlso Not String.IsNullOrEmpty(recname2) Then
                        recpic.Add(recpic2) : recname.Add(CleanName(recname2))
                    End If
                    ' Five pairs are enough.
                    If recpic.Count = 5 Then Exit For
                Next
            Case EnumSource.NetFlix
                ' Same cleanup as the Allocine branch, but without whitespace stripping, so each
                ' entry must be found within one line of the page.
                Dim recrg As New Regex("hideBobBoxshot.*?http.*?(?<RecPic>http.*?boxshots.*?jpg).*?alt=\x22(?<RecTxt>.*?)\x22", RegexOptions.IgnoreCase Or RegexOptions.Compiled)
                mc = recrg.Matches(WebSource)
                For Each m In mc
                    recpic2 = m.Groups("RecPic").ToString.TrimStart(" "c).TrimEnd(" "c)
                    recname2 = m.Groups("RecTxt").ToString.TrimStart(" "c)
                    recname2 = recname2.Replace("</span>", "")
                    If recname2.IndexOf("<") >= 0 AndAlso recname2.IndexOf(">") >= 0 AndAlso recname2.IndexOf(">") + 1 > recname2.IndexOf("<") Then
                        recname2 = recname2.Remove(recname2.IndexOf("<"), recname2.IndexOf(">") + 1 - recname2.IndexOf("<"))
                    End If
                    If Not String.IsNullOrEmpty(recpic2) AndAlso Not String.IsNullOrEmpty(recname2) Then
                        recpic.Add(recpic2) : recname.Add(CleanName(recname2))
                    End If
                    If recpic.Count = 5 Then Exit For
                Next
        End Select

        ' Fewer than five names gives an empty ReturnedList. The IMDB case returns its lists but
        ' leaves _FoundRecommended unset.
        If recname.Count >= 5 Then
            Select Case sfrom
                Case EnumSource.IMDB
                    ReturnedList.Add(recpic)
                    ReturnedList.Add(recname)
                Case Else
                    ReturnedList.Add(recpic)
                    ReturnedList.Add(recname)
                    _FoundRecommended = True
            End Select
        End If
        Return ReturnedList
    End Function

    ''' <summary>
    ''' Keeps only the number before "/", e.g. "7/10" gives "7"; a part that can't be converted
    ''' gives "0". A rating without "/" is returned unchanged.
    ''' </summary>
    Public Function FindGoldStars(ByVal Rating As String) As String
        Dim FinalRating As String = String.Empty : Dim SplitRating As String = String.Empty
        Dim MyRating As Long = 0
        If Rating.Contains("/") Then
            SplitRating = Rating.Substring(0, Rating.IndexOf("/"))
            Try
                MyRating = CInt(SplitRating)
            Catch ex As Exception
            End Try
            FinalRating = MyRating.ToString
        Else
            FinalRating = Rating
        End If
        Return FinalRating
    End Function

    ''' <summary>
    ''' Returns, in order of preference: the link picked inside the loop, then the link recorded for
    ''' the wanted year or for the newest matching title, then IgnoreLink if given, else "none". The
    ''' chosen name goes to _WebName. NameYear 0 means no year is known.
    ''' </summary>
    Public Function FindFilm(ByVal WebSource As String, ByVal FilmName As String, ByVal NameYear As Integer, ByVal IgnoreLink As String _
                             , Optional ByVal DoReturnFirstLink As Boolean = False) As String
        Dim NameLink As New SortedList(Of Integer, String) : Dim IMDBNames As New SortedList(Of Integer, String)
        Dim JustLink As String = String.Empty : Dim JustName As String = String.Empty
        Dim FilmYear As String = String.Empty : Dim NowYear As String = Now.Year.ToString
        Dim ExtractedName As String = String.Empty, ExtractedLink As String = String.Empty
        Dim ExtractedNameAKA As String = String.Empty, AKAFound As String = String.Empty
        Dim StopNext As Boolean = False
        FilmName = FilmName.Replace("Sponge Bob", "SpongeBob")
        ' Removing "(I)" and "(II)" lets the year test below see the year as the first
        ' parenthesis.
        WebSource = WebSource.Replace("(I)", "").Replace("(II)", "") 'remove those pesky I s and II s
        ' Everything before the first result marker is dropped.
        If WebSource.IndexOf("fn_al_tt_") >= 0 Then WebSource = WebSource.Remove(0, WebSource.IndexOf("fn_al_tt_"))

        Dim n As Integer = 1
        ' With no third result, a given IgnoreLink is cleared so any candidate may win. Without an
        ' IgnoreLink, StopNext makes the first parsed entry the answer with no name comparison.
        If Not WebSource.Contains("fn_al_tt_3") AndAlso Not String.IsNullOrEmpty(IgnoreLink) Then
            IgnoreLink = String.Empty
        ElseIf Not WebSource.Contains("fn_al_tt_3") Then
            StopNext = True
        End If
        Try
            ' Loops over results until a link is chosen. Any exception jumps to the outer catch,
            ' which also skips the year lookup after the loop.
            While WebSource.ToLower.Contains("fn_al_tt_") AndAlso String.IsNullOrEmpty(JustLink)
                ExtractedName = String.Empty : AKAFound = String.Empty
                ExtractedLink = Find(WebSource, "href", "=""", "?", "fn_al_tt_", "", False, 0, 2, 0)
                ' 9 is the length of "fn_al_tt_", so the cut lands just past the marker and the
                ' next Find looks further on.
                WebSource = WebSource.Remove(0, WebSource.IndexOf("fn_al_tt_") + 9)
                ExtractedName = Find(WebSource, "fn_al_tt_" & n.ToString, """ >", "</", "a>", "", False, 0, 3, 0)
                ' The name delimiter is tried with a space before ">" first, then without it.
                If String.IsNullOrEmpty(ExtractedName) Then ExtractedName = Find(WebSource, "fn_al_tt_" & n.ToString, """>", "</", "a>", "", False, 0, 2, 0)
                If Not String.IsNullOrEmpty(ExtractedName) Then
                    ExtractedName = GetNameWithMinus(ExtractedName, FilmName)
                    ' Skips entries tagged as TV episode, short or video game. Each tag passes
                    ' only if it is absent or first found more than 50 characters past the name's
                    ' end: a name at 100 with length 10 needs the tag beyond 160. A tag found
                    ' before the name also rejects the entry.
                    If (WebSource.IndexOf("(TV Ep") = -1 OrElse WebSource.IndexOf(ExtractedName) + ExtractedName.Length + 50 < WebSource.IndexOf("(TV Ep")) _
                        AndAlso (WebSource.IndexOf("(Short") = -1 OrElse WebSource.IndexOf(ExtractedName) + ExtractedName.Length + 50 < WebSource.IndexOf("(Short")) _
                        AndAlso (WebSource.IndexOf(" Short)") = -1 OrElse WebSource.IndexOf(ExtractedName) + ExtractedName.Length + 50 < WebSource.IndexOf(" Short)")) _
                        AndAlso (WebSource.IndexOf("(Video Game") = -1 OrElse WebSource.IndexOf(ExtractedName) + ExtractedName.Length + 50 < WebSource.IndexOf("(Video Game")) Then
                        ExtractedName = CleanName(ExtractedName)
                        Dim AKASource As String = WebSource
                        ' Checks the alternative titles (">aka") that lie before the next result's
                        ' marker, or all remaining ones on the last result. The first that
                        ' AreTheSame equates with FilmName is kept.
                        While AKASource.IndexOf(">aka") <> -1 AndAlso (AKASource.IndexOf(">aka") < AKASource.IndexOf("fn_al_tt_" & (n + 1).ToString) OrElse _
                                                                       AKASource.IndexOf("fn_al_tt_" & (n + 1).ToString) = -1) AndAlso String.IsNullOrEmpty(AKAFound)
                            '=== Look if EN name is in the AKAs, because in case this entry is not the one with FilmYear then try with the one having FilmYear
                            ExtractedNameAKA = Find(AKASource, ">aka", """", """<", "</td>", "", False, 0, 1, 0)
                            If String.IsNullOrEmpty(ExtractedNameAKA) Then Exit While
                            ExtractedNameAKA = CleanName(ExtractedNameAKA)
                            If AreTheSame(ExtractedNameAKA.ToLower, FilmName.ToLower) Then AKAFound = ExtractedNameAKA
                            ' Cutting past the marker makes the next pass reach the following
                            ' ">aka".
                            AKASource = AKASource.Remove(0, AKASource.IndexOf(">aka") + 5)
                        End While

                        ' If the first parenthesis starts with 1 or 2, it is read as the year.
                        ' With no "(" at all, both sides are -1 and this branch is also taken.
                        If WebSource.IndexOf("(1") = WebSource.IndexOf("(") OrElse WebSource.IndexOf("(2") = WebSource.IndexOf("(") Then
                            FilmYear = Find(WebSource, "/title", "(", ")", "</td>", "", False, 0, 1, 0)
                        Else
                            ' Otherwise the first parenthesis holds other text. The name is cut at
                            ' " (", and if no alternative title matched yet, that parenthesised
                            ' text is tried as one.
                            Try : ExtractedName = ExtractedName.Substring(0, ExtractedName.IndexOf(" (")) : Catch ex As Exception : End Try
                            If String.IsNullOrEmpty(AKAFound) Then
                                AKAFound = Find(WebSource, "/title", "(", ")", "</td>", "", False, 0, 1, 0)
                                ExtractedNameAKA = CleanName(AKAFound)
                                If AreTheSame(ExtractedNameAKA.ToLower, FilmName.ToLower) Then
                                    AKAFound = ExtractedNameAKA
                                Else
                                    AKAFound = String.Empty
                                End If
                            End If

                            ' Dropping everything through the first ")" lets the next Find read
                            ' the following parenthesis as the year.
                            Try : WebSource = WebSource.Remove(0, WebSource.IndexOf(")") + 1) : Catch ex As Exception : End Try
                            FilmYear = Find(WebSource, "/title", "(", ")", "</td>", "", False, 0, 1, 0)
                        End If
                        ' Anything other than four characters becomes "0". The later CInt calls
                        ' accept it, and it passes every "<= NowYear" test.
                        If FilmYear.Length <> 4 Then FilmYear = "0"
                        ' The link loses surrounding quotes and spaces. The name is lowercased
                        ' with " and " turned into " & ", and trailing non-breaking spaces (code
                        ' 160) are removed.
                        ExtractedLink = ExtractedLink.Trim(""""c, " "c) : ExtractedName = ExtractedName.ToLower.Replace(" and ", " & ")
                        ExtractedName = ExtractedName.TrimEnd(ChrW(160))
                        ' StopNext or DoReturnFirstLink takes the first named entry that passes
                        ' the type filter, with no name or year check.
                        If StopNext OrElse DoReturnFirstLink Then
                            JustLink = ExtractedLink
                            _WebName = ExtractedName : Exit While
                        ElseIf ExtractedLink <> IgnoreLink AndAlso ExtractedLink <> IgnoreLink & "/" Then
                            ' An Integer is tested as a Boolean here, so any nonzero year requires
                            ' the name or alternative title to match and FilmYear to equal it.
                            ' Entries whose name holds "&#34;" are never chosen.
                            If NameYear Then
                                If Not ExtractedName.Contains("&#34;") AndAlso (AreTheSame(ExtractedName.ToLower, FilmName.ToLower) OrElse AreTheSame(AKAFound.ToLower, FilmName.ToLower)) _
                                    AndAlso String.IsNullOrEmpty(JustLink) AndAlso CInt(FilmYear) = NameYear Then
                                    JustLink = ExtractedLink
                                    _WebName = ExtractedName
                                End If
                            Else
                                ' Without a year, three tiers are tried, and Exit Try stops at the
                                ' first hit. Tier one is a match released from 2003 to the current
                                ' year. Tier two is any match not in the future, including year
                                ' "0". Tier three is a matching alternative title or, for a name
                                ' with ":", the part before the colon.
                                Try
                                    If Not ExtractedName.Contains("&#34;") AndAlso (AreTheSame(ExtractedName.ToLower, FilmName.ToLower) OrElse (Not String.IsNullOrEmpty(AKAFound) AndAlso AreTheSame(AKAFound.ToLower, FilmName.ToLower))) _
                                        AndAlso String.IsNullOrEmpty(JustLink) AndAlso CInt(FilmYear) > 2002 AndAlso CInt(FilmYear) <= CInt(NowYear) Then
                                        JustLink = ExtractedLink
                                        _WebName = ExtractedName
                                        Exit Try
                                    End If

                                    If Not ExtractedName.Contains("&#34;") AndAlso (AreTheSame(ExtractedName.ToLower, FilmName.ToLower) OrElse AreTheSame(AKAFound.ToLower, FilmName.ToLower)) _
                                        AndAlso String.IsNullOrEmpty(JustLink) AndAlso CInt(FilmYear) <= CInt(NowYear) Then
                                        JustLink = ExtractedLink
                                        _WebName = ExtractedName
                                        Exit Try
                                    End If

                                    If Not ExtractedName.Contains("&#34;") AndAlso AreTheSame(AKAFound.ToLower, FilmName.ToLower) AndAlso String.IsNullOrEmpty(JustLink) Then
                                        JustLink = ExtractedLink
                                        _WebName = ExtractedName
                                    ElseIf ExtractedName.Contains(":") Then
                                        If AreTheSame(ExtractedName.ToLower, FilmName.ToLower) OrElse AreTheSame(ExtractedName.ToLower.Substring(0, ExtractedName.ToLower.IndexOf(":")), FilmName.ToLower) Then
                                            If String.IsNullOrEmpty(JustLink) Then JustLink = ExtractedLink : _WebName = ExtractedName
                                        End If
                                    End If
                                Catch ex As Exception
                                End Try
                            End If

                            ' Every entry that passes the filters also records its link and name
                            ' under its year. Only the first entry per year is kept, and future
                            ' years and "/name/" links are left out. Both lists get the same key
                            ' together, so their indices line up.
                            Try
                                If Not String.IsNullOrEmpty(ExtractedName) AndAlso Not NameLink.ContainsKey(CInt(FilmYear)) AndAlso Not ExtractedName.Contains("&#34;") AndAlso CInt(FilmYear) <= CInt(NowYear) AndAlso Not ExtractedLink.Contains("/name/") Then
                                    NameLink.Add(CInt(FilmYear), ExtractedLink)
                                    IMDBNames.Add(CInt(FilmYear), ExtractedName)
                                End If
                            Catch ex As Exception
                            End Try
                        End If
                    End If
                End If
                n += 1
                Try
                    ' Moves to the next numbered result marker. The loop ends when none follows.
                    If WebSource.IndexOf("fn_al_tt_" & n.ToString) <> -1 Then
                        WebSource = WebSource.Remove(0, WebSource.IndexOf("fn_al_tt_" & n.ToString))
                    Else
                        Exit While
                    End If
                Catch ex As Exception
                    Exit While
                End Try
            End While

            ' SortedList.Item throws KeyNotFoundException when that year was not recorded, and the
            ' outer catch then leaves JustName empty.
            If NameYear <> 0 Then
                JustName = NameLink.Item(NameYear)
            Else
                Try
                    ' Walks the years from newest down and takes the first recorded name that
                    ' AreTheSame equates with FilmName. Index i is valid in NameLink because both
                    ' lists share the same keys.
                    For i As Integer = IMDBNames.Count - 1 To 0 Step -1      'this for() is used if NameYear = 0, to find the latest movie
                        If AreTheSame(IMDBNames.Item(IMDBNames.Keys(i)).ToLower, FilmName.ToLower) Then
                            JustName = NameLink.Item(NameLink.Keys(i))
                            If Not String.IsNullOrEmpty(_WebName) Then Exit Try 'already found the _WebName by FilmName
                            _WebName = IMDBNames.Item(IMDBNames.Keys(i))
                            Exit Try
                        End If
                    Next
                Catch ex As Exception
                End Try
            End If
        Catch ex As Exception
        End Try
        ' JustLink wins over JustName. With neither, IgnoreLink is handed back if given.
        If String.IsNullOrEmpty(JustLink) AndAlso String.IsNullOrEmpty(JustName) Then
            If Not String.IsNullOrEmpty(IgnoreLink) Then
                Return IgnoreLink
            Else
                Return "none"
            End If
        Else
            If String.IsNullOrEmpty(JustLink) Then
                Return JustName
            Else
                Return JustLink
            End If
        End If
    End Function

End Class
