Imports System.Net
Imports System.Reflection
Imports System.Threading
Imports JustABitFaster
Imports Xunit

Namespace Tests001
''' <summary>
''' Each body runs on its own UI thread with fresh settings and no licence file; dialogs that open
''' are answered (Yes / closed), their texts or form names listed.
''' </summary>
Public Module Gui
    ''' <summary>
    ''' All four flags together let one lookup reach private and shared members, both in the product
    ''' and in the WinForms library.
    ''' </summary>
    Public Const Flags As BindingFlags = BindingFlags.Instance Or BindingFlags.Static Or BindingFlags.Public Or BindingFlags.NonPublic

    ''' <summary>
    ''' The body runs on a new STA thread. Its exception is kept and rethrown here, on the test's
    ''' thread, with its original stack.
    ''' </summary>
    Public Sub Run(body As Action(Of List(Of String)))
        Dim failure As Exception = Nothing
        Dim thread As New Thread(Sub()
            Dim shown As New List(Of String)
            ' A WinForms timer only ticks while this thread pumps messages (a modal dialog's loop
            ' or Pump), so open dialogs are answered every 50 ms.
            Dim timer As New Windows.Forms.Timer With {.Interval = 50}
            AddHandler timer.Tick, Sub() AnswerDialogs(shown)
            timer.Start()
            ' Mono posts every WinForms context's work (the pages' background workers
            ' report through it) to one shared control: made here, on this thread.
            Dim posting = GetType(WindowsFormsSynchronizationContext).GetField("invoke_control", Flags)
            ' The old value is kept so Finally can put it back. Otherwise later runs would post to
            ' a control on a thread that has ended.
            Dim previous = posting.GetValue(Nothing), parking As New Control
            ' CreateControl forces a window handle, so work posted to it has a window on this
            ' thread.
            parking.CreateControl()
            posting.SetValue(Nothing, parking)
            Try
                ' New settings, no settings or licence file and a cleared change flag give every
                ' body the same start. Assertions on Changed then see only that body's own
                ' changes.
                Settings.Current = New Settings
                IO.File.Delete(Settings.FileName)
                IO.File.Delete(LicenceFile)
                Common.ChangeTracker.Shared.GetInstance().Changed = False
                body(shown)
            Catch ex As Exception
                failure = ex
            Finally
                timer.Stop()
                posting.SetValue(Nothing, previous)
                ' Only forms of this thread are disposed (see OwnForms). Windows of other tests
                ' stay open.
                For Each f In OwnForms()
                    f.Dispose()
                Next
            End Try
        End Sub)
        ' As a background thread, a hung UI thread cannot keep the test process alive after the
        ' timeout below.
        thread.IsBackground = True
        thread.SetApartmentState(ApartmentState.STA)
        thread.Start()
        If Not thread.Join(TimeSpan.FromMinutes(2)) Then Throw New TimeoutException("UI thread hangs")
        If failure IsNot Nothing Then Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(failure).Throw()
    End Sub

    ''' <summary>Other tests may keep windows open.</summary>
    Private Function OwnForms() As List(Of Form)
        ' InvokeRequired is false for forms created on the calling thread, or that have no handle
        ' yet. The filter keeps only those.
        Return Application.OpenForms.Cast(Of Form).Where(Function(o) Not o.InvokeRequired).ToList()
    End Function

    Private Sub AnswerDialogs(shown As List(Of String))
        ' Only modal forms are answered, so pages opened with Show stay up.
        For Each f In OwnForms().Where(Function(o) o.Modal)
            ' Message boxes are recognised by type name and their text is read from a private
            ' field. Answering Yes also ends the dialog's modal loop.
            If f.GetType().Name = "MessageBoxForm" Then
                shown.Add(CStr(f.GetType().GetField("msgbox_text", Flags).GetValue(f)))
                f.DialogResult = DialogResult.Yes
            Else
                ' Other modal forms are listed by type name, so tests compare names such as
                ' "frmCleanerPreferences".
                shown.Add(f.GetType().Name)
                f.Close()
            End If
        Next
    End Sub

    ''' <summary>
    ''' This is plain concatenation, so DataFolder must already end with a path separator.
    ''' </summary>
    Public ReadOnly LicenceFile As String = JustABitFaster.Globals.Paths.DataFolder & "license.dat"

    ''' <summary>
    ''' The message loop runs until done is true or the time runs out. On false, callers assert, and
    ''' Click and TypeText use an always-false done just to let posted input be handled for half a
    ''' second.
    ''' </summary>
    Public Function Pump(done As Func(Of Boolean), Optional seconds As Double = 20) As Boolean
        Dim until = Date.Now.AddSeconds(seconds)
        Do
            Application.DoEvents()
            If done() Then Return True
            Thread.Sleep(20)
        Loop While Date.Now < until
        Return False
    End Function

    Public Function Find(Of T As Control)(parent As Control, name As String) As T
        ' Single throws when the name is missing or occurs twice, so a renamed control fails the
        ' test here.
        Return CType(parent.Controls.Find(name, True).Single(), T)
    End Function

    Public Sub Raise(target As Object, handler As String, e As EventArgs)
        ' The sender is passed as Nothing, so only handlers that ignore their sender can be raised
        ' this way. GetMethod also needs a name that is not overloaded.
        target.GetType().GetMethod(handler, Flags).Invoke(target, {Nothing, e})
    End Sub

    Public Function Res(name As String) As String
        ' The current UI culture is used for lookup, so expected texts follow the same culture as
        ' the product's own.
        Return New Resources.ResourceManager("JustABitFaster.Resources", GetType(frmMain).Assembly).GetString(name)
    End Function

    ''' <summary>The program's own main window on this thread (My.Forms.frmMain).</summary>
    Public Function MainWindow() As frmMain
        ' My.MyProject is not public, so its Forms property and the frmMain default instance are
        ' reached by reflection.
        Dim forms = GetType(frmMain).Assembly.GetType("My.MyProject").GetProperty("Forms", Flags).GetValue(Nothing)
        Return CType(forms.GetType().GetProperty("frmMain", Flags).GetValue(forms), frmMain)
    End Function

    ''' <summary>Input as the windowing system delivers it: errors go where the UI thread's go.</summary>
    Private Sub Post(c As Control, msg As Integer, w As Integer, l As Integer)
        ' Messages are queued to the control's window and handled by the message loop like real
        ' input. An exception in a handler then goes to Application.ThreadException instead of
        ' into the test.
        Dim xplat = GetType(Control).Assembly.GetType("System.Windows.Forms.XplatUI")
        Dim msgType = GetType(Control).Assembly.GetType("System.Windows.Forms.Msg")
        xplat.GetMethod("PostMessage", Flags, Nothing, {GetType(IntPtr), msgType, GetType(IntPtr), GetType(IntPtr)}, Nothing).Invoke(Nothing, {c.Handle, [Enum].ToObject(msgType, msg), New IntPtr(w), New IntPtr(l)})
    End Sub

    Public Sub Click(c As Control)
        ' This is a WM_LBUTTONDOWN with the left-button flag and then a WM_LBUTTONUP, both at
        ' client point (5,5). The lParam holds y in the high word and x in the low word.
        Post(c, &H201, 1, &H50005) : Post(c, &H202, 0, &H50005)
        Pump(Function() False, 0.5)
    End Sub

    Public Sub TypeText(c As Control, text As String)
        ' Each character is one WM_CHAR with its code in wParam, so the control's key filtering
        ' sees it as typed.
        For Each ch In text : Post(c, &H102, AscW(ch), 0) : Next
        Pump(Function() False, 0.5)
    End Sub

    ''' <summary>With the handlers My.MyApplication's Startup wires, less the one that ends the process.</summary>
    Public Sub WithProgramHandlers(body As Action)
        ' The application object is built through its non-public constructor, and its Startup
        ' handler is called directly to wire the program's exception handlers.
        Dim appType = GetType(frmMain).Assembly.GetType("My.MyApplication")
        Dim app = Activator.CreateInstance(appType, True)
        appType.GetMethod("MyApplication_Startup", Flags).Invoke(app, {Nothing, Nothing})
        ' A delegate to the same instance and method compares equal, so RemoveHandler detaches the
        ' handler that Startup added.
        RemoveHandler AppDomain.CurrentDomain.UnhandledException, CType([Delegate].CreateDelegate(GetType(UnhandledExceptionEventHandler), app, "CurrentDomain_UnhandledException"), UnhandledExceptionEventHandler)
        Try
            body()
        Finally
            ' The ThreadException handler is detached whether or not the body threw, so it does
            ' not stay attached after this call.
            RemoveHandler Application.ThreadException, CType([Delegate].CreateDelegate(GetType(ThreadExceptionEventHandler), app, "Application_ThreadException"), ThreadExceptionEventHandler)
        End Try
    End Sub
End Module

''' <summary>The licence and report server on loopback: records "path body", answers answer(path).</summary>
Public Class LoopbackServer
    Implements IDisposable
    ''' <summary>
    ''' The server thread adds to this queue while the test thread reads it, hence a concurrent
    ''' queue.
    ''' </summary>
    Public ReadOnly Requests As New Concurrent.ConcurrentQueue(Of String)
    Public ReadOnly Address As String
    Private ReadOnly listener As New HttpListener

    Public Shared Function FreeAddress() As String
        ' Port 0 lets the system choose a free port, and stopping the probe releases it for the
        ' caller to use.
        Dim probe As New Sockets.TcpListener(IPAddress.Loopback, 0)
        probe.Start()
        Dim port = CType(probe.LocalEndpoint, IPEndPoint).Port
        probe.Stop()
        Return "http://localhost:" & port & "/"
    End Function

    Public Sub New(answer As Func(Of String, String), Optional address As String = Nothing)
        Me.Address = If(address, FreeAddress())
        listener.Prefixes.Add(Me.Address)
        listener.Start()
        Dim serve As New Thread(Sub()
            Try
                Do
                    ' GetContext blocks. When Dispose closes the listener it throws, and the empty
                    ' Catch ends the thread quietly.
                    Dim c = listener.GetContext()
                    Dim path = c.Request.Url.AbsolutePath.Trim("/"c)
                    ' Each request is stored as path, a space and then the body, which is why
                    ' tests match prefixes such as "activate ".
                    Requests.Enqueue(path & " " & New IO.StreamReader(c.Request.InputStream).ReadToEnd())
                    Dim bytes = Text.Encoding.UTF8.GetBytes(answer(path))
                    c.Response.OutputStream.Write(bytes, 0, bytes.Length)
                    c.Response.Close()
                Loop
            Catch
            End Try
        End Sub) With {.IsBackground = True}
        serve.Start()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        listener.Close()
    End Sub
End Class

Public Class MainWindowTests
    <Fact>
    Public Sub MainWindowShowsEachPageInsideItself()
        Gui.Run(Sub(shown)
            Dim main = Gui.MainWindow()
            main.Show()
            Dim panel = Gui.Find(Of Panel)(main, "pnlPage")
            For Each name In {"btnCleaner", "btnAutostart", "btnInterface", "btnSSD", "btnSettings", "btnDashboard"}
                Dim button = Gui.Find(Of Button)(main, name)
                button.PerformClick()
                ' Each click must replace the page: the panel then holds exactly one control, a
                ' Form hosted as a borderless child.
                Dim page = CType(Assert.Single(panel.Controls.Cast(Of Control)()), Form)
                ' Each menu button's Tag holds the type of the page it opens.
                Assert.Equal(CType(button.Tag, Type), page.GetType())
                Assert.False(page.TopLevel)
                Assert.Equal(FormBorderStyle.None, page.FormBorderStyle)
                Assert.True(page.Visible)
            Next
            Assert.Empty(shown)
        End Sub)
    End Sub

    ''' <summary>The service and the notifier read them with Settings.Load.</summary>
    <Fact>
    Public Sub ChangesAndClosingWriteTheSettingsTheOtherProgramsRead()
        Gui.Run(Sub(shown)
            Dim main = Gui.MainWindow()
            main.Show()
            Settings.Current.UI.Transparency = True
            ' switch_Click must write the settings file at once. Gui.Run deleted that file, so
            ' Load can only see this save.
            main.switch_Click(Nothing, EventArgs.Empty)
            Assert.True(Common.ChangeTracker.Shared.GetInstance().Changed)
            Assert.True(Settings.Load().UI.Transparency)
            Settings.Current.Cleaner.Interval = 15
            ' The interval was changed after the save above, so only the write done on closing can
            ' bring 15 into the file.
            main.Close()
            Assert.Equal(15, Settings.Load().Cleaner.Interval)
        End Sub)
    End Sub

    <Fact>
    Public Sub GlobalModuleActsOnTheMainWindow()
        Gui.Run(Sub(shown)
            Dim main = Gui.MainWindow()
            main.Show()
            Dim buttons = Gui.Find(Of Panel)(main, "pnlMenu").Controls.OfType(Of Button)().ToList()
            GlobalModule.DisableAllButtons()
            ' Disabling leaves only the settings button usable. After enabling, all seven menu
            ' buttons must be on.
            Assert.Equal({"btnSettings"}, buttons.Where(Function(b) b.Enabled).Select(Function(b) b.Name))
            GlobalModule.EnableAllButtons()
            Assert.Equal(7, buttons.Where(Function(b) b.Enabled).Count())
            Gui.Find(Of Button)(main, "btnInterface").PerformClick()
            Dim panel = Gui.Find(Of Panel)(main, "pnlPage")
            Dim before = panel.Controls(0)
            ' Refreshing must build a new instance of the current page and dispose the old one.
            GlobalModule.RefreshMainForm()
            Dim after = Assert.Single(panel.Controls.Cast(Of Control)())
            Assert.IsType(Of frmInterface)(after)
            Assert.NotSame(before, after)
            Assert.True(before.IsDisposed)
        End Sub)
    End Sub

    ''' <summary>
    ''' The hosts page cannot open here (hidden path). Clicked as a user does, the hosts file's
    ''' own error is reported, with its stack, and the window goes on.
    ''' </summary>
    <Fact>
    Public Sub HostsPageErrorIsReportedAndTheWindowGoesOn()
        ' The server uses the fixed address that the program posts error reports to, so this test
        ' needs that port to be free.
        Using server As New LoopbackServer(Function(path) "OK", "http://localhost:5080/") ' 003's ApiUrl
            Gui.Run(Sub(shown)
                Dim main = Gui.MainWindow()
                main.Show()
                Dim panel = Gui.Find(Of Panel)(main, "pnlPage")
                ' With the program's handlers wired, the page's exception from a real click
                ' reaches its ThreadException handler, which sends the report.
                Gui.WithProgramHandlers(Sub()
                                            Gui.Click(Gui.Find(Of Button)(main, "btnHosts"))
                                            Assert.True(Gui.Pump(Function() server.Requests.Count > 0, 10))
                                        End Sub)
                ' The body is form-encoded, so '+' stands for a space before unescaping.
                Dim report = Uri.UnescapeDataString(server.Requests.Single().Replace("+", " "))
                Assert.StartsWith("report version=", report)
                ' The expected text comes from building the hosts class directly, so the error
                ' message is not written into the test.
                Assert.Contains("&report=" & Assert.ThrowsAny(Of Exception)(Function() New 듧.호스트파일).Message, report)
                Assert.Contains("호스트파일..ctor", report)
                Assert.Contains("frmMain", report)
                ' A page that failed leaves the panel empty, yet the window stays visible and
                ' another page still opens.
                Assert.Empty(panel.Controls)
                Assert.True(main.Visible)
                Gui.Click(Gui.Find(Of Button)(main, "btnInterface"))
                Assert.IsType(Of frmInterface)(Assert.Single(panel.Controls.Cast(Of Control)()))
                Assert.Empty(shown)
            End Sub)
        End Using
    End Sub
End Class
End Namespace
