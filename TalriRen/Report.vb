' Builds film reports from the films listed in the main window's tree. The user picks an output
' folder and file name, then either hands both to the shared utility object's default report, or
' writes a custom plain-text or HTML report. A custom report's columns are the field names moved
' into LstReportFields, in that list's order. Both custom writers walk
' TalriRen.Main.FilmView.Nodes, look up each node's text as a film name in the films table, and
' write a line or table row per film. The names added in LoadFields must match the Case labels in
' both writers exactly, or that field writes nothing.
Imports System.IO

Public Class Report
    ''' <summary>
    ''' Shared instance from Utils.GetSingleton; it produces the default report and supplies the
    ''' browser that opens the cover gallery.
    ''' </summary>
    Private _Utils As Utils = Utils.GetSingleton

    Private Sub ButBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButBrowse.Click
        ' The path box changes only when the folder dialog is confirmed; cancelling keeps whatever
        ' was typed before.
        If FBD.ShowDialog() = DialogResult.OK Then TxtPath.Text = FBD.SelectedPath
    End Sub

    Private Sub ButSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButSave.Click

        ' Fallbacks used when the boxes are empty: a report named Report in the application's
        ' startup folder, for example Report.txt or Report.html for the custom formats.
        Dim ReportName As String = "Report"
        Dim ReportPath As String = Application.StartupPath

        ' Only an empty box keeps a fallback; a box holding only spaces is used as it is.
        If Not String.IsNullOrEmpty(TxtName.Text) Then ReportName = (TxtName.Text)
        If Not String.IsNullOrEmpty(TxtPath.Text) Then ReportPath = (TxtPath.Text)

        ' RadDefault takes priority over the custom choices. Otherwise RadText selects the text
        ' report, and every other state, including RadHtml checked, falls through to the HTML
        ' writer.
        If RadDefault.Checked Then
            _Utils.CreateReport(ReportPath, ReportName)
            Me.Close()

        ElseIf RadText.Checked Then

            ' With no fields chosen, nothing is written and the form stays open, so the user can
            ' add fields and save again.
            If Not LstReportFields.Items.Count > 0 Then
                Exit Sub
            End If

            CreateTextReport(ReportPath, ReportName)
            Me.Close()

        Else

            ' Same guard for the HTML report.
            If Not LstReportFields.Items.Count > 0 Then
                Exit Sub
            End If

            CreateHtmlReport(ReportPath, ReportName)
            Me.Close()
        End If

    End Sub

    ''' <summary>
    ''' Each load fills LstFields again, so it always starts with the full set of twelve fields.
    ''' </summary>
    Private Sub Report_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Colors.Instance.LoadReportColors()
        LoadFields()
    End Sub

    ''' <summary>
    ''' These strings are the keys that CreateTextReport and CreateHtmlReport switch on, so a name
    ''' changed here must also change in their Case labels. Clearing first keeps a repeated call
    ''' from doubling the list.
    ''' </summary>
    Private Sub LoadFields()
        LstFields.Items.Clear()
        LstFields.Items.Add("Cover")
        LstFields.Items.Add("Name")
        LstFields.Items.Add("Path")
        LstFields.Items.Add("Genre")
        LstFields.Items.Add("Plot")
        LstFields.Items.Add("Cast")
        LstFields.Items.Add("Time")
        LstFields.Items.Add("Imdb Rating")
        LstFields.Items.Add("My Rating")
        LstFields.Items.Add("Total Recommended")
        LstFields.Items.Add("Director")
        LstFields.Items.Add("Year")
    End Sub

    ''' <summary>
    ''' Copies the selected field into the report list. Contains blocks duplicates, so each field
    ''' appears at most once, and the order of adding becomes the column order.
    ''' </summary>
    Private Sub ButAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButAdd.Click
        If LstFields.SelectedIndex <> -1 Then
            If Not (LstReportFields.Items.Contains(LstFields.SelectedItem)) Then
                LstReportFields.Items.Add(LstFields.SelectedItem)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Does nothing when no report field is selected.
    ''' </summary>
    Private Sub ButRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButRemove.Click
        If LstReportFields.SelectedIndex <> -1 Then
            LstReportFields.Items.Remove(LstReportFields.SelectedItem)
        End If
    End Sub

    ''' <summary>
    ''' Writes a fixed-width text table: one header line, then one line per tree node. PadRight
    ''' never truncates, so a value longer than its width pushes later columns right; for example, a
    ''' 50-character name in the 45-wide Name column shifts the rest of that line by five.
    ''' </summary>
    Public Sub CreateTextReport(ByVal Path As String, ByVal ReportName As String)

        ' Any error not caught per field, such as a missing folder or denied access, ends the
        ' report and is shown in a message.
        Try

            ' Adds the missing separator, so C:\Reports and MyFilms give C:\Reports\MyFilms.txt.
            ' An empty Path stays empty, which leaves the file name relative to the current
            ' directory.
            If Not String.IsNullOrEmpty(Path) AndAlso Not Path.EndsWith("\") Then Path &= "\"

            ' File.CreateText replaces any existing file of the same name.
            Dim textwriter As StreamWriter = File.CreateText(Path & ReportName & ".txt")

            'Print Headers
            For Each runner As String In LstReportFields.Items
                ' Header widths match the data widths below: Name 45, Path 80, Genre 15, Cast 60,
                ' Time 15, the three ratings 10, Director 25, Year 8. Plot is not padded but is
                ' followed by a tab, and Cover writes nothing in text form.
                Select Case runner
                    Case "Name"
                        Try
                            textwriter.Write("Name".PadRight(45))
                        Catch ex As Exception

                        End Try
                    Case "Path"
                        Try
                            textwriter.Write("Path".PadRight(80))
                        Catch ex As Exception

                        End Try

                    Case "Cover"

                    Case "Genre"
                        Try
                            textwriter.Write("Genre".PadRight(15))
                        Catch ex As Exception

                        End Try
                    Case "Plot"
                        Try
                            textwriter.Write("Plot" & vbTab)
                        Catch ex As Exception

                        End Try
                    Case "Cast"
                        Try
                            textwriter.Write("Cast".PadRight(60))
                        Catch ex As Exception

                        End Try
                    Case "Time"
                        Try
                            textwriter.Write("Time".PadRight(15))
                        Catch ex As Exception

                        End Try
                    Case "Imdb Rating"
                        Try
                            textwriter.Write("Imdb Rating".PadRight(10))
                        Catch ex As Exception

                        End Try
                    Case "My Rating"
                        Try
                            textwriter.Write("My Rating".PadRight(10))
                        Catch ex As Exception

                        End Try
                    Case "Total Recommended"
                        Try
                            textwriter.Write("Recommended".PadRight(10))
                        Catch ex As Exception

                        End Try
                    Case "Director"
                        Try
                            textwriter.Write("Director".PadRight(25))
                        Catch ex As Exception

                        End Try
                    Case "Year"
                        Try
                            textwriter.Write("Year".PadRight(8))
                        Catch ex As Exception

                        End Try
                End Select
            Next

            ' Ends the header line before the film lines start.
            textwriter.Write(vbNewLine)

            'Print TalriRen

            For i = 0 To TalriRen.Main.FilmView.Nodes.Count - 1
                ' Each node's text is used as a film name. A node with no matching film still gets
                ' an empty line, because the line break below is written outside the Nothing
                ' check.
                Dim Film As TalriRenData.FilmsTableRow = TalriRenDB.FilmsTable.FindByFilmName(TalriRen.Main.FilmView.Nodes.Item(i).Text)
                If Not (Film Is Nothing) Then

                    ' Values follow the same list order as the headers. For most fields, an
                    ' exception while reading or writing the value is swallowed and nothing is
                    ' written, so the rest of that line moves left by the column's width; Cast
                    ' writes blank padding instead.
                    For Each runner As String In LstReportFields.Items
                        Select Case runner
                            Case "Name"
                                Try
                                    textwriter.Write(Film.FilmName.PadRight(45))
                                Catch ex As Exception

                                End Try
                            Case "Path"
                                Try
                                    textwriter.Write(Film.FilmPath.PadRight(80))
                                Catch ex As Exception

                                End Try

                            Case "Cover"

                            Case "Genre"
                                Try
                                    textwriter.Write(Film.Genre.PadRight(15))
                                Catch ex As Exception

                                End Try

                            Case "Plot"
                                Try
                                    textwriter.Write(Film.Plot & vbTab)
                                Catch ex As Exception

                                End Try

                            Case "Cast"
                                Try
                                    Dim ss1 As String() = Film.Cast.Split(Microsoft.VisualBasic.vbCrLf)
                                    ' If the first split leaves a single piece, the cast text is
                                    ' split again on LF alone; the TrimStart calls below remove a
                                    ' line feed left at the start of a piece.
                                    If ss1.Length = 1 Then ss1 = Film.Cast.Split(Microsoft.VisualBasic.vbLf)
                                    Dim firstThreeCast As String
                                    ' Keeps the first three cast lines, each cut before " -". For
                                    ' example "Actor A - Role X", CR LF, "Actor B - Role Y", CR
                                    ' LF, "Actor C - Role Z" gives "Actor A,Actor B,Actor C". With
                                    ' fewer than three lines, or a line without " -", this throws
                                    ' and the column is written as padding only.
                                    firstThreeCast = ss1(0).TrimStart(Microsoft.VisualBasic.vbLf).Substring(0, ss1(0).TrimStart(Microsoft.VisualBasic.vbLf).IndexOf(" -")) & "," & ss1(1).TrimStart(Microsoft.VisualBasic.vbLf).Substring(0, ss1(1).TrimStart(Microsoft.VisualBasic.vbLf).IndexOf(" -")) & "," & ss1(2).TrimStart(Microsoft.VisualBasic.vbLf).Substring(0, ss1(2).TrimStart(Microsoft.VisualBasic.vbLf).IndexOf(" -"))
                                    textwriter.Write(firstThreeCast.PadRight(60))

                                Catch ex As Exception
                                    textwriter.Write("".PadRight(60))
                                End Try
                            Case "Time"
                                Try
                                    ' The time gets a unit; for example, 120 becomes "120
                                    ' Minutes", padded to 15 characters.
                                    textwriter.Write((Film.Time & " Minutes").PadRight(15))
                                Catch ex As Exception

                                End Try
                            Case "Imdb Rating"
                                Try
                                    textwriter.Write(Film.Gold.PadRight(10))
                                Catch ex As Exception
                                End Try
                            Case "My Rating"
                                Try
                                    textwriter.Write(Film.MyRating.PadRight(10))
                                Catch ex As Exception
                                End Try
                            Case "Total Recommended"
                                Try
                                    textwriter.Write(Film.TotalRatings.PadRight(10))
                                Catch ex As Exception
                                End Try
                            Case "Director"
                                Try
                                    textwriter.Write(Film.Director.PadRight(25))
                                Catch ex As Exception
                                End Try
                            Case "Year"
                                Try
                                    textwriter.Write(Film.FilmYear.PadRight(8))
                                Catch ex As Exception

                                End Try
                        End Select

                    Next
                End If
                ' Written for every node, whether or not a film was found.
                textwriter.Write(vbNewLine)
            Next

            ' Closing flushes the buffered text into the file.
            textwriter.Close()

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub
    ''' <summary>
    ''' Writes an HTML page holding one bordered table, then opens it. When Cover is the only chosen
    ''' field, the table becomes a gallery of large cover images; otherwise it has a header row of
    ''' the chosen fields and a row per film found. Unlike the text report, most failing cells are
    ''' replaced by a non-breaking-space cell, so the columns stay aligned.
    ''' </summary>
    Private Sub CreateHtmlReport(ByVal Path As String, ByVal ReportName As String)
        Try

            If Not String.IsNullOrEmpty(Path) AndAlso Not Path.EndsWith("\") Then Path &= "\"

            ' The page top, styles and title are fixed text; the classes style1, style3 and style5
            ' defined here are used by the heading and spans below.
            Dim textwriter As StreamWriter = File.CreateText(Path & ReportName & ".html")
            textwriter.WriteLine("<!DOCTYPE html PUBLIC ""-//W3C//DTD XHTML 1.0 Transitional//EN"" ""http://www.w3.org/TR/xhtml1/DTD/xhtml1-transitional.dtd"">")
            textwriter.WriteLine("<html xmlns=""http://www.w3.org/1999/xhtml"">")
            textwriter.WriteLine("<title>TalriRen - Movies Report</title>")
            textwriter.WriteLine("<style type=""text/css"">")
            textwriter.WriteLine("<!--")
            textwriter.WriteLine(".style1 {color: #000000}")
            textwriter.WriteLine(".style3 {color: #000000; font-weight: bold; }")
            textwriter.WriteLine(".style5 {color: #0000FF}")
            textwriter.WriteLine("-->")
            textwriter.WriteLine("</style>")
            textwriter.WriteLine("</head>")
            textwriter.WriteLine("<body>")
            textwriter.WriteLine("<h1 align=""center"" class=""style5""><u>TalriRen - Movies Report </u></h1>")

            ' Table width follows the primary screen; for example, a screen 1920 pixels wide gives
            ' a width of 1890.
            textwriter.WriteLine("<table width=""" & (System.Windows.Forms.Screen.PrimaryScreen.Bounds.Width - 30).ToString & """ border=""1"" align=""center"">")
            ' The header row is opened before the mode is known; in gallery mode it is closed at
            ' once and stays empty.
            textwriter.WriteLine("<tr bgcolor=""#999999"">")

            ' Gallery mode applies only when Cover is the sole field; Cover chosen with any other
            ' field uses the normal table.
            If (LstReportFields.Items.Count = 1) AndAlso (LstReportFields.Items(0).ToString = "Cover") Then

                textwriter.WriteLine("</tr>")
                textwriter.WriteLine("<tr>")

                For i = 0 To TalriRen.Main.FilmView.Nodes.Count - 1
                    Dim Film As TalriRenData.FilmsTableRow = TalriRenDB.FilmsTable.FindByFilmName(TalriRen.Main.FilmView.Nodes.Item(i).Text)
                    If Not (Film Is Nothing) Then
                        Try
                            textwriter.WriteLine("<td align=""center"" scope=""row""><img src=""file:///" & My.Settings.GraphicsPath.Replace(":", "|") & "\Graphics\" & Film.FilmName & "\" & Film.FilmName & ".jpg" & """ width=""214"" height=""317"" /></td>")
                        Catch ex As Exception
                            textwriter.WriteLine("<td scope=""row"">" & "&nbsp;" & "</td>")
                        End Try
                    End If
                    ' Starts a new row after every fifth node: at i = 4, 9 and 14, (i + 1) divides
                    ' by 5. The count uses node positions, so a node with no matching film leaves
                    ' its row one cell short.
                    If (i + 1) Mod 5 = 0 AndAlso i <> 0 Then
                        textwriter.WriteLine("</tr>")
                        textwriter.WriteLine("<tr>")
                    End If
                Next

                textwriter.WriteLine("</table>")

                textwriter.WriteLine("<span class=""style1""></span>")
                textwriter.WriteLine("</body>")
                textwriter.WriteLine("</html>")

                textwriter.Close()

                ' The gallery opens in the program returned by GetDefaultBrowser. Any failure to
                ' start it is ignored, since the file is already written and closed.
                Try
                    Dim rpt As New Process()
                    rpt.StartInfo.FileName = _Utils.GetDefaultBrowser
                    rpt.StartInfo.Arguments = """file:///" & Path & ReportName & ".html"""
                    rpt.Start()
                Catch
                End Try

                ' Skips the column-table code below; the writer is already closed at this point.
                Exit Sub

            End If

            'Print Headers
            For Each runner As String In LstReportFields.Items
                ' Header cells follow LstReportFields order, which matches the order of the data
                ' cells in each row.
                Select Case runner
                    Case "Name"
                        Try
                            textwriter.WriteLine("<th width=""164""scope=""col""><span class=""style3"">Movie Name</span></th>")
                        Catch ex As Exception

                        End Try
                    Case "Path"
                        Try
                            textwriter.WriteLine("<th width=""80""scope=""col""><span class=""style3"">Path</span></th>")
                        Catch ex As Exception

                        End Try

                    Case "Cover"
                        Try
                            textwriter.WriteLine("<th width=""80""scope=""col""><span class=""style3"">Cover</span></th>")
                        Catch ex As Exception

                        End Try

                    Case "Genre"
                        Try
                            textwriter.WriteLine("<th width=""70""scope=""col""><span class=""style3"">Genre</span></th>")
                        Catch ex As Exception

                        End Try
                    Case "Plot"
                        Try
                            textwriter.WriteLine("<th width=""336""scope=""col""><span class=""style3"">Plot</span></th>")
                        Catch ex As Exception

                        End Try
                    Case "Cast"
                        Try
                            textwriter.WriteLine("<th width=""45""scope=""col""><span class=""style3"">Cast</span></th>")
                        Catch ex As Exception

                        End Try
                    Case "Time"
                        Try
                            textwriter.WriteLine("<th width=""55""scope=""col""><span class=""style3"">Time</span></th>")
                        Catch ex As Exception

                        End Try
                    Case "Imdb Rating"
                        Try
                            textwriter.WriteLine("<th width=""45""scope=""col""><span class=""style3"">Imdb Rating</span></th>")
                        Catch ex As Exception
                        End Try
                    Case "My Rating"
                        Try
                            textwriter.WriteLine("<th width=""45""scope=""col""><span class=""style3"">My Rating</span></th>")
                        Catch ex As Exception
                        End Try
                    Case "Total Recommended"
                        Try
                            textwriter.WriteLine("<th width=""45""scope=""col""><span class=""style3"">Recommended</span></th>")
                        Catch ex As Exception
                        End Try
                    Case "Director"
                        Try
                            textwriter.WriteLine("<th width=""60""scope=""col""><span class=""style3"">Director</span></th>")
                        Catch ex As Exception
                        End Try
                    Case "Year"
                        Try
                            textwriter.WriteLine("<th width=""10""scope=""col""><span class=""style3"">Year</span></th>")
                        Catch ex As Exception

                        End Try
                End Select
            Next
            ' Closes the header row opened before the gallery check.
            textwriter.WriteLine("</tr>")

            ' Nodes without a matching film produce no row here, unlike the empty line they get in
            ' the text report.
            For i = 0 To TalriRen.Main.FilmView.Nodes.Count - 1
                Dim Film As TalriRenData.FilmsTableRow = TalriRenDB.FilmsTable.FindByFilmName(TalriRen.Main.FilmView.Nodes.Item(i).Text)
                If Not (Film Is Nothing) Then

                    textwriter.WriteLine("<tr>")

                    ' Each case writes one cell even when it fails, so every row has as many cells
                    ' as the header, apart from the Cast case noted below.
                    For Each runner As String In LstReportFields.Items
                        Select Case runner
                            Case "Name"
                                Try

                                    textwriter.WriteLine("<th scope=""row""><div align=""center"">" & Film.FilmName & "</div></th>")
                                Catch ex As Exception
                                    textwriter.WriteLine("<th scope=""row""><div align=""center"">" & "&nbsp;" & "</div></th>")
                                End Try
                            Case "Path"
                                Try
                                    textwriter.WriteLine("<td><div align=""center"">" & Film.FilmPath.ToString & "</div></td>")
                                Catch ex As Exception
                                    textwriter.WriteLine("<td><div align=""center""></div>" & "&nbsp;" & "</td>")
                                End Try

                            Case "Cover"
                                Try
                                    ' Same image path as in the gallery, shown at 80 by 103
                                    ' pixels.
                                    textwriter.WriteLine("<th scope=""row""><img src=""file:///" & My.Settings.GraphicsPath.Replace(":", "|") & "\Graphics\" & Film.FilmName & "\" & Film.FilmName & ".jpg" & """ width=""80"" height=""103"" /></th>")

                                Catch ex As Exception
                                    textwriter.WriteLine("<th scope=""row"">" & "&nbsp;" & "</th>")
                                End Try

                            Case "Genre"
                                Try
                                    textwriter.WriteLine("<td><div align=""center"">" & Film.Genre & "</div></td>")
                                Catch ex As Exception
                                    textwriter.WriteLine("<td><div align=""center""></div>" & "&nbsp;" & "</td>")
                                End Try

                            Case "Plot"
                                Try
                                    textwriter.WriteLine("<td><div align=""center"">" & Film.Plot & "</div></td>")
                                Catch ex As Exception
                                    textwriter.WriteLine("<td><div align=""center""></div>" & "&nbsp;" & "</td>")
                                End Try

                            Case "Cast"
                                Try
                                    ' The inner handler covers a cast with fewer than three lines,
                                    ' or a line without " -", by writing an empty cell. An
                                    ' exception from reading or splitting Cast reaches the outer
                                    ' handler instead, which writes no cell and leaves that row
                                    ' one cell short.
                                    Dim ss1 As String() = Film.Cast.Split(Microsoft.VisualBasic.vbCrLf)
                                    If ss1.Length = 1 Then ss1 = Film.Cast.Split(Microsoft.VisualBasic.vbLf)

                                    Try
                                        ' Same first-three-names rule as the text report, joined
                                        ' with commas inside one cell.
                                        textwriter.WriteLine("<td><div align=""center"">" & ss1(0).TrimStart(Microsoft.VisualBasic.vbLf).Substring(0, ss1(0).TrimStart(Microsoft.VisualBasic.vbLf).IndexOf(" -")) & "," & ss1(1).TrimStart(Microsoft.VisualBasic.vbLf).Substring(0, ss1(1).TrimStart(Microsoft.VisualBasic.vbLf).IndexOf(" -")) & "," & ss1(2).TrimStart(Microsoft.VisualBasic.vbLf).Substring(0, ss1(2).TrimStart(Microsoft.VisualBasic.vbLf).IndexOf(" -")) & "</div></td>")

                                    Catch ex As Exception
                                        textwriter.WriteLine("<td><div align=""center""></div>" & "&nbsp;" & "</td>")
                                    End Try

                                Catch ex As Exception

                                End Try

                            Case "Time"
                                Try
                                    textwriter.WriteLine("<td><div align=""center"">" & Film.Time.ToString & " Minutes" & "</div></td>")

                                Catch ex As Exception
                                    textwriter.WriteLine("<td><div align=""center""></div>" & "&nbsp;" & "</td>")
                                End Try
                            Case "Imdb Rating"
                                Try
                                    textwriter.WriteLine("<td><div align=""center"">" & Film.Gold.ToString & "</div></td>")
                                Catch ex As Exception
                                    textwriter.WriteLine("<td><div align=""center""></div>" & "&nbsp;" & "</td>")
                                End Try
                            Case "My Rating"
                                Try
                                    textwriter.WriteLine("<td><div align=""center"">" & Film.MyRating.ToString & "</div></td>")
                                Catch ex As Exception
                                    textwriter.WriteLine("<td><div align=""center""></div>" & "&nbsp;" & "</td>")
                                End Try
                            Case "Total Recommended"
                                Try
                                    textwriter.WriteLine("<td><div align=""center"">" & Film.TotalRatings.ToString & "</div></td>")
                                Catch ex As Exception
                                    textwriter.WriteLine("<td><div align=""center""></div>" & "&nbsp;" & "</td>")
                                End Try
                            Case "Director"
                                Try
                                    textwriter.WriteLine("<td><div align=""center"">" & Film.Director.ToString & "</div></td>")
                                Catch ex As Exception
                                    textwriter.WriteLine("<td><div align=""center""></div>" & "&nbsp;" & "</td>")
                                End Try
                            Case "Year"
                                Try
                                    textwriter.WriteLine("<td><div align=""center"">" & Film.FilmYear.ToString & "</div></td>")

                                Catch ex As Exception
                                    textwriter.WriteLine("<td><div align=""center""></div>" & "&nbsp;" & "</td>")
                                End Try

                        End Select
                    Next

                    textwriter.WriteLine("</tr>")
                End If
            Next

            textwriter.WriteLine("</table>")

            textwriter.WriteLine("<span class=""style1""></span>")
            textwriter.WriteLine("</body>")
            textwriter.WriteLine("</html>")

            textwriter.Close()

            ' The column table opens through explorer.exe with a file URL, minimized with focus,
            ' rather than through GetDefaultBrowser as in gallery mode.
            Shell("explorer.exe ""file:///" & Path & ReportName & ".html""", AppWinStyle.MinimizedFocus)

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Empties the chosen fields; Save then writes no text or HTML report until a field is added
    ''' again.
    ''' </summary>
    Private Sub ButClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButClear.Click
        LstReportFields.Items.Clear()
    End Sub

    ''' <summary>
    ''' Locks every custom-report control while the default report is chosen. It runs whether
    ''' RadDefault becomes checked or unchecked, and sets the same values either way.
    ''' </summary>
    Private Sub RadDefault_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadDefault.CheckedChanged
        LstFields.Enabled = False
        LstReportFields.Enabled = False
        RadHtml.Enabled = False
        RadText.Enabled = False
        ButAdd.Enabled = False
        ButRemove.Enabled = False
        ButClear.Enabled = False
    End Sub

    ''' <summary>
    ''' Unlocks the same seven controls that RadDefault_CheckedChanged locks, again without checking
    ''' the new Checked value.
    ''' </summary>
    Private Sub RadCustom_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadCustom.CheckedChanged
        LstFields.Enabled = True
        LstReportFields.Enabled = True
        RadHtml.Enabled = True
        RadText.Enabled = True
        ButAdd.Enabled = True
        ButRemove.Enabled = True
        ButClear.Enabled = True
    End Sub

End Class
