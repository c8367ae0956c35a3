' Loads the rows of the attendance report for one sector and date range, and exposes properties
' shaped like those rows for report binding.
Imports MySql.Data.MySqlClient

Public Class ClsRptAsistencia

    ''' <summary>
    ''' Only active personnel with a clock-out are included. Both range ends are inclusive on the
    ''' clock-in date, and rows come newest first. Worked time (hstr, secHsTr) is the clock-out
    ''' minus the clock-in only when asistencia is set, otherwise zero. Example: 08:00 to 16:30
    ''' gives 08:30:00 and 30600 seconds. The second columns let a report sum times.
    ''' </summary>
    Public Shared Function FillByAsistencia(IdSector As Integer, Fecha1 As Date, Fecha2 As Date, conn As MySqlConnection) As DataTable
        Using Command As New MySqlCommand
            With Command
                .Connection = conn
                .CommandText = "SELECT DATE(fechahora_i) as fecha,fechahora_i, fechahora_e, horas_extras, asistencia, tardanza, h.id_personal, 
 id_tipo_hora, nya, sucursal, legajo, dni, nombre, descripcion,CONVERT(IF(asistencia,TIMEDIFF(fechahora_e,fechahora_i),'00:00:00'),TIME) as hstr,TIME_TO_SEC(horas_extras) as sechsex, TIME_TO_SEC(tardanza) as sectardanza, CONVERT(IF(asistencia,TIME_TO_SEC(TIMEDIFF(fechahora_e,fechahora_i)),'0'),UNSIGNED) as secHsTr,h.observaciones
 FROM horario h
 JOIN personal p ON p.id_personal=h.id_personal
 JOIN sector s ON s.id_sector=p.id_sector
 JOIN categoria c ON c.id_categoria=p.id_categoria
 WHERE activo AND s.id_sector=?idsector and DATE(fechahora_i) BETWEEN ?fechad AND ?fechah AND NOT ISNULL(fechahora_e)
 ORDER BY fechahora_i DESC"
                .Parameters.AddWithValue("?idsector", IdSector)
                .Parameters.AddWithValue("?fechad", Fecha1.Date)
                .Parameters.AddWithValue("?fechah", Fecha2.Date)
                Dim DataAdapter As New MySqlDataAdapter(Command)
                Dim Dt As New DataTable
                DataAdapter.Fill(Dt)
                Return Dt
            End With
        End Using
    End Function

    ''' <summary>
    ''' These names mirror the query's columns. Hsnocturnas and SecHsNoc have no matching column in
    ''' FillByAsistencia.
    ''' </summary>
    Property Fechahora_E As Date
    Property Fechahora_I As Date
    Property Fecha As Date
    Property Horas_Extras As Date
    Property Nya As String
    Property Nombre As String
    Property Descripcion As String
    Property Dni As Integer
    Property Tardanza As Date
    Property Hstr As Date
    Property Hsnocturnas As Date
    Property Asistencia As Boolean
    Property Sechsex As UInteger
    Property Sectardanza As UInteger
    Property SecHsTr As UInteger
    Property Observaciones As String
    Property SecHsNoc As Integer
End Class
