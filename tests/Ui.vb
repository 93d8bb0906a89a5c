Imports System.Net
Imports System.Reflection
Imports System.Text
Imports System.Threading
''' <summary>
''' Test helpers: each test runs on its own STA thread (so it gets its own default FrmMain), starts
''' the main form the way the program does, and answers the message boxes and dialogs it opens.
''' </summary>
Friend Module Ui
    Friend Messages As New List(Of String) 'texts of the message boxes shown
    Friend Reply As String 'button clicked in a message box; the first button when absent
    Friend OnDialog As Action(Of Form) 'called once for each other modal dialog that opens
    Private Handled As New HashSet(Of Form)

    Friend Sub Run(ByVal Test As Action)
        Messages.Clear()
        Reply = "Yes"
        OnDialog = Nothing
        Handled.Clear()
        Dim Failure As Exception = Nothing
        Dim Worker As New Thread(Sub()
                                     Dim Ticker As New System.Windows.Forms.Timer With {.Interval = 100}
                                     AddHandler Ticker.Tick, AddressOf Answer
                                     Ticker.Start()
                                     Try
                                         Test()
                                     Catch ex As Exception
                                         Failure = ex
                                     End Try
                                     Ticker.Stop()
                                     For Each Open As Form In Application.OpenForms.Cast(Of Form).ToList()
                                         Open.Dispose()
                                     Next
                                 End Sub)
        Worker.SetApartmentState(ApartmentState.STA)
        Worker.Start()
        Worker.Join()
        If Failure IsNot Nothing Then Throw New Exception(Failure.Message, Failure)
    End Sub

    Private Sub Answer(sender As Object, e As EventArgs)
        For Each Open As Form In Application.OpenForms.Cast(Of Form).ToList()
            If Open.GetType().Name = "MessageBoxForm" Then
                Dim Text As String = CStr(Open.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(Open))
                Messages.Add(Text)
                Dim Buttons = Open.Controls.OfType(Of Button)()
                Dim Choice As Button = If(Buttons.FirstOrDefault(Function(B) B.Text = Reply), Buttons.First())
                Choice.PerformClick()
                Return
            End If
        Next
        For Each Open As Form In Application.OpenForms.Cast(Of Form).ToList()
            If Open.Modal AndAlso OnDialog IsNot Nothing AndAlso Handled.Add(Open) Then
                Open.BeginInvoke(OnDialog, Open) 'after this tick, so that its message boxes are answered too
                Return
            End If
        Next
    End Sub

    ''' <summary>
    ''' Empties the settings store and the saved window and setting values, then starts the main
    ''' form in the mode (1 SA, 2 MS) that its data file's name would give.
    ''' </summary>
    Friend Function Start(ByVal Mode As Integer, Optional ByVal Fresh As Boolean = True) As FrmMain
        If Fresh Then
            File.Delete(Path.Combine(FrmMain.GetAppPath, "TwiData.xml"))
            Try
                DeleteSetting("TwiSetting")
            Catch ex As ArgumentException
            End Try
        End If
        GetType(FrmMain).GetField("SAMSflg", BindingFlags.NonPublic Or BindingFlags.Static).SetValue(Nothing, Mode)
        Dim Main As FrmMain = Twitter.My.MyProject.Forms.FrmMain
        Main.Show()
        Return Main
    End Function

    ''' <summary>
    ''' Writes a data file as ＠dream does (Shift_JIS, CRLF, name and value lines) and returns its path.
    ''' </summary>
    Friend Function DataFile(ByVal Name As String, ParamArray Items As String()) As String
        Dim FilePath As String = Path.Combine(Path.GetTempPath(), Name)
        File.WriteAllText(FilePath, String.Join(vbCrLf, Items) & vbCrLf, Encoding.GetEncoding("shift_jis"))
        Return FilePath
    End Function

    ''' <summary>
    ''' Reads a data file through CreateWord, as FrmMain.DataSet does with its command line, and
    ''' composes the post with the form's Create_Word.
    ''' </summary>
    Friend Function Compose(ByVal Main As FrmMain, ParamArray Items As String()) As String
        If Items.Length > 0 Then CreateWord.DelimiterDelCom(DataFile("SA_test.txt", Items))
        Return CStr(GetType(FrmMain).GetMethod("Create_Word", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Main, Nothing))
    End Function

    Friend Function Setting(ByVal Main As FrmMain) As XMLData_str
        Return XMLData.XMLReadGUID_Spe(Main.GetValue_guid)
    End Function

    Friend Sub Save(ByVal Data As XMLData_str)
        XMLData.XMLDataCreate(Data.GUID, Data)
    End Sub

    ''' <summary>
    ''' Where a short URL of the services stand-in leads (its Location), asked through http_proxy.
    ''' </summary>
    Friend Function Follow(ByVal ShortUrl As String) As String
        Dim Request As HttpWebRequest = DirectCast(WebRequest.Create(ShortUrl), HttpWebRequest)
        Request.Proxy = New WebProxy(Environment.GetEnvironmentVariable("http_proxy"))
        Request.AllowAutoRedirect = False
        Using Response As HttpWebResponse = DirectCast(Request.GetResponse(), HttpWebResponse)
            Return Response.Headers("Location")
        End Using
    End Function
End Module
