' Looks up a film on a movie search site and fills in its critic and user ratings, year and plot.
' SearchFilm sets the search base address and asks the base class for a link. It then either
' reuses the Html already loaded or downloads the linked page, and passes any non-empty content to
' GoMoloWeb2FindInfo. FindGoMoloFilm scans a results page and returns the first link whose title
' matches a known name and whose year equals Year. Exceptions in both public methods are
' swallowed, so the work ends quietly.
Imports System.Text.RegularExpressions

Public Class GoMolo
    Inherits SearchEngine

    Sub New(ByVal SC As Film.FilmSearchCriteria)
        MyBase.New(SC)
    End Sub

    Public Overrides ReadOnly Property Source() As EnumSource
        Get
            Return EnumSource.GoMolo
        End Get
    End Property

    Public Overrides Sub SearchFilm()
        Try
            BaseUrl = "http://www.gomolo.com/search/movies/"

            GetLink(EnumSource.GoMolo, True)

            Dim UrlContent As String = String.Empty
            ' The value Found means the current page is already the film page, so its Html is
            ' parsed without another download.
            If Link = "Found" Then
                UrlContent = Html
            ElseIf Not String.IsNullOrEmpty(Link) Then
                Try
                    Dim Uri As New Uri(Link)
                    UrlContent = FindUtils.GetPageAsString(Uri)
                Catch ex As Exception
                    UrlContent = String.Empty
                End Try
            End If

            If Not String.IsNullOrEmpty(UrlContent) Then GoMoloWeb2FindInfo(UrlContent)

        Catch ex As Exception
        End Try
    End Sub

    Public Overrides Function FindGoMoloFilm(WebSource As String) As String
        Try
            ' Web page is the film one
            If WebSource.Contains("LblMovieName") Then Return "Found"

            Dim LinkFound As String = String.Empty
            Dim NameFound As String = String.Empty
            Dim YearFound As String = String.Empty

            ' Each match captures three things: a link running from http to a digit just before
            ' the title attribute, the quoted title, and a year from 1900 to 2099 in parentheses.
            ' For example, a result showing (1999) yields Year 1999.
            Dim ResultRegex As New Regex("srch-mtitle.*?(?<Link>http.*?[0-9])\x22 title=\x22(?<Name>.*?)\x22.*?\((?<Year>(?:19|20)[0-9]{2})\)", RegexOptions.IgnoreCase Or RegexOptions.Compiled)
            Dim SearchResult As MatchCollection = ResultRegex.Matches(WebSource)

            For Each Suggest As Match In SearchResult
                LinkFound = Suggest.Groups("Link").ToString
                NameFound = Suggest.Groups("Name").ToString
                YearFound = Suggest.Groups("Year").ToString

                ' Titles are compared as given and again with colons and hyphens removed, so a
                ' listed title with a colon can match a searched name without one.
                If FindUtils.AreTheSame(NameFound, SearchName) OrElse FindUtils.AreTheSame(NameFound.Replace(":", "").Replace("-", ""), SearchName.Replace(":", "").Replace("-", "")) Then
                    ' A title match alone is not enough: Year must be set and equal the result's
                    ' year. With Year empty or zero, no link is ever returned.
                    If Not (FindUtils.Is0OrEmpty(Year) OrElse Year <> YearFound) Then Return LinkFound
                ElseIf Not String.IsNullOrEmpty(WebName) Then
                    If (FindUtils.AreTheSame(NameFound, WebName) OrElse FindUtils.AreTheSame(NameFound.Replace(":", "").Replace("-", ""), WebName.Replace(":", "").Replace("-", ""))) Then
                        If Not (FindUtils.Is0OrEmpty(Year) OrElse Year <> YearFound) Then Return LinkFound
                    End If
                End If
                ' Alternative names are tried for every result, even one whose main title matched
                ' but whose year differed.
                If AlternativeName.Count <> 0 Then
                    For Each AltName As String In AlternativeName
                        If (FindUtils.AreTheSame(NameFound, AltName) OrElse FindUtils.AreTheSame(NameFound.Replace(":", "").Replace("-", ""), AltName.Replace(":", "").Replace("-", ""))) Then
                            If Not (FindUtils.Is0OrEmpty(Year) OrElse Year <> YearFound) Then Return LinkFound
                        End If
                    Next
                End If
            Next
        Catch ex As Exception
        End Try

        ' An empty string means no result matched or the scan failed.
        Return String.Empty
    End Function

    Private Sub GoMoloWeb2FindInfo(ByVal UrlContent As String)
        FindCritics(UrlContent)

        Year = FindUtils.FindYear(EnumSource.GoMolo, UrlContent)
        Plot = FindUtils.FindPlot(EnumSource.GoMolo, UrlContent)
    End Sub

    Private Sub FindCritics(WebSource As String)
        Dim dCité As Double = 0.0
        Dim dSpec As Double = 0.0

        ' TryParse leaves the value at 0 when the text is not a number, and that zero is still
        ' converted and stored.
        Double.TryParse(FindUtils.FindCritics(EnumSource.GoMolo, WebSource), dSpec)
        Critics = FindUtils.Replace5RatingToLetter(dSpec)

        Double.TryParse(FindUtils.FindUsers(EnumSource.GoMolo, WebSource), dCité)
        Users = FindUtils.Replace5RatingToLetter(dCité)
    End Sub
End Class
