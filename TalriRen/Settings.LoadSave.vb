' Loads the persisted user preferences into this form's controls and writes them back when the
' user saves. LoadSettings reloads My.Settings and pushes each value into a control; colors are
' stored as "R,G,B" text, which LoadColor parses into both a label's BackColor and the matching
' member of C. Saving reverses this, calls My.Settings.Save, then runs LoadSettings again so the
' controls and C reflect what was stored. The Did...Change flags are cleared on load and checked
' after saving to decide whether Main needs a genre reload and a full view refresh. Load or save
' failures show a message box and close the form.
Imports System.IO

Partial Public Class Settings
    Inherits System.Windows.Forms.Form

#Region "Form Events"

    ''' <summary>
    ''' Clears Main's pending view-all request first, fills the controls and C through LoadSettings,
    ''' and only then calls C.LoadSettingsColors.
    ''' </summary>
    Private Sub Settings_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Main.DoViewAll = False
        LoadSettings()
        C.LoadSettingsColors()

        ' ******************
        ' MANAGING GRADIENTS
        ' ******************
        If Not ChkGradient.Checked Then
            ' Gradient controls are disabled here only when the gradient box loaded unchecked.
            ButLeft.Enabled = False
            ButRight.Enabled = False
            LblLeftGradient.Enabled = False
            LblRightGradient.Enabled = False
            PanGrad.Enabled = False
            CmbGradient.Enabled = False
        End If

        ' The change flags and FirstLoad are reset after the controls have been filled, so the
        ' save step starts this session with no change recorded.
        DidDirectoryChanged = False
        DidMoveWhenMovedChange = False
        DidGenreChange = False
        DidPlotChange = False
        DidDefualtViewChange = False
        FirstLoad = False
    End Sub

    Private Sub ButBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButBrowse.Click
        ' Opens Directories modally; ButSave_Click treats that form as a special sender and
        ' refreshes Main at once in that case.
        Directories.ShowDialog()
    End Sub

#End Region

