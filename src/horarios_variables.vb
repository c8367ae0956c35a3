' Maps rows of the horarios_variables table onto horarios_variables objects and writes them back;
' each row holds two date-time values (entrada, salida) and a staff id. The shared Fill functions
' build a SELECT from CAMPOS and fill a DataTable. CargarLista then turns each row into an object
' through CargarFila, while FillByhorarios_variables loads one row into the current instance
' instead. Insert, Update, InsertUpdate and Delete open the connection if it is closed, then
' either run inside the caller's transaction or open, commit and roll back their own. The related
' personal object is loaded lazily through the session connection.
Imports MySql.Data.MySqlClient

Public Class horarios_variables


    Private _id_horario_variable As Int32
    Public Property id_horario_variable() As Int32
        Get
            Return _id_horario_variable
        End Get
        Set(ByVal Value As Int32)
            _id_horario_variable = Value
        End Set
    End Property

    Private _entrada As Date
    Public Property entrada() As Date
        Get
            Return _entrada
        End Get
        Set(ByVal Value As Date)
            _entrada = Value
        End Set
    End Property

    Private _salida As Date
    Public Property salida() As Date
        Get
            Return _salida
        End Get
        Set(ByVal Value As Date)
            _salida = Value
        End Set
    End Property

    Private _id_personal As Int32
    Public Property id_personal() As Int32
        Get
            Return _id_personal
        End Get
        Set(ByVal Value As Int32)
            _id_personal = Value
        End Set
    End Property

    ''' <summary>
    ''' Row-state marker that no database method here reads or writes; the constructor leaves it at
    ''' the Char default and only Clone copies it.
    ''' </summary>
    Private _EstadoFila As Char
    Public Property EstadoFila() As Char
        Get
            Return _EstadoFila
        End Get
        Set(ByVal Value As Char)
            _EstadoFila = Value
        End Set
    End Property

    Private _Personal As personal
    Public Property Personal() As personal
        Get
            ' On the first Get a new personal is created and, when _id_personal is above zero,
            ' filled through FillBypersonal on the session connection; with an id of 0 an unfilled
            ' personal is returned. The result is cached, so changing id_personal later does not
            ' reload it unless Personal is first set to Nothing.
            If _Personal Is Nothing Then
                _Personal = New personal
                If _id_personal > 0 Then
                    _Personal.FillBypersonal(_id_personal, ClsVariablesSesion.Instancia.getConn)
                End If
            End If
            Return _Personal
        End Get
        Set(ByVal Value As personal)

            _Personal = Value
        End Set
    End Property

    Public Shared ReadOnly Property CAMPOS As String
        Get
            ' The h prefix requires every query to alias the table as h; the result columns come
            ' back unprefixed (entrada, salida and so on), which are the names CargarFila looks
            ' up.
            Return "h.id_horario_variable,h.entrada,h.salida,h.id_personal"
        End Get
    End Property

    Public Sub New()
        ' An id of 0 marks an object not yet stored, which InsertUpdate sends as NULL; both times
        ' start at the 1900-01-01 sentinel, the same value CargarFila uses for NULL columns.
        Me.id_horario_variable = 0
        Me.entrada = "1900-01-01 00:00:00"
        Me.salida = "1900-01-01 00:00:00"
        Me.id_personal = 0
    End Sub

    ''' <summary>
    ''' Copies the four stored fields and EstadoFila only; the cached Personal is not carried over,
    ''' so the copy loads its own on first access.
    ''' </summary>
    Public Function Clone() As horarios_variables
        Dim CloneDo As New horarios_variables
        With CloneDo
            .id_horario_variable = Me.id_horario_variable
            .entrada = Me.entrada
            .salida = Me.salida
            .id_personal = Me.id_personal
            .EstadoFila = Me.EstadoFila
        End With
        Return CloneDo
    End Function
    ''' <summary>
    ''' Returns every row in server order, since there is no ORDER BY; an empty table gives an empty
    ''' list, not Nothing. The adapter's Fill opens a closed connection for the query and closes it
    ''' again.
    ''' </summary>
    Public Shared Function FillList(ByRef _Conexion As MySqlConnection) As List(Of horarios_variables)
        Using CMD As New MySqlCommand
            Dim LstDevolver As New List(Of horarios_variables)
            With CMD
                .CommandText = "SELECT " & horarios_variables.CAMPOS & " FROM horarios_variables h"
                .Connection = _Conexion
                '---------------------------------------------------------------------
                Dim Da As New MySqlDataAdapter(CMD)
                Dim Dt As New DataTable
                '---------------------------------------------------------------------
                Da.Fill(Dt)
                '---------------------------------------------------------------------
                CargarLista(Dt, LstDevolver)
                '---------------------------------------------------------------------
            End With
            Return LstDevolver
        End Using
    End Function
    Public Shared Function FillListByPersonal(id_personal As Integer, ByRef _Conexion As MySqlConnection) As List(Of horarios_variables)
        Using CMD As New MySqlCommand
            Dim LstDevolver As New List(Of horarios_variables)
            With CMD
                .CommandText = "SELECT " & horarios_variables.CAMPOS & " FROM horarios_variables h" & vbCrLf
                .CommandText &= "WHERE id_personal = ?id_personal"
                ' The staff id is bound as a parameter, so its value never becomes part of the SQL
                ' text.
                .Parameters.AddWithValue("?id_personal", id_personal)

                .Connection = _Conexion
                '---------------------------------------------------------------------
                Dim Da As New MySqlDataAdapter(CMD)
                Dim Dt As New DataTable
                '---------------------------------------------------------------------
                Da.Fill(Dt)
                '---------------------------------------------------------------------
                CargarLista(Dt, LstDevolver)
                '---------------------------------------------------------------------
            End With
            Return LstDevolver
        End Using
    End Function

    ''' <summary>
    ''' BETWEEN includes both ends, so an entrada exactly equal to hasta is returned while one a
    ''' second later is not. Only entrada is tested, so a row that starts inside the range and ends
    ''' after hasta is still included. The INNER JOIN drops rows whose id_personal has no matching
    ''' personal row.
    ''' </summary>
    Public Shared Function FillListByDesdeHasta(id_personal As Integer, desde As Date, hasta As Date, ByRef _Conexion As MySqlConnection) As List(Of horarios_variables)
        Using CMD As New MySqlCommand
            Dim LstDevolver As New List(Of horarios_variables)
            With CMD
                .CommandText = "
SELECT " & horarios_variables.CAMPOS & "
FROM horarios_variables h INNER JOIN personal p ON p.id_personal = h.id_personal 
WHERE p.id_personal = ?id_personal AND h.entrada BETWEEN ?desde AND ?hasta 
"
                .Parameters.AddWithValue("?id_personal", id_personal)
                .Parameters.AddWithValue("?desde", desde)
                .Parameters.AddWithValue("?hasta", hasta)

                .Connection = _Conexion
                '---------------------------------------------------------------------
                Dim Da As New MySqlDataAdapter(CMD)
                Dim Dt As New DataTable
                '---------------------------------------------------------------------
                Da.Fill(Dt)
                '---------------------------------------------------------------------
                CargarLista(Dt, LstDevolver)
                '---------------------------------------------------------------------
            End With
            Return LstDevolver
        End Using
    End Function

    ''' <summary>
    ''' Appends to the list the caller passed in and keeps row order; an empty table leaves that
    ''' list untouched.
    ''' </summary>
    Private Shared Sub CargarLista(ByRef Dt As DataTable, ByRef Lista As List(Of horarios_variables))
        If Dt.Rows.Count > 0 Then
            For Each Fila As DataRow In Dt.Rows()
                Dim O As New horarios_variables
                CargarFila(Fila, O)
                Lista.Add(O)
            Next
        End If
    End Sub

    ''' <summary>
    ''' Replaces each NULL column with the constructor's defaults, so a NULL time and a stored
    ''' 1900-01-01 sentinel look the same once loaded.
    ''' </summary>
    Private Shared Sub CargarFila(ByRef Fila As DataRow, ByRef O As horarios_variables)
        '---------------------------------------------------------------------
        If Fila.Item("id_horario_variable") IsNot DBNull.Value Then
            O.id_horario_variable = Fila.Item("id_horario_variable")
        Else
            O.id_horario_variable = 0
        End If
        '---------------------------------------------------------------------
        If Fila.Item("entrada") IsNot DBNull.Value Then
            ' The column value is turned into text and parsed back with Date.Parse rather than
            ' cast directly.
            O.entrada = Date.Parse(Fila.Item("entrada").ToString)
        Else
            O.entrada = "1900-01-01 00:00:00"
        End If
        '---------------------------------------------------------------------
        If Fila.Item("salida") IsNot DBNull.Value Then
            O.salida = Date.Parse(Fila.Item("salida").ToString)
        Else
            O.salida = "1900-01-01 00:00:00"
        End If
        '---------------------------------------------------------------------
        If Fila.Item("id_personal") IsNot DBNull.Value Then
            O.id_personal = Fila.Item("id_personal")
        Else
            O.id_personal = 0
        End If
        '---------------------------------------------------------------------
    End Sub
    ''' <summary>
    ''' Only the first matching row is read, and a miss leaves every field unchanged; for example, a
    ''' new object filled with an unknown id keeps id_horario_variable at 0, which is how a caller
    ''' can detect the miss.
    ''' </summary>
    Public Sub FillByhorarios_variables(ByVal Id As Int32, ByRef _Conexion As MySqlConnection)
        Using CMD As New MySqlCommand
            With CMD
                .CommandText = "SELECT " & horarios_variables.CAMPOS & " FROM horarios_variables h WHERE id_horario_variable=?id_horario_variable"
                .Connection = _Conexion
                .Parameters.AddWithValue("id_horario_variable", Id)
                '---------------------------------------------------------------------
                Dim Da As New MySqlDataAdapter(CMD)
                Dim Dt As New DataTable
                '---------------------------------------------------------------------
                Da.Fill(Dt)
                '---------------------------------------------------------------------
                If Dt.Rows.Count > 0 Then
                    Dim Fila As DataRow = Dt.Rows(0)
                    CargarFila(Fila, Me)
                End If
                '---------------------------------------------------------------------
            End With
        End Using
    End Sub

    ''' <summary>
    ''' Inserts without an id so the table assigns one, then stores that id in the object and
    ''' returns it. With no _tran the method owns a transaction and commits or rolls it back itself;
    ''' with one, committing or rolling back is left to the caller. A connection opened here stays
    ''' open.
    ''' </summary>
    Public Function Insert(ByRef _Conexion As MySqlConnection, Optional ByRef _tran As MySqlTransaction = Nothing) As Int32
        Dim Arg As New MySqlParameter
        Dim Trans As MySqlTransaction
        Using CMD As New MySqlCommand
            If _Conexion.State = ConnectionState.Closed Then
                _Conexion.Open()
            End If
            If _tran Is Nothing Then
                Trans = _Conexion.BeginTransaction
            Else
                Trans = _tran
            End If
            With CMD
                .Transaction = Trans
                .Connection = _Conexion
                Try
                    .CommandText = "INSERT INTO horarios_variables (entrada,salida,id_personal) VALUES (?entrada,?salida,?id_personal)"
                    Arg = .Parameters.Add("?entrada", MySqlDbType.DateTime, 0)
                    Arg.Value = Me.entrada
                    Arg = .Parameters.Add("?salida", MySqlDbType.DateTime, 0)
                    Arg.Value = Me.salida
                    Arg = .Parameters.Add("?id_personal", MySqlDbType.Int32, 11)
                    Arg.Value = Me.id_personal
                    .ExecuteNonQuery()
                    If _tran Is Nothing Then
                        Trans.Commit()
                    End If
                Catch ex As Exception
                    If _tran Is Nothing Then
                        Trans.Rollback()
                    End If
                    ' Rethrown as a plain Exception carrying only the message, so callers see
                    ' neither the original exception type nor its stack trace.
                    Throw New Exception(ex.Message)
                End Try
                ' Read after the commit; it holds the key generated by this command's INSERT.
                Me.id_horario_variable = .LastInsertedId
                Return .LastInsertedId
            End With
        End Using
    End Function

    ''' <summary>
    ''' Returns True whenever the statement runs without error, even if no row has this id, so an
    ''' object with id 0 simply updates nothing. Transaction handling matches Insert.
    ''' </summary>
    Public Function Update(ByRef _Conexion As MySqlConnection, Optional ByRef _tran As MySqlTransaction = Nothing) As Boolean
        Dim Arg As New MySqlParameter
        Dim Trans As MySqlTransaction
        Using CMD As New MySqlCommand
            If _Conexion.State = ConnectionState.Closed Then
                _Conexion.Open()
            End If
            If _tran Is Nothing Then
                Trans = _Conexion.BeginTransaction
            Else
                Trans = _tran
            End If
            With CMD
                .Transaction = Trans
                .Connection = _Conexion
                Try
                    .CommandText = "UPDATE horarios_variables SET entrada=?entrada,salida=?salida,id_personal=?id_personal" _
                    & " WHERE id_horario_variable=?id_horario_variable"
                    Arg = .Parameters.Add("?id_horario_variable", MySqlDbType.UInt32, 10)
                    Arg.Value = Me.id_horario_variable
                    Arg = .Parameters.Add("?entrada", MySqlDbType.DateTime, 0)
                    Arg.Value = Me.entrada
                    Arg = .Parameters.Add("?salida", MySqlDbType.DateTime, 0)
                    Arg.Value = Me.salida
                    Arg = .Parameters.Add("?id_personal", MySqlDbType.Int32, 11)
                    Arg.Value = Me.id_personal
                    .ExecuteNonQuery()
                    If _tran Is Nothing Then
                        Trans.Commit()
                    End If
                Catch ex As Exception
                    If _tran Is Nothing Then
                        Trans.Rollback()
                    End If
                    Throw New Exception(ex.Message)
                End Try
                Return True
            End With
        End Using
    End Function

    ''' <summary>
    ''' Runs as one statement: a row with the same key is overwritten in place; otherwise a new row
    ''' is added.
    ''' </summary>
    Public Function InsertUpdate(ByRef _Conexion As MySqlConnection, Optional ByRef _tran As MySqlTransaction = Nothing) As Int32
        Dim Arg As New MySqlParameter
        Dim Trans As MySqlTransaction
        Using CMD As New MySqlCommand
            If _Conexion.State = ConnectionState.Closed Then
                _Conexion.Open()
            End If
            If _tran Is Nothing Then
                Trans = _Conexion.BeginTransaction
            Else
                Trans = _tran
            End If
            With CMD
                .Transaction = Trans
                .Connection = _Conexion
                Try
                    .CommandText = "INSERT INTO horarios_variables (id_horario_variable,entrada,salida,id_personal) VALUES (?id_horario_variable,?entrada,?salida,?id_personal)" _
                    & vbCrLf & " ON DUPLICATE KEY UPDATE entrada=?entrada,salida=?salida,id_personal=?id_personal"
                    Arg = .Parameters.Add("?id_horario_variable", MySqlDbType.UInt32, 10)
                    ' Sending NULL for a 0 id lets the table assign the key as in Insert, so a
                    ' fresh object always inserts, while a nonzero id updates that row or inserts
                    ' with that exact key.
                    If Me.id_horario_variable = 0 Then
                        Arg.Value = DBNull.Value
                    Else
                        Arg.Value = Me.id_horario_variable
                    End If
                    Arg = .Parameters.Add("?entrada", MySqlDbType.DateTime, 0)
                    Arg.Value = Me.entrada
                    Arg = .Parameters.Add("?salida", MySqlDbType.DateTime, 0)
                    Arg.Value = Me.salida
                    Arg = .Parameters.Add("?id_personal", MySqlDbType.Int32, 11)
                    Arg.Value = Me.id_personal
                    .ExecuteNonQuery()
                    If _tran Is Nothing Then
                        Trans.Commit()
                    End If
                Catch ex As Exception
                    If _tran Is Nothing Then
                        Trans.Rollback()
                    End If
                    Throw New Exception(ex.Message)
                End Try
                ' The id is overwritten only when the driver reports a positive generated key;
                ' otherwise the current id is kept, though the raw value, possibly 0, is still
                ' returned.
                If .LastInsertedId > 0 Then
                    Me.id_horario_variable = .LastInsertedId
                End If
                Return .LastInsertedId
            End With
        End Using
    End Function

    ''' <summary>
    ''' Returns True whenever no error occurs, including when no row had this id; the object keeps
    ''' its values afterwards.
    ''' </summary>
    Public Function Delete(ByRef _Conexion As MySqlConnection, Optional ByRef _tran As MySqlTransaction = Nothing) As Boolean
        Dim Arg As New MySqlParameter
        Dim Trans As MySqlTransaction
        Using CMD As New MySqlCommand
            If _Conexion.State = ConnectionState.Closed Then
                _Conexion.Open()
            End If
            If _tran Is Nothing Then
                Trans = _Conexion.BeginTransaction
            Else
                Trans = _tran
            End If
            With CMD
                .Transaction = Trans
                .Connection = _Conexion
                Try
                    .CommandText = "DELETE FROM horarios_variables WHERE id_horario_variable=?id_horario_variable"
                    Arg = .Parameters.Add("?id_horario_variable", MySqlDbType.UInt32, 10)
                    Arg.Value = Me.id_horario_variable
                    .ExecuteNonQuery()
                    If _tran Is Nothing Then
                        Trans.Commit()
                    End If
                Catch ex As Exception
                    If _tran Is Nothing Then
                        Trans.Rollback()
                    End If
                    Throw New Exception(ex.Message)
                End Try
                Return True
            End With
        End Using
    End Function
End Class
