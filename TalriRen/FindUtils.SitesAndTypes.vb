' Pulls film data out of fetched HTML pages with HtmlAgilityPack and defines the small types that
' carry results and state around the program. GetRottenCast, GetRottenPlot, GetCritickerResults
' and GetKinopoiskResults each load a raw page string into an HtmlDocument, select nodes by XPath
' and cut text or links out of them, returning a string, an ArrayList of LinkResult or a
' title-to-link dictionary. The two Rotten parsers and the Kinopoisk parser skip a node that does
' not fit, but GetCritickerResults has no such guard. LoadPic tries three image addresses in turn
' and hands the loaded PictureBox to TopTen.ReceivePicture on the window's thread. The remaining
' classes are property holders and event arguments, plus a picture box that paints its own frame.
Imports WatTmdb.V3
Imports System.Text.RegularExpressions
Imports System.Web
Imports HtmlAgilityPack
Imports Newtonsoft.Json


Partial Public Class FindUtils
    Implements IDisposable

#Region "Tmdb Search "
#End Region

#Region "IMDB Search"
#End Region

    ''' <summary>
    ''' Takes a display string and a link, the same pair of values GetRottenCast passes when it
    ''' raises AddToActors.
    ''' </summary>
    Public Delegate Sub DAddtoActors(ByVal Actor As String, ByVal ActorLink As String)

    ''' <summary>
    ''' GetCritickerResults fills only Title, Year and Link, so the other fields keep their defaults
    ''' (Nothing for strings, False for the flags).
    ''' </summary>
    Public Structure LinkResult
        Dim Title As String
        Dim Year As String
        Dim TitleInfo As String
        Dim isMP3 As Boolean
        Dim isAudioCD As Boolean
        Dim Link As String
        Dim Views As String
    End Structure

    Public Structure SongResult
        Dim Title As String
        Dim Artist As String
        Dim Link As String
    End Structure

    ''' <summary>
    ''' Width and Height are kept as text, like every other field here, so a caller must parse them
    ''' before using them as numbers.
    ''' </summary>
    Public Structure PhotoResult
        Dim Title As String
        Dim Info As String
        Dim Width As String
        Dim Height As String
        Dim Pic As String
    End Structure

    ''' <summary>
    ''' Loads the page, takes each child div of the cast section and builds one "name - role" line
    ''' per actor, raising AddToActors for each one. The XPath class value includes a trailing
    ''' space, so it matches only an attribute that is exactly "castSection " with that space.
    ''' </summary>
    Private Function GetRottenCast(ByVal source As String) As String
        Dim m_name As String = String.Empty
        Dim m_role As String = String.Empty
        Dim m_imdbLink As String = String.Empty
        Dim m_Actors As String = String.Empty
        Dim m_ActorsArray As New ArrayList
        Dim m_Document As New HtmlDocument()
        m_Document.LoadHtml(source)

        ' Actors with roles
        Dim m_Nodes As HtmlNodeCollection = m_Document.DocumentNode.SelectNodes("//div[@class='castSection ']/div")
        ' SelectNodes gives Nothing when no node matches, so a page without the cast section
        ' returns an empty string.
        If Not IsNothing(m_Nodes) Then
            For Each node As HtmlNode In m_Nodes
                Try
                    ' The link is the inner HTML cut from the first "https" up to the next double
                    ' quote, which is the closing quote of that href value. Without any "https",
                    ' IndexOf returns -1, Remove throws, and the empty Catch skips the actor.
                    m_imdbLink = node.InnerHtml
                    m_imdbLink = m_imdbLink.Remove(0, m_imdbLink.IndexOf("https"))
                    m_imdbLink = m_imdbLink.Substring(0, m_imdbLink.IndexOf(""""c))
                    ' ChildNodes("name") returns the first child with that tag name, or Nothing if
                    ' there is none. A missing div, a or span therefore throws, and the node is
                    ' skipped before anything is appended.
                    m_name = RemoveLineFeedsFrom(node.ChildNodes("div").ChildNodes("a").ChildNodes("span").InnerText)
                    m_role = node.ChildNodes("div").ChildNodes("span").InnerText
                    ' Only a leading "as " is removed from the role text.
                    m_role = Regex.Replace(m_role, "^\s*as ", "")
                    m_name = CleanName(m_name)
                    m_role = CleanName(m_role)
                    ' Each line ends in vbCrLf, so the result is a block of lines with a trailing
                    ' line break.
                    m_Actors += m_name & " - " & m_role & vbCrLf
                    m_ActorsArray.Add(m_imdbLink)
                    RaiseEvent AddToActors(m_name & " - " & m_role, m_imdbLink)
                    ' Only successful actors reach this count, so at most three actors are
                    ' returned and raised, and a failed node does not use up one of the three.
                    If m_ActorsArray.Count = 3 Then Exit For
                Catch ex As Exception
                End Try
            Next
        End If

        Return m_Actors
    End Function

    ''' <summary>
    ''' Returns the inner text of the first div whose id is movieSynopsis, with line feeds removed,
    ''' or an empty string when the page has no such div.
    ''' </summary>
    Private Function GetRottenPlot(ByVal source As String) As String
        Dim m_Document As New HtmlDocument()
        m_Document.LoadHtml(source)
        Dim m_Plot As HtmlNode = m_Document.DocumentNode.SelectSingleNode("//div[@id='movieSynopsis']")
        If Not IsNothing(m_Plot) Then
            Return RemoveLineFeedsFrom(m_Plot.InnerText)
        Else
            Return String.Empty
        End If
    End Function

    ''' <summary>
    ''' Reads each table row under the div whose class is exactly "sr_results_div show" and turns it
    ''' into a LinkResult. The result list holds only rows where a year could be found.
    ''' </summary>
    Public Function GetCritickerResults(source As String) As ArrayList
        Dim m_Arraylist As New ArrayList
        Dim m_Document As New HtmlDocument()
        m_Document.LoadHtml(source)

        Dim m_resultsNodeCollection As HtmlNodeCollection = m_Document.DocumentNode.SelectNodes("//div[@class='sr_results_div show']/table")
        If Not IsNothing(m_resultsNodeCollection) Then
            ' Nodes() yields the child nodes of every selected table, and the Name test keeps only
            ' the tr elements among them, dropping text nodes.
            For Each node As HtmlNode In m_resultsNodeCollection.Nodes()
                If node.Name = "tr" Then
                    Dim m_LinkResult As New LinkResult
                    ' These positional indexes count whitespace text nodes as children, so any
                    ' change in the row's layout moves them. No Try wraps a row, so a row that
                    ' does not have this shape ends the whole call with an exception.
                    m_LinkResult.Title = node.ChildNodes(1).ChildNodes(0).ChildNodes(3).InnerText
                    m_LinkResult.Title = CleanName(m_LinkResult.Title)
                    Dim m_LinkandSub As String = node.ChildNodes(1).ChildNodes(0).ChildNodes(3).InnerHtml
                    ' After Remove the string starts at "https", so IndexOf("https") is 0 and the
                    ' length is just the position of the first single quote. For example,
                    ' "https…/film/'>Alien" gives everything before the quote.
                    m_LinkandSub = m_LinkandSub.Remove(0, m_LinkandSub.IndexOf("https"))
                    m_LinkResult.Link = m_LinkandSub.Substring(m_LinkandSub.IndexOf("https"), m_LinkandSub.IndexOf("'") - m_LinkandSub.IndexOf("https"))

                    ' Takes the last four-digit run in the title. "Alien (1979)" gives "1979",
                    ' and "2001: A Space Odyssey (1968)" gives "1968".
                    Dim regex As New Regex("(?<Year>[0-9]{4})", RegexOptions.IgnoreCase Or RegexOptions.Multiline Or RegexOptions.RightToLeft)
                    Dim match As Match = regex.Match(m_LinkResult.Title)
                    ' Without a four-digit run the year becomes empty, and the row is dropped
                    ' further down.
                    If match.Success Then
                        m_LinkResult.Year = match.Groups("Year").ToString()
                    Else
                        m_LinkResult.Year = String.Empty
                    End If

                    ' The year is read before this cut, so the one in parentheses is still found.
                    ' The cut keeps the space before "(": "Alien (1979)" becomes "Alien ".
                    If m_LinkResult.Title.Contains("(") Then
                        m_LinkResult.Title = m_LinkResult.Title.Substring(0, m_LinkResult.Title.IndexOf("("))
                    End If

                    If Not String.IsNullOrEmpty(m_LinkResult.Year) Then
                        m_Arraylist.Add(m_LinkResult)
                    End If
                End If
            Next
        End If

        Return m_Arraylist
    End Function

    ''' <summary>
    ''' Runs its body only once, since disposedValue is set afterwards and later calls skip the
    ''' block. The disposing flag is not consulted, so the same fields are cleared either way.
    ''' </summary>
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        If Not Me.disposedValue Then
            _Utils = Nothing
            _thisInstance = Nothing
            PadLock = Nothing
            PadLock2 = Nothing
            _m_Top10 = Nothing
            _BaseUrl = ""
            _WebName = Nothing
            _api = Nothing
            _googleImdbSourcePage = Nothing
        End If
        Me.disposedValue = True
    End Sub

#Region " IDisposable Support "
    ''' <summary>
    ''' Dispose(True) releases the cleared references the same way on every path.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
    End Sub
#End Region

    ''' <summary>
    ''' Reads each div with class "g" as one search result and maps its cleaned h3 title to the
    ''' cleaned href of the link inside that h3.
    ''' </summary>
    Public Function GetKinopoiskResults(ByVal source As String) As Dictionary(Of String, String)
        Dim ReturnDict As New Dictionary(Of String, String)
        Dim m_resultsDoc As New HtmlDocument()
        ' String.Replace is case-sensitive, so only lowercase <b> and </b> tags are removed before
        ' parsing.
        source = source.Replace("<b>", "").Replace("</b>", "")
        m_resultsDoc.LoadHtml(source)
        Dim m_resultsNodeCollection As HtmlNodeCollection = m_resultsDoc.DocumentNode.SelectNodes("//div[@class='g']")
        If Not IsNothing(m_resultsNodeCollection) Then
            For Each node As HtmlNode In m_resultsNodeCollection
                Try
                    ' Only result blocks with exactly three child nodes (text nodes included) are
                    ' read; others are passed over silently.
                    If node.ChildNodes.Count = 3 Then
                        Dim m_Title As String = node.ChildNodes("div").ChildNodes("h3").InnerText
                        m_Title = CleanName(m_Title)
                        ' Cuts at the first " -", so "Heat - Reviews" gives "Heat", and a title
                        ' such as "A -B - C" is cut to "A".
                        If m_Title.Contains(" - ") Then
                            m_Title = m_Title.Substring(0, m_Title.IndexOf(" -"))
                        End If
                        Dim m_Link As String = CleanLink(node.ChildNodes("div").ChildNodes("h3").ChildNodes("a").Attributes("href").Value)
                        If Not String.IsNullOrEmpty(m_Title) AndAlso Not String.IsNullOrEmpty(m_Link) Then
                            ' Dictionary.Add throws on a title it already holds, and the empty
                            ' Catch swallows that, so the first link for a title wins and later
                            ' ones are dropped.
                            ReturnDict.Add(m_Title, m_Link)
                        End If
                    End If
                Catch ex As Exception
                End Try
            Next
        End If
        Return ReturnDict
    End Function

End Class


''' <summary>
''' Loads one picture for a given thread index, falling back from the first address to the second
''' and then to the poster, and reports the result to a TopTen window.
''' </summary>
Public Class LoadPic
    Private m_MainWindow As TopTen
    ''' <summary>
    ''' Holds three slots, 0 to 2, matching the three parameters of NotifyMainWindow. It is refilled
    ''' on every LoadPics call.
    ''' </summary>
    Private m_Args(2) As Object
    Private m_ThreadIndex As Integer
    Private _ImdbPic As String
    Private _NyPic As String
    Private _poster As String
    Private Delegate Sub NotifyMainWindow(ByVal ThreadIndex As Integer, ByRef Pic As PictureBox, ByVal PicPath As String)
    Private m_NotifyMainWindow As NotifyMainWindow
    Private _Utils As Utils = Utils.GetSingleton
    Public Sub New(ByVal ThreadIndex As Integer, ByRef m As TopTen, ByVal ImdbPic As String, ByVal NyPic As String, ByVal Poster As String)
        _ImdbPic = ImdbPic
        _NyPic = NyPic
        _poster = Poster
        m_MainWindow = m
        m_ThreadIndex = ThreadIndex
        ' Points at the shared ReceivePicture, so the TopTen instance is used only as the
        ' Invoke target.
        m_NotifyMainWindow = AddressOf TopTen.ReceivePicture
    End Sub

    ''' <summary>
    ''' CorrectPicChosen starts True and is read after each LoadWebImageToPictureBox call to decide
    ''' whether to try the next address. PicPath always follows the address tried last, so if all
    ''' three fail it is the poster address.
    ''' </summary>
    Public Sub LoadPics()
        Dim CorrectPicChosen As Boolean = True
        Dim MyPictureBox As New PictureBox
        Dim PicPath As String = String.Empty
        Statics.LoadWebImageToPictureBox(MyPictureBox, _ImdbPic, False, CorrectPicChosen, "", False, False)
        PicPath = _ImdbPic
        If Not CorrectPicChosen Then
            Statics.LoadWebImageToPictureBox(MyPictureBox, _NyPic, False, CorrectPicChosen, "", False, False)
            PicPath = _NyPic
            If Not CorrectPicChosen Then
                Statics.LoadWebImageToPictureBox(MyPictureBox, _poster, False, CorrectPicChosen, "", False, False)
                PicPath = _poster
            End If
        End If

        m_Args(0) = m_ThreadIndex
        m_Args(1) = MyPictureBox
        m_Args(2) = PicPath
        ' Control.Invoke runs ReceivePicture on the thread that owns the TopTen window and blocks
        ' until it returns. The three array slots become its ThreadIndex, Pic and PicPath
        ' arguments.
        m_MainWindow.Invoke(m_NotifyMainWindow, m_Args)
    End Sub

