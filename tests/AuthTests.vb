Imports System.Net
Imports System.Text.RegularExpressions
Public Class AuthTests
    <Fact>
    Public Sub PinFlowStoresTheAccessTokenInTheSettingAndRefusesAWrongPin()
        Ui.Run(Sub()
                   Dim Main As FrmMain = Ui.Start(1)
                   Dim Con As New HttpConnectionOAuth
                   ' Empty access token and secret, so the request-token call carries no
                   ' oauth_token.
                   Con.Initialize("key", "secret", "", "", "screen_name")
                   ' The literals passed ByRef discard the token and URI outputs; only the
                   ' returned URL is used.
                   Dim AuthUrl As String = Con.AuthenticatePinFlowRequest("http://api.twitter.com/oauth/request_token", "http://api.twitter.com/oauth/authorize", String.Empty, Nothing)
                   Assert.StartsWith("http://api.twitter.com/oauth/authorize?oauth_token=", AuthUrl)
                   Dim Page As String
                   ' The page is fetched through the proxy named by the http_proxy variable.
                   Using Client As New WebClient With {.Proxy = New WebProxy(Environment.GetEnvironmentVariable("http_proxy"))}
                       Page = Client.DownloadString(AuthUrl)
                   End Using
                   Dim Pin As String = Regex.Match(Page, "<code>(\d+)</code>").Groups(1).Value
                   ' The wrong PIN fails and clears Token, but KeptToken and KeptTokenSecret
                   ' survive, and the stub services drop the request token only on success, so the
                   ' next call with the real PIN still succeeds.
                   Assert.False(Con.AuthenticatePinFlow("http://api.twitter.com/oauth/access_token", String.Empty, "0000000"))
                   Assert.True(Con.AuthenticatePinFlow("http://api.twitter.com/oauth/access_token", String.Empty, Pin))
                   ' Stores into the setting whose GUID Main.GetValue_guid returns.
                   Assert.True(Con.OAuthTokenWrite(Main.GetValue_guid))
                   Assert.False(String.IsNullOrEmpty(Ui.Setting(Main).AccessToken))
                   Assert.False(String.IsNullOrEmpty(Ui.Setting(Main).AccessTokenSecret))
               End Sub)
    End Sub

    <Fact>
    Public Sub TryAuthWithoutAnAnswerSaysTheNetworkMayBeDown()
        Ui.Run(Sub()
                   Dim Main As FrmMain = Ui.Start(1)
                   Main.TryAuth()
                   Assert.Equal({"ネットワークに繋がっていない可能性があります。"}, Ui.Messages)
                   Assert.False(Main.auth_flg)
               End Sub)
    End Sub
End Class
