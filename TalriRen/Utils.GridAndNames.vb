' Drives controls on the default instance of the Main form: a grid of thirty picture boxes in
' three rows of ten, a strip of ten star slots and the FilmView tree, plus two self-contained text
' and image helpers. The star strip works in two steps: LoadVisualStars turns a rating string into
' counts of gold, half and grey stars and passes them in that order to LoadMiniStars, which fills
' the first slot whose Image is Nothing, so the slots must be cleared before a rating is drawn.
' MakeVisible only hides boxes unless asked to show all, so showing all first and then hiding the
' surplus leaves an exact count. GetPaths reads the selected tree node on the assumption that its
' first child holds file names and its second holds subtitle names. Exceptions inside the Try
' blocks are caught rather than raised, so a failure shows up as Nothing, the unchanged input or a
' partly updated form.
Partial Public Class Utils

    ''' <summary>
    ''' Shows a count of picture boxes taken row by row, A1 to A10, then B1 to B10, then C1 to C10.
    ''' With All set, HowMuch is ignored and all thirty are made visible. Otherwise the boxes past
    ''' the count are hidden and none is shown, so a box hidden by an earlier call stays hidden
    ''' unless the caller first calls with All set.
    ''' </summary>
    Public Sub MakeVisible(ByVal HowMuch As Integer, Optional ByVal All As Boolean = False)

        Try
            If All Then

                My.Forms.Main.APic1.Visible = True
                My.Forms.Main.APic2.Visible = True
                My.Forms.Main.APic3.Visible = True
                My.Forms.Main.APic4.Visible = True
                My.Forms.Main.APic5.Visible = True
                My.Forms.Main.APic6.Visible = True
                My.Forms.Main.APic7.Visible = True
                My.Forms.Main.APic8.Visible = True
                My.Forms.Main.APic9.Visible = True
                My.Forms.Main.APic10.Visible = True

                My.Forms.Main.BPic1.Visible = True
                My.Forms.Main.BPic2.Visible = True
                My.Forms.Main.BPic3.Visible = True
                My.Forms.Main.BPic4.Visible = True
                My.Forms.Main.BPic5.Visible = True
                My.Forms.Main.BPic6.Visible = True
                My.Forms.Main.BPic7.Visible = True
                My.Forms.Main.BPic8.Visible = True
                My.Forms.Main.BPic9.Visible = True
                My.Forms.Main.BPic10.Visible = True

                My.Forms.Main.CPic1.Visible = True
                My.Forms.Main.CPic2.Visible = True
                My.Forms.Main.CPic3.Visible = True
                My.Forms.Main.CPic4.Visible = True
                My.Forms.Main.CPic5.Visible = True
                My.Forms.Main.CPic6.Visible = True
                My.Forms.Main.CPic7.Visible = True
                My.Forms.Main.CPic8.Visible = True
                My.Forms.Main.CPic9.Visible = True
                My.Forms.Main.CPic10.Visible = True

            Else
                Dim Unity As Integer
                Dim Dizaine As Integer

                ' The count splits into a row and a position in it. For example, 13 gives Unity 3
                ' and Dizaine 1: BPic4 to BPic10 and all of row C are hidden, and row A is left as
                ' it was, so 10 + 3 = 13 stay visible.
                Unity = HowMuch Mod 10
                Dizaine = HowMuch \ 10

                ' A Dizaine of 3 or more, that is a count of 30 or more, matches no case and hides
                ' nothing. A count of 20 gives Unity 0, so case 2 hides the whole C row.
                Select Case Dizaine
                    Case 0
                        ' When Unity is 0 the loop starts at 1 and hides the whole row. A negative
                        ' count such as -3 also lands in case 0, with -3 Mod 10 giving a start of
                        ' -2, so cases 1 to 10 still hide all of row A.
                        For i As Integer = Unity + 1 To 10
                            Select Case i
                                Case 1
                                    My.Forms.Main.APic1.Visible = False
                                Case 2
                                    My.Forms.Main.APic2.Visible = False
                                Case 3
                                    My.Forms.Main.APic3.Visible = False
                                Case 4
                                    My.Forms.Main.APic4.Visible = False
                                Case 5
                                    My.Forms.Main.APic5.Visible = False
                                Case 6
                                    My.Forms.Main.APic6.Visible = False
                                Case 7
                                    My.Forms.Main.APic7.Visible = False
                                Case 8
                                    My.Forms.Main.APic8.Visible = False
                                Case 9
                                    My.Forms.Main.APic9.Visible = False
                                Case 10
                                    My.Forms.Main.APic10.Visible = False
                            End Select
                        Next

                        My.Forms.Main.BPic1.Visible = False
                        My.Forms.Main.BPic2.Visible = False
                        My.Forms.Main.BPic3.Visible = False
                        My.Forms.Main.BPic4.Visible = False
                        My.Forms.Main.BPic5.Visible = False
                        My.Forms.Main.BPic6.Visible = False
                        My.Forms.Main.BPic7.Visible = False
                        My.Forms.Main.BPic8.Visible = False
                        My.Forms.Main.BPic9.Visible = False
                        My.Forms.Main.BPic10.Visible = False

                        My.Forms.Main.CPic1.Visible = False
                        My.Forms.Main.CPic2.Visible = False
                        My.Forms.Main.CPic3.Visible = False
                        My.Forms.Main.CPic4.Visible = False
                        My.Forms.Main.CPic5.Visible = False
                        My.Forms.Main.CPic6.Visible = False
                        My.Forms.Main.CPic7.Visible = False
                        My.Forms.Main.CPic8.Visible = False
                        My.Forms.Main.CPic9.Visible = False
                        My.Forms.Main.CPic10.Visible = False

                    Case 1
                        For i As Integer = Unity + 1 To 10
                            Select Case i
                                Case 1
                                    My.Forms.Main.BPic1.Visible = False
                                Case 2
                                    My.Forms.Main.BPic2.Visible = False
                                Case 3
                                    My.Forms.Main.BPic3.Visible = False
                                Case 4
                                    My.Forms.Main.BPic4.Visible = False
                                Case 5
                                    My.Forms.Main.BPic5.Visible = False
                                Case 6
                                    My.Forms.Main.BPic6.Visible = False
                                Case 7
                                    My.Forms.Main.BPic7.Visible = False
                                Case 8
                                    My.Forms.Main.BPic8.Visible = False
                                Case 9
                                    My.Forms.Main.BPic9.Visible = False
                                Case 10
                                    My.Forms.Main.BPic10.Visible = False
                            End Select
                        Next

                        My.Forms.Main.CPic1.Visible = False
                        My.Forms.Main.CPic2.Visible = False
                        My.Forms.Main.CPic3.Visible = False
                        My.Forms.Main.CPic4.Visible = False
                        My.Forms.Main.CPic5.Visible = False
                        My.Forms.Main.CPic6.Visible = False
                        My.Forms.Main.CPic7.Visible = False
                        My.Forms.Main.CPic8.Visible = False
                        My.Forms.Main.CPic9.Visible = False
                        My.Forms.Main.CPic10.Visible = False

                    Case 2
                        For i As Integer = Unity + 1 To 10
                            Select Case i
                                Case 1
                                    My.Forms.Main.CPic1.Visible = False
                                Case 2
                                    My.Forms.Main.CPic2.Visible = False
                                Case 3
                                    My.Forms.Main.CPic3.Visible = False
                                Case 4
                                    My.Forms.Main.CPic4.Visible = False
                                Case 5
                                    My.Forms.Main.CPic5.Visible = False
                                Case 6
                                    My.Forms.Main.CPic6.Visible = False
                                Case 7
                                    My.Forms.Main.CPic7.Visible = False
                                Case 8
                                    My.Forms.Main.CPic8.Visible = False
                                Case 9
                                    My.Forms.Main.CPic9.Visible = False
                                Case 10
                                    My.Forms.Main.CPic10.Visible = False
                            End Select
                        Next
                End Select
            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Looks only at the top-level nodes of FilmView, not their children. It returns the first node
    ''' whose Text equals Name ignoring case, or Nothing when none does.
    ''' </summary>
    Public Function FindNodeByName(ByVal Name As String) As TreeNode
        Try
            For Each node As TreeNode In My.Forms.Main.FilmView.Nodes
                Try
                    ' ToLower on both sides makes the match case-insensitive under the current
                    ' culture. If Name is Nothing, every comparison throws, the inner Catch skips
                    ' the node, and the search ends with Nothing.
                    If node.Text.ToLower = Name.ToLower Then
                        Return node
                    End If
                Catch ex As Exception

                End Try

            Next

            Return Nothing

        Catch ex As Exception
            Return Nothing
        End Try
    End Function
    ''' <summary>
    ''' Draws a ten-slot rating such as "7.5" into Pic1Star to Pic10Star by asking LoadMiniStars for
    ''' gold, then half, then grey stars. Each call fills the next empty slot, so this order puts
    ''' gold on the left and grey on the right. Nothing or an empty string draws nothing.
    ''' </summary>
    Public Sub LoadVisualStars(ByVal Gold As String)

        Try
            If Not String.IsNullOrEmpty(Gold) Then
                Dim TmpGold As String = Gold.Substring(Gold.Length - 1, 1)
                ' Only the last character decides on a half star, and a lone digit counts as whole.
                ' In every branch gold, half and grey add up to 10 for a value from 0 to 10, e.g.
                ' "3" gives 3 gold and 7 grey. A value CInt cannot convert throws before any star
                ' is drawn.
                If CInt(TmpGold) > 5 AndAlso Gold.Length <> 1 Then
                    ' A last digit of 6 to 9 counts as a half star. CInt rounds "6.7" up to 7,
                    ' giving 6 gold, 1 half and 10 - 7 = 3 grey.
                    LoadMiniStars("Gold", CInt(Gold) - 1)
                    LoadMiniStars("Half", 1)
                    LoadMiniStars("Gray", 10 - CInt(Gold))
                ElseIf CInt(TmpGold) = 5 AndAlso Gold.Length <> 1 Then
                    ' Int truncates before converting, so "7.5" gives 7 gold, 1 half and 9 - 7 = 2
                    ' grey. CInt alone would round 7.5 to the even 8 and give one gold star too
                    ' many.
                    LoadMiniStars("Gold", CInt(Int(CDbl(Gold))))
                    LoadMiniStars("Half", 1)
                    LoadMiniStars("Gray", 9 - CInt(Int(CDbl(Gold))))
                Else
                    ' Last digits 0 to 4 and single digits land here with no half star. "6.3"
                    ' gives 6 gold and 4 grey, and "10" gives 10 gold and no grey.
                    LoadMiniStars("Gold", CInt(Gold))
                    LoadMiniStars("Gray", 10 - CInt(Gold))
                End If

            End If
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Places HowMany copies of one star image, each in the first of Pic1Star to Pic10Star whose
    ''' Image is Nothing. Once all ten hold an image, further iterations change nothing, and a
    ''' HowMany of zero or less draws nothing.
    ''' </summary>
    Public Sub LoadMiniStars(ByVal Star As String, ByVal HowMany As Integer)
        Try
            Dim StarName As String = String.Empty
            Dim StarImg As System.Drawing.Image = Nothing
            ' Star is matched against "Gold", "Gray" and "Half". Text matching none of them leaves
            ' StarImg as Nothing, so the loop writes Nothing into an empty slot and that slot
            ' stays empty.
            Select Case Star
                Case "Gold"
                    StarImg = My.Resources.goldstar
                Case "Gray"
                    StarImg = My.Resources.greystar
                Case "Half"
                    StarImg = My.Resources.halfgold
            End Select

            For i As Integer = 1 To HowMany
                If My.Forms.Main.Pic1Star.Image Is Nothing Then
                    My.Forms.Main.Pic1Star.Image = StarImg
                ElseIf My.Forms.Main.Pic2Star.Image Is Nothing Then
                    My.Forms.Main.Pic2Star.Image = StarImg
                ElseIf My.Forms.Main.Pic3Star.Image Is Nothing Then
                    My.Forms.Main.Pic3Star.Image = StarImg
                ElseIf My.Forms.Main.Pic4Star.Image Is Nothing Then
                    My.Forms.Main.Pic4Star.Image = StarImg
                ElseIf My.Forms.Main.Pic5Star.Image Is Nothing Then
                    My.Forms.Main.Pic5Star.Image = StarImg
                ElseIf My.Forms.Main.Pic6Star.Image Is Nothing Then
                    My.Forms.Main.Pic6Star.Image = StarImg
                ElseIf My.Forms.Main.Pic7Star.Image Is Nothing Then
                    My.Forms.Main.Pic7Star.Image = StarImg
                ElseIf My.Forms.Main.Pic8Star.Image Is Nothing Then
                    My.Forms.Main.Pic8Star.Image = StarImg
                ElseIf My.Forms.Main.Pic9Star.Image Is Nothing Then
                    My.Forms.Main.Pic9Star.Image = StarImg
                ElseIf My.Forms.Main.Pic10Star.Image Is Nothing Then
                    My.Forms.Main.Pic10Star.Image = StarImg
                End If
            Next

        Catch ex As Exception

        End Try


    End Sub
    ''' <summary>
    ''' Title-cases a name in two passes. First, every letter that starts the text or follows a
    ''' single space is upper-cased. Then each listed small word found between spaces is turned back
    ''' to lower case. For example, "the lord of the rings" becomes "The Lord Of The Rings" and then
    ''' "The Lord of the Rings". The first word keeps its capital because no space comes before it.
    ''' </summary>
    Public Function UpperCaseName(ByVal Name As String) As String
        Try
            Dim Before As String
            Dim Entr As Long
            ' Index 0 is never set and the later loop starts at 1, so the entries sit in 1 to 138.
            ' Each entry has a space on both sides, so it only matches whole words inside the
            ' text.
            Dim Exception(138) As String
            Exception(1) = " But "
            Exception(2) = " And "
            Exception(3) = " For "
            Exception(4) = " Yet "
            Exception(5) = " So "
            Exception(6) = " Or "
            Exception(7) = " Nor "
            Exception(8) = " Aboard "
            Exception(9) = " About "
            Exception(10) = " Above "
            Exception(11) = " According to "
            Exception(12) = " Across "
            Exception(13) = " Across from "
            Exception(14) = " After "
            Exception(15) = " Against "
            Exception(16) = " Ahead of "
            Exception(17) = " Along "
            Exception(18) = " Alongside "
            Exception(19) = " Along with "
            Exception(20) = " Amid "
            Exception(21) = " Amidst "
            Exception(22) = " Among "
            Exception(23) = " Amongst "
            Exception(24) = " Anti "
            Exception(25) = " Apart from "
            Exception(26) = " Around "
            Exception(27) = " As "
            Exception(28) = " As for "
            Exception(29) = " Aside from "
            Exception(30) = " As to "
            Exception(31) = " Astride "
            Exception(32) = " At "
            Exception(33) = " Away from "
            Exception(34) = " Bar "
            Exception(35) = " Barring "
            Exception(36) = " Because of "
            Exception(37) = " Before "
            Exception(38) = " Behind "
            Exception(39) = " Below "
            Exception(40) = " Beneath "
            Exception(41) = " Beside "
            Exception(42) = " Besides "
            Exception(43) = " Between "
            Exception(44) = " Beyond "
            Exception(45) = " But "
            Exception(46) = " By "
            Exception(47) = " By means of "
            Exception(48) = " Circa "
            Exception(49) = " Close to "
            Exception(50) = " Concerning "
            Exception(51) = " Considering "
            Exception(52) = " Contrary to "
            Exception(53) = " Depending on "
            Exception(54) = " Despite "
            Exception(55) = " Down "
            Exception(56) = " Due to "
            Exception(57) = " During "
            Exception(58) = " Except "
            Exception(59) = " Except for "
            Exception(60) = " Excepting "
            Exception(61) = " Excluding "
            Exception(62) = " Following "
            Exception(63) = " For "
            Exception(64) = " Forward of "
            Exception(65) = " From "
            Exception(66) = " In "
            Exception(67) = " In between "
            Exception(68) = " Including "
            Exception(69) = " In favour of "
            Exception(70) = " In front of "
            Exception(71) = " In lieu of "
            Exception(72) = " Inside "
            Exception(73) = " Inside of "
            Exception(74) = " In spite of "
            Exception(75) = " Instead of "
            Exception(76) = " Into "
            Exception(77) = " Irrespective of "
            Exception(78) = " Like "
            Exception(79) = " Minus "
            Exception(80) = " Near "
            Exception(81) = " Near to "
            Exception(82) = " Next to "
            Exception(83) = " Notwithstanding "
            Exception(84) = " Of "
            Exception(85) = " Off "
            Exception(86) = " On "
            Exception(87) = " On account of "
            Exception(88) = " On board "
            Exception(89) = " Onto "
            Exception(90) = " On top of "
            Exception(91) = " Opposite "
            Exception(92) = " Opposite to "
            Exception(93) = " Other than "
            Exception(94) = " Out of "
            Exception(95) = " Outside "
            Exception(96) = " Outside of "
            Exception(97) = " Over "
            Exception(98) = " Owing to "
            Exception(99) = " Past "
            Exception(100) = " Pending "
            Exception(101) = " Per "
            Exception(102) = " Plus "
            Exception(103) = " Preparatory to "
            Exception(104) = " Prior to "
            Exception(105) = " Regarding "
            Exception(106) = " Regardless of "
            Exception(107) = " Round "
            Exception(108) = " Save "
            Exception(109) = " Save for "
            Exception(110) = " Since "
            Exception(111) = " Than "
            Exception(112) = " Thanks to "
            Exception(113) = " Through "
            Exception(114) = " Throughout "
            Exception(115) = " Till "
            Exception(116) = " To "
            Exception(117) = " Together with "
            Exception(118) = " Toward "
            Exception(119) = " Towards "
            Exception(120) = " Under "
            Exception(121) = " Underneath "
            Exception(122) = " Unlike "
            Exception(123) = " Until "
            Exception(124) = " Up "
            Exception(125) = " Up against "
            Exception(126) = " Upon "
            Exception(127) = " Up to "
            Exception(128) = " Up until "
            Exception(129) = " Versus "
            Exception(130) = " Via "
            Exception(131) = " Vis-?vis "
            Exception(132) = " With "
            Exception(133) = " Within "
            Exception(134) = " Without "
            Exception(135) = " Worth "
            Exception(136) = " The "
            Exception(137) = " A "
            Exception(138) = " An "

            Before = Name

            ' Characters that do not follow a space are copied unchanged, so an upper-case letter
            ' inside a word stays upper-case.
            For x As Integer = 1 To Len(Name)
                If x = 1 Then
                    Before = UCase(Mid$(Name, x, 1))
                Else
                    If Mid$(Name, x, 1) = " " Then
                        ' Moving x past the space makes this step handle the character after it,
                        ' and the For loop then continues from the one after that. With two spaces
                        ' in a row, the second space is what gets upper-cased, so the letter after
                        ' it keeps its case.
                        x = x + 1
                        Before = Before & " " & UCase(Mid$(Name, x, 1))
                    Else
                        Before = Before + Mid$(Name, x, 1)
                    End If
                End If
            Next

            Name = Before

            ' Each entry is tried in list order, 50 times, with at most one occurrence replaced
            ' per try. All 50 tries run even when no match is left.
            For y As Integer = 1 To UBound(Exception)
                Entr = 1
                Do
                    If InStr(1, Before, Exception(y)) Then
                        ' The splice keeps Before up to and including the leading space of the
                        ' match, then adds the lower-cased entry without its own leading space,
                        ' then the rest after the entry. So " Of " becomes " of ", and its
                        ' trailing space stays in place for a following match such as " The ".
                        Name = Mid$(Before, 1, InStr(1, Before, Exception(y))) & Mid$(LCase(Exception(y)), 2) & Mid$(Before, InStr(1, Before, Exception(y)) + Len(Exception(y)))
                    End If
                    ' Before is updated after each try so the next search sees the change. A word
                    ' already lowered no longer matches, so the next occurrence is found instead.
                    Before = Name
                    Entr = Entr + 1
                Loop While Entr <= 50 'limit of 50 similar words per title (i say 50)
            Next

            ' After the last try, Before and Name hold the same text.
            Return Before 'fonction retourne la valeur

        Catch
            ' On an error, Name holds the text as far as it was processed, which may be the
            ' untouched input.
            Return Name

        End Try
    End Function
    ''' <summary>
    ''' Returns a new 32-bit ARGB copy of bmp with each pixel's alpha scaled by opacity, and leaves
    ''' bmp unchanged; the caller owns the result. A failure, such as bmp being Nothing, returns
    ''' Nothing.
    ''' </summary>
    Public Function FadeBitmap(ByVal bmp As Bitmap, ByVal opacity As Single) As Bitmap 'Load A transparent Image
        Try
            Dim newBmp As Bitmap = New Bitmap(bmp.Width, bmp.Height, System.Drawing.Imaging.PixelFormat.Format32bppArgb)
            ' Out-of-range values are clamped, so 1.5 acts as 1 (no change) and -0.2 acts as 0
            ' (fully transparent).
            opacity = Math.Max(0.0F, Math.Min(opacity, 1.0F))
            Using iAttr As System.Drawing.Imaging.ImageAttributes = New System.Drawing.Imaging.ImageAttributes
                Dim cMtx As System.Drawing.Imaging.ColorMatrix = New System.Drawing.Imaging.ColorMatrix
                ' A new ColorMatrix is the identity, so only the alpha scale changes. At 0.5, a
                ' fully opaque pixel's alpha of 255 becomes about 128 while its colours stay the
                ' same.
                cMtx.Matrix33 = opacity
                iAttr.SetColorMatrix(cMtx)
                ' DrawImage takes the destination's upper-left, upper-right and lower-left
                ' corners. Here they span a rectangle the size of bmp, so the image is copied at
                ' its own size.
                Dim pts As PointF() =
                  {
                    New Point(0, 0),
                    New Point(bmp.Width, 0),
                    New Point(0, bmp.Height)
                  }
                Using gr As Graphics = Graphics.FromImage(newBmp)
                    gr.DrawImage(bmp, pts, New RectangleF(Point.Empty, bmp.Size),
                                 GraphicsUnit.Pixel, iAttr)
                    gr.Dispose()
                End Using
            End Using
            Return newBmp
        Catch ex As Exception
            Return Nothing
        End Try
    End Function
    ''' <summary>
    ''' Reads the file and subtitle names under the selected FilmView node into a new FilmPaths; the
    ''' first child holds file names and the second holds subtitle names. When CheckIfSeries accepts
    ''' the first file name, all names of each group are joined with "@" into SeriesFiles and
    ''' SeriesSubs. Otherwise up to two of each go into FilmPath, FilmPath2, FilmSubs and FilmSubs2.
    ''' Each field is read in its own Try, so a missing node leaves that field empty or unset
    ''' without losing the others.
    ''' </summary>
    Public Function GetPaths() As FilmPaths
        Dim filmPath As New FilmPaths
        Try

            Dim path As String
            With My.Forms.Main

                path = String.Empty
                Try
                    ' With no selected node or no file under it, this throws and path stays empty,
                    ' and the empty string is still passed to CheckIfSeries.
                    path = .FilmView.SelectedNode.Nodes(0).Nodes(0).Text
                Catch ex As Exception
                    path = String.Empty
                End Try

                If CheckIfSeries(path) Then
                    Dim res As String = String.Empty
                    Dim myNodes As TreeNodeCollection = Nothing
                    Try
                        myNodes = .FilmView.SelectedNode.Nodes(0).Nodes
                        For Each n As TreeNode In myNodes
                            ' Three children "a", "b" and "c" build "a@b@c@", and TrimEnd then
                            ' gives "a@b@c". A last name that itself ends in "@" loses that
                            ' character too.
                            res = res & n.Text & "@"
                        Next
                        filmPath.SeriesFiles = res.TrimEnd("@"c)
                    Catch
                        myNodes = Nothing
                    End Try

                    Dim resText As String = String.Empty
                    path = String.Empty
                    Try
                        ' If the subtitle group is missing, this access throws and SeriesSubs is
                        ' left unset.
                        myNodes = .FilmView.SelectedNode.Nodes(1).Nodes
                        For Each n As TreeNode In myNodes
                            resText = resText & n.Text & "@"
                        Next
                        filmPath.SeriesSubs = resText.TrimEnd("@"c)
                    Catch
                        myNodes = Nothing
                    End Try
                Else
                    path = String.Empty

                    Try
                        path = .FilmView.SelectedNode.Nodes(0).Nodes(0).Text
                        filmPath.FilmPath = path
                    Catch
                        filmPath.FilmPath = String.Empty
                        path = String.Empty
                    End Try

                    path = String.Empty

                    Try
                        ' With no files, a count of 0 is not 1, so Nodes(1) throws and the Catch
                        ' sets FilmPath2 empty. With exactly one file, FilmPath2 gets the empty
                        ' path. Files after the second are ignored.
                        If .FilmView.SelectedNode.Nodes(0).Nodes.Count <> 1 Then
                            path = .FilmView.SelectedNode.Nodes(0).Nodes(1).Text
                        End If
                        filmPath.FilmPath2 = path
                    Catch ex As Exception
                        filmPath.FilmPath2 = String.Empty
                        path = String.Empty

                    End Try

                    path = String.Empty

                    Try
                        ' Both counts are checked first, so a missing or empty subtitle group
                        ' gives an empty FilmSubs without an exception.
                        If .FilmView.SelectedNode.Nodes.Count > 1 AndAlso .FilmView.SelectedNode.Nodes(1).Nodes.Count > 0 Then
                            path = .FilmView.SelectedNode.Nodes(1).Nodes(0).Text
                        End If
                        filmPath.FilmSubs = path
                    Catch ex As Exception
                        filmPath.FilmSubs = String.Empty
                        path = String.Empty

                    End Try

                    path = String.Empty

                    Try
                        ' The same guard, but it needs at least two subtitle names; only the
                        ' second is read and any further ones are ignored.
                        If .FilmView.SelectedNode.Nodes.Count > 1 AndAlso .FilmView.SelectedNode.Nodes(1).Nodes.Count > 1 Then
                            path = .FilmView.SelectedNode.Nodes(1).Nodes(1).Text
                        End If
                        filmPath.FilmSubs2 = path
                    Catch ex As Exception
                        filmPath.FilmSubs2 = String.Empty
                        path = String.Empty

                    End Try

                End If

            End With

            Return filmPath

        Catch
            ' An error outside the inner Try blocks, including any thrown by CheckIfSeries,
            ' returns Nothing instead of a partly filled object.
            Return Nothing

        Finally
            ' Clearing the local here does not change the result. The Return expression was
            ' already evaluated, so the caller still gets the filled object.
            filmPath = Nothing
        End Try
    End Function
End Class
