' Starts a film in an external player, writes an HTML report of the listed films, and gathers
' per-film figures for the films shown in the tree view. PlayFile either uses a user command-line
' template or picks a player by a substring of the configured player directory: BSPlayer and
' Mv2Player get a config file written and then launched, and Windows Media Player gets the paths
' as arguments. CreateReport and GetFilmsCount both walk the top-level nodes of Main.FilmView and
' keep only nodes whose text finds a row by film name. GetFilmsCount refills the parallel lists
' Films, Golds, TotalRatings, MyRatings and Cast, and GetSelectedIndex searches Films, so
' GetFilmsCount must run first for an index to line up with the other lists.
Imports System.Web
Imports System.IO
Imports System.Linq
Imports System.Xml.Linq
Imports System.Data.OleDb

Imports WatTmdb

Partial Public Class Utils

#Region "Play Film"
    ''' <summary>
    ''' The result is False on every path, so a caller learns of success only from the player
    ''' starting, and of some failures from a message box.
    ''' </summary>
    Public Function PlayFile(ByVal Cd1Path As String, ByVal frames As String, ByVal Cd2Path As String, ByVal frames2 As String, ByVal Subs1Path As String, ByVal Subs2Path As String) As Boolean
        Try
            If Not My.Settings.UseCommandLine Then
                ' In player mode, a path whose last four characters are ".mov", or that contains
                ' ".mp4" anywhere, falls through every branch and nothing is launched.
                If Right(Cd1Path.ToLower, 4) <> ".mov" AndAlso Not Cd1Path.ToLower.Contains(".mp4") Then
                    Dim objWriter As StreamWriter
                    Dim objWriter2 As StreamWriter = Nothing

                    Dim sendPath As String = String.Empty

                    ' The player is chosen by the first match in the directory name, checked in
                    ' this order: "bsplay", then "mv2p", then "windows media". A directory
                    ' matching none of them does nothing.
                    If My.Settings.Mv2PlayerDir.ToLower.Contains("bsplay") Then
                        ' One .bsi file is written for each disc. The second file is created only
                        ' when Cd2Path is set, and every later use of objWriter2 is guarded by the
                        ' same test.
                        objWriter = File.CreateText(My.Settings.Mv2PlayerDir & "\1.bsi")
                        If Not String.IsNullOrEmpty(Cd2Path) Then
                            objWriter2 = File.CreateText(My.Settings.Mv2PlayerDir & "\2.bsi")
                        End If
                        Try
                            Dim sendPath2 As String
                            ' Takes the text after the last backslash, so "C:\Films\Heat.avi"
                            ' gives "Heat.avi". With no backslash, LastIndexOf gives -1, the start
                            ' becomes 0, and the whole string is kept.
                            sendPath2 = Cd1Path.Substring(Cd1Path.LastIndexOf("\") + 1, Cd1Path.Length - (Cd1Path.LastIndexOf("\") + 1))
                            If Not String.IsNullOrEmpty(Cd2Path) Then
                                sendPath = Cd2Path.Substring(Cd2Path.LastIndexOf("\") + 1, Cd2Path.Length - (Cd2Path.LastIndexOf("\") + 1))
                            End If

                            objWriter.WriteLine(("[Main]"))
                            If Not String.IsNullOrEmpty(Cd2Path) Then objWriter2.WriteLine(("[Main]"))
                            objWriter.WriteLine(("Version=2.00"))
                            If Not String.IsNullOrEmpty(Cd2Path) Then
                                objWriter.WriteLine(("NumberCDs = 2"))
                                objWriter.WriteLine(("CD=1"))
                                objWriter2.WriteLine(("Version=2.00"))
                                objWriter2.WriteLine(("NumberCDs = 2"))
                                objWriter2.WriteLine(("CD=2"))
                            End If
                            objWriter.WriteLine(("[Movie]"))
                            If Not String.IsNullOrEmpty(Cd2Path) Then objWriter2.WriteLine(("[Movie]"))
                            ' Removes the dot and the three characters after it, so "Heat.avi"
                            ' gives the title "Heat". Fewer than three characters after the dot
                            ' make Remove throw, and the Catch then skips the rest of the file.
                            objWriter.WriteLine(("Title=" + (sendPath2.Remove(sendPath2.LastIndexOf("."), 4))))
                            If Not String.IsNullOrEmpty(Cd2Path) Then objWriter2.WriteLine(("Title=" + (sendPath.Remove(sendPath.LastIndexOf("."), 4))))
                            objWriter.WriteLine(("Directory=" + Cd1Path.Substring(0, Cd1Path.LastIndexOf("\"))))
                            If Not String.IsNullOrEmpty(Cd2Path) Then objWriter2.WriteLine(("Directory=" + (Cd2Path.Substring(0, Cd2Path.LastIndexOf("\")))))
                            objWriter.WriteLine(("FName=" + (sendPath2)))
                            If Not String.IsNullOrEmpty(Cd2Path) Then objWriter2.WriteLine(("FName=" + (sendPath)))

                            ' The second subtitle is written only inside the first subtitle's
                            ' block, and it goes into the second disc's file as that file's own
                            ' Sub1.
                            If Not String.IsNullOrEmpty(Subs1Path) Then
                                objWriter.WriteLine(("[SubTitles]"))
                                objWriter.WriteLine(("Directory=" + Subs1Path.Substring(0, Subs1Path.LastIndexOf("\"))))
                                objWriter.WriteLine(("Sub1=EN|" + Subs1Path.Substring(Subs1Path.LastIndexOf("\") + 1, Subs1Path.Length - (Subs1Path.LastIndexOf("\") + 1))))
                                objWriter.WriteLine(("DefaultSub=1"))
                                If Not String.IsNullOrEmpty(Subs2Path) Then
                                    objWriter2.WriteLine(("[SubTitles]"))
                                    objWriter2.WriteLine(("Directory=" + Subs2Path.Substring(0, Subs2Path.LastIndexOf("\"))))
                                    objWriter2.WriteLine(("Sub1=EN|" + Subs2Path.Substring(Subs2Path.LastIndexOf("\") + 1, Subs2Path.Length - (Subs2Path.LastIndexOf("\") + 1))))
                                    objWriter2.WriteLine(("DefaultSub=1"))
                                End If
                            End If
                        Catch ex As Exception
                        Finally
                            ' This runs even after a failed write, so whatever was written is
                            ' closed and the player is still started.
                            objWriter.Close()
                            If Not String.IsNullOrEmpty(Cd2Path) Then objWriter2.Close()
                            Try
                                If File.Exists(My.Settings.Mv2PlayerDir + "\bsplayer.exe") Then
                                    ' Only 1.bsi is opened, through its file association, and only
                                    ' when bsplayer.exe is present in the directory. The second
                                    ' disc's file is left for the player to find.
                                    System.Diagnostics.Process.Start((My.Settings.Mv2PlayerDir + "\1.bsi"))
                                Else
                                    MsgBox("Please Set BSPlayer Directory In Settings", MsgBoxStyle.Critical)
                                End If
                            Catch ex As Exception
                            End Try
                        End Try

                    ElseIf My.Settings.Mv2PlayerDir.ToLower.Contains("mv2p") Then

                        ' The config file is overwritten on every call, and its path is the one
                        ' passed to the player below.
                        objWriter = File.CreateText(My.Settings.Mv2PlayerDir & "\Config\LastSet.mv2")
                        Try
                            Dim sendPath3 As String = Cd1Path.Substring(Cd1Path.LastIndexOf("\") + 1, Cd1Path.Length - (Cd1Path.LastIndexOf("\") + 1))

                            objWriter.WriteLine("[MV2 CONFIG FILE]")
                            objWriter.WriteLine("MainTitle=")
                            objWriter.WriteLine("MainID=")
                            objWriter.WriteLine("[PAGE=1]")
                            objWriter.WriteLine("Title=" + sendPath3.Remove(sendPath3.LastIndexOf("."), 4))
                            objWriter.WriteLine("PageType=MAIN_MOVIE")
                            objWriter.WriteLine("[VIDEO]")
                            objWriter.WriteLine("File=" + Cd1Path)
                            ' Each disc gets its own [VIDEO] section, with the frame count passed
                            ' in for it. A blank frames string is written as it is.
                            objWriter.WriteLine("Frames=" + frames)
                            If Not String.IsNullOrEmpty(Cd2Path) Then
                                objWriter.WriteLine("[VIDEO]")
                                objWriter.WriteLine("File=" + Cd2Path)
                                objWriter.WriteLine("Frames=" + frames2)
                            End If
                            ' A single [SUBTITLE=1] section holds up to two File= lines, one for
                            ' each subtitle path that is set.
                            If Not String.IsNullOrEmpty(Subs1Path) OrElse Not String.IsNullOrEmpty(Subs2Path) Then
                                objWriter.WriteLine("[SUBTITLE=1]")
                            End If
                            If Not String.IsNullOrEmpty(Subs1Path) Then
                                objWriter.WriteLine("File=" + Subs1Path)
                            End If
                            If Not String.IsNullOrEmpty(Subs2Path) Then
                                objWriter.WriteLine("File=" + Subs2Path)
                            End If
                        Catch ex As Exception
                        Finally
                            objWriter.Close()
                            Try
                                If File.Exists(My.Settings.Mv2PlayerDir + "\Mv2PlayerPlus.exe") Then
                                    ' The config path is wrapped in quotes so that a directory
                                    ' containing spaces stays a single argument.
                                    System.Diagnostics.Process.Start((My.Settings.Mv2PlayerDir + "\Mv2PlayerPlus.exe"), """" & My.Settings.Mv2PlayerDir & "\Config\LastSet.mv2""")
                                Else
                                    MsgBox("Please Set Mv2Player Directory In Settings", MsgBoxStyle.Critical)
                                End If
                            Catch ex As Exception
                            End Try
                        End Try

                    ElseIf My.Settings.Mv2PlayerDir.ToLower.Contains("windows media") Then
                        Try
                            Dim WMpath As String = My.Settings.Mv2PlayerDir & "\wmplayer.exe"
                            ' Always four slots joined by spaces, each holding either a quoted
                            ' path or nothing. With only Cd1Path = C:\a.avi the arguments are
                            ' "C:\a.avi" followed by three spaces.
                            Dim WMargs As String = ((If(Not String.IsNullOrEmpty(Cd1Path), """" & Cd1Path & """", "").ToString) & " " & (If(Not String.IsNullOrEmpty(Cd2Path), """" & Cd2Path & """", "").ToString) & " " & (If(Not String.IsNullOrEmpty(Subs1Path), """" & Subs1Path & """", "").ToString) & " " & (If(Not String.IsNullOrEmpty(Subs2Path), """" & Subs2Path & """", "").ToString))
                            System.Diagnostics.Process.Start(WMpath, WMargs)
                        Catch ex As Exception
                            ' Here a failure shows the exception text, unlike the other two
                            ' players, whose launch errors are swallowed.
                            MsgBox("Please Set Windows Media Player Directory In Settings : " + vbCrLf + ex.Message, MsgBoxStyle.Critical)
                        End Try
                    End If

                End If

            ElseIf My.Settings.UseCommandLine Then
                Try

                    Dim Cmd As String
                    Cmd = My.Settings.CommandLine

                    ' The command is split at the first ".exe". Everything up to and including it
                    ' becomes the program, and the rest becomes arguments. For example,
                    ' C:\Player\play.exe -fs $f1 gives C:\Player\play.exe and " -fs $f1". The program
                    ' is not quoted: Process.Start takes the file name as it is, spaces and all.
                    Dim path As String = (Cmd).Substring(0, Cmd.IndexOf(".exe") + 4)
                    ' The search for ".exe" is case-sensitive. If it is not found, IndexOf gives
                    ' -1 and the split falls at index 3.
                    Dim args As String = (Cmd).Substring(Cmd.IndexOf(".exe") + 4, Cmd.Length - (Cmd.IndexOf(".exe") + 4))

                    ' Each placeholder becomes a quoted path, or is removed when its path is
                    ' empty. For example, "-fs $f1" with Cd1Path C:\My Films\a.avi becomes -fs
                    ' "C:\My Films\a.avi".
                    args = args.Replace("$f1", If(Not String.IsNullOrEmpty(Cd1Path), """" & Cd1Path & """", "").ToString)
                    args = args.Replace("$f2", If(Not String.IsNullOrEmpty(Cd2Path), """" & Cd2Path & """", "").ToString)
                    args = args.Replace("$s1", If(Not String.IsNullOrEmpty(Subs1Path), """" & Subs1Path & """", "").ToString)
                    args = args.Replace("$s2", If(Not String.IsNullOrEmpty(Subs2Path), """" & Subs2Path & """", "").ToString)

                    System.Diagnostics.Process.Start(path, args)

                Catch ex As Exception
                    MsgBox("Your Shell command was unsuccessful : " + vbCrLf + ex.Message, MsgBoxStyle.Critical)
                End Try
            End If

        Catch ex As Exception
        End Try
        Return False
    End Function
#End Region

    ''' <summary>
    ''' A separator is put between Path and ReportName when Path lacks one. Only tree nodes
    ''' whose text matches a FilmName row get a table row.
    ''' </summary>
    Public Sub CreateReport(ByVal Path As String, ByVal ReportName As String)
        Try
            ' With Path "C:\Reports" and ReportName "List", the file becomes C:\Reports\List.html.
            ' An empty Path leaves a name relative to the current directory.
            If Not String.IsNullOrEmpty(Path) AndAlso Not Path.EndsWith("\") Then Path &= "\"
            'Create Text File in HtML for Creating Report
            Dim objWriter As StreamWriter = File.CreateText(Path + ReportName + ".html")

            objWriter.WriteLine("<!DOCTYPE html PUBLIC ""-//W3C//DTD XHTML 1.0 Transitional//EN"" ""http://www.w3.org/TR/xhtml1/DTD/xhtml1-transitional.dtd"">")
            objWriter.WriteLine("<html xmlns=""http://www.w3.org/1999/xhtml"">")
            objWriter.WriteLine("<title>TalriRen - Movies Report</title>")
            objWriter.WriteLine("<style type=""text/css"">")
            objWriter.WriteLine("<!--")
            objWriter.WriteLine(".style1 {color: #000000}")
            objWriter.WriteLine(".style3 {color: #000000; font-weight: bold; }")
            objWriter.WriteLine(".style5 {color: #0000FF}")
            objWriter.WriteLine("-->")
            objWriter.WriteLine("</style>")
            objWriter.WriteLine("</head>")
            objWriter.WriteLine("<body>")
            objWriter.WriteLine("<h1 align=""center"" class=""style5""><u>TalriRen - Movies Report </u></h1>")
            objWriter.WriteLine("<table width=""729"" border=""1"" align=""center"">")
            objWriter.WriteLine("<tr bgcolor=""#999999"">")
            objWriter.WriteLine("<th width=""80""scope=""col""><span class=""style3"">Cover</span></th>")
            objWriter.WriteLine("<th width=""164""scope=""col""><span class=""style3"">Movie Name</span></th>")
            objWriter.WriteLine("<th width=""336""scope=""col""><span class=""style3"">Plot</span></th>")
            objWriter.WriteLine("<th width=""70""scope=""col""><span class=""style3"">Genre</span></th>")
            objWriter.WriteLine("<th width=""45""scope=""col""><span class=""style3"">Rating</span></th>")
            objWriter.WriteLine("</tr>")

            Dim FilmRow As TalriRenData.FilmsTableRow

            ' Rows are written in the order the nodes appear in the tree, and only the top-level
            ' node collection is read.
            For i As Integer = 0 To Main.FilmView.Nodes.Count - 1
                FilmRow = TalriRenDB.FilmsTable.FindByFilmName(Main.FilmView.Nodes(i).Text)
                If FilmRow Is Nothing Then Continue For
                objWriter.WriteLine("<tr>")
                Try
                    objWriter.WriteLine("<th scope=""row""><img src=""file:///" + My.Settings.GraphicsPath.Replace(":", "|") + "\Graphics\" + FilmRow.FilmName + "\" + FilmRow.FilmName + ".jpg"" width=""80"" " + "height=""103"" /></th>")
                Catch ex As Exception
                    objWriter.WriteLine("<th scope=""row"">&nbsp;</th>")
                End Try
                ' Each cell has its own Try, so a field whose read throws gives a blank cell
                ' rather than ending the row or the report.
                Try
                    objWriter.WriteLine("<th scope=""row""><div align=""center"">" + FilmRow.FilmName + "</div></th>")
                Catch ex As Exception
                    objWriter.WriteLine("<th scope=""row""><div align=""center"">&nbsp;</div></th>")
                End Try
                Try
                    objWriter.WriteLine("<td><div align=""center"">" + FilmRow.Plot + "</div></td>")
                Catch ex As Exception
                    objWriter.WriteLine("<td><div align=""center""></div>&nbsp;</td>")
                End Try
                Try
                    objWriter.WriteLine("<td><div align=""center"">" + FilmRow.Genre + "</div></td>")
                Catch ex As Exception
                    objWriter.WriteLine("<td><div align=""center""></div>&nbsp;</td>")
                End Try
                Try
                    ' The Gold value fills the column headed Rating.
                    objWriter.WriteLine("<td><div align=""center"">" + FilmRow.Gold.ToString + "</div></td>")
                Catch ex As Exception
                    objWriter.WriteLine("<td><div align=""center""></div>&nbsp;</td>")
                End Try
                objWriter.WriteLine("</tr>")
            Next

            objWriter.WriteLine("</table>")
            objWriter.WriteLine("<span class=""style1""></span>")
            objWriter.WriteLine("</body>")
            objWriter.WriteLine("</html>")

            ' The writer is closed before the file is opened, so the report on disk is complete.
            objWriter.Close()

            ' Explorer opens the report through a file URL built from the same path and name used
            ' to create it.
            Shell(("explorer.exe file:///" + Path + ReportName + ".html"), AppWinStyle.MinimizedFocus)
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub


    ''' <summary>
    ''' Fills the five lists in step, so index i in each one refers to the same film. The return
    ''' value is the number of nodes that found a row in the chosen table.
    ''' </summary>
    Public Function GetFilmsCount(ByVal From As EnumDB) As Integer
        Dim FilmRow As TalriRenData.FilmsTableRow
        Dim VFilmRow As TalriRenData.ViewedRow
        Dim FFilmRow As TalriRenData.FavouritsRow
        Try
            ' Clearing first means the lists hold only this call's films, which GetSelectedIndex
            ' relies on.
            Films.Clear()
            Golds.Clear()
            TotalRatings.Clear()
            MyRatings.Clear()
            Cast.Clear()

            Dim Count As Integer = 0
            Select Case From
                Case EnumDB.Current
                    For i As Integer = 0 To Main.FilmView.Nodes.Count - 1
                        FilmRow = TalriRenDB.FilmsTable.FindByFilmName(Main.FilmView.Nodes(i).Text)
                        If Not FilmRow Is Nothing Then
                            Films.Add(Main.FilmView.Nodes(i).Text)
                            Golds.Add(FilmRow.Gold)
                            TotalRatings.Add(FilmRow.TotalRatings)
                            MyRatings.Add(FilmRow.MyRating)
                            ' The Catch here fires when reading the row's Cast throws. The empty
                            ' string then yields three empty names, so Cast keeps its place
                            ' alongside the other lists.
                            Try
                                Cast.Add(GetCastNames(FilmRow.Cast))
                            Catch ex As Exception
                                Cast.Add(GetCastNames(""))
                            End Try
                            Count = Count + 1
                        End If
                    Next
                    FilmRow = Nothing
                    Return Count
                ' Same steps as Current, but rows are looked up in Favourits, so films missing
                ' from that table are skipped.
                Case EnumDB.Favorits
                    For i As Integer = 0 To Main.FilmView.Nodes.Count - 1
                        FFilmRow = TalriRenDB.Favourits.FindByFilmName(Main.FilmView.Nodes(i).Text)
                        If Not FFilmRow Is Nothing Then
                            Films.Add(Main.FilmView.Nodes(i).Text)
                            Golds.Add(FFilmRow.Gold)
                            TotalRatings.Add(FFilmRow.TotalRatings)
                            MyRatings.Add(FFilmRow.MyRating)
                            Try
                                Cast.Add(GetCastNames(FFilmRow.Cast))
                            Catch ex As Exception
                                Cast.Add(GetCastNames(""))
                            End Try
                            Count = Count + 1
                        End If
                    Next
                    FFilmRow = Nothing
                    Return Count
                ' Same steps again, against the Viewed table.
                Case EnumDB.Viewed
                    For i As Integer = 0 To Main.FilmView.Nodes.Count - 1
                        VFilmRow = TalriRenDB.Viewed.FindByFilmName(Main.FilmView.Nodes(i).Text)
                        If Not VFilmRow Is Nothing Then
                            Films.Add(Main.FilmView.Nodes(i).Text)
                            Golds.Add(VFilmRow.Gold)
                            TotalRatings.Add(VFilmRow.TotalRatings)
                            MyRatings.Add(VFilmRow.MyRating)
                            Try
                                Cast.Add(GetCastNames(VFilmRow.Cast))
                            Catch ex As Exception
                                Cast.Add(GetCastNames(""))
                            End Try
                            Count = Count + 1
                        End If
                    Next
                    VFilmRow = Nothing
                    Return Count
            End Select
        Catch
        End Try
        ' Reached on an exception or an unmatched enum value. Nothing becomes 0 for an Integer,
        ' and the lists may then be only partly filled.
        Return Nothing
    End Function

    ''' <summary>
    ''' Text containing "-" yields exactly three names, taken from the first three lines. Text
    ''' without a dash yields every line unchanged. Empty text yields three empty strings.
    ''' </summary>
    Public Function GetCastNames(ByVal Cast As String) As String()
        Try
            If Cast.Contains("-") Then
                ' Lines are first split on carriage returns. For "Ann Lee - Kate" CR LF "Bo Ray -
                ' Sam" CR LF "Cy Dunn - Joe", the second and third parts keep their leading line
                ' feed.
                Dim CastArray() As String = Cast.Split(Chr(13))
                Dim CastReturned(2) As String

                If CastArray.Length > 1 Then
                    ' The name is the text before " -", so "Ann Lee - Kate" gives "Ann Lee". A
                    ' line without " -", or fewer than three lines, throws, and the function then
                    ' returns Nothing.
                    CastReturned(0) = CastArray(0).Substring(0, CastArray(0).IndexOf(" -"))
                    CastReturned(1) = CastArray(1).Substring(0, CastArray(1).IndexOf(" -"))
                    CastReturned(2) = CastArray(2).Substring(0, CastArray(2).IndexOf(" -"))
                Else
                    ' Without carriage returns, the text is split on line feeds instead.
                    Dim CastArrayN() As String = Cast.Split(Chr(10))
                    CastReturned(0) = CastArrayN(0).Substring(0, CastArrayN(0).IndexOf(" -"))
                    CastReturned(1) = CastArrayN(1).Substring(0, CastArrayN(1).IndexOf(" -"))
                    CastReturned(2) = CastArrayN(2).Substring(0, CastArrayN(2).IndexOf(" -"))
                End If

                Return CastReturned
            ElseIf Not String.IsNullOrEmpty(Cast) Then
                ' Here the number of names equals the number of lines, not three.
                Return Cast.Split(Chr(13))
            Else
                Dim CastReturned(2) As String
                CastReturned(0) = String.Empty
                CastReturned(1) = String.Empty
                CastReturned(2) = String.Empty
                Return CastReturned
            End If
        Catch
        End Try
        ' Reached after any exception, including a Nothing argument, since Contains then throws.
        Return Nothing
    End Function

    ''' <summary>
    ''' Linear, case-sensitive search of the Films list built by GetFilmsCount. A duplicate name
    ''' returns its first position, and an absent name returns -1.
    ''' </summary>
    Public Function GetSelectedIndex(ByVal FilmName As String) As Integer
        Try
            For i As Integer = 0 To Films.Count - 1
                If Films(i).ToString = FilmName Then Return i
            Next
            Return -1
        Catch
            Return -1
        End Try
    End Function

End Class
