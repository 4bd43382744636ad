Imports System.ServiceProcess
Namespace 듧
''' <summary>
''' 프로그램 운영 정보: 숨긴 문자열 표, 공용 데이터 폴더와 설정 문서, 설치 여부, 서비스 존재 여부.
''' </summary>
Public NotInheritable Class 운영자

    ''' <summary>숨긴 문자열 표 (a.m과 같은 표).</summary>
    Public Class 환경변수
        Inherits a.m
    End Class

    Public NotInheritable Class 프로그램
        ''' <summary>세 프로그램이 함께 쓰는 데이터 폴더 (구분자로 끝남).</summary>
        Public Shared ReadOnly Property 설치경로 As String
            Get
                Return JustABitFaster.Service.AppConfiguration.DataFolder
            End Get
        End Property

        Public Shared ReadOnly Property 설정 As JustABitFaster.Settings
            Get
                Return JustABitFaster.Settings.Current
            End Get
        End Property

        Public Shared Sub 설정저장()
            JustABitFaster.Settings.SaveSettings()
        End Sub
    End Class

    Public NotInheritable Class 설치
        ''' <summary>서비스 실행 파일이 프로그램 옆에 있으면 설치된 것.</summary>
        Public Shared Function 확인() As Boolean
            Return IO.File.Exists(IO.Path.Combine(Application.StartupPath, "JustABitFaster.Service.exe"))
        End Function
    End Class

    Public Shared Function 서비스존재(이름 As String) As Boolean
        Try
            Return ServiceController.GetServices().Any(Function(서비스) 서비스.ServiceName = 이름)
        Catch ex As Exception
            Return False
        End Try
    End Function

End Class
End Namespace
