' Drives the cast, director and file-path parts of the movie edit form. Clicking one of three cast
' pictures marks it selected, sets ActorIndex and calls LoadCast. LoadCast fills the bio, four
' known-for pictures and four known-for captions, taking the per-slot override fields first and
' the actor's database row second, and writes the resolved bio and picture paths back into the
' Actor held in Actors. The browse handlers share one OpenFileDialog, remember the last picture
' folder in StartPath, and store the chosen paths in fields, text boxes or the Actor. CleanUp
' returns the controls and fields to their empty state, and the three Paint handlers draw each
' cast picture's border from the IsPicCastNSelected flags.
Imports System.Drawing.Imaging
Imports System.IO

Partial Public Class EditMovieInfo
    Inherits System.Windows.Forms.Form

#Region "Method"

    ''' <summary>
    ''' Fills the cast detail panel for the actor in slot Index (0, 1 or 2). The bio, the four
    ''' known-for pictures and the four captions each sit in their own Try, so a failure in one part
    ''' blanks only that part and the rest still loads.
    ''' </summary>
    Private Sub LoadCast(ByVal Index As Integer)
        ' Stays Nothing when the name lookup throws. Every later fallback that reads res then
        ' throws too, and the catch around it leaves the empty or placeholder value.
        Dim res As TalriRenData.ActorsRow = Nothing
        Try
            ' Looks up the actor's database row by the ActorName of the Actor in Actors. An
            ' out-of-range Index or a failed lookup is swallowed here, and the next Try decides
            ' what the text box shows.
            res = Statics.TalriRenDB.Actors.FindByActorName(CType(Actors(Index), Actor).ActorName)
        Catch ex As Exception
        End Try
        Try
            ' For the bio, a non-empty per-slot field (Actor1Bio, Actor2Bio, Actor3Bio) takes
            ' precedence over the stored ActorBio. For example, if Actor2Bio is empty and Index is
            ' 1, the text comes from res.ActorBio.
            Select Case Index
                Case 0
                    If Not String.IsNullOrEmpty(Me.Actor1Bio) Then
                        TxtCastBio.Text = Me.Actor1Bio
                    Else
                        TxtCastBio.Text = res.ActorBio
                    End If
                Case 1
                    If Not String.IsNullOrEmpty(Me.Actor2Bio) Then
                        TxtCastBio.Text = Me.Actor2Bio
                    Else
                        TxtCastBio.Text = res.ActorBio
                    End If
                Case 2
                    If Not String.IsNullOrEmpty(Me.Actor3Bio) Then
                        TxtCastBio.Text = Me.Actor3Bio
                    Else
                        TxtCastBio.Text = res.ActorBio
                    End If
            End Select
            ' Copies whatever bio ended up displayed into the Actor, so the Actor holds the same
            ' text the user sees.
            CType(Actors(Index), Actor).ActorBio = TxtCastBio.Text
        Catch ex As Exception
            ' Reached when res is Nothing or Actors has no entry at Index. The bio box is blanked
            ' in either case.
            TxtCastBio.Text = String.Empty
            ' The bounds check keeps the catch itself from throwing when Actors is shorter than
            ' Index, for example after CleanUp has cleared it.
            If Index < Actors.Count Then CType(Actors(Index), Actor).ActorBio = String.Empty
        End Try

        'known1
        Try
            ' The stored path is read from the Actor at ActorIndex, while a fallback path is
            ' written into the Actor at Index. The PicCast click handlers set ActorIndex to the
            ' same value they pass as Index, so both refer to one actor on that path.
            If Not String.IsNullOrEmpty(CType(Actors(ActorIndex), Actor).ActorKnown.Item(0).ToString()) Then
                ' The whole file is read into a MemoryStream before decoding, so the displayed
                ' image does not keep the file on disk open.
                Dim MemStream As New MemoryStream(File.ReadAllBytes(CType(Actors(ActorIndex), Actor).ActorKnown.Item(0).ToString()))
                PicCKnown1.Image = Image.FromStream(MemStream)
            Else
                ' Fallback name is the actor name plus the slot number, for example
                ' GraphicsPath\Graphics\Actors\<ActorName>1.jpg for slot 1 and ...4.jpg for slot 4.
                Dim MemStream As New MemoryStream(File.ReadAllBytes(My.Settings.GraphicsPath + "\Graphics\Actors\" + res.ActorName + "1.jpg"))
                PicCKnown1.Image = Image.FromStream(MemStream)
                ' Records the fallback path in the Actor, so the file found by name becomes the
                ' stored known-for picture for this slot.
                CType(Actors(Index), Actor).ActorKnown(0) = My.Settings.GraphicsPath + "\Graphics\Actors\" + res.ActorName + "1.jpg"
            End If
        Catch
            ' Any failure shows the niet resource image and clears the stored path for this slot.
            ' Causes include a missing file, an undecodable image, res being Nothing, or a missing
            ' list item.
            PicCKnown1.Image = My.Resources.niet
            If Index < Actors.Count Then CType(Actors(Index), Actor).ActorKnown.Item(0) = String.Empty
        End Try
        'known2
        Try

            ' Slots 2 to 4 repeat slot 1, using ActorKnown items 1, 2 and 3 and the file suffixes
            ' 2, 3 and 4. Because each slot has its own Try, one missing file does not stop the
            ' other pictures from loading.
            If Not String.IsNullOrEmpty(CType(Actors(ActorIndex), Actor).ActorKnown.Item(1).ToString()) Then
                Dim MemStream As New MemoryStream(File.ReadAllBytes(CType(Actors(ActorIndex), Actor).ActorKnown.Item(1).ToString()))
                PicCKnown2.Image = Image.FromStream(MemStream)
            Else
                Dim MemStream As New MemoryStream(File.ReadAllBytes(My.Settings.GraphicsPath + "\Graphics\Actors\" + res.ActorName + "2.jpg"))
                PicCKnown2.Image = Image.FromStream(MemStream)
                CType(Actors(Index), Actor).ActorKnown(1) = My.Settings.GraphicsPath + "\Graphics\Actors\" + res.ActorName + "2.jpg"
            End If
        Catch
            PicCKnown2.Image = My.Resources.niet
            If Index < Actors.Count Then CType(Actors(Index), Actor).ActorKnown.Item(1) = String.Empty
        End Try
        'known3
        Try
            If Not String.IsNullOrEmpty(CType(Actors(ActorIndex), Actor).ActorKnown.Item(2).ToString()) Then
                Dim MemStream As New MemoryStream(File.ReadAllBytes(CType(Actors(ActorIndex), Actor).ActorKnown.Item(2).ToString()))
                PicCKnown3.Image = Image.FromStream(MemStream)
            Else
                Dim MemStream As New MemoryStream(File.ReadAllBytes(My.Settings.GraphicsPath + "\Graphics\Actors\" + res.ActorName + "3.jpg"))
                PicCKnown3.Image = Image.FromStream(MemStream)
                CType(Actors(Index), Actor).ActorKnown(2) = My.Settings.GraphicsPath + "\Graphics\Actors\" + res.ActorName + "3.jpg"
            End If
        Catch
            PicCKnown3.Image = My.Resources.niet
            If Index < Actors.Count Then CType(Actors(Index), Actor).ActorKnown.Item(2) = String.Empty
        End Try
        'known4
        Try
            If Not String.IsNullOrEmpty(CType(Actors(ActorIndex), Actor).ActorKnown.Item(3).ToString()) Then
                Dim MemStream As New MemoryStream(File.ReadAllBytes(CType(Actors(ActorIndex), Actor).ActorKnown.Item(3).ToString()))
                PicCKnown4.Image = Image.FromStream(MemStream)
            Else
                Dim MemStream As New MemoryStream(File.ReadAllBytes(My.Settings.GraphicsPath + "\Graphics\Actors\" + res.ActorName + "4.jpg"))
                PicCKnown4.Image = Image.FromStream(MemStream)
                CType(Actors(Index), Actor).ActorKnown(3) = My.Settings.GraphicsPath + "\Graphics\Actors\" + res.ActorName + "4.jpg"
            End If
        Catch
            PicCKnown4.Image = My.Resources.niet
            If Index < Actors.Count Then CType(Actors(Index), Actor).ActorKnown.Item(3) = String.Empty
        End Try
        ' The four captions follow the same precedence as the bio: a non-empty ActorNKnownTxtM
        ' field wins, otherwise the matching ActorTxtM column of res is used. Unlike the bio, the
        ' captions are not copied back into the Actor here.
        Select Case Index
            Case 0
                Try
                    ' For example, with Index 0, an empty Actor1KnownTxt1 and res found,
                    ' TxtCKnown1 shows res.ActorTxt1. If res is Nothing, reading the column throws
                    ' and the box is blanked.
                    If Not String.IsNullOrEmpty(Me.Actor1KnownTxt1) Then
                        TxtCKnown1.Text = Me.Actor1KnownTxt1
                    Else
                        TxtCKnown1.Text = res.ActorTxt1
                    End If

                Catch
                    TxtCKnown1.Text = String.Empty
                End Try

                Try
                    If Not String.IsNullOrEmpty(Me.Actor1KnownTxt2) Then
                        TxtCKnown2.Text = Me.Actor1KnownTxt2
                    Else
                        TxtCKnown2.Text = res.ActorTxt2
                    End If
                Catch
                    TxtCKnown2.Text = String.Empty
                End Try

                Try
                    If Not String.IsNullOrEmpty(Me.Actor1KnownTxt3) Then
                        TxtCKnown3.Text = Me.Actor1KnownTxt3
                    Else
                        TxtCKnown3.Text = res.ActorTxt3
                    End If
                Catch
                    TxtCKnown3.Text = String.Empty
                End Try

                Try
                    If Not String.IsNullOrEmpty(Me.Actor1KnownTxt4) Then
                        TxtCKnown4.Text = Me.Actor1KnownTxt4
                    Else
                        TxtCKnown4.Text = res.ActorTxt4
                    End If
                Catch
                    TxtCKnown4.Text = String.Empty
                End Try
            Case 1
                Try
                    If Not String.IsNullOrEmpty(Me.Actor2KnownTxt1) Then
                        TxtCKnown1.Text = Me.Actor2KnownTxt1
                    Else
                        TxtCKnown1.Text = res.ActorTxt1
                    End If
                Catch
                    TxtCKnown1.Text = String.Empty
                End Try

                Try
                    If Not String.IsNullOrEmpty(Me.Actor2KnownTxt2) Then
                        TxtCKnown2.Text = Me.Actor2KnownTxt2
                    Else
                        TxtCKnown2.Text = res.ActorTxt2
                    End If
                Catch
                    TxtCKnown2.Text = String.Empty
                End Try

                Try
                    If Not String.IsNullOrEmpty(Me.Actor2KnownTxt3) Then
                        TxtCKnown3.Text = Me.Actor2KnownTxt3
                    Else
                        TxtCKnown3.Text = res.ActorTxt3
                    End If
                Catch
                    TxtCKnown3.Text = String.Empty
                End Try

                Try
                    If Not String.IsNullOrEmpty(Me.Actor2KnownTxt4) Then
                        TxtCKnown4.Text = Me.Actor2KnownTxt4
                    Else
                        TxtCKnown4.Text = res.ActorTxt4
                    End If
                Catch
                    TxtCKnown4.Text = String.Empty
                End Try
            Case 2
                Try
                    If Not String.IsNullOrEmpty(Me.Actor3KnownTxt1) Then
                        TxtCKnown1.Text = Me.Actor3KnownTxt1
                    Else
                        TxtCKnown1.Text = res.ActorTxt1
                    End If
                Catch
                    TxtCKnown1.Text = String.Empty
                End Try

                Try
                    If Not String.IsNullOrEmpty(Me.Actor3KnownTxt2) Then
                        TxtCKnown2.Text = Me.Actor3KnownTxt2
                    Else
                        TxtCKnown2.Text = res.ActorTxt2
                    End If
                Catch
                    TxtCKnown2.Text = String.Empty
                End Try

                Try
                    If Not String.IsNullOrEmpty(Me.Actor3KnownTxt3) Then
                        TxtCKnown3.Text = Me.Actor3KnownTxt3
                    Else
                        TxtCKnown3.Text = res.ActorTxt3
                    End If
                Catch
                    TxtCKnown3.Text = String.Empty
                End Try

                Try
                    If Not String.IsNullOrEmpty(Me.Actor3KnownTxt4) Then
                        TxtCKnown4.Text = Me.Actor3KnownTxt4
                    Else
                        TxtCKnown4.Text = res.ActorTxt4
                    End If
                Catch
                    TxtCKnown4.Text = String.Empty
                End Try

        End Select
        ' Sets the selection flags to match Index, so that the next repaint of the three cast
        ' pictures draws the blue border around this slot only.
        Select Case Index
            Case 0
                IsPicCast1Selected = True
                IsPicCast2Selected = False
                IsPicCast3Selected = False
            Case 1
                IsPicCast1Selected = False
                IsPicCast2Selected = True
                IsPicCast3Selected = False
            Case 2
                IsPicCast1Selected = False
                IsPicCast2Selected = False
                IsPicCast3Selected = True
        End Select
    End Sub

    ''' <summary>
    ''' Picks the main film picture and stores its path in TxtPicPath.
    ''' </summary>
    Private Sub ButBrowse_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButBrowse.Click
        OFD.DefaultExt = "jpg"
        OFD.InitialDirectory = StartPath
        OFD.Filter = "Jpeg files (*.jpg)|*.jpg|Png Files (*.png)|*.png|Bitmap Files (*.bmp)|*.bmp"
        OFD.FilterIndex = 1
        OFD.FileName = String.Empty
        ' The dialog result is not checked. Because FileName was reset to empty just before, a
        ' cancel leaves an empty FileName for the steps below.
        OFD.ShowDialog()
        Try
            ' If ShowPickedPicture or GetDirectoryName throws, the remaining steps are skipped and
            ' the exception is swallowed, so StartPath and TxtPicPath keep their earlier values.
            ShowPickedPicture(PicFilm)
            StartPath = Path.GetDirectoryName(OFD.FileName)
            PicFilm.Refresh()
            TxtPicPath.Text = OFD.FileName
        Catch exp As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Fills TxtCd1 with a video file chosen from the movies folder, using the filter shared from
    ''' Main.
    ''' </summary>
    Private Sub ButCd1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButCd1.Click
        OFD.DefaultExt = "avi"
        OFD.InitialDirectory = My.Settings.MoviesDir
        OFD.Filter = Main.Filter
        OFD.FilterIndex = 1
        OFD.FileName = String.Empty
        OFD.ShowDialog()
        ' FileName was reset to empty first, so cancelling the dialog writes an empty string into
        ' TxtCd1.
        TxtCd1.Text = OFD.FileName
    End Sub

    ''' <summary>
    ''' Same as ButCd1_Click but for the second disc's text box, TxtCd2.
    ''' </summary>
    Private Sub ButCd2_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButCd2.Click
        OFD.DefaultExt = "avi"
        OFD.InitialDirectory = My.Settings.MoviesDir
        OFD.Filter = Main.Filter
        OFD.FilterIndex = 1
        OFD.FileName = String.Empty
        OFD.ShowDialog()
        TxtCd2.Text = OFD.FileName
    End Sub

    ''' <summary>
    ''' Picks a subtitle file of type .srt or .sub for the first disc. A cancel writes an empty
    ''' string into TxtSub1, as in the disc handlers.
    ''' </summary>
    Private Sub ButSubCd1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButSubCd1.Click
        OFD.DefaultExt = "srt"
        OFD.InitialDirectory = My.Settings.MoviesDir
        OFD.Filter = "Srt files (*.srt)|*.srt|Sub Files (*.sub)|*.sub"
        OFD.FilterIndex = 1
        OFD.FileName = String.Empty
        OFD.ShowDialog()
        TxtSub1.Text = OFD.FileName
    End Sub

    ''' <summary>
    ''' Same subtitle selection as ButSubCd1_Click, writing into TxtSub2.
    ''' </summary>
    Private Sub ButSubCd2_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButSubCd2.Click
        OFD.DefaultExt = "srt"
        OFD.InitialDirectory = My.Settings.MoviesDir
        OFD.Filter = "Srt files (*.srt)|*.srt|Sub Files (*.sub)|*.sub"
        OFD.FilterIndex = 1
        OFD.FileName = String.Empty
        OFD.ShowDialog()
        TxtSub2.Text = OFD.FileName
    End Sub

    ''' <summary>
    ''' Opens the folder dialog on the current VIDEO_TS path when that text names an existing
    ''' directory. Otherwise the dialog keeps its previous SelectedPath.
    ''' </summary>
    Private Sub ButBrowseVideoTs_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButBrowseVideoTs.Click
        If (Not String.IsNullOrEmpty(TxtVideoTsOnHd.Text)) Then
            If (Directory.Exists(TxtVideoTsOnHd.Text)) Then
                Me.FBD.SelectedPath = TxtVideoTsOnHd.Text
            End If
        End If
        ' The text box changes only when the dialog is not cancelled and a non-empty folder was
        ' chosen, so a cancel keeps the old value.
        If Not (FBD.ShowDialog() = DialogResult.Cancel) Then
            If (Not String.IsNullOrEmpty(FBD.SelectedPath)) Then
                TxtVideoTsOnHd.Text = FBD.SelectedPath
            End If
        End If
    End Sub

    ''' <summary>
    ''' Resets the form to an empty movie: text boxes are blanked, pictures are set to the niet or
    ''' NoCast resources, and the stored paths and per-actor override fields are cleared. After
    ''' this, Actors is empty and ActorIndex is 0, so LoadCast falls into its guarded catch blocks
    ''' until actors are added again.
    ''' </summary>
    Private Sub CleanUp()
        FilmName = String.Empty
        TxtCast.Text = String.Empty
        TxtCd1.Text = String.Empty
        TxtCd2.Text = String.Empty
        TxtCountry.Text = String.Empty
        TxtDirector.Text = String.Empty
        TxtGenre.Text = String.Empty
        TxtGenericGenre.Text = String.Empty
        TxtParental.Text = String.Empty
        TxtPicPath.Text = String.Empty
        TxtPlot.Text = String.Empty
        TxtPlotSummary.Text = String.Empty
        TxtRating.Text = String.Empty
        TxtSub1.Text = String.Empty
        TxtSub2.Text = String.Empty
        TxtTime.Text = String.Empty
        TxtTrailer.Text = String.Empty
        TxtUsBox.Text = String.Empty
        TxtVideoTsOnHd.Text = String.Empty
        TxtYear.Text = String.Empty
        PicFilm.Image = My.Resources.niet
        PicDirector.Image = My.Resources.niet
        PicDKnown1.Image = My.Resources.niet
        PicDKnown2.Image = My.Resources.niet
        PicDKnown3.Image = My.Resources.niet
        PicDKnown4.Image = My.Resources.niet
        TxtDBio.Text = String.Empty
        TxtDKnown1.Text = String.Empty
        TxtDKnown2.Text = String.Empty
        TxtDKnown3.Text = String.Empty
        TxtDKnown4.Text = String.Empty
        DirectorPicPath = String.Empty
        PicDKnown1Path = String.Empty
        PicDKnown2Path = String.Empty
        PicDKnown3Path = String.Empty
        PicDKnown4Path = String.Empty
        PicCKnown1.Image = My.Resources.niet
        PicCKnown2.Image = My.Resources.niet
        PicCKnown3.Image = My.Resources.niet
        PicCKnown4.Image = My.Resources.niet
        TxtCastBio.Text = String.Empty
        TxtCKnown1.Text = String.Empty
        TxtCKnown2.Text = String.Empty
        TxtCKnown3.Text = String.Empty
        TxtCKnown4.Text = String.Empty
        PicCast1.Image = My.Resources.NoCast
        PicCast2.Image = My.Resources.NoCast
        PicCast3.Image = My.Resources.NoCast
        IsPicCast1Selected = False
        IsPicCast2Selected = False
        IsPicCast3Selected = False
        ' CastNames is set to Nothing rather than emptied, so any later reader must allow for a
        ' null value.
        CastNames = Nothing
        ActorIndex = 0
        ' Clearing Actors is what makes the bounds checks in LoadCast's catch blocks necessary.
        Actors.Clear()
        PhotoStrip1 = String.Empty
        PhotoStrip2 = String.Empty
        PhotoStrip3 = String.Empty
        PhotoStrip4 = String.Empty
        Rec1 = String.Empty
        Rec2 = String.Empty
        Rec3 = String.Empty
        Rec4 = String.Empty
        Rec5 = String.Empty
        TxtQuote.Text = String.Empty
        TxtComments.Text = String.Empty
        Actor1Bio = String.Empty
        Actor2Bio = String.Empty
        Actor3Bio = String.Empty
        Actor1KnownTxt1 = String.Empty
        Actor1KnownTxt2 = String.Empty
        Actor1KnownTxt3 = String.Empty
        Actor1KnownTxt4 = String.Empty
        Actor2KnownTxt1 = String.Empty
        Actor2KnownTxt2 = String.Empty
        Actor2KnownTxt3 = String.Empty
        Actor2KnownTxt4 = String.Empty
        Actor3KnownTxt1 = String.Empty
        Actor3KnownTxt2 = String.Empty
        Actor3KnownTxt3 = String.Empty
        Actor3KnownTxt4 = String.Empty
    End Sub

    ''' <summary>
    ''' Picks the director's picture and keeps its path in DirectorPicPath. Here StartPath is
    ''' updated before the picture is shown, so a folder is remembered even if showing the picture
    ''' then fails.
    ''' </summary>
    Private Sub ButBrowseDPic_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButBrowseDPic.Click
        OFD.DefaultExt = "jpg"
        OFD.InitialDirectory = StartPath
        OFD.Filter = "Jpeg files (*.jpg)|*.jpg|Png Files (*.png)|*.png|Bitmap Files (*.bmp)|*.bmp"
        OFD.FilterIndex = 1
        OFD.FileName = String.Empty
        OFD.ShowDialog()

        Try
            ' If this throws, for example on an empty FileName, the whole handler stops, and
            ' neither the picture nor DirectorPicPath changes.
            StartPath = Path.GetDirectoryName(OFD.FileName)
            ShowPickedPicture(PicDirector)
            PicDirector.Refresh()
            DirectorPicPath = OFD.FileName
        Catch exp As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Picks the director's first known-for picture and stores its path in PicDKnown1Path,
    ''' following the same step order and error handling as ButBrowseDPic_Click.
    ''' </summary>
    Private Sub ButBrowseDKnown1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButBrowseDKnown1.Click
        OFD.DefaultExt = "jpg"
        OFD.InitialDirectory = StartPath
        OFD.Filter = "Jpeg files (*.jpg)|*.jpg|Png Files (*.png)|*.png|Bitmap Files (*.bmp)|*.bmp"
        OFD.FilterIndex = 1
        OFD.FileName = String.Empty
        OFD.ShowDialog()
        Try
            StartPath = Path.GetDirectoryName(OFD.FileName)
            ShowPickedPicture(PicDKnown1)
            PicDKnown1.Refresh()
            PicDKnown1Path = OFD.FileName
        Catch exp As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Second director known-for picture, stored in PicDKnown2Path.
    ''' </summary>
    Private Sub ButBrowseDKnown2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButBrowseDKnown2.Click
        OFD.DefaultExt = "jpg"
        OFD.InitialDirectory = StartPath
        OFD.Filter = "Jpeg files (*.jpg)|*.jpg|Png Files (*.png)|*.png|Bitmap Files (*.bmp)|*.bmp"
        OFD.FilterIndex = 1
        OFD.FileName = String.Empty
        OFD.ShowDialog()
        Try
            StartPath = Path.GetDirectoryName(OFD.FileName)
            ShowPickedPicture(PicDKnown2)
            PicDKnown2.Refresh()
            PicDKnown2Path = OFD.FileName
        Catch exp As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Third director known-for picture, stored in PicDKnown3Path.
    ''' </summary>
    Private Sub ButBrowseDKnown3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButBrowseDKnown3.Click
        OFD.DefaultExt = "jpg"
        OFD.InitialDirectory = StartPath
        OFD.Filter = "Jpeg files (*.jpg)|*.jpg|Png Files (*.png)|*.png|Bitmap Files (*.bmp)|*.bmp"
        OFD.FilterIndex = 1
        OFD.FileName = String.Empty
        OFD.ShowDialog()
        Try
            StartPath = Path.GetDirectoryName(OFD.FileName)
            ShowPickedPicture(PicDKnown3)
            PicDKnown3.Refresh()
            PicDKnown3Path = OFD.FileName
        Catch exp As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Fourth director known-for picture, stored in PicDKnown4Path.
    ''' </summary>
    Private Sub ButBrowseDKnown4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButBrowseDKnown4.Click
        OFD.DefaultExt = "jpg"
        OFD.InitialDirectory = StartPath
        OFD.Filter = "Jpeg files (*.jpg)|*.jpg|Png Files (*.png)|*.png|Bitmap Files (*.bmp)|*.bmp"
        OFD.FilterIndex = 1
        OFD.FileName = String.Empty
        OFD.ShowDialog()
        Try
            StartPath = Path.GetDirectoryName(OFD.FileName)
            ShowPickedPicture(PicDKnown4)
            PicDKnown4.Refresh()
            PicDKnown4Path = OFD.FileName
        Catch exp As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Draws a 3-pixel border around the first cast picture: blue when IsPicCast1Selected is set,
    ''' otherwise black.
    ''' </summary>
    Private Sub PicCast1_Paint(ByVal sender As Object, ByVal e As PaintEventArgs) Handles PicCast1.Paint
        MyBase.OnPaint(e)
        If IsPicCast1Selected Then
            Using myPen1 As New Pen(Color.Blue, 3)
                ' The rectangle is one pixel smaller than the control, so the right and bottom
                ' edges stay visible. For example, a 100 by 150 picture gets a rectangle from
                ' (0,0) with width 99 and height 149.
                e.Graphics.DrawRectangle(myPen1, New Rectangle(0, 0, PicCast1.Width - 1, PicCast1.Height - 1))
            End Using
        Else
            Using myPen2 As New Pen(Color.Black, 3)
                e.Graphics.DrawRectangle(myPen2, New Rectangle(0, 0, PicCast1.Width - 1, PicCast1.Height - 1))
            End Using
        End If
    End Sub

    ''' <summary>
    ''' Border painting for the second cast picture, driven by IsPicCast2Selected.
    ''' </summary>
    Private Sub PicCast2_Paint(ByVal sender As Object, ByVal e As PaintEventArgs) Handles PicCast2.Paint
        MyBase.OnPaint(e)
        If IsPicCast2Selected Then
            Using myPen1 As New Pen(Color.Blue, 3)
                e.Graphics.DrawRectangle(myPen1, New Rectangle(0, 0, PicCast2.Width - 1, PicCast2.Height - 1))
            End Using
        Else
            Using myPen2 As New Pen(Color.Black, 3)
                e.Graphics.DrawRectangle(myPen2, New Rectangle(0, 0, PicCast2.Width - 1, PicCast2.Height - 1))
            End Using
        End If
    End Sub

    ''' <summary>
    ''' Border painting for the third cast picture, driven by IsPicCast3Selected.
    ''' </summary>
    Private Sub PicCast3_Paint(ByVal sender As Object, ByVal e As PaintEventArgs) Handles PicCast3.Paint
        MyBase.OnPaint(e)
        If IsPicCast3Selected Then
            Using myPen1 As New Pen(Color.Blue, 3)
                e.Graphics.DrawRectangle(myPen1, New Rectangle(0, 0, PicCast3.Width - 1, PicCast3.Height - 1))
            End Using
        Else
            Using myPen2 As New Pen(Color.Black, 3)
                e.Graphics.DrawRectangle(myPen2, New Rectangle(0, 0, PicCast3.Width - 1, PicCast3.Height - 1))
            End Using
        End If
    End Sub

    ''' <summary>
    ''' Selects cast slot 0. All three pictures are refreshed so that the old selection loses its
    ''' blue border and the new one gains it.
    ''' </summary>
    Private Sub PicCast1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles PicCast1.Click
        IsPicCast1Selected = True
        IsPicCast2Selected = False
        IsPicCast3Selected = False
        PicCast1.Refresh()
        PicCast2.Refresh()
        PicCast3.Refresh()
        ' ActorIndex must be set before LoadCast, because LoadCast reads the known-for paths
        ' through ActorIndex.
        ActorIndex = 0
        LoadCast(0)
    End Sub

    ''' <summary>
    ''' Selects cast slot 1, with the same refresh and ActorIndex-then-LoadCast order as
    ''' PicCast1_Click.
    ''' </summary>
    Private Sub PicCast2_Click(ByVal sender As Object, ByVal e As EventArgs) Handles PicCast2.Click
        IsPicCast1Selected = False
        IsPicCast2Selected = True
        IsPicCast3Selected = False
        PicCast1.Refresh()
        PicCast2.Refresh()
        PicCast3.Refresh()
        ActorIndex = 1
        LoadCast(1)
    End Sub

    ''' <summary>
    ''' Selects cast slot 2, with the same refresh and ActorIndex-then-LoadCast order as
    ''' PicCast1_Click.
    ''' </summary>
    Private Sub PicCast3_Click(ByVal sender As Object, ByVal e As EventArgs) Handles PicCast3.Click
        IsPicCast1Selected = False
        IsPicCast2Selected = False
        IsPicCast3Selected = True
        PicCast1.Refresh()
        PicCast2.Refresh()
        PicCast3.Refresh()
        ActorIndex = 2
        LoadCast(2)
    End Sub

    ''' <summary>
    ''' Replaces the first cast picture with a chosen image file and stores its path as the ActorPic
    ''' of the first Actor.
    ''' </summary>
    Private Sub BrowseCast1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BrowseCast1.Click
        OFD.DefaultExt = "jpg"
        OFD.InitialDirectory = StartPath
        OFD.Filter = "Jpeg files (*.jpg)|*.jpg|Png Files (*.png)|*.png|Bitmap Files (*.bmp)|*.bmp"
        OFD.FilterIndex = 1
        OFD.FileName = String.Empty
        OFD.ShowDialog()
        Try
            StartPath = Path.GetDirectoryName(OFD.FileName)
            ShowPickedPicture(PicCast1)
            PicCast1.Refresh()
            ' If Actors is empty, this index throws after the picture is already shown. The catch
            ' swallows the error, so the picture changes but no path is stored.
            CType(Actors(0), Actor).ActorPic = OFD.FileName
        Catch exp As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Same as BrowseCast1_Click for the second cast picture and the Actor at index 1.
    ''' </summary>
    Private Sub BrowseCast2_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BrowseCast2.Click
        OFD.DefaultExt = "jpg"
        OFD.InitialDirectory = StartPath
        OFD.Filter = "Jpeg files (*.jpg)|*.jpg|Png Files (*.png)|*.png|Bitmap Files (*.bmp)|*.bmp"
        OFD.FilterIndex = 1
        OFD.FileName = String.Empty
        OFD.ShowDialog()
        Try
            StartPath = Path.GetDirectoryName(OFD.FileName)
            ShowPickedPicture(PicCast2)
            PicCast2.Refresh()
            CType(Actors(1), Actor).ActorPic = OFD.FileName
        Catch exp As Exception
        End Try
    End Sub

#End Region

End Class
