Namespace JustABitFaster
''' <summary>
''' Hosts monitoring's starting point: the hosts file's current size and time, kept in the settings.
''' </summary>
Public Class UpdateFiles
    Public Sub UpdateFilesTemplate()
        Dim l_hosts As New 듧.호스트파일
        l_hosts.상태갱신()
    End Sub
End Class
End Namespace
