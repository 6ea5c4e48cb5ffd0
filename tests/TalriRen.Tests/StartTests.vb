''' <summary>
''' Each test writes database files into a fresh folder, saves the GraphicsPath setting pointing at
''' it, then shows the main window, whose load fills the shared Statics.TalriRenDB from those files.
''' The tests then check the shared tables, the trial state and the backup file on disk. The
''' settings are saved before the window is shown because its load reads them back.
''' </summary>
Public Class StartTests

    ''' <summary>
    ''' Main_Load reads the databases from the GraphicsPath setting and runs the licence check,
    ''' which puts a trial copy in trial mode.
    ''' </summary>
    <Fact>
    Public Sub MainLoadReadsTheDatabasesAndStartsInTrial()
        Dim folder As String = TestFolders.NewFolder()
        Using h As New ViewHelper
            Dim films As New TalriRenData
            Dim film As TalriRenData.FilmsTableRow = films.FilmsTable.NewFilmsTableRow()
            film.FilmName = "Lantern Bay"
            films.FilmsTable.AddFilmsTableRow(film)
            ' Films go to TalriRen.db and actors to Actors.db, the two files the load must read.
            h.SaveEncoded(Path.Combine(folder, "TalriRen.db"), films.FilmsTable)
            Dim actor As TalriRenData.ActorsRow = films.Actors.NewActorsRow()
            actor.ActorName = "Ada Quill"
            films.Actors.AddActorsRow(actor)
            h.SaveEncoded(Path.Combine(folder, "Actors.db"), films.Actors)
        End Using
        TalriRen.My.Settings.GraphicsPath = folder
        TalriRen.My.Settings.FirstTime = False
        TalriRen.My.Settings.Save()

        Dim form As Main = AppForms.Forms.Main
        form.Show()

        Assert.NotNull(Statics.TalriRenDB.FilmsTable.FindByFilmName("Lantern Bay"))
        Assert.NotNull(Statics.TalriRenDB.Actors.FindByActorName("Ada Quill"))
        Assert.True(form.IsTrial)
        ' A trial copy is expected to have the report menu item disabled.
        Assert.False(form.TSReport.Enabled)
        Assert.True(File.Exists(Path.Combine(folder, "TalriRen.db.backup")))
    End Sub

    ''' <summary>
    ''' A damaged TalriRen.db leaves its backup as it was and the other databases still load.
    ''' </summary>
    <Fact>
    Public Sub ADamagedFilmDatabaseKeepsTheBackupAndTheOtherFiles()
        Dim folder As String = TestFolders.NewFolder()
        ' Unreadable film data, with a backup whose text is compared after loading.
        File.WriteAllText(Path.Combine(folder, "TalriRen.db"), "damaged")
        File.WriteAllText(Path.Combine(folder, "TalriRen.db.backup"), "good copy")
        Using h As New ViewHelper
            Dim films As New TalriRenData
            Dim actor As TalriRenData.ActorsRow = films.Actors.NewActorsRow()
            actor.ActorName = "Ada Quill"
            films.Actors.AddActorsRow(actor)
            h.SaveEncoded(Path.Combine(folder, "Actors.db"), films.Actors)
        End Using
        ' Cleared first, so finding the actor later proves it came from this folder's Actors.db.
        Statics.TalriRenDB.Actors.Clear()
        TalriRen.My.Settings.GraphicsPath = folder
        TalriRen.My.Settings.FirstTime = False
        TalriRen.My.Settings.Save()

        ' Reset before showing and again in Finally, so this test gets its own Main and leaves
        ' none behind.
        AppForms.Forms.Main = Nothing
        Try
            AppForms.Forms.Main.Show()
            Assert.NotNull(Statics.TalriRenDB.Actors.FindByActorName("Ada Quill"))
            Assert.Equal("good copy", File.ReadAllText(Path.Combine(folder, "TalriRen.db.backup")))
        Finally
            AppForms.Forms.Main = Nothing
        End Try
    End Sub

End Class
