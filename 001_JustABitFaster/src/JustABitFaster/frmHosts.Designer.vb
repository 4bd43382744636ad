Namespace JustABitFaster
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmHosts
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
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

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmHosts))
        Me.dgvHosts = New System.Windows.Forms.DataGridView()
        Me.colActive = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.colIP = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colAddress = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colComment = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnNew = New FontAwesome.Sharp.IconButton()
        Me.btnRemove = New FontAwesome.Sharp.IconButton()
        Me.btnSave = New FontAwesome.Sharp.IconButton()
        Me.lblLastUpdate = New System.Windows.Forms.Label()
        CType(Me.dgvHosts, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'dgvHosts
        '
        Me.dgvHosts.AllowUserToAddRows = False
        Me.dgvHosts.AllowUserToDeleteRows = False
        Me.dgvHosts.AllowUserToResizeRows = False
        Me.dgvHosts.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgvHosts.BackgroundColor = System.Drawing.Color.White
        Me.dgvHosts.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgvHosts.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleHorizontal
        Me.dgvHosts.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.EnableWithoutHeaderText
        Me.dgvHosts.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle10.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        DataGridViewCellStyle10.Font = New System.Drawing.Font(My.Resources.OpenSansRegular, 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle10.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle10.Padding = New System.Windows.Forms.Padding(10)
        DataGridViewCellStyle10.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        DataGridViewCellStyle10.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle10.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvHosts.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle10
        Me.dgvHosts.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvHosts.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colActive, Me.colIP, Me.colAddress, Me.colComment})
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle11.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle11.Font = New System.Drawing.Font(My.Resources.OpenSansRegular, 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle11.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle11.Padding = New System.Windows.Forms.Padding(6)
        DataGridViewCellStyle11.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle11.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle11.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvHosts.DefaultCellStyle = DataGridViewCellStyle11
        Me.dgvHosts.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvHosts.EnableHeadersVisualStyles = False
        resources.ApplyResources(Me.dgvHosts, "dgvHosts")
        Me.dgvHosts.Name = "dgvHosts"
        Me.dgvHosts.RowHeadersVisible = False
        DataGridViewCellStyle12.Padding = New System.Windows.Forms.Padding(4)
        Me.dgvHosts.RowsDefaultCellStyle = DataGridViewCellStyle12
        Me.dgvHosts.RowTemplate.ContextMenuStrip = Me.ContextMenuStrip1
        Me.dgvHosts.RowTemplate.Height = 30
        Me.dgvHosts.RowTemplate.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvHosts.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvHosts.ShowCellErrors = False
        Me.dgvHosts.ShowEditingIcon = False
        Me.dgvHosts.ShowRowErrors = False
        '
        'colActive
        '
        Me.colActive.DataPropertyName = My.Resources.DataGridHostsActive
        Me.colActive.FillWeight = 15.0!
        resources.ApplyResources(Me.colActive, "colActive")
        Me.colActive.Name = "colActive"
        Me.colActive.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.colActive.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'colIP
        '
        Me.colIP.DataPropertyName = My.Resources.DataGridHostsIP
        Me.colIP.FillWeight = 40.0!
        resources.ApplyResources(Me.colIP, "colIP")
        Me.colIP.Name = "colIP"
        '
        'colAddress
        '
        Me.colAddress.DataPropertyName = My.Resources.DataGridHostsAddress
        Me.colAddress.FillWeight = 40.0!
        resources.ApplyResources(Me.colAddress, "colAddress")
        Me.colAddress.Name = "colAddress"
        '
        'colComment
        '
        Me.colComment.DataPropertyName = My.Resources.DataGridHostsComment
        Me.colComment.FillWeight = 60.0!
        resources.ApplyResources(Me.colComment, "colComment")
        Me.colComment.Name = "colComment"
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem1, Me.ToolStripMenuItem3, Me.ToolStripSeparator1, Me.ToolStripMenuItem2})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        resources.ApplyResources(Me.ContextMenuStrip1, "ContextMenuStrip1")
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        resources.ApplyResources(Me.ToolStripMenuItem1, "ToolStripMenuItem1")
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        resources.ApplyResources(Me.ToolStripMenuItem3, "ToolStripMenuItem3")
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        resources.ApplyResources(Me.ToolStripSeparator1, "ToolStripSeparator1")
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        resources.ApplyResources(Me.ToolStripMenuItem2, "ToolStripMenuItem2")
        '
        'btnNew
        '
        Me.btnNew.BackColor = System.Drawing.Color.FromArgb(CType(CType(23, Byte), Integer), CType(CType(162, Byte), Integer), CType(CType(184, Byte), Integer))
        resources.ApplyResources(Me.btnNew, "btnNew")
        Me.btnNew.ForeColor = System.Drawing.Color.White
        Me.btnNew.IconChar = CType(61614, FontAwesome.Sharp.IconChar)
        Me.btnNew.IconColor = System.Drawing.Color.White
        Me.btnNew.IconFont = CType(2, FontAwesome.Sharp.IconFont)
        Me.btnNew.IconSize = 20
        Me.btnNew.Name = "btnNew"
        Me.btnNew.UseVisualStyleBackColor = False
        '
        'btnRemove
        '
        Me.btnRemove.BackColor = System.Drawing.Color.FromArgb(CType(CType(220, Byte), Integer), CType(CType(63, Byte), Integer), CType(CType(59, Byte), Integer))
        resources.ApplyResources(Me.btnRemove, "btnRemove")
        Me.btnRemove.ForeColor = System.Drawing.Color.White
        Me.btnRemove.IconChar = CType(61944, FontAwesome.Sharp.IconChar)
        Me.btnRemove.IconColor = System.Drawing.Color.White
        Me.btnRemove.IconFont = CType(0, FontAwesome.Sharp.IconFont)
        Me.btnRemove.IconSize = 20
        Me.btnRemove.Name = "btnRemove"
        Me.btnRemove.UseVisualStyleBackColor = False
        '
        'btnSave
        '
        Me.btnSave.BackColor = System.Drawing.Color.FromArgb(CType(CType(52, Byte), Integer), CType(CType(58, Byte), Integer), CType(CType(64, Byte), Integer))
        resources.ApplyResources(Me.btnSave, "btnSave")
        Me.btnSave.ForeColor = System.Drawing.Color.White
        Me.btnSave.IconChar = CType(61639, FontAwesome.Sharp.IconChar)
        Me.btnSave.IconColor = System.Drawing.Color.White
        Me.btnSave.IconFont = CType(2, FontAwesome.Sharp.IconFont)
        Me.btnSave.IconSize = 20
        Me.btnSave.Name = "btnSave"
        Me.btnSave.UseVisualStyleBackColor = False
        '
        'lblLastUpdate
        '
        resources.ApplyResources(Me.lblLastUpdate, "lblLastUpdate")
        Me.lblLastUpdate.Name = "lblLastUpdate"
        '
        'frmHosts
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.Controls.Add(Me.lblLastUpdate)
        Me.Controls.Add(Me.btnNew)
        Me.Controls.Add(Me.btnRemove)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.dgvHosts)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = My.Resources.FormHosts
        CType(Me.dgvHosts, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents dgvHosts As DataGridView
    Friend WithEvents btnRemove As FontAwesome.Sharp.IconButton
    Friend WithEvents btnSave As FontAwesome.Sharp.IconButton
    Friend WithEvents btnNew As FontAwesome.Sharp.IconButton
    Friend WithEvents colActive As DataGridViewCheckBoxColumn
    Friend WithEvents colIP As DataGridViewTextBoxColumn
    Friend WithEvents colAddress As DataGridViewTextBoxColumn
    Friend WithEvents colComment As DataGridViewTextBoxColumn
    Friend WithEvents ContextMenuStrip1 As ContextMenuStrip
    Friend WithEvents ToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem3 As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As ToolStripSeparator
    Friend WithEvents ToolStripMenuItem2 As ToolStripMenuItem
    Friend WithEvents lblLastUpdate As Label
End Class
End Namespace
