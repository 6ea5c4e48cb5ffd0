' Extracts a plot synopsis and a running time from downloaded HTML pages of several movie sources,
' and holds the per-lookup state that goes with them. FindPlot and FindRuntime both take an
' EnumSource value and the page text. They choose source-specific regular expressions, fall back
' through alternative patterns when a match fails, and return an empty string when nothing usable
' is found. FindRuntime records success in FoundRuntime and never clears it, so ResetFounds should
' run before each new title or the flag carries over from the previous one. GetSingleton hands out
' one shared instance, and the WatTmdb.V3.Tmdb client behind Api is created on first use.
Imports System.Net.NetworkInformation
Imports System.Text.RegularExpressions
Imports System.ComponentModel

Partial Public Class FindUtils                                        ' implements IDisposable
    Implements IDisposable

    ''' <summary>
    ''' Created lazily by GetSingleton while holding PadLock.
    ''' </summary>
    Private Shared _thisInstance As FindUtils                         ' Static reference to this instance
    Private _m_Top10 As TopTen

    Private _BaseUrl As String = "http://www.imdb.com"
    Private _WebName As String

    Private _Utils As Utils
    Private _FoundRuntime As Boolean
    Private _FoundUsers As Boolean
    Private _FoundCritics As Boolean
    Private _FoundUserRating As Boolean
    Private _FoundUserComment As Boolean
    Private _FoundParentalRating As Boolean
    Private _FoundPhotoStrip As Boolean
    Private _FoundRecommended As Boolean
    Private _isTop10 As Boolean
    Private _IsGoogleDead As Boolean
    ''' <summary>
    ''' Declared Shared, so handlers attach to the class itself rather than to the instance returned
    ''' by GetSingleton.
    ''' </summary>
    Public Shared Event AddToActors As DAddtoActors
    Private ChangeAgent As Boolean = False
    Private _googleSwitch As Boolean
    Private _api As WatTmdb.V3.Tmdb
    Private _googleImdbSourcePage As String
    ''' <summary>
    ''' Guards the lazy creation in GetSingleton; being Shared, every caller locks the same object.
    ''' </summary>
    Private Shared PadLock As Object = New Object

    ''' <summary>
    ''' PadLock is taken before the Nothing test, so two threads making the first call at once still
    ''' end up with a single instance. Later calls also take the lock and return the stored
    ''' instance.
    ''' </summary>
    Public Shared Function GetSingleton() As FindUtils
        SyncLock PadLock
            If _thisInstance Is Nothing Then
                _thisInstance = New FindUtils
            End If
            Return _thisInstance
        End SyncLock
    End Function

    ''' <summary>
    ''' Clears the eight Found flags and leaves IsTop10, IsGoogleDead and GoogleSwitch unchanged.
    ''' FindRuntime only ever sets FoundRuntime to True, so this is what returns it to False between
    ''' titles.
    ''' </summary>
    Public Sub ResetFounds()
        FoundUserComment = False
        FoundUsers = False
        FoundCritics = False
        FoundPhotoStrip = False
        FoundRecommended = False
        FoundRuntime = False
        FoundUserRating = False
        FoundParentalRating = False
    End Sub

    Public Property FoundRuntime() As Boolean
        Get
            Return _FoundRuntime
        End Get
        Set(ByVal Value As Boolean)
            _FoundRuntime = Value
        End Set
    End Property

    Public Property FoundUsers() As Boolean
        Get
            Return _FoundUsers
        End Get
        Set(ByVal Value As Boolean)
            _FoundUsers = Value
        End Set
    End Property

    Public Property FoundCritics() As Boolean
        Get
            Return _FoundCritics
        End Get
        Set(ByVal Value As Boolean)
            _FoundCritics = Value
        End Set
    End Property

    Public Property FoundUserRating() As Boolean
        Get
            Return _FoundUserRating
        End Get
        Set(ByVal Value As Boolean)
            _FoundUserRating = Value
        End Set
    End Property

    Public Property FoundUserComment() As Boolean
        Get
            Return _FoundUserComment
        End Get
        Set(ByVal Value As Boolean)
            _FoundUserComment = Value
        End Set
    End Property

    Public Property FoundParentalRating() As Boolean
        Get
            Return _FoundParentalRating
        End Get
        Set(ByVal Value As Boolean)
            _FoundParentalRating = Value
        End Set
    End Property

    Public Property FoundPhotoStrip() As Boolean
        Get
            Return _FoundPhotoStrip
        End Get
        Set(ByVal Value As Boolean)
            _FoundPhotoStrip = Value
        End Set
    End Property

    Public Property FoundRecommended() As Boolean
        Get
            Return _FoundRecommended
        End Get
        Set(ByVal Value As Boolean)
            _FoundRecommended = Value
        End Set
    End Property

    Public Property IsTop10() As Boolean
        Get
            Return _isTop10
        End Get
        Set(ByVal Value As Boolean)
            _isTop10 = Value
        End Set
    End Property

    Public Property IsGoogleDead() As Boolean
        Get
            Return _IsGoogleDead
        End Get
        Set(ByVal value As Boolean)
            _IsGoogleDead = value
        End Set
    End Property
    Public Property GoogleSwitch() As Boolean
        Get
            Return _googleSwitch
        End Get
        Set(ByVal Value As Boolean)
            _googleSwitch = Value
        End Set
    End Property

    Public Property Top10() As TopTen
        Get
            Return _m_Top10
        End Get
        Set(ByVal value As TopTen)
            _m_Top10 = value
        End Set
    End Property
    ''' <summary>
    ''' The client is built on the first read and the same object is returned on every later read.
    ''' </summary>
    Public ReadOnly Property Api() As WatTmdb.V3.Tmdb
        Get
            If _api Is Nothing Then
                _api = New WatTmdb.V3.Tmdb("YOUR_TMDB_API_KEY", "en")
            End If
            Return _api
        End Get
    End Property
    Public Property GoogleImdbSourcePage() As String
        Get
            Return _googleImdbSourcePage
        End Get
        Set(ByVal value As String)
            _googleImdbSourcePage = value
        End Set
    End Property
    Private Shared PadLock2 As Object = New Object
    ''' <summary>
    ''' Returns cleaned plot text for the given source, or an empty string. Most cases leave a Match
    ''' in RegExMatch, whose Plot group is read below. FilmItalia and RottenTomatoes put their text
    ''' straight into Plot instead. Both paths then meet the shared clean-up from the &lt;/div&gt;
    ''' cut onward. TheMovieDB and TVDB have no case body, so they leave RegExMatch as Nothing and
    ''' return empty.
    ''' </summary>
    Public Function FindPlot(ByVal sfrom As EnumSource, ByVal WebSource As String) As String
        Dim Plot As String = String.Empty
        Dim RegEx As Regex = Nothing
        Dim RegExMatch As Match = Nothing

        Select Case sfrom
            Case EnumSource.IMDB
                ' My.Settings.FullPlot chooses between the long storyline paragraph and the short
                ' description line.
                If My.Settings.FullPlot Then
                    ' Without Singleline, . stops at line breaks. The plot line after <p> and the
                    ' text Written by must therefore sit on the same line for this to match, and
                    ' the lazy group stops at the first < on that line.
                    RegEx = New Regex("<p>\r?\n(?<Plot>.*?)<.*Written by", RegexOptions.Multiline Or RegexOptions.Compiled)
                    RegExMatch = RegEx.Match(WebSource)
                    If Not RegExMatch.Success Then
                        ' Removing line breaks, tabs and double spaces puts the Storyline heading
                        ' and its paragraph on one line, which the next pattern needs because .
                        ' does not cross newlines.
                        WebSource = WebSource.Replace("  ", "").Replace(vbLf, "").Replace(vbCr, "").Replace(vbTab, "")
                        RegEx = New Regex("Storyline</h2.*?p>(?<Plot>.*?)<", RegexOptions.Multiline Or RegexOptions.Compiled)
                        RegExMatch = RegEx.Match(WebSource)
                    End If
                Else
                    ' Matches a line ending in description"> (\x22 is the double quote) and
                    ' captures the whole line after it.
                    RegEx = New Regex("(?<Stam>description\b\x22>\r?\n)(?<Plot>(.*))\r?\n", RegexOptions.IgnoreCase Or RegexOptions.Multiline Or RegexOptions.Compiled)
                End If

                ' Runs whatever pattern the branch above left in RegEx. After the Storyline
                ' fallback this repeats the same match on the same stripped text, so the result
                ' does not change.
                RegExMatch = RegEx.Match(WebSource)

            Case EnumSource.Cineuropa
                ' Three tries, from narrowest to widest: text up to the first <, then a form whose
                ' [\s\S]*? part may run across line breaks, then everything to the end of the
                ' line.
                RegEx = New Regex("synopsis.*<p>(?<Plot>.*?)<", RegexOptions.IgnoreCase Or RegexOptions.Compiled)
                RegExMatch = RegEx.Match(WebSource)
                If Not RegExMatch.Success Then
                    RegEx = New Regex("synopsis.*<p>(?<Plot>.*[\s\S]*?)<", RegexOptions.IgnoreCase Or RegexOptions.Compiled)
                    RegExMatch = RegEx.Match(WebSource)
                    If Not RegExMatch.Success Then
                        RegEx = New Regex("synopsis.*<p>(?<Plot>.*)", RegexOptions.IgnoreCase Or RegexOptions.Compiled)
                        RegExMatch = RegEx.Match(WebSource)
                    End If
                End If

            Case EnumSource.Criticker
                RegEx = New Regex(">Summary.*?: (?<Plot>.*?)</", RegexOptions.IgnoreCase Or RegexOptions.Compiled)
                RegExMatch = RegEx.Match(WebSource)

            Case EnumSource.FilmAffinity
                RegEx = New Regex("Plot.*?dd .*?>(?<Plot>.*?)</", RegexOptions.IgnoreCase Or RegexOptions.Multiline Or RegexOptions.Compiled)
                RegExMatch = RegEx.Match(WebSource)

            Case EnumSource.FilmItalia
                ' Drops everything before the box-note clear marker, so the page must contain it;
                ' otherwise IndexOf returns -1 and Remove throws.
                WebSource = WebSource.Remove(0, WebSource.IndexOf("box-note clear"))
                ' The cut starts at the > itself and runs to </div, so Plot begins with >, which
                ' goes at the later > removal. This source skips the regex stage below.
                Plot = System.Web.HttpUtility.HtmlDecode(WebSource.Substring(WebSource.IndexOf(">"), WebSource.IndexOf("</div") - WebSource.IndexOf(">")))

            Case EnumSource.GoMolo

                ' The first page only links to the synopsis. PlotLink takes an http URL containing
                ' synopsis, up to the closing quote.
                RegEx = New Regex("(?<PlotLink>http[^\x22]*synopsis.*?)\x22", RegexOptions.IgnoreCase Or RegexOptions.Multiline Or RegexOptions.Compiled)
                RegExMatch = RegEx.Match(WebSource)

                If RegExMatch.Success Then
                    ' Fetches the linked page with GetHtml and searches that page, not the
                    ' original source, for the synopsis.
                    WebSource = GetHtml(RegExMatch.Groups("PlotLink").ToString)
                    RegEx = New Regex("list contribody\x22>(?<Plot>.*?)</", RegexOptions.IgnoreCase Or RegexOptions.Multiline Or RegexOptions.Compiled)
                    RegExMatch = RegEx.Match(WebSource)
                Else
                    ' With no link there is no plot, so this returns before the shared clean-up.
                    Return String.Empty
                End If

            Case EnumSource.HanCinema
                WebSource = RemoveLineFeedsFrom(WebSource)
                ' The plot ends at a period followed by <, and that period is not captured.
                RegEx = New Regex("Synopsis<.*?>.*?>(?<Plot>.*?)\.<", RegexOptions.IgnoreCase Or RegexOptions.Compiled)
                RegExMatch = RegEx.Match(WebSource)

            Case EnumSource.RottenTomatoes
                ' GetRottenPlot supplies the text directly, so this source bypasses the regex
                ' stage.
                Plot = GetRottenPlot(WebSource)

            Case EnumSource.MoviePlayer
                WebSource = RemoveLineFeedsFrom(WebSource)
                RegEx = New Regex("description\x22>(?<Plot>.*?)<", RegexOptions.IgnoreCase Or RegexOptions.Multiline Or RegexOptions.Compiled)
                RegExMatch = RegEx.Match(WebSource)

            Case EnumSource.TheMovieSite
                ' The group is greedy and runs to the last < on the line after an HTML comment
                ' close, so inline tags on that line stay in Plot until the tag clean-up below.
                RegEx = New Regex("->\r?\n<p.*?>(?<Plot>.*)<", RegexOptions.IgnoreCase Or RegexOptions.Multiline Or RegexOptions.Compiled)
                RegExMatch = RegEx.Match(WebSource)

            Case EnumSource.NetFlix
                RegEx = New Regex("synopsis\x22>(?<Plot>.*?)</", RegexOptions.IgnoreCase Or RegexOptions.Multiline Or RegexOptions.Compiled)
                RegExMatch = RegEx.Match(WebSource)

            Case EnumSource.Cinemagia
                ' Joining paragraphs that carry this inline style lets one lazy group span a
                ' synopsis split across several of them.
                WebSource = WebSource.Replace("</p><p style=""text-align: justify;"">", "")
                ' Each later pattern in this chain runs only while the last result failed, is
                ' empty, contains <div or starts with <, since such a capture has latched onto
                ' markup instead of text. Most of these patterns stop at a period before a closing
                ' tag and leave that period out of Plot.
                RegEx = New Regex("body_sinopsis\x22 style=\x22display:none;\x22>.*?>(?<Plot>.*?)\.</", RegexOptions.IgnoreCase Or RegexOptions.Multiline Or RegexOptions.Compiled)
                RegExMatch = RegEx.Match(WebSource)
                If Not RegExMatch.Success OrElse String.IsNullOrEmpty(RegExMatch.Groups("Plot").ToString) OrElse RegExMatch.Groups("Plot").ToString.Contains("<div") OrElse RegExMatch.Groups("Plot").ToString.StartsWith("<") Then
                    RegEx = New Regex("body_sinopsis\x22.*?;.*?>(?<Plot>.*?)\.</", RegexOptions.IgnoreCase Or RegexOptions.Multiline Or RegexOptions.Compiled)
                    RegExMatch = RegEx.Match(WebSource)
                End If
                If Not RegExMatch.Success OrElse String.IsNullOrEmpty(RegExMatch.Groups("Plot").ToString) OrElse RegExMatch.Groups("Plot").ToString.Contains("<div") OrElse RegExMatch.Groups("Plot").ToString.StartsWith("<") Then
                    RegEx = New Regex("body_sinopsis\x22>.*?>(?<Plot>.*?)\.</", RegexOptions.IgnoreCase Or RegexOptions.Multiline Or RegexOptions.Compiled)
                    RegExMatch = RegEx.Match(WebSource)
                End If
                If Not RegExMatch.Success OrElse String.IsNullOrEmpty(RegExMatch.Groups("Plot").ToString) OrElse RegExMatch.Groups("Plot").ToString.Contains("<div") OrElse RegExMatch.Groups("Plot").ToString.StartsWith("<") Then
                    RegEx = New Regex("body_sinopsis\x22>(?<Plot>.*?)\. </", RegexOptions.IgnoreCase Or RegexOptions.Multiline Or RegexOptions.Compiled)
                    RegExMatch = RegEx.Match(WebSource)
                End If
                If Not RegExMatch.Success OrElse String.IsNullOrEmpty(RegExMatch.Groups("Plot").ToString) OrElse RegExMatch.Groups("Plot").ToString.Contains("<div") OrElse RegExMatch.Groups("Plot").ToString.StartsWith("<") Then
                    RegEx = New Regex("body_sinopsis\x22.*?>(?<Plot>.*?)\.</", RegexOptions.IgnoreCase Or RegexOptions.Multiline Or RegexOptions.Compiled)
                    RegExMatch = RegEx.Match(WebSource)
                End If
                If Not RegExMatch.Success OrElse String.IsNullOrEmpty(RegExMatch.Groups("Plot").ToString) OrElse RegExMatch.Groups("Plot").ToString.Contains("<div") OrElse RegExMatch.Groups("Plot").ToString.StartsWith("<") Then
                    RegEx = New Regex("body_sinopsis\x22.*?>(?<Plot>.*?)\.<br>", RegexOptions.IgnoreCase Or RegexOptions.Multiline Or RegexOptions.Compiled)
                    RegExMatch = RegEx.Match(WebSource)
                End If
                If Not RegExMatch.Success OrElse String.IsNullOrEmpty(RegExMatch.Groups("Plot").ToString) OrElse RegExMatch.Groups("Plot").ToString.Contains("<div") OrElse RegExMatch.Groups("Plot").ToString.StartsWith("<") Then
                    RegEx = New Regex("\x22body_sinopsis\x22 style=\x22display:none;\x22>(?<Plot>.*?)\. </", RegexOptions.IgnoreCase Or RegexOptions.Multiline Or RegexOptions.Compiled)
                    RegExMatch = RegEx.Match(WebSource)
                End If
                If Not RegExMatch.Success OrElse String.IsNullOrEmpty(RegExMatch.Groups("Plot").ToString) OrElse RegExMatch.Groups("Plot").ToString.Contains("<div") OrElse RegExMatch.Groups("Plot").ToString.StartsWith("<") Then
                    RegEx = New Regex("\x22body_sinopsis\x22 style=\x22display:none;\x22..*?>(?<Plot>.*?)<", RegexOptions.IgnoreCase Or RegexOptions.Multiline Or RegexOptions.Compiled)
                    RegExMatch = RegEx.Match(WebSource)
                End If
                If Not RegExMatch.Success OrElse String.IsNullOrEmpty(RegExMatch.Groups("Plot").ToString) OrElse RegExMatch.Groups("Plot").ToString.Contains("<div") OrElse RegExMatch.Groups("Plot").ToString.StartsWith("<") Then
                    ' This variant ends at a question mark rather than a period.
                    RegEx = New Regex("body_sinopsis\x22.*?;.*?>(?<Plot>.*?)\?<", RegexOptions.IgnoreCase Or RegexOptions.Multiline Or RegexOptions.Compiled)
                    RegExMatch = RegEx.Match(WebSource)
                End If
                If Not RegExMatch.Success OrElse String.IsNullOrEmpty(RegExMatch.Groups("Plot").ToString) OrElse RegExMatch.Groups("Plot").ToString.Contains("<div") OrElse RegExMatch.Groups("Plot").ToString.StartsWith("<") Then
                    RegEx = New Regex("body_sinopsis\x22>.*?>(?<Plot>.*?)\.<", RegexOptions.IgnoreCase Or RegexOptions.Multiline Or RegexOptions.Compiled)
                    RegExMatch = RegEx.Match(WebSource)
                End If
                If Not RegExMatch.Success OrElse String.IsNullOrEmpty(RegExMatch.Groups("Plot").ToString) OrElse RegExMatch.Groups("Plot").ToString.Contains("<div") OrElse RegExMatch.Groups("Plot").ToString.StartsWith("<") Then
                    ' The last pattern has no IgnoreCase, so the capture must begin with an
                    ' uppercase letter after trailer.gif and end at a period before </.
                    RegEx = New Regex("trailer.gif.*?(?<Plot>[A-Z].*?)\.</", RegexOptions.Compiled)
                    RegExMatch = RegEx.Match(WebSource)
                    If RegExMatch.Success Then
                        ' If that capture still contains trailer, its own text is matched again
                        ' from index 8, and the part after the last "> is kept.
                        If RegExMatch.Groups("Plot").ToString.ToLower.Contains("trailer") Then
                            RegEx = New Regex("trailer.gif?.*\x22>(?<Plot>.*)")
                            RegExMatch = RegEx.Match(RegExMatch.Groups("Plot").ToString, 8)
                        End If
                    End If
                End If
                ' Nothing usable after every pattern, so this returns before the shared clean-up.
                If Not RegExMatch.Success OrElse String.IsNullOrEmpty(RegExMatch.Groups("Plot").ToString) OrElse RegExMatch.Groups("Plot").ToString.Contains("<div") OrElse RegExMatch.Groups("Plot").ToString.StartsWith("<") Then
                    Return String.Empty
                End If

            Case EnumSource.AsianWiki
                ' Whitespace is removed so the Plot heading and its first paragraph can be matched
                ' on one line.
                WebSource = WebSource.Replace("  ", "").Replace(vbLf, "").Replace(vbCr, "").Replace(vbTab, "")
                RegEx = New Regex("\x22Plot.*?<p>(?<Plot>.*?)</p", RegexOptions.Compiled)
                RegExMatch = RegEx.Match(WebSource)
                ' Falls back to the Notes section when the Plot section yields nothing usable,
                ' using the same rejection test as the Cinemagia chain.
                If Not RegExMatch.Success OrElse String.IsNullOrEmpty(RegExMatch.Groups("Plot").ToString) OrElse RegExMatch.Groups("Plot").ToString.Contains("<div") OrElse RegExMatch.Groups("Plot").ToString.StartsWith("<") Then
                    RegEx = New Regex("\x22Notes.*?<p>(?<Plot>.*?)</p", RegexOptions.Compiled)
                    RegExMatch = RegEx.Match(WebSource)
                End If
            Case EnumSource.TheMovieDB

            Case EnumSource.TVDB

        End Select

        ' FilmItalia and RottenTomatoes already hold their text in Plot and have no Match, so they
        ' skip both the group read and the bracket-removal loops.
        If sfrom <> EnumSource.FilmItalia AndAlso sfrom <> EnumSource.RottenTomatoes Then

            If RegExMatch IsNot Nothing AndAlso RegExMatch.Success Then
                Plot = RegExMatch.Groups("Plot").ToString

                ' Most Cinemagia patterns leave out the final period, so one is added back: a
                ' capture ending in again becomes one ending in again.
                If Not String.IsNullOrEmpty(Plot) AndAlso Not Plot.EndsWith(".") AndAlso sfrom = EnumSource.Cinemagia Then
                    Plot &= "."
                End If
            Else
                ' A missing or failed match, including a source with no pattern, gives an empty
                ' result.
                Return String.Empty
            End If

            ' Removes each parenthesised run. For "A (2001) film", ( at 2 and ) at 7 give a count
            ' of 7 + 1 - 2 = 6, leaving "A  film". The > 0 test means a ( at index 0 does not
            ' start the loop. A missing ), or one before (, gives a negative count, so Remove
            ' throws and the Catch ends the loop. Leftover parentheses go in the character
            ' clean-up.
            Do While Plot.IndexOf("(") > 0

                Try
                    Plot = Plot.Remove(Plot.IndexOf("("), Plot.IndexOf(")") + 1 - Plot.IndexOf("("))
                Catch ex As Exception
                    Exit Do
                End Try

            Loop

            ' The loop is keyed on ">" but cuts from the first "<". When ">" comes first the
            ' loop stops, and when there is no "<", Remove throws and ends it. Remaining angle
            ' brackets are removed further down.
            Do While Plot.IndexOf(">") > 0

                Try
                    If Plot.IndexOf(">") < Plot.IndexOf("<") Then Exit Do
                    ' Example: "Hi <i>you</i>" has < at 3 and > at 5, so a length of 3 removes
                    ' <i>. Then </i> at 6 to 9 is removed, leaving "Hi you".
                    Plot = Plot.Remove(Plot.IndexOf("<"), Plot.IndexOf(">") + 1 - Plot.IndexOf("<"))
                Catch ex As Exception
                    Exit Do
                End Try

            Loop

        End If

        ' Applies to every source, including FilmItalia and RottenTomatoes: anything from the
        ' first </div> on is dropped.
        If Plot.Contains("</div>") Then
            Plot = Plot.Substring(0, Plot.IndexOf("</div>"))
        End If

        ' These phrases mark a page without a real plot, so the result is empty rather than the
        ' placeholder text.
        If Plot.Contains("We don't currently") OrElse Plot.Contains("Find showtimes") Then
            Return String.Empty
        Else
            ' HtmlDecode handles complete entities first. The replacements after it catch entity
            ' fragments that lack a closing ; and so survive decoding, then strip leftover tags
            ' and symbols.
            Plot = System.Web.HttpUtility.HtmlDecode(Plot)
            Plot = Plot.Replace("<p>", "")
            Plot = Plot.Replace("</p>", "")
            Plot = Plot.Replace("The New York Times", "")
            Plot = Plot.Replace("the new york times", "")
            ' These run before ";" is removed, so "&#x22;" becomes a quote followed by ";",
            ' and that ";" goes a few lines on.
            Plot = Plot.Replace("&#x22", """")
            Plot = Plot.Replace("&#x27", "'")
            Plot = Plot.Replace("&#34;", "")
            Plot = Plot.Replace("&#38", "&")
            Plot = Plot.Replace("&#146", "'")
            Plot = Plot.Replace("&#147", "")
            Plot = Plot.Replace("&#148", "")
            Plot = Plot.Replace(Chr(148), "")
            Plot = Plot.Replace("&#151;", "")
            Plot = Plot.Replace("&#8211;", "-")
            Plot = Plot.Replace("&#8217;", "'")
            Plot = Plot.Replace("&#8220;", """")
            Plot = Plot.Replace("&#8221;", """")
            Plot = Plot.Replace("&#xC1", "A")
            Plot = Plot.Replace("&#xE1", "a")
            Plot = Plot.Replace("&#xE7", "ח")
            Plot = Plot.Replace("&#xE9", "e")
            Plot = Plot.Replace("&#xED", "i")
            Plot = Plot.Replace("&#xEF", "i")
            Plot = Plot.Replace("(Plot by Website Editor)", "")
            ' Parentheses, semicolons, pipes, braces and percent signs are removed from the final
            ' text, whatever the source.
            Plot = Plot.Replace("(", "")
            Plot = Plot.Replace(")", "")
            Plot = Plot.Replace(";", "")
            Plot = Plot.Replace("|", "")
            Plot = Plot.Replace("™", "'")
            Plot = Plot.Replace("{\", "")
            Plot = Plot.Replace("{$", "")
            Plot = Plot.Replace("{#", "")
            Plot = Plot.Replace("{", "")
            Plot = Plot.Replace("}", "")
            Plot = Plot.Replace("%", "")
            Plot = Plot.Replace("</a>", "")
            Plot = Plot.Replace("<i>", "").Replace("</i>", "")
            Plot = Plot.Replace("<br>", "")
            Plot = Plot.Replace("<br />", "")
            Plot = Plot.Replace("class=", "")
            Plot = Plot.Replace("<b", "")
            Plot = Plot.Replace("</b>", "")
            ' After the specific tags above, any remaining < or > is removed, including the > the
            ' FilmItalia cut leaves at the start.
            Plot = Plot.Replace("<", "")
            Plot = Plot.Replace(">", "")
            ' Only leading spaces and trailing line feeds are trimmed here; line breaks and tabs
            ' inside the text go a few lines on.
            Plot = Plot.TrimStart(" "c)
            Plot = Plot.TrimEnd(CChar(vbLf))
            Plot = Plot.Replace("ֲ", "")
            Plot = Plot.Replace("ג€" & ChrW(&H9C), "")
            Plot = Plot.Replace(",ג€" & ChrW(&H9D), "")
            Plot = Plot.Replace("ג€" & ChrW(&H9D), "")
            Plot = Plot.Replace("ג€", "")
            Plot = Plot.Replace("&mdash", "-")
            Plot = Plot.Replace("&ldquo", "")
            Plot = Plot.Replace("&rsquo", "'")
            Plot = Plot.Replace("ֳ©", "e")
            Plot = Plot.Replace("ֳ¨", "e")
            Plot = Plot.Replace(vbCrLf, "").Replace(vbLf, "").Replace(vbTab, "").Replace(vbCrLf, "")
            ' CleanName runs on the result last, before the trailing Less is cut.
            Plot = CleanName(Plot)
            ' A trailing Less is cut, so "The end.Less" becomes "The end.".
            If Plot.EndsWith("Less") Then Plot = Plot.Substring(0, Plot.Length - "Less".Length)
            Return Plot
        End If


    End Function

    ''' <summary>
    ''' Returns the running time in minutes as text. It returns an empty string when the match fails
    ''' or the source has no pattern, as with Cineuropa, Criticker and any unlisted value. The IMDB
    ''' hour path, the Amazon branch and the shared tail set FoundRuntime to True for a value other
    ''' than "0"; nothing here sets it back to False.
    ''' </summary>
    Public Function FindRuntime(ByVal sfrom As EnumSource, ByVal WebSource As String) As String
        Dim RegEx As Regex
        Dim RegExMatch As Match = Nothing

        Select Case sfrom
            Case EnumSource.IMDB
                ' Tried in order: a number before min<, then a number before "min ", then the
                ' hour-and-minute form, which has no Runtime group and is converted below.
                RegEx = New Regex("(?<Runtime>[0-9]{1,3}) min<", RegexOptions.IgnoreCase Or RegexOptions.Compiled) 'IMDB.com new format of runtime field
                RegExMatch = RegEx.Match(WebSource)
                If Not RegExMatch.Success Then
                    RegEx = New Regex("(?<Runtime>[0-9]{1,3}) min ", RegexOptions.IgnoreCase Or RegexOptions.Compiled) 'IMDB.com new format of runtime field
                    RegExMatch = RegEx.Match(WebSource)
                    If Not RegExMatch.Success Then
                        ' Needs exactly one hour digit and two minute digits, such as 2h 15min.
                        RegEx = New Regex("[0-9]h [0-9][0-9]min", RegexOptions.IgnoreCase Or RegexOptions.Compiled)
                        RegExMatch = RegEx.Match(WebSource)
                    End If
                End If

            Case EnumSource.FilmAffinity
                ' Three digits are tried before two, because a two-digit pattern would also match
                ' the tail of 120 min and return 20.
                RegEx = New Regex("(?<Runtime>[0-9]{3}) min", RegexOptions.IgnoreCase Or RegexOptions.Compiled) ' runtime 
                Dim RuntimeString As String = String.Empty
                RegExMatch = RegEx.Match(WebSource)
                If Not RegExMatch.Success Then
                    ' A match on the &nbsp; form returns at once, bypassing the FoundRuntime
                    ' update below.
                    RegEx = New Regex("(?<Runtime>[0-9]{3})&nbsp;min", RegexOptions.IgnoreCase Or RegexOptions.Compiled) ' filmaffinity 
                    RegExMatch = RegEx.Match(WebSource)
                    If RegExMatch.Success Then
                        RuntimeString = RegExMatch.Groups("Runtime").ToString
                        If Not String.IsNullOrEmpty(RuntimeString) Then
                            Return RuntimeString
                        End If
                    End If

                    RegEx = New Regex("(?<Runtime>[0-9]{2}) min", RegexOptions.IgnoreCase Or RegexOptions.Compiled)
                    RegExMatch = RegEx.Match(WebSource)
                End If

            Case EnumSource.FilmItalia
                ' Minutes followed by an apostrophe, directly after a tag close.
                RegEx = New Regex(">(?<Runtime>[0-9]{1,3})'", RegexOptions.IgnoreCase Or RegexOptions.Compiled) 'Filmitalia
                RegExMatch = RegEx.Match(WebSource)

            Case EnumSource.DvdVerdict
                ' Three digits first, then two, for the same reason as FilmAffinity.
                RegEx = New Regex("// (?<Runtime>[0-9]{3}) Minutes", RegexOptions.IgnoreCase Or RegexOptions.Compiled) 'dvdverdict.com
                RegExMatch = RegEx.Match(WebSource)
                If Not RegExMatch.Success Then

                    RegEx = New Regex("// (?<Runtime>[0-9]{2}) Minutes", RegexOptions.IgnoreCase Or RegexOptions.Compiled)
                    RegExMatch = RegEx.Match(WebSource)
                End If

            Case EnumSource.Kinopoisk
                ' Captures whatever follows the first > after runtime up to the next space, so
                ' non-digit text can come through.
                RegEx = New Regex("runtime.*?>(?<Runtime>.*?) ", RegexOptions.IgnoreCase Or RegexOptions.Compiled)
                RegExMatch = RegEx.Match(WebSource)

            Case EnumSource.Amazon
                ' The greedy .*> takes the last "> " before " minu" on that line. The capture may
                ' carry a decimal part, which the Amazon branch below cuts.
                RegEx = New Regex("Run Time.*> (?<Runtime>.*?) minu", RegexOptions.Compiled)
                RegExMatch = RegEx.Match(WebSource)
                Dim Tmp As String = String.Empty

            Case EnumSource.NetFlix
                ' The Stam group only anchors the match after the duration attribute; three digits
                ' are tried first, then two.
                RegEx = New Regex("(?<Stam>\x22duration\x22.*?>)(?<Runtime>([0-9]{3}))", RegexOptions.IgnoreCase Or RegexOptions.Compiled)
                RegExMatch = RegEx.Match(WebSource)
                If Not RegExMatch.Success Then
                    RegEx = New Regex("(?<Stam>\x22duration\x22.*?>)(?<Runtime>([0-9]{2}))", RegexOptions.IgnoreCase Or RegexOptions.Compiled)
                    RegExMatch = RegEx.Match(WebSource)
                End If

            Case EnumSource.Cinemagia
                ' This pattern is case-sensitive, unlike most here.
                RegEx = New Regex("Durata.*?(?<Runtime>[0-9]{1,3}) minute<", RegexOptions.Compiled)
                RegExMatch = RegEx.Match(WebSource)

            Case EnumSource.AsianWiki
                ' The capture may end in a space before min; the TrimEnd below removes it.
                RegEx = New Regex("Runtime.*?> (?<Runtime>.*?)min", RegexOptions.Compiled)
                RegExMatch = RegEx.Match(WebSource)

            Case EnumSource.Cineuropa

            Case EnumSource.Criticker

        End Select

        If RegExMatch IsNot Nothing AndAlso RegExMatch.Success Then

            ' Hour form: 2h 15min splits on the space into 2h and 15min, giving 2 * 60 + 15 = 135.
            ' With zero hours part2 is 0, so this path is skipped. Control then reaches the
            ' general return, which reads the absent Runtime group as empty.
            If sfrom = EnumSource.IMDB AndAlso RegExMatch.Value.Contains("h") Then
                Dim part1 As String()
                part1 = RegExMatch.Value.Split(" "c)
                Dim part2 As Integer
                Dim part3 As Integer

                Integer.TryParse(part1(0).Replace("h", ""), part2)
                Integer.TryParse(part1(1).Replace("min", ""), part3)
                If part2 <> 0 Then
                    _FoundRuntime = True
                    Return (part2 * 60 + part3).ToString
                End If
            End If

            ' Keeps only the whole-number part, so 95.0 gives 95. A value of 0, or 0.5, is
            ' returned as "0" and FoundRuntime is left alone.
            If sfrom = EnumSource.Amazon Then
                Dim Tmp As String = String.Empty
                Tmp = RegExMatch.Groups("Runtime").ToString
                If Tmp.Contains(".") Then
                    If Tmp.Substring(0, Tmp.IndexOf(".")) <> "0" Then
                        _FoundRuntime = True
                    End If
                    Return Tmp.Substring(0, Tmp.IndexOf("."))
                Else
                    If Tmp <> "0" Then
                        _FoundRuntime = True
                    End If
                    Return Tmp
                End If
            End If

            ' Unit words are stripped before the "0" check, so a capture of 95 min counts as 95
            ' and sets FoundRuntime. The same stripping plus a trailing-space trim shapes the
            ' returned text.
            If RegExMatch.Groups("Runtime").ToString.Replace(" mins", "").Replace(" minutes", "").Replace(" min", "") <> "0" Then
                _FoundRuntime = True
            End If

            Return RegExMatch.Groups("Runtime").ToString.Replace(" mins", "").Replace(" minutes", "").Replace(" min", "").TrimEnd(" ")

        Else
            Return String.Empty
        End If

    End Function

#Region "IDisposable Support"
    Private disposedValue As Boolean        ' To detect redundant calls
#End Region

End Class
