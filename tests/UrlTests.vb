''' <summary>
''' Checks URL shortening from the main form's button and from the URL setting dialog. Each short
''' link is resolved with Ui.Follow, which reads the redirect target through http_proxy, and is
''' compared with the long address.
''' </summary>
Public Class UrlTests
    Private Const LongUrl As String = "http://example.com/bukken/1?a=1&b=2"

    <Fact>
    Public Sub UrlButtonShortensTheDataUrlInTheText()
        Ui.Run(Sub()
                   Dim Main As FrmMain = Ui.Start(1)
                   Dim Data As XMLData_str = Ui.Setting(Main)
                   Data.Temp = "@物件名@ @URL@"
                   Ui.Save(Data)
                   Main.TextBox1.Text = Ui.Compose(Main, "物件名", "テスト荘", "URL", LongUrl)
                   ' With no selection, the button shortens the data URL already in the text.
                   Main.TextBox1.Select(0, 0)
                   Main.Combo1.Text = "is.gd"
                   Main.url_btn.PerformClick()
                   ' The template "@物件名@ @URL@" puts the short link after the name and one space.
                   Dim ShortUrl As String = Main.TextBox1.Text.Substring("テスト荘 ".Length)
                   Assert.StartsWith("http://is.gd/", ShortUrl)
                   Assert.Equal(LongUrl, Ui.Follow(ShortUrl))
               End Sub)
    End Sub

    <Fact>
    Public Sub UrlButtonShortensTheSelectedUrl()
        Ui.Run(Sub()
                   Dim Main As FrmMain = Ui.Start(1)
                   Main.TextBox1.Text = "見てね " & LongUrl & " です"
                   ' Start 4 skips "見てね" and its space, so the selection is exactly the URL.
                   Main.TextBox1.Select(4, LongUrl.Length)
                   Main.Combo1.Text = "bit.ly"
                   Main.url_btn.PerformClick()
                   ' The short link has no spaces, so it is the second word, and the words around
                   ' it stay as they were.
                   Dim ShortUrl As String = Main.TextBox1.Text.Split(" "c)(1)
                   Assert.StartsWith("http://bit.ly/", ShortUrl)
                   Assert.Equal("見てね " & ShortUrl & " です", Main.TextBox1.Text)
                   Assert.Equal(LongUrl, Ui.Follow(ShortUrl))
               End Sub)
    End Sub

    <Fact>
    Public Sub UrlButtonRefusesAWrongSelectionAndAnUnshortenableUrl()
        Ui.Run(Sub()
                   Dim Main As FrmMain = Ui.Start(1)
                   Main.TextBox1.Text = "見てね httpx://example.com"
                   ' Three characters that are not a URL give "URLを正しく選択してください".
                   Main.TextBox1.Select(0, 3)
                   Main.url_btn.PerformClick()
                   Main.TextBox1.Select(4, 22)
                   Main.url_btn.PerformClick()
                   Assert.Equal("見てね httpx://example.com", Main.TextBox1.Text)
                   Assert.Equal({"URLを正しく選択してください", "URL短縮できません"}, Ui.Messages)
               End Sub)
    End Sub

    <Fact>
    Public Sub UrlSettingDialogMakesThePostShortenTheUrlOrKeepItOnFailure()
        Ui.Run(Sub()
                   Dim Main As FrmMain = Ui.Start(1)
                   Ui.OnDialog = Sub(Dialog)
                                     Dim UrlSetting As frmUrlSetting = DirectCast(Dialog, frmUrlSetting)
                                     UrlSetting.CmbUrl.Text = "is.gd"
                                     UrlSetting.Button1.PerformClick()
                                 End Sub
                   Main.TSMenuUrl.PerformClick()
                   Assert.Equal({"保存しました"}, Ui.Messages)
                   Dim Post As String = Ui.Compose(Main, "物件名", "テスト荘", "URL", LongUrl)
                   ' Choosing is.gd in the dialog shortens the URL inside the default template.
                   ' The featured-item mark stays because the record has no such item.
                   Assert.Matches("^オススメ物件です！ .* テスト荘 @特選項目@$", Post)
                   Dim Data As XMLData_str = Ui.Setting(Main)
                   Data.Temp = "@URL@"
                   Ui.Save(Data)
                   ' With "@URL@" alone the post is just the short link, which must lead back to
                   ' the long address.
                   Assert.Equal(LongUrl, Ui.Follow(Ui.Compose(Main, "URL", LongUrl)))
                   ' An ftp address is not shortened and is posted as given.
                   Assert.Equal("ftp://example.com/", Ui.Compose(Main, "URL", "ftp://example.com/"))
               End Sub)
    End Sub
End Class
