<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class FrmCalendario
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
        Me.components = New System.ComponentModel.Container()
        Dim CalendarHighlightRange1 As System.Windows.Forms.Calendar.CalendarHighlightRange = New System.Windows.Forms.Calendar.CalendarHighlightRange()
        Dim CalendarHighlightRange2 As System.Windows.Forms.Calendar.CalendarHighlightRange = New System.Windows.Forms.Calendar.CalendarHighlightRange()
        Dim CalendarHighlightRange3 As System.Windows.Forms.Calendar.CalendarHighlightRange = New System.Windows.Forms.Calendar.CalendarHighlightRange()
        Dim CalendarHighlightRange4 As System.Windows.Forms.Calendar.CalendarHighlightRange = New System.Windows.Forms.Calendar.CalendarHighlightRange()
        Dim CalendarHighlightRange5 As System.Windows.Forms.Calendar.CalendarHighlightRange = New System.Windows.Forms.Calendar.CalendarHighlightRange()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.AgregarButton = New System.Windows.Forms.Button()
        Me.HorasInicioListBox = New System.Windows.Forms.ListBox()
        Me.HorarioContextMenuStrip = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.EliminarHoraToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.FrancosNumericUpDown = New System.Windows.Forms.NumericUpDown()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.DiasLaborablesNumericUpDown = New System.Windows.Forms.NumericUpDown()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.HoraInicioDateTimePicker = New System.Windows.Forms.DateTimePicker()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.HorasNumericUpDown = New System.Windows.Forms.NumericUpDown()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.AnoComboBox = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.MesComboBox = New System.Windows.Forms.ComboBox()
        Me.CategoriaComboBox = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.SectorComboBox = New System.Windows.Forms.ComboBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.btnGeneracionAutomatica = New System.Windows.Forms.Button()
        Me.abajoButton2 = New System.Windows.Forms.Button()
        Me.arribaButton1 = New System.Windows.Forms.Button()
        Me.PersonalDataGridView = New System.Windows.Forms.DataGridView()
        Me.idpersonalColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.personal_nomColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.AcumDataGridView = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GrillaContextMenuStrip = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.QuitarPersonalToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RecargarListaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GenerarButton = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.calendar2 = New System.Windows.Forms.Calendar.Calendar()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.MostrarDatosDelItemToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NuevoItemToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ModificarItemToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EliminarItemToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LimpiarCalendarioToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.guardarButton1 = New System.Windows.Forms.Button()
        Me.cancelarButton2 = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.HorarioContextMenuStrip.SuspendLayout()
        CType(Me.FrancosNumericUpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DiasLaborablesNumericUpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.HorasNumericUpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        CType(Me.PersonalDataGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GrillaContextMenuStrip.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.GroupBox2)
        Me.GroupBox1.Controls.Add(Me.AnoComboBox)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.MesComboBox)
        Me.GroupBox1.Controls.Add(Me.CategoriaComboBox)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.SectorComboBox)
        Me.GroupBox1.Controls.Add(Me.Panel1)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(4, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(246, 577)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Opciones"
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.SystemColors.ControlDark
        Me.GroupBox2.Controls.Add(Me.AgregarButton)
        Me.GroupBox2.Controls.Add(Me.HorasInicioListBox)
        Me.GroupBox2.Controls.Add(Me.Label10)
        Me.GroupBox2.Controls.Add(Me.Label11)
        Me.GroupBox2.Controls.Add(Me.FrancosNumericUpDown)
        Me.GroupBox2.Controls.Add(Me.Label8)
        Me.GroupBox2.Controls.Add(Me.DiasLaborablesNumericUpDown)
        Me.GroupBox2.Controls.Add(Me.Label9)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.HoraInicioDateTimePicker)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.HorasNumericUpDown)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Location = New System.Drawing.Point(6, 143)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(232, 166)
        Me.GroupBox2.TabIndex = 31
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Variables Horarios"
        '
        'AgregarButton
        '
        Me.AgregarButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AgregarButton.Image = My.Resources.Resources.arrow_right
        Me.AgregarButton.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.AgregarButton.Location = New System.Drawing.Point(17, 61)
        Me.AgregarButton.Name = "AgregarButton"
        Me.AgregarButton.Size = New System.Drawing.Size(75, 20)
        Me.AgregarButton.TabIndex = 43
        Me.AgregarButton.Text = "&Agregar"
        Me.AgregarButton.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.AgregarButton.UseVisualStyleBackColor = True
        '
        'HorasInicioListBox
        '
        Me.HorasInicioListBox.ContextMenuStrip = Me.HorarioContextMenuStrip
        Me.HorasInicioListBox.FormattingEnabled = True
        Me.HorasInicioListBox.Location = New System.Drawing.Point(112, 19)
        Me.HorasInicioListBox.Name = "HorasInicioListBox"
        Me.HorasInicioListBox.Size = New System.Drawing.Size(111, 69)
        Me.HorasInicioListBox.TabIndex = 42
        '
        'HorarioContextMenuStrip
        '
        Me.HorarioContextMenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.EliminarHoraToolStripMenuItem})
        Me.HorarioContextMenuStrip.Name = "HorarioContextMenuStrip"
        Me.HorarioContextMenuStrip.Size = New System.Drawing.Size(147, 26)
        '
        'EliminarHoraToolStripMenuItem
        '
        Me.EliminarHoraToolStripMenuItem.Name = "EliminarHoraToolStripMenuItem"
        Me.EliminarHoraToolStripMenuItem.Size = New System.Drawing.Size(146, 22)
        Me.EliminarHoraToolStripMenuItem.Text = "Eliminar Hora"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(155, 146)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(28, 13)
        Me.Label10.TabIndex = 41
        Me.Label10.Text = "Dias"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(6, 117)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(86, 13)
        Me.Label11.TabIndex = 40
        Me.Label11.Text = "Dias Laborables:"
        '
        'FrancosNumericUpDown
        '
        Me.FrancosNumericUpDown.Location = New System.Drawing.Point(112, 144)
        Me.FrancosNumericUpDown.Name = "FrancosNumericUpDown"
        Me.FrancosNumericUpDown.Size = New System.Drawing.Size(36, 20)
        Me.FrancosNumericUpDown.TabIndex = 39
        Me.FrancosNumericUpDown.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(155, 120)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(28, 13)
        Me.Label8.TabIndex = 38
        Me.Label8.Text = "Dias"
        '
        'DiasLaborablesNumericUpDown
        '
        Me.DiasLaborablesNumericUpDown.Location = New System.Drawing.Point(112, 118)
        Me.DiasLaborablesNumericUpDown.Maximum = New Decimal(New Integer() {12, 0, 0, 0})
        Me.DiasLaborablesNumericUpDown.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.DiasLaborablesNumericUpDown.Name = "DiasLaborablesNumericUpDown"
        Me.DiasLaborablesNumericUpDown.Size = New System.Drawing.Size(37, 20)
        Me.DiasLaborablesNumericUpDown.TabIndex = 37
        Me.ToolTip1.SetToolTip(Me.DiasLaborablesNumericUpDown, "Numero de horas laborables.")
        Me.DiasLaborablesNumericUpDown.Value = New Decimal(New Integer() {6, 0, 0, 0})
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(6, 143)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(45, 13)
        Me.Label9.TabIndex = 36
        Me.Label9.Text = "Francos"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(6, 19)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(63, 13)
        Me.Label4.TabIndex = 35
        Me.Label4.Text = "Horas Inicio"
        '
        'HoraInicioDateTimePicker
        '
        Me.HoraInicioDateTimePicker.Format = System.Windows.Forms.DateTimePickerFormat.Time
        Me.HoraInicioDateTimePicker.Location = New System.Drawing.Point(9, 35)
        Me.HoraInicioDateTimePicker.Name = "HoraInicioDateTimePicker"
        Me.HoraInicioDateTimePicker.ShowUpDown = True
        Me.HoraInicioDateTimePicker.Size = New System.Drawing.Size(97, 20)
        Me.HoraInicioDateTimePicker.TabIndex = 34
        Me.ToolTip1.SetToolTip(Me.HoraInicioDateTimePicker, "Horario Inicial.")
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(155, 97)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(23, 13)
        Me.Label3.TabIndex = 33
        Me.Label3.Text = "Hs."
        '
        'HorasNumericUpDown
        '
        Me.HorasNumericUpDown.Location = New System.Drawing.Point(112, 92)
        Me.HorasNumericUpDown.Maximum = New Decimal(New Integer() {12, 0, 0, 0})
        Me.HorasNumericUpDown.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.HorasNumericUpDown.Name = "HorasNumericUpDown"
        Me.HorasNumericUpDown.Size = New System.Drawing.Size(37, 20)
        Me.HorasNumericUpDown.TabIndex = 32
        Me.ToolTip1.SetToolTip(Me.HorasNumericUpDown, "Numero de horas laborables.")
        Me.HorasNumericUpDown.Value = New Decimal(New Integer() {8, 0, 0, 0})
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(6, 94)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(93, 13)
        Me.Label2.TabIndex = 31
        Me.Label2.Text = "Horas Laborables:"
        '
        'AnoComboBox
        '
        Me.AnoComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.AnoComboBox.FormattingEnabled = True
        Me.AnoComboBox.Items.AddRange(New Object() {"Enero", "Febrero", "Marzo", "Abril", "Mayo", "Junio", "Julio", "Agosto", "Septiembre", "Octubre", "Noviembre", "Diciembre"})
        Me.AnoComboBox.Location = New System.Drawing.Point(134, 36)
        Me.AnoComboBox.Name = "AnoComboBox"
        Me.AnoComboBox.Size = New System.Drawing.Size(95, 21)
        Me.AnoComboBox.TabIndex = 23
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(131, 20)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(27, 13)
        Me.Label7.TabIndex = 22
        Me.Label7.Text = "Año"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(9, 20)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(27, 13)
        Me.Label6.TabIndex = 21
        Me.Label6.Text = "Mes"
        '
        'MesComboBox
        '
        Me.MesComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.MesComboBox.FormattingEnabled = True
        Me.MesComboBox.Items.AddRange(New Object() {"Enero", "Febrero", "Marzo", "Abril", "Mayo", "Junio", "Julio", "Agosto", "Septiembre", "Octubre", "Noviembre", "Diciembre"})
        Me.MesComboBox.Location = New System.Drawing.Point(12, 36)
        Me.MesComboBox.Name = "MesComboBox"
        Me.MesComboBox.Size = New System.Drawing.Size(112, 21)
        Me.MesComboBox.TabIndex = 20
        '
        'CategoriaComboBox
        '
        Me.CategoriaComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CategoriaComboBox.FormattingEnabled = True
        Me.CategoriaComboBox.Location = New System.Drawing.Point(12, 116)
        Me.CategoriaComboBox.Name = "CategoriaComboBox"
        Me.CategoriaComboBox.Size = New System.Drawing.Size(217, 21)
        Me.CategoriaComboBox.TabIndex = 19
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(3, 100)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(52, 13)
        Me.Label5.TabIndex = 18
        Me.Label5.Text = "Categoria"
        '
        'SectorComboBox
        '
        Me.SectorComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.SectorComboBox.FormattingEnabled = True
        Me.SectorComboBox.Location = New System.Drawing.Point(12, 76)
        Me.SectorComboBox.Name = "SectorComboBox"
        Me.SectorComboBox.Size = New System.Drawing.Size(217, 21)
        Me.SectorComboBox.TabIndex = 17
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.btnGeneracionAutomatica)
        Me.Panel1.Controls.Add(Me.abajoButton2)
        Me.Panel1.Controls.Add(Me.arribaButton1)
        Me.Panel1.Controls.Add(Me.PersonalDataGridView)
        Me.Panel1.Controls.Add(Me.GenerarButton)
        Me.Panel1.Location = New System.Drawing.Point(6, 315)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(232, 256)
        Me.Panel1.TabIndex = 16
        '
        'btnGeneracionAutomatica
        '
        Me.btnGeneracionAutomatica.Image = My.Resources.Resources.arrow_right
        Me.btnGeneracionAutomatica.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnGeneracionAutomatica.Location = New System.Drawing.Point(3, 228)
        Me.btnGeneracionAutomatica.Name = "btnGeneracionAutomatica"
        Me.btnGeneracionAutomatica.Size = New System.Drawing.Size(27, 23)
        Me.btnGeneracionAutomatica.TabIndex = 16
        Me.ToolTip1.SetToolTip(Me.btnGeneracionAutomatica, "Click para generar items ha editar.")
        Me.btnGeneracionAutomatica.UseVisualStyleBackColor = True
        '
        'abajoButton2
        '
        Me.abajoButton2.BackColor = System.Drawing.SystemColors.Window
        Me.abajoButton2.Image = My.Resources.Resources.arrow_down
        Me.abajoButton2.Location = New System.Drawing.Point(208, 109)
        Me.abajoButton2.Name = "abajoButton2"
        Me.abajoButton2.Size = New System.Drawing.Size(21, 113)
        Me.abajoButton2.TabIndex = 15
        Me.ToolTip1.SetToolTip(Me.abajoButton2, "Click para bajar una fila.")
        Me.abajoButton2.UseVisualStyleBackColor = False
        '
        'arribaButton1
        '
        Me.arribaButton1.BackColor = System.Drawing.SystemColors.Window
        Me.arribaButton1.Image = My.Resources.Resources.arrow_up
        Me.arribaButton1.Location = New System.Drawing.Point(208, 3)
        Me.arribaButton1.Name = "arribaButton1"
        Me.arribaButton1.Size = New System.Drawing.Size(21, 107)
        Me.arribaButton1.TabIndex = 14
        Me.ToolTip1.SetToolTip(Me.arribaButton1, "Click para subir una fila.")
        Me.arribaButton1.UseVisualStyleBackColor = False
        '
        'PersonalDataGridView
        '
        Me.PersonalDataGridView.AllowUserToAddRows = False
        Me.PersonalDataGridView.AllowUserToDeleteRows = False
        Me.PersonalDataGridView.AllowUserToOrderColumns = True
        Me.PersonalDataGridView.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.PersonalDataGridView.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.idpersonalColumn2, Me.personal_nomColumn2, Me.AcumDataGridView})
        Me.PersonalDataGridView.ContextMenuStrip = Me.GrillaContextMenuStrip
        Me.PersonalDataGridView.Location = New System.Drawing.Point(3, 3)
        Me.PersonalDataGridView.MultiSelect = False
        Me.PersonalDataGridView.Name = "PersonalDataGridView"
        Me.PersonalDataGridView.RowHeadersVisible = False
        Me.PersonalDataGridView.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.PersonalDataGridView.Size = New System.Drawing.Size(207, 219)
        Me.PersonalDataGridView.TabIndex = 13
        Me.ToolTip1.SetToolTip(Me.PersonalDataGridView, "Seleccione una fila y pulse las fechas para cambiar de posicion.")
        '
        'idpersonalColumn2
        '
        Me.idpersonalColumn2.DataPropertyName = "id_personal"
        Me.idpersonalColumn2.HeaderText = "id_personal"
        Me.idpersonalColumn2.Name = "idpersonalColumn2"
        Me.idpersonalColumn2.Visible = False
        '
        'personal_nomColumn2
        '
        Me.personal_nomColumn2.DataPropertyName = "nya"
        Me.personal_nomColumn2.HeaderText = "Personal"
        Me.personal_nomColumn2.Name = "personal_nomColumn2"
        Me.personal_nomColumn2.Width = 150
        '
        'AcumDataGridView
        '
        Me.AcumDataGridView.HeaderText = "Acum"
        Me.AcumDataGridView.Name = "AcumDataGridView"
        Me.AcumDataGridView.Width = 40
        '
        'GrillaContextMenuStrip
        '
        Me.GrillaContextMenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.QuitarPersonalToolStripMenuItem, Me.RecargarListaToolStripMenuItem})
        Me.GrillaContextMenuStrip.Name = "GrillaContextMenuStrip"
        Me.GrillaContextMenuStrip.Size = New System.Drawing.Size(234, 48)
        '
        'QuitarPersonalToolStripMenuItem
        '
        Me.QuitarPersonalToolStripMenuItem.Name = "QuitarPersonalToolStripMenuItem"
        Me.QuitarPersonalToolStripMenuItem.Size = New System.Drawing.Size(233, 22)
        Me.QuitarPersonalToolStripMenuItem.Text = "Quitar Personal Seleccionados"
        '
        'RecargarListaToolStripMenuItem
        '
        Me.RecargarListaToolStripMenuItem.Name = "RecargarListaToolStripMenuItem"
        Me.RecargarListaToolStripMenuItem.Size = New System.Drawing.Size(233, 22)
        Me.RecargarListaToolStripMenuItem.Text = "Recargar Lista"
        '
        'GenerarButton
        '
        Me.GenerarButton.Enabled = False
        Me.GenerarButton.Image = My.Resources.Resources.arrow_right
        Me.GenerarButton.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.GenerarButton.Location = New System.Drawing.Point(67, 228)
        Me.GenerarButton.Name = "GenerarButton"
        Me.GenerarButton.Size = New System.Drawing.Size(135, 23)
        Me.GenerarButton.TabIndex = 12
        Me.GenerarButton.Text = "Generar Items"
        Me.ToolTip1.SetToolTip(Me.GenerarButton, "Click para generar items ha editar.")
        Me.GenerarButton.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(3, 60)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(38, 13)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Sector"
        '
        'calendar2
        '
        Me.calendar2.AllowItemEdit = False
        Me.calendar2.AllowItemResize = False
        Me.calendar2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.calendar2.AutoScroll = True
        Me.calendar2.ContextMenuStrip = Me.ContextMenuStrip1
        Me.calendar2.Font = New System.Drawing.Font("Segoe UI", 9.0!)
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
        Me.calendar2.HighlightRanges = New System.Windows.Forms.Calendar.CalendarHighlightRange() {CalendarHighlightRange1, CalendarHighlightRange2, CalendarHighlightRange3, CalendarHighlightRange4, CalendarHighlightRange5}
        Me.calendar2.ItemsTimeFormat = "HH:mm"
        Me.calendar2.Location = New System.Drawing.Point(256, 12)
        Me.calendar2.Name = "calendar2"
        Me.calendar2.Size = New System.Drawing.Size(608, 615)
        Me.calendar2.TabIndex = 2
        Me.calendar2.Text = "calendar2"
        Me.calendar2.TimeScale = System.Windows.Forms.Calendar.CalendarTimeScale.SixtyMinutes
        Me.ToolTip1.SetToolTip(Me.calendar2, "Click derecho para ver Menu.")
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MostrarDatosDelItemToolStripMenuItem, Me.NuevoItemToolStripMenuItem, Me.ModificarItemToolStripMenuItem, Me.EliminarItemToolStripMenuItem, Me.LimpiarCalendarioToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(195, 114)
        '
        'MostrarDatosDelItemToolStripMenuItem
        '
        Me.MostrarDatosDelItemToolStripMenuItem.Image = My.Resources.Resources.find
        Me.MostrarDatosDelItemToolStripMenuItem.Name = "MostrarDatosDelItemToolStripMenuItem"
        Me.MostrarDatosDelItemToolStripMenuItem.Size = New System.Drawing.Size(194, 22)
        Me.MostrarDatosDelItemToolStripMenuItem.Text = "Mostrar Datos del Item"
        '
        'NuevoItemToolStripMenuItem
        '
        Me.NuevoItemToolStripMenuItem.Image = My.Resources.Resources.add
        Me.NuevoItemToolStripMenuItem.Name = "NuevoItemToolStripMenuItem"
        Me.NuevoItemToolStripMenuItem.Size = New System.Drawing.Size(194, 22)
        Me.NuevoItemToolStripMenuItem.Text = "Nuevo Item"
        '
        'ModificarItemToolStripMenuItem
        '
        Me.ModificarItemToolStripMenuItem.Image = My.Resources.Resources.edit
        Me.ModificarItemToolStripMenuItem.Name = "ModificarItemToolStripMenuItem"
        Me.ModificarItemToolStripMenuItem.Size = New System.Drawing.Size(194, 22)
        Me.ModificarItemToolStripMenuItem.Text = "Modificar Item"
        '
        'EliminarItemToolStripMenuItem
        '
        Me.EliminarItemToolStripMenuItem.Image = My.Resources.Resources.delete
        Me.EliminarItemToolStripMenuItem.Name = "EliminarItemToolStripMenuItem"
        Me.EliminarItemToolStripMenuItem.Size = New System.Drawing.Size(194, 22)
        Me.EliminarItemToolStripMenuItem.Text = "Eliminar Item"
        '
        'LimpiarCalendarioToolStripMenuItem
        '
        Me.LimpiarCalendarioToolStripMenuItem.Image = My.Resources.Resources.arrow_refresh
        Me.LimpiarCalendarioToolStripMenuItem.Name = "LimpiarCalendarioToolStripMenuItem"
        Me.LimpiarCalendarioToolStripMenuItem.Size = New System.Drawing.Size(194, 22)
        Me.LimpiarCalendarioToolStripMenuItem.Text = "Limpiar Calendario"
        '
        'guardarButton1
        '
        Me.guardarButton1.Image = My.Resources.Resources.disk
        Me.guardarButton1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.guardarButton1.Location = New System.Drawing.Point(65, 595)
        Me.guardarButton1.Name = "guardarButton1"
        Me.guardarButton1.Size = New System.Drawing.Size(75, 23)
        Me.guardarButton1.TabIndex = 3
        Me.guardarButton1.Text = "Guardar"
        Me.guardarButton1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.guardarButton1, "Guardar Cambios.")
        Me.guardarButton1.UseVisualStyleBackColor = True
        '
        'cancelarButton2
        '
        Me.cancelarButton2.Image = My.Resources.Resources.cross
        Me.cancelarButton2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cancelarButton2.Location = New System.Drawing.Point(146, 595)
        Me.cancelarButton2.Name = "cancelarButton2"
        Me.cancelarButton2.Size = New System.Drawing.Size(75, 23)
        Me.cancelarButton2.TabIndex = 4
        Me.cancelarButton2.Text = "Cancelar"
        Me.cancelarButton2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.cancelarButton2, "Cancelar Cambios.")
        Me.cancelarButton2.UseVisualStyleBackColor = True
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'FrmCalendario
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoValidate = System.Windows.Forms.AutoValidate.EnableAllowFocusChange
        Me.ClientSize = New System.Drawing.Size(864, 627)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.calendar2)
        Me.Controls.Add(Me.cancelarButton2)
        Me.Controls.Add(Me.guardarButton1)
        Me.KeyPreview = True
        Me.MinimizeBox = False
        Me.Name = "FrmCalendario"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Calendario"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.HorarioContextMenuStrip.ResumeLayout(False)
        CType(Me.FrancosNumericUpDown, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DiasLaborablesNumericUpDown, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.HorasNumericUpDown, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        CType(Me.PersonalDataGridView, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GrillaContextMenuStrip.ResumeLayout(False)
        Me.ContextMenuStrip1.ResumeLayout(False)
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As GroupBox
    Private WithEvents calendar2 As Windows.Forms.Calendar.Calendar
    Friend WithEvents ContextMenuStrip1 As ContextMenuStrip
    Friend WithEvents Label1 As Label
    Friend WithEvents EliminarItemToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents GenerarButton As Button
    Friend WithEvents PersonalDataGridView As DataGridView
    Friend WithEvents Panel1 As Panel
    Friend WithEvents ModificarItemToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents NuevoItemToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents MostrarDatosDelItemToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents LimpiarCalendarioToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents guardarButton1 As Button
    Friend WithEvents cancelarButton2 As Button
    Friend WithEvents abajoButton2 As Button
    Friend WithEvents arribaButton1 As Button
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents GrillaContextMenuStrip As ContextMenuStrip
    Friend WithEvents QuitarPersonalToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents RecargarListaToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents SectorComboBox As ComboBox
    Friend WithEvents CategoriaComboBox As ComboBox
    Friend WithEvents Label5 As Label
    Friend WithEvents MesComboBox As ComboBox
    Friend WithEvents AnoComboBox As ComboBox
    Friend WithEvents Label7 As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents idpersonalColumn2 As DataGridViewTextBoxColumn
    Friend WithEvents personal_nomColumn2 As DataGridViewTextBoxColumn
    Friend WithEvents AcumDataGridView As DataGridViewTextBoxColumn
    Friend WithEvents GroupBox2 As GroupBox
    Friend WithEvents Label10 As Label
    Friend WithEvents Label11 As Label
    Friend WithEvents FrancosNumericUpDown As NumericUpDown
    Friend WithEvents Label8 As Label
    Friend WithEvents DiasLaborablesNumericUpDown As NumericUpDown
    Friend WithEvents Label9 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents HorasNumericUpDown As NumericUpDown
    Friend WithEvents Label2 As Label
    Friend WithEvents HoraInicioDateTimePicker As DateTimePicker
    Friend WithEvents AgregarButton As Button
    Friend WithEvents HorasInicioListBox As ListBox
    Friend WithEvents ErrorProvider1 As ErrorProvider
    Friend WithEvents HorarioContextMenuStrip As ContextMenuStrip
    Friend WithEvents EliminarHoraToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents btnGeneracionAutomatica As Button
End Class
