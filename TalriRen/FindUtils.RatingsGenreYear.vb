' Pulls user and critic scores, a user comment, genres, release year and a poster address out of
' raw page text from several film sites. Each Find method switches on EnumSource and either hands
' the page to a per-site helper or runs a site-specific regular expression and cleans up its named
' group. Sources with no branch get an empty string, or "0" from FindYear. A successful find sets
' the matching _Found flag held elsewhere in the class, and decimal commas in scores are turned
' into dots. ClearLines flattens a page into a single line.
Imports System.Text.RegularExpressions

Partial Public Class FindUtils
    Implements IDisposable

#Region "Variables"

#End Region

#Region "Find Users,Critics,Comments,Genre,Year etc."

    ''' <summary>
    ''' Returns the user score for the given site as a string, or an empty string when none is
    ''' found. The regex branches only store a Match; one shared block after the Select reads its
    ''' Users group.
    ''' </summary>
    Function FindUsers(sfrom As EnumSource, WebSource As String) As String

        Dim mcc As Match = Nothing

        Select Case sfrom
            Case EnumSource.MetaCritic
                ' The MetaCritic score has its dots removed before Replace100RatingToLetter
                ' converts it, unlike the critics score in FindCritics.
                Dim StrUsers As String = GetMetaUsers(WebSource)
                If Not String.IsNullOrEmpty(StrUsers) Then
                    Return Replace100RatingToLetter(StrUsers.Replace(".", ""))
                Else
                    Return String.Empty
                End If
            Case EnumSource.RottenTomatoes
                Return GetRottenUsers(WebSource)
            Case EnumSource.Amazon
                Return GetAmazonUserRating(WebSource)
            Case EnumSource.Allocine
                Return GetAllocineUsers(WebSource)
            Case EnumSource.GoMolo
                ' \x22 is a double quote. The unescaped dot between the digit groups matches any
                ' character, so "7,5" matches as well as "7.5"; the comma is turned into a dot
                ' below.
                Dim re = New Regex("\x22>(?<Users>[0-9]{1,2}.([0-9][0-9]|[0-9])).*?users", RegexOptions.IgnoreCase + RegexOptions.Compiled)
                mcc = re.Match(WebSource)
            Case EnumSource.Kinopoisk
                ' The greedy .* cannot cross a newline, so this takes the last digit-dot-digit on
                ' the line that holds rating_ball.
                Dim re = New Regex("rating_ball.*(?<Users>[0-9]\.[0-9])", RegexOptions.IgnoreCase + RegexOptions.Compiled)
                mcc = re.Match(WebSource)
            Case EnumSource.MyMovies
                ' Captures everything between "average"> and the next "<", without checking that
                ' it is numeric.
                Dim re = New Regex("""average"">(?<Users>.*?)<", RegexOptions.IgnoreCase + RegexOptions.Compiled)
                mcc = re.Match(WebSource)
            Case EnumSource.MoviePlayer
                WebSource = RemoveLineFeedsFrom(WebSource)
                ' The score is one digit, any character, then an optional digit, and it must be
                ' followed directly by "<".
                Dim re = New Regex("ratingValue.*?(?<Users>[0-9]{1}.[0-9]{1}?)<", RegexOptions.IgnoreCase + RegexOptions.Compiled)
                mcc = re.Match(WebSource)
            Case EnumSource.NetFlix
                Dim re = New Regex("movieDetailStars.*?pre.*?""(?<Users>.*?)""", RegexOptions.IgnoreCase + RegexOptions.Compiled)
                mcc = re.Match(WebSource)
            Case EnumSource.Cinemagia
                ' The decimal part is optional, so "8<" and "8.25<" both match.
                Dim re = New Regex("ratingGlobalInfo.*?"">(?<Users>[0-9]{1,2}.([0-9][0-9]|[0-9])?)<", RegexOptions.IgnoreCase + RegexOptions.Compiled)
                mcc = re.Match(WebSource)
            Case EnumSource.AsianWiki
                ' This pattern has no IgnoreCase, so only lower-case "user rating" matches; the
                ' score is the text before the first "/", for example "8.5" from "8.5/10".
                Dim re = New Regex("user rating.*?>(?<Users>.*?)/", RegexOptions.Compiled)
                mcc = re.Match(WebSource)
            ' These sources leave mcc as Nothing, so the method returns "".
            Case EnumSource.HanCinema
            Case EnumSource.TheMovieDB
            Case EnumSource.TVDB
            Case EnumSource.TheMovieSite
            Case EnumSource.NYTimesRecommended
            Case EnumSource.ImdbRecommended
            Case EnumSource.DvdVerdict
        End Select

        ' A whole match that contains "perfect" scores "100". A score of "0" or "1" is treated as
        ' no score. Any exception while reading groups is swallowed, and the method falls through
        ' to "".
        If Not (IsNothing(mcc)) AndAlso mcc.Success Then
            Try
                If mcc.Groups(0).ToString.Contains("perfect") Then
                    _FoundUsers = True
                    Return "100"
                ElseIf mcc.Groups("Users").ToString().Replace(",", ".") = "0" OrElse mcc.Groups("Users").ToString().Replace(",", ".") = "1" Then
                    Return String.Empty
                Else
                    _FoundUsers = True
                    Return mcc.Groups("Users").ToString().Replace(",", ".")
                End If
            Catch ex As Exception
            End Try
        End If

        Return ""

    End Function

    ''' <summary>
    ''' Returns the critics score for MetaCritic, RottenTomatoes or Allocine through their helpers;
    ''' any other source returns an empty string.
    ''' </summary>
    Function FindCritics(sfrom As EnumSource, WebSource As String) As String

        Dim mcc As Match = Nothing

        Select Case sfrom
            Case EnumSource.MetaCritic
                Dim StrUsers As String = GetMetaCritics(WebSource)
                If Not String.IsNullOrEmpty(StrUsers) Then
                    ' Unlike FindUsers, the MetaCritic critics value is passed on with its dots
                    ' kept.
                    Return Replace100RatingToLetter(StrUsers)
                Else
                    Return String.Empty
                End If
            Case EnumSource.RottenTomatoes
                Return GetRottenCritics(WebSource)
            Case EnumSource.Allocine
                Return GetAllocineCritics(WebSource)
            Case Else

                If Not (IsNothing(mcc)) AndAlso mcc.Success Then
                    Try
                        Try
                            If Not IsNothing(mcc) Then
                                If (mcc.Groups(0).ToString.Contains("perfect")) Then
                                    _FoundCritics = True
                                    Return "100"
                                End If
                            End If
                        Catch ex As Exception
                        End Try
                        If mcc.Groups("Critics").ToString().Replace(",", ".") = "0" OrElse mcc.Groups("Critics").ToString().Replace(",", ".") = "1" Then
                            Return String.Empty
                        Else
                            _FoundCritics = True
                            Return mcc.Groups("Critics").ToString().Replace(",", ".")
                        End If
                    Catch ex As Exception
                    End Try
                Else
                    Return ""
                End If

        End Select

        Return ""

    End Function

    ''' <summary>
    ''' Returns the IMDB or FilmAffinity user rating as "N.N/10" and sets _FoundUserRating; no other
    ''' source is matched here.
    ''' </summary>
    Function FindUserRating(sfrom As EnumSource, WebSource As String) As String

        Dim mcc As Match = Nothing

        Select Case sfrom
            Case EnumSource.IMDB
                Dim re = New Regex("ratingValue\x22>(?<Rating>[0-9]\.[0-9])", RegexOptions.IgnoreCase + RegexOptions.Compiled)
                mcc = re.Match(WebSource)
            Case EnumSource.FilmAffinity
                ' One or two digits, any character, then a digit, so a FilmAffinity "7,2" becomes
                ' "7.2/10" after the comma is replaced.
                Dim re = New Regex("ratingValue.*?(?<Rating>[0-9]{1,2}.[0-9])", RegexOptions.IgnoreCase + RegexOptions.Compiled)
                mcc = re.Match(WebSource)
        End Select

        If mcc.Success AndAlso Not String.IsNullOrEmpty(mcc.Groups("Rating").ToString.Replace(",", ".")) Then
            _FoundUserRating = True
            Return mcc.Groups("Rating").ToString.Replace(",", ".") & "/10"
        Else
            Return String.Empty
        End If

    End Function

    ''' <summary>
    ''' Returns one user comment or review sentence for the site. Amazon and RottenTomatoes use
    ''' IsSentece to choose between two page layouts, and FilmName is used to skip or size against
    ''' the title. Results that reach EndFunction pass through CleanName; the IMDB exception paths
    ''' return early without it.
    ''' </summary>
    Function FindUserComment(sfrom As EnumSource, WebSource As String, Optional FilmName As String = "", Optional IsSentece As Boolean = False) As String
        Dim mcc As Regex = Nothing
        Dim mc As Match = Nothing
        Dim qmcc As MatchCollection = Nothing
        Dim UserComment As String = String.Empty

        Select Case sfrom
            Case EnumSource.IMDB
                ' The IMDB patterns run on the text returned by GetHtml, not on the raw WebSource.
                Dim str As String = GetHtml(WebSource)
                Try
                    ' The greedy group runs to the last "</b>, <small>" on the line. If nothing
                    ' matches, the <h2> headings are tried instead.
                    mcc = New Regex("<b>(?<Comment>.*)</b>, <small>", RegexOptions.IgnoreCase + RegexOptions.Compiled)
                    qmcc = mcc.Matches(str)
                    If qmcc.Count = 0 Then
                        mcc = New Regex("<h2>(?<Comment>.*)</h2>", RegexOptions.IgnoreCase + RegexOptions.Compiled)
                        qmcc = mcc.Matches(str)

                    End If
                    Try

                        ' Keeps the longest captured text that is not exactly FilmName. Trailing
                        ' colons are trimmed before storing, and the next match is compared
                        ' against that trimmed length.
                        For i As Integer = 0 To qmcc.Count - 1
                            mc = qmcc(i)
                            If mc.Groups("Comment").ToString.Length > UserComment.Length Then
                                If mc.Groups("Comment").ToString <> FilmName Then
                                    UserComment = mc.Groups("Comment").ToString.TrimEnd(CType(":", Char))
                                End If
                            End If
                        Next
                        GoTo EndFunction
                    Catch ex As Exception
                        Return String.Empty
                    End Try
                Catch ex As Exception
                    Return String.Empty
                End Try

            Case EnumSource.Amazon

                If IsSentece Then
                    Try
                        ' Keeps the longest bold review title that is longer than FilmName and
                        ' does not contain "review for" in any letter case. Errors leave the best
                        ' result found so far.
                        mcc = New Regex("a-section celwidget.*?a-size-base a-text-bold.*?>(?<Comment>.*?)<", RegexOptions.IgnoreCase + RegexOptions.Multiline + RegexOptions.Compiled)
                        qmcc = mcc.Matches(WebSource)
                        For i As Integer = 0 To qmcc.Count - 1
                            mc = qmcc(i)
                            If mc.Groups("Comment").ToString.Length > UserComment.Length Then
                                If mc.Groups("Comment").ToString.Length > FilmName.Length Then
                                    If Not mc.Groups("Comment").ToString.ToLower.Contains("review for") Then
                                        UserComment = mc.Groups("Comment").ToString
                                    End If
                                End If
                            End If
                        Next
                    Catch
                    End Try
                Else

                    ' StartQuote runs to the first "<". EndQuote runs to the first ".", "!", "?"
                    ' or "|"; that terminator is consumed but not captured, which is why a "." is
                    ' appended below.
                    mcc = New Regex("color:#333;"">(?<StartQuote>.*?)<.*?movies-tv"">(?<EndQuote>.*?)[\.|\!|\?]", RegexOptions.IgnoreCase + RegexOptions.Multiline + RegexOptions.Compiled)
                    mc = mcc.Match(WebSource)

                    If mc.Success Then
                        If (Not String.IsNullOrEmpty(mc.Groups("StartQuote").ToString) AndAlso Not String.IsNullOrEmpty(mc.Groups("EndQuote").ToString)) Then
                            ' For example, StartQuote "Great film " and EndQuote "loved it" give
                            ' "Great film loved it.".
                            UserComment = mc.Groups("StartQuote").ToString & mc.Groups("EndQuote").ToString & "."
                        End If
                    Else
                        ' Fallback for a quote opened by the &#8220; entity and spread over
                        ' several lines.
                        mcc = New Regex(">&#8220;<.*>\r?\n*(?<StartQuote>.*).*\r?\n.*last.*\r?\n(?<EndQuote>.*?)<", RegexOptions.IgnoreCase + RegexOptions.Compiled)
                        mc = mcc.Match(WebSource)
                        If mc.Success Then
                            If (Not String.IsNullOrEmpty(mc.Groups("StartQuote").ToString) AndAlso Not String.IsNullOrEmpty(mc.Groups("EndQuote").ToString)) Then
                                UserComment = mc.Groups("StartQuote").ToString & mc.Groups("EndQuote").ToString
                            End If
                        End If
                    End If

                    ' The cleanup runs whichever pattern produced the text. Runs of whitespace,
                    ' line breaks included, are collapsed to single spaces and leading spaces are
                    ' trimmed.
                    UserComment = UserComment.Replace(" </a><", "")
                    UserComment = UserComment.Replace("&nbsp;", "")
                    UserComment = Regex.Replace(UserComment, "\s+", " ")
                    UserComment = UserComment.TrimStart(CType(" ", Char))
                End If


                ' In this method only the Amazon branch sets _FoundUserComment.
                If Not String.IsNullOrEmpty(UserComment) Then _FoundUserComment = True

            Case EnumSource.RottenTomatoes
                If Not IsSentece Then
                    ' Captures up to the first "</" after a tag whose text contains "comment", or
                    ' "reviewBody" in sentence mode.
                    mcc = New Regex("comment.*?>(?<Comment>.*?)</", RegexOptions.IgnoreCase + RegexOptions.Compiled)
                Else
                    mcc = New Regex("reviewBody.*?>(?<Comment>.*?)</", RegexOptions.IgnoreCase + RegexOptions.Compiled)
                End If

                mc = mcc.Match(WebSource)

                If mc.Success Then
                    ' Tabs are removed first, so the trimming below only has to deal with CR, LF,
                    ' space and null.
                    UserComment = mc.Groups("Comment").ToString.Replace(ChrW(9), "")
                    Try
                        ' The text is first cut after the first "!" followed by a line feed,
                        ' keeping the "!". It is then cut after the first ".", so "Loved it. Would
                        ' watch again." becomes "Loved it.".
                        If UserComment.IndexOf("!" & vbLf) <> -1 Then
                            UserComment = UserComment.Substring(0, UserComment.IndexOf("!" & vbLf) + 1)
                        End If
                    Catch
                    End Try
                    Try
                        If UserComment.IndexOf(".") <> -1 Then
                            UserComment = UserComment.Substring(0, UserComment.IndexOf(".") + 1)
                        End If
                    Catch
                    End Try
                    If Not String.IsNullOrEmpty(UserComment) Then
                        ' Each TrimStart call strips only its own characters, so one chain can
                        ' leave a run such as a space followed by a line feed. Running the chain a
                        ' second time removes what the first left.
                        UserComment = UserComment.TrimStart(ControlChars.Cr, ControlChars.NullChar).TrimStart(ControlChars.Tab, ControlChars.NullChar).TrimStart(ControlChars.Lf, ControlChars.NullChar).TrimStart(CType(" ", Char)).TrimStart(ControlChars.Cr, ControlChars.NullChar).TrimStart(ControlChars.Cr, ControlChars.NullChar).TrimStart(ControlChars.NullChar)
                        UserComment = UserComment.TrimStart(ControlChars.Cr, ControlChars.NullChar).TrimStart(ControlChars.Tab, ControlChars.NullChar).TrimStart(ControlChars.Lf, ControlChars.NullChar).TrimStart(CType(" ", Char)).TrimStart(ControlChars.Cr, ControlChars.NullChar).TrimStart(ControlChars.Cr, ControlChars.NullChar).TrimStart(ControlChars.NullChar)
                        UserComment = UserComment.TrimEnd(ControlChars.Cr, ControlChars.NullChar).TrimEnd(ControlChars.Tab, ControlChars.NullChar).TrimEnd(ControlChars.Lf, ControlChars.NullChar).TrimEnd(CType(" ", Char)).TrimEnd(ControlChars.Cr, ControlChars.NullChar).TrimEnd(ControlChars.Cr, ControlChars.NullChar).TrimEnd(ControlChars.NullChar)
                        UserComment = UserComment.TrimEnd(ControlChars.Cr, ControlChars.NullChar).TrimEnd(ControlChars.Tab, ControlChars.NullChar).TrimEnd(ControlChars.Lf, ControlChars.NullChar).TrimEnd(CType(" ", Char)).TrimEnd(ControlChars.Cr, ControlChars.NullChar).TrimEnd(ControlChars.Cr, ControlChars.NullChar).TrimEnd(ControlChars.NullChar)
                        UserComment = UserComment.Replace(ChrW(9), "")

                        ' A comment longer than 310 characters is cut just before its first "!".
                        ' If there is no "!", Substring throws and the text is kept unchanged.
                        If UserComment.Length > 310 Then
                            Try
                                UserComment = UserComment.Substring(0, UserComment.IndexOf("!"))
                            Catch
                            End Try
                        End If

                        ' A final "." is added if missing. Anything still shorter than 6
                        ' characters is dropped, so "Good" becomes "Good." at 5 characters and is
                        ' discarded.
                        If Not UserComment.EndsWith(".") Then UserComment += "."
                        If UserComment.Length < 6 Then UserComment = String.Empty
                    End If
                End If

            Case EnumSource.DvdVerdict

                Try
                    ' The page is cut to begin at the first closing-section heading found, tried
                    ' in the order shown.
                    If WebSource.Contains("The Verdict") Then
                        WebSource = WebSource.Remove(0, WebSource.IndexOf("The Verdict"))
                    ElseIf WebSource.Contains("Closing Statement") Then
                        WebSource = WebSource.Remove(0, WebSource.IndexOf("Closing Statement"))
                    ElseIf WebSource.Contains("All Rise...") Then
                        WebSource = WebSource.Remove(0, WebSource.IndexOf("All Rise..."))
                    End If

                    'Szöveg megtisztítása
                    UserComment = Find(WebSource, "<p>", "p>", "</p", "</p>", "", False, 0, 2, 0)
                    ' Removes tags one at a time, from the first "<" through the first ">", so "a
                    ' <i>b</i>" becomes "a b". The loop stops on a ">" at index 0, on a ">" before
                    ' any "<", or when a lone ">" makes Remove throw.
                    While UserComment.IndexOf(">") > 0
                        Try
                            If UserComment.IndexOf(">") < UserComment.IndexOf("<") Then Exit While
                            UserComment = UserComment.Remove(UserComment.IndexOf("<"), UserComment.IndexOf(">") + 1 - UserComment.IndexOf("<"))
                        Catch
                            Exit While
                        End Try
                    End While
                Catch
                End Try

        End Select
EndFunction:
        ' Every branch that completes, including sources with no case, reaches here and is passed
        ' through CleanName.
        UserComment = CleanName(UserComment)
        Return UserComment

    End Function

    ''' <summary>
    ''' Returns the genres of the page joined by "/", or an empty string for a source with no
    ''' pattern or no match.
    ''' </summary>
    Function FindGenre(sfrom As EnumSource, WebSource As String) As String

        Dim mc As Match = Nothing
        Dim qmcc As MatchCollection = Nothing
        Dim Genre As String = ""
        Dim ReturnGenre As String = ""
        Select Case sfrom
            Case EnumSource.IMDB
                ' The IMDB patterns are fallbacks tried in order: text after genre"> to the end of
                ' the line; then the line after genre" up to "</a"; then the text after genre/ up
                ' to the last "?" on the line.
                Dim re = New Regex("(?<Stam>genre\x22>)(?<Genre>.*)", RegexOptions.IgnoreCase + RegexOptions.Compiled)
                qmcc = re.Matches(WebSource)
                If qmcc.Count = 0 Then
                    re = New Regex("(?<Stam>genre\x22\r?\n.*>)(?<Genre>(.*))<\/a", RegexOptions.IgnoreCase + RegexOptions.Compiled)
                    qmcc = re.Matches(WebSource)
                    If qmcc.Count = 0 Then
                        re = New Regex("(?<Stam>genre/)(?<Genre>.*)\?", RegexOptions.IgnoreCase + RegexOptions.Compiled)
                        qmcc = re.Matches(WebSource)
                    End If
                End If
            Case EnumSource.FilmAffinity
                Dim re = New Regex("moviegenre.*?>(?<Genre>.*?)<", RegexOptions.None)
                qmcc = re.Matches(WebSource)
            Case EnumSource.NetFlix
                ' The capture stops at the first space, so only one word per match is kept.
                Dim re = New Regex("Genres<.*?\x22 >(?<Genre>.*?) ", RegexOptions.None)
                qmcc = re.Matches(WebSource)
        End Select

        If Not IsNothing(qmcc) Then
            For i As Integer = 0 To qmcc.Count - 1
                mc = qmcc(i)
                Genre = mc.Groups("Genre").ToString
                ' Each match is cut at its first "<" and ", " becomes "/". A match containing
                ' "Genres" is dropped. For example, "Drama, Crime" and "Thriller<x" give
                ' "Drama/Crime/Thriller" after the trailing "/" is trimmed.
                If Genre.Contains("<") Then
                    Genre = Genre.Substring(0, mc.Groups("Genre").ToString.IndexOf("<"))
                End If
                Genre = Genre.Replace(", ", "/")
                Genre = Genre.Replace("</a>", "")
                Genre = Genre.TrimStart(CType("/", Char)).Replace("//", "")
                If Genre.Contains("Genres") Then Genre = String.Empty
                If Not String.IsNullOrEmpty(Genre) Then ReturnGenre += Genre & "/"
            Next
            ReturnGenre = ReturnGenre.TrimEnd(CType("/", Char))
            ReturnGenre = ReturnGenre.Replace("//", "/")
        End If

        Return ReturnGenre

    End Function

    ''' <summary>
    ''' Returns a four-digit year as a string, or "0" when no pattern matches or the source has no
    ''' pattern.
    ''' </summary>
    Function FindYear(sfrom As EnumSource, WebSource As String) As String

        Dim mcc As Match = Nothing

        Select Case sfrom
            Case EnumSource.IMDB
                ' The greedy .* takes the last 19xx or 20xx year on the "See all release dates"
                ' line, and the next line must contain "(USA".
                Dim re = New Regex("See all release dates.*(?<Year>(19|20)[0-9]{2}).*\r?\n.*?\(USA", RegexOptions.IgnoreCase + RegexOptions.Compiled)
                mcc = re.Match(WebSource)
                If mcc.Success = False Then
                    ' Fallbacks: the last 19xx or 20xx year followed by ")" on the line holding
                    ' "title>", for example "2009" from "<title>Film (2009)</title>"; then the
                    ' same without the ")".
                    re = New Regex("(?<Stam>title>.*).*(?<Year>(19|20)[0-9]{2})\)", RegexOptions.IgnoreCase + RegexOptions.Compiled)
                    mcc = re.Match(WebSource)
                    If mcc.Success = False Then
                        re = New Regex("(?<Stam>title>.*).*(?<Year>(19|20)[0-9]{2})", RegexOptions.IgnoreCase + RegexOptions.Compiled)
                        mcc = re.Match(WebSource)
                    End If
                End If
            Case EnumSource.FilmAffinity
                ' Takes the first four digits wrapped in parentheses, with no century check.
                Dim re = New Regex("\((?<Year>[0-9]{4})\)", RegexOptions.IgnoreCase + RegexOptions.Compiled)
                mcc = re.Match(WebSource)
            Case EnumSource.FilmItalia
                Dim re = New Regex(">(?<Year>[0-9]{4})<", RegexOptions.IgnoreCase + RegexOptions.Compiled)
                mcc = re.Match(WebSource)
            Case EnumSource.GoMolo
                Dim re = New Regex("LblReleaseyear.*>\((?<Year>[0-9]{4})<", RegexOptions.IgnoreCase + RegexOptions.Compiled)
                mcc = re.Match(WebSource)
            Case EnumSource.Kinopoisk
                Dim re = New Regex("year.*?>(?<Year>[0-9]{4})</", RegexOptions.IgnoreCase + RegexOptions.Compiled)
                mcc = re.Match(WebSource)
            Case EnumSource.Cineuropa
            Case EnumSource.Criticker
        End Select

        If Not IsNothing(mcc) AndAlso mcc.Success Then

            Dim _val As String = mcc.Value
            ' For a range such as "2005&ndash;2010", the four characters before the dash are taken
            ' and kept only if they start with 19 or 20. If fewer than four characters come before
            ' the dash, Substring throws and the Year group is used.
            If _val.Contains("&ndash;") Then
                Try
                    Dim val As String = _val.Substring(_val.IndexOf("&ndash;") - 4, 4)
                    If val.StartsWith("19") OrElse val.StartsWith("20") Then
                        Return val
                    End If
                Catch
                End Try
            End If

            Return mcc.Groups("Year").ToString
        Else
            Return "0"
        End If

    End Function

    ''' <summary>
    ''' Returns a poster address for the site, rewritten per site toward a larger or uncropped
    ''' image. Results containing "nopicture" or "no-profile" return an empty string.
    ''' </summary>
    Function FindPoster(sfrom As EnumSource, WebSource As String) As String

        Dim mcc As Match = Nothing

        Select Case sfrom
            Case EnumSource.IMDB
                Dim re = New Regex("title=.*\r?\nsrc=\x22(?<Poster>.*)\x22", RegexOptions.IgnoreCase + RegexOptions.Multiline + RegexOptions.Compiled)
                mcc = re.Match(WebSource)
            Case EnumSource.FilmAffinity
                Dim re = New Regex("main-image.*?(?<Poster>http://pics.*?large.jpg)", RegexOptions.IgnoreCase + RegexOptions.Compiled)
                mcc = re.Match(WebSource)
            Case EnumSource.Kinopoisk
                ' The first Kinopoisk pattern yields a relative path, which is prefixed with the
                ' site root below. The fallback pattern captures an absolute address.
                Dim re = New Regex("(?<Poster>images/film_big.*jpg?)'", RegexOptions.IgnoreCase + RegexOptions.Compiled)
                mcc = re.Match(WebSource)
                If mcc.Success = False Then
                    re = New Regex("(?<Poster>http://st.kp.yandex.net.*film_iphone.*jpg?)", RegexOptions.IgnoreCase + RegexOptions.Compiled)
                    mcc = re.Match(WebSource)
                End If
            Case EnumSource.MoviePlayer
                ' Double spaces, line breaks and tabs are removed so the lazy pattern can reach a
                ' poster written on a later source line.
                WebSource = WebSource.Replace("  ", "").Replace(vbLf, "").Replace(vbCr, "").Replace(ChrW(9), "")
                Dim re = New Regex("film-poster\x22.*?(?<Poster>http.*?)\x22", RegexOptions.IgnoreCase + RegexOptions.Compiled)
                mcc = re.Match(WebSource)
            Case EnumSource.Criticker
                Dim re = New Regex("(?<Poster>(http|https)://www.criticker.com/img/films/posters.*jpg)", RegexOptions.IgnoreCase + RegexOptions.Compiled)
                mcc = re.Match(WebSource)
            Case EnumSource.NetFlix
                Dim re = New Regex("boxShotImg.*?(?<Poster>http.*?)\x22", RegexOptions.IgnoreCase + RegexOptions.Compiled)
                mcc = re.Match(WebSource)
            Case EnumSource.Cinemagia
                Dim re = New Regex("\x22Poster.*?(?<Poster>http://static.cinemagia.ro/img.*?jpg)", RegexOptions.IgnoreCase + RegexOptions.Compiled)
                mcc = re.Match(WebSource)
                ' Falls back to a png image when no jpg matches, or when the lazy jpg match ran
                ' across markup and captured a "<".
                If mcc.Success = False OrElse mcc.Groups("Poster").ToString.Contains("<") Then
                    re = New Regex("\x22Poster.*?(?<Poster>http://static.cinemagia.ro/img.*?png)", RegexOptions.IgnoreCase + RegexOptions.Compiled)
                    mcc = re.Match(WebSource)
                End If
            Case EnumSource.AsianWiki
                Dim re = New Regex("thumb tright.*?src=\x22(?<Poster>.*?)\x22", RegexOptions.IgnoreCase + RegexOptions.Compiled)
                mcc = re.Match(WebSource)
        End Select

        If mcc.Success Then
            If Not mcc.Groups("Poster").ToString.Contains("nopicture") AndAlso Not mcc.Groups("Poster").ToString.Contains("no-profile") Then
                Dim StrPoster As String = mcc.Groups("Poster").ToString

                Select Case sfrom
                    Case EnumSource.IMDB
                        ' When _isTop10 is set, the IMDB address is returned without rewriting.
                        If (_isTop10) Then Return StrPoster

                        ' The size suffix after "@@" is removed, so "x@@._V1_CR0,0_.jpg" becomes
                        ' "x@@.jpg". Otherwise everything after "V1" is replaced, so
                        ' "x._V1_SX300.jpg" becomes "x._V1.jpg".
                        If StrPoster.IndexOf("@@") >= 0 AndAlso StrPoster.IndexOf("_CR") >= 0 Then
                            Return StrPoster.Substring(0, StrPoster.IndexOf("@@") + 2) + ".jpg"
                        End If

                        If StrPoster.Contains("V1") Then
                            StrPoster = StrPoster.Substring(0, StrPoster.IndexOf("V1")) + "V1.jpg"
                        End If

                        Return StrPoster
                    Case EnumSource.Kinopoisk
                        ' An empty Kinopoisk capture is not prefixed and falls through to the
                        ' default return below.
                        If (Not String.IsNullOrEmpty(StrPoster)) Then
                            StrPoster = "https://www.kinopoisk.ru/" + StrPoster
                            Return StrPoster
                        End If
                    Case EnumSource.MoviePlayer
                        Try
                            ' Requires "jpg_" in the address. It keeps text through that "jpg" and
                            ' appends a fixed size suffix, so "x.jpg_200.jpg" becomes
                            ' "x.jpg_716x1024_crop_q100.jpg".
                            If StrPoster.IndexOf("jpg_") < 0 Then Return String.Empty
                            StrPoster = StrPoster.Substring(0, StrPoster.IndexOf("jpg_") + 3) & "_716x1024_crop_q100.jpg"
                        Catch
                            Return String.Empty
                        End Try
                        Return StrPoster
                    Case EnumSource.Cinemagia
                        Try
                            ' Drops the "/resize/" segment and cuts at "-175", keeping the
                            ' original extension, so "img/resize/a-175x250.jpg" becomes
                            ' "img/a.jpg". Without "-175", Substring throws and an empty string is
                            ' returned.
                            StrPoster = StrPoster.Replace("/resize/", "/")
                            If StrPoster.Contains(".jpg") Then
                                StrPoster = StrPoster.Substring(0, StrPoster.IndexOf("-175")) & ".jpg"
                            Else
                                StrPoster = StrPoster.Substring(0, StrPoster.IndexOf("-175")) & ".png"
                            End If
                            Return StrPoster
                        Catch
                            Return String.Empty
                        End Try
                    Case EnumSource.AsianWiki
                        ' The AsianWiki src is relative, so the site host is prepended.
                        Return "http://asianwiki.com" & mcc.Groups("Poster").ToString
                End Select
                ' Other sources return the capture with "_medium" removed and commas turned into
                ' dots.
                Return mcc.Groups("Poster").ToString.Replace("_medium", "").Replace(",", ".")
            Else
                Return String.Empty
            End If
        Else
            Return String.Empty
        End If

    End Function

#End Region

#Region "Extra Methods"

    ''' <summary>
    ''' Joins all lines of WebSource with no separator, after trimming spaces (not tabs) from both
    ''' ends of each line. A single CRLF is added at the end, so "  a \n b" becomes "a" &amp; "b"
    ''' &amp; CRLF, and an empty input gives just CRLF.
    ''' </summary>
    Function ClearLines(WebSource As String) As String
        Dim sText As String = ""
        Dim sOutText As String = ""
        Dim sr As IO.StringReader = New IO.StringReader(WebSource)
        Do
            sText = sr.ReadLine()
            ' ReadLine returns Nothing once the text is exhausted, which ends the loop.
            If sText Is Nothing Then
                sOutText += vbCrLf + ""
                Exit Do
            Else
                sOutText += sText.TrimStart(" ").TrimEnd(" ")
            End If
        Loop
        Return sOutText
    End Function

#End Region

End Class
