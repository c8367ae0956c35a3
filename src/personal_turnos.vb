''' <summary>
''' Maps rows of the personal_turnos table, each pairing a personal id with a turno id, to objects
''' and writes them back. The static FillList methods build a SELECT from CAMPOS, fill a DataTable
''' through a MySqlDataAdapter and pass it to CargarLista, which makes one object per row through
''' CargarFila. Insert, Update, InsertUpdate and Delete send the two ids as parameters, open the
''' connection if it is closed, and commit or roll back only when they began the transaction
''' themselves. Personal and Turnos load their related object on first read, using the session
''' connection, and cache it.
''' </summary>
Public Class personal_turnos
    Private _id_personal As Integer
    Private _id_turno As Integer
    ''' <summary>
    ''' Only Clone copies this value; none of the database methods in this class read or write it.
    ''' </summary>
    Private _EstadoFila As Char
    ''Relaciones
    Private _Personal As personal
    ''' <summary>
    ''' These caches are filled on the first read of Personal or Turnos, or through their setters.
    ''' Changing id_personal or id_turno later does not clear them, so a cached object can belong to
    ''' an earlier id.
    ''' </summary>
    Private _Turnos As turnos
    Public Property id_personal() As Integer
        Get
            Return _id_personal
        End Get
        Set(ByVal Value As Integer)
            _id_personal = Value
        End Set
    End Property
    Public Property id_turno() As Integer
        Get
            Return _id_turno
        End Get
        Set(ByVal Value As Integer)
            _id_turno = Value
        End Set
    End Property
    Public Property EstadoFila() As Char
        Get
            Return _EstadoFila
        End Get
        Set(ByVal Value As Char)
            _EstadoFila = Value
        End Set
    End Property
    Public Property Personal() As personal
        Get
            ' The new object is cached even when nothing is loaded. If id_personal is 0 on the
            ' first read, later reads return the same empty personal after the id is set.
            If _Personal Is Nothing Then
                ''Relaciones
                _Personal = New personal
                If Me._id_personal > 0 Then
                    _Personal.FillBypersonal(Me._id_personal, ClsVariablesSesion.Instancia.getConn)
                End If
            End If
            Return _Personal
        End Get
        Set(ByVal Value As personal)
            _Personal = Value
        End Set
    End Property
    Public Property Turnos() As turnos
        Get
            If _Turnos Is Nothing Then
                ''Relaciones
                _Turnos = New turnos
                ' Same rule as Personal: only a positive id_turno triggers FillByturnos, and the
                ' result is cached whether or not a load happened.
                If Me._id_turno > 0 Then
                    _Turnos.FillByturnos(Me._id_turno, ClsVariablesSesion.Instancia.getConn)
                End If
            End If
            Return _Turnos
        End Get
        Set(ByVal Value As turnos)
            _Turnos = Value
        End Set
    End Property
    ''' <summary>
    ''' Every column carries the alias p, so each query that uses CAMPOS must alias personal_turnos
    ''' as p. CargarFila then reads the result columns by the bare names id_personal and id_turno.
    ''' </summary>
    Public Shared ReadOnly Property CAMPOS() As String
        Get
            Return "p.id_personal,p.id_turno"
        End Get
    End Property
    ''' <summary>
    ''' Zero is also what CargarFila stores for a NULL column, and what Personal and Turnos treat as
    ''' no related row to load.
    ''' </summary>
    Public Sub New()
        Me._id_personal = 0
        Me._id_turno = 0
    End Sub
    ''' <summary>
    ''' Only the three scalar values are copied. The clone starts with empty caches, so its Personal
    ''' and Turnos load again on first read.
    ''' </summary>
    Public Function Clone() As personal_turnos
        Dim _Clone As New personal_turnos()
        With _Clone
            .id_personal = Me.id_personal
            .id_turno = Me.id_turno
            .EstadoFila = Me.EstadoFila
        End With
        Return _Clone
    End Function

    Public Shared Function FillList(ByRef _Conexion As MySql.Data.MySqlClient.MySqlConnection) As List(Of personal_turnos)
        Using _Command As New MySql.Data.MySqlClient.MySqlCommand
            Dim _List As New List(Of personal_turnos)
            With _Command
                ' There is no WHERE clause, so every row of the table is returned, and an empty
                ' table gives an empty list.
                .CommandText = "SELECT " & CAMPOS & " FROM personal_turnos p"
                .Connection = _Conexion

                Dim _Da As New MySql.Data.MySqlClient.MySqlDataAdapter(_Command)
                Dim _Dt As New DataTable
                _Da.Fill(_Dt)
                CargarLista(_Dt, _List)
            End With
            Return _List
        End Using
    End Function

    Public Shared Function FillListByPersonal(ByVal id_personal As Integer, ByRef _Conexion As MySql.Data.MySqlClient.MySqlConnection) As List(Of personal_turnos)
        Using _Command As New MySql.Data.MySqlClient.MySqlCommand
            Dim _List As New List(Of personal_turnos)
            With _Command
                .CommandText = "SELECT " & CAMPOS & " FROM personal_turnos p" & vbNewLine
                .CommandText &= "WHERE id_personal = ?id_personal"
                ' The id travels as a parameter rather than as text in the statement.
                ' FillListByTurnos below follows the same pattern for id_turno.
                .Parameters.AddWithValue("?id_personal", id_personal)
                .Connection = _Conexion

                Dim _Da As New MySql.Data.MySqlClient.MySqlDataAdapter(_Command)
                Dim _Dt As New DataTable
                _Da.Fill(_Dt)
                CargarLista(_Dt, _List)
            End With
            Return _List
        End Using
    End Function

    Public Shared Function FillListByTurnos(ByVal id_turno As Integer, ByRef _Conexion As MySql.Data.MySqlClient.MySqlConnection) As List(Of personal_turnos)
        Using _Command As New MySql.Data.MySqlClient.MySqlCommand
            Dim _List As New List(Of personal_turnos)
            With _Command
                .CommandText = "SELECT " & CAMPOS & " FROM personal_turnos p" & vbNewLine
                .CommandText &= "WHERE id_turno = ?id_turno"
                .Parameters.AddWithValue("?id_turno", id_turno)
                .Connection = _Conexion

                Dim _Da As New MySql.Data.MySqlClient.MySqlDataAdapter(_Command)
                Dim _Dt As New DataTable
                _Da.Fill(_Dt)
                CargarLista(_Dt, _List)
            End With
            Return _List
        End Using
    End Function

    Public Shared Function FillListByPersonalIds(ByVal lstIds As List(Of Integer), ByRef _Conexion As MySql.Data.MySqlClient.MySqlConnection) As List(Of personal_turnos)
        Using _Command As New MySql.Data.MySqlClient.MySqlCommand
            Dim _List As New List(Of personal_turnos)
            ' A Nothing or empty list returns an empty list without querying. Without this check
            ' the statement would end in "IN ()", which MySQL rejects.
            If lstIds IsNot Nothing AndAlso lstIds.Count > 0 Then
                ' The integers are joined as text. For example {3, 7, 12} becomes "3,7,12", giving
                ' "WHERE id_personal IN (3,7,12)". Duplicate ids in the list do not duplicate
                ' rows.
                Dim strIds As String = String.Join(",", lstIds)
                With _Command
                    .CommandText = "SELECT " & CAMPOS & " FROM personal_turnos p" & vbNewLine
                    .CommandText &= "WHERE id_personal IN (" & strIds & ")"
                    .Connection = _Conexion

                    Dim _Da As New MySql.Data.MySqlClient.MySqlDataAdapter(_Command)
                    Dim _Dt As New DataTable
                    _Da.Fill(_Dt)
                    CargarLista(_Dt, _List)
                End With
            End If
            Return _List
        End Using
    End Function

    Public Shared Function FillListByFilter(ByRef _Conexion As MySql.Data.MySqlClient.MySqlConnection, ByVal personalActivo As Nullable(Of Boolean)) As List(Of personal_turnos)
        Using _Command As New MySql.Data.MySqlClient.MySqlCommand
            Dim _List As New List(Of personal_turnos)
            With _Command
                .CommandText = "SELECT " & CAMPOS & " FROM personal_turnos p" & vbNewLine
                ' When personalActivo is Nothing no join is added, and all rows come back whatever
                ' the personal's state.
                If personalActivo.HasValue Then
                    ' The inner join keeps only links whose personal row exists and matches the
                    ' flag. True gives "AND pe.activo" and False gives "AND NOT pe.activo". Links
                    ' whose personal row is missing are dropped in both cases.
                    .CommandText &= String.Format(" JOIN personal pe ON pe.id_personal=p.id_personal AND {0}pe.activo", IIf(Not personalActivo.Value, "NOT ", "")) & vbNewLine
                End If
                ' This condition is always true, so it filters nothing.
                .CommandText &= " WHERE 1=1"
                .Connection = _Conexion

                Dim _Da As New MySql.Data.MySqlClient.MySqlDataAdapter(_Command)
                Dim _Dt As New DataTable
                _Da.Fill(_Dt)
                CargarLista(_Dt, _List)
            End With
            Return _List
        End Using
    End Function

    Private Shared Sub CargarLista(ByRef Dt As DataTable, ByRef Lista As List(Of personal_turnos))
        If Dt.Rows.Count > 0 Then
            ' Rows are added in the order the adapter returns them. No ORDER BY is used, so that
            ' order is up to the server.
            For Each _Fila As DataRow In Dt.Rows
                Dim _O As New personal_turnos
                CargarFila(_Fila, _O)
                Lista.Add(_O)
            Next
        End If
    End Sub
    Private Shared Sub CargarFila(ByRef Fila As DataRow, ByRef O As personal_turnos)
        ' A NULL column becomes 0, the same value the constructor sets, so a NULL and a missing id
        ' cannot be told apart afterwards.
        If Not Fila("id_personal") Is DBNull.Value Then
            O.id_personal = CInt(Fila("id_personal"))
        Else
            O.id_personal = 0
        End If
        If Not Fila("id_turno") Is DBNull.Value Then
            O.id_turno = CInt(Fila("id_turno"))
        Else
            O.id_turno = 0
        End If
    End Sub
    ''' <summary>
    ''' Id is used as the personal id, but the turno id comes from this object's current id_turno,
    ''' so id_turno must be set before the call. If no row matches, the fields stay as they were.
    ''' </summary>
    Public Sub FillBypersonal_turnos(ByVal Id As Integer, ByRef _Conexion As MySql.Data.MySqlClient.MySqlConnection)
        Using _Command As New MySql.Data.MySqlClient.MySqlCommand
            With _Command
                .CommandText = "SELECT " & CAMPOS & " FROM personal_turnos p WHERE id_personal=?id_personal AND id_turno=?id_turno"
                .Connection = _Conexion
                .Parameters.AddWithValue("?id_personal", Id)
                .Parameters.AddWithValue("?id_turno", id_turno)

                Dim _Da As New MySql.Data.MySqlClient.MySqlDataAdapter(_Command)
                Dim _Dt As New DataTable
                _Da.Fill(_Dt)
                If _Dt.Rows.Count > 0 Then
                    CargarFila(_Dt.Rows(0), Me)
                End If
            End With
        End Using
    End Sub
    Public Function Insert(ByRef _Conexion As MySql.Data.MySqlClient.MySqlConnection, Optional ByRef _tran As MySql.Data.MySqlClient.MySqlTransaction = Nothing) As Integer
        Using _Command As New MySql.Data.MySqlClient.MySqlCommand
            Dim _Param As New MySql.Data.MySqlClient.MySqlParameter
            ' The method opens a closed connection but never closes it, so the connection is left
            ' open on return. Update, InsertUpdate and Delete do the same.
            If _Conexion.State = ConnectionState.Closed Then _Conexion.Open()
            Dim _Tr As MySql.Data.MySqlClient.MySqlTransaction
            ' With no transaction passed in, the method begins, commits or rolls back its own.
            ' With one passed in, the caller must commit, and a failure here leaves rollback to
            ' the caller.
            If _tran Is Nothing Then
                _Tr = _Conexion.BeginTransaction
            Else
                _Tr = _tran
            End If
            With _Command
                .Transaction = _Tr
                .Connection = _Conexion
                Try
                    .CommandText = "INSERT INTO personal_turnos (id_personal,id_turno) VALUES (?id_personal,?id_turno)"
                    ' id_personal is sent as Int32 and id_turno as UInt32, here and in the other
                    ' write methods.
                    _Param = .Parameters.Add("?id_personal", MySql.Data.MySqlClient.MySqlDbType.Int32, 11)
                    _Param.Value = Me.id_personal

                    _Param = .Parameters.Add("?id_turno", MySql.Data.MySqlClient.MySqlDbType.UInt32, 10)
                    _Param.Value = Me.id_turno

                    .ExecuteNonQuery()
                    If _tran Is Nothing Then
                        _Tr.Commit()
                    End If
                Catch ex As Exception
                    If _tran Is Nothing Then
                        _Tr.Rollback()
                    End If
                    ' Callers get a plain Exception holding only the original message. A handler
                    ' for MySqlException will not match, and the original stack trace is not kept.
                    Throw New Exception(ex.Message)
                End Try
                ' This value is read after the commit and cast to Integer from the command's
                ' LastInsertedId.
                Return CInt(.LastInsertedId)
            End With
        End Using
    End Function
    Public Function Update(ByRef _Conexion As MySql.Data.MySqlClient.MySqlConnection, Optional ByRef _tran As MySql.Data.MySqlClient.MySqlTransaction = Nothing) As Boolean
        Using _Command As New MySql.Data.MySqlClient.MySqlCommand
            Dim _Param As New MySql.Data.MySqlClient.MySqlParameter
            If _Conexion.State = ConnectionState.Closed Then _Conexion.Open()
            Dim _Tr As MySql.Data.MySqlClient.MySqlTransaction
            If _tran Is Nothing Then
                _Tr = _Conexion.BeginTransaction
            Else
                _Tr = _tran
            End If
            With _Command
                .Transaction = _Tr
                .Connection = _Conexion
                Try
                    ' SET and WHERE use the same two parameters, so a matching row is rewritten
                    ' with the values it already has. The shown methods change a pair by calling
                    ' Delete and then Insert.
                    .CommandText = "UPDATE personal_turnos SET id_personal=?id_personal, id_turno=?id_turno WHERE id_personal=?id_personal AND id_turno=?id_turno"
                    _Param = .Parameters.Add("?id_personal", MySql.Data.MySqlClient.MySqlDbType.Int32, 11)
                    _Param.Value = Me.id_personal

                    _Param = .Parameters.Add("?id_turno", MySql.Data.MySqlClient.MySqlDbType.UInt32, 10)
                    _Param.Value = Me.id_turno

                    .ExecuteNonQuery()
                    If _tran Is Nothing Then
                        _Tr.Commit()
                    End If
                Catch ex As Exception
                    If _tran Is Nothing Then
                        _Tr.Rollback()
                    End If
                    Throw New Exception(ex.Message)
                End Try
                ' True comes back whenever no exception is raised, even if no row matched.
                Return True
            End With
        End Using
    End Function
    Public Function InsertUpdate(ByRef _Conexion As MySql.Data.MySqlClient.MySqlConnection, Optional ByRef _tran As MySql.Data.MySqlClient.MySqlTransaction = Nothing) As Integer
        Using _Command As New MySql.Data.MySqlClient.MySqlCommand
            Dim _Param As New MySql.Data.MySqlClient.MySqlParameter
            If _Conexion.State = ConnectionState.Closed Then _Conexion.Open()
            Dim _Tr As MySql.Data.MySqlClient.MySqlTransaction
            If _tran Is Nothing Then
                _Tr = _Conexion.BeginTransaction
            Else
                _Tr = _tran
            End If
            With _Command
                .Transaction = _Tr
                .Connection = _Conexion
                Try
                    .CommandText = "INSERT INTO personal_turnos (id_personal,id_turno) VALUES (?id_personal,?id_turno)" & vbNewLine
                    ' When the insert hits an existing unique key, MySQL runs this update instead
                    ' of failing. It sets id_turno to the same parameter value.
                    .CommandText &= " ON DUPLICATE KEY UPDATE id_turno=?id_turno"

                    _Param = .Parameters.Add("?id_personal", MySql.Data.MySqlClient.MySqlDbType.Int32, 11)
                    _Param.Value = Me.id_personal

                    _Param = .Parameters.Add("?id_turno", MySql.Data.MySqlClient.MySqlDbType.UInt32, 10)
                    _Param.Value = Me.id_turno

                    .ExecuteNonQuery()
                    If _tran Is Nothing Then
                        _Tr.Commit()
                    End If
                Catch ex As Exception
                    If _tran Is Nothing Then
                        _Tr.Rollback()
                    End If
                    Throw New Exception(ex.Message)
                End Try
                ' A positive LastInsertedId overwrites id_personal on this object. When it is 0,
                ' id_personal stays as it was, and 0 is returned.
                If .LastInsertedId > 0 Then
                    ''Proceso executado en actualizar. Colocamos el ID del registro actualizado
                    Me.id_personal = CInt(.LastInsertedId)
                End If
                Return CInt(.LastInsertedId)
            End With
        End Using
    End Function
    Public Function Delete(ByRef _Conexion As MySql.Data.MySqlClient.MySqlConnection, Optional ByRef _tran As MySql.Data.MySqlClient.MySqlTransaction = Nothing) As Boolean
        Using _Command As New MySql.Data.MySqlClient.MySqlCommand
            Dim _Param As New MySql.Data.MySqlClient.MySqlParameter
            If _Conexion.State = ConnectionState.Closed Then _Conexion.Open()
            Dim _Tr As MySql.Data.MySqlClient.MySqlTransaction
            If _tran Is Nothing Then
                _Tr = _Conexion.BeginTransaction
            Else
                _Tr = _tran
            End If
            With _Command
                .Transaction = _Tr
                .Connection = _Conexion
                Try
                    ' Only the exact pair held by this object is removed. True is returned even if
                    ' no row matched.
                    .CommandText = "DELETE FROM personal_turnos WHERE id_personal=?id_personal AND id_turno=?id_turno"
                    _Param = .Parameters.Add("?id_personal", MySql.Data.MySqlClient.MySqlDbType.Int32, 11)
                    _Param.Value = Me.id_personal

                    _Param = .Parameters.Add("?id_turno", MySql.Data.MySqlClient.MySqlDbType.UInt32, 10)
                    _Param.Value = Me.id_turno

                    .ExecuteNonQuery()
                    If _tran Is Nothing Then
                        _Tr.Commit()
                    End If
                Catch ex As Exception
                    If _tran Is Nothing Then
                        _Tr.Rollback()
                    End If
                    Throw New Exception(ex.Message)
                End Try
                Return True
            End With
        End Using
    End Function
End Class
