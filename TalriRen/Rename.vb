''' <summary>
''' Dialog that renames the movie selected in Main.FilmView. On load it restores the keep-info
''' checkbox from settings, prefills the selected node's text, and closes if nothing is selected.
''' Confirming passes the old name, new name and checkbox state to ViewHelper.Rename, then saves the
''' checkbox.
''' </summary>
Public Class Rename

    Private Sub ButRename_Click(sender As Object, e As EventArgs) Handles ButRename.Click
        Dim ffm As New ViewHelper
        ffm.Rename(Main.FilmView.SelectedNode.Text, TxtMovieName.Text, ChkKeepInfo.Checked)
        ffm.Dispose()

        SaveSetting()
        Me.Close()
    End Sub

    Private Sub Rename_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            ChkKeepInfo.Checked = My.Settings.KeepInfo
        Catch ex As Exception
        End Try

        ' set colors
        Colors.Instance().LoadRenameColors()

        If Not (Main.FilmView.SelectedNode Is Nothing) Then
            TxtMovieName.Text = Main.FilmView.SelectedNode.Text
        Else
            Me.Close()
        End If
    End Sub

    Private Sub SaveSetting()
        Try
            My.Settings.KeepInfo = ChkKeepInfo.Checked
            My.Settings.Save()
        Catch ex As Exception
        End Try
    End Sub
End Class
