' Stand-in for the Twitterizer library (a Twitter API client), which no package registry serves.
' Written from TalriRen's calls (Twitter.vb): only the members those calls use. Requests are plain
' http POSTs to api.twitter.com, signed with OAuth 1.0a (HMAC-SHA1).

''' <summary>
''' A token pair from the OAuth token endpoints.
''' </summary>
Public Class OAuthTokenResponse
    Public Property Token As String
    Public Property TokenSecret As String
End Class

''' <summary>
''' The consumer and access credentials a signed API call is made with.
''' </summary>
Public Class OAuthTokens
    Public Property AccessToken As String
    Public Property AccessTokenSecret As String
    Public Property ConsumerKey As String
    Public Property ConsumerSecret As String
End Class

''' <summary>
''' The OAuth sign-in steps: a request token, then (with the PIN the user was shown) an access token.
''' Errors (network, HTTP status) are thrown to the caller.
''' </summary>
Public NotInheritable Class OAuthUtility
    Private Const ApiUrl As String = "http://api.twitter.com/"

    Private Sub New()
    End Sub

    ''' <summary>
    ''' POST oauth/request_token with oauth_callback ("oob" for the PIN flow).
    ''' </summary>
    Public Shared Function GetRequestToken(ByVal consumerKey As String, ByVal consumerSecret As String, ByVal callbackAddress As String) As OAuthTokenResponse
        Dim oauth As New Dictionary(Of String, String) From {{"oauth_callback", callbackAddress}}
        Return ReadTokens(Post(ApiUrl & "oauth/request_token", oauth, New Dictionary(Of String, String), consumerKey, consumerSecret, Nothing, Nothing))
    End Function

    ''' <summary>
    ''' POST oauth/access_token with the request token and the verifier (PIN).
    ''' </summary>
    Public Shared Function GetAccessToken(ByVal consumerKey As String, ByVal consumerSecret As String, ByVal requestToken As String, ByVal verifier As String) As OAuthTokenResponse
        Dim oauth As New Dictionary(Of String, String) From {{"oauth_verifier", verifier}}
        Return ReadTokens(Post(ApiUrl & "oauth/access_token", oauth, New Dictionary(Of String, String), consumerKey, consumerSecret, requestToken, Nothing))
    End Function

    ''' <summary>
    ''' Reads "oauth_token=…&amp;oauth_token_secret=…&amp;…".
    ''' </summary>
    Private Shared Function ReadTokens(ByVal answer As String) As OAuthTokenResponse
        Dim result As New OAuthTokenResponse
        For Each pair As String In answer.Split("&"c)
            Dim parts As String() = pair.Split(New Char() {"="c}, 2)
            If parts.Length <> 2 Then Continue For
            Select Case parts(0)
                Case "oauth_token" : result.Token = Uri.UnescapeDataString(parts(1))
                Case "oauth_token_secret" : result.TokenSecret = Uri.UnescapeDataString(parts(1))
            End Select
        Next
        Return result
    End Function

    ''' <summary>
    ''' POSTs the form fields to url with an OAuth 1.0a Authorization header: the oauth fields given,
    ''' plus consumer key, nonce, timestamp, version, token (when there is one) and the HMAC-SHA1
    ''' signature over method, url and all fields. Returns the answer's text.
    ''' </summary>
    Friend Shared Function Post(ByVal url As String, ByVal oauth As Dictionary(Of String, String), ByVal form As Dictionary(Of String, String), ByVal consumerKey As String, ByVal consumerSecret As String, ByVal token As String, ByVal tokenSecret As String) As String
        oauth("oauth_consumer_key") = consumerKey
        oauth("oauth_nonce") = Guid.NewGuid().ToString("N")
        oauth("oauth_signature_method") = "HMAC-SHA1"
        oauth("oauth_timestamp") = CLng((Date.UtcNow - New Date(1970, 1, 1)).TotalSeconds).ToString()
        oauth("oauth_version") = "1.0"
        If Not String.IsNullOrEmpty(token) Then oauth("oauth_token") = token

        Dim all As New List(Of String)
        For Each pair In oauth.Concat(form)
            all.Add(Encode(pair.Key) & "=" & Encode(pair.Value))
        Next
        all.Sort(StringComparer.Ordinal)
        Dim baseString As String = "POST&" & Encode(url) & "&" & Encode(String.Join("&", all))
        Using hmac As New HMACSHA1(Encoding.ASCII.GetBytes(Encode(consumerSecret) & "&" & Encode(tokenSecret)))
            oauth("oauth_signature") = Convert.ToBase64String(hmac.ComputeHash(Encoding.ASCII.GetBytes(baseString)))
        End Using

        Dim header As String = "OAuth " & String.Join(", ", oauth.Select(Function(p) Encode(p.Key) & "=""" & Encode(p.Value) & """"))
        Using client As New WebClient With {.Encoding = Encoding.UTF8}
            client.Headers(HttpRequestHeader.Authorization) = header
            client.Headers(HttpRequestHeader.ContentType) = "application/x-www-form-urlencoded"
            Return client.UploadString(url, "POST", String.Join("&", form.Select(Function(p) Encode(p.Key) & "=" & Encode(p.Value))))
        End Using
    End Function

    ''' <summary>
    ''' RFC 3986 percent-encoding of the UTF-8 bytes: only A-Z, a-z, 0-9 and "-._~" stay as they are.
    ''' </summary>
    Private Shared Function Encode(ByVal value As String) As String
        Dim result As New StringBuilder
        For Each b As Byte In Encoding.UTF8.GetBytes(If(value, String.Empty))
            Dim c As Char = ChrW(b)
            If (c >= "A"c AndAlso c <= "Z"c) OrElse (c >= "a"c AndAlso c <= "z"c) OrElse (c >= "0"c AndAlso c <= "9"c) OrElse "-._~".IndexOf(c) >= 0 Then
                result.Append(c)
            Else
                result.Append("%" & b.ToString("X2"))
            End If
        Next
        Return result.ToString()
    End Function
End Class

''' <summary>
''' Status updates (tweets).
''' </summary>
Public NotInheritable Class TwitterStatus
    Private Sub New()
    End Sub

    ''' <summary>
    ''' POST 1.1/statuses/update.json with status=text, signed with the tokens. Returns the answer's
    ''' JSON text; errors (network, HTTP status) are thrown to the caller.
    ''' </summary>
    Public Shared Function Update(ByVal tokens As OAuthTokens, ByVal text As String) As String
        Return OAuthUtility.Post("http://api.twitter.com/1.1/statuses/update.json", New Dictionary(Of String, String),
                                 New Dictionary(Of String, String) From {{"status", text}},
                                 tokens.ConsumerKey, tokens.ConsumerSecret, tokens.AccessToken, tokens.AccessTokenSecret)
    End Function
End Class
