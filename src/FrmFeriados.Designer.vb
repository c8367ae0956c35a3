<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmFeriados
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
        Dim CalendarHighlightRange1 As System.Windows.Forms.Calendar.CalendarHighlightRange = New System.Windows.Forms.Calendar.CalendarHighlightRange()
        Dim CalendarHighlightRange2 As System.Windows.Forms.Calendar.CalendarHighlightRange = New System.Windows.Forms.Calendar.CalendarHighlightRange()
        Dim CalendarHighlightRange3 As System.Windows.Forms.Calendar.CalendarHighlightRange = New System.Windows.Forms.Calendar.CalendarHighlightRange()
        Dim CalendarHighlightRange4 As System.Windows.Forms.Calendar.CalendarHighlightRange = New System.Windows.Forms.Calendar.CalendarHighlightRange()
        Dim CalendarHighlightRange5 As System.Windows.Forms.Calendar.CalendarHighlightRange = New System.Windows.Forms.Calendar.CalendarHighlightRange()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.calendar = New System.Windows.Forms.Calendar.Calendar()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.descripcionToolStripTextBox1 = New System.Windows.Forms.ToolStripTextBox()
        Me.ToolStripLabel2 = New System.Windows.Forms.ToolStripLabel()
        Me.buscarToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.fechaDateTimePicker1 = New System.Windows.Forms.DateTimePicker()
        Me.feriadosDataGridView1 = New System.Windows.Forms.DataGridView()
        Me.idferiadoColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.fechaColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.descripcionColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.descripcionTextBox1 = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.fechaMonthCalendar1 = New System.Windows.Forms.MonthCalendar()
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip()
        Me.agregarToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.modificarToolStripButton2 = New System.Windows.Forms.ToolStripButton()
        Me.guardarToolStripButton3 = New System.Windows.Forms.ToolStripButton()
        Me.cancelarToolStripButton4 = New System.Windows.Forms.ToolStripButton()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.EliminarToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.ToolStrip1.SuspendLayout()
        CType(Me.feriadosDataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.ToolStrip2.SuspendLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'calendar
        '
        Me.calendar.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        CalendarHighlightRange1.DayOfWeek = System.DayOfWeek.Monday
        CalendarHighlightRange1.EndTime = System.TimeSpan.Parse("17:00:00")
        CalendarHighlightRange1.StartTime = System.TimeSpan.Parse("08:00:00")
        CalendarHighlightRange2.DayOfWeek = System.DayOfWeek.Tuesday
        CalendarHighlightRange2.EndTime = System.TimeSpan.Parse("17:00:00")
        CalendarHighlightRange2.StartTime = System.TimeSpan.Parse("08:00:00")
        CalendarHighlightRange3.DayOfWeek = System.DayOfWeek.Wednesday
        CalendarHighlightRange3.EndTime = System.TimeSpan.Parse("17:00:00")
        CalendarHighlightRange3.StartTime = System.TimeSpan.Parse("08:00:00")
        CalendarHighlightRange4.DayOfWeek = System.DayOfWeek.Thursday
        CalendarHighlightRange4.EndTime = System.TimeSpan.Parse("17:00:00")
        CalendarHighlightRange4.StartTime = System.TimeSpan.Parse("08:00:00")
        CalendarHighlightRange5.DayOfWeek = System.DayOfWeek.Friday
        CalendarHighlightRange5.EndTime = System.TimeSpan.Parse("17:00:00")
        CalendarHighlightRange5.StartTime = System.TimeSpan.Parse("08:00:00")
        Me.calendar.HighlightRanges = New System.Windows.Forms.Calendar.CalendarHighlightRange() {CalendarHighlightRange1, CalendarHighlightRange2, CalendarHighlightRange3, CalendarHighlightRange4, CalendarHighlightRange5}
        Me.calendar.Location = New System.Drawing.Point(0, 0)
        Me.calendar.Name = "calendar"
        Me.calendar.Size = New System.Drawing.Size(0, 0)
        Me.calendar.TabIndex = 0
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel1, Me.descripcionToolStripTextBox1, Me.ToolStripLabel2, Me.buscarToolStripButton1})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(437, 25)
        Me.ToolStrip1.TabIndex = 1
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(72, 22)
        Me.ToolStripLabel1.Text = "Descripcion:"
        '
        'descripcionToolStripTextBox1
        '
        Me.descripcionToolStripTextBox1.Name = "descripcionToolStripTextBox1"
        Me.descripcionToolStripTextBox1.Size = New System.Drawing.Size(150, 25)
        Me.descripcionToolStripTextBox1.TextBox.MinimumSize = New System.Drawing.Size(150, 0)
        '
        'ToolStripLabel2
        '
        Me.ToolStripLabel2.Name = "ToolStripLabel2"
        Me.ToolStripLabel2.Size = New System.Drawing.Size(41, 22)
        Me.ToolStripLabel2.Text = "Fecha:"
        '
        'buscarToolStripButton1
        '
        Me.buscarToolStripButton1.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.buscarToolStripButton1.Image = My.Resources.zoom
        Me.buscarToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.buscarToolStripButton1.Name = "buscarToolStripButton1"
        Me.buscarToolStripButton1.Size = New System.Drawing.Size(62, 22)
        Me.buscarToolStripButton1.Text = "Buscar"
        '
        'fechaDateTimePicker1
        '
        Me.fechaDateTimePicker1.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.fechaDateTimePicker1.Location = New System.Drawing.Point(276, 2)
        Me.fechaDateTimePicker1.Name = "fechaDateTimePicker1"
        Me.fechaDateTimePicker1.Size = New System.Drawing.Size(95, 20)
        Me.fechaDateTimePicker1.TabIndex = 2
        '
        'feriadosDataGridView1
        '
        Me.feriadosDataGridView1.AllowUserToAddRows = False
        Me.feriadosDataGridView1.AllowUserToDeleteRows = False
        Me.feriadosDataGridView1.AllowUserToOrderColumns = True
        Me.feriadosDataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.feriadosDataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.idferiadoColumn1, Me.fechaColumn1, Me.descripcionColumn1})
        Me.feriadosDataGridView1.Location = New System.Drawing.Point(0, 28)
        Me.feriadosDataGridView1.MultiSelect = False
        Me.feriadosDataGridView1.Name = "feriadosDataGridView1"
        Me.feriadosDataGridView1.ReadOnly = True
        Me.feriadosDataGridView1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.feriadosDataGridView1.Size = New System.Drawing.Size(436, 218)
        Me.feriadosDataGridView1.TabIndex = 3
        '
        'idferiadoColumn1
        '
        Me.idferiadoColumn1.DataPropertyName = "id_feriado"
        Me.idferiadoColumn1.HeaderText = "idferiado"
        Me.idferiadoColumn1.Name = "idferiadoColumn1"
        Me.idferiadoColumn1.ReadOnly = True
        Me.idferiadoColumn1.Visible = False
        '
        'fechaColumn1
        '
        Me.fechaColumn1.DataPropertyName = "fecha"
        DataGridViewCellStyle1.Format = "dddd dd/MMM"
        Me.fechaColumn1.DefaultCellStyle = DataGridViewCellStyle1
        Me.fechaColumn1.HeaderText = "Fecha"
        Me.fechaColumn1.Name = "fechaColumn1"
        Me.fechaColumn1.ReadOnly = True
        Me.fechaColumn1.Width = 120
        '
        'descripcionColumn1
        '
        Me.descripcionColumn1.DataPropertyName = "descripcion"
        Me.descripcionColumn1.HeaderText = "Descripcion"
        Me.descripcionColumn1.Name = "descripcionColumn1"
        Me.descripcionColumn1.ReadOnly = True
        Me.descripcionColumn1.Width = 250
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Panel2)
        Me.Panel1.Controls.Add(Me.ToolStrip2)
        Me.Panel1.Location = New System.Drawing.Point(0, 249)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(436, 206)
        Me.Panel1.TabIndex = 4
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.descripcionTextBox1)
        Me.Panel2.Controls.Add(Me.Label1)
        Me.Panel2.Controls.Add(Me.fechaMonthCalendar1)
        Me.Panel2.Location = New System.Drawing.Point(0, 28)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(436, 178)
        Me.Panel2.TabIndex = 1
        '
        'descripcionTextBox1
        '
        Me.descripcionTextBox1.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.descripcionTextBox1.Location = New System.Drawing.Point(248, 29)
        Me.descripcionTextBox1.MaxLength = 100
        Me.descripcionTextBox1.Multiline = True
        Me.descripcionTextBox1.Name = "descripcionTextBox1"
        Me.descripcionTextBox1.Size = New System.Drawing.Size(177, 136)
        Me.descripcionTextBox1.TabIndex = 4
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(245, 13)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(63, 13)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Descripcion"
        '
        'fechaMonthCalendar1
        '
        Me.fechaMonthCalendar1.Location = New System.Drawing.Point(9, 12)
        Me.fechaMonthCalendar1.MaxSelectionCount = 1
        Me.fechaMonthCalendar1.Name = "fechaMonthCalendar1"
        Me.fechaMonthCalendar1.TabIndex = 2
        '
        'ToolStrip2
        '
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.agregarToolStripButton1, Me.modificarToolStripButton2, Me.EliminarToolStripButton, Me.guardarToolStripButton3, Me.cancelarToolStripButton4})
        Me.ToolStrip2.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip2.Name = "ToolStrip2"
        Me.ToolStrip2.Size = New System.Drawing.Size(436, 25)
        Me.ToolStrip2.TabIndex = 0
        Me.ToolStrip2.Text = "ToolStrip2"
        '
        'agregarToolStripButton1
        '
        Me.agregarToolStripButton1.Image = My.Resources.add
        Me.agregarToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.agregarToolStripButton1.Name = "agregarToolStripButton1"
        Me.agregarToolStripButton1.Size = New System.Drawing.Size(62, 22)
        Me.agregarToolStripButton1.Text = "&Nuevo"
        '
        'modificarToolStripButton2
        '
        Me.modificarToolStripButton2.Image = My.Resources.edit
        Me.modificarToolStripButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.modificarToolStripButton2.Name = "modificarToolStripButton2"
        Me.modificarToolStripButton2.Size = New System.Drawing.Size(78, 22)
        Me.modificarToolStripButton2.Text = "&Modificar"
        '
        'guardarToolStripButton3
        '
        Me.guardarToolStripButton3.Enabled = False
        Me.guardarToolStripButton3.Image = My.Resources.filesave
        Me.guardarToolStripButton3.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.guardarToolStripButton3.Name = "guardarToolStripButton3"
        Me.guardarToolStripButton3.Size = New System.Drawing.Size(69, 22)
        Me.guardarToolStripButton3.Text = "Guardar"
        '
        'cancelarToolStripButton4
        '
        Me.cancelarToolStripButton4.Image = My.Resources.cross
        Me.cancelarToolStripButton4.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cancelarToolStripButton4.Name = "cancelarToolStripButton4"
        Me.cancelarToolStripButton4.Size = New System.Drawing.Size(73, 22)
        Me.cancelarToolStripButton4.Text = "Cancelar"
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'EliminarToolStripButton
        '
        Me.EliminarToolStripButton.Image = My.Resources.cross
        Me.EliminarToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.EliminarToolStripButton.Name = "EliminarToolStripButton"
        Me.EliminarToolStripButton.Size = New System.Drawing.Size(70, 22)
        Me.EliminarToolStripButton.Text = "&Eliminar"
        '
        'FrmFeriados
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoValidate = System.Windows.Forms.AutoValidate.EnableAllowFocusChange
        Me.ClientSize = New System.Drawing.Size(437, 454)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.feriadosDataGridView1)
        Me.Controls.Add(Me.fechaDateTimePicker1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmFeriados"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Dias Feriados"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.feriadosDataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents calendar As System.Windows.Forms.Calendar.Calendar
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripLabel2 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents buscarToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents descripcionToolStripTextBox1 As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents fechaDateTimePicker1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents feriadosDataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents ToolStrip2 As System.Windows.Forms.ToolStrip
    Friend WithEvents agregarToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents modificarToolStripButton2 As System.Windows.Forms.ToolStripButton
    Friend WithEvents guardarToolStripButton3 As System.Windows.Forms.ToolStripButton
    Friend WithEvents cancelarToolStripButton4 As System.Windows.Forms.ToolStripButton
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents descripcionTextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents fechaMonthCalendar1 As System.Windows.Forms.MonthCalendar
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents idferiadoColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents fechaColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents descripcionColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents EliminarToolStripButton As System.Windows.Forms.ToolStripButton
End Class
