''' <summary>
''' A dialog that lists candidate film titles from names and lets the user pick one. On OK it takes
''' a title and year from the chosen entry, renames the selected tree node if the title differs, and
''' picks the matching link from links. It then runs a modal FindProgress search and refreshes Main.
''' The caller must fill names, links (same order) and selectedNode before the form loads.
''' </summary>
Public Class SemiAuto
    Public names As List(Of String)
    Public links As List(Of String)
    Public FilmYear As Integer
    Public FilmName As String = String.Empty
    Public FilmUrl As String = String.Empty
    Public selectedNode As TreeNode
    Dim _findUtils As FindUtils = FindUtils.GetSingleton()
    Dim _Utils As Utils = utils.GetSingleton


    Private Sub SemiAuto_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        LstMovies.Items.Clear()
        FilmName = String.Empty
        FilmUrl = String.Empty
        LoadMovies()
    End Sub

    Public Sub LoadMovies()
        Try
            ' If names is Nothing, Count throws, the exception is swallowed, and the list stays
            ' empty.
            If names.Count = 0 Then
                ButOk.Enabled = False
            Else
                ButOk.Enabled = True
            End If
            For Each name As String In names
                LstMovies.Items.Add(name)
            Next
        Catch ex As Exception

        End Try
    End Sub
    
    Private Sub ButOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButOk.Click
        Dim viewHelper As New ViewHelper
        Try
            If LstMovies.SelectedIndex <> -1 Then
                Try
                    ' The year is the text between the first "(" and the first ")". For example,
                    ' "Alien (1979)" gives Substring(7, 4) = "1979". A missing bracket or a
                    ' non-numeric value leaves 0.
                    FilmYear = CInt(LstMovies.SelectedItem.ToString.Substring(LstMovies.SelectedItem.ToString.IndexOf("(") + 1, LstMovies.SelectedItem.ToString.IndexOf(")") - (LstMovies.SelectedItem.ToString.IndexOf("(") + 1)))
                Catch ex As Exception
                    FilmYear = 0
                End Try
                Try
                    ' The title is everything before the first "(". Without one, Substring throws
                    ' and FilmName stays empty.
                    FilmName = LstMovies.SelectedItem.ToString.Substring(0, LstMovies.SelectedItem.ToString.IndexOf("("))
                Catch ex As Exception

                End Try
                'Filmurl
                If Not String.IsNullOrEmpty(FilmName) Then
                    Try
                        FilmName = FilmName.TrimEnd(" ")
                        If Not _findUtils.AreTheSame(selectedNode.Text, FilmName) Then
                            FilmName = _Utils.UpperCaseName(FilmName)
                            viewHelper.Rename(selectedNode.Text, FilmName, False)
                        End If
                        ' Links are matched by list index, since LoadMovies adds the names in the
                        ' same order. Values without "imdb" are treated as site paths and get the
                        ' IMDb host prefixed.
                        If links(LstMovies.SelectedIndex).ToString().Contains("imdb") Then
                            FilmUrl = links(LstMovies.SelectedIndex)
                        Else
                            FilmUrl = "http://www.imdb.com" & links(LstMovies.SelectedIndex).ToString()
                        End If
                    Catch ex As Exception
                    End Try
                End If
                Dim recupPath As New FilmPaths
                recupPath = _Utils.GetPaths()
                _findUtils.GoogleSwitch = True
                Dim FindProgressForm As New FindProgress(FilmName, CStr(FilmYear), FilmUrl, recupPath, EnumFromForm.FindFilm)
                ' Abort is routed to Main only while the modal search is open.
                AddHandler FindProgressForm.Abort, AddressOf Main.DoAbort
                FindProgressForm.ShowDialog()
                RemoveHandler FindProgressForm.Abort, AddressOf Main.DoAbort
                FindProgressForm.Dispose()
                recupPath = Nothing
                Main.FilmView_AfterSelect(Nothing, Nothing)
            End If
        Catch ex As Exception
        Finally
            viewHelper.Dispose()
        End Try
        
        ' Closes even when nothing was selected.
        Close()
    End Sub

    Private Sub ButCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButCancel.Click
        Close()
    End Sub
End Class
