' Fills in the missing details of one Film by searching a movie site for its title and scraping
' the page of the chosen result. FindFilmInNy builds the query from unfilm's name, and
' GetNyTimesList picks a result link with FindPath1 and rewrites searchUrl and trailerPath.
' GetNyTimesFilmInfo must run after it, because it scrapes the page fetched from that rewritten
' searchUrl. The Ny* helpers each cut the page at a label and write one field of unfilm. The film
' is always returned, complete or not, through mHandle to Mytop or to FindFilmInfo.NyAnswer, as
' _TopTen selects.
Imports System
Imports System.Collections
Imports System.Collections.Generic
Public Class FindInNyTimes

    Dim l_start_search As String
    Dim l_search As String
    Dim trailer_search As String
    Dim mySearch As String
    Dim searchUrl As String
    Dim trailerPath As String
    Dim Mvu As Utils
    Dim picsearch As String
    Dim g_plot As String
    Dim mygenre As String
    Dim imgvote As String
    Dim rating As String
    Dim talrirencountry As String
    Dim talrirentime As String
    Dim l_parentalpolicy As String
    Dim searchTitle As String
    Dim l_primdemask_list As String
    Dim myparental As String
    Dim foundYear As Int32
    Dim Year As Int32
    Dim searchName As String
    Dim unfilm As Film
    ''' <summary>
    ''' Selects the reply route and also forces the plot to be fetched in GetNyTimesFilmInfo.
    ''' </summary>
    Public _TopTen As Boolean
    Dim Mytop As TopTen
    Private FindFilmInfo As FindFilmInfo
    Private callbackArgs() As Object
    Private filmIndex As Int32

    Private Delegate Sub FilmCallback(ByVal ThreadIndex As Int32, ByVal TFilm As Film)

    Private mHandle As FilmCallback


    Public Sub FindFilmInNy()
        searchName = unfilm.Name

        searchTitle = unfilm.Name.Replace("&#34;", "")
        ' If a "#" is still left after the entity is removed, the raw name is used instead.
        If searchTitle.Contains("#") Then searchTitle = searchName
        ' A trailing article suffix is dropped: "Secreto, El" becomes "Secreto".
        If searchTitle.ToLower.Contains(", el") Then searchTitle = searchTitle.Substring(0, searchTitle.LastIndexOf(","))
        Try
        ' Year 0 tells FindPath1 to match titles without checking the year.
        If unfilm.Year = "" Then
            Year = 0
        Else
            ' A non-numeric year makes CInt throw, and the Catch below skips the search.
            Year = CInt(unfilm.Year)
        End If
        searchTitle = searchTitle.TrimEnd(" ")
        ' Spaces are replaced last so the " and " pattern still matches: "Pride and Prejudice"
        ' becomes "pride+%26+prejudice".
        searchTitle = searchTitle.Replace("&", "%26")
        searchTitle = searchTitle.Replace(" and ", " %26 ")
        searchTitle = searchTitle.Replace("'", "%27")
        searchTitle = searchTitle.ToLower.Replace(" ", "+")
        searchUrl = l_search & searchTitle & trailer_search
        Dim myUri As New Uri(searchUrl)
        If GetNyTimesList(Mvu.GetPageAsString(myUri, "Movies and People Results")) Then
            ' Built again from searchUrl because GetNyTimesList may have replaced it with the
            ' chosen result's address.
            Dim myUri1 As New Uri(searchUrl)
            GetNyTimesFilmInfo(Mvu.GetPageAsString(myUri1, "clipid=e"))
        End If
        Catch ex As Exception
        End Try


        ' Sits outside the Try, so the caller gets an answer even when the search or scraping
        ' failed.
        ReDim callbackArgs(1)

        callbackArgs(0) = filmIndex
        callbackArgs(1) = unfilm
        If _TopTen Then
            Mytop.Invoke(mHandle, callbackArgs)
        Else
            FindFilmInfo.NyAnswer(filmIndex, unfilm)
        End If

    End Sub

    Private Function GetNyTimesList(ByVal e As String) As Boolean
        If e.Contains("Movies and People Results") Then
            Try
                mySearch = ""
                Dim g_urlfilm As String = FindPath1(e)
                ' A link such as "/movie/123/Title/overview" gives the trailer path
                ' "/movie/123/Title/trailers".
                trailerPath = g_urlfilm.Substring(0, g_urlfilm.LastIndexOf("/") + 1) & "trailers"
                searchUrl = l_start_search & g_urlfilm
                Return True
            Catch ex As Exception
                Return False
            End Try
        Else

            ' NyTimesTitle returns True for any page without the results heading, so a page that
            ' is already a film page counts as success, with trailerPath cleared.
            If NyTimesTitle(e) = True Then
                trailerPath = ""
                Return True
            Else
                Return False
            End If
        End If
    End Function

    Private Function GetNyTimesFilmInfo(ByVal e As String) As Boolean
        Try
            ' Fields already set are kept, except the picture and rating, which are always read,
            ' and the plot and genre, which settings can force.
            If My.Settings.FindTrailer Then
                If trailerPath = "" Then trailerPath = GetNyTimesTrailer(e)
            End If
            NyPic(e)
            If My.Settings.FullPlot Or unfilm.Plot = "" Or _TopTen Then GetNyPlot(e)
            If unfilm.Cast = "" Then GetNyCast(e)
            If unfilm.Time = "" Then
                GetNyRunTime(e)
            End If
            If unfilm.Country = "" Then GetNyCountry(e)
            If My.Settings.SpecificGenre Or unfilm.Genre = "" Then
                GetNyGenre(e)
            End If
            GetNyRating(e)
            If unfilm.Year = "" Then GetNyYear(e)
            If My.Settings.FindTrailer Then
                If e.ToLower.Contains("clipid=e") Then
                    Dim l_clip = GetNyTimesTrailer(e)
                    If l_clip <> "" Then
                        ' l_clip already starts with "=" because GetNyTimesTrailer keeps it, so
                        ' none is added after the parameter name.
                        unfilm.TrailerLink = "http://www.totaleclips.com/Player/Bounce.aspx?eclipid" & l_clip & "&bitrateid=10&vendorid=225&title=In"
                    End If
                End If
            End If
            Return True

        Catch ex As Exception
            Return False
        End Try

    End Function

    Private Function NyTimesTitle(ByVal e As String) As Boolean
        Try
            If e.Contains("Movies and People Results") Then
                ' The markers are found case-insensitively, but only the lowercase word "title" is
                ' removed. The cleaned title passes if it contains searchName, ignoring case.
                Dim g_title As String = e.Substring(e.ToLower.IndexOf("title"), e.ToLower.IndexOf("/title") - e.ToLower.IndexOf("title"))
                g_title = g_title.Replace(":", "")
                g_title = g_title.Replace("'", "")
                g_title = g_title.Replace("title", "")
                g_title = g_title.Replace("<", "")
                g_title = g_title.Replace(">", "")
                g_title = g_title.Replace(".", "")
                g_title = g_title.Replace("-", "")
                g_title = g_title.Replace(" and ", " & ")
                g_title = g_title.Replace(",", "")

                If g_title.ToLower.Contains(searchName.ToLower) Then
                    Return True
                Else
                    Return False
                End If
            Else
                Return True
            End If
        Catch ex As Exception
            Return False
        End Try
    End Function

    Private Function FindPath1(ByVal e As String) As String
        Dim CrewIMDB As String = ""
        Dim equalyear As String = ""
        Dim l_match As String = ""
        Dim altmatched As String = ""
        Dim myvar2 As New SortedList(Of Integer, String)
        Dim myvar As New SortedList(Of Integer, String)

        Try
            ' Drops everything before the results heading, then everything up to just past the
            ' first ">movie" entry.
            e = e.Substring(e.IndexOf("Movies and People Results"), (e.Length - e.IndexOf("Movies and People Results")))

            e = e.Remove(0, e.IndexOf(">movie") + 1)

            For i1 = 1 To 30
                CrewIMDB = ParseString(e, "href=", "=", ">", "</a>", "", False, 0, 1)
                ' The text runs from ">" to ")", like "Title (1999". NyEpurTitle turns it into
                ' "Title 1999", so the last four characters give the year and the text before it
                ' gives the title.
                altmatched = ParseString(e, "href=", ">", ")", "<br>", "", False, 0, 1)
                altmatched = NyEpurTitle(altmatched)
                equalyear = Right(altmatched, 4)

                altmatched = altmatched.Substring(0, altmatched.IndexOf(equalyear) - 1)

                ' ParseString trims only the trailing quote from the href value, so the leading
                ' one is removed here.
                CrewIMDB = CrewIMDB.Trim(""""c)

                If altmatched.ToLower.Contains("the movie") Then
                    altmatched = altmatched.Substring(0, altmatched.ToLower.IndexOf("the movie"))
                    altmatched = altmatched.TrimEnd(" ")
                End If

                searchName = NyEpurTitle(searchName)


                If Not Year = 0 Then
                    ' Only the first matching entry is kept, and with a known Year the listed year
                    ' must match too.
                    If Mvu.AreTheSame(altmatched, searchName) And equalyear = Year.ToString And l_match = "" Then l_match = CrewIMDB
                Else
                    If Mvu.AreTheSame(altmatched, searchName) And l_match = "" Then l_match = CrewIMDB
                End If

                Try


                    ' Entries are keyed by year, so only the first entry per year is kept. A
                    ' non-numeric year makes CInt throw, and the entry is skipped.
                    If Not myvar2.ContainsKey(CInt(equalyear)) Then
                        myvar2.Add(CInt(equalyear), CrewIMDB)
                        myvar.Add(CInt(equalyear), altmatched)
                    End If
                Catch ex As Exception

                End Try

                altmatched = ""
                CrewIMDB = ""
                ' When no ">movie" is left, IndexOf gives -1, Remove(0, 0) leaves e unchanged, and
                ' the loop ends.
                If e = e.Remove(0, e.IndexOf(">movie") + 1) Then
                    Exit For
                End If
                e = e.Remove(0, e.IndexOf(">movie") + 1)

            Next

        Catch ex As Exception
        End Try


        Try

            If Not l_match = "" Then
                Return l_match
            Else

                ' The sorted lists run newest year first here, and the title is compared with the
                ' node selected in the main form's FilmView. If nothing matches, the newest entry
                ' is returned. With empty lists, Values(-1) throws from both paths, and
                ' GetNyTimesList returns False.
                For Q = (myvar.Count - 1) To 0 Step -1

                    If Mvu.AreTheSame(myvar.Values(Q).ToLower, My.Forms.Main.FilmView.SelectedNode.Text.ToLower) Then

                        Return myvar2.Values(Q)
                    End If
                Next

                Return myvar2.Values(myvar2.Count - 1)

            End If

        Catch ex2 As Exception
            Return myvar2.Values(myvar2.Count - 1)
        End Try

    End Function

    ''' <summary>
    ''' Keeps letters, digits, separator characters and "&amp;": "Ocean's Eleven (2001" becomes
    ''' "Oceans Eleven 2001".
    ''' </summary>
    Private Function NyEpurTitle(ByVal e1 As String) As String
        Dim c_TitleEpur As String = ""
        For Each Lettre As Char In e1
            If Char.IsLetterOrDigit(Lettre) Or Char.IsSeparator(Lettre) Or Lettre = "&" Then
                c_TitleEpur = c_TitleEpur & Lettre
            End If
        Next

        Return c_TitleEpur
    End Function

    Private Function ParseString(ByVal e1 As String, ByVal e2 As String, ByVal e3 As String, ByVal e4 As String, ByVal e5 As String, ByVal e6 As String, ByVal e7 As Boolean, Optional ByVal intStart As Integer = 0, Optional ByVal oIndAjout As Integer = 2, Optional ByVal intzero As Integer = 0) As String
        Dim l_ResultParseString As String
        Try
            Dim c_CheckLower As String = e1.ToLower
            Dim DstartIndex As Integer = c_CheckLower.IndexOf(e2.ToLower)
            e1 = e1.Remove(0 + intStart, DstartIndex + intzero)
            c_CheckLower = c_CheckLower.Remove(0 + intStart, DstartIndex + intzero)
            l_ResultParseString = ""
            Dim l_index As Integer = c_CheckLower.IndexOf(e3) + oIndAjout
            l_ResultParseString = l_ResultParseString & e1.Substring(l_index, c_CheckLower.IndexOf(e4) - l_index).TrimStart(" ")
            l_ResultParseString = l_ResultParseString.TrimEnd(""""c)
            l_ResultParseString = l_ResultParseString.TrimEnd(Chr(13))
            Return l_ResultParseString
        Catch ex As Exception
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Starts at the "What's This?" label and takes the src value through the first ".jpg", then
    ''' narrows it to begin at "http". Only links ending in ".jpg" and containing "/images" are
    ''' accepted. On rejection, unfilm.Pic is left unchanged.
    ''' </summary>
    Private Function NyPic(ByVal e As String) As Boolean
        Try
            e = e.Remove(0, e.IndexOf("What's This?"))
            picsearch = e.Substring(e.IndexOf("src=") + 4, e.IndexOf(".jpg") + 4 - (e.IndexOf("src=") + 4))
            picsearch = picsearch.TrimEnd(""""c)
            picsearch = picsearch.TrimStart(""""c)
            picsearch = picsearch.TrimEnd(Chr(13))
            Try
                picsearch = picsearch.Substring(picsearch.IndexOf("http"), picsearch.IndexOf(".jpg") + 4 - picsearch.IndexOf("http"))
            Catch ex As Exception
            End Try
            If picsearch.EndsWith(".jpg") AndAlso picsearch.Contains("/images") Then

            Else
                picsearch = ""
                Return False
            End If
            unfilm.Pic = picsearch.Replace("""", "")

            Return True

        Catch ex1 As Exception
            unfilm.Pic = ""
            Return False
        End Try

    End Function

    Private Sub GetNyPlot(ByVal e As String)
        Try
            Try
                ' A missing ">review summary" gives Remove a count of -1, which throws, so the
                ' "plot description" label is tried next.
                e = e.Remove(0, e.ToLower.IndexOf(">review summary"))
            Catch ex As Exception
                e = e.Remove(0, e.ToLower.IndexOf("plot description"))
            End Try

            g_plot = e.Substring(e.IndexOf(""">") + 2, e.IndexOf("</p") - (e.IndexOf(""">") + 2))
            g_plot = g_plot.Replace("</a>", "")

            ' Removes up to 50 "<a…>" opening tags. The loop stops as soon as a removal throws,
            ' for example when no "<a" is left.
            For k = 1 To 50

                Try
                    g_plot = g_plot.Remove(g_plot.IndexOf("<a"), g_plot.IndexOf(">") + 1 - g_plot.IndexOf("<a"))

                Catch ex As Exception
                    Exit For
                End Try

            Next

            g_plot = g_plot.Replace("ג€" & ChrW(&H9C), "")
            g_plot = g_plot.Replace(",ג€" & ChrW(&H9D), "")
            g_plot = g_plot.Replace("ג€" & ChrW(&H9D), "")
            g_plot = g_plot.Replace("ג€", "")
            g_plot = g_plot.Replace("</a>", "")
            g_plot = g_plot.Replace("The New York Times", "")
            g_plot = g_plot.Replace("the new york times", "")
            g_plot = g_plot.Replace("(", "")
            g_plot = g_plot.Replace(")", "")
            g_plot = g_plot.Replace("&#38", "&")
            g_plot = g_plot.Replace("&#34;", "")
            g_plot = g_plot.Replace("&#151;", "")
            g_plot = g_plot.Replace("&#146", "'")
            g_plot = g_plot.Replace("&#147", "")
            g_plot = g_plot.Replace("&#148", "")
            g_plot = g_plot.Replace(">", "")
            g_plot = g_plot.Replace(";", "")
            g_plot = g_plot.Replace(Chr(148), "")
            ' ToLower runs before the replacement, so the stored plot is all lowercase.
            g_plot = g_plot.ToLower.Replace("™", "")
            Try
                ' Cuts at the first "~". Without one, Substring(0, -1) throws and the whole text
                ' is kept.
                g_plot = g_plot.Substring(0, g_plot.IndexOf("~"))

            Catch ex As Exception
            End Try

            If g_plot.ToLower.Contains("javascript") Then
                g_plot = ""
            End If
            unfilm.Plot = g_plot
        Catch ex1 As Exception
            unfilm.Plot = ""
        End Try
    End Sub

    Private Sub GetNyCast(ByVal e As String)
        Try
            Dim l_cast As String = ""
            Dim l_list As String = ""
            ' Reads up to three linked names after "cast:", keeps only names under 20 characters
            ' and ends each with CR LF. Any failure clears the whole cast, including names already
            ' read.
            e = e.Remove(0, e.ToLower.IndexOf("cast:"))
            For r = 1 To 3

                l_list = e.Substring(e.IndexOf(">") + 1, e.IndexOf("</a>") - (e.IndexOf(">") + 1))
                l_list = l_list.Substring(l_list.IndexOf(">") + 1, l_list.Length - (l_list.IndexOf(">") + 1))
                l_list = l_list.Replace("</a>", "")
                If l_list.Length < 20 Then
                    l_cast = l_cast & l_list & Chr(13) & Chr(10)
                End If
                e = e.Remove(0, e.IndexOf("</a>") + 4)

            Next
            unfilm.Cast = l_cast
        Catch ex As Exception
            unfilm.Cast = ""
        End Try
    End Sub

    Private Function GetNyTimesTrailer(ByVal e As String) As String

        Try
            e = e.Remove(0, e.ToLower.IndexOf("clipid=e"))

            ' Returns the text from the "=" up to the first "&". "clipid=e12345&…" yields
            ' "=e12345".
            Dim l_TrailerLink As String = e.Substring(e.IndexOf("="), e.IndexOf("&") - e.IndexOf("="))
            Return l_TrailerLink
        Catch ex As Exception
            Return ""
        End Try
    End Function

    Private Sub GetNyCountry(ByVal e As String)
        Try

            e = e.Remove(0, e.IndexOf("Country"))
            ' "Country:</b> USA<br>" is cut to "> USA<br>", and the text between ">" and the next
            ' "<" gives "USA".
            talrirencountry = ParseString(e, ">", ">", "<", "<br>", "", False, 0, 1)
            unfilm.Country = talrirencountry

        Catch ex As Exception
            unfilm.Country = ""
        End Try
    End Sub

    Private Sub GetNyRunTime(ByVal e As String)
        Try

            e = e.Remove(0, e.IndexOf("Running Time"))

            ' Reads three characters after the first ">" following the label. CInt turns "98 "
            ' into "98", and non-numeric text throws, which clears Time.
            talrirentime = e.Substring(e.IndexOf(">") + 1, 3)
            talrirentime = CInt(talrirentime).ToString
            unfilm.Time = talrirentime
        Catch ex As Exception
            unfilm.Time = ""
        End Try
    End Sub

    Private Sub GetNyGenre(ByVal e As String)
        Try
            e = e.Remove(0, e.IndexOf("Genre:"))

            ' Only the first genre is kept: "Comedy/Drama, Romance" becomes "Comedy".
            mygenre = ParseString(e, ">", ">", "<", "<br>", "", False, 0, 1)
            If mygenre.Contains("/") Then
                mygenre = mygenre.Substring(0, mygenre.IndexOf("/"))
            End If
            If mygenre.Contains(",") Then
                mygenre = mygenre.Substring(0, mygenre.IndexOf(","))
            End If
            unfilm.Genre = mygenre

        Catch ex As Exception

            unfilm.Genre = ""
        End Try
    End Sub

    Private Sub GetNyYear(ByVal e As String)
        Try

            Dim l_yearn As String
            Try
                e = e.Substring(e.ToLower.IndexOf("""title"))
                ' Reads four characters after the first "(" past the quoted title. Assigning the
                ' text to the Int32 field converts it, and a failure is ignored.
                foundYear = e.Substring(e.ToLower.IndexOf("(") + 1, 4)
            Catch ex As Exception
            End Try
            If foundYear = 0 Then
                e = e.Remove(0, e.IndexOf("Release Date"))
                ' intzero 3 also cuts the "</" after the colon, so the first "<" left follows the
                ' year. "Release Date:</b> Dec 25, 1998<br>" yields "1998".
                l_yearn = ParseString(e, ":", ",", "<", "<br>", "", False, 0, 1, 3)
                foundYear = l_yearn
            End If

            unfilm.Year = foundYear.ToString
        Catch ex As Exception
            unfilm.Year = ""
        End Try
    End Sub

    Private Sub GetNyRating(ByVal e As String)
        Try
            e = e.Remove(0, e.IndexOf("Rating:"))
            ' Drops the first "<" and reads from the next ">" to the next "<". "Rating:<span>PG-13
            ' (for language</span>" gives "PG-13 (for language", which becomes "PG-13 (for
            ' language)".
            myparental = ParseString(e, "<", ">", "<", "span", "", False, 0, 1, 1)
            myparental = myparental.Replace(Chr(13) & Chr(10), "")
            myparental = myparental.TrimEnd(" ", Chr(13), Chr(13))
            myparental = myparental.Trim(Chr(10))
            myparental = myparental & ")"
            ' Values over 55 characters are discarded. The added ")" is removed when there is no
            ' "(", so "R" stays "R". An empty result or any exception leaves Parental unchanged.
            If myparental.Length > 55 Then myparental = ""
            If Not myparental.Contains("(") Then myparental = myparental.TrimEnd(")")
            If myparental <> "" Then
                unfilm.Parental = myparental
            End If

        Catch ex As Exception

        End Try

    End Sub



End Class
