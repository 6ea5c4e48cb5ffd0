' Stand-in for Windows Explorer (explorer.exe), which TalriRen starts to open a report, a web page
' or a film's folder. It opens nothing: it prints what it was asked to open and records it.

''' <summary>
''' Prints its arguments and appends them, each in quotes, as one line to explorer.log beside
''' itself.
''' </summary>
Module Explorer
    Sub Main(ByVal args As String())
        Dim asked As String = """" & String.Join(""" """, args) & """"
        Console.WriteLine("explorer.exe " & asked)
        File.AppendAllText(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "explorer.log"), asked & Environment.NewLine)
    End Sub
End Module
