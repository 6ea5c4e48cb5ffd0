''' <summary>
''' Checks the trial licence through modActiveLockVb2008: loading it fills the Register form's days
''' and status, and installation codes depend on the user name. The second test rewrites the trial
''' file with a start 31 days back, then puts back its earlier text in Finally so that later tests
''' see the same trial.
''' </summary>
Public Class LicenceTests

    <Fact>
    Public Sub TrialRunsAndEveryKeyIsRefused()
        Assert.True(modActiveLockVb2008.LoadLicenceState())
        Assert.True(AppForms.Forms.Main.IsTrial)
        Assert.True(CInt(AppForms.Forms.Register.LblDays.Text) > 0)
        Assert.DoesNotContain("Registered", AppForms.Forms.Register.TxtLicenseStatus.Text)
        Dim code As String = modActiveLockVb2008.GetTheInstallationCode("Ada")
        Assert.Equal(code, modActiveLockVb2008.GetTheInstallationCode("Ada"))
        Assert.NotEqual(code, modActiveLockVb2008.GetTheInstallationCode("Bo"))
        Assert.False(modActiveLockVb2008.RegisterTheApplication(code, "Ada"))
    End Sub

    <Fact>
    Public Sub TrialOverLeavesNoDays()
        Dim trialFile As String = New ActiveLock.Licence("TalriRen").TrialFile
        ' Loaded before reading, so the kept text is the state that Finally restores.
        modActiveLockVb2008.LoadLicenceState()
        Dim kept As String = File.ReadAllText(trialFile)
        Try
            File.WriteAllText(trialFile, Date.Today.AddDays(-31).ToString("yyyy-MM-dd"))
            Assert.False(modActiveLockVb2008.LoadLicenceState())
            Assert.Equal("0", AppForms.Forms.Register.LblDays.Text)
            Assert.DoesNotContain("Registered", AppForms.Forms.Register.TxtLicenseStatus.Text)
        Finally
            File.WriteAllText(trialFile, kept)
        End Try
    End Sub

End Class
