' Stand-in for IMDb's pages (www.imdb.com), in the shapes TalriRen's parsers read (Imdb.vb,
' FindUtils, FindSemiManual, CastPics, DirectorInfo): the find page, a film's title page and its
' subpages, a person's page and biography. Built from the catalogue on each request.

''' <summary>
''' The IMDb pages. Tags that a parser reads line by line stand on their own lines.
''' </summary>
Public Module ImdbPages
    Private Const Site As String = "http://www.imdb.com"

    ''' <summary>
    ''' /find?q=…: a "Titles" list with the catalogue films whose titles hold every word of q, each
    ''' row carrying its fn_al_tt_N marker on the picture link and on the title link.
    ''' </summary>
    Public Function FindPage(ByVal query As String) As String
        Dim page As New StringBuilder
        page.Append("<html><head>" & vbLf & "<title>Find - IMDb</title>" & vbLf & "</head><body>" & vbLf)
        Dim found As List(Of XElement) = Catalogue.Search(query)
        If found.Count = 0 Then
            page.Append("<h1 class=""findHeader"">No results found for """ & Web.HttpUtility.HtmlEncode(query) & """</h1>" & vbLf)
        Else
            page.Append("<h3 class=""findSectionHeader"">Titles</h3>" & vbLf & "<table class=""findList"">" & vbLf)
            For n As Integer = 1 To found.Count
                Dim film As XElement = found(n - 1)
                Dim link As String = "/title/" & film.@id & "/?ref_=fn_al_tt_" & n
                page.Append("<tr class=""findResult""><td class=""primary_photo""><a href=""" & link & """ ><img src=""" & Site & "/images/" & film.@id & ".jpg"" /></a></td>" &
                            "<td class=""result_text""><a href=""" & link & """ >" & film.@title & "</a> (" & film.@year & ") </td></tr>" & vbLf)
            Next
            page.Append("</table>" & vbLf)
        End If
        Return page.Append("</body></html>" & vbLf).ToString()
    End Function

    ''' <summary>
    ''' /title/tt…/: title and year, rating, runtime, poster, summary, director, five
    ''' recommendations, cast with pictures and characters, storyline, genres and country.
    ''' </summary>
    Public Function TitlePage(ByVal film As XElement) As String
        Dim page As New StringBuilder
        page.Append("<html><head>" & vbLf & "<title>" & film.@title & " (" & film.@year & ") - IMDb</title>" & vbLf)
        page.Append("<link rel=""canonical"" href=""" & Site & "/title/" & film.@id & "/"" />" & vbLf & "</head><body>" & vbLf)
        page.Append("<div class=""title_block""><h1>" & film.@title & "</h1>" & vbLf)
        page.Append("<span itemprop=""ratingValue"">" & film.@rating & "</span>/10" & vbLf)
        page.Append("<time datetime=""PT" & film.@minutes & "M"">" & film.@minutes & " min</time></div>" & vbLf)
        page.Append("<div class=""poster""><img alt=""" & film.@title & " Poster"" title=""" & film.@title & " Poster""" & vbLf)
        page.Append("src=""" & Site & "/images/" & film.@id & ".jpg"" /></div>" & vbLf)
        page.Append("<div class=""summary_text"" itemprop=""description"">" & vbLf & Summary(film) & vbLf & "</div>" & vbLf)
        page.Append("<div class=""credit_summary_item""><h4 class=""inline"">Director:</h4>" & vbLf)
        page.Append("<a href=""/name/" & film.@director & "/?ref_=tt_ov_dr"">" & Catalogue.PersonName(film.@director) & "</a></div>" & vbLf)
        page.Append("<div class=""rec_block""><h2>People who liked this also liked...</h2>" & vbLf)
        For Each id As String In film.@recs.Split(" "c)
            page.Append("<div class=""rec_item""><a href=""/title/" & id & "/?ref_=tt_rec_tti"">" & vbLf)
            page.Append("<img alt=""" & Catalogue.Find(id).@title & """ class=""small"" loadlate=""" & Site & "/images/" & id & ".jpg"" /></a></div>" & vbLf)
        Next
        page.Append("</div>" & vbLf & "<table class=""cast_list"">" & vbLf & "<tr><td colspan=""2""><h4>Cast</h4></td></tr>" & vbLf)
        Dim n As Integer = 1
        For Each member As XElement In film.Elements("cast")
            Dim id As String = member.@person
            Dim name As String = Catalogue.PersonName(id)
            page.Append("<tr><td class=""primary_photo""><a href=""/name/" & id & "/?ref_=tt_cl_i" & n & """><img alt=""" & name & """ class=""loadlate"" loadlate=""" & Site & "/images/" & id & ".jpg"" /></a></td>" & vbLf)
            page.Append("<td><a href=""/name/" & id & "/?ref_=tt_cl_t" & n & """>" & name & "</a></td><td class=""character""><div>" & member.@as & "</div></td></tr>" & vbLf)
            n += 1
        Next
        page.Append("</table>" & vbLf & "<h2>Storyline</h2>" & vbLf)
        ' The storyline's credit is always the fixed text "Written by the catalogue", whereas IMDb
        ' signs each storyline with the name of the user who wrote it.
        page.Append("<div class=""inline canwrap""><p>" & vbLf & film.<plot>.Value & "<em class=""nobr"">Written by the catalogue</em></p></div>" & vbLf)
        page.Append("<div class=""see-more""><h4 class=""inline"">Genres:</h4>" & vbLf)
        For Each genre As String In film.@genres.Split(","c)
            page.Append("<a href=""/genre/" & genre & "?ref_=tt_stry_gnr""><span itemprop=""genre"">" & genre & "</span></a>" & vbLf)
        Next
        page.Append("</div>" & vbLf & "<div class=""txt-block""><h4 class=""inline"">Country:</h4>" & vbLf)
        page.Append("<a href=""/country/" & film.@country.ToLowerInvariant() & "?ref_=tt_dt_dt"">" & film.@country & "</a>" & vbLf & "</div>" & vbLf)
        Return page.Append("</body></html>" & vbLf).ToString()
    End Function

    ''' <summary>
    ''' The subpages of /title/tt…/: parentalguide, business, mediaindex, quotes and reviews;
    ''' Nothing for any other name.
    ''' </summary>
    Public Function SubPage(ByVal film As XElement, ByVal name As String) As String
        Dim head As String = "<html><head>" & vbLf & "<title>" & film.@title & " (" & film.@year & ") - IMDb</title>" & vbLf & "</head><body>" & vbLf
        Dim body As New StringBuilder
        Select Case name
            Case "parentalguide"
                body.Append("<h4>Certification</h4>" & vbLf)
                For Each certificate As String In film.@certificates.Split(","c)
                    body.Append("<a href=""/search/title?certificates=" & certificate.Substring(certificate.IndexOf(":"c) + 1) & """>" & certificate & "</a>" & vbLf)
                Next
            Case "business"
                body.Append("<h5>Gross</h5>" & vbLf & film.@gross & " (USA)" & vbLf)
            Case "mediaindex"
                body.Append("<h1>Photo Gallery</h1>" & vbLf)
                Dim cast As XElement() = film.Elements("cast").ToArray()
                For n As Integer = 1 To 4
                    body.Append("<a href=""/title/" & film.@id & "/mediaviewer/rm" & n & """ title=""" & Catalogue.PersonName(cast((n - 1) Mod cast.Length).@person) & " in " & film.@title & """>" &
                                "<img src=""" & Site & "/images/" & film.@id & "-s" & n & ".jpg"" /></a>" & vbLf)
                Next
            Case "quotes"
                body.Append("<div class=""quote soda"" id=""qt0000001"">" & vbLf)
                body.Append("<p><span class=""character"">" & film.<quote>.@as & "</span>:" & vbLf & film.<quote>.Value & "</p>" & vbLf)
                body.Append("<div class=""actions"">Share this</div>" & vbLf & "</div>" & vbLf)
            Case "reviews"
                body.Append("<div class=""review-container""><h2>" & film.@review & "</h2></div>" & vbLf)
            Case Else
                Return Nothing
        End Select
        Return head & body.ToString() & "</body></html>" & vbLf
    End Function

    ''' <summary>
    ''' /name/nm…: portrait and four known-for films.
    ''' </summary>
    Public Function NamePage(ByVal person As XElement) As String
        Dim page As New StringBuilder
        page.Append("<html><head>" & vbLf & "<title>" & person.@name & " - IMDb</title>" & vbLf & "</head><body>" & vbLf)
        page.Append("<div class=""image""><a href=""/name/" & person.@id & "/mediaviewer"" id=""name-poster"">" & vbLf)
        page.Append("<img alt=""" & person.@name & " Picture"" src=""" & Site & "/images/" & person.@id & ".jpg"" /></a></div>" & vbLf)
        page.Append("<h2>Known For</h2>" & vbLf)
        For Each id As String In person.@knownfor.Split(" "c)
            page.Append("<div class=""knownfor-title""><img class=""loadlate"" loadlate=""" & Site & "/images/" & id & ".jpg""" & vbLf)
            page.Append("alt=""" & Catalogue.Find(id).@title & """ /></div>" & vbLf)
        Next
        page.Append("<h2>Filmography</h2>" & vbLf)
        For Each film As XElement In Catalogue.Films.Where(Function(f) f.@director = person.@id OrElse f.Elements("cast").Any(Function(c) c.@person = person.@id))
            page.Append("<div class=""filmo-row""><a href=""/title/" & film.@id & "/"">" & film.@title & "</a> (" & film.@year & ")</div>" & vbLf)
        Next
        Return page.Append("</body></html>" & vbLf).ToString()
    End Function

    ''' <summary>
    ''' /name/nm…/bio: the mini biography.
    ''' </summary>
    Public Function BioPage(ByVal person As XElement) As String
        Return "<html><head>" & vbLf & "<title>" & person.@name & " - Biography - IMDb</title>" & vbLf & "</head><body>" & vbLf &
               "<h4 class=""li_group"">Mini Biography</h4>" & vbLf & "<div class=""soda""><p>" & person.<bio>.Value & "</p></div>" & vbLf &
               "</body></html>" & vbLf
    End Function

    ''' <summary>
    ''' The plot's first sentence.
    ''' </summary>
    Public Function Summary(ByVal film As XElement) As String
        ' The summary here is cut from the storyline text: it runs up to and including the first
        ' period that is followed by a space, or is the whole plot when there is no such period.
        ' IMDb shows a summary written separately from its storyline.
        Dim plot As String = film.<plot>.Value
        Dim cut As Integer = plot.IndexOf(". ")
        Return If(cut < 0, plot, plot.Substring(0, cut + 1))
    End Function
End Module
