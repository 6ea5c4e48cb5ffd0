' Stand-in for the pictures the web sites serve (posters, stills, portraits): small JPEG images drawn
' on each request from the catalogue entry they show.

''' <summary>
''' Draws the picture named by a key: "tt…" a film's poster (200x300), "tt…-sN" its Nth still
''' (480x270), "nm…" a person's portrait (200x300).
''' </summary>
Public Module Pictures

    Private ReadOnly Drawn As New Dictionary(Of String, Byte())

    ''' <summary>
    ''' The JPEG bytes for the key, or Nothing when the catalogue has no such film, still or person
    ''' (or the film has poster="none"). Each picture is drawn once, one at a time: libgdiplus
    ''' crashes when several threads draw text at once.
    ''' </summary>
    Public Function Jpeg(ByVal key As String) As Byte()
        SyncLock Drawn
            If Not Drawn.ContainsKey(key) Then Drawn(key) = Draw(key)
            Return Drawn(key)
        End SyncLock
    End Function

    Private Function Draw(ByVal key As String) As Byte()
        Dim still As Integer = 0
        Dim id As String = key
        If key.Contains("-s") Then
            If Not Integer.TryParse(key.Substring(key.IndexOf("-s") + 2), still) OrElse still < 1 OrElse still > 4 Then Return Nothing
            id = key.Substring(0, key.IndexOf("-s"))
        End If
        Dim entry As XElement = Catalogue.Find(id)
        If entry Is Nothing OrElse (still = 0 AndAlso entry.@poster = "none") Then Return Nothing

        Dim isPerson As Boolean = entry.Name.LocalName = "person"
        Dim size As Size = If(still > 0, New Size(480, 270), New Size(200, 300))
        ' The colours come from the key, so a picture looks the same on every request.
        Dim hash As Integer = key.Aggregate(17, Function(h, c) (h * 31 + AscW(c)) And &HFFFFFF)
        Dim back As Color = Color.FromArgb(40 + hash Mod 120, 40 + (hash >> 8) Mod 120, 40 + (hash >> 16) Mod 120)

        Using picture As New Bitmap(size.Width, size.Height)
            Using g As Graphics = Graphics.FromImage(picture)
                Using brush As New Drawing2D.LinearGradientBrush(New Rectangle(Point.Empty, size), back, Color.Black, 90.0F)
                    g.FillRectangle(brush, New Rectangle(Point.Empty, size))
                End Using
                g.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
                Dim caption As String
                If isPerson Then
                    Using skin As New SolidBrush(Color.FromArgb(200, 220, 200, 180))
                        g.FillEllipse(skin, 60, 50, 80, 95)
                        g.FillEllipse(skin, 25, 160, 150, 170)
                    End Using
                    caption = entry.@name
                ElseIf still > 0 Then
                    Using land As New SolidBrush(Color.FromArgb(120, 255, 255, 255))
                        g.FillPolygon(land, New Point() {New Point(0, 200), New Point(140 + 60 * still, 120), New Point(480, 190), New Point(480, 270), New Point(0, 270)})
                    End Using
                    caption = entry.@title & " - still " & still
                Else
                    caption = entry.@title & vbLf & entry.@year
                End If
                Using font As New Font(FontFamily.GenericSansSerif, 14.0F, FontStyle.Bold), ink As New SolidBrush(Color.White)
                    Dim box As New RectangleF(10, If(isPerson, 240, 20), size.Width - 20, 60)
                    g.DrawString(caption, font, ink, box, New StringFormat With {.Alignment = StringAlignment.Center})
                End Using
            End Using
            Using stream As New MemoryStream
                picture.Save(stream, Imaging.ImageFormat.Jpeg)
                Return stream.ToArray()
            End Using
        End Using
    End Function

End Module
