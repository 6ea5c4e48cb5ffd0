' Stand-in for the Facebook SDK's FacebookClient, which no package registry serves. Written from
' TalriRen's call (Share.vb ButShare_Click): only the members that call uses.

''' <summary>
''' Posts to the Graph API over http://graph.facebook.com with the access token it was made with.
''' </summary>
Public Class FacebookClient
    Private Const GraphUrl As String = "http://graph.facebook.com"
    Private ReadOnly _accessToken As String

    Public Sub New(ByVal accessToken As String)
        _accessToken = accessToken
    End Sub

    ''' <summary>
    ''' POSTs the parameters and access_token as form fields to the path (for example "/me/feed") and
    ''' returns the answer's text. Errors (network, HTTP status) are thrown to the caller.
    ''' </summary>
    Public Function Post(ByVal path As String, ByVal parameters As IDictionary(Of String, Object)) As Object
        Dim form As New StringBuilder("access_token=" & Uri.EscapeDataString(_accessToken))
        For Each pair As KeyValuePair(Of String, Object) In parameters
            form.Append("&" & Uri.EscapeDataString(pair.Key) & "=" & Uri.EscapeDataString(If(pair.Value, String.Empty).ToString()))
        Next
        Using client As New WebClient With {.Encoding = Encoding.UTF8}
            client.Headers(HttpRequestHeader.ContentType) = "application/x-www-form-urlencoded"
            Return client.UploadString(GraphUrl & path, "POST", form.ToString())
        End Using
    End Function
End Class

''' <summary>
''' The outcome of a sign-in: the access token to post with.
''' </summary>
Public Class FacebookOAuthResult
    Public Sub New(ByVal accessToken As String)
        Me.AccessToken = accessToken
    End Sub

    Public ReadOnly Property AccessToken As String
End Class
