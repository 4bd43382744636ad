' Finds folders that can be cleaned, measures them, and then deletes their contents or empties the
' recycle bin. LoadLocations fills Locations with four fixed rows, folders found under
' PathUserProfileAppData, and any configured extra folders. Scan walks those rows. It sizes the
' bin through shell32 and each folder through GetFolderSize, which also fills the shared
' FilesToDelete and DirsToDelete lists. Scan then writes a Results row for each location above
' zero and removes the unchecked ones' entries from the lists, so Clean depends on a prior Scan.
' Clean handles the checked bin and Python rows, then deletes the listed files and any directories
' left without files, absorbing errors item by item.
Namespace JustABitFaster.Service


''' <summary>
''' LoadLocations builds the candidate list, Scan measures it into Results, and Clean acts on the
''' file and directory lists of the checked locations gathered by the last Scan.
''' </summary>
Public Class DiskCleaner
    ' matching win32 api constants for SHQueryRecycleBin and SHEmptyRecycleBin functions
    Private Const SHERB_NOCONFIRMATION As Integer = 1
    Private Const SHERB_NOPROGRESSUI As Integer = 2
    Private Const SHERB_NOSOUND As Integer = 4
    ''' <summary>
    ''' Splits a 64-bit count into two unsigned 32-bit halves; Scan recombines i64Size as (HighPart
    ''' &lt;&lt; 32) Or LowPart.
    ''' </summary>
    Private Structure LARGE_INTEGER_PARTS
        Public LowPart As UInteger
        Public HighPart As UInteger
    End Structure
    ' matching win32 api structure for SHQueryRecycleBin function: cbSize as IntPtr is the DWORD
    ' with the padding that 64-bit Windows puts before the sizes (20 bytes in 32-bit, 24 in 64-bit)
    Private Structure SHQUERYRBINFO
        Public cbSize As IntPtr
        Public i64Size As LARGE_INTEGER_PARTS
        Public i64NumItems As LARGE_INTEGER_PARTS
    End Structure

    ''' <summary>
    ''' Holds one row for each location that measured above zero in the last Scan, with its Checked
    ''' flag; Clean reads Checked from here.
    ''' </summary>
    Public Results As DataTable
    ''' <summary>
    ''' Holds the candidates from LoadLocations; Scan goes through these rows in the order they were
    ''' added.
    ''' </summary>
    Private Locations As DataTable

    ''' <summary>
    ''' Holds only the three fixed paths added by LoadLocations, so discovered or configured paths
    ''' cannot duplicate them; it stays empty until LoadLocations runs.
    ''' </summary>
    Private KnownPaths As New List(Of String)
    ''' <summary>
    ''' The sum over every measured location in the last Scan, unchecked ones included, so it can
    ''' exceed what Clean frees.
    ''' </summary>
    Public TotalSize As Int64 = 0
    ''' <summary>
    ''' Filled by GetFolderSize from parallel workers under SyncLock; Scan trims it for each
    ''' unchecked location and Clean deletes every entry. Clean does not clear it.
    ''' </summary>
    Private FilesToDelete As List(Of String) = New List(Of String)
    ''' <summary>
    ''' Each subdirectory is added after its own contents have been walked, so within one branch
    ''' children come before parents, which lets Clean's non-recursive deletes empty the parents
    ''' first.
    ''' </summary>
    Private DirsToDelete As List(Of String) = New List(Of String)
    ' matching API call to query recycle bin properties 
    Private Declare Ansi Function QueryRecycleBin Lib "shell32.dll" Alias "SHQueryRecycleBinA" (ByVal p0 As String, ByRef p1 As SHQUERYRBINFO) As Int64
    ' matching API call to empty recycle bin 
    Private Declare Function EmptyRecycleBin Lib "shell32.dll" Alias "SHEmptyRecycleBinA" (ByVal p0 As Integer, ByVal p1 As String, ByVal p2 As Integer) As Integer
    ' matching API function for refresh recycle bin state from empty to full 
    Private Declare Function UpdateRecycleBinIcon Lib "shell32.dll" Alias "SHUpdateRecycleBinIcon" () As Integer


    ''' <summary>
    ''' Columns are added with no type, so they hold Strings: Checked becomes "True" or "False" text
    ''' and freedSpace the byte count as text, which Clean's late-bound comparison with True still
    ''' accepts.
    ''' </summary>
    Public Sub New()
        Me.Locations = New DataTable
        Me.Locations.Columns.Add(My.Resources.Number)
        Me.Locations.Columns.Add(My.Resources.Name)
        Me.Locations.Columns.Add(My.Resources.Location)


        Me.Results = New DataTable
        Me.Results.Columns.Add(My.Resources.Number)
        Me.Results.Columns.Add(My.Resources.Name)
        Me.Results.Columns.Add(My.Resources.Location)
        Me.Results.Columns.Add(My.Resources.Finished)
        Me.Results.Columns.Add(My.Resources.freedSpace)
        Me.Results.Columns.Add(My.Resources.Checked)

        Me.TotalSize = 0
    End Sub

    ''' <summary>
    ''' Rebuilds the list from scratch. Enumeration errors under an existing PathUserProfileAppData
    ''' are not caught here and reach the caller.
    ''' </summary>
    Public Function LoadLocations()
        ' Both stores are reset so that calling this again does not stack duplicate rows.
        Me.Locations.Clear()
        Me.KnownPaths.Clear()
        ' Rows.Add fills the columns in the order Number, Name, Location. This row's Location is
        ' the RecycleBIn marker that Scan and Clean match to use the shell32 bin calls instead of
        ' folder access.
        Me.Locations.Rows.Add(My.Resources.User, My.Resources.Temp, My.Resources.RecycleBIn)
        Me.Locations.Rows.Add(My.Resources.Microsoft, My.Resources.Visualstudio, My.Resources.Vsweb)
        Me.Locations.Rows.Add(My.Resources.Intel, My.Resources.Shader, My.Resources.PathIntelCache)
        ' The Name Python is what Clean checks before running its ProcessHelper steps.
        Me.Locations.Rows.Add(My.Resources.Python, My.Resources.Python, My.Resources.SearchAndDelete)
        ' Registers the fixed folder paths so the discovery below and AdditionalLocations skip
        ' them; RecycleBIn is not registered.
        Me.KnownPaths.Add(My.Resources.Vsweb)
        Me.KnownPaths.Add(My.Resources.PathIntelCache)
        Me.KnownPaths.Add(My.Resources.SearchAndDelete)
        ' Names of top-level directories under PathUserProfileAppData to skip, matched exactly and
        ' with case.
        Dim l_excludeDirectories() As String = {My.Resources.ExcludePackage, My.Resources.packages, My.Resources.nuget, My.Resources.ExcludeOther}
        If IO.Directory.Exists(My.Resources.PathUserProfileAppData) Then
        For Each l_fi As String In IO.Directory.EnumerateDirectories(My.Resources.PathUserProfileAppData, My.Resources.SearchAll, IO.SearchOption.TopDirectoryOnly)
            ' The last segment after splitting on backslash is the folder's own name; for example,
            ' a path ending in \abc gives abc.
            Dim l_parts As String() = l_fi.Split("\")
            Dim l_dirname As String = l_parts(l_parts.Count - 1)
            If Not l_excludeDirectories.Contains(l_dirname) Then


                If Not Me.KnownPaths.Contains(l_fi + My.Resources.PathSourceVS) Then


                    ' Added without checking that it exists; a missing folder measures zero in
                    ' Scan and gets no Results row.
                    Me.Locations.Rows.Add(My.Resources.File + l_dirname + My.Resources.Dir, My.Resources.AppData, l_fi + My.Resources.PathSourceVS)
                End If
                ' Each subfolder under l_fi + PAthLocal gets a row only when its PathVisualstudio
                ' child exists.
                For Each l_fi2 As String In IO.Directory.EnumerateDirectories(l_fi + My.Resources.PAthLocal, My.Resources.SearchAll, IO.SearchOption.TopDirectoryOnly)
                    Dim l_parts2 As String() = l_fi2.Split("\")
                    Dim l_dirname2 As String = l_parts2(l_parts2.Count - 1)
                    If IO.Directory.Exists(l_fi2 + My.Resources.PathVisualstudio) Then
                        If Not Me.KnownPaths.Contains(l_fi2 + My.Resources.PathVisualstudio) Then Me.Locations.Rows.Add(My.Resources.AppDataLocal + l_dirname2 + My.Resources.Dir, My.Resources.Cache, l_fi2 + My.Resources.PathVisualstudio)
                    End If
                Next
                ' The next three probes reuse l_path and add a row only when the folder exists and
                ' is not a known fixed path.
                Dim l_path As String = l_fi + My.Resources.PathNugetPackages
                If IO.Directory.Exists(l_path) Then
                    If Not Me.KnownPaths.Contains(l_path) Then Me.Locations.Rows.Add(My.Resources.AppDataNuget + l_dirname + My.Resources.Dir, My.Resources.Package, l_path)
                End If
                l_path = l_fi + My.Resources.PathVScomponents
                If IO.Directory.Exists(l_path) Then
                    If Not Me.KnownPaths.Contains(l_path) Then Me.Locations.Rows.Add(My.Resources.AppDataComponents + l_dirname + My.Resources.Dir, My.Resources.Components, l_path)
                End If
                l_path = l_fi + My.Resources.PathProjects
                If IO.Directory.Exists(l_path) Then
                    If Not Me.KnownPaths.Contains(l_path) Then Me.Locations.Rows.Add(My.Resources.AppDataProjects + l_dirname + My.Resources.Dir, My.Resources.Projects, l_path)
                End If
            End If
        Next
        End If

        ' Configured folders get the Name unknown, which Scan always marks checked; missing ones
        ' are skipped without notice.
        For Each loc As String In AppConfig.Options.Cleaner.AdditionalLocations
            If IO.Directory.Exists(loc) Then
                If Not Me.KnownPaths.Contains(loc) Then Me.Locations.Rows.Add(loc, My.Resources.unknown, loc)
            End If
        Next
        ' Returns True whenever it completes; failures surface as exceptions, not as False.
        Return True
    End Function

    ''' <summary>
    ''' Matches exactly, with case, against the fixed paths only.
    ''' </summary>
    Public Function IsKnownPath(pPath As String)
        If Me.KnownPaths.Contains(pPath) Then Return True
        Return False
    End Function

    Public Function Scan()
        ' Resetting all four stores makes Results and the delete lists describe this scan alone.
        Me.TotalSize = 0
        Me.Results.Clear()
        Me.FilesToDelete.Clear()
        Me.DirsToDelete.Clear()
        For Each l_row As DataRow In Me.Locations.Rows
            Dim l_count As Int64 = 0
            ' Counts taken before measuring mark where this location's entries begin. Example:
            ' with 40 files listed and 15 added by this folder, an unchecked result calls
            ' RemoveRange(40, 15).
            Dim l_files As Integer = Me.FilesToDelete.Count, l_dirs As Integer = Me.DirsToDelete.Count
            If l_row(My.Resources.Location) = My.Resources.RecycleBIn Then
                Try
                    Dim sh As SHQUERYRBINFO
                    ' cbSize must hold the structure's marshalled size before the call.
                    sh.cbSize = CType(Runtime.InteropServices.Marshal.SizeOf(sh), IntPtr)
                    ' The result code is not checked; size fields left unwritten stay zero in the
                    ' fresh local, so the bin measures 0 and gets no row.
                    QueryRecycleBin(My.Resources.drive, sh)
                    ' Example: HighPart 1 and LowPart 16 give 4294967296 + 16 = 4294967312 bytes.
                    l_count = (CLng(sh.i64Size.HighPart) << 32) Or sh.i64Size.LowPart
                Catch ex As Exception
                End Try
            ElseIf IO.Directory.Exists(l_row(My.Resources.Location)) Then
                ' True makes GetFolderSize recurse into subfolders and record them for deletion.
                l_count = Me.GetFolderSize(l_row(My.Resources.Location), True)
            End If
            Me.TotalSize += l_count
            ' Locations measuring zero, including a failed bin query or a missing folder, get no Results row and so
            ' are never checked.
            If l_count > 0 Then
                Dim nr As DataRow = Me.Results.NewRow
                nr(My.Resources.Number) = l_row(My.Resources.Number)
                nr(My.Resources.Location) = l_row(My.Resources.Location)
                nr(My.Resources.Name) = l_row(My.Resources.Name)
                ' Checked when the Name is among the configured cleaner locations or is unknown,
                ' as configured extra folders are.
                If AppConfig.Options.Cleaner.Locations.Contains(l_row(My.Resources.Name)) OrElse l_row(My.Resources.Name) = My.Resources.unknown Then
                    nr(My.Resources.Checked) = True
                Else
                    nr(My.Resources.Checked) = False
                    ' An unchecked location's files and folders are kept out of what Clean deletes.
                    Me.FilesToDelete.RemoveRange(l_files, Me.FilesToDelete.Count - l_files)
                    Me.DirsToDelete.RemoveRange(l_dirs, Me.DirsToDelete.Count - l_dirs)
                End If
                ' Finished shows the formatted size, and freedSpace shows the raw byte count.
                nr(My.Resources.Finished) = Me.FormatSize(l_count)
                nr(My.Resources.freedSpace) = l_count
                Me.Results.Rows.Add(nr)
            End If
        Next

        ' Returns True whenever the loop finishes.
        Return True
    End Function

    ''' <summary>
    ''' Returns the byte total of pPath's files, plus its subfolders when pAllDirsAlso is set, and
    ''' records every file and walked folder in the shared delete lists as it goes. GetFiles sits
    ''' outside the Try, so an unreadable pPath throws to the caller.
    ''' </summary>
    Public Function GetFolderSize(pPath As String, Optional pAllDirsAlso As Boolean = False) As Int64
        Dim l_count As Int64 = 0
        Dim l_List = IO.Directory.GetFiles(pPath)
        Try
            ' Files are measured in parallel; each add locks the list and the total is summed with
            ' Interlocked, since the workers run at the same time.
            Parallel.For(0, l_List.Length, Sub(i)
                                               Dim l_fi As New IO.FileInfo(l_List(i))
                                               Dim l_size As Int64 = l_fi.Length
                                               SyncLock Me.FilesToDelete
                                                   Me.FilesToDelete.Add(l_fi.FullName)
                                               End SyncLock
                                               Threading.Interlocked.Add(l_count, l_size)
                                           End Sub)
        Catch ex As Exception

        End Try
        ' A failing worker in the file loop ends it as an exception caught above, keeping the
        ' partial total; the folder pass below behaves the same way.
        Try
            If pAllDirsAlso Then
                Dim l_list2 = IO.Directory.GetDirectories(pPath)
                Dim l_count2 As Int64 = 0
                Parallel.For(0, l_list2.Length, Function(i)

                                                    ' Reparse points are neither walked nor listed, so
                                                    ' Clean never deletes through them.
                                                    If (IO.File.GetAttributes(l_list2(i)) And IO.FileAttributes.ReparsePoint) <> IO.FileAttributes.ReparsePoint Then
                                                        Threading.Interlocked.Add(l_count2, Me.GetFolderSize(l_list2(i), True))
                                                        SyncLock Me.DirsToDelete
                                                            Me.DirsToDelete.Add(l_list2(i))
                                                        End SyncLock
                                                        Return l_count2
                                                    Else
                                                        Return 0
                                                    End If
                                                End Function)
                Threading.Interlocked.Add(l_count, l_count2)
            End If
        Catch ex As Exception

        End Try

        Return l_count
    End Function


    ''' <summary>
    ''' Picks the unit by floor(log base 1024) and rounds to one decimal. Example: 1536 bytes gives
    ''' magnitude 1 and 1536/1024 = 1.5, so 1.5, Blank and the kb unit; -2048 gives -2 with the same
    ''' unit.
    ''' </summary>
    Public Shared Function FormatSize(pBytes As Long) As String
        Dim l_ss() As String = {My.Resources.B, My.Resources.kb, My.Resources.mib, My.Resources.gb, My.Resources.tb, My.Resources.pb, My.Resources.eb}
        ' Zero is handled first because the logarithm of 0 is negative infinity.
        If pBytes = 0 Then Return My.Resources.Zero & l_ss(0)
        Dim l_value As Int64 = Math.Abs(pBytes)
        ' The Int64 range reaches at most magnitude 6, the last index of l_ss.
        Dim l_mag As Integer = Convert.ToInt32(Math.Floor(Math.Log(l_value, 1024)))
        Dim l_adjustedSize As Double = Math.Round(l_value / (1024 ^ l_mag), 1)
        Return (Math.Sign(pBytes) * l_adjustedSize).ToString() & My.Resources.Blank & l_ss(l_mag)
    End Function

    ''' <summary>
    ''' True if any running process has this name, given without extension.
    ''' </summary>
    Private Function IsProcessRunning(pPname As String)
        If Process.GetProcessesByName(pPname).Count > 0 Then Return True
        Return False
    End Function

    ''' <summary>
    ''' Runs the actions for checked Results rows, then deletes what the last Scan listed, with each
    ''' step absorbing its own errors so one failure doesn't stop the rest. The lists are not
    ''' cleared, so a second call without Scan tries the same paths again.
    ''' </summary>
    Public Function Clean()
        Dim l_check As Boolean = False
        For Each l_dr As DataRow In Me.Results.Rows
            ' Only the recycle bin and Python rows have actions here; every other checked row is
            ' covered by the delete lists below.
            If l_dr(My.Resources.Checked) = True Then
                Try
                    If l_dr(My.Resources.Location) = My.Resources.RecycleBIn Then
                        ' No dialog, progress or sound.
                        EmptyRecycleBin(0, My.Resources.drive, SHERB_NOCONFIRMATION Or SHERB_NOPROGRESSUI Or SHERB_NOSOUND)
                        ' Continue For keeps the bin row out of the Python check.
                        UpdateRecycleBinIcon()
                        Continue For
                    End If
                Catch ex As Exception
                End Try
                Try
                    If l_dr(My.Resources.Name) = My.Resources.Python Then
                        ' Runs pathtoVSCode with closeVSCode and then openVSCode, and sets l_check
                        ' so the second pair runs after deletion.
                        ProcessHelper.Run(My.Resources.pathtoVSCode, My.Resources.closeVSCode)
                        ProcessHelper.Run(My.Resources.pathtoVSCode, My.Resources.openVSCode)
                        l_check = True
                    End If
                Catch ex As Exception
                End Try
            End If
        Next
        ' Files go first so that directories can be empty by the time they are tried.
        For Each lfile As String In Me.FilesToDelete
            Try
                IO.File.Delete(lfile)
            Catch ex As Exception

            End Try
        Next
        For Each lDir As String In Me.DirsToDelete
            Try
                ' Only directories with no files directly inside are tried; Directory.Delete
                ' without recursion also throws while subfolders remain, and the Catch absorbs
                ' that.
                If IO.Directory.GetFiles(lDir).Length = 0 Then IO.Directory.Delete(lDir)
            Catch ex As Exception

            End Try
        Next

        ' Runs after deletion, once per Clean however many Python rows were checked.
        If l_check Then
            Try
                ProcessHelper.Run(My.Resources.pathtoVSCode, My.Resources.closeVS)
                ProcessHelper.Run(My.Resources.pathtoVSCode, My.Resources.openVS)
            Catch ex As Exception

            End Try
        End If
        Return True
    End Function

End Class
End Namespace
