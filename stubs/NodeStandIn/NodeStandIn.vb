' Stand-in for the program's shared film server (TalriRen's NodeService.vb, at the NodeServer
' setting), whose own host cannot be reached here. Written from NodeService's calls: only the
' paths it uses, with the same form fields and the same encrypted JSON bodies.

''' <summary>
''' Serves NodeService's paths on http://127.0.0.1:PORT/ (PORT is the first command-line argument),
''' one request at a time, and answers from what it has received while it runs: the films sent to
''' insert (get/{id} returns them), the films sent to insert/notfound (kept apart, as they are not
''' complete), the week's top ten, one count per title, and the users logged (written to the
''' console, as is each request). An unknown path, or a film the server does not hold, gets 404.
''' </summary>
Module NodeStandIn
    ' Film JSON by its _id (the IMDb title id).
    Private ReadOnly Films As New Dictionary(Of String, String)
    Private ReadOnly NotFullFilms As New Dictionary(Of String, String)
    Private ReadOnly Counts As New Dictionary(Of String, Integer)
    Private Top10 As String = "[]"
    Private Week As String = String.Empty

    Sub Main(ByVal args As String())
        Dim listener As New HttpListener
        listener.Prefixes.Add("http://127.0.0.1:" & args(0) & "/")
        listener.Start()
        Do
            Dim context As HttpListenerContext = listener.GetContext()
            Console.WriteLine(Date.Now.ToString("s") & " " & context.Request.HttpMethod & " " & context.Request.Url.AbsolutePath)
            Try
                Dim reply As String = Answer(context.Request)
                If reply Is Nothing Then
                    context.Response.StatusCode = 404
                Else
                    Dim bytes As Byte() = Encoding.UTF8.GetBytes(reply)
                    context.Response.OutputStream.Write(bytes, 0, bytes.Length)
                End If
            Catch ex As Exception
                context.Response.StatusCode = 400
            End Try
            context.Response.Close()
        Loop
    End Sub

    ''' <summary>
    ''' The reply text for a request, or Nothing for 404. A POST answers an empty text.
    ''' </summary>
    Private Function Answer(ByVal request As HttpListenerRequest) As String
        Dim path As String = request.Url.AbsolutePath.TrimStart("/"c)
        Dim id As String = path.Substring(path.IndexOf("/"c) + 1)
        If request.HttpMethod = "GET" Then
            Select Case path.Split("/"c)(0)
                Case ""
                    Return String.Empty
                Case "top10Week"
                    Return Week
                Case "top10"
                    Return Encrypt(Top10)
                Case "get"
                    If Films.ContainsKey(id) Then Return Encrypt(Films(id))
                Case "getTitleRating"
                    ' NodeService reads a reply containing "Not" as 0.
                    If Not Counts.ContainsKey(id) Then Return "Not rated"
                    Return Counts(id).ToString()
            End Select
            Return Nothing
        End If

        Dim form = System.Web.HttpUtility.ParseQueryString(New StreamReader(request.InputStream).ReadToEnd())
        Select Case path
            Case "insert"
                Dim film As String = Decrypt(form("film"))
                Films(JObject.Parse(film)("_id").ToString()) = film
            Case "insert/notfound"
                Dim film As String = Decrypt(form("film"))
                NotFullFilms(JObject.Parse(film)("_id").ToString()) = film
            Case "insert/top10"
                Top10 = Decrypt(form("top10"))
                Week = JArray.Parse(Top10)(0)("Week").ToString()
            Case "increase", "decrease"
                Dim title As String = form("title")
                Dim count As Integer = 0
                Counts.TryGetValue(title, count)
                Counts(title) = count + If(path = "increase", 1, -1)
            Case "insert/user"
                Console.WriteLine(Date.Now.ToString("s") & " " & form("user"))
            Case Else
                Return Nothing
        End Select
        Return String.Empty
    End Function

#Region "The program's encryption (AES-256-CBC, PKCS7, Base64 text of UTF-8 JSON)"
    Private ReadOnly Key As Byte() = Encoding.ASCII.GetBytes("YOUR_32_CHARACTER_ENCRYPTION_KEY")
    Private ReadOnly IV As Byte() = Encoding.ASCII.GetBytes("YOUR_16_CHAR_IV_")

    Private Function Encrypt(ByVal text As String) As String
        Using aes As Aes = Aes.Create(), transform As ICryptoTransform = aes.CreateEncryptor(Key, IV)
            Dim plain As Byte() = Encoding.UTF8.GetBytes(text)
            Return Convert.ToBase64String(transform.TransformFinalBlock(plain, 0, plain.Length))
        End Using
    End Function

    Private Function Decrypt(ByVal text As String) As String
        Using aes As Aes = Aes.Create(), transform As ICryptoTransform = aes.CreateDecryptor(Key, IV)
            Dim cipher As Byte() = Convert.FromBase64String(text)
            Return Encoding.UTF8.GetString(transform.TransformFinalBlock(cipher, 0, cipher.Length))
        End Using
    End Function
#End Region
End Module
