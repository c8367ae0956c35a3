Imports System.Reflection
Imports Recursos = DraveRen.My.Resources.Resources

''' <summary>
''' Cargar Horarios (FrmHorarios, FrmSelHorarios) and Asignar Horarios (FrmAsignarHorario).
''' </summary>
Public Class HorariosTests
    ''' <summary>
    ''' Looks in the day's panel on the first tab, named "Panel" plus the day, and returns the first
    ''' child whose name contains parte. First throws when no child matches, so a misspelled day or
    ''' part fails the test at once.
    ''' </summary>
    Private Shared Function Control(f As FrmHorarios, dia As String, parte As String) As Control
        Return f.TabPage1.Controls("Panel" & dia).Controls.Cast(Of Control).First(Function(c) c.Name.Contains(parte))
    End Function

    ''' <summary>
    ''' Sets one day's spans, "08:00-12:00", and answers its hours box.
    ''' </summary>
    Private Shared Function Horario(f As FrmHorarios, dia As String, ParamArray tramos As String()) As Decimal
        ' Span i (counting from zero) drives the controls numbered i+1, such as "Dia1", "Salida1"
        ' and "Entrada1" for the first span. "08:00-12:00" splits on '-' and ' ' into {"08:00",
        ' "12:00"}, and "20:00-04:00 Mar" gives a third part that names the exit day.
        For i As Integer = 0 To tramos.Length - 1
            Dim partes As String() = tramos(i).Split("-"c, " "c)
            ' An exit day may follow the times, as in "22:00-06:00 Mar". The exit is set before the
            ' entry, so that no step in between leaves a span that ends before it starts.
            Dim salida = DirectCast(Control(f, dia, "Dia" & (i + 1)), DomainUpDown)
            ' With no exit day given, the first three letters of the day are used, so "Lunes"
            ' looks up "Lun" and the span ends on the same day.
            salida.SelectedIndex = salida.Items.IndexOf(If(partes.Length > 2, partes(2), dia.Substring(0, 3)))
            ' Each pair is packed as "Name=hh:mm" and split back below. The array lists the exit
            ' first, which gives the order the comment above needs.
            For Each p In {"Salida" & (i + 1) & "=" & partes(1), "Entrada" & (i + 1) & "=" & partes(0)}
                Dim picker = DirectCast(Control(f, dia, p.Split("="c)(0)), DateTimePicker)
                ' Keeps the picker's date and replaces only its time of day, so "12:00" gives that
                ' date plus twelve hours.
                picker.Value = picker.Value.Date + TimeSpan.Parse(p.Split("="c)(1))
            Next
        Next
        ' The hours box is read only after every span is set. Two four-hour spans give 8.
        Return DirectCast(Control(f, dia, "Hora"), NumericUpDown).Value
    End Function

    ''' <summary>
    ''' The handler is registered before the search click because FrmSelHorarios opens from inside
    ''' that click. It searches by name, takes the first row and accepts. The count that comes back
    ''' is the number of day panels with any ticked box.
    ''' </summary>
    Private Shared Function Buscar(f As FrmHorarios, nombre As String, d As Dialogos) As Integer
        d.Al(Of FrmSelHorarios)(Sub(s)
                                   s.descripcionToolStripTextBox1.Text = nombre
                                   s.buscarToolStripButton1.PerformClick()
                                   s.turnosDataGridView1.Rows(0).Selected = True
                                   s.aceptarButton1.PerformClick()
                               End Sub)
        f.buscarButton5.PerformClick()
        Return f.TabPage1.Controls.OfType(Of Panel).Count(Function(p) p.Controls.OfType(Of CheckBox).Any(Function(c) c.Checked))
    End Function

    <Fact>
    Public Sub CargarGuardarYReabrirUnTurno()
        ' A unique name lets the lookups by nombre find only this shift.
        Dim nombre As String = Unico("M")
        Dim f As New FrmHorarios(0)
        Mostrar(f)
        Using d As New Dialogos
            f.descripcionTextBox1.Text = nombre
            ' Runs the validators as leaving the fields would. The empty-description test depends
            ' on this same call to raise its error.
            f.ValidateChildren()
            f.txtTolerancia.Text = "10"
            For Each dia In {"Lunes", "Martes", "Miercoles", "Jueves", "Viernes"}
                Assert.Equal(8D, Horario(f, dia, "08:00-12:00", "14:00-18:00"))
            Next
            f.guardarButton1.PerformClick()
            Assert.Equal({Recursos.ALTA_EXITOSA}, d.Mensajes)
            ' Finding the shift by name, type FIJO and tolerance 10 also checks that the type and
            ' tolerance were stored.
            Dim idTurno As Integer = Bd.Escalar("SELECT id_turno FROM turnos WHERE nombre=?p0 AND tipo='FIJO' AND minutos_tolerancia=10", nombre)
            ' Expects one row per weekday, each with its second span starting at 14:00.
            Assert.Equal(5L, Bd.Escalar("SELECT COUNT(*) FROM horarios WHERE id_turno=?p0 AND hora_desde2='14:00'", idTurno))

            ' Reopening the saved shift ticks five days and restores the tolerance text.
            Assert.Equal(5, Buscar(f, nombre, d))
            Assert.Equal("10", f.txtTolerancia.Text)
            ' Saving again with Friday unticked updates the same shift. Reopening then shows four
            ' days, the second save adds exactly one message, and only four rows keep a first-span
            ' day.
            f.ViernesCheckBox.Checked = False
            f.guardarButton1.PerformClick()
            Assert.Equal(4, Buscar(f, nombre, d))
            Assert.Equal(2, d.Mensajes.Count)
            Assert.Equal(4L, Bd.Escalar("SELECT COUNT(*) FROM horarios WHERE id_turno=?p0 AND dia_desde1 IS NOT NULL", idTurno))
        End Using
        f.Close()
    End Sub

    <Fact>
    Public Sub LasHorasCuentanLosTramosQuePasanLaMedianoche()
        Dim f As New FrmHorarios(0)
        Mostrar(f)
        Using d As New Dialogos
            ' 08:00-12:00 counts 4 hours and 20:00 to 04:00 on Tuesday counts 8, for a total of
            ' 12.
            Assert.Equal(12D, Horario(f, "Lunes", "08:00-12:00", "20:00-04:00 Mar"))
            ' Once the variable type is chosen, a night span from 22:00 to 06:00 the next day
            ' still counts 8 hours, and no message is shown.
            f.variableRadioButton2.Checked = True
            Assert.Equal(8D, Horario(f, "Martes", "22:00-06:00 Mie"))
            Assert.Empty(d.Mensajes)
        End Using
        f.Close()
    End Sub

    <Fact>
    Public Sub SinDescripcionNoSeGuarda()
        ' The row count is taken first so the test can show that nothing was inserted.
        Dim antes = Bd.Escalar("SELECT COUNT(*) FROM turnos")
        Dim f As New FrmHorarios(0)
        Mostrar(f)
        f.ValidateChildren()
        f.guardarButton1.PerformClick()
        Assert.Equal("Ingrese la descripcion del turno", f.ErrorProvider1.GetError(f.descripcionTextBox1))
        Assert.Equal(antes, Bd.Escalar("SELECT COUNT(*) FROM turnos"))
        f.Close()
        ' Closing must dispose the form even after a failed save.
        Assert.True(f.IsDisposed)
    End Sub

    <Fact>
    Public Sub LaToleranciaSoloTomaNumeros()
        Dim f As New FrmHorarios(0)
        Mostrar(f)
        ' Cleared so the text ends up holding only the accepted keys.
        f.txtTolerancia.Text = ""
        For Each tecla In "1a5"
            Dim e As New KeyPressEventArgs(tecla)
            ' OnKeyPress is protected, so reflection calls it to raise KeyPress. A handler that
            ' zeroes KeyChar rejects the key, so of "1", "a" and "5" the text ends as "15".
            GetType(Control).GetMethod("OnKeyPress", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(f.txtTolerancia, {e})
            ' Raising the event does not type anything, so an accepted key is appended by hand.
            If e.KeyChar <> Chr(0) Then f.txtTolerancia.AppendText(e.KeyChar)
        Next
        Assert.Equal("15", f.txtTolerancia.Text)
        f.Close()
    End Sub

    ''' <summary>
    ''' Ticks a checkbox cell as a mouse click does: the cell becomes current and its content is clicked.
    ''' </summary>
    Private Shared Sub Marcar(celda As DataGridViewCell)
        ' The cell is made current first, as a real click would, since the grid's handlers may
        ' read CurrentCell.
        celda.DataGridView.CurrentCell = celda
        ' OnCellContentClick is protected, so reflection calls it to raise CellContentClick for
        ' this column and row.
        GetType(DataGridView).GetMethod("OnCellContentClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(celda.DataGridView, {New DataGridViewCellEventArgs(celda.ColumnIndex, celda.RowIndex)})
    End Sub

    <Fact>
    Public Sub AsignarDosTurnosAUnaPersona()
        Dim idSector = Datos.Sector, idCategoria = Datos.Categoria
        Dim id = Datos.Persona(idSector, idCategoria)
        ' Two fixed shifts with tolerance 15 are inserted directly. The result of each insert is
        ' used as the new id_turno.
        Dim turnos = Enumerable.Range(1, 2).Select(Function(i) CInt(Bd.Ejecutar("INSERT INTO turnos (nombre, tipo, minutos_tolerancia) VALUES (?p0, 'FIJO', 15)", Unico("T")))).ToArray
        Dim f As New FrmAsignarHorario
        Mostrar(f)
        ' Reloads the person list for the sector and category, then ticks this person's selection
        ' cell.
        Dim editar = Sub()
                         ' Picking a value that is already selected loads nobody.
                         f.categoriaComboBox2.SelectedIndex = -1
                         f.sectorComboBox1.SelectedValue = idSector
                         f.categoriaComboBox2.SelectedValue = idCategoria
                         ' Single fails if the person is listed zero times or more than once.
                         Marcar(f.personalDataGridView1.Rows.Cast(Of DataGridViewRow).Single(Function(r) r.Cells(0).Value = id).Cells(f.SeleccionarColumn1.Name))
                     End Sub
        ' Finds a shift's row in the shifts grid by its id in the first column.
        Dim filaDe = Function(idTurno As Integer) f.turnosDataGridView2.Rows.Cast(Of DataGridViewRow).Single(Function(r) r.Cells(0).Value = idTurno)
        Using d As New Dialogos
            editar()
            For Each t In turnos
                Marcar(filaDe(t).Cells(f.asignarColumn1.Name))
            Next
            ' Saving links both shifts to the person. The stored ids, sorted, must equal turnos in
            ' its order.
            f.guardarToolStripButton1.PerformClick()
            Assert.Equal({Recursos.ALTA_EXITOSA}, d.Mensajes)
            Assert.Equal(turnos, Bd.Tabla("SELECT id_turno FROM personal_turnos WHERE id_personal=?p0 ORDER BY id_turno", id).Rows.Cast(Of DataRow).Select(Function(r) CInt(r(0))))

            ' Reloading the same person shows both shifts ticked.
            editar()
            Assert.True(turnos.All(Function(t) CBool(filaDe(t).Cells(f.asignarColumn1.Name).Value)))

            ' VER opens the shift; saving it there keeps its tolerance.
            d.Al(Of FrmHorarios)(Sub(h)
                                     h.ValidateChildren()
                                     h.guardarButton1.PerformClick()
                                 End Sub)
            ' A click on the VER column of the first shift's row opens FrmHorarios, where the
            ' handler saves. The tolerance must stay 15, as inserted.
            GetType(DataGridView).GetMethod("OnCellClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(f.turnosDataGridView2, {New DataGridViewCellEventArgs(f.verColumn1.Index, filaDe(turnos(0)).Index)})
            Assert.Equal(Recursos.ALTA_EXITOSA, d.Mensajes.Last)
            Assert.Equal(15, Bd.Escalar("SELECT minutos_tolerancia FROM turnos WHERE id_turno=?p0", turnos(0)))
        End Using
        f.Close()
    End Sub
End Class
