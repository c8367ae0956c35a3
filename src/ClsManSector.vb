' Passes sector queries to Clssector with getConn, and builds a Clssector for writes run on
' getTrn. insertSector returns Insert's result; updateSector also sets id_sector and returns
' Update's result, both as Integer.
Imports MySql.Data.MySqlClient

Public Class ClsManSector
    Inherits ClsManPrincipal

    Public Function getSector() As DataTable
        Return Clssector.getSector(getConn)
    End Function

    Public Function getSectorByDesc(desc As String) As DataTable
        Return Clssector.getSectorByDesc(desc, getConn)
    End Function

    Public Function insertSector(desc As String) As Integer
        With New Clssector
            .nombre = desc
            Return .Insert(getConn, getTrn)
        End With
    End Function

    Public Function updateSector(idsec As Integer, desc As String) As Integer
        With New Clssector
            .id_sector = idsec
            .nombre = desc
            Return .Update(getConn, getTrn)
        End With
    End Function

End Class
