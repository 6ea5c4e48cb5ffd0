' Looks up a film or TV series on Metacritic and copies critic and user scores into the inherited
' fields when the page title matches the wanted name. After calling the inherited GetLink,
' SearchFilm reads the page from Html. It then checks the page's og:title against SearchName,
' WebName and each alternative name.
Imports System.Text.RegularExpressions

Public Class MetaCritic
    Inherits SearchEngine
    ''' <summary>
    ''' Holds the last og:title match; only SearchFilm uses it.
    ''' </summary>
    Dim m As System.Text.RegularExpressions.Match

    Sub New(ByVal SC As Film.FilmSearchCriteria)
        MyBase.New(SC)
    End Sub

    Public Overrides ReadOnly Property Source() As EnumSource
        Get
            Return EnumSource.MetaCritic
        End Get
    End Property

    Public Overrides Sub SearchFilm()
        Try

            Dim i As Integer
            ' A non-numeric Year leaves i at 0, so NameYear becomes 0.
            Int32.TryParse(Year, i)
            NameYear = i

            If Not IsSeries Then
                BaseUrl = "http://www.metacritic.com/movie/"
                GetLink(EnumSource.MetaCritic)
            Else
                BaseUrl = "http://www.metacritic.com/tv/"
                GetLink(EnumSource.MetaCritic)
            End If

            If Not String.IsNullOrEmpty(Html) Then
                Dim regex As New Regex("og:title.* content=\x22(?<Name>.*)\x22 /><meta name=\x22og:type", RegexOptions.IgnoreCase Or RegexOptions.Compiled) 'to be sure not to take the original title
                m = regex.Match(Html)
                If Not m.Success Then
                    regex = New Regex("og:title.* content=\x22(?<Name>.*)\x22", RegexOptions.IgnoreCase Or RegexOptions.Compiled)
                    m = regex.Match(Html)
                End If
                If m.Success Then
                    Dim foundName As String = m.Groups("Name").ToString
                    ' A " (re-release)" suffix is removed before comparing, so a re-release page
                    ' still matches the original name.
                    If FindUtils.AreTheSame(foundName.Replace(" (re-release)", ""), SearchName) OrElse (Not String.IsNullOrEmpty(WebName) AndAlso FindUtils.AreTheSame(foundName.Replace(" (re-release)", ""), WebName)) Then
                        MetaCriticFindInfo(Html)
                    ElseIf Me.AlternativeName.Count <> 0 Then
                        Dim alt As String
                        For Each alt In Me.AlternativeName
                            If FindUtils.AreTheSame(foundName.Replace(" (re-release)", ""), alt) Then
                                MetaCriticFindInfo(Html)
                                Exit For
                            End If
                        Next
                    End If
                End If
            End If
        Catch
        End Try
    End Sub

    Public Overrides Function FindMetaCriticFilm(WebSource As String) As String
        Return String.Empty
    End Function

    Private Function MetaCriticFindInfo(ByVal WebSource As String) As Boolean
        Dim Critic As String = String.Empty

        Me.Critics = FindUtils.FindCritics(EnumSource.MetaCritic, WebSource)

        ' The user score is read only when the page contains this marker class; otherwise Users
        ' keeps its previous value.
        If WebSource.Contains("metascore_w user larger movie positive") Then
            Me.Users = FindUtils.FindUsers(EnumSource.MetaCritic, WebSource)
        End If

        Return True
    End Function


End Class
