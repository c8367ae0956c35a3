<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class FrmAsistencia
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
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

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmAsistencia))
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.EntradaButton = New System.Windows.Forms.Button()
        Me.SalidaButton = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.GammaLabel = New System.Windows.Forms.Label()
        Me.ContrasteLabel = New System.Windows.Forms.Label()
        Me.BrilloLabel = New System.Windows.Forms.Label()
        Me.lblStatus = New System.Windows.Forms.Label()
        Me.Picture1 = New System.Windows.Forms.PictureBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Slider3 = New System.Windows.Forms.HScrollBar()
        Me.Slider2 = New System.Windows.Forms.HScrollBar()
        Me.Slider1 = New System.Windows.Forms.HScrollBar()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.RegistroLabel = New System.Windows.Forms.Label()
        Me.RegistroDataGridView = New System.Windows.Forms.DataGridView()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ResetButton = New System.Windows.Forms.Button()
        Me.btnCerrar = New System.Windows.Forms.Button()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.SFEStandard1 = New AxSFEStandardLib.AxSFEStandard()
        Me.RelojDvClock = New DraveRen.DVClock()
        Me.nyaDataGridView = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.fechahoraDataGridView = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TipoDataGridView = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        CType(Me.RegistroDataGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SFEStandard1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'EntradaButton
        '
        Me.EntradaButton.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.EntradaButton.BackColor = System.Drawing.SystemColors.Control
        Me.EntradaButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EntradaButton.Location = New System.Drawing.Point(17, 17)
        Me.EntradaButton.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.EntradaButton.Name = "EntradaButton"
        Me.EntradaButton.Size = New System.Drawing.Size(204, 89)
        Me.EntradaButton.TabIndex = 0
        Me.EntradaButton.Text = "ENTRADA"
        Me.ToolTip1.SetToolTip(Me.EntradaButton, "Marcar Entrada")
        Me.EntradaButton.UseVisualStyleBackColor = True
        '
        'SalidaButton
        '
        Me.SalidaButton.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.SalidaButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SalidaButton.Location = New System.Drawing.Point(17, 112)
        Me.SalidaButton.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.SalidaButton.Name = "SalidaButton"
        Me.SalidaButton.Size = New System.Drawing.Size(204, 89)
        Me.SalidaButton.TabIndex = 1
        Me.SalidaButton.Text = "SALIDA"
        Me.ToolTip1.SetToolTip(Me.SalidaButton, "Marcar Salida")
        Me.SalidaButton.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.SFEStandard1)
        Me.GroupBox1.Controls.Add(Me.SalidaButton)
        Me.GroupBox1.Controls.Add(Me.EntradaButton)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 49)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.GroupBox1.Size = New System.Drawing.Size(232, 213)
        Me.GroupBox1.TabIndex = 2
        Me.GroupBox1.TabStop = False
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.GammaLabel)
        Me.GroupBox2.Controls.Add(Me.ContrasteLabel)
        Me.GroupBox2.Controls.Add(Me.BrilloLabel)
        Me.GroupBox2.Controls.Add(Me.lblStatus)
        Me.GroupBox2.Controls.Add(Me.Picture1)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Controls.Add(Me.Slider3)
        Me.GroupBox2.Controls.Add(Me.Slider2)
        Me.GroupBox2.Controls.Add(Me.Slider1)
        Me.GroupBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(11, 284)
        Me.GroupBox2.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Padding = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.GroupBox2.Size = New System.Drawing.Size(229, 191)
        Me.GroupBox2.TabIndex = 3
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Identificar"
        '
        'GammaLabel
        '
        Me.GammaLabel.AutoSize = True
        Me.GammaLabel.Enabled = False
        Me.GammaLabel.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GammaLabel.Location = New System.Drawing.Point(141, 126)
        Me.GammaLabel.Name = "GammaLabel"
        Me.GammaLabel.Size = New System.Drawing.Size(49, 14)
        Me.GammaLabel.TabIndex = 39
        Me.GammaLabel.Text = "Label4"
        '
        'ContrasteLabel
        '
        Me.ContrasteLabel.AutoSize = True
        Me.ContrasteLabel.Enabled = False
        Me.ContrasteLabel.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ContrasteLabel.Location = New System.Drawing.Point(141, 83)
        Me.ContrasteLabel.Name = "ContrasteLabel"
        Me.ContrasteLabel.Size = New System.Drawing.Size(49, 14)
        Me.ContrasteLabel.TabIndex = 38
        Me.ContrasteLabel.Text = "Label3"
        '
        'BrilloLabel
        '
        Me.BrilloLabel.AutoSize = True
        Me.BrilloLabel.Enabled = False
        Me.BrilloLabel.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BrilloLabel.Location = New System.Drawing.Point(141, 37)
        Me.BrilloLabel.Name = "BrilloLabel"
        Me.BrilloLabel.Size = New System.Drawing.Size(49, 14)
        Me.BrilloLabel.TabIndex = 37
        Me.BrilloLabel.Text = "Label1"
        '
        'lblStatus
        '
        Me.lblStatus.AutoSize = True
        Me.lblStatus.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStatus.ForeColor = System.Drawing.Color.Red
        Me.lblStatus.Location = New System.Drawing.Point(14, 16)
        Me.lblStatus.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(0, 13)
        Me.lblStatus.TabIndex = 36
        '
        'Picture1
        '
        Me.Picture1.BackColor = System.Drawing.SystemColors.Control
        Me.Picture1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Picture1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Picture1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Picture1.Image = My.Resources.offline_user
        Me.Picture1.Location = New System.Drawing.Point(4, 37)
        Me.Picture1.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Picture1.Name = "Picture1"
        Me.Picture1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Picture1.Size = New System.Drawing.Size(128, 139)
        Me.Picture1.TabIndex = 34
        Me.Picture1.TabStop = False
        Me.ToolTip1.SetToolTip(Me.Picture1, "Huella Dactilar")
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(114, 164)
        Me.Label2.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(0, 13)
        Me.Label2.TabIndex = 35
        '
        'Slider3
        '
        Me.Slider3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Slider3.Enabled = False
        Me.Slider3.LargeChange = 100
        Me.Slider3.Location = New System.Drawing.Point(134, 142)
        Me.Slider3.Maximum = 5099
        Me.Slider3.Name = "Slider3"
        Me.Slider3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Slider3.Size = New System.Drawing.Size(84, 19)
        Me.Slider3.TabIndex = 33
        Me.Slider3.TabStop = True
        Me.ToolTip1.SetToolTip(Me.Slider3, "Gamma")
        Me.Slider3.Value = 1000
        '
        'Slider2
        '
        Me.Slider2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Slider2.Enabled = False
        Me.Slider2.LargeChange = 2
        Me.Slider2.Location = New System.Drawing.Point(134, 99)
        Me.Slider2.Maximum = 32
        Me.Slider2.Name = "Slider2"
        Me.Slider2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Slider2.Size = New System.Drawing.Size(84, 18)
        Me.Slider2.TabIndex = 32
        Me.Slider2.TabStop = True
        Me.ToolTip1.SetToolTip(Me.Slider2, "Contraste")
        '
        'Slider1
        '
        Me.Slider1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Slider1.Enabled = False
        Me.Slider1.LargeChange = 5
        Me.Slider1.Location = New System.Drawing.Point(134, 57)
        Me.Slider1.Maximum = 259
        Me.Slider1.Name = "Slider1"
        Me.Slider1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Slider1.Size = New System.Drawing.Size(84, 18)
        Me.Slider1.TabIndex = 31
        Me.Slider1.TabStop = True
        Me.ToolTip1.SetToolTip(Me.Slider1, "Brillo")
        Me.Slider1.Value = 32
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.RegistroLabel)
        Me.GroupBox3.Controls.Add(Me.RegistroDataGridView)
        Me.GroupBox3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox3.Location = New System.Drawing.Point(244, 284)
        Me.GroupBox3.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Padding = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.GroupBox3.Size = New System.Drawing.Size(306, 191)
        Me.GroupBox3.TabIndex = 4
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Ultimo Registro"
        '
        'RegistroLabel
        '
        Me.RegistroLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RegistroLabel.Location = New System.Drawing.Point(4, 14)
        Me.RegistroLabel.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.RegistroLabel.Name = "RegistroLabel"
        Me.RegistroLabel.Size = New System.Drawing.Size(295, 23)
        Me.RegistroLabel.TabIndex = 1
        '
        'RegistroDataGridView
        '
        Me.RegistroDataGridView.AllowUserToAddRows = False
        Me.RegistroDataGridView.AllowUserToDeleteRows = False
        Me.RegistroDataGridView.AllowUserToOrderColumns = True
        Me.RegistroDataGridView.AllowUserToResizeColumns = False
        Me.RegistroDataGridView.AllowUserToResizeRows = False
        Me.RegistroDataGridView.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.nyaDataGridView, Me.fechahoraDataGridView, Me.TipoDataGridView})
        Me.RegistroDataGridView.Location = New System.Drawing.Point(0, 45)
        Me.RegistroDataGridView.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.RegistroDataGridView.Name = "RegistroDataGridView"
        Me.RegistroDataGridView.ReadOnly = True
        Me.RegistroDataGridView.RowHeadersVisible = False
        Me.RegistroDataGridView.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.RegistroDataGridView.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.RegistroDataGridView.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.RegistroDataGridView.Size = New System.Drawing.Size(299, 140)
        Me.RegistroDataGridView.TabIndex = 0
        '
        'ResetButton
        '
        Me.ResetButton.Image = My.Resources.arrow_refresh
        Me.ResetButton.Location = New System.Drawing.Point(511, 263)
        Me.ResetButton.Name = "ResetButton"
        Me.ResetButton.Size = New System.Drawing.Size(23, 23)
        Me.ResetButton.TabIndex = 5
        Me.ResetButton.UseVisualStyleBackColor = True
        '
        'btnCerrar
        '
        Me.btnCerrar.Font = New System.Drawing.Font("Verdana", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCerrar.Location = New System.Drawing.Point(8, 12)
        Me.btnCerrar.Name = "btnCerrar"
        Me.btnCerrar.Size = New System.Drawing.Size(91, 31)
        Me.btnCerrar.TabIndex = 6
        Me.btnCerrar.Text = "Cerrar"
        Me.btnCerrar.UseVisualStyleBackColor = True
        '
        'Timer1
        '
        Me.Timer1.Interval = 500
        '
        'SFEStandard1
        '
        Me.SFEStandard1.Enabled = True
        Me.SFEStandard1.Location = New System.Drawing.Point(52, 50)
        Me.SFEStandard1.Name = "SFEStandard1"
        Me.SFEStandard1.OcxState = CType(resources.GetObject("SFEStandard1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.SFEStandard1.Size = New System.Drawing.Size(127, 23)
        Me.SFEStandard1.TabIndex = 26
        Me.SFEStandard1.Visible = False
        '
        'RelojDvClock
        '
        Me.RelojDvClock.ArrowHoursColor = System.Drawing.Color.Black
        Me.RelojDvClock.ArrowMinutesColor = System.Drawing.Color.Black
        Me.RelojDvClock.ArrowSecondsColor = System.Drawing.Color.Black
        Me.RelojDvClock.BackgroundImage = My.Resources.LanroDex
        Me.RelojDvClock.ClockEnable = True
        Me.RelojDvClock.DividerHoursColor = System.Drawing.Color.Black
        Me.RelojDvClock.Font = New System.Drawing.Font("Arial Narrow", 6.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RelojDvClock.ForeColor = System.Drawing.SystemColors.ControlText
        Me.RelojDvClock.Hours = 20!
        Me.RelojDvClock.Location = New System.Drawing.Point(280, 12)
        Me.RelojDvClock.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.RelojDvClock.Minutes = 23!
        Me.RelojDvClock.Name = "RelojDvClock"
        Me.RelojDvClock.NumbersHoursColor = System.Drawing.Color.Black
        Me.RelojDvClock.NumbersHoursType = DraveRen.DVClock.EnumNumbersHoursType.All
        Me.RelojDvClock.Seconds = 5!
        Me.RelojDvClock.setTimeString = "20:22:35"
        Me.RelojDvClock.Size = New System.Drawing.Size(250, 250)
        Me.RelojDvClock.SphereBackColor = System.Drawing.Color.Transparent
        Me.RelojDvClock.SphereBorderColor = System.Drawing.Color.Transparent
        Me.RelojDvClock.TabIndex = 2
        Me.ToolTip1.SetToolTip(Me.RelojDvClock, "Zentanix le dice la hora")
        '
        'nyaDataGridView
        '
        Me.nyaDataGridView.DataPropertyName = "nya"
        Me.nyaDataGridView.HeaderText = "Nombre"
        Me.nyaDataGridView.Name = "nyaDataGridView"
        Me.nyaDataGridView.ReadOnly = True
        Me.nyaDataGridView.Visible = False
        '
        'fechahoraDataGridView
        '
        Me.fechahoraDataGridView.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.fechahoraDataGridView.DataPropertyName = "fechahora_i"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Courier New", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.Format = "dd/MM hh:mm tt"
        DataGridViewCellStyle4.NullValue = "0"
        Me.fechahoraDataGridView.DefaultCellStyle = DataGridViewCellStyle4
        Me.fechahoraDataGridView.HeaderText = "Ingreso"
        Me.fechahoraDataGridView.Name = "fechahoraDataGridView"
        Me.fechahoraDataGridView.ReadOnly = True
        Me.fechahoraDataGridView.Width = 74
        '
        'TipoDataGridView
        '
        Me.TipoDataGridView.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.TipoDataGridView.DataPropertyName = "fechahora_e"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Courier New", 7.0!)
        DataGridViewCellStyle5.Format = "dd/MM hh:mm tt"
        DataGridViewCellStyle5.NullValue = "0"
        Me.TipoDataGridView.DefaultCellStyle = DataGridViewCellStyle5
        Me.TipoDataGridView.HeaderText = "Egreso"
        Me.TipoDataGridView.Name = "TipoDataGridView"
        Me.TipoDataGridView.ReadOnly = True
        Me.TipoDataGridView.Width = 71
        '
        'FrmAsistencia
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(4.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(554, 487)
        Me.Controls.Add(Me.btnCerrar)
        Me.Controls.Add(Me.ResetButton)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.RelojDvClock)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Font = New System.Drawing.Font("Arial Narrow", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Name = "FrmAsistencia"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Asistencia"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        CType(Me.RegistroDataGridView, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SFEStandard1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents EntradaButton As Button
    Friend WithEvents SalidaButton As Button
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents GroupBox2 As GroupBox
    Friend WithEvents RelojDvClock As DVClock
    Public WithEvents Picture1 As PictureBox
    Public WithEvents Label2 As Label
    Public WithEvents Slider3 As HScrollBar
    Public WithEvents Slider2 As HScrollBar
    Public WithEvents Slider1 As HScrollBar
    Friend WithEvents GroupBox3 As GroupBox
    Friend WithEvents RegistroLabel As Label
    Friend WithEvents RegistroDataGridView As DataGridView
    Friend WithEvents lblStatus As Label
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents GammaLabel As Label
    Friend WithEvents ContrasteLabel As Label
    Friend WithEvents BrilloLabel As Label
    Friend WithEvents ResetButton As Button
    Friend WithEvents btnCerrar As Button
    Public WithEvents Timer1 As Timer
    Friend WithEvents SFEStandard1 As AxSFEStandardLib.AxSFEStandard
    Friend WithEvents nyaDataGridView As DataGridViewTextBoxColumn
    Friend WithEvents fechahoraDataGridView As DataGridViewTextBoxColumn
    Friend WithEvents TipoDataGridView As DataGridViewTextBoxColumn
End Class
