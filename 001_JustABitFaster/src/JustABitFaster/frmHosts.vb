' Lets the user view, add, edit and remove entries in hostFile through a grid bound to
' hostFile.목록, then write them out with 저장. Create and edit both open a modal frmHostsEdit dialog,
' and its fields are passed to 추가 or 수정 only when the dialog returns OK. Each context-menu item
' reuses a button or double-click handler. A successful save copies 수정시각 and 크기 into
' Settings.Current.Hosts and persists the settings.
Namespace JustABitFaster
Public Class frmHosts
	Public hostFile As New 듧.호스트파일

	Private Sub frmHosts_Load(sender As Object, e As EventArgs) Handles Me.Load
		' Only the designer's columns are shown, so the cell indexes used below (0 active, 1 IP, 2
		' host, 3 comment) depend on that column order.
		dgvHosts.AutoGenerateColumns = False
		dgvHosts.DataSource = hostFile.목록

		lblLastUpdate.Text = My.Resources.LastUpdate + " - " + hostFile.수정시각
	End Sub

	Private Sub btnNew_Click(sender As Object, e As EventArgs) Handles btnNew.Click
		Dim frmHE = New frmHostsEdit
		frmHE.isNew = True
		If frmHE.ShowDialog() = DialogResult.OK Then
			' 추가 reports failure by returning False, and the only result is a warning box.
			If Not hostFile.추가(frmHE.txtIP.Texts, frmHE.txtHost.Texts, frmHE.txtComment.Texts, frmHE.btnActive.Checked) Then
				MsgBox(My.Resources.HostCreateEditFail, vbExclamation)
				Exit Sub
			End If
		End If
	End Sub

	Private Sub dgvHosts_DoubleClick(sender As Object, e As EventArgs) Handles dgvHosts.DoubleClick
		Try
			' The handler reads only the grid selection, never sender or e, which is why the menu
			' item can call it with Nothing.
			If dgvHosts.SelectedRows.Count < 1 Then Exit Sub
			Dim row As DataGridViewRow = dgvHosts.Rows(dgvHosts.SelectedRows(0).Index)

			Dim frmHE = New frmHostsEdit
			frmHE.isNew = False
			' The grid row index is passed to Edit, so grid rows must line up with
			' hostFile.목록.
			frmHE.indx = dgvHosts.SelectedRows(0).Index
			frmHE.txtIP.Texts = row.Cells(1).Value
			frmHE.txtHost.Texts = row.Cells(2).Value
			frmHE.txtComment.Texts = row.Cells(3).Value
			frmHE.btnActive.Checked = row.Cells(0).Value

			If frmHE.ShowDialog(Me) = DialogResult.OK Then
				If Not hostFile.수정(frmHE.indx, frmHE.txtIP.Texts, frmHE.txtHost.Texts, frmHE.txtComment.Texts, frmHE.btnActive.Checked) Then
					MsgBox(My.Resources.HostCreateEditFail, vbExclamation)
				End If
			End If
		Catch ex As Exception

		End Try
	End Sub

	Private Sub btnRemove_Click(sender As Object, e As EventArgs) Handles btnRemove.Click
		If dgvHosts.SelectedRows.Count = 0 Then
			Exit Sub
		End If
		If MessageBox.Show(My.Resources.Hosts_Confirm_Delete, My.Resources.Confirm, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
			Exit Sub
		End If

		For Each row As DataGridViewRow In dgvHosts.SelectedRows
			' Rows are removed by the value in column 1, not by their grid index.
			hostFile.삭제(row.Cells(1).Value)
		Next
	End Sub

	Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
		' Settings and the label are updated only when 저장 returns True.
		If hostFile.저장 Then
			MsgBox(My.Resources.HostSaved, vbInformation)
			Settings.Current.Hosts.Timestamp = hostFile.수정시각
			Settings.Current.Hosts.Size = hostFile.크기
			Settings.SaveSettings()
			lblLastUpdate.Text = My.Resources.LastUpdate + " - " + hostFile.수정시각
		Else
			MsgBox(My.Resources.HostSaveFail, vbCritical)
		End If
	End Sub

	Private Sub ToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem1.Click
		dgvHosts_DoubleClick(Nothing, Nothing)
	End Sub

	Private Sub ToolStripMenuItem3_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem3.Click
		btnNew_Click(Nothing, Nothing)
	End Sub

	Private Sub ToolStripMenuItem2_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem2.Click
		btnRemove_Click(Nothing, Nothing)
	End Sub
End Class
End Namespace
