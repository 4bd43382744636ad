Namespace JustABitFaster
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmCleaner
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCleaner))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.lblSize = New System.Windows.Forms.Label()
        Me.lblUnit = New System.Windows.Forms.Label()
        Me.dgvSources = New System.Windows.Forms.DataGridView()
        Me.Collector = New System.ComponentModel.BackgroundWorker()
        Me.lblDescription = New System.Windows.Forms.Label()
        Me.Trasher = New System.ComponentModel.BackgroundWorker()
        Me.imgSpinner = New System.Windows.Forms.PictureBox()
        Me.btnSwipe = New FontAwesome.Sharp.IconButton()
        Me.btnPreferences = New FontAwesome.Sharp.IconButton()
        Me.colActive = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.colIP = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colSymbol = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colComment = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colSizeRaw = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.dgvSources, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgSpinner, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblSize
        '
        resources.ApplyResources(Me.lblSize, "lblSize")
        Me.lblSize.Name = "lblSize"
        '
        'lblUnit
        '
        resources.ApplyResources(Me.lblUnit, "lblUnit")
        Me.lblUnit.Name = "lblUnit"
        '
        'dgvSources
        '
        Me.dgvSources.AllowUserToAddRows = False
        Me.dgvSources.AllowUserToDeleteRows = False
        Me.dgvSources.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        Me.dgvSources.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvSources.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgvSources.BackgroundColor = System.Drawing.Color.White
        Me.dgvSources.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgvSources.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        Me.dgvSources.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.EnableWithoutHeaderText
        Me.dgvSources.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.Padding = New System.Windows.Forms.Padding(10)
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvSources.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.dgvSources.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvSources.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colActive, Me.colIP, Me.colSymbol, Me.colComment, Me.colSizeRaw})
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle3.Padding = New System.Windows.Forms.Padding(6)
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvSources.DefaultCellStyle = DataGridViewCellStyle3
        Me.dgvSources.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvSources.EnableHeadersVisualStyles = False
        resources.ApplyResources(Me.dgvSources, "dgvSources")
        Me.dgvSources.Name = "dgvSources"
        Me.dgvSources.RowHeadersVisible = False
        DataGridViewCellStyle5.Padding = New System.Windows.Forms.Padding(4)
        Me.dgvSources.RowsDefaultCellStyle = DataGridViewCellStyle5
        Me.dgvSources.RowTemplate.Height = 30
        Me.dgvSources.RowTemplate.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvSources.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvSources.ShowCellErrors = False
        Me.dgvSources.ShowEditingIcon = False
        Me.dgvSources.ShowRowErrors = False
        '
        'Collector
        '
        Me.Collector.WorkerReportsProgress = True
        Me.Collector.WorkerSupportsCancellation = True
        '
        'lblDescription
        '
        resources.ApplyResources(Me.lblDescription, "lblDescription")
        Me.lblDescription.Name = "lblDescription"
        '
        'Trasher
        '
        Me.Trasher.WorkerReportsProgress = True
        Me.Trasher.WorkerSupportsCancellation = True
        '
        'imgSpinner
        '
        Me.imgSpinner.Image = Global.My.Resources.Spinner
        resources.ApplyResources(Me.imgSpinner, "imgSpinner")
        Me.imgSpinner.Name = "imgSpinner"
        Me.imgSpinner.TabStop = False
        '
        'btnSwipe
        '
        Me.btnSwipe.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(69, Byte), Integer))
        resources.ApplyResources(Me.btnSwipe, "btnSwipe")
        Me.btnSwipe.ForeColor = System.Drawing.Color.White
        Me.btnSwipe.IconChar = FontAwesome.Sharp.IconChar.TrashAlt
        Me.btnSwipe.IconColor = System.Drawing.Color.White
        Me.btnSwipe.IconFont = FontAwesome.Sharp.IconFont.Regular
        Me.btnSwipe.IconSize = 45
        Me.btnSwipe.Name = "btnSwipe"
        Me.btnSwipe.UseVisualStyleBackColor = False
        '
        'btnPreferences
        '
        Me.btnPreferences.BackColor = System.Drawing.Color.DimGray
        resources.ApplyResources(Me.btnPreferences, "btnPreferences")
        Me.btnPreferences.ForeColor = System.Drawing.Color.White
        Me.btnPreferences.IconChar = FontAwesome.Sharp.IconChar.Cog
        Me.btnPreferences.IconColor = System.Drawing.Color.White
        Me.btnPreferences.IconFont = FontAwesome.Sharp.IconFont.Auto
        Me.btnPreferences.IconSize = 45
        Me.btnPreferences.Name = "btnPreferences"
        Me.btnPreferences.UseVisualStyleBackColor = False
        '
        'colActive
        '
        Me.colActive.DataPropertyName = "Active"
        Me.colActive.FillWeight = 15.0!
        resources.ApplyResources(Me.colActive, "colActive")
        Me.colActive.Name = "colActive"
        Me.colActive.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.colActive.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'colIP
        '
        Me.colIP.DataPropertyName = "IP"
        resources.ApplyResources(Me.colIP, "colIP")
        Me.colIP.Name = "colIP"
        '
        'colSymbol
        '
        resources.ApplyResources(Me.colSymbol, "colSymbol")
        Me.colSymbol.Name = "colSymbol"
        '
        'colComment
        '
        Me.colComment.DataPropertyName = "Comment"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colComment.DefaultCellStyle = DataGridViewCellStyle4
        Me.colComment.FillWeight = 20.0!
        resources.ApplyResources(Me.colComment, "colComment")
        Me.colComment.Name = "colComment"
        '
        'colSizeRaw
        '
        Me.colSizeRaw.DataPropertyName = "SizeRaw"
        resources.ApplyResources(Me.colSizeRaw, "colSizeRaw")
        Me.colSizeRaw.Name = "colSizeRaw"
        '
        'frmCleaner
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.Controls.Add(Me.btnPreferences)
        Me.Controls.Add(Me.lblDescription)
        Me.Controls.Add(Me.imgSpinner)
        Me.Controls.Add(Me.btnSwipe)
        Me.Controls.Add(Me.dgvSources)
        Me.Controls.Add(Me.lblUnit)
        Me.Controls.Add(Me.lblSize)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmCleaner"
        CType(Me.dgvSources, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgSpinner, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents lblSize As Label
    Friend WithEvents lblUnit As Label
    Friend WithEvents dgvSources As DataGridView
    Friend WithEvents btnSwipe As FontAwesome.Sharp.IconButton
    Friend WithEvents Collector As System.ComponentModel.BackgroundWorker
    Friend WithEvents imgSpinner As PictureBox
    Friend WithEvents lblDescription As Label
    Friend WithEvents Trasher As System.ComponentModel.BackgroundWorker
    Friend WithEvents btnPreferences As FontAwesome.Sharp.IconButton
    Friend WithEvents colActive As DataGridViewCheckBoxColumn
    Friend WithEvents colIP As DataGridViewTextBoxColumn
    Friend WithEvents colSymbol As DataGridViewTextBoxColumn
    Friend WithEvents colComment As DataGridViewTextBoxColumn
    Friend WithEvents colSizeRaw As DataGridViewTextBoxColumn
End Class
End Namespace
