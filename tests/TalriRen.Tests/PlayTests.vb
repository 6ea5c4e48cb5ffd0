Public Class PlayTests
    Inherits MadeUpCollectionTests

    ''' <summary>
    ''' Sets the command line to the player stand-in beside the tests, clicks Play on the film and
    ''' returns what the player was asked to play.
    ''' </summary>
    Private Shared Function Play(ByVal film As String) As String
        Dim form As Main = MadeUpCollection.ListTwoFilms()
        Dim player As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "player.exe")
        Dim record As String = Path.ChangeExtension(player, "log")
        File.Delete(record)
        TalriRen.My.Settings.DefaultPlayer = False
        TalriRen.My.Settings.UseCommandLine = True
        TalriRen.My.Settings.CommandLine = player & " $f1 $f2 $s1 $s2"
        form.FilmView.SelectedNode = form.FilmView.Nodes.Cast(Of TreeNode)().First(Function(n) n.Text = film)
        form.TSPlayFilm.PerformClick()
        Dim waited As Integer = 0
        While Not File.Exists(record) AndAlso waited < 20000
            Threading.Thread.Sleep(200)
            waited += 200
        End While
        Return File.ReadAllText(record).TrimEnd()
    End Function

    <Fact>
    Public Sub OneFileGoesToThePlayer()
        Dim asked As String = Play("Lantern Bay")
        Assert.Equal("""" & Path.Combine(TalriRen.My.Settings.GraphicsPath, "Lantern Bay.mkv") & """", asked)
    End Sub

    ''' <summary>
    ''' Two discs play in disc order, each with the subtitle marked for it.
    ''' </summary>
    <Fact>
    Public Sub TwoDiscsGoWithTheirSubtitles()
        Dim asked As String = Play("Harbour Lights")
        Dim folder As String = TalriRen.My.Settings.GraphicsPath
        Assert.Equal(String.Join(" ", {"cd1.avi", "cd2.avi", "cd1.srt", "cd2.srt"}.Select(Function(f) """" & Path.Combine(folder, "Harbour Lights " & f) & """")), asked)
    End Sub

    ''' <summary>
    ''' Trailer sizes the film's trailer page to the browser box, whatever size the page had, and
    ''' again on a second look.
    ''' </summary>
    <Fact>
    Public Sub TheTrailerPageTakesTheBrowsersSize()
        Dim form As Main = MadeUpCollection.ListTwoFilms()
        Dim page As String = Path.Combine(TalriRen.My.Settings.GraphicsPath, "Lantern Bay.html")
        File.WriteAllText(page, "<html><body><embed src=""http://127.0.0.1/bay.swf"" width=""1280"" height=""720""></body></html>")
        Statics.TalriRenDB.FilmsTable.FindByFilmName("Lantern Bay").TrailerLink = page
        form.FilmView.SelectedNode = form.FilmView.Nodes.Cast(Of TreeNode)().First(Function(n) n.Text = "Lantern Bay")
        form.TSTrailer.PerformClick()
        form.TSTrailer.PerformClick()
        Assert.Contains($"width=""{form.Web.Width}"" height=""{form.Web.Height}""", File.ReadAllText(page))
    End Sub

End Class
