Imports System.Reflection
Imports System.Windows.Forms.Calendar
Imports Recursos = DraveRen.My.Resources.Resources

''' <summary>
''' Calendario: variable shifts planned for a month and saved into horarios_variables.
''' </summary>
Public Class CalendarioTests
    ''' <summary>
    ''' These fields are shared by the calls to Abrir within one test. xUnit builds a new instance
    ''' for each test, so every test starts with fresh people.
    ''' </summary>
    Private idSector, idCategoria As Integer
    Private personas As Integer()

    ''' <summary>
    ''' Opens the calendar on a sector and category with three active people of their own.
    ''' </summary>
    Private Function Abrir(Optional cantidad As Integer = 3) As FrmCalendario
        ' The people are created only on the first call, so a test that reopens the form finds the
        ' same people and their saved shifts. cantidad matters only on that first call.
        If personas Is Nothing Then
            idSector = Datos.Sector
            idCategoria = Datos.Categoria
            personas = Enumerable.Range(1, cantidad).Select(Function(i) Datos.Persona(idSector, idCategoria)).ToArray
        End If
        Dim f As New FrmCalendario
        Mostrar(f)
        f.SectorComboBox.SelectedValue = idSector
        ' Picking a value that is already selected loads nobody.
        f.CategoriaComboBox.SelectedIndex = -1
        f.CategoriaComboBox.SelectedValue = idCategoria
        Return f
    End Function

    Private Shared Function Calendario(f As FrmCalendario) As Calendar
        ' The calendar control is reached by name through reflection, because the test has no
        ' typed field for it.
        Return Miembro(Of Calendar)(f, "calendar2")
    End Function

    Private Shared Sub HorasDeInicio(f As FrmCalendario, ParamArray horas As String())
        For Each h In horas
            ' Keeps the picker's date and replaces its time with h; for example, "14:00" gives
            ' that date at 14:00. Each click adds that start time to the list.
            f.HoraInicioDateTimePicker.Value = f.HoraInicioDateTimePicker.Value.Date + TimeSpan.Parse(h)
            f.AgregarButton.PerformClick()
        Next
    End Sub

    ''' <summary>
    ''' As the calendar does when the user clicks the item.
    ''' </summary>
    Private Shared Sub Seleccionar(f As FrmCalendario, item As CalendarItem)
        For Each otro As CalendarItem In Calendario(f).Items
            ' Clears every other selection, as a mouse click would, before the form's private
            ' handler is invoked directly.
            otro.Selected = otro Is item
        Next
        GetType(FrmCalendario).GetMethod("calendar2_ItemSelected", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(f, {Calendario(f), New CalendarItemEventArgs(item)})
    End Sub

    Private Function Guardados() As Long
        ' The ids are joined into the SQL text because one parameter cannot carry a list. They are
        ' integers from LastInsertedId.
        Return Bd.Escalar("SELECT COUNT(*) FROM horarios_variables WHERE id_personal IN (" & String.Join(",", personas) & ")")
    End Function

    <Fact>
    Public Sub GenerarGuardarReabrirYEditar()
        Dim f = Abrir()
        Dim calendar = Calendario(f)
        ' The calendar opens on the first day of the current month.
        Assert.Equal(New Date(Today.Year, Today.Month, 1), calendar.ViewStart)
        HorasDeInicio(f, "06:00", "14:00")
        f.HorasNumericUpDown.Value = 8
        f.DiasLaborablesNumericUpDown.Value = 5
        f.FrancosNumericUpDown.Value = 2
        f.GenerarButton.PerformClick()
        Dim generados As Integer = calendar.Items.Count
        ' Two start hours mean two shifts on the last day shown.
        Assert.Equal(2, calendar.Items.Where(Function(i) i.StartDate.Date = calendar.ViewEnd.Date).Count)
        ' Unsaved generated items are red. Starts at 06:00 and 14:00 both give hour Mod 8 = 6, and
        ' each Tag's exit is its start plus the eight hours set above.
        Assert.True(calendar.Items.All(Function(i) i.ForeColor = Color.Red AndAlso i.StartDate.Hour Mod 8 = 6 AndAlso DirectCast(i.Tag, Clshorarios_variables).salida = i.StartDate.AddHours(8)))
        Using d As New Dialogos
            f.guardarButton1.PerformClick()
            Assert.Equal({Recursos.ALTA_EXITOSA}, d.Mensajes)
        End Using
        ' Each generated item was saved as exactly one row.
        Assert.Equal(CLng(generados), Guardados())
        ' Another month and back: the saved shifts of the month shown are loaded.
        f.MesComboBox.SelectedValue = CStr(Today.Month Mod 12 + 1)
        f.MesComboBox.SelectedValue = CStr(Today.Month)
        Assert.Equal(generados, calendar.Items.Count)
        f.Close()

        ' Reopened, the stored shifts show once each; a reload keeps them once.
        f = Abrir()
        calendar = Calendario(f)
        f.RecargarListaToolStripMenuItem.PerformClick()
        Assert.Equal(generados, calendar.Items.Count)
        ' After reopening, every item has the colour of a stored shift and none has the red of an
        ' unsaved one.
        Assert.True(calendar.Items.All(Function(i) i.ForeColor = Color.Green))

        ' A new item where the selected one starts, one modified and one deleted, then saved.
        Dim items = calendar.Items.OrderBy(Function(i) i.StartDate).ToList
        Using d As New Dialogos
            Seleccionar(f, items(0))
            ' The action is registered before the click, because the item window is modal and the
            ' click only returns once the action has pressed Aceptar.
            d.Al(Of FrmItemCalendario)(Sub(i)
                                            ' The new item goes to the third person at items(0)'s
                                            ' start, so that start ends up with two stored shifts.
                                            i.personalComboBox1.SelectedValue = personas(2)
                                            i.aceptarButton1.PerformClick()
                                        End Sub)
            f.NuevoItemToolStripMenuItem.PerformClick()
            ' The item is found by its start time, not through items(1), so the test acts on
            ' whatever item the calendar now holds there.
            Seleccionar(f, calendar.Items.Single(Function(i) i.StartDate = items(1).StartDate))
            d.Al(Of FrmItemCalendario)(Sub(i)
                                            ' One hour more than the eight-hour shift gives the
                                            ' nine hours checked after saving.
                                            i.salidaDateTimePicker2.Value = i.salidaDateTimePicker2.Value.AddHours(1)
                                            i.aceptarButton1.PerformClick()
                                        End Sub)
            f.ModificarItemToolStripMenuItem.PerformClick()
            Seleccionar(f, calendar.Items.Single(Function(i) i.StartDate = items(2).StartDate))
            f.EliminarItemToolStripMenuItem.PerformClick()
            f.guardarButton1.PerformClick()
            Assert.Equal(Recursos.ALTA_EXITOSA, d.Mensajes.Last)
        End Using
        ' One item added and one deleted leave the total equal to the generated count.
        Assert.Equal(CLng(generados), Guardados())
        ' Checks each edit: two rows at the first start, a nine-hour exit at the second start, and
        ' none left at the third.
        Assert.Equal(2L, Bd.Escalar("SELECT COUNT(*) FROM horarios_variables WHERE entrada=?p0 AND id_personal IN (" & String.Join(",", personas) & ")", items(0).StartDate))
        Assert.Equal(items(1).StartDate.AddHours(9), Bd.Escalar("SELECT salida FROM horarios_variables WHERE entrada=?p0 AND id_personal IN (" & String.Join(",", personas) & ")", items(1).StartDate))
        Assert.Equal(0L, Bd.Escalar("SELECT COUNT(*) FROM horarios_variables WHERE entrada=?p0 AND id_personal IN (" & String.Join(",", personas) & ")", items(2).StartDate))
        f.Close()
    End Sub

    <Fact>
    Public Sub SinHoraDeInicioNoGeneraYSeCierra()
        Dim f = Abrir()
        ' With no start hours in the list, Generar creates no items.
        f.GenerarButton.PerformClick()
        Assert.Empty(Calendario(f).Items)
        f.Close()
        ' IsDisposed shows that Close destroyed the form, as it does for a form shown without
        ' ShowDialog.
        Assert.True(f.IsDisposed)
    End Sub

    <Fact>
    Public Sub QuienEstaDeFrancoNoTrabajaHastaCumplirlos()
        Dim f = Abrir()
        HorasDeInicio(f, "06:00", "14:00")
        f.DiasLaborablesNumericUpDown.Value = 5
        f.FrancosNumericUpDown.Value = 2
        ' The third person starts on the first of their two francos.
        f.PersonalDataGridView.Rows(2).Cells(f.AcumDataGridView.Name).Value = 5
        f.GenerarButton.PerformClick()
        Dim calendar = Calendario(f)
        ' Tag is late-bound here. This is the earliest day on which the third person works.
        Dim primerDia = calendar.Items.Where(Function(i) i.Tag.id_personal = personas(2)).Min(Function(i) i.StartDate.Date)
        ' The two francos fall on the first and second days of the view, so work starts on the
        ' third.
        Assert.Equal(calendar.ViewStart.AddDays(2), primerDia)
        Assert.True(calendar.Items.Where(Function(i) i.StartDate.Date < primerDia).All(Function(i) i.Tag.id_personal <> personas(2)))
        f.Close()
    End Sub

    <Fact>
    Public Sub GeneracionAutomaticaConUnaPersonaMasQueHorasDeInicio()
        Dim f = Abrir()
        Dim calendar = Calendario(f)
        Using d As New Dialogos
            ' Three start hours with three people break the rule that there must be one more
            ' person than start hours.
            HorasDeInicio(f, "06:00", "14:00", "22:00")
            f.btnGeneracionAutomatica.PerformClick()
            Assert.Equal({"La cantidad de personas debe ser igual a la cantidad de incio de horarios más 1."}, d.Mensajes)
            ' Removing one start hour leaves two hours for three people, which meets the rule.
            f.HorasInicioListBox.Items.RemoveAt(2)
            f.btnGeneracionAutomatica.PerformClick()
        End Using
        ' Every day of the month, each start hour once.
        Dim dias = (calendar.ViewEnd - calendar.ViewStart).Days + 1
        ' dias counts both ends of the view, so the 1st to the 31st gives 31; there are two shifts
        ' on each day.
        Assert.Equal(dias * 2, calendar.Items.Count)
        Assert.Equal(dias, calendar.Items.Select(Function(i) i.StartDate.Date).Distinct.Count)
        f.Close()
    End Sub

    <Fact>
    Public Sub LaSalidaSigueALaEntrada()
        ' limite_hora is set before the form is shown, so the exit follows the entry by eight
        ' hours.
        Dim f As New FrmItemCalendario With {.limite_hora = 8}
        Mostrar(f)
        f.salidaDateTimePicker2.Value = #2025-03-03 14:00#
        ' 20:00 plus eight hours crosses midnight into the next day.
        f.entradaDateTimePicker1.Value = #2025-03-03 20:00#
        Assert.Equal(#2025-03-04 04:00#, f.salidaDateTimePicker2.Value)
        f.Close()
    End Sub
End Class
