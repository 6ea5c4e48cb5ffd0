' Finds a film on Cinemagia and fills the inherited film fields from its page. SearchFilm turns
' the year into a number, sets the search address and calls the base GetLink, then fetches the
' page that Link ends up holding and passes it to CinemagiaFindInfo. FindCinemagiaFilm turns a
' results page into one film address by comparing titles and a four-year window around the wanted
' year. CinemagiaFindInfo runs four extractions as parallel tasks while it reads the rating and
' cast, then keeps each task's result only if it finishes within ten seconds. Each stage catches
' its own exceptions, so a failure leaves fields as they were.
Imports System.Text.RegularExpressions

Public Class Cinemagia : Inherits SearchEngine

#Region " Constructors "
    Sub New(ByVal SC As Film.FilmSearchCriteria)
        MyBase.New(SC)
    End Sub
    Public Overrides ReadOnly Property Source() As EnumSource
        Get
            Return EnumSource.Cinemagia
        End Get
    End Property
#End Region

#Region " Functions "
    Public Overrides Sub SearchFilm()
        Try
            ' NameYear ends up as Year parsed as an integer, or 0 when Year does not parse,
            ' because Integer.TryParse writes 0 to its output on failure.
            Dim aYear As Integer = NameYear
            Integer.TryParse(Year, aYear)
            NameYear = aYear

            'Cinemagia search page 
            BaseUrl = "http://www.cinemagia.ro/cauta/?q="
            ' GetLink runs after BaseUrl is assigned above, and Link is read only once it returns;
            ' an empty Link skips the page fetch.
            GetLink(EnumSource.Cinemagia, True, False)

            If Not String.IsNullOrEmpty(Link) Then
                Html = FindUtils.GetHtml(Link)

                CinemagiaFindInfo(Html)
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Returns the address of the first of at most three results whose title matches a wanted name
    ''' and whose year is in the window, or an empty string otherwise.
    ''' </summary>
    Public Overrides Function FindCinemagiaFilm(ByVal WebSource As String) As String

        Try
            Dim Link As String = String.Empty
            Dim Name As String = String.Empty
            Dim aYear As String = String.Empty
            Dim aNextYear As String = String.Empty
            Dim aPreviousYear As String = String.Empty
            Dim aPrePreviousYear As String = String.Empty

            ' Line feeds are removed first so that the lazy .*? parts of the pattern below, which
            ' do not cross newlines, can span a whole result entry.
            WebSource = FindUtils.RemoveLineFeedsFrom(WebSource)

            ' Each match runs from a film address to its closing quote, skips ahead to the next
            ' jpg or png image, and takes the text after the next > up to the first ) as Name.
            ' Name can therefore still carry markup and the opening bracket of a year.
            Dim fCinemagiaLinks As New Regex("(?<Link>http://www.cinemagia.ro/filme/.*?)\x22.*?\.(?:jpg|png).*?>(?<Name>.*?)\)", RegexOptions.IgnoreCase Or RegexOptions.Compiled)

            Dim FullListMatch As MatchCollection = fCinemagiaLinks.Matches(WebSource)
            Dim Loop1 As Integer = 0
            'Loop for every link

            For Each NextMatch As Match In FullListMatch
                Link = NextMatch.Groups("Link").ToString
                Name = NextMatch.Groups("Name").ToString
                Dim fFilmYear As Regex = New Regex("[0-9]{4}", RegexOptions.IgnoreCase Or RegexOptions.Compiled)
                ' The first run of four digits in Name is taken as the result's year.
                Dim uYear As Match = fFilmYear.Match(Name)

                If uYear.Success Then
                    aYear = uYear.Value.ToString
                Else
                    aYear = String.Empty
                End If

                ' The window holds the wanted year, the year after it and the two years before it,
                ' so Year 2010 accepts 2008 to 2011. If CInt cannot convert Year, these bounds
                ' stay empty. The Integer sums are stored as strings so that they can be compared
                ' directly with aYear.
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

                Try
                    aPrePreviousYear = CInt(aPreviousYear) - 1
                Catch ex As Exception
                    aPrePreviousYear = String.Empty
                End Try

                'Strip the year away
                If Name.Contains("<") Then
                    ' Cuts Name at the first <, which drops any markup that follows the title.
                    Name = Name.Substring(0, Name.IndexOf("<"))
                End If

                'check with normal search case
                If FindUtils.AreTheSame(Name, SearchName) OrElse FindUtils.AreTheSame(Name.Replace(":", "").Replace("-", ""), SearchName.Replace(":", "").Replace("-", "")) Then
                    ' A title match is not enough on its own: the result is returned only when
                    ' Is0OrEmpty(Year) is False and its year is in the window. Because WebName
                    ' sits in the ElseIf, WebName is not tried for a result whose title matched
                    ' SearchName.
                    If Not FindUtils.Is0OrEmpty(Me.Year) AndAlso (Me.Year = aYear OrElse aNextYear = aYear OrElse aPrePreviousYear = aYear OrElse aPreviousYear = aYear) Then
                        'Found the exact entry and year  
                        Return Link
                    End If
                ElseIf Not String.IsNullOrEmpty(WebName) Then

                    'wrong name  do not check other criterias
                    If (FindUtils.AreTheSame(Name, WebName) OrElse FindUtils.AreTheSame(Name.Replace(":", "").Replace("-", ""), WebName.Replace(":", "").Replace("-", ""))) AndAlso Not FindUtils.Is0OrEmpty(Me.Year) AndAlso (Me.Year = aYear OrElse aNextYear = aYear OrElse aPrePreviousYear = aYear OrElse aPreviousYear = aYear) Then
                        'Found the exact entry and year
                        Return Link
                    End If

                End If
                ' Alternative names are tried for every result that has not returned yet, with the
                ' same colon and dash stripping and the same year window.
                If AlternativeName.Count <> 0 Then
                    'Not found the exact entry, let's try the alternative names that we stored previously

                    For Each AlternativeCleanName As String In AlternativeName

                        If FindUtils.AreTheSame(Name, AlternativeCleanName) OrElse FindUtils.AreTheSame(Name.Replace(":", "").Replace("-", ""), AlternativeCleanName.Replace(":", "").Replace("-", "")) Then
                            If Not FindUtils.Is0OrEmpty(Me.Year) AndAlso (Me.Year = aYear OrElse aNextYear = aYear OrElse aPrePreviousYear = aYear OrElse aPreviousYear = aYear) Then
                                Return Link
                            End If
                        End If
                    Next
                End If

                'Try to see if we find the entry within the first 3 results
                If Loop1 = 2 Then Exit For
                ' The exit test above runs after each result has been examined, so only the
                ' results at Loop1 0, 1 and 2 (the first three) are ever considered.
                Loop1 += 1
            Next
        Catch ex As Exception

        End Try

        'We didn't find anything, return string.empty
        Return String.Empty
    End Function

    ''' <summary>
    ''' Extracts details from a film page into the inherited fields and always returns True.
    ''' </summary>
    Private Function CinemagiaFindInfo(ByVal UrlContent As String) As Boolean
        Dim taskTimeout As TimeSpan = TimeSpan.FromMilliseconds(10000)
        ' Removes double spaces, line feeds, carriage returns and tabs. The task lambdas below
        ' capture this cleaned string.
        UrlContent = UrlContent.Replace("  ", "").Replace(Convert.ToChar(10), "").Replace(Convert.ToChar(13), "").Replace(Convert.ToChar(9), "")

        ' Each task is created and started at once, so the extractions overlap with the rating and
        ' cast work below. Each task catches its own exception and yields an empty string (Nothing
        ' for the photo strip), so Wait never rethrows.
        Dim taskPoster As Task(Of String) = New Task(Of String)(Function()
                                                                    Try
                                                                        Return FindUtils.FindPoster(EnumSource.Cinemagia, UrlContent)
                                                                    Catch ex As Exception
                                                                        Return String.Empty
                                                                    End Try
                                                                End Function)
        taskPoster.Start()

        Dim taskPlot As Task(Of String) = New Task(Of String)(Function()
                                                                  Try
                                                                      Return FindUtils.FindPlot(EnumSource.Cinemagia, UrlContent)
                                                                  Catch ex As Exception
                                                                      Return String.Empty
                                                                  End Try
                                                              End Function)
        taskPlot.Start()

        Dim taskPhotoStrip As Task(Of ArrayList) = New Task(Of ArrayList)(Function()
                                                                              Try
                                                                                  Return FindUtils.FindPhotoStrip(EnumSource.Cinemagia, UrlContent, "")
                                                                              Catch ex As Exception
                                                                                  Return Nothing
                                                                              End Try
                                                                          End Function)
        taskPhotoStrip.Start()

        Dim taskRuntime As Task(Of String) = New Task(Of String)(Function()
                                                                     Try
                                                                         Return FindUtils.FindRuntime(EnumSource.Cinemagia, UrlContent)
                                                                     Catch ex As Exception
                                                                         Return String.Empty
                                                                     End Try
                                                                 End Function)
        taskRuntime.Start()

        Dim UserRating As Double = 0

        Try
            Dim cUser As String = FindUtils.FindUsers(EnumSource.Cinemagia, UrlContent)
            If Not String.IsNullOrEmpty(cUser) Then
                ' Parsing uses the invariant culture so that a dot decimal parses on any locale.
                ' The value is rounded to two places and then halved, so 8.46 becomes 4.23 before
                ' Replace5RatingToLetter. Any failure resets it to 0.
                UserRating = Math.Round(Double.Parse(cUser, System.Globalization.CultureInfo.InvariantCulture), 2)
                UserRating = UserRating / 2
            End If
        Catch ex As Exception
            UserRating = 0
        End Try

        Me.Users = FindUtils.Replace5RatingToLetter(UserRating)

#Region "Find Cast"
        'find director
        If My.Settings.FindCastPics Then
            Dim cDirectorLink As String = String.Empty
            '<div id="hl_regizor">Director: </span>            <a href="http://www.cinemagia.ro/oameni/peter-jackson-24/">Peter Jackson</a>
            '        </div>
            FindUtils.FindCast(EnumSource.Cinemagia, UrlContent, True)
        End If
#End Region

        ' The waits run one after another, each up to ten seconds, so if every task stalls this
        ' can block about forty seconds. A task that times out leaves its field unchanged.
        If taskPoster.Wait(taskTimeout) Then Me.Pic = taskPoster.Result

        If taskPlot.Wait(taskTimeout) Then Me.Plot = taskPlot.Result

        If taskPhotoStrip.Wait(taskTimeout) Then Me.PhotoStrip = taskPhotoStrip.Result

        If taskRuntime.Wait(taskTimeout) Then Me.Time = taskRuntime.Result

        Return True
    End Function
#End Region
End Class
