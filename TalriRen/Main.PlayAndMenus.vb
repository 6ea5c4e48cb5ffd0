' Handles the main form's menu commands: listing the viewed films, starting playback of the
' selected film, restoring the window from full screen, and the help and context-menu actions on a
' film. TSViewed_Click builds each film as a top-level FilmView node with a "Files" child at index
' 0 and, when there are subtitles, a "SubTitles" child at index 1. TSPlayFilm_Click and
' OpenFileLocation_Click read paths back by those positions, so this shape must stay the same in
' all three. The State array records which list is shown, and EditMenu_Click reads it. Each
' database action uses a ViewHelper made for that one click and disposed afterwards, and most
' handlers swallow exceptions, so a failure ends the handler quietly.
#Region "Imports"

Imports System.IO
Imports System.Xml.XPath
Imports System.Xml.Serialization
Imports System.CodeDom.Compiler
Imports System.Security
Imports ShaperRater
Imports WatTmdb
Imports Microsoft.Win32
Imports TvdbLib.Data
Imports TvdbLib
Imports TvdbLib.Cache

Imports System.Drawing.Text
Imports System.Drawing.Drawing2D

Imports System.Text.RegularExpressions.Regex

#End Region

Partial Public Class Main
    Inherits System.Windows.Forms.Form

#Region " Global Parameters "
#End Region

