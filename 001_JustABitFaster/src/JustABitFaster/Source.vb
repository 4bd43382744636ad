Namespace JustABitFaster
''' <summary>
''' A folder the cleaner page measures and cleans, and the standard folders offered by the
''' preferences. Windows folders are built with the separator so they stay absolute where the
''' runtime has no Windows folder.
''' </summary>
Public Class Source
    ''' <summary>The label shown in the grid: the preferences' resource text, or the folder itself.</summary>
    Public Name As String
    Public Folder As String
    Public Size As Long
    ''' <summary>Measures the folder and, after that, deletes what it measured.</summary>
    Public Cleaner As New Service.DiskCleaner

    Public Shared Function GetTempFolder() As String
        Return IO.Path.GetTempPath()
    End Function

    Public Shared Function GetWindowsTempFolder() As String
        Return Environment.GetFolderPath(Environment.SpecialFolder.Windows) & IO.Path.DirectorySeparatorChar & "Temp"
    End Function

    Public Shared Function GetPrefetchFolder() As String
        Return Environment.GetFolderPath(Environment.SpecialFolder.Windows) & IO.Path.DirectorySeparatorChar & "Prefetch"
    End Function

    Public Shared Function GetRecycleBin() As String
        Return IO.Path.GetPathRoot(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile)) & "$Recycle.Bin"
    End Function

    ''' <summary>Ends with a separator: callers append a folder name.</summary>
    Public Shared Function GetTempPath() As String
        Return IO.Path.GetTempPath()
    End Function

    Public Shared Function GetWindowsTempFolderUser() As String
        Return IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData), "Temp")
    End Function
End Class
End Namespace
