' Looks up a film by name and year against the Rovi video recognition web service and fills the
' passed-in Film from the XML reply. The constructor stores the Film and makes a signature.
' GetFilm makes a fresh signature and sends a match request. Only when the returned release year
' equals Film.Year and Film.Name contains the returned title does it copy duration, genre, rating,
' director, plot, cast, a poster link, up to four wide stills from a second request, and up to
' five similar titles. Most parse steps sit in their own empty Try, so a missing element skips
' only that field.
Imports System.Net
Imports System.Xml

Public Class Rovi
    Dim ApiKey As String = "YOUR_API_KEY"
    Dim ApiSecret As String = "YOUR_API_SECRET"
    ''' <summary>
    ''' Latest signature, sent as the sig query value beside ApiKey; both the match and the images
    ''' request use it.
    ''' </summary>
    Dim Sig As String = ""


    Public Sub New(sFilm As Film)
        Sig = CreateSignature()
        _myFilm = sFilm
    End Sub

    Dim _myFilm As Film

    ''' <summary>
    ''' Hashes ApiKey, ApiSecret and the current Unix time in whole seconds, so the result changes
    ''' every second and GetFilm rebuilds it rather than reusing the constructor's.
    ''' </summary>
    Protected Function CreateSignature() As String
        Dim date1 As Date
        Dim date2 As Date
        Dim timeSpan As TimeSpan
        Dim unixSeconds As String
        date1 = Date.UtcNow
        date2 = New Date(1970, 1, 1, 0, 0, 0)
        timeSpan = date1 - date2

        ' InvariantCulture keeps '.' as the decimal mark, so the next line's cut works on any
        ' machine culture, e.g. "1700000000.123" becomes "1700000000".
        unixSeconds = timeSpan.TotalSeconds.ToString(Globalization.CultureInfo.InvariantCulture)
        If unixSeconds.Contains(".") Then unixSeconds = unixSeconds.Substring(0, unixSeconds.IndexOf("."))

        Return (CreateMD5Hash(ApiKey & ApiSecret & unixSeconds))
    End Function

    ''' <summary>
    ''' Hashes the ASCII bytes of the input and writes each byte as two lowercase hex digits, giving
    ''' a 32-character string.
    ''' </summary>
    Protected Function CreateMD5Hash(input As String) As String
        ' Step 1, calculate MD5 hash from input
        Dim md5 As System.Security.Cryptography.MD5 = System.Security.Cryptography.MD5.Create()
        Dim inputBytes As Byte() = System.Text.Encoding.ASCII.GetBytes(input)
        Dim hash As Byte() = md5.ComputeHash(inputBytes)
        Dim sb As New System.Text.StringBuilder()
        For i As Integer = 0 To hash.Length - 1
            sb.Append(hash(i).ToString("x2"))
        Next
        Return sb.ToString()
    End Function


    Public Function GetFilm() As Film

        Sig = CreateSignature()
        Dim Cast As String = ""
        Dim encoding As System.Text.Encoding = System.Text.Encoding.[Default]
        Dim wrGETURL As HttpWebRequest = Nothing
        Dim webresponse As HttpWebResponse = Nothing
        Dim sFilm As XmlDocument = New XmlDocument()
        Dim sFilm_media As XmlDocument = New XmlDocument()

        Dim title As String = ""
        Dim actname As String = ""
        Dim actthumb As String = ""
        Dim actrole As String = ""
        Dim synopsis As String = ""
        Dim videoUri = ""
        Dim cosmoId = ""
        Dim name As String = ""
        Dim synopsisId As String = ""
        Dim Thumb = New ArrayList
        Dim Recomended = New ArrayList
        Dim RecomendedTxt = New ArrayList
        Dim actLink As String = ""

        Try

            ' Asks for a single movie match (size=1) with synopsis, cast, images and similar
            ' sections as XML; only the title is URL-encoded.
            wrGETURL = DirectCast(WebRequest.Create("http://api.rovicorp.com/recognition/v2.1/amgvideo/match/video?apikey=" & ApiKey & "&sig=" & Sig & "&title=" & WebUtility.UrlEncode(_myFilm.Name) & "&size=1&releaseyear=" & _myFilm.Year & "&entitytype=movie&include=synopsis,cast,images,similar&format=xml"), HttpWebRequest)
            wrGETURL.UserAgent = "Fiddler"
            wrGETURL.Credentials = CredentialCache.DefaultCredentials
            wrGETURL.Timeout = 20000
            ' A timeout after 20000 ms or an HTTP error status throws here, and the empty Catch
            ' leaves sFilm empty, so every lookup below throws and is skipped.
            webresponse = DirectCast(wrGETURL.GetResponse(), HttpWebResponse)
            sFilm.Load(webresponse.GetResponseStream())
            ' Closed, or the connection stays taken and later requests to the host wait for it.
            webresponse.Close()
        Catch ex As Exception
        End Try
        Try
            Try
                title = sFilm.GetElementsByTagName("title")(0).InnerText
            Catch ex As Exception
            End Try
            Try
                ' Despite its name, name holds the release year text compared with Film.Year
                ' below.
                name = sFilm.GetElementsByTagName("releaseYear")(0).InnerText
            Catch ex As Exception
            End Try

            ' Case-sensitive check: e.g. Name "Alien (Director's Cut)", Year "1979", reply title
            ' "Alien", reply year "1979" passes. If the title lookup failed, title is "" and
            ' Contains("") is True, so only the year decides.
            If name = _myFilm.Year AndAlso (_myFilm.Name.Contains(title)) Then
                Try
                    _myFilm.Time = sFilm.GetElementsByTagName("duration")(0).InnerText

                Catch ex As Exception
                End Try

                Try
                    ' The genre is the name element under the first child of the first genres
                    ' element.
                    _myFilm.Genre = sFilm.GetElementsByTagName("genres")(0).FirstChild("name").InnerText
                Catch ex As Exception

                End Try

                Try
                    _myFilm.Parental = sFilm.GetElementsByTagName("mpaa")(0).InnerText
                Catch ex As Exception

                End Try

                Try
                    ' The director is the text of the second child of the first entry under
                    ' directors.
                    _myFilm.Director = sFilm.GetElementsByTagName("directors")(0).ChildNodes(0).ChildNodes(1).InnerText
                Catch ex As Exception

                End Try

                Try
                    videoUri = sFilm.GetElementsByTagName("videosUri")(0).InnerText
                Catch ex As Exception
                End Try

                Try
                    ' The first child of ids gives the id that the images request below sends as
                    ' cosmoid.
                    cosmoId = sFilm.GetElementsByTagName("ids")(0).ChildNodes(0).InnerText
                Catch ex As Exception
                End Try

                Try
                    synopsis = sFilm.GetElementsByTagName("synopsis")(0).InnerText
                    ' Strips bracketed spans one at a time, e.g. "A [x]hero[/x] won" becomes "A
                    ' hero[/x] won", then "A hero won". If a ']' comes before the first '[',
                    ' Remove throws and the text stays as far as it was cleaned.
                    Do While synopsis.Contains("[") = True And synopsis.Contains("]")
                        synopsis = synopsis.Remove(synopsis.IndexOf("["), synopsis.IndexOf("]") + 1 - synopsis.IndexOf("["))
                    Loop
                Catch ex As Exception
                End Try
                _myFilm.Plot = synopsis


                ' i is reused for the similar count further down; if that lookup throws, the value
                ' set here stays.
                Dim i As Integer
                Try
                    i = sFilm.GetElementsByTagName("cast").Item(0).ChildNodes.Count
                Catch ex As Exception
                End Try

                Cast = ""

                ' Takes at most the first three cast entries as "name - role" lines. A missing
                ' entry or field throws and skips it; a missing thumbnail alone still keeps the
                ' cast line, so Thumb can hold fewer items.
                For x As Integer = 0 To 2
                    Try
                        Cast = Cast & sFilm.GetElementsByTagName("cast").Item(0).ChildNodes(x)("name").InnerText & " - " & sFilm.GetElementsByTagName("cast").Item(0).ChildNodes(x)("role").InnerText & vbCrLf
                        Thumb.Add(sFilm.GetElementsByTagName("cast").Item(0).ChildNodes(x)("thumbnail").InnerText)
                    Catch ex As Exception
                    End Try
                Next
                _myFilm.Cast = Cast
                _myFilm.ActorsLinks = Thumb

                Dim pic As String

                pic = ""
                Try
                    pic = sFilm.GetElementsByTagName("images").Item(0).ChildNodes(0)("url").InnerText

                    Try
                        pic = pic.Remove(pic.IndexOf("_"), pic.LastIndexOf("/") + 1 - pic.IndexOf("_"))

                    Catch ex As Exception
                    End Try
                    ' With no '?' this throws, and pic keeps the link with its query.
                    pic = pic.Substring(0, pic.IndexOf("?"))

                Catch ex As Exception
                End Try
                _myFilm.Pic = pic
                Dim PhotoStrip As New ArrayList

                ' The still images come from a second request, made only when videosUri was found.
                If videoUri <> "" Then
                    Try
                        Dim imgages As String = "http://api.rovicorp.com/data/v1/video/images?cosmoid=" & cosmoId & "&include=images&country=US&language=en&format=xml&apikey=" & ApiKey & "&sig=" & Sig
                        wrGETURL = DirectCast(WebRequest.Create(imgages), HttpWebRequest)
                        webresponse = DirectCast(wrGETURL.GetResponse(), HttpWebResponse)
                        sFilm_media.Load(webresponse.GetResponseStream())
                        webresponse.Close()

                        Dim stillImageCount As Integer

                        stillImageCount = sFilm_media.GetElementsByTagName("images").Item(0).ChildNodes.Count
                        Dim Width As Integer
                        Dim Height As Integer
                        Dim Link As String
                        Dim Added As Boolean
                        ' Only landscape images (width greater than height) are kept, and the loop
                        ' stops once four are collected.
                        For i2 As Integer = 0 To stillImageCount - 1
                            Width = CInt(sFilm_media.GetElementsByTagName("images").Item(0).ChildNodes(i2)("width").InnerText)
                            Height = CInt(sFilm_media.GetElementsByTagName("images").Item(0).ChildNodes(i2)("height").InnerText)
                            Link = sFilm_media.GetElementsByTagName("images").Item(0).ChildNodes(i2)("url").InnerText
                            Added = False

                            If Width > Height Then
                                If Link.Contains("_") Then
                                    ' For links with '_' a '?' is also needed; without one,
                                    ' Substring throws, the outer Try ends the loop and the stills
                                    ' gathered so far are kept.
                                    Link = Link.Remove(Link.IndexOf("_"), Link.LastIndexOf("/") + 1 - Link.IndexOf("_"))
                                    Link = Link.Substring(0, Link.IndexOf("?"))
                                ElseIf Link.Contains("?") Then
                                    Link = Link.Substring(0, Link.IndexOf("?"))
                                End If

                                ' File name minus its last four characters, e.g. ".../Still01.jpg"
                                ' gives "Still01", used for the case-changed duplicate checks
                                ' below.
                                Dim link2 As String = Link.Substring(Link.LastIndexOf("/") + 1, Link.Length - 4 - (Link.LastIndexOf("/") + 1))

                                For i3 As Integer = 0 To PhotoStrip.Count - 1
                                    ' A link counts as already stored if a stored entry contains
                                    ' it, its .jpg/.png swap, or its file stem in all lower or all
                                    ' upper case.
                                    If PhotoStrip(i3).ToString.Contains(Link) Or PhotoStrip(i3).ToString.Contains(Link.Replace(".jpg", ".png")) Or PhotoStrip(i3).ToString.Contains(Link.Replace(".png", ".jpg")) Or PhotoStrip(i3).ToString.Contains(link2.ToLower) Or PhotoStrip(i3).ToString.Contains(link2.ToUpper) Then
                                        Added = True
                                        Exit For
                                    End If
                                Next
                                If PhotoStrip.Count = 0 Or Added = False Then PhotoStrip.Add(Link)
                                If PhotoStrip.Count = 4 Then Exit For

                            End If
                        Next
                    Catch ex As Exception
                    End Try
                End If

                _myFilm.PhotoStrip = PhotoStrip

                Try
                    i = sFilm.GetElementsByTagName("similar").Item(0).ChildNodes.Count
                Catch ex As Exception
                End Try
                ' For each similar title, the first image wider than 500 pixels gives one cut
                ' link. The title is added to RecomendedTxt at the same index, keeping both lists
                ' parallel, and the loop stops at five. Lines outside the inner Try that throw
                ' jump to the outer Catch, skipping the two assignments after the If.
                For i4 As Integer = 0 To i - 1
                    Dim titleReco As String = sFilm.GetElementsByTagName("similar").Item(0).ChildNodes(i4)("title").InnerText
                    Dim similarImageCount As Integer = sFilm.GetElementsByTagName("similar").Item(0).ChildNodes(i4)("images").ChildNodes.Count

                    For i6 As Integer = 0 To similarImageCount - 1
                        Dim imageWidth As Integer = CInt(sFilm.GetElementsByTagName("similar").Item(0).ChildNodes(i4)("images").ChildNodes(i6)("width").InnerText)
                        If imageWidth > 500 Then
                            Dim recomendedLink As String = sFilm.GetElementsByTagName("similar").Item(0).ChildNodes(i4)("images").ChildNodes(i6)("url").InnerText
                            Try
                                recomendedLink = recomendedLink.Remove(recomendedLink.IndexOf("_"), recomendedLink.LastIndexOf("/") + 1 - recomendedLink.IndexOf("_"))
                            Catch ex As Exception
                            End Try
                            recomendedLink = recomendedLink.Substring(0, recomendedLink.IndexOf("?"))
                            Recomended.Add(recomendedLink)
                            RecomendedTxt.Add(titleReco)
                            Exit For
                        End If
                    Next
                    If Recomended.Count = 5 Then Exit For

                Next
            End If

            ' Outside the match If, so a reply that fails the check still sets both lists, empty.
            _myFilm.Recomended = Recomended
            _myFilm.RecomendedTxt = RecomendedTxt

        Catch ex As Exception
        End Try

        ' Returns the same instance given to the constructor, changed in place; fields not found
        ' keep their earlier values.
        Return _myFilm

    End Function

End Class
