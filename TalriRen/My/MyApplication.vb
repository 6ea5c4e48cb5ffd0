' Handles exceptions the application framework reports as unhandled. It writes the message, inner
' message and stack trace to Error.txt under a Program Files folder, asks the user to send that
' file, and ends the program. If writing fails, the details go to a message box instead and the
' program keeps running.
Namespace My
    Partial Class MyApplication
        Public Sub MyApplication_UnhandledException(ByVal sender As Object, ByVal e As Microsoft.VisualBasic.ApplicationServices.UnhandledExceptionEventArgs) Handles Me.UnhandledException
            ' Main's MYThreadHandler replaces the application framework's own ThreadException
            ' handler on .NET; Mono keeps both, and the framework's asks to exit. Whether the program
            ' ends is decided here (End below), as on .NET.
            e.ExitApplication = False
            Dim Folder As String = ""
            ' Stays empty when there is no inner exception.
            Dim InnerMessage As String = ""
            If e.Exception.InnerException IsNot Nothing Then
                InnerMessage = e.Exception.InnerException.Message.ToString
            End If
            Try
                If System.IO.Directory.Exists("C:\Program Files\TalriRen\") Then
                    ' Create empties any earlier report, and Dispose frees the handle before
                    ' AppendAllText reopens the file.
                    System.IO.File.Create("C:\Program Files\TalriRen\Error.txt").Dispose()
                    Folder = "C:\Program Files\TalriRen\"
                Else
                    ' If this folder is missing too, Create throws and the Catch shows the report
                    ' instead.
                    System.IO.File.Create("C:\Program Files (x86)\TalriRen\Error.txt").Dispose()
                    Folder = "C:\Program Files (x86)\TalriRen\"
                End If
                System.IO.File.AppendAllText(Folder & "Error.txt", "An Error Has Occured : " & vbCrLf & vbCrLf & "Exception : " & e.Exception.Message.ToString & vbCrLf & vbCrLf & "InnerException : " & InnerMessage & vbCrLf & vbCrLf & "StackTrace : " & e.Exception.StackTrace.ToString)
            Catch ex As Exception
                MsgBox("An Error Has Occured : " & vbCrLf & vbCrLf & "Exception : " & e.Exception.Message.ToString & vbCrLf & vbCrLf & "InnerException : " & InnerMessage & vbCrLf & vbCrLf & "StackTrace : " & e.Exception.StackTrace.ToString)
                ' With ExitApplication set to False, returning here leaves the program running.
                Return
            End Try

            MsgBox("An Error Has Occured" & vbCrLf & vbCrLf & "Please Send " & Folder & "\Error.txt" & vbCrLf & "To : support@mail.example")
            End
            My.Application.DoEvents()
        End Sub
    End Class
End Namespace
