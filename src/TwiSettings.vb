''' <summary>
''' TwiSettings.xmlの内容。アプリのコンシューマーキーとbit.lyのログイン名、APIキー。
''' </summary>
Public Class TwiSettings
    Public ConsumerKey As String
    Public ConsumerSecretKey As String
    ''' <summary>
    ''' ShortUrl.Make sends these two as login and apiKey to the bit.ly API.
    ''' </summary>
    Public BitlyLogin As String
    Public BitlyApiKey As String
End Class
