''' <summary>
''' Form whose button hands the download page's address to Explorer, then closes.
''' </summary>
Public Class VersionUpdate

    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        Shell("explorer.exe http://www.updates.example/download.htm")
        Me.Close()
    End Sub

End Class
