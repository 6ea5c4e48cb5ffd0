Public Class ChangingRes
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' Each tick pumps pending window messages while the form is visible; once it is hidden,
        ' the timer switches itself off.
        If Me.Visible Then
            System.Windows.Forms.Application.DoEvents()
        Else
            Timer1.Enabled = False
        End If
    End Sub

    Private Sub ChangingRes_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Leave
        ' Losing focus also stops the pumping.
        Timer1.Enabled = False
    End Sub

    Private Sub ChangingRes_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Pumping starts when the form loads.
        Timer1.Enabled = True
    End Sub
End Class
