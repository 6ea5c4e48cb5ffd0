' Fetches web pages as text, cuts single fields out of the HTML by string position, and turns the
' raw pieces into display strings. GetPageAsString supplies page text; Find slices a value between
' start and end markers; CleanName and RemoveLineFeedsFrom then strip entities, stray byte
' sequences and whitespace from such values. The rating helpers map a numeric score or code to a
' letter grade or rating sentence, and GetCode wraps a link in a small HTML page sized from
' Top10.PicFiller when IsTop10 is set. Several methods swallow every exception and return an empty
' string or their input as processed so far, so callers see failure only as empty or partly
' cleaned text.
Imports System.Collections.Generic
Imports System.IO
Imports System.Net
Imports System.Text
Imports System.Text.RegularExpressions
Imports System.Web
Imports System.Linq
Imports System.Windows.Forms

Imports HtmlAgilityPack

Partial Public Class FindUtils
    Implements IDisposable

#Region "Girdiscileri"

    ''' <summary>
    ''' Makes at most two requests: a first one with a browser-style agent and a 10 second timeout,
    ''' and, when that throws or its body contains "captcha", a second one with a different agent
    ''' and a 5 second timeout. The returned text is sBuffer, which stays empty when neither attempt
    ''' read a body.
    ''' </summary>
    Public Function GetPageAsString(address As Uri) As String

        Try
            ' The body is decoded as UTF-8 whatever the response declares, and the False passed to
            ' StreamReader turns off byte-order-mark detection.
            Dim _encoding As Encoding = Encoding.UTF8
            Dim BrowserRequest As HttpWebRequest = Nothing
            Dim BrowserResponse As HttpWebResponse = Nothing
            Dim sR As StreamReader = Nothing
            Dim sBuffer As String = String.Empty
            Try
                BrowserRequest = CType(WebRequest.Create(address), HttpWebRequest)
                BrowserRequest.UserAgent = "Mozilla/5.0 (Windows NT 6.1; WOW64) AppleWebKit/537.36 (KHTML, like Gecko) Chrome/47.0.2526.106 Safari/537.36"
                BrowserRequest.Credentials = CredentialCache.DefaultCredentials
                BrowserRequest.Timeout = 10000

                ' With the UseProxy setting off, the proxy is cleared so the request goes direct;
                ' with it on, the default proxy is kept.
                If Not My.Settings.UseProxy Then BrowserRequest.Proxy = Nothing
                BrowserResponse = CType(BrowserRequest.GetResponse(), HttpWebResponse)
                sR = New StreamReader(BrowserResponse.GetResponseStream(), _encoding, False)
                sBuffer = sR.ReadToEnd()
                ' Throwing here is how a captcha page is routed into the retry branch below.
                If sBuffer.Contains("captcha") Then
                    Throw New Exception
                End If
                ' Lets the Windows Forms message loop run after the blocking read, so the UI is
                ' not frozen between calls.
                Application.DoEvents()
            Catch ex As Exception
                ' The first attempt's reader and response are closed before the retry opens a new
                ' connection to the same host.
                If sR IsNot Nothing Then sR.Close()
                If BrowserResponse IsNot Nothing Then BrowserResponse.Close()
                Try
                    BrowserRequest = CType(WebRequest.Create(address), HttpWebRequest)
                    BrowserRequest.UserAgent = "Fiddler"
                    BrowserRequest.Credentials = CredentialCache.DefaultCredentials
                    BrowserRequest.Timeout = 5000
                    If Not My.Settings.UseProxy Then BrowserRequest.Proxy = Nothing
                    BrowserResponse = CType(BrowserRequest.GetResponse(), HttpWebResponse)
                    sR = New StreamReader(BrowserResponse.GetResponseStream(), _encoding, False)
                    sBuffer = sR.ReadToEnd()
                    Application.DoEvents()
                Catch ex1 As Exception
                Finally
                    ' Runs whether the retry succeeded or not; a failed retry is swallowed by the
                    ' empty Catch, so sBuffer keeps whatever it held before.
                    If BrowserRequest IsNot Nothing Then BrowserRequest = Nothing
                    If BrowserResponse IsNot Nothing Then BrowserResponse.Close()
                    If sR IsNot Nothing Then sR.Close()
                End Try
            End Try
            _encoding = Nothing
            BrowserRequest = Nothing
            ' Closed, or the connection stays taken and later requests to the host wait for it.
            If BrowserResponse IsNot Nothing Then BrowserResponse.Close()
            sR = Nothing
            Return sBuffer
        Catch ex As Exception
            Return String.Empty
        End Try

    End Function

