Imports System.Drawing
Public Class TextTests
    <Fact>
    Public Sub CounterCountsLineBreaksAndSurrogatePairsOnceAndTurnsRedPast140()
        Ui.Run(Sub()
                   Dim Main As FrmMain = Ui.Start(1)
                   ' The 137 characters, the CRLF counted as one, the surrogate pair counted as
                   ' one, and "a" give 140. That is exactly the limit, so the label stays black.
                   Main.TextBox1.Text = New String("あ"c, 137) & vbCrLf & "𠮷" & "a"
                   Assert.Equal("今の文字数140 / 140", Main.Label1.Text)
                   Assert.Equal(Color.Black, Main.Label1.ForeColor)
                   Main.TextBox1.Text &= "b"
                   ' One more character passes the limit and the label turns red.
                   Assert.Equal("今の文字数141 / 140", Main.Label1.Text)
                   Assert.Equal(Color.Red, Main.Label1.ForeColor)
               End Sub)
    End Sub

    <Fact>
    Public Sub ClearAsksFirstAndKeepsTheTextOnCancel()
        Ui.Run(Sub()
                   Dim Main As FrmMain = Ui.Start(1)
                   Main.TextBox1.Text = "テスト"
                   ' Answer clicks the button whose text matches Reply, so Cancel leaves the text
                   ' and OK clears it; the question is asked both times.
                   Ui.Reply = "Cancel"
                   Main.Button1.PerformClick()
                   Assert.Equal("テスト", Main.TextBox1.Text)
                   Ui.Reply = "OK"
                   Main.Button1.PerformClick()
                   Assert.Equal("", Main.TextBox1.Text)
                   Assert.Equal({"すべてクリアします。よろしいですか？", "すべてクリアします。よろしいですか？"}, Ui.Messages)
               End Sub)
    End Sub

    <Fact>
    Public Sub TagsSavedInTheMenuDialogAreAddedAsFarAs140()
        Ui.Run(Sub()
                   Dim Main As FrmMain = Ui.Start(1)
                   ' The tag dialog opens modally from the menu, and Answer hands it to this
                   ' handler, which fills two tags and saves.
                   Ui.OnDialog = Sub(Dialog)
                                     Dim Tags As frmTagSetting = DirectCast(Dialog, frmTagSetting)
                                     Tags.TextTag1.Text = "タグA"
                                     Tags.TextTag2.Text = "タグB"
                                     Tags.Button1.PerformClick()
                                 End Sub
                   Main.TSMenuTag.PerformClick()
                   Assert.Equal({"保存しました"}, Ui.Messages)
                   Dim Data As XMLData_str = Ui.Setting(Main)
                   ' A template holding only the name makes the post length easy to reckon.
                   Data.Temp = "@物件名@"
                   Ui.Save(Data)
                   ' Each tag adds five characters, as in " #タグA", so 130 + 5 + 5 = 140 fits both
                   ' tags.
                   Assert.Equal(New String("x"c, 130) & " #タグA #タグB", Ui.Compose(Main, "物件名", New String("x"c, 130)))
                   ' 134 + 5 = 139 fits the first tag, but adding the second would reach 144.
                   Assert.Equal(New String("x"c, 134) & " #タグA", Ui.Compose(Main, "物件名", New String("x"c, 134)))
                   ' 137 + 5 = 142 passes 140, so no tag is added.
                   Assert.Equal(New String("x"c, 137), Ui.Compose(Main, "物件名", New String("x"c, 137)))
               End Sub)
    End Sub

    <Fact>
    Public Sub TagDialogRefusesTag2AloneTwinTagsAndAMissingSettingAndDropsMarks()
        Ui.Run(Sub()
                   Dim Main As FrmMain = Ui.Start(1)
                   Dim Tags As New frmTagSetting
                   Tags.Show()
                   Tags.TextTag2.Text = "タグB"
                   ' Tag 2 set without tag 1 is refused.
                   Tags.Button1.PerformClick()
                   Tags.TextTag1.Text = "タグB"
                   Tags.TextTag1.Select(3, 0)
                   ' The box removes the "!" typed after the tag, so the text stays "タグB".
                   Tags.TextTag1.SelectedText = "!" 'typed at the end
                   Assert.Equal("タグB", Tags.TextTag1.Text)
                   ' The same text in both tags is refused, and neither refusal writes Tag2.
                   Tags.Button1.PerformClick()
                   Assert.Equal({"タグ1を設定せずにタグ2を設定できません", "タグ1とタグ2が同じです。別々のタグを設定するかタグ1のみを設定してください"}, Ui.Messages)
                   Assert.Null(Ui.Setting(Main).Tag2)
                   File.Delete(Path.Combine(XMLData.GetDirPath, "TwiData.xml")) 'the setting is gone
                   Tags.TextTag2.Text = ""
                   Tags.Button1.PerformClick()
                   ' With the store file deleted the setting cannot be found, so even tag 1 alone
                   ' fails to save.
                   Assert.Equal("保存できませんでした", Ui.Messages.Last())
               End Sub)
    End Sub
End Class
