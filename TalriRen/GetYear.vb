''' <summary>
''' Year holds the typed text after Save; otherwise it stays empty.
''' </summary>
Public Class GetYear
    Public Year As String = String.Empty
    Private Sub ButSave_Click(sender As System.Object, e As System.EventArgs) Handles ButSave.Click
        Year = TxtYear.Text
        Me.Close()
    End Sub

End Class
