' Builds the film tree from the films table for the view named in CmbGenre, and handles the form's
' search, online-scan, soundtrack, share, tweet and QR-code actions. Each list view clears
' FilmView and turns each matching row into a film node with optional Files and SubTitles
' children. It marks in bold the films that IsInDB accepts, then writes the count to LblTotal.
' FilmView's selected node and the State flags are shared state: the right-click menu, the scan
' and the share, tweet and QR actions all read them. Dialogs that raise Abort have DoAbort
' attached only while they are shown, and their results are read before they are disposed.
Partial Public Class Main
    Inherits System.Windows.Forms.Form

#Region "Class Declarations"

    ''' <summary>
    ''' The combo box's Text, not its index, picks the view in CmbGenre_SelectedIndexChanged; any
    ''' text other than the fixed view names is treated as a genre and matched against the
    ''' upper-cased Genre column.
    ''' </summary>
    Friend WithEvents CmbGenre As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' Shows the film count of the current view as, for example, "12 Films"; ButSearch_Click blanks
    ''' it when the tree has no first node to select.
    ''' </summary>
    Friend WithEvents LblTotal As System.Windows.Forms.Label
#End Region

#Region "FilmView Interface"
    ''' <summary>
    ''' Rebuilds FilmView for the view named in CmbGenre: each film node gets a "Files" child (index
    ''' 0) and a "SubTitles" child after it, each holding one or two entries. Any failure ends in
    ''' the outer Catch, and viewHelper is always disposed.
    ''' </summary>
    Private Sub CmbGenre_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbGenre.SelectedIndexChanged

        ' Reset to 1 on every view change, as ButSearch_Click also does when a search runs.
        StartIndex = 1
        ' One helper serves the IsInDB check of every row in every case, and the Finally releases
        ' it.
        Dim viewHelper As New ViewHelper
        Try
            ' Counts only rows that reach FilmView.Nodes.Add; a row whose build throws is skipped
            ' by its own Catch and is not counted.
            Dim Tr As Integer = 0 'Total Films

            ' Matching is exact and case-sensitive, and the fixed names come first, so a genre
            ' whose upper-cased name equals one of them is never shown through Case Else.
            Select Case CmbGenre.Text
                Case "GENRE"
                    ' Only changes the right-click menu; the tree keeps whatever list it held
                    ' before.
                    RightClickMenuVisible(True, True, True, True, True, True, False, False, False, True, True, True, True, True, True, True, True, True, True) 'Active All
                Case "TOP RATED"
                    RightClickMenuVisible(False, True, True, False, True, False, False, False, False, True, True, True, False, False, False, True, True, True, True) 'Active Play, Play List, Google
                    FilmView.Nodes.Clear()
                    ' Rows are read in table order; the FilmView.Sort() call after the loop
                    ' reorders the nodes, so table order does not matter here.
                    For Each row As TalriRenData.FilmsTableRow In TalriRenDB.FilmsTable.Rows
                        Try
                            ' The threshold is inclusive: with TopRated at 7, a Gold of 7 is
                            ' listed and a Gold of 6 is not. Visible must equal the exact text
                            ' "TRUE".
                            If row.Gold >= My.Settings.TopRated AndAlso row.Visible = "TRUE" Then
                                Dim Node As New TreeNode
                                Node.Text = row.FilmName
                                ' Item(...).ToString turns a DBNull path into an empty string, so
                                ' a null first path adds no Files node, just as an empty one does.
                                If Not String.IsNullOrEmpty(row.Item("FilmPath").ToString) Then
                                    ' Files must be added before SubTitles, because the later
                                    ' lines reach Files by position as Nodes(0).
                                    Node.Nodes.Add("Files")
                                    Node.Nodes(0).ForeColor = Color.Gold
                                    Node.Nodes(0).Nodes.Add(row.Item("FilmPath").ToString)
                                End If
                                ' Any exception while reading or adding the second path is
                                ' swallowed here, so the film is still listed with the nodes built
                                ' so far.
                                Try
                                    If Not String.IsNullOrEmpty(row.FilmPath2) Then
                                        Node.Nodes(0).Nodes.Add(row.FilmPath2)
                                    End If
                                Catch ex As Exception
                                End Try
                                ' The SubTitles group is created only when the first subtitle is
                                ' set, so a row with only FilmSubs2 shows no subtitles.
                                Try
                                    If Not String.IsNullOrEmpty(row.FilmSubs) Then
                                        ' Nodes.Add returns the new node, so the subtitle entries
                                        ' are attached through subsNode and not by position.
                                        Dim subsNode As TreeNode = Node.Nodes.Add("SubTitles")
                                        subsNode.ForeColor = Color.Cyan
                                        subsNode.Nodes.Add(row.FilmSubs)
                                        Try
                                            If Not String.IsNullOrEmpty(row.FilmSubs2) Then
                                                subsNode.Nodes.Add(row.FilmSubs2)
                                            End If
                                        Catch ex As Exception
                                        End Try
                                    End If
                                Catch ex As Exception
                                End Try
                                ' Films for which IsInDB returns True get BoldFont; TSFind_Click
                                ' applies the same bold once a film is found to be searched.
                                If viewHelper.IsInDB(row.FilmName, False, False) Then
                                    Node.NodeFont = BoldFont
                                End If
                                ' The film is added to the tree only after all its children are
                                ' built, so a half-built node never appears.
                                FilmView.Nodes.Add(Node)
                                Tr += 1
                            End If
                        Catch ex As Exception
                        End Try
                    Next
                    ' With no matching rows there is nothing to scroll to or select, so both
                    ' steps are skipped and LblTotal still shows this view's count.
                    If FilmView.Nodes.Count > 0 Then
                        FilmView.Nodes(FilmView.Nodes.Count - 1).EnsureVisible()
                        FilmView.SelectedNode = FilmView.Nodes(0)
                    End If
                    ' Only the TOP RATED, LOW RATED and genre views call Sort; BY YEAR,
                    ' RECOMMENDED and MY RATING skip it to keep their DataView order.
                    FilmView.Sort()
                    ' With three matching rows this shows "3 Films".
                    LblTotal.Text = Tr.ToString & " Films"

                Case "LOW RATED"
                    RightClickMenuVisible(False, True, True, False, True, False, False, False, False, True, True, True, False, False, False, True, True, True, True) 'Active Play, Play List 
                    FilmView.Nodes.Clear()
                    For Each row As TalriRenData.FilmsTableRow In TalriRenDB.FilmsTable.Rows
                        Try
                            ' A Gold of 0 is left out even though it is at or below LowRated: with
                            ' LowRated at 4, Golds of 3 and 4 are listed, while 0 and 5 are not.
                            If row.Gold <= My.Settings.LowRated AndAlso row.Gold <> 0 AndAlso row.Visible.Equals("TRUE") Then
                                Dim Node As New TreeNode
                                Node.Text = row.FilmName
                                ' From here the node is built exactly as in TOP RATED: Files
                                ' first, then SubTitles, each with one or two entries.
                                If Not String.IsNullOrEmpty(row.Item("FilmPath").ToString) Then
                                    Node.Nodes.Add("Files")
                                    Node.Nodes(0).ForeColor = Color.Gold
                                    Node.Nodes(0).Nodes.Add(row.Item("FilmPath").ToString)
                                End If
                                Try
                                    If Not String.IsNullOrEmpty(row.FilmPath2) Then
                                        Node.Nodes(0).Nodes.Add(row.FilmPath2)
                                    End If
                                Catch ex As Exception
                                End Try
                                Try
                                    If Not String.IsNullOrEmpty(row.FilmSubs) Then
                                        Dim subsNode As TreeNode = Node.Nodes.Add("SubTitles")
                                        subsNode.ForeColor = Color.Cyan
                                        subsNode.Nodes.Add(row.FilmSubs)
                                        Try
                                            If Not String.IsNullOrEmpty(row.FilmSubs2) Then
                                                subsNode.Nodes.Add(row.FilmSubs2)
                                            End If
                                        Catch ex As Exception
                                        End Try
                                    End If
                                Catch ex As Exception
                                End Try
                                If viewHelper.IsInDB(row.FilmName, False, False) Then
                                    Node.NodeFont = BoldFont
                                End If
                                FilmView.Nodes.Add(Node)
                                Tr += 1
                            End If
                        Catch ex As Exception
                        End Try
                    Next
                    If FilmView.Nodes.Count > 0 Then
                        FilmView.Nodes(FilmView.Nodes.Count - 1).EnsureVisible()
                        FilmView.SelectedNode = FilmView.Nodes(0)
                    End If
                    FilmView.Sort()
                    LblTotal.Text = Tr.ToString & " Films"

                Case "BY YEAR"
                    RightClickMenuVisible(False, True, True, False, True, False, False, False, False, True, True, True, False, False, False, True, True, True, True) 'Active Play, Play List, 
                    FilmView.Nodes.Clear()
                    ' The DataView only supplies the order; ToTable copies its rows into a new
                    ' table in that sorted order, so the loop reads untyped DataRow values by
                    ' column name.
                    Dim dv As New DataView(TalriRenDB.FilmsTable)
                    ' Highest FilmYear first.
                    dv.Sort = "FilmYear DESC"
                    ' Turned off so the tree keeps the DataView order and does not sort nodes by
                    ' text as they are added.
                    FilmView.Sorted = False
                    For Each row As DataRow In dv.ToTable.Rows
                        Try
                            ' Same visibility rule as the typed cases, read through ToString
                            ' because the copied rows are untyped.
                            If row.Item("Visible").ToString.Equals("TRUE") Then
                                Dim Node As New TreeNode
                                ' Untyped reads go through ToString, so a DBNull name or path
                                ' becomes an empty string and does not throw.
                                Node.Text = row.Item("FilmName").ToString
                                If Not String.IsNullOrEmpty(row.Item("FilmPath").ToString) Then
                                    Node.Nodes.Add("Files")
                                    Node.Nodes(0).ForeColor = Color.Gold
                                    Node.Nodes(0).Nodes.Add(row.Item("FilmPath").ToString)
                                End If
                                Try
                                    If Not String.IsNullOrEmpty(row.Item("FilmPath2").ToString) Then
                                        Node.Nodes(0).Nodes.Add(row.Item("FilmPath2").ToString)
                                    End If
                                Catch ex As Exception
                                End Try
                                Try
                                    If Not String.IsNullOrEmpty(row.Item("FilmSubs").ToString) Then
                                        Dim subsNode As TreeNode = Node.Nodes.Add("SubTitles")
                                        subsNode.ForeColor = Color.Cyan
                                        subsNode.Nodes.Add(row.Item("FilmSubs").ToString)
                                        Try
                                            If Not String.IsNullOrEmpty(row.Item("FilmSubs2").ToString) Then
                                                subsNode.Nodes.Add(row.Item("FilmSubs2").ToString)
                                            End If
                                        Catch ex As Exception
                                        End Try
                                    End If
                                Catch ex As Exception
                                End Try
                                If viewHelper.IsInDB(row.Item("FilmName").ToString, False, False) Then
                                    Node.NodeFont = BoldFont
                                End If
                                FilmView.Nodes.Add(Node)
                                Tr += 1
                            End If
                        Catch ex As Exception
                        End Try
                    Next
                    If FilmView.Nodes.Count > 0 Then
                        FilmView.Nodes(FilmView.Nodes.Count - 1).EnsureVisible()
                        FilmView.SelectedNode = FilmView.Nodes(0)
                    End If
                    ' No Sort call here, so the year order from the DataView stays on screen.
                    LblTotal.Text = Tr.ToString & " Films"

                Case "RECOMMENDED"
                    RightClickMenuVisible(False, True, True, False, True, False, False, False, False, True, True, True, False, False, False, True, True, True, True) 'Active Play, Play List, 
                    FilmView.Nodes.Clear()
                    Dim dv As New DataView(TalriRenDB.FilmsTable)
                    ' Most total ratings first.
                    dv.Sort = "TotalRatings DESC"
                    FilmView.Sorted = False
                    For Each row As DataRow In dv.ToTable.Rows
                        Try
                            ' This view filters only on IsRated reading "1" and does not check
                            ' Visible, so it can list rows that the other views hide.
                            If row.Item("IsRated").ToString.Equals("1") Then
                                Dim Node As New TreeNode
                                ' The node build below matches BY YEAR, with untyped column reads.
                                Node.Text = row.Item("FilmName").ToString
                                If Not String.IsNullOrEmpty(row.Item("FilmPath").ToString) Then
                                    Node.Nodes.Add("Files")
                                    Node.Nodes(0).ForeColor = Color.Gold
                                    Node.Nodes(0).Nodes.Add(row.Item("FilmPath").ToString)
                                End If
                                Try
                                    If Not String.IsNullOrEmpty(row.Item("FilmPath2").ToString) Then
                                        Node.Nodes(0).Nodes.Add(row.Item("FilmPath2").ToString)
                                    End If
                                Catch ex As Exception
                                End Try
                                Try
                                    If Not String.IsNullOrEmpty(row.Item("FilmSubs").ToString) Then
                                        Dim subsNode As TreeNode = Node.Nodes.Add("SubTitles")
                                        subsNode.ForeColor = Color.Cyan
                                        subsNode.Nodes.Add(row.Item("FilmSubs").ToString)
                                        Try
                                            If Not String.IsNullOrEmpty(row.Item("FilmSubs2").ToString) Then
                                                subsNode.Nodes.Add(row.Item("FilmSubs2").ToString)
                                            End If
                                        Catch ex As Exception
                                        End Try
                                    End If
                                Catch ex As Exception
                                End Try
                                If viewHelper.IsInDB(row.Item("FilmName").ToString, False, False) Then
                                    Node.NodeFont = BoldFont
                                End If
                                FilmView.Nodes.Add(Node)
                                Tr += 1
                            End If
                        Catch ex As Exception
                        End Try
                    Next
                    If FilmView.Nodes.Count > 0 Then
                        FilmView.Nodes(FilmView.Nodes.Count - 1).EnsureVisible()
                        FilmView.SelectedNode = FilmView.Nodes(0)
                    End If
                    LblTotal.Text = Tr.ToString & " Films"

                Case "MY RATING"
                    RightClickMenuVisible(False, True, True, False, True, False, False, False, False, True, True, True, False, False, False, True, True, True, True) 'Active Play, Play List, 
                    FilmView.Nodes.Clear()
                    Dim dv As New DataView(TalriRenDB.FilmsTable)
                    ' Highest MyRating first; every visible film is listed whatever its MyRating
                    ' value, and the view only orders them.
                    dv.Sort = "MyRating DESC"
                    ' As in BY YEAR, tree sorting is turned off so the rating order shows.
                    FilmView.Sorted = False
                    For Each row As DataRow In dv.ToTable.Rows
                        Try
                            If row.Item("Visible").ToString.Equals("TRUE") Then
                                Dim Node As New TreeNode
                                Node.Text = row.Item("FilmName").ToString
                                If Not String.IsNullOrEmpty(row.Item("FilmPath").ToString) Then
                                    Node.Nodes.Add("Files")
                                    Node.Nodes(0).ForeColor = Color.Gold
                                    Node.Nodes(0).Nodes.Add(row.Item("FilmPath").ToString)
                                End If
                                Try
                                    If Not String.IsNullOrEmpty(row.Item("FilmPath2").ToString) Then
                                        Node.Nodes(0).Nodes.Add(row.Item("FilmPath2").ToString)
                                    End If
                                Catch ex As Exception
                                End Try
                                Try
                                    If Not String.IsNullOrEmpty(row.Item("FilmSubs").ToString) Then
                                        Dim subsNode As TreeNode = Node.Nodes.Add("SubTitles")
                                        subsNode.ForeColor = Color.Cyan
                                        subsNode.Nodes.Add(row.Item("FilmSubs").ToString)
                                        Try
                                            If Not String.IsNullOrEmpty(row.Item("FilmSubs2").ToString) Then
                                                subsNode.Nodes.Add(row.Item("FilmSubs2").ToString)
                                            End If
                                        Catch ex As Exception
                                        End Try
                                    End If
                                Catch ex As Exception
                                End Try
                                If viewHelper.IsInDB(row.Item("FilmName").ToString, False, False) Then
                                    Node.NodeFont = BoldFont
                                End If
                                FilmView.Nodes.Add(Node)
                                Tr += 1
                            End If
                        Catch ex As Exception
                        End Try
                    Next
                    If FilmView.Nodes.Count > 0 Then
                        FilmView.Nodes(FilmView.Nodes.Count - 1).EnsureVisible()
                        FilmView.SelectedNode = FilmView.Nodes(0)
                    End If
                    LblTotal.Text = Tr.ToString & " Films"

                Case Else
                    ' Differs from the menu of the rating views only in its fifth argument.
                    RightClickMenuVisible(False, True, True, False, False, False, False, False, False, True, True, True, False, False, False, True, True, True, True)
                    FilmView.Nodes.Clear()
                    For Each row As TalriRenData.FilmsTableRow In TalriRenDB.FilmsTable.Rows
                        Try
                            ' The combo text must already be upper case, because only the row's
                            ' Genre is upper-cased: Genre "Drama" matches the item "DRAMA" but
                            ' never "Drama".
                            If row.Genre.ToUpper = CmbGenre.Text AndAlso row.Visible = "TRUE" Then
                                Dim Node As New TreeNode
                                Node.Text = row.FilmName
                                If Not String.IsNullOrEmpty(row.Item("FilmPath").ToString) Then
                                    Node.Nodes.Add("Files")
                                    Node.Nodes(0).ForeColor = Color.Gold
                                    Node.Nodes(0).Nodes.Add(row.Item("FilmPath").ToString)
                                End If
                                Try
                                    ' The typed row properties are used here, unlike the DataView
                                    ' cases, which read by column name.
                                    If Not String.IsNullOrEmpty(row.FilmPath2) Then
                                        Node.Nodes(0).Nodes.Add(row.FilmPath2)
                                    End If
                                Catch ex As Exception
                                End Try
                                Try
                                    If Not String.IsNullOrEmpty(row.FilmSubs) Then
                                        Dim subsNode As TreeNode = Node.Nodes.Add("SubTitles")
                                        subsNode.ForeColor = Color.Cyan
                                        subsNode.Nodes.Add(row.FilmSubs)
                                        Try
                                            If Not String.IsNullOrEmpty(row.FilmSubs2) Then
                                                subsNode.Nodes.Add(row.FilmSubs2)
                                            End If
                                        Catch ex As Exception
                                        End Try
                                    End If
                                Catch ex As Exception
                                End Try
                                If viewHelper.IsInDB(row.FilmName, False, False) Then
                                    Node.NodeFont = BoldFont
                                End If
                                FilmView.Nodes.Add(Node)
                                Tr += 1
                            End If
                        Catch ex As Exception
                        End Try
                    Next
                    If FilmView.Nodes.Count > 0 Then
                        FilmView.Nodes(FilmView.Nodes.Count - 1).EnsureVisible()
                        FilmView.SelectedNode = FilmView.Nodes(0)
                    End If
                    FilmView.Sort()
                    LblTotal.Text = Tr.ToString & " Films"
            End Select
        Catch ex As Exception
        Finally
            ' Runs on every path, including the GENRE case, which never uses the helper.
            viewHelper.Dispose()
        End Try
    End Sub

