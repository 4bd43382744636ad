' Holds shared application objects, a busy flag, and helpers: appending to and trimming one log
' file under AppConfig.DataPath, a three-part version string, and a report POST whose outcome is
' ignored. WriteLog and TrimLog build the same path from DataPath and LogFileName, so TrimLog caps
' the file that WriteLog grows.
Namespace JustABitFaster.Service
Public Module Globals
    ''' <summary>
    ''' Not created here; it stays Nothing until assigned.
    ''' </summary>
    Public Worker As WorkerHost
    ''' <summary>
    ''' Created at module initialization; WriteLog and TrimLog read its DataPath.
    ''' </summary>
    Public AppConfig As AppConfiguration = New AppConfiguration()
    Public Updater As UpdateChecker = New UpdateChecker()
    Public NewVersionMessage As String = My.Resources.NewVersionAviable
    Public Mailer As MailHelper = New MailHelper()
    Public IsBusy As Boolean = False

    ''' <summary>
    ''' Appends one line made of the current date and time, the Tab resource, the text and CRLF;
    ''' AppendAllText creates the file if it is missing.
    ''' </summary>
    Public Sub WriteLog(pStr As String) 'write LOG
        IO.File.AppendAllText(AppConfig.DataPath + My.Resources.LogFileName, Date.Now & My.Resources.Tab + pStr & vbCrLf)
    End Sub

    ''' <summary>
    ''' Keeps only the newest 500 lines. Example: a 620-line file drops its first 120.
    ''' </summary>
    Public Sub TrimLog()
        Dim l_logfile As String = AppConfig.DataPath + My.Resources.LogFileName
        If IO.File.Exists(l_logfile) Then
            Dim l_lineCount = IO.File.ReadAllLines(l_logfile).Length
            If l_lineCount > 500 Then
                Dim l_linesToRemove As Integer = l_lineCount - 500
                ' Reads the file a second time to get the lines themselves.
                Dim l_linesToKeep As New List(Of String)(IO.File.ReadAllLines(l_logfile))
                l_linesToKeep.RemoveRange(0, l_linesToRemove)
                IO.File.WriteAllLines(l_logfile, l_linesToKeep.ToArray())
            End If
        End If
    End Sub

    Public Function GetVersion() As Object
        Dim l_v As String() = My.Application.Info.Version.ToString().Split(".")
        Return l_v(0) & My.Resources.Dot & l_v(1) & My.Resources.Dot & l_v(2)
    End Function

    ''' <summary>
    ''' POSTs a form body built from resource prefixes, the version, the URL-encoded subject and
    ''' context, and the OS version with its bitness; any failure is absorbed and True is always
    ''' returned.
    ''' </summary>
    Public Function SendReport(pSubject As String, pContext As String) As Object
        Try
            Dim l_request As System.Net.HttpWebRequest
            Dim l_apiFormat As String

            l_request = DirectCast(System.Net.WebRequest.Create(My.Resources.ApiUrl), System.Net.HttpWebRequest)
            l_apiFormat = My.Resources.SendeApiKey & GetVersion() & My.Resources.Token & System.Web.HttpUtility.UrlEncode(pSubject + vbCrLf + pContext) & My.Resources.Os & System.Web.HttpUtility.UrlEncode(System.Environment.OSVersion.VersionString + My.Resources.OsBit + (If(System.Environment.Is64BitOperatingSystem, My.Resources._64Bit, My.Resources._32Bit)))
            Dim byteArray As Byte() = System.Text.Encoding.UTF8.GetBytes(l_apiFormat)
            ' 1000 ms caps how long the request may block on the server.
            l_request.Timeout = 1000
            l_request.UserAgent = My.Resources.UserAgent
            l_request.Method = My.Resources.HttpPostRequest
            l_request.ContentType = My.Resources.ContentType
            ' Uses the length of the UTF-8 bytes, not the string's character count.
            l_request.ContentLength = byteArray.Length
            Dim dataStream As IO.Stream = l_request.GetRequestStream()
            dataStream.Write(byteArray, 0, byteArray.Length)
            dataStream.Close()
            Dim response As System.Net.HttpWebResponse = DirectCast(l_request.GetResponse(), System.Net.HttpWebResponse)
            Dim responseStream As IO.Stream = response.GetResponseStream()
            Dim reader As New IO.StreamReader(responseStream)
            ' The reply is read but never used.
            Dim responseFromServer As String = reader.ReadToEnd()
            response.Close()
        Catch
        End Try
        Return True
    End Function
End Module
End Namespace
