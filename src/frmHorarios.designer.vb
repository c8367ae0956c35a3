Partial Class FrmHorarios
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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.variableRadioButton2 = New System.Windows.Forms.RadioButton()
        Me.fijoRadioButton1 = New System.Windows.Forms.RadioButton()
        Me.SabadoCheckBox = New System.Windows.Forms.CheckBox()
        Me.DomingoCheckBox = New System.Windows.Forms.CheckBox()
        Me.MartesCheckBox = New System.Windows.Forms.CheckBox()
        Me.MiercolesCheckBox = New System.Windows.Forms.CheckBox()
        Me.JuevesCheckBox = New System.Windows.Forms.CheckBox()
        Me.ViernesCheckBox = New System.Windows.Forms.CheckBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.PanelSabado = New System.Windows.Forms.Panel()
        Me.HoraNumericUpDown13 = New System.Windows.Forms.NumericUpDown()
        Me.Salida2DateTimePicker = New System.Windows.Forms.DateTimePicker()
        Me.Dia2DomainUpDown = New System.Windows.Forms.DomainUpDown()
        Me.Salida1DateTimePicker6 = New System.Windows.Forms.DateTimePicker()
        Me.Entrada2DateTimePicker = New System.Windows.Forms.DateTimePicker()
        Me.Dia1DomainUpDown6 = New System.Windows.Forms.DomainUpDown()
        Me.Entrada1DateTimePicker6 = New System.Windows.Forms.DateTimePicker()
        Me.PanelViernes = New System.Windows.Forms.Panel()
        Me.Entrada1DateTimePicker5 = New System.Windows.Forms.DateTimePicker()
        Me.Dia1DomainUpDown5 = New System.Windows.Forms.DomainUpDown()
        Me.Salida1DateTimePicker5 = New System.Windows.Forms.DateTimePicker()
        Me.Dia2DomainUpDown5 = New System.Windows.Forms.DomainUpDown()
        Me.HoraNumericUpDown12 = New System.Windows.Forms.NumericUpDown()
        Me.Entrada2DateTimePicker5 = New System.Windows.Forms.DateTimePicker()
        Me.Salida2DateTimePicker5 = New System.Windows.Forms.DateTimePicker()
        Me.PanelDomingo = New System.Windows.Forms.Panel()
        Me.HoraNumericUpDown15 = New System.Windows.Forms.NumericUpDown()
        Me.Salida2DateTimePicker7 = New System.Windows.Forms.DateTimePicker()
        Me.Dia1DomainUpDown7 = New System.Windows.Forms.DomainUpDown()
        Me.Entrada1DateTimePicker7 = New System.Windows.Forms.DateTimePicker()
        Me.Dia2DomainUpDown7 = New System.Windows.Forms.DomainUpDown()
        Me.Salida1DateTimePicker7 = New System.Windows.Forms.DateTimePicker()
        Me.Entrada2DateTimePicker7 = New System.Windows.Forms.DateTimePicker()
        Me.PanelJueves = New System.Windows.Forms.Panel()
        Me.Salida2DateTimePicker4 = New System.Windows.Forms.DateTimePicker()
        Me.Entrada2DateTimePicker4 = New System.Windows.Forms.DateTimePicker()
        Me.Salida1DateTimePicker4 = New System.Windows.Forms.DateTimePicker()
        Me.Entrada1DateTimePicker4 = New System.Windows.Forms.DateTimePicker()
        Me.HoraNumericUpDown11 = New System.Windows.Forms.NumericUpDown()
        Me.Dia2DomainUpDown4 = New System.Windows.Forms.DomainUpDown()
        Me.Dia1DomainUpDown4 = New System.Windows.Forms.DomainUpDown()
        Me.HorasPanel1 = New System.Windows.Forms.Panel()
        Me.Button21 = New System.Windows.Forms.Button()
        Me.PanelLunes = New System.Windows.Forms.Panel()
        Me.Salida2DateTimePicker1 = New System.Windows.Forms.DateTimePicker()
        Me.HoraNumericUpDown1 = New System.Windows.Forms.NumericUpDown()
        Me.LunesCheckBox = New System.Windows.Forms.CheckBox()
        Me.Entrada2DateTimePicker1 = New System.Windows.Forms.DateTimePicker()
        Me.Entrada1DateTimePicker1 = New System.Windows.Forms.DateTimePicker()
        Me.Salida1DateTimePicker1 = New System.Windows.Forms.DateTimePicker()
        Me.Dia1DomainUpDown1 = New System.Windows.Forms.DomainUpDown()
        Me.Dia2DomainUpDown1 = New System.Windows.Forms.DomainUpDown()
        Me.Encabezado2Panel22 = New System.Windows.Forms.Panel()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.PanelMartes = New System.Windows.Forms.Panel()
        Me.Salida2DateTimePicker2 = New System.Windows.Forms.DateTimePicker()
        Me.Entrada2DateTimePicker2 = New System.Windows.Forms.DateTimePicker()
        Me.HoraNumericUpDown9 = New System.Windows.Forms.NumericUpDown()
        Me.Dia2DomainUpDown2 = New System.Windows.Forms.DomainUpDown()
        Me.Entrada1DateTimePicker2 = New System.Windows.Forms.DateTimePicker()
        Me.Salida1DateTimePicker2 = New System.Windows.Forms.DateTimePicker()
        Me.Dia1DomainUpDown2 = New System.Windows.Forms.DomainUpDown()
        Me.PanelMiercoles = New System.Windows.Forms.Panel()
        Me.Salida2DateTimePicker3 = New System.Windows.Forms.DateTimePicker()
        Me.Entrada2DateTimePicker3 = New System.Windows.Forms.DateTimePicker()
        Me.Salida1DateTimePicker3 = New System.Windows.Forms.DateTimePicker()
        Me.HoraNumericUpDown10 = New System.Windows.Forms.NumericUpDown()
        Me.Entrada1DateTimePicker3 = New System.Windows.Forms.DateTimePicker()
        Me.Dia2DomainUpDown3 = New System.Windows.Forms.DomainUpDown()
        Me.Dia1DomainUpDown3 = New System.Windows.Forms.DomainUpDown()
        Me.Encabezado1Panel2 = New System.Windows.Forms.Panel()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.guardarButton1 = New System.Windows.Forms.Button()
        Me.cancelarButton2 = New System.Windows.Forms.Button()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.buscarButton5 = New System.Windows.Forms.Button()
        Me.descripcionTextBox1 = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.DateTimePicker17 = New System.Windows.Forms.DateTimePicker()
        Me.DateTimePicker18 = New System.Windows.Forms.DateTimePicker()
        Me.DateTimePicker19 = New System.Windows.Forms.DateTimePicker()
        Me.DateTimePicker20 = New System.Windows.Forms.DateTimePicker()
        Me.DomainUpDown9 = New System.Windows.Forms.DomainUpDown()
        Me.DateTimePicker21 = New System.Windows.Forms.DateTimePicker()
        Me.DomainUpDown10 = New System.Windows.Forms.DomainUpDown()
        Me.DateTimePicker22 = New System.Windows.Forms.DateTimePicker()
        Me.DomainUpDown17 = New System.Windows.Forms.DomainUpDown()
        Me.DateTimePicker23 = New System.Windows.Forms.DateTimePicker()
        Me.DomainUpDown18 = New System.Windows.Forms.DomainUpDown()
        Me.DateTimePicker24 = New System.Windows.Forms.DateTimePicker()
        Me.DomainUpDown19 = New System.Windows.Forms.DomainUpDown()
        Me.DateTimePicker25 = New System.Windows.Forms.DateTimePicker()
        Me.DomainUpDown20 = New System.Windows.Forms.DomainUpDown()
        Me.DateTimePicker26 = New System.Windows.Forms.DateTimePicker()
        Me.DomainUpDown21 = New System.Windows.Forms.DomainUpDown()
        Me.DateTimePicker27 = New System.Windows.Forms.DateTimePicker()
        Me.DateTimePicker28 = New System.Windows.Forms.DateTimePicker()
        Me.DateTimePicker29 = New System.Windows.Forms.DateTimePicker()
        Me.DateTimePicker30 = New System.Windows.Forms.DateTimePicker()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.Button10 = New System.Windows.Forms.Button()
        Me.Button11 = New System.Windows.Forms.Button()
        Me.Button12 = New System.Windows.Forms.Button()
        Me.Button22 = New System.Windows.Forms.Button()
        Me.Button23 = New System.Windows.Forms.Button()
        Me.Button24 = New System.Windows.Forms.Button()
        Me.Button25 = New System.Windows.Forms.Button()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.Button26 = New System.Windows.Forms.Button()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.Button27 = New System.Windows.Forms.Button()
        Me.NumericUpDown15 = New System.Windows.Forms.NumericUpDown()
        Me.NumericUpDown16 = New System.Windows.Forms.NumericUpDown()
        Me.NumericUpDown17 = New System.Windows.Forms.NumericUpDown()
        Me.NumericUpDown18 = New System.Windows.Forms.NumericUpDown()
        Me.NumericUpDown19 = New System.Windows.Forms.NumericUpDown()
        Me.NumericUpDown20 = New System.Windows.Forms.NumericUpDown()
        Me.NumericUpDown21 = New System.Windows.Forms.NumericUpDown()
        Me.Panel13 = New System.Windows.Forms.Panel()
        Me.DateTimePicker57 = New System.Windows.Forms.DateTimePicker()
        Me.DateTimePicker58 = New System.Windows.Forms.DateTimePicker()
        Me.DateTimePicker59 = New System.Windows.Forms.DateTimePicker()
        Me.DateTimePicker60 = New System.Windows.Forms.DateTimePicker()
        Me.DomainUpDown29 = New System.Windows.Forms.DomainUpDown()
        Me.DateTimePicker61 = New System.Windows.Forms.DateTimePicker()
        Me.DomainUpDown30 = New System.Windows.Forms.DomainUpDown()
        Me.DateTimePicker62 = New System.Windows.Forms.DateTimePicker()
        Me.DomainUpDown31 = New System.Windows.Forms.DomainUpDown()
        Me.DateTimePicker63 = New System.Windows.Forms.DateTimePicker()
        Me.DomainUpDown32 = New System.Windows.Forms.DomainUpDown()
        Me.DateTimePicker64 = New System.Windows.Forms.DateTimePicker()
        Me.DomainUpDown33 = New System.Windows.Forms.DomainUpDown()
        Me.DateTimePicker65 = New System.Windows.Forms.DateTimePicker()
        Me.DomainUpDown34 = New System.Windows.Forms.DomainUpDown()
        Me.DateTimePicker66 = New System.Windows.Forms.DateTimePicker()
        Me.DomainUpDown35 = New System.Windows.Forms.DomainUpDown()
        Me.DateTimePicker67 = New System.Windows.Forms.DateTimePicker()
        Me.DateTimePicker68 = New System.Windows.Forms.DateTimePicker()
        Me.DateTimePicker69 = New System.Windows.Forms.DateTimePicker()
        Me.DateTimePicker70 = New System.Windows.Forms.DateTimePicker()
        Me.Panel14 = New System.Windows.Forms.Panel()
        Me.Button37 = New System.Windows.Forms.Button()
        Me.Button38 = New System.Windows.Forms.Button()
        Me.Button39 = New System.Windows.Forms.Button()
        Me.Button40 = New System.Windows.Forms.Button()
        Me.Button41 = New System.Windows.Forms.Button()
        Me.Button42 = New System.Windows.Forms.Button()
        Me.Button43 = New System.Windows.Forms.Button()
        Me.Panel15 = New System.Windows.Forms.Panel()
        Me.Button44 = New System.Windows.Forms.Button()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Panel16 = New System.Windows.Forms.Panel()
        Me.Button45 = New System.Windows.Forms.Button()
        Me.NumericUpDown29 = New System.Windows.Forms.NumericUpDown()
        Me.NumericUpDown30 = New System.Windows.Forms.NumericUpDown()
        Me.NumericUpDown31 = New System.Windows.Forms.NumericUpDown()
        Me.NumericUpDown32 = New System.Windows.Forms.NumericUpDown()
        Me.NumericUpDown33 = New System.Windows.Forms.NumericUpDown()
        Me.NumericUpDown34 = New System.Windows.Forms.NumericUpDown()
        Me.NumericUpDown35 = New System.Windows.Forms.NumericUpDown()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.lblTolerancia = New System.Windows.Forms.Label()
        Me.txtTolerancia = New System.Windows.Forms.TextBox()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.PanelSabado.SuspendLayout()
        CType(Me.HoraNumericUpDown13, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelViernes.SuspendLayout()
        CType(Me.HoraNumericUpDown12, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelDomingo.SuspendLayout()
        CType(Me.HoraNumericUpDown15, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelJueves.SuspendLayout()
        CType(Me.HoraNumericUpDown11, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.HorasPanel1.SuspendLayout()
        Me.PanelLunes.SuspendLayout()
        CType(Me.HoraNumericUpDown1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Encabezado2Panel22.SuspendLayout()
        Me.PanelMartes.SuspendLayout()
        CType(Me.HoraNumericUpDown9, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelMiercoles.SuspendLayout()
        CType(Me.HoraNumericUpDown10, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Encabezado1Panel2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.Panel7.SuspendLayout()
        Me.Panel8.SuspendLayout()
        CType(Me.NumericUpDown15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown16, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown17, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown18, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown19, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown20, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown21, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel13.SuspendLayout()
        Me.Panel14.SuspendLayout()
        Me.Panel15.SuspendLayout()
        Me.Panel16.SuspendLayout()
        CType(Me.NumericUpDown29, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown30, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown31, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown32, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown33, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown34, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown35, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.txtTolerancia)
        Me.GroupBox1.Controls.Add(Me.lblTolerancia)
        Me.GroupBox1.Controls.Add(Me.variableRadioButton2)
        Me.GroupBox1.Controls.Add(Me.fijoRadioButton1)
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(12, 49)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(693, 77)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Tipos de Horarios"
        '
        'variableRadioButton2
        '
        Me.variableRadioButton2.AutoSize = True
        Me.variableRadioButton2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.variableRadioButton2.Location = New System.Drawing.Point(23, 45)
        Me.variableRadioButton2.Name = "variableRadioButton2"
        Me.variableRadioButton2.Size = New System.Drawing.Size(393, 17)
        Me.variableRadioButton2.TabIndex = 1
        Me.variableRadioButton2.Text = "Variable: El empleado de cumplir con un determinado numero de horas diarias."
        Me.variableRadioButton2.UseVisualStyleBackColor = True
        '
        'fijoRadioButton1
        '
        Me.fijoRadioButton1.AutoSize = True
        Me.fijoRadioButton1.Checked = True
        Me.fijoRadioButton1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fijoRadioButton1.Location = New System.Drawing.Point(23, 20)
        Me.fijoRadioButton1.Name = "fijoRadioButton1"
        Me.fijoRadioButton1.Size = New System.Drawing.Size(325, 17)
        Me.fijoRadioButton1.TabIndex = 0
        Me.fijoRadioButton1.TabStop = True
        Me.fijoRadioButton1.Text = "Fijo: El empleado debe cumplir un horario de entrada y de salida" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.fijoRadioButton1.UseVisualStyleBackColor = True
        '
        'SabadoCheckBox
        '
        Me.SabadoCheckBox.Appearance = System.Windows.Forms.Appearance.Button
        Me.SabadoCheckBox.AutoSize = True
        Me.SabadoCheckBox.Location = New System.Drawing.Point(6, 3)
        Me.SabadoCheckBox.Name = "SabadoCheckBox"
        Me.SabadoCheckBox.Size = New System.Drawing.Size(72, 23)
        Me.SabadoCheckBox.TabIndex = 0
        Me.SabadoCheckBox.Tag = "0"
        Me.SabadoCheckBox.Text = "  Sabado "
        Me.SabadoCheckBox.UseVisualStyleBackColor = True
        '
        'DomingoCheckBox
        '
        Me.DomingoCheckBox.Appearance = System.Windows.Forms.Appearance.Button
        Me.DomingoCheckBox.AutoSize = True
        Me.DomingoCheckBox.Location = New System.Drawing.Point(5, 3)
        Me.DomingoCheckBox.Name = "DomingoCheckBox"
        Me.DomingoCheckBox.Size = New System.Drawing.Size(74, 23)
        Me.DomingoCheckBox.TabIndex = 0
        Me.DomingoCheckBox.Tag = "0"
        Me.DomingoCheckBox.Text = " Domingo "
        Me.DomingoCheckBox.UseVisualStyleBackColor = True
        '
        'MartesCheckBox
        '
        Me.MartesCheckBox.Appearance = System.Windows.Forms.Appearance.Button
        Me.MartesCheckBox.AutoSize = True
        Me.MartesCheckBox.Checked = True
        Me.MartesCheckBox.CheckState = System.Windows.Forms.CheckState.Checked
        Me.MartesCheckBox.Location = New System.Drawing.Point(7, 3)
        Me.MartesCheckBox.Name = "MartesCheckBox"
        Me.MartesCheckBox.Size = New System.Drawing.Size(71, 23)
        Me.MartesCheckBox.TabIndex = 0
        Me.MartesCheckBox.Tag = "0"
        Me.MartesCheckBox.Text = "  Martes  "
        Me.MartesCheckBox.UseVisualStyleBackColor = True
        '
        'MiercolesCheckBox
        '
        Me.MiercolesCheckBox.Appearance = System.Windows.Forms.Appearance.Button
        Me.MiercolesCheckBox.AutoSize = True
        Me.MiercolesCheckBox.Checked = True
        Me.MiercolesCheckBox.CheckState = System.Windows.Forms.CheckState.Checked
        Me.MiercolesCheckBox.Location = New System.Drawing.Point(7, 4)
        Me.MiercolesCheckBox.Name = "MiercolesCheckBox"
        Me.MiercolesCheckBox.Size = New System.Drawing.Size(71, 23)
        Me.MiercolesCheckBox.TabIndex = 0
        Me.MiercolesCheckBox.Tag = "0"
        Me.MiercolesCheckBox.Text = "Miercoles"
        Me.MiercolesCheckBox.UseVisualStyleBackColor = True
        '
        'JuevesCheckBox
        '
        Me.JuevesCheckBox.Appearance = System.Windows.Forms.Appearance.Button
        Me.JuevesCheckBox.AutoSize = True
        Me.JuevesCheckBox.Checked = True
        Me.JuevesCheckBox.CheckState = System.Windows.Forms.CheckState.Checked
        Me.JuevesCheckBox.Location = New System.Drawing.Point(6, 4)
        Me.JuevesCheckBox.Name = "JuevesCheckBox"
        Me.JuevesCheckBox.Size = New System.Drawing.Size(73, 23)
        Me.JuevesCheckBox.TabIndex = 0
        Me.JuevesCheckBox.Tag = "0"
        Me.JuevesCheckBox.Text = "  Jueves  "
        Me.JuevesCheckBox.UseVisualStyleBackColor = True
        '
        'ViernesCheckBox
        '
        Me.ViernesCheckBox.Appearance = System.Windows.Forms.Appearance.Button
        Me.ViernesCheckBox.AutoSize = True
        Me.ViernesCheckBox.Checked = True
        Me.ViernesCheckBox.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ViernesCheckBox.Location = New System.Drawing.Point(7, 3)
        Me.ViernesCheckBox.Name = "ViernesCheckBox"
        Me.ViernesCheckBox.Size = New System.Drawing.Size(71, 23)
        Me.ViernesCheckBox.TabIndex = 0
        Me.ViernesCheckBox.Tag = "0"
        Me.ViernesCheckBox.Text = "  Viernes "
        Me.ViernesCheckBox.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.TabControl1)
        Me.GroupBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(12, 132)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(693, 346)
        Me.GroupBox2.TabIndex = 2
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Horario"
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Location = New System.Drawing.Point(6, 19)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(681, 327)
        Me.TabControl1.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.PanelSabado)
        Me.TabPage1.Controls.Add(Me.PanelViernes)
        Me.TabPage1.Controls.Add(Me.PanelDomingo)
        Me.TabPage1.Controls.Add(Me.PanelJueves)
        Me.TabPage1.Controls.Add(Me.HorasPanel1)
        Me.TabPage1.Controls.Add(Me.PanelLunes)
        Me.TabPage1.Controls.Add(Me.Encabezado2Panel22)
        Me.TabPage1.Controls.Add(Me.PanelMartes)
        Me.TabPage1.Controls.Add(Me.PanelMiercoles)
        Me.TabPage1.Controls.Add(Me.Encabezado1Panel2)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(673, 301)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Ficha del Horario"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'PanelSabado
        '
        Me.PanelSabado.Controls.Add(Me.HoraNumericUpDown13)
        Me.PanelSabado.Controls.Add(Me.Salida2DateTimePicker)
        Me.PanelSabado.Controls.Add(Me.Dia2DomainUpDown)
        Me.PanelSabado.Controls.Add(Me.Salida1DateTimePicker6)
        Me.PanelSabado.Controls.Add(Me.Entrada2DateTimePicker)
        Me.PanelSabado.Controls.Add(Me.Dia1DomainUpDown6)
        Me.PanelSabado.Controls.Add(Me.SabadoCheckBox)
        Me.PanelSabado.Controls.Add(Me.Entrada1DateTimePicker6)
        Me.PanelSabado.Location = New System.Drawing.Point(6, 222)
        Me.PanelSabado.Name = "PanelSabado"
        Me.PanelSabado.Size = New System.Drawing.Size(662, 30)
        Me.PanelSabado.TabIndex = 194
        '
        'HoraNumericUpDown13
        '
        Me.HoraNumericUpDown13.DecimalPlaces = 1
        Me.HoraNumericUpDown13.Enabled = False
        Me.HoraNumericUpDown13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HoraNumericUpDown13.Location = New System.Drawing.Point(605, 6)
        Me.HoraNumericUpDown13.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.HoraNumericUpDown13.Name = "HoraNumericUpDown13"
        Me.HoraNumericUpDown13.Size = New System.Drawing.Size(54, 20)
        Me.HoraNumericUpDown13.TabIndex = 191
        Me.HoraNumericUpDown13.Value = New Decimal(New Integer() {8, 0, 0, 0})
        Me.HoraNumericUpDown13.Visible = False
        '
        'Salida2DateTimePicker
        '
        Me.Salida2DateTimePicker.CustomFormat = "hh:mm tt"
        Me.Salida2DateTimePicker.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Salida2DateTimePicker.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.Salida2DateTimePicker.Location = New System.Drawing.Point(506, 6)
        Me.Salida2DateTimePicker.Name = "Salida2DateTimePicker"
        Me.Salida2DateTimePicker.ShowUpDown = True
        Me.Salida2DateTimePicker.Size = New System.Drawing.Size(73, 20)
        Me.Salida2DateTimePicker.TabIndex = 182
        Me.Salida2DateTimePicker.Value = New Date(2010, 2, 19, 20, 0, 0, 0)
        '
        'Dia2DomainUpDown
        '
        Me.Dia2DomainUpDown.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Dia2DomainUpDown.Items.Add("Sab")
        Me.Dia2DomainUpDown.Items.Add("Dom")
        Me.Dia2DomainUpDown.Location = New System.Drawing.Point(461, 6)
        Me.Dia2DomainUpDown.Name = "Dia2DomainUpDown"
        Me.Dia2DomainUpDown.Size = New System.Drawing.Size(40, 20)
        Me.Dia2DomainUpDown.TabIndex = 181
        Me.Dia2DomainUpDown.Tag = ""
        '
        'Salida1DateTimePicker6
        '
        Me.Salida1DateTimePicker6.CustomFormat = "hh:mm tt"
        Me.Salida1DateTimePicker6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Salida1DateTimePicker6.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.Salida1DateTimePicker6.Location = New System.Drawing.Point(242, 6)
        Me.Salida1DateTimePicker6.Name = "Salida1DateTimePicker6"
        Me.Salida1DateTimePicker6.ShowUpDown = True
        Me.Salida1DateTimePicker6.Size = New System.Drawing.Size(73, 20)
        Me.Salida1DateTimePicker6.TabIndex = 182
        Me.Salida1DateTimePicker6.Value = New Date(2010, 2, 19, 12, 0, 0, 0)
        '
        'Entrada2DateTimePicker
        '
        Me.Entrada2DateTimePicker.CustomFormat = "hh:mm tt"
        Me.Entrada2DateTimePicker.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Entrada2DateTimePicker.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.Entrada2DateTimePicker.Location = New System.Drawing.Point(368, 6)
        Me.Entrada2DateTimePicker.Name = "Entrada2DateTimePicker"
        Me.Entrada2DateTimePicker.ShowUpDown = True
        Me.Entrada2DateTimePicker.Size = New System.Drawing.Size(74, 20)
        Me.Entrada2DateTimePicker.TabIndex = 180
        Me.Entrada2DateTimePicker.Value = New Date(2010, 2, 19, 16, 0, 0, 0)
        '
        'Dia1DomainUpDown6
        '
        Me.Dia1DomainUpDown6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Dia1DomainUpDown6.Items.Add("Sab")
        Me.Dia1DomainUpDown6.Items.Add("Dom")
        Me.Dia1DomainUpDown6.Location = New System.Drawing.Point(196, 6)
        Me.Dia1DomainUpDown6.Name = "Dia1DomainUpDown6"
        Me.Dia1DomainUpDown6.Size = New System.Drawing.Size(40, 20)
        Me.Dia1DomainUpDown6.TabIndex = 181
        Me.Dia1DomainUpDown6.Tag = ""
        '
        'Entrada1DateTimePicker6
        '
        Me.Entrada1DateTimePicker6.CustomFormat = "hh:mm tt"
        Me.Entrada1DateTimePicker6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Entrada1DateTimePicker6.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.Entrada1DateTimePicker6.Location = New System.Drawing.Point(104, 6)
        Me.Entrada1DateTimePicker6.Name = "Entrada1DateTimePicker6"
        Me.Entrada1DateTimePicker6.ShowUpDown = True
        Me.Entrada1DateTimePicker6.Size = New System.Drawing.Size(76, 20)
        Me.Entrada1DateTimePicker6.TabIndex = 180
        Me.Entrada1DateTimePicker6.Value = New Date(2010, 2, 19, 8, 0, 0, 0)
        '
        'PanelViernes
        '
        Me.PanelViernes.Controls.Add(Me.ViernesCheckBox)
        Me.PanelViernes.Controls.Add(Me.Entrada1DateTimePicker5)
        Me.PanelViernes.Controls.Add(Me.Dia1DomainUpDown5)
        Me.PanelViernes.Controls.Add(Me.Salida1DateTimePicker5)
        Me.PanelViernes.Controls.Add(Me.Dia2DomainUpDown5)
        Me.PanelViernes.Controls.Add(Me.HoraNumericUpDown12)
        Me.PanelViernes.Controls.Add(Me.Entrada2DateTimePicker5)
        Me.PanelViernes.Controls.Add(Me.Salida2DateTimePicker5)
        Me.PanelViernes.Location = New System.Drawing.Point(6, 186)
        Me.PanelViernes.Name = "PanelViernes"
        Me.PanelViernes.Size = New System.Drawing.Size(662, 30)
        Me.PanelViernes.TabIndex = 193
        '
        'Entrada1DateTimePicker5
        '
        Me.Entrada1DateTimePicker5.CustomFormat = "hh:mm tt"
        Me.Entrada1DateTimePicker5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Entrada1DateTimePicker5.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.Entrada1DateTimePicker5.Location = New System.Drawing.Point(104, 7)
        Me.Entrada1DateTimePicker5.Name = "Entrada1DateTimePicker5"
        Me.Entrada1DateTimePicker5.ShowUpDown = True
        Me.Entrada1DateTimePicker5.Size = New System.Drawing.Size(76, 20)
        Me.Entrada1DateTimePicker5.TabIndex = 12
        Me.Entrada1DateTimePicker5.Value = New Date(2010, 2, 19, 8, 0, 0, 0)
        '
        'Dia1DomainUpDown5
        '
        Me.Dia1DomainUpDown5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Dia1DomainUpDown5.Items.Add("Vie")
        Me.Dia1DomainUpDown5.Items.Add("Sab")
        Me.Dia1DomainUpDown5.Location = New System.Drawing.Point(196, 6)
        Me.Dia1DomainUpDown5.Name = "Dia1DomainUpDown5"
        Me.Dia1DomainUpDown5.Size = New System.Drawing.Size(40, 20)
        Me.Dia1DomainUpDown5.TabIndex = 13
        Me.Dia1DomainUpDown5.Tag = ""
        '
        'Salida1DateTimePicker5
        '
        Me.Salida1DateTimePicker5.CustomFormat = "hh:mm tt"
        Me.Salida1DateTimePicker5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Salida1DateTimePicker5.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.Salida1DateTimePicker5.Location = New System.Drawing.Point(242, 6)
        Me.Salida1DateTimePicker5.Name = "Salida1DateTimePicker5"
        Me.Salida1DateTimePicker5.ShowUpDown = True
        Me.Salida1DateTimePicker5.Size = New System.Drawing.Size(73, 20)
        Me.Salida1DateTimePicker5.TabIndex = 14
        Me.Salida1DateTimePicker5.Value = New Date(2010, 2, 19, 12, 0, 0, 0)
        '
        'Dia2DomainUpDown5
        '
        Me.Dia2DomainUpDown5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Dia2DomainUpDown5.Items.Add("Vie")
        Me.Dia2DomainUpDown5.Items.Add("Sab")
        Me.Dia2DomainUpDown5.Location = New System.Drawing.Point(461, 6)
        Me.Dia2DomainUpDown5.Name = "Dia2DomainUpDown5"
        Me.Dia2DomainUpDown5.Size = New System.Drawing.Size(40, 20)
        Me.Dia2DomainUpDown5.TabIndex = 13
        Me.Dia2DomainUpDown5.Tag = ""
        '
        'HoraNumericUpDown12
        '
        Me.HoraNumericUpDown12.DecimalPlaces = 1
        Me.HoraNumericUpDown12.Enabled = False
        Me.HoraNumericUpDown12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HoraNumericUpDown12.Location = New System.Drawing.Point(605, 6)
        Me.HoraNumericUpDown12.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.HoraNumericUpDown12.Name = "HoraNumericUpDown12"
        Me.HoraNumericUpDown12.Size = New System.Drawing.Size(54, 20)
        Me.HoraNumericUpDown12.TabIndex = 4
        Me.HoraNumericUpDown12.Value = New Decimal(New Integer() {8, 0, 0, 0})
        '
        'Entrada2DateTimePicker5
        '
        Me.Entrada2DateTimePicker5.CustomFormat = "hh:mm tt"
        Me.Entrada2DateTimePicker5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Entrada2DateTimePicker5.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.Entrada2DateTimePicker5.Location = New System.Drawing.Point(368, 6)
        Me.Entrada2DateTimePicker5.Name = "Entrada2DateTimePicker5"
        Me.Entrada2DateTimePicker5.ShowUpDown = True
        Me.Entrada2DateTimePicker5.Size = New System.Drawing.Size(74, 20)
        Me.Entrada2DateTimePicker5.TabIndex = 12
        Me.Entrada2DateTimePicker5.Value = New Date(2010, 2, 19, 16, 0, 0, 0)
        '
        'Salida2DateTimePicker5
        '
        Me.Salida2DateTimePicker5.CustomFormat = "hh:mm tt"
        Me.Salida2DateTimePicker5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Salida2DateTimePicker5.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.Salida2DateTimePicker5.Location = New System.Drawing.Point(506, 6)
        Me.Salida2DateTimePicker5.Name = "Salida2DateTimePicker5"
        Me.Salida2DateTimePicker5.ShowUpDown = True
        Me.Salida2DateTimePicker5.Size = New System.Drawing.Size(73, 20)
        Me.Salida2DateTimePicker5.TabIndex = 14
        Me.Salida2DateTimePicker5.Value = New Date(2010, 2, 19, 20, 0, 0, 0)
        '
        'PanelDomingo
        '
        Me.PanelDomingo.Controls.Add(Me.HoraNumericUpDown15)
        Me.PanelDomingo.Controls.Add(Me.Salida2DateTimePicker7)
        Me.PanelDomingo.Controls.Add(Me.Dia1DomainUpDown7)
        Me.PanelDomingo.Controls.Add(Me.Entrada1DateTimePicker7)
        Me.PanelDomingo.Controls.Add(Me.Dia2DomainUpDown7)
        Me.PanelDomingo.Controls.Add(Me.Salida1DateTimePicker7)
        Me.PanelDomingo.Controls.Add(Me.DomingoCheckBox)
        Me.PanelDomingo.Controls.Add(Me.Entrada2DateTimePicker7)
        Me.PanelDomingo.Location = New System.Drawing.Point(6, 258)
        Me.PanelDomingo.Name = "PanelDomingo"
        Me.PanelDomingo.Size = New System.Drawing.Size(662, 30)
        Me.PanelDomingo.TabIndex = 192
        '
        'HoraNumericUpDown15
        '
        Me.HoraNumericUpDown15.DecimalPlaces = 1
        Me.HoraNumericUpDown15.Enabled = False
        Me.HoraNumericUpDown15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HoraNumericUpDown15.Location = New System.Drawing.Point(605, 6)
        Me.HoraNumericUpDown15.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.HoraNumericUpDown15.Name = "HoraNumericUpDown15"
        Me.HoraNumericUpDown15.Size = New System.Drawing.Size(54, 20)
        Me.HoraNumericUpDown15.TabIndex = 192
        Me.HoraNumericUpDown15.Value = New Decimal(New Integer() {8, 0, 0, 0})
        Me.HoraNumericUpDown15.Visible = False
        '
        'Salida2DateTimePicker7
        '
        Me.Salida2DateTimePicker7.CustomFormat = "hh:mm tt"
        Me.Salida2DateTimePicker7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Salida2DateTimePicker7.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.Salida2DateTimePicker7.Location = New System.Drawing.Point(506, 6)
        Me.Salida2DateTimePicker7.Name = "Salida2DateTimePicker7"
        Me.Salida2DateTimePicker7.ShowUpDown = True
        Me.Salida2DateTimePicker7.Size = New System.Drawing.Size(73, 20)
        Me.Salida2DateTimePicker7.TabIndex = 182
        Me.Salida2DateTimePicker7.Value = New Date(2010, 2, 19, 20, 0, 0, 0)
        '
        'Dia1DomainUpDown7
        '
        Me.Dia1DomainUpDown7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Dia1DomainUpDown7.Items.Add("Dom")
        Me.Dia1DomainUpDown7.Items.Add("Lun")
        Me.Dia1DomainUpDown7.Location = New System.Drawing.Point(196, 7)
        Me.Dia1DomainUpDown7.Name = "Dia1DomainUpDown7"
        Me.Dia1DomainUpDown7.Size = New System.Drawing.Size(40, 20)
        Me.Dia1DomainUpDown7.TabIndex = 181
        Me.Dia1DomainUpDown7.Tag = ""
        '
        'Entrada1DateTimePicker7
        '
        Me.Entrada1DateTimePicker7.CustomFormat = "hh:mm tt"
        Me.Entrada1DateTimePicker7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Entrada1DateTimePicker7.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.Entrada1DateTimePicker7.Location = New System.Drawing.Point(104, 6)
        Me.Entrada1DateTimePicker7.Name = "Entrada1DateTimePicker7"
        Me.Entrada1DateTimePicker7.ShowUpDown = True
        Me.Entrada1DateTimePicker7.Size = New System.Drawing.Size(76, 20)
        Me.Entrada1DateTimePicker7.TabIndex = 180
        Me.Entrada1DateTimePicker7.Value = New Date(2010, 2, 19, 8, 0, 0, 0)
        '
        'Dia2DomainUpDown7
        '
        Me.Dia2DomainUpDown7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Dia2DomainUpDown7.Items.Add("Dom")
        Me.Dia2DomainUpDown7.Items.Add("Lun")
        Me.Dia2DomainUpDown7.Location = New System.Drawing.Point(461, 6)
        Me.Dia2DomainUpDown7.Name = "Dia2DomainUpDown7"
        Me.Dia2DomainUpDown7.Size = New System.Drawing.Size(40, 20)
        Me.Dia2DomainUpDown7.TabIndex = 181
        Me.Dia2DomainUpDown7.Tag = ""
        '
        'Salida1DateTimePicker7
        '
        Me.Salida1DateTimePicker7.CustomFormat = "hh:mm tt"
        Me.Salida1DateTimePicker7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Salida1DateTimePicker7.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.Salida1DateTimePicker7.Location = New System.Drawing.Point(242, 6)
        Me.Salida1DateTimePicker7.Name = "Salida1DateTimePicker7"
        Me.Salida1DateTimePicker7.ShowUpDown = True
        Me.Salida1DateTimePicker7.Size = New System.Drawing.Size(73, 20)
        Me.Salida1DateTimePicker7.TabIndex = 182
        Me.Salida1DateTimePicker7.Value = New Date(2010, 2, 19, 12, 0, 0, 0)
        '
        'Entrada2DateTimePicker7
        '
        Me.Entrada2DateTimePicker7.CustomFormat = "hh:mm tt"
        Me.Entrada2DateTimePicker7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Entrada2DateTimePicker7.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.Entrada2DateTimePicker7.Location = New System.Drawing.Point(368, 6)
        Me.Entrada2DateTimePicker7.Name = "Entrada2DateTimePicker7"
        Me.Entrada2DateTimePicker7.ShowUpDown = True
        Me.Entrada2DateTimePicker7.Size = New System.Drawing.Size(74, 20)
        Me.Entrada2DateTimePicker7.TabIndex = 180
        Me.Entrada2DateTimePicker7.Value = New Date(2010, 2, 19, 16, 0, 0, 0)
        '
        'PanelJueves
        '
        Me.PanelJueves.Controls.Add(Me.Salida2DateTimePicker4)
        Me.PanelJueves.Controls.Add(Me.Entrada2DateTimePicker4)
        Me.PanelJueves.Controls.Add(Me.Salida1DateTimePicker4)
        Me.PanelJueves.Controls.Add(Me.Entrada1DateTimePicker4)
        Me.PanelJueves.Controls.Add(Me.HoraNumericUpDown11)
        Me.PanelJueves.Controls.Add(Me.JuevesCheckBox)
        Me.PanelJueves.Controls.Add(Me.Dia2DomainUpDown4)
        Me.PanelJueves.Controls.Add(Me.Dia1DomainUpDown4)
        Me.PanelJueves.Location = New System.Drawing.Point(6, 150)
        Me.PanelJueves.Name = "PanelJueves"
        Me.PanelJueves.Size = New System.Drawing.Size(662, 30)
        Me.PanelJueves.TabIndex = 191
        '
        'Salida2DateTimePicker4
        '
        Me.Salida2DateTimePicker4.CustomFormat = "hh:mm tt"
        Me.Salida2DateTimePicker4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Salida2DateTimePicker4.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.Salida2DateTimePicker4.Location = New System.Drawing.Point(506, 6)
        Me.Salida2DateTimePicker4.Name = "Salida2DateTimePicker4"
        Me.Salida2DateTimePicker4.ShowUpDown = True
        Me.Salida2DateTimePicker4.Size = New System.Drawing.Size(73, 20)
        Me.Salida2DateTimePicker4.TabIndex = 11
        Me.Salida2DateTimePicker4.Value = New Date(2010, 2, 19, 20, 0, 0, 0)
        '
        'Entrada2DateTimePicker4
        '
        Me.Entrada2DateTimePicker4.CustomFormat = "hh:mm tt"
        Me.Entrada2DateTimePicker4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Entrada2DateTimePicker4.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.Entrada2DateTimePicker4.Location = New System.Drawing.Point(368, 6)
        Me.Entrada2DateTimePicker4.Name = "Entrada2DateTimePicker4"
        Me.Entrada2DateTimePicker4.ShowUpDown = True
        Me.Entrada2DateTimePicker4.Size = New System.Drawing.Size(74, 20)
        Me.Entrada2DateTimePicker4.TabIndex = 9
        Me.Entrada2DateTimePicker4.Value = New Date(2010, 2, 19, 16, 0, 0, 0)
        '
        'Salida1DateTimePicker4
        '
        Me.Salida1DateTimePicker4.CustomFormat = "hh:mm tt"
        Me.Salida1DateTimePicker4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Salida1DateTimePicker4.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.Salida1DateTimePicker4.Location = New System.Drawing.Point(242, 6)
        Me.Salida1DateTimePicker4.Name = "Salida1DateTimePicker4"
        Me.Salida1DateTimePicker4.ShowUpDown = True
        Me.Salida1DateTimePicker4.Size = New System.Drawing.Size(73, 20)
        Me.Salida1DateTimePicker4.TabIndex = 11
        Me.Salida1DateTimePicker4.Value = New Date(2010, 2, 19, 12, 0, 0, 0)
        '
        'Entrada1DateTimePicker4
        '
        Me.Entrada1DateTimePicker4.CustomFormat = "hh:mm tt"
        Me.Entrada1DateTimePicker4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Entrada1DateTimePicker4.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.Entrada1DateTimePicker4.Location = New System.Drawing.Point(104, 6)
        Me.Entrada1DateTimePicker4.Name = "Entrada1DateTimePicker4"
        Me.Entrada1DateTimePicker4.ShowUpDown = True
        Me.Entrada1DateTimePicker4.Size = New System.Drawing.Size(76, 20)
        Me.Entrada1DateTimePicker4.TabIndex = 9
        Me.Entrada1DateTimePicker4.Value = New Date(2010, 2, 19, 8, 0, 0, 0)
        '
        'HoraNumericUpDown11
        '
        Me.HoraNumericUpDown11.DecimalPlaces = 1
        Me.HoraNumericUpDown11.Enabled = False
        Me.HoraNumericUpDown11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HoraNumericUpDown11.Location = New System.Drawing.Point(605, 6)
        Me.HoraNumericUpDown11.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.HoraNumericUpDown11.Name = "HoraNumericUpDown11"
        Me.HoraNumericUpDown11.Size = New System.Drawing.Size(54, 20)
        Me.HoraNumericUpDown11.TabIndex = 3
        Me.HoraNumericUpDown11.Value = New Decimal(New Integer() {8, 0, 0, 0})
        '
        'Dia2DomainUpDown4
        '
        Me.Dia2DomainUpDown4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Dia2DomainUpDown4.Items.Add("Jue")
        Me.Dia2DomainUpDown4.Items.Add("Vie")
        Me.Dia2DomainUpDown4.Location = New System.Drawing.Point(461, 6)
        Me.Dia2DomainUpDown4.Name = "Dia2DomainUpDown4"
        Me.Dia2DomainUpDown4.Size = New System.Drawing.Size(40, 20)
        Me.Dia2DomainUpDown4.TabIndex = 10
        Me.Dia2DomainUpDown4.Tag = ""
        '
        'Dia1DomainUpDown4
        '
        Me.Dia1DomainUpDown4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Dia1DomainUpDown4.Items.Add("Jue")
        Me.Dia1DomainUpDown4.Items.Add("Vie")
        Me.Dia1DomainUpDown4.Location = New System.Drawing.Point(196, 6)
        Me.Dia1DomainUpDown4.Name = "Dia1DomainUpDown4"
        Me.Dia1DomainUpDown4.Size = New System.Drawing.Size(40, 20)
        Me.Dia1DomainUpDown4.TabIndex = 10
        Me.Dia1DomainUpDown4.Tag = ""
        '
        'HorasPanel1
        '
        Me.HorasPanel1.Controls.Add(Me.Button21)
        Me.HorasPanel1.Location = New System.Drawing.Point(608, 6)
        Me.HorasPanel1.Name = "HorasPanel1"
        Me.HorasPanel1.Size = New System.Drawing.Size(60, 30)
        Me.HorasPanel1.TabIndex = 176
        '
        'Button21
        '
        Me.Button21.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button21.Location = New System.Drawing.Point(3, 3)
        Me.Button21.Name = "Button21"
        Me.Button21.Size = New System.Drawing.Size(54, 23)
        Me.Button21.TabIndex = 141
        Me.Button21.Text = "Horas "
        Me.Button21.UseVisualStyleBackColor = True
        '
        'PanelLunes
        '
        Me.PanelLunes.Controls.Add(Me.Salida2DateTimePicker1)
        Me.PanelLunes.Controls.Add(Me.HoraNumericUpDown1)
        Me.PanelLunes.Controls.Add(Me.LunesCheckBox)
        Me.PanelLunes.Controls.Add(Me.Entrada2DateTimePicker1)
        Me.PanelLunes.Controls.Add(Me.Entrada1DateTimePicker1)
        Me.PanelLunes.Controls.Add(Me.Salida1DateTimePicker1)
        Me.PanelLunes.Controls.Add(Me.Dia1DomainUpDown1)
        Me.PanelLunes.Controls.Add(Me.Dia2DomainUpDown1)
        Me.PanelLunes.Location = New System.Drawing.Point(6, 42)
        Me.PanelLunes.Name = "PanelLunes"
        Me.PanelLunes.Size = New System.Drawing.Size(662, 30)
        Me.PanelLunes.TabIndex = 175
        '
        'Salida2DateTimePicker1
        '
        Me.Salida2DateTimePicker1.CustomFormat = "hh:mm tt"
        Me.Salida2DateTimePicker1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Salida2DateTimePicker1.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.Salida2DateTimePicker1.Location = New System.Drawing.Point(506, 7)
        Me.Salida2DateTimePicker1.Name = "Salida2DateTimePicker1"
        Me.Salida2DateTimePicker1.ShowUpDown = True
        Me.Salida2DateTimePicker1.Size = New System.Drawing.Size(73, 20)
        Me.Salida2DateTimePicker1.TabIndex = 2
        Me.Salida2DateTimePicker1.Value = New Date(2010, 2, 19, 20, 0, 0, 0)
        '
        'HoraNumericUpDown1
        '
        Me.HoraNumericUpDown1.DecimalPlaces = 1
        Me.HoraNumericUpDown1.Enabled = False
        Me.HoraNumericUpDown1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HoraNumericUpDown1.Location = New System.Drawing.Point(605, 7)
        Me.HoraNumericUpDown1.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.HoraNumericUpDown1.Name = "HoraNumericUpDown1"
        Me.HoraNumericUpDown1.Size = New System.Drawing.Size(54, 20)
        Me.HoraNumericUpDown1.TabIndex = 0
        Me.HoraNumericUpDown1.Value = New Decimal(New Integer() {8, 0, 0, 0})
        '
        'LunesCheckBox
        '
        Me.LunesCheckBox.Appearance = System.Windows.Forms.Appearance.Button
        Me.LunesCheckBox.AutoSize = True
        Me.LunesCheckBox.Checked = True
        Me.LunesCheckBox.CheckState = System.Windows.Forms.CheckState.Checked
        Me.LunesCheckBox.Location = New System.Drawing.Point(7, 4)
        Me.LunesCheckBox.Name = "LunesCheckBox"
        Me.LunesCheckBox.Size = New System.Drawing.Size(71, 23)
        Me.LunesCheckBox.TabIndex = 0
        Me.LunesCheckBox.Tag = "0"
        Me.LunesCheckBox.Text = "   Lunes  "
        Me.LunesCheckBox.UseVisualStyleBackColor = True
        '
        'Entrada2DateTimePicker1
        '
        Me.Entrada2DateTimePicker1.CustomFormat = "hh:mm tt"
        Me.Entrada2DateTimePicker1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Entrada2DateTimePicker1.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.Entrada2DateTimePicker1.Location = New System.Drawing.Point(368, 7)
        Me.Entrada2DateTimePicker1.Name = "Entrada2DateTimePicker1"
        Me.Entrada2DateTimePicker1.ShowUpDown = True
        Me.Entrada2DateTimePicker1.Size = New System.Drawing.Size(74, 20)
        Me.Entrada2DateTimePicker1.TabIndex = 0
        Me.Entrada2DateTimePicker1.Value = New Date(2010, 2, 19, 16, 0, 0, 0)
        '
        'Entrada1DateTimePicker1
        '
        Me.Entrada1DateTimePicker1.CustomFormat = "hh:mm tt"
        Me.Entrada1DateTimePicker1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Entrada1DateTimePicker1.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.Entrada1DateTimePicker1.Location = New System.Drawing.Point(104, 7)
        Me.Entrada1DateTimePicker1.Name = "Entrada1DateTimePicker1"
        Me.Entrada1DateTimePicker1.ShowUpDown = True
        Me.Entrada1DateTimePicker1.Size = New System.Drawing.Size(76, 20)
        Me.Entrada1DateTimePicker1.TabIndex = 0
        Me.Entrada1DateTimePicker1.Value = New Date(2010, 2, 19, 8, 0, 0, 0)
        '
        'Salida1DateTimePicker1
        '
        Me.Salida1DateTimePicker1.CustomFormat = "hh:mm tt"
        Me.Salida1DateTimePicker1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Salida1DateTimePicker1.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.Salida1DateTimePicker1.Location = New System.Drawing.Point(242, 7)
        Me.Salida1DateTimePicker1.Name = "Salida1DateTimePicker1"
        Me.Salida1DateTimePicker1.ShowUpDown = True
        Me.Salida1DateTimePicker1.Size = New System.Drawing.Size(73, 20)
        Me.Salida1DateTimePicker1.TabIndex = 2
        Me.Salida1DateTimePicker1.Value = New Date(2010, 2, 19, 12, 0, 0, 0)
        '
        'Dia1DomainUpDown1
        '
        Me.Dia1DomainUpDown1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Dia1DomainUpDown1.Items.Add("Lun")
        Me.Dia1DomainUpDown1.Items.Add("Mar")
        Me.Dia1DomainUpDown1.Location = New System.Drawing.Point(196, 7)
        Me.Dia1DomainUpDown1.Name = "Dia1DomainUpDown1"
        Me.Dia1DomainUpDown1.Size = New System.Drawing.Size(40, 20)
        Me.Dia1DomainUpDown1.TabIndex = 1
        Me.Dia1DomainUpDown1.Tag = ""
        '
        'Dia2DomainUpDown1
        '
        Me.Dia2DomainUpDown1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Dia2DomainUpDown1.Items.Add("Lun")
        Me.Dia2DomainUpDown1.Items.Add("Mar")
        Me.Dia2DomainUpDown1.Location = New System.Drawing.Point(461, 7)
        Me.Dia2DomainUpDown1.Name = "Dia2DomainUpDown1"
        Me.Dia2DomainUpDown1.Size = New System.Drawing.Size(40, 20)
        Me.Dia2DomainUpDown1.TabIndex = 1
        Me.Dia2DomainUpDown1.Tag = ""
        '
        'Encabezado2Panel22
        '
        Me.Encabezado2Panel22.Controls.Add(Me.Button2)
        Me.Encabezado2Panel22.Controls.Add(Me.Button1)
        Me.Encabezado2Panel22.Location = New System.Drawing.Point(371, 9)
        Me.Encabezado2Panel22.Name = "Encabezado2Panel22"
        Me.Encabezado2Panel22.Size = New System.Drawing.Size(231, 23)
        Me.Encabezado2Panel22.TabIndex = 174
        '
        'Button2
        '
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button2.Location = New System.Drawing.Point(91, 0)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(140, 23)
        Me.Button2.TabIndex = 192
        Me.Button2.Text = "Salida"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.Location = New System.Drawing.Point(0, 0)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(92, 23)
        Me.Button1.TabIndex = 191
        Me.Button1.Text = "Entrada"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'PanelMartes
        '
        Me.PanelMartes.Controls.Add(Me.Salida2DateTimePicker2)
        Me.PanelMartes.Controls.Add(Me.Entrada2DateTimePicker2)
        Me.PanelMartes.Controls.Add(Me.HoraNumericUpDown9)
        Me.PanelMartes.Controls.Add(Me.Dia2DomainUpDown2)
        Me.PanelMartes.Controls.Add(Me.MartesCheckBox)
        Me.PanelMartes.Controls.Add(Me.Entrada1DateTimePicker2)
        Me.PanelMartes.Controls.Add(Me.Salida1DateTimePicker2)
        Me.PanelMartes.Controls.Add(Me.Dia1DomainUpDown2)
        Me.PanelMartes.Location = New System.Drawing.Point(6, 78)
        Me.PanelMartes.Name = "PanelMartes"
        Me.PanelMartes.Size = New System.Drawing.Size(662, 30)
        Me.PanelMartes.TabIndex = 173
        '
        'Salida2DateTimePicker2
        '
        Me.Salida2DateTimePicker2.CustomFormat = "hh:mm tt"
        Me.Salida2DateTimePicker2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Salida2DateTimePicker2.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.Salida2DateTimePicker2.Location = New System.Drawing.Point(506, 6)
        Me.Salida2DateTimePicker2.Name = "Salida2DateTimePicker2"
        Me.Salida2DateTimePicker2.ShowUpDown = True
        Me.Salida2DateTimePicker2.Size = New System.Drawing.Size(73, 20)
        Me.Salida2DateTimePicker2.TabIndex = 5
        Me.Salida2DateTimePicker2.Value = New Date(2010, 2, 19, 20, 0, 0, 0)
        '
        'Entrada2DateTimePicker2
        '
        Me.Entrada2DateTimePicker2.CustomFormat = "hh:mm tt"
        Me.Entrada2DateTimePicker2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Entrada2DateTimePicker2.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.Entrada2DateTimePicker2.Location = New System.Drawing.Point(368, 6)
        Me.Entrada2DateTimePicker2.Name = "Entrada2DateTimePicker2"
        Me.Entrada2DateTimePicker2.ShowUpDown = True
        Me.Entrada2DateTimePicker2.Size = New System.Drawing.Size(74, 20)
        Me.Entrada2DateTimePicker2.TabIndex = 3
        Me.Entrada2DateTimePicker2.Value = New Date(2010, 2, 19, 16, 0, 0, 0)
        '
        'HoraNumericUpDown9
        '
        Me.HoraNumericUpDown9.DecimalPlaces = 1
        Me.HoraNumericUpDown9.Enabled = False
        Me.HoraNumericUpDown9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HoraNumericUpDown9.Location = New System.Drawing.Point(605, 6)
        Me.HoraNumericUpDown9.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.HoraNumericUpDown9.Name = "HoraNumericUpDown9"
        Me.HoraNumericUpDown9.Size = New System.Drawing.Size(54, 20)
        Me.HoraNumericUpDown9.TabIndex = 1
        Me.HoraNumericUpDown9.Value = New Decimal(New Integer() {8, 0, 0, 0})
        '
        'Dia2DomainUpDown2
        '
        Me.Dia2DomainUpDown2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Dia2DomainUpDown2.Items.Add("Mar")
        Me.Dia2DomainUpDown2.Items.Add("Mie")
        Me.Dia2DomainUpDown2.Location = New System.Drawing.Point(461, 6)
        Me.Dia2DomainUpDown2.Name = "Dia2DomainUpDown2"
        Me.Dia2DomainUpDown2.Size = New System.Drawing.Size(40, 20)
        Me.Dia2DomainUpDown2.TabIndex = 4
        Me.Dia2DomainUpDown2.Tag = ""
        '
        'Entrada1DateTimePicker2
        '
        Me.Entrada1DateTimePicker2.CustomFormat = "hh:mm tt"
        Me.Entrada1DateTimePicker2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Entrada1DateTimePicker2.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.Entrada1DateTimePicker2.Location = New System.Drawing.Point(104, 7)
        Me.Entrada1DateTimePicker2.Name = "Entrada1DateTimePicker2"
        Me.Entrada1DateTimePicker2.ShowUpDown = True
        Me.Entrada1DateTimePicker2.Size = New System.Drawing.Size(76, 20)
        Me.Entrada1DateTimePicker2.TabIndex = 3
        Me.Entrada1DateTimePicker2.Value = New Date(2010, 2, 19, 8, 0, 0, 0)
        '
        'Salida1DateTimePicker2
        '
        Me.Salida1DateTimePicker2.CustomFormat = "hh:mm tt"
        Me.Salida1DateTimePicker2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Salida1DateTimePicker2.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.Salida1DateTimePicker2.Location = New System.Drawing.Point(242, 7)
        Me.Salida1DateTimePicker2.Name = "Salida1DateTimePicker2"
        Me.Salida1DateTimePicker2.ShowUpDown = True
        Me.Salida1DateTimePicker2.Size = New System.Drawing.Size(73, 20)
        Me.Salida1DateTimePicker2.TabIndex = 5
        Me.Salida1DateTimePicker2.Value = New Date(2010, 2, 19, 12, 0, 0, 0)
        '
        'Dia1DomainUpDown2
        '
        Me.Dia1DomainUpDown2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Dia1DomainUpDown2.Items.Add("Mar")
        Me.Dia1DomainUpDown2.Items.Add("Mie")
        Me.Dia1DomainUpDown2.Location = New System.Drawing.Point(196, 7)
        Me.Dia1DomainUpDown2.Name = "Dia1DomainUpDown2"
        Me.Dia1DomainUpDown2.Size = New System.Drawing.Size(40, 20)
        Me.Dia1DomainUpDown2.TabIndex = 4
        Me.Dia1DomainUpDown2.Tag = ""
        '
        'PanelMiercoles
        '
        Me.PanelMiercoles.Controls.Add(Me.Salida2DateTimePicker3)
        Me.PanelMiercoles.Controls.Add(Me.Entrada2DateTimePicker3)
        Me.PanelMiercoles.Controls.Add(Me.Salida1DateTimePicker3)
        Me.PanelMiercoles.Controls.Add(Me.HoraNumericUpDown10)
        Me.PanelMiercoles.Controls.Add(Me.Entrada1DateTimePicker3)
        Me.PanelMiercoles.Controls.Add(Me.Dia2DomainUpDown3)
        Me.PanelMiercoles.Controls.Add(Me.MiercolesCheckBox)
        Me.PanelMiercoles.Controls.Add(Me.Dia1DomainUpDown3)
        Me.PanelMiercoles.Location = New System.Drawing.Point(6, 114)
        Me.PanelMiercoles.Name = "PanelMiercoles"
        Me.PanelMiercoles.Size = New System.Drawing.Size(662, 30)
        Me.PanelMiercoles.TabIndex = 172
        '
        'Salida2DateTimePicker3
        '
        Me.Salida2DateTimePicker3.CustomFormat = "hh:mm tt"
        Me.Salida2DateTimePicker3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Salida2DateTimePicker3.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.Salida2DateTimePicker3.Location = New System.Drawing.Point(506, 7)
        Me.Salida2DateTimePicker3.Name = "Salida2DateTimePicker3"
        Me.Salida2DateTimePicker3.ShowUpDown = True
        Me.Salida2DateTimePicker3.Size = New System.Drawing.Size(73, 20)
        Me.Salida2DateTimePicker3.TabIndex = 8
        Me.Salida2DateTimePicker3.Value = New Date(2010, 2, 19, 20, 0, 0, 0)
        '
        'Entrada2DateTimePicker3
        '
        Me.Entrada2DateTimePicker3.CustomFormat = "hh:mm tt"
        Me.Entrada2DateTimePicker3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Entrada2DateTimePicker3.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.Entrada2DateTimePicker3.Location = New System.Drawing.Point(368, 6)
        Me.Entrada2DateTimePicker3.Name = "Entrada2DateTimePicker3"
        Me.Entrada2DateTimePicker3.ShowUpDown = True
        Me.Entrada2DateTimePicker3.Size = New System.Drawing.Size(74, 20)
        Me.Entrada2DateTimePicker3.TabIndex = 6
        Me.Entrada2DateTimePicker3.Value = New Date(2010, 2, 19, 16, 0, 0, 0)
        '
        'Salida1DateTimePicker3
        '
        Me.Salida1DateTimePicker3.CustomFormat = "hh:mm tt"
        Me.Salida1DateTimePicker3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Salida1DateTimePicker3.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.Salida1DateTimePicker3.Location = New System.Drawing.Point(242, 7)
        Me.Salida1DateTimePicker3.Name = "Salida1DateTimePicker3"
        Me.Salida1DateTimePicker3.ShowUpDown = True
        Me.Salida1DateTimePicker3.Size = New System.Drawing.Size(73, 20)
        Me.Salida1DateTimePicker3.TabIndex = 8
        Me.Salida1DateTimePicker3.Value = New Date(2010, 2, 19, 12, 0, 0, 0)
        '
        'HoraNumericUpDown10
        '
        Me.HoraNumericUpDown10.DecimalPlaces = 1
        Me.HoraNumericUpDown10.Enabled = False
        Me.HoraNumericUpDown10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HoraNumericUpDown10.Location = New System.Drawing.Point(605, 6)
        Me.HoraNumericUpDown10.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.HoraNumericUpDown10.Name = "HoraNumericUpDown10"
        Me.HoraNumericUpDown10.Size = New System.Drawing.Size(54, 20)
        Me.HoraNumericUpDown10.TabIndex = 2
        Me.HoraNumericUpDown10.Value = New Decimal(New Integer() {8, 0, 0, 0})
        '
        'Entrada1DateTimePicker3
        '
        Me.Entrada1DateTimePicker3.CustomFormat = "hh:mm tt"
        Me.Entrada1DateTimePicker3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Entrada1DateTimePicker3.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.Entrada1DateTimePicker3.Location = New System.Drawing.Point(104, 6)
        Me.Entrada1DateTimePicker3.Name = "Entrada1DateTimePicker3"
        Me.Entrada1DateTimePicker3.ShowUpDown = True
        Me.Entrada1DateTimePicker3.Size = New System.Drawing.Size(76, 20)
        Me.Entrada1DateTimePicker3.TabIndex = 6
        Me.Entrada1DateTimePicker3.Value = New Date(2010, 2, 19, 8, 0, 0, 0)
        '
        'Dia2DomainUpDown3
        '
        Me.Dia2DomainUpDown3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Dia2DomainUpDown3.Items.Add("Mie")
        Me.Dia2DomainUpDown3.Items.Add("Jue")
        Me.Dia2DomainUpDown3.Location = New System.Drawing.Point(461, 6)
        Me.Dia2DomainUpDown3.Name = "Dia2DomainUpDown3"
        Me.Dia2DomainUpDown3.Size = New System.Drawing.Size(40, 20)
        Me.Dia2DomainUpDown3.TabIndex = 7
        Me.Dia2DomainUpDown3.Tag = ""
        '
        'Dia1DomainUpDown3
        '
        Me.Dia1DomainUpDown3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Dia1DomainUpDown3.Items.Add("Mie")
        Me.Dia1DomainUpDown3.Items.Add("Jue")
        Me.Dia1DomainUpDown3.Location = New System.Drawing.Point(196, 6)
        Me.Dia1DomainUpDown3.Name = "Dia1DomainUpDown3"
        Me.Dia1DomainUpDown3.Size = New System.Drawing.Size(40, 20)
        Me.Dia1DomainUpDown3.TabIndex = 7
        Me.Dia1DomainUpDown3.Tag = ""
        '
        'Encabezado1Panel2
        '
        Me.Encabezado1Panel2.Controls.Add(Me.Button3)
        Me.Encabezado1Panel2.Controls.Add(Me.Button4)
        Me.Encabezado1Panel2.Location = New System.Drawing.Point(107, 9)
        Me.Encabezado1Panel2.Name = "Encabezado1Panel2"
        Me.Encabezado1Panel2.Size = New System.Drawing.Size(231, 23)
        Me.Encabezado1Panel2.TabIndex = 171
        '
        'Button3
        '
        Me.Button3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button3.Location = New System.Drawing.Point(91, 0)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(140, 23)
        Me.Button3.TabIndex = 194
        Me.Button3.Text = "Salida"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Button4
        '
        Me.Button4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button4.Location = New System.Drawing.Point(0, 0)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(92, 23)
        Me.Button4.TabIndex = 193
        Me.Button4.Text = "Entrada"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'guardarButton1
        '
        Me.guardarButton1.Enabled = False
        Me.guardarButton1.Image = My.Resources.Resources.accept
        Me.guardarButton1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.guardarButton1.Location = New System.Drawing.Point(538, 486)
        Me.guardarButton1.Name = "guardarButton1"
        Me.guardarButton1.Size = New System.Drawing.Size(75, 23)
        Me.guardarButton1.TabIndex = 3
        Me.guardarButton1.Text = "Guardar"
        Me.guardarButton1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.guardarButton1.UseVisualStyleBackColor = True
        '
        'cancelarButton2
        '
        Me.cancelarButton2.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cancelarButton2.Image = My.Resources.Resources.cross
        Me.cancelarButton2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cancelarButton2.Location = New System.Drawing.Point(620, 486)
        Me.cancelarButton2.Name = "cancelarButton2"
        Me.cancelarButton2.Size = New System.Drawing.Size(75, 23)
        Me.cancelarButton2.TabIndex = 4
        Me.cancelarButton2.Text = "Cancelar"
        Me.cancelarButton2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cancelarButton2.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.buscarButton5)
        Me.GroupBox3.Controls.Add(Me.descripcionTextBox1)
        Me.GroupBox3.Controls.Add(Me.Label2)
        Me.GroupBox3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox3.Location = New System.Drawing.Point(12, 4)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(693, 39)
        Me.GroupBox3.TabIndex = 0
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Turno"
        '
        'buscarButton5
        '
        Me.buscarButton5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.buscarButton5.Image = My.Resources.Resources.zoom
        Me.buscarButton5.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.buscarButton5.Location = New System.Drawing.Point(534, 11)
        Me.buscarButton5.Name = "buscarButton5"
        Me.buscarButton5.Size = New System.Drawing.Size(67, 23)
        Me.buscarButton5.TabIndex = 1
        Me.buscarButton5.Text = "Buscar"
        Me.buscarButton5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.buscarButton5.UseVisualStyleBackColor = True
        '
        'descripcionTextBox1
        '
        Me.descripcionTextBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.descripcionTextBox1.Location = New System.Drawing.Point(92, 13)
        Me.descripcionTextBox1.Name = "descripcionTextBox1"
        Me.descripcionTextBox1.Size = New System.Drawing.Size(430, 20)
        Me.descripcionTextBox1.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(20, 16)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(66, 13)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Descripcion:"
        '
        'Panel5
        '
        Me.Panel5.Controls.Add(Me.DateTimePicker17)
        Me.Panel5.Controls.Add(Me.DateTimePicker18)
        Me.Panel5.Controls.Add(Me.DateTimePicker19)
        Me.Panel5.Controls.Add(Me.DateTimePicker20)
        Me.Panel5.Controls.Add(Me.DomainUpDown9)
        Me.Panel5.Controls.Add(Me.DateTimePicker21)
        Me.Panel5.Controls.Add(Me.DomainUpDown10)
        Me.Panel5.Controls.Add(Me.DateTimePicker22)
        Me.Panel5.Controls.Add(Me.DomainUpDown17)
        Me.Panel5.Controls.Add(Me.DateTimePicker23)
        Me.Panel5.Controls.Add(Me.DomainUpDown18)
        Me.Panel5.Controls.Add(Me.DateTimePicker24)
        Me.Panel5.Controls.Add(Me.DomainUpDown19)
        Me.Panel5.Controls.Add(Me.DateTimePicker25)
        Me.Panel5.Controls.Add(Me.DomainUpDown20)
        Me.Panel5.Controls.Add(Me.DateTimePicker26)
        Me.Panel5.Controls.Add(Me.DomainUpDown21)
        Me.Panel5.Controls.Add(Me.DateTimePicker27)
        Me.Panel5.Controls.Add(Me.DateTimePicker28)
        Me.Panel5.Controls.Add(Me.DateTimePicker29)
        Me.Panel5.Controls.Add(Me.DateTimePicker30)
        Me.Panel5.Location = New System.Drawing.Point(107, 57)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(233, 200)
        Me.Panel5.TabIndex = 173
        '
        'DateTimePicker17
        '
        Me.DateTimePicker17.CustomFormat = "ddd hh:mm:ss"
        Me.DateTimePicker17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DateTimePicker17.Format = System.Windows.Forms.DateTimePickerFormat.Time
        Me.DateTimePicker17.Location = New System.Drawing.Point(3, 3)
        Me.DateTimePicker17.Name = "DateTimePicker17"
        Me.DateTimePicker17.ShowUpDown = True
        Me.DateTimePicker17.Size = New System.Drawing.Size(89, 20)
        Me.DateTimePicker17.TabIndex = 139
        '
        'DateTimePicker18
        '
        Me.DateTimePicker18.CustomFormat = "ddd hh:mm:ss"
        Me.DateTimePicker18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DateTimePicker18.Format = System.Windows.Forms.DateTimePickerFormat.Time
        Me.DateTimePicker18.Location = New System.Drawing.Point(143, 3)
        Me.DateTimePicker18.Name = "DateTimePicker18"
        Me.DateTimePicker18.ShowUpDown = True
        Me.DateTimePicker18.Size = New System.Drawing.Size(88, 20)
        Me.DateTimePicker18.TabIndex = 140
        '
        'DateTimePicker19
        '
        Me.DateTimePicker19.CustomFormat = "ddd hh:mm:ss"
        Me.DateTimePicker19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DateTimePicker19.Format = System.Windows.Forms.DateTimePickerFormat.Time
        Me.DateTimePicker19.Location = New System.Drawing.Point(3, 91)
        Me.DateTimePicker19.Name = "DateTimePicker19"
        Me.DateTimePicker19.ShowUpDown = True
        Me.DateTimePicker19.Size = New System.Drawing.Size(89, 20)
        Me.DateTimePicker19.TabIndex = 149
        '
        'DateTimePicker20
        '
        Me.DateTimePicker20.CustomFormat = "ddd hh:mm:ss"
        Me.DateTimePicker20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DateTimePicker20.Format = System.Windows.Forms.DateTimePickerFormat.Time
        Me.DateTimePicker20.Location = New System.Drawing.Point(143, 91)
        Me.DateTimePicker20.Name = "DateTimePicker20"
        Me.DateTimePicker20.ShowUpDown = True
        Me.DateTimePicker20.Size = New System.Drawing.Size(88, 20)
        Me.DateTimePicker20.TabIndex = 150
        '
        'DomainUpDown9
        '
        Me.DomainUpDown9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DomainUpDown9.Items.Add("Lun")
        Me.DomainUpDown9.Items.Add("Mar")
        Me.DomainUpDown9.Items.Add("Mie")
        Me.DomainUpDown9.Items.Add("Jue")
        Me.DomainUpDown9.Items.Add("Vie")
        Me.DomainUpDown9.Items.Add("Sab")
        Me.DomainUpDown9.Items.Add("Dom")
        Me.DomainUpDown9.Location = New System.Drawing.Point(98, 177)
        Me.DomainUpDown9.Name = "DomainUpDown9"
        Me.DomainUpDown9.Size = New System.Drawing.Size(40, 20)
        Me.DomainUpDown9.TabIndex = 167
        '
        'DateTimePicker21
        '
        Me.DateTimePicker21.CustomFormat = "ddd hh:mm:ss"
        Me.DateTimePicker21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DateTimePicker21.Format = System.Windows.Forms.DateTimePickerFormat.Time
        Me.DateTimePicker21.Location = New System.Drawing.Point(3, 61)
        Me.DateTimePicker21.Name = "DateTimePicker21"
        Me.DateTimePicker21.ShowUpDown = True
        Me.DateTimePicker21.Size = New System.Drawing.Size(89, 20)
        Me.DateTimePicker21.TabIndex = 151
        '
        'DomainUpDown10
        '
        Me.DomainUpDown10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DomainUpDown10.Items.Add("Lun")
        Me.DomainUpDown10.Items.Add("Mar")
        Me.DomainUpDown10.Items.Add("Mie")
        Me.DomainUpDown10.Items.Add("Jue")
        Me.DomainUpDown10.Items.Add("Vie")
        Me.DomainUpDown10.Items.Add("Sab")
        Me.DomainUpDown10.Items.Add("Dom")
        Me.DomainUpDown10.Location = New System.Drawing.Point(98, 149)
        Me.DomainUpDown10.Name = "DomainUpDown10"
        Me.DomainUpDown10.Size = New System.Drawing.Size(40, 20)
        Me.DomainUpDown10.TabIndex = 166
        '
        'DateTimePicker22
        '
        Me.DateTimePicker22.CustomFormat = "ddd hh:mm:ss"
        Me.DateTimePicker22.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DateTimePicker22.Format = System.Windows.Forms.DateTimePickerFormat.Time
        Me.DateTimePicker22.Location = New System.Drawing.Point(143, 61)
        Me.DateTimePicker22.Name = "DateTimePicker22"
        Me.DateTimePicker22.ShowUpDown = True
        Me.DateTimePicker22.Size = New System.Drawing.Size(88, 20)
        Me.DateTimePicker22.TabIndex = 152
        '
        'DomainUpDown17
        '
        Me.DomainUpDown17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DomainUpDown17.Items.Add("Lun")
        Me.DomainUpDown17.Items.Add("Mar")
        Me.DomainUpDown17.Items.Add("Mie")
        Me.DomainUpDown17.Items.Add("Jue")
        Me.DomainUpDown17.Items.Add("Vie")
        Me.DomainUpDown17.Items.Add("Sab")
        Me.DomainUpDown17.Items.Add("Dom")
        Me.DomainUpDown17.Location = New System.Drawing.Point(98, 120)
        Me.DomainUpDown17.Name = "DomainUpDown17"
        Me.DomainUpDown17.Size = New System.Drawing.Size(40, 20)
        Me.DomainUpDown17.TabIndex = 165
        '
        'DateTimePicker23
        '
        Me.DateTimePicker23.CustomFormat = "ddd hh:mm:ss"
        Me.DateTimePicker23.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DateTimePicker23.Format = System.Windows.Forms.DateTimePickerFormat.Time
        Me.DateTimePicker23.Location = New System.Drawing.Point(3, 33)
        Me.DateTimePicker23.Name = "DateTimePicker23"
        Me.DateTimePicker23.ShowUpDown = True
        Me.DateTimePicker23.Size = New System.Drawing.Size(89, 20)
        Me.DateTimePicker23.TabIndex = 153
        '
        'DomainUpDown18
        '
        Me.DomainUpDown18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DomainUpDown18.Items.Add("Lun")
        Me.DomainUpDown18.Items.Add("Mar")
        Me.DomainUpDown18.Items.Add("Mie")
        Me.DomainUpDown18.Items.Add("Jue")
        Me.DomainUpDown18.Items.Add("Vie")
        Me.DomainUpDown18.Items.Add("Sab")
        Me.DomainUpDown18.Items.Add("Dom")
        Me.DomainUpDown18.Location = New System.Drawing.Point(98, 91)
        Me.DomainUpDown18.Name = "DomainUpDown18"
        Me.DomainUpDown18.Size = New System.Drawing.Size(40, 20)
        Me.DomainUpDown18.TabIndex = 164
        '
        'DateTimePicker24
        '
        Me.DateTimePicker24.CustomFormat = "ddd hh:mm:ss"
        Me.DateTimePicker24.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DateTimePicker24.Format = System.Windows.Forms.DateTimePickerFormat.Time
        Me.DateTimePicker24.Location = New System.Drawing.Point(143, 33)
        Me.DateTimePicker24.Name = "DateTimePicker24"
        Me.DateTimePicker24.ShowUpDown = True
        Me.DateTimePicker24.Size = New System.Drawing.Size(88, 20)
        Me.DateTimePicker24.TabIndex = 154
        '
        'DomainUpDown19
        '
        Me.DomainUpDown19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DomainUpDown19.Items.Add("Lun")
        Me.DomainUpDown19.Items.Add("Mar")
        Me.DomainUpDown19.Items.Add("Mie")
        Me.DomainUpDown19.Items.Add("Jue")
        Me.DomainUpDown19.Items.Add("Vie")
        Me.DomainUpDown19.Items.Add("Sab")
        Me.DomainUpDown19.Items.Add("Dom")
        Me.DomainUpDown19.Location = New System.Drawing.Point(98, 61)
        Me.DomainUpDown19.Name = "DomainUpDown19"
        Me.DomainUpDown19.Size = New System.Drawing.Size(40, 20)
        Me.DomainUpDown19.TabIndex = 163
        '
        'DateTimePicker25
        '
        Me.DateTimePicker25.CustomFormat = "ddd hh:mm:ss"
        Me.DateTimePicker25.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DateTimePicker25.Format = System.Windows.Forms.DateTimePickerFormat.Time
        Me.DateTimePicker25.Location = New System.Drawing.Point(3, 120)
        Me.DateTimePicker25.Name = "DateTimePicker25"
        Me.DateTimePicker25.ShowUpDown = True
        Me.DateTimePicker25.Size = New System.Drawing.Size(89, 20)
        Me.DateTimePicker25.TabIndex = 155
        '
        'DomainUpDown20
        '
        Me.DomainUpDown20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DomainUpDown20.Items.Add("Lun")
        Me.DomainUpDown20.Items.Add("Mar")
        Me.DomainUpDown20.Items.Add("Mie")
        Me.DomainUpDown20.Items.Add("Jue")
        Me.DomainUpDown20.Items.Add("Vie")
        Me.DomainUpDown20.Items.Add("Sab")
        Me.DomainUpDown20.Items.Add("Dom")
        Me.DomainUpDown20.Location = New System.Drawing.Point(97, 33)
        Me.DomainUpDown20.Name = "DomainUpDown20"
        Me.DomainUpDown20.Size = New System.Drawing.Size(40, 20)
        Me.DomainUpDown20.TabIndex = 162
        '
        'DateTimePicker26
        '
        Me.DateTimePicker26.CustomFormat = "ddd hh:mm:ss"
        Me.DateTimePicker26.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DateTimePicker26.Format = System.Windows.Forms.DateTimePickerFormat.Time
        Me.DateTimePicker26.Location = New System.Drawing.Point(143, 120)
        Me.DateTimePicker26.Name = "DateTimePicker26"
        Me.DateTimePicker26.ShowUpDown = True
        Me.DateTimePicker26.Size = New System.Drawing.Size(88, 20)
        Me.DateTimePicker26.TabIndex = 156
        '
        'DomainUpDown21
        '
        Me.DomainUpDown21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DomainUpDown21.Items.Add("Lun")
        Me.DomainUpDown21.Items.Add("Mar")
        Me.DomainUpDown21.Items.Add("Mie")
        Me.DomainUpDown21.Items.Add("Jue")
        Me.DomainUpDown21.Items.Add("Vie")
        Me.DomainUpDown21.Items.Add("Sab")
        Me.DomainUpDown21.Items.Add("Dom")
        Me.DomainUpDown21.Location = New System.Drawing.Point(98, 3)
        Me.DomainUpDown21.Name = "DomainUpDown21"
        Me.DomainUpDown21.Size = New System.Drawing.Size(40, 20)
        Me.DomainUpDown21.TabIndex = 161
        '
        'DateTimePicker27
        '
        Me.DateTimePicker27.CustomFormat = "ddd hh:mm:ss"
        Me.DateTimePicker27.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DateTimePicker27.Format = System.Windows.Forms.DateTimePickerFormat.Time
        Me.DateTimePicker27.Location = New System.Drawing.Point(3, 149)
        Me.DateTimePicker27.Name = "DateTimePicker27"
        Me.DateTimePicker27.ShowUpDown = True
        Me.DateTimePicker27.Size = New System.Drawing.Size(89, 20)
        Me.DateTimePicker27.TabIndex = 157
        '
        'DateTimePicker28
        '
        Me.DateTimePicker28.CustomFormat = "ddd hh:mm:ss"
        Me.DateTimePicker28.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DateTimePicker28.Format = System.Windows.Forms.DateTimePickerFormat.Time
        Me.DateTimePicker28.Location = New System.Drawing.Point(143, 177)
        Me.DateTimePicker28.Name = "DateTimePicker28"
        Me.DateTimePicker28.ShowUpDown = True
        Me.DateTimePicker28.Size = New System.Drawing.Size(88, 20)
        Me.DateTimePicker28.TabIndex = 160
        '
        'DateTimePicker29
        '
        Me.DateTimePicker29.CustomFormat = "ddd hh:mm:ss"
        Me.DateTimePicker29.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DateTimePicker29.Format = System.Windows.Forms.DateTimePickerFormat.Time
        Me.DateTimePicker29.Location = New System.Drawing.Point(143, 149)
        Me.DateTimePicker29.Name = "DateTimePicker29"
        Me.DateTimePicker29.ShowUpDown = True
        Me.DateTimePicker29.Size = New System.Drawing.Size(88, 20)
        Me.DateTimePicker29.TabIndex = 158
        '
        'DateTimePicker30
        '
        Me.DateTimePicker30.CustomFormat = "ddd hh:mm:ss"
        Me.DateTimePicker30.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DateTimePicker30.Format = System.Windows.Forms.DateTimePickerFormat.Time
        Me.DateTimePicker30.Location = New System.Drawing.Point(3, 177)
        Me.DateTimePicker30.Name = "DateTimePicker30"
        Me.DateTimePicker30.ShowUpDown = True
        Me.DateTimePicker30.Size = New System.Drawing.Size(89, 20)
        Me.DateTimePicker30.TabIndex = 159
        '
        'Panel6
        '
        Me.Panel6.Controls.Add(Me.Button10)
        Me.Panel6.Controls.Add(Me.Button11)
        Me.Panel6.Controls.Add(Me.Button12)
        Me.Panel6.Controls.Add(Me.Button22)
        Me.Panel6.Controls.Add(Me.Button23)
        Me.Panel6.Controls.Add(Me.Button24)
        Me.Panel6.Controls.Add(Me.Button25)
        Me.Panel6.Location = New System.Drawing.Point(6, 54)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(83, 209)
        Me.Panel6.TabIndex = 172
        '
        'Button10
        '
        Me.Button10.BackColor = System.Drawing.Color.LightGray
        Me.Button10.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.Button10.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button10.Location = New System.Drawing.Point(3, 6)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(75, 23)
        Me.Button10.TabIndex = 131
        Me.Button10.Text = "Lunes"
        Me.Button10.UseVisualStyleBackColor = False
        '
        'Button11
        '
        Me.Button11.BackColor = System.Drawing.Color.LightGray
        Me.Button11.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.Button11.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button11.Location = New System.Drawing.Point(3, 35)
        Me.Button11.Name = "Button11"
        Me.Button11.Size = New System.Drawing.Size(75, 23)
        Me.Button11.TabIndex = 132
        Me.Button11.Text = "Martes"
        Me.Button11.UseVisualStyleBackColor = False
        '
        'Button12
        '
        Me.Button12.BackColor = System.Drawing.Color.LightGray
        Me.Button12.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.Button12.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button12.Location = New System.Drawing.Point(3, 64)
        Me.Button12.Name = "Button12"
        Me.Button12.Size = New System.Drawing.Size(75, 23)
        Me.Button12.TabIndex = 133
        Me.Button12.Text = "Miercoles"
        Me.Button12.UseVisualStyleBackColor = False
        '
        'Button22
        '
        Me.Button22.BackColor = System.Drawing.Color.LightGray
        Me.Button22.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.Button22.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button22.Location = New System.Drawing.Point(3, 93)
        Me.Button22.Name = "Button22"
        Me.Button22.Size = New System.Drawing.Size(75, 23)
        Me.Button22.TabIndex = 134
        Me.Button22.Text = "Jueves"
        Me.Button22.UseVisualStyleBackColor = False
        '
        'Button23
        '
        Me.Button23.BackColor = System.Drawing.Color.LightGray
        Me.Button23.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.Button23.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button23.Location = New System.Drawing.Point(3, 122)
        Me.Button23.Name = "Button23"
        Me.Button23.Size = New System.Drawing.Size(75, 23)
        Me.Button23.TabIndex = 135
        Me.Button23.Text = "Viernes"
        Me.Button23.UseVisualStyleBackColor = False
        '
        'Button24
        '
        Me.Button24.BackColor = System.Drawing.Color.LightGray
        Me.Button24.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.Button24.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button24.Location = New System.Drawing.Point(3, 151)
        Me.Button24.Name = "Button24"
        Me.Button24.Size = New System.Drawing.Size(75, 23)
        Me.Button24.TabIndex = 136
        Me.Button24.Text = "Sabado"
        Me.Button24.UseVisualStyleBackColor = False
        '
        'Button25
        '
        Me.Button25.BackColor = System.Drawing.Color.LightGray
        Me.Button25.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.Button25.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button25.Location = New System.Drawing.Point(3, 180)
        Me.Button25.Name = "Button25"
        Me.Button25.Size = New System.Drawing.Size(75, 23)
        Me.Button25.TabIndex = 137
        Me.Button25.Text = "Domingo"
        Me.Button25.UseVisualStyleBackColor = False
        '
        'Panel7
        '
        Me.Panel7.Controls.Add(Me.Button26)
        Me.Panel7.Controls.Add(Me.Label7)
        Me.Panel7.Controls.Add(Me.Label8)
        Me.Panel7.Location = New System.Drawing.Point(107, 9)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(231, 44)
        Me.Panel7.TabIndex = 171
        '
        'Button26
        '
        Me.Button26.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button26.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button26.Location = New System.Drawing.Point(3, 3)
        Me.Button26.Name = "Button26"
        Me.Button26.Size = New System.Drawing.Size(228, 23)
        Me.Button26.TabIndex = 138
        Me.Button26.Text = "1º Turno "
        Me.Button26.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(21, 29)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(44, 13)
        Me.Label7.TabIndex = 168
        Me.Label7.Text = "Entrada"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(138, 29)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(36, 13)
        Me.Label8.TabIndex = 169
        Me.Label8.Text = "Salida"
        '
        'Panel8
        '
        Me.Panel8.Controls.Add(Me.Button27)
        Me.Panel8.Controls.Add(Me.NumericUpDown15)
        Me.Panel8.Controls.Add(Me.NumericUpDown16)
        Me.Panel8.Controls.Add(Me.NumericUpDown17)
        Me.Panel8.Controls.Add(Me.NumericUpDown18)
        Me.Panel8.Controls.Add(Me.NumericUpDown19)
        Me.Panel8.Controls.Add(Me.NumericUpDown20)
        Me.Panel8.Controls.Add(Me.NumericUpDown21)
        Me.Panel8.Location = New System.Drawing.Point(529, 6)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(60, 251)
        Me.Panel8.TabIndex = 170
        '
        'Button27
        '
        Me.Button27.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button27.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button27.Location = New System.Drawing.Point(3, 3)
        Me.Button27.Name = "Button27"
        Me.Button27.Size = New System.Drawing.Size(54, 23)
        Me.Button27.TabIndex = 141
        Me.Button27.Text = "Horas "
        Me.Button27.UseVisualStyleBackColor = True
        '
        'NumericUpDown15
        '
        Me.NumericUpDown15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NumericUpDown15.Location = New System.Drawing.Point(13, 51)
        Me.NumericUpDown15.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NumericUpDown15.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDown15.Name = "NumericUpDown15"
        Me.NumericUpDown15.Size = New System.Drawing.Size(35, 20)
        Me.NumericUpDown15.TabIndex = 142
        Me.NumericUpDown15.Value = New Decimal(New Integer() {8, 0, 0, 0})
        '
        'NumericUpDown16
        '
        Me.NumericUpDown16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NumericUpDown16.Location = New System.Drawing.Point(13, 80)
        Me.NumericUpDown16.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NumericUpDown16.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDown16.Name = "NumericUpDown16"
        Me.NumericUpDown16.Size = New System.Drawing.Size(35, 20)
        Me.NumericUpDown16.TabIndex = 143
        Me.NumericUpDown16.Value = New Decimal(New Integer() {8, 0, 0, 0})
        '
        'NumericUpDown17
        '
        Me.NumericUpDown17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NumericUpDown17.Location = New System.Drawing.Point(13, 109)
        Me.NumericUpDown17.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NumericUpDown17.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDown17.Name = "NumericUpDown17"
        Me.NumericUpDown17.Size = New System.Drawing.Size(35, 20)
        Me.NumericUpDown17.TabIndex = 144
        Me.NumericUpDown17.Value = New Decimal(New Integer() {8, 0, 0, 0})
        '
        'NumericUpDown18
        '
        Me.NumericUpDown18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NumericUpDown18.Location = New System.Drawing.Point(13, 137)
        Me.NumericUpDown18.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NumericUpDown18.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDown18.Name = "NumericUpDown18"
        Me.NumericUpDown18.Size = New System.Drawing.Size(35, 20)
        Me.NumericUpDown18.TabIndex = 145
        Me.NumericUpDown18.Value = New Decimal(New Integer() {8, 0, 0, 0})
        '
        'NumericUpDown19
        '
        Me.NumericUpDown19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NumericUpDown19.Location = New System.Drawing.Point(13, 167)
        Me.NumericUpDown19.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NumericUpDown19.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDown19.Name = "NumericUpDown19"
        Me.NumericUpDown19.Size = New System.Drawing.Size(35, 20)
        Me.NumericUpDown19.TabIndex = 146
        Me.NumericUpDown19.Value = New Decimal(New Integer() {8, 0, 0, 0})
        '
        'NumericUpDown20
        '
        Me.NumericUpDown20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NumericUpDown20.Location = New System.Drawing.Point(13, 196)
        Me.NumericUpDown20.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NumericUpDown20.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDown20.Name = "NumericUpDown20"
        Me.NumericUpDown20.Size = New System.Drawing.Size(35, 20)
        Me.NumericUpDown20.TabIndex = 147
        Me.NumericUpDown20.Value = New Decimal(New Integer() {8, 0, 0, 0})
        '
        'NumericUpDown21
        '
        Me.NumericUpDown21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NumericUpDown21.Location = New System.Drawing.Point(13, 225)
        Me.NumericUpDown21.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NumericUpDown21.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDown21.Name = "NumericUpDown21"
        Me.NumericUpDown21.Size = New System.Drawing.Size(35, 20)
        Me.NumericUpDown21.TabIndex = 148
        Me.NumericUpDown21.Value = New Decimal(New Integer() {8, 0, 0, 0})
        '
        'Panel13
        '
        Me.Panel13.Controls.Add(Me.DateTimePicker57)
        Me.Panel13.Controls.Add(Me.DateTimePicker58)
        Me.Panel13.Controls.Add(Me.DateTimePicker59)
        Me.Panel13.Controls.Add(Me.DateTimePicker60)
        Me.Panel13.Controls.Add(Me.DomainUpDown29)
        Me.Panel13.Controls.Add(Me.DateTimePicker61)
        Me.Panel13.Controls.Add(Me.DomainUpDown30)
        Me.Panel13.Controls.Add(Me.DateTimePicker62)
        Me.Panel13.Controls.Add(Me.DomainUpDown31)
        Me.Panel13.Controls.Add(Me.DateTimePicker63)
        Me.Panel13.Controls.Add(Me.DomainUpDown32)
        Me.Panel13.Controls.Add(Me.DateTimePicker64)
        Me.Panel13.Controls.Add(Me.DomainUpDown33)
        Me.Panel13.Controls.Add(Me.DateTimePicker65)
        Me.Panel13.Controls.Add(Me.DomainUpDown34)
        Me.Panel13.Controls.Add(Me.DateTimePicker66)
        Me.Panel13.Controls.Add(Me.DomainUpDown35)
        Me.Panel13.Controls.Add(Me.DateTimePicker67)
        Me.Panel13.Controls.Add(Me.DateTimePicker68)
        Me.Panel13.Controls.Add(Me.DateTimePicker69)
        Me.Panel13.Controls.Add(Me.DateTimePicker70)
        Me.Panel13.Location = New System.Drawing.Point(107, 57)
        Me.Panel13.Name = "Panel13"
        Me.Panel13.Size = New System.Drawing.Size(233, 200)
        Me.Panel13.TabIndex = 173
        '
        'DateTimePicker57
        '
        Me.DateTimePicker57.CustomFormat = "ddd hh:mm:ss"
        Me.DateTimePicker57.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DateTimePicker57.Format = System.Windows.Forms.DateTimePickerFormat.Time
        Me.DateTimePicker57.Location = New System.Drawing.Point(3, 3)
        Me.DateTimePicker57.Name = "DateTimePicker57"
        Me.DateTimePicker57.ShowUpDown = True
        Me.DateTimePicker57.Size = New System.Drawing.Size(89, 20)
        Me.DateTimePicker57.TabIndex = 139
        '
        'DateTimePicker58
        '
        Me.DateTimePicker58.CustomFormat = "ddd hh:mm:ss"
        Me.DateTimePicker58.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DateTimePicker58.Format = System.Windows.Forms.DateTimePickerFormat.Time
        Me.DateTimePicker58.Location = New System.Drawing.Point(143, 3)
        Me.DateTimePicker58.Name = "DateTimePicker58"
        Me.DateTimePicker58.ShowUpDown = True
        Me.DateTimePicker58.Size = New System.Drawing.Size(88, 20)
        Me.DateTimePicker58.TabIndex = 140
        '
        'DateTimePicker59
        '
        Me.DateTimePicker59.CustomFormat = "ddd hh:mm:ss"
        Me.DateTimePicker59.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DateTimePicker59.Format = System.Windows.Forms.DateTimePickerFormat.Time
        Me.DateTimePicker59.Location = New System.Drawing.Point(3, 91)
        Me.DateTimePicker59.Name = "DateTimePicker59"
        Me.DateTimePicker59.ShowUpDown = True
        Me.DateTimePicker59.Size = New System.Drawing.Size(89, 20)
        Me.DateTimePicker59.TabIndex = 149
        '
        'DateTimePicker60
        '
        Me.DateTimePicker60.CustomFormat = "ddd hh:mm:ss"
        Me.DateTimePicker60.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DateTimePicker60.Format = System.Windows.Forms.DateTimePickerFormat.Time
        Me.DateTimePicker60.Location = New System.Drawing.Point(143, 91)
        Me.DateTimePicker60.Name = "DateTimePicker60"
        Me.DateTimePicker60.ShowUpDown = True
        Me.DateTimePicker60.Size = New System.Drawing.Size(88, 20)
        Me.DateTimePicker60.TabIndex = 150
        '
        'DomainUpDown29
        '
        Me.DomainUpDown29.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DomainUpDown29.Items.Add("Lun")
        Me.DomainUpDown29.Items.Add("Mar")
        Me.DomainUpDown29.Items.Add("Mie")
        Me.DomainUpDown29.Items.Add("Jue")
        Me.DomainUpDown29.Items.Add("Vie")
        Me.DomainUpDown29.Items.Add("Sab")
        Me.DomainUpDown29.Items.Add("Dom")
        Me.DomainUpDown29.Location = New System.Drawing.Point(98, 177)
        Me.DomainUpDown29.Name = "DomainUpDown29"
        Me.DomainUpDown29.Size = New System.Drawing.Size(40, 20)
        Me.DomainUpDown29.TabIndex = 167
        '
        'DateTimePicker61
        '
        Me.DateTimePicker61.CustomFormat = "ddd hh:mm:ss"
        Me.DateTimePicker61.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DateTimePicker61.Format = System.Windows.Forms.DateTimePickerFormat.Time
        Me.DateTimePicker61.Location = New System.Drawing.Point(3, 61)
        Me.DateTimePicker61.Name = "DateTimePicker61"
        Me.DateTimePicker61.ShowUpDown = True
        Me.DateTimePicker61.Size = New System.Drawing.Size(89, 20)
        Me.DateTimePicker61.TabIndex = 151
        '
        'DomainUpDown30
        '
        Me.DomainUpDown30.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DomainUpDown30.Items.Add("Lun")
        Me.DomainUpDown30.Items.Add("Mar")
        Me.DomainUpDown30.Items.Add("Mie")
        Me.DomainUpDown30.Items.Add("Jue")
        Me.DomainUpDown30.Items.Add("Vie")
        Me.DomainUpDown30.Items.Add("Sab")
        Me.DomainUpDown30.Items.Add("Dom")
        Me.DomainUpDown30.Location = New System.Drawing.Point(98, 149)
        Me.DomainUpDown30.Name = "DomainUpDown30"
        Me.DomainUpDown30.Size = New System.Drawing.Size(40, 20)
        Me.DomainUpDown30.TabIndex = 166
        '
        'DateTimePicker62
        '
        Me.DateTimePicker62.CustomFormat = "ddd hh:mm:ss"
        Me.DateTimePicker62.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DateTimePicker62.Format = System.Windows.Forms.DateTimePickerFormat.Time
        Me.DateTimePicker62.Location = New System.Drawing.Point(143, 61)
        Me.DateTimePicker62.Name = "DateTimePicker62"
        Me.DateTimePicker62.ShowUpDown = True
        Me.DateTimePicker62.Size = New System.Drawing.Size(88, 20)
        Me.DateTimePicker62.TabIndex = 152
        '
        'DomainUpDown31
        '
        Me.DomainUpDown31.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DomainUpDown31.Items.Add("Lun")
        Me.DomainUpDown31.Items.Add("Mar")
        Me.DomainUpDown31.Items.Add("Mie")
        Me.DomainUpDown31.Items.Add("Jue")
        Me.DomainUpDown31.Items.Add("Vie")
        Me.DomainUpDown31.Items.Add("Sab")
        Me.DomainUpDown31.Items.Add("Dom")
        Me.DomainUpDown31.Location = New System.Drawing.Point(98, 120)
        Me.DomainUpDown31.Name = "DomainUpDown31"
        Me.DomainUpDown31.Size = New System.Drawing.Size(40, 20)
        Me.DomainUpDown31.TabIndex = 165
        '
        'DateTimePicker63
        '
        Me.DateTimePicker63.CustomFormat = "ddd hh:mm:ss"
        Me.DateTimePicker63.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DateTimePicker63.Format = System.Windows.Forms.DateTimePickerFormat.Time
        Me.DateTimePicker63.Location = New System.Drawing.Point(3, 33)
        Me.DateTimePicker63.Name = "DateTimePicker63"
        Me.DateTimePicker63.ShowUpDown = True
        Me.DateTimePicker63.Size = New System.Drawing.Size(89, 20)
        Me.DateTimePicker63.TabIndex = 153
        '
        'DomainUpDown32
        '
        Me.DomainUpDown32.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DomainUpDown32.Items.Add("Lun")
        Me.DomainUpDown32.Items.Add("Mar")
        Me.DomainUpDown32.Items.Add("Mie")
        Me.DomainUpDown32.Items.Add("Jue")
        Me.DomainUpDown32.Items.Add("Vie")
        Me.DomainUpDown32.Items.Add("Sab")
        Me.DomainUpDown32.Items.Add("Dom")
        Me.DomainUpDown32.Location = New System.Drawing.Point(98, 91)
        Me.DomainUpDown32.Name = "DomainUpDown32"
        Me.DomainUpDown32.Size = New System.Drawing.Size(40, 20)
        Me.DomainUpDown32.TabIndex = 164
        '
        'DateTimePicker64
        '
        Me.DateTimePicker64.CustomFormat = "ddd hh:mm:ss"
        Me.DateTimePicker64.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DateTimePicker64.Format = System.Windows.Forms.DateTimePickerFormat.Time
        Me.DateTimePicker64.Location = New System.Drawing.Point(143, 33)
        Me.DateTimePicker64.Name = "DateTimePicker64"
        Me.DateTimePicker64.ShowUpDown = True
        Me.DateTimePicker64.Size = New System.Drawing.Size(88, 20)
        Me.DateTimePicker64.TabIndex = 154
        '
        'DomainUpDown33
        '
        Me.DomainUpDown33.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DomainUpDown33.Items.Add("Lun")
        Me.DomainUpDown33.Items.Add("Mar")
        Me.DomainUpDown33.Items.Add("Mie")
        Me.DomainUpDown33.Items.Add("Jue")
        Me.DomainUpDown33.Items.Add("Vie")
        Me.DomainUpDown33.Items.Add("Sab")
        Me.DomainUpDown33.Items.Add("Dom")
        Me.DomainUpDown33.Location = New System.Drawing.Point(98, 61)
        Me.DomainUpDown33.Name = "DomainUpDown33"
        Me.DomainUpDown33.Size = New System.Drawing.Size(40, 20)
        Me.DomainUpDown33.TabIndex = 163
        '
        'DateTimePicker65
        '
        Me.DateTimePicker65.CustomFormat = "ddd hh:mm:ss"
        Me.DateTimePicker65.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DateTimePicker65.Format = System.Windows.Forms.DateTimePickerFormat.Time
        Me.DateTimePicker65.Location = New System.Drawing.Point(3, 120)
        Me.DateTimePicker65.Name = "DateTimePicker65"
        Me.DateTimePicker65.ShowUpDown = True
        Me.DateTimePicker65.Size = New System.Drawing.Size(89, 20)
        Me.DateTimePicker65.TabIndex = 155
        '
        'DomainUpDown34
        '
        Me.DomainUpDown34.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DomainUpDown34.Items.Add("Lun")
        Me.DomainUpDown34.Items.Add("Mar")
        Me.DomainUpDown34.Items.Add("Mie")
        Me.DomainUpDown34.Items.Add("Jue")
        Me.DomainUpDown34.Items.Add("Vie")
        Me.DomainUpDown34.Items.Add("Sab")
        Me.DomainUpDown34.Items.Add("Dom")
        Me.DomainUpDown34.Location = New System.Drawing.Point(97, 33)
        Me.DomainUpDown34.Name = "DomainUpDown34"
        Me.DomainUpDown34.Size = New System.Drawing.Size(40, 20)
        Me.DomainUpDown34.TabIndex = 162
        '
        'DateTimePicker66
        '
        Me.DateTimePicker66.CustomFormat = "ddd hh:mm:ss"
        Me.DateTimePicker66.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DateTimePicker66.Format = System.Windows.Forms.DateTimePickerFormat.Time
        Me.DateTimePicker66.Location = New System.Drawing.Point(143, 120)
        Me.DateTimePicker66.Name = "DateTimePicker66"
        Me.DateTimePicker66.ShowUpDown = True
        Me.DateTimePicker66.Size = New System.Drawing.Size(88, 20)
        Me.DateTimePicker66.TabIndex = 156
        '
        'DomainUpDown35
        '
        Me.DomainUpDown35.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DomainUpDown35.Items.Add("Lun")
        Me.DomainUpDown35.Items.Add("Mar")
        Me.DomainUpDown35.Items.Add("Mie")
        Me.DomainUpDown35.Items.Add("Jue")
        Me.DomainUpDown35.Items.Add("Vie")
        Me.DomainUpDown35.Items.Add("Sab")
        Me.DomainUpDown35.Items.Add("Dom")
        Me.DomainUpDown35.Location = New System.Drawing.Point(98, 3)
        Me.DomainUpDown35.Name = "DomainUpDown35"
        Me.DomainUpDown35.Size = New System.Drawing.Size(40, 20)
        Me.DomainUpDown35.TabIndex = 161
        '
        'DateTimePicker67
        '
        Me.DateTimePicker67.CustomFormat = "ddd hh:mm:ss"
        Me.DateTimePicker67.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DateTimePicker67.Format = System.Windows.Forms.DateTimePickerFormat.Time
        Me.DateTimePicker67.Location = New System.Drawing.Point(3, 149)
        Me.DateTimePicker67.Name = "DateTimePicker67"
        Me.DateTimePicker67.ShowUpDown = True
        Me.DateTimePicker67.Size = New System.Drawing.Size(89, 20)
        Me.DateTimePicker67.TabIndex = 157
        '
        'DateTimePicker68
        '
        Me.DateTimePicker68.CustomFormat = "ddd hh:mm:ss"
        Me.DateTimePicker68.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DateTimePicker68.Format = System.Windows.Forms.DateTimePickerFormat.Time
        Me.DateTimePicker68.Location = New System.Drawing.Point(143, 177)
        Me.DateTimePicker68.Name = "DateTimePicker68"
        Me.DateTimePicker68.ShowUpDown = True
        Me.DateTimePicker68.Size = New System.Drawing.Size(88, 20)
        Me.DateTimePicker68.TabIndex = 160
        '
        'DateTimePicker69
        '
        Me.DateTimePicker69.CustomFormat = "ddd hh:mm:ss"
        Me.DateTimePicker69.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DateTimePicker69.Format = System.Windows.Forms.DateTimePickerFormat.Time
        Me.DateTimePicker69.Location = New System.Drawing.Point(143, 149)
        Me.DateTimePicker69.Name = "DateTimePicker69"
        Me.DateTimePicker69.ShowUpDown = True
        Me.DateTimePicker69.Size = New System.Drawing.Size(88, 20)
        Me.DateTimePicker69.TabIndex = 158
        '
        'DateTimePicker70
        '
        Me.DateTimePicker70.CustomFormat = "ddd hh:mm:ss"
        Me.DateTimePicker70.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DateTimePicker70.Format = System.Windows.Forms.DateTimePickerFormat.Time
        Me.DateTimePicker70.Location = New System.Drawing.Point(3, 177)
        Me.DateTimePicker70.Name = "DateTimePicker70"
        Me.DateTimePicker70.ShowUpDown = True
        Me.DateTimePicker70.Size = New System.Drawing.Size(89, 20)
        Me.DateTimePicker70.TabIndex = 159
        '
        'Panel14
        '
        Me.Panel14.Controls.Add(Me.Button37)
        Me.Panel14.Controls.Add(Me.Button38)
        Me.Panel14.Controls.Add(Me.Button39)
        Me.Panel14.Controls.Add(Me.Button40)
        Me.Panel14.Controls.Add(Me.Button41)
        Me.Panel14.Controls.Add(Me.Button42)
        Me.Panel14.Controls.Add(Me.Button43)
        Me.Panel14.Location = New System.Drawing.Point(6, 54)
        Me.Panel14.Name = "Panel14"
        Me.Panel14.Size = New System.Drawing.Size(83, 209)
        Me.Panel14.TabIndex = 172
        '
        'Button37
        '
        Me.Button37.BackColor = System.Drawing.Color.LightGray
        Me.Button37.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.Button37.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button37.Location = New System.Drawing.Point(3, 6)
        Me.Button37.Name = "Button37"
        Me.Button37.Size = New System.Drawing.Size(75, 23)
        Me.Button37.TabIndex = 131
        Me.Button37.Text = "Lunes"
        Me.Button37.UseVisualStyleBackColor = False
        '
        'Button38
        '
        Me.Button38.BackColor = System.Drawing.Color.LightGray
        Me.Button38.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.Button38.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button38.Location = New System.Drawing.Point(3, 35)
        Me.Button38.Name = "Button38"
        Me.Button38.Size = New System.Drawing.Size(75, 23)
        Me.Button38.TabIndex = 132
        Me.Button38.Text = "Martes"
        Me.Button38.UseVisualStyleBackColor = False
        '
        'Button39
        '
        Me.Button39.BackColor = System.Drawing.Color.LightGray
        Me.Button39.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.Button39.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button39.Location = New System.Drawing.Point(3, 64)
        Me.Button39.Name = "Button39"
        Me.Button39.Size = New System.Drawing.Size(75, 23)
        Me.Button39.TabIndex = 133
        Me.Button39.Text = "Miercoles"
        Me.Button39.UseVisualStyleBackColor = False
        '
        'Button40
        '
        Me.Button40.BackColor = System.Drawing.Color.LightGray
        Me.Button40.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.Button40.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button40.Location = New System.Drawing.Point(3, 93)
        Me.Button40.Name = "Button40"
        Me.Button40.Size = New System.Drawing.Size(75, 23)
        Me.Button40.TabIndex = 134
        Me.Button40.Text = "Jueves"
        Me.Button40.UseVisualStyleBackColor = False
        '
        'Button41
        '
        Me.Button41.BackColor = System.Drawing.Color.LightGray
        Me.Button41.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.Button41.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button41.Location = New System.Drawing.Point(3, 122)
        Me.Button41.Name = "Button41"
        Me.Button41.Size = New System.Drawing.Size(75, 23)
        Me.Button41.TabIndex = 135
        Me.Button41.Text = "Viernes"
        Me.Button41.UseVisualStyleBackColor = False
        '
        'Button42
        '
        Me.Button42.BackColor = System.Drawing.Color.LightGray
        Me.Button42.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.Button42.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button42.Location = New System.Drawing.Point(3, 151)
        Me.Button42.Name = "Button42"
        Me.Button42.Size = New System.Drawing.Size(75, 23)
        Me.Button42.TabIndex = 136
        Me.Button42.Text = "Sabado"
        Me.Button42.UseVisualStyleBackColor = False
        '
        'Button43
        '
        Me.Button43.BackColor = System.Drawing.Color.LightGray
        Me.Button43.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.Button43.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button43.Location = New System.Drawing.Point(3, 180)
        Me.Button43.Name = "Button43"
        Me.Button43.Size = New System.Drawing.Size(75, 23)
        Me.Button43.TabIndex = 137
        Me.Button43.Text = "Domingo"
        Me.Button43.UseVisualStyleBackColor = False
        '
        'Panel15
        '
        Me.Panel15.Controls.Add(Me.Button44)
        Me.Panel15.Controls.Add(Me.Label11)
        Me.Panel15.Controls.Add(Me.Label12)
        Me.Panel15.Location = New System.Drawing.Point(107, 9)
        Me.Panel15.Name = "Panel15"
        Me.Panel15.Size = New System.Drawing.Size(231, 44)
        Me.Panel15.TabIndex = 171
        '
        'Button44
        '
        Me.Button44.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button44.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button44.Location = New System.Drawing.Point(3, 3)
        Me.Button44.Name = "Button44"
        Me.Button44.Size = New System.Drawing.Size(228, 23)
        Me.Button44.TabIndex = 138
        Me.Button44.Text = "1º Turno "
        Me.Button44.UseVisualStyleBackColor = True
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(21, 29)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(44, 13)
        Me.Label11.TabIndex = 168
        Me.Label11.Text = "Entrada"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(138, 29)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(36, 13)
        Me.Label12.TabIndex = 169
        Me.Label12.Text = "Salida"
        '
        'Panel16
        '
        Me.Panel16.Controls.Add(Me.Button45)
        Me.Panel16.Controls.Add(Me.NumericUpDown29)
        Me.Panel16.Controls.Add(Me.NumericUpDown30)
        Me.Panel16.Controls.Add(Me.NumericUpDown31)
        Me.Panel16.Controls.Add(Me.NumericUpDown32)
        Me.Panel16.Controls.Add(Me.NumericUpDown33)
        Me.Panel16.Controls.Add(Me.NumericUpDown34)
        Me.Panel16.Controls.Add(Me.NumericUpDown35)
        Me.Panel16.Location = New System.Drawing.Point(529, 6)
        Me.Panel16.Name = "Panel16"
        Me.Panel16.Size = New System.Drawing.Size(60, 251)
        Me.Panel16.TabIndex = 170
        '
        'Button45
        '
        Me.Button45.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button45.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button45.Location = New System.Drawing.Point(3, 3)
        Me.Button45.Name = "Button45"
        Me.Button45.Size = New System.Drawing.Size(54, 23)
        Me.Button45.TabIndex = 141
        Me.Button45.Text = "Horas "
        Me.Button45.UseVisualStyleBackColor = True
        '
        'NumericUpDown29
        '
        Me.NumericUpDown29.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NumericUpDown29.Location = New System.Drawing.Point(13, 51)
        Me.NumericUpDown29.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NumericUpDown29.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDown29.Name = "NumericUpDown29"
        Me.NumericUpDown29.Size = New System.Drawing.Size(35, 20)
        Me.NumericUpDown29.TabIndex = 142
        Me.NumericUpDown29.Value = New Decimal(New Integer() {8, 0, 0, 0})
        '
        'NumericUpDown30
        '
        Me.NumericUpDown30.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NumericUpDown30.Location = New System.Drawing.Point(13, 80)
        Me.NumericUpDown30.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NumericUpDown30.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDown30.Name = "NumericUpDown30"
        Me.NumericUpDown30.Size = New System.Drawing.Size(35, 20)
        Me.NumericUpDown30.TabIndex = 143
        Me.NumericUpDown30.Value = New Decimal(New Integer() {8, 0, 0, 0})
        '
        'NumericUpDown31
        '
        Me.NumericUpDown31.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NumericUpDown31.Location = New System.Drawing.Point(13, 109)
        Me.NumericUpDown31.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NumericUpDown31.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDown31.Name = "NumericUpDown31"
        Me.NumericUpDown31.Size = New System.Drawing.Size(35, 20)
        Me.NumericUpDown31.TabIndex = 144
        Me.NumericUpDown31.Value = New Decimal(New Integer() {8, 0, 0, 0})
        '
        'NumericUpDown32
        '
        Me.NumericUpDown32.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NumericUpDown32.Location = New System.Drawing.Point(13, 137)
        Me.NumericUpDown32.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NumericUpDown32.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDown32.Name = "NumericUpDown32"
        Me.NumericUpDown32.Size = New System.Drawing.Size(35, 20)
        Me.NumericUpDown32.TabIndex = 145
        Me.NumericUpDown32.Value = New Decimal(New Integer() {8, 0, 0, 0})
        '
        'NumericUpDown33
        '
        Me.NumericUpDown33.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NumericUpDown33.Location = New System.Drawing.Point(13, 167)
        Me.NumericUpDown33.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NumericUpDown33.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDown33.Name = "NumericUpDown33"
        Me.NumericUpDown33.Size = New System.Drawing.Size(35, 20)
        Me.NumericUpDown33.TabIndex = 146
        Me.NumericUpDown33.Value = New Decimal(New Integer() {8, 0, 0, 0})
        '
        'NumericUpDown34
        '
        Me.NumericUpDown34.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NumericUpDown34.Location = New System.Drawing.Point(13, 196)
        Me.NumericUpDown34.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NumericUpDown34.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDown34.Name = "NumericUpDown34"
        Me.NumericUpDown34.Size = New System.Drawing.Size(35, 20)
        Me.NumericUpDown34.TabIndex = 147
        Me.NumericUpDown34.Value = New Decimal(New Integer() {8, 0, 0, 0})
        '
        'NumericUpDown35
        '
        Me.NumericUpDown35.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NumericUpDown35.Location = New System.Drawing.Point(13, 225)
        Me.NumericUpDown35.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NumericUpDown35.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDown35.Name = "NumericUpDown35"
        Me.NumericUpDown35.Size = New System.Drawing.Size(35, 20)
        Me.NumericUpDown35.TabIndex = 148
        Me.NumericUpDown35.Value = New Decimal(New Integer() {8, 0, 0, 0})
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'lblTolerancia
        '
        Me.lblTolerancia.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblTolerancia.AutoSize = True
        Me.lblTolerancia.Location = New System.Drawing.Point(470, 18)
        Me.lblTolerancia.Name = "lblTolerancia"
        Me.lblTolerancia.Size = New System.Drawing.Size(137, 13)
        Me.lblTolerancia.TabIndex = 2
        Me.lblTolerancia.Text = "Minutos de Tolerancia:"
        '
        'txtTolerancia
        '
        Me.txtTolerancia.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTolerancia.Location = New System.Drawing.Point(610, 15)
        Me.txtTolerancia.Name = "txtTolerancia"
        Me.txtTolerancia.Size = New System.Drawing.Size(69, 20)
        Me.txtTolerancia.TabIndex = 3
        '
        'FrmHorarios
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoValidate = System.Windows.Forms.AutoValidate.EnableAllowFocusChange
        Me.ClientSize = New System.Drawing.Size(714, 521)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.cancelarButton2)
        Me.Controls.Add(Me.guardarButton1)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmHorarios"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Horarios"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.PanelSabado.ResumeLayout(False)
        Me.PanelSabado.PerformLayout()
        CType(Me.HoraNumericUpDown13, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelViernes.ResumeLayout(False)
        Me.PanelViernes.PerformLayout()
        CType(Me.HoraNumericUpDown12, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelDomingo.ResumeLayout(False)
        Me.PanelDomingo.PerformLayout()
        CType(Me.HoraNumericUpDown15, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelJueves.ResumeLayout(False)
        Me.PanelJueves.PerformLayout()
        CType(Me.HoraNumericUpDown11, System.ComponentModel.ISupportInitialize).EndInit()
        Me.HorasPanel1.ResumeLayout(False)
        Me.PanelLunes.ResumeLayout(False)
        Me.PanelLunes.PerformLayout()
        CType(Me.HoraNumericUpDown1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Encabezado2Panel22.ResumeLayout(False)
        Me.PanelMartes.ResumeLayout(False)
        Me.PanelMartes.PerformLayout()
        CType(Me.HoraNumericUpDown9, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelMiercoles.ResumeLayout(False)
        Me.PanelMiercoles.PerformLayout()
        CType(Me.HoraNumericUpDown10, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Encabezado1Panel2.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.Panel5.ResumeLayout(False)
        Me.Panel6.ResumeLayout(False)
        Me.Panel7.ResumeLayout(False)
        Me.Panel7.PerformLayout()
        Me.Panel8.ResumeLayout(False)
        CType(Me.NumericUpDown15, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown16, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown17, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown18, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown19, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown20, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown21, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel13.ResumeLayout(False)
        Me.Panel14.ResumeLayout(False)
        Me.Panel15.ResumeLayout(False)
        Me.Panel15.PerformLayout()
        Me.Panel16.ResumeLayout(False)
        CType(Me.NumericUpDown29, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown30, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown31, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown32, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown33, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown34, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown35, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
