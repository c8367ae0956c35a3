''' <summary>
''' Delegates sector, category and staff lookups to Clssector, Clscategoria and Clspersonal using
''' the inherited connection. insertHorario and updateHorario build a fresh Clshorarios_variables
''' with entrada, salida and id_personal; the update also sets the record id. They pass getTrn and
''' return whatever Insert or Update return, untyped, since no return type is declared.
''' getPersonalCargado reorders its arguments to month, year, sector, category for the callee.
''' </summary>
Public Class ClsManCalendario
    Inherits ClsManPrincipal

    Public Function FillBySectores() As DataTable
        Return Clssector.getSector(getConn)
    End Function

    Public Function FillByCategorias() As DataTable
        Return Clscategoria.getCategoria(getConn)
    End Function

    Public Function getPersonalBySectorCat(idSector As Integer, idCategoria As Integer) As DataTable
        Return Clspersonal.getPersonalByIDSectorCategoria(idSector, idCategoria, getConn)
    End Function
    Public Function getPersonalBySector(idsector As Integer) As DataTable
        Return Clspersonal.getPersonalByIDSector(idsector, getConn)
    End Function
    Public Function insertHorario(entrada As DateTime, salida As DateTime, idpersonal As Integer)
        Return New Clshorarios_variables With {.entrada = entrada _
    , .salida = salida _
    , .id_personal = idpersonal}.Insert(getConn, getTrn)
    End Function
    Public Function updateHorario(idhorariovariable As Integer, entrada As DateTime, salida As DateTime, idpersonal As Integer)
        Return New Clshorarios_variables With {.id_horario_variable = idhorariovariable _
    , .entrada = entrada _
    , .salida = salida _
    , .id_personal = idpersonal}.Update(getConn, getTrn)
    End Function
    Public Function getPersonalCargado(IdSector As Integer, IdCategoria As Integer, Mes As Integer, Ano As Integer) As DataTable
        Return Clshorarios_variables.getPersonalCargado(Mes, Ano, IdSector, IdCategoria, getConn)
    End Function
End Class
