''' <summary>
''' Enumerations shared by the program: corner flags, form and list selectors, the source
''' identifiers that engines return from Source, gradient modes, and info and stream kind codes,
''' each with a matching "64" twin.
''' </summary>
<Flags()>
Public Enum CornerCurveMode
    ''' <summary>
    ''' Corner bits are TopLeft 1, TopRight 2, BottomLeft 4 and BottomRight 8. Each combined name is
    ''' the sum of its corners, e.g. BottomRight_TopLeft = 8 + 1 = 9, and All = 15.
    ''' </summary>
    None = 0
    TopLeft = 1
    TopRight = 2
    TopLeft_TopRight = 3
    BottomLeft = 4
    TopLeft_BottomLeft = 5
    TopRight_BottomLeft = 6
    TopLeft_TopRight_BottomLeft = 7
    BottomRight = 8
    BottomRight_TopLeft = 9
    BottomRight_TopRight = 10
    BottomRight_TopLeft_TopRight = 11
    BottomRight_BottomLeft = 12
    BottomRight_TopLeft_BottomLeft = 13
    BottomRight_TopRight_BottomLeft = 14
    All = 15
End Enum

Public Enum EnumFromForm
    FindFilm = 0
    Semi = 1
End Enum

Public Enum EnumDB
    Current = 1
    Favorits = 2
    Viewed = 3
End Enum

#Region "EnumSource"
''' <summary>
''' TheMovieSite (12) and YouTube (24) are the values the engines above return as Source.
''' </summary>
Public Enum EnumSource
    Google = 0
    IMDB = 1
    Cineuropa = 2
    Criticker = 3
    FilmAffinity = 4
    FilmItalia = 5
    GoMolo = 6
    HanCinema = 7
    RottenTomatoes = 8
    TheMovieDB = 9
    TVDB = 10
    MoviePlayer = 11
    TheMovieSite = 12
    NYTimesRecommended = 13
    ImdbRecommended = 14
    DvdVerdict = 15
    Kinopoisk = 16
    Amazon = 17
    MetaCritic = 18
    Allocine = 19
    MyMovies = 20
    Poster = 21
    PhotoStrips = 22
    SoundTrack = 23
    YouTube = 24
    ImdbWebRec = 25
    Director = 26
    Rovi = 27
    MovieStillsDB = 28
    NetFlix = 29
    Cinemagia = 30
    AsianWiki = 31
    CastPics = 32
    DirectorInfo = 33
End Enum

#End Region

''' <summary>
''' Max is one past the last real kind. InfoKind64 repeats these values exactly.
''' </summary>
Public Enum InfoKind As UInteger
    Name = 0UI
    Text = 1UI
    Measure = 2UI
    Options = 3UI
    NameText = 4UI
    MeasureText = 5UI
    Info = 6UI
    HowTo = 7UI
    Max = 8UI
End Enum

Public Enum InfoKind64 As UInteger
    Name = 0UI
    Text = 1UI
    Measure = 2UI
    Options = 3UI
    NameText = 4UI
    MeasureText = 5UI
    Info = 6UI
    HowTo = 7UI
    Max = 8UI
End Enum

''' <summary>
''' Max is one past the last option; InfoOptions64 has the same values.
''' </summary>
Public Enum InfoOptions As UInteger
    ShowInInform = 0UI
    Reserved = 1UI
    ShowInSupported = 2UI
    TypeOfValue = 3UI
    Max = 4UI
End Enum

Public Enum InfoOptions64 As UInteger
    ShowInInform = 0UI
    Reserved = 1UI
    ShowInSupported = 2UI
    TypeOfValue = 3UI
    Max = 4UI
End Enum

Public Enum LinearGradientMode
    Horizontal = 0
    Vertical = 1
    ForwardDiagonal = 2
    BackwardDiagonal = 3
    None = 4
End Enum

''' <summary>
''' Max marks the count of stream kinds; StreamKind64 mirrors it.
''' </summary>
Public Enum StreamKind As UInteger
    General = 0UI
    Visual = 1UI
    Audio = 2UI
    Text = 3UI
    Chapters = 4UI
    Image = 5UI
    Menu = 6UI
    Max = 7UI
End Enum

Public Enum StreamKind64 As UInteger
    General = 0UI
    Visual = 1UI
    Audio = 2UI
    Text = 3UI
    Chapters = 4UI
    Image = 5UI
    Menu = 6UI
    Max = 7UI
End Enum
