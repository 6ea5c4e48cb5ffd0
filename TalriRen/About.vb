' Shows an about dialog. On load it fills the text box and points an embedded browser at a social
' like widget, hiding the widget if navigation throws. The buttons close the form, build a mailto
' address for the shell, show the Register form, or open a profile page in the browser returned by
' the shared Utils instance.
Imports TalriRen.Utils

Public Class About
    ''' <summary>
    ''' This is the shared instance from Utils.GetSingleton, and only ButFollow_Click uses it.
    ''' </summary>
    Private _Utils As Utils = Utils.GetSingleton

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        TxtAbout.Text = "TalriRen - V6.7 was written by JOHN SMITH and it's a trade mark." & vbNewLine & "If you didn't buy any software until today think about the developer..." & vbNewLine & "Is this the world you want to live in ?" & vbNewLine & "This software costs only $10 a price of a film with popcorn :)"
        Try
            WebLike.ScriptErrorsSuppressed = True
            WebLike.Navigate("http://www.facebook.com/plugins/like.php?href=http%3A%2F%2Fwww.facebook.com%2Fpages%2FExamplePage%2F00000000000&amp;send=false&amp;layout=standard&amp;width=450&amp;show_faces=false&amp;action=like&amp;colorscheme=light&amp;font=tahoma&amp;height=35&amp;appId=YOUR_APP_ID")
        Catch Ex As Exception
            ' A failed navigation hides the widget instead of letting the error reach the user.
            WebLike.Visible = False
        End Try
    End Sub

    Private Sub ButOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButOk.Click
        Me.Close()
    End Sub

    Private Sub ButEmail_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButEmail.Click
        Dim Body As String = String.Empty
        Dim Subject As String = "TalriRen - Comment"
        Dim Email As String = "author@mail.example"

        ' Ask the user if they want to notify the developer.
        Dim Res As MsgBoxResult = MsgBox("TalriRen will try to open your default e-mail" & vbNewLine & "If your mail is online please send mail to author@mail.example", MsgBoxStyle.OkCancel)
        If (Res = MsgBoxResult.Ok) Then
            ' The prefix check ignores case, so an address already starting with "MAILTO:" is not
            ' prefixed twice.
            If LCase(Strings.Left(Email, 7)) <> "mailto:" Then
                Email = "mailto:" + Email
            End If
            If String.IsNullOrEmpty(Subject) = False Then
                Email = Email + "?subject=" + Subject
            End If
            If String.IsNullOrEmpty(Body) = False Then
                ' The body is joined with "?" when there is no subject and with "&" otherwise.
                ' Since Body is empty here, the result is "mailto:", then the address, then
                ' "?subject=TalriRen - Comment".
                Email += If(String.IsNullOrEmpty(Subject), "?", "&").ToString()
                Email = Email + "body=" + Body
            End If
            Try
                ' The mailto URI goes to the shell's registered handler. If there is no handler,
                ' the call throws and the empty Catch swallows it.
                System.Diagnostics.Process.Start(Email)
            Catch
                ' Ignore if there is no mail client.
            End Try
        End If


    End Sub

    Private Sub ButUpdates_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButUpdates.Click
        Register.Show()
    End Sub

    Private Sub TxtAbout_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TxtAbout.MouseDown
        Label1.Focus()
    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        ' The link text goes straight to the shell, and with no Try around it any launch failure
        ' surfaces as an exception.
        System.Diagnostics.Process.Start(LinkLabel1.Text)
    End Sub

    Private Sub ButFollow_Click(sender As System.Object, e As System.EventArgs) Handles ButFollow.Click
        Dim p As New Process()
        ' This uses the browser path from Utils rather than the shell's URL association.
        p.StartInfo.FileName = _Utils.GetDefaultBrowser()
        p.StartInfo.Arguments = "https://twitter.com/ExampleAccount"
        p.Start()
    End Sub

End Class
