''' <summary>
''' Gives the rest of the program one object through which to read and change the stored film,
''' actor, director, rating and user-list data, handing each call unchanged to a single DBHelper
''' that it creates and owns. No member adds logic of its own. Arguments, return values and any
''' exceptions come straight from DBHelper, so behaviour on null, empty or unknown names is decided
''' there. All calls on one instance share that helper's state, and disposing this object disposes
''' the helper.
''' </summary>
Public Class ViewHelper
    Implements IDisposable
    ''' <summary>
    ''' Created together with the ViewHelper and never reassigned in this class, so each ViewHelper
    ''' talks to exactly one DBHelper for its whole life; Dispose is the only place it is released.
    ''' </summary>
    Private DB As New TalriRen.DBHelper
    Public Sub AddToViewed(ByVal FilmName As String)
        'Sub vidua gjendur ne database-n e userit
        DB.AddToViewed(FilmName)

    End Sub

    Public Sub AddToFavourits(ByVal FilmName As String)
        'Sub vidua gjendur ne database-n e userit
        DB.AddToFavourits(FilmName)

    End Sub

    Public Sub RemoveFromFavourits(ByVal FilmName As String)
        DB.RemoveFromFavourits(FilmName)
    End Sub

    Public Sub RemoveFromViewed(ByVal FilmName As String)
        DB.RemoveFromViewed(FilmName)
    End Sub

    Public Sub HideFilm(ByVal FilmName As String)
        DB.HideFilm(FilmName)
    End Sub
    Public Function IsEmpty(ByVal From As EnumDB) As Boolean
        Return DB.IsEmpty(From)
    End Function

    Public Function GetTrailerLink(ByVal FilmName As String) As String
        Return DB.GetTrailerLink(FilmName)
    End Function
    ''' <summary>
    ''' Unlike IsInDB below, both flags are required here, so callers must state which user list
    ''' they mean.
    ''' </summary>
    Public Function FindInXml(ByVal FilmName As String, ByVal isFavourite As Boolean, ByVal isViewed As Boolean) As FilmView
        Return DB.FindInXml(FilmName, isFavourite, isViewed)
    End Function

    Public Function FindRenamed(ByVal FilmName As String) As String
        Return DB.FindRenamed(FilmName)
    End Function

    Public Sub FindViewed()
        DB.FindViewed()
    End Sub

    Public Function FindDirector(ByVal DirectorName As String) As DirectorView
        Return DB.FindDirector(DirectorName)
    End Function
    Public Function FindActor(ByVal ActorTxt As String) As Actor
        Return DB.FindActor(ActorTxt)
    End Function
    ''' <summary>
    ''' Both flags default to False, so IsInDB("x") forwards as DB.IsInDB("x", False, False).
    ''' </summary>
    Public Function IsInDB(ByVal FilmName As String, Optional ByVal isFavourite As Boolean = False, Optional ByVal isViewed As Boolean = False) As Boolean
        Return DB.IsInDB(FilmName, isFavourite, isViewed)
    End Function

    Public Function IsActorAvailable(ByVal ActorTxt As String) As Boolean
        Return DB.IsActorAvailable(ActorTxt)
    End Function

    Public Function IsDirectorAvailable(ByVal DirectorName As String) As Boolean
        Return DB.IsDirectorAvailable(DirectorName)
    End Function

    Public Function IsVisible(ByVal FilmName As String) As Boolean
        Return DB.IsVisible(FilmName)
    End Function
    Public Function CheckIfSearched(ByVal FilmName As String) As Boolean
        Return DB.CheckIfSearched(FilmName)
    End Function
    Public Function LoadWhenNotFound() As Integer
        Return DB.LoadWhenNotFound
    End Function

    Public Function LoadAllManual() As Integer
        Return DB.LoadAllManual
    End Function
    Public Function Rate(ByVal FilmName As String, ByVal Increase As Boolean) As Rating
        Return DB.Rate(FilmName, Increase)
    End Function

    Public Sub UpdateMyRating(ByVal FilmName As String, ByVal value As Integer)
        DB.UpdateMyRating(FilmName, value)
    End Sub
    Public Sub UpdateRatings()
        DB.UpdateRatings()
    End Sub

    ''' <summary>
    ''' DataTable is a reference type, so although it is passed ByVal, DBHelper works on the
    ''' caller's own table rather than a copy.
    ''' </summary>
    Public Sub SaveEncoded(ByVal DB_PATH As String, ByVal table As DataTable)
        DB.SaveEncoded(DB_PATH, table)
    End Sub

    ''' <summary>
    ''' Because the same table object is passed on, DBHelper can fill the caller's table in place;
    ''' no new table is returned.
    ''' </summary>
    Public Sub LoadEncoded(ByVal DB_PATH As String, ByVal table As DataTable)
        DB.LoadEncoded(DB_PATH, table)
    End Sub

    ''' <summary>
    ''' Thirty-three values are forwarded in the same order, and most are Strings, so two swapped
    ''' arguments still compile and are stored under the wrong fields. Year is a String here, while
    ''' AddManualFilm takes it as an Integer.
    ''' </summary>
    Public Sub WriteToXml(ByVal FilmName As String, ByVal FilmPath As String, ByVal FilmPath2 As String, ByVal FilmSubs As String, ByVal FilmSubs2 As String, ByVal PicturePath As String, ByVal Genre As String, ByVal Gold As String, ByVal Plot As String, ByVal Recommended As ArrayList, ByVal RecommendedTxt As ArrayList, ByVal UserRating As String, ByVal TrailerLink As String, ByVal Cast As String, ByVal Time As String, ByVal Director As String, ByVal Country As String, ByVal Critics As String, ByVal BoxOffice As String, ByVal Users As String, ByVal Parental As String, ByVal TrackList As String, ByVal Year As String, ByVal ImdbLink As String, ByVal PhotoStrips As ArrayList, ByVal Quotes As String, ByVal Comments As String, ByVal GeneralGenre As String, ByVal PlotSummary As String, ByVal Episodes As String, ByVal SeriesFiles As String, ByVal SeriesSubs As String, ByVal TotalRatings As String)
        DB.WriteToXml(FilmName, FilmPath, FilmPath2, FilmSubs, FilmSubs2, PicturePath, Genre, Gold, Plot, Recommended, RecommendedTxt, UserRating, TrailerLink, Cast, Time, Director, Country, Critics, BoxOffice, Users, Parental, TrackList, Year, ImdbLink, PhotoStrips, Quotes, Comments, GeneralGenre, PlotSummary, Episodes, SeriesFiles, SeriesSubs, TotalRatings)
    End Sub

    Public Sub WriteDirectorToXml(ByVal Director As String, ByVal DirectorPic As String, ByVal DirectorBio As String, ByVal DirectorKnown As ArrayList, ByVal DirectorKnownTxt As ArrayList)
        DB.WriteDirectorToXml(Director, DirectorPic, DirectorBio, DirectorKnown, DirectorKnownTxt)
    End Sub

    Public Sub WriteActorsToXml(ByVal Actors As ArrayList)
        DB.WriteActorsToXml(Actors)
    End Sub

    ''' <summary>
    ''' FilmName is ByRef here, so a change DBHelper makes to the name reaches the caller only if
    ''' DBHelper's own parameter is ByRef too. The Boolean result is returned untouched.
    ''' </summary>
    Public Function AddManualFilm(ByRef FilmName As String, ByVal FilmPath As String, ByVal FilmPath2 As String, ByVal FilmSubs As String, ByVal FilmSubs2 As String, ByVal Year As Integer) As Boolean
        Return DB.AddManualFilm(FilmName, FilmPath, FilmPath2, FilmSubs, FilmSubs2, Year)
    End Function
    Public Sub Rename(ByVal OrginalName As String, ByVal Renamed As String, ByVal KeepInfo As Boolean)
        DB.Rename(OrginalName, Renamed, KeepInfo)
    End Sub

    Public Function SaveLink(ByVal FilmName As String, ByVal Link As String) As String
        Return DB.SaveLink(FilmName, Link)
    End Function

    Public Sub DownloadFiles(ByVal FilmName As String)
        DB.DownloadFiles(FilmName)
    End Sub

    Public Sub ClearFavourits()
        DB.ClearFavourits()
    End Sub

    ''' <summary>
    ''' Only htmlTo defaults to True, so DeleteGraphics("x") forwards as ("x", True, False, False),
    ''' and posters or cast images are touched only when asked for.
    ''' </summary>
    Public Sub DeleteGraphics(ByVal FilmName As String, Optional ByVal htmlTo As Boolean = True, Optional ByVal Poster As Boolean = False, Optional ByVal Cast As Boolean = False)
        DB.DeleteGraphics(FilmName, htmlTo, Poster, Cast)
    End Sub
    Public Sub RemoveMovieFromDb(ByVal FilmName As String)
        DB.RemoveMovieFromDb(FilmName)
    End Sub

#Region "IDisposable Support"
    Private disposedValue As Boolean ' To detect redundant calls

    ' IDisposable
    Protected Overridable Sub Dispose(disposing As Boolean)
        ' The flag makes repeated Dispose calls harmless, so DB.Dispose runs at most once per
        ' instance.
        If Not Me.disposedValue Then
            ' The only caller in this class passes True. With False, the helper is left alone, but
            ' the object is still marked disposed.
            If disposing Then
                DB.Dispose()
            End If

        End If
        ' The flag is set outside both Ifs, so it ends up True whichever branch ran. After that,
        ' any call through this object reaches an already disposed DBHelper.
        Me.disposedValue = True
    End Sub

    ' This code added by Visual Basic to correctly implement the disposable pattern.
    Public Sub Dispose() Implements IDisposable.Dispose
        ' Do not change this code.  Put cleanup code in Dispose(disposing As Boolean) above.
        Dispose(True)
    End Sub
#End Region

End Class
