' Stand-in for the sign-in form of the Facebook SDK's WinForms sample (FirstFacebookApplication),
' which no package registry serves. Written from TalriRen's use (Share.vb Share_Load): a plain local
' sign-in with OK and Cancel; no web page is shown.

Namespace Global.FirstFacebookApplication

    ''' <summary>
    ''' Asks the user to sign in to the application for the permissions given. OK sets
    ''' FacebookOAuthResult with a token made here (a new GUID); Cancel or closing leaves a result
    ''' with no token, as a cancelled sign-in gives.
    ''' </summary>
    Public Class FacebookLoginDialog
        Inherits Form

        Public Sub New(ByVal appId As String, ByVal extendedPermissions As String)
            Dim ok As New Button With {.Text = "OK", .Location = New Point(150, 70), .Size = New Size(75, 25)}
            Dim cancel As New Button With {.Text = "Cancel", .Location = New Point(235, 70), .Size = New Size(75, 25), .DialogResult = DialogResult.Cancel}
            AddHandler ok.Click, AddressOf Ok_Click
            Controls.Add(New Label With {.Text = "Sign in to Facebook application " & appId & "." & vbCrLf & "Permissions asked: " & extendedPermissions,
                                         .Location = New Point(10, 10), .Size = New Size(300, 50)})
            Controls.Add(ok)
            Controls.Add(cancel)
            AcceptButton = ok
            CancelButton = cancel
            Text = "Facebook sign-in"
            FormBorderStyle = FormBorderStyle.FixedDialog
            MaximizeBox = False
            MinimizeBox = False
            ClientSize = New Size(320, 105)
        End Sub

        Public Property FacebookOAuthResult As New Facebook.FacebookOAuthResult(Nothing)

        Private Sub Ok_Click(ByVal sender As Object, ByVal e As EventArgs)
            FacebookOAuthResult = New Facebook.FacebookOAuthResult(Guid.NewGuid().ToString("N"))
            DialogResult = DialogResult.OK
        End Sub
    End Class

End Namespace
