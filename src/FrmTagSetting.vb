''' <summary>
''' A dialog that edits two hashtags on the record identified by FrmMain.GetValue_guid. Load reads
''' that record with XMLData.XMLReadGUID_Spe and fills both boxes. Save reads the record again,
''' checks the pair of tags, copies them into the record and writes it back with
''' XMLData.XMLDataCreate under its GUID. The dialog closes only when that write returns True. Each
''' box's TextChanged handler removes forbidden symbols as they are typed.
''' </summary>
Public Class frmTagSetting

    Private Tag1Str As String = Nothing
    Private Tag2Str As String = Nothing

    Private Sub FrmTagSetting_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' Turning the IME off makes both boxes take direct input rather than conversion input.
        TextTag1.ImeMode = Windows.Forms.ImeMode.Off
        TextTag2.ImeMode = Windows.Forms.ImeMode.Off

        ' If this returns Nothing, both boxes stay empty.
        Dim TmpData As XMLData_str = XMLData.XMLReadGUID_Spe(FrmMain.GetValue_guid)
        If Not TmpData Is Nothing Then
            TextTag1.Text = TmpData.Tag1
            TextTag2.Text = TmpData.Tag2
        End If
        TmpData = Nothing

    End Sub

    'ハッシュタグを設定する
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click

        ' The record is read again at save time, so only Tag1 and Tag2 change and every other
        ' field is written back exactly as it is currently stored.
        Dim TmpData As XMLData_str = XMLData.XMLReadGUID_Spe(FrmMain.GetValue_guid)
        If TmpData Is Nothing Then '設定が読めなければ保存しない
            MsgBox("保存できませんでした", MsgBoxStyle.Exclamation, "＠dream")
            Exit Sub
        End If
        ' Tag 2 needs tag 1. When both are empty, the save clears both tags. Otherwise the two
        ' tags must differ: "abc" with "" is accepted, but "abc" with "abc" is rejected.
        If String.IsNullOrEmpty(TextTag1.Text) And (Not String.IsNullOrEmpty(TextTag2.Text)) Then
            MsgBox("タグ1を設定せずにタグ2を設定できません", MsgBoxStyle.Exclamation, "＠dream")
            Exit Sub
        ElseIf String.IsNullOrEmpty(TextTag1.Text) And String.IsNullOrEmpty(TextTag2.Text) Then
            TmpData.Tag1 = TextTag1.Text
            TmpData.Tag2 = TextTag2.Text
            ' If XMLDataCreate returns False, the dialog stays open and shows no message.
            If XMLData.XMLDataCreate(TmpData.GUID, TmpData) Then
                MsgBox("保存しました", MsgBoxStyle.Information, "＠dream")
                Me.Close()
            End If
            TmpData = Nothing
        Else
            If TextTag1.Text = TextTag2.Text Then
                MsgBox("タグ1とタグ2が同じです。別々のタグを設定するかタグ1のみを設定してください", MsgBoxStyle.Exclamation, "＠dream")
                Exit Sub
            End If
            TmpData.Tag1 = TextTag1.Text
            TmpData.Tag2 = TextTag2.Text
            If XMLData.XMLDataCreate(TmpData.GUID, TmpData) Then
                MsgBox("保存しました", MsgBoxStyle.Information, "＠dream")
                Me.Close()
            End If
            TmpData = Nothing
        End If

    End Sub

    Private Sub TextTag1_TextChanged(sender As Object, e As EventArgs) Handles TextTag1.TextChanged

        ' Deletes every full-width and half-width character listed in KinsokuMozi, so "#abc!"
        ' becomes "abc".
        Const KinsokuMozi As String = "／￥＊＜＞＄、：，？「」［］！＃（）＿｛｝＝～｜％’＾－ー＠；。．‘＋・＆/\*<>$,:?[]!#()_{}=~|%&'^-@;.`+""" '/禁止
        Dim Mozi As String = TextTag1.Text
        Dim Caret As Integer = TextTag1.SelectionStart

        For i As Integer = 1 To Len(KinsokuMozi)
            Mozi = Replace(Mozi, Mid(KinsokuMozi, i, 1), "")
        Next

        ' Assigning Text raises TextChanged again, and that second pass finds nothing to remove.
        ' Caret - 1 assumes one symbol was just typed: typing "#" after "ab" leaves the caret at
        ' 3, the text becomes "ab", and the caret moves to 2.
        If TextTag1.Text <> Mozi Then '禁則文字が上書きされた場合
            TextTag1.Text = Mozi
            TextTag1.Focus()
            TextTag1.Select(Caret - 1, 0)
        End If

    End Sub

    ''' <summary>
    ''' Applies the same filtering as TextTag1's handler, so the two KinsokuMozi lists must stay
    ''' identical.
    ''' </summary>
    Private Sub TextTag2_TextChanged(sender As Object, e As EventArgs) Handles TextTag2.TextChanged

        Const KinsokuMozi As String = "／￥＊＜＞＄、：，？「」［］！＃（）＿｛｝＝～｜％’＾－ー＠；。．‘＋・＆/\*<>$,:?[]!#()_{}=~|%&'^-@;.`+""" '/禁止
        Dim Mozi As String = TextTag2.Text
        Dim Caret As Integer = TextTag2.SelectionStart

        For i As Integer = 1 To Len(KinsokuMozi)
            Mozi = Replace(Mozi, Mid(KinsokuMozi, i, 1), "")
        Next

        If TextTag2.Text <> Mozi Then '禁則文字が上書きされた場合
            TextTag2.Text = Mozi
            TextTag2.Focus()
            TextTag2.Select(Caret - 1, 0)
        End If

    End Sub

End Class
