' Finds a film on IMDB and fills the inherited fields: rating, genre, cast, plot, year, runtime,
' poster, director, quotes, comments, parental rating, box office, photo strip and
' recommendations. SearchFilm either opens a title address already held in ImdbPath, or runs an
' IMDB find query and lets IMDBWeb1FindLink turn the results into ImdbPath before fetching the
' title page. When FindUtils.IsTop10 is set, the page goes to IMDBTop10Web2FindInfo, a shorter
' sequential pass. Otherwise it goes to IMDBWeb2FindInfo, which starts many extraction tasks over
' the same HTML and joins each with a ten-second wait. ImdbPath, SearchName, WebName, Year and
' Html are shared fields that these steps read and rewrite in sequence, and exceptions are
' swallowed throughout.
Imports System.Threading
Imports System.Text.RegularExpressions

Public Class Imdb

    Inherits SearchEngine

#Region "Declarations"
#End Region  ' Declarations

    Sub New(ByVal SC As Film.FilmSearchCriteria)
        MyBase.New(SC)
    End Sub

    Public Overrides ReadOnly Property Source As EnumSource
        Get
            Return EnumSource.IMDB
        End Get
    End Property

    ''' <summary>
    ''' strBase receives the find response when IMDBWeb1FindLink decides that response should be
    ''' parsed directly; while it stays empty, the title page at ImdbPath is fetched instead.
    ''' </summary>
    Public Overrides Sub SearchFilm()
        Dim strBase As String = String.Empty
        Try
            ' The direct route needs a "/title" address without the "Ignore " marker; anything
            ' else falls through to a fresh find query.
            If Not String.IsNullOrEmpty(ImdbPath) AndAlso ImdbPath.Contains("/title") AndAlso Not ImdbPath.Contains("Ignore ") Then ' go directly to the movie page if we know the link
                ' In top-10 mode the title page is always fetched; otherwise the page held in
                ' FindUtils.GoogleImdbSourcePage is tried first.
                If FindUtils.IsTop10 Then Html = FindUtils.GetHtml(ImdbPath) Else Html = FindUtils.GoogleImdbSourcePage
                ' The held page is used only when its own address names this title; otherwise the
                ' title page is fetched.
                If Not FindUtils.IsTop10 AndAlso Not FindUtils.FindImdbPath(If(Html, String.Empty)).Contains(Regex.Match(ImdbPath, "tt[0-9]+").Value) Then Html = FindUtils.GetHtml(ImdbPath)
                If Not String.IsNullOrEmpty(Html) Then
                    ' Top-10 mode gets the short sequential pass, and every other search gets the
                    ' full parallel one.
                    If FindUtils.IsTop10 Then IMDBTop10Web2FindInfo(Html) Else IMDBWeb2FindInfo(Html)
                End If
            Else
                BaseUrl = "http://www.imdb.com/find?q="
                ' Integer.TryParse sets 0 when Year is not a number, so Year "2009" gives 2009 and
                ' an empty Year gives 0, the value the finders receive.
                NameYear = 0
                ' For example, "Tom & Jerry" is searched as "Tom and Jerry".
                If SearchName.Contains(" & ") Then SearchName = SearchName.Replace(" & ", " and ")
                Url = ReplaceSymbolsAndFixName(SearchName)
                Integer.TryParse(Me.Year, NameYear)
                Html = FindUtils.GetHtml(BaseUrl & Url)
                ' Link is passed by value, so the found title path comes back only through
                ' ImdbPath.
                If Not String.IsNullOrEmpty(Html) Then IMDBWeb1FindLink(Html, NameYear, Link, strBase)
                ' strBase stays empty when the find call was skipped, when a results section was
                ' read, or when no link was found. In all three cases the page at the current
                ' ImdbPath is fetched and parsed.
                If String.IsNullOrEmpty(strBase) Then Html = FindUtils.GetHtml(ImdbPath)
                If Not String.IsNullOrEmpty(Html) Then
                    If FindUtils.IsTop10 Then IMDBTop10Web2FindInfo(Html) Else IMDBWeb2FindInfo(Html)
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub

