''' <summary>
''' Runs each test as the program runs: on its own STA thread (so My.Forms starts fresh), in a new
''' working folder, with feeds served from 127.0.0.1, answering modal dialogs from a timer.
''' </summary>
Public Module UI
    Private answers As Queue(Of Action(Of Form))
    Private answered As Form
    Private dialogsShown As List(Of Form)
    Private WithEvents Timer1 As Windows.Forms.Timer
    Private ReadOnly listener As HttpListener = StartServer()
    Private ReadOnly Pages As New Dictionary(Of String, String)

    Private Function StartServer() As HttpListener
        Dim probe As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        probe.Start()
        Dim port As Integer = CType(probe.LocalEndpoint, Net.IPEndPoint).Port
        probe.Stop()
        Dim server As New HttpListener()
        server.Prefixes.Add("http://127.0.0.1:" & port & "/")
        server.Start()
        Dim t As New Threading.Thread(Sub()
                                While True
                                    Dim ctx As HttpListenerContext = server.GetContext()
                                    Dim body As String = Nothing
                                    SyncLock Pages
                                        Pages.TryGetValue(ctx.Request.Url.AbsolutePath, body)
                                    End SyncLock
                                    If body Is Nothing Then ctx.Response.StatusCode = 404 : body = ""
                                    Dim bytes As Byte() = Text.Encoding.UTF8.GetBytes(body)
                                    ctx.Response.OutputStream.Write(bytes, 0, bytes.Length)
                                    ctx.Response.Close()
                                End While
                            End Sub)
        t.IsBackground = True
        t.Start()
        Return server
    End Function

    ''' <summary>Serves body at /name and returns its address.</summary>
    Public Function Serve(ByVal name As String, ByVal body As String) As String
        SyncLock Pages
            Pages("/" & name) = body
        End SyncLock
        Return listener.Prefixes.First() & name
    End Function

    Public Function Rss2(ByVal title As String, ByVal ParamArray items() As String) As String
        Dim xml As String = "<?xml version=""1.0"" encoding=""utf-8""?><rss version=""2.0""><channel><title>" & title & "</title><link>http://example.invalid/" & title & "</link>"
        For i As Integer = 0 To items.Length - 1 Step 2
            xml &= "<item><title>" & items(i) & "</title><link>http://example.invalid/" & items(i) & "</link><pubDate>" & items(i + 1) & "</pubDate></item>"
        Next
        Return xml & "</channel></rss>"
    End Function

    ''' <summary>
    ''' Runs body on a new STA thread in a new working folder holding rss.dat with these lines.
    ''' </summary>
    Public Sub Run(ByVal rssLines() As String, ByVal body As Action)
        Dim dir As String = Path.Combine(Path.GetTempPath(), "rsstest-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(dir)
        Directory.SetCurrentDirectory(dir)
        File.WriteAllLines("rss.dat", rssLines)
        Dim failure As Exception = Nothing
        Dim t As New Threading.Thread(Sub()
                                answers = New Queue(Of Action(Of Form))
                                answered = Nothing
                                dialogsShown = New List(Of Form)
                                Timer1 = New Windows.Forms.Timer With {.Interval = 100}
                                Try
                                    body()
                                Catch ex As Exception
                                    failure = ex
                                Finally
                                    Timer1.Dispose()
                                    Try
                                        Quit()
                                    Catch ex As Exception
                                        If failure Is Nothing Then failure = ex
                                    End Try
                                End Try
                            End Sub)
        t.IsBackground = True
        t.SetApartmentState(Threading.ApartmentState.STA)
        t.Start()
        If Not t.Join(60000) Then Throw New TimeoutException("the UI thread did not finish")
        If failure IsNot Nothing Then Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(failure).Throw()
    End Sub

    ''' <summary>Opens the main window as the start does.</summary>
    Public Function Main() As RSS.メインフォーム
        My.Forms.メインフォーム.Show()
        Return My.Forms.メインフォーム
    End Function

    ''' <summary>Releases the main window's "app446" mutex, as the end of the program's process would.</summary>
    Public Sub Release(ByVal main As Form)
        CType(GetType(RSS.メインフォーム).GetField("objMutex", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(main), Mutex).ReleaseMutex()
    End Sub

    ''' <summary>
    ''' Disposes the dialogs answered and closes the open windows, releasing the mutex first so
    ''' that the next test's main window may start.
    ''' </summary>
    Public Sub Quit()
        ' The program leaves its dialogs undisposed; Mono's finalizers would fail on them at unload.
        For Each d As Form In dialogsShown
            d.Dispose()
        Next
        For Each f As Form In Application.OpenForms.Cast(Of Form).Reverse().ToArray()
            If TypeOf f Is RSS.メインフォーム Then Release(f)
            f.Close()
        Next
    End Sub

    ''' <summary>Answers the next modal dialogs in order, one handler each.</summary>
    Public Sub Dialogs(ByVal ParamArray handlers() As Action(Of Form))
        For Each h As Action(Of Form) In handlers
            answers.Enqueue(h)
        Next
        Timer1.Start()
    End Sub

    Public Function Press(ByVal result As DialogResult) As Action(Of Form)
        Return Sub(f) f.DialogResult = result
    End Function

    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Timer1.Tick
        Dim top As Form = Application.OpenForms.Cast(Of Form).LastOrDefault(Function(f) f.Modal AndAlso f.Visible)
        If top Is Nothing OrElse top Is answered OrElse answers.Count = 0 Then Exit Sub
        answered = top
        dialogsShown.Add(top)
        ' Run after this tick returns: a dialog opened by the handler needs the timer free.
        Dim handler As Action(Of Form) = answers.Dequeue()
        top.BeginInvoke(Sub() handler(top))
        If answers.Count = 0 Then Timer1.Stop()
    End Sub

    ''' <summary>Raises a control's event as a user's action does, e.g. Raise(c, "OnClick").</summary>
    Public Sub Raise(ByVal target As Object, ByVal method As String, Optional ByVal args As EventArgs = Nothing)
        target.GetType().GetMethod(method, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(target, New Object() {If(args, EventArgs.Empty)})
    End Sub

    ''' <summary>Selects and clicks a row of the feed list.</summary>
    Public Sub ClickFeed(ByVal f As RSS.メインフォーム, ByVal row As Integer)
        f.ListView2.Items(row).Selected = True
        Raise(f.ListView2, "OnClick")
    End Sub

    Public Function Rows(ByVal list As ListView) As String()
        Return list.Items.Cast(Of ListViewItem).Select(Function(i) i.Text).ToArray()
    End Function
End Module
