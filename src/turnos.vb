' Maps rows of the turnos table onto turnos objects and writes them back, using the same pattern
' as horarios_variables. Shared Fill functions build a SELECT from CAMPOS, fill a DataTable and
' build one object per row through CargarLista and CargarFila. Instance methods load one row into
' the current object, or insert, update, upsert and delete it. Write methods open a closed
' connection and use the caller's transaction if given, otherwise their own. The horarios of a
' turno are loaded lazily through lstHorarios, while lstPersonalTurnos is only held in memory.
Imports MySql.Data.MySqlClient

Public Class turnos


    Private _id_turno As Int32
    Public Property id_turno() As Int32
        Get
            Return _id_turno
        End Get
        Set(ByVal Value As Int32)
            _id_turno = Value
        End Set
    End Property

    Private _nombre As String
    Public Property nombre() As String
        Get
            Return _nombre
        End Get
        Set(ByVal Value As String)
            _nombre = Value
        End Set
    End Property

    Private _tipo As String
    Public Property tipo() As String
        Get
            Return _tipo
        End Get
        Set(ByVal Value As String)
            _tipo = Value
        End Set
    End Property

    Private _minutos_tolerancia As Int32
    Public Property minutos_tolerancia() As Int32
        Get
            Return _minutos_tolerancia
        End Get
        Set(ByVal Value As Int32)
            _minutos_tolerancia = Value
        End Set
    End Property

    Private _EstadoFila As Char
    Public Property EstadoFila() As Char
        Get
            Return _EstadoFila
        End Get
        Set(ByVal Value As Char)
            _EstadoFila = Value
        End Set
    End Property

    Private _lstHorarios As List(Of horarios)
    Public Property lstHorarios() As List(Of horarios)
        Get
            ' On the first Get an empty list is created and, when id_turno is above zero, replaced
            ' by horarios.FillListByTurnos on the session connection. The list is then cached, so
            ' a later change of id_turno does not refresh it; assigning Nothing through the setter
            ' forces a reload on the next Get.
            If _lstHorarios Is Nothing Then
                _lstHorarios = New List(Of horarios)
                If Me.id_turno > 0 Then
                    _lstHorarios = horarios.FillListByTurnos(id_turno, ClsVariablesSesion.Instancia.getConn)
                End If
            End If
            Return _lstHorarios
        End Get
        Set
            _lstHorarios = Value
        End Set
    End Property
    Private _lstPersonalTurnos As List(Of personal_turnos)
    Public Property lstPersonalTurnos() As List(Of personal_turnos)
        Get
            ' Nothing here queries the database for this list; the getter only guarantees it is
            ' never Nothing, so its contents are whatever callers add or assign.
            If _lstPersonalTurnos Is Nothing Then
                _lstPersonalTurnos = New List(Of personal_turnos)
            End If
            Return _lstPersonalTurnos
        End Get
        Set(ByVal lstParam As List(Of personal_turnos))
            _lstPersonalTurnos = lstParam
        End Set
    End Property

    Public Shared ReadOnly Property CAMPOS As String
        Get
            ' The t prefix requires every query to alias the table as t; the result columns come
            ' back unprefixed, which are the names CargarFila reads.
            Return "t.id_turno,t.nombre,t.tipo,t.minutos_tolerancia"
        End Get
    End Property

    Public Sub New()
        ' Strings start empty rather than Nothing and numbers at 0; an id_turno of 0 marks an
        ' object not yet stored, which InsertUpdate sends as NULL.
        Me.id_turno = 0
        Me.nombre = ""
        Me.tipo = ""
        Me.minutos_tolerancia = 0
    End Sub

    ''' <summary>
    ''' Copies the scalar fields and EstadoFila only; neither list is copied, so the clone reloads
    ''' its horarios lazily and starts with an empty lstPersonalTurnos.
    ''' </summary>
    Public Function Clone() As turnos
        Dim CloneDo As New turnos
        With CloneDo
            .id_turno = Me.id_turno
            .nombre = Me.nombre
            .tipo = Me.tipo
            .minutos_tolerancia = Me.minutos_tolerancia
            .EstadoFila = Me.EstadoFila
        End With
        Return CloneDo
    End Function
    ''' <summary>
    ''' Returns every turno in server order; an empty table yields an empty list.
    ''' </summary>
    Public Shared Function FillList(ByRef _Conexion As MySqlConnection) As List(Of turnos)
        Using CMD As New MySqlCommand
            Dim LstDevolver As New List(Of turnos)
            With CMD
                .CommandText = "SELECT " & turnos.CAMPOS & " FROM turnos t"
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
    ''' When lstIds is Nothing or empty, the method returns an empty list without touching the
    ''' database, so an empty IN () is never sent.
    ''' </summary>
    Public Shared Function FillListByIds(lstIds As List(Of Int32), ByRef _Conexion As MySqlConnection) As List(Of turnos)
        Using CMD As New MySqlCommand
            Dim LstDevolver As New List(Of turnos)
            If lstIds IsNot Nothing AndAlso lstIds.Count > 0 Then
                ' The ids are joined into the SQL text rather than bound as parameters; being
                ' Int32, they produce only digits, minus signs and commas. Example: ids 3, 7 and
                ' 12 give WHERE id_turno IN (3,7,12). A duplicated id still returns its row once,
                ' and result order follows the server, not lstIds.
                Dim idsString As String = String.Join(",", lstIds)
                With CMD
                    .CommandText = "SELECT " & turnos.CAMPOS & " FROM turnos t" & vbCrLf & " WHERE id_turno IN (" & idsString & ")"
                    .Connection = _Conexion
                    '---------------------------------------------------------------------
                    Dim Da As New MySqlDataAdapter(CMD)
                    Dim Dt As New DataTable
                    '---------------------------------------------------------------------
                    Da.Fill(Dt)
                    '---------------------------------------------------------------------
                    turnos.CargarLista(Dt, LstDevolver)
                    '---------------------------------------------------------------------
                End With
            End If
            Return LstDevolver
        End Using
    End Function

    Private Shared Sub CargarLista(ByRef Dt As DataTable, ByRef Lista As List(Of turnos))
        If Dt.Rows.Count > 0 Then
            For Each Fila As DataRow In Dt.Rows()
                Dim O As New turnos
                CargarFila(Fila, O)
                Lista.Add(O)
            Next
        End If
    End Sub

    ''' <summary>
    ''' NULL text columns become empty strings and NULL numbers become 0, mirroring the constructor,
    ''' so loaded objects never hold Nothing in these fields.
    ''' </summary>
    Private Shared Sub CargarFila(ByRef Fila As DataRow, ByRef O As turnos)
        '---------------------------------------------------------------------
        If Fila.Item("id_turno") IsNot DBNull.Value Then
            O.id_turno = Fila.Item("id_turno")
        Else
            O.id_turno = 0
        End If
        '---------------------------------------------------------------------
        If Fila.Item("nombre") IsNot DBNull.Value Then
            O.nombre = Fila.Item("nombre")
        Else
            O.nombre = ""
        End If
        '---------------------------------------------------------------------
        If Fila.Item("tipo") IsNot DBNull.Value Then
            O.tipo = Fila.Item("tipo")
        Else
            O.tipo = ""
        End If
        '---------------------------------------------------------------------
        If Fila.Item("minutos_tolerancia") IsNot DBNull.Value Then
            O.minutos_tolerancia = Fila.Item("minutos_tolerancia")
        Else
            O.minutos_tolerancia = 0
        End If
        '---------------------------------------------------------------------
    End Sub
    ''' <summary>
    ''' A miss leaves every field unchanged. The cached lstHorarios is not cleared here, so if it
    ''' was read before, it still reflects the previous id_turno.
    ''' </summary>
    Public Sub FillByturnos(ByVal Id As Int32, ByRef _Conexion As MySqlConnection)
        Using CMD As New MySqlCommand
            With CMD
                .CommandText = "SELECT " & turnos.CAMPOS & " FROM turnos t WHERE id_turno=?id_turno"
                .Connection = _Conexion
                .Parameters.AddWithValue("id_turno", Id)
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
    ''' Lets the table assign id_turno, stores it back in the object and returns it. Without a
    ''' passed transaction the method commits or rolls back its own; with one, it leaves that to the
    ''' caller. A connection opened here stays open.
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
                    .CommandText = "INSERT INTO turnos (nombre,tipo,minutos_tolerancia) VALUES (?nombre,?tipo,?minutos_tolerancia)"
                    Arg = .Parameters.Add("?nombre", MySqlDbType.VarChar, 50)
                    Arg.Value = Me.nombre
                    Arg = .Parameters.Add("?tipo", MySqlDbType.Enum, 0)
                    Arg.Value = Me.tipo
                    Arg = .Parameters.Add("?minutos_tolerancia", MySqlDbType.Int32, 10)
                    Arg.Value = Me.minutos_tolerancia
                    .ExecuteNonQuery()
                    If _tran Is Nothing Then
                        Trans.Commit()
                    End If
                Catch ex As Exception
                    If _tran Is Nothing Then
                        Trans.Rollback()
                    End If
                    ' Only the message survives; callers lose the original exception type and
                    ' stack trace.
                    Throw New Exception(ex.Message)
                End Try
                Me.id_turno = .LastInsertedId
                Return .LastInsertedId
            End With
        End Using
    End Function

    ''' <summary>
    ''' Returns True whenever no error is raised, even when id_turno matches no row. Transaction
    ''' handling matches Insert.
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
                    .CommandText = "UPDATE turnos SET nombre=?nombre,tipo=?tipo,minutos_tolerancia=?minutos_tolerancia" _
                    & " WHERE id_turno=?id_turno"
                    ' Parameters are matched by name, so the order they are added in need not
                    ' follow the order in the SQL text.
                    Arg = .Parameters.Add("?id_turno", MySqlDbType.UInt32, 10)
                    Arg.Value = Me.id_turno
                    Arg = .Parameters.Add("?nombre", MySqlDbType.VarChar, 50)
                    Arg.Value = Me.nombre
                    Arg = .Parameters.Add("?tipo", MySqlDbType.Enum, 0)
                    Arg.Value = Me.tipo
                    Arg = .Parameters.Add("?minutos_tolerancia", MySqlDbType.Int32, 10)
                    Arg.Value = Me.minutos_tolerancia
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
    ''' Inserts a new row, or overwrites nombre, tipo and minutos_tolerancia of the row with the
    ''' same key.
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
                    .CommandText = "INSERT INTO turnos (id_turno,nombre,tipo,minutos_tolerancia) VALUES (?id_turno,?nombre,?tipo,?minutos_tolerancia)" _
                    & vbCrLf & " ON DUPLICATE KEY UPDATE nombre=?nombre,tipo=?tipo,minutos_tolerancia=?minutos_tolerancia"
                    Arg = .Parameters.Add("?id_turno", MySqlDbType.UInt32, 10)
                    ' A 0 id goes out as NULL so the table assigns the key, which makes an unsaved
                    ' object always insert; a nonzero id updates that row or inserts with that
                    ' exact key.
                    If Me.id_turno = 0 Then
                        Arg.Value = DBNull.Value
                    Else
                        Arg.Value = Me.id_turno
                    End If
                    Arg = .Parameters.Add("?nombre", MySqlDbType.VarChar, 50)
                    Arg.Value = Me.nombre
                    Arg = .Parameters.Add("?tipo", MySqlDbType.Enum, 0)
                    Arg.Value = Me.tipo
                    Arg = .Parameters.Add("?minutos_tolerancia", MySqlDbType.Int32, 10)
                    Arg.Value = Me.minutos_tolerancia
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
                ' The id is replaced only when the driver reports a positive generated key;
                ' otherwise the current id stays, while the raw value, possibly 0, is still
                ' returned.
                If .LastInsertedId > 0 Then
                    Me.id_turno = .LastInsertedId
                End If
                Return .LastInsertedId
            End With
        End Using
    End Function

    ''' <summary>
    ''' Returns True on any run without error, including when nothing was deleted; the object and
    ''' any cached lists stay in memory unchanged.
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
                    .CommandText = "DELETE FROM turnos WHERE id_turno=?id_turno"
                    Arg = .Parameters.Add("?id_turno", MySqlDbType.UInt32, 10)
                    Arg.Value = Me.id_turno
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
