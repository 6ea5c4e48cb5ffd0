''' <summary>
''' Renders the text in Link as a QR code and sizes the form around it. It also shows that text as a
''' label that opens it in the default browser when clicked. Link must be set before the form loads.
''' </summary>
Public Class QRCode

#Region "Declarations"
    Public Link As String
    Private _Utils As Utils = Utils.GetSingleton
#End Region

#Region "Forms"
    Private Sub QRCode_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            QrCodeCtl.Text = Link
            QrCodeCtl.Refresh()
            Me.Width = QrCodeCtl.Width + 10
            Me.Height = QrCodeCtl.Height + 50
            LblImdb.Text = Link
        Catch ex As Exception
            ' Any failure while rendering or sizing closes the form rather than showing it.
            Me.Close()
        End Try
    End Sub
#End Region

#Region "Click event"

    Private Sub LblImdb_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LblImdb.Click
        Using browserLaunch As New Process()
            browserLaunch.StartInfo.FileName = _Utils.GetDefaultBrowser
            browserLaunch.StartInfo.Arguments = LblImdb.Text
            browserLaunch.Start()
        End Using
    End Sub

#End Region

End Class
