' Read-only access to shifts: both methods pass getConn to Clsturnos and return its table of rows.
Imports MySql.Data.MySqlClient

Public Class ClsManTurnos
    Inherits ClsManPrincipal

    Public Function getTurnos() As DataTable
        Return Clsturnos.getTurnos(getConn)
    End Function

    Public Function getTurnosByDesc(desc As String) As DataTable
        Return Clsturnos.getTurnosByDescripcion(desc, getConn)
    End Function

End Class
