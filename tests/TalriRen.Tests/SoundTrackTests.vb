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

End Class
