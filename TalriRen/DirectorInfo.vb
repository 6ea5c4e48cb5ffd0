' Fills in the director's biography, picture and up to four known films with their titles. A
' matching row in the local Directors table is used first. Only when there is no row and
' DirectorLink is set are the IMDb name page and its biography page downloaded; each is parsed
' with a primary pattern and a fallback on a whitespace-stripped copy. ImdbHtml holds that
' stripped copy and is shared by the picture, known-for and biography steps. Whenever either path
' yields a picture address, the picture and known films are passed to DownloadSaveDirector.
Imports System.Text.RegularExpressions
Imports System.Web

Public Class DirectorInfo : Inherits SearchEngine

#Region "Constructors"
    Sub New(ByVal SC As Film.FilmSearchCriteria)
        MyBase.New(SC)
    End Sub

    Public Overrides ReadOnly Property Source() As EnumSource
        Get
            Return EnumSource.DirectorInfo
        End Get
    End Property
#End Region

#Region "Functions"
    Public Overrides Sub SearchFilm()

        Try
            Dim rowDB As TalriRenData.DirectorsRow = Nothing

            Try
                ' A lookup failure is swallowed and leaves rowDB as Nothing, which sends the
                ' search to the web branch.
                rowDB = Statics.TalriRenDB.Directors.FindByDirectorName(Director)
            Catch ex As Exception
            End Try

            If Not rowDB Is Nothing Then

                'Add to the known movies
                Me.DirectorBio = rowDB.DirectorBio
                ' The row adds four films and four texts in matching order, so DirectorKnown and
                ' DirectorKnownTxt stay aligned by index.
                Me.DirectorKnown.Add(rowDB.DirectorFilm1)
                Me.DirectorKnown.Add(rowDB.DirectorFilm2)
                Me.DirectorKnown.Add(rowDB.DirectorFilm3)
                Me.DirectorKnown.Add(rowDB.DirectorFilm4)
                Me.DirectorKnownTxt.Add(rowDB.DirectorTxt1)
                Me.DirectorKnownTxt.Add(rowDB.DirectorTxt2)
                Me.DirectorKnownTxt.Add(rowDB.DirectorTxt3)
                Me.DirectorKnownTxt.Add(rowDB.DirectorTxt4)

                Me.DirectorPic = rowDB.DirectorPic

            ElseIf Not String.IsNullOrEmpty(Me.DirectorLink) Then

                ''Found the Director in the XML
                Dim Link As String = Me.DirectorLink
                Dim Html As String = String.Empty
                Dim ImdbHtml As String = String.Empty
                Dim fList As MatchCollection = Nothing
                Dim fListMatch As Match

                Try
                    Html = FindUtils.GetHtml("http://www.imdb.com" & Link)
                    'Get The Pic
                    'director page
                    If Link.EndsWith("/") Then
                        ' Dropping a trailing slash lets the last path segment be taken as the id,
                        ' and keeps the later /bio address free of a double slash. For example,
                        ' /name/nm1234567/ becomes /name/nm1234567 with id nm1234567.
                        Link = Link.Remove(Link.LastIndexOf("/"), 1)
                    End If

                    Dim directorNameId As String = Link.Remove(0, Link.LastIndexOf("/") + 1)

                    ' Requires the id and poster on the same line, then takes the next address
                    ' ending in jpg. Its greedy .* runs to the last jpg on that line.
                    Dim fDirectorPic As New Regex(directorNameId & ".*poster[\s\S]*?(?<Pic>http.*jpg)", RegexOptions.IgnoreCase Or RegexOptions.Compiled)
                    fList = fDirectorPic.Matches(Html)
                    If fList.Count = 0 Then
                        'page web changed
                        ImdbHtml = Html.Replace("  ", "").Replace(Convert.ToChar(10), "").Replace(Convert.ToChar(13), "").Replace(Convert.ToChar(9), "")
                        Dim fDirectorPic2 As New Regex("name-poster.*?(?<Pic>http.*?jpg)", RegexOptions.IgnoreCase Or RegexOptions.Compiled)
                        fList = fDirectorPic2.Matches(ImdbHtml)
                    End If
                    If Not fList.Count = 0 Then
                        ' Only the first match supplies the picture.
                        fListMatch = fList(0)
                        Me.DirectorPic = fListMatch.Groups("Pic").ToString
                    End If

                Catch ex As Exception
                End Try

                'check if the exist Known section
                'Get the known
                Try
                    If Html.IndexOf("<h2>Known For</h2>") <> -1 Then
                        ' Narrows the page to the part between "Known For" and "Filmography". If
                        ' Filmography is absent, the rest of the page from "Known For" is kept.
                        If Html.IndexOf("<h2>Filmography</h2>") > Html.IndexOf("<h2>Known For</h2>") Then
                            Html = Html.Substring(Html.IndexOf("<h2>Known For</h2>"), Html.IndexOf("<h2>Filmography</h2>") - Html.IndexOf("<h2>Known For</h2>"))
                        Else
                            Html = Html.Substring(Html.IndexOf("<h2>Known For</h2>"))
                        End If
                    End If
                Catch ex As Exception
                    ' Any failure empties Html, so the known-for patterns below find nothing.
                    Html = String.Empty
                End Try

                'Get the Known For and try to download them...
                Try
                    ' Each match yields an image address and its alt text as the title. Collection
                    ' stops at four, and titles are cleaned while addresses are kept as found.
                    Dim fKnownFor As New Regex("loadlate.*(?<Pic>http.*jpg).*[\s\S]*?alt=\x22(?<Name>.*)\x22 ", RegexOptions.IgnoreCase Or RegexOptions.Compiled)
                    fList = fKnownFor.Matches(Html)
                    For Each fListMatch In fList
                        Me.DirectorKnown.Add(fListMatch.Groups("Pic").ToString)
                        Me.DirectorKnownTxt.Add(FindUtils.CleanName(fListMatch.Groups("Name").ToString))
                        If Me.DirectorKnown.Count = 4 Then Exit For
                    Next
                Catch ex As Exception
                End Try

                ' This second approach runs only when the first pattern matched nothing, and it
                ' clears both lists before refilling them.
                If Not IsNothing(fList) AndAlso fList.Count = 0 Then
                    Try
                        If Html.Contains("<h2>Known For</h2>") Then
                            ' When Html was already narrowed to start at Known For, this removes
                            ' nothing.
                            Html = Html.Remove(0, Html.IndexOf("<h2>Known For</h2>"))

                            'Image
                            '<a href="/title/tt0816692/" title="Interstellar (2014)"><img src="http://ia.media-imdb.com/images/M/MV5BMjMxMzQ2NjI4MV5BMl5BanBnXkFtZTgwNDM3ODk1MjE@._V1_SX99_SY140_.jpg" alt="Interstellar (2014)" width="99" height="140" /></a><br /><strong>Interstellar (2014)</strong><br />
                            'Clean Before New Search, if any
                            DirectorKnown.Clear()
                            DirectorKnownTxt.Clear()
                            Dim fKnownFor2 As New Regex("title=\x22(?<Name>.*)\x22.*[\s\S]*?(?<Pic>http.*jpg)", RegexOptions.IgnoreCase Or RegexOptions.Compiled)
                            fList = fKnownFor2.Matches(Html)
                            If fList.Count = 0 Then
                                ' If the picture fallback already ran, ImdbHtml holds the stripped
                                ' full page rather than this section, and it is reused as it is.
                                If String.IsNullOrEmpty(ImdbHtml) Then
                                    ImdbHtml = Html.Replace("  ", "").Replace(Convert.ToChar(10), "").Replace(Convert.ToChar(13), "").Replace(Convert.ToChar(9), "")
                                End If
                                Dim fKnownFor3 As New Regex("title=\x22(?<Name>.*?)\x22.*?(?<Pic>http.*?jpg)", RegexOptions.IgnoreCase Or RegexOptions.Compiled)
                                fList = fKnownFor3.Matches(ImdbHtml)
                            End If
                            For Each fListMatch In fList
                                ' Duplicate image addresses are skipped and the encoded quote
                                ' entity is removed from titles, until four distinct pictures are
                                ' collected.
                                If Not DirectorKnown.Contains(fListMatch.Groups("Pic").ToString) Then
                                    DirectorKnown.Add(fListMatch.Groups("Pic").ToString)
                                    DirectorKnownTxt.Add(FindUtils.CleanName(fListMatch.Groups("Name").ToString.Replace("&#x22;", "")))
                                    If DirectorKnown.Count = 4 Then Exit For
                                End If
                            Next
                        End If
                    Catch ex As Exception
                    End Try
                End If

                'Get the Biography
                Try
                    ' Link has no trailing slash by now, so appending /bio gives the biography
                    ' page of the same person.
                    Html = FindUtils.GetHtml("http://www.imdb.com" & Link & "/bio")

                    ' Takes the text from Mini Biography< up to a later </p>. The fallback needs
                    ' the stripped copy because its lazy .*? does not cross lines.
                    Dim fBio As New Regex("Mini Biography<.*([\s\S])*?</p>", RegexOptions.IgnoreCase Or RegexOptions.Compiled)
                    fList = fBio.Matches(Html)
                    If fList.Count = 0 Then
                        'web page changed
                        ImdbHtml = Html.Replace("  ", "").Replace(Convert.ToChar(10), "").Replace(Convert.ToChar(13), "").Replace(Convert.ToChar(9), "")
                        Dim fBio2 As New Regex("Mini Bio<.*?<p>(.*?)</p>", RegexOptions.IgnoreCase Or RegexOptions.Compiled)
                        fList = fBio2.Matches(ImdbHtml)
                    End If
                    If fList.Count > 0 Then
                        'First Bio
                        fListMatch = fList(0)
                        Dim BIO As String = fListMatch.ToString
                        ' Keeps the text between the first <p> and the first </p> of the match.
                        ' The loop then strips tags one at a time, each from the first < to the
                        ' next > after it, so Born in <a href=x>London</a>. becomes Born in
                        ' London. The loop ends when no < is left or a < has no closing >.
                        BIO = BIO.Substring(BIO.IndexOf("<p>") + 3, BIO.IndexOf("</p>") - (BIO.IndexOf("<p>") + 3))
                        While BIO.IndexOf("<") <> -1 AndAlso BIO.IndexOf(">", BIO.IndexOf("<")) <> -1
                            BIO = BIO.Remove(BIO.IndexOf("<"), (BIO.IndexOf(">", BIO.IndexOf("<")) + 1 - BIO.IndexOf("<")))
                        End While
                        BIO = FindUtils.CleanName(BIO)

                        DirectorBio = BIO
                    End If

                Catch ex As Exception
                    Html = String.Empty
                End Try
            End If

            ' Runs after both the table path and the web path, but only once a picture address is
            ' known.
            If Not String.IsNullOrEmpty(Me.DirectorPic) Then Utils.GetSingleton.DownloadSaveDirector(Director, Me.DirectorPic, Me.DirectorKnown)

        Catch ex As Exception
        End Try

    End Sub
#End Region

End Class
