''' <summary>
''' Gathers every .srt and .sub file under the configured movie folder or folders, then attaches
''' matching subtitle paths to each row of the main form's local files table. A path matches a row
''' when each space-separated word of the row's RealName appears in it, ignoring case. A path marked
''' as disc two goes to SubsCd2, any other match goes to SubsCd1. The SubFiles array is filled by
''' the gathering step and read by the matching step. Errors are swallowed per folder, per row and
''' for the whole method.
''' </summary>
Public Class SubTitles
    Private SubFiles(), SubFiles2() As String

    Public Sub SetSubTitlesDS()
        Try
            ' A comma in MoviesDir means a list of folders, each scanned separately so that one
            ' unreadable folder is skipped without losing the rest.
            If My.Settings.MoviesDir.Contains(",") Then
                Dim elements = My.Settings.MoviesDir.Split(","c)
                Dim newSub As Boolean = True
                For Each element As String In elements
                    Try
                        Dim subfile = IO.Directory.GetFiles(element, "*.sub", IO.SearchOption.AllDirectories)
                        ' SubFiles2 holds this folder's paths, .srt first and then .sub from index
                        ' spot on; 3 srt and 2 sub give length 5, with the sub paths at 3 and 4.
                        SubFiles2 = IO.Directory.GetFiles(element, "*.srt", IO.SearchOption.AllDirectories)
                        Dim spot = SubFiles2.Length
                        ReDim Preserve SubFiles2(SubFiles2.Length - 1 + subfile.Length)
                        Array.Copy(subfile, 0, SubFiles2, spot, subfile.Length)
                        If newSub = True Then
                            ReDim Preserve SubFiles(SubFiles2.Length - 1)
                            Array.Copy(SubFiles2, 0, SubFiles, 0, SubFiles2.Length)
                            newSub = False
                        Else
                            ' SubFiles grows by this folder's count and the new paths go into the
                            ' freed tail; 5 existing plus 4 new gives length 9, copied from index
                            ' 5.
                            ReDim Preserve SubFiles(SubFiles.Length + SubFiles2.Length - 1)
                            Array.Copy(SubFiles2, 0, SubFiles, SubFiles.Length - SubFiles2.Length, SubFiles2.Length)
                        End If
                    Catch ex_recurse As Exception
                    End Try
                Next
            Else
                Dim root As String = My.Settings.MoviesDir
                Dim subfile = IO.Directory.GetFiles(root, "*.sub", IO.SearchOption.AllDirectories)
                SubFiles = IO.Directory.GetFiles(root, "*.srt", IO.SearchOption.AllDirectories)
                Dim spot = SubFiles.Length
                ReDim Preserve SubFiles(SubFiles.Length - 1 + subfile.Length)
                Array.Copy(subfile, 0, SubFiles, spot, subfile.Length)
            End If
            ' Rows are matched independently, and a later matching path overwrites an earlier one
            ' in the same field.
            For Each f As LocalFiles.FilesTableRow In Main.LocalFiles1.FilesTable.Rows
                Try
                    Dim NameElems = f.RealName.Split(" "c)
                    Dim NbElems As Integer = NameElems.Length
                    Dim cpt As Integer = 0
                    ' cpt counts matched name words for the current path only and is reset after
                    ' each path.
                    For Each s1 As String In SubFiles
                        For Each s2 As String In NameElems
                            If s1.ToLower.Contains(s2.ToLower) Then
                                cpt += 1
                                If cpt = NbElems Then
                                    If s1.ToLower.Contains("cd1") OrElse s1.ToLower.Contains("cd-1") OrElse s1.ToLower.Contains("cd 1") OrElse s1.ToLower.Contains("cd.1") OrElse s1.ToLower.Contains("1cd") Then
                                        f.SubsCd1 = s1
                                        cpt = 0
                                    Else
                                        If s1.ToLower.Contains("cd2") OrElse s1.ToLower.Contains("cd-2") OrElse s1.ToLower.Contains("cd 2") OrElse s1.ToLower.Contains("cd.2") OrElse s1.ToLower.Contains("2cd") Then
                                            f.SubsCd2 = s1
                                            cpt = 0
                                        Else
                                            f.SubsCd1 = s1
                                            cpt = 0
                                        End If
                                    End If
                                End If
                            Else ' si le nom du film contient & - essai de le décoder
                                ' An "&" in the movie name also counts as matched when the path
                                ' contains "and".
                                If s2 = "&" Then
                                    If s1.ToLower.Contains("and") Then
                                        cpt += 1
                                    End If
                                End If
                            End If
                        Next
                        cpt = 0
                    Next
                Catch ex As Exception
                End Try
            Next
        Catch ex As Exception
        End Try
    End Sub

End Class
