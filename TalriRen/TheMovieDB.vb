' Fills the film fields inherited from SearchEngine by searching The Movie Database first and
' falling back to TheTVDB for a series. SearchFilm calls GetTMDBMovieInfo, which uses GetTMDBMovie
' to pick a search result by title and year, then GetOtherInfo fetches details, images, credits,
' recommendations, trailer and certification through FindUtils.Api. If no movie is chosen,
' GetTMDBSeriesInfo uses GetTMDBSeries to pick a TVDB series id and copies its overview, year,
' genres, runtime, rating, episodes, banners and actors. GetTMDBMovie and GetTMDBSeries can
' rewrite the inherited SearchName and WebName, so code reading them afterwards sees the changed
' values. TMDBid carries the chosen movie's id from the search step to the detail step.
Imports WatTmdb.V3
Imports TvdbLib
Imports TvdbLib.Data
Imports WatTmdb

Public Class TheMovieDB
    Inherits SearchEngine

    Private _NoNeedToCheckYear As Boolean
    Dim Strict As Boolean = False
    ''' <summary>
    ''' Set from the chosen search result in GetTMDBMovieInfo and read by GetOtherInfo, which
    ''' converts it with CInt for each API call, so it must hold a numeric id before GetOtherInfo
    ''' runs.
    ''' </summary>
    Dim TMDBid As String = String.Empty

    Public Overrides ReadOnly Property Source As EnumSource
        Get
            Return EnumSource.TheMovieDB
        End Get
    End Property

    Public Sub New(SC As Film.FilmSearchCriteria)
        MyBase.New(SC)
    End Sub

    Public Overrides Sub SearchFilm()
        Try
            ' The series lookup runs only when the movie search returns False. An exception inside
            ' the movie path, for example from GetOtherInfo, lands in the Catch instead, so the
            ' series lookup is skipped and the fields filled so far are kept.
            If Not GetTMDBMovieInfo() Then GetTMDBSeriesInfo()
        Catch ex As Exception
        End Try
    End Sub


    ''' <summary>
    ''' Returns False only when GetTMDBSeries chose no id. Otherwise each field is filled in its own
    ''' Try, so a missing value leaves only that field untouched, and True is returned even when
    ''' some fields failed.
    ''' </summary>
    Private Function GetTMDBSeriesInfo() As Boolean
        Dim Series As TvdbSeries = Nothing
        Dim seriesId As Integer = 0

        seriesId = GetTMDBSeries()
        If seriesId = 0 Then Return False

        Dim bannerPrefix As String = "http://thetvdb.com/banners/"

        Dim apis As New TvdbLib.TvdbHandler("YOUR_TVDB_API_KEY")
        ' Every value read below comes from this single Series object, including the episodes,
        ' banners and actors.
        Series = apis.GetSeries(seriesId, TvdbLanguage.DefaultLanguage, True, True, True, False)

        'Overview
        Try : Plot = Series.Overview : Catch ex As Exception : End Try

        'Year
        Try : Year = Series.FirstAired.Year.ToString : Catch ex As Exception : End Try

        'Genre
        Try : Genre = Series.Genre(0).ToString() : Catch ex As Exception : End Try
        ' Example: a GenreString of "|Drama|Comedy|" loses its leading bar, becomes
        ' "Drama/Comedy/", and ends as "Drama/Comedy".
        Try : GeneralGenre = Series.GenreString.TrimStart("|"c).Replace("|", "/").TrimEnd("/"c) : Catch ex As Exception : End Try

        'Time
        Try : Time = CInt(Series.Runtime).ToString() : Catch ex As Exception : End Try

        'Certification
        Try : Parental = Series.ContentRating : Catch ex As Exception : End Try
        ' GetParental returns an empty string for any code it does not list, so an unrecognised
        ' rating ends up blank rather than as the raw code.
        Try : Parental = GetParental(Parental) : Catch ex As Exception : End Try

        'Rating
        If Not String.IsNullOrEmpty(Series.Rating.ToString()) Then
            ' For a rating of 7.8 this gives "7.8/10", the form handed to FindUtils.FindGoldStars.
            UserRating = Series.Rating.ToString() & "/10"
            Gold = FindUtils.FindGoldStars(UserRating)
        End If

        'Episodes
        Try
            For Each Episode As TvdbLib.Data.TvdbEpisode In Series.Episodes
                ' One line per episode, such as "Season 1 Episode 2: Name" followed by CRLF,
                ' appended after whatever Episodes already held.
                Episodes = Episodes & "Season " & Episode.SeasonNumber.ToString & " Episode " & Episode.EpisodeNumber.ToString() & ": " & Episode.EpisodeName & vbCrLf
            Next
        Catch ex As Exception
        End Try

        'Posters / Backdrups
        Try
            For Each Poster As TvdbLib.Data.Banner.TvdbFanartBanner In Series.FanartBanners
                ' The limit counts entries already in PhotoStrip, so at most four fanart paths end
                ' up there; the loop still walks the remaining banners.
                If PhotoStrip.Count < 4 Then PhotoStrip.Add(bannerPrefix & Poster.BannerPath)
            Next
        Catch ex As Exception
        End Try

        'Persons
        Try
            ' Count advances for every actor, not only the ones added, so only the first three in
            ' list order are used.
            Dim Count As Integer = 0
            For Each TvdbActor As TvdbActor In Series.TvdbActors
                If Count < 3 Then
                    Cast = Cast & TvdbActor.Name & " - " & TvdbActor.Role & vbCrLf
                    ' If reading this actor's image throws, the Catch ends the whole loop, after
                    ' that actor's Cast line has already been appended.
                    ActorsLinks.Add(bannerPrefix & CType(TvdbActor.ActorImage, TvdbBanner).BannerPath)
                End If
                Count = Count + 1
            Next
        Catch ex As Exception
        End Try


        'Poster
        Try : Pic = bannerPrefix & Series.PosterPath : Catch ex As Exception : End Try

        Return True
    End Function

    Private Function GetTMDBMovieInfo() As Boolean
        Dim TMDBMovie As MovieResult = Nothing
        TMDBMovie = GetTMDBMovie()
        ' Nothing means no search result passed the title and year checks, or the search threw.
        If TMDBMovie Is Nothing Then Return False
        TMDBid = TMDBMovie.id.ToString

        'Year
        If TMDBMovie.release_date.Length >= 4 Then Year = TMDBMovie.release_date.Substring(0, 4)

        'Picture 
        Pic = IIf(String.IsNullOrEmpty(TMDBMovie.poster_path), String.Empty, "https://image.tmdb.org/t/p/original" & TMDBMovie.poster_path)

        'User Rating & Stars
        UserRating = Math.Round(TMDBMovie.vote_average, 1).ToString
        ' The text of a rounded number is not empty, so "/10" is appended; a vote average of 7.46
        ' becomes "7.5/10".
        If Not String.IsNullOrEmpty(UserRating) Then UserRating &= "/10"
        Gold = FindUtils.FindGoldStars(UserRating)

        ' Runs only after TMDBid has been set above; its exceptions are not caught here.
        GetOtherInfo()
        Return True
    End Function

    ''' <summary>
    ''' Makes a chain of API calls keyed by TMDBid. Nothing here is wrapped in Try, so a failing
    ''' call stops the remaining steps and the exception reaches SearchFilm, keeping the fields
    ''' already filled.
    ''' </summary>
    Private Sub GetOtherInfo()

        Dim mv As TmdbMovie = FindUtils.Api.GetMovieInfo(CInt(TMDBid))

        'Genre
        SetGenres(mv.genres)

        'Plot
        Plot = mv.overview

        'Other Movie Info
        BoxOffice = mv.revenue.ToString()
        Time = mv.runtime.ToString()

        'Titles
        Dim mt As TmdbMovieAlternateTitles = FindUtils.Api.GetMovieAlternateTitles(CInt(TMDBid), "")
        For Each Title As AlternateTitle In mt.titles
            AlternativeName.Add(Title.title)
        Next

        'Posters / Backdrups
        Dim mi As TmdbMovieImages = FindUtils.Api.GetMovieImages(CInt(TMDBid), "null,en")
        For Each Backdrop As Backdrop In mi.backdrops
            If Not String.IsNullOrEmpty(Backdrop.file_path) Then
                PhotoStrip.Add("https://image.tmdb.org/t/p/original" & Backdrop.file_path)
                ' The count includes backdrops added before this loop, so fewer than four may be
                ' added here.
                If PhotoStrip.Count = 4 Then Exit For
            End If
        Next

        'Persons
        Dim mCredits As TmdbMovieCast = FindUtils.Api.GetMovieCast(CInt(TMDBid))
        Dim Id As Integer
        ' The first crew entry whose job is exactly "Director" wins. If there is none, Id stays 0
        ' and the person calls below are made with 0.
        For Each cr As Crew In mCredits.crew
            If cr.job = "Director" Then
                Director = cr.name
                Id = cr.id
                Exit For
            End If
        Next
        Dim dir As TmdbPerson = FindUtils.Api.GetPersonInfo(Id)
        DirectorBio = dir.biography
        DirectorPic = IIf(String.IsNullOrEmpty(dir.profile_path), String.Empty, "https://image.tmdb.org/t/p/original" & dir.profile_path)

        'Movies known for director
        Dim pc As TmdbPersonCredits = FindUtils.Api.GetPersonCredits(Id)
        ' True once four directed titles with posters are found. Otherwise a second pass tops up
        ' from the person's other crew jobs; two directed posters would leave room for two more.
        Dim Maxs As Boolean = False
        For Each cc As CrewCredit In pc.crew
            If cc.job = "Director" AndAlso
                Not String.IsNullOrEmpty(cc.poster_path) Then
                DirectorKnown.Add("https://image.tmdb.org/t/p/original" & cc.poster_path)
                DirectorKnownTxt.Add(cc.title)
            End If
            If DirectorKnown.Count = 4 Then
                Maxs = True
                Exit For
            End If
        Next
        If Not Maxs Then
            For Each cc As CrewCredit In pc.crew
                If cc.job <> "Director" AndAlso
                    Not String.IsNullOrEmpty(cc.poster_path) Then
                    DirectorKnown.Add("https://image.tmdb.org/t/p/original" & cc.poster_path)
                    DirectorKnownTxt.Add(cc.title)
                End If
                If DirectorKnown.Count = 4 Then Exit For
            Next
        End If

        'Actors
        Dim Count As Integer = 0
        ' Only cast members with a profile path count. They are passed to
        ' FindUtils.RaiseActorEvent instead of being stored, and the loop stops after four.
        For Each actor As Cast In mCredits.cast
            If actor.profile_path IsNot Nothing Then
                FindUtils.RaiseActorEvent(actor.name & " - " & actor.character, "https://www.themoviedb.org/person/" & actor.id.ToString)
                Count = Count + 1
            End If
            If Count = 4 Then Exit For
        Next

        'Recommandations
        Dim sm As TmdbSimilarMovies = FindUtils.Api.GetSimilarMovies(CInt(TMDBid), 1)
        For Each mvs As SimilarMovie In sm.results
            If Not String.IsNullOrEmpty(mvs.poster_path) Then
                Recomended.Add("https://image.tmdb.org/t/p/original" & mvs.poster_path)
                RecomendedTxt.Add(mvs.title)
            End If
            If Recomended.Count = 5 Then Exit For
        Next

        'Trailer
        Dim mtrail As TmdbMovieTrailers = FindUtils.Api.GetMovieTrailers(CInt(TMDBid), "")
        ' Only the first YouTube entry with a non-empty source is used.
        For Each yt As Youtube In mtrail.youtube
            If Not String.IsNullOrEmpty(yt.source) Then
                TrailerLink = FindUtils.GetCode("http://www.youtube.com/v/" & yt.source & "?modestbranding=1&HD=1&fs=1&rel=0&controls=0&version=3&showinfo=0&autoplay=1", "250", "145")
                Exit For
            End If
        Next

        'Certification 
        Dim mRelease As TmdbMovieReleases = FindUtils.Api.GetMovieReleases(CInt(TMDBid))
        ' Takes the certification of whichever country is listed first, which may be empty.
        If mRelease.countries.Count > 0 Then Parental = mRelease.countries.Item(0).certification

    End Sub

    ''' <summary>
    ''' With a year, searches with it and retries without it when there are no results or a single
    ''' result whose title matches neither SearchName nor WebName (with "Colour" read as "Color"),
    ''' then retries with WebName if still empty. Each return requires the title or original title
    ''' to match SearchName, WebName or an alternative name, and Year to pass FindUtils.Is0OrEmpty
    ''' and equal the result's year.
    ''' </summary>
    Private Function GetTMDBMovie() As MovieResult
        Try
            Dim Movie As TmdbMovieSearch

            'Search with year if provided
            If Not FindUtils.Is0OrEmpty(Year) Then
                Movie = FindUtils.Api.SearchMovie(SearchName, 1, "en", True, CInt(Year))

                'Some improvement in case of more than one search result
                If Movie.results.Count = 0 OrElse (Movie.results.Count = 1 AndAlso (Movie.results(0).title <> SearchName AndAlso Movie.results(0).title.Replace("Colour", "Color") <> WebName)) Then

                    'No result => Search without year
                    Movie = FindUtils.Api.SearchMovie(SearchName, 1)

                    'Second search woth webname if exists
                    If Movie.results.Count = 0 AndAlso
                    Not String.IsNullOrEmpty(WebName) AndAlso WebName <> SearchName Then
                        ' Tried only when WebName is set and differs from SearchName, since the
                        ' same query would give the same empty list.
                        Movie = FindUtils.Api.SearchMovie(WebName, 1)
                    End If
                End If
            Else
                'Search without year
                Movie = FindUtils.Api.SearchMovie(SearchName, 1)
            End If

            'Foreach search result
            For Each Result As MovieResult In Movie.results
                ' "ø" is folded to "o" so it can match a search name typed without it.
                Dim Title As String = Result.title.Replace("ø", "o")
                Dim y As String = FindUtils.ExtractYearFromString(Result.release_date.ToString())

                If Title.Contains(".") Then
                    ' Dots are kept only when both SearchName and WebName contain one; "Mr.
                    ' Nobody" is compared as "Mr Nobody" otherwise.
                    If Not SearchName.Contains(".") OrElse Not WebName.Contains(".") Then Title = Title.Replace(".", "")
                End If

                Dim oTitle As String = Result.original_title.Replace("ø", "o")
                If oTitle.Contains(".") Then
                    If Not SearchName.Contains(".") OrElse Not WebName.Contains(".") Then oTitle = oTitle.Replace(".", "")
                End If

                'First compare with searchname
                If FindUtils.AreTheSame(Title, SearchName) OrElse FindUtils.AreTheSame(Title.Replace(":", "").Replace("-", ""), SearchName.Replace(":", "").Replace("-", "")) _
                    OrElse FindUtils.AreTheSame(oTitle, SearchName) OrElse FindUtils.AreTheSame(oTitle.Replace(":", "").Replace("-", ""), SearchName.Replace(":", "").Replace("-", "")) Then

                    'If searchname is same, compare also year
                    If Not FindUtils.Is0OrEmpty(Year) AndAlso Year = y Then

                        'Get official search name
                        SearchName = Result.title
                        ' SearchName takes the database title; WebName takes the original title
                        ' only when it differs from the title, otherwise it is left as it was.
                        WebName = IIf(Result.title = Result.original_title, WebName, Result.original_title)

                        Return Result
                    End If

                Else

                    'If searchname is not the same, compare with webname
                    If Not String.IsNullOrEmpty(WebName) Then

                        'Compare webname
                        If FindUtils.AreTheSame(Title, WebName) OrElse FindUtils.AreTheSame(Title.Replace(":", "").Replace("-", ""), WebName.Replace(":", "").Replace("-", "")) _
                            OrElse FindUtils.AreTheSame(oTitle, WebName) OrElse FindUtils.AreTheSame(oTitle.Replace(":", "").Replace("-", ""), WebName.Replace(":", "").Replace("-", "")) Then

                            'If webname is same, compare also year
                            If Not FindUtils.Is0OrEmpty(Year) AndAlso Year = y Then

                                'Get official search name
                                SearchName = Result.title
                                WebName = IIf(Result.title = Result.original_title, WebName, Result.original_title)

                                Return Result
                            End If
                        End If
                    Else

                        'Try to find if there is a correspondance with alias
                        If AlternativeName.Count <> 0 Then
                            ' Reached only when the title failed to match SearchName and WebName
                            ' is empty. AlternativeName holds whatever was there before this
                            ' search, since GetOtherInfo adds to it only later.
                            For Each Title_ As String In AlternativeName
                                If FindUtils.AreTheSame(Title, Title_) OrElse FindUtils.AreTheSame(Title.Replace(":", "").Replace("-", ""), Title_.Replace(":", "").Replace("-", "")) _
                                    OrElse FindUtils.AreTheSame(oTitle, Title_) OrElse FindUtils.AreTheSame(oTitle.Replace(":", "").Replace("-", ""), Title_.Replace(":", "").Replace("-", "")) Then

                                    'If alias is same, compare also year
                                    If Not FindUtils.Is0OrEmpty(Year) AndAlso Year = y Then

                                        'Get official search name
                                        SearchName = Result.title
                                        WebName = IIf(Result.title = Result.original_title, WebName, Result.original_title)

                                        Return Result
                                    End If
                                End If
                            Next
                        End If
                    End If
                End If
            Next

        Catch ex As Exception
        End Try

        ' Reached when no result passed the checks or any call above threw.
        Return Nothing
    End Function

    ''' <summary>
    ''' Searches TheTVDB and returns the chosen series id, or 0. This local Strict is set when the
    ''' results came from a WebName query, so matching then compares against WebName instead of
    ''' SearchName.
    ''' </summary>
    Private Function GetTMDBSeries() As Integer
        Dim Strict As Boolean = False
        Dim Sr As New TvdbLib.TvdbHandler("YOUR_TVDB_API_KEY")

        Dim results As List(Of TvdbSearchResult) = Sr.SearchSeries(SearchName, TvdbLanguage.UniversalLanguage)

        If results.Count = 0 AndAlso
            Not String.IsNullOrEmpty(WebName) AndAlso SearchName <> WebName Then
            results = Sr.SearchSeries(WebName, TvdbLanguage.UniversalLanguage)
            Strict = True
        End If
        ' Runs only when SearchName contains " & ". Every "&" in both names becomes "And", so "Law
        ' & Order" is searched as "Law And Order", and the inherited fields keep the change even
        ' if this retry finds nothing.
        If results.Count = 0 AndAlso SearchName.Contains(" & ") Then
            SearchName = SearchName.Replace("&", "And")
            WebName = WebName.Replace("&", "And")
            results = Sr.SearchSeries(SearchName, TvdbLanguage.UniversalLanguage)
            If results.Count = 0 AndAlso
                Not String.IsNullOrEmpty(WebName) AndAlso SearchName <> WebName Then
                results = Sr.SearchSeries(WebName, TvdbLanguage.UniversalLanguage)
                Strict = True
            End If
        End If

        If results.Count <> 0 Then
            Dim imdbid As String = String.Empty
            Try
                ' A path ending "/title/tt0123456/" becomes "tt0123456". If "/tt" is absent,
                ' IndexOf gives -1, Remove(0, 0) keeps the whole path, and only a trailing slash
                ' is trimmed.
                imdbid = ImdbPath.Remove(0, ImdbPath.IndexOf("/tt") + 1)
                imdbid = imdbid.TrimEnd("/"c)
            Catch ex As Exception
            End Try

            Dim id As Integer = 0
            For Each Result As TvdbSearchResult In results
                ' FirstAired.Year is an integer, converted to text here so it can be compared with
                ' the Year string.
                Dim Year_ As String = Result.FirstAired.Year
                If Strict Then
                    If Not FindUtils.Is0OrEmpty(Year) Then
                        ' A result is accepted when its IMDb id equals the one taken from
                        ' ImdbPath, or when its name matches WebName and its year equals Year. The
                        ' first accepted result wins.
                        If (String.IsNullOrEmpty(Result.ImdbId) OrElse Result.ImdbId <> imdbid) AndAlso
                            (Not FindUtils.AreTheSame(Result.SeriesName, WebName) OrElse Year_ <> Year) Then Continue For
                        id = Result.Id
                        Exit For
                    Else
                        ' Without a usable year, an IMDb id match or a name match with WebName is
                        ' enough.
                        If (String.IsNullOrEmpty(Result.ImdbId) OrElse Result.ImdbId <> imdbid) AndAlso
                            Not FindUtils.AreTheSame(Result.SeriesName, WebName) Then Continue For
                        id = Result.Id
                        Exit For
                    End If
                Else
                    If Not FindUtils.Is0OrEmpty(Year) Then
                        If (String.IsNullOrEmpty(Result.ImdbId) OrElse Result.ImdbId <> imdbid) AndAlso
                            (Not FindUtils.AreTheSame(Result.SeriesName, SearchName) OrElse Year_ <> Year) Then Continue For
                        id = Result.Id
                        Exit For
                    Else
                        ' Same rule as the strict branch, but the name is compared with
                        ' SearchName.
                        If (Not String.IsNullOrEmpty(Result.ImdbId) AndAlso Result.ImdbId = imdbid) OrElse
                            FindUtils.AreTheSame(Result.SeriesName, SearchName) Then
                            Year_ = Year
                            id = Result.Id
                            Exit For
                        End If
                    End If
                End If
            Next
            ' Stays 0 when no result was accepted, which GetTMDBSeriesInfo treats as not found.
            Return id
        End If

        Return 0
    End Function

    ''' <summary>
    ''' Appends to any existing GeneralGenre. With genres Action and Drama and an empty start, it
    ''' builds "Action/Drama/", sets Genre to "Action", and leaves GeneralGenre as "Action/Drama".
    ''' </summary>
    Private Sub SetGenres(genres As List(Of MovieGenre))
        For Each Genre_ As MovieGenre In genres
            GeneralGenre = GeneralGenre & Genre_.name & "/"
        Next
        ' With no genres and no slash already in GeneralGenre, IndexOf returns -1 and Genre is
        ' left as it is.
        If GeneralGenre.IndexOf("/") >= 0 Then Genre = GeneralGenre.Substring(0, GeneralGenre.IndexOf("/"))
        GeneralGenre = GeneralGenre.TrimEnd("/"c)
    End Sub

    ''' <summary>
    ''' Case-insensitive title comparison after folding "Æ" to "Ae", then retried ignoring spaces,
    ''' and then with "et" and "&amp;" treated as equal.
    ''' </summary>
    Private Function IsTheSame(Checked As String, Original As String) As Boolean

        Checked = Checked.Replace("Æ", "Ae")
        Original = Original.Replace("Æ", "Ae")

        ' "Alien: Resurrection" against "Alien - Resurrection" becomes "Alien Resurrection" and
        ' "Alien  Resurrection". These differ by a double space, so they match only at the
        ' space-free comparison below.
        If Checked.Contains(":") AndAlso Original.Contains("-") AndAlso Not Original.Contains(":") Then
            Checked = Checked.Replace(":", "")
            Original = Original.Replace("-", "")
        End If

        If Checked.ToLower = Original.ToLower Then
            Return True

        ElseIf Checked.ToLower.Replace(" ", "").Equals(Original.ToLower.Replace(" ", "")) Then
            Return True
        Else
            ' "é" is folded only in Checked, and only when Original has none, so two names that
            ' both contain it still compare directly.
            If Checked.Contains("é") AndAlso Not Original.ToLower.Contains("é") Then
                Checked = Checked.Replace("é", "e")
            End If

            ' "Tom et Jerry" against "Tom & Jerry" lowers to "tom & jerry" on both sides and
            ' returns True; the second test covers the reverse direction.
            If Checked.ToLower.Replace(" et ", " & ").Equals(Original.ToLower) Then
                Return True
            ElseIf Original.ToLower.Replace(" & ", " et ").Equals(Checked.ToLower) Then
                Return True
            Else
                Return False
            End If
        End If
    End Function

    ''' <summary>
    ''' Expands TV rating codes into full text; "TV-MA" and "TV-M" give the same text, and any other
    ''' value, including an empty one, gives an empty string.
    ''' </summary>
    Private Function GetParental(Parental As String) As String
        Select Case Parental
            Case "TV-Y" : Return "Rated TV-Y - Recommended For All Children"
            Case "TV-Y7" : Return "Rated TV-Y7 - Recommended For All Children 7 Years And Older"
            Case "TV-G" : Return "Rated TV-G - Recommended For Children & Adults Of All Ages"
            Case "TV-PG" : Return "Rated TV-PG - Recommended For Children & Adults Of All Ages, " & "Parental Guidance Recommended For Younger Children"
            Case "TV-14" : Return "Rated TV-14 - Recommended For People 14 Years And Over Only"
            Case "TV-MA", "TV-M" : Return "Rated TV-MA - Recommended For Adults Only"
            Case Else : Return String.Empty
        End Select
    End Function

End Class
