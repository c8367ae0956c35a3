Imports Recursos = DraveRen.My.Resources.Resources

''' <summary>
''' Gestionar Feriados, Asignar Feriados and Gestionar Vacaciones.
''' </summary>
Public Class FeriadosTests
    Private Shared Function Feriado(fecha As Date) As Integer
        ' Unico keeps each holiday's description unique across runs.
        Return Bd.Ejecutar("INSERT INTO feriados (fecha, descripcion) VALUES (?p0, ?p1)", fecha, Unico("FERIADO "))
    End Function

    <Fact>
    Public Sub GestionarFeriados()
        Dim texto As String = Unico("DIA DEL TRABAJADOR ")
        Dim f As New FrmFeriados
        Mostrar(f)
        Using d As New Dialogos
            f.agregarToolStripButton1.PerformClick()
            f.descripcionTextBox1.Text = texto
            ' The holiday is picked in 2020, yet the id below is looked up in the current year, so
            ' the test expects the saved date to carry Now.Year.
            f.fechaMonthCalendar1.SelectionStart = New Date(2020, 5, 1)
            f.guardarToolStripButton3.PerformClick()
            Assert.Equal({Recursos.ALTA_EXITOSA}, d.Mensajes)
            Dim id As Integer = Bd.Escalar("SELECT id_feriado FROM feriados WHERE descripcion=?p0 AND fecha=?p1", texto, New Date(Now.Year, 5, 1))

            ' Substring(8) drops the first eight characters, so the search works on part of the
            ' description.
            f.descripcionToolStripTextBox1.Text = texto.Substring(8)
            f.buscarToolStripButton1.PerformClick()
            Assert.Equal(1, f.feriadosDataGridView1.RowCount)
            f.descripcionToolStripTextBox1.Text = ""
            ' With the text cleared and May 1 chosen, the grid is filtered by date.
            f.fechaDateTimePicker1.Value = New Date(Now.Year, 5, 1)
            Dim fila = f.feriadosDataGridView1.Rows.Cast(Of DataGridViewRow).Single(Function(r) r.Cells(f.idferiadoColumn1.Name).Value = id)
            ' DayOfYear lets rows from any year match, as long as they fall on the same day of the
            ' year.
            Assert.True(f.feriadosDataGridView1.Rows.Cast(Of DataGridViewRow).All(Function(r) CDate(r.Cells(f.fechaColumn1.Name).Value).DayOfYear = New Date(Now.Year, 5, 1).DayOfYear))

            ' The row is chosen by making one of its cells current before Modificar is clicked.
            f.feriadosDataGridView1.CurrentCell = fila.Cells(f.descripcionColumn1.Name)
            f.modificarToolStripButton2.PerformClick()
            f.descripcionTextBox1.Text = texto & " X"
            f.guardarToolStripButton3.PerformClick()
            Assert.Equal(texto & " X", Bd.Escalar("SELECT descripcion FROM feriados WHERE id_feriado=?p0", id))

            f.descripcionToolStripTextBox1.Text = texto
            ' texto is still part of the changed description, so the search finds the row that has
            ' " X" added.
            f.buscarToolStripButton1.PerformClick()
            f.feriadosDataGridView1.Rows(0).Selected = True
            ' Dialogos answers the confirmation with Yes, so the delete goes ahead.
            f.EliminarToolStripButton.PerformClick()
            Assert.StartsWith("¿Eliminar", d.Mensajes.Last)
            Assert.Equal(0L, Bd.Escalar("SELECT COUNT(*) FROM feriados WHERE id_feriado=?p0", id))

            ' A holiday needs its description.
            f.agregarToolStripButton1.PerformClick()
            f.guardarToolStripButton3.PerformClick()
            ' Saving without a description leaves the error on the text box, not in a message box.
            Assert.Equal("Ingrese una descripcion para el dia feriado.", f.ErrorProvider1.GetError(f.descripcionTextBox1))
        End Using
        f.Close()
        Assert.True(f.IsDisposed)
    End Sub

    <Fact>
    Public Sub AsignarFeriados()
        Dim idSector = Datos.Sector
        Dim id = Datos.Persona(idSector), otro = Datos.Persona(idSector)
        Dim feriados = {Feriado(#2020-07-09#), Feriado(#2020-07-10#)}
        Dim f As New FrmAsignarFeriados
        Mostrar(f)
        ' Finds a holiday's row by the id in column 0 and returns its assigned cell. Single fails
        ' if the holiday is not listed exactly once.
        Dim marcado = Function(idFeriado As Integer) f.feriadosDataGridView1.Rows.Cast(Of DataGridViewRow).Single(Function(r) r.Cells(0).Value = idFeriado).Cells(f.asignadoColumn1.Name)
        Using d As New Dialogos
            f.SectorComboBox.SelectedValue = idSector
            f.personalListBox1.SelectedValue = id
            For Each fe In feriados
                marcado(fe).Value = True
            Next
            f.guardarButton3.PerformClick()
            Assert.Equal(Recursos.ALTA_EXITOSA, d.Mensajes.Last)
        End Using
        ' Ordering by id matches the array, whose ids were created in that order.
        Assert.Equal(feriados, Bd.Tabla("SELECT id_feriado FROM feriados_personal WHERE id_personal=?p0 ORDER BY id_feriado", id).Rows.Cast(Of DataRow).Select(Function(r) CInt(r(0))))

        f.personalListBox1.SelectedValue = otro
        ' For the other person, the cell holds 0, meaning not assigned.
        Assert.Equal(0, marcado(feriados(0)).Value)
        f.personalListBox1.SelectedValue = id
        ' FormattedValue is what the check box shows, and it is True for each assigned holiday.
        Assert.True(feriados.All(Function(fe) True.Equals(marcado(fe).FormattedValue)))
        f.todosCheckBox1.Checked = True
        Assert.True(f.feriadosDataGridView1.Rows.Cast(Of DataGridViewRow).All(Function(r) True.Equals(r.Cells(f.asignadoColumn1.Name).FormattedValue)))
        f.Close()
    End Sub

    <Fact>
    Public Sub GestionarVacaciones()
        Dim idSector = Datos.Sector
        Dim id = Datos.Persona(idSector)
        Dim f As New FrmVacaciones
        Mostrar(f)
        f.SectorComboBox.SelectedValue = idSector
        f.personalListBox.SelectedValue = id
        Dim agregarYGuardar = Sub(desde As Date)
                                  ' Ten days from desde, counting both ends.
                                  f.MonthCalendar1.SelectionRange = New SelectionRange(desde, desde.AddDays(9))
                                  f.AgregarToolStripButton.PerformClick()
                                  f.GuardarToolStripButton.PerformClick()
                              End Sub
        ' Each stored period is written as MMdd-MMdd, in order of start date and separated by
        ' commas.
        Dim guardadas = Function() String.Join(",", Bd.Tabla("SELECT fecha_inicio, fecha_fin FROM vacaciones WHERE id_personal=?p0 ORDER BY fecha_inicio", id).Rows.Cast(Of DataRow).Select(Function(r) CDate(r(0)).ToString("MMdd") & "-" & CDate(r(1)).ToString("MMdd")))
        agregarYGuardar(#2021-01-04#)
        ' The grid shows the stored periods again.
        f.CancelarToolStripButton.PerformClick()
        agregarYGuardar(#2021-02-01#)
        ' Both saves are kept: January 4 to 13 and February 1 to 10.
        Assert.Equal("0104-0113,0201-0210", guardadas())
        f.VacacionesDataGridView.Rows(0).Selected = True
        f.VacacionesDataGridView.CurrentCell = f.VacacionesDataGridView.Rows(0).Cells(1)
        ' The first row, holding the January period, is selected and made current before it is
        ' removed.
        f.QuitarToolStripButton.PerformClick()
        f.GuardarToolStripButton.PerformClick()
        Assert.Equal("0201-0210", guardadas())
        f.Close()
    End Sub
End Class
