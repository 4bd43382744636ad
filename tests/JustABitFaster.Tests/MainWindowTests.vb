Imports System.Net
Imports System.Reflection
Imports System.Threading
Imports JustABitFaster
Imports Xunit

Namespace Tests001
''' <summary>
''' Plumbing for the main window's tests: each test body runs on a thread of its own as the
''' program's UI thread, with fresh settings and no licence file; message boxes and dialogs that
''' open are answered (Yes / closed) and their texts or form names recorded in the list handed in.
''' </summary>
Public Module Gui
    Private Const Flags As BindingFlags = BindingFlags.Instance Or BindingFlags.Static Or BindingFlags.Public Or BindingFlags.NonPublic

    Public Sub Run(body As Action(Of List(Of String)))
        Dim failure As Exception = Nothing
        Dim thread As New Thread(Sub()
                                     Dim shown As New List(Of String)
                                     Dim timer As New Windows.Forms.Timer With {.Interval = 50}
                                     AddHandler timer.Tick, Sub() AnswerDialogs(shown)
                                     timer.Start()
                                     Try
                                         Settings.Current = New Settings
                                         IO.File.Delete(Settings.FileName)
                                         IO.File.Delete(LicenceFile)
                                         Common.ChangeTracker.Shared.GetInstance().Changed = False
                                         body(shown)
                                     Catch ex As Exception
                                         failure = ex
                                     Finally
                                         timer.Stop()
                                         For Each f In Application.OpenForms.Cast(Of Form).ToList()
                                             f.Dispose()
                                         Next
                                     End Try
                                 End Sub)
        thread.SetApartmentState(ApartmentState.STA)
        thread.Start()
        If Not thread.Join(TimeSpan.FromMinutes(2)) Then Throw New TimeoutException("UI thread hangs")
        If failure IsNot Nothing Then Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(failure).Throw()
    End Sub

    Private Sub AnswerDialogs(shown As List(Of String))
        For Each f In Application.OpenForms.Cast(Of Form).Where(Function(o) o.Modal).ToList()
            If f.GetType().Name = "MessageBoxForm" Then
                shown.Add(CStr(f.GetType().GetField("msgbox_text", Flags).GetValue(f)))
                f.DialogResult = DialogResult.Yes
            Else
                shown.Add(f.GetType().Name)
                f.Close()
            End If
        Next
    End Sub

    Public ReadOnly Property LicenceFile As String
        Get
            Return JustABitFaster.Globals.Paths.DataFolder & "license.dat"
        End Get
    End Property

    ''' <summary>Processes the thread's messages until done is true (False after the time).</summary>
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
        Return CType(parent.Controls.Find(name, True).Single(), T)
    End Function

    ''' <summary>Calls a form's private event handler as its event would.</summary>
    Public Sub Raise(target As Object, handler As String, e As EventArgs)
        target.GetType().GetMethod(handler, Flags).Invoke(target, {Nothing, e})
    End Sub

    ''' <summary>001's string resources (My.Resources there).</summary>
    Public Function Res(name As String) As String
        Return New Resources.ResourceManager("JustABitFaster.Resources", GetType(frmMain).Assembly).GetString(name)
    End Function

    ''' <summary>The program's own main window on this thread (My.Forms.frmMain).</summary>
    Public Function MainWindow() As frmMain
        Dim forms = GetType(frmMain).Assembly.GetType("My.MyProject").GetProperty("Forms", Flags).GetValue(Nothing)
        Return CType(forms.GetType().GetProperty("frmMain", Flags).GetValue(forms), frmMain)
    End Function

    ''' <summary>
    ''' A message posted to the control's queue, as the windowing system delivers input: errors in
    ''' its handling go where the program's errors on the UI thread go.
    ''' </summary>
    Private Sub Post(c As Control, msg As Integer, w As Integer, l As Integer)
        Dim xplat = GetType(Control).Assembly.GetType("System.Windows.Forms.XplatUI")
        Dim msgType = GetType(Control).Assembly.GetType("System.Windows.Forms.Msg")
        xplat.GetMethod("PostMessage", Flags, Nothing, {GetType(IntPtr), msgType, GetType(IntPtr), GetType(IntPtr)}, Nothing).Invoke(Nothing, {c.Handle, [Enum].ToObject(msgType, msg), New IntPtr(w), New IntPtr(l)})
    End Sub

    Public Sub Click(c As Control)
        Post(c, &H201, 1, &H50005)
        Post(c, &H202, 0, &H50005)
        Pump(Function() False, 0.5)
    End Sub

    Public Sub TypeText(c As Control, text As String)
        For Each ch In text
            Post(c, &H102, AscW(ch), 0)
        Next
        Pump(Function() False, 0.5)
    End Sub

    ''' <summary>
    ''' Runs the body with the handlers the program's Startup wires (My.MyApplication); the one for
    ''' unhandled exceptions ends the process, so it is taken off again at once.
    ''' </summary>
    Public Sub WithProgramHandlers(body As Action)
        Dim appType = GetType(frmMain).Assembly.GetType("My.MyApplication")
        Dim app = Activator.CreateInstance(appType, True)
        appType.GetMethod("MyApplication_Startup", Flags).Invoke(app, {Nothing, Nothing})
        RemoveHandler AppDomain.CurrentDomain.UnhandledException, CType([Delegate].CreateDelegate(GetType(UnhandledExceptionEventHandler), app, "CurrentDomain_UnhandledException"), UnhandledExceptionEventHandler)
        Try
            body()
        Finally
            RemoveHandler Application.ThreadException, CType([Delegate].CreateDelegate(GetType(ThreadExceptionEventHandler), app, "Application_ThreadException"), ThreadExceptionEventHandler)
        End Try
    End Sub
End Module

''' <summary>
''' The licence and report server on loopback (the settings' LicenseServer, where the report URL
''' also points): records "path body" of each request and answers what answer gives for the path.
''' </summary>
Public Class LoopbackServer
    Implements IDisposable
    Public ReadOnly Requests As New Concurrent.ConcurrentQueue(Of String)
    Private ReadOnly listener As New HttpListener

    Public Sub New(answer As Func(Of String, String))
        listener.Prefixes.Add(New Settings().LicenseServer)
        listener.Start()
        Dim serve As New Thread(Sub()
                                    Try
                                        Do
                                            Dim c = listener.GetContext()
                                            Dim path = c.Request.Url.AbsolutePath.Trim("/"c)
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
    Public Sub M0_MainWindowShowsEachPageInsideItself()
        Gui.Run(Sub(shown)
                    Dim main = Gui.MainWindow()
                    main.Show()
                    Dim panel = Gui.Find(Of Panel)(main, "pnlPage")
                    For Each name In {"btnDashboard", "btnCleaner", "btnAutostart", "btnInterface", "btnSSD", "btnSettings", "btnDashboard"}
                        Dim button = Gui.Find(Of Button)(main, name)
                        button.PerformClick()
                        Dim page = CType(Assert.Single(panel.Controls.Cast(Of Control)()), Form)
                        Assert.Equal(CType(button.Tag, Type), page.GetType())
                        Assert.False(page.TopLevel)
                        Assert.Equal(FormBorderStyle.None, page.FormBorderStyle)
                        Assert.True(page.Visible)
                    Next
                    Assert.Empty(shown)
                End Sub)
    End Sub

    ''' <summary>The service and the notifier read the settings with Settings.Load.</summary>
    <Fact>
    Public Sub M0_ChangesAndClosingWriteTheSettingsTheOtherProgramsRead()
        Gui.Run(Sub(shown)
                    Dim main = Gui.MainWindow()
                    main.Show()
                    Settings.Current.UI.Transparency = True
                    main.switch_Click(Nothing, EventArgs.Empty)
                    Assert.True(Common.ChangeTracker.Shared.GetInstance().Changed)
                    Assert.True(Settings.Load().UI.Transparency)
                    Settings.Current.Cleaner.Interval = 15
                    main.Close()
                    Assert.Equal(15, Settings.Load().Cleaner.Interval)
                End Sub)
    End Sub

    <Fact>
    Public Sub M0_GlobalModuleActsOnTheMainWindow()
        Gui.Run(Sub(shown)
                    Dim main = Gui.MainWindow()
                    main.Show()
                    Dim buttons = Gui.Find(Of Panel)(main, "pnlMenu").Controls.OfType(Of Button)().ToList()
                    GlobalModule.DisableAllButtons()
                    Assert.Equal({"btnSettings"}, buttons.Where(Function(b) b.Enabled).Select(Function(b) b.Name))
                    GlobalModule.EnableAllButtons()
                    Assert.Equal(7, buttons.Where(Function(b) b.Enabled).Count())
                    Gui.Find(Of Button)(main, "btnInterface").PerformClick()
                    Dim panel = Gui.Find(Of Panel)(main, "pnlPage")
                    Dim before = panel.Controls(0)
                    GlobalModule.RefreshMainForm()
                    Dim after = Assert.Single(panel.Controls.Cast(Of Control)())
                    Assert.IsType(Of frmInterface)(after)
                    Assert.NotSame(before, after)
                    Assert.True(before.IsDisposed)
                End Sub)
    End Sub

    ''' <summary>
    ''' M5 and M10: the hosts page cannot open on this build (its path is a hidden string). The click
    ''' comes through the message queue as a user's does; the error is sent to the report URL and
    ''' the window goes on with the other pages.
    ''' </summary>
    <Fact>
    Public Sub M5_M10_HostsPageErrorIsReportedAndTheWindowGoesOn()
        Using server As New LoopbackServer(Function(path) "OK")
            Gui.Run(Sub(shown)
                        Dim main = Gui.MainWindow()
                        main.Show()
                        Dim panel = Gui.Find(Of Panel)(main, "pnlPage")
                        Gui.WithProgramHandlers(Sub()
                                                    Gui.Click(Gui.Find(Of Button)(main, "btnHosts"))
                                                    Assert.True(Gui.Pump(Function() server.Requests.Count > 0, 10))
                                                End Sub)
                        Dim report = Uri.UnescapeDataString(server.Requests.Single().Replace("+", " "))
                        Assert.StartsWith("report version=", report)
                        Assert.Contains("frmMain", report)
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
