' Fills and saves the detail tabs of the movie editing form: a trailer page, the director, three
' cast members, four photo strips and five recommended films. The load methods read JPEG files
' from fixed folders under the GraphicsPath setting into picture boxes. When a file cannot be
' loaded they show a bundled placeholder, and they keep each loaded file's path in form fields or
' Actor objects, or an empty path on failure. The save methods copy those paths and the form's
' texts into rows of the shared Statics.TalriRenDB tables, write the whole table to an encoded
' file through ViewHelper, then pass the data to _Utils. GenerateCast must run before LoadCastPics
' and SaveCast, because it creates the three Actor objects, each with four known-film slots, that
' they index.
Partial Public Class EditMovieInfo
    Inherits System.Windows.Forms.Form

#Region "Global Variables"





#End Region

#Region "Controls"

#End Region

#Region "Film Trailer"
    ''' <summary>
    ''' Returns the path of a local page that plays the trailer, or an empty string. Text ending in
    ''' ".htm" is taken as an existing page and returned unchanged; that check is case-sensitive,
    ''' while the "youtube" check lowercases the text first. Any other text, and any exception while
    ''' building the page, gives an empty string.
    ''' </summary>
    Private Function GetTrailerPath() As String
        Dim Vh As New ViewHelper
        Dim TrailerPath As String = String.Empty
        If TxtTrailer.Text.EndsWith(".htm") Then
            Return TxtTrailer.Text
        ElseIf TxtTrailer.Text.ToLower.Contains("youtube") Then
            Try
                Dim NLink As String = String.Empty
                Dim NCode As String = String.Empty
                ' Keeps everything after the first "=", so text ending in "?v=abc123" gives
                ' "abc123". If there is no "=", IndexOf returns -1, the start becomes 0 and the
                ' whole text is kept.
                NLink = TxtTrailer.Text.Substring(TxtTrailer.Text.IndexOf("=") + 1)
                If Not String.IsNullOrEmpty(NLink) Then
                    NLink = "http://www.youtube.com/v/" + NLink + "&version=3?modestbranding=1&HD=1&fs=1&rel=0&showinfo=0&autoplay=1&controls=0"

                    ' The player link is wrapped in an HTML page, and ViewHelper stores that page
                    ' under the film's name; its returned path becomes the trailer path.
                    NCode = GetCode(NLink)
                    Dim TPath = Vh.SaveLink(FilmName, NCode)
                    Vh.Dispose()
                    Return TPath
                Else
                    Return String.Empty
                End If
            Catch ex As Exception
                Return String.Empty
            End Try
        Else
            Return String.Empty

        End If
    End Function

    ''' <summary>
    ''' Builds the HTML page text by concatenation: a zero-margin body with an absolutely positioned
    ''' div that holds an embed element whose source is Link.
    ''' </summary>
    Private Function GetCode(ByVal Link As String) As String
        Dim Code As String = String.Empty
        Dim PlayerHeight As String = String.Empty
        Dim PlayerWidth As String = String.Empty
        PlayerWidth = "250"
        PlayerHeight = "145"


        Try
            Code = "<html>" & vbNewLine
            Code = Code & "<body style='margin:0'>" & vbNewLine
            Code = Code & "<div style='position:absolute;margin-left:0px;margin-top:0px;width:96px;height:96px;z-index:1'>"
            Code = Code & "<embed src=""" & Link & """"
            ' The player is 250 wide and 145 high.
            Code = Code & " allowfullscreen=""true"" width=""" & PlayerWidth & """ height=""" & PlayerHeight & """ type=""application/x-shockwave-flash"" pluginspage=""http://www.macromedia.com/go/getflashplayer"" allowscriptaccess=""always"""
            Code = Code & "</div>" & vbNewLine
            Code = Code & "</body>" & vbNewLine
            Code = Code & "</html>"
            Return Code

        Catch ex As Exception
            Return String.Empty
        End Try
    End Function
#End Region

