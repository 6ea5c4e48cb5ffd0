Public Class SoundTrackTests
    Inherits MadeUpCollectionTests

    ''' <summary>
    ''' The soundtrack dialog lists the selected film's tracks and shows the player when a track
    ''' has a link.
    ''' </summary>
    <Fact>
    Public Sub ListsTheFilmsTracks()
        MadeUpCollection.ListTwoFilms()
        Dim dialog As SoundTrack = AppForms.Forms.SoundTrack
        dialog.FilmName = "Harbour Lights"
        dialog.Show()
        Try
            Assert.Equal({"Sea Song", "Quay Waltz", "Last Light"}, dialog.ListBox1.Items.Cast(Of String)().ToArray())
            Assert.True(dialog.Wmp.Visible)
        Finally
            dialog.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Track names without links are listed and nothing can be played.
    ''' </summary>
    <Fact>
    Public Sub NamesWithoutLinksHideThePlayer()
        MadeUpCollection.ListTwoFilms()
        Dim dialog As SoundTrack = AppForms.Forms.SoundTrack
        dialog.FilmName = "Lantern Bay"
        dialog.Show()
        Try
            Assert.Equal({"Fog Horn", "Night Tide"}, dialog.ListBox1.Items.Cast(Of String)().ToArray())
            Assert.False(dialog.Wmp.Visible)
        Finally
            dialog.Close()
        End Try
    End Sub

    ''' <summary>
    ''' A track stored without a link keeps the next track's link with that track.
    ''' </summary>
    <Fact>
    Public Sub ANameOnlyTrackKeepsTheLinksOfTheTracksAfterIt()
        MadeUpCollection.ListTwoFilms()
        Statics.TalriRenDB.FilmsTable.FindByFilmName("Harbour Lights").Tracks = "Sea Song@Quay Waltz|http://127.0.0.1/quay.mp3"
        Dim dialog As SoundTrack = AppForms.Forms.SoundTrack
        dialog.FilmName = "Harbour Lights"
        dialog.Show()
        Try
            dialog.ListBox1.SelectedIndex = 1
            Raise(dialog.ListBox1, "OnMouseDoubleClick", New MouseEventArgs(MouseButtons.Left, 2, 0, 0, 0))
            Assert.Equal("http://127.0.0.1/quay.mp3", dialog.Wmp.URL)
        Finally
            dialog.Close()
        End Try
    End Sub

End Class
