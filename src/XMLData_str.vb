''' <summary>
''' つぶやく設定1件。RightFlgは0が自分のみ、1が全ユーザ。UrlFlgは"bit.ly"、"j.mp"、"is.gd"か空。
''' </summary>
Public Class XMLData_str
    Public SettingName As String
    ''' <summary>
    ''' Key used by XMLReadGUID_Spe and XMLDataCreate to find this setting.
    ''' </summary>
    Public GUID As String
    Public RightFlg As Integer
    Public CompName As String
    Public UserName As String
    Public AccessToken As String
    Public AccessTokenSecret As String
    Public Tag1 As String
    Public Tag2 As String
    Public Temp As String
    ''' <summary>
    ''' frmUrlSetting saves "" when なし is chosen.
    ''' </summary>
    Public UrlFlg As String
    Public Url As String
End Class