#End Region

#Region "Click Event"

    Private Sub ButSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButSearch.Click
        Try
            StartIndex = 1
            ' Cancel leaves the tree and LblTotal untouched; any other result goes on to select
            ' the first film.
            If SearchMovie.ShowDialog() = DialogResult.Cancel Then
                Exit Sub
            End If
            Try
                ' An empty tree makes Nodes(0) throw; the Catch then clears LblTotal instead of
                ' leaving an old count.
                FilmView.SelectedNode = FilmView.Nodes(0)
            Catch ex As Exception
                LblTotal.Text = String.Empty
            End Try

        Catch ex As Exception
        End Try

    End Sub

    Private Sub ButSoundtrack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButSoundtrack.Click
        Try
            ' Takes the text of whatever node is selected, which may be a group or path child
            ' rather than a film; with nothing selected the call throws and no dialog opens.
            SoundTrack.FilmName = FilmView.SelectedNode.Text
            SoundTrack.ShowDialog()
            FilmView.Focus()
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' A right-click first selects the film under the mouse, so the menu acts on it, and gives
    ''' the menu of the list on show. A genre or rating view keeps the menu it set.
    ''' </summary>
    Private Sub FilmView_NodeMouseClick(ByVal sender As Object, ByVal e As TreeNodeMouseClickEventArgs) Handles FilmView.NodeMouseClick
        If e.Button <> MouseButtons.Right Then Return
        FilmView.SelectedNode = e.Node
        ' A SelectedIndex of 0 or -1 both count as no view chosen, so the first combo item also
        ' falls back to FindState.
        If Not State(0) OrElse CmbGenre.SelectedIndex <= 0 Then FindState()
    End Sub

    ''' <summary>
    ''' Chooses the right-click menu from the State flags, checked in order, so State(0) takes
    ''' priority over State(1). State(0) gives the same full menu as the GENRE view, and the third
    ''' menu applies when neither flag is set.
    ''' </summary>
    Private Sub FindState()
        Try
            If State(0) Then
                RightClickMenuVisible(True, True, True, True, True, True, False, False, False, True, True, True, True, True, True, True, True, True, True)
            ElseIf State(1) Then
                RightClickMenuVisible(False, False, False, False, False, False, False, True, False, False, False, False, False, False, True, False, False, True, True) 'set change info menu visible
            Else
                RightClickMenuVisible(False, False, False, False, False, False, True, False, True, False, False, False, False, False, False, False, False, True, True) 'set change info menu visible
            End If
        Catch ex As Exception
        End Try

    End Sub

    Private Sub FindManual_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FindManual.Click

        Try
            Dim strMovieName As String = String.Empty
            Dim SelectNode As TreeNode = Nothing

            ' Walks up from the selection to the film node: a film is level 0, its Files or
            ' SubTitles group is level 1, and a path or subtitle is level 2. With no selection
            ' this throws and no search starts.
            If FilmView.SelectedNode.Level = 0 Then
                SelectNode = FilmView.SelectedNode
                strMovieName = FilmView.SelectedNode.Text
            ElseIf FilmView.SelectedNode.Level = 1 Then
                SelectNode = FilmView.SelectedNode.Parent
                strMovieName = FilmView.SelectedNode.Parent.Text
            ElseIf FilmView.SelectedNode.Level = 2 Then
                SelectNode = FilmView.SelectedNode.Parent.Parent
                strMovieName = FilmView.SelectedNode.Parent.Parent.Text
            End If
            ' Set before each FindProgress is built, here and in TSFind_Click.
            FindUtils.GoogleSwitch = True
            Dim SearchFrm As FindProgress = Nothing

            SearchFrm = New FindProgress(strMovieName, String.Empty, String.Empty, Nothing, EnumFromForm.Semi)
            ' Attached only while the dialog is shown and removed once it closes, so the disposed
            ' form keeps no reference to this handler.
            AddHandler SearchFrm.Abort, AddressOf DoAbort
            SearchFrm.ShowDialog()
            RemoveHandler SearchFrm.Abort, AddressOf DoAbort
            ' Names and Links are copied out before Dispose, and SemiAuto then receives them
            ' together with the film node found above.
            SemiAuto.names = SearchFrm.Names
            SemiAuto.links = SearchFrm.Links
            SearchFrm.Dispose()
            SemiAuto.selectedNode = SelectNode
            SemiAuto.ShowDialog(Me)
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Scan For Film Info: each film in the list that has not been searched yet is found online, one
    ''' after another, with the files and subtitles of its node. Abort in a progress dialog stops the
    ''' scan. Films found turn bold.
    ''' </summary>
    Private Sub TSFind_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSFind.Click
        Dim view As New ViewHelper
        Try
            ' Cleared at the start so that a stop from an earlier scan does not end this one
            ' before the first film.
            Abort = False
            For Each filmNode As TreeNode In FilmView.Nodes
                ' Checked before each film, so a stop takes effect after the current dialog
                ' closes; films already searched keep their results.
                If Abort Then Exit For
                ' Films already searched are skipped without a dialog, so running the scan again
                ' visits only the remaining films.
                If Not view.CheckIfSearched(filmNode.Text) Then
                    ' GetPaths reads the paths from the selected node's children.
                    FilmView.SelectedNode = filmNode
                    FindUtils.GoogleSwitch = True
                    Dim SearchFrm As New FindProgress(filmNode.Text, "0", String.Empty, _Utils.GetPaths(), EnumFromForm.FindFilm)
                    AddHandler SearchFrm.Abort, AddressOf DoAbort
                    SearchFrm.ShowDialog(Me)
                    RemoveHandler SearchFrm.Abort, AddressOf DoAbort
                    SearchFrm.Dispose()
                    ' Bold is applied only when the search left the film marked as searched; a
                    ' failed or aborted search leaves the node unchanged.
                    If view.CheckIfSearched(filmNode.Text) Then filmNode.NodeFont = BoldFont
                End If
            Next
            ' Called directly with Nothing arguments for whichever node is selected at this point,
            ' which is the last film searched if any, so the handler has to accept a null sender
            ' and null event args.
            FilmView_AfterSelect(Nothing, Nothing)
        Catch ex As Exception
        Finally
            view.Dispose()
        End Try

    End Sub

