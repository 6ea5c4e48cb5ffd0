''' <summary>
''' Shows the soundtrack list for the film named in FilmName. The track string comes from one of
''' three data tables, chosen by the first true Main.State flag. Load splits that string into list
''' entries and, in the "@" format, stores each entry's link in Links at the same index as its list
''' item, so a double-click plays the matching link. A right-click copies the selected entry's text
''' to the clipboard. FilmName must be set before Load, and an empty track string or any load
''' failure closes the form.
''' </summary>
Public Class SoundTrack

#Region "Global Variables Declaration"
    ''' <summary>
    ''' The caller must assign this before the form loads, because it is the key passed to each
    ''' FindByFilmName lookup.
    ''' </summary>
    Public FilmName As String
#End Region

#Region "Local Variables Declaration"

    ''' <summary>
    ''' Runs parallel to ListBox1.Items: index i holds item i's link, or an empty string. It is
    ''' filled only in the "@" format.
    ''' </summary>
    Dim Links As New List(Of String)

#End Region

#Region "Form Closing Event"
    Private Sub SoundTrack_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Try
            ' Errors are swallowed, so closing goes ahead even if playback cannot be stopped.
            Links.Clear()
            Wmp.Ctlcontrols.stop()
            Me.Dispose()
        Catch
        End Try
    End Sub
#End Region

#Region "Form Load Event"

    Private Sub SoundTrack_Load(sender As Object, e As EventArgs) Handles Me.Load
        Try
            Dim Track As String = String.Empty
            Dim Show As Boolean = False

            Colors.Instance().LoadSoundTrackColors()

            ListBox1.Items.Clear()
            Wmp.Width = ListBox1.Width
            Wmp.Left = ListBox1.Left

            Dim row As Object = Nothing
            ' If no flag is true, Track stays empty and the form closes.
            If Main.State(0) Then
                row = CType(row, TalriRenData.FilmsTableRow)
                row = Statics.TalriRenDB.FilmsTable.FindByFilmName(FilmName)
                If row IsNot Nothing Then
                    Track = CType(row, TalriRenData.FilmsTableRow).Tracks
                End If
            ElseIf Main.State(1) Then
                row = CType(row, TalriRenData.ViewedRow)
                row = Statics.TalriRenDB.Viewed.FindByFilmName(FilmName)
                If row IsNot Nothing Then
                    Track = CType(row, TalriRenData.ViewedRow).Tracks
                End If
            ElseIf Main.State(2) Then
                row = CType(row, TalriRenData.FavouritsRow)
                row = Statics.TalriRenDB.Favourits.FindByFilmName(FilmName)
                If row IsNot Nothing Then
                    Track = CType(row, TalriRenData.FavouritsRow).Tracks
                End If
            End If

            If Not String.IsNullOrEmpty(Track) Then
                ' For example, "Song A|url1@Song B" gives items "Song A" and "Song B" with links
                ' "url1" and "". Show becomes true because one link is non-empty.
                If Track.Contains("@") Then
                    Dim lines As String() = Track.Split("@"c)
                    LblMovie.Text = FilmName & " - SoundTrack"
                    Dim arr As String()
                    For Each trackLine As String In lines
                        Try
                            arr = trackLine.Split("|"c)
                            ListBox1.Items.Add(arr(0))
                            ' An entry is added even when there is no link, which keeps Links
                            ' aligned with the list indices.
                            Links.Add(If(arr.Length > 1, arr(1), String.Empty))
                            If arr.Length > 1 AndAlso Not String.IsNullOrEmpty(arr(1)) Then
                                Show = True
                            End If
                        Catch ex As Exception
                        End Try
                    Next
                    If Show Then
                        Wmp.Visible = True
                        Msg.Visible = True
                    Else
                        Wmp.Visible = False
                        Msg.Visible = False
                    End If
                Else
                    ' Without "@", the string is a plain "|"-separated list of titles. Links stays
                    ' empty, so a double-click plays nothing.
                    FilmName = FilmName.Replace("&", "And")
                    LblMovie.Text = FilmName & " - SoundTrack"
                    Dim lines As String() = Track.Split("|"c)
                    For Each trackLine As String In lines
                        ListBox1.Items.Add(trackLine)
                    Next
                    Wmp.Visible = False
                    Msg.Visible = False
                End If
            Else
                ListBox1.Items.Clear()
                Me.Close()
            End If
        Catch ex As Exception
            ListBox1.Items.Clear()
            Me.Close()
        End Try

    End Sub

#End Region

#Region "ListBox Mouse Double Click Event"

    Private Sub ListBox1_MouseDoubleClick(sender As Object, e As MouseEventArgs) Handles ListBox1.MouseDoubleClick
        Try
            ' With no selection, SelectedIndex is -1. With an empty Links list, no index is valid.
            ' Either way the exception is swallowed.
            Wmp.URL = Links.Item(ListBox1.SelectedIndex)
            Wmp.Ctlcontrols.play()
        Catch
        End Try
    End Sub

#End Region

#Region "Listbox MouseDown Event"

    Private Sub ListBox1_MouseDown(sender As Object, e As MouseEventArgs) Handles ListBox1.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Right Then
            Try
                Dim LaChaine As String = ListBox1.SelectedItem.ToString
                ' This strips everything through the first "." plus one more character, so "3.
                ' Title" becomes "Title". When "." is the last character, Substring throws and
                ' nothing is copied.
                If LaChaine.IndexOf(".") >= 0 Then
                    LaChaine = LaChaine.Substring(LaChaine.IndexOf(".") + 2, LaChaine.Length - (LaChaine.IndexOf(".") + 2))
                End If
                My.Computer.Clipboard.SetText(LaChaine)
            Catch ex As Exception
            End Try
        End If
    End Sub

#End Region

End Class
