<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmSelSectores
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
        Me.sectoresDataGridView1 = New System.Windows.Forms.DataGridView()
        Me.idsectorColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.nombreColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cancelarButton1 = New System.Windows.Forms.Button()
        Me.aceptarButton2 = New System.Windows.Forms.Button()
        Me.ToolStrip1.SuspendLayout()
        CType(Me.sectoresDataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel1, Me.descripcionToolStripTextBox1, Me.buscarToolStripButton1})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(346, 25)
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
        Me.descripcionToolStripTextBox1.Size = New System.Drawing.Size(200, 25)
        Me.descripcionToolStripTextBox1.TextBox.MinimumSize = New System.Drawing.Size(200, 0)
        '
        'buscarToolStripButton1
        '
        Me.buscarToolStripButton1.Image = My.Resources.Resources.zoom
        Me.buscarToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.buscarToolStripButton1.Name = "buscarToolStripButton1"
        Me.buscarToolStripButton1.Size = New System.Drawing.Size(62, 22)
        Me.buscarToolStripButton1.Text = "Buscar"
        '
        'sectoresDataGridView1
        '
        Me.sectoresDataGridView1.AllowUserToAddRows = False
        Me.sectoresDataGridView1.AllowUserToDeleteRows = False
        Me.sectoresDataGridView1.AllowUserToOrderColumns = True
        Me.sectoresDataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.sectoresDataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.idsectorColumn1, Me.nombreColumn1})
        Me.sectoresDataGridView1.Location = New System.Drawing.Point(0, 28)
        Me.sectoresDataGridView1.MultiSelect = False
        Me.sectoresDataGridView1.Name = "sectoresDataGridView1"
        Me.sectoresDataGridView1.ReadOnly = True
        Me.sectoresDataGridView1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.sectoresDataGridView1.Size = New System.Drawing.Size(346, 328)
        Me.sectoresDataGridView1.TabIndex = 1
        '
        'idsectorColumn1
        '
        Me.idsectorColumn1.DataPropertyName = "id_sector"
        Me.idsectorColumn1.HeaderText = "idsector"
        Me.idsectorColumn1.Name = "idsectorColumn1"
        Me.idsectorColumn1.ReadOnly = True
        Me.idsectorColumn1.Visible = False
        '
        'nombreColumn1
        '
        Me.nombreColumn1.DataPropertyName = "nombre"
        Me.nombreColumn1.HeaderText = "Descripcion"
        Me.nombreColumn1.Name = "nombreColumn1"
        Me.nombreColumn1.ReadOnly = True
        Me.nombreColumn1.Width = 280
        '
        'cancelarButton1
        '
        Me.cancelarButton1.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cancelarButton1.Image = My.Resources.Resources.cross
        Me.cancelarButton1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cancelarButton1.Location = New System.Drawing.Point(259, 368)
        Me.cancelarButton1.Name = "cancelarButton1"
        Me.cancelarButton1.Size = New System.Drawing.Size(75, 23)
        Me.cancelarButton1.TabIndex = 2
        Me.cancelarButton1.Text = "Cancelar"
        Me.cancelarButton1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cancelarButton1.UseVisualStyleBackColor = True
        '
        'aceptarButton2
        '
        Me.aceptarButton2.Image = My.Resources.Resources.accept
        Me.aceptarButton2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.aceptarButton2.Location = New System.Drawing.Point(178, 368)
        Me.aceptarButton2.Name = "aceptarButton2"
        Me.aceptarButton2.Size = New System.Drawing.Size(75, 23)
        Me.aceptarButton2.TabIndex = 3
        Me.aceptarButton2.Text = "Aceptar"
        Me.aceptarButton2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.aceptarButton2.UseVisualStyleBackColor = True
        '
        'FrmSelSectores
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoValidate = System.Windows.Forms.AutoValidate.EnableAllowFocusChange
        Me.CancelButton = Me.cancelarButton1
        Me.ClientSize = New System.Drawing.Size(346, 403)
        Me.Controls.Add(Me.aceptarButton2)
        Me.Controls.Add(Me.cancelarButton1)
        Me.Controls.Add(Me.sectoresDataGridView1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(362, 441)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(362, 441)
        Me.Name = "FrmSelSectores"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Seleccionar Sector"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.sectoresDataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents sectoresDataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents descripcionToolStripTextBox1 As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents buscarToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents cancelarButton1 As System.Windows.Forms.Button
    Friend WithEvents aceptarButton2 As System.Windows.Forms.Button
    Friend WithEvents idsectorColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents nombreColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
