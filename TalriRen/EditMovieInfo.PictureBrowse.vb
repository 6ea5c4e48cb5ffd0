' Lets the user pick image files for the movie editor's picture boxes, and routes typed cast text
' into per-actor fields. Each Browse handler sets up the shared OFD dialog the same way and opens
' it in StartPath. It then remembers the chosen folder in StartPath, shows the image through
' ShowPickedPicture, and stores the file path in an actor entry or a form field. The text handlers
' send each edit to the fields of the actor chosen by ActorIndex, so ActorIndex must already name
' the right actor whenever these boxes change.
Partial Public Class EditMovieInfo
    Inherits System.Windows.Forms.Form

#Region "Local Variables"
#End Region

#Region "Media Panel Routines"
    ''' <summary>
    ''' Shows the file picked in OFD in box from a copy, so the file is not kept locked, and
    ''' disposes the picture it replaces. A file that is not a loadable image throws and leaves
    ''' the box as it was.
    ''' </summary>
    Private Sub ShowPickedPicture(ByVal box As PictureBox)
        ' The old image is held aside and only disposed after the new one is in place, so the box
        ' never paints a disposed image; if loading throws, this reference is never reached for
        ' disposal and stays in the box.
        Dim OldPic As Image = box.Image
        ' Image.FromFile keeps the file open for the life of the image; disposing it at the end of
        ' this block releases the file once the pixels have been copied.
        Using Loaded As Image = Image.FromFile(OFD.FileName)
            ' New Bitmap draws a separate copy with no tie to the file, so the box owns an image
            ' that stays valid after Loaded is disposed.
            box.Image = New Bitmap(Loaded)
        End Using
        ' Nothing when the box had no picture before, such as on the first pick.
        If OldPic IsNot Nothing Then OldPic.Dispose()
    End Sub

    ''' <summary>
    ''' Unlike the Known handlers, which follow ActorIndex, this one always writes to the third
    ''' entry of Actors, index 2.
    ''' </summary>
    Private Sub BrowseCast3_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BrowseCast3.Click
        ' Launch File Dialog
        OFD.DefaultExt = "jpg"
        ' StartPath carries the folder of the last pick across every Browse handler, so each
        ' dialog opens where the previous one left off.
        OFD.InitialDirectory = StartPath
        ' Filter entries come in description|pattern pairs; FilterIndex is one-based, so the 1
        ' below selects the Jpeg pair first.
        OFD.Filter = "Jpeg files (*.jpg)|*.jpg|Png Files (*.png)|*.png|Bitmap Files (*.bmp)|*.bmp"
        OFD.FilterIndex = 1
        ' Clearing FileName keeps the previous pick from being offered again; if the dialog closes
        ' without a choice, the Try block below runs on this empty name, and anything it throws is
        ' dropped by the empty Catch.
        OFD.FileName = String.Empty
        OFD.ShowDialog()
        Try
            ' StartPath is updated before the image is loaded, so picking a file that fails to
            ' load still moves the next dialog's starting folder.
            StartPath = IO.Path.GetDirectoryName(OFD.FileName)
            ShowPickedPicture(PicCast3)
            ' Refresh repaints the box at once instead of waiting for the next paint message.
            PicCast3.Refresh()
            ' Recorded last, so a load that throws leaves the actor's stored path unchanged.
            DirectCast(Actors(2), Actor).ActorPic = OFD.FileName
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' The four Known handlers differ only in box and slot: Known1 to Known4 write ActorKnown slots
    ''' 0 to 3 of the actor selected by ActorIndex.
    ''' </summary>
    Private Sub BrowsePCKnown1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BrowsePCKnown1.Click
        ' Launch File Dialog
        OFD.DefaultExt = "jpg"
        OFD.InitialDirectory = StartPath
        OFD.Filter = "Jpeg files (*.jpg)|*.jpg|Png Files (*.png)|*.png|Bitmap Files (*.bmp)|*.bmp"
        OFD.FilterIndex = 1
        OFD.FileName = String.Empty
        OFD.ShowDialog()
        Try
            StartPath = IO.Path.GetDirectoryName(OFD.FileName)
            ShowPickedPicture(PicCKnown1)
            PicCKnown1.Refresh()
            ' If the entry at ActorIndex is not an Actor, DirectCast throws here after the picture
            ' has already changed, so the box can show an image whose path was not stored.
            DirectCast(Actors(ActorIndex), Actor).ActorKnown(0) = OFD.FileName
        Catch ex As Exception
        End Try
    End Sub
    Private Sub BrowsePCKnown2_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BrowsePCKnown2.Click
        ' Launch File Dialog
        OFD.DefaultExt = "jpg"
        OFD.InitialDirectory = StartPath
        OFD.Filter = "Jpeg files (*.jpg)|*.jpg|Png Files (*.png)|*.png|Bitmap Files (*.bmp)|*.bmp"
        OFD.FilterIndex = 1
        OFD.FileName = String.Empty
        OFD.ShowDialog()
        Try
            StartPath = IO.Path.GetDirectoryName(OFD.FileName)
            ShowPickedPicture(PicCKnown2)
            PicCKnown2.Refresh()
            DirectCast(Actors(ActorIndex), Actor).ActorKnown(1) = OFD.FileName
        Catch ex As Exception
        End Try
    End Sub
    Private Sub BrowsePCKnown3_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BrowsePCKnown3.Click
        ' Launch File Dialog
        OFD.DefaultExt = "jpg"
        OFD.InitialDirectory = StartPath
        OFD.Filter = "Jpeg files (*.jpg)|*.jpg|Png Files (*.png)|*.png|Bitmap Files (*.bmp)|*.bmp"
        OFD.FilterIndex = 1
        OFD.FileName = String.Empty
        OFD.ShowDialog()
        Try
            StartPath = IO.Path.GetDirectoryName(OFD.FileName)
            ShowPickedPicture(PicCKnown3)
            PicCKnown3.Refresh()
            DirectCast(Actors(ActorIndex), Actor).ActorKnown(2) = OFD.FileName
        Catch ex As Exception
        End Try
    End Sub
    Private Sub BrowsePCKnown4_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BrowsePCKnown4.Click
        ' Launch File Dialog
        OFD.DefaultExt = "jpg"
        OFD.InitialDirectory = StartPath
        OFD.Filter = "Jpeg files (*.jpg)|*.jpg|Png Files (*.png)|*.png|Bitmap Files (*.bmp)|*.bmp"
        OFD.FilterIndex = 1
        OFD.FileName = String.Empty
        OFD.ShowDialog()
        Try
            StartPath = IO.Path.GetDirectoryName(OFD.FileName)
            ShowPickedPicture(PicCKnown4)
            PicCKnown4.Refresh()
            DirectCast(Actors(ActorIndex), Actor).ActorKnown(3) = OFD.FileName
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' The photo strip handlers keep the chosen path in the PhotoStrip1 to PhotoStrip4 form fields
    ''' rather than in an actor entry, so they do not depend on ActorIndex.
    ''' </summary>
    Private Sub BrowsePhotoStrip1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BrowsePhotoStrip1.Click
        ' Launch File Dialog
        OFD.DefaultExt = "jpg"
        OFD.InitialDirectory = StartPath
        OFD.Filter = "Jpeg files (*.jpg)|*.jpg|Png Files (*.png)|*.png|Bitmap Files (*.bmp)|*.bmp"
        OFD.FilterIndex = 1
        OFD.FileName = String.Empty
        OFD.ShowDialog()
        Try
            StartPath = IO.Path.GetDirectoryName(OFD.FileName)
            ShowPickedPicture(PicPhotostrip1)
            PicPhotostrip1.Refresh()
            PhotoStrip1 = OFD.FileName
        Catch ex As Exception
        End Try
    End Sub
    Private Sub BrowsePhotoStrip2_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BrowsePhotoStrip2.Click
        ' Launch File Dialog
        OFD.DefaultExt = "jpg"
        OFD.InitialDirectory = StartPath
        OFD.Filter = "Jpeg files (*.jpg)|*.jpg|Png Files (*.png)|*.png|Bitmap Files (*.bmp)|*.bmp"
        OFD.FilterIndex = 1
        OFD.FileName = String.Empty
        OFD.ShowDialog()
        Try
            StartPath = IO.Path.GetDirectoryName(OFD.FileName)
            ShowPickedPicture(PicPhotostrip2)
            PicPhotostrip2.Refresh()
            PhotoStrip2 = OFD.FileName
        Catch ex As Exception
        End Try
    End Sub
    Private Sub BrowsePhotoStrip3_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BrowsePhotoStrip3.Click
        ' Launch File Dialog
        OFD.DefaultExt = "jpg"
        OFD.InitialDirectory = StartPath
        OFD.Filter = "Jpeg files (*.jpg)|*.jpg|Png Files (*.png)|*.png|Bitmap Files (*.bmp)|*.bmp"
        OFD.FilterIndex = 1
        OFD.FileName = String.Empty
        OFD.ShowDialog()
        Try
            StartPath = IO.Path.GetDirectoryName(OFD.FileName)
            ShowPickedPicture(PicPhotostrip3)
            PicPhotostrip3.Refresh()
            PhotoStrip3 = OFD.FileName
        Catch ex As Exception
        End Try
    End Sub
    Private Sub BrowsePhotoStrip4_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BrowsePhotoStrip4.Click
        ' Launch File Dialog
        OFD.DefaultExt = "jpg"
        OFD.InitialDirectory = StartPath
        OFD.Filter = "Jpeg files (*.jpg)|*.jpg|Png Files (*.png)|*.png|Bitmap Files (*.bmp)|*.bmp"
        OFD.FilterIndex = 1
        OFD.FileName = String.Empty
        OFD.ShowDialog()
        Try
            StartPath = IO.Path.GetDirectoryName(OFD.FileName)
            ShowPickedPicture(PicPhotostrip4)
            PicPhotostrip4.Refresh()
            PhotoStrip4 = OFD.FileName
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Rec1 to Rec5 follow the same pattern, each keeping its picked path in the Rec field that
    ''' matches its PicRec box.
    ''' </summary>
    Private Sub BrowseRec1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BrowseRec1.Click
        ' Launch File Dialog
        OFD.DefaultExt = "jpg"
        OFD.InitialDirectory = StartPath
        OFD.Filter = "Jpeg files (*.jpg)|*.jpg|Png Files (*.png)|*.png|Bitmap Files (*.bmp)|*.bmp"
        OFD.FilterIndex = 1
        OFD.FileName = String.Empty
        OFD.ShowDialog()
        Try
            StartPath = IO.Path.GetDirectoryName(OFD.FileName)
            ShowPickedPicture(PicRec1)
            PicRec1.Refresh()
            Rec1 = OFD.FileName
        Catch ex As Exception
        End Try
    End Sub
    Private Sub BrowseRec2_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BrowseRec2.Click
        ' Launch File Dialog
        OFD.DefaultExt = "jpg"
        OFD.InitialDirectory = StartPath
        OFD.Filter = "Jpeg files (*.jpg)|*.jpg|Png Files (*.png)|*.png|Bitmap Files (*.bmp)|*.bmp"
        OFD.FilterIndex = 1
        OFD.FileName = String.Empty
        OFD.ShowDialog()
        Try
            StartPath = IO.Path.GetDirectoryName(OFD.FileName)
            ShowPickedPicture(PicRec2)
            PicRec2.Refresh()
            Rec2 = OFD.FileName
        Catch ex As Exception
        End Try
    End Sub
    Private Sub BrowseRec3_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BrowseRec3.Click
        ' Launch File Dialog
        OFD.DefaultExt = "jpg"
        OFD.InitialDirectory = StartPath
        OFD.Filter = "Jpeg files (*.jpg)|*.jpg|Png Files (*.png)|*.png|Bitmap Files (*.bmp)|*.bmp"
        OFD.FilterIndex = 1
        OFD.FileName = String.Empty
        OFD.ShowDialog()
        Try
            StartPath = IO.Path.GetDirectoryName(OFD.FileName)
            ShowPickedPicture(PicRec3)
            PicRec3.Refresh()
            Rec3 = OFD.FileName
        Catch ex As Exception
        End Try
    End Sub
    Private Sub BrowseRec4_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BrowseRec4.Click
        ' Launch File Dialog
        OFD.DefaultExt = "jpg"
        OFD.InitialDirectory = StartPath
        OFD.Filter = "Jpeg files (*.jpg)|*.jpg|Png Files (*.png)|*.png|Bitmap Files (*.bmp)|*.bmp"
        OFD.FilterIndex = 1
        OFD.FileName = String.Empty
        OFD.ShowDialog()
        Try
            StartPath = IO.Path.GetDirectoryName(OFD.FileName)
            ShowPickedPicture(PicRec4)
            PicRec4.Refresh()
            Rec4 = OFD.FileName
        Catch ex As Exception
        End Try
    End Sub
    Private Sub BrowseRec5_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BrowseRec5.Click
        ' Launch File Dialog
        OFD.DefaultExt = "jpg"
        OFD.InitialDirectory = StartPath
        OFD.Filter = "Jpeg files (*.jpg)|*.jpg|Png Files (*.png)|*.png|Bitmap Files (*.bmp)|*.bmp"
        OFD.FilterIndex = 1
        OFD.FileName = String.Empty
        OFD.ShowDialog()
        Try
            StartPath = IO.Path.GetDirectoryName(OFD.FileName)
            ShowPickedPicture(PicRec5)
            PicRec5.Refresh()
            Rec5 = OFD.FileName
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Each change copies the bio into both the per-actor field and the matching Actors entry; an
    ''' ActorIndex outside 0 to 2 matches no case and the text is not stored anywhere.
    ''' </summary>
    Private Sub TxtCastBio_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles TxtCastBio.TextChanged
        Select Case ActorIndex
            Case 0
                Actor1Bio = TxtCastBio.Text
                DirectCast(Actors.Item(0), Actor).ActorBio = Actor1Bio
            Case 1
                Actor2Bio = TxtCastBio.Text
                DirectCast(Actors.Item(1), Actor).ActorBio = Actor2Bio
            Case 2
                Actor3Bio = TxtCastBio.Text
                DirectCast(Actors.Item(2), Actor).ActorBio = Actor3Bio
        End Select
    End Sub
    ''' <summary>
    ''' TextChanged also fires when Text is set from code, so when another actor is loaded into
    ''' these boxes ActorIndex must be switched first, or the loaded text overwrites the previous
    ''' actor's fields. Unlike the bio, this text goes only to form fields, not to the Actors
    ''' entries.
    ''' </summary>
    Private Sub TxtCKnown1_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles TxtCKnown1.TextChanged
        Select Case ActorIndex
            Case 0
                Actor1KnownTxt1 = TxtCKnown1.Text
            Case 1
                Actor2KnownTxt1 = TxtCKnown1.Text
            Case 2
                Actor3KnownTxt1 = TxtCKnown1.Text
        End Select
    End Sub
    ''' <summary>
    ''' Same routing for the second slot: ActorIndex 0, 1 or 2 writes Actor1KnownTxt2,
    ''' Actor2KnownTxt2 or Actor3KnownTxt2.
    ''' </summary>
    Private Sub TxtCKnown2_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles TxtCKnown2.TextChanged
        Select Case ActorIndex
            Case 0
                Actor1KnownTxt2 = TxtCKnown2.Text
            Case 1
                Actor2KnownTxt2 = TxtCKnown2.Text
            Case 2
                Actor3KnownTxt2 = TxtCKnown2.Text
        End Select
    End Sub
    Private Sub TxtCKnown3_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles TxtCKnown3.TextChanged
        Select Case ActorIndex
            Case 0
                Actor1KnownTxt3 = TxtCKnown3.Text
            Case 1
                Actor2KnownTxt3 = TxtCKnown3.Text
            Case 2
                Actor3KnownTxt3 = TxtCKnown3.Text
        End Select
    End Sub
    ''' <summary>
    ''' Fourth slot; as with the others, any ActorIndex other than 0, 1 or 2 leaves every field
    ''' unchanged.
    ''' </summary>
    Private Sub TxtCKnown4_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles TxtCKnown4.TextChanged
        Select Case ActorIndex
            Case 0
                Actor1KnownTxt4 = TxtCKnown4.Text
            Case 1
                Actor2KnownTxt4 = TxtCKnown4.Text
            Case 2
                Actor3KnownTxt4 = TxtCKnown4.Text
        End Select
    End Sub
#End Region

End Class
