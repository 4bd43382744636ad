Imports JustABitFaster.Notifications
Imports Notifier
Imports Xunit

Namespace JustABitFaster.Tests
''' <summary>The notifier (002): the tray form listening to the service's pipe, its toasts and its
''' menu.</summary>
Public Class NotifierTests
    Implements IDisposable
    Private Const Alert As String = "{""Command"":""ShowInstancesWachterForm"",""Message"":""DriveTemperatureAlert"",""Parameters"":[""Disk X"",""71""]}"
    Private Const Shown As String = "Drive alert|Drive Disk X is running hot: 71 °C.|True"
    Private Tray As InstancesWatcherForm
    Private TrayThread As Threading.Thread
    ''' <summary>The service's writer to a client gone before the tray's watcher came.</summary>
    Private Stale As Object

    ''' <summary>A message from the service becomes a toast titled by its command, with the resource text
    ''' it names filled in; lines that are not a message show none.</summary>
    <Fact> Public Sub ServiceMessageShowsAToast()
        StartTray()
        Send("not json", "JinxBot is running.", Alert)
        Assert.Equal(Shown, NextToast())
    End Sub

    ''' <summary>When the service's end of the pipe goes, the watchdog starts a new watcher that hears it.</summary>
    <Fact> Public Sub WatcherComesBackAfterTheServiceGoes()
        StartTray()
        Send()
        Stale = Member(SmartMonitor.Core.Pipe, "_writer")
        CType(Stale, IO.StreamWriter).Dispose()
        Send(Alert)
        Assert.Equal(Shown, NextToast())
    End Sub

    ''' <summary>The tray menu's first item shows the last message again.</summary>
    <Fact> Public Sub TrayMenuShowsTheLastMessageAgain()
        StartTray()
        Send(Alert)
        Assert.Equal(Shown, NextToast())
        Tray.BeginInvoke(Sub() CType(Member(Tray, "ToolStripMenuItem1"), ToolStripMenuItem).PerformClick())
        Assert.Equal(Shown, NextToast())
    End Sub

    ''' <summary>A toast given a timeout closes itself after it. Mono's WindowsFormsSynchronizationContext
    ''' posts to the thread that made it first (the notifier's main thread), so the toast's thread is made that one.</summary>
    <Fact> Public Sub ToastClosesItselfAfterItsTimeout()
        Dim post = GetType(WindowsFormsSynchronizationContext).GetField("invoke_control", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static)
        Dim kept = post.GetValue(Nothing)
        Dim clock = Stopwatch.StartNew()
        Dim showing As New Threading.Thread(Sub()
                                              Dim here As New Control()
                                              here.CreateControl()
                                              post.SetValue(Nothing, here)
                                              Using toast As New Toast With {.DismissTimeoutSeconds = 1}
                                                  toast.ShowDialog()
                                              End Using
                                          End Sub) With {.IsBackground = True}
        showing.Start()
        Dim closed = showing.Join(10000)
        post.SetValue(Nothing, kept)
        Assert.True(closed)
        Assert.InRange(clock.ElapsedMilliseconds, 1000, 10000)
    End Sub

    ''' <summary>Starts the tray form on a thread of its own, as the notifier's start does: its Load starts the
    ''' watcher. Once closed, its watchdog is left a watcher that never ends and its single-instance mutex is freed.</summary>
    Private Sub StartTray()
        Host.Start()
        Stale = Member(SmartMonitor.Core.Pipe, "_writer")
        Dim loaded As New Threading.ManualResetEventSlim()
        TrayThread = New Threading.Thread(Sub()
                                              Tray = New InstancesWatcherForm()
                                              AddHandler Tray.Load, Sub() loaded.Set()
                                              Application.Run(Tray)
                                              Tray.GetType().GetField("_processes", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).SetValue(Tray, New InstancesWatcher(""))
                                              Dim only = CType(Member(Tray, "_instanceMutex"), Threading.Mutex)
                                              only.ReleaseMutex()
                                              only.Dispose()
                                          End Sub) With {.IsBackground = True}
        TrayThread.Start()
        Assert.True(loaded.Wait(10000))
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        If Tray Is Nothing Then Return
        Tray.Invoke(Sub() Tray.Close())
        TrayThread.Join(10000)
    End Sub

    ''' <summary>Sends the lines once the service writes to the tray's watcher; until then blank lines, which the
    ''' notifier skips, make the service drop the stale client.</summary>
    Private Sub Send(ParamArray lines() As String)
        For i = 1 To 300
            Dim writer = Member(SmartMonitor.Core.Pipe, "_writer")
            If writer IsNot Nothing AndAlso writer IsNot Stale Then Exit For
            SmartMonitor.Core.Pipe.Send("")
            Threading.Thread.Sleep(50)
        Next
        For Each line In lines
            SmartMonitor.Core.Pipe.Send(line)
        Next
    End Sub

    ''' <summary>Title, body and run button of the next toast (waited for up to 10 s), closed with its close button.</summary>
    Private Shared Function NextToast() As String
        For i = 1 To 200
            Dim toast = Application.OpenForms.OfType(Of Toast)().FirstOrDefault(Function(t) Not t.IsDisposed)
            If toast IsNot Nothing AndAlso toast.IsHandleCreated Then
                Dim text = CStr(toast.Invoke(Function()
                                                 Dim s = String.Join("|", toast.Controls.Find("lblTitle", True)(0).Text, toast.Controls.Find("lblMessage", True)(0).Text, toast.Controls.Find("btnRun", True)(0).Visible)
                                                 CType(toast.Controls.Find("btnFormClose", True)(0), Button).PerformClick()
                                                 Return s
                                             End Function))
                Threading.SpinWait.SpinUntil(Function() toast.IsDisposed, 5000)
                Return text
            End If
            Threading.Thread.Sleep(50)
        Next
        Return "no toast"
    End Function

    ''' <summary>A non-public field or property of a product object, read where its code keeps it to itself.</summary>
    Private Shared Function Member(o As Object, name As String) As Object
        Const flags = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance
        Dim field = o.GetType().GetField(name, flags)
        Return If(field IsNot Nothing, field.GetValue(o), o.GetType().GetProperty(name, flags).GetValue(o))
    End Function
End Class
End Namespace
