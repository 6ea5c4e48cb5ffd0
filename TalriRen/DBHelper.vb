' Keeps the in-memory TalriRenDB tables (the main films table, Viewed, Favourits, Directors and
' Actors) in step with their encrypted .db files under My.Settings.GraphicsPath, and builds view
' objects and tree nodes for the Main form from them. Most changing methods follow one path: find
' the row by its key name, change it or copy it column by column into another table, call
' SaveEncoded to rewrite that table's whole file, then update the UI, usually by removing
' Main.FilmView's selected node. A film can sit in the main table, Viewed and Favourits at once,
' so rating changes are written to each table that holds it. WriteToXml takes searched film data,
' stores it, clears old picture files and calls DownloadFiles to fetch new images into
' Graphics\<name>. Many methods catch every exception and fall back to a default such as an empty
' string, Nothing, False or 0.
Imports System.Drawing.Imaging
Imports System.IO

''' <summary>
''' Holds no data of its own besides the dispose flag; every method reads and writes the shared
''' Statics.TalriRenDB and the Main form.
''' </summary>
Public Class DBHelper
    Implements IDisposable

    ''' <summary>
    ''' Moves a film into the watched list: the main row is copied into Viewed, and with
    ''' HideWhenMove set the film is also flagged and removed from the tree. A name that is not in
    ''' the main table does nothing, and a film already in Viewed only goes through the hide step.
    ''' </summary>
    Protected Friend Sub AddToViewed(ByVal FilmName As String)
        Dim mfilm As TalriRenData.FilmsTableRow = Nothing
        Dim watched As TalriRenData.ViewedRow = Nothing
        Try
            mfilm = Statics.TalriRenDB.FilmsTable.FindByFilmName(FilmName)
            If mfilm IsNot Nothing Then
                watched = Statics.TalriRenDB.Viewed.FindByFilmName(FilmName)
                If watched Is Nothing Then
                    watched = Statics.TalriRenDB.Viewed.NewViewedRow
                    ' Copies by column position, so the first FilmsTable.Columns.Count columns of
                    ' Viewed must match the main table in order and type; a mismatch throws and
                    ' the Catch below leaves Viewed without the row.
                    For i As Integer = 0 To Statics.TalriRenDB.FilmsTable.Columns.Count - 1
                        watched(i) = mfilm(i)
                    Next
                    Statics.TalriRenDB.Viewed.Rows.Add(watched)
                    ' Viewed.db is saved before the main table is touched, so a failure in the
                    ' hide step still leaves the film recorded as viewed on disk.
                    SaveEncoded(My.Settings.GraphicsPath & "\Viewed.db", Statics.TalriRenDB.Viewed)
                    If My.Settings.HideWhenMove Then
                        ' With WatchedVisble "TRUE", IsVisible returns False for as long as the
                        ' film stays in Viewed, and LoadWhenNotFound skips it.
                        mfilm.WatchedVisble = "TRUE"
                        SaveEncoded(My.Settings.GraphicsPath & "\TalriRen.db", Statics.TalriRenDB.FilmsTable)
                        ' Assumes the selected tree node is this film; with no selection the call
                        ' throws after TalriRen.db has already been saved.
                        Main.FilmView.SelectedNode.Remove()
                    End If
                Else
                    ' The film is already in Viewed, so no second row is added (Viewed is keyed by
                    ' FilmName), but it is still hidden when the setting asks for it.
                    If My.Settings.HideWhenMove Then
                        mfilm.WatchedVisble = "TRUE"
                        SaveEncoded(My.Settings.GraphicsPath & "\TalriRen.db", Statics.TalriRenDB.FilmsTable)
                        Main.FilmView.SelectedNode.Remove()
                    End If
                End If
            End If

        Catch ex As Exception

        End Try
        mfilm = Nothing
        watched = Nothing
    End Sub
    ''' <summary>
    ''' Copies the main row into Favourits by column position, as AddToViewed does with Viewed.
    ''' Unlike AddToViewed it changes no flags and leaves the tree alone, and a film already in
    ''' Favourits is left as it is.
    ''' </summary>
    Protected Friend Sub AddToFavourits(ByVal FilmName As String)
        Dim mfilm As TalriRenData.FilmsTableRow = Nothing
        Dim favourit As TalriRenData.FavouritsRow = Nothing
        Try
            mfilm = Statics.TalriRenDB.FilmsTable.FindByFilmName(FilmName)
            If mfilm IsNot Nothing Then
                favourit = Statics.TalriRenDB.Favourits.FindByFilmName(FilmName)
                If favourit Is Nothing Then
                    favourit = Statics.TalriRenDB.Favourits.NewFavouritsRow
                    For i As Integer = 0 To Statics.TalriRenDB.FilmsTable.Columns.Count - 1
                        favourit(i) = mfilm(i)
                    Next
                    Statics.TalriRenDB.Favourits.Rows.Add(favourit)
                    ' Only Favourits.db is rewritten; the main table is not changed here.
                    SaveEncoded(My.Settings.GraphicsPath & "\Favourits.db", Statics.TalriRenDB.Favourits)
                End If
            End If

        Catch ex As Exception

        End Try
        mfilm = Nothing
        favourit = Nothing
    End Sub
    ''' <summary>
    ''' Takes the film out of the favourites, saves Favourits.db and removes the selected node,
    ''' as AddToViewed does when it hides a film.
    ''' </summary>
    Protected Friend Sub RemoveFromFavourits(ByVal FilmName As String)
        Dim favourit As TalriRenData.FavouritsRow = Nothing
        Try
            favourit = Statics.TalriRenDB.Favourits.FindByFilmName(FilmName)
            If favourit IsNot Nothing Then
                Statics.TalriRenDB.Favourits.Rows.Remove(favourit)
                SaveEncoded(My.Settings.GraphicsPath & "\Favourits.db", Statics.TalriRenDB.Favourits)
                ' Runs only after the save has returned; if SaveEncoded throws, the Catch below
                ' skips the node removal.
                Main.FilmView.SelectedNode.Remove()
            End If
        Catch ex As Exception

        End Try
        favourit = Nothing
    End Sub
    ''' <summary>
    ''' Takes the film out of the viewed list, saves Viewed.db and removes the selected node. The
    ''' film's WatchedVisble stays as it is: IsVisible sets it back to "FALSE" for a film that is
    ''' no longer in Viewed.
    ''' </summary>
    Protected Friend Sub RemoveFromViewed(ByVal FilmName As String)
        Dim watched As TalriRenData.ViewedRow = Nothing
        Try
            watched = Statics.TalriRenDB.Viewed.FindByFilmName(FilmName)
            If watched IsNot Nothing Then
                Statics.TalriRenDB.Viewed.Rows.Remove(watched)
                SaveEncoded(My.Settings.GraphicsPath & "\Viewed.db", Statics.TalriRenDB.Viewed)
                ' The node is removed only when a Viewed row was found and saved; an unknown name
                ' leaves the tree untouched.
                Main.FilmView.SelectedNode.Remove()
            End If
        Catch ex As Exception

        End Try
        watched = Nothing
    End Sub
    ''' <summary>
    ''' Sets the film's Visible to "FALSE", saves TalriRen.db and removes the selected node. Only
    ''' a film with a row in the main table can be hidden; the Hidden form lists such rows.
    ''' </summary>
    Protected Friend Sub HideFilm(ByVal FilmName As String)
        Dim mfilm As TalriRenData.FilmsTableRow = Nothing
        Try
            mfilm = Statics.TalriRenDB.FilmsTable.FindByFilmName(FilmName)
            If mfilm IsNot Nothing Then
                ' The flag is changed in memory first because SaveEncoded writes the current rows
                ' of the table.
                mfilm.Visible = "FALSE"
                Try
                    SaveEncoded(My.Settings.GraphicsPath & "\TalriRen.db", Statics.TalriRenDB.FilmsTable)
                Catch
                    ' Restores the in-memory flag so it matches the file that failed to save, then
                    ' rethrows so the node removal below is skipped; the outer Catch takes the
                    ' rethrown exception.
                    mfilm.Visible = "TRUE"
                    Throw
                End Try
                Main.FilmView.SelectedNode.Remove()
            End If
        Catch ex As Exception

        End Try
        mfilm = Nothing
    End Sub
    ''' <summary>
    ''' Returns the main row's TrailerLink. WriteToXml stores either the link as given or, when the
    ''' text holds "&lt;html&gt;", the path of the .htm file written by SaveLink. A film that is
    ''' missing from the main table gets an empty string.
    ''' </summary>
    Protected Friend Function GetTrailerLink(ByVal FilmName As String) As String
        Dim sTrailer As String = String.Empty
        Dim mfilm As TalriRenData.FilmsTableRow = Nothing

        Try
            sTrailer = String.Empty
            mfilm = Statics.TalriRenDB.FilmsTable.FindByFilmName(FilmName)
            If mfilm Is Nothing Then
                Return String.Empty
            Else
                Return mfilm.TrailerLink
            End If
        Catch ex As Exception

        Finally
            mfilm = Nothing
        End Try
        ' Reached only when the lookup throws, because both branches above return.
        Return String.Empty
    End Function
    ''' <summary>
    ''' Reports whether the chosen table has no rows. An EnumDB value that matches no Case leaves
    ''' count at 0 and so reports True.
    ''' </summary>
    Protected Friend Function IsEmpty(ByVal From As EnumDB) As Boolean
        Dim count As Integer
        Select Case From
            Case EnumDB.Current
                count = Statics.TalriRenDB.FilmsTable.Rows.Count
            Case EnumDB.Favorits
                count = Statics.TalriRenDB.Favourits.Rows.Count
            Case EnumDB.Viewed
                count = Statics.TalriRenDB.Viewed.Rows.Count
        End Select
        If count > 0 Then
            Return False
        Else
            Return True
        End If
    End Function
    ''' <summary>
    ''' Builds the FilmView shown for a film from its row in Favourits, Viewed or the main table.
    ''' isFavourite wins when both flags are set. row is typed Object, so every member access below
    ''' is late-bound by name, which lets one block serve all three row types as long as they share
    ''' column names.
    ''' </summary>
    Protected Friend Function FindInXml(ByVal FilmName As String, ByVal isFavourite As Boolean, ByVal isViewed As Boolean) As FilmView
        Dim fv As New FilmView
        Dim row As Object = Nothing
        Dim mDirector As TalriRenData.DirectorsRow = Nothing
        Try
            ' Only the displayed name goes through RemoveInvalidFileNameChars; every lookup below uses FilmName
            ' as passed.
            fv.FilmName = RemoveInvalidFileNameChars(FilmName)
            If isFavourite Then
                row = CType(row, TalriRenData.FavouritsRow)
                row = Statics.TalriRenDB.Favourits.FindByFilmName(FilmName)
            ElseIf isViewed Then
                row = CType(row, TalriRenData.ViewedRow)
                row = Statics.TalriRenDB.Viewed.FindByFilmName(FilmName)
            Else
                row = CType(row, TalriRenData.FilmsTableRow)
                row = Statics.TalriRenDB.FilmsTable.FindByFilmName(FilmName)
            End If


            If row IsNot Nothing Then
                ' Rename with KeepInfo stores the first name a film had in OrgFilmName, so a
                ' renamed film still shows that title.
                If Not String.IsNullOrEmpty(row.OrgFilmName) Then
                    fv.FilmName = row.OrgFilmName
                End If
                With fv
                    Try
                        ' A failed lookup leaves mDirector Nothing, and DirectorBio is then left
                        ' unset further down.
                        mDirector = Statics.TalriRenDB.Directors.FindByDirectorName(row.Director)
                    Catch ex As Exception
                    End Try
                    ' Every picture path here is built from FilmName as passed, under
                    ' Graphics\<FilmName>\.
                    .Pic = My.Settings.GraphicsPath & "\Graphics\" & FilmName & "\" & FilmName & ".jpg"
                    ' FullPlot takes precedence over NYPlot; with neither setting, PlotSummary is
                    ' used.
                    If My.Settings.FullPlot Then
                        .Plot = row.Plot
                    ElseIf My.Settings.NYPlot Then
                        .Plot = row.NyPlot
                    Else
                        .Plot = row.PlotSummary
                    End If
                    ' Falls back to the longest of the three plots. SortedDictionary keeps keys in
                    ' ascending order, so Last gives the largest length: Plot length 0, NyPlot 120
                    ' and PlotSummary 300 give keys 0, 120 and 300, and the 300-character text is
                    ' used.
                    If String.IsNullOrEmpty(.Plot) Then
                        Dim dict As New SortedDictionary(Of Integer, String)

                        Try
                            ' A field that is Nothing throws on .Length and is skipped. Two plots
                            ' of equal length throw on the duplicate key, so the one added first
                            ' (Plot, then NyPlot) is kept.
                            dict.Add(row.Plot.Length, row.Plot)
                        Catch ex As Exception

                        End Try
                        Try
                            dict.Add(row.NyPlot.Length, row.NyPlot)
                        Catch ex As Exception

                        End Try
                        Try
                            dict.Add(row.PlotSummary.Length, row.PlotSummary)
                        Catch ex As Exception

                        End Try

                        ' With all three plots empty, only key 0 from Plot gets in and the result
                        ' is "". If nothing was added, Last throws and the outer Catch returns fv
                        ' with only the fields set so far.
                        .Plot = dict.Last.Value
                        dict = Nothing
                    End If
                    ' Only casts that contain "-" are split, matching the "Name - Role" form that
                    ' FindActor cuts at " -". A cast without a dash leaves CastNames as FilmView
                    ' sets it.
                    If row.Cast.Contains("-") Then
                        Try
                            .CastNames = row.Cast.Split(Chr(13))
                        Catch ex As Exception

                        End Try
                        ' When splitting on CR gives two pieces or fewer, the list is split on LF
                        ' instead. For example, "A - x" LF "B - y" LF "C - z" gives one piece on
                        ' CR and three on LF.
                        If .CastNames.Length <= 2 Then
                            Try
                                .CastNames = row.Cast.Split(Chr(10))
                            Catch ex2 As Exception

                            End Try
                        End If
                    End If
                    ' Four strip paths and five recommendation paths, matching the file names
                    ' DownloadFiles writes for i = 1 to 4 and i = 1 to 5.
                    .PhotoStrips.Add(My.Settings.GraphicsPath & "\Graphics\" & FilmName & "\" & FilmName & "PhotoStrip1.jpg")
                    .PhotoStrips.Add(My.Settings.GraphicsPath & "\Graphics\" & FilmName & "\" & FilmName & "PhotoStrip2.jpg")
                    .PhotoStrips.Add(My.Settings.GraphicsPath & "\Graphics\" & FilmName & "\" & FilmName & "PhotoStrip3.jpg")
                    .PhotoStrips.Add(My.Settings.GraphicsPath & "\Graphics\" & FilmName & "\" & FilmName & "PhotoStrip4.jpg")
                    .Recommended.Add(My.Settings.GraphicsPath & "\Graphics\" & FilmName & "\" & FilmName & "Rec1.jpg")
                    .Recommended.Add(My.Settings.GraphicsPath & "\Graphics\" & FilmName & "\" & FilmName & "Rec2.jpg")
                    .Recommended.Add(My.Settings.GraphicsPath & "\Graphics\" & FilmName & "\" & FilmName & "Rec3.jpg")
                    .Recommended.Add(My.Settings.GraphicsPath & "\Graphics\" & FilmName & "\" & FilmName & "Rec4.jpg")
                    .Recommended.Add(My.Settings.GraphicsPath & "\Graphics\" & FilmName & "\" & FilmName & "Rec5.jpg")
                    .RecommendedTxt.Add(row.RecTxt1)
                    .RecommendedTxt.Add(row.RecTxt2)
                    .RecommendedTxt.Add(row.RecTxt3)
                    .RecommendedTxt.Add(row.RecTxt4)
                    .RecommendedTxt.Add(row.RecTxt5)
                    ' When SpecificGenre is set, GenericGenre is shown instead of Genre.
                    If Not My.Settings.SpecificGenre Then
                        .Genre = row.Genre
                    Else
                        .Genre = row.GenericGenre
                    End If
                    If Not IsNothing(mDirector) Then .DirectorBio = mDirector.DirectorBio
                    .Gold = row.Gold
                    .UserRating = row.UserRating
                    .Cast = row.Cast
                    ' An empty Time stays "", otherwise the unit is appended: "112" becomes "112
                    ' Minutes".
                    .Time = If(Not String.IsNullOrEmpty(row.Time), row.Time & " Minutes", "")
                    .Director = row.Director
                    .Tracks = row.Tracks
                    .Country = row.Country
                    .Year = row.FilmYear
                    .Comments = row.Comments
                    .Quotes = row.Quotes
                    .ImdbLink = row.ImdbLink
                    .MyRating = row.MyRating
                    .IsRated = row.IsRated
                    .TotalRatings = row.TotalRatings
                    ' Critics and Users are shown in upper case; BoxOffice and Parental get a
                    ' label prefix. Empty values leave the FilmView fields as they were.
                    If Not String.IsNullOrEmpty(row.Critics) Then
                        .Critics = row.Critics.ToUpper
                    End If
                    If Not String.IsNullOrEmpty(row.BoxOffice) Then
                        .BoxOffice = "U.S. Box Office : " & row.BoxOffice
                    End If
                    If Not String.IsNullOrEmpty(row.Users) Then
                        .Users = row.Users.ToUpper
                    End If
                    If Not String.IsNullOrEmpty(row.Parental) Then
                        .Parental = "Parental Rating : " & row.Parental
                    End If

                    ' Reached only when every step above ran without an exception.
                    .FoundInDB = True
                End With
            Else
                fv.FoundInDB = False
            End If
        Catch ex As Exception

        End Try
        Return fv

    End Function

    ''' <summary>
    ''' Scans the Rename form's RenamedTable for the first row whose Orginal equals FilmName and
    ''' returns its new name, or an empty string when there is none. The per-row Try skips a row
    ''' whose fields cannot be read and moves on to the next one.
    ''' </summary>
    Protected Friend Function FindRenamed(ByVal FilmName As String) As String
        Try
            For Each ren As Renamed.RenamedTableRow In My.Forms.Rename.DsRenamed.RenamedTable.Rows
                Try
                    If ren.Orginal = FilmName Then
                        Return ren.Renamed
                    End If
                Catch
                End Try
            Next
            Return String.Empty
        Catch
            Return String.Empty
        End Try
    End Function
    ''' <summary>
    ''' Moves films whose file has gone from the main table into Viewed. A row qualifies when
    ''' File.Exists(FilmPath) is false, it is not yet in Viewed, and it is either auto-found or
    ''' already searched. A manual film that was never searched (AddManualFilm sets both flags to
    ''' "FALSE") stays put even when its file is missing.
    ''' </summary>
    Protected Friend Sub FindViewed()
        Dim LlRemove As New ArrayList
        Dim index As Integer
        Try
            index = 0
            For Each Mfilm As TalriRenData.FilmsTableRow In Statics.TalriRenDB.FilmsTable.Rows
                Try
                    ' File.Exists also returns False for an empty path, so a row that has only
                    ' SeriesFiles and no FilmPath counts as missing here.
                    If Not File.Exists(Mfilm.FilmPath) Then
                        Dim Row As TalriRenData.ViewedRow = Statics.TalriRenDB.Viewed.FindByFilmName(Mfilm.FilmName)
                        If Row Is Nothing Then
                            If Mfilm._Auto = "TRUE" OrElse Mfilm.Searched = "TRUE" Then
                                Row = Statics.TalriRenDB.Viewed.NewViewedRow
                                For i As Integer = 0 To Statics.TalriRenDB.FilmsTable.Columns.Count - 1
                                    Row(i) = Mfilm(i)
                                Next
                                Statics.TalriRenDB.Viewed.Rows.Add(Row)
                                ' Viewed.db is rewritten once for each film moved, so films moved
                                ' before a later failure are already on disk.
                                SaveEncoded(My.Settings.GraphicsPath & "\Viewed.db", Statics.TalriRenDB.Viewed)
                                ' Removal is deferred to the second loop because removing rows
                                ' from FilmsTable.Rows inside this For Each would invalidate the
                                ' enumeration.
                                LlRemove.Add(Mfilm)
                            End If
                        End If


                    End If
                    index += 1
                Catch ex As Exception

                End Try
            Next
            ' Each removal has its own Try, so one failing row does not stop the rest.
            For Each item As TalriRenData.FilmsTableRow In LlRemove
                Try
                    Statics.TalriRenDB.FilmsTable.Rows.Remove(item)
                Catch ex As Exception

                End Try
            Next
            ' TalriRen.db is rewritten even when no film was moved.
            SaveEncoded(My.Settings.GraphicsPath & "\TalriRen.db", Statics.TalriRenDB.FilmsTable)
        Catch ex As Exception

        End Try

        Dim row2 As TalriRenData.ViewedRow = Nothing


        LlRemove = Nothing
    End Sub

    ''' <summary>
    ''' Builds a DirectorView with the bio, a picture path and four known-for image paths under
    ''' Graphics\Directors. For an unknown director the lookup returns Nothing, the first member
    ''' access throws, and the method returns Nothing. IsDirectorAvailable can be called first to
    ''' avoid this.
    ''' </summary>
    Protected Friend Function FindDirector(ByVal DirectorName As String) As DirectorView
        Dim mirror As New DirectorView
        Dim mDirector As TalriRenData.DirectorsRow
        Try
            mDirector = Statics.TalriRenDB.Directors.FindByDirectorName(DirectorName)
            mirror.DirectorName = mDirector.DirectorName
            mirror.DirectorBio = mDirector.DirectorBio
            ' The files are named after the stored DirectorName: <name>.jpg for the portrait and
            ' <name>1.jpg to <name>4.jpg for the known-for images.
            mirror.DirectorPic = My.Settings.GraphicsPath & "\Graphics\Directors\" & mDirector.DirectorName & ".jpg"
            mirror.DirectorKnown.Add(My.Settings.GraphicsPath & "\Graphics\Directors\" & mDirector.DirectorName & "1.jpg")
            mirror.DirectorKnown.Add(My.Settings.GraphicsPath & "\Graphics\Directors\" & mDirector.DirectorName & "2.jpg")
            mirror.DirectorKnown.Add(My.Settings.GraphicsPath & "\Graphics\Directors\" & mDirector.DirectorName & "3.jpg")
            mirror.DirectorKnown.Add(My.Settings.GraphicsPath & "\Graphics\Directors\" & mDirector.DirectorName & "4.jpg")
            mirror.DirectorKnownTxt.Add(mDirector.DirectorTxt1)
            mirror.DirectorKnownTxt.Add(mDirector.DirectorTxt2)
            mirror.DirectorKnownTxt.Add(mDirector.DirectorTxt3)
            mirror.DirectorKnownTxt.Add(mDirector.DirectorTxt4)

            mDirector = Nothing
            Return mirror
        Catch ex As Exception
            mDirector = Nothing
        End Try
        Return Nothing
    End Function
    ''' <summary>
    ''' Takes a cast line in the "Name - Role" form and looks up the text before the first " -". For
    ''' example, "Name - Role" gives "Name". An unknown actor returns Nothing through the Catch, in
    ''' the same way as FindDirector.
    ''' </summary>
    Protected Friend Function FindActor(ByVal ActorTxt As String) As Actor
        Dim mActor As New Actor
        Dim MData As TalriRenData.ActorsRow
        Dim name As String = ActorTxt
        ' This cut runs outside the Try: a line without " -" gives IndexOf -1, and Substring(0,
        ' -1) throws ArgumentOutOfRangeException to the caller. IsActorAvailable makes the same
        ' cut inside a Try and returns False instead.
        name = name.Substring(0, name.IndexOf(" -"))
        Try
            MData = Statics.TalriRenDB.Actors.FindByActorName(name)
            mActor.ActorName = MData.ActorName
            mActor.ActorBio = MData.ActorBio
            mActor.ActorPic = My.Settings.GraphicsPath & "\Graphics\Actors\" & MData.ActorName & ".jpg"
            mActor.ActorKnown.Add(My.Settings.GraphicsPath & "\Graphics\Actors\" & MData.ActorName & "1.jpg")
            mActor.ActorKnown.Add(My.Settings.GraphicsPath & "\Graphics\Actors\" & MData.ActorName & "2.jpg")
            mActor.ActorKnown.Add(My.Settings.GraphicsPath & "\Graphics\Actors\" & MData.ActorName & "3.jpg")
            mActor.ActorKnown.Add(My.Settings.GraphicsPath & "\Graphics\Actors\" & MData.ActorName & "4.jpg")
            mActor.ActorKnownTxt.Add(MData.ActorTxt1)
            mActor.ActorKnownTxt.Add(MData.ActorTxt2)
            mActor.ActorKnownTxt.Add(MData.ActorTxt3)
            mActor.ActorKnownTxt.Add(MData.ActorTxt4)

            MData = Nothing
            Return mActor
        Catch ex As Exception
            MData = Nothing
        End Try
        Return Nothing
    End Function

    ''' <summary>
    ''' Reports whether FilmName has a row in the table chosen by the flags: Favourits first, then
    ''' Viewed, then the main table. There is no Try, so lookup exceptions reach the caller.
    ''' </summary>
    Protected Friend Function IsInDB(ByVal FilmName As String, Optional ByVal isFavourite As Boolean = False, Optional ByVal isViewed As Boolean = False) As Boolean
        Dim row As Object = Nothing
        If isFavourite Then
            row = CType(row, TalriRenData.FavouritsRow)
            row = Statics.TalriRenDB.Favourits.FindByFilmName(FilmName)
        ElseIf isViewed Then
            row = CType(row, TalriRenData.ViewedRow)
            row = Statics.TalriRenDB.Viewed.FindByFilmName(FilmName)
        Else
            row = CType(row, TalriRenData.FilmsTableRow)
            row = Statics.TalriRenDB.FilmsTable.FindByFilmName(FilmName)
        End If
        If IsNothing(row) Then
            Return False
        Else
            Return True
        End If
    End Function
    ''' <summary>
    ''' Returns True only when the name before " -" in the cast line has an Actors row. A line
    ''' without " -" or a failing lookup gives False.
    ''' </summary>
    Protected Friend Function IsActorAvailable(ByVal ActorTxt As String) As Boolean
        Dim name As String
        Try
            name = ActorTxt
            name = name.Substring(0, name.IndexOf(" -"))
            Dim mActor As TalriRenData.ActorsRow
            Try
                mActor = Statics.TalriRenDB.Actors.FindByActorName(name)
            Catch ex As Exception
                mActor = Nothing
            End Try
            If mActor Is Nothing Then
                mActor = Nothing
                Return False
            Else
                mActor = Nothing
                Return True
            End If
        Catch ex As Exception
            Return False
        End Try

    End Function
    ''' <summary>
    ''' Returns True only when the director name has a Directors row; a lookup that throws counts as
    ''' not found.
    ''' </summary>
    Protected Friend Function IsDirectorAvailable(ByVal DirectorName As String) As Boolean
        Try
            Dim mDirector As TalriRenData.DirectorsRow
            Try
                mDirector = Statics.TalriRenDB.Directors.FindByDirectorName(DirectorName)
            Catch ex As Exception
                mDirector = Nothing
            End Try
            If mDirector Is Nothing Then
                Return False
            Else
                Return True
            End If
        Catch ex As Exception
            Return False
        End Try


    End Function

    ''' <summary>
    ''' Decides whether a film may be listed. A name that is not in the main table counts as
    ''' visible. A main row is visible only when Visible is "TRUE" and WatchedVisble is "FALSE". Any
    ''' exception gives False.
    ''' </summary>
    Protected Friend Function IsVisible(ByVal FilmName As String) As Boolean
        Try
            Dim mrows As TalriRenData.FilmsTableRow = Statics.TalriRenDB.FilmsTable.FindByFilmName(FilmName)
            Dim wrows As TalriRenData.ViewedRow = Statics.TalriRenDB.Viewed.FindByFilmName(FilmName)
            If mrows IsNot Nothing Then
                ' Clears the watched-hide flag in memory when the film is no longer in Viewed;
                ' this is what shows a film again after RemoveFromViewed. The change is not saved
                ' here. Example: Visible "TRUE", WatchedVisble "TRUE" and still in Viewed gives
                ' False; after the Viewed row is removed the flag is reset and the result is True.
                If wrows Is Nothing Then mrows.WatchedVisble = "FALSE"
                If mrows.Visible = "TRUE" Then
                    If mrows.WatchedVisble = "FALSE" Then
                        mrows = Nothing
                        wrows = Nothing
                        Return True
                    Else
                        mrows = Nothing
                        wrows = Nothing
                        Return False
                    End If
                Else
                    mrows = Nothing
                    wrows = Nothing
                    Return False
                End If
            Else
                mrows = Nothing
                wrows = Nothing
                Return True
            End If
        Catch ex As Exception
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Returns True when the main row exists and Searched is "TRUE". No Try, so lookup exceptions
    ''' reach the caller.
    ''' </summary>
    Protected Friend Function CheckIfSearched(ByVal FilmName As String) As Boolean
        Dim mfilm As TalriRenData.FilmsTableRow = Nothing

        ' The name is cleaned the same way WriteToXml cleans it before storing, so a raw file name
        ' finds the stored key.
        FilmName = RemoveInvalidFileNameChars(FilmName)


        mfilm = Statics.TalriRenDB.FilmsTable.FindByFilmName(FilmName)
        If mfilm IsNot Nothing Then
            If mfilm.Searched = "TRUE" Then
                mfilm = Nothing
                Return True
            Else
                mfilm = Nothing
                Return False
            End If
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' Adds one top-level node to Main.FilmView for each auto-found film with Visible "TRUE" whose
    ''' WatchedVisble is "FALSE" or empty, and returns the count added. Child nodes are a gold
    ''' "Files" node with the film paths or the series files, then a cyan "SubTitles" node. Each row
    ''' has its own Try, so a failing row is left out and not counted.
    ''' </summary>
    Protected Friend Function LoadWhenNotFound() As Integer
        Dim filmNode As TreeNode = Nothing
        Try

            Dim filecount As Integer = 0
            Dim Films As TalriRenData.FilmsTableRow

            For Each Films In Statics.TalriRenDB.FilmsTable.Rows
                Try
                    If (Films._Auto = "TRUE") AndAlso (Films.Visible = "TRUE") Then
                        ' An empty WatchedVisble counts as not hidden here, so rows that never had
                        ' the flag set are listed.
                        If (Films.WatchedVisble = "FALSE") OrElse String.IsNullOrEmpty(Films.WatchedVisble) Then
                            filmNode = New TreeNode
                            filmNode.Text = Films.FilmName

                            If Not String.IsNullOrEmpty(Films.FilmPath) Then

                                filmNode.Nodes.Add("Files")
                                filmNode.Nodes(0).ForeColor = Color.Gold
                                filmNode.Nodes(0).Nodes.Add(Films.FilmPath)
                                If Not String.IsNullOrEmpty(Films.FilmPath2) Then
                                    filmNode.Nodes(0).Nodes.Add(Films.FilmPath2)
                                End If
                            ElseIf Not String.IsNullOrEmpty(Films.SeriesFiles) Then

                                filmNode.Nodes.Add("Files")
                                filmNode.Nodes(0).ForeColor = Color.Gold
                                Dim serfile As String
                                Try
                                    ' SeriesFiles is one string with entries joined by Chr(64);
                                    ' empty pieces from doubled or trailing separators are
                                    ' skipped.
                                    Dim serfilessplitted() As String = Films.SeriesFiles.Split(Chr(64))
                                    For Each serfile In serfilessplitted
                                        If Not String.IsNullOrEmpty(serfile) Then
                                            filmNode.Nodes(0).Nodes.Add(serfile)
                                        End If
                                    Next
                                Catch

                                End Try

                            End If
                            ' Auto-found films are always bold; LoadAllManual picks the font from
                            ' Searched instead.
                            filmNode.NodeFont = BoldFont
                            ' When the row has neither FilmPath nor SeriesFiles, there is no
                            ' "Files" node, so SubTitles becomes child 0.
                            If Not String.IsNullOrEmpty(Films.FilmSubs) Then
                                Dim Subs As New TreeNode
                                Subs.ForeColor = Color.Cyan
                                Subs.Text = "SubTitles"
                                Subs.Nodes.Add(Films.FilmSubs)
                                If Not String.IsNullOrEmpty(Films.FilmSubs2) Then
                                    Subs.Nodes.Add(Films.FilmSubs2)
                                End If
                                filmNode.Nodes.Add(Subs)
                                Subs = Nothing
                            ElseIf Not String.IsNullOrEmpty(Films.SeriesSubs) Then
                                Dim arrsubs As String() = Nothing
                                Try


                                    arrsubs = Films.SeriesSubs.Split(Chr(64))

                                Catch

                                End Try
                                Try
                                    ' arrsubs is Nothing only when Split threw, and then .Count
                                    ' throws into the Catch and no SubTitles node is added.
                                    ' String.Split always returns at least one element, so "@"
                                    ' alone yields an empty SubTitles node.
                                    If arrsubs.Count > 0 Then
                                        Dim Subs As New TreeNode
                                        Subs.ForeColor = Color.Cyan
                                        Subs.Text = "SubTitles"
                                        For Each item As String In arrsubs
                                            If Not String.IsNullOrEmpty(item) Then
                                                Subs.Nodes.Add(item)
                                            End If
                                        Next
                                        filmNode.Nodes.Add(Subs)
                                        Subs = Nothing
                                    End If
                                Catch
                                End Try
                            End If
                            Main.FilmView.Nodes.Add(filmNode)
                            filmNode = Nothing
                            filecount += 1
                        End If
                    End If
                Catch ex As Exception
                    filmNode = Nothing
                End Try
            Next
            Return filecount
        Catch
            Return 0
        Finally
            filmNode = Nothing
        End Try
    End Function

    ''' <summary>
    ''' Adds a node for each manual film (_Auto "FALSE") with Visible "TRUE" and returns the count
    ''' added. WatchedVisble and the series fields are not looked at, so only FilmPath, FilmPath2,
    ''' FilmSubs and FilmSubs2 show up as children.
    ''' </summary>
    Protected Friend Function LoadAllManual() As Integer
        Dim filmNode As TreeNode = Nothing
        Try

            Dim filecount As Integer = 0

            For Each Films As TalriRenData.FilmsTableRow In Statics.TalriRenDB.FilmsTable.Rows
                Try
                    If (Films._Auto = "FALSE") AndAlso (Films.Visible = "TRUE") Then
                        filmNode = New TreeNode
                        filmNode.Text = Films.FilmName

                        If Not String.IsNullOrEmpty(Films.FilmPath) Then
                            filmNode.Nodes.Add("Files")
                            filmNode.Nodes(0).ForeColor = Color.Gold
                            filmNode.Nodes(0).Nodes.Add(Films.FilmPath)
                            If Not String.IsNullOrEmpty(Films.FilmPath2) Then
                                filmNode.Nodes(0).Nodes.Add(Films.FilmPath2)
                            End If
                        End If
                        With filmNode
                            ' CBool reads "TRUE" and "FALSE" regardless of case: searched manual
                            ' films are bold and the rest regular. Any other text, an empty string
                            ' included, throws and the row's Catch leaves that film out.
                            If CBool(Films.Searched) Then
                                .NodeFont = BoldFont
                            Else
                                .NodeFont = RegularFont
                            End If
                        End With
                        If Not String.IsNullOrEmpty(Films.FilmSubs) Then
                            Dim Subs As New TreeNode
                            Subs.ForeColor = Color.Cyan
                            Subs.Text = "SubTitles"
                            Subs.Nodes.Add(Films.FilmSubs)
                            If Not String.IsNullOrEmpty(Films.FilmSubs2) Then
                                Subs.Nodes.Add(Films.FilmSubs2)
                            End If
                            filmNode.Nodes.Add(Subs)
                            Subs = Nothing
                        End If
                        Main.FilmView.Nodes.Add(filmNode)
                        filmNode = Nothing
                        filecount += 1
                    End If
                Catch ex As Exception

                End Try
            Next
            Return filecount
        Catch
            Return 0
        Finally
            filmNode = Nothing
        End Try
    End Function

    ''' <summary>
    ''' A film counts as rated only when IsRated is exactly "1", the value Rate writes; a missing
    ''' row or an exception gives False.
    ''' </summary>
    Protected Friend Function IsRated(ByVal FilmName As String) As Boolean
        Dim mfilm As TalriRenData.FilmsTableRow
        Try
            mfilm = Statics.TalriRenDB.FilmsTable.FindByFilmName(FilmName)
            If mfilm IsNot Nothing Then
                If mfilm.IsRated = "1" Then
                    Return True
                Else
                    Return False
                End If
            Else
                Return False
            End If
        Catch ex As Exception
            Return False
        Finally
            mfilm = Nothing
        End Try
    End Function

    ''' <summary>
    ''' Sets or clears the user's rating flag and moves TotalRatings up or down by one in each table
    ''' that holds the film, saving each table's file on its own. It returns a Rating with the new
    ''' label text, visibility and the title key taken from the link. Any exception returns Nothing,
    ''' possibly after some tables were already saved.
    ''' </summary>
    Protected Friend Function Rate(ByVal FilmName As String, ByVal Increase As Boolean) As Rating
        Try
            Dim mfilm As TalriRenData.FilmsTableRow
            Dim wfilm As TalriRenData.ViewedRow
            Dim ffilm As TalriRenData.FavouritsRow
            Dim mRating As New Rating

            mfilm = Statics.TalriRenDB.FilmsTable.FindByFilmName(FilmName)
            If mfilm IsNot Nothing Then
                If Increase Then
                    mfilm.IsRated = "1"
                    ' TotalRatings is text; an empty one (a film not yet refreshed from the server)
                    ' counts as 0.
                    mfilm.TotalRatings = (Val(mfilm.TotalRatings) + 1).ToString()
                Else
                    mfilm.IsRated = "0"
                    ' Val reads only the leading number, so "1,234" is read as 1 and becomes "0"
                    ' here. Decreasing "0" gives "-1".
                    mfilm.TotalRatings = (Val(mfilm.TotalRatings) - 1).ToString()
                End If
                SaveEncoded(My.Settings.GraphicsPath & "\TalriRen.db", Statics.TalriRenDB.FilmsTable)
            End If

            wfilm = Statics.TalriRenDB.Viewed.FindByFilmName(FilmName)
            If wfilm IsNot Nothing Then
                If Increase Then
                    wfilm.IsRated = "1"
                    wfilm.TotalRatings = (Val(wfilm.TotalRatings) + 1).ToString()
                Else
                    wfilm.IsRated = "0"
                    wfilm.TotalRatings = (Val(wfilm.TotalRatings) - 1).ToString()
                End If
                SaveEncoded(My.Settings.GraphicsPath & "\Viewed.db", Statics.TalriRenDB.Viewed)
            End If

            ffilm = Statics.TalriRenDB.Favourits.FindByFilmName(FilmName)
            If ffilm IsNot Nothing Then
                If Increase Then
                    ffilm.IsRated = "1"
                    ffilm.TotalRatings = (Val(ffilm.TotalRatings) + 1).ToString()
                Else
                    ffilm.IsRated = "0"
                    ffilm.TotalRatings = (Val(ffilm.TotalRatings) - 1).ToString()
                End If
                SaveEncoded(My.Settings.GraphicsPath & "\Favourits.db", Statics.TalriRenDB.Favourits)
            End If

            ' The label value is derived from the label's own text, not from the stored
            ' TotalRatings; an empty label counts as 0.
            mRating.LblURatingText = (Val(Main.LblURating.Text) + If(Increase, 1, -1)).ToString()
            If Increase Then
                mRating.LblURatingVisible = True
                mRating.PicURatingVisbile = True
            Else
                ' A count that stays above 0 stays on show.
                mRating.LblURatingVisible = mRating.LblURatingText <> "0"
                mRating.PicURatingVisbile = mRating.LblURatingVisible
            End If
            ' The title key is the last path segment of ImdbLink once trailing slashes are
            ' trimmed: "…/title/tt123/" becomes "…/title/tt123", and the text after the last "/"
            ' is "tt123". A film that is missing from the main table makes mfilm Nothing, so this
            ' line throws and Nothing is returned.
            mRating.Title = mfilm.ImdbLink.TrimEnd("/").Remove(0, mfilm.ImdbLink.TrimEnd("/").LastIndexOf("/") + 1)
            mfilm = Nothing
            wfilm = Nothing
            ffilm = Nothing
            Return mRating
        Catch ex As Exception

        End Try
        Return Nothing
    End Function

    ''' <summary>
    ''' Deletes only the main-table row and rewrites TalriRen.db; any Viewed or Favourits copies and
    ''' the film's graphics stay.
    ''' </summary>
    Protected Friend Sub RemoveMovieFromDb(ByVal FilmName As String)
        Dim mfilm As TalriRenData.FilmsTableRow = Nothing

        Try

            mfilm = Statics.TalriRenDB.FilmsTable.FindByFilmName(FilmName)
            If mfilm IsNot Nothing Then
                Statics.TalriRenDB.FilmsTable.RemoveFilmsTableRow(mfilm)
                SaveEncoded(My.Settings.GraphicsPath & "\TalriRen.db", Statics.TalriRenDB.FilmsTable)
            End If

        Catch ex As Exception

        End Try
        mfilm = Nothing
    End Sub
    ''' <summary>
    ''' Works only while Favourits.db exists: the file is deleted first, then the in-memory table is
    ''' cleared and Main.CleanUp runs. If the file is missing, the in-memory favourites are left as
    ''' they are.
    ''' </summary>
    Protected Friend Sub ClearFavourits()
        Try
            If System.IO.File.Exists(My.Settings.GraphicsPath & "\Favourits.db") Then
                System.IO.File.Delete(My.Settings.GraphicsPath & "\Favourits.db")
                Statics.TalriRenDB.Favourits.Clear()
                Main.CleanUp()
            End If
        Catch
        End Try

    End Sub

    ''' <summary>
    ''' Downloads the poster, up to five recommendation images and up to four photo strips for a
    ''' main-table film and saves them as JPEG files. The folder is created from FilmName as passed,
    ''' but once a row is found the file names use OrgFilmName when it is set. Each image has its
    ''' own Try, so one failed download does not stop the others.
    ''' </summary>
    Protected Friend Sub DownloadFiles(ByVal FilmName As String)
        Dim mfilm As TalriRenData.FilmsTableRow
        Try
            If Not Directory.Exists(My.Settings.GraphicsPath & "\Graphics\" & FilmName) Then
                Directory.CreateDirectory(My.Settings.GraphicsPath & "\Graphics\" & FilmName)
            End If
            mfilm = Nothing
            mfilm = Statics.TalriRenDB.FilmsTable.FindByFilmName(FilmName)
            If mfilm IsNot Nothing Then
                If Not String.IsNullOrEmpty(mfilm.OrgFilmName) Then
                    FilmName = mfilm.OrgFilmName
                End If

                Using myImage As New System.Windows.Forms.PictureBox
                    Try

                        Dim loaded As Boolean = True
                        ' The poster URL comes from column 5 of the row. The loaded flag comes
                        ' back through the call; when it reports failure the image is cleared, New
                        ' Bitmap(Nothing) throws, and no poster file is written.
                        LoadWebImageToPictureBox(myImage, mfilm(5).ToString(), False, loaded, "", False, False)
                        If Not loaded Then myImage.Image = Nothing
                        ' The image is copied into a new Bitmap, which is then written with
                        ' SystemPath applied to the target name.
                        Using bmp As New System.Drawing.Bitmap(myImage.Image)
                            bmp.Save(SystemPath(My.Settings.GraphicsPath & "\Graphics\" & FilmName & "\" & FilmName & ".jpg"), System.Drawing.Imaging.ImageFormat.Jpeg)
                            bmp.Dispose()
                        End Using
                    Catch ex As Exception

                    End Try

                    myImage.Dispose()
                End Using
                ' Parallel.For treats its upper bound as exclusive, so i runs from 1 to 5 on pool
                ' threads and the call returns once every iteration has finished.
                Parallel.For(1, 6, Sub(i)
                                       Dim fullFilmName As String
                                       ' Columns 8+i (9 to 13) hold the recommendation URLs that
                                       ' WriteToXml writes at i+9. "none" in any case means no
                                       ' image.
                                       If mfilm(8 + i).ToString.ToLower <> "none" Then
                                           fullFilmName = My.Settings.GraphicsPath & "\Graphics\" & FilmName & "\" & FilmName & "Rec" & i.ToString() & ".jpg"
                                           Using myImage As New System.Windows.Forms.PictureBox
                                               Try

                                                   LoadWebImageToPictureBox(myImage, mfilm(8 + i).ToString(), False, True, "", False, False)
                                                   Using bmp As New System.Drawing.Bitmap(myImage.Image)
                                                       bmp.Save(SystemPath(fullFilmName), System.Drawing.Imaging.ImageFormat.Jpeg)
                                                       bmp.Dispose()
                                                   End Using
                                               Catch ex As Exception

                                               End Try

                                               myImage.Dispose()
                                           End Using
                                       End If
                                       Try
                                           ' Columns 33+i (34 to 37) hold the strip URLs that
                                           ' WriteToXml writes at 34+i. The i < 5 check keeps it
                                           ' to four strips, and here only an exact "None" is
                                           ' skipped.
                                           If mfilm(33 + i).ToString <> "None" AndAlso i < 5 Then
                                               Dim stripFullName As String
                                               Using myImage As New PictureBox
                                                   Try
                                                       stripFullName = My.Settings.GraphicsPath.ToString() & "\Graphics\" & FilmName & "\" & FilmName & "PhotoStrip" & i.ToString() & ".jpg"

                                                       LoadWebImageToPictureBox(myImage, mfilm(33 + i).ToString(), False, True, "", False, False)
                                                       Using bmp As New Bitmap(myImage.Image)
                                                           bmp.Save(SystemPath(stripFullName), ImageFormat.Jpeg)
                                                           bmp.Dispose()
                                                       End Using
                                                   Catch ex As Exception

                                                   End Try
                                                   myImage.Dispose()

                                               End Using



                                           End If
                                       Catch
                                       End Try
                                   End Sub)
                mfilm = Nothing
            End If


        Catch
        End Try
    End Sub


    ''' <summary>
    ''' Writes value as text into MyRating of each table that holds the film and saves each changed
    ''' table separately. A film found in none of them changes nothing.
    ''' </summary>
    Protected Friend Sub UpdateMyRating(ByVal FilmName As String, ByVal value As Integer)
        Dim mfilm As TalriRenData.FilmsTableRow
        Dim wfilm As TalriRenData.ViewedRow
        Dim ffilm As TalriRenData.FavouritsRow
        Try
            mfilm = Statics.TalriRenDB.FilmsTable.FindByFilmName(FilmName)
            If mfilm IsNot Nothing Then
                mfilm.MyRating = value.ToString()
                SaveEncoded(My.Settings.GraphicsPath & "\TalriRen.db", Statics.TalriRenDB.FilmsTable)
            End If

            wfilm = Statics.TalriRenDB.Viewed.FindByFilmName(FilmName)
            If wfilm IsNot Nothing Then
                wfilm.MyRating = value.ToString()
                SaveEncoded(My.Settings.GraphicsPath & "\Viewed.db", Statics.TalriRenDB.Viewed)
            End If

            ffilm = Statics.TalriRenDB.Favourits.FindByFilmName(FilmName)
            If ffilm IsNot Nothing Then
                ffilm.MyRating = value.ToString()
                SaveEncoded(My.Settings.GraphicsPath & "\Favourits.db", Statics.TalriRenDB.Favourits)
            End If
        Catch
        End Try
        mfilm = Nothing
        wfilm = Nothing
        ffilm = Nothing
    End Sub


    ''' <summary>
    ''' Only TalriRen.db is written.
    ''' </summary>
    Protected Friend Sub SaveRatingOnAllDbs(ByVal FilmName As String)
        Dim mfilm As TalriRenData.FilmsTableRow = Nothing
        Try
            mfilm = Statics.TalriRenDB.FilmsTable.FindByFilmName(FilmName)
            If mfilm IsNot Nothing Then
                mfilm.TotalRatings = mfilm.TotalRatings
                mfilm.IsRated = mfilm.IsRated
            End If

            ' TalriRen.db is rewritten even when FilmName is not in the table.
            SaveEncoded(My.Settings.GraphicsPath & "\TalriRen.db", Statics.TalriRenDB.FilmsTable)
        Catch ex As Exception

        End Try
        mfilm = Nothing
    End Sub

    ''' <summary>
    ''' Refreshes TotalRatings for every main-table film from NodeService, but only while the
    ''' service reports it is running. A non-empty answer replaces the stored count. If at least one
    ''' changed, the main file is saved once and the counts are copied into Viewed and Favourits.
    ''' </summary>
    Protected Friend Sub UpdateRatings()
        Dim ns As New NodeService
        Dim NewVal As Boolean = False

        Try

            If ns.IsRunning Then
                For Each item As TalriRenData.FilmsTableRow In Statics.TalriRenDB.FilmsTable.Rows
                    Try
                        ' Uses the same last-segment key as Rate. A link without "/" gives
                        ' LastIndexOf -1, Remove(0, 0) returns the whole link, and the whole link
                        ' is sent. A row whose link is Nothing throws and is skipped.
                        Dim newrating As String = ns.GetTitleRating(item.ImdbLink.TrimEnd("/").Remove(0, item.ImdbLink.TrimEnd("/").LastIndexOf("/") + 1))
                        If Not String.IsNullOrEmpty(newrating) Then
                            item.TotalRatings = newrating
                            If Not NewVal Then NewVal = True
                        End If
                    Catch
                    End Try
                Next
                If NewVal Then
                    SaveEncoded(My.Settings.GraphicsPath & "\TalriRen.db", Statics.TalriRenDB.FilmsTable)
                    SyncAllDBsRatings()
                End If
            End If
        Catch ex As Exception

        End Try

        ns = Nothing

    End Sub

    ''' <summary>
    ''' Copies TotalRatings and IsRated from the main table into each Viewed and Favourits row with
    ''' the same FilmName, so the three tables agree after UpdateRatings. Rows with no main-table
    ''' match keep their values. Both files are rewritten even if nothing changed, and an exception
    ''' in the Viewed pass leaves Favourits unsynced.
    ''' </summary>
    Private Sub SyncAllDBsRatings()
        Dim mfilm As TalriRenData.FilmsTableRow = Nothing
        Try
            For Each Viewedf As TalriRenData.ViewedRow In Statics.TalriRenDB.Viewed.Rows
                mfilm = Statics.TalriRenDB.FilmsTable.FindByFilmName(Viewedf.FilmName)
                If mfilm IsNot Nothing Then
                    Viewedf.TotalRatings = mfilm.TotalRatings
                    Viewedf.IsRated = mfilm.IsRated
                End If
            Next
            SaveEncoded(My.Settings.GraphicsPath & "\Viewed.db", Statics.TalriRenDB.Viewed)
            For Each ffilm As TalriRenData.FavouritsRow In Statics.TalriRenDB.Favourits.Rows
                mfilm = Statics.TalriRenDB.FilmsTable.FindByFilmName(ffilm.FilmName)
                If mfilm IsNot Nothing Then
                    ffilm.TotalRatings = mfilm.TotalRatings
                    ffilm.IsRated = mfilm.IsRated
                End If
            Next
            SaveEncoded(My.Settings.GraphicsPath & "\Favourits.db", Statics.TalriRenDB.Favourits)
        Catch ex As Exception

        End Try
        mfilm = Nothing
    End Sub

    ''' <summary>
    ''' A DataTable can belong to only one DataSet, and the live table already sits in TalriRenDB, so
    ''' a copy goes into the new set; the whole file is rewritten from the current rows on every
    ''' call.
    ''' </summary>
    Protected Friend Sub SaveEncoded(ByVal DB_PATH As String, ByVal table As DataTable)
        Dim myEncryptor As New CryptoXML.XMLEncryptor("YOUR_ENCRYPTION_USER", "YOUR_ENCRYPTION_PASSWORD")
        Dim ms As New DataSet
        ms.Tables.Add(table.Copy)
        myEncryptor.WriteEncryptedXML(ms, DB_PATH)
        ms.Dispose()
    End Sub
    ''' <summary>
    ''' Replaces the contents of table with the first table read from the encrypted file. The table
    ''' object itself is cleared and merged into, not replaced, so other references to it stay
    ''' valid. Index 0 fits because SaveEncoded writes one table per file. There is no Try: a failed
    ''' read reaches the caller before Clear runs, so the current rows survive.
    ''' </summary>
    Protected Friend Sub LoadEncoded(ByVal DB_PATH As String, ByRef table As DataTable)
        Dim myEncryptor As New CryptoXML.XMLEncryptor("YOUR_ENCRYPTION_USER", "YOUR_ENCRYPTION_PASSWORD")
        Dim result As New DataSet
        result = myEncryptor.ReadEncryptedXML(DB_PATH)
        table.Clear()
        table.Merge(result.Tables(0))
        result.Dispose()
    End Sub
    ''' <summary>
    ''' Stores search results for a film in the main table, creating the row when the cleaned name
    ''' is new, then saves TalriRen.db, clears the old recommendation and strip files and downloads
    ''' fresh images. A new row is added only after every field is set, so an exception before that
    ''' leaves the table without it. An existing row is changed in place.
    ''' </summary>
    Protected Friend Sub WriteToXml(ByVal FilmName As String, ByVal FilmPath As String, ByVal FilmPath2 As String, ByVal FilmSubs As String, ByVal FilmSubs2 As String, ByVal PicturePath As String, ByVal Genre As String, ByVal Gold As String, ByVal Plot As String, ByVal Recommended As ArrayList, ByVal RecommendedTxt As ArrayList, ByVal UserRating As String, ByVal TrailerLink As String, ByVal Cast As String, ByVal Time As String, ByVal Director As String, ByVal Country As String, ByVal Critics As String, ByVal BoxOffice As String, ByVal Users As String, ByVal Parental As String, ByVal TrackList As String, ByVal Year As String, ByVal ImdbLink As String, ByVal PhotoStrips As ArrayList, ByVal Quotes As String, ByVal Comments As String, ByVal GeneralGenre As String, ByVal PlotSummary As String, ByVal Episodes As String, ByVal SeriesFiles As String, ByVal SeriesSubs As String, ByVal TotalRatings As String)

        Try
            Dim mfilm As TalriRenData.FilmsTableRow = Nothing


            FilmName = RemoveInvalidFileNameChars(FilmName)
            Dim isFound As Boolean = IsInDB(FilmName)
            If isFound Then
                mfilm = Statics.TalriRenDB.FilmsTable.FindByFilmName(FilmName)
            Else
                mfilm = Statics.TalriRenDB.FilmsTable.NewFilmsTableRow
                mfilm.FilmName = FilmName
            End If


            If Not String.IsNullOrEmpty(Plot) Then
                ' Trims CR and LF from both ends, then removes every CR and LF inside, which joins
                ' the lines with no space: "A" CR LF "B" CR LF becomes "AB".
                Plot = Plot.Trim(Chr(13), Chr(13), Chr(10), Chr(13))
                Plot = Plot.Replace(Chr(13), "")
                Plot = Plot.Replace(Chr(13) & Chr(10), "")
                Plot = Plot.Replace(Chr(10), "")
                Plot = Plot.Replace(Chr(13) & Chr(10), "")
            End If
            mfilm.ImdbLink = ImdbLink

            ' A series keeps SeriesFiles and SeriesSubs and a single film keeps the four path
            ' fields; on an existing row the other group keeps its old values.
            If Not String.IsNullOrEmpty(SeriesFiles) Then
                mfilm.SeriesFiles = SeriesFiles
                mfilm.SeriesSubs = SeriesSubs
            Else
                mfilm.FilmPath = FilmPath
                mfilm.FilmPath2 = FilmPath2
                mfilm.FilmSubs = FilmSubs
                mfilm.FilmSubs2 = FilmSubs2
            End If


            mfilm.PicturePath = PicturePath
            mfilm.Genre = Genre
            mfilm.GenericGenre = GeneralGenre
            mfilm.Gold = Gold
            mfilm.Plot = Plot
            mfilm.PlotSummary = PlotSummary
            ' Recommended items go into columns 9 upward, the columns DownloadFiles reads as 8+i.
            ' A list with fewer than five items leaves the remaining Rec columns as they were, and
            ' an empty or missing list sets all five to "None", which DownloadFiles skips.
            If Not IsNothing(Recommended) Then
                If Recommended.Count >= 1 Then
                    For i As Integer = 0 To Recommended.Count - 1
                        mfilm.Item(i + 9) = Recommended.Item(i)
                    Next
                Else
                    mfilm.Rec1 = "None"
                    mfilm.Rec2 = "None"
                    mfilm.Rec3 = "None"
                    mfilm.Rec4 = "None"
                    mfilm.Rec5 = "None"
                End If
            Else
                mfilm.Rec1 = "None"
                mfilm.Rec2 = "None"
                mfilm.Rec3 = "None"
                mfilm.Rec4 = "None"
                mfilm.Rec5 = "None"
            End If
            Try
                If Not IsNothing(RecommendedTxt) Then
                    If RecommendedTxt.Count >= 1 Then
                        ' Math.Min caps the texts at five, filling columns 14 to 18; RecTxt1 to
                        ' RecTxt5 are what FindInXml shows.
                        For i As Integer = 0 To Math.Min(RecommendedTxt.Count, 5) - 1
                            mfilm.Item(14 + i) = RecommendedTxt.Item(i)
                        Next
                    Else
                        mfilm.RecTxt1 = "None"
                        mfilm.RecTxt2 = "None"
                        mfilm.RecTxt3 = "None"
                        mfilm.RecTxt4 = "None"
                        mfilm.RecTxt5 = "None"
                    End If
                Else
                    mfilm.RecTxt1 = "None"
                    mfilm.RecTxt2 = "None"
                    mfilm.RecTxt3 = "None"
                    mfilm.RecTxt4 = "None"
                    mfilm.RecTxt5 = "None"
                End If
            Catch ex As Exception
                mfilm.RecTxt1 = "None"
                mfilm.RecTxt2 = "None"
                mfilm.RecTxt3 = "None"
                mfilm.RecTxt4 = "None"
                mfilm.RecTxt5 = "None"
            End Try
            mfilm.UserRating = UserRating


            ' A Nothing TrailerLink leaves the stored one unchanged. Text containing "<html>" is
            ' saved as a page through SaveLink, under OrgFilmName when set, and the returned file
            ' path is stored instead of the text.
            If Not IsNothing(TrailerLink) Then
                If TrailerLink.Contains("<html>") Then
                    Dim name = FilmName
                    If Not IsNothing(mfilm) AndAlso Not String.IsNullOrEmpty(mfilm.OrgFilmName) Then
                        name = mfilm.OrgFilmName
                    End If
                    mfilm.TrailerLink = SaveLink(name, TrailerLink)
                Else
                    mfilm.TrailerLink = TrailerLink
                End If
            End If
            mfilm.Cast = Cast
            mfilm.Time = Time
            mfilm.Director = Director
            mfilm.Country = Country
            mfilm.Critics = Critics
            mfilm.BoxOffice = BoxOffice
            mfilm.Users = Users
            mfilm.Comments = Comments
            mfilm.Parental = Parental
            mfilm.Tracks = TrackList
            mfilm.FilmYear = Year
            ' These three flags are reset on every write, so searching a hidden or watched-hidden
            ' film again makes it listable again.
            mfilm.WatchedVisble = "FALSE"
            mfilm.Searched = "TRUE"
            mfilm.Visible = "TRUE"
            mfilm.TotalRatings = TotalRatings
            Try
                If Not IsNothing(PhotoStrips) Then
                    ' Strips need more than one item, unlike Recommended: a single strip sets all
                    ' four to "None". Items go into columns 34 upward, which DownloadFiles reads
                    ' as 33+i.
                    If PhotoStrips.Count > 1 Then
                        For i As Integer = 0 To PhotoStrips.Count - 1
                            mfilm.Item(34 + i) = PhotoStrips.Item(i)
                        Next
                    Else
                        mfilm.PhotoStrip1 = "None"
                        mfilm.PhotoStrip2 = "None"
                        mfilm.PhotoStrip3 = "None"
                        mfilm.PhotoStrip4 = "None"
                    End If
                Else
                    mfilm.PhotoStrip1 = "None"
                    mfilm.PhotoStrip2 = "None"
                    mfilm.PhotoStrip3 = "None"
                    mfilm.PhotoStrip4 = "None"
                End If
            Catch ex As Exception
                mfilm.PhotoStrip1 = "None"
                mfilm.PhotoStrip2 = "None"
                mfilm.PhotoStrip3 = "None"
                mfilm.PhotoStrip4 = "None"
            End Try
            ' With no quotes, the Episodes text is stored in Quotes instead.
            If Not String.IsNullOrEmpty(Quotes) Then
                mfilm.Quotes = Quotes
            Else
                mfilm.Quotes = Episodes
            End If


            ' The check is a plain substring test on the whole file, so a name such as "Up" also
            ' matches a line "Upstream". A match marks the film manual; otherwise _Auto keeps its
            ' current value.
            If System.IO.File.Exists(My.Settings.GraphicsPath & "\Manual.txt") Then
                If System.IO.File.ReadAllText(My.Settings.GraphicsPath & "\Manual.txt").Contains(FilmName) Then
                    mfilm._Auto = "FALSE"
                End If
            End If
            If Not isFound Then Statics.TalriRenDB.FilmsTable.AddFilmsTableRow(mfilm)

            SaveEncoded(My.Settings.GraphicsPath & "\TalriRen.db", Statics.TalriRenDB.FilmsTable)
            Try
                ' Called with htmlTo, Poster and Cast all False, so the .htm just written by
                ' SaveLink, the poster and the cast images survive. Only the Rec and PhotoStrip
                ' files are removed before DownloadFiles writes new ones.
                Call DeleteGraphics(FilmName, False, False, False)
            Catch
            End Try

            DownloadFiles(FilmName)
            mfilm = Nothing
        Catch
        Finally
            ' Lets the UI handle pending messages after this long synchronous run, whether it
            ' succeeded or not.
            System.Windows.Forms.Application.DoEvents()
        End Try
    End Sub

    ''' <summary>
    ''' Adds a director only when there is no row yet and all data is present: non-empty name,
    ''' picture and bio, and exactly four known-for entries and four texts. An existing director is
    ''' never updated, and each addition rewrites Directors.db.
    ''' </summary>
    Protected Friend Sub WriteDirectorToXml(ByVal Director As String, ByVal DirectorPic As String, ByVal DirectorBio As String, ByVal DirectorKnown As ArrayList, ByVal DirectorKnownTxt As ArrayList)
        Dim mDirector As TalriRenData.DirectorsRow = Nothing
        Try

            mDirector = Statics.TalriRenDB.Directors.FindByDirectorName(Director)


        Catch ex As Exception
            mDirector = Nothing
        End Try
        Try

            If mDirector Is Nothing Then
                If Not String.IsNullOrEmpty(Director) Then
                    If Not String.IsNullOrEmpty(DirectorPic) Then
                        If Not String.IsNullOrEmpty(DirectorBio) Then
                            ' A DirectorKnown of Nothing throws on .Count here, and the outer
                            ' Catch ends the method without adding anything.
                            If DirectorKnown.Count = 4 Then
                                If DirectorKnownTxt.Count = 4 Then

                                    Try
                                        mDirector = Statics.TalriRenDB.Directors.NewDirectorsRow
                                        mDirector.DirectorName = Director
                                        mDirector.DirectorPic = DirectorPic
                                        mDirector.DirectorBio = DirectorBio

                                        mDirector.DirectorFilm1 = DirectorKnown(0)
                                        mDirector.DirectorFilm2 = DirectorKnown(1)
                                        mDirector.DirectorFilm3 = DirectorKnown(2)
                                        mDirector.DirectorFilm4 = DirectorKnown(3)
                                        mDirector.DirectorTxt1 = DirectorKnownTxt(0)
                                        mDirector.DirectorTxt2 = DirectorKnownTxt(1)
                                        mDirector.DirectorTxt3 = DirectorKnownTxt(2)
                                        mDirector.DirectorTxt4 = DirectorKnownTxt(3)


                                        Statics.TalriRenDB.Directors.AddDirectorsRow(mDirector)


                                        SaveEncoded(My.Settings.GraphicsPath & "\Directors.db", Statics.TalriRenDB.Directors)
                                    Catch
                                    End Try

                                End If
                            End If
                        End If
                    End If
                End If
            End If
        Catch
        Finally
            mDirector = Nothing
        End Try
    End Sub
    ''' <summary>
    ''' Adds each actor that has no row yet and has a non-empty picture and bio and exactly four
    ''' known-for entries and texts. Actors are checked one by one, so a failing actor does not stop
    ''' the rest, and Actors.db is rewritten after each addition.
    ''' </summary>
    Protected Friend Sub WriteActorsToXml(ByVal Actors As ArrayList)
        Dim mActor As TalriRenData.ActorsRow = Nothing
        Try
            For Each xActor As Actor In Actors
                Try
                    Dim name = xActor.ActorName
                    ' A failed lookup counts as not found, so the actor is treated as new.
                    mActor = Statics.TalriRenDB.Actors.FindByActorName(name)
                Catch ex As Exception
                    mActor = Nothing

                End Try

                If mActor Is Nothing Then
                    If Not String.IsNullOrEmpty(xActor.ActorPic) Then
                        If Not String.IsNullOrEmpty(xActor.ActorBio) Then
                            If xActor.ActorKnown.Count = 4 Then
                                If xActor.ActorKnownTxt.Count = 4 Then
                                    Try
                                        mActor = Statics.TalriRenDB.Actors.NewActorsRow
                                        mActor.ActorName = xActor.ActorName
                                        mActor.ActorPic = xActor.ActorPic
                                        mActor.ActorFilm1 = xActor.ActorKnown(0)
                                        mActor.ActorFilm2 = xActor.ActorKnown(1)
                                        mActor.ActorFilm3 = xActor.ActorKnown(2)
                                        mActor.ActorFilm4 = xActor.ActorKnown(3)
                                        mActor.ActorTxt1 = xActor.ActorKnownTxt(0)
                                        mActor.ActorTxt2 = xActor.ActorKnownTxt(1)
                                        mActor.ActorTxt3 = xActor.ActorKnownTxt(2)
                                        mActor.ActorTxt4 = xActor.ActorKnownTxt(3)
                                        mActor.ActorBio = xActor.ActorBio

                                        Statics.TalriRenDB.Actors.AddActorsRow(mActor)


                                        SaveEncoded(My.Settings.GraphicsPath & "\Actors.db", Statics.TalriRenDB.Actors)
                                    Catch ex As Exception

                                    End Try

                                End If
                            End If
                        End If
                    End If
                End If
            Next

        Catch
        Finally
            mActor = Nothing


        End Try
    End Sub
    ''' <summary>
    ''' Writes Link as the content of Graphics\&lt;FilmName&gt;\&lt;FilmName&gt;.htm and returns
    ''' that path, or an empty string if writing fails. File.CreateText overwrites an existing file.
    ''' The directory is created outside the Try, so a failure there reaches the caller.
    ''' </summary>
    Protected Friend Function SaveLink(ByVal FilmName As String, ByVal Link As String) As String
        If Not Directory.Exists(My.Settings.GraphicsPath & "\Graphics\" & FilmName) Then
            Directory.CreateDirectory(My.Settings.GraphicsPath & "\Graphics\" & FilmName)
        End If


        Try
            Dim strea As StreamWriter = File.CreateText(My.Settings.GraphicsPath & "\Graphics\" & FilmName & "\" & FilmName & ".htm")

            For Each cha As Char In Link
                strea.Write(cha)
            Next


            strea.Close()
            strea.Dispose()
            Return My.Settings.GraphicsPath & "\Graphics\" & FilmName & "\" & FilmName & ".htm"
        Catch

        End Try


        Return String.Empty
    End Function
    ''' <summary>
    ''' Adds a manual film (_Auto "FALSE", Searched "FALSE") and returns True when the film was not
    ''' added. When the name is already taken, a year is needed, either from Year or from the
    ''' GetYear dialog when Year is 0. The new row is then named "&lt;name&gt;_&lt;year&gt;" and
    ''' FilmName is updated through ByRef, so "Heat" with 1995 becomes "Heat_1995" for the caller
    ''' too.
    ''' </summary>
    Protected Friend Function AddManualFilm(ByRef FilmName As String, ByVal FilmPath As String, ByVal FilmPath2 As String, ByVal FilmSubs As String, ByVal FilmSubs2 As String, ByVal Year As Integer) As Boolean
        Dim noAdd As Boolean = False
        Dim FilmYear As String = String.Empty
        Dim mfilm As TalriRenData.FilmsTableRow
        Try
            Dim alreadythere As Boolean = IsInDB(FilmName)
            If alreadythere Then
                mfilm = Statics.TalriRenDB.FilmsTable.FindByFilmName(FilmName)


                If Year = 0 Then
                    GetYear.ShowDialog()
                    FilmYear = GetYear.Year
                Else
                    If Not Year.ToString = mfilm.FilmYear AndAlso Not String.IsNullOrEmpty(mfilm.FilmYear) Then
                        FilmYear = Year.ToString
                    Else
                        FilmYear = Year
                    End If
                End If

                ' An empty year from the dialog means the user gave none, and noAdd is returned as
                ' True.
                If Not String.IsNullOrEmpty(FilmYear) Then
                    mfilm = Statics.TalriRenDB.FilmsTable.NewFilmsTableRow
                    mfilm.FilmName = FilmName & "_" & FilmYear
                    FilmName = FilmName & "_" & FilmYear
                    alreadythere = False
                    noAdd = False
                Else
                    noAdd = True
                End If

            Else
                mfilm = Statics.TalriRenDB.FilmsTable.NewFilmsTableRow
                mfilm.FilmName = FilmName
                noAdd = False
            End If


            mfilm._Auto = "FALSE"
            ' Empty arguments leave the matching fields as they are.
            If Not String.IsNullOrEmpty(FilmPath) Then mfilm.FilmPath = FilmPath
            If Not String.IsNullOrEmpty(FilmPath2) Then mfilm.FilmPath2 = FilmPath2
            If Not String.IsNullOrEmpty(FilmSubs) Then mfilm.FilmSubs = FilmSubs
            If Not String.IsNullOrEmpty(FilmSubs2) Then mfilm.FilmSubs2 = FilmSubs2
            mfilm.Searched = "FALSE"
            mfilm.Visible = "TRUE"



            If Not alreadythere Then Statics.TalriRenDB.FilmsTable.AddFilmsTableRow(mfilm)

            SaveEncoded(My.Settings.GraphicsPath & "\TalriRen.db", Statics.TalriRenDB.FilmsTable)
            Return noAdd

        Catch
        Finally
            mfilm = Nothing
        End Try

        Return False
    End Function

    ''' <summary>
    ''' Renames a film and records the mapping in Renamed.db. With KeepInfo the row keeps its data
    ''' under the new key and OrgFilmName keeps the first name, so A renamed to B and then to C
    ''' still has OrgFilmName A. Without KeepInfo the row is dropped, so the film has to be searched
    ''' again.
    ''' </summary>
    Protected Friend Sub Rename(ByVal OrginalName As String, ByVal Renamed As String, ByVal KeepInfo As Boolean)
        Dim mfilm As TalriRenData.FilmsTableRow = Nothing
        Dim renrow As Renamed.RenamedTableRow = Nothing
        Try
            mfilm = Statics.TalriRenDB.FilmsTable.FindByFilmName(OrginalName)
            If mfilm IsNot Nothing Then
                If KeepInfo Then
                    mfilm.FilmName = Renamed
                    If String.IsNullOrEmpty(mfilm.OrgFilmName) Then
                        mfilm.OrgFilmName = OrginalName
                    End If
                Else
                    Statics.TalriRenDB.FilmsTable.Rows.Remove(mfilm)
                End If

                SaveEncoded(My.Settings.GraphicsPath & "\TalriRen.db", Statics.TalriRenDB.FilmsTable)

            End If

            ' An empty file is created first so that Renamed.db exists before WriteXml writes the
            ' mapping.
            If Not File.Exists(My.Settings.GraphicsPath & "\Renamed.db") Then
                Dim renf As StreamWriter
                renf = File.CreateText(My.Settings.GraphicsPath & "\Renamed.db")
                renf.Close()
                renf.Dispose()
            End If
            ' Looks for a mapping whose new name is the old one, so renaming B to C when A to B
            ' already exists updates that row to A to C. Each original name keeps a single row.
            renrow = My.Forms.Rename.DsRenamed.RenamedTable.FindByRenamed(OrginalName)
            If renrow Is Nothing Then
                renrow = My.Forms.Rename.DsRenamed.RenamedTable.NewRenamedTableRow
                renrow.Orginal = OrginalName
                renrow.Renamed = Renamed
                My.Forms.Rename.DsRenamed.RenamedTable.Rows.Add(renrow)
            Else
                renrow.Renamed = Renamed
            End If

            ' Renamed.db is written as plain DataSet XML, not through SaveEncoded.
            My.Forms.Rename.DsRenamed.WriteXml(My.Settings.GraphicsPath & "\Renamed.db")
            Main.FilmView.SelectedNode.Text = Renamed
        Catch

        End Try
        mfilm = Nothing
        renrow = Nothing
    End Sub

    ''' <summary>
    ''' Deletes a film's downloaded picture files and sets the nine recommendation and strip boxes
    ''' on Main to the Deleted image. Rec1 to Rec5 and PhotoStrip1 to PhotoStrip4 are always
    ''' removed. The poster, the cast images and the .htm page are removed only when their flags are
    ''' set, and htmlTo defaults to True.
    ''' </summary>
    Sub DeleteGraphics(ByVal FilmName As String, Optional ByVal htmlTo As Boolean = True, Optional ByVal Poster As Boolean = False, Optional ByVal Cast As Boolean = False)

        Try
            With Main

                .PicRec1.Image = My.Resources.Deleted
                .PicRec2.Image = My.Resources.Deleted
                .PicRec3.Image = My.Resources.Deleted
                .PicRec4.Image = My.Resources.Deleted
                .PicRec5.Image = My.Resources.Deleted
                .PicStrip1.Image = My.Resources.Deleted
                .PicStrip2.Image = My.Resources.Deleted
                .PicStrip3.Image = My.Resources.Deleted
                .PicStrip4.Image = My.Resources.Deleted
            End With

            Dim _delete As FileInfo
            If Poster Then
                _delete = New FileInfo(My.Settings.GraphicsPath & "\Graphics\" & FilmName & "\" & FilmName & ".jpg")
                If _delete.Exists Then _delete.Delete()
            End If

            _delete = New FileInfo(My.Settings.GraphicsPath & "\Graphics\" & FilmName & "\" & FilmName & "Rec1.jpg")
            If _delete.Exists Then _delete.Delete()
            _delete = New FileInfo(My.Settings.GraphicsPath & "\Graphics\" & FilmName & "\" & FilmName & "Rec2.jpg")
            If _delete.Exists Then _delete.Delete()
            _delete = New FileInfo(My.Settings.GraphicsPath & "\Graphics\" & FilmName & "\" & FilmName & "Rec3.jpg")
            If _delete.Exists Then _delete.Delete()
            _delete = New FileInfo(My.Settings.GraphicsPath & "\Graphics\" & FilmName & "\" & FilmName & "Rec4.jpg")
            If _delete.Exists Then _delete.Delete()
            _delete = New FileInfo(My.Settings.GraphicsPath & "\Graphics\" & FilmName & "\" & FilmName & "Rec5.jpg")
            If _delete.Exists Then _delete.Delete()

            _delete = New FileInfo(My.Settings.GraphicsPath & "\Graphics\" & FilmName & "\" & FilmName & "PhotoStrip1.jpg")
            If _delete.Exists Then _delete.Delete()
            _delete = New FileInfo(My.Settings.GraphicsPath & "\Graphics\" & FilmName & "\" & FilmName & "PhotoStrip2.jpg")
            If _delete.Exists Then _delete.Delete()
            _delete = New FileInfo(My.Settings.GraphicsPath & "\Graphics\" & FilmName & "\" & FilmName & "PhotoStrip3.jpg")
            If _delete.Exists Then _delete.Delete()
            _delete = New FileInfo(My.Settings.GraphicsPath & "\Graphics\" & FilmName & "\" & FilmName & "PhotoStrip4.jpg")
            If _delete.Exists Then _delete.Delete()
            If Cast Then DeleteCastGraphics(FilmName)
            If htmlTo Then
                _delete = New FileInfo(My.Settings.GraphicsPath & "\Graphics\" & FilmName & "\" & FilmName & ".htm")
                If _delete.Exists Then _delete.Delete()
            End If


            ' With Poster set, the folder is also deleted, and Poster doubles as the recursive
            ' flag, so every file left in Graphics\<FilmName> goes with it.
            If Poster Then If Directory.Exists(My.Settings.GraphicsPath & "\Graphics\" & FilmName) Then Directory.Delete(My.Settings.GraphicsPath & "\Graphics\" & FilmName, Poster)
            _delete = Nothing

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Sets the three cast boxes on Main to the Deleted image, then deletes Cast1.jpg to Cast3.jpg
    ''' from the film's folder. The picture resets run outside the Try, so a failure there reaches
    ''' the caller.
    ''' </summary>
    Sub DeleteCastGraphics(ByVal FilmName As String)


        Main.PCast1.Image = My.Resources.Deleted

        Main.PCast2.Image = My.Resources.Deleted
        Main.PCast3.Image = My.Resources.Deleted
        Try
            Dim _delete As New FileInfo(My.Settings.GraphicsPath & "\Graphics\" & FilmName & "\" & FilmName & "Cast1.jpg")
            If _delete.Exists Then _delete.Delete()


            _delete = New FileInfo(My.Settings.GraphicsPath & "\Graphics\" & FilmName & "\" & FilmName & "Cast2.jpg")
            If _delete.Exists Then _delete.Delete()


            _delete = New FileInfo(My.Settings.GraphicsPath & "\Graphics\" & FilmName & "\" & FilmName & "Cast3.jpg")
            If _delete.Exists Then _delete.Delete()
            _delete = Nothing


        Catch ex As Exception

        End Try
    End Sub

#Region "IDisposable Support"
    Private disposedValue As Boolean ' To detect redundant calls

    ' IDisposable
    Protected Overridable Sub Dispose(disposing As Boolean)
        ' The class holds no disposable resources, so Dispose only records that it ran.
        If Not Me.disposedValue Then
        End If
        Me.disposedValue = True
    End Sub
#End Region
#Region "IDisposable Support"

    ' IDisposable
    Public Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
    End Sub
#End Region

End Class
