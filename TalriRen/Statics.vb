' Shared layout sizes, fonts and one TalriRenData instance live here, next to helpers that put a
' picture into a PictureBox and can store it as a poster JPEG. LoadWebImageToPictureBox reads the
' picture from a file or a URL and reports the outcome through its ByRef Succeed flag.
' LoadWebImage and IsImageOK wrap it with a throwaway PictureBox. When saving is asked for,
' RemoveInvalidFileNameChars cleans the film name and DeletePoster clears the old file before the
' new JPEG is written under GraphicsPath\Graphics\<name>\<name>.jpg, through SystemPath.
Option Explicit On
Option Strict On
Imports System.IO
Imports System.Net
Imports System.Drawing
Imports System.Windows.Forms
Imports System.Drawing.Imaging


Module Statics

#Region "Globals"

    Public PlotOrgSize As Integer = 156
    Public PlotExpandSize As Integer = 577
    Public PlotOrgBeforeFinish As Integer = 179
    Public PlotExpandSBeforeFinish As Integer = 550

#Region "Font Sizes / Types"
    Public FontSize As Integer = 11
    ''' <summary>
    ''' Each font is built once, from the size fields, when the module initialises, so changing a
    ''' size field later does not resize a font that already exists.
    ''' </summary>
    Public RegularFont As New Font("Arial", FontSize, System.Drawing.FontStyle.Regular)
    Public BoldFont As New Font("Arial", FontSize, System.Drawing.FontStyle.Bold)

    Public QuoteFontSize As Long = 11
    Public QuoteHeaderFontSize As Long = 10
    Public CommentFontSize As Long = 11
    Public CommentHeaderFontSize As Long = 9

    Public UserCommentFont As New Font("Arial", CommentHeaderFontSize, (FontStyle.Bold Or FontStyle.Underline))
    Public TxtCommentFont As New Font("Tahoma", CommentFontSize, (FontStyle.Bold Or FontStyle.Italic))
    Public QuoteBoldFont As New Font("Tahoma", QuoteFontSize, FontStyle.Bold)
#End Region

