''' <summary>
''' Lets the user pick one staff member, filtered by sector and category, tick the shifts that
''' person works, and save them. Changing either combo box rebuilds the staff grid through
''' cargarPersonal, which also resets the form through limpiarFormulario. Ticking a staff row locks
''' the staff grid, enables the shift grid, pre-ticks the shifts already stored for that person and
''' holds their id in idpersonal. Saving replaces that person's stored shifts inside one
''' transaction. Clicking the ver column opens FrmHorarios for a shift, and all data access goes
''' through clsM.
''' </summary>
Public Class FrmAsignarHorario
    Private clsM As New ClsManAsignarHorario
    ''' <summary>
    ''' Stays False until both combo boxes are bound, so the change events raised while binding do
    ''' not call cargarPersonal with half-set values.
    ''' </summary>
    Private flag As Boolean = False
    ''' <summary>
    ''' Id of the ticked staff member whose shifts are being edited; 0 when none is chosen.
    ''' </summary>
    Private idpersonal As Integer

    Private Sub FrmAsignarHorario_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            turnosDataGridView2.ForeColor = Color.Gray
            HorariosGroupBox1.Enabled = False
            ' sector
            sectorComboBox1.DisplayMember = "nombre"
            sectorComboBox1.ValueMember = "id_sector"
            ' Assigning DataSource can raise SelectedValueChanged, but flag is still False here,
            ' so no staff load runs yet.
            sectorComboBox1.DataSource = clsM.getSector
            sectorComboBox1.SelectedIndex = 0
            'categoria
            categoriaComboBox2.DisplayMember = "descripcion"
            categoriaComboBox2.ValueMember = "id_categoria"
            categoriaComboBox2.DataSource = clsM.getCategoria
            flag = True
            sectorComboBox1.SelectedIndex = 0
            ' Loads the staff explicitly once flag is True, because setting an index that is
            ' already selected raises no change event.
            cargarPersonal(sectorComboBox1.SelectedValue, categoriaComboBox2.SelectedValue)
            cargarHorario()
            ' When the setting is not local, the sector is fixed to the configured one and cannot
            ' be changed; setting SelectedValue reloads the staff for that sector.
            If My.Settings.local = False Then
                sectorComboBox1.SelectedValue = My.Settings.IdSector
                sectorComboBox1.Enabled = False
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub cargarHorario()
        turnosDataGridView2.Rows.Clear()
        For Each turno As DataRow In clsM.getTurnos.Rows
            ' Rebuilding the rows from scratch also clears every tick in the assign column.
            turnosDataGridView2.Rows.Add(turno.Item("id_turno"), turno.Item("nombre"), turno.Item("tipo"))
        Next
    End Sub

    Private Sub cargarPersonal(idsector As Integer, idcategoria As Integer)
        If flag Then
            Try
                limpiarFormulario()
                personalDataGridView1.Rows.Clear()
                For Each personal As DataRow In clsM.getPersonal(idsector, idcategoria).Rows
                    ' Each staff row starts with 0 in its third column.
                    personalDataGridView1.Rows.Add(personal.Item("id_personal"), personal.Item("nya"), 0)
                Next
            Catch ex As Exception
                MessageBox.Show(ex.Message, "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End If
    End Sub

    Private Sub sectorComboBox1_SelectedValueChanged(sender As Object, e As EventArgs) Handles sectorComboBox1.SelectedValueChanged
        cargarPersonal(sectorComboBox1.SelectedValue, categoriaComboBox2.SelectedValue)
    End Sub

    Private Sub categoriaComboBox2_SelectedValueChanged(sender As Object, e As EventArgs) Handles categoriaComboBox2.SelectedValueChanged
        cargarPersonal(sectorComboBox1.SelectedValue, categoriaComboBox2.SelectedValue)
    End Sub

    Private Sub turnosDataGridView2_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles turnosDataGridView2.CellClick
        If turnosDataGridView2.SelectedCells.Count > 0 Then
            ' ------------- VER -----------------
            If e.ColumnIndex = verColumn1.Index AndAlso e.RowIndex >= 0 Then
                'OBTENER DATOS
                Dim id_turno As Integer = turnosDataGridView2.Rows(e.RowIndex).Cells(idturnoColumn1.Name).Value
                Dim nombre As String = turnosDataGridView2.Rows(e.RowIndex).Cells(HorarioColumn1.Name).Value
                Dim tipo As String = turnosDataGridView2.Rows(e.RowIndex).Cells(tipoColumn1.Name).Value
                'TRAER VENTANA AL FRENTE
                Dim frm As New FrmHorarios(id_turno)
                frm.descripcionTextBox1.Text = nombre
                ' Reads the tolerance from the first turnos row whose id_turno matches, filtering
                ' a fresh getTurnos result.
                frm.txtTolerancia.Text = clsM.getTurnos.Select("id_turno=" & id_turno)(0)("minutos_tolerancia")
                If tipo = "FIJO" Then
                    frm.fijoRadioButton1.Checked = True
                Else
                    frm.variableRadioButton2.Checked = True
                End If
                ' Shown modally, so this handler waits until the dialog closes before disposing
                ' it.
                frm.ShowDialog()
                frm.Dispose()
            End If
        End If
    End Sub

    Private Sub limpiarFormulario()
        For Each row As DataGridViewRow In personalDataGridView1.Rows
            ' Setting 0 raises CellValueChanged again, but no row is ticked, so nothing gets
            ' selected.
            personalDataGridView1.Rows(row.Index).Cells(SeleccionarColumn1.Name).Value = 0
        Next
        ' Reloading the shifts drops the previous person's ticks, and the group box is disabled
        ' until a person is chosen again.
        cargarHorario()
        HorariosGroupBox1.Enabled = False
        turnosDataGridView2.ForeColor = Color.Gray
        personalDataGridView1.Enabled = True
        personalDataGridView1.ForeColor = Color.Black
        idpersonal = 0
    End Sub

    Private Sub personalDataGridView1_CellValueChanged(sender As Object, e As DataGridViewCellEventArgs) Handles personalDataGridView1.CellValueChanged
        For Each row As DataGridViewRow In personalDataGridView1.Rows
            ' The staff grid is scanned for any ticked row, but the id is read from the edited
            ' row, e.RowIndex.
            If e.ColumnIndex = SeleccionarColumn1.Index And CBool(personalDataGridView1.Rows.Item(row.Index).Cells(SeleccionarColumn1.Name).Value) Then
                idpersonal = personalDataGridView1.Rows.Item(e.RowIndex).Cells(idpersonalColumn1.Name).Value
                ' Disabling the staff grid stops a second person being ticked while this one's
                ' shifts are open.
                personalDataGridView1.Enabled = False
                personalDataGridView1.ForeColor = Color.Gray
                HorariosGroupBox1.Enabled = True
                turnosDataGridView2.ForeColor = Color.Black
                'CARGAR HORARIOS ASIGNADOS
                For Each horasignados As DataRow In clsM.getTurnosByIdPersonal(idpersonal).Rows
                    For Each rowTurnos As DataGridViewRow In turnosDataGridView2.Rows
                        ' A stored shift is matched to a grid row by id, and Exit For stops at the
                        ' first match, so each stored shift ticks at most one row.
                        If horasignados.Item("id_turno") = rowTurnos.Cells(idturnoColumn1.Name).Value Then
                            turnosDataGridView2.Rows(rowTurnos.Index).Cells(asignarColumn1.Name).Value = True
                            Exit For
                        End If
                    Next
                Next
                ' Only the first ticked row found is handled.
                Exit Sub
            End If
        Next
    End Sub

    Private Sub personalDataGridView1_CurrentCellDirtyStateChanged(sender As Object, e As EventArgs) Handles personalDataGridView1.CurrentCellDirtyStateChanged
        If personalDataGridView1.IsCurrentCellDirty Then
            ' Committing as soon as the cell is dirty makes CellValueChanged fire on the click
            ' itself instead of when the cell loses focus.
            personalDataGridView1.CommitEdit(DataGridViewDataErrorContexts.Commit)
        End If
    End Sub

    Private Sub personalDataGridView1_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles personalDataGridView1.CellContentClick
        ' Mono's checkbox cell toggles without marking the cell dirty, so the tick is committed here.
        personalDataGridView1.CommitEdit(DataGridViewDataErrorContexts.Commit)
    End Sub

    Private Sub cancelarToolStripButton2_Click(sender As Object, e As EventArgs) Handles cancelarToolStripButton2.Click
        limpiarFormulario()
    End Sub

    Private Sub guardarToolStripButton1_Click(sender As Object, e As EventArgs) Handles guardarToolStripButton1.Click
        ' A toolbar button takes no focus, so the last tick is still being edited in the grid.
        turnosDataGridView2.EndEdit()
        If Me.ValidateChildren = True Then
            clsM.IniciarTrn()
            Try
                ' All of this person's shifts are deleted first and only the ticked ones are
                ' inserted again. The rows end up matching the grid, and both steps share the
                ' transaction started above.
                clsM.deleteTurnoForPersonal(idpersonal)
                For Each rowTurnos As DataGridViewRow In turnosDataGridView2.Rows
                    ' Only cells holding True count as assigned.
                    If rowTurnos.Cells(asignarColumn1.Name).Value = True Then
                        Dim id_turno As Integer = rowTurnos.Cells(idturnoColumn1.Name).Value
                        clsM.insertTurnoForPersonal(idpersonal, id_turno)
                    End If
                Next

                clsM.getTrn.Commit()
                MessageBox.Show(My.Resources.ALTA_EXITOSA, My.Resources.TXT_ATENCION, MessageBoxButtons.OK, MessageBoxIcon.Information)
                ' Resetting after the save clears the selection and unlocks the staff grid for the
                ' next person.
                limpiarFormulario()
            Catch ex As Exception
                ' Any failure in the delete or the inserts rolls back the whole transaction, so
                ' the person's earlier shifts stay as they were.
                clsM.getTrn.Rollback()
                MessageBox.Show("Se ha producido un error en la carga de datos.", "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End If

    End Sub


End Class