#Region " Controls "
    ''' <summary>
    ''' Declared WithEvents so the Handles clauses below can attach their Click handlers.
    ''' </summary>
    Friend WithEvents DeleteGraphicsMenu As System.Windows.Forms.ToolStripMenuItem

    Friend WithEvents AddToViewed As System.Windows.Forms.ToolStripMenuItem

#End Region


#Region " Menu Items "

    ''' <summary>
    ''' Fills FilmView with the films from the Viewed table whose Visible column holds the text
    ''' "TRUE", hiding the panels behind a progress picture while it works. The number of films
    ''' added goes to LblTotal.
    ''' </summary>
    Private Sub TSViewed_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TSViewed.Click

        ' TSFind is disabled here and this handler does not enable it again.
        TSFind.Enabled = False
        Dim searchHelper As New ViewHelper()
        Dim filmscount As Integer = 0

        Try

            ' An empty Viewed table returns before any panel is hidden, so the current list stays
            ' on screen; the Finally block still disposes the helper.
            If searchHelper.IsEmpty(EnumDB.Viewed) Then Return

            ' Show loading screen
            MainPanel.Visible = False
            CustomPanel1.Visible = False
            ' Centres the progress picture across the width and within Height - 59 vertically; for
            ' a 1000 by 700 form and a 100 by 100 picture, x = 500 - 50 = 450 and y = 641 / 2 - 50
            ' = 270.5, which CInt rounds to the even 270.
            Dim progressPoint As New Point(CInt(Me.Width / 2 - PicProgress.Width / 2), CInt(((Me.Height - 59) / 2) - PicProgress.Height / 2))
            PicProgress.Location = progressPoint
            PicProgress.Visible = True
            ' DoEvents lets the form repaint so the progress picture shows before the loop starts.
            Application.DoEvents()

            CleanUp()

            ' Sorting is off while nodes are added one by one and is done once by the Sort call
            ' after the loop.
            FilmView.Sorted = False
            ' Sets which context-menu entries show for the Viewed list; what each position means
            ' is fixed by RightClickMenuVisible.
            RightClickMenuVisible(False, False, False, False, True, False, False, True, False, False,
                 False, False, False, False, True, False, False, True, True)


            ' State(1) marks the Viewed list as current, and EditMenu_Click reads it to pass
            ' "Viewed" to EditMovieInfo.
            State(0) = False
            State(1) = True
            State(2) = False

            FilmView.Nodes.Clear()

            For Each row As TalriRenData.ViewedRow In TalriRenDB.Viewed.Rows

                ' A row that throws, for instance on a null column of the typed row, is skipped
                ' and not counted; the other rows still load.
                Try

                    If row.Visible = "TRUE" Then

                        Dim Player As New TreeNode
                        Player.Text = row.FilmName


                        ' A film without FilmPath gets no children at all, so playing it or
                        ' opening its location fails inside those handlers' own Try blocks.
                        If Not String.IsNullOrEmpty(row.FilmPath) Then

                            Player.Nodes.Add("Files")
                            Player.Nodes(0).ForeColor = Color.Gold
                            Player.Nodes(0).Nodes.Add(row.FilmPath)

                            Try
                                If Not String.IsNullOrEmpty(row.FilmPath2) Then Player.Nodes(0).Nodes.Add(row.FilmPath2)
                            Catch ex As Exception
                            End Try

                            ' Subtitles are only added when a file path exists, which keeps
                            ' "SubTitles" at index 1 directly after "Files".
                            Try
                                If Not String.IsNullOrEmpty(row.FilmSubs) Then
                                    Player.Nodes.Add("SubTitles")
                                    Player.Nodes(1).ForeColor = Color.Cyan
                                    Player.Nodes(1).Nodes.Add(row.FilmSubs)
                                    Try
                                        If Not String.IsNullOrEmpty(row.FilmSubs2) Then Player.Nodes(1).Nodes.Add(row.FilmSubs2)
                                    Catch ex As Exception
                                    End Try
                                End If
                            Catch ex As Exception
                            End Try

                        End If

                        FilmView.Nodes.Add(Player)
                        ' Bold marks the film node; ChangeNodesFonts later keeps bold nodes bold
                        ' when the font size changes.
                        FilmView.Nodes(FilmView.Nodes.Count - 1).NodeFont = BoldFont

                        filmscount += 1
                    End If
                Catch ex As Exception
                End Try
            Next

            ' With no visible rows the last-node index is -1, this line throws, and the Catch
            ' below leaves LblTotal empty.
            FilmView.Nodes(FilmView.Nodes.Count - 1).EnsureVisible()

            FilmView.Sort()
            FilmView.Update()

            ' Selecting the first node after sorting raises the tree's AfterSelect event for the
            ' first film in sort order.
            FilmView.SelectedNode = FilmView.Nodes(0)

            LblTotal.Text = filmscount.ToString & " Films"

        Catch ex As Exception
            ' Reaching here after some films were added still reports how many were loaded.
            If filmscount = 0 Then
                LblTotal.Text = String.Empty
            Else
                LblTotal.Text = filmscount.ToString & " Films"
            End If
        Finally
            searchHelper.Dispose()
        End Try


        ' The panels are made visible only after this call, so ButVisual_Click runs while they are
        ' still hidden.
        If My.Settings.DefaultViewThumb Then
            ButVisual_Click(Nothing, Nothing)
        End If

        ' Visible Stuff again
        FilmView.Visible = True
        PicProgress.Visible = False
        MainPanel.Visible = True

        FilmView.Focus()

    End Sub

    ''' <summary>
    ''' Plays the selected film by how many paths its "Files" node holds: more than two are episodes
    ''' and one is picked in a dialog, exactly two are a two-disc film, and one is a single file or
    ''' a DVD folder. With DefaultPlayer set, the quoted path is handed to the shell so its
    ''' registered program opens it; otherwise frame counts and subtitles are gathered for
    ''' Utils.PlayFile. SelectedNode must be a film node: a child node or no selection throws, and
    ''' the outer Catch ends the handler.
    ''' </summary>
    Private Sub TSPlayFilm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSPlayFilm.Click

        Try

            Dim cd1FrameCount As String = String.Empty
            Dim FileName As String = String.Empty
            Dim cd2FileName As String = String.Empty
            Dim cd2FrameCount As String = String.Empty
            Dim cdsub As String = String.Empty
            Dim cd2sub As String = String.Empty

            ' Example: a series with three episode files gives a count of 3 and takes this branch;
            ' two files go to the disc branch below.
            If FilmView.SelectedNode.Nodes(0).Nodes.Count > 2 Then
                Dim Episodeslist As New List(Of String)

                For Each fileNode As TreeNode In FilmView.SelectedNode.Nodes(0).Nodes
                    Episodeslist.Add(fileNode.Text)
                Next

                Dim choice As String = String.Empty
                ' Episodes gets the paths in names before ShowDialog and gives the choice back in
                ' selected; an empty selected ends the handler without playing anything.
                Episodes.names = Episodeslist
                Episodes.ShowDialog(Me)

                If Not String.IsNullOrEmpty(Episodes.selected) Then
                    choice = Episodes.selected
                Else
                    Return
                End If

                If My.Settings.DefaultPlayer Then
                    ' Only the chosen episode opens; no frame count or subtitle is looked up on
                    ' this path.
                    System.Diagnostics.Process.Start("""" & choice & """")
                Else
                    Try
                        ' Is64Bit picks which MediaInfo wrapper class is built; both are opened
                        ' and queried with the same calls.
                        If Is64Bit Then
                            Dim cd1Info As New MediaInfo64

                            cd1Info.Open(choice)
                            ' Reads the frame count of the first video stream as text. If opening
                            ' or reading fails, cd1FrameCount stays empty and playback still goes ahead.
                            cd1FrameCount = cd1Info.Get_(StreamKind.Visual, 0, "FrameCount", InfoKind.Text, InfoKind.Name)
                        Else
                            Dim cd1Info As New MediaInfo32

                            cd1Info.Open(choice)
                            cd1FrameCount = cd1Info.Get_(StreamKind.Visual, 0, "FrameCount", InfoKind.Text, InfoKind.Name)
                        End If


                    Catch ex As Exception
                    End Try

                    FileName = choice
                    ' An episode is a single file, so the second-disc values are passed empty.
                    cd2FileName = String.Empty
                    cd2FrameCount = String.Empty
                    Dim sub1 As String = String.Empty
                    ' A series without subtitles has no "SubTitles" node, so there is nothing to match.
                    If FilmView.SelectedNode.Nodes.Count > 1 Then
                    For Each fileNode As TreeNode In FilmView.SelectedNode.Nodes(1).Nodes
                        ' Matches a subtitle by the episode's file name without extension:
                        ' choosing "D:\Show\S01E02.avi" looks for "S01E02", so
                        ' "D:\Show\S01E02.srt" is taken. The first match wins, none leaves sub1
                        ' empty, and the match is case-sensitive.
                        If fileNode.Text.Contains(System.IO.Path.GetFileNameWithoutExtension(choice)) Then
                            sub1 = fileNode.Text
                            Exit For
                        End If
                    Next
                    End If

                    cdsub = sub1
                    cd2sub = String.Empty

                    Utils.PlayFile(FileName, cd1FrameCount, cd2FileName, cd2FrameCount, cdsub, cd2sub)
                End If

                Return
            ElseIf FilmView.SelectedNode.Nodes(0).Nodes.Count > 1 Then
                If My.Settings.DefaultPlayer Then
                    ' With DefaultPlayer only the first listed file is opened.
                    System.Diagnostics.Process.Start("""" & FilmView.SelectedNode.Nodes(0).Nodes(0).Text & """")
                Else
                    ' The disc-one markers are "cd1", "cd 1", "cd-1", "1cd" and ".1.";
                    ' "Film.CD1.avi" lower-cases to "film.cd1.avi" and matches, so Nodes(0) plays
                    ' as disc one and Nodes(1) as disc two. If the first file carries neither a
                    ' disc-one nor a disc-two marker, nothing is played.
                    If FilmView.SelectedNode.Nodes(0).Nodes(0).Text.ToLower.Contains("cd1") _
                        OrElse FilmView.SelectedNode.Nodes(0).Nodes(0).Text.ToLower.Contains("cd 1") _
                        OrElse FilmView.SelectedNode.Nodes(0).Nodes(0).Text.ToLower.Contains("cd-1") _
                        OrElse FilmView.SelectedNode.Nodes(0).Nodes(0).Text.ToLower.Contains("1cd") _
                        OrElse FilmView.SelectedNode.Nodes(0).Nodes(0).Text.ToLower.Contains(".1.") Then


                        ' Both frame counts share one Try, so a failure on disc one also leaves
                        ' cd2FrameCount empty.
                        Try
                            If Is64Bit Then
                                Dim cd1Info As New MediaInfo64

                                cd1Info.Open(FilmView.SelectedNode.Nodes(0).Nodes(0).Text)
                                cd1FrameCount = cd1Info.Get_(StreamKind.Visual, 0, "FrameCount", InfoKind.Text, InfoKind.Name)

                                Dim cd2Info As New MediaInfo64

                                cd2Info.Open(FilmView.SelectedNode.Nodes(0).Nodes(1).Text)
                                cd2FrameCount = cd2Info.Get_(StreamKind.Visual, 0, "FrameCount", InfoKind.Text, InfoKind.Name)
                            Else
                                Dim cd1Info As New MediaInfo32

                                cd1Info.Open(FilmView.SelectedNode.Nodes(0).Nodes(0).Text)
                                cd1FrameCount = cd1Info.Get_(StreamKind.Visual, 0, "FrameCount", InfoKind.Text, InfoKind.Name)

                                Dim cd2Info As New MediaInfo32

                                cd2Info.Open(FilmView.SelectedNode.Nodes(0).Nodes(1).Text)
                                cd2FrameCount = cd2Info.Get_(StreamKind.Visual, 0, "FrameCount", InfoKind.Text, InfoKind.Name)
                            End If


                        Catch ex As Exception
                        End Try

                        FileName = FilmView.SelectedNode.Nodes(0).Nodes(0).Text
                        ' cd2FileName carries the second disc's path into PlayFile.
                        cd2FileName = FilmView.SelectedNode.Nodes(0).Nodes(1).Text

                        ' Subtitles are assigned only when the film has a "SubTitles" node;
                        ' otherwise cdsub and cd2sub keep their empty starting values.
                        If FilmView.SelectedNode.Nodes.Count = 2 Then
                            ' With two subtitle files, a disc-one marker on the first puts it in
                            ' cdsub and the second in cd2sub; without that marker the pair is
                            ' taken in reverse, whatever the second file is named.
                            If FilmView.SelectedNode.Nodes(1).Nodes.Count = 2 Then
                                If FilmView.SelectedNode.Nodes(1).Nodes(0).Text.ToLower.Contains("cd1") _
                                    OrElse FilmView.SelectedNode.Nodes(1).Nodes(0).Text.ToLower.Contains("cd 1") _
                                    OrElse FilmView.SelectedNode.Nodes(1).Nodes(0).Text.ToLower.Contains("cd-1") _
                                    OrElse FilmView.SelectedNode.Nodes(1).Nodes(0).Text.ToLower.Contains("1cd") _
                                    OrElse FilmView.SelectedNode.Nodes(1).Nodes(0).Text.ToLower.Contains(".1.") Then

                                    cdsub = FilmView.SelectedNode.Nodes(1).Nodes(0).Text
                                    cd2sub = FilmView.SelectedNode.Nodes(1).Nodes(1).Text
                                Else
                                    cdsub = FilmView.SelectedNode.Nodes(1).Nodes(1).Text
                                    cd2sub = FilmView.SelectedNode.Nodes(1).Nodes(0).Text
                                End If
                            Else
                                ' With any other count only the first subtitle file is looked at:
                                ' it goes to disc one when it carries a disc-one marker and to
                                ' disc two otherwise.
                                If FilmView.SelectedNode.Nodes(1).Nodes(0).Text.ToLower.Contains("cd1") _
                                    OrElse FilmView.SelectedNode.Nodes(1).Nodes(0).Text.ToLower.Contains("cd 1") _
                                    OrElse FilmView.SelectedNode.Nodes(1).Nodes(0).Text.ToLower.Contains("cd-1") _
                                    OrElse FilmView.SelectedNode.Nodes(1).Nodes(0).Text.ToLower.Contains("1cd") _
                                    OrElse FilmView.SelectedNode.Nodes(1).Nodes(0).Text.ToLower.Contains(".1.") Then

                                    cdsub = FilmView.SelectedNode.Nodes(1).Nodes(0).Text
                                    cd2sub = String.Empty
                                Else
                                    cdsub = String.Empty
                                    cd2sub = FilmView.SelectedNode.Nodes(1).Nodes(0).Text
                                End If
                            End If
                        End If

                        Utils.PlayFile(FileName, cd1FrameCount, cd2FileName, cd2FrameCount, cdsub, cd2sub)

                    ElseIf FilmView.SelectedNode.Nodes(0).Nodes(0).Text.ToLower.Contains("cd2") _
                        OrElse FilmView.SelectedNode.Nodes(0).Nodes(0).Text.ToLower.Contains("cd 2") _
                        OrElse FilmView.SelectedNode.Nodes(0).Nodes(0).Text.ToLower.Contains("cd-2") _
                        OrElse FilmView.SelectedNode.Nodes(0).Nodes(0).Text.ToLower.Contains("2cd") _
                        OrElse FilmView.SelectedNode.Nodes(0).Nodes(0).Text.ToLower.Contains(".2.") Then

                        ' Here the first file carries a disc-two marker, so the indices are
                        ' swapped: Nodes(1) is read and played as disc one and Nodes(0) as disc
                        ' two.
                        Try
                            If Is64Bit Then
                                Dim cd1Info As New MediaInfo64

                                cd1Info.Open(FilmView.SelectedNode.Nodes(0).Nodes(1).Text)
                                cd1FrameCount = cd1Info.Get_(StreamKind.Visual, 0, "FrameCount", InfoKind.Text, InfoKind.Name)

                                Dim cd2Info As New MediaInfo64

                                cd2Info.Open(FilmView.SelectedNode.Nodes(0).Nodes(0).Text)
                                cd2FrameCount = cd2Info.Get_(StreamKind.Visual, 0, "FrameCount", InfoKind.Text, InfoKind.Name)
                            Else
                                Dim cd1Info As New MediaInfo32

                                cd1Info.Open(FilmView.SelectedNode.Nodes(0).Nodes(1).Text)
                                cd1FrameCount = cd1Info.Get_(StreamKind.Visual, 0, "FrameCount", InfoKind.Text, InfoKind.Name)

                                Dim cd2Info As New MediaInfo32

                                cd2Info.Open(FilmView.SelectedNode.Nodes(0).Nodes(0).Text)
                                cd2FrameCount = cd2Info.Get_(StreamKind.Visual, 0, "FrameCount", InfoKind.Text, InfoKind.Name)
                            End If
                        Catch ex As Exception
                        End Try

                        FileName = FilmView.SelectedNode.Nodes(0).Nodes(1).Text
                        cd2FileName = FilmView.SelectedNode.Nodes(0).Nodes(0).Text

                        ' Subtitles are ordered by their own markers, separately from how the
                        ' video files were ordered.
                        If FilmView.SelectedNode.Nodes.Count = 2 Then
                            If FilmView.SelectedNode.Nodes(1).Nodes.Count = 2 Then
                                If FilmView.SelectedNode.Nodes(1).Nodes(0).Text.ToLower.Contains("cd1") _
                                    OrElse FilmView.SelectedNode.Nodes(1).Nodes(0).Text.ToLower.Contains("cd 1") _
                                    OrElse FilmView.SelectedNode.Nodes(1).Nodes(0).Text.ToLower.Contains("cd-1") _
                                    OrElse FilmView.SelectedNode.Nodes(1).Nodes(0).Text.ToLower.Contains("1cd") _
                                    OrElse FilmView.SelectedNode.Nodes(1).Nodes(0).Text.ToLower.Contains(".1.") Then

                                    cdsub = FilmView.SelectedNode.Nodes(1).Nodes(0).Text
                                    cd2sub = FilmView.SelectedNode.Nodes(1).Nodes(1).Text
                                Else
                                    cdsub = FilmView.SelectedNode.Nodes(1).Nodes(1).Text
                                    cd2sub = FilmView.SelectedNode.Nodes(1).Nodes(0).Text
                                End If
                            Else
                                If FilmView.SelectedNode.Nodes(1).Nodes(0).Text.ToLower.Contains("cd1") _
                                    OrElse FilmView.SelectedNode.Nodes(1).Nodes(0).Text.ToLower.Contains("cd 1") _
                                    OrElse FilmView.SelectedNode.Nodes(1).Nodes(0).Text.ToLower.Contains("cd-1") _
                                    OrElse FilmView.SelectedNode.Nodes(1).Nodes(0).Text.ToLower.Contains("1cd") _
                                    OrElse FilmView.SelectedNode.Nodes(1).Nodes(0).Text.ToLower.Contains(".1.") Then

                                    cdsub = FilmView.SelectedNode.Nodes(1).Nodes(0).Text
                                    cd2sub = String.Empty
                                Else
                                    cdsub = String.Empty
                                    cd2sub = FilmView.SelectedNode.Nodes(1).Nodes(0).Text
                                End If
                            End If
                        End If

                        Utils.PlayFile(FileName, cd1FrameCount, cd2FileName, cd2FrameCount, cdsub, cd2sub)
                    End If
                End If

                Return

            Else

                ' A single path containing "video_ts", in any letter case, is treated as a DVD
                ' folder and sent to a separate player; any other path is a plain video file.
                If Not FilmView.SelectedNode.Nodes(0).Nodes(0).Text.ToLower.Contains("video_ts") Then
                    If My.Settings.DefaultPlayer Then
                        System.Diagnostics.Process.Start("""" & FilmView.SelectedNode.Nodes(0).Nodes(0).Text & """")
                    Else
                        ' With UseCommandLine set, the frame count is not read and cd1FrameCount is
                        ' passed empty.
                        If Not My.Settings.UseCommandLine Then
                            Try
                                If Is64Bit Then
                                    Dim cd1Info As New MediaInfo64

                                    cd1Info.Open(FilmView.SelectedNode.Nodes(0).Nodes(0).Text)
                                    cd1FrameCount = cd1Info.Get_(StreamKind.Visual, 0, "FrameCount", InfoKind.Text, InfoKind.Name)

                                Else
                                    Dim cd1Info As New MediaInfo32

                                    cd1Info.Open(FilmView.SelectedNode.Nodes(0).Nodes(0).Text)
                                    cd1FrameCount = cd1Info.Get_(StreamKind.Visual, 0, "FrameCount", InfoKind.Text, InfoKind.Name)

                                End If


                            Catch ex As Exception

                            End Try
                        End If

                        FileName = FilmView.SelectedNode.Nodes(0).Nodes(0).Text
                        cd2FileName = String.Empty
                        cd2FrameCount = String.Empty

                        ' A single-file film takes the first subtitle file, if there is one, as
                        ' cdsub; disc two gets nothing.
                        If FilmView.SelectedNode.Nodes.Count = 2 Then
                            cdsub = FilmView.SelectedNode.Nodes(1).Nodes(0).Text
                            cd2sub = String.Empty
                        Else
                            cdsub = String.Empty
                            cd2sub = String.Empty
                        End If

                        Utils.PlayFile(FileName, cd1FrameCount, cd2FileName, cd2FrameCount, cdsub, cd2sub)

                    End If
                ElseIf FilmView.SelectedNode.Nodes(0).Nodes(0).Text.ToLower.Contains("video_ts") Then
                    If My.Settings.DefaultPlayer Then
                        System.Diagnostics.Process.Start("""" & FilmView.SelectedNode.Nodes(0).Nodes(0).Text & """")
                    Else
                        ' The executable is chosen by whether the lower-cased Mv2PlayerDir
                        ' contains the text tested here; each branch checks that its executable
                        ' exists in that folder and otherwise tells the user to set the directory.
                        If My.Settings.Mv2PlayerDir.ToLower.Contains("bsplay") Then
                            Try
                                ' The folder path is passed quoted so a path with spaces arrives
                                ' as one argument.
                                If System.IO.File.Exists(My.Settings.Mv2PlayerDir & "\bsplayer.exe") Then
                                    System.Diagnostics.Process.Start(My.Settings.Mv2PlayerDir & "\bsplayer.exe", """" & FilmView.SelectedNode.Nodes(0).Nodes(0).Text & """")
                                Else
                                    MsgBox("Please Set BSPlayer Directory In Settings", MsgBoxStyle.Critical)
                                End If
                            Catch ex As Exception
                            End Try
                        Else

                            Try
                                If System.IO.File.Exists(My.Settings.Mv2PlayerDir & "\Mv2PlayerPlus.exe") Then
                                    System.Diagnostics.Process.Start(My.Settings.Mv2PlayerDir & "\Mv2PlayerPlus.exe", """" & FilmView.SelectedNode.Nodes(0).Nodes(0).Text & """")
                                Else
                                    MsgBox("Please Set Mv2Player Directory In Settings", MsgBoxStyle.Critical)
                                End If
                            Catch ex As Exception
                            End Try
                        End If
                    End If
                End If
            End If

        Catch ex As Exception
        End Try


    End Sub

    ''' <summary>
    ''' Leaves full-screen mode: every control gets back the size, font and location stored in Sizes
    ''' under its name, the animation and font-size fields return to normal values, and the window
    ''' goes back to a fixed border. The panels stay hidden behind the progress picture until the
    ''' end, so any exception ends the handler with them still hidden.
    ''' </summary>
    Private Sub TSRestore_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSRestore.Click

        Try

            Maximized = False

            'Visble False
            MainPanel.Visible = False
            CustomPanel1.Visible = False

            Application.DoEvents()

            Dim progressPoint As New Point(CInt(Me.Width / 2 - PicProgress.Width / 2), CInt(((Me.Height - 59) / 2) - PicProgress.Height / 2))
            PicProgress.Location = progressPoint
            PicProgress.Visible = True

            Application.DoEvents()

            ' These separators and the Restore and Shutdown items are hidden again in normal mode.
            ToolStripSeparator8.Visible = False
            TSRestore.Visible = False
            ToolStripSeparator9.Visible = False
            TSShutdown.Visible = False

            WindowState = FormWindowState.Normal

            Dim temp As Control

            ' PictureBox4 itself keeps its current size, font and location, but the controls
            ' inside it are still restored by the inner loop.
            For Each Ctl As Control In Me.Controls
                If Ctl.Name <> "PictureBox4" Then
                    Ctl.Size = DirectCast(Sizes(Ctl.Name)(0), Size)
                    Ctl.Font = DirectCast(Sizes(Ctl.Name)(1), Font)
                    Ctl.Location = DirectCast(Sizes(Ctl.Name)(2), Point)
                End If

                ' GetNextControl(temp, True) on Ctl walks the controls inside Ctl in tab order,
                ' nested ones included, and returns Nothing after the last; a control with no
                ' children ends the loop at once.
                temp = Ctl
                Do
                    temp = Ctl.GetNextControl(temp, True)
                    If temp IsNot Nothing Then

                        temp.Size = DirectCast(Sizes(temp.Name)(0), Size)
                        temp.Font = DirectCast(Sizes(temp.Name)(1), Font)
                        temp.Location = DirectCast(Sizes(temp.Name)(2), Point)

                    End If
                Loop Until temp Is Nothing
            Next

            ' The "Animate" entry holds the four plot animation values by position, 0 to 3, in the
            ' order assigned here.
            PlotOrgSize = CInt(Sizes("Animate")(0))
            PlotOrgBeforeFinish = CInt(Sizes("Animate")(1))
            PlotExpandSize = CInt(Sizes("Animate")(2))
            PlotExpandSBeforeFinish = CInt(Sizes("Animate")(3))
            ' The font sizes are set to fixed normal values rather than read from Sizes;
            ' ChangeNodesFonts below uses FontSize to rebuild the node fonts.
            FontSize = 11
            QuoteFontSize = 11
            QuoteHeaderFontSize = 10
            CommentFontSize = 11
            CommentHeaderFontSize = 10
            VisualRater.RadiusOuter = 10
            StarRater.RadiusOuter = 10

            Application.DoEvents()

            Me.FormBorderStyle = Windows.Forms.FormBorderStyle.FixedSingle
            ' SetVisibleCore(True) shows the form again after its border style changes.
            Me.SetVisibleCore(True)

            ' True leaves FilmView's own font as just restored from Sizes and only rebuilds the
            ' node fonts.
            ChangeNodesFonts(True)

            ' Visible Stuff again
            FilmView.Visible = True
            PicProgress.Visible = False
            MainPanel.Visible = True
            ' Tag gets back the value kept in _orginalTag.
            Me.Tag = _orginalTag
            FilmView.Focus()

        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Builds the tree's bold and regular fonts again at FontSize and gives them to every film
    ''' node that has one (bold marks a film with information). Full screen also gives the tree
    ''' the bold font as its own; a restore has already put the tree's own font back from Sizes.
    ''' </summary>
    Private Sub ChangeNodesFonts(ByVal Restore As Boolean)
        Try
            BoldFont = New Font(BoldFont.FontFamily, FontSize, FontStyle.Bold)
            RegularFont = New Font(RegularFont.FontFamily, FontSize, FontStyle.Regular)
            If Not Restore Then FilmView.Font = BoldFont
            For Each n As TreeNode In FilmView.Nodes
                ' Only top-level nodes are visited; a node without its own NodeFont keeps drawing
                ' with the tree's font.
                If n.NodeFont IsNot Nothing Then n.NodeFont = If(n.NodeFont.Bold, BoldFont, RegularFont)
            Next
        Catch ex As Exception
        End Try
    End Sub

#End Region

#Region " Help Menu "

    Private Sub TSAbout_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TSAbout.Click

        Try
            About.ShowDialog()
        Catch ex As Exception
        End Try

    End Sub

    Private Sub TSPurchase_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSPurchase.Click
        Purchase.ShowDialog(Me)
    End Sub

    Private Sub TSHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSHelp.Click
        ' The help file must sit in the application's startup folder; the shell opens it with its
        ' registered viewer.
        System.Diagnostics.Process.Start(Application.StartupPath & "\TalriRen Help.chm")
    End Sub

    Private Sub Main_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown

        ' F1 opens the same help file as the Help menu item.
        If e.KeyCode = Windows.Forms.Keys.F1 Then
            System.Diagnostics.Process.Start(Application.StartupPath & "\TalriRen Help.chm")
        End If

    End Sub

    ''' <summary>
    ''' End stops the program at once, so form closing code does not get a chance to run.
    ''' </summary>
    Private Sub TSShutdown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSShutdown.Click
        End
    End Sub

    ''' <summary>
    ''' The menu item is greyed out while DeleteGraphics runs, and the three True arguments go to
    ''' ViewHelper.DeleteGraphics unchanged.
    ''' </summary>
    Private Sub DeleteGraphicsMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteGraphicsMenu.Click
        Dim deleteHelper As New ViewHelper()

        DeleteGraphicsMenu.Enabled = False

        Try
            ' The selected node's text is passed as the film name; with a child node selected that
            ' text is "Files", "SubTitles" or a path instead.
            deleteHelper.DeleteGraphics(FilmView.SelectedNode.Text, True, True, True)
        Catch ex As Exception
        End Try

        ' The Catch above swallows errors, so the item is always enabled again and the helper is
        ' disposed.
        DeleteGraphicsMenu.Enabled = True

        deleteHelper.Dispose()
    End Sub

    ''' <summary>
    ''' Opens Windows Explorer with a file of the selected film highlighted, working out the path
    ''' from whichever kind of node is selected.
    ''' </summary>
    Private Sub OpenFileLocation_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles OpenFileLocation.Click

        Try
            Dim FileDir As String = String.Empty

            ' A film node uses its first file, a "Files" node at level 1 or any "SubTitles" node
            ' uses its first child, and a path node uses its own text; selecting "SubTitles" over
            ' "D:\F\a.srt" opens Explorer at that file.
            If FilmView.SelectedNode.Level = 0 Then
                FileDir = FilmView.SelectedNode.Nodes(0).Nodes(0).Text
            ElseIf (FilmView.SelectedNode.Level = 1 AndAlso FilmView.SelectedNode.Text = "Files") OrElse
                FilmView.SelectedNode.Text = "SubTitles" Then
                FileDir = FilmView.SelectedNode.Nodes(0).Text
            ElseIf Not FilmView.SelectedNode.Text = "Files" AndAlso Not FilmView.SelectedNode.Text = "SubTitles" Then
                FileDir = FilmView.SelectedNode.Text
            End If

            If Not String.IsNullOrEmpty(FileDir) Then
                ' Explorer's /select switch highlights the file in its folder; a path that no
                ' longer exists on disk does nothing.
                If System.IO.File.Exists(FileDir) Then System.Diagnostics.Process.Start("explorer.exe", "/select,""" & FileDir & """")
            End If

        Catch ex As Exception
        End Try

    End Sub


    ''' <summary>
    ''' Opens EditMovieInfo for the current list and then reruns FilmView_AfterSelect so the shown
    ''' details follow the edits; when neither the All nor the Viewed list is current, nothing is
    ''' opened.
    ''' </summary>
    Private Sub EditMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EditMenu.Click
        Try
            If State(0) Then
                EditMovieInfo.State = "All"
            ElseIf State(1) Then
                EditMovieInfo.State = "Viewed"
            Else
                Return
            End If

            EditMovieInfo.ShowDialog()
            FilmView_AfterSelect(Nothing, Nothing)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' The selected node's text goes to ViewHelper.AddToViewed; the list on screen is not rebuilt
    ''' here.
    ''' </summary>
    Private Sub AddToViewed_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddToViewed.Click

        Dim addHelper As New ViewHelper()

        Try
            addHelper.AddToViewed(FilmView.SelectedNode.Text)
        Catch ex As Exception
        Finally
            addHelper.Dispose()
        End Try

    End Sub

    Private Sub ClearMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ClearMenu.Click
        Dim addHelper As New ViewHelper()

        Try
            addHelper.ClearFavourits()
            ' The favourites view returns at once on an empty table, so the old list goes first.
            FilmView.Nodes.Clear()
            LblTotal.Text = String.Empty
            TSFavourites_Click(Nothing, Nothing)
        Catch ex As Exception
        Finally
            addHelper.Dispose()
        End Try
    End Sub


    Private Sub RenameMovieMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RenameMovieMenu.Click

        Try
            Rename.ShowDialog()
        Catch ex As Exception
        End Try

    End Sub

    Private Sub AddMovieMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddMovieMenu.Click

        Try
            AddMovie.ShowDialog()
        Catch ex As Exception
        End Try


    End Sub

    ''' <summary>
    ''' Like the other helper actions below, the selected node's text is passed as the film name and
    ''' the helper is disposed in Finally whether or not the call throws.
    ''' </summary>
    Private Sub AddToFavouritsMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddToFavouritsMenu.Click

        Dim addHelper As New ViewHelper()

        Try
            addHelper.AddToFavourits(FilmView.SelectedNode.Text)
        Catch ex As Exception
        Finally
            addHelper.Dispose()
        End Try

    End Sub

    Private Sub RemoveFromFavouritsMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RemoveFromFavouritsMenu.Click

        Dim removeHelper As New ViewHelper()

        Try
            removeHelper.RemoveFromFavourits(FilmView.SelectedNode.Text)
        Catch ex As Exception
        Finally
            removeHelper.Dispose()
        End Try

    End Sub

    Private Sub RemoveFromViewedMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RemoveFromViewedMenu.Click

        Dim removeHelper As New ViewHelper()

        Try
            removeHelper.RemoveFromViewed(FilmView.SelectedNode.Text)
        Catch ex As Exception
        Finally
            removeHelper.Dispose()
        End Try

    End Sub

    Private Sub HideFilm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HideFilm.Click

        Dim hideHelper As New ViewHelper()

        Try
            hideHelper.HideFilm(FilmView.SelectedNode.Text)
        Catch ex As Exception
        Finally
            hideHelper.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' The Hidden form lists the hidden films; its OK runs View All again.
    ''' </summary>
    Private Sub UnHideFilm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UnHideFilm.Click

        Try
            Hidden.ShowDialog()
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Takes the film's row out of TalriRen.db and its node out of the list. A film of the movie
    ''' folders comes back, without its information, at the next View All.
    ''' </summary>
    Private Sub DeleteMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteMenu.Click

        Dim deleteHelper As New ViewHelper()

        Try
            deleteHelper.RemoveMovieFromDb(FilmView.SelectedNode.Text)
            ' The node is removed only when RemoveMovieFromDb returns without throwing.
            FilmView.SelectedNode.Remove()
        Catch ex As Exception
        Finally
            deleteHelper.Dispose()
        End Try

    End Sub

#End Region

End Class
