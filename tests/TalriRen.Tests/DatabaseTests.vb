''' <summary>
''' Saves and loads film rows through ViewHelper and fills them through WriteToXml, all on the
''' shared Statics.TalriRenDB tables. Each test clears FilmsTable first, so rows from earlier tests
''' can't clash with or answer its lookups.
''' </summary>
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
            ' Clearing between save and load means the row found afterwards can only have come
            ' from the file.
            films.Clear()
            h.LoadEncoded(file, films)
        End Using

        Dim back As TalriRenData.FilmsTableRow = films.FindByFilmName("Harbour Lights")
        Assert.NotNull(back)
        Assert.Equal("2004", back.FilmYear)
        Assert.Equal("Drama", back.Genre)
        ' The film's name must not appear as plain text in the saved file.
        Assert.DoesNotContain("Harbour Lights", IO.File.ReadAllText(file))
    End Sub

    ''' <summary>
    ''' The recommendation texts fill RecTxt1 to RecTxt5 whether there are fewer or more of them than
    ''' five, and no column after them is written.
    ''' </summary>
    <Fact>
    Public Sub RecommendationTextsAreKeptWhateverTheirCount()
        TalriRen.My.Settings.GraphicsPath = TestFolders.NewFolder()
        Statics.TalriRenDB.FilmsTable.Clear()
        Dim pictures As New ArrayList From {"a", "b", "c", "d", "e"}
        Using h As New ViewHelper
            ' Two texts, fewer than five: RecTxt1 gets "Salt Road".
            h.WriteToXml("Harbour Lights", "", "", "", "", "", "Drama", "7", "Plot.", pictures, New ArrayList From {"Salt Road", "Cinder Lane"}, "7", Nothing, "", "", "", "", "", "", "", "", "", "2004", "", Nothing, "", "", "", "", "", "", "", "")
            ' Seven texts: "1" to "5" fill RecTxt1 to RecTxt5, and "6" and "7" are dropped.
            h.WriteToXml("Lantern Bay", "", "", "", "", "", "Drama", "7", "Plot.", pictures, New ArrayList From {"1", "2", "3", "4", "5", "6", "7"}, "7", Nothing, "", "", "", "", "", "", "", "", "", "2004", "", Nothing, "", "", "", "", "", "", "", "")
        End Using
        Assert.Equal("Salt Road", Statics.TalriRenDB.FilmsTable.FindByFilmName("Harbour Lights").RecTxt1)
        Assert.Equal("5", Statics.TalriRenDB.FilmsTable.FindByFilmName("Lantern Bay").RecTxt5)
        ' An empty TrailerLink shows the extra texts went into no column after RecTxt5.
        Assert.Equal(String.Empty, Statics.TalriRenDB.FilmsTable.FindByFilmName("Lantern Bay").TrailerLink)
    End Sub

End Class
