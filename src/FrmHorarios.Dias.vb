' Drives the day-by-day schedule editor of the shift form. Each weekday has a Panel in TabPage1
' holding a tick box, entry and exit pickers for up to two time segments, day selectors for where
' each segment ends, and an hours counter. Ticking a day calls mostrarPanel to show or hide that
' panel's controls, cargarHorario fills the panels from the stored rows of a shift, and
' CalcularTiempo recomputes each panel's hours whenever a picker or day selector changes. Saving
' opens a transaction on clsM, writes the shift and then every ticked day through insertHorario,
' and commits or rolls back as one unit. The dias map links the three-letter text in the day
' selectors to the full day names that panel names contain and that are sent to clsM, and each
' tick box's Tag carries that day's stored schedule id from loading to saving.
Partial Public Class FrmHorarios
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Data-access object used for loading and saving; the writes in guardarButton1_Click run
    ''' inside the transaction it opens with IniciarTrn and ends through getTrn.
    ''' </summary>
    Private clsM As New ClsManHorarios
    ''' <summary>
    ''' Maps three-letter day text ("Lun") to the full day name ("Lunes") and is filled in the
    ''' constructor. The full name finds a day's panel by a substring match on its name and is what
    ''' insertHorario sends for each segment's end day, so selector text outside these seven keys
    ''' makes the lookup throw.
    ''' </summary>
    Dim dias As New Dictionary(Of String, String)

    ''' <summary>
    ''' Shows or hides the controls of the first Panel in TabPage1 whose name contains nombre, the
    ''' full day name, and can fill them from a stored schedule row. It does nothing unless flag1 is
    ''' set. The tick box stays visible whatever estado is, so a hidden day can be ticked again. Its
    ''' Tag receives idhorario, or 0 when none is given, and insertHorario later passes that as the
    ''' schedule id. Text arguments left as Nothing leave the matching control's value unchanged.
    ''' </summary>
    Private Sub mostrarPanel(nombre As String, estado As Boolean, Optional idhorario As String = Nothing, Optional dia_desde1 As String = Nothing, Optional hora_desde1 As String = Nothing,
                             Optional dia_hasta1 As String = Nothing, Optional hora_hasta1 As String = Nothing, Optional dia_desde2 As String = Nothing, Optional hora_desde2 As String = Nothing,
                             Optional dia_hasta2 As String = Nothing, Optional hora_hasta2 As String = Nothing)
        If flag1 Then
            For Each objeto As Control In TabPage1.Controls
                If objeto.GetType() = GetType(Panel) And objeto.Name.Contains(nombre) Then

                    For Each Control_hijo As Control In objeto.Controls

                        ' Every child first takes its visibility from estado; the branches below
                        ' then override it for the tick box and for the second-segment controls.
                        Control_hijo.Visible = estado

                        If Control_hijo.Name.Contains("CheckBox") Then
                            Control_hijo.Visible = True
                            ' Assigning Checked raises CheckedChanged when the value changes, and
                            ' the day handlers call back into this method with the box's Tag as it
                            ' is at that moment.
                            DirectCast(Control_hijo, CheckBox).Checked = estado
                            If idhorario IsNot Nothing Then
                                DirectCast(Control_hijo, CheckBox).Tag = idhorario
                            Else
                                DirectCast(Control_hijo, CheckBox).Tag = 0
                            End If
                        End If


                        If Control_hijo.Name.Contains("Entrada1") Then
                            If hora_desde1 IsNot Nothing Then
                                DirectCast(Control_hijo, DateTimePicker).Text = hora_desde1
                            End If
                        End If


                        If Control_hijo.Name.Contains("Dia1") Then
                            ' The first segment's end day defaults to the panel's own day, e.g.
                            ' "Miercoles" gives "Mie"; a stored dia_hasta1 then replaces it with
                            ' its own first three letters.
                            DirectCast(Control_hijo, DomainUpDown).Text = nombre.Substring(0, 3)
                            If dia_hasta1 IsNot Nothing Then
                                DirectCast(Control_hijo, DomainUpDown).Text = dia_hasta1.Substring(0, 3)
                            End If
                        End If

                        If Control_hijo.Name.Contains("Salida1") Then
                            If hora_hasta1 IsNot Nothing Then
                                DirectCast(Control_hijo, DateTimePicker).Text = hora_hasta1
                            End If
                        End If

                        ' Second-segment controls are touched only while the panel is being shown,
                        ' and they stay visible only for a fixed shift, which has two segments.
                        If Control_hijo.Name.Contains("Entrada2") And estado Then
                            Control_hijo.Visible = fijoRadioButton1.Checked
                            If hora_desde2 IsNot Nothing Then
                                DirectCast(Control_hijo, DateTimePicker).Text = hora_desde2
                            End If
                        End If

                        If Control_hijo.Name.Contains("Dia2") And estado Then
                            DirectCast(Control_hijo, DomainUpDown).Visible = fijoRadioButton1.Checked
                            DirectCast(Control_hijo, DomainUpDown).Text = nombre.Substring(0, 3)
                            If dia_hasta2 IsNot Nothing Then
                                DirectCast(Control_hijo, DomainUpDown).Text = dia_hasta2.Substring(0, 3)
                            End If
                        End If

                        If Control_hijo.Name.Contains("Salida2") And estado Then
                            DirectCast(Control_hijo, DateTimePicker).Visible = fijoRadioButton1.Checked
                            If hora_hasta2 IsNot Nothing Then
                                DirectCast(Control_hijo, DateTimePicker).Text = hora_hasta2
                            End If
                        End If


                        ' The hours counter moves to x 608 when the fixed type shows both segments
                        ' and to x 357 otherwise.
                        If Control_hijo.Name.Trim.Substring(0, 4) = "Hora" And fijoRadioButton1.Checked Then
                            Control_hijo.Location = New Point(608, Control_hijo.Location.Y)

                        ElseIf Control_hijo.Name.Trim.Substring(0, 4) = "Hora" Then
                            Control_hijo.Location = New Point(357, Control_hijo.Location.Y)
                        End If

                    Next

                    ' Stops after the first panel whose name contains nombre, so one call changes
                    ' at most one panel.
                    Exit For
                End If
            Next
        End If
    End Sub

    Private Sub LunesCheckBox5_CheckedChanged(sender As Object, e As EventArgs) Handles LunesCheckBox.CheckedChanged
        ' Each day handler passes the full day name from dias and the box's own Tag, so the stored
        ' schedule id survives hiding and showing the panel.
        mostrarPanel(dias("Lun"), LunesCheckBox.Checked, LunesCheckBox.Tag)
    End Sub

    Private Sub MartesCheckBox4_CheckedChanged(sender As Object, e As EventArgs) Handles MartesCheckBox.CheckedChanged
        mostrarPanel(dias("Mar"), MartesCheckBox.Checked, MartesCheckBox.Tag)
    End Sub

    Private Sub MiercolesCheckBox3_CheckedChanged(sender As Object, e As EventArgs) Handles MiercolesCheckBox.CheckedChanged
        mostrarPanel(dias("Mie"), MiercolesCheckBox.Checked, MiercolesCheckBox.Tag)
    End Sub

    Private Sub JuevesCheckBox2_CheckedChanged(sender As Object, e As EventArgs) Handles JuevesCheckBox.CheckedChanged
        mostrarPanel(dias("Jue"), JuevesCheckBox.Checked, JuevesCheckBox.Tag)
    End Sub

    Private Sub ViernesCheckBox1_CheckedChanged(sender As Object, e As EventArgs) Handles ViernesCheckBox.CheckedChanged
        mostrarPanel(dias("Vie"), ViernesCheckBox.Checked, ViernesCheckBox.Tag)
    End Sub

    Private Sub sabadoCheckBox7_CheckedChanged(sender As Object, e As EventArgs) Handles SabadoCheckBox.CheckedChanged
        mostrarPanel(dias("Sab"), SabadoCheckBox.Checked, SabadoCheckBox.Tag)
    End Sub

    Private Sub domingoCheckBox6_CheckedChanged(sender As Object, e As EventArgs) Handles DomingoCheckBox.CheckedChanged
        mostrarPanel(dias("Dom"), DomingoCheckBox.Checked, DomingoCheckBox.Tag)
    End Sub


    Private Sub cancelarButton2_Click(sender As Object, e As EventArgs) Handles cancelarButton2.Click
        ' Yes clears the form and sets DialogResult to Cancel, which closes the form when it is
        ' shown modally. No resets DialogResult to None so the form stays open and gets focus
        ' back.
        If MessageBox.Show("¿Desea cancelar la carga de datos?", My.Resources.TXT_ATENCION, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
            limpiarFormulario()
            Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Else
            Me.DialogResult = Windows.Forms.DialogResult.None
            Me.Select()
        End If
    End Sub

    Private Sub guardarButton1_Click(sender As Object, e As EventArgs) Handles guardarButton1.Click
        ' Nothing is saved unless every child control passes validation.
        If Me.ValidateChildren Then
            Dim tipo As String

            If fijoRadioButton1.Checked Then
                tipo = "FIJO"
            Else
                tipo = "VARIABLE"
            End If
            ' Tolerance minutes default to 0 when the box is not numeric; numeric text is
            ' converted to Integer on assignment.
            Dim minutos As Integer = 0
            If IsNumeric(txtTolerancia.Text) Then
                minutos = txtTolerancia.Text
            End If
            ' The transaction opens before Try, so the shift row and every day row are committed
            ' or rolled back together. An exception thrown by IniciarTrn itself is not caught
            ' here.
            clsM.IniciarTrn()
            Try
                If accion = "update" Then
                    clsM.updateTurno(idturno, descripcionTextBox1.Text, tipo, minutos)

                Else
                    ' The new shift's id is kept in idturno so that insertHorario links the day
                    ' rows to it.
                    idturno = clsM.insertTurno(descripcionTextBox1.Text, tipo, minutos)
                End If

                ' The success message appears only when at least one day was ticked, but the
                ' commit runs either way.
                If insertHorario(idturno) Then
                    MessageBox.Show(My.Resources.ALTA_EXITOSA, My.Resources.TXT_ATENCION, MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
                clsM.getTrn.Commit()
                limpiarFormulario()
                Me.DialogResult = Windows.Forms.DialogResult.OK
            Catch ex As Exception
                ' Any failure in the writes, including day selector text that is not a key of
                ' dias, undoes the whole save and leaves the form filled so the user can correct
                ' it.
                clsM.getTrn.Rollback()
                MessageBox.Show(ex.Message, "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End If
    End Sub


    ''' <summary>
    ''' Walks every Panel in TabPage1, reads its tick box, pickers and day selectors, and writes one
    ''' schedule row for each ticked day through clsM.updateHorario. It uses the tick box's Tag as
    ''' the schedule id and its trimmed caption as the start day. It returns True when at least one
    ''' day was written, and leaves exceptions to the caller so the surrounding transaction can roll
    ''' back.
    ''' </summary>
    Private Function insertHorario(ByVal idturno As Integer) As Boolean
        Dim flag As Boolean = False
        Dim c As CheckBox
        Dim entrada1 As TimeSpan
        Dim dia1 As String = Nothing
        Dim salida1 As TimeSpan
        Dim entrada2 As TimeSpan?
        entrada2 = Nothing
        Dim dia2 As String = Nothing
        Dim salida2 As TimeSpan?
        salida2 = Nothing

        For Each objeto As Control In TabPage1.Controls
            If objeto.GetType() = GetType(Panel) Then
                ' Each panel starts with a new unchecked box, so a Panel without its own tick box
                ' writes nothing.
                c = New CheckBox
                For Each Control_hijo As Control In objeto.Controls

                    If Control_hijo.Name.Contains("CheckBox") Then
                        c = DirectCast(Control_hijo, CheckBox)
                    End If


                    If Control_hijo.Name.Contains("Entrada1") Then
                        entrada1 = DirectCast(Control_hijo, DateTimePicker).Value.TimeOfDay
                    End If


                    If Control_hijo.Name.Contains("Dia1") Then
                        dia1 = DirectCast(Control_hijo, DomainUpDown).Text
                    End If

                    If Control_hijo.Name.Contains("Salida1") Then
                        salida1 = DirectCast(Control_hijo, DateTimePicker).Value.TimeOfDay
                    End If

                    If Control_hijo.Name.Contains("Entrada2") Then
                        entrada2 = DirectCast(Control_hijo, DateTimePicker).Value.TimeOfDay
                    End If

                    If Control_hijo.Name.Contains("Dia2") Then
                        dia2 = DirectCast(Control_hijo, DomainUpDown).Text
                    End If

                    If Control_hijo.Name.Contains("Salida2") Then
                        salida2 = DirectCast(Control_hijo, DateTimePicker).Value.TimeOfDay
                    End If

                Next

                If c.Checked And fijoRadioButton1.Checked Then
                    ' Fixed shift: both segments are sent, and each end day is converted from
                    ' three-letter text to the full name through dias, e.g. "Mar" to "Martes".
                    clsM.updateHorario(idturno, c.Tag, c.Text.Trim, entrada1, dias(dia1), salida1, c.Text.Trim, entrada2, dias(dia2), salida2)
                    flag = True
                ElseIf c.Checked And variableRadioButton2.Checked Then
                    ' Variable shift: only the first segment is sent, and the second segment's
                    ' fields are passed as Nothing.
                    clsM.updateHorario(idturno, c.Tag, c.Text.Trim, entrada1, dias(dia1), salida1, Nothing, Nothing, Nothing, Nothing)
                    flag = True
                End If

            End If

        Next
        Return flag
    End Function

    Private Sub buscarButton5_Click(sender As Object, e As EventArgs) Handles buscarButton5.Click

        Dim f As New FrmSelHorarios
        ' With flag2 off, CalcularTiempo returns at once while loading fires picker and selector
        ' events. The flag is set back on after the dialog closes, whether or not a shift was
        ' chosen, and one recalculation then runs.
        flag2 = False
        If f.ShowDialog = Windows.Forms.DialogResult.OK Then
            idturno = f.idturno
            descripcionTextBox1.Text = f.nombre
            ' The shift type is compared without regard to case, and any value other than "fijo"
            ' selects a variable shift.
            If f.tipo.ToLower = "fijo" Then
                fijoRadioButton1.Checked = True
            Else
                variableRadioButton2.Checked = True
            End If

            txtTolerancia.Text = f.minutos_tolerancia
            ' From here on, a save updates the chosen shift instead of inserting a new one.
            accion = "update"
            cargarHorario(idturno)
        End If
        f.Dispose()
        descripcionTextBox1.Focus()
        descripcionTextBox1.SelectAll()
        flag2 = True
        CalcularTiempo()
    End Sub
    ''' <summary>
    ''' Fills the day panels from the rows that clsM.getHorario returns for idturno. All seven tick
    ''' boxes are unticked first, and through their handlers this hides any panel whose box was
    ''' ticked, so days with no row stay hidden. Each row then shows its panel through mostrarPanel,
    ''' found by the stored full day name in dia_desde1, and the row's id goes into the tick box Tag
    ''' for the next save.
    ''' </summary>
    Public Sub cargarHorario(ByVal idturno As Integer)

        LunesCheckBox.Checked = False
        MartesCheckBox.Checked = False
        MiercolesCheckBox.Checked = False
        JuevesCheckBox.Checked = False
        ViernesCheckBox.Checked = False
        SabadoCheckBox.Checked = False
        DomingoCheckBox.Checked = False
        Dim idhorario As Integer
        Dim dia_desde1 As String
        Dim hora_desde1 As String
        Dim dia_hasta1 As String
        Dim hora_hasta1 As String
        Dim dia_desde2 As String
        Dim hora_desde2 As String
        Dim dia_hasta2 As String
        Dim hora_hasta2 As String
        Dim estado As Boolean = True

        For Each hr As DataRow In clsM.getHorario(idturno).Rows
            ' Saving an edited shift clears dia_desde1 on all its rows first; the days left unticked
            ' keep it NULL and are not shown.
            If hr("dia_desde1") Is DBNull.Value Then Continue For
            idhorario = hr("id_horario")
            dia_desde1 = hr("dia_desde1")

            If hr("hora_desde1") IsNot DBNull.Value Then
                ' The TimeSpan becomes a Date on day one, formatted as the pickers show it
                ' ("hh:mm tt"), so that a DateTimePicker parses that text back.
                hora_desde1 = New Date(CType(hr("hora_desde1"), TimeSpan).Ticks).ToString("hh:mm tt")
            Else
                hora_desde1 = Nothing
            End If


            ' A row with no end day for its first segment leaves its panel hidden and its box
            ' unticked, though its first-segment values are still written into the controls.
            If hr("dia_hasta1") IsNot DBNull.Value Then
                dia_hasta1 = hr("dia_hasta1")
                estado = True
            Else
                dia_hasta1 = Nothing
                estado = False
            End If


            If hr("hora_hasta1") IsNot DBNull.Value Then
                ' A stored 17:45, for example, becomes "05:45 PM" under a culture that uses AM/PM
                ' designators.
                hora_hasta1 = New Date(CType(hr("hora_hasta1"), TimeSpan).Ticks).ToString("hh:mm tt")
            Else
                hora_hasta1 = Nothing
            End If


            If hr("dia_desde2") IsNot DBNull.Value Then
                dia_desde2 = hr("dia_desde2")
            Else
                dia_desde2 = Nothing
            End If

            If hr("hora_desde2") IsNot DBNull.Value Then
                hora_desde2 = New Date(CType(hr("hora_desde2"), TimeSpan).Ticks).ToString("hh:mm tt")
            Else
                hora_desde2 = Nothing
            End If

            If hr("dia_hasta2") IsNot DBNull.Value Then
                dia_hasta2 = hr("dia_hasta2")
            Else
                dia_hasta2 = Nothing
            End If

            If hr("hora_hasta2") IsNot DBNull.Value Then
                hora_hasta2 = New Date(CType(hr("hora_hasta2"), TimeSpan).Ticks).ToString("hh:mm tt")
            Else
                hora_hasta2 = Nothing
            End If

            ' dia_desde1 is used twice: to find the panel by name and as the start-day argument.
            mostrarPanel(dia_desde1, estado, idhorario, dia_desde1, hora_desde1, dia_hasta1, hora_hasta1, dia_desde2, hora_desde2, dia_hasta2, hora_hasta2)
        Next

    End Sub
    ''' <summary>
    ''' Returns the form to a new-shift state: no shift id or action, fixed type, zero tolerance,
    ''' Monday to Friday shown and the weekend hidden. mostrarPanel is called without an id, so
    ''' every tick box's Tag is set to 0.
    ''' </summary>
    Private Sub limpiarFormulario()
        idturno = 0
        accion = ""
        buscarButton5.Enabled = True
        descripcionTextBox1.Clear()
        fijoRadioButton1.Checked = True
        txtTolerancia.Text = "0"

        mostrarPanel(dias("Lun"), True)
        mostrarPanel(dias("Mar"), True)
        mostrarPanel(dias("Mie"), True)
        mostrarPanel(dias("Jue"), True)
        mostrarPanel(dias("Vie"), True)
        mostrarPanel(dias("Sab"), False)
        mostrarPanel(dias("Dom"), False)
        ' Recalculates the hours for the reset values; it does nothing while flag2 is off.
        CalcularTiempo()
    End Sub

    ''' <summary>
    ''' An idturno above 0 opens the form in update mode for that shift, but this constructor does
    ''' not load the shift's rows.
    ''' </summary>
    Public Sub New(Optional ByVal idturno As Integer = 0)

        ' dias is filled before InitializeComponent so that any handler raised while designer code
        ' sets control properties can already look up day names.
        dias.Add("Lun", "Lunes")
        dias.Add("Mar", "Martes")
        dias.Add("Mie", "Miercoles")
        dias.Add("Jue", "Jueves")
        dias.Add("Vie", "Viernes")
        dias.Add("Sab", "Sabado")
        dias.Add("Dom", "Domingo")

        ' Llamada necesaria para el diseñador.
        InitializeComponent()

        Me.idturno = idturno

        If idturno > 0 Then
            accion = "update"
        End If

    End Sub

    Private Sub Entrada1DateTimePicker1_ValueChanged(sender As Object, e As EventArgs) Handles Entrada1DateTimePicker1.ValueChanged _
        , Entrada1DateTimePicker2.ValueChanged, Entrada1DateTimePicker3.ValueChanged, Entrada1DateTimePicker4.ValueChanged, Entrada1DateTimePicker5.ValueChanged,
        Entrada1DateTimePicker6.ValueChanged,
        Entrada1DateTimePicker7.ValueChanged, Entrada2DateTimePicker.ValueChanged, Entrada2DateTimePicker1.ValueChanged, Entrada2DateTimePicker2.ValueChanged, Entrada2DateTimePicker3.ValueChanged,
        Entrada2DateTimePicker4.ValueChanged, Entrada2DateTimePicker5.ValueChanged, Entrada2DateTimePicker7.ValueChanged, Salida1DateTimePicker1.ValueChanged, Salida1DateTimePicker2.ValueChanged, Salida1DateTimePicker3.ValueChanged,
        Salida1DateTimePicker4.ValueChanged, Salida1DateTimePicker5.ValueChanged, Salida1DateTimePicker6.ValueChanged, Salida1DateTimePicker7.ValueChanged, Salida2DateTimePicker.ValueChanged, Salida2DateTimePicker1.ValueChanged,
        Salida2DateTimePicker2.ValueChanged, Salida2DateTimePicker3.ValueChanged, Salida2DateTimePicker4.ValueChanged, Salida2DateTimePicker5.ValueChanged, Salida2DateTimePicker7.ValueChanged, Dia1DomainUpDown1.SelectedItemChanged,
        Dia1DomainUpDown2.SelectedItemChanged, Dia1DomainUpDown3.SelectedItemChanged, Dia1DomainUpDown4.SelectedItemChanged, Dia1DomainUpDown5.SelectedItemChanged, Dia1DomainUpDown6.SelectedItemChanged, Dia1DomainUpDown7.SelectedItemChanged, Dia2DomainUpDown.SelectedItemChanged,
        Dia2DomainUpDown1.SelectedItemChanged, Dia2DomainUpDown2.SelectedItemChanged, Dia2DomainUpDown3.SelectedItemChanged, Dia2DomainUpDown4.SelectedItemChanged, Dia2DomainUpDown5.SelectedItemChanged, Dia2DomainUpDown7.SelectedItemChanged
        ' A change in any panel's time picker or end-day selector recomputes the hours of every
        ' panel.
        CalcularTiempo()
    End Sub

    Private Sub txtTolerancia_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtTolerancia.KeyPress
        ' The character that FuncUtiles.contDecimal returns replaces the typed key.
        e.KeyChar = FuncUtiles.contDecimal(txtTolerancia, e.KeyChar, True)
    End Sub

    ''' <summary>
    ''' Recomputes each day panel's hours counter from its pickers and end-day selectors, and is
    ''' skipped entirely while flag2 is off. A panel counts only when its name without "Panel" is
    ''' one of the full names in dias, e.g. "LunesPanel". DateDiff returns whole hours, so the
    ''' one-decimal rounding keeps whole numbers. Any exception, such as a result outside the
    ''' counter's Minimum and Maximum, ends the loop and shows one generic message, leaving later
    ''' panels unchanged.
    ''' </summary>
    Private Sub CalcularTiempo()
        If flag2 Then
            Dim entrada1 As Date
            Dim salida1 As Date
            Dim entrada2 As Date
            Dim salida2 As Date
            Dim checkbox1 As String = ""
            Dim dia1 As String = ""
            Dim dia2 As String = ""
            Dim cantHoras As New NumericUpDown
            Dim listaCheckbox As New List(Of String)
            Try
                For Each objeto As Control In TabPage1.Controls
                    If objeto.GetType() = GetType(Panel) And dias.ContainsValue(objeto.Name.Replace("Panel", "")) Then

                        For Each Control_hijo As Control In objeto.Controls

                            If Control_hijo.Name.Contains("CheckBox") Then
                                ' checkbox1 takes the panel's day name from the box name, e.g.
                                ' "LunesCheckBox" gives "Lunes", so its first three letters can be
                                ' compared with the end-day text.
                                checkbox1 = DirectCast(Control_hijo, CheckBox).Name.Replace("CheckBox", "")
                                If listaCheckbox.Contains(checkbox1) Then
                                    Continue For
                                End If
                            End If


                            If Control_hijo.Name.Contains("Entrada1") Then
                                entrada1 = DirectCast(Control_hijo, DateTimePicker).Value
                            End If


                            If Control_hijo.Name.Contains("Salida1") Then
                                salida1 = DirectCast(Control_hijo, DateTimePicker).Value
                            End If

                            If Control_hijo.Name.Contains("Entrada2") Then
                                entrada2 = DirectCast(Control_hijo, DateTimePicker).Value
                            End If

                            If Control_hijo.Name.Contains("Salida2") Then
                                salida2 = DirectCast(Control_hijo, DateTimePicker).Value
                            End If

                            If Control_hijo.Name.Contains("Dia1") Then
                                dia1 = DirectCast(Control_hijo, DomainUpDown).Text
                            End If

                            If Control_hijo.Name.Contains("Dia2") Then
                                dia2 = DirectCast(Control_hijo, DomainUpDown).Text
                            End If

                            If Control_hijo.Name.Contains("Hora") Then
                                cantHoras = DirectCast(Control_hijo, NumericUpDown)
                            End If

                        Next
                        ' When the first segment ends on a different day from the panel's, the
                        ' exit time moves 24 hours later before counting. With both pickers on the
                        ' same date, 22:00 to 06:00 becomes 22:00 to 06:00 the next day, which is
                        ' 8 hours.
                        If dia1 <> checkbox1.Substring(0, 3) Then
                            salida1 = DateAdd(DateInterval.Hour, 24, salida1)
                            Dim horas As New Decimal(DateDiff(DateInterval.Hour, entrada1, salida1))
                            cantHoras.Value = Decimal.Round(horas, 1)
                            salida1 = Nothing
                        End If

                        ' When a fixed shift's second segment ends on a different day from its
                        ' first, the second exit moves 24 hours later and the hours of both
                        ' segments are added.
                        If dia2 <> dia1 And fijoRadioButton1.Checked Then
                            salida2 = DateAdd(DateInterval.Hour, 24, salida2)
                            Dim horas As New Decimal(DateDiff(DateInterval.Hour, entrada1, salida1) + DateDiff(DateInterval.Hour, entrada2, salida2))
                            cantHoras.Value = Decimal.Round(horas, 1)
                            salida2 = Nothing
                        End If

                        ' When both segments end on the panel's own day, a fixed shift adds the
                        ' two segments (08:00 to 12:00 plus 14:00 to 18:00 gives 8), while a
                        ' variable shift counts only the first.
                        If dia1 = checkbox1.Substring(0, 3) And dia2 = dia1 Then
                            Dim horas As Decimal
                            If fijoRadioButton1.Checked Then
                                horas = New Decimal(DateDiff(DateInterval.Hour, entrada1, salida1) + DateDiff(DateInterval.Hour, entrada2, salida2))
                            Else
                                horas = New Decimal(DateDiff(DateInterval.Hour, entrada1, salida1))
                            End If
                            cantHoras.Value = Decimal.Round(horas, 1)
                        End If


                    Else


                    End If
                Next
            Catch ex As Exception
                MessageBox.Show("Ha ocurrido un error con la asignacion de los horarios, Controle los datos.")
            End Try
        End If
    End Sub

End Class
