' Runs the OAuth PIN authorization flow for this app and posts status updates. Loading the form
' gets a request token and opens the authorize page in the embedded browser. When the browser's
' back history changes, a timer prompts for the PIN. The PIN is exchanged for an access token,
' which is saved to settings, where the Tweet form checks for it.
Imports Twitterizer

Public Class Twitter

    ''' <summary>
    ''' "oob" asks for an out-of-band PIN rather than a redirect.
    ''' </summary>
    Dim callbackAddy As String = "oob"
    Dim tokenResponse2 As New OAuthTokenResponse
    ''' <summary>
    ''' Holds the request token from Load, which Timer2_Tick later exchanges.
    ''' </summary>
    Dim tokenResponse As New OAuthTokenResponse

    Private Sub WebBrowser_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        tokenResponse = OAuthUtility.GetRequestToken(My.Settings.ConsumerKey, My.Settings.ConsumerSecret, callbackAddy)

        Dim authenticateUri As String = "http://twitter.com/oauth/authorize?oauth_token=" + tokenResponse.Token
        Try
            Web.ScriptErrorsSuppressed = True
            Web.Navigate(authenticateUri)
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Posts Msg from two accounts in parallel, the user's stored tokens and the TalriRenAT pair.
    ''' Returns True whether or not either post succeeded.
    ''' </summary>
    Public Function Tweet(Msg As String) As Boolean

        ' The tasks are created unstarted so that both posts begin together.
        Dim t1 As New Task(
            Sub()
                Try
                    ' Exceptions are caught inside the task, so a failed post still ends as a
                    ' completed task.
                    TwitterStatus.Update(New OAuthTokens() With {
                        .AccessToken = My.Settings.AccessToken,
                         .AccessTokenSecret = My.Settings.AccessTokenSecret,
                         .ConsumerKey = My.Settings.ConsumerKey,
                         .ConsumerSecret = My.Settings.ConsumerSecret}, Msg)
                Catch ex As Exception
                End Try
            End Sub)

        Dim t2 As New Task(
            Sub()
                Try
                    ' This second post uses the TalriRenAT/TalriRenATP pair with the same consumer
                    ' credentials.
                    TwitterStatus.Update(New OAuthTokens() With {
                        .AccessToken = My.Settings.TalriRenAT,
                         .AccessTokenSecret = My.Settings.TalriRenATP,
                         .ConsumerKey = My.Settings.ConsumerKey,
                         .ConsumerSecret = My.Settings.ConsumerSecret}, Msg)
                Catch ex As Exception
                End Try
            End Sub)
        'Start Tasks
        t1.Start()
        t2.Start()

        'Wait untill both tasks have been finished
        While Not t1.IsCompleted OrElse Not t2.IsCompleted
            ' Polling with DoEvents keeps the UI responsive instead of blocking on Wait.
            Application.DoEvents()
        End While

        Return True
    End Function

    Private Sub Web_CanGoBackChanged(sender As Object, e As EventArgs) Handles Web.CanGoBackChanged

        Application.DoEvents()
        ' Enabling the timer moves the PIN prompt out of the browser's event handler and into a
        ' later tick.
        Timer2.Enabled = True

    End Sub

    Private Sub Timer2_Tick(sender As Object, e As EventArgs) Handles Timer2.Tick

        Timer2.Enabled = False
        Dim f As New EnterPin
        ' Clearing the PIN first means a dialog closed without a PIN leads to the Return below,
        ' with no exchange.
        My.Settings.PIN = ""
        f.ShowDialog()
        If String.IsNullOrEmpty(My.Settings.PIN) Then Return
        Try
            tokenResponse2 = OAuthUtility.GetAccessToken(My.Settings.ConsumerKey, My.Settings.ConsumerSecret, tokenResponse.Token, My.Settings.PIN)
        Catch ex As Exception
            ' If the exchange fails, the saved tokens stay unchanged and the form stays open.
            Return
        End Try
        My.Settings.AccessToken = tokenResponse2.Token
        My.Settings.AccessTokenSecret = tokenResponse2.TokenSecret
        My.Settings.Save()
        Me.Close()
    End Sub

End Class
