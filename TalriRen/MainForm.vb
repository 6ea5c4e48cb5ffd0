' Applies one fixed, hard-coded layout to the form reached through Main. It stops the user from
' maximizing the window, sizes the outer window and panels, then sets the pixel position and size
' of each label, picture box, button, text box, media player and browser control. Nothing is
' computed or read back, so each call gives the same result whatever the screen or current state.
' Coordinates are relative to each control's own container, so a control's position only makes
' sense against its parent's.
Imports System.Drawing
Imports Microsoft.Win32
Imports System.Data.Sql
Imports System.Data.OleDb

Public Class MainForm

  ''' <summary>
  ''' Reads nothing and returns nothing. Controls whose size is not set here, such as the A/B/C
  ''' picture grid and PictureBox7 to PictureBox34, keep whatever size they already had.
  ''' </summary>
  Public Sub LoadResuloution()
    Main.MaximizeBox = False
    Main.CustomPanel1.Size = New Size(938, 700)
    Main.Width = 794
    Main.Height = 700
    ' Width and Height are set before the window is maximized, so they become the restored size
    ' rather than the visible size. MaximizeBox being False only hides the button; setting
    ' WindowState in code still maximizes.
    Main.WindowState = FormWindowState.Maximized
    Main.MainPanel.Location = New Point(-1, 59)
    Main.MainPanel.Size = New Size(850, 522)
    ' Label1 starts at x 682 and is 38 wide, so it ends at 720, where LblYear begins; the caption
    ' and its value sit side by side.
    Main.Label1.Location = New Point(682, 167)
    Main.Label1.Size = New Size(38, 14)
    Main.LblYear.Location = New Point(720, 167)
    ' A width of 0 shows no text unless the label's AutoSize lets it grow to fit; the same holds
    ' for LblRating, LblGenre, LblTime, LblDirector, LblCast, LblUsrCom and LblTotal.
    Main.LblYear.Size = New Size(0, 14)
    Main.ButSoundtrack.Location = New Point(600, 445)
    Main.ButSoundtrack.Size = New Size(91, 24)
    Main.ButVisual.Location = New Point(697, 445)
    Main.ButVisual.Size = New Size(91, 24)
    Main.ButSearch.Location = New Point(3, 3)
    Main.ButSearch.Size = New Size(68, 23)
    ' PicFiller, PicTrailer, WMP and Web all share one 187 by 114 slot at about (276, 295), so
    ' whichever is visible and on top is what shows there.
    Main.PicFiller.Location = New Point(276, 294)
    Main.PicFiller.Size = New Size(187, 114)
    ' PictureBox6 runs along the top of the poster area from y 4, and PictureBox5 ends at 279 + 16
    ' = 295, exactly where the shared media slot begins.
    Main.PictureBox6.Location = New Point(245, 4)
    Main.PictureBox6.Size = New Size(253, 16)
    Main.PictureBox5.Location = New Point(246, 279)
    Main.PictureBox5.Size = New Size(252, 16)
    Main.LblParental.Location = New Point(114, 491)
    Main.LblParental.Size = New Size(551, 14)
    Main.LblParental.TextAlign = ContentAlignment.MiddleCenter
    ' The critics and users rating values sit at y 433, just under the star row (411 + 21 = 432).
    ' Their captions sit 21 pixels lower, at y 454.
    Main.LblUsersRating.Location = New Point(459, 433)
    Main.LblUsersRating.Size = New Size(40, 23)
    Main.LblUsersRating.TextAlign = ContentAlignment.MiddleCenter
    Main.LblUsers.Location = New Point(460, 454)
    Main.LblUsers.Size = New Size(42, 16)
    Main.LblCriticsRating.Location = New Point(413, 433)
    Main.LblCriticsRating.Size = New Size(40, 23)
    Main.LblCriticsRating.TextAlign = ContentAlignment.MiddleCenter
    Main.LblCritics.Location = New Point(411, 454)
    Main.LblCritics.Size = New Size(47, 16)
    Main.LblBoxOffice.Location = New Point(247, 257)
    Main.LblBoxOffice.Size = New Size(250, 15)
    Main.LblBoxOffice.TextAlign = ContentAlignment.MiddleCenter
    ' Label3 spans 247 to 333, and LblRating starts at 330, so the rating value follows its
    ' caption.
    Main.Label3.Location = New Point(247, 433)
    Main.Label3.Size = New Size(86, 23)
    Main.LblRating.Location = New Point(330, 433)
    Main.LblRating.Size = New Size(0, 23)
    Main.LblGenre.Location = New Point(545, 11)
    Main.LblGenre.Size = New Size(0, 16)
    Main.LblTime.Location = New Point(720, 12)
    Main.LblTime.Size = New Size(0, 14)
    Main.Label6.Location = New Point(679, 11)
    Main.Label6.Size = New Size(46, 16)
    Main.Panel2.Location = New Point(498, 222)
    Main.Panel2.Size = New Size(291, 79)
    Main.Label5.Location = New Point(3, 0)
    Main.Label5.Size = New Size(57, 14)
    ' Label5 is 57 wide from x 3, ending at 60, where LblDirector starts. Label4 (22 + 38)
    ' likewise ends at 60, so the director and cast values line up in one column.
    Main.LblDirector.Location = New Point(60, 0)
    Main.LblDirector.Size = New Size(0, 14)
    Main.PicCountry.Location = New Point(240, 18)
    Main.PicCountry.Size = New Size(41, 24)
    Main.LblCountry.Location = New Point(233, 1)
    Main.LblCountry.Size = New Size(57, 14)
    Main.LblCast.Location = New Point(60, 27)
    Main.LblCast.Size = New Size(0, 14)
    Main.Label4.Location = New Point(22, 27)
    Main.Label4.Size = New Size(38, 14)
    Main.PicTrailer.Location = New Point(276, 295)
    Main.PicTrailer.Size = New Size(187, 114)
    Main.PicStar10.Location = New Point(460, 411)
    Main.PicStar10.Size = New Size(22, 21)
    ' PictureBox1 (246 to 277) and PictureBox3 (463 to 497) frame the media slot on its left and
    ' right.
    Main.PictureBox3.Location = New Point(463, 295)
    Main.PictureBox3.Size = New Size(34, 114)
    ' Ten 22-pixel star icons form one row at y 411, each 22 pixels right of the last: PicStar1 at
    ' 262 up to PicStar10 at 262 + 9 × 22 = 460.
    Main.PicStar1.Location = New Point(262, 411)
    Main.PicStar1.Size = New Size(22, 21)
    Main.WMP.Location = New Point(276, 295)
    Main.WMP.Size = New Size(187, 114)
    Main.Web.Location = New Point(276, 295)
    Main.Web.Size = New Size(187, 114)
    Main.PictureBox1.Location = New Point(246, 295)
    Main.PictureBox1.Size = New Size(31, 114)
    ' The poster sits inside the area of PictureBox2 (246 to 497 across, 4 to 278 down). It ends
    ' at 38 + 216 = 254, just above LblBoxOffice at y 257.
    Main.PicFilm.Location = New Point(278, 38)
    Main.PicFilm.Size = New Size(191, 216)
    Main.PictureBox2.Location = New Point(246, 4)
    Main.PictureBox2.Size = New Size(251, 274)
    Main.CmbGenre.Location = New Point(81, 4)
    Main.CmbGenre.Size = New Size(164, 21)
    ' The plot box ends at 29 + 137 = 166, where the user comments caption begins.
    Main.TxtPlot.Location = New Point(498, 29)
    Main.TxtPlot.Size = New Size(292, 137)
    Main.Label2.Location = New Point(501, 307)
    Main.Label2.Size = New Size(86, 14)
    Main.Panel1.Location = New Point(499, 321)
    Main.Panel1.Size = New Size(291, 118)
    ' Each recommendation has a 53 by 72 picture at y 5 and a centred 53-wide caption box at y 77
    ' (5 + 72) right under it. Columns start at x 3, 59, 116, 174 and 230.
    Main.TxtRec5.Location = New Point(230, 77)
    Main.TxtRec5.Size = New Size(53, 34)
    Main.TxtRec5.TextAlign = HorizontalAlignment.Center
    Main.PicRec5.Location = New Point(230, 5)
    Main.PicRec5.Size = New Size(53, 72)
    Main.TxtRec4.Location = New Point(174, 77)
    Main.TxtRec4.Size = New Size(53, 34)
    Main.TxtRec4.TextAlign = HorizontalAlignment.Center
    Main.TxtRec3.Location = New Point(116, 77)
    Main.TxtRec3.Size = New Size(53, 34)
    Main.TxtRec3.TextAlign = HorizontalAlignment.Center
    Main.TxtRec2.Location = New Point(59, 77)
    Main.TxtRec2.Size = New Size(53, 34)
    Main.TxtRec2.TextAlign = HorizontalAlignment.Center
    Main.TxtRec1.Location = New Point(3, 77)
    Main.TxtRec1.Size = New Size(53, 34)
    Main.TxtRec1.TextAlign = HorizontalAlignment.Center
    Main.PicRec4.Location = New Point(174, 5)
    Main.PicRec4.Size = New Size(53, 72)
    Main.PicRec3.Location = New Point(116, 5)
    Main.PicRec3.Size = New Size(53, 72)
    Main.PicRec2.Location = New Point(59, 5)
    Main.PicRec2.Size = New Size(53, 72)
    Main.PicRec1.Location = New Point(3, 5)
    Main.PicRec1.Size = New Size(53, 72)
    Main.LblUsrCom.Location = New Point(500, 181)
    Main.LblUsrCom.Size = New Size(0, 14)
    Main.LblUserComments.Location = New Point(498, 166)
    Main.LblUserComments.Size = New Size(104, 14)
    Main.LblGenreCaption.Location = New Point(495, 11)
    Main.LblGenreCaption.Size = New Size(55, 16)
    ' The film list runs from y 29, below the search button (3 + 23 = 26), to 29 + 445 = 474.
    ' LblTotal sits just beneath it at 476.
    Main.LblTotal.Location = New Point(4, 476)
    Main.LblTotal.Size = New Size(0, 13)
    Main.FilmView.Location = New Point(3, 29)
    Main.FilmView.Size = New Size(243, 445)
    Main.PicStar7.Location = New Point(394, 411)
    Main.PicStar7.Size = New Size(22, 21)
    Main.PicStar9.Location = New Point(438, 411)
    Main.PicStar9.Size = New Size(22, 21)
    Main.PicStar8.Location = New Point(416, 411)
    Main.PicStar8.Size = New Size(22, 21)
    Main.PicStar6.Location = New Point(372, 411)
    Main.PicStar6.Size = New Size(22, 21)
    Main.PicStar5.Location = New Point(350, 411)
    Main.PicStar5.Size = New Size(22, 21)
    Main.PicStar4.Location = New Point(328, 411)
    Main.PicStar4.Size = New Size(22, 21)
    Main.PicStar3.Location = New Point(306, 411)
    Main.PicStar3.Size = New Size(22, 21)
    Main.PicStar2.Location = New Point(284, 411)
    Main.PicStar2.Size = New Size(22, 21)
    ' The A, B and C picture grids form three rows, near y 28, 147 and 267 (CPic7 at 270 and CPic9
    ' at 271). Each row has ten columns at roughly x 15, 91, 168, 245, 324, 401, 480, 558, 638 and
    ' 717.
    Main.CPic10.Location = New Point(717, 267)
    Main.CPic9.Location = New Point(638, 271)
    Main.APic10.Location = New Point(717, 28)
    Main.BPic10.Location = New Point(717, 147)
    Main.BPic9.Location = New Point(638, 147)
    Main.APic9.Location = New Point(638, 28)
    Main.CPic8.Location = New Point(558, 267)
    Main.CPic6.Location = New Point(401, 267)
    Main.CPic5.Location = New Point(324, 267)
    Main.CPic7.Location = New Point(480, 270)
    Main.CPic4.Location = New Point(245, 267)
    Main.CPic2.Location = New Point(91, 267)
    Main.CPic1.Location = New Point(15, 267)
    Main.CPic3.Location = New Point(168, 267)
    Main.BPic8.Location = New Point(558, 147)
    Main.BPic6.Location = New Point(401, 147)
    Main.BPic5.Location = New Point(324, 147)
    Main.BPic7.Location = New Point(480, 147)
    Main.BPic4.Location = New Point(245, 147)
    Main.BPic2.Location = New Point(91, 147)
    Main.BPic1.Location = New Point(15, 147)
    Main.BPic3.Location = New Point(168, 147)
    Main.APic8.Location = New Point(558, 28)
    Main.APic6.Location = New Point(401, 28)
    Main.APic5.Location = New Point(324, 28)
    Main.APic7.Location = New Point(480, 28)
    Main.APic4.Location = New Point(245, 28)
    Main.APic2.Location = New Point(91, 28)
    Main.ButNext.Location = New Point(713, 450)
    Main.ButPrev.Location = New Point(635, 450)
    Main.APic1.Location = New Point(14, 28)
    Main.APic3.Location = New Point(168, 28)
    ' PictureBox7 to PictureBox34 form four rows at y 11, 128, 250 and 370, each with seven boxes.
    ' The ones at x -76 or -74 start partly past the left edge of their container.
    Main.PictureBox28.Location = New Point(556, 370)
    Main.PictureBox29.Location = New Point(396, 370)
    Main.PictureBox30.Location = New Point(584, 370)
    Main.PictureBox31.Location = New Point(239, 370)
    Main.PictureBox32.Location = New Point(427, 370)
    Main.PictureBox33.Location = New Point(-76, 370)
    Main.PictureBox34.Location = New Point(112, 370)
    Main.PictureBox21.Location = New Point(556, 250)
    Main.PictureBox22.Location = New Point(396, 250)
    Main.PictureBox23.Location = New Point(584, 250)
    Main.PictureBox24.Location = New Point(239, 250)
    Main.PictureBox25.Location = New Point(427, 250)
    Main.PictureBox26.Location = New Point(-76, 250)
    Main.PictureBox27.Location = New Point(112, 250)
    Main.PictureBox14.Location = New Point(558, 128)
    Main.PictureBox15.Location = New Point(398, 128)
    Main.PictureBox16.Location = New Point(586, 128)
    Main.PictureBox17.Location = New Point(241, 128)
    Main.PictureBox18.Location = New Point(429, 128)
    Main.PictureBox19.Location = New Point(-74, 128)
    Main.PictureBox20.Location = New Point(114, 128)
    Main.PictureBox13.Location = New Point(556, 11)
    Main.PictureBox11.Location = New Point(396, 11)
    Main.PictureBox12.Location = New Point(584, 11)
    Main.PictureBox9.Location = New Point(239, 11)
    Main.PictureBox10.Location = New Point(427, 11)
    Main.PictureBox7.Location = New Point(-76, 11)
    Main.PictureBox8.Location = New Point(112, 11)
  End Sub

End Class
