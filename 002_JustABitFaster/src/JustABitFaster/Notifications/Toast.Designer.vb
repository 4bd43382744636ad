Namespace JustABitFaster.Notifications
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Toast
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Toast))
        Me.lblTitle = New System.Windows.Forms.Label()
        Me.lblMessage = New System.Windows.Forms.Label()
        Me.btnRun = New FontAwesome.Sharp.IconButton()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnFormClose = New FontAwesome.Sharp.IconButton()
        Me.MessageIcon = New FontAwesome.Sharp.IconPictureBox()
        Me.CountToDismissWorker = New System.ComponentModel.BackgroundWorker()
        Me.lblTime = New System.Windows.Forms.Label()
        Me.Panel1.SuspendLayout()
        CType(Me.MessageIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblTitle
        '
        resources.ApplyResources(Me.lblTitle, "lblTitle")
        Me.lblTitle.ForeColor = System.Drawing.Color.Black
        Me.lblTitle.Name = "lblTitle"
        '
        'lblMessage
        '
        resources.ApplyResources(Me.lblMessage, "lblMessage")
        Me.lblMessage.ForeColor = System.Drawing.Color.Black
        Me.lblMessage.Name = "lblMessage"
        '
        'btnRun
        '
        Me.btnRun.BackColor = System.Drawing.Color.FromArgb(CType(CType(23, Byte), Integer), CType(CType(162, Byte), Integer), CType(CType(184, Byte), Integer))
        Me.btnRun.FlatAppearance.BorderSize = 0
        resources.ApplyResources(Me.btnRun, "btnRun")
        Me.btnRun.ForeColor = System.Drawing.Color.White
        Me.btnRun.IconChar = FontAwesome.Sharp.IconChar.None
        Me.btnRun.IconColor = System.Drawing.Color.White
        Me.btnRun.IconFont = FontAwesome.Sharp.IconFont.Regular
        Me.btnRun.IconSize = 20
        Me.btnRun.Name = "btnRun"
        Me.btnRun.UseVisualStyleBackColor = False
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(22, Byte), Integer), CType(CType(22, Byte), Integer), CType(CType(22, Byte), Integer))
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.btnFormClose)
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.Name = "Panel1"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Name = "Label1"
        '
        'btnFormClose
        '
        resources.ApplyResources(Me.btnFormClose, "btnFormClose")
        Me.btnFormClose.BackColor = System.Drawing.Color.Black
        Me.btnFormClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnFormClose.FlatAppearance.BorderSize = 0
        Me.btnFormClose.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnFormClose.ForeColor = System.Drawing.SystemColors.ButtonFace
        Me.btnFormClose.IconChar = FontAwesome.Sharp.IconChar.Times
        Me.btnFormClose.IconColor = System.Drawing.Color.White
        Me.btnFormClose.IconFont = FontAwesome.Sharp.IconFont.Auto
        Me.btnFormClose.IconSize = 18
        Me.btnFormClose.Name = "btnFormClose"
        Me.btnFormClose.UseVisualStyleBackColor = False
        '
        'MessageIcon
        '
        Me.MessageIcon.BackColor = System.Drawing.Color.White
        Me.MessageIcon.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.MessageIcon.IconChar = FontAwesome.Sharp.IconChar.Fire
        Me.MessageIcon.IconColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.MessageIcon.IconFont = FontAwesome.Sharp.IconFont.Auto
        Me.MessageIcon.IconSize = 66
        resources.ApplyResources(Me.MessageIcon, "MessageIcon")
        Me.MessageIcon.Name = "MessageIcon"
        Me.MessageIcon.TabStop = False
        '
        'CountToDismissWorker
        '
        Me.CountToDismissWorker.WorkerReportsProgress = True
        '
        'lblTime
        '
        resources.ApplyResources(Me.lblTime, "lblTime")
        Me.lblTime.ForeColor = System.Drawing.SystemColors.AppWorkspace
        Me.lblTime.Name = "lblTime"
        '
        'Toast
        '
        Me.AcceptButton = Me.btnRun
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.Controls.Add(Me.lblTime)
        Me.Controls.Add(Me.MessageIcon)
        Me.Controls.Add(Me.btnRun)
        Me.Controls.Add(Me.lblMessage)
        Me.Controls.Add(Me.lblTitle)
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "Toast"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.TopMost = True
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.MessageIcon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblTitle As Label
    Friend WithEvents lblMessage As Label
    Friend WithEvents btnRun As FontAwesome.Sharp.IconButton
    Friend WithEvents Panel1 As Panel
    Friend WithEvents btnFormClose As FontAwesome.Sharp.IconButton
    Friend WithEvents Label1 As Label
    Friend WithEvents MessageIcon As FontAwesome.Sharp.IconPictureBox
    Friend WithEvents CountToDismissWorker As System.ComponentModel.BackgroundWorker
    Friend WithEvents lblTime As Label
End Class
End Namespace
