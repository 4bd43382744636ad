' The form lists autostart entries in a grid bound to the binding source that the form's
' Functions.General instance fills on load, and lets the user enable, disable or remove the
' selected entries. Each action checks the source text in column 3 to choose between a task entry,
' identified by column 5, and other entries, identified by column 0. It then calls the matching
' helper and updates the grid. Status colours are set after binding and again whenever column 2
' changes, so the button handlers get recolouring through the CellValueChanged handler.
Namespace JustABitFaster
Public Class frmAutostart

    ' Public Functions
    Private _FunctionsGeneral As New Functions.General

    Public Sub New()

        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()

        ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.

    End Sub

    ''' <summary>
    ''' The list is loaded before DataSource is set so the grid binds to a filled source, and with
    ''' column generation off only the designer columns exist, which the fixed cell indexes below
    ''' rely on.
    ''' </summary>
    Private Sub Autostart_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        _FunctionsGeneral.load_autostart_apps()

        dgvAutostartApps.AutoGenerateColumns = False

        dgvAutostartApps.DataSource = _FunctionsGeneral.bsAutostartApps

    End Sub

    Private Sub btnEnable_Click(sender As Object, e As EventArgs) Handles btnEnable.Click

        ' Count converts to Boolean, so the loop runs only when at least one row is selected.
        If dgvAutostartApps.SelectedRows.Count Then
            For Each currentRow As DataGridViewRow In dgvAutostartApps.SelectedRows
                ' Contains rather than equality, so any source text that includes the task marker
                ' takes the task path.
                If currentRow.Cells.Item(3).Value.ToString().Contains(My.Resources.colManagerTask) Then
                    _FunctionsGeneral.enable_autostart_app(currentRow.Cells.Item(3).Value, currentRow.Cells.Item(5).Value)
                Else
                    _FunctionsGeneral.enable_autostart_app(currentRow.Cells.Item(3).Value, currentRow.Cells.Item(0).Value)
                End If

                ' Writing column 2 raises CellValueChanged, which recolours this cell to match the
                ' new status.
                currentRow.Cells.Item(2).Value = My.Resources.colActivate
            Next
        End If

    End Sub

    Private Sub btnDisable_Click(sender As Object, e As EventArgs) Handles btnDisable.Click

        If dgvAutostartApps.SelectedRows.Count Then
            For Each currentRow As DataGridViewRow In dgvAutostartApps.SelectedRows
                If currentRow.Cells.Item(3).Value.ToString().Contains(My.Resources.colManagerTask) Then
                    _FunctionsGeneral.disable_autostart_app(currentRow.Cells.Item(3).Value, currentRow.Cells.Item(5).Value)
                Else
                    _FunctionsGeneral.disable_autostart_app(currentRow.Cells.Item(3).Value, currentRow.Cells.Item(0).Value)
                End If

                currentRow.Cells.Item(2).Value = My.Resources.colDeactivate
            Next
        End If

    End Sub

    Private Sub btnRemove_Click(sender As Object, e As EventArgs) Handles btnRemove.Click

        If dgvAutostartApps.SelectedRows.Count Then
            ' Only an explicit No aborts; any other answer removes every selected entry.
            Dim answer = MessageBox.Show(My.Resources.msgRemoveAutostartApp, My.Resources.msgRemoveAutostartApp1, MessageBoxButtons.YesNo, MessageBoxIcon.Question)

            If Not answer = DialogResult.No Then
                For Each currentRow As DataGridViewRow In dgvAutostartApps.SelectedRows
                    If currentRow.Cells.Item(3).Value.ToString().Contains(My.Resources.colManagerTask) Then
                        ' Task entries pass Nothing as the third argument, while other entries
                        ' pass the column 1 value.
                        _FunctionsGeneral.remove_autostart_app(currentRow.Cells.Item(3).Value, currentRow.Cells.Item(5).Value, Nothing)
                    Else
                        _FunctionsGeneral.remove_autostart_app(currentRow.Cells.Item(3).Value, currentRow.Cells.Item(0).Value, currentRow.Cells.Item(1).Value)
                    End If

                    ' Removing the bound item from the binding source is what takes the row out of
                    ' the grid.
                    _FunctionsGeneral.bsAutostartApps.Remove(currentRow.DataBoundItem)
                Next
            End If
        End If

    End Sub

    ''' <summary>
    ''' Runs after each binding pass, colouring every status cell and filling column 4 with a
    ''' category derived from column 3.
    ''' </summary>
    Private Sub dgvAutostartApps_DataBindingComplete(ByVal sender As Object, ByVal e As DataGridViewBindingCompleteEventArgs) Handles dgvAutostartApps.DataBindingComplete

        For rowIndex As Integer = 0 To dgvAutostartApps.Rows.Count - 1
            If dgvAutostartApps.Rows(rowIndex).Cells.Item(2).Value = My.Resources.colActivate Then
                dgvAutostartApps.Rows(rowIndex).Cells.Item(2).Style.BackColor = Color.FromArgb(223, 242, 191)
                dgvAutostartApps.Rows(rowIndex).Cells.Item(2).Style.ForeColor = Color.FromArgb(79, 138, 16)
            Else
                dgvAutostartApps.Rows(rowIndex).Cells.Item(2).Style.BackColor = Color.FromArgb(194, 194, 194)
                dgvAutostartApps.Rows(rowIndex).Cells.Item(2).Style.ForeColor = Color.FromArgb(100, 100, 100)
            End If

            ' Text matching none of the cases keeps this system registry default; for example the
            ' HKCU64 text gives the user category, and the folder link text gives the task manager
            ' category.
            Dim AutostartAppType As String = My.Resources.frmAutostartCatRegistrySystem

            ' Unlike the button handlers, this match uses exact equality, so source text that only
            ' contains the task marker falls back to the default.
            Select Case dgvAutostartApps.Rows(rowIndex).Cells.Item(3).Value
                Case My.Resources.colRegistryHKLM32
                    AutostartAppType = My.Resources.frmAutostartCatRegistrySystem
                Case My.Resources.colRegistryHKLM32WOW
                    AutostartAppType = My.Resources.frmAutostartCatRegistrySystem
                Case My.Resources.colRegistryHKLM64
                    AutostartAppType = My.Resources.frmAutostartCatRegistrySystem
                Case My.Resources.colRegistryHKLM64WOW
                    AutostartAppType = My.Resources.frmAutostartCatRegistrySystem
                Case My.Resources.colRegistryHKCU32
                    AutostartAppType = My.Resources.frmAutostartCatRegistryUser
                Case My.Resources.colRegistryHKCU64
                    AutostartAppType = My.Resources.frmAutostartCatRegistryUser
                Case My.Resources.colManagerTask
                    AutostartAppType = My.Resources.frmAutostartCatTaskManager
                Case My.Resources.colAutostartFolderLnk
                    AutostartAppType = My.Resources.frmAutostartCatTaskManager
            End Select

            dgvAutostartApps.Rows(rowIndex).Cells.Item(4).Value = AutostartAppType
        Next
    End Sub

    Private Sub dgvAutostartApps_CellValueChanged(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles dgvAutostartApps.CellValueChanged

        ' RowIndex of -1 means a header cell, so only data rows in the status column are
        ' recoloured.
        If e.ColumnIndex = 2 And e.RowIndex >= 0 Then
            If dgvAutostartApps.Rows(e.RowIndex).Cells.Item(2).Value = My.Resources.colActivate Then
                dgvAutostartApps.Rows(e.RowIndex).Cells.Item(2).Style.BackColor = Color.FromArgb(223, 242, 191)
                dgvAutostartApps.Rows(e.RowIndex).Cells.Item(2).Style.ForeColor = Color.FromArgb(79, 138, 16)
            Else
                dgvAutostartApps.Rows(e.RowIndex).Cells.Item(2).Style.BackColor = Color.FromArgb(194, 194, 194)
                dgvAutostartApps.Rows(e.RowIndex).Cells.Item(2).Style.ForeColor = Color.FromArgb(100, 100, 100)
            End If
        End If

    End Sub

    Private Sub EnableToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem1.Click

        ' Passing Nothing works because the button handlers never read sender or e.
        btnEnable_Click(Nothing, Nothing)

    End Sub

    Private Sub DisableToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem2.Click

        btnDisable_Click(Nothing, Nothing)

    End Sub

    ''' <summary>
    ''' Goes through the same confirmation prompt as the Remove button.
    ''' </summary>
    Private Sub RemoveToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem3.Click

        btnRemove_Click(Nothing, Nothing)

    End Sub

End Class
End Namespace
