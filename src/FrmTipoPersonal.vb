''' <summary>
''' Windows form for browsing and editing personnel types through ClsManTipoPersonal. A search box
''' filters the grid, and selecting a row copies its description and id into the edit fields. Add or
''' Modify sets the pending action and locks the grid while the edit panel is open. Save validates,
''' runs the insert or update, then returns to browse mode and reloads the grid. Cancel returns to
''' browse mode and reloads without saving.
''' </summary>
Public Class FrmTipoPersonal

    Dim clsM As New ClsManTipoPersonal
    ''' <summary>
    ''' Set to "insert" or "update" by the Add and Modify buttons. If Save runs with any other
    ''' value, nothing is written, but the form still returns to browse mode.
    ''' </summary>
    Dim accion As String
    ''' <summary>
    ''' Id of the selected grid row, which update uses as its key.
    ''' </summary>
    Dim idtipoper As Integer

    Private Sub FrmTipoPersonal_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Fills the grid on startup by reusing the search handler.
        buscarToolStripButton1_Click(sender, e)
    End Sub

    Private Sub buscarToolStripButton1_Click(sender As Object, e As EventArgs) Handles buscarToolStripButton1.Click
        Try
            ' An empty filter loads every record instead of searching by description.
            If descripcionToolStripTextBox1.Text.Length > 0 Then
                tipopersonalDataGridView1.DataSource = clsM.getTipoPersonalByDesc(descripcionToolStripTextBox1.Text)
            Else
                tipopersonalDataGridView1.DataSource = clsM.getTipoPersonal()
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub descripcionToolStripTextBox1_KeyDown(sender As Object, e As KeyEventArgs) Handles descripcionToolStripTextBox1.KeyDown
        If e.KeyCode = Keys.Enter Then
            buscarToolStripButton1_Click(sender, e)
        End If
    End Sub


    Private Sub agregarToolStripButton1_Click(sender As Object, e As EventArgs) Handles agregarToolStripButton1.Click
        accion = "insert"
        ' Insert starts from a blank description, while Modify keeps the text of the selected row.
        descripcionTextBox1.Clear()
        habilitarFormulario()
    End Sub

    Private Sub modificarToolStripButton2_Click(sender As Object, e As EventArgs) Handles modificarToolStripButton2.Click
        accion = "update"
        habilitarFormulario()
    End Sub

    Private Sub habilitarFormulario()
        Panel3.Enabled = True
        guardarToolStripButton5.Enabled = True
        agregarToolStripButton1.Enabled = False
        modificarToolStripButton2.Enabled = False
        ' Locking the grid keeps a new selection from overwriting the description and idtipoper
        ' during an edit.
        tipopersonalDataGridView1.Enabled = False
    End Sub

    Private Sub deshabilitarFormulario()
        guardarToolStripButton5.Enabled = False
        agregarToolStripButton1.Enabled = True
        modificarToolStripButton2.Enabled = True
        tipopersonalDataGridView1.Enabled = True
        Panel3.Enabled = False
        ErrorProvider1.Clear()
    End Sub

    Private Sub tipopersonalDataGridView1_SelectionChanged(sender As Object, e As EventArgs) Handles tipopersonalDataGridView1.SelectionChanged
        ' Guards against reading CurrentRow when the grid has no rows.
        If tipopersonalDataGridView1.RowCount > 0 Then
            descripcionTextBox1.Text = tipopersonalDataGridView1.CurrentRow.Cells(descripcionColumn1.Name).Value
            idtipoper = tipopersonalDataGridView1.CurrentRow.Cells(idtipoPersonalColumn1.Name).Value
        End If
    End Sub

    Private Sub guardarToolStripButton5_Click(sender As Object, e As EventArgs) Handles guardarToolStripButton5.Click
        ' Runs descripcionTextBox1_Validating, so a blank description blocks the save.
        If ValidateChildren() Then
            Try
                If accion = "insert" Then
                    If clsM.insertTipoPersonal(descripcionTextBox1.Text) > 0 Then
                        MessageBox.Show(My.Resources.Resources.ALTA_EXITOSA, My.Resources.Resources.TXT_ATENCION, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    End If
                ElseIf accion = "update" Then
                    If clsM.updateTipoPersonal(idtipoper, descripcionTextBox1.Text) Then
                        MessageBox.Show(My.Resources.Resources.MODIFICACION_EXITOSA, My.Resources.Resources.TXT_ATENCION, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    End If
                End If
                ' An exception skips this step, so the form stays in edit mode for a retry.
                deshabilitarFormulario()
                buscarToolStripButton1_Click(sender, e)
            Catch ex As Exception
                MessageBox.Show(ex.Message, "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try

        End If
    End Sub

    Private Sub cancelarToolStripButton3_Click(sender As Object, e As EventArgs) Handles cancelarToolStripButton3.Click
        deshabilitarFormulario()
        buscarToolStripButton1_Click(sender, e)
    End Sub

    Private Sub descripcionTextBox1_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles descripcionTextBox1.Validating
        ' Only empty text fails, so a description of spaces is accepted.
        If descripcionTextBox1.Text.Length = 0 Then
            e.Cancel = True
            ErrorProvider1.SetError(descripcionTextBox1, "Ingrese la descripcion")
        Else
            e.Cancel = False
            ErrorProvider1.SetError(descripcionTextBox1, Nothing)
        End If
    End Sub


End Class
