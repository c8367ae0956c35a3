' Windows form for listing sectors and adding or editing them through ClsManSector. Searching
' fills the grid, and selecting a row copies its description and id into the edit box and idsec.
' Add or Modify sets accion and unlocks the edit panel while locking the grid. Save validates,
' inserts or updates according to accion, then relocks the form and reloads the grid. Cancel only
' relocks and reloads.
Imports System.ComponentModel
Public Class FrmSector
    Dim clsM As New ClsManSector
    ''' <summary>
    ''' Set to "insert" or "update" by the Add and Modify buttons and read by Save; if neither was
    ''' clicked, Save makes no call but still relocks and reloads.
    ''' </summary>
    Dim accion As String
    ''' <summary>
    ''' Id of the current grid row, refreshed on each selection change and passed to updateSector.
    ''' </summary>
    Dim idsec As Integer

    Private Sub FrmTipoPersonal_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Reuses the search handler so the grid is filled as soon as the form opens.
        buscarToolStripButton1_Click(sender, e)
    End Sub

    Private Sub buscarToolStripButton1_Click(sender As Object, e As EventArgs) Handles buscarToolStripButton1.Click

        Try
            If descripcionToolStripTextBox1.Text.Length > 0 Then
                Me.tipopersonalDataGridView1.DataSource = clsM.getSectorByDesc(Me.descripcionToolStripTextBox1.Text)

            Else
                Me.tipopersonalDataGridView1.DataSource = clsM.getSectorByDesc("")

            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    Private Sub descripcionToolStripTextBox1_KeyDown(sender As Object, e As KeyEventArgs) Handles descripcionToolStripTextBox1.KeyDown
        ' Enter in the filter box runs the same search as the button.
        If e.KeyCode = Keys.Enter Then
            Me.buscarToolStripButton1_Click(sender, e)
        End If
    End Sub

    Private Sub agregarToolStripButton1_Click(sender As Object, e As EventArgs) Handles agregarToolStripButton1.Click
        accion = "insert"
        ' Only insert clears the box; modify keeps the selected row's description so it is edited
        ' in place.
        descripcionTextBox1.Clear()
        Me.habilitarFormulario()
    End Sub

    Private Sub modificarToolStripButton2_Click(sender As Object, e As EventArgs) Handles modificarToolStripButton2.Click
        accion = "update"
        Me.habilitarFormulario()
    End Sub
    Private Sub habilitarFormulario()
        Me.Panel3.Enabled = True
        Me.guardarToolStripButton5.Enabled = True
        Me.agregarToolStripButton1.Enabled = False
        Me.modificarToolStripButton2.Enabled = False
        ' The grid is locked while editing so a selection change cannot overwrite the box or idsec
        ' mid-edit.
        Me.tipopersonalDataGridView1.Enabled = False
    End Sub
    Private Sub deshabilitarFormulario()
        Me.guardarToolStripButton5.Enabled = False
        Me.agregarToolStripButton1.Enabled = True
        Me.modificarToolStripButton2.Enabled = True
        Me.tipopersonalDataGridView1.Enabled = True
        Me.Panel3.Enabled = False
        ' Removes any validation message left from an abandoned edit.
        Me.ErrorProvider1.Clear()

    End Sub

    Private Sub tipopersonalDataGridView1_SelectionChanged(sender As Object, e As EventArgs) Handles tipopersonalDataGridView1.SelectionChanged
        ' Guards against reading CurrentRow when the grid has no rows.
        If tipopersonalDataGridView1.RowCount > 0 Then
            descripcionTextBox1.Text = tipopersonalDataGridView1.CurrentRow.Cells(nombreColumn1.Name).Value
            idsec = tipopersonalDataGridView1.CurrentRow.Cells(idsectorPersonalColumn1.Name).Value
        End If

    End Sub

    Private Sub guardarToolStripButton5_Click(sender As Object, e As EventArgs) Handles guardarToolStripButton5.Click

        ' ValidateChildren raises descripcionTextBox1_Validating, so an empty description blocks
        ' the save.
        If Me.ValidateChildren = True Then

            Try
                If accion = "insert" Then
                    If clsM.insertSector(descripcionTextBox1.Text) > 0 Then
                        MessageBox.Show(My.Resources.Resources.ALTA_EXITOSA, My.Resources.Resources.TXT_ATENCION, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    End If

                ElseIf accion = "update" Then
                    If clsM.updateSector(idsec, descripcionTextBox1.Text) <> Nothing Then
                        MessageBox.Show(My.Resources.Resources.MODIFICACION_EXITOSA, My.Resources.Resources.TXT_ATENCION, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    End If
                End If

                ' Runs after either branch, with or without a success message; an exception skips
                ' it and leaves the form in edit mode.
                Me.deshabilitarFormulario()
                Me.buscarToolStripButton1_Click(sender, e)

            Catch ex As Exception
                MessageBox.Show(ex.Message, "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End If

    End Sub

    Private Sub cancelarToolStripButton3_Click(sender As Object, e As EventArgs) Handles cancelarToolStripButton3.Click
        Me.deshabilitarFormulario()
        Me.buscarToolStripButton1_Click(sender, e)
    End Sub

    Private Sub descripcionTextBox1_Validating(sender As Object, e As CancelEventArgs) Handles descripcionTextBox1.Validating
        ' Only an empty string is rejected, so a description of spaces passes.
        If descripcionTextBox1.Text.Length = 0 Then
            e.Cancel = True
            Me.ErrorProvider1.SetError(descripcionTextBox1, "Ingrese la descripcion")
        Else
            e.Cancel = False
            Me.ErrorProvider1.SetError(descripcionTextBox1, Nothing)
        End If
    End Sub
End Class
