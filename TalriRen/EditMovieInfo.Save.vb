' Saves the edits made in this movie-info dialog. ButSave_Click first rewrites the film's poster
' JPEG under GraphicsPath\Graphics\FilmName and reloads it into Main.PicFilm. Then, depending on
' State, it copies the text boxes and the PhotoStrip and Rec values into either a FilmsTable row
' ("All") or a Viewed row ("Viewed") of TalriRenDB. After the row is filled, the whole table is
' written through a ViewHelper's SaveEncoded and DownloadFiles is called for the film. In the
' "All" case it also rebuilds the Files and SubTitles child nodes of the node selected in
' Main.FilmView, and each step sits in its own Try so a failing one does not stop the rest.
#Region "Imports"

Imports System.ComponentModel
Imports Microsoft.Win32
Imports System.IO
Imports System.Security.Cryptography
Imports Microsoft.VisualBasic.FileIO
Imports System.Data.OleDb
Imports System.Data.SqlClient
#End Region

Partial Public Class EditMovieInfo
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs the whole save. The form closes at the end unless writing the database file fails; in
    ''' that case the tabs come back and the form stays open, so the user can try again.
    ''' </summary>
    Private Sub ButSave_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButSave.Click
        ' Always True, so the FilesFolder and SubTitlesFolder comparisons below act as plain True
        ' checks.
        Dim newvalue = True
        ' The progress picture replaces the tabs while saving. Both are switched back only on a
        ' failed database write, since otherwise the form closes.
        TabControl1.Visible = False
        PicProgress.Visible = True
        ' Set only when FilmName has no FilmsTable row and a new one is created; it decides
        ' whether that row is added to the table before the write.
        Dim reload As Boolean = False
        ' Handles the encoded write and DownloadFiles. It is disposed both on the failed-write
        ' exits and at the end of the sub.
        Dim TalriRenDetail As New ViewHelper
        Dim a As Exception
        Try
            ' Main.PicFilm may hold an image loaded from the very JPEG about to be deleted, and
            ' Bitmap.FromFile keeps that file locked until the image is disposed. So a placeholder
            ' is swapped in and the old image is disposed before the delete.
            Dim oldPoster As Image = Main.PicFilm.Image
            Main.PicFilm.Image = My.Resources.Deleted
            If oldPoster IsNot Nothing Then oldPoster.Dispose()
            Main.PicFilm.Refresh()
            ' Deleting the old JPEG only succeeds once the main window's image has released it
            ' above.
            If File.Exists(My.Settings.GraphicsPath & "\Graphics\" & FilmName & "\" & FilmName & ".jpg") Then
                File.Delete(My.Settings.GraphicsPath & "\Graphics\" & FilmName & "\" & FilmName & ".jpg")
            End If
            ' Draws the dialog's poster into a new Bitmap and saves that as JPEG. The written file
            ' is then loaded back, so the main window shows what is on disk.
            Dim bmp_new As New Bitmap(PicFilm.Image)
            bmp_new.Save(Statics.SystemPath(My.Settings.GraphicsPath & "\Graphics\" & FilmName & "\" & FilmName & ".jpg"), System.Drawing.Imaging.ImageFormat.Jpeg)
            bmp_new.Dispose()
            Main.PicFilm.Image = Bitmap.FromFile(Statics.SystemPath(My.Settings.GraphicsPath & "\Graphics\" & FilmName & "\" & FilmName & ".jpg"))
            Main.PicFilm.Refresh()
        Catch ex As Exception
            ' A poster failure is swallowed here, and the field save below still runs.
            a = ex
        End Try
        Try
            ' A State other than "All" or "Viewed" skips the row update, so only the poster is
            ' rewritten before the form closes.
            If State = "All" Then
                'Edit the filminfo
                Dim SelectedFilm As TalriRenData.FilmsTableRow = TalriRenDB.FilmsTable.FindByFilmName(FilmName)
                Dim MyFilm = SelectedFilm
                ' There is no row for FilmName yet, so a new detached row is made, named from
                ' LblHeader.Text and with _Auto set to "FALSE". It joins FilmsTable only after all
                ' fields are filled.
                If SelectedFilm Is Nothing Then
                    SelectedFilm = TalriRenDB.FilmsTable.NewFilmsTableRow
                    MyFilm = SelectedFilm
                    reload = True
                    MyFilm.FilmName = LblHeader.Text
                    MyFilm._Auto = "FALSE"
                End If
                'Upate the filminfo
                If SelectedFilm IsNot Nothing Then
                    ' Each field is set in its own Try. A rejected value leaves that one field
                    ' unchanged, and the remaining fields are still copied.
                    Try
                        MyFilm.Director = TxtDirector.Text
                    Catch ex As Exception
                    End Try
                    Try
                        ' Runs after the Director column is set; its failure is ignored like the
                        ' field assignments.
                        SaveDirector()
                    Catch ex As Exception
                    End Try
                    Try
                        MyFilm.Cast = TxtCast.Text
                    Catch ex As Exception
                    End Try
                    Try
                        SaveCast()
                    Catch ex As Exception
                    End Try
                    Try
                        MyFilm.PhotoStrip1 = PhotoStrip1
                    Catch ex As Exception
                    End Try
                    Try
                        MyFilm.PhotoStrip2 = PhotoStrip2
                    Catch ex As Exception
                    End Try
                    Try
                        MyFilm.PhotoStrip3 = PhotoStrip3
                    Catch ex As Exception
                    End Try
                    Try
                        MyFilm.PhotoStrip4 = PhotoStrip4
                    Catch ex As Exception
                    End Try
                    Try
                        MyFilm.Rec1 = Rec1
                    Catch ex As Exception
                    End Try
                    Try
                        MyFilm.Rec2 = Rec2
                    Catch ex As Exception
                    End Try
                    Try
                        MyFilm.Rec3 = Rec3
                    Catch ex As Exception
                    End Try
                    Try
                        MyFilm.Rec4 = Rec4
                    Catch ex As Exception
                    End Try
                    Try
                        MyFilm.Rec5 = Rec5
                    Catch ex As Exception
                    End Try
                    Try
                        MyFilm.RecTxt1 = TxtRec1.Text
                    Catch ex As Exception
                    End Try
                    Try
                        MyFilm.RecTxt2 = TxtRec2.Text
                    Catch ex As Exception
                    End Try
                    Try
                        MyFilm.RecTxt3 = TxtRec3.Text
                    Catch ex As Exception
                    End Try
                    Try
                        MyFilm.RecTxt4 = TxtRec4.Text
                    Catch ex As Exception
                    End Try
                    Try
                        MyFilm.RecTxt5 = TxtRec5.Text
                    Catch ex As Exception
                    End Try
                    Try 'Save Plot
                        MyFilm.Plot = TxtPlot.Text
                    Catch ex As Exception
                    End Try
                    Try 'Save PlotSummary
                        MyFilm.PlotSummary = TxtPlotSummary.Text
                    Catch ex As Exception
                    End Try
                    Try 'Save Trailer
                        MyFilm.TrailerLink = GetTrailerPath()
                    Catch ex As Exception
                    End Try
                    Try 'Save parental
                        MyFilm.Parental = TxtParental.Text
                    Catch ex As Exception
                    End Try
                    Try 'Save Film
                        ' FilmYear is set again near the end of this block from the same text box.
                        MyFilm.FilmYear = TxtYear.Text
                    Catch ex As Exception
                    End Try
                    Try ''cd1
                        ' Index is where the old SubTitles node is expected: 1 when a Files node
                        ' sits at position 0, otherwise 0. If the selected node has no children,
                        ' the lookup throws, FilesFolder becomes False and Index stays 1, so the
                        ' SubTitles check below also throws and yields False.
                        Dim Index As Integer = 1
                        Dim FilesFolder As Boolean
                        Dim SubTitlesFolder As Boolean
                        Try
                            If (Main.FilmView.SelectedNode.Nodes(0).Text.ToLower() = "files") Then 'Index 0 is first child 
                                FilesFolder = True
                            Else
                                Index = 0
                            End If
                        Catch ex As Exception
                            FilesFolder = False
                        End Try
                        Try
                            ' Looks at the child right after Files, or at the first child when
                            ' there is no Files node.
                            If (Main.FilmView.SelectedNode.Nodes(Index).Text.ToLower() = "subtitles") Then 'Index 0 is first child 
                                SubTitlesFolder = True
                            End If
                        Catch ex As Exception
                            SubTitlesFolder = False
                        End Try

                        'Remove previous virtual folder files
                        Try
                            ' Drops the old Files node so it can be rebuilt from the current text
                            ' boxes.
                            If FilesFolder = newvalue Then
                                Main.FilmView.SelectedNode.Nodes.RemoveAt(0)
                            End If
                        Catch ex As Exception
                        End Try
                        'create a new subnode
                        Try
                            ' A Files node is built when any path box or the row's SeriesFiles has
                            ' text. If evaluating this throws, the bare Catch leaves Index
                            ' unchanged and no Files node is added.
                            If Not String.IsNullOrEmpty(TxtCd1.Text) OrElse Not String.IsNullOrEmpty(TxtCd2.Text) OrElse Not String.IsNullOrEmpty(TxtVideoTsOnHd.Text) OrElse Not String.IsNullOrEmpty(MyFilm.SeriesFiles) Then
                                Index = 1
                                Dim files As New TreeNode
                                files.Text = "Files"
                                files.ForeColor = Color.Gold
                                ' The first child is TxtCd1, or TxtVideoTsOnHd when TxtCd1 is
                                ' empty, never both.
                                If Not String.IsNullOrEmpty(TxtCd1.Text) Then
                                    files.Nodes.Add(TxtCd1.Text)
                                ElseIf Not String.IsNullOrEmpty(TxtVideoTsOnHd.Text) Then
                                    files.Nodes.Add(TxtVideoTsOnHd.Text)
                                End If
                                If Not String.IsNullOrEmpty(TxtCd2.Text) Then
                                    files.Nodes.Add(TxtCd2.Text)
                                End If
                                Try
                                    Dim SeriesFiles = MyFilm.SeriesFiles.Split("@"c)
                                    For Each vFile In SeriesFiles
                                        If Not String.IsNullOrEmpty(vFile) Then files.Nodes.Add(vFile)
                                    Next
                                Catch ex As Exception
                                End Try
                                ' Inserting at 0 keeps Files as the first child, which the "files"
                                ' check relies on at the next save.
                                Main.FilmView.SelectedNode.Nodes.Insert(0, files)
                            Else
                                ' No Files node now, so any old SubTitles node has moved to
                                ' position 0.
                                Index = 0
                            End If
                        Catch : End Try

                        'Remove previous virtual folder SubTitles 
                        Try
                            If SubTitlesFolder = newvalue Then
                                ' Index now points at the old SubTitles node after the Files
                                ' rebuild. Example: with children [Files, SubTitles] and TxtCd1
                                ' filled, removing 0 gives [SubTitles], inserting Files gives
                                ' [Files, SubTitles] with Index 1, and removing 1 leaves [Files].
                                Main.FilmView.SelectedNode.Nodes.RemoveAt(Index)
                            End If
                        Catch ex As Exception
                        End Try
                        'create a new subnode 
                        Try
                            ' A SubTitles node is rebuilt only when a subtitle box has text;
                            ' otherwise the old one stays removed.
                            If Not String.IsNullOrEmpty(TxtSub1.Text) OrElse Not String.IsNullOrEmpty(TxtSub2.Text) Then
                                Dim SubTitles As New TreeNode
                                SubTitles.Text = "SubTitles"
                                SubTitles.ForeColor = Color.Cyan
                                If Not String.IsNullOrEmpty(TxtSub1.Text) Then
                                    SubTitles.Nodes.Add(TxtSub1.Text)
                                End If
                                If Not String.IsNullOrEmpty(TxtSub2.Text) Then
                                    SubTitles.Nodes.Add(TxtSub2.Text)
                                End If
                                ' Appended rather than inserted, so it follows Files and any other
                                ' children of the selected node.
                                Main.FilmView.SelectedNode.Nodes.Add(SubTitles)
                            End If
                        Catch ex As Exception
                        End Try
                    Catch ex As Exception
                    End Try
                    ' The path and subtitle columns are written after the tree rebuild. The tree
                    ' used the text boxes directly, not these columns, except for SeriesFiles.
                    Try 'Save cd1 
                        MyFilm.FilmPath = TxtCd1.Text
                    Catch ex As Exception
                    End Try
                    Try 'Save cd2 
                        MyFilm.FilmPath2 = TxtCd2.Text
                    Catch ex As Exception
                    End Try
                    Try 'Save subtitle 1 
                        MyFilm.FilmSubs = TxtSub1.Text
                    Catch ex As Exception
                    End Try
                    Try 'Save subtitle 2 
                        MyFilm.FilmSubs2 = TxtSub2.Text
                    Catch ex As Exception
                    End Try
                    Try 'Save length 
                        MyFilm.Time = TxtTime.Text
                    Catch ex As Exception
                    End Try
                    Try 'Save genre 
                        MyFilm.Genre = TxtGenre.Text
                    Catch ex As Exception
                    End Try
                    Try 'Save genric genre
                        MyFilm.GenericGenre = TxtGenericGenre.Text
                    Catch ex As Exception
                    End Try
                    Try 'Save box office 
                        MyFilm.BoxOffice = TxtUsBox.Text
                    Catch ex As Exception
                    End Try

                    Try 'Save Gold
                        ' Gold and UserRating both come from TxtRating.
                        MyFilm.Gold = TxtRating.Text
                    Catch ex As Exception
                    End Try

                    Try 'Save Critics
                        MyFilm.Critics = CmbCritics.Text
                    Catch ex As Exception
                    End Try

                    Try 'Save users
                        MyFilm.Users = CmbUsers.Text
                    Catch ex As Exception
                    End Try

                    Try 'Save Country
                        ' Stored upper-cased, so "us" becomes "US".
                        MyFilm.Country = TxtCountry.Text.ToUpper
                    Catch ex As Exception
                    End Try
                    Try 'Save Quotes
                        MyFilm.Quotes = TxtQuote.Text
                    Catch ex As Exception
                    End Try

                    Try 'Save Comments
                        MyFilm.Comments = TxtComments.Text
                    Catch ex As Exception
                    End Try

                    Try 'Save UserRating
                        ' UserRating keeps its previous value when the box is empty. Otherwise a
                        ' "/10" suffix is added, so "7" is stored as "7/10".
                        If Not String.IsNullOrEmpty(TxtRating.Text) Then
                            MyFilm.UserRating = TxtRating.Text & "/10"
                        End If
                    Catch ex As Exception
                    End Try
                    Try 'Save Year
                        MyFilm.FilmYear = TxtYear.Text
                    Catch ex As Exception
                    End Try
                    Try 'save the updated filminfo
                        ' The new row joins FilmsTable only here, after every field is set, so the
                        ' write below includes it.
                        If reload = True Then TalriRenDB.FilmsTable.AddFilmsTableRow(SelectedFilm)
                    Catch ex As Exception
                    End Try
                    Try   'save to the database file
                        ' Writes the whole FilmsTable, not just this row. On failure the message
                        ' is shown, the tabs are restored and the sub exits without closing the
                        ' form.
                        TalriRenDetail.SaveEncoded(My.Settings.GraphicsPath & "\TalriRen.db", TalriRenDB.FilmsTable)
                    Catch ex As Exception
                        MessageBox.Show(ex.Message)
                        PicProgress.Visible = False
                        TabControl1.Visible = True
                        TalriRenDetail.Dispose()
                        Exit Sub
                    End Try
                    Try
                        ' Runs only after a successful write; its failure is ignored.
                        TalriRenDetail.DownloadFiles(FilmName)
                    Catch ex As Exception
                    End Try
                End If
                MyFilm = Nothing
            ElseIf State = "Viewed" Then
                'Edit the filminfo
                Dim SelectedFilm As TalriRenData.ViewedRow
                ' Unlike the "All" branch, a missing Viewed row is not created. Nothing is saved,
                ' the tree is not touched, and the dialog still closes.
                SelectedFilm = TalriRenDB.Viewed.FindByFilmName(FilmName)
                If SelectedFilm IsNot Nothing Then
                    ' Same field-by-field copy as the "All" branch, but the Files and SubTitles
                    ' tree nodes are left as they are.
                    Try 'Save Director
                        SelectedFilm.Director = TxtDirector.Text
                    Catch ex As Exception
                    End Try
                    Try 'Save Director
                        SaveDirector()
                    Catch ex As Exception
                    End Try
                    Try 'Save cast
                        SelectedFilm.Cast = TxtCast.Text
                    Catch ex As Exception
                    End Try
                    Try 'Save cast with thumb
                        SaveCast()
                    Catch ex As Exception
                    End Try
                    Try 'Save Photostrip 
                        SelectedFilm.PhotoStrip1 = PhotoStrip1
                    Catch ex As Exception
                    End Try
                    Try 'Save Photostrip 
                        SelectedFilm.PhotoStrip2 = PhotoStrip2
                    Catch ex As Exception
                    End Try
                    Try 'Save Photostrip 
                        SelectedFilm.PhotoStrip3 = PhotoStrip3
                    Catch ex As Exception
                    End Try
                    Try 'Save Photostrip 
                        SelectedFilm.PhotoStrip4 = PhotoStrip4
                    Catch ex As Exception
                    End Try
                    Try 'Save rec1 
                        SelectedFilm.Rec1 = Rec1
                    Catch ex As Exception
                    End Try
                    Try 'Save Rec2 
                        SelectedFilm.Rec2 = Rec2
                    Catch ex As Exception
                    End Try
                    Try 'Save rec3 
                        SelectedFilm.Rec3 = Rec3
                    Catch ex As Exception
                    End Try
                    Try 'Save rec4 
                        SelectedFilm.Rec4 = Rec4
                    Catch ex As Exception
                    End Try

                    Try 'Save rec5 
                        SelectedFilm.Rec5 = Rec5
                    Catch ex As Exception
                    End Try
                    Try 'rec 1 description 
                        SelectedFilm.RecTxt1 = TxtRec1.Text
                    Catch ex As Exception
                    End Try
                    Try 'rec 2 description 
                        SelectedFilm.RecTxt2 = TxtRec2.Text
                    Catch ex As Exception
                    End Try
                    Try 'rec 3 description 
                        SelectedFilm.RecTxt3 = TxtRec3.Text
                    Catch ex As Exception
                    End Try
                    Try 'rec 4 description 
                        SelectedFilm.RecTxt4 = TxtRec4.Text
                    Catch ex As Exception
                    End Try
                    Try 'rec 5 description 
                        SelectedFilm.RecTxt5 = TxtRec5.Text
                    Catch ex As Exception
                    End Try
                    Try 'Save Plot
                        SelectedFilm.Plot = TxtPlot.Text
                    Catch ex As Exception
                    End Try
                    Try 'Save PlotSummary
                        SelectedFilm.PlotSummary = TxtPlotSummary.Text
                    Catch ex As Exception
                    End Try
                    Try 'Save Trailer
                        SelectedFilm.TrailerLink = GetTrailerPath()
                    Catch ex As Exception
                    End Try
                    Try 'Save parental
                        SelectedFilm.Parental = TxtParental.Text
                    Catch ex As Exception
                    End Try
                    Try 'Save Film
                        SelectedFilm.FilmYear = TxtYear.Text
                    Catch ex As Exception
                    End Try

                    Try 'Save cd1 
                        SelectedFilm.FilmPath = TxtCd1.Text
                    Catch ex As Exception
                    End Try
                    Try 'Save cd2 
                        SelectedFilm.FilmPath2 = TxtCd2.Text
                    Catch ex As Exception
                    End Try
                    Try 'Save subtitle 1 
                        SelectedFilm.FilmSubs = TxtSub1.Text
                    Catch ex As Exception
                    End Try
                    Try 'Save subtitle 2 
                        SelectedFilm.FilmSubs2 = TxtSub2.Text
                    Catch ex As Exception
                    End Try
                    Try 'Save length 
                        SelectedFilm.Time = TxtTime.Text
                    Catch ex As Exception
                    End Try
                    Try 'Save genre 
                        SelectedFilm.Genre = TxtGenre.Text
                    Catch ex As Exception
                    End Try
                    Try 'Save genric genre
                        SelectedFilm.GenericGenre = TxtGenericGenre.Text
                    Catch ex As Exception
                    End Try
                    Try 'Save box office 
                        SelectedFilm.BoxOffice = TxtUsBox.Text
                    Catch ex As Exception
                    End Try

                    Try 'Save Gold
                        SelectedFilm.Gold = TxtRating.Text
                    Catch ex As Exception
                    End Try

                    Try 'Save Critics
                        SelectedFilm.Critics = CmbCritics.Text
                    Catch ex As Exception
                    End Try

                    Try 'Save Users
                        SelectedFilm.Users = CmbUsers.Text
                    Catch ex As Exception
                    End Try
                    Try 'Save Country
                        SelectedFilm.Country = TxtCountry.Text.ToUpper
                    Catch ex As Exception
                    End Try

                    Try 'Save Quotes
                        SelectedFilm.Quotes = TxtQuote.Text
                    Catch ex As Exception
                    End Try

                    Try 'Save Comments
                        SelectedFilm.Comments = TxtComments.Text
                    Catch ex As Exception
                    End Try

                    Try 'Save UserRating
                        If Not String.IsNullOrEmpty(TxtRating.Text) Then
                            ' As in the "All" branch, "7" is stored as "7/10", and an empty box
                            ' leaves the old value.
                            SelectedFilm.UserRating = TxtRating.Text & "/10"
                        End If
                    Catch ex As Exception
                    End Try
                    Try 'Save Year
                        SelectedFilm.FilmYear = TxtYear.Text
                    Catch ex As Exception
                    End Try

                    Try   'save to the database file
                        ' Writes the whole Viewed table to Viewed.db. A failure takes the same
                        ' show-message-and-stay-open path as the library write.
                        TalriRenDetail.SaveEncoded(My.Settings.GraphicsPath & "\Viewed.db", TalriRenDB.Viewed)
                    Catch ex As Exception
                        MessageBox.Show(ex.Message)
                        PicProgress.Visible = False
                        TabControl1.Visible = True
                        TalriRenDetail.Dispose()
                        Exit Sub
                    End Try
                    Try
                        ' Reached only after the Viewed write succeeded; its failure is ignored.
                        TalriRenDetail.DownloadFiles(FilmName)
                    Catch ex As Exception
                    End Try
                End If
                SelectedFilm = Nothing
            End If
        Catch ex As Exception
        End Try
        Try
            ' Control.Update repaints any invalidated parts of the tree, so the rebuilt nodes show
            ' before the dialog closes.
            Main.FilmView.Update()
        Catch ex As Exception
        End Try
        ' The dialog closes whether or not anything was saved, and every failure above except a
        ' failed write of the library or Viewed file is caught without a message.
        TalriRenDetail.Dispose()
        Close()
    End Sub
End Class
