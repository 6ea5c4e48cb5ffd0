''' <summary>
''' Fixed pixel layout for the main window at 1360x768. Every value is absolute, so a control keeps
''' the place set here until other code moves it again.
''' </summary>
Public Class ResolutionLayout1360X768

    ''' <summary>
    ''' Sets font, location and size for each control on Main in one pass. It applies no scaling for
    ''' DPI or screen size. Calling it again reapplies the same numbers and builds new Font objects
    ''' each time.
    ''' </summary>
    Public Sub LoadResuloution()

        '#################### MAIN GUIDE ####################

        '############### MAIN PANEL ####################

        Main.MainPanel.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ' MainPanel and CustomPanel1 both start at (-1,59), below a 59-px band at the top. The -1
        ' puts their left border one pixel outside the visible area.
        Main.MainPanel.Location = New System.Drawing.Point(-1, 59)
        ' The 1365x770 size carries MainPanel from x=-1 to 1364 and from y=59 to 829. CustomPanel1
        ' gets 1357x690 from the same origin further down, so the two panels do not cover the same
        ' area.
        Main.MainPanel.Size = New System.Drawing.Size(1365, 770)

        '################# STANDARD DATA ##########################
        Main.LblYear.Font = New System.Drawing.Font("Tahoma", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        ' Caption labels sit just left of their values. Label1 at 1164 precedes LblYear at 1222,
        ' and Label6 at 1155 precedes LblTime at 1218. Move each pair together.
        Main.LblYear.Location = New System.Drawing.Point(1222, 240)
        ' Value labels in the right column are 25 high, and their Arial captions are 22 high and 3
        ' px lower, so the bottom edges meet: 240+25=265 for LblYear and 243+22=265 for Label1.
        ' LblTime with Label6 (both end at 25) and LblCast with Label4 (both end at 68) follow the
        ' same rule.
        Main.LblYear.Size = New System.Drawing.Size(64, 25)
        Main.Label1.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        ' Label1 spans 1164 to 1229 while LblYear starts at 1222, so the two boxes share 7 px
        ' horizontally. Label6 (1155 to 1223) and LblTime at 1218 share 5 px the same way.
        Main.Label1.Location = New System.Drawing.Point(1164, 243)
        Main.Label1.Size = New System.Drawing.Size(65, 22)

        '############################# TRAILER ##########################

        Main.PictureBox3.Location = New System.Drawing.Point(763, 360)
        ' PictureBox3 is 34 wide, so the right frame strip runs from 763 to 797, three px wider
        ' than the 31-px PictureBox1 on the left. Its height of 191 matches the player, so it
        ' covers y=360 to 551.
        Main.PictureBox3.Size = New System.Drawing.Size(34, 191)
        Main.ButSoundtrack.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ' ButSoundtrack (1113 to 1250) and ButVisual (1256 to 1347) share y=638 and a height of
        ' 34, leaving a 6-px gap between them. ButVisual's right edge stays inside the 1354 right
        ' edge of TxtPlot above.
        Main.ButSoundtrack.Location = New System.Drawing.Point(1113, 638)
        Main.ButSoundtrack.Size = New System.Drawing.Size(137, 34)
        Main.ButVisual.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Main.ButVisual.Location = New System.Drawing.Point(1256, 638)
        Main.ButVisual.Size = New System.Drawing.Size(91, 34)
        Main.ButSearch.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ' ButSearch and CmbGenre form the top row of the left column. ButSearch covers x 0 to 100
        ' and y 2 to 32. CmbGenre starts 6 px later at 106 and also ends at y=32 (5+27), and
        ' FilmView starts at y=36 beneath both.
        Main.ButSearch.Location = New System.Drawing.Point(0, 2)
        Main.ButSearch.Size = New System.Drawing.Size(100, 30)
        ' Each pair of assignments writes only one control's bounds, so the order of controls in
        ' this method has no effect on the result; only the numbers matter. PicFiller is the first
        ' of the four controls given the 320x191 trailer rectangle.
        Main.PicFiller.Location = New System.Drawing.Point(443, 360)
        Main.PicFiller.Size = New System.Drawing.Size(320, 191)
        ' PictureBox6 shares PictureBox2's x=462 and width of 282 and covers its top 18 px.
        ' PicFilm starts at y=24, 6 px below where this strip ends.
        Main.PictureBox6.Location = New System.Drawing.Point(462, 0)
        Main.PictureBox6.Size = New System.Drawing.Size(282, 18)
        ' StretchImage scales the loaded image to fill the 282x18 strip whatever its own
        ' proportions, so the artwork need not match this size.
        Main.PictureBox6.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        ' This strip ends at 344+16=360, the top of the trailer area. PictureBox2 (y 0 to 360)
        ' ends on the same line.
        Main.PictureBox5.Location = New System.Drawing.Point(462, 344)
        ' Width 283 is one px more than PictureBox6 and PictureBox2, so this bottom strip reaches
        ' x=745 where the others stop at 744.
        Main.PictureBox5.Size = New System.Drawing.Size(283, 16)
        Main.PictureBox5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage

        '#########################################################################

        Main.LblParental.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        ' LblParental is 1215 wide, running from x=3 to 1218 and y=665 to 689, the widest label
        ' this method places.
        Main.LblParental.Location = New System.Drawing.Point(3, 665)
        Main.LblParental.Size = New System.Drawing.Size(1215, 24)
        Main.LblUsersRating.Font = New System.Drawing.Font("Verdana", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ' LblUsersRating spans 735 to 795 and y 591 to 626. LblUsers starts at 622, so value and
        ' caption boxes overlap by 4 px vertically; the critics pair does the same (591+35=626
        ' against 622).
        Main.LblUsersRating.Location = New System.Drawing.Point(735, 591)
        Main.LblUsersRating.Size = New System.Drawing.Size(60, 35)
        Main.LblUsers.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Main.LblUsers.Location = New System.Drawing.Point(735, 622)
        Main.LblUsers.Size = New System.Drawing.Size(68, 24)
        ' Both rating values use Verdana 20.25 bold, the same face as LblFilmName, while their
        ' captions use Arial 15.75. Keep the two rating fonts in step so the columns match.
        Main.LblCriticsRating.Font = New System.Drawing.Font("Verdana", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ' Rating numbers sit on y=591 with their captions on y=622. Critics is on the left at 670
        ' and users on the right at 735.
        Main.LblCriticsRating.Location = New System.Drawing.Point(670, 591)
        Main.LblCriticsRating.Size = New System.Drawing.Size(63, 35)
        Main.LblCritics.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        ' LblCritics begins 8 px left of its rating (662 against 670). Its width of 74 ends it at
        ' 736, one px past the 735 where LblUsers starts.
        Main.LblCritics.Location = New System.Drawing.Point(662, 622)
        Main.LblCritics.Size = New System.Drawing.Size(74, 24)
        Main.LblBoxOffice.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        ' LblBoxOffice runs from x=415 to 797 and y=318 to 341. That fits between PicFilm's bottom
        ' at 315 and PictureBox5's top at 344, and its right edge of 797 equals the outer edge of
        ' PictureBox3.
        Main.LblBoxOffice.Location = New System.Drawing.Point(415, 318)
        Main.LblBoxOffice.Size = New System.Drawing.Size(382, 23)
        Main.LblGenre.Font = New System.Drawing.Font("Tahoma", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        ' LblGenre starts at 881 on the y=0 row, three px before LblGenreCaption (805+79=884)
        ' ends.
        Main.LblGenre.Location = New System.Drawing.Point(881, 0)
        ' With a width of 0, this label has no visible area unless AutoSize recomputes its size
        ' from the text. LblTime, LblDirector, LblCast, LblTotal and LblRating are set the same
        ' way.
        Main.LblGenre.Size = New System.Drawing.Size(0, 25)
        Main.LblTime.Font = New System.Drawing.Font("Tahoma", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        ' LblTime shares the y=0 row with LblGenre, with Label6 at 1155 between them. Genre text
        ' starting at 881 therefore has 274 px before it reaches Label6.
        Main.LblTime.Location = New System.Drawing.Point(1218, 0)
        Main.LblTime.Size = New System.Drawing.Size(0, 25)
        Main.Label6.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Main.Label6.Location = New System.Drawing.Point(1155, 3)
        Main.Label6.Size = New System.Drawing.Size(68, 22)

        '#########################################################################

        Main.Panel2.Location = New System.Drawing.Point(806, 322)
        Main.Panel2.Size = New System.Drawing.Size(545, 128)
        Main.Label5.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        ' Location is relative to the parent control. Small and negative values such as (-3,4) and
        ' (446,-2) only make sense against a container origin like Panel2's 545x128 area, not the
        ' form.
        Main.Label5.Location = New System.Drawing.Point(-3, 4)
        Main.Label5.Size = New System.Drawing.Size(97, 22)
        Main.LblDirector.Font = New System.Drawing.Font("Tahoma", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        ' Label5 spans -3 to 94 while LblDirector starts at 90, a 4-px overlap. Their tops at 4
        ' and 2 put their bottoms at 26 and 27, one px apart, unlike the other caption pairs,
        ' whose bottoms meet.
        Main.LblDirector.Location = New System.Drawing.Point(90, 2)
        Main.LblDirector.Size = New System.Drawing.Size(0, 25)
        ' PicCountry covers x 461 to 531 and y 23 to 61 inside Panel2's 545x128. It starts 3 px
        ' below LblCountry, which spans y -2 to 20 and x 446 to 543.
        Main.PicCountry.Location = New System.Drawing.Point(461, 23)
        Main.PicCountry.Size = New System.Drawing.Size(70, 38)
        Main.LblCountry.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Main.LblCountry.Location = New System.Drawing.Point(446, -2)
        Main.LblCountry.Size = New System.Drawing.Size(97, 22)
        Main.LblCast.Font = New System.Drawing.Font("Tahoma", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Main.LblCast.Location = New System.Drawing.Point(85, 43)
        Main.LblCast.Size = New System.Drawing.Size(0, 25)
        Main.Label4.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        ' Label4 spans 23 to 87 and LblCast starts at 85, a 2-px overlap, while both bottoms land
        ' on 68.
        Main.Label4.Location = New System.Drawing.Point(23, 46)
        Main.Label4.Size = New System.Drawing.Size(64, 22)


        ' PicTrailer, WMP and Web share the rectangle (443,360) 320x191 with PicFiller. This
        ' method does not choose which one shows; visibility and z-order do. Keep all four
        ' rectangles equal, or the frame strips around them stop lining up.
        Main.PicTrailer.Location = New System.Drawing.Point(443, 360)
        Main.PicTrailer.Size = New System.Drawing.Size(320, 191)
        ' Star row rule: PicStarN sits at x=443+32*(N-1), y=557. PicStar10 is at 443+9*32=731, so
        ' ten 32-px stars cover 443 to 763, exactly the trailer width of 320.
        Main.PicStar10.Location = New System.Drawing.Point(731, 557)
        Main.PicStar10.Size = New System.Drawing.Size(32, 32)
        ' PicStar1 starts the rule at 443, the trailer's left edge. Stars are set out of order (10
        ' and 1 here, 7 down to 2 further on); that has no effect, because each pair of lines sets
        ' only one control.
        Main.PicStar1.Location = New System.Drawing.Point(443, 557)
        Main.PicStar1.Size = New System.Drawing.Size(32, 32)
        Main.WMP.Location = New System.Drawing.Point(443, 360)
        Main.WMP.Size = New System.Drawing.Size(320, 191)
        Main.Web.Location = New System.Drawing.Point(443, 360)
        Main.Web.Size = New System.Drawing.Size(320, 191)
        ' The side strips frame the trailer area. PictureBox1 ends at 412+31=443, where the player
        ' starts, and PictureBox3 starts at 443+320=763, where the player ends.
        Main.PictureBox1.Location = New System.Drawing.Point(412, 360)
        Main.PictureBox1.Size = New System.Drawing.Size(31, 191)
        ' PicFilm spans 467 to 738 and 24 to 315, inside PictureBox2 (462 to 744, 0 to 360). That
        ' leaves 5 px on the left, 6 on the right, 6 below the top strip and 29 above the bottom
        ' strip at 344.
        Main.PicFilm.Location = New System.Drawing.Point(467, 24)
        Main.PicFilm.Size = New System.Drawing.Size(271, 291)
        ' PictureBox2 shares x and width with PictureBox6, so the top strip lies within its area.
        ' Which one draws in front depends on z-order, which this method does not set.
        Main.PictureBox2.Location = New System.Drawing.Point(462, 0)
        Main.PictureBox2.Size = New System.Drawing.Size(282, 360)

        '#########################################################################
        Main.CmbGenre.Font = New System.Drawing.Font("Aharoni", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        ' CmbGenre ends at 106+303=409, the same right edge as FilmView (3+406).
        Main.CmbGenre.Location = New System.Drawing.Point(106, 5)
        Main.CmbGenre.Size = New System.Drawing.Size(303, 27)
        Main.TxtPlot.Font = New System.Drawing.Font("Tahoma", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        ' The right column stacks near x=805. TxtPlot runs to y=240, the comments caption is at
        ' 243, Panel2 covers 322 to 450, Label2 is at 453, Panel1 covers 475 to 634, and the
        ' buttons are at 638. Changing one height means shifting everything below it.
        Main.TxtPlot.Location = New System.Drawing.Point(806, 27)
        ' Width 548 ends TxtPlot at 1354, three px past Panel2's 1351. Its top at 27 leaves 2 px
        ' below the 25-high LblGenre row.
        Main.TxtPlot.Size = New System.Drawing.Size(548, 213)
        Main.Label2.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        ' Label2 spans y 453 to 475, 3 px under Panel2's bottom at 450, and ends exactly where
        ' Panel1 starts.
        Main.Label2.Location = New System.Drawing.Point(805, 453)
        Main.Label2.Size = New System.Drawing.Size(144, 22)
        ' Panel1 at x=803 sits 2 to 3 px left of the other right-column items (805, 806). Its
        ' height of 159 holds the recommendation tiles, whose captions end at 152 or 153.
        Main.Panel1.Location = New System.Drawing.Point(803, 475)
        Main.Panel1.Size = New System.Drawing.Size(548, 159)
        Main.TxtRec5.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ' Recommendation tiles place pictures at y=3, 104 high (ending at 107), with captions from
        ' y=108. The fifth tile ends at 445+93=538, inside Panel1's width of 548.
        Main.TxtRec5.Location = New System.Drawing.Point(445, 108)
        Main.TxtRec5.Size = New System.Drawing.Size(93, 44)
        Main.PicRec5.Location = New System.Drawing.Point(445, 3)
        Main.PicRec5.Size = New System.Drawing.Size(93, 104)
        Main.TxtRec4.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ' TxtRec4 is 45 high where the other captions are 44, so it ends at 153. Tile starts step
        ' 110, 111, 108 and 108 from x=8, giving gaps of 17, 18, 15 and 15 px between the 93-wide
        ' pictures.
        Main.TxtRec4.Location = New System.Drawing.Point(337, 108)
        Main.TxtRec4.Size = New System.Drawing.Size(93, 45)
        Main.TxtRec3.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Main.TxtRec3.Location = New System.Drawing.Point(229, 108)
        Main.TxtRec3.Size = New System.Drawing.Size(93, 44)
        Main.TxtRec2.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ' TxtRec2 is 94 wide, one px more than its picture PicRec2 and every other tile part, so
        ' its caption ends at 212.
        Main.TxtRec2.Location = New System.Drawing.Point(118, 108)
        Main.TxtRec2.Size = New System.Drawing.Size(94, 44)
        Main.TxtRec1.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Main.TxtRec1.Location = New System.Drawing.Point(8, 108)
        Main.TxtRec1.Size = New System.Drawing.Size(93, 44)
        Main.PicRec4.Location = New System.Drawing.Point(337, 3)
        Main.PicRec4.Size = New System.Drawing.Size(93, 104)
        Main.PicRec3.Location = New System.Drawing.Point(229, 3)
        Main.PicRec3.Size = New System.Drawing.Size(93, 104)
        Main.PicRec2.Location = New System.Drawing.Point(118, 3)
        Main.PicRec2.Size = New System.Drawing.Size(93, 104)
        ' PicRec1 at x=8 matches TxtRec1, and each picture shares its left edge with its caption.
        ' Moving a tile means changing both PicRecN and TxtRecN.
        Main.PicRec1.Location = New System.Drawing.Point(8, 3)
        Main.PicRec1.Size = New System.Drawing.Size(93, 104)
        Main.LblUsrCom.Font = New System.Drawing.Font("Tahoma", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        ' Only font and location are set here, so LblUsrCom keeps whatever size it already has.
        Main.LblUsrCom.Location = New System.Drawing.Point(806, 265)
        Main.LblUserComments.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        ' LblUserComments ends at 265, where LblUsrCom begins, so the comment text starts right
        ' under its caption; Label1's bottom also lands on 265.
        Main.LblUserComments.Location = New System.Drawing.Point(805, 243)
        Main.LblUserComments.Size = New System.Drawing.Size(170, 22)
        Main.LblGenreCaption.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        ' LblGenreCaption at x=805 lines up with LblUserComments and Label2 as the caption edge of
        ' the right column. TxtPlot, Panel2 and LblUsrCom start one px further right at 806.
        Main.LblGenreCaption.Location = New System.Drawing.Point(805, 3)
        Main.LblGenreCaption.Size = New System.Drawing.Size(79, 22)

        '#########################################################################
        Main.LblTotal.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ' LblTotal at y=621 sits just under FilmView, which ends at 36+581=617.
        Main.LblTotal.Location = New System.Drawing.Point(3, 621)
        Main.LblTotal.Size = New System.Drawing.Size(0, 25)
        ' FilmView gets Arial 9, the smallest font in this method; every other font here is 12
        ' points or larger. Its 406x581 box covers x 3 to 409 and y 36 to 617.
        Main.FilmView.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Main.FilmView.Location = New System.Drawing.Point(3, 36)
        Main.FilmView.Size = New System.Drawing.Size(406, 581)
        ' PicStar7 at 443+6*32=635 follows the star rule, as do the other stars listed below in
        ' descending order down to PicStar2 at 475.
        Main.PicStar7.Location = New System.Drawing.Point(635, 557)
        Main.PicStar7.Size = New System.Drawing.Size(32, 32)
        Main.PicStar9.Location = New System.Drawing.Point(699, 557)
        Main.PicStar9.Size = New System.Drawing.Size(32, 32)
        Main.PicStar8.Location = New System.Drawing.Point(667, 557)
        Main.PicStar8.Size = New System.Drawing.Size(32, 32)
        Main.PicStar6.Location = New System.Drawing.Point(603, 557)
        Main.PicStar6.Size = New System.Drawing.Size(32, 32)
        Main.PicStar5.Location = New System.Drawing.Point(571, 557)
        Main.PicStar5.Size = New System.Drawing.Size(32, 32)
        Main.PicStar4.Location = New System.Drawing.Point(539, 557)
        Main.PicStar4.Size = New System.Drawing.Size(32, 32)
        Main.PicStar3.Location = New System.Drawing.Point(507, 557)
        Main.PicStar3.Size = New System.Drawing.Size(32, 32)
        Main.PicStar2.Location = New System.Drawing.Point(475, 557)
        Main.PicStar2.Size = New System.Drawing.Size(32, 32)
        ' Label3 and LblRating both use Tahoma 20.25 bold with height 33, so caption and value
        ' share one line box. They sit on y=591 with the critics and users ratings, 2 px below the
        ' star row's bottom at 557+32=589.
        Main.Label3.Font = New System.Drawing.Font("Tahoma", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        ' LblRating starts at 553, right where Label3 (433+122=555) ends, so the value reads as
        ' part of the caption.
        Main.Label3.Location = New System.Drawing.Point(433, 591)
        Main.Label3.Size = New System.Drawing.Size(122, 33)
        Main.LblRating.Font = New System.Drawing.Font("Tahoma", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Main.LblRating.Location = New System.Drawing.Point(553, 591)
        Main.LblRating.Size = New System.Drawing.Size(0, 33)
        Main.CustomPanel1.Location = New System.Drawing.Point(-1, 59)
        ' From its (-1,59) origin CustomPanel1 reaches x=1356 and y=749, 8 px narrower and 80 px
        ' shorter than MainPanel.
        Main.CustomPanel1.Size = New System.Drawing.Size(1357, 690)
        ' The 242- and 185-wide strips overlap so each separator line has no gaps. The y=11 line
        ' runs from x=8 to 1088+242=1330. The lines at 179, 353 and 525 sit just below the poster
        ' rows, which end at 28+145=173, 199+145=344 and 370+145=515.
        Main.PictureBox45.Location = New System.Drawing.Point(1088, 525)
        Main.PictureBox45.Size = New System.Drawing.Size(242, 11)
        Main.PictureBox46.Location = New System.Drawing.Point(993, 525)
        ' On the y=525 line PictureBox46 (993 to 1235) overlaps PictureBox45 (1088 to 1330) by 147
        ' px and PictureBox38 (771 to 1013) by 20, so the right part of that line is continuous.
        Main.PictureBox46.Size = New System.Drawing.Size(242, 11)
        Main.PictureBox43.Location = New System.Drawing.Point(1088, 353)
        Main.PictureBox43.Size = New System.Drawing.Size(242, 11)
        Main.PictureBox44.Location = New System.Drawing.Point(993, 353)
        Main.PictureBox44.Size = New System.Drawing.Size(242, 11)
        Main.PictureBox41.Location = New System.Drawing.Point(1088, 179)
        Main.PictureBox41.Size = New System.Drawing.Size(242, 11)
        Main.PictureBox42.Location = New System.Drawing.Point(993, 179)
        Main.PictureBox42.Size = New System.Drawing.Size(242, 11)
        Main.PictureBox40.Location = New System.Drawing.Point(1088, 11)
        Main.PictureBox40.Size = New System.Drawing.Size(242, 11)
        Main.PictureBox39.Location = New System.Drawing.Point(993, 11)
        Main.PictureBox39.Size = New System.Drawing.Size(242, 11)
        Main.PictureBox38.Location = New System.Drawing.Point(771, 525)
        ' PictureBox38 at x=771 sits 2 px right of its counterparts on the other lines (769). The
        ' right-hand strips at 993 and 1088 keep the same x on all four lines.
        Main.PictureBox38.Size = New System.Drawing.Size(242, 11)
        Main.PictureBox37.Location = New System.Drawing.Point(769, 353)
        Main.PictureBox37.Size = New System.Drawing.Size(242, 11)
        Main.PictureBox36.Location = New System.Drawing.Point(769, 179)
        Main.PictureBox36.Size = New System.Drawing.Size(242, 11)
        Main.PictureBox35.Location = New System.Drawing.Point(769, 11)
        Main.PictureBox35.Size = New System.Drawing.Size(242, 11)
        Main.LblCast3.Font = New System.Drawing.Font("Tahoma", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Main.LblCast3.Location = New System.Drawing.Point(376, 635)
        Main.LblCast3.Size = New System.Drawing.Size(82, 29)

        '##############################################################################

        Main.LblCast2.Font = New System.Drawing.Font("Tahoma", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ' Cast name labels stack at x=376 in 29-px steps (577, 606, 635), equal to their height,
        ' so each starts where the one above ends.
        Main.LblCast2.Location = New System.Drawing.Point(376, 606)
        Main.LblCast2.Size = New System.Drawing.Size(82, 29)
        Main.LblCast1.Font = New System.Drawing.Font("Tahoma", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Main.LblCast1.Location = New System.Drawing.Point(376, 577)
        Main.LblCast1.Size = New System.Drawing.Size(82, 29)
        ' The three cast pictures are 86x108, start at 480, 582 and 685 (steps of 102 and 103),
        ' and cover y=577 to 685. They share their top with LblCast1, and the name labels end at
        ' 458, 22 px to their left.
        Main.PicCast3.Location = New System.Drawing.Point(685, 577)
        Main.PicCast3.Size = New System.Drawing.Size(86, 108)
        Main.PicCast2.Location = New System.Drawing.Point(582, 577)
        Main.PicCast2.Size = New System.Drawing.Size(86, 108)
        Main.PicCast1.Location = New System.Drawing.Point(480, 577)
        Main.PicCast1.Size = New System.Drawing.Size(86, 108)
        ' These strips are the left part of the same separator lines. The y=525 line starts at
        ' x=10 instead of 8, and its strips are shifted by 2 to match.
        Main.PictureBox28.Location = New System.Drawing.Point(642, 525)
        Main.PictureBox28.Size = New System.Drawing.Size(242, 11)
        Main.PictureBox29.Location = New System.Drawing.Point(482, 525)
        Main.PictureBox29.Size = New System.Drawing.Size(242, 11)
        ' PictureBox30 starts at 724, where PictureBox29 (482+242) ends, instead of the 668 used
        ' on the other lines. On this line the 185 strip therefore covers 724 to 909 and overlaps
        ' PictureBox38 from 771.
        Main.PictureBox30.Location = New System.Drawing.Point(724, 525)
        Main.PictureBox30.Size = New System.Drawing.Size(185, 11)
        Main.PictureBox31.Location = New System.Drawing.Point(325, 525)
        Main.PictureBox31.Size = New System.Drawing.Size(242, 11)
        Main.PictureBox32.Location = New System.Drawing.Point(513, 525)
        Main.PictureBox32.Size = New System.Drawing.Size(185, 11)
        ' PictureBox33 at x=10 and PictureBox34 at 198 overlap by 54 px (10+242=252), the same
        ' overlap the other lines get from 8 and 196.
        Main.PictureBox33.Location = New System.Drawing.Point(10, 525)
        Main.PictureBox33.Size = New System.Drawing.Size(242, 11)
        Main.PictureBox34.Location = New System.Drawing.Point(198, 525)
        Main.PictureBox34.Size = New System.Drawing.Size(185, 11)
        Main.PictureBox21.Location = New System.Drawing.Point(640, 353)
        Main.PictureBox21.Size = New System.Drawing.Size(242, 11)
        Main.PictureBox22.Location = New System.Drawing.Point(480, 353)
        Main.PictureBox22.Size = New System.Drawing.Size(242, 11)
        Main.PictureBox23.Location = New System.Drawing.Point(668, 353)
        Main.PictureBox23.Size = New System.Drawing.Size(185, 11)
        Main.PictureBox24.Location = New System.Drawing.Point(323, 353)
        Main.PictureBox24.Size = New System.Drawing.Size(242, 11)
        Main.PictureBox25.Location = New System.Drawing.Point(511, 353)
        Main.PictureBox25.Size = New System.Drawing.Size(185, 11)
        ' The y=353 strips cover 8-250, 196-381, 323-565, 480-722, 511-696, 640-882, 668-853 and
        ' 769-1011. Each starts before the furthest-reaching earlier strip ends, so the line has
        ' no gaps.
        Main.PictureBox26.Location = New System.Drawing.Point(8, 353)
        Main.PictureBox26.Size = New System.Drawing.Size(242, 11)
        Main.PictureBox27.Location = New System.Drawing.Point(196, 353)
        Main.PictureBox27.Size = New System.Drawing.Size(185, 11)
        Main.PictureBox14.Location = New System.Drawing.Point(640, 179)
        Main.PictureBox14.Size = New System.Drawing.Size(242, 11)
        Main.PictureBox15.Location = New System.Drawing.Point(480, 179)
        Main.PictureBox15.Size = New System.Drawing.Size(242, 11)
        Main.PictureBox16.Location = New System.Drawing.Point(668, 179)
        Main.PictureBox16.Size = New System.Drawing.Size(185, 11)
        Main.PictureBox17.Location = New System.Drawing.Point(323, 179)
        Main.PictureBox17.Size = New System.Drawing.Size(242, 11)
        Main.PictureBox18.Location = New System.Drawing.Point(511, 179)
        Main.PictureBox18.Size = New System.Drawing.Size(185, 11)
        ' PictureBox19 and the rest of the y=179 strips use the same x values as the y=11 and
        ' y=353 lines, so those three lines differ only in y.
        Main.PictureBox19.Location = New System.Drawing.Point(8, 179)
        Main.PictureBox19.Size = New System.Drawing.Size(242, 11)
        Main.PictureBox20.Location = New System.Drawing.Point(196, 179)
        Main.PictureBox20.Size = New System.Drawing.Size(185, 11)
        Main.PictureBox13.Location = New System.Drawing.Point(640, 11)
        Main.PictureBox13.Size = New System.Drawing.Size(242, 11)
        Main.PictureBox11.Location = New System.Drawing.Point(480, 11)
        Main.PictureBox11.Size = New System.Drawing.Size(242, 11)
        Main.PictureBox12.Location = New System.Drawing.Point(668, 11)
        Main.PictureBox12.Size = New System.Drawing.Size(185, 11)
        Main.PictureBox9.Location = New System.Drawing.Point(323, 11)
        Main.PictureBox9.Size = New System.Drawing.Size(242, 11)
        Main.PictureBox10.Location = New System.Drawing.Point(511, 11)
        Main.PictureBox10.Size = New System.Drawing.Size(185, 11)
        Main.PictureBox7.Location = New System.Drawing.Point(8, 11)
        Main.PictureBox7.Size = New System.Drawing.Size(242, 11)
        Main.PictureBox8.Location = New System.Drawing.Point(196, 11)
        Main.PictureBox8.Size = New System.Drawing.Size(185, 11)
        ' The second star row uses the same rule starting from x=16. Pic10Star sits at
        ' 16+9*32=304.
        Main.Pic10Star.Location = New System.Drawing.Point(304, 572)
        ' The second star row covers 16 to 336, 320 wide like the first row. Its y=572 is 3 px
        ' under LblFilmName (539+30=569).
        Main.Pic10Star.Size = New System.Drawing.Size(32, 32)
        Main.Pic1Star.Location = New System.Drawing.Point(16, 572)
        Main.Pic1Star.Size = New System.Drawing.Size(32, 32)
        Main.Pic7Star.Location = New System.Drawing.Point(208, 572)
        Main.Pic7Star.Size = New System.Drawing.Size(32, 32)
        Main.Pic9Star.Location = New System.Drawing.Point(272, 572)
        Main.Pic9Star.Size = New System.Drawing.Size(32, 32)
        Main.Pic8Star.Location = New System.Drawing.Point(240, 572)
        Main.Pic8Star.Size = New System.Drawing.Size(32, 32)
        Main.Pic6Star.Location = New System.Drawing.Point(176, 572)
        Main.Pic6Star.Size = New System.Drawing.Size(32, 32)
        Main.Pic5Star.Location = New System.Drawing.Point(144, 572)
        Main.Pic5Star.Size = New System.Drawing.Size(32, 32)
        Main.Pic4Star.Location = New System.Drawing.Point(112, 572)
        Main.Pic4Star.Size = New System.Drawing.Size(32, 32)
        Main.Pic3Star.Location = New System.Drawing.Point(80, 572)
        Main.Pic3Star.Size = New System.Drawing.Size(32, 32)
        Main.Pic2Star.Location = New System.Drawing.Point(48, 572)
        Main.Pic2Star.Size = New System.Drawing.Size(32, 32)
        Main.LblFilmName.Font = New System.Drawing.Font("Verdana", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ' LblFilmName spans 13 to 547 and y 539 to 569, starting 3 px under the y=525 separator
        ' (525+11=536).
        Main.LblFilmName.Location = New System.Drawing.Point(13, 539)
        Main.LblFilmName.Size = New System.Drawing.Size(534, 30)

        '### BIG POSTERS ###
        Main.CPic10.Location = New System.Drawing.Point(1228, 370)
        ' Posters are 107x145 in three rows: A at y=28, B at 199 and C at 370, repeating every 171
        ' px with a 26-px gap. Columns start at 8, 135, 268, 404, 548, 685, 818, 954, 1091 and
        ' 1228, with steps of 127 to 144. The letter matches the row and the number the column, as
        ' the shared x and y values show.
        Main.CPic10.Size = New System.Drawing.Size(107, 145)
        Main.CPic9.Location = New System.Drawing.Point(1091, 370)
        Main.CPic9.Size = New System.Drawing.Size(107, 145)
        Main.APic10.Location = New System.Drawing.Point(1228, 28)
        Main.APic10.Size = New System.Drawing.Size(107, 145)
        Main.BPic10.Location = New System.Drawing.Point(1228, 199)
        Main.BPic10.Size = New System.Drawing.Size(107, 145)
        Main.BPic9.Location = New System.Drawing.Point(1091, 199)
        Main.BPic9.Size = New System.Drawing.Size(107, 145)
        Main.APic9.Location = New System.Drawing.Point(1091, 28)
        Main.APic9.Size = New System.Drawing.Size(107, 145)
        Main.CPic8.Location = New System.Drawing.Point(954, 370)
        Main.CPic8.Size = New System.Drawing.Size(107, 145)
        Main.CPic6.Location = New System.Drawing.Point(685, 370)
        Main.CPic6.Size = New System.Drawing.Size(107, 145)
        Main.CPic5.Location = New System.Drawing.Point(548, 370)
        Main.CPic5.Size = New System.Drawing.Size(107, 145)
        Main.CPic7.Location = New System.Drawing.Point(818, 370)
        Main.CPic7.Size = New System.Drawing.Size(107, 145)
        Main.CPic4.Location = New System.Drawing.Point(404, 370)
        Main.CPic4.Size = New System.Drawing.Size(107, 145)
        ' The posters in each row are listed in mixed order (8, 6, 5, 7, 4, 2, 1, 3); the layout
        ' depends only on each control's own pair of lines.
        Main.CPic2.Location = New System.Drawing.Point(135, 370)
        Main.CPic2.Size = New System.Drawing.Size(107, 145)
        Main.CPic1.Location = New System.Drawing.Point(8, 370)
        Main.CPic1.Size = New System.Drawing.Size(107, 145)
        Main.CPic3.Location = New System.Drawing.Point(268, 370)
        Main.CPic3.Size = New System.Drawing.Size(107, 145)
        Main.BPic8.Location = New System.Drawing.Point(954, 199)
        Main.BPic8.Size = New System.Drawing.Size(107, 145)
        Main.BPic6.Location = New System.Drawing.Point(685, 199)
        Main.BPic6.Size = New System.Drawing.Size(107, 145)
        Main.BPic5.Location = New System.Drawing.Point(548, 199)
        Main.BPic5.Size = New System.Drawing.Size(107, 145)
        Main.BPic7.Location = New System.Drawing.Point(818, 199)
        Main.BPic7.Size = New System.Drawing.Size(107, 145)
        Main.BPic4.Location = New System.Drawing.Point(404, 199)
        Main.BPic4.Size = New System.Drawing.Size(107, 145)
        Main.BPic2.Location = New System.Drawing.Point(135, 199)
        Main.BPic2.Size = New System.Drawing.Size(107, 145)
        Main.BPic1.Location = New System.Drawing.Point(8, 199)
        Main.BPic1.Size = New System.Drawing.Size(107, 145)
        Main.BPic3.Location = New System.Drawing.Point(268, 199)
        Main.BPic3.Size = New System.Drawing.Size(107, 145)
        Main.APic8.Location = New System.Drawing.Point(954, 28)
        Main.APic8.Size = New System.Drawing.Size(107, 145)
        Main.APic6.Location = New System.Drawing.Point(685, 28)
        Main.APic6.Size = New System.Drawing.Size(107, 145)
        Main.APic5.Location = New System.Drawing.Point(548, 28)
        Main.APic5.Size = New System.Drawing.Size(107, 145)
        Main.APic7.Location = New System.Drawing.Point(818, 28)
        Main.APic7.Size = New System.Drawing.Size(107, 145)
        Main.APic4.Location = New System.Drawing.Point(404, 28)
        Main.APic4.Size = New System.Drawing.Size(107, 145)
        Main.APic2.Location = New System.Drawing.Point(135, 28)
        Main.APic2.Size = New System.Drawing.Size(107, 145)

        ' ButNext ends at 1247+88=1335, in line with the right edge of the last poster column.
        Main.ButNext.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Main.ButNext.Location = New System.Drawing.Point(1247, 644)
        Main.ButNext.Size = New System.Drawing.Size(88, 33)
        ' This overload uses point units and the default character set instead of the explicit 0
        ' given to ButNext.
        Main.ButPrev.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold)
        ' ButPrev spans 1142 to 1230, 17 px left of ButNext. Both are 88x33 on y=644, six px lower
        ' than the 638 of ButSoundtrack and ButVisual.
        Main.ButPrev.Location = New System.Drawing.Point(1142, 644)
        Main.ButPrev.Size = New System.Drawing.Size(88, 33)

        ' APic1 and APic3 complete row A after the buttons. With them, each of APic1 to 10, BPic1
        ' to 10 and CPic1 to 10 has a location and size from this method.
        Main.APic1.Location = New System.Drawing.Point(8, 28)
        Main.APic1.Size = New System.Drawing.Size(107, 145)
        Main.APic3.Location = New System.Drawing.Point(268, 28)
        Main.APic3.Size = New System.Drawing.Size(107, 145)
    End Sub

End Class
