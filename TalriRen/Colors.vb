' Applies a user-chosen color scheme to the program's windows. One shared Colors object, reached
' through Instance, holds the palette fields and the gradient choice. Callers set those fields
' first, then call the Load method for each window they want recolored, because every Load method
' only reads the fields and copies them into control properties at that moment. Each method paints
' a background panel either as a two-color gradient or as one solid color. It then walks that
' panel's child controls and picks fore and back colors by control type, and some windows also set
' named controls one by one.
Imports System.Drawing.Drawing2D
Public Class Colors

    ''' <summary>
    ''' Backs Instance. It stays Nothing until the first call, after which every caller shares this
    ''' one object and its palette.
    ''' </summary>
    Private Shared _instance As Colors

    ''' <summary>
    ''' The palette fields are public and unchecked. A new object leaves them all at the default
    ''' Color value until a caller sets them, and the Load methods copy whatever they hold at call
    ''' time, so later changes need another Load call.
    ''' </summary>
    Public TitleBar As Color
    Public AllBackgrounds As Color
    Public Titles As Color
    Public FilmsGenre As Color
    Public Information As Color
    Public ParentalRating As Color
    Public CriticsUsers As Color
    Public UsBoxOffice As Color
    Public RatingStars As Color
    Public Captions As Color
    ''' <summary>
    ''' LeftGradient and RightGradiant are read only when IsGradient is True, where they become a
    ''' panel's BackColor and BackColor2.
    ''' </summary>
    Public LeftGradient As Color
    Public RightGradiant As Color

    ''' <summary>
    ''' Chooses between the two-color gradient path and the solid AllBackgrounds path in every Load
    ''' method. It is False on a new object.
    ''' </summary>
    Public IsGradient As Boolean
    ''' <summary>
    ''' Passed unchanged to each panel's GradientMode property when IsGradient is True, so it must
    ''' hold a value that property accepts.
    ''' </summary>
    Public GradientMode As Integer

    ''' <summary>
    ''' Creates the shared palette on the first call and returns that same object on every later
    ''' call.
    ''' </summary>
    Public Shared Function Instance() As Colors
        If _instance Is Nothing Then _instance = New Colors
        Return _instance
    End Function

    ''' <summary>
    ''' Recolors the panel on Hidden. Labels become transparent so the panel's gradient or solid
    ''' color shows through, buttons and list boxes take the background color with FilmsGenre text,
    ''' and combo boxes use Titles for their text.
    ''' </summary>
    Sub LoadHiddenColors()

        With Hidden.CustomPanel1
            ' The gradient path sets both colors and the mode. The solid path sets mode None and
            ' leaves BackColor2 untouched.
            If IsGradient Then
                .BackColor = LeftGradient
                .BackColor2 = RightGradiant
                .GradientMode = GradientMode
            Else
                .BackColor = AllBackgrounds
                .GradientMode = LinearGradientMode.None
            End If

            ' Only the panel's direct children are visited, so controls inside nested containers
            ' keep their old colors. The checks run in order and the first matching type wins, and
            ' any other type is left unchanged.
            For Each ctl As Control In .Controls
                If TypeOf ctl Is Label Then
                    ctl.BackColor = Color.Transparent
                    ctl.ForeColor = Captions
                ElseIf TypeOf ctl Is Button Then
                    ctl.BackColor = AllBackgrounds
                    ctl.ForeColor = FilmsGenre
                ElseIf TypeOf ctl Is ComboBox Then
                    ctl.BackColor = AllBackgrounds
                    ctl.ForeColor = Titles
                ElseIf TypeOf ctl Is ListBox Then
                    ctl.BackColor = AllBackgrounds
                    ctl.ForeColor = FilmsGenre
                End If
            Next
        End With
    End Sub

    ''' <summary>
    ''' Uses the same scheme as LoadHiddenColors for AddMovie's panel but has no list box case, so
    ''' list boxes there keep their colors.
    ''' </summary>
    Sub LoadAddMovieColors()
        With AddMovie.CustomPanel1
            If IsGradient Then
                .BackColor = LeftGradient
                .BackColor2 = RightGradiant
                .GradientMode = GradientMode
            Else
                .BackColor = AllBackgrounds
                .GradientMode = LinearGradientMode.None
            End If

            For Each ctl As Control In .Controls
                If TypeOf ctl Is Label Then
                    ctl.BackColor = Color.Transparent
                    ctl.ForeColor = Captions
                ElseIf TypeOf ctl Is Button Then
                    ctl.BackColor = AllBackgrounds
                    ctl.ForeColor = FilmsGenre
                ElseIf TypeOf ctl Is ComboBox Then
                    ctl.BackColor = AllBackgrounds
                    ctl.ForeColor = Titles
                End If
            Next
        End With
    End Sub

    ''' <summary>
    ''' Recolors only labels and buttons on the Directories panel. Every other control type there
    ''' keeps its colors.
    ''' </summary>
    Sub LoadDirectoriesColors()
        With Directories.CustomPanel1
            If IsGradient Then
                .BackColor = LeftGradient
                .BackColor2 = RightGradiant
                .GradientMode = GradientMode
            Else
                .BackColor = AllBackgrounds
                .GradientMode = LinearGradientMode.None
            End If

            For Each ctl As Control In .Controls
                If TypeOf ctl Is Label Then
                    ctl.BackColor = Color.Transparent
                    ctl.ForeColor = Captions
                ElseIf TypeOf ctl Is Button Then
                    ctl.BackColor = AllBackgrounds
                    ctl.ForeColor = FilmsGenre
                End If
            Next
        End With
    End Sub

    ''' <summary>
    ''' Recolors only labels and buttons on the Rename panel, visiting direct children only.
    ''' </summary>
    Sub LoadRenameColors()

        With Rename.CustomPanel1
            If IsGradient Then
                .BackColor = LeftGradient
                .BackColor2 = RightGradiant
                .GradientMode = GradientMode
            Else
                .BackColor = AllBackgrounds
                .GradientMode = LinearGradientMode.None
            End If

        For Each ctl As Control In .Controls
            If TypeOf ctl Is Label Then
                ctl.BackColor = Color.Transparent
                ctl.ForeColor = Captions
            ElseIf TypeOf ctl Is Button Then
                ctl.BackColor = AllBackgrounds
                ctl.ForeColor = FilmsGenre
            End If
        Next
        End With

    End Sub

    ''' <summary>
    ''' Recolors the settings window, descending into its tab control. The first tab page and the
    ''' next three pages are handled by separate loops with different rules.
    ''' </summary>
    Sub LoadSettingsColors()
        ' Settings uses CustomPanel2 as its background panel, not CustomPanel1.
        With Settings.CustomPanel2
            If IsGradient Then
                .BackColor = LeftGradient
                .BackColor2 = RightGradiant
                .GradientMode = GradientMode
            Else
                .BackColor = AllBackgrounds
                .GradientMode = LinearGradientMode.None
            End If

            For Each ctl As Control In .Controls
                If TypeOf ctl Is Label Then
                    ctl.BackColor = Color.Transparent
                    ctl.ForeColor = Captions
                ElseIf TypeOf ctl Is Button Then
                    ctl.BackColor = AllBackgrounds
                    ctl.ForeColor = FilmsGenre
                ElseIf TypeOf ctl Is TabControl Then
                    DirectCast(ctl, TabControl).BackColor = AllBackgrounds
                    DirectCast(ctl, TabControl).ForeColor = FilmsGenre

                    ' The first tab page gets its own pass because its rules differ. Here group
                    ' boxes, check boxes and radio buttons take the solid background color, while
                    ' on the later pages check boxes are transparent and panels are searched one
                    ' level deep.
                    DirectCast(ctl, TabControl).TabPages(0).BackColor = AllBackgrounds

                    For Each item As Control In DirectCast(ctl, TabControl).TabPages(0).Controls

                        If TypeOf item Is Label Then
                            ' Labels with empty text are skipped and keep their designed colors.
                            ' Only labels that show text are recolored.
                            If Not String.IsNullOrEmpty(DirectCast(item, Label).Text) Then
                                item.BackColor = Color.Transparent
                                item.ForeColor = Captions
                            End If

                        ElseIf TypeOf item Is Button Then
                            item.BackColor = AllBackgrounds
                            item.ForeColor = FilmsGenre
                        ElseIf TypeOf item Is CheckBox Then
                            item.BackColor = AllBackgrounds
                            item.ForeColor = FilmsGenre
                        ElseIf TypeOf item Is RadioButton Then
                            item.BackColor = AllBackgrounds
                            item.ForeColor = FilmsGenre
                        ElseIf TypeOf item Is NumericUpDown Then
                            item.BackColor = AllBackgrounds
                            item.ForeColor = FilmsGenre
                        ElseIf TypeOf item Is GroupBox Then
                            item.BackColor = AllBackgrounds
                            item.ForeColor = FilmsGenre
                        End If

                    Next

                    ' Pages 1 through 3 are read by index, so the tab control must hold at least
                    ' four pages or the TabPages indexer throws. Pages after index 3 are never
                    ' recolored.
                    For index As Integer = 1 To 3
                        DirectCast(ctl, TabControl).TabPages(index).BackColor = AllBackgrounds
                        For Each item As Control In DirectCast(ctl, TabControl).TabPages(index).Controls

                            If TypeOf item Is Label Then
                                If Not String.IsNullOrEmpty(DirectCast(item, Label).Text) Then
                                    item.BackColor = Color.Transparent
                                    item.ForeColor = Captions
                                End If

                            ElseIf TypeOf item Is Panel Then

                                ' Only a CustomPanel gets a transparent back color, and other
                                ' panels keep theirs. Either kind still has its direct children
                                ' recolored below.
                                If TypeOf item Is CustomPanel Then
                                    DirectCast(item, CustomPanel).BackColor = Color.Transparent
                                End If

                                ' Only one nesting level is searched, so controls inside
                                ' containers within this panel are not visited.
                                For Each ctlPan As Control In DirectCast(item, Panel).Controls

                                    If TypeOf ctlPan Is Button Then
                                        ctlPan.BackColor = AllBackgrounds
                                        ctlPan.ForeColor = FilmsGenre
                                    ElseIf TypeOf ctlPan Is CheckBox Then
                                        ctlPan.BackColor = Color.Transparent
                                        ctlPan.ForeColor = FilmsGenre
                                    ElseIf TypeOf ctlPan Is Label Then
                                        If Not String.IsNullOrEmpty(DirectCast(ctlPan, Label).Text) Then
                                            ctlPan.BackColor = Color.Transparent
                                            ctlPan.ForeColor = Captions
                                        End If
                                    End If

                                Next

                            ElseIf TypeOf item Is Button Then
                                item.BackColor = AllBackgrounds
                                item.ForeColor = FilmsGenre
                            ElseIf TypeOf item Is CheckBox Then
                                ' Check boxes placed directly on these pages are transparent,
                                ' unlike on the first page, where they take AllBackgrounds.
                                item.BackColor = Color.Transparent
                                item.ForeColor = FilmsGenre
                            ElseIf TypeOf item Is RadioButton Then
                                item.BackColor = AllBackgrounds
                                item.ForeColor = FilmsGenre
                            ElseIf TypeOf item Is NumericUpDown Then
                                item.BackColor = AllBackgrounds
                                item.ForeColor = FilmsGenre
                            End If
                        Next
                    Next
                End If
            Next
        End With

    End Sub

    ''' <summary>
    ''' Labels on the panel first get Captions, and then the named labels below overwrite that with
    ''' their own roles. This order matters: if the loop ran after the named assignments, it would
    ''' reset any of those labels inside the panel back to Captions.
    ''' </summary>
    Sub LoadTopTenColors()
        With TopTen.CustomPanel1
            If IsGradient Then
                .BackColor = LeftGradient
                .BackColor2 = RightGradiant
                .GradientMode = GradientMode
            Else
                .BackColor = AllBackgrounds
                .GradientMode = LinearGradientMode.None
            End If

            For Each ctl As Control In .Controls
                If TypeOf ctl Is Label Then
                    ctl.BackColor = Color.Transparent
                    ctl.ForeColor = Captions
                End If
            Next
        End With

        With TopTen
            .Label1.ForeColor = Titles
            .Label3.ForeColor = Titles
            .Label4.ForeColor = Titles
            .Label5.ForeColor = Titles
            .Label6.ForeColor = Titles
            .LblHeader.ForeColor = FilmsGenre
            .Label10.ForeColor = FilmsGenre
            ' The film name label shares the ParentalRating color with LblParental rather than
            ' using a role of its own.
            .LblFilmName.ForeColor = ParentalRating

            .LblParental.ForeColor = ParentalRating
            .LblRating.ForeColor = Information
            .LblGenre.ForeColor = Information
            .LblTime.ForeColor = Information
            .LblCast.ForeColor = Information
            .LblDirector.ForeColor = Information

            ' The plot text box sits outside the panel loop, so it is colored here by name.
            .TxtPlot.BackColor = AllBackgrounds
            .TxtPlot.ForeColor = FilmsGenre
        End With
    End Sub

    ''' <summary>
    ''' Rebuilds the main window's decorative images, then its background, then sets colors control
    ''' by control. It ends by forcing a repaint of three panels so the change shows at once.
    ''' </summary>
    Sub LoadMainColors()
        Dim bmp As Bitmap
        With Main
            ' The user rating label keeps one fixed opaque color whatever the palette holds.
            .LblURating.BackColor = Color.FromArgb(255, 254, 211, 0)

            ' For each decoration, white pixels are made transparent and a clone is handed to the
            ' picture box so it owns its own bitmap. Only then is the working bitmap disposed,
            ' since disposing before cloning would leave the picture box without a usable image.
            bmp = My.Resources.LeftCurtain
            bmp.MakeTransparent(Color.FromArgb(255, 255, 255, 255))
            .PictureBox1.Image = bmp.Clone
            bmp.Dispose()
            bmp = My.Resources.RightCurtain
            bmp.MakeTransparent(Color.FromArgb(255, 255, 255, 255))
            .PictureBox3.Image = bmp.Clone
            bmp.Dispose()
            ' The stripes bitmap feeds two picture boxes and stays alive until the end of the
            ' method, where it is disposed after the With block.
            bmp = My.Resources.Stripes
            bmp.MakeTransparent(Color.FromArgb(255, 255, 255, 255))
            .PictureBox6.Image = bmp.Clone
            .PictureBox5.Image = bmp.Clone

            ' One strip bitmap is cloned into the four row picture boxes, so each box gets an
            ' independent copy.
            Dim bmp2 As Bitmap = My.Resources.Strip
            bmp2.MakeTransparent(Color.FromArgb(255, 255, 255, 255))
            .PicFirstRowStrip.Image = bmp2.Clone
            .PicSecondRowStrip.Image = bmp2.Clone
            .PicThirdRowStrip.Image = bmp2.Clone
            .PicForthRowStrip.Image = bmp2.Clone
            bmp2.Dispose()

            Dim bmp3 As Bitmap = My.Resources.ExComments
            ' Here the color made transparent is fully transparent black, with alpha 0, rather
            ' than white.
            bmp3.MakeTransparent(Color.FromArgb(0, 0, 0, 0))
            .PicExComments.Image = bmp3.Clone
            bmp3.Dispose()

            ' A gradient takes priority over a background image. With IsGradient True the saved
            ' image path is never read, and any image already on the panels stays in place.
            If IsGradient Then
                .MainPanel.BackColor = LeftGradient

                .MainPanel.BackColor2 = RightGradiant

                .MainPanel.GradientMode = GradientMode

                .CustomPanel1.BackColor = LeftGradient
                .CustomPanel1.BackColor2 = RightGradiant
                .CustomPanel1.GradientMode = GradientMode
            Else
                ' If settings hold an image path, both panels get a fully transparent back color
                ' and a stretched copy of the file. With no path, they fall back to the solid
                ' background color.
                If Not String.IsNullOrEmpty(My.Settings.BGPath) Then

                    .MainPanel.BackColor = Color.FromArgb(0, 0, 0, 0)
                    .MainPanel.GradientMode = LinearGradientMode.None
                    .CustomPanel1.BackColor = Color.FromArgb(0, 0, 0, 0)
                    .CustomPanel1.GradientMode = LinearGradientMode.None

                    .CustomPanel1.BackgroundImageLayout = ImageLayout.Stretch
                    Dim oldBg As Image = .CustomPanel1.BackgroundImage
                    ' The new image is assigned before the old one is disposed, so the panel never
                    ' holds a disposed image. Image.FromFile throws if the saved path does not
                    ' lead to a readable image, and this method does not catch that.
                    .CustomPanel1.BackgroundImage = Image.FromFile(My.Settings.BGPath)
                    If oldBg IsNot Nothing Then oldBg.Dispose()

                    .MainPanel.BackgroundImageLayout = ImageLayout.Stretch
                    oldBg = .MainPanel.BackgroundImage
                    ' A second FromFile call gives MainPanel its own image object, so disposing
                    ' one panel's old image on a later call cannot affect the other panel.
                    .MainPanel.BackgroundImage = Image.FromFile(My.Settings.BGPath)
                    If oldBg IsNot Nothing Then oldBg.Dispose()
                Else
                    .MainPanel.BackColor = AllBackgrounds
                    .MainPanel.GradientMode = LinearGradientMode.None
                    .CustomPanel1.BackColor = AllBackgrounds
                    .CustomPanel1.GradientMode = LinearGradientMode.None
                End If
            End If

            ' Only the main window's direct children are visited. Labels and panels become
            ' transparent, and this loop does not change any fore colors.
            For Each ctl As Control In Main.Controls
                If TypeOf ctl Is Label Then
                    ctl.BackColor = Color.Transparent
                ElseIf TypeOf ctl Is Panel Then
                    ctl.BackColor = Color.Transparent
                End If
            Next

            .ButPrev.ForeColor = FilmsGenre
            .LblCast1.ForeColor = Information
            .LblCast2.ForeColor = Information
            .LblCast3.ForeColor = Information
            .LblFilmName.ForeColor = FilmsGenre

            ' After the fill color changes, the mouse-leave handler is called directly with
            ' Nothing as sender and arguments, so that handler must accept Nothing. This re-runs
            ' its mouse-leave logic with the new fill already set.
            .VisualRater.ShapeColorFill = RatingStars
            .VisualRater.Rater_MouseLeave(Nothing, Nothing)
            .StarRater.ShapeColorFill = RatingStars
            .StarRater.Rater_MouseLeave(Nothing, Nothing)

            ' These three buttons reverse the usual scheme, using FilmsGenre as the background and
            ' AllBackgrounds as the text.
            .ButSearch.ForeColor = AllBackgrounds
            .ButSearch.BackColor = FilmsGenre
            .ButVisual.ForeColor = AllBackgrounds
            .ButVisual.BackColor = FilmsGenre
            .ButSoundtrack.ForeColor = AllBackgrounds
            .ButSoundtrack.BackColor = FilmsGenre

            .ButNext.BackColor = AllBackgrounds
            .ButNext.ForeColor = FilmsGenre

            ' The tool strip and the picture box beside it both use TitleBar, the only places in
            ' this file that read that field.
            .ToolStrip1.BackColor = TitleBar
            .PictureBox4.BackColor = TitleBar

            .LblGenre.ForeColor = Information
            .LblYear.ForeColor = Information
            .LblTime.ForeColor = Information
            .LblMainCast1.ForeColor = Information
            .LblMainCast2.ForeColor = Information
            .LblMainCast3.ForeColor = Information
            .LblDirector.ForeColor = Information
            .LblTotal.ForeColor = Information
            .LblRating.ForeColor = Information

            .LblParental.ForeColor = ParentalRating

            .TxtRec1.BackColor = AllBackgrounds
            .TxtRec1.ForeColor = Information
            .TxtRec2.BackColor = AllBackgrounds
            .TxtRec2.ForeColor = Information
            .TxtRec3.BackColor = AllBackgrounds
            .TxtRec3.ForeColor = Information
            .TxtRec4.BackColor = AllBackgrounds
            .TxtRec4.ForeColor = Information
            .TxtRec5.BackColor = AllBackgrounds
            .TxtRec5.ForeColor = Information

            .TxtPlot.BackColor = AllBackgrounds
            .TxtPlot.ForeColor = FilmsGenre

            .LblUsersRating.ForeColor = CriticsUsers
            .LblCriticsRating.ForeColor = CriticsUsers

            .LblBoxOffice.ForeColor = UsBoxOffice

            .CmbGenre.BackColor = AllBackgrounds
            .CmbGenre.ForeColor = Titles

            .FilmView.BackColor = AllBackgrounds
            .FilmView.ForeColor = FilmsGenre

            .Label1.ForeColor = Titles
            .Label2.ForeColor = Titles
            .Label3.ForeColor = Titles
            .Label4.ForeColor = Titles
            .Label5.ForeColor = Titles
            .Label6.ForeColor = Titles
            .LblCritics.ForeColor = Titles
            .LblUsers.ForeColor = Titles
            .LblGenreCaption.ForeColor = Titles
            .LblPhotoStrip.ForeColor = Titles

            ' Refresh forces an immediate repaint, so new gradients, images and colors appear
            ' without waiting for the next invalidation.
            .MainPanel.Refresh()
            .CustomPanel1.Refresh()
            .PanTalriRenRating.Refresh()
        End With
        ' Disposes the stripes bitmap kept open above. Both picture boxes already hold their own
        ' clones.
        bmp.Dispose()
    End Sub

    ''' <summary>
    ''' Unlike the other Load methods, this one receives the Top10Progress to recolor, so it works
    ''' on whatever instance the caller passes. Passing Nothing throws on the first member access.
    ''' </summary>
    Sub LoadTop10ProgressColors(ByVal TopTenInst As Top10Progress)
        With TopTenInst
            If IsGradient Then
                .CustomPanel1.BackColor = LeftGradient
                .CustomPanel1.BackColor2 = RightGradiant
                .CustomPanel1.GradientMode = GradientMode
            Else
                .CustomPanel1.BackColor = AllBackgrounds
                .CustomPanel1.GradientMode = LinearGradientMode.None
            End If

            For Each ctl As Control In TopTenInst.CustomPanel1.Controls
                If TypeOf ctl Is Label Then
                    ctl.BackColor = Color.Transparent
                    ctl.ForeColor = Captions
                ElseIf TypeOf ctl Is Button Then
                    ctl.BackColor = AllBackgrounds
                    ctl.ForeColor = FilmsGenre
                End If
            Next
        End With
    End Sub

    ''' <summary>
    ''' Recolors only labels and buttons on the Report panel, visiting direct children only.
    ''' </summary>
    Sub LoadReportColors()
        With Report.CustomPanel1
            If IsGradient Then
                .BackColor = LeftGradient
                .BackColor2 = RightGradiant
                .GradientMode = GradientMode
            Else
                .BackColor = AllBackgrounds
                .GradientMode = LinearGradientMode.None
            End If

            For Each ctl As Control In .Controls
                If TypeOf ctl Is Label Then
                    ctl.BackColor = Color.Transparent
                    ctl.ForeColor = Captions
                ElseIf TypeOf ctl Is Button Then
                    ctl.BackColor = AllBackgrounds
                    ctl.ForeColor = FilmsGenre
                End If
            Next
        End With
    End Sub

    ''' <summary>
    ''' Clones a stripe image into two picture boxes, then recolors the panel's controls, going into
    ''' group boxes up to two levels deep. Radio buttons are transparent with Captions text at every
    ''' level.
    ''' </summary>
    Sub LoadSearchColors()
        Dim stripeImage As Bitmap
        With SearchMovie
            stripeImage = My.Resources.StripesBlack
            .PictureBox1.Image = stripeImage.Clone
            .PictureBox2.Image = stripeImage.Clone

            If IsGradient Then
                .CustomPanel1.BackColor = LeftGradient
                .CustomPanel1.BackColor2 = RightGradiant
                .CustomPanel1.GradientMode = GradientMode
            Else
                .CustomPanel1.BackColor = AllBackgrounds
                .CustomPanel1.GradientMode = LinearGradientMode.None
            End If

            For Each ctl As Control In SearchMovie.CustomPanel1.Controls
                If TypeOf ctl Is Label Then
                    ctl.BackColor = Color.Transparent
                    ctl.ForeColor = Captions
                ElseIf TypeOf ctl Is Button Then
                    ctl.BackColor = AllBackgrounds
                    ctl.ForeColor = FilmsGenre
                ElseIf TypeOf ctl Is RadioButton Then
                    ctl.BackColor = Color.Transparent
                    ctl.ForeColor = Captions
                ElseIf TypeOf ctl Is GroupBox Then
                    For Each ctlPan As Control In DirectCast(ctl, GroupBox).Controls
                        If TypeOf ctlPan Is Label Then
                            ctlPan.BackColor = Color.Transparent
                            ctlPan.ForeColor = Captions
                        ElseIf TypeOf ctlPan Is Button Then
                            ctlPan.BackColor = AllBackgrounds
                            ctlPan.ForeColor = FilmsGenre
                        ElseIf TypeOf ctlPan Is RadioButton Then
                            ctlPan.BackColor = Color.Transparent
                            ctlPan.ForeColor = Captions
                        ElseIf TypeOf ctlPan Is GroupBox Then

                            For Each ctlPan2 As Control In DirectCast(ctlPan, GroupBox).Controls
                                If TypeOf ctlPan2 Is Label Then
                                    ctlPan2.BackColor = Color.Transparent
                                    ctlPan2.ForeColor = Captions
                                ElseIf TypeOf ctlPan2 Is Button Then
                                    ctlPan2.BackColor = AllBackgrounds
                                    ctlPan2.ForeColor = FilmsGenre
                                ElseIf TypeOf ctlPan2 Is RadioButton Then
                                    ctlPan2.BackColor = Color.Transparent
                                    ctlPan2.ForeColor = Captions
                                End If
                            Next

                        End If
                    Next
                End If
            Next
        End With
        ' The source stripe bitmap is disposed only after both clones exist.
        stripeImage.Dispose()
    End Sub

    ''' <summary>
    ''' Text boxes also take the solid background here. The label whose Name is LblHeader is picked
    ''' out by that string and gets CriticsUsers, so renaming it would drop it back to Captions.
    ''' </summary>
    Sub LoadEditColors()
        With EditMovieInfo.CustomPanel1
            If IsGradient Then
                .BackColor = LeftGradient
                .BackColor2 = RightGradiant
                .GradientMode = GradientMode
            Else
                .BackColor = AllBackgrounds
                .GradientMode = LinearGradientMode.None
            End If

            For Each ctl As Control In .Controls
                If TypeOf ctl Is Label Then
                    If ctl.Name = "LblHeader" Then
                        ctl.BackColor = Color.Transparent
                        ctl.ForeColor = CriticsUsers
                    Else
                        ctl.BackColor = Color.Transparent
                        ctl.ForeColor = Captions
                    End If
                ElseIf TypeOf ctl Is Button Then
                    ctl.BackColor = AllBackgrounds
                    ctl.ForeColor = FilmsGenre
                ElseIf TypeOf ctl Is TextBox Then
                    ctl.BackColor = AllBackgrounds
                    ctl.ForeColor = FilmsGenre
                End If
            Next
        End With
    End Sub

    ''' <summary>
    ''' Three labels picked by name, Line, Msg and Msg2, use CriticsUsers, and all other labels use
    ''' Captions. List boxes show Information text on the solid background.
    ''' </summary>
    Sub LoadSoundTrackColors()
        With SoundTrack.CustomPanel1
            If IsGradient Then
                .BackColor = LeftGradient
                .BackColor2 = RightGradiant
                .GradientMode = GradientMode
            Else
                .BackColor = AllBackgrounds
                .GradientMode = LinearGradientMode.None
            End If

            For Each ctl As Control In .Controls
                If TypeOf ctl Is Label Then
                    If (ctl.Name = "Line") OrElse (ctl.Name = "Msg") OrElse (ctl.Name = "Msg2") Then
                        ctl.BackColor = Color.Transparent
                        ctl.ForeColor = CriticsUsers
                    Else
                        ctl.BackColor = Color.Transparent
                        ctl.ForeColor = Captions
                    End If
                ElseIf TypeOf ctl Is ListBox Then
                    ctl.BackColor = AllBackgrounds
                    ctl.ForeColor = Information
                End If
            Next
        End With
    End Sub
End Class
