Imports Newtonsoft.Json

Namespace JustABitFaster
''' <summary>
''' The one settings document of the three programs: a JSON file in the shared data folder, written
''' by the main window and read by the service. Defaults stand where the file is missing.
''' </summary>
Public Class Settings
    ''' <summary>
    ''' Load runs once, when the class is first used. Reload swaps in a new instance, so a reference
    ''' held to the old Current or to one of its sections keeps the old values.
    ''' </summary>
    Public Shared Current As Settings = Load()

    Public Monitoring As New MonitoringSection
    Public Cleaner As New CleanerSection
    Public DriveHealth As New DriveHealthSection
    Public UI As New UISection
    Public SSD As New SSDSection
    Public Hosts As New HostsSection
    Public SelectedCulture As String = "en"
    ''' <summary>The licence and report server's address.</summary>
    Public LicenseServer As String = "http://localhost:5080/"

    ''' <summary>
    ''' Each read goes through DataFolder, which creates the folder, so it exists before Load checks
    ''' it or SaveSettings writes. DataFolder ends with a separator, so plain concatenation gives a
    ''' full file path.
    ''' </summary>
    Public Shared ReadOnly Property FileName As String
        Get
            Return Service.AppConfiguration.DataFolder & "settings.json"
        End Get
    End Property

    ''' <summary>
    ''' Replace has each section and list read from the file built new, rather than filled into the
    ''' instance its field initializer made.
    ''' </summary>
    Private Shared ReadOnly JsonOptions As New JsonSerializerSettings With {.ObjectCreationHandling = ObjectCreationHandling.Replace}

    Public Shared Function Load() As Settings
        ' A missing file gives the defaults, and no file is written until SaveSettings runs.
        If Not IO.File.Exists(FileName) Then Return New Settings
        Return JsonConvert.DeserializeObject(Of Settings)(IO.File.ReadAllText(FileName), JsonOptions)
    End Function

    Public Shared Sub Reload()
        Current = Load()
    End Sub

    Public Shared Sub SaveSettings()
        ' Writing does not use JsonOptions; they matter only when reading.
        IO.File.WriteAllText(FileName, JsonConvert.SerializeObject(Current, Formatting.Indented))
    End Sub

    ''' <summary>
    ''' WorkerHost reads these flags at start: DriveHealth or DriveTemperature schedules the SMART
    ''' check, and Cleaner starts the cleaner timer.
    ''' </summary>
    Public Class MonitoringSection
        Public Privacy, Optimization, Hosts, Cleaner, DriveHealth, DriveTemperature As Boolean
    End Class

    Public Class CleanerSection
        ''' <summary>Minutes between two runs of the service's cleaner.</summary>
        Public Interval As Integer = 60
        Public RemoveOnlyOlderValue As Integer = 7
        Public RemoveOnlyOlderThan As Boolean
        Public AdditionalLocations As New List(Of String)
        Public Locations As New List(Of String)
    End Class

    Public Class DriveHealthSection
        ''' <summary>
        ''' Separate alert thresholds for hard drives and SSDs, 50 and 60 by default.
        ''' </summary>
        Public HDDTemperatureAlert As Integer = 50
        Public SSDTemperatureAlert As Integer = 60
        Public HealthAlertEmail, TemperatureAlertEmail As Boolean
        ''' <summary>
        ''' Ui.SMTPType counts mail as possible only when all six of these strings are non-empty.
        ''' The port is kept as text.
        ''' </summary>
        Public EmailServer As String = ""
        Public EmailPort As String = ""
        Public EmailUsername As String = ""
        Public EmailPassword As String = ""
        Public EmailRecipient As String = ""
        Public EmailSender As String = ""
    End Class

    Public Class UISection
        Public TaskbarAnimation, TaskbarPreview, WindowAnimation, OptimizeVisualEffects, ThumbnailCache, Transparency As Boolean
    End Class

    Public Class SSDSection
        Public Prefetch, Hibernation, Fastboot, Shortnames, TRIM, Timestamp, BootDefrag, SystemProtection, KernelSwap As Boolean
    End Class

    Public Class HostsSection
        ''' <summary>
        ''' The hosts file's size and time, stored by UpdateFiles as the starting point for hosts
        ''' monitoring.
        ''' </summary>
        Public Size As Long
        Public Timestamp As DateTime
    End Class
End Class
End Namespace