#Region "Save & Load Settings"

    ''' <summary>
    ''' Public so it can be invoked with a sender other than ButSave; the sender decides whether
    ''' Main is refreshed now or only flagged.
    ''' </summary>
    Public Sub ButSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButSave.Click
        ' Everything runs in one Try, so any failure, including My.Settings.Save being unable to
        ' write, skips the Main refresh, shows the message and closes the form.
        Try
            ' General Settings
            My.Settings.TopRated = Convert.ToInt32(TopRatingNum.Value)
            ' Convert.ToInt32 rounds the Decimal from the numeric box to an Integer for storage.
            My.Settings.LowRated = Convert.ToInt32(LowRatingNum.Value)
            My.Settings.FindAll = Me.ChkFindAll.Checked
            My.Settings.NYPlot = Me.RadNYPlot.Checked

            ' Directories
            My.Settings.MoviesDir = MDirectories
            ' MDirectories is saved as it stands; this form never edits it directly.
            My.Settings.Mv2PlayerDir = TxtMv2.Text

            ' Files Admin
            My.Settings.WordsToCut = TxtWords.Text

            ' Colors
            My.Settings.TitleBar = LblTitleBar.BackColor.R.ToString + "," + LblTitleBar.BackColor.G.ToString + "," + LblTitleBar.BackColor.B.ToString
            ' Each color is stored as "R,G,B" with alpha dropped, e.g. an orange label gives
            ' "255,128,0", the format LoadColor later splits back apart.
            My.Settings.AllBackGrounds = LblAllBackgrounds.BackColor.R.ToString + "," + LblAllBackgrounds.BackColor.G.ToString + "," + LblAllBackgrounds.BackColor.B.ToString
            My.Settings.Titles = LblTitles.BackColor.R.ToString + "," + LblTitles.BackColor.G.ToString + "," + LblTitles.BackColor.B.ToString
            My.Settings.FilmsGenre = LblFilmsGenre.BackColor.R.ToString + "," + LblFilmsGenre.BackColor.G.ToString + "," + LblFilmsGenre.BackColor.B.ToString
            My.Settings.Information = LblInformation.BackColor.R.ToString + "," + LblInformation.BackColor.G.ToString + "," + LblInformation.BackColor.B.ToString
            My.Settings.ParentalRating = LblParentalRating.BackColor.R.ToString + "," + LblParentalRating.BackColor.G.ToString + "," + LblParentalRating.BackColor.B.ToString
            My.Settings.CriticsUsers = LblCriticsUsers.BackColor.R.ToString + "," + LblCriticsUsers.BackColor.G.ToString + "," + LblCriticsUsers.BackColor.B.ToString
            My.Settings.UsBoxOffice = LblUsBoxOffice.BackColor.R.ToString + "," + LblUsBoxOffice.BackColor.G.ToString + "," + LblUsBoxOffice.BackColor.B.ToString
            My.Settings.Captions = LblCaptions.BackColor.R.ToString + "," + LblCaptions.BackColor.G.ToString + "," + LblCaptions.BackColor.B.ToString
            My.Settings.Ratings = LblRatingStars.BackColor.R.ToString + "," + LblRatingStars.BackColor.G.ToString + "," + LblRatingStars.BackColor.B.ToString
            ' Gradient colors are saved even when the gradient box is unchecked, so the choice
            ' survives being switched off.
            My.Settings.LeftGradient = LblLeftGradient.BackColor.R.ToString + "," + LblLeftGradient.BackColor.G.ToString + "," + LblLeftGradient.BackColor.B.ToString
            My.Settings.RightGradient = LblRightGradient.BackColor.R.ToString + "," + LblRightGradient.BackColor.G.ToString + "," + LblRightGradient.BackColor.B.ToString
            My.Settings.IsGradient = ChkGradient.Checked

            ' ********
            ' SAVE IT!
            ' ********
            My.Settings.GradientMode = CmbGradient.SelectedIndex

            ' Extentions
            My.Settings.AVI = ChkAVI.Checked
            ' Each extension checkbox maps to one Boolean setting; LoadSettings defaults any
            ' unreadable one to True.
            My.Settings.MPG = ChkMPG.Checked
            My.Settings.MKV = ChkMKV.Checked
            My.Settings.WMV = ChkWMV.Checked
            My.Settings.MP4 = ChkMp4.Checked
            My.Settings.MOV = ChkMov.Checked
            My.Settings.MVB = ChkMvb.Checked
            My.Settings.M2TS = ChkM2ts.Checked
            My.Settings.ISO = ChkIso.Checked
            My.Settings.RMVB = ChkRmvb.Checked
            My.Settings.M4V = ChkM4v.Checked
            My.Settings.FLV = ChkFlv.Checked

            ' Misc
            My.Settings.Soundtrack = ChkSoundtrack.Checked
            My.Settings.SpecificGenre = RadSpecific.Checked
            My.Settings.HideWhenMove = ChkHideWhen.Checked
            My.Settings.MoveWhenNotFound = ChkMoveWhenNotFound.Checked
            My.Settings.CommandLine = TxtCommandLine.Text
            My.Settings.UseCommandLine = ChkCommandLine.Checked
            My.Settings.FindTrailer = ChkTrailers.Checked
            My.Settings.FindCastPics = ChkCastPics.Checked
            My.Settings.FindCritics = ChkCritics.Checked
            My.Settings.BGPath = TxtBGPath.Text

            ' Graphics
            My.Settings.GraphicsPath = TxtGraphics.Text

            ' Help
            My.Settings.FirstTime = "FALSE"

            ' The movies info
            My.Settings.FullPlot = RadFullPlot.Checked
            My.Settings.FindQuotes = ChkFindQuotes.Checked
            My.Settings.FindPhotoStrips = ChkPhotoStrips.Checked
            My.Settings.FindDirectorInfo = ChkDirectorInfo.Checked
            My.Settings.UseProxy = ChkProxy.Checked
            My.Settings.FindUserComments = ChkUserComments.Checked
            My.Settings.DefaultViewThumb = ChkThumbnails.Checked
            My.Settings.PlayOnClick = ChkPlayOnClick.Checked
            My.Settings.DefaultPlayer = ChkDefaultPlayer.Checked
            My.Settings.UseMD5 = ChkMD5.Checked

            ' Save All Settings
            My.Settings.Save()

            ' Reloading after the save refreshes C from the stored values and ends in
            ' C.LoadMainColors, so Main picks up the new colors.
            LoadSettings()

            ' Did something changed?
            If DidDirectoryChanged OrElse DidMoveWhenMovedChange OrElse DidGenreChange OrElse DidPlotChange OrElse DidDefualtViewChange Then
                ' The wait cursor, label and DoEvents let the form repaint before the refresh
                ' below, which may take a while.
                Me.Cursor = Cursors.WaitCursor
                LblAdding.Visible = True
                Application.DoEvents()

                ' Only a genre change needs Main's combo rebuilt.
                If DidGenreChange Then
                    Main.LoadCombo()
                End If

                ' When the Directories form is the sender the view is rebuilt immediately;
                ' otherwise Main.DoViewAll is only set to True, leaving the refresh to whatever
                ' reads that flag.
                If sender Is My.Forms.m_Directories Then
                    Main.TSViewAll_Click(Nothing, Nothing)
                Else
                    Main.DoViewAll = True
                End If

                LblAdding.Visible = False
                Me.Cursor = Cursors.Arrow
            End If

            Me.Close()
        Catch ex As Exception
            ' Save failures are reported as a permissions problem whatever the actual exception
            ' was.
            MsgBox("Can't Save Settings Please Check You Run As Administrator")
            Me.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Reload discards any unsaved in-memory changes to My.Settings, so the controls always show
    ''' the persisted values; called both when the form opens and after a save.
    ''' </summary>
    Sub LoadSettings()
        Try
            My.Settings.Reload()

            ' A stored rating outside the numeric box's Minimum–Maximum range throws and lands in
            ' the outer Catch, closing the form.
            TopRatingNum.Value = My.Settings.TopRated
            LowRatingNum.Value = My.Settings.LowRated
            ChkFindAll.Checked = My.Settings.FindAll

            ' WHAT PLOT DO WE DO?
            If My.Settings.NYPlot = True Then
                ' NYPlot takes priority over FullPlot: FullPlot is forced False in memory and
                ' every plot radio cleared here, and RadNYPlot is set from NYPlot further down.
                ' These in-memory changes are only persisted if the user later saves.
                My.Settings.NYPlot = True
                RadNYPlot.Checked = False
                My.Settings.FullPlot = False
                RadPlotSum.Checked = False
                RadFullPlot.Checked = False
            Else
                ' With NYPlot off, FullPlot selects the full-plot radio; with both off the summary
                ' radio is selected.
                If My.Settings.FullPlot = True Then
                    RadFullPlot.Checked = True
                    RadNYPlot.Checked = False
                    RadPlotSum.Checked = False
                    My.Settings.NYPlot = False
                Else
                    RadFullPlot.Checked = False
                    RadNYPlot.Checked = False
                    RadPlotSum.Checked = True
                End If
            End If

            ' Directories
            MDirectories = My.Settings.MoviesDir
            TxtMv2.Text = My.Settings.Mv2PlayerDir

            ' Files Admin
            TxtWords.Text = My.Settings.WordsToCut

            ' Colors
            Try
                ' One Try covers all twelve colors, so the first malformed string stops the rest:
                ' a bad TitleBar value leaves every label and C color as it was, while a bad
                ' Ratings value keeps the nine already applied.
                LoadColor(C.TitleBar, LblTitleBar, My.Settings.TitleBar)
                LoadColor(C.AllBackgrounds, LblAllBackgrounds, My.Settings.AllBackGrounds)
                LoadColor(C.Titles, LblTitles, My.Settings.Titles)
                LoadColor(C.FilmsGenre, LblFilmsGenre, My.Settings.FilmsGenre)
                LoadColor(C.Information, LblInformation, My.Settings.Information)
                LoadColor(C.ParentalRating, LblParentalRating, My.Settings.ParentalRating)
                LoadColor(C.CriticsUsers, LblCriticsUsers, My.Settings.CriticsUsers)
                LoadColor(C.UsBoxOffice, LblUsBoxOffice, My.Settings.UsBoxOffice)
                LoadColor(C.Captions, LblCaptions, My.Settings.Captions)
                LoadColor(C.RatingStars, LblRatingStars, My.Settings.Ratings)
                LoadColor(C.LeftGradient, LblLeftGradient, My.Settings.LeftGradient)
                LoadColor(C.RightGradiant, LblRightGradient, My.Settings.RightGradient)
            Catch ex As Exception
            End Try

            ' ******************
            ' MANAGING GRADIENTS
            ' ******************
            ChkGradient.Checked = My.Settings.IsGradient
            ' C mirrors the gradient state so Main's painting does not depend on this form's
            ' controls.
            C.IsGradient = My.Settings.IsGradient
            ' A stored mode outside the combo's item range makes SelectedIndex throw, which the
            ' outer Catch turns into the load error message.
            CmbGradient.SelectedIndex = My.Settings.GradientMode
            C.GradientMode = My.Settings.GradientMode

            ' Extentions
            Try
                ' Each extension is read in its own Try so one unreadable value cannot block the
                ' others; a failure turns that extension on in both the setting and the checkbox.
                ChkAVI.Checked = My.Settings.AVI
            Catch ex As Exception
                My.Settings.AVI = True
                ChkAVI.Checked = True
            End Try

            Try
                ChkMPG.Checked = My.Settings.MPG
            Catch ex As Exception
                My.Settings.MPG = True
                ChkMPG.Checked = True
            End Try

            Try
                ChkMKV.Checked = My.Settings.MKV
            Catch ex As Exception
                My.Settings.MKV = True
                ChkMKV.Checked = True
            End Try

            Try
                ChkWMV.Checked = My.Settings.WMV
            Catch ex As Exception
                My.Settings.WMV = True
                ChkWMV.Checked = True
            End Try

            Try
                ChkMp4.Checked = My.Settings.MP4
            Catch ex As Exception
                My.Settings.MP4 = True
                ChkMp4.Checked = True
            End Try

            Try
                ChkMov.Checked = My.Settings.MOV
            Catch ex As Exception
                My.Settings.MOV = True
                ChkMov.Checked = True
            End Try

            Try
                ChkMvb.Checked = My.Settings.MVB
            Catch ex As Exception
                My.Settings.MVB = True
                ChkMvb.Checked = True
            End Try

            Try
                ChkRmvb.Checked = My.Settings.RMVB
            Catch ex As Exception
                My.Settings.RMVB = True
                ChkRmvb.Checked = True
            End Try

            Try
                ChkIso.Checked = My.Settings.ISO
            Catch ex As Exception
                My.Settings.ISO = True
                ChkIso.Checked = True
            End Try

            Try
                ChkM2ts.Checked = My.Settings.M2TS
            Catch ex As Exception
                My.Settings.M2TS = True
                ChkM2ts.Checked = True
            End Try

            Try
                ChkM4v.Checked = My.Settings.M4V
            Catch ex As Exception
                My.Settings.M4V = True
                ChkM4v.Checked = True
            End Try

            Try
                ChkFlv.Checked = My.Settings.FLV
            Catch ex As Exception
                My.Settings.FLV = True
                ChkFlv.Checked = True
            End Try

            ' Misc
            ChkSoundtrack.Checked = My.Settings.Soundtrack
            ' The two genre radios are set explicitly as a pair, so exactly one is checked after
            ' loading.
            If My.Settings.SpecificGenre = True Then
                RadSpecific.Checked = True
                RadGeneral.Checked = False
            Else
                RadSpecific.Checked = False
                RadGeneral.Checked = True
            End If
            ChkHideWhen.Checked = My.Settings.HideWhenMove
            ChkMoveWhenNotFound.Checked = My.Settings.MoveWhenNotFound
            ' A Nothing command line is normalized to String.Empty in memory so later string use
            ' does not see Nothing.
            If Not String.IsNullOrEmpty(My.Settings.CommandLine) Then
                TxtCommandLine.Text = My.Settings.CommandLine
            Else
                My.Settings.CommandLine = String.Empty
                TxtCommandLine.Text = String.Empty
            End If
            ChkCommandLine.Checked = My.Settings.UseCommandLine
            ChkTrailers.Checked = My.Settings.FindTrailer
            ChkCastPics.Checked = My.Settings.FindCastPics
            ChkCritics.Checked = My.Settings.FindCritics

            ' The movies info
            RadNYPlot.Checked = My.Settings.NYPlot
            ChkFindQuotes.Checked = My.Settings.FindQuotes
            ChkPhotoStrips.Checked = My.Settings.FindPhotoStrips
            ChkDirectorInfo.Checked = My.Settings.FindDirectorInfo
            ChkProxy.Checked = My.Settings.UseProxy
            ChkUserComments.Checked = My.Settings.FindUserComments
            ChkThumbnails.Checked = My.Settings.DefaultViewThumb
            ChkPlayOnClick.Checked = My.Settings.PlayOnClick
            ChkDefaultPlayer.Checked = My.Settings.DefaultPlayer
            ChkMD5.Checked = My.Settings.UseMD5

            ' BG Path
            If Not String.IsNullOrEmpty(My.Settings.BGPath) Then
                TxtBGPath.Text = My.Settings.BGPath
            Else
                My.Settings.BGPath = String.Empty
                TxtBGPath.Text = String.Empty
            End If

            ' Graphics
            Try
                ' An empty graphics path falls back to the startup folder in memory while the text
                ' box stays blank, so saving writes the empty value back and the fallback is
                ' reapplied on each load.
                If String.IsNullOrEmpty(My.Settings.GraphicsPath) Then
                    My.Settings.GraphicsPath = Application.StartupPath
                    TxtGraphics.Text = String.Empty
                Else
                    TxtGraphics.Text = My.Settings.GraphicsPath
                End If
            Catch ex As Exception
                My.Settings.GraphicsPath = Application.StartupPath
                TxtGraphics.Text = String.Empty
            End Try

            ' Load Main Settings
            C.LoadMainColors()

        Catch ex As Exception
            ' If this runs during a save, the settings were already written; only the redisplay
            ' failed.
            MsgBox("Can't Load Settings Please Check You Run As Administrator")
            Me.Close()
        End Try
    End Sub

