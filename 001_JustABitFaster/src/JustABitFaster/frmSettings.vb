' Settings dialog that shows the monitoring toggles, gates each one behind the licence check, and
' activates or removes the licence key. Load copies the saved monitoring flags into the toggles.
' Each toggle's handler writes its state straight back into the shared settings object. Closing
' saves those settings and, for a licensed copy, turns the main form's optimisation features on or
' off depending on whether any toggle is still on. A licence change ends with the program quitting
' and starting itself again.
Imports FontAwesome.Sharp
Imports System.ComponentModel
Imports Microsoft.Win32

Namespace JustABitFaster
Public Class frmSettings
    ''' <summary>
    ''' Set to True by UpdateFiles_ControlChanged once any top-level toggle changes after Load has
    ''' finished.
    ''' </summary>
    Dim frmSettingsRestartCustomization As Boolean = False
    ''' <summary>
    ''' Evaluated once, when the form is constructed. A licence activated or removed in this dialog
    ''' does not change the gating until the program restarts, which the licence button forces.
    ''' </summary>
    Dim booLicenseValid As Boolean = CBool(JustABitFaster.License.CheckLicense())

    Private Sub frmSettings_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub

    Private Sub LinkLabel1_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        System.Diagnostics.Process.Start("https://www.justabitfaster.example/license")
    End Sub

    ''' <summary>
    ''' An unlicensed attempt to turn this on sets Checked back to False, which raises this handler
    ''' again. On that second pass the guard fails, so False is written to the setting, and only
    ''' then does the first pass show the message and exit.
    ''' </summary>
    Private Sub btnPrivacy_CheckedChanged(sender As Object, e As EventArgs) Handles btnPrivacy.CheckedChanged
        If booLicenseValid = False And btnPrivacy.Checked = True Then
            btnPrivacy.Checked = False
            MsgBox(My.Resources.C_MSG_BOX_PREMIUM_FEATURE, MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        JustABitFaster.Settings.Current.Monitoring.Privacy = btnPrivacy.Checked
    End Sub

    Private Sub btnOptimization_CheckedChanged(sender As Object, e As EventArgs) Handles btnOptimization.CheckedChanged
        If booLicenseValid = False And btnOptimization.Checked = True Then
            btnOptimization.Checked = False
            MsgBox(My.Resources.C_MSG_BOX_PREMIUM_FEATURE, MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        JustABitFaster.Settings.Current.Monitoring.Optimization = btnOptimization.Checked
    End Sub

    Private Sub btnHosts_CheckedChanged(sender As Object, e As EventArgs) Handles btnHosts.CheckedChanged
        If booLicenseValid = False And btnHosts.Checked = True Then
            btnHosts.Checked = False
            MsgBox(My.Resources.C_MSG_BOX_PREMIUM_FEATURE, MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        JustABitFaster.Settings.Current.Monitoring.Hosts = btnHosts.Checked
    End Sub

    Private Sub btnCleaner_CheckedChanged(sender As Object, e As EventArgs) Handles btnCleaner.CheckedChanged
        ' Same gate as the other toggles. Here the bare Checked value stands in for the explicit
        ' "= True" comparison.
        If booLicenseValid = False And btnCleaner.Checked Then
            btnCleaner.Checked = False
            MsgBox(My.Resources.C_MSG_BOX_PREMIUM_FEATURE, MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        JustABitFaster.Settings.Current.Monitoring.Cleaner = btnCleaner.Checked
    End Sub

    Private Sub frmSettings_Load(sender As Object, e As EventArgs) Handles Me.Load

        ' These assignments raise the CheckedChanged handlers above, so each loaded value passes
        ' the same licence gate and is written back to the settings.
        btnPrivacy.Checked = JustABitFaster.Settings.Current.Monitoring.Privacy
        btnOptimization.Checked = JustABitFaster.Settings.Current.Monitoring.Optimization
        btnHosts.Checked = JustABitFaster.Settings.Current.Monitoring.Hosts
        btnCleaner.Checked = JustABitFaster.Settings.Current.Monitoring.Cleaner
        btnDriveHealth.Checked = JustABitFaster.Settings.Current.Monitoring.DriveHealth
        btnDriveTemperature.Checked = JustABitFaster.Settings.Current.Monitoring.DriveTemperature

        If JustABitFaster.License.iCurrentState = LicenseState.Active Then
            txtLicenseKey.Texts = JustABitFaster.License.strLicenseKey
            txtLicenseKey.ReadOnly = True
            btnLicenseAction.Text = My.Resources.License_Remove
        Else
            ' Any licence state other than Active forces every toggle off. Through the handlers,
            ' this also clears the stored monitoring flags.
            btnPrivacy.Checked = False
            btnOptimization.Checked = False
            btnHosts.Checked = False
            btnCleaner.Checked = False
            btnDriveHealth.Checked = False
            btnDriveTemperature.Checked = False
        End If

        ' Attached only after the initial values are set, so loading does not mark a change.
        ' Me.Controls holds only direct children, so a toggle nested inside a container is not
        ' included.
        For Each r As Control In Me.Controls
            If TypeOf r Is ToggleSwitch Then
                AddHandler DirectCast(r, ToggleSwitch).CheckedChanged, AddressOf UpdateFiles_ControlChanged
            End If
        Next
    End Sub

    Public Sub UpdateFiles_ControlChanged(ByVal sender As Object, ByVal e As EventArgs)
        frmSettingsRestartCustomization = True
    End Sub

    ''' <summary>
    ''' This runs on every close, including Escape and the Application.Exit after a licence change.
    ''' Settings are saved first, so they persist even if a later step throws; such an error is
    ''' shown and ends the steps after it.
    ''' </summary>
    Private Sub frmSettings_Closing(ByVal sender As Object, ByVal e As CancelEventArgs) Handles Me.Closing
        JustABitFaster.Settings.SaveSettings()
        ' True when at least one top-level toggle is checked. The loop stops at the first one it
        ' finds.
        Dim booActiveOptim = False
        For Each r As Control In Me.Controls
            If TypeOf r Is ToggleSwitch Then
                If DirectCast(r, ToggleSwitch).Checked = True Then
                    booActiveOptim = True
                    Exit For
                End If
            End If
        Next
        Try
            ' For an unlicensed copy nothing runs after the save.
            If booLicenseValid = True Then
                If booActiveOptim = True Then
                    ' The files template is refreshed only when the hosts toggle is on.
                    If btnHosts.Checked Then
                        ' updates files
                        Dim template As New UpdateFiles
                        template.UpdateFilesTemplate()
                    End If
                    ' When the scheduled task is enabled, optimisation is switched on; otherwise
                    ' the scheduler optimisations are switched off. In both cases the main form's
                    ' buttons are then enabled and the form is refreshed.
                    If GlobalModule.CheckTaskSchedulerEnabled("JustABitFaster") Then
                        GlobalModule.EnableOptimization()
                    Else
                        GlobalModule.DisableTaskSchedulerOptimizations()
                    End If
                    GlobalModule.EnableAllButtons()
                    GlobalModule.RefreshMainForm()
                Else
                    ' With every toggle off, the main form's buttons are disabled instead.
                    GlobalModule.DisableAllButtons()
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub btnDriveHealth_CheckedChanged(sender As Object, e As EventArgs) Handles btnDriveHealth.CheckedChanged
        If booLicenseValid = False And btnDriveHealth.Checked = True Then
            btnDriveHealth.Checked = False
            MsgBox(My.Resources.C_MSG_BOX_PREMIUM_FEATURE, MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        JustABitFaster.Settings.Current.Monitoring.DriveHealth = btnDriveHealth.Checked
    End Sub

    Private Sub btnDriveTemperature_CheckedChanged(sender As Object, e As EventArgs) Handles btnDriveTemperature.CheckedChanged
        If booLicenseValid = False And btnDriveTemperature.Checked = True Then
            btnDriveTemperature.Checked = False
            MsgBox(My.Resources.C_MSG_BOX_PREMIUM_FEATURE, MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        JustABitFaster.Settings.Current.Monitoring.DriveTemperature = btnDriveTemperature.Checked
    End Sub

    Private Sub btnLicenseAction_Click(sender As Object, e As EventArgs) Handles btnLicenseAction.Click
        ' The button's text picks the mode. Load sets it to the remove caption only when the
        ' licence state is Active; any other text means activation.
        If btnLicenseAction.Text = My.Resources.License_Remove Then
            ' Answering No leaves the licence untouched.
            If MessageBox.Show(My.Resources.Msg_Remove_License, "JustABitFaster", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
                Exit Sub
            End If
            If JustABitFaster.License.RemoveLicense() Then
                MsgBox(My.Resources.MSGL_LICENSE_REMOVED_RESTART, MsgBoxStyle.Information)

                ' Exit closes the open forms, which runs this form's Closing handler and saves
                ' settings. Only after that is a new instance of the same executable started.
                Application.Exit()
                System.Diagnostics.Process.Start(Application.ExecutablePath)
            Else
                MsgBox(My.Resources.MSGL_ERROR_LICENSE_REMOVAL, MsgBoxStyle.Exclamation)
            End If
        Else
            ' An empty key is rejected before anything is stored.
            If txtLicenseKey.Texts.Length = 0 Then
                MsgBox(My.Resources.MSGL_MISSING_LICENSE, MsgBoxStyle.Exclamation)
                Exit Sub
            Else
                ' The entered key is placed in the shared licence field before saving. Activation
                ' and the registry entry follow only if the save reports success.
                JustABitFaster.License.strLicenseKey = txtLicenseKey.Texts
                If JustABitFaster.License.SaveLicense() Then
                    JustABitFaster.License.ActivateLicense()
                    JustABitFaster.License.CreateDateLicRegKey()
                    MsgBox(My.Resources.MSGL_LICENSE_ACTIVATED_RESTART, MsgBoxStyle.Information)
                    Application.Exit()
                    System.Diagnostics.Process.Start(Application.ExecutablePath)
                Else
                    MsgBox(My.Resources.MSGL_LICENSE_ACTIVATION_ERROR, MsgBoxStyle.Exclamation)
                End If
            End If
        End If
    End Sub

    Private Sub linkCleanerPreferences_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles linkCleanerPreferences.LinkClicked
        ' Modal and owned by this form; Using disposes the dialog once it closes.
        Using form As New frmCleanerPreferences
            form.ShowDialog(Me)
        End Using
    End Sub

    Private Sub linkDiskTempPreferences_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles linkDiskTempPreferences.LinkClicked
        ' The temperature link and the health link below both open the same SMART preferences
        ' dialog.
        Using form As New frmSMARTPreferences
            form.ShowDialog(Me)
        End Using
    End Sub

    Private Sub linkDiskHealthPreferences_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles linkDiskHealthPreferences.LinkClicked
        Using form As New frmSMARTPreferences
            form.ShowDialog(Me)
        End Using
    End Sub
End Class
End Namespace
