' Stand-in for the maker's licence server, which cannot be had. Written from its callers
' (Activation in 001, SendReport in 003): it refuses every licence request, in the form Activation
' reads, and records the error reports posted to /report. Nothing here makes a key valid.
' Usage: LicenseServer [port] [report log file]   (port 5080; log also from env REPORT_LOG)
Imports System.IO
Imports System.Net
Imports System.Text

Module Program
    Sub Main(args As String())
        Dim port As String = If(args.Length > 0, args(0), "5080")
        Dim log As String = If(args.Length > 1, args(1), Environment.GetEnvironmentVariable("REPORT_LOG"))
        Dim listener As New HttpListener()
        listener.Prefixes.Add("http://localhost:" & port & "/")
        listener.Start()
        Console.WriteLine("Licence server stand-in listening on http://localhost:" & port & "/")
        Do
            Dim context As HttpListenerContext = listener.GetContext()
            Dim body As String = New StreamReader(context.Request.InputStream).ReadToEnd()
            Dim request As String = context.Request.Url.AbsolutePath.Trim("/"c).ToLowerInvariant()
            Dim answer As String
            If request = "report" Then
                Console.WriteLine("report: " & body)
                If Not String.IsNullOrEmpty(log) Then File.AppendAllText(log, body & Environment.NewLine)
                answer = "OK"
            Else
                Console.WriteLine(request & ": refused")
                answer = Refusal(request)
            End If
            Dim bytes As Byte() = Encoding.UTF8.GetBytes(answer)
            context.Response.ContentLength64 = bytes.Length
            context.Response.OutputStream.Write(bytes, 0, bytes.Length)
            context.Response.Close()
        Loop
    End Sub

    ''' <summary>
    ''' "request:ERROR:message" (Activate, Deactivate and the details read the second part as the
    ''' state and the third as the message); the online check reads "state:message" and then the
    ''' version lines; the trial check reads "state:..." , a text and a date.
    ''' </summary>
    Function Refusal(request As String) As String
        Const Message As String = "This licence key is not valid."
        Select Case request
            Case "check"
                Return "ERROR:" & Message & vbLf & vbLf & "0.0.0" & vbLf & "False" & vbLf & vbLf
            Case "trial"
                Return "EXPIRED:" & Message & vbLf & "The trial period has ended." & vbLf & "2000-01-01"
            Case Else
                Return request & ":ERROR:" & Message
        End Select
    End Function
End Module
