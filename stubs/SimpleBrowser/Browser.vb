' Stand-in for the SimpleBrowser library (a headless web browser), which no package registry serves.
' Written from TalriRen's call (FindUtils.ImdbAndFetch.vb GetSource): only the members that call uses.

''' <summary>
''' Fetches pages with HTTP GET (through the default system proxy), sending UserAgent, and keeps
''' the last page's text in CurrentHtml.
''' </summary>
Public Class Browser
    Private _client As New WebClient With {.Encoding = Encoding.UTF8}

    Public Property UserAgent As String

    ''' <summary>
    ''' The text of the last page navigated to; empty before the first navigation or after Close.
    ''' </summary>
    Public ReadOnly Property CurrentHtml As String = String.Empty

    ''' <summary>
    ''' GETs the url and keeps the answer in CurrentHtml. Errors (bad address, network, HTTP status)
    ''' are thrown to the caller.
    ''' </summary>
    Public Sub Navigate(ByVal url As String)
        If Not String.IsNullOrEmpty(UserAgent) Then _client.Headers(HttpRequestHeader.UserAgent) = UserAgent
        _CurrentHtml = _client.DownloadString(url)
    End Sub

    Public Sub Close()
        _client.Dispose()
        _CurrentHtml = String.Empty
    End Sub
End Class
