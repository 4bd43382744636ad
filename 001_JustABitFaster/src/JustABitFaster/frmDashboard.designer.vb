Namespace JustABitFaster
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDashboard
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDashboard))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.lblCpuLoad = New System.Windows.Forms.Label()
        Me.PanelCPU = New System.Windows.Forms.Panel()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.PanelMemUsage = New System.Windows.Forms.Panel()
        Me.lblMemoryUsed = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblProcessor = New System.Windows.Forms.Label()
        Me.lblMemory = New System.Windows.Forms.Label()
        Me.IconPictureBox1 = New FontAwesome.Sharp.IconPictureBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.lbluptime = New System.Windows.Forms.Label()
        Me.panelSysInfo = New System.Windows.Forms.Panel()
        Me.Updater = New System.ComponentModel.BackgroundWorker()
        Me.PanelProcesses = New System.Windows.Forms.Panel()
        Me.lblProcessesCount = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.imgSpinner = New System.Windows.Forms.PictureBox()
        Me.PanelAutostart = New System.Windows.Forms.Panel()
        Me.lblAutostartApps = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.PanelCleaner = New System.Windows.Forms.Panel()
        Me.lblPotentialSweep = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.dgvDrives = New System.Windows.Forms.DataGridView()
        Me.colDrive = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colState = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colTemperature = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PanelSMART = New System.Windows.Forms.Panel()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.IconPictureBox2 = New FontAwesome.Sharp.IconPictureBox()
        Me.PanelPagefile = New System.Windows.Forms.Panel()
        Me.lblPagefileUsage = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.PanelDisk = New System.Windows.Forms.Panel()
        Me.lblDiskUsage = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.PanelCPUQueue = New System.Windows.Forms.Panel()
        Me.lblCPUQueue = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.SmartLoader = New System.ComponentModel.BackgroundWorker()
        Me.DataLoader = New System.ComponentModel.BackgroundWorker()
        Me.PanelCPU.SuspendLayout()
        Me.PanelMemUsage.SuspendLayout()
        CType(Me.IconPictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panelSysInfo.SuspendLayout()
        Me.PanelProcesses.SuspendLayout()
        CType(Me.imgSpinner, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelAutostart.SuspendLayout()
        Me.PanelCleaner.SuspendLayout()
        CType(Me.dgvDrives, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelSMART.SuspendLayout()
        CType(Me.IconPictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelPagefile.SuspendLayout()
        Me.PanelDisk.SuspendLayout()
        Me.PanelCPUQueue.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblCpuLoad
        '
        resources.ApplyResources(Me.lblCpuLoad, "lblCpuLoad")
        Me.lblCpuLoad.Name = "lblCpuLoad"
        '
        'PanelCPU
        '
        Me.PanelCPU.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.PanelCPU.Controls.Add(Me.lblCpuLoad)
        Me.PanelCPU.Controls.Add(Me.Label4)
        resources.ApplyResources(Me.PanelCPU, "PanelCPU")
        Me.PanelCPU.Name = "PanelCPU"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'PanelMemUsage
        '
        Me.PanelMemUsage.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.PanelMemUsage.Controls.Add(Me.lblMemoryUsed)
        Me.PanelMemUsage.Controls.Add(Me.Label8)
        resources.ApplyResources(Me.PanelMemUsage, "PanelMemUsage")
        Me.PanelMemUsage.Name = "PanelMemUsage"
        '
        'lblMemoryUsed
        '
        resources.ApplyResources(Me.lblMemoryUsed, "lblMemoryUsed")
        Me.lblMemoryUsed.Name = "lblMemoryUsed"
        '
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.Name = "Label8"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'lblProcessor
        '
        resources.ApplyResources(Me.lblProcessor, "lblProcessor")
        Me.lblProcessor.Name = "lblProcessor"
        '
        'lblMemory
        '
        resources.ApplyResources(Me.lblMemory, "lblMemory")
        Me.lblMemory.Name = "lblMemory"
        '
        'IconPictureBox1
        '
        Me.IconPictureBox1.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.IconPictureBox1.ForeColor = System.Drawing.Color.Silver
        Me.IconPictureBox1.IconChar = FontAwesome.Sharp.IconChar.Memory
        Me.IconPictureBox1.IconColor = System.Drawing.Color.Silver
        Me.IconPictureBox1.IconFont = FontAwesome.Sharp.IconFont.Auto
        Me.IconPictureBox1.IconSize = 48
        resources.ApplyResources(Me.IconPictureBox1, "IconPictureBox1")
        Me.IconPictureBox1.Name = "IconPictureBox1"
        Me.IconPictureBox1.TabStop = False
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        '
        'lbluptime
        '
        resources.ApplyResources(Me.lbluptime, "lbluptime")
        Me.lbluptime.Name = "lbluptime"
        '
        'panelSysInfo
        '
        Me.panelSysInfo.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.panelSysInfo.Controls.Add(Me.lbluptime)
        Me.panelSysInfo.Controls.Add(Me.Label5)
        Me.panelSysInfo.Controls.Add(Me.Label3)
        Me.panelSysInfo.Controls.Add(Me.IconPictureBox1)
        Me.panelSysInfo.Controls.Add(Me.lblMemory)
        Me.panelSysInfo.Controls.Add(Me.lblProcessor)
        Me.panelSysInfo.Controls.Add(Me.Label2)
        Me.panelSysInfo.Controls.Add(Me.Label1)
        resources.ApplyResources(Me.panelSysInfo, "panelSysInfo")
        Me.panelSysInfo.Name = "panelSysInfo"
        '
        'Updater
        '
        Me.Updater.WorkerReportsProgress = True
        '
        'PanelProcesses
        '
        Me.PanelProcesses.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.PanelProcesses.Controls.Add(Me.lblProcessesCount)
        Me.PanelProcesses.Controls.Add(Me.Label6)
        resources.ApplyResources(Me.PanelProcesses, "PanelProcesses")
        Me.PanelProcesses.Name = "PanelProcesses"
        '
        'lblProcessesCount
        '
        resources.ApplyResources(Me.lblProcessesCount, "lblProcessesCount")
        Me.lblProcessesCount.Name = "lblProcessesCount"
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.Name = "Label6"
        '
        'imgSpinner
        '
        Me.imgSpinner.Image = Global.My.Resources.spinner
        resources.ApplyResources(Me.imgSpinner, "imgSpinner")
        Me.imgSpinner.Name = "imgSpinner"
        Me.imgSpinner.TabStop = False
        '
        'PanelAutostart
        '
        Me.PanelAutostart.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.PanelAutostart.Controls.Add(Me.lblAutostartApps)
        Me.PanelAutostart.Controls.Add(Me.Label9)
        resources.ApplyResources(Me.PanelAutostart, "PanelAutostart")
        Me.PanelAutostart.Name = "PanelAutostart"
        '
        'lblAutostartApps
        '
        resources.ApplyResources(Me.lblAutostartApps, "lblAutostartApps")
        Me.lblAutostartApps.Name = "lblAutostartApps"
        '
        'Label9
        '
        resources.ApplyResources(Me.Label9, "Label9")
        Me.Label9.Name = "Label9"
        '
        'PanelCleaner
        '
        Me.PanelCleaner.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.PanelCleaner.Controls.Add(Me.lblPotentialSweep)
        Me.PanelCleaner.Controls.Add(Me.Label11)
        resources.ApplyResources(Me.PanelCleaner, "PanelCleaner")
        Me.PanelCleaner.Name = "PanelCleaner"
        '
        'lblPotentialSweep
        '
        resources.ApplyResources(Me.lblPotentialSweep, "lblPotentialSweep")
        Me.lblPotentialSweep.Name = "lblPotentialSweep"
        '
        'Label11
        '
        resources.ApplyResources(Me.Label11, "Label11")
        Me.Label11.Name = "Label11"
        '
        'dgvDrives
        '
        Me.dgvDrives.AllowUserToAddRows = False
        Me.dgvDrives.AllowUserToDeleteRows = False
        Me.dgvDrives.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.White
        Me.dgvDrives.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvDrives.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgvDrives.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.dgvDrives.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.dgvDrives.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgvDrives.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        Me.dgvDrives.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.EnableWithoutHeaderText
        Me.dgvDrives.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.Gainsboro
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.Padding = New System.Windows.Forms.Padding(5)
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvDrives.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.dgvDrives.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvDrives.ColumnHeadersVisible = False
        Me.dgvDrives.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colDrive, Me.colState, Me.colTemperature})
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(239, Byte), Integer))
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle3.Padding = New System.Windows.Forms.Padding(6)
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(239, Byte), Integer))
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvDrives.DefaultCellStyle = DataGridViewCellStyle3
        Me.dgvDrives.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        resources.ApplyResources(Me.dgvDrives, "dgvDrives")
        Me.dgvDrives.EnableHeadersVisualStyles = False
        Me.dgvDrives.Name = "dgvDrives"
        Me.dgvDrives.RowHeadersVisible = False
        DataGridViewCellStyle4.Padding = New System.Windows.Forms.Padding(4)
        Me.dgvDrives.RowsDefaultCellStyle = DataGridViewCellStyle4
        Me.dgvDrives.RowTemplate.Height = 30
        Me.dgvDrives.RowTemplate.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvDrives.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvDrives.ShowCellErrors = False
        Me.dgvDrives.ShowEditingIcon = False
        Me.dgvDrives.ShowRowErrors = False
        '
        'colDrive
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.colDrive.DefaultCellStyle = DataGridViewCellStyle5
        resources.ApplyResources(Me.colDrive, "colDrive")
        Me.colDrive.Name = "colDrive"
        '
        'colState
        '
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.colState.DefaultCellStyle = DataGridViewCellStyle6
        Me.colState.FillWeight = 35.0!
        resources.ApplyResources(Me.colState, "colState")
        Me.colState.Name = "colState"
        '
        'colTemperature
        '
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle7.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.colTemperature.DefaultCellStyle = DataGridViewCellStyle7
        Me.colTemperature.FillWeight = 25.0!
        resources.ApplyResources(Me.colTemperature, "colTemperature")
        Me.colTemperature.Name = "colTemperature"
        '
        'PanelSMART
        '
        Me.PanelSMART.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.PanelSMART.Controls.Add(Me.Label7)
        Me.PanelSMART.Controls.Add(Me.dgvDrives)
        Me.PanelSMART.Controls.Add(Me.IconPictureBox2)
        resources.ApplyResources(Me.PanelSMART, "PanelSMART")
        Me.PanelSMART.Name = "PanelSMART"
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.Name = "Label7"
        '
        'IconPictureBox2
        '
        Me.IconPictureBox2.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.IconPictureBox2.ForeColor = System.Drawing.Color.Silver
        Me.IconPictureBox2.IconChar = FontAwesome.Sharp.IconChar.Database
        Me.IconPictureBox2.IconColor = System.Drawing.Color.Silver
        Me.IconPictureBox2.IconFont = FontAwesome.Sharp.IconFont.Auto
        Me.IconPictureBox2.IconSize = 48
        resources.ApplyResources(Me.IconPictureBox2, "IconPictureBox2")
        Me.IconPictureBox2.Name = "IconPictureBox2"
        Me.IconPictureBox2.TabStop = False
        '
        'PanelPagefile
        '
        Me.PanelPagefile.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.PanelPagefile.Controls.Add(Me.lblPagefileUsage)
        Me.PanelPagefile.Controls.Add(Me.Label12)
        resources.ApplyResources(Me.PanelPagefile, "PanelPagefile")
        Me.PanelPagefile.Name = "PanelPagefile"
        '
        'lblPagefileUsage
        '
        resources.ApplyResources(Me.lblPagefileUsage, "lblPagefileUsage")
        Me.lblPagefileUsage.Name = "lblPagefileUsage"
        '
        'Label12
        '
        resources.ApplyResources(Me.Label12, "Label12")
        Me.Label12.Name = "Label12"
        '
        'PanelDisk
        '
        Me.PanelDisk.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.PanelDisk.Controls.Add(Me.lblDiskUsage)
        Me.PanelDisk.Controls.Add(Me.Label13)
        resources.ApplyResources(Me.PanelDisk, "PanelDisk")
        Me.PanelDisk.Name = "PanelDisk"
        '
        'lblDiskUsage
        '
        resources.ApplyResources(Me.lblDiskUsage, "lblDiskUsage")
        Me.lblDiskUsage.Name = "lblDiskUsage"
        '
        'Label13
        '
        resources.ApplyResources(Me.Label13, "Label13")
        Me.Label13.Name = "Label13"
        '
        'PanelCPUQueue
        '
        Me.PanelCPUQueue.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.PanelCPUQueue.Controls.Add(Me.lblCPUQueue)
        Me.PanelCPUQueue.Controls.Add(Me.Label14)
        resources.ApplyResources(Me.PanelCPUQueue, "PanelCPUQueue")
        Me.PanelCPUQueue.Name = "PanelCPUQueue"
        '
        'lblCPUQueue
        '
        resources.ApplyResources(Me.lblCPUQueue, "lblCPUQueue")
        Me.lblCPUQueue.Name = "lblCPUQueue"
        '
        'Label14
        '
        resources.ApplyResources(Me.Label14, "Label14")
        Me.Label14.Name = "Label14"
        '
        'SmartLoader
        '
        Me.SmartLoader.WorkerReportsProgress = True
        '
        'DataLoader
        '
        Me.DataLoader.WorkerReportsProgress = True
        '
        'frmDashboard
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.Controls.Add(Me.PanelCPUQueue)
        Me.Controls.Add(Me.PanelDisk)
        Me.Controls.Add(Me.PanelPagefile)
        Me.Controls.Add(Me.PanelSMART)
        Me.Controls.Add(Me.PanelCleaner)
        Me.Controls.Add(Me.PanelAutostart)
        Me.Controls.Add(Me.PanelProcesses)
        Me.Controls.Add(Me.PanelMemUsage)
        Me.Controls.Add(Me.PanelCPU)
        Me.Controls.Add(Me.panelSysInfo)
        Me.Controls.Add(Me.imgSpinner)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmDashboard"
        Me.PanelCPU.ResumeLayout(False)
        Me.PanelMemUsage.ResumeLayout(False)
        CType(Me.IconPictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panelSysInfo.ResumeLayout(False)
        Me.panelSysInfo.PerformLayout()
        Me.PanelProcesses.ResumeLayout(False)
        CType(Me.imgSpinner, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelAutostart.ResumeLayout(False)
        Me.PanelCleaner.ResumeLayout(False)
        CType(Me.dgvDrives, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelSMART.ResumeLayout(False)
        Me.PanelSMART.PerformLayout()
        CType(Me.IconPictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelPagefile.ResumeLayout(False)
        Me.PanelDisk.ResumeLayout(False)
        Me.PanelCPUQueue.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents lblCpuLoad As Label
    Friend WithEvents PanelCPU As Panel
    Friend WithEvents Label4 As Label
    Friend WithEvents PanelMemUsage As Panel
    Friend WithEvents lblMemoryUsed As Label
    Friend WithEvents Label8 As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents lblProcessor As Label
    Friend WithEvents lblMemory As Label
    Friend WithEvents IconPictureBox1 As FontAwesome.Sharp.IconPictureBox
    Friend WithEvents Label3 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents lbluptime As Label
    Friend WithEvents panelSysInfo As Panel
    Friend WithEvents Updater As System.ComponentModel.BackgroundWorker
    Friend WithEvents PanelProcesses As Panel
    Friend WithEvents lblProcessesCount As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents imgSpinner As PictureBox
    Friend WithEvents PanelAutostart As Panel
    Friend WithEvents lblAutostartApps As Label
    Friend WithEvents Label9 As Label
    Friend WithEvents PanelCleaner As Panel
    Friend WithEvents lblPotentialSweep As Label
    Friend WithEvents Label11 As Label
    Friend WithEvents dgvDrives As DataGridView
    Friend WithEvents PanelSMART As Panel
    Friend WithEvents Label7 As Label
    Friend WithEvents IconPictureBox2 As FontAwesome.Sharp.IconPictureBox
    Friend WithEvents PanelPagefile As Panel
    Friend WithEvents lblPagefileUsage As Label
    Friend WithEvents Label12 As Label
    Friend WithEvents PanelDisk As Panel
    Friend WithEvents lblDiskUsage As Label
    Friend WithEvents Label13 As Label
    Friend WithEvents PanelCPUQueue As Panel
    Friend WithEvents lblCPUQueue As Label
    Friend WithEvents Label14 As Label
    Friend WithEvents SmartLoader As System.ComponentModel.BackgroundWorker
    Friend WithEvents colDrive As DataGridViewTextBoxColumn
    Friend WithEvents colState As DataGridViewTextBoxColumn
    Friend WithEvents colTemperature As DataGridViewTextBoxColumn
    Friend WithEvents DataLoader As System.ComponentModel.BackgroundWorker
End Class
End Namespace
