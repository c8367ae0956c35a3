''' <summary>
''' Shows a dialog that lists shifts from ClsManTurnos in a grid and returns the chosen one through
''' the public fields. The search filters by description when the text box has text. Loading the
''' form and pressing Enter in the box both reuse the search click handler. Callers should read
''' idturno, nombre, tipo and minutos_tolerancia only once the dialog result is OK, because the
''' fields are filled just before that result is set.
''' </summary>
Public Class FrmSelHorarios
    Dim clsM As New ClsManTurnos
    Public idturno As Integer
    Public nombre As String
    Public tipo As String
    Public minutos_tolerancia As Integer
    Private Sub buscarToolStripButton1_Click(sender As Object, e As EventArgs) Handles buscarToolStripButton1.Click
        Try
            ' Empty text loads every shift. Any other text, even spaces alone, goes to the
            ' description search.
            If descripcionToolStripTextBox1.Text.Length > 0 Then
                turnosDataGridView1.DataSource = clsM.getTurnosByDesc(descripcionToolStripTextBox1.Text)
            Else
                turnosDataGridView1.DataSource = clsM.getTurnos()
            End If
        Catch ex As Exception
            ' On failure the grid keeps whatever data source it already had.
            MessageBox.Show(ex.Message, "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub descripcionToolStripTextBox1_KeyDown(sender As Object, e As KeyEventArgs) Handles descripcionToolStripTextBox1.KeyDown
        If e.KeyCode = Keys.Enter Then
            buscarToolStripButton1_Click(sender, e)
        End If
    End Sub

    Private Sub aceptarButton1_Click(sender As Object, e As EventArgs) Handles aceptarButton1.Click
        ' With no selected row the click does nothing and the dialog stays open.
        If turnosDataGridView1.SelectedRows.Count > 0 Then
            idturno = CInt(turnosDataGridView1.CurrentRow.Cells(idturnoColumn1.Name).Value)
            nombre = CStr(turnosDataGridView1.CurrentRow.Cells(descripcionColumn1.Name).Value)
            tipo = CStr(turnosDataGridView1.CurrentRow.Cells(tipoColumn1.Name).Value)
            minutos_tolerancia = CInt(turnosDataGridView1.CurrentRow.Cells(toleranciaColumn1.Name).Value)
            Me.DialogResult = DialogResult.OK
            Me.Close()
        End If
    End Sub

    Private Sub cancelarButton2_Click(sender As Object, e As EventArgs) Handles cancelarButton2.Click
        ' Closes without setting OK, so a caller testing for OK leaves the fields unused.
        Me.Close()
    End Sub

    Private Sub FrmSelHorarios_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        buscarToolStripButton1_Click(sender, e)
    End Sub
End Class
