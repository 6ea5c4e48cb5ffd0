''' <summary>
''' Stores the typed text as the PIN setting, then closes.
''' </summary>
Public Class EnterPin

    Private Sub ButSave_Click(sender As Object, e As EventArgs) Handles ButSave.Click
        My.Settings.PIN = TxtPin.Text
        Close()
    End Sub

End Class
