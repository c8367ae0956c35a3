<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DialogPersonal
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
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.PersonalDataGridView = New System.Windows.Forms.DataGridView()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.AltaPersonalToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ModificarPersonalToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.InscripcionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.NombreToolStripTextBox = New System.Windows.Forms.ToolStripTextBox()
        Me.ToolStripLabel2 = New System.Windows.Forms.ToolStripLabel()
        Me.DniToolStripTextBox = New System.Windows.Forms.ToolStripTextBox()
        Me.BuscarToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.id_personalDataGridView = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.nyaDataGridView = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dniDataGridView = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.emailDataGridView = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.sucursalDataGridView = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.legajoDataGridView = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dedoDataGridView = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.manoDataGridView = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.huellaDataGridView = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.qualityDataGridView = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.id_categoriaDataGridView = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.id_tipo_personalDataGridView = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.id_sectorDataGridView = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.PersonalDataGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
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
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(503, 423)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(164, 29)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.OK_Button.Image = My.Resources.Resources.accept
        Me.OK_Button.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.OK_Button.Location = New System.Drawing.Point(4, 3)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(74, 23)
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
        Me.Cancel_Button.Location = New System.Drawing.Point(86, 3)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(74, 23)
        Me.Cancel_Button.TabIndex = 1
        Me.Cancel_Button.Text = "Cancelar"
        Me.Cancel_Button.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'PersonalDataGridView
        '
        Me.PersonalDataGridView.AllowUserToAddRows = False
        Me.PersonalDataGridView.AllowUserToDeleteRows = False
        Me.PersonalDataGridView.AllowUserToOrderColumns = True
        Me.PersonalDataGridView.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PersonalDataGridView.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.id_personalDataGridView, Me.nyaDataGridView, Me.dniDataGridView, Me.emailDataGridView, Me.sucursalDataGridView, Me.legajoDataGridView, Me.dedoDataGridView, Me.manoDataGridView, Me.huellaDataGridView, Me.qualityDataGridView, Me.id_categoriaDataGridView, Me.id_tipo_personalDataGridView, Me.id_sectorDataGridView})
        Me.PersonalDataGridView.ContextMenuStrip = Me.ContextMenuStrip1
        Me.PersonalDataGridView.Location = New System.Drawing.Point(1, 35)
        Me.PersonalDataGridView.Name = "PersonalDataGridView"
        Me.PersonalDataGridView.ReadOnly = True
        Me.PersonalDataGridView.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.PersonalDataGridView.Size = New System.Drawing.Size(675, 382)
        Me.PersonalDataGridView.TabIndex = 0
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AltaPersonalToolStripMenuItem, Me.ModificarPersonalToolStripMenuItem, Me.ToolStripSeparator1, Me.InscripcionToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(174, 76)
        '
        'AltaPersonalToolStripMenuItem
        '
        Me.AltaPersonalToolStripMenuItem.Image = My.Resources.Resources.add
        Me.AltaPersonalToolStripMenuItem.Name = "AltaPersonalToolStripMenuItem"
        Me.AltaPersonalToolStripMenuItem.Size = New System.Drawing.Size(173, 22)
        Me.AltaPersonalToolStripMenuItem.Text = "Nuevo Personal"
        '
        'ModificarPersonalToolStripMenuItem
        '
        Me.ModificarPersonalToolStripMenuItem.Image = My.Resources.Resources.edit
        Me.ModificarPersonalToolStripMenuItem.Name = "ModificarPersonalToolStripMenuItem"
        Me.ModificarPersonalToolStripMenuItem.Size = New System.Drawing.Size(173, 22)
        Me.ModificarPersonalToolStripMenuItem.Text = "Modificar Personal"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(170, 6)
        '
        'InscripcionToolStripMenuItem
        '
        Me.InscripcionToolStripMenuItem.Image = My.Resources.Resources.huella_dactilar
        Me.InscripcionToolStripMenuItem.Name = "InscripcionToolStripMenuItem"
        Me.InscripcionToolStripMenuItem.Size = New System.Drawing.Size(173, 22)
        Me.InscripcionToolStripMenuItem.Text = "Inscripcion"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel1, Me.NombreToolStripTextBox, Me.ToolStripLabel2, Me.DniToolStripTextBox, Me.BuscarToolStripButton})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(679, 25)
        Me.ToolStrip1.TabIndex = 1
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(107, 22)
        Me.ToolStripLabel1.Text = "Nombre y Apellido"
        '
        'NombreToolStripTextBox
        '
        Me.NombreToolStripTextBox.Name = "NombreToolStripTextBox"
        Me.NombreToolStripTextBox.Size = New System.Drawing.Size(150, 25)
        Me.NombreToolStripTextBox.TextBox.MinimumSize = New System.Drawing.Size(150, 0)
        '
        'ToolStripLabel2
        '
        Me.ToolStripLabel2.Name = "ToolStripLabel2"
        Me.ToolStripLabel2.Size = New System.Drawing.Size(70, 22)
        Me.ToolStripLabel2.Text = "Documento"
        '
        'DniToolStripTextBox
        '
        Me.DniToolStripTextBox.Name = "DniToolStripTextBox"
        Me.DniToolStripTextBox.Size = New System.Drawing.Size(100, 25)
        Me.DniToolStripTextBox.TextBox.MinimumSize = New System.Drawing.Size(100, 0)
        '
        'BuscarToolStripButton
        '
        Me.BuscarToolStripButton.Image = My.Resources.Resources.zoom
        Me.BuscarToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.BuscarToolStripButton.Name = "BuscarToolStripButton"
        Me.BuscarToolStripButton.Size = New System.Drawing.Size(62, 22)
        Me.BuscarToolStripButton.Text = "Buscar"
        '
        'id_personalDataGridView
        '
        Me.id_personalDataGridView.DataPropertyName = "id_personal"
        Me.id_personalDataGridView.HeaderText = "Id_personal"
        Me.id_personalDataGridView.Name = "id_personalDataGridView"
        Me.id_personalDataGridView.ReadOnly = True
        Me.id_personalDataGridView.Visible = False
        '
        'nyaDataGridView
        '
        Me.nyaDataGridView.DataPropertyName = "nya"
        Me.nyaDataGridView.HeaderText = "Nombre y Apellido"
        Me.nyaDataGridView.Name = "nyaDataGridView"
        Me.nyaDataGridView.ReadOnly = True
        Me.nyaDataGridView.Width = 200
        '
        'dniDataGridView
        '
        Me.dniDataGridView.DataPropertyName = "dni"
        Me.dniDataGridView.HeaderText = "Dni"
        Me.dniDataGridView.Name = "dniDataGridView"
        Me.dniDataGridView.ReadOnly = True
        Me.dniDataGridView.Width = 80
        '
        'emailDataGridView
        '
        Me.emailDataGridView.DataPropertyName = "email"
        Me.emailDataGridView.HeaderText = "Email"
        Me.emailDataGridView.Name = "emailDataGridView"
        Me.emailDataGridView.ReadOnly = True
        '
        'sucursalDataGridView
        '
        Me.sucursalDataGridView.DataPropertyName = "sucursal"
        Me.sucursalDataGridView.HeaderText = "Sucursal"
        Me.sucursalDataGridView.Name = "sucursalDataGridView"
        Me.sucursalDataGridView.ReadOnly = True
        Me.sucursalDataGridView.Width = 70
        '
        'legajoDataGridView
        '
        Me.legajoDataGridView.DataPropertyName = "legajo"
        Me.legajoDataGridView.HeaderText = "Legajo"
        Me.legajoDataGridView.Name = "legajoDataGridView"
        Me.legajoDataGridView.ReadOnly = True
        Me.legajoDataGridView.Width = 70
        '
        'dedoDataGridView
        '
        Me.dedoDataGridView.DataPropertyName = "dedo"
        Me.dedoDataGridView.HeaderText = "Dedo"
        Me.dedoDataGridView.Name = "dedoDataGridView"
        Me.dedoDataGridView.ReadOnly = True
        Me.dedoDataGridView.Visible = False
        Me.dedoDataGridView.Width = 60
        '
        'manoDataGridView
        '
        Me.manoDataGridView.DataPropertyName = "mano"
        Me.manoDataGridView.HeaderText = "Mano"
        Me.manoDataGridView.Name = "manoDataGridView"
        Me.manoDataGridView.ReadOnly = True
        Me.manoDataGridView.Width = 60
        '
        'huellaDataGridView
        '
        Me.huellaDataGridView.DataPropertyName = "huella"
        Me.huellaDataGridView.HeaderText = "Huella"
        Me.huellaDataGridView.Name = "huellaDataGridView"
        Me.huellaDataGridView.ReadOnly = True
        Me.huellaDataGridView.Visible = False
        Me.huellaDataGridView.Width = 60
        '
        'qualityDataGridView
        '
        Me.qualityDataGridView.DataPropertyName = "quality"
        Me.qualityDataGridView.HeaderText = "Quality"
        Me.qualityDataGridView.Name = "qualityDataGridView"
        Me.qualityDataGridView.ReadOnly = True
        Me.qualityDataGridView.Visible = False
        '
        'id_categoriaDataGridView
        '
        Me.id_categoriaDataGridView.DataPropertyName = "id_categoria"
        Me.id_categoriaDataGridView.HeaderText = "Id_categoria"
        Me.id_categoriaDataGridView.Name = "id_categoriaDataGridView"
        Me.id_categoriaDataGridView.ReadOnly = True
        Me.id_categoriaDataGridView.Visible = False
        '
        'id_tipo_personalDataGridView
        '
        Me.id_tipo_personalDataGridView.DataPropertyName = "id_tipo_personal"
        Me.id_tipo_personalDataGridView.HeaderText = "Id_tipo_personal"
        Me.id_tipo_personalDataGridView.Name = "id_tipo_personalDataGridView"
        Me.id_tipo_personalDataGridView.ReadOnly = True
        Me.id_tipo_personalDataGridView.Visible = False
        '
        'id_sectorDataGridView
        '
        Me.id_sectorDataGridView.DataPropertyName = "id_sector"
        Me.id_sectorDataGridView.HeaderText = "Id_sector"
        Me.id_sectorDataGridView.Name = "id_sectorDataGridView"
        Me.id_sectorDataGridView.ReadOnly = True
        Me.id_sectorDataGridView.Visible = False
        '
        'DialogPersonal
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoValidate = System.Windows.Forms.AutoValidate.EnableAllowFocusChange
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(679, 464)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.PersonalDataGridView)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "DialogPersonal"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Gestion de Personal"
        Me.TableLayoutPanel1.ResumeLayout(False)
        CType(Me.PersonalDataGridView, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents PersonalDataGridView As System.Windows.Forms.DataGridView
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents NombreToolStripTextBox As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents ToolStripLabel2 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents DniToolStripTextBox As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents BuscarToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents InscripcionToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AltaPersonalToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ModificarPersonalToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents id_personalDataGridView As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents nyaDataGridView As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dniDataGridView As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents emailDataGridView As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents sucursalDataGridView As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents legajoDataGridView As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dedoDataGridView As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents manoDataGridView As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents huellaDataGridView As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents qualityDataGridView As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents id_categoriaDataGridView As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents id_tipo_personalDataGridView As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents id_sectorDataGridView As System.Windows.Forms.DataGridViewTextBoxColumn

End Class