#Region "TalriRenDB"
    ''' <summary>
    ''' One instance shared by all code that uses this module.
    ''' </summary>
    Public TalriRenDB As New TalriRenData
#End Region

#End Region

#Region "Thumbnails handling"


    ''' <summary>
    ''' For a URL it makes up to three attempts in turn: WebClient with a browser user-agent, then
    ''' WebRequest with a timeout, then WebClient.OpenRead with another user-agent. Only when the
    ''' last attempt fails does it set a placeholder. Saving happens only when Succeed is True, Save
    ''' is set and the cleaned FilmName is non-empty.
    ''' </summary>
    Public Sub LoadWebImageToPictureBox(ByRef pb As PictureBox, _
                                              ByVal ImageURL As String, _
                                              Optional ByVal LoadFromFile As Boolean = False, _
                                              Optional ByRef Succeed As Boolean = True, _
                                              Optional ByVal FilmName As String = "", _
                                              Optional ByVal Save As Boolean = False, _
                                              Optional ByVal isCast As Boolean = False)

        Try

            If LoadFromFile Then

                Using ms As New MemoryStream(File.ReadAllBytes(ImageURL))
                    pb.Image = Bitmap.FromStream(CType(ms, Stream))
                    ms.Dispose()
                End Using

                Succeed = True

            Else

                If Not String.IsNullOrEmpty(ImageURL) Then

                    Dim tmpresult As WebResponse

                    Try

                        Using w As New WebClient()

                            ' With UseProxy off, the request goes straight out rather than through
                            ' the system's default proxy.
                            If My.Settings.UseProxy = False Then
                                w.Proxy = Nothing
                            End If

                            w.Headers.Add("user-agent", "Mozilla/5.0 (Windows; U; Windows NT 6.1; en-US) AppleWebKit/534.10 (KHTML, like Gecko) Chrome/8.0.552.224 Safari/534.10")
                            w.UseDefaultCredentials = True
                            ' Lets the UI handle pending messages before the blocking download
                            ' starts.
                            System.Windows.Forms.Application.DoEvents()

                            Using ms As New MemoryStream(w.DownloadData(ImageURL))
                                Using img As Image = Bitmap.FromStream(CType(ms, Stream))
                                    ' Copying into a new Bitmap keeps the picture usable after the
                                    ' stream and the decoded image are disposed at the end of
                                    ' these Using blocks.
                                    pb.Image = New Bitmap(img)
                                End Using
                            End Using

                            Succeed = True
                        End Using

                    Catch ex As Exception

                        Try

                            Dim req As WebRequest = WebRequest.Create(ImageURL)
                            ' 10000 ms, so the second attempt gives up after ten seconds.
                            req.Timeout = 10000
                            tmpresult = req.GetResponse()
                            Try
                                Using img As Image = Bitmap.FromStream(tmpresult.GetResponseStream())
                                    pb.Image = New Bitmap(img)
                                End Using
                            Finally
                                ' The response is closed even when decoding throws, before control
                                ' falls to the third attempt.
                                tmpresult.Close()
                            End Try
                            Succeed = True

                        Catch f As Exception

                            Try

                                Using w As New WebClient()

                                    If My.Settings.UseProxy = False Then
                                        w.Proxy = Nothing
                                    End If

                                    w.Headers.Add("user-agent", "Fiddler")
                                    w.UseDefaultCredentials = True
                                    System.Windows.Forms.Application.DoEvents()
                                    Dim stream As Stream = w.OpenRead(ImageURL)
                                    Try
                                        Using img As Image = Bitmap.FromStream(stream)
                                            pb.Image = New Bitmap(img)
                                        End Using
                                    Finally
                                        If stream IsNot Nothing Then
                                            stream.Close()
                                            stream.Dispose()
                                        End If
                                    End Try

                                    pb.Refresh()
                                    Succeed = True

                                End Using

                            Catch g As Exception
                                ' The placeholder depends on isCast. Succeed is False, so this
                                ' placeholder is never saved as a poster.
                                pb.Image = Nothing

                                If isCast Then
                                    pb.Image = My.Resources.NoCast
                                Else
                                    pb.Image = My.Resources.niet
                                End If

                                Succeed = False
                            End Try

                        End Try

                    End Try

                Else
                    ' An empty or Nothing URL leaves pb.Image as it was, with no placeholder.
                    Succeed = False
                End If

            End If

        Catch
            ' Catches file-read failures, such as a missing file, when LoadFromFile is True.
            ' pb.Image stays unchanged.
            Succeed = False
        End Try

        Try
            ' Cleaned before it is used as both folder and file name. For example, "Alien:
            ' Resurrection" becomes "Alien Resurrection".
            FilmName = RemoveInvalidFileNameChars(FilmName)

            If Succeed Then

                If Save AndAlso Not String.IsNullOrEmpty(FilmName) Then

                    If Not Directory.Exists(My.Settings.GraphicsPath & "\Graphics\" & FilmName) Then
                        Directory.CreateDirectory(My.Settings.GraphicsPath & "\Graphics\" & FilmName)
                    End If

                    ' The old poster is removed first, so the JPEG written next replaces it.
                    DeletePoster(FilmName)
                    Dim filepath As String = My.Settings.GraphicsPath & "\Graphics\" & FilmName & "\" & FilmName & ".jpg"

                    ' A copy of the picture is saved, so pb keeps its own image. Save errors are
                    ' swallowed, and the poster may then be missing.
                    Using bmp As New Bitmap(pb.Image)

                        Try
                            bmp.Save(SystemPath(filepath), ImageFormat.Jpeg)
                        Catch ex As Exception
                        End Try

                        bmp.Dispose()
                    End Using

                End If

            End If

        Catch
        End Try

    End Sub

    ''' <summary>
    ''' Downloads the picture at ImageURL as LoadWebImageToPictureBox does and returns it. When
    ''' every attempt fails it returns Nothing, so that no placeholder is saved in its place.
    ''' </summary>
    Public Function LoadWebImage(ByVal ImageURL As String) As Image
        Using pb As New PictureBox
            Dim succeed As Boolean
            ' succeed starts as False and is set through the ByRef parameter.
            LoadWebImageToPictureBox(pb, ImageURL, False, succeed)
            If succeed Then Return pb.Image
        End Using
        Return Nothing
    End Function

    Public Function IsImageOK(ByVal Url As String) As Boolean

        Try
            ' The picture is downloaded in full only to test it. Whatever image ends up in pb,
            ' loaded or placeholder, is disposed, and only the Succeed result is returned.
            Dim pb As New PictureBox
            Dim ret As Boolean = True
            LoadWebImageToPictureBox(pb, Url, False, ret, , False)

            If pb.Image IsNot Nothing Then
                pb.Image.Dispose()
            End If

            pb.Dispose()

            If ret Then
                Return True
            Else
                Return False
            End If

        Catch
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Uses the same path the save step builds, but without SystemPath. Any error, including a
    ''' missing folder, is ignored.
    ''' </summary>
    Private Sub DeletePoster(ByVal FilmName As String)

        Try

            Dim fi As New FileInfo(My.Settings.GraphicsPath & "\Graphics\" & FilmName & "\" & FilmName & ".jpg")

            If fi.Exists Then
                fi.Delete()
            End If

            fi = Nothing

        Catch
        End Try

    End Sub

    Public Function RemoveInvalidFileNameChars(ByVal fileName As String) As String

        Try
            ' The string is walked character by character, not used as a pattern. It removes [ ] \
            ' / : * ? " < > | and treats the brackets as ordinary characters too.
            Dim InvalidChars As String = "[\\/:*?\""<>|]"

            For Each invalidchar As Char In InvalidChars

                If fileName.Contains(invalidchar) Then
                    fileName = fileName.Replace(invalidchar, "")
                End If

            Next

            Return fileName
        Catch
            ' Reached when fileName is Nothing. The caller then gets "", which turns the save off.
            Return String.Empty
        End Try

    End Function

    ''' <summary>
    ''' The path with every "\" turned into the system's separator, for System.Drawing's own file
    ''' calls (Image.FromFile, New Bitmap(path), Image.Save), which do not take Windows-style paths
    ''' the way MONO_IOMAP lets File and Directory take them.
    ''' </summary>
    Public Function SystemPath(path As String) As String
        ' On a system whose separator is "/", "C:\x\a.jpg" becomes "C:/x/a.jpg". Where the
        ' separator is "\", the path comes back unchanged.
        Return path.Replace("\"c, IO.Path.DirectorySeparatorChar)
    End Function

#End Region

End Module
