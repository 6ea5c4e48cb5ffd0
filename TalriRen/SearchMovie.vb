''' <summary>
''' Runs a one-shot film search over the rows of TalriRenDB.FilmsTable and writes the hits into
''' Main.FilmView. The user picks one search mode from two radio groups. Their CheckedChanged
''' handlers enable only the matching input and uncheck the other group. ButSearch_Click validates
''' that input, clears the tree and passes a mode key plus the entered text to GetResults.
''' GetResults scans the visible rows, calls AddFilm for each match and raises the shared counter i,
''' then updates Main's total label and rating widgets and closes the dialog with OK. Clear, run
''' from the Load handler, resets the inputs and i, so each opening of the dialog starts from zero.
''' </summary>
Public Class SearchMovie

    ''' <summary>
    ''' Running number of matches, raised once after each successful AddFilm call in GetResults and
    ''' written to Main.LblTotal. Only Clear sets it back to 0, and Clear runs from the Load
    ''' handler, so the count covers one showing of the dialog.
    ''' </summary>
    Dim i As Integer = 0
    Private _Utils As Utils = Utils.GetSingleton

    Private Sub ButSearch_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButSearch.Click
        ' Disabled at once so a second click cannot start another scan. Every path that exits
        ' without searching turns it back on, while a search that runs closes the form instead.
        ButSearch.Enabled = False
        With Main.FilmView
            ' The radio buttons are tested in a fixed order and the first checked one decides the
            ' mode. The tree is cleared only once the input is accepted, so an empty or rejected
            ' entry leaves the previous results on screen.
            If RadMovie.Checked = True Then
                If Not String.IsNullOrEmpty(TxtMovieName.Text) Then
                    .Nodes.Clear()
                    GetResults("MovieName", TxtMovieName.Text)
                Else
                    ButSearch.Enabled = True
                    Exit Sub
                End If
            ElseIf RadDirector.Checked = True Then
                If Not String.IsNullOrEmpty(TxtDirector.Text) Then
                    .Nodes.Clear()
                    GetResults("Director", TxtDirector.Text)
                Else
                    ButSearch.Enabled = True
                    Exit Sub
                End If
            ElseIf RadCast.Checked = True Then
                If Not String.IsNullOrEmpty(TxtCast.Text) Then
                    .Nodes.Clear()
                    GetResults("Cast", TxtCast.Text)
                Else
                    ButSearch.Enabled = True
                    Exit Sub
                End If
            ElseIf RadBoxOffice.Checked = True Then
                ' Box office and running time must also pass IsNumeric, because GetResults
                ' converts them with CLng and CInt. An empty box just re-enables the button
                ' silently, while non-numeric text also shows a message.
                If Not String.IsNullOrEmpty(TxtBoxOffice.Text) AndAlso IsNumeric(TxtBoxOffice.Text) Then
                    .Nodes.Clear()
                    GetResults("US", TxtBoxOffice.Text)
                Else
                    If Not String.IsNullOrEmpty(TxtBoxOffice.Text) Then MessageBox.Show("The box office value must be a number.")
                    ButSearch.Enabled = True
                    Exit Sub
                End If
            ElseIf RadTime.Checked = True Then
                If Not String.IsNullOrEmpty(TxtTime.Text) AndAlso IsNumeric(TxtTime.Text) Then
                    .Nodes.Clear()
                    GetResults("Time", TxtTime.Text)
                Else
                    If Not String.IsNullOrEmpty(TxtTime.Text) Then MessageBox.Show("The running time must be a number.")
                    ButSearch.Enabled = True
                    Exit Sub
                End If
            ElseIf RadImdb.Checked = True Then
                ' The combo boxes only need non-empty text. Their values are converted later for
                ' each row, and a failed conversion there only makes that row fail to match.
                If Not String.IsNullOrEmpty(CmbImdb.Text) Then
                    .Nodes.Clear()
                    GetResults("Imdb", CmbImdb.Text)
                Else
                    ButSearch.Enabled = True
                    Exit Sub
                End If
            ElseIf RadCritics.Checked = True Then
                If Not String.IsNullOrEmpty(CmbCritics.Text) Then
                    .Nodes.Clear()
                    GetResults("Critics", CmbCritics.Text)
                Else
                    ButSearch.Enabled = True
                    Exit Sub
                End If
            ElseIf RadUsers.Checked = True Then
                If Not String.IsNullOrEmpty(CmbUsers.Text) Then
                    .Nodes.Clear()
                    GetResults("Users", CmbUsers.Text)
                Else
                    ButSearch.Enabled = True
                    Exit Sub
                End If
            ElseIf RadMyRating.Checked = True Then
                If Not String.IsNullOrEmpty(CmbMyRating.Text) Then
                    .Nodes.Clear()
                    GetResults("MyRating", CmbMyRating.Text)
                Else
                    ButSearch.Enabled = True
                    Exit Sub
                End If
            End If
        End With
    End Sub

    ''' <summary>
    ''' Scans FilmsTable once for the mode named by ByWhat and adds a node for each matching visible
    ''' row. An unknown ByWhat scans nothing but still reports the total and closes the form. Each
    ''' row test sits in a Try with an empty Catch, so a row whose field cannot be read or converted
    ''' is simply not a match and the scan goes on.
    ''' </summary>
    Private Sub GetResults(ByVal ByWhat As String, ByVal What As String)
        ' Progress position. It is raised only for rows whose Visible equals "TRUE", while
        ' FindProg.Maximum is set in Load to the count of all rows, so with hidden rows the bar
        ' stops short of full.
        Dim count As Integer = 0
        If ByWhat = "MovieName" Then
            For Each aRow As TalriRenData.FilmsTableRow In TalriRenDB.FilmsTable.Rows
                If aRow.Visible = "TRUE" Then
                    FindProg.Value = count
                    Try
                        ' Case-insensitive substring test: both sides are lowercased, so "ring"
                        ' matches a title containing "Ring".
                        If aRow.FilmName.ToLower.Contains(What.ToLower) Then
                            AddFilm(aRow)
                            i += 1
                        End If
                    Catch ex As Exception
                    End Try
                    count += 1
                End If
            Next
        ElseIf ByWhat = "Director" Then
            For Each aRow As TalriRenData.FilmsTableRow In TalriRenDB.FilmsTable.Rows
                If aRow.Visible = "TRUE" Then
                    FindProg.Value = count
                    Try
                        If aRow.Director.ToLower.Contains(What.ToLower) Then
                            AddFilm(aRow)
                            i += 1
                        End If
                    Catch ex As Exception
                    End Try
                    count += 1
                End If
            Next
        ElseIf ByWhat = "Cast" Then
            For Each aRow As TalriRenData.FilmsTableRow In TalriRenDB.FilmsTable.Rows
                If aRow.Visible = "TRUE" Then
                    FindProg.Value = count
                    Try
                        Dim newcast As String = String.Empty
                        If Not String.IsNullOrEmpty(aRow.Cast) Then
                            ' Cast text is split on each CR and each LF character separately, so a
                            ' CRLF pair yields an empty entry between lines, which the
                            ' IsNullOrEmpty test below drops.
                            Dim actors() As String = aRow.Cast.Split(vbCrLf.ToCharArray)
                            For Each newActor As String In actors
                                If Not String.IsNullOrEmpty(newActor) Then
                                    Try
                                        ' Keeps the text before the first hyphen, so "Name - Part"
                                        ' gives "Name ". A line with no hyphen makes IndexOf
                                        ' return -1, Substring throws, and the empty Catch leaves
                                        ' the whole line in place.
                                        newActor = newActor.Substring(0, newActor.IndexOf("-"))
                                    Catch ex As Exception
                                    End Try
                                    ' Names are joined with spaces into one string and searched as
                                    ' a whole, so a query can also match across the end of one
                                    ' name and the start of the next.
                                    newcast = newcast + newActor + " "
                                End If
                            Next
                            If newcast.ToLower.Contains(What.ToLower) Then
                                AddFilm(aRow)
                                i += 1
                            End If
                        End If
                    Catch ex As Exception
                    End Try
                    count += 1
                End If
            Next
        ElseIf ByWhat = "US" Then
            For Each aRow As TalriRenData.FilmsTableRow In TalriRenDB.FilmsTable.Rows
                Try
                    If aRow.Visible = "TRUE" Then
                        FindProg.Value = count
                        Try
                            ' Currency text is reduced to digits before conversion: "$1,250,000"
                            ' becomes "1250000", which CDbl turns into 1250000 for comparison with
                            ' the entered amount.
                            Dim newUS As String = aRow.BoxOffice
                            If Not String.IsNullOrEmpty(newUS) Then
                                newUS = newUS.Replace("$", "")
                                newUS = newUS.Replace(",", "")
                                ' RadUsBigger selects at-least and RadUsLower selects at-most;
                                ' with neither checked the test is equality. CLng rounds a
                                ' fractional entry to the nearest whole number with ties to even,
                                ' so "99.5" compares as 100 and "98.5" as 98.
                                If RadUsBigger.Checked = True Then
                                    If CDbl(newUS) >= CLng(What) Then
                                        AddFilm(aRow)
                                        i += 1
                                    End If
                                ElseIf RadUsLower.Checked = True Then
                                    If CDbl(newUS) <= CLng(What) Then
                                        AddFilm(aRow)
                                        i += 1
                                    End If
                                Else
                                    If CDbl(newUS) = CLng(What) Then
                                        AddFilm(aRow)
                                        i += 1
                                    End If
                                End If
                            End If
                        Catch ex As Exception
                        End Try
                        ' count advances for every visible row, even when the conversion above
                        ' threw, because it sits outside the inner Try.
                        count += 1
                    End If
                Catch ex As Exception
                End Try
            Next
        ElseIf ByWhat = "Time" Then
            For Each aRow As TalriRenData.FilmsTableRow In TalriRenDB.FilmsTable.Rows
                Try
                    If aRow.Visible = "TRUE" Then
                        FindProg.Value = count
                        Try
                            If RadUsBigger.Checked = True Then
                                ' Both sides go through CInt, so a Time value that is empty or not
                                ' numeric throws and the row is skipped. For example, with
                                ' RadUsBigger checked and 120 entered, a row with Time "135"
                                ' matches.
                                If CInt(aRow.Time) >= CInt(What) Then
                                    AddFilm(aRow)
                                    i += 1
                                End If
                            ElseIf RadUsLower.Checked = True Then
                                If CInt(aRow.Time) <= CInt(What) Then
                                    AddFilm(aRow)
                                    i += 1
                                End If
                            Else
                                If CInt(aRow.Time) = CInt(What) Then
                                    AddFilm(aRow)
                                    i += 1
                                End If
                            End If
                        Catch ex As Exception
                        End Try
                        count += 1
                    End If
                Catch ex As Exception
                End Try
            Next
        ElseIf ByWhat = "Imdb" Then
            For Each aRow As TalriRenData.FilmsTableRow In TalriRenDB.FilmsTable.Rows
                Try
                    If aRow.Visible = "TRUE" Then
                        FindProg.Value = count
                        Try
                            If RadUsBigger.Checked = True Then
                                ' The Imdb mode compares the Gold column, converted with CInt,
                                ' against the chosen combo value, using the same three-way choice
                                ' as Time.
                                If CInt(aRow.Gold) >= CInt(What) Then
                                    AddFilm(aRow)
                                    i += 1
                                End If
                            ElseIf RadUsLower.Checked = True Then
                                If CInt(aRow.Gold) <= CInt(What) Then
                                    AddFilm(aRow)
                                    i += 1
                                End If
                            Else
                                If CInt(aRow.Gold) = CInt(What) Then
                                    AddFilm(aRow)
                                    i += 1
                                End If
                            End If
                        Catch ex As Exception
                        End Try
                        count += 1
                    End If
                Catch ex As Exception
                End Try
            Next
        ElseIf ByWhat = "Critics" Then
            For Each aRow As TalriRenData.FilmsTableRow In TalriRenDB.FilmsTable.Rows
                Try
                    If aRow.Visible = "TRUE" Then
                        FindProg.Value = count
                        Try
                            ' Rows with an empty Critics value are passed over before any
                            ' comparison.
                            If Not String.IsNullOrEmpty(aRow.Critics) Then
                                If RadUsBigger.Checked = True Then
                                    ' Convert.ToChar needs a one-character string, so a longer
                                    ' combo entry throws for every row and nothing matches. The
                                    ' lowercased row text is compared with that character as
                                    ' strings. With RadUsBigger checked, a row matches when its
                                    ' value sorts at or before the character, for example "b" with
                                    ' "c" chosen, which is the opposite direction from the numeric
                                    ' branches.
                                    If aRow.Critics.ToLower <= Convert.ToChar(What.ToLower) Then
                                        AddFilm(aRow)
                                        i += 1
                                    End If
                                ElseIf RadUsLower.Checked = True Then
                                    If aRow.Critics.ToLower >= Convert.ToChar(What.ToLower) Then
                                        AddFilm(aRow)
                                        i += 1
                                    End If
                                Else
                                    If aRow.Critics.ToLower = Convert.ToChar(What.ToLower) Then
                                        AddFilm(aRow)
                                        i += 1
                                    End If
                                End If
                            End If
                        Catch ex As Exception
                        End Try
                        count += 1
                    End If
                Catch ex As Exception
                End Try
            Next
        ElseIf ByWhat = "Users" Then
            For Each aRow As TalriRenData.FilmsTableRow In TalriRenDB.FilmsTable.Rows
                Try
                    If aRow.Visible = "TRUE" Then
                        FindProg.Value = count
                        Try
                            If Not String.IsNullOrEmpty(aRow.Users) Then
                                If RadUsBigger.Checked = True Then
                                    ' Users follows the same single-character comparison as
                                    ' Critics, including its direction: RadUsLower keeps rows
                                    ' whose value sorts at or after the chosen character.
                                    If aRow.Users.ToLower <= Convert.ToChar(What.ToLower) Then
                                        AddFilm(aRow)
                                        i += 1
                                    End If
                                ElseIf RadUsLower.Checked = True Then
                                    If aRow.Users.ToLower >= Convert.ToChar(What.ToLower) Then
                                        AddFilm(aRow)
                                        i += 1
                                    End If
                                Else
                                    If aRow.Users.ToLower = Convert.ToChar(What.ToLower) Then
                                        AddFilm(aRow)
                                        i += 1
                                    End If
                                End If
                            End If
                        Catch ex As Exception
                        End Try
                        count += 1
                    End If
                Catch ex As Exception
                End Try
            Next
        ElseIf ByWhat = "MyRating" Then
            For Each aRow As TalriRenData.FilmsTableRow In TalriRenDB.FilmsTable.Rows
                Try
                    If aRow.Visible = "TRUE" Then
                        FindProg.Value = count
                        Try
                            If RadUsBigger.Checked = True Then
                                ' MyRating converts both sides with CInt, so an empty or
                                ' non-numeric rating makes the row fail to match rather than
                                ' stopping the scan.
                                If CInt(aRow.MyRating) >= CInt(What) Then
                                    AddFilm(aRow)
                                    i += 1
                                End If
                            ElseIf RadUsLower.Checked = True Then
                                If CInt(aRow.MyRating) <= CInt(What) Then
                                    AddFilm(aRow)
                                    i += 1
                                End If
                            Else
                                If CInt(aRow.MyRating) = CInt(What) Then
                                    AddFilm(aRow)
                                    i += 1
                                End If
                            End If
                        Catch ex As Exception
                        End Try
                        count += 1
                    End If
                Catch ex As Exception
                End Try
            Next
        End If
        ' Reached after every scan, including one with no hits, in which case the label reads "0
        ' Films".
        Main.LblTotal.Text = i.ToString + " Films"
        Main.CleanUp()
        Main.btnCopy()
        ' The rating panel, picture and label are hidden and both star raters are set to zero, so
        ' no rating display is left over beside the rebuilt tree.
        Main.PanTalriRenRating.Visible = False
        Main.PicURating.Visible = False
        Main.StarRater.CurrentRating = 0
        Main.Rater1.CurrentRating = 0
        Main.LblURating.Visible = False
        ' The dialog closes after every completed search, whether or not anything matched, with
        ' OK, so that ButSearch_Click in Main selects the first hit.
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    ''' <summary>
    ''' Builds one top-level node titled with the film name. It has a gold "Files" child holding
    ''' FilmPath and, when present, FilmPath2, and a cyan "SubTitles" child only when FilmSubs is
    ''' not empty. SubTitles can use index 1 because Files is added first, at index 0.
    ''' </summary>
    Private Sub AddFilm(ByVal dtRow As TalriRenData.FilmsTableRow)
        Dim newnode As New TreeNode
        newnode.Text = dtRow.FilmName

        newnode.Nodes.Add("Files")
        newnode.Nodes.Item(0).ForeColor = Color.Gold
        ' FilmPath is added without a check and outside any Try. If reading it throws, the
        ' exception reaches the Try around the call in GetResults, so the node is dropped and i is
        ' not incremented.
        newnode.Nodes.Item(0).Nodes.Add(dtRow.FilmPath)

        ' Second File
        Try
            ' The second path is optional, and a failure reading it is swallowed so the node is
            ' still added with just the first path.
            If Not String.IsNullOrEmpty(dtRow.FilmPath2) Then
                newnode.Nodes.Item(0).Nodes.Add(dtRow.FilmPath2)
            End If
        Catch ex As Exception
        End Try

        Try
            If Not String.IsNullOrEmpty(dtRow.FilmSubs) Then
                newnode.Nodes.Add("SubTitles")
                newnode.Nodes.Item(1).ForeColor = Color.Cyan
                newnode.Nodes.Item(1).Nodes.Add(dtRow.FilmSubs)
                Try
                    ' A second subtitle file is added only alongside a first one, so FilmSubs2 is
                    ' never read when FilmSubs is empty.
                    If Not String.IsNullOrEmpty(dtRow.FilmSubs2) Then
                        newnode.Nodes.Item(1).Nodes.Add(dtRow.FilmSubs2)
                    End If
                Catch ex As Exception
                End Try
            End If
        Catch ex As Exception
        End Try

        newnode.NodeFont = BoldFont
        ' The node is attached to Main's tree only after all its children are built, so an
        ' exception thrown earlier in this method adds nothing to the tree.
        Main.FilmView.Nodes.Add(newnode)

    End Sub

    ''' <summary>
    ''' Returns the dialog to its default state: film-name search, empty text boxes, the first item
    ''' in each combo, at-least comparison and a match count of 0. Setting SelectedIndex to 0
    ''' requires each combo to hold at least one item, or it throws.
    ''' </summary>
    Private Sub Clear()
        ' Checking RadMovie raises its CheckedChanged handler, which enables TxtMovieName and
        ' unchecks group 2, but only if it was not already checked. The explicit Enabled = False
        ' lines below set the other inputs either way.
        RadMovie.Checked = True
        TxtMovieName.Text = String.Empty
        TxtDirector.Text = String.Empty
        TxtDirector.Enabled = False
        TxtCast.Text = String.Empty
        TxtCast.Enabled = False
        TxtBoxOffice.Text = String.Empty
        TxtBoxOffice.Enabled = False
        TxtTime.Text = String.Empty
        TxtTime.Enabled = False
        CmbImdb.SelectedIndex = 0
        CmbImdb.Enabled = False
        CmbCritics.SelectedIndex = 0
        CmbCritics.Enabled = False
        CmbUsers.SelectedIndex = 0
        CmbUsers.Enabled = False
        CmbMyRating.SelectedIndex = 0
        CmbMyRating.Enabled = False
        RadUsBigger.Checked = True
        i = 0
    End Sub

    ''' <summary>
    ''' Load resets the form through Clear before sizing the progress bar. Maximum is the total row
    ''' count of FilmsTable, hidden rows included, and has to be set here because GetResults only
    ''' moves Value.
    ''' </summary>
    Private Sub SearchMovie_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Colors.Instance().LoadSearchColors()
        ButSearch.Enabled = True
        Clear()
        FindProg.Value = 0
        FindProg.Maximum = TalriRenDB.FilmsTable.Rows.Count
    End Sub

#Region "Search By"
    ''' <summary>
    ''' Each mode handler enables only its own input. Modes form a text group (film name, director,
    ''' cast) and a value group (the rest), and checking one mode clears the whole other group
    ''' through UnCheckGrp1 or UnCheckGrp2. Unchecking raises the other buttons' CheckedChanged, but
    ''' those handlers act only when Checked is True, so the calls do not cascade.
    ''' </summary>
    Private Sub RadMovie_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles RadMovie.CheckedChanged
        If RadMovie.Checked = True Then
            TxtMovieName.Enabled = True
            TxtDirector.Enabled = False
            TxtCast.Enabled = False
            TxtBoxOffice.Enabled = False
            TxtTime.Enabled = False
            CmbImdb.Enabled = False
            CmbCritics.Enabled = False
            CmbUsers.Enabled = False
            CmbMyRating.Enabled = False
            UnCheckGrp2()
        End If
    End Sub

    Private Sub RadDirector_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles RadDirector.CheckedChanged
        If RadDirector.Checked = True Then
            TxtMovieName.Enabled = False
            TxtDirector.Enabled = True
            TxtCast.Enabled = False
            TxtBoxOffice.Enabled = False
            TxtTime.Enabled = False
            CmbImdb.Enabled = False
            CmbCritics.Enabled = False
            CmbUsers.Enabled = False
            CmbMyRating.Enabled = False
            UnCheckGrp2()
        End If
    End Sub

    Private Sub RadCast_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles RadCast.CheckedChanged
        If RadCast.Checked = True Then
            TxtMovieName.Enabled = False
            TxtDirector.Enabled = False
            TxtCast.Enabled = True
            TxtBoxOffice.Enabled = False
            TxtTime.Enabled = False
            CmbImdb.Enabled = False
            CmbCritics.Enabled = False
            CmbUsers.Enabled = False
            CmbMyRating.Enabled = False
            UnCheckGrp2()
        End If
    End Sub

    ''' <summary>
    ''' The value-group handlers clear group 1 instead of group 2. RadUsBigger and RadUsLower are
    ''' left alone by every mode change, so the chosen comparison carries over between value modes.
    ''' </summary>
    Private Sub RadBoxOffice_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles RadBoxOffice.CheckedChanged
        If RadBoxOffice.Checked = True Then
            TxtMovieName.Enabled = False
            TxtDirector.Enabled = False
            TxtCast.Enabled = False
            TxtBoxOffice.Enabled = True
            TxtTime.Enabled = False
            CmbImdb.Enabled = False
            CmbCritics.Enabled = False
            CmbUsers.Enabled = False
            CmbMyRating.Enabled = False
            UnCheckGrp1()
        End If
    End Sub

    Private Sub RadTime_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles RadTime.CheckedChanged
        If RadTime.Checked = True Then
            TxtMovieName.Enabled = False
            TxtDirector.Enabled = False
            TxtCast.Enabled = False
            TxtBoxOffice.Enabled = False
            TxtTime.Enabled = True
            CmbImdb.Enabled = False
            CmbCritics.Enabled = False
            CmbUsers.Enabled = False
            CmbMyRating.Enabled = False
            UnCheckGrp1()
        End If
    End Sub

    Private Sub RadImdb_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles RadImdb.CheckedChanged
        If RadImdb.Checked = True Then
            TxtMovieName.Enabled = False
            TxtDirector.Enabled = False
            TxtCast.Enabled = False
            TxtBoxOffice.Enabled = False
            TxtTime.Enabled = False
            CmbImdb.Enabled = True
            CmbCritics.Enabled = False
            CmbUsers.Enabled = False
            CmbMyRating.Enabled = False
            UnCheckGrp1()
        End If
    End Sub

    Private Sub RadCritics_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles RadCritics.CheckedChanged
        If RadCritics.Checked = True Then
            TxtMovieName.Enabled = False
            TxtDirector.Enabled = False
            TxtCast.Enabled = False
            TxtBoxOffice.Enabled = False
            TxtTime.Enabled = False
            CmbImdb.Enabled = False
            CmbCritics.Enabled = True
            CmbUsers.Enabled = False
            CmbMyRating.Enabled = False
            UnCheckGrp1()
        End If
    End Sub

    Private Sub RadUsers_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles RadUsers.CheckedChanged
        If RadUsers.Checked = True Then
            TxtMovieName.Enabled = False
            TxtDirector.Enabled = False
            TxtCast.Enabled = False
            TxtBoxOffice.Enabled = False
            TxtTime.Enabled = False
            CmbImdb.Enabled = False
            CmbCritics.Enabled = False
            CmbUsers.Enabled = True
            CmbMyRating.Enabled = False
            UnCheckGrp1()
        End If
    End Sub

    Private Sub RadMyRating_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles RadMyRating.CheckedChanged
        If RadMyRating.Checked = True Then
            TxtMovieName.Enabled = False
            TxtDirector.Enabled = False
            TxtCast.Enabled = False
            TxtBoxOffice.Enabled = False
            TxtTime.Enabled = False
            CmbImdb.Enabled = False
            CmbCritics.Enabled = False
            CmbUsers.Enabled = False
            CmbMyRating.Enabled = True
            UnCheckGrp1()
        End If
    End Sub

    ''' <summary>
    ''' Clears the text-group buttons; called only from the value-group handlers.
    ''' </summary>
    Private Sub UnCheckGrp1()
        RadMovie.Checked = False
        RadDirector.Checked = False
        RadCast.Checked = False
    End Sub

    ''' <summary>
    ''' Clears the value-group buttons; called only from the text-group handlers, including the one
    ''' that Clear triggers by checking RadMovie.
    ''' </summary>
    Private Sub UnCheckGrp2()
        RadBoxOffice.Checked = False
        RadTime.Checked = False
        RadImdb.Checked = False
        RadCritics.Checked = False
        RadUsers.Checked = False
        RadMyRating.Checked = False
    End Sub
#End Region

End Class
