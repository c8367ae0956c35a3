Imports MySql.Data.MySqlClient
Public Class ClsManAdminAsistencias
    Inherits ClsManPrincipal

    ''' <summary>
    ''' Each lookup goes through getConn from ClsManPrincipal, and the resulting DataTable is passed
    ''' back to the caller unchanged.
    ''' </summary>
    Public Function FillBySectores() As DataTable
        Return Clssector.getSector(getConn)
    End Function

    Public Function FillByCategorias() As DataTable
        Return Clscategoria.getCategoria(getConn)
    End Function

    ''' <summary>
    ''' Both ids are passed together, so a row is only returned if it matches the sector and the
    ''' category.
    ''' </summary>
    Public Function getPersonalBySectorCat(idSector As Integer, idCategoria As Integer) As DataTable
        Return Clspersonal.getPersonalByIDSectorCategoria(idSector, idCategoria, getConn)
    End Function

    ''' <summary>
    ''' FechaD and FechaH give the start and end of the date range for one person's attendance rows.
    ''' </summary>
    Public Function getAsistenciaForPersonal(idpersonal As Integer, FechaD As Date, FechaH As Date) As DataTable
        Return Clshorario.getAsistenciaForPersonal(idpersonal, FechaD, FechaH, getConn)
    End Function
    Public Function insertHorario(IdPersonal As Integer, fechahora_i As Date, fechahora_e As Date?, horasExtras As TimeSpan, observaciones As String, asistencia As Boolean) As Integer
        ' Inside this initializer, .fechahora_e reads the new object's own property, so a null end
        ' time leaves it at the value a fresh Clshorario already holds.
        Dim h As New Clshorario With {.id_personal = IdPersonal _
    , .observaciones = observaciones _
    , .horas_extras = horasExtras _
    , .fechahora_i = fechahora_i _
    , .fechahora_e = If(fechahora_e, .fechahora_e) _
    , .Asistencia = asistencia}
        ' The insert uses the transaction from IniciarTrn, so IniciarTrn must be called first.
        ' Nothing in this class commits it.
        Return h.Insert(getConn, getTrn)
    End Function
    ''' <summary>
    ''' The row is chosen by IdHorario, and the same null rule for fechahora_e applies as in
    ''' insertHorario.
    ''' </summary>
    Public Sub UpdateHorario(IdHorario As Integer, IdPersonal As Integer, fechahora_i As Date, fechahora_e As Date?, horasExtras As TimeSpan, observaciones As String, asistencia As Boolean)
        With New Clshorario With {.id_horario = IdHorario _
    , .id_personal = IdPersonal _
    , .observaciones = observaciones _
    , .horas_extras = horasExtras _
    , .fechahora_i = fechahora_i _
    , .fechahora_e = If(fechahora_e, .fechahora_e)}
            ' Like the insert, this runs inside the transaction from getTrn and stays pending
            ' until that transaction is completed.
            .Update(getConn, getTrn)
        End With
    End Sub
    Public Sub DeleteHorario(IdHorario As Integer)
        With New Clshorario With {.id_horario = IdHorario}
            ' Only the key is filled in before Delete. The delete joins the caller's open
            ' transaction.
            .Delete(getConn, getTrn)
        End With
    End Sub
End Class