End Class

''' <summary>
''' Event data carrying a Film and the EnumSource it came from; both are fixed by the constructor
''' and exposed read-only.
''' </summary>
Public Class MyEventArgs
    Inherits EventArgs

    Private _sFilm As Film
    Private _source As EnumSource

    Public Sub New(ByVal sFilm As Film, ByVal Source As EnumSource)
        _sFilm = sFilm
        _source = Source
    End Sub

    Public ReadOnly Property Film() As Film
        Get
            Return _sFilm
        End Get
    End Property

    Public ReadOnly Property Source() As EnumSource
        Get
            Return _source
        End Get
    End Property

End Class

''' <summary>
''' A PictureBox that draws its own frame: a 1-pixel border (gray when BackColor is LightGray, blue
''' otherwise), then the normal image painting, then a 7-pixel orange-red rectangle over everything.
''' </summary>
Public Class MyPictureBox
    Inherits PictureBox

    Protected Overrides Sub OnPaint(ByVal pe As PaintEventArgs)
        Try
            If Me.BackColor = Color.LightGray Then
                ControlPaint.DrawBorder(pe.Graphics, Me.ClientRectangle, Color.Gray, ButtonBorderStyle.Solid)
            Else
                ControlPaint.DrawBorder(pe.Graphics, Me.ClientRectangle, Color.Blue, ButtonBorderStyle.Solid)
            End If
            ' Base painting comes after the border and before the orange rectangle, so the image
            ' and any Paint handlers sit between the two frames.
            MyBase.OnPaint(pe)
            ' A 7-pixel pen is centred on the rectangle's edge, so about half its width falls
            ' outside the client area and is clipped.
            Using pen2 As New Pen(Color.OrangeRed, 7.0F)
                ' Width and height are reduced by 1 so the right and bottom edges fall inside the client
                ' rectangle.
                pe.Graphics.DrawRectangle(pen2, Me.ClientRectangle.X, Me.ClientRectangle.Y, Me.ClientRectangle.Width - 1, Me.ClientRectangle.Height - 1)
            End Using
        Catch ex As Exception
        End Try
    End Sub
End Class

''' <summary>
''' Holds two film path and subtitle pairs and the series file and subtitle values as plain strings.
''' </summary>
Public Class FilmPaths

    Private _SeriesFiles As String
    Private _SeriesSubs As String
    Private _FilmPath As String
    Private _FilmPath2 As String
    Private _FilmSubs As String
    Private _FilmSubs2 As String

    Public Property SeriesFiles() As String
        Get
            Return _SeriesFiles
        End Get
        Set(ByVal Value As String)
            _SeriesFiles = Value
        End Set
    End Property

    Public Property SeriesSubs() As String
        Get
            Return _SeriesSubs
        End Get
        Set(ByVal Value As String)
            _SeriesSubs = Value
        End Set
    End Property

    Public Property FilmPath() As String
        Get
            Return _FilmPath
        End Get
        Set(ByVal Value As String)
            _FilmPath = Value
        End Set
    End Property

    Public Property FilmPath2() As String
        Get
            Return _FilmPath2
        End Get
        Set(ByVal Value As String)
            _FilmPath2 = Value
        End Set
    End Property

    Public Property FilmSubs() As String
        Get
            Return _FilmSubs
        End Get
        Set(ByVal Value As String)
            _FilmSubs = Value
        End Set
    End Property

    Public Property FilmSubs2() As String
        Get
            Return _FilmSubs2
        End Get
        Set(ByVal Value As String)
            _FilmSubs2 = Value
        End Set
    End Property

    ''' <summary>
    ''' Sets the four film fields in one call and leaves SeriesFiles and SeriesSubs as they were.
    ''' </summary>
    Public Sub FillPaths(ByVal filmpath As String, ByVal filmpath2 As String, ByVal filmsub As String, ByVal filmsub2 As String)
        _FilmPath = filmpath
        _FilmPath2 = filmpath2
        _FilmSubs = filmsub
        _FilmSubs2 = filmsub2
    End Sub

End Class

''' <summary>
''' Holds one film's display data, mostly as strings, with three ArrayLists and a name array;
''' Dispose resets it.
''' </summary>
Public Class FilmView
    Implements IDisposable

#Region " IDisposable Support "
    Private disposedValue As Boolean
#End Region

#Region "IDisposable"
    ''' <summary>
    ''' Resets string fields to empty and the lists and the name array to Nothing, once only.
    ''' FoundInDB is not reset, and after Dispose the ArrayList properties return Nothing, so
    ''' callers must not iterate them.
    ''' </summary>
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        If Not Me.disposedValue Then
            _FilmName = String.Empty
            _Pic = String.Empty
            _Plot = String.Empty
            _Cast = String.Empty
            _CastNames = Nothing
            _PhotoStrips = Nothing
            _Recommended = Nothing
            _RecommendedTxt = Nothing
            _Genre = String.Empty
            _Gold = String.Empty
            _UserRating = String.Empty
            _Time = String.Empty
            _Director = String.Empty
            _DirectorBio = String.Empty
            _Critics = String.Empty
            _Users = String.Empty
            _BoxOffice = String.Empty
            _Tracks = String.Empty
            _Country = String.Empty
            _Parental = String.Empty
            _Year = String.Empty
            _Comments = String.Empty
            _Quotes = String.Empty
            _ImdbLink = String.Empty
            _MyRating = String.Empty
            _IsRated = String.Empty
            _TotalRatings = String.Empty
        End If
        Me.disposedValue = True
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
    End Sub
#End Region

    Private _FilmName As String
    Private _Pic As String
    Private _Plot As String
    Private _Cast As String
    Private _CastNames() As String
    ''' <summary>
    ''' The three lists start as empty ArrayLists, so they are non-null until Dispose runs or a
    ''' setter assigns Nothing.
    ''' </summary>
    Private _PhotoStrips As New ArrayList
    Private _Recommended As New ArrayList
    Private _RecommendedTxt As New ArrayList
    Private _Genre As String
    Private _Gold As String
    Private _UserRating As String
    Private _Time As String
    Private _Director As String
    Private _DirectorBio As String
    Private _Critics As String
    Private _Users As String
    Private _BoxOffice As String
    Private _Tracks As String
    Private _Country As String
    Private _Parental As String
    Private _Year As String
    Private _Comments As String
    Private _Quotes As String
    Private _ImdbLink As String
    Private _MyRating As String
    Private _IsRated As String
    Private _TotalRatings As String
    ''' <summary>
    ''' Defaults to False until set.
    ''' </summary>
    Private _FoundInDB As Boolean

    Public Property FilmName() As String
        Get
            Return _FilmName
        End Get
        Set(ByVal Value As String)
            _FilmName = Value
        End Set
    End Property

    Public Property Pic() As String
        Get
            Return _Pic
        End Get
        Set(ByVal Value As String)
            _Pic = Value
        End Set
    End Property

    Public Property Plot() As String
        Get
            Return _Plot
        End Get
        Set(ByVal Value As String)
            _Plot = Value
        End Set
    End Property

    Public Property CastNames() As String()
        Get
            Return _CastNames
        End Get
        Set(ByVal Value As String())
            _CastNames = Value
        End Set
    End Property

    Public Property PhotoStrips() As ArrayList
        Get
            Return _PhotoStrips
        End Get
        Set(ByVal Value As ArrayList)
            _PhotoStrips = Value
        End Set
    End Property

    Public Property Recommended() As ArrayList
        Get
            Return _Recommended
        End Get
        Set(ByVal Value As ArrayList)
            _Recommended = Value
        End Set
    End Property

    Public Property Genre() As String
        Get
            Return _Genre
        End Get
        Set(ByVal Value As String)
            _Genre = Value
        End Set
    End Property

    Public Property DirectorBio() As String
        Get
            Return _DirectorBio
        End Get
        Set(ByVal Value As String)
            _DirectorBio = Value
        End Set
    End Property

    Public Property Gold() As String
        Get
            Return _Gold
        End Get
        Set(ByVal Value As String)
            _Gold = Value
        End Set
    End Property

    Public Property UserRating() As String
        Get
            Return _UserRating
        End Get
        Set(ByVal Value As String)
            _UserRating = Value
        End Set
    End Property

    Public Property Cast() As String
        Get
            Return _Cast
        End Get
        Set(ByVal Value As String)
            _Cast = Value
        End Set
    End Property

    Public Property Time() As String
        Get
            Return _Time
        End Get
        Set(ByVal Value As String)
            _Time = Value
        End Set
    End Property

    Public Property Director() As String
        Get
            Return _Director
        End Get
        Set(ByVal Value As String)
            _Director = Value
        End Set
    End Property

    Public Property Critics() As String
        Get
            Return _Critics
        End Get
        Set(ByVal Value As String)
            _Critics = Value
        End Set
    End Property

    Public Property BoxOffice() As String
        Get
            Return _BoxOffice
        End Get
        Set(ByVal Value As String)
            _BoxOffice = Value
        End Set
    End Property

    Public Property Users() As String
        Get
            Return _Users
        End Get
        Set(ByVal Value As String)
            _Users = Value
        End Set
    End Property

    Public Property Tracks() As String
        Get
            Return _Tracks
        End Get
        Set(ByVal Value As String)
            _Tracks = Value
        End Set
    End Property

    Public Property Country() As String
        Get
            Return _Country
        End Get
        Set(ByVal Value As String)
            _Country = Value
        End Set
    End Property

    Public Property Parental() As String
        Get
            Return _Parental
        End Get
        Set(ByVal Value As String)
            _Parental = Value
        End Set
    End Property

    Public Property Year() As String
        Get
            Return _Year
        End Get
        Set(ByVal Value As String)
            _Year = Value
        End Set
    End Property

    Public Property Comments() As String
        Get
            Return _Comments
        End Get
        Set(ByVal Value As String)
            _Comments = Value
        End Set
    End Property

    Public Property Quotes() As String
        Get
            Return _Quotes
        End Get
        Set(ByVal Value As String)
            _Quotes = Value
        End Set
    End Property

    Public Property ImdbLink() As String
        Get
            Return _ImdbLink
        End Get
        Set(ByVal Value As String)
            _ImdbLink = Value
        End Set
    End Property

    Public Property RecommendedTxt() As ArrayList
        Get
            Return _RecommendedTxt
        End Get
        Set(ByVal Value As ArrayList)
            _RecommendedTxt = Value
        End Set
    End Property

    Public Property MyRating() As String
        Get
            Return _MyRating
        End Get
        Set(ByVal Value As String)
            _MyRating = Value
        End Set
    End Property

    Public Property IsRated() As String
        Get
            Return _IsRated
        End Get
        Set(ByVal Value As String)
            _IsRated = Value
        End Set
    End Property

    Public Property TotalRatings() As String
        Get
            Return _TotalRatings
        End Get
        Set(ByVal Value As String)
            _TotalRatings = Value
        End Set
    End Property

    Public Property FoundInDB() As Boolean
        Get
            Return _FoundInDB
        End Get
        Set(ByVal Value As Boolean)
            _FoundInDB = Value
        End Set
    End Property


End Class

''' <summary>
''' Holds a title with the text and the two visibility flags for a rating label and picture. The
''' property name PicURatingVisbile is spelled as it stands, so callers must use that spelling.
''' </summary>
Public Class Rating

    Private _Title As String
    Private _LblURatingText As String
    Private _LblURatingVisible As Boolean
    Private _PicURatingVisbile As Boolean

    Public Property Title() As String
        Get
            Return _Title
        End Get
        Set(ByVal Value As String)
            _Title = Value
        End Set
    End Property

    Public Property LblURatingText() As String
        Get
            Return _LblURatingText
        End Get
        Set(ByVal Value As String)
            _LblURatingText = Value
        End Set
    End Property

    Public Property LblURatingVisible() As Boolean
        Get
            Return _LblURatingVisible
        End Get
        Set(ByVal Value As Boolean)
            _LblURatingVisible = Value
        End Set
    End Property

    Public Property PicURatingVisbile() As Boolean
        Get
            Return _PicURatingVisbile
        End Get
        Set(ByVal Value As Boolean)
            _PicURatingVisbile = Value
        End Set
    End Property

End Class

''' <summary>
''' Progress data for an event: Value defaults to 0 and Text to an empty string, and the constructor
''' sets both.
''' </summary>
Public Class ProgressEventArgs
    Inherits EventArgs

    Private _value As Integer = 0
    Private _text As String = String.Empty

    Public Property Value() As Integer
        Get
            Return _value
        End Get
        Set(ByVal Value As Integer)
            _value = Value
        End Set
    End Property

    Public Property Text() As String
        Get
            Return _text
        End Get
        Set(ByVal Value As String)
            _text = Value
        End Set
    End Property

    Public Sub New(ByVal text As String, ByVal value As Integer)
        _text = text
        _value = value
    End Sub

    ''' <summary>
    ''' Returns only the text, so the numeric value does not appear wherever this object is shown by
    ''' its string form.
    ''' </summary>
    Public Overrides Function ToString() As String
        Return Me._text
    End Function

End Class
