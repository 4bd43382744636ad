Namespace JustABitFaster.Service
''' <summary>
''' The data folder that the three programs share, and the settings document read from it.
''' </summary>
Public Class AppConfiguration
    Public Shared ReadOnly Property DataFolder As String
        Get
            Dim l_path As String = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "JustABitFaster") & IO.Path.DirectorySeparatorChar
            IO.Directory.CreateDirectory(l_path)
            Return l_path
        End Get
    End Property

    Public ReadOnly Property DataPath As String
        Get
            Return DataFolder
        End Get
    End Property

    Public ReadOnly Property Options As Settings
        Get
            Return Settings.Current
        End Get
    End Property
End Class
End Namespace
