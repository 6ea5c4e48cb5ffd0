''' <summary>
''' Shows the given paths as bare file names for picking; once closed, selected holds the chosen
''' full path or stays empty.
''' </summary>
Public Class Episodes

    ''' <summary>
    ''' Must be set before loading; if Nothing, LoadEpisodes exits through its Catch, listing
    ''' nothing.
    ''' </summary>
    Public names As List(Of String)
    Public selected As String

    Private Sub Episodes_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        selected = String.Empty
        LstEpisodes.Items.Clear()
        LoadEpisodes()
    End Sub

    Public Sub LoadEpisodes()
        Try
            If names.Count = 0 Then
                ButOk.Enabled = False
            Else
                ButOk.Enabled = True
            End If
            For Each ep As String In names
                LstEpisodes.Items.Add(System.IO.Path.GetFileNameWithoutExtension(ep))
            Next
        Catch ex As Exception
        End Try
    End Sub

    Private Sub ButOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButOk.Click
        Try
            ' Items were added in names order, so the list index picks the matching full path.
            If LstEpisodes.SelectedIndex <> -1 Then selected = names(LstEpisodes.SelectedIndex)
        Catch ex As Exception
        End Try
        Me.Close()
    End Sub

    Private Sub ButCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButCancel.Click
        Me.Close()
    End Sub

End Class
