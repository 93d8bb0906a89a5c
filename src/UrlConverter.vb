''' <summary>
''' URL短縮サービス。
''' </summary>
Public Enum UrlConverter
    Bitly
    Jmp
    Isgd
End Enum
