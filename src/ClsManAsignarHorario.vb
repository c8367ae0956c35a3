''' <summary>
''' Passes lookups and one person's shift assignments through to static methods on Clsturnos,
''' Clssector, Clscategoria and Clspersonal, each given the session connection from getConn in
''' ClsManPrincipal. Only insertTurnoForPersonal also passes getTrn, so IniciarTrn must run first
''' for it to join a transaction. deleteTurnoForPersonal receives only the connection.
''' </summary>
Public Class ClsManAsignarHorario
    Inherits ClsManPrincipal
    Public Function getTurnos() As DataTable
        Return Clsturnos.getTurnos(getConn)
    End Function
    Public Function getSector() As DataTable
        Return Clssector.getSector(getConn)
    End Function
    Public Function getCategoria() As DataTable
        Return Clscategoria.getCategoria(getConn)
    End Function
    Public Function getPersonal(idsector As Integer, idcategoria As Integer) As DataTable
        Return Clspersonal.getPersonalByIDSectorCategoria(idsector, idcategoria, getConn)
    End Function
    Public Function getTurnosByIdPersonal(idpersonal As Integer) As DataTable
        Return Clsturnos.getTurnosByIdPersonal(idpersonal, getConn)
    End Function
    Public Sub deleteTurnoForPersonal(idpersonal As Integer)
        Clsturnos.deleteTurnoForPersonal(idpersonal, getConn)
    End Sub
    Public Sub insertTurnoForPersonal(idpersonal As Integer, idturno As Integer)
        Clsturnos.insertTurnoForPersonal(idpersonal, idturno, getConn, getTrn)
    End Sub
End Class
