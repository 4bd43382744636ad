Imports Microsoft.Win32

Namespace JustABitFaster
''' <summary>The licence states, numbered as Activation.Status.</summary>
Public Enum LicenseState
    Unknown = -1
    Inactive = 0
    Active = 1
    Blocked = 2
    Trial = 3
    [Error] = 4
End Enum

''' <summary>
''' The Settings page's name for the licence: each member hands over to one Activation instance.
''' </summary>
Public Module License
    Private ReadOnly Licence As New Activation

    ''' <summary>True only for an activated licence (reloads the licence file).</summary>
    Public Function CheckLicense() As Boolean
        Return Licence.IsLicensed()
    End Function

    Public ReadOnly Property iCurrentState As LicenseState
        Get
            Return CType(Licence.Status, LicenseState)
        End Get
    End Property

    Public Property strLicenseKey As String
        Get
            Return Licence.LicenseKey
        End Get
        Set(value As String)
            Licence.LicenseKey = value
        End Set
    End Property

    Public Function SaveLicense() As Boolean
        Return Licence.SaveLicense()
    End Function

    ''' <summary>
    ''' Asks the licence server. An activation is written to the licence file; a refusal shows the
    ''' server's message.
    ''' </summary>
    Public Function ActivateLicense() As Boolean
        If Licence.Activate() Then Return Licence.SaveLicense()
        If Licence.ServerMessage.Length > 0 Then MsgBox(Licence.ServerMessage, MsgBoxStyle.Exclamation)
        Return False
    End Function

    Public Function RemoveLicense() As Boolean
        Return Licence.Deactivate()
    End Function

    ''' <summary>Records the day the licence key was entered, under the current user.</summary>
    Public Sub CreateDateLicRegKey()
        Registry.CurrentUser.CreateSubKey("Software\JustABitFaster").SetValue("LicenseDate", Date.Today.ToString("yyyy-MM-dd"))
    End Sub
End Module
End Namespace
