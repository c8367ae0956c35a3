<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MDIDraveRen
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MDIDraveRen))
        Me.StatusStrip = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.AsistenciaToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.PersonalToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSplitButton1 = New System.Windows.Forms.ToolStripSplitButton()
        Me.TipoDePersonalToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CategoriasDePersonalToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SectoresToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HorariosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CargarHorariosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CalendarioToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AsignarHorarioToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AsignarFeriadosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CargarFeriadosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AdministrarVacacionesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.GenerarArchivosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AdministrarAsistenciasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ProcesarAsistenciasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripDropDownButton1 = New System.Windows.Forms.ToolStripDropDownButton()
        Me.AsistenciaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AsistenciaXPersonalToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.StatusStrip.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'StatusStrip
        '
        Me.StatusStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel})
        Me.StatusStrip.Location = New System.Drawing.Point(0, 431)
        Me.StatusStrip.Name = "StatusStrip"
        Me.StatusStrip.Size = New System.Drawing.Size(632, 22)
        Me.StatusStrip.TabIndex = 7
        Me.StatusStrip.Text = "StatusStrip"
        '
        'ToolStripStatusLabel
        '
        Me.ToolStripStatusLabel.Name = "ToolStripStatusLabel"
        Me.ToolStripStatusLabel.Size = New System.Drawing.Size(42, 17)
        Me.ToolStripStatusLabel.Text = "Estado"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AsistenciaToolStripButton, Me.PersonalToolStripButton, Me.ToolStripSplitButton1, Me.ToolStripDropDownButton1, Me.ToolStripButton1})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(632, 70)
        Me.ToolStrip1.TabIndex = 9
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'AsistenciaToolStripButton
        '
        Me.AsistenciaToolStripButton.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.AsistenciaToolStripButton.Image = My.Resources.Resources.TIME_PROPERTIES
        Me.AsistenciaToolStripButton.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.AsistenciaToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.AsistenciaToolStripButton.Name = "AsistenciaToolStripButton"
        Me.AsistenciaToolStripButton.Size = New System.Drawing.Size(66, 67)
        Me.AsistenciaToolStripButton.Text = "Asistencia"
        Me.AsistenciaToolStripButton.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'PersonalToolStripButton
        '
        Me.PersonalToolStripButton.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.PersonalToolStripButton.Image = My.Resources.Resources.user_group
        Me.PersonalToolStripButton.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.PersonalToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.PersonalToolStripButton.Name = "PersonalToolStripButton"
        Me.PersonalToolStripButton.Size = New System.Drawing.Size(121, 67)
        Me.PersonalToolStripButton.Text = "Gestion de Personal"
        Me.PersonalToolStripButton.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSplitButton1
        '
        Me.ToolStripSplitButton1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TipoDePersonalToolStripMenuItem, Me.CategoriasDePersonalToolStripMenuItem, Me.SectoresToolStripMenuItem, Me.HorariosToolStripMenuItem, Me.FToolStripMenuItem, Me.ToolStripSeparator1, Me.GenerarArchivosToolStripMenuItem, Me.AdministrarAsistenciasToolStripMenuItem, Me.ProcesarAsistenciasToolStripMenuItem})
        Me.ToolStripSplitButton1.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ToolStripSplitButton1.Image = My.Resources.Resources.CONTROL_PANEL2123213
        Me.ToolStripSplitButton1.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripSplitButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripSplitButton1.Name = "ToolStripSplitButton1"
        Me.ToolStripSplitButton1.Size = New System.Drawing.Size(88, 67)
        Me.ToolStripSplitButton1.Text = "Administrar"
        Me.ToolStripSplitButton1.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'TipoDePersonalToolStripMenuItem
        '
        Me.TipoDePersonalToolStripMenuItem.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TipoDePersonalToolStripMenuItem.Name = "TipoDePersonalToolStripMenuItem"
        Me.TipoDePersonalToolStripMenuItem.Size = New System.Drawing.Size(228, 22)
        Me.TipoDePersonalToolStripMenuItem.Text = "Tipo de Personal"
        '
        'CategoriasDePersonalToolStripMenuItem
        '
        Me.CategoriasDePersonalToolStripMenuItem.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.CategoriasDePersonalToolStripMenuItem.Name = "CategoriasDePersonalToolStripMenuItem"
        Me.CategoriasDePersonalToolStripMenuItem.Size = New System.Drawing.Size(228, 22)
        Me.CategoriasDePersonalToolStripMenuItem.Text = "Categorias de Personal"
        '
        'SectoresToolStripMenuItem
        '
        Me.SectoresToolStripMenuItem.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.SectoresToolStripMenuItem.Name = "SectoresToolStripMenuItem"
        Me.SectoresToolStripMenuItem.Size = New System.Drawing.Size(228, 22)
        Me.SectoresToolStripMenuItem.Text = "Sectores"
        '
        'HorariosToolStripMenuItem
        '
        Me.HorariosToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CargarHorariosToolStripMenuItem, Me.CalendarioToolStripMenuItem, Me.AsignarHorarioToolStripMenuItem})
        Me.HorariosToolStripMenuItem.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.HorariosToolStripMenuItem.Name = "HorariosToolStripMenuItem"
        Me.HorariosToolStripMenuItem.Size = New System.Drawing.Size(228, 22)
        Me.HorariosToolStripMenuItem.Text = "Horarios"
        '
        'CargarHorariosToolStripMenuItem
        '
        Me.CargarHorariosToolStripMenuItem.Name = "CargarHorariosToolStripMenuItem"
        Me.CargarHorariosToolStripMenuItem.Size = New System.Drawing.Size(162, 22)
        Me.CargarHorariosToolStripMenuItem.Text = "Cargar Horarios"
        '
        'CalendarioToolStripMenuItem
        '
        Me.CalendarioToolStripMenuItem.Name = "CalendarioToolStripMenuItem"
        Me.CalendarioToolStripMenuItem.Size = New System.Drawing.Size(162, 22)
        Me.CalendarioToolStripMenuItem.Text = "Calendario"
        '
        'AsignarHorarioToolStripMenuItem
        '
        Me.AsignarHorarioToolStripMenuItem.Name = "AsignarHorarioToolStripMenuItem"
        Me.AsignarHorarioToolStripMenuItem.Size = New System.Drawing.Size(162, 22)
        Me.AsignarHorarioToolStripMenuItem.Text = "Asignar Horarios"
        '
        'FToolStripMenuItem
        '
        Me.FToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AsignarFeriadosToolStripMenuItem, Me.CargarFeriadosToolStripMenuItem, Me.AdministrarVacacionesToolStripMenuItem})
        Me.FToolStripMenuItem.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.FToolStripMenuItem.Name = "FToolStripMenuItem"
        Me.FToolStripMenuItem.Size = New System.Drawing.Size(228, 22)
        Me.FToolStripMenuItem.Text = "Dias NO laborables"
        '
        'AsignarFeriadosToolStripMenuItem
        '
        Me.AsignarFeriadosToolStripMenuItem.Name = "AsignarFeriadosToolStripMenuItem"
        Me.AsignarFeriadosToolStripMenuItem.Size = New System.Drawing.Size(186, 22)
        Me.AsignarFeriadosToolStripMenuItem.Text = "Asignar Feriados"
        '
        'CargarFeriadosToolStripMenuItem
        '
        Me.CargarFeriadosToolStripMenuItem.Name = "CargarFeriadosToolStripMenuItem"
        Me.CargarFeriadosToolStripMenuItem.Size = New System.Drawing.Size(186, 22)
        Me.CargarFeriadosToolStripMenuItem.Text = "Gestionar Feriados"
        '
        'AdministrarVacacionesToolStripMenuItem
        '
        Me.AdministrarVacacionesToolStripMenuItem.Name = "AdministrarVacacionesToolStripMenuItem"
        Me.AdministrarVacacionesToolStripMenuItem.Size = New System.Drawing.Size(186, 22)
        Me.AdministrarVacacionesToolStripMenuItem.Text = "Gestionar Vacaciones"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(225, 6)
        '
        'GenerarArchivosToolStripMenuItem
        '
        Me.GenerarArchivosToolStripMenuItem.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.GenerarArchivosToolStripMenuItem.Name = "GenerarArchivosToolStripMenuItem"
        Me.GenerarArchivosToolStripMenuItem.Size = New System.Drawing.Size(228, 22)
        Me.GenerarArchivosToolStripMenuItem.Text = "Actualizar Archivo de Huellas"
        '
        'AdministrarAsistenciasToolStripMenuItem
        '
        Me.AdministrarAsistenciasToolStripMenuItem.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.AdministrarAsistenciasToolStripMenuItem.Name = "AdministrarAsistenciasToolStripMenuItem"
        Me.AdministrarAsistenciasToolStripMenuItem.Size = New System.Drawing.Size(228, 22)
        Me.AdministrarAsistenciasToolStripMenuItem.Text = "Administrar Asistencias"
        '
        'ProcesarAsistenciasToolStripMenuItem
        '
        Me.ProcesarAsistenciasToolStripMenuItem.Name = "ProcesarAsistenciasToolStripMenuItem"
        Me.ProcesarAsistenciasToolStripMenuItem.Size = New System.Drawing.Size(228, 22)
        Me.ProcesarAsistenciasToolStripMenuItem.Text = "Procesar Asistencias"
        '
        'ToolStripDropDownButton1
        '
        Me.ToolStripDropDownButton1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AsistenciaToolStripMenuItem, Me.AsistenciaXPersonalToolStripMenuItem})
        Me.ToolStripDropDownButton1.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripDropDownButton1.Image = My.Resources.Resources.report
        Me.ToolStripDropDownButton1.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripDropDownButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripDropDownButton1.Name = "ToolStripDropDownButton1"
        Me.ToolStripDropDownButton1.Size = New System.Drawing.Size(71, 67)
        Me.ToolStripDropDownButton1.Text = "Reportes"
        Me.ToolStripDropDownButton1.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'AsistenciaToolStripMenuItem
        '
        Me.AsistenciaToolStripMenuItem.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AsistenciaToolStripMenuItem.Name = "AsistenciaToolStripMenuItem"
        Me.AsistenciaToolStripMenuItem.Size = New System.Drawing.Size(189, 22)
        Me.AsistenciaToolStripMenuItem.Text = "Asistencia"
        '
        'AsistenciaXPersonalToolStripMenuItem
        '
        Me.AsistenciaXPersonalToolStripMenuItem.Name = "AsistenciaXPersonalToolStripMenuItem"
        Me.AsistenciaXPersonalToolStripMenuItem.Size = New System.Drawing.Size(189, 22)
        Me.AsistenciaXPersonalToolStripMenuItem.Text = "Asistencia x Personal"
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton1.Image = CType(resources.GetObject("ToolStripButton1.Image"), System.Drawing.Image)
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(23, 67)
        Me.ToolStripButton1.Text = "ToolStripButton1"
        '
        'MDIDraveRen
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = My.Resources.Resources.Fondo_Draveren
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(632, 453)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.StatusStrip)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.IsMdiContainer = True
        Me.Name = "MDIDraveRen"
        Me.Text = "DraveRen"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.StatusStrip.ResumeLayout(False)
        Me.StatusStrip.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents ToolStripStatusLabel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents StatusStrip As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents AsistenciaToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents PersonalToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSplitButton1 As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents TipoDePersonalToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CategoriasDePersonalToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SectoresToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HorariosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents GenerarArchivosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CargarHorariosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CalendarioToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AsignarHorarioToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CargarFeriadosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AsignarFeriadosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AdministrarVacacionesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AdministrarAsistenciasToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripDropDownButton1 As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents AsistenciaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ProcesarAsistenciasToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AsistenciaXPersonalToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton

End Class
