''' <summary>
''' Applies one fixed pixel layout to the form referenced as Main: it sets toolbar button images and
''' sizes, positions and sizes the logo and full-screen button, and then sets absolute bounds and
''' fonts on the controls of the film browser. LoadResuloution is the only member and holds no state
''' of its own. It creates no controls; each control it touches must already exist on Main. Order
''' matters in only two places: CustomPanel1 copies MainPanel's location after that location is set,
''' and the logo's red pixels are made transparent only after its image is loaded. Coordinates reach
''' about 1929 wide and 1188 tall, since the main panel starts at y 88 and is 1100 high.
''' </summary>
Public Class MainFormLayout3

    ''' <summary>
    ''' Works by direct assignment only and returns nothing. Every call builds new Font objects and
    ''' fetches images from My.Resources again, so calling it more than once reapplies the same
    ''' bounds with fresh objects.
    ''' </summary>
    Public Sub LoadResuloution()
        ' Each statement acts on whatever object Main refers to when the call runs, so Main and
        ' all its named controls must already be built before this runs.
        With Main
            ' The strip is 89 pixels tall. Each button below is 86 high, and the two separators
            ' are 89 high to match the strip.
            .ToolStrip1.Location = New Point(0, 0)
            .ToolStrip1.Size = New Size(1926, 89)
            ' With DisplayStyle Image only the picture is drawn, so the Text and TextImageRelation
            ' set below never appear on screen. The user sees ToolTipText on hover.
            .TSFind.DisplayStyle = ToolStripItemDisplayStyle.Image
            .TSFind.Image = My.Resources.FindRLarge
            ' None draws the large resource images at their own pixel size instead of shrinking
            ' them to the strip's ImageScalingSize. The 86-pixel button height leaves room for
            ' them.
            .TSFind.ImageScaling = ToolStripItemImageScaling.None
            ' Red pixels in each toolbar image are drawn see-through. Every button here uses the
            ' same key, so any red meant to show in these images would vanish too.
            .TSFind.ImageTransparentColor = Color.Red
            .TSFind.Name = "TSFind"
            .TSFind.Size = New Size(115, 86)
            ' This placeholder text is not drawn because the display style is Image only.
            .TSFind.Text = "ToolStripButton1"
            .TSFind.TextImageRelation = TextImageRelation.ImageAboveText
            .TSFind.ToolTipText = "Find Film Info"

            .TSReport.DisplayStyle = ToolStripItemDisplayStyle.Image
            .TSReport.Image = My.Resources.ReportRLarge
            .TSReport.ImageScaling = ToolStripItemImageScaling.None
            .TSReport.ImageTransparentColor = Color.Red
            .TSReport.Name = "TSReport"
            .TSReport.Size = New Size(115, 86)
            .TSReport.Text = "ToolStripButton2"
            .TSReport.TextImageRelation = TextImageRelation.ImageAboveText
            .TSReport.ToolTipText = "Create Report"

            .TSTrailer.DisplayStyle = ToolStripItemDisplayStyle.Image
            .TSTrailer.Image = My.Resources.TrailerRLarge
            .TSTrailer.ImageScaling = ToolStripItemImageScaling.None
            .TSTrailer.ImageTransparentColor = Color.Red
            .TSTrailer.Name = "TSTrailer"
            .TSTrailer.Size = New Size(118, 86)
            .TSTrailer.Text = "ToolStripButton3"
            .TSTrailer.TextImageRelation = TextImageRelation.ImageAboveText
            .TSTrailer.ToolTipText = "View Trailers"

            ' TSPlayFilm gets a tooltip but no Text here, so it keeps whatever Text it already
            ' had.
            .TSPlayFilm.DisplayStyle = ToolStripItemDisplayStyle.Image
            .TSPlayFilm.Image = My.Resources.PlayFilmRLarge
            .TSPlayFilm.ImageScaling = ToolStripItemImageScaling.None
            .TSPlayFilm.ImageTransparentColor = Color.Red
            .TSPlayFilm.Name = "TSPlayFilm"
            .TSPlayFilm.Size = New Size(115, 86)
            .TSPlayFilm.ToolTipText = "Play Selected Film"

            ' Separators split the strip into three groups: find/report/trailer/play, then the
            ' three view filters, then top/settings/about.
            .ToolStripSeparator2.Name = "ToolStripSeparator2"
            .ToolStripSeparator2.Size = New Size(6, 89)

            .TSViewAll.DisplayStyle = ToolStripItemDisplayStyle.Image
            .TSViewAll.Image = My.Resources.ViewAllRLarge
            .TSViewAll.ImageScaling = ToolStripItemImageScaling.None
            .TSViewAll.ImageTransparentColor = Color.Red
            .TSViewAll.Name = "TSViewAll"
            .TSViewAll.Size = New Size(118, 86)
            .TSViewAll.Text = "ToolStripButton4"
            .TSViewAll.ToolTipText = "View All films"

            .TSFavourites.DisplayStyle = ToolStripItemDisplayStyle.Image
            .TSFavourites.Image = My.Resources.FavouritesRLarge
            .TSFavourites.ImageScaling = ToolStripItemImageScaling.None
            .TSFavourites.ImageTransparentColor = Color.Red
            .TSFavourites.Name = "TSFavourites"
            .TSFavourites.Size = New Size(118, 86)
            .TSFavourites.Text = "ToolStripButton5"
            .TSFavourites.ToolTipText = "View Favourits Films"

            .TSViewed.DisplayStyle = ToolStripItemDisplayStyle.Image
            .TSViewed.Image = My.Resources.ViewedRLarge
            .TSViewed.ImageScaling = ToolStripItemImageScaling.None
            .TSViewed.ImageTransparentColor = Color.Red
            .TSViewed.Name = "TSViewed"
            .TSViewed.Size = New Size(118, 86)
            .TSViewed.Text = "ToolStripButton6"
            .TSViewed.ToolTipText = "View Viewed Films"

            .ToolStripSeparator3.Name = "ToolStripSeparator3"
            .ToolStripSeparator3.Size = New Size(6, 89)

            ' TSTop gets neither Text nor ToolTipText in this method, so both keep their earlier
            ' values.
            .TSTop.DisplayStyle = ToolStripItemDisplayStyle.Image
            .TSTop.Image = My.Resources.Top10RLarge
            .TSTop.ImageScaling = ToolStripItemImageScaling.None
            .TSTop.ImageTransparentColor = Color.Red
            .TSTop.Name = "TSTop"
            .TSTop.Size = New Size(115, 86)

            .TSSettings.DisplayStyle = ToolStripItemDisplayStyle.Image
            .TSSettings.Image = My.Resources.SettingsRLarge
            .TSSettings.ImageScaling = ToolStripItemImageScaling.None
            .TSSettings.ImageTransparentColor = Color.Red
            .TSSettings.Name = "TSSettings"
            .TSSettings.Size = New Size(118, 86)
            .TSSettings.Text = "ToolStripButton8"
            .TSSettings.ToolTipText = "Change Settings"

            .TSAbout.DisplayStyle = ToolStripItemDisplayStyle.Image
            .TSAbout.Image = My.Resources.AboutRLarge
            .TSAbout.ImageScaling = ToolStripItemImageScaling.None
            .TSAbout.ImageTransparentColor = Color.Red
            .TSAbout.Name = "TSAbout"
            .TSAbout.Size = New Size(118, 86)
            .TSAbout.Text = "ToolStripButton7"
            .TSAbout.ToolTipText = "About"

            ' BeginInit and EndInit bracket the property changes so the picture box applies them
            ' as one batch. Each BeginInit must be paired with an EndInit or the control stays in
            ' its initialising state.
            CType(.PictureBox4, ComponentModel.ISupportInitialize).BeginInit()
            .PictureBox4.BackColor = Color.Transparent
            .PictureBox4.Image = My.Resources.TalriRenLarge
            ' The logo spans x 1538 to 1766 (1538 + 228). That leaves a 14-pixel gap before the
            ' full-screen button at x 1780.
            .PictureBox4.Location = New Point(1538, 2)
            .PictureBox4.Size = New Size(228, 82)
            CType(.PictureBox4, ComponentModel.ISupportInitialize).EndInit()

            ' Guards the cast below when no image is loaded. MakeTransparent changes the bitmap in
            ' place, turning red pixels clear, and the altered bitmap is then assigned back to the
            ' box.
            If Not .PictureBox4.Image Is Nothing Then
                Dim aBitmap As Bitmap
                ' CType throws InvalidCastException if the resource image is not a Bitmap, such as
                ' a metafile.
                aBitmap = CType(.PictureBox4.Image, Bitmap)
                aBitmap.MakeTransparent(Color.Red)
                .PictureBox4.Image = aBitmap
            End If

            .ButFullScreen.Image = My.Resources.RestoreLarge
            ' The button ends at x 1907 (1780 + 127), the same right edge as the widest band
            ' strips below.
            .ButFullScreen.Location = New Point(1780, 2)
            .ButFullScreen.Size = New Size(127, 82)

            ' The 12.0! suffix makes the size a Single. Child controls that set no Font of their
            ' own inherit this one, but most controls below set their own.
            .MainPanel.Font = New Font("Microsoft Sans Serif", 12.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
            ' Starts at y 88, which with a height of 1100 puts the bottom edge at y 1188.
            .MainPanel.Location = New Point(0, 88)
            .MainPanel.Size = New Size(1929, 1100)

            ' Copies MainPanel's location, so this must stay after the assignment above or
            ' CustomPanel1 would take the old position.
            .CustomPanel1.Location = .MainPanel.Location
            .CustomPanel1.Size = New Size(1927, 1100)

            ' ****** Start of Customisable Screen Objects *********
            .PictureBox56.Location = New Point(1660, 714)
            ' Four horizontal bands sit at y 714, 480, 245 and 11. Each band is built from
            ' overlapping 17-pixel-high strips that are 242 or 185 wide, so together they read as
            ' one continuous bar.
            .PictureBox56.Size = New Size(242, 17)
            .PictureBox57.Location = New Point(1533, 714)
            .PictureBox57.Size = New Size(242, 17)
            .PictureBox58.Location = New Point(1306, 714)
            .PictureBox58.Size = New Size(242, 17)

            ' The y 480 band ends at 497 (480 + 17), just above the third poster row at y 505.
            .PictureBox53.Location = New Point(1665, 480)
            .PictureBox53.Size = New Size(242, 17)
            .PictureBox54.Location = New Point(1538, 480)
            .PictureBox54.Size = New Size(242, 17)
            .PictureBox55.Location = New Point(1311, 480)
            .PictureBox55.Size = New Size(242, 17)

            ' The y 245 band ends at 262, just above the second poster row at y 268.
            .PictureBox50.Location = New Point(1665, 245)
            .PictureBox50.Size = New Size(242, 17)
            .PictureBox51.Location = New Point(1538, 245)
            .PictureBox51.Size = New Size(242, 17)
            .PictureBox52.Location = New Point(1311, 245)
            .PictureBox52.Size = New Size(242, 17)

            ' The y 11 band ends at 28, just above the first poster row at y 34.
            .PictureBox49.Location = New Point(1665, 11)
            .PictureBox49.Size = New Size(242, 17)
            .PictureBox48.Location = New Point(1538, 11)
            .PictureBox48.Size = New Size(242, 17)
            .PictureBox47.Location = New Point(1311, 11)
            .PictureBox47.Size = New Size(242, 17)

            ' These middle strips bridge the gap between the left group and the right group. For
            ' example, at y 714, PictureBox46 covers 991 to 1233 and PictureBox45 covers 1086 to
            ' 1328.
            .PictureBox45.Location = New Point(1086, 714)
            .PictureBox45.Size = New Size(242, 17)
            .PictureBox46.Location = New Point(991, 714)
            .PictureBox46.Size = New Size(242, 17)

            .PictureBox43.Location = New Point(1088, 480)
            .PictureBox43.Size = New Size(242, 17)
            .PictureBox44.Location = New Point(993, 480)
            .PictureBox44.Size = New Size(242, 17)

            .PictureBox41.Location = New Point(1089, 245)
            .PictureBox41.Size = New Size(242, 17)
            .PictureBox42.Location = New Point(994, 245)
            .PictureBox42.Size = New Size(242, 17)

            .PictureBox40.Location = New Point(1088, 11)
            .PictureBox40.Size = New Size(242, 17)
            .PictureBox39.Location = New Point(993, 11)
            .PictureBox39.Size = New Size(242, 17)

            .PictureBox38.Location = New Point(769, 714)
            .PictureBox38.Size = New Size(242, 17)

            .PictureBox37.Location = New Point(769, 480)
            .PictureBox37.Size = New Size(242, 17)

            .PictureBox36.Location = New Point(770, 245)
            .PictureBox36.Size = New Size(242, 17)

            .PictureBox35.Location = New Point(769, 11)
            .PictureBox35.Size = New Size(242, 17)

            ' The three cast labels stack about 40 pixels apart (787, 827, 868). At 35 pixels
            ' tall, they do not overlap.
            .LblCast3.Font = New Font("Tahoma", 21.75!, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
            .LblCast3.Location = New Point(673, 868)
            .LblCast3.Size = New Size(98, 35)
            .LblCast2.Font = New Font("Tahoma", 21.75!, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
            .LblCast2.Location = New Point(673, 827)
            .LblCast2.Size = New Size(98, 35)
            .LblCast1.Font = New Font("Tahoma", 21.75!, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
            .LblCast1.Location = New Point(673, 787)
            .LblCast1.Size = New Size(98, 35)

            ' Cast photos are 132 wide with gaps of 28 and 32. PicCast1 ends at 909 and PicCast2
            ' starts at 937; PicCast2 ends at 1069 and PicCast3 starts at 1101.
            .PicCast3.Location = New Point(1101, 795)
            .PicCast3.Size = New Size(132, 159)
            .PicCast2.Location = New Point(937, 795)
            .PicCast2.Size = New Size(132, 159)
            .PicCast1.Location = New Point(777, 795)
            .PicCast1.Size = New Size(132, 159)

            ' At y 714, PictureBox30 (722, 185 wide) carries the band to 907, where PictureBox38
            ' at 769 overlaps it and continues.
            .PictureBox28.Location = New Point(640, 714)
            .PictureBox28.Size = New Size(242, 17)
            .PictureBox29.Location = New Point(480, 714)
            .PictureBox29.Size = New Size(242, 17)
            .PictureBox30.Location = New Point(722, 714)
            .PictureBox30.Size = New Size(185, 17)

            .PictureBox31.Location = New Point(323, 714)
            .PictureBox31.Size = New Size(242, 17)
            .PictureBox32.Location = New Point(511, 714)
            .PictureBox32.Size = New Size(185, 17)

            .PictureBox33.Location = New Point(8, 714)
            .PictureBox33.Size = New Size(242, 17)
            .PictureBox34.Location = New Point(196, 714)
            .PictureBox34.Size = New Size(185, 17)

            .PictureBox21.Location = New Point(640, 480)
            .PictureBox21.Size = New Size(242, 17)
            .PictureBox22.Location = New Point(480, 480)
            .PictureBox22.Size = New Size(242, 17)
            .PictureBox23.Location = New Point(668, 480)
            .PictureBox23.Size = New Size(185, 17)

            .PictureBox24.Location = New Point(323, 480)
            .PictureBox24.Size = New Size(242, 17)
            .PictureBox25.Location = New Point(511, 480)
            .PictureBox25.Size = New Size(185, 17)

            .PictureBox26.Location = New Point(8, 480)
            .PictureBox26.Size = New Size(242, 17)
            .PictureBox27.Location = New Point(196, 480)
            .PictureBox27.Size = New Size(185, 17)

            .PictureBox14.Location = New Point(641, 245)
            .PictureBox14.Size = New Size(242, 17)
            .PictureBox15.Location = New Point(481, 245)
            .PictureBox15.Size = New Size(242, 17)
            .PictureBox16.Location = New Point(669, 245)
            .PictureBox16.Size = New Size(185, 17)

            .PictureBox17.Location = New Point(324, 245)
            .PictureBox17.Size = New Size(242, 17)
            .PictureBox18.Location = New Point(512, 245)
            .PictureBox18.Size = New Size(185, 17)

            .PictureBox19.Location = New Point(9, 245)
            .PictureBox19.Size = New Size(242, 17)
            .PictureBox20.Location = New Point(197, 245)
            .PictureBox20.Size = New Size(185, 17)

            .PictureBox13.Location = New Point(640, 11)
            .PictureBox13.Size = New Size(242, 17)
            .PictureBox11.Location = New Point(480, 11)
            .PictureBox11.Size = New Size(242, 17)
            .PictureBox12.Location = New Point(668, 11)
            .PictureBox12.Size = New Size(185, 17)

            .PictureBox9.Location = New Point(323, 11)
            .PictureBox9.Size = New Size(242, 17)
            .PictureBox10.Location = New Point(511, 11)
            .PictureBox10.Size = New Size(185, 17)

            ' Traced left to right at y 11, the pieces cover 8–250, 196–381, 323–565, 480–722,
            ' 511–696, 640–882, 668–853, 769–1011, 993–1235, 1088–1330, 1311–1553, 1538–1780 and
            ' 1665–1907. The band is therefore unbroken from 8 to 1907.
            .PictureBox7.Location = New Point(8, 11)
            .PictureBox7.Size = New Size(242, 17)
            .PictureBox8.Location = New Point(196, 11)
            .PictureBox8.Size = New Size(185, 17)

            ' These ten 46-pixel star boxes step roughly 45 pixels apart from x 13. Neighbours can
            ' touch or overlap by a pixel: Pic2Star ends at 105 and Pic3Star starts at 104.
            ' Assignment order has no effect because each bounds value is absolute.
            .Pic10Star.Location = New Point(421, 783)
            .Pic10Star.Size = New Size(46, 43)
            .Pic1Star.Location = New Point(13, 783)
            .Pic1Star.Size = New Size(46, 43)
            .Pic7Star.Location = New Point(288, 783)
            .Pic7Star.Size = New Size(46, 43)
            .Pic9Star.Location = New Point(377, 783)
            .Pic9Star.Size = New Size(46, 43)
            .Pic8Star.Location = New Point(333, 783)
            .Pic8Star.Size = New Size(46, 43)
            .Pic6Star.Location = New Point(243, 783)
            .Pic6Star.Size = New Size(46, 43)
            .Pic5Star.Location = New Point(197, 783)
            .Pic5Star.Size = New Size(46, 43)
            .Pic4Star.Location = New Point(150, 783)
            .Pic4Star.Size = New Size(46, 43)
            .Pic3Star.Location = New Point(104, 783)
            .Pic3Star.Size = New Size(46, 43)
            .Pic2Star.Location = New Point(59, 783)
            .Pic2Star.Size = New Size(46, 43)

            ' Sits at y 740, below the y 714 band, which ends at 731. Its 841 width stops at 854,
            ' short of the stars and cast area that starts near x 574.
            .LblFilmName.Font = New Font("Verdana", 27.75!, FontStyle.Bold, GraphicsUnit.Point, CByte(0))
            .LblFilmName.Location = New Point(13, 740)
            .LblFilmName.Size = New Size(841, 40)

            ' The poster grid is three rows of ten 169x203 boxes: row A at y 34, B at 268, C at
            ' 505. Column pitch is about 190 (581, 773, 963, 1154, 1343, 1538, 1733). Statements
            ' are not in grid order, but each one sets absolute bounds, so the order does not
            ' matter.
            .CPic10.Location = New Point(1735, 505)
            .CPic10.Size = New Size(169, 203)
            .CPic9.Location = New Point(1538, 505)
            .CPic9.Size = New Size(169, 203)

            ' The last column sits at x 1733 here and 1735 in row C, so its right edge lands at
            ' 1902 to 1904.
            .APic10.Location = New Point(1733, 34)
            .APic10.Size = New Size(169, 203)

            .BPic10.Location = New Point(1733, 268)
            .BPic10.Size = New Size(169, 203)
            .BPic9.Location = New Point(1538, 268)
            .BPic9.Size = New Size(169, 203)
            .APic9.Location = New Point(1538, 34)
            .APic9.Size = New Size(169, 203)
            .CPic8.Location = New Point(1343, 505)
            .CPic8.Size = New Size(169, 203)
            .CPic6.Location = New Point(963, 505)
            .CPic6.Size = New Size(169, 203)
            .CPic5.Location = New Point(773, 505)
            .CPic5.Size = New Size(169, 203)
            .CPic7.Location = New Point(1154, 505)
            .CPic7.Size = New Size(169, 203)
            .CPic4.Location = New Point(581, 505)
            .CPic4.Size = New Size(169, 203)
            .CPic2.Location = New Point(196, 505)
            .CPic2.Size = New Size(169, 203)
            .CPic1.Location = New Point(10, 505)
            .CPic1.Size = New Size(169, 203)
            .CPic3.Location = New Point(387, 505)
            .CPic3.Size = New Size(169, 203)
            .BPic8.Location = New Point(1343, 268)
            .BPic8.Size = New Size(169, 203)
            .BPic6.Location = New Point(963, 268)
            .BPic6.Size = New Size(169, 203)
            .BPic5.Location = New Point(773, 268)
            .BPic5.Size = New Size(169, 203)
            .BPic7.Location = New Point(1154, 268)
            .BPic7.Size = New Size(169, 203)
            .BPic4.Location = New Point(581, 268)
            .BPic4.Size = New Size(169, 203)
            .BPic2.Location = New Point(196, 268)
            .BPic2.Size = New Size(169, 203)
            ' The first column varies between x 8, 10 and 11 across the three rows.
            .BPic1.Location = New Point(11, 268)
            .BPic1.Size = New Size(169, 203)
            .BPic3.Location = New Point(387, 268)
            .BPic3.Size = New Size(169, 203)
            .APic8.Location = New Point(1343, 34)
            .APic8.Size = New Size(169, 203)
            .APic6.Location = New Point(963, 34)
            .APic6.Size = New Size(169, 203)
            .APic5.Location = New Point(773, 34)
            .APic5.Size = New Size(169, 203)
            .APic7.Location = New Point(1154, 34)
            .APic7.Size = New Size(169, 203)
            .APic4.Location = New Point(581, 34)
            .APic4.Size = New Size(169, 203)
            .APic2.Location = New Point(197, 34)
            .APic2.Size = New Size(169, 203)
            ' ButPrev spans 1600 to 1733 and ButNext starts at 1769, both at y 900.
            .ButNext.Font = New Font("Tahoma", 26.25!, FontStyle.Bold, GraphicsUnit.Point, CByte(0))
            .ButNext.Location = New Point(1769, 900)
            .ButNext.Size = New Size(133, 47)
            ' The three-argument Font constructor uses points by default and leaves the character
            ' set at its default, unlike the other fonts here, which pass both explicitly.
            .ButPrev.Font = New Font("Tahoma", 26.25!, FontStyle.Bold)
            .ButPrev.Location = New Point(1600, 900)
            .ButPrev.Size = New Size(133, 47)
            .APic1.Location = New Point(8, 34)
            .APic1.Size = New Size(169, 203)
            .APic3.Location = New Point(387, 34)
            .APic3.Size = New Size(169, 203)
            ' The year value label (x 1683) sits right of its caption Label1, which spans 1596 to
            ' 1688; the two overlap by 5 pixels.
            .LblYear.Font = New Font("Tahoma", 20.25!, FontStyle.Bold, GraphicsUnit.Point, CByte(177))
            .LblYear.Location = New Point(1683, 265)
            .LblYear.Size = New Size(83, 33)
            ' The last Font argument is a GDI character-set byte. This method passes either 0 or
            ' 177, depending on the control.
            .Label1.Font = New Font("Arial", 20.25!, FontStyle.Bold, GraphicsUnit.Point, CByte(177))
            .Label1.Location = New Point(1596, 266)
            .Label1.Size = New Size(92, 32)
            ' Its left edge at 1087 equals 582 + 505, the right edge of the shared 505x284 media
            ' area below.
            .PictureBox3.Location = New Point(1087, 511)
            .PictureBox3.Size = New Size(45, 284)
            .ButSoundtrack.Font = New Font("Tahoma", 20.25!, FontStyle.Bold, GraphicsUnit.Point, CByte(0))
            ' ButSoundtrack spans 1552 to 1738 and ButVisual starts at 1744, both at y 868.
            .ButSoundtrack.Location = New Point(1552, 868)
            .ButSoundtrack.Size = New Size(186, 43)
            .ButVisual.Font = New Font("Tahoma", 20.25!, FontStyle.Bold, GraphicsUnit.Point, CByte(0))
            .ButVisual.Location = New Point(1744, 868)
            .ButVisual.Size = New Size(140, 43)
            .ButSearch.Font = New Font("Tahoma", 18.0!, FontStyle.Bold, GraphicsUnit.Point, CByte(0))
            ' Location is relative to the control's parent, so (0, 5) is the top-left of whatever
            ' container holds ButSearch, not of the form.
            .ButSearch.Location = New Point(0, 5)
            .ButSearch.Size = New Size(137, 42)
            ' PicFiller, PicTrailer, WMP and Web all get the same bounds (582, 511, 505x284), so
            ' they stack exactly. This method sets neither Visible nor z-order, so which one shows
            ' depends on those properties.
            .PicFiller.Location = New Point(582, 511)
            .PicFiller.Size = New Size(505, 284)
            ' StretchImage scales the image to this 505x28 strip at the top of the centre column.
            .PictureBox6.Location = New Point(581, 3)
            .PictureBox6.Size = New Size(505, 28)
            .PictureBox6.SizeMode = PictureBoxSizeMode.StretchImage
            ' Ends at y 511 (481 + 30), exactly where the media area starts.
            .PictureBox5.Location = New Point(582, 481)
            .PictureBox5.Size = New Size(504, 30)
            .PictureBox5.SizeMode = PictureBoxSizeMode.StretchImage
            .LblParental.Font = New Font("Arial", 20.25!, FontStyle.Bold, GraphicsUnit.Point, CByte(177))
            ' Its 1697 width runs from x 3 to 1700 at y 923, below the rating and cast rows.
            .LblParental.Location = New Point(3, 923)
            .LblParental.Size = New Size(1697, 33)

            .LblUsersRating.Font = New Font("Verdana", 26.25!, FontStyle.Bold, GraphicsUnit.Point, CByte(0))
            ' The critics' and users' ratings sit side by side at y 847, each with its caption 33
            ' pixels lower at y 880.
            .LblUsersRating.Location = New Point(1026, 847)
            .LblUsersRating.Size = New Size(76, 35)
            .LblUsers.Font = New Font("Arial", 20.25!, FontStyle.Bold, GraphicsUnit.Point, CByte(177))
            .LblUsers.Location = New Point(1019, 880)
            .LblUsers.Size = New Size(91, 32)
            .LblCriticsRating.Font = New Font("Verdana", 26.25!, FontStyle.Bold, GraphicsUnit.Point, CByte(0))
            .LblCriticsRating.Location = New Point(934, 847)
            .LblCriticsRating.Size = New Size(75, 35)
            .LblCritics.Font = New Font("Arial", 20.25!, FontStyle.Bold, GraphicsUnit.Point, CByte(177))
            .LblCritics.Location = New Point(921, 880)
            .LblCritics.Size = New Size(101, 32)
            .LblBoxOffice.Font = New Font("Tahoma", 18.0!, FontStyle.Bold, GraphicsUnit.Point, CByte(177))
            ' Spans y 452 to 478, between the poster's bottom (450) and PictureBox5 (481).
            .LblBoxOffice.Location = New Point(580, 452)
            .LblBoxOffice.Size = New Size(504, 26)

            ' A zero width gives the label no room in these bounds. If AutoSize is on, a WinForms
            ' label recomputes its size when its text changes, so the width is not held at 0.
            .LblGenre.Font = New Font("Tahoma", 20.25!, FontStyle.Bold, GraphicsUnit.Point, CByte(177))
            .LblGenre.Location = New Point(1254, 3)
            .LblGenre.Size = New Size(0, 33)
            .LblTime.Font = New Font("Tahoma", 20.25!, FontStyle.Bold, GraphicsUnit.Point, CByte(177))
            .LblTime.Location = New Point(1683, 3)
            .LblTime.Size = New Size(0, 33)
            .Label6.Font = New Font("Arial", 20.25!, FontStyle.Bold, GraphicsUnit.Point, CByte(177))
            .Label6.Location = New Point(1590, 5)
            .Label6.Size = New Size(100, 32)
            ' Panel2 is 762x190. The small coordinates that follow fit inside it; for example,
            ' PicCountry ends at 726 across and 87 down.
            .Panel2.Location = New Point(1149, 414)
            .Panel2.Size = New Size(762, 190)
            .Label5.Font = New Font("Arial", 20.25!, FontStyle.Bold, GraphicsUnit.Point, CByte(177))
            ' A negative x places the label 3 pixels left of its parent's edge, clipping that
            ' sliver.
            .Label5.Location = New Point(-3, 4)
            .Label5.Size = New Size(139, 32)
            .LblDirector.Font = New Font("Tahoma", 20.25!, FontStyle.Bold, GraphicsUnit.Point, CByte(177))
            .LblDirector.Location = New Point(129, 3)
            .LblDirector.Size = New Size(0, 33)
            .PicCountry.Location = New Point(643, 36)
            .PicCountry.Size = New Size(83, 51)
            .LblCountry.Font = New Font("Arial", 20.25!, FontStyle.Bold, GraphicsUnit.Point, CByte(177))
            .LblCountry.Location = New Point(614, 2)
            .LblCountry.Size = New Size(139, 32)
            .LblCast.Font = New Font("Tahoma", 20.25!, FontStyle.Bold, GraphicsUnit.Point, CByte(177))
            .LblCast.Location = New Point(128, 80)
            .LblCast.Size = New Size(0, 33)
            .Label4.Font = New Font("Arial", 20.25!, FontStyle.Bold, GraphicsUnit.Point, CByte(177))
            .Label4.Location = New Point(42, 80)
            .Label4.Size = New Size(92, 32)

            ' These are the same bounds as PicFiller, so the trailer image exactly covers it.
            .PicTrailer.Location = New Point(582, 511)
            .PicTrailer.Size = New Size(505, 284)
            ' The ten stars follow x = 584 + 50 × (n − 1) at 50 wide, so they tile with no gap.
            ' PicStar10 at 1034 ends at 1084, just left of PictureBox3 at 1087.
            .PicStar10.Location = New Point(1034, 796)
            .PicStar10.Size = New Size(50, 42)
            .PicStar1.Location = New Point(584, 796)
            .PicStar1.Size = New Size(50, 42)
            .WMP.Location = New Point(582, 511)
            .WMP.Size = New Size(505, 284)
            .Web.Location = New Point(582, 511)
            .Web.Size = New Size(505, 284)
            ' It spans 538 to 582, ending exactly at the media area's left edge, just as
            ' PictureBox3 begins at its right edge.
            .PictureBox1.Location = New Point(538, 511)
            .PictureBox1.Size = New Size(44, 284)

            ' It is centred horizontally in PictureBox2: 581 + (505 − 399) / 2 = 634. Its bottom
            ' is at 450 (38 + 412).
            .PicFilm.Location = New Point(634, 38)
            .PicFilm.Size = New Size(399, 412)
            ' The 505x510 backdrop runs from y 0 to 510, meeting the media area at 511.
            .PictureBox2.Location = New Point(581, 0)
            .PictureBox2.Size = New Size(505, 510)
            .CmbGenre.Font = New Font("Aharoni", 20.25!, FontStyle.Bold, GraphicsUnit.Point, CByte(177))
            .CmbGenre.Location = New Point(143, 9)
            .CmbGenre.Size = New Size(384, 35)
            ' The plot box spans x 1149 to 1914 and y 37 to 263, above the user-comments caption
            ' at y 266.
            .TxtPlot.Font = New Font("Tahoma", 21.75!, FontStyle.Bold, GraphicsUnit.Point, CByte(177))
            .TxtPlot.Location = New Point(1149, 37)
            .TxtPlot.Size = New Size(765, 226)
            .Label2.Font = New Font("Arial", 20.25!, FontStyle.Bold, GraphicsUnit.Point, CByte(177))
            .Label2.Location = New Point(1143, 606)
            .Label2.Size = New Size(207, 32)
            ' Panel1 is 763x225. The recommendation controls below fit inside it: the rightmost
            ' ends at x 734 (608 + 126), and the text boxes end at y 218 (152 + 66).
            .Panel1.Location = New Point(1148, 637)
            .Panel1.Size = New Size(763, 225)

            ' Recommendation columns sit at x 30, 174, 317, 462 and 608, about 145 apart. Each
            ' text box starts at y 152, 6 pixels below its 143-high picture, which starts at y 3.
            .TxtRec5.Font = New Font("Microsoft Sans Serif", 18.0!, FontStyle.Bold, GraphicsUnit.Point, CByte(0))
            .TxtRec5.Location = New Point(608, 152)
            .TxtRec5.Size = New Size(126, 66)
            .PicRec5.Location = New Point(608, 3)
            .PicRec5.Size = New Size(126, 143)
            .Txtrec4.Font = New Font("Microsoft Sans Serif", 18.0!, FontStyle.Bold, GraphicsUnit.Point, CByte(0))
            .Txtrec4.Location = New Point(462, 152)
            .Txtrec4.Size = New Size(126, 66)

            .TxtRec3.Font = New Font("Microsoft Sans Serif", 18.0!, FontStyle.Bold, GraphicsUnit.Point, CByte(0))
            .TxtRec3.Location = New Point(317, 152)
            .TxtRec3.Size = New Size(126, 66)
            .Txtrec2.Font = New Font("Microsoft Sans Serif", 18.0!, FontStyle.Bold, GraphicsUnit.Point, CByte(0))
            .Txtrec2.Location = New Point(174, 152)
            .Txtrec2.Size = New Size(126, 66)
            .Txtrec1.Font = New Font("Microsoft Sans Serif", 18.0!, FontStyle.Bold, GraphicsUnit.Point, CByte(0))
            .Txtrec1.Location = New Point(30, 152)
            .Txtrec1.Size = New Size(126, 66)

            .PicRec4.Location = New Point(462, 3)
            .PicRec4.Size = New Size(126, 143)
            .PicRec3.Location = New Point(317, 3)
            .PicRec3.Size = New Size(126, 143)
            .PicRec2.Location = New Point(174, 3)
            .PicRec2.Size = New Size(126, 143)
            .PicRec1.Location = New Point(30, 3)
            .PicRec1.Size = New Size(126, 143)

            .LblUsrCom.Font = New Font("Tahoma", 20.25!, FontStyle.Bold, GraphicsUnit.Point, CByte(177))
            ' Placed at y 297, just below its caption LblUserComments, which spans 266 to 298.
            .LblUsrCom.Location = New Point(1149, 297)
            .LblUsrCom.Size = New Size(0, 33)
            .LblUserComments.Font = New Font("Arial", 20.25!, FontStyle.Bold, GraphicsUnit.Point, CByte(177))
            .LblUserComments.Location = New Point(1148, 266)
            .LblUserComments.Size = New Size(247, 32)
            .LblGenreCaption.Font = New Font("Arial", 20.25!, FontStyle.Bold, GraphicsUnit.Point, CByte(177))
            .LblGenreCaption.Location = New Point(1148, 5)
            .LblGenreCaption.Size = New Size(112, 32)
            .LblTotal.Font = New Font("Microsoft Sans Serif", 18.0!, FontStyle.Bold, GraphicsUnit.Point, CByte(0))
            ' The total label sits at y 866, just below FilmView, which ends at 862. Its width is
            ' zero, like the other value labels.
            .LblTotal.Location = New Point(4, 866)
            .LblTotal.Size = New Size(0, 29)

            ' The list uses a smaller 9-point Arial than the rest of the screen and spans y 50 to
            ' 862 of its parent.
            .FilmView.Font = New Font("Arial", 9.0!, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
            .FilmView.Location = New Point(0, 50)
            .FilmView.Size = New Size(527, 812)

            ' This is the same x = 584 + 50 × (n − 1) run; for example, PicStar7 is at 584 + 6 ×
            ' 50 = 884.
            .PicStar7.Location = New Point(884, 796)
            .PicStar7.Size = New Size(50, 42)
            .PicStar9.Location = New Point(984, 796)
            .PicStar9.Size = New Size(50, 42)
            .PicStar8.Location = New Point(934, 796)
            .PicStar8.Size = New Size(50, 42)
            .PicStar6.Location = New Point(834, 796)
            .PicStar6.Size = New Size(50, 42)
            .PicStar5.Location = New Point(784, 796)
            .PicStar5.Size = New Size(50, 42)
            .PicStar4.Location = New Point(734, 796)
            .PicStar4.Size = New Size(50, 42)
            .PicStar3.Location = New Point(684, 796)
            .PicStar3.Size = New Size(50, 42)
            .PicStar2.Location = New Point(634, 796)
            .PicStar2.Size = New Size(50, 42)
            .Label3.Font = New Font("Tahoma", 24.0!, FontStyle.Bold, GraphicsUnit.Point, CByte(177))
            ' The caption spans 574 to 717, and LblRating starts at 716, directly after it on the
            ' same row.
            .Label3.Location = New Point(574, 848)
            .Label3.Size = New Size(143, 39)
            .LblRating.Font = New Font("Tahoma", 26.25!, FontStyle.Bold, GraphicsUnit.Point, CByte(177))
            .LblRating.Location = New Point(716, 847)
            .LblRating.Size = New Size(0, 42)

        End With
    End Sub
End Class
