' Holds what is known about one film or series and merges partial results from several sources
' into it. Every string and list property replaces Nothing with an empty value on read, so the
' merge code can compare against String.Empty and call Count without null checks. UpdateFilm takes
' a temporary Film built for one EnumSource and fills only the empty fields of this instance, so
' earlier merges take priority. It also files each source's poster, plot, photo strip and director
' under that source and sets Found flags on the shared FindUtils singleton. From construction
' until Dispose, AddToCast listens to the AddToActors event and collects actor names and links
' into AllCast.
Option Explicit On

Imports System.Collections.Generic


''' <summary>
''' Implements IDisposable so that Dispose can remove the AddToActors handler added in the
''' constructor; without that call the handler stays attached and keeps adding actors to this
''' instance.
''' </summary>
Public Class Film : Implements IDisposable

#Region "Structs"

    ''' <summary>
    ''' Snapshot of the identifying fields, built by GetSearchCriteria from the null-safe getters,
    ''' so its strings are empty rather than Nothing when that property builds it.
    ''' </summary>
    Public Structure FilmSearchCriteria
        Public FilmName As String
        Public SearchName As String
        Public WebName As String
        ''' <summary>
        ''' ArrayList is a reference type, so the snapshot shares the film's own alternative-name
        ''' list rather than a copy.
        ''' </summary>
        Public AlternativeName As ArrayList
        Public Year As String
        Public ImdbPath As String
        ''' <summary>
        ''' Filled from ImdbTitle, not from a field of the same name.
        ''' </summary>
        Public TitleLink As String
        ''' <summary>
        ''' Filled from FilmPath.
        ''' </summary>
        Public FilePath As String
        Public Director As String
        Public DirectorLink As String
        Public TheMovieDbLink As String
        Public IsSeries As Boolean
    End Structure


#End Region


#Region "Vars"

    ''' <summary>
    ''' Backing fields stay Nothing until first read; each getter then stores String.Empty or a new
    ''' ArrayList here, so reading a property can change its field.
    ''' </summary>
    Private _filmName As String
    Private _filmPath As String
    Private _filmPath2 As String
    Private _filmSubs As String
    Private _filmSubs2 As String
    Private _pic As String
    Private _genre As String
    Private _generalGenre As String
    Private _gold As String
    Private _plot As String
    Private _plotSummary As String
    Private _episodes As String
    ''' <summary>
    ''' List fields are created lazily by their getters; UpdateFilm sometimes replaces them by
    ''' reference with another Film's list and sometimes with a Clone.
    ''' </summary>
    Private _photoStrip As ArrayList
    Private _recomended As ArrayList
    Private _recomendedTxt As ArrayList
    Private _directorKnown As ArrayList
    Private _directorKnownTxt As ArrayList
    Private _directorBio As String
    Private _directorPic As String
    Private _directorLink As String
    Private _actors As ArrayList
    Private _actorsLinks As ArrayList
    Private _userRating As String
    Private _amazonPath As String
    Private _trailerLink As String
    Private _cast As String
    Private _time As String
    Private _director As String
    Private _country As String
    Private _quotes As String
    Private _critics As String
    Private _boxOffice As String
    Private _users As String
    Private _comments As String
    Private _parental As String
    Private _castResults As ArrayList
    Private _trackList As String
    Private _year As String
    Private _imdbPath As String
    Private _imdbTitle As String
    Private _soundTrackUrl As String
    Private _trailerSearchUrl As String
    Private _theMovieDbLink As String
    ''' <summary>
    ''' Boolean fields default to False; UpdateFilm only ever moves them from False to True.
    ''' </summary>
    Private _isSeries As Boolean
    Private _isTvMovie As Boolean
    Private _seriesFiles As String
    Private _seriesSubs As String
    Private _ignoreLink As String
    Private _searchImdbRecommended As Boolean
    Private _isRated As Boolean
    Private _totalRatings As String
    Private _webName As String
    Private _alternativeName As ArrayList
    Private _searchName As String
    ''' <summary>
    ''' The per-source dictionaries are filled with Dictionary.Add, so each EnumSource can appear at
    ''' most once in each; merging a second result for the same source into the same film makes Add
    ''' throw.
    ''' </summary>
    Private _FilmPosters As New Dictionary(Of EnumSource, String)
    ''' <summary>
    ''' Each value is a five-item list built in UpdateFilm: cleaned director name, picture,
    ''' biography, known-for list, known-for text list.
    ''' </summary>
    Private _FilmDirectors As New Dictionary(Of EnumSource, ArrayList)
    Private _PhotoStrips As New Dictionary(Of EnumSource, ArrayList)
    Private _Plots As New Dictionary(Of EnumSource, String)
    ''' <summary>
    ''' Keyed by the actor name as it was first added (after the quote replacement in AddToCast);
    ''' each value is a list of distinct links seen for that actor.
    ''' </summary>
    Private _AllCast As New Dictionary(Of String, ArrayList)
    Private _findUtils As FindUtils
    ''' <summary>
    ''' Set by Dispose(Boolean) so the teardown body runs only once.
    ''' </summary>
    Private disposedValue As Boolean

