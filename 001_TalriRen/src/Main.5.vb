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

    Friend Sub FilmView_AfterSelect(ByVal sender As Object, ByVal e As TreeViewEventArgs)
    End Sub

    Private Sub Recommended_Click(sender As Object, e As EventArgs)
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
                PicFilm.Image = New Bitmap(My.Settings.GraphicsPath & "\Graphics\" & CurrentFilm & "\" & CurrentFilm & "Rec" & RecNo.ToString & ".jpg")
                PicFilm.Tag = "Rec"
            End If
        Catch ex As Exception 'just in case image has been removed
        End Try
    End Sub

    Private Sub Recommended_MouseHover(sender As Object, e As EventArgs)
        Try
            ' The hand appears only over recommendation slots that have a picture, matching the
            ' image check in the click handler.
            If DirectCast(sender, PictureBox).Image IsNot Nothing Then
                Cursor = Cursors.Hand
            End If
        Catch ex As Exception 'just in case image has been removed
        End Try
    End Sub

    Private Sub Recommended_MouseLeave(sender As Object, e As EventArgs)
        Try
            Cursor = Cursors.Default
        Catch ex As Exception 'just in case image has been removed
        End Try
    End Sub

    Private Sub Recommended_MouseMove(sender As Object, e As MouseEventArgs)
        Try
            If sender IsNot Nothing Then
                Cursor = Cursors.Hand
            End If
        Catch ex As Exception 'just in case image has been removed
        End Try
    End Sub

    Private Sub Recommended_MouseDown(sender As Object, e As MouseEventArgs)
        Try
            'Puts the focus in the listview, without this, we can scroll with mousewheel without putting the focus in the listview
            FilmView.Focus()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub PicFilm_Click(sender As Object, e As EventArgs)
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

    Private Sub PicFilm_MouseLeave(sender As Object, e As EventArgs)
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

    Private Sub LblDirector_Click(sender As Object, e As EventArgs)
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

    Private Sub LblDirector_MouseEnter(sender As Object, e As EventArgs)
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

    Private Sub LblDirector_MouseLeave(sender As Object, e As EventArgs)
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
                    FilmTitle = ViewHelper.Rate(FilmView.SelectedNode.Text, True).Title
                    'Send to Node for notification and update ratings
                    If NodeService.IsRunning() Then
                        NodeService.IncreaseTitleRating(FilmTitle)
                    End If
                Else
                    FilmTitle = ViewHelper.Rate(FilmView.SelectedNode.Text, False).Title
                    'Send to Node for notification and update ratings
                    If NodeService.IsRunning() Then
                        NodeService.DecreaseTitleRating(FilmTitle)
                    End If
                End If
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
