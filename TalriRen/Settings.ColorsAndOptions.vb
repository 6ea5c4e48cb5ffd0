' Event handlers for a Windows Forms settings dialog that pick display colors, restore default
' colors, preview a two-color gradient, choose a background image file and a graphics folder, and
' enable or disable the player and command-line inputs. Each chosen color is held as the BackColor
' of a swatch label. The two gradient swatches push their colors into the PanGrad preview through
' BackColorChanged, so the picker and the defaults button both update the preview. Option handlers
' set change flags such as DidGenreChange and DidPlotChange for other code in the class to read.
' The radio and checkbox handlers ignore events while FirstLoad is True, so loading the saved
' values does not count as a user change.
Partial Public Class Settings
    Inherits System.Windows.Forms.Form

#Region "Color setup"
#End Region

#Region "Setting default values"
    ''' <summary>
    ''' Resets every swatch through LoadColor with an "R,G,B" default string, then clears the
    ''' background path and turns the gradient off. All steps share one Try, so an exception at any
    ''' step skips the remaining resets without any message.
    ''' </summary>
    Private Sub ButDefaults_Click(sender As Object, e As EventArgs) Handles ButDefaults.Click
        Try
            LoadColor(C.TitleBar, LblTitleBar, "0,0,0")
            LoadColor(C.AllBackgrounds, LblAllBackgrounds, "0,0,0")
            LoadColor(C.Titles, LblTitles, "255,215,0")
            LoadColor(C.FilmsGenre, LblFilmsGenre, "255,69,0")
            LoadColor(C.Information, LblInformation, "255,255,255")
            LoadColor(C.ParentalRating, LblParentalRating, "255,165,0")
            LoadColor(C.CriticsUsers, LblCriticsUsers, "255,69,0")
            LoadColor(C.UsBoxOffice, LblUsBoxOffice, "154,205,50")
            LoadColor(C.Captions, LblCaptions, "255,218,185")
            ' Changing the gradient swatches raises their BackColorChanged handlers, which copy
            ' the new colors into PanGrad.
            LoadColor(C.LeftGradient, LblLeftGradient, "105,105,105")
            LoadColor(C.RightGradiant, LblRightGradient, "192,192,192")
            LoadColor(C.RatingStars, LblRatingStars, "30,144,255")
            TxtBGPath.Text = String.Empty
            ' The saved setting is cleared here as well as the text box, so ButBrowseBG_Click has
            ' no remembered folder to start from.
            My.Settings.BGPath = String.Empty
            ChkGradient.Checked = False
            ' SelectedIndexChanged fires only if the index was not already 0, and only then is the
            ' preview's gradient mode reapplied.
            CmbGradient.SelectedIndex = 0
        Catch ex As Exception
        End Try

    End Sub
#End Region

#Region "Color selection"
    ''' <summary>
    ''' Opens the shared color dialog on the swatch's current color with the custom-color section
    ''' expanded. Only OK changes the swatch; Cancel leaves it as it was.
    ''' </summary>
    Private Sub SelectColor(ByRef ctrl As Control)
        ColorPicker.Color = ctrl.BackColor
        ColorPicker.FullOpen = True

        If ColorPicker.ShowDialog = DialogResult.OK Then
            ' A pick with alpha 0 becomes white instead, so a fully transparent color is never
            ' stored as a swatch color.
            If ColorPicker.Color.A = 0 Then
                ctrl.BackColor = Color.White
                Return
            End If
            ctrl.BackColor = ColorPicker.Color
        End If
    End Sub

    Private Sub ButAllBackgrounds_Click(sender As Object, e As EventArgs) Handles ButAllBackgrounds.Click
        SelectColor(LblAllBackgrounds)
    End Sub

    Private Sub ButTitles_Click(sender As Object, e As EventArgs) Handles ButTitles.Click
        SelectColor(LblTitles)
    End Sub

    Private Sub ButFilmsGenre_Click(sender As Object, e As EventArgs) Handles ButFilmsGenre.Click
        SelectColor(LblFilmsGenre)
    End Sub

    Private Sub ButInformation_Click(sender As Object, e As EventArgs) Handles ButInformation.Click
        SelectColor(LblInformation)
    End Sub

    Private Sub ButParentalRating_Click(sender As Object, e As EventArgs) Handles ButParentalRating.Click
        SelectColor(LblParentalRating)
    End Sub

    Private Sub ButCriticsUsers_Click(sender As Object, e As EventArgs) Handles ButCriticsUsers.Click
        SelectColor(LblCriticsUsers)
    End Sub

    Private Sub ButUsBoxOffice_Click(sender As Object, e As EventArgs) Handles ButUsBoxOffice.Click
        SelectColor(LblUsBoxOffice)
    End Sub

    Private Sub ButCaptions_Click(sender As Object, e As EventArgs) Handles ButCaptions.Click
        SelectColor(LblCaptions)
    End Sub

    Private Sub ButRartingStars_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButRartingStars.Click
        SelectColor(LblRatingStars)
    End Sub
#End Region

#Region "Gradien"
    ''' <summary>
    ''' Copies both swatch colors into the preview and maps the combo text to a LinearGradientMode.
    ''' Text that matches no case keeps the previous mode. Refresh repaints the panel at once, while
    ''' Invalidate only queues a repaint of the form.
    ''' </summary>
    Private Sub CmbGradient_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbGradient.SelectedIndexChanged
        PanGrad.BackColor = LblLeftGradient.BackColor
        PanGrad.BackColor2 = LblRightGradient.BackColor
        Select Case CmbGradient.Text
            Case "Horizontal"
                PanGrad.GradientMode = Drawing2D.LinearGradientMode.Horizontal
            Case "Vertical"
                PanGrad.GradientMode = Drawing2D.LinearGradientMode.Vertical
            Case "ForwardDiagonal"
                PanGrad.GradientMode = Drawing2D.LinearGradientMode.ForwardDiagonal
            Case "BackwardDiagonal"
                PanGrad.GradientMode = Drawing2D.LinearGradientMode.BackwardDiagonal
        End Select
        Invalidate()
        PanGrad.Refresh()
    End Sub

    ''' <summary>
    ''' The checkbox enables or disables the six gradient controls as one group.
    ''' </summary>
    Private Sub ChkGradient_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkGradient.CheckedChanged
        If Not ChkGradient.Checked Then
            ButLeft.Enabled = False
            ButRight.Enabled = False
            LblLeftGradient.Enabled = False
            LblRightGradient.Enabled = False
            PanGrad.Enabled = False
            CmbGradient.Enabled = False
            Exit Sub
        End If
        ButLeft.Enabled = True
        ButRight.Enabled = True
        LblLeftGradient.Enabled = True
        LblRightGradient.Enabled = True
        PanGrad.Enabled = True
        CmbGradient.Enabled = True
    End Sub

    ''' <summary>
    ''' Keeps the preview's first color in step with the left swatch, whether the picker or the
    ''' defaults button changed it.
    ''' </summary>
    Private Sub LblLeftGradient_BackColorChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles LblLeftGradient.BackColorChanged
        PanGrad.BackColor = LblLeftGradient.BackColor
        PanGrad.Refresh()
    End Sub

    Private Sub LblRightGradient_BackColorChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles LblRightGradient.BackColorChanged
        PanGrad.BackColor2 = LblRightGradient.BackColor
        PanGrad.Refresh()
    End Sub

    Private Sub ButLeft_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButLeft.Click
        ' When a color is picked, SelectColor has already updated the preview through the
        ' BackColorChanged handler. The Refresh also repaints after Cancel.
        SelectColor(LblLeftGradient)
        PanGrad.Refresh()
    End Sub

    Private Sub ButRight_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButRight.Click
        SelectColor(LblRightGradient)
        PanGrad.Refresh()
    End Sub
#End Region

#Region "Title bar"
    Private Sub ButTitleBar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButTitleBar.Click
        SelectColor(LblTitleBar)
    End Sub
#End Region

#Region "TalriRen command line"
    ''' <summary>
    ''' Either the command-line box or the player path box and its browse button are enabled, never
    ''' both.
    ''' </summary>
    Private Sub ChkCommandLine_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkCommandLine.CheckedChanged
        If Not ChkCommandLine.Checked Then
            TxtMv2.Enabled = True
            ButBrowseMv2.Enabled = True
            TxtCommandLine.Enabled = False
            Exit Sub
        End If
        TxtMv2.Enabled = False
        ButBrowseMv2.Enabled = False
        TxtCommandLine.Enabled = True
    End Sub
#End Region

#Region "Background path"
    Private Sub ButBrowseBG_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButBrowseBG.Click
        Dim BGexists As String
        Try
            ' With no "/" or "\" in the path, LastIndexOfAny returns -1 and Substring throws. The Catch then
            ' leaves InitialDirectory as it was. For example, "C:/img/bg.jpg" gives "C:/img".
            BGexists = My.Settings.BGPath.Substring(0, My.Settings.BGPath.LastIndexOfAny(New Char() {"/"c, "\"c}))
            OFD.InitialDirectory = BGexists
        Catch ex As Exception
        End Try

        ' Only OK updates the text box. This handler does not write BGPath, so the next browse
        ' still starts from the saved setting's folder.
        If OFD.ShowDialog() = DialogResult.OK Then TxtBGPath.Text = OFD.FileName
        BGexists = Nothing
    End Sub
#End Region

#Region "Grapics path"
    Private Sub ButBrowseGraphics_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButBrowseGraphics.Click
        ' The saved folder seeds the dialog only if it still exists on disk; otherwise the dialog
        ' keeps its previous SelectedPath.
        If System.IO.Directory.Exists(My.Settings.GraphicsPath) Then FBD.SelectedPath = My.Settings.GraphicsPath
        ' Any result other than Cancel is taken as a choice.
        If FBD.ShowDialog <> DialogResult.Cancel Then TxtGraphics.Text = FBD.SelectedPath
    End Sub
#End Region

#Region "Record what settings were changed"
    ''' <summary>
    ''' MouseClick is not raised when code sets Checked, so loading values cannot trip this flag and
    ''' no FirstLoad check is needed. Both hide and move checkboxes share the same flag.
    ''' </summary>
    Private Sub ChkHideWhen_MouseClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ChkHideWhen.MouseClick
        DidMoveWhenMovedChange = True
    End Sub

    Private Sub ChkMoveWhenNotFound_MouseClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ChkMoveWhenNotFound.MouseClick
        DidMoveWhenMovedChange = True
    End Sub

    ''' <summary>
    ''' CheckedChanged fires on the radio that loses the check and on the one that gains it. One
    ''' switch therefore sets the flag twice, which has the same effect as once.
    ''' </summary>
    Private Sub RadGeneral_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadGeneral.CheckedChanged
        If FirstLoad = True Then Exit Sub
        DidGenreChange = True
    End Sub

    Private Sub RadSpecific_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadSpecific.CheckedChanged
        If FirstLoad = True Then Exit Sub
        DidGenreChange = True
    End Sub

    ''' <summary>
    ''' Three radios feed DidPlotChange, and any switch among them marks the plot choice as changed.
    ''' </summary>
    Private Sub RadFullPlot_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadFullPlot.CheckedChanged
        If FirstLoad = True Then Exit Sub
        DidPlotChange = True
    End Sub

    Private Sub RadPlotSum_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadPlotSum.CheckedChanged
        If FirstLoad = True Then Exit Sub
        DidPlotChange = True
    End Sub

    Private Sub RadNYPlot_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadNYPlot.CheckedChanged
        If FirstLoad = True Then Exit Sub
        DidPlotChange = True
    End Sub

    ''' <summary>
    ''' Toggling thumbnails after loading marks the default view as changed.
    ''' </summary>
    Private Sub ChkThumbnails_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkThumbnails.CheckedChanged
        If FirstLoad = True Then Exit Sub
        DidDefualtViewChange = True
    End Sub

    Private Sub ChkDefaultPlayer_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkDefaultPlayer.CheckedChanged
        ' Unchecking ChkCommandLine raises its handler, which re-enables TxtMv2 and ButBrowseMv2.
        ' The two lines after it must come afterwards to disable them again. For example, with the
        ' command line checked, checking this box leaves both the command line and the player path
        ' disabled.
        If ChkDefaultPlayer.Checked Then
            ChkCommandLine.Checked = False
            ButBrowseMv2.Enabled = False
            TxtMv2.Enabled = False
            Exit Sub
        End If
        ButBrowseMv2.Enabled = True
        TxtMv2.Enabled = True
    End Sub
#End Region

End Class
