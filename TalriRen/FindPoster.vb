' Searches the web for a poster image of a film title and reports the link it finds to whichever
' caller asked for it. FindFilmPoster cleans and encodes the title in PosterPath and appends it to
' the address in l_SearchPosters. It then fetches the page through Mvu and lets GetPosterUrl set
' poster_path. mIsT decides whether the answer, tagged with posterIndex, goes to Mytop through
' mHandlep or to FindFilmInfo.PosterAnswer.
Option Explicit On

Imports System
Imports System.Collections.Generic

Public Class FindPoster
    Dim Mvu As Utils
    Dim PosterList As String
    Dim html_search As String
    Dim poster_path As String
    Dim Mytop As TopTen
    Private FindFilmInfo As FindFilmInfo

    Private callbackArgs() As Object
    Private posterIndex As Int32

    Private Delegate Sub PosterCallback(ByVal ThreadIndex As Int32, ByVal PosterPath As String)

    Private mHandlep As PosterCallback
    Private mIsT As Boolean

    Private l_SearchPosters As String
    Private l_ResultsPostersParsing As String
    Private TextPostersParsing As String
    Private PosterPath As String
    Private originalTitle As String

    Public Sub FindFilmPoster(ByVal ImdbPath As String)
        Try

            ' Entities are stripped and a trailing ",el…" part is cut before encoding, and spaces
            ' become "+" last so the earlier replacements still see them: "Rock & Roll: Live"
            ' becomes "Rock+%26+Roll%3A+Live" plus " poster". Any exception ends the call without
            ' sending an answer.
            If PosterPath <> "" Then
                originalTitle = PosterPath
                PosterPath = PosterPath.Replace("&#34;", "")
                If PosterPath.ToLower.Contains(",el") Then PosterPath = PosterPath.Substring(0, PosterPath.LastIndexOf(","))
                PosterPath = PosterPath.TrimEnd(" ")
                PosterPath = PosterPath.Replace("&", "%26")
                PosterPath = PosterPath.Replace("'", "%27")
                PosterPath = PosterPath.Replace(":", "%3A")
                PosterPath = PosterPath.Replace(" ", "+")
                l_SearchPosters = l_SearchPosters & PosterPath & " " & "poster"
                Dim myUri As New Uri(l_SearchPosters)
                Dim page As String
                page = Mvu.GetPageAsString(myUri, "")
                GetPosterUrl(page)
            End If

            ' When PosterPath is empty no search runs, so the answer carries whatever poster_path
            ' already holds.
            If mIsT = True Then
                ReDim callbackArgs(1)
                callbackArgs(0) = posterIndex
                callbackArgs(1) = poster_path
                Mytop.Invoke(mHandlep, callbackArgs)
            Else
                FindFilmInfo.PosterAnswer(posterIndex, poster_path)
            End If

        Catch ex As Exception
        End Try
    End Sub

    Private Sub GetPosterUrl(ByVal e As String)
        Try
            e = e.Remove(0, e.IndexOf(".jpg") - 150)
            poster_path = e.Substring(e.IndexOf("http://"), e.IndexOf(".jpg") + 4 - e.IndexOf("http://"))
            If poster_path <> "" Then
                poster_path = poster_path
            End If
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Finds the markers in a lowercased copy, so e3 and e4 must be lowercase to match. It cuts up
    ''' to the first e2 plus intzero, then returns the original-case text from the first e3 plus
    ''' oIndAjout up to the first e4. Any failure returns "".
    ''' </summary>
    Private Function ParseString(ByVal e1 As String, ByVal e2 As String, ByVal e3 As String, ByVal e4 As String, ByVal e5 As String, ByVal e6 As String, ByVal e7 As Boolean, Optional ByVal intStart As Integer = 0, Optional ByVal oIndAjout As Integer = 2, Optional ByVal intzero As Integer = 0) As String
        Dim l_ResultParseString As String
        Try
            Dim c_CheckLower As String = e1.ToLower
            Dim DstartIndex As Integer = c_CheckLower.IndexOf(e2.ToLower)
            e1 = e1.Remove(0 + intStart, DstartIndex + intzero)
            c_CheckLower = c_CheckLower.Remove(0 + intStart, DstartIndex + intzero)
            l_ResultParseString = ""
            Dim l_index As Integer = c_CheckLower.IndexOf(e3) + oIndAjout
            l_ResultParseString = l_ResultParseString & e1.Substring(l_index, c_CheckLower.IndexOf(e4) - l_index).TrimStart(" ")
            l_ResultParseString = l_ResultParseString.TrimEnd(""""c)
            l_ResultParseString = l_ResultParseString.TrimEnd(Chr(13))
            Return l_ResultParseString
        Catch ex As Exception
            Return ""
        End Try
    End Function

End Class
