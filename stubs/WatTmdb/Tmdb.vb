' Stand-in for the WatTmdb library (a TMDb v3 web API client), which no package registry serves.
' Written from TalriRen's calls (FindUtils.Api, TheMovieDB.vb): only the members those calls use.

Namespace V3

    ''' <summary>
    ''' A client of the TMDb v3 web API. Each call is one HTTP GET under http://api.themoviedb.org/3/
    ''' (through the default system proxy) with the api_key and the call's query; the JSON answer is
    ''' read into the result class. Any failure (network, HTTP status, JSON) gives Nothing.
    ''' </summary>
    Public Class Tmdb
        Private Const BaseUrl As String = "http://api.themoviedb.org/3/"
        Private Shared ReadOnly JsonSettings As New JsonSerializerSettings With {.NullValueHandling = NullValueHandling.Ignore}
        Private ReadOnly _apiKey As String
        Private ReadOnly _language As String

        ''' <summary>
        ''' The language (for example "en") is sent with every call that does not name its own.
        ''' </summary>
        Public Sub New(ByVal apiKey As String, ByVal language As String)
            _apiKey = apiKey
            _language = language
        End Sub

        ''' <summary>
        ''' search/movie. Without a language the client's is used; a year of 0 or less is not sent.
        ''' </summary>
        Public Function SearchMovie(ByVal query As String, ByVal page As Integer, Optional ByVal language As String = Nothing, Optional ByVal includeAdult As Boolean = False, Optional ByVal year As Integer = 0) As TmdbMovieSearch
            Dim q As String = "query=" & Uri.EscapeDataString(If(query, String.Empty)) & "&page=" & page & "&include_adult=" & If(includeAdult, "true", "false")
            If year > 0 Then q &= "&year=" & year
            Return GetJson(Of TmdbMovieSearch)("search/movie", q, If(language, _language))
        End Function

        Public Function GetMovieInfo(ByVal id As Integer) As TmdbMovie
            Return GetJson(Of TmdbMovie)("movie/" & id, "", _language)
        End Function

        ''' <summary>
        ''' An empty country asks for the titles of every country.
        ''' </summary>
        Public Function GetMovieAlternateTitles(ByVal id As Integer, ByVal country As String) As TmdbMovieAlternateTitles
            Return GetJson(Of TmdbMovieAlternateTitles)("movie/" & id & "/alternative_titles", If(String.IsNullOrEmpty(country), "", "country=" & country), Nothing)
        End Function

        ''' <summary>
        ''' The language is the list of image languages to include, for example "null,en" for images
        ''' with no language and English ones.
        ''' </summary>
        Public Function GetMovieImages(ByVal id As Integer, ByVal language As String) As TmdbMovieImages
            Return GetJson(Of TmdbMovieImages)("movie/" & id & "/images", If(String.IsNullOrEmpty(language), "", "include_image_language=" & language), Nothing)
        End Function

        Public Function GetMovieCast(ByVal id As Integer) As TmdbMovieCast
            Return GetJson(Of TmdbMovieCast)("movie/" & id & "/credits", "", Nothing)
        End Function

        Public Function GetPersonInfo(ByVal id As Integer) As TmdbPerson
            Return GetJson(Of TmdbPerson)("person/" & id, "", _language)
        End Function

        Public Function GetPersonCredits(ByVal id As Integer) As TmdbPersonCredits
            Return GetJson(Of TmdbPersonCredits)("person/" & id & "/movie_credits", "", _language)
        End Function

        Public Function GetSimilarMovies(ByVal id As Integer, ByVal page As Integer) As TmdbSimilarMovies
            Return GetJson(Of TmdbSimilarMovies)("movie/" & id & "/similar", "page=" & page, _language)
        End Function

        ''' <summary>
        ''' An empty language asks for the trailers of every language.
        ''' </summary>
        Public Function GetMovieTrailers(ByVal id As Integer, ByVal language As String) As TmdbMovieTrailers
            Return GetJson(Of TmdbMovieTrailers)("movie/" & id & "/trailers", "", language)
        End Function

        Public Function GetMovieReleases(ByVal id As Integer) As TmdbMovieReleases
            Return GetJson(Of TmdbMovieReleases)("movie/" & id & "/releases", "", Nothing)
        End Function

        ''' <summary>
        ''' GETs BaseUrl + path + "?api_key=…[&amp;language=…][&amp;query]" and reads the answer as T.
        ''' </summary>
        Private Function GetJson(Of T)(ByVal path As String, ByVal query As String, ByVal language As String) As T
            Try
                Dim url As String = BaseUrl & path & "?api_key=" & Uri.EscapeDataString(_apiKey)
                If Not String.IsNullOrEmpty(language) Then url &= "&language=" & Uri.EscapeDataString(language)
                If Not String.IsNullOrEmpty(query) Then url &= "&" & query
                Using client As New WebClient With {.Encoding = System.Text.Encoding.UTF8}
                    client.Headers(HttpRequestHeader.Accept) = "application/json"
                    Return JsonConvert.DeserializeObject(Of T)(client.DownloadString(url), JsonSettings)
                End Using
            Catch ex As Exception
                Return Nothing
            End Try
        End Function
    End Class

#Region "Results"

    Public Class TmdbMovieSearch
        Public Property results As New List(Of MovieResult)
    End Class

    Public Class MovieResult
        Public Property id As Integer
        Public Property title As String
        Public Property original_title As String
        Public Property release_date As String
        Public Property poster_path As String
        Public Property vote_average As Double
    End Class

    Public Class TmdbMovie
        Public Property genres As New List(Of MovieGenre)
        Public Property overview As String
        Public Property runtime As Integer
        Public Property revenue As Long
    End Class

    Public Class MovieGenre
        Public Property name As String
    End Class

    Public Class TmdbMovieAlternateTitles
        Public Property titles As New List(Of AlternateTitle)
    End Class

    Public Class AlternateTitle
        Public Property title As String
    End Class

    Public Class TmdbMovieImages
        Public Property backdrops As New List(Of Backdrop)
    End Class

    Public Class Backdrop
        Public Property file_path As String
    End Class

    Public Class TmdbMovieCast
        Public Property cast As New List(Of Cast)
        Public Property crew As New List(Of Crew)
    End Class

    Public Class Cast
        Public Property id As Integer
        Public Property name As String
        Public Property character As String
        Public Property profile_path As String
    End Class

    Public Class Crew
        Public Property id As Integer
        Public Property name As String
        Public Property job As String
    End Class

    Public Class TmdbPerson
        Public Property biography As String
        Public Property profile_path As String
    End Class

    Public Class TmdbPersonCredits
        Public Property crew As New List(Of CrewCredit)
    End Class

    Public Class CrewCredit
        Public Property job As String
        Public Property poster_path As String
        Public Property title As String
    End Class

    Public Class TmdbSimilarMovies
        Public Property results As New List(Of SimilarMovie)
    End Class

    Public Class SimilarMovie
        Public Property poster_path As String
        Public Property title As String
    End Class

    Public Class TmdbMovieTrailers
        Public Property youtube As New List(Of Youtube)
    End Class

    Public Class Youtube
        Public Property source As String
    End Class

    Public Class TmdbMovieReleases
        Public Property countries As New List(Of ReleaseCountry)
    End Class

    Public Class ReleaseCountry
        Public Property certification As String
    End Class

#End Region

End Namespace
