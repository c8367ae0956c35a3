''' <summary>
''' Lets the user pick a sector, then a person, and edit that person's vacation date ranges in a
''' grid. Loading fills the sector combo, a sector change fills the personnel list, and picking a
''' person reloads the grid from clsM. Adding or removing a row locks the personnel group until Save
''' or Cancel, so unsaved grid edits can't be lost by switching person. Saving sends the whole grid
''' to clsM inside one transaction. Selecting a grid row shows its range on the calendar.
''' </summary>
Public Class FrmVacaciones
    Private clsM As New ClsManPersonalFeriados
    Private Sub FrmVacaciones_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            With Me.personalListBox
                .ValueMember = "id_personal"
                .DisplayMember = "nya"
            End With
            With Me.SectorComboBox
                .ValueMember = "id_sector"
                .DisplayMember = "nombre"
                .DataSource = clsM.getSector
            End With
            ' When the local setting is off, the sector is fixed to the configured IdSector and
            ' the combo is locked.
            If Not My.Settings.local Then
                SectorComboBox.SelectedValue = My.Settings.IdSector
                SectorComboBox.Enabled = False
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub personalListBox_SelectedIndexChanged(sender As Object, e As EventArgs) Handles personalListBox.SelectedIndexChanged
        If (personalListBox.SelectedItems.Count > 0) Then
            ' Clearing before refilling keeps rows of the previous person out; cells go in grid
            ' column order: id, start, end.
            Me.VacacionesDataGridView.Rows.Clear()
            For Each r As DataRow In clsM.getVacacionesForPersonal(personalListBox.SelectedValue).Rows
                Me.VacacionesDataGridView.Rows.Add(r("id_vacacion"), r("fecha_inicio"), r("fecha_fin"))
            Next
        End If
    End Sub

    Private Sub SectorComboBox_SelectedIndexChanged(sender As Object, e As EventArgs) Handles SectorComboBox.SelectedIndexChanged
        ' Only a positive sector id loads personnel.
        If (SectorComboBox.SelectedValue > 0) Then
            personalListBox.DataSource = clsM.getPersonalForSector(SectorComboBox.SelectedValue)
        End If
    End Sub

    Private Sub AgregarToolStripButton_Click(sender As Object, e As EventArgs) Handles AgregarToolStripButton.Click
        PersonalGroupBox.Enabled = False
        ' A null id marks a row not yet stored; its range is the calendar's current selection.
        VacacionesDataGridView.Rows.Add(DBNull.Value, MonthCalendar1.SelectionStart, MonthCalendar1.SelectionEnd)
    End Sub

    Private Sub QuitarToolStripButton_Click(sender As Object, e As EventArgs) Handles QuitarToolStripButton.Click
        If (Me.VacacionesDataGridView.SelectedRows.Count > 0) Then
            PersonalGroupBox.Enabled = False
            Me.VacacionesDataGridView.Rows.RemoveAt(VacacionesDataGridView.CurrentRow.Index)
        End If
    End Sub

    Private Sub CancelarToolStripButton_Click(sender As Object, e As EventArgs) Handles CancelarToolStripButton.Click
        PersonalGroupBox.Enabled = True
        ' Reloading the person's rows from clsM discards every unsaved add and removal.
        personalListBox_SelectedIndexChanged(sender, e)
    End Sub

    Private Sub GuardarToolStripButton_Click(sender As Object, e As EventArgs) Handles GuardarToolStripButton.Click
        ' IniciarTrn must run first, since getTrn is used for Commit or Rollback below. On failure
        ' the group stays locked, keeping the edits for another try.
        Me.clsM.IniciarTrn()
        Try
            Me.clsM.AltaVacacion(VacacionesDataGridView, personalListBox.SelectedValue)
            Me.clsM.getTrn.Commit()
            Me.PersonalGroupBox.Enabled = True
        Catch ex As Exception
            Me.clsM.getTrn.Rollback()
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub VacacionesDataGridView_SelectionChanged(sender As Object, e As EventArgs) Handles VacacionesDataGridView.SelectionChanged
        ' Under Mono, Rows.Add selects the new row before it holds its dates.
        If (Me.VacacionesDataGridView.SelectedRows.Count > 0) AndAlso VacacionesDataGridView.CurrentRow.Cells.Item(Me.fecha_inicioDataGridView.Name).Value IsNot Nothing Then
            ' Keeps the calendar showing the current row's range.
            Me.MonthCalendar1.SelectionStart = CType(VacacionesDataGridView.CurrentRow.Cells.Item(Me.fecha_inicioDataGridView.Name).Value, Date)
            Me.MonthCalendar1.SelectionEnd = CType(VacacionesDataGridView.CurrentRow.Cells.Item(Me.fecha_finDataGridView.Name).Value, Date)
        End If
    End Sub
End Class
