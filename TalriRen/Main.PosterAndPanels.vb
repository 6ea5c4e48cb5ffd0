' Fades pictures in and out, slides the rating panel and expands or shrinks the plot box. Each
' animation is an Async Sub that changes a control a step at a time, then awaits Task.Delay and
' calls Application.DoEvents so the form keeps responding. Shared form state coordinates them:
' PicFilm.Tag marks a poster already faded in, and the ExpandInProgress and finished flags stop an
' animation from starting again while it is still running. The two panel methods fill the same
' four known-film boxes and the main portrait box from a director or an actor. Errors are
' swallowed by empty Catch blocks.
Imports System.IO

Partial Public Class Main
  Inherits System.Windows.Forms.Form


#Region "Drag&Drop"

#Region "PictureFilm"

  ' "Film pic"
  ''' Load pic film
  Public Async Sub LoadPicFilm()
    Try
      ' The loop sets the tag to "Original" on its first frame, so once a poster has faded in, a
      ' repeated call does nothing until the tag is changed somewhere else.
      If PicFilm.Tag.ToString = "Original" Then Exit Sub
      Dim pic As String = TFilmPic
      Using OPic As New Bitmap(Statics.SystemPath(pic))
        Dim DbOpacity As Double = 0.1
        ' Ten 15 ms frames at opacity 0.1, 0.2 … 1.0. Rounding leaves the tenth sum just under
        ' 1, so it still passes the test. A fade stops when another film's poster is asked for
        ' (Mono selects each node FilmView.Nodes.Clear removes), so the last film's stays.
        While DbOpacity <= 1 AndAlso pic = TFilmPic
          ' Every frame is built from the untouched OPic, not from the previous frame, so the
          ' opacities are not multiplied together.
          PicFilm.Image = _Utils.FadeBitmap(OPic, DbOpacity)
          PicFilm.Tag = "Original"
          Await Task.Delay(15)
          Application.DoEvents()
          DbOpacity += 0.1
        End While
        OPic.Dispose()
      End Using
    Catch
    End Try
  End Sub

  ''' <summary>
  ''' Fade Out Large Pic, then hide it, so the cast and the recommendations show again.
  ''' </summary>
  ''' <remarks></remarks>
  Public Async Sub FadeOutLargePic()
    Try
      ' The image shown at the start is the fade source and is disposed when the Using block ends;
      ' by then PicLarge only holds the faded copies.
      Using OPic As Bitmap = PicLarge.Image
        Dim DbOpacity As Double = 1.0
        ' Repeated subtraction of 0.1 leaves about 1.4E-16 after ten steps, which still passes the
        ' test, so there are eleven frames and the last one is almost fully transparent.
        While DbOpacity >= 0
          PicLarge.Image = _Utils.FadeBitmap(OPic, DbOpacity)
          Await Task.Delay(15)
          Application.DoEvents()
          DbOpacity -= 0.1
        End While
      End Using
      PicLarge.Visible = False
    Catch
    End Try
  End Sub

#End Region

  Private Async Sub PicFilm_MouseEnter(ByVal sender As Object, ByVal e As EventArgs) Handles PicFilm.MouseEnter

    Try

      ' The hand cursor only appears when both a box office value and a poster path are set.
      If Not String.IsNullOrEmpty(BoxOffice) AndAlso Not String.IsNullOrEmpty(TFilmPic) Then
        Cursor = Cursors.Hand
      End If

    Catch
    End Try

    Try
      'y axe
      If PicFilm.Tag.ToString = "Original" AndAlso PicFilm.Tag.ToString <> "None" Then
        ' MouseEnter can fire again while the slide is awaiting, and this flag keeps a second
        ' slide from running alongside the first.
        If ExpandInProgress Then Exit Sub
        ExpandInProgress = True
        PanTalriRenRating.Visible = True
        ' The panel moves down 1 px every 5 ms until its Top reaches 0, so one that starts at -40
        ' takes about 40 steps.
        While PanTalriRenRating.Top < 0
          PanTalriRenRating.Top += 1
          Await Task.Delay(5)
          Application.DoEvents()
        End While
        ExpandInProgress = False
      End If
    Catch
    End Try

  End Sub

  Private Async Sub TxtPlot_Click(sender As Object, e As System.EventArgs) Handles TxtPlot.Click, ButExpand.Click
    Try
      ' Both the text and the button toggle the box, and finished blocks a second click until the
      ' running animation ends.
      If Not String.IsNullOrEmpty(TxtPlot.Text) And finished = True Then
        finished = False
        If Shrinked = True Then
          Shrinked = False
          ' The inner loop grows the box 1 px at a time with no delay up to the first threshold,
          ' then the outer loop adds 1 px every 50 ms. The result is a fast start and a slow
          ' finish, and the button moves with the box's bottom edge.
          While TxtPlot.Height <= Statics.PlotExpandSize
            While TxtPlot.Height <= Statics.PlotExpandSBeforeFinish
              TxtPlot.Height += 1
              ButExpand.Location = New System.Drawing.Point(ButExpand.Location.X, ButExpand.Location.Y + 1)
              Application.DoEvents()
            End While
            TxtPlot.Height += 1
            ButExpand.Location = New System.Drawing.Point(ButExpand.Location.X, ButExpand.Location.Y + 1)
            Await Task.Delay(50)
            Application.DoEvents()
          End While
          ButExpand.BackgroundImage = My.Resources.shrink
        Else
          Shrinked = True
          While TxtPlot.Height >= Statics.PlotOrgSize
            ' The shrink takes 5 px steps, so it can pass the threshold by up to 4 px (103 goes to
            ' 98 for a threshold of 100) before the slow 1 px steps begin.
            While TxtPlot.Height >= Statics.PlotOrgBeforeFinish
              TxtPlot.Height -= 5
              ButExpand.Location = New System.Drawing.Point(ButExpand.Location.X, ButExpand.Location.Y - 5)
              Application.DoEvents()
            End While
            TxtPlot.Height -= 1
            ButExpand.Location = New System.Drawing.Point(ButExpand.Location.X, ButExpand.Location.Y - 1)
            Await Task.Delay(50)
            Application.DoEvents()
          End While
          ButExpand.BackgroundImage = My.Resources.expand
        End If
        ' Focus goes back to the film list after either direction.
        FilmView.Focus()
        finished = True
      End If
    Catch
    End Try

  End Sub

#End Region

#Region "Director Drag&Drop"

#Region "Director pic load"
  Private Sub DirectorViewPanel(ByVal DirectorView As DirectorView)

    ' Load known films images
    Try
      ' Each known-film slot has its own Try, so a missing entry or a failed load leaves the other
      ' slots to load. Only paths that exist as files are loaded.
      If File.Exists(DirectorView.DirectorKnown(0).ToString) Then
        Statics.LoadWebImageToPictureBox(PicKnown1, DirectorView.DirectorKnown(0).ToString, True, True, "", False, False)
      End If
    Catch
    End Try
    Try
      If File.Exists(DirectorView.DirectorKnown(1).ToString) Then
        Statics.LoadWebImageToPictureBox(PicKnown2, DirectorView.DirectorKnown(1).ToString, True, True, "", False, False)
      End If
    Catch
    End Try
    Try
      If File.Exists(DirectorView.DirectorKnown(2).ToString) Then
        Statics.LoadWebImageToPictureBox(PicKnown3, DirectorView.DirectorKnown(2).ToString, True, True, "", False, False)
      End If
    Catch
    End Try
    Try
      If File.Exists(DirectorView.DirectorKnown(3).ToString) Then
        Statics.LoadWebImageToPictureBox(PicKnown4, DirectorView.DirectorKnown(3).ToString, True, True, "", False, False)
      End If
    Catch
    End Try

    ' Load director image
    If File.Exists(DirectorView.DirectorPic) Then
      Statics.LoadWebImageToPictureBox(PicDirector, DirectorView.DirectorPic, True, True, "", False, False)
    End If
  End Sub
#End Region

#Region "PanelView"
  ''' <summary>
  ''' Fills the same PicKnown1–4 and PicDirector boxes as the director view, so whichever view ran
  ''' last is the one shown.
  ''' </summary>
  Private Sub ActorViewPanel(ByVal ActorView As Actor)

    ' Load known films images
    Try
      If File.Exists(ActorView.ActorKnown(0).ToString) Then
        Statics.LoadWebImageToPictureBox(PicKnown1, ActorView.ActorKnown(0).ToString, True, True, "", False, False)
      End If
    Catch
    End Try
    Try
      If File.Exists(ActorView.ActorKnown(1).ToString) Then
        Statics.LoadWebImageToPictureBox(PicKnown2, ActorView.ActorKnown(1).ToString, True, True, "", False, False)
      End If
    Catch
    End Try
    Try
      If File.Exists(ActorView.ActorKnown(2).ToString) Then
        Statics.LoadWebImageToPictureBox(PicKnown3, ActorView.ActorKnown(2).ToString, True, True, "", False, False)
      End If
    Catch
    End Try
    Try
      If File.Exists(ActorView.ActorKnown(3).ToString) Then
        Statics.LoadWebImageToPictureBox(PicKnown4, ActorView.ActorKnown(3).ToString, True, True, "", False, False)
      End If
    Catch
    End Try

    ' Load actor image
    If File.Exists(ActorView.ActorPic) Then
      Statics.LoadWebImageToPictureBox(PicDirector, ActorView.ActorPic, True, True, "", False, False)
    End If
  End Sub
#End Region
#End Region


End Class
