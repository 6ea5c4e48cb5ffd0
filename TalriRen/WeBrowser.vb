' Loads a page in a hosted WebBrowser control and hands the inner HTML of one of three known
' result containers to the IWebBrowser in _cClass through WebAnswer. Navigate starts both timers
' and pumps messages until pass2 is set. Timer1 polls the document for a marker, extracts the HTML
' and then disposes the whole form, while Timer2 acts as a timeout that stops the polling. Callers
' must set url and _cClass before calling Navigate, and each instance serves a single call.
Imports System.Runtime.InteropServices
Imports System.Runtime.CompilerServices

Public Class WeBrowser
    Dim pass As Integer = 0
    ''' <summary>
    ''' Shared stop flag: set by Timer2 on timeout and by Timer1 when finished, it ends both the
    ''' wait loop in Navigate and the polling loop in Timer1.
    ''' </summary>
    Dim pass2 As Boolean = False
    Private m_NotifyMainWindow As NotifyMainWindow
    Private Delegate Sub NotifyMainWindow(ByVal doc As String)
    ''' <summary>
    ''' Feature index and flag for CoInternetSetFeatureEnabled that turn off navigation sounds for
    ''' this process only.
    ''' </summary>
    Private Const DISABLE_SOUNDS As Integer = 21
    Private Const SET_FEATURE_ON_PROCESS As Integer = 2

    <DllImport("KERNEL32.DLL", EntryPoint:="SetProcessWorkingSetSize", SetLastError:=True, CallingConvention:=CallingConvention.StdCall)> _
    Friend Shared Function SetProcessWorkingSetSize(ByVal pProcess As IntPtr, ByVal dwMinimumWorkingSetSize As Integer, ByVal dwMaximumWorkingSetSize As Integer) As Boolean
    End Function

    <DllImport("urlmon.dll")> _
    Friend Shared Function CoInternetSetFeatureEnabled(ByVal FeatureEntry As Integer, <MarshalAs(UnmanagedType.U4)> ByVal dwFlags As Integer, ByVal fEnable As Boolean) As Integer
    End Function

    Public url As String
    Public _cClass As IWebBrowser


    Public Sub Navigate()
        Try
            Timer2.Enabled = True
            pass = 0 : pass2 = False
            Try
                ' Muting is optional, so any failure here is ignored and navigation goes ahead.
                CoInternetSetFeatureEnabled(DISABLE_SOUNDS, SET_FEATURE_ON_PROCESS, True)
            Catch ex As Exception

            End Try

            WebBrowser1.ScriptErrorsSuppressed = True
            WebBrowser1.Navigate(url)
            Timer1.Enabled = True
            ' Blocks the caller but keeps timers and the browser running by pumping messages until
            ' either timer sets pass2.
            While Not pass2
                Application.DoEvents()
            End While
        Catch ex As Exception
            Me.Close()
        End Try
    End Sub

    Private Sub Timer2_Tick(sender As Object, e As EventArgs) Handles Timer2.Tick
        Timer2.Enabled = False
        Timer1.Enabled = False
        pass2 = True
    End Sub

    Private Async Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        Try
            Timer1.Enabled = False
            Dim _Element As HtmlElement = Nothing
            Dim doc As HtmlDocument = WebBrowser1.Document
            Dim ReadyStateComplete As Boolean = False
            Do
                Try
                    ' Keeps waiting while none of the three containers holds its marker text,
                    ' unless the timeout has fired. A missing element counts as not ready.
                    Do While (IsNothing(doc.GetElementById("main_sims")) OrElse Not doc.GetElementById("main_sims").InnerHtml.Contains("rec_loading")) AndAlso _
                        (IsNothing(doc.GetElementById("title_recs")) OrElse Not doc.GetElementById("title_recs").InnerHtml.Contains("rec_loading")) AndAlso _
                        (IsNothing(doc.GetElementById("searchResultsItems")) OrElse Not doc.GetElementById("searchResultsItems").InnerHtml.Contains("Titles")) AndAlso _
                        Not pass2
                        Try
                            ' Re-reads the document on each pass because navigation can replace
                            ' it.
                            doc = WebBrowser1.Document
                        Catch
                        End Try
                        Application.DoEvents()
                        Await Task.Delay(100)
                    Loop
                    ' Reached only when the wait condition ends normally. An exception from a
                    ' half-loaded document skips this, and the outer loop retries.
                    ReadyStateComplete = True
                Catch
                End Try
                doc = WebBrowser1.Document
                Application.DoEvents()
            Loop Until (pass2 OrElse (Not (doc Is Nothing)) AndAlso ReadyStateComplete)
            Timer2.Enabled = False

            Dim _Html As String
            ' Tries main_sims, then title_recs, then searchResultsItems. A missing element throws
            ' on InnerHtml and falls through to the next, ending with an empty string when none
            ' exists.
            Try
                _Element = doc.GetElementById("main_sims")
                _Html = _Element.InnerHtml.ToString
            Catch
                Try
                    _Element = doc.GetElementById("title_recs")
                    _Html = _Element.InnerHtml.ToString
                Catch
                    Try
                        _Element = doc.GetElementById("searchResultsItems")
                        _Html = _Element.InnerHtml.ToString
                    Catch
                        Try
                            _Html = _Element.InnerHtml.ToString
                        Catch
                            _Html = String.Empty
                        End Try
                    End Try
                End Try
            End Try

            _Element = Nothing
            doc = Nothing

            Me.WebBrowser1.Navigate("about:blank")
            m_NotifyMainWindow = AddressOf _cClass.WebAnswer
            ' Hands the extracted HTML straight to the caller's object.
            _cClass.WebAnswer(_Html)
        Catch
            Me.WebBrowser1.Navigate("about:blank")
            m_NotifyMainWindow = AddressOf _cClass.WebAnswer
            ' On any failure the caller still gets an answer, an empty one, so it is not left
            ' waiting.
            _cClass.WebAnswer("")
        Finally
            ' Runs on every path: the browser, the timers and the form itself are disposed here.
            Me.WebBrowser1.Stop()
            Me.WebBrowser1.Navigate("about:blank")
            Me.Controls.Remove(Me.WebBrowser1)
            Me.Timer1.Dispose()
            Me.Timer2.Dispose()
            Me.WebBrowser1.Dispose()
            Me.Dispose()
            ' Forces collection, then asks Windows to trim the working set; -1 for both sizes
            ' requests the trim.
            GC.Collect()
            GC.WaitForPendingFinalizers()
            GC.Collect()
            SetProcessWorkingSetSize(System.Diagnostics.Process.GetCurrentProcess.Handle, -1, -1)
            ' Ensures the wait loop in Navigate ends even if Timer2 never fired.
            pass2 = True
        End Try
    End Sub

End Class
