' Slides the rating panel up one pixel every 5 ms until it is fully above its container, then
' hides it. A shared flag stops overlapping slides.
Partial Public Class Main
    Inherits System.Windows.Forms.Form

    Private Async Sub ShrinkRatings()
        Try
            If Not ExpandInProgress Then
                ExpandInProgress = True

                ' With Height 100, the loop stops once Top reaches -102.
                Do While PanTalriRenRating.Top > (PanTalriRenRating.Height + 2) * -1
                    PanTalriRenRating.Top -= 1
                    Await Task.Delay(5)
                    Application.DoEvents()
                Loop

                ExpandInProgress = False
            End If

            PanTalriRenRating.Visible = False
        Catch ex As Exception
        End Try
    End Sub

End Class
