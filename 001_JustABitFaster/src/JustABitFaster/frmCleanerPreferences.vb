' The form lets the user choose which built-in cleanup locations are active, keep a list of extra
' folders, and set the cleaning interval and age filter. On load it builds a three-column table of
' built-in sources, binds it to the first grid, copies the saved settings into the controls, and
' ticks each row whose saved location matches. Extra folders are held in a list that is kept in
' step with the second grid by the add and remove buttons. Closing the form writes the controls,
' that list and the ticked rows back to the settings and saves them.
Imports System.ComponentModel
Imports System.IO

Namespace JustABitFaster
Public Class frmCleanerPreferences

    ''' <summary>
    ''' Extra folder paths, replaced on load by the saved list and edited by the add and remove
    ''' buttons.
    ''' </summary>
    Dim AdditionalSources As New List(Of String)
    Dim dtAvailableSources As New DataTable

    Private Sub frmCleanerPreferences_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Any step that raises an error is skipped and loading carries on, so one bad setting does
        ' not stop the form from opening.
        On Error Resume Next

        'MAIN PAGE
        dtAvailableSources.Columns.Add("colActive", GetType(Boolean))
        dtAvailableSources.Columns.Add("colSymbol", GetType(String))
        dtAvailableSources.Columns.Add("colName", GetType(String))

        ' Every row starts unticked; saved locations tick them further down. The third column
        ' holds the path built by Source.
        dtAvailableSources.Rows.Add(False, My.Resources.TempFolder, Source.GetTempFolder)
        dtAvailableSources.Rows.Add(False, My.Resources.WindowsTempFolder, Source.GetWindowsTempFolder)
        dtAvailableSources.Rows.Add(False, My.Resources.PrefetchFolder, Source.GetPrefetchFolder)
        dtAvailableSources.Rows.Add(False, My.Resources.RecycleBin, Source.GetRecycleBin)
        dtAvailableSources.Rows.Add(False, My.Resources.cManagedFileChangeProject, Source.GetTempPath & "cManagedFileChangeProject")
        dtAvailableSources.Rows.Add(False, My.Resources.MicrosoftFiles, Source.GetTempPath & "Microsoft")
        dtAvailableSources.Rows.Add(False, My.Resources.TeamsFiles, Source.GetTempPath & "Teams")
        dtAvailableSources.Rows.Add(False, My.Resources.OfficeFiles, Source.GetTempPath & "Office")
        dtAvailableSources.Rows.Add(False, My.Resources.WindowsTempFolderUserFiles, Source.GetWindowsTempFolderUser)

        dgvSources.DataSource = dtAvailableSources

        txtCleaningInterval.Texts = Settings.Current.Cleaner.Interval
        txtDaysOld.Texts = Settings.Current.Cleaner.RemoveOnlyOlderValue
        btnDaysOld.Checked = Settings.Current.Cleaner.RemoveOnlyOlderThan

        AdditionalSources = Settings.Current.Cleaner.AdditionalLocations
        ' A missing saved list becomes empty so the loop and the later Contains, Add and Remove
        ' calls have a list to work on.
        If AdditionalSources Is Nothing Then AdditionalSources = New List(Of String)


        For Each tmpSource In AdditionalSources
            ' Blank entries are left out of the grid but stay in the list and are saved again on
            ' close.
            If tmpSource.Trim.Length > 0 Then
                dgvAdditionalSources.Rows.Add(tmpSource)
            End If
        Next

        Dim lLocations As List(Of String) = Settings.Current.Cleaner.Locations
        If lLocations Is Nothing Then lLocations = New List(Of String)

        For Each tmpSource In lLocations
            For Each row As DataRow In dtAvailableSources.Rows
                ' The saved value is compared with the second column (index 1), the resource
                ' value, not with the path, so locations are identified by that column.
                If row(1) = tmpSource Then
                    row(0) = True
                End If
            Next
        Next
    End Sub

    Private Sub dgvSources_Paint(sender As Object, e As PaintEventArgs) Handles dgvSources.Paint
        ' Draws a light grey border around the grid's client area on each repaint.
        ControlPaint.DrawBorder(e.Graphics, dgvSources.ClientRectangle, Color.FromArgb(230, 230, 230), ButtonBorderStyle.Solid)
    End Sub

    Private Sub dgvAdditionalSources_Paint(sender As Object, e As PaintEventArgs) Handles dgvAdditionalSources.Paint
        ControlPaint.DrawBorder(e.Graphics, dgvAdditionalSources.ClientRectangle, Color.FromArgb(230, 230, 230), ButtonBorderStyle.Solid)
    End Sub

    Private Sub Me_Modal_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.Escape : Me.Close()
        End Select
    End Sub

    Private Sub Me_Modal_Closing(sender As Object, e As CancelEventArgs) Handles Me.Closing
        ' A failing assignment is skipped so SaveSettings at the end still runs.
        On Error Resume Next
        'MAIN SETTINGS
        Settings.Current.Cleaner.Interval = txtCleaningInterval.Texts
        Settings.Current.Cleaner.RemoveOnlyOlderValue = txtDaysOld.Texts
        Settings.Current.Cleaner.RemoveOnlyOlderThan = btnDaysOld.Checked
        Settings.Current.Cleaner.AdditionalLocations = AdditionalSources
        Dim lCleanerLocations As New List(Of String)
        ' Saved locations follow the table's row order, not the order in which boxes were ticked.
        For Each row As DataRow In dtAvailableSources.Rows
            If row(0) = True Then
                lCleanerLocations.Add(row(1))
            End If
        Next
        Settings.Current.Cleaner.Locations = lCleanerLocations

        Settings.SaveSettings()
    End Sub

    Private Sub txtCleaningInterval_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtCleaningInterval.KeyPress
        ' Code 8 is backspace; any other key outside 48 to 57 ('0' to '9') is swallowed, so for
        ' example '-' (45) or '.' (46) never reaches the box.
        If Asc(e.KeyChar) <> 8 Then
            If Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57 Then
                e.Handled = True
            End If
        End If
    End Sub

    Private Sub txtDaysOld_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtDaysOld.KeyPress
        If Asc(e.KeyChar) <> 8 Then
            If Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57 Then
                e.Handled = True
            End If
        End If
    End Sub

    Private Sub txtNewSource_TextChanged(sender As Object, e As EventArgs) Handles txtNewSource.TextChanged

    End Sub

    Private Sub txtNewSource_Click(sender As Object, e As EventArgs) Handles txtNewSource.Click
        ' The box is filled from a folder picker; cancelling leaves the text unchanged.
        Using fbd As New FolderBrowserDialog
            If fbd.ShowDialog = DialogResult.OK Then
                txtNewSource.Texts = fbd.SelectedPath
            End If
        End Using
    End Sub

    Private Sub btnSourceAdd_Click(sender As Object, e As EventArgs) Handles btnSourceAdd.Click
        ' The folder must exist and its trimmed path must not already be listed; both the list and
        ' the grid get the same trimmed text.
        If Directory.Exists(txtNewSource.Texts) And Not AdditionalSources.Contains(txtNewSource.Texts.Trim) Then
            AdditionalSources.Add(txtNewSource.Texts.Trim)
            dgvAdditionalSources.Rows.Add(txtNewSource.Texts.Trim)
            txtNewSource.Texts = My.Resources.PressToSet
        End If
    End Sub

    Private Sub btnSourceRemove_Click(sender As Object, e As EventArgs) Handles btnSourceRemove.Click
        ' Each selected row is dropped from both the list and the grid, matched by its cell text.
        For Each row As DataGridViewRow In dgvAdditionalSources.SelectedRows
            Dim tmpSource As String = row.Cells(0).Value
            AdditionalSources.Remove(tmpSource)
            dgvAdditionalSources.Rows.Remove(row)
        Next
    End Sub

    Private Sub dgvSources_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvSources.CellContentClick
        If e.RowIndex >= 0 Then
            If e.ColumnIndex = 0 Then
                ' Flips the checkbox cell: True becomes False, anything else becomes True. The
                ' grid is bound to the table, so the change reaches the table that is read on
                ' close.
                dgvSources.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = IIf(dgvSources.Rows(e.RowIndex).Cells(e.ColumnIndex).Value, False, True)

            End If
        End If
    End Sub

    Private Sub Label6_Click(sender As Object, e As EventArgs) Handles Label6.Click

    End Sub
End Class
End Namespace
