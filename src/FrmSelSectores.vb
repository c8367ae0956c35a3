''' <summary>
''' A sector picker dialog: on load, and on each search, it fills the grid from clsM, filtered by
''' description when the toolbar text is not empty. Pressing Enter in the text box runs the same
''' search. Accepting with a selected row copies that row's id and name into idsector and
''' descripcion and closes with DialogResult OK, so callers should read those fields only after OK.
''' </summary>
Public Class FrmSelSectores
    Private clsM As New ClsManSector
    Public idsector As Integer
    Public descripcion As String

    Private Sub cancelarButton1_Click(sender As System.Object, e As System.EventArgs) Handles cancelarButton1.Click
        Me.Close()
    End Sub

    Private Sub buscarToolStripButton1_Click(sender As System.Object, e As System.EventArgs) Handles buscarToolStripButton1.Click
        Try
            If descripcionToolStripTextBox1.Text.Length > 0 Then
                sectoresDataGridView1.DataSource = clsM.getSectorByDesc(descripcionToolStripTextBox1.Text)
            Else
                ' With empty search text the grid is loaded from getSector instead of the
                ' description filter.
                sectoresDataGridView1.DataSource = clsM.getSector
            End If
        Catch ex As Exception
            ' On a load error the message is shown and the grid keeps its previous data source.
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub descripcionToolStripTextBox1_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles descripcionToolStripTextBox1.KeyDown
        If (e.KeyCode = Keys.Enter) Then
            buscarToolStripButton1_Click(sender, e)
        End If
    End Sub

    Private Sub aceptarButton2_Click(sender As System.Object, e As System.EventArgs) Handles aceptarButton2.Click
        If sectoresDataGridView1.SelectedRows.Count > 0 Then
            ' Values come from CurrentRow; the check above only ensures that some row is selected.
            idsector = sectoresDataGridView1.CurrentRow.Cells(idsectorColumn1.Name).Value
            descripcion = sectoresDataGridView1.CurrentRow.Cells(nombreColumn1.Name).Value
            Me.DialogResult = DialogResult.OK
            Me.Close()
        End If
    End Sub

    Private Sub FrmSelSectores_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load
        buscarToolStripButton1_Click(sender, e)
    End Sub
End Class
