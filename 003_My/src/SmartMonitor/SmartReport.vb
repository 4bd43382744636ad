Namespace SmartMonitor
''' <summary>
''' The SMART report that SmartCheckJob.GetSmart returns, parsed. One block per drive: a line [key],
''' then Model=, Serial=, Temperature= (degrees Celsius), Ssd=0/1, Nvme=0/1, Failing=0/1 and any number
''' of Attribute=id,raw lines (raw value as 12 hex digits). Any other line throws.
''' </summary>
Public Class SmartReport
    Public Drives As New Dictionary(Of String, SmartDrive)

    Public Sub New(text As String)
        Dim drive As SmartDrive = Nothing
        For Each line In text.Split({vbCrLf, vbLf}, StringSplitOptions.RemoveEmptyEntries)
            If line.StartsWith("[") And line.EndsWith("]") Then
                drive = New SmartDrive
                Drives.Add(line.Substring(1, line.Length - 2), drive)
                Continue For
            End If
            Dim pair = line.Split({"="c}, 2)
            Select Case pair(0)
                Case "Model" : drive.Model = pair(1)
                Case "Serial" : drive.Serial = pair(1)
                Case "Temperature" : drive.Temperature = Integer.Parse(pair(1))
                Case "Ssd" : drive.IsSsd = pair(1) = "1"
                Case "Nvme" : drive.IsNvme = pair(1) = "1"
                Case "Failing" : drive.Failing = pair(1) = "1"
                Case "Attribute"
                    Dim values = pair(1).Split(","c)
                    drive.Attributes.Add(New SmartAttribute With {.Id = Integer.Parse(values(0)), .RawValue = values(1)})
                Case Else
                    Throw New FormatException(line)
            End Select
        Next
    End Sub
End Class

Public Class SmartDrive
    Public Model As String = ""
    Public Serial As String = ""
    Public Temperature As Integer
    Public IsSsd, IsNvme, Failing As Boolean
    Public Attributes As New List(Of SmartAttribute)
End Class

Public Class SmartAttribute
    Public Id As Integer
    Public RawValue As String
End Class
End Namespace
