''' <summary>
''' Delegates category lookups to Clscategoria statics. insertCategoria returns Insert's Integer and
''' updateCategoria returns Update's Boolean. Both build a fresh Clscategoria and pass the inherited
''' connection and getTrn.
''' </summary>
Public Class ClsManCategoria
    Inherits ClsManPrincipal
    Public Function getCategorias() As DataTable
        Return Clscategoria.getCategoria(getConn)
    End Function
    Public Function getCategoriasByDesc(desc As String) As DataTable
        Return Clscategoria.getCategoriaByDesc(desc, getConn)
    End Function
    Public Function insertCategoria(desc As String) As Integer
        Return New Clscategoria With {.descripcion = desc}.Insert(getConn, getTrn)
    End Function
    Public Function updateCategoria(idcat As Integer, desc As String) As Boolean
        Return New Clscategoria With {.id_categoria = idcat, .descripcion = desc}.Update(getConn, getTrn)
    End Function
End Class
