Public Class Top10Progress
    ' delegates to set progress bar and status text, and to hide the form
    Delegate Sub ProgressEvent(sender As Object, e As ProgressEventArgs)
    Delegate Sub SetHide()

    Private Sub Top10Progress_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        Icon = My.Resources.TalriRen1
        Colors.Instance().LoadTop10ProgressColors(Me)
        ProgBarAll.Maximum = 100
        ProgBarAll.Value = 0
    End Sub

    Private Sub HideME()
        Me.Close()
    End Sub

    Public Async Sub SetProgressEvent(sender As Object, e As ProgressEventArgs)
        ' Once the window has closed itself, later steps are dropped, as .NET drops them (its
        ' InvokeRequired is False without a handle); Mono's BeginInvoke throws instead.
        If IsDisposed Then Return
        If LblSearching.InvokeRequired Or ProgBarAll.InvokeRequired Then
            Dim d As New ProgressEvent(AddressOf SetProgressEvent)
            ' Re-posts this call on the UI thread without waiting for it to run.
            Me.BeginInvoke(d, New Object() {sender, e})
        Else
            ' Only a sum above 100 clamps and closes; for example, 60 then 40 reaches exactly 100
            ' and the form stays open.
            If Me.ProgBarAll.Value + e.Value > 100 Then
                ProgBarAll.Value = 100
                Me.LblSearching.Text = e.Text
                ' Await frees the UI thread during the one-second pause before closing.
                Await System.Threading.Tasks.Task.Delay(1000)
                HideME()
            Else
                With ProgBarAll
                    .Value += e.Value
                End With
                Me.LblSearching.Text = e.Text
            End If
        End If
    End Sub

End Class
