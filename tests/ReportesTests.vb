Imports CrystalDecisions.CrystalReports.Engine

''' <summary>
''' Reportes > Asistencia and Asistencia x Personal, and the query they share.
''' </summary>
Public Class ReportesTests
    ''' <summary>
    ''' The first day of the current month at midnight. On the 17th this is Today.AddDays(-16).
    ''' </summary>
    Private Shared ReadOnly mes As Date = Today.AddDays(1 - Today.Day)

    ''' <summary>
    ''' A sector with two active people, each with one closed row this month; one of them worked
    ''' the night.
    ''' </summary>
    Private Shared Function SectorConAsistencias() As Integer
        Dim idSector = Datos.Sector, idCategoria = Datos.Categoria
        Dim a = Datos.Persona(idSector, idCategoria), b = Datos.Persona(idSector, idCategoria)
        ' Person a works 08:00 to 16:00. Person b works 22:00 to 06:00 on the next day, since mes
        ' plus 30 hours is the next morning. Both shifts last 8 hours.
        Bd.Ejecutar("INSERT INTO horario (fechahora_i, fechahora_e, id_personal) VALUES (?p0, ?p1, ?p2)", mes.AddHours(8), mes.AddHours(16), a)
        Bd.Ejecutar("INSERT INTO horario (fechahora_i, fechahora_e, id_personal) VALUES (?p0, ?p1, ?p2)", mes.AddHours(22), mes.AddHours(30), b)
        Return idSector
    End Function

    ''' <summary>
    ''' Opens the report from its menu entry, fills the sector and runs it; answers what the viewer
    ''' was handed, or Nothing.
    ''' </summary>
    Private Shared Function Reporte(entrada As Func(Of MDIDraveRen, ToolStripMenuItem), sector As String, d As Dialogos, Optional hasta As Date = Nothing) As ReportDocument
        ' Each call opens a fresh main window and takes its single FrmConsulta2Report child. The
        ' report source is read before the window is closed.
        Dim principal As New MDIDraveRen
        Mostrar(principal)
        entrada(principal).PerformClick()
        Dim f = principal.MdiChildren.OfType(Of FrmConsulta2Report).Single
        f.Controls("IdSector1").Text = sector
        ' A Date left at Nothing is DateTime.MinValue, so an omitted hasta leaves Fecha2 as the
        ' form set it.
        If hasta <> Nothing Then DirectCast(f.Controls("Fecha2"), DateTimePicker).Value = hasta
        f.btoAceptar.PerformClick()
        Dim documento = DirectCast(f.CrystalReportViewer1.ReportSource, ReportDocument)
        principal.Close()
        Return documento
    End Function

    <Fact>
    Public Sub AsistenciaDelSector()
        Dim idSector = SectorConAsistencias()
        Using d As New Dialogos
            Dim documento = Reporte(Function(p) p.AsistenciaToolStripMenuItem, idSector, d)
            Dim filas = DirectCast(documento.DataSource, DataTable).Rows
            Assert.Equal(2, filas.Count)
            ' Both rows give 8 hours in the hstr column, including the one that crosses midnight.
            Assert.Equal({TimeSpan.FromHours(8), TimeSpan.FromHours(8)}, filas.Cast(Of DataRow).Select(Function(r) r("hstr")))
            ' With Fecha2 left alone, the period starts on the first of the month.
            Assert.Equal(mes, documento.Parameters("fecha1"))
            Assert.Empty(d.Mensajes)
        End Using
    End Sub

    <Fact>
    Public Sub AsistenciaPorPersonal()
        Dim idSector = SectorConAsistencias()
        Using d As New Dialogos
            Dim lista = DirectCast(Reporte(Function(p) p.AsistenciaXPersonalToolStripMenuItem, idSector, d).DataSource, List(Of Clshorario))
            Assert.Equal(2, lista.Count)
            ' The night row from 22:00 to 06:00 gives Hsnocturnas of 07:59:59, one second short of
            ' 8 hours.
            Assert.Equal(TimeSpan.Parse("07:59:59"), lista.Single(Function(h) h.fechahora_i.Hour = 22).Hsnocturnas)
        End Using
    End Sub

    <Fact>
    Public Sub SinSectorOSinFilas()
        Dim idSector = SectorConAsistencias()
        Using d As New Dialogos
            ' An empty sector gives no report and one message that starts with the error text.
            Assert.Null(Reporte(Function(p) p.AsistenciaToolStripMenuItem, "", d))
            Assert.StartsWith("Ocurrió un error, Por favor verifique los datos ingresados", d.Mensajes.Single)
            ' hasta falls on the day before mes, so the period ends before both rows and the
            ' no-results message appears.
            Assert.Null(Reporte(Function(p) p.AsistenciaXPersonalToolStripMenuItem, idSector, d, mes.AddDays(-1)))
            Assert.Equal("No se encontraron resultados en el periodo seleccionado", d.Mensajes.Last)
        End Using
    End Sub

    <Fact>
    Public Sub SoloFilasCerradasDelPersonalActivoEntreLasFechas()
        Dim idSector = Datos.Sector, idCategoria = Datos.Categoria
        Dim activo = Datos.Persona(idSector, idCategoria), inactivo = Datos.Persona(idSector, idCategoria)
        Bd.Ejecutar("UPDATE personal SET activo=0 WHERE id_personal=?p0", inactivo)
        ' Six rows are inserted: the first and last day of May, the day before and the day after,
        ' one row with no exit, and one row for the inactive person.
        For Each fila In {({#2025-05-01 08:00#, #2025-05-01 16:00#, activo}), ({#2025-05-31 08:00#, #2025-05-31 16:00#, activo}),
                          ({#2025-04-30 08:00#, #2025-04-30 16:00#, activo}), ({#2025-06-01 08:00#, #2025-06-01 16:00#, activo}),
                          ({#2025-05-10 08:00#, Nothing, activo}), ({#2025-05-10 08:00#, #2025-05-10 16:00#, inactivo})}
            ' fila(1) is an Object, so a Nothing exit becomes DBNull and is stored as NULL.
            Bd.Ejecutar("INSERT INTO horario (fechahora_i, fechahora_e, id_personal) VALUES (?p0, ?p1, ?p2)", fila(0), If(fila(1), DBNull.Value), fila(2))
        Next
        ' Because the range ends at 23:59 on the 31st, the 31st 08:00 row is included. Only the
        ' two closed May rows of the active person come back, latest first.
        Dim filas = ClsRptAsistencia.FillByAsistencia(idSector, #2025-05-01#, #2025-05-31 23:59#, ClsVariablesSesion.Instancia.getConn).Rows
        Assert.Equal({#2025-05-31 08:00#, #2025-05-01 08:00#}, filas.Cast(Of DataRow).Select(Function(r) CDate(r("fechahora_i"))))
    End Sub
End Class
