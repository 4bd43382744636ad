' Maps a set of toggle switches onto per-user registry values that govern Windows taskbar, window
' and visual effect behaviour, and records each switch state in Settings.Current.UI. On load the
' form reads the registry once to set the switches, then wires each ToggleSwitch to the shared
' change tracker. After that, every CheckedChanged handler writes or deletes the matching registry
' values first and then copies the new state into the settings object. The loading field is the
' shared state that keeps the initial read-back from turning into writes. The recommended button
' reuses the same handlers by setting each switch to checked.
Imports System.Drawing.Imaging
Imports System.ServiceProcess
Imports Microsoft.VisualBasic.ApplicationServices
Imports Microsoft.Win32
Imports System

Namespace JustABitFaster
Public Class frmInterface

    ''' <summary>
    ''' Starts True so that switches checked while reading the registry in the Load handler skip
    ''' their registry writes; the Load handler clears it once the switches reflect the current
    ''' state.
    ''' </summary>
    Dim loading As Boolean = True
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    ''' <summary>
    ''' Only ever sets switches to checked, so a switch whose registry condition does not match
    ''' keeps its designer state rather than being forced off.
    ''' </summary>
    Private Sub LoadInterfaceTab(sender As Object, e As EventArgs) Handles Me.Load
        ' The animation, preview and transparency switches count as on when the value compares
        ' equal to 0 through ValueEquals, which is the value their handlers write when checked.
        If AppModules.RegistryHelper.ValueEquals(AppModules.RegistryHelper.RootKey.CurrentUser, Literals.Table.ExplorerSettingsKey(), Literals.Table.TaskbarAnimationValue(), 0) Then btnTaskbarAnimation.Checked = True
        If AppModules.RegistryHelper.ValueEquals(AppModules.RegistryHelper.RootKey.CurrentUser, Literals.Table.WindowAnimationKey(), Literals.Table.WindowAnimationValue(), 0) Then btnWindowAnimation.Checked = True
        ' Visual effects count as on only when the stored value is exactly 3, the same number its
        ' handler writes; 0 or any other number leaves the switch as it is.
        If AppModules.RegistryHelper.GetValue(AppModules.RegistryHelper.RootKey.CurrentUser, Literals.Table.VisualEffectsKey(), Literals.Table.VisualEffectsValue()) = 3 Then btnVisualEffects.Checked = True
        If AppModules.RegistryHelper.ValueEquals(AppModules.RegistryHelper.RootKey.CurrentUser, Literals.Table.TaskbarPreviewKey(), Literals.Table.TaskbarPreviewValue(), 0) Then btnTaskbarPreview.Checked = True
        ' Only the cache value under the explorer key is read back, although its handler writes
        ' four values across two keys.
        If AppModules.RegistryHelper.GetValue(AppModules.RegistryHelper.RootKey.CurrentUser, Literals.Table.ExplorerSettingsKey(), Literals.Table.ThumbnailCacheValue()) = 1 Then btnThumbnailCache.Checked = True
        If AppModules.RegistryHelper.ValueEquals(AppModules.RegistryHelper.RootKey.CurrentUser, Literals.Table.TransparencyKey(), Literals.Table.TransparencyValue(), 0) Then btnTransparency.Checked = True

        ' Handlers are attached after the read-back above, so checking switches during load does
        ' not call MarkChanged; only changes made after this loop are tracked. Only direct
        ' children of the form are scanned, so a switch nested inside a container would not be
        ' wired.
        For Each ctrl As Control In Me.Controls
            If TypeOf (ctrl) Is Common.ToggleSwitch Then
                AddHandler CType(ctrl, Common.ToggleSwitch).CheckedChanged, AddressOf Common.ChangeTracker.Shared.GetInstance().MarkChanged
            End If
        Next
        ' From here on every CheckedChanged, including those raised by the recommended button,
        ' writes to the registry.
        loading = False
    End Sub

    ''' <summary>
    ''' Checked writes a DWord 0; unchecked deletes the value entirely instead of writing a nonzero
    ''' one, which the load check also reads as off because it no longer equals 0.
    ''' </summary>
    Private Sub btnTaskbarAnimation_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTaskbarAnimation.CheckedChanged
        If loading = False Then
            If btnTaskbarAnimation.Checked Then
                AppModules.RegistryHelper.SetValue(AppModules.RegistryHelper.RootKey.CurrentUser, Literals.Table.ExplorerSettingsKey(), Literals.Table.TaskbarAnimationValue(), RegistryValueKind.DWord, 0)
            Else
                AppModules.RegistryHelper.DeleteValue(AppModules.RegistryHelper.RootKey.CurrentUser, Literals.Table.ExplorerSettingsKey(), Literals.Table.TaskbarAnimationValue())
            End If
            Settings.Current.UI.TaskbarAnimation = btnTaskbarAnimation.Checked
        End If
    End Sub

    ''' <summary>
    ''' Checked writes two values: a DWord 50000 under the explorer key and a DWord 0 under the
    ''' preview key; unchecked deletes both. Only the second is read back on load.
    ''' </summary>
    Private Sub btnTaskbarPreview_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTaskbarPreview.CheckedChanged
        If loading = False Then
            If btnTaskbarPreview.Checked Then
                AppModules.RegistryHelper.SetValue(AppModules.RegistryHelper.RootKey.CurrentUser, Literals.Table.ExplorerSettingsKey(), Literals.Table.TaskbarPreviewDelayValue(), RegistryValueKind.DWord, 50000)
                AppModules.RegistryHelper.SetValue(AppModules.RegistryHelper.RootKey.CurrentUser, Literals.Table.TaskbarPreviewKey(), Literals.Table.TaskbarPreviewValue(), RegistryValueKind.DWord, 0)
            Else
                AppModules.RegistryHelper.DeleteValue(AppModules.RegistryHelper.RootKey.CurrentUser, Literals.Table.ExplorerSettingsKey(), Literals.Table.TaskbarPreviewDelayValue())
                AppModules.RegistryHelper.DeleteValue(AppModules.RegistryHelper.RootKey.CurrentUser, Literals.Table.TaskbarPreviewKey(), Literals.Table.TaskbarPreviewValue())
            End If
            Settings.Current.UI.TaskbarPreview = btnTaskbarPreview.Checked
        End If
    End Sub

    ''' <summary>
    ''' Same pattern as the taskbar animation switch, but against its own key: DWord 0 when checked,
    ''' value deleted when unchecked.
    ''' </summary>
    Private Sub btnWindowAnimation_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWindowAnimation.CheckedChanged
        If loading = False Then
            If btnWindowAnimation.Checked Then
                AppModules.RegistryHelper.SetValue(AppModules.RegistryHelper.RootKey.CurrentUser, Literals.Table.WindowAnimationKey(), Literals.Table.WindowAnimationValue(), RegistryValueKind.DWord, 0)
            Else
                AppModules.RegistryHelper.DeleteValue(AppModules.RegistryHelper.RootKey.CurrentUser, Literals.Table.WindowAnimationKey(), Literals.Table.WindowAnimationValue())
            End If
            Settings.Current.UI.WindowAnimation = btnWindowAnimation.Checked
        End If
    End Sub

    ''' <summary>
    ''' The two flags under the explorer key are always written as opposite values: on = 1 and off =
    ''' 0 when checked, on = 0 and off = 1 when unchecked.
    ''' </summary>
    Private Sub btnVisualEffects_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnVisualEffects.CheckedChanged
        If loading = False Then
            If btnVisualEffects.Checked Then
                AppModules.RegistryHelper.SetValue(AppModules.RegistryHelper.RootKey.CurrentUser, Literals.Table.VisualEffectsKey(), Literals.Table.VisualEffectsValue(), RegistryValueKind.DWord, 3)
                AppModules.RegistryHelper.SetValue(AppModules.RegistryHelper.RootKey.CurrentUser, Literals.Table.ExplorerSettingsKey(), Literals.Table.VisualEffectsOnFlag(), RegistryValueKind.DWord, 1)
                AppModules.RegistryHelper.SetValue(AppModules.RegistryHelper.RootKey.CurrentUser, Literals.Table.ExplorerSettingsKey(), Literals.Table.VisualEffectsOffFlag(), RegistryValueKind.DWord, 0)
                ' The binary mask is written only in the checked branch; unchecking leaves
                ' whatever mask is already stored in place.
                AppModules.RegistryHelper.SetValue(AppModules.RegistryHelper.RootKey.CurrentUser, Literals.Table.VisualEffectsMaskKey(), Literals.Table.VisualEffectsMaskValue(), RegistryValueKind.Binary, New Byte() _
                {&H9C, &H32, &H3, &H80, &H10, &H0, &H0, &H0})
            Else
                ' Writes 0 rather than deleting, so after unchecking the load check sees 0, which
                ' differs from 3, and leaves the switch unchanged.
                AppModules.RegistryHelper.SetValue(AppModules.RegistryHelper.RootKey.CurrentUser, Literals.Table.VisualEffectsKey(), Literals.Table.VisualEffectsValue(), RegistryValueKind.DWord, 0)
                AppModules.RegistryHelper.SetValue(AppModules.RegistryHelper.RootKey.CurrentUser, Literals.Table.ExplorerSettingsKey(), Literals.Table.VisualEffectsOnFlag(), RegistryValueKind.DWord, 0)
                AppModules.RegistryHelper.SetValue(AppModules.RegistryHelper.RootKey.CurrentUser, Literals.Table.ExplorerSettingsKey(), Literals.Table.VisualEffectsOffFlag(), RegistryValueKind.DWord, 1)
            End If
            Settings.Current.UI.OptimizeVisualEffects = btnVisualEffects.Checked
        End If
    End Sub

    ''' <summary>
    ''' The same cache and network value names are written under both the explorer key and the
    ''' policy key, all as 1 when checked and all as 0 when unchecked, so the four values always
    ''' move together.
    ''' </summary>
    Private Sub btnThumbnailCache_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnThumbnailCache.CheckedChanged
        If loading = False Then
            If btnThumbnailCache.Checked Then
                AppModules.RegistryHelper.SetValue(AppModules.RegistryHelper.RootKey.CurrentUser, Literals.Table.ExplorerSettingsKey(), Literals.Table.ThumbnailCacheValue(), RegistryValueKind.DWord, 1)
                AppModules.RegistryHelper.SetValue(AppModules.RegistryHelper.RootKey.CurrentUser, Literals.Table.ExplorerSettingsKey(), Literals.Table.ThumbnailCacheNetworkValue(), RegistryValueKind.DWord, 1)
                AppModules.RegistryHelper.SetValue(AppModules.RegistryHelper.RootKey.CurrentUser, Literals.Table.ThumbnailCachePolicyKey(), Literals.Table.ThumbnailCacheValue(), RegistryValueKind.DWord, 1)
                AppModules.RegistryHelper.SetValue(AppModules.RegistryHelper.RootKey.CurrentUser, Literals.Table.ThumbnailCachePolicyKey(), Literals.Table.ThumbnailCacheNetworkValue(), RegistryValueKind.DWord, 1)
            Else
                AppModules.RegistryHelper.SetValue(AppModules.RegistryHelper.RootKey.CurrentUser, Literals.Table.ExplorerSettingsKey(), Literals.Table.ThumbnailCacheValue(), RegistryValueKind.DWord, 0)
                AppModules.RegistryHelper.SetValue(AppModules.RegistryHelper.RootKey.CurrentUser, Literals.Table.ExplorerSettingsKey(), Literals.Table.ThumbnailCacheNetworkValue(), RegistryValueKind.DWord, 0)
                AppModules.RegistryHelper.SetValue(AppModules.RegistryHelper.RootKey.CurrentUser, Literals.Table.ThumbnailCachePolicyKey(), Literals.Table.ThumbnailCacheValue(), RegistryValueKind.DWord, 0)
                AppModules.RegistryHelper.SetValue(AppModules.RegistryHelper.RootKey.CurrentUser, Literals.Table.ThumbnailCachePolicyKey(), Literals.Table.ThumbnailCacheNetworkValue(), RegistryValueKind.DWord, 0)
            End If
            Settings.Current.UI.ThumbnailCache = btnThumbnailCache.Checked
        End If
    End Sub

    ''' <summary>
    ''' Inverted mapping: checked stores 0 and unchecked stores 1, matching the load check that
    ''' treats a value of 0 as on.
    ''' </summary>
    Private Sub btnTransparency_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTransparency.CheckedChanged
        If loading = False Then
            If btnTransparency.Checked Then
                AppModules.RegistryHelper.SetValue(AppModules.RegistryHelper.RootKey.CurrentUser, Literals.Table.TransparencyKey(), Literals.Table.TransparencyValue(), RegistryValueKind.DWord, 0)
            Else
                AppModules.RegistryHelper.SetValue(AppModules.RegistryHelper.RootKey.CurrentUser, Literals.Table.TransparencyKey(), Literals.Table.TransparencyValue(), RegistryValueKind.DWord, 1)
            End If
            Settings.Current.UI.Transparency = btnTransparency.Checked
        End If
    End Sub

    ''' <summary>
    ''' Each assignment raises CheckedChanged only if the switch's state actually changes, so
    ''' switches already on cause no registry writes. Any switch that does change goes through its
    ''' normal handler, which writes the registry and settings because loading is False, and through
    ''' the MarkChanged handler wired in Load.
    ''' </summary>
    Private Sub btnSetRecommended_Click(sender As Object, e As EventArgs) Handles btnSetRecommended.Click
        'Recommended
        btnTaskbarAnimation.Checked = True
        ' No ordering dependency exists between these switches, since each handler touches only
        ' its own keys and settings property.
        btnTaskbarPreview.Checked = True
        btnThumbnailCache.Checked = True
        btnTransparency.Checked = True
        btnVisualEffects.Checked = True
        btnWindowAnimation.Checked = True

    End Sub

End Class
End Namespace
