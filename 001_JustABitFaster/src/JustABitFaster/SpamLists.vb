Namespace JustABitFaster
''' <summary>
''' The cleaner page's sources: Collect takes those chosen in the preferences, Update measures
''' them, Refresh_datagrid lists them in datatable and Clean empties the rows ticked there.
''' </summary>
Public Class SpamLists
    Public sources As New List(Of Source)
    ''' <summary>
    ''' Shared because Refresh_datagrid is; the rows are in the order of the sources they list.
    ''' </summary>
    Public Shared datatable As DataTable

    Private Declare Auto Function SHEmptyRecycleBin Lib "shell32.dll" (hwnd As IntPtr, pszRootPath As String, dwFlags As Integer) As Integer

    ''' <summary>
    ''' Labels map to folders as in the preferences' rows; folders that do not exist are left out.
    ''' </summary>
    Public Sub Collect()
        Dim folders As New Dictionary(Of String, String) From {
            {My.Resources.TempFolder, Source.GetTempFolder},
            {My.Resources.WindowsTempFolder, Source.GetWindowsTempFolder},
            {My.Resources.PrefetchFolder, Source.GetPrefetchFolder},
            {My.Resources.RecycleBin, Source.GetRecycleBin},
            {My.Resources.cManagedFileChangeProject, Source.GetTempPath & "cManagedFileChangeProject"},
            {My.Resources.MicrosoftFiles, Source.GetTempPath & "Microsoft"},
            {My.Resources.TeamsFiles, Source.GetTempPath & "Teams"},
            {My.Resources.OfficeFiles, Source.GetTempPath & "Office"},
            {My.Resources.WindowsTempFolderUserFiles, Source.GetWindowsTempFolderUser}}
        sources = New List(Of Source)
        For Each label In Settings.Current.Cleaner.Locations
            If folders.ContainsKey(label) AndAlso IO.Directory.Exists(folders(label)) Then sources.Add(New Source With {.Name = label, .Folder = folders(label)})
        Next
        For Each folder In Settings.Current.Cleaner.AdditionalLocations
            If IO.Directory.Exists(folder) Then sources.Add(New Source With {.Name = folder, .Folder = folder})
        Next
    End Sub

    Public Sub Update()
        For Each s In sources
            s.Size = s.Cleaner.GetFolderSize(s.Folder, True)
        Next
    End Sub

    ''' <summary>
    ''' Files in use are skipped by DiskCleaner.Clean, which also removes the subfolders left empty.
    ''' </summary>
    Public Sub Clean()
        For i = 0 To sources.Count - 1
            If datatable.Rows(i)("Active") Then
                If sources(i).Name = My.Resources.RecycleBin Then
                    Try
                        ' 7: no confirmation, no progress and no sound.
                        SHEmptyRecycleBin(IntPtr.Zero, Nothing, 7)
                    Catch ex As Exception
                    End Try
                Else
                    sources(i).Cleaner.Clean()
                End If
            End If
        Next
    End Sub

    ''' <summary>A new table each time, every row ticked; frmCleaner binds it afterwards.</summary>
    Public Shared Sub Refresh_datagrid(sources As List(Of Source))
        datatable = New DataTable
        datatable.Columns.Add("Active", GetType(Boolean))
        datatable.Columns.Add("IP", GetType(String))
        datatable.Columns.Add("Comment", GetType(String))
        datatable.Columns.Add("SizeRaw", GetType(Long))
        For Each s In sources
            datatable.Rows.Add(True, s.Name, GetSize(s.Size), s.Size)
        Next
    End Sub

    ''' <summary>The size text; its last two characters are the unit.</summary>
    Public Shared Function GetSize(bytes As Long) As String
        Return Service.DiskCleaner.FormatSize(bytes)
    End Function
End Class
End Namespace
