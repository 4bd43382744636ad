Namespace Literals
''' <summary>
''' The current-user registry keys and values the interface tweaks live in.
''' </summary>
Public Class Table
    ''' <summary>
    ''' Key paths here have no hive prefix and no leading backslash. Under the class summary's
    ''' current-user root they fit Registry.CurrentUser.OpenSubKey as given. Key paths and value
    ''' names are separate methods, and nothing here ties a value to its key, so each caller has to
    ''' pair them.
    ''' </summary>
    Public Shared Function ExplorerSettingsKey() As String
        Return "Software\Microsoft\Windows\CurrentVersion\Explorer\Advanced"
    End Function
    Public Shared Function TaskbarAnimationValue() As String
        Return "TaskbarAnimations"
    End Function
    Public Shared Function TaskbarPreviewDelayValue() As String
        Return "ExtendedUIHoverTime"
    End Function
    ''' <summary>
    ''' The DWM key, which goes with TaskbarPreviewValue. The two other taskbar value names have no
    ''' key method of their own.
    ''' </summary>
    Public Shared Function TaskbarPreviewKey() As String
        Return "Software\Microsoft\Windows\DWM"
    End Function
    Public Shared Function TaskbarPreviewValue() As String
        Return "EnableAeroPeek"
    End Function
    Public Shared Function ThumbnailCacheValue() As String
        Return "DisableThumbnailCache"
    End Function
    Public Shared Function ThumbnailCacheNetworkValue() As String
        Return "DisableThumbsDBOnNetworkFolders"
    End Function
    ''' <summary>
    ''' A Policies branch, apart from the Explorer keys above. It goes with the thumbnail cache
    ''' values.
    ''' </summary>
    Public Shared Function ThumbnailCachePolicyKey() As String
        Return "Software\Policies\Microsoft\Windows\Explorer"
    End Function
    Public Shared Function TransparencyKey() As String
        Return "Software\Microsoft\Windows\CurrentVersion\Themes\Personalize"
    End Function
    Public Shared Function TransparencyValue() As String
        Return "EnableTransparency"
    End Function
    Public Shared Function VisualEffectsKey() As String
        Return "Software\Microsoft\Windows\CurrentVersion\Explorer\VisualEffects"
    End Function
    Public Shared Function VisualEffectsValue() As String
        Return "VisualFXSetting"
    End Function
    ''' <summary>
    ''' On and off use two different value names, not two data values of one name.
    ''' </summary>
    Public Shared Function VisualEffectsOnFlag() As String
        Return "IconsOnly"
    End Function
    Public Shared Function VisualEffectsOffFlag() As String
        Return "ListviewAlphaSelect"
    End Function
    ''' <summary>
    ''' WindowAnimationKey is the WindowMetrics subkey of this same Desktop key.
    ''' </summary>
    Public Shared Function VisualEffectsMaskKey() As String
        Return "Control Panel\Desktop"
    End Function
    Public Shared Function VisualEffectsMaskValue() As String
        Return "UserPreferencesMask"
    End Function
    Public Shared Function WindowAnimationKey() As String
        Return "Control Panel\Desktop\WindowMetrics"
    End Function
    Public Shared Function WindowAnimationValue() As String
        Return "MinAnimate"
    End Function
End Class
End Namespace
