Imports JustABitFaster
Imports T = Literals.Table
Imports Microsoft.Win32
Imports Xunit

Namespace Tests001
Public Class PagesTests
    ''' <summary>In the run's private home.</summary>
    Private Shared Function NewFolder(Optional bytes As Integer = 1) As String
        ' Each call makes a new GUID-named folder holding one zeroed file, junk.tmp, of the given
        ' size (1 byte by default).
        Dim folder = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), Guid.NewGuid().ToString("N"))
        IO.Directory.CreateDirectory(folder)
        IO.File.WriteAllBytes(IO.Path.Combine(folder, "junk.tmp"), New Byte(bytes - 1) {})
        Return folder
    End Function

    Private Shared Function Rows(grid As DataGridView) As List(Of DataGridViewRow)
        Return grid.Rows.Cast(Of DataGridViewRow)().ToList()
    End Function

    <Fact>
    Public Sub DashboardListsTheDrivesOfTheSmartReport()
        ' The report has one section per drive, each made of key=value lines.
        Dim report = IO.Path.Combine(NewFolder(), "smart.txt")
        IO.File.WriteAllText(report, String.Join(vbLf,
            "[PhysicalDrive0]", "Model=WDC WD20EZRZ", "Serial=WD-1234", "Temperature=58", "Failing=0", "Attribute=5,000000000000",
            "[PhysicalDrive1]", "Model=ST1000DM003", "Serial=Z1D-77", "Temperature=71", "Failing=1",
            "[PhysicalDrive2]", "Model=Samsung 970", "Serial=S4EW-9", "Temperature=31", "Ssd=1", "Nvme=1", "Failing=0"))
        ' The dashboard reads its drives from the file named in this variable. Finally clears it
        ' so other tests do not see it.
        Environment.SetEnvironmentVariable("SMART_REPORT_FILE", report)
        Try
            Gui.Run(Sub(shown)
                Dim page As New frmDashboard
                page.Show()
                Dim grid = Gui.Find(Of DataGridView)(page, "dgvDrives")
                ' Rows arrive from background work, so the test pumps messages until three are
                ' there.
                Assert.True(Gui.Pump(Function() grid.Rows.Count = 3))
                Dim models = {"WDC WD20EZRZ", "ST1000DM003", "Samsung 970"}, serials = {"WD-1234", "Z1D-77", "S4EW-9"}, temperatures = {"58", "71", "31"}
                For i = 0 To 2
                    Dim cells = grid.Rows(i).Cells
                    ' Column 0 holds the model followed by the serial, and column 2 starts with
                    ' the temperature.
                    Assert.StartsWith(models(i), CStr(cells(0).Value))
                    Assert.EndsWith(serials(i), CStr(cells(0).Value))
                    Assert.StartsWith(temperatures(i), CStr(cells(2).Value))
                    ' Only the second drive, the only one with Failing=1 and also the hottest,
                    ' must show the warning image.
                    Assert.Equal(Gui.Res(If(i = 1, "warning", "check")), cells(1).Value)
                Next
                Assert.Empty(shown)
            End Sub)
        Finally
            Environment.SetEnvironmentVariable("SMART_REPORT_FILE", Nothing)
        End Try
    End Sub

    <Fact>
    Public Sub CleanerMeasuresTheChosenSourcesAndCleansTheTickedOnes()
        ' The sizes are 1 KB and 3 KB, so the total is 4 KB with both ticked and 3 KB after
        ' unticking the first. After cleaning, 1 KB is left.
        Dim kept = NewFolder(1024), cleaned = NewFolder(3072)
        Gui.Run(Sub(shown)
            ' The locations are added before the page is built, so its first measurement includes
            ' them.
            Settings.Current.Cleaner.AdditionalLocations.AddRange({kept, cleaned})
            Dim page As New frmCleaner
            page.Show()
            Dim grid = Gui.Find(Of DataGridView)(page, "dgvSources"), swipe = Gui.Find(Of Button)(page, "btnSwipe"), prefs = Gui.Find(Of Button)(page, "btnPreferences")
            Dim size = Gui.Find(Of Label)(page, "lblSize"), unit = Gui.Find(Of Label)(page, "lblUnit")
            ' While a worker runs, neither button can start another.
            Assert.False(swipe.Enabled Or prefs.Enabled)
            Assert.True(Gui.Pump(Function() swipe.Enabled And prefs.Enabled))
            ' Column 1 lists the paths in the order they were added to the settings.
            Assert.Equal({kept, cleaned}, Rows(grid).Select(Function(r) r.Cells(1).Value))
            ' 1024 + 3072 = 4096 bytes, shown as "4" with the unit "KB".
            Assert.Equal({"4", "KB"}, {size.Text, unit.Text})
            ' Clicking the tick cell (column 0) of row 0 unticks the first folder, so only 3072
            ' bytes, shown as "3", are counted.
            Gui.Raise(page, "dgvSources_CellContentClick", New DataGridViewCellEventArgs(0, 0))
            Assert.Equal("3", size.Text)

            ' Swiping first asks for confirmation. Gui's timer answers Yes and records the Swipe
            ' resource text.
            swipe.PerformClick()
            Assert.Equal({Gui.Res("Swipe")}, shown)
            Assert.False(swipe.Enabled Or prefs.Enabled)
            Assert.True(Gui.Pump(Function() swipe.Enabled And prefs.Enabled))
            ' Only the ticked folder is emptied. Measuring again still counts the unticked one,
            ' which gives "1".
            Assert.True(IO.File.Exists(IO.Path.Combine(kept, "junk.tmp")))
            Assert.False(IO.File.Exists(IO.Path.Combine(cleaned, "junk.tmp")))
            Assert.Equal("1", size.Text)

            ' The preferences form opens modally and the timer closes it. The page then reloads
            ' the grid, and a set DataSource with the button enabled again marks the end of that
            ' reload.
            prefs.PerformClick()
            Assert.Equal({Gui.Res("Swipe"), "frmCleanerPreferences"}, shown)
            Assert.False(swipe.Enabled Or prefs.Enabled)
            Assert.True(Gui.Pump(Function() grid.DataSource IsNot Nothing And prefs.Enabled))
            Assert.Equal(2, grid.Rows.Count)
        End Sub)
    End Sub

    <Fact>
    Public Sub CleanerPreferencesAreKeptAcrossClosingAndReopening()
        Dim extra = NewFolder()
        Gui.Run(Sub(shown)
            Dim prefs As New frmCleanerPreferences
            prefs.Show()
            ' After this single click on row 0 the saved Locations must hold exactly the
            ' TempFolder text.
            Gui.Raise(prefs, "dgvSources_CellContentClick", New DataGridViewCellEventArgs(0, 0))
            Dim source = Gui.Find(Of CustomTextBox)(prefs, "txtNewSource"), add = Gui.Find(Of Button)(prefs, "btnSourceAdd")
            ' These add a missing path, the real folder and the real folder again. Only one row
            ' may result, and no dialog appears, since shown stays empty.
            For Each folder In {extra & "-missing", extra, extra}
                source.Texts = folder
                add.PerformClick()
            Next
            Assert.Equal({extra}, Rows(Gui.Find(Of DataGridView)(prefs, "dgvAdditionalSources")).Select(Function(r) r.Cells(0).Value))
            Dim interval = Gui.Find(Of CustomTextBox)(prefs, "txtCleaningInterval")
            ' The box is cleared, then "3x0" is typed into its inner text box as real characters.
            ' The letter is filtered out, leaving "30".
            interval.Texts = ""
            Gui.TypeText(interval.Controls(0), "3x0")
            Assert.Equal("30", interval.Texts)
            Gui.Find(Of CustomTextBox)(prefs, "txtDaysOld").Texts = "14"
            ' Closing the form is what writes these preferences to the settings file read just
            ' below.
            prefs.Close()

            Dim saved = Settings.Load().Cleaner
            Assert.Equal({Gui.Res("TempFolder")}, saved.Locations)
            Assert.Equal({extra}, saved.AdditionalLocations)
            Assert.Equal({30, 14}, {saved.Interval, saved.RemoveOnlyOlderValue})

            Dim reopened As New frmCleanerPreferences
            reopened.Show()
            ' The ticks must come back from the saved settings: the first source on, the second
            ' off.
            Assert.Equal({True, False}, Rows(Gui.Find(Of DataGridView)(reopened, "dgvSources")).Take(2).Select(Function(r) CBool(r.Cells(0).Value)))
            Assert.Equal({"30", "14"}, {Gui.Find(Of CustomTextBox)(reopened, "txtCleaningInterval").Texts, Gui.Find(Of CustomTextBox)(reopened, "txtDaysOld").Texts})
            Dim added = Gui.Find(Of DataGridView)(reopened, "dgvAdditionalSources")
            Assert.Equal(extra, added.Rows(0).Cells(0).Value)
            ' Removing acts on the selected row, and closing saves the list that is now empty.
            added.Rows(0).Selected = True
            Gui.Find(Of Button)(reopened, "btnSourceRemove").PerformClick()
            reopened.Close()
            Assert.Empty(Settings.Load().Cleaner.AdditionalLocations)
            Assert.Empty(shown)
        End Sub)
    End Sub

    ''' <summary>A Run value, a startup shortcut, a stand-in task; the dashboard counts what General lists.</summary>
    <Fact>
    Public Sub AutostartDisablesEnablesAndRemovesEntriesOfEachKind()
        Const RunKey = "Software\Microsoft\Windows\CurrentVersion\Run"
        Const Cmd = "/usr/bin/true --run"
        Registry.CurrentUser.CreateSubKey(RunKey).SetValue("JabfRun", Cmd)
        Dim command = Function(subKey As String) Registry.CurrentUser.OpenSubKey(RunKey & subKey)?.GetValue("JabfRun")
        Dim startup = Environment.GetFolderPath(Environment.SpecialFolder.Startup)
        ' GetFolderPath gives an empty string where no Startup folder is defined. The fallback
        ' builds the usual Start Menu path under ApplicationData.
        If startup = "" Then startup = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "Microsoft", "Windows", "Start Menu", "Programs", "Startup")
        IO.Directory.CreateDirectory(startup)
        ' Disabling is expected to move the shortcut into an AutorunsDisabled folder inside
        ' Startup.
        Dim link = IO.Path.Combine(startup, "JabfLink.lnk"), disabledLink = IO.Path.Combine(startup, "AutorunsDisabled", "JabfLink.lnk")
        IO.File.WriteAllText(link, "")
        Dim tasks = IO.Path.Combine(NewFolder(), "tasks"), task = IO.Path.Combine(tasks, "Jabf", "Nightly")
        IO.Directory.CreateDirectory(IO.Path.GetDirectoryName(task))
        ' The task file's first line is its state and the second its command. SCHTASKS_DIR makes
        ' the product look for tasks in this folder, where the file is named Nightly under Jabf.
        IO.File.WriteAllText(task, "Enabled" & vbLf & "/usr/bin/true" & vbLf)
        Environment.SetEnvironmentVariable("SCHTASKS_DIR", tasks)
        Dim names = {"JabfRun", "JabfLink", "Nightly"}
        Try
            Gui.Run(Sub(shown)
                Dim page As New frmAutostart
                page.Show()
                Dim grid = Gui.Find(Of DataGridView)(page, "dgvAutostartApps")
                ' This is a function because every action rebuilds the grid rows, so the rows are
                ' looked up again each time.
                Dim ours = Function() Rows(grid).Where(Function(r) names.Contains(CStr(r.Cells(0).Value))).ToList()
                ' Column 3 gives each entry's kind, in the order registry value, shortcut, task.
                Assert.Equal({Gui.Res("colRegistryHKCU64"), Gui.Res("colAutostartFolderLnk"), Gui.Res("colManagerTask")}, ours().Select(Function(r) r.Cells(3).Value))
                Dim counted As New Functions.General
                ' General.load_autostart_apps must find exactly as many entries as the page shows.
                counted.load_autostart_apps()
                Assert.Equal(grid.Rows.Count, counted.bsAutostartApps.Count)

                grid.ClearSelection()
                ours().ForEach(Sub(r) r.Selected = True)
                ' Disabling must move the Run value into the \AutorunsDisabled subkey, move the
                ' shortcut, and change the task's first line to Disabled.
                Gui.Find(Of Button)(page, "btnDisable").PerformClick()
                Assert.Null(command(""))
                Assert.Equal(Cmd, command("\AutorunsDisabled"))
                Assert.True(IO.File.Exists(disabledLink))
                Assert.Equal("Disabled", IO.File.ReadAllLines(task)(0))
                ' Column 2 shows the state text, and its back colour must change with it.
                Assert.All(ours(), Sub(r) Assert.Equal({Gui.Res("colDeactivate"), Color.FromArgb(194, 194, 194).ToArgb()}, {r.Cells(2).Value, r.Cells(2).Style.BackColor.ToArgb()}))
                counted.load_autostart_apps()
                Assert.Equal(3, counted.bsAutostartApps.Cast(Of Functions.General.AutostartApp)().Count(Function(a) names.Contains(a.Name) AndAlso a.State = Gui.Res("colDeactivate")))

                ' The rows' shared context menu acts on the still-selected rows, and its first
                ' item re-enables all three.
                grid.RowTemplate.ContextMenuStrip.Items(0).PerformClick()
                Assert.Equal(Cmd, command(""))
                Assert.True(IO.File.Exists(link))
                Assert.Equal("Enabled", IO.File.ReadAllLines(task)(0))
                Assert.All(ours(), Sub(r) Assert.Equal({Gui.Res("colActivate"), Color.FromArgb(223, 242, 191).ToArgb()}, {r.Cells(2).Value, r.Cells(2).Style.BackColor.ToArgb()}))

                ' Removing asks first (answered Yes), then deletes the value, the shortcut and the
                ' task file.
                Gui.Find(Of Button)(page, "btnRemove").PerformClick()
                Assert.Equal({Gui.Res("msgRemoveAutostartApp")}, shown)
                Assert.Empty(ours())
                Assert.Null(command(""))
                Assert.False(IO.File.Exists(link))
                Assert.False(IO.File.Exists(task))
            End Sub)
        Finally
            ' Only the variable needs clearing here; the registry value and files are already gone
            ' through btnRemove.
            Environment.SetEnvironmentVariable("SCHTASKS_DIR", Nothing)
        End Try
    End Sub

    <Fact>
    Public Sub InterfaceSwitchesWriteTheRegistryAndAreReadBack()
        Dim keys = {T.ExplorerSettingsKey(), T.TaskbarPreviewKey(), T.ThumbnailCachePolicyKey(), T.TransparencyKey(),
                    T.VisualEffectsKey(), T.VisualEffectsMaskKey(), T.WindowAnimationKey()}
        Dim value = Function(key As String, name As String) Registry.CurrentUser.OpenSubKey(key).GetValue(name)
        Gui.Run(Sub(shown)
            ' No keys: no switch reads as on.
            For Each key In keys
                ' With False, a missing key raises no error.
                Registry.CurrentUser.DeleteSubKeyTree(key, False)
            Next
            Dim bare As New frmInterface
            bare.Show()
            ' With none of the keys present, every switch on the page must read as off.
            Assert.All(bare.Controls.OfType(Of ToggleSwitch)(), Sub(s) Assert.False(s.Checked))
            bare.Close()

            ' The keys as Windows has them (transparency on); RegistryHelper.SetValue only opens keys.
            For Each key In keys
                ' Each key is created empty and closed at once, so only its existence is set up
                ' here.
                Registry.CurrentUser.CreateSubKey(key).Close()
            Next
            Registry.CurrentUser.OpenSubKey(T.TransparencyKey(), True).SetValue(T.TransparencyValue(), 1)
            Dim page As New frmInterface
            page.Show()
            Gui.Find(Of Button)(page, "btnSetRecommended").PerformClick()
            Assert.All(page.Controls.OfType(Of ToggleSwitch)(), Sub(s) Assert.True(s.Checked))
            ' The expected values follow the order of the list. Both thumbnail entries use the
            ' same value name under two different keys.
            Assert.Equal({0, 0, 3, 0, 1, 1, 0}, {
                value(T.ExplorerSettingsKey(), T.TaskbarAnimationValue()),
                value(T.WindowAnimationKey(), T.WindowAnimationValue()),
                value(T.VisualEffectsKey(), T.VisualEffectsValue()),
                value(T.TaskbarPreviewKey(), T.TaskbarPreviewValue()),
                value(T.ExplorerSettingsKey(), T.ThumbnailCacheValue()),
                value(T.ThumbnailCachePolicyKey(), T.ThumbnailCacheValue()),
                value(T.TransparencyKey(), T.TransparencyValue())})
            ' Setting the recommended values must also record every switch as on in the settings
            ' file and mark a change.
            Dim ui = Settings.Load().UI
            Assert.True(ui.TaskbarAnimation And ui.TaskbarPreview And ui.WindowAnimation And ui.OptimizeVisualEffects And ui.ThumbnailCache And ui.Transparency)
            Assert.True(Common.ChangeTracker.Shared.GetInstance().Changed)
            page.Close()

            Dim reopened As New frmInterface
            reopened.Show()
            Assert.All(reopened.Controls.OfType(Of ToggleSwitch)(), Sub(s) Assert.True(s.Checked))
            ' Turning one switch off must delete its registry value and save false at once,
            ' without closing the page.
            Gui.Find(Of ToggleSwitch)(reopened, "btnTaskbarAnimation").Checked = False
            Assert.Null(value(T.ExplorerSettingsKey(), T.TaskbarAnimationValue()))
            Assert.False(Settings.Load().UI.TaskbarAnimation)
            reopened.Close()

            Dim third As New frmInterface
            third.Show()
            ' A new page must read that single switch back as off and all the others as on.
            Assert.Equal({"btnTaskbarAnimation"}, third.Controls.OfType(Of ToggleSwitch)().Where(Function(s) Not s.Checked).Select(Function(s) s.Name))
            Assert.Empty(shown)
        End Sub)
    End Sub

    ''' <summary>Keys are hidden: handlers still record the SSD section, saved via frmMain.switch_Click;
    ''' Prefetch too, though the folder it empties (hidden) is missing.</summary>
    <Fact>
    Public Sub SsdSwitchesRecordTheSsdSection()
        Gui.Run(Sub(shown)
            Dim page As New frmSSD
            page.Show()
            For Each name In {"btnBootDefrag", "btnFastboot", "btnFsLastAccess", "btnFsShortNames", "btnFsTrim", "btnHibernate", "btnPagingExecutive", "btnSystemRestore", "btnPrefetch"}
                Gui.Find(Of ToggleSwitch)(page, name).Checked = True
            Next
            ' Each toggle saves at once. The pairing shows the field names: FsLastAccess is
            ' Timestamp, FsShortNames is Shortnames, PagingExecutive is KernelSwap and
            ' SystemRestore is SystemProtection.
            Dim ssd = Settings.Load().SSD
            Assert.Equal({True, True, True, True, True, True, True, True, True},
                         {ssd.BootDefrag, ssd.Fastboot, ssd.Timestamp, ssd.Shortnames, ssd.TRIM, ssd.Hibernation, ssd.KernelSwap, ssd.SystemProtection, ssd.Prefetch})
            Assert.True(Common.ChangeTracker.Shared.GetInstance().Changed)
            Assert.Empty(shown)
        End Sub)
    End Sub

    ''' <summary>Behind the gate: stored and clicked monitoring falls back with the premium message.</summary>
    <Fact>
    Public Sub SettingsPageKeepsMonitoringOffWithoutLicence()
        Gui.Run(Sub(shown)
            ' With cleaner monitoring stored as on and no licence, opening the page must show the
            ' premium message once.
            Settings.Current.Monitoring.Cleaner = True
            Dim page As New frmSettings
            page.Show()
            Dim premium = Gui.Res("C_MSG_BOX_PREMIUM_FEATURE")
            Assert.Equal({premium}, shown)
            For Each name In {"btnPrivacy", "btnOptimization", "btnHosts", "btnCleaner", "btnDriveHealth", "btnDriveTemperature"}
                Dim switch = Gui.Find(Of ToggleSwitch)(page, name)
                ' Each of the six switches flips back off and shows the message again: 1 on load +
                ' 6 = 7.
                switch.Checked = True
                Assert.False(switch.Checked)
            Next
            Assert.Equal(Enumerable.Repeat(premium, 7), shown)
            shown.Clear()

            ' An empty key must give the missing-licence message and write no licence file.
            Gui.Find(Of CustomTextBox)(page, "txtLicenseKey").Texts = ""
            Gui.Find(Of Button)(page, "btnLicenseAction").PerformClick()
            Assert.Equal({Gui.Res("MSGL_MISSING_LICENSE")}, shown)
            Assert.False(IO.File.Exists(Gui.LicenceFile))
            shown.Clear()

            For Each name In {"linkCleanerPreferences", "linkDiskTempPreferences", "linkDiskHealthPreferences"}
                Dim link = Gui.Find(Of LinkLabel)(page, name)
                ' OnLinkClicked is protected, so reflection raises LinkClicked as a click would.
                ' Both drive links open the same preferences form, which the timer closes.
                GetType(LinkLabel).GetMethod("OnLinkClicked", Gui.Flags).Invoke(link, {New LinkLabelLinkClickedEventArgs(link.Links(0))})
            Next
            Assert.Equal({"frmCleanerPreferences", "frmSMARTPreferences", "frmSMARTPreferences"}, shown)

            ' The file is deleted first, so its presence after Close proves that closing writes
            ' it, with every monitoring flag still off.
            IO.File.Delete(Settings.FileName)
            page.Close()
            Assert.True(IO.File.Exists(Settings.FileName))
            Dim monitoring = Settings.Load().Monitoring
            Assert.False(monitoring.Privacy Or monitoring.Optimization Or monitoring.Hosts Or monitoring.Cleaner Or monitoring.DriveHealth Or monitoring.DriveTemperature)
            Assert.False(IO.File.Exists(Gui.LicenceFile))
        End Sub)
    End Sub
End Class
End Namespace
