''' <summary>
''' Shows a purchase page, taken from an embedded resource, in a web browser control with script
''' error dialogs suppressed.
''' </summary>
Public Class Purchase
#Region "Form"
    Private Sub Purchase_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Web1.ScriptErrorsSuppressed = True
        Web1.Navigate("about:blank")
        Web1.Document.Write(String.Empty)
        Web1.DocumentText = My.Resources.Purchase
    End Sub
#End Region
End Class
