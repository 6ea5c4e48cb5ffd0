' Turns the raw text of search and detail pages from several public sites into result objects
' (PhotoResult, LinkResult, SongResult) or short rating strings. Most methods load the text into
' an HtmlAgilityPack document, select nodes by XPath, walk fixed child indexes, and clean the text
' with CleanName or RemoveLineFeedsFrom; the Rotten search reads embedded JSON with Newtonsoft
' instead. The methods share no data with each other. The only class state they touch is the
' _FoundRecommended flag and the AddToActors event. Parse errors are mostly swallowed per item or
' per method, which gives a shorter list or an empty string, though some paths sit outside any Try
' and throw to the caller.
Imports System.Collections.Generic
Imports System.Windows.Forms
Imports System.Text.RegularExpressions
Imports HtmlAgilityPack
Imports Gma.QrCodeNet.Encoding.Windows.Render
Imports Gma.QrCodeNet.Encoding
Imports System.Drawing
Imports SimpleBrowser
Imports TvdbLib.Data
Imports System.Linq
Imports Newtonsoft.Json.Linq

Partial Public Class FindUtils
  Implements IDisposable

#Region "Google Methods"

  ''' <summary>
  ''' Each rg_meta div holds JSON-like text, read by cutting the string forward: Pic is found first,
  ''' Title is searched only after Pic, and Info only after Title. There is no Try here, so a div
  ''' missing any of these markers makes the whole call throw.
  ''' </summary>
  Public Function GetGooglePhotos(ByVal source As String) As ArrayList

    Dim searchResults As New ArrayList

    Dim LinksDocument As New HtmlAgilityPack.HtmlDocument
    ' Bold tags are removed before parsing so that highlighted words stay in one text run.
    source = source.Replace("<b>", "").Replace("</b>", "")
    LinksDocument.LoadHtml(source)

    Dim MoviesNode As HtmlAgilityPack.HtmlNodeCollection = LinksDocument.DocumentNode.SelectNodes("//div[@class='rg_meta']")


    If Not IsNothing(MoviesNode) Then

      For Each nd As HtmlNode In MoviesNode   ' For each link found

        Dim result As New PhotoResult

        Dim data As String = nd.InnerHtml
        ' H AND W
        Dim rx2 As New Regex("oh\x22:(?<Height>[0-9]{3,4}).*?ow\x22:(?<Width>[0-9]{3,4})")
        ' \x22 is a double quote, so text such as "oh":720,"ow":1280 gives Height 720 and Width
        ' 1280. Only sides of 3 or 4 digits match; otherwise both fields keep their defaults.
        Dim mx2 = rx2.Match(data)
        If mx2.Success Then
          result.Width = mx2.Groups("Width").ToString()
          result.Height = mx2.Groups("Height").ToString()
        End If

        ' PIC
        data = data.Remove(0, data.IndexOf("http"))
        ' The data is cut so it starts at the first "http", and the picture URL runs up to the
        ' next quote.
        result.Pic = data.Substring(0, data.IndexOf(""""))

        ' TITLE
        data = data.Remove(0, data.IndexOf("pt""") + 5)
        ' The preceding Remove skips the five characters of pt":", so the title runs from there to
        ' the next quote.
        result.Title = data.Substring(0, data.IndexOf(""""))
        result.Title = CleanName(result.Title)

        ' INFO
        data = data.Remove(0, data.IndexOf("s"":") + 4)
        ' Skipping the four characters of s":" leaves the info text up to the next quote.
        result.Info = data.Substring(0, data.IndexOf(""""))

        searchResults.Add(result)

      Next

    End If

    Return searchResults

  End Function

#End Region

#Region "AMAZON Methods"

  ''' <summary>
  ''' Results are keyed by cleaned title. Each item is parsed inside its own Try, so a malformed
  ''' item is dropped, and Add throwing on a repeated title keeps only the first item with that
  ''' title.
  ''' </summary>
  Public Function GetAmazonResults(ByVal source As String, Optional ByVal isMusic As Boolean = False) As Dictionary(Of String, LinkResult)

    Dim searchResults As New Dictionary(Of String, LinkResult)

    '' I create a document HTML (hapHTMLagility)
    Dim LinksDocument As New HtmlAgilityPack.HtmlDocument
    LinksDocument.LoadHtml(source)

    ''To select the node where is the link
    Dim MoviesNode As HtmlAgilityPack.HtmlNodeCollection = LinksDocument.DocumentNode.SelectNodes("//div[@class='a-fixed-left-grid-col a-col-right']")

    If Not IsNothing(MoviesNode) Then

      'For each link found
      For Each nd As HtmlNode In MoviesNode

        Dim result As New LinkResult
        Dim data As String = String.Empty

        Try

          result.Title = nd.ChildNodes(1).ChildNodes(0).InnerText
          result.Title = CleanName(result.Title)
          'Movie: <a class="a-link-normal a-text-normal" href="http://www.amazon.co.uk/Harry-Potter-Philosophers-Stone-DVD/dp/B0002DHUWK/ref=sr_1_1?s=dvd&ie=UTF8&qid=1372237014&sr=1-1&keywords=The+Philosopher%27s+stone#productDetails">
          'Music: <a class="a-link-normal a-text-normal" href="/Prisoners-OST-Atticus-Ross/dp/B00EDC2KGI/ref=sr_1_1?s=music&ie=UTF8&qid=1379504949&sr=1-1">
          result.Year = nd.ChildNodes(1).ChildNodes(3).InnerText
          ' the node can be <h3 class="a-size-base s_t_h a-text-normal">Octobre 1994 - VHS - 108 minutes</h3> 
          ' or <h3 class="a-size-base s_t_h a-color-secondary a-text-normal">20 Novembre 1996 - VHS</h3> 
          If result.Year.Contains("19") OrElse result.Year.Contains("20") Then
            ' The year node is passed to ExtractYearFromString only when it contains "19" or "20";
            ' e.g. "20 Novembre 1996 - VHS" qualifies, while text with neither is kept as is.
            result.Year = ExtractYearFromString(result.Year)
          End If

          ' Get Link
          data = nd.ChildNodes(1).InnerHtml

          If isMusic Then

            ' The music flags test the whole item's text, not only the title column.
            result.TitleInfo = nd.ChildNodes(1).ChildNodes(4).InnerText
            result.isMP3 = IIf(nd.InnerText.Contains("MP3 Music"), True, False)
            result.isAudioCD = IIf(nd.InnerText.Contains("Audio CD"), True, False)
            ' The music link runs from after href=" up to "/ref". For example,
            ' href="/Album-Name/dp/B00XXXXXXX/ref=sr_1_1" gives "/Album-Name/dp/B00XXXXXXX", and a
            ' relative path then gets the site host prepended.
            Dim linkStart As Integer = data.IndexOf("href=""") + 6
            data = data.Substring(linkStart, data.IndexOf("/ref", linkStart) - linkStart)
            If data.StartsWith("/") Then data = "http://www.amazon.com" & data

          Else

            ' After the Remove, the text starts with "https", so the Substring takes everything up
            ' to the first quote.
            data = data.Remove(0, data.IndexOf("https"))
            data = data.Substring(data.IndexOf("https"), data.IndexOf("""") - data.IndexOf("https"))

          End If

          result.Link = data

          ' A title already present makes Add throw; the Catch below then skips this item.
          searchResults.Add(result.Title, result)

        Catch ex As Exception
        End Try

      Next

    End If

    Return searchResults

  End Function

  ''' <summary>
  ''' Title extraction sits outside any Try, so a track cell without that nested path throws out of
  ''' the method. Artist and Link are optional and stay unset on failure.
  ''' </summary>
  Public Function GetAmazonSongList(ByVal source As String) As ArrayList

    Dim searchResults As New ArrayList

    Dim LinksDocument As New HtmlAgilityPack.HtmlDocument
    LinksDocument.LoadHtml(source)

    Dim TracksNode As HtmlAgilityPack.HtmlNodeCollection = LinksDocument.DocumentNode.SelectNodes("//td[contains(@id,'dmusic_tracklist_track_title')]")

    If Not IsNothing(TracksNode) Then

      For Each nd As HtmlNode In TracksNode

        Dim result As New SongResult
        result.Title = nd.ChildNodes(1).ChildNodes(1).ChildNodes(1).InnerText
        result.Title = CleanName(result.Title)

        Try
          result.Artist = nd.ChildNodes(3).ChildNodes(1).ChildNodes(3).InnerText
          result.Artist = CleanName(result.Artist)
        Catch ex As Exception
        End Try

        Try
          ' The link is the part of the cell id after its last underscore, e.g.
          ' "dmusic_tracklist_track_title_3" gives "3".
          result.Link = nd.Id.Substring(nd.Id.LastIndexOf("_") + 1, nd.Id.Length - (nd.Id.LastIndexOf("_") + 1)) 'To get trackName
        Catch ex As Exception
        End Try

        searchResults.Add(result)

      Next

    End If

    Return searchResults

  End Function

  ''' <summary>
  ''' Gathers at most five similar items and returns a two-element list, the link list followed by
  ''' the title list, in the same order. This happens only when five were collected; otherwise it
  ''' returns an empty list and leaves _FoundRecommended unchanged.
  ''' </summary>
  Private Function GetAmazonRecommeneded(ByVal source As String) As ArrayList

    Dim LinksDocument As New HtmlAgilityPack.HtmlDocument

    Dim finalResult As New ArrayList
    Dim listLinks As New ArrayList
    Dim listTitles As New ArrayList

    Dim Amazon_Link As String = String.Empty
    Dim Amazon_Title As String = String.Empty

    Dim nb As Integer = 0

    LinksDocument.LoadHtml(source)

    Dim MoviesNode As HtmlAgilityPack.HtmlNodeCollection = LinksDocument.DocumentNode.SelectNodes("//div[contains(@data-p13n-asin-metadata,'_sim')]")

    If Not IsNothing(MoviesNode) Then

      For Each nd As HtmlNode In MoviesNode

        ' Title and link are the first and second attributes of the nested element, so their order
        ' in the markup matters.
        Amazon_Title = nd.ChildNodes(1).ChildNodes(0).ChildNodes(0).Attributes(0).Value
        Amazon_Link = nd.ChildNodes(1).ChildNodes(0).ChildNodes(0).Attributes(1).Value

        ' Items with an empty title or link are skipped and not counted, as are links naming that
        ' one image file.
        If Not String.IsNullOrEmpty(Amazon_Link) AndAlso Not String.IsNullOrEmpty(Amazon_Title) AndAlso Not Amazon_Link.Contains("11rbwICqeOL.jpg") Then
          listLinks.Add(Amazon_Link)
          listTitles.Add(CleanName(Amazon_Title))
          nb += 1
        End If

        If nb = 5 Then
          Exit For
        End If

      Next

    End If

    ' The loop stops at five, so this test passes only with exactly five pairs.
    If listTitles.Count >= 5 Then

      finalResult.Add(listLinks)
      finalResult.Add(listTitles)
      ' This method only ever sets the flag to True and never clears it.
      _FoundRecommended = True

    End If

    Return finalResult

  End Function


  ''' <summary>
  ''' Returns the text before " out of", e.g. "4.5 out of 5 stars" gives "4.5". It returns an empty
  ''' string when the node or the phrase is missing.
  ''' </summary>
  Private Function GetAmazonUserRating(ByVal source As String) As String

    Dim reviewDocument As New HtmlAgilityPack.HtmlDocument
    reviewDocument.LoadHtml(source)

    Dim ratingNode As HtmlAgilityPack.HtmlNode = reviewDocument.DocumentNode.SelectSingleNode("//div[@id='avgRating']")

    If Not IsNothing(ratingNode) Then
      Dim rating As String = RemoveLineFeedsFrom(ratingNode.InnerText)
      If rating.Contains(" out of") Then
        rating = rating.Substring(0, rating.IndexOf(" out of"))
        Return rating
      Else
        Return String.Empty
      End If
    Else
      Return String.Empty
    End If

  End Function

  ''' <summary>
  ''' Returns the whole text of the first thumbnail box with line feeds removed, or an empty string
  ''' when there is no box.
  ''' </summary>
  Private Function GetAmazonParental(ByVal source As String) As String

    Dim reviewDocument As New HtmlAgilityPack.HtmlDocument
    reviewDocument.LoadHtml(source)

    Dim ratingNode As HtmlAgilityPack.HtmlNode = reviewDocument.DocumentNode.SelectSingleNode("//div[@class='a-box a-box-thumbnail']")

    If Not IsNothing(ratingNode) Then
      Return RemoveLineFeedsFrom(ratingNode.InnerText)
    Else
      Return String.Empty
    End If

  End Function

  ''' <summary>
  ''' Walks the direct children of the superchunky table and keeps only tr rows. A row is added only
  ''' when both a year and a productinfo link were found.
  ''' </summary>
  Public Function GetCdUniverseResults(ByVal source As String) As ArrayList

    Dim searchResults As New ArrayList
    Dim LinksDocument As New HtmlAgilityPack.HtmlDocument

    LinksDocument.LoadHtml(source)

    Dim MoviesNode As HtmlAgilityPack.HtmlNodeCollection = LinksDocument.DocumentNode.SelectNodes("//table[@id='superchunky']")

    If Not IsNothing(MoviesNode) Then

      For Each nd As HtmlNode In MoviesNode.Nodes

        If nd.Name = "tr" Then

          Dim result As New LinkResult

          ' The title comes from the third child of the fourth cell when that child is an anchor,
          ' otherwise from the first child.
          If nd.ChildNodes(3).ChildNodes(2).Name = "a" Then
            result.Title = nd.ChildNodes(3).ChildNodes(2).InnerText.Replace("&nbsp;", " ")
          Else
            result.Title = nd.ChildNodes(3).ChildNodes(0).InnerText.Replace("&nbsp;", " ")
          End If

          If result.Title.Contains("<!--actc-->") Then
            ' Anything from the "<!--actc-->" marker onward is cut from the title.
            result.Title = result.Title.Substring(0, result.Title.IndexOf("<!--actc-->"))
          End If

          result.Title = CleanName(result.Title)

          ' Year
          If nd.ChildNodes(3).ChildNodes(2).Name = "span" Then
            ' The year is set only when that same child is a span. In that case the four
            ' characters after the first "(" are taken, e.g. "(2004) DVD" gives "2004".
            result.Year = nd.ChildNodes(3).ChildNodes(2).InnerText
            result.Year = result.Year.Substring(result.Year.IndexOf("(") + 1, 4)
          End If

          Dim Datas As String = nd.ChildNodes(1).InnerHtml
          ' http://www.cduniverse.com/productinfo.asp?pid=6635125&amp;brand=
          If Datas.Contains("/productinfo.asp") Then
            'The link
            Datas = Datas.Remove(0, Datas.IndexOf("/productinfo.asp"))
            ' The link is cut at the first "&", so "/productinfo.asp?pid=6635125&amp;brand=" gives
            ' "/productinfo.asp?pid=6635125". The link stays relative.
            result.Link = Datas.Substring(0, Datas.IndexOf("&"))
            ' Rows whose third child is an anchor never get a year here, so they are not added.
            If Not String.IsNullOrEmpty(result.Year) Then
              searchResults.Add(result)
            End If
          End If

        End If

      Next

    End If

    Return searchResults

  End Function

  ''' <summary>
  ''' Only tr rows of the mp3bt table whose markup contains id="mp3 become songs. A row is added
  ''' even when its artist or link could not be read.
  ''' </summary>
  Public Function GetCdUniverseSongList(ByVal source As String) As ArrayList

    Dim searchResults As New ArrayList
    Dim LinksDocument As New HtmlAgilityPack.HtmlDocument

    LinksDocument.LoadHtml(source)

    Dim TracksNode As HtmlAgilityPack.HtmlNodeCollection = LinksDocument.DocumentNode.SelectNodes("//table[@id='mp3bt']")

    If Not IsNothing(TracksNode) Then

      For Each nd As HtmlNode In TracksNode.Nodes

        If nd.Name = "tr" And nd.InnerHtml.Contains("id=""mp3") Then

          Dim result As New SongResult

          ' The string indexer returns the first child with that node name. The title path is
          ' outside any Try, so a row lacking it throws out of the method.
          result.Title = nd.ChildNodes(2).ChildNodes("#text").InnerText.Replace("&nbsp;", " ")
          result.Title = CleanName(result.Title)

          Try
            ' The "with " prefix and the parentheses are stripped, so "(with Guest)" becomes
            ' "Guest".
            result.Artist = nd.ChildNodes(2).ChildNodes("Font").InnerText.Replace("with ", "").Replace("(", "").Replace(")", "")
            result.Artist = CleanName(result.Artist)
          Catch ex As Exception
          End Try

          Try
            Dim Datas As String = nd.ChildNodes(0).ChildNodes(0).InnerHtml
            Datas = Datas.Remove(0, Datas.IndexOf("http://"))
            result.Link = Datas.Substring(0, Datas.IndexOf(".mp3") + 4)
          Catch ex As Exception
          End Try

          searchResults.Add(result)

        End If

      Next

    End If

    Return searchResults

  End Function

#End Region

#Region "YouTube Methods"

  ''' <summary>
  ''' Each lockup div becomes one LinkResult whose Link is the bare video id. Any failure inside the
  ''' item drops that item only.
  ''' </summary>
  Public Function GetYouTubeResults(ByVal source As String) As ArrayList

    Dim searchResults As New ArrayList
    Dim LinksDocument As New HtmlAgilityPack.HtmlDocument
    LinksDocument.LoadHtml(source)

    Dim MoviesNode As HtmlAgilityPack.HtmlNodeCollection = LinksDocument.DocumentNode.SelectNodes("//div[@class='yt-lockup-content']")

    If Not IsNothing(MoviesNode) Then

      For Each nd As HtmlNode In MoviesNode   ' For each link found

        Dim result As New LinkResult
        Dim Datas As String = String.Empty

        Try

          ' B4F3vKSEl1A
          Datas = nd.InnerHtml
          ' The text is cut to start at "v=", then the two characters of "v=" are skipped and the
          ' id runs to the next quote; e.g. href="/watch?v=abc123" gives "abc123".
          Datas = Datas.Remove(0, Datas.IndexOf("v="))
          Datas = Datas.Substring(2, Datas.IndexOf("""") - 2).Replace("""", "")
          Dim Link As String = RemoveLineFeedsFrom(Datas.TrimEnd(""""c)).TrimEnd(" ")
          result.Link = Link 'By default to return the url

          result.Title = nd.ChildNodes("h3").ChildNodes("a").InnerText
          result.Title = CleanName(result.Title)
          ' The year is looked up in the title only when the title contains "19" or "20".
          If result.Title.Contains("19") OrElse result.Title.Contains("20") Then
            result.Year = ExtractYearFromString(result.Title)
          End If

          '<div class="yt-lockup-meta"><ul class="yt-lockup-meta-info"><li>2 jahren her</li><li>873 Aufrufe</li></ul></div></div>  

          Dim resultViews As String = ""
          ' The view count is read from the second li of the meta list.
          result.Views = nd.ChildNodes(2).ChildNodes("ul").ChildNodes(1).InnerText.Replace(" views", "").Replace(",", "")

          ' Keeping only digits makes the count language-independent, e.g. "873 Aufrufe" gives
          ' "873".
          For Each c As Char In result.Views
            If Char.IsDigit(c) Then resultViews += c
          Next

          result.Views = resultViews

          searchResults.Add(result)

        Catch ex As Exception
        End Try

      Next

    End If

    Return searchResults

  End Function

#End Region

#Region "MetaCritics Methods"

  Private Function GetMetaCritics(ByVal source As String) As String

    Try

      Dim reviewDocument As New HtmlAgilityPack.HtmlDocument
      reviewDocument.LoadHtml(source)

      Dim ratingNodes As HtmlAgilityPack.HtmlNodeCollection = reviewDocument.DocumentNode.SelectNodes("//span[@class='metascore_w larger movie mixed']")
      If Not IsNothing(ratingNodes) Then
        Return ratingNodes(0).InnerText
      End If

      ratingNodes = reviewDocument.DocumentNode.SelectNodes("//span[@class='metascore_w larger movie positive']")
      If Not IsNothing(ratingNodes) Then
        Return ratingNodes(0).InnerText
      End If

    Catch ex As Exception
    End Try

    Return String.Empty

  End Function

  ''' <summary>
  ''' Only the positive user score class is matched; anything else yields an empty string.
  ''' </summary>
  Private Function GetMetaUsers(ByVal source As String) As String

    Try

      Dim reviewDocument As New HtmlAgilityPack.HtmlDocument
      reviewDocument.LoadHtml(source)

      Dim ratingNodes As HtmlAgilityPack.HtmlNodeCollection = reviewDocument.DocumentNode.SelectNodes("//div[@class='metascore_w user larger movie positive']")
      If Not IsNothing(ratingNodes) Then
        Return ratingNodes(0).InnerText
      End If

    Catch ex As Exception
    End Try

    Return String.Empty

  End Function

#End Region

#Region "NetFlix Methods"

  ''' <summary>
  ''' Returns h2 title entries with a relative href link. There is no Try, so an h2 without an
  ''' anchor child, or a page without a movieMeta div, throws out of the method.
  ''' </summary>
  Public Function GetNetFlixResults(ByVal source As String) As ArrayList

    Dim searchResults As New ArrayList
    Dim LinksDocument As New HtmlAgilityPack.HtmlDocument
    LinksDocument.LoadHtml(source)

    Dim docNode As HtmlAgilityPack.HtmlNodeCollection = LinksDocument.DocumentNode.SelectNodes("//h2[@class='title']")

    If Not IsNothing(docNode) Then

      For Each nd As HtmlNode In docNode

        If nd.Name = "h2" Then

          Dim result As New LinkResult

          result.Title = nd.ChildNodes(0).InnerText
          result.Title = CleanName(result.Title)

          ' <a href="/title/70260454?strkid=ref_hd_70260454_tt_3">

          result.Link = nd.ChildNodes("a").Attributes("href").Value

          Dim thisDoc As New HtmlAgilityPack.HtmlDocument
          thisDoc.LoadHtml(source)

          Dim infoNode As HtmlAgilityPack.HtmlNodeCollection = LinksDocument.DocumentNode.SelectNodes("//div[@class='movieMeta']")

          ' The query runs on the whole document, so every result takes its year from the first
          ' movieMeta div.
          result.Year = infoNode(0).ChildNodes(0).InnerText

          If Not String.IsNullOrEmpty(result.Year) Then
            searchResults.Add(result)
          End If

        End If

      Next

    End If

    Return searchResults

  End Function

#End Region

#Region "AlloCine Methods"

  ''' <summary>
  ''' Only the direct tr children of the first matching table are read, through fixed child indexes.
  ''' Rows missing that path are skipped by the Try, and rows with an empty year are dropped.
  ''' </summary>
  Public Function GetAllocineResults(ByVal source As String) As ArrayList

    Dim searchResults As New ArrayList

    Dim LinksDocument As New HtmlAgilityPack.HtmlDocument
    source = source.Replace("<b>", "").Replace("</b>", "")
    LinksDocument.LoadHtml(source)

    Dim MoviesNode As HtmlAgilityPack.HtmlNodeCollection = LinksDocument.DocumentNode.SelectNodes("//table[@class='totalwidth noborder purehtml']")

    If Not IsNothing(MoviesNode) Then

      For Each nd As HtmlNode In MoviesNode(0).ChildNodes

        If nd.Name = "tr" Then

          Try

            Dim result As New LinkResult

            result.Title = nd.ChildNodes(1).ChildNodes(0).ChildNodes(0).ChildNodes(1).InnerText.Replace(vbLf, "")

            result.Title = CleanName(result.Title)

            ' The link is the value of the first attribute of the row's anchor, whatever that
            ' attribute is.
            result.Link = nd.ChildNodes(0).ChildNodes(1).Attributes(0).Value
            result.Year = nd.ChildNodes(1).ChildNodes(0).ChildNodes(0).ChildNodes(5).ChildNodes(0).InnerText.Replace(vbLf, "")

            If Not String.IsNullOrEmpty(result.Year) Then
              searchResults.Add(result)
            End If

          Catch ex As Exception
          End Try

        End If

      Next

    End If

    Return searchResults

  End Function

  ''' <summary>
  ''' Critics use the first rating-item. Line feeds and spaces are removed and the decimal comma is
  ''' turned into a dot, so "3,8" gives "3.8".
  ''' </summary>
  Private Function GetAllocineCritics(ByVal source As String) As String

    Try

      Dim reviewDocument As New HtmlAgilityPack.HtmlDocument
      reviewDocument.LoadHtml(source)

      Dim ratingNodes As HtmlAgilityPack.HtmlNodeCollection = reviewDocument.DocumentNode.SelectNodes("//div[@class='rating-item']")
      If Not IsNothing(ratingNodes) Then
        Return ratingNodes(0).ChildNodes("div").ChildNodes(1).InnerText.Replace(vbLf, "").Replace(" ", "").Replace(",", ".")
      End If

    Catch ex As Exception
    End Try

    Return String.Empty

  End Function

  ''' <summary>
  ''' Users use the second rating-item. A page with fewer than two items throws inside the Try and
  ''' yields an empty string.
  ''' </summary>
  Private Function GetAllocineUsers(ByVal source As String) As String

    Try

      Dim reviewDocument As New HtmlAgilityPack.HtmlDocument
      reviewDocument.LoadHtml(source)

      Dim ratingNodes As HtmlAgilityPack.HtmlNodeCollection = reviewDocument.DocumentNode.SelectNodes("//div[@class='rating-item']")
      If Not IsNothing(ratingNodes) Then
        Return ratingNodes(1).ChildNodes("div").ChildNodes(1).InnerText.Replace(vbLf, "").Replace(" ", "").Replace(",", ".")
      End If

    Catch ex As Exception
    End Try

    Return String.Empty

  End Function

  ''' <summary>
  ''' Reads up to three actors from the cast cards and returns them as "name - role" lines joined by
  ''' CRLF. Each actor is also raised through AddToActors with its picture URL.
  ''' </summary>
  Private Function GetAllocineCast(ByVal source As String) As String

    Dim LinksDocument As New HtmlAgilityPack.HtmlDocument
    Dim name As String = String.Empty
    Dim role As String = String.Empty
    Dim pic As String = String.Empty
    Dim returnActors As String = String.Empty

    Dim listImages As New ArrayList

    LinksDocument.LoadHtml(source)

    '<div class="card mdl col-xs-6">
    ' 	  <a class="thumbnail" href="/personne/fichepersonne_gen_cpersonne=...html">
    '	    <img class="img " data-src="http://.../r_85_85/....jpg" alt="...">
    '	  </a>
    '	  <div class="center">
    '		  <div class="text-primary mrs fs16 text-nowrap">
    '		    <a href="/personne/fichepersonne_gen_cpersonne=...html">...</a>
    '		  </div>
    '		  <div class="fs16">Rôle : <abbr title="...">...</abbr></div>
    '	  </div>
    '</div>
    Dim trNode As HtmlAgilityPack.HtmlNodeCollection = LinksDocument.DocumentNode.SelectNodes("//div[@class='card mdl col-xs-6']")

    If Not IsNothing(trNode) Then

      For Each nd As HtmlNode In trNode

        Try

          ' The picture URL is cut to start at data-src=, then at the first "http", and ends at
          ' the next quote.
          pic = nd.InnerHtml.Remove(0, nd.InnerHtml.IndexOf("data-src="))
          pic = pic.Remove(0, pic.IndexOf("http"))
          pic = pic.Substring(0, pic.IndexOf(""""))

          ' Child indexes count the whitespace text nodes between tags. In the sample markup,
          ' index 3 is the center div, and its children 1 and 3 hold the name and the role.
          name = RemoveLineFeedsFrom(nd.ChildNodes(3).ChildNodes(1).InnerText)
          role = RemoveLineFeedsFrom(nd.ChildNodes(3).ChildNodes(3).InnerText).Replace("Rôle :", "")

          name = CleanName(name)
          role = CleanName(role)

          returnActors &= name & " - " & role & vbCrLf

          listImages.Add(pic)
          RaiseEvent AddToActors(name & " - " & role, pic)

          ' Only successfully parsed cards reach this count, so failing cards do not use up one of
          ' the three places.
          If listImages.Count = 3 Then Exit For

        Catch ex As Exception
        End Try

      Next

    End If

    Return returnActors

  End Function

#End Region

#Region "Rotten Methods"

  ''' <summary>
  ''' Reads the JSON embedded after "search-results-root" rather than the HTML. The text is cut from
  ''' the "movies" key to just before the first ");" and prefixed with "{", so "movies":[...]});
  ''' becomes {"movies":[...]}. The page text must close the object itself.
  ''' </summary>
  Public Function GetRottenResults(ByVal source As String) As ArrayList

    Dim searchResults As New ArrayList

    Try

      source = source.Remove(0, source.IndexOf("search-results-root"))
      source = source.Remove(0, source.IndexOf("""movies"""))
      source = source.Substring(0, source.IndexOf(");"))
      source = "{" & source

      Dim jObject As JObject = JObject.Parse(source)
      ' With zero movies the loop runs from 0 To -1, so no results are added. An error partway
      ' through keeps the results already added.
      Dim length As Integer = jObject.SelectToken("movies").Count - 1

      For i As Integer = 0 To length

        Dim result As New LinkResult
        result.Title = jObject.SelectToken("movies").Item(i).SelectToken("name").ToString.Replace("""", "")
        result.Year = jObject.SelectToken("movies").Item(i).SelectToken("year").ToString
        result.Link = jObject.SelectToken("movies").Item(i).SelectToken("url").ToString.Replace("""", "")
        searchResults.Add(result)

      Next

    Catch ex As Exception
    End Try

    Return searchResults

  End Function

  ''' <summary>
  ''' Returns the critic score without its percent sign, e.g. "87%" gives "87", or an empty string
  ''' when the node is missing or the path fails.
  ''' </summary>
  Private Function GetRottenCritics(ByVal source As String) As String

    Try

      Dim reviewDocument As New HtmlAgilityPack.HtmlDocument
      reviewDocument.LoadHtml(source)

      Dim ratingNode As HtmlAgilityPack.HtmlNodeCollection = reviewDocument.DocumentNode.SelectNodes("//div[@class='critic-score meter']")
      If Not IsNothing(ratingNode) Then
        Return ratingNode(0).ChildNodes(1).ChildNodes(3).InnerText.Replace("%", "")
      End If

    Catch ex As Exception
    End Try

    Return String.Empty

  End Function

  Private Function GetRottenUsers(ByVal source As String) As String

    Try

      Dim reviewDocument As New HtmlAgilityPack.HtmlDocument
      reviewDocument.LoadHtml(source)

      Dim ratingNode As HtmlAgilityPack.HtmlNodeCollection = reviewDocument.DocumentNode.SelectNodes("//div[@class='audience-score meter']")
      If Not IsNothing(ratingNode) Then
        ' The collection's string indexer picks its first node named "div". Named children are
        ' then followed down to the span, and the percent sign is removed.
        Return ratingNode("div").ChildNodes("a").ChildNodes("div").ChildNodes(3).ChildNodes("div").ChildNodes("span").InnerText.Replace("%", "")
      End If

    Catch ex As Exception
    End Try

    Return String.Empty

  End Function

#End Region

End Class
