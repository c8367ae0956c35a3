''' <summary>
''' Maps rows of the feriados table (id, date, description) to objects and writes them back through
''' MySQL commands. Besides loading every row or one row by id, FillListByMes loads the rows whose
''' date falls in a given month of any year. Every read goes through CargarLista and CargarFila,
''' which replace NULLs with fixed defaults. Every write either runs in its own transaction or joins
''' the caller's. An empty description is written as NULL and reads back as an empty string, so
''' empty text and NULL cannot be told apart once loaded. lstFeriadosPersonal and EstadoFila are
''' held in memory only and never touch the SQL here.
''' </summary>
Public Class feriados
    ''' <summary>
    ''' A month outside 1 to 12 returns an empty list without querying; 13 and 0, for example, both
    ''' give an empty list. Inside the range, MONTH(fecha)=3 matches March of every year stored.
    ''' Both sides of And are evaluated, but each is only a comparison, so this has no side effect.
    ''' </summary>
    Public Shared Function FillListByMes(ByRef _Conexion As MySql.Data.MySqlClient.MySqlConnection, ByVal nroMes As Integer) As List(Of feriados)
        Using mySqlCommand As New MySql.Data.MySqlClient.MySqlCommand
            Dim Lista As New List(Of feriados)
            If nroMes >= 1 And nroMes <= 12 Then
                With mySqlCommand
                    ' CAMPOS is a shared property declared further down. The alias f it uses must
                    ' match the "feriados f" in this query.
                    .CommandText = "SELECT " & CAMPOS & " FROM feriados f WHERE MONTH(fecha)=?nroMes"
                    .Parameters.AddWithValue("?nroMes", nroMes)
                    .Connection = _Conexion
                    Dim myDA As New MySql.Data.MySqlClient.MySqlDataAdapter(mySqlCommand)
                    Dim Dt As New DataTable
                    myDA.Fill(Dt)
                    CargarLista(Dt, Lista)
                End With
            End If
            Return Lista
        End Using
    End Function
    Public Property id_feriado As Integer
    Public Property fecha As Date
    Public Property descripcion As String
    Public Property EstadoFila As Char
    ''' <summary>
    ''' Backing field for lstFeriadosPersonal; it stays Nothing until the getter runs or a value is
    ''' assigned.
    ''' </summary>
    Private _lstFeriadosPersonal As List(Of feriados_personal)
    Public Property lstFeriadosPersonal As List(Of feriados_personal)
        Get
            If _lstFeriadosPersonal Is Nothing Then
                _lstFeriadosPersonal = New List(Of feriados_personal)
            End If
            Return _lstFeriadosPersonal
        End Get
        Set(value As List(Of feriados_personal))
            _lstFeriadosPersonal = value
        End Set
    End Property

    Public Shared ReadOnly Property CAMPOS As String
        Get
            ' CargarFila reads exactly these three column names, so any column added here also
            ' needs handling there.
            Return "f.id_feriado,f.fecha,f.descripcion"
        End Get
    End Property

    ''' <summary>
    ''' fecha is set from a string literal that Visual Basic converts to Date at run time.
    ''' CargarFila assigns the same literal when the column is NULL, so a fresh object and a row
    ''' with a NULL date look alike. EstadoFila keeps the default Char value.
    ''' </summary>
    Public Sub New()
        id_feriado = 0
        fecha = "1900-01-01 00:00:00"
        descripcion = ""

    End Sub
    ''' <summary>
    ''' Copies the id, date, description and EstadoFila, but not lstFeriadosPersonal, which the
    ''' clone's getter starts as a new empty list.
    ''' </summary>
    Public Function Clone() As feriados
        Dim objeto As New feriados

        With objeto
            .id_feriado = id_feriado
            .fecha = fecha
            .descripcion = descripcion
            .EstadoFila = EstadoFila
        End With

        Return objeto
    End Function
    ''' <summary>
    ''' Returns every row in the order the server sends them, or an empty list when the table has no
    ''' rows. The data adapter opens and closes a closed connection around the Fill.
    ''' </summary>
    Public Shared Function FillList(ByRef _Conexion As MySql.Data.MySqlClient.MySqlConnection) As List(Of feriados)
        Using mySqlCommand As New MySql.Data.MySqlClient.MySqlCommand
            Dim Lista As New List(Of feriados)
            With mySqlCommand
                .CommandText = "SELECT " & CAMPOS & " FROM feriados f"
                .Connection = _Conexion
                Dim myDA As New MySql.Data.MySqlClient.MySqlDataAdapter(mySqlCommand)
                Dim Dt As New DataTable
                myDA.Fill(Dt)
                CargarLista(Dt, Lista)
            End With
            Return Lista
        End Using
    End Function
    ''' <summary>
    ''' Adds to the list passed in, one new object per row, rather than replacing its contents.
    ''' </summary>
    Private Shared Sub CargarLista(ByRef Dt As DataTable, ByRef Lista As List(Of feriados))
        If Dt.Rows.Count > 0 Then
            For Each Fila As DataRow In Dt.Rows
                Dim obj As New feriados
                CargarFila(Fila, obj)
                Lista.Add(obj)
            Next
        End If
    End Sub
    ''' <summary>
    ''' Maps columns by name with a default for each NULL: id 0, a fixed date literal, and an empty
    ''' description.
    ''' </summary>
    Private Shared Sub CargarFila(ByRef Fila As DataRow, ByRef O As feriados)
        If Fila("id_feriado") IsNot DBNull.Value Then
            O.id_feriado = CType(Fila("id_feriado"), Integer)
        Else
            O.id_feriado = 0
        End If
        If Fila("fecha") IsNot DBNull.Value Then
            ' Turns the column value into text and parses it back. Both steps use the current
            ' culture, so the date survives the round trip when culture settings stay the same.
            O.fecha = Date.Parse(Fila("fecha").ToString)
        Else
            O.fecha = "1900-01-01 00:00:00"
        End If
        If Fila("descripcion") IsNot DBNull.Value Then
            O.descripcion = CType(Fila("descripcion"), String)
        Else
            O.descripcion = ""
        End If

    End Sub
    ''' <summary>
    ''' Loads the row with the given id into this instance. If no row matches, every field keeps its
    ''' prior value, so a fresh object still shows id 0.
    ''' </summary>
    Public Sub FillByferiados(ByVal Id As Integer, ByRef _Conexion As MySql.Data.MySqlClient.MySqlConnection)
        Using mySqlCommand As New MySql.Data.MySqlClient.MySqlCommand
            With mySqlCommand
                .CommandText = "SELECT " & CAMPOS & " FROM feriados f WHERE id_feriado=?id_feriado"
                .Connection = _Conexion
                .Parameters.AddWithValue("?id_feriado", Id)
                Dim myDA As New MySql.Data.MySqlClient.MySqlDataAdapter(mySqlCommand)
                Dim Dt As New DataTable
                myDA.Fill(Dt)
                If Dt.Rows.Count > 0 Then
                    CargarFila(Dt.Rows(0), Me)
                End If
            End With
        End Using
    End Sub
    ''' <summary>
    ''' Sends only fecha and descripcion, so the key comes from the server. It is read back from
    ''' LastInsertedId into id_feriado and also returned.
    ''' </summary>
    Public Function Insert(ByRef _Conexion As MySql.Data.MySqlClient.MySqlConnection,
                           Optional ByRef _tran As MySql.Data.MySqlClient.MySqlTransaction = Nothing) As Integer
        Dim MyParam = New MySql.Data.MySqlClient.MySqlParameter
        Dim tran As MySql.Data.MySqlClient.MySqlTransaction
        Using mySqlCommand As New MySql.Data.MySqlClient.MySqlCommand
            Try
                ' A connection opened here stays open after the method returns; the caller owns
                ' closing it.
                If _Conexion.State <> ConnectionState.Open Then
                    _Conexion.Open()
                End If
                ' Without a passed transaction this method begins, commits and rolls back its own.
                ' With one, it only enlists, and committing stays with the caller.
                If _tran Is Nothing Then
                    tran = _Conexion.BeginTransaction
                Else
                    tran = _tran
                End If
                mySqlCommand.Transaction = tran
                mySqlCommand.Connection = _Conexion
                Try
                    mySqlCommand.CommandText = "INSERT INTO feriados (fecha,descripcion) VALUES (?fecha,?descripcion)"
                    MyParam = mySqlCommand.Parameters.Add("?fecha", MySql.Data.MySqlClient.MySqlDbType.Date, 0)
                    MyParam.Value = fecha
                    MyParam = mySqlCommand.Parameters.Add("?descripcion", MySql.Data.MySqlClient.MySqlDbType.VarChar, 100)
                    ' An empty description is stored as NULL, not as an empty string.
                    If descripcion = "" Then
                        MyParam.Value = DBNull.Value
                    Else
                        MyParam.Value = descripcion
                    End If
                    mySqlCommand.ExecuteNonQuery()
                    If _tran Is Nothing Then
                        tran.Commit()
                    End If
                Catch ex As Exception
                    If _tran Is Nothing Then
                        tran.Rollback()
                    End If
                    Throw New Exception(ex.Message)
                End Try
                id_feriado = CType(mySqlCommand.LastInsertedId, Integer)
                Return mySqlCommand.LastInsertedId
            Finally
            End Try
        End Using
    End Function
    ''' <summary>
    ''' Rewrites fecha and descripcion for the row with the current id_feriado. It returns True
    ''' whenever no exception occurs, even if no row matched.
    ''' </summary>
    Public Function Update(ByRef _Conexion As MySql.Data.MySqlClient.MySqlConnection,
                           Optional ByRef _tran As MySql.Data.MySqlClient.MySqlTransaction = Nothing) As Boolean
        Dim MyParam = New MySql.Data.MySqlClient.MySqlParameter
        Dim tran As MySql.Data.MySqlClient.MySqlTransaction
        Using mySqlCommand As New MySql.Data.MySqlClient.MySqlCommand
            Try
                If _Conexion.State <> ConnectionState.Open Then
                    _Conexion.Open()
                End If
                If _tran Is Nothing Then
                    tran = _Conexion.BeginTransaction
                Else
                    tran = _tran
                End If
                mySqlCommand.Transaction = tran
                mySqlCommand.Connection = _Conexion
                Try
                    mySqlCommand.CommandText = "UPDATE feriados SET fecha=?fecha,descripcion=?descripcion WHERE id_feriado=?id_feriado"
                    MyParam = mySqlCommand.Parameters.Add("?id_feriado", MySql.Data.MySqlClient.MySqlDbType.UInt32, 10)
                    MyParam.Value = id_feriado
                    MyParam = mySqlCommand.Parameters.Add("?fecha", MySql.Data.MySqlClient.MySqlDbType.Date, 0)
                    MyParam.Value = fecha
                    MyParam = mySqlCommand.Parameters.Add("?descripcion", MySql.Data.MySqlClient.MySqlDbType.VarChar, 100)
                    If descripcion = "" Then
                        MyParam.Value = DBNull.Value
                    Else
                        MyParam.Value = descripcion
                    End If
                    mySqlCommand.ExecuteNonQuery()
                    If _tran Is Nothing Then
                        tran.Commit()
                    End If
                Catch ex As Exception
                    If _tran Is Nothing Then
                        tran.Rollback()
                    End If
                    Throw New Exception(ex.Message)
                End Try
                Return True
            Finally
            End Try
        End Using
    End Function
    ''' <summary>
    ''' Upsert. An id of 0 is sent as NULL, so the server inserts a row with a new key. Any other id
    ''' inserts with that key or, on a key clash, updates fecha and descripcion of the existing row.
    ''' </summary>
    Public Function InsertUpdate(ByRef _Conexion As MySql.Data.MySqlClient.MySqlConnection,
                           Optional ByRef _tran As MySql.Data.MySqlClient.MySqlTransaction = Nothing) As Integer
        Dim MyParam = New MySql.Data.MySqlClient.MySqlParameter
        Dim tran As MySql.Data.MySqlClient.MySqlTransaction
        Using mySqlCommand As New MySql.Data.MySqlClient.MySqlCommand
            Try
                If _Conexion.State <> ConnectionState.Open Then
                    _Conexion.Open()
                End If
                If _tran Is Nothing Then
                    tran = _Conexion.BeginTransaction
                Else
                    tran = _tran
                End If
                mySqlCommand.Transaction = tran
                mySqlCommand.Connection = _Conexion
                Try
                    mySqlCommand.CommandText = "INSERT INTO feriados (id_feriado,fecha,descripcion) VALUES (?id_feriado,?fecha,?descripcion)
 ON DUPLICATE KEY UPDATE fecha=?fecha,descripcion=?descripcion"
                    MyParam = mySqlCommand.Parameters.Add("?id_feriado", MySql.Data.MySqlClient.MySqlDbType.UInt32, 10)
                    If id_feriado = 0 Then
                        MyParam.Value = DBNull.Value
                    Else
                        MyParam.Value = id_feriado
                    End If
                    MyParam = mySqlCommand.Parameters.Add("?fecha", MySql.Data.MySqlClient.MySqlDbType.Date, 0)
                    MyParam.Value = fecha
                    MyParam = mySqlCommand.Parameters.Add("?descripcion", MySql.Data.MySqlClient.MySqlDbType.VarChar, 100)
                    ' As in Insert and Update, empty text becomes NULL both in the inserted values
                    ' and in the ON DUPLICATE KEY UPDATE assignment.
                    If descripcion = "" Then
                        MyParam.Value = DBNull.Value
                    Else
                        MyParam.Value = descripcion
                    End If
                    mySqlCommand.ExecuteNonQuery()
                    If _tran Is Nothing Then
                        tran.Commit()
                    End If
                Catch ex As Exception
                    If _tran Is Nothing Then
                        tran.Rollback()
                    End If
                    Throw New Exception(ex.Message)
                End Try
                ' id_feriado changes only when the server reports a positive inserted id. The
                ' reported value is returned unfiltered, so it can be 0 while the object keeps its
                ' existing key.
                If mySqlCommand.LastInsertedId > 0 Then
                    id_feriado = CType(mySqlCommand.LastInsertedId, Integer)
                End If
                Return mySqlCommand.LastInsertedId
            Finally
            End Try
        End Using
    End Function
    ''' <summary>
    ''' Removes the row whose key equals the current id_feriado. It returns True whenever no
    ''' exception occurs, even when nothing was deleted, and it leaves the object's fields
    ''' unchanged.
    ''' </summary>
    Public Function Delete(ByRef _Conexion As MySql.Data.MySqlClient.MySqlConnection,
                           Optional ByRef _tran As MySql.Data.MySqlClient.MySqlTransaction = Nothing) As Boolean
        Dim MyParam = New MySql.Data.MySqlClient.MySqlParameter
        Dim tran As MySql.Data.MySqlClient.MySqlTransaction
        Using mySqlCommand As New MySql.Data.MySqlClient.MySqlCommand
            Try
                If _Conexion.State <> ConnectionState.Open Then
                    _Conexion.Open()
                End If
                If _tran Is Nothing Then
                    tran = _Conexion.BeginTransaction
                Else
                    tran = _tran
                End If
                mySqlCommand.Transaction = tran
                mySqlCommand.Connection = _Conexion
                Try
                    mySqlCommand.CommandText = "DELETE FROM feriados WHERE id_feriado=?id_feriado"
                    MyParam = mySqlCommand.Parameters.Add("?id_feriado", MySql.Data.MySqlClient.MySqlDbType.UInt32, 10)
                    MyParam.Value = id_feriado
                    mySqlCommand.ExecuteNonQuery()
                    If _tran Is Nothing Then
                        tran.Commit()
                    End If
                Catch ex As Exception
                    If _tran Is Nothing Then
                        tran.Rollback()
                    End If
                    Throw New Exception(ex.Message)
                End Try
                Return True
            Finally
            End Try
        End Using
    End Function
End Class
