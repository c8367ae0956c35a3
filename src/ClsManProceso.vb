' Builds attendance results for a date range. For each expected shift, it either marks the
' employee present and writes lateness and out-of-schedule time onto the matching clock record,
' or, when no record is near and the day is neither an assigned holiday nor a vacation, it inserts
' an absent record. calcularAsistenciasFijos derives shifts from weekly turn schedules, and
' calcularAsistenciasVariables reads them from active horarios_variables rows. Both follow one
' sequence: isPresente stores the matched record id in _idHorario, and getTardanza,
' getHorasFueraHorario, UpdateTardanza and UpdateHsExtra all act on that id, so isPresente must
' run first for each shift.
Imports MySql.Data.MySqlClient

Public Class ClsManProceso
    Inherits ClsManPrincipal

    ''' <summary>
    ''' Written only by isPresente, for every shift checked. Zero means no clock record matched, and
    ''' the update methods then target id_horario 0.
    ''' </summary>
    Private _idHorario As Integer

    Property IdCategoria As Integer
    Property IdSector As Integer
    ''' <summary>
    ''' calcularAsistenciasFijos uses only the date parts of FechaD and FechaH, both inclusive.
    ''' calcularAsistenciasVariables compares entrada against them as full date-times, so a time of
    ''' day on FechaH excludes later entries that day.
    ''' </summary>
    Property FechaD As Date
    Property FechaH As Date
    ReadOnly Property IdHorario() As Integer
        Get
            Return _idHorario
        End Get
    End Property

    ''' <summary>
    ''' The progress bar counts personnel-turn rows, not days. One step covers every day of the
    ''' range for that employee.
    ''' </summary>
    Public Sub calcularAsistenciasFijos(Optional Progress As ProgressBar = Nothing)

        Using Command As New MySqlCommand
            With Command
                .Connection = getConn
                .CommandText = "SELECT t.id_turno,p.id_personal,nombre,tipo FROM personal p
 JOIN personal_turnos pt ON pt.id_personal=p.id_personal
 JOIN turnos t ON t.id_turno=pt.id_turno
 WHERE 1=1"
                ' The filter is applied only when both ids are positive. Otherwise every
                ' personnel-turn pairing in the database is processed.
                If Me.IdCategoria > 0 And Me.IdSector > 0 Then
                    .CommandText += " AND id_sector=?id_sector AND id_categoria=?id_categoria"
                    .Parameters.AddWithValue("?id_sector", IdSector)
                    .Parameters.AddWithValue("?id_categoria", IdCategoria)
                End If
                Dim DataAdapter As New MySqlDataAdapter(Command)
                Dim Dt As New DataTable
                DataAdapter.Fill(Dt)
                If Progress IsNot Nothing Then
                    Progress.Value = 0
                    Progress.Maximum = Dt.Rows.Count
                End If
                For Each Row As DataRow In Dt.Rows
                    If Progress IsNot Nothing Then
                        Progress.Value += 1
                    End If
                    ' Lets the form repaint and move the progress bar while the loop holds the UI
                    ' thread.
                    Application.DoEvents()

                    ' Counts down from FechaH's date to FechaD's date, one day at a time, across
                    ' month ends. Example: the 3rd to the 10th gives days 10 down to 3. If FechaH
                    ' is earlier than FechaD, the loop does nothing.
                    For i As Integer = (Me.FechaH.Date - Me.FechaD.Date).Days To 0 Step -1
                        Dim FechaProgramada As Date = Me.FechaD.Date.AddDays(i)
                        Dim CmdHorarios As New MySqlCommand
                        With CmdHorarios
                            .Connection = getConn
                            ' VARIABLE turns read only slot 1. Other types read both slots: the
                            ' UNION renames slot 2 into the slot-1 columns, so each slot becomes
                            ' its own row and goes through the same checks below.
                            If Row("tipo") = "VARIABLE" Then
                                .CommandText = "SELECT p.id_personal,dia_desde1+1 as dia_desde1,CONVERT(TIME(hora_desde1),CHAR) as hora_desde1,dia_hasta1+1 as dia_hasta1,CONVERT(TIME(hora_hasta1),CHAR) as hora_hasta1, dia_desde2,hora_desde2,dia_hasta2,hora_hasta2 FROM personal p
 JOIN personal_turnos pt ON pt.id_personal=p.id_personal
 JOIN turnos t ON t.id_turno=pt.id_turno
 JOIN horarios h ON h.id_turno=t.id_turno
 WHERE NOT ISNULL(dia_desde1) AND t.id_turno=?id_turno AND p.id_personal=?id_personal"
                            Else
                                .CommandText = " SELECT p.id_personal,dia_desde2+1 as dia_desde1,CONVERT(TIME(hora_desde2),CHAR) as hora_desde1,dia_hasta2+1 as dia_hasta1,CONVERT(TIME(hora_hasta2),CHAR) as hora_hasta1, dia_desde1 as dia_desde2,hora_desde1 as hora_desde2,dia_hasta1 as dia_hasta2,hora_hasta1 as hora_hasta2 FROM personal p
 JOIN personal_turnos pt ON pt.id_personal=p.id_personal
 JOIN turnos t ON t.id_turno=pt.id_turno
 JOIN horarios h ON h.id_turno=t.id_turno
 WHERE NOT ISNULL(dia_desde1) AND t.id_turno=?id_turno AND p.id_personal=?id_personal
 UNION
SELECT p.id_personal,dia_desde1+1 as dia_desde1,CONVERT(TIME(hora_desde1),CHAR) as hora_desde1,dia_hasta1+1 as dia_hasta1,CONVERT(TIME(hora_hasta1),CHAR) as hora_hasta1, dia_desde2,hora_desde2,dia_hasta2,hora_hasta2 FROM personal p
 JOIN personal_turnos pt ON pt.id_personal=p.id_personal
 JOIN turnos t ON t.id_turno=pt.id_turno
 JOIN horarios h ON h.id_turno=t.id_turno
 WHERE NOT ISNULL(dia_desde1) AND t.id_turno=?id_turno AND p.id_personal=?id_personal
"
                            End If

                            .Parameters.AddWithValue("?id_turno", Row("id_turno"))
                            .Parameters.AddWithValue("?id_personal", Row("id_personal"))
                            Dim DataAdapterHs As New MySqlDataAdapter(CmdHorarios)
                            Dim DataTable As New DataTable
                            DataAdapterHs.Fill(DataTable)
                            For Each Hsrow As DataRow In DataTable.Rows
                                If IsNumeric(Hsrow("dia_desde1")) Then
                                    ' Weekday with vbSunday gives 1 for Sunday through 7 for
                                    ' Saturday, and the query added 1 to the stored day. So a
                                    ' stored 2 becomes 3 and matches only Tuesdays.
                                    If Weekday(FechaProgramada, vbSunday) = CInt(Hsrow("dia_desde1")) Then
                                        ' Start and end are built as text from the scheduled date
                                        ' plus the slot times, so both first fall on the same
                                        ' calendar date.
                                        Dim FechaD As Date = CDate(FechaProgramada.Date & " " & Hsrow("hora_desde1"))
                                        Dim FechaH As Date = CDate(FechaProgramada.Date & " " & Hsrow("hora_hasta1"))
                                        'si la fechaH es mayor a la fechaD suma un dia a la fechaH
                                        If CInt(Hsrow("dia_desde1")) < CInt(Hsrow("dia_hasta1")) Then
                                            ' Example: a slot from day 5 at 22:00 to day 6 at
                                            ' 06:00 ends at 06:00 the next morning instead of
                                            ' before its start.
                                            FechaH = FechaH.AddDays(1)
                                        End If

                                        ' Besides answering, isPresente sets _idHorario, which the
                                        ' else branch relies on to update the matched record.
                                        If Not isPresente(CInt(Hsrow("id_personal")), FechaD) Then
                                            If Not isFeriado(CInt(Hsrow("id_personal")), FechaD) And
                                                Not isVacacion(CInt(Hsrow("id_personal")), FechaD) Then
                                                'da de alta un horario ausente
                                                AltaHorario(FechaD, FechaH, False, CInt(Hsrow("id_personal")))
                                            End If
                                        Else
                                            'calcula tardanza y hs ex
                                            UpdateTardanza(CDate(getTardanza(FechaD)))
                                            ' UpdateHsExtra overwrites horas_extras instead of
                                            ' adding to it, so reprocessing the same range
                                            ' recomputes the value.
                                            UpdateHsExtra(getHorasFueraHorario(FechaD, FechaH))
                                        End If

                                    End If
                                End If
                            Next
                        End With
                    Next
                Next

            End With
        End Using

    End Sub

    ''' <summary>
    ''' Always filters by IdSector and IdCategoria, with no zero check. Each row is one shift with
    ''' its own entrada and salida, so there is no per-day loop, and the present/absent logic
    ''' matches calcularAsistenciasFijos.
    ''' </summary>
    Public Sub calcularAsistenciasVariables(Optional Progress As ProgressBar = Nothing)
        Using Comm As New MySqlCommand
            With Comm
                .Connection = getConn
                .CommandText = "SELECT id_horario_variable,entrada,salida,h.id_personal FROM horarios_variables h
 JOIN personal p ON p.id_personal=h.id_personal
 WHERE activo AND entrada between ?fecha1 and ?fecha2 AND id_sector=?id_sector and id_categoria=?id_categoria
 ORDER BY entrada,h.id_personal"
                .Parameters.AddWithValue("?fecha1", FechaD)
                .Parameters.AddWithValue("?fecha2", FechaH)
                .Parameters.AddWithValue("?id_sector", IdSector)
                .Parameters.AddWithValue("?id_categoria", IdCategoria)
                Dim DataAdapter As New MySqlDataAdapter(Comm)
                Dim Dt As New DataTable
                DataAdapter.Fill(Dt)
                If Progress IsNot Nothing Then
                    Progress.Value = 0
                    Progress.Maximum = Dt.Rows.Count
                End If
                For Each row As DataRow In Dt.Rows
                    If Progress IsNot Nothing Then
                        Progress.Value += 1
                    End If

                    If Not isPresente(CInt(row("id_personal")), Date.Parse(row("entrada").ToString)) Then
                        If Not isFeriado(CInt(row("id_personal")), Date.Parse(row("entrada").ToString)) And
                            Not isVacacion(CInt(row("id_personal")), Date.Parse(row("entrada").ToString)) Then
                            AltaHorario(Date.Parse(row("entrada").ToString), Date.Parse(row("salida").ToString), False, CInt(row("id_personal")))
                        End If
                    Else
                        'calcula tardanza y hs ex
                        UpdateTardanza(CDate(getTardanza(Date.Parse(row("entrada").ToString))))
                        UpdateHsExtra(getHorasFueraHorario(Date.Parse(row("entrada").ToString), Date.Parse(row("salida").ToString)))
                    End If

                Next

            End With
        End Using
    End Sub

    Public Function FillBySectores() As DataTable
        Return Clssector.getSector(getConn)
    End Function

    Public Function FillByCategorias() As DataTable
        Return Clscategoria.getCategoria(getConn)
    End Function

    ''' <summary>
    ''' Computes minutes worked outside the shift on the record in _idHorario: time clocked in
    ''' before Ingreso and time clocked out after Egreso. Each side is counted only when it reaches
    ''' 30 minutes.
    ''' </summary>
    Private Function getHorasFueraHorario(Ingreso As Date, Egreso As Date) As TimeSpan
        Dim HsExtra As Integer
        Using Comm As New MySqlCommand
            With Comm
                .Connection = getConn
                .CommandText = "SELECT fechahora_i,fechahora_e,h.*,dia_desde1+1 as dia_desde1,hora_desde1,dia_hasta1+1 as dia_hasta1,hora_hasta1,dia_desde2+1 as dia_desde2,hora_desde2,dia_hasta2+1 as dia_hasta2,hora_hasta2 FROM horario h
 JOIN personal_turnos pt ON pt.id_personal=h.id_personal
 JOIN horarios hs ON hs.id_turno=pt.id_turno AND DAYOFWEEK(fechahora_i)=dia_desde1+1
 WHERE h.id_horario=?id_horario AND NOT ISNULL(fechahora_i) AND NOT ISNULL(fechahora_e)
"
                ' DAYOFWEEK returns 1 for Sunday, matching dia_desde1+1, so only the schedule row
                ' for the clock-in weekday joins. The query also requires both clock times, and
                ' only the first row is read.
                .Parameters.AddWithValue("?id_horario", IdHorario)
                Dim DataAdapter As New MySqlDataAdapter(Comm)
                Dim Dt As New DataTable
                DataAdapter.Fill(Dt)

                If Dt.Rows.Count > 0 Then
                    Dim HFechaI As Date = Date.Parse(Dt.Rows(0)("fechahora_i").ToString)
                    Dim HFechaE As Date = Date.Parse(Dt.Rows(0)("fechahora_e").ToString)
                    Dim HsTemp As Integer
                    Dim HsTemp2 As Integer
                    If HFechaI < Ingreso Then
                        HsTemp = DateDiff(DateInterval.Minute, HFechaI, Ingreso)
                    End If

                    If HFechaE > Egreso Then
                        ' When the shift ends at the slot-1 end time and a second slot starts
                        ' before the clock-out, the clock-out is capped at that slot's start. Time
                        ' spent in the next slot therefore is not counted as extra.
                        If Egreso.TimeOfDay = CType(Dt.Rows(0)("hora_hasta1"), TimeSpan) Then
                            If Dt.Rows(0)("hora_desde2") IsNot DBNull.Value Then
                                Dim HsSig As TimeSpan = CType(Dt.Rows(0)("hora_desde2"), TimeSpan)
                                If HsSig < HFechaE.TimeOfDay Then
                                    HFechaE = Date.Parse(HFechaE.Date & " " & Dt.Rows(0)("hora_desde2").ToString)
                                End If
                            End If
                        End If

                        HsTemp2 = DateDiff(DateInterval.Minute, Egreso, HFechaE)
                    End If

                    ' Example: a shift of 08:00 to 16:00 clocked 07:20 to 16:20 gives 40 early
                    ' minutes (counted) and 20 late minutes (dropped), so the total is 40.
                    If HsTemp >= 30 Then
                        HsExtra = HsTemp
                    End If

                    If HsTemp2 >= 30 Then
                        HsExtra += HsTemp2
                    End If

                End If
                If HsExtra > 0 Then
                    Return FuncUtiles.Minutos2Hs(HsExtra)
                End If
            End With
        End Using
        ' Reached when there is no complete record or when neither side reached 30 minutes.
        Return TimeSpan.Zero
    End Function

    ''' <summary>
    ''' Returns lateness as date-time text on the entry date. A clock-in before the entry gives
    ''' 00:00:00. Lateness under one minute is not returned, so 40 seconds yields "00:00:00".
    ''' </summary>
    Private Function getTardanza(Ingreso As Date) As String
        Using Comm As New MySqlCommand
            With Comm
                .Connection = getConn
                .CommandText = "SELECT CONVERT(CONCAT(date(?ingreso),' ',if(fechahora_i<?ingreso,'00:00:00',timediff(fechahora_i,?ingreso))),DATETIME) FROM horario
 WHERE id_horario=?id_horario"
                .Parameters.AddWithValue("?id_horario", IdHorario)
                .Parameters.AddWithValue("?ingreso", Ingreso)
                Dim dtIn As DateTime = Date.Parse(.ExecuteScalar.ToString)
                If dtIn.Hour > 0 OrElse dtIn.Minute > 0 Then
                    Return CStr(dtIn)
                End If
            End With
            Return "00:00:00"
        End Using
    End Function

    ''' <summary>
    ''' A clock record counts as matching when Ingreso falls from 30 minutes before its clock-in to
    ''' 30 minutes after its clock-out. Example: a record from 08:00 to 16:00 matches any Ingreso
    ''' from 07:30 to 16:30. A record with no clock-out never matches, because the upper bound is
    ''' NULL.
    ''' </summary>
    Private Function isPresente(idPersonal As Integer, Ingreso As Date) As Boolean
        Using Command As New MySqlCommand
            With Command
                .Connection = getConn
                .CommandText = "SELECT ifnull(id_horario,0)  FROM horario
 where id_personal=?id_personal and 
 ?ingreso BETWEEN date_add(fechahora_i,INTERVAL - 30 MINUTE) AND 
 date_add(fechahora_e,INTERVAL 30 MINUTE)
 order by fechahora_i DESC
 LIMIT 1"
                .Parameters.AddWithValue("?id_personal", idPersonal)
                .Parameters.AddWithValue("?ingreso", Ingreso)
                ' When no row matches, ExecuteScalar returns Nothing and CInt turns it into 0, so
                ' the result is False.
                _idHorario = CInt(.ExecuteScalar)
                If IdHorario > 0 Then
                    Return True
                End If
            End With
        End Using
        Return False
    End Function

    Private Sub UpdateHsExtra(HsExtra As TimeSpan)
        Using Command As New MySqlCommand
            With Command
                .Connection = getConn
                .CommandText = "UPDATE horario SET horas_extras=TIME(?hsextra) WHERE id_horario=?idHorario"
                .Parameters.AddWithValue("?hsextra", HsExtra)
                .Parameters.AddWithValue("?idHorario", IdHorario)
                .ExecuteNonQuery()
            End With
        End Using
    End Sub

    Private Sub UpdateTardanza(Tardanza As Date)
        Using Command As New MySqlCommand
            With Command
                .Connection = getConn
                .CommandText = "UPDATE horario SET tardanza=TIME(?tardanza) WHERE id_horario=?idHorario"
                ' The value arrives as a date on the entry day, and TIME keeps only its time part.
                ' Example: a clock-in at 08:12:30 for an 08:00 entry stores 00:12:30.
                .Parameters.AddWithValue("?tardanza", Tardanza)
                .Parameters.AddWithValue("?idHorario", IdHorario)
                .ExecuteNonQuery()
            End With
        End Using
    End Sub

    ''' <summary>
    ''' Inserts a horario row for the shift. Callers pass False for absences; the Insert result is
    ''' returned to them.
    ''' </summary>
    Private Function AltaHorario(FechaI As Date, FechaE As Date, Asistencia As Boolean, IdPersonal As Integer) As Integer
        Return (New Clshorario With {.fechahora_i = FechaI, .fechahora_e = FechaE, .Asistencia = Asistencia, .id_personal = IdPersonal}).Insert(getConn, getTrn)
    End Function

    ''' <summary>
    ''' True when the date lies within any vacation span of the employee, with both ends inclusive.
    ''' Only the date part of Fecha is compared.
    ''' </summary>
    Private Function isVacacion(idPersonal As Integer, Fecha As Date) As Boolean
        Using Command As New MySqlCommand
            With Command
                .Connection = getConn
                .CommandText = "SELECT count(*) FROM vacaciones
 WHERE id_personal=?idPersonal AND ?fecha between fecha_inicio AND fecha_fin"
                .Parameters.AddWithValue("?idPersonal", idPersonal)
                .Parameters.AddWithValue("?fecha", Fecha.Date)
                If .ExecuteScalar() = 0 Then
                    Return False
                End If
            End With
        End Using
        Return True
    End Function

    ''' <summary>
    ''' True only when a holiday assigned to this employee falls on exactly this date.
    ''' </summary>
    Private Function isFeriado(idPersonal As Integer, Fecha As Date) As Boolean
        Using Command As New MySqlCommand
            With Command
                .Connection = getConn
                .CommandText = "SELECT count(*) FROM feriados_personal fp
 JOIN feriados f ON f.id_feriado=fp.id_feriado
 WHERE id_personal=?idPersonal AND fecha=?fecha"
                .Parameters.AddWithValue("?idPersonal", idPersonal)
                .Parameters.AddWithValue("?fecha", Fecha.Date)
                If .ExecuteScalar() = 0 Then
                    Return False
                End If
            End With
        End Using
        Return True
    End Function

End Class
