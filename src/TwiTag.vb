''' <summary>
''' Adds the current setting's hashtags while StrCount.TwiStrCnt stays at most 140; with 130
''' characters and tags ab and cd, both fit at 138.
''' </summary>
Public Class TwiTag
    ''' <summary>
    ''' 使用中の設定のタグ1、タグ2を" #タグ"として付ける。140字以内なら両方、だめならタグ1のみ、それも超えるなら付けない。
    ''' </summary>
    Public Shared Function TwiTagAdd(ByVal Str As String) As String
        Dim TmpData As XMLData_str = XMLData.XMLReadGUID_Spe(FrmMain.GetValue_guid)
        ' With no setting or an empty Tag1, Str is returned unchanged, so Tag2 is never added
        ' alone.
        If TmpData Is Nothing OrElse String.IsNullOrEmpty(TmpData.Tag1) Then Return Str
        Dim Tag1Str As String = Str & " #" & TmpData.Tag1
        If Not String.IsNullOrEmpty(TmpData.Tag2) AndAlso StrCount.TwiStrCnt(Tag1Str & " #" & TmpData.Tag2) <= 140 Then
            Return Tag1Str & " #" & TmpData.Tag2
        ElseIf StrCount.TwiStrCnt(Tag1Str) <= 140 Then
            Return Tag1Str
        End If
        Return Str
    End Function
End Class
