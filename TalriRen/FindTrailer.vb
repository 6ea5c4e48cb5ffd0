''' <summary>
''' Fetches an HTML page, looks in its lowercased text for a fixed set of host markers, and tries
''' each marker it finds in turn until one yields a trailer. For each marker, getTrailer_HomePlayer
''' cuts a link out of the page and sets movies_provider. getTrailer then fetches that link, and for
''' some providers it fetches a further page at detailedURL. getTrailer_ChildPlayer and the
''' Check_Provider helpers read movies_provider and Trailer_PageTemp and write Intro or detailedURL,
''' so they only work in the order getTrailer calls them. The result left in Intro is either a bare
''' media URL or a small HTML page that wraps an embed element. Every text cut goes through
''' getTrailer_Intro, which returns an empty string on any failure.
''' </summary>
Public Class FindTrailer
  ''' <summary>
  ''' Intro holds the result found so far; any non-empty value ends the search in getTrailer.
  ''' Trailer_Page holds the page fetched last.
  ''' </summary>
  Private Intro, Trailer_Page As String
  ''' <summary>
  ''' Set only for the "ultimate trailers" marker, so that Check_Provider_HomeAndChildPlayer can
  ''' build detailedURL from the link.
  ''' </summary>
  Private Trailer_PageTemp As String 'RAZ
  Private aUtils As New Utils
  ''' <summary>
  ''' Provider key set by getTrailer_HomePlayer and read by every later branch; for several hosts
  ''' the key is shorter than the marker that selected it.
  ''' </summary>
  Private movies_provider As String = ""
  Private detailedURL As String = ""
  ''' <summary>
  ''' Markers found in the page, in the order of the checks in getTrailer, which is also the order
  ''' in which hosts are tried.
  ''' </summary>
  Private AvailableSites As ArrayList

  Sub New()
    Me.Intro = ""
    Me.Trailer_Page = ""
    Me.Trailer_PageTemp = "" 'RAZ
    Me.AvailableSites = New ArrayList()
  End Sub

  ''' <summary>
  ''' The URL must be absolute, or the Uri constructor throws before any fetch; the value returned
  ''' is also kept in Intro.
  ''' </summary>
  Function GetTrailerHtml(ByVal URL As String) As String
    Dim aUri As New Uri(URL)
    Dim html_page As String
    html_page = aUtils.GetPageAsString(aUri, "</html>")
    Intro = getTrailer(html_page)
    GetTrailerHtml = Intro
  End Function

  Private Function getTrailer(ByVal html_page As String) As String
    Dim Trailer_PageHome As String
    ' Each test is a case-insensitive substring match on the whole page, so a page that names
    ' several hosts tries them in this order.
    If html_page.ToLower.Contains("www.moviesbox.us") Then AvailableSites.Add("www.moviesbox.us")
    If html_page.ToLower.Contains("virgin") Then AvailableSites.Add("virgin")
    If html_page.ToLower.Contains("movies.clevver.com") Then AvailableSites.Add("movies.clevver.com")
    If html_page.ToLower.Contains("www.highlandmyst.com") Then AvailableSites.Add("www.highlandmyst.com")
    If html_page.ToLower.Contains("www.sinematurk.com") Then AvailableSites.Add("www.sinematurk.com")
    If html_page.ToLower.Contains("alltrailers.net") Then AvailableSites.Add("alltrailers.net")
    If html_page.ToLower.Contains("ultimate trailers") Then AvailableSites.Add("ultimate trailers")
    If html_page.ToLower.Contains("movie-list") Then AvailableSites.Add("movie-list")
    If html_page.ToLower.Contains("www.toxicshock.tv") Then AvailableSites.Add("www.toxicshock.tv")
    If html_page.ToLower.Contains("moviestrailer.org") Then AvailableSites.Add("moviestrailer.org")
    Trailer_PageHome = ""

    ' Any exception inside the body (bad URI, failed fetch, failed cut) is swallowed and the next
    ' marker is tried.
    For Each site As String In AvailableSites
      Try
        Select Case site
          Case "movies.clevver.com", "www.highlandmyst.com", _
          "alltrailers.net", "www.moviesbox.us", _
          "apple.com", "www.sinematurk.com", "movie-list", "ultimate trailers", "www.toxicshock.tv", _
          "moviestrailer.org"
            Trailer_PageHome = getTrailer_HomePlayer(html_page, site, False)
          ' True makes getTrailer_HomePlayer run its extra "virgin" cut; no Case there matches
          ' this marker, so that cut is the link returned.
          Case "virgin"
            Trailer_PageHome = getTrailer_HomePlayer(html_page, site, True)
        End Select

        If Trailer_PageHome <> "" Then
          Dim aUri As New Uri(Trailer_PageHome)
          Trailer_Page = aUtils.GetPageAsString(aUri, "")
          ' For highlandmyst, getTrailer_HomePlayer has already put the link itself into Intro, so
          ' nothing more is parsed.
          If movies_provider = "highlandmyst" And Intro <> "" Then 'RAZ
            Return Intro
          End If
          Check_Provider_HomeAndChildPlayer(Trailer_Page)
          ' Excluded providers have already set Intro in getTrailer_ChildPlayer; of the shown
          ' branches, only "ultimate trailers" sets detailedURL and still reaches this second
          ' fetch.
          If detailedURL <> "" And movies_provider <> "clevver" And _
            movies_provider <> "moviesbox" And movies_provider <> "sinematurk" _
            And movies_provider <> "alltrailers" _
            And movies_provider <> "www.toxicshock.tv" _
            And movies_provider <> "moviestrailer.org" Then
            Dim aUri2 As New Uri(Me.detailedURL)
            Trailer_Page = aUtils.GetPageAsString(aUri2, "</html>")
            ' Check_Provider_ChildPlayer only parses pages that contain "frameset" or a quoted
            ' "src", and returns False otherwise.
            Dim find As Boolean = Check_Provider_ChildPlayer(Trailer_Page)
            If find = True Then
              Return Intro
            End If
          End If
          If Intro <> "" Then
            Return Intro
          End If
        End If
      Catch
      End Try
    Next

    ' Reached when no marker produced a non-empty Intro.
    Return ""
  End Function

  ''' <summary>
  ''' The return value is not read by getTrailer; the work is done by writing detailedURL or Intro.
  ''' </summary>
  Private Function Check_Provider_HomeAndChildPlayer(ByVal parsedLine As String) As Boolean
    If movies_provider = "clevver" Or movies_provider = "alltrailers" Then
      detailedURL = getTrailer_ChildPlayer(parsedLine)
      Check_Provider_HomeAndChildPlayer = True
    ElseIf movies_provider = "sinematurk" Or movies_provider = "moviesbox" Or movies_provider = "www.toxicshock.tv" _
        Or movies_provider = "moviestrailer.org" Then
      detailedURL = getTrailer_ChildPlayer(parsedLine)
      Check_Provider_HomeAndChildPlayer = True
    ElseIf movies_provider = "ultimate trailers" Then
      detailedURL = Trailer_PageTemp.ToString.Replace("review.php", "trailer.php") & "&item=0"
      Check_Provider_HomeAndChildPlayer = True
    Else
      ' Handles the remaining keys (virgin, apple, movielist, highlandmyst). The "url=" test is
      ' case-sensitive, and if neither test matches, the function returns False and Intro is left
      ' as it was.
      If parsedLine.Contains("url=") Or parsedLine.Contains("class=""trailer""") Then
        Try
          Intro = getTrailer_ChildPlayer(parsedLine)
          Check_Provider_HomeAndChildPlayer = True
        Catch ex As Exception
          Check_Provider_HomeAndChildPlayer = False
        End Try
      End If
    End If
  End Function

  Private Function Check_Provider_ChildPlayer(ByVal parsedLine As String) As Boolean
    ' Lets the UI handle pending messages between the blocking page fetches.
    Application.DoEvents()
    If parsedLine.ToLower.Contains("frameset") Or parsedLine.ToLower.Contains("""src""") Then
      Try
        Intro = getTrailer_ChildPlayer(parsedLine)
        Check_Provider_ChildPlayer = True
      Catch ex As Exception
        Check_Provider_ChildPlayer = False
      End Try
    End If
  End Function

  ''' <summary>
  ''' All searches use a lowercased copy, while the token is cut from the text with its case kept.
  ''' continue1 and end1 are not lowercased, so only lowercase markers can match them. If a marker
  ''' is missing, IndexOf gives -1 and Remove or Substring throws, which returns "". If end1 occurs
  ''' before continue1, the length is negative, with the same result.
  ''' </summary>
  Private Function getTrailer_Intro(ByVal parsedLine As String, ByVal begin1 As String, ByVal continue1 As String, ByVal end1 As String, ByVal end2 As String, ByVal suffix As String, ByVal addToEnd As Boolean, Optional ByVal offset_begin As Integer = 0, Optional ByVal correction_begin As Integer = 2, Optional ByVal correction_end As Integer = 0) As String
    'correction_begin enleve les caracteres autour de la chaine recherchée (=...", )
    Dim offset As Integer

    Try
      Dim parsedMovieXml_Intro As String
      Dim parsedLine_Intro As String = parsedLine.ToLower

      offset = parsedLine_Intro.IndexOf(begin1.ToLower)
      ' Drops the offset characters before begin1; a non-zero offset_begin keeps that many leading
      ' characters and shifts the removed span right by the same amount.
      parsedLine = parsedLine.Remove(0 + offset_begin, offset)
      parsedLine_Intro = parsedLine_Intro.Remove(0 + offset_begin, offset)

      Dim token As String
      token = ""
      Dim urlStart As Integer = parsedLine_Intro.IndexOf(continue1) + correction_begin
      Dim urlEnd As Integer = parsedLine_Intro.IndexOf(end1) + correction_end
      token += parsedLine.Substring(urlStart, urlEnd - urlStart).TrimStart(" "c)
      token = token.TrimEnd(""""c)
      token = token.TrimEnd(ControlChars.Cr)

      parsedMovieXml_Intro = token
      getTrailer_Intro = parsedMovieXml_Intro
    Catch ex As Exception
      getTrailer_Intro = ""
    End Try
  End Function

  ''' <summary>
  ''' parsedLine is the whole page. The local Trailer_PageTemp hides the field of the same name, and
  ''' only the "ultimate trailers" case copies it into the field. Most cases set movies_provider
  ''' only when a link is found, but "ultimate trailers", toxicshock and moviestrailer set it even
  ''' when the link is empty.
  ''' </summary>
  Private Function getTrailer_HomePlayer(ByRef parsedLine As String, ByVal provider As String, ByVal addToEnd As Boolean) As String
    Dim Trailer_PageTemp As String
    Trailer_PageTemp = ""
    Try
      If addToEnd = True Then
        ' Runs before the Select, so for the "virgin" marker this result is the one returned.
        Trailer_PageTemp = getTrailer_Intro(parsedLine.ToLower, "virgin", "http", ">", "</p>", "", False, 0, 0)
        If Trailer_PageTemp <> "" Then movies_provider = "virgin"
      End If
      Select Case provider
        Case "www.highlandmyst.com"
          Trailer_PageTemp = getTrailer_Intro(parsedLine, "http://www.highlandmyst.com", "http", ">", "</p>", "", False, 0, 0)
          If Trailer_PageTemp <> "" Then
            Intro = Trailer_PageTemp
            movies_provider = "highlandmyst"
          End If
        Case "movies.clevver.com"
          Trailer_PageTemp = getTrailer_Intro(parsedLine.ToLower, "http://movies.clevver.com", "http", ">", "</p>", "", False, 0, 0)
          If Trailer_PageTemp <> "" Then movies_provider = "clevver"
        Case "www.moviesbox.us"
          Trailer_PageTemp = getTrailer_Intro(parsedLine, "http://www.moviesbox.us", "http", """>", "</p>", "", False, 0, 0)
          If Trailer_PageTemp <> "" Then movies_provider = "moviesbox"
        Case "apple.com"
          Trailer_PageTemp = getTrailer_Intro(parsedLine, "Apple.com", "http", ">", "</p>", "", False, 0, 0)
          If Trailer_PageTemp <> "" Then
            movies_provider = "apple"
            ' The marker text "trailer" is appended to the cut link before getTrailer fetches it.
            Trailer_PageTemp &= "trailer"
          End If
        Case "www.sinematurk.com"
          Trailer_PageTemp = getTrailer_Intro(parsedLine, "http://www.sinematurk.com", "http", ">", "</p>", "", False, 0, 0)
          If Trailer_PageTemp <> "" Then
            movies_provider = "sinematurk"
            Trailer_PageTemp &= "trailer"
          End If
        Case "movie-list"
          Trailer_PageTemp = getTrailer_Intro(parsedLine.ToLower, "movie-list", "http", ">", "</p>", "", False, 0, 0)
          ' Tries the spelling with a space when the hyphenated marker gives nothing.
          If Trailer_PageTemp = "" Then Trailer_PageTemp = getTrailer_Intro(parsedLine.ToLower, "movie list", "http", ">", "</p>", "", False, 0, 0)
          If Trailer_PageTemp <> "" Then movies_provider = "movielist"
        Case "ultimate trailers"
          Trailer_PageTemp = getTrailer_Intro(parsedLine.ToLower, "ultimate trailers", "http", ">", "</p>", "", False, 0, 0)
          Me.Trailer_PageTemp = Trailer_PageTemp
          movies_provider = "ultimate trailers"
        Case "alltrailers.net"
          Trailer_PageTemp = getTrailer_Intro(parsedLine.ToLower, "http://alltrailers.net", "http", ">", "</p>", "", False, 0, 0)
          If Trailer_PageTemp <> "" Then movies_provider = "alltrailers"
        Case "www.toxicshock.tv"
          Trailer_PageTemp = getTrailer_Intro(parsedLine.ToLower, "http://www.toxicshock.tv", "http", ">", "</p>", "", False, 0, 0)
          movies_provider = "www.toxicshock.tv"
        Case "moviestrailer.org"
          Trailer_PageTemp = getTrailer_Intro(parsedLine.ToLower, "http://moviestrailer.org", "http", ">", "</p>", "", False, 0, 0)
          movies_provider = "moviestrailer.org"
      End Select

      getTrailer_HomePlayer = Trailer_PageTemp
    Catch ex As Exception
      getTrailer_HomePlayer = ""
    End Try
  End Function

  ''' <summary>
  ''' Chooses its cut by movies_provider. Some cases write Intro directly (a player URL or wrapped
  ''' HTML); the rest only return a URL, which the callers store in Intro. An unknown key returns
  ''' "".
  ''' </summary>
  Private Function getTrailer_ChildPlayer(ByRef parsedLine As String) As String
    Dim parsedMovieXml As String = ""
    Try
      Select Case movies_provider
        Case "clevver"
          parsedMovieXml = getTrailer_Intro(parsedLine, "vid=", "=", """", "", "", False, 0, 1, 0)
          ' For the text vid=abc" the cut starts one character after "=" and stops at the quote,
          ' giving "abc", which is appended to the fixed player URL.
          parsedMovieXml = "http://player.clevver.com/flash/clvembed.swf?vid=" & parsedMovieXml.TrimEnd(""""c)
          Intro = parsedMovieXml
        Case "alltrailers"
          ' The correction of 7 skips "value" plus two more characters, such as the =" that
          ' follows it.
          parsedMovieXml = getTrailer_Intro(parsedLine, """video", "value", "></", "", "", False, 0, 7, 0)
          parsedMovieXml = parsedMovieXml.TrimEnd(""""c)
          ' Falls back to the flvbaseclip value and wraps it in an embed page.
          If parsedMovieXml = "" Then
            parsedMovieXml = getTrailer_Intro(parsedLine, "flvbaseclip=", "=", """", "", "", False, 0, 1, 0)
            parsedMovieXml = CreateIntro_Image(parsedMovieXml)
          End If
          Intro = parsedMovieXml
        Case "moviesbox"
          parsedMovieXml = getTrailer_Intro(parsedLine, "flvbaseclip=", "=", """", "", "", False, 0, 1, 0)
          Intro = CreateIntro_Image(parsedMovieXml)
        Case "ultimate trailers"
          parsedMovieXml = getTrailer_Intro(parsedLine, """src""", "http://", ".mov", "", "", False, 0, 0, 0)
          If parsedMovieXml <> "" Then parsedMovieXml &= ".mov"
        Case "virgin"
          parsedMovieXml = getTrailer_Intro(parsedLine, "URL", "/", ">", "<", "", False, 0, 0, 0)
        Case "sinematurk"
          parsedMovieXml = getTrailer_Intro(parsedLine, "http://www.sinematurk.com/video", "http", """>", "", "", False, 0, 0, 0)
          parsedMovieXml = parsedMovieXml.TrimEnd(" "c)
          If parsedMovieXml = "" Then
            parsedMovieXml = getTrailer_Intro(parsedLine, "filmid=", "=", "trailer", "", "", False, 0, 1, 0)
            If parsedMovieXml <> "" Then
              ' The filmid value, cut up to the text "trailer", is inserted into a fixed player
              ' URL template.
              parsedMovieXml = "http://www.sinematurk.com/video_player_advert.swf?file=http://www.sinedepo.com/frgmnx/" & parsedMovieXml & ".flv&amp;adv=&amp;advurl=http://www.pixofun.com"
            End If
          End If
          If parsedMovieXml <> "" Then
            Intro = CreateIntro_SWF(parsedMovieXml)
          End If
        Case "apple"
          parsedMovieXml = getTrailer_Intro(parsedLine, "class=""trailer""", "http", ".mov", "", "", False, 0, 0, 0)
          parsedMovieXml &= ".mov"
        Case "movielist"
          parsedMovieXml = getTrailer_Intro(parsedLine, "class=""trailer""", "http", ".mov", "", "", False, 0, 0, 0)
          If parsedMovieXml <> "" Then parsedMovieXml &= ".mov"
          ' Keeps the last 200 characters and then cuts from the first "http" in them. If that
          ' tail has no "http", Substring receives -1, throws, and the Catch returns "".
          If parsedMovieXml.Length > 200 Then
            parsedMovieXml = Right(parsedMovieXml, 200)
            parsedMovieXml = parsedMovieXml.Substring(parsedMovieXml.IndexOf("http"), parsedMovieXml.Length - parsedMovieXml.IndexOf("http"))
          End If
        Case "www.toxicshock.tv"
          ' offset_begin is 6; see getTrailer_Intro for how that shifts the removed span.
          parsedMovieXml = getTrailer_Intro(parsedLine, "data=""", "http", """", "", "", False, 6, 0, 0)
          parsedMovieXml = parsedMovieXml.TrimEnd(""""c)
          Intro = parsedMovieXml
        Case "moviestrailer.org"
          parsedMovieXml = getTrailer_Intro(parsedLine, "data=""", "http", """", "", "", False, 6, 0, 0)
          parsedMovieXml = parsedMovieXml.TrimEnd(""""c)
          If parsedMovieXml <> "" Then Intro = CreateIntro_SWF(parsedMovieXml)
      End Select
      getTrailer_ChildPlayer = parsedMovieXml
    Catch
      getTrailer_ChildPlayer = ""
    End Try
  End Function

  ''' <summary>
  ''' Returns "" for an empty clip. Otherwise it builds a page whose embed uses Main.Thight and
  ''' Main.Twidth when Thight is non-empty, or 196 by 114 when it is empty, and passes the escaped
  ''' clip as the flvbaseclip flash variable.
  ''' </summary>
  Private Function CreateIntro_Image(ByVal Trailer As String) As String
    Dim html_imagine As String = ""
    html_imagine = "<html>" & vbCrLf
    html_imagine &= "<body style='margin:0'>" & vbCrLf
    html_imagine &= "<div style='position:absolute;margin-left:0px;margin-top:0px;width:96px;height:96px;z-index:1'>"

    If Trailer <> "" Then
      Dim swidth As String
      Dim sHeight As String
      If Main.Thight <> "" Then
        sHeight = Main.Thight
        swidth = Main.Twidth
      Else
        sHeight = "114"
        swidth = "196"
      End If

      html_imagine &= "<embed width=""" & swidth & """ height=""" & sHeight & """src=""http://www.spike.com/efp"" quality=""high"" bgcolor=""000000"" name=""efp"" align=""middle"" type=""application/x-shockwave-flash"" pluginspage=""http://www.macromedia.com/go/getflashplayer"" flashvars=""flvbaseclip=" & AttributeText(Trailer) & "&ip=true"" allowfullscreen=""true"" allowscriptaccess=""always""></embed>" & vbCrLf
    Else
      CreateIntro_Image = ""
      Exit Function
    End If

    Try
      html_imagine &= "</div>" & vbCrLf
      html_imagine &= "</body>" & vbCrLf
      html_imagine &= "</html>"
      CreateIntro_Image = html_imagine
    Catch
      CreateIntro_Image = ""
    End Try
  End Function

  ''' <summary>
  ''' Builds a fixed 196 by 114 embed page whose src is the escaped trailer URL.
  ''' </summary>
  Private Function CreateIntro_SWF(ByVal Trailer As String) As String
    Dim html_imagine As String = ""

    Try
      html_imagine = "<html>" & vbCrLf
      html_imagine &= "<body style='margin:0'>" & vbCrLf
      html_imagine &= "<div style='position:absolute;margin-left:0px;margin-top:0px;width:96px;height:96px;z-index:1'>"
      html_imagine &= "<embed src=""" & AttributeText(Trailer) & """"
      html_imagine &= " allowfullscreen=""true"" width=""196"" height=""114"" type=""application/x-shockwave-flash"" pluginspage=""http://www.macromedia.com/go/getflashplayer"" allowscriptaccess=""always"""
      html_imagine &= "></embed>" & vbCrLf
      html_imagine &= "</div>" & vbCrLf
      html_imagine &= "</body>" & vbCrLf
      html_imagine &= "</html>"
      CreateIntro_SWF = html_imagine
    Catch
      CreateIntro_SWF = ""
    End Try
  End Function

  ''' <summary>
  ''' Escapes quote, &lt; and &gt; so the value can sit inside a double-quoted attribute, e.g. a"b
  ''' becomes a&amp;quot;b; Nothing gives "".
  ''' </summary>
  Private Shared Function AttributeText(ByVal value As String) As String
    If value Is Nothing Then Return ""
    Return value.Replace("""", "&quot;").Replace("<", "&lt;").Replace(">", "&gt;")
  End Function

End Class
