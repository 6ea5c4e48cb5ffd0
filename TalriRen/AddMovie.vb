' Lets the user add a film by hand, either from a typed name or from a search result, with its
' video, DVD and subtitle paths. ButFind_Click fills Names and Links from a FindProgress search
' and lists Names in LstMovies, so the list index selects both a title and its link. ButAdd_Click
' builds a tree node from the chosen name and paths and passes them to ViewHelper.AddManualFilm.
' If that call returns False, it records the name in Manual.txt and adds the node to Main's film
' tree. When a search result was selected, it also opens FindProgress on that result's link and
' then refreshes Main. Load clears the fields and lists CD-ROM drives for the DVD option.
Imports System.IO

Public Class AddMovie

#Region "Private Vars"

    Private _findUtils As FindUtils = FindUtils.GetSingleton()
    Private _Utils As Utils = Utils.GetSingleton

#End Region

#Region "Public Vars"

    ''' <summary>
    ''' Filled together with Names by ButFind_Click, so Links(i) belongs to Names(i) and to the i-th
    ''' LstMovies item; ButAdd_Click reads it by the list's SelectedIndex.
    ''' </summary>
    Public Links As List(Of String)
    Public Names As List(Of String)

#End Region

#Region "New"

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
    End Sub

#End Region

#Region "Private Methods"

#End Region

