' Shows one selected film in a share form and posts it to the user's Facebook feed. On load it
' resets the form and runs a login dialog to get an access token. It then looks up the film named
' by the main tree's selected node, in either the all-films table or the viewed table depending on
' State. Each value is shown in a label and also stored in the shared Film object f. The share
' button later reads f and the saved token to build and send the feed post, so Load must have run
' first.
Imports Facebook
Imports System.IO

Public Class Share

    ''' <summary>
    ''' Chooses the source table: "All" reads FilmsTable, "Viewed" reads Viewed, and any other value
    ''' leaves the labels unfilled. Load reads it, so set it before the form is shown.
    ''' </summary>
    Public State As String
    Private Const AppId As String = "YOUR_FACEBOOK_APP_ID"
    Private _Utils As Utils = Utils.GetSingleton
    ''' <summary>
    ''' Collects the post fields during Load; ButShare_Click reads them to build the post.
    ''' </summary>
    Private f As New Film
    ''' <summary>
    ''' Stays empty unless the login returns a token, and an empty token makes Load close the form.
    ''' </summary>
    Private _accessToken As String = String.Empty

    Private Sub Share_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try

            ' Resetting before the login dialog means the default picture and placeholder text are
            ' in place even if the rest of loading fails.
            CleanUp()
            'Call new authentication dialog
            Dim LoginDialog = New FirstFacebookApplication.FacebookLoginDialog(AppId, "user_friends") With {
                .StartPosition = FormStartPosition.CenterParent
            }
            'should look like a dialog
            LoginDialog.ShowDialog()
            'grab result
            Dim result = LoginDialog.FacebookOAuthResult
            _accessToken = result.AccessToken

            ' Without a selected film or a token there is nothing to share, so the form closes.
            If Main.FilmView.SelectedNode IsNot Nothing AndAlso Not String.IsNullOrEmpty(_accessToken) Then

                If State = "All" Then

                    Dim drFilm As TalriRenData.FilmsTableRow = Nothing
                    drFilm = TalriRenDB.FilmsTable.FindByFilmName(Main.FilmView.SelectedNode.Text)
                    If drFilm IsNot Nothing Then

                        Try
                            ' The poster is expected at GraphicsPath\Graphics\<name>\<name>.jpg.
                            ' Reading the bytes into a memory stream means the image does not keep
                            ' the file open, and a missing or unreadable file falls back to the
                            ' default picture.
                            Dim posterFilm = File.ReadAllBytes(My.Settings.GraphicsPath & "\Graphics\" & Main.FilmView.SelectedNode.Text & "\" & Main.FilmView.SelectedNode.Text & ".jpg")
                            Dim poster As New IO.MemoryStream(posterFilm)
                            PicFilm.Image = Image.FromStream(poster)
                        Catch ex As Exception
                            PicFilm.Image = My.Resources.niet
                        End Try

                        ' In the Label's text "&" is doubled so the Label shows it instead of
                        ' treating it as a mnemonic prefix; the post keeps the name as it is.
                        f.FilmName = drFilm.FilmName & " (" & drFilm.FilmYear & ")"
                        LblFilmName.Text = drFilm.FilmName.Replace("&", "&&") & " (" & drFilm.FilmYear & ")"
                        f.Pic = drFilm.PicturePath
                        f.Genre = "Genre : " & drFilm.Genre
                        LblGenre.Text = f.Genre
                        f.Director = "Director : " & drFilm.Director
                        LblDirector.Text = f.Director
                        f.ImdbPath = drFilm.ImdbLink

                        Try
                            Dim strCast() As String = _Utils.GetCastNames(drFilm.Cast)
                            ' Only the first three names are used, with line breaks removed. If
                            ' fewer than three come back, the indexing throws, the empty catch
                            ' skips it, and both the cast label and f.Cast stay unset.
                            f.Cast = "Cast : " & strCast(0).Replace(vbNewLine, "").Replace(vbLf, "") & ", " & strCast(1).Replace(vbNewLine, "").Replace(vbLf, "") & ", " & strCast(2).Replace(vbNewLine, "").Replace(vbLf, "")
                            LblCast.Text = f.Cast
                        Catch ex As Exception
                        End Try

                        Dim Sterren As String = String.Empty
                        Dim Sterren2 As String = String.Empty

                        ' Builds two star strings from Gold. For "7", Sterren becomes seven ★
                        ' followed by three ☆, and Sterren2 becomes "* " repeated seven times, so
                        ' the label reads "* * * * * * *  7/10". A value above 10 makes the second
                        ' loop run zero times. A non-numeric value throws in CInt and leaves both
                        ' strings empty.
                        If Not String.IsNullOrEmpty(drFilm.Gold) Then
                            Try
                                For i As Integer = 0 To CInt(drFilm.Gold) - 1
                                    Sterren += "★"
                                    Sterren2 += "* "
                                Next
                                For a As Integer = 0 To 10 - CInt(drFilm.Gold) - 1
                                    Sterren += "☆"
                                Next
                            Catch ex As Exception
                            End Try
                        End If
                        f.Gold = drFilm.Gold
                        LblRating.Text = Sterren2 & " " & f.Gold.ToString & "/10"
                        f.UserRating = Sterren & " " & f.Gold.ToString & "/10"
                    End If

                ElseIf State = "Viewed" Then

                    ' Same steps as the "All" branch, but reading the Viewed table instead.
                    Dim drFilm As TalriRenData.ViewedRow = Nothing
                    drFilm = TalriRenDB.Viewed.FindByFilmName(Main.FilmView.SelectedNode.Text)
                    If drFilm IsNot Nothing Then
                        Try
                            Dim posterFilm = File.ReadAllBytes(My.Settings.GraphicsPath & "\Graphics\" & Main.FilmView.SelectedNode.Text & "\" & Main.FilmView.SelectedNode.Text & ".jpg")
                            Dim poster As New IO.MemoryStream(posterFilm)
                            PicFilm.Image = Image.FromStream(poster)
                        Catch ex As Exception
                            PicFilm.Image = My.Resources.niet
                        End Try
                        f.FilmName = drFilm.FilmName & " (" & drFilm.FilmYear & ")"
                        LblFilmName.Text = drFilm.FilmName.Replace("&", "&&") & " (" & drFilm.FilmYear & ")"
                        f.Pic = drFilm.PicturePath
                        f.Genre = "Genre : " & drFilm.Genre
                        LblGenre.Text = f.Genre
                        f.Director = "Director : " & drFilm.Director
                        LblDirector.Text = f.Director
                        f.ImdbPath = drFilm.ImdbLink

                        Try
                            Dim strCast() As String = _Utils.GetCastNames(drFilm.Cast)
                            f.Cast = "Cast : " & strCast(0).Replace(vbNewLine, "").Replace(vbLf, "") & ", " & strCast(1).Replace(vbNewLine, "").Replace(vbLf, "") & ", " & strCast(2).Replace(vbNewLine, "").Replace(vbLf, "")
                            LblCast.Text = f.Cast
                        Catch ex As Exception
                        End Try

                        Dim Sterren As String = String.Empty
                        Dim Sterren2 As String = String.Empty

                        If Not String.IsNullOrEmpty(drFilm.Gold) Then
                            Try
                                For i As Integer = 0 To CInt(drFilm.Gold) - 1
                                    Sterren += "★"
                                    Sterren2 += "* "
                                Next
                                For a As Integer = 0 To 10 - CInt(drFilm.Gold) - 1
                                    Sterren += "☆"
                                Next
                            Catch ex As Exception
                            End Try
                        End If
                        f.Gold = drFilm.Gold
                        LblRating.Text = Sterren2 & " " & f.Gold.ToString & "/10"
                        f.UserRating = Sterren & " " & f.Gold.ToString & "/10"
                    End If
                End If
            Else
                Me.Close()
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub ButShare_Click(sender As System.Object, e As System.EventArgs) Handles ButShare.Click
        Try
            ' The button is disabled and a wait cursor is shown while the blocking post runs. Both
            ' are restored on success and on failure, and the form closes either way.
            ButShare.Enabled = False
            Cursor = Cursors.WaitCursor
            Dim client = New FacebookClient(_accessToken)
            Dim args = New Dictionary(Of String, Object)
            args("name") = f.FilmName
            args("message") = Me.TxtShare.Text
            args("caption") = f.UserRating
            ' The genre, director and cast lines are joined with an HTML center tag pair between
            ' each.
            args("description") = f.Genre & " <center></center>" & f.Director & " <center></center>" & f.Cast
            args("picture") = f.Pic
            args("link") = f.ImdbPath
            ' actions is passed as a JSON text string, not as a nested dictionary.
            args("actions") = "{""name"":""Get TalriRen"", ""link"":""http://www.movies.example/""}"
            ' Posts to the signed-in user's own feed, using the token saved in Load.
            client.Post("/me/feed", args)
            ButShare.Enabled = True
            Cursor = Cursors.Default
            Me.Close()
        Catch ex As Exception
            ButShare.Enabled = True
            Cursor = Cursors.Default
            MsgBox("Failed To Share Movie", MsgBoxStyle.Critical)
            Me.Close()
        End Try
    End Sub

#Region "Form Functions"

    ''' <summary>
    ''' Restores the default picture and the placeholder message that TxtShare_KeyDown compares
    ''' against.
    ''' </summary>
    Private Sub CleanUp()
        PicFilm.Image = My.Resources.niet
        TxtShare.Text = "I saw this movie and i would like to recommend it..."
    End Sub

#End Region

    Private Sub TxtShare_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles TxtShare.KeyDown
        ' KeyDown fires before the key's character is inserted. Clearing the placeholder here lets
        ' the first typed character land in an empty box, shown in regular black text.
        If TxtShare.Text = "I saw this movie and i would like to recommend it..." Then
            TxtShare.Text = String.Empty
            TxtShare.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular)
            TxtShare.ForeColor = System.Drawing.Color.Black
        Else
            ' Backspace on the last remaining character brings the placeholder back in gray
            ' italics.
            If TxtShare.Text.Length = 1 AndAlso e.KeyCode = Keys.Back Then
                TxtShare.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Italic)
                TxtShare.ForeColor = System.Drawing.Color.Gray
                TxtShare.Text = "I saw this movie and i would like to recommend it..."
            End If
        End If
    End Sub

End Class
