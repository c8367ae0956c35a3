' A Windows Forms screen lists, searches, adds, edits and deletes holiday records through the
' ClsManFeriados instance held in clsM. Every grid refresh goes through
' buscarToolStripButton1_Click, which is called on load, after save and delete, on Enter in the
' search box and when the date picker changes. Add and modify unlock the edit panel and set
' accion, and save reads that flag to choose insert or update. Selecting a grid row copies its
' description, date and id into the edit controls, so an update targets the last selected row.
Option Explicit On
Option Infer Off
Imports System.ComponentModel

Public Class FrmFeriados
    ''' <summary>
    ''' Holds "insert" or "update", set by the add and modify buttons and read by save to pick the
    ''' call.
    ''' </summary>
    Dim accion As String
    Dim idferiado As Integer

    ''' <summary>
    ''' Is set only inside the picker's ValueChanged handler, so the date-filter branch of the
    ''' search runs only for that event.
    ''' </summary>
    Dim fechaSel As Date = Nothing

    Dim clsM As New ClsManFeriados


    Private Sub agregarToolStripButton1_Click(sender As Object, e As EventArgs) Handles agregarToolStripButton1.Click
        accion = "insert"
        Panel2.Enabled = True
        agregarToolStripButton1.Enabled = False
        modificarToolStripButton2.Enabled = False
        guardarToolStripButton3.Enabled = True
        descripcionTextBox1.Clear()
        ' A new entry starts on the date clsM reports as today.
        fechaMonthCalendar1.SelectionStart = clsM.FechaHoy
    End Sub

    ''' <summary>
    ''' Fields are not loaded here; they already hold what the grid selection handler copied in.
    ''' </summary>
    Private Sub modificarToolStripButton2_Click(sender As Object, e As EventArgs) Handles modificarToolStripButton2.Click
        accion = "update"
        Panel2.Enabled = True
        agregarToolStripButton1.Enabled = False
        modificarToolStripButton2.Enabled = False
        guardarToolStripButton3.Enabled = True
    End Sub

    Private Sub guardarToolStripButton3_Click(sender As Object, e As EventArgs) Handles guardarToolStripButton3.Click
        ' ValidateChildren runs each Validating handler, so an empty description returns False and
        ' blocks the save; And evaluates both sides.
        If Me.ValidateChildren And fechaMonthCalendar1.SelectionStart <> Nothing Then
            Try
                ' Only month and day come from the calendar, and the year is FechaHoy's, so day 25
                ' of month 12 picked in any year is stored in the current year; day 29 of month 2
                ' throws when the current year is not a leap year, and the Catch below reports it.
                Dim fecha As Date = New Date(clsM.FechaHoy.Year, fechaMonthCalendar1.SelectionStart.Month, fechaMonthCalendar1.SelectionStart.Day)
                Dim descrip As String = descripcionTextBox1.Text
                If accion = "insert" Then
                    clsM.insertFeriado(fecha, descrip)
                ElseIf accion = "update" Then
                    clsM.updateFeriado(idferiado, fecha, descrip)
                End If
                MessageBox.Show(My.Resources.ALTA_EXITOSA, My.Resources.TXT_ATENCION,
                               MessageBoxButtons.OK, MessageBoxIcon.Information)
                limpiarFormulario()
                ' Refreshes the grid with whatever filter is currently typed or selected.
                buscarToolStripButton1_Click(sender, e)
            Catch ex As Exception
                MessageBox.Show(ex.Message, "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End If
    End Sub

    Private Sub cancelarToolStripButton4_Click(sender As Object, e As EventArgs) Handles cancelarToolStripButton4.Click
        limpiarFormulario()
    End Sub

    ''' <summary>
    ''' Returns to browse mode without clearing the field text.
    ''' </summary>
    Private Sub limpiarFormulario()
        agregarToolStripButton1.Enabled = True
        modificarToolStripButton2.Enabled = True
        guardarToolStripButton3.Enabled = False
        Panel2.Enabled = False
        ErrorProvider1.Clear()
    End Sub

    Private Sub descripcionToolStripTextBox1_KeyDown(sender As Object, e As KeyEventArgs) Handles descripcionToolStripTextBox1.KeyDown
        If e.KeyCode = Keys.Enter Then
            buscarToolStripButton1_Click(sender, e)
        End If
    End Sub

    Private Sub buscarToolStripButton1_Click(sender As Object, e As EventArgs) Handles buscarToolStripButton1.Click
        Try
            ' Description text takes priority over the date filter; with neither, all holidays
            ' load.
            If descripcionToolStripTextBox1.Text.Length > 0 Then
                feriadosDataGridView1.DataSource = clsM.getFeriadosByDesc(descripcionToolStripTextBox1.Text)
            ElseIf fechaSel <> Nothing Then
                feriadosDataGridView1.DataSource = clsM.getFeriadosByFecha(fechaDateTimePicker1.Value)
            Else
                feriadosDataGridView1.DataSource = clsM.getFeriados
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub fechaDateTimePicker1_ValueChanged(sender As Object, e As EventArgs) Handles fechaDateTimePicker1.ValueChanged
        ' The flag is raised only for this call and reset after it, so later refreshes ignore the
        ' picker.
        fechaSel = fechaDateTimePicker1.Value
        buscarToolStripButton1_Click(sender, e)
        fechaSel = Nothing
    End Sub

    Private Sub FrmFeriados_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        buscarToolStripButton1_Click(sender, e)
        Panel2.Enabled = False
    End Sub

    Private Sub FrmFeriados_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' AutoValidate EnableAllowFocusChange lets a form close with a field that fails validation;
        ' Mono refuses the close instead.
        e.Cancel = False
    End Sub

    Private Sub descripcionTextBox1_Validating(sender As Object, e As CancelEventArgs) Handles descripcionTextBox1.Validating
        If descripcionTextBox1.Text.Length = 0 Then
            ErrorProvider1.SetError(descripcionTextBox1, "Ingrese una descripcion para el dia feriado.")
            ' Cancelling keeps focus in the box and makes ValidateChildren return False.
            e.Cancel = True
        Else
            e.Cancel = False
            ErrorProvider1.SetError(descripcionTextBox1, Nothing)
        End If
    End Sub

    Private Sub feriadosDataGridView1_SelectionChanged(sender As Object, e As EventArgs) Handles feriadosDataGridView1.SelectionChanged
        ' The selection can change with no row selected, for example while the DataSource is
        ' replaced, so the row is read only when one exists.
        If feriadosDataGridView1.SelectedRows.Count > 0 Then
            descripcionTextBox1.Text = feriadosDataGridView1.CurrentRow.Cells(Me.descripcionColumn1.Name).Value
            fechaMonthCalendar1.SelectionStart = feriadosDataGridView1.CurrentRow.Cells(Me.fechaColumn1.Name).Value
            ' This id is what updateFeriado receives on the next save in update mode.
            idferiado = feriadosDataGridView1.CurrentRow.Cells(Me.idferiadoColumn1.Name).Value
        End If
    End Sub

    Private Sub EliminarToolStripButton_Click(sender As Object, e As EventArgs) Handles EliminarToolStripButton.Click
        Dim resultado As DialogResult
        If feriadosDataGridView1.SelectedRows.Count > 0 Then
            resultado = MessageBox.Show("¿Eliminar " & feriadosDataGridView1.CurrentRow.Cells(Me.descripcionColumn1.Name).Value & "?", "Eliminar",
                                           MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            If resultado = DialogResult.Yes Then
                Try
                    ' Deletes by the current row's id, then reloads the grid so the removed row
                    ' disappears.
                    clsM.delteFeriado(feriadosDataGridView1.CurrentRow.Cells(Me.idferiadoColumn1.Name).Value)
                    buscarToolStripButton1_Click(sender, e)
                Catch ex As Exception
                    MessageBox.Show(ex.Message)
                End Try
            End If

        End If
    End Sub
End Class
