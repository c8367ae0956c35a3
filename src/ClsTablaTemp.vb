' Keeps a MySQL temporary table of schedule rows and offers create, insert, update, delete,
' truncate, count and read operations on it. Each row holds a person, entry and exit times, a
' color and an optional id_horario_variable. crearTabla must run first. It picks a random name and
' stores it in Tabla, and every other method splices that name into its SQL, so with Tabla unset
' they build invalid statements. A temporary table exists only in the session that created it, so
' later calls reach it only when getConn hands back that same session.
Imports MySql.Data.MySqlClient
Public Class ClsTablaTemp
    Inherits ClsManPrincipal

    ''' <summary>
    ''' Name of the temporary table, set by crearTabla or by a caller through Tabla. It is
    ''' concatenated into each statement's text, because a table name cannot be sent as a parameter.
    ''' </summary>
    Private _Tabla As String
    Public Sub New()
    End Sub

    Public Property Tabla As String
        Get
            Return _Tabla
        End Get
        Set(value As String)
            _Tabla = value
        End Set
    End Property

    'Crear tabla
    Public Sub crearTabla()
        ' Reseeds Rnd from the current second, a value from 0 to 59. Each of the five name
        ' characters comes from 11 * Rnd() + 65, a Double in [65, 76). Passing it to Chr converts
        ' it to Integer by rounding, so every character is a letter from A to L. Example: Rnd() =
        ' 0.3 gives 68.3, which rounds to 68, the letter D.
        Randomize(Now.Second)
        'Nombre de la tabla
        Tabla = Chr(Int(11) * Rnd() + 65) &
                Chr(Int(11) * Rnd() + 65) &
                Chr(Int(11) * Rnd() + 65) &
                Chr(Int(11) * Rnd() + 65) &
                Chr(Int(11) * Rnd() + 65)
        Using c As New MySqlCommand
            With c
                Try
                    .Connection = getConn
                    ' id_horario is filled by auto_increment and is the key that updateData and
                    ' DeleteItem match on. color is the value deleteData removes by.
                    .CommandText = "create temporary table " & Tabla &
                                   "(  id_horario int(10) auto_increment primary key, id_horario_variable int(10) default null, id_personal int(10), persona varchar(250) not null, entrada datetime, salida datetime, color varchar(10))"
                    .ExecuteNonQuery()
                Catch ex As Exception
                    ' Rewraps the error with its message only, so callers catch a plain Exception
                    ' rather than the MySqlException and its error number.
                    Throw New Exception(ex.Message)
                End Try
            End With
        End Using
    End Sub
    'Vaciar los datos de la tabla
    Public Sub eliminarTablaData()
        Using c As New MySqlCommand
            With c
                Try
                    .Connection = getConn
                    ' TRUNCATE removes every row but keeps the table, so it can be filled again
                    ' without calling crearTabla. In MySQL it also resets auto_increment, so new
                    ' id_horario values start again from 1.
                    .CommandText = "TRUNCATE " & Tabla
                    .ExecuteNonQuery()
                Catch ex As Exception
                    Throw New Exception(ex.Message)
                End Try
            End With
        End Using
    End Sub

    ''' <summary>
    ''' Deletes every row with the given color, so one call can remove many rows or none. It has no
    ''' Try block, so MySQL errors reach the caller with their original exception type.
    ''' </summary>
    Public Sub deleteData(ByVal color As String)
        Using c As New MySqlCommand
            With c
                .Connection = getConn
                .CommandText = "DELETE FROM " & Tabla & " WHERE color=?color"
                .Parameters.AddWithValue("?color", color)
                .ExecuteNonQuery()
            End With
        End Using
    End Sub

    'Insertar dato
    Public Sub insertData(id_personal As Integer, persona As String, entrada As DateTime, salida As DateTime, color As String, Optional id_horario_variable As Integer = 0)
        Using c As New MySqlCommand
            With c
                Try
                    .Connection = getConn
                    ' id_horario_variable is always sent. When the optional argument is left out,
                    ' the row stores 0 rather than the column's NULL default. id_horario is left
                    ' to auto_increment.
                    .CommandText = "insert into " & Tabla & "(id_personal, persona, entrada, salida, color, id_horario_variable) values (?id_personal, ?persona, ?entrada, ?salida, ?color, ?id_horario_variable)"
                    .Parameters.AddWithValue("?id_personal", id_personal)
                    .Parameters.AddWithValue("?persona", persona)
                    .Parameters.AddWithValue("?entrada", entrada)
                    .Parameters.AddWithValue("?salida", salida)
                    .Parameters.AddWithValue("?color", color)
                    .Parameters.AddWithValue("?id_horario_variable", id_horario_variable)
                    .ExecuteNonQuery()
                Catch ex As Exception
                    Throw New Exception(ex.Message)
                End Try
            End With
        End Using
    End Sub

    'Actualizar por horario seleccionado
    Public Sub updateData(id_horario As Integer, id_personal As Integer, persona As String, entrada As DateTime, salida As DateTime, color As String)
        Using c As New MySqlCommand
            With c
                Try
                    .Connection = getConn
                    ' Only the row whose id_horario matches is changed. id_horario_variable is not
                    ' in the SET list, so it keeps what insertData stored. An id that matches no
                    ' row changes nothing and raises no error.
                    .CommandText = "update " & Tabla & " set id_personal=?id_personal, persona=?persona, entrada=?entrada, salida=?salida, color=?color where id_horario = ?id_horario "
                    .Parameters.AddWithValue("?id_horario", id_horario)
                    .Parameters.AddWithValue("?id_personal", id_personal)
                    .Parameters.AddWithValue("?persona", persona)
                    .Parameters.AddWithValue("?entrada", entrada)
                    .Parameters.AddWithValue("?salida", salida)
                    .Parameters.AddWithValue("?color", color)
                    .ExecuteNonQuery()
                Catch ex As Exception
                    Throw New Exception(ex.Message)
                End Try
            End With
        End Using
    End Sub
    'Eliminar por Horario
    Public Sub DeleteItem(ByVal IdHorario As Integer)
        Using c As New MySqlCommand
            With c
                Try
                    .Connection = getConn
                    ' Removes at most one row, since id_horario is the primary key.
                    .CommandText = "DELETE FROM " & Tabla & " WHERE id_horario=?id_horario"
                    .Parameters.AddWithValue("?id_horario", IdHorario)
                    .ExecuteNonQuery()
                Catch ex As Exception
                    Throw New Exception(ex.Message)
                End Try
            End With
        End Using
    End Sub

    'Traer todos los horarios
    Public Function getTableTemp(ordenar As String) As DataTable
        ' Only "asc" or "desc" survive, in any case and with surrounding spaces. Anything else,
        ' including Nothing, becomes "", so the query falls back to MySQL's default ascending
        ' order. The value is appended to the SQL text, so this check limits what can reach it.
        ' Example: " DESC " passes and is appended as is, while "entrada" becomes "".
        If ordenar Is Nothing OrElse (ordenar.Trim.ToLower <> "asc" AndAlso ordenar.Trim.ToLower <> "desc") Then ordenar = ""
        Using cmd As New MySqlCommand
            With cmd
                Try
                    .Connection = getConn
                    ' Returns all rows with the columns id_horario, id_horario_variable, persona,
                    ' id_personal, entrada, salida and color, in that order.
                    .CommandText = "select id_horario, id_horario_variable, persona, id_personal, entrada, salida, color from " & Tabla & " order by entrada " & ordenar
                    Dim adapter As New MySqlDataAdapter(cmd)
                    Dim dt As New DataTable()
                    adapter.Fill(dt)
                    Return dt
                Catch ex As Exception
                    Throw New Exception(ex.Message)
                End Try
            End With
        End Using
    End Function
    'Traer todos los horarios por fecha
    Public Function getTableTempByFecha(fecha As Date, ordenar As String) As DataTable
        If ordenar Is Nothing OrElse (ordenar.Trim.ToLower <> "asc" AndAlso ordenar.Trim.ToLower <> "desc") Then ordenar = ""
        Using cmd As New MySqlCommand
            With cmd
                Try
                    .Connection = getConn
                    ' Keeps rows whose entrada falls in the same calendar month and year as fecha,
                    ' ignoring day and time. For example, a fecha on the 20th of March selects
                    ' every March entry of that year and none from March of other years. This
                    ' result has no id_personal column, unlike getTableTemp.
                    .CommandText = "select id_horario, id_horario_variable, persona, entrada, salida, color from " & Tabla & " where MONTH(entrada)=MONTH(?fecha) and YEAR(entrada)=YEAR(?fecha) order by entrada " + ordenar
                    .Parameters.AddWithValue("?fecha", fecha)
                    Dim adapter As New MySqlDataAdapter(cmd)
                    Dim dt As New DataTable()
                    adapter.Fill(dt)
                    Return dt
                Catch ex As Exception
                    Throw New Exception(ex.Message)
                End Try
            End With
        End Using
    End Function
    Public Function getNumFilas() As Integer
        Using cmd As New MySqlCommand
            With cmd
                Try
                    .Connection = getConn
                    .CommandText = "select count(id_horario) from " & Tabla
                    Dim num As Integer
                    ' COUNT comes back as a 64-bit value and is converted implicitly to Integer.
                    ' An empty table gives 0.
                    num = .ExecuteScalar()
                    Return num
                Catch ex As Exception
                    Throw New Exception(ex.Message)
                End Try
            End With
        End Using
    End Function

End Class