#End Region


#Region "Contructors"

    Public Sub New()
        ' Defaults to True; UpdateFilm copies the other film's value only while this is False, so
        ' the default is kept through merges.
        SearchImdbRecommended = True
        ' Resolves FindUtils through the property below, which returns the singleton, so every
        ' live Film subscribes to the same event; Dispose removes this handler through the same
        ' property.
        AddHandler FindUtils.AddToActors, AddressOf AddToCast
    End Sub

#End Region

#Region "Declarations"

    Public Property FilmName As String
        Get
            ' The getter pattern used throughout: assigning Nothing is allowed and the next read
            ' returns String.Empty. FilmName itself is never touched by UpdateFilm.
            If _filmName Is Nothing Then _filmName = String.Empty
            Return _filmName
        End Get
        Set(ByVal value As String)
            _filmName = value
        End Set
    End Property
    Public Property FilmPath As String
        Get
            If _filmPath Is Nothing Then _filmPath = String.Empty
            Return _filmPath
        End Get
        Set(ByVal value As String)
            _filmPath = value
        End Set
    End Property
    Public Property FilmPath2 As String
        Get
            If _filmPath2 Is Nothing Then _filmPath2 = String.Empty
            Return _filmPath2
        End Get
        Set(ByVal value As String)
            _filmPath2 = value
        End Set
    End Property
    Public Property FilmSubs As String
        Get
            If _filmSubs Is Nothing Then _filmSubs = String.Empty
            Return _filmSubs
        End Get
        Set(ByVal value As String)
            _filmSubs = value
        End Set
    End Property
    Public Property FilmSubs2 As String
        Get
            If _filmSubs2 Is Nothing Then _filmSubs2 = String.Empty
            Return _filmSubs2
        End Get
        Set(ByVal value As String)
            _filmSubs2 = value
        End Set
    End Property
    Public Property Pic As String
        Get
            If _pic Is Nothing Then _pic = String.Empty
            Return _pic
        End Get
        Set(ByVal value As String)
            _pic = value
        End Set
    End Property
    Public Property Genre As String
        Get
            If _genre Is Nothing Then _genre = String.Empty
            Return _genre
        End Get
        Set(ByVal value As String)
            _genre = value
        End Set
    End Property
    Public Property GeneralGenre As String
        Get
            If _generalGenre Is Nothing Then _generalGenre = String.Empty
            Return _generalGenre
        End Get
        Set(ByVal value As String)
            _generalGenre = value
        End Set
    End Property
    Public Property Gold As String
        Get
            If _gold Is Nothing Then _gold = String.Empty
            Return _gold
        End Get
        Set(ByVal value As String)
            _gold = value
        End Set
    End Property
    Public Property Plot As String
        Get
            If _plot Is Nothing Then _plot = String.Empty
            Return _plot
        End Get
        Set(ByVal value As String)
            _plot = value
        End Set
    End Property
    Public Property PlotSummary As String
        Get
            If _plotSummary Is Nothing Then _plotSummary = String.Empty
            Return _plotSummary
        End Get
        Set(ByVal value As String)
            _plotSummary = value
        End Set
    End Property
    ''' <summary>
    ''' Replaced wholesale in UpdateFilm when another source offers a longer list, together with
    ''' RecomendedTxt, so the two lists always come from the same source.
    ''' </summary>
    Public Property Recomended As ArrayList
        Get
            If _recomended Is Nothing Then _recomended = New ArrayList
            Return _recomended
        End Get
        Set(ByVal value As ArrayList)
            _recomended = value
        End Set
    End Property
    Public Property PhotoStrip As ArrayList
        Get
            If _photoStrip Is Nothing Then _photoStrip = New ArrayList
            Return _photoStrip
        End Get
        Set(ByVal value As ArrayList)
            _photoStrip = value
        End Set
    End Property
    Public Property RecomendedTxt As ArrayList
        Get
            If _recomendedTxt Is Nothing Then _recomendedTxt = New ArrayList
            Return _recomendedTxt
        End Get
        Set(ByVal value As ArrayList)
            _recomendedTxt = value
        End Set
    End Property
    Public Property UserRating As String
        Get
            If _userRating Is Nothing Then _userRating = String.Empty
            Return _userRating
        End Get
        Set(ByVal value As String)
            _userRating = value
        End Set
    End Property
    Public Property TrailerLink As String
        Get
            If _trailerLink Is Nothing Then _trailerLink = String.Empty
            Return _trailerLink
        End Get
        Set(ByVal value As String)
            _trailerLink = value
        End Set
    End Property
    Public Property AmazonPath As String
        Get
            If _amazonPath Is Nothing Then _amazonPath = String.Empty
            Return _amazonPath
        End Get
        Set(ByVal value As String)
            _amazonPath = value
        End Set
    End Property
    Public Property Cast As String
        Get
            If _cast Is Nothing Then _cast = String.Empty
            Return _cast
        End Get
        Set(ByVal value As String)
            _cast = value
        End Set
    End Property
    Public Property Time As String
        Get
            If _time Is Nothing Then _time = String.Empty
            Return _time
        End Get
        Set(ByVal value As String)
            _time = value
        End Set
    End Property
    Public Property Director As String
        Get
            If _director Is Nothing Then _director = String.Empty
            Return _director
        End Get
        Set(ByVal value As String)
            _director = value
        End Set
    End Property
    Public Property Country As String
        Get
            If _country Is Nothing Then _country = String.Empty
            Return _country
        End Get
        Set(ByVal value As String)
            _country = value
        End Set
    End Property
    Public Property Critics As String
        Get
            If _critics Is Nothing Then _critics = String.Empty
            Return _critics
        End Get
        Set(ByVal value As String)
            _critics = value
        End Set
    End Property
    Public Property BoxOffice As String
        Get
            If _boxOffice Is Nothing Then _boxOffice = String.Empty
            Return _boxOffice
        End Get
        Set(ByVal value As String)
            _boxOffice = value
        End Set
    End Property
    Public Property Users As String
        Get
            If _users Is Nothing Then _users = String.Empty
            Return _users
        End Get
        Set(ByVal value As String)
            _users = value
        End Set
    End Property
    Public Property Comments As String
        Get
            If _comments Is Nothing Then _comments = String.Empty
            Return _comments
        End Get
        Set(ByVal value As String)
            _comments = value
        End Set
    End Property
    Public Property Parental As String
        Get
            If _parental Is Nothing Then _parental = String.Empty
            Return _parental
        End Get
        Set(ByVal value As String)
            _parental = value
        End Set
    End Property
    ''' <summary>
    ''' Taken from the first merged source that has any entries; the list is shared by reference,
    ''' not cloned.
    ''' </summary>
    Public Property CastResults As ArrayList
        Get
            If _castResults Is Nothing Then _castResults = New ArrayList
            Return _castResults
        End Get
        Set(ByVal value As ArrayList)
            _castResults = value
        End Set
    End Property
    Public Property TrackList As String
        Get
            If _trackList Is Nothing Then _trackList = String.Empty
            Return _trackList
        End Get
        Set(ByVal value As String)
            _trackList = value
        End Set
    End Property
    Public Property Year As String
        Get
            If _year Is Nothing Then _year = String.Empty
            Return _year
        End Get
        Set(ByVal value As String)
            _year = value
        End Set
    End Property
    Public Property ImdbPath As String
        Get
            If _imdbPath Is Nothing Then _imdbPath = String.Empty
            Return _imdbPath
        End Get
        Set(ByVal value As String)
            _imdbPath = value
        End Set
    End Property
    Public Property ImdbTitle As String
        Get
            If _imdbTitle Is Nothing Then _imdbTitle = String.Empty
            Return _imdbTitle
        End Get
        Set(ByVal value As String)
            _imdbTitle = value
        End Set
    End Property
    Public Property TrailerSearchUrl As String
        Get
            If _trailerSearchUrl Is Nothing Then _trailerSearchUrl = String.Empty
            Return _trailerSearchUrl
        End Get
        Set(ByVal value As String)
            _trailerSearchUrl = value
        End Set
    End Property
    Public Property SoundTrackUrl As String
        Get
            If _soundTrackUrl Is Nothing Then _soundTrackUrl = String.Empty
            Return _soundTrackUrl
        End Get
        Set(ByVal value As String)
            _soundTrackUrl = value
        End Set
    End Property
    Public Property WebName As String
        Get
            If _webName Is Nothing Then _webName = String.Empty
            Return _webName
        End Get
        Set(ByVal value As String)
            _webName = value
        End Set
    End Property
    Public Property Quotes As String
        Get
            If _quotes Is Nothing Then _quotes = String.Empty
            Return _quotes
        End Get
        Set(ByVal value As String)
            _quotes = value
        End Set
    End Property
    Public Property DirectorKnown As ArrayList
        Get
            If _directorKnown Is Nothing Then _directorKnown = New ArrayList
            Return _directorKnown
        End Get
        Set(ByVal value As ArrayList)
            _directorKnown = value
        End Set
    End Property
    Public Property DirectorKnownTxt As ArrayList
        Get
            If _directorKnownTxt Is Nothing Then _directorKnownTxt = New ArrayList
            Return _directorKnownTxt
        End Get
        Set(ByVal value As ArrayList)
            _directorKnownTxt = value
        End Set
    End Property
    Public Property DirectorPic As String
        Get
            If _directorPic Is Nothing Then _directorPic = String.Empty
            Return _directorPic
        End Get
        Set(ByVal value As String)
            _directorPic = value
        End Set
    End Property
    Public Property DirectorBio As String
        Get
            If _directorBio Is Nothing Then _directorBio = String.Empty
            Return _directorBio
        End Get
        Set(ByVal value As String)
            _directorBio = value
        End Set
    End Property
    Public Property DirectorLink As String
        Get
            If _directorLink Is Nothing Then _directorLink = String.Empty
            Return _directorLink
        End Get
        Set(ByVal value As String)
            _directorLink = value
        End Set
    End Property
    Public Property Actors As ArrayList
        Get
            If _actors Is Nothing Then _actors = New ArrayList
            Return _actors
        End Get
        Set(ByVal value As ArrayList)
            _actors = value
        End Set
    End Property
    Public Property ActorsLinks As ArrayList
        Get
            If _actorsLinks Is Nothing Then _actorsLinks = New ArrayList
            Return _actorsLinks
        End Get
        Set(ByVal value As ArrayList)
            _actorsLinks = value
        End Set
    End Property
    Public Property TheMovieDbLink As String
        Get
            If _theMovieDbLink Is Nothing Then _theMovieDbLink = String.Empty
            Return _theMovieDbLink
        End Get
        Set(ByVal value As String)
            _theMovieDbLink = value
        End Set
    End Property
    ''' <summary>
    ''' Plain flag with no lazy default; UpdateFilm ORs it with each merged source's value.
    ''' </summary>
    Public Property IsSeries As Boolean
        Get
            Return _isSeries
        End Get
        Set(ByVal value As Boolean)
            _isSeries = value
        End Set
    End Property
    Public Property IsTvMovie As Boolean
        Get
            Return _isTvMovie
        End Get
        Set(ByVal value As Boolean)
            _isTvMovie = value
        End Set
    End Property
    Public Property Episodes As String
        Get
            If _episodes Is Nothing Then _episodes = String.Empty
            Return _episodes
        End Get
        Set(ByVal value As String)
            _episodes = value
        End Set
    End Property
    Public Property SeriesFiles As String
        Get
            If _seriesFiles Is Nothing Then _seriesFiles = String.Empty
            Return _seriesFiles
        End Get
        Set(ByVal value As String)
            _seriesFiles = value
        End Set
    End Property
    Public Property SeriesSubs As String
        Get
            If _seriesSubs Is Nothing Then _seriesSubs = String.Empty
            Return _seriesSubs
        End Get
        Set(ByVal value As String)
            _seriesSubs = value
        End Set
    End Property
    Public Property AlternativeName As ArrayList
        Get
            If _alternativeName Is Nothing Then _alternativeName = New ArrayList
            Return _alternativeName
        End Get
        Set(ByVal value As ArrayList)
            _alternativeName = value
        End Set
    End Property
    Public Property IgnoreLink As String
        Get
            If _ignoreLink Is Nothing Then _ignoreLink = String.Empty
            Return _ignoreLink
        End Get
        Set(ByVal value As String)
            _ignoreLink = value
        End Set
    End Property
    Public Property SearchImdbRecommended As Boolean
        Get
            Return _searchImdbRecommended
        End Get
        Set(ByVal value As Boolean)
            _searchImdbRecommended = value
        End Set
    End Property
    Public Property IsRated As Boolean
        Get
            Return _isRated
        End Get
        Set(ByVal value As Boolean)
            _isRated = value
        End Set
    End Property
    Public Property TotalRatings As String
        Get
            If _totalRatings Is Nothing Then _totalRatings = String.Empty
            Return _totalRatings
        End Get
        Set(ByVal value As String)
            _totalRatings = value
        End Set
    End Property
    Public Property SearchName As String
        Get
            If _searchName Is Nothing Then _searchName = String.Empty
            Return _searchName
        End Get
        Set(ByVal value As String)
            _searchName = value
        End Set
    End Property
    ''' <summary>
    ''' Not backed by _findUtils; each read returns the singleton from GetSingleton.
    ''' </summary>
    Public ReadOnly Property FindUtils As FindUtils
        Get
            Return Global.TalriRen.FindUtils.GetSingleton()
        End Get
    End Property

    ''' <summary>
    ''' Builds a new structure on every read; because it goes through the getters, reading it also
    ''' initialises any of the listed fields that were still Nothing.
    ''' </summary>
    Public ReadOnly Property GetSearchCriteria As FilmSearchCriteria
        Get
            Return New FilmSearchCriteria With {
                .FilmName = FilmName,
                .SearchName = SearchName,
                .WebName = WebName,
                .AlternativeName = AlternativeName,
                .Year = Year,
                .ImdbPath = ImdbPath,
                .TitleLink = ImdbTitle,
                .FilePath = FilmPath,
                .Director = Director,
                .DirectorLink = DirectorLink,
                .TheMovieDbLink = TheMovieDbLink,
                .IsSeries = IsSeries}
        End Get
    End Property
    ''' <summary>
    ''' UpdateFilm adds straight to the backing dictionary, so a dictionary assigned here must not
    ''' be Nothing when UpdateFilm runs.
    ''' </summary>
    Public Property FilmPosters As Dictionary(Of EnumSource, String)
        Get
            Return _FilmPosters
        End Get
        Set(value As Dictionary(Of EnumSource, String))
            _FilmPosters = value
        End Set
    End Property
    Public Property PhotoStrips As Dictionary(Of EnumSource, ArrayList)
        Get
            Return _PhotoStrips
        End Get
        Set(value As Dictionary(Of EnumSource, ArrayList))
            _PhotoStrips = value
        End Set
    End Property
    Public Property FilmDirectors As Dictionary(Of EnumSource, ArrayList)
        Get
            Return _FilmDirectors
        End Get
        Set(value As Dictionary(Of EnumSource, ArrayList))
            _FilmDirectors = value
        End Set
    End Property
    Public Property Plots As Dictionary(Of EnumSource, String)
        Get
            Return _Plots
        End Get
        Set(value As Dictionary(Of EnumSource, String))
            _Plots = value
        End Set
    End Property
    ''' <summary>
    ''' Filled by AddToCast from the AddToActors event rather than by UpdateFilm.
    ''' </summary>
    Public Property AllCast As Dictionary(Of String, ArrayList)
        Get
            Return _AllCast
        End Get
        Set(value As Dictionary(Of String, ArrayList))
            _AllCast = value
        End Set
    End Property
#End Region

    ''' <summary>
    ''' Merges one source's result into this film. For most fields the first non-empty value wins,
    ''' so the order of calls sets priority. Actors and Cast take the latest source that has actors,
    ''' Recomended takes any longer list, and a DirectorInfo source always replaces the known-for
    ''' lists. Per-source data goes into the dictionaries, and FindUtils Found flags are set as
    ''' fields are filled.
    ''' </summary>
    Public Sub UpdateFilm(source As EnumSource, ByVal tmpFilm As Film)


        ' Fill-if-empty: once a source supplies a path, later sources cannot override it.
        If FilmPath = String.Empty Then FilmPath = tmpFilm.FilmPath
        If FilmPath2 = String.Empty Then FilmPath2 = tmpFilm.FilmPath2
        If FilmSubs = String.Empty Then FilmSubs = tmpFilm.FilmSubs
        If FilmSubs2 = String.Empty Then FilmSubs2 = tmpFilm.FilmSubs2

        ' The poster is recorded per source before Pic is merged, so FilmPosters keeps every
        ' source's non-empty poster even though Pic keeps only the first.
        If Not tmpFilm.Pic = String.Empty Then _FilmPosters.Add(source, tmpFilm.Pic)

        If Pic = String.Empty Then Pic = tmpFilm.Pic
        If Genre = String.Empty Then Genre = tmpFilm.Genre

        If GeneralGenre = String.Empty Then GeneralGenre = tmpFilm.GeneralGenre

        If Gold = String.Empty Then Gold = tmpFilm.Gold
        If Plot = String.Empty Then Plot = tmpFilm.Plot
        ' Plots keeps every source's non-empty plot, while Plot keeps the first non-empty one.
        If Not String.IsNullOrEmpty(tmpFilm.Plot) Then
            _Plots.Add(source, tmpFilm.Plot)
        End If
        If PlotSummary = String.Empty Then PlotSummary = tmpFilm.PlotSummary
        If Me.Episodes = String.Empty Then Me.Episodes = tmpFilm.Episodes

        'Specific
        If tmpFilm.PhotoStrip.Count >= 1 Then
            ' Clone gives the dictionary its own ArrayList, so later changes to the temporary
            ' film's list do not alter the stored strip (the elements themselves are shared).
            _PhotoStrips.Add(source, CType(tmpFilm.PhotoStrip.Clone, ArrayList))
            ' Only a strip of exactly four items sets FoundPhotoStrip; a strip of three or five is
            ' stored but does not set the flag.
            If tmpFilm.PhotoStrip.Count = 4 Then FindUtils.FoundPhotoStrip = True
        End If
        ' Example: this film has 3 recommendations and the source has 5, so both lists are
        ' replaced by copies and FoundRecommended is set; a source with 6 would also replace them
        ' but would not set the flag, because only a count of exactly 5 does.
        If tmpFilm.Recomended.Count > Recomended.Count Then
            Recomended = CType(tmpFilm.Recomended.Clone, ArrayList)
            RecomendedTxt = CType(tmpFilm.RecomendedTxt.Clone, ArrayList)
            If tmpFilm.Recomended.Count = 5 Then FindUtils.FoundRecommended = True
        End If
        ' Fallback when the text list is still empty after the step above; this assignment shares
        ' the source's list instead of cloning it.
        If RecomendedTxt.Count = 0 Then RecomendedTxt = tmpFilm.RecomendedTxt
        If Not String.IsNullOrEmpty(tmpFilm.Director) Then
            ' Example of the name cleanup: "O#39Brien;" becomes "O'Brien". The two known-for lists
            ' are stored by reference, not cloned.
            Dim fd As New ArrayList
            fd.Add(tmpFilm.Director.Replace(";", "").Replace("#39", "'"))
            fd.Add(tmpFilm.DirectorPic)
            fd.Add(tmpFilm.DirectorBio)
            fd.Add(tmpFilm.DirectorKnown)
            fd.Add(tmpFilm.DirectorKnownTxt)
            _FilmDirectors.Add(source, fd)
        End If
        ' Only the DirectorInfo source fills the director's picture, biography and name here, and
        ' its known-for lists overwrite any earlier ones even when they are already set.
        If source = EnumSource.DirectorInfo Then
            If DirectorPic = String.Empty Then DirectorPic = tmpFilm.DirectorPic
            If DirectorBio = String.Empty Then DirectorBio = tmpFilm.DirectorBio
            If Director = String.Empty Then Director = tmpFilm.Director
            DirectorKnown = CType(tmpFilm.DirectorKnown.Clone, ArrayList)
            DirectorKnownTxt = CType(tmpFilm.DirectorKnownTxt.Clone, ArrayList)
        End If

        If DirectorLink = String.Empty Then DirectorLink = tmpFilm.DirectorLink
        ' Unlike most fields, Actors is overwritten by every source that has actors, and Cast is
        ' taken from the same source so the two stay consistent.
        If tmpFilm.Actors.Count > 0 Then
            Actors = tmpFilm.Actors
            Cast = tmpFilm.Cast
        End If
        If ActorsLinks.Count = 0 Then
            ActorsLinks = tmpFilm.ActorsLinks
        End If
        ' FoundUserRating is set whenever this film's rating was empty before the call, whether or
        ' not the source supplied one; the same pattern applies to Critics, Users, Comments and
        ' Parental below.
        If UserRating = String.Empty Then
            UserRating = tmpFilm.UserRating
            FindUtils.FoundUserRating = True
        End If
        If AmazonPath = String.Empty Then AmazonPath = tmpFilm.AmazonPath
        If TrailerLink = String.Empty Then TrailerLink = tmpFilm.TrailerLink
        ' Runtime "0" and empty are both treated as missing. Example: with Time empty, a source
        ' value of "0" leaves it empty and sets no flag, while "120" is taken and sets
        ' FoundRuntime.
        If Time = String.Empty AndAlso Not tmpFilm.Time = "0" AndAlso Not String.IsNullOrEmpty(tmpFilm.Time) Then
            Time = tmpFilm.Time
            FindUtils.FoundRuntime = True
        End If
        If Director = String.Empty Then Director = tmpFilm.Director
        If Country = String.Empty Then Country = tmpFilm.Country
        If Quotes = String.Empty Then Quotes = tmpFilm.Quotes
        If Critics = String.Empty Then
            Critics = tmpFilm.Critics
            FindUtils.FoundCritics = True
        End If
        ' A box office of "0" is never copied in, so a later source can still supply a real
        ' figure.
        If BoxOffice = String.Empty AndAlso Not tmpFilm.BoxOffice = "0" Then BoxOffice = tmpFilm.BoxOffice
        If Users = String.Empty Then
            Users = tmpFilm.Users
            FindUtils.FoundUsers = True
        End If
        If Comments = String.Empty Then
            Comments = tmpFilm.Comments
            FindUtils.FoundUserComment = True
        End If

        If Parental = String.Empty Then
            Parental = tmpFilm.Parental
            FindUtils.FoundParentalRating = True
        End If

        If CastResults.Count = 0 Then CastResults = tmpFilm.CastResults
        If TrackList = String.Empty Then TrackList = tmpFilm.TrackList
        ' A stored year of "0" counts as missing. Example: Year "0" and a source year "1999" gives
        ' "1999"; a source year that is empty would replace "0" with an empty string.
        If Year = String.Empty OrElse Year = "0" Then Year = tmpFilm.Year
        If ImdbPath = String.Empty Then ImdbPath = tmpFilm.ImdbPath
        If ImdbTitle = String.Empty Then ImdbTitle = tmpFilm.ImdbTitle
        If SoundTrackUrl = String.Empty Then SoundTrackUrl = tmpFilm.SoundTrackUrl
        If TrailerSearchUrl = String.Empty Then TrailerSearchUrl = tmpFilm.TrailerSearchUrl
        If TheMovieDbLink = String.Empty Then TheMovieDbLink = tmpFilm.TheMovieDbLink
        ' The Boolean merges act as a logical OR: once any source reports True, later sources
        ' cannot set it back to False.
        If IsSeries = False Then IsSeries = tmpFilm.IsSeries
        If IsTvMovie = False Then IsTvMovie = tmpFilm.IsTvMovie
        If SeriesFiles = String.Empty Then SeriesFiles = tmpFilm.SeriesFiles
        If SeriesSubs = String.Empty Then SeriesSubs = tmpFilm.SeriesSubs
        If IgnoreLink = String.Empty Then IgnoreLink = tmpFilm.IgnoreLink
        If SearchImdbRecommended = False Then SearchImdbRecommended = tmpFilm.SearchImdbRecommended
        If IsRated = False Then IsRated = tmpFilm.IsRated
        If TotalRatings = String.Empty Then TotalRatings = tmpFilm.TotalRatings
        ' SearchName and WebName are filled here first, so the comparison below only finds a
        ' difference when this film already had a non-empty SearchName of its own.
        If SearchName = String.Empty Then SearchName = tmpFilm.SearchName
        If WebName = String.Empty Then WebName = tmpFilm.WebName

        ' Name reconciliation. An IMDB result's search name replaces this film's, and the old name
        ' is kept either as WebName or in AlternativeName. Other sources' names become WebName if
        ' it is empty, otherwise a new alternative. Example: SearchName "Amelie", WebName empty,
        ' IMDB gives "Amélie", so WebName becomes "Amelie" and SearchName becomes "Amélie".
        If Not SearchName = tmpFilm.SearchName Then
            If source = EnumSource.IMDB Then
                ' When WebName already holds a different name, the old SearchName is moved into
                ' AlternativeName so it is not lost.
                If Not String.IsNullOrEmpty(WebName) AndAlso Not WebName = SearchName Then
                    AlternativeName.Add(SearchName)
                    SearchName = tmpFilm.SearchName
                Else
                    WebName = SearchName
                    SearchName = tmpFilm.SearchName
                End If
            Else
                ' Non-IMDB sources never change SearchName; their name is kept only as WebName or
                ' as an alternative.
                If WebName = String.Empty Then
                    WebName = tmpFilm.SearchName
                Else
                    If Not AlternativeName.Contains(tmpFilm.SearchName) Then AlternativeName.Add(tmpFilm.SearchName)
                End If
            End If
        End If

        ' Union of alternative names in first-seen order; ArrayList.Contains uses String equality,
        ' so names that differ only in case are both kept.
        For Each weblink As String In tmpFilm.AlternativeName
            If Not AlternativeName.Contains(weblink) Then AlternativeName.Add(weblink)
        Next
    End Sub

    ''' <summary>
    ''' Handler for FindUtils.AddToActors. A name that ActorInCollection does not match starts a new
    ''' AllCast entry with its link; a matched name only gains a new link when its exact key already
    ''' exists.
    ''' </summary>
    Private Sub AddToCast(Actor As String, ActorLink As String)

        If Not ActorInCollection(Actor) Then
            ' This quote replacement happens after the match test, so the stored key can differ
            ' from the name that was tested.
            Actor = Actor.Replace("""Gabby""", "'Gabby'")
            ' If Add throws, for example because the rewritten name is already a key, the
            ' exception is ignored and the link is not recorded.
            Try
                _AllCast.Add(Actor, New ArrayList)
                _AllCast.Item(Actor).Add(ActorLink)
            Catch ex As Exception

            End Try
        Else
            ' A fuzzy match with a different spelling fails ContainsKey, so the link is dropped.
            ' Example: key "Robert Downey Jr." and incoming "Robert Downey-Jr." match after
            ' hyphens become spaces, but the incoming spelling is not a key, so nothing is added.
            If _AllCast.ContainsKey(Actor) AndAlso Not _AllCast.Item(Actor).Contains(ActorLink) Then
                _AllCast.Item(Actor).Add(ActorLink)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Decides whether a name already appears in AllCast. Both names are normalised (hyphens to
    ''' spaces, text from the first "(" cut off), then three tests run in order for each key: a
    ''' loose exact comparison, a count of shared whole words, and a two-word prefix rule for
    ''' initials. It returns on the first key that passes.
    ''' </summary>
    Private Function ActorInCollection(ActorName As String) As Boolean
        ' Any exception in the scan ends it, and the method returns False, so the name is treated
        ' as new.
        Try
            'Keep the Old Generic Method
            ActorName = ActorName.Replace("-", " ")

            If ActorName.Contains("(") Then
                ' Example: "John Smith (II)" becomes "John Smith "; the trailing space is dropped
                ' later by the split with RemoveEmptyEntries.
                ActorName = ActorName.Substring(0, ActorName.IndexOf("("))
            End If

            For Each Actor In _AllCast.Keys
                Actor = Actor.Replace("-", " ")

                'Fix for initials
                Dim separators As Char() = New Char() {" "c}
                Dim _splitChars As [Char]() = separators

                If Actor.Contains("(") Then Actor = Actor.Substring(0, Actor.IndexOf("("))

                Dim allnames As String() = Actor.Split(_splitChars, StringSplitOptions.RemoveEmptyEntries)

                Dim allnamesNew As String() = ActorName.Split(_splitChars, StringSplitOptions.RemoveEmptyEntries)

                ' Loose comparison: lower-cased, with spaces and commas removed, á and é folded to
                ' a and e, and leading line feeds trimmed. Example: "Zoé Saldana" and "zoe
                ' saldana" both become "zoesaldana" and match.
                If Actor.ToLower.Replace(" ", "").Replace("á", "a").Replace("é", "e").Replace(",", "").TrimStart(vbLf) = ActorName.ToLower.Replace(" ", "").Replace("á", "a").Replace("é", "e").Replace(",", "").TrimStart(vbLf) Then
                    Return True
                Else
                    ' Counts every pair of equal words, case-sensitively, so a repeated word can
                    ' count more than once.
                    Dim found As Integer = 0

                    For Each newName In allnamesNew

                        For Each Name In allnames
                            If newName = Name Then
                                found += 1
                            End If
                        Next
                    Next

                    ' At least three shared words are needed, so most two-word names can only
                    ' match through the exact test above or the prefix rule below. Example: "Mary
                    ' Ann Smith Jones" against "Mary Ann Smith" gives 3 and matches.
                    If found > 2 Then Return True

                    Try
                        If allnames.Length = 2 AndAlso allnamesNew.Length = 2 Then
                            ' AndAlso binds tighter than OrElse, so this passes when each stored
                            ' word starts with the matching incoming word (quotes removed), or
                            ' when the stored first word starts with the incoming last word.
                            ' Example: stored "Sam Jackson" and incoming "S Jackson" match.
                            If allnames(0).Replace("'", "").Replace("""", "").StartsWith(allnamesNew(0).Replace("'", "").Replace("""", "")) AndAlso _
                                allnames(1).Replace("'", "").Replace("""", "").StartsWith(allnamesNew(1).Replace("'", "").Replace("""", "")) OrElse _
                                allnames(0).StartsWith(allnamesNew(1)) Then

                                If allnames.Length = allnamesNew.Length Then
                                    Return True
                                End If
                            End If
                        End If
                    Catch ex As Exception

                        ' Fallback used only when the block above throws: the first stored word
                        ' starts with the first incoming word, and both names have the same number
                        ' of words.
                        If allnames(0).StartsWith(allnamesNew(0)) AndAlso allnames.Length = allnamesNew.Length Then
                            Return True
                        End If

                    End Try

                End If
            Next
        Catch ex As Exception
        End Try

        Return False
    End Function


#Region "IDisposable Support"
    ''' <summary>
    ''' The disposing argument is not used. The handler removal and reference clearing run only on
    ''' the first call. Afterwards the string and list getters rebuild empty values, but the
    ''' dictionary properties return Nothing.
    ''' </summary>
    Protected Overridable Sub Dispose(disposing As Boolean)
        If Not Me.disposedValue Then
            Me._findUtils = Nothing
            ' Removes the handler through the same singleton the constructor used, so this
            ' instance stops receiving actor additions.
            RemoveHandler FindUtils.AddToActors, AddressOf AddToCast
            _filmName = Nothing
            _filmPath = Nothing
            _filmPath2 = Nothing
            _filmSubs = Nothing
            _filmSubs2 = Nothing
            _pic = Nothing
            _genre = Nothing
            _generalGenre = Nothing
            _gold = Nothing
            _plot = Nothing
            _plotSummary = Nothing
            _episodes = Nothing
            _photoStrip = Nothing
            _recomended = Nothing
            _recomendedTxt = Nothing
            _directorKnown = Nothing
            _directorKnownTxt = Nothing
            _directorBio = Nothing
            _directorPic = Nothing
            _directorLink = Nothing
            _actors = Nothing
            _actorsLinks = Nothing
            _userRating = Nothing
            _amazonPath = Nothing
            _trailerLink = Nothing
            _cast = Nothing
            _time = Nothing
            _director = Nothing
            _country = Nothing
            _quotes = Nothing
            _critics = Nothing
            _boxOffice = Nothing
            _users = Nothing
            _comments = Nothing
            _parental = Nothing
            _castResults = Nothing
            _trackList = Nothing
            _year = Nothing
            _imdbPath = Nothing
            _imdbTitle = Nothing
            _soundTrackUrl = Nothing
            _trailerSearchUrl = Nothing
            _theMovieDbLink = Nothing
            _seriesFiles = Nothing
            _seriesSubs = Nothing
            _ignoreLink = Nothing
            _totalRatings = Nothing
            _webName = Nothing
            _alternativeName = Nothing
            _searchName = Nothing
            _FilmPosters = Nothing
            _FilmDirectors = Nothing
            _PhotoStrips = Nothing
            _Plots = Nothing
            _AllCast = Nothing
        End If
        Me.disposedValue = True
    End Sub


    ' Ce code a été ajouté par Visual Basic pour bien implémenter le modèle Supprimable.
    Public Sub Dispose() Implements IDisposable.Dispose
        ' Ne modifiez pas ce code. Placez le code de nettoyage dans Dispose(disposing As Boolean).
        Dispose(True)
    End Sub

#End Region

End Class
