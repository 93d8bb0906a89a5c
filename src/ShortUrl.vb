Imports System.Net
Public Class ShortUrl
    ''' <summary>
    ''' 短縮したURLを返す。失敗したときは"Can't convert"。bit.lyとj.mpはTwiSettingsのログイン名とAPIキーを使う。
    ''' </summary>
    Public Shared Function Make(ByVal ConverterType As UrlConverter, ByVal SrcUrl As String) As String
        Try
            Dim Param As New Dictionary(Of String, String)
            Dim Query As String
            ' Only Isgd uses is.gd; Bitly, Jmp and any other value go to the bit.ly API.
            If ConverterType = UrlConverter.Isgd Then
                Query = "http://is.gd/create.php"
                Param.Add("format", "simple")
                Param.Add("url", SrcUrl)
            Else
                ' XMLConsRead gives Nothing without TwiSettings.xml; the next line then throws and
                ' the catch returns "Can't convert".
                Dim Settings As TwiSettings = XMLData.XMLConsRead
                Query = "http://api.bit.ly/v3/shorten"
                Param.Add("login", Settings.BitlyLogin)
                Param.Add("apiKey", Settings.BitlyApiKey)
                Param.Add("longUrl", SrcUrl)
                Param.Add("format", "txt")
                Param.Add("domain", If(ConverterType = UrlConverter.Jmp, "j.mp", "bit.ly"))
            End If
            Dim Content As String = ""
            ' GET puts Param in the query; a 200 whose trimmed body does not start with http, such
            ' as an error text, still fails.
            If New HttpConnection().GetContent("GET", New Uri(Query), Param, Content, Nothing, Nothing) = HttpStatusCode.OK AndAlso Content.Trim.StartsWith("http") Then
                Return Content.Trim
            End If
        Catch ex As Exception
        End Try
        Return "Can't convert"
    End Function
End Class
