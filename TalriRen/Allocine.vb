' Looks up a film on Allocine and fills in its ratings, cast and recommendations. SearchFilm
' drives the flow: it searches Google first and falls back to Allocine's own search, then loads
' the chosen film page and its similar-films page. FindAllocineFilm reads the BaseUrl that
' SearchFilm set before each GetLink call to decide which result format it is parsing. ExtractLink
' accepts a candidate only when its cleaned title matches the search name, the web name or an
' alternative name, and its year is within one of the target year.
Imports System.Text.RegularExpressions

#Region "Allocine Class"
Public Class Allocine
  Inherits SearchEngine

  Public Overrides ReadOnly Property Source() As EnumSource
    Get
      Return EnumSource.Allocine
    End Get
  End Property

  Public Sub New(ByVal SC As Film.FilmSearchCriteria)
    MyBase.New(SC)
  End Sub

#Region "Search & Find IDs"
  Public Overrides Sub SearchFilm()
    ' Any exception ends the search silently, leaving whatever fields were already set.
    Try
      ' Google is skipped when FindUtils reports it dead; the query appends "+allocine" so
      ' Allocine pages rank in the results.
      If Not FindUtils.IsGoogleDead Then
        BaseUrl = "https://www.google.com/search?hl=iw&q="
        EndOfUrl = "+allocine&meta="
        GetLink(EnumSource.Allocine, False, False)
      End If

      ' An empty Link after the Google attempt triggers a second lookup against Allocine's own
      ' search page, with no URL suffix.
      If String.IsNullOrEmpty(Link) Then
        BaseUrl = "http://www.allocine.fr/recherche/?q="
        EndOfUrl = ""
        GetLink(EnumSource.Allocine, False, False)
      End If

      Dim WebSource As String = String.Empty
      If Not String.IsNullOrEmpty(Link) Then
        WebSource = FindUtils.GetHtml(Link)
        AllocineWeb2FindInfo(WebSource)

        ' Strips the page prefix and ".html" to leave the film id, e.g.
        ' ".../fichefilm_gen_cfilm=12345.html" becomes "12345", which is then placed in the
        ' similar-films URL.
        Link = Link.Replace("http://www.allocine.fr/film/fichefilm_gen_cfilm=", "").Replace(".html", "")
        Link = "http://www.allocine.fr/film/fichefilm-" + Link + "/similaire/"
        WebSource = FindUtils.GetHtml(Link)

        If Not String.IsNullOrEmpty(WebSource) Then
          Dim tmpRecom As New ArrayList
          ' The first list item becomes Recomended, and the second, if present, becomes
          ' RecomendedTxt.
          tmpRecom = FindUtils.FindRecommended(EnumSource.Allocine, WebSource)
          If Not IsNothing(tmpRecom) Then
            If Not tmpRecom.Count.Equals(0) Then
              Recomended = tmpRecom.Item(0)
              If tmpRecom.Count > 1 Then
                RecomendedTxt = tmpRecom.Item(1)
              End If
            End If
          End If
        End If
      End If
    Catch ex As Exception
    End Try
  End Sub

  Private Sub AllocineWeb2FindInfo(ByVal UrlContent As String)
    Critics = FindUtils.FindCritics(EnumSource.Allocine, UrlContent)
    ' Ratings are parsed with the invariant culture so that a "." decimal point works whatever the
    ' machine locale, then mapped from a 5-point scale to a letter.
    If Not String.IsNullOrEmpty(Critics) Then Critics = FindUtils.Replace5RatingToLetter(Double.Parse(Critics, System.Globalization.CultureInfo.InvariantCulture))
    Users = FindUtils.FindUsers(EnumSource.Allocine, UrlContent)
    If Not String.IsNullOrEmpty(Users) Then Users = FindUtils.Replace5RatingToLetter(Double.Parse(Users, System.Globalization.CultureInfo.InvariantCulture))

    FindUtils.FindCast(EnumSource.Allocine, UrlContent, True)
  End Sub

  Public Overrides Function FindAllocineFilm(ByVal WebSource As String) As String
    ' Google results are title/link pairs, and only titles containing "- AlloCin" are considered;
    ' the text before that marker is the candidate name.
    If BaseUrl.Contains("google") Then
      Dim tmpName As String = String.Empty
      Dim tmpYear As String = String.Empty
      Dim ResGoogle As New Dictionary(Of String, String)
      ResGoogle = FindUtils.GetGoogleResults(WebSource)
      For Each kvp As KeyValuePair(Of String, String) In ResGoogle
        If kvp.Key.IndexOf("- AlloCin") < 0 Then Continue For
        tmpName = kvp.Key.Substring(0, kvp.Key.IndexOf("- AlloCin"))
        ' A year is sought only when the title contains "19" or "20". When several four-digit
        ' numbers appear, the second is taken, so "2001 : l'odyssée de l'espace (1968)" yields
        ' "1968".
        If tmpName.Contains("19") OrElse tmpName.Contains("20") Then
          Dim rYear As New Regex("(?<Year>[0-9]{4})", RegexOptions.IgnoreCase Or RegexOptions.Compiled)
          Dim mcYear As MatchCollection = rYear.Matches(tmpName)
          If mcYear.Count = 0 Then
            tmpYear = String.Empty
          Else
            Dim mYear As Match
            If mcYear.Count > 1 Then
              mYear = mcYear.Item(1)
            Else
              mYear = mcYear.Item(0)
            End If
            tmpYear = mYear.Groups("Year").ToString
          End If
        Else
          tmpYear = String.Empty
        End If
        Dim tmpLinkUppercase = ExtractLink(tmpName, tmpYear, kvp.Value)
        If tmpLinkUppercase <> String.Empty Then Return "http://" + tmpLinkUppercase
      Next
    Else
      Dim tmplist As New ArrayList
      Dim tmpName As String = String.Empty
      Dim tmpYear As String = String.Empty

      tmplist = FindUtils.GetAllocineResults(WebSource)

      For Each tmpResult As FindUtils.LinkResult In tmplist
        Dim tmpLinkUppercase As String = ExtractLink(tmpResult.Title, tmpResult.Year, tmpResult.Link)
        ' Allocine results are prefixed with the Allocine host, and the first accepted one wins.
        If tmpLinkUppercase <> String.Empty Then Return "http://www.allocine.fr" + tmpLinkUppercase
      Next
    End If

    Return String.Empty
  End Function

  ''' <summary>
  ''' Returns Link when the candidate matches on name and year, or an empty string otherwise.
  ''' </summary>
  Private Function ExtractLink(name As String, tmpYear As String, Link As String) As String

    Dim Above, Under As String
    Above = String.Empty
    Under = String.Empty

    ' The title is cut at the first "(" and at the first "â€" sequence, dropping anything after
    ' either one.
    If name.Contains("(") Then name = name.Substring(0, name.IndexOf("("))
    If name.Contains("â€") Then name = name.Substring(0, name.IndexOf("â€"))
    name = name.Replace("<em>", "").Replace("</em>", "").Replace("IMDb - ", "").TrimEnd(CChar(" "))
    name = name.Replace("<b>", "").Replace("</b>", "")
    ' Removes one span running from the first "<" to the first ">" when the ">" comes after the
    ' "<".
    If name.IndexOf(">") >= 0 AndAlso name.IndexOf(">") + 1 > name.IndexOf("<") Then name = name.Remove(name.IndexOf("<"), name.IndexOf(">") + 1 - name.IndexOf("<"))
    name = FindUtils.CleanName(name)
    name = name.Replace(Chr(194), "-").Replace(Chr(183), "")
    name = name.Replace("¨ ", "")

    If name.Contains(" - f") Then name = name.Substring(0, name.IndexOf(" - f"))

    ' Commas are dropped unless the searched name itself contains one.
    If Not SearchName.Contains(",") Then name = name.Replace(",", "")
    Try
      ' Above and Under are Year ±1, so Year "1999" accepts 1998 to 2000; a non-numeric Year
      ' leaves both empty.
      Above = (CInt(Year) + 1).ToString
    Catch ex As Exception
      Above = String.Empty
    End Try
    Try
      Under = (CInt(Year) - 1).ToString
    Catch ex As Exception
      Under = String.Empty
    End Try
    '-- Search with the SearchName --
    '---------------------------------
    If FindUtils.AreTheSame(name, SearchName) OrElse FindUtils.AreTheSame(name.Replace(":", "").Replace("-", ""), SearchName.Replace(":", "").Replace("-", "")) Then
      ' A name match still needs a nonempty, nonzero Year that is within one of tmpYear.
      If Not FindUtils.Is0OrEmpty(Year) AndAlso (Year = tmpYear OrElse Above = tmpYear OrElse Under = tmpYear) Then Return Link

      '-- Search with WebName --
      '-------------------------
    ElseIf Not String.IsNullOrEmpty(WebName) Then
      If FindUtils.AreTheSame(name, WebName) OrElse FindUtils.AreTheSame(name.Replace(":", "").Replace("-", ""), WebName.Replace(":", "").Replace("-", "")) Then
        If Not FindUtils.Is0OrEmpty(Year) AndAlso (Year = tmpYear OrElse Above = tmpYear OrElse Under = tmpYear) Then Return Link
      End If

      '-- Search with AlternativeTitle --
      '----------------------------------
    End If
    ' Alternative names are still tried after a failed SearchName or WebName match.
    If AlternativeName.Count <> 0 Then
      For Each AltName As String In AlternativeName
        If FindUtils.AreTheSame(name, AltName) OrElse FindUtils.AreTheSame(name.Replace(":", "").Replace("-", ""), AltName.Replace(":", "").Replace("-", "")) Then
          If Not FindUtils.Is0OrEmpty(Year) AndAlso (Year = tmpYear OrElse Above = tmpYear OrElse Under = tmpYear) Then Return Link
        End If
      Next
    End If

    ' An empty result makes the callers move on to the next candidate.
    Return String.Empty
  End Function
#End Region
End Class
#End Region
