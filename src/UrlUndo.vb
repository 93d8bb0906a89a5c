''' <summary>
''' URL短縮1回分の、短縮前と短縮後のURL。
''' </summary>
Public Class UrlUndo
    Public Before As String
    Public After As String
End Class
