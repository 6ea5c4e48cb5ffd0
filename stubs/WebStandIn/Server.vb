' Stand-in for the web sites TalriRen reads and posts to (IMDb's pages and pictures, Rovi's API, the
' box-office top ten, Facebook's Graph API and Twitter's API), which cannot be reached here. This
' file is the HTTP side: a small server on 127.0.0.1 that TalriRen reaches as its http proxy.

''' <summary>
''' An HTTP/1.1 server on 127.0.0.1. It takes proxy requests ("GET http://host/path HTTP/1.1") and
''' plain ones (path plus Host header), answers each from <see cref="Sites"/> and closes the
''' connection. Https tunnels (CONNECT) are refused at once.
''' </summary>
Public Class Server
    Private ReadOnly _listener As TcpListener
    Private ReadOnly _sites As New Sites
    Private _running As Boolean

    ''' <summary>
    ''' Port 0 takes any free port; <see cref="Port"/> tells which.
    ''' </summary>
    Public Sub New(ByVal port As Integer)
        _listener = New TcpListener(IPAddress.Loopback, port)
    End Sub

    ''' <summary>
    ''' When set, one line per request ("GET http://host/path 200") is written here.
    ''' </summary>
    Public Property Log As TextWriter

    Public ReadOnly Property Port As Integer
        Get
            Return CType(_listener.LocalEndpoint, IPEndPoint).Port
        End Get
    End Property

    ''' <summary>
    ''' What was posted to the social sites, for whoever started the server.
    ''' </summary>
    Public ReadOnly Property Sites As Sites
        Get
            Return _sites
        End Get
    End Property

    Public Sub Start()
        _listener.Start()
        _running = True
        Dim acceptThread As New Thread(AddressOf AcceptLoop) With {.IsBackground = True}
        acceptThread.Start()
    End Sub

    Public Sub [Stop]()
        _running = False
        _listener.Stop()
    End Sub

    Private Sub AcceptLoop()
        While _running
            Try
                Dim client As TcpClient = _listener.AcceptTcpClient()
                ' A thread of its own, not the pool's: in the tests the stand-in shares the pool with
                ' the program's picture tasks, which block until it answers.
                Dim serveThread As New Thread(Sub() Serve(client)) With {.IsBackground = True}
                serveThread.Start()
            Catch ex As Exception
                ' Stop closes the listener, which ends the wait with an exception.
            End Try
        End While
    End Sub

    Private Sub Serve(ByVal client As TcpClient)
        Using client
            Try
                client.ReceiveTimeout = 10000
                Dim stream As NetworkStream = client.GetStream()
                Dim request As Request = Request.Read(stream)
                If request Is Nothing Then Return
                Dim answer As Answer
                If request.Method = "CONNECT" Then
                    answer = New Answer(403, "text/plain", "https is not served here")
                Else
                    answer = _sites.Reply(request)
                End If
                answer.Write(stream)
                If Log IsNot Nothing Then
                    SyncLock Log
                        Log.WriteLine(Date.Now.ToString("HH:mm:ss.fff") & " " & request.Method & " " & request.Target & " " & answer.Status)
                        Log.Flush()
                    End SyncLock
                End If
            Catch ex As Exception
            End Try
        End Using
    End Sub
End Class

