' Stand-in for a video player started from the command line that Settings names (a program ending
' in ".exe" with $f1 $f2 $s1 $s2). It plays nothing: it prints what it was asked to play and
' records it.

''' <summary>
''' Prints its arguments (the films and subtitles) and appends them, each in quotes, as one line
''' to player.log beside itself.
''' </summary>
Module Player
    Sub Main(ByVal args As String())
        Dim asked As String = """" & String.Join(""" """, args) & """"
        Console.WriteLine("player.exe " & asked)
        File.AppendAllText(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "player.log"), asked & Environment.NewLine)
    End Sub
End Module
