' Stand-in for the web sites TalriRen reads and posts to: the command that runs the web stand-in.

''' <summary>
''' WebStandIn.exe [port]: serves on 127.0.0.1 (port 8471 when none is given) until it is stopped,
''' and writes one line per request to the console.
''' </summary>
Public Module Program
    Public Sub Main(ByVal args As String())
        Dim port As Integer = If(args.Length > 0, Integer.Parse(args(0)), 8471)
        Dim server As New Server(port) With {.Log = Console.Out}
        server.Start()
        Console.WriteLine("Web stand-in on 127.0.0.1:" & server.Port)
        Thread.Sleep(Timeout.Infinite)
    End Sub
End Module
