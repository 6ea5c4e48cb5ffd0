Public Class DatabaseTests

    <Fact>
    Public Sub FilmRowSavedEncodedLoadsBackIntoTheSharedDatabase()
        Dim file As String = Path.Combine(TestFolders.NewFolder(), "TalriRen.db")
        Dim films As TalriRenData.FilmsTableDataTable = Statics.TalriRenDB.FilmsTable
        films.Clear()
        Dim row As TalriRenData.FilmsTableRow = films.NewFilmsTableRow()
        row.FilmName = "Harbour Lights"
        row.FilmYear = "2004"
        row.Genre = "Drama"
        films.AddFilmsTableRow(row)

        Using h As New ViewHelper
            h.SaveEncoded(file, films)
            films.Clear()
            h.LoadEncoded(file, films)
        End Using

        Dim back As TalriRenData.FilmsTableRow = films.FindByFilmName("Harbour Lights")
        Assert.NotNull(back)
        Assert.Equal("2004", back.FilmYear)
        Assert.Equal("Drama", back.Genre)
        Assert.DoesNotContain("Harbour Lights", IO.File.ReadAllText(file))
    End Sub

End Class
