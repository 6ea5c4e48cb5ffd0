' Drives the main window's film list and toolbar: it fills the FilmView tree from the movie
' folders and manual films, or from the favourites, fills the genre list, and switches between the
' details panel and a thirty-picture thumbnail grid. The State array picks the active list:
' State(0) for the whole collection (EnumDB.Current), State(1) for viewed films, otherwise
' favourites. Every grid reload passes the matching EnumDB to _Utils.LoadMiniPics, and StartIndex
' carries the grid's first position across the letter, Prev, Next and thumbnail handlers.
' Switching to all films or to favourites runs CleanUp, sets the right-click menu and sets State
' before the tree is filled. Most steps swallow their exceptions, so a failing step leaves the
' screen partly filled instead of stopping the form.
Imports System.IO
Imports TalriRen.Utils

Partial Public Class Main
    Inherits System.Windows.Forms.Form

#Region "Global Variables"

#Region "Private"

#Region "Controls"

    ''' <summary>
    ''' Toolbar buttons: ButVisual_Click disables Find, Trailer and PlayFilm while the thumbnail
    ''' grid is up, and EnableButtons or TSViewAll_Click enable them again.
    ''' </summary>
    Friend WithEvents TSFind As ToolStripButton
    Friend WithEvents TSTrailer As ToolStripButton
    Friend WithEvents TSViewAll As ToolStripButton
    Friend WithEvents TSFavourites As ToolStripButton
    Friend WithEvents TSViewed As ToolStripButton
    Friend WithEvents TSPlayFilm As ToolStripButton
    ''' <summary>
    ''' PicTrailer is shown when a film has no trailer link or loading the trailer fails; PicFiller
    ''' is hidden as soon as a trailer is looked up.
    ''' </summary>
    Public WithEvents PicTrailer As PictureBox
    Friend WithEvents PicFiller As PictureBox

    Friend WithEvents LblFilmName As Label
    ''' <summary>
    ''' ButNext and ButPrev page the thumbnail grid thirty films at a time, and ButVisual_Click
    ''' shows them only when there are more than thirty films.
    ''' </summary>
    Friend WithEvents ButNext As Button
    ''' <summary>
    ''' Small rating stars, cleared together by MiniStarsCleanUp.
    ''' </summary>
    Friend WithEvents Pic10Star As PictureBox
    Friend WithEvents Pic7Star As PictureBox
    Friend WithEvents Pic9Star As PictureBox
    Friend WithEvents Pic8Star As PictureBox
    Friend WithEvents Pic6Star As PictureBox
    Friend WithEvents Pic5Star As PictureBox
    Friend WithEvents Pic4Star As PictureBox
    Friend WithEvents Pic3Star As PictureBox
    Friend WithEvents Pic2Star As PictureBox
    ''' <summary>
    ''' Cast portraits and names of the details view, filled by LoadCast, which also moves the
    ''' portraits to the right of the longest name.
    ''' </summary>
    Friend WithEvents PicCast1 As PictureBox
    Friend WithEvents LblCast3 As Label
    Friend WithEvents LblCast2 As Label
    Friend WithEvents LblCast1 As Label
    Friend WithEvents PicCast3 As PictureBox
    Friend WithEvents PicCast2 As PictureBox
    ''' <summary>
    ''' Web shows an HTML trailer page, which TSTrailer_Click resizes to this control by rewriting
    ''' the page file.
    ''' </summary>
    Public WithEvents Web As WebBrowser
    Friend WithEvents ButPrev As Button
#End Region

#End Region

#End Region


#Region "Private Functions"

    ''' <summary>
    ''' Empties the film's details and the thumbnail grid before another list is shown. The tree
    ''' and LblTotal are left alone: each caller clears or fills them itself (SearchMovie calls
    ''' this after it has filled the tree).
    ''' </summary>
    Friend Sub CleanUp()
        Try
            ' Blanks every text field of the details panel so that no value from the previous film
            ' survives into the next list.
            For Each ctl As Control In New Control() {LblYear, LblGenre, LblTime, LblDirector, LblMainCast1, LblMainCast2, LblMainCast3,
                                                      LblCriticsRating, LblUsersRating, LblBoxOffice, LblParental, LblFilmName,
                                                      TxtPlot, TxtQuote, TxtComment, TxtRec1, TxtRec2, TxtRec3, TxtRec4, TxtRec5}
                ctl.Text = String.Empty
            Next
            ' Drops the poster, flag, cast, strip and recommendation images.
            For Each pic As PictureBox In New PictureBox() {PicFilm, PicCountry, PCast1, PCast2, PCast3, PicStrip1, PicStrip2, PicStrip3, PicStrip4,
                                                             PicRec1, PicRec2, PicRec3, PicRec4, PicRec5}
                pic.Image = Nothing
            Next
            ' The ten rating stars and the thirty thumbnails of the grid.
            For Each prefix As String In New String() {"PicStar", "APic", "BPic", "CPic"}
                For i As Integer = 1 To 10
                    ' Controls.Find searches nested containers too; if a name such as PicStar7 or
                    ' CPic3 finds nothing, indexing the empty result throws and the outer Catch
                    ' skips the remaining names and MiniStarsCleanUp.
                    DirectCast(Controls.Find(prefix & i, True)(0), PictureBox).Image = Nothing
                Next
            Next
            ' Also clears the small stars, the cast portraits and names, and resets and hides the
            ' visual rater.
            MiniStarsCleanUp()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Fills FilmView with the whole collection: one node per film found in the movie folders
    ''' (child "Files" with its paths, child "SubTitles" with its subtitles), then the films added
    ''' by hand. When the folders give no film at all (a drive not plugged in), the films the
    ''' database holds are listed instead. Bold marks a film whose information was found.
    ''' </summary>
    Private Sub LoadAll()
        ' One ViewHelper serves every lookup of this fill and is disposed in the Finally block.
        Dim view As New ViewHelper
        Dim count As Integer = 0
        Try
            FilmView.Nodes.Clear()
            LocalFiles1.FilesTable.Clear()
            ' The tree and FilesTable are emptied before Names reloads the scanned files into
            ' LocalFiles1, so a film is never listed twice after a rescan.
            Call New Names(LocalFiles1).LoadNamesToDS()

            For Each row As LocalFiles.FilesTableRow In LocalFiles1.FilesTable.Rows
                ' A per-row Try lets one bad row be skipped, uncounted, without stopping the rest
                ' of the list.
                Try
                    ' A film the user renamed is listed under its new name (Renamed.db).
                    Dim shownName As String = view.FindRenamed(row.RealName)
                    If String.IsNullOrEmpty(shownName) Then shownName = row.RealName
                    ' Hidden films are left out, and so are films made manual, which
                    ' LoadAllManual lists.
                    Dim film As TalriRenData.FilmsTableRow = TalriRenDB.FilmsTable.FindByFilmName(shownName)
                    ' A film is listed when it is visible and either has no FilmsTable row yet or
                    ' its _Auto flag is anything but "FALSE".
                    If view.IsVisible(shownName) AndAlso (film Is Nothing OrElse film._Auto <> "FALSE") Then
                        Dim node As New TreeNode(shownName)
                        ' Nodes.Add returns the new child, so "Files" is always Nodes(0) of the
                        ' film node, which the lines below rely on.
                        node.Nodes.Add("Files").ForeColor = Color.Gold
                        If row.IsSeries Then
                            ' Episode paths are stored joined by "@"; RemoveEmptyEntries drops
                            ' empty pieces, so "e1.avi@@e2.avi" gives two nodes.
                            For Each serfile As String In row.SeriesFiles.Split(New Char() {"@"c}, StringSplitOptions.RemoveEmptyEntries)
                                node.Nodes(0).Nodes.Add(serfile)
                            Next
                        Else
                            node.Nodes(0).Nodes.Add(row.FileCd1)
                            If Not String.IsNullOrEmpty(row.FileCd2) Then node.Nodes(0).Nodes.Add(row.FileCd2)
                        End If
                        Dim subs As New TreeNode("SubTitles")
                        subs.ForeColor = Color.Cyan
                        ' The three subtitle fields are joined with "@" and split again, so empty
                        ' fields vanish: SubsCd1 "a.srt", SubsCd2 and SeriesSubs empty give
                        ' "a.srt@@" and one node.
                        For Each subfile As String In (row.SubsCd1 & "@" & row.SubsCd2 & "@" & row.SeriesSubs).Split(New Char() {"@"c}, StringSplitOptions.RemoveEmptyEntries)
                            subs.Nodes.Add(subfile)
                        Next
                        ' The SubTitles branch is added only when it has at least one file.
                        If subs.Nodes.Count > 0 Then node.Nodes.Add(subs)
                        If view.CheckIfSearched(shownName) Then node.NodeFont = BoldFont
                        FilmView.Nodes.Add(node)
                        count += 1
                    End If
                Catch ex As Exception
                End Try
            Next

            ' Only when the scan found no file at all are the database's films listed instead;
            ' count is still 0 here, so assigning loses nothing.
            If LocalFiles1.FilesTable.Rows.Count = 0 Then count = view.LoadWhenNotFound()
            ' Manual films are added in every case, after the scanned ones, and before the single
            ' sort.
            count += view.LoadAllManual()
            FilmView.Sort()
        Catch ex As Exception
        Finally
            view.Dispose()
        End Try
        ' Set outside the Try, so after a failure the total still shows the films added up to that
        ' point.
        LblTotal.Text = count.ToString & " Films"
    End Sub

    ''' <summary>
    ''' Fills CmbGenre with the views CmbGenre_SelectedIndexChanged knows, then every genre of
    ''' the visible films in upper case, as that handler compares them.
    ''' </summary>
    Friend Sub LoadCombo()
        Try
            ' Genres are kept in upper case and deduplicated on that form, so "Drama" and "DRAMA"
            ' give one entry.
            Dim genres As New List(Of String)
            For Each row As TalriRenData.FilmsTableRow In TalriRenDB.FilmsTable.Rows
                Try
                    ' Visible is a string flag; only the exact value "TRUE" counts, and a row
                    ' whose fields throw is skipped.
                    If row.Visible = "TRUE" AndAlso Not String.IsNullOrEmpty(row.Genre) AndAlso Not genres.Contains(row.Genre.ToUpper) Then
                        genres.Add(row.Genre.ToUpper)
                    End If
                Catch ex As Exception
                End Try
            Next
            genres.Sort()
            CmbGenre.Items.Clear()
            ' The six fixed views come first so index 0 is "GENRE", which TSViewAll_Click selects
            ' to reset the filter; the sorted genres follow.
            CmbGenre.Items.AddRange(New String() {"GENRE", "TOP RATED", "LOW RATED", "BY YEAR", "RECOMMENDED", "MY RATING"})
            CmbGenre.Items.AddRange(genres.ToArray)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' One flag for each item of CMenu, in the order the callers' flags give: FindManual,
    ''' separator, AddMovieMenu, AddToFavouritsMenu, AddToViewed, separator,
    ''' RemoveFromFavouritsMenu, RemoveFromViewedMenu, ClearMenu, EditMenu, RenameMovieMenu,
    ''' separator, HideFilm, UnHideFilm, separator, DeleteGraphicsMenu, DeleteMenu, separator,
    ''' OpenFileLocation. The designer shows EditMenu and RenameMovieMenu before the three
    ''' removing items.
    ''' </summary>
    Private Sub RightClickMenuVisible(ByVal ParamArray visible() As Boolean)
        ' The order of this array must match the flags callers pass; each flag sets the item at
        ' the same position.
        Dim items() As ToolStripItem = {FindManual, ToolStripSeparator6, AddMovieMenu, AddToFavouritsMenu, AddToViewed, ToolStripSeparator1,
                                        RemoveFromFavouritsMenu, RemoveFromViewedMenu, ClearMenu, EditMenu, RenameMovieMenu, ToolStripSeparator4,
                                        HideFilm, UnHideFilm, ToolStripSeparator5, DeleteGraphicsMenu, DeleteMenu, ToolStripSeparator7, OpenFileLocation}
        ' Only as many items as flags are changed; fewer flags leave the remaining items as they
        ' were.
        For i As Integer = 0 To visible.Length - 1
            items(i).Visible = visible(i)
        Next
    End Sub

    ''' <summary>
    ''' Gives every letter button its designer colour again, undoing Utils.HighLightLetter.
    ''' </summary>
    Private Sub ClearForeColor()
        For Each letter As Char In "ABCDEFGHIJKLMNOPQRSTUVWXYZ"
            ' Buttons are looked up by name among CustomPanel1's own controls, from ButA to ButZ.
            CustomPanel1.Controls("But" & letter).ForeColor = Color.OrangeRed
        Next
        But09.ForeColor = Color.OrangeRed
    End Sub

    ''' <summary>
    ''' After a search the tree holds films of the whole collection, so the window takes the
    ''' all-films state: the right-click menu and the editor then act on FilmsTable.
    ''' </summary>
    Friend Sub btnCopy()
        ' Index 0 marks the whole collection; the other two flags are cleared so only one list is
        ' active.
        State(0) = True
        State(1) = False
        State(2) = False
    End Sub

    ''' <summary>
    ''' Selects the first film of the chosen letter and reloads the grid from that film; Checked
    ''' remembers the last letter so a repeated press does not reload.
    ''' </summary>
    Private Sub LoadLetter(ByVal Letter As String)
        Try
            Me.Cursor = Cursors.AppStarting

            Dim Found As Boolean = False
            Dim Reset As Boolean = False

            If Letter = "0-9" Then
                'we have to show the numbers
                For i As Integer = 0 To _Utils.Films.Count - 1
                    ' Only the first character is tested, so any title starting with a digit
                    ' belongs to the "0-9" button.
                    If _Utils.Films(i).ToString.StartsWith("0") OrElse _
                       _Utils.Films(i).ToString.StartsWith("1") OrElse _
                       _Utils.Films(i).ToString.StartsWith("2") OrElse _
                       _Utils.Films(i).ToString.StartsWith("3") OrElse _
                       _Utils.Films(i).ToString.StartsWith("4") OrElse _
                       _Utils.Films(i).ToString.StartsWith("5") OrElse _
                       _Utils.Films(i).ToString.StartsWith("6") OrElse _
                       _Utils.Films(i).ToString.StartsWith("7") OrElse _
                       _Utils.Films(i).ToString.StartsWith("8") OrElse _
                       _Utils.Films(i).ToString.StartsWith("9") Then

                        ' The scan stops at the first match, so the selection lands on the first
                        ' digit film in _Utils.Films order.
                        FilmView.SelectedNode = _Utils.FindNodeByName(_Utils.Films(i).ToString)
                        Found = True
                        Exit For
                    End If
                Next
                ' No digit film, or "0-9" pressed twice in a row, takes the reset path: Found is
                ' forced True so the grid reloads from position 0.
                If Not Found OrElse (Checked = Letter AndAlso Checked = "0-9") Then
                    Checked = "0-9"
                    Me.Cursor = Cursors.Arrow
                    Reset = True
                    Found = True
                End If
            Else
                For i As Integer = 0 To _Utils.Films.Count - 1
                    ' StartsWith is case-sensitive, so a title beginning with a lower-case letter
                    ' is not matched by its button.
                    If _Utils.Films(i).ToString.StartsWith(Letter) Then
                        FilmView.SelectedNode = _Utils.FindNodeByName(_Utils.Films(i).ToString)
                        Found = True
                        Exit For
                    End If
                Next
            End If

            ' A letter with no film changes nothing on screen but is still remembered in Checked.
            If Not Found Then
                Me.Cursor = Cursors.Arrow
                Checked = Letter
                Return
            End If

            ' The grid is rebuilt only for a new letter or a reset; pressing "A" twice moves the
            ' tree selection the first time and merely reselects it the second.
            If Letter <> Checked OrElse Reset Then
                ClearForeColor()
                _Utils.MakeVisible(0, True)
                ' The three branches below differ only in the EnumDB passed to LoadMiniPics.
                If State(0) = True Then
                    'we have current
                    If _Utils.Films.Count < 30 Then
                        'make invisible all pics
                        _Utils.MakeVisible(_Utils.Films.Count, False)
                    Else
                        _Utils.MakeVisible(0, True)
                    End If
                    If Reset Then
                        StartIndex = 0
                        'we dont want the nextstartindex = 0 + 30 - 1
                        _Utils.LoadMiniPics(StartIndex, EnumDB.Current, True)
                    Else
                        ' The grid starts one past the index GetSelectedIndex gives for
                        ' CurrentFilm.
                        StartIndex = _Utils.GetSelectedIndex(CurrentFilm) + 1
                        _Utils.LoadMiniPics(StartIndex, EnumDB.Current, True)
                    End If
                ElseIf State(1) Then
                    'we have viewed
                    If _Utils.Films.Count < 30 Then
                        'make invisible all pics
                        _Utils.MakeVisible(_Utils.Films.Count, False)
                    Else
                        _Utils.MakeVisible(0, True)
                    End If
                    If Reset Then
                        StartIndex = 0
                        'we dont want the nextstartindex = 0 + 30 - 1
                        _Utils.LoadMiniPics(StartIndex, EnumDB.Viewed, True)
                    Else
                        StartIndex = _Utils.GetSelectedIndex(CurrentFilm) + 1
                        _Utils.LoadMiniPics(StartIndex, EnumDB.Viewed, True)
                    End If
                Else
                    'we have favourits
                    If _Utils.Films.Count < 30 Then
                        'make invisible all pics
                        _Utils.MakeVisible(_Utils.Films.Count, False)
                    Else
                        _Utils.MakeVisible(0, True)
                    End If
                    If Reset Then
                        StartIndex = 0
                        'we dont want the nextstartindex = 0 + 30 - 1
                        _Utils.LoadMiniPics(StartIndex, EnumDB.Favorits, True)
                    Else
                        StartIndex = _Utils.GetSelectedIndex(CurrentFilm) + 1
                        _Utils.LoadMiniPics(StartIndex, EnumDB.Favorits, True)
                    End If
                End If
            End If
            ' After a reset Checked already holds "0-9", so it is not overwritten here.
            If Not Reset Then
                Checked = Letter
            End If
            Me.Cursor = Cursors.Arrow
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' A letter button jumps to the first film of its letter; But09 passes its text "0-9".
    ''' </summary>
    Private Sub LetterButton_MouseClick(ByVal sender As Object, ByVal e As MouseEventArgs) Handles But09.MouseClick, ButA.MouseClick, ButB.MouseClick, ButC.MouseClick, ButD.MouseClick, ButE.MouseClick, ButF.MouseClick, ButG.MouseClick, ButH.MouseClick, ButI.MouseClick, ButJ.MouseClick, ButK.MouseClick, ButL.MouseClick, ButM.MouseClick, ButN.MouseClick, ButO.MouseClick, ButP.MouseClick, ButQ.MouseClick, ButR.MouseClick, ButS.MouseClick, ButT.MouseClick, ButU.MouseClick, ButV.MouseClick, ButW.MouseClick, ButX.MouseClick, ButY.MouseClick, ButZ.MouseClick
        LoadLetter(DirectCast(sender, Button).Text)
    End Sub

    ''' <summary>
    ''' The hand cursor and a lighter background while the mouse is over a letter. The letter's
    ''' own colour is left to HighLightLetter and ClearForeColor.
    ''' </summary>
    Private Sub LetterButton_MouseEnter(ByVal sender As Object, ByVal e As EventArgs) Handles But09.MouseEnter, ButA.MouseEnter, ButB.MouseEnter, ButC.MouseEnter, ButD.MouseEnter, ButE.MouseEnter, ButF.MouseEnter, ButG.MouseEnter, ButH.MouseEnter, ButI.MouseEnter, ButJ.MouseEnter, ButK.MouseEnter, ButL.MouseEnter, ButM.MouseEnter, ButN.MouseEnter, ButO.MouseEnter, ButP.MouseEnter, ButQ.MouseEnter, ButR.MouseEnter, ButS.MouseEnter, ButT.MouseEnter, ButU.MouseEnter, ButV.MouseEnter, ButW.MouseEnter, ButX.MouseEnter, ButY.MouseEnter, ButZ.MouseEnter
        Cursor = Cursors.Hand
        DirectCast(sender, Button).BackColor = Color.DimGray
    End Sub

    Private Sub LetterButton_MouseLeave(ByVal sender As Object, ByVal e As EventArgs) Handles But09.MouseLeave, ButA.MouseLeave, ButB.MouseLeave, ButC.MouseLeave, ButD.MouseLeave, ButE.MouseLeave, ButF.MouseLeave, ButG.MouseLeave, ButH.MouseLeave, ButI.MouseLeave, ButJ.MouseLeave, ButK.MouseLeave, ButL.MouseLeave, ButM.MouseLeave, ButN.MouseLeave, ButO.MouseLeave, ButP.MouseLeave, ButQ.MouseLeave, ButR.MouseLeave, ButS.MouseLeave, ButT.MouseLeave, ButU.MouseLeave, ButV.MouseLeave, ButW.MouseLeave, ButX.MouseLeave, ButY.MouseLeave, ButZ.MouseLeave
        Cursor = Cursors.Default
        DirectCast(sender, Button).BackColor = Color.Black
    End Sub

    ''' <summary>
    ''' Shows the three cast names of entry i and their portraits; Cast(i) must be a String array of
    ''' at least three names, or the outer Catch leaves the cast area as it was.
    ''' </summary>
    Private Sub LoadCast(ByVal i As Integer)
        'load cast -----------------------------
        Try
            If Cast(i) IsNot Nothing Then
                Dim lastLabel As Label

                ' Leading line feeds are removed first, then carriage returns and line feeds are
                ' trimmed from both ends.
                Dim currentCast As String = If(Not String.IsNullOrEmpty(CType(Cast(i), String())(0).ToString.TrimStart(vbLf)), CType(Cast(i), String())(0).ToString.TrimStart(vbLf), "")
                currentCast = currentCast.Trim(vbCr)
                currentCast = currentCast.Trim(vbCr)
                currentCast = currentCast.Trim(vbLf)
                LblCast1.Text = currentCast
                ' lastLabel tracks the label with the longest text, so the portraits can be placed
                ' clear of it.
                lastLabel = LblCast1
                currentCast = If(Not String.IsNullOrEmpty(CType(Cast(i), String())(1).ToString.TrimStart(vbLf)), CType(Cast(i), String())(1).ToString.TrimStart(vbLf), "")
                currentCast = currentCast.Trim(vbCr)
                currentCast = currentCast.Trim(vbCr)
                currentCast = currentCast.Trim(vbLf)
                ' Compared by character count: lengths 10, 14 and 12 make LblCast2 the longest.
                If currentCast.Length > LblCast1.Text.Length Then
                    lastLabel = LblCast2
                End If
                LblCast2.Text = currentCast
                currentCast = If(Not String.IsNullOrEmpty(CType(Cast(i), String())(2).ToString.TrimStart(vbLf)), CType(Cast(i), String())(2).ToString.TrimStart(vbLf), "")
                currentCast = currentCast.Trim(vbCr)
                currentCast = currentCast.Trim(vbCr)
                currentCast = currentCast.Trim(vbLf)
                If currentCast.Length > lastLabel.Text.Length Then
                    lastLabel = LblCast3
                End If
                LblCast3.Text = currentCast

                ' Portraits go 40 pixels right of the longest name's right edge, then each 20
                ' pixels after the one before.
                PicCast1.Left = lastLabel.Left + lastLabel.Width + 40
                PicCast2.Left = PicCast1.Left + PicCast1.Width + 20
                PicCast3.Left = PicCast2.Left + PicCast2.Width + 20
                Try
                    ' The portrait file is named after the cast name with only leading line feeds
                    ' removed; no file or a load error shows the NoCast picture.
                    If Not String.IsNullOrEmpty(CType(Cast(i), String())(0).ToString) AndAlso File.Exists(My.Settings.GraphicsPath & "\Graphics\Actors\" & CType(Cast(i), String())(0).ToString.TrimStart(vbLf) & ".jpg") Then
                        ' Image.FromFile keeps the file open for as long as the image is alive.
                        PicCast1.Image = Image.FromFile(Statics.SystemPath(My.Settings.GraphicsPath & "\Graphics\Actors\" & CType(Cast(i), String())(0).ToString.TrimStart(vbLf) & ".jpg"))
                    Else
                        PicCast1.Image = My.Resources.NoCast
                    End If
                Catch ex As Exception
                    PicCast1.Image = My.Resources.NoCast
                End Try
                Try
                    If Not String.IsNullOrEmpty(CType(Cast(i), String())(1).ToString) AndAlso File.Exists(My.Settings.GraphicsPath & "\Graphics\Actors\" & CType(Cast(i), String())(1).ToString.TrimStart(vbLf) & ".jpg") Then
                        PicCast2.Image = Image.FromFile(Statics.SystemPath(My.Settings.GraphicsPath & "\Graphics\Actors\" & CType(Cast(i), String())(1).ToString.TrimStart(vbLf) & ".jpg"))
                    Else
                        PicCast2.Image = My.Resources.NoCast
                    End If
                Catch ex As Exception
                    PicCast2.Image = My.Resources.NoCast
                End Try
                Try
                    If Not String.IsNullOrEmpty(CType(Cast(i), String())(2).ToString) AndAlso File.Exists(My.Settings.GraphicsPath & "\Graphics\Actors\" & CType(Cast(i), String())(2).ToString.TrimStart(vbLf) & ".jpg") Then
                        PicCast3.Image = Image.FromFile(Statics.SystemPath(My.Settings.GraphicsPath & "\Graphics\Actors\" & CType(Cast(i), String())(2).ToString.TrimStart(vbLf) & ".jpg"))
                    Else
                        PicCast3.Image = My.Resources.NoCast
                    End If
                Catch ex As Exception
                    PicCast3.Image = My.Resources.NoCast
                End Try
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Steps the grid back one page of thirty; from the first page it wraps to the last one.
    ''' </summary>
    Private Sub ButPrev_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButPrev.Click
        Try

            Me.Cursor = Cursors.AppStarting

            ClearForeColor()
            _Utils.MakeVisible(0, True)
            LblFilmName.Text = String.Empty
            ' The button stays disabled while the page loads, so extra clicks are not queued; it
            ' is enabled again after the Try, even on failure.
            ButPrev.Enabled = False
            ' POver is set whenever StartIndex is below 31, that is on the first page.
            If StartIndex - 31 < 0 Then POver = True
            If POver Then
                If StartIndex - 30 <= 1 Then
                    'we reached the end
                    StartIndex = _Utils.Films.Count - (_Utils.Films.Count Mod 30) + 1
                    _Utils.MakeVisible(0, True)
                End If
            Else
                ' From 61 this gives 31; from 31 it gives 1, and a result of 0 is raised to 1.
                StartIndex -= 30
                If StartIndex = 0 Then StartIndex = 1
            End If
            If State(0) Then
                _Utils.LoadMiniPics(StartIndex, EnumDB.Current, False)
            ElseIf State(1) Then
                _Utils.LoadMiniPics(StartIndex, EnumDB.Viewed, False)
            Else
                _Utils.LoadMiniPics(StartIndex, EnumDB.Favorits, False)
            End If
            ' POver is cleared after each load so the next click decides again.
            If POver Then POver = False
        Catch ex As Exception
        End Try
        Me.Cursor = Cursors.Arrow
        ButPrev.Enabled = True
    End Sub

    ''' <summary>
    ''' Steps the grid forward one page of thirty; past the end it wraps to the first page.
    ''' </summary>
    Private Sub ButNext_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButNext.Click
        Try
            Me.Cursor = Cursors.AppStarting

            ClearForeColor()
            _Utils.MakeVisible(0, True)
            LblFilmName.Text = String.Empty
            ButNext.Enabled = False
            ' With 75 films, StartIndex goes 1 to 31 to 61, and from 61 it wraps to 1 because 91
            ' exceeds the count.
            If StartIndex + 30 > _Utils.Films.Count Then Over = True
            If Over Then
                If StartIndex + 30 > _Utils.Films.Count Then
                    StartIndex = 1
                    _Utils.MakeVisible(0, True)
                End If
            Else
                StartIndex += 30
            End If
            If State(0) Then
                _Utils.LoadMiniPics(StartIndex, EnumDB.Current, True)
            ElseIf State(1) Then
                _Utils.LoadMiniPics(StartIndex, EnumDB.Viewed, True)
            Else
                _Utils.LoadMiniPics(StartIndex, EnumDB.Favorits, True)
            End If
            ' After a wrap StartIndex is set to 1 again, so the next click moves to 31.
            If Over Then
                Over = False
                StartIndex = 1
            End If
        Catch ex As Exception
        End Try
        Me.Cursor = Cursors.Arrow
        ButNext.Enabled = True
    End Sub

    ''' <summary>
    ''' Switches to the thumbnail grid, starting at the current film and highlighting its first
    ''' letter.
    ''' </summary>
    Private Sub ButVisual_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButVisual.Click
        Me.Cursor = Cursors.AppStarting

        LblVTotalRating.BackColor = Color.FromArgb(255, 254, 211, 0)
        ' The visual rater is aligned 5 pixels left of the first small star.
        VisualRater.Left = Pic1Star.Left - 5
        CustomPanel1.Controls.Remove(pica)
        Try
            MiniStarsCleanUp()
            ClearForeColor()
            ' Substring throws on an empty CurrentFilm; the surrounding Try only skips the
            ' highlight then.
            _Utils.HighLightLetter(CurrentFilm.Substring(0, 1))
        Catch

        End Try
        Try
            If State(0) Then
                'we have current
                If _Utils.GetFilmsCount(EnumDB.Current) = 0 Then Exit Sub
                _Utils.MakeVisible(0, True)
                StartIndex = _Utils.GetSelectedIndex(CurrentFilm) + 1
                ' Zero means GetSelectedIndex returned -1 and the film was not found, so the
                ' letter highlight is removed.
                If StartIndex = 0 Then
                    ClearForeColor()
                End If
                _Utils.LoadMiniPics(StartIndex, EnumDB.Current, True)

            ElseIf State(1) Then
                'we have viewed
                If _Utils.GetFilmsCount(EnumDB.Viewed) = 0 Then Exit Sub
                _Utils.MakeVisible(0, True)
                StartIndex = _Utils.GetSelectedIndex(CurrentFilm) + 1
                If StartIndex = 0 Then
                    ClearForeColor()
                End If
                _Utils.LoadMiniPics(StartIndex, EnumDB.Viewed, True)
            Else
                'we have favourits
                If _Utils.GetFilmsCount(EnumDB.Favorits) = 0 Then Exit Sub
                _Utils.MakeVisible(0, True)
                StartIndex = _Utils.GetSelectedIndex(CurrentFilm) + 1
                If StartIndex = 0 Then
                    ClearForeColor()
                End If
                _Utils.LoadMiniPics(StartIndex, EnumDB.Favorits, True)
            End If

            ' Find, Trailer and PlayFilm act on a single film, so they stay off while the grid is
            ' shown.
            TSFind.Enabled = False
            TSTrailer.Enabled = False
            TSPlayFilm.Enabled = False
            TSFavourites.Enabled = True
            TSViewAll.Enabled = True
            TSViewed.Enabled = True
            CustomPanel1.Visible = True
        Catch
        End Try
        Me.Cursor = Cursors.Arrow

        ' One page holds thirty pictures, so Prev and Next are shown only for longer lists.
        If Not _Utils.Films.Count > 30 Then
            ButNext.Visible = False
            ButPrev.Visible = False
        Else
            ButNext.Visible = True
            ButPrev.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Called when a film is picked: plays it at once when PlayOnClick is set, otherwise returns
    ''' from the grid to the details view with the toolbar enabled.
    ''' </summary>
    Private Sub EnableButtons()
        Try

            If My.Settings.PlayOnClick Then
                Call TSPlayFilm_Click(Nothing, Nothing)
                ' The window is minimised after starting playback so the player is in front.
                Me.WindowState = FormWindowState.Minimized
            Else
                TSFind.Enabled = True
                TSTrailer.Enabled = True
                TSPlayFilm.Enabled = True
                TSFavourites.Enabled = True
                TSViewAll.Enabled = True
                TSViewed.Enabled = True
                CustomPanel1.Visible = False
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Empties the cast area and the small stars, resets the rating to zero and hides the rating
    ''' controls.
    ''' </summary>
    Private Sub MiniStarsCleanUp()
        Try
            Pic1Star.Image = Nothing
            Pic2Star.Image = Nothing
            Pic3Star.Image = Nothing
            Pic4Star.Image = Nothing
            Pic5Star.Image = Nothing
            Pic6Star.Image = Nothing
            Pic7Star.Image = Nothing
            Pic8Star.Image = Nothing
            Pic9Star.Image = Nothing
            Pic10Star.Image = Nothing

            PicCast1.Image = Nothing
            PicCast2.Image = Nothing
            PicCast3.Image = Nothing

            LblCast1.Text = String.Empty
            LblCast2.Text = String.Empty
            LblCast3.Text = String.Empty

            LblVTotalRating.Text = "0"
            VisualRater.CurrentRating = 0

            LblVTotalRating.Visible = False
            VisualRater.Visible = False
            PicVRating.Visible = False
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' TopTen is shown modally with this form as owner; any error is swallowed.
    ''' </summary>
    Private Sub TSTop_Click(ByVal sender As Object, ByVal e As EventArgs) Handles TSTop.Click
        Try
            TopTen.ShowDialog(Me)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub TSSettings_Click(ByVal sender As Object, ByVal e As EventArgs) Handles TSSettings.Click

        Try
            My.Forms.Settings.ShowDialog(Me)
            ' _DoViewAll asks for a full reload after the settings dialog closes; it is cleared so
            ' the reload happens once.
            If _DoViewAll Then
                TSViewAll_Click(Nothing, Nothing)
                _DoViewAll = False
            End If
            ' Clearing the My.Forms default instance disposes it, so the next open builds a fresh
            ' Settings form.
            My.Forms.Settings = Nothing
        Catch ex As Exception
        End Try
    End Sub

    Private Sub TSReport_Click(ByVal sender As Object, ByVal e As EventArgs) Handles TSReport.Click
        Try
            Report.ShowDialog()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Shows the film's trailer: an HTML trailer page is resized to the Web control and loaded, and
    ''' a missing link shows the placeholder picture.
    ''' </summary>
    Private Sub TSTrailer_Click(ByVal sender As Object, ByVal e As EventArgs) Handles TSTrailer.Click
        Dim helper As New ViewHelper
        Try

            Dim strHTML As String = String.Empty
            Dim _trailerfile As String = String.Empty
            _trailerfile = helper.GetTrailerLink(CurrentFilm)

            PicFiller.Visible = False
            ' Any link containing ".htm", which includes ".html", is treated as a local page.
            If _trailerfile.Contains(".htm") Then
                TxtQuote.Visible = False
                Try
                    'needed to get the right width and height
                    Dim objReader As System.IO.StreamReader = File.OpenText(_trailerfile)
                    strHTML = objReader.ReadToEnd()
                    objReader.Close()
                    ' This takes the characters after width=" (six letters plus the quote, hence
                    ' + 7) up to the closing quote, so width="480" yields "480".
                    Dim width As String = strHTML.Substring(strHTML.IndexOf("width=") + 7, strHTML.IndexOf(Chr(34), strHTML.IndexOf("width=") + 7) - strHTML.IndexOf("width=") - 7)
                    ' The same slice for height=" uses 8, seven letters plus the quote.
                    Dim height As String = strHTML.Substring(strHTML.IndexOf("height=") + 8, strHTML.IndexOf(Chr(34), strHTML.IndexOf("height=") + 8) - strHTML.IndexOf("height=") - 8)
                    ' Replacing the quote followed by the old number sets the new size;
                    ' width="480" height="360" in a 640 by 480 control become "640" and "480".
                    strHTML = strHTML.Replace(Chr(34) & width, Chr(34) & Web.Width.ToString)
                    strHTML = strHTML.Replace(Chr(34) & height, Chr(34) & Web.Height.ToString)
                    'Write file back
                    Dim objWriter As New System.IO.StreamWriter(_trailerfile)
                    ' The page is written back, so the next viewing reads the already adjusted
                    ' size.
                    objWriter.WriteLine(strHTML)
                    objWriter.Close()
                Catch ex As Exception
                End Try
                Web.ScriptErrorsSuppressed = True
                ' Only spaces are encoded in the file URL; a failed rewrite above still lets the
                ' page load.
                Web.Navigate("file:///" & _trailerfile.Replace(" ", "%20"))

                Web.Visible = True
            End If
            ' An empty link means no trailer, so the placeholder is shown instead.
            If String.IsNullOrEmpty(_trailerfile) Then
                PicTrailer.Visible = True
            End If
        Catch
            ' An error anywhere, such as a null link, hides the browser and shows the placeholder.
            PicTrailer.Visible = True
            Web.Visible = False
        Finally
            helper.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Loads the whole collection into the tree and resets the window to the all-films state, with
    ''' a progress picture shown while it loads.
    ''' </summary>
    Sub TSViewAll_Click(ByVal sender As Object, ByVal e As EventArgs) Handles TSViewAll.Click
        Dim view As New ViewHelper
        Try


            MainPanel.Visible = False
            CustomPanel1.Visible = False
            ' The progress picture is centred using the form's height less 59; a 1000 pixel wide
            ' form and a 200 pixel picture give X = 400.
            Dim centerProgress As New Point(Me.Width / 2 - PicProgress.Width / 2, (Me.Height - 59) / 2 - PicProgress.Height / 2)
            PicProgress.Location = centerProgress


            PicProgress.Visible = True
            ' DoEvents lets the progress picture paint before the long list load blocks the UI
            ' thread.
            System.Windows.Forms.Application.DoEvents()
            FilmView.Visible = False
            CleanUp()

            Colors.Instance.LoadMainColors()

            TSFind.Enabled = True
            TSFind.Enabled = True
            TSTrailer.Enabled = True
            TSPlayFilm.Enabled = True
            TSFavourites.Enabled = True
            TSViewAll.Enabled = True
            TSViewed.Enabled = True

            ' Every menu item is shown except RemoveFromFavouritsMenu, RemoveFromViewedMenu and
            ' ClearMenu.
            RightClickMenuVisible(True, True, True, True, True, True, False, False, False, True, True, True, True, True, True, True, True, True, True)

            ' Index 0 is the "GENRE" entry LoadCombo puts first, resetting any genre filter.
            CmbGenre.SelectedIndex = 0
            ' State is set before LoadAll so later right-click and grid calls use the full
            ' collection.
            State(0) = True
            State(1) = False
            State(2) = False
            CleanUp()
            LoadAll()

            Try
                If FilmView.Nodes.Count > 0 Then
                    FilmView.SelectedNode = FilmView.Nodes(0)
                End If
            Catch
            End Try

            ' With DefaultViewThumb set, the list opens straight into the thumbnail grid.
            If My.Settings.DefaultViewThumb Then
                ButVisual_Click(Nothing, Nothing)
            End If
            FilmView.Visible = True
            PicProgress.Visible = False
            MainPanel.Visible = True
            FilmView.Focus()
            System.Windows.Forms.Application.DoEvents()


            ' FindViewed runs only after the list is visible and the UI has been refreshed.
            If My.Settings.MoveWhenNotFound Then
                view.FindViewed()
            End If

            If My.Settings.FirstTime Then
                ' The welcome dialog is started by the timer, so this method finishes and the form
                ' paints before it appears.
                Timer3.Enabled = True
            End If
        Catch
        Finally
            view.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' On a first run, a second after the list has loaded, the FirstTime welcome asks for the
    ''' movie folders.
    ''' </summary>
    Private Sub Timer3_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Timer3.Tick
        ' Disabled first so the tick fires once; the modal dialog's message loop would otherwise
        ' let the timer tick again.
        Timer3.Enabled = False
        My.Forms.FirstTime.ShowDialog()
    End Sub

    ''' <summary>
    ''' Lists the visible favourites in the tree, with their files and subtitles, and switches the
    ''' window to the favourites state.
    ''' </summary>
    Private Sub TSFavourites_Click(ByVal sender As Object, ByVal e As EventArgs) Handles TSFavourites.Click
        Dim count As Integer = 0

        Dim view As New ViewHelper

        Try
            ' An empty favourites list leaves the current view untouched.
            If view.IsEmpty(EnumDB.Favorits) Then Exit Sub
            TSFind.Enabled = False
            MainPanel.Visible = False
            CustomPanel1.Visible = False
            Dim centerProgress As New Point(Me.Width / 2 - PicProgress.Width / 2, (Me.Height - 59) / 2 - PicProgress.Height / 2)
            PicProgress.Location = centerProgress


            PicProgress.Visible = True
            System.Windows.Forms.Application.DoEvents()
            CleanUp()
            ' Only AddToFavouritsMenu, RemoveFromFavouritsMenu, ClearMenu, the last separator and
            ' OpenFileLocation are shown.
            RightClickMenuVisible(False, False, False, True, False, False, True, False, True, False, False, False,
                                  False, False, False, False, False, True, True)
            State(0) = False
            State(1) = False
            State(2) = True
            FilmView.Nodes.Clear()

            For Each row As TalriRenData.FavouritsRow In Statics.TalriRenDB.Favourits.Rows
                Try
                    If row.Visible = "TRUE" Then
                        Dim node As New TreeNode
                        node.Text = row.FilmName

                        ' A favourite with no FilmPath gets neither a Files nor a SubTitles
                        ' branch.
                        If Not String.IsNullOrEmpty(row.FilmPath) Then
                            node.Nodes.Add("Files")
                            node.Nodes(0).ForeColor = Color.Gold
                            node.Nodes(0).Nodes.Add(row.FilmPath)
                            Try
                                If Not String.IsNullOrEmpty(row.FilmPath2) Then
                                    node.Nodes(0).Nodes.Add(row.FilmPath2)
                                End If
                            Catch ex As Exception
                            End Try
                            Try
                                If Not String.IsNullOrEmpty(row.FilmSubs) Then
                                    node.Nodes.Add("SubTitles")
                                    ' SubTitles is always Nodes(1) here, because Files was added
                                    ' first as Nodes(0).
                                    node.Nodes(1).ForeColor = Color.Cyan
                                    node.Nodes(1).Nodes.Add(row.FilmSubs)
                                    Try
                                        If Not String.IsNullOrEmpty(row.FilmSubs2) Then
                                            node.Nodes(1).Nodes.Add(row.FilmSubs2)
                                        End If
                                    Catch ex As Exception
                                    End Try
                                End If
                            Catch ex As Exception
                            End Try
                        End If
                        FilmView.Nodes.Add(node)
                        ' Bold marks favourites that IsInDB finds with these flags.
                        If view.IsInDB(row.FilmName, True, False) Then
                            node.NodeFont = Statics.BoldFont
                        End If
                        count += 1
                    End If
                Catch ex As Exception
                End Try
            Next

            ' With no node added, Nodes(-1) throws and the Catch shows an empty total; otherwise
            ' the first node is selected before the sort reorders the tree.
            FilmView.Nodes(FilmView.Nodes.Count - 1).EnsureVisible()
            FilmView.SelectedNode = FilmView.Nodes(0)
            FilmView.Sort()

            ' An empty list shows no total at all instead of "0 Films".
            If count = 0 Then
                LblTotal.Text = String.Empty
            Else
                LblTotal.Text = count.ToString & " Films"
            End If
        Catch
            If count = 0 Then
                LblTotal.Text = String.Empty
            Else
                LblTotal.Text = count.ToString & " Films"
            End If
        End Try

        ' Runs after the Try in every case, so the tree, progress picture and panel are restored
        ' even when filling failed.
        If My.Settings.DefaultViewThumb Then
            ButVisual_Click(Nothing, Nothing)
        End If
        FilmView.Visible = True

        PicProgress.Visible = False
        MainPanel.Visible = True
        FilmView.Focus()

        view.Dispose()

    End Sub

#End Region

End Class
