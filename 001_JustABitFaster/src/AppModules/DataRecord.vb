' Plain container of seven public Integer fields and four public String fields, with no
' constructor, validation or behaviour.
Namespace AppModules
Public Class DataRecord

    Public IntValue1 As Integer
    Public TextValue1 As String
    Public IntValue2 As Integer
    Public IntValue3 As Integer
    Public IntValue4 As Integer
    Public IntValue5 As Integer
    Public IntValue6 As Integer
    Public TextValue2 As String

    Public TextValue3 As String
    Public IntValue7 As Integer

    Public TextValue4 As String
End Class
End Namespace
