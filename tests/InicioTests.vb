''' <summary>
''' Checks the main MDI window and the database helpers that the rest of the program builds on. One
''' test clicks a menu entry and expects exactly one FrmTipoPersonal among the MDI children, with no
''' message shown. Another reads the column lists of "horario", "huellas" and "personal" through
''' dbTABLAS and checks their order, the exclusion of the key, nullability, defaults and length. The
''' third inserts a personal object through the session connection and confirms that its unset
''' nullable columns are NULL. It then reads the person back with FillBypersonal, where a NULL dni
''' comes back as 0 and a NULL fecha_egreso as 1900-01-01.
''' </summary>
Public Class InicioTests
    <Fact>
    Public Sub ElMenuAbreSuVentanaDentroDelPrincipal()
        Dim principal As New MDIDraveRen
        Mostrar(principal)
        Using dialogos As New Dialogos
            principal.TipoDePersonalToolStripMenuItem.PerformClick()
            Assert.Empty(dialogos.Mensajes)
        End Using
        Assert.Single(principal.MdiChildren.OfType(Of FrmTipoPersonal))
        principal.Close()
    End Sub

    <Fact>
    Public Sub LasColumnasSeLeenDelEsquemaEnSuOrden()
        Assert.Equal("h.id_horario,h.fechahora_i,h.fechahora_e,h.horas_extras,h.observaciones,h.asistencia,h.tardanza,h.id_personal,h.id_tipo_hora,h.adicionales", dbTABLAS.CAMPOS("horario"))
        ' Insert leaves the auto-increment key to the database; Update matches on the primary key.
        Assert.DoesNotContain("id_horario", dbTABLAS.misColumnas("horario", , False, False))
        Assert.Equal({"id_personal", "dedo", "mano"}, dbTABLAS.misColumnas("huellas", True))
        Dim fecha = dbTABLAS.lstColumnas("horario").Find(Function(c) c.COLUMN_NAME = "fechahora_e")
        Assert.Equal("YES", fecha.IS_NULLABLE)
        Assert.Equal(CDate("1900-01-01"), fecha.getDefaultValue)
        Assert.Equal(60, dbTABLAS.lstColumnas("personal").Find(Function(c) c.COLUMN_NAME = "nya").getLength)
    End Sub

    <Fact>
    Public Sub UnaPersonaSeGuardaYSeLeeConSusValoresSinCargar()
        Dim nueva As New personal With {.nya = Unico("P"), .sucursal = 1, .legajo = 7, .activo = True, .foto = {1, 2, 3}}
        nueva.Insert(ClsVariablesSesion.Instancia.getConn)
        ' Unset values of nullable columns are stored as NULL.
        Dim fila = Bd.Tabla("SELECT dni, fecha_egreso, cuil FROM personal WHERE id_personal=?p0", nueva.id_personal).Rows(0)
        Assert.True(IsDBNull(fila("dni")) AndAlso IsDBNull(fila("fecha_egreso")) AndAlso IsDBNull(fila("cuil")))

        Dim leida As New personal
        leida.FillBypersonal(nueva.id_personal, ClsVariablesSesion.Instancia.getConn)
        Assert.Equal(nueva.nya, leida.nya)
        Assert.Equal(0, leida.dni)
        Assert.Equal(CDate("1900-01-01"), leida.fecha_egreso)
        Assert.Equal(New Byte() {1, 2, 3}, leida.foto)
        Assert.True(leida.activo)
    End Sub
End Class
