' Loads a Shift JIS text file of alternating key and value lines into a shared collection, then
' fills a text template from it. DelimiterDelCom reads the file through FileRead, which deletes
' the file once read. It splits the text with DelimiterDel and replaces the shared record with the
' key/value pairs. Callers fetch the record through GetEachItem and pass it to CreateTweet.
' Because the file is deleted, a repeat call on the same path clears the record and returns False,
' which ends the caller's loop.
Imports System.IO
Imports System.Text
Public Class CreateWord
    Public Shared Delimiter As String = vbCrLf '出力ファイルの区切り文字
    Private Shared EachItems As New Specialized.NameValueCollection 'CSVから読み取った１レコードを格納
    Public Shared DefTemp As String = "オススメ物件です！ @沿線@@駅名@から徒歩@徒歩@ @物件名@ @特選項目@" 'テンプレート設定がされていない時のデフォルトテンプレート
    Public Shared Function FileRead(ByVal FilePath As String) As String 'ファイルの読み取り
        Dim Reader As StreamReader, FileAll As String
        If File.Exists(FilePath) Then '読み取るファイルの存在チェック
            Reader = New StreamReader(FilePath, Encoding.GetEncoding("shift_jis")) 'ファイル読み取り
            FileAll = Reader.ReadToEnd 'ファイル全文読み取り
            Reader.Close()
            ' Deleting the file means each file yields its record only once, and the next read of
            ' the same path takes the Else branch.
            File.Delete(FilePath) '読み取ったファイルの削除
            Return FileAll
        Else
            EachItems.Clear() '読み取るファイルがなかったときはレコード削除
            Return Nothing
        End If
    End Function
    Public Shared Function DelimiterDelCom(ByVal FilePath As String) As Boolean 'デリミッタごとにデータを分けてEachItemsに入れる。（レコードが取れなくなるまでコールされる)
        Dim AllTxt As String, SplitName(0) As String
        If String.IsNullOrEmpty(FilePath) Then '引数が""の時（レコードが取れなくなるまでコールされる)
            If EachItems.Count = 0 Then
                Return False
            Else
                Return True
            End If
        End If
        AllTxt = FileRead(FilePath) 'ファイルの読み取り
        ' A file that exists but is empty keeps the previous record, so the result depends only on
        ' whether a record is already held.
        If String.IsNullOrEmpty(AllTxt) And EachItems.Count = 0 Then Return False
        If String.IsNullOrEmpty(AllTxt) And EachItems.Count <> 0 Then Return True
        SplitName = DelimiterDel(AllTxt)
        EachItems.Clear()
        ' Only even C adds a pair, so elements (0,1), (2,3) and so on become key and value. For
        ' example, five lines A, B, C, D and E give A=B and C=D, and the unpaired E is dropped.
        For C = 2 To SplitName.Length
            If C Mod 2 = 0 Then
                EachItems.Add(SplitName(C - 2), SplitName(C - 1))
            End If
        Next
        Return True
    End Function
    Public Shared Function GetEachItem() As Specialized.NameValueCollection 'レコードの取得（EachItemに入っているレコードを返す)（他クラスから読み取り可）
        Return EachItems
    End Function
    Public Shared Function DelimiterDel(ByVal CommandLine As String) As String() 'CommandLineをEachItemsに入れる単位に分ける
        Return Split(CommandLine, Delimiter) 'CSVを行単位に分ける
    End Function
    Public Shared Sub EachItemsClear() 'レコードの削除（他クラスから)
        EachItems.Clear()
    End Sub
    Public Shared Function CreateTweet(ByVal Template As String, ByVal Items As Specialized.NameValueCollection) As String 'ツイート文章を作成する
        Dim RtnWord As String = Template
        If String.IsNullOrEmpty(RtnWord) Then RtnWord = DefTemp 'デフォルトテンプレート
        For i = 0 To (Items.Count - 1)  'レコードの数分置換していく
            ' Each key is wrapped in @ signs, so the key 駅名 replaces every @駅名@. Placeholders with
            ' no matching key stay in the text as they are.
            RtnWord = Replace(RtnWord, ("@" & Items.GetKey(i) & "@"), Items.Item(i))
        Next
        Return RtnWord
    End Function
End Class