#Region "Facebook"

    Private Sub ButShare_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButShare.Click

        Try
            ' State(0) is tried before State(1); with neither set the sub exits, which skips both
            ' the dialog and the refocus below.
            If State(0) Then
                Share.State = "All" ' All Movies
            ElseIf State(1) Then
                Share.State = "Viewed" ' Viewed
            Else
                Exit Sub
            End If
            Share.ShowDialog()
        Catch ex As Exception
        End Try
        ' Runs after the Try, so focus returns even when the dialog throws.
        FilmView.Focus()

    End Sub
#End Region

#Region "Twitter"
    Private Sub ButTweet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButTweet.Click
        Try
            ' Same flag order as ButShare_Click; with neither flag set, no tweet dialog opens and
            ' focus is not restored.
            If State(0) Then
                Tweet.State = "All" ' All Movies
            ElseIf State(1) Then
                Tweet.State = "Viewed" ' Viewed
            Else
                Exit Sub
            End If
            ' Unlike Share, this dialog is shown with this form as its owner.
            Tweet.ShowDialog(Me)
        Catch ex As Exception
        End Try
        FilmView.Focus()

    End Sub
#End Region

#Region "QR Code"
    Private Sub PicQRCode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PicQRCode.Click
        Try
            ' The selected film's IMDb link, read from the list now shown (all, viewed or
            ' favourite films). No selection, or a film without a link, opens nothing.
            Dim helper As New ViewHelper
            ' State(2) and State(1) are passed to FindInXml to pick the list to look in; a missing
            ' selection or a null result throws and is swallowed.
            Dim link As String = helper.FindInXml(FilmView.SelectedNode.Text, State(2), State(1)).ImdbLink
            If String.IsNullOrEmpty(link) Then Exit Sub
            QRCode.Link = link
            QRCode.ShowDialog(Me)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub PicQRCode_MouseEnter(ByVal sender As Object, ByVal e As EventArgs) Handles PicQRCode.MouseEnter
        Try
            ' The hand cursor shows that the picture can be clicked; MouseLeave restores the
            ' default so the hand does not stay on the form.
            Cursor = Cursors.Hand
        Catch ex As Exception 'just in case mouse cursor not set
        End Try
    End Sub

    Private Sub PicQRCode_MouseLeave(ByVal sender As Object, ByVal e As EventArgs) Handles PicQRCode.MouseLeave
        Try
            Cursor = Cursors.Default
        Catch ex As Exception 'just in case mouse cursor not set
        End Try
    End Sub
#End Region

#End Region

End Class
