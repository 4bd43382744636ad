Imports System.Text
Imports System.Security.Cryptography
Imports System.IO
Namespace 듧
Public NotInheritable Class 암호

    Private 삼중DES As New TripleDESCryptoServiceProvider '복호화와 암호화를 수행하는 클래스
    Private MD5해시기 As New MD5CryptoServiceProvider '해시 함수
    Private 키문자열 As String = 운영자.환경변수.듐뒜

    ''' <summary>
    ''' MD5 of the ASCII bytes gives a 16-byte digest, a length TripleDES accepts as a key, so it is
    ''' used directly as the key.
    ''' </summary>
    Public Function 키해시(문자열 As String) As Byte()
        Return MD5해시기.ComputeHash(Encoding.ASCII.GetBytes(문자열))
    End Function

    Public Function 암호화(문자열 As String) As String
        ' Empty input skips encryption and returns a configured value; a Nothing input fails on
        ' Length before this check.
        If 문자열.Length = 0 Then Return 운영자.환경변수.듐듂
        삼중DES.Key = 키해시(키문자열)
        삼중DES.Mode = CipherMode.ECB '블럭사이퍼 운영방식 설정 ECB,CBC,CFB,CTR,OFB
        Dim 바이트 As Byte() = Encoding.ASCII.GetBytes(문자열)
        ' Padding fills the last 8-byte block, so a 5-character input gives 8 cipher bytes and 12
        ' Base64 characters; ASCII encoding first turns non-ASCII characters into question marks.
        Return Convert.ToBase64String(삼중DES.CreateEncryptor().TransformFinalBlock(바이트, 0, 바이트.Length))
    End Function

    Public Function 복호화(문자열 As String) As String
        If 문자열.Length = 0 Then Return 운영자.환경변수.듐듂
        Try
            삼중DES.Key = 키해시(키문자열)
            삼중DES.Mode = CipherMode.ECB '블럭사이퍼 운영방식 설정 ECB,CBC,CFB,CTR,OFB
            Dim 바이트 As Byte() = System.Convert.FromBase64String(문자열)
            Return Encoding.ASCII.GetString(삼중DES.CreateDecryptor().TransformFinalBlock(바이트, 0, 바이트.Length))
        Catch 오류 As Exception
            ' Bad Base64, a wrong key or bad padding all end here, and the Boolean False is
            ' converted to the String result.
            Return False
        End Try
    End Function

    Public Function MD5문자열(문자열 As String) As String
        Dim 결과 As System.Text.StringBuilder
        Using 해시 As MD5 = System.Security.Cryptography.MD5.Create
            Dim 바이트 As Byte() = 해시.ComputeHash(Encoding.UTF8.GetBytes(문자열))
            결과 = New System.Text.StringBuilder()
            ' Each of the 16 digest bytes is formatted with the configured format string and
            ' appended in order.
            For 인덱스 = 0 To 바이트.Length - 1
                결과.Append(바이트(인덱스).ToString(운영자.환경변수.듐딀))
            Next
        End Using
        Return 결과.ToString
    End Function

    Public Shared Function SHA256문자열(값 As Object) As String
        Dim 해시기 As SHA256 = SHA256.Create()

        ' 값 is late-bound to String for GetBytes; the 32-byte SHA-256 digest is then formatted
        ' like the MD5 one.
        Dim 입력 As Byte() = System.Text.Encoding.UTF8.GetBytes(값)

        Dim 바이트 As Byte() = 해시기.ComputeHash(입력)
        Dim 결과 As New StringBuilder()
        For 인덱스 As Integer = 0 To 바이트.Length - 1
            결과.Append(바이트(인덱스).ToString(운영자.환경변수.듐딀))
        Next

        Return 결과.ToString
    End Function

End Class
End Namespace
