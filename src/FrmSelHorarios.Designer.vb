<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmSelHorarios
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
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.descripcionToolStripTextBox1 = New System.Windows.Forms.ToolStripTextBox()
        Me.buscarToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.turnosDataGridView1 = New System.Windows.Forms.DataGridView()
        Me.aceptarButton1 = New System.Windows.Forms.Button()
        Me.cancelarButton2 = New System.Windows.Forms.Button()
        Me.idturnoColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.descripcionColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tipoColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.toleranciaColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ToolStrip1.SuspendLayout()
        CType(Me.turnosDataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel1, Me.descripcionToolStripTextBox1, Me.buscarToolStripButton1})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(372, 25)
        Me.ToolStrip1.TabIndex = 0
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(72, 22)
        Me.ToolStripLabel1.Text = "Descripcion:"
        '
        'descripcionToolStripTextBox1
        '
        Me.descripcionToolStripTextBox1.Name = "descripcionToolStripTextBox1"
        Me.descripcionToolStripTextBox1.Size = New System.Drawing.Size(150, 25)
        Me.descripcionToolStripTextBox1.TextBox.MinimumSize = New System.Drawing.Size(150, 0)
        '
        'buscarToolStripButton1
        '
        Me.buscarToolStripButton1.Image = My.Resources.Resources.zoom
        Me.buscarToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.buscarToolStripButton1.Name = "buscarToolStripButton1"
        Me.buscarToolStripButton1.Size = New System.Drawing.Size(62, 22)
        Me.buscarToolStripButton1.Text = "Buscar"
        '
        'turnosDataGridView1
        '
        Me.turnosDataGridView1.AllowUserToAddRows = False
        Me.turnosDataGridView1.AllowUserToDeleteRows = False
        Me.turnosDataGridView1.AllowUserToOrderColumns = True
        Me.turnosDataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.turnosDataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.idturnoColumn1, Me.descripcionColumn1, Me.tipoColumn1, Me.toleranciaColumn1})
        Me.turnosDataGridView1.Location = New System.Drawing.Point(0, 28)
        Me.turnosDataGridView1.MultiSelect = False
        Me.turnosDataGridView1.Name = "turnosDataGridView1"
        Me.turnosDataGridView1.ReadOnly = True
        Me.turnosDataGridView1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.turnosDataGridView1.Size = New System.Drawing.Size(372, 259)
        Me.turnosDataGridView1.TabIndex = 1
        '
        'aceptarButton1
        '
        Me.aceptarButton1.Image = My.Resources.Resources.accept
        Me.aceptarButton1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.aceptarButton1.Location = New System.Drawing.Point(204, 306)
        Me.aceptarButton1.Name = "aceptarButton1"
        Me.aceptarButton1.Size = New System.Drawing.Size(75, 23)
        Me.aceptarButton1.TabIndex = 2
        Me.aceptarButton1.Text = "Aceptar"
        Me.aceptarButton1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.aceptarButton1.UseVisualStyleBackColor = True
        '
        'cancelarButton2
        '
        Me.cancelarButton2.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cancelarButton2.Image = My.Resources.Resources.cross1
        Me.cancelarButton2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cancelarButton2.Location = New System.Drawing.Point(285, 306)
        Me.cancelarButton2.Name = "cancelarButton2"
        Me.cancelarButton2.Size = New System.Drawing.Size(75, 23)
        Me.cancelarButton2.TabIndex = 3
        Me.cancelarButton2.Text = "Cancelar"
        Me.cancelarButton2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cancelarButton2.UseVisualStyleBackColor = True
        '
        'idturnoColumn1
        '
        Me.idturnoColumn1.DataPropertyName = "id_turno"
        Me.idturnoColumn1.HeaderText = "idturno"
        Me.idturnoColumn1.Name = "idturnoColumn1"
        Me.idturnoColumn1.ReadOnly = True
        Me.idturnoColumn1.Visible = False
        '
        'descripcionColumn1
        '
        Me.descripcionColumn1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.descripcionColumn1.DataPropertyName = "nombre"
        Me.descripcionColumn1.HeaderText = "Descripcion"
        Me.descripcionColumn1.Name = "descripcionColumn1"
        Me.descripcionColumn1.ReadOnly = True
        Me.descripcionColumn1.Width = 88
        '
        'tipoColumn1
        '
        Me.tipoColumn1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.tipoColumn1.DataPropertyName = "tipo"
        Me.tipoColumn1.HeaderText = "Tipo"
        Me.tipoColumn1.Name = "tipoColumn1"
        Me.tipoColumn1.ReadOnly = True
        Me.tipoColumn1.Width = 53
        '
        'toleranciaColumn1
        '
        Me.toleranciaColumn1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.toleranciaColumn1.DataPropertyName = "minutos_tolerancia"
        Me.toleranciaColumn1.HeaderText = "Tolerancia"
        Me.toleranciaColumn1.Name = "toleranciaColumn1"
        Me.toleranciaColumn1.ReadOnly = True
        Me.toleranciaColumn1.Width = 82
        '
        'FrmSelHorarios
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoValidate = System.Windows.Forms.AutoValidate.EnableAllowFocusChange
        Me.CancelButton = Me.cancelarButton2
        Me.ClientSize = New System.Drawing.Size(372, 341)
        Me.Controls.Add(Me.cancelarButton2)
        Me.Controls.Add(Me.aceptarButton1)
        Me.Controls.Add(Me.turnosDataGridView1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmSelHorarios"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Seleccionar Horarios"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.turnosDataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents descripcionToolStripTextBox1 As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents buscarToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents turnosDataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents aceptarButton1 As System.Windows.Forms.Button
    Friend WithEvents cancelarButton2 As System.Windows.Forms.Button
    Friend WithEvents idturnoColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents descripcionColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents tipoColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents toleranciaColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
