Imports System.IO
Imports System.Text
Imports System.Xml.Serialization
''' <summary>
''' つぶやく設定の保存先。設定はCreatePathで決めたフォルダの1つのXMLファイルに、並び順のまま格納する。
''' </summary>
Public Module XMLData
    ''' <summary>
    ''' Until CreatePath runs this is "" and Path.Combine returns the bare file name, so files
    ''' resolve against the current directory.
    ''' </summary>
    Private DirPath As String = "" '設定ファイルを置くフォルダ
    Private Const DataFile As String = "TwiData.xml" 'つぶやく設定のファイル
    Private Const ConsFile As String = "TwiSettings.xml" 'コンシューマーキー等のファイル

    Public Sub CreatePath(ByVal Dir As String) 'フォルダを決めて作成する
        DirPath = Dir
        ' Creates missing parent folders and does nothing when the folder already exists.
        Directory.CreateDirectory(Dir)
    End Sub
    Public Function GetDirPath() As String
        Return DirPath
    End Function
    Private Function ReadFile(Of T)(ByVal FileName As String) As T 'フォルダのXMLファイルの読み取り（ファイルがなければNothing）
        Dim FilePath As String = Path.Combine(DirPath, FileName)
        If Not File.Exists(FilePath) Then Return Nothing
        Using Reader As New StreamReader(FilePath, Encoding.UTF8)
            ' A malformed file makes Deserialize throw InvalidOperationException, which none of
            ' the readers here catch.
            Return DirectCast(New XmlSerializer(GetType(T)).Deserialize(Reader), T)
        End Using
    End Function
    Public Function XMLRead_All() As XMLData_str() '全設定の読み取り（ファイルがなければNothing）
        Return ReadFile(Of XMLData_str())(DataFile)
    End Function
    Public Function XMLWrite(ByVal Items As XMLData_str()) As Boolean '全設定の書き込み
        Try
            ' False overwrites the whole file each time; any write error becomes a False result.
            Using Writer As New StreamWriter(Path.Combine(DirPath, DataFile), False, Encoding.UTF8)
                Dim Serializer As New XmlSerializer(GetType(XMLData_str()))
                Serializer.Serialize(Writer, Items)
            End Using
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function
    Public Function XMLRead_Items() As String() '設定名の一覧（ファイルがなければNothing）
        Dim Items As XMLData_str() = XMLRead_All()
        If Items Is Nothing Then Return Nothing
        Return Array.ConvertAll(Items, Function(Item) Item.SettingName)
    End Function
    Public Function XMLRead_Item(ByVal GUID As String) As String 'GUIDの設定名
        Dim Item As XMLData_str = XMLReadGUID_Spe(GUID)
        If Item Is Nothing Then Return Nothing
        Return Item.SettingName
    End Function
    Public Function XMLRead_Spe(ByVal SettingName As String) As XMLData_str '設定名で1件取得
        Dim Items As XMLData_str() = XMLRead_All()
        If Items Is Nothing Then Return Nothing
        ' Array.Find returns the first match, so with duplicate names the earlier setting wins.
        Return Array.Find(Items, Function(Item) Item.SettingName = SettingName)
    End Function
    Public Function XMLReadGUID_Spe(ByVal GUID As String) As XMLData_str 'GUIDで1件取得
        Dim Items As XMLData_str() = XMLRead_All()
        ' A missing file or an empty GUID gives Nothing; otherwise the first matching GUID wins.
        If Items Is Nothing Or String.IsNullOrEmpty(GUID) Then Return Nothing
        Return Array.Find(Items, Function(Item) Item.GUID = GUID)
    End Function
    ''' <summary>
    ''' GUIDが""なら追加、DataがNothingならGUIDの設定を削除、それ以外はその位置のまま置き換える。
    ''' </summary>
    Public Function XMLDataCreate(ByVal GUID As String, ByVal Data As XMLData_str) As Boolean
        ' The file is read whole and rewritten whole; a missing file starts from an empty list.
        Dim All As XMLData_str() = XMLRead_All()
        Dim Items As New List(Of XMLData_str)
        If All IsNot Nothing Then Items.AddRange(All)
        ' VB string = treats Nothing as "", so a Nothing GUID also appends.
        If GUID = "" Then
            Items.Add(Data)
        Else
            Dim Index As Integer = Items.FindIndex(Function(Item) Item.GUID = GUID)
            ' An unknown GUID, including any GUID when the file is missing, fails without writing.
            If Index < 0 Then Return False
            If Data Is Nothing Then
                Items.RemoveAt(Index)
            Else
                ' With [A, B, C], replacing B gives [A, B', C] and deleting B gives [A, C].
                Items(Index) = Data
            End If
        End If
        Return XMLWrite(Items.ToArray)
    End Function
    Public Function XMLChange_UpDown(ByVal NameA As String, ByVal NameB As String) As Boolean '2つの設定の並びを入れ替える
        Dim Items As XMLData_str() = XMLRead_All()
        If Items Is Nothing Then Return False
        Dim A As Integer = Array.FindIndex(Items, Function(Item) Item.SettingName = NameA)
        Dim B As Integer = Array.FindIndex(Items, Function(Item) Item.SettingName = NameB)
        ' Either name missing fails without writing; the first match is used for duplicates.
        If A < 0 Or B < 0 Then Return False
        Dim Tmp As XMLData_str = Items(A)
        Items(A) = Items(B)
        ' With [X, Y, Z], swapping Y and Z writes [X, Z, Y].
        Items(B) = Tmp
        Return XMLWrite(Items)
    End Function
    Public Function XMLConsRead() As TwiSettings 'コンシューマーキー等の読み取り（ファイルがなければNothing）
        Return ReadFile(Of TwiSettings)(ConsFile)
    End Function
End Module
