Imports System.Text.RegularExpressions
Imports System.Linq

Module Resolutions
    ''' <summary>
    ''' These lists stay empty until their Load sub runs, so each check returns False before then.
    ''' </summary>
    Private Gres As New List(Of String)
    Private Bres As New List(Of String)
    Private Cres As New List(Of String)

    Public Sub LoadGoogleRes()
        Try
            ' Entries are whole resource lines, compared exactly; errors are swallowed, and
            ' calling again adds duplicates.
            For Each search As String In Regex.Split(My.Resources.Gres, Environment.NewLine)
                Gres.Add(search)
            Next
        Catch ex As Exception
        End Try
    End Sub

    Public Sub LoadBingRes()
        Try
            For Each search As String In Regex.Split(My.Resources.Bres, Environment.NewLine)
                Bres.Add(search)
            Next
        Catch ex As Exception
        End Try
    End Sub

    Public Sub LoadCastRes()
        Try
            For Each search As String In Regex.Split(My.Resources.Cres, Environment.NewLine)
                Cres.Add(search)
            Next
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' A lookup that throws reports True, counting as a match.
    ''' </summary>
    Public Function CheckGRes(res As String) As Boolean
        Try
            If Gres.Contains(res) Then
                Return True
            End If
            Return False
        Catch
            Return True
        End Try
    End Function

    Public Function CheckBRes(res As String) As Boolean
        Try
            If Bres.Contains(res) Then
                Return True
            End If
            Return False
        Catch
            Return True
        End Try
    End Function

    Public Function CheckCRes(res As String) As Boolean
        Try
            If Cres.Contains(res) Then
                Return True
            End If
            Return False
        Catch
            Return True
        End Try
    End Function

End Module
