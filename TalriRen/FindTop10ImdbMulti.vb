' Looks up one film's details on IMDb and hands the filled-in film back to the TopTen form.
' FindImdbMulti either loads a known title page or builds a search URL, ParseSearchResult picks a
' result and sets ImdbPath, and ParseFilmDetails copies rating, year, runtime, cast and other
' fields from the title page into CurrentFilm. The methods share state through fields: CurrentFilm
' is filled in place, and PageSource carries the fetched page from one step to the next.
' TopTenForm, DoneCallback, CurrentFilm, SourceFilm and the two URL fields are all used by
' FindImdbMulti, which ends by invoking DoneCallback on the form's thread.
Imports System.Windows.Forms
Public Class FindTop10ImdbMulti

#Region "Init"

    Private TopTenForm As TalriRen.TopTen
    ''' <summary>
    ''' Argument array for Control.Invoke, resized to two slots (film index, film) each time a
    ''' lookup finishes.
    ''' </summary>
    Private InvokeArgs() As Object
    Private FilmIndex As Integer

    ''' <summary>
    ''' Completion callback signature: the film's position in the list and the finished film.
    ''' </summary>
    Private Delegate Sub FilmCallback(ByVal ThreadIndex As Integer, ByVal TFilm As Film)
    Private DoneCallback As FilmCallback 'to call back
    Private FilmYear As Integer
    Private FilmTitle As String

    Dim SearchUri As Uri
    Dim PageUtils As New TalriRen.Utils

    Dim PageSource As String
    Dim ImdbBaseUrl As String
    Dim ImdbSearchUrl As String
    Dim ParseUtils As New TalriRen.FindUtils
    Dim CurrentFilm As Film
    ''' <summary>
    ''' Supplies ImdbPath and TrailerLink, which overwrite CurrentFilm's at the end of
    ''' FindImdbMulti.
    ''' </summary>
    Dim SourceFilm As Film


#End Region

    Public Sub FindImdbMulti()

        Dim FindTitle As String = CurrentFilm.Name

        ' A path that already points at a /title page skips the search and is fetched and parsed
        ' directly.
        If Not CurrentFilm.ImdbPath = "" And CurrentFilm.ImdbPath.Contains("/title") Then

            SearchUri = New Uri(CurrentFilm.ImdbPath)
            PageSource = PageUtils.GetPageAsString(SearchUri, "User Rating:")
            ParseFilmDetails(PageSource)
            Application.DoEvents()
        Else

            ' Builds the query text, e.g. "Tom & Jerry II " becomes "Tom & Jerry II", then "tom
            ' %26 jerry ii" (no " ii " match once the trailing space is gone), then
            ' "tom%20%26%20jerry%20ii".
            FindTitle = FindTitle.TrimEnd(CChar(" "))

            If FindTitle.Contains("&") Then FindTitle = FindTitle.Replace("&", "%26")
            FindTitle = FindTitle.ToLower.Replace(" ii ", " 2 ")
            FindTitle = FindTitle.Replace(" ", "%20")

            SearchUri = New Uri(ImdbSearchUrl & FindTitle)

            ' Stays 0 when no year is set; if the comparison with an empty string throws, the
            ' catch repeats the test against zero.
            Dim yearIndex As Integer = 0

            Try
                If Not FilmYear = "" Then yearIndex = FilmYear

            Catch ex As Exception
                If Not FilmYear = 0 Then yearIndex = FilmYear
            End Try

            ParseSearchResult(PageUtils.GetPageAsString(SearchUri, "Displaying"), CInt(yearIndex))

            ' Only a path found by ParseSearchResult triggers a second fetch; otherwise PageSource
            ' keeps what ParseSearchResult left, which is empty after a failed list match.
            If Not CurrentFilm.ImdbPath = "" Then
                Dim NewUri As Uri = New Uri(CurrentFilm.ImdbPath)
                PageSource = PageUtils.GetPageAsString(NewUri, "User Rating:")
            End If

            ParseFilmDetails(PageSource)
        End If

        ' Runs on both branches, so SourceFilm's path and trailer link replace whatever the lookup
        ' found.
        CurrentFilm.ImdbPath = SourceFilm.ImdbPath
        CurrentFilm.TrailerLink = SourceFilm.TrailerLink
        ReDim InvokeArgs(1)
        InvokeArgs(0) = CObj(FilmIndex)
        InvokeArgs(1) = CObj(CurrentFilm)
        ' Control.Invoke runs DoneCallback on the form's UI thread and blocks until it returns.
        TopTenForm.Invoke(DoneCallback, InvokeArgs)
    End Sub


    Private Function ParseSearchResult(ByVal sPage As String, ByVal iYear As Integer) As Boolean

        ' A non-empty path without "/tt" is treated as an index page: its first "/tt" link, up to
        ' the closing quote, becomes base URL + "/title" + that link, and the search page passed
        ' in is ignored.
        If CurrentFilm.ImdbPath.Contains("/tt") = False And Not CurrentFilm.ImdbPath = "" Then
            Dim indexUrl As Uri = New Uri(CurrentFilm.ImdbPath)
            PageSource = PageUtils.GetPageAsString(indexUrl, "</html>")
            Dim IMDBTitlePage As String = FindNext(PageSource, "/tt", "/tt", Chr(34), "", "", False, 0, 0, 0)

            If Not IMDBTitlePage = "" Then
                CurrentFilm.ImdbPath = ImdbBaseUrl & "/title" & IMDBTitlePage

                indexUrl = New Uri(CurrentFilm.ImdbPath)
                PageSource = PageUtils.GetPageAsString(indexUrl, "</html>")
                Return True
            End If
        End If

        ' A results list: FindFilm picks a link using the film name and year; an empty answer
        ' clears ImdbPath and PageSource stays empty.
        If sPage.Contains("Displaying") Then
            Try

                PageSource = ""
                Dim sFilmUrl As String = ParseUtils.FindFilm(sPage, CurrentFilm.Name, iYear)

                If sFilmUrl = "" Then
                    CurrentFilm.ImdbPath = ""
                Else
                    CurrentFilm.ImdbPath = ImdbBaseUrl & sFilmUrl
                End If

            Catch ex As Exception
                ' Any parsing exception flags the picture and reports failure, with ImdbPath left
                ' as it was.
                MarkNoPicture()
                Return False
            End Try

        Else
            ' The search landed directly on a film page, so it is kept as PageSource for
            ' ParseFilmDetails.
            If sPage.ToLower.Contains("<title>") And sPage.ToLower.Contains("displaying") = False Then PageSource = sPage
        End If
        Return True
    End Function

    Private Sub ParseFilmDetails(ByVal sPage As String)

        ' Only pages containing "User Rating:" are parsed; any exception is swallowed, leaving the
        ' fields set so far.
        Try
            If sPage.Contains("User Rating:") Then


                Dim sPageToParse As String = sPage

                CurrentFilm.UserRating = ParseUtils.FindUserRating(sPage)
                CurrentFilm.Year = (ParseUtils.FindYear(sPage))
                CurrentFilm.Parental = ParseUtils.FindParental(sPage)
                CurrentFilm.Time = ParseUtils.FindRuntime(sPage)
                CurrentFilm.Pic = ParseUtils.FindPicPath(sPage)
                CurrentFilm.Usrcom = ParseUtils.FindUserComment(sPage)
                CurrentFilm.Director = ParseUtils.FindDirector(sPage)
                CurrentFilm.Director = PageUtils.CleanName(CurrentFilm.Director)
                CurrentFilm.Genre = ParseUtils.FindGenre(sPage)
                CurrentFilm.Plot = ParseUtils.FindImdbPlot(sPage)

                ' Plots under 15 characters are dropped as empty.
                If CurrentFilm.Plot.Length < 15 Then CurrentFilm.Plot = ""

                CurrentFilm.Gold = ParseUtils.FindGoldStars(CurrentFilm.UserRating)
                ' A cast already on the film is kept; otherwise it is read from the page.
                CurrentFilm.Cast = IIf(CurrentFilm.Cast = "", ParseUtils.FindCast(sPage), CurrentFilm.Cast)
            End If
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Returns the text between SIndexEndStr (offset by add) and LastIndexStr after the first
    ''' StartIndStr, or "" on any exception such as a missing marker.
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
            ' tokenpos and tokenlen shift the cut: with both 0, everything before StartIndStr is
            ' removed.
            input = input.Remove(0 + tokenpos, startTokenpos + tokenlen)
            pageToLower = pageToLower.Remove(0 + tokenpos, startTokenpos + tokenlen)

            ' For this marker the text is cut further, to 10 characters past "rating:".
            If StartIndStr = "starbar static" Then
                startTokenpos = pageToLower.IndexOf("rating:")
                input = input.Remove(0, startTokenpos + 10)
                pageToLower = pageToLower.Remove(0, startTokenpos + 10)
            End If
            Dim sFound As String = ""
            Dim tmp As Integer

            ' Multi-value mode collects segments while SIndexEndStr precedes EindIndexStr; for
            ' "Genre : " segments are joined with "/" until "more" appears, and "/more" is then
            ' removed.
            If gj Then
                While pageToLower.IndexOf(SIndexEndStr) < pageToLower.IndexOf(EindIndexStr)
                    Dim startEind As Integer = pageToLower.IndexOf(SIndexEndStr) + add
                    sFound &= input.Substring(startEind, pageToLower.IndexOf(LastIndexStr) - startEind)
                    ' Skips 3 characters past LastIndexStr so the next pass starts after the
                    ' previous segment.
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
            ' With tokenpos 8 the result is cut just after its first ".jpg".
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

    Private Sub MarkNoPicture()
        ' Marks the film's picture with the "niet" value.
        CurrentFilm.Pic = "niet"
    End Sub

End Class
