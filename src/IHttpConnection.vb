Imports System.Net
''' <summary>
''' HTTP要求。応答のあった要求（4xx、5xxも）はそのステータスを返し、応答がなければ例外を投げる。
''' </summary>
Public Interface IHttpConnection
    ''' <summary>
    ''' In HttpConnection, content gets the body decoded as UTF-8 and a non-Nothing responseHeaders
    ''' receives the response headers.
    ''' </summary>
    Function GetContent(ByVal method As String, ByVal requestUri As Uri, ByVal param As Dictionary(Of String, String), ByRef content As String, ByVal requestHeaders As Dictionary(Of String, String), ByVal responseHeaders As Dictionary(Of String, String)) As HttpStatusCode
End Interface
