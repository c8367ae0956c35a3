''' <summary>
''' Administrar Asistencias and Procesar Asistencias.
''' </summary>
Public Class AsistenciasTests
    ''' <summary>
    ''' Inserts one clock record for the person and returns its id_horario, which Bd.Ejecutar takes
    ''' from LastInsertedId. The callers here ignore that id and find their rows by person and entry
    ''' time instead.
    ''' </summary>
    Private Shared Function Horario(id As Integer, entrada As Date, salida As Date) As Integer
        Return Bd.Ejecutar("INSERT INTO horario (fechahora_i, fechahora_e, id_personal) VALUES (?p0, ?p1, ?p2)", entrada, salida, id)
    End Function

    <Fact>
    Public Sub AdministrarAsistencias()
        ' Each run gets its own sector, category and two people, so rows left by earlier runs
        ' never appear in the lists this form fills. The second person never gets a clock record.
        Dim idSector = Datos.Sector, idCategoria = Datos.Categoria
        Dim id = Datos.Persona(idSector, idCategoria), sinFilas = Datos.Persona(idSector, idCategoria)
        ' Midnight on the first day of the current month: the code steps back Today.Day - 1 days,
        ' so on the 17th it goes back 16 days.
        Dim dia As Date = Today.AddDays(1 - Today.Day)
        ' A record from 08:00 to 17:00 on that day; the grid shows its worked time in the assert
        ' below.
        Horario(id, dia.AddHours(8), dia.AddHours(17))
        Dim f As New FrmAdministrarAsistencia
        Using d As New Dialogos
        f.Show()
        f.SectorComboBox.SelectedValue = idSector
        ' Picking a value that is already selected loads nobody.
        f.CategoriaComboBox.SelectedIndex = -1
        f.CategoriaComboBox.SelectedValue = idCategoria
        f.personalListBox1.SelectedValue = id
        ' Row 0 is this person's only record so far. 17:00 minus 08:00 gives the nine hours,
        ' written as hh:mm:ss.
        Assert.Equal("09:00:00", f.AsistDataGridView.Rows(0).Cells(f.horas_trabajadaDataGridView.Name).Value.ToString)

        ' A manual row; an exit left at the picker's maximum stores none.
        f.agregarToolStripButton1.PerformClick()
        f.fechahora_iDateTimePicker1.Value = dia.AddDays(1).AddHours(8)
        f.fechahora_eDateTimePicker2.Value = f.fechahora_eDateTimePicker2.MaxDate
        f.HorasExtraMaskedTextBox.Text = "00:30:00"
        f.AsistenciaCheckBox1.Checked = False
        f.guardarToolStripButton3.PerformClick()
        ' The row is found by person and entry time because the form does not expose the new id.
        ' Rows(0) throws if the save wrote nothing.
        Dim fila = Bd.Tabla("SELECT id_horario, fechahora_e, horas_extras, asistencia, observaciones FROM horario WHERE id_personal=?p0 AND fechahora_i=?p1", id, dia.AddDays(1).AddHours(8)).Rows(0)
        Assert.True(IsDBNull(fila("fechahora_e")))
        ' The TIME column comes back as a TimeSpan, so the typed 00:30:00 compares equal to 30
        ' minutes.
        Assert.Equal(TimeSpan.FromMinutes(30), fila("horas_extras"))
        Assert.False(CBool(fila("asistencia")))
        ' Only the end of the note is checked, so any text the program puts before it does not
        ' matter; the note ends with a CRLF.
        Assert.EndsWith("ALTA MANUAL" & vbCrLf, fila("observaciones"))

        ' The record is chosen by making a cell of its row current. Single fails the test unless
        ' exactly one grid row carries this id_horario.
        f.AsistDataGridView.CurrentCell = f.AsistDataGridView.Rows.Cast(Of DataGridViewRow).Single(Function(r) r.Cells(f.id_horarioDataGridView.Name).Value = fila("id_horario")).Cells(f.fechahora_iDataGridView.Name)
        f.modificarToolStripButton2.PerformClick()
        ' 16:00 the next day gives the record a real exit in place of the empty one.
        f.fechahora_eDateTimePicker2.Value = dia.AddDays(1).AddHours(16)
        f.guardarToolStripButton3.PerformClick()
        ' The row is read again by id, since the exit and the note changed and the entry did not.
        fila = Bd.Tabla("SELECT id_horario, fechahora_e, observaciones FROM horario WHERE id_horario=?p0", fila("id_horario")).Rows(0)
        Assert.Equal(dia.AddDays(1).AddHours(16), fila("fechahora_e"))
        Assert.Contains("MODIFICACION MANUAL FechEgr: ", fila("observaciones"))

        ' The row is looked up again by id, so the chosen cell belongs to the rows the grid holds
        ' after the save.
        f.AsistDataGridView.CurrentCell = f.AsistDataGridView.Rows.Cast(Of DataGridViewRow).Single(Function(r) r.Cells(f.id_horarioDataGridView.Name).Value = fila("id_horario")).Cells(f.fechahora_iDataGridView.Name)
        f.EliminarToolStripButton.PerformClick()
        ' Dialogos answers the confirmation with its default Respuesta, Yes, so the delete goes
        ' ahead and the count drops to zero.
        Assert.Contains(d.Mensajes, Function(m) m.StartsWith("Esta seguro que desea eliminar"))
        Assert.Equal(0L, Bd.Escalar("SELECT COUNT(*) FROM horario WHERE id_horario=?p0", fila("id_horario")))

        ' A person with no rows: nothing to delete or modify.
        f.personalListBox1.SelectedValue = sinFilas
        f.EliminarToolStripButton.PerformClick()
        f.modificarToolStripButton2.PerformClick()
        ' A disabled Guardar is how the test sees that neither button started an edit.
        Assert.False(f.guardarToolStripButton3.Enabled)
        End Using
        ' Close runs after the Using block has ended, so no Dialogos is left to answer a message
        ' box raised here.
        f.Close()
    End Sub

    ''' <summary>
    ''' A person on a FIJO shift, Monday to Friday 08:00-17:00, in a sector and category of their
    ''' own.
    ''' </summary>
    Private Shared Function PersonaConTurno(ByRef idSector As Integer, ByRef idCategoria As Integer) As Integer
        ' ByRef hands the new sector and category back to the caller alongside the person id that
        ' the function returns.
        idSector = Datos.Sector
        idCategoria = Datos.Categoria
        Dim id = Datos.Persona(idSector, idCategoria)
        ' Unico gives the shift a name that no earlier run used.
        Dim turno = Bd.Ejecutar("INSERT INTO turnos (nombre, tipo) VALUES (?p0, 'FIJO')", Unico("P"))
        For Each dia In {"Lunes", "Martes", "Miercoles", "Jueves", "Viernes"}
            ' One horarios row per weekday, each starting and ending on that same day from 08:00
            ' to 17:00. ?p1 is bound once and used twice.
            Bd.Ejecutar("INSERT INTO horarios (id_turno, dia_desde1, hora_desde1, dia_hasta1, hora_hasta1) VALUES (?p0, ?p1, '08:00', ?p1, '17:00')", turno, dia)
        Next
        ' Links the person to the shift. The insert names no columns, so it depends on the table's
        ' column order.
        Bd.Ejecutar("INSERT INTO personal_turnos VALUES (?p0, ?p1)", id, turno)
        Return id
    End Function

    <Fact>
    Public Sub ProcesarElMesPasado()
        Dim idSector, idCategoria As Integer
        Dim id = PersonaConTurno(idSector, idCategoria)
        Dim f As New FrmProcesarAsistencia
        ' Mostrar answers any message the form's Load shows.
        Mostrar(f)
        ' The test reads the form's proposed start date instead of computing one. The counts below
        ' treat that date as the first day of a month.
        Dim desde As Date = f.FechaDDateTimePicker.Value.Date
        ' The first Monday on or after desde. Exactly one of seven consecutive days is a Monday;
        ' for example, if desde is a Saturday, i = 2 gives it.
        Dim lunes As Date = Enumerable.Range(0, 7).Select(Function(i) desde.AddDays(i)).First(Function(d) d.DayOfWeek = DayOfWeek.Monday)
        ' Entering at 07:20 against the shift's 08:00 gives the 40 minutes of overtime checked
        ' below. The exit is exactly 17:00.
        Horario(id, lunes.AddHours(7).AddMinutes(20), lunes.AddHours(17))
        Using d As New Dialogos
            f.ProcesarButton.PerformClick()
            ' The completion notice is the only message expected; any other message fails the
            ' test.
            Assert.Equal({"Proceso Terminado!!"}, d.Mensajes)
        End Using
        Assert.Equal(TimeSpan.FromMinutes(40), Bd.Escalar("SELECT horas_extras FROM horario WHERE id_personal=?p0 AND DATE(fechahora_i)=?p1", id, lunes))
        ' Counts the weekdays in desde's month, starting at desde and running for DaysInMonth
        ' days. For example, a 31-day month that starts on a Saturday has 21.
        Dim laborables = Enumerable.Range(0, Date.DaysInMonth(desde.Year, desde.Month)).Select(Function(i) desde.AddDays(i)).Count(Function(d) d.DayOfWeek <> DayOfWeek.Saturday AndAlso d.DayOfWeek <> DayOfWeek.Sunday)
        ' Every weekday except the worked Monday should get an absence row at 08:00-17:00, hence
        ' laborables - 1. CLng is used because COUNT(*) comes back as a Long.
        Assert.Equal(CLng(laborables - 1), Bd.Escalar("SELECT COUNT(*) FROM horario WHERE id_personal=?p0 AND asistencia=0 AND TIME(fechahora_i)='08:00' AND TIME(fechahora_e)='17:00'", id))
        f.Close()
    End Sub

    <Fact>
    Public Sub ReglasDelProceso()
        Dim idSector, idCategoria As Integer
        Dim id = PersonaConTurno(idSector, idCategoria)
        ' March 2025: the 3rd is a Monday.
        Horario(id, #2025-03-03 07:20#, #2025-03-03 17:10#)
        Horario(id, #2025-03-04 08:25#, #2025-03-04 17:45#)
        Horario(id, #2025-03-07 08:40#, #2025-03-07 17:00#)
        ' Bd.Ejecutar returns the new id_feriado, which is then assigned to this person.
        Dim feriado = Bd.Ejecutar("INSERT INTO feriados (fecha, descripcion) VALUES ('2025-03-05', 'F')")
        Bd.Ejecutar("INSERT INTO feriados_personal VALUES (?p0, ?p1)", id, feriado)
        ' A one-day vacation on Thursday the 6th.
        Bd.Ejecutar("INSERT INTO vacaciones (fecha_inicio, fecha_fin, id_personal) VALUES ('2025-03-06', '2025-03-06', ?p0)", id)
        ' Drives the process class directly, without the form, so the range can start in February
        ' and end in March.
        Dim proceso As New ClsManProceso With {.FechaD = #2025-02-27#, .FechaH = #2025-03-10#, .IdSector = idSector, .IdCategoria = idCategoria}
        proceso.calcularAsistenciasFijos()
        ' Each row becomes "day hh:mm overtime tardanza attended". A NULL tardanza prints as
        ' empty, which is why the expected absence strings contain a double space.
        Dim filas = Bd.Tabla("SELECT DATE_FORMAT(fechahora_i, '%d %H:%i') AS i, horas_extras, tardanza, asistencia FROM horario WHERE id_personal=?p0 ORDER BY fechahora_i", id).Rows.Cast(Of DataRow).Select(Function(r) r("i") & " " & r("horas_extras").ToString & " " & r("tardanza").ToString & " " & CBool(r("asistencia"))).ToArray
        ' The range crosses the month end. Early 40 minutes counts, a late exit of 10 does not;
        ' 08:25 is inside the 30-minute window, 25 minutes late, and 45 minutes after the exit
        ' count; 08:40 is outside, so the 7th also gets its absence. The holiday (5th) and the
        ' vacation (6th) get none.
        Assert.Equal({"27 08:00 00:00:00  False", "28 08:00 00:00:00  False", "03 07:20 00:40:00 00:00:00 True", "04 08:25 00:45:00 00:25:00 True", "07 08:00 00:00:00  False", "07 08:40 00:00:00  True", "10 08:00 00:00:00  False"}, filas)
    End Sub
End Class
