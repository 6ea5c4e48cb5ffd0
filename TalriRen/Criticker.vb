''' <summary>
''' Finds a film on Criticker and takes its poster and plot. SearchFilm sets BaseUrl and EndOfUrl
''' before calling the base GetLink, downloads the resulting Link and passes the page to
''' CritickerWeb2FindInfo. FindCritickerFilm reads the parsed search results and returns the first
''' one whose title and year match. Errors at each stage are swallowed, leaving fields as they were.
''' </summary>
Public Class Criticker : Inherits SearchEngine

#Region " Constructors "
    Sub New(ByVal SC As Film.FilmSearchCriteria)
        MyBase.New(SC)
    End Sub
    Public Overrides ReadOnly Property Source() As EnumSource
        Get
            Return EnumSource.Criticker
        End Get
    End Property
#End Region

#Region " Web Search "
    Public Overrides Sub SearchFilm()
        Try
            'WebClient Criticker
            BaseUrl = "http://www.criticker.com/?st=all&h="
            EndOfUrl = "&g=Go"
            GetLink(EnumSource.Criticker, False, False)

            Dim html As String = String.Empty
            If Not String.IsNullOrEmpty(Link) Then
                html = FindUtils.GetHtml(Link)
            End If

            If Not String.IsNullOrEmpty(html) Then
                CritickerWeb2FindInfo(html)
            End If
        Catch ex As Exception
        End Try
    End Sub
#End Region

#Region " Find Film "
    Public Overrides Function FindCritickerFilm(ByVal UrlContent As String) As String

        Try
            Dim FullListMatch As New System.Collections.ArrayList
            Dim Link As String = String.Empty
            Dim Name As String = String.Empty
            Dim aYear As String = String.Empty
            Dim aNextYear As String = String.Empty
            Dim aPreviousYear As String = String.Empty

            ' Each result is a FindUtils.LinkResult carrying its own Link, Title and Year. Every
            ' result is scanned, not just the first few.
            FullListMatch = FindUtils.GetCritickerResults(UrlContent)

            For Each film As FindUtils.LinkResult In FullListMatch

                Link = film.Link
                Name = film.Title
                aYear = film.Year

                ' The year window is the wanted year plus or minus one, so Year 2010 accepts 2009,
                ' 2010 and 2011. If CInt cannot convert Year, the bounds stay empty.
                Try
                    aNextYear = CInt(Me.Year) + 1
                Catch ex As Exception
                    aNextYear = String.Empty
                End Try

                Try
                    aPreviousYear = CInt(Me.Year) - 1
                Catch ex As Exception
                    aPreviousYear = String.Empty
                End Try

                'check with normal search case
                If FindUtils.AreTheSame(Name, SearchName) OrElse FindUtils.AreTheSame(Name.Replace(":", "").Replace("-", ""), SearchName.Replace(":", "").Replace("-", "")) Then
                    ' A SearchName match whose year falls outside the window skips straight to the
                    ' next result, so neither WebName nor the alternative names are tried for it.
                    If Not FindUtils.Is0OrEmpty(Me.Year) AndAlso (Me.Year = aYear OrElse aNextYear = aYear OrElse aPreviousYear = aYear) Then
                        'Found the exact entry and year
                    Else
                        Continue For
                    End If

                    Return Link
                End If

                ' When WebName is set, a result is either returned, because it matches WebName
                ' with a year in the window, or skipped. Alternative names are therefore reached
                ' only when WebName is empty.
                If Not String.IsNullOrEmpty(WebName) Then
                    'wrong name  do not check other criterias
                    If Not FindUtils.AreTheSame(Name, WebName) AndAlso Not FindUtils.AreTheSame(Name.Replace(":", "").Replace("-", ""), WebName.Replace(":", "").Replace("-", "")) Then
                        Continue For
                    End If

                    If Not FindUtils.Is0OrEmpty(Me.Year) AndAlso (Me.Year = aYear OrElse aNextYear = aYear OrElse aPreviousYear = aYear) Then
                        'Found the exact entry and year
                    Else
                        Continue For
                    End If

                    Return Link
                End If

                'Not found the exact entry, let's try the alternative names that we stored previously
                If AlternativeName.Count <> 0 Then
                    For Each AlternativeCleanName As String In AlternativeName

                        If FindUtils.AreTheSame(Name, AlternativeCleanName) OrElse FindUtils.AreTheSame(Name.Replace(":", "").Replace("-", ""), AlternativeCleanName.Replace(":", "").Replace("-", "")) Then
                            If Not FindUtils.Is0OrEmpty(Me.Year) AndAlso (Me.Year = aYear OrElse aNextYear = aYear OrElse aPreviousYear = aYear) Then
                                Return Link
                            End If
                        End If
                    Next
                End If
            Next

            ' No match gives Nothing, while an exception gives String.Empty; a caller testing with
            ' String.IsNullOrEmpty treats both alike.
            Return Nothing

        Catch ex As Exception
        End Try

        Return String.Empty
    End Function
#End Region

#Region " Web Find Film Information "
    Private Sub CritickerWeb2FindInfo(ByVal UrlContent As String)
        Try
            ' Both lookups share one Try. An exception from FindPoster also skips FindPlot, while
            ' a plot failure keeps the poster already set.
            Me.Pic = FindUtils.FindPoster(EnumSource.Criticker, UrlContent)
            Me.Plot = FindUtils.FindPlot(EnumSource.Criticker, UrlContent)
        Catch ex As Exception
        End Try
    End Sub
#End Region

End Class
