''' <summary>
''' RoviSearch fills film details from a Rovi lookup. SearchFilm builds a Rovi.Film request from the
''' inherited film name, web name, first alternative name and year, and passes it to Rovi.Rovi. It
''' then replaces the request with the result of GetFilm. After that it copies each field into the
''' inherited one only where that field is still unset, so values found earlier are kept. Each copy
''' has its own Try, so one failing field does not stop the others, and the outer Try swallows every
''' other error. GetParentalString turns short rating codes into descriptive text.
''' </summary>
Public Class RoviSearch
    Inherits TalriRen.SearchEngine
    Public Sub New(ByVal SC As Film.FilmSearchCriteria)
        MyBase.New(SC)
    End Sub

    ''' <summary>
    ''' Identifies this engine to callers as the Rovi source.
    ''' </summary>
    Public Overrides ReadOnly Property Source() As EnumSource
        Get
            Return EnumSource.Rovi
        End Get
    End Property

    

    Public Overrides Sub SearchFilm()
        Try
            Dim roviFilm As New Rovi.Film
            ' If WebName is empty or equals FilmName ignoring case, the search uses FilmName.
            ' Otherwise WebName is searched and FilmName is kept in roviFilm.WebName.
            If FilmName.ToLower = WebName.ToLower Or String.IsNullOrEmpty(WebName) Then
                roviFilm.Name = FilmName
            Else
                roviFilm.WebName = FilmName
                roviFilm.Name = WebName
            End If
            Try
                ' A missing first alternative name is ignored, leaving roviFilm.AlternativeName unset.
                roviFilm.AlternativeName = AlternativeName(0).ToString
            Catch ex As Exception
            End Try

            roviFilm.Year = Year
            ' The request object is handed to the API wrapper here, so every name and the year
            ' must be set before this line.
            Dim roviApi As New Rovi.Rovi(roviFilm)
            Try
                ' If GetFilm throws, roviFilm stays the request object, so the copies below only see the
                ' names and year set above.
                roviFilm = roviApi.GetFilm()
            Catch ex As Exception
            End Try
            Try
                ' Fills only when empty. If Time is "" and Rovi returns "120", Time becomes "120".
                ' If Time is already "95", it stays "95".
                If String.IsNullOrEmpty(Time) Then Time = roviFilm.Time
            Catch ex As Exception
            End Try
            Try
                If String.IsNullOrEmpty(Genre) Then Genre = roviFilm.Genre
            Catch ex As Exception
            End Try
            Try
                ' If roviFilm.Parental is Nothing, ToUpper inside GetParentalString throws, this
                ' Catch swallows it, and Parental stays empty.
                If String.IsNullOrEmpty(Parental) Then Parental = GetParentalString(roviFilm.Parental)
            Catch ex As Exception
            End Try
            Try
                If String.IsNullOrEmpty(Director) Then Director = roviFilm.Director
            Catch ex As Exception
            End Try
            Try
                If String.IsNullOrEmpty(Plot) Then Plot = roviFilm.Plot
            Catch ex As Exception
            End Try
            Try
                If String.IsNullOrEmpty(Cast) Then Cast = roviFilm.Cast
            Catch ex As Exception
            End Try
            Try
                ' Pic uses the literal "niet" as its unset marker, not an empty string, so an
                ' empty Pic is kept as it is.
                If Pic = "niet" Then Pic = roviFilm.Pic
            Catch ex As Exception
            End Try
            Try
                ' The photo strip is replaced only when it is Nothing or holds no items.
                If IsNothing(Me.PhotoStrip) OrElse Me.PhotoStrip.Count = 0 Then Me.FindUtils.CopyArraylist(roviFilm.PhotoStrip, Me.PhotoStrip)
            Catch ex As Exception
            End Try
            Try
                ' Both recommendation lists are gated on Recomended's count alone, so they are
                ' filled as a pair. If Recomended is Nothing, Count throws and both lists are
                ' skipped.
                If Recomended.Count = 0 Then
                    Me.FindUtils.CopyArraylist(roviFilm.Recomended, Recomended)
                    Me.FindUtils.CopyArraylist(roviFilm.RecomendedTxt, RecomendedTxt)
                End If
            Catch ex As Exception
            End Try

        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Matches the upper-cased code, so "pg-13" and "PG13" both give the PG-13 text. "12", "UA" and
    ''' "FSK 12" share one description.
    ''' </summary>
    Private Function GetParentalString(ByVal Parental As String) As String
        Select Case Parental.ToUpper
            Case "NR"
                Parental = "Rated NR - No Rating General Audiences. All Ages Admitted."
            Case "G"
                Parental = "Rated G - General Audiences. All Ages Admitted."
            Case "PG"
                Parental = "Rated PG - Parental Guidance Suggested. Some Material May Not Be Suitable For Children."
            Case "12"
                Parental = "Rated 12 - Recommended For 12 Years And Older. Anybody Under 12 May See It, As Long As Parents Of Guardians Say They Can."
            Case "UA"
                Parental = "Rated UA - Recommended For 12 Years And Older. Anybody Under 12 May See It, As Long As Parents Of Guardians Say They Can."
            Case "FSK 12"
                Parental = "Rated 12 - Recommended For 12 Years And Older. Anybody Under 12 May See It, As Long As Parents Of Guardians Say They Can."
            Case "PG-13", "PG 13", "PG_13", "PG13"
                Parental = "Rated PG-13 - Parents Strongly Cautioned. Some Material May Be Inappropriate For Children Under 13."
            Case "15", "MA15"
                Parental = "Rated 15 - Only Age 15 Or Older. May Contain Adult Themes, Drugs, Frequent Strong Language."
            Case "16"
                Parental = "Rated 16 - Not Recommended For Ages Under 16. May Contain Violence, Sex and Nudity, Drugs."
            Case "R", "R (RESTRICTED)"
                Parental = "Rated R - Restricted. Children Under 17 Require Accompanying Parent or Adult Guardian."
            Case "NC-17"
                Parental = "Rated NC-17 - No One 17 And Under Admitted."
            Case "FSK 18"
                Parental = "Rated FSK 18 - Only Age 18 Or Older."
            Case "18"
                Parental = "Rated 18 - Only Age 18 Or Older. May Contain Extreme Gore/Violence And/Or Sexually Explicit Content."
            Case "U"
                Parental = "Rated U - Rated For All Ages."
            Case "M"
                Parental = "Rated M - Recommended For Mature Audiences. There Are No Age Restrictions."
            Case "X"
                Parental = "Rated X - Only For Adults."
            Case "A"
                Parental = "Rated A - Recommended For Children Has An Educational Nature."
            Case "T"
                Parental = "Rated T - No Rating General Audiences. All Ages Admitted."
        End Select
        ' The parameter doubles as the result, so an unmatched code such as "tv-ma" comes back
        ' unchanged, in its original casing.
        Return Parental
    End Function

End Class
