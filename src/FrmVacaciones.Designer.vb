<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmVacaciones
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
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.MonthCalendar1 = New System.Windows.Forms.MonthCalendar()
        Me.VacacionesDataGridView = New System.Windows.Forms.DataGridView()
        Me.PersonalGroupBox = New System.Windows.Forms.GroupBox()
        Me.personalListBox = New System.Windows.Forms.ListBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.AgregarToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.QuitarToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.ActualizarToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.SectorComboBox = New System.Windows.Forms.ComboBox()
        Me.GuardarToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.CancelarToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.id_vacacionDataGridView = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.fecha_inicioDataGridView = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.fecha_finDataGridView = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GroupBox2.SuspendLayout()
        CType(Me.VacacionesDataGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PersonalGroupBox.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Panel1)
        Me.GroupBox2.Controls.Add(Me.MonthCalendar1)
        Me.GroupBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(268, 12)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(474, 344)
        Me.GroupBox2.TabIndex = 10
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Vacaciones"
        '
        'MonthCalendar1
        '
        Me.MonthCalendar1.CalendarDimensions = New System.Drawing.Size(2, 1)
        Me.MonthCalendar1.Location = New System.Drawing.Point(6, 17)
        Me.MonthCalendar1.MaxSelectionCount = 100
        Me.MonthCalendar1.Name = "MonthCalendar1"
        Me.MonthCalendar1.TabIndex = 6
        '
        'VacacionesDataGridView
        '
        Me.VacacionesDataGridView.AllowUserToAddRows = False
        Me.VacacionesDataGridView.AllowUserToDeleteRows = False
        Me.VacacionesDataGridView.AllowUserToResizeColumns = False
        Me.VacacionesDataGridView.AllowUserToResizeRows = False
        Me.VacacionesDataGridView.BackgroundColor = System.Drawing.SystemColors.Window
        Me.VacacionesDataGridView.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.VacacionesDataGridView.ColumnHeadersVisible = False
        Me.VacacionesDataGridView.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.id_vacacionDataGridView, Me.fecha_inicioDataGridView, Me.fecha_finDataGridView})
        Me.VacacionesDataGridView.Location = New System.Drawing.Point(3, 28)
        Me.VacacionesDataGridView.Name = "VacacionesDataGridView"
        Me.VacacionesDataGridView.ReadOnly = True
        Me.VacacionesDataGridView.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        Me.VacacionesDataGridView.RowHeadersVisible = False
        Me.VacacionesDataGridView.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.VacacionesDataGridView.Size = New System.Drawing.Size(453, 124)
        Me.VacacionesDataGridView.TabIndex = 4
        '
        'PersonalGroupBox
        '
        Me.PersonalGroupBox.Controls.Add(Me.SectorComboBox)
        Me.PersonalGroupBox.Controls.Add(Me.personalListBox)
        Me.PersonalGroupBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PersonalGroupBox.Location = New System.Drawing.Point(12, 12)
        Me.PersonalGroupBox.Name = "PersonalGroupBox"
        Me.PersonalGroupBox.Size = New System.Drawing.Size(250, 344)
        Me.PersonalGroupBox.TabIndex = 9
        Me.PersonalGroupBox.TabStop = False
        Me.PersonalGroupBox.Text = "Personal"
        '
        'personalListBox
        '
        Me.personalListBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.personalListBox.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.personalListBox.FormattingEnabled = True
        Me.personalListBox.ItemHeight = 15
        Me.personalListBox.Location = New System.Drawing.Point(6, 64)
        Me.personalListBox.Name = "personalListBox"
        Me.personalListBox.Size = New System.Drawing.Size(238, 274)
        Me.personalListBox.TabIndex = 3
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.ToolStrip1)
        Me.Panel1.Controls.Add(Me.VacacionesDataGridView)
        Me.Panel1.Location = New System.Drawing.Point(6, 183)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(459, 155)
        Me.Panel1.TabIndex = 7
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AgregarToolStripButton, Me.QuitarToolStripButton, Me.ActualizarToolStripButton, Me.GuardarToolStripButton, Me.CancelarToolStripButton})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(459, 25)
        Me.ToolStrip1.TabIndex = 5
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'AgregarToolStripButton
        '
        Me.AgregarToolStripButton.Image = Global.DraveRen.My.Resources.Resources.add
        Me.AgregarToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.AgregarToolStripButton.Name = "AgregarToolStripButton"
        Me.AgregarToolStripButton.Size = New System.Drawing.Size(69, 22)
        Me.AgregarToolStripButton.Text = "&Agregar"
        '
        'QuitarToolStripButton
        '
        Me.QuitarToolStripButton.Image = Global.DraveRen.My.Resources.Resources.delete
        Me.QuitarToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.QuitarToolStripButton.Name = "QuitarToolStripButton"
        Me.QuitarToolStripButton.Size = New System.Drawing.Size(60, 22)
        Me.QuitarToolStripButton.Text = "&Quitar"
        '
        'ActualizarToolStripButton
        '
        Me.ActualizarToolStripButton.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ActualizarToolStripButton.Image = Global.DraveRen.My.Resources.Resources.table_edit
        Me.ActualizarToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ActualizarToolStripButton.Name = "ActualizarToolStripButton"
        Me.ActualizarToolStripButton.Size = New System.Drawing.Size(108, 22)
        Me.ActualizarToolStripButton.Text = "A&ctualizar AÑO"
        '
        'SectorComboBox
        '
        Me.SectorComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.SectorComboBox.FormattingEnabled = True
        Me.SectorComboBox.Location = New System.Drawing.Point(6, 29)
        Me.SectorComboBox.Name = "SectorComboBox"
        Me.SectorComboBox.Size = New System.Drawing.Size(238, 21)
        Me.SectorComboBox.TabIndex = 4
        '
        'GuardarToolStripButton
        '
        Me.GuardarToolStripButton.Image = Global.DraveRen.My.Resources.Resources.disk
        Me.GuardarToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.GuardarToolStripButton.Name = "GuardarToolStripButton"
        Me.GuardarToolStripButton.Size = New System.Drawing.Size(69, 22)
        Me.GuardarToolStripButton.Text = "&Guardar"
        '
        'CancelarToolStripButton
        '
        Me.CancelarToolStripButton.Image = Global.DraveRen.My.Resources.Resources.cross
        Me.CancelarToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.CancelarToolStripButton.Name = "CancelarToolStripButton"
        Me.CancelarToolStripButton.Size = New System.Drawing.Size(73, 22)
        Me.CancelarToolStripButton.Text = "&Cancelar"
        '
        'id_vacacionDataGridView
        '
        Me.id_vacacionDataGridView.DataPropertyName = "id_vacacion"
        Me.id_vacacionDataGridView.HeaderText = "id_vacacion"
        Me.id_vacacionDataGridView.Name = "id_vacacionDataGridView"
        Me.id_vacacionDataGridView.ReadOnly = True
        Me.id_vacacionDataGridView.Visible = False
        '
        'fecha_inicioDataGridView
        '
        Me.fecha_inicioDataGridView.DataPropertyName = "fecha_inicio"
        Me.fecha_inicioDataGridView.HeaderText = "Fecha Inicio"
        Me.fecha_inicioDataGridView.Name = "fecha_inicioDataGridView"
        Me.fecha_inicioDataGridView.ReadOnly = True
        Me.fecha_inicioDataGridView.Width = 200
        '
        'fecha_finDataGridView
        '
        Me.fecha_finDataGridView.DataPropertyName = "fecha_fin"
        Me.fecha_finDataGridView.HeaderText = "Fecha Fin"
        Me.fecha_finDataGridView.Name = "fecha_finDataGridView"
        Me.fecha_finDataGridView.ReadOnly = True
        Me.fecha_finDataGridView.Width = 200
        '
        'FrmVacaciones
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(745, 368)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.PersonalGroupBox)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmVacaciones"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Gestionar Vaciones"
        Me.GroupBox2.ResumeLayout(False)
        CType(Me.VacacionesDataGridView, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PersonalGroupBox.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents GroupBox2 As GroupBox
    Friend WithEvents VacacionesDataGridView As DataGridView
    Friend WithEvents PersonalGroupBox As GroupBox
    Friend WithEvents personalListBox As ListBox
    Friend WithEvents MonthCalendar1 As MonthCalendar
    Friend WithEvents Panel1 As Panel
    Friend WithEvents ToolStrip1 As ToolStrip
    Friend WithEvents AgregarToolStripButton As ToolStripButton
    Friend WithEvents QuitarToolStripButton As ToolStripButton
    Friend WithEvents ActualizarToolStripButton As ToolStripButton
    Friend WithEvents SectorComboBox As ComboBox
    Friend WithEvents GuardarToolStripButton As ToolStripButton
    Friend WithEvents CancelarToolStripButton As ToolStripButton
    Friend WithEvents id_vacacionDataGridView As DataGridViewTextBoxColumn
    Friend WithEvents fecha_inicioDataGridView As DataGridViewTextBoxColumn
    Friend WithEvents fecha_finDataGridView As DataGridViewTextBoxColumn
End Class