#Region "Specific methods imdb"

    ''' <summary>
    ''' Tries the finders in a fixed order: feature film, series by episode, short film, then the
    ''' feature finder again with its last flag True. Each finder reports failure with the literal
    ''' "none", and the first real answer becomes ImdbPath.
    ''' </summary>
    Private Sub IMDBWeb1FindLink(ByRef UrlContent As String, ByVal NameYear As Integer, ByVal Link As String, ByRef OutUrlContent As String)
        ' "Titles</h3>" marks a find page that lists title results; only then are the finders run.
        If UrlContent.Contains("Titles</h3>") Then
            Try
                ' Cleared so the caller goes on to fetch the page at ImdbPath.
                OutUrlContent = String.Empty
                Link = FindUtils.FindFilm(UrlContent, SearchName, NameYear, IgnoreLink, False)
                If Link.Equals("none") Then
                    Link = FindUtils.FindSeriesByEpisode(UrlContent, SearchName, NameYear)
                    If Link.Equals("none") Then
                        Link = FindUtils.FindShortFilm(UrlContent, SearchName, NameYear)
                        If Link.Equals("none") Then
                            Link = FindUtils.FindFilm(UrlContent, SearchName, NameYear, IgnoreLink, True)
                            ' When all four finders fail, ImdbPath is left untouched and the
                            ' caller fetches whatever it already holds.
                            If Link.Equals("none") Then Exit Sub
                        End If
                    Else
                        Year = NameYear.ToString ' update year when series and not go to PageFilm
                    End If
                End If
                BaseUrl = "http://www.imdb.com"
                Dim BaseSearchUrl As String = "http://www.imdb.com/find?q="
                If String.IsNullOrEmpty(Link) Then
                    ImdbPath = BaseSearchUrl & ImdbPath
                Else
                    ImdbPath = BaseUrl & Link.Replace("/fullcredits", "")
                End If
            Catch ex As Exception
            End Try
        ElseIf Not UrlContent.ToLower.Contains("<title>") OrElse UrlContent.ToLower.Contains("displaying") Then
            ' A response without a results section is handed back for direct parsing when it has
            ' no <title> tag or contains "displaying"; any other page leaves OutUrlContent as the
            ' caller set it.
            OutUrlContent = UrlContent
        End If
    End Sub

    ''' <summary>
    ''' Resolves the names and series flags, starts the extraction tasks, and fetches the parental
    ''' guide, business and media pages on the calling thread while they run. It then joins the
    ''' tasks and copies their results into the fields, returning True, or False if an exception
    ''' escapes.
    ''' </summary>
    Private Function IMDBWeb2FindInfo(ByVal UrlContent As String) As Boolean
        Try
            Dim DirectorTsk As Task
            Dim ImdbPathTsk As Task(Of String)
            Dim UserRatingTsk As Task(Of String)
            Dim QuotesTsk As Task(Of String)
            Dim CommentsTsk As Task(Of String)
            Dim GenreTsk As Task(Of String)
            Dim CastTsk As Task
            Dim CastAllTsk As Task
            Dim PlotTsk As Task(Of String)
            Dim PlotSummaryTsk As Task(Of String)
            Dim YearTsk As Task(Of String)
            Dim TimeTsk As Task(Of String)
            Dim PicTsk As Task(Of String)
            Dim DirectorsTsk As Task(Of ArrayList)
            Dim CountryTsk As Task(Of String)
            Dim Director As ArrayList = New ArrayList
            Dim Title As String
            Dim FoundOriginalTitle As String = String.Empty
            ' Every Wait uses this limit but ignores whether it ran out; reading Result afterwards
            ' still blocks until that task finishes.
            Dim TimeOut As TimeSpan = TimeSpan.FromMilliseconds(10000)
            If Not UrlContent.ToLower.Contains("people who liked") Then SearchImdbRecommended = False  ' do only once if IMDB sections "people who like this movie also like" has not been found
            If String.IsNullOrEmpty(WebName) Then  ' needed if text found is from imdb recommended web page
                Title = FindUtils.FindImdbTitle(UrlContent)
                Title = FindUtils.CleanName(Title)
                WebName = Title
                FoundOriginalTitle = FindUtils.FindOriginalTitle(UrlContent, ImdbPath, Title)
                ' When the original title differs from the displayed title, the displayed title
                ' becomes SearchName and the original goes into WebName. For example, displayed
                ' "A" and original "B" give SearchName "A" and WebName "B". The previous
                ' SearchName is kept as an alternative unless one of the two comparisons matches.
                If Not String.IsNullOrEmpty(FoundOriginalTitle) AndAlso FoundOriginalTitle <> WebName AndAlso Not String.IsNullOrEmpty(WebName) Then
                    If FoundOriginalTitle.ToLower <> FilmName.ToLower AndAlso WebName.ToLower <> SearchName.ToLower Then AlternativeName.Add(SearchName)
                    SearchName = WebName
                    WebName = FoundOriginalTitle
                End If
            End If
            ' Both flags are read from the <title> tag before any task starts.
            IsSeries = IMDBFindIsSeries(UrlContent)
            IsTvMovie = IMDBFindIsTvMovie(UrlContent)
            ' +++++++++++++++ Multi-Tasking  (parrallel processing) 
            If Not ImdbPath.Contains("/tt") Then
                ' find ImdbPath if not yet known
                ImdbPathTsk = New Task(Of String)(Function()
                                                      Try
                                                          Return FindUtils.FindImdbPath(UrlContent)
                                                      Catch
                                                          Return String.Empty
                                                      End Try
                                                  End Function)
                ' ImdbPath is resolved and joined before the other tasks start, because the quotes
                ' and comments tasks build their addresses from it.
                ImdbPathTsk.Start()
                ImdbPathTsk.Wait(TimeOut)
                ImdbPath = ImdbPathTsk.Result.Replace("/fullcredits", "")
            End If
            ' Despite the variable name, this task collects recommendations; the director comes
            ' from DirectorsTsk.
            DirectorTsk = New Task(Sub()
                                       Try
                                           IMDBFindRecommended(UrlContent)
                                       Catch
                                       End Try
                                   End Sub)
            DirectorTsk.Start()
            ' Each extraction task catches its own exceptions and returns an empty value, so a
            ' failing extractor does not stop the others.
            UserRatingTsk = New Task(Of String)(Function()
                                                    Try
                                                        Return FindUtils.FindUserRating(EnumSource.IMDB, UrlContent)
                                                    Catch
                                                        Return String.Empty
                                                    End Try
                                                End Function)
            UserRatingTsk.Start()
            QuotesTsk = New Task(Of String)(Function()
                                                Try
                                                    ' The quotes page is read only when the FindQuotes
                                                    ' setting is on. The slash test keeps the join
                                                    ' single, so ".../tt1/" gives ".../tt1/quotes" and
                                                    ' ".../tt1" gives ".../tt1/quotes".
                                                    If My.Settings.FindQuotes Then
                                                        If ImdbPath.EndsWith("/") Then
                                                            Return IMDBFindQuotes(ImdbPath & "quotes")
                                                        Else
                                                            Return IMDBFindQuotes(ImdbPath & "/quotes")
                                                        End If
                                                    Else
                                                        Return String.Empty
                                                    End If
                                                Catch
                                                    Return String.Empty
                                                End Try
                                            End Function)
            QuotesTsk.Start()
            CommentsTsk = New Task(Of String)(Function()
                                                  Try
                                                      ' The reviews page follows the same setting check
                                                      ' and slash rule, and SearchName is passed along
                                                      ' with it.
                                                      If My.Settings.FindUserComments Then
                                                          If ImdbPath.EndsWith("/") Then
                                                              Return FindUtils.FindUserComment(EnumSource.IMDB, ImdbPath & "reviews", SearchName, False)  'imdb
                                                          Else
                                                              Return FindUtils.FindUserComment(EnumSource.IMDB, ImdbPath & "/reviews", SearchName, False)  'imdb
                                                          End If
                                                      Else
                                                          Return String.Empty
                                                      End If

                                                  Catch
                                                      Return String.Empty
                                                  End Try
                                              End Function)
            CommentsTsk.Start()
            GenreTsk = New Task(Of String)(Function()
                                               Try
                                                   Return FindUtils.FindGenre(EnumSource.IMDB, UrlContent)
                                               Catch
                                                   Return String.Empty
                                               End Try
                                           End Function)
            GenreTsk.Start()
            CastTsk = New Task(Sub()
                                   FindUtils.FindCast(EnumSource.IMDB, UrlContent, False)
                               End Sub)
            CastTsk.Start()
            CastAllTsk = New Task(Sub()
                                      FindUtils.FindCast(EnumSource.IMDB, UrlContent, True)
                                  End Sub)
            CastAllTsk.Start()
            PlotTsk = New Task(Of String)(Function()
                                              Try
                                                  Return FindUtils.FindPlot(EnumSource.IMDB, UrlContent)
                                              Catch
                                                  Return String.Empty
                                              End Try
                                          End Function)
            PlotTsk.Start()
            PlotSummaryTsk = New Task(Of String)(Function()
                                                     Try
                                                         Return FindUtils.FindImdbPlotSummary(UrlContent)
                                                     Catch
                                                         Return String.Empty
                                                     End Try
                                                 End Function)
            PlotSummaryTsk.Start()
            YearTsk = New Task(Of String)(Function()
                                              Try
                                                  Return FindUtils.FindYear(EnumSource.IMDB, UrlContent) '<year>2009
                                              Catch
                                                  Return String.Empty
                                              End Try
                                          End Function)
            YearTsk.Start()
            TimeTsk = New Task(Of String)(Function()
                                              Try
                                                  Return FindUtils.FindRuntime(EnumSource.IMDB, UrlContent)
                                              Catch
                                                  Return String.Empty
                                              End Try
                                          End Function)
            TimeTsk.Start()
            PicTsk = New Task(Of String)(Function()
                                             Try
                                                 Return FindUtils.FindPoster(EnumSource.IMDB, UrlContent)
                                             Catch
                                                 Return String.Empty
                                             End Try
                                         End Function)
            PicTsk.Start()
            DirectorsTsk = New Task(Of ArrayList)(Function()
                                                      Try
                                                          Dim Directors As ArrayList = New ArrayList
                                                          Return FindUtils.FindDirector(EnumSource.IMDB, UrlContent)

                                                      Catch
                                                          Return New ArrayList
                                                      End Try
                                                  End Function)
            DirectorsTsk.Start()
            CountryTsk = New Task(Of String)(Function()
                                                 Try
                                                     Return FindUtils.FindCountry(EnumSource.IMDB, UrlContent)
                                                 Catch
                                                     Return String.Empty
                                                 End Try
                                             End Function)
            CountryTsk.Start()
            ' Rating is joined first because the gold-star value is derived from it.
            UserRatingTsk.Wait(TimeOut)
            UserRating = UserRatingTsk.Result
            Gold = FindUtils.FindGoldStars(UserRating)
            ' These fetches run on this thread while the tasks work. Each one overwrites the Html
            ' field, so only UrlContent still holds the title page.
            If Not String.IsNullOrEmpty(ImdbPath) Then
                If ImdbPath.EndsWith("/") Then UrlUri = New Uri(ImdbPath & "parentalguide") Else UrlUri = New Uri(ImdbPath & "/parentalguide")
                Html = FindUtils.GetPageAsString(UrlUri)
                Parental = FindUtils.FindParentalRating(EnumSource.IMDB, Html)
                If ImdbPath.EndsWith("/") Then UrlUri = New Uri(ImdbPath & "business") Else UrlUri = New Uri(ImdbPath & "/business")
                Html = FindUtils.GetPageAsString(UrlUri)
                BoxOffice = FindUtils.FindBoxOffice(EnumSource.IMDB, Html)
                ' The media index is fetched only when the FindPhotoStrips setting is on, and
                ' strips are matched against WebName.
                If My.Settings.FindPhotoStrips Then
                    If ImdbPath.EndsWith("/") Then UrlUri = New Uri(ImdbPath & "mediaindex") Else UrlUri = New Uri(ImdbPath & "/mediaindex")
                    Html = FindUtils.GetPageAsString(UrlUri)
                    PhotoStrip = FindUtils.FindPhotoStrip(EnumSource.IMDB, Html, WebName)
                End If
            End If
            DirectorsTsk.Wait(TimeOut)
            Director = DirectorsTsk.Result
            ' The finder's list holds the name at index 0 and the link at index 1; an empty list
            ' leaves both fields unchanged.
            If Director.Count <> 0 Then Me.Director = CStr(Director.Item(0))
            If Director.Count > 1 Then DirectorLink = CStr(Director.Item(1))
            GenreTsk.Wait(TimeOut)
            ' A combined genre keeps the full text in GeneralGenre and its first part in Genre, so
            ' "Drama/Crime" gives Genre "Drama".
            If GenreTsk.Result.Contains("/") Then
                GeneralGenre = GenreTsk.Result
                Genre = GeneralGenre.Substring(0, GeneralGenre.IndexOf("/"))
            Else
                Genre = GenreTsk.Result
                GeneralGenre = GenreTsk.Result
            End If
            CountryTsk.Wait(TimeOut)
            PicTsk.Wait(TimeOut)
            TimeTsk.Wait(TimeOut)
            YearTsk.Wait(TimeOut)
            PlotTsk.Wait(TimeOut)
            PlotSummaryTsk.Wait(TimeOut)
            QuotesTsk.Wait(TimeOut)
            CommentsTsk.Wait(TimeOut)
            Quotes = QuotesTsk.Result
            Comments = CommentsTsk.Result
            ' Year is replaced only when unset ("0" or empty), so a year set by the search or by a
            ' series match is kept.
            If Me.Year = "0" OrElse Me.Year = "" Then Year = YearTsk.Result
            Time = TimeTsk.Result
            Pic = PicTsk.Result
            Plot = PlotTsk.Result
            PlotSummary = PlotSummaryTsk.Result
            Country = CountryTsk.Result
            ' The recommendation and cast tasks are joined last; nothing is read from them here.
            DirectorTsk.Wait(TimeOut)
            CastTsk.Wait(TimeOut)
            CastAllTsk.Wait(TimeOut)
            ' ++++++++++++++++++++
            Return True
        Catch
        End Try
        ' Reached only when an exception escapes the steps above.
        Return False
    End Function

    ''' <summary>
    ''' Fetches a quotes page and walks it block by block, splitting on "Share this". It returns the
    ''' first block that yields text, as lines of "Actor : quote", or an empty string.
    ''' </summary>
    Private Function IMDBFindQuotes(ByVal url As String) As String
        Dim Quote As String = String.Empty
        Dim QuoteSingle As String = String.Empty
        Dim Actor As String = String.Empty
        Dim QuotesComplete As String = String.Empty
        Dim Html As String = FindUtils.GetHtml(url)
        Try
            ' "quote soda" marks a quotes page. The text is cut to start at the first "qt" class;
            ' if that marker is missing, Remove throws and the outer catch returns empty.
            If Html.Contains("quote soda") Then
                Html = Html.Remove(0, Html.IndexOf("""qt"))
                While Html.IndexOf("Share this") <> -1
                    QuoteSingle = Html.Substring(0, Html.IndexOf("Share this"))
                    ' Actor is the text after a character link up to the next "</". Quote is the
                    ' following line up to its last "</", because "." does not cross line breaks.
                    Dim s As New Regex("character\x22>(?<Actor>.*?)</.*\r?\n(?<Quote>.*)?</", RegexOptions.IgnoreCase Or RegexOptions.Compiled)
                    Dim ItemsFound As MatchCollection = s.Matches(QuoteSingle)
                    Try
                        For i As Integer = 0 To ItemsFound.Count - 1
                            Dim MyMatch As Match = ItemsFound(i)
                            Actor = MyMatch.Groups("Actor").ToString
                            Quote = MyMatch.Groups("Quote").ToString
                            Quote = Quote.TrimStart(">"c)
                            ' Drops a bracketed direction together with the character after "]".
                            ' For example, "[laughs] Hello" removes nine characters and leaves
                            ' "Hello"; Math.Min keeps the removal inside the string.
                            If Quote.Contains("[") Then Quote = Quote.Remove(Quote.IndexOf("["), Math.Min(Quote.IndexOf("]") + 2, Quote.Length) - Quote.IndexOf("[")).TrimEnd(" "c)
                            Quote = FindUtils.CleanName(Quote)
                            Quote = Quote.Replace("&';", """")
                            ' A trailer narrator voids the whole block: text gathered so far is
                            ' cleared and the next block is tried.
                            If Actor = "Trailer Narrator" Then
                                QuotesComplete = String.Empty
                                Exit For
                            End If
                            ' Removes "<...>" pairs one at a time, so "Hi <i>there</i>" becomes
                            ' "Hi there". The loop stops when a ">" comes before the next "<", or
                            ' when Remove throws because no "<" is left.
                            While Quote.IndexOf(">") > 0
                                Try
                                    If Quote.IndexOf(">") < Quote.IndexOf("<") Then Exit While
                                    Quote = Quote.Remove(Quote.IndexOf("<"), Quote.IndexOf(">") + 1 - Quote.IndexOf("<"))
                                Catch ex As Exception
                                    Exit While
                                End Try
                            End While
                            ' Decodes a few entities and folds some accented letters to plain
                            ' ones, so names read as plain text.
                            Actor = Actor.Replace("&#x27;", "'")
                            Actor = Actor.Replace("&#xF3;", "o")
                            Actor = Actor.Replace("&#xF4;", "o")
                            Actor = Actor.Replace("&#xF6;", "o")
                            Actor = Actor.Replace("&#xE9;", "e")
                            Actor = Actor.Replace("&#x22;", """")
                            Actor = Actor.Replace("Ã©", "e")
                            Actor = Actor.Replace("Ã¼", "u")
                            Actor += " : "
                            QuotesComplete += Actor & Quote & vbCrLf
                        Next
                        ' The first block that produced text is returned, and later blocks are not
                        ' read.
                        If Not String.IsNullOrEmpty(QuotesComplete) Then Return QuotesComplete
                    Catch
                        Return String.Empty
                    End Try
                    ' Cuts five characters into the marker, so the next search finds the following
                    ' "Share this", not the one just used.
                    Html = Html.Remove(0, Html.IndexOf("Share this") + 5)
                End While
            Else
                Return String.Empty
            End If
        Catch
            Return String.Empty
        End Try
        Return String.Empty
    End Function

    ''' <summary>
    ''' The greedy match stays within one line. "TV Series", or any "TV " other than "TV Movie",
    ''' counts as a series, so "(TV Mini-Series)" is a series and "(TV Movie)" is not.
    ''' </summary>
    Private Function IMDBFindIsSeries(ByVal WebSource As String) As Boolean
        Dim strTitleFound As String = String.Empty
        Dim TitlePattern As New Regex("<title>.*</title>", RegexOptions.IgnoreCase Or RegexOptions.Compiled)
        Dim f As Match = TitlePattern.Match(WebSource)
        If Not f.Success Then Return False
        strTitleFound = f.ToString
        Return strTitleFound.Contains("TV Series") OrElse (strTitleFound.Contains("TV ") AndAlso Not strTitleFound.Contains("TV Movie"))
    End Function

    ''' <summary>
    ''' Uses the same &lt;title&gt; match as IMDBFindIsSeries; a page without that tag counts as
    ''' neither a series nor a TV movie.
    ''' </summary>
    Private Function IMDBFindIsTvMovie(ByVal WebSource As String) As Boolean
        Dim strTitleFound As String = String.Empty
        Dim TitlePattern As New Regex("<title>.*</title>", RegexOptions.IgnoreCase Or RegexOptions.Compiled)
        Dim f As Match = TitlePattern.Match(WebSource)
        If Not f.Success Then Return False
        strTitleFound = f.ToString
        Return strTitleFound.Contains("TV Movie")
    End Function

    ''' <summary>
    ''' When SearchImdbRecommended is set, collects up to five poster addresses and names from the
    ''' title page. If fewer than five are held afterwards, both lists are cleared and refilled from
    ''' the "/recommendations" page.
    ''' </summary>
    Private Sub IMDBFindRecommended(ByVal WebSource As String)
        If SearchImdbRecommended Then  ' only one time necessary
            Dim RecomendedPic As String = ""
            Dim LnkPattern As New Regex("_rec_.*[\s\S]*?alt=\x22(?<Name>.*?)\x22.*small.*loadlate=\x22(?<Pic>.*?)\x22", RegexOptions.IgnoreCase Or RegexOptions.Compiled)
            Dim ItemsFound As MatchCollection = LnkPattern.Matches(WebSource)
            Try
                For i As Integer = 0 To ItemsFound.Count - 1
                    Dim MyMatch As Match = ItemsFound(i)
                    RecomendedPic = MyMatch.Groups("Pic").ToString
                    Try   '  Convert original poster to  small poster url
                        ' Shortens poster addresses. For example, "x@@._V1_CR0.jpg" becomes
                        ' "x@@.jpg", and "x._V1_SY98.jpg" becomes "x._V1.jpg".
                        If RecomendedPic.IndexOf("@@") >= 0 AndAlso RecomendedPic.IndexOf("_CR") >= 0 Then
                            RecomendedPic = RecomendedPic.Substring(0, RecomendedPic.IndexOf("@@") + 2) + ".jpg"
                        ElseIf RecomendedPic.Contains("V1") Then
                            RecomendedPic = RecomendedPic.Substring(0, RecomendedPic.IndexOf("V1")) + "V1.jpg"
                        End If
                    Catch
                    End Try
                    ' Duplicates are detected by picture address, and names of 60 or more
                    ' characters are skipped; pictures and names are added together so the two
                    ' lists stay aligned.
                    If Not Recomended.Contains(RecomendedPic) AndAlso MyMatch.Groups("Name").ToString.Replace("&amp;", "&").Length < 60 Then
                        Recomended.Add(RecomendedPic)
                        ' create list of selected recommended films
                        Dim Tit As String = MyMatch.Groups("Name").ToString.Replace("&amp;", "&")
                        Tit = FindUtils.CleanName(Tit)
                        RecomendedTxt.Add(Tit)
                    End If
                    If Recomended.Count = 5 Then
                        Exit For
                    End If
                Next
            Catch
            End Try
        End If
        ' This check also runs when the page scan was skipped, using whatever the lists already
        ' hold. The helper's list carries pictures at index 0 and names at index 1, and a null or
        ' empty list leaves both cleared.
        If Recomended.Count < 5 Then
            Recomended.Clear()
            RecomendedTxt.Clear()
            Dim WebContent As String = String.Empty
            WebContent = FindUtils.GetHtml(ImdbPath.TrimEnd("/"c) & "/recommendations")
            Dim x As New ArrayList
            x = FindUtils.FindRecommended(EnumSource.IMDB, WebContent)
            If IsNothing(x) Then Exit Sub
            If x.Count.Equals(0) Then Exit Sub
            Recomended = CType(x(0), System.Collections.ArrayList)
            If x.Count > 1 Then
                RecomendedTxt = (CType(x(1), System.Collections.ArrayList))
            End If
        Else
            ' Set only when five recommendations came from the title page itself.
            FindUtils.FoundRecommended = True
        End If
    End Sub

