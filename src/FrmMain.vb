' Main window that fills a saved template with command-line data, shortens URLs in the result and
' keeps OAuth-authorized settings profiles through XMLData. On load, DataSet sets the shared
' SAMSflg mode from the command-line file name and WndSet_SizePosi restores the window. The
' profile named by GUID then supplies tokens that, with the stored consumer key and secret,
' initialize Con, which httpCon then shares. Choosing a profile in TSCmbSet reloads GUID,
' regenerates the text and rebuilds Con. The post button follows the counted length (1 to 140) and
' auth_flg, and closing saves GUID so LastGUIDRead can reselect it.
Imports Microsoft.VisualBasic.FileIO
Imports System.IO
Imports System.Web
Imports System.Runtime.InteropServices
Imports System.Threading
Imports System.Net
Imports System.Drawing

Public Class FrmMain

    ''' <summary>
    ''' Created on first use by UrlConvert; each entry records the text before and after one URL
    ''' replacement, in the order the replacements were made.
    ''' </summary>
    Dim urlUndoBuffer As List(Of UrlUndo) = Nothing
    ''' <summary>
    ''' Replaced by a new instance whenever a profile's tokens are loaded. After Initialize, httpCon
    ''' is pointed at the same object, and UpdateStatus posts through httpCon, so Con must be
    ''' initialized before any post.
    ''' </summary>
    Private Con As HttpConnectionOAuth

    Private httpCon As IHttpConnection
    Private Const SW_NORMAL As Integer = 1

    ' コンシューマーキー
    Private Consumer_Key As String
    ' コンシューマーシークレットキー
    Private Consumer_Secret As String

    ''' <summary>
    ''' Public default template text with @-delimited field markers.
    ''' </summary>
    Public DefTemp As String = "オススメ物件です！ @沿線@@駅名@から徒歩@徒歩@ @物件名@ @特選項目@"
    ''' <summary>
    ''' Together with the character count, this decides whether btnPost is enabled. TryAuth sets it
    ''' from the PIN exchange result; TryAuthChange and the profile handlers set it to True
    ''' directly.
    ''' </summary>
    Public auth_flg As Boolean = False

    ''' <summary>
    ''' Key of the current settings profile. XMLReadGUID_Spe and XMLRead_Item look records up by it,
    ''' and LastGUIDSave writes it to the settings store when the form closes.
    ''' </summary>
    Private GUID As String
    Private settingName As String
    ''' <summary>
    ''' Base name for generated profiles; NewNameSetting appends "(n)" when this exact name is
    ''' already taken.
    ''' </summary>
    Private newSettingName As String = "新しい設定"

    Private machineName As String = System.Environment.MachineName

    Private userName As String = System.Environment.UserName

    Private Shared _protocol As String = "https://"
    Private Shared _twitterUrl As String = "api.twitter.com"

    Private Declare Function SetForegroundWindow Lib "user32.dll" (ByVal hWnd As IntPtr) As Boolean

    ''' <summary>
    ''' Shared mode switch starting at 1. DataSet sets 2 for a command-line file name beginning "MS"
    ''' and 1 for "SA", and leaves it unchanged otherwise; FrmMain_Load closes the form for any
    ''' value other than 1 or 2.
    ''' </summary>
    Private Shared SAMSflg As Integer = 1

    ''' <summary>
    ''' DataSet must run before the SAMSflg branches because it sets the mode, and
    ''' XMLData.CreatePath must run before any profile is read. An exception in any step ends the
    ''' rest of the handler without a message.
    ''' </summary>
    Private Sub FrmMain_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            ' Unhandled UI-thread exceptions from here on go to Application_ThreadException, which
            ' closes this form.
            AddHandler Application.ThreadException, New Threading.ThreadExceptionEventHandler(AddressOf Application_ThreadException)

            ' Sets up HttpConnection's shared settings, with the IE proxy type, before any
            ' connection object is created.
            HttpConnection.InitializeConnection(20, HttpConnection.ProxyType.IE, "", 0, 0, "")

            Me.WindowState = FormWindowState.Normal
            ' A manual start position makes Windows use the Location that WndSet_SizePosi assigns
            ' next rather than a default placement.
            Me.StartPosition = FormStartPosition.Manual

            Call WndSet_SizePosi()
            DataSet()
            XMLData.CreatePath(FrmMain.GetAppPath)

            ' Mode 2 shows the profile combo, its label and the auth button and hides the dropdown
            ' menu; mode 1 does the reverse and also asks other running instances to close through
            ' ProcessCon.
            If SAMSflg = 2 Then
                Me.TSDdbMenu.Visible = False

                Me.TSBtnNinsho.Visible = True
                Me.TSCmbSet.Visible = True
                Me.TSLbl.Visible = True

                Me.TSBtnNinsho.Enabled = True
            ElseIf SAMSflg = 1 Then
                Me.TSDdbMenu.Visible = True

                Me.TSBtnNinsho.Visible = False
                Me.TSCmbSet.Visible = False
                Me.TSLbl.Visible = False
                ProcessCon()
            Else
                Me.Close()

            End If

            ' Created here so that TryAuth, which calls Initialize on the existing Con, has an
            ' instance to work with.
            Con = New HttpConnectionOAuth

            Combo1.Items.Add("bit.ly")
            Combo1.Items.Add("j.mp")
            Combo1.Items.Add("is.gd")
            Combo1.Text = "bit.ly"

            If SAMSflg = 2 Then
                ' A profile is listed if its RightFlg is 1 or if it was created on this machine by
                ' this user. When no stored profile exists, or none passes that filter, a new one
                ' is created and its name added.
                Dim settings As String() = XMLData.XMLRead_Items()
                If Not settings Is Nothing Then
                    If settings.Length < 1 Then
                        NewNameSetting()
                        TSCmbSet.Items.Add(XMLData.XMLRead_Item(GUID))
                        TryAuthChange()
                    Else
                        ' GUID is first taken from the first stored profile, before the visibility
                        ' filter runs.
                        Dim xmlGet As XMLData_str = XMLData.XMLRead_Spe(settings(0))

                        GUID = xmlGet.GUID
                        xmlGet = Nothing
                        Dim FindFlg As Boolean

                        For Each settingData As String In settings
                            Dim loadFile As XMLData_str = XMLData.XMLRead_Spe(settingData)
                            If loadFile.RightFlg = 1 Or (loadFile.CompName = machineName And loadFile.UserName = userName) Then
                                Me.TSCmbSet.Items.Add(settingData)
                                FindFlg = True
                            End If
                        Next

                        If FindFlg = False Then
                            NewNameSetting()
                            TSCmbSet.Items.Add(XMLData.XMLRead_Item(GUID))
                            TryAuthChange()
                        End If
                    End If
                Else
                    NewNameSetting()
                    TSCmbSet.Items.Add(XMLData.XMLRead_Item(GUID))

                    TryAuthChange()
                End If

                ' A profile holding both access token and secret gets a fresh connection built
                ' from them plus the consumer key and secret read from XMLData.XMLConsRead.
                Dim defaultCopy As XMLData_str = XMLData.XMLReadGUID_Spe(GUID)
                If Not defaultCopy Is Nothing Then
                    If String.IsNullOrEmpty(defaultCopy.AccessToken) = False And String.IsNullOrEmpty(defaultCopy.AccessTokenSecret) = False Then
                        Con = New HttpConnectionOAuth

                        Dim twiSettingsXml As TwiSettings = XMLData.XMLConsRead
                        Con.Initialize(twiSettingsXml.ConsumerKey, twiSettingsXml.ConsumerSecretKey, defaultCopy.AccessToken, defaultCopy.AccessTokenSecret, "screen_name")
                        httpCon = Con
                        twiSettingsXml = Nothing
                        auth_flg = True
                    End If
                End If
                defaultCopy = Nothing

                ' Builds the post text from the command-line items and this profile's template,
                ' then shows the profile's name in the combo.
                TextBox1.Text = Create_Word()
                TSCmbSet.Text = XMLData.XMLRead_Item(GUID)
            ElseIf SAMSflg = 1 Then
                ' Mode 1 has no profile combo, so the first stored profile is used, or a new one
                ' is created when none exists.
                Dim settings As String() = XMLData.XMLRead_Items()
                If settings Is Nothing OrElse settings.Length < 1 Then

                    NewNameSetting()

                    TryAuthChange()
                Else

                    Dim xmlGet As XMLData_str = XMLData.XMLRead_Spe(settings(0))
                    settingName = xmlGet.SettingName
                    GUID = xmlGet.GUID
                End If

                Dim defaultCopy As XMLData_str = XMLData.XMLReadGUID_Spe(GUID)
                If Not defaultCopy Is Nothing Then
                    If String.IsNullOrEmpty(defaultCopy.AccessToken) = False And String.IsNullOrEmpty(defaultCopy.AccessTokenSecret) = False Then
                        Con = New HttpConnectionOAuth

                        Dim twiSettingsXml As TwiSettings = XMLData.XMLConsRead
                        Con.Initialize(twiSettingsXml.ConsumerKey, twiSettingsXml.ConsumerSecretKey, defaultCopy.AccessToken, defaultCopy.AccessTokenSecret, "screen_name")
                        httpCon = Con

                        twiSettingsXml = Nothing
                        auth_flg = True
                    Else
                        TryAuthChange()
                    End If
                Else
                    ' Reached when no record exists for GUID; TryAuth then looks the GUID up again
                    ' and does nothing if it is still missing.
                    TryAuth()

                End If
                defaultCopy = Nothing

                TextBox1.Text = Create_Word()
            End If

            ' Posting needs a count from 1 to 140 and auth_flg set: a count of 0 or 141 disables
            ' the button regardless of auth_flg.
            Dim cntTweet As Integer = StrCount.TwiStrCnt(TextBox1.Text)
            If cntTweet <= 140 And cntTweet <> 0 And auth_flg = True Then
                btnPost.Enabled = True
            Else
                btnPost.Enabled = False
            End If

            ' Setting TSCmbSet.SelectedIndex here raises TSCmbSet_SelectedIndexChanged, which
            ' reloads GUID, regenerates the text and rebuilds Con, so the profile saved at last
            ' close ends up current.
            LastGUIDRead()

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' PIN-based OAuth. If the profile lacks a token, Con is set up with consumer keys and empty
    ''' tokens, the authorize URL is opened in the browser, frmLoginSetting collects the PIN, and
    ''' the PIN is exchanged for tokens that OAuthTokenWrite stores under GUID. If both tokens exist
    ''' they are loaded directly. A GUID with no record leaves everything unchanged.
    ''' </summary>
    Public Sub TryAuth()
        Dim XMLTry As XMLData_str = XMLData.XMLReadGUID_Spe(GUID)
        If Not XMLTry Is Nothing Then
            If String.IsNullOrEmpty(XMLTry.AccessToken) Or String.IsNullOrEmpty(XMLTry.AccessTokenSecret) Then
                Dim twiSettingsXml As TwiSettings = XMLData.XMLConsRead
                Con.Initialize(twiSettingsXml.ConsumerKey, twiSettingsXml.ConsumerSecretKey, "", "", "screen_name")
                twiSettingsXml = Nothing
                httpCon = Con

                Dim returnUrl As System.Uri = Nothing

                Dim AuthenticationUrl As String = Con.AuthenticatePinFlowRequest("https://api.twitter.com/oauth/request_token",
                        "https://api.twitter.com/oauth/authorize",
                                                    String.Empty, returnUrl)

                ' An empty URL means the request-token step returned nothing; this is reported as
                ' a likely network problem and auth_flg is cleared.
                If String.IsNullOrEmpty(AuthenticationUrl) = False Then

                    System.Diagnostics.Process.Start(AuthenticationUrl)
                    Dim pin As String = Nothing
                    Dim objlogset As frmLoginSetting = New frmLoginSetting
                    Dim loginResult = objlogset.ShowDialog()

                    If loginResult = DialogResult.OK Then
                        pin = objlogset.GetValue()
                        auth_flg = Con.AuthenticatePinFlow("https://api.twitter.com/oauth/access_token",
                                                   String.Empty,
                                                   Trim(pin))
                        If auth_flg = True Then
                            ' Storing the tokens under the current GUID lets FrmMain_Load and the
                            ' profile switch reuse them without another PIN.
                            Con.OAuthTokenWrite(GUID)
                        Else
                            MsgBox("入力に誤りがあります。メニューから認証設定画面を選んでやり直してください", MsgBoxStyle.Exclamation, "＠dream")
                        End If

                    Else

                        MsgBox("認証設定が未設定です。メニューから認証設定画面を選んで認証してください", MsgBoxStyle.Exclamation, "＠dream")
                    End If

                    Call objlogset.Dispose()

                    ' Same enable rule as TextBox1_TextChanged, reapplied because auth_flg may
                    ' have just changed.
                    Dim cntTweet As Integer = StrCount.TwiStrCnt(TextBox1.Text)
                    If cntTweet > 140 Or cntTweet = 0 Or auth_flg = False Then
                        Me.btnPost.Enabled = False
                    Else
                        Me.btnPost.Enabled = True

                    End If

                Else

                    MsgBox("ネットワークに繋がっていない可能性があります。", MsgBoxStyle.Exclamation, "＠dream")
                    auth_flg = False
                End If


            Else
                Dim twiSettingsXml As TwiSettings = XMLData.XMLConsRead
                Con.Initialize(twiSettingsXml.ConsumerKey, twiSettingsXml.ConsumerSecretKey, XMLTry.AccessToken, XMLTry.AccessTokenSecret, "screen_name")
                twiSettingsXml = Nothing

                httpCon = Con

                XMLTry = Nothing
                auth_flg = True

            End If

        End If
    End Sub

    ''' <summary>
    ''' Sets auth_flg without checking tokens or touching Con or httpCon.
    ''' </summary>
    Public Sub TryAuthChange()
        auth_flg = True

    End Sub

    Private Sub BtnPost_Click(sender As Object, e As EventArgs) Handles btnPost.Click

        System.Diagnostics.Process.Start("https://twitter.com/")

    End Sub
    Private Function PostStatus(ByVal postStr As String, ByVal reply_to As Long) As String

        postStr = postStr.Trim

        If InStr(postStr, "@") <> 0 Then
            MsgBox("@ﾏｰｸは使用できません。", MsgBoxStyle.Exclamation, "＠dream")
            Return ""
        End If

        Dim status As System.Net.HttpStatusCode
        Dim content As String = ""

        postStr = TwiTag.TwiTagAdd(postStr) 'TAG付与

        Try
            status = UpdateStatus(postStr, reply_to, content)
        Catch ex As Exception
            MsgBox("twitter投稿に失敗しました。正しく認証設定をし直してください。", MsgBoxStyle.Exclamation, "＠dream")

            Return "Err:" + ex.Message
        End Try

        Select Case (status)
            Case HttpStatusCode.OK
                TextBox1.Clear()
            Case HttpStatusCode.Forbidden
                MsgBox("twitter投稿に失敗しました。同じtweetはできません。", MsgBoxStyle.Exclamation, "＠dream")
            Case HttpStatusCode.Unauthorized
                MsgBox("twitter投稿に失敗しました。正しく認証設定をし直してください。", MsgBoxStyle.Exclamation, "＠dream")
            Case Else
                MsgBox("twitter投稿に失敗しました。", MsgBoxStyle.Exclamation, "＠dream")
        End Select

        Return ""

    End Function

    ''' <summary>
    ''' Sends the text as the "status" form field to statuses/update. A reply id is added only when
    ''' it is above 0, and the response body comes back through the ByRef content argument. httpCon
    ''' must already be initialized.
    ''' </summary>
    Private Function UpdateStatus(ByVal status As String, ByVal replyToId As Long, ByRef content As String) As System.Net.HttpStatusCode
        Dim param As System.Collections.Generic.Dictionary(Of String, String) = New System.Collections.Generic.Dictionary(Of String, String)
        param.Add("status", status)
        If replyToId > 0 Then
            param.Add("in_reply_to_status_id", replyToId.ToString())
        End If
        Return httpCon.GetContent("POST", CreateTwitterUri("/1.1/statuses/update.json"), param, content, Nothing, Nothing)
    End Function

    Private Function CreateTwitterUri(ByVal path As String) As Uri
        Return New Uri(String.Format("{0}{1}{2}", _protocol, _twitterUrl, path))
    End Function

    ''' <summary>
    ''' Runs on each edit: the label shows the count out of 140, turning red above 140, and the
    ''' button follows the same 1-to-140-plus-auth_flg rule used at load.
    ''' </summary>
    Private Sub TextBox1_TextChanged(sender As Object, e As EventArgs) Handles TextBox1.TextChanged
        Dim cntTweet As Integer = StrCount.TwiStrCnt(Me.TextBox1.Text)

        Me.Label1.Text() = "今の文字数" & cntTweet & " / 140"


        If cntTweet > 140 Then
            Me.Label1.ForeColor = Color.Red
            btnPost.Enabled = False
        ElseIf cntTweet = 0 Then
            Me.Label1.ForeColor = Color.Black
            btnPost.Enabled = False
        Else
            Me.Label1.ForeColor = Color.Black
            If auth_flg = True Then
                btnPost.Enabled = True
            Else
                btnPost.Enabled = False
            End If

        End If

    End Sub

    Private Sub 終了ToolStripMenuItem_Click(sender As Object, e As EventArgs)
        Me.Close()
    End Sub

    ''' <summary>
    ''' The text is cleared only after the user confirms with OK; Cancel leaves it untouched.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim answer As MsgBoxResult = MsgBox("すべてクリアします。よろしいですか？", MsgBoxStyle.OkCancel + MsgBoxStyle.Question, "＠dream")
        If answer = MsgBoxResult.Ok Then
            Me.TextBox1.Clear()
        End If
    End Sub

    'URL短縮ボタン
    Private Sub Url_btn_Click(sender As Object, e As EventArgs) Handles url_btn.Click
        ' These strings must match the three items added to Combo1 in FrmMain_Load; anything else
        ' does nothing.
        If Combo1.Text = "bit.ly" Then
            UrlConvert(UrlConverter.Bitly)
        ElseIf Combo1.Text = "j.mp" Then
            UrlConvert(UrlConverter.Jmp)
        ElseIf Combo1.Text = "is.gd" Then
            UrlConvert(UrlConverter.Isgd)
        End If
    End Sub

    ''' <summary>
    ''' With a selection, the selected text must start with "http"; it is shortened and replaced in
    ''' place. Without one, CreateWord is called with an empty string, and on success the "URL" item
    ''' is shortened and every occurrence in the box replaced. Each replacement is pushed onto
    ''' urlUndoBuffer. False is returned only when shortening fails; a bad selection still returns
    ''' True.
    ''' </summary>
    Private Function UrlConvert(Converter_Type As UrlConverter) As Boolean
        Dim changeUrlString As String = ""
        If TextBox1.SelectionLength > 0 Then

            Dim selectText As String = TextBox1.SelectedText
            If selectText.StartsWith("http") Then
                changeUrlString = ShortUrl.Make(Converter_Type, selectText)

                ' A failed shorten shows up either as the "Can't convert" marker or as any result
                ' not beginning with "http".
                If changeUrlString.Equals("Can't convert") Then
                    MsgBox("URL短縮できません", MsgBoxStyle.Exclamation, "＠dream")

                    Return False
                ElseIf Not changeUrlString.StartsWith("http") Then
                    MsgBox("URL短縮できません", MsgBoxStyle.Exclamation, "＠dream")

                    Return False
                End If

                If Not String.IsNullOrEmpty(changeUrlString) Then
                    Dim undoEntry As New UrlUndo
                    ' Reselecting the original span from the unchanged SelectionStart makes the
                    ' SelectedText assignment replace exactly the URL that was shortened.
                    TextBox1.Select(TextBox1.SelectionStart, selectText.Length)
                    TextBox1.SelectedText = changeUrlString
                    undoEntry.Before = selectText
                    undoEntry.After = changeUrlString

                    If urlUndoBuffer Is Nothing Then
                        urlUndoBuffer = New List(Of UrlUndo)
                    End If
                    urlUndoBuffer.Add(undoEntry)
                End If
            Else
                MsgBox("URLを正しく選択してください", MsgBoxStyle.Exclamation, "＠dream")
            End If
        Else
            If CreateWord.DelimiterDelCom("") Then
                Dim wordItems As System.Collections.Specialized.NameValueCollection = CreateWord.GetEachItem

                If Not String.IsNullOrEmpty(wordItems("URL")) Then
                    changeUrlString = ShortUrl.Make(Converter_Type, wordItems("URL"))

                    If changeUrlString.Equals("Can't convert") Then
                        MsgBox("URL短縮できません", MsgBoxStyle.Exclamation, "＠dream")

                        Return False
                    End If
                End If

                If Not String.IsNullOrEmpty(changeUrlString) Then
                    Dim undoEntry As New UrlUndo

                    Dim Text As String = TextBox1.Text
                    ' String.Replace swaps every occurrence of the long URL, so a URL that appears
                    ' twice is shortened in both places.
                    Text = Text.Replace(wordItems("URL"), changeUrlString)

                    TextBox1.Text = Text
                    undoEntry.Before = wordItems("URL")
                    undoEntry.After = changeUrlString

                    If urlUndoBuffer Is Nothing Then
                        urlUndoBuffer = New List(Of UrlUndo)
                    End If
                    urlUndoBuffer.Add(undoEntry)
                End If
            End If
        End If

        Return True
    End Function

    ''' <summary>
    ''' Looks for another process with the same name whose executable path matches this one,
    ''' ignoring case, and returns the first match, or Nothing when there is none.
    ''' </summary>
    Public Shared Function GetPreviousProcess() As Process
        ' 自身のプロセスを取得
        Dim currentProcess As Process = Process.GetCurrentProcess()

        ' 自身のプロセス名と一致するプロセスを取得
        For Each targetProcess As Process In Process.GetProcessesByName(currentProcess.ProcessName)
            ' プロセスIDの比較と実行ファイルのパスを比較
            If targetProcess.Id <> currentProcess.Id Then
                If [String].Compare(
                        targetProcess.MainModule.FileName,
                        currentProcess.MainModule.FileName, True) = 0 _
                Then
                    Return targetProcess
                End If
            End If
        Next

        Return Nothing
    End Function

    ''' <summary>
    ''' Clears the box and re-parses the current command line. If any item is non-empty and a record
    ''' exists for GUID, the "URL" item in wordItems is replaced with its shortened form using the
    ''' profile's UrlFlg, but only when the result starts with "http".
    ''' </summary>
    Friend Sub TajuKido()

        Me.TextBox1.Clear()
        If CreateWord.DelimiterDelCom(Command()) Then
            Dim wordItems As System.Collections.Specialized.NameValueCollection = CreateWord.GetEachItem

            Dim checkBlank As Boolean = False
            ' checkBlank becomes True if at least one item is non-empty; when every item is empty,
            ' nothing further happens.
            For iCnt = 0 To wordItems.Count - 1
                If Not String.IsNullOrEmpty(wordItems.Item(iCnt)) Then
                    checkBlank = True
                End If
            Next

            If checkBlank = True Then
                If Not XMLData.XMLReadGUID_Spe(GUID) Is Nothing Then
                    Dim XMLTry As XMLData_str = XMLData.XMLReadGUID_Spe(GUID)
                    Dim url_flg As String = XMLTry.UrlFlg

                    Dim shortenedUrl As String

                    If Not String.IsNullOrEmpty(url_flg) And Not String.IsNullOrEmpty(wordItems("URL")) Then
                        If url_flg = "bit.ly" Then
                            shortenedUrl = ShortUrl.Make(UrlConverter.Bitly, wordItems("URL"))
                            If shortenedUrl.StartsWith("http") Then
                                wordItems("URL") = shortenedUrl
                            End If

                        ElseIf url_flg = "j.mp" Then
                            shortenedUrl = ShortUrl.Make(UrlConverter.Jmp, wordItems("URL"))
                            If shortenedUrl.StartsWith("http") Then
                                wordItems("URL") = shortenedUrl
                            End If

                        ElseIf url_flg = "is.gd" Then
                            shortenedUrl = ShortUrl.Make(UrlConverter.Isgd, wordItems("URL"))
                            If shortenedUrl.StartsWith("http") Then
                                wordItems("URL") = shortenedUrl
                            End If

                        End If

                    End If

                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Command() returns the whole command line and GetFileName keeps its last path segment, e.g.
    ''' "C:\data\MS_01.txt" gives "MS_01.txt", so the mode is 2. The template menu is available only
    ''' when CreateWord.DelimiterDelCom accepts the command line. A file name shorter than two
    ''' characters, including an empty command line, makes Substring throw, and the catch then
    ''' closes the form.
    ''' </summary>
    Friend Sub DataSet()
        Try
            Dim commandLine As String = Command()
            Dim fileName As String = System.IO.Path.GetFileName(commandLine)
            If CreateWord.DelimiterDelCom(commandLine) Then
                Me.TSMenuTemp.Available = True
            Else
                Me.TSMenuTemp.Available = False
            End If

            If fileName.Substring(0, 2) = "MS" Then
                SAMSflg = 2
            ElseIf fileName.Substring(0, 2) = "SA" Then
                SAMSflg = 1
            End If

        Catch ex As Exception
            Me.Close()

        End Try

    End Sub

    ''' <summary>
    ''' The handler is registered in FrmMain_Load. Any unhandled UI-thread exception ends in closing
    ''' the main form.
    ''' </summary>
    Public Shared Sub Application_ThreadException(
        ByVal sender As Object,
        ByVal e As Threading.ThreadExceptionEventArgs)

        ' The exception and message are passed on, but ShowErrorMessage does not display them.
        Call ShowErrorMessage(e.Exception,
            "Application.ThreadExceptionによる例外通知です。"
        )

    End Sub
    ''' <summary>
    ''' Ignores both arguments and closes the default FrmMain instance through My.Forms, which ends
    ''' the application when that is the main form.
    ''' </summary>
    Public Shared Sub ShowErrorMessage(
        ByVal ex As Exception,
        ByVal extraMessage As String)


        ' アプリケーションを終了
        My.Forms.FrmMain.Close()
    End Sub


    Private Sub Twibtn_Click(sender As Object, e As EventArgs) Handles Twibtn.Click
        System.Diagnostics.Process.Start("https://twitter.com/")
    End Sub

    ''' <summary>
    ''' Accessors for the current profile GUID. Setting it here does not reload the text, the combo
    ''' or the connection.
    ''' </summary>
    Public Function GetValue_guid() As Object

        Return GUID
    End Function
    Public Sub SetValue_guid(ByVal strSet As String)
        GUID = strSet

    End Sub
    ''' <summary>
    ''' Picks an unused name: the base name if free, otherwise the first free "(1)" through "(53)".
    ''' With the base name and "(1)" taken, the result is "(2)". A fresh GUID is generated and a
    ''' record is written with RightFlg 1 in mode 2 and 0 otherwise, plus this machine and user. If
    ''' all 53 numbered names are taken, setName stays empty and GUID keeps its previous value.
    ''' </summary>
    Public Sub NewNameSetting()
        Dim setName As String = ""

        Dim settings As String() = XMLData.XMLRead_Items()
        If settings Is Nothing Then

            setName = newSettingName
            GUID = System.Guid.NewGuid().ToString()
        Else
            Dim FindFlg As Boolean = True

            For Each settingData As String In settings
                If settingData = newSettingName Then
                    FindFlg = False
                End If
            Next

            If FindFlg = True Then

                setName = newSettingName

                GUID = System.Guid.NewGuid().ToString()
            Else

                For i As Integer = 1 To 53

                    FindFlg = True
                    For Each settingData As String In settings
                        If settingData = newSettingName & "(" & i & ")" Then
                            FindFlg = False
                        End If
                    Next

                    If FindFlg = True Then

                        setName = newSettingName & "(" & i & ")"

                        GUID = System.Guid.NewGuid().ToString
                        ' Setting i to 53 makes Next step past the upper bound, so the loop stops
                        ' after the first free number.
                        i = 53
                    End If
                Next
            End If

        End If

        Dim tokenSettingsXml As XMLData_str = New XMLData_str
        tokenSettingsXml.SettingName = setName
        If SAMSflg = 2 Then
            tokenSettingsXml.RightFlg = 1
        Else
            tokenSettingsXml.RightFlg = 0
        End If

        tokenSettingsXml.CompName = machineName
        tokenSettingsXml.UserName = userName

        tokenSettingsXml.GUID = GUID
        XMLData.XMLDataCreate("", tokenSettingsXml)

        tokenSettingsXml = Nothing

    End Sub

    ''' <summary>
    ''' Returns "" when every command-line item is empty. Otherwise it shortens the "URL" item
    ''' through the profile's UrlFlg service, fills the profile template with
    ''' CreateWord.CreateTweet, replaces the long URL with the short one inside the filled text, and
    ''' appends tags with TwiTag.TwiTagAdd. The return type is Object because none is declared.
    ''' </summary>
    Private Function Create_Word()

        Dim XMLTry As XMLData_str = XMLData.XMLReadGUID_Spe(GUID)

        Dim wordItems As System.Collections.Specialized.NameValueCollection = CreateWord.GetEachItem

        Dim shortenedUrl As String = ""

        Dim checkBlank As Boolean = False
        For iCnt = 0 To wordItems.Count - 1
            If Not String.IsNullOrEmpty(wordItems.Item(iCnt)) Then
                checkBlank = True
            End If
        Next

        If checkBlank = False Then
            Create_Word = String.Empty
        Else
            Dim Words As String
            If wordItems.HasKeys Then

                If Not String.IsNullOrEmpty(XMLTry.UrlFlg) And Not String.IsNullOrEmpty(wordItems("URL")) Then
                    If XMLTry.UrlFlg = "bit.ly" Then
                        shortenedUrl = ShortUrl.Make(UrlConverter.Bitly, wordItems("URL"))

                    ElseIf XMLTry.UrlFlg = "j.mp" Then
                        shortenedUrl = ShortUrl.Make(UrlConverter.Jmp, wordItems("URL"))

                    ElseIf XMLTry.UrlFlg = "is.gd" Then
                        shortenedUrl = ShortUrl.Make(UrlConverter.Isgd, wordItems("URL"))

                    End If
                End If


                If Not String.IsNullOrEmpty(XMLTry.Temp) Then

                    Words = CreateWord.CreateTweet(XMLTry.Temp, wordItems)
                Else
                    Words = CreateWord.CreateTweet(XMLTry.Temp, wordItems)
                End If

                ' shortenedUrl starts as "", so when no service matched or shortening failed, the
                ' filled text keeps the original URL.
                If shortenedUrl.StartsWith("http") Then
                    Words = Words.Replace(wordItems("URL"), shortenedUrl)
                End If

                Words = TwiTag.TwiTagAdd(Words)
            Else
                Words = ""
            End If


            Create_Word = Words
        End If

    End Function
    ''' <summary>
    ''' Like Create_Word, except the shortened URL is written into wordItems before CreateTweet
    ''' fills the template, and no tags are appended.
    ''' </summary>
    Private Function Create_Word_MS()

        Dim XMLTry As XMLData_str = XMLData.XMLReadGUID_Spe(GUID)

        Dim wordItems As System.Collections.Specialized.NameValueCollection


        wordItems = CreateWord.GetEachItem
        Dim checkBlank As Boolean = False
        For iCnt = 0 To wordItems.Count - 1
            If Not String.IsNullOrEmpty(wordItems.Item(iCnt)) Then
                checkBlank = True
            End If
        Next

        If checkBlank = False Then

            Return String.Empty
        End If


        Dim Words As String
        If wordItems.HasKeys Then
            If Not String.IsNullOrEmpty(XMLTry.UrlFlg) And Not String.IsNullOrEmpty(wordItems("URL")) Then
                Dim shortenedUrl As String
                If XMLTry.UrlFlg = "bit.ly" Then
                    shortenedUrl = ShortUrl.Make(UrlConverter.Bitly, wordItems("URL"))
                    If shortenedUrl.StartsWith("http") Then
                        wordItems("URL") = shortenedUrl
                    End If

                ElseIf XMLTry.UrlFlg = "j.mp" Then
                    shortenedUrl = ShortUrl.Make(UrlConverter.Jmp, wordItems("URL"))
                    If shortenedUrl.StartsWith("http") Then
                        wordItems("URL") = shortenedUrl
                    End If
                ElseIf XMLTry.UrlFlg = "is.gd" Then
                    shortenedUrl = ShortUrl.Make(UrlConverter.Isgd, wordItems("URL"))
                    If shortenedUrl.StartsWith("http") Then
                        wordItems("URL") = shortenedUrl
                    End If
                End If

            End If
            If Not String.IsNullOrEmpty(XMLTry.Temp) Then
                Words = CreateWord.CreateTweet(XMLTry.Temp, wordItems)
            Else
                Words = CreateWord.CreateTweet(XMLTry.Temp, wordItems)
            End If

        Else
            Words = ""
        End If

        Return Words
    End Function

    ''' <summary>
    ''' If the profile already has both tokens, the user is asked before TryAuthChange runs; a
    ''' missing profile or token runs it straight away.
    ''' </summary>
    Private Sub TSMenuNinsho_Click(sender As Object, e As EventArgs) Handles TSMenuNinsho.Click
        Dim XMLTry As XMLData_str = XMLData.XMLReadGUID_Spe(GUID)
        If Not XMLTry Is Nothing Then
            If String.IsNullOrEmpty(XMLTry.AccessToken) = False And String.IsNullOrEmpty(XMLTry.AccessTokenSecret) = False Then
                Dim answer As MsgBoxResult = MsgBox("認証設定が済んでいますが、新しく認証設定を行いますか？", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "＠dream")
                If answer = MsgBoxResult.Yes Then
                    TryAuthChange()
                End If
            Else
                TryAuthChange()

            End If
        Else
            TryAuthChange()

        End If


    End Sub


    ''' <summary>
    ''' Each settings dialog is shown modally, centered on this form, and disposed by Using once it
    ''' closes.
    ''' </summary>
    Private Sub TSMenuTag_Click(sender As Object, e As EventArgs) Handles TSMenuTag.Click
        Using frmHashTagSetting As frmTagSetting = New frmTagSetting
            frmHashTagSetting.StartPosition = FormStartPosition.CenterParent
            frmHashTagSetting.ShowDialog()
        End Using
    End Sub

    Private Sub TSMenuTemp_Click(sender As Object, e As EventArgs) Handles TSMenuTemp.Click
        Using frmTempSettList As frmTempSetting = New frmTempSetting
            frmTempSettList.StartPosition = FormStartPosition.CenterParent
            frmTempSettList.ShowDialog()
        End Using
    End Sub

    Private Sub TSMenuUrl_Click(sender As Object, e As EventArgs) Handles TSMenuUrl.Click

        Using frmUrlSettingForm As frmUrlSetting = New frmUrlSetting
            frmUrlSettingForm.StartPosition = FormStartPosition.CenterParent
            frmUrlSettingForm.ShowDialog()
        End Using

    End Sub

    Private Sub TSMenuEnd_Click(sender As Object, e As EventArgs) Handles TSMenuEnd.Click
        Me.Close()

    End Sub

    ''' <summary>
    ''' Folder of the executing assembly; FrmMain_Load passes it to XMLData.CreatePath.
    ''' </summary>
    Public Shared Function GetAppPath() As String
        Return Path.GetDirectoryName(
                System.Reflection.Assembly.GetExecutingAssembly.Location
               )
    End Function

    ''' <summary>
    ''' Looks up the selected name's GUID, regenerates the text, then builds a new Con from the
    ''' consumer keys and the profile's tokens, or with empty tokens when either is missing. The
    ''' form closes when consumer settings cannot be read. auth_flg is set to True in both branches.
    ''' </summary>
    Private Sub TSCmbSet_SelectedIndexChanged(sender As Object, e As EventArgs) Handles TSCmbSet.SelectedIndexChanged
        settingName = Me.TSCmbSet.SelectedItem

        Dim xmlGet As XMLData_str = XMLData.XMLRead_Spe(settingName)
        GUID = xmlGet.GUID
        xmlGet = Nothing

        Me.TextBox1.Text() = Create_Word()

        If Not String.IsNullOrEmpty(settingName) Then

            Dim XMLTry As XMLData_str = XMLData.XMLReadGUID_Spe(GUID)
            If String.IsNullOrEmpty(XMLTry.AccessToken) Or String.IsNullOrEmpty(XMLTry.AccessTokenSecret) Then
                auth_flg = True

                Con = New HttpConnectionOAuth

                Dim twiSettingsXml As TwiSettings = XMLData.XMLConsRead
                If twiSettingsXml Is Nothing Then
                    Me.Close()
                    Exit Sub
                End If
                If twiSettingsXml.ConsumerKey Is Nothing And twiSettingsXml.ConsumerSecretKey Is Nothing Then
                    Me.Close()
                End If
                Con.Initialize(twiSettingsXml.ConsumerKey, twiSettingsXml.ConsumerSecretKey, "", "", "screen_name")

                httpCon = Con
                twiSettingsXml = Nothing

            Else
                auth_flg = True
                Con = New HttpConnectionOAuth

                Dim twiSettingsXml As TwiSettings = XMLData.XMLConsRead
                If twiSettingsXml Is Nothing Then
                    Me.Close()
                    Exit Sub
                End If
                If twiSettingsXml.ConsumerKey Is Nothing And twiSettingsXml.ConsumerSecretKey Is Nothing Then
                    Me.Close()
                End If
                Con.Initialize(twiSettingsXml.ConsumerKey, twiSettingsXml.ConsumerSecretKey, XMLTry.AccessToken, XMLTry.AccessTokenSecret, "screen_name")

                httpCon = Con
                twiSettingsXml = Nothing

            End If

        End If
    End Sub

    ''' <summary>
    ''' Shows frmSelectSettings modally, then rebuilds the combo from stored profiles with the same
    ''' visibility filter as load, creating a profile if none exists or none is visible. It then
    ''' shows the current GUID's name. On Cancel, the text captured before the dialog opened is put
    ''' back, discarding any change made to the box since.
    ''' </summary>
    Private Sub TSBtnNinsho_Click(sender As Object, e As EventArgs) Handles TSBtnNinsho.Click

        Dim frmSel_set As frmSelectSettings = New frmSelectSettings
        frmSel_set.StartPosition = FormStartPosition.CenterParent

        Dim strText As String = Me.TextBox1.Text


        Dim Dialog_ret As DialogResult = frmSel_set.ShowDialog

        Dim settings As String() = XMLData.XMLRead_Items()
        Me.TSCmbSet.Items.Clear()

        If settings.Length = 0 Then

            NewNameSetting()
            Dim xmlGet As XMLData_str = XMLData.XMLReadGUID_Spe(GUID)
            Me.TSCmbSet.Items.Add(xmlGet.SettingName)
            xmlGet = Nothing
        Else

            Dim FindFlg As Boolean = False

            For Each settingData As String In settings
                Dim loadFile As XMLData_str = XMLData.XMLRead_Spe(settingData)
                If loadFile.RightFlg = 1 Or (loadFile.CompName = machineName And loadFile.UserName = userName) Then

                    Me.TSCmbSet.Items.Add(settingData)
                    FindFlg = True

                End If
            Next

            If FindFlg = False Then
                NewNameSetting()
                TSCmbSet.Items.Add(XMLData.XMLRead_Item(GUID))

                TryAuthChange()
            End If


        End If

        Dim defaultCopy As XMLData_str = XMLData.XMLReadGUID_Spe(GUID)
        If Not defaultCopy Is Nothing Then
            If String.IsNullOrEmpty(defaultCopy.AccessToken) Or String.IsNullOrEmpty(defaultCopy.AccessTokenSecret) Then
                auth_flg = True

            Else
                auth_flg = True
            End If
        Else
            ' When GUID has no record, the first listed profile is selected instead.
            Me.TSCmbSet.SelectedIndex = 0
        End If


        Me.TSCmbSet.Text = XMLData.XMLRead_Item(GUID)

        If Dialog_ret = System.Windows.Forms.DialogResult.Cancel Then
            Me.TextBox1.Text = strText
        End If


    End Sub

    ''' <summary>
    ''' Opens the PDF manual through its file association and blocks the UI thread in WaitForExit
    ''' until the viewer process ends. Start returning False, meaning no new process was started, is
    ''' reported as a launch failure. A missing file or missing association raises Win32Exception.
    ''' </summary>
    Private Sub TSBtnManual_Click(sender As Object, e As EventArgs)

        Dim manualStartInfo As New ProcessStartInfo()
        Dim manualProcess As New Process()
        Dim manuFileName As String = XMLData.GetDirPath & "\B_help\MSTwitterManual.pdf"
        Try
            manualStartInfo.FileName = manuFileName
            manualStartInfo.CreateNoWindow = False
            manualStartInfo.WindowStyle = ProcessWindowStyle.Normal
            manualProcess.StartInfo = manualStartInfo
            If manualProcess.Start() Then
                manualProcess.WaitForExit()
            Else
                MsgBox("起動に失敗しました。", MsgBoxStyle.Exclamation, "＠dream")
            End If
        Catch ex As System.ComponentModel.Win32Exception
            MsgBox("ファイルが開けませんでした", MsgBoxStyle.Exclamation, "＠dream")

        Catch ex As InvalidOperationException
            MsgBox("エラーが発生しました。", MsgBoxStyle.Exclamation, "＠dream")

        End Try

    End Sub

    ''' <summary>
    ''' Saves the bounds through VB's SaveSetting under "TwiSetting"; ResizeEnd calls this after
    ''' each move or resize, so the last bounds persist.
    ''' </summary>
    Private Sub WndSave_SizePosi()
        Call SaveSetting("TwiSetting", "WinPos", "Left", CStr(Me.Left))
        Call SaveSetting("TwiSetting", "WinPos", "Top", CStr(Me.Top))
        Call SaveSetting("TwiSetting", "WinSize", "Width", CStr(Me.Width))
        Call SaveSetting("TwiSetting", "WinSize", "Height", CStr(Me.Height))
    End Sub

    ''' <summary>
    ''' Defaults are 666 by 189, centered in the primary working area: on a 1920-wide area x
    ''' defaults to 960 - 333 = 627. Stored positions are clamped, so x = 1500 with w = 666 becomes
    ''' 1920 - 666 = 1254, and negative values become 0.
    ''' </summary>
    Private Sub WndSet_SizePosi()
        Dim rc As Rectangle = Screen.PrimaryScreen.WorkingArea
        Dim w As Integer = GetSetting("TwiSetting", "WinSize", "Width", CStr(666))
        Dim h As Integer = GetSetting("TwiSetting", "WinSize", "Height", CStr(189))
        Dim x As Integer = GetSetting("TwiSetting", "WinPos", "Left", CStr(rc.Width / 2 - w / 2))
        Dim y As Integer = GetSetting("TwiSetting", "WinPos", "Top", CStr(rc.Height / 2 - h / 2))

        If x < 0 Then
            x = 0
        ElseIf x > rc.Width - w Then
            x = rc.Width - w
        End If
        If y < 0 Then
            y = 0
        ElseIf y > rc.Height - h Then
            y = rc.Height - h
        End If

        Me.Location = New Point(x, y)
        Me.Size = New System.Drawing.Size(w, h)


    End Sub

    Private Sub FrmMain_ResizeEnd(sender As Object, e As EventArgs) Handles Me.ResizeEnd
        Call WndSave_SizePosi()
    End Sub

    ''' <summary>
    ''' Saves the current profile GUID so the next start can reselect it.
    ''' </summary>
    Private Sub FrmMain_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        LastGUIDSave()
    End Sub

    ''' <summary>
    ''' An empty GUID is not saved, which leaves any earlier saved value in place.
    ''' </summary>
    Public Sub LastGUIDSave()
        If Not String.IsNullOrEmpty(GUID) Then
            SaveSetting("TwiSetting", "WinGUID", "GUID", GUID)
        End If
    End Sub
    ''' <summary>
    ''' "0" is the sentinel returned when no GUID has been saved; LastGUIDRead tests for it.
    ''' </summary>
    Private Function LastGUID()
        Return GetSetting("TwiSetting", "WinGUID", "GUID", "0")
    End Function

    ''' <summary>
    ''' Finds the saved profile's index among the visible profiles using the same filter as load, so
    ''' the index matches combo order. With A (another machine, RightFlg 0), B (visible) and C
    ''' (visible, saved), A is skipped and C gets index 1. Falls back to index 0 when nothing is
    ''' saved, no record exists, or an error occurs.
    ''' </summary>
    Public Sub LastGUIDRead()
        Try
            Dim ReadGUID = LastGUID()

            If ReadGUID = "0" Then
                TSCmbSet.SelectedIndex = 0

            Else
                Dim defaultCopy As XMLData_str = XMLData.XMLReadGUID_Spe(ReadGUID)
                If defaultCopy Is Nothing Then
                    TSCmbSet.SelectedIndex = 0
                Else
                    Dim settings As String() = XMLData.XMLRead_Items()

                    Dim defGuSettingSelect As Integer = 0
                    Dim defGuSettingSelectCount As Integer = 0
                    For Each settingData As String In settings
                        Dim loadFile As XMLData_str = XMLData.XMLRead_Spe(settingData)
                        If loadFile.RightFlg = 1 Or (loadFile.CompName = machineName And loadFile.UserName = userName) Then
                            If defaultCopy.SettingName = settingData Then
                                defGuSettingSelect = defGuSettingSelectCount
                            End If
                            defGuSettingSelectCount = defGuSettingSelectCount + 1
                        End If
                    Next

                    TSCmbSet.SelectedIndex = defGuSettingSelect
                End If
            End If

        Catch ex As Exception

            TSCmbSet.SelectedIndex = 0

        End Try
    End Sub

    ''' <summary>
    ''' In mode 1, other processes with the fixed name checked here get a close request to their
    ''' main window; CloseMainWindow only sends the request, so the other process can still refuse
    ''' it.
    ''' </summary>
    Private Sub ProcessCon()
        If SAMSflg = 1 Then
            Dim ps As Process() = Process.GetProcessesByName("d-twitterSim")

            Dim currentProcess As Process = Process.GetCurrentProcess()

            For Each targetProcess As Process In ps
                If targetProcess.Id <> currentProcess.Id Then
                    targetProcess.CloseMainWindow()
                End If
            Next
        End If
    End Sub


    ''' <summary>
    ''' btnPower is revealed only when Shift, Alt and Ctrl are all held while the label is clicked.
    ''' </summary>
    Private Sub TSLbl_Click(sender As Object, e As EventArgs) Handles TSLbl.Click
        If (Control.ModifierKeys And Keys.Shift) = Keys.Shift And (Control.ModifierKeys And Keys.Alt) = Keys.Alt And (Control.ModifierKeys And Keys.Control) = Keys.Control Then
            Me.btnPower.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Opens frmPowerUser modally; Finally disposes it even when ShowDialog throws.
    ''' </summary>
    Private Sub BtnPower_Click(sender As Object, e As EventArgs) Handles btnPower.Click
        Dim powerUserForm As frmPowerUser = New frmPowerUser

        Try
            powerUserForm.ShowDialog()

        Catch ex As Exception
            MsgBox("画面を開けませんでした", MsgBoxStyle.Exclamation, "＠dream")

        Finally
            If powerUserForm IsNot Nothing Then
                powerUserForm.Dispose()
            End If
        End Try
    End Sub

    Private Sub TSCmbSet_Click(sender As Object, e As EventArgs) Handles TSCmbSet.Click

    End Sub
End Class
