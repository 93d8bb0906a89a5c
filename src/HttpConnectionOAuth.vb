Imports System.Net
Imports System.Security.Cryptography
Imports System.Text
Imports System.Web
''' <summary>
''' OAuth 1.0a（HMAC-SHA1）で署名するHTTP接続。PIN認証でアクセストークンを取得する。
''' </summary>
Public Class HttpConnectionOAuth
    Inherits HttpConnection

    Private ConsumerKey As String
    Private ConsumerSecret As String
    Private Token As String = ""
    ''' <summary>
    ''' Token and TokenSecret sign every request; an empty Token leaves oauth_token out and makes
    ''' the signing key end in &amp;.
    ''' </summary>
    Private TokenSecret As String = ""
    Private KeptToken As String = "" 'AuthenticatePinFlowRequestで得たリクエストトークン
    ''' <summary>
    ''' Kept so AuthenticatePinFlow can sign the access-token request with the request token's
    ''' secret.
    ''' </summary>
    Private KeptTokenSecret As String = ""

    Public Sub Initialize(ByVal consumerKey As String, ByVal consumerSecret As String, ByVal accessToken As String, ByVal accessTokenSecret As String, ByVal userIdentifier As String)
        Me.ConsumerKey = consumerKey
        Me.ConsumerSecret = consumerSecret
        Token = accessToken
        TokenSecret = accessTokenSecret
    End Sub

    ''' <summary>
    ''' リクエストトークンを取得し、oauth_tokenを付けた認証ページのURLを返す。失敗時は""。
    ''' </summary>
    Public Function AuthenticatePinFlowRequest(ByVal requestTokenUrl As String, ByVal authorizeUrl As String, ByRef requestToken As String, ByRef authUri As Uri) As String
        Try
            ' The request-token call is thus signed with the consumer secret alone; the access
            ' token stays cleared even if this call fails.
            Token = ""
            TokenSecret = ""
            ' oauth_callback=oob asks for the PIN flow; as a POST parameter it is both sent in the
            ' body and included in the signature.
            Dim Answer As Specialized.NameValueCollection = GetToken(requestTokenUrl, "oauth_callback", "oob")
            If Answer Is Nothing Then Return ""
            KeptToken = Answer("oauth_token")
            KeptTokenSecret = Answer("oauth_token_secret")
            requestToken = KeptToken
            authUri = New Uri(authorizeUrl & "?oauth_token=" & UrlEncode(KeptToken))
            Return authUri.AbsoluteUri
        Catch ex As Exception
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' PINでアクセストークンを取得する。requestTokenがString.Emptyなら直前に取得したものを使う。
    ''' </summary>
    Public Function AuthenticatePinFlow(ByVal accessTokenUrl As String, ByVal requestToken As String, ByVal pin As String) As Boolean
        Try
            ' The secret always comes from the last AuthenticatePinFlowRequest, whichever token is
            ' used here.
            Token = If(String.IsNullOrEmpty(requestToken), KeptToken, requestToken)
            TokenSecret = KeptTokenSecret
            Dim Answer As Specialized.NameValueCollection = GetToken(accessTokenUrl, "oauth_verifier", pin)
            If Answer IsNot Nothing Then
                Token = Answer("oauth_token")
                TokenSecret = Answer("oauth_token_secret")
                Return True
            End If
        Catch ex As Exception
        End Try
        ' After a failure both are empty, so a following OAuthTokenWrite would save empty strings.
        Token = ""
        TokenSecret = ""
        Return False
    End Function

    ''' <summary>
    ''' アクセストークンをGUIDの設定に保存する。
    ''' </summary>
    Public Function OAuthTokenWrite(ByVal GUID As String) As Boolean
        ' Returns False when the settings file is missing or no setting has this GUID;
        ' XMLDataCreate keeps the setting's position.
        Dim TmpData As XMLData_str = XMLData.XMLReadGUID_Spe(GUID)
        If TmpData Is Nothing Then Return False
        TmpData.AccessToken = Token
        TmpData.AccessTokenSecret = TokenSecret
        Return XMLData.XMLDataCreate(GUID, TmpData)
    End Function

    ''' <summary>
    ''' トークン取得のPOST。oauth_tokenとoauth_token_secretのある200応答ならその値、それ以外はNothing。
    ''' </summary>
    Private Function GetToken(ByVal url As String, ByVal name As String, ByVal value As String) As Specialized.NameValueCollection
        Dim Content As String = ""
        Dim Param As New Dictionary(Of String, String) From {{name, value}}
        ' Only status 200 counts; an exception from GetContent is left to the two callers, which
        ' catch it.
        If GetContent("POST", New Uri(url), Param, Content, Nothing, Nothing) <> HttpStatusCode.OK Then Return Nothing
        Dim Answer As Specialized.NameValueCollection = HttpUtility.ParseQueryString(Content)
        ' Both fields must be present and non-empty, as in oauth_token=a&oauth_token_secret=b.
        If String.IsNullOrEmpty(Answer("oauth_token")) Or String.IsNullOrEmpty(Answer("oauth_token_secret")) Then Return Nothing
        Return Answer
    End Function

    ''' <summary>
    ''' クエリと本文のパラメータを含めてHMAC-SHA1で署名し、Authorizationヘッダを付ける。
    ''' </summary>
    Protected Overrides Sub AppendHeader(ByVal request As HttpWebRequest, ByVal param As Dictionary(Of String, String))
        Dim OAuthParam As New SortedDictionary(Of String, String)(StringComparer.Ordinal) From {
            {"oauth_consumer_key", ConsumerKey},
            {"oauth_nonce", Guid.NewGuid().ToString("N")},
            {"oauth_signature_method", "HMAC-SHA1"},
            {"oauth_timestamp", CLng((DateTime.UtcNow - New DateTime(1970, 1, 1)).TotalSeconds).ToString()},
            {"oauth_version", "1.0"}}
        If Not String.IsNullOrEmpty(Token) Then OAuthParam.Add("oauth_token", Token)

        Dim SignParam As New List(Of String)
        For Each Pair As KeyValuePair(Of String, String) In OAuthParam
            SignParam.Add(UrlEncode(Pair.Key) & "=" & UrlEncode(Pair.Value))
        Next
        Dim Query As Specialized.NameValueCollection = HttpUtility.ParseQueryString(request.RequestUri.Query)
        For Each Key As String In Query.AllKeys
            ' ParseQueryString decodes the query, so each pair is re-encoded like the OAuth pairs;
            ' for GET this is where param enters the signature.
            SignParam.Add(UrlEncode(Key) & "=" & UrlEncode(Query(Key)))
        Next
        ' POST body parameters join the signature here; GET ones are not added since they are
        ' already in the URI query.
        If request.Method = "POST" And param IsNot Nothing Then
            For Each Pair As KeyValuePair(Of String, String) In param
                SignParam.Add(UrlEncode(Pair.Key) & "=" & UrlEncode(Pair.Value))
            Next
        End If
        ' Sorting the encoded key=value strings ordinally gives the order the base string needs.
        SignParam.Sort(StringComparer.Ordinal)

        Dim BaseUrl As String = request.RequestUri.GetLeftPart(UriPartial.Path)
        ' The joined parameters are encoded once more, so a=b&c=d appears as a%3Db%26c%3Dd.
        Dim SignBase As String = request.Method & "&" & UrlEncode(BaseUrl) & "&" & UrlEncode(String.Join("&", SignParam))
        ' The key is enc(consumer secret)&enc(token secret), e.g. secret& when there is no token;
        ' ASCII suffices because UrlEncode outputs only ASCII.
        Using Hmac As New HMACSHA1(Encoding.ASCII.GetBytes(UrlEncode(ConsumerSecret) & "&" & UrlEncode(TokenSecret)))
            ' Added after signing so the signature is not part of its own base string.
            OAuthParam.Add("oauth_signature", Convert.ToBase64String(Hmac.ComputeHash(Encoding.ASCII.GetBytes(SignBase))))
        End Using

        Dim Header As New List(Of String)
        For Each Pair As KeyValuePair(Of String, String) In OAuthParam
            ' Each value is encoded and quoted, so +, / and = in the Base64 signature become %2B,
            ' %2F and %3D.
            Header.Add(UrlEncode(Pair.Key) & "=""" & UrlEncode(Pair.Value) & """")
        Next
        request.Headers.Add(HttpRequestHeader.Authorization, "OAuth " & String.Join(",", Header))
    End Sub
End Class
