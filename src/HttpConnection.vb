Imports System.IO
Imports System.Net
Imports System.Text
''' <summary>
''' HTTP接続。タイムアウトとプロキシはInitializeConnectionの設定をすべての要求で使う。
''' </summary>
Public Class HttpConnection
    Implements IHttpConnection

    Public Enum ProxyType
        None
        IE
    End Enum

    ''' <summary>
    ''' Both fields are Shared, so every instance, including HttpConnectionOAuth, uses the last
    ''' InitializeConnection values; 20000 ms applies until then.
    ''' </summary>
    Private Shared DefaultTimeout As Integer = 20000
    Private Shared Proxy As IWebProxy = Nothing

    ''' <summary>
    ''' ProxyType.IEはシステムのプロキシ（Monoでは環境変数http_proxy）を使う。
    ''' </summary>
    Public Shared Sub InitializeConnection(ByVal timeout As Integer, ByVal proxyType As ProxyType, ByVal proxyAddress As String, ByVal proxyPort As Integer, ByVal proxyUser As String, ByVal proxyPassword As String)
        ' The timeout argument is in seconds and HttpWebRequest.Timeout takes milliseconds, so 30
        ' becomes 30000.
        DefaultTimeout = timeout * 1000
        If proxyType = ProxyType.IE Then
            Proxy = WebRequest.GetSystemWebProxy()
        Else
            Proxy = Nothing
        End If
    End Sub

    ''' <summary>
    ''' GETはparamをクエリに、POSTはフォームの本文にして送る。
    ''' </summary>
    Public Function GetContent(ByVal method As String, ByVal requestUri As Uri, ByVal param As Dictionary(Of String, String), ByRef content As String, ByVal requestHeaders As Dictionary(Of String, String), ByVal responseHeaders As Dictionary(Of String, String)) As HttpStatusCode Implements IHttpConnection.GetContent
        ' The query is built for every method: GET puts it in the URI, POST writes it as the body.
        Dim Query As String = CreateQueryString(param)
        If method = "GET" And Query <> "" Then
            requestUri = New Uri(requestUri.AbsoluteUri & If(requestUri.Query = "", "?", "&") & Query)
        End If
        Dim Request As HttpWebRequest = DirectCast(WebRequest.Create(requestUri), HttpWebRequest)
        Request.Method = method
        Request.Timeout = DefaultTimeout
        Request.Proxy = Proxy
        If requestHeaders IsNot Nothing Then
            For Each Header As KeyValuePair(Of String, String) In requestHeaders
                Request.Headers.Add(Header.Key, Header.Value)
            Next
        End If
        ' The hook runs after the final URI, method and caller headers are set and before the body
        ' is sent, so a subclass signs exactly what goes out.
        AppendHeader(Request, param)
        If method = "POST" Then
            Dim Body As Byte() = Encoding.UTF8.GetBytes(Query)
            Request.ContentType = "application/x-www-form-urlencoded"
            ' ContentType and ContentLength have to be set before GetRequestStream is called.
            Request.ContentLength = Body.Length
            Using Stream As Stream = Request.GetRequestStream()
                Stream.Write(Body, 0, Body.Length)
            End Using
        End If

        Dim Response As HttpWebResponse
        ' A WebException that carries a response is a 4xx or 5xx answer and is read like a
        ' success; one without a response, such as a timeout, propagates to the caller.
        Try
            Response = DirectCast(Request.GetResponse(), HttpWebResponse)
        Catch ex As WebException When ex.Response IsNot Nothing '4xx、5xxの応答
            Response = DirectCast(ex.Response, HttpWebResponse)
        End Try
        Using Response
            Using Reader As New StreamReader(Response.GetResponseStream(), Encoding.UTF8)
                content = Reader.ReadToEnd()
            End Using
            If responseHeaders IsNot Nothing Then
                For Each Key As String In Response.Headers.AllKeys
                    responseHeaders(Key) = Response.Headers(Key)
                Next
            End If
            Return Response.StatusCode
        End Using
    End Function

    ''' <summary>
    ''' 送信前に要求へヘッダを足す（OAuthの署名など）。
    ''' </summary>
    Protected Overridable Sub AppendHeader(ByVal request As HttpWebRequest, ByVal param As Dictionary(Of String, String))
    End Sub

    Protected Shared Function CreateQueryString(ByVal param As Dictionary(Of String, String)) As String
        If param Is Nothing Then Return ""
        Dim Pairs As New List(Of String)
        For Each Pair As KeyValuePair(Of String, String) In param
            ' Key and value are encoded separately and joined in the dictionary's enumeration
            ' order, so {"a b": "x&y"} gives a%20b=x%26y.
            Pairs.Add(UrlEncode(Pair.Key) & "=" & UrlEncode(Pair.Value))
        Next
        Return String.Join("&", Pairs)
    End Function

    ''' <summary>
    ''' RFC 3986の非予約文字以外をUTF-8の%XXにする（OAuthの署名と同じ符号化）。
    ''' </summary>
    Protected Shared Function UrlEncode(ByVal Str As String) As String
        Dim Result As New StringBuilder
        ' Nothing is treated as "" and each UTF-8 byte is tested alone, so あ becomes %E3%81%82 and
        ' a space becomes %20, not +.
        For Each B As Byte In Encoding.UTF8.GetBytes(If(Str, ""))
            If (B >= AscW("A") And B <= AscW("Z")) Or (B >= AscW("a") And B <= AscW("z")) Or (B >= AscW("0") And B <= AscW("9")) Or "-._~".IndexOf(ChrW(B)) >= 0 Then
                Result.Append(ChrW(B))
            Else
                ' X2 gives two uppercase hex digits, so / becomes %2F.
                Result.Append("%" & B.ToString("X2"))
            End If
        Next
        Return Result.ToString()
    End Function
End Class
