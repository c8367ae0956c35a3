' Plans a month of shifts for the staff of one sector and category and shows each shift as an item
' in a Calendar control. The shared list ListaHorarios holds the shifts. getPersonalCargado fills
' it with stored shifts, either generator fills it with new ones, and editarItem adds or changes
' single entries. cargarCalendar then redraws the calendar from the list. Each entry carries a
' state letter: "N" for new, "M" for modified and "B" for removed. The save handler reads that
' letter to choose between insert, update and delete, using the connection and transaction that
' clsM supplies. Changing the month, year, sector or category reloads the staff grid and the
' stored shifts, and cargarCalendar locks the month and year until the form is cleared.
Imports AxSFEStandardLib
Imports System.Windows.Forms.Calendar
Imports MySql.Data
Imports MySql.Data.MySqlClient


Public Class FrmCalendario

    ''' <summary>
    ''' Supplies today's date, the sector, category and staff tables, the stored shifts of a month,
    ''' and the connection and transaction used when saving.
    ''' </summary>
    Private clsM As New ClsManCalendario
    ''' <summary>
    ''' Text built by calendar2_ItemSelected and shown by
    ''' MostrarDatosDelItemToolStripMenuItem_Click.
    ''' </summary>
    Dim duracion_horas As String
    ''' <summary>
    ''' The list entry that cargarCalendar put in the Tag of the last selected item; editing and
    ''' deleting change this entry's fields and state.
    ''' </summary>
    Dim HorarioSeleccionado As Clshorarios_variables
    ''' <summary>
    ''' Last selected calendar item; it is used for removal, for the info box, and as the default
    ''' start when creating a new item.
    ''' </summary>
    Dim itemCalendar As CalendarItem
    Private dt_horario As ClsTablaTemp
    ''' <summary>
    ''' Working set of shifts for the visible month; every redraw and every save walks this list.
    ''' </summary>
    Dim ListaHorarios As List(Of Clshorarios_variables)


    Private Sub FrmCalendario_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Try

            AnoComboBox.Items.Clear()
            ' Offers two years back through five years ahead of the current year.
            For i = clsM.FechaHoy.Year - 2 To clsM.FechaHoy.Year + 5
                AnoComboBox.Items.Add(i)
            Next

            With MesComboBox
                .DisplayMember = "mes"
                .ValueMember = "nro"
                .DataSource = FuncUtiles.getMeses()
            End With
            ' The value is set as a string to match the "nro" value member that getMeses provides.
            MesComboBox.SelectedValue = CStr(clsM.FechaHoy.Month)
            AnoComboBox.Text = clsM.FechaHoy.Year
            With SectorComboBox
                .ValueMember = "id_sector"
                .DisplayMember = "nombre"
                .DataSource = clsM.FillBySectores
            End With

            With CategoriaComboBox

                .ValueMember = "id_categoria"
                .DisplayMember = "descripcion"
                .DataSource = clsM.FillByCategorias
            End With

            GenerarButton.Enabled = False
            guardarButton1.Enabled = False

            ' Only the time of day is read from this picker later, so the fixed date does not
            ' matter.
            HoraInicioDateTimePicker.Value = DateTime.Parse("1900-01-01 06:00:00")

            Try
                ' Day 0 of the next month is the last day of this month: for February 2024,
                ' DateSerial(2024, 3, 0) gives 29 Feb, and for December the month 13 rolls into
                ' January, giving 31 Dec. If setting the start first throws, the catch sets the
                ' end first.
                calendar2.ViewStart = DateSerial(AnoComboBox.Text, MesComboBox.SelectedValue, 1)
                calendar2.ViewEnd = DateSerial(AnoComboBox.Text, MesComboBox.SelectedValue + 1, 0)
            Catch ex As Exception
                calendar2.ViewEnd = DateSerial(AnoComboBox.Text, MesComboBox.SelectedValue + 1, 0)
                calendar2.ViewStart = DateSerial(AnoComboBox.Text, MesComboBox.SelectedValue, 1)
            End Try

            SectorComboBox.SelectedValue = My.Settings.IdSector

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        Finally
            ' CambioFechaCalendar acts only once Tag is 1, so combo changes fired while the data
            ' sources are bound above do not reload anything. Finally sets the flag even when
            ' loading fails.
            MesComboBox.Tag = 1

            ' When the setting is not local, the sector stays fixed at My.Settings.IdSector.
            If My.Settings.local = False Then
                SectorComboBox.Enabled = False
            End If
        End Try
    End Sub

    Private Sub calendar2_ItemSelected(sender As Object, e As CalendarItemEventArgs) Handles calendar2.ItemSelected

        HorarioSeleccionado = New Clshorarios_variables
        HorarioSeleccionado = e.Item.Tag
        With HorarioSeleccionado
            Dim dif As New TimeSpan

            ' Example: entry 06:00 and exit 18:00 on the same day give "0 dias, 12 horas, 0 min.".
            dif = .salida.Subtract(.entrada)

            duracion_horas = dif.Days & " dias, " &
                             dif.Hours & " horas, " &
                                dif.Minutes & " min."
            ' Locking keeps the selected item from being dragged or resized; changes go through
            ' the edit dialog.
            e.Item.Locked = True
            itemCalendar = e.Item
        End With
    End Sub

    Private Sub EliminarItemToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EliminarItemToolStripMenuItem.Click
        Try
            ' The item leaves the view, but the entry stays in the list marked "B". The save then
            ' deletes it if it was stored (id above zero) and ignores it otherwise, and
            ' cargarCalendar no longer draws it.
            calendar2.Items.Remove(itemCalendar)

            HorarioSeleccionado.EstadoFila = "B"c
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub
    ''' <summary>
    ''' Rotates the grid's staff over the start times, day by day, across the visible month. The
    ''' same crew is kept for pairs of days, and the person left out shifts on every second day.
    ''' </summary>
    Private Sub GeneracionAutomatica()
        Dim y As Integer = 0
        Dim x As Integer = 0
        Dim semana As Integer = 0
        Dim cant_semanas As Integer = 2
        Dim hora_entrada As Object
        Dim HoraEntrada, ViewStart, ViewEnd, FechaTemporal As DateTime

        Me.calendar2.Font = New Font(Me.calendar2.Font.FontFamily, 8)

        ' Needs exactly one more person than there are start times, so someone is always off in
        ' each day's rotation.
        If (HorasInicioListBox.Items.Count + 1) = Me.PersonalDataGridView.Rows.Count Then
            calendar2.AllowNew = False
            calendar2.AllowItemEdit = False
            calendar2.AllowItemResize = False
            calendar2.AutoScroll = False
            Dim dt_personal As New DataTable
            dt_personal.TableName = "personal"
            dt_personal.Columns.Add("id")
            dt_personal.Columns.Add("nya")
            dt_personal.Columns.Add("acum")

            ' Copies the staff in the grid's current order; the up and down buttons set that
            ' order, and the rotation follows it.
            For Each r As DataGridViewRow In PersonalDataGridView.Rows
                dt_personal.Rows.Add(r.Cells(idpersonalColumn2.Name).Value, r.Cells(personal_nomColumn2.Name).Value, r.Cells(AcumDataGridView.Name).Value)
            Next

            calendar2.Items.Clear()

            ViewStart = calendar2.ViewStart
            ViewEnd = calendar2.ViewEnd
            y = 0
            x = y
            FechaTemporal = ViewStart
            ' semana counts days within a two-day block. A francos value of 1 starts the block
            ' half done, so the first day stands alone.
            semana = IIf(FrancosNumericUpDown.Value = 1, 1, 0)
            ListaHorarios = New List(Of Clshorarios_variables)
            ' x is the next person to assign, and y is the person who opens the current block.
            ' Example with A, B, C and start times 06:00 and 18:00: days 1 and 2 get A and B, days
            ' 3 and 4 get C and A, and days 5 and 6 get B and C.
            While FechaTemporal <= ViewEnd

                For Each hora_entrada In HorasInicioListBox.Items

                    ' The list entry is a time string such as "06:00:00". Only the hour, minute
                    ' and second of the parsed value are used below.
                    HoraEntrada = CDate(FechaTemporal.Year & "-" &
                                        FechaTemporal.Month & "-" &
                                        FechaTemporal.Day & " " & hora_entrada.ToString)
                    Dim nuevoHorario As New Clshorarios_variables
                    With nuevoHorario
                        .entrada = New DateTime(FechaTemporal.Year, FechaTemporal.Month, FechaTemporal.Day, HoraEntrada.Hour, HoraEntrada.Minute, HoraEntrada.Second)
                        ' The exit adds the shift length in hours, so a late start can end on the
                        ' next day.
                        .salida = New DateTime(FechaTemporal.Year, FechaTemporal.Month, FechaTemporal.Day, HoraEntrada.Hour, HoraEntrada.Minute, HoraEntrada.Second).AddHours(HorasNumericUpDown.Value)
                        .id_personal = dt_personal.Rows(x).Item("id")
                        .Nya = dt_personal.Rows(x).Item("nya")
                        .Color = "red"
                        .EstadoFila = "N"c
                    End With
                    ListaHorarios.Add(nuevoHorario)
                    ' Wraps back to the first person after the last row.
                    If x < PersonalDataGridView.Rows.Count - 1 Then
                        x = x + 1
                    Else
                        x = 0
                    End If
                Next

                FechaTemporal = FechaTemporal.AddDays(1)


                ' At the end of each block's first day, x returns to y so the next day repeats the
                ' same people. At the end of the second day, y moves to where the rotation
                ' stopped.
                If semana < (cant_semanas - 1) Then
                    semana += 1
                    x = y
                Else
                    semana = 0
                    y = x
                End If
                x = y

            End While
            cargarCalendar()
        Else
            MessageBox.Show("La cantidad de personas debe ser igual a la cantidad de incio de horarios más 1.", "Atención", MessageBoxButtons.OK, MessageBoxIcon.Information)

        End If
    End Sub

    ''' <summary>
    ''' Fills the month by walking the staff in order of their work counter. Each person works while
    ''' the counter is below the working-day limit, then rests for the number of francos visits.
    ''' </summary>
    Private Sub GenerarButton_Click(sender As Object, e As EventArgs) Handles GenerarButton.Click
        ' ValidateChildren fails when HorasInicioListBox is empty, through its Validating handler,
        ' so at least one start time exists below.
        If Me.ValidateChildren = True Then
            calendar2.AllowNew = False
            calendar2.AllowItemEdit = False
            calendar2.AllowItemResize = False
            calendar2.AutoScroll = False
            calendar2.Items.Clear()

            ' The first shift starts on the first visible day at the picker's time of day.
            Dim next_date As DateTime = CDate(calendar2.ViewStart.Year & "-" & calendar2.ViewStart.Month & "-" &
                                              calendar2.ViewStart.Day & " " & HoraInicioDateTimePicker.Value.TimeOfDay.ToString)
            ' Holds the previous shift's start for the time-of-day comparison further down.
            Dim next_date_aux As DateTime = next_date
            Dim dt_personal_ext As New DataTable
            dt_personal_ext.TableName = "personal"
            dt_personal_ext.Columns.Add("id")
            dt_personal_ext.Columns.Add("nya")
            ' Typed as Integer so that Select can sort on it numerically and the counter can be
            ' incremented and compared.
            dt_personal_ext.Columns.Add("acum", GetType(Integer))

            For Each r As DataGridViewRow In PersonalDataGridView.Rows


                dt_personal_ext.Rows.Add(r.Cells(idpersonalColumn2.Name).Value, r.Cells(personal_nomColumn2.Name).Value, r.Cells(AcumDataGridView.Name).Value)
            Next
            Dim contadorPers As Integer = 0
            ' Each pass re-sorts the staff by counter, so people with lower counters are placed
            ' first. The calendar is drawn only when the month-end exit below is reached within
            ' these 200 passes.
            For i = 1 To 200

                ' With a single start time, only the first person of each pass is set to that
                ' time. The others follow back to back from the previous shift's end: with 06:00
                ' and 8 hours, the shifts run 06–14, 14–22 and 22–06.
                If HorasInicioListBox.Items.Count = 1 Then contadorPers = 0

                For Each row As System.Data.DataRow In dt_personal_ext.Select("", "acum")
                    If HorasInicioListBox.Items.Count > 1 Then
                        ' With several start times, contadorPers picks the next one. Once every
                        ' start time of the day is used, it wraps to the first one and moves on
                        ' one day.
                        If contadorPers >= HorasInicioListBox.Items.Count Then
                            contadorPers = 0
                            next_date = next_date.AddDays(1)
                        End If

                        next_date = CDate(next_date.Year & "-" & next_date.Month & "-" & next_date.Day & " " & HorasInicioListBox.Items(contadorPers))

                    Else
                        If contadorPers = 0 Then
                            next_date = CDate(next_date.Year & "-" & next_date.Month & "-" & next_date.Day & " " & HorasInicioListBox.Items(contadorPers))
                            contadorPers = contadorPers + 1
                        End If
                    End If

                    Dim next_date_end As DateTime = next_date.AddHours(HorasNumericUpDown.Value)


                    ' A person whose counter has reached the working-day limit is resting and gets
                    ' no shift. With a single start time, their slot is still consumed, because
                    ' next_date advances anyway.
                    If CInt(row.Item("acum")) < DiasLaborablesNumericUpDown.Value AndAlso next_date < calendar2.ViewEnd.Date.AddDays(1) Then
                        ' The start-time index advances only when a shift is actually assigned, so
                        ' a resting person's slot goes to the next person.
                        If HorasInicioListBox.Items.Count > 1 Then contadorPers = contadorPers + 1


                        Dim nuevoHorario As New Clshorarios_variables
                        With nuevoHorario
                            .entrada = next_date
                            .salida = next_date_end
                            .id_personal = row.Item("id")
                            .Nya = row.Item("nya")
                            .Color = "red"
                            .EstadoFila = "N"c
                        End With
                        ListaHorarios.Add(nuevoHorario)


                    End If

                    If next_date.TimeOfDay < next_date_aux.TimeOfDay And contadorPers > 1 Then
                        next_date.AddDays(1)
                    End If

                    ' The next shift begins where this one ends, unless the next iteration resets
                    ' it to a start time.
                    next_date_aux = next_date
                    next_date = next_date_end

                    ' Generation stops at the midnight that ends the month's last day, and no
                    ' shift starts after it.
                    If next_date >= calendar2.ViewEnd.Date.AddDays(1) Then
                        cargarCalendar()
                        Exit Sub
                    End If
                    ' The counter grows on every visit, whether the person worked or rested.
                    row.Item("acum") = row.Item("acum") + 1

                    ' Example with 5 working days and 2 francos: visits at counters 0–4 get
                    ' shifts, visits at 5 and 6 are rest days, and the counter then returns to 0.
                    If CInt(row.Item("acum")) >= (DiasLaborablesNumericUpDown.Value + FrancosNumericUpDown.Value) Then
                        row.Item("acum") = 0
                    End If

                Next

            Next
        End If
    End Sub

    Private Sub cargarCalendar()
        Dim cmp As New CComparerClshorarios_variables
        ' The list is sorted first so the items are added in the comparer's order.
        ListaHorarios.Sort(cmp)
        For Each item In ListaHorarios
            ' Entries marked removed stay in the list for the save but are not drawn.
            If item.EstadoFila <> "B" Then
                Dim new_item = New CalendarItem(calendar2, item.entrada, item.salida, item.Nya)
                With new_item
                    ' The Tag links the item back to its list entry, which calendar2_ItemSelected
                    ' reads.
                    .Tag = item
                    ' Red marks generated entries; green marks stored or hand-edited ones.
                    If item.Color = "red" Then
                        .ForeColor = Color.Red
                    Else
                        .ForeColor = Color.Green
                    End If
                    calendar2.Items.Add(new_item)
                End With
            End If
        Next

        guardarButton1.Enabled = True
        GenerarButton.Enabled = False
        ' While shifts are on screen, the month and year are locked; limpiarFormulario unlocks
        ' them.
        AnoComboBox.Enabled = False
        MesComboBox.Enabled = False
    End Sub

    Private Sub calendar2_ItemDoubleClick(sender As Object, e As CalendarItemEventArgs) Handles calendar2.ItemDoubleClick
        ' Uses HorarioSeleccionado, which calendar2_ItemSelected set for this item.
        If e.Item.Selected = True Then
            editarItem("Modificar Item")

        End If
    End Sub

    Private Sub ModificarItemToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ModificarItemToolStripMenuItem.Click
        For Each item As CalendarItem In calendar2.Items
            If item.Selected = True Then
                editarItem("Modificar Item")
                Exit For
            End If
        Next

    End Sub

    ''' <summary>
    ''' Opens FrmItemCalendario to edit the selected entry or create one. It writes the result into
    ''' the list and then redraws the whole calendar from it, whether or not the user accepted the
    ''' dialog.
    ''' </summary>
    Private Sub editarItem(titulo As String, Optional isNew As Boolean = False)
        Dim frmitem As New FrmItemCalendario
        With frmitem
            .Text = titulo
            .limite_hora = HorasNumericUpDown.Value
            With .personalComboBox1

                .DisplayMember = "nya"
                .ValueMember = "id_personal"
                .DataSource = clsM.getPersonalBySectorCat(SectorComboBox.SelectedValue, CategoriaComboBox.SelectedValue)
            End With
            If isNew = False Then
                .personalComboBox1.Text = HorarioSeleccionado.Nya
                .entradaDateTimePicker1.Value = HorarioSeleccionado.entrada
                .salidaDateTimePicker2.Value = HorarioSeleccionado.salida
            Else
                .personalComboBox1.SelectedIndex = 0
                ' The default start for a new item is the selected calendar cell at midnight.
                ' Without a selected cell, it is the last selected item's start, and without
                ' either, the first visible day.
                If calendar2.SelectedElementStart Is Nothing AndAlso itemCalendar Is Nothing Then
                    .entradaDateTimePicker1.Value = calendar2.ViewStart
                    .salidaDateTimePicker2.Value = calendar2.ViewStart.AddHours(HorasNumericUpDown.Value)
                ElseIf calendar2.SelectedElementStart Is Nothing Then
                    .entradaDateTimePicker1.Value = itemCalendar.StartDate
                    .salidaDateTimePicker2.Value = itemCalendar.StartDate.AddHours(HorasNumericUpDown.Value)
                Else
                    .entradaDateTimePicker1.Value = calendar2.SelectedElementStart.Date
                    .salidaDateTimePicker2.Value = calendar2.SelectedElementStart.Date.AddHours(HorasNumericUpDown.Value)
                End If

            End If


            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                ' Item editing was turned off by calendar2_ItemClick; it is turned back on here
                ' after an accepted change.
                calendar2.AllowItemEdit = True
                If isNew = False Then
                    With HorarioSeleccionado
                        .id_personal = frmitem.personalComboBox1.SelectedValue
                        .Nya = frmitem.personalComboBox1.Text
                        .entrada = frmitem.entradaDateTimePicker1.Value
                        .salida = frmitem.salidaDateTimePicker2.Value
                        .Color = "green"
                        ' Any entry edited here becomes "M". A new entry that was never stored
                        ' still has id 0, so the save's insert branch is tried first and the entry
                        ' is still inserted.
                        If .EstadoFila <> "" Then .EstadoFila = "M"c
                    End With
                Else

                    Dim nuevoHorario As New Clshorarios_variables
                    With nuevoHorario
                        .id_personal = frmitem.personalComboBox1.SelectedValue
                        .Nya = frmitem.personalComboBox1.Text
                        .entrada = frmitem.entradaDateTimePicker1.Value
                        .salida = frmitem.salidaDateTimePicker2.Value
                        .Color = "green"
                        .EstadoFila = "N"c
                        ' Hand-made entries start as "N" with no id, so the next save inserts
                        ' them.
                        ListaHorarios.Add(nuevoHorario)
                    End With

                End If

            End If
        End With
        frmitem.Dispose()
        ' The calendar is redrawn from the list; cargarCalendar also locks the month and year
        ' again.
        calendar2.Items.Clear()
        cargarCalendar()
    End Sub

    Private Sub MostrarDatosDelItemToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles MostrarDatosDelItemToolStripMenuItem.Click
        Try
            ' If nothing has been selected yet, the null reference is caught and no box is shown.
            MessageBox.Show("Personal: " & itemCalendar.Text & vbNewLine & _
                            "Fecha de Inicio: " & HorarioSeleccionado.entrada.ToString() & vbNewLine & _
                            "Fecha de Fin: " & HorarioSeleccionado.salida.ToString() & vbNewLine & _
                            "Duracion: " & duracion_horas, "Datos de la Asignacion", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub calendar2_ItemClick(sender As Object, e As CalendarItemEventArgs) Handles calendar2.ItemClick
        ' Clicking an item never starts in-place editing or resizing; changes go through the
        ' dialog.
        calendar2.AllowItemResize = False
        calendar2.AllowItemEdit = False
    End Sub

    Private Sub NuevoItemToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles NuevoItemToolStripMenuItem.Click
        editarItem("Nuevo Item", True)

    End Sub


    Private Sub CambioFechaCalendar()
        ' Skipped until FrmCalendario_Load sets the Tag to 1.
        If MesComboBox.Tag = 1 Then

            Try
                calendar2.ViewStart = DateSerial(AnoComboBox.Text, MesComboBox.SelectedValue, 1)
                calendar2.ViewEnd = DateSerial(AnoComboBox.Text, MesComboBox.SelectedValue + 1, 0)

            Catch ex As Exception
                calendar2.ViewEnd = DateSerial(AnoComboBox.Text, MesComboBox.SelectedValue + 1, 0)
                calendar2.ViewStart = DateSerial(AnoComboBox.Text, MesComboBox.SelectedValue, 1)
            End Try
            ' A new month reloads the staff grid and that month's stored shifts.
            getPersonalCargado()

        End If
    End Sub

    Sub New()

        ' Llamada necesaria para el diseñador.
        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().

    End Sub

    Private Sub LimpiarCalendarioToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles LimpiarCalendarioToolStripMenuItem.Click
        limpiarFormulario()
    End Sub

    Private Sub calendar2_ItemCreating(sender As Object, e As CalendarItemCancelEventArgs) Handles calendar2.ItemCreating
        ' Calendar items cannot be created by typing on the control; new entries come only through
        ' the list.
        e.Cancel = True
    End Sub

    Private Sub calendar2_ItemDatesChanged(sender As Object, e As CalendarItemEventArgs) Handles calendar2.ItemDatesChanged
        ContextMenuStrip1.Visible = False
    End Sub

    Private Sub ContextMenuStrip1_Opening(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ContextMenuStrip1.Opening

        For Each dia As CalendarDay In calendar2.Days
            If dia.Selected = True Then
                ' The calendar shows days of the neighbouring months. The menu does not open if
                ' any selected day falls outside the viewed month.
                If dia.Date > calendar2.ViewEnd Or dia.Date < calendar2.ViewStart Then
                    e.Cancel = True
                    Return
                End If
            End If
        Next

    End Sub

    Private Sub getPersonalCargado()
        Try
            ' The grid is refilled with every staff member of the sector and category, each with a
            ' work counter of 0.
            PersonalDataGridView.Rows.Clear()

            For Each fila As System.Data.DataRow In clsM.getPersonalBySectorCat(SectorComboBox.SelectedValue, CategoriaComboBox.SelectedValue).Rows
                PersonalDataGridView.Rows.Add(fila.Item("id_personal"), fila.Item("nya"), 0)

            Next
            ' The list is replaced, so pending edits and removal marks are dropped.
            ListaHorarios = New List(Of Clshorarios_variables)
            calendar2.Items.Clear()
            Dim dttemp As DataTable = clsM.getPersonalCargado(SectorComboBox.SelectedValue, CategoriaComboBox.SelectedValue, MesComboBox.SelectedValue, AnoComboBox.Text)
            ' Stored shifts are drawn only when the month has some. Otherwise the month and year
            ' stay unlocked.
            If dttemp.Rows.Count > 0 Then

                For Each fila As System.Data.DataRow In dttemp.Rows
                    Dim id As Integer = fila.Item("id_horario_variable")
                    Dim entrada As DateTime = DateTime.Parse(fila.Item("entrada").ToString)
                    Dim salida As DateTime = DateTime.Parse(fila.Item("salida").ToString)
                    Dim id_personal As Integer = fila.Item("id_personal")
                    Dim nya As String = fila.Item("nya")
                    ListaHorarios.Add(New Clshorarios_variables(id, entrada, salida, id_personal, nya, "green"))
                Next
                cargarCalendar()

            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub

    Private Sub guardarButton1_Click(sender As Object, e As EventArgs) Handles guardarButton1.Click
        ' Nothing is saved while the list holds no entries.
        If ListaHorarios IsNot Nothing AndAlso ListaHorarios.Count > 0 Then
            Try
                For Each horario As Clshorarios_variables In ListaHorarios
                    ' An entry with no id that is not removed is inserted. A stored entry marked
                    ' "M" is updated, and one marked "B" is deleted. A new entry that was removed
                    ' before saving is skipped.
                    If horario.id_horario_variable = 0 And horario.EstadoFila <> "B" Then
                        horario.Insert(clsM.getConn, clsM.getTrn)
                    Else
                        If horario.EstadoFila = "M" Then
                            horario.Update(clsM.getConn, clsM.getTrn)
                        ElseIf horario.EstadoFila = "B" And horario.id_horario_variable > 0 Then
                            horario.Delete(clsM.getConn, clsM.getTrn)
                        End If
                    End If
                Next
                MessageBox.Show(My.Resources.ALTA_EXITOSA,
                My.Resources.TXT_ATENCION, MessageBoxButtons.OK, MessageBoxIcon.Information)
                ' After the list is cleared, limpiarFormulario finds no entries to mark.
                ListaHorarios.Clear()

                limpiarFormulario()
            Catch ex As Exception
                MessageBox.Show("Error al intentar guardar.",
                My.Resources.TXT_ATENCION, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try

        End If


    End Sub

    Private Sub limpiarFormulario()
        ' Entries are marked rather than removed, so stored shifts remain in the list. If
        ' GenerarButton then adds new shifts, a save deletes the stored ones (id above zero) and
        ' inserts the new ones. GeneracionAutomatica instead replaces the list, dropping these
        ' marks.
        For Each horario As Clshorarios_variables In ListaHorarios
            horario.EstadoFila = "B"c
        Next
        calendar2.Items.Clear()
        AnoComboBox.Enabled = True
        MesComboBox.Enabled = True
        guardarButton1.Enabled = False
        GenerarButton.Enabled = True
    End Sub

    Private Sub cancelarButton2_Click(sender As Object, e As EventArgs) Handles cancelarButton2.Click
        limpiarFormulario()
    End Sub

    Private Sub arribaButton1_Click(sender As Object, e As EventArgs) Handles arribaButton1.Click
        If PersonalDataGridView.SelectedRows.Count > 0 Then
            ' Moving a row changes the staff order that both generators read.
            Dim Position As Integer = PersonalDataGridView.CurrentRow.Index
            If Position > 0 Then

                Dim filaActual As DataGridViewRow = PersonalDataGridView.CurrentRow

                PersonalDataGridView.Rows.RemoveAt(Position)
                PersonalDataGridView.Rows.Insert(Position - 1, filaActual)
                PersonalDataGridView.Rows.Item(Position - 1).Selected = True
                ' Moves the current cell to the moved row so the next click moves the same person
                ' again.
                PersonalDataGridView.CurrentCell = PersonalDataGridView.Rows(Position - 1).Cells(1)

            End If
        End If
    End Sub

    Private Sub abajoButton2_Click(sender As Object, e As EventArgs) Handles abajoButton2.Click
        If PersonalDataGridView.SelectedRows.Count > 0 Then
            Dim Position As Integer = PersonalDataGridView.CurrentRow.Index
            If Position < (PersonalDataGridView.Rows.Count - 1) Then

                Dim filaActual As DataGridViewRow = PersonalDataGridView.CurrentRow

                PersonalDataGridView.Rows.RemoveAt(Position)
                PersonalDataGridView.Rows.Insert(Position + 1, filaActual)
                PersonalDataGridView.Rows.Item(Position + 1).Selected = True
                PersonalDataGridView.CurrentCell = PersonalDataGridView.Rows(Position + 1).Cells(1)
            End If
        End If
    End Sub

    Private Sub QuitarPersonalToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles QuitarPersonalToolStripMenuItem.Click
        For Each r As DataGridViewRow In PersonalDataGridView.SelectedRows
            PersonalDataGridView.Rows.RemoveAt(r.Index)
        Next

    End Sub

    Private Sub RecargarListaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RecargarListaToolStripMenuItem.Click
        getPersonalCargado()
    End Sub

    Private Sub SectorComboBox_SelectedIndexChanged(sender As Object, e As EventArgs) Handles SectorComboBox.SelectedIndexChanged
        ' A new sector or category reloads the staff and the month's stored shifts, and allows
        ' generating again.
        getPersonalCargado()
        GenerarButton.Enabled = True
    End Sub

    Private Sub CategoriaComboBox_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CategoriaComboBox.SelectedIndexChanged
        getPersonalCargado()
        GenerarButton.Enabled = True
    End Sub

    Private Sub MesComboBox_SelectedIndexChanged(sender As Object, e As EventArgs) Handles MesComboBox.SelectedIndexChanged
        CambioFechaCalendar()
    End Sub

    Private Sub AnoComboBox_SelectedIndexChanged(sender As Object, e As EventArgs) Handles AnoComboBox.SelectedIndexChanged
        CambioFechaCalendar()
    End Sub

    Private Sub AgregarButton_Click(sender As Object, e As EventArgs) Handles AgregarButton.Click
        ' Stores the time as a TimeSpan string such as "06:00:00". Both generators append it to a
        ' date string and parse the result. Duplicate times are accepted.
        HorasInicioListBox.Items.Add(HoraInicioDateTimePicker.Value.TimeOfDay.ToString)
    End Sub

    Private Sub FrmCalendario_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' AutoValidate EnableAllowFocusChange lets a form close with a field that fails validation;
        ' Mono refuses the close instead.
        e.Cancel = False
    End Sub

    Private Sub HorasInicioListBox_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles HorasInicioListBox.Validating
        ' GenerarButton_Click relies on this check through ValidateChildren to ensure at least one
        ' start time exists.
        If HorasInicioListBox.Items.Count = 0 Then
            ErrorProvider1.SetError(HorasInicioListBox, "Ingrese el horario de inicio al turno")
            e.Cancel = True
        Else
            ErrorProvider1.SetError(HorasInicioListBox, Nothing)
        End If
    End Sub

    Private Sub EliminarHoraToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EliminarHoraToolStripMenuItem.Click
        If HorasInicioListBox.Items.Count > 0 AndAlso HorasInicioListBox.SelectedIndex >= 0 Then
            HorasInicioListBox.Items.RemoveAt(HorasInicioListBox.SelectedIndex)
        End If
    End Sub

    Private Sub FrmCalendario_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub

    Private Sub btnGeneracionAutomatica_Click(sender As Object, e As EventArgs) Handles btnGeneracionAutomatica.Click
        GeneracionAutomatica()
    End Sub
End Class
