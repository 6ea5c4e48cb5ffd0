''' <summary>
''' Contract for receiving a page's source text through WebAnswer.
''' </summary>
Public Interface IWebBrowser
    Sub WebAnswer(ByVal websource As String)
End Interface
