''' <summary>
''' Reads a fixed top-ten web page and writes film names into a list supplied by the caller.
''' FindNewFilms fetches the page and passes it to TopTen, which takes the page title's text after
''' its last colon as the list title and then walks the links marked target="new" to pull out eleven
''' names. The list is shared by reference through aMovies, so names land in the caller's Film
''' objects, and the title goes back through the ByRef sTitle argument.
''' </summary>
Public Class FindTopTen


#Region "Init"

    ''' <summary>
    ''' Fixed address of the listing page fetched by FindNewFilms.
    ''' </summary>
    Dim AzIMDBsearchURL As String = "http://www.the-movie-times.com/thrsdir/TopTen.mv"

    Dim Utils As New TalriRen.Utils
    Dim sBase As String
    Dim sTail As String
    Dim sUtfTail As String
    Dim sTitle As String
    Dim sSearchName As String
    Dim sStart As String
    Dim aStart As String
    Dim sYears As String
    Dim sResult As String
    Dim sResultPage As String
    Dim sResultPic As String
    Dim sResultLink As String
    Dim sLine As Integer
    Dim aMovies As System.Collections.ArrayList
    Dim sFile As String

#End Region

    ''' <summary>
    ''' Returns TopTen's success flag; sTitle is overwritten with the title TopTen stored in sFile,
    ''' even when parsing fails part way.
    ''' </summary>
    Friend Function FindNewFilms(ByRef FilmsArray As System.Collections.ArrayList, ByRef sTitle As String) As Boolean
        aMovies = FilmsArray
        sFile = sTitle

        Dim sPage As String
        Dim sSearchUrl As Uri = New Uri(AzIMDBsearchURL)
        sPage = Utils.GetPageAsString(sSearchUrl, "</html>")

        FindNewFilms = TopTen(sPage)
        sTitle = sFile
    End Function

    Private Function TopTen(ByVal sPage As String) As Boolean
        Try

            Dim sPage1 As String

            ' With tokenpos, add and tokenlen all 1, "ab<title>X: Y</title>" is cut to "aitle>X:
            ' Y</title>" and the text between ">" and "<" gives "X: Y".
            sPage1 = FindNext(sPage, "<title>", ">", "<", "/title", "", False, 1, 1, 1)
            sPage1 = sPage1.TrimEnd(CChar(" "))
            ' Keeps what follows the last colon, so "X: Y" gives " Y"; with no colon the whole
            ' title is kept.
            sPage1 = sPage1.Substring((sPage1.LastIndexOf(":")) + 1, sPage1.Length - (sPage1.LastIndexOf(":") + 1))
            sFile = sPage1

            ' Drops everything before "update this"; if it is absent, Remove throws and TopTen
            ' returns False.
            sPage = sPage.Remove(0, sPage.IndexOf("update this"))

            Dim i As Integer
            ' Fills aMovies(1) through aMovies(11), so the list needs at least twelve entries;
            ' entry 0 is never written.
            For i = 1 To 11
                sPage1 = ""
                ' Takes the text between the first ">" and "<" after the next target="new", e.g.
                ' target="new">Film</a> gives "Film".
                sPage1 = FindNext(sPage, "target=""new""", ">", "<", "</FONT>", "", False, 0, 1, 0)
                sPage1 = sPage1.TrimEnd(CChar(" "))
                sPage1 = sPage1.Replace(Chr(13) & Chr(10), "")
                sPage1 = sPage1.Replace(Chr(10), "")


                CType(aMovies(i), TalriRen.Film).Name = sPage1
                ' Cuts 10 characters into the current marker so the next IndexOf finds the
                ' following link.
                sPage = sPage.Remove(0, sPage.IndexOf("target=""new""") + 10)
            Next

            TopTen = True
        Catch ex As Exception
            ' Names and the title assigned before the exception stay in place.
            TopTen = False
        End Try
    End Function

    ''' <summary>
    ''' Same extraction routine as in FindTop10ImdbMulti; TopTen only uses its single-value mode,
    ''' with gj False.
    ''' </summary>
    Private Function FindNext(ByVal input As String, ByVal StartIndStr As String, _
                        ByVal SIndexEndStr As String, ByVal LastIndexStr As String, _
                        ByVal EindIndexStr As String, ByVal J As String, _
                        ByVal gj As Boolean, Optional ByVal tokenpos As Integer = 0, Optional ByVal add As Integer = 2, Optional ByVal tokenlen As Integer = 0) As String

        ' In input tekst wordt de waarde gezocht, tussen de startindicator en eindindicator.

        Try
            Dim pageToLower As String, startTokenpos As Integer

            pageToLower = input.ToLower

            startTokenpos = pageToLower.IndexOf(StartIndStr.ToLower)
            ' tokenpos sets where the cut starts and tokenlen extends it past the marker's first
            ' characters.
            input = input.Remove(0 + tokenpos, startTokenpos + tokenlen)
            pageToLower = pageToLower.Remove(0 + tokenpos, startTokenpos + tokenlen)

            If StartIndStr = "starbar static" Then
                startTokenpos = pageToLower.IndexOf("rating:")
                input = input.Remove(0, startTokenpos + 10)
                pageToLower = pageToLower.Remove(0, startTokenpos + 10)
            End If
            Dim sFound As String = ""
            Dim tmp As Integer

            If gj Then
                While pageToLower.IndexOf(SIndexEndStr) < pageToLower.IndexOf(EindIndexStr)
                    Dim startEind As Integer = pageToLower.IndexOf(SIndexEndStr) + add
                    sFound &= input.Substring(startEind, pageToLower.IndexOf(LastIndexStr) - startEind)
                    tmp = pageToLower.IndexOf(LastIndexStr) + 3
                    input = input.Remove(0, tmp)
                    pageToLower = pageToLower.Remove(0, tmp)

                    If J = "Genre : " And sFound.Contains("more") = False And pageToLower.StartsWith(">") = False Then
                        sFound &= "/"
                    Else
                        If sFound.Contains("more") = True Then
                            sFound = sFound.Replace("/more", "")
                            Exit While
                        End If
                        Exit While
                    End If
                End While

            Else
                Dim startEind As Integer = pageToLower.IndexOf(SIndexEndStr) + add
                sFound &= input.Substring(startEind, pageToLower.IndexOf(LastIndexStr) - startEind).TrimStart(CChar(" "))
            End If
            sFound = sFound.TrimEnd(CChar(""""))
            sFound = sFound.TrimEnd(CChar(Chr(13)))
            If tokenpos = 8 Then
                If sFound.IndexOf(".jpg") + 4 <> sFound.Length Then
                    sFound = sFound.Substring(0, sFound.IndexOf(".jpg") + 4)
                End If
            End If
            Return sFound
        Catch ex As Exception
            Return ""
        End Try
    End Function

End Class