#Region "Director"
    ''' <summary>
    ''' Looks up the director named in TxtDirector and, if a row exists, shows the bio, the main
    ''' picture, four known-film pictures and their four captions. If no row is found, the form's
    ''' director fields keep their current values.
    ''' </summary>
    Private Sub LoadDirector()
        Dim DirRow As TalriRenData.DirectorsRow = Nothing
        Try
            ' A failed lookup is swallowed and leaves DirRow as Nothing, which is handled the same
            ' way as an unknown director.
            DirRow = Statics.TalriRenDB.Directors.FindByDirectorName(TxtDirector.Text)
        Catch ex As Exception
        End Try


        If DirRow IsNot Nothing Then
            Try
                ' The file is read fully into a MemoryStream, so the image does not depend on the
                ' file staying open. The stream is left undisposed because a Bitmap made from a
                ' stream needs that stream for as long as the image is used.
                Dim ImgStream As New System.IO.MemoryStream(System.IO.File.ReadAllBytes(My.Settings.GraphicsPath & "\Graphics\Directors\" & DirRow.DirectorName & ".jpg"))
                PicDirector.Image = Bitmap.FromStream(ImgStream)
                ' The path is stored only after the image has loaded. On failure it is emptied,
                ' and SaveDirector writes that empty value back to the row.
                DirectorPicPath = My.Settings.GraphicsPath & "\Graphics\Directors\" & DirRow.DirectorName & ".jpg"
            Catch ex As Exception
                PicDirector.Image = My.Resources.niet
                DirectorPicPath = String.Empty
            End Try
            TxtDBio.Text = DirRow.DirectorBio

            Try
                ' The known-film pictures use the director's name plus a digit, so the director
                ' "X" has X.jpg, X1.jpg to X4.jpg in the Directors folder.
                Dim ImgStream As New System.IO.MemoryStream(System.IO.File.ReadAllBytes(My.Settings.GraphicsPath & "\Graphics\Directors\" & DirRow.DirectorName & "1.jpg"))
                PicDKnown1.Image = Bitmap.FromStream(ImgStream)
                PicDKnown1Path = My.Settings.GraphicsPath & "\Graphics\Directors\" & DirRow.DirectorName & "1.jpg"
            Catch ex As Exception
                PicDKnown1.Image = My.Resources.niet
                PicDKnown1Path = String.Empty
            End Try
            Try
                Dim ImgStream As New System.IO.MemoryStream(System.IO.File.ReadAllBytes(My.Settings.GraphicsPath & "\Graphics\Directors\" & DirRow.DirectorName & "2.jpg"))
                PicDKnown2.Image = Bitmap.FromStream(ImgStream)
                PicDKnown2Path = My.Settings.GraphicsPath & "\Graphics\Directors\" & DirRow.DirectorName & "2.jpg"
            Catch ex As Exception
                PicDKnown2.Image = My.Resources.niet
                PicDKnown2Path = String.Empty
            End Try

            Try
                Dim ImgStream As New System.IO.MemoryStream(System.IO.File.ReadAllBytes(My.Settings.GraphicsPath & "\Graphics\Directors\" & DirRow.DirectorName & "3.jpg"))
                PicDKnown3.Image = Bitmap.FromStream(ImgStream)
                PicDKnown3Path = My.Settings.GraphicsPath & "\Graphics\Directors\" & DirRow.DirectorName & "3.jpg"
            Catch ex As Exception
                PicDKnown3.Image = My.Resources.niet
                PicDKnown3Path = String.Empty
            End Try
            Try
                Dim ImgStream As New System.IO.MemoryStream(System.IO.File.ReadAllBytes(My.Settings.GraphicsPath & "\Graphics\Directors\" & DirRow.DirectorName & "4.jpg"))
                PicDKnown4.Image = Bitmap.FromStream(ImgStream)
                PicDKnown4Path = My.Settings.GraphicsPath & "\Graphics\Directors\" & DirRow.DirectorName & "4.jpg"
            Catch ex As Exception
                PicDKnown4.Image = My.Resources.niet
                PicDKnown4Path = String.Empty
            End Try


            TxtDKnown1.Text = DirRow.DirectorTxt1
            TxtDKnown2.Text = DirRow.DirectorTxt2
            TxtDKnown3.Text = DirRow.DirectorTxt3
            TxtDKnown4.Text = DirRow.DirectorTxt4

        End If

    End Sub


    ''' <summary>
    ''' Creates or updates the Directors row for the name in TxtDirector from the form's current
    ''' fields, saves the table, then passes the name and picture paths on to _Utils. Unlike
    ''' LoadDirector, this method does not catch an exception from the lookup.
    ''' </summary>
    Private Sub SaveDirector()
        Dim Newadd As Boolean = False
        Dim DirRow As TalriRenData.DirectorsRow = Nothing
        DirRow = Statics.TalriRenDB.Directors.FindByDirectorName(TxtDirector.Text)
        If DirRow Is Nothing Then
            DirRow = Statics.TalriRenDB.Directors.NewDirectorsRow
            Newadd = True
        End If

        ' The name is set on existing rows as well. Since the row was found by this same name,
        ' this has an effect only on a new row.
        DirRow.DirectorName = TxtDirector.Text
        DirRow.DirectorBio = TxtDBio.Text
        DirRow.DirectorPic = DirectorPicPath

        ' The four film fields take the picture paths set by LoadDirector, which are empty when a
        ' picture was missing.
        DirRow.DirectorFilm1 = PicDKnown1Path
        DirRow.DirectorFilm2 = PicDKnown2Path
        DirRow.DirectorFilm3 = PicDKnown3Path
        DirRow.DirectorFilm4 = PicDKnown4Path

        DirRow.DirectorTxt1 = TxtDKnown1.Text
        DirRow.DirectorTxt2 = TxtDKnown2.Text
        DirRow.DirectorTxt3 = TxtDKnown3.Text
        DirRow.DirectorTxt4 = TxtDKnown4.Text
        If Newadd = True Then
            ' A new row is added only after all its fields are filled, so it enters the table with
            ' its name already set.
            Statics.TalriRenDB.Directors.AddDirectorsRow(DirRow)
        End If

        Dim Vh As New ViewHelper

        ' The whole Directors table is written on every save, not just this row. It is written
        ' under the GraphicsPath setting, like the pictures under GraphicsPath\Graphics.
        Vh.SaveEncoded((My.MySettings.Default.GraphicsPath & "\" & "Directors.db"), Statics.TalriRenDB.Directors)
        Vh.Dispose()
        ' The four film picture paths go to _Utils in the order 1 to 4, alongside the name and
        ' main picture path.
        Dim PicList As New ArrayList
        With PicList
            .Add(DirRow.DirectorFilm1)
            .Add(DirRow.DirectorFilm2)
            .Add(DirRow.DirectorFilm3)
            .Add(DirRow.DirectorFilm4)
        End With
        Dim TxtList As New ArrayList
        With TxtList
            .Add(DirRow.DirectorTxt1)
            .Add(DirRow.DirectorTxt2)
            .Add(DirRow.DirectorTxt3)
            .Add(DirRow.DirectorTxt4)
        End With
        _Utils.DownloadSaveDirector(DirRow.DirectorName, DirRow.DirectorPic, PicList)

    End Sub

#End Region

#Region "Cast"
    ''' <summary>
    ''' Writes the three Actor objects into the Actors table. This expects Actors to hold at least
    ''' three Actor entries, each with at least four ActorKnown and ActorKnownTxt slots, as
    ''' GenerateCast sets up.
    ''' </summary>
    Private Sub SaveCast()
        For k As Integer = 0 To 2
            Dim Newadd As Boolean = False
            Dim ActorRow As TalriRenData.ActorsRow = Nothing
            Try
                ' If the lookup throws, the error is ignored and the actor is treated as new.
                ActorRow = Statics.TalriRenDB.Actors.FindByActorName(CType(Actors(k), Actor).ActorName)
            Catch ex As Exception
            End Try
            If ActorRow Is Nothing Then
                ActorRow = Statics.TalriRenDB.Actors.NewActorsRow
                Newadd = True
                ' Only a new row gets its name; an existing row was matched on this name already.
                ActorRow.ActorName = CType(Actors(k), Actor).ActorName
            End If

            ActorRow.ActorBio = CType(Actors(k), Actor).ActorBio
            ActorRow.ActorPic = CType(Actors(k), Actor).ActorPic

            ActorRow.ActorFilm1 = CType(Actors(k), Actor).ActorKnown(0).ToString
            ActorRow.ActorFilm2 = CType(Actors(k), Actor).ActorKnown(1).ToString
            ActorRow.ActorFilm3 = CType(Actors(k), Actor).ActorKnown(2).ToString
            ActorRow.ActorFilm4 = CType(Actors(k), Actor).ActorKnown(3).ToString

            ' Each caption comes from the form field for that actor and slot, and is written both
            ' to the row and back into the Actor object. Because of this, the list passed to
            ' DownloadSaveCast carries the same texts as the table.
            Select Case k
                Case 0
                    ActorRow.ActorTxt1 = Actor1KnownTxt1
                    CType(Actors(k), Actor).ActorKnownTxt(0) = Actor1KnownTxt1
                    ActorRow.ActorTxt2 = Actor1KnownTxt2
                    CType(Actors(k), Actor).ActorKnownTxt(1) = Actor1KnownTxt2
                    ActorRow.ActorTxt3 = Actor1KnownTxt3
                    CType(Actors(k), Actor).ActorKnownTxt(2) = Actor1KnownTxt3
                    ActorRow.ActorTxt4 = Actor1KnownTxt4
                    CType(Actors(k), Actor).ActorKnownTxt(3) = Actor1KnownTxt4
                Case 1
                    ActorRow.ActorTxt1 = Actor2KnownTxt1
                    CType(Actors(k), Actor).ActorKnownTxt(0) = Actor2KnownTxt1
                    ActorRow.ActorTxt2 = Actor2KnownTxt2
                    CType(Actors(k), Actor).ActorKnownTxt(1) = Actor2KnownTxt2
                    ActorRow.ActorTxt3 = Actor2KnownTxt3
                    CType(Actors(k), Actor).ActorKnownTxt(2) = Actor2KnownTxt3
                    ActorRow.ActorTxt4 = Actor2KnownTxt4
                    CType(Actors(k), Actor).ActorKnownTxt(3) = Actor2KnownTxt4
                Case 2
                    ActorRow.ActorTxt1 = Actor3KnownTxt1
                    CType(Actors(k), Actor).ActorKnownTxt(0) = Actor3KnownTxt1
                    ActorRow.ActorTxt2 = Actor3KnownTxt2
                    CType(Actors(k), Actor).ActorKnownTxt(1) = Actor3KnownTxt2
                    ActorRow.ActorTxt3 = Actor3KnownTxt3
                    CType(Actors(k), Actor).ActorKnownTxt(2) = Actor3KnownTxt3
                    ActorRow.ActorTxt4 = Actor3KnownTxt4
                    CType(Actors(k), Actor).ActorKnownTxt(3) = Actor3KnownTxt4
            End Select
            If Newadd = True Then
                Statics.TalriRenDB.Actors.AddActorsRow(ActorRow)
            End If
            ' Actors.db is rewritten inside the loop, so one save writes the file three times, and
            ' each write includes the rows handled so far.
            Dim Vh As New ViewHelper
            Vh.SaveEncoded((My.MySettings.Default.GraphicsPath + "\Actors.db"), Statics.TalriRenDB.Actors)
            Vh.Dispose()
        Next
        _Utils.DownloadSaveCast(Actors)

    End Sub

    ''' <summary>
    ''' Appends three Actor objects to Actors without clearing it, gives each four empty known-film
    ''' and caption slots, and then sets their names from the cast text. Any exception while parsing
    ''' leaves the remaining names unset.
    ''' </summary>
    Private Sub GenerateCast(ByVal Cast As String)
        Actors.Add(New Actor)
        Actors.Add(New Actor)
        Actors.Add(New Actor)

        For Each act As Actor In Actors
            With act
                .ActorKnown.Add("")
                .ActorKnown.Add("")
                .ActorKnown.Add("")
                .ActorKnown.Add("")
                .ActorKnownTxt.Add("")
                .ActorKnownTxt.Add("")
                .ActorKnownTxt.Add("")
                .ActorKnownTxt.Add("")
            End With
        Next
        Try
            ' Splits on CR first. Text with no CR gives a single element, and is then split on LF
            ' instead.
            Dim TCast() As String = Cast.Split(Chr(13))
            If TCast.Count = 1 Then
                TCast = Cast.Split(Chr(10))
            End If
            If Cast.Contains("-") Then
                ReDim CastNames(2)
                ' Each line has its own Try, so a missing line or a line without " -" leaves only
                ' that actor's name unset. IndexOf returns -1 there, and Substring then throws.
                Try
                    CType(Actors(0), Actor).ActorName = TCast(0).Substring(0, TCast(0).IndexOf(" -")).TrimStart(Chr(10))
                Catch ex As Exception
                End Try
                Try
                    CType(Actors(1), Actor).ActorName = TCast(1).Substring(0, TCast(1).IndexOf(" -")).TrimStart(Chr(10))
                Catch ex As Exception
                End Try
                Try
                    CType(Actors(2), Actor).ActorName = TCast(2).Substring(0, TCast(2).IndexOf(" -")).TrimStart(Chr(10))
                Catch ex As Exception
                End Try

            Else

                ' Without dashes, each CR-separated line becomes a name in order. When Actors
                ' holds only three entries, a fourth line throws, and the outer Catch ends the
                ' loop.
                CastNames = Cast.Split(Chr(13))
                For i As Integer = 0 To CastNames.Count - 1
                    CType(Actors(i), Actor).ActorName = CastNames(i)
                Next
            End If
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Shows each actor's picture from GraphicsPath\Graphics\Actors\Name.jpg in PicCast1 to
    ''' PicCast3, chosen by index, and records the path in ActorPic for SaveCast. An index above 2
    ''' matches no Case, so for those actors only ActorPic is set.
    ''' </summary>
    Private Sub LoadCastPics()
        For i As Integer = 0 To Actors.Count - 1

            Try
                Dim ImgStream As New System.IO.MemoryStream(System.IO.File.ReadAllBytes(My.Settings.GraphicsPath + "\Graphics\Actors\" & CType(Actors(i), Actor).ActorName & ".jpg"))
                Select Case i
                    Case 0
                        PicCast1.Image = Bitmap.FromStream(ImgStream)
                    Case 1
                        PicCast2.Image = Bitmap.FromStream(ImgStream)
                    Case 2
                        PicCast3.Image = Bitmap.FromStream(ImgStream)
                End Select
                CType(Actors(i), Actor).ActorPic = My.Settings.GraphicsPath + "\Graphics\Actors\" & CType(Actors(i), Actor).ActorName & ".jpg"

            Catch ex As Exception
                Select Case i
                    Case 0
                        ' If the file is missing or cannot be read, the NoCast placeholder is
                        ' shown and ActorPic is emptied.
                        PicCast1.Image = My.Resources.NoCast
                    Case 1
                        PicCast2.Image = My.Resources.NoCast
                    Case 2
                        PicCast3.Image = My.Resources.NoCast
                End Select
                CType(Actors(i), Actor).ActorPic = String.Empty
            End Try

        Next
    End Sub

#End Region

#Region "Photo Strips"
    ''' <summary>
    ''' Loads four photo strip pictures from the film's own folder, which are named after the film.
    ''' For the film "Alien" the first is GraphicsPath\Graphics\Alien\AlienPhotoStrip1.jpg.
    ''' PhotoStrip1 to PhotoStrip4 hold each loaded path, or an empty string when loading failed.
    ''' </summary>
    Private Sub LoadPhotoStrips(ByVal FilmName As String)

        Try
            Dim ImgStream As New System.IO.MemoryStream(System.IO.File.ReadAllBytes(My.Settings.GraphicsPath & "\Graphics\" & FilmName & "\" & FilmName & "PhotoStrip1.jpg"))
            PicPhotostrip1.Image = Bitmap.FromStream(ImgStream)
            PhotoStrip1 = My.Settings.GraphicsPath & "\Graphics\" & FilmName & "\" & FilmName & "PhotoStrip1.jpg"
        Catch ex As Exception
            PicPhotostrip1.Image = My.Resources.niet
            PhotoStrip1 = String.Empty
        End Try
        Try
            Dim ImgStream As New System.IO.MemoryStream(System.IO.File.ReadAllBytes(My.Settings.GraphicsPath & "\Graphics\" & FilmName & "\" & FilmName & "PhotoStrip2.jpg"))
            PicPhotostrip2.Image = Bitmap.FromStream(ImgStream)
            PhotoStrip2 = My.Settings.GraphicsPath & "\Graphics\" & FilmName & "\" & FilmName & "PhotoStrip2.jpg"
        Catch ex As Exception
            PicPhotostrip2.Image = My.Resources.niet
            PhotoStrip2 = String.Empty
        End Try

        Try
            Dim ImgStream As New System.IO.MemoryStream(System.IO.File.ReadAllBytes(My.Settings.GraphicsPath & "\Graphics\" & FilmName & "\" & FilmName & "PhotoStrip3.jpg"))
            PicPhotostrip3.Image = Bitmap.FromStream(ImgStream)
            PhotoStrip3 = My.Settings.GraphicsPath & "\Graphics\" & FilmName & "\" & FilmName & "PhotoStrip3.jpg"
        Catch ex As Exception
            PicPhotostrip3.Image = My.Resources.niet
            PhotoStrip3 = String.Empty
        End Try
        Try
            Dim ImgStream As New System.IO.MemoryStream(System.IO.File.ReadAllBytes(My.Settings.GraphicsPath & "\Graphics\" & FilmName & "\" & FilmName & "PhotoStrip4.jpg"))
            PicPhotostrip4.Image = Bitmap.FromStream(ImgStream)
            PhotoStrip4 = My.Settings.GraphicsPath & "\Graphics\" & FilmName & "\" & FilmName & "PhotoStrip4.jpg"
        Catch ex As Exception
            PicPhotostrip4.Image = My.Resources.niet
            PhotoStrip4 = String.Empty
        End Try

    End Sub
#End Region

#Region "Recomended_Films"
    ''' <summary>
    ''' Loads five recommended-film pictures named FilmNameRec1.jpg to FilmNameRec5.jpg from the
    ''' film's folder, and stores each loaded path in Rec1 to Rec5, or an empty string on failure.
    ''' The caption boxes are always set from the arguments, whether or not the picture loaded.
    ''' </summary>
    Private Sub LoadRecommended(ByVal FilmName As String, ByVal TRecTxt1 As String, ByVal TRecTxt2 As String, ByVal TRecTxt3 As String, ByVal TRecTxt4 As String, ByVal TRecTxt5 As String)


        Try
            Dim ImgStream As New System.IO.MemoryStream(System.IO.File.ReadAllBytes(My.Settings.GraphicsPath & "\Graphics\" & FilmName & "\" & FilmName & "Rec1.jpg"))
            PicRec1.Image = Bitmap.FromStream(ImgStream)
            Rec1 = My.Settings.GraphicsPath & "\Graphics\" & FilmName & "\" & FilmName & "Rec1.jpg"
        Catch ex As Exception
            PicRec1.Image = My.Resources.niet
            Rec1 = String.Empty
        End Try
        TxtRec1.Text = TRecTxt1

        Try
            Dim ImgStream As New System.IO.MemoryStream(System.IO.File.ReadAllBytes(My.Settings.GraphicsPath & "\Graphics\" & FilmName & "\" & FilmName & "Rec2.jpg"))
            PicRec2.Image = Bitmap.FromStream(ImgStream)
            Rec2 = My.Settings.GraphicsPath & "\Graphics\" & FilmName & "\" & FilmName & "Rec2.jpg"
        Catch ex As Exception
            PicRec2.Image = My.Resources.niet
            Rec2 = String.Empty
        End Try
        TxtRec2.Text = TRecTxt2

        Try
            Dim ImgStream As New System.IO.MemoryStream(System.IO.File.ReadAllBytes(My.Settings.GraphicsPath & "\Graphics\" & FilmName & "\" & FilmName & "Rec3.jpg"))
            PicRec3.Image = Bitmap.FromStream(ImgStream)
            Rec3 = My.Settings.GraphicsPath & "\Graphics\" & FilmName & "\" & FilmName & "Rec3.jpg"
        Catch ex As Exception
            PicRec3.Image = My.Resources.niet
            Rec3 = String.Empty
        End Try
        TxtRec3.Text = TRecTxt3
        Try
            Dim ImgStream As New System.IO.MemoryStream(System.IO.File.ReadAllBytes(My.Settings.GraphicsPath & "\Graphics\" & FilmName & "\" & FilmName & "Rec4.jpg"))
            PicRec4.Image = Bitmap.FromStream(ImgStream)
            Rec4 = My.Settings.GraphicsPath & "\Graphics\" & FilmName & "\" & FilmName & "Rec4.jpg"
        Catch ex As Exception
            PicRec4.Image = My.Resources.niet
            Rec4 = String.Empty
        End Try
        TxtRec4.Text = TRecTxt4

        Try
            ' The fifth picture follows the same pattern as the other four: on failure, Rec5 is
            ' emptied and the placeholder is shown.
            Dim ImgStream As New System.IO.MemoryStream(System.IO.File.ReadAllBytes(My.Settings.GraphicsPath & "\Graphics\" & FilmName & "\" & FilmName & "Rec5.jpg"))
            PicRec5.Image = Bitmap.FromStream(ImgStream)
            Rec5 = My.Settings.GraphicsPath & "\Graphics\" & FilmName & "\" & FilmName & "Rec5.jpg"
        Catch ex As Exception
            PicRec5.Image = My.Resources.niet
            Rec5 = String.Empty
        End Try
        TxtRec5.Text = TRecTxt5

    End Sub

#End Region
End Class
