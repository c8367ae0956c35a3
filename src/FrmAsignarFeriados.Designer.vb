<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmAsignarFeriados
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
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.feriadosDataGridView1 = New System.Windows.Forms.DataGridView()
        Me.idferiadoColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.asignadoColumn1 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.fechaColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.guardarButton3 = New System.Windows.Forms.Button()
        Me.todosCheckBox1 = New System.Windows.Forms.CheckBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.SectorComboBox = New System.Windows.Forms.ComboBox()
        Me.personalListBox1 = New System.Windows.Forms.ListBox()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.feriadosDataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.GroupBox2)
        Me.GroupBox1.Controls.Add(Me.GroupBox3)
        Me.GroupBox1.Location = New System.Drawing.Point(4, 4)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(504, 331)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.feriadosDataGridView1)
        Me.GroupBox2.Controls.Add(Me.guardarButton3)
        Me.GroupBox2.Controls.Add(Me.todosCheckBox1)
        Me.GroupBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(285, 19)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(206, 297)
        Me.GroupBox2.TabIndex = 10
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Dias No Laborables"
        '
        'feriadosDataGridView1
        '
        Me.feriadosDataGridView1.AllowUserToAddRows = False
        Me.feriadosDataGridView1.AllowUserToDeleteRows = False
        Me.feriadosDataGridView1.AllowUserToResizeColumns = False
        Me.feriadosDataGridView1.AllowUserToResizeRows = False
        Me.feriadosDataGridView1.BackgroundColor = System.Drawing.SystemColors.Window
        Me.feriadosDataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.feriadosDataGridView1.ColumnHeadersVisible = False
        Me.feriadosDataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.idferiadoColumn1, Me.asignadoColumn1, Me.fechaColumn1})
        Me.feriadosDataGridView1.Location = New System.Drawing.Point(6, 42)
        Me.feriadosDataGridView1.Name = "feriadosDataGridView1"
        Me.feriadosDataGridView1.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        Me.feriadosDataGridView1.RowHeadersVisible = False
        Me.feriadosDataGridView1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.feriadosDataGridView1.Size = New System.Drawing.Size(180, 215)
        Me.feriadosDataGridView1.TabIndex = 4
        '
        'idferiadoColumn1
        '
        Me.idferiadoColumn1.DataPropertyName = "id_feriado"
        Me.idferiadoColumn1.HeaderText = "idferiado"
        Me.idferiadoColumn1.Name = "idferiadoColumn1"
        Me.idferiadoColumn1.Visible = False
        '
        'asignadoColumn1
        '
        Me.asignadoColumn1.FalseValue = "0"
        Me.asignadoColumn1.HeaderText = "Asignado"
        Me.asignadoColumn1.Name = "asignadoColumn1"
        Me.asignadoColumn1.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.asignadoColumn1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.asignadoColumn1.TrueValue = "1"
        Me.asignadoColumn1.Width = 30
        '
        'fechaColumn1
        '
        Me.fechaColumn1.DataPropertyName = "fecha"
        DataGridViewCellStyle3.Format = "dd 'de' MMMM"
        DataGridViewCellStyle3.NullValue = "0"
        Me.fechaColumn1.DefaultCellStyle = DataGridViewCellStyle3
        Me.fechaColumn1.HeaderText = "Fecha"
        Me.fechaColumn1.Name = "fechaColumn1"
        Me.fechaColumn1.ReadOnly = True
        Me.fechaColumn1.Width = 130
        '
        'guardarButton3
        '
        Me.guardarButton3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.guardarButton3.Image = My.Resources.accept
        Me.guardarButton3.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.guardarButton3.Location = New System.Drawing.Point(109, 263)
        Me.guardarButton3.Name = "guardarButton3"
        Me.guardarButton3.Size = New System.Drawing.Size(77, 23)
        Me.guardarButton3.TabIndex = 5
        Me.guardarButton3.Text = "Guardar"
        Me.guardarButton3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.guardarButton3.UseVisualStyleBackColor = True
        '
        'todosCheckBox1
        '
        Me.todosCheckBox1.AutoSize = True
        Me.todosCheckBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.todosCheckBox1.Location = New System.Drawing.Point(100, 19)
        Me.todosCheckBox1.Name = "todosCheckBox1"
        Me.todosCheckBox1.Size = New System.Drawing.Size(92, 17)
        Me.todosCheckBox1.TabIndex = 3
        Me.todosCheckBox1.Text = "Marcar Todos"
        Me.todosCheckBox1.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.SectorComboBox)
        Me.GroupBox3.Controls.Add(Me.personalListBox1)
        Me.GroupBox3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox3.Location = New System.Drawing.Point(6, 8)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(250, 308)
        Me.GroupBox3.TabIndex = 9
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Personal"
        '
        'SectorComboBox
        '
        Me.SectorComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.SectorComboBox.FormattingEnabled = True
        Me.SectorComboBox.Location = New System.Drawing.Point(6, 26)
        Me.SectorComboBox.Name = "SectorComboBox"
        Me.SectorComboBox.Size = New System.Drawing.Size(238, 21)
        Me.SectorComboBox.TabIndex = 5
        '
        'personalListBox1
        '
        Me.personalListBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.personalListBox1.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.personalListBox1.FormattingEnabled = True
        Me.personalListBox1.ItemHeight = 15
        Me.personalListBox1.Location = New System.Drawing.Point(6, 73)
        Me.personalListBox1.Name = "personalListBox1"
        Me.personalListBox1.Size = New System.Drawing.Size(238, 229)
        Me.personalListBox1.TabIndex = 3
        '
        'FrmAsignarFeriados
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoValidate = System.Windows.Forms.AutoValidate.EnableAllowFocusChange
        Me.ClientSize = New System.Drawing.Size(507, 338)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(513, 366)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(513, 366)
        Me.Name = "FrmAsignarFeriados"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Asignar Dias no Laborables"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.feriadosDataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents guardarButton3 As System.Windows.Forms.Button
    Friend WithEvents personalListBox1 As System.Windows.Forms.ListBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents todosCheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents feriadosDataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents idferiadoColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents asignadoColumn1 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents fechaColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SectorComboBox As System.Windows.Forms.ComboBox
End Class
