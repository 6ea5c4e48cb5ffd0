''' <summary>
''' Sets a fixed pixel layout on the controls that already belong to Main: positions, sizes, fonts,
''' toolstrip images and tooltips, and a few flags such as visibility. LoadResulotion is the only
''' member. It writes straight into Main's controls through one With block, keeps no state of its
''' own, and returns nothing, so every control it names must exist before it is called. Order
''' matters in two places. The toolstrip items are added in the left-to-right order they will
''' appear. The logo picture box is set up between BeginInit and EndInit before its red pixels are
''' made transparent. The numbers fit together as a grid: captions end where their values begin,
''' rows of equal-width pictures sit edge to edge, and the panels start just under the 59-pixel
''' toolstrip.
''' </summary>
Public Class OrginalRes

    

    ''' <summary>
    ''' The method works only by direct assignment. Apart from the null check on the logo image, it
    ''' computes, reads back and compares nothing. If any control it names is Nothing, a
    ''' NullReferenceException is raised at that line; assignments before it stay applied and those
    ''' after it never run. Each call builds new Font objects, replacing whatever fonts the controls
    ''' held before.
    ''' </summary>
    Sub LoadResulotion()
        ' Every member that starts with a dot below resolves against Main, so these statements
        ' change Main's own controls. A statement moved outside the block must be qualified with
        ' Main explicitly.
        With Main
            ' With x=938 the button sits immediately right of ToolStrip1, which starts at x=0 and
            ' is 938 wide. Because AutoSize is on, the button can grow beyond 87x57 to fit its
            ' image while its top-left corner stays at (938,0).
            .ButFullScreen.AutoSize = True
            .ButFullScreen.Image = Global.TalriRen.My.Resources.Resources.Restore
            .ButFullScreen.Location = New System.Drawing.Point(938, 0)
            .ButFullScreen.Name = "ButFullScreen"
            .ButFullScreen.Size = New System.Drawing.Size(87, 57)
            .ButFullScreen.TabIndex = 173
            .ButFullScreen.UseVisualStyleBackColor = True
            ' The button starts hidden, so it takes no clicks and draws nothing until its Visible
            ' property is set to True.
            .ButFullScreen.Visible = False
            ' Web and PicFiller cover almost the same rectangle. Web is at (357,296) and 196 wide;
            ' PicFiller is at (359,296) and 187 wide; both are 112 high. Whichever control is
            ' visible and higher in z-order is the one seen there, and Web starts hidden.
            .Web.Location = New System.Drawing.Point(357, 296)
            .Web.MinimumSize = New System.Drawing.Size(20, 20)
            .Web.Name = "Web"
            ' With script errors suppressed, the browser control shows no dialog for errors in
            ' page scripts. With scroll bars off, content larger than 196x112 is clipped instead
            ' of scrolled.
            .Web.ScriptErrorsSuppressed = True
            .Web.ScrollBarsEnabled = False
            .Web.Size = New System.Drawing.Size(196, 112)
            .Web.TabIndex = 179
            .Web.Visible = False
            .ToolStrip1.BackColor = System.Drawing.SystemColors.AppWorkspace
            .ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
            ' The array order is the left-to-right order on the strip: four action buttons, a
            ' separator, three view buttons, a separator, then TSTop, TSSettings and TSAbout. The
            ' items are added before their properties are set below. This works because the strip
            ' holds these same item objects, so the later assignments still take effect. The
            ' widths set below add up to 804 pixels (78+78+80+78+6+80+80+80+6+78+80+80), not
            ' counting item margins.
            .ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {.TSFind, .TSReport, .TSTrailer, .TSPlayFilm, .ToolStripSeparator2, .TSViewAll, .TSFavourites, .TSViewed, .ToolStripSeparator3, .TSTop, .TSSettings, .TSAbout})
            .ToolStrip1.Location = New System.Drawing.Point(0, 0)
            .ToolStrip1.Name = "ToolStrip1"
            .ToolStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
            ' The strip's height of 59 matches the y=59 used by MainPanel and CustomPanel1, so
            ' both panels start right under the strip. If this height changes, those two tops need
            ' to change with it.
            .ToolStrip1.Size = New System.Drawing.Size(938, 59)
            .ToolStrip1.TabIndex = 49
            .ToolStrip1.Text = "ToolStrip1"
            ' Every toolstrip button follows the same pattern: image-only display, the image drawn
            ' at its native size (ImageScaling None), and red treated as the transparent colour.
            ' Resource images therefore need a pure red background to look cut out. In Image
            ' display mode the Text strings are not drawn; users see ToolTipText on hover.
            .TSFind.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
            .TSFind.Image = Global.TalriRen.My.Resources.Resources.FindR
            .TSFind.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
            .TSFind.ImageTransparentColor = System.Drawing.Color.Red
            .TSFind.Name = "TSFind"
            .TSFind.Size = New System.Drawing.Size(78, 56)
            .TSFind.Text = "ToolStripButton1"
            ' TextImageRelation only has an effect if DisplayStyle is later changed to include
            ' text. TSFind and TSReport set it here; the other buttons leave theirs as it was.
            .TSFind.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
            .TSFind.ToolTipText = "Find Film Info"
            .TSReport.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
            .TSReport.Image = Global.TalriRen.My.Resources.Resources.ReportR
            .TSReport.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
            .TSReport.ImageTransparentColor = System.Drawing.Color.Red
            .TSReport.Name = "TSReport"
            .TSReport.Size = New System.Drawing.Size(78, 56)
            .TSReport.Text = "ToolStripButton2"
            .TSReport.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
            .TSReport.ToolTipText = "Create Report"
            .TSTrailer.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
            .TSTrailer.Image = Global.TalriRen.My.Resources.Resources.TrailerR
            .TSTrailer.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
            .TSTrailer.ImageTransparentColor = System.Drawing.Color.Red
            .TSTrailer.Name = "TSTrailer"
            .TSTrailer.Size = New System.Drawing.Size(80, 56)
            .TSTrailer.Text = "ToolStripButton3"
            .TSTrailer.ToolTipText = "View Trailers"
            ' No Text is assigned to TSPlayFilm here, so whatever Text it already had is kept. Its
            ' tooltip still comes from the ToolTipText set below.
            .TSPlayFilm.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
            .TSPlayFilm.Image = Global.TalriRen.My.Resources.Resources.PlayFilmR
            .TSPlayFilm.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
            .TSPlayFilm.ImageTransparentColor = System.Drawing.Color.Red
            .TSPlayFilm.Name = "TSPlayFilm"
            .TSPlayFilm.Size = New System.Drawing.Size(78, 56)
            .TSPlayFilm.ToolTipText = "Play Selected Film"
            ' Each separator is 6 wide and 59 high, the same height as the strip. The 6 pixels are
            ' counted in the 804-pixel total of item widths.
            .ToolStripSeparator2.Name = "ToolStripSeparator2"
            .ToolStripSeparator2.Size = New System.Drawing.Size(6, 59)
            .TSViewAll.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
            .TSViewAll.Image = Global.TalriRen.My.Resources.Resources.ViewAllR
            .TSViewAll.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
            .TSViewAll.ImageTransparentColor = System.Drawing.Color.Red
            .TSViewAll.Name = "TSViewAll"
            .TSViewAll.Size = New System.Drawing.Size(80, 56)
            .TSViewAll.Text = "ToolStripButton4"
            .TSViewAll.ToolTipText = "View All films"
            .TSFavourites.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
            .TSFavourites.Image = Global.TalriRen.My.Resources.Resources.FavouritesR
            .TSFavourites.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
            .TSFavourites.ImageTransparentColor = System.Drawing.Color.Red
            .TSFavourites.Name = "TSFavourites"
            .TSFavourites.Size = New System.Drawing.Size(80, 56)
            .TSFavourites.Text = "ToolStripButton5"
            .TSFavourites.ToolTipText = "View Favourits Films"
            .TSViewed.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
            .TSViewed.Image = Global.TalriRen.My.Resources.Resources.ViewedR
            .TSViewed.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
            .TSViewed.ImageTransparentColor = System.Drawing.Color.Red
            .TSViewed.Name = "TSViewed"
            .TSViewed.Size = New System.Drawing.Size(80, 56)
            .TSViewed.Text = "ToolStripButton6"
            .TSViewed.ToolTipText = "View Viewed Films"
            .ToolStripSeparator3.Name = "ToolStripSeparator3"
            .ToolStripSeparator3.Size = New System.Drawing.Size(6, 59)
            ' TSTop is given an image and a size but no Text or ToolTipText, so both keep the
            ' values the button already had.
            .TSTop.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
            .TSTop.Image = Global.TalriRen.My.Resources.Resources.Top10R
            .TSTop.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
            .TSTop.ImageTransparentColor = System.Drawing.Color.Red
            .TSTop.Name = "TSTop"
            .TSTop.Size = New System.Drawing.Size(78, 56)
            .TSSettings.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
            .TSSettings.Image = Global.TalriRen.My.Resources.Resources.SettingsR
            .TSSettings.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
            .TSSettings.ImageTransparentColor = System.Drawing.Color.Red
            .TSSettings.Name = "TSSettings"
            .TSSettings.Size = New System.Drawing.Size(80, 56)
            .TSSettings.Text = "ToolStripButton8"
            .TSSettings.ToolTipText = "Change Settings"
            .TSAbout.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
            .TSAbout.Image = Global.TalriRen.My.Resources.Resources.AboutR
            .TSAbout.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
            .TSAbout.ImageTransparentColor = System.Drawing.Color.Red
            .TSAbout.Name = "TSAbout"
            .TSAbout.Size = New System.Drawing.Size(80, 56)
            .TSAbout.Text = "ToolStripButton7"
            .TSAbout.ToolTipText = "About"
            ' The CType to ISupportInitialize reaches BeginInit and EndInit through the interface.
            ' Both calls must stay paired around the property changes between them, so a new
            ' PictureBox4 setting belongs inside this pair.
            CType(.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
            .PictureBox4.BackColor = System.Drawing.Color.Transparent
            .PictureBox4.Image = Global.TalriRen.My.Resources.Resources.TalriRen
            .PictureBox4.Update()
            .PictureBox4.Refresh()
            ' At (796,0) and 135x58, the logo lies over the right end of ToolStrip1's 938-pixel
            ' band and ends at x=931, 7 pixels short of ButFullScreen at 938. It is one pixel
            ' shorter than the 59-high strip.
            .PictureBox4.Location = New System.Drawing.Point(796, 0)
            .PictureBox4.Name = "PictureBox4"
            .PictureBox4.Size = New System.Drawing.Size(135, 58)
            ' StretchImage scales the picture to exactly 135x58 whatever the source size, without
            ' keeping its aspect ratio.
            .PictureBox4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
            .PictureBox4.TabIndex = 101
            .PictureBox4.TabStop = False
            CType(.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
            ' The null check skips the transparency step when no image was loaded. Inside it,
            ' CType to Bitmap requires the image to really be a Bitmap and throws
            ' InvalidCastException otherwise.
            If Not .PictureBox4.Image Is Nothing Then
                Dim obm3 As Bitmap
                obm3 = CType(.PictureBox4.Image, Bitmap)
                ' MakeTransparent changes the bitmap in place, making every pure red (255,0,0)
                ' pixel fully transparent. This matches the red key the toolstrip buttons use.
                ' Because BackColor is Transparent, the control behind the box shows through those
                ' pixels once the edited bitmap is assigned back to Image.
                obm3.MakeTransparent(System.Drawing.Color.Red)
                .PictureBox4.Image = obm3
            End If
            ' x=-1 pushes the panel's left border one pixel off the left edge. With a width of
            ' 939, its right edge lands at x=938: the same right edge as ToolStrip1 and the spot
            ' where ButFullScreen begins. The height of 500 puts the bottom at y=559.
            .MainPanel.Location = New System.Drawing.Point(-1, 59)
            .MainPanel.Size = New System.Drawing.Size(939, 500)
            ' Label1 and LblYear form a caption and value pair on one row. Label1 spans x 832 to
            ' 870 and LblYear starts at 869, so the value sits against the caption's right edge.
            .Label1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold)
            .Label1.Location = New System.Drawing.Point(832, 165)
            .Label1.Size = New System.Drawing.Size(38, 14)
            ' A width of 0, used here and on LblRating, LblGenre, LblTime, LblDirector, LblCast,
            ' LblUsrCom and LblTotal, shows nothing unless the label's AutoSize is on; in that
            ' case the text sets the width at runtime. Font's last argument is the GDI
            ' character-set byte, and the labels in this method use 0 for some and 177 for others.
            ' The ! suffix makes each point size a Single literal.
            .LblYear.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            .LblYear.Location = New System.Drawing.Point(869, 164)
            .LblYear.Size = New System.Drawing.Size(0, 14)
            ' ButSoundtrack and ButVisual are two 91-wide buttons at y=473, spanning 749 to 840
            ' and 846 to 937. That leaves a 6-pixel gap between them, with the second ending just
            ' inside x=938.
            .ButSoundtrack.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            .ButSoundtrack.Location = New System.Drawing.Point(749, 473)
            .ButSoundtrack.Size = New System.Drawing.Size(91, 24)
            .ButVisual.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            .ButVisual.Location = New System.Drawing.Point(846, 473)
            .ButVisual.Size = New System.Drawing.Size(91, 24)
            .ButSearch.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            ' ButSearch spans x 3 to 92, and CmbGenre runs from 98 to 327 on the same top row.
            ' FilmView starts at x=3 and is 324 wide, so it also ends at 327, and the combo and
            ' the list share a right edge.
            .ButSearch.Location = New System.Drawing.Point(3, 3)
            .ButSearch.Size = New System.Drawing.Size(89, 23)
            .PicFiller.Location = New System.Drawing.Point(359, 296)
            .PicFiller.Size = New System.Drawing.Size(187, 112)
            ' PictureBox6 at y=2 and PictureBox5 at y=273 are 253x16 bands above and below the
            ' poster column. CenterImage draws their image unscaled in the middle, clipping
            ' anything larger than 253x16.
            .PictureBox6.Location = New System.Drawing.Point(326, 2)
            .PictureBox6.Size = New System.Drawing.Size(253, 16)

            .PictureBox6.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
            .PictureBox5.Location = New System.Drawing.Point(327, 273)
            .PictureBox5.Size = New System.Drawing.Size(253, 16)

            .PictureBox5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
            ' LblParental runs from x 184 to 735 at y=483, ending before ButSoundtrack starts at
            ' 749.
            .LblParental.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
            .LblParental.Location = New System.Drawing.Point(184, 483)
            .LblParental.Size = New System.Drawing.Size(551, 14)
            ' The two scores sit side by side at y=433: LblCriticsRating spans 496 to 536 and
            ' LblUsersRating spans 542 to 582. Their captions, LblCritics and LblUsers, sit below
            ' at y=454, each offset by at most 2 pixels from its score.
            .LblUsersRating.Font = New System.Drawing.Font("Verdana", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            .LblUsersRating.Location = New System.Drawing.Point(542, 433)
            .LblUsersRating.Size = New System.Drawing.Size(40, 23)
            .LblUsers.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
            .LblUsers.Location = New System.Drawing.Point(543, 454)
            .LblUsers.Size = New System.Drawing.Size(42, 16)
            .LblCriticsRating.Font = New System.Drawing.Font("Verdana", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            .LblCriticsRating.Location = New System.Drawing.Point(496, 433)
            .LblCriticsRating.Size = New System.Drawing.Size(40, 23)
            .LblCritics.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
            .LblCritics.Location = New System.Drawing.Point(494, 454)
            .LblCritics.Size = New System.Drawing.Size(47, 16)
            .LblBoxOffice.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
            ' LblBoxOffice starts at y=255, just under PicFilm, whose bottom is at 36+216=252.
            .LblBoxOffice.Location = New System.Drawing.Point(328, 255)
            .LblBoxOffice.Size = New System.Drawing.Size(250, 15)
            .Label3.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
            ' Label3 spans x 330 to 416 and LblRating starts at 413, overlapping the caption by 3
            ' pixels on the same y=433 row.
            .Label3.Location = New System.Drawing.Point(330, 433)
            .Label3.Size = New System.Drawing.Size(86, 23)
            .LblRating.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
            .LblRating.Location = New System.Drawing.Point(413, 433)
            .LblRating.Size = New System.Drawing.Size(0, 23)
            .LblGenre.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
            ' LblGenre at x=632 follows LblGenreCaption, which spans 582 to 637, on the y=9 row.
            ' LblGenreCaption is set further down.
            .LblGenre.Location = New System.Drawing.Point(632, 9)
            .LblGenre.Size = New System.Drawing.Size(0, 16)
            .LblTime.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            ' LblTime at x=869 follows Label6, which spans 828 to 874, on the same top row as the
            ' genre pair.
            .LblTime.Location = New System.Drawing.Point(869, 10)
            .LblTime.Size = New System.Drawing.Size(0, 14)
            .Label6.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold)
            .Label6.Location = New System.Drawing.Point(828, 9)
            .Label6.Size = New System.Drawing.Size(46, 16)
            ' Panel2 is at x=585 and 353 wide, so its right edge at 938 matches TxtPlot's
            ' (585+353). Its bottom is at y=321, above Label2 at 324.
            .Panel2.Location = New System.Drawing.Point(585, 242)
            .Panel2.Size = New System.Drawing.Size(353, 79)
            .Label5.Font = New System.Drawing.Font("Arial", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(177, Byte))
            ' Location is relative to each control's parent, so these small values place the
            ' controls inside whatever container holds them. Label5 spans 3 to 60 and Label4 spans
            ' 22 to 60, so both end at 60, where LblDirector and LblCast begin. The two values
            ' therefore line up in one column, on rows 0 and 27.
            .Label5.Location = New System.Drawing.Point(3, 0)
            .Label5.Size = New System.Drawing.Size(57, 14)
            .LblDirector.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            .LblDirector.Location = New System.Drawing.Point(60, 0)
            .LblDirector.Size = New System.Drawing.Size(0, 14)
            ' PicCountry at (298,17) sits under LblCountry, which spans 291 to 348 on row 0.
            .PicCountry.Location = New System.Drawing.Point(298, 17)
            .PicCountry.Size = New System.Drawing.Size(41, 24)
            .LblCountry.Font = New System.Drawing.Font("Arial", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(177, Byte))
            .LblCountry.Location = New System.Drawing.Point(291, 0)
            .LblCountry.Size = New System.Drawing.Size(57, 14)
            .LblCast.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            .LblCast.Location = New System.Drawing.Point(60, 27)
            .LblCast.Size = New System.Drawing.Size(0, 14)
            .Label4.Font = New System.Drawing.Font("Arial", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(177, Byte))
            .Label4.Location = New System.Drawing.Point(22, 27)
            .Label4.Size = New System.Drawing.Size(38, 14)
            ' PicTrailer and WMP share the exact rectangle (359,289) at 187x112, so only the one
            ' that is visible and on top is seen. PictureBox1 spans 329 to 360 and PictureBox3
            ' spans 546 to 580; they sit on either side of the 359 to 546 area (359+187=546).
            .PicTrailer.Location = New System.Drawing.Point(359, 289)
            .PicTrailer.Size = New System.Drawing.Size(187, 112)
            ' The ten PicStar boxes step 22 pixels from x=345, the same as each star's width, so
            ' they touch edge to edge. PicStar10 lands at 345+9×22=543 and the row ends at 565.
            ' The assignment order below (7, 9, 8, 6...) has no effect; only the coordinates
            ' matter.
            .PicStar10.Location = New System.Drawing.Point(543, 411)
            .PicStar10.Size = New System.Drawing.Size(22, 21)
            .PictureBox3.Location = New System.Drawing.Point(546, 287)
            .PictureBox3.Size = New System.Drawing.Size(34, 123)
            .PicStar1.Location = New System.Drawing.Point(345, 411)
            .PicStar1.Size = New System.Drawing.Size(22, 21)
            .WMP.Location = New System.Drawing.Point(359, 289)
            .WMP.Size = New System.Drawing.Size(187, 112)
            .PictureBox1.Location = New System.Drawing.Point(329, 287)
            .PictureBox1.Size = New System.Drawing.Size(31, 124)
            ' PicFilm at (359,36) is 191x216. PictureBox2 behind it, at (327,2) and 252x286, ends
            ' at y=288, one pixel below the top of the side boxes at 287.
            .PicFilm.Location = New System.Drawing.Point(359, 36)
            .PicFilm.Size = New System.Drawing.Size(191, 216)
            .PictureBox2.Location = New System.Drawing.Point(327, 2)
            .PictureBox2.Size = New System.Drawing.Size(252, 286)
            .CmbGenre.Font = New System.Drawing.Font("Aharoni", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
            .CmbGenre.Location = New System.Drawing.Point(98, 4)
            .CmbGenre.Size = New System.Drawing.Size(229, 21)
            ' TxtPlot spans y 28 to 163, just above Label1 and LblYear at 164 to 165 and
            ' LblUserComments at 166. Its right edge is at 938.
            .TxtPlot.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
            .TxtPlot.Location = New System.Drawing.Point(585, 28)
            .TxtPlot.Size = New System.Drawing.Size(353, 135)
            .Label2.Font = New System.Drawing.Font("Arial", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(177, Byte))
            ' Label2 is a caption at y=324 for Panel1, which starts 17 pixels lower at 341. Panel1
            ' is 129 high, so it ends at 470, above the buttons at 473.
            .Label2.Location = New System.Drawing.Point(582, 324)
            .Label2.Size = New System.Drawing.Size(86, 14)
            .Panel1.Location = New System.Drawing.Point(585, 341)
            .Panel1.Size = New System.Drawing.Size(354, 129)
            ' There are five recommendation slots. Each is a 63x87 picture with a 63x34 text box
            ' directly under it at y=90 (3+87). Columns step 69 pixels (63 plus a 6-pixel gap): 8,
            ' 77, 146, 215, 284. The fifth ends at 347, inside Panel1's width of 354.
            .TxtRec5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
            .TxtRec5.Location = New System.Drawing.Point(284, 90)
            .TxtRec5.Size = New System.Drawing.Size(63, 34)
            .PicRec5.Location = New System.Drawing.Point(284, 3)
            .PicRec5.Size = New System.Drawing.Size(63, 87)
            .TxtRec4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
            .TxtRec4.Location = New System.Drawing.Point(215, 90)
            .TxtRec4.Size = New System.Drawing.Size(63, 34)
            .TxtRec3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
            .TxtRec3.Location = New System.Drawing.Point(146, 90)
            .TxtRec3.Size = New System.Drawing.Size(63, 34)
            .TxtRec2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
            .TxtRec2.Location = New System.Drawing.Point(77, 90)
            .TxtRec2.Size = New System.Drawing.Size(63, 34)
            .TxtRec1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
            .TxtRec1.Location = New System.Drawing.Point(8, 90)
            .TxtRec1.Size = New System.Drawing.Size(63, 34)
            .PicRec4.Location = New System.Drawing.Point(215, 3)
            .PicRec4.Size = New System.Drawing.Size(63, 87)
            .PicRec3.Location = New System.Drawing.Point(146, 3)
            .PicRec3.Size = New System.Drawing.Size(63, 87)
            .PicRec2.Location = New System.Drawing.Point(77, 3)
            .PicRec2.Size = New System.Drawing.Size(63, 87)
            .PicRec1.Location = New System.Drawing.Point(8, 3)
            .PicRec1.Size = New System.Drawing.Size(63, 87)
            .LblUsrCom.Font = New System.Drawing.Font("Tahoma", 9.0!)
            ' LblUsrCom at y=180 starts exactly where LblUserComments ends (166+14).
            .LblUsrCom.Location = New System.Drawing.Point(582, 180)
            .LblUsrCom.Size = New System.Drawing.Size(0, 14)
            .LblUserComments.Font = New System.Drawing.Font("Arial", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(177, Byte))
            .LblUserComments.Location = New System.Drawing.Point(582, 166)
            .LblUserComments.Size = New System.Drawing.Size(104, 14)
            .LblGenreCaption.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
            .LblGenreCaption.Location = New System.Drawing.Point(582, 9)
            .LblGenreCaption.Size = New System.Drawing.Size(55, 16)
            .LblTotal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            ' LblTotal at y=473 sits just under FilmView, which ends at 29+441=470.
            .LblTotal.Location = New System.Drawing.Point(4, 473)
            .LblTotal.Size = New System.Drawing.Size(0, 13)
            .FilmView.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            .FilmView.Location = New System.Drawing.Point(3, 29)
            .FilmView.Size = New System.Drawing.Size(324, 441)
            .PicStar7.Location = New System.Drawing.Point(477, 411)
            .PicStar7.Size = New System.Drawing.Size(22, 21)
            .PicStar9.Location = New System.Drawing.Point(521, 411)
            .PicStar9.Size = New System.Drawing.Size(22, 21)
            .PicStar8.Location = New System.Drawing.Point(499, 411)
            .PicStar8.Size = New System.Drawing.Size(22, 21)
            .PicStar6.Location = New System.Drawing.Point(455, 411)
            .PicStar6.Size = New System.Drawing.Size(22, 21)
            .PicStar5.Location = New System.Drawing.Point(433, 411)
            .PicStar5.Size = New System.Drawing.Size(22, 21)
            .PicStar4.Location = New System.Drawing.Point(411, 411)
            .PicStar4.Size = New System.Drawing.Size(22, 21)
            .PicStar3.Location = New System.Drawing.Point(389, 411)
            .PicStar3.Size = New System.Drawing.Size(22, 21)
            .PicStar2.Location = New System.Drawing.Point(367, 411)
            .PicStar2.Size = New System.Drawing.Size(22, 21)
            ' CustomPanel1 has the same origin as MainPanel, but its width of 943 ends at x=942, 4
            ' pixels past MainPanel's edge. The grid controls below stay within x 907 and y 486,
            ' so they fit inside 943x500.
            .CustomPanel1.Location = New System.Drawing.Point(-1, 59)
            .CustomPanel1.Size = New System.Drawing.Size(943, 500)
            ' LblCast1 to LblCast3 stack at x=325 at y 416, 433 and 449. PicCast1 to PicCast3 are
            ' 47x61 at x 373, 448 and 525, all at y=413.
            .LblCast3.Font = New System.Drawing.Font("Tahoma", 9.0!)
            .LblCast3.Location = New System.Drawing.Point(325, 449)
            .LblCast3.Size = New System.Drawing.Size(42, 14)
            .LblCast2.Font = New System.Drawing.Font("Tahoma", 9.0!)
            .LblCast2.Location = New System.Drawing.Point(325, 433)
            .LblCast2.Size = New System.Drawing.Size(42, 14)
            .LblCast1.Font = New System.Drawing.Font("Tahoma", 9.0!)
            .LblCast1.Location = New System.Drawing.Point(325, 416)
            .LblCast1.Size = New System.Drawing.Size(42, 14)
            .PicCast3.Location = New System.Drawing.Point(525, 413)
            .PicCast3.Size = New System.Drawing.Size(47, 61)
            .PicCast2.Location = New System.Drawing.Point(448, 413)
            .PicCast2.Size = New System.Drawing.Size(47, 61)
            .PicCast1.Location = New System.Drawing.Point(373, 413)
            .PicCast1.Size = New System.Drawing.Size(47, 61)
            ' The PictureBox7 to PictureBox34 groups form four horizontal bands, 11 high, at y 11,
            ' 130, 250 and 370. Each band is seven overlapping pieces that together cover one
            ' continuous stretch. For y=370: 33 to 275, 221 to 406, 348 to 590, 536 to 721, 505 to
            ' 747, 693 to 878 and 665 to 907, giving x 33 to 907 with no gap.
            .PictureBox28.Location = New System.Drawing.Point(665, 370)
            .PictureBox28.Size = New System.Drawing.Size(242, 11)
            .PictureBox29.Location = New System.Drawing.Point(505, 370)
            .PictureBox29.Size = New System.Drawing.Size(242, 11)
            .PictureBox30.Location = New System.Drawing.Point(693, 370)
            .PictureBox30.Size = New System.Drawing.Size(185, 11)
            .PictureBox31.Location = New System.Drawing.Point(348, 370)
            .PictureBox31.Size = New System.Drawing.Size(242, 11)
            .PictureBox32.Location = New System.Drawing.Point(536, 370)
            .PictureBox32.Size = New System.Drawing.Size(185, 11)
            .PictureBox33.Location = New System.Drawing.Point(33, 370)
            .PictureBox33.Size = New System.Drawing.Size(242, 11)
            .PictureBox34.Location = New System.Drawing.Point(221, 370)
            .PictureBox34.Size = New System.Drawing.Size(185, 11)
            ' Each band sits just above a thumbnail row: 11+11=22 is under 28, 130+11=141 is under
            ' 147, and 250+11=261 is under 267. The y=370 band ends at 381, above LblFilmName at
            ' 384.
            .PictureBox21.Location = New System.Drawing.Point(665, 250)
            .PictureBox21.Size = New System.Drawing.Size(242, 11)
            .PictureBox22.Location = New System.Drawing.Point(505, 250)
            .PictureBox22.Size = New System.Drawing.Size(242, 11)
            .PictureBox23.Location = New System.Drawing.Point(693, 250)
            .PictureBox23.Size = New System.Drawing.Size(185, 11)
            .PictureBox24.Location = New System.Drawing.Point(348, 250)
            .PictureBox24.Size = New System.Drawing.Size(242, 11)
            .PictureBox25.Location = New System.Drawing.Point(536, 250)
            .PictureBox25.Size = New System.Drawing.Size(185, 11)
            .PictureBox26.Location = New System.Drawing.Point(33, 250)
            .PictureBox26.Size = New System.Drawing.Size(242, 11)
            .PictureBox27.Location = New System.Drawing.Point(221, 250)
            .PictureBox27.Size = New System.Drawing.Size(185, 11)
            .PictureBox14.Location = New System.Drawing.Point(665, 130)
            .PictureBox14.Size = New System.Drawing.Size(242, 11)
            .PictureBox15.Location = New System.Drawing.Point(505, 130)
            .PictureBox15.Size = New System.Drawing.Size(242, 11)
            .PictureBox16.Location = New System.Drawing.Point(693, 130)
            .PictureBox16.Size = New System.Drawing.Size(185, 11)
            .PictureBox17.Location = New System.Drawing.Point(348, 130)
            .PictureBox17.Size = New System.Drawing.Size(242, 11)
            .PictureBox18.Location = New System.Drawing.Point(536, 130)
            .PictureBox18.Size = New System.Drawing.Size(185, 11)
            .PictureBox19.Location = New System.Drawing.Point(33, 130)
            .PictureBox19.Size = New System.Drawing.Size(242, 11)
            .PictureBox20.Location = New System.Drawing.Point(221, 130)
            .PictureBox20.Size = New System.Drawing.Size(185, 11)
            .PictureBox13.Location = New System.Drawing.Point(665, 11)
            .PictureBox13.Size = New System.Drawing.Size(242, 11)
            .PictureBox11.Location = New System.Drawing.Point(505, 11)
            .PictureBox11.Size = New System.Drawing.Size(242, 11)
            .PictureBox12.Location = New System.Drawing.Point(693, 11)
            .PictureBox12.Size = New System.Drawing.Size(185, 11)
            .PictureBox9.Location = New System.Drawing.Point(348, 11)
            .PictureBox9.Size = New System.Drawing.Size(242, 11)
            .PictureBox10.Location = New System.Drawing.Point(536, 11)
            .PictureBox10.Size = New System.Drawing.Size(185, 11)
            .PictureBox7.Location = New System.Drawing.Point(33, 11)
            .PictureBox7.Size = New System.Drawing.Size(242, 11)
            .PictureBox8.Location = New System.Drawing.Point(221, 11)
            .PictureBox8.Size = New System.Drawing.Size(185, 11)
            ' The ten PicNStar boxes step 22 from x=39. Pic10Star is at 39+9×22=237, so the row
            ' ends at 259. At y=416 the row starts 2 pixels below LblFilmName's bottom
            ' (384+30=414).
            .Pic10Star.Location = New System.Drawing.Point(237, 416)
            .Pic10Star.Size = New System.Drawing.Size(22, 21)
            .Pic1Star.Location = New System.Drawing.Point(39, 416)
            .Pic1Star.Size = New System.Drawing.Size(22, 21)
            .Pic7Star.Location = New System.Drawing.Point(171, 416)
            .Pic7Star.Size = New System.Drawing.Size(22, 21)
            .Pic9Star.Location = New System.Drawing.Point(215, 416)
            .Pic9Star.Size = New System.Drawing.Size(22, 21)
            .Pic8Star.Location = New System.Drawing.Point(193, 416)
            .Pic8Star.Size = New System.Drawing.Size(22, 21)
            .Pic6Star.Location = New System.Drawing.Point(149, 416)
            .Pic6Star.Size = New System.Drawing.Size(22, 21)
            .Pic5Star.Location = New System.Drawing.Point(127, 416)
            .Pic5Star.Size = New System.Drawing.Size(22, 21)
            .Pic4Star.Location = New System.Drawing.Point(105, 416)
            .Pic4Star.Size = New System.Drawing.Size(22, 21)
            .Pic3Star.Location = New System.Drawing.Point(83, 416)
            .Pic3Star.Size = New System.Drawing.Size(22, 21)
            .Pic2Star.Location = New System.Drawing.Point(61, 416)
            .Pic2Star.Size = New System.Drawing.Size(22, 21)
            ' LblFilmName spans x 34 to 477, starting one pixel right of the bands' left end at
            ' 33.
            .LblFilmName.Font = New System.Drawing.Font("Verdana", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            .LblFilmName.Location = New System.Drawing.Point(34, 384)
            .LblFilmName.Size = New System.Drawing.Size(443, 30)
            ' The thumbnails form three rows of ten, each 72x94. Row A is at y=28, B at 147 and C
            ' at 267, with bottoms at 122, 241 and 361. Columns are at 38, 127, 215, 303, 392,
            ' 480, 568, 655, 743 and 830, steps of 87 to 89, so the last column ends at 902,
            ' inside the 907 end of the band above each row.
            .CPic10.Location = New System.Drawing.Point(830, 267)
            .CPic10.Size = New System.Drawing.Size(72, 94)
            .CPic9.Location = New System.Drawing.Point(743, 267)
            .CPic9.Size = New System.Drawing.Size(72, 94)
            .APic10.Location = New System.Drawing.Point(830, 28)
            .APic10.Size = New System.Drawing.Size(72, 94)
            .BPic10.Location = New System.Drawing.Point(830, 147)
            .BPic10.Size = New System.Drawing.Size(72, 94)
            .BPic9.Location = New System.Drawing.Point(743, 147)
            .BPic9.Size = New System.Drawing.Size(72, 94)
            .APic9.Location = New System.Drawing.Point(743, 28)
            .APic9.Size = New System.Drawing.Size(72, 94)
            .CPic8.Location = New System.Drawing.Point(655, 267)
            .CPic8.Size = New System.Drawing.Size(72, 94)
            .CPic6.Location = New System.Drawing.Point(480, 267)
            .CPic6.Size = New System.Drawing.Size(72, 94)
            .CPic5.Location = New System.Drawing.Point(392, 267)
            .CPic5.Size = New System.Drawing.Size(72, 94)
            .CPic7.Location = New System.Drawing.Point(568, 267)
            .CPic7.Size = New System.Drawing.Size(72, 94)
            .CPic4.Location = New System.Drawing.Point(303, 267)
            .CPic4.Size = New System.Drawing.Size(72, 94)
            .CPic2.Location = New System.Drawing.Point(127, 267)
            .CPic2.Size = New System.Drawing.Size(72, 94)
            .CPic1.Location = New System.Drawing.Point(38, 267)
            .CPic1.Size = New System.Drawing.Size(72, 94)
            .CPic3.Location = New System.Drawing.Point(215, 267)
            .CPic3.Size = New System.Drawing.Size(72, 94)
            .BPic8.Location = New System.Drawing.Point(655, 147)
            .BPic8.Size = New System.Drawing.Size(72, 94)
            .BPic6.Location = New System.Drawing.Point(480, 147)
            .BPic6.Size = New System.Drawing.Size(72, 94)
            .BPic5.Location = New System.Drawing.Point(392, 147)
            .BPic5.Size = New System.Drawing.Size(72, 94)
            .BPic7.Location = New System.Drawing.Point(568, 147)
            .BPic7.Size = New System.Drawing.Size(72, 94)
            .BPic4.Location = New System.Drawing.Point(303, 147)
            .BPic4.Size = New System.Drawing.Size(72, 94)
            .BPic2.Location = New System.Drawing.Point(127, 147)
            .BPic2.Size = New System.Drawing.Size(72, 94)
            .BPic1.Location = New System.Drawing.Point(38, 147)
            .BPic1.Size = New System.Drawing.Size(72, 94)
            .BPic3.Location = New System.Drawing.Point(215, 147)
            .BPic3.Size = New System.Drawing.Size(72, 94)
            .APic8.Location = New System.Drawing.Point(655, 28)
            .APic8.Size = New System.Drawing.Size(72, 94)
            .APic6.Location = New System.Drawing.Point(480, 28)
            .APic6.Size = New System.Drawing.Size(72, 94)
            .APic5.Location = New System.Drawing.Point(392, 28)
            .APic5.Size = New System.Drawing.Size(72, 94)
            .APic7.Location = New System.Drawing.Point(568, 28)
            .APic7.Size = New System.Drawing.Size(72, 94)
            .APic4.Location = New System.Drawing.Point(303, 28)
            .APic4.Size = New System.Drawing.Size(72, 94)
            ' APic2 is at x=126, while BPic2 and CPic2 are at 127.
            .APic2.Location = New System.Drawing.Point(126, 28)
            .APic2.Size = New System.Drawing.Size(72, 94)
            .ButNext.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
            ' ButPrev spans 749 to 825 and ButNext spans 831 to 907 at y=462, with bottoms at 486.
            ' ButNext's right edge matches the 907 end of the bands.
            .ButNext.Location = New System.Drawing.Point(831, 462)
            .ButNext.Size = New System.Drawing.Size(76, 24)
            .ButPrev.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
            .ButPrev.Location = New System.Drawing.Point(749, 462)
            .ButPrev.Size = New System.Drawing.Size(76, 24)
            .APic1.Location = New System.Drawing.Point(38, 28)
            .APic1.Size = New System.Drawing.Size(72, 94)
            .APic3.Location = New System.Drawing.Point(215, 28)
            .APic3.Size = New System.Drawing.Size(72, 94)
            ' PictureBox35 to PictureBox38 take the same rectangle as PictureBox13, 14, 21 and 28,
            ' the rightmost piece of each band. Each pair covers the same 242x11 area, and z-order
            ' decides which one is drawn.
            .PictureBox35.Location = New System.Drawing.Point(665, 11)
            .PictureBox35.Size = New System.Drawing.Size(242, 11)
            .PictureBox36.Location = New System.Drawing.Point(665, 130)
            .PictureBox36.Size = New System.Drawing.Size(242, 11)
            .PictureBox37.Location = New System.Drawing.Point(665, 250)
            .PictureBox37.Size = New System.Drawing.Size(242, 11)
            .PictureBox38.Location = New System.Drawing.Point(665, 370)
            .PictureBox38.Size = New System.Drawing.Size(242, 11)
            ' PictureBox39 to PictureBox58, twenty boxes in all, are placed at the top band's
            ' right end, (665,11) at 242x11. PictureBox54 and PictureBox51 are at 664, one pixel
            ' further left. Because they overlap almost completely, z-order decides which one is
            ' seen there.
            .PictureBox45.Location = New System.Drawing.Point(665, 11)
            .PictureBox45.Size = New System.Drawing.Size(242, 11)
            .PictureBox44.Location = New System.Drawing.Point(665, 11)
            .PictureBox44.Size = New System.Drawing.Size(242, 11)
            .PictureBox43.Location = New System.Drawing.Point(665, 11)
            .PictureBox43.Size = New System.Drawing.Size(242, 11)
            .PictureBox42.Location = New System.Drawing.Point(665, 11)
            .PictureBox42.Size = New System.Drawing.Size(242, 11)
            .PictureBox41.Location = New System.Drawing.Point(665, 11)
            .PictureBox41.Size = New System.Drawing.Size(242, 11)
            .PictureBox40.Location = New System.Drawing.Point(665, 11)
            .PictureBox40.Size = New System.Drawing.Size(242, 11)
            .PictureBox39.Location = New System.Drawing.Point(665, 11)
            .PictureBox39.Size = New System.Drawing.Size(242, 11)
            .PictureBox58.Location = New System.Drawing.Point(665, 11)
            .PictureBox58.Size = New System.Drawing.Size(242, 11)
            .PictureBox57.Location = New System.Drawing.Point(665, 11)
            .PictureBox57.Size = New System.Drawing.Size(242, 11)
            .PictureBox56.Location = New System.Drawing.Point(665, 11)
            .PictureBox56.Size = New System.Drawing.Size(242, 11)
            .PictureBox55.Location = New System.Drawing.Point(665, 11)
            .PictureBox55.Size = New System.Drawing.Size(242, 11)
            .PictureBox54.Location = New System.Drawing.Point(664, 11)
            .PictureBox54.Size = New System.Drawing.Size(242, 11)
            .PictureBox53.Location = New System.Drawing.Point(665, 11)
            .PictureBox53.Size = New System.Drawing.Size(242, 11)
            .PictureBox52.Location = New System.Drawing.Point(665, 11)
            .PictureBox52.Size = New System.Drawing.Size(242, 11)
            .PictureBox51.Location = New System.Drawing.Point(664, 11)
            .PictureBox51.Size = New System.Drawing.Size(242, 11)
            .PictureBox50.Location = New System.Drawing.Point(665, 11)
            .PictureBox50.Size = New System.Drawing.Size(242, 11)
            .PictureBox49.Location = New System.Drawing.Point(665, 11)
            .PictureBox49.Size = New System.Drawing.Size(242, 11)
            .PictureBox48.Location = New System.Drawing.Point(665, 11)
            .PictureBox48.Size = New System.Drawing.Size(242, 11)
            .PictureBox47.Location = New System.Drawing.Point(665, 11)
            .PictureBox47.Size = New System.Drawing.Size(242, 11)
            .PictureBox46.Location = New System.Drawing.Point(665, 11)
            .PictureBox46.Size = New System.Drawing.Size(242, 11)
        End With
    End Sub
End Class
