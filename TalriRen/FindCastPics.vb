Public Class FindCastPics

    Private ateamsCast As ArrayList
    Private fullUrl_ As String
    Private imdbUrl_ As String
    Private imdbUrlLV_ As String
    Private googleUrlLV_ As String
    Dim objUtils As Utils
    Private castPicturePath As String
    Private ThreadIndex As Integer
    Private myFindFilmInfo As FindFilmInfo
    Private CastCompleted As ThreadCallback
    Private LocalTFilms As Film

    Public Sub FindCast()
        Try
            Dim sCastList() As String
            If LocalTFilms.Cast.Contains(" -") Then
                Dim task() As String = LocalTFilms.Cast.Split(New String() {vbCrLf, vbCr, vbLf}, StringSplitOptions.None)
                ' The cast is split on line breaks. Up to the first three lines are used, each cut
                ' before " -" where it has one.
                Dim n As Integer = Math.Min(3, task.Length)
                ReDim sCastList(n - 1)
                For k As Integer = 0 To n - 1
                    sCastList(k) = If(task(k).Contains(" -"), task(k).Substring(0, task(k).IndexOf(" -")), task(k))
                Next
            Else
                sCastList = LocalTFilms.Cast.Split(New String() {vbCrLf, vbCr, vbLf}, StringSplitOptions.None)
            End If

            For Each actor As String In sCastList
                Try
                    fullUrl_ = FindImdbUrl(actor)
                    If String.IsNullOrEmpty(fullUrl_) Then
                        ateamsCast.Add("")
                        Continue For
                    End If
                    fullUrl_ = "http://www.imdb.com" & fullUrl_
                    Dim imdbUri As New Uri(fullUrl_)
                    ' A page without "headshot" adds an empty entry. An actor whose lookup throws
                    ' also adds an empty entry, so CastResults stays in step with the cast list.
                    If Not ReadImdbFile(objUtils.GetPageAsString(imdbUri, "</html>")) Then ateamsCast.Add("")
                Catch ex As Exception
                    ateamsCast.Add("")
                End Try
            Next
        Catch
            ateamsCast.Add("")
            ateamsCast.Add("")
            ateamsCast.Add("")
        End Try
        LocalTFilms.CastResults = ateamsCast
        myFindFilmInfo.ImdbAnswer(ThreadIndex, LocalTFilms)
    End Sub

    Private Function FindImdbUrl(ByVal actorName As String) As String
        fullUrl_ = imdbUrl_ + actorName + imdbUrlLV_
        Dim imdbUri As New Uri(fullUrl_)
        If Not ParseSearchResult(objUtils.GetPageAsString(imdbUri, "</html>")) Then
            Return ""
        End If
        ' Holds the person link found by the search, not a picture. It is "" when the search page
        ' has no IMDb address.
        Return castPicturePath
    End Function

    Private Function ReadImdbFile(ByVal value As String) As Boolean
        If value.ToLower.Contains("headshot") Then
            ' Starting 4 past src=" keeps the opening quote, which the Replace below drops. The
            ' path ends after its first .jpg or .gif and is otherwise emptied.
            Dim picturePath As String = ParseHtmlString(value, "headshot", "src=""", "width", "height", "", False, 0, 4)
            If picturePath.Contains(".jpg") Then
                picturePath = picturePath.Substring(0, picturePath.IndexOf(".jpg") + 4)
            ElseIf picturePath.Contains(".gif") Then
                picturePath = picturePath.Substring(0, picturePath.IndexOf(".gif") + 4)
            Else
                picturePath = ""
            End If
            picturePath = picturePath.Replace(ControlChars.Quote, "")
            ateamsCast.Add(picturePath)
            Return True
        End If
        Return False
    End Function

    Private Function ParseSearchResult(ByVal value As String) As Boolean
        If value.Contains("http://www.imdb.com") Then
            Try
                googleUrlLV_ = ""
                castPicturePath = GetFilmLink(value)
                Return True
            Catch ex As Exception
                Return False
            End Try
        Else
            Return False
        End If
    End Function

    Private Function GetFilmLink(ByRef value As String) As String
        Try
            value = value.Remove(0, value.IndexOf("http://www.imdb.com"))
            ' Yields the relative link starting at "/n". A link ending in maindetails is cut
            ' before that word, e.g. "/name/nm1/maindetails" becomes "/name/nm1/".
            Dim sr1 As String = ParseHtmlString(value, "http://www.imdb.com", "/n", "/" & ControlChars.Quote, "<b>", "", False, 0, 0)
            If sr1.Contains("maindetails") Then
                sr1 = ParseHtmlString(value, "http://www.imdb.com", "/n", "maindetails", "<b>", "", False, 0, 0)
            End If
            Return sr1
        Catch ex As Exception
        End Try
        Return ""
    End Function

    Private Delegate Sub ThreadCallback(ByVal ThreadIndex As Integer, ByVal TFilms As Film)

    ''' <summary>
    ''' Searching runs on a lower-case copy, so sB and sC must be lower case. Text is cut from the
    ''' original to keep its case. A missing sA, or no sC after sB, makes the result "".
    ''' </summary>
    Private Function ParseHtmlString(ByVal actualRes As String, ByVal sA As String, ByVal sB As String, ByVal sC As String, ByVal sD As String, ByVal sE As String, ByVal sF As Boolean, Optional ByVal addLeft As Integer = 0, Optional ByVal addLeft2 As Integer = 2, Optional ByVal x As Integer = 0) As String
        Try
            'Shorten text to search code
            Dim temp As String = actualRes.ToLower
            Dim yyy As Integer = temp.IndexOf(sA.ToLower)
            'Discart search code fromm actual result
            actualRes = actualRes.Remove(0 + addLeft, yyy + x)
            temp = temp.Remove(0 + addLeft, yyy + x)
            Dim result As String = ""
            Dim i As Integer

            'Find the beginning of the string and add addLeft2 character in order to avoid the beginning symbols
            'Find the end of the string which is closing with sC, not including the last sC character string
            i = (temp.IndexOf(sB) + addLeft2)
            result += actualRes.Substring(i, (temp.IndexOf(sC, i)) - i).TrimStart(" "c)

            'Cut rest
            result = result.TrimEnd(CType(ControlChars.Quote, Char))
            result = result.TrimEnd(CType(vbCrLf, Char))
            Return result
        Catch ex As Exception
            Return ""
        End Try
    End Function
End Class
