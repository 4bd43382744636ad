Namespace JustABitFaster
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmHostsEdit
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblIP = New System.Windows.Forms.Label()
        Me.txtIP = New JustABitFaster.CustomTextBox()
        Me.lblHost = New System.Windows.Forms.Label()
        Me.txtHost = New JustABitFaster.CustomTextBox()
        Me.lblComment = New System.Windows.Forms.Label()
        Me.txtComment = New JustABitFaster.CustomTextBox()
        Me.lblActive = New System.Windows.Forms.Label()
        Me.btnActive = New JustABitFaster.ToggleSwitch()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lblIP
        '
        Me.lblIP.Location = New System.Drawing.Point(20, 23)
        Me.lblIP.Name = "lblIP"
        Me.lblIP.Size = New System.Drawing.Size(100, 20)
        Me.lblIP.Text = "IP address"
        '
        'txtIP
        '
        Me.txtIP.Location = New System.Drawing.Point(130, 20)
        Me.txtIP.Name = "txtIP"
        Me.txtIP.Size = New System.Drawing.Size(230, 26)
        Me.txtIP.TabIndex = 0
        '
        'lblHost
        '
        Me.lblHost.Location = New System.Drawing.Point(20, 63)
        Me.lblHost.Name = "lblHost"
        Me.lblHost.Size = New System.Drawing.Size(100, 20)
        Me.lblHost.Text = "Host name"
        '
        'txtHost
        '
        Me.txtHost.Location = New System.Drawing.Point(130, 60)
        Me.txtHost.Name = "txtHost"
        Me.txtHost.Size = New System.Drawing.Size(230, 26)
        Me.txtHost.TabIndex = 1
        '
        'lblComment
        '
        Me.lblComment.Location = New System.Drawing.Point(20, 103)
        Me.lblComment.Name = "lblComment"
        Me.lblComment.Size = New System.Drawing.Size(100, 20)
        Me.lblComment.Text = "Comment"
        '
        'txtComment
        '
        Me.txtComment.Location = New System.Drawing.Point(130, 100)
        Me.txtComment.Name = "txtComment"
        Me.txtComment.Size = New System.Drawing.Size(230, 26)
        Me.txtComment.TabIndex = 2
        '
        'lblActive
        '
        Me.lblActive.Location = New System.Drawing.Point(20, 143)
        Me.lblActive.Name = "lblActive"
        Me.lblActive.Size = New System.Drawing.Size(100, 20)
        Me.lblActive.Text = "Active"
        '
        'btnActive
        '
        Me.btnActive.Checked = True
        Me.btnActive.Location = New System.Drawing.Point(130, 140)
        Me.btnActive.Name = "btnActive"
        Me.btnActive.TabIndex = 3
        '
        'btnOK
        '
        Me.btnOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btnOK.Location = New System.Drawing.Point(170, 185)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(90, 30)
        Me.btnOK.TabIndex = 4
        Me.btnOK.Text = "OK"
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(270, 185)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(90, 30)
        Me.btnCancel.TabIndex = 5
        Me.btnCancel.Text = "Cancel"
        '
        'frmHostsEdit
        '
        Me.AcceptButton = Me.btnOK
        Me.CancelButton = Me.btnCancel
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(380, 235)
        Me.Controls.Add(Me.lblIP)
        Me.Controls.Add(Me.txtIP)
        Me.Controls.Add(Me.lblHost)
        Me.Controls.Add(Me.txtHost)
        Me.Controls.Add(Me.lblComment)
        Me.Controls.Add(Me.txtComment)
        Me.Controls.Add(Me.lblActive)
        Me.Controls.Add(Me.btnActive)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.btnCancel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmHostsEdit"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents lblIP As Label
    Friend WithEvents txtIP As JustABitFaster.CustomTextBox
    Friend WithEvents lblHost As Label
    Friend WithEvents txtHost As JustABitFaster.CustomTextBox
    Friend WithEvents lblComment As Label
    Friend WithEvents txtComment As JustABitFaster.CustomTextBox
    Friend WithEvents lblActive As Label
    Friend WithEvents btnActive As JustABitFaster.ToggleSwitch
    Friend WithEvents btnOK As Button
    Friend WithEvents btnCancel As Button
End Class
End Namespace
