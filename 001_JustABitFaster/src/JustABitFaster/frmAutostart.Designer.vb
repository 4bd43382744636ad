Namespace JustABitFaster
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAutostart
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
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

    'Für Windows Form-Designer erforderlich
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAutostart))
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.dgvAutostartApps = New System.Windows.Forms.DataGridView()
        Me.colName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colPath = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colState = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colType = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colTypeDescription = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colFullPath = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnRemove = New FontAwesome.Sharp.IconButton()
        Me.btnEnable = New FontAwesome.Sharp.IconButton()
        Me.btnDisable = New FontAwesome.Sharp.IconButton()
        CType(Me.dgvAutostartApps, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'dgvAutostartApps
        '
        Me.dgvAutostartApps.AllowUserToAddRows = False
        Me.dgvAutostartApps.AllowUserToDeleteRows = False
        Me.dgvAutostartApps.AllowUserToResizeRows = False
        Me.dgvAutostartApps.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgvAutostartApps.BackgroundColor = System.Drawing.Color.White
        Me.dgvAutostartApps.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgvAutostartApps.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleHorizontal
        Me.dgvAutostartApps.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.EnableWithoutHeaderText
        Me.dgvAutostartApps.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        DataGridViewCellStyle1.Font = New System.Drawing.Font(My.Resources.FontRegular, 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.Padding = New System.Windows.Forms.Padding(10)
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvAutostartApps.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvAutostartApps.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvAutostartApps.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colName, Me.colPath, Me.colState, Me.colType, Me.colTypeDescription, Me.colFullPath})
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font(My.Resources.FontRegular, 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.Padding = New System.Windows.Forms.Padding(6)
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvAutostartApps.DefaultCellStyle = DataGridViewCellStyle2
        Me.dgvAutostartApps.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvAutostartApps.EnableHeadersVisualStyles = False
        resources.ApplyResources(Me.dgvAutostartApps, My.Resources.dgvAutostartApps)
        Me.dgvAutostartApps.Name = My.Resources.dgvAutostartApps
        Me.dgvAutostartApps.RowHeadersVisible = False
        DataGridViewCellStyle3.Padding = New System.Windows.Forms.Padding(4)
        Me.dgvAutostartApps.RowsDefaultCellStyle = DataGridViewCellStyle3
        Me.dgvAutostartApps.RowTemplate.ContextMenuStrip = Me.ContextMenuStrip1
        Me.dgvAutostartApps.RowTemplate.Height = 30
        Me.dgvAutostartApps.RowTemplate.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvAutostartApps.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvAutostartApps.ShowCellErrors = False
        Me.dgvAutostartApps.ShowEditingIcon = False
        Me.dgvAutostartApps.ShowRowErrors = False
        '
        'colName
        '
        Me.colName.DataPropertyName = My.Resources.colName
        Me.colName.FillWeight = 40.0!
        resources.ApplyResources(Me.colName, My.Resources.colName1)
        Me.colName.Name = My.Resources.colName1
        '
        'colPath
        '
        Me.colPath.DataPropertyName = My.Resources.colPath
        resources.ApplyResources(Me.colPath, My.Resources.colPath1)
        Me.colPath.Name = My.Resources.colPath1
        '
        'colState
        '
        Me.colState.DataPropertyName = My.Resources.colState
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.colState.DefaultCellStyle = DataGridViewCellStyle4
        Me.colState.FillWeight = 25.0!
        resources.ApplyResources(Me.colState, My.Resources.colState1)
        Me.colState.Name = My.Resources.colState1
        '
        'colType
        '
        Me.colType.DataPropertyName = My.Resources.colType
        Me.colType.FillWeight = 20.0!
        resources.ApplyResources(Me.colType, My.Resources.colType1)
        Me.colType.Name = My.Resources.colType1
        '
        'colTypeDescription
        '
        Me.colTypeDescription.FillWeight = 25.0!
        resources.ApplyResources(Me.colTypeDescription, My.Resources.colTypeDescription)
        Me.colTypeDescription.Name = My.Resources.colTypeDescription
        '
        'colFullPath
        '
        Me.colFullPath.DataPropertyName = My.Resources.colFullPath
        resources.ApplyResources(Me.colFullPath, My.Resources.colFullPath1)
        Me.colFullPath.Name = My.Resources.colFullPath1
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem1, Me.ToolStripMenuItem2, Me.ToolStripSeparator1, Me.ToolStripMenuItem3})
        Me.ContextMenuStrip1.Name = My.Resources.ContextMenuStrip1
        resources.ApplyResources(Me.ContextMenuStrip1, My.Resources.ContextMenuStrip1)
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = My.Resources.ToolStripMenuItem1
        resources.ApplyResources(Me.ToolStripMenuItem1, My.Resources.ToolStripMenuItem1)
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = My.Resources.ToolStripMenuItem2
        resources.ApplyResources(Me.ToolStripMenuItem2, My.Resources.ToolStripMenuItem2)
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = My.Resources.ToolStripSeparator1
        resources.ApplyResources(Me.ToolStripSeparator1, My.Resources.ToolStripSeparator1)
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = My.Resources.ToolStripMenuItem3
        resources.ApplyResources(Me.ToolStripMenuItem3, My.Resources.ToolStripMenuItem3)
        '
        'btnRemove
        '
        Me.btnRemove.BackColor = System.Drawing.Color.FromArgb(CType(CType(220, Byte), Integer), CType(CType(63, Byte), Integer), CType(CType(59, Byte), Integer))
        resources.ApplyResources(Me.btnRemove, My.Resources.btnRemove)
        Me.btnRemove.ForeColor = System.Drawing.Color.White
        Me.btnRemove.IconChar = FontAwesome.Sharp.IconChar.Trash
        Me.btnRemove.IconColor = System.Drawing.Color.White
        Me.btnRemove.IconFont = FontAwesome.Sharp.IconFont.Auto
        Me.btnRemove.IconSize = 20
        Me.btnRemove.Name = My.Resources.btnRemove
        Me.btnRemove.UseVisualStyleBackColor = False
        '
        'btnEnable
        '
        Me.btnEnable.BackColor = System.Drawing.Color.FromArgb(CType(CType(52, Byte), Integer), CType(CType(58, Byte), Integer), CType(CType(64, Byte), Integer))
        resources.ApplyResources(Me.btnEnable, My.Resources.btnEnable)
        Me.btnEnable.ForeColor = System.Drawing.Color.White
        Me.btnEnable.IconChar = FontAwesome.Sharp.IconChar.TurnUp
        Me.btnEnable.IconColor = System.Drawing.Color.White
        Me.btnEnable.IconFont = FontAwesome.Sharp.IconFont.Auto
        Me.btnEnable.IconSize = 20
        Me.btnEnable.Name = My.Resources.btnEnable
        Me.btnEnable.UseVisualStyleBackColor = False
        '
        'btnDisable
        '
        Me.btnDisable.BackColor = System.Drawing.Color.FromArgb(CType(CType(52, Byte), Integer), CType(CType(58, Byte), Integer), CType(CType(64, Byte), Integer))
        resources.ApplyResources(Me.btnDisable, My.Resources.btnDisable)
        Me.btnDisable.ForeColor = System.Drawing.Color.White
        Me.btnDisable.IconChar = FontAwesome.Sharp.IconChar.TurnDown
        Me.btnDisable.IconColor = System.Drawing.Color.White
        Me.btnDisable.IconFont = FontAwesome.Sharp.IconFont.Auto
        Me.btnDisable.IconSize = 20
        Me.btnDisable.Name = My.Resources.btnDisable
        Me.btnDisable.UseVisualStyleBackColor = False
        '
        'frmAutostart
        '
        resources.ApplyResources(Me, My.Resources.frmAutostart)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.Controls.Add(Me.btnRemove)
        Me.Controls.Add(Me.btnEnable)
        Me.Controls.Add(Me.btnDisable)
        Me.Controls.Add(Me.dgvAutostartApps)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = My.Resources.frmAutostart5
        CType(Me.dgvAutostartApps, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents dgvAutostartApps As DataGridView
    Friend WithEvents btnDisable As FontAwesome.Sharp.IconButton
    Friend WithEvents btnEnable As FontAwesome.Sharp.IconButton
    Friend WithEvents btnRemove As FontAwesome.Sharp.IconButton
    Friend WithEvents colName As DataGridViewTextBoxColumn
    Friend WithEvents colPath As DataGridViewTextBoxColumn
    Friend WithEvents colState As DataGridViewTextBoxColumn
    Friend WithEvents colType As DataGridViewTextBoxColumn
    Friend WithEvents colTypeDescription As DataGridViewTextBoxColumn
    Friend WithEvents colFullPath As DataGridViewTextBoxColumn
    Friend WithEvents ContextMenuStrip1 As ContextMenuStrip
    Friend WithEvents ToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As ToolStripSeparator
    Friend WithEvents ToolStripMenuItem3 As ToolStripMenuItem
End Class
End Namespace
