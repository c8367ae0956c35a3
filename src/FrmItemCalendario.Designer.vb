<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmItemCalendario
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
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.personalComboBox1 = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.salidaDateTimePicker2 = New System.Windows.Forms.DateTimePicker()
        Me.aceptarButton1 = New System.Windows.Forms.Button()
        Me.cancelarButton2 = New System.Windows.Forms.Button()
        Me.entradaDateTimePicker1 = New System.Windows.Forms.DateTimePicker()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.entradaDateTimePicker1)
        Me.GroupBox1.Controls.Add(Me.personalComboBox1)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.salidaDateTimePicker2)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(257, 156)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'personalComboBox1
        '
        Me.personalComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.personalComboBox1.FormattingEnabled = True
        Me.personalComboBox1.Location = New System.Drawing.Point(18, 42)
        Me.personalComboBox1.Name = "personalComboBox1"
        Me.personalComboBox1.Size = New System.Drawing.Size(218, 21)
        Me.personalComboBox1.TabIndex = 5
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(15, 126)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(39, 13)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Salida:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(15, 91)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(47, 13)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Entrada:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(15, 25)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(51, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Personal:"
        '
        'salidaDateTimePicker2
        '
        Me.salidaDateTimePicker2.CustomFormat = "dd/MM/yyyy  hh:mm tt"
        Me.salidaDateTimePicker2.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.salidaDateTimePicker2.Location = New System.Drawing.Point(72, 120)
        Me.salidaDateTimePicker2.Name = "salidaDateTimePicker2"
        Me.salidaDateTimePicker2.ShowUpDown = True
        Me.salidaDateTimePicker2.Size = New System.Drawing.Size(141, 20)
        Me.salidaDateTimePicker2.TabIndex = 1
        '
        'aceptarButton1
        '
        Me.aceptarButton1.Image = My.Resources.Resources.accept
        Me.aceptarButton1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.aceptarButton1.Location = New System.Drawing.Point(110, 174)
        Me.aceptarButton1.Name = "aceptarButton1"
        Me.aceptarButton1.Size = New System.Drawing.Size(75, 23)
        Me.aceptarButton1.TabIndex = 1
        Me.aceptarButton1.Text = "Aceptar"
        Me.aceptarButton1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.aceptarButton1.UseVisualStyleBackColor = True
        '
        'cancelarButton2
        '
        Me.cancelarButton2.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cancelarButton2.Image = My.Resources.Resources.cross
        Me.cancelarButton2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cancelarButton2.Location = New System.Drawing.Point(191, 174)
        Me.cancelarButton2.Name = "cancelarButton2"
        Me.cancelarButton2.Size = New System.Drawing.Size(75, 23)
        Me.cancelarButton2.TabIndex = 2
        Me.cancelarButton2.Text = "Cancelar"
        Me.cancelarButton2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cancelarButton2.UseVisualStyleBackColor = True
        '
        'entradaDateTimePicker1
        '
        Me.entradaDateTimePicker1.CustomFormat = "dd/MM/yyyy  hh:mm tt"
        Me.entradaDateTimePicker1.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.entradaDateTimePicker1.Location = New System.Drawing.Point(72, 85)
        Me.entradaDateTimePicker1.Name = "entradaDateTimePicker1"
        Me.entradaDateTimePicker1.ShowUpDown = True
        Me.entradaDateTimePicker1.Size = New System.Drawing.Size(141, 20)
        Me.entradaDateTimePicker1.TabIndex = 6
        '
        'FrmItemCalendario
        '
        Me.AcceptButton = Me.aceptarButton1
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoValidate = System.Windows.Forms.AutoValidate.EnableAllowFocusChange
        Me.CancelButton = Me.cancelarButton2
        Me.ClientSize = New System.Drawing.Size(278, 203)
        Me.Controls.Add(Me.cancelarButton2)
        Me.Controls.Add(Me.aceptarButton1)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Location = New System.Drawing.Point(0, 300)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmItemCalendario"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Item de Calendario"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents salidaDateTimePicker2 As System.Windows.Forms.DateTimePicker
    Friend WithEvents aceptarButton1 As System.Windows.Forms.Button
    Friend WithEvents cancelarButton2 As System.Windows.Forms.Button
    Friend WithEvents personalComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents entradaDateTimePicker1 As System.Windows.Forms.DateTimePicker
End Class
