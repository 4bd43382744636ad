' Shows a set of system settings as switches and writes them back when a switch changes. On load,
' each switch is checked only when its RegTweak call returns True, and the loading flag keeps the
' change handlers from writing anything during that pass. Each handler then applies one of two
' registry states, sometimes adding scheduled tasks, command tasks or file deletion. Finally it
' records the new switch state in Settings.Current.SSD.
Imports Microsoft.Win32
Imports System.IO
Imports a
Namespace JustABitFaster
Public Class frmSSD

    ''' <summary>
    ''' Stays True until Load finishes. Setting Checked in code raises CheckedChanged, and every
    ''' handler below does nothing while this is True.
    ''' </summary>
    Private loading As Boolean = True

    Private Sub frmSSD_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' A switch is checked only when RegTweak returns True for the given value. A False result
        ' leaves the switch as it was.
        If RegTweak(RegType.HKLM, m.뒾듩(), m.뒾듅(), m.뒾뒴()) Then btnBootDefrag.Checked = True
        If RegTweak(RegType.HKLM, m.뒾뒱(), m.뒾뒡(), 0) Then btnPrefetch.Checked = True
        If RegTweak(RegType.HKLM, m.뒾뒝(), m.뒾듔(), 0) Then btnHibernate.Checked = True
        If RegTweak(RegType.HKLM, m.뒾듼(), m.뒾뒵(), 1) Then btnFsShortNames.Checked = True
        If RegTweak(RegType.HKLM, m.뒾듼(), m.뒾뒲(), 0) Then btnFsTrim.Checked = True
        If RegTweak(RegType.HKLM, m.뒾듼(), m.뒾듣(), Integer.MinValue + 1) Then btnFsLastAccess.Checked = True
        If RegTweak(RegType.HKLM, m.뒾뒏(), m.뒾뒃(), 0) Then btnFastboot.Checked = True
        If RegTweak(RegType.HKLM, m.뒾뒺(), m.뒾뒬(), 1) Then btnPagingExecutive.Checked = True
        If RegTweak(RegType.HKLM, m.뒾듊(), m.뒾듇(), 0) Then btnSystemRestore.Checked = True

        ' The shared handler is attached after the initial checks, so those state changes never
        ' reach frmMain. Only direct children of the form are visited, so a Switch inside a
        ' container gets no shared handler.
        For Each c As Control In Controls
            If (TypeOf (c) Is Switch) Then
                AddHandler DirectCast(c, Switch).CheckedChanged, AddressOf My.Forms.frmMain.switch_Click
            End If
        Next

        ' From here on, every switch change writes to the registry and to the settings.
        loading = False

    End Sub

    Private Sub btnPrefetch_CheckedChanged(sender As Object, e As EventArgs) Handles btnPrefetch.CheckedChanged
        If Not loading Then
            If btnPrefetch.Checked = True Then
                ' Turning the switch on writes 0 to both values, and turning it off writes 3 to
                ' both, so the two values always move together.
                RegTweak(RegType.HKLM, m.뒾뒱(), m.뒾뒡(), Value:=0)
                RegTweak(RegType.HKLM, m.뒾뒱(), m.뒾듏(), Value:=0)
                SCHTask(m.뒾뒫)
                ' A missing prefetch folder or a file in use is left as it is.
                Try
                    ' Matches the pattern in the folder and all its subfolders. The inner Try lets
                    ' one failed delete pass without ending the loop over the remaining files.
                    Dim pathfiles() As String = Directory.GetFiles(m.뒾뒐, m.뒾듃, SearchOption.AllDirectories)
                    For Each F As String In pathfiles
                        Try
                            File.Delete(F)
                        Catch ex As Exception
                        End Try
                    Next
                Catch ex As Exception
                End Try
            Else
                RegTweak(RegType.HKLM, m.뒾뒱(), m.뒾뒡(), Value:=3)
                RegTweak(RegType.HKLM, m.뒾뒱(), m.뒾듏(), Value:=3)
                SCHTask(m.뒾듺)
            End If
            ' The setting is stored after the registry work, whichever branch ran.
            Settings.Current.SSD.Prefetch = btnPrefetch.Checked
        End If
    End Sub

    Private Sub btnHibernate_CheckedChanged(sender As Object, e As EventArgs) Handles btnHibernate.CheckedChanged
        If Not loading Then
            If btnHibernate.Checked = True Then
                RegTweak(RegType.HKLM, m.뒾뒝(), m.뒾듔(), Value:=0)
                SCHTask(m.뒾듷)
            Else
                RegTweak(RegType.HKLM, m.뒾뒝(), m.뒾듔(), Value:=1)
                SCHTask(m.뒾뒛)
            End If
            Settings.Current.SSD.Hibernation = btnHibernate.Checked
        End If
    End Sub

    Private Sub btnFastboot_CheckedChanged(sender As Object, e As EventArgs) Handles btnFastboot.CheckedChanged
        If Not loading Then
            If btnFastboot.Checked = True Then
                RegTweak(RegType.HKLM, m.뒾뒏(), m.뒾뒃(), Value:=0)
            Else
                RegTweak(RegType.HKLM, m.뒾뒏(), m.뒾뒃(), Value:=1)
            End If
            Settings.Current.SSD.Fastboot = btnFastboot.Checked
        End If
    End Sub

    Private Sub btnFsShortNames_CheckedChanged(sender As Object, e As EventArgs) Handles btnFsShortNames.CheckedChanged
        If Not loading Then
            If btnFsShortNames.Checked = True Then
                RegTweak(RegType.HKLM, m.뒾듼(), m.뒾뒵(), Value:=1)
            Else
                ' Turning this off deletes the value rather than writing an opposite one. Load's
                ' check for 1 will then return False.
                RegDelete(RegType.HKLM, m.뒾듼(), m.뒾뒵())
            End If
            Settings.Current.SSD.Shortnames = btnFsShortNames.Checked
        End If
    End Sub

    Private Sub btnFsTrim_CheckedChanged(sender As Object, e As EventArgs) Handles btnFsTrim.CheckedChanged
        If Not loading Then
            If btnFsTrim.Checked = True Then
                RegTweak(RegType.HKLM, m.뒾듼(), m.뒾뒲(), Value:=0)
            Else
                RegTweak(RegType.HKLM, m.뒾듼(), m.뒾뒲(), Value:=1)
            End If
            Settings.Current.SSD.TRIM = btnFsTrim.Checked
        End If
    End Sub

    Private Sub btnFsLastAccess_CheckedChanged(sender As Object, e As EventArgs) Handles btnFsLastAccess.CheckedChanged
        If Not loading Then
            If btnFsLastAccess.Checked = True Then
                ' Integer.MinValue + 1 is -2147483647, whose 32-bit pattern is 0x80000001. The off
                ' branch writes MinValue + 2, which is 0x80000002, so only the low bits differ.
                RegTweak(RegType.HKLM, m.뒾듼(), m.뒾듣(), Value:=Integer.MinValue + 1)
            Else
                RegTweak(RegType.HKLM, m.뒾듼(), m.뒾듣(), Value:=Integer.MinValue + 2)
            End If
            Settings.Current.SSD.Timestamp = btnFsLastAccess.Checked
        End If
    End Sub

    Private Sub btnBootDefrag_CheckedChanged(sender As Object, e As EventArgs) Handles btnBootDefrag.CheckedChanged
        If Not loading Then
            If btnBootDefrag.Checked = True Then
                ' These two RegTweak calls pass no value and rely on RegTweak's own defaults. The
                ' string written next is the same m.뒾뒴 that Load compares against.
                RegTweak(RegType.HKLM, m.뒾뒄(), m.뒾뒋())
                RegTweak(RegType.HKLM, m.뒾듫(), m.뒾듒())
                RegTweak(RegType.HKLM, m.뒾듩(), m.뒾듅(), RegType_S:=RegistryValueKind.String, Value:=m.뒾뒴)
                SCHTask(m.뒾뒔)
            Else
                ' The off state writes a different string, so Load's comparison with m.뒾뒴 fails
                ' and the switch stays unchecked.
                RegTweak(RegType.HKLM, m.뒾듩(), m.뒾듅(), RegType_S:=RegistryValueKind.String, Value:=m.뒾듀)
                SCHTask(m.뒾듳)
            End If
            Settings.Current.SSD.BootDefrag = btnBootDefrag.Checked
        End If
    End Sub

    Private Sub btnSystemRestore_CheckedChanged(sender As Object, e As EventArgs) Handles btnSystemRestore.CheckedChanged
        If Not loading Then
            If btnSystemRestore.Checked = True Then
                ' The on branch removes one value before writing 0. The off branch doesn't restore
                ' that value.
                RegDelete(RegType.HKLM, m.뒾뒊(), m.뒾뒞())
                RegTweak(RegType.HKLM, m.뒾듊(), m.뒾듇(), Value:=0)
                SCHTask(m.뒾뒻)
                CMDTask(m.뒾뒈)
            Else
                RegTweak(RegType.HKLM, m.뒾듊(), m.뒾듇(), Value:=1)
                SCHTask(m.뒾뒸)
                SCHTask(m.뒾뒓)
                CMDTask(m.뒾뒦)
            End If
            Settings.Current.SSD.SystemProtection = btnSystemRestore.Checked
        End If
    End Sub

    Private Sub btnPagingExecutive_CheckedChanged(sender As Object, e As EventArgs) Handles btnPagingExecutive.CheckedChanged
        If Not loading Then
            If btnPagingExecutive.Checked = True Then
                ' On writes 1, the same value Load tests for, so the switch reloads as checked.
                RegTweak(RegType.HKLM, m.뒾뒺(), m.뒾뒬(), Value:=1)
            Else
                RegTweak(RegType.HKLM, m.뒾뒺(), m.뒾뒬(), Value:=0)
            End If
            Settings.Current.SSD.KernelSwap = btnPagingExecutive.Checked
        End If
    End Sub

    ''' <summary>
    ''' Sets eight switches and leaves btnSystemRestore alone. Each assignment that changes a state
    ''' runs that switch's handler and frmMain.switch_Click. A switch that is already checked raises
    ''' no event, so nothing is rewritten for it.
    ''' </summary>
    Private Sub btnSetRecommended_Click(sender As Object, e As EventArgs) Handles btnSetRecommended.Click

        btnBootDefrag.Checked = True
        btnFastboot.Checked = True
        btnFsLastAccess.Checked = True
        btnFsShortNames.Checked = True
        btnFsTrim.Checked = True
        btnHibernate.Checked = True
        btnPagingExecutive.Checked = True
        btnPrefetch.Checked = True
    End Sub

End Class
End Namespace
