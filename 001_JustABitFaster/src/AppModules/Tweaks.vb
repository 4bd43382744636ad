Imports Microsoft.Win32
Imports AppModules

Namespace JustABitFaster
''' <summary>
''' The SSD page's registry and command helpers. Registry access goes through RegistryHelper, whose
''' results (Object: True, False or the value read) these pass on.
''' </summary>
Public Module Tweaks

    Public Enum RegType As Integer
        HKLM = RegistryHelper.RootKey.LocalMachine
        HKCU = RegistryHelper.RootKey.CurrentUser
    End Enum

    ''' <summary>
    ''' With Value: writes it, of kind RegType_S or else DWord, and returns whether that worked.
    ''' Without Value but with RegType_S: returns whether the value already equals RegType_S.
    ''' With neither: returns the value read. A key that is Nothing or missing is reported and gives
    ''' False.
    ''' </summary>
    Public Function RegTweak(hive As RegType, key As String, name As String, Optional RegType_S As Object = Nothing, Optional Value As Object = Nothing) As Object
        Dim root = CType(hive, RegistryHelper.RootKey)
        If key Is Nothing OrElse Not RegistryHelper.KeyExists(root, key) Then
            Debug.WriteLine("RegTweak: registry key not found: " & key)
            Return False
        End If
        If Value IsNot Nothing Then Return RegistryHelper.SetValue(root, key, name, If(RegType_S, RegistryValueKind.DWord), Value)
        If RegType_S IsNot Nothing Then Return RegistryHelper.ValueEquals(root, key, name, RegType_S)
        Return RegistryHelper.GetValue(root, key, name)
    End Function

    Public Function RegDelete(hive As RegType, key As String, name As String) As Object
        Return RegistryHelper.DeleteValue(CType(hive, RegistryHelper.RootKey), key, name)
    End Function

    ''' <summary>
    ''' Runs Windows' schtasks with these arguments and returns its output.
    ''' </summary>
    Public Function SCHTask(args As String) As String
        Return RunProgram("schtasks", args)
    End Function

    ''' <summary>
    ''' Runs a command line through cmd /c and returns its output.
    ''' </summary>
    Public Function CMDTask(args As String) As String
        Return RunProgram("cmd", "/c " & args)
    End Function

    ''' <summary>
    ''' Runs a program without a window and waits for it. A program that cannot be started is
    ''' reported and gives an empty output.
    ''' </summary>
    Private Function RunProgram(fileName As String, args As String) As String
        Try
            Using p = Process.Start(New ProcessStartInfo(fileName, args) With {.UseShellExecute = False, .CreateNoWindow = True, .RedirectStandardOutput = True})
                Dim output = p.StandardOutput.ReadToEnd()
                p.WaitForExit()
                Return output
            End Using
        Catch ex As ComponentModel.Win32Exception
            Debug.WriteLine(fileName & " could not be started: " & ex.Message)
            Return ""
        End Try
    End Function

End Module
End Namespace
