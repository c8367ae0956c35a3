<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmAsignarHorario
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
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.HorariosGroupBox1 = New System.Windows.Forms.GroupBox()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.cancelarToolStripButton2 = New System.Windows.Forms.ToolStripButton()
        Me.guardarToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.turnosDataGridView2 = New System.Windows.Forms.DataGridView()
        Me.idturnoColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.HorarioColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tipoColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.asignarColumn1 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.verColumn1 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.categoriaComboBox2 = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.personalDataGridView1 = New System.Windows.Forms.DataGridView()
        Me.idpersonalColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.nyaColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SeleccionarColumn1 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.sectorComboBox1 = New System.Windows.Forms.ComboBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.HorariosGroupBox1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        CType(Me.turnosDataGridView2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        CType(Me.personalDataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'HorariosGroupBox1
        '
        Me.HorariosGroupBox1.Controls.Add(Me.ToolStrip1)
        Me.HorariosGroupBox1.Controls.Add(Me.turnosDataGridView2)
        Me.HorariosGroupBox1.Location = New System.Drawing.Point(12, 295)
        Me.HorariosGroupBox1.Name = "HorariosGroupBox1"
        Me.HorariosGroupBox1.Size = New System.Drawing.Size(410, 179)
        Me.HorariosGroupBox1.TabIndex = 1
        Me.HorariosGroupBox1.TabStop = False
        Me.HorariosGroupBox1.Text = "Horarios"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cancelarToolStripButton2, Me.guardarToolStripButton1})
        Me.ToolStrip1.Location = New System.Drawing.Point(3, 151)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(404, 25)
        Me.ToolStrip1.TabIndex = 1
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'cancelarToolStripButton2
        '
        Me.cancelarToolStripButton2.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.cancelarToolStripButton2.Image = My.Resources.Resources.cross
        Me.cancelarToolStripButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cancelarToolStripButton2.Name = "cancelarToolStripButton2"
        Me.cancelarToolStripButton2.Size = New System.Drawing.Size(73, 22)
        Me.cancelarToolStripButton2.Text = "Cancelar"
        '
        'guardarToolStripButton1
        '
        Me.guardarToolStripButton1.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.guardarToolStripButton1.Image = My.Resources.Resources.accept
        Me.guardarToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.guardarToolStripButton1.Name = "guardarToolStripButton1"
        Me.guardarToolStripButton1.Size = New System.Drawing.Size(69, 22)
        Me.guardarToolStripButton1.Text = "Guardar"
        '
        'turnosDataGridView2
        '
        Me.turnosDataGridView2.AllowUserToAddRows = False
        Me.turnosDataGridView2.AllowUserToDeleteRows = False
        Me.turnosDataGridView2.BackgroundColor = System.Drawing.SystemColors.ButtonHighlight
        Me.turnosDataGridView2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.turnosDataGridView2.ColumnHeadersVisible = False
        Me.turnosDataGridView2.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.idturnoColumn1, Me.HorarioColumn1, Me.tipoColumn1, Me.asignarColumn1, Me.verColumn1})
        Me.turnosDataGridView2.Location = New System.Drawing.Point(6, 19)
        Me.turnosDataGridView2.MultiSelect = False
        Me.turnosDataGridView2.Name = "turnosDataGridView2"
        Me.turnosDataGridView2.RowHeadersVisible = False
        Me.turnosDataGridView2.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.turnosDataGridView2.Size = New System.Drawing.Size(398, 112)
        Me.turnosDataGridView2.TabIndex = 0
        Me.ToolTip1.SetToolTip(Me.turnosDataGridView2, "Click en la celda Asignar para asignar horario al personal.")
        '
        'idturnoColumn1
        '
        Me.idturnoColumn1.DataPropertyName = "id_turno"
        Me.idturnoColumn1.HeaderText = "idturno"
        Me.idturnoColumn1.Name = "idturnoColumn1"
        Me.idturnoColumn1.Visible = False
        '
        'HorarioColumn1
        '
        Me.HorarioColumn1.DataPropertyName = "nombre"
        Me.HorarioColumn1.HeaderText = "Horario"
        Me.HorarioColumn1.Name = "HorarioColumn1"
        Me.HorarioColumn1.ReadOnly = True
        Me.HorarioColumn1.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.HorarioColumn1.Width = 200
        '
        'tipoColumn1
        '
        Me.tipoColumn1.DataPropertyName = "tipo"
        Me.tipoColumn1.HeaderText = "TIPO"
        Me.tipoColumn1.Name = "tipoColumn1"
        Me.tipoColumn1.ReadOnly = True
        Me.tipoColumn1.Width = 80
        '
        'asignarColumn1
        '
        Me.asignarColumn1.HeaderText = "Asignar"
        Me.asignarColumn1.Name = "asignarColumn1"
        Me.asignarColumn1.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.asignarColumn1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.asignarColumn1.Width = 50
        '
        'verColumn1
        '
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.Red
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.Color.Red
        Me.verColumn1.DefaultCellStyle = DataGridViewCellStyle2
        Me.verColumn1.HeaderText = "VER"
        Me.verColumn1.Name = "verColumn1"
        Me.verColumn1.Text = "VER"
        Me.verColumn1.UseColumnTextForButtonValue = True
        Me.verColumn1.Width = 50
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.categoriaComboBox2)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Controls.Add(Me.personalDataGridView1)
        Me.GroupBox2.Controls.Add(Me.sectorComboBox1)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 4)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(410, 285)
        Me.GroupBox2.TabIndex = 0
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Datos del Personal"
        '
        'categoriaComboBox2
        '
        Me.categoriaComboBox2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.categoriaComboBox2.FormattingEnabled = True
        Me.categoriaComboBox2.Location = New System.Drawing.Point(84, 61)
        Me.categoriaComboBox2.Name = "categoriaComboBox2"
        Me.categoriaComboBox2.Size = New System.Drawing.Size(258, 21)
        Me.categoriaComboBox2.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(18, 64)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(65, 13)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "Categoria:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(18, 26)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(48, 13)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "Sector:"
        '
        'personalDataGridView1
        '
        Me.personalDataGridView1.AllowUserToAddRows = False
        Me.personalDataGridView1.AllowUserToDeleteRows = False
        Me.personalDataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.personalDataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.idpersonalColumn1, Me.nyaColumn1, Me.SeleccionarColumn1})
        Me.personalDataGridView1.Location = New System.Drawing.Point(21, 106)
        Me.personalDataGridView1.Name = "personalDataGridView1"
        Me.personalDataGridView1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.personalDataGridView1.Size = New System.Drawing.Size(383, 173)
        Me.personalDataGridView1.TabIndex = 2
        Me.ToolTip1.SetToolTip(Me.personalDataGridView1, "Click en la celda Editar para asignar Horario.")
        '
        'idpersonalColumn1
        '
        Me.idpersonalColumn1.DataPropertyName = "id_personal"
        Me.idpersonalColumn1.HeaderText = "idpersonal"
        Me.idpersonalColumn1.Name = "idpersonalColumn1"
        Me.idpersonalColumn1.Visible = False
        '
        'nyaColumn1
        '
        Me.nyaColumn1.DataPropertyName = "nya"
        Me.nyaColumn1.HeaderText = "Personal"
        Me.nyaColumn1.Name = "nyaColumn1"
        Me.nyaColumn1.ReadOnly = True
        Me.nyaColumn1.Width = 250
        '
        'SeleccionarColumn1
        '
        Me.SeleccionarColumn1.FalseValue = "0"
        Me.SeleccionarColumn1.HeaderText = "Editar"
        Me.SeleccionarColumn1.Name = "SeleccionarColumn1"
        Me.SeleccionarColumn1.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.SeleccionarColumn1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.SeleccionarColumn1.TrueValue = "1"
        Me.SeleccionarColumn1.Width = 60
        '
        'sectorComboBox1
        '
        Me.sectorComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.sectorComboBox1.FormattingEnabled = True
        Me.sectorComboBox1.Location = New System.Drawing.Point(84, 23)
        Me.sectorComboBox1.Name = "sectorComboBox1"
        Me.sectorComboBox1.Size = New System.Drawing.Size(258, 21)
        Me.sectorComboBox1.TabIndex = 0
        '
        'FrmAsignarHorario
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoValidate = System.Windows.Forms.AutoValidate.EnableAllowFocusChange
        Me.ClientSize = New System.Drawing.Size(434, 486)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.HorariosGroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmAsignarHorario"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Asignar Horario"
        Me.HorariosGroupBox1.ResumeLayout(False)
        Me.HorariosGroupBox1.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.turnosDataGridView2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.personalDataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents HorariosGroupBox1 As GroupBox
    Friend WithEvents turnosDataGridView2 As DataGridView
    Friend WithEvents idturnoColumn1 As DataGridViewTextBoxColumn
    Friend WithEvents HorarioColumn1 As DataGridViewTextBoxColumn
    Friend WithEvents tipoColumn1 As DataGridViewTextBoxColumn
    Friend WithEvents asignarColumn1 As DataGridViewCheckBoxColumn
    Friend WithEvents verColumn1 As DataGridViewButtonColumn
    Friend WithEvents GroupBox2 As GroupBox
    Friend WithEvents sectorComboBox1 As ComboBox
    Friend WithEvents Label1 As Label
    Friend WithEvents personalDataGridView1 As DataGridView
    Friend WithEvents Label2 As Label
    Friend WithEvents categoriaComboBox2 As ComboBox
    Friend WithEvents idpersonalColumn1 As DataGridViewTextBoxColumn
    Friend WithEvents nyaColumn1 As DataGridViewTextBoxColumn
    Friend WithEvents SeleccionarColumn1 As DataGridViewCheckBoxColumn
    Friend WithEvents ToolStrip1 As ToolStrip
    Friend WithEvents guardarToolStripButton1 As ToolStripButton
    Friend WithEvents cancelarToolStripButton2 As ToolStripButton
    Friend WithEvents ToolTip1 As ToolTip
End Class
