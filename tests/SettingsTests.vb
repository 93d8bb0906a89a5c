''' <summary>
''' Exercises the settings store and the screens that edit it. The store test calls XMLData
''' directly. The editor and power-user tests click buttons on frmSelectSettings and frmPowerUser,
''' then read the store back through XMLData or Ui.Setting. Each test runs inside Ui.Run, whose
''' timer answers message boxes and hands modal dialogs to Ui.OnDialog. Ui.Start resets the store
''' before showing FrmMain in the chosen mode.
''' </summary>
Public Class SettingsTests
    ''' <summary>
    ''' Builds a record with a fresh GUID and RightFlg 1, so records made within a test never share
    ''' a GUID.
    ''' </summary>
    Private Shared Function Named(ByVal Name As String, Optional ByVal Tag1 As String = Nothing) As XMLData_str
        Return New XMLData_str With {.SettingName = Name, .GUID = Guid.NewGuid().ToString(), .RightFlg = 1, .Tag1 = Tag1}
    End Function

    <Fact>
    Public Sub StoreAppendsReplacesInPlaceSwapsAndDeletes()
        Ui.Run(Sub()
                   Ui.Start(1)
                   ' With the store file gone, the list read gives Nothing rather than an empty
                   ' array; the emptied but existing store at the end yields an empty one instead.
                   File.Delete(Path.Combine(XMLData.GetDirPath, "TwiData.xml"))
                   Assert.Null(XMLData.XMLRead_Items())
                   Dim A As XMLData_str = Named("A"), B As XMLData_str = Named("B"), C As XMLData_str = Named("C")
                   For Each Item In {A, B, C}
                       ' An empty GUID appends, so the three records keep the order A, B, C.
                       Assert.True(XMLData.XMLDataCreate("", Item))
                   Next
                   Dim B2 As XMLData_str = Named("B2", "タグ")
                   B2.GUID = B.GUID
                   ' Passing B's GUID replaces that record where it stands, so B2 stays second and
                   ' carries its own tag.
                   Assert.True(XMLData.XMLDataCreate(B.GUID, B2))
                   Assert.Equal({"A", "B2", "C"}, XMLData.XMLRead_Items())
                   Assert.Equal("タグ", XMLData.XMLRead_Spe("B2").Tag1)
                   ' Swapping A and C by name turns A, B2, C into C, B2, A, while B2 keeps its
                   ' place.
                   Assert.True(XMLData.XMLChange_UpDown("A", "C"))
                   Assert.Equal({"C", "B2", "A"}, XMLData.XMLRead_Items())
                   Assert.Equal("A", XMLData.XMLRead_Item(A.GUID))
                   For Each Item In {A, B, C}
                       ' A Nothing record deletes the entry with that GUID. B's GUID now belongs
                       ' to B2, so all three entries go.
                       XMLData.XMLDataCreate(Item.GUID, Nothing)
                   Next
                   Assert.Empty(XMLData.XMLRead_Items())
                   ' An unknown name yields Nothing.
                   Assert.Null(XMLData.XMLRead_Spe("A"))
               End Sub)
    End Sub

    <Fact>
    Public Sub EditorCreatesCopiesMovesRenamesAndDeletesSettings()
        Ui.Run(Sub()
                   Ui.Start(2)
                   Dim Editor As New frmSelectSettings
                   Editor.Show()
                   ' Ui.Start(2) has already made "新しい設定", so the new setting gets the suffix
                   ' "(1)".
                   Editor.btnNewCreate.PerformClick()
                   Assert.Equal({"新しい設定", "新しい設定(1)"}, Editor.lstItems.Items.Cast(Of String)())
                   Editor.lstItems.SelectedItem = "新しい設定"
                   ' The copy is added at the end under the prefixed name.
                   Editor.btnCopy.PerformClick()
                   Assert.Equal({"新しい設定", "新しい設定(1)", "コピー ～ 新しい設定"}, XMLData.XMLRead_Items())
                   Editor.lstItems.SelectedItem = "コピー ～ 新しい設定"
                   ' Up moves the selected copy one place, above "新しい設定(1)"; Down puts it back.
                   Editor.btnUp.PerformClick()
                   Assert.Equal({"新しい設定", "コピー ～ 新しい設定", "新しい設定(1)"}, XMLData.XMLRead_Items())
                   Editor.btnDown.PerformClick()
                   Assert.Equal({"新しい設定", "新しい設定(1)", "コピー ～ 新しい設定"}, XMLData.XMLRead_Items())
                   Editor.lstItems.SelectedItem = "新しい設定(1)"
                   ' A setting made at a mode-2 start has RightFlg 1, shown as "全ユーザ". Choosing
                   ' "自分のみ" and saving stores RightFlg 0.
                   Assert.Equal("全ユーザ", Editor.CmbRight.Text)
                   Editor.CmbRight.Text = "自分のみ"
                   Editor.txtSettingName.Text = "物件A"
                   Editor.btnChange.PerformClick()
                   Editor.lstItems.SelectedItem = "新しい設定"
                   ' The delete asks first, and Ui.Run's default reply "Yes" confirms it.
                   Editor.btnDelete.PerformClick()
                   Assert.Equal({"物件A", "コピー ～ 新しい設定"}, XMLData.XMLRead_Items())
                   Assert.Equal(0, XMLData.XMLRead_Spe("物件A").RightFlg)
                   Assert.Equal({"物件A", "コピー ～ 新しい設定"}, Editor.lstItems.Items.Cast(Of String)())
                   Assert.Equal({"保存しました", "保存しました", "新しい設定を削除します。よろしいですか？"}, Ui.Messages)
               End Sub)
    End Sub

    <Fact>
    Public Sub EditorTemplateButtonEditsTheSelectedSettingAndOkSelectsIt()
        Ui.Run(Sub()
                   Dim Main As FrmMain = Ui.Start(2)
                   Main.NewNameSetting()
                   ' NewNameSetting added "新しい設定(1)", and the main form is pointed back at the
                   ' first setting, so the editor's selection differs from the main form's.
                   Main.SetValue_guid(XMLData.XMLRead_Spe("新しい設定").GUID)
                   Dim Editor As New frmSelectSettings
                   Editor.Show()
                   Editor.lstItems.SelectedItem = "新しい設定(1)"
                   Ui.OnDialog = Sub(Dialog)
                                     Dim Temp As frmTempSetting = DirectCast(Dialog, frmTempSetting)
                                     ' The selected setting has no template yet, so the dialog
                                     ' opens on CreateWord.DefTemp.
                                     Assert.Equal(CreateWord.DefTemp, Temp.TextTemp.Text)
                                     Temp.TextTemp.Text = "@物件名@ @URL@"
                                     Temp.Button1.PerformClick()
                                 End Sub
                   Editor.btnTemp.PerformClick()
                   Assert.Equal("@物件名@ @URL@", Editor.txtTemp.Text)
                   ' The dialog's result only reaches the editor's box; the main form's setting
                   ' keeps its empty template.
                   Assert.Null(XMLData.XMLRead_Spe("新しい設定").Temp)
                   Editor.btnOK.PerformClick()
                   ' After OK, composing uses the edited template, so the main form now follows
                   ' the setting selected in the editor.
                   Assert.Equal("テスト荘 http://example.com/", Ui.Compose(Main, "物件名", "テスト荘", "URL", "http://example.com/"))
               End Sub)
    End Sub

    <Fact>
    Public Sub EditorClearEmptiesTagsTemplateAndTokensButKeepsTheName()
        Ui.Run(Sub()
                   Dim Main As FrmMain = Ui.Start(2)
                   Dim Data As XMLData_str = Ui.Setting(Main)
                   Data.Tag1 = "タグ" : Data.Temp = "@物件名@" : Data.UrlFlg = "is.gd" : Data.AccessToken = "t" : Data.AccessTokenSecret = "s"
                   Ui.Save(Data)
                   Dim Editor As New frmSelectSettings
                   Editor.Show()
                   Editor.lstItems.SelectedItem = "新しい設定"
                   ' The label reports that tokens are saved for this setting.
                   Assert.Equal("認証設定あり", Editor.lblNinsho.Text)
                   Editor.btnClear.PerformClick()
                   Data = Ui.Setting(Main)
                   Assert.Equal("新しい設定", Data.SettingName)
                   ' The tag, template, URL service and token are all emptied, while the name
                   ' checked above survives.
                   Assert.True({Data.Tag1, Data.Temp, Data.UrlFlg, Data.AccessToken}.All(AddressOf String.IsNullOrEmpty))
               End Sub)
    End Sub

    <Fact>
    Public Sub PowerUserScreenListsSettingsAndSavesTheirOwner()
        Ui.Run(Sub()
                   Dim Main As FrmMain = Ui.Start(2)
                   Dim Power As New frmPowerUser
                   Power.Show()
                   Assert.Equal({"新しい設定"}, Power.lstSettings.Items.Cast(Of String)())
                   Power.lstSettings.SelectedIndex = 0
                   ' Selecting a setting fills the computer box with this machine's name.
                   Assert.Equal(Environment.MachineName, Power.txtConp.Text)
                   Power.txtConp.Text = "PC2"
                   Power.txtUser.Text = "別の人"
                   Power.btnSave.PerformClick()
                   ' Saving writes both fields into the selected setting and shows a single
                   ' message.
                   Assert.Equal({"保存しました。"}, Ui.Messages)
                   Assert.Equal("PC2", Ui.Setting(Main).CompName)
                   Assert.Equal("別の人", Ui.Setting(Main).UserName)
               End Sub)
    End Sub
End Class
