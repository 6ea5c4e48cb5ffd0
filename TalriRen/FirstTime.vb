''' <summary>
''' Shows a welcome message with setup tips on load. The browse button turns off TopMost so the
''' modal Directories dialog can appear in front, then closes this form once that dialog returns.
''' </summary>
Public Class FirstTime

  Private Sub FirstTime_Load(sender As Object, e As EventArgs) Handles MyBase.Load
    Me.Label18.Text = "Welcome to TalriRen software" & vbCrLf & "To get started please set your movies root directory" & vbCrLf & vbCrLf & "Important : Use Right Click on film list for more options" & vbCrLf & "Tip : Please run TalriRen as administrator"
  End Sub

  Private Sub ButBrowse_Click(sender As Object, e As EventArgs) Handles ButBrowse.Click
    Me.TopMost = False
    My.Forms.Directories.ShowDialog()
    Me.Close()
  End Sub
End Class
