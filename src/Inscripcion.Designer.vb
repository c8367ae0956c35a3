<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class Inscripcion
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ' NOTE: The following procedure is required by the Windows Form Designer
    ' It can be modified using the Windows Form Designer.  
    ' Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.Picture1 = New System.Windows.Forms.PictureBox()
        Me.Slider3 = New System.Windows.Forms.HScrollBar()
        Me.Slider2 = New System.Windows.Forms.HScrollBar()
        Me.Slider1 = New System.Windows.Forms.HScrollBar()
        Me.Frame1 = New System.Windows.Forms.GroupBox()
        Me.lblStatus = New System.Windows.Forms.Label()
        Me.imgPress = New System.Windows.Forms.PictureBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.DatosLabel = New System.Windows.Forms.Label()
        Me.CancelarButton = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Frame1.SuspendLayout()
        CType(Me.imgPress, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Picture1
        '
        Me.Picture1.BackColor = System.Drawing.SystemColors.Control
        Me.Picture1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Picture1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Picture1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Picture1.Image = My.Resources.Resources.offline_user
        Me.Picture1.Location = New System.Drawing.Point(21, 166)
        Me.Picture1.Name = "Picture1"
        Me.Picture1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Picture1.Size = New System.Drawing.Size(128, 139)
        Me.Picture1.TabIndex = 29
        Me.Picture1.TabStop = False
        Me.ToolTip1.SetToolTip(Me.Picture1, "Click para capturar Huella.")
        '
        'Slider3
        '
        Me.Slider3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Slider3.LargeChange = 100
        Me.Slider3.Location = New System.Drawing.Point(190, 274)
        Me.Slider3.Maximum = 5099
        Me.Slider3.Name = "Slider3"
        Me.Slider3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Slider3.Size = New System.Drawing.Size(169, 19)
        Me.Slider3.TabIndex = 28
        Me.Slider3.TabStop = True
        Me.Slider3.Value = 1000
        '
        'Slider2
        '
        Me.Slider2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Slider2.LargeChange = 2
        Me.Slider2.Location = New System.Drawing.Point(190, 231)
        Me.Slider2.Maximum = 32
        Me.Slider2.Name = "Slider2"
        Me.Slider2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Slider2.Size = New System.Drawing.Size(169, 18)
        Me.Slider2.TabIndex = 27
        Me.Slider2.TabStop = True
        '
        'Slider1
        '
        Me.Slider1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Slider1.LargeChange = 5
        Me.Slider1.Location = New System.Drawing.Point(190, 189)
        Me.Slider1.Maximum = 259
        Me.Slider1.Name = "Slider1"
        Me.Slider1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Slider1.Size = New System.Drawing.Size(169, 18)
        Me.Slider1.TabIndex = 26
        Me.Slider1.TabStop = True
        Me.Slider1.Value = 32
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.lblStatus)
        Me.Frame1.Controls.Add(Me.imgPress)
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(3, 105)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(457, 55)
        Me.Frame1.TabIndex = 24
        Me.Frame1.TabStop = False
        '
        'lblStatus
        '
        Me.lblStatus.BackColor = System.Drawing.SystemColors.Control
        Me.lblStatus.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblStatus.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblStatus.Location = New System.Drawing.Point(15, 16)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblStatus.Size = New System.Drawing.Size(388, 29)
        Me.lblStatus.TabIndex = 5
        '
        'imgPress
        '
        Me.imgPress.Cursor = System.Windows.Forms.Cursors.Default
        Me.imgPress.Location = New System.Drawing.Point(416, 16)
        Me.imgPress.Name = "imgPress"
        Me.imgPress.Size = New System.Drawing.Size(26, 28)
        Me.imgPress.TabIndex = 6
        Me.imgPress.TabStop = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(372, 252)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(0, 13)
        Me.Label5.TabIndex = 32
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(372, 208)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(0, 13)
        Me.Label4.TabIndex = 31
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(187, 293)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(0, 13)
        Me.Label2.TabIndex = 30
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.DatosLabel)
        Me.Panel1.Controls.Add(Me.Frame1)
        Me.Panel1.Controls.Add(Me.Picture1)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.Slider3)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.Slider2)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.Slider1)
        Me.Panel1.Location = New System.Drawing.Point(12, 12)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(463, 339)
        Me.Panel1.TabIndex = 33
        '
        'DatosLabel
        '
        Me.DatosLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DatosLabel.Location = New System.Drawing.Point(3, 9)
        Me.DatosLabel.Name = "DatosLabel"
        Me.DatosLabel.Size = New System.Drawing.Size(457, 81)
        Me.DatosLabel.TabIndex = 33
        '
        'CancelarButton
        '
        Me.CancelarButton.Location = New System.Drawing.Point(400, 357)
        Me.CancelarButton.Name = "CancelarButton"
        Me.CancelarButton.Size = New System.Drawing.Size(75, 24)
        Me.CancelarButton.TabIndex = 35
        Me.CancelarButton.Text = "&Salir"
        Me.CancelarButton.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(367, 194)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(29, 13)
        Me.Label1.TabIndex = 34
        Me.Label1.Text = "Brillo"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(367, 236)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(52, 13)
        Me.Label3.TabIndex = 35
        Me.Label3.Text = "Contraste"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(367, 280)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(43, 13)
        Me.Label6.TabIndex = 36
        Me.Label6.Text = "Gamma"
        '
        'Inscripcion
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(491, 393)
        Me.Controls.Add(Me.CancelarButton)
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Inscripcion"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Registrar Persona"
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Frame1.ResumeLayout(False)
        CType(Me.imgPress, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents Picture1 As PictureBox
    Public WithEvents Slider3 As HScrollBar
    Public WithEvents Slider2 As HScrollBar
    Public WithEvents Slider1 As HScrollBar
    Public WithEvents Frame1 As GroupBox
    Public WithEvents lblStatus As Label
    Public WithEvents imgPress As PictureBox
    Public WithEvents Label5 As Label
    Public WithEvents Label4 As Label
    Public WithEvents Label2 As Label
    Friend WithEvents Panel1 As Panel
    Friend WithEvents CancelarButton As Button
    Friend WithEvents DatosLabel As Label
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents Label6 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents Label1 As Label
End Class
