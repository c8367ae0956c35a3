<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DatosPersonales
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.RadioFinger10 = New System.Windows.Forms.RadioButton()
        Me.RadioFinger9 = New System.Windows.Forms.RadioButton()
        Me.RadioFinger8 = New System.Windows.Forms.RadioButton()
        Me.RadioFinger7 = New System.Windows.Forms.RadioButton()
        Me.RadioFinger6 = New System.Windows.Forms.RadioButton()
        Me.RadioFinger5 = New System.Windows.Forms.RadioButton()
        Me.RadioFinger4 = New System.Windows.Forms.RadioButton()
        Me.RadioFinger3 = New System.Windows.Forms.RadioButton()
        Me.RadioFinger2 = New System.Windows.Forms.RadioButton()
        Me.RadioFinger1 = New System.Windows.Forms.RadioButton()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.UsuarioLabel = New System.Windows.Forms.Label()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.OK_Button, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Cancel_Button, 1, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(113, 230)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(160, 29)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.OK_Button.Image = My.Resources.Resources.accept
        Me.OK_Button.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.OK_Button.Location = New System.Drawing.Point(4, 3)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(71, 23)
        Me.OK_Button.TabIndex = 0
        Me.OK_Button.Text = "Aceptar"
        Me.OK_Button.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Image = My.Resources.Resources.cross
        Me.Cancel_Button.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Cancel_Button.Location = New System.Drawing.Point(84, 3)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(71, 23)
        Me.Cancel_Button.TabIndex = 1
        Me.Cancel_Button.Text = "Cancelar"
        Me.Cancel_Button.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'RadioFinger10
        '
        Me.RadioFinger10.BackColor = System.Drawing.SystemColors.Control
        Me.RadioFinger10.Cursor = System.Windows.Forms.Cursors.Default
        Me.RadioFinger10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.RadioFinger10.Location = New System.Drawing.Point(14, 178)
        Me.RadioFinger10.Name = "RadioFinger10"
        Me.RadioFinger10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.RadioFinger10.Size = New System.Drawing.Size(118, 20)
        Me.RadioFinger10.TabIndex = 21
        Me.RadioFinger10.TabStop = True
        Me.RadioFinger10.Text = "Meñique Izquierdo"
        Me.RadioFinger10.UseVisualStyleBackColor = False
        '
        'RadioFinger9
        '
        Me.RadioFinger9.BackColor = System.Drawing.SystemColors.Control
        Me.RadioFinger9.Cursor = System.Windows.Forms.Cursors.Default
        Me.RadioFinger9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.RadioFinger9.Location = New System.Drawing.Point(14, 153)
        Me.RadioFinger9.Name = "RadioFinger9"
        Me.RadioFinger9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.RadioFinger9.Size = New System.Drawing.Size(118, 20)
        Me.RadioFinger9.TabIndex = 20
        Me.RadioFinger9.TabStop = True
        Me.RadioFinger9.Text = "Anular Izquierdo"
        Me.RadioFinger9.UseVisualStyleBackColor = False
        '
        'RadioFinger8
        '
        Me.RadioFinger8.BackColor = System.Drawing.SystemColors.Control
        Me.RadioFinger8.Cursor = System.Windows.Forms.Cursors.Default
        Me.RadioFinger8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.RadioFinger8.Location = New System.Drawing.Point(14, 127)
        Me.RadioFinger8.Name = "RadioFinger8"
        Me.RadioFinger8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.RadioFinger8.Size = New System.Drawing.Size(118, 20)
        Me.RadioFinger8.TabIndex = 19
        Me.RadioFinger8.TabStop = True
        Me.RadioFinger8.Text = "Medio Izquierdo"
        Me.RadioFinger8.UseVisualStyleBackColor = False
        '
        'RadioFinger7
        '
        Me.RadioFinger7.BackColor = System.Drawing.SystemColors.Control
        Me.RadioFinger7.Cursor = System.Windows.Forms.Cursors.Default
        Me.RadioFinger7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.RadioFinger7.Location = New System.Drawing.Point(14, 102)
        Me.RadioFinger7.Name = "RadioFinger7"
        Me.RadioFinger7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.RadioFinger7.Size = New System.Drawing.Size(118, 20)
        Me.RadioFinger7.TabIndex = 18
        Me.RadioFinger7.TabStop = True
        Me.RadioFinger7.Text = "Indice Izquierdo"
        Me.RadioFinger7.UseVisualStyleBackColor = False
        '
        'RadioFinger6
        '
        Me.RadioFinger6.BackColor = System.Drawing.SystemColors.Control
        Me.RadioFinger6.Cursor = System.Windows.Forms.Cursors.Default
        Me.RadioFinger6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.RadioFinger6.Location = New System.Drawing.Point(14, 77)
        Me.RadioFinger6.Name = "RadioFinger6"
        Me.RadioFinger6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.RadioFinger6.Size = New System.Drawing.Size(118, 19)
        Me.RadioFinger6.TabIndex = 17
        Me.RadioFinger6.TabStop = True
        Me.RadioFinger6.Text = "Pulgar Izquierdo"
        Me.RadioFinger6.UseVisualStyleBackColor = False
        '
        'RadioFinger5
        '
        Me.RadioFinger5.BackColor = System.Drawing.SystemColors.Control
        Me.RadioFinger5.Cursor = System.Windows.Forms.Cursors.Default
        Me.RadioFinger5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.RadioFinger5.Location = New System.Drawing.Point(157, 179)
        Me.RadioFinger5.Name = "RadioFinger5"
        Me.RadioFinger5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.RadioFinger5.Size = New System.Drawing.Size(113, 19)
        Me.RadioFinger5.TabIndex = 26
        Me.RadioFinger5.TabStop = True
        Me.RadioFinger5.Text = "Meñique Derecho"
        Me.RadioFinger5.UseVisualStyleBackColor = False
        '
        'RadioFinger4
        '
        Me.RadioFinger4.BackColor = System.Drawing.SystemColors.Control
        Me.RadioFinger4.Cursor = System.Windows.Forms.Cursors.Default
        Me.RadioFinger4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.RadioFinger4.Location = New System.Drawing.Point(157, 153)
        Me.RadioFinger4.Name = "RadioFinger4"
        Me.RadioFinger4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.RadioFinger4.Size = New System.Drawing.Size(105, 20)
        Me.RadioFinger4.TabIndex = 25
        Me.RadioFinger4.TabStop = True
        Me.RadioFinger4.Text = "Anular Derecho"
        Me.RadioFinger4.UseVisualStyleBackColor = False
        '
        'RadioFinger3
        '
        Me.RadioFinger3.BackColor = System.Drawing.SystemColors.Control
        Me.RadioFinger3.Cursor = System.Windows.Forms.Cursors.Default
        Me.RadioFinger3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.RadioFinger3.Location = New System.Drawing.Point(157, 128)
        Me.RadioFinger3.Name = "RadioFinger3"
        Me.RadioFinger3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.RadioFinger3.Size = New System.Drawing.Size(105, 19)
        Me.RadioFinger3.TabIndex = 24
        Me.RadioFinger3.TabStop = True
        Me.RadioFinger3.Text = "Medio Derecho"
        Me.RadioFinger3.UseVisualStyleBackColor = False
        '
        'RadioFinger2
        '
        Me.RadioFinger2.BackColor = System.Drawing.SystemColors.Control
        Me.RadioFinger2.Cursor = System.Windows.Forms.Cursors.Default
        Me.RadioFinger2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.RadioFinger2.Location = New System.Drawing.Point(157, 102)
        Me.RadioFinger2.Name = "RadioFinger2"
        Me.RadioFinger2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.RadioFinger2.Size = New System.Drawing.Size(113, 20)
        Me.RadioFinger2.TabIndex = 23
        Me.RadioFinger2.TabStop = True
        Me.RadioFinger2.Text = "Indice Derecho"
        Me.RadioFinger2.UseVisualStyleBackColor = False
        '
        'RadioFinger1
        '
        Me.RadioFinger1.BackColor = System.Drawing.SystemColors.Control
        Me.RadioFinger1.Cursor = System.Windows.Forms.Cursors.Default
        Me.RadioFinger1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.RadioFinger1.Location = New System.Drawing.Point(157, 77)
        Me.RadioFinger1.Name = "RadioFinger1"
        Me.RadioFinger1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.RadioFinger1.Size = New System.Drawing.Size(113, 24)
        Me.RadioFinger1.TabIndex = 22
        Me.RadioFinger1.TabStop = True
        Me.RadioFinger1.Text = "Pulgar Derecho"
        Me.RadioFinger1.UseVisualStyleBackColor = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.UsuarioLabel)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(250, 47)
        Me.GroupBox1.TabIndex = 27
        Me.GroupBox1.TabStop = False
        '
        'UsuarioLabel
        '
        Me.UsuarioLabel.AutoSize = True
        Me.UsuarioLabel.Location = New System.Drawing.Point(7, 20)
        Me.UsuarioLabel.Name = "UsuarioLabel"
        Me.UsuarioLabel.Size = New System.Drawing.Size(0, 13)
        Me.UsuarioLabel.TabIndex = 0
        '
        'DatosPersonales
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(285, 271)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.RadioFinger10)
        Me.Controls.Add(Me.RadioFinger9)
        Me.Controls.Add(Me.RadioFinger8)
        Me.Controls.Add(Me.RadioFinger7)
        Me.Controls.Add(Me.RadioFinger6)
        Me.Controls.Add(Me.RadioFinger5)
        Me.Controls.Add(Me.RadioFinger4)
        Me.Controls.Add(Me.RadioFinger3)
        Me.Controls.Add(Me.RadioFinger2)
        Me.Controls.Add(Me.RadioFinger1)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "DatosPersonales"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "DatosPersonales"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents TableLayoutPanel1 As TableLayoutPanel
    Friend WithEvents OK_Button As Button
    Friend WithEvents Cancel_Button As Button
    Public WithEvents RadioFinger10 As System.Windows.Forms.RadioButton
    Public WithEvents RadioFinger9 As System.Windows.Forms.RadioButton
    Public WithEvents RadioFinger8 As System.Windows.Forms.RadioButton
    Public WithEvents RadioFinger7 As System.Windows.Forms.RadioButton
    Public WithEvents RadioFinger6 As System.Windows.Forms.RadioButton
    Public WithEvents RadioFinger5 As System.Windows.Forms.RadioButton
    Public WithEvents RadioFinger4 As System.Windows.Forms.RadioButton
    Public WithEvents RadioFinger3 As System.Windows.Forms.RadioButton
    Public WithEvents RadioFinger2 As System.Windows.Forms.RadioButton
    Public WithEvents RadioFinger1 As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents UsuarioLabel As Label
End Class
