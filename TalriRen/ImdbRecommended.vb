' Collects up to five recommended titles and picture URLs from an already fetched page held in
' _doc, trying three regex layouts in turn. Each later layout runs only when the earlier ones left
' the inherited Recomended list empty. Pictures go into Recomended and titles into RecomendedTxt.
' Each picture is added together with its title, so the two lists stay index-aligned.
Imports System.Text.RegularExpressions

Public Class ImdbRecommended
    Inherits SearchEngine

    ''' <summary>
    ''' Page text supplied by the caller; SearchFilm only reads it and does not fetch anything
    ''' itself.
    ''' </summary>
    Private _doc As String

    Sub New(ByVal SC As Film.FilmSearchCriteria, ByVal doc As String)
        MyBase.New(SC)
        _doc = doc
    End Sub

    Public Overrides ReadOnly Property Source() As EnumSource
        Get
            Return EnumSource.ImdbRecommended
        End Get
    End Property

    Public Overrides Sub SearchFilm()
        Try
            Dim recommendedPic As String = String.Empty
            ' First layout: picture URLs and titles come from two separate regexes. The loop below
            ' pairs them by position, so the i-th picture is taken to belong to the i-th title.
            Dim regex As New Regex("IMAGE.*(?<recommendedpic>http.*.jpg)", RegexOptions.IgnoreCase Or RegexOptions.Compiled)
            Dim regexRecTitle As New Regex("title\x22>(?<recommended>.*)</A", RegexOptions.IgnoreCase Or RegexOptions.Compiled)
            Dim Match As MatchCollection = regex.Matches(_doc)
            Dim MatchRecTitle As MatchCollection = regexRecTitle.Matches(_doc)
            Try
                For i As Integer = 0 To Match.Count - 1
                    Dim M As Match = Match(i)
                    ' If there are fewer title matches than picture matches, this indexing throws.
                    ' The outer Catch then ends the loop and keeps the pairs already added.
                    Dim MRecTitle As Match = MatchRecTitle(i)
                    recommendedPic = M.Groups("recommendedpic").ToString

                    Try
                        ' Keeps the URL up to the first "V1" and appends a fixed suffix. When "V1"
                        ' is absent, IndexOf gives -1, Substring throws, and the original URL is
                        ' kept.
                        recommendedPic = recommendedPic.Substring(0, recommendedPic.IndexOf("V1")) + "V1._SX640_SY427_.jpg"
                    Catch ex As Exception
                    End Try

                    ' Titles of 40 characters or more (after turning &amp; into &) are skipped, so
                    ' fewer than five pairs may be added.
                    If MRecTitle.Groups("recommended").ToString.Replace("&amp;", "&").Length < 40 Then
                        RecomendedTxt.Add(MRecTitle.Groups("recommended").ToString.Replace("&amp;", "&"))
                        Recomended.Add(recommendedPic)
                    End If

                    ' Stops after index 4, so at most five matches are examined.
                    If i = 4 Then
                        Exit For
                    End If
                Next
            Catch ex As Exception
            End Try

            ' Second layout, tried only when the first added nothing. It allows titles of up to 59
            ' characters and skips a picture already in the list.
            If Recomended.Count = 0 Then
                regex = New Regex("BACKGROUND.*(?<recommendedpic>http.*.jpg)", RegexOptions.IgnoreCase Or RegexOptions.Compiled)
                regexRecTitle = New Regex("title(=\x22|=)(?<recommended>.*?)(\x22|>)", RegexOptions.IgnoreCase Or RegexOptions.Compiled)
                Match = regex.Matches(_doc)
                MatchRecTitle = regexRecTitle.Matches(_doc)
                Try
                    For i As Integer = 0 To Match.Count - 1
                        Dim M As Match = Match(i)
                        Dim MRecTitle As Match = MatchRecTitle(i)
                        recommendedPic = M.Groups("recommendedpic").ToString

                        Try
                            recommendedPic = recommendedPic.Substring(0, recommendedPic.IndexOf("V1")) + "V1._SX640_SY427_.jpg"
                        Catch ex As Exception
                        End Try

                        If Not Recomended.Contains(recommendedPic) Then
                            If MRecTitle.Groups("recommended").ToString.Replace("&amp;", "&").Length < 60 Then
                                Recomended.Add(recommendedPic)
                                RecomendedTxt.Add(MRecTitle.Groups("recommended").ToString.Replace("&amp;", "&"))
                            End If
                        End If

                        If i = 4 Then
                            Exit For
                        End If
                    Next
                Catch ex As Exception
                End Try
            End If

            If Recomended.Count = 0 Then

                ' Third layout: title and picture come from the same match, so no pairing by index
                ' between two regexes is needed here.
                regex = New Regex("alt=\x22(?<RecTitle>.*?)\x22 src=.*(?<RecPic>http.*)\x22", RegexOptions.IgnoreCase Or RegexOptions.Compiled)

                Match = regex.Matches(_doc)
                Try
                    For i As Integer = 0 To Match.Count - 1
                        Dim M As Match = Match(i)
                        recommendedPic = M.Groups("RecPic").ToString
                        Try
                            recommendedPic = recommendedPic.Substring(0, recommendedPic.IndexOf("V1")) + "V1._SX640_SY427_.jpg"
                        Catch ex As Exception
                        End Try

                        If Not Recomended.Contains(recommendedPic) Then
                            If M.Groups("RecTitle").ToString.Replace("&amp;", "&").Length < 60 Then
                                Recomended.Add(recommendedPic)
                                RecomendedTxt.Add(M.Groups("RecTitle").ToString.Replace("&amp;", "&"))
                            End If
                        End If

                        If i = 4 Then
                            Exit For
                        End If
                    Next
                Catch ex As Exception
                End Try

            End If

        Catch ex As Exception
        End Try
    End Sub

End Class
