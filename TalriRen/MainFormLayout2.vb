''' <summary>
''' Applies one fixed screen layout to controls reached through Main, in a single pass that sets the
''' bounds, fonts, images and tooltips of existing controls and creates none. Main.ToolStrip1 across
''' the top holds image-only buttons. Below it, two panels start at y 82 and 83. The controls that
''' follow are a grid of three rows of ten poster boxes (APic, BPic, CPic) with thin strips between
''' rows, star images, rating and caption labels, a preview area and two small panels. The method
''' keeps no state of its own and only overwrites properties, so repeated calls give the same
''' result. Main's controls must already exist when it runs.
''' </summary>
Public Class MainFormLayout2
    ''' <summary>
    ''' Each statement assigns an absolute pixel value, so nothing here adapts to the form's current
    ''' size. A later call of a different layout method simply overwrites these values. If any
    ''' control reached through Main is Nothing, a NullReferenceException stops the method partway,
    ''' leaving the earlier properties changed.
    ''' </summary>
    Public Sub LoadResuloution()
        ' AutoSize is turned off first so that the explicit 1274 x 83 size set below is kept
        ' instead of being recomputed from the items.
        Main.ToolStrip1.AutoSize = False
        Main.ToolStrip1.BackColor = SystemColors.AppWorkspace
        Main.ToolStrip1.GripStyle = ToolStripGripStyle.Hidden
        Main.ToolStrip1.Location = New Point(0, 0)
        Main.ToolStrip1.Name = "ToolStrip1"
        ' Professional render mode draws the strip with the Office-style renderer rather than the
        ' plain system look.
        Main.ToolStrip1.RenderMode = ToolStripRenderMode.Professional
        ' The 83 px height matches the 83 px separators below and the panels placed at y 82/83, so
        ' the content area begins right under the strip.
        Main.ToolStrip1.Size = New Size(1274, 83)
        ' TabIndex sets this strip's position in the keyboard tab order among its sibling
        ' controls.
        Main.ToolStrip1.TabIndex = 49
        Main.ToolStrip1.Text = "ToolStrip1"
        ' With DisplayStyle Image, the Text value is never drawn on the button; users see only the
        ' image and the ToolTipText.
        Main.TSFind.DisplayStyle = ToolStripItemDisplayStyle.Image
        Main.TSFind.Image = My.Resources.FindR
        ' ImageScaling None draws the resource bitmap at its own pixel size inside the 78 x 80
        ' button, instead of shrinking it to the strip's default image size.
        Main.TSFind.ImageScaling = ToolStripItemImageScaling.None
        ' Pixels of exactly Color.Red in the bitmap are drawn transparent. Every button in this
        ' method uses the same key, so their resource images are all treated the same way.
        Main.TSFind.ImageTransparentColor = Color.Red
        Main.TSFind.Name = "TSFind"
        Main.TSFind.Size = New Size(78, 80)
        Main.TSFind.Text = "ToolStripButton1"
        ' TextImageRelation only matters when text is shown. Under the Image display style set
        ' above, it has no visible effect.
        Main.TSFind.TextImageRelation = TextImageRelation.ImageAboveText
        Main.TSFind.ToolTipText = "Find Film Info"
        Main.TSReport.DisplayStyle = ToolStripItemDisplayStyle.Image
        Main.TSReport.Image = My.Resources.ReportR
        Main.TSReport.ImageScaling = ToolStripItemImageScaling.None
        Main.TSReport.ImageTransparentColor = Color.Red
        Main.TSReport.Name = "TSReport"
        Main.TSReport.Size = New Size(78, 80)
        Main.TSReport.Text = "ToolStripButton2"
        Main.TSReport.TextImageRelation = TextImageRelation.ImageAboveText
        Main.TSReport.ToolTipText = "Create Report"
        ' TSTrailer and TSViewAll are 80 px wide where TSFind is 78, so the buttons are not
        ' exactly uniform. Their total width still fits well inside the 1274 px strip.
        Main.TSTrailer.DisplayStyle = ToolStripItemDisplayStyle.Image
        Main.TSTrailer.Image = My.Resources.TrailerR
        Main.TSTrailer.ImageScaling = ToolStripItemImageScaling.None
        Main.TSTrailer.ImageTransparentColor = Color.Red
        Main.TSTrailer.Name = "TSTrailer"
        Main.TSTrailer.Size = New Size(80, 80)
        Main.TSTrailer.Text = "ToolStripButton3"
        Main.TSTrailer.ToolTipText = "View Trailers"
        ' TSPlayFilm gets no Text here, only an image and a tooltip; whatever Text it already has
        ' is left untouched.
        Main.TSPlayFilm.DisplayStyle = ToolStripItemDisplayStyle.Image
        Main.TSPlayFilm.Image = My.Resources.PlayFilmR
        Main.TSPlayFilm.ImageScaling = ToolStripItemImageScaling.None
        Main.TSPlayFilm.ImageTransparentColor = Color.Red
        Main.TSPlayFilm.Name = "TSPlayFilm"
        Main.TSPlayFilm.Size = New Size(78, 80)
        Main.TSPlayFilm.ToolTipText = "Play Selected Film"
        ' Separators are 6 px wide and as tall as the strip (83), giving a full-height divider
        ' between button groups.
        Main.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Main.ToolStripSeparator2.Size = New Size(6, 83)
        Main.TSViewAll.DisplayStyle = ToolStripItemDisplayStyle.Image
        Main.TSViewAll.Image = My.Resources.ViewAllR
        Main.TSViewAll.ImageScaling = ToolStripItemImageScaling.None
        Main.TSViewAll.ImageTransparentColor = Color.Red
        Main.TSViewAll.Name = "TSViewAll"
        Main.TSViewAll.Size = New Size(80, 80)
        Main.TSViewAll.Text = "ToolStripButton4"
        Main.TSViewAll.ToolTipText = "View All films"
        Main.TSFavourites.DisplayStyle = ToolStripItemDisplayStyle.Image
        Main.TSFavourites.Image = My.Resources.FavouritesR
        Main.TSFavourites.ImageScaling = ToolStripItemImageScaling.None
        Main.TSFavourites.ImageTransparentColor = Color.Red
        Main.TSFavourites.Name = "TSFavourites"
        Main.TSFavourites.Size = New Size(80, 80)
        Main.TSFavourites.Text = "ToolStripButton5"
        Main.TSFavourites.ToolTipText = "View Favourits Films"
        Main.TSViewed.DisplayStyle = ToolStripItemDisplayStyle.Image
        Main.TSViewed.Image = My.Resources.ViewedR
        Main.TSViewed.ImageScaling = ToolStripItemImageScaling.None
        Main.TSViewed.ImageTransparentColor = Color.Red
        Main.TSViewed.Name = "TSViewed"
        Main.TSViewed.Size = New Size(80, 80)
        Main.TSViewed.Text = "ToolStripButton6"
        Main.TSViewed.ToolTipText = "View Viewed Films"
        Main.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Main.ToolStripSeparator3.Size = New Size(6, 83)
        ' TSTop gets display, scaling and size settings but no Image or ToolTipText in this
        ' method, so its current image and tooltip stay as they were.
        Main.TSTop.DisplayStyle = ToolStripItemDisplayStyle.Image
        Main.TSTop.ImageScaling = ToolStripItemImageScaling.None
        Main.TSTop.ImageTransparentColor = Color.Red
        Main.TSTop.Name = "TSTop"
        Main.TSTop.Size = New Size(78, 80)
        Main.TSSettings.DisplayStyle = ToolStripItemDisplayStyle.Image
        Main.TSSettings.Image = My.Resources.SettingsR
        Main.TSSettings.ImageScaling = ToolStripItemImageScaling.None
        Main.TSSettings.ImageTransparentColor = Color.Red
        Main.TSSettings.Name = "TSSettings"
        Main.TSSettings.Size = New Size(80, 80)
        Main.TSSettings.Text = "ToolStripButton8"
        Main.TSSettings.ToolTipText = "Change Settings"
        ' Like TSTop, TSAbout keeps whatever image it already has. Only its tooltip and text are
        ' set here.
        Main.TSAbout.DisplayStyle = ToolStripItemDisplayStyle.Image
        Main.TSAbout.ImageScaling = ToolStripItemImageScaling.None
        Main.TSAbout.ImageTransparentColor = Color.Red
        Main.TSAbout.Name = "TSAbout"
        Main.TSAbout.Size = New Size(80, 80)
        Main.TSAbout.Text = "ToolStripButton7"
        Main.TSAbout.ToolTipText = "About"
        ' PictureBox4 (182 wide, ending at x 1175) and ButFullScreen (starting at 1182) sit side
        ' by side at the right end of the strip's 83 px band.
        Main.PictureBox4.Location = New Point(993, 3)
        Main.PictureBox4.Size = New Size(182, 76)
        Main.ButFullScreen.Location = New Point(1182, 12)
        Main.ButFullScreen.Size = New Size(87, 57)
        ' A negative x places the panel 2 px left of its parent's client edge. At 1300 wide it
        ' extends past the 1274 px strip on the right, so neither edge leaves a visible gap.
        Main.CustomPanel1.Location = New Point(-2, 82)
        Main.CustomPanel1.Size = New Size(1300, 1030)
        Main.PictureBox45.Location = New Point(1024, 698)
        Main.PictureBox45.Size = New Size(242, 11)
        Main.PictureBox46.Location = New Point(989, 698)
        Main.PictureBox46.Size = New Size(242, 11)
        Main.PictureBox43.Location = New Point(1028, 464)
        Main.PictureBox43.Size = New Size(242, 11)
        Main.PictureBox44.Location = New Point(993, 464)
        Main.PictureBox44.Size = New Size(242, 11)
        Main.PictureBox41.Location = New Point(1029, 232)
        Main.PictureBox41.Size = New Size(242, 11)
        Main.PictureBox42.Location = New Point(994, 232)
        Main.PictureBox42.Size = New Size(242, 11)
        Main.PictureBox40.Location = New Point(1028, 11)
        Main.PictureBox40.Size = New Size(242, 11)
        Main.PictureBox39.Location = New Point(993, 11)
        Main.PictureBox39.Size = New Size(242, 11)
        Main.PictureBox38.Location = New Point(767, 698)
        Main.PictureBox38.Size = New Size(242, 11)
        Main.PictureBox37.Location = New Point(769, 464)
        Main.PictureBox37.Size = New Size(242, 11)
        Main.PictureBox36.Location = New Point(770, 232)
        Main.PictureBox36.Size = New Size(242, 11)
        Main.PictureBox35.Location = New Point(769, 11)
        Main.PictureBox35.Size = New Size(242, 11)
        ' The three cast labels are stacked about 29–30 px apart (750, 779, 809), each 29 px high,
        ' so they touch without overlapping.
        Main.LblCast3.Font = New Font("Tahoma", 18.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Main.LblCast3.Location = New Point(373, 809)
        Main.LblCast3.Size = New Size(82, 29)
        Main.LblCast2.Font = New Font("Tahoma", 18.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Main.LblCast2.Location = New Point(373, 779)
        Main.LblCast2.Size = New Size(82, 29)
        Main.LblCast1.Font = New Font("Tahoma", 18.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Main.LblCast1.Location = New Point(373, 750)
        Main.LblCast1.Size = New Size(82, 29)
        ' The cast photos step right by about 112–114 px (477, 589, 703) and are each 96 wide,
        ' which leaves roughly 16–18 px between pictures.
        Main.PicCast3.Location = New Point(703, 750)
        Main.PicCast3.Size = New Size(96, 131)
        Main.PicCast2.Location = New Point(589, 750)
        Main.PicCast2.Size = New Size(96, 131)
        Main.PicCast1.Location = New Point(477, 750)
        Main.PicCast1.Size = New Size(96, 131)
        ' This row of strips at y 698 lies just below the CPic row, which ends at 496 + 182 = 678.
        Main.PictureBox28.Location = New Point(638, 698)
        Main.PictureBox28.Size = New Size(242, 11)
        Main.PictureBox29.Location = New Point(478, 698)
        Main.PictureBox29.Size = New Size(242, 11)
        Main.PictureBox30.Location = New Point(720, 698)
        Main.PictureBox30.Size = New Size(185, 11)
        Main.PictureBox31.Location = New Point(321, 698)
        Main.PictureBox31.Size = New Size(242, 11)
        Main.PictureBox32.Location = New Point(509, 698)
        Main.PictureBox32.Size = New Size(185, 11)
        Main.PictureBox33.Location = New Point(6, 698)
        Main.PictureBox33.Size = New Size(242, 11)
        Main.PictureBox34.Location = New Point(194, 698)
        Main.PictureBox34.Size = New Size(185, 11)
        Main.PictureBox21.Location = New Point(640, 464)
        Main.PictureBox21.Size = New Size(242, 11)
        Main.PictureBox22.Location = New Point(480, 464)
        Main.PictureBox22.Size = New Size(242, 11)
        Main.PictureBox23.Location = New Point(668, 464)
        Main.PictureBox23.Size = New Size(185, 11)
        Main.PictureBox24.Location = New Point(323, 464)
        Main.PictureBox24.Size = New Size(242, 11)
        Main.PictureBox25.Location = New Point(511, 464)
        Main.PictureBox25.Size = New Size(185, 11)
        Main.PictureBox26.Location = New Point(8, 464)
        Main.PictureBox26.Size = New Size(242, 11)
        Main.PictureBox27.Location = New Point(196, 464)
        Main.PictureBox27.Size = New Size(185, 11)
        Main.PictureBox14.Location = New Point(641, 232)
        Main.PictureBox14.Size = New Size(242, 11)
        Main.PictureBox15.Location = New Point(481, 232)
        Main.PictureBox15.Size = New Size(242, 11)
        Main.PictureBox16.Location = New Point(669, 232)
        Main.PictureBox16.Size = New Size(185, 11)
        Main.PictureBox17.Location = New Point(324, 232)
        Main.PictureBox17.Size = New Size(242, 11)
        Main.PictureBox18.Location = New Point(512, 232)
        Main.PictureBox18.Size = New Size(185, 11)
        Main.PictureBox19.Location = New Point(9, 232)
        Main.PictureBox19.Size = New Size(242, 11)
        Main.PictureBox20.Location = New Point(197, 232)
        Main.PictureBox20.Size = New Size(185, 11)
        ' Strips at y 11 end at y 22, above the APic row that starts at y 35. The rows at 232 and
        ' 464 likewise sit just above BPic (261) and CPic (496).
        Main.PictureBox13.Location = New Point(640, 11)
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
        ' The ten small star boxes are 32 px square and step exactly 32 px, from x 13 (Pic1Star)
        ' to 301 (Pic10Star). They form one contiguous 320 px row with no gaps. Their order in the
        ' source is not their order on screen.
        Main.Pic10Star.Location = New Point(301, 745)
        Main.Pic10Star.Size = New Size(32, 32)
        Main.Pic1Star.Location = New Point(13, 745)
        Main.Pic1Star.Size = New Size(32, 32)
        Main.Pic7Star.Location = New Point(205, 745)
        Main.Pic7Star.Size = New Size(32, 32)
        Main.Pic9Star.Location = New Point(269, 745)
        Main.Pic9Star.Size = New Size(32, 32)
        Main.Pic8Star.Location = New Point(237, 745)
        Main.Pic8Star.Size = New Size(32, 32)
        Main.Pic6Star.Location = New Point(173, 745)
        Main.Pic6Star.Size = New Size(32, 32)
        Main.Pic5Star.Location = New Point(141, 745)
        Main.Pic5Star.Size = New Size(32, 32)
        Main.Pic4Star.Location = New Point(109, 745)
        Main.Pic4Star.Size = New Size(32, 32)
        Main.Pic3Star.Location = New Point(77, 745)
        Main.Pic3Star.Size = New Size(32, 32)
        Main.Pic2Star.Location = New Point(45, 745)
        Main.Pic2Star.Size = New Size(32, 32)
        ' The film name at y 712 sits between the strip band (698–709) and the small star row at y
        ' 745.
        Main.LblFilmName.Font = New Font("Verdana", 20.25!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        Main.LblFilmName.Location = New Point(10, 712)
        Main.LblFilmName.Size = New Size(534, 30)
        ' Posters use a 10-column by 3-row grid of 117 x 182 boxes. Columns sit at x 12, 137, 263,
        ' 389, 515, 641, 768, 896, 1023, 1151, so the pitch is 125–128 px. Rows sit at y 35 (A),
        ' 261 (B) and 496 (C). The last column ends at 1151 + 117 = 1268, inside the 1300 px
        ' panel.
        Main.CPic10.Location = New Point(1151, 496)
        Main.CPic10.Size = New Size(117, 182)
        Main.CPic9.Location = New Point(1023, 496)
        Main.CPic9.Size = New Size(117, 182)
        Main.APic10.Location = New Point(1151, 35)
        Main.APic10.Size = New Size(117, 182)
        Main.BPic10.Location = New Point(1151, 261)
        Main.BPic10.Size = New Size(117, 182)
        Main.BPic9.Location = New Point(1023, 261)
        Main.BPic9.Size = New Size(117, 182)
        Main.APic9.Location = New Point(1023, 35)
        Main.APic9.Size = New Size(117, 182)
        Main.CPic8.Location = New Point(896, 496)
        Main.CPic8.Size = New Size(117, 182)
        Main.CPic6.Location = New Point(641, 496)
        Main.CPic6.Size = New Size(117, 182)
        Main.CPic5.Location = New Point(515, 496)
        Main.CPic5.Size = New Size(117, 182)
        Main.CPic7.Location = New Point(768, 496)
        Main.CPic7.Size = New Size(117, 182)
        Main.CPic4.Location = New Point(389, 496)
        Main.CPic4.Size = New Size(117, 182)
        Main.CPic2.Location = New Point(137, 496)
        Main.CPic2.Size = New Size(117, 182)
        Main.CPic1.Location = New Point(12, 496)
        Main.CPic1.Size = New Size(117, 182)
        Main.CPic3.Location = New Point(263, 496)
        Main.CPic3.Size = New Size(117, 182)
        Main.BPic8.Location = New Point(896, 261)
        Main.BPic8.Size = New Size(117, 182)
        Main.BPic6.Location = New Point(641, 261)
        Main.BPic6.Size = New Size(117, 182)
        Main.BPic5.Location = New Point(515, 261)
        Main.BPic5.Size = New Size(117, 182)
        Main.BPic7.Location = New Point(768, 261)
        Main.BPic7.Size = New Size(117, 182)
        Main.BPic4.Location = New Point(389, 261)
        Main.BPic4.Size = New Size(117, 182)
        Main.BPic2.Location = New Point(137, 261)
        Main.BPic2.Size = New Size(117, 182)
        Main.BPic1.Location = New Point(12, 261)
        Main.BPic1.Size = New Size(117, 182)
        Main.BPic3.Location = New Point(263, 261)
        Main.BPic3.Size = New Size(117, 182)
        Main.APic8.Location = New Point(896, 35)
        Main.APic8.Size = New Size(117, 182)
        Main.APic6.Location = New Point(641, 35)
        Main.APic6.Size = New Size(117, 182)
        Main.APic5.Location = New Point(515, 35)
        Main.APic5.Size = New Size(117, 182)
        Main.APic7.Location = New Point(768, 35)
        Main.APic7.Size = New Size(117, 182)
        Main.APic4.Location = New Point(389, 35)
        Main.APic4.Size = New Size(117, 182)
        Main.APic2.Location = New Point(137, 35)
        Main.APic2.Size = New Size(117, 182)
        ' ButPrev (1071–1159) and ButNext (1176–1264) share y 871 and size 88 x 33, with a 17 px
        ' gap between them.
        Main.ButNext.Font = New Font("Tahoma", 12.0!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        Main.ButNext.Location = New Point(1176, 871)
        Main.ButNext.Size = New Size(88, 33)
        ' This Font overload has no unit argument and defaults to points, so ButPrev matches
        ' ButNext's 12 pt bold apart from the character set byte.
        Main.ButPrev.Font = New Font("Tahoma", 12.0!, FontStyle.Bold)
        Main.ButPrev.Location = New Point(1071, 871)
        Main.ButPrev.Size = New Size(88, 33)
        Main.APic1.Location = New Point(12, 35)
        Main.APic1.Size = New Size(117, 182)
        Main.APic3.Location = New Point(263, 35)
        Main.APic3.Size = New Size(117, 182)
        ' MainPanel occupies nearly the same rectangle as CustomPanel1, one pixel lower and
        ' narrower (1285 wide). Which one appears on top is not decided in this method.
        Main.MainPanel.Font = New Font("Microsoft Sans Serif", 12.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Main.MainPanel.Location = New Point(-1, 83)
        Main.MainPanel.Size = New Size(1285, 1030)
        ' TxtPlot takes the right-hand column from x 804 to 1274, the same left edge and width as
        ' Panel1 and Panel2 below.
        Main.TxtPlot.Font = New Font("Tahoma", 15.75!, FontStyle.Bold)
        Main.TxtPlot.Location = New Point(804, 31)
        Main.TxtPlot.Size = New Size(470, 225)
        ' LblYear (1131) sits directly right of its caption Label1 (1073–1138 wide), overlapping
        ' it by 7 px horizontally on almost the same baseline.
        Main.LblYear.Font = New Font("Tahoma", 15.75!, FontStyle.Bold, GraphicsUnit.Point, CType(177, Byte))
        Main.LblYear.Location = New Point(1131, 265)
        Main.LblYear.Size = New Size(64, 25)
        Main.Label1.Font = New Font("Arial", 14.25!, FontStyle.Bold, GraphicsUnit.Point, CType(177, Byte))
        Main.Label1.Location = New Point(1073, 268)
        Main.Label1.Size = New Size(65, 22)
        ' PictureBox3 (758–798) and PictureBox1 (415–453) are 237 px tall bars on either side of
        ' the 452–758 preview area. Together they frame it to match PictureBox2's 415–798 span.
        Main.PictureBox3.Location = New Point(758, 480)
        Main.PictureBox3.Size = New Size(40, 237)
        Main.ButSoundtrack.Font = New Font("Tahoma", 14.25!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        Main.ButSoundtrack.Location = New Point(1039, 826)
        Main.ButSoundtrack.Size = New Size(137, 41)
        Main.ButVisual.Font = New Font("Tahoma", 14.25!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        Main.ButVisual.Location = New Point(1182, 826)
        Main.ButVisual.Size = New Size(91, 41)
        Main.ButSearch.Font = New Font("Tahoma", 14.25!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        Main.ButSearch.Location = New Point(3, 6)
        Main.ButSearch.Size = New Size(100, 33)
        ' PicFiller, PicTrailer, WMP and Web all share the bounds (452, 480) 306 x 237. They stack
        ' in one slot, and this method sets neither Visible nor z-order for any of them.
        Main.PicFiller.Location = New Point(452, 480)
        Main.PicFiller.Size = New Size(306, 237)
        ' StretchImage scales the bitmap to fill the 384 x 26 box exactly, ignoring its aspect
        ' ratio. The same is done for PictureBox5 below.
        Main.PictureBox6.Location = New Point(414, -1)
        Main.PictureBox6.Size = New Size(384, 26)
        Main.PictureBox6.SizeMode = PictureBoxSizeMode.StretchImage
        Main.PictureBox5.Location = New Point(415, 452)
        Main.PictureBox5.Size = New Size(383, 28)
        Main.PictureBox5.SizeMode = PictureBoxSizeMode.StretchImage
        ' LblParental is a wide 939 px band at y 872, the same height as the Prev/Next buttons at
        ' the right edge.
        Main.LblParental.Font = New Font("Arial", 14.25!, FontStyle.Bold, GraphicsUnit.Point, CType(177, Byte))
        Main.LblParental.Location = New Point(148, 872)
        Main.LblParental.Size = New Size(939, 36)
        ' The critics and users ratings sit side by side at y 779 (662 and 727), each with a 24 px
        ' caption label below at y 810.
        Main.LblUsersRating.Font = New Font("Verdana", 20.25!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        Main.LblUsersRating.Location = New Point(727, 779)
        Main.LblUsersRating.Size = New Size(60, 35)
        Main.LblUsers.Font = New Font("Arial", 15.75!, FontStyle.Bold, GraphicsUnit.Point, CType(177, Byte))
        Main.LblUsers.Location = New Point(724, 810)
        Main.LblUsers.Size = New Size(68, 24)
        Main.LblCriticsRating.Font = New Font("Verdana", 20.25!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        Main.LblCriticsRating.Location = New Point(662, 779)
        Main.LblCriticsRating.Size = New Size(63, 35)
        Main.LblCritics.Font = New Font("Arial", 15.75!, FontStyle.Bold, GraphicsUnit.Point, CType(177, Byte))
        Main.LblCritics.Location = New Point(652, 810)
        Main.LblCritics.Size = New Size(74, 24)
        ' LblBoxOffice at y 421 falls just under the film poster area, since PicFilm ends at 31 +
        ' 387 = 418.
        Main.LblBoxOffice.Font = New Font("Tahoma", 14.25!, FontStyle.Bold, GraphicsUnit.Point, CType(177, Byte))
        Main.LblBoxOffice.Location = New Point(444, 421)
        Main.LblBoxOffice.Size = New Size(320, 28)
        ' LblGenre, LblTime, LblDirector, LblCast, LblUsrCom, LblTotal and LblRating are given a
        ' width of 0. Only their position and height are fixed by this method.
        Main.LblGenre.Font = New Font("Tahoma", 15.75!, FontStyle.Bold, GraphicsUnit.Point, CType(177, Byte))
        Main.LblGenre.Location = New Point(876, 0)
        Main.LblGenre.Size = New Size(0, 25)
        Main.LblTime.Font = New Font("Tahoma", 15.75!, FontStyle.Bold, GraphicsUnit.Point, CType(177, Byte))
        Main.LblTime.Location = New Point(1133, 0)
        Main.LblTime.Size = New Size(0, 25)
        Main.Label6.Font = New Font("Arial", 14.25!, FontStyle.Bold, GraphicsUnit.Point, CType(177, Byte))
        Main.Label6.Location = New Point(1070, 3)
        Main.Label6.Size = New Size(68, 22)
        ' Panel2 is 470 x 195 at (804, 396). Control locations are relative to their parent
        ' container, which is why values such as Label5's (-3, 4) and LblCountry's y of -2 are
        ' small.
        Main.Panel2.Location = New Point(804, 396)
        Main.Panel2.Size = New Size(470, 195)
        Main.Label5.Font = New Font("Arial", 14.25!, FontStyle.Bold, GraphicsUnit.Point, CType(177, Byte))
        Main.Label5.Location = New Point(-3, 4)
        Main.Label5.Size = New Size(97, 22)
        Main.LblDirector.Font = New Font("Tahoma", 15.75!, FontStyle.Bold, GraphicsUnit.Point, CType(177, Byte))
        Main.LblDirector.Location = New Point(90, 2)
        Main.LblDirector.Size = New Size(0, 25)
        ' PicCountry (80 x 53 at y 23) sits beneath LblCountry (y -2, 22 high), both starting near
        ' x 373–381.
        Main.PicCountry.Location = New Point(381, 23)
        Main.PicCountry.Size = New Size(80, 53)
        Main.LblCountry.Font = New Font("Arial", 14.25!, FontStyle.Bold, GraphicsUnit.Point, CType(177, Byte))
        Main.LblCountry.Location = New Point(373, -2)
        Main.LblCountry.Size = New Size(97, 22)
        Main.LblCast.Font = New Font("Tahoma", 15.75!, FontStyle.Bold, GraphicsUnit.Point, CType(177, Byte))
        Main.LblCast.Location = New Point(85, 87)
        Main.LblCast.Size = New Size(0, 25)
        Main.Label4.Font = New Font("Arial", 14.25!, FontStyle.Bold, GraphicsUnit.Point, CType(177, Byte))
        Main.Label4.Location = New Point(23, 90)
        Main.Label4.Size = New Size(64, 22)
        Main.PicTrailer.Location = New Point(452, 480)
        Main.PicTrailer.Size = New Size(306, 237)
        ' The larger rating stars are 32 x 39 and step 32 px, from PicStar1 at x 446 to PicStar10
        ' at 734. That gives a contiguous 320 px row at y 723, overlapping the bottom of the
        ' preview slot (480 + 237 = 717) by none.
        Main.PicStar10.Location = New Point(734, 723)
        Main.PicStar10.Size = New Size(32, 39)
        Main.PicStar1.Location = New Point(446, 723)
        Main.PicStar1.Size = New Size(32, 39)
        Main.WMP.Location = New Point(452, 480)
        Main.WMP.Size = New Size(306, 237)
        Main.Web.Location = New Point(452, 480)
        Main.Web.Size = New Size(306, 237)
        Main.PictureBox1.Location = New Point(415, 480)
        Main.PictureBox1.Size = New Size(38, 237)
        ' PicFilm (458–752, 31–418) lies inside PictureBox2's 383 x 480 area at (415, 0), inset by
        ' 43 px on the left and 31 px at the top.
        Main.PicFilm.Location = New Point(458, 31)
        Main.PicFilm.Size = New Size(294, 387)
        Main.PictureBox2.Location = New Point(415, 0)
        Main.PictureBox2.Size = New Size(383, 480)
        ' The combo box sits right of ButSearch, which spans x 3–103, leaving a 3 px gap. FilmView
        ' below starts at y 42, just under both.
        Main.CmbGenre.Font = New Font("Aharoni", 14.25!, FontStyle.Bold, GraphicsUnit.Point, CType(177, Byte))
        Main.CmbGenre.Location = New Point(106, 9)
        Main.CmbGenre.Size = New Size(305, 27)
        Main.Label2.Font = New Font("Arial", 14.25!, FontStyle.Bold, GraphicsUnit.Point, CType(177, Byte))
        Main.Label2.Location = New Point(800, 598)
        Main.Label2.Size = New Size(144, 22)
        ' Panel1 is 470 x 197 at (804, 623). Label2 at y 598 (22 high) ends 3 px above it, acting
        ' as its caption.
        Main.Panel1.Location = New Point(804, 623)
        Main.Panel1.Size = New Size(470, 197)
        ' The five recommendation slots are 88 px wide at x 6, 98/99, 191, 284 and 376, a pitch of
        ' about 92–93 px. In each slot, the picture spans y 3–137 and the text box y 140–190. The
        ' last slot ends at 376 + 88 = 464, within Panel1's 470 px width.
        Main.TxtRec5.Font = New Font("Microsoft Sans Serif", 14.25!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Main.TxtRec5.Location = New Point(376, 140)
        Main.TxtRec5.Size = New Size(88, 50)
        Main.PicRec5.Location = New Point(376, 3)
        Main.PicRec5.Size = New Size(88, 134)
        Main.TxtRec4.Font = New Font("Microsoft Sans Serif", 14.25!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Main.TxtRec4.Location = New Point(284, 140)
        Main.TxtRec4.Size = New Size(88, 50)
        Main.TxtRec3.Font = New Font("Microsoft Sans Serif", 14.25!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Main.TxtRec3.Location = New Point(191, 140)
        Main.TxtRec3.Size = New Size(88, 50)
        Main.TxtRec2.Font = New Font("Microsoft Sans Serif", 14.25!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Main.TxtRec2.Location = New Point(98, 140)
        Main.TxtRec2.Size = New Size(88, 50)
        Main.TxtRec1.Font = New Font("Microsoft Sans Serif", 14.25!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Main.TxtRec1.Location = New Point(6, 140)
        Main.TxtRec1.Size = New Size(88, 50)
        Main.PicRec4.Location = New Point(284, 3)
        Main.PicRec4.Size = New Size(88, 134)
        Main.PicRec3.Location = New Point(191, 3)
        Main.PicRec3.Size = New Size(88, 134)
        Main.PicRec2.Location = New Point(99, 3)
        Main.PicRec2.Size = New Size(88, 134)
        Main.PicRec1.Location = New Point(6, 3)
        Main.PicRec1.Size = New Size(88, 134)
        ' LblUsrCom at y 290 sits just under its caption LblUserComments (268 + 22 = 290), so the
        ' two touch with no gap.
        Main.LblUsrCom.Font = New Font("Tahoma", 15.75!, FontStyle.Bold, GraphicsUnit.Point, CType(177, Byte))
        Main.LblUsrCom.Location = New Point(803, 290)
        Main.LblUsrCom.Size = New Size(0, 25)
        Main.LblUserComments.Font = New Font("Arial", 14.25!, FontStyle.Bold, GraphicsUnit.Point, CType(177, Byte))
        Main.LblUserComments.Location = New Point(800, 268)
        Main.LblUserComments.Size = New Size(170, 22)
        Main.LblGenreCaption.Font = New Font("Arial", 14.25!, FontStyle.Bold, GraphicsUnit.Point, CType(177, Byte))
        Main.LblGenreCaption.Location = New Point(800, 3)
        Main.LblGenreCaption.Size = New Size(79, 22)
        ' LblTotal at y 817 sits right below FilmView, which spans y 42–812.
        Main.LblTotal.Font = New Font("Microsoft Sans Serif", 15.75!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        Main.LblTotal.Location = New Point(3, 817)
        Main.LblTotal.Size = New Size(0, 25)
        ' FilmView uses 9 pt Arial, much smaller than the surrounding labels, and fills most of
        ' the left column (408 x 770).
        Main.FilmView.Font = New Font("Arial", 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Main.FilmView.Location = New Point(3, 42)
        Main.FilmView.Size = New Size(408, 770)
        Main.PicStar7.Location = New Point(638, 723)
        Main.PicStar7.Size = New Size(32, 39)
        Main.PicStar9.Location = New Point(702, 723)
        Main.PicStar9.Size = New Size(32, 39)
        Main.PicStar8.Location = New Point(670, 723)
        Main.PicStar8.Size = New Size(32, 39)
        Main.PicStar6.Location = New Point(606, 723)
        Main.PicStar6.Size = New Size(32, 39)
        Main.PicStar5.Location = New Point(574, 723)
        Main.PicStar5.Size = New Size(32, 39)
        Main.PicStar4.Location = New Point(542, 723)
        Main.PicStar4.Size = New Size(32, 39)
        Main.PicStar3.Location = New Point(510, 723)
        Main.PicStar3.Size = New Size(32, 39)
        Main.PicStar2.Location = New Point(478, 723)
        Main.PicStar2.Size = New Size(32, 39)
        ' Label3 (425–547) and LblRating (from 545) share y 779 and the same 20.25 pt font. They
        ' sit on one line between the cast labels and the critics rating at x 662.
        Main.Label3.Font = New Font("Tahoma", 20.25!, FontStyle.Bold, GraphicsUnit.Point, CType(177, Byte))
        Main.Label3.Location = New Point(425, 779)
        Main.Label3.Size = New Size(122, 33)
        Main.LblRating.Font = New Font("Tahoma", 20.25!, FontStyle.Bold, GraphicsUnit.Point, CType(177, Byte))
        Main.LblRating.Location = New Point(545, 779)
        Main.LblRating.Size = New Size(0, 33)
    End Sub
End Class
