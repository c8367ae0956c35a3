''' <summary>
''' Reads and writes Clsferiados records. insertFeriado returns Insert's result untyped, while
''' updateFeriado and delteFeriado discard theirs. The delete builds an object carrying only
''' id_feriado. Writes pass getTrn. Lookups by description, by date or for all rows go through
''' Clsferiados statics with just the connection.
''' </summary>
Public Class ClsManFeriados
    Inherits ClsManPrincipal

    Public Function insertFeriado(fecha As Date, descripcion As String)
        Return New Clsferiados With {.fecha = fecha _
    , .descripcion = descripcion}.Insert(getConn, getTrn)
    End Function

    Public Sub updateFeriado(idferiado As Integer, fecha As Date, descripcion As String)
        With New Clsferiados With {.id_feriado = idferiado _
    , .fecha = fecha _
    , .descripcion = descripcion}
            .Update(getConn, getTrn)
        End With
    End Sub

    Public Sub delteFeriado(idferiado As Integer)
        With New Clsferiados With {.id_feriado = idferiado}
            .Delete(getConn, getTrn)
        End With
    End Sub

    Public Function getFeriadosByDesc(desc As String) As DataTable
        Return Clsferiados.getFeriadosByDesc(desc, getConn)
    End Function

    Public Function getFeriadosByFecha(fecha As Date) As DataTable
        Return Clsferiados.getFeriadosByFecha(fecha, getConn)
    End Function
    Public Function getFeriados() As DataTable
        Return Clsferiados.getFeriados(getConn)
    End Function
End Class
