' Runs as a scheduled Quartz job that reads a SMART report from a native library, checks each
' drive against temperature limits and attribute rules, and raises alerts. GetSmart returns the
' raw report string, which SmartReport parses into Drives. Execute then walks every drive, and
' each alert is logged, serialized as a JsonMessage onto Core.Pipe, and optionally mailed through
' SendEmail. IsZero and ParseValue read attribute raw values using pad characters from Texts,
' while Core.Settings.Current flags decide which checks run and whether email goes out.
Imports System.Net.Security
Imports System.Runtime.InteropServices
Imports System.Security.Cryptography.X509Certificates
Imports JustABitFaster.Service
Imports MailKit.Net.Smtp
Imports MimeKit
Imports Newtonsoft.Json
Imports Quartz

Namespace SmartMonitor
Public Class SmartCheckJob : Implements IJob
    ''' <summary>
    ''' The native export returns a BSTR, marshalled to a managed String; any failure during loading
    ''' or the call surfaces inside Execute's Try block.
    ''' </summary>
    <DllImport("SMARTReader.dll", EntryPoint:="GetSmart")>
    Public Shared Function GetSmart() As <MarshalAs(UnmanagedType.BStr)> String
    End Function
    ''' <summary>
    ''' Assigned only after a successful read, so a failed read leaves whatever report a previous
    ''' run of this instance set.
    ''' </summary>
    Public Report As SmartReport
    Public Function Execute(context As IJobExecutionContext) As Task Implements IJob.Execute
        If Core.DebugMode Then
            Core.Log(Texts.JobStarted())
        End If
        ' A read or parse failure is logged and ends the run with a completed task, so no drive is
        ' checked that time.
        Try
            Report = New SmartReport(GetSmart())
        Catch ex As Exception
            Core.Log(Texts.SmartReadFailed())
            Core.Log(ex.Message)
            Return Task.CompletedTask
        End Try
        For Each entry In Report.Drives
            ' Chosen per drive by drive type; the same value goes into the email body so the
            ' message shows the limit that was crossed.
            Dim limit As Integer
            If Core.Settings.Current.Monitoring.DriveTemperature Then
                If entry.Value.IsSsd Then
                    limit = Core.Settings.Current.DriveHealth.SSDTemperatureAlert
                Else
                    limit = Core.Settings.Current.DriveHealth.HDDTemperatureAlert
                End If
                ' Strictly greater: with a limit of 50, a reading of 50 raises nothing and 51
                ' raises an alert. The check repeats every run, so a drive that stays hot alerts
                ' each time.
                If entry.Value.Temperature > limit Then
                    Core.Log(Texts.TemperatureWarningStart() + entry.Value.Model + Texts.SerialSeparator() + entry.Value.Serial + Texts.TemperatureSeparator() + CStr(entry.Value.Temperature) + Texts.TemperatureWarningEnd())
                    Dim tempMessage As New JsonMessage With {
                .Command = Texts.DriveAlertCommand(),
                .Message = Texts.TemperatureAlertMessage(),
                .Parameters = New String() {entry.Value.Model, CStr(entry.Value.Temperature)}
                        }
                    Core.Pipe.Send(JsonConvert.SerializeObject(tempMessage))
                    If Core.Settings.Current.DriveHealth.TemperatureAlertEmail Then
                        Dim subject As String
                        Dim body As String
                        ' Templates come from resources in the configured culture; the subject
                        ' takes model and machine name, the body takes model, serial, temperature
                        ' and limit as placeholders 0 to 3.
                        subject = String.Format(Global.My.Resources.Resources.ResourceManager.GetString(Texts.TemperatureSubjectKey(), New Globalization.CultureInfo(Core.Settings.Current.SelectedCulture)), entry.Value.Model, Environment.MachineName)
                        body = String.Format(Global.My.Resources.Resources.ResourceManager.GetString(Texts.TemperatureBodyKey(), New Globalization.CultureInfo(Core.Settings.Current.SelectedCulture)), entry.Value.Model, entry.Value.Serial, entry.Value.Temperature, limit)
                        SendEmail(subject, body)
                    End If
                End If
            End If
            If Core.Settings.Current.Monitoring.DriveHealth Then
                ' Reset for every drive so one drive's result never carries into the next; any
                ' matching rule sets it and nothing clears it within the same drive.
                Dim unhealthy As Boolean = False
                For Each attribute In entry.Value.Attributes
                    ' NVMe drives get numeric thresholds on ids 3 and 5 and a nonzero test on id
                    ' 1; other drives are flagged by any nonzero raw value on ids 5, 187 or 196.
                    If entry.Value.IsNvme Then
                        If attribute.Id = 1 Then
                            If Not IsZero(attribute.RawValue) Then
                                unhealthy = True
                            End If
                        End If
                        If attribute.Id = 3 Then
                            ' ParseValue returns -1 when the raw value cannot be parsed, which
                            ' falls below 60 and flags the drive, while for id 5 the same -1 stays
                            ' under 80 and does not.
                            If ParseValue(attribute.RawValue) < 60 Then
                                unhealthy = True
                            End If
                        End If
                        If attribute.Id = 5 Then
                            If ParseValue(attribute.RawValue) > 80 Then
                                unhealthy = True
                            End If
                        End If
                    Else
                        If attribute.Id = 5 Then
                            If Not IsZero(attribute.RawValue) Then
                                unhealthy = True
                            End If
                        End If
                        If attribute.Id = 187 Then
                            If Not IsZero(attribute.RawValue) Then
                                unhealthy = True
                            End If
                        End If
                        If attribute.Id = 196 Then
                            If Not IsZero(attribute.RawValue) Then
                                unhealthy = True
                            End If
                        End If
                    End If
                Next
                ' Either the report's own failing flag or a rule hit triggers one alert per drive,
                ' separate from any temperature alert, so a hot and unhealthy drive can send two
                ' emails.
                If entry.Value.Failing Or unhealthy Then
                    Core.Log(Texts.HealthWarningStart() + entry.Value.Model + Texts.SerialSeparator() + entry.Value.Serial + Texts.HealthWarningEnd())
                    Dim healthMessage As New JsonMessage With {
                .Command = Texts.DriveAlertCommand(),
                .Message = Texts.HealthAlertMessage(),
                .Parameters = New String() {entry.Value.Model, entry.Value.Serial}
                        }
                    Core.Pipe.Send(JsonConvert.SerializeObject(healthMessage))
                    If Core.Settings.Current.DriveHealth.HealthAlertEmail Then
                        Dim subject As String
                        Dim body As String
                        subject = String.Format(Global.My.Resources.Resources.ResourceManager.GetString(Texts.HealthSubjectKey(), New Globalization.CultureInfo(Core.Settings.Current.SelectedCulture)), entry.Value.Model, Environment.MachineName)
                        body = String.Format(Global.My.Resources.Resources.ResourceManager.GetString(Texts.HealthBodyKey(), New Globalization.CultureInfo(Core.Settings.Current.SelectedCulture)), entry.Value.Model, entry.Value.Serial)
                        SendEmail(subject, body)
                    End If
                End If
            End If
        Next
        Return Task.CompletedTask
    End Function
    ''' <summary>
    ''' True when every character equals the pad character; an empty string has no characters to
    ''' test and so counts as zero.
    ''' </summary>
    Private Shared Function IsZero(value As String) As Boolean
        For index As Integer = 0 To value.Length - 1
            If CStr(value(index)) <> Texts.PadChar() Then
                Return False
            End If
        Next
        Return True
    End Function
    ''' <summary>
    ''' Swaps pad characters for the replacement and prepends the prefix before converting; any
    ''' conversion error yields -1 rather than propagating.
    ''' </summary>
    Private Shared Function ParseValue(value As String) As Integer
        Try
            Dim cleaned As String = value.Replace(Texts.PadChar(), Texts.PadReplacement())
            Return CInt(Texts.NumberPrefix() + cleaned)
        Catch ex As Exception
            Return -1
        End Try
    End Function
    Private Sub SendEmail(subject As String, body As String)
        Dim recipients As New List(Of String)
        ' All six settings must be non-empty; otherwise nothing is sent and only a log line is
        ' written.
        If Core.Settings.Current.DriveHealth.EmailServer.Length = 0 Or Core.Settings.Current.DriveHealth.EmailPassword.Length = 0 Or Core.Settings.Current.DriveHealth.EmailPort.Length = 0 Or Core.Settings.Current.DriveHealth.EmailUsername.Length = 0 Or Core.Settings.Current.DriveHealth.EmailSender.Length = 0 Or Core.Settings.Current.DriveHealth.EmailRecipient.Length = 0 Then
            Core.Log(Texts.EmailNotConfigured())
        Else
            ' The recipient setting is comma-separated; entries are trimmed when added to the
            ' message, and each is used as both display name and address.
            For Each item In Core.Settings.Current.DriveHealth.EmailRecipient.Split(","c).ToList()
                recipients.Add(item)
            Next
            Try
                Dim message As MimeMessage = New MimeMessage
                message.From.Add(New MailboxAddress(Core.Settings.Current.DriveHealth.EmailSender, Core.Settings.Current.DriveHealth.EmailSender))
                For Each item In recipients
                    message.To.Add(New MailboxAddress(item.Trim, item.Trim))
                Next
                message.Subject = subject
                Dim builder As New BodyBuilder
                builder.HtmlBody = body
                message.Body = builder.ToMessageBody()
                Using smtp As New SmtpClient
                    ' The server certificate is accepted only when validation reported no policy
                    ' errors.
                    smtp.ServerCertificateValidationCallback = Function(sender As Object, certificate As X509Certificate, chain As X509Chain, errors As SslPolicyErrors) errors = SslPolicyErrors.None
                    ' SecureSocketOptions.Auto lets MailKit choose the TLS mode from the port; a
                    ' non-numeric port setting throws in CInt and lands in the general handler.
                    smtp.Connect(Core.Settings.Current.DriveHealth.EmailServer, CInt(Core.Settings.Current.DriveHealth.EmailPort), MailKit.Security.SecureSocketOptions.Auto)
                    smtp.Authenticate(Core.Settings.Current.DriveHealth.EmailUsername, Core.Settings.Current.DriveHealth.EmailPassword)
                    smtp.Send(message)
                    smtp.Disconnect(True)
                End Using
                Core.Log(Texts.EmailSent())
            Catch ex As MailKit.Security.AuthenticationException
                Core.Log(Texts.EmailAuthFailed())
            Catch ex As MailKit.Security.SslHandshakeException
                Core.Log(Texts.EmailSslFailed())
            Catch ex As Exception
                Core.Log(Texts.EmailErrorPrefix() & ex.Message)
            End Try
        End If
    End Sub
End Class
End Namespace
