''' <summary>
''' Builds and posts a short message about the film selected in Main.FilmView. State must be set
''' before the form loads. "All" reads the film from FilmsTable and "Viewed" reads it from Viewed;
''' any other value leaves only the "Just watched : " prefix. The film's name, genre, rating and
''' link are appended to that prefix. The counter shows how many of 140 characters remain. On click
''' the form either opens the Twitter authorization form or hands the text to Twitter.Tweet and
''' closes.
''' </summary>
Public Class Tweet

    Dim f As New Film
    Private TweetTxt As String = String.Empty
    Public State As String

    Private Sub Tweet_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        TxtTweet.Text = "Just watched : "

        ' The early Return keeps the code below from reading Text on a Nothing node.
        If Main.FilmView.SelectedNode Is Nothing Then
            Me.Close()
            Return
        End If

        If State = "All" Then
            Dim row As TalriRenData.FilmsTableRow = Nothing
            ' The node's text is the lookup key; when nothing matches, row stays Nothing and the
            ' box keeps just the prefix.
            row = Statics.TalriRenDB.FilmsTable.FindByFilmName(Main.FilmView.SelectedNode.Text)
            TweetTxt = TxtTweet.Text
            If Not row Is Nothing Then
                f.FilmName = row.FilmName
                TweetTxt += f.FilmName
                f.Genre = row.Genre
                TweetTxt += ", [Genre] " & f.Genre
                f.Gold = row.Gold
                ' With Gold equal to 4 this appends ", [Rating] 4 Stars , ".
                TweetTxt += ", [Rating] " & f.Gold.ToString & " Stars , "
                f.ImdbPath = row.ImdbLink

                TweetTxt += vbCrLf & f.ImdbPath

                TxtTweet.Text = TweetTxt

            End If
            ' The prefix alone is 15 characters, so the counter starts at 125 and drops as film
            ' details are added.
            TxtCount.Text = (140 - TxtTweet.Text.Length).ToString

            ' Return keeps the Viewed branch from also running.
            Return
        End If

        If State = "Viewed" Then

            Dim row As TalriRenData.ViewedRow = Nothing
            row = Statics.TalriRenDB.Viewed.FindByFilmName(Main.FilmView.SelectedNode.Text)
            TweetTxt = TxtTweet.Text
            If Not row Is Nothing Then
                f.FilmName = row.FilmName
                TweetTxt += f.FilmName
                f.Genre = row.Genre
                TweetTxt += ", [Genre] " & f.Genre
                f.Gold = row.Gold
                TweetTxt += ", [Rating] " & f.Gold.ToString & " Stars , "
                f.ImdbPath = row.ImdbLink
                TweetTxt += vbCrLf & f.ImdbPath

                TxtTweet.Text = TweetTxt
            End If
            TxtCount.Text = (140 - TxtTweet.Text.Length).ToString
        End If

    End Sub

    Private Sub TxtTweet_TextChanged(sender As Object, e As EventArgs) Handles TxtTweet.TextChanged
        ' The counter goes negative once the text passes 140 characters.
        TxtCount.Text = (140 - TxtTweet.Text.Length).ToString
    End Sub

    Private Sub ButTweet_Click(sender As Object, e As EventArgs) Handles ButTweet.Click

        ' Twitter.Tweet pumps window messages while it waits, so the button is disabled to stop a
        ' second click from starting another post.
        ButTweet.Enabled = False
        Cursor = Cursors.WaitCursor
        LblTweet.Visible = True

        If String.IsNullOrEmpty(My.Settings.AccessToken) Then
            ' The authorization form opens modeless and nothing is posted, so the user has to
            ' click again once a token is saved.
            Twitter.Show(Me)
        Else
            ' The suffix is 14 characters, so it is added only when the text is 126 characters or
            ' fewer.
            If TxtTweet.Text.Length + "  By TalriRen™".Length <= 140 Then
                TxtTweet.Text += "  By TalriRen™"
                Twitter.Tweet(TxtTweet.Text)
                ButTweet.Enabled = True
                LblTweet.Visible = False
                Cursor = Cursors.Default
                Me.Close()
            Else
                ' Text too long for the suffix is posted unchanged.
                Twitter.Tweet(TxtTweet.Text)
                ButTweet.Enabled = True
                LblTweet.Visible = False
                Cursor = Cursors.Default
                Me.Close()
            End If
        End If

        ButTweet.Enabled = True
        LblTweet.Visible = False
        Cursor = Cursors.Default
    End Sub

End Class
