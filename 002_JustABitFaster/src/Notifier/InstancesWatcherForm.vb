' A hidden, single-instance tray application that turns messages from an InstancesWatcher for
' "JinxBot" into Toast pop-ups. Each message is a JSON string. It is deserialized into a
' JsonMessage, shown as a toast with localized text, and then recorded so the tray icon or its
' menu item can show the latest one again. A background watchdog checks every five seconds whether
' the watcher still has processes. If it has none, the watchdog throws the watcher away and builds
' a new one. _processes is therefore replaced over time, while _receivedMessages keeps growing
' across every watcher that has existed.
Imports System.ComponentModel
Imports System.Globalization
Imports System.Threading
Imports Newtonsoft.Json
Imports JustABitFaster.Notifications

Namespace Notifier
Public Class InstancesWatcherForm
    Private _processes As InstancesWatcher
    ''' <summary>
    ''' Only the keys are read in this code; they decide which two-letter language codes Lang may
    ''' take.
    ''' </summary>
    Public Languages As New Dictionary(Of String, String)
    Public Lang As String

    ''' <summary>
    ''' Raw JSON strings in arrival order, never trimmed; only the last entry is ever read back.
    ''' </summary>
    Private _receivedMessages As List(Of String) = New List(Of String)
    Private _watchdogTask As Task
    Private _startTask As Task
    Private _instanceMutex As Mutex

    Public Sub New()
        InitializeComponent()
        Languages.Add("en", "English")
        Languages.Add("uk", "Українська")

        ' For example, a current culture of uk-UA gives "uk", which is a key, so Lang becomes
        ' "uk"; de-DE gives "de", which is not a key, so Lang falls back to "en".
        If Languages.Keys.Contains(CultureInfo.CurrentCulture.TwoLetterISOLanguageName.ToLower()) Then
            Lang = CultureInfo.CurrentCulture.TwoLetterISOLanguageName.ToLower()
        Else
            Lang = "en"
        End If

        ' Setting both the current thread and the defaults makes threads started later format text
        ' and look up resources in the same language.
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo(Lang)
        Threading.Thread.CurrentThread.CurrentUICulture = New Globalization.CultureInfo(Lang)

        Globalization.CultureInfo.DefaultThreadCurrentCulture = New CultureInfo(Lang)
        Globalization.CultureInfo.DefaultThreadCurrentUICulture = New CultureInfo(Lang)
    End Sub

    Private Sub InstancesWatcherForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim createdNew As Boolean = False
        ' The mutex is created already owned and named after the product; if another process
        ' created it first, createdNew is False and this process kills itself. Keeping it in a
        ' field keeps it referenced for the form's lifetime.
        _instanceMutex = New Mutex(True, Application.ProductName, createdNew)
        If Not createdNew Then
            Process.GetCurrentProcess().Kill()
            Process.GetCurrentProcess().WaitForExit()
        End If

        Me.Hide()

        ' Created but not started here; StartupAndSetupWatchers starts it on the first call.
        ' Exceptions are swallowed so the loop keeps polling, and a rebuild runs each time
        ' HaveProcesses is false.
        _watchdogTask = New Task(Sub()
                                     While True
                                         Thread.Sleep(5000)
                                         Try
                                             If _processes.HaveProcesses Then Continue While

                                             _processes.Stop()
                                             _processes.Dispose()
                                             GC.Collect()
                                             StartupAndSetupWatchers()
                                         Catch ex As Exception
                                         End Try
                                     End While
                                 End Sub)

        ' Both tasks must be assigned before StartupAndSetupWatchers runs, because it reads
        ' _startTask.Status.
        _startTask = New Task(Sub()
                                  Try
                                      _processes.Start("JinxBot")
                                      _processes.StartStatusCheck()
                                  Catch ex As Exception
                                  End Try
                              End Sub)

        StartupAndSetupWatchers()
    End Sub

    Private Sub StartupAndSetupWatchers()
        _processes = New InstancesWatcher("JinxBot")
        ' Plain status text and blank messages are ignored; invalid JSON throws inside the Try, so
        ' that message is neither shown nor recorded.
        _processes.OnMessage(New EventHandler(Of MessageEventArgs)(Sub(x, y)
                                                                   Try
                                                                       If y.Message = "JinxBot is running." Then Return
                                                                       If y.Message.Trim.Length = 0 Then Return

                                                                       Dim message As JsonMessage = JsonConvert.DeserializeObject(Of JsonMessage)(y.Message)
                                                                       ShowToast(message)
                                                                       ' This runs only after ShowToast returns, because
                                                                       ' ShowToast waits on ShowDialog until the toast
                                                                       ' closes.
                                                                       _receivedMessages.Add(y.Message)

                                                                       UpdateNotifierStatusInTray()
                                                                   Catch ex As Exception
                                                                   End Try
                                                               End Sub))

        ' A Task starts only once, so a replacement (called from the watchdog) is started here.
        If _startTask.Status <> TaskStatus.Created Then _processes.Start("JinxBot") : _processes.StartStatusCheck() : Return
        ' Reached only on the first call, while _startTask is still Created; later calls from the
        ' watchdog start the new watcher directly instead.
        _startTask.Start()
        _watchdogTask.Start()
    End Sub

    Private Sub UpdateNotifierStatusInTray()
    End Sub


    Private Sub InstancesWatcherForm_Closing(sender As Object, e As CancelEventArgs) Handles MyBase.Closing
        ' Lets shutdown carry on even if _processes is Nothing or Stop throws.
        On Error Resume Next

        Me.NotifyIcon1.Visible = False
        _processes.Stop()
        _processes.Dispose()
    End Sub

    Private Sub ShowToast(message As JsonMessage)
        Dim toast As New JustABitFaster.Notifications.Toast()

        ' An unmatched command keeps the Toast defaults: title "Title" and no auto-dismiss.
        ' "HighCPU" closes itself after 30 seconds, and the other command stays open and shows the
        ' run button.
        Select Case message.Command
            Case "HighCPU"
                toast.TitleText = My.Resources.ResourceManager.GetString("JustABitFaster_HighCPUMessageTitle", New Globalization.CultureInfo(Lang))
                toast.DismissTimeoutSeconds = 30
                toast.AlertIcon = FontAwesome.Sharp.IconChar.Exclamation
                toast.AlertIconColor = Color.FromArgb(255, 128, 0)
                toast.Height = 251
            Case "ShowInstancesWachterForm"
                toast.TitleText = My.Resources.ResourceManager.GetString("ShowInstancesWachterForm", New Globalization.CultureInfo(Lang))
                toast.AlertIcon = FontAwesome.Sharp.IconChar.Exclamation
                toast.AlertIconColor = Color.FromArgb(192, 0, 0)
                toast.DismissTimeoutSeconds = -1
                toast.ShowRunButton = True
                toast.Height = 304
        End Select

        ' Message is a resource key, not display text; the parameters fill its placeholders, e.g.
        ' a resource text "{0} is slow" with Parameters ["X"] gives "X is slow".
        If message.Parameters IsNot Nothing AndAlso message.Parameters.Count > 0 Then
            toast.BodyText = String.Format(My.Resources.ResourceManager.GetString(message.Message, New Globalization.CultureInfo(Lang)),
                                           message.Parameters.ToArray())
        Else
            toast.BodyText = My.Resources.ResourceManager.GetString(message.Message,
                                               New Globalization.CultureInfo(Lang))
        End If
        ' BeginInvoke runs this on the form's UI thread, which makes the replay menu item and the
        ' tray icon usable.
        Me.BeginInvoke(New MethodInvoker(Sub()
                                             Me.ToolStripMenuItem1.Enabled = True
                                             Me.NotifyIcon1.Visible = True
                                         End Sub))

        ' Blocks the caller until the toast closes, then frees it.
        toast.ShowDialog()
        toast.Dispose()
    End Sub

    Private Sub ToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem1.Click
        If _receivedMessages.Count > 0 Then
            Dim guiMessage As JsonMessage = JsonConvert.DeserializeObject(Of JsonMessage)(_receivedMessages(_receivedMessages.Count - 1))
            ShowToast(guiMessage)
        End If
    End Sub

    Private Sub ToolStripMenuItem2_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem2.Click
        Process.Start(AppContext.BaseDirectory & "JustABitFaster.exe")
    End Sub

    Private Sub NotifyIcon1_MouseDown(sender As Object, e As MouseEventArgs) Handles NotifyIcon1.MouseDown

        ' Only left clicks count, and only after a toast has made the icon visible.
        If e.Button <> MouseButtons.Left Then Return

        If Not Me.NotifyIcon1.Visible Then Return
        If _receivedMessages.Count > 0 Then
            Dim guiMessage As JsonMessage = JsonConvert.DeserializeObject(Of JsonMessage)(_receivedMessages(_receivedMessages.Count - 1))
            ShowToast(guiMessage)
        End If
    End Sub
End Class
End Namespace
