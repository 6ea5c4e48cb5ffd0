' Stand-in for the TvdbLib library (a client of TheTVDB's XML API), which no package registry serves.
' Written from TalriRen's calls (TheMovieDB.vb): only the members those calls use.

''' <summary>
''' Reads series from TheTVDB's XML API: each call is an HTTP GET under http://thetvdb.com/api/
''' (through the default system proxy), read with System.Xml into the TvdbLib.Data classes.
''' </summary>
Public Class TvdbHandler
    Private Const BaseUrl As String = "http://thetvdb.com/api/"
    Private ReadOnly _apiKey As String

    Public Sub New(ByVal apiKey As String)
        _apiKey = apiKey
    End Sub

    ''' <summary>
    ''' GetSeries.php?seriesname=…&amp;language=…, one result per Series element. Any failure gives
    ''' an empty list.
    ''' </summary>
    Public Function SearchSeries(ByVal name As String, ByVal language As Data.TvdbLanguage) As List(Of Data.TvdbSearchResult)
        Dim results As New List(Of Data.TvdbSearchResult)
        Try
            Dim doc As XmlDocument = Load("GetSeries.php?seriesname=" & Uri.EscapeDataString(name) & "&language=" & language.Abbreviation)
            For Each node As XmlNode In doc.SelectNodes("/Data/Series")
                results.Add(New Data.TvdbSearchResult With {
                    .Id = CInt(ReadNumber(node, "seriesid")),
                    .SeriesName = ReadText(node, "SeriesName"),
                    .ImdbId = ReadText(node, "IMDB_ID"),
                    .FirstAired = ReadDate(node, "FirstAired")})
            Next
        Catch ex As Exception
            results.Clear()
        End Try
        Return results
    End Function

    ''' <summary>
    ''' The series record (&lt;key&gt;/series/&lt;id&gt;/[all/]&lt;language&gt;.xml, "all" bringing
    ''' the episodes), then actors.xml and banners.xml when asked for. The zipped flag is accepted,
    ''' but the plain XML files are always read. Any failure gives Nothing.
    ''' </summary>
    Public Function GetSeries(ByVal seriesId As Integer, ByVal language As Data.TvdbLanguage, ByVal loadEpisodes As Boolean, ByVal loadActors As Boolean, ByVal loadBanners As Boolean, ByVal zipped As Boolean) As Data.TvdbSeries
        Try
            Dim prefix As String = _apiKey & "/series/" & seriesId & "/"
            Dim doc As XmlDocument = Load(prefix & If(loadEpisodes, "all/", "") & language.Abbreviation & ".xml")
            Dim node As XmlNode = doc.SelectSingleNode("/Data/Series")
            Dim series As New Data.TvdbSeries With {
                .Overview = ReadText(node, "Overview"),
                .FirstAired = ReadDate(node, "FirstAired"),
                .GenreString = ReadText(node, "Genre"),
                .Runtime = ReadNumber(node, "Runtime"),
                .ContentRating = ReadText(node, "ContentRating"),
                .Rating = ReadNumber(node, "Rating"),
                .PosterPath = ReadText(node, "poster")}
            ' "|Drama|Comedy|" gives Drama, Comedy.
            series.Genre.AddRange(series.GenreString.Split(New Char() {"|"c}, StringSplitOptions.RemoveEmptyEntries))

            For Each ep As XmlNode In doc.SelectNodes("/Data/Episode")
                series.Episodes.Add(New Data.TvdbEpisode With {
                    .SeasonNumber = CInt(ReadNumber(ep, "SeasonNumber")),
                    .EpisodeNumber = CInt(ReadNumber(ep, "EpisodeNumber")),
                    .EpisodeName = ReadText(ep, "EpisodeName")})
            Next

            If loadActors Then
                For Each actor As XmlNode In Load(prefix & "actors.xml").SelectNodes("/Actors/Actor")
                    series.TvdbActors.Add(New Data.TvdbActor With {
                        .Name = ReadText(actor, "Name"),
                        .Role = ReadText(actor, "Role"),
                        .ActorImage = New Data.Banner.TvdbActorBanner With {.BannerPath = ReadText(actor, "Image")}})
                Next
            End If

            If loadBanners Then
                For Each banner As XmlNode In Load(prefix & "banners.xml").SelectNodes("/Banners/Banner[BannerType='fanart']")
                    series.FanartBanners.Add(New Data.Banner.TvdbFanartBanner With {.BannerPath = ReadText(banner, "BannerPath")})
                Next
            End If
            Return series
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    Private Function Load(ByVal path As String) As XmlDocument
        Dim doc As New XmlDocument With {.XmlResolver = Nothing}
        Using client As New WebClient With {.Encoding = System.Text.Encoding.UTF8}
            doc.LoadXml(client.DownloadString(BaseUrl & path))
        End Using
        Return doc
    End Function

    ''' <summary>
    ''' The text of the named child element, or an empty string when it is missing.
    ''' </summary>
    Private Function ReadText(ByVal node As XmlNode, ByVal name As String) As String
        Dim child As XmlNode = node.SelectSingleNode(name)
        Return If(child Is Nothing, String.Empty, child.InnerText.Trim())
    End Function

    ''' <summary>
    ''' An invariant-culture number, or 0 when the element is missing or not a number.
    ''' </summary>
    Private Function ReadNumber(ByVal node As XmlNode, ByVal name As String) As Double
        Dim value As Double
        Double.TryParse(ReadText(node, name), NumberStyles.Float, CultureInfo.InvariantCulture, value)
        Return value
    End Function

    ''' <summary>
    ''' A yyyy-MM-dd date, or Date.MinValue when the element is missing or not a date.
    ''' </summary>
    Private Function ReadDate(ByVal node As XmlNode, ByVal name As String) As Date
        Dim value As Date
        Date.TryParseExact(ReadText(node, name), "yyyy-MM-dd", CultureInfo.InvariantCulture, DateTimeStyles.None, value)
        Return value
    End Function
End Class
