' Finds a film's page on Cineuropa through a Google search limited to that site, and takes its
' plot. SearchFilm sets the search address, lets the base GetLink choose a result, downloads the
' chosen Link and passes the page to CineuropaWeb2FindInfo. FindCineuropaFilm reads the Google
' results, cleans each Cineuropa title and returns the first address whose title matches the
' wanted names, with no year check.
Imports System.Web

Public Class Cineuropa : Inherits SearchEngine

#Region " Constructors "
    Sub New(ByVal SC As Film.FilmSearchCriteria)
        MyBase.New(SC)
    End Sub
    Public Overrides ReadOnly Property Source() As EnumSource
        Get
            Return EnumSource.Cineuropa
        End Get
    End Property
#End Region

#Region " Web Search "
    Public Overrides Sub SearchFilm()
        Try
            'Google search page, will return the 1st link found
            BaseUrl = "https://www.google.com/search?hl=iw&q=site:cineuropa.org/film.aspx?documentID+"
            GetLink(EnumSource.Cineuropa, False, False)
            Dim Html As String = String.Empty
            If Not String.IsNullOrEmpty(Link) Then
                ' The page is fetched through a Uri that is kept in UrlUri. An empty Html skips
                ' the plot lookup.
                UrlUri = New Uri(Link)
                Html = FindUtils.GetPageAsString(UrlUri)
            End If

            If Not String.IsNullOrEmpty(Html) Then
                CineuropaWeb2FindInfo(Html)
            End If
        Catch ex As Exception
        End Try
    End Sub
#End Region

#Region " Find Film "
    Public Overrides Function FindCineuropaFilm(ByVal WebSource As String) As String

        Try
            Dim Listing As New Dictionary(Of String, String)

            ' Each entry's key is used as the result title and its value as its address; only
            ' addresses containing cineuropa are considered.
            Listing = FindUtils.GetGoogleResults(WebSource)
            For Each newFilm As KeyValuePair(Of String, String) In Listing

                If newFilm.Value.Contains("cineuropa") Then

                    Dim Film As String = newFilm.Key
                    Dim TitleInBrackets As String = String.Empty
                    ' A bracketed part is split off as a second title unless the wanted name has
                    ' brackets itself. For example, Il divo (The Divo) yields the title Il divo
                    ' and TitleInBrackets The Divo. If the brackets come in the wrong order,
                    ' Substring throws; this is caught and TitleInBrackets stays empty.
                    If Film.Contains(" (") AndAlso Not SearchName.Contains("(") Then
                        Try
                            If Film.IndexOf(")") <> -1 Then
                                TitleInBrackets = Film.Substring(Film.IndexOf("(") + 1, Film.IndexOf(")") - (Film.IndexOf("(") + 1))
                                TitleInBrackets = FindUtils.CleanName(TitleInBrackets)
                            End If
                        Catch ex As Exception
                        End Try
                        Try
                            Film = Film.Substring(0, Film.IndexOf(" ("))
                        Catch ex As Exception
                        End Try
                    End If

                    If Film.Contains("â€") Then
                        ' Removes everything before the marker, the marker itself and one more
                        ' character.
                        Film = Film.Remove(0, (Film.IndexOf("â€") + 3))
                    End If

                    Film = Film.Replace("<em>", "").Replace("</em>", "").Replace("IMDb - ", "").TrimEnd(" ")
                    Film = Film.Replace("<b>", "").Replace("</b>", "")
                    If Film.Contains("<") AndAlso Film.Contains(">") Then
                        ' Only the first remaining tag, from the first < to the first >, is cut
                        ' out.
                        Film = Film.Remove(Film.IndexOf("<"), (Film.IndexOf(">") + 1 - Film.IndexOf("<")))
                    End If

                    Film = Film.Replace(" - Cineuropa", "")
                    Film = Film.Replace(" -", "")

                    Film = FindUtils.CleanName(Film)
                    ' These replacements act on CleanName's output, since cleaning runs first.
                    Film = Film.Replace(Chr(194), "-").Replace(Chr(183), "")

                    ' Commas are kept only when the wanted name has one, so both sides compare
                    ' alike.
                    If Not SearchName.Contains(",") Then
                        Film = Film.Replace(",", "")
                    End If

                    Try
                        ' A year starting with 19 or 20 is cut off together with everything after
                        ' it, so Gomorra 2008 becomes Gomorra.
                        If Film.Contains(" 19") Then
                            Film = Film.Substring(0, Film.IndexOf(" 19"))
                        End If
                    Catch ex As Exception
                    End Try

                    Try
                        If Film.Contains(" 20") Then
                            Film = Film.Substring(0, Film.IndexOf(" 20"))
                        End If
                    Catch ex As Exception
                    End Try

                    Film = Film.Replace("dell'altro", "dell' altro")

                    ' The first result wins if its main or bracketed title equals SearchName or
                    ' WebName, or equals SearchName once colons and dashes are removed from both.
                    If FindUtils.AreTheSame(Film, SearchName) OrElse FindUtils.AreTheSame(Film, WebName) OrElse FindUtils.AreTheSame(Film.Replace(":", "").Replace("-", ""), SearchName.Replace(":", "").Replace("-", "")) _
                    OrElse (Not String.IsNullOrEmpty(TitleInBrackets) AndAlso (FindUtils.AreTheSame(TitleInBrackets, SearchName) OrElse FindUtils.AreTheSame(TitleInBrackets, WebName) OrElse FindUtils.AreTheSame(TitleInBrackets.Replace(":", "").Replace("-", ""), SearchName.Replace(":", "").Replace("-", "")))) Then
                        If newFilm.Value.StartsWith("http://") OrElse newFilm.Value.StartsWith("https://") Then
                            Return newFilm.Value
                        Else
                            Return "http://" & newFilm.Value
                        End If
                    End If

                End If

            Next

        Catch ex As Exception
        End Try

        ' An empty string means no result matched or reading the results failed.
        Return String.Empty
    End Function
#End Region

#Region " Web Find Film Information "
    Private Sub CineuropaWeb2FindInfo(ByVal UrlContent As String)
        Me.Plot = FindUtils.FindPlot(EnumSource.Cineuropa, UrlContent)
    End Sub
#End Region

End Class
