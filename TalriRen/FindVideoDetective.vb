Imports System.Net

''' <summary>
''' Looks a film up through the movie search API and turns the first matching result's embed markup
''' into a small HTML page. It returns "" on any failure.
''' </summary>
Public Class FindVideoDetective
    Private cleanedName As String
    Private alternate As String
    Private directorName As String
    Private utilities As New Utils

    Public Function RetrieveXML(ByVal FilmName As String, ByVal Director As String) As String
        Dim ds As DataSet

        Dim resp As HttpWebResponse = Nothing

        cleanedName = FilmName
        ' alternate keeps the name as given, for comparing with result titles, while cleanedName
        ' becomes the search term.
        alternate = FilmName
        directorName = Director

        cleanedName = FilmName.Replace("&#34;", "")
        ' A trailing ", El" style suffix is cut at the last comma. For example, "Name, El" becomes
        ' "Name".
        If cleanedName.ToLower.Contains(",el") Then cleanedName = cleanedName.Substring(0, cleanedName.LastIndexOf(","))
        cleanedName = cleanedName.TrimEnd(" ")
        ' The "%" is escaped first so that the escapes added below are not escaped again.
        ' Otherwise "&" would become "%26" and then "%2526".
        cleanedName = cleanedName.Replace("%", "%25")
        cleanedName = cleanedName.Replace("&", "%26")
        cleanedName = cleanedName.Replace("+", "%2B")
        cleanedName = cleanedName.Replace("#", "%23")
        cleanedName = cleanedName.Replace("'", "%27")
        cleanedName = cleanedName.Replace(":", "%3A")
        ' A worked example: "The Name: Part 2" becomes "The Name%3A Part 2" by this point.
        ' Dropping "the " lowercases it to "name%3a part 2", and the space step gives
        ' "name%3a+part+2".
        If cleanedName.ToLower.Contains("the ") Then cleanedName = cleanedName.ToLower.Replace("the ", "")
        cleanedName = cleanedName.Replace(" ", "+")
        cleanedName = cleanedName.ToLower

        Try
            Dim req As HttpWebRequest = WebRequest.Create("http://www.videodetective.com/api/moviesearch.aspx?searchFor=0&Searchterm=" & cleanedName & "&DeveloperId={DEVELOPER-ID}")
            resp = req.GetResponse

            ds = New DataSet
            ' The XML response is loaded as tables into a DataSet. GettheProperXMLPath reads its
            ' second table.
            ds.ReadXml(resp.GetResponseStream)

            If Not resp Is Nothing Then resp.Close()
            Return GettheProperXMLPath(ds)

        Catch
            Return ""
        Finally
            ' This runs on success and on failure alike, so the response is closed in both cases.
            If Not resp Is Nothing Then resp.Close()

        End Try

    End Function

    ''' <summary>
    ''' If the DataSet has fewer than two tables, the indexing below throws outside any Try here.
    ''' RetrieveXML's Catch then turns that into "".
    ''' </summary>
    Private Function GettheProperXMLPath(ByVal ds As DataSet) As String
        Dim TrailerHTML As String = ""

        TrailerHTML = "<html>" & vbCrLf
        TrailerHTML &= "<body style='margin:0'>" & vbCrLf
        TrailerHTML &= "<div style='position:absolute;margin-left:0px;margin-top:0px;width:96px;height:96px;z-index:1'>"

        Dim search As String = ""
        Dim mybool As Boolean


        If Not ds Is Nothing Then
            If Not ds.Tables(1).Rows.Count = 0 Then 'We get to related trailers
                For Each row As DataRow In ds.Tables(1).Rows
                    Try
                        ' A row is accepted when column 1 matches the original title or column 9
                        ' matches the director. The first accepted row ends the scan, and a row
                        ' that throws is skipped.
                        mybool = utilities.AreTheSame(row.Item(1), alternate) Or utilities.AreTheSame(row.Item(9), directorName)
                        If mybool Then
                            ' Column 30 of the matched row holds the embed markup that is placed
                            ' into the page.
                            search = row.Item(30)
                            Exit For
                        Else
                            search = ""
                        End If
                    Catch ex As Exception

                    End Try
                Next
            End If
        End If

        If Not search = "" Then
            Try
                Dim hauteur As String = "114"
                Dim largeur As String = "196"
                ' Resizes the 320 by 260 markup to 196 by 114, in both its quoted and its unquoted
                ' forms.
                search = search.Replace("""320", """" & largeur)
                search = search.Replace("""260", """" & hauteur)
                search = search.Replace("width=320", "width=" & largeur)
                search = search.Replace("height=260", "height=" & hauteur)
                ' The two extra attributes are inserted just before "flashvars". If "flashvars" is
                ' missing, IndexOf returns -1, Substring throws, and the result is "".
                Dim debut As String = search.Substring(0, search.IndexOf("flashvars"))
                debut &= "allowfullscreen=""true"" allowscriptaccess=""always"" "
                search = debut & search.Substring(search.IndexOf("flashvars"), search.Length - search.IndexOf("flashvars"))
                ' Switches autostart to true so the embedded player starts on its own.
                search = search.Replace("autostart=false", "autostart=true")
                TrailerHTML &= search
                TrailerHTML &= "</div>" & vbCrLf
                TrailerHTML &= "</body>" & vbCrLf
                TrailerHTML &= "</html>"
                Return TrailerHTML
            Catch ex As Exception
                Return ""
            End Try
        Else
            Return ""
        End If
    End Function
End Class
