''' <summary>
''' Counts a post's characters for the 140 limit: "a" &amp; vbCrLf &amp; "b" counts 3, and a
''' surrogate pair such as an emoji counts 1.
''' </summary>
Public Class StrCount
    ''' <summary>
    ''' ツイートの文字数。改行（CR LF）とサロゲートペアはそれぞれ1文字と数える。
    ''' </summary>
    Public Shared Function TwiStrCnt(ByVal Str As String) As Integer
        If String.IsNullOrEmpty(Str) Then Return 0
        Dim Txt As String = Str.Replace(vbCrLf, vbLf)
        Dim Cnt As Integer = Txt.Length
        For i = 0 To Txt.Length - 2
            If Char.IsSurrogatePair(Txt(i), Txt(i + 1)) Then Cnt -= 1
        Next
        Return Cnt
    End Function
End Class
