Imports System.Drawing.Imaging
Imports ShaperRater
Imports System.Drawing.Text
Imports System.IO.Path
Imports System.Web
Imports System.Security
Imports System.Runtime.InteropServices
Imports WatTmdb.V3
Imports System.Text.RegularExpressions
Imports System.Data.Common
Imports Newtonsoft
Imports Newtonsoft.Json
Imports System.Threading.Tasks.Task

Partial Public Class Main
    Inherits Form

    ''' <summary>
    ''' Shows the selected film's details. Other forms call it with Nothing, Nothing, so it reads
    ''' the selection from the tree; a file or subtitle node shows the film it belongs to. The
    ''' information comes from the list State marks (favourites, viewed or all films). A film
    ''' with no poster (no information) shows its name under the niet picture.
    ''' </summary>
    Friend Sub FilmView_AfterSelect(ByVal sender As Object, ByVal e As TreeViewEventArgs) Handles FilmView.AfterSelect
        Dim ViewHelper As New ViewHelper
        Dim fv As FilmView = Nothing
        Try
            Dim node As TreeNode = FilmView.SelectedNode
            If node Is Nothing Then Exit Sub
            Do While node.Parent IsNot Nothing
                node = node.Parent
            Loop
            CurrentFilm = node.Text
            fv = ViewHelper.FindInXml(CurrentFilm, State(2), State(1))
            Dim found As Boolean = fv.FoundInDB

            ' The previous film's comments, enlarged still, director or actor, quote and trailer go
            ' away; the comments tab goes back to the top.
            PanComment.Visible = False
            PicExComments.Top = -2
            PicLarge.Visible = False
            GrpDirector.Visible = False
            GrpQuote.Visible = False
            Web.Visible = False
            PicFiller.Visible = True

            ' LoadPicFilm fades the poster in, with the box office under it. Without a poster the
            ' niet picture has the film's name under it; "None" tells PicFilm_MouseEnter so.
            If found AndAlso IO.File.Exists(fv.Pic) Then
                TFilmPic = fv.Pic
                PicFilm.Tag = "New"
                LoadPicFilm()
                BoxOffice = fv.BoxOffice
            Else
                TFilmPic = String.Empty
                PicFilm.Image = My.Resources.niet
                PicFilm.Tag = "None"
                BoxOffice = fv.FilmName
            End If
            LblBoxOffice.Text = BoxOffice
            LblBoxOffice.Visible = Not String.IsNullOrEmpty(BoxOffice)

            LblYear.Text = fv.Year
            LblGenre.Text = fv.Genre
            LblTime.Text = fv.Time
            LblDirector.Text = fv.Director
            TxtPlot.Text = fv.Plot
            LblRating.Text = fv.Gold
            LblCriticsRating.Text = fv.Critics
            LblUsersRating.Text = fv.Users
            ' SoundTrack shows only for a film whose record holds tracks (its dialog closes itself on none).
            ButSoundtrack.Visible = Not String.IsNullOrEmpty(fv.Tracks)
            ButSoundtrack.BringToFront() ' Mono stacks it, first shown here, under LblParental's row
            LblParental.Text = fv.Parental
            TxtComment.Text = fv.Comments

            ' Cast lines are "Name - Role", the form IsActorAvailable and FindActor cut at " -";
            ' each actor's portrait is kept as Graphics\Actors\<Name>.jpg.
            Dim castLabels() As Label = {LblMainCast1, LblMainCast2, LblMainCast3}
            Dim castPics() As PictureBox = {PCast1, PCast2, PCast3}
            For i As Integer = 0 To 2
                castLabels(i).Text = String.Empty
                castPics(i).Image = Nothing
                If fv.CastNames IsNot Nothing AndAlso i < fv.CastNames.Length Then castLabels(i).Text = fv.CastNames(i).Trim(ControlChars.Cr, ControlChars.Lf, " "c)
                If castLabels(i).Text <> String.Empty Then
                    LoadDetailPic(castPics(i), My.Settings.GraphicsPath & "\Graphics\Actors\" & Split(castLabels(i).Text, " -")(0) & ".jpg", My.Resources.NoCast)
                End If
            Next

            Dim strips() As PictureBox = {PicStrip1, PicStrip2, PicStrip3, PicStrip4}
            For i As Integer = 0 To 3
                strips(i).Image = Nothing
                If found Then LoadDetailPic(strips(i), fv.PhotoStrips(i).ToString, Nothing)
            Next
            Dim recPics() As PictureBox = {PicRec1, PicRec2, PicRec3, PicRec4, PicRec5}
            Dim recTexts() As TextBox = {TxtRec1, TxtRec2, TxtRec3, TxtRec4, TxtRec5}
            For i As Integer = 0 To 4
                recPics(i).Image = Nothing
                recTexts(i).Text = String.Empty
                If found Then
                    LoadDetailPic(recPics(i), fv.Recommended(i).ToString, Nothing)
                    recTexts(i).Text = fv.RecommendedTxt(i).ToString
                End If
            Next

            ' Gold is out of ten: whole gold stars, a half star from .5, grey for the rest.
            For Each star As PictureBox In New PictureBox() {PicStar1, PicStar2, PicStar3, PicStar4, PicStar5, PicStar6, PicStar7, PicStar8, PicStar9, PicStar10}
                star.Image = Nothing
            Next
            If Not String.IsNullOrEmpty(fv.Gold) Then
                Dim gold As Double = Val(fv.Gold)
                Dim whole As Integer = CInt(Int(gold))
                Dim half As Integer = If(gold - whole >= 0.5, 1, 0)
                _Utils.LoadStars("Gold", whole)
                _Utils.LoadStars("Half", half)
                _Utils.LoadStars("Gray", 10 - whole - half)
            End If
            PicCountry.Image = Nothing
            _Utils.LoadCountry(fv.Country)

            ' The quote box holds a header line, a blank line (LF, three spaces, LF: the five
            ' characters TxtQuote_MouseClick drops after the header) and the quotes, without the
            ' last line break, whose empty line would stop TxtQuote_MouseClick. A series
            ' keeps its episode list in Quotes; its box asks for a click instead, and the list
            ' waits in TxtBigQuote.
            If String.IsNullOrEmpty(fv.Quotes) Then
                TxtQuote.Text = String.Empty
            ElseIf fv.Quotes.StartsWith("Season ") Then
                TxtBigQuote.Text = fv.Quotes
                TxtQuote.Text = "                 EPISODES" & vbLf & vbLf & "Click Here For The Episodes"
            Else
                TxtQuote.Text = "                   QUOTE" & vbLf & "   " & vbLf & fv.Quotes.TrimEnd(ControlChars.Cr, ControlChars.Lf)
            End If
            TxtQuote.Visible = TxtQuote.Text <> String.Empty
            TxtQuote.BringToFront()

            ' My rating, my recommendation and everyone's recommendations.
            StarRater.CurrentRating = CInt(Val(fv.MyRating))
            Rater1.CurrentRating = If(fv.IsRated = "1", 1, 0)
            LblURating.Text = CInt(Val(fv.TotalRatings)).ToString
            LblURating.Visible = LblURating.Text <> "0"
            PicURating.Visible = LblURating.Visible
        Catch ex As Exception
        Finally
            If fv IsNot Nothing Then fv.Dispose()
            ViewHelper.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Shows the picture at path in pb, read through LoadWebImageToPictureBox, which does not keep
    ''' the file open; a missing file shows placeholder (Nothing leaves the box empty).
    ''' </summary>
    Private Sub LoadDetailPic(ByVal pb As PictureBox, ByVal path As String, ByVal placeholder As Image)
        If IO.File.Exists(path) Then
            Statics.LoadWebImageToPictureBox(pb, path, True)
        Else
            pb.Image = placeholder
        End If
    End Sub

    ''' <summary>
    ''' My own rating of the film on show, kept in every list that holds the film.
    ''' </summary>
    Private Sub StarRater_Click(ByVal sender As Object, ByVal e As EventArgs) Handles StarRater.Click
        Dim ViewHelper As New ViewHelper
        Try
            ViewHelper.UpdateMyRating(CurrentFilm, StarRater.CurrentRating)
        Catch ex As Exception
        Finally
            ViewHelper.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' A still of the photo strip is shown large over the cast and the recommendations, as a copy,
    ''' because FadeOutLargePic disposes what PicLarge shows. When another still is already large,
    ''' PicDisplay holds it over the new one and fades it out.
    ''' </summary>
    Private Sub PicStrip_Click(ByVal sender As Object, ByVal e As EventArgs) Handles PicStrip1.Click, PicStrip2.Click, PicStrip3.Click
        Try
            Dim still As PictureBox = DirectCast(sender, PictureBox)
            If still.Image Is Nothing Then Exit Sub
            If PicLarge.Visible AndAlso PicLarge.Image IsNot Nothing Then
                PicDisplay.SetBackgroundPic(PicLarge.Image, False)
                PicDisplay.Show(Me)
            End If
            PicLarge.Image = New Bitmap(still.Image)
            PicLarge.Visible = True
            PicLarge.BringToFront()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' A click on the enlarged still fades it out.
    ''' </summary>
    Private Sub PicLarge_Click(ByVal sender As Object, ByVal e As EventArgs) Handles PicLarge.Click
        FadeOutLargePic()
    End Sub

    Private Sub Still_MouseEnter(ByVal sender As Object, ByVal e As EventArgs) Handles PicStrip1.MouseEnter, PicStrip2.MouseEnter, PicStrip3.MouseEnter, PicStrip1.MouseMove, PicStrip2.MouseMove, PicStrip3.MouseMove, PicLarge.MouseHover
        Cursor = Cursors.Hand
    End Sub

    Private Sub Still_MouseLeave(ByVal sender As Object, ByVal e As EventArgs) Handles PicStrip1.MouseLeave, PicStrip2.MouseLeave, PicStrip3.MouseLeave, PicLarge.MouseLeave
        Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' The mouse over a thumbnail of the poster wall puts the frame (pica) over it, a little larger,
    ''' and shows the film's name, cast, stars, my rating and its recommendations under the wall.
    ''' APic, BPic and CPic 1-10 hold films StartIndex to StartIndex + 29 of Films (StartIndex is
    ''' one-based).
    ''' </summary>
    Private Sub MiniPic_MouseEnter(ByVal sender As Object, ByVal e As EventArgs) Handles APic1.MouseEnter, APic2.MouseEnter, APic3.MouseEnter, APic4.MouseEnter, APic5.MouseEnter, APic6.MouseEnter, APic7.MouseEnter, APic8.MouseEnter, APic9.MouseEnter, APic10.MouseEnter, BPic1.MouseEnter, BPic2.MouseEnter, BPic3.MouseEnter, BPic4.MouseEnter, BPic5.MouseEnter, BPic6.MouseEnter, BPic7.MouseEnter, BPic8.MouseEnter, BPic9.MouseEnter, BPic10.MouseEnter, CPic1.MouseEnter, CPic2.MouseEnter, CPic3.MouseEnter, CPic4.MouseEnter, CPic5.MouseEnter, CPic6.MouseEnter, CPic7.MouseEnter, CPic8.MouseEnter, CPic9.MouseEnter, CPic10.MouseEnter
        Try
            Dim mini As PictureBox = DirectCast(sender, PictureBox)
            Dim i As Integer = StartIndex - 1 + (AscW(mini.Name(0)) - AscW("A"c)) * 10 + CInt(mini.Name.Substring(4)) - 1
            If pica Is Nothing Then pica = New MyPictureBox With {.SizeMode = PictureBoxSizeMode.StretchImage, .Cursor = Cursors.Hand}
            pica.Image = mini.Image
            pica.Bounds = Rectangle.Inflate(mini.Bounds, 8, 8)
            pica.Tag = i
            CustomPanel1.Controls.Add(pica)
            pica.BringToFront()

            MiniStarsCleanUp()
            LblFilmName.Text = _Utils.Films(i).ToString
            LoadCast(i)
            _Utils.LoadVisualStars(_Utils.Golds(i).ToString)
            VisualRater.CurrentRating = CInt(Val(_Utils.MyRatings(i)))
            LblVTotalRating.Text = CInt(Val(_Utils.TotalRatings(i))).ToString
            VisualRater.Visible = True
            LblVTotalRating.Visible = LblVTotalRating.Text <> "0"
            PicVRating.Visible = LblVTotalRating.Visible
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' A click on the frame selects the film in the list, which shows its details, and leaves the
    ''' wall (or plays the film, with PlayOnClick).
    ''' </summary>
    Private Sub pica_MouseClick(ByVal sender As Object, ByVal e As MouseEventArgs) Handles pica.MouseClick
        Try
            FilmView.SelectedNode = _Utils.FindNodeByName(_Utils.Films(CInt(pica.Tag)).ToString)
            CustomPanel1.Controls.Remove(pica)
            EnableButtons()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' The frame goes when the mouse leaves it. Mono also reports a leave as the frame is put
    ''' under the mouse, so the frame stays while the mouse is still on it.
    ''' </summary>
    Private Sub pica_MouseLeave(ByVal sender As Object, ByVal e As EventArgs) Handles pica.MouseLeave
        Try
            If pica.ClientRectangle.Contains(pica.PointToClient(Cursor.Position)) Then Exit Sub
            CustomPanel1.Controls.Remove(pica)
            MiniStarsCleanUp()
            LblFilmName.Text = String.Empty
        Catch ex As Exception
        End Try
    End Sub

    Private Sub Recommended_Click(sender As Object, e As EventArgs) Handles PicRec1.Click, PicRec2.Click, PicRec3.Click, PicRec4.Click, PicRec5.Click
        Try
            Try
                ' ExpandInProgress is shared by every sliding panel. DoEvents lets other handlers
                ' run during the loop, and the flag stops a second animation from starting on top
                ' of this one. The panel is still hidden below even when this animation is
                ' skipped.
                If Not ExpandInProgress Then
                    ExpandInProgress = True
                    Do Until PanTalriRenRating.Top <= -34
                        PanTalriRenRating.Top -= 2
                        Application.DoEvents()
                    Loop
                    ExpandInProgress = False
                End If
                PanTalriRenRating.Visible = False
            Catch ex As Exception
            End Try

            If DirectCast(sender, PictureBox).Image IsNot Nothing Then
                ' A name such as "PicRec3" gives 3. Any other name makes CInt throw, and the outer
                ' Catch ends the click.
                Dim RecNo = CInt(DirectCast(sender, PictureBox).Name.Replace("PicRec", ""))
                ' Only numbers 1 to 5 change the box office label. Any other number still tries to
                ' load an image.
                Select Case RecNo
                    Case 1
                        LblBoxOffice.Text = TxtRec1.Text
                        LblBoxOffice.Visible = True
                    Case 2
                        LblBoxOffice.Text = TxtRec2.Text
                        LblBoxOffice.Visible = True
                    Case 3
                        LblBoxOffice.Text = TxtRec3.Text
                        LblBoxOffice.Visible = True
                    Case 4
                        LblBoxOffice.Text = TxtRec4.Text
                        LblBoxOffice.Visible = True
                    Case 5
                        LblBoxOffice.Text = TxtRec5.Text
                        LblBoxOffice.Visible = True
                End Select
                ' This must run before PicFilm.Image is replaced, so PicDisplay receives the
                ' picture that was showing before the recommendation.
                PicDisplay.SetBackgroundPic(PicFilm.Image, True) 'Keep initial background
                PicDisplay.Show(Me)
                ' With GraphicsPath "C:\Data", CurrentFilm "Alien" and RecNo 2, this loads
                ' C:\Data\Graphics\Alien\AlienRec2.jpg. A missing file throws here, after
                ' PicDisplay is already shown.
                PicFilm.Image = New Bitmap(Statics.SystemPath(My.Settings.GraphicsPath & "\Graphics\" & CurrentFilm & "\" & CurrentFilm & "Rec" & RecNo.ToString & ".jpg"))
                PicFilm.Tag = "Rec"
            End If
        Catch ex As Exception 'just in case image has been removed
        End Try
    End Sub

    Private Sub Recommended_MouseHover(sender As Object, e As EventArgs) Handles PicRec1.MouseHover, PicRec2.MouseHover, PicRec3.MouseHover, PicRec4.MouseHover, PicRec5.MouseHover
        Try
            ' The hand appears only over recommendation slots that have a picture, matching the
            ' image check in the click handler.
            If DirectCast(sender, PictureBox).Image IsNot Nothing Then
                Cursor = Cursors.Hand
            End If
        Catch ex As Exception 'just in case image has been removed
        End Try
    End Sub

    Private Sub Recommended_MouseLeave(sender As Object, e As EventArgs) Handles PicRec1.MouseLeave, PicRec2.MouseLeave, PicRec3.MouseLeave, PicRec4.MouseLeave, PicRec5.MouseLeave
        Try
            Cursor = Cursors.Default
        Catch ex As Exception 'just in case image has been removed
        End Try
    End Sub

    Private Sub Recommended_MouseMove(sender As Object, e As MouseEventArgs) Handles PicRec1.MouseMove, PicRec2.MouseMove, PicRec3.MouseMove, PicRec4.MouseMove, PicRec5.MouseMove
        Try
            If sender IsNot Nothing Then
                Cursor = Cursors.Hand
            End If
        Catch ex As Exception 'just in case image has been removed
        End Try
    End Sub

    Private Sub Recommended_MouseDown(sender As Object, e As MouseEventArgs) Handles PicRec1.MouseDown, PicRec2.MouseDown, PicRec3.MouseDown, PicRec4.MouseDown, PicRec5.MouseDown
        Try
            'Puts the focus in the listview, without this, we can scroll with mousewheel without putting the focus in the listview
            FilmView.Focus()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub PicFilm_Click(sender As Object, e As EventArgs) Handles PicFilm.Click
        'Display Last Film selected in current treeview
        Try
            Cursor = Cursors.Default

            LblBoxOffice.Text = BoxOffice
            ' An empty box office hides the label. A non-empty value does not make it visible
            ' here.
            If String.IsNullOrEmpty(LblBoxOffice.Text) Then
                LblBoxOffice.Visible = False
            End If

            LoadPicFilm()
        Catch ex As Exception
        End Try
        ' This is outside the Try, so the ratings still shrink when LoadPicFilm throws.
        ShrinkRatings()
    End Sub

    Private Sub PicFilm_MouseLeave(sender As Object, e As EventArgs) Handles PicFilm.MouseLeave
        Try
            Cursor = Cursors.Default
        Catch ex As Exception 'just in case image has been removed
        End Try
    End Sub

    Private Sub TxtQuote_MouseClick(sender As Object, e As MouseEventArgs) Handles TxtQuote.MouseClick
        Try
            ' The colon test comes first, so text that has both a colon and "Click Here" is
            ' treated as a quote.
            If (TxtQuote.Text.Contains(":")) Then
                GrpQuote.Text = "Quote"
                TxtQuote.Visible = False

                'Identify the different sentences
                TxtBigQuote.Text = TxtQuote.Text.Replace("                   QUOTE", "")
                ' The first five characters left after the QUOTE header is removed are dropped
                ' here. Text shorter than five characters throws, and the Catch leaves the big
                ' quote panel hidden.
                TxtBigQuote.Text = TxtBigQuote.Text.Remove(0, 5)
                ' MaxLength is taken after the trimming so that it bounds every Find to the final
                ' text.
                Dim MaxLength As Integer = TxtBigQuote.TextLength
                Dim selectionStart As Integer = 0
                For Each QuoteSentence As String In TxtBigQuote.Text.Split(New Char() {vbLf})
                    Dim ResultQuoteSentence As String = QuoteSentence
                    ' Find selects the speaker prefix, up to and including the first colon, so the
                    ' bold font and colour below apply only to that prefix. For example, in "Rick:
                    ' Hi" then "Ilsa: Bye", "Rick:" and then "Ilsa:" are highlighted. A line with
                    ' no colon gives an empty prefix.
                    TxtBigQuote.Find(ResultQuoteSentence.Substring(0, ResultQuoteSentence.IndexOf(":") + 1), selectionStart, MaxLength, RichTextBoxFinds.None)
                    TxtBigQuote.SelectionFont = New Font("Tahoma", QuoteFontSize, FontStyle.Bold)
                    TxtBigQuote.SelectionColor = Color.LightBlue
                    ' The next search starts one past where this prefix was found, so a speaker
                    ' who appears twice matches the later occurrence and not the first one again.
                    selectionStart = TxtBigQuote.Text.IndexOf(ResultQuoteSentence.Substring(0, ResultQuoteSentence.IndexOf(":") + 1), selectionStart) + 1
                Next
                GrpQuote.Visible = True
            ElseIf (TxtQuote.Text.Contains("Click Here")) Then
                ' This branch does not fill TxtBigQuote. It relies on the box already holding the
                ' episode list, which is why TxtBigQuote_MouseClick does not clear it for
                ' Episodes.
                GrpQuote.Text = "Episodes"
                TxtQuote.Visible = False
                GrpQuote.Visible = True
            End If
            GrpQuote.BringToFront()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub TxtQuote_MouseDown(sender As Object, e As MouseEventArgs) Handles TxtQuote.MouseDown
        Try
            'Puts the focus in the listview, without this, we can scroll with mousewheel without putting the focus in the listview
            FilmView.Focus()
            ' Moving the caret to the end with no selection leaves no highlighted text after a
            ' click.
            TxtQuote.SelectionStart = TxtQuote.TextLength
            TxtQuote.SelectionLength = 0
        Catch ex As Exception
        End Try
    End Sub

    Private Sub TxtQuote_MouseHover(sender As Object, e As EventArgs) Handles TxtQuote.MouseHover
        Try
            Cursor = Cursors.Hand
        Catch ex As Exception 'just in case mouse cursor not set
        End Try
    End Sub

    Private Sub TxtQuote_MouseMove(sender As Object, e As MouseEventArgs) Handles TxtQuote.MouseMove
        Try
            Cursor = Cursors.Hand
        Catch ex As Exception 'just in case image has been removed
        End Try
    End Sub

    Private Sub TxtQuote_MouseLeave(sender As Object, e As EventArgs) Handles TxtQuote.MouseLeave
        Try
            Cursor = Cursors.Default
        Catch ex As Exception 'just in case mouse cursor not set
        End Try
    End Sub

    Private Sub TxtBigQuote_MouseClick(sender As Object, e As MouseEventArgs) Handles TxtBigQuote.MouseClick
        Try
            ' Quote text is cleared because it is rebuilt from TxtQuote on the next click. Episode
            ' text has to survive, because the Episodes branch shows it without reloading it.
            If GrpQuote.Text <> "Episodes" Then
                TxtBigQuote.Text = String.Empty
            End If

            TxtQuote.Visible = True
            GrpQuote.Visible = False
        Catch ex As Exception
        End Try
    End Sub

    Private Sub TxtBigQuote_MouseHover(sender As Object, e As EventArgs) Handles TxtBigQuote.MouseHover
        Try
            Cursor = Cursors.Hand
        Catch ex As Exception 'just in case mouse cursor not set
        End Try
    End Sub

    Private Sub TxtBigQuote_MouseLeave(sender As Object, e As EventArgs) Handles TxtBigQuote.MouseLeave
        Try
            Cursor = Cursors.Default
        Catch ex As Exception 'just in case mouse cursor not set
        End Try
    End Sub

    Private Sub TxtBigQuote_MouseMove(sender As Object, e As MouseEventArgs) Handles TxtBigQuote.MouseMove
        Try
            Cursor = Cursors.Hand
        Catch ex As Exception 'just in case image has been removed
        End Try
    End Sub

    Private Sub LblDirector_Click(sender As Object, e As EventArgs) Handles LblDirector.Click
        Try
            ' The hand cursor acts as the availability flag. The MouseEnter handler sets it only
            ' when the lookup found the name, so a click on an unknown name does nothing.
            If Cursor = Cursors.Hand Then
                GrpDirector.Text = "Director"
                LoadDirector(LblDirector.Text)
                GrpDirector.Visible = True
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub LoadDirector(ByVal DirectorName As String)
        Dim DoView = New DirectorView
        Dim ViewHelper = New ViewHelper
        GrpDirector.BringToFront()
        Try
            DoView = ViewHelper.FindDirector(DirectorName)
            If Not (IsNothing(DoView)) Then

                LblGrpDirector.Text = DoView.DirectorName
                TxtBio.Text = DoView.DirectorBio

                'Load director picture in group box
                Dim T1 = New Task(Sub() _
                                  PicDirector.ImageLocation = DoView.DirectorPic)
                ' All five downloads run at the same time. The Waits below make the Visible
                ' changes happen in a fixed order.
                T1.Start()

                'Load actor known for top 1 film
                Dim T2 = New Task(Sub() _
                                  PicKnown1.ImageLocation = DoView.DirectorKnown(0).ToString())
                ' DirectorKnownThumbs and DirectorKnownTxt each need at least four entries. With
                ' fewer, the exception comes out of Wait or the indexer and ends the method at the
                ' Catch, so the remaining settings are not applied.
                T2.Start()

                'Load actor known for top 2 film
                Dim T3 = New Task(Sub() _
                                  PicKnown2.ImageLocation = DoView.DirectorKnown(1).ToString())
                T3.Start()

                'Load actor known for top 3 film
                Dim T4 = New Task(Sub() _
                                  PicKnown3.ImageLocation = DoView.DirectorKnown(2).ToString())
                T4.Start()

                'Load actor known for top 4 film
                Dim T5 = New Task(Sub() _
                                  PicKnown4.ImageLocation = DoView.DirectorKnown(3).ToString())
                T5.Start()

                'Display Known then director image
                T1.Wait()
                ToolTip.SetToolTip(PicKnown1, DoView.DirectorKnownTxt(0).ToString())
                PicKnown1.Visible = True

                T2.Wait()
                ToolTip.SetToolTip(PicKnown2, DoView.DirectorKnownTxt(1).ToString())
                PicKnown2.Visible = True

                T3.Wait()
                ToolTip.SetToolTip(PicKnown3, DoView.DirectorKnownTxt(2).ToString())
                PicKnown3.Visible = True

                T4.Wait()
                ToolTip.SetToolTip(PicKnown4, DoView.DirectorKnownTxt(3).ToString())
                PicKnown4.Visible = True

                T5.Wait()
                PicDirector.Visible = True

            End If

        Catch ex As Exception
        Finally
            DoView.Dispose()
            ViewHelper.Dispose()
        End Try
    End Sub

    Private Sub LblDirector_MouseEnter(sender As Object, e As EventArgs) Handles LblDirector.MouseEnter
        Dim ViewHelper = New ViewHelper
        Try
            If (ViewHelper.IsDirectorAvailable(LblDirector.Text)) Then
                Cursor = Cursors.Hand
            End If
        Catch ex As Exception
        Finally
            ViewHelper.Dispose()
        End Try
    End Sub

    Private Sub LblDirector_MouseLeave(sender As Object, e As EventArgs) Handles LblDirector.MouseLeave
        Try
            Cursor = Cursors.Default
        Catch ex As Exception 'just in case image has been removed
        End Try
    End Sub

    Private Sub GrpDirector_Click(sender As Object, e As EventArgs) Handles GrpDirector.Click
        Try
            GrpDirector.Visible = False
        Catch ex As Exception
        End Try
    End Sub

    Private Sub ButGrpDirectorClose_Click(sender As Object, e As EventArgs) Handles ButGrpDirectorClose.Click
        Try
            GrpDirector.Visible = False
        Catch ex As Exception
        End Try
    End Sub

    Private Sub ButGrpDirectorClose_MouseEnter(sender As Object, e As EventArgs) Handles ButGrpDirectorClose.MouseEnter
        Try
            Cursor = Cursors.Hand
        Catch ex As Exception 'just in case mouse cursor not set
        End Try
    End Sub

    Private Sub ButGrpDirectorClose_MouseLeave(sender As Object, e As EventArgs) Handles ButGrpDirectorClose.MouseLeave
        Try
            Cursor = Cursors.Default
        Catch ex As Exception 'just in case mouse cursor not set
        End Try
    End Sub

    Private Sub LoadActor(ByVal ActorName As String)
        Dim DoView = New Actor
        Dim ViewHelper = New ViewHelper
        GrpDirector.BringToFront()
        Try
            DoView = ViewHelper.FindActor(ActorName)
            If Not (IsNothing(DoView)) Then

                ' Actors reuse the director group's controls. GrpDirector.Text set by the caller
                ' is the only thing that tells the two views apart.
                LblGrpDirector.Text = DoView.ActorName
                TxtBio.Text = DoView.ActorBio

                'Load actor picture
                Dim T1 = New Task(Sub() _
                                  PicDirector.ImageLocation = DoView.ActorPic)
                T1.Start()

                'Load actor known for top 1 film
                Dim T2 = New Task(Sub() _
                                  PicKnown1.ImageLocation = DoView.ActorKnown(0).ToString())
                T2.Start()

                'Load actor known for top 2 film
                Dim T3 = New Task(Sub() _
                                  PicKnown2.ImageLocation = DoView.ActorKnown(1).ToString())
                T3.Start()

                'Load actor known for top 3 film
                Dim T4 = New Task(Sub() _
                                  PicKnown3.ImageLocation = DoView.ActorKnown(2).ToString())
                T4.Start()

                'Load actor known for top 4 film
                Dim T5 = New Task(Sub() _
                                  PicKnown4.ImageLocation = DoView.ActorKnown(3).ToString())
                T5.Start()

                'Display Known then actor image
                T1.Wait()
                ToolTip.SetToolTip(PicKnown1, DoView.ActorKnownTxt(0).ToString())
                ' For actors, a thumbnail whose title is empty is hidden, so actors with fewer
                ' known films show no blank picture. The director view always shows all four.
                PicKnown1.Visible = IIf(String.IsNullOrEmpty(DoView.ActorKnownTxt(0).ToString()), False, True)

                T2.Wait()
                ToolTip.SetToolTip(PicKnown2, DoView.ActorKnownTxt(1).ToString())
                PicKnown2.Visible = IIf(String.IsNullOrEmpty(DoView.ActorKnownTxt(1).ToString()), False, True)

                T3.Wait()
                ToolTip.SetToolTip(PicKnown3, DoView.ActorKnownTxt(2).ToString())
                PicKnown3.Visible = IIf(String.IsNullOrEmpty(DoView.ActorKnownTxt(2).ToString()), False, True)

                T4.Wait()
                ToolTip.SetToolTip(PicKnown4, DoView.ActorKnownTxt(3).ToString())
                PicKnown4.Visible = IIf(String.IsNullOrEmpty(DoView.ActorKnownTxt(3).ToString()), False, True)

                T5.Wait()
                PicDirector.Visible = True

            End If

        Catch ex As Exception
        Finally
            DoView.Dispose()
            ViewHelper.Dispose()
        End Try
    End Sub

    Private Sub CastLabel_Click(sender As Object, e As EventArgs) Handles LblMainCast1.MouseClick, LblMainCast3.MouseClick, LblMainCast2.MouseClick
        Try
            If Cursor = Cursors.Hand Then
                GrpDirector.Text = "Actor"
                ' This handler serves three labels. The label that was clicked supplies the actor
                ' name.
                LoadActor(DirectCast(sender, Label).Text)
                GrpDirector.Visible = True
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub CastLabel_MouseEnter(sender As Object, e As EventArgs) Handles LblMainCast1.MouseEnter, LblMainCast3.MouseEnter, LblMainCast2.MouseEnter
        Dim ViewHelper = New ViewHelper
        Try
            If ViewHelper.IsActorAvailable(DirectCast(sender, Label).Text) Then
                Cursor = Cursors.Hand
            End If
        Catch ex As Exception
        Finally
            ViewHelper.Dispose()
        End Try
    End Sub

    Private Sub CastLabel_MouseLeave(sender As Object, e As EventArgs) Handles LblMainCast1.MouseLeave, LblMainCast3.MouseLeave, LblMainCast2.MouseLeave
        Try
            Cursor = Cursors.Default
        Catch ex As Exception 'just in case image has been removed
        End Try
    End Sub

    Private Sub PCast1_MouseClick(sender As Object, e As MouseEventArgs) Handles PCast1.MouseClick
        Try
            If Cursor = Cursors.Hand Then
                GrpDirector.Text = "Actor"
                ' Clicking the picture uses the matching label's name, so PCast1 must stay paired
                ' with LblMainCast1.
                LoadActor(LblMainCast1.Text)
                GrpDirector.Visible = True
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub PCast1_MouseEnter(sender As Object, e As EventArgs) Handles PCast1.MouseEnter
        Dim ViewHelper = New ViewHelper
        Try
            If ViewHelper.IsActorAvailable(LblMainCast1.Text) Then
                ' The lookup result is cached in ShowCast1Hand, so MouseMove can set the hand
                ' again without calling ViewHelper on every move.
                ShowCast1Hand = True
                Cursor = Cursors.Hand
            Else
                ShowCast1Hand = False
            End If
        Catch ex As Exception
        Finally
            ViewHelper.Dispose()
        End Try
    End Sub

    Private Sub PCast1_MouseLeave(sender As Object, e As EventArgs) Handles PCast1.MouseLeave
        Try
            Cursor = Cursors.Default
        Catch ex As Exception 'just in case image has been removed
        End Try
    End Sub

    Private Sub PCast2_MouseClick(sender As Object, e As MouseEventArgs) Handles PCast2.MouseClick
        Try
            If Cursor = Cursors.Hand Then
                GrpDirector.Text = "Actor"
                LoadActor(LblMainCast2.Text)
                GrpDirector.Visible = True
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub PCast2_MouseEnter(sender As Object, e As EventArgs) Handles PCast2.MouseEnter
        Dim ViewHelper = New ViewHelper
        Try
            If ViewHelper.IsActorAvailable(LblMainCast2.Text) Then
                ShowCast2Hand = True
                Cursor = Cursors.Hand
            Else
                ShowCast2Hand = False
            End If
        Catch ex As Exception
        Finally
            ViewHelper.Dispose()
        End Try
    End Sub

    Private Sub PCast2_MouseLeave(sender As Object, e As EventArgs) Handles PCast2.MouseLeave
        Try
            Cursor = Cursors.Default
        Catch ex As Exception 'just in case image has been removed
        End Try
    End Sub

    Private Sub PCast3_MouseClick(sender As Object, e As MouseEventArgs) Handles PCast3.MouseClick
        Try
            If Cursor = Cursors.Hand Then
                GrpDirector.Text = "Actor"
                LoadActor(LblMainCast3.Text)
                GrpDirector.Visible = True
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub PCast3_MouseEnter(sender As Object, e As EventArgs) Handles PCast3.MouseEnter
        Dim ViewHelper = New ViewHelper
        Try
            If ViewHelper.IsActorAvailable(LblMainCast3.Text) Then
                ShowCast3Hand = True
                Cursor = Cursors.Hand
            Else
                ShowCast3Hand = False
            End If
        Catch ex As Exception
        Finally
            ViewHelper.Dispose()
        End Try
    End Sub

    Private Sub PCast3_MouseLeave(sender As Object, e As EventArgs) Handles PCast3.MouseLeave
        Try
            Cursor = Cursors.Default
        Catch ex As Exception 'just in case image has been removed
        End Try
    End Sub

    Private Sub PCast1_MouseMove(sender As Object, e As MouseEventArgs) Handles PCast1.MouseMove
        Try
            If ShowCast1Hand Then Cursor = Cursors.Hand
        Catch ex As Exception 'just in case image has been removed
        End Try
    End Sub

    Private Sub PCast2_MouseMove(sender As Object, e As MouseEventArgs) Handles PCast2.MouseMove
        Try
            If ShowCast2Hand Then Cursor = Cursors.Hand
        Catch ex As Exception 'just in case image has been removed
        End Try
    End Sub

    Private Sub PCast3_MouseMove(sender As Object, e As MouseEventArgs) Handles PCast3.MouseMove
        Try
            If ShowCast3Hand Then Cursor = Cursors.Hand
        Catch ex As Exception 'just in case image has been removed
        End Try
    End Sub

    Private Sub PanComment_MouseDown(sender As Object, e As MouseEventArgs) Handles PanComment.MouseDown
        Try
            'Puts the focus in the listview, without this, we can scroll with mousewheel without putting the focus in the listview
            FilmView.Focus()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub PanComment_MouseLeave(sender As Object, e As EventArgs) Handles PanComment.MouseLeave
        Try
            If Not ExpandInProgress Then
                ExpandInProgress = True
                ' This reverses the slide-in by moving both controls up together until the tab is
                ' back at -2. It is skipped while another animation holds ExpandInProgress.
                Do Until PicExComments.Top <= -2
                    PicExComments.Top -= 2
                    PanComment.Top -= 2
                    Application.DoEvents()
                Loop
                PanComment.Visible = False
                ExpandInProgress = False
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub PicExComments_MouseEnter(sender As Object, e As EventArgs) Handles PicExComments.MouseEnter
        Try
            If Not ExpandInProgress Then
                ExpandInProgress = True
                ' The panel is placed directly above the tab so the two move as one unit.
                PanComment.Top = PicExComments.Top - PanComment.Height
                PanComment.Visible = True
                ' The loop moves 2 pixels per step and stops at the first value at or past the
                ' bottom of Panel2. An odd distance overshoots by one, for example Top 0 and
                ' Height 301 end at 302.
                Do Until PicExComments.Top >= Panel2.Height
                    PicExComments.Top += 2
                    PanComment.Top += 2
                    Application.DoEvents()
                Loop
                ExpandInProgress = False
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub TxtPlot_Enter(sender As Object, e As EventArgs) Handles TxtPlot.Enter
        'Puts the focus in the listview, without this, we can scroll with mousewheel without putting the focus in the listview
        FilmView.Focus()
        TxtPlot.SelectionStart = TxtPlot.TextLength
        TxtPlot.SelectionLength = 0
    End Sub

    Private Sub TxtPlot_MouseEnter(sender As Object, e As EventArgs) Handles TxtPlot.MouseEnter
        ' The I-beam appears only over an empty plot box.
        If TxtPlot.Text = "" Then Cursor = Cursors.IBeam
        FilmView.Focus()
    End Sub

    Private Sub TxtPlot_MouseMove(sender As Object, e As EventArgs) Handles TxtPlot.MouseMove
        If TxtPlot.Text = "" Then Cursor = Cursors.IBeam
        FilmView.Focus()
    End Sub

    Private Sub TxtPlot_MouseLeave(sender As Object, e As EventArgs) Handles TxtPlot.MouseLeave
        Cursor = Cursors.Default
        FilmView.Focus()
    End Sub

    Private Sub TxtPlot_GotFocus(sender As Object, e As EventArgs) Handles TxtPlot.GotFocus
        ' Focus is sent straight back to the list, so TxtPlot never keeps it and the mouse wheel
        ' always scrolls FilmView.
        FilmView.Focus()
    End Sub

    Private Sub Rater1_Click(sender As Object, e As EventArgs) Handles Rater1.Click
        Dim NodeService = New NodeService
        Dim ViewHelper = New ViewHelper
        Dim MyRating = New Rating
        Try

            Dim FilmTitle = ""

            If Not FilmView.SelectedNode Is Nothing Then
                ' A nonzero rating marks the film as rated and a zero rating unmarks it. The Title
                ' returned by Rate, not the node text, is what gets sent to the node service.
                If Rater1.CurrentRating <> 0 Then
                    MyRating = ViewHelper.Rate(FilmView.SelectedNode.Text, True)
                    FilmTitle = MyRating.Title
                    'Send to Node for notification and update ratings
                    If NodeService.IsRunning() Then
                        NodeService.IncreaseTitleRating(FilmTitle)
                    End If
                Else
                    MyRating = ViewHelper.Rate(FilmView.SelectedNode.Text, False)
                    FilmTitle = MyRating.Title
                    'Send to Node for notification and update ratings
                    If NodeService.IsRunning() Then
                        NodeService.DecreaseTitleRating(FilmTitle)
                    End If
                End If
                ' Everyone's recommendations, as Rate counted them.
                LblURating.Text = MyRating.LblURatingText
                LblURating.Visible = MyRating.LblURatingVisible
                PicURating.Visible = MyRating.PicURatingVisbile
            Else
                ' With no film selected nothing is stored, so the stars are reset and do not show
                ' a rating that was never saved.
                Rater1.CurrentRating = 0
            End If

        Catch ex As Exception
        Finally
            NodeService = Nothing
            ViewHelper.Dispose()
        End Try
    End Sub
End Class