''' <summary>
''' One HTTP request: method, host (lower case, no port), path, decoded query and form fields.
''' </summary>
Public Class Request
    Public Property Method As String
    Public Property Target As String
    Public Property Host As String
    Public Property Path As String
    Public Property Query As New Specialized.NameValueCollection
    Public Property Form As New Specialized.NameValueCollection

    ''' <summary>
    ''' Reads the request line, the headers and a Content-Length body; Nothing when the client
    ''' sent nothing. A client waiting for "100 Continue" gets it before the body is read.
    ''' </summary>
    Public Shared Function Read(ByVal stream As NetworkStream) As Request
        Dim head As String = ReadHead(stream)
        If String.IsNullOrEmpty(head) Then Return Nothing
        Dim lines As String() = head.Split(New String() {vbCrLf}, StringSplitOptions.RemoveEmptyEntries)
        Dim first As String() = lines(0).Split(" "c)
        Dim result As New Request With {.Method = first(0).ToUpperInvariant(), .Target = first(1)}
        Dim headers As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
        For i As Integer = 1 To lines.Length - 1
            Dim colon As Integer = lines(i).IndexOf(":"c)
            If colon > 0 Then headers(lines(i).Substring(0, colon).Trim()) = lines(i).Substring(colon + 1).Trim()
        Next
        If result.Method = "CONNECT" Then Return result

        Dim address As Uri = Nothing
        If Not Uri.TryCreate(result.Target, UriKind.Absolute, address) Then
            Uri.TryCreate("http://" & If(headers.ContainsKey("Host"), headers("Host"), "localhost") & result.Target, UriKind.Absolute, address)
        End If
        result.Host = address.Host.ToLowerInvariant()
        result.Path = address.AbsolutePath
        result.Query = Web.HttpUtility.ParseQueryString(address.Query)

        Dim length As Integer = 0
        If headers.ContainsKey("Content-Length") Then Integer.TryParse(headers("Content-Length"), length)
        If length > 0 Then
            If headers.ContainsKey("Expect") AndAlso headers("Expect").ToLowerInvariant().Contains("100-continue") Then
                Dim goOn As Byte() = Encoding.ASCII.GetBytes("HTTP/1.1 100 Continue" & vbCrLf & vbCrLf)
                stream.Write(goOn, 0, goOn.Length)
            End If
            Dim body(length - 1) As Byte
            Dim done As Integer = 0
            While done < length
                Dim count As Integer = stream.Read(body, done, length - done)
                If count <= 0 Then Exit While
                done += count
            End While
            result.Form = Web.HttpUtility.ParseQueryString(Encoding.UTF8.GetString(body, 0, done))
        End If
        Return result
    End Function

    ''' <summary>
    ''' The bytes up to the empty line that ends the headers, as text.
    ''' </summary>
    Private Shared Function ReadHead(ByVal stream As NetworkStream) As String
        Dim head As New StringBuilder
        While Not head.ToString().EndsWith(vbCrLf & vbCrLf)
            Dim b As Integer = stream.ReadByte()
            If b < 0 Then Exit While
            head.Append(ChrW(b))
        End While
        Return head.ToString()
    End Function
End Class

''' <summary>
''' One HTTP answer: status, content type and body; written with Connection: close.
''' </summary>
Public Class Answer
    Public ReadOnly Property Status As Integer
    Public ReadOnly Property ContentType As String
    Public ReadOnly Property Body As Byte()

    Public Sub New(ByVal status As Integer, ByVal contentType As String, ByVal body As Byte())
        _Status = status
        _ContentType = contentType
        _Body = body
    End Sub

    Public Sub New(ByVal status As Integer, ByVal contentType As String, ByVal text As String)
        Me.New(status, contentType & "; charset=utf-8", Encoding.UTF8.GetBytes(text))
    End Sub

    Public Shared Function NotFound() As Answer
        Return New Answer(404, "text/html", "<html><head><title>404 Not Found</title></head><body>Not found</body></html>")
    End Function

    Public Sub Write(ByVal stream As Stream)
        Dim reason As String = If(Status = 200, "OK", If(Status = 404, "Not Found", If(Status = 403, "Forbidden", "Error")))
        Dim head As String = "HTTP/1.1 " & Status & " " & reason & vbCrLf &
                             "Content-Type: " & ContentType & vbCrLf &
                             "Content-Length: " & Body.Length & vbCrLf &
                             "Connection: close" & vbCrLf & vbCrLf
        Dim headBytes As Byte() = Encoding.ASCII.GetBytes(head)
        stream.Write(headBytes, 0, headBytes.Length)
        stream.Write(Body, 0, Body.Length)
        stream.Flush()
    End Sub
End Class
