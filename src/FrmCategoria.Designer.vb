<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmCategoria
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
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.descripcionToolStripTextBox1 = New System.Windows.Forms.ToolStripTextBox()
        Me.buscarToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.tipopersonalDataGridView1 = New System.Windows.Forms.DataGridView()
        Me.idcategoriaColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.descripcionColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.descripcionTextBox1 = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.agregarToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.modificarToolStripButton2 = New System.Windows.Forms.ToolStripButton()
        Me.guardarToolStripButton5 = New System.Windows.Forms.ToolStripButton()
        Me.cancelarToolStripButton3 = New System.Windows.Forms.ToolStripButton()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.Panel1.SuspendLayout()
        Me.ToolStrip2.SuspendLayout()
        CType(Me.tipopersonalDataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.ToolStrip2)
        Me.Panel1.Location = New System.Drawing.Point(0, -1)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(359, 288)
        Me.Panel1.TabIndex = 0
        '
        'ToolStrip2
        '
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel1, Me.descripcionToolStripTextBox1, Me.buscarToolStripButton1})
        Me.ToolStrip2.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip2.Name = "ToolStrip2"
        Me.ToolStrip2.Size = New System.Drawing.Size(359, 25)
        Me.ToolStrip2.TabIndex = 0
        Me.ToolStrip2.Text = "ToolStrip2"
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
        'tipopersonalDataGridView1
        '
        Me.tipopersonalDataGridView1.AllowUserToAddRows = False
        Me.tipopersonalDataGridView1.AllowUserToDeleteRows = False
        Me.tipopersonalDataGridView1.AllowUserToOrderColumns = True
        Me.tipopersonalDataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.tipopersonalDataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.idcategoriaColumn1, Me.descripcionColumn1})
        Me.tipopersonalDataGridView1.Location = New System.Drawing.Point(0, 27)
        Me.tipopersonalDataGridView1.Name = "tipopersonalDataGridView1"
        Me.tipopersonalDataGridView1.ReadOnly = True
        Me.tipopersonalDataGridView1.Size = New System.Drawing.Size(356, 257)
        Me.tipopersonalDataGridView1.TabIndex = 0
        '
        'idcategoriaColumn1
        '
        Me.idcategoriaColumn1.DataPropertyName = "id_categoria"
        Me.idcategoriaColumn1.HeaderText = "idcategoriaColumn1"
        Me.idcategoriaColumn1.Name = "idcategoriaColumn1"
        Me.idcategoriaColumn1.ReadOnly = True
        Me.idcategoriaColumn1.Visible = False
        '
        'descripcionColumn1
        '
        Me.descripcionColumn1.DataPropertyName = "descripcion"
        Me.descripcionColumn1.HeaderText = "Descripcion"
        Me.descripcionColumn1.Name = "descripcionColumn1"
        Me.descripcionColumn1.ReadOnly = True
        Me.descripcionColumn1.Width = 280
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.Panel3)
        Me.Panel2.Controls.Add(Me.ToolStrip1)
        Me.Panel2.Location = New System.Drawing.Point(0, 290)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(359, 144)
        Me.Panel2.TabIndex = 1
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.descripcionTextBox1)
        Me.Panel3.Controls.Add(Me.Label1)
        Me.Panel3.Enabled = False
        Me.Panel3.Location = New System.Drawing.Point(3, 28)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(353, 113)
        Me.Panel3.TabIndex = 1
        '
        'descripcionTextBox1
        '
        Me.descripcionTextBox1.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.descripcionTextBox1.Location = New System.Drawing.Point(99, 20)
        Me.descripcionTextBox1.Multiline = True
        Me.descripcionTextBox1.Name = "descripcionTextBox1"
        Me.descripcionTextBox1.Size = New System.Drawing.Size(213, 64)
        Me.descripcionTextBox1.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(27, 23)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(66, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Descripcion:"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.agregarToolStripButton1, Me.modificarToolStripButton2, Me.guardarToolStripButton5, Me.cancelarToolStripButton3})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(359, 25)
        Me.ToolStrip1.TabIndex = 0
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'agregarToolStripButton1
        '
        Me.agregarToolStripButton1.Image = My.Resources.Resources.add
        Me.agregarToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.agregarToolStripButton1.Name = "agregarToolStripButton1"
        Me.agregarToolStripButton1.Size = New System.Drawing.Size(69, 22)
        Me.agregarToolStripButton1.Text = "&Agregar"
        '
        'modificarToolStripButton2
        '
        Me.modificarToolStripButton2.Image = My.Resources.Resources.edit
        Me.modificarToolStripButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.modificarToolStripButton2.Name = "modificarToolStripButton2"
        Me.modificarToolStripButton2.Size = New System.Drawing.Size(81, 22)
        Me.modificarToolStripButton2.Text = "&Modificar "
        '
        'guardarToolStripButton5
        '
        Me.guardarToolStripButton5.Enabled = False
        Me.guardarToolStripButton5.Image = My.Resources.Resources.filesave
        Me.guardarToolStripButton5.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.guardarToolStripButton5.Name = "guardarToolStripButton5"
        Me.guardarToolStripButton5.Size = New System.Drawing.Size(69, 22)
        Me.guardarToolStripButton5.Text = "&Guardar"
        '
        'cancelarToolStripButton3
        '
        Me.cancelarToolStripButton3.Image = My.Resources.Resources.cross1
        Me.cancelarToolStripButton3.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cancelarToolStripButton3.Name = "cancelarToolStripButton3"
        Me.cancelarToolStripButton3.Size = New System.Drawing.Size(73, 22)
        Me.cancelarToolStripButton3.Text = "&Cancelar"
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'FrmCategoria
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoValidate = System.Windows.Forms.AutoValidate.EnableAllowFocusChange
        Me.ClientSize = New System.Drawing.Size(355, 434)
        Me.Controls.Add(Me.tipopersonalDataGridView1)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmCategoria"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Categorias"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        CType(Me.tipopersonalDataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Panel1 As Panel
    Friend WithEvents tipopersonalDataGridView1 As DataGridView
    Friend WithEvents Panel2 As Panel
    Friend WithEvents ToolStrip1 As ToolStrip
    Friend WithEvents agregarToolStripButton1 As ToolStripButton
    Friend WithEvents modificarToolStripButton2 As ToolStripButton
    Friend WithEvents guardarToolStripButton5 As ToolStripButton
    Friend WithEvents cancelarToolStripButton3 As ToolStripButton
    Friend WithEvents ToolStrip2 As ToolStrip
    Friend WithEvents ToolStripLabel1 As ToolStripLabel
    Friend WithEvents descripcionToolStripTextBox1 As ToolStripTextBox
    Friend WithEvents buscarToolStripButton1 As ToolStripButton
    Friend WithEvents Panel3 As Panel
    Friend WithEvents descripcionTextBox1 As TextBox
    Friend WithEvents Label1 As Label
    Friend WithEvents ErrorProvider1 As ErrorProvider
    Friend WithEvents idcategoriaColumn1 As DataGridViewTextBoxColumn
    Friend WithEvents descripcionColumn1 As DataGridViewTextBoxColumn
End Class
