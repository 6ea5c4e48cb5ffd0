' Looks up one film on Yahoo and copies its rating, poster address, critics and users grades, box
' office and, if enabled, plot into MovieTemp. FindFilmInYahoo first runs a general search; if the
' results hold a "top matching movie" block, GetResultUrlWithYear picks a result link, otherwise a
' movies search runs and GetMovieSearchResult picks one. Either way the chosen address lands in
' the shared field YahooSearchName2, whose page is downloaded and handed to CncYahooSearch, and
' YahooPlot later turns it into a details address. All parsing is substring slicing through
' ToStringBetween, and exceptions are swallowed so a failed step just leaves fields empty.
' MovieTemp, ThreadIndex, FindFilmInfo, Utils and the address prefixes are read but not set here,
' so they must hold values before FindFilmInYahoo runs.
Imports System.Timers

Public Class FindYahoo

  ''' <summary>
  ''' Prefix of the general search address; the plus-joined title is appended to it.
  ''' </summary>
  Dim YahooSearch As String
  ''' <summary>
  ''' Prefix of the movies search address; the cleaned title, an optional "+year" and YahooSearch2
  ''' follow it.
  ''' </summary>
  Dim MoviesYahoo As String
  Dim YahooSearch2 As String
  Dim Html As String
  Dim YahooAddress As String
  Dim Utils As Utils

  Dim MovieNameClean As String
  ''' <summary>
  ''' Starts as the raw title; GetMovieSearchResult uses it as a length limit and translation
  ''' anchor, then overwrites it with its filtered form.
  ''' </summary>
  Dim YahooSearchName1 As String
  Dim YahooNames As String

  ''' <summary>
  ''' Address of the chosen film page; the search functions set it as a side effect and it is the
  ''' page every scraper reads.
  ''' </summary>
  Dim YahooSearchName2 As String
  Dim NameYahoo As String
  ''' <summary>
  ''' Poster address copied to MovieTemp.YahooPic; reset per search, so YahooPic is empty when no
  ''' poster lookup runs.
  ''' </summary>
  Dim YahooPageLink As String
  Dim PicYahoo As String
  Dim YahooMovieName As String
  Dim YahooSearch1 As String
  Dim ResultName As String

  ''' <summary>
  ''' Wanted release year; 0 switches year matching to the "recent years" rule in
  ''' GetResultUrlWithYear.
  ''' </summary>
  Dim SearchYear As Integer
  Dim ResultYear As ArrayList

  Dim MovieTemp As Film
  Dim FindFilmInfo As FindFilmInfo
  Dim Param() As Object
  Dim ThreadIndex As Integer

  Private Delegate Sub FilmCallback(ByVal ThreadIndex As Integer, ByVal TFilms As Film)
  Dim DownloadCallback As FilmCallback

  Dim FindMovie As String

#Region "Find Movie in Yahoo"
  ''' <summary>
  ''' Drives one lookup and always ends by handing MovieTemp back through FindFilmInfo.YahooAnswer
  ''' with ThreadIndex, whether the scrape worked or threw.
  ''' </summary>
  Public Sub FindFilmInYahoo()
    Dim x As Uri

    Try
      PicYahoo = ""
      ResultName = ""
      YahooSearch1 = ""
      YahooPageLink = ""
      YahooSearchName2 = ""

      SearchYear = MovieTemp.Year

      ResultYear = New ArrayList

      FindMovie = MovieTemp.Name
      YahooSearchName1 = FindMovie

      MovieNameClean = FindMovie.Replace("&#34;", "")

      ' A title ending in an article after a comma is cut at its last comma, e.g. "Secreto,El"
      ' becomes "Secreto".
      Dim IndexOf As Boolean = MovieNameClean.ToLower.Contains(",el")
      If IndexOf Then
        MovieNameClean = MovieNameClean.Substring(0, MovieNameClean.LastIndexOf(","))
      End If

      ' Removes spaces left before the cut comma so the query does not end in "+".
      MovieNameClean = MovieNameClean.TrimEnd(" ")

      ' -- Search clean
      MovieNameClean = MovieNameClean.Replace("&", "%26")  ' & -> %26
      MovieNameClean = MovieNameClean.Replace("'", "%27")

      ' E.g. "Tom & Jerry" becomes "Tom+%26+Jerry" here, while MovieNameClean keeps its spaces for
      ' the movies search below.
      FindMovie = MovieNameClean.Replace(" ", "+")
      YahooAddress = (YahooSearch & FindMovie)


      ' ---- Search yahoo by name
      ' ------------------------------------------------------------------------------------------------ 

      x = New Uri(YahooAddress)
      ' FindTheMovieInResults reports success and, as a side effect, stores the chosen address in
      ' YahooSearchName2.
      Dim FoundMovies As Boolean = FindTheMovieInResults(Utils.GetPageAsString(x, "</html>"))

      If FoundMovies Then

        ' FindTheMovieInResults is True only with a non-empty YahooSearchName2; otherwise the
        ' name search below is tried.
        x = New Uri(YahooSearchName2)

        Html = Utils.GetPageAsString(x, "</html>")

        CncYahooSearch(Html)

      Else

        If SearchYear <> 0 Then
          ' With Heat and year 1995 the address is MoviesYahoo & "Heat+1995" & YahooSearch2.
          YahooAddress = MoviesYahoo & MovieNameClean & "+" & SearchYear.ToString & YahooSearch2
        Else
          YahooAddress = MoviesYahoo & MovieNameClean & YahooSearch2
        End If

        x = New Uri(YahooAddress)
        Dim FoundMoviesName As Boolean = FindMovieInMoviesResults(Utils.GetPageAsString(x, "</html>"))

        ' True only means a movies link was on the page; when the names differ YahooSearchName2 is
        ' empty, the Uri constructor throws and the catch below skips the scrape.
        If FoundMoviesName Then

          x = New Uri(YahooSearchName2)

          Html = Utils.GetPageAsString(x, "</html>")

          CncYahooSearch(Html)

        End If

      End If

    Catch ex As Exception

    End Try

    ' Runs after success and after any swallowed exception, so the caller gets the film back
    ' either way.
    FindFilmInfo.YahooAnswer(ThreadIndex, MovieTemp)

  End Sub
#End Region

#Region "Search"

  ''' <summary>
  ''' Returns True when the page contains a movies link and GetMovieSearchResult did not throw, even
  ''' if it returned an empty address.
  ''' </summary>
  Private Function FindMovieInMoviesResults(ByVal ResultPage As String) As Boolean

    If ResultPage.Contains("http://movies.yahoo.com") Then

      Try
        Html = ""
        YahooSearchName2 = GetMovieSearchResult(ResultPage)

      Catch ex As Exception

        FindMovieInMoviesResults = False
        Exit Function

      End Try

      FindMovieInMoviesResults = True

    Else
      FindMovieInMoviesResults = False
    End If

  End Function


  ''' <summary>
  ''' Cuts the page to start at the "top matching movie" block so the numbered-result search in
  ''' GetResultUrlWithYear begins inside it; True only when an address was found.
  ''' </summary>
  Private Function FindTheMovieInResults(ByVal ResultPage As String) As Boolean

    If ResultPage.ToLower.Contains("top matching movie") Then

      Try
        ResultPage = ResultPage.Remove(0, ResultPage.ToLower.IndexOf("top matching movie"))
        Html = ""
        YahooSearchName2 = GetResultUrlWithYear(ResultPage)

      Catch ex As Exception

        FindTheMovieInResults = False
        Exit Function

      End Try

      FindTheMovieInResults = (YahooSearchName2 <> "")

    Else
      FindTheMovieInResults = False
    End If

  End Function

  ''' <summary>
  ''' Takes the first movies link on the page as the candidate address, scrapes the title shown
  ''' beside it, normalises both that title and the searched one, and returns the address only if
  ''' Utils.AreTheSame accepts them; otherwise or on any exception it returns an empty string.
  ''' </summary>
  Private Function GetMovieSearchResult(ByRef ResultPage As String) As String

    Try
      Dim LastYear As String

      ' Get the url name

      ResultPage = ResultPage.Remove(0, ResultPage.IndexOf("http://movies.yahoo.com"))
      ' Start and From both land on the link itself with Offset 0, so the result runs from "http"
      ' up to the closing quote, e.g. the href value of the first result.
      LastYear = ToStringBetween(ResultPage, "http://movies.yahoo.com", "h", """", "<b>", "", False, 0, 0, 0)

      If LastYear.Contains("maindetails") Then
        LastYear = LastYear.Substring(0, LastYear.IndexOf("maindetails"))
      End If

      ' Lowercases the page and turns bold and anchor tags into spaces so the title reads as plain
      ' text; extra spaces are collapsed further down.
      ResultPage = ResultPage.ToLower.Replace("<b>yahoo</b>:", "")
      ResultPage = ResultPage.ToLower.Replace("</b> &#39;<b>", " ")
      ResultPage = ResultPage.ToLower.Replace("<b>", " ")
      ResultPage = ResultPage.ToLower.Replace("</b>", " ")
      ResultPage = ResultPage.ToLower.Replace("</a>", " ")

      ' Text after the first ">" (Offset 1 skips it) up to the first "(", i.e. the title before
      ' its year: for `…">heat (1995)` this gives "heat ".
      YahooNames = ToStringBetween(ResultPage, ">", ">", "(", "<span", "", False, 0, 1, 0)

      YahooNames = YahooNames.Replace("<em>", "")
      YahooNames = YahooNames.Replace("</em>", "")
      YahooNames = YahooNames.Replace("&#39;", "")

      ' A title more than 10 characters longer than the search (over 14 for "Heat") means the
      ' first grab ran too far, so it retries between the first ">" and "<" after "http".
      If YahooNames.Length > YahooSearchName1.Length + 10 Then
        YahooNames = ToStringBetween(ResultPage, "http", ">", "<", "<span", "", False, 0, 1, 0)
      End If


      ' -- if the name contains alsow the translate take only the fist name
      '   find the translation
      Try
        ' When the title carries a quoted translation, it is cut to start at the last occurrence
        ' of the searched title's first word; if that word is absent, Substring throws and the
        ' name stays as it was.
        If YahooNames.ToLower.Contains("&quot") Then
          Dim TempSplit = (YahooSearchName1.ToLower).Split(" ")
          YahooNames = YahooNames.ToLower.Substring(YahooNames.LastIndexOf(TempSplit(0)), YahooNames.Length - YahooNames.LastIndexOf(TempSplit(0)))

        End If
      Catch
      End Try


      ' Keeps only letters, digits, spaces, "&" and "_", e.g. "Se7en: Part.2" becomes "Se7en
      ' Part2".
      YahooNames = CAZntoA(YahooNames)
      YahooNames = YahooNames.Replace("   ", " ")
      YahooNames = YahooNames.Replace("  ", " ")

      YahooNames = YahooNames.TrimEnd(" ")

      If YahooNames.Length > 40 Then
        Try
          YahooNames = YahooNames.Substring(0, YahooNames.IndexOf("<"))
        Catch ex As Exception

        End Try
      End If

      ' Filters the searched title the same way so both sides of the comparison lose the same
      ' punctuation.
      YahooSearchName1 = CAZntoA(YahooSearchName1)

      If Not Utils.AreTheSame(YahooNames, YahooSearchName1) Then
        LastYear = ""
      End If

      Return LastYear

    Catch ex As Exception

    End Try

    Return ""

  End Function

  ''' <summary>
  ''' Builds the result character by character, keeping letters, digits, space, "&amp;" and "_" and
  ''' dropping everything else.
  ''' </summary>
  Private Function CAZntoA(ByVal ss As String) As String
    Dim sAnswer As String = ""

    For Each c As Char In ss

      If Char.IsLetterOrDigit(c) Or c = " " Or c = "&" Or c = "_" Then
        sAnswer = sAnswer & c

      End If

    Next
    Return sAnswer
  End Function


  ''' <summary>
  ''' Walks numbered results 1 to 10, and if none can be recorded, up to five "*" results, taking
  ''' the first whose name matches and whose year fits; every other result is kept per year in two
  ''' sorted lists. Without an exact match it returns the newest year whose name matches the
  ''' selected tree node, else the newest year; with nothing recorded it returns an empty string.
  ''' </summary>
  Private Function GetResultUrlWithYear(ByRef resultPage As String) As String

    Dim SortList2 As New SortedList(Of Integer, String)
    Dim SortList As New SortedList(Of Integer, String)

    Dim year As String
    Dim PageUrl As String = ""
    Dim ResultUrl As String = ""
    Dim YahooName As String
    Dim oldname As String
    Dim ResultYearTemp As String = ""
    Dim FirstYear As String

    ' Kept as text; the comparisons with CInt below convert it back to a number.
    year = Now.Year.ToString
    YahooName = ""
    FirstYear = ""
    oldname = resultPage

    Dim IsTheSameYear As Boolean

    Try
      Dim Index As Integer


      For Index = 1 To 10

        If ResultUrl <> "" Then
          Exit For
        End If
        YahooName = ""
        ' http://movies.yahoo.com/shop?d=hv&cf=info&id=1800480632&intl=us
        PageUrl = ToStringBetween(resultPage, Index.ToString & ".", "http", """>", "span", "", False, 0, 0, 0)

        ' Movie Name
        ' ">The Story of a Soldier</a> <b>(1949)</b></li>
        YahooName = ToStringBetween(resultPage, "info"">", ">", "(", "a>", "", False, 0, 1, 0)

        '">UHF</a> <b>(1989, 1991)</b></li>
        ResultYearTemp = ToStringBetween(resultPage, Index.ToString & ".", "(", ")", "a>", "", False, 0, 1, 0)

        PageUrl = PageUrl.Trim(""""c, " "c)
        ' Strips brackets, commas, spaces and T/V letters around the year, e.g. "1994 TV" becomes
        ' "1994"; anything still non-numeric makes CInt throw and ends the scan.
        ResultYearTemp = ResultYearTemp.Trim("("c, ")"c, "T"c, "t"c, "V"c, "v"c, " "c, ","c)
        ' Writes " and " as " & " so the result matches the same title written with either form.
        YahooName = YahooName.ToLower.Replace(" and ", " & ")
        YahooName = YahooName.Replace("<b>", "")
        YahooName = YahooName.Replace("</b>", "")
        YahooName = YahooName.TrimEnd(" ")

        If PageUrl.Contains("/info") Then

          Try
            If SearchYear <> 0 Then

              ' A known year must match exactly; with no year, a result from 2005 up to the
              ' current year counts.
              IsTheSameYear = IIf(CInt(ResultYearTemp) = SearchYear, True, False)    'based on finding based On year
            Else
              IsTheSameYear = IIf((CInt(ResultYearTemp) > 2004) And CInt(ResultYearTemp) <= year, True, False)
            End If

            ' Drops a trailing article after a comma, e.g. "secreto, el" becomes "secreto", to
            ' match the search form.
            If YahooName.Contains(",") Then
              YahooName = YahooName.Substring(0, YahooName.IndexOf(","))
            End If
            ' The ResultUrl = "" test keeps the first exact match and ignores later ones.
            If Not YahooName.Contains("&#34;") And Utils.AreTheSame(YahooName, MovieTemp.Name.ToLower) And ResultUrl = "" And IsTheSameYear Then
              ResultUrl = PageUrl
              NameYahoo = YahooName
            End If

            ' Both lists get the same year key together, so position n means the same result in
            ' each; only the first result per year is kept and future years are skipped.
            If Not SortList2.ContainsKey(CInt(ResultYearTemp)) And Not YahooName.Contains("&#34;") And CInt(ResultYearTemp) <= year Then
              SortList2.Add(CInt(ResultYearTemp), PageUrl)
              SortList.Add(CInt(ResultYearTemp), YahooName)
            End If
          Catch ex As Exception
            Exit For
          End Try
        End If

        Try
          ' Moves past this result (`info"` plus 6 characters) so the next pass reads the next
          ' one; if the marker is missing, IndexOf gives -1 and only five characters are dropped.
          resultPage = resultPage.Remove(0, resultPage.IndexOf("info""") + 6)
        Catch ex As Exception

        End Try

      Next

      ' Year not found

      Try
        ' Fallback when no numbered result was recorded: restart from the saved page and read up
        ' to five "*" entries the same way.
        If SortList.Count = 0 Then
          resultPage = oldname
          Dim indexstar As Integer

          indexstar = 0
          Do While resultPage.ToLower.Contains("*") And ResultUrl = "" And indexstar < 5

            YahooName = ""
            ' http://movies.yahoo.com/shop?d=hv&cf=info&id=1800480632&intl=us
            PageUrl = ToStringBetween(resultPage, "*", "http", """", "span", "", False, 0, 0, 0)
            ' Movie Name
            ' ">The Story of a Soldier</a> <b>(1949)</b></li>
            YahooName = ToStringBetween(resultPage, "<b>", ">", "(", "a>", "", False, 0, 1, 0)
            '">UHF</a> <b>(1989, 1991)</b></li>

            ResultYearTemp = ToStringBetween(resultPage, "*", "(", ")", "a>", "", False, 0, 1, 0)

            PageUrl = PageUrl.Trim(""""c, " "c)
            ResultYearTemp = ResultYearTemp.Trim("("c, ")"c, "T"c, "t"c, "V"c, "v"c, " "c, ","c)
            YahooName = YahooName.ToLower.Replace(" and ", " & ")
            YahooName = YahooName.Replace("<b>", "")
            YahooName = YahooName.Replace("</b>", "")
            YahooName = YahooName.TrimEnd(" ")

            If PageUrl.Contains("/info") Then

              Try
                If SearchYear <> 0 Then

                  IsTheSameYear = IIf(CInt(ResultYearTemp) = SearchYear, True, False)    'based on finding based On year
                Else
                  IsTheSameYear = IIf((CInt(ResultYearTemp) > 2004) And CInt(ResultYearTemp) <= year, True, False)
                End If

                ' Unlike the numbered pass, this compares with the text of the selected node in
                ' the main form's tree, not MovieTemp.Name.
                If Not YahooName.Contains("&#34;") And YahooName.ToLower = My.Forms.Main.FilmView.SelectedNode.Text.ToLower And ResultUrl = "" And IsTheSameYear Then
                  ResultUrl = PageUrl
                  NameYahoo = YahooName
                End If

                If Not SortList2.ContainsKey(CInt(ResultYearTemp)) And Not YahooName.Contains("&#34;") And CInt(ResultYearTemp) <= year Then
                  SortList2.Add(CInt(ResultYearTemp), PageUrl)
                  SortList.Add(CInt(ResultYearTemp), YahooName)
                End If
              Catch
                Exit Do
              End Try
            End If

            Try
              resultPage = resultPage.Remove(0, resultPage.IndexOf("</a>") + 6)
            Catch ex As Exception

            End Try

            indexstar = indexstar + 1
          Loop

        End If

        Dim n As Integer

        ' Lists are sorted by ascending year, so walking backwards tries the newest year first.
        For n = SortList.Count - 1 To 0 Step -1
          If Utils.AreTheSame(SortList.Item(SortList.Keys(n)).ToLower, My.Forms.Main.FilmView.SelectedNode.Text.ToLower) Then

            FirstYear = SortList2.Item(SortList2.Keys(n))
            If NameYahoo = "" Then NameYahoo = SortList.Item(SortList.Keys(n))
            Exit For

          End If
        Next

        ' n ends at -1 only when no name matched, so the newest year's address is used.
        If n = -1 Then
          FirstYear = SortList2.Item(SortList2.Keys(SortList2.Count - 1))
          If NameYahoo = "" Then NameYahoo = SortList.Item(SortList.Keys(SortList.Count - 1))
        End If


      Catch ex As Exception
        ' With empty lists this throws again; the outer catch absorbs it and FirstYear stays
        ' empty.
        FirstYear = SortList2.Item(SortList2.Keys(SortList2.Count - 1))
        If NameYahoo = "" Then NameYahoo = SortList.Item(SortList.Keys(SortList.Count - 1))
      End Try

      'END OF YEAR NOTFOUND


    Catch ex As Exception

    End Try

    If ResultUrl = "" Then
      Return FirstYear
    End If

    Return ResultUrl
  End Function

  Private Function ToStringBetween(ByVal Text As String, ByVal StartText As String, ByVal FromText As String, ByVal ToText As String, ByVal EndText As String, ByVal Extra As String, ByVal Flag As Boolean, Optional ByVal StartIndex As Integer = 0, Optional ByVal Offset As Integer = 2, Optional ByVal Skip As Integer = 0) As String
    Dim Result As String
    Dim LowerText As String
    Dim Answer As String
    Dim FromIndex As Integer
    Dim StartPosition As Integer

    Try
      LowerText = Text.ToLower
      StartPosition = LowerText.IndexOf(StartText.ToLower)
      Text = Text.Remove(0 + StartIndex, StartPosition + Skip)
      LowerText = LowerText.Remove(0 + StartIndex, StartPosition + Skip)
      Answer = ""
      FromIndex = LowerText.IndexOf(FromText) + Offset
      Answer = Answer & Text.Substring(FromIndex, LowerText.IndexOf(ToText) - FromIndex).TrimStart(" ")
      Answer = Answer.TrimEnd("""")
      Answer = Answer.TrimEnd(ControlChars.Cr)
      Result = Answer
    Catch ex As Exception
      Result = ""
    End Try

    Return Result
  End Function

#End Region

#Region "Find poster in yahoo"

  ''' <summary>
  ''' Steps back 200 characters from the first ".jpg" and takes from the first "http:" up to it,
  ''' adding the extension back; a ".jpg" with fewer than 200 characters before it throws and gives
  ''' an empty string.
  ''' </summary>
  Private Function FindYahooPoster(ByVal ResultPage As String) As String
    Dim YahooMoviesName As String

    Try
      ' Get Poster URL
      ResultPage = ResultPage.Remove(0, ResultPage.ToLower.IndexOf(".jpg") - 200)

      YahooMoviesName = ResultPage.Substring(ResultPage.ToLower.IndexOf("http:"), ResultPage.ToLower.IndexOf(".jpg") - ResultPage.ToLower.IndexOf("http:"))
      YahooMoviesName = YahooMoviesName & ".jpg"

      If YahooMoviesName.ToLower.Contains("rating") Then
        ResultPage = ResultPage.Remove(0, ResultPage.ToLower.IndexOf("posterlink"))
        ' Skip 4 removes "src=" itself, so Offset 1 skips the opening quote and the text runs to
        ' ".jpg".
        YahooMoviesName = ToStringBetween(ResultPage, "src=", """", ".jpg", "</a>", "", False, 0, 1, 4)
        YahooMoviesName = YahooMoviesName & ".jpg"

      End If

      Return YahooMoviesName


    Catch ex As Exception

    End Try

    Return ""  ' Return empty string
  End Function

  ''' <summary>
  ''' Reads the grade after "the critics:" and accepts it only if its first letter is a, b, c, d or
  ''' f; two looser quote-based grabs are tried before giving up with an empty string. An empty grab
  ''' makes Substring throw, which also yields an empty string.
  ''' </summary>
  Private Sub YahooCritics(ByVal ResultPage As String)

    Dim YahooSearch As String

    Try
      ResultPage = ResultPage.ToLower.Remove(0, ResultPage.ToLower.IndexOf("the critics:"))
      YahooSearch = ToStringBetween(ResultPage, "<b>", ">", "</b>", "<a", "", False, 0, 1, 0)

      If YahooSearch.ToLower.Substring(0, 1).Contains("a") _
      Or YahooSearch.ToLower.Substring(0, 1).Contains("b") _
      Or YahooSearch.ToLower.Substring(0, 1).Contains("c") _
      Or YahooSearch.ToLower.Substring(0, 1).Contains("d") _
      Or YahooSearch.ToLower.Substring(0, 1).Contains("f") Then
      Else
        YahooSearch = ToStringBetween(ResultPage, """", ">", "</", "<a", "", False, 0, 2, 0)
        If YahooSearch.ToLower.Substring(0, 1).Contains("a") _
        Or YahooSearch.ToLower.Substring(0, 1).Contains("b") _
        Or YahooSearch.ToLower.Substring(0, 1).Contains("c") _
        Or YahooSearch.ToLower.Substring(0, 1).Contains("d") _
        Or YahooSearch.ToLower.Substring(0, 1).Contains("f") Then
        Else
          YahooSearch = ToStringBetween(ResultPage, """", ">", "</", "<a", "", False, 0, 1, 0)
          If YahooSearch.ToLower.Substring(0, 1).Contains("a") _
          Or YahooSearch.ToLower.Substring(0, 1).Contains("b") _
          Or YahooSearch.ToLower.Substring(0, 1).Contains("c") _
          Or YahooSearch.ToLower.Substring(0, 1).Contains("d") _
          Or YahooSearch.ToLower.Substring(0, 1).Contains("f") Then
          Else
            YahooSearch = ""
          End If
        End If
      End If

      MovieTemp.Critics = YahooSearch
    Catch ex As Exception
      MovieTemp.Critics = ""
    End Try
  End Sub

  ''' <summary>
  ''' Same grade rule as YahooCritics, read after "yahoo! users:" with one fallback grab.
  ''' </summary>
  Private Sub YahooUsers(ByVal ResultPage As String)

    Dim YahooSearch As String

    Try
      ResultPage = ResultPage.ToLower.Remove(0, ResultPage.ToLower.IndexOf("yahoo! users:"))
      YahooSearch = ToStringBetween(ResultPage, "<b>", ">", "</b>", "<a", "", False, 0, 1, 0)
      If YahooSearch.ToLower.Substring(0, 1).Contains("a") _
      Or YahooSearch.ToLower.Substring(0, 1).Contains("b") _
      Or YahooSearch.ToLower.Substring(0, 1).Contains("c") _
      Or YahooSearch.ToLower.Substring(0, 1).Contains("d") _
      Or YahooSearch.ToLower.Substring(0, 1).Contains("f") Then
      Else
        YahooSearch = ToStringBetween(ResultPage, """", ">", "</", "<a", "", False, 0, 1, 0)
        If YahooSearch.ToLower.Substring(0, 1).Contains("a") _
        Or YahooSearch.ToLower.Substring(0, 1).Contains("b") _
        Or YahooSearch.ToLower.Substring(0, 1).Contains("c") _
        Or YahooSearch.ToLower.Substring(0, 1).Contains("d") _
        Or YahooSearch.ToLower.Substring(0, 1).Contains("f") Then

        Else
          YahooSearch = ""

        End If

      End If
      MovieTemp.Users = YahooSearch
    Catch ex As Exception
      MovieTemp.Users = ""
    End Try
  End Sub


  ''' <summary>
  ''' Takes the text from the first "$" after "u.s. box office:" up to the next "&lt;", e.g.
  ''' "$12,345,678".
  ''' </summary>
  Private Sub YahooBoxOffice(ByVal ResultPage As String)

    Try
      ResultPage = ResultPage.ToLower.Remove(0, ResultPage.ToLower.IndexOf("u.s. box office:"))
      ResultPage = ResultPage.ToLower.Remove(0, ResultPage.ToLower.IndexOf("$"))
      Dim Box As String = ResultPage.Substring(0, ResultPage.ToLower.IndexOf("<"))

      MovieTemp.BoxOffice = Box
    Catch ex As Exception
      MovieTemp.BoxOffice = ""

    End Try

  End Sub

  ''' <summary>
  ''' Builds the details address by replacing "/info" in YahooSearchName2; the download sits outside
  ''' the Try, so its failure reaches CncYahooSearch's catch.
  ''' </summary>
  Private Sub YahooPlot()

    Dim yahooInfoDetailsTemp As String = YahooSearchName2.Replace("/info", "/details")
    Dim PlotText As String

    Dim x As New Uri(yahooInfoDetailsTemp)

    Html = Utils.GetPageAsString(x, "</html>")

    Try
      Html = Html.Remove(0, Html.IndexOf("another vertical space"))
      ' Plot text lies between the first ">" after "-1" and the next "<", counted from the marker
      ' cut above.
      PlotText = ToStringBetween(Html, "-1", ">", "<", "property", "", False, 0, 1, 0)
      PlotText = PlotText.TrimStart(" ")
      ' The replacements below strip leftover entity codes, brackets, source credits and stray
      ' character runs; "&#146" becomes an apostrophe.
      PlotText = PlotText.Replace("ג€" & ChrW(&H9C), "")
      PlotText = PlotText.Replace(",ג€" & ChrW(&H9D), "")
      PlotText = PlotText.Replace("ג€" & ChrW(&H9D), "")
      PlotText = PlotText.Replace("ג€", "")
      PlotText = PlotText.Replace("</a>", "")
      PlotText = PlotText.Replace("The New York Times", "")
      PlotText = PlotText.Replace("the new york times", "")
      PlotText = PlotText.Replace("(", "")
      PlotText = PlotText.Replace(")", "")
      PlotText = PlotText.Replace("&#39;", "")
      PlotText = PlotText.Replace("&#34;", "")
      PlotText = PlotText.Replace("&#151;", "")
      PlotText = PlotText.Replace("&#146", "'")
      PlotText = PlotText.Replace("&#147", "")
      PlotText = PlotText.Replace("&#148", "")

      PlotText = PlotText.Replace(">", "")
      PlotText = PlotText.Replace("ֳ¢ֲ€ֲ", "")
      PlotText = PlotText.Replace(Chr(148), "")

      ' ToLower here means the stored plot is lowercase from this point on.
      PlotText = PlotText.ToLower.Replace("™", "")
      PlotText = Utils.CleanName(PlotText)

      Try
        ' Keeps the text before the first "~"; without one Substring throws and the plot stays
        ' whole.
        PlotText = PlotText.Substring(0, PlotText.IndexOf("~"))
      Catch ex As Exception

      End Try

      If PlotText <> "" Then
        MovieTemp.YahooPlot = PlotText
      Else
        MovieTemp.YahooPlot = ""
      End If

    Catch ex As Exception
      MovieTemp.YahooPlot = ""
    End Try

  End Sub

  Private Sub YahooParental(ByVal ResultPage As String)

    Dim YahooSearch As String

    Try
      ' The marker match is case-sensitive; the rating is read after "-1", or failing that after
      ' the first colon, and kept only if it contains a space.
      ResultPage = ResultPage.Remove(0, ResultPage.IndexOf("MPAA Rating"))
      YahooSearch = ToStringBetween(ResultPage, "-1", ">", "<", "property", "", False, 0, 1, 0)
      If YahooSearch = "" Then
        YahooSearch = ToStringBetween(ResultPage, ":", ":", "<", "property", "", False, 0, 1, 0)
      End If
      If YahooSearch.Contains(" ") Then
        MovieTemp.Parental = YahooSearch
      Else
        MovieTemp.Parental = ""
      End If
    Catch ex As Exception
      MovieTemp.Parental = ""
    End Try

  End Sub

  ''' <summary>
  ''' Fills the rating only when empty and the poster only when MovieTemp.Pic is empty and the page
  ''' has a ".jpg", then always sets critics, users, box office and YahooPic, and fetches the plot
  ''' only when the YahooPlot setting is on. Returns False only when an exception escapes, mainly
  ''' from the plot download; FindFilmInYahoo ignores the result.
  ''' </summary>
  Private Function CncYahooSearch(ByVal ResultPage As String) As Boolean

    Try
      If MovieTemp.Parental = "" Then
        YahooParental(ResultPage)

      End If
      If MovieTemp.Pic = "" And ResultPage.ToLower.Contains(".jpg") Then
        YahooPageLink = FindYahooPoster(ResultPage)

      End If

      YahooCritics(ResultPage)
      YahooUsers(ResultPage)
      YahooBoxOffice(ResultPage)

      MovieTemp.YahooPic = YahooPageLink

      If My.Settings.YahooPlot Then
        YahooPlot()
      End If


      Return True

    Catch ex As Exception
      Return False

    End Try


  End Function


#End Region

End Class
