''' <summary>
''' Drives a licence registration form: the user generates an installation code from their user
''' name, which is shown and passed into a prefilled mail draft, and then enters a key that is
''' checked against the user name. A valid key ends the process so the registration takes effect on
''' the next start. Closing the window ends the program unless the status text reports registration,
''' and the close button ends it when no days remain. Two buttons show and hide a help panel.
''' </summary>
Public Class Register

    Private Sub ButRegister_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButRegister.Click
        Try
            ' On success, End stops the whole process at once. Exceptions from the check are
            ' swallowed, so the form simply stays open.
            If modActiveLockVb2008.RegisterTheApplication(TxtLiberationKey.Text, TxtUser.Text) Then
                MsgBox("TalriRen Will Unload In Order To Activate The Registration")
                End
            Else
                MsgBox("The Liberation Code Is Not Valid If You Are A Hacker Don't Bother :)")
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub Register_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Only a real close reaches this handler, not Hide. The text match is case-sensitive.
        If TxtLicenseStatus.Text.IndexOf("Registered") < 0 Then
            End
        End If
    End Sub

    Private Sub ButThankClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButThankClose.Click
        Me.Hide()
    End Sub


    Private Sub ButGenerate_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButGenerate.Click
        Try
            ' The mail step below still runs if this call throws, and then uses whatever
            ' installation code the box already held.
            TxtInstCode.Text = modActiveLockVb2008.GetTheInstallationCode(TxtUser.Text)
            MsgBox("After You Paid Please Send The Following Information" & vbCrLf & _
                   "To registration@films-shop.example For Authorization :" & vbCrLf & _
                   "Serial Number,User Name,PayPal Confirmation" & vbCrLf & _
                    "And You Will Get The Liberation Key :)")
        Catch ex As Exception

        End Try
        Try
            OpenEmail("Serial Number: " & TxtInstCode.Text & "                      User Name: " & TxtUser.Text & "                      Pay Pal Confirmation : Please Paste")
        Catch ex As Exception
            MsgBox("There is an error openning your E-mail please send this key by e-mail to registration@films-shop.example : " & TxtInstCode.Text, MsgBoxStyle.Information)
        End Try
    End Sub
    Private Sub ButClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButClose.Click
        ' The comparison is on the label text, so only exactly "0" ends the program. Any other
        ' text, even empty, just hides the form.
        If LblDays.Text <> "0" Then
            Me.Hide()
        Else
            End
        End If
    End Sub
    Private Sub OpenEmail(Optional ByVal Body As String = "")

        Dim Subject As String = "TalriRen - Purchase"
        Dim eMailAddress As String = "registration@films-shop.example"

        If LCase(Strings.Left(eMailAddress, 7)) <> "mailto:" Then
            eMailAddress = "mailto:" & eMailAddress
        End If

        If Not String.IsNullOrEmpty(Subject) Then
            eMailAddress = eMailAddress & "?subject=" & Subject
        End If

        If Not String.IsNullOrEmpty(Body) Then
            ' The "?" or "&" choice allows for an empty subject, although Subject is fixed here.
            eMailAddress = eMailAddress & (If(String.IsNullOrEmpty(Subject), "?", "&")).ToString & "body=" & Body
        End If

        ' Start passes the mailto URI to the shell's default handler. Failures are swallowed here,
        ' so the caller's mail-error message never sees them.
        Try
            Process.Start(eMailAddress)
        Catch
            ' Just ignore.
        End Try

    End Sub

    Private Sub ButHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButHelp.Click
        PanHelp.Visible = True
    End Sub

    Private Sub ButHelpClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButHelpClose.Click
        PanHelp.Visible = False
    End Sub
End Class
