Imports System.IO
Imports System.IO.Pipes
Imports JustABitFaster.Service

Namespace JustABitFaster.Tests
''' <summary>The service as the tests run it: started once per run, as its Sub Main does, and its log.</summary>
Friend Module Host
    Public ReadOnly Log As String = AppConfiguration.DataFolder & "service.log"
    Private ReadOnly Started As New Lazy(Of Boolean)(AddressOf StartOnce)

    Public Sub Start()
        Dim done = Started.Value
    End Sub

    ''' <summary>Monitoring on as a licensed copy sets it (on a settings object of its own): the SMART check,
    ''' which logs its runs in debug mode and whose first run is waited for, and the cleaner every 60 minutes.</summary>
    Private Function StartOnce() As Boolean
        Settings.Current = New Settings
        Settings.Current.Monitoring.DriveHealth = True
        Settings.Current.Monitoring.Cleaner = True
        SmartMonitor.Core.DebugMode = True
        Call New WorkerHost().Start()
        For i = 1 To 100
            If File.ReadAllText(Log).Contains("SMART check started.") Then Exit For
            Threading.Thread.Sleep(100)
        Next
        ' Once it has run the check, Quartz's scheduler is stopped: under Mono its thread can hold the run's exit.
        Quartz.Impl.StdSchedulerFactory.GetDefaultScheduler().Result.Shutdown().Wait()
        Return True
    End Function
End Module

''' <summary>A client of the service's pipe ("JinxBot"), made the one the service writes to: the service takes
''' a new client only once a write to the last one fails, so "hello" is sent until this one hears it.</summary>
Friend Class ServicePipe
    Implements IDisposable
    Private ReadOnly Reader As StreamReader

    Public Sub New()
        Dim client As New NamedPipeClientStream(".", "JinxBot", PipeDirection.In)
        client.Connect(5000)
        Reader = New StreamReader(client)
        Dim heard = Reader.ReadLineAsync()
        For i = 1 To 100
            SmartMonitor.Core.Pipe.Send("hello")
            If heard.Wait(100) Then Return
        Next
        Throw New TimeoutException("The service's pipe sent nothing.")
    End Sub

    ''' <summary>The lines the service sent, up to a marker sent now (the extra "hello"s left out).</summary>
    Public Function Lines() As List(Of String)
        SmartMonitor.Core.Pipe.Send("end")
        Dim result As New List(Of String)
        Do
            Dim line = Reader.ReadLineAsync()
            If Not line.Wait(5000) Then Throw New TimeoutException("No marker from the service's pipe.")
            If line.Result = "end" Then Return result
            If line.Result <> "hello" Then result.Add(line.Result)
        Loop
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        Reader.Dispose()
    End Sub
End Class

''' <summary>The tests' mail server: smtp.py (python3-aiosmtpd) on a free loopback port, login user/secret.</summary>
Friend Class LocalSmtp
    Implements IDisposable
    Private ReadOnly Port As Integer
    Private ReadOnly Server As Process
    Private ReadOnly Subjects As New Concurrent.BlockingCollection(Of String)

    Public Sub New()
        Dim probe As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        probe.Start()
        Port = CType(probe.LocalEndpoint, Net.IPEndPoint).Port
        probe.Stop()
        Dim script = Path.Combine(Path.GetDirectoryName(GetType(LocalSmtp).Assembly.Location), "..", "tests", "JustABitFaster.Tests", "smtp.py")
        Server = Process.Start(New ProcessStartInfo("/usr/bin/python3", $"""{script}"" {Port}") With {
            .UseShellExecute = False, .RedirectStandardInput = True, .RedirectStandardOutput = True})
        Task.Run(Sub()
                     Dim line = Server.StandardOutput.ReadLine()
                     While line IsNot Nothing
                         Subjects.Add(line)
                         line = Server.StandardOutput.ReadLine()
                     End While
                 End Sub)
        If Take() <> "ready" Then Throw New InvalidOperationException("The mail server did not start.")
    End Sub

    ''' <summary>Sets the mail settings to this server, with the password given.</summary>
    Public Sub Fill(mail As Settings.DriveHealthSection, password As String)
        mail.EmailServer = "localhost"
        mail.EmailPort = CStr(Port)
        mail.EmailUsername = "user"
        mail.EmailPassword = password
        mail.EmailSender = "alerts@example.com"
        mail.EmailRecipient = "admin@example.com, backup@example.com"
    End Sub

    ''' <summary>The subject of the next message received (Nothing after 10 s).</summary>
    Public Function Take() As String
        Dim subject As String = Nothing
        Subjects.TryTake(subject, 10000)
        Return subject
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        Server.StandardInput.Close()
        If Not Server.WaitForExit(5000) Then Server.Kill()
    End Sub
End Class
End Namespace
