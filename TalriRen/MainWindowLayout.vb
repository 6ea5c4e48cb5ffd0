''' <summary>
''' Lays out the controls reached through Main by assigning fixed pixel positions, sizes, fonts,
''' text alignment and image modes. LoadResuloution is the only method, and it takes no input and
''' returns nothing. It reads no values and calculates nothing, so calling it again reapplies the
''' same layout over any changes other code has made. The numbers are not derived from each other
''' but are chosen so that neighbouring controls share edges. Moving one control usually means
''' adjusting the others that line up with it. Each Location is relative to that control's own
''' parent container.
''' </summary>
Public Class MainWindowLayout

    ''' <summary>
    ''' Each control is touched independently, so the statement order only matters within a control.
    ''' For example, AutoSize is set before Size, and with AutoSize on the label may resize itself
    ''' away from the Size given. Every control named through Main must already exist when this
    ''' runs, or the first property access on it throws a NullReferenceException.
    ''' </summary>
    Sub LoadResuloution()
        ' MainPanel starts one pixel left of its parent's edge (x -1) and 59 px down, so with
        ' width 1030 it spans x -1 to 1029. The right-hand controls below end at x 1019: TxtPlot
        ' 656 + 363, Panel2 657 + 362 and Panel1 658 + 361.
        Main.MainPanel.Location = New Point(-1, 59)
        Main.MainPanel.Size = New Size(1030, 770)
        ' PictureBox3 (x 622 to 656) and PictureBox1 (x 375 to 406) bracket the band from y 365 to
        ' 518 where PicFiller, PicTrailer, WMP and Web sit. Its right edge at 656 matches
        ' PictureBox2 (374 + 282) and PicStar10 (628 + 28).
        Main.PictureBox3.Location = New Point(622, 365)
        Main.PictureBox3.Size = New Size(34, 153)
        Main.PictureBox3.SizeMode = PictureBoxSizeMode.StretchImage
        ' The last Font argument is the GDI character set byte, and the controls here use either
        ' 177 or 0. Keep the same value when copying a font line to a similar control.
        Main.Label1.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        ' Label1 at y 238 is 3 px below TxtPlot's bottom edge (24 + 211 = 235). It is on the same
        ' line as LblUserComments (654, 238) and LblYear (898, 235).
        Main.Label1.Location = New Point(851, 238)
        Main.Label1.Size = New Size(56, 19)
        Main.LblYear.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Main.LblYear.Location = New Point(898, 235)
        Main.LblYear.Size = New Size(0, 24)
        ' ButSoundtrack (x 790 to 920) and ButVisual (x 927 to 1018) share y 623 with a 7 px gap
        ' between them. They sit 6 px below Panel1's bottom (482 + 135 = 617), and ButVisual's
        ' right edge matches LblParental's (3 + 1015 = 1018).
        Main.ButSoundtrack.Font = New System.Drawing.Font("Tahoma", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Main.ButSoundtrack.Location = New Point(790, 623)
        Main.ButSoundtrack.Size = New Size(130, 30)
        Main.ButVisual.Font = New System.Drawing.Font("Tahoma", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Main.ButVisual.Location = New Point(927, 623)
        Main.ButVisual.Size = New Size(91, 30)
        Main.ButSearch.Font = New System.Drawing.Font("Tahoma", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ' ButSearch takes the top-left 100x30 cell, and FilmView starts 3 px below it at y 36.
        ' CmbGenre, to its right, ends at x 374 (116 + 258), the same x where FilmView ends (3 +
        ' 371) and PictureBox2 begins.
        Main.ButSearch.Location = New Point(3, 3)
        Main.ButSearch.Size = New Size(100, 30)
        ' PicFiller and PicTrailer (x 405) and WMP and Web (x 403) all fill the 365 to 518 band.
        ' Because they overlap, which one shows depends on their z-order and Visible state, and
        ' neither is changed here.
        Main.PicFiller.Location = New Point(405, 365)
        Main.PicFiller.Size = New Size(219, 153)
        ' PictureBox6 (y 4 to 22) and PictureBox5 (y 348 to 364) are thin bands at the top and
        ' bottom of PictureBox2 (y 4 to 364), and all three start at x 374. PictureBox5's bottom
        ' meets the top of the band at 365.
        Main.PictureBox6.Location = New Point(374, 4)
        Main.PictureBox6.Size = New Size(282, 18)
        Main.PictureBox6.SizeMode = PictureBoxSizeMode.StretchImage
        Main.PictureBox5.Location = New Point(374, 348)
        Main.PictureBox5.Size = New Size(283, 16)
        Main.PictureBox5.SizeMode = PictureBoxSizeMode.StretchImage
        Main.LblParental.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Main.LblParental.Location = New Point(3, 660)
        Main.LblParental.Size = New Size(1015, 24)
        ' LblParental stretches across x 3 to 1018 with centred text, so text of any length stays
        ' centred as long as the label's fixed width is kept.
        Main.LblParental.TextAlign = ContentAlignment.MiddleCenter
        ' LblCriticsRating (x 537 to 594) and LblUsersRating (x 605 to 656) sit at y 588. Each has
        ' a caption below it at y 619: LblCritics at x 532 and LblUsers at x 600. The fixed widths
        ' with MiddleCenter keep each value centred in its own slot.
        Main.LblUsersRating.Font = New System.Drawing.Font("Verdana", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Main.LblUsersRating.Location = New Point(605, 588)
        Main.LblUsersRating.Size = New Size(51, 35)
        Main.LblUsersRating.TextAlign = ContentAlignment.MiddleCenter
        ' With AutoSize on, the label fits itself to its Text and Font, so the Size set next can
        ' be overridden whenever either changes.
        Main.LblUsers.AutoSize = True
        Main.LblUsers.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Main.LblUsers.Location = New Point(600, 619)
        Main.LblUsers.Size = New Size(64, 22)
        Main.LblCriticsRating.Font = New System.Drawing.Font("Verdana", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Main.LblCriticsRating.Location = New Point(537, 588)
        Main.LblCriticsRating.Size = New Size(57, 35)
        Main.LblCriticsRating.TextAlign = ContentAlignment.MiddleCenter
        Main.LblCritics.AutoSize = True
        Main.LblCritics.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Main.LblCritics.Location = New Point(532, 619)
        Main.LblCritics.Size = New Size(70, 22)
        ' LblBoxOffice (y 322 to 345) fills the gap between PicFilm's bottom (30 + 286 = 316) and
        ' PictureBox5 at 348. Its 281 width covers the same 375 to 656 column.
        Main.LblBoxOffice.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Main.LblBoxOffice.Location = New Point(375, 322)
        Main.LblBoxOffice.Size = New Size(281, 23)
        Main.LblBoxOffice.TextAlign = ContentAlignment.MiddleCenter
        ' LblGenre and LblTime start at zero width on y 0 and grow rightwards from x 715 and x 903
        ' as their text is set. They sit beside the captions LblGenreCaption (653) and Label6
        ' (851).
        Main.LblGenre.AutoSize = True
        Main.LblGenre.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Main.LblGenre.Location = New Point(715, 0)
        Main.LblGenre.Size = New Size(0, 24)
        Main.LblTime.AutoSize = True
        Main.LblTime.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Main.LblTime.Location = New Point(903, 0)
        Main.LblTime.Size = New Size(0, 24)
        Main.Label6.AutoSize = True
        Main.Label6.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Main.Label6.Location = New Point(851, 3)
        Main.Label6.Size = New Size(56, 19)
        ' Panel2 spans y 335 to 463 and Panel1 spans y 482 to 617, with Label2 at y 464 between
        ' them.
        Main.Panel2.Location = New Point(657, 335)
        Main.Panel2.Size = New Size(362, 128)
        Main.Label5.AutoSize = True
        Main.Label5.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        ' Label5, LblDirector, PicCountry, LblCountry, LblCast and Label4 use small offsets such
        ' as x -3 and y 0, measured from their own parent. All of them fit within 362x128, the
        ' size given to Panel2 just above.
        Main.Label5.Location = New Point(-3, 4)
        Main.Label5.Size = New Size(80, 19)
        Main.LblDirector.AutoSize = True
        Main.LblDirector.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ' LblDirector starts at x 75, about where Label5 ends (-3 + 80 = 77), so the two read as
        ' caption and value on one line. LblCast follows Label4 the same way (-2 + 54 = 52,
        ' against 51).
        Main.LblDirector.Location = New Point(75, 2)
        Main.LblDirector.Size = New Size(0, 23)
        ' PicCountry (y 20 to 49) sits under LblCountry (y 0 to 19). StretchImage scales any image
        ' to 58x29 without keeping its aspect ratio.
        Main.PicCountry.Location = New Point(297, 20)
        Main.PicCountry.Size = New Size(58, 29)
        Main.PicCountry.SizeMode = PictureBoxSizeMode.StretchImage
        Main.LblCountry.AutoSize = True
        Main.LblCountry.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Main.LblCountry.Location = New Point(281, 0)
        Main.LblCountry.Size = New Size(81, 19)
        Main.LblCast.AutoSize = True
        Main.LblCast.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Main.LblCast.Location = New Point(51, 46)
        Main.LblCast.Size = New Size(0, 23)
        Main.Label4.AutoSize = True
        Main.Label4.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Main.Label4.Location = New Point(-2, 49)
        Main.Label4.Size = New Size(54, 19)
        Main.PicTrailer.BackgroundImageLayout = ImageLayout.Center
        ' Each call assigns the NOTRAILER resource to PicTrailer, so running this method replaces
        ' any image it is currently showing.
        Main.PicTrailer.Image = Global.TalriRen.My.Resources.Resources.NOTRAILER
        Main.PicTrailer.Location = New Point(405, 365)
        Main.PicTrailer.Size = New Size(217, 153)
        Main.PicTrailer.SizeMode = PictureBoxSizeMode.StretchImage
        ' PicStar1 through PicStar10 form one row at y 524. Each is 28 px wide and starts 28 px
        ' after the previous one (376, 404, … 628), so the ten span exactly 280 px, ending at 656
        ' with no gaps. The statements are not in index order, so find a star by name before
        ' editing its x value.
        Main.PicStar10.Location = New Point(628, 524)
        Main.PicStar10.Size = New Size(28, 28)
        Main.PicStar10.SizeMode = PictureBoxSizeMode.StretchImage
        Main.PicStar1.Location = New Point(376, 524)
        Main.PicStar1.Size = New Size(28, 28)
        Main.PicStar1.SizeMode = PictureBoxSizeMode.StretchImage
        ' WMP and Web are 4 px wider than PicTrailer (221 against 217) and start 2 px further left
        ' (403 against 405). They therefore overlap PictureBox1, which ends at 406, and
        ' PictureBox3, which starts at 622.
        Main.WMP.Location = New Point(403, 365)
        Main.WMP.Size = New Size(221, 153)
        Main.Web.Location = New Point(403, 365)
        Main.Web.Size = New Size(221, 153)
        Main.PictureBox1.Location = New Point(375, 365)
        Main.PictureBox1.Size = New Size(31, 153)
        Main.PictureBox1.SizeMode = PictureBoxSizeMode.StretchImage
        ' PicFilm (x 390 to 640, y 30 to 316) lies inside PictureBox2's area and is inset 16 px on
        ' each side. It sits below PictureBox6's band, which ends at y 22.
        Main.PicFilm.Location = New Point(390, 30)
        Main.PicFilm.Size = New Size(250, 286)
        Main.PicFilm.SizeMode = PictureBoxSizeMode.StretchImage
        Main.PictureBox2.Location = New Point(374, 4)
        Main.PictureBox2.Size = New Size(282, 360)
        Main.PictureBox2.SizeMode = PictureBoxSizeMode.StretchImage
        ' With DropDownList the user can only pick an existing item and cannot type.
        ' MaxDropDownItems of 15 sets how many rows show before the list scrolls.
        Main.CmbGenre.DropDownStyle = ComboBoxStyle.DropDownList
        Main.CmbGenre.Font = New System.Drawing.Font("Aharoni", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Main.CmbGenre.FormattingEnabled = True
        Main.CmbGenre.Location = New Point(116, 5)
        Main.CmbGenre.MaxDropDownItems = 15
        Main.CmbGenre.Size = New Size(258, 27)
        Main.TxtPlot.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        ' TxtPlot (y 24 to 235) starts right under the header row formed by LblGenreCaption,
        ' LblGenre, Label6 and LblTime at y 0 to 24.
        Main.TxtPlot.Location = New Point(656, 24)
        Main.TxtPlot.Size = New Size(363, 211)
        Main.Label2.AutoSize = True
        Main.Label2.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Main.Label2.Location = New Point(657, 464)
        Main.Label2.Size = New Size(121, 19)
        ' Inside Panel1, which is 135 px tall, the five PicRec/TxtRec pairs end at y 130: each
        ' picture covers y 3 to 90 and its text box y 90 to 130.
        Main.Panel1.Location = New Point(658, 482)
        Main.Panel1.Size = New Size(361, 135)
        Main.TxtRec5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ' Each TxtRec sits directly under the PicRec with the same index, at the same x and 68 px
        ' wide. The x steps (3, 73, 143, 215, 286) put the fifth pair's right edge at 354, inside
        ' Panel1's width of 361.
        Main.TxtRec5.Location = New Point(286, 90)
        Main.TxtRec5.Size = New Size(68, 40)
        Main.TxtRec5.TextAlign = HorizontalAlignment.Center
        Main.PicRec5.Location = New Point(286, 3)
        Main.PicRec5.Size = New Size(68, 87)
        Main.PicRec5.SizeMode = PictureBoxSizeMode.StretchImage
        Main.TxtRec4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Main.TxtRec4.Location = New Point(215, 90)
        Main.TxtRec4.Size = New Size(68, 40)
        Main.TxtRec4.TextAlign = HorizontalAlignment.Center
        Main.TxtRec3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Main.TxtRec3.Location = New Point(143, 90)
        Main.TxtRec3.Size = New Size(68, 40)
        Main.TxtRec3.TextAlign = HorizontalAlignment.Center
        Main.TxtRec2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Main.TxtRec2.Location = New Point(73, 90)
        Main.TxtRec2.Size = New Size(68, 40)
        Main.TxtRec2.TextAlign = HorizontalAlignment.Center
        ' Only TxtRec1 is given a BackColor here; TxtRec2 to TxtRec5 keep whatever BackColor they
        ' already have.
        Main.TxtRec1.BackColor = System.Drawing.Color.Black
        Main.TxtRec1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Main.TxtRec1.Location = New Point(3, 90)
        Main.TxtRec1.Size = New Size(68, 40)
        Main.TxtRec1.TextAlign = HorizontalAlignment.Center
        Main.PicRec4.Location = New Point(215, 3)
        Main.PicRec4.Size = New Size(68, 87)
        Main.PicRec4.SizeMode = PictureBoxSizeMode.StretchImage
        Main.PicRec3.Location = New Point(143, 3)
        Main.PicRec3.Size = New Size(68, 87)
        Main.PicRec3.SizeMode = PictureBoxSizeMode.StretchImage
        Main.PicRec2.Location = New Point(73, 3)
        Main.PicRec2.Size = New Size(68, 87)
        Main.PicRec2.SizeMode = PictureBoxSizeMode.StretchImage
        Main.PicRec1.Location = New Point(3, 3)
        Main.PicRec1.Size = New Size(68, 87)
        Main.PicRec1.SizeMode = PictureBoxSizeMode.StretchImage
        Main.LblUsrCom.AutoSize = True
        Main.LblUsrCom.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ' LblUsrCom at y 259 sits just under LblUserComments, which ends at y 257 (238 + 19). It
        ' grows from zero width to fit its text.
        Main.LblUsrCom.Location = New Point(658, 259)
        Main.LblUsrCom.Size = New Size(0, 23)
        Main.LblUserComments.AutoSize = True
        Main.LblUserComments.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Main.LblUserComments.Location = New Point(654, 238)
        Main.LblUserComments.Size = New Size(142, 19)
        Main.LblGenreCaption.AutoSize = True
        Main.LblGenreCaption.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Main.LblGenreCaption.Location = New Point(653, 3)
        Main.LblGenreCaption.Size = New Size(65, 19)
        Main.LblTotal.AutoSize = True
        Main.LblTotal.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ' LblTotal is 4 px below FilmView's bottom (36 + 581 = 617) and starts at zero width, so
        ' AutoSize fits it to its text.
        Main.LblTotal.Location = New Point(3, 621)
        Main.LblTotal.Size = New Size(0, 24)
        Main.FilmView.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Main.FilmView.Location = New Point(3, 36)
        Main.FilmView.Size = New Size(371, 581)
        Main.PicStar7.Location = New Point(544, 524)
        Main.PicStar7.Size = New Size(28, 28)
        Main.PicStar7.SizeMode = PictureBoxSizeMode.StretchImage
        Main.PicStar9.Location = New Point(600, 524)
        Main.PicStar9.Size = New Size(28, 28)
        Main.PicStar9.SizeMode = PictureBoxSizeMode.StretchImage
        Main.PicStar8.Location = New Point(572, 524)
        Main.PicStar8.Size = New Size(28, 28)
        Main.PicStar8.SizeMode = PictureBoxSizeMode.StretchImage
        Main.PicStar6.Location = New Point(516, 524)
        Main.PicStar6.Size = New Size(28, 28)
        Main.PicStar6.SizeMode = PictureBoxSizeMode.StretchImage
        Main.PicStar5.Location = New Point(488, 524)
        Main.PicStar5.Size = New Size(28, 28)
        Main.PicStar5.SizeMode = PictureBoxSizeMode.StretchImage
        Main.PicStar4.Location = New Point(460, 524)
        Main.PicStar4.Size = New Size(28, 28)
        Main.PicStar4.SizeMode = PictureBoxSizeMode.StretchImage
        Main.PicStar3.Location = New Point(432, 524)
        Main.PicStar3.Size = New Size(28, 28)
        Main.PicStar3.SizeMode = PictureBoxSizeMode.StretchImage
        Main.PicStar2.Location = New Point(404, 524)
        Main.PicStar2.Size = New Size(28, 28)
        Main.PicStar2.SizeMode = PictureBoxSizeMode.StretchImage
        Main.Label3.AutoSize = True
        Main.Label3.Font = New System.Drawing.Font("Tahoma", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        ' Label3 (x 375 to 482) and LblRating sit at y 556, just below the PicStar row, which ends
        ' at 524 + 28 = 552.
        Main.Label3.Location = New Point(375, 556)
        Main.Label3.Size = New Size(107, 29)
        Main.LblRating.AutoSize = True
        Main.LblRating.Font = New System.Drawing.Font("Tahoma", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Main.LblRating.Location = New Point(477, 556)
        Main.LblRating.Size = New Size(0, 29)
        ' CustomPanel1 has the same origin as MainPanel (-1, 59) but is smaller, 1019x690 against
        ' 1030x770. Where both are visible, the one in front covers the other's top-left area.
        Main.CustomPanel1.Location = New Point(-1, 59)
        Main.CustomPanel1.Size = New Size(1019, 690)
        ' The Stripes2 boxes form four rows, each 11 px tall, at y 11, 165, 321 and 482. In each
        ' row, overlapping boxes starting near x 8, 196, 323, 480/511, 640/668 and 769 chain into
        ' one line from 8 to 1011 (769 + 242). The rows fall around the cover grid: above row A
        ' (36), between A (ends 149) and B (194), between B (ends 307) and C (350), and below C
        ' (ends 463).
        Main.PictureBox38.Image = Global.TalriRen.My.Resources.Resources.Stripes2
        Main.PictureBox38.Location = New Point(769, 482)
        Main.PictureBox38.Size = New Size(242, 11)
        ' CenterImage draws the image unscaled and centred in its box. An image wider than 242 px
        ' is therefore cropped on both sides, and a narrower one leaves empty margins.
        Main.PictureBox38.SizeMode = PictureBoxSizeMode.CenterImage
        Main.PictureBox37.Image = Global.TalriRen.My.Resources.Resources.Stripes2
        Main.PictureBox37.Location = New Point(769, 321)
        Main.PictureBox37.Size = New Size(242, 11)
        Main.PictureBox37.SizeMode = PictureBoxSizeMode.CenterImage
        Main.PictureBox36.Image = Global.TalriRen.My.Resources.Resources.Stripes2
        Main.PictureBox36.Location = New Point(769, 165)
        Main.PictureBox36.Size = New Size(242, 11)
        Main.PictureBox36.SizeMode = PictureBoxSizeMode.CenterImage
        Main.PictureBox35.Image = Global.TalriRen.My.Resources.Resources.Stripes2
        Main.PictureBox35.Location = New Point(769, 11)
        Main.PictureBox35.Size = New Size(242, 11)
        Main.PictureBox35.SizeMode = PictureBoxSizeMode.CenterImage
        ' LblCast1 to LblCast3 stack at x 376 on y 529, 554 and 578, each 23 px tall, so each
        ' starts 1 to 2 px below the one above (529 + 23 = 552). They end at x 440, left of
        ' PicCast1 at 480.
        Main.LblCast3.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Main.LblCast3.Location = New Point(376, 578)
        Main.LblCast3.Size = New Size(64, 23)
        Main.LblCast2.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Main.LblCast2.Location = New Point(376, 554)
        Main.LblCast2.Size = New Size(64, 23)
        Main.LblCast1.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Main.LblCast1.Location = New Point(376, 529)
        Main.LblCast1.Size = New Size(64, 23)
        ' PicCast1 to PicCast3 share y 529 and height 93, so they end at 622, but their widths
        ' differ slightly (67, 71, 70). This leaves 9 px gaps: 547 to 556 and 627 to 636.
        Main.PicCast3.Location = New Point(636, 529)
        Main.PicCast3.Size = New Size(70, 93)
        Main.PicCast2.Location = New Point(556, 529)
        Main.PicCast2.Size = New Size(71, 93)
        Main.PicCast1.Location = New Point(480, 529)
        Main.PicCast1.Size = New Size(67, 93)
        ' Only some stripe boxes are given an Image or SizeMode here. The rest keep their existing
        ' image and mode, and only their position and size change.
        Main.PictureBox28.Image = Global.TalriRen.My.Resources.Resources.Stripes2
        Main.PictureBox28.Location = New Point(640, 482)
        Main.PictureBox28.Size = New Size(242, 11)
        Main.PictureBox29.Image = Global.TalriRen.My.Resources.Resources.Stripes2
        Main.PictureBox29.Location = New Point(480, 482)
        Main.PictureBox29.Size = New Size(242, 11)
        Main.PictureBox30.BackColor = System.Drawing.Color.Transparent
        Main.PictureBox30.Image = Global.TalriRen.My.Resources.Resources.Stripes2
        ' In the y 482 row this box starts at x 722, where the 321 and 165 rows use 668. Its span
        ' (722 to 907) still overlaps PictureBox28 (640 to 882) and PictureBox38 (from 769), so
        ' the line has no gap.
        Main.PictureBox30.Location = New Point(722, 482)
        Main.PictureBox30.Size = New Size(185, 11)
        Main.PictureBox31.Image = Global.TalriRen.My.Resources.Resources.Stripes2
        Main.PictureBox31.Location = New Point(323, 482)
        Main.PictureBox31.Size = New Size(242, 11)
        Main.PictureBox32.Location = New Point(511, 482)
        Main.PictureBox32.Size = New Size(185, 11)
        Main.PictureBox33.Location = New Point(8, 482)
        Main.PictureBox33.Size = New Size(242, 11)
        Main.PictureBox34.Location = New Point(196, 482)
        Main.PictureBox34.SizeMode = PictureBoxSizeMode.CenterImage
        Main.PictureBox21.Location = New Point(640, 321)
        Main.PictureBox21.Size = New Size(242, 11)
        Main.PictureBox22.Image = Global.TalriRen.My.Resources.Resources.Stripes2
        Main.PictureBox22.Location = New Point(480, 321)
        Main.PictureBox22.Size = New Size(242, 11)
        Main.PictureBox23.BackColor = System.Drawing.Color.Transparent
        Main.PictureBox23.Image = Global.TalriRen.My.Resources.Resources.Stripes2
        Main.PictureBox23.Location = New Point(668, 321)
        Main.PictureBox23.Size = New Size(185, 11)
        Main.PictureBox24.Location = New Point(323, 321)
        Main.PictureBox24.Size = New Size(242, 11)
        Main.PictureBox24.SizeMode = PictureBoxSizeMode.CenterImage
        Main.PictureBox25.Location = New Point(511, 321)
        Main.PictureBox25.Size = New Size(185, 11)
        Main.PictureBox26.Location = New Point(8, 321)
        Main.PictureBox26.Size = New Size(242, 11)
        Main.PictureBox26.SizeMode = PictureBoxSizeMode.CenterImage
        Main.PictureBox27.Image = Global.TalriRen.My.Resources.Resources.Stripes2
        Main.PictureBox27.Location = New Point(196, 321)
        Main.PictureBox27.Size = New Size(185, 11)
        Main.PictureBox27.SizeMode = PictureBoxSizeMode.CenterImage
        Main.PictureBox14.Location = New Point(640, 165)
        Main.PictureBox14.Size = New Size(242, 11)
        Main.PictureBox15.Location = New Point(480, 165)
        Main.PictureBox15.Size = New Size(242, 11)
        Main.PictureBox15.SizeMode = PictureBoxSizeMode.CenterImage
        Main.PictureBox16.Location = New Point(668, 165)
        Main.PictureBox16.Size = New Size(185, 11)
        Main.PictureBox17.Location = New Point(323, 165)
        Main.PictureBox17.Size = New Size(242, 11)
        Main.PictureBox17.SizeMode = PictureBoxSizeMode.CenterImage
        Main.PictureBox18.Location = New Point(511, 165)
        Main.PictureBox18.Size = New Size(185, 11)
        Main.PictureBox19.Location = New Point(8, 165)
        Main.PictureBox19.Size = New Size(242, 11)
        Main.PictureBox20.Location = New Point(196, 165)
        Main.PictureBox20.Size = New Size(185, 11)
        Main.PictureBox13.Location = New Point(640, 11)
        Main.PictureBox13.Size = New Size(242, 11)
        Main.PictureBox11.Location = New Point(480, 11)
        Main.PictureBox11.Size = New Size(242, 11)
        Main.PictureBox12.Location = New Point(668, 11)
        Main.PictureBox12.Size = New Size(185, 11)
        Main.PictureBox12.SizeMode = PictureBoxSizeMode.CenterImage
        Main.PictureBox9.Location = New Point(323, 11)
        Main.PictureBox9.Size = New Size(242, 11)
        Main.PictureBox9.SizeMode = PictureBoxSizeMode.CenterImage
        Main.PictureBox10.Location = New Point(511, 11)
        Main.PictureBox10.Size = New Size(185, 11)
        Main.PictureBox7.Location = New Point(8, 11)
        Main.PictureBox7.Size = New Size(242, 11)
        Main.PictureBox8.Location = New Point(196, 11)
        Main.PictureBox8.Size = New Size(185, 11)
        ' Pic1Star to Pic10Star form a second star row at y 529. Each is 30 px wide and the boxes
        ' are 30 px apart (14, 44, … 284), so the row spans 14 to 314. It sits just below
        ' LblFilmName, which ends at 496 + 30 = 526.
        Main.Pic10Star.Location = New Point(284, 529)
        Main.Pic10Star.Size = New Size(30, 30)
        Main.Pic1Star.Location = New Point(14, 529)
        Main.Pic1Star.Size = New Size(30, 30)
        Main.Pic7Star.Location = New Point(194, 529)
        Main.Pic7Star.Size = New Size(30, 30)
        Main.Pic9Star.Location = New Point(254, 529)
        Main.Pic9Star.Size = New Size(30, 30)
        Main.Pic8Star.Location = New Point(224, 529)
        Main.Pic8Star.Size = New Size(30, 30)
        Main.Pic6Star.Location = New Point(164, 529)
        Main.Pic6Star.Size = New Size(30, 30)
        Main.Pic5Star.Location = New Point(134, 529)
        Main.Pic5Star.Size = New Size(30, 30)
        Main.Pic4Star.Location = New Point(104, 529)
        Main.Pic4Star.Size = New Size(30, 30)
        Main.Pic3Star.Location = New Point(74, 529)
        Main.Pic3Star.Size = New Size(30, 30)
        Main.Pic2Star.Location = New Point(44, 529)
        Main.Pic2Star.Size = New Size(30, 30)
        Main.LblFilmName.Font = New System.Drawing.Font("Verdana", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Main.LblFilmName.Location = New Point(11, 496)
        Main.LblFilmName.Size = New Size(443, 30)
        'cover flow
        Main.CPic10.Location = New Point(919, 350)
        Main.CPic10.Size = New Size(84, 113)
        Main.CPic9.Location = New Point(819, 350)
        Main.CPic9.Size = New Size(84, 113)
        Main.APic10.Location = New Point(919, 36)
        Main.APic10.Size = New Size(84, 113)
        Main.BPic10.Location = New Point(919, 194)
        Main.BPic10.Size = New Size(84, 113)
        Main.BPic9.Location = New Point(819, 194)
        Main.BPic9.Size = New Size(84, 113)
        Main.APic9.Location = New Point(819, 36)
        Main.APic9.Size = New Size(84, 113)
        Main.CPic8.Location = New Point(716, 350)
        Main.CPic8.Size = New Size(84, 113)
        Main.CPic6.Location = New Point(515, 350)
        Main.CPic6.Size = New Size(84, 113)
        Main.CPic5.Location = New Point(415, 350)
        Main.CPic5.Size = New Size(84, 113)
        Main.CPic7.Location = New Point(616, 350)
        Main.CPic7.Size = New Size(84, 113)
        Main.CPic4.Location = New Point(314, 350)
        Main.CPic4.Size = New Size(84, 113)
        Main.CPic2.Location = New Point(114, 350)
        Main.CPic2.Size = New Size(84, 113)
        Main.CPic1.Location = New Point(16, 350)
        Main.CPic1.Size = New Size(84, 113)
        Main.CPic3.Location = New Point(212, 350)
        Main.CPic3.Size = New Size(84, 113)
        Main.BPic8.Location = New Point(717, 194)
        Main.BPic8.Size = New Size(84, 113)
        Main.BPic6.Location = New Point(515, 194)
        Main.BPic6.Size = New Size(84, 113)
        Main.BPic5.Location = New Point(415, 194)
        Main.BPic5.Size = New Size(84, 113)
        Main.BPic7.Location = New Point(616, 194)
        Main.BPic7.Size = New Size(84, 113)
        Main.BPic4.Location = New Point(314, 194)
        Main.BPic4.Size = New Size(84, 113)
        Main.BPic2.Location = New Point(114, 194)
        Main.BPic2.Size = New Size(84, 113)
        Main.BPic1.Location = New Point(16, 194)
        Main.BPic1.Size = New Size(84, 113)
        Main.BPic3.Location = New Point(212, 194)
        Main.BPic3.Size = New Size(84, 113)
        Main.APic8.Location = New Point(716, 36)
        Main.APic8.Size = New Size(84, 113)
        Main.APic6.Location = New Point(515, 36)
        Main.APic6.Size = New Size(84, 113)
        Main.APic5.Location = New Point(415, 36)
        Main.APic5.Size = New Size(84, 113)
        Main.APic7.Location = New Point(616, 36)
        Main.APic7.Size = New Size(84, 113)
        Main.APic4.Location = New Point(314, 36)
        Main.APic4.Size = New Size(84, 113)
        Main.APic2.Location = New Point(114, 36)
        Main.APic2.Size = New Size(84, 113)
        ' ButPrev (x 825 to 913) and ButNext (x 919 to 1007) sit side by side at y 640 with a 6 px
        ' gap.
        Main.ButNext.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Main.ButNext.Location = New Point(919, 640)
        Main.ButNext.Size = New Size(88, 33)
        ' The three-argument Font constructor defaults to GraphicsUnit.Point, so ButPrev matches
        ' ButNext in family, size, style and unit, though it does not pass a charset byte.
        Main.ButPrev.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold)
        Main.ButPrev.Location = New Point(825, 640)
        Main.ButPrev.Size = New Size(88, 33)
        ' APic1 and APic3 are set last, but they belong to row A at y 36, in the first (x 16) and
        ' third (x 212) columns.
        Main.APic1.Location = New Point(16, 36)
        Main.APic1.Size = New Size(84, 113)
        Main.APic3.Location = New Point(212, 36)
        Main.APic3.Size = New Size(84, 113)
    End Sub
End Class
