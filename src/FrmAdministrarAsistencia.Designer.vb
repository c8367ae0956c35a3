<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmAdministrarAsistencia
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.AsistDataGridView = New System.Windows.Forms.DataGridView()
        Me.id_horarioDataGridView = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.fechahora_iDataGridView = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.fechahora_eDataGridView = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.horas_extrasDataGridView = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.horas_trabajadaDataGridView = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.observacionesDataGridView = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.asistenciaDataGridView = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.tardanzaDataGridView = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.HorasExtraMaskedTextBox = New System.Windows.Forms.MaskedTextBox()
        Me.AsistenciaCheckBox1 = New System.Windows.Forms.CheckBox()
        Me.observacionTextBox1 = New System.Windows.Forms.TextBox()
        Me.fechahora_eDateTimePicker2 = New System.Windows.Forms.DateTimePicker()
        Me.fechahora_iDateTimePicker1 = New System.Windows.Forms.DateTimePicker()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.agregarToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.modificarToolStripButton2 = New System.Windows.Forms.ToolStripButton()
        Me.EliminarToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.guardarToolStripButton3 = New System.Windows.Forms.ToolStripButton()
        Me.cancelarToolStripButton4 = New System.Windows.Forms.ToolStripButton()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.FechaHDateTimePicker = New System.Windows.Forms.DateTimePicker()
        Me.FechaDDateTimePicker = New System.Windows.Forms.DateTimePicker()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.CategoriaComboBox = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.SectorComboBox = New System.Windows.Forms.ComboBox()
        Me.personalListBox1 = New System.Windows.Forms.ListBox()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.AsistDataGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.GroupBox2)
        Me.GroupBox1.Controls.Add(Me.GroupBox3)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 3)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(767, 413)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.Controls.Add(Me.AsistDataGridView)
        Me.GroupBox2.Controls.Add(Me.Panel1)
        Me.GroupBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(249, 19)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(512, 388)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Asistencias"
        '
        'AsistDataGridView
        '
        Me.AsistDataGridView.AllowUserToAddRows = False
        Me.AsistDataGridView.AllowUserToDeleteRows = False
        Me.AsistDataGridView.AllowUserToOrderColumns = True
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.AsistDataGridView.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.AsistDataGridView.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.AsistDataGridView.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.id_horarioDataGridView, Me.fechahora_iDataGridView, Me.fechahora_eDataGridView, Me.horas_extrasDataGridView, Me.horas_trabajadaDataGridView, Me.observacionesDataGridView, Me.asistenciaDataGridView, Me.tardanzaDataGridView})
        Me.AsistDataGridView.Location = New System.Drawing.Point(9, 19)
        Me.AsistDataGridView.MultiSelect = False
        Me.AsistDataGridView.Name = "AsistDataGridView"
        Me.AsistDataGridView.ReadOnly = True
        Me.AsistDataGridView.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.AsistDataGridView.Size = New System.Drawing.Size(497, 202)
        Me.AsistDataGridView.TabIndex = 0
        '
        'id_horarioDataGridView
        '
        Me.id_horarioDataGridView.DataPropertyName = "id_horario"
        Me.id_horarioDataGridView.HeaderText = "Id_horario"
        Me.id_horarioDataGridView.Name = "id_horarioDataGridView"
        Me.id_horarioDataGridView.ReadOnly = True
        Me.id_horarioDataGridView.Visible = False
        '
        'fechahora_iDataGridView
        '
        Me.fechahora_iDataGridView.DataPropertyName = "fechahora_i"
        DataGridViewCellStyle2.Format = "g"
        DataGridViewCellStyle2.NullValue = Nothing
        Me.fechahora_iDataGridView.DefaultCellStyle = DataGridViewCellStyle2
        Me.fechahora_iDataGridView.HeaderText = "Entrada"
        Me.fechahora_iDataGridView.Name = "fechahora_iDataGridView"
        Me.fechahora_iDataGridView.ReadOnly = True
        Me.fechahora_iDataGridView.Width = 150
        '
        'fechahora_eDataGridView
        '
        Me.fechahora_eDataGridView.DataPropertyName = "fechahora_e"
        DataGridViewCellStyle3.Format = "g"
        Me.fechahora_eDataGridView.DefaultCellStyle = DataGridViewCellStyle3
        Me.fechahora_eDataGridView.HeaderText = "Salida"
        Me.fechahora_eDataGridView.Name = "fechahora_eDataGridView"
        Me.fechahora_eDataGridView.ReadOnly = True
        Me.fechahora_eDataGridView.Width = 150
        '
        'horas_extrasDataGridView
        '
        Me.horas_extrasDataGridView.DataPropertyName = "horas_extras"
        Me.horas_extrasDataGridView.HeaderText = "Hs.Extra"
        Me.horas_extrasDataGridView.Name = "horas_extrasDataGridView"
        Me.horas_extrasDataGridView.ReadOnly = True
        Me.horas_extrasDataGridView.Width = 60
        '
        'horas_trabajadaDataGridView
        '
        Me.horas_trabajadaDataGridView.DataPropertyName = "horas_trabajada"
        Me.horas_trabajadaDataGridView.HeaderText = "Hs.Trabajada"
        Me.horas_trabajadaDataGridView.Name = "horas_trabajadaDataGridView"
        Me.horas_trabajadaDataGridView.ReadOnly = True
        Me.horas_trabajadaDataGridView.Width = 60
        '
        'observacionesDataGridView
        '
        Me.observacionesDataGridView.DataPropertyName = "observaciones"
        Me.observacionesDataGridView.HeaderText = "Observaciones"
        Me.observacionesDataGridView.Name = "observacionesDataGridView"
        Me.observacionesDataGridView.ReadOnly = True
        '
        'asistenciaDataGridView
        '
        Me.asistenciaDataGridView.DataPropertyName = "asistencia"
        Me.asistenciaDataGridView.HeaderText = "Asistencia"
        Me.asistenciaDataGridView.Name = "asistenciaDataGridView"
        Me.asistenciaDataGridView.ReadOnly = True
        Me.asistenciaDataGridView.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.asistenciaDataGridView.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'tardanzaDataGridView
        '
        Me.tardanzaDataGridView.DataPropertyName = "tardanza"
        Me.tardanzaDataGridView.HeaderText = "Tardanza"
        Me.tardanzaDataGridView.Name = "tardanzaDataGridView"
        Me.tardanzaDataGridView.ReadOnly = True
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.Controls.Add(Me.Panel2)
        Me.Panel1.Controls.Add(Me.ToolStrip1)
        Me.Panel1.Location = New System.Drawing.Point(6, 227)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(498, 161)
        Me.Panel1.TabIndex = 0
        '
        'Panel2
        '
        Me.Panel2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel2.Controls.Add(Me.HorasExtraMaskedTextBox)
        Me.Panel2.Controls.Add(Me.AsistenciaCheckBox1)
        Me.Panel2.Controls.Add(Me.observacionTextBox1)
        Me.Panel2.Controls.Add(Me.fechahora_eDateTimePicker2)
        Me.Panel2.Controls.Add(Me.fechahora_iDateTimePicker1)
        Me.Panel2.Controls.Add(Me.Label5)
        Me.Panel2.Controls.Add(Me.Label4)
        Me.Panel2.Controls.Add(Me.Label3)
        Me.Panel2.Controls.Add(Me.Label2)
        Me.Panel2.Enabled = False
        Me.Panel2.Location = New System.Drawing.Point(0, 31)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(495, 124)
        Me.Panel2.TabIndex = 1
        '
        'HorasExtraMaskedTextBox
        '
        Me.HorasExtraMaskedTextBox.Location = New System.Drawing.Point(94, 35)
        Me.HorasExtraMaskedTextBox.Mask = "99:99:99"
        Me.HorasExtraMaskedTextBox.Name = "HorasExtraMaskedTextBox"
        Me.HorasExtraMaskedTextBox.Size = New System.Drawing.Size(100, 20)
        Me.HorasExtraMaskedTextBox.TabIndex = 5
        '
        'AsistenciaCheckBox1
        '
        Me.AsistenciaCheckBox1.AutoSize = True
        Me.AsistenciaCheckBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AsistenciaCheckBox1.Location = New System.Drawing.Point(235, 38)
        Me.AsistenciaCheckBox1.Name = "AsistenciaCheckBox1"
        Me.AsistenciaCheckBox1.Size = New System.Drawing.Size(74, 17)
        Me.AsistenciaCheckBox1.TabIndex = 4
        Me.AsistenciaCheckBox1.Text = "Asistencia"
        Me.AsistenciaCheckBox1.UseVisualStyleBackColor = True
        '
        'observacionTextBox1
        '
        Me.observacionTextBox1.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.observacionTextBox1.Enabled = False
        Me.observacionTextBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.observacionTextBox1.Location = New System.Drawing.Point(94, 61)
        Me.observacionTextBox1.Multiline = True
        Me.observacionTextBox1.Name = "observacionTextBox1"
        Me.observacionTextBox1.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.observacionTextBox1.Size = New System.Drawing.Size(398, 55)
        Me.observacionTextBox1.TabIndex = 3
        '
        'fechahora_eDateTimePicker2
        '
        Me.fechahora_eDateTimePicker2.CustomFormat = "dd/MM/yyyy hh:mm tt"
        Me.fechahora_eDateTimePicker2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fechahora_eDateTimePicker2.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.fechahora_eDateTimePicker2.Location = New System.Drawing.Point(274, 6)
        Me.fechahora_eDateTimePicker2.Name = "fechahora_eDateTimePicker2"
        Me.fechahora_eDateTimePicker2.Size = New System.Drawing.Size(152, 20)
        Me.fechahora_eDateTimePicker2.TabIndex = 1
        '
        'fechahora_iDateTimePicker1
        '
        Me.fechahora_iDateTimePicker1.CustomFormat = "dd/MM/yyyy hh:mm tt"
        Me.fechahora_iDateTimePicker1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fechahora_iDateTimePicker1.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.fechahora_iDateTimePicker1.Location = New System.Drawing.Point(57, 6)
        Me.fechahora_iDateTimePicker1.Name = "fechahora_iDateTimePicker1"
        Me.fechahora_iDateTimePicker1.Size = New System.Drawing.Size(169, 20)
        Me.fechahora_iDateTimePicker1.TabIndex = 0
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(7, 64)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(81, 13)
        Me.Label5.TabIndex = 3
        Me.Label5.Text = "Observaciones:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(7, 33)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(70, 13)
        Me.Label4.TabIndex = 2
        Me.Label4.Text = "Horas Extras:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(232, 9)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(36, 13)
        Me.Label3.TabIndex = 1
        Me.Label3.Text = "Salida"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(7, 9)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(44, 13)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Entrada"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.agregarToolStripButton1, Me.modificarToolStripButton2, Me.EliminarToolStripButton, Me.guardarToolStripButton3, Me.cancelarToolStripButton4})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(498, 25)
        Me.ToolStrip1.TabIndex = 1
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'agregarToolStripButton1
        '
        Me.agregarToolStripButton1.Image = My.Resources.Resources.add
        Me.agregarToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.agregarToolStripButton1.Name = "agregarToolStripButton1"
        Me.agregarToolStripButton1.Size = New System.Drawing.Size(69, 22)
        Me.agregarToolStripButton1.Text = "&Agregar"
        '
        'modificarToolStripButton2
        '
        Me.modificarToolStripButton2.Image = My.Resources.Resources.edit
        Me.modificarToolStripButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.modificarToolStripButton2.Name = "modificarToolStripButton2"
        Me.modificarToolStripButton2.Size = New System.Drawing.Size(78, 22)
        Me.modificarToolStripButton2.Text = "&Modificar"
        '
        'EliminarToolStripButton
        '
        Me.EliminarToolStripButton.Image = My.Resources.Resources.delete
        Me.EliminarToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.EliminarToolStripButton.Name = "EliminarToolStripButton"
        Me.EliminarToolStripButton.Size = New System.Drawing.Size(70, 22)
        Me.EliminarToolStripButton.Text = "&Eliminar"
        '
        'guardarToolStripButton3
        '
        Me.guardarToolStripButton3.Enabled = False
        Me.guardarToolStripButton3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.guardarToolStripButton3.Image = My.Resources.Resources.filesave
        Me.guardarToolStripButton3.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.guardarToolStripButton3.Name = "guardarToolStripButton3"
        Me.guardarToolStripButton3.Size = New System.Drawing.Size(65, 22)
        Me.guardarToolStripButton3.Text = "&Guardar"
        '
        'cancelarToolStripButton4
        '
        Me.cancelarToolStripButton4.Image = My.Resources.Resources.cross
        Me.cancelarToolStripButton4.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cancelarToolStripButton4.Name = "cancelarToolStripButton4"
        Me.cancelarToolStripButton4.Size = New System.Drawing.Size(73, 22)
        Me.cancelarToolStripButton4.Text = "&Cancelar"
        '
        'GroupBox3
        '
        Me.GroupBox3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GroupBox3.Controls.Add(Me.Label8)
        Me.GroupBox3.Controls.Add(Me.Label7)
        Me.GroupBox3.Controls.Add(Me.FechaHDateTimePicker)
        Me.GroupBox3.Controls.Add(Me.FechaDDateTimePicker)
        Me.GroupBox3.Controls.Add(Me.Label6)
        Me.GroupBox3.Controls.Add(Me.CategoriaComboBox)
        Me.GroupBox3.Controls.Add(Me.Label1)
        Me.GroupBox3.Controls.Add(Me.SectorComboBox)
        Me.GroupBox3.Controls.Add(Me.personalListBox1)
        Me.GroupBox3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox3.Location = New System.Drawing.Point(6, 19)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(237, 388)
        Me.GroupBox3.TabIndex = 0
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Personal"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(6, 107)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(48, 13)
        Me.Label8.TabIndex = 12
        Me.Label8.Text = "Fechas"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(103, 129)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(13, 13)
        Me.Label7.TabIndex = 11
        Me.Label7.Text = "a"
        '
        'FechaHDateTimePicker
        '
        Me.FechaHDateTimePicker.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FechaHDateTimePicker.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.FechaHDateTimePicker.Location = New System.Drawing.Point(123, 123)
        Me.FechaHDateTimePicker.Name = "FechaHDateTimePicker"
        Me.FechaHDateTimePicker.Size = New System.Drawing.Size(90, 20)
        Me.FechaHDateTimePicker.TabIndex = 10
        '
        'FechaDDateTimePicker
        '
        Me.FechaDDateTimePicker.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FechaDDateTimePicker.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.FechaDDateTimePicker.Location = New System.Drawing.Point(3, 123)
        Me.FechaDDateTimePicker.Name = "FechaDDateTimePicker"
        Me.FechaDDateTimePicker.Size = New System.Drawing.Size(94, 20)
        Me.FechaDDateTimePicker.TabIndex = 9
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(6, 67)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(65, 13)
        Me.Label6.TabIndex = 8
        Me.Label6.Text = "Categoria:"
        '
        'CategoriaComboBox
        '
        Me.CategoriaComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CategoriaComboBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CategoriaComboBox.FormattingEnabled = True
        Me.CategoriaComboBox.Location = New System.Drawing.Point(2, 83)
        Me.CategoriaComboBox.Name = "CategoriaComboBox"
        Me.CategoriaComboBox.Size = New System.Drawing.Size(220, 21)
        Me.CategoriaComboBox.TabIndex = 7
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 27)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(48, 13)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "Sector:"
        '
        'SectorComboBox
        '
        Me.SectorComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.SectorComboBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SectorComboBox.FormattingEnabled = True
        Me.SectorComboBox.Location = New System.Drawing.Point(2, 43)
        Me.SectorComboBox.Name = "SectorComboBox"
        Me.SectorComboBox.Size = New System.Drawing.Size(220, 21)
        Me.SectorComboBox.TabIndex = 0
        '
        'personalListBox1
        '
        Me.personalListBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.personalListBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.personalListBox1.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.personalListBox1.FormattingEnabled = True
        Me.personalListBox1.ItemHeight = 15
        Me.personalListBox1.Location = New System.Drawing.Point(2, 157)
        Me.personalListBox1.Name = "personalListBox1"
        Me.personalListBox1.Size = New System.Drawing.Size(220, 229)
        Me.personalListBox1.TabIndex = 1
        '
        'FrmAdministrarAsistencia
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoValidate = System.Windows.Forms.AutoValidate.EnableAllowFocusChange
        Me.ClientSize = New System.Drawing.Size(791, 427)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.Name = "FrmAdministrarAsistencia"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Administrar Asistencias"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        CType(Me.AsistDataGridView, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents GroupBox3 As GroupBox
    Friend WithEvents SectorComboBox As ComboBox
    Friend WithEvents personalListBox1 As ListBox
    Friend WithEvents Label1 As Label
    Friend WithEvents GroupBox2 As GroupBox
    Friend WithEvents Panel1 As Panel
    Friend WithEvents ToolStrip1 As ToolStrip
    Friend WithEvents agregarToolStripButton1 As ToolStripButton
    Friend WithEvents modificarToolStripButton2 As ToolStripButton
    Friend WithEvents guardarToolStripButton3 As ToolStripButton
    Friend WithEvents cancelarToolStripButton4 As ToolStripButton
    Friend WithEvents Panel2 As Panel
    Friend WithEvents Label5 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents observacionTextBox1 As TextBox
    Friend WithEvents fechahora_eDateTimePicker2 As DateTimePicker
    Friend WithEvents fechahora_iDateTimePicker1 As DateTimePicker
    Friend WithEvents AsistenciaCheckBox1 As CheckBox
    Friend WithEvents Label6 As Label
    Friend WithEvents CategoriaComboBox As ComboBox
    Friend WithEvents Label8 As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents FechaHDateTimePicker As DateTimePicker
    Friend WithEvents FechaDDateTimePicker As DateTimePicker
    Friend WithEvents AsistDataGridView As DataGridView
    Friend WithEvents HorasExtraMaskedTextBox As MaskedTextBox
    Friend WithEvents id_horarioDataGridView As DataGridViewTextBoxColumn
    Friend WithEvents fechahora_iDataGridView As DataGridViewTextBoxColumn
    Friend WithEvents fechahora_eDataGridView As DataGridViewTextBoxColumn
    Friend WithEvents horas_extrasDataGridView As DataGridViewTextBoxColumn
    Friend WithEvents horas_trabajadaDataGridView As DataGridViewTextBoxColumn
    Friend WithEvents observacionesDataGridView As DataGridViewTextBoxColumn
    Friend WithEvents asistenciaDataGridView As DataGridViewCheckBoxColumn
    Friend WithEvents tardanzaDataGridView As DataGridViewTextBoxColumn
    Friend WithEvents EliminarToolStripButton As ToolStripButton
End Class
