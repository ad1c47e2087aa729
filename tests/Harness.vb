Imports System.Collections.Concurrent
Imports System.Data
Imports System.Data.SQLite
Imports System.Net
Imports System.Net.Sockets
Imports System.Runtime.ExceptionServices
Imports System.Text
Imports System.Threading

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs each test on one STA thread, where the program's forms live, with the program started as
''' a new process finds it. The test answers the modal dialogs it expects; any other dialog, and
''' any exception an event handler throws, fails the test.
''' </summary>
Public Module Harness
    ''' <summary>
    ''' Test bodies handed from the test thread to the UI thread, which runs them one at a time.
    ''' </summary>
    Private ReadOnly work As New BlockingCollection(Of Action)
    ''' <summary>
    ''' Answers queued by Expect; Watch gives each newly seen modal dialog the oldest one.
    ''' </summary>
    Private ReadOnly answers As New Queue(Of Action(Of Form))
    ''' <summary>
    ''' Dialogs already answered or closed, so one that stays open over several timer ticks is
    ''' handled once.
    ''' </summary>
    Private ReadOnly answered As New HashSet(Of Form)
    ''' <summary>
    ''' Exceptions from event handlers and unexpected dialogs; Run fails the test when any are
    ''' recorded.
    ''' </summary>
    Private ReadOnly problems As New List(Of String)
    ''' <summary>
    ''' Started on the first Run and reused by every later test, so the forms always live on the
    ''' same STA thread.
    ''' </summary>
    Private uiThread As Thread

    Public ReadOnly Property Main As FormMain
        Get
            ' My.Forms creates a new FormMain once the last one is disposed, so each test gets a
            ' fresh window after the previous one closed.
            Return WindowsApplication.My.MyProject.Forms.FormMain
        End Get
    End Property

    Public Sub Run(ByVal body As Action)
        SyncLock work
            If uiThread Is Nothing Then
                uiThread = New Thread(AddressOf UiLoop)
                uiThread.SetApartmentState(ApartmentState.STA)
                uiThread.IsBackground = True
                uiThread.Start()
            End If
        End SyncLock
        Dim failure As Exception = Nothing
        Dim found As String() = Nothing
        Dim done As New ManualResetEventSlim
        work.Add(Sub()
                     ' This state is reset and touched only on the UI thread, so it needs no
                     ' locking.
                     answers.Clear()
                     answered.Clear()
                     problems.Clear()
                     Try
                         StartProgram()
                         body()
                         If answers.Count > 0 Then Throw New Exception("an expected dialog did not open")
                     Catch ex As Exception
                         failure = ex
                     Finally
                         ' Main closes first so the program's own quit runs, then leftover forms
                         ' close, and Pump lets their close events finish before the next test.
                         If Application.OpenForms.OfType(Of FormMain).Any Then Main.Close()
                         For Each f In Application.OpenForms.Cast(Of Form).ToList
                             f.Close()
                         Next
                         Pump()
                     End Try
                     ' Problems are copied before done is set, so the test thread reads a finished
                     ' array once Wait returns.
                     found = problems.ToArray
                     done.Set()
                 End Sub)
        If Not done.Wait(TimeSpan.FromMinutes(3)) Then Throw New TimeoutException("the test did not end")
        ' ExceptionDispatchInfo keeps the stack trace from where the body failed.
        If failure IsNot Nothing Then ExceptionDispatchInfo.Capture(failure).Throw()
        ' A body that passed still fails the test if an event handler threw or an unexpected
        ' dialog opened.
        Assert.True(found.Length = 0, String.Join(vbLf, found))
    End Sub

    Private Sub UiLoop()
        ' With this handler attached, an exception in an event handler is recorded instead of
        ' ending the pump that raised it.
        AddHandler Application.ThreadException, Sub(s, e) problems.Add(e.Exception.ToString)
        ' A Forms timer ticks only while this thread pumps messages, which a modal dialog's own
        ' loop does; so while ShowDialog blocks the body, Watch still runs and answers the dialog.
        Dim watchdog As New Windows.Forms.Timer With {.Interval = 100}
        AddHandler watchdog.Tick, AddressOf Watch
        watchdog.Start()
        ' Blocks between tests; the thread is a background one, so it does not keep the test
        ' process alive.
        For Each item In work.GetConsumingEnumerable
            item()
        Next
    End Sub

    ''' <summary>The next modal dialog the program opens gets this answer.</summary>
    Public Sub Expect(ByVal answer As Action(Of Form))
        answers.Enqueue(answer)
    End Sub

    Public Sub Click(ByVal dlg As Form, ByVal text As String)
        dlg.Controls.OfType(Of Button).First(Function(b) b.Text = text).PerformClick()
    End Sub

    Private Sub Watch(ByVal sender As Object, ByVal e As EventArgs)
        ' A snapshot, because answering or closing a dialog changes OpenForms.
        For Each dlg As Form In Application.OpenForms.Cast(Of Form).ToList
            If Not dlg.Modal OrElse Not dlg.Visible OrElse answered.Contains(dlg) Then Continue For
            answered.Add(dlg)
            If answers.Count > 0 Then
                answers.Dequeue()(dlg)
            Else
                ' The unexpected dialog is closed so the blocked body can go on and the problem
                ' gets reported.
                problems.Add("unexpected dialog: " & dlg.Text & " " & MessageText(dlg))
                dlg.Close()
            End If
        Next
    End Sub

    ''' <summary>The text of a MessageBox (Mono's message form keeps it in a field); "" for other dialogs.</summary>
    Public Function MessageText(ByVal dlg As Form) As String
        Dim message = dlg.GetType.GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        Return If(message?.GetValue(dlg), "")
    End Function

    Public Sub Pump()
        ' Five passes give messages posted while handling earlier ones a chance to run; nothing is
        ' waited for.
        For i = 1 To 5
            Application.DoEvents()
        Next
    End Sub

    Public Sub WaitUntil(ByVal condition As Func(Of Boolean), Optional ByVal seconds As Integer = 30)
        ' Polls every 20 ms while pumping, so timers and handlers on this thread keep running; by
        ' default the condition has 30 seconds to come true.
        Dim limit = DateTime.Now.AddSeconds(seconds)
        Do Until condition()
            If DateTime.Now > limit Then Throw New TimeoutException("waited in vain")
            Application.DoEvents()
            Thread.Sleep(20)
        Loop
    End Sub

    ''' <summary>
    ''' The program's folder as a new process finds it: no data, no settings unless kept, the
    ''' working directory there, and module state fresh (the quit disposes sys.db's connection).
    ''' </summary>
    Public Property KeepData As Boolean

    Private Sub StartProgram()
        ' The program and Query both use paths relative to this folder, such as db and sys.db.
        Environment.CurrentDirectory = Path.GetDirectoryName(GetType(FormMain).Assembly.Location)
        If Not KeepData Then
            For Each folder In {"db", "html", "mht"}
                If Directory.Exists(folder) Then Directory.Delete(folder, True)
            Next
            File.Delete(Path.ChangeExtension(Application.ExecutablePath, ".ini"))
        End If
        KeepData = False
        ' Replaces the connection the previous quit disposed; the module tables and flags below
        ' are cleared for the same reason.
        dbConn = New SQLiteConnection("Version=3;Data Source=sys.db;New=True;Compress=True;UTF8Encoding=True;")
        htKidoku.Clear()
        htSaveHtml.Clear()
        htSaveMht.Clear()
        Array.Clear(intUpdXml, 0, intUpdXml.Length)
        intFindWorkFlag = 0
        strFindWord = Nothing
        Main.Show()
        Pump()
    End Sub

    ''' <summary>A feed database's first value for a query.</summary>
    Public Function Query(ByVal dbFile As String, ByVal sql As String) As Object
        ' A fresh connection per call, relative to the working directory; System.Data.SQLite
        ' returns integers as Int64, hence counts are compared with Long values.
        Using conn As New SQLiteConnection("Data Source=" & dbFile)
            conn.Open()
            Using cmd = conn.CreateCommand
                cmd.CommandText = sql
                Return cmd.ExecuteScalar
            End Using
        End Using
    End Function

    Public Function Node(ByVal head As String) As TreeNode
        ' fncNodeHead drops the count a feed node shows, so Two (2) matches Two; First throws when
        ' no node matches.
        Return Main.GetAllNodes(Main.TreeView.Nodes).Cast(Of TreeNode).First(Function(n) fncNodeHead(n.Text) = head)
    End Function

    Public Function Row(ByVal title As String) As DataGridViewRow
        Return Main.DataGridView.Rows.Cast(Of DataGridViewRow).First(Function(r) r.Cells(2).Value.ToString = title)
    End Function

    ''' <summary>Subscribes to a feed through the tree's menu, under the selected node.</summary>
    Public Sub Subscribe(ByVal url As String)
        ' The answer must be queued before the click, because the dialog opens and blocks inside
        ' PerformClick.
        Expect(Sub(dlg)
                   CType(dlg, FormShinki).txtFeedUrl.Text = url
                   Click(dlg, "OK")
               End Sub)
        Main.treeShinki.PerformClick()
        ' Waiting on the update timer means the feed's database is in place when Subscribe
        ' returns.
        WaitForUpdate()
    End Sub

    ''' <summary>Makes a folder through the menu, answering its name box.</summary>
    Public Sub MakeFolder(ByVal name As String)
        Expect(Sub(dlg)
                   dlg.Controls.OfType(Of TextBox).First.Text = name
                   Click(dlg, "OK")
               End Sub)
        Main.tsmenuFolder.PerformClick()
        Pump()
    End Sub

    Public Sub SelectNode(ByVal head As String)
        Main.TreeView.SelectedNode = Node(head)
        Pump()
    End Sub

    Public Sub WaitForUpdate()
        ' Timer_Upd stays enabled while an update is pending; once it is off, Pump lets the last
        ' UI changes settle.
        WaitUntil(Function() Not Main.Timer_Upd.Enabled)
        Pump()
    End Sub
End Module

''' <summary>
''' Serves feeds and pages from 127.0.0.1 inside the test: a path's content can change while the
''' program runs.
''' </summary>
Public Class LocalServer
    Implements IDisposable
    Private ReadOnly listener As New HttpListener
    Private ReadOnly pages As New ConcurrentDictionary(Of String, Byte())
    Public ReadOnly Root As String

    Public Sub New()
        ' Port 0 lets the system pick a free port, which is released again and given to
        ' HttpListener; its prefix must end in a slash.
        Dim probe As New TcpListener(IPAddress.Loopback, 0)
        probe.Start()
        Root = "http://127.0.0.1:" & CType(probe.LocalEndpoint, IPEndPoint).Port & "/"
        probe.Stop()
        listener.Prefixes.Add(Root)
        listener.Start()
        listener.BeginGetContext(AddressOf Serve, Nothing)
    End Sub

    Default Public WriteOnly Property Page(ByVal path As String) As Object
        Set(ByVal value As Object)
            ' Strings are stored as UTF-8; the dictionary is concurrent because tests change pages
            ' while Serve reads them on pool threads.
            pages(path) = If(TypeOf value Is Byte(), value, Encoding.UTF8.GetBytes(CStr(value)))
        End Set
    End Property

    Private Sub Serve(ByVal ar As IAsyncResult)
        Dim ctx As HttpListenerContext
        Try
            ' EndGetContext throws once the listener is closed, which ends the chain of Serve
            ' calls.
            ctx = listener.EndGetContext(ar)
        Catch
            Return
        End Try
        ' The next request is accepted before this one is answered, so requests can overlap.
        listener.BeginGetContext(AddressOf Serve, Nothing)
        Dim body As Byte() = Nothing
        Dim path = ctx.Request.Url.AbsolutePath
        If pages.TryGetValue(path, body) Then
            ' The type follows the extension, anything else is served as UTF-8 HTML, and unknown
            ' paths get 404.
            ctx.Response.ContentType = If(path.EndsWith(".png"), "image/png", If(path.EndsWith(".css"), "text/css", If(path.EndsWith(".xml"), "text/xml", "text/html; charset=utf-8")))
            ctx.Response.OutputStream.Write(body, 0, body.Length)
        Else
            ctx.Response.StatusCode = 404
        End If
        ctx.Response.Close()
    End Sub

    ''' <summary>An RSS 2.0 feed whose items link to pages/NAME on this server.</summary>
    Public Function Rss20(ByVal site As String, ByVal ParamArray titles() As String) As String
        ' Titles and the site name go in unescaped, so a name like R&amp;D stays an entity in the
        ' XML.
        Return "<?xml version=""1.0"" encoding=""utf-8""?>" & vbLf & "<rss version=""2.0"">" & vbLf & "<channel>" & vbLf &
            "<title>" & site & "</title>" & vbLf & "<link>" & Root & site & "</link>" & vbLf & "<description>" & site & "</description>" & vbLf &
            String.Concat(titles.Select(Function(t, i) "<item>" & vbLf & "<title>" & t & "</title>" & vbLf & "<link>" & Root & "pages/" & t & "</link>" & vbLf &
                "<description>About " & t & "</description>" & vbLf & "<pubDate>2026-12-0" & (i + 1) & " 10:00:00</pubDate>" & vbLf & "</item>" & vbLf)) &
            "</channel>" & vbLf & "</rss>" & vbLf
    End Function

    Public Function Rss10(ByVal site As String, ByVal ParamArray titles() As String) As String
        Return "<?xml version=""1.0"" encoding=""utf-8""?>" & vbLf & "<rdf:RDF xmlns:rdf=""http://www.w3.org/1999/02/22-rdf-syntax-ns#"" xmlns=""http://purl.org/rss/1.0/"" xmlns:dc=""http://purl.org/dc/elements/1.1/"">" & vbLf &
            "<channel rdf:about=""" & Root & site & """>" & vbLf & "<title>" & site & "</title>" & vbLf & "<link>" & Root & site & "</link>" & vbLf & "<description>" & site & "</description>" & vbLf & "</channel>" & vbLf &
            String.Concat(titles.Select(Function(t, i) "<item rdf:about=""" & Root & "pages/" & t & """>" & vbLf & "<title>" & t & "</title>" & vbLf & "<link>" & Root & "pages/" & t & "</link>" & vbLf &
                "<description>About " & t & "</description>" & vbLf & "<dc:date>2026-12-0" & (i + 1) & "T10:00:00+09:00</dc:date>" & vbLf & "</item>" & vbLf)) &
            "</rdf:RDF>" & vbLf
    End Function

    Public Function Atom(ByVal site As String, ByVal ParamArray titles() As String) As String
        Return "<?xml version=""1.0"" encoding=""utf-8""?>" & vbLf & "<feed xmlns=""http://www.w3.org/2005/Atom"">" & vbLf &
            "<title>" & site & "</title>" & vbLf & "<link rel=""alternate"" href=""" & Root & site & """/>" & vbLf & "<updated>2026-12-01T10:00:00Z</updated>" & vbLf &
            String.Concat(titles.Select(Function(t, i) "<entry>" & vbLf & "<title>" & t & "</title>" & vbLf & "<link rel=""alternate"" href=""" & Root & "pages/" & t & """/>" & vbLf &
                "<summary>About " & t & "</summary>" & vbLf & "<published>2026-12-0" & (i + 1) & "T10:00:00Z</published>" & vbLf & "</entry>" & vbLf)) &
            "</feed>" & vbLf
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        listener.Close()
    End Sub
End Class
