''' <summary>
''' Lists the setting names held in the XML store, shows the computer and user name of the chosen
''' setting, and writes edited values back. Every handler reads the full set afresh through
''' XMLData.XMLRead_All and finds the entry by its SettingName, so the list box text is the only
''' link between the list and the stored entries.
''' </summary>
Public Class frmPowerUser
    ''' <summary>情報のロード</summary>
    Private Sub FrmPowerUser_Load(sender As Object, e As EventArgs) Handles Me.Load
        Dim xmld() As XMLData_str = XMLData.XMLRead_All()
        Try
            ' With no data, the list stays as it was and the form stays open.
            If xmld Is Nothing Then
                MsgBox("データがありません。", MsgBoxStyle.Exclamation, "＠dream")
                Exit Sub
            End If
            lstSettings.Items.Clear()
            For i As Integer = 0 To xmld.Length - 1
                lstSettings.Items.Add(xmld(i).SettingName)
            Next
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            If xmld IsNot Nothing Then
                xmld = Nothing
            End If
        End Try
    End Sub

    ''' <summary>自分のコンピュータ名、ユーザ名ロード</summary>
    Private Sub BtnMySet_Click(sender As Object, e As EventArgs) Handles btnMySet.Click
        ' Only fills the text boxes; nothing is stored until Save is pressed with a setting
        ' selected.
        txtConp.Text = Environment.MachineName
        txtUser.Text = Environment.UserName
    End Sub

    ''' <summary>選択時、文字列セット</summary>
    Private Sub LstSettings_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lstSettings.SelectedIndexChanged
        If Not lstSettings.SelectedIndex < 0 Then
            Dim xmld() As XMLData_str = XMLData.XMLRead_All()
            Try
                For i As Integer = 0 To xmld.Length - 1
                    ' The first entry whose name matches wins, so with duplicate names only the
                    ' first one is shown.
                    If lstSettings.SelectedItem = xmld(i).SettingName Then
                        txtConp.Text = xmld(i).CompName
                        txtUser.Text = xmld(i).UserName
                        Exit For
                    End If
                Next
            Catch ex As Exception
                MsgBox(ex.Message)
            Finally
                If xmld IsNot Nothing Then
                    xmld = Nothing
                End If
            End Try
        End If
    End Sub

    ''' <summary>保存</summary>
    Private Sub BtnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        ' With no setting selected, the edits are not saved.
        If Not lstSettings.SelectedIndex < 0 Then
            Dim xmld() As XMLData_str = XMLData.XMLRead_All()
            Try
                For i As Integer = 0 To xmld.Length - 1
                    If lstSettings.SelectedItem = xmld(i).SettingName Then
                        xmld(i).CompName = txtConp.Text
                        xmld(i).UserName = txtUser.Text
                        Exit For
                    End If
                Next
                ' The whole array is written back, unchanged entries included; the message appears
                ' only on a True result.
                If XMLData.XMLWrite(xmld) = True Then
                    MsgBox("保存しました。", MsgBoxStyle.Information, "＠dream")
                End If
            Catch ex As Exception
                MsgBox(ex.Message)
            Finally
                If xmld IsNot Nothing Then
                    xmld = Nothing
                End If
            End Try
        End If
    End Sub

    ''' <summary>画面を閉じる</summary>
    Private Sub BtnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
End Class
