' Looks up a film on HanCinema and reads its plot and cast from the chosen page. SearchFilm sets
' the search address and calls the inherited GetLink to fill Link. It then fetches that page and
' passes its HTML to HanCinemaWeb2FindInfo. FindHanCinemaFilm scans result HTML for an entry whose
' title matches the current names and returns its absolute address. Both public methods swallow
' exceptions, so a failure leaves the fields as they were or yields an empty string.
Imports System.Text.RegularExpressions

Public Class HanCinema

    Inherits SearchEngine

#Region "Declarations"
#End Region  ' Declarations

    Sub New(ByVal SC As Film.FilmSearchCriteria)
        MyBase.New(SC)
    End Sub

    Public Overrides ReadOnly Property Source As EnumSource
        Get
            Return EnumSource.HanCinema
        End Get
    End Property

    Public Overrides Sub SearchFilm()
        Try
            ' Set before GetLink runs, so the inherited lookup sees the HanCinema search address.
            BaseUrl = "http://www.hancinema.net/googlesearch.php?&q="
            GetLink(EnumSource.HanCinema, False, False)
            Dim WebSource As String = String.Empty
            ' If no link was chosen the fetch is skipped, and if the page is empty parsing is
            ' skipped, so Plot keeps its earlier value.
            If Not String.IsNullOrEmpty(Link) Then WebSource = FindUtils.GetHtml(Link)
            If Not String.IsNullOrEmpty(WebSource) Then HanCinemaWeb2FindInfo(WebSource)
        Catch ex As Exception
        End Try
    End Sub

    Public Overrides Function FindHanCinemaFilm(ByVal WebSource As String) As String
        Try
            Dim strLink As String = String.Empty
            Dim strName As String = String.Empty
            ' Link takes the href text lazily up to the first "ph" or "php" before a quote. Name
            ' is the text after "lien'>" up to the first "(", so "Title (2010)" gives "Title "
            ' with its trailing space.
            Dim HLinkPattern As New Regex("href=\x22(?<Link>.*?php?)\x22.*?lien'>(?<Name>.*?)\(", RegexOptions.IgnoreCase Or RegexOptions.Compiled)
            Dim ItemsFound As MatchCollection = HLinkPattern.Matches(WebSource)
            For Each m As Match In ItemsFound
                strLink = m.Groups("Link").ToString
                strName = m.Groups("Name").ToString
                If Not String.IsNullOrEmpty(strLink) Then
                    ' Each entry is tried against SearchName, then WebName, then the alternatives,
                    ' both as-is and with colons and hyphens removed on both sides. Because of the
                    ' ElseIf, AlternativeName is consulted only when WebName is empty.
                    If FindUtils.AreTheSame(strName, SearchName) OrElse FindUtils.AreTheSame(strName.Replace(":", "").Replace("-", ""), SearchName.Replace(":", "").Replace("-", "")) Then
                        ' Result links are relative, so the site root is prefixed, and the first
                        ' matching entry wins.
                        Return "http://www.hancinema.net/" & strLink
                    ElseIf Not String.IsNullOrEmpty(WebName) Then
                        If FindUtils.AreTheSame(strName, WebName) OrElse FindUtils.AreTheSame(strName.Replace(":", "").Replace("-", ""), WebName.Replace(":", "").Replace("-", "")) Then
                            Return "http://www.hancinema.net/" & strLink
                        End If
                    ElseIf AlternativeName.Count <> 0 Then
                        For Each Alt As String In AlternativeName
                            If FindUtils.AreTheSame(strName, Alt) OrElse FindUtils.AreTheSame(strName.Replace(":", "").Replace("-", ""), Alt.Replace(":", "").Replace("-", "")) Then
                                Return "http://www.hancinema.net/" & strLink
                            End If
                        Next
                    End If
                End If
            Next
        Catch ex As Exception
        End Try
        ' Reached when no entry matches or parsing throws.
        Return String.Empty
    End Function

#Region "Specific methods imdb"

    Private Sub HanCinemaWeb2FindInfo(ByVal UrlContent As String)
        ' Plot is stored on the engine; the cast is gathered by FindUtils with its last flag set
        ' to True.
        Plot = FindUtils.FindPlot(EnumSource.HanCinema, UrlContent)
        FindUtils.FindCast(EnumSource.HanCinema, UrlContent, True)
    End Sub

#End Region  ' Specific methods

End Class
