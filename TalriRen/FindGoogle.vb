''' <summary>
''' Looks up a film's IMDb title link through a web search results page and hands the result back to
''' its caller. FindFilmInGoogle builds the search URL from _firstPart, the URL-encoded film name
''' (plus _sSearchFilmForName when nonzero) and _secondPart. It downloads that URL with
''' Utils.GetPageAsString and passes the HTML to Web2FindInfo, which lets FindFilm cut out the first
''' imdb.com link and the title text next to it. FindFilm filters that title and the searched name
''' with DigitFilm and compares them through Utils.AreTheSame, blanking the link on a mismatch in
''' synchronous mode. The result lands in _sFilm.ImdbPath and is reported through _topten.Invoke
''' with the callback when _async is set, or through FindFilmInfo.GoogleAnswer otherwise.
''' </summary>
Public Class FindGoogle
#Region "declarations"
    ''' <summary>
    ''' Complete search URL; a malformed value makes the Uri constructor throw, which ends with an
    ''' empty ImdbPath.
    ''' </summary>
    Private _fileToSave As String
    Private _firstPart As String
    Private _secondPart As String
    Private _film As String
    Private _moviestring As String
    Private _imdbPath As String
    ''' <summary>
    ''' Title text scraped beside the IMDb link, reduced step by step in FindFilm until it can be
    ''' compared with _searchFilm.
    ''' </summary>
    Private _trueFilm As String

    Private _searchFilm As String
    Private util As Utils

    Private _topten As TopTen
    Private _sFindInfo As FindFilmInfo

    Private DelegTargs() As Object
    Private _sThreadIndex As Integer
    Private _Delegate As GoogleAnswerCallback
    Friend _sFilm As Film
    ''' <summary>
    ''' When nonzero, appended to the query as "+N", e.g. 1995 gives "Heat+1995".
    ''' </summary>
    Private _sSearchFilmForName As Integer
    Private _async As Boolean

    Private Delegate Sub GoogleAnswerCallback(ByVal ThreadIndex As Integer, ByVal TFilm As Film)
#End Region


#Region "Public functions"


    Public Sub FindFilmInGoogle()
        Dim exact As Boolean
        Try
            ' Both copies lose the "&#34;" entity: _searchFilm stays readable for the later title
            ' comparison, while _film is encoded for the URL.
            _searchFilm = _sFilm.Name.Replace("&#34;", "")
            _film = _sFilm.Name.Replace("&#34;", "") 'delete the " caracters

            ' A name holding ",el" is cut at its last comma, e.g. "Secreto,el" becomes "Secreto".
            exact = _film.ToLower.Contains(",el")
            If exact Then _film = _film.Substring(0, _film.LastIndexOf(",")) 'remove ",el" caracters
            _film = _film.TrimEnd(" ")

            ' Spaces become "+" only after the other characters are escaped, e.g. "Tom & Jerry:
            ' Go" gives "Tom+%26+Jerry%3A+Go".
            _film = _film.Replace("&", "%26") 'url code for &
            _film = _film.Replace("'", "%27") 'url code for '
            _film = _film.Replace(":", "%3A") 'url code for :
            _film = _film.Replace(" ", "+")

            If _sSearchFilmForName <> 0 Then
                _fileToSave = _firstPart & _film & "+" & _sSearchFilmForName.ToString & _secondPart 'second search on internet
            Else
                _fileToSave = _firstPart & _film & _secondPart
            End If

            Dim myurl1 As New Uri(_fileToSave) 'The movie webpage

            ' A page without an imdb.com link, or any exception thrown here, leaves _imdbPath
            ' empty.
            If Not Web2FindInfo(util.GetPageAsString(myurl1, "</html>")) Then
                _imdbPath = ""
            End If

        Catch ex As Exception
            _imdbPath = ""
        End Try

        ' Runs after the success and failure paths alike, so the caller gets a reply even when the
        ' search failed.
        _sFilm.ImdbPath = _imdbPath

        ' Element order must match GoogleAnswerCallback's parameters: thread index first, then the
        ' film.
        DelegTargs = New Object() {_sThreadIndex, _sFilm}

        If _async Then
            _topten.Invoke(_Delegate, DelegTargs)
        Else
            _sFindInfo.GoogleAnswer(_sThreadIndex, _sFilm)
        End If
    End Sub

#End Region

#Region "Private functions"

    '===============================================================================================================
    Private Function Web2FindInfo(ByVal e As String) As Boolean
        ' True means FindFilm ran, not that a link was accepted; FindFilm catches its own errors
        ' and returns "" for a rejected link.
        If e.Contains("http://www.imdb.com") Then
            Try
                _moviestring = ""
                _imdbPath = FindFilm(e) 'check imdb link
                Return True
            Catch ex As Exception
                Return False
            End Try
        Else
            Return False
        End If
    End Function

    '++++++++++++++++++++++++++++++++++++find imdb link+++++++++++++++++++++++++++++++++++++++++++++++++++++++++
    Private Function FindFilm(ByRef e As String) As String
        Try
            ' Drops everything before the first IMDb link, so each later search starts at it.
            e = e.Remove(0, e.IndexOf("http://www.imdb.com"))
            Dim imdpath As String = FindUrl(e, "http://www.imdb.com", "/t", "/""", "<b>", "", False, 0, 0, 0)  'link info
            ' A link holding "maindetails" keeps only the part before it.
            If imdpath.Contains("maindetails") Then imdpath = imdpath.Substring(0, imdpath.IndexOf("maindetails"))
            ' The lower-cased snippet has its bold and anchor tags turned into spaces, so the
            ' title text can be cut out by plain delimiters.
            e = e.ToLower.Replace("<b>imdb</b>:", "") 'replace
            e = e.ToLower.Replace("</b> &#39;<b>", " ") 'replace
            e = e.ToLower.Replace("<b>", " ") 'replace
            e = e.ToLower.Replace("</b>", " ")      'replace
            e = e.ToLower.Replace("</a>", " ")        'replace
            ' Takes the text after the first ">" up to the first "(", e.g. "">heat (1995)" gives
            ' "heat ".
            _trueFilm = FindUrl(e, ">", ">", "(", "<span", "", False, 0, 1, 0)
            _trueFilm = util.CleanName(_trueFilm)
            _trueFilm = _trueFilm.Replace("ü", "u")

            If _trueFilm.Contains("imdb:") Or _trueFilm.Contains("imdb</em>:") Then
                Try
                    ' Text between the colon and the "<", minus the character just before "<";
                    ' e.g. "imdb: heat <" gives " heat". If the length comes out negative,
                    ' Substring throws and the catch tries FindUrl or a plain cut after the colon.
                    _trueFilm = _trueFilm.Substring(_trueFilm.IndexOf(":") + 1, (_trueFilm.IndexOf("<") - 1 - (_trueFilm.IndexOf(":") + 1)))
                Catch ex As Exception
                    If _trueFilm.Contains("<") Then
                        _trueFilm = FindUrl(_trueFilm, ":", ">", "<", "http", "", False, 0, 1, 3)
                    Else
                        _trueFilm = _trueFilm.Remove(0, (_trueFilm.IndexOf(":") + 1))
                    End If
                End Try
                _trueFilm = util.CleanName(_trueFilm)
            End If
            ' A title more than ten characters longer than the searched name is taken again, this
            ' time between the ">" after the first "http" and the next "<".
            If _trueFilm.Length > _searchFilm.Length + 10 Then
                _trueFilm = FindUrl(e, "http", ">", "<", "<span", "", False, 0, 1, 0)
            End If
            Try
                ' With "&quot" present, keeps the text from the last place the first word of the
                ' searched name occurs; e.g. searching "Heat wave" turns "&quot;heat wave&quot;"
                ' into "heat wave&quot;". Any exception leaves the title as it was.
                If _trueFilm.ToLower.Contains("&quot") Then
                    Dim word As String = _searchFilm.ToLower
                    Dim splittedWord As String() = word.Split(" "c)
                    _trueFilm = _trueFilm.ToLower.Substring(_trueFilm.LastIndexOf(splittedWord(0)), _trueFilm.Length - _trueFilm.LastIndexOf(splittedWord(0)))
                End If
                If _trueFilm.ToLower.Contains("&amp;") Then _trueFilm = _trueFilm.ToLower.Replace("&amp;", "&")
            Catch
            End Try
            Try
                ' Drops a trailing "(year)" part.
                If _trueFilm.Contains("(") Then _trueFilm = _trueFilm.Substring(0, _trueFilm.IndexOf("("))
            Catch ex As Exception
            End Try

            ' Keeps only letters, digits, space, "&", "_" and "."; that is why "&amp;" becomes
            ' "&" beforehand.
            _trueFilm = DigitFilm(_trueFilm)
            ' Runs of two or three spaces become one before both ends are trimmed.
            _trueFilm = _trueFilm.Replace("   ", " ")
            _trueFilm = _trueFilm.Replace("  ", " ")
            _trueFilm = _trueFilm.TrimEnd(" ")
            _trueFilm = _trueFilm.TrimStart(" ")
            ' When no "<" remains, IndexOf returns -1, Substring throws and the title stays as it
            ' is.
            If _trueFilm.Length > 40 Then
                Try
                    _trueFilm = _trueFilm.Substring(0, _trueFilm.IndexOf("<"))
                Catch ex As Exception
                End Try
            End If
            ' Filtered by the same rule as the title so both sides are compared on one character
            ' set.
            _searchFilm = DigitFilm(_searchFilm)
            If Not util.AreTheSame(_trueFilm, _searchFilm) Then
                ' In asynchronous mode the link is returned even when the names differ; only
                ' synchronous callers get "" on a mismatch.
                If _async Then Return imdpath
                imdpath = ""
            End If
            Return imdpath
        Catch ex As Exception
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Example: "Heat: Part 2!" gives "Heat Part 2"; an empty input returns "".
    ''' </summary>
    Private Function DigitFilm(ByVal e As String) As String
        Dim z As String = ""
        Dim b As Char
        For i As Integer = 0 To e.Length - 1 'replace
            b = e.Chars(i)
            If Char.IsLetterOrDigit(b) Or b = " " Or b = "&" Or b = "_" Or b = "." Then
                z += b
            End If
        Next
        Return z
    End Function

    ''' <summary>
    ''' Searches a lower-cased copy k but slices the original e, so the result keeps its case; f and
    ''' g must be lower case to match. It removes p + kdel characters starting at newstart, where p
    ''' is the first position of d. It then returns the text from l characters after the first f up
    ''' to the first g, left-trimmed, with trailing quotes and carriage returns removed. A missing
    ''' delimiter gives a negative index or length, and "" comes back.
    ''' </summary>
    Private Function FindUrl(ByVal e As String, ByVal d As String, ByVal f As String, ByVal g As String, ByVal m As String, _
                             ByVal t As String, ByVal x As Boolean, Optional ByVal newstart As Integer = 0, Optional ByVal l As Integer = 2, Optional ByVal kdel As Integer = 0) As String
        'newstart = 0 -> Default value
        Dim k As String
        Dim p As Integer
        Dim a As Integer
        Try
            k = e.ToLower
            p = k.IndexOf(d.ToLower)
            e = e.Remove(0 + newstart, p + kdel)
            k = k.Remove(0 + newstart, p + kdel)

            t = ""
            a = k.IndexOf(f) + l
            t += e.Substring(a, k.IndexOf(g) - a).TrimStart(" ")
            t = t.TrimEnd(ControlChars.Quote)
            t = t.TrimEnd(Chr(13))
            Return t
        Catch ex As Exception
            Return ""
        End Try
    End Function

#End Region
End Class
