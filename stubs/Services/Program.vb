' Stand-in for the web services the main program calls (api.twitter.com OAuth PIN sign-in,
' api.bit.ly, is.gd, bit.ly and j.mp), for local runs and tests. NOT the real services.
' Usage: dotnet Services.dll PORT   (then run the client with http_proxy=http://127.0.0.1:PORT)
Imports System.Collections.Concurrent
Imports System.Collections.Generic
Imports System.Net
Imports System.Net.Sockets
Imports System.Security.Cryptography
Imports System.Text
Imports System.Threading
Imports System.Threading.Tasks

Module Program
    ''' <summary>
    ''' Kept in memory only, so short URLs are lost when the process stops, unlike the real
    ''' shorteners.
    ''' </summary>
    Private ReadOnly ShortUrls As New ConcurrentDictionary(Of String, String)() ' host/code -> long URL
    Private ReadOnly RequestTokens As New ConcurrentDictionary(Of String, String)() ' token -> PIN
    Private ReadOnly ConsoleLock As New Object()
    Private Counter As Long = 1000

    Sub Main(args As String())
        If args.Length < 1 Then
            Console.Error.WriteLine("usage: Services PORT")
            Environment.Exit(2)
        End If
        Dim port = Integer.Parse(args(0))
        Dim listener As New TcpListener(IPAddress.Loopback, port)
        listener.Start()
        Log($"listening on 127.0.0.1:{port}")
        Do
            Dim client = listener.AcceptTcpClient()
            Task.Run(Sub() HandleConnection(client))
        Loop
    End Sub

    Private Sub Log(line As String)
        SyncLock ConsoleLock
            Console.WriteLine(line)
            Console.Out.Flush()
        End SyncLock
    End Sub

    Private Sub HandleConnection(client As TcpClient)
        Try
            Using stream = client.GetStream()
                stream.ReadTimeout = 10000
                ' Read the head (request line and headers) byte by byte up to the blank line.
                Dim head As New List(Of Byte)
                Do While head.Count < 65536
                    Dim b = stream.ReadByte()
                    If b < 0 Then Exit Do
                    head.Add(CByte(b))
                    Dim n = head.Count
                    If n >= 4 AndAlso head(n - 4) = 13 AndAlso head(n - 3) = 10 AndAlso head(n - 2) = 13 AndAlso head(n - 1) = 10 Then Exit Do
                Loop
                Dim lines = Encoding.ASCII.GetString(head.ToArray()).Split({vbCrLf}, StringSplitOptions.None)
                Dim parts = lines(0).Split(" "c)
                If parts.Length < 2 Then Return
                Dim method = parts(0).ToUpperInvariant()
                Dim target = parts(1)
                Dim headers As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
                For Each line In lines.Skip(1)
                    Dim colon = line.IndexOf(":"c)
                    If colon > 0 Then headers(line.Substring(0, colon).Trim()) = line.Substring(colon + 1).Trim()
                Next
                Dim body = ""
                Dim lengthText As String = Nothing
                If headers.TryGetValue("Content-Length", lengthText) Then
                    Dim buffer(Integer.Parse(lengthText) - 1) As Byte
                    stream.ReadExactly(buffer, 0, buffer.Length)
                    body = Encoding.UTF8.GetString(buffer)
                End If

                ' Proxy form carries the host in the URL; origin form in the Host header.
                Dim host = "", path = target
                If target.StartsWith("http://", StringComparison.OrdinalIgnoreCase) Then
                    Dim rest = target.Substring(7)
                    Dim slash = rest.IndexOf("/"c)
                    host = If(slash < 0, rest, rest.Substring(0, slash))
                    path = If(slash < 0, "/", rest.Substring(slash))
                ElseIf method = "CONNECT" Then
                    host = target
                ElseIf headers.ContainsKey("Host") Then
                    host = headers("Host")
                End If
                If host.Contains(":"c) Then host = host.Substring(0, host.IndexOf(":"c))
                host = host.ToLowerInvariant()
                Dim query = ""
                If path.Contains("?"c) Then
                    query = path.Substring(path.IndexOf("?"c) + 1)
                    path = path.Substring(0, path.IndexOf("?"c))
                End If

                Dim status = 200, contentType = "text/plain; charset=utf-8", text = "", location As String = Nothing
                Route(method, host, path, ParseForm(query), body, headers, status, contentType, text, location)

                Dim payload = Encoding.UTF8.GetBytes(text)
                Dim head2 = $"HTTP/1.1 {status} {ReasonPhrases(status)}{vbCrLf}Content-Type: {contentType}{vbCrLf}Content-Length: {payload.Length}{vbCrLf}" &
                            If(location Is Nothing, "", $"Location: {location}{vbCrLf}") & $"Connection: close{vbCrLf}{vbCrLf}"
                stream.Write(Encoding.UTF8.GetBytes(head2))
                stream.Write(payload)
                Log($"{method} {host} {path} {status}")
            End Using
        Catch ex As Exception
            Log($"error: {ex.Message}")
        Finally
            client.Close()
        End Try
    End Sub

    Private Sub Route(method As String, host As String, path As String, query As Dictionary(Of String, String), body As String,
                      headers As Dictionary(Of String, String), ByRef status As Integer, ByRef contentType As String,
                      ByRef text As String, ByRef location As String)
        If method = "CONNECT" Then
            status = 501 : text = "CONNECT is not supported" : Return
        End If
        Dim url = Param(query, "url"), longUrl = Param(query, "longUrl")
        If host = "is.gd" AndAlso path = "/create.php" Then
            If Not IsHttp(url) Then
                status = 400 : text = "Error: Please enter a valid URL to shorten"
            Else
                text = "http://is.gd/" & Shorten("is.gd", url)
            End If
        ElseIf host = "api.bit.ly" AndAlso path = "/v3/shorten" Then
            Dim domain = Param(query, "domain", "bit.ly").ToLowerInvariant()
            If domain <> "bit.ly" AndAlso domain <> "j.mp" Then
                status = 500 : text = "INVALID_ARG_DOMAIN"
            ElseIf Not IsHttp(longUrl) Then
                status = 500 : text = "INVALID_URI"
            Else
                text = $"http://{domain}/{Shorten(domain, longUrl)}" & vbLf
            End If
        ElseIf (host = "is.gd" OrElse host = "bit.ly" OrElse host = "j.mp") AndAlso path.Length > 1 AndAlso path.IndexOf("/"c, 1) < 0 Then
            Dim target As String = Nothing
            If ShortUrls.TryGetValue(host & "/" & path.Substring(1), target) Then
                status = 301 : location = target : text = "Moved: " & target
            Else
                status = 404 : text = "Unknown short URL"
            End If
        ElseIf host = "api.twitter.com" AndAlso path = "/oauth/request_token" Then
            Dim token = RandomText(24), pin = RandomNumberGenerator.GetInt32(1000000, 10000000).ToString()
            RequestTokens(token) = pin
            text = $"oauth_token={token}&oauth_token_secret={RandomText(32)}&oauth_callback_confirmed=true"
        ElseIf host = "api.twitter.com" AndAlso path = "/oauth/authorize" Then
            Dim pin As String = Nothing
            If RequestTokens.TryGetValue(Param(query, "oauth_token"), pin) Then
                contentType = "text/html; charset=utf-8"
                text = "<html><head><title>Authorize</title></head><body><p>You have authorized the application. " &
                       $"Enter this PIN to complete sign-in:</p><p><code>{pin}</code></p></body></html>"
            Else
                status = 404 : text = "Unknown request token"
            End If
        ElseIf host = "api.twitter.com" AndAlso path = "/oauth/access_token" Then
            ' Merge parameters from the Authorization header, the query and a form body.
            Dim params As New Dictionary(Of String, String)(query)
            For Each pair In ParseForm(body) : params(pair.Key) = pair.Value : Next
            Dim auth As String = Nothing
            If headers.TryGetValue("Authorization", auth) AndAlso auth.StartsWith("OAuth ", StringComparison.OrdinalIgnoreCase) Then
                For Each item In auth.Substring(6).Split(","c)
                    Dim eq = item.IndexOf("="c)
                    If eq > 0 Then params(item.Substring(0, eq).Trim()) = Uri.UnescapeDataString(item.Substring(eq + 1).Trim().Trim(""""c))
                Next
            End If
            Dim token = Param(params, "oauth_token"), pin As String = Nothing
            If RequestTokens.TryGetValue(token, pin) AndAlso pin = Param(params, "oauth_verifier") AndAlso RequestTokens.TryRemove(token, pin) Then
                Dim userId = RandomNumberGenerator.GetInt32(100000000, Integer.MaxValue)
                ' screen_name is always dream_user here, while the real service returns the
                ' authorizing account's name.
                text = $"oauth_token={userId}-{RandomText(32)}&oauth_token_secret={RandomText(40)}&user_id={userId}&screen_name=dream_user"
            Else
                status = 401 : text = "Invalid request token or PIN"
            End If
        Else
            status = 404 : text = "Not found"
        End If
    End Sub

    ' Issues the next code from the shared counter and remembers host + code -> long URL.
    Private Function Shorten(host As String, longUrl As String) As String
        Dim number = Interlocked.Increment(Counter)
        Dim code = ""
        Do
            code = "0123456789abcdefghijklmnopqrstuvwxyz"(CInt(number Mod 36)) & code
            number \= 36
        Loop While number > 0
        ShortUrls(host & "/" & code) = longUrl
        Return code
    End Function

    Private Function ParseForm(text As String) As Dictionary(Of String, String)
        Dim result As New Dictionary(Of String, String)()
        For Each pair In text.Split("&"c, StringSplitOptions.RemoveEmptyEntries)
            Dim eq = pair.IndexOf("="c)
            Dim key = If(eq < 0, pair, pair.Substring(0, eq)), value = If(eq < 0, "", pair.Substring(eq + 1))
            result(WebUtility.UrlDecode(key)) = WebUtility.UrlDecode(value)
        Next
        Return result
    End Function

    Private Function Param(values As Dictionary(Of String, String), key As String, Optional fallback As String = "") As String
        Dim value As String = Nothing
        Return If(values.TryGetValue(key, value) AndAlso value <> "", value, fallback)
    End Function

    Private Function IsHttp(url As String) As Boolean
        Return url.StartsWith("http://", StringComparison.OrdinalIgnoreCase) OrElse url.StartsWith("https://", StringComparison.OrdinalIgnoreCase)
    End Function

    Private Function RandomText(length As Integer) As String
        Const Chars = "ABCDEFGHIJKLMNOPQRSTUVWXYZabcdefghijklmnopqrstuvwxyz0123456789"
        Return New String(Enumerable.Range(0, length).Select(Function(i) Chars(RandomNumberGenerator.GetInt32(Chars.Length))).ToArray())
    End Function

    Private ReadOnly ReasonPhrases As New Dictionary(Of Integer, String) From {
        {200, "OK"}, {301, "Moved Permanently"}, {400, "Bad Request"}, {401, "Unauthorized"},
        {404, "Not Found"}, {500, "Internal Server Error"}, {501, "Not Implemented"}}
End Module
