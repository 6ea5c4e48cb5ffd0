' Searches the IMDb find page for a film title and gathers candidate titles with their links for
' the caller to choose from. FindSemiFilm encodes the title into a query URL, fetches the HTML
' through FindUtils.GetHtml and passes it to Web1FindLink. That method either parses a results
' list with FindFilm or, on a single title page, takes the page title and the query URL itself.
' FindFilm walks the numbered "fn_al_tt_" anchors, using the general Find helper to cut out each
' link, name and year. Prog reads _Progress and _Token, so FindSemiFilm sets both before its first
' progress report.
Imports System.Threading
Imports System.Web

Public Class FindSemiManual
    Implements IDisposable

    Private _url As String
    ''' <summary>
    ''' Parallel to _Links: entry i of one belongs to entry i of the other. Neither list is cleared,
    ''' so a second search on the same instance appends to the earlier results.
    ''' </summary>
    Private _Names As New List(Of String)
    Private _Links As New List(Of String)
    Private _Utils As Utils = Utils.GetSingleton
    Private _FindUtils As FindUtils = FindUtils.GetSingleton()
    Private _Token As CancellationToken
    Private _Progress As Action(Of ProgressEventArgs)

    ''' <summary>
    ''' Passes the caller's abort choice on to the shared Main.Abort flag.
    ''' </summary>
    Public Sub ProgressAnswer(Abort As Boolean)
        Main.Abort = Abort
    End Sub

    ''' <summary>
    ''' When cancellation is requested, reports an aborting message at value 0 and then throws
    ''' OperationCanceledException, which unwinds out of the calling method.
    ''' </summary>
    Private Sub Prog(text As String, value As Int32)
        Dim e As New ProgressEventArgs(text, value)
        If _Token.IsCancellationRequested Then
            e.Text = "Aborting ... Please Wait"
            e.Value = 0
            _Progress.Invoke(e)
            _Token.ThrowIfCancellationRequested()
        End If
        _Progress.Invoke(e)
    End Sub

    Friend Function FindSemiFilm(ByRef links As List(Of String), ByRef names As List(Of String), FilmName As String, progress As Action(Of ProgressEventArgs), Token As CancellationToken) As Boolean
        ' Doubling "&" lets the title show a literal ampersand in a Windows Forms label instead of
        ' a mnemonic underline.
        Dim FilmNameLog As String = FilmName.ToString.Replace("&", "&&")

        _Progress = progress
        _Token = Token

        Try
            Dim urlFilmname As String
            Dim logurl As String = "http://www.imdb.com/find?s=all&q="

            Prog("Searching " & FilmName.ToString.Replace("&", "&&"), 0)

            Prog("Searching " & FilmName.ToString.Replace("&", "&&"), 50)

            ' The title is percent-encoded by hand. "Tom & Jerry " becomes "tom%20%26%20jerry".
            ' The " ii " swap needs a space on each side, so it must run before spaces become %20,
            ' and it can't match a trailing "II" once TrimEnd has run.
            FilmName = FilmName.TrimEnd(" "c)

            If FilmName.Contains("&") Then FilmName = FilmName.Replace("&", "%26")
            FilmName = FilmName.Replace("+", "%2B").Replace("#", "%23")
            FilmName = FilmName.ToLower.Replace(" ii ", " 2 ")
            FilmName = FilmName.Replace(" ", "%20")
            FilmName = FilmName.Replace("'", "%27")

            urlFilmname = logurl & FilmName
            ' Kept so that Web1FindLink can use the query URL as the link when the site answers
            ' with a title page directly.
            _url = urlFilmname
            Dim urlContent = _FindUtils.GetHtml(urlFilmname)
            Prog("Searching " & FilmNameLog, 100)

            If Web1FindLink(urlContent) Then
                links = _Links
                names = _Names
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            Prog("Searching " & FilmNameLog, 100)
            Return False
        End Try
    End Function

    Private Function Web1FindLink(UrlContent As String) As Boolean
        ' "Titles</h3>" marks a results list. Otherwise, a page whose title doesn't begin with
        ' "Find" is taken as a single title page.
        If UrlContent.Contains("Titles</h3>") Then
            Try
                If FindFilm(UrlContent) Then Return True Else Return False
            Catch ex As Exception
                Return False
            End Try
        ElseIf UrlContent.Contains("<title>") AndAlso Not UrlContent.Contains("<title>Find") Then
            ' AddToWhat 1 drops the "<" of "<title>", so the first ">" found is the one closing
            ' that tag. AddToStart 1 then starts the name just after it.
            Dim tmpName As String = Find(UrlContent, "<title>", ">", "<", "content", "", False, 0, 1, 1)
            tmpName = _FindUtils.CleanName(tmpName)
            tmpName = tmpName.Replace("&#x27;", "'")
            _Names.Add(tmpName)
            _Links.Add(_url)
            Return True
        End If

        Return False
    End Function

    Private Function FindFilm(ByRef WebSource As String) As Boolean
        Dim tmpFilmUrl As String = String.Empty
        Dim tmpDate As String = String.Empty
        Dim tmpName As String = String.Empty

        Try
            ' Strips these markers so that the first "(" after "/title", which the year lookup
            ' uses, isn't one of them.
            WebSource = WebSource.Replace("(I)", "")
            WebSource = WebSource.Replace("(II)", "")
            WebSource = WebSource.Replace("(III)", "")

            ' With no anchor, IndexOf returns -1 and Remove throws. The catch then makes the
            ' method return False.
            WebSource = WebSource.Remove(0, WebSource.IndexOf("fn_al_tt_"))

            Dim ind As Int32 = 1
            While WebSource.ToLower.Contains("fn_al_tt_")
                tmpName = String.Empty

                ' AddToStart 2 skips the two characters of =", and cutting at "?" leaves the query
                ' string off the link.
                tmpFilmUrl = Find(WebSource, "href", "=""", "?", "fn_al_tt_", "", False, 0, 2)
                ' 9 is the length of "fn_al_tt_", so later searches begin past this anchor.
                WebSource = WebSource.Remove(0, WebSource.IndexOf("fn_al_tt_") + 9)
                tmpFilmUrl = tmpFilmUrl.Trim({""""c, " "c})

                ' Tries the anchor numbered ind with the start text " >" (skipping 3 characters),
                ' then falls back to "> (skipping 2).
                tmpName = Find(WebSource, "fn_al_tt_" & ind.ToString, """ >", "</", "a>", "", False, 0, 3)
                If String.IsNullOrEmpty(tmpName) Then tmpName = Find(WebSource, "fn_al_tt_" & ind.ToString, """>", "</", "a>", "", False, 0, 2)
                tmpName = tmpName.Replace(" And ", " & ").Replace(" AND ", " & ").Replace(" and ", " & ")
                tmpName = _FindUtils.CleanName(tmpName)
                tmpName = HttpUtility.HtmlDecode(tmpName)

                If Not String.IsNullOrEmpty(tmpName) Then
                    ' Skips TV episodes. The entry is kept if "(TV Ep" is absent or lies more than
                    ' 50 characters past the name. With the name at 200 and length 10, it must
                    ' start after 260.
                    If WebSource.IndexOf("(TV Ep") = -1 OrElse WebSource.IndexOf(tmpName) + tmpName.Length + 50 < WebSource.IndexOf("(TV Ep") Then
                        tmpDate = Find(WebSource, "/title", "(", ")", "</td>", "", False, 0, 1)
                        ' Trimming brackets, T/V letters, spaces and commas reduces leftovers such
                        ' as "2004) (TV" to "2004". Only four-character results pass the check
                        ' below.
                        tmpDate = tmpDate.Trim({"("c, ")"c, "T"c, "t"c, "V"c, "v"c, " "c, ","c})

                        ' Duplicates are judged on the full "Name (Year)" text. Person, character
                        ' and keyword links are excluded.
                        If Not String.IsNullOrEmpty(tmpDate) AndAlso Not String.IsNullOrEmpty(tmpName) AndAlso tmpDate.Length = 4 AndAlso
                                Not _Names.Contains(tmpName & " (" & tmpDate & ")") AndAlso
                                Not tmpFilmUrl.Contains("/name/") AndAlso Not tmpFilmUrl.Contains("/character/") AndAlso Not tmpFilmUrl.Contains("/keyword/") AndAlso
                                Not tmpName.Contains("an extraordinary view") Then

                            _Names.Add(tmpName & " (" & tmpDate & ")")
                            _Links.Add(tmpFilmUrl)
                        End If
                    End If
                End If

                ind += 1
                Try
                    ' Jumps to the next numbered anchor. If it is missing, the Remove exception is
                    ' swallowed and the While test checks for any remaining generic anchor.
                    WebSource = WebSource.Remove(0, WebSource.IndexOf("fn_al_tt_" + ind.ToString))
                Catch ex As Exception
                End Try
            End While
            Return True
        Catch ex As Exception
        End Try

        Return False
    End Function

    ''' <summary>
    ''' Searches a lower-cased copy but slices the original at the same indices, which relies on
    ''' ToLower keeping the length. Missing markers give -1 indices, so Substring or Remove throws
    ''' and the result is an empty string. EndOfString is used only in Multi mode, and Found is only
    ''' compared with "Genre : ".
    ''' </summary>
    Private Function Find(WebContent As String, What As String, StartSentence As String, EndSentence As String, EndOfString As String, Found As String, Multi As Boolean, Optional AddToFirstTrim As Int32 = 0, Optional AddToStart As Int32 = 2, Optional AddToWhat As Int32 = 0) As String
        Try
            Dim WebContentLower As String = WebContent.ToLower
            Dim myInt As Int32 = WebContentLower.IndexOf(What.ToLower)

            WebContent = WebContent.Remove(0 + AddToFirstTrim, myInt + AddToWhat)
            WebContentLower = WebContentLower.Remove(0 + AddToFirstTrim, myInt + AddToWhat)

            ' Skips past "rating:" plus 10 characters before the start text is searched.
            If What = "starbar static" Then 'Only for actors or staff
                myInt = WebContentLower.IndexOf("rating:")
                WebContent = WebContent.Remove(0, myInt + 10)
                WebContentLower = WebContentLower.Remove(0, myInt + 10)
            End If

            Dim strSplit = String.Empty
            Dim tmp As Int32

            If Multi Then
                'Multi for infos like actors list, multi genre ...
                While WebContentLower.IndexOf(StartSentence) < WebContentLower.IndexOf(EndOfString)
                    tmp = WebContentLower.IndexOf(StartSentence) + AddToStart
                    strSplit += WebContent.Substring(tmp, WebContentLower.IndexOf(EndSentence) - tmp)
                    tmp = WebContentLower.IndexOf(EndSentence) + 3
                    WebContent = WebContent.Remove(0, tmp)
                    WebContentLower = WebContentLower.Remove(0, tmp)

                    If Found = "Genre : " AndAlso Not strSplit.Contains("more") AndAlso Not WebContentLower.StartsWith(">") Then
                        strSplit = strSplit & "/"
                    ElseIf strSplit.Contains("more") Then
                        strSplit = strSplit.Replace("/more", "")
                        Exit While
                    Else
                        Exit While
                    End If

                End While
            ElseIf WebContentLower.IndexOf(StartSentence.ToLower) <> -1 Then
                tmp = WebContentLower.IndexOf(StartSentence.ToLower) + AddToStart
                strSplit += WebContent.Substring(tmp, WebContentLower.IndexOf(EndSentence.ToLower) - tmp).TrimStart(" "c)
            End If

            strSplit = strSplit.TrimEnd(""""c)
            strSplit = strSplit.TrimEnd(vbCrLf)

            ' With AddToFirstTrim 8, anything after the first ".jpg" is cut off.
            If AddToFirstTrim.Equals(8) AndAlso strSplit.IndexOf(".jpg") + 4 <> strSplit.Length Then strSplit = strSplit.Substring(0, strSplit.IndexOf(".jpg") + 4)
            Return strSplit
        Catch ex As Exception
            Return String.Empty
        End Try
    End Function

#Region "IDisposable Support"
    Private disposedValue As Boolean ' To détecter les appels redondants

    ' IDisposable
    Protected Overridable Sub Dispose(disposing As Boolean)
        ' Sets the helpers and both lists to Nothing, so a search run after Dispose would fail on
        ' those fields.
        If Not Me.disposedValue Then
            _FindUtils = Nothing
            _Utils = Nothing

            _Names = Nothing
            _Links = Nothing
        End If
        Me.disposedValue = True
    End Sub

    ' Ce code a été ajouté par Visual Basic pour permettre un appel correct de la méthode Dispose de l'objet jetable.
    Public Sub Dispose() Implements IDisposable.Dispose
        ' Ne modifiez pas ce code. Placez le code de nettoyage dans Dispose(disposing As Boolean).
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
#End Region

End Class
