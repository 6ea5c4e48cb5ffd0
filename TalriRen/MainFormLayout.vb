''' <summary>
''' Sets the font, position and size of controls that belong to Main, writing each value as a
''' literal with no calculation and reading nothing back from the controls. Every relation in the
''' layout exists only because the numbers agree: edges that meet, rows that share a y, and boxes
''' that stack in one slot. The method first fills ToolStrip1 with its twelve items and styles each
''' button. It then places the three-row picture grid and the line bands between its rows, the
''' centre and right columns of the detail view, the two star rows, the cast and rating labels, and
''' the left column's search controls and tree. Every control it touches must already exist on Main
''' before it is called.
''' </summary>
Public Class MainFormLayout
    ''' <summary>
    ''' Places every control on the main form at fixed pixel positions chosen for a 1152×864
    ''' screen. Nothing here scales with the window or with DPI, so each value must be edited by
    ''' hand for another resolution. Each Location is relative to the control's parent, so a
    ''' control inside a panel uses that panel's coordinates, not the form's.
    ''' </summary>
    Public Sub LoadResuloution()
        'ToolStrip
        Main.ToolStrip1.AutoSize = False
        ' AutoSize is turned off first so the fixed 1146×70 size set below is kept, instead of the
        ' strip sizing itself to fit its items.
        Main.ToolStrip1.BackColor = System.Drawing.SystemColors.AppWorkspace
        ' Hiding the grip removes the drag handle at the strip's left end, so the first button
        ' starts at the left edge and not after the grip.
        Main.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        ' The array order is the left-to-right order of the buttons on the strip. The twelve
        ' items sum to 804 px wide before item margins: ten buttons of 78–80 px and two 6 px
        ' separators. That leaves room on the right for PictureBox4 at x=857 and the
        ' full-screen button at x=1052.
        Main.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Main.TSFind, Main.TSReport, Main.TSTrailer, Main.TSPlayFilm, Main.ToolStripSeparator2, Main.TSViewAll, Main.TSFavourites, Main.TSViewed, Main.ToolStripSeparator3, Main.TSTop, Main.TSSettings, Main.TSAbout})
        ' At 0,0 with a height of 70 the strip's bottom edge is y 70, the same y at which
        ' CustomPanel1 and MainPanel start further down.
        Main.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Main.ToolStrip1.Name = "ToolStrip1"
        Main.ToolStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        ' Buttons are 67 px high and separators 70 px, so every item fits the strip's 70 px
        ' height.
        Main.ToolStrip1.Size = New System.Drawing.Size(1146, 70)
        Main.ToolStrip1.TabIndex = 49
        Main.ToolStrip1.Text = "ToolStrip1"
        '
        'TSFind
        '
        Main.TSFind.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        ' My.Resources exposes each embedded image as a typed property. Renaming or removing a
        ' resource such as FindR therefore breaks its reference here at compile time, not at run
        ' time.
        Main.TSFind.Image = Global.TalriRen.My.Resources.Resources.FindR
        ' With ImageScaling None the resource image is drawn at its own pixel size instead of
        ' being resized to the strip's image scaling size. Each image must therefore fit
        ' inside its 78–80×67 button.
        Main.TSFind.ImageScaling = ToolStripItemImageScaling.None
        ' Pixels of exactly this red in the button image are drawn transparent, so any red
        ' meant to stay visible must differ from pure red. The same rule holds for every
        ' toolbar button below.
        Main.TSFind.ImageTransparentColor = System.Drawing.Color.Red
        Main.TSFind.Name = "TSFind"
        Main.TSFind.Size = New System.Drawing.Size(78, 67)
        ' With DisplayStyle Image only the image is painted, so this Text and the
        ' TextImageRelation on the next line are not drawn on the button. The ToolTipText below
        ' supplies the hover text.
        Main.TSFind.Text = "ToolStripButton1"
        Main.TSFind.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Main.TSFind.ToolTipText = "Find Film Info"
        '
        'TSReport
        '
        Main.TSReport.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Main.TSReport.Image = Global.TalriRen.My.Resources.Resources.ReportR
        Main.TSReport.ImageScaling = ToolStripItemImageScaling.None
        Main.TSReport.ImageTransparentColor = System.Drawing.Color.Red
        Main.TSReport.Name = "TSReport"
        Main.TSReport.Size = New System.Drawing.Size(78, 67)
        Main.TSReport.Text = "ToolStripButton2"
        Main.TSReport.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Main.TSReport.ToolTipText = "Create Report"
        '
        'TSTrailer
        '
        Main.TSTrailer.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Main.TSTrailer.Image = Global.TalriRen.My.Resources.Resources.TrailerR
        Main.TSTrailer.ImageScaling = ToolStripItemImageScaling.None
        Main.TSTrailer.ImageTransparentColor = System.Drawing.Color.Red
        Main.TSTrailer.Name = "TSTrailer"
        Main.TSTrailer.Size = New System.Drawing.Size(80, 67)
        Main.TSTrailer.Text = "ToolStripButton3"
        Main.TSTrailer.ToolTipText = "View Trailers"
        '
        'TSPlayFilm
        '
        Main.TSPlayFilm.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Main.TSPlayFilm.Image = Global.TalriRen.My.Resources.Resources.PlayFilmR
        Main.TSPlayFilm.ImageScaling = ToolStripItemImageScaling.None
        Main.TSPlayFilm.ImageTransparentColor = System.Drawing.Color.Red
        Main.TSPlayFilm.Name = "TSPlayFilm"
        Main.TSPlayFilm.Size = New System.Drawing.Size(78, 67)
        Main.TSPlayFilm.ToolTipText = "Play Selected Film"
        '
        'ToolStripSeparator2
        '
        Main.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Main.ToolStripSeparator2.Size = New System.Drawing.Size(6, 70)
        '
        'TSViewAll
        '
        Main.TSViewAll.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Main.TSViewAll.Image = Global.TalriRen.My.Resources.Resources.ViewAllR
        Main.TSViewAll.ImageScaling = ToolStripItemImageScaling.None
        Main.TSViewAll.ImageTransparentColor = System.Drawing.Color.Red
        Main.TSViewAll.Name = "TSViewAll"
        Main.TSViewAll.Size = New System.Drawing.Size(80, 67)
        Main.TSViewAll.Text = "ToolStripButton4"
        Main.TSViewAll.ToolTipText = "View All films"
        '
        'TSFavourites
        '
        Main.TSFavourites.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Main.TSFavourites.Image = Global.TalriRen.My.Resources.Resources.FavouritesR
        Main.TSFavourites.ImageScaling = ToolStripItemImageScaling.None
        Main.TSFavourites.ImageTransparentColor = System.Drawing.Color.Red
        Main.TSFavourites.Name = "TSFavourites"
        Main.TSFavourites.Size = New System.Drawing.Size(80, 67)
        Main.TSFavourites.Text = "ToolStripButton5"
        Main.TSFavourites.ToolTipText = "View Favourits Films"
        '
        'TSViewed
        '
        Main.TSViewed.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Main.TSViewed.Image = Global.TalriRen.My.Resources.Resources.ViewedR
        Main.TSViewed.ImageScaling = ToolStripItemImageScaling.None
        Main.TSViewed.ImageTransparentColor = System.Drawing.Color.Red
        Main.TSViewed.Name = "TSViewed"
        Main.TSViewed.Size = New System.Drawing.Size(80, 67)
        Main.TSViewed.Text = "ToolStripButton6"
        Main.TSViewed.ToolTipText = "View Viewed Films"
        '
        'ToolStripSeparator3
        '
        Main.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Main.ToolStripSeparator3.Size = New System.Drawing.Size(6, 70)
        '
        'TSTop
        '
        Main.TSTop.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Main.TSTop.Image = Global.TalriRen.My.Resources.Resources.Top10R
        Main.TSTop.ImageScaling = ToolStripItemImageScaling.None
        Main.TSTop.ImageTransparentColor = System.Drawing.Color.Red
        Main.TSTop.Name = "TSTop"
        ' TSTop is the only button given neither Text nor ToolTipText in this method, so whatever
        ' hover text it shows comes from the values those properties already hold.
        Main.TSTop.Size = New System.Drawing.Size(78, 67)
        '
        'TSSettings
        '
        Main.TSSettings.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Main.TSSettings.Image = Global.TalriRen.My.Resources.Resources.SettingsR
        Main.TSSettings.ImageScaling = ToolStripItemImageScaling.None
        Main.TSSettings.ImageTransparentColor = System.Drawing.Color.Red
        Main.TSSettings.Name = "TSSettings"
        Main.TSSettings.Size = New System.Drawing.Size(80, 67)
        Main.TSSettings.Text = "ToolStripButton8"
        Main.TSSettings.ToolTipText = "Change Settings"
        '
        'TSAbout
        '
        Main.TSAbout.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Main.TSAbout.Image = Global.TalriRen.My.Resources.Resources.AboutR
        Main.TSAbout.ImageScaling = ToolStripItemImageScaling.None
        Main.TSAbout.ImageTransparentColor = System.Drawing.Color.Red
        Main.TSAbout.Name = "TSAbout"
        Main.TSAbout.Size = New System.Drawing.Size(80, 67)
        Main.TSAbout.Text = "ToolStripButton7"
        Main.TSAbout.ToolTipText = "About"
        '
        'PictureBox4
        '
        Main.PictureBox4.BackColor = System.Drawing.Color.Transparent
        ' PictureBox4 spans x 857–1039 and y 3–68, inside the toolbar band and left of the
        ' full-screen button at 1052–1139.
        Main.PictureBox4.Location = New System.Drawing.Point(857, 3)
        Main.PictureBox4.Name = "PictureBox4"
        Main.PictureBox4.Size = New System.Drawing.Size(182, 65)
        ' StretchImage fills the 182×65 box without keeping the image's aspect ratio.
        Main.PictureBox4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Main.PictureBox4.TabIndex = 101
        ' TabStop False keeps the picture out of the Tab key order even though it is given a
        ' TabIndex.
        Main.PictureBox4.TabStop = False
        '
        'Full Screen button
        Main.ButFullScreen.Location = New Point(1052, 6)
        ' ButFullScreen is only moved and sized here; its image, text and font are left as they
        ' are. At x 1052 with width 87 it ends at 1139, which is 7 px inside the strip's 1146 px
        ' width.
        Main.ButFullScreen.Size = New System.Drawing.Size(87, 57)

        'Top Panel and Table
        Main.CustomPanel1.Location = New Point(-2, 70)
        ' Starting at y 70 puts the panel directly below the 70 px toolbar, and x −2 pushes its
        ' two leftmost pixels past the parent's edge. At 1200×900 the panel is larger than the
        ' 1152×864 screen, so it extends past the screen on the right and at the bottom.
        Main.CustomPanel1.Size = New System.Drawing.Size(1200, 900)

        'Table Lines
        'Horizontal
        Main.PictureBox45.Location = New Point(1028, 597)
        ' Each line is an 11 px high box. The boxes of one row share a y and overlap end to end to
        ' form one unbroken band. At y 11, for example, the spans 8–250, 196–381, 323–565,
        ' 480–722, 511–696, 640–882, 668–853, 769–1011, 993–1235 and 1028–1270 leave no gap from x
        ' 8 onward. Moving two neighbouring boxes further apart than their overlap would split the
        ' band.
        Main.PictureBox45.Size = New Size(242, 11)
        Main.PictureBox46.Location = New Point(993, 597)
        Main.PictureBox46.Size = New Size(242, 11)

        ' The four bands sit at y 11, 208, 403 and 597. These match the gaps of the 107×160
        ' picture grid set further down: above row A (which starts at 35), between rows A and B
        ' (195–231), between rows B and C (391–425), and below row C (which ends at 585).
        Main.PictureBox43.Location = New Point(1029, 403)
        Main.PictureBox43.Size = New Size(242, 11)
        Main.PictureBox44.Location = New Point(994, 403)
        Main.PictureBox44.Size = New Size(242, 11)

        Main.PictureBox41.Location = New Point(1030, 208)
        Main.PictureBox41.Size = New Size(242, 11)
        Main.PictureBox42.Location = New Point(995, 208)
        Main.PictureBox42.Size = New Size(242, 11)

        Main.PictureBox40.Location = New Point(1028, 11)
        Main.PictureBox40.Size = New Size(242, 11)
        Main.PictureBox39.Location = New Point(993, 11)
        Main.PictureBox39.Size = New Size(242, 11)

        'Vertical
        Main.PictureBox38.Location = New Point(771, 597)
        Main.PictureBox38.Size = New Size(242, 11)

        Main.PictureBox37.Location = New Point(770, 403)
        Main.PictureBox37.Size = New Size(242, 11)


        Main.PictureBox36.Location = New Point(771, 208)
        Main.PictureBox36.Size = New Size(242, 11)

        Main.PictureBox35.Location = New Point(769, 11)
        Main.PictureBox35.Size = New Size(242, 11)

        'Cast
        Main.LblCast3.Font = New Font("Tahoma", 14.25!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        ' The three cast labels step down by 29 or 30 px (644, 673, 703). Each is 23 px high,
        ' which holds the 14.25 pt font, since 14.25 pt is 19 px at 96 DPI.
        Main.LblCast3.Location = New Point(372, 703)
        Main.LblCast3.Size = New Size(64, 23)

        Main.LblCast2.Font = New Font("Tahoma", 14.25!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Main.LblCast2.Location = New Point(372, 673)
        Main.LblCast2.Size = New Size(64, 23)

        Main.LblCast1.Font = New Font("Tahoma", 14.25!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Main.LblCast1.Location = New Point(372, 644)
        Main.LblCast1.Size = New Size(64, 23)

        'Cast pictures
        Main.PicCast3.Location = New Point(670, 645)
        ' PicCast1, PicCast2 and PicCast3 start at x 486, 579 and 670 with widths 79, 78 and 80,
        ' leaving gaps of 14 and 13 px. All three share y 645 and height 107, so they end at y
        ' 752.
        Main.PicCast3.Size = New Size(80, 107)

        Main.PicCast2.Location = New Point(579, 645)
        Main.PicCast2.Size = New Size(78, 107)

        Main.PicCast1.Location = New Point(486, 645)
        Main.PicCast1.Size = New Size(79, 107)


        'Vertical Table Lines(Horizontal pipes)
        Main.PictureBox28.Location = New Point(642, 597)
        ' These bands interleave 185 px boxes between 242 px ones. At y 597, PictureBox30 at x 724
        ' takes the place of the box at 668–670 used in the other rows. Since 482 + 242 = 724, it
        ' starts exactly where PictureBox29 ends.
        Main.PictureBox28.Size = New Size(242, 11)

        Main.PictureBox29.Location = New Point(482, 597)
        Main.PictureBox29.Size = New Size(242, 11)

        Main.PictureBox30.Location = New Point(724, 597)
        Main.PictureBox30.Size = New Size(185, 11)

        Main.PictureBox31.Location = New Point(325, 597)
        Main.PictureBox31.Size = New Size(242, 11)

        Main.PictureBox32.Location = New Point(513, 597)
        Main.PictureBox32.Size = New Size(185, 11)

        Main.PictureBox33.Location = New Point(10, 597)
        Main.PictureBox33.Size = New Size(242, 11)

        Main.PictureBox34.Location = New Point(198, 597)
        Main.PictureBox34.Size = New Size(185, 11)


        Main.PictureBox21.Location = New Point(641, 403)
        Main.PictureBox21.Size = New Size(242, 11)

        Main.PictureBox22.Location = New Point(481, 403)
        Main.PictureBox22.Size = New Size(242, 11)

        Main.PictureBox23.Location = New Point(669, 403)
        Main.PictureBox23.Size = New Size(185, 11)

        Main.PictureBox24.Location = New Point(324, 403)
        Main.PictureBox24.Size = New Size(242, 11)

        Main.PictureBox25.Location = New Point(512, 403)
        Main.PictureBox25.Size = New Size(185, 11)

        Main.PictureBox26.Location = New Point(9, 403)
        Main.PictureBox26.Size = New Size(242, 11)

        Main.PictureBox27.Location = New Point(197, 403)
        Main.PictureBox27.Size = New Size(185, 11)


        Main.PictureBox14.Location = New Point(642, 208)
        Main.PictureBox14.Size = New Size(242, 11)

        Main.PictureBox15.Location = New Point(482, 208)
        Main.PictureBox15.Size = New Size(242, 11)

        Main.PictureBox16.Location = New Point(670, 208)
        Main.PictureBox16.Size = New Size(185, 11)

        Main.PictureBox17.Location = New Point(325, 208)
        Main.PictureBox17.Size = New Size(242, 11)

        Main.PictureBox18.Location = New Point(513, 208)
        Main.PictureBox18.Size = New Size(185, 11)

        Main.PictureBox19.Location = New Point(10, 208)
        Main.PictureBox19.Size = New Size(242, 11)

        Main.PictureBox20.Location = New Point(198, 208)
        Main.PictureBox20.Size = New Size(185, 11)


        Main.PictureBox13.Location = New Point(640, 11)
        ' The x values of matching boxes drift by one pixel from row to row (640, 641, 642), so
        ' the bands line up with each other only to within a pixel.
        Main.PictureBox13.Size = New Size(242, 11)

        Main.PictureBox11.Location = New Point(480, 11)
        Main.PictureBox11.Size = New Size(242, 11)

        Main.PictureBox12.Location = New Point(668, 11)
        Main.PictureBox12.Size = New Size(185, 11)

        Main.PictureBox9.Location = New Point(323, 11)
        Main.PictureBox9.Size = New Size(242, 11)

        Main.PictureBox10.Location = New Point(511, 11)
        Main.PictureBox10.Size = New Size(185, 11)

        Main.PictureBox7.Location = New Point(8, 11)
        Main.PictureBox7.Size = New Size(242, 11)

        Main.PictureBox8.Location = New Point(196, 11)
        Main.PictureBox8.Size = New Size(185, 11)


        'Stars Pic10
        Main.Pic10Star.Location = New Point(300, 644)
        ' Ten 32×32 stars touch edge to edge at x = 12 + 32 × (n − 1). For example, Pic7Star
        ' is at 12 + 6 × 32 = 204 and Pic10Star ends at 332. Each statement sets an absolute
        ' position, so their order here does not matter.
        Main.Pic10Star.Size = New Size(32, 32)

        Main.Pic1Star.Location = New Point(12, 644)
        Main.Pic1Star.Size = New Size(32, 32)

        Main.Pic7Star.Location = New Point(204, 644)
        Main.Pic7Star.Size = New Size(32, 32)

        Main.Pic9Star.Location = New Point(268, 644)
        Main.Pic9Star.Size = New Size(32, 32)

        Main.Pic8Star.Location = New Point(236, 644)
        Main.Pic8Star.Size = New Size(32, 32)

        Main.Pic6Star.Location = New Point(172, 644)
        Main.Pic6Star.Size = New Size(32, 32)

        Main.Pic5Star.Location = New Point(140, 644)
        Main.Pic5Star.Size = New Size(32, 32)

        Main.Pic4Star.Location = New Point(108, 644)
        Main.Pic4Star.Size = New Size(32, 32)

        Main.Pic3Star.Location = New Point(76, 644)
        Main.Pic3Star.Size = New Size(32, 32)

        Main.Pic2Star.Location = New Point(44, 644)
        Main.Pic2Star.Size = New Size(32, 32)


        'Film Name Lable 
        Main.LblFilmName.Font = New Font("Verdana", 18.0!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        ' LblFilmName spans x 14–548 and y 611–641, ending 3 px above the 32×32 star row at y 644.
        ' Verdana 18 pt is 24 px at 96 DPI, which fits its 30 px height.
        Main.LblFilmName.Location = New Point(14, 611)
        Main.LblFilmName.Size = New Size(534, 30)


        'Vertical Panels
        Main.CPic10.Location = New Point(1035, 425)
        ' The 30 pictures form three rows of ten 107×160 boxes: the letter names the row (A at y
        ' 35, B at 231, C at 425) and the number names the column. Column x values run 12 or 13,
        ' 125, 239, 353, 467, 580, 695, 809, 922 and 1035. These are steps of 112 to 115 px,
        ' leaving 5 to 8 px between neighbours, and the last column ends at 1142. The statements
        ' are not in grid order, but each sets an absolute position.
        Main.CPic10.Size = New Size(107, 160)

        Main.CPic9.Location = New Point(922, 425)
        Main.CPic9.Size = New Size(107, 160)

        Main.APic10.Location = New Point(1035, 35)
        Main.APic10.Size = New Size(107, 160)

        Main.BPic10.Location = New Point(1035, 231)
        Main.BPic10.Size = New Size(107, 160)

        Main.BPic9.Location = New Point(922, 231)
        Main.BPic9.Size = New Size(107, 160)

        Main.APic9.Location = New Point(922, 35)
        Main.APic9.Size = New Size(107, 160)

        Main.CPic8.Location = New Point(809, 425)
        Main.CPic8.Size = New Size(107, 160)

        Main.CPic6.Location = New Point(580, 425)
        Main.CPic6.Size = New Size(107, 160)

        Main.CPic5.Location = New Point(467, 425)
        Main.CPic5.Size = New Size(107, 160)

        Main.CPic7.Location = New Point(695, 425)
        Main.CPic7.Size = New Size(107, 160)

        Main.CPic4.Location = New Point(353, 425)
        Main.CPic4.Size = New Size(107, 160)

        Main.CPic2.Location = New Point(125, 425)
        Main.CPic2.Size = New Size(107, 160)

        Main.CPic1.Location = New Point(13, 425)
        Main.CPic1.Size = New Size(107, 160)

        Main.CPic3.Location = New Point(239, 425)
        Main.CPic3.Size = New Size(107, 160)


        Main.BPic8.Location = New Point(809, 231)
        Main.BPic8.Size = New Size(107, 160)

        Main.BPic6.Location = New Point(580, 231)
        Main.BPic6.Size = New Size(107, 160)

        Main.BPic5.Location = New Point(467, 231)
        Main.BPic5.Size = New Size(107, 160)

        Main.BPic7.Location = New Point(695, 231)
        Main.BPic7.Size = New Size(107, 160)

        Main.BPic4.Location = New Point(353, 231)
        Main.BPic4.Size = New Size(107, 160)

        Main.BPic2.Location = New Point(125, 231)
        Main.BPic2.Size = New Size(107, 160)

        Main.BPic1.Location = New Point(13, 231)
        Main.BPic1.Size = New Size(107, 160)

        Main.BPic3.Location = New Point(239, 231)
        Main.BPic3.Size = New Size(107, 160)


        Main.APic8.Location = New Point(809, 35)
        Main.APic8.Size = New Size(107, 160)

        Main.APic6.Location = New Point(580, 35)
        Main.APic6.Size = New Size(107, 160)

        Main.APic5.Location = New Point(467, 35)
        Main.APic5.Size = New Size(107, 160)

        Main.APic7.Location = New Point(695, 35)
        Main.APic7.Size = New Size(107, 160)

        Main.APic4.Location = New Point(353, 35)
        Main.APic4.Size = New Size(107, 160)

        Main.APic2.Location = New Point(125, 35)
        Main.APic2.Size = New Size(107, 160)

        'Buttons
        Main.ButNext.Font = New Font("Tahoma", 12.0!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        ' Bottom-right buttons: ButPrev spans 950–1038 and ButNext 1051–1139 at y 726–759.
        ' ButSoundtrack (908–1045) and ButVisual (1051–1142) sit one row higher at y 676–705.
        Main.ButNext.Location = New Point(1051, 726)
        Main.ButNext.Size = New Size(88, 33)

        ' This Font call omits the unit and character set, so it uses points and the default
        ' GDI character set rather than the explicit 0 passed for ButNext.
        Main.ButPrev.Font = New Font("Tahoma", 12.0!, FontStyle.Bold)
        Main.ButPrev.Location = New Point(950, 726)
        Main.ButPrev.Size = New Size(88, 33)


        Main.APic1.Location = New Point(12, 35)
        ' APic1 is at x 12 while BPic1 and CPic1 are at 13, so the first column of row A sits one
        ' pixel further left than the rows below it.
        Main.APic1.Size = New Size(107, 160)

        Main.APic3.Location = New Point(239, 35)
        Main.APic3.Size = New Size(107, 160)

        'Main Panel
        Main.MainPanel.Font = New Font("Microsoft Sans Serif", 12.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        ' MainPanel has the same top y of 70 and the same 1200×900 size as CustomPanel1 but starts
        ' one pixel further right (x −1 against −2), so the two panels cover almost the same area.
        ' Which one is seen depends on their z-order and visibility, neither of which this method
        ' sets.
        Main.MainPanel.Location = New Point(-1, 70)
        Main.MainPanel.Size = New Size(1200, 900)

        'Plot
        Main.TxtPlot.Font = New Font("Tahoma", 14.25!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        ' TxtPlot ends at x 1144 and y 219, just above the year labels at y 221.
        Main.TxtPlot.Location = New Point(720, 26)
        Main.TxtPlot.Size = New Size(424, 193)

        'Year
        Main.LblYear.Font = New Font("Tahoma", 12.0!, FontStyle.Bold, GraphicsUnit.Point, CType(177, Byte))
        ' Label1 spans 988–1041 and LblYear starts at 1035, so the caption and its value overlap
        ' by 6 px. The same caption-then-value pattern recurs with Label6 and LblTime (983–1039,
        ' then 1038) and with LblGenreCaption and LblGenre (716–781, then 778).
        Main.LblYear.Location = New Point(1035, 221)
        Main.LblYear.Size = New Size(49, 19)
        ' The last Font argument is the GDI character set, given as a byte. The film name, the
        ' cast labels LblCast1 to LblCast3, the rating numbers, the buttons, the plot, the tree
        ' and the text boxes pass 0, while the other labels pass 177. Copying a Font line to
        ' another control also copies that value.
        Main.Label1.Font = New Font("Arial", 12.0!, FontStyle.Bold, GraphicsUnit.Point, CType(177, Byte))
        Main.Label1.Location = New Point(988, 222)
        Main.Label1.Size = New Size(53, 19)


        Main.PictureBox3.Location = New Point(670, 427)
        ' PictureBox3 spans x 670–710 and PictureBox1 spans 372–410, both at y 427–630, so
        ' together they frame the media slot at x 410–670 on its right and left.
        Main.PictureBox3.Size = New Size(40, 203)

        'Soundtrack Button
        Main.ButSoundtrack.Font = New Font("Tahoma", 12.0!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        Main.ButSoundtrack.Location = New Point(908, 676)
        Main.ButSoundtrack.Size = New Size(137, 29)

        'Visual Button
        Main.ButVisual.Font = New Font("Tahoma", 12.0!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        Main.ButVisual.Location = New Point(1051, 676)
        Main.ButVisual.Size = New Size(91, 29)

        'Search Button
        Main.ButSearch.Font = New Font("Tahoma", 12.0!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        ' The left column is laid out here. ButSearch spans x 3–103 and CmbGenre 106–367 on
        ' top. FilmView spans x 3–367 and y 38–670 below them. All end before the centre
        ' column at 372.
        Main.ButSearch.Location = New Point(3, 5)
        Main.ButSearch.Size = New Size(100, 31)

        'Filler Panel
        Main.PicFiller.Location = New Point(410, 427)
        ' PicFiller, PicTrailer, WMP and Web all start at 410,427 with height 203. PicFiller is
        ' 261 wide and the other three are 260, so all four stack in one slot. Which one is seen
        ' depends on their visibility and z-order, neither of which this method sets.
        Main.PicFiller.Size = New Size(261, 203)

        'Gap between Table and Pic
        Main.PictureBox6.Location = New Point(372, 0)
        ' PictureBox6 (y 0–26) and PictureBox5 (y 399–427) are 338 px wide, matching the centre
        ' column at x 372–710. PicFilm (y 32–365) and LblBoxOffice (y 368–396) are placed between
        ' them.
        Main.PictureBox6.Size = New Size(338, 26)
        Main.PictureBox5.Location = New Point(372, 399)
        Main.PictureBox5.Size = New Size(338, 28)

        Main.LblParental.Font = New Font("Arial", 12.0!, FontStyle.Bold, GraphicsUnit.Point, CType(177, Byte))
        Main.LblParental.Location = New Point(75, 726)
        ' LblParental spans x 75–1014 and y 726–762. Its 12 pt bold font is 16 px per line at 96
        ' DPI.
        Main.LblParental.Size = New Size(939, 36)

        ' The critics and users ratings are 18 pt numbers, 24 px at 96 DPI, in 35 px high
        ' labels at y 670. Their captions sit just below at y 702.
        Main.LblUsersRating.Font = New Font("Verdana", 18.0!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        Main.LblUsersRating.Location = New Point(658, 670)
        Main.LblUsersRating.Size = New Size(60, 35)

        Main.LblUsers.Font = New Font("Arial", 14.25!, FontStyle.Bold, GraphicsUnit.Point, CType(177, Byte))
        Main.LblUsers.Location = New Point(657, 702)
        Main.LblUsers.Size = New Size(64, 22)

        Main.LblCriticsRating.Font = New Font("Verdana", 18.0!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        ' LblCriticsRating (593–656) and LblUsersRating (658–718) sit side by side with a 2 px
        ' gap. Their captions, LblCritics (587–657) and LblUsers (657–721), are slightly wider and
        ' meet at x 657.
        Main.LblCriticsRating.Location = New Point(593, 670)
        Main.LblCriticsRating.Size = New Size(63, 35)

        Main.LblCritics.Font = New Font("Arial", 14.25!, FontStyle.Bold, GraphicsUnit.Point, CType(177, Byte))
        Main.LblCritics.Location = New Point(587, 702)
        Main.LblCritics.Size = New Size(70, 22)

        Main.LblBoxOffice.Font = New Font("Tahoma", 12.0!, FontStyle.Bold, GraphicsUnit.Point, CType(177, Byte))
        Main.LblBoxOffice.Location = New Point(372, 368)
        Main.LblBoxOffice.Size = New Size(338, 28)

        Main.LblGenre.Font = New Font("Tahoma", 12.0!, FontStyle.Bold, GraphicsUnit.Point, CType(177, Byte))
        Main.LblGenre.Location = New Point(778, 6)
        ' A zero width shows no text unless the label resizes itself from its text. The same
        ' holds for the other zero-width labels here.
        Main.LblGenre.Size = New Size(0, 19)

        Main.LblTime.Font = New Font("Tahoma", 12.0!, FontStyle.Bold, GraphicsUnit.Point, CType(177, Byte))
        Main.LblTime.Location = New Point(1038, 6)
        Main.LblTime.Size = New Size(0, 19)

        Main.Label6.Font = New Font("Arial", 12.0!, FontStyle.Bold, GraphicsUnit.Point, CType(177, Byte))
        Main.Label6.Location = New Point(983, 7)
        Main.Label6.Size = New Size(56, 19)

        'Film Detail Panel
        Main.Panel2.Font = New Font("Tahoma", 12.0!, FontStyle.Bold, GraphicsUnit.Point, CType(177, Byte))
        Main.Panel2.Location = New Point(722, 315)
        ' Panel2 spans x 722–1142 and y 315–443, and Label2 follows at y 451 with Panel1 at 473.
        ' Panel2's own 12 pt bold Tahoma is inherited by any child control that sets no font of
        ' its own.
        Main.Panel2.Size = New Size(420, 128)

        Main.Label5.Font = New Font("Arial", 12.0!, FontStyle.Bold, GraphicsUnit.Point, CType(177, Byte))
        ' The negative x places 3 px of Label5 left of its parent's edge, where they are clipped.
        ' Label5 ends at 77 and LblDirector starts at 74, and Label4 ends at 54 with LblCast
        ' starting at 52, so each caption slightly overlaps its zero-width value label.
        Main.Label5.Location = New Point(-3, 4)
        Main.Label5.Size = New Size(80, 19)

        Main.LblDirector.Font = New Font("Tahoma", 12.0!, FontStyle.Bold, GraphicsUnit.Point, CType(177, Byte))
        Main.LblDirector.Location = New Point(74, 3)
        Main.LblDirector.Size = New Size(0, 19)

        Main.PicCountry.Location = New Point(345, 23)
        ' PicCountry (x 345–408, y 23–59) sits below LblCountry (x 336–417, y 2–21) and ends 2 px
        ' after LblCountry's bottom edge.
        Main.PicCountry.Size = New Size(63, 36)

        Main.LblCountry.Font = New Font("Arial", 12.0!, FontStyle.Bold, GraphicsUnit.Point, CType(177, Byte))
        Main.LblCountry.Location = New Point(336, 2)
        Main.LblCountry.Size = New Size(81, 19)

        Main.LblCast.Font = New Font("Tahoma", 12.0!, FontStyle.Bold, GraphicsUnit.Point, CType(177, Byte))
        Main.LblCast.Location = New Point(52, 49)
        Main.LblCast.Size = New Size(0, 19)

        Main.Label4.Font = New Font("Arial", 12.0!, FontStyle.Bold, GraphicsUnit.Point, CType(177, Byte))
        Main.Label4.Location = New Point(0, 52)
        Main.Label4.Size = New Size(54, 19)

        'Trailer
        Main.PicTrailer.Location = New Point(410, 427)
        Main.PicTrailer.Size = New Size(260, 203)

        'Stars Pic1&Pic10
        Main.PicStar10.Location = New Point(671, 633)
        ' PicStar1 to PicStar10 sit at x = 383 + 32 × (n − 1), each 32×37 at y 633. PicStar10 is
        ' at 383 + 9 × 32 = 671 and ends at 703. These boxes are 5 px taller than the 32×32
        ' Pic1Star row.
        Main.PicStar10.Size = New Size(32, 37)

        Main.PicStar1.Location = New Point(383, 633)
        Main.PicStar1.Size = New Size(32, 37)

        'Media Player (WMP)
        Main.WMP.Location = New Point(410, 427)
        Main.WMP.Size = New Size(260, 203)

        'Web browser
        Main.Web.Location = New Point(410, 427)
        Main.Web.Size = New Size(260, 203)

        'Vertical pipe
        Main.PictureBox1.Location = New Point(372, 427)
        Main.PictureBox1.Size = New Size(38, 203)

        'Film Pic
        Main.PicFilm.Location = New Point(396, 32)
        ' PicFilm is 288 px wide inside the 338 px centre column, leaving 24 px on the left (372
        ' to 396) and 26 px on the right (684 to 710).
        Main.PicFilm.Size = New Size(288, 333)

        'Table and Pic holder
        Main.PictureBox2.Location = New Point(372, 0)
        ' PictureBox2 covers x 372–710 and y 0–424, the same area in which PictureBox6, PicFilm,
        ' LblBoxOffice and the top of PictureBox5 are placed.
        Main.PictureBox2.Size = New Size(338, 424)

        'Genre Combo Box
        Main.CmbGenre.Font = New Font("Aharoni", 12.0!, FontStyle.Bold, GraphicsUnit.Point, CType(177, Byte))
        ' If the Aharoni face is not installed, the Font constructor falls back to a default
        ' family instead of failing, so the combo box still draws, but with a different look.
        Main.CmbGenre.Location = New Point(106, 9)
        Main.CmbGenre.Size = New Size(261, 24)

        'User ratings and User comments
        Main.Label2.Font = New Font("Arial", 12.0!, FontStyle.Bold, GraphicsUnit.Point, CType(177, Byte))
        Main.Label2.Location = New Point(716, 451)
        Main.Label2.Size = New Size(121, 19)

        ' Panel1 is 420×197 at 721,473, just below Label2 (y 451–470). Its content must fit
        ' within 420 px.
        Main.Panel1.Location = New Point(721, 473)
        Main.Panel1.Size = New Size(420, 197)

        'User ratings Panels and text boxes
        Main.TxtRec5.Font = New Font("Microsoft Sans Serif", 12.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        ' Five picture-and-text pairs sit at x 4, 87, 170, 253 and 336. This is a step of 83 px
        ' with 78 px widths, so neighbours are 5 px apart. Each picture spans y 3–131 and its text
        ' box y 137–190. The last pair ends at 336 + 78 = 414.
        Main.TxtRec5.Location = New Point(336, 137)
        Main.TxtRec5.Size = New Size(78, 53)
        Main.PicRec5.Location = New Point(336, 3)
        Main.PicRec5.Size = New Size(78, 128)

        Main.TxtRec4.Font = New Font("Microsoft Sans Serif", 12.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Main.TxtRec4.Location = New Point(253, 137)
        Main.TxtRec4.Size = New Size(78, 53)
        Main.TxtRec3.Font = New Font("Microsoft Sans Serif", 12.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Main.TxtRec3.Location = New Point(170, 137)
        Main.TxtRec3.Size = New Size(78, 53)

        Main.TxtRec2.Font = New Font("Microsoft Sans Serif", 12.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Main.TxtRec2.Location = New Point(87, 137)
        Main.TxtRec2.Size = New Size(78, 53)

        Main.TxtRec1.Font = New Font("Microsoft Sans Serif", 12.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Main.TxtRec1.Location = New Point(4, 137)
        Main.TxtRec1.Size = New Size(78, 53)

        Main.PicRec4.Location = New Point(253, 3)
        Main.PicRec4.Size = New Size(78, 128)

        Main.PicRec3.Location = New Point(170, 3)
        Main.PicRec3.Size = New Size(78, 128)

        Main.PicRec2.Location = New Point(87, 3)
        Main.PicRec2.Size = New Size(78, 128)

        Main.PicRec1.Location = New Point(4, 3)
        Main.PicRec1.Size = New Size(78, 128)

        Main.LblUsrCom.Font = New Font("Tahoma", 14.25!, FontStyle.Bold, GraphicsUnit.Point, CType(177, Byte))
        Main.LblUsrCom.Location = New Point(717, 240)
        Main.LblUsrCom.Size = New Size(0, 23)

        Main.LblUserComments.Font = New Font("Arial", 12.0!, FontStyle.Bold, GraphicsUnit.Point, CType(177, Byte))
        ' LblUserComments spans y 222–241, and LblUsrCom starts at 240 directly below it, so the
        ' caption sits over its value text.
        Main.LblUserComments.Location = New Point(717, 222)
        Main.LblUserComments.Size = New Size(142, 19)

        Main.LblGenreCaption.Font = New Font("Arial", 12.0!, FontStyle.Bold, GraphicsUnit.Point, CType(177, Byte))
        Main.LblGenreCaption.Location = New Point(716, 7)
        Main.LblGenreCaption.Size = New Size(65, 19)

        'Film and total watched lable 
        Main.LblTotal.Font = New Font("Microsoft Sans Serif", 14.25!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        Main.LblTotal.Location = New Point(5, 674)
        ' LblTotal sits at 5,674, which is 4 px below the bottom of FilmView at y 670.
        Main.LblTotal.Size = New Size(0, 24)

        'TreeView
        Main.FilmView.Font = New Font("Arial", 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Main.FilmView.Location = New Point(3, 38)
        ' At 9 pt, which is 12 px at 96 DPI, FilmView uses the smallest font in this method, so
        ' more tree rows fit in its 632 px height.
        Main.FilmView.Size = New Size(364, 632)

        'Stars 
        Main.PicStar7.Location = New Point(575, 633)
        Main.PicStar7.Size = New Size(32, 37)

        Main.PicStar9.Location = New Point(639, 633)
        Main.PicStar9.Size = New Size(32, 37)

        Main.PicStar8.Location = New Point(607, 633)
        Main.PicStar8.Size = New Size(32, 37)

        Main.PicStar6.Location = New Point(543, 633)
        Main.PicStar6.Size = New Size(32, 37)

        Main.PicStar5.Location = New Point(511, 633)
        Main.PicStar5.Size = New Size(32, 37)

        Main.PicStar4.Location = New Point(479, 633)
        Main.PicStar4.Size = New Size(32, 37)

        Main.PicStar3.Location = New Point(447, 633)
        Main.PicStar3.Size = New Size(32, 37)

        Main.PicStar2.Location = New Point(415, 633)
        Main.PicStar2.Size = New Size(32, 37)

        Main.Label3.Font = New Font("Tahoma", 18.0!, FontStyle.Bold, GraphicsUnit.Point, CType(177, Byte))
        ' Label3 (x 376–483) and LblRating (from 481) follow the caption-then-value pattern at y
        ' 671, one pixel below the y 670 of the critics and users ratings.
        Main.Label3.Location = New Point(376, 671)
        Main.Label3.Size = New Size(107, 29)

        Main.LblRating.Font = New Font("Tahoma", 18.0!, FontStyle.Bold, GraphicsUnit.Point, CType(177, Byte))
        Main.LblRating.Location = New Point(481, 671)
        Main.LblRating.Size = New Size(0, 29)

    End Sub
End Class
