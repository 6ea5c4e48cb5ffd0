' Error dialog that closes the splash screen on load and shows one of several panels chosen by
' ErrorItem. Its buttons either open a web page through explorer or compose a mailto message
' carrying ErrorDes, then exit the application. Callers must set ErrorItem and ErrorDes before the
' form loads.
Imports System.Windows.Forms

Public Class Message
    ''' <summary>
    ''' The case-sensitive match in Message_Load shows the unknown-error panel for anything other
    ''' than "MV2" or "Klite", including Nothing.
    ''' </summary>
    Public ErrorItem As String
    Public ErrorDes As String

    Private Sub Button2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button2.Click
        Call Shell("explorer.exe http://mv2.czweb.org/", vbMinimizedFocus)
        Application.Exit()
    End Sub

    Private Sub Button3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button3.Click, Button6.Click
        Call Shell("explorer.exe http://www.codecguide.com/download_kl.htm", vbMinimizedFocus)
        Application.Exit()
    End Sub

    ''' <summary>
    ''' The mailto prefix check ignores case, and only the body is escaped, so a body of "a b"
    ''' becomes "body=a%20b".
    ''' </summary>
    Sub OpenEmail(Optional ByVal Body As String = "")
        Dim Subject, Person, eMail As String, TestCrt As Boolean
        Subject = "TalriRen - Error"
        TestCrt = True
        eMail = "author@films-support.example"

        If LCase(Microsoft.VisualBasic.Left(eMail, 7)) <> "mailto:" Then
            eMail = "mailto:" & eMail
        End If
        If Subject <> "" Then eMail = eMail & "?subject=" & Subject
        If Body <> "" Then
            ' With a subject present the body joins with "&", giving "mailto:...?subject=TalriRen -
            ' Error&body=...".
            eMail = eMail & IIf(Subject = "", "?", "&")
            eMail = eMail & "body=" & Uri.EscapeDataString(Body)
        End If

        Try ' Start default email client:
            ' Failures to launch a mail client are caught, so the caller's Application.Exit still
            ' runs.
            System.Diagnostics.Process.Start(eMail)
        Catch ex As Exception
            TestCrt = False
        End Try
    End Sub
    Private Sub Button5_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button5.Click, Button4.Click
        OpenEmail("TalriRen Error Log : " & ErrorDes)
        Application.Exit()
    End Sub

    Private Sub Message_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Late binding through Object allows MakeTransparent here, and all six picture boxes share
        ' this one image.
        Dim Images As Object = My.Resources.Resources.Stripes
        Images.MakeTransparent(Color.FromArgb(&HFF, &HFF, &HFF, &HFF))
        PictureBox19.Image = Images
        PictureBox20.Image = Images
        PictureBox21.Image = Images
        PictureBox22.Image = Images
        PictureBox23.Image = Images
        PictureBox24.Image = Images

        Splash.Close()

        ' Every case hides PanQT and leaves exactly one other panel visible, and DoEvents lets the
        ' change paint at once.
        Select Case ErrorItem
            Case "MV2"
                PanQT.Visible = False
                PanMv2.Visible = True
                PanUnKown.Visible = False
                PanKlight.Visible = False
                Application.DoEvents()
            Case "Klite"
                PanQT.Visible = False
                PanMv2.Visible = False
                PanUnKown.Visible = False
                PanKlight.Visible = True
                Application.DoEvents()
            Case Else
                PanQT.Visible = False
                PanMv2.Visible = False
                PanUnKown.Visible = True
                PanKlight.Visible = False
                Application.DoEvents()
        End Select
    End Sub
End Class
