Namespace JustABitFaster
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCleanerPreferences
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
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

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCleanerPreferences))
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle23 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle20 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle21 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle24 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtCleaningInterval = New JustABitFaster.CustomTextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.btnDaysOld = New JustABitFaster.CustomToggle()
        Me.txtDaysOld = New JustABitFaster.CustomTextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.dgvSources = New System.Windows.Forms.DataGridView()
        Me.colActive = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.colSymbol = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.dgvAdditionalSources = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.btnSourceAdd = New FontAwesome.Sharp.IconButton()
        Me.btnSourceRemove = New FontAwesome.Sharp.IconButton()
        Me.txtNewSource = New JustABitFaster.CustomTextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Panel1.SuspendLayout()
        CType(Me.dgvSources, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvAdditionalSources, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'Panel1
        '
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.Panel1.Controls.Add(Me.Label7)
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Controls.Add(Me.Label8)
        Me.Panel1.Controls.Add(Me.txtCleaningInterval)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.btnDaysOld)
        Me.Panel1.Controls.Add(Me.txtDaysOld)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Name = "Panel1"
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.Name = "Label7"
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.Name = "Label6"
        '
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.Name = "Label8"
        '
        'txtCleaningInterval
        '
        resources.ApplyResources(Me.txtCleaningInterval, "txtCleaningInterval")
        Me.txtCleaningInterval.BackColorNotActive = System.Drawing.SystemColors.Window
        Me.txtCleaningInterval.BorderFocusColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.txtCleaningInterval.BorderHoverColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.txtCleaningInterval.BorderThickness = 2
        Me.txtCleaningInterval.ForeColorNotActive = System.Drawing.Color.DimGray
        Me.txtCleaningInterval.Name = "txtCleaningInterval"
        Me.txtCleaningInterval.Multiline = False
        Me.txtCleaningInterval.ReadOnly = False
        Me.txtCleaningInterval.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtCleaningInterval.Texts = resources.GetString("txtCleaningInterval.WaterMark")
        Me.txtCleaningInterval.UseSystemPasswordChar = False
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'btnDaysOld
        '
        resources.ApplyResources(Me.btnDaysOld, "btnDaysOld")
        Me.btnDaysOld.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnDaysOld.Name = "btnDaysOld"
        Me.btnDaysOld.ToggleColor = System.Drawing.Color.FromArgb(CType(CType(220, Byte), Integer), CType(CType(53, Byte), Integer), CType(CType(69, Byte), Integer))
        Me.btnDaysOld.ToggleOffBackColor = System.Drawing.Color.WhiteSmoke
        Me.btnDaysOld.ToggleOnColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(69, Byte), Integer))
        Me.btnDaysOld.ToggleOnForeColor = System.Drawing.Color.WhiteSmoke
        Me.btnDaysOld.UseVisualStyleBackColor = True
        '
        'txtDaysOld
        '
        resources.ApplyResources(Me.txtDaysOld, "txtDaysOld")
        Me.txtDaysOld.BackColorNotActive = System.Drawing.SystemColors.Window
        Me.txtDaysOld.BorderFocusColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.txtDaysOld.BorderHoverColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.txtDaysOld.BorderThickness = 2
        Me.txtDaysOld.ForeColorNotActive = System.Drawing.Color.DimGray
        Me.txtDaysOld.Name = "txtDaysOld"
        Me.txtDaysOld.Multiline = False
        Me.txtDaysOld.ReadOnly = False
        Me.txtDaysOld.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtDaysOld.Texts = resources.GetString("txtDaysOld.WaterMark")
        Me.txtDaysOld.UseSystemPasswordChar = False
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'dgvSources
        '
        resources.ApplyResources(Me.dgvSources, "dgvSources")
        Me.dgvSources.AllowUserToAddRows = False
        Me.dgvSources.AllowUserToDeleteRows = False
        Me.dgvSources.AllowUserToResizeRows = False
        DataGridViewCellStyle16.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.dgvSources.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle16
        Me.dgvSources.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgvSources.BackgroundColor = System.Drawing.Color.White
        Me.dgvSources.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgvSources.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        Me.dgvSources.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.EnableWithoutHeaderText
        Me.dgvSources.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle17.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        DataGridViewCellStyle17.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle17.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle17.Padding = New System.Windows.Forms.Padding(10)
        DataGridViewCellStyle17.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        DataGridViewCellStyle17.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle17.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvSources.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle17
        Me.dgvSources.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvSources.ColumnHeadersVisible = False
        Me.dgvSources.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colActive, Me.colSymbol, Me.colName})
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle18.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle18.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle18.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle18.Padding = New System.Windows.Forms.Padding(6)
        DataGridViewCellStyle18.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle18.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle18.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvSources.DefaultCellStyle = DataGridViewCellStyle18
        Me.dgvSources.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvSources.EnableHeadersVisualStyles = False
        Me.dgvSources.Name = "dgvSources"
        Me.dgvSources.RowHeadersVisible = False
        DataGridViewCellStyle19.Padding = New System.Windows.Forms.Padding(4)
        Me.dgvSources.RowsDefaultCellStyle = DataGridViewCellStyle19
        Me.dgvSources.RowTemplate.Height = 30
        Me.dgvSources.RowTemplate.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvSources.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvSources.ShowCellErrors = False
        Me.dgvSources.ShowEditingIcon = False
        Me.dgvSources.ShowRowErrors = False
        '
        'colActive
        '
        Me.colActive.DataPropertyName = "colActive"
        Me.colActive.FillWeight = 15.0!
        resources.ApplyResources(Me.colActive, "colActive")
        Me.colActive.Name = "colActive"
        Me.colActive.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.colActive.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'colSymbol
        '
        Me.colSymbol.DataPropertyName = "colSymbol"
        resources.ApplyResources(Me.colSymbol, "colSymbol")
        Me.colSymbol.Name = "colSymbol"
        '
        'colName
        '
        Me.colName.DataPropertyName = "colName"
        resources.ApplyResources(Me.colName, "colName")
        Me.colName.Name = "colName"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'dgvAdditionalSources
        '
        resources.ApplyResources(Me.dgvAdditionalSources, "dgvAdditionalSources")
        Me.dgvAdditionalSources.AllowUserToAddRows = False
        Me.dgvAdditionalSources.AllowUserToDeleteRows = False
        Me.dgvAdditionalSources.AllowUserToResizeRows = False
        DataGridViewCellStyle20.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.dgvAdditionalSources.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle20
        Me.dgvAdditionalSources.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgvAdditionalSources.BackgroundColor = System.Drawing.Color.White
        Me.dgvAdditionalSources.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgvAdditionalSources.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        Me.dgvAdditionalSources.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.EnableWithoutHeaderText
        Me.dgvAdditionalSources.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle21.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle21.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        DataGridViewCellStyle21.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle21.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle21.Padding = New System.Windows.Forms.Padding(10)
        DataGridViewCellStyle21.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        DataGridViewCellStyle21.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle21.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvAdditionalSources.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle21
        Me.dgvAdditionalSources.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvAdditionalSources.ColumnHeadersVisible = False
        Me.dgvAdditionalSources.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1})
        DataGridViewCellStyle24.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle24.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle24.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle24.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle24.Padding = New System.Windows.Forms.Padding(6)
        DataGridViewCellStyle24.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle24.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle24.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvAdditionalSources.DefaultCellStyle = DataGridViewCellStyle24
        Me.dgvAdditionalSources.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvAdditionalSources.EnableHeadersVisualStyles = False
        Me.dgvAdditionalSources.Name = "dgvAdditionalSources"
        Me.dgvAdditionalSources.RowHeadersVisible = False
        DataGridViewCellStyle23.Padding = New System.Windows.Forms.Padding(4)
        Me.dgvAdditionalSources.RowsDefaultCellStyle = DataGridViewCellStyle23
        Me.dgvAdditionalSources.RowTemplate.Height = 30
        Me.dgvAdditionalSources.RowTemplate.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvAdditionalSources.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvAdditionalSources.ShowCellErrors = False
        Me.dgvAdditionalSources.ShowEditingIcon = False
        Me.dgvAdditionalSources.ShowRowErrors = False
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.DataPropertyName = "colName"
        resources.ApplyResources(Me.DataGridViewTextBoxColumn1, "DataGridViewTextBoxColumn1")
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        '
        'btnSourceAdd
        '
        resources.ApplyResources(Me.btnSourceAdd, "btnSourceAdd")
        Me.btnSourceAdd.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btnSourceAdd.FlatAppearance.BorderSize = 0
        Me.btnSourceAdd.ForeColor = System.Drawing.Color.White
        Me.btnSourceAdd.IconChar = FontAwesome.Sharp.IconChar.Plus
        Me.btnSourceAdd.IconColor = System.Drawing.Color.White
        Me.btnSourceAdd.IconFont = FontAwesome.Sharp.IconFont.Regular
        Me.btnSourceAdd.IconSize = 20
        Me.btnSourceAdd.Name = "btnSourceAdd"
        Me.btnSourceAdd.UseVisualStyleBackColor = False
        '
        'btnSourceRemove
        '
        resources.ApplyResources(Me.btnSourceRemove, "btnSourceRemove")
        Me.btnSourceRemove.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btnSourceRemove.FlatAppearance.BorderSize = 0
        Me.btnSourceRemove.ForeColor = System.Drawing.Color.White
        Me.btnSourceRemove.IconChar = FontAwesome.Sharp.IconChar.Minus
        Me.btnSourceRemove.IconColor = System.Drawing.Color.White
        Me.btnSourceRemove.IconFont = FontAwesome.Sharp.IconFont.Regular
        Me.btnSourceRemove.IconSize = 20
        Me.btnSourceRemove.Name = "btnSourceRemove"
        Me.btnSourceRemove.UseVisualStyleBackColor = False
        '
        'txtNewSource
        '
        resources.ApplyResources(Me.txtNewSource, "txtNewSource")
        Me.txtNewSource.BackColorNotActive = System.Drawing.SystemColors.Window
        Me.txtNewSource.BorderFocusColor = System.Drawing.Color.Gray
        Me.txtNewSource.BorderHoverColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.txtNewSource.BorderThickness = 2
        Me.txtNewSource.ForeColorNotActive = System.Drawing.Color.DimGray
        Me.txtNewSource.Name = "txtNewSource"
        Me.txtNewSource.Multiline = False
        Me.txtNewSource.ReadOnly = False
        Me.txtNewSource.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        Me.txtNewSource.Texts = My.Resources.PressToSet
        Me.txtNewSource.UseSystemPasswordChar = False
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        '
        'frmCleanerPreferences
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.btnSourceRemove)
        Me.Controls.Add(Me.dgvSources)
        Me.Controls.Add(Me.btnSourceAdd)
        Me.Controls.Add(Me.txtNewSource)
        Me.Controls.Add(Me.dgvAdditionalSources)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmCleanerPreferences"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.dgvSources, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvAdditionalSources, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents btnDaysOld As CustomToggle
    Friend WithEvents Label4 As Label
    Friend WithEvents txtDaysOld As CustomTextBox
    Friend WithEvents Panel1 As Panel
    Friend WithEvents Label1 As Label
    Friend WithEvents dgvSources As DataGridView
    Friend WithEvents Label2 As Label
    Friend WithEvents dgvAdditionalSources As DataGridView
    Friend WithEvents txtNewSource As CustomTextBox
    Friend WithEvents btnSourceAdd As FontAwesome.Sharp.IconButton
    Friend WithEvents btnSourceRemove As FontAwesome.Sharp.IconButton
    Friend WithEvents txtCleaningInterval As CustomTextBox
    Friend WithEvents Label3 As Label
    Friend WithEvents DataGridViewTextBoxColumn1 As DataGridViewTextBoxColumn
    Friend WithEvents colActive As DataGridViewCheckBoxColumn
    Friend WithEvents colSymbol As DataGridViewTextBoxColumn
    Friend WithEvents colName As DataGridViewTextBoxColumn
    Friend WithEvents Label8 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents Label7 As Label
End Class
End Namespace
