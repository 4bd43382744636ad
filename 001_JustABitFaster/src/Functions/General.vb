Imports Microsoft.Win32
Imports System.IO

Namespace Functions
''' <summary>
''' The autostart entries: values of the registry Run keys, shortcuts in the startup folder and
''' scheduled tasks. A disabled registry value is kept in the Run key's AutorunsDisabled subkey and a
''' disabled shortcut in the startup folder's AutorunsDisabled sub-folder, so enabling moves it back.
''' Tasks are handled through Windows' schtasks.
''' </summary>
Public Class General

    Public bsAutostartApps As New BindingSource

    Private Const DisabledName As String = "AutorunsDisabled"
    Private Const RunPath As String = "Software\Microsoft\Windows\CurrentVersion\Run"
    Private Const RunPathWow As String = "Software\WOW6432Node\Microsoft\Windows\CurrentVersion\Run"

    ''' <summary>
    ''' One row of the grid. The designer's DataPropertyName values name these properties.
    ''' </summary>
    Public Class AutostartApp
        Public Property Name As String
        Public Property Command As String
        Public Property State As String
        Public Property Type As String
        Public Property FullPath As String
    End Class

    ''' <summary>
    ''' The Run keys by entry type. The registry views go through RegistryKey.OpenBaseKey, which
    ''' AppModules.RegistryHelper does not offer.
    ''' </summary>
    Private Shared Function RunKeys() As (Type As String, Hive As RegistryHive, View As RegistryView, Path As String)()
        Return {
            (My.Resources.colRegistryHKLM64, RegistryHive.LocalMachine, RegistryView.Registry64, RunPath),
            (My.Resources.colRegistryHKLM64WOW, RegistryHive.LocalMachine, RegistryView.Registry64, RunPathWow),
            (My.Resources.colRegistryHKLM32, RegistryHive.LocalMachine, RegistryView.Registry32, RunPath),
            (My.Resources.colRegistryHKLM32WOW, RegistryHive.LocalMachine, RegistryView.Registry32, RunPathWow),
            (My.Resources.colRegistryHKCU64, RegistryHive.CurrentUser, RegistryView.Registry64, RunPath),
            (My.Resources.colRegistryHKCU32, RegistryHive.CurrentUser, RegistryView.Registry32, RunPath)}
    End Function

    Private Shared Function OpenRunKey(type As String, writable As Boolean) As RegistryKey
        Dim k = RunKeys().First(Function(r) r.Type = type)
        Return RegistryKey.OpenBaseKey(k.Hive, k.View).OpenSubKey(k.Path, writable)
    End Function

    ''' <summary>
    ''' Mono has no startup folder: it then stands where Windows keeps it, under the application data
    ''' folder.
    ''' </summary>
    Private Shared Function StartupFolder() As String
        Dim folder = Environment.GetFolderPath(Environment.SpecialFolder.Startup)
        If folder = "" Then folder = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "Microsoft", "Windows", "Start Menu", "Programs", "Startup")
        Return folder
    End Function

    Public Sub load_autostart_apps()
        Dim apps As New List(Of AutostartApp)
        ' The views and WOW6432Node paths often lead to one and the same key, so an entry already
        ' listed for its hive is not listed again.
        Dim seen As New HashSet(Of String)

        For Each k In RunKeys()
            Using run = RegistryKey.OpenBaseKey(k.Hive, k.View).OpenSubKey(k.Path)
                If run Is Nothing Then Continue For
                For Each enabled In {True, False}
                    Dim source = If(enabled, run, run.OpenSubKey(DisabledName))
                    If source Is Nothing Then Continue For
                    For Each name In source.GetValueNames()
                        Dim command = source.GetValue(name)?.ToString()
                        If seen.Add(k.Hive & "|" & name & "|" & command) Then
                            apps.Add(New AutostartApp With {.Name = name, .Command = command, .State = If(enabled, My.Resources.colActivate, My.Resources.colDeactivate), .Type = k.Type, .FullPath = run.Name & "\" & name})
                        End If
                    Next
                Next
            End Using
        Next

        Dim folder = StartupFolder()
        For Each enabled In {True, False}
            Dim dir = If(enabled, folder, Path.Combine(folder, DisabledName))
            If Not Directory.Exists(dir) Then Continue For
            For Each lnk In Directory.GetFiles(dir, "*.lnk")
                apps.Add(New AutostartApp With {.Name = Path.GetFileNameWithoutExtension(lnk), .Command = lnk, .State = If(enabled, My.Resources.colActivate, My.Resources.colDeactivate), .Type = My.Resources.colAutostartFolderLnk, .FullPath = lnk})
            Next
        Next

        ' Verbose CSV columns: 1 task name, 8 task to run, 11 scheduled task state. A task is listed
        ' once per trigger, so only its first line counts. Windows' own tasks under \Microsoft\ are
        ' left out.
        Using parser As New FileIO.TextFieldParser(New StringReader(JustABitFaster.Tweaks.SCHTask("/Query /FO CSV /V /NH")))
            parser.SetDelimiters(",")
            While Not parser.EndOfData
                Dim f = parser.ReadFields()
                If f.Length > 11 AndAlso Not f(1).StartsWith("\Microsoft\") AndAlso seen.Add(f(1)) Then
                    apps.Add(New AutostartApp With {.Name = f(1).Substring(f(1).LastIndexOf("\") + 1), .Command = f(8), .State = If(f(11) = "Disabled", My.Resources.colDeactivate, My.Resources.colActivate), .Type = My.Resources.colManagerTask, .FullPath = f(1)})
                End If
            End While
        End Using

        bsAutostartApps.DataSource = apps
    End Sub

    Public Sub enable_autostart_app(type As String, name As String)
        MoveAutostartApp(type, name, True)
    End Sub

    Public Sub disable_autostart_app(type As String, name As String)
        MoveAutostartApp(type, name, False)
    End Sub

    ''' <summary>
    ''' Moves an entry between its enabled and disabled place; an entry already there stays.
    ''' </summary>
    Private Sub MoveAutostartApp(type As String, name As String, enable As Boolean)
        Select Case type
            Case My.Resources.colManagerTask
                JustABitFaster.Tweaks.SCHTask("/Change /TN """ & name & """ " & If(enable, "/ENABLE", "/DISABLE"))
            Case My.Resources.colAutostartFolderLnk
                Dim enabledFile = Path.Combine(StartupFolder(), name & ".lnk")
                Dim disabledFile = Path.Combine(StartupFolder(), DisabledName, name & ".lnk")
                Dim source = If(enable, disabledFile, enabledFile), target = If(enable, enabledFile, disabledFile)
                If File.Exists(source) Then
                    Directory.CreateDirectory(Path.GetDirectoryName(target))
                    File.Move(source, target)
                End If
            Case Else
                Using run = OpenRunKey(type, True), disabled = run.CreateSubKey(DisabledName)
                    Dim source = If(enable, disabled, run), target = If(enable, run, disabled)
                    If source.GetValue(name) IsNot Nothing Then
                        target.SetValue(name, source.GetValue(name, Nothing, RegistryValueOptions.DoNotExpandEnvironmentNames), source.GetValueKind(name))
                        source.DeleteValue(name)
                    End If
                End Using
        End Select
    End Sub

    ''' <summary>
    ''' Removes the entry wherever it is, enabled or disabled. The command is not needed.
    ''' </summary>
    Public Sub remove_autostart_app(type As String, name As String, command As String)
        Select Case type
            Case My.Resources.colManagerTask
                JustABitFaster.Tweaks.SCHTask("/Delete /TN """ & name & """ /F")
            Case My.Resources.colAutostartFolderLnk
                For Each lnk In {Path.Combine(StartupFolder(), name & ".lnk"), Path.Combine(StartupFolder(), DisabledName, name & ".lnk")}
                    If File.Exists(lnk) Then File.Delete(lnk)
                Next
            Case Else
                Using run = OpenRunKey(type, True), disabled = run.CreateSubKey(DisabledName)
                    run.DeleteValue(name, False)
                    disabled.DeleteValue(name, False)
                End Using
        End Select
    End Sub

End Class
End Namespace
