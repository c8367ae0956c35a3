<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmPersonal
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim CuilLabel As System.Windows.Forms.Label
        Dim NyaLabel As System.Windows.Forms.Label
        Dim SexoLabel As System.Windows.Forms.Label
        Dim TelefonoLabel As System.Windows.Forms.Label
        Dim FechnacLabel As System.Windows.Forms.Label
        Dim DniLabel As System.Windows.Forms.Label
        Dim MailLabel As System.Windows.Forms.Label
        Dim GrupsangLabel As System.Windows.Forms.Label
        Dim ObservLabel As System.Windows.Forms.Label
        Dim Label2 As System.Windows.Forms.Label
        Dim Label3 As System.Windows.Forms.Label
        Dim Label4 As System.Windows.Forms.Label
        Dim Label5 As System.Windows.Forms.Label
        Dim Label6 As System.Windows.Forms.Label
        Dim Label7 As System.Windows.Forms.Label
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmPersonal))
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.SectorComboBox = New System.Windows.Forms.ComboBox()
        Me.TipoPersonalComboBox = New System.Windows.Forms.ComboBox()
        Me.CategoriaComboBox = New System.Windows.Forms.ComboBox()
        Me.ActivoCheckBox = New System.Windows.Forms.CheckBox()
        Me.FechaEgresoDateTimePicker = New System.Windows.Forms.DateTimePicker()
        Me.FechaIngresoDateTimePicker = New System.Windows.Forms.DateTimePicker()
        Me.UltimoLegajoButton = New System.Windows.Forms.Button()
        Me.LegajoTextBox = New System.Windows.Forms.TextBox()
        Me.CancelarButton = New System.Windows.Forms.Button()
        Me.guardarButton = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.FotoPictureBox = New System.Windows.Forms.PictureBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.CuilMaskedTextBox = New System.Windows.Forms.MaskedTextBox()
        Me.NyaTextBox = New System.Windows.Forms.TextBox()
        Me.SexoComboBox = New System.Windows.Forms.ComboBox()
        Me.TelefonoTextBox = New System.Windows.Forms.TextBox()
        Me.FechnacDateTimePicker = New System.Windows.Forms.DateTimePicker()
        Me.DniTextBox = New System.Windows.Forms.TextBox()
        Me.MailTextBox = New System.Windows.Forms.TextBox()
        Me.SucursalTextBox = New System.Windows.Forms.TextBox()
        Me.ObservTextBox = New System.Windows.Forms.TextBox()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        CuilLabel = New System.Windows.Forms.Label()
        NyaLabel = New System.Windows.Forms.Label()
        SexoLabel = New System.Windows.Forms.Label()
        TelefonoLabel = New System.Windows.Forms.Label()
        FechnacLabel = New System.Windows.Forms.Label()
        DniLabel = New System.Windows.Forms.Label()
        MailLabel = New System.Windows.Forms.Label()
        GrupsangLabel = New System.Windows.Forms.Label()
        ObservLabel = New System.Windows.Forms.Label()
        Label2 = New System.Windows.Forms.Label()
        Label3 = New System.Windows.Forms.Label()
        Label4 = New System.Windows.Forms.Label()
        Label5 = New System.Windows.Forms.Label()
        Label6 = New System.Windows.Forms.Label()
        Label7 = New System.Windows.Forms.Label()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.FotoPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'CuilLabel
        '
        CuilLabel.AutoSize = True
        CuilLabel.Location = New System.Drawing.Point(203, 22)
        CuilLabel.Name = "CuilLabel"
        CuilLabel.Size = New System.Drawing.Size(24, 13)
        CuilLabel.TabIndex = 0
        CuilLabel.Text = "Cuil"
        '
        'NyaLabel
        '
        NyaLabel.AutoSize = True
        NyaLabel.Location = New System.Drawing.Point(22, 74)
        NyaLabel.Name = "NyaLabel"
        NyaLabel.Size = New System.Drawing.Size(92, 13)
        NyaLabel.TabIndex = 2
        NyaLabel.Text = "Nombre y Apellido"
        '
        'SexoLabel
        '
        SexoLabel.AutoSize = True
        SexoLabel.Location = New System.Drawing.Point(22, 179)
        SexoLabel.Name = "SexoLabel"
        SexoLabel.Size = New System.Drawing.Size(31, 13)
        SexoLabel.TabIndex = 6
        SexoLabel.Text = "Sexo"
        '
        'TelefonoLabel
        '
        TelefonoLabel.AutoSize = True
        TelefonoLabel.Location = New System.Drawing.Point(21, 208)
        TelefonoLabel.Name = "TelefonoLabel"
        TelefonoLabel.Size = New System.Drawing.Size(54, 13)
        TelefonoLabel.TabIndex = 10
        TelefonoLabel.Text = "Telefonos"
        '
        'FechnacLabel
        '
        FechnacLabel.AutoSize = True
        FechnacLabel.Location = New System.Drawing.Point(21, 101)
        FechnacLabel.Name = "FechnacLabel"
        FechnacLabel.Size = New System.Drawing.Size(93, 13)
        FechnacLabel.TabIndex = 12
        FechnacLabel.Text = "Fecha Nacimiento"
        '
        'DniLabel
        '
        DniLabel.AutoSize = True
        DniLabel.Location = New System.Drawing.Point(22, 22)
        DniLabel.Name = "DniLabel"
        DniLabel.Size = New System.Drawing.Size(82, 13)
        DniLabel.TabIndex = 14
        DniLabel.Text = "Nro Documento"
        '
        'MailLabel
        '
        MailLabel.AutoSize = True
        MailLabel.Location = New System.Drawing.Point(22, 232)
        MailLabel.Name = "MailLabel"
        MailLabel.Size = New System.Drawing.Size(36, 13)
        MailLabel.TabIndex = 18
        MailLabel.Text = "E-Mail"
        '
        'GrupsangLabel
        '
        GrupsangLabel.AutoSize = True
        GrupsangLabel.Location = New System.Drawing.Point(22, 48)
        GrupsangLabel.Name = "GrupsangLabel"
        GrupsangLabel.Size = New System.Drawing.Size(91, 13)
        GrupsangLabel.TabIndex = 20
        GrupsangLabel.Text = "Sucursal / Legajo"
        '
        'ObservLabel
        '
        ObservLabel.AutoSize = True
        ObservLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ObservLabel.Location = New System.Drawing.Point(122, 262)
        ObservLabel.Name = "ObservLabel"
        ObservLabel.Size = New System.Drawing.Size(113, 16)
        ObservLabel.TabIndex = 22
        ObservLabel.Text = "Observaciones"
        '
        'Label2
        '
        Label2.AutoSize = True
        Label2.Location = New System.Drawing.Point(162, 48)
        Label2.Name = "Label2"
        Label2.Size = New System.Drawing.Size(12, 13)
        Label2.TabIndex = 57
        Label2.Text = "/"
        '
        'Label3
        '
        Label3.AutoSize = True
        Label3.Location = New System.Drawing.Point(20, 127)
        Label3.Name = "Label3"
        Label3.Size = New System.Drawing.Size(75, 13)
        Label3.TabIndex = 61
        Label3.Text = "Fecha Ingreso"
        '
        'Label4
        '
        Label4.AutoSize = True
        Label4.Location = New System.Drawing.Point(21, 154)
        Label4.Name = "Label4"
        Label4.Size = New System.Drawing.Size(73, 13)
        Label4.TabIndex = 63
        Label4.Text = "Fecha Egreso"
        '
        'Label5
        '
        Label5.AutoSize = True
        Label5.Location = New System.Drawing.Point(341, 22)
        Label5.Name = "Label5"
        Label5.Size = New System.Drawing.Size(52, 13)
        Label5.TabIndex = 66
        Label5.Text = "Categoria"
        '
        'Label6
        '
        Label6.AutoSize = True
        Label6.Location = New System.Drawing.Point(341, 48)
        Label6.Name = "Label6"
        Label6.Size = New System.Drawing.Size(72, 13)
        Label6.TabIndex = 67
        Label6.Text = "Tipo Personal"
        '
        'Label7
        '
        Label7.AutoSize = True
        Label7.Location = New System.Drawing.Point(341, 74)
        Label7.Name = "Label7"
        Label7.Size = New System.Drawing.Size(38, 13)
        Label7.TabIndex = 68
        Label7.Text = "Sector"
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Location = New System.Drawing.Point(12, 12)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(656, 438)
        Me.TabControl1.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.AutoScroll = True
        Me.TabPage1.Controls.Add(Me.SectorComboBox)
        Me.TabPage1.Controls.Add(Me.TipoPersonalComboBox)
        Me.TabPage1.Controls.Add(Me.CategoriaComboBox)
        Me.TabPage1.Controls.Add(Label7)
        Me.TabPage1.Controls.Add(Label6)
        Me.TabPage1.Controls.Add(Label5)
        Me.TabPage1.Controls.Add(Me.ActivoCheckBox)
        Me.TabPage1.Controls.Add(Label4)
        Me.TabPage1.Controls.Add(Me.FechaEgresoDateTimePicker)
        Me.TabPage1.Controls.Add(Label3)
        Me.TabPage1.Controls.Add(Me.FechaIngresoDateTimePicker)
        Me.TabPage1.Controls.Add(Me.UltimoLegajoButton)
        Me.TabPage1.Controls.Add(Me.LegajoTextBox)
        Me.TabPage1.Controls.Add(Label2)
        Me.TabPage1.Controls.Add(Me.CancelarButton)
        Me.TabPage1.Controls.Add(Me.guardarButton)
        Me.TabPage1.Controls.Add(Me.GroupBox1)
        Me.TabPage1.Controls.Add(Me.PictureBox1)
        Me.TabPage1.Controls.Add(CuilLabel)
        Me.TabPage1.Controls.Add(Me.CuilMaskedTextBox)
        Me.TabPage1.Controls.Add(NyaLabel)
        Me.TabPage1.Controls.Add(Me.NyaTextBox)
        Me.TabPage1.Controls.Add(SexoLabel)
        Me.TabPage1.Controls.Add(Me.SexoComboBox)
        Me.TabPage1.Controls.Add(TelefonoLabel)
        Me.TabPage1.Controls.Add(Me.TelefonoTextBox)
        Me.TabPage1.Controls.Add(FechnacLabel)
        Me.TabPage1.Controls.Add(Me.FechnacDateTimePicker)
        Me.TabPage1.Controls.Add(DniLabel)
        Me.TabPage1.Controls.Add(Me.DniTextBox)
        Me.TabPage1.Controls.Add(MailLabel)
        Me.TabPage1.Controls.Add(Me.MailTextBox)
        Me.TabPage1.Controls.Add(GrupsangLabel)
        Me.TabPage1.Controls.Add(Me.SucursalTextBox)
        Me.TabPage1.Controls.Add(ObservLabel)
        Me.TabPage1.Controls.Add(Me.ObservTextBox)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(648, 412)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Personal"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'SectorComboBox
        '
        Me.SectorComboBox.FormattingEnabled = True
        Me.SectorComboBox.Location = New System.Drawing.Point(439, 75)
        Me.SectorComboBox.Name = "SectorComboBox"
        Me.SectorComboBox.Size = New System.Drawing.Size(179, 21)
        Me.SectorComboBox.TabIndex = 16
        '
        'TipoPersonalComboBox
        '
        Me.TipoPersonalComboBox.FormattingEnabled = True
        Me.TipoPersonalComboBox.Location = New System.Drawing.Point(439, 48)
        Me.TipoPersonalComboBox.Name = "TipoPersonalComboBox"
        Me.TipoPersonalComboBox.Size = New System.Drawing.Size(179, 21)
        Me.TipoPersonalComboBox.TabIndex = 15
        '
        'CategoriaComboBox
        '
        Me.CategoriaComboBox.FormattingEnabled = True
        Me.CategoriaComboBox.Location = New System.Drawing.Point(439, 19)
        Me.CategoriaComboBox.Name = "CategoriaComboBox"
        Me.CategoriaComboBox.Size = New System.Drawing.Size(179, 21)
        Me.CategoriaComboBox.TabIndex = 14
        '
        'ActivoCheckBox
        '
        Me.ActivoCheckBox.AutoSize = True
        Me.ActivoCheckBox.Checked = True
        Me.ActivoCheckBox.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ActivoCheckBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ActivoCheckBox.Location = New System.Drawing.Point(248, 178)
        Me.ActivoCheckBox.Name = "ActivoCheckBox"
        Me.ActivoCheckBox.Size = New System.Drawing.Size(71, 17)
        Me.ActivoCheckBox.TabIndex = 10
        Me.ActivoCheckBox.Text = "ACTIVO"
        Me.ActivoCheckBox.UseVisualStyleBackColor = True
        '
        'FechaEgresoDateTimePicker
        '
        Me.FechaEgresoDateTimePicker.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.FechaEgresoDateTimePicker.Location = New System.Drawing.Point(120, 150)
        Me.FechaEgresoDateTimePicker.Name = "FechaEgresoDateTimePicker"
        Me.FechaEgresoDateTimePicker.Size = New System.Drawing.Size(200, 20)
        Me.FechaEgresoDateTimePicker.TabIndex = 8
        '
        'FechaIngresoDateTimePicker
        '
        Me.FechaIngresoDateTimePicker.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.FechaIngresoDateTimePicker.Location = New System.Drawing.Point(119, 123)
        Me.FechaIngresoDateTimePicker.Name = "FechaIngresoDateTimePicker"
        Me.FechaIngresoDateTimePicker.Size = New System.Drawing.Size(200, 20)
        Me.FechaIngresoDateTimePicker.TabIndex = 7
        '
        'UltimoLegajoButton
        '
        Me.UltimoLegajoButton.Location = New System.Drawing.Point(262, 43)
        Me.UltimoLegajoButton.Name = "UltimoLegajoButton"
        Me.UltimoLegajoButton.Size = New System.Drawing.Size(57, 23)
        Me.UltimoLegajoButton.TabIndex = 4
        Me.UltimoLegajoButton.Text = "Ultimo"
        Me.UltimoLegajoButton.UseVisualStyleBackColor = True
        '
        'LegajoTextBox
        '
        Me.LegajoTextBox.Location = New System.Drawing.Point(180, 45)
        Me.LegajoTextBox.Name = "LegajoTextBox"
        Me.LegajoTextBox.Size = New System.Drawing.Size(76, 20)
        Me.LegajoTextBox.TabIndex = 3
        '
        'CancelarButton
        '
        Me.CancelarButton.Image = Global.DraveRen.My.Resources.Resources.cross
        Me.CancelarButton.ImageAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.CancelarButton.Location = New System.Drawing.Point(517, 377)
        Me.CancelarButton.Name = "CancelarButton"
        Me.CancelarButton.Size = New System.Drawing.Size(75, 23)
        Me.CancelarButton.TabIndex = 20
        Me.CancelarButton.Text = "&Cancelar"
        Me.CancelarButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CancelarButton.UseVisualStyleBackColor = True
        '
        'guardarButton
        '
        Me.guardarButton.Image = Global.DraveRen.My.Resources.Resources.disk
        Me.guardarButton.ImageAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.guardarButton.Location = New System.Drawing.Point(412, 376)
        Me.guardarButton.Name = "guardarButton"
        Me.guardarButton.Size = New System.Drawing.Size(75, 23)
        Me.guardarButton.TabIndex = 19
        Me.guardarButton.Text = "&Guardar"
        Me.guardarButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.guardarButton.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.FotoPictureBox)
        Me.GroupBox1.Location = New System.Drawing.Point(344, 203)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(274, 151)
        Me.GroupBox1.TabIndex = 18
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Foto"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.Color.Red
        Me.Label1.Location = New System.Drawing.Point(231, 10)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(39, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "default"
        '
        'FotoPictureBox
        '
        Me.FotoPictureBox.Image = Global.DraveRen.My.Resources.Resources.usuario
        Me.FotoPictureBox.Location = New System.Drawing.Point(56, 21)
        Me.FotoPictureBox.Name = "FotoPictureBox"
        Me.FotoPictureBox.Size = New System.Drawing.Size(160, 120)
        Me.FotoPictureBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.FotoPictureBox.TabIndex = 27
        Me.FotoPictureBox.TabStop = False
        Me.ToolTip1.SetToolTip(Me.FotoPictureBox, "Click para agregar foto.")
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = Global.DraveRen.My.Resources.Resources.kedit1
        Me.PictureBox1.Location = New System.Drawing.Point(24, 280)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(71, 74)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 53
        Me.PictureBox1.TabStop = False
        '
        'CuilMaskedTextBox
        '
        Me.CuilMaskedTextBox.Location = New System.Drawing.Point(233, 19)
        Me.CuilMaskedTextBox.Mask = "99-99999999-9"
        Me.CuilMaskedTextBox.Name = "CuilMaskedTextBox"
        Me.CuilMaskedTextBox.Size = New System.Drawing.Size(82, 20)
        Me.CuilMaskedTextBox.TabIndex = 1
        '
        'NyaTextBox
        '
        Me.NyaTextBox.Location = New System.Drawing.Point(120, 71)
        Me.NyaTextBox.Name = "NyaTextBox"
        Me.NyaTextBox.Size = New System.Drawing.Size(200, 20)
        Me.NyaTextBox.TabIndex = 5
        '
        'SexoComboBox
        '
        Me.SexoComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.SexoComboBox.FormattingEnabled = True
        Me.SexoComboBox.Items.AddRange(New Object() {"MASCULINO", "FEMENINO"})
        Me.SexoComboBox.Location = New System.Drawing.Point(120, 176)
        Me.SexoComboBox.Name = "SexoComboBox"
        Me.SexoComboBox.Size = New System.Drawing.Size(107, 21)
        Me.SexoComboBox.TabIndex = 9
        '
        'TelefonoTextBox
        '
        Me.TelefonoTextBox.Location = New System.Drawing.Point(120, 203)
        Me.TelefonoTextBox.Name = "TelefonoTextBox"
        Me.TelefonoTextBox.Size = New System.Drawing.Size(200, 20)
        Me.TelefonoTextBox.TabIndex = 11
        '
        'FechnacDateTimePicker
        '
        Me.FechnacDateTimePicker.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.FechnacDateTimePicker.Location = New System.Drawing.Point(120, 97)
        Me.FechnacDateTimePicker.Name = "FechnacDateTimePicker"
        Me.FechnacDateTimePicker.Size = New System.Drawing.Size(200, 20)
        Me.FechnacDateTimePicker.TabIndex = 6
        '
        'DniTextBox
        '
        Me.DniTextBox.Location = New System.Drawing.Point(120, 19)
        Me.DniTextBox.Name = "DniTextBox"
        Me.DniTextBox.Size = New System.Drawing.Size(80, 20)
        Me.DniTextBox.TabIndex = 0
        '
        'MailTextBox
        '
        Me.MailTextBox.Location = New System.Drawing.Point(120, 229)
        Me.MailTextBox.Name = "MailTextBox"
        Me.MailTextBox.Size = New System.Drawing.Size(200, 20)
        Me.MailTextBox.TabIndex = 12
        '
        'SucursalTextBox
        '
        Me.SucursalTextBox.Location = New System.Drawing.Point(120, 45)
        Me.SucursalTextBox.Name = "SucursalTextBox"
        Me.SucursalTextBox.Size = New System.Drawing.Size(36, 20)
        Me.SucursalTextBox.TabIndex = 2
        '
        'ObservTextBox
        '
        Me.ObservTextBox.Location = New System.Drawing.Point(120, 287)
        Me.ObservTextBox.Multiline = True
        Me.ObservTextBox.Name = "ObservTextBox"
        Me.ObservTextBox.Size = New System.Drawing.Size(200, 112)
        Me.ObservTextBox.TabIndex = 13
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'FrmPersonal
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoValidate = System.Windows.Forms.AutoValidate.EnableAllowFocusChange
        Me.ClientSize = New System.Drawing.Size(681, 461)
        Me.ControlBox = False
        Me.Controls.Add(Me.TabControl1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "FrmPersonal"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Personal"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.FotoPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents NyaTextBox As System.Windows.Forms.TextBox
    Friend WithEvents SexoComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents TelefonoTextBox As System.Windows.Forms.TextBox
    Friend WithEvents FechnacDateTimePicker As System.Windows.Forms.DateTimePicker
    Friend WithEvents MailTextBox As System.Windows.Forms.TextBox
    Friend WithEvents SucursalTextBox As System.Windows.Forms.TextBox
    Friend WithEvents ObservTextBox As System.Windows.Forms.TextBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents CancelarButton As System.Windows.Forms.Button
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Protected WithEvents TabControl1 As System.Windows.Forms.TabControl
    Protected WithEvents TabPage1 As System.Windows.Forms.TabPage
    Protected WithEvents guardarButton As System.Windows.Forms.Button
    Protected WithEvents FotoPictureBox As System.Windows.Forms.PictureBox
    Protected WithEvents CuilMaskedTextBox As System.Windows.Forms.MaskedTextBox
    Friend WithEvents UltimoLegajoButton As System.Windows.Forms.Button
    Friend WithEvents LegajoTextBox As System.Windows.Forms.TextBox
    Friend WithEvents ActivoCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents FechaEgresoDateTimePicker As System.Windows.Forms.DateTimePicker
    Friend WithEvents FechaIngresoDateTimePicker As System.Windows.Forms.DateTimePicker
    Friend WithEvents SectorComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents TipoPersonalComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents CategoriaComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents DniTextBox As System.Windows.Forms.TextBox
End Class
