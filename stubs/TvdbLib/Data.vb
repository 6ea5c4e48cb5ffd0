' Stand-in for the data classes of the TvdbLib library (TheTVDB client), which no package registry
' serves. Written from TalriRen's calls (TheMovieDB.vb): only the members those calls read.

Namespace Data

    ''' <summary>
    ''' The language sent to TheTVDB: DefaultLanguage is English, UniversalLanguage asks a search for
    ''' series of every language.
    ''' </summary>
    Public Class TvdbLanguage
        Public Shared ReadOnly Property DefaultLanguage As New TvdbLanguage("English", "en")
        Public Shared ReadOnly Property UniversalLanguage As New TvdbLanguage("All languages", "all")

        Public Sub New(ByVal name As String, ByVal abbreviation As String)
            Me.Name = name
            Me.Abbreviation = abbreviation
        End Sub

        Public ReadOnly Property Name As String
        Public ReadOnly Property Abbreviation As String
    End Class

    ''' <summary>
    ''' One Series element of a name search.
    ''' </summary>
    Public Class TvdbSearchResult
        Public Property Id As Integer
        Public Property SeriesName As String
        Public Property ImdbId As String
        Public Property FirstAired As Date
    End Class

    ''' <summary>
    ''' A series record with its episodes, actors and fan-art banners (the lists stay empty when not
    ''' loaded). GenreString is TheTVDB's pipe-delimited text, Genre the same names as a list.
    ''' </summary>
    Public Class TvdbSeries
        Public Property Overview As String
        Public Property FirstAired As Date
        Public Property Genre As New List(Of String)
        Public Property GenreString As String
        Public Property Runtime As Double
        Public Property ContentRating As String
        Public Property Rating As Double
        Public Property PosterPath As String
        Public Property Episodes As New List(Of TvdbEpisode)
        Public Property FanartBanners As New List(Of Banner.TvdbFanartBanner)
        Public Property TvdbActors As New List(Of TvdbActor)
    End Class

    Public Class TvdbEpisode
        Public Property SeasonNumber As Integer
        Public Property EpisodeNumber As Integer
        Public Property EpisodeName As String
    End Class

    Public Class TvdbActor
        Public Property Name As String
        Public Property Role As String
        Public Property ActorImage As Banner.TvdbActorBanner
    End Class

    ''' <summary>
    ''' An image on TheTVDB; BannerPath is relative to the site's banners folder.
    ''' </summary>
    Public Class TvdbBanner
        Public Property BannerPath As String
    End Class

End Namespace

Namespace Data.Banner

    Public Class TvdbFanartBanner
        Inherits TvdbBanner
    End Class

    Public Class TvdbActorBanner
        Inherits TvdbBanner
    End Class

End Namespace

Namespace Cache

    ''' <summary>
    ''' TalriRen imports TvdbLib.Cache but uses nothing from it; this stand-in keeps no cache, and
    ''' this type only makes the namespace exist.
    ''' </summary>
    Friend NotInheritable Class NoCache
    End Class

End Namespace
