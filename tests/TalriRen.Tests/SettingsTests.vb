Public Class SettingsTests
    Inherits MadeUpCollectionTests

    ''' <summary>
    ''' Save keeps every changed value in My.Settings, colours the main window, and a new Settings
    ''' dialog shows the saved values again.
    ''' </summary>
    <Fact>
    Public Sub SavedSettingsAreReadBack()
        Dim form As Main = MadeUpCollection.ListTwoFilms()
        Dim dialog As Settings = AppForms.Forms.Settings
        dialog.Show()
        dialog.TopRatingNum.Value = 8
        dialog.ChkDefaultPlayer.Checked = False
        dialog.ChkCommandLine.Checked = True
        dialog.TxtCommandLine.Text = "/opt/films/player.exe $f1 $s1"
        dialog.LblAllBackgrounds.BackColor = Color.FromArgb(10, 20, 30)
        dialog.ButSave.PerformClick()

        TalriRen.My.Settings.Reload()
        Assert.Equal(8, TalriRen.My.Settings.TopRated)
        Assert.True(TalriRen.My.Settings.UseCommandLine)
        Assert.False(TalriRen.My.Settings.DefaultPlayer)
        Assert.Equal("/opt/films/player.exe $f1 $s1", TalriRen.My.Settings.CommandLine)
        Assert.Equal("10,20,30", TalriRen.My.Settings.AllBackGrounds)
        Assert.Equal(Color.FromArgb(10, 20, 30).ToArgb(), form.ButSearch.ForeColor.ToArgb())

        AppForms.Forms.Settings = Nothing
        Dim again As Settings = AppForms.Forms.Settings
        again.Show()
        Try
            Assert.Equal(8D, again.TopRatingNum.Value)
            Assert.True(again.ChkCommandLine.Checked)
            Assert.Equal("/opt/films/player.exe $f1 $s1", again.TxtCommandLine.Text)
            Assert.Equal(Color.FromArgb(10, 20, 30).ToArgb(), again.LblAllBackgrounds.BackColor.ToArgb())
        Finally
            again.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Defaults gives the captions and the two gradient ends each their own colour, for the
    ''' windows as well as the dialog.
    ''' </summary>
    <Fact>
    Public Sub DefaultsGiveEachColourItsOwn()
        MadeUpCollection.ListTwoFilms()
        Dim dialog As Settings = AppForms.Forms.Settings
        dialog.Show()
        Try
            Raise(dialog.ButDefaults, "OnClick", EventArgs.Empty)
            Assert.Equal({Color.FromArgb(255, 218, 185), Color.FromArgb(105, 105, 105), Color.FromArgb(192, 192, 192)},
                         {Colors.Instance.Captions, Colors.Instance.LeftGradient, Colors.Instance.RightGradiant})
        Finally
            dialog.Close()
            AppForms.Forms.Settings = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' A changed genre type asks Main to rebuild the list once the dialog is closed.
    ''' </summary>
    <Fact>
    Public Sub ChangedGenreTypeAsksForANewList()
        Dim form As Main = MadeUpCollection.ListTwoFilms()
        Dim dialog As Settings = AppForms.Forms.Settings
        dialog.Show()
        Assert.False(form.DoViewAll)
        If dialog.RadSpecific.Checked Then dialog.RadGeneral.Checked = True Else dialog.RadSpecific.Checked = True
        dialog.ButSave.PerformClick()
        Assert.True(form.DoViewAll)
        form.DoViewAll = False
    End Sub

    ''' <summary>
    ''' The first-run wizard's save, on a fresh profile, keeps the settings it does not set at their
    ''' shipped values.
    ''' </summary>
    <Fact>
    Public Sub WizardSaveKeepsShippedValues()
        For Each config As String In Directory.GetFiles(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData), "user.config", SearchOption.AllDirectories)
            If config.Contains("TalriRen.Tests") Then File.Delete(config)
        Next
        TalriRen.My.Settings.Reload()

        AppForms.Forms.Settings.ButSave_Click(AppForms.Forms.Directories, Nothing)

        TalriRen.My.Settings.Reload()
        Assert.Equal("http://127.0.0.1:8481/", TalriRen.My.Settings.NodeServer)
        Assert.True(TalriRen.My.Settings.KeepInfo)
    End Sub

End Class
