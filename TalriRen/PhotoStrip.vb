''' <summary>
''' Collects up to four film still image links into the PhotoStrip collection by querying Google and
''' Bing image search with the film's name and year. FindPhotoStrips is the entry point: it runs a
''' Google pass, can retry Google with WebName, then runs Bing with the saved name and can retry
''' Bing with WebName, and each stage runs only while fewer than four links are held. Both search
''' methods build their query text through PhotoStripGetFilmForSearch and parse the page into photo
''' results. They filter those results by resolution and by the LinkIsOk block list, clean each
''' result's title text, and keep a link only when that text matches the film name. Google results
''' from doubtful hosts or sizes are parked in MiddleRiskPics and HighRiskPics, which
''' FindPhotoStrips drains only when the searches leave the strip short.
''' </summary>
Public Class PhotoStrip
  Inherits SearchEngine

  ''' <summary>
  ''' Google results whose host is on the first doubtful list. Only PhotoStripGoogleFindPhotos fills
  ''' it, IsInMiddleRisk keeps it free of repeats, and FindPhotoStrips reads it only after every
  ''' search stage leaves the strip short. It is private and nothing in this class clears it, so its
  ''' entries last as long as the instance and a second FindPhotoStrips call still sees them.
  ''' </summary>
  Private MiddleRiskPics As New List(Of String)
  ''' <summary>
  ''' Second fallback tier, read only after MiddleRiskPics. It holds Google results from a second
  ''' host list or with one of five exact width/height pairs. Like MiddleRiskPics it is never
  ''' cleared here and is kept free of repeats by IsInHighRisk.
  ''' </summary>
  Private HighRiskPics As New List(Of String)

  ''' <summary>
  ''' Tags this engine's results as photo strips for code that works through the base class.
  ''' </summary>
  Public Overrides ReadOnly Property Source() As EnumSource
    Get
      Return EnumSource.PhotoStrips
    End Get
  End Property

#Region "Constructor"
  Public Sub New(ByVal SC As Film.FilmSearchCriteria)
    ' Hands the search criteria to SearchEngine. The only state declared in this class is the two
    ' risk lists, which start empty.
    MyBase.New(SC)
  End Sub
#End Region

#Region "History Imdb"

  '################################################################################################################################
  Public Sub FindPhotoStrips()
    '################################################################################################################################
    Try
      ' Stays empty when SearchName is empty. In that case the Bing stage below searches with an
      ' empty name, and in the Italy case the restore step sets WebName to empty.
      Dim OriginalName As String = String.Empty
      '-------------------getting photo strip in google
      If Not String.IsNullOrEmpty(SearchName) Then
        ' For Italian titles with a distinct, non-empty WebName, the first Google pass searches
        ' WebName, and the real SearchName is kept in OriginalName. Country is compared after
        ' ToLower, so "Italy" and "ITALY" both match.
        If SearchName <> WebName AndAlso Country.ToLower = "italy" AndAlso Not String.IsNullOrEmpty(WebName) Then
          OriginalName = SearchName
          SearchName = WebName
        Else
          OriginalName = SearchName
        End If
        ' The Google method can run up to three query variants and skips the later ones once four
        ' links are held.
        PhotoStripFindPhotosInGoogle()
      End If

      ' Writes OriginalName into WebName, while SearchName keeps the former WebName, so the two
      ' names end up swapped for the rest of the method. Example: SearchName "A" and WebName "B"
      ' become SearchName "B" and WebName "A".
      If OriginalName <> WebName AndAlso Country.ToLower = "italy" AndAlso Not String.IsNullOrEmpty(WebName) Then
        WebName = OriginalName
      End If

      '-------------------if not enought photos getting photostrip in google with imdb name
      If PhotoStrip.Count < 4 AndAlso SearchName.ToLower <> WebName.ToLower AndAlso WebName.Length > 3 AndAlso PhotoStrip.Count + MiddleRiskPics.Count < 4 AndAlso Not String.IsNullOrEmpty(WebName) Then
        ' SearchName now holds WebName and keeps it until the Bing stage resets it.
        SearchName = WebName
        If PhotoStrip.Count < 4 Then
          PhotoStripFindPhotosInGoogle()
        End If
      End If

      '-------------------if not enought photos getting photostrip in bing
      If PhotoStrip.Count < 4 Then
        ' Bing starts from the name saved in OriginalName, which undoes any switch made for the
        ' Google passes.
        SearchName = OriginalName
        PhotoStripFindPhotosInBing()
      End If

      '-------------------if not enought photos getting photostrip in bing with web name
      If PhotoStrip.Count < 4 AndAlso OriginalName.Length > 8 AndAlso SearchName <> WebName AndAlso Not String.IsNullOrEmpty(WebName) Then
        ' Nothing restores SearchName after this, so it stays as WebName when the method returns.
        SearchName = WebName
        PhotoStripFindPhotosInBing()
      End If

      '-------------------if not enought photos feeding photostrip with middle risk photos
      If PhotoStrip.Count < 4 AndAlso MiddleRiskPics.Count > 0 Then
        ' Fills the strip in list order, skips links already present and any that fail
        ' Statics.IsImageOK, and stops once four are held. Example: the strip has 2 links and
        ' MiddleRiskPics holds three, the first of which fails the image check; the second and
        ' third are added and the loop exits at 4.
        For index As Integer = 0 To MiddleRiskPics.Count - 1
          If Not IsInPhotoStrip(MiddleRiskPics(index)) Then
            If Statics.IsImageOK(MiddleRiskPics(index)) Then PhotoStrip.Add(MiddleRiskPics(index))
            If PhotoStrip.Count = 4 Then Exit For
          End If
        Next
      End If

      '-------------------if not enought photos feeding photostrip with high risk photos
      If PhotoStrip.Count < 4 AndAlso HighRiskPics.Count > 0 Then
        ' The same fill from the high-risk list. It only runs when the middle-risk links could not
        ' bring the strip to four.
        For index As Integer = 0 To HighRiskPics.Count - 1
          If Not IsInPhotoStrip(HighRiskPics(index)) Then
            If Statics.IsImageOK(HighRiskPics(index)) Then PhotoStrip.Add(HighRiskPics(index))
            If PhotoStrip.Count = 4 Then Exit For
          End If
        Next
      End If

    Catch ex As Exception
    End Try
  End Sub

  '#######################################################################################################################
  Private Sub PhotoStripFindPhotosInBing()
    '#######################################################################################################################
    Dim BingUrl As String = "http://www.bing.com/images/search?&q="
    Dim Source As String = String.Empty
    ' ReplaceToDots is False, so spaces in the name become "+" and the query reads
    ' word+word+year+movie.
    Dim searchQuery As String = PhotoStripGetFilmForSearch(False)
    ' Example: SearchName "Rear Window" and Year 1954 give q=Rear+Window+1954+movie++-IMCDb.org,
    ' followed by the wide-aspect filter and the FORM marker.
    BingUrl &= searchQuery & "+" & Year & "+movie++-IMCDb.org&qft=+filterui:aspect-wide&FORM=R5IR"
    Source = FindUtils.GetHtml(BingUrl)
    Dim photos As New ArrayList
    ' Replaces the empty ArrayList made above with the parser's result. For Each casts each
    ' element to FindUtils.PhotoResult, and any exception in this method reaches the Catch in
    ' FindPhotoStrips, which ends the search.
    photos = FindUtils.GetBingPhotos(Source)
    For Each itm As FindUtils.PhotoResult In photos
      Dim loLink As String = itm.Pic
      Dim loHeight As String = itm.Height
      Dim loWidth As String = itm.Width
      Dim loTitle As String = itm.Title
      ' Resolution is checked as one "width height" string, for example "1280 720", through
      ' Resolutions.CheckBRes. The Google scan uses CheckGRes instead.
      If Not Resolutions.CheckBRes(loWidth & " " & loHeight) Then Continue For
      ' LinkIsOk rejects a link by host or path fragment before any title work is done.
      If Not LinkIsOk(loLink) Then Continue For

      ' Decodes percent-encoded =, ? and & in the image URL, so the stored link and the duplicate
      ' checks use the decoded form.
      loLink = loLink.Replace("%3D", "=").Replace("%3F", "?").Replace("%26", "&")

      ' Results whose title is shorter than SearchName are skipped entirely, and that includes the
      ' four-link stop check at the end of this block.
      If Not String.IsNullOrEmpty(loTitle) AndAlso loTitle.Length >= SearchName.Length Then
        loTitle = loTitle.Replace("<b>", "").Replace("</b>", "")

        'only keep part up to
        If loTitle.Contains("(") Then
          ' Keeps only the text before the first "(". Example: "Rear Window (1954) still" becomes
          ' "Rear Window ".
          loTitle = loTitle.Substring(0, loTitle.IndexOf("("))
        End If

        'remove everything until ")"
        If loTitle.Contains(") ") Then
          Try
            ' Handles titles where a ")" comes before any "(": everything up to and including the
            ' ") " pair is dropped.
            loTitle = loTitle.Remove(0, loTitle.IndexOf(") ") + 2)
          Catch ex As Exception
          End Try
        End If

        ' Hyphens, underscores and dots become spaces, and triple and double spaces are collapsed
        ' once, so "Rear_Window.still" reads "Rear Window still" before FindUtils.CleanName runs.
        loTitle = loTitle.Replace("-", " ")
        loTitle = loTitle.Replace("_", " ")
        loTitle = loTitle.Replace(".", " ")
        loTitle = loTitle.Replace("   ", " ").Replace("  ", " ")
        loTitle = FindUtils.CleanName(loTitle)
        loTitle = loTitle.Replace(";", "")
        loTitle = loTitle.Replace(";", "")
        ' Removes listing prefixes, leftover entities, stray characters and the word
        ' "Documentary", so that mostly name text is left to compare.
        loTitle = loTitle.Replace("Tags: ", "")
        loTitle = loTitle.Replace("+", " ")
        loTitle = loTitle.Replace("''", "")
        loTitle = loTitle.Replace("''", "")
        loTitle = loTitle.Replace("&#8217", "'")
        loTitle = loTitle.Replace("¢", "a")
        loTitle = loTitle.Replace("´", "o")
        loTitle = loTitle.Replace("\'", "'")
        loTitle = loTitle.Replace("ï»¿", "")
        loTitle = loTitle.Replace("Documentary", "")

        ' lsFilm is a working copy of SearchName, so removing apostrophes from it below leaves
        ' SearchName unchanged.
        Dim lsFilm As String = SearchName
        'remove suspicious characters at end of URL
        Try
          ' Drops everything from the first "}" onward and any trailing commas before the link is
          ' checked and stored.
          If loLink.IndexOf("}") <> -1 Then loLink = loLink.Substring(0, loLink.IndexOf("}"))
        Catch ex As Exception
        End Try

        Try
          loLink = loLink.TrimEnd(CType(",", Char))
        Catch ex As Exception
        End Try

        'Drop first words from loTitle, until one of the first 2 words from tmp appear
        If lsFilm.IndexOf(" ") > 2 Then
          Try
            If loTitle.Contains(lsFilm.ToLower.Substring(0, lsFilm.IndexOf(" ") + 1)) Then loTitle = loTitle.Remove(0, loTitle.ToLower.IndexOf(lsFilm.ToLower.Substring(0, lsFilm.IndexOf(" ") + 1)))
          Catch ex As Exception
          End Try

          Try
            ' A second attempt with apostrophes removed from the name, so "Don't Look" can anchor
            ' on a title written "dont look".
            lsFilm = lsFilm.Replace("'", "")
            If loTitle.Contains(lsFilm.ToLower.Substring(0, lsFilm.IndexOf(" ") + 1)) Then loTitle = loTitle.Remove(0, loTitle.ToLower.IndexOf(lsFilm.ToLower.Substring(0, lsFilm.IndexOf(" ") + 1)))
          Catch ex As Exception
          End Try

        Else
          Try
            ' Names with no space, or with a first word of one or two characters such as "Up in
            ' the Air", are anchored on the whole lowercased name instead.
            If loTitle.Contains(lsFilm.ToLower) Then loTitle = loTitle.Remove(0, loTitle.ToLower.IndexOf(lsFilm.ToLower))
          Catch ex As Exception
          End Try
        End If

        'removing everything after year
        Try
          ' Drops everything from " 19" or " 20" onward as a year suffix. Example: "rear window
          ' 1954 hd" becomes "rear window". Any word after a space that starts with those digits
          ' is cut the same way.
          If loTitle.Contains(" 19") Then loTitle = loTitle.Substring(0, loTitle.IndexOf(" 19"))
        Catch ex As Exception
        End Try

        Try
          If loTitle.Contains(" 20") Then loTitle = loTitle.Substring(0, loTitle.IndexOf(" 20"))
        Catch ex As Exception
        End Try


        Try
          ' When the title still lacks the exact name, a loose " s " becomes "'s ". For names
          ' without a colon, the text up to and including the first colon is also dropped, along
          ' with leading spaces.
          If Not loTitle.Contains(SearchName) Then
            loTitle = loTitle.Replace(" s ", "'s ")
            If loTitle.Contains(":") AndAlso Not SearchName.Contains(":") Then
              loTitle = loTitle.Remove(0, loTitle.IndexOf(":") + 1).TrimStart(CType(" ", Char))
            End If
          End If
        Catch ex As Exception
        End Try

        ' Removes " /" separators unless the name itself contains one.
        If loTitle.Contains(" /") AndAlso Not SearchName.Contains(" /") Then
          loTitle = loTitle.Replace(" /", "")
        End If

        ' Title and name are tested with FindUtils.AreContains in both argument orders. A
        ' lowercase "cover" in the title or the link then rejects the result.
        If FindUtils.AreContains(loTitle, SearchName) OrElse FindUtils.AreContains(SearchName, loTitle) Then
          If Not loTitle.ToLower.Contains("cover") AndAlso Not loLink.ToLower.Contains("cover") Then
            ' Adds the link only when it is new to the strip, the cleaned title is not empty and
            ' Statics.IsImageOK accepts it. Bing results never go to the risk lists.
            If Not IsNothing(PhotoStrip) AndAlso Not IsInPhotoStrip(loLink) AndAlso Not String.IsNullOrEmpty(loTitle) AndAlso Statics.IsImageOK(loLink) Then
              PhotoStrip.Add(loLink)
            End If
          End If
        End If
        ' Stops reading results once the strip holds four links. This check sits inside the
        ' title-length block, so only results that passed that block trigger it.
        If PhotoStrip.Count = 4 Then Exit For
      End If
    Next
  End Sub

  '################################################################################################################################
  Private Sub PhotoStripFindPhotosInGoogle()
    '################################################################################################################################
    Dim GoogleUrl As String = "http://www.google.co.il/search?hl=en&site=imghp&q="
    Dim Source As String = String.Empty
    Dim SearchNameOK As String = SearchName
    ' Builds the same '+'-joined query text as the Bing search.
    Dim searchQuery As String = PhotoStripGetFilmForSearch(False)
    ' Documentary titles get a single query with "documentary" in place of "movie". When
    ' My.Settings.SpecificGenre is set they take the movie route instead. Every query carries the
    ' -IMCDb.org and -youtube exclusions and asks for image results (tbm=isch) of medium size
    ' (isz:m).
    If Genre.ToLower.Contains("documentary") AndAlso Not My.Settings.SpecificGenre Then
      GoogleUrl &= searchQuery & "+" & Year & "+documentary+-IMCDb.org+-youtube&tbm=isch&tbs=isz:m"
      Source = FindUtils.GetSource(GoogleUrl)
      PhotoStripGoogleFindPhotos(Source)
    Else
      GoogleUrl = "http://images.google.com/images?hl=en&source=hp&q="
      ' The first movie query requires the quoted name in the page title through intitle:, which
      ' is percent-encoded as intitle%3A, and adds the year.
      GoogleUrl &= "intitle%3A" & """" & searchQuery & """" & "+" & Year & "+movie+-IMCDb.org+-youtube&tbm=isch&tbs=isz:m"
      Source = FindUtils.GetSource(GoogleUrl)
      PhotoStripGoogleFindPhotos(Source)

      ' Runs only if the strip is still short: the same query without intitle, keeping the year.
      If PhotoStrip.Count < 4 Then
        GoogleUrl = "http://images.google.com/images?hl=en&source=hp&q="
        GoogleUrl &= searchQuery & "+" & Year & "+movie+-IMCDb.org+-youtube&tbm=isch&tbs=isz:m"
        Source = FindUtils.GetSource(GoogleUrl)
        PhotoStripGoogleFindPhotos(Source)
      End If

      ' The last attempt uses intitle with the quoted name but no year, so it also matches pages
      ' that do not mention the year.
      If PhotoStrip.Count < 4 Then
        GoogleUrl = "http://images.google.com/images?hl=en&source=hp&q="
        GoogleUrl &= "intitle%3A" & """" & searchQuery & """" & "+movie+-IMCDb.org+-youtube&tbm=isch&tbs=isz:m"
        Source = FindUtils.GetSource(GoogleUrl)
        PhotoStripGoogleFindPhotos(Source)
      End If

    End If
  End Sub

  '################################################################################################################################
  Private Sub PhotoStripGoogleFindPhotos(ByVal WebSource As String)
    '################################################################################################################################
    Try
      Dim photos As New ArrayList
      ' The whole loop sits in a Try with an empty Catch, so one failing result ends the scan of
      ' this page. The caller then goes on with its next query if the strip is still short.
      photos = FindUtils.GetGooglePhotos(WebSource)
      For Each itm As FindUtils.PhotoResult In photos
        Dim lsUrl As String = String.Empty
        ' "&amp;" is removed outright, not turned into "&".
        Dim loLink As String = itm.Pic.Replace("&amp;", "")
        Dim loHeight As String = itm.Height
        Dim loWidth As String = itm.Width
        Dim loTitle As String = itm.Title
        Dim loInfo As String = itm.Info

        ' Size is checked with Resolutions.CheckGRes on the "width height" string, then the link
        ' goes through the host block list.
        If Not Resolutions.CheckGRes(loWidth & " " & loHeight) Then Continue For
        If Not LinkIsOk(loLink) Then Continue For
        ' Only links ending in .jpg, .png or jpeg, in any case, are processed; all others are
        ' skipped without notice.
        If loLink.ToString.ToLower.EndsWith(".jpg") OrElse loLink.ToString.ToLower.EndsWith(".png") OrElse loLink.ToString.ToLower.EndsWith("jpeg") Then
          loLink = loLink.Replace("%3D", "=").Replace("%3F", "?").Replace("%26", "&")
          ' Also decodes double-encoded sequences: "%2525" becomes "%" and "%252B" becomes "+".
          loLink = loLink.Replace("%2525", "%").Replace("%252B", "+")

          'check if title is empty
          If (Not String.IsNullOrEmpty(loTitle) AndAlso loTitle.Length >= SearchName.Length) OrElse (Not String.IsNullOrEmpty(loInfo) AndAlso loInfo.Length >= SearchName.Length) Then
            loTitle = loTitle.Replace("<b>", "").Replace("</b>", "")
            loInfo = loInfo.Replace("<b>", "").Replace("</b>", "")

            If loTitle.Contains("Data:") Then
              ' Text from "Data:" onward is dropped from both fields.
              loTitle = loTitle.Substring(0, loTitle.IndexOf("Data:"))
            End If
            If loInfo.Contains("Data:") Then
              loInfo = loInfo.Substring(0, loInfo.IndexOf("Data:"))
            End If

            'cleaning name
            'if contains / before name then drop it and all before it
            If loTitle.Contains("/") AndAlso loTitle.ToLower.IndexOf("/") < loTitle.ToLower.IndexOf(SearchName.ToLower) Then loTitle = loTitle.Remove(0, loTitle.IndexOf("/") + 2)
            If loInfo.Contains("/") AndAlso loInfo.ToLower.IndexOf("/") < loInfo.ToLower.IndexOf(SearchName.ToLower) Then loInfo = loInfo.Remove(0, loInfo.IndexOf("/") + 2)
            ' Parentheses are deleted but their contents are kept, unlike the Bing scan, which
            ' cuts at "(". A year in brackets therefore survives until the year cut below.
            loTitle = loTitle.Replace("(", "")
            loInfo = loInfo.Replace("(", "")
            loTitle = loTitle.Replace(")", "")
            loInfo = loInfo.Replace(")", "")
            ' The "Ã" to "a" swap applies only when the name contains " a " as a separate word.
            If SearchName.Contains(" a ") Then
              loTitle = loTitle.Replace("Ã", "a")
              loInfo = loInfo.Replace("Ã", "a")
            End If
            ' Plus signs become spaces unless the name itself uses "+".
            If Not SearchName.Contains("+") Then
              loTitle = loTitle.Replace("+", " ")
              loInfo = loInfo.Replace("+", " ")
            End If
            loTitle = loTitle.Replace("_", " ")
            loInfo = loInfo.Replace("_", " ")
            loTitle = loTitle.Replace("œ", " ")
            loInfo = loInfo.Replace("œ", " ")
            loTitle = loTitle.Replace(".", " ")
            loInfo = loInfo.Replace(".", " ")
            loTitle = loTitle.Replace("   ", " ").Replace("  ", " ")
            loInfo = loInfo.Replace("   ", " ").Replace("  ", " ")
            ' CleanName runs after separators are turned into spaces and spaces are collapsed.
            ' After it, further prefixes, entities and stray characters are stripped from both
            ' fields.
            loTitle = FindUtils.CleanName(loTitle)
            loInfo = FindUtils.CleanName(loInfo)
            loTitle = loTitle.Replace(";", "")
            loInfo = loInfo.Replace(";", "")
            loTitle = loTitle.Replace(";", "")
            loInfo = loInfo.Replace(";", "")
            loTitle = loTitle.Replace("Tags: ", "")
            loInfo = loInfo.Replace("Tags: ", "")
            loTitle = loTitle.Replace("''", "")
            loInfo = loInfo.Replace("''", "")
            loTitle = loTitle.Replace("''", "")
            loInfo = loInfo.Replace("''", "")
            loTitle = loTitle.Replace("&#8217", "'")
            loInfo = loInfo.Replace("&#8217", "'")
            loTitle = loTitle.Replace("ed2k: ", "")
            loInfo = loInfo.Replace("ed2k: ", "")
            loTitle = loTitle.Replace("[Thai] ", "")
            loInfo = loInfo.Replace("[Thai] ", "")
            loTitle = loTitle.Replace("\u0026#39", "'")
            loInfo = loInfo.Replace("\u0026#39", "'")

            ' lsFilm loses its colons when either field lacks one, so a name like "Alien:
            ' Resurrection" can still anchor in text written without the colon.
            Dim lsFilm As String = SearchName
            If lsFilm.Contains(":") AndAlso Not loTitle.Contains(":") Then
              lsFilm = lsFilm.Replace(":", "")
            End If
            If lsFilm.Contains(":") AndAlso Not loInfo.Contains(":") Then
              lsFilm = lsFilm.Replace(":", "")
            End If

            'keeps only what after filmname
            'Drop first words from loTitle, until one of the first 2 words from tmp appear
            Try
              ' Trims the title to start at the name. If the first word is longer than eight
              ' characters, that word alone is searched case-insensitively; otherwise the word
              ' plus its space is used, with a case-sensitive Contains and a lowercased IndexOf.
              ' Single-word names use the whole name. Example: "Apocalypse Now" with the title
              ' "Watch Apocalypse Now" searches for "apocalypse", finds it at 6, and leaves
              ' "Apocalypse Now".
              If lsFilm.Contains(" ") Then
                If lsFilm.ToLower.Substring(0, lsFilm.IndexOf(" ")).Length > 8 Then
                  If loTitle.ToLower.Contains(lsFilm.ToLower.Substring(0, lsFilm.IndexOf(" "))) Then loTitle = loTitle.Remove(0, loTitle.ToLower.IndexOf(lsFilm.ToLower.Substring(0, lsFilm.IndexOf(" "))))
                ElseIf loTitle.Contains(lsFilm.ToLower.Substring(0, lsFilm.IndexOf(" ") + 1)) Then
                  loTitle = loTitle.Remove(0, loTitle.ToLower.IndexOf(lsFilm.ToLower.Substring(0, lsFilm.IndexOf(" ") + 1)))
                End If
              ElseIf loTitle.ToLower.IndexOf(lsFilm.ToLower) <> -1 Then
                loTitle = loTitle.Remove(0, loTitle.ToLower.IndexOf(lsFilm.ToLower))
              End If
            Catch ex As Exception
            End Try

            Try
              ' Applies the same start-at-the-name trim to the info text.
              If lsFilm.Contains(" ") Then
                If lsFilm.ToLower.Substring(0, lsFilm.IndexOf(" ")).Length > 8 Then
                  If loInfo.ToLower.Contains(lsFilm.ToLower.Substring(0, lsFilm.IndexOf(" "))) Then loInfo = loInfo.Remove(0, loInfo.ToLower.IndexOf(lsFilm.ToLower.Substring(0, lsFilm.IndexOf(" "))))
                ElseIf loInfo.Contains(lsFilm.ToLower.Substring(0, lsFilm.IndexOf(" ") + 1)) Then
                  loInfo = loInfo.Remove(0, loInfo.ToLower.IndexOf(lsFilm.ToLower.Substring(0, lsFilm.IndexOf(" ") + 1)))
                End If
              ElseIf loInfo.ToLower.IndexOf(lsFilm.ToLower) <> -1 Then
                loInfo = loInfo.Remove(0, loInfo.ToLower.IndexOf(lsFilm.ToLower))
              End If
            Catch ex As Exception
            End Try

            Try
              ' Repeats the first-word trim with apostrophes gone. For a name with no space,
              ' IndexOf gives -1 and Substring(0, 0) is empty. Contains("") is then True and
              ' IndexOf("") is 0, so Remove(0, 0) leaves the text unchanged.
              lsFilm = lsFilm.Replace("'", "")
              If loTitle.Contains(lsFilm.ToLower.Substring(0, lsFilm.IndexOf(" ") + 1)) Then loTitle = loTitle.Remove(0, loTitle.ToLower.IndexOf(lsFilm.ToLower.Substring(0, lsFilm.IndexOf(" ") + 1)))
            Catch ex As Exception
            End Try
            Try
              ' The same repeat for the info text; lsFilm is already free of apostrophes at this
              ' point.
              lsFilm = lsFilm.Replace("'", "")
              If loInfo.Contains(lsFilm.ToLower.Substring(0, lsFilm.IndexOf(" ") + 1)) Then loInfo = loInfo.Remove(0, loInfo.ToLower.IndexOf(lsFilm.ToLower.Substring(0, lsFilm.IndexOf(" ") + 1)))
            Catch ex As Exception
            End Try

            'removing everything after year
            Try
              ' The year cut from the Bing scan, applied to both fields: text from " 19" or " 20"
              ' onward is dropped.
              If loTitle.Contains(" 19") Then loTitle = loTitle.Substring(0, loTitle.IndexOf(" 19"))
            Catch ex As Exception
            End Try

            Try
              If loInfo.Contains(" 19") Then loInfo = loInfo.Substring(0, loInfo.IndexOf(" 19"))
            Catch ex As Exception
            End Try

            Try
              If loTitle.Contains(" 20") Then loTitle = loTitle.Substring(0, loTitle.IndexOf(" 20"))
            Catch ex As Exception
            End Try

            Try
              If loInfo.Contains(" 20") Then loInfo = loInfo.Substring(0, loInfo.IndexOf(" 20"))
            Catch ex As Exception
            End Try

            'remove unwanted characters
            Try
              ' Removes " -" and commas unless the name contains them. Example: "Rear Window -
              ' still" becomes "Rear Window still".
              If loTitle.Contains(" -") AndAlso Not SearchName.Contains(" -") Then loTitle = loTitle.Replace(" -", "")
              If loTitle.Contains(",") AndAlso Not SearchName.Contains(",") Then loTitle = loTitle.Replace(",", "")
            Catch ex As Exception
            End Try
            Try
              If loInfo.Contains(" -") AndAlso Not SearchName.Contains(" -") Then loInfo = loInfo.Replace(" -", "")
              If loInfo.Contains(",") AndAlso Not SearchName.Contains(",") Then loInfo = loInfo.Replace(",", "")
            Catch ex As Exception
            End Try

            If loTitle.Contains(" /") AndAlso Not SearchName.Contains(" /") Then
              loTitle = loTitle.Replace(" /", "")
            End If
            If loInfo.Contains(" /") AndAlso Not SearchName.Contains(" /") Then
              loInfo = loInfo.Replace(" /", "")
            End If

            ' For titles containing "images a", the link with hyphens turned into spaces becomes
            ' an extra candidate text. A URL path such as rear-window-still can then match the
            ' name through lsUrl.
            If loTitle.ToLower.Contains("images a") Then
              lsUrl = loLink.Replace("-", " ")
            End If

            ' Drops the text through the first colon, but only when the name has no colon and the
            ' field does not already start with the name.
            If loTitle.Contains(":") AndAlso Not SearchName.Contains(":") AndAlso Not loTitle.ToLower.StartsWith(SearchName.ToLower) Then loTitle = loTitle.Remove(0, loTitle.IndexOf(":") + 1).TrimStart(CType(" ", Char))
            If loInfo.Contains(":") AndAlso Not SearchName.Contains(":") AndAlso Not loInfo.ToLower.StartsWith(SearchName.ToLower) Then loInfo = loInfo.Remove(0, loInfo.IndexOf(":") + 1).TrimStart(CType(" ", Char))
            ' At least one cleaned field must be non-empty for the result to be judged at all.
            If Not String.IsNullOrEmpty(loTitle) OrElse Not String.IsNullOrEmpty(loInfo) Then
              ' An empty branch means accept and Else skips the result. The cover test rejects a
              ' result when either the text or the link contains "cover". lsUrl is set only for
              ' "images a" titles.
              If (FindUtils.AreContains(loTitle, SearchName) OrElse FindUtils.AreContains(SearchName, loTitle) OrElse ContainsInAlternative(loTitle)) AndAlso (Not loTitle.ToLower.Contains("cover") AndAlso Not loLink.ToLower.Contains("cover")) Then
              ElseIf Not String.IsNullOrEmpty(lsUrl) AndAlso (FindUtils.AreContains(lsUrl, lsFilm) OrElse ContainsInAlternative(lsUrl)) Then
              ElseIf (FindUtils.AreContains(loInfo, SearchName) OrElse FindUtils.AreContains(SearchName, loInfo) OrElse ContainsInAlternative(loInfo)) AndAlso (Not loInfo.ToLower.Contains("cover") AndAlso Not loLink.ToLower.Contains("cover")) Then
              ElseIf Not String.IsNullOrEmpty(lsUrl) AndAlso (FindUtils.AreContains(lsUrl, lsFilm) OrElse ContainsInAlternative(lsUrl)) Then
              Else
                Continue For
              End If
              ' Accepted links that are new to the strip are sorted into three tiers. Hosts on the
              ' first list go to MiddleRiskPics. Hosts on the second list, or one of five exact
              ' width/height string pairs, go to HighRiskPics. All other links join the strip only
              ' if Statics.IsImageOK passes. The first list is tested first, so a link matching
              ' both lists becomes middle risk, and risk-list links skip IsImageOK until
              ' FindPhotoStrips uses them.
              If Not IsNothing(PhotoStrip) AndAlso Not IsInPhotoStrip(loLink) Then
                If loLink.Contains("filmbaza") OrElse loLink.Contains("noob.hu") OrElse loLink.Contains("motionempire") OrElse loLink.Contains("kastatic") OrElse loLink.Contains("lookpic") OrElse loLink.Contains("movietrailers.dk") OrElse loLink.Contains("bluenix.net") OrElse loLink.Contains("tinypic") OrElse loLink.Contains("hotfile") OrElse loLink.Contains("diabloo") OrElse loLink.Contains("allposters") OrElse loLink.Contains("virginmedia") OrElse loLink.Contains("photobucket") OrElse loLink.Contains("wikia.com") OrElse loLink.Contains("knoji.com") OrElse loLink.Contains("xooimage.com") OrElse loLink.Contains("tv-movie-reviews") OrElse loLink.Contains("sceper.eu") OrElse loLink.Contains("flickr") OrElse loLink.Contains("7torrent.net") OrElse loLink.Contains("torrentszona.com") OrElse loLink.Contains("fc-img.com") OrElse loLink.Contains("bluenix.net") OrElse loLink.Contains("poonde.com") OrElse loLink.Contains("webzoom") OrElse loLink.Contains("bgbanana.com") OrElse loLink.Contains("thi.uloz.to") OrElse loLink.Contains("moviesmackdown") OrElse loLink.Contains("static-bluray") OrElse loLink.Contains("shopbop.sp1") Then
                  If Not IsInMiddleRisk(loLink) Then MiddleRiskPics.Add(loLink)
                ElseIf loLink.Contains("imageshack") OrElse loLink.Contains("ytimg") OrElse loLink.Contains("auctiva") OrElse (loWidth = "560" AndAlso loHeight = "315") OrElse (loWidth = "720" AndAlso loHeight = "304") OrElse (loWidth = "454" AndAlso loHeight = "341") OrElse (loWidth = "800" AndAlso loHeight = "600") OrElse (loWidth = "580" AndAlso loHeight = "435") Then
                  If Not IsInHighRisk(loLink) Then HighRiskPics.Add(loLink)
                ElseIf Statics.IsImageOK(loLink) Then
                  PhotoStrip.Add(loLink)
                End If
              End If
            End If

            ' Four strip links end the scan of this page; links added to the risk lists do not
            ' count toward that limit.
            If PhotoStrip.Count = 4 Then Exit For
          End If

        End If

      Next

    Catch ex As Exception
    End Try

  End Sub

  '################################################################################################################################
  Private Function ContainsInAlternative(ByVal name As String) As Boolean
    '################################################################################################################################
    If AlternativeName.Count = 0 Then Return False
    ' Tests each alternative name with FindUtils.AreContains, first as (alternative, text), then
    ' in reverse order with ":" and "-" removed from both strings. Returns True on the first hit,
    ' and False when AlternativeName is empty or nothing matches.
    For Each lsName As String In AlternativeName
      If FindUtils.AreContains(lsName, name) OrElse FindUtils.AreContains(name.Replace(":", "").Replace("-", ""), lsName.Replace(":", "").Replace("-", "")) Then Return True
    Next
    Return False
  End Function

  '################################################################################################################################
  Private Function LinkIsOk(ByVal PicLink As String) As Boolean
    '################################################################################################################################
    If Not PicLink.Contains("imagehost.") AndAlso Not PicLink.Contains("mydownloadcity") AndAlso Not PicLink.Contains("stagevu") AndAlso Not PicLink.Contains("oneddl") AndAlso Not PicLink.Contains("imageguru") AndAlso Not PicLink.Contains("pix2links") AndAlso Not PicLink.Contains("intorrents") AndAlso Not PicLink.Contains("yukle") AndAlso Not PicLink.Contains("pixhost") AndAlso Not PicLink.Contains("entertainnow") AndAlso Not PicLink.Contains("av-geek") AndAlso Not PicLink.Contains("yourprops") AndAlso Not PicLink.Contains("disneyinn") AndAlso Not PicLink.Contains("aedes") AndAlso Not PicLink.Contains("screen") AndAlso Not PicLink.Contains("screenshot") AndAlso Not PicLink.Contains("cover") AndAlso Not PicLink.Contains("calum-worthy") AndAlso Not PicLink.Contains("/0.jpg") AndAlso Not PicLink.Contains("rudb") AndAlso Not PicLink.Contains("bitbucket") AndAlso Not PicLink.Contains("scenereleases") AndAlso Not PicLink.Contains("imgobject") AndAlso Not PicLink.Contains("unitedwarez") AndAlso Not PicLink.Contains("postimage") _
      AndAlso Not PicLink.Contains("alive-ua") AndAlso Not PicLink.Contains(".avi.jpg") AndAlso Not PicLink.Contains("bladeron") AndAlso Not PicLink.Contains("hungama4movie") AndAlso Not PicLink.Contains("hackinc2000") AndAlso Not PicLink.Contains("docurama") AndAlso Not PicLink.Contains("megafetch") AndAlso Not PicLink.Contains("lulzimg") AndAlso Not PicLink.Contains("vcdq") AndAlso Not PicLink.Contains("external.ak.fbcdn") AndAlso Not PicLink.Contains("aintitcool") AndAlso Not PicLink.Contains("hispanicreader") AndAlso Not PicLink.Contains("xtupload") AndAlso Not PicLink.Contains("leech.it") AndAlso Not PicLink.Contains("1giay.net") _
      AndAlso Not PicLink.Contains("cps-static") AndAlso Not PicLink.Contains("jumbowares") AndAlso Not PicLink.Contains("cinamaparks") AndAlso Not PicLink.Contains("unlimfiles") AndAlso Not PicLink.Contains("file-downloading") AndAlso Not PicLink.Contains("dvdbeaver") AndAlso Not PicLink.Contains("i.imm.io") AndAlso Not PicLink.Contains("bestdown4free") AndAlso Not PicLink.Contains("byhero.com") AndAlso Not PicLink.Contains("subtitles.hr") AndAlso Not PicLink.Contains("kephost.hu") AndAlso Not PicLink.Contains("collider.com") AndAlso Not PicLink.Contains("analogmedium.com") AndAlso Not PicLink.Contains("kelwick.karoo") AndAlso Not PicLink.Contains("state-of-wonder") AndAlso Not PicLink.Contains("rubuzz.net") AndAlso Not PicLink.Contains("imgcrave") AndAlso Not PicLink.Contains("paulierojas") AndAlso Not PicLink.Contains("imgur") AndAlso Not PicLink.Contains("leechfrom.me") AndAlso Not PicLink.Contains("youtube.com") _
      AndAlso Not PicLink.Contains("tamilpiracy") AndAlso Not PicLink.Contains("desibbrg.net") AndAlso Not PicLink.Contains("horrorunlimited.com") AndAlso Not PicLink.Contains("myspace.com") AndAlso Not PicLink.Contains("myspacecdn") AndAlso Not PicLink.Contains("release-lounge") AndAlso Not PicLink.Contains("bigpic.info") AndAlso Not PicLink.Contains("vatanmovie36") AndAlso Not PicLink.Contains("yuku.com") AndAlso Not PicLink.Contains("bgsharing.com") AndAlso Not PicLink.Contains("gardenmovies.com") AndAlso Not PicLink.Contains("fastpic.ru") AndAlso Not PicLink.Contains("thegremlin") AndAlso Not PicLink.Contains("animemovieguide.com") AndAlso Not PicLink.Contains("zap-file") _
      AndAlso Not PicLink.Contains("downturk.net") AndAlso Not PicLink.Contains("newshopper") AndAlso Not PicLink.Contains("aacblog") AndAlso Not PicLink.Contains("tinypic") AndAlso Not PicLink.Contains("dodaj") AndAlso Not PicLink.Contains("raoulbova") AndAlso Not PicLink.Contains("imageporter") AndAlso Not PicLink.Contains("movieslib") AndAlso Not PicLink.Contains("radiotimes") AndAlso Not PicLink.Contains("sim.in.com") AndAlso Not PicLink.Contains("terrororstralis") AndAlso Not PicLink.Contains("blacktheatreworkshop") AndAlso Not PicLink.Contains("vision.ee") AndAlso Not PicLink.Contains("37.46.") AndAlso Not PicLink.Contains("sulit.com.ph") AndAlso Not PicLink.Contains("legendarydevils") _
      AndAlso Not PicLink.Contains("warezer") AndAlso Not PicLink.Contains("blogspot") AndAlso Not PicLink.Contains("peteashton") AndAlso Not PicLink.Contains("skrinshot") AndAlso Not PicLink.Contains("warezforyou") AndAlso Not PicLink.Contains("autospectator") AndAlso Not PicLink.Contains("photoload.ru") AndAlso Not PicLink.Contains("blogg.se") AndAlso Not PicLink.Contains("ihatethemedia") AndAlso Not PicLink.Contains("dalje.com") AndAlso Not PicLink.Contains("lilwaynehq") AndAlso Not PicLink.Contains("imgarchive.info") AndAlso Not PicLink.Contains("guardian.co") AndAlso Not PicLink.Contains("hdwarez.com") AndAlso Not PicLink.Contains("torrentportal.com") AndAlso Not PicLink.Contains("gfxtra.com") AndAlso Not PicLink.Contains("zoneland.ru") AndAlso Not PicLink.Contains("mooovie.org") _
      AndAlso Not PicLink.Contains("dctheatrereviews") AndAlso Not PicLink.Contains("indiewire.com") AndAlso Not PicLink.Contains("warez2.in") AndAlso Not PicLink.Contains("ohdownload.net") AndAlso Not PicLink.Contains("shillpages") AndAlso Not PicLink.Contains("indystar") AndAlso Not PicLink.Contains("brooklynvegan") AndAlso Not PicLink.Contains("nomat.tv") AndAlso Not PicLink.Contains("silvertorrents") AndAlso Not PicLink.Contains("image.com.com") AndAlso Not PicLink.Contains("cinemotions") AndAlso Not PicLink.Contains("fahriee.com") AndAlso Not PicLink.Contains("bateszi") AndAlso Not PicLink.Contains("watermillcenter") AndAlso Not PicLink.Contains("starpulse") AndAlso Not PicLink.Contains("whatisitil.net") AndAlso Not PicLink.Contains("sphotos.ak") _
      AndAlso Not PicLink.Contains("14_screenshot") AndAlso Not PicLink.Contains("scary.hostei") AndAlso Not PicLink.Contains("cinemovies") AndAlso Not PicLink.Contains("dvdtimes") AndAlso Not PicLink.Contains("mafiatoday") AndAlso Not PicLink.Contains("shareimage.org") AndAlso Not PicLink.Contains("terror4fun") AndAlso Not PicLink.Contains("wikia") AndAlso Not PicLink.Contains("leichenwald") AndAlso Not PicLink.Contains("chicago-pipeline") AndAlso Not PicLink.Contains("pepst.com") AndAlso Not PicLink.Contains("funguerilla") AndAlso Not PicLink.Contains("bestmovie.it") AndAlso Not PicLink.Contains("confetti.ie") AndAlso Not PicLink.Contains("infowars.com") AndAlso Not PicLink.Contains("imgbox.com") AndAlso Not PicLink.Contains("bestfilme.net") AndAlso Not PicLink.Contains("hy-se-sy-se.com") AndAlso Not PicLink.Contains("fotocajon.com") AndAlso Not PicLink.Contains("webs.com") _
      AndAlso Not PicLink.Contains("allvoices") AndAlso Not PicLink.Contains("freecodesource.com") AndAlso Not PicLink.Contains("kathysfastfoodtoys") AndAlso Not PicLink.Contains("mukki.org") AndAlso Not PicLink.Contains("world4ufree.com") AndAlso Not PicLink.Contains("image.kz") AndAlso Not PicLink.Contains("haggar.cl") AndAlso Not PicLink.Contains("images-amazon.com") AndAlso Not PicLink.Contains("listal.com") AndAlso Not PicLink.Contains("publicaddress.net") AndAlso Not PicLink.Contains("documentarystream.com") AndAlso Not PicLink.Contains("mukki.org") AndAlso Not PicLink.Contains("williamsclass.com") AndAlso Not PicLink.Contains("img.youtube.com") AndAlso Not PicLink.Contains("wordpress.com") AndAlso Not PicLink.Contains("trailertheater") AndAlso Not PicLink.Contains("radikal.ru") _
      AndAlso Not PicLink.Contains("imdb.com") AndAlso Not PicLink.Contains("phyrefile.com") AndAlso Not PicLink.Contains("streaming25.com") AndAlso Not PicLink.Contains("edisk.cz") AndAlso Not PicLink.Contains("imgcafe.com") AndAlso Not PicLink.Contains("warez-index") AndAlso Not PicLink.Contains("almacendefamosas.com") AndAlso Not PicLink.Contains("helvetiahotel.ru") AndAlso Not PicLink.Contains("the330.com") AndAlso Not PicLink.Contains("uploadimage.com.ar") AndAlso Not PicLink.Contains("marathonbird.smugmug.com") AndAlso Not PicLink.Contains("aktor") AndAlso Not PicLink.Contains("imagerix.com") AndAlso Not PicLink.Contains("kastatic.com") AndAlso Not PicLink.Contains("cinemanet.com.ar") AndAlso Not PicLink.Contains("moviezit.com") AndAlso Not PicLink.Contains("wowbb.net") AndAlso Not PicLink.Contains("whatisitil.net") _
      AndAlso Not PicLink.Contains("wikimedia.org") AndAlso Not PicLink.Contains("miralaonline.net") AndAlso Not PicLink.Contains("iraqpics.net") AndAlso Not PicLink.Contains("scrink.com") AndAlso Not PicLink.Contains("imagengratis") AndAlso Not PicLink.Contains("media.tumblr") AndAlso Not PicLink.Contains("release-ddl.com") AndAlso Not PicLink.Contains("auteursnotebook") AndAlso Not PicLink.Contains("bthighway.org") AndAlso Not PicLink.Contains("newvideo.com") AndAlso Not PicLink.Contains("chandimalmusic.com") AndAlso Not PicLink.Contains("moviemoviesite.com") AndAlso Not PicLink.Contains("moviereviews.co.uk") AndAlso Not PicLink.Contains("mouthlondon.com") AndAlso Not PicLink.Contains("film.guidone.it") AndAlso Not PicLink.Contains("ning.com") AndAlso Not PicLink.Contains("unionzoftwarez") AndAlso Not PicLink.Contains("motionempire") _
      AndAlso Not PicLink.Contains("vimeocdn.com") AndAlso Not PicLink.Contains("knoji.com") AndAlso Not PicLink.Contains("71.45.131.15") AndAlso Not PicLink.Contains("dmcdn.net") AndAlso Not PicLink.Contains("imgcrave.com") AndAlso Not PicLink.Contains("xtragfx.com") AndAlso Not PicLink.Contains("tucsoncitizen.com") AndAlso Not PicLink.Contains("swprsc.org") AndAlso Not PicLink.Contains("ed.gov") AndAlso Not PicLink.Contains("best1linkmovies.com") AndAlso Not PicLink.Contains("arabmoviez.org") AndAlso Not PicLink.Contains("tvo.org") AndAlso Not PicLink.Contains("berlinale.de/media") AndAlso Not PicLink.Contains("bit2bit.org") AndAlso Not PicLink.Contains("thejoinery.org") AndAlso Not PicLink.Contains("film4.com") AndAlso Not PicLink.Contains("streamsmovie.com") _
      AndAlso Not PicLink.Contains("byutv.org") AndAlso Not PicLink.Contains("fotoszok.pl") AndAlso Not PicLink.Contains("typeischeap.com") AndAlso Not PicLink.Contains("importtuner.com") AndAlso Not PicLink.Contains("mp3s.su") AndAlso Not PicLink.Contains("cinema-italiano.de") AndAlso Not PicLink.Contains("profashionelle.com") AndAlso Not PicLink.Contains("noob.hu") AndAlso Not PicLink.Contains("porttalbotymca.org.uk") AndAlso Not PicLink.Contains("pegasusnews.com") AndAlso Not PicLink.Contains("santikov.net") AndAlso Not PicLink.Contains("pic.mk") AndAlso Not PicLink.Contains("static.guim.co.uk") AndAlso Not PicLink.Contains("mojtv.hr") AndAlso Not PicLink.Contains("up.almsloob.com") AndAlso Not PicLink.Contains("japanator.com") AndAlso Not PicLink.Contains("tub.rutube.ru") _
      AndAlso Not PicLink.Contains("vincentkartheiserfan.com") AndAlso Not PicLink.Contains("nativenetworks.si.edu") AndAlso Not PicLink.Contains("bombsite.com") AndAlso Not PicLink.Contains("sic.sapo.pt") AndAlso Not PicLink.Contains("filmfanatic.org") AndAlso Not PicLink.Contains("scifitalk.com") AndAlso Not PicLink.Contains("i1.wp.com") AndAlso Not PicLink.Contains("arabmoviez.org") AndAlso Not PicLink.Contains("tactools.org") AndAlso Not PicLink.Contains("ressim.net") AndAlso Not PicLink.Contains("mumbaihangout.net") AndAlso Not PicLink.Contains("viprasys.org") AndAlso Not PicLink.Contains("arabmoviez.org") AndAlso Not PicLink.Contains("bittorrent.co.kr") AndAlso Not PicLink.Contains("cinegid.com") AndAlso Not PicLink.Contains("yeuxverts.net") AndAlso Not PicLink.Contains("fotoshare.org") _
      AndAlso Not PicLink.Contains("bloodygoodhorror.com") AndAlso Not PicLink.Contains("bigfishsites.com") AndAlso Not PicLink.Contains("deepintheheartmovie.com") AndAlso Not PicLink.Contains("pixfreak.com") AndAlso Not PicLink.Contains("bdbphotos.com") AndAlso Not PicLink.Contains("indianvevo.com") AndAlso Not PicLink.Contains("impdb.org") AndAlso Not PicLink.Contains("dakchigo.com") AndAlso Not PicLink.Contains("hanzismatter.com") AndAlso Not PicLink.Contains("padamhosting.com") AndAlso Not PicLink.Contains("kinofilms.tv") AndAlso Not PicLink.Contains("altfg.com") AndAlso Not PicLink.Contains("games.") AndAlso Not PicLink.Contains("gawkerassets.com") AndAlso Not PicLink.Contains("filebuzz.com") AndAlso Not PicLink.Contains("img4up.com") AndAlso Not PicLink.Contains("automotive.com") _
      AndAlso Not PicLink.Contains("rankingsandreviews.com") AndAlso Not PicLink.Contains("thecarconnection.com") AndAlso Not PicLink.Contains("shrani.si") AndAlso Not PicLink.Contains("imfdb.org") AndAlso Not PicLink.Contains("xmova.com") AndAlso Not PicLink.Contains("shulerhensley.com") AndAlso Not PicLink.Contains("horrornews.net") AndAlso Not PicLink.Contains("isok.ru") AndAlso Not PicLink.Contains("washingtonpost.com") AndAlso Not PicLink.Contains("tubajada.info") AndAlso Not PicLink.Contains("patitz.net") AndAlso Not PicLink.Contains("imfdb.org") AndAlso Not PicLink.Contains("easilysharing.com") AndAlso Not PicLink.Contains("safehaven.com") AndAlso Not PicLink.Contains("mmgcollectibles.com") AndAlso Not PicLink.Contains("thi.uloz.to") AndAlso Not PicLink.Contains("rapidimg.org") _
      AndAlso Not PicLink.Contains("fotoshare.org") AndAlso Not PicLink.Contains("leetleech.org") AndAlso Not PicLink.Contains("webutation.net") AndAlso Not PicLink.Contains("data.cod.ru") AndAlso Not PicLink.Contains("aboutalien.com") AndAlso Not PicLink.Contains("bdbphotos.com") AndAlso Not PicLink.Contains("wide-wallpapers.net") AndAlso Not PicLink.Contains("static.uloz.to") AndAlso Not PicLink.Contains("collinafilm.de") AndAlso Not PicLink.Contains("cinemaparadiso.co.uk") AndAlso Not PicLink.Contains("shotpix") AndAlso Not PicLink.Contains(".mitula.") AndAlso Not PicLink.Contains("videoreview.ws") AndAlso Not PicLink.Contains("kinomir.kg") AndAlso Not PicLink.Contains("ciao.com") AndAlso Not PicLink.Contains("cloudfront.net") AndAlso Not PicLink.Contains("lookmymovies.com") AndAlso Not PicLink.Contains("shotpix.com") _
      AndAlso Not PicLink.Contains("carsforsale.com") AndAlso Not PicLink.Contains("popmatters.com") AndAlso Not PicLink.Contains("elestoque.org") AndAlso Not PicLink.Contains("techhive.com") AndAlso Not PicLink.Contains("blogger.com") AndAlso Not PicLink.Contains("imgit.me") AndAlso Not PicLink.Contains("ebayimg.com") AndAlso Not PicLink.Contains("kingbeerecords.co.uk") AndAlso Not PicLink.Contains("wrecksite.eu") AndAlso Not PicLink.Contains("edgecastcdn.net") AndAlso Not PicLink.Contains("subjecttwomovie.com") AndAlso Not PicLink.Contains("imgit.me") AndAlso Not PicLink.Contains("stliq.com") AndAlso Not PicLink.Contains("i.pgcdn.com") AndAlso Not PicLink.Contains("aceshowbiz.com") AndAlso Not PicLink.Contains("tradera.com") AndAlso Not PicLink.Contains("femina.rol.ro") AndAlso Not PicLink.Contains("fs11.www.ex.ua") AndAlso Not PicLink.Contains("shopbop.sp1") Then
      ' True only when the link contains none of the listed fragments. Matching is a
      ' case-sensitive substring search anywhere in the URL, so short fragments such as "screen",
      ' "cover", "games." or "aktor" also reject links whose path merely contains them.
      Return True
    Else
      ' One matching fragment is enough to reject the link.
      Return False
    End If
  End Function

  '################################################################################################################################
  Private Function NameIsSuspicious(ByVal Name As String) As Boolean
    '################################################################################################################################
    If Name.ToLower.Contains("the " & SearchName.ToLower) Then Return True
    If Name.ToLower.Contains("more like" & SearchName) Then Return True
    Return False
  End Function

  '################################################################################################################################
  Private Function IsInPhotoStrip(ByVal Link As String) As Boolean
    '################################################################################################################################
    For index As Integer = 0 To PhotoStrip.Count - 1
      ' A linear scan that compares each entry's ToString exactly and case-sensitively, so links
      ' that differ only in case or encoding count as different.
      If PhotoStrip(index).ToString = Link Then Return True
    Next
    Return False
  End Function

  '################################################################################################################################
  Private Function IsInMiddleRisk(ByVal Link As String) As Boolean
    '################################################################################################################################
    For index As Integer = 0 To MiddleRiskPics.Count - 1
      ' The same exact-match scan over MiddleRiskPics, which, unlike the strip, has no size limit.
      If MiddleRiskPics(index).ToString = Link Then Return True
    Next
    Return False
  End Function

  '################################################################################################################################
  Private Function IsInHighRisk(ByVal Link As String) As Boolean
    '################################################################################################################################
    For index As Integer = 0 To HighRiskPics.Count - 1
      ' The same exact-match scan over HighRiskPics.
      If HighRiskPics(index).ToString = Link Then Return True
    Next
    Return False
  End Function

  '################################################################################################################################
  Private Function PhotoStripGetFilmForSearch(ByVal ReplaceToDots As Boolean) As String
    '################################################################################################################################
    Dim searchQuery As String = SearchName
    ' Builds the query text from SearchName: strips "&#34;", trims trailing spaces,
    ' percent-encodes &, ', :, # and +, drops "!", then joins the words.
    searchQuery = searchQuery.Replace("&#34;", "")
    ' When the lowercased name contains ",el", everything from the last comma is dropped. Example:
    ' "Secreto de sus ojos,El" becomes "Secreto de sus ojos".
    If searchQuery.ToLower.Contains(",el") Then searchQuery = searchQuery.Substring(0, searchQuery.LastIndexOf(","))
    ' Trailing spaces are trimmed so they do not turn into dangling "+" signs in the query.
    searchQuery = searchQuery.TrimEnd(" "c)
    searchQuery = searchQuery.Replace("&", "%26")
    searchQuery = searchQuery.Replace("'", "%27")
    searchQuery = searchQuery.Replace(":", "%3A")
    searchQuery = searchQuery.Replace("#", "%23")
    ' A literal "+" is encoded before the spaces become "+" in the last step, which keeps the two
    ' apart. Example: "Tom & Jerry: Movie" ends as "Tom+%26+Jerry%3A+Movie".
    searchQuery = searchQuery.Replace("+", "%2B")
    searchQuery = searchQuery.Replace("!", "")
    If searchQuery.StartsWith("'") Then searchQuery = searchQuery.Remove(0, 1)
    ' Every call in this class passes False, which puts "+" between words; True would join the
    ' words with dots.
    If ReplaceToDots Then
      searchQuery = searchQuery.Replace(" ", ".")
    Else
      searchQuery = searchQuery.Replace(" ", "+")
    End If
    Return searchQuery
  End Function


#End Region

End Class