#End Region

#Region "Color Manager"

    ''' <summary>
    ''' Splits "R,G,B" on commas and converts the first three parts with CInt, so "12,34,56" gives
    ''' an opaque Color.FromArgb(12, 34, 56); fewer than three parts or a value outside 0–255 throws
    ''' to the caller. ColorInst is ByRef, so the caller's C member receives the label's new color.
    ''' </summary>
    Private Sub LoadColor(ByRef ColorInst As Color, ByRef lbl As Label, ByVal ColorRGB As String)
        Dim RGB As String()
        RGB = ColorRGB.Split(",")

        lbl.BackColor = Color.FromArgb(CInt(RGB(0)), CInt(RGB(1)), CInt(RGB(2)))
        ColorInst = lbl.BackColor
        RGB = Nothing
    End Sub

#End Region

#Region "Media Players Directories"

    Private Sub ButBrowseMv2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButBrowseMv2.Click
        ' The dialog starts in the saved player folder only when that folder still exists.
        If Directory.Exists(My.Settings.Mv2PlayerDir) Then FBD.SelectedPath = My.Settings.Mv2PlayerDir
        ' Only OK updates the text box; the setting itself changes when ButSave_Click runs.
        If FBD.ShowDialog() = DialogResult.OK Then TxtMv2.Text = FBD.SelectedPath
    End Sub

#End Region

End Class
