' Loads one page of up to thirty film thumbnails from the Films list into the main form's picture
' boxes. LoadMiniPics turns a one-based start position and a direction into an inclusive
' zero-based index range. It looks up each film's name in the table chosen by From and starts one
' task per film, which builds a PictureBox through CreateAndLoadPic. Only after every task has
' started does it wait for them in slot order, pumping window messages, and copy each finished
' image into the APic, BPic and CPic controls. It then sizes the visible slots through MakeVisible
' and writes the page's one-based start back to Main.StartIndex, after reading Main.POver and
' setting Main.Checked on the way.
Imports System.Drawing
Imports System.Drawing.Bitmap
Imports System.Drawing.Imaging
Imports System.Threading.Thread
Imports System.Security.AccessControl
Imports System.Windows.Forms
Imports System.Net.NetworkInformation

Partial Public Class Utils

#Region "Minipictures"

    ''' <summary>
    ''' Shows the page whose first film is at one-based position StartIndex; on the forward path 0
    ''' and 1 both give the first page. Names come from FilmsTable, Favourits or Viewed, as picked
    ''' by From. isNext selects the forward rules, which end the page at the thirtieth film or the
    ''' list's end. Otherwise the backward rules apply, and they can wrap to the last partial page.
    ''' It sets form controls directly and calls Application.DoEvents, so it belongs on the UI
    ''' thread.
    ''' </summary>
    Sub LoadMiniPics(StartIndex As Integer, From As EnumDB, isNext As Boolean)
        ' Any exception outside the per-film Try ends the method silently. This covers an
        ' index past Films. When that happens, slot
        ' visibility and Main.StartIndex are left unchanged.
        Try

            ' Placeholder tasks, one per slot. ArtPic1 to ArtPic10 feed APic1 to APic10, ArtPic11
            ' to ArtPic20 feed BPic1 to BPic10, and ArtPic21 to ArtPic30 feed CPic1 to CPic10.
            ' None of these first instances is ever started.
            Dim ArtPic1 As New Task(Of Windows.Forms.PictureBox)(Function() Nothing)
            Dim ArtPic2 As New Task(Of Windows.Forms.PictureBox)(Function() Nothing)
            Dim ArtPic3 As New Task(Of Windows.Forms.PictureBox)(Function() Nothing)
            Dim ArtPic4 As New Task(Of Windows.Forms.PictureBox)(Function() Nothing)
            Dim ArtPic5 As New Task(Of Windows.Forms.PictureBox)(Function() Nothing)
            Dim ArtPic6 As New Task(Of Windows.Forms.PictureBox)(Function() Nothing)
            Dim ArtPic7 As New Task(Of Windows.Forms.PictureBox)(Function() Nothing)
            Dim ArtPic8 As New Task(Of Windows.Forms.PictureBox)(Function() Nothing)
            Dim ArtPic9 As New Task(Of Windows.Forms.PictureBox)(Function() Nothing)
            Dim ArtPic10 As New Task(Of Windows.Forms.PictureBox)(Function() Nothing)

            Dim ArtPic11 As New Task(Of Windows.Forms.PictureBox)(Function() Nothing)
            Dim ArtPic12 As New Task(Of Windows.Forms.PictureBox)(Function() Nothing)
            Dim ArtPic13 As New Task(Of Windows.Forms.PictureBox)(Function() Nothing)
            Dim ArtPic14 As New Task(Of Windows.Forms.PictureBox)(Function() Nothing)
            Dim ArtPic15 As New Task(Of Windows.Forms.PictureBox)(Function() Nothing)
            Dim ArtPic16 As New Task(Of Windows.Forms.PictureBox)(Function() Nothing)
            Dim ArtPic17 As New Task(Of Windows.Forms.PictureBox)(Function() Nothing)
            Dim ArtPic18 As New Task(Of Windows.Forms.PictureBox)(Function() Nothing)
            Dim ArtPic19 As New Task(Of Windows.Forms.PictureBox)(Function() Nothing)
            Dim ArtPic20 As New Task(Of Windows.Forms.PictureBox)(Function() Nothing)

            Dim ArtPic21 As New Task(Of Windows.Forms.PictureBox)(Function() Nothing)
            Dim ArtPic22 As New Task(Of Windows.Forms.PictureBox)(Function() Nothing)
            Dim ArtPic23 As New Task(Of Windows.Forms.PictureBox)(Function() Nothing)
            Dim ArtPic24 As New Task(Of Windows.Forms.PictureBox)(Function() Nothing)
            Dim ArtPic25 As New Task(Of Windows.Forms.PictureBox)(Function() Nothing)
            Dim ArtPic26 As New Task(Of Windows.Forms.PictureBox)(Function() Nothing)
            Dim ArtPic27 As New Task(Of Windows.Forms.PictureBox)(Function() Nothing)
            Dim ArtPic28 As New Task(Of Windows.Forms.PictureBox)(Function() Nothing)
            Dim ArtPic29 As New Task(Of Windows.Forms.PictureBox)(Function() Nothing)
            Dim ArtPic30 As New Task(Of Windows.Forms.PictureBox)(Function() Nothing)


            ' Clearing every variable matters. A slot whose task is still Nothing after the loop
            ' is skipped by the IsNothing checks below, so its control keeps the image it already
            ' had. This happens when there is no film at that position or when starting its task
            ' threw.
            ArtPic1 = Nothing
            ArtPic2 = Nothing
            ArtPic3 = Nothing
            ArtPic4 = Nothing
            ArtPic5 = Nothing
            ArtPic6 = Nothing
            ArtPic7 = Nothing
            ArtPic8 = Nothing
            ArtPic9 = Nothing
            ArtPic10 = Nothing

            ArtPic11 = Nothing
            ArtPic12 = Nothing
            ArtPic13 = Nothing
            ArtPic14 = Nothing
            ArtPic15 = Nothing
            ArtPic16 = Nothing
            ArtPic17 = Nothing
            ArtPic18 = Nothing
            ArtPic19 = Nothing
            ArtPic20 = Nothing


            ArtPic21 = Nothing
            ArtPic22 = Nothing
            ArtPic23 = Nothing
            ArtPic24 = Nothing
            ArtPic25 = Nothing
            ArtPic26 = Nothing
            ArtPic27 = Nothing
            ArtPic28 = Nothing
            ArtPic29 = Nothing
            ArtPic30 = Nothing

            ' SNumberOf is the inclusive zero-based index of the page's last film; a value of -1
            ' means there is nothing to show.
            Dim SNumberOf As Integer = 0
            ' Declared outside the loop. If From matches none of the three cases, the name from
            ' the previous iteration is reused, and it stays empty on the first iteration.
            Dim FilmName As String = String.Empty

            If isNext Then

                ' Forward: if thirty films from StartIndex would run past the list, the page ends
                ' at the last film. Example: StartIndex 81 with 95 films gives 111 > 95, so
                ' SNumberOf is 94. After the decrement below, films 80 to 94 are loaded, which is
                ' fifteen. With an empty list this yields -1 and the loop body never runs.
                If StartIndex + 30 > Films.Count Then
                    SNumberOf = Films.Count - 1
                Else
                    ' Full page: the zero-based start plus 29. Example: StartIndex 31 gives 30 +
                    ' 29 = 59, so films 30 to 59 fill all thirty slots. Math.Max makes StartIndex
                    ' 0 behave like 1, giving films 0 to 29.
                    SNumberOf = Math.Max(StartIndex - 1, 0) + 29
                End If

                ' Converts the one-based StartIndex to a zero-based index. A value of 0 is left as
                ' it is, so it does not become -1.
                If StartIndex <> 0 Then
                    StartIndex = StartIndex - 1
                End If
            Else
                ' Going back, this branch wraps to the last partial page when stepping back would
                ' pass the first film or Main.POver is set. Example: 95 films gives 95 - 94 Mod 30
                ' = 91. That becomes zero-based 90 with SNumberOf 94, so five films are
                ' loaded.
                If StartIndex - 30 < 0 OrElse Main.POver Then
                    If StartIndex <> 1 Then
                        StartIndex = Films.Count - (Films.Count - 1) Mod 30

                        SNumberOf = Films.Count - 1
                    Else
                        ' StartIndex 1 always takes this outer branch, since 1 - 30 is negative,
                        ' but it is the one case that does not wrap. It reloads the first page,
                        ' films 0 to at most 29.
                        SNumberOf = Math.Min(StartIndex + 28, Films.Count - 1)
                    End If
                Else
                    ' Ordinary backward page: thirty films from StartIndex, cut at the list end.
                    ' Example: StartIndex 31 with 95 films gives Min(59, 94) = 59, so films 30 to
                    ' 59 are loaded after the decrement.
                    SNumberOf = Math.Min(StartIndex + 28, Films.Count - 1)
                End If

                ' Same one-based to zero-based step as the forward path. From here on StartIndex
                ' is the index of the film that goes into slot 1.
                If StartIndex <> 0 Then
                    StartIndex = StartIndex - 1
                End If
            End If

            ' Names of the page in slot order. Position k holds the film at StartIndex + k,
            ' because exactly one name is added per iteration, before that film's task is created.
            Dim _tmp_Films As New ArrayList()

            ' Each iteration resolves one name and starts the task for slot i - StartIndex + 1.
            ' Nothing waits inside the loop, so all of the page's pictures load at the same time.
            For i As Integer = StartIndex To SNumberOf
                Try
                Select Case From
                    Case EnumDB.Current
                        ' Films supplies the lookup key; the name actually used is the one stored
                        ' in the matching row of the chosen table.
                        FilmName = Statics.TalriRenDB.FilmsTable.FindByFilmName(Films.Item(i)).FilmName
                    Case EnumDB.Favorits
                        FilmName = Statics.TalriRenDB.Favourits.FindByFilmName(Films.Item(i)).FilmName
                    Case EnumDB.Viewed
                        FilmName = Statics.TalriRenDB.Viewed.FindByFilmName(Films.Item(i)).FilmName
                End Select
                Catch ex As Exception
                    ' A failed lookup still adds an entry, which keeps later positions aligned
                    ' with their slots. An empty name for the page's first film makes Substring
                    ' throw below. Slot 1 then gets no task and keeps its old image, and neither
                    ' HighLightLetter nor Main.Checked is updated.
                    FilmName = String.Empty
                End Try

                _tmp_Films.Add(FilmName)

                Try
                    ' VB runs the first Case that matches, so i = StartIndex + 9 lands in the
                    ' first block even though the second range also starts at +9. Inside each
                    ' block, the slot is picked by an exact offset.
                    Select Case i
                        Case StartIndex + 0 To StartIndex + 9

                            If i = StartIndex + 0 Then
                                ' Only the page's first film sets the highlighted letter and
                                ' Main.Checked, both taken from its first character; Checked is
                                ' stored in upper case.
                                HighLightLetter(FilmName.Substring(0, 1))
                                Main.Checked = FilmName.Substring(0, 1).ToUpper
                                ' The lambda reads _tmp_Films at a fixed position rather than
                                ' through i, so it does not depend on the loop variable's value
                                ' when the task later runs. Start queues the task on the default
                                ' task scheduler.
                                ArtPic1 = New Task(Of Windows.Forms.PictureBox)(Function() CreateAndLoadPic(_tmp_Films(0)))
                                ArtPic1.Start()
                            End If

                            If i = StartIndex + 1 Then
                                ArtPic2 = New Task(Of Windows.Forms.PictureBox)(Function() CreateAndLoadPic(_tmp_Films(1)))
                                ArtPic2.Start()
                            End If

                            If i = StartIndex + 2 Then
                                ArtPic3 = New Task(Of Windows.Forms.PictureBox)(Function() CreateAndLoadPic(_tmp_Films(2)))
                                ArtPic3.Start()
                            End If

                            If i = StartIndex + 3 Then
                                ArtPic4 = New Task(Of Windows.Forms.PictureBox)(Function() CreateAndLoadPic(_tmp_Films(3)))
                                ArtPic4.Start()
                            End If

                            If i = StartIndex + 4 Then
                                ArtPic5 = New Task(Of Windows.Forms.PictureBox)(Function() CreateAndLoadPic(_tmp_Films(4)))
                                ArtPic5.Start()
                            End If

                            If i = StartIndex + 5 Then
                                ArtPic6 = New Task(Of Windows.Forms.PictureBox)(Function() CreateAndLoadPic(_tmp_Films(5)))
                                ArtPic6.Start()
                            End If

                            If i = StartIndex + 6 Then
                                ArtPic7 = New Task(Of Windows.Forms.PictureBox)(Function() CreateAndLoadPic(_tmp_Films(6)))
                                ArtPic7.Start()
                            End If

                            If i = StartIndex + 7 Then
                                ArtPic8 = New Task(Of Windows.Forms.PictureBox)(Function() CreateAndLoadPic(_tmp_Films(7)))
                                ArtPic8.Start()
                            End If

                            If i = StartIndex + 8 Then
                                ArtPic9 = New Task(Of Windows.Forms.PictureBox)(Function() CreateAndLoadPic(_tmp_Films(8)))
                                ArtPic9.Start()
                            End If

                            If i = StartIndex + 9 Then
                                ArtPic10 = New Task(Of Windows.Forms.PictureBox)(Function() CreateAndLoadPic(_tmp_Films(9)))
                                ArtPic10.Start()
                            End If

                        ' Offsets 10 to 19 start ArtPic11 to ArtPic20, whose images later go to
                        ' BPic1 to BPic10.
                        Case StartIndex + 9 To StartIndex + 19

                            If i = StartIndex + 10 Then
                                ArtPic11 = New Task(Of Windows.Forms.PictureBox)(Function() CreateAndLoadPic(_tmp_Films(10)))
                                ArtPic11.Start()
                            End If

                            If i = StartIndex + 11 Then
                                ArtPic12 = New Task(Of Windows.Forms.PictureBox)(Function() CreateAndLoadPic(_tmp_Films(11)))
                                ArtPic12.Start()
                            End If

                            If i = StartIndex + 12 Then
                                ArtPic13 = New Task(Of Windows.Forms.PictureBox)(Function() CreateAndLoadPic(_tmp_Films(12)))
                                ArtPic13.Start()
                            End If

                            If i = StartIndex + 13 Then
                                ArtPic14 = New Task(Of Windows.Forms.PictureBox)(Function() CreateAndLoadPic(_tmp_Films(13)))
                                ArtPic14.Start()
                            End If

                            If i = StartIndex + 14 Then
                                ArtPic15 = New Task(Of Windows.Forms.PictureBox)(Function() CreateAndLoadPic(_tmp_Films(14)))
                                ArtPic15.Start()
                            End If

                            If i = StartIndex + 15 Then
                                ArtPic16 = New Task(Of Windows.Forms.PictureBox)(Function() CreateAndLoadPic(_tmp_Films(15)))
                                ArtPic16.Start()
                            End If

                            If i = StartIndex + 16 Then
                                ArtPic17 = New Task(Of Windows.Forms.PictureBox)(Function() CreateAndLoadPic(_tmp_Films(16)))
                                ArtPic17.Start()
                            End If

                            If i = StartIndex + 17 Then
                                ArtPic18 = New Task(Of Windows.Forms.PictureBox)(Function() CreateAndLoadPic(_tmp_Films(17)))
                                ArtPic18.Start()
                            End If

                            If i = StartIndex + 18 Then
                                ArtPic19 = New Task(Of Windows.Forms.PictureBox)(Function() CreateAndLoadPic(_tmp_Films(18)))
                                ArtPic19.Start()
                            End If

                            If i = StartIndex + 19 Then
                                ArtPic20 = New Task(Of Windows.Forms.PictureBox)(Function() CreateAndLoadPic(_tmp_Films(19)))
                                ArtPic20.Start()
                            End If

                        ' Offsets 20 to 29 start ArtPic21 to ArtPic30, whose images later go to
                        ' CPic1 to CPic10.
                        Case StartIndex + 20 To StartIndex + 29

                            If i = StartIndex + 20 Then
                                ArtPic21 = New Task(Of Windows.Forms.PictureBox)(Function() CreateAndLoadPic(_tmp_Films(20)))
                                ArtPic21.Start()
                            End If

                            If i = StartIndex + 21 Then
                                ArtPic22 = New Task(Of Windows.Forms.PictureBox)(Function() CreateAndLoadPic(_tmp_Films(21)))
                                ArtPic22.Start()
                            End If

                            If i = StartIndex + 22 Then
                                ArtPic23 = New Task(Of Windows.Forms.PictureBox)(Function() CreateAndLoadPic(_tmp_Films(22)))
                                ArtPic23.Start()
                            End If

                            If i = StartIndex + 23 Then
                                ArtPic24 = New Task(Of Windows.Forms.PictureBox)(Function() CreateAndLoadPic(_tmp_Films(23)))
                                ArtPic24.Start()
                            End If

                            If i = StartIndex + 24 Then
                                ArtPic25 = New Task(Of Windows.Forms.PictureBox)(Function() CreateAndLoadPic(_tmp_Films(24)))
                                ArtPic25.Start()
                            End If

                            If i = StartIndex + 25 Then
                                ArtPic26 = New Task(Of Windows.Forms.PictureBox)(Function() CreateAndLoadPic(_tmp_Films(25)))
                                ArtPic26.Start()
                            End If

                            If i = StartIndex + 26 Then
                                ArtPic27 = New Task(Of Windows.Forms.PictureBox)(Function() CreateAndLoadPic(_tmp_Films(26)))
                                ArtPic27.Start()
                            End If

                            If i = StartIndex + 27 Then
                                ArtPic28 = New Task(Of Windows.Forms.PictureBox)(Function() CreateAndLoadPic(_tmp_Films(27)))
                                ArtPic28.Start()
                            End If

                            If i = StartIndex + 28 Then
                                ArtPic29 = New Task(Of Windows.Forms.PictureBox)(Function() CreateAndLoadPic(_tmp_Films(28)))
                                ArtPic29.Start()
                            End If

                            If i = StartIndex + 29 Then
                                ArtPic30 = New Task(Of Windows.Forms.PictureBox)(Function() CreateAndLoadPic(_tmp_Films(29)))
                                ArtPic30.Start()
                            End If
                    End Select
                Catch ex As Exception

                End Try
            Next

            ' Waits for the tasks one slot at a time, in slot order. DoEvents keeps the form's
            ' message queue moving while a slot's picture is still loading. Tasks that already
            ' finished are collected without looping.
            If Not IsNothing(ArtPic1) Then
                Do Until ArtPic1.IsCompleted = True
                    Application.DoEvents()
                Loop
                ' Only the returned picture's Image is copied into the form's slot. If the task
                ' faulted, the slot keeps its previous Image, and later slots are still
                ' assigned.
                If Not ArtPic1.IsFaulted Then Main.APic1.Image = ArtPic1.Result.Image
            End If

            If Not IsNothing(ArtPic2) Then
                Do Until ArtPic2.IsCompleted = True
                    Application.DoEvents()
                Loop
                If Not ArtPic2.IsFaulted Then Main.APic2.Image = ArtPic2.Result.Image
            End If

            If Not IsNothing(ArtPic3) Then
                Do Until ArtPic3.IsCompleted = True
                    Application.DoEvents()
                Loop
                If Not ArtPic3.IsFaulted Then Main.APic3.Image = ArtPic3.Result.Image
            End If

            If Not IsNothing(ArtPic4) Then
                Do Until ArtPic4.IsCompleted = True
                    Application.DoEvents()
                Loop
                If Not ArtPic4.IsFaulted Then Main.APic4.Image = ArtPic4.Result.Image
            End If

            If Not IsNothing(ArtPic5) Then
                Do Until ArtPic5.IsCompleted = True
                    Application.DoEvents()
                Loop
                If Not ArtPic5.IsFaulted Then Main.APic5.Image = ArtPic5.Result.Image
            End If

            If Not IsNothing(ArtPic6) Then
                Do Until ArtPic6.IsCompleted = True
                    Application.DoEvents()
                Loop
                If Not ArtPic6.IsFaulted Then Main.APic6.Image = ArtPic6.Result.Image
            End If

            If Not IsNothing(ArtPic7) Then
                Do Until ArtPic7.IsCompleted = True
                    Application.DoEvents()
                Loop
                If Not ArtPic7.IsFaulted Then Main.APic7.Image = ArtPic7.Result.Image
            End If

            If Not IsNothing(ArtPic8) Then
                Do Until ArtPic8.IsCompleted = True
                    Application.DoEvents()
                Loop
                If Not ArtPic8.IsFaulted Then Main.APic8.Image = ArtPic8.Result.Image
            End If

            If Not IsNothing(ArtPic9) Then
                Do Until ArtPic9.IsCompleted = True
                    Application.DoEvents()
                Loop
                If Not ArtPic9.IsFaulted Then Main.APic9.Image = ArtPic9.Result.Image
            End If

            If Not IsNothing(ArtPic10) Then
                Do Until ArtPic10.IsCompleted = True
                    Application.DoEvents()
                Loop
                If Not ArtPic10.IsFaulted Then Main.APic10.Image = ArtPic10.Result.Image
            End If

            If Not IsNothing(ArtPic11) Then
                Do Until ArtPic11.IsCompleted = True
                    Application.DoEvents()
                Loop
                ' From the eleventh slot on, images go to the second group of controls, BPic1 to
                ' BPic10.
                If Not ArtPic11.IsFaulted Then Main.BPic1.Image = ArtPic11.Result.Image
            End If

            If Not IsNothing(ArtPic12) Then
                Do Until ArtPic12.IsCompleted = True
                    Application.DoEvents()
                Loop
                If Not ArtPic12.IsFaulted Then Main.BPic2.Image = ArtPic12.Result.Image
            End If

            If Not IsNothing(ArtPic13) Then
                Do Until ArtPic13.IsCompleted = True
                    Application.DoEvents()
                Loop
                If Not ArtPic13.IsFaulted Then Main.BPic3.Image = ArtPic13.Result.Image
            End If

            If Not IsNothing(ArtPic14) Then
                Do Until ArtPic14.IsCompleted = True
                    Application.DoEvents()
                Loop
                If Not ArtPic14.IsFaulted Then Main.BPic4.Image = ArtPic14.Result.Image
            End If

            If Not IsNothing(ArtPic15) Then
                Do Until ArtPic15.IsCompleted = True
                    Application.DoEvents()
                Loop
                If Not ArtPic15.IsFaulted Then Main.BPic5.Image = ArtPic15.Result.Image
            End If

            If Not IsNothing(ArtPic16) Then
                Do Until ArtPic16.IsCompleted = True
                    Application.DoEvents()
                Loop
                If Not ArtPic16.IsFaulted Then Main.BPic6.Image = ArtPic16.Result.Image
            End If

            If Not IsNothing(ArtPic17) Then
                Do Until ArtPic17.IsCompleted = True
                    Application.DoEvents()
                Loop
                If Not ArtPic17.IsFaulted Then Main.BPic7.Image = ArtPic17.Result.Image
            End If

            If Not IsNothing(ArtPic18) Then
                Do Until ArtPic18.IsCompleted = True
                    Application.DoEvents()
                Loop
                If Not ArtPic18.IsFaulted Then Main.BPic8.Image = ArtPic18.Result.Image
            End If

            If Not IsNothing(ArtPic19) Then
                Do Until ArtPic19.IsCompleted = True
                    Application.DoEvents()
                Loop
                If Not ArtPic19.IsFaulted Then Main.BPic9.Image = ArtPic19.Result.Image
            End If

            If Not IsNothing(ArtPic20) Then
                Do Until ArtPic20.IsCompleted = True
                    Application.DoEvents()
                Loop
                If Not ArtPic20.IsFaulted Then Main.BPic10.Image = ArtPic20.Result.Image
            End If

            If Not IsNothing(ArtPic21) Then
                Do Until ArtPic21.IsCompleted = True
                    Application.DoEvents()
                Loop
                ' Slots 21 to 30 go to the third group, CPic1 to CPic10.
                If Not ArtPic21.IsFaulted Then Main.CPic1.Image = ArtPic21.Result.Image
            End If

            If Not IsNothing(ArtPic22) Then
                Do Until ArtPic22.IsCompleted = True
                    Application.DoEvents()
                Loop
                If Not ArtPic22.IsFaulted Then Main.CPic2.Image = ArtPic22.Result.Image
            End If

            If Not IsNothing(ArtPic23) Then
                Do Until ArtPic23.IsCompleted = True
                    Application.DoEvents()
                Loop
                If Not ArtPic23.IsFaulted Then Main.CPic3.Image = ArtPic23.Result.Image
            End If

            If Not IsNothing(ArtPic24) Then
                Do Until ArtPic24.IsCompleted = True
                    Application.DoEvents()
                Loop
                If Not ArtPic24.IsFaulted Then Main.CPic4.Image = ArtPic24.Result.Image
            End If

            If Not IsNothing(ArtPic25) Then
                Do Until ArtPic25.IsCompleted = True
                    Application.DoEvents()
                Loop
                If Not ArtPic25.IsFaulted Then Main.CPic5.Image = ArtPic25.Result.Image
            End If

            If Not IsNothing(ArtPic26) Then
                Do Until ArtPic26.IsCompleted = True
                    Application.DoEvents()
                Loop
                If Not ArtPic26.IsFaulted Then Main.CPic6.Image = ArtPic26.Result.Image
            End If

            If Not IsNothing(ArtPic27) Then
                Do Until ArtPic27.IsCompleted = True
                    Application.DoEvents()
                Loop
                If Not ArtPic27.IsFaulted Then Main.CPic7.Image = ArtPic27.Result.Image
            End If

            If Not IsNothing(ArtPic28) Then
                Do Until ArtPic28.IsCompleted = True
                    Application.DoEvents()
                Loop
                If Not ArtPic28.IsFaulted Then Main.CPic8.Image = ArtPic28.Result.Image
            End If

            If Not IsNothing(ArtPic29) Then
                Do Until ArtPic29.IsCompleted = True
                    Application.DoEvents()
                Loop
                If Not ArtPic29.IsFaulted Then Main.CPic9.Image = ArtPic29.Result.Image
            End If

            If Not IsNothing(ArtPic30) Then
                Do Until ArtPic30.IsCompleted = True
                    Application.DoEvents()
                Loop
                If Not ArtPic30.IsFaulted Then Main.CPic10.Image = ArtPic30.Result.Image
            End If

            ' Processes messages queued by the image assignments before slot visibility is
            ' changed.
            Application.DoEvents()

            If isNext Then
                If SNumberOf >= 0 Then
                    ' SNumberOf - StartIndex + 1 is the number of films on the page; for films 80
                    ' to 94 that is 15. An empty list, with SNumberOf at -1, hides CustomPanel1
                    ' instead.
                    MakeVisible(SNumberOf - StartIndex + 1, False)
                Else
                    Main.CustomPanel1.Visible = False
                End If
            Else
                ' Backward pages resize the slots when the range holds thirty films or fewer, as
                ' on the wrapped last page. Otherwise the visibility from the previous call stays
                ' as it was.
                If SNumberOf - StartIndex < 30 Then
                    ' Same film count as on the forward path. Example: with 61 films, wrapping
                    ' gives 61 - 60 Mod 30 = 61, which becomes zero-based 60 with SNumberOf 60.
                    ' That makes 60 - 60 + 1 = 1 visible slot.
                    MakeVisible(SNumberOf - StartIndex + 1, False)
                End If
            End If

            ' Stores the page start in one-based form again. Example: a page that begins at
            ' zero-based 30 is recorded as 31.
            Main.StartIndex = StartIndex + 1

        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' One thumbnail: the film's poster from Graphics\<name>\<name>.jpg, or the niet picture
    ''' when the film has none.
    ''' </summary>
    Private Function CreateAndLoadPic(ByVal FilmName As String) As PictureBox
        ' The box is never added to a form; it only carries the loaded Image back to LoadMiniPics,
        ' which assigns that Image to the visible slot. This function runs on a task's thread
        ' rather than the UI thread.
        Dim pic As New PictureBox()
        ' The name is used twice, once as the folder and once as the file name under GraphicsPath.
        ' Example: name X gives GraphicsPath\Graphics\X\X.jpg, and an empty name gives
        ' GraphicsPath\Graphics\\.jpg.
        Dim path As String = My.Settings.GraphicsPath & "\Graphics\" & FilmName & "\" & FilmName & ".jpg"
        If IO.File.Exists(path) Then
            ' Any exception from this call leaves the function and faults the task. The caller
            ' checks IsFaulted before reading Result.
            Statics.LoadWebImageToPictureBox(pic, path, True, True, "", False, False)
        Else
            ' File.Exists returns False rather than throwing when the folder is missing or the
            ' path cannot be checked, so those names also get this fallback image.
            pic.Image = My.Resources.niet
        End If
        Return pic
    End Function

#End Region

End Class
