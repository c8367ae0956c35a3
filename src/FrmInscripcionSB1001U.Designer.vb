<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmInscripcionSB1001U
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer
    Public ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents cmbSensorType As System.Windows.Forms.ComboBox
    Public WithEvents Timer1 As System.Windows.Forms.Timer
    Public WithEvents Picture1 As System.Windows.Forms.PictureBox
    Public commOpenDlg As System.Windows.Forms.OpenFileDialog
    Public commSaveDlg As System.Windows.Forms.SaveFileDialog
    Public WithEvents cmdClose As System.Windows.Forms.Button
    Public WithEvents cmdOpen As System.Windows.Forms.Button
    Public WithEvents cmdStop As System.Windows.Forms.Button
    Public WithEvents cmdDeleteAll As System.Windows.Forms.Button
    Public WithEvents cmdDelete As System.Windows.Forms.Button
    Public WithEvents cmdEnroll As System.Windows.Forms.Button
    Public WithEvents Frame1 As System.Windows.Forms.GroupBox
    Public WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents lblPromptToStop As System.Windows.Forms.Label
    Public WithEvents lblMsg As System.Windows.Forms.Label
    'OBSERVACIÓN: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmInscripcionSB1001U))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cmbSensorType = New System.Windows.Forms.ComboBox()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Picture1 = New System.Windows.Forms.PictureBox()
        Me.commOpenDlg = New System.Windows.Forms.OpenFileDialog()
        Me.commSaveDlg = New System.Windows.Forms.SaveFileDialog()
        Me.cmdClose = New System.Windows.Forms.Button()
        Me.cmdOpen = New System.Windows.Forms.Button()
        Me.cmdStop = New System.Windows.Forms.Button()
        Me.cmdDeleteAll = New System.Windows.Forms.Button()
        Me.cmdDelete = New System.Windows.Forms.Button()
        Me.cmdEnroll = New System.Windows.Forms.Button()
        Me.Frame1 = New System.Windows.Forms.GroupBox()
        Me.txtFingerNum = New System.Windows.Forms.NumericUpDown()
        Me.lblPersonal = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.lblPromptToStop = New System.Windows.Forms.Label()
        Me.lblMsg = New System.Windows.Forms.Label()
        Me.SFEStandard1 = New AxSFEStandardLib.AxSFEStandard()
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Frame1.SuspendLayout()
        CType(Me.txtFingerNum, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SFEStandard1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmbSensorType
        '
        Me.cmbSensorType.BackColor = System.Drawing.SystemColors.Window
        Me.cmbSensorType.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbSensorType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSensorType.Enabled = False
        Me.cmbSensorType.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbSensorType.Items.AddRange(New Object() {"OV7648-OPT16", "OV7648-OPT20", "PAS6311", "HV7131R", "CCP930(EB6048)", "CEN931(GC0307)", "OPT20-EB6048"})
        Me.cmbSensorType.Location = New System.Drawing.Point(120, 12)
        Me.cmbSensorType.Name = "cmbSensorType"
        Me.cmbSensorType.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbSensorType.Size = New System.Drawing.Size(145, 24)
        Me.cmbSensorType.TabIndex = 23
        Me.cmbSensorType.Visible = False
        '
        'Timer1
        '
        Me.Timer1.Interval = 500
        '
        'Picture1
        '
        Me.Picture1.BackColor = System.Drawing.SystemColors.Control
        Me.Picture1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Picture1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Picture1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Picture1.Location = New System.Drawing.Point(12, 90)
        Me.Picture1.Name = "Picture1"
        Me.Picture1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Picture1.Size = New System.Drawing.Size(256, 256)
        Me.Picture1.TabIndex = 5
        Me.Picture1.TabStop = False
        '
        'cmdClose
        '
        Me.cmdClose.BackColor = System.Drawing.SystemColors.Control
        Me.cmdClose.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdClose.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdClose.Location = New System.Drawing.Point(145, 42)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdClose.Size = New System.Drawing.Size(123, 33)
        Me.cmdClose.TabIndex = 4
        Me.cmdClose.Text = "Guardar"
        Me.cmdClose.UseVisualStyleBackColor = False
        '
        'cmdOpen
        '
        Me.cmdOpen.BackColor = System.Drawing.SystemColors.Control
        Me.cmdOpen.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdOpen.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdOpen.Location = New System.Drawing.Point(12, 42)
        Me.cmdOpen.Name = "cmdOpen"
        Me.cmdOpen.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdOpen.Size = New System.Drawing.Size(127, 33)
        Me.cmdOpen.TabIndex = 3
        Me.cmdOpen.Text = "Iniciar"
        Me.cmdOpen.UseVisualStyleBackColor = False
        '
        'cmdStop
        '
        Me.cmdStop.BackColor = System.Drawing.SystemColors.Control
        Me.cmdStop.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdStop.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdStop.Location = New System.Drawing.Point(345, 315)
        Me.cmdStop.Name = "cmdStop"
        Me.cmdStop.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdStop.Size = New System.Drawing.Size(153, 33)
        Me.cmdStop.TabIndex = 17
        Me.cmdStop.Text = "Parar"
        Me.cmdStop.UseVisualStyleBackColor = False
        '
        'cmdDeleteAll
        '
        Me.cmdDeleteAll.BackColor = System.Drawing.SystemColors.Control
        Me.cmdDeleteAll.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdDeleteAll.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDeleteAll.Location = New System.Drawing.Point(345, 276)
        Me.cmdDeleteAll.Name = "cmdDeleteAll"
        Me.cmdDeleteAll.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdDeleteAll.Size = New System.Drawing.Size(153, 33)
        Me.cmdDeleteAll.TabIndex = 16
        Me.cmdDeleteAll.Text = "Borrar Todo"
        Me.cmdDeleteAll.UseVisualStyleBackColor = False
        '
        'cmdDelete
        '
        Me.cmdDelete.BackColor = System.Drawing.SystemColors.Control
        Me.cmdDelete.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdDelete.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDelete.Location = New System.Drawing.Point(345, 237)
        Me.cmdDelete.Name = "cmdDelete"
        Me.cmdDelete.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdDelete.Size = New System.Drawing.Size(153, 33)
        Me.cmdDelete.TabIndex = 15
        Me.cmdDelete.Text = "Borrar"
        Me.cmdDelete.UseVisualStyleBackColor = False
        '
        'cmdEnroll
        '
        Me.cmdEnroll.BackColor = System.Drawing.SystemColors.Control
        Me.cmdEnroll.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdEnroll.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdEnroll.Location = New System.Drawing.Point(345, 198)
        Me.cmdEnroll.Name = "cmdEnroll"
        Me.cmdEnroll.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdEnroll.Size = New System.Drawing.Size(153, 33)
        Me.cmdEnroll.TabIndex = 13
        Me.cmdEnroll.Text = "Tomar Huella"
        Me.cmdEnroll.UseVisualStyleBackColor = False
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.txtFingerNum)
        Me.Frame1.Controls.Add(Me.lblPersonal)
        Me.Frame1.Controls.Add(Me.Label4)
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(297, 38)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(249, 137)
        Me.Frame1.TabIndex = 7
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "Informacion"
        '
        'txtFingerNum
        '
        Me.txtFingerNum.Location = New System.Drawing.Point(138, 94)
        Me.txtFingerNum.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.txtFingerNum.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.txtFingerNum.Name = "txtFingerNum"
        Me.txtFingerNum.Size = New System.Drawing.Size(108, 22)
        Me.txtFingerNum.TabIndex = 14
        Me.txtFingerNum.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'lblPersonal
        '
        Me.lblPersonal.Location = New System.Drawing.Point(3, 21)
        Me.lblPersonal.Name = "lblPersonal"
        Me.lblPersonal.Size = New System.Drawing.Size(243, 55)
        Me.lblPersonal.TabIndex = 13
        Me.lblPersonal.Text = "Label1"
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(6, 96)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(126, 17)
        Me.Label4.TabIndex = 11
        Me.Label4.Text = "Dedo Numero:"
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.Enabled = False
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(6, 15)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(105, 17)
        Me.Label5.TabIndex = 24
        Me.Label5.Text = "Sensor"
        Me.Label5.Visible = False
        '
        'lblPromptToStop
        '
        Me.lblPromptToStop.BackColor = System.Drawing.SystemColors.Control
        Me.lblPromptToStop.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPromptToStop.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPromptToStop.ForeColor = System.Drawing.Color.Blue
        Me.lblPromptToStop.Location = New System.Drawing.Point(2, 369)
        Me.lblPromptToStop.Name = "lblPromptToStop"
        Me.lblPromptToStop.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPromptToStop.Size = New System.Drawing.Size(544, 17)
        Me.lblPromptToStop.TabIndex = 19
        Me.lblPromptToStop.Text = "Para detener la operación, haga clic en el botón ""Parar"" ..."
        Me.lblPromptToStop.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblPromptToStop.Visible = False
        '
        'lblMsg
        '
        Me.lblMsg.BackColor = System.Drawing.SystemColors.Control
        Me.lblMsg.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblMsg.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblMsg.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblMsg.Location = New System.Drawing.Point(2, 395)
        Me.lblMsg.Name = "lblMsg"
        Me.lblMsg.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblMsg.Size = New System.Drawing.Size(544, 49)
        Me.lblMsg.TabIndex = 6
        '
        'SFEStandard1
        '
        Me.SFEStandard1.Enabled = True
        Me.SFEStandard1.Location = New System.Drawing.Point(297, 9)
        Me.SFEStandard1.Name = "SFEStandard1"
        Me.SFEStandard1.OcxState = CType(resources.GetObject("SFEStandard1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.SFEStandard1.Size = New System.Drawing.Size(195, 23)
        Me.SFEStandard1.TabIndex = 25
        Me.SFEStandard1.Visible = False
        '
        'FrmInscripcionSB1001U
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(559, 462)
        Me.Controls.Add(Me.SFEStandard1)
        Me.Controls.Add(Me.cmbSensorType)
        Me.Controls.Add(Me.Picture1)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.cmdOpen)
        Me.Controls.Add(Me.cmdStop)
        Me.Controls.Add(Me.cmdDeleteAll)
        Me.Controls.Add(Me.cmdDelete)
        Me.Controls.Add(Me.cmdEnroll)
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.lblPromptToStop)
        Me.Controls.Add(Me.lblMsg)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Location = New System.Drawing.Point(10, 29)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmInscripcionSB1001U"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Registrar Persona"
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Frame1.ResumeLayout(False)
        CType(Me.txtFingerNum, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SFEStandard1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents SFEStandard1 As AxSFEStandardLib.AxSFEStandard
    Friend WithEvents lblPersonal As Label
    Friend WithEvents txtFingerNum As NumericUpDown
    Public WithEvents Label4 As Label
End Class
