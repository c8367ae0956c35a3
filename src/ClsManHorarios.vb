' Writes shifts (Clsturnos) and their day/time ranges (Clshorarios), and reads them back by shift
' id. Writes receive the inherited connection and getTrn. IniciarTrn must therefore be called
' beforehand when a shift update and its range writes should share one transaction.
Imports MySql.Data.MySqlClient
Public Class ClsManHorarios
    Inherits ClsManPrincipal

    Private list_horario As New List(Of ClaseHorarios)

    Public Function insertTurno(descripcion As String, tipo As String, minutosTolerancia As Integer)
        Return New Clsturnos With {.nombre = descripcion _
    , .tipo = tipo _
    , .minutos_tolerancia = minutosTolerancia}.Insert(getConn, getTrn)
    End Function

    ''' <summary>
    ''' Runs Clshorarios.updateToNullColumnas for the shift before updating the shift row, with both
    ''' calls on getTrn. Update's result is returned untyped.
    ''' </summary>
    Public Function updateTurno(idturno As Integer, descripcion As String, tipo As String, minutosTolerancia As Integer)
        Clshorarios.updateToNullColumnas(idturno, getConn, getTrn)
        Return New Clsturnos With {.id_turno = idturno _
    , .nombre = descripcion _
    , .tipo = tipo _
    , .minutos_tolerancia = minutosTolerancia}.Update(getConn, getTrn)
    End Function

    ''' <summary>
    ''' Takes up to two day/time ranges. Each part of the second range is set only when given, so a
    ''' Nothing day or an empty TimeSpan? leaves that property at the new object's default. An
    ''' idhorario above zero updates that row; zero or below inserts a new one, e.g. 0 creates a new
    ''' range.
    ''' </summary>
    Public Sub updateHorario(idturno As Integer, idhorario As Integer, diaDesde1 As String, horaDesde1 As TimeSpan, diaHasta1 As String, horaHasta1 As TimeSpan, diaDesde2 As String, horaDesde2 As TimeSpan?, diaHasta2 As String, horaHasta2 As TimeSpan?)
        With New Clshorarios With {.id_turno = idturno _
    , .id_horario = idhorario _
    , .dia_desde1 = diaDesde1 _
    , .hora_desde1 = horaDesde1 _
    , .dia_hasta1 = diaHasta1 _
    , .hora_hasta1 = horaHasta1}
            If diaDesde2 IsNot Nothing Then .dia_desde2 = diaDesde2
            If horaDesde2.HasValue Then .hora_desde2 = horaDesde2
            If diaHasta2 IsNot Nothing Then .dia_hasta2 = diaHasta2
            If horaHasta2.HasValue Then .hora_hasta2 = horaHasta2

            If idhorario > 0 Then
                .Update(getConn, getTrn)
            Else
                .Insert(getConn, getTrn)
            End If
        End With
    End Sub

    Public Function getTurnos() As DataTable
        Return Clsturnos.getTurnos(getConn)
    End Function

    Public Function getHorario(idturno As Integer) As DataTable
        Return Clshorarios.getHorarios(idturno, getConn)
    End Function
End Class
