' Wraps Microsoft.Win32 registry access in shared functions that map a RootKey to one of five
' hives, open the named subkey, act on it and close it again, apart from the key CreateKey hands
' back. Results come back as Object: mostly True or False, while CreateKey returns the opened
' RegistryKey and GetValue the stored data, each falling back to False on failure. Exceptions
' caught inside a Try are turned into False rather than rethrown, so callers must test the
' returned value. ValueEquals reads through GetValue and compares its result.
Imports Microsoft.Win32


Namespace AppModules
Public Class RegistryHelper
    ''' <summary>
    ''' The values only select a branch in each Select Case. A number outside 0 to 4 cast to RootKey
    ''' matches no branch, so KeyExists returns False and DeleteKey deletes nothing yet returns
    ''' True. The other functions call a member on Nothing and return False.
    ''' </summary>
    Public Enum RootKey As Integer
        LocalMachine = 0
        CurrentUser = 1
        CurrentConfig = 2


        ClassesRoot = 3
        Users = 4
    End Enum
    Public Shared Function KeyExists(
root As RootKey,
keyPath As String
) As Object
        ' Typed Object, so the Close call below is late-bound, which requires Option Strict Off.
        Dim key As Object = Nothing
        Select Case root
            Case RootKey.LocalMachine
                key = Registry.LocalMachine.OpenSubKey(keyPath)
            Case RootKey.CurrentUser
                key = Registry.CurrentUser.OpenSubKey(keyPath)
            Case RootKey.ClassesRoot
                key = Registry.ClassesRoot.OpenSubKey(keyPath)
            Case RootKey.CurrentConfig
                key = Registry.CurrentConfig.OpenSubKey(keyPath)
            Case RootKey.Users
                key = Registry.Users.OpenSubKey(keyPath)
        End Select
        ' There is no Try block here, so exceptions from OpenSubKey reach the caller. The key is
        ' opened read-only, and closed again.
        If key Is Nothing Then Return False
        key.Close()
        Return True
    End Function
    ''' <summary>
    ''' Opens keyPath writable, then creates subKeyName under it, or opens it if it already exists.
    ''' The new key is returned still open, so the caller must close it. A missing parent makes
    ''' OpenSubKey give Nothing, and the CreateSubKey call on it throws and yields False.
    ''' </summary>
    Public Shared Function CreateKey(
root As RootKey,
keyPath As String,
subKeyName As String
) As Object
        Dim parentKey As RegistryKey = Nothing
        Dim newKey As Object = Nothing
        Try
            Select Case root
                Case RootKey.LocalMachine
                    parentKey = Registry.LocalMachine.OpenSubKey(keyPath, True)
                Case RootKey.CurrentUser
                    parentKey = Registry.CurrentUser.OpenSubKey(keyPath, True)
                Case RootKey.ClassesRoot
                    parentKey = Registry.ClassesRoot.OpenSubKey(keyPath, True)
                Case RootKey.CurrentConfig
                    parentKey = Registry.CurrentConfig.OpenSubKey(keyPath, True)
                Case RootKey.Users
                    parentKey = Registry.Users.OpenSubKey(keyPath, True)
            End Select
            newKey = parentKey.CreateSubKey(subKeyName)
        Catch ex As Exception
            Return False
        Finally
            ' Only the parent handle is closed here; newKey stays open for the caller.
            If parentKey IsNot Nothing Then parentKey.Close()
        End Try
        Return newKey
    End Function
    Public Shared Function DeleteKey(
root As RootKey,
keyPath As String
) As Object
        Try
            Select Case root
                Case RootKey.LocalMachine
                    ' DeleteSubKeyTree removes the key with all its subkeys and values. A key that
                    ' does not exist makes it throw, which is reported as False.
                    Registry.LocalMachine.DeleteSubKeyTree(keyPath)
                Case RootKey.CurrentUser
                    Registry.CurrentUser.DeleteSubKeyTree(keyPath)
                Case RootKey.ClassesRoot
                    Registry.ClassesRoot.DeleteSubKeyTree(keyPath)
                Case RootKey.CurrentConfig
                    Registry.CurrentConfig.DeleteSubKeyTree(keyPath)
                Case RootKey.Users
                    Registry.Users.DeleteSubKeyTree(keyPath)
            End Select
        Catch ex As Exception
            Return False
        End Try
        Return True
    End Function
    Public Shared Function DeleteValue(
root As RootKey,
keyPath As String,
valueName As String
) As Object
        ' Needs both the key and the value to exist. A missing key leaves key as Nothing, and a
        ' missing value makes DeleteValue throw; either ends in False.
        Dim key As RegistryKey = Nothing
        Try
            Select Case root
                Case RootKey.LocalMachine
                    key = Registry.LocalMachine.OpenSubKey(keyPath, True)
                Case RootKey.CurrentUser
                    key = Registry.CurrentUser.OpenSubKey(keyPath, True)
                Case RootKey.ClassesRoot
                    key = Registry.ClassesRoot.OpenSubKey(keyPath, True)
                Case RootKey.CurrentConfig
                    key = Registry.CurrentConfig.OpenSubKey(keyPath, True)
                Case RootKey.Users
                    key = Registry.Users.OpenSubKey(keyPath, True)
            End Select
            key.DeleteValue(valueName)
        Catch ex As Exception
            Return False
        Finally
            If key IsNot Nothing Then key.Close()
        End Try
        Return True
    End Function
    Public Shared Function SetValue(
root As RootKey,
keyPath As String,
valueName As String,
valueKind As RegistryValueKind,
value As Object
) As Object
        ' Writes only into an existing key, since keyPath is opened rather than created. The value
        ' must fit valueKind: DWord with 5 stores 5, while DWord with a non-numeric string throws
        ' and returns False.
        Dim key As RegistryKey = Nothing
        Try
            Select Case root
                Case RootKey.LocalMachine
                    key = Registry.LocalMachine.OpenSubKey(keyPath, True)
                Case RootKey.CurrentUser
                    key = Registry.CurrentUser.OpenSubKey(keyPath, True)
                Case RootKey.ClassesRoot
                    key = Registry.ClassesRoot.OpenSubKey(keyPath, True)
                Case RootKey.CurrentConfig
                    key = Registry.CurrentConfig.OpenSubKey(keyPath, True)
                Case RootKey.Users
                    key = Registry.Users.OpenSubKey(keyPath, True)
            End Select
            key.SetValue(valueName, value, valueKind)
        Catch ex As Exception
            Return False
        Finally
            If key IsNot Nothing Then key.Close()
        End Try
        Return True
    End Function
    Public Shared Function GetValue(
root As RootKey,
keyPath As String,
valueName As String
) As Object
        ' There are three outcomes: the stored data, Nothing when the key opens but holds no such
        ' value, or False when the key cannot be opened or read. The key is opened read-only.
        Dim result As Object
        Dim key As RegistryKey = Nothing
        Try
            Select Case root
                Case RootKey.LocalMachine
                    key = Registry.LocalMachine.OpenSubKey(keyPath)
                Case RootKey.CurrentUser
                    key = Registry.CurrentUser.OpenSubKey(keyPath)
                Case RootKey.ClassesRoot
                    key = Registry.ClassesRoot.OpenSubKey(keyPath)
                Case RootKey.CurrentConfig
                    key = Registry.CurrentConfig.OpenSubKey(keyPath)
                Case RootKey.Users
                    key = Registry.Users.OpenSubKey(keyPath)
            End Select
            result = key.GetValue(valueName)
        Catch ex As Exception
            result = False
        Finally
            If key IsNot Nothing Then key.Close()
        End Try
        Return result
    End Function
    Public Shared Function ValueEquals(
root As RootKey,
keyPath As String,
valueName As String,
expected As Object
) As Object
        Try
            ' GetValue returns False rather than Nothing when the key cannot be opened, and the
            ' registry holds no Boolean values, so both mean there is nothing to compare.
            Dim current As Object = GetValue(root, keyPath, valueName)
            If current Is Nothing OrElse TypeOf current Is Boolean Then
                Return False
            End If
            ' Both operands are Object, so the comparison is late-bound and follows VB conversion
            ' rules. A stored DWORD 5 matches an expected Integer 5, and operands that cannot be
            ' converted throw, which the Catch turns into False.
            If current = expected Then
                Return True
            End If
        Catch ex As Exception
            Return False
        End Try
        Return False
    End Function

End Class
End Namespace
