' A Windows Forms screen lists categories in a grid and lets the user add or edit one description
' in a side panel. The search runs on load, on Enter in the filter box and after every save or
' cancel, so the grid is reloaded after each operation. The add and modify buttons set the shared
' accion mode and lock the grid. Save picks insert or update through clsM based on that mode, then
' unlocks the form. Row selection copies the current description and id into the edit box and
' idcat, which the update uses.
Imports System.ComponentModel
Public Class FrmCategoria
    Dim clsM As New ClsManCategoria
    ''' <summary>
    ''' Holds "insert" or "update". With any other value, such as Nothing before either button is
    ''' pressed, save skips both calls but still resets the form and refreshes.
    ''' </summary>
    Dim accion As String
    ''' <summary>
    ''' The id of the selected grid row, set only by SelectionChanged and passed to the update.
    ''' </summary>
    Dim idcat As Integer

    Private Sub FrmCategoria_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Call buscarToolStripButton1_Click(sender, e)
    End Sub

    Private Sub buscarToolStripButton1_Click(sender As Object, e As EventArgs) Handles buscarToolStripButton1.Click
        Try
            ' An empty filter lists every category; any text is sent to the description search
            ' instead.
            If (descripcionToolStripTextBox1.Text.Length > 0) Then
                tipopersonalDataGridView1.DataSource = clsM.getCategoriasByDesc(descripcionToolStripTextBox1.Text)
            Else
                tipopersonalDataGridView1.DataSource = clsM.getCategorias
            End If


        Catch ex As Exception
            MessageBox.Show(ex.Message, "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub descripcionToolStripTextBox1_KeyDown(sender As Object, e As KeyEventArgs) Handles descripcionToolStripTextBox1.KeyDown
        If e.KeyCode = Keys.Enter Then
            Call buscarToolStripButton1_Click(sender, e)

        End If

    End Sub

    Private Sub agregarToolStripButton1_Click(sender As Object, e As EventArgs) Handles agregarToolStripButton1.Click
        accion = "insert"
        ' Insert starts from a blank box, while modify keeps the text copied from the selected
        ' row.
        descripcionTextBox1.Clear()
        Call habilitarFormulario()
    End Sub

    Private Sub modificarToolStripButton2_Click(sender As Object, e As EventArgs) Handles modificarToolStripButton2.Click
        accion = "update"
        Call habilitarFormulario()

    End Sub

    Private Sub habilitarFormulario()

        Panel3.Enabled = True
        guardarToolStripButton5.Enabled = True
        agregarToolStripButton1.Enabled = False
        modificarToolStripButton2.Enabled = False
        ' Locking the grid stops a selection change from overwriting the edit box and idcat
        ' mid-edit.
        tipopersonalDataGridView1.Enabled = False
    End Sub

    Private Sub deshabilitarFormulario()
        guardarToolStripButton5.Enabled = False
        agregarToolStripButton1.Enabled = True
        modificarToolStripButton2.Enabled = True
        tipopersonalDataGridView1.Enabled = True
        Panel3.Enabled = False
        ' Removes any error icon left by the Validating handler.
        ErrorProvider1.Clear()
    End Sub

    Private Sub tipopersonalDataGridView1_SelectionChanged(sender As Object, e As EventArgs) Handles tipopersonalDataGridView1.SelectionChanged
        ' When the grid has no rows, for example after a filter with no matches, the previous
        ' description and idcat are kept.
        If tipopersonalDataGridView1.RowCount > 0 Then
            descripcionTextBox1.Text = tipopersonalDataGridView1.CurrentRow.Cells(descripcionColumn1.Name).Value
            idcat = tipopersonalDataGridView1.CurrentRow.Cells(idcategoriaColumn1.Name).Value
        End If

    End Sub

    Private Sub guardarToolStripButton5_Click(sender As Object, e As EventArgs) Handles guardarToolStripButton5.Click
        ' ValidateChildren raises Validating on the panel's controls, so an empty description
        ' cancels the save entirely.
        If Me.ValidateChildren = True Then
            Try
                If (accion = "insert") Then

                    Dim Resultado As Integer = clsM.insertCategoria(descripcionTextBox1.Text)
                    ' No message appears unless the result is positive, but the form is reset and
                    ' refreshed either way.
                    If (Resultado > 0) Then
                        MessageBox.Show(My.Resources.ALTA_EXITOSA, My.Resources.TXT_ATENCION, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    End If


                ElseIf (accion = "update") Then

                    Dim resul As Boolean = clsM.updateCategoria(idcat, descripcionTextBox1.Text)
                    If (resul) Then
                        MessageBox.Show(My.Resources.MODIFICACION_EXITOSA, My.Resources.TXT_ATENCION, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    End If

                End If

                Call deshabilitarFormulario()
                Call buscarToolStripButton1_Click(sender, e)

            Catch ex As Exception
                MessageBox.Show(ex.Message, "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End If
    End Sub

    Private Sub cancelarToolStripButton3_Click(sender As Object, e As EventArgs) Handles cancelarToolStripButton3.Click
        deshabilitarFormulario()
        Call buscarToolStripButton1_Click(sender, e)
    End Sub

    Private Sub descripcionTextBox1_Validating(sender As Object, e As CancelEventArgs) Handles descripcionTextBox1.Validating
        If (descripcionTextBox1.Text.Length = 0) Then
            ' Cancelling keeps focus in the box and makes ValidateChildren return False.
            e.Cancel = True
            ErrorProvider1.SetError(descripcionTextBox1, "Ingrese la descripcion")
        Else
            e.Cancel = False
            ErrorProvider1.SetError(descripcionTextBox1, Nothing)
        End If
    End Sub
End Class
