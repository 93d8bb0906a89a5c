''' <summary>
''' Edits the URL shortener, UrlFlg, of the setting FrmMain.GetValue_guid names: Load selects the
''' saved choice among なし and three services, and the button writes it back at the same position
''' through XMLDataCreate, closing the form only on success.
''' </summary>
Public Class frmUrlSetting

    Private Const NoneStr As String = "なし"

    ''' <summary>
    ''' FrmMain.GetValue_guidの設定のURL自動短縮サービスを読み込む。
    ''' </summary>
    Private Sub FrmUrlSetting_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        CmbUrl.Items.AddRange(New String() {NoneStr, "bit.ly", "j.mp", "is.gd"})
        Dim TmpData As XMLData_str = XMLData.XMLReadGUID_Spe(FrmMain.GetValue_guid)
        ' An empty or unlisted UrlFlg shows なし.
        If Not TmpData Is Nothing AndAlso CmbUrl.Items.Contains(TmpData.UrlFlg) Then
            CmbUrl.Text = TmpData.UrlFlg
        Else
            CmbUrl.Text = NoneStr
        End If
    End Sub

    'URL自動短縮を保存する（なしは空）
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim TmpData As XMLData_str = XMLData.XMLReadGUID_Spe(FrmMain.GetValue_guid)
        If TmpData Is Nothing Then '設定が読めなければ保存しない
            MsgBox("保存できませんでした", MsgBoxStyle.Exclamation, "＠dream")
            Exit Sub
        End If
        ' なし maps back to "", so the stored value is either "" or one of the list's service names.
        TmpData.UrlFlg = If(CmbUrl.Text = NoneStr, "", CmbUrl.Text)
        If XMLData.XMLDataCreate(TmpData.GUID, TmpData) Then
            MsgBox("保存しました", MsgBoxStyle.Information, "＠dream")
            Me.Close()
        End If
    End Sub

End Class
