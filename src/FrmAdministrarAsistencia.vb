''' <summary>
''' Lets a user browse, add, edit and delete attendance records for one staff member within a date
''' range, after narrowing the staff list by sector and category. Every database read and write goes
''' through the shared clsM object. The form switches between a browse mode and an edit mode. Add
''' and Modify set accion and enter edit mode, which locks the staff list and grid so that Save acts
''' on the same person and row. Save appends an audit note to the observations, writes the record,
''' returns to browse mode and reloads the grid.
''' </summary>
Public Class FrmAdministrarAsistencia
    Dim clsM As New ClsManAdminAsistencias
    Dim accion As String
    Dim idhorario As Integer

    Private Sub FrmAdministrarAsistencia_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The range defaults to the current month. Day 0 of the next month gives the last day of
        ' this one; for example, if FechaHoy is 15 March, the end is DateSerial(year, 4, 0), which
        ' is 31 March.
        FechaDDateTimePicker.Value = DateSerial(clsM.FechaHoy.Year, clsM.FechaHoy.Month, 1)
        FechaHDateTimePicker.Value = DateSerial(clsM.FechaHoy.Year, clsM.FechaHoy.Month + 1, 0)

        ' Only the member names are set here. The list's DataSource is filled later, when
        ' CategoriaComboBox raises SelectedIndexChanged.
        With personalListBox1
            .ValueMember = "id_personal"
            .DisplayMember = "nya"
        End With
        With SectorComboBox
            .ValueMember = "id_sector"
            .DisplayMember = "nombre"
            .DataSource = clsM.FillBySectores
            .SelectedValue = My.Settings.IdSector
            If My.Settings.local = False Then
                .Enabled = False
            End If
        End With
        With CategoriaComboBox
            .ValueMember = "id_categoria"
            .DisplayMember = "descripcion"
            ' Setting DataSource raises SelectedIndexChanged on the combo box, and that handler
            ' fills the staff list for the selected sector and category.
            .DataSource = clsM.FillByCategorias
        End With
    End Sub

    Private Sub personalListBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles personalListBox1.SelectedIndexChanged
        ' Loads the grid for the selected person, limited to the From/To pickers. Save and Delete
        ' also call this method to refresh the grid after a change.
        If ((personalListBox1.SelectedValue > 0) And personalListBox1.SelectedValue IsNot Nothing) Then
            AsistDataGridView.DataSource = clsM.getAsistenciaForPersonal(personalListBox1.SelectedValue, FechaDDateTimePicker.Value, FechaHDateTimePicker.Value)
        End If

    End Sub

    Private Sub modificarToolStripButton2_Click(sender As Object, e As EventArgs) Handles modificarToolStripButton2.Click
        ' Editing needs an existing row, because Save reads that row's id_horario.
        If AsistDataGridView.CurrentRow Is Nothing Then Exit Sub
        accion = "update"
        deshabilitarControles()
    End Sub

    Private Sub agregarToolStripButton1_Click(sender As Object, e As EventArgs) Handles agregarToolStripButton1.Click
        accion = "insert"
        ' Resets the editor to a new record: entry and exit set to now, attendance on and zero
        ' overtime.
        observacionTextBox1.Text = ""
        fechahora_iDateTimePicker1.Value = Now
        fechahora_eDateTimePicker2.Value = Now
        AsistenciaCheckBox1.Checked = True
        HorasExtraMaskedTextBox.Text = "00:00:00"
        deshabilitarControles()
    End Sub

    ''' <summary>
    ''' Enters edit mode. Locking the grid, sector and staff list keeps CurrentRow and SelectedValue
    ''' fixed until Save or Cancel.
    ''' </summary>
    Private Sub deshabilitarControles()
        agregarToolStripButton1.Enabled = False
        modificarToolStripButton2.Enabled = False
        guardarToolStripButton3.Enabled = True
        AsistDataGridView.Enabled = False
        SectorComboBox.Enabled = False
        personalListBox1.Enabled = False
        Panel2.Enabled = True
    End Sub
    Private Sub habilitarControles()
        agregarToolStripButton1.Enabled = True
        modificarToolStripButton2.Enabled = True
        guardarToolStripButton3.Enabled = False
        AsistDataGridView.Enabled = True
        SectorComboBox.Enabled = True
        personalListBox1.Enabled = True
        Panel2.Enabled = False
    End Sub

    Private Sub cancelarToolStripButton4_Click(sender As Object, e As EventArgs) Handles cancelarToolStripButton4.Click
        habilitarControles()
        ' Discards any edits by reloading the editor fields from the current grid row.
        AsistDataGridView_SelectionChanged(sender, e)
    End Sub

    Private Sub guardarToolStripButton3_Click(sender As Object, e As EventArgs) Handles guardarToolStripButton3.Click
        If ValidateChildren = True Then
            Dim fechaH_i As DateTime = fechahora_iDateTimePicker1.Value
            Dim fechaH_e As Date? = New Date?
            ' The audit note is added to the observations text first, so it is saved with the
            ' record.
            UpdateObservaciones(accion)
            ' An exit picker left at its MaxDate means no exit time, so fechaH_e stays null.
            If fechahora_eDateTimePicker2.Value <> fechahora_eDateTimePicker2.MaxDate Then
                fechaH_e = fechahora_eDateTimePicker2.Value
            End If
            If accion = "insert" Then
                ' The overtime text is parsed as a TimeSpan; for example, "01:30:00" becomes 1
                ' hour 30 minutes.
                clsM.insertHorario(personalListBox1.SelectedValue, fechahora_iDateTimePicker1.Value, fechaH_e, TimeSpan.Parse(HorasExtraMaskedTextBox.Text), observacionTextBox1.Text, AsistenciaCheckBox1.Checked)
            ElseIf accion = "update" Then
                clsM.UpdateHorario(CType(AsistDataGridView.CurrentRow.Cells(Me.id_horarioDataGridView.Name).Value, Integer), personalListBox1.SelectedValue, fechahora_iDateTimePicker1.Value, fechaH_e, TimeSpan.Parse(HorasExtraMaskedTextBox.Text), observacionTextBox1.Text, AsistenciaCheckBox1.Checked)
            End If
            habilitarControles()
            personalListBox1_SelectedIndexChanged(sender, e)
        End If
    End Sub

    Private Sub UpdateObservaciones(Accion As String)
        If Accion = "insert" Then
            ' New records get a timestamp followed by "ALTA MANUAL".
            observacionTextBox1.Text += clsM.FechaHora + " ALTA MANUAL" + vbCrLf
        ElseIf Accion = "update" Then
            Dim Ocambios As String = ""
            With AsistDataGridView.CurrentRow
                ' Each field is compared as text with the row's stored value. For each field that
                ' changed, the old value is logged; for example, a new entry time adds " FechIng:
                ' " plus the previous value. Overtime and observations are not compared.
                If fechahora_iDateTimePicker1.Value.ToString <> .Cells(Me.fechahora_iDataGridView.Name).Value.ToString Then
                    Ocambios += " FechIng: " + .Cells(Me.fechahora_iDataGridView.Name).Value.ToString
                End If
                If fechahora_eDateTimePicker2.Value.ToString <> .Cells(Me.fechahora_eDataGridView.Name).Value.ToString Then
                    Ocambios += " FechEgr: " + .Cells(Me.fechahora_eDataGridView.Name).Value.ToString
                End If
                If AsistenciaCheckBox1.Checked <> CType(.Cells(Me.asistenciaDataGridView.Name).Value, Boolean) Then
                    Ocambios &= " Asistencia: " & .Cells(Me.asistenciaDataGridView.Name).Value
                End If
            End With
            ' A note is added only if at least one of the compared fields changed.
            If Ocambios.Length > 0 Then
                observacionTextBox1.Text += clsM.FechaHora + " MODIFICACION MANUAL" + Ocambios + vbCrLf
            End If
        End If

    End Sub

    Private Sub CategoriaComboBox_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CategoriaComboBox.SelectedIndexChanged
        personalListBox1.DataSource = clsM.getPersonalBySectorCat(SectorComboBox.SelectedValue, CategoriaComboBox.SelectedValue)
    End Sub

    Private Sub AsistDataGridView_SelectionChanged(sender As Object, e As EventArgs) Handles AsistDataGridView.SelectionChanged
        Try
            With AsistDataGridView.CurrentRow
                ' A null date cell leaves the picker with its previous value.
                If .Cells(Me.fechahora_iDataGridView.Name).Value IsNot DBNull.Value Then
                    fechahora_iDateTimePicker1.Value = DateTime.Parse(.Cells(Me.fechahora_iDataGridView.Name).Value.ToString)
                End If
                If .Cells(Me.fechahora_eDataGridView.Name).Value IsNot DBNull.Value Then
                    fechahora_eDateTimePicker2.Value = DateTime.Parse(.Cells(Me.fechahora_eDataGridView.Name).Value.ToString)
                End If
                HorasExtraMaskedTextBox.Text = .Cells(Me.horas_extrasDataGridView.Name).Value.ToString
                AsistenciaCheckBox1.Checked = .Cells(Me.asistenciaDataGridView.Name).Value
                observacionTextBox1.Text = .Cells(Me.observacionesDataGridView.Name).Value.ToString
            End With
        Catch ex As Exception
            ' Errors, such as an empty grid with no CurrentRow, are shown to the user instead of
            ' being thrown.
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub EliminarToolStripButton_Click(sender As Object, e As EventArgs) Handles EliminarToolStripButton.Click
        If AsistDataGridView.CurrentRow Is Nothing Then Exit Sub
        ' The confirmation message names the person and the entry date of the record.
        If MessageBox.Show("Esta seguro que desea eliminar la asistencia de " + personalListBox1.Text + " del " & AsistDataGridView.CurrentRow.Cells(fechahora_iDataGridView.Name).Value, "Eliminar", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
            Try
                ' The record is deleted by the id_horario of the current row. Then the form
                ' returns to browse mode and reloads the grid.
                clsM.DeleteHorario(AsistDataGridView.CurrentRow.Cells(Me.id_horarioDataGridView.Name).Value)
                habilitarControles()
                personalListBox1_SelectedIndexChanged(sender, e)
            Catch ex As Exception
                MessageBox.Show(ex.Message)
            End Try
        End If

    End Sub

    Private Sub FrmAdministrarAsistencia_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub
End Class
