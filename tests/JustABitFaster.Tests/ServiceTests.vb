Imports System.IO
Imports JustABitFaster.Service
Imports Xunit

Namespace JustABitFaster.Tests
''' <summary>The service (003): its start, log and pipe, SMART check, cleaner and error report.</summary>
Public Class ServiceTests
    ''' <summary>
    ''' The command name that each pipe message in the alert tests must carry, as the expected JSON
    ''' strings below show.
    ''' </summary>
    Private Const Command As String = "ShowInstancesWachterForm"

    ''' <summary>The start is logged, Quartz runs the SMART check, the cleaner is timed and the pipe serves.</summary>
    <Fact> Public Sub StartLogsSchedulesAndServesThePipe()
        Host.Start()
        Dim log = File.ReadAllText(Host.Log)
        ' The log is read whole, so these startup lines are found whichever test first ran
        ' Host.Start, because its Lazy runs StartOnce once per test run.
        Assert.Contains("Service started, version", log)
        Assert.Contains("SMART check scheduled every 10 minutes", log)
        Assert.Contains("SMART check started.", log)
        Assert.Contains("Cleaner scheduled every 60 minutes", log)
        ' Opening the pipe is the check here: ServicePipe's constructor throws a TimeoutException
        ' unless one of its "hello"s comes back.
        Using pipe As New ServicePipe()
        End Using
    End Sub

    <Fact> Public Sub TrimLogKeepsTheNewest500Lines()
        Host.Start()
        ' The real log is saved first and written back in Finally, so later tests still find the
        ' service's startup lines after this one overwrites the file.
        Dim kept = File.ReadAllText(Host.Log)
        Try
            ' 501 numbered lines go in; keeping the newest 500 drops only "1", so the file must
            ' start at "2", end at "501" and have 500 lines.
            File.WriteAllLines(Host.Log, Enumerable.Range(1, 501).Select(Function(i) CStr(i)))
            Service.Globals.TrimLog()
            Dim lines = File.ReadAllLines(Host.Log)
            Assert.Equal({"2", "501", "500"}, {lines.First(), lines.Last(), CStr(lines.Length)})
        Finally
            File.WriteAllText(Host.Log, kept)
        End Try
    End Sub

    ''' <summary>One alert per firing rule, logged, sent to the notifier and e-mailed; none for the drive
    ''' exactly at its limit.</summary>
    <Fact> Public Sub SmartCheckAlertsLogsSendsAndMails()
        Host.Start()
        ' Both listeners are open before the check runs, and the settings are replaced after
        ' Host.Start, so the check uses these rather than the host's.
        Using smtp As New LocalSmtp(), pipe As New ServicePipe()
            Settings.Current = New Settings
            Settings.Current.Monitoring.DriveTemperature = True
            Settings.Current.Monitoring.DriveHealth = True
            Settings.Current.DriveHealth.TemperatureAlertEmail = True
            Settings.Current.DriveHealth.HealthAlertEmail = True
            smtp.Fill(Settings.Current.DriveHealth, "secret")
            ' Hot HDD at 51 °C gives the temperature alert; Worn NVMe's attribute 1 is non-zero, a
            ' health problem; Fine SSD, at 60 °C with attribute 187 zero, must raise nothing.
            Dim log = RunCheck("[0]", "Model=Hot HDD", "Serial=H1", "Temperature=51", "Ssd=0", "Nvme=0", "Failing=0", "Attribute=5,000000000000",
                               "[1]", "Model=Worn NVMe", "Serial=N1", "Temperature=30", "Ssd=1", "Nvme=1", "Attribute=1,000000000002",
                               "[2]", "Model=Fine SSD", "Serial=S1", "Temperature=60", "Ssd=1", "Nvme=0", "Attribute=187,000000000000")
            ' The log order shows each alert's mail is sent before the next drive's warning is
            ' logged.
            Assert.Equal({"SMART check started.", "Temperature warning: Hot HDD (serial H1) is at 51 °C.", "E-mail sent.",
                          "Health warning: Worn NVMe (serial N1) reports a problem.", "E-mail sent."}, log)
            ' Lines sends its "end" marker only now, so it returns everything written since the
            ' pipe opened; temperature alerts carry the model and degrees, and health alerts the
            ' model and serial.
            Assert.Equal({$"{{""Command"":""{Command}"",""Message"":""DriveTemperatureAlert"",""Parameters"":[""Hot HDD"",""51""]}}",
                          $"{{""Command"":""{Command}"",""Message"":""DriveHealthAlert"",""Parameters"":[""Worn NVMe"",""N1""]}}"}, pipe.Lines())
            ' Each Take waits up to 10 s for the mail server's next subject, and the subjects
            ' arrive in the alerts' order.
            Assert.Equal({"Drive temperature alert: Hot HDD on " & Environment.MachineName,
                          "Drive health alert: Worn NVMe on " & Environment.MachineName}, {smtp.Take(), smtp.Take()})
        End Using
    End Sub

    ''' <summary>The SMART check's health rules: NVMe attributes 1 (not zero), 3 (below 60, or unreadable) and 5 (above 80);
    ''' other drives' 5, 187 and 196 (not zero); the drive's failing flag. Temperatures are not checked when off.</summary>
    <Fact> Public Sub HealthRulesByDriveKind()
        Host.Start()
        Settings.Current = New Settings
        ' Only DriveHealth is on, so [e] at 99 °C gives no alert; its attributes 1, 3 and 197
        ' match no rule for a non-NVMe drive.
        Settings.Current.Monitoring.DriveHealth = True
        ' Values are hex: [g]'s 3B is 59, below 60; [i]'s 51 is 81, above 80; [j]'s 3C and 50 are
        ' 60 and 80, at the limits; [h]'s "zz" is unreadable; [j]'s 187 is not an NVMe rule.
        Dim log = RunCheck("[a]", "Model=bad failing", "Failing=1",
                           "[b]", "Model=bad 5", "Attribute=5,000000000001",
                           "[c]", "Model=bad 187", "Attribute=187,000000000001",
                           "[d]", "Model=bad 196", "Attribute=196,0000000000A0",
                           "[e]", "Model=ok sata", "Temperature=99", "Attribute=1,000000000009", "Attribute=3,000000000000", "Attribute=197,000000000005",
                           "[f]", "Model=bad nvme 1", "Nvme=1", "Attribute=1,000000000001",
                           "[g]", "Model=bad nvme 3", "Nvme=1", "Attribute=3,00000000003B",
                           "[h]", "Model=bad nvme 3 unreadable", "Nvme=1", "Attribute=3,zz",
                           "[i]", "Model=bad nvme 5", "Nvme=1", "Attribute=5,000000000051",
                           "[j]", "Model=ok nvme", "Nvme=1", "Attribute=1,000000000000", "Attribute=3,00000000003C", "Attribute=5,000000000050", "Attribute=187,000000000001")
        ' "Health warning: " is 16 characters, so the model is cut from there up to " (serial";
        ' lines for drives with no Serial must still contain that text, or the length would be
        ' negative.
        Assert.Equal({"bad failing", "bad 5", "bad 187", "bad 196", "bad nvme 1", "bad nvme 3", "bad nvme 3 unreadable", "bad nvme 5"},
                     log.Where(Function(l) l <> "SMART check started.").Select(Function(l) l.Substring(16, l.IndexOf(" (serial") - 16)))
    End Sub

    ''' <summary>The SMART check's error paths: an unreadable report, a refused mail login and mail settings left empty are
    ''' logged, and the check goes on.</summary>
    <Fact> Public Sub ErrorsAreLoggedAndTheCheckGoesOn()
        Host.Start()
        Using smtp As New LocalSmtp()
            Settings.Current = New Settings
            Settings.Current.Monitoring.DriveTemperature = True
            Settings.Current.DriveHealth.TemperatureAlertEmail = True
            ' A report whose only field is one the check does not know is logged as unreadable.
            Assert.Contains("SMART data could not be read.", RunCheck("[0]", "Speed=fast"))
            Dim hot = {"[0]", "Model=Hot", "Temperature=70"}
            ' LocalSmtp accepts only user/secret, so the password "wrong" makes the server refuse
            ' the login.
            smtp.Fill(Settings.Current.DriveHealth, "wrong")
            Assert.Contains("E-mail authentication failed.", RunCheck(hot))
            ' Emptying the server name alone makes the check treat mail as not configured;
            ' RunCheck returns only this run's lines, so each Contains sees one run.
            Settings.Current.DriveHealth.EmailServer = ""
            Assert.Contains("E-mail is not configured, no e-mail sent.", RunCheck(hot))
        End Using
    End Sub

    ''' <summary>Runs the SMART check on the report given (read through the SMARTReader stand-in) and returns
    ''' the texts it logged.</summary>
    Private Shared Function RunCheck(ParamArray report() As String) As String()
        Dim file = Path.GetTempFileName()
        IO.File.WriteAllText(file, String.Join(vbLf, report))
        ' The check reads its drives from the file this variable names.
        Environment.SetEnvironmentVariable("SMART_REPORT_FILE", file)
        Dim before = IO.File.ReadAllLines(Host.Log).Length
        ' The job runs directly with no context and is waited on, apart from Quartz's schedule,
        ' which StartOnce has shut down.
        Call New SmartMonitor.SmartCheckJob().Execute(Nothing).Wait()
        IO.File.Delete(file)
        ' Each log line's text follows its first tab; a line with no tab gives IndexOf -1, so it
        ' is kept whole.
        Return IO.File.ReadAllLines(Host.Log).Skip(before).Select(Function(l) l.Substring(l.IndexOf(vbTab) + 1)).ToArray()
    End Function

    ''' <summary>The cleaner's run empties an additional location chosen in the preferences; a location
    ''' the preferences leave unchecked (the shader cache, here in a folder of the test's own) keeps its files.</summary>
    <Fact> Public Sub CleanerRunEmptiesAnAdditionalLocation()
        Host.Start()
        ' A folder named by a new GUID keeps runs from sharing files.
        Dim folder = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString())).FullName
        File.WriteAllText(Path.Combine(folder, "a.tmp"), "0123456789")
        ' 10 bytes here and 20 in the subfolder make the 30 B the cleaner must report.
        File.WriteAllText(Path.Combine(Directory.CreateDirectory(Path.Combine(folder, "sub")).FullName, "b.tmp"), "01234567890123456789")
        Settings.Current = New Settings
        Settings.Current.Monitoring.Cleaner = True
        Settings.Current.Cleaner.AdditionalLocations.Add(folder)
        ' RunCleaner is called at once with Nothing rather than waiting for its 60-minute
        ' schedule.
        Call New WorkerHost().RunCleaner(Nothing)
        Assert.Empty(Directory.GetFileSystemEntries(folder))
        Assert.EndsWith(vbTab & "Cleaner run: 30 B found", File.ReadAllLines(Host.Log).Last())

        File.WriteAllText(Path.Combine(folder, "a.tmp"), "0123456789")
        Dim shader = Directory.CreateDirectory(folder & "-shader").FullName
        File.WriteAllText(Path.Combine(shader, "c.tmp"), "01234")
        Dim cleaner As New DiskCleaner
        cleaner.LoadLocations()
        ' The private Locations table is reached by reflection, and a row for the shader folder is
        ' added after LoadLocations, so the preferences leave that row unchecked.
        CType(GetType(DiskCleaner).GetField("Locations", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(cleaner), DataTable).Rows.Add("Intel", "Shader cache", shader)
        cleaner.Scan()
        cleaner.Clean()
        ' The additional folder from the fresh settings is emptied again, while the added shader
        ' row keeps its file.
        Assert.Empty(Directory.GetFileSystemEntries(folder))
        Assert.True(File.Exists(Path.Combine(shader, "c.tmp")))
    End Sub

    <Fact> Public Sub FormatSizeUsesStepsOf1024()
        ' 1536 / 1024 gives 1.5 KB; -3221225472 is -3 × 1024³, so negative sizes are scaled too;
        ' 1023 stays in bytes.
        Assert.Equal({"0 B", "1023 B", "1.5 KB", "-3 GB"}, {0L, 1023L, 1536L, -3221225472L}.Select(Function(n) DiskCleaner.FormatSize(n)))
    End Sub

    ''' <summary>An error report is posted to the report address.</summary>
    <Fact> Public Sub SendReportPostsToTheReportAddress()
        Dim server As New Net.HttpListener()
        ' The test passes only if SendReport's address reaches this listener, with the path
        ' /report.
        server.Prefixes.Add("http://localhost:5080/")
        server.Start()
        Try
            Dim served = Task.Run(Function()
                                      Dim texts As New List(Of String)
                                      ' Exactly three requests are served, each closed after its
                                      ' body is read, so the Wait below fails if any report never
                                      ' arrives.
                                      For i = 1 To 3
                                          Dim request = server.GetContext()
                                          texts.Add(request.Request.HttpMethod & " " & request.Request.Url.AbsolutePath & " " & New StreamReader(request.Request.InputStream).ReadToEnd())
                                          request.Response.Close()
                                      Next
                                      Return texts
                                  End Function)
            ' Three in a row: each report gives its connection back.
            For Each subject In {"Crash", "Second", "Third"}
                Service.Globals.SendReport(subject, "Trace")
            Next
            Assert.True(served.Wait(5000))
            Assert.StartsWith("POST /report version=", served.Result(0))
            ' The body is form-encoded: the subject and trace are joined by CR LF, encoded as
            ' %0d%0a.
            Assert.Contains("&report=Crash%0d%0aTrace&os=", served.Result(0))
        Finally
            ' Closing in Finally frees port 5080 even when an assertion fails.
            server.Close()
        End Try
    End Sub
End Class
End Namespace
