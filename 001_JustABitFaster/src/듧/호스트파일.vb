Imports System.IO
Imports System.Text.RegularExpressions
Imports System.ServiceProcess
Imports System.Runtime.InteropServices
Imports System.Text
Namespace 듧
Public Class 호스트파일

    ''' <summary>
    ''' The file that is read, backed up and rewritten; the backup path is in the same system
    ''' folder.
    ''' </summary>
    Private 호스트경로 As String = System.Environment.GetFolderPath(System.Environment.SpecialFolder.System) & 운영자.환경변수.듐든

    Private 백업경로 As String = System.Environment.GetFolderPath(System.Environment.SpecialFolder.System) & 운영자.환경변수.듐득
    Private 복사경로 As String = 운영자.프로그램.설치경로 & 운영자.환경변수.듐뒂

    ''' <summary>
    ''' 목록 holds one row per loaded entry; 크기 and 수정시각 record the file's length and last write time
    ''' after each read or save.
    ''' </summary>
    Public 목록 As New Data.DataTable, 크기 As Long, 수정시각 As DateTime


    Public Sub New()
        '호스트 파일을 읽어 데이터테이블에 저장
        목록.Columns.Add(운영자.환경변수.듐듗, GetType(Boolean))
        목록.Columns.Add(운영자.환경변수.들듧)
        목록.Columns.Add(운영자.환경변수.들듐)
        목록.Columns.Add(운영자.환경변수.들들)

        Using 읽기 As New StreamReader(호스트경로)
            Dim 줄 As String = 읽기.ReadLine
            Do While Not 줄 Is Nothing
                Dim 사용 As Boolean = True
                ' A line that starts with the configured marker loads as a disabled entry, and
                ' that one leading character is removed before matching.
                If 줄.StartsWith(운영자.환경변수.들듚) Then 사용 = False : 줄 = 줄.Remove(0, 1)
                Dim 일치 As Match = Regex.Match(줄, 운영자.환경변수.들뒾)
                If 일치.Groups.Count >= 2 Then
                    ' Entries whose group value equals either configured value are kept out of the
                    ' table, so 저장 does not write them back as rows.
                    If Not (일치.Groups(운영자.환경변수.들듄).Value = 운영자.환경변수.들뒁 Or 일치.Groups(운영자.환경변수.들듄).Value = 운영자.환경변수.들뒇) Then
                        Dim 설명 As String = 일치.Groups(운영자.환경변수.들들).Value.ToString
                        If 설명.Length > 0 Then 설명 = 설명.Remove(0, 1).Trim
                        목록.Rows.Add(사용, 일치.Groups(운영자.환경변수.들듐).Value, 일치.Groups(운영자.환경변수.들듄).Value, 설명)
                    End If
                End If
                줄 = 읽기.ReadLine
            Loop
        End Using
        크기 = New FileInfo(호스트경로).Length
        수정시각 = New FileInfo(호스트경로).LastWriteTime
    End Sub

    Public Function 찾기(주소 As String, ByRef 위치 As Integer)
        ' A linear scan returns True on the first matching row; 위치 stays unchanged when nothing
        ' matches.
        For Each 행 As Data.DataRow In 목록.Rows
            If 행(운영자.환경변수.들듧) = 주소 Then
                위치 = 목록.Rows.IndexOf(행)
                Return True
            End If
        Next
        Return False
    End Function

    Public Function 추가(주소 As String, 호스트 As String, 설명 As String, 사용 As Boolean)
        Try
            Dim 위치 As Integer = 0
            ' A duplicate address is refused with False, and so is any exception while building
            ' the row.
            If 찾기(주소, 위치) Then Return False
            Dim 행 As Data.DataRow = 목록.NewRow
            행(운영자.환경변수.들듧) = 주소 : 행(운영자.환경변수.들듐) = 호스트 : 행(운영자.환경변수.들들) = 설명 : 행(운영자.환경변수.듐듗) = 사용
            목록.Rows.Add(행)
        Catch ex As Exception
            Return False
        End Try
        Return True
    End Function

    Public Function 수정(위치 As Integer, 주소 As String, 호스트 As String, 설명 As String, 사용 As Boolean)
        Try
            Dim 찾은위치 As Integer
            ' A row may keep its own address; only a match in another row is rejected, and an
            ' out-of-range 위치 throws and yields False.
            If 찾기(주소, 찾은위치) AndAlso 위치 <> 찾은위치 Then Return False
            목록.Rows(위치)(운영자.환경변수.듐듗) = 사용 : 목록.Rows(위치)(운영자.환경변수.들듧) = 주소 : 목록.Rows(위치)(운영자.환경변수.들듐) = 호스트 : 목록.Rows(위치)(운영자.환경변수.들들) = 설명
        Catch ex As Exception
            Return False
        End Try
        Return True
    End Function

    Public Function 삭제(주소 As String)
        Try
            Dim 위치 As Integer
            ' Returns True whether or not the address existed.
            If 찾기(주소, 위치) Then 목록.Rows.RemoveAt(위치)
        Catch ex As Exception
            Return False
        End Try
        Return True
    End Function

    Public Sub 상태갱신()
        크기 = New FileInfo(호스트경로).Length
        수정시각 = New FileInfo(호스트경로).LastWriteTime
        운영자.프로그램.설정.Hosts.Size = 크기
        운영자.프로그램.설정.Hosts.Timestamp = 수정시각
        운영자.프로그램.설정저장()
    End Sub

    Public Function 저장()
        Try
            ' The current file is copied over the backup before the rewrite, so the previous
            ' contents survive a failed write.
            File.Copy(호스트경로, 백업경로, True)
            Using 쓰기 As New StreamWriter(호스트경로)
                쓰기.WriteLine(운영자.환경변수.들뒨)
                쓰기.WriteLine(운영자.환경변수.들뒍)
                쓰기.WriteLine(운영자.환경변수.듐듂)
                For Each 행 As Data.DataRow In 목록.Rows
                    Dim 줄 As New StringBuilder
                    ' Disabled rows get the marker prefix, the inverse of the stripping in the
                    ' constructor; a description is appended only when non-blank.
                    If 행(운영자.환경변수.듐듗) = False Then 줄.Append(운영자.환경변수.들뒅)
                    줄.Append(행(운영자.환경변수.들듧)).Append(운영자.환경변수.들듽)
                    줄.Append(행(운영자.환경변수.들듐))
                    If 행(운영자.환경변수.들들).ToString.Trim.Length > 0 Then
                        줄.Append(운영자.환경변수.들듽).Append(운영자.환경변수.들뒅 & 행(운영자.환경변수.들들))
                    End If
                    쓰기.WriteLine(줄.ToString)
                Next
                쓰기.WriteLine()
            End Using

            File.Copy(호스트경로, 복사경로, True)

            상태갱신()

            Try
                ' If the program is installed and the named service exists and is running, it is
                ' stopped and started again; WaitForStatus has no timeout, so this blocks until
                ' the service stops, and a stopped service stays stopped. Errors here are
                ' swallowed, so the save still returns True.
                If 운영자.설치.확인() AndAlso 운영자.서비스존재(운영자.환경변수.들듿) Then
                    Dim 서비스 As New ServiceController(운영자.환경변수.들듿)
                    If 서비스.Status = ServiceControllerStatus.Running Then
                        서비스.Stop()
                        서비스.WaitForStatus(ServiceControllerStatus.Stopped)
                        서비스.Start()
                    End If
                End If
            Catch ex As Exception

            End Try
        Catch ex As Exception
            Return False
        End Try
        Return True
    End Function

End Class
End Namespace
