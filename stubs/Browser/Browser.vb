' Stand-in for the default web browser, which TalriRen finds in the registry
' (HKCR\HTTP\shell\open\command) and starts with a page to open. It shows nothing: it prints the
' page it was asked to open and records it. Started with /register it makes itself the default
' browser in that key, as a browser's "make default" does.

''' <summary>
''' With /register, writes "browser.exe "%1"" as the default value of HKCR\HTTP\shell\open\command.
''' Otherwise prints its arguments and appends them, each in quotes, as one line to browser.log
''' beside itself.
''' </summary>
Module Browser
    Sub Main(ByVal args As String())
        If args.Length = 1 AndAlso args(0) = "/register" Then
            Using key As RegistryKey = Registry.ClassesRoot.CreateSubKey("HTTP\shell\open\command")
                key.SetValue("", "browser.exe ""%1""")
            End Using
            Return
        End If
        Dim asked As String = """" & String.Join(""" """, args) & """"
        Console.WriteLine("browser.exe " & asked)
        File.AppendAllText(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "browser.log"), asked & Environment.NewLine)
    End Sub
End Module
