<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmProcesarAsistencia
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
        Me.ProgressBar = New System.Windows.Forms.ProgressBar()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.FechaHDateTimePicker = New System.Windows.Forms.DateTimePicker()
        Me.FechaDDateTimePicker = New System.Windows.Forms.DateTimePicker()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.CategoriaComboBox = New System.Windows.Forms.ComboBox()
        Me.SectorComboBox = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.EstadoLabel = New System.Windows.Forms.Label()
        Me.ProcesarButton = New System.Windows.Forms.Button()
        Me.CerrarButton = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ProgressBar
        '
        Me.ProgressBar.Location = New System.Drawing.Point(6, 194)
        Me.ProgressBar.Name = "ProgressBar"
        Me.ProgressBar.Size = New System.Drawing.Size(267, 23)
        Me.ProgressBar.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        Me.ProgressBar.TabIndex = 2
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.FechaHDateTimePicker)
        Me.GroupBox1.Controls.Add(Me.FechaDDateTimePicker)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.CategoriaComboBox)
        Me.GroupBox1.Controls.Add(Me.SectorComboBox)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.EstadoLabel)
        Me.GroupBox1.Controls.Add(Me.ProgressBar)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 1)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(285, 225)
        Me.GroupBox1.TabIndex = 3
        Me.GroupBox1.TabStop = False
        '
        'FechaHDateTimePicker
        '
        Me.FechaHDateTimePicker.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.FechaHDateTimePicker.Location = New System.Drawing.Point(152, 131)
        Me.FechaHDateTimePicker.Name = "FechaHDateTimePicker"
        Me.FechaHDateTimePicker.Size = New System.Drawing.Size(121, 20)
        Me.FechaHDateTimePicker.TabIndex = 10
        '
        'FechaDDateTimePicker
        '
        Me.FechaDDateTimePicker.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.FechaDDateTimePicker.Location = New System.Drawing.Point(9, 131)
        Me.FechaDDateTimePicker.Name = "FechaDDateTimePicker"
        Me.FechaDDateTimePicker.Size = New System.Drawing.Size(121, 20)
        Me.FechaDDateTimePicker.TabIndex = 9
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(9, 56)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(52, 13)
        Me.Label4.TabIndex = 8
        Me.Label4.Text = "Categoria"
        Me.Label4.Visible = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(9, 16)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(38, 13)
        Me.Label3.TabIndex = 7
        Me.Label3.Text = "Sector"
        Me.Label3.Visible = False
        '
        'CategoriaComboBox
        '
        Me.CategoriaComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CategoriaComboBox.FormattingEnabled = True
        Me.CategoriaComboBox.Location = New System.Drawing.Point(6, 72)
        Me.CategoriaComboBox.Name = "CategoriaComboBox"
        Me.CategoriaComboBox.Size = New System.Drawing.Size(264, 21)
        Me.CategoriaComboBox.TabIndex = 6
        Me.CategoriaComboBox.Visible = False
        '
        'SectorComboBox
        '
        Me.SectorComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.SectorComboBox.FormattingEnabled = True
        Me.SectorComboBox.Location = New System.Drawing.Point(9, 32)
        Me.SectorComboBox.Name = "SectorComboBox"
        Me.SectorComboBox.Size = New System.Drawing.Size(264, 21)
        Me.SectorComboBox.TabIndex = 5
        Me.SectorComboBox.Visible = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(136, 134)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(13, 13)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "a"
        '
        'EstadoLabel
        '
        Me.EstadoLabel.Location = New System.Drawing.Point(6, 154)
        Me.EstadoLabel.Name = "EstadoLabel"
        Me.EstadoLabel.Size = New System.Drawing.Size(267, 38)
        Me.EstadoLabel.TabIndex = 3
        '
        'ProcesarButton
        '
        Me.ProcesarButton.Location = New System.Drawing.Point(122, 244)
        Me.ProcesarButton.Name = "ProcesarButton"
        Me.ProcesarButton.Size = New System.Drawing.Size(75, 23)
        Me.ProcesarButton.TabIndex = 4
        Me.ProcesarButton.Text = "&Procesar"
        Me.ProcesarButton.UseVisualStyleBackColor = True
        '
        'CerrarButton
        '
        Me.CerrarButton.Location = New System.Drawing.Point(222, 244)
        Me.CerrarButton.Name = "CerrarButton"
        Me.CerrarButton.Size = New System.Drawing.Size(75, 23)
        Me.CerrarButton.TabIndex = 5
        Me.CerrarButton.Text = "&Cerrar"
        Me.CerrarButton.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(67, 56)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(148, 24)
        Me.Label1.TabIndex = 11
        Me.Label1.Text = "Procesar Todo"
        '
        'FrmProcesarAsistencia
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(309, 274)
        Me.Controls.Add(Me.CerrarButton)
        Me.Controls.Add(Me.ProcesarButton)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(315, 303)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(315, 303)
        Me.Name = "FrmProcesarAsistencia"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Procesar Asistencia"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ProgressBar As ProgressBar
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents SectorComboBox As ComboBox
    Friend WithEvents Label2 As Label
    Friend WithEvents EstadoLabel As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents CategoriaComboBox As ComboBox
    Friend WithEvents ProcesarButton As Button
    Friend WithEvents CerrarButton As Button
    Friend WithEvents FechaHDateTimePicker As DateTimePicker
    Friend WithEvents FechaDDateTimePicker As DateTimePicker
    Friend WithEvents Label1 As Label
End Class