#Region "Event Handles"

    Private Sub ButAdd_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButAdd.Click
        Dim movie As String = String.Empty
        Dim notAdded As Boolean = False
        Dim userid As Integer = 0
        Dim _addMovie As New ViewHelper
        Try
            Dim flm As New TreeNode
            If Not String.IsNullOrEmpty(TxtMovieName.Text) Then
                If Not LstMovies.SelectedIndex = -1 Then

                    Try
                        ' Takes the title up to the character before the first "(1", which drops
                        ' the separating space: "Heat (1995)" gives "Heat". With no "(1", IndexOf
                        ' returns -1, Substring throws, and the catch retries with "(2". If both
                        ' fail, the exception reaches the outer handler.
                        movie = LstMovies.SelectedItem.ToString.Substring(0, LstMovies.SelectedItem.ToString.IndexOf("(1") - 1)
                        movie = RemoveInvalidFileNameChars(movie)
                    Catch ex As Exception
                        movie = LstMovies.SelectedItem.ToString.Substring(0, LstMovies.SelectedItem.ToString.IndexOf("(2") - 1)
                        movie = RemoveInvalidFileNameChars(movie)
                    End Try

                    movie = _Utils.UpperCaseName(movie)
                    flm.Text = movie

                Else
                    ' With no search result selected, the typed name is cleaned and used as the
                    ' film name.
                    flm.Text = _Utils.UpperCaseName(RemoveInvalidFileNameChars(TxtMovieName.Text))
                    movie = flm.Text
                End If

                flm.NodeFont = RegularFont
                Dim loc As String = ""
                ' The Files group is created when a hard-disk VIDEO_TS folder or a CD1 path is
                ' given, and the hard-disk folder wins. loc is the path passed to AddManualFilm as
                ' the first file.
                If Not String.IsNullOrEmpty(TxtMovieCd1Location.Text) OrElse Not String.IsNullOrEmpty(TxtVideoTsOnHd.Text) Then
                    flm.Nodes.Add("Files")
                    flm.Nodes(0).ForeColor = Color.Gold
                    loc = CType(IIf(Not String.IsNullOrEmpty(TxtVideoTsOnHd.Text), TxtVideoTsOnHd.Text, TxtMovieCd1Location.Text), String)

                    flm.Nodes(0).Nodes.Add((If(Not String.IsNullOrEmpty(TxtVideoTsOnHd.Text), TxtVideoTsOnHd.Text, TxtMovieCd1Location.Text)).ToString)
                End If

                ' Nodes(0) is the Files group built above; CD2 becomes its second entry.
                If Not String.IsNullOrEmpty(TxtMovieCd2Location.Text) Then
                    flm.Nodes(0).Nodes.Add(TxtMovieCd2Location.Text)
                End If

                ' SubTitles is added after Files, so it is reached as Nodes(1).
                If Not String.IsNullOrEmpty(TxtSubsCd1Location.Text) Then
                    flm.Nodes.Add("SubTitles")
                    flm.Nodes(1).ForeColor = Color.Cyan
                    flm.Nodes(1).Nodes.Add(TxtSubsCd1Location.Text)
                End If

                If Not String.IsNullOrEmpty(TxtSubsCd2Location.Text) Then flm.Nodes(1).Nodes.Add(TxtSubsCd2Location.Text)
                If Not LstMovies.SelectedIndex = -1 AndAlso Not String.IsNullOrEmpty(movie) Then
                    ' The id is the text between the first "(" and the first ")": "Heat (1995)"
                    ' gives 1995. A non-numeric value makes CInt throw into the outer handler.
                    userid = CInt(LstMovies.SelectedItem.ToString.Substring(LstMovies.SelectedItem.ToString.IndexOf("(") + 1, LstMovies.SelectedItem.ToString.IndexOf(")") - (LstMovies.SelectedItem.ToString.IndexOf("(") + 1)))
                End If
                ' The returned flag decides what follows: only False leads to Manual.txt, the
                ' counter and the tree being updated.
                notAdded = _addMovie.AddManualFilm(movie, _
                                                 loc, _
                                                 TxtMovieCd2Location.Text, _
                                                 TxtSubsCd1Location.Text, _
                                                 TxtSubsCd2Location.Text, _
                                                 userid)
                flm.Text = movie
            End If

            ' Creating and closing an empty file lets ReadAllText below run on the first use.
            If Not File.Exists(My.Settings.GraphicsPath & "\Manual.txt") Then
                Call New FileStream(My.Settings.GraphicsPath & "\Manual.txt", FileMode.Create, FileAccess.Write).Close()
            End If

            If notAdded = False Then
                Dim content As String = File.ReadAllText(My.Settings.GraphicsPath & "\Manual.txt")
                ' Contains is a substring test, so a name that is already part of a listed name is
                ' not appended again: "Heat" is skipped when "Heated" is listed.
                If Not content.Contains(movie) Then
                    content += movie & vbNewLine
                    File.WriteAllText(My.Settings.GraphicsPath & "\Manual.txt", content)
                End If

                Dim film As Integer
                Try

                    ' The count is the text before the first space of the label: "12 Films"
                    ' becomes 13. If there is no space or no number, the catch starts again at 1.
                    film = CInt(Main.LblTotal.Text.Substring(0, Main.LblTotal.Text.IndexOf(" ")))
                    film += 1

                Catch ex As Exception
                    film = 1
                End Try
                Main.LblTotal.Text = film.ToString & " Films"
                Main.FilmView.Nodes.Add(flm)
                Main.FilmView.SelectedNode = flm
            End If

            ' The online lookup runs only for a selected search result. A failed re-parse keeps
            ' the id from the earlier parse.
            If Not LstMovies.SelectedIndex.Equals(-1) AndAlso Not String.IsNullOrEmpty(movie) Then
                Try
                    userid = CInt(LstMovies.SelectedItem.ToString.Substring(LstMovies.SelectedItem.ToString.IndexOf("(") + 1, LstMovies.SelectedItem.ToString.IndexOf(")") - (LstMovies.SelectedItem.ToString.IndexOf("(") + 1)))
                Catch ex As Exception

                End Try

                _findUtils.GoogleSwitch = True
                Dim _tpath As New FilmPaths
                _tpath.FillPaths(TxtMovieCd1Location.Text, TxtMovieCd2Location.Text, TxtSubsCd1Location.Text, TxtSubsCd2Location.Text)
                ' In FindFilm mode, the dialog gets the name, the id as text and the link at the
                ' same index as the selected title, appended to the site prefix.
                Dim findprogress As New FindProgress(movie, CStr(userid), "http://www.imdb.com" & Links(LstMovies.SelectedIndex).ToString, _tpath, EnumFromForm.FindFilm)
                ' The Abort handler is attached only while the dialog is shown and is removed
                ' before Dispose, so Main is not left holding the disposed dialog.
                AddHandler findprogress.Abort, AddressOf Main.DoAbort
                findprogress.ShowDialog()
                RemoveHandler findprogress.Abort, AddressOf Main.DoAbort
                findprogress.Dispose()
                ' Called with Nothing arguments to redraw Main's details for the node selected
                ' above.
                Main.FilmView_AfterSelect(Nothing, Nothing)
            End If
            ' The form closes on every path that does not throw. After a failure it stays open
            ' behind the message, and Finally disposes the ViewHelper in both cases.
            Me.Close()
        Catch ex As Exception
            MsgBox("Failed To Add Movie", MsgBoxStyle.Critical)
        Finally
            _addMovie.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Video files use Main's shared filter, starting in the configured movies folder.
    ''' </summary>
    Private Sub ButCD1Browse_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButCD1Browse.Click
        OFD.DefaultExt = "avi"
        OFD.InitialDirectory = My.Settings.MoviesDir
        OFD.Filter = Main.Filter
        OFD.FilterIndex = 1
        OFD.FileName = String.Empty
        If OFD.ShowDialog() = DialogResult.OK Then TxtMovieCd1Location.Text = OFD.FileName
    End Sub

    ''' <summary>
    ''' CleanUp unchecks the DVD box, which re-enables the path fields through ChkDvd_CheckedChanged
    ''' when it was checked.
    ''' </summary>
    Private Sub AddMovie_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Me.CleanUp()
        ' Drives are added on each Load, so CmbDvdDrive holds entries for ChkDvd to select.
        GetAllDvdCdDrive()
        Colors.Instance.LoadAddMovieColors()
        Invalidate()
        TxtMovieName.Text = String.Empty
        TxtMovieCd1Location.Text = String.Empty
        CmbDvdDrive.Enabled = False
        LstMovies.Items.Clear()
    End Sub

    Private Sub ButCD2Browse_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButCD2Browse.Click
        OFD.DefaultExt = "avi"
        OFD.InitialDirectory = My.Settings.MoviesDir
        OFD.Filter = Main.Filter
        OFD.FilterIndex = 1
        OFD.FileName = String.Empty
        If OFD.ShowDialog() = DialogResult.OK Then TxtMovieCd2Location.Text = OFD.FileName
    End Sub

    ''' <summary>
    ''' Subtitle pickers offer .srt first and then .sub.
    ''' </summary>
    Private Sub ButSCD1Browse_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButSCD1Browse.Click
        OFD.DefaultExt = "srt"
        OFD.InitialDirectory = My.Settings.MoviesDir
        OFD.Filter = "Srt files (*.srt)|*.srt|Sub Files (*.sub)|*.sub"
        OFD.FilterIndex = 1
        OFD.FileName = String.Empty
        If OFD.ShowDialog() = DialogResult.OK Then TxtSubsCd1Location.Text = OFD.FileName
    End Sub

    Private Sub ButSCD2Browse_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButSCD2Browse.Click
        OFD.DefaultExt = "srt"
        OFD.InitialDirectory = My.Settings.MoviesDir
        OFD.Filter = "Srt files (*.srt)|*.srt|Sub Files (*.sub)|*.sub"
        OFD.FilterIndex = 1
        OFD.FileName = String.Empty
        If OFD.ShowDialog() = DialogResult.OK Then TxtSubsCd2Location.Text = OFD.FileName
    End Sub

    Private Sub ChkDvd_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ChkDvd.CheckedChanged

        If ChkDvd.Checked = True Then

            ' GetLogicalDrives returns roots such as "D:\", so the path becomes "D:\VIDEO_TS".
            ' Setting SelectedIndex below raises SelectedIndexChanged, which rewrites this from
            ' the chosen drive.
            TxtMovieCd1Location.Text = CmbDvdDrive.Text & "VIDEO_TS"
            CmbDvdDrive.Enabled = True

            Try
                ' With no CD-ROM drive listed, index 0 is out of range. The user is told and the
                ' handler exits, leaving the box checked and the fields enabled.
                CmbDvdDrive.SelectedIndex = 0
            Catch ex As Exception
                MsgBox("You Must Select DVD Drive Letter.", MsgBoxStyle.OkCancel)
                Exit Sub
            End Try

            TxtMovieCd1Location.Enabled = False
            TxtMovieCd2Location.Enabled = False
            TxtSubsCd1Location.Enabled = False
            TxtSubsCd2Location.Enabled = False
            ButCD1Browse.Enabled = False
            ButCD2Browse.Enabled = False
            ButSCD1Browse.Enabled = False
            ButSCD2Browse.Enabled = False
        Else
            TxtMovieCd1Location.Text = String.Empty
            CmbDvdDrive.Enabled = False
            TxtMovieCd1Location.Enabled = True
            TxtMovieCd2Location.Enabled = True
            TxtSubsCd1Location.Enabled = True
            TxtSubsCd2Location.Enabled = True
            ButCD1Browse.Enabled = True
            ButCD2Browse.Enabled = True
            ButSCD1Browse.Enabled = True
            ButSCD2Browse.Enabled = True
        End If
    End Sub

    Private Sub CleanUp()
        ChkDvd.Checked = False
        TxtMovieName.Text = String.Empty
        TxtMovieCd1Location.Text = String.Empty
        TxtMovieCd2Location.Text = String.Empty
        TxtSubsCd1Location.Text = String.Empty
        TxtSubsCd2Location.Text = String.Empty
    End Sub

    ''' <summary>
    ''' Only CD-ROM drives are listed. An error while reading drives leaves whatever was added so
    ''' far.
    ''' </summary>
    Private Sub GetAllDvdCdDrive()
        Try
            For Each logicadrive As String In Directory.GetLogicalDrives()
                Dim di As New DriveInfo(logicadrive)
                If di.DriveType = DriveType.CDRom Then
                    CmbDvdDrive.Items.Add(logicadrive)
                End If
            Next
        Catch ex As Exception

        End Try
    End Sub

    Private Sub CmbDvdDrive_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles CmbDvdDrive.SelectedIndexChanged
        TxtMovieCd1Location.Text = CmbDvdDrive.Text & "VIDEO_TS"
    End Sub

    Private Sub ButFind_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButFind.Click
        If Not String.IsNullOrEmpty(TxtMovieName.Text) Then
            ' The search runs in Semi mode with no id, link or paths, and only returns the
            ' candidate Names and Links.
            TxtMovieName.Text = _Utils.UpperCaseName(TxtMovieName.Text)
            LstMovies.Items.Clear()
            _findUtils.GoogleSwitch = True
            Dim findfilm As New FindProgress(TxtMovieName.Text, "", "", Nothing, EnumFromForm.Semi)
            findfilm.ShowDialog()
            Me.Names = findfilm.Names
            Me.Links = findfilm.Links
            findfilm.Dispose()
            Try
                ' If the search produced no Names list, the loop's exception is ignored and
                ' LstMovies stays empty.
                For i As Integer = 0 To Me.Names.Count - 1
                    LstMovies.Items.Add(Me.Names(i))
                Next
            Catch ex As Exception

            End Try
        End If
    End Sub

    Private Sub ButBrowseHdVideoTs_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButBrowseHdVideoTs.Click
        ' Opens the folder picker at the current folder when that folder still exists.
        If Not String.IsNullOrEmpty(TxtVideoTsOnHd.Text) AndAlso Directory.Exists(TxtVideoTsOnHd.Text) Then
            FBD.SelectedPath = TxtVideoTsOnHd.Text
        End If
        If FBD.ShowDialog() <> DialogResult.Cancel AndAlso Not String.IsNullOrEmpty(FBD.SelectedPath) Then
            TxtVideoTsOnHd.Text = FBD.SelectedPath
        End If
    End Sub

#End Region


End Class
