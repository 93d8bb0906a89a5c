Imports System.Drawing
Public Class StartTests
    <Fact>
    Public Sub FirstStartInMode2CreatesANewSettingInTheCombo()
        Ui.Run(Sub()
                   ' A fresh mode-2 start finds an empty store and creates one setting with
                   ' RightFlg 1. It is listed in the setting combo, while the file menu stays
                   ' hidden.
                   Dim Main As FrmMain = Ui.Start(2)
                   Assert.Equal({"新しい設定"}, XMLData.XMLRead_Items())
                   Assert.Equal({"新しい設定"}, Main.TSCmbSet.Items.Cast(Of String)())
                   Assert.True(Main.TSCmbSet.Visible)
                   Assert.False(Main.TSDdbMenu.Visible)
                   Assert.Equal(1, Setting(Main).RightFlg)
               End Sub)
    End Sub

    <Fact>
    Public Sub Mode1ShowsTheFileMenuAndKeepsTheSettingToItsUserEvenWhenTheListIsEmpty()
        Ui.Run(Sub()
                   ' Mode 1 shows the file menu instead of the combo and gives the setting
                   ' RightFlg 0.
                   Dim Main As FrmMain = Ui.Start(1)
                   Assert.True(Main.TSDdbMenu.Visible)
                   Assert.False(Main.TSCmbSet.Visible)
                   Assert.Equal(0, Setting(Main).RightFlg)
               End Sub)
        Ui.Run(Sub()
                   XMLData.XMLWrite(New XMLData_str() {}) 'every setting deleted
                   ' Fresh:=False keeps the emptied store, yet the start still makes "新しい設定" and
                   ' selects it.
                   Dim Main As FrmMain = Ui.Start(1, Fresh:=False)
                   Assert.Equal({"新しい設定"}, XMLData.XMLRead_Items())
                   Assert.Equal("新しい設定", Setting(Main).SettingName)
               End Sub)
    End Sub

    <Fact>
    Public Sub DataFileIsReadOnceAndComposedWithTheDefaultTemplate()
        Ui.Run(Sub()
                   Dim Main As FrmMain = Ui.Start(2)
                   Dim FilePath As String = Ui.DataFile("MS_start.txt", "沿線", "東横線", "駅名", "自由が丘", "徒歩", "5分", "物件名", "テスト荘", "特選項目", "南向き")
                   ' The read succeeds and removes the data file. The default template then fills
                   ' in the line, station, walk, name and featured item.
                   Assert.True(CreateWord.DelimiterDelCom(FilePath))
                   Assert.False(File.Exists(FilePath))
                   Assert.Equal("オススメ物件です！ 東横線自由が丘から徒歩5分 テスト荘 南向き", Ui.Compose(Main))
                   ' A missing file drops the record, and the post is then empty.
                   Assert.False(CreateWord.DelimiterDelCom(FilePath))
                   Assert.Equal("", Ui.Compose(Main))
               End Sub)
    End Sub

    <Fact>
    Public Sub SwitchingTheSettingRebuildsTheTextAndIsRememberedAtTheNextStart()
        Dim Second As String = Nothing
        Ui.Run(Sub()
                   Dim Main As FrmMain = Ui.Start(2)
                   ' Making a second setting with its own template lets the switch show a
                   ' different text.
                   Main.NewNameSetting()
                   Dim Data As XMLData_str = Setting(Main)
                   Data.Temp = "二番目 @物件名@"
                   Ui.Save(Data)
                   Second = Data.SettingName
                   ' Composing once loads the data record, so the later switch has "テスト荘" to fill
                   ' in.
                   Ui.Compose(Main, "物件名", "テスト荘")
                   Main.TSCmbSet.Items.Add(Second)
                   ' Selecting the second name in the combo rebuilds TextBox1 from that setting's
                   ' template.
                   Main.TSCmbSet.SelectedItem = Second
                   Assert.Equal("二番目 テスト荘", Main.TextBox1.Text)
                   Main.Close()
               End Sub)
        Ui.Run(Sub()
                   ' The form was closed in the first run and Fresh is False here, so the saved
                   ' choice comes back in both the combo and the current setting.
                   Dim Main As FrmMain = Ui.Start(2, Fresh:=False)
                   Assert.Equal(Second, Main.TSCmbSet.SelectedItem)
                   Assert.Equal(Second, Setting(Main).SettingName)
               End Sub)
    End Sub

    <Fact>
    Public Sub WindowPlaceIsSavedAndKeptInsideTheScreen()
        Ui.Run(Sub()
                   Dim Main As FrmMain = Ui.Start(1)
                   Main.Size = New Size(700, 220)
                   Main.Location = New Point(-40, 30)
                   ' WndSave_SizePosi is private, so it is called through reflection to store the
                   ' size and place.
                   GetType(FrmMain).GetMethod("WndSave_SizePosi", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Main, Nothing)
               End Sub)
        Ui.Run(Sub()
                   Dim Main As FrmMain = Ui.Start(1, Fresh:=False)
                   Assert.Equal(New Size(700, 220), Main.Size)
                   ' The saved left edge of -40 comes back as 0, pulling the window onto the
                   ' screen, while the top of 30 and the 700 by 220 size are kept.
                   Assert.Equal(New Point(0, 30), Main.Location)
               End Sub)
    End Sub
End Class
