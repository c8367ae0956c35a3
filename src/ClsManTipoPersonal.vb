' Passes personnel-type lookups to Clstipo_personal with getConn, and builds a Clstipo_personal
' for writes on getTrn. insertTipoPersonal returns Insert's Integer result; updateTipoPersonal
' sets both descripcion and id_tipo_personal and returns Update's result as Boolean.
Imports MySql.Data.MySqlClient

Public Class ClsManTipoPersonal
    Inherits ClsManPrincipal

    Public Function getTipoPersonal() As DataTable
        Return Clstipo_personal.getTipoPersonal(getConn)
    End Function

    Public Function getTipoPersonalByDesc(desc As String) As DataTable
        Return Clstipo_personal.getTipoPersonalByDesc(desc, getConn)
    End Function

    Public Function insertTipoPersonal(desc As String) As Integer
        Return (New Clstipo_personal With {.descripcion = desc}).Insert(getConn, getTrn)
    End Function

    Public Function updateTipoPersonal(idTipoPersonal As Integer, desc As String) As Boolean
        Return (New Clstipo_personal With {.descripcion = desc, .id_tipo_personal = idTipoPersonal}).Update(getConn, getTrn)
    End Function

End Class
