''' <summary>
''' Edits the post template of the setting FrmMain.GetValue_guid names: Load shows its Temp, or
''' CreateWord.DefTemp when that is empty, and the button writes the text back at the same position
''' through XMLDataCreate, closing the form only on success.
''' </summary>
Public Class frmTempSetting

    ''' <summary>
    ''' FrmMain.GetValue_guidの設定のテンプレートを読み込む。未設定ならデフォルトテンプレートを表示する。
    ''' </summary>
    Private Sub FrmTempSetting_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim TmpData As XMLData_str = XMLData.XMLReadGUID_Spe(FrmMain.GetValue_guid)
        If Not TmpData Is Nothing AndAlso Not String.IsNullOrEmpty(TmpData.Temp) Then
            TextTemp.Text = TmpData.Temp
        Else
            TextTemp.Text = CreateWord.DefTemp
        End If
    End Sub

    'テンプレートを保存する
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim TmpData As XMLData_str = XMLData.XMLReadGUID_Spe(FrmMain.GetValue_guid)
        If TmpData Is Nothing Then '設定が読めなければ保存しない
            MsgBox("保存できませんでした", MsgBoxStyle.Exclamation, "＠dream")
            Exit Sub
        End If
        ' Saving the unchanged default stores it as this setting's Temp.
        TmpData.Temp = TextTemp.Text
        If XMLData.XMLDataCreate(TmpData.GUID, TmpData) Then
            MsgBox("保存しました", MsgBoxStyle.Information, "＠dream")
            Me.Close()
        End If
    End Sub

End Class