#End Region  ' Specific methods
#Region "Specific methods imdb top 10"

    ''' <summary>
    ''' A sequential pass for top-10 mode. It resets FindUtils' found state and reads the fields
    ''' straight from the main page, falling back to the parental guide page only for the parental
    ''' rating. Unlike the full pass, it overwrites Year unconditionally and fetches no quotes,
    ''' comments, recommendations or media.
    ''' </summary>
    Private Sub IMDBTop10Web2FindInfo(ByVal UrlContent As String)
        Try
            FindUtils.ResetFounds()
            Dim Director As ArrayList = New ArrayList
            UserRating = FindUtils.FindUserRating(EnumSource.IMDB, UrlContent)
            Year = FindUtils.FindYear(EnumSource.IMDB, UrlContent)  '<year>2009
            Parental = FindUtils.FindParentalOnIMDBMainPage(UrlContent)
            ' An empty main-page rating triggers the parental guide fetch, and a failed fetch
            ' parses an empty string instead.
            If String.IsNullOrEmpty(Parental) Then
                If ImdbPath.EndsWith("/") Then UrlUri = New Uri(ImdbPath & "parentalguide") Else UrlUri = New Uri(ImdbPath & "/parentalguide")
                Try
                    Html = FindUtils.GetPageAsString(UrlUri)
                Catch
                    Html = String.Empty
                End Try
                Parental = FindUtils.FindParentalRating(EnumSource.IMDB, Html)
            End If
            Time = FindUtils.FindRuntime(EnumSource.IMDB, UrlContent)
            Pic = FindUtils.FindPoster(EnumSource.IMDB, UrlContent)
            Director = FindUtils.FindDirector(EnumSource.IMDB, UrlContent)
            If Not IsNothing(Director) AndAlso Director.Count <> 0 Then Me.Director = CStr(Director.Item(0))
            Cast = FindUtils.FindCast(EnumSource.IMDB, UrlContent, False)
            Plot = FindUtils.FindPlot(EnumSource.IMDB, UrlContent)
            Genre = FindUtils.FindGenre(EnumSource.IMDB, UrlContent)
            ' Computed last because it depends on UserRating read above.
            Gold = FindUtils.FindGoldStars(UserRating)
        Catch
        End Try
    End Sub

#End Region  ' Specific methods

End Class