#End Region

#Region "Temizleyiciler"

    ''' <summary>
    ''' Reconciles a scraped title containing " -" with the expected film name by word count.
    ''' Example: tmpname "Alien - Resurrection" and FilmName "Alien Resurrection" both give 2 words,
    ''' so "Alien Resurrection" is returned; with FilmName "Alien" the counts differ and the text
    ''' before " -" ("Alien") is returned. When FilmName itself has " -", tmpname comes back
    ''' unchanged.
    ''' </summary>
    Private Function GetNameWithMinus(tmpname As String, FilmName As String) As String
        Try
            If tmpname.Contains(" -") Then
                If Not FilmName.Contains(" -") Then
                    If tmpname.Replace(" - ", " ").Split(" "c).Count = FilmName.Split(" "c).Count Then
                        Return tmpname.Replace(" - ", " ").ToString
                    Else
                        tmpname = tmpname.Substring(0, tmpname.IndexOf(" -"))
                    End If
                End If
            End If
        Catch ex As Exception
        End Try
        Return tmpname
    End Function

    ''' <summary>
    ''' Finds What case-insensitively, drops the text before it, then returns the slice from
    ''' StartSentence plus AddToStart up to EndSentence. Example after the trim: content
    ''' `title"&gt;Foo&lt;/a&gt;`, StartSentence `"&gt;` at 5 plus 2 gives 7, EndSentence
    ''' `&lt;/a&gt;` at 10, so Substring(7, 3) yields "Foo". Any bad index lands in the Catch and
    ''' yields "".
    ''' </summary>
    Public Function Find(WebContent As String, What As String, StartSentence As String, EndSentence As String, EndOfString As String, Found As String, Multi As Boolean, Optional AddToFirstTrim As Integer = 0, Optional AddToStart As Integer = 2, Optional AddToWhat As Integer = 0) As String
        Try
            Dim lowercase As String = WebContent.ToLower
            Dim index As Integer = lowercase.IndexOf(What.ToLower)
            ' Returns "" when What does not occur.
            If index = -1 Then Return ""
            ' WebContent and its lowercase copy get identical removals, so indexes found in the
            ' lowercase copy can slice the original text. Remove starts at AddToFirstTrim and
            ' deletes index + AddToWhat characters, so with both at 0 the text now begins at the
            ' match.
            WebContent = WebContent.Remove(0 + AddToFirstTrim, index + AddToWhat)
            lowercase = lowercase.Remove(0 + AddToFirstTrim, index + AddToWhat)

            ' For this one marker the text is cut again past "rating:" plus 10 more characters
            ' before any slicing.
            If What = "starbar static" Then
                index = lowercase.IndexOf("rating:")
                WebContent = WebContent.Remove(0, index + 10)
                lowercase = lowercase.Remove(0, index + 10)
            End If

            Dim final As String = String.Empty
            ' In this branch StartSentence, EndSentence and EndOfString are searched as given, not
            ' lowercased, so they must already be lowercase to match.
            If Multi Then
                ' Loops while StartSentence sits before EndOfString; each pass appends one slice
                ' and deletes the text up to 3 characters past EndSentence's start.
                While lowercase.IndexOf(StartSentence) < lowercase.IndexOf(EndOfString)
                    Dim nindex As Integer = lowercase.IndexOf(StartSentence) + AddToStart
                    final += WebContent.Substring(nindex, (lowercase.IndexOf(EndSentence) - nindex))
                    Dim removeindex As Integer = lowercase.IndexOf(EndSentence) + 3
                    WebContent = WebContent.Remove(0, removeindex)
                    lowercase = lowercase.Remove(0, removeindex)

                    ' Only the "Genre : " case gathers several slices, joined by "/"; it stops
                    ' once "more" is collected or the remaining text starts with ">". Every other
                    ' Found value exits after the first slice, and a trailing "/more" is stripped
                    ' before exit.
                    If Found = "Genre : " AndAlso Not final.Contains("more") AndAlso Not lowercase.StartsWith(">") Then
                        final += "/"
                    ElseIf Not final.Contains("more") Then
                        Exit While
                    Else
                        final = final.Replace("/more", "")
                        Exit While
                    End If
                End While
            Else
                ' In this branch the markers are lowercased, so their case does not matter; a
                ' missing StartSentence leaves final empty.
                If lowercase.IndexOf(StartSentence.ToLower) <> -1 Then
                    Dim nindex As Integer = lowercase.IndexOf(StartSentence.ToLower) + AddToStart
                    final += WebContent.Substring(nindex, (lowercase.IndexOf(EndSentence.ToLower) - nindex)).TrimStart(" "c)
                End If
            End If

            ' Trailing double quotes and carriage returns left by the slice are removed.
            final = final.TrimEnd(""""c)
            final = final.TrimEnd(ChrW(13))

            ' With AddToFirstTrim 8, anything after the first ".jpg" is cut off, e.g. "a.jpg?x=1"
            ' becomes "a.jpg"; a value already ending in ".jpg" is kept.
            If AddToFirstTrim = 8 AndAlso final.IndexOf(".jpg") <> -1 AndAlso (final.IndexOf(".jpg") + 4) <> final.Length Then
                final = final.Substring(0, final.IndexOf(".jpg") + 4)
            End If
            Return final
        Catch ex As Exception
            Return String.Empty
        End Try

    End Function

    ''' <summary>
    ''' Builds an HTML page holding an embed of Link at 250 by 145 unless other sizes are passed;
    ''' when IsTop10 is set, the picture box's current size replaces both arguments. Link is
    ''' inserted into the src attribute as given.
    ''' </summary>
    Public Function GetCode(Link As String, Optional tWidth As String = "250", Optional tHight As String = "145") As String
        Dim html As String = String.Empty
        If Me.IsTop10 Then
            tWidth = CStr(Top10.PicFiller.Width)
            tHight = CStr(Top10.PicFiller.Height)
        End If
        Try
            html = "<html>" & ChrW(13) & ChrW(10)
            html += "<body style='margin:0'>" & ChrW(13) & ChrW(10)
            html += "<div style='position:absolute;margin-left:0px;margin-top:0px;width:96px;height:96px;z-index:1'>"
            html += "<embed src=""" & Link & """"
            html += " allowfullscreen=""true"" width=""" & tWidth & """ height=""" & tHight & """ type=""application/x-shockwave-flash"" pluginspage=""http://www.macromedia.com/go/getflashplayer"" allowscriptaccess=""always"""
            html += "</div>" & ChrW(13) & ChrW(10)
            html += "</body>" & ChrW(13) & ChrW(10)
            html += "</html>"
            Return html
        Catch ex As Exception
            Return String.Empty
        End Try
    End Function

    ''' <summary>
    ''' Maps a numeric code to a rating line: "0" NR, "1"-"5" G, "6"-"9" PG, "10"-"13" PG-13,
    ''' "14"-"17" R, "18" NC-17, "21" R(A). Example: "7" becomes the PG line. Any other text, such
    ''' as "19" or "", is returned unchanged.
    ''' </summary>
    Private Function GetParentalString(parental As String) As String
        If parental = "0" Then
            parental = "Rated NR" & " - " & "No Rating General Audiences. All Ages Admitted."
        ElseIf parental = "1" OrElse parental = "2" OrElse parental = "3" OrElse parental = "4" OrElse parental = "5" Then
            parental = "Rated G" & " - " & "General Audiences. All Ages Admitted."
        ElseIf parental = "6" OrElse parental = "7" OrElse parental = "8" OrElse parental = "9" Then
            parental = "Rated PG" & " - " & "Parental Guidance Suggested. Some Material May Not Be Suitable For Children."
        ElseIf parental = "10" OrElse parental = "11" OrElse parental = "12" OrElse parental = "13" Then
            parental = "Rated PG-13" & " - " & "Parents Strongly Cautioned. Some Material May Be Inappropriate For Children Under 13."
        ElseIf parental = "14" OrElse parental = "15" OrElse parental = "16" OrElse parental = "17" Then
            parental = "Rated R" & " - " & "Restricted. Children Under 17 Require Accompanying Parent Or Adult Guardian."
        ElseIf parental = "18" Then
            parental = "Rated NC-17" & " - " & "No One 17 And Under Admitted."
        ElseIf parental = "21" Then
            parental = "Rated R(A)" & " - " & "Nobody Under Age 21 Is Admitted. Contains Nudity With/Without Sexual Context."
        End If
        Return parental
    End Function

    ''' <summary>
    ''' Each pair of spaces is removed, not collapsed, so three spaces become one and four become
    ''' none; newlines and tabs are removed outright.
    ''' </summary>
    Public Function RemoveLineFeedsFrom(html As String) As String
        Return html.Replace("  ", "").Replace(ChrW(10), "").Replace(ChrW(13), "").Replace(ChrW(9), "")
    End Function

    ''' <summary>
    ''' Zero returns "". Select Case takes the first Case that matches, so a boundary value goes to
    ''' the lower band, e.g. 0.38 gives "F" and 3.8 gives "B"; 3.5 gives "B". Negative values and
    ''' values above 5 match no Case and return "".
    ''' </summary>
    Public Function Replace5RatingToLetter(rating As Double) As String
        Dim letter As String = String.Empty
        If rating <> 0 Then
            Select Case rating
                Case 0 To 0.38
                    letter = "F"
                Case 0.38 To 0.76
                    letter = "F+"
                Case 0.76 To 1.14
                    letter = "D-"
                Case 1.14 To 1.52
                    letter = "D"
                Case 1.52 To 1.9
                    letter = "D+"
                Case 1.9 To 2.28
                    letter = "C-"
                Case 2.28 To 2.66
                    letter = "C"
                Case 2.66 To 3.04
                    letter = "C+"
                Case 3.04 To 3.42
                    letter = "B-"
                Case 3.42 To 3.8
                    letter = "B"
                Case 3.8 To 4.18
                    letter = "B+"
                Case 4.18 To 4.56
                    letter = "A-"
                Case 4.56 To 5
                    letter = "A"
            End Select
        End If
        Return letter
    End Function

    ''' <summary>
    ''' Same scheme on a 0 to 100 scale: 90 falls in "82 To 90" first and gives "B+", 73.5 gives
    ''' "B-", and values above 100 or below 0 return "".
    ''' </summary>
    Public Function Replace100RatingToLetter(rating As Double) As String
        Dim letter As String = String.Empty
        If rating <> 0 Then
            Select Case rating
                Case 0 To 7
                    letter = "F"
                Case 7 To 15
                    letter = "F+"
                Case 15 To 24
                    letter = "D-"
                Case 24 To 32
                    letter = "D"
                Case 32 To 41
                    letter = "D+"
                Case 41 To 49
                    letter = "C-"
                Case 49 To 57
                    letter = "C"
                Case 57 To 66
                    letter = "C+"
                Case 66 To 74
                    letter = "B-"
                Case 74 To 82
                    letter = "B"
                Case 82 To 90
                    letter = "B+"
                Case 90 To 95
                    letter = "A-"
                Case 95 To 100
                    letter = "A"
            End Select
        End If
        Return letter
    End Function

    ''' <summary>
    ''' Only a capitalized number word preceded by a space and ending at a word boundary is
    ''' replaced, so "Rocky Four" becomes "Rocky 4" while "Twofold" and " two" stay. The index in
    ''' the array plus 1 gives the digit; " @ " then becomes " At ".
    ''' </summary>
    Public Function ReplaceTextNumbersToNumbers(FilmName As String) As String
        FilmName = Regex.Replace(FilmName, " (One|Two|Three|Four|Five|Six|Seven|Eight|Nine|Ten)\b", Function(m) " " & CStr(Array.IndexOf(New String() {"One", "Two", "Three", "Four", "Five", "Six", "Seven", "Eight", "Nine", "Ten"}, m.Groups(1).Value) + 1)).Replace(" @ ", " At ")
        Return FilmName
    End Function

    ''' <summary>
    ''' Keeps letters, digits, characters .NET classes as punctuation, "/" and "="; spaces, control
    ''' characters and symbols such as "+" are dropped. Example: "a b+c=d" becomes "abc=d".
    ''' </summary>
    Public Function CleanLink(Link As String) As String
        Dim tFinal As String = String.Empty
        For Each s As Char In Link
            If Char.IsLetterOrDigit(s) OrElse CStr(s) = "/" OrElse Char.IsPunctuation(s) OrElse CStr(s) = "=" Then tFinal += CStr(s)
        Next
        Return tFinal
    End Function

    ''' <summary>
    ''' Runs a fixed, ordered list of replacements and then decodes the first numeric entity left. A
    ''' null Name throws on StartsWith, is caught, and Nothing is returned; any other exception
    ''' returns Name as processed up to that point.
    ''' </summary>
    Public Function CleanName(Name As String) As String
        Try
            'Value Null Or Missing
            If Name.StartsWith("Ã€") Then Name = Name.Replace("Ã€", "A")
            Name = Name.Replace("Ãª", "ê")
            Name = Name.Replace("Ã¤", "ä")
            Name = Name.Replace("Ã‰", "É")
            Name = Name.Replace("Ã¦", "æ")
            Name = Name.Replace("â€™", "'")
            Name = Name.Replace("Ãˆ", "E")
            Name = Name.Replace("Ã" & ChrW(&HA0), "a")
            Name = Name.Replace("Ã€", "a")
            Name = Name.Replace("Ã¢", "a")
            Name = Name.Replace("Ã§", "c")
            Name = Name.Replace("Ãª", "e")
            Name = Name.Replace("Ä›", "e")
            Name = Name.Replace("Â°", "")
            Name = Name.Replace("ñ", "n")
            Name = Name.Replace("Å¡", "s")
            Name = Name.Replace("Å³", "u")
            Name = Name.Replace("Å«", "u")
            Name = Name.Replace("Ã¹", "ù")
            Name = Name.Replace("Ãº", "U")
            Name = Name.Replace("¹", "u")
            Name = Name.Replace("Ã²", "o")
            Name = Name.Replace("Ã³", "ó")
            Name = Name.Replace("Ã¶", "o")
            Name = Name.Replace("Ã¸", "o")
            Name = Name.Replace("Ã´", "o")
            Name = Name.Replace("Ã¡", "á")
            Name = Name.Replace("Ã¼", "ü")
            Name = Name.Replace("Ã»", "u")
            Name = Name.Replace("Ãš", "U")
            Name = Name.Replace("Ãœ", "Ü")
            Name = Name.Replace("Â½", " 1/2")
            Name = Name.Replace("Ã¤", "a")
            Name = Name.Replace("Ã®", "i")
            Name = Name.Replace("Ã¬", "i")
            Name = Name.Replace("Ä±", "i")
            Name = Name.Replace("Ã" & ChrW(&HAD), "i")
            Name = Name.Replace("Ã©", "é")
            Name = Name.Replace("Ã¨", "e")
            Name = Name.Replace("Ã«", "ë")
            Name = Name.Replace("¢", "a")
            Name = Name.Replace("¥", "a")
            Name = Name.Replace("ÅŸ", "s")
            Name = Name.Replace("Åž", "S")
            Name = Name.Replace("ÄŸ", "g")
            Name = Name.Replace("ÃŸ", "ß")
            ' Runs after every longer sequence above that begins with this same character; moved
            ' earlier it would split those sequences and leave their second characters behind.
            Name = Name.Replace("Ã", "a")

            'Value Missing
            Name = Name.Replace("&#xD3;", "O")
            ' These entity replacements are literal and case-sensitive, so lowercase hex forms
            ' such as "&#xe9;" pass through to the generic decoder below.
            Name = Name.Replace("&#xDF;", "ss")
            Name = Name.Replace("&#xEE;", "i")
            Name = Name.Replace("&#xE4;", "a")
            Name = Name.Replace("&#xE0;", "a")
            Name = Name.Replace("&#xE1;", "a")
            Name = Name.Replace("&#xE3;", "a")
            Name = Name.Replace("&#xE4;", "a")
            Name = Name.Replace("&#xE5;", "a")
            Name = Name.Replace("&#xE1", "")
            Name = Name.Replace("&#xE7;", "c")
            Name = Name.Replace("&#xE9;", "e")
            ' The form with ";" is replaced just before this bare form, so a full entity does not
            ' leave a stray ";".
            Name = Name.Replace("&#xE9", "e")
            Name = Name.Replace("&#xE8;", "e")
            Name = Name.Replace("#xE9", "e")
            Name = Name.Replace("&#xEA;", "e")
            Name = Name.Replace("&#xED;", "i")
            Name = Name.Replace("&#xE2;", "a")
            Name = Name.Replace("&#xF1;", "n")
            Name = Name.Replace("&#xF3;", "o")
            Name = Name.Replace("&#xF6;", "o")
            Name = Name.Replace("&#xFC", "u")
            Name = Name.Replace("&#xF4;", "o")
            Name = Name.Replace("&#xF4", "o")
            Name = Name.Replace("&#xFB;", "u")
            Name = Name.Replace("&#xF8;", "o")
            Name = Name.Replace("&#xF9;", "u")
            Name = Name.Replace("#xF1", "n")
            Name = Name.Replace("&#xF3", "")
            Name = Name.Replace("&#x26;", "&")
            Name = Name.Replace("&#039;", "'")
            Name = Name.Replace("&#xC6;", "Ae")
            Name = Name.Replace("&#xC1;", "A")
            Name = Name.Replace("&#xBD;", " 1/2")
            Name = Name.Replace("&#xDA;", "U")
            ' Strips the site name that page titles carry as a suffix or prefix.
            Name = Name.Replace(" - IMDb", "").Replace("IMDb - ", "")
            Name = Name.Replace("&#x27;", "'")
            Name = Name.Replace("#x22", "'")
            Name = Name.Replace("&#x26", "&")
            Name = Name.Replace("&#39;", "'")
            Name = Name.Replace("â€", "")
            Name = Name.Replace("†", "e")
            ' A single pass: three spaces become two, not one.
            Name = Name.Replace("  ", " ")
            ' Removes a trailing " ..." truncation marker wherever it occurs.
            Name = Name.Replace(" ...", "")
            Name = Name.Replace("&#xC9", "E")
            Name = Name.Replace(ChrW(&HA0) & " ", " ")
            Name = Name.Replace("&acute;", "'")
            Name = Name.Replace("<br>", "")
            Name = Name.Replace("&#9733;", "*")
            Name = Name.Replace("&#xB3;", "³")
            ' As above, "&amp;" goes first so the bare "&amp" does not leave a ";".
            Name = Name.Replace("&amp;", "&")
            Name = Name.Replace("&amp", "&")
            Name = Name.Replace("\u0026amp;", "&")
            Name = Name.Replace("&e;", "e")
            Name = Name.Replace("í", "i")
            Name = Name.Replace("(500)", "500")
            Name = Name.Replace("&nbsp;", "")
            Name = Name.Replace("&apos;", "'")
            Name = Name.Replace("<strong>", "").Replace("</strong>", "")

            ' Only the first "&#" entity left in Name is decoded, and its end is taken as the
            ' first ";" anywhere in Name. Example: "&#x41;" fails the decimal parse on "x41",
            ' leaving 0, so the hex parse of "41" gives 65, which the letter branch turns into
            ' "A".
            Dim dCode As Integer
            If Name.Contains("&#") Then
                Try
                    Integer.TryParse(Name.Substring(Name.IndexOf("&#") + 2, Name.IndexOf(";") - (Name.IndexOf("&#") + 2)), dCode)
                    If dCode = 0 Then Integer.TryParse(Name.Substring(Name.IndexOf("&#x") + 3, Name.IndexOf(";") - (Name.IndexOf("&#x") + 3)), System.Globalization.NumberStyles.HexNumber, System.Globalization.CultureInfo.InvariantCulture, dCode)
                Catch ex As Exception
                End Try

                'Numbers & Punctuation
                If dCode >= 0 AndAlso dCode <= 47 OrElse dCode >= 58 AndAlso dCode <= 64 OrElse dCode >= 91 AndAlso dCode <= 96 OrElse dCode >= 123 AndAlso dCode <= 158 OrElse dCode >= 162 AndAlso dCode <= 164 OrElse dCode >= 162 AndAlso dCode <= 164 OrElse dCode >= 166 AndAlso dCode <= 191 OrElse dCode = 160 OrElse dCode = 256 OrElse dCode = 247 Then
                    ' This band is deleted rather than decoded, only the first occurrence, from
                    ' "&#" through the first ";". An entity that parses to nothing leaves dCode at
                    ' 0 and is removed here too, e.g. "&#abc;".
                    Try
                        Name = Name.Remove(Name.IndexOf("&#"), Name.IndexOf(";") + 1 - Name.IndexOf("&#"))
                    Catch ex As Exception
                    End Try
                    'Letters Small&Big
                ElseIf dCode >= &H41 AndAlso dCode <= &H5A OrElse dCode >= &H61 AndAlso dCode <= &H7A Then
                    ' Replace swaps every copy of this same entity, not only the first. Example:
                    ' "&#65;" becomes "A".
                    Name = Name.Replace(Name.Substring(Name.IndexOf("&#"), Name.IndexOf(";") + 1 - Name.IndexOf("&#")), CStr(Chr(dCode)))
                    'A
                ElseIf dCode >= &HC0 AndAlso dCode <= &HC5 OrElse dCode >= &HE0 AndAlso dCode <= &HE5 Then
                    ' Upper- and lowercase ranges both map to a lowercase base letter here and in
                    ' the branches below; case is not kept.
                    Name = Name.Replace(Name.Substring(Name.IndexOf("&#"), Name.IndexOf(";") + 1 - Name.IndexOf("&#")), "a")
                    'E
                ElseIf dCode >= &HC8 AndAlso dCode <= &HCB OrElse dCode >= &HE8 AndAlso dCode <= &HEB Then
                    Name = Name.Replace(Name.Substring(Name.IndexOf("&#"), Name.IndexOf(";") + 1 - Name.IndexOf("&#")), "e")
                    'I
                ElseIf dCode >= &HCC AndAlso dCode <= &HCF OrElse dCode >= &HEC AndAlso dCode <= &HEF Then
                    Name = Name.Replace(Name.Substring(Name.IndexOf("&#"), Name.IndexOf(";") + 1 - Name.IndexOf("&#")), "i")
                    'O
                ElseIf dCode >= &HD2 AndAlso dCode <= &HD6 OrElse dCode = &HD8 OrElse dCode >= &HF2 AndAlso dCode <= &HF6 OrElse dCode = &HF8 OrElse dCode = &HF0 Then
                    Name = Name.Replace(Name.Substring(Name.IndexOf("&#"), Name.IndexOf(";") + 1 - Name.IndexOf("&#")), "o")
                    'U
                ElseIf dCode >= &HD9 AndAlso dCode <= &HDC OrElse dCode >= &HF9 AndAlso dCode <= &HFC Then
                    Name = Name.Replace(Name.Substring(Name.IndexOf("&#"), Name.IndexOf(";") + 1 - Name.IndexOf("&#")), "u")
                    'C
                ElseIf dCode = &HC7 OrElse dCode = &HE7 Then
                    Name = Name.Replace(Name.Substring(Name.IndexOf("&#"), Name.IndexOf(";") + 1 - Name.IndexOf("&#")), "c")
                    'D
                ElseIf dCode = &HD0 Then
                    Name = Name.Replace(Name.Substring(Name.IndexOf("&#"), Name.IndexOf(";") + 1 - Name.IndexOf("&#")), "d")
                    'N
                ElseIf dCode = &HD1 OrElse dCode = &HF1 Then
                    Name = Name.Replace(Name.Substring(Name.IndexOf("&#"), Name.IndexOf(";") + 1 - Name.IndexOf("&#")), "n")
                    'X
                ElseIf dCode = &HD7 Then
                    Name = Name.Replace(Name.Substring(Name.IndexOf("&#"), Name.IndexOf(";") + 1 - Name.IndexOf("&#")), "x")
                ElseIf dCode = &HDE OrElse dCode = &HFE Then
                    Name = Name.Replace(Name.Substring(Name.IndexOf("&#"), Name.IndexOf(";") + 1 - Name.IndexOf("&#")), "p")
                ElseIf dCode = &HDF Then
                    Name = Name.Replace(Name.Substring(Name.IndexOf("&#"), Name.IndexOf(";") + 1 - Name.IndexOf("&#")), "b")
                ElseIf dCode = &HFD OrElse dCode = &HFF Then
                    Name = Name.Replace(Name.Substring(Name.IndexOf("&#"), Name.IndexOf(";") + 1 - Name.IndexOf("&#")), "y")
                ElseIf dCode = 149 OrElse dCode = 255 Then
                    Name = Name.Replace(Name.Substring(Name.IndexOf("&#"), Name.IndexOf(";") + 1 - Name.IndexOf("&#")), "-")
                End If
            End If

            ' Codes that match no band, e.g. 50 from "&#50;", keep their entity text.
            Name = Name.Replace("<em>", "")
            Name = Name.Replace("</em>", "")
            ' Quote entities are deleted, not turned into a quote character.
            If Name.Contains("&quot;") Then
                Name = Name.Replace("&quot;", "")
            End If

            Name = Name.Replace(" -- ", " ")

            ' Only plain spaces are trimmed here, which is why character 160 needs its own TrimEnd
            ' below.
            Name = Name.TrimEnd(" "c)
            Name = Name.TrimStart(" "c)
            Name = Name.Replace("&';", "")

            Name = Name.TrimEnd(ChrW(160))

        Catch ex As Exception
        End Try
        Return Name
    End Function

    ''' <summary>
    ''' True only for Nothing, "" or exactly "0"; "00" or " 0" return False.
    ''' </summary>
    Public Function Is0OrEmpty(year As String) As Boolean
        If String.IsNullOrEmpty(year) Then
            Return True
        ElseIf year = "0" Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Raises AddToActors with both strings; handlers run on the calling thread before this
    ''' returns.
    ''' </summary>
    Public Sub RaiseActorEvent(actor As String, actorLink As String)
        RaiseEvent AddToActors(actor, actorLink)
    End Sub

#End Region

End Class
