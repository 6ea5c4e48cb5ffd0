''' <summary>
''' The licence check over ActiveLock. The program runs as a trial of ActiveLock.Licence.TrialDays
''' days from its first start on this machine until a liberation key is accepted; once the trial
''' is over, Register is shown, and closing it ends the program.
''' </summary>
Public Module modActiveLockVb2008

    Private ReadOnly MyLicence As New ActiveLock.Licence("TalriRen")

    ''' <summary>
    ''' Fills Register and sets Main.IsTrial, then returns True while the trial runs. An expired
    ''' trial shows Register, which ends the program when it closes.
    ''' </summary>
    Public Function InitActivelock() As Boolean
        If LoadLicenceState() Then Return True
        Register.ShowDialog()
        End
    End Function

    ''' <summary>
    ''' Puts the licence state on Register (name, version, status, days left, trial panels) and
    ''' into Main.IsTrial. True while trial days are left.
    ''' </summary>
    Friend Function LoadLicenceState() As Boolean
        Dim daysLeft As Integer = MyLicence.TrialDaysLeft()
        Register.TxtAppName.Text = "TalriRen"
        Register.TxtAppVersion.Text = My.Application.Info.Version.ToString
        Register.LblDays.Text = CStr(daysLeft)
        Register.TxtLicenseStatus.Text = If(daysLeft > 0, "Trial", "Trial Expired")
        Register.PanTrial.Visible = True
        Register.PanRegister.Visible = True
        Register.PanThankYou.Visible = False
        Main.IsTrial = True
        Return daysLeft > 0
    End Function

    Public Function RegisterTheApplication(ByVal liberationKey As String, ByVal userName As String) As Boolean
        Return MyLicence.Register(liberationKey, userName)
    End Function

    Public Function GetTheInstallationCode(ByVal userName As String) As String
        Return MyLicence.InstallationCode(userName)
    End Function

End Module
