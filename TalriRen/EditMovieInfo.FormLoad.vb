' Fills the movie edit form when it opens, using the film node currently selected in the main
' window's tree. It works out the film name from the node's depth, then looks that film up in one
' of two tables, chosen by the form's State value, "All" or "Viewed". When a row is found, it
' loads the poster from the graphics folder and copies each column into its control. Between those
' copies it calls the director, cast, photo strip and recommendation loaders. Any error the inner
' handlers do not catch shows a message box and closes the form.
Imports System.IO

Partial Public Class EditMovieInfo
    Inherits System.Windows.Forms.Form

#Region "Declarations"

#End Region

#Region "Form Events"

    Private Sub EditMovieInfo_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Try
            TabControl1.Visible = True
            PicProgress.Visible = False
            ' CleanUp and the colour loading run before the selection check, so even with nothing
            ' selected the form opens after both have run.
            CleanUp()
            Colors.Instance.LoadEditColors()

            ' With no selected node the method stops here, so FilmName keeps its previous value
            ' and no data is loaded.
            If Main.FilmView.SelectedNode Is Nothing Then
                Return
            End If

            ' A level 0 node is the film itself. Because AndAlso binds tighter than OrElse, the
            ' second test reads as (level 1 and named Files) or named SubTitles, so a SubTitles
            ' node at any level takes its parent's text. Any other node takes its grandparent's
            ' text, so selecting Alien > Files > a file gives "Alien". A node named Files below
            ' level 1 matches no branch and leaves FilmName unchanged.
            If Main.FilmView.SelectedNode.Level = 0 Then
                FilmName = Main.FilmView.SelectedNode.Text
            ElseIf Main.FilmView.SelectedNode.Level = 1 AndAlso Main.FilmView.SelectedNode.Text = "Files" OrElse Main.FilmView.SelectedNode.Text = "SubTitles" Then
                FilmName = Main.FilmView.SelectedNode.Parent.Text
            ElseIf Main.FilmView.SelectedNode.Text <> "Files" AndAlso Main.FilmView.SelectedNode.Text <> "SubTitles" Then
                FilmName = Main.FilmView.SelectedNode.Parent.Parent.Text
            End If

            ' Any State other than "All" or "Viewed" leaves the form with only the reset above.
            If State = "All" Then
                Dim d As TalriRenData.FilmsTableRow
                d = Statics.TalriRenDB.FilmsTable.FindByFilmName(FilmName)
                If Not d Is Nothing Then
                    ' WinForms labels treat a single & as an access-key marker rather than showing
                    ' it. So "Fast & Furious" is shown as "Fast And Furious".
                    LblHeader.Text = FilmName.Replace("&", "And")

                    Try
                        ' For a film named "Alien" this reads
                        ' GraphicsPath\Graphics\Alien\Alien.jpg.
                        Dim bytes As Byte() = File.ReadAllBytes(My.Settings.GraphicsPath & "\Graphics\" & FilmName & "\" & FilmName & ".jpg")
                        ' Reading the bytes into memory, rather than opening the image from its
                        ' path, leaves the jpg file unlocked while the picture is shown.
                        Dim ms As New MemoryStream(bytes)
                        PicFilm.Image = Image.FromStream(ms)
                        TxtPicPath.Text = (My.Settings.GraphicsPath & "\Graphics\" & FilmName & "\" & FilmName & ".jpg")
                    Catch ex As Exception
                        ' A missing or unreadable poster falls back to the built-in resource, and
                        ' the path box is cleared.
                        PicFilm.Image = My.Resources.niet
                        TxtPicPath.Text = String.Empty
                    End Try

                    ' Each column is read in its own Try, so a column that throws on reading skips
                    ' only its own control, which keeps its current text, and the rest still load.
                    Try
                        TxtDirector.Text = d.Director
                    Catch ex As Exception

                    End Try
                    ' This runs only after TxtDirector has been given the row's value.
                    LoadDirector()

                    Try
                        TxtCast.Text = d.Cast
                    Catch ex As Exception

                    End Try

                    ' The cast comes from the text box rather than the row, so if reading Cast
                    ' failed, GenerateCast gets whatever text the box already held. The three cast
                    ' calls run in this order.
                    GenerateCast(TxtCast.Text)
                    LoadCastPics()
                    LoadCast(0)

                    ' These two calls read row columns outside any inner Try. An exception here
                    ' reaches the outer handler, which closes the form before the fields below are
                    ' filled.
                    LoadPhotoStrips(d.FilmName)
                    LoadRecommended(d.FilmName, d.RecTxt1, d.RecTxt2, d.RecTxt3, d.RecTxt4, d.RecTxt5)
                    Try
                        TxtPlot.Text = d.Plot
                    Catch ex As Exception

                    End Try
                    Try
                        TxtPlotSummary.Text = d.PlotSummary
                    Catch ex As Exception

                    End Try
                    Try
                        TxtTrailer.Text = d.TrailerLink
                    Catch ex As Exception

                    End Try
                    Try
                        TxtParental.Text = d.Parental
                    Catch ex As Exception

                    End Try
                    Try
                        ' The test ignores case, so "D:\Movies\Alien\VIDEO_TS" goes to the DVD
                        ' folder box and "D:\Movies\Alien.avi" goes to the first disc box. Only
                        ' one of the two boxes is set.
                        If d.FilmPath.ToLower.Contains("video_ts") Then
                            TxtVideoTsOnHd.Text = d.FilmPath
                        Else
                            TxtCd1.Text = d.FilmPath
                        End If

                    Catch ex As Exception

                    End Try
                    Try
                        TxtCd2.Text = d.FilmPath2
                    Catch ex As Exception

                    End Try
                    Try
                        TxtSub1.Text = d.FilmSubs
                    Catch ex As Exception

                    End Try
                    Try
                        TxtSub2.Text = d.FilmSubs2
                    Catch ex As Exception

                    End Try
                    Try
                        TxtTime.Text = d.Time
                    Catch ex As Exception

                    End Try
                    Try
                        TxtGenre.Text = d.Genre
                    Catch ex As Exception

                    End Try
                    Try
                        TxtGenericGenre.Text = d.GenericGenre
                    Catch ex As Exception

                    End Try
                    Try
                        TxtUsBox.Text = d.BoxOffice
                    Catch ex As Exception

                    End Try
                    Try
                        TxtRating.Text = d.Gold
                    Catch ex As Exception

                    End Try
                    Try
                        CmbCritics.Text = d.Critics
                    Catch ex As Exception

                    End Try
                    Try
                        CmbUsers.Text = d.Users
                    Catch ex As Exception

                    End Try
                    Try
                        TxtCountry.Text = d.Country
                    Catch ex As Exception

                    End Try
                    Try
                        TxtYear.Text = d.FilmYear
                    Catch ex As Exception

                    End Try
                    Try
                        ' Unlike the fields above, a failed read of quotes or comments clears the
                        ' box instead of leaving its current text.
                        TxtQuote.Text = d.Quotes
                    Catch ex As Exception
                        TxtQuote.Text = String.Empty
                    End Try
                    Try
                        TxtComments.Text = d.Comments
                    Catch ex As Exception
                        TxtComments.Text = String.Empty
                    End Try
                Else
                    ' A film with no row in the table still gets its header, but every other
                    ' control is left unfilled.
                    LblHeader.Text = FilmName.Replace("&", "And")
                End If

            ElseIf State = "Viewed" Then
                ' This branch repeats the "All" branch step for step against the Viewed table. A
                ' change to one branch needs the same change in the other to keep both states
                ' consistent.
                Dim f As TalriRenData.ViewedRow
                f = Statics.TalriRenDB.Viewed.FindByFilmName(FilmName)
                If Not f Is Nothing Then
                    LblHeader.Text = FilmName.Replace("&", "And")

                    Try
                        ' This reads the same poster path as the "All" branch, so both states
                        ' share one graphics folder per film.
                        Dim bytes As Byte() = File.ReadAllBytes(My.Settings.GraphicsPath & "\Graphics\" & FilmName & "\" & FilmName & ".jpg")
                        Dim ms As New MemoryStream(bytes)
                        PicFilm.Image = Image.FromStream(ms)
                        TxtPicPath.Text = (My.Settings.GraphicsPath & "\Graphics\" & FilmName & "\" & FilmName & ".jpg")
                    Catch ex As Exception
                        PicFilm.Image = My.Resources.niet
                        TxtPicPath.Text = String.Empty
                    End Try
                    Try
                        TxtDirector.Text = f.Director
                    Catch ex As Exception

                    End Try
                    LoadDirector()
                    Try
                        TxtCast.Text = f.Cast
                    Catch ex As Exception

                    End Try
                    ' The cast is again taken from the text box, in the same call order as above.
                    GenerateCast(TxtCast.Text)
                    LoadCastPics()
                    LoadCast(0)
                    LoadPhotoStrips(f.FilmName)
                    LoadRecommended(f.FilmName, f.RecTxt1, f.RecTxt2, f.RecTxt3, f.RecTxt4, f.RecTxt5)
                    Try
                        TxtPlot.Text = f.Plot
                    Catch ex As Exception

                    End Try
                    Try
                        TxtPlotSummary.Text = f.PlotSummary
                    Catch ex As Exception

                    End Try
                    Try
                        TxtTrailer.Text = f.TrailerLink
                    Catch ex As Exception

                    End Try
                    Try
                        TxtParental.Text = f.Parental
                    Catch ex As Exception

                    End Try
                    Try
                        ' The same case-insensitive video_ts test decides between the DVD folder
                        ' box and the first disc box.
                        If f.FilmPath.ToLower.Contains("video_ts") Then
                            TxtVideoTsOnHd.Text = f.FilmPath
                        Else
                            TxtCd1.Text = f.FilmPath
                        End If

                    Catch ex As Exception

                    End Try
                    Try
                        TxtCd2.Text = f.FilmPath2
                    Catch ex As Exception

                    End Try
                    Try
                        TxtSub1.Text = f.FilmSubs
                    Catch ex As Exception

                    End Try
                    Try
                        TxtSub2.Text = f.FilmSubs2
                    Catch ex As Exception

                    End Try
                    Try
                        TxtTime.Text = f.Time
                    Catch ex As Exception

                    End Try
                    Try
                        TxtGenre.Text = f.Genre
                    Catch ex As Exception

                    End Try
                    Try
                        TxtGenericGenre.Text = f.GenericGenre
                    Catch ex As Exception

                    End Try
                    Try
                        TxtUsBox.Text = f.BoxOffice
                    Catch ex As Exception

                    End Try
                    Try
                        TxtRating.Text = f.Gold
                    Catch ex As Exception

                    End Try
                    Try
                        CmbCritics.Text = f.Critics
                    Catch ex As Exception

                    End Try
                    Try
                        CmbUsers.Text = f.Users
                    Catch ex As Exception

                    End Try
                    Try
                        TxtCountry.Text = f.Country
                    Catch ex As Exception

                    End Try
                    Try
                        TxtYear.Text = f.FilmYear
                    Catch ex As Exception

                    End Try
                    Try
                        TxtQuote.Text = f.Quotes
                    Catch ex As Exception
                        TxtQuote.Text = String.Empty
                    End Try
                    Try
                        TxtComments.Text = f.Comments
                    Catch ex As Exception
                        TxtComments.Text = String.Empty
                    End Try
                Else
                    ' As in the other branch, a missing row still sets the header alone.
                    LblHeader.Text = FilmName.Replace("&", "And")
                End If
            End If
        Catch ex As Exception
            ' The message is titled with the form's caption. The form is then closed from inside
            ' its own Load handler, so it does not stay open half filled.
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.Close()
        End Try

    End Sub

#End Region

End Class
