Imports System.Runtime.CompilerServices

''' <summary>
''' Compares the running assembly's version against text fetched from a remote address; when the
''' version is missing, it shows the update dialog and ends the process.
''' </summary>
Public Class Update
    ''' <summary>
    ''' Shared FindUtils instance, used only by the fallback request below.
    ''' </summary>
    Private _FindUtils As FindUtils = FindUtils.GetSingleton

    <MethodImpl(MethodImplOptions.NoInlining Or MethodImplOptions.NoOptimization)> _
    Public Sub CheckUpdates()
        ' Becomes True only when the direct request finishes without throwing, and it controls
        ' whether the fallback runs.
        Dim ok As Boolean = False
        ' The address is kept encoded, and Finds.Dec turns it into text at run time.
        Dim UpdateAddress = Finds.Dec("478.4FC.4FC.4D0.27E.205.205.51D.51D.51D.1FA.4AF.533.462.483.4A4.4AF.4F1.1FA.441.4C5.1FA.483.4A4.205.4F1.507.441.441.457.4F1.4F1.1FA.478.4FC.4AF")
        Dim WebString As String = String.Empty
        Try
            Dim req As Net.HttpWebRequest = DirectCast(Net.WebRequest.Create(UpdateAddress), Net.HttpWebRequest)
            Dim re As Net.HttpWebResponse = DirectCast(req.GetResponse, Net.HttpWebResponse)
            WebString = (New System.IO.StreamReader(re.GetResponseStream, System.Text.Encoding.Default)).ReadToEnd
            If re IsNot Nothing Then
                re.Close()
                re = Nothing
            End If
            GC.Collect()
            If Not String.IsNullOrEmpty(WebString) AndAlso Not WebString.Contains(Reflection.Assembly.GetExecutingAssembly.GetName.Version.ToString) Then
                ' The dialog is modal, and End then stops the application outright.
                My.Forms.VersionUpdate.ShowDialog()
                End
            End If
            ok = True
        Catch ex As Exception
            ' Leaves ok False so the FindUtils retry below runs.
            GC.Collect()
        End Try

        ' Runs only when the direct request threw, retrying the same address through FindUtils.
        ' Any failure here is ignored and the program carries on.
        Try
            If Not ok Then
                WebString = _FindUtils.GetHtml(UpdateAddress)
                If Not String.IsNullOrEmpty(WebString) AndAlso Not WebString.Contains(Reflection.Assembly.GetExecutingAssembly.GetName.Version.ToString) Then
                    My.Forms.VersionUpdate.ShowDialog()
                    End
                End If
            End If
        Catch ex As Exception

        End Try

    End Sub
End Class
