''' <summary>
''' A form for assigning holidays to staff members. Choosing a sector loads its staff into the list.
''' The grid holds every holiday with a tick column, and selecting a person ticks the holidays
''' already saved for them. The "all" checkbox ticks every row, and unticking it reloads the
''' person's saved ticks. Saving replaces that person's assignments inside one transaction on clsM:
''' it deletes them all, then inserts one row per ticked holiday.
''' </summary>
Public Class FrmAsignarFeriados
    Private clsM As New ClsManPersonalFeriados
    Private idpersonal As Integer


    Private Sub FrmAsignarFeriados_Load(sender As Object, e As EventArgs) Handles Me.Load
        Try
            SectorComboBox.DisplayMember = "nombre"
            SectorComboBox.ValueMember = "id_sector"
            SectorComboBox.DataSource = clsM.getSectores
            personalListBox1.ValueMember = "id_personal"
            personalListBox1.DisplayMember = "nya"
            ' Selecting the first sector fires SectorComboBox_SelectedIndexChanged, which fills
            ' personalListBox1 before its first item is selected below.
            SectorComboBox.SelectedIndex = 0

            ' Each holiday row starts with its tick column at 0, which reads as unticked.
            For Each dr As DataRow In clsM.getFeriadosForPersonal.Rows
                feriadosDataGridView1.Rows.Add(dr.Item("id_feriado"), 0, dr.Item("fecha"))
            Next
            If personalListBox1.Items.Count > 0 Then
                personalListBox1.SelectedIndex = 0
            End If
            ' When the setting is not local, the sector is fixed to the configured one and cannot
            ' be changed.
            If (Not My.Settings.local) Then
                SectorComboBox.SelectedValue = My.Settings.IdSector
                SectorComboBox.Enabled = False
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub personalListBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles personalListBox1.SelectedIndexChanged
        Try
            ' All ticks are cleared first so that ticks from the previously selected person do not
            ' carry over.
            For Each dr As DataGridViewRow In feriadosDataGridView1.Rows
                dr.Cells(asignadoColumn1.Name).Value = 0
            Next

            ' For each saved holiday, the grid is scanned for the row with the same id, and the
            ' scan stops at the first match.
            For Each dr As DataRow In clsM.getFeriadosAsignadosByPersonal(CInt(personalListBox1.SelectedValue)).Rows
                For Each drG As DataGridViewRow In feriadosDataGridView1.Rows
                    If dr.Item("id_feriado") = drG.Cells(idferiadoColumn1.Name).Value Then
                        drG.Cells(asignadoColumn1.Name).Value = True
                        Exit For
                    End If
                Next
            Next
            guardarButton3.Enabled = True
            ' If "all" is still checked, every row is ticked again after the reload.
            If (todosCheckBox1.CheckState = CheckState.Checked) Then
                todosCheckBox1_CheckedChanged(sender, e)
            End If
        Catch ex As Exception
            ' Save is disabled when loading fails, so a partly filled grid cannot replace the
            ' saved assignments.
            guardarButton3.Enabled = False
            MessageBox.Show(ex.Message, "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub todosCheckBox1_CheckedChanged(sender As Object, e As EventArgs) Handles todosCheckBox1.CheckedChanged
        If todosCheckBox1.Checked Then
            For Each dr As DataGridViewRow In feriadosDataGridView1.Rows

                dr.Cells(asignadoColumn1.Name).Value = True
            Next
        Else
            ' Unchecking "all" restores the saved ticks of the selected person.
            personalListBox1_SelectedIndexChanged(sender, e)
        End If
    End Sub

    Private Sub guardarButton3_Click(sender As Object, e As EventArgs) Handles guardarButton3.Click
        If MessageBox.Show("¿Esta seguro que desea guardar los cambios?", My.Resources.TXT_ATENCION,
                           MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.Yes Then
            Dim vidPersonal As Integer = CInt(personalListBox1.SelectedValue)

            ' The transaction starts before the delete, so a failure in any insert rolls back the
            ' delete as well.
            clsM.IniciarTrn()
            Try
                clsM.deleteFeriadosAsignados(vidPersonal)
                For Each dr As DataGridViewRow In feriadosDataGridView1.Rows
                    If CBool(dr.Cells(asignadoColumn1.Name).Value) Then
                        clsM.insertPersonalFeriados(vidPersonal, CInt(dr.Cells(idferiadoColumn1.Name).Value))
                    End If

                Next
                clsM.getTrn.Commit()
                MessageBox.Show(My.Resources.ALTA_EXITOSA, My.Resources.TXT_ATENCION, MessageBoxButtons.OK,
                                MessageBoxIcon.Information)
                personalListBox1_SelectedIndexChanged(sender, e)
                ' If "all" was checked, clearing it fires its handler, which reloads the person's
                ' saved ticks once more.
                todosCheckBox1.Checked = False
            Catch ex As Exception
                clsM.getTrn.Rollback()
                MessageBox.Show(ex.Message, "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End If
    End Sub

    Private Sub FrmAsignarFeriados_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub

    Private Sub SectorComboBox_SelectedIndexChanged(sender As Object, e As EventArgs) Handles SectorComboBox.SelectedIndexChanged
        ' Replacing the staff list can change its selection, which refreshes the grid for the new
        ' person.
        personalListBox1.DataSource = clsM.getPersonal(CInt(SectorComboBox.SelectedValue))
    End Sub
End Class
