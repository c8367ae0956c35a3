''' <summary>
''' Maps rows of the horarios table to objects that hold two day/time windows per record: a first
''' pair desde1/hasta1 and a second pair desde2/hasta2, each record tied to one turno. The object
''' also checks entry and exit times against those windows. The shared Fill methods run a SELECT
''' built from CAMPOS and load the result into a DataTable; CargarLista then turns each row into an
''' object through CargarFila, and FillByhorarios loads a single row into the current instance.
''' Insert, Update, InsertUpdate and Delete open the connection if it is closed, then either join
''' the caller's transaction or start, commit and roll back one of their own. The time checks all go
''' through EstaEnElRango and take their tolerance from the Turnos property, which loads the linked
''' turnos on first use through the session connection.
''' </summary>
Public Class horarios
    Private _id_horario As Integer
    Private _dia_desde1 As String
    Private _hora_desde1 As TimeSpan
    Private _dia_hasta1 As String
    Private _hora_hasta1 As TimeSpan
    Private _dia_desde2 As String
    Private _hora_desde2 As TimeSpan
    Private _dia_hasta2 As String
    Private _hora_hasta2 As TimeSpan
    Private _id_turno As Integer

    ''' <summary>
    ''' CargarFila never sets this flag, and no write method stores it. Clone copies it, so it only
    ''' carries whatever state the caller assigns in memory.
    ''' </summary>
    Private _EstadoFila As Char
    ''' <summary>
    ''' Cache behind the Turnos property. It stays Nothing until the property is first read or set.
    ''' </summary>
    Private _Turnos As turnos
    ''' <summary>
    ''' Shared check that a moment lies within minutos_tolerancia minutes of a time of day, on that
    ''' moment's own date. The bound is inclusive. Example: with hora 08:00 and tolerance 10, an
    ''' entry at 08:07 gives 7 &lt;= 10, so True; an entry at 08:15 gives 15 &gt; 10, so False.
    ''' </summary>
    Public Shared Function EstaEnElRango(ByVal fechahora As Date, ByVal hora As TimeSpan, ByVal minutos_tolerancia As Integer) As Boolean
        ' Takes the date from fechahora and the clock from hora, so both instants fall on the same
        ' day. A window across midnight does not match: hora 23:50 against 00:05 the next morning
        ' compares with 23:50 of that next day and is far out of range. Only the Hours, Minutes
        ' and Seconds parts of hora are used.
        Dim fechahora2 As New DateTime(fechahora.Year, fechahora.Month, fechahora.Day, hora.Hours, hora.Minutes, hora.Seconds)
        ' The difference is fechahora minus the target, so it is positive when late and negative
        ' when early. Abs below makes the tolerance apply equally on both sides.
        Dim fdif As Long = DateDiff(DateInterval.Minute, fechahora2, fechahora)
        If System.Math.Abs(fdif) > minutos_tolerancia Then
            Return False
        End If
        Return True

    End Function

    ''' <summary>
    ''' Accepts the pair when entry and exit both match the first window, or else both match the
    ''' second. Mixed pairs, such as entry near desde1 and exit near hasta2, are rejected here;
    ''' EsTurnoCorrido handles that case. Reading Turnos may trigger a database load.
    ''' </summary>
    Public Function TurnoValido(ByVal fechaIng As Date, ByVal fechaEgr As Date) As Boolean
        If EstaEnElRango(fechaIng, hora_desde1, Turnos.minutos_tolerancia) AndAlso EstaEnElRango(fechaEgr, hora_hasta1, Turnos.minutos_tolerancia) Then
            Return True
        Else
            If EstaEnElRango(fechaIng, hora_desde2, Turnos.minutos_tolerancia) AndAlso EstaEnElRango(fechaEgr, hora_hasta2, Turnos.minutos_tolerancia) Then
                Return True
            End If
        End If
        Return False
    End Function

    ''' <summary>
    ''' Loads every horario whose id_turno is in lstIds with one query. A Nothing or empty list
    ''' returns an empty list without touching the database.
    ''' </summary>
    Public Shared Function FillListByTurnosIds(lstIds As List(Of Integer), ByRef _Conexion As MySql.Data.MySqlClient.MySqlConnection) As List(Of horarios)
        Using cmd As New MySql.Data.MySqlClient.MySqlCommand
            Dim Lista As List(Of horarios) = New List(Of horarios)

            If Not lstIds Is Nothing AndAlso lstIds.Count > 0 Then
                ' The integer ids are joined straight into the IN clause. Example: {3, 7} becomes
                ' "3,7", which gives WHERE id_turno IN (3,7).
                Dim sqlids As String = String.Join(",", lstIds)

                With cmd
                    .CommandText = "SELECT " & CAMPOS & " FROM horarios h" & vbCrLf
                    .CommandText += "WHERE id_turno IN (" + sqlids + ")"
                    .Connection = _Conexion


                    Dim da As New MySql.Data.MySqlClient.MySqlDataAdapter(cmd)
                    Dim Dt As New DataTable
                    da.Fill(Dt)
                    CargarLista(Dt, Lista)
                End With
            End If
            Return (Lista)
        End Using

    End Function
    Public Property id_horario() As Integer
        Get
            Return _id_horario
        End Get
        Set(ByVal value As Integer)
            _id_horario = value
        End Set
    End Property
    Public Property dia_desde1() As String
        Get
            Return _dia_desde1
        End Get
        Set(ByVal value As String)
            _dia_desde1 = value
        End Set
    End Property
    Public Property hora_desde1() As TimeSpan
        Get
            Return _hora_desde1
        End Get
        Set(ByVal value As TimeSpan)
            _hora_desde1 = value
        End Set
    End Property
    Public Property dia_hasta1() As String
        Get
            Return _dia_hasta1
        End Get
        Set(ByVal value As String)
            _dia_hasta1 = value
        End Set
    End Property
    Public Property hora_hasta1() As TimeSpan
        Get
            Return _hora_hasta1
        End Get
        Set(ByVal value As TimeSpan)
            _hora_hasta1 = value
        End Set
    End Property
    Public Property dia_desde2() As String
        Get
            Return _dia_desde2
        End Get
        Set(ByVal value As String)
            _dia_desde2 = value
        End Set
    End Property
    Public Property hora_desde2() As TimeSpan
        Get
            Return _hora_desde2
        End Get
        Set(ByVal value As TimeSpan)
            _hora_desde2 = value
        End Set
    End Property
    Public Property dia_hasta2() As String
        Get
            Return _dia_hasta2
        End Get
        Set(ByVal value As String)
            _dia_hasta2 = value
        End Set
    End Property
    Public Property hora_hasta2() As TimeSpan
        Get
            Return _hora_hasta2
        End Get
        Set(ByVal value As TimeSpan)
            _hora_hasta2 = value
        End Set
    End Property
    Public Property id_turno() As Integer
        Get
            Return _id_turno
        End Get
        Set(ByVal value As Integer)
            _id_turno = value
        End Set
    End Property
    Public Property EstadoFila() As Char
        Get
            Return _EstadoFila
        End Get
        Set(ByVal value As Char)
            _EstadoFila = value
        End Set
    End Property
    ''' <summary>
    ''' Loads lazily. The first read creates a turnos and fills it only when _id_turno is positive;
    ''' otherwise the caller gets a default, unfilled instance. The result is cached, so changing
    ''' id_turno after the first read does not reload it. The setter can replace it.
    ''' </summary>
    Public Property Turnos() As turnos
        Get
            If _Turnos Is Nothing Then
                _Turnos = New turnos()
                If _id_turno > 0 Then
                    ' Uses the session-wide connection rather than any connection passed to this
                    ' object's other methods.
                    _Turnos.FillByturnos(_id_turno, ClsVariablesSesion.Instancia.getConn)
                End If
            End If
            Return _Turnos
        End Get
        Set(ByVal value As turnos)
            _Turnos = value
        End Set
    End Property
    ''' <summary>
    ''' Column list prefixed with the alias h, shared by every SELECT here. CargarFila reads by
    ''' column name, so any column added or renamed here must also be handled there.
    ''' </summary>
    Public Shared ReadOnly Property CAMPOS() As String
        Get
            Return "h.id_horario,h.dia_desde1,h.hora_desde1,h.dia_hasta1,h.hora_hasta1,h.dia_desde2,h.hora_desde2,h.dia_hasta2,h.hora_hasta2,h.id_turno"
        End Get
    End Property
    ''' <summary>
    ''' These defaults are the "no value" markers that the write methods turn into NULL: an empty
    ''' string for a day and a zero TimeSpan for a time. EstadoFila and the Turnos cache are left
    ''' unset.
    ''' </summary>
    Public Sub New()
        id_horario = 0
        dia_desde1 = ""
        hora_desde1 = New TimeSpan()
        dia_hasta1 = ""
        hora_hasta1 = New TimeSpan()
        dia_desde2 = ""
        hora_desde2 = New TimeSpan()
        dia_hasta2 = ""
        hora_hasta2 = New TimeSpan()
        id_turno = 0
    End Sub

    ''' <summary>
    ''' Copies the stored values and EstadoFila but not the cached Turnos. The copy loads its own
    ''' turnos when its Turnos property is first read.
    ''' </summary>
    Public Function Clone() As horarios
        Dim Res As New horarios
        With Res
            .id_horario = id_horario
            .dia_desde1 = dia_desde1
            .hora_desde1 = hora_desde1
            .dia_hasta1 = dia_hasta1
            .hora_hasta1 = hora_hasta1
            .dia_desde2 = dia_desde2
            .hora_desde2 = hora_desde2
            .dia_hasta2 = dia_hasta2
            .hora_hasta2 = hora_hasta2
            .id_turno = id_turno

            .EstadoFila = EstadoFila

        End With
        Return (Res)
    End Function
    ''' <summary>
    ''' Reads the whole table with no filter or ordering. The row order is whatever the server
    ''' returns.
    ''' </summary>
    Public Shared Function FillList(ByRef _Conexion As MySql.Data.MySqlClient.MySqlConnection) As List(Of horarios)
        Using cmd As New MySql.Data.MySqlClient.MySqlCommand
            Dim Lista As List(Of horarios) = New List(Of horarios)
            With cmd
                .CommandText = "SELECT " & CAMPOS & " FROM horarios h"
                .Connection = _Conexion

                Dim da As New MySql.Data.MySqlClient.MySqlDataAdapter(cmd)
                Dim Dt As New DataTable
                da.Fill(Dt)
                CargarLista(Dt, Lista)
            End With
            Return (Lista)
        End Using

    End Function
    ''' <summary>
    ''' Same load as FillListByTurnosIds, but for a single turno passed as a bound parameter.
    ''' </summary>
    Public Shared Function FillListByTurnos(id_turno As Integer, ByRef _Conexion As MySql.Data.MySqlClient.MySqlConnection) As List(Of horarios)
        Using cmd As New MySql.Data.MySqlClient.MySqlCommand
            Dim Lista As List(Of horarios) = New List(Of horarios)
            With cmd
                .CommandText = "SELECT " & CAMPOS & " FROM horarios h" & vbCrLf
                .CommandText += "WHERE id_turno = ?id_turno"
                .Parameters.AddWithValue("?id_turno", id_turno)
                .Connection = _Conexion


                Dim da As New MySql.Data.MySqlClient.MySqlDataAdapter(cmd)
                Dim Dt As New DataTable
                da.Fill(Dt)
                CargarLista(Dt, Lista)
            End With
            Return (Lista)
        End Using
    End Function
    ''' <summary>
    ''' Appends to the list it is given and never clears it, so a reused list accumulates rows. An
    ''' empty table leaves the list as it was.
    ''' </summary>
    Private Shared Sub CargarLista(ByRef Dt As DataTable, ByRef Lista As List(Of horarios))
        If Dt.Rows.Count > 0 Then
            For Each Fila As DataRow In Dt.Rows
                Dim O = New horarios
                CargarFila(Fila, O)
                Lista.Add(O)
            Next
        End If

    End Sub
    ''' <summary>
    ''' Copies one row into O and turns NULLs into the same markers the constructor uses. A NULL id
    ''' becomes 0 (Nothing for an Integer), a NULL day becomes an empty string, and a NULL time
    ''' becomes a zero TimeSpan. Because the write methods map those markers back to NULL, a NULL
    ''' column survives a load/save round trip.
    ''' </summary>
    Private Shared Sub CargarFila(ByRef Fila As DataRow, ByRef O As horarios)
        If Not Fila("id_horario") Is DBNull.Value Then
            O.id_horario = Fila("id_horario")
        Else
            O.id_horario = Nothing
        End If
        If Not Fila("dia_desde1") Is DBNull.Value Then
            O.dia_desde1 = Fila("dia_desde1")
        Else
            O.dia_desde1 = ""
        End If
        If Not Fila("hora_desde1") Is DBNull.Value Then
            ' The time columns are assigned straight to TimeSpan properties, so the value the
            ' connector returns for these columns must convert to TimeSpan.
            O.hora_desde1 = Fila("hora_desde1")
        Else
            O.hora_desde1 = New TimeSpan()
        End If
        If Not Fila("dia_hasta1") Is DBNull.Value Then
            O.dia_hasta1 = Fila("dia_hasta1")
        Else
            O.dia_hasta1 = ""
        End If
        If Not Fila("hora_hasta1") Is DBNull.Value Then
            O.hora_hasta1 = Fila("hora_hasta1")
        Else
            O.hora_hasta1 = New TimeSpan()
        End If
        If Not Fila("dia_desde2") Is DBNull.Value Then
            O.dia_desde2 = Fila("dia_desde2")
        Else
            O.dia_desde2 = ""
        End If
        If Not Fila("hora_desde2") Is DBNull.Value Then
            O.hora_desde2 = Fila("hora_desde2")
        Else
            O.hora_desde2 = New TimeSpan()
        End If
        If Not Fila("dia_hasta2") Is DBNull.Value Then
            O.dia_hasta2 = Fila("dia_hasta2")
        Else
            O.dia_hasta2 = ""
        End If
        If Not Fila("hora_hasta2") Is DBNull.Value Then
            O.hora_hasta2 = Fila("hora_hasta2")
        Else
            O.hora_hasta2 = New TimeSpan()
        End If
        If Not Fila("id_turno") Is DBNull.Value Then
            O.id_turno = Fila("id_turno")
        Else
            O.id_turno = Nothing
        End If
    End Sub
    ''' <summary>
    ''' Fills this instance from the row with the given id. When no row matches, every field keeps
    ''' its previous value, so the caller cannot tell a miss from a hit by the object alone. The
    ''' cached Turnos is not reset.
    ''' </summary>
    Public Sub FillByhorarios(ByVal Id As Integer, ByRef _Conexion As MySql.Data.MySqlClient.MySqlConnection)
        Using cmd As New MySql.Data.MySqlClient.MySqlCommand
            With cmd
                .CommandText = "SELECT " & CAMPOS & " FROM horarios h WHERE id_horario=?id_horario"
                .Connection = _Conexion
                .Parameters.AddWithValue("?id_horario", Id)
                Dim da As New MySql.Data.MySqlClient.MySqlDataAdapter(cmd)
                Dim Dt As New DataTable
                da.Fill(Dt)
                If Dt.Rows.Count > 0 Then
                    CargarFila(Dt.Rows(0), Me)

                End If

            End With

        End Using

    End Sub
    ''' <summary>
    ''' Inserts a new row without id_horario, so the server assigns the key. On success the new key
    ''' is stored in id_horario and returned.
    ''' </summary>
    Public Function Insert(ByRef _Conexion As MySql.Data.MySqlClient.MySqlConnection, Optional ByRef _tran As MySql.Data.MySqlClient.MySqlTransaction = Nothing) As Integer
        Dim Tra As MySql.Data.MySqlClient.MySqlTransaction
        Dim param As New MySql.Data.MySqlClient.MySqlParameter
        Using cmd As New MySql.Data.MySqlClient.MySqlCommand
            ' Opens the connection when needed but never closes it. The caller keeps ownership of
            ' its lifetime.
            If _Conexion.State <> ConnectionState.Open Then _Conexion.Open()
            ' Transaction ownership: when the caller passes a transaction, this method neither
            ' commits nor rolls back and leaves that to the caller. Only a transaction it starts
            ' itself is committed or rolled back here.
            If _tran Is Nothing Then
                Tra = _Conexion.BeginTransaction()
            Else
                Tra = _tran
            End If
            cmd.Transaction = Tra
            cmd.Connection = _Conexion
            Try
                With cmd
                    .CommandText = "INSERT INTO horarios (dia_desde1,hora_desde1,dia_hasta1,hora_hasta1,dia_desde2,hora_desde2,dia_hasta2,hora_hasta2,id_turno) VALUES (?dia_desde1,?hora_desde1,?dia_hasta1,?hora_hasta1,?dia_desde2,?hora_desde2,?dia_hasta2,?hora_hasta2,?id_turno)"
                    param = .Parameters.Add("?dia_desde1", MySql.Data.MySqlClient.MySqlDbType.Enum, 0)
                    If dia_desde1 = "" Then
                        param.Value = DBNull.Value
                    Else
                        param.Value = dia_desde1
                    End If
                    param = .Parameters.Add("?hora_desde1", MySql.Data.MySqlClient.MySqlDbType.Timestamp, 0)
                    ' A zero TimeSpan is the "unset" marker, so a window that really starts at
                    ' 00:00 is stored as NULL rather than midnight.
                    If hora_desde1 = New TimeSpan() Then
                        param.Value = DBNull.Value
                    Else
                        param.Value = hora_desde1
                    End If
                    param = .Parameters.Add("?dia_hasta1", MySql.Data.MySqlClient.MySqlDbType.Enum, 0)
                    If dia_hasta1 = "" Then
                        param.Value = DBNull.Value
                    Else
                        param.Value = dia_hasta1
                    End If
                    param = .Parameters.Add("?hora_hasta1", MySql.Data.MySqlClient.MySqlDbType.Timestamp, 0)
                    If hora_hasta1 = New TimeSpan() Then
                        param.Value = DBNull.Value
                    Else
                        param.Value = hora_hasta1
                    End If
                    param = .Parameters.Add("?dia_desde2", MySql.Data.MySqlClient.MySqlDbType.Enum, 0)
                    If dia_desde2 = "" Then
                        param.Value = DBNull.Value
                    Else
                        param.Value = dia_desde2
                    End If
                    param = .Parameters.Add("?hora_desde2", MySql.Data.MySqlClient.MySqlDbType.Timestamp, 0)
                    If hora_desde2 = New TimeSpan() Then
                        param.Value = DBNull.Value
                    Else
                        param.Value = hora_desde2
                    End If
                    param = .Parameters.Add("?dia_hasta2", MySql.Data.MySqlClient.MySqlDbType.Enum, 0)
                    If dia_hasta2 = "" Then
                        param.Value = DBNull.Value
                    Else
                        param.Value = dia_hasta2
                    End If
                    param = .Parameters.Add("?hora_hasta2", MySql.Data.MySqlClient.MySqlDbType.Timestamp, 0)
                    If hora_hasta2 = New TimeSpan() Then
                        param.Value = DBNull.Value
                    Else
                        param.Value = hora_hasta2
                    End If
                    ' id_turno is always sent, including 0 when no turno was assigned.
                    param = .Parameters.Add("?id_turno", MySql.Data.MySqlClient.MySqlDbType.UInt32, 10)
                    param.Value = id_turno

                    .ExecuteNonQuery()
                End With
                If _tran Is Nothing Then Tra.Commit()
            Catch ex As Exception
                If _tran Is Nothing Then Tra.Rollback()
                ' Rethrows as a plain Exception that carries only the message. The original
                ' exception type and inner details are not passed on to callers.
                Throw New Exception(ex.Message)
            End Try
            ' Reached only when no exception was thrown, so id_horario changes only after a
            ' successful insert.
            id_horario = cmd.LastInsertedId
            Return (cmd.LastInsertedId())
        End Using
    End Function
    ''' <summary>
    ''' Overwrites every column of the row whose key equals id_horario. It returns True whenever no
    ''' exception occurs, even if no row has that key.
    ''' </summary>
    Public Function Update(ByRef _Conexion As MySql.Data.MySqlClient.MySqlConnection, Optional ByRef _tran As MySql.Data.MySqlClient.MySqlTransaction = Nothing) As Boolean
        Dim Tra As MySql.Data.MySqlClient.MySqlTransaction
        Dim param As New MySql.Data.MySqlClient.MySqlParameter
        Using cmd As New MySql.Data.MySqlClient.MySqlCommand
            If _Conexion.State <> ConnectionState.Open Then _Conexion.Open()
            If _tran Is Nothing Then
                Tra = _Conexion.BeginTransaction()
            Else
                Tra = _tran
            End If
            cmd.Transaction = Tra
            cmd.Connection = _Conexion
            Try
                With cmd
                    .CommandText = "UPDATE horarios SET dia_desde1=?dia_desde1,hora_desde1=?hora_desde1,dia_hasta1=?dia_hasta1,hora_hasta1=?hora_hasta1,dia_desde2=?dia_desde2,hora_desde2=?hora_desde2,dia_hasta2=?dia_hasta2,hora_hasta2=?hora_hasta2,id_turno=?id_turno WHERE id_horario=?id_horario"
                    param = .Parameters.Add("?id_horario", MySql.Data.MySqlClient.MySqlDbType.Int32, 11)
                    param.Value = id_horario
                    param = .Parameters.Add("?dia_desde1", MySql.Data.MySqlClient.MySqlDbType.Enum, 0)
                    If dia_desde1 = "" Then
                        param.Value = DBNull.Value
                    Else
                        param.Value = dia_desde1
                    End If
                    param = .Parameters.Add("?hora_desde1", MySql.Data.MySqlClient.MySqlDbType.Timestamp, 0)
                    If hora_desde1 = New TimeSpan() Then
                        param.Value = DBNull.Value
                    Else
                        param.Value = hora_desde1
                    End If
                    param = .Parameters.Add("?dia_hasta1", MySql.Data.MySqlClient.MySqlDbType.Enum, 0)
                    If dia_hasta1 = "" Then
                        param.Value = DBNull.Value
                    Else
                        param.Value = dia_hasta1
                    End If
                    param = .Parameters.Add("?hora_hasta1", MySql.Data.MySqlClient.MySqlDbType.Timestamp, 0)
                    If hora_hasta1 = New TimeSpan() Then
                        param.Value = DBNull.Value
                    Else
                        param.Value = hora_hasta1
                    End If
                    param = .Parameters.Add("?dia_desde2", MySql.Data.MySqlClient.MySqlDbType.Enum, 0)
                    If dia_desde2 = "" Then
                        param.Value = DBNull.Value
                    Else
                        param.Value = dia_desde2
                    End If
                    param = .Parameters.Add("?hora_desde2", MySql.Data.MySqlClient.MySqlDbType.DateTime, 0)
                    If hora_desde2 = New TimeSpan() Then
                        param.Value = DBNull.Value
                    Else
                        param.Value = hora_desde2
                    End If
                    param = .Parameters.Add("?dia_hasta2", MySql.Data.MySqlClient.MySqlDbType.Enum, 0)
                    If dia_hasta2 = "" Then
                        param.Value = DBNull.Value
                    Else
                        param.Value = dia_hasta2
                    End If
                    param = .Parameters.Add("?hora_hasta2", MySql.Data.MySqlClient.MySqlDbType.Timestamp, 0)
                    If hora_hasta2 = New TimeSpan() Then
                        param.Value = DBNull.Value
                    Else
                        param.Value = hora_hasta2
                    End If
                    param = .Parameters.Add("?id_turno", MySql.Data.MySqlClient.MySqlDbType.UInt32, 10)
                    param.Value = id_turno

                    .ExecuteNonQuery()
                End With
                If _tran Is Nothing Then Tra.Commit()
            Catch ex As Exception
                If _tran Is Nothing Then Tra.Rollback()
                Throw New Exception(ex.Message)
            End Try
            Return True
        End Using
    End Function
    ''' <summary>
    ''' Upsert keyed on id_horario. An id of 0 is sent as NULL, so the server inserts a new row. A
    ''' non-zero id inserts that key, or updates the existing row through ON DUPLICATE KEY UPDATE,
    ''' using the same NULL markers as Insert.
    ''' </summary>
    Public Function InsertUpdate(ByRef _Conexion As MySql.Data.MySqlClient.MySqlConnection, Optional ByRef _tran As MySql.Data.MySqlClient.MySqlTransaction = Nothing) As Integer
        Dim Tra As MySql.Data.MySqlClient.MySqlTransaction
        Dim param As New MySql.Data.MySqlClient.MySqlParameter
        Using cmd As New MySql.Data.MySqlClient.MySqlCommand
            If _Conexion.State <> ConnectionState.Open Then _Conexion.Open()
            If _tran Is Nothing Then
                Tra = _Conexion.BeginTransaction()
            Else
                Tra = _tran
            End If
            cmd.Transaction = Tra
            cmd.Connection = _Conexion
            Try
                With cmd
                    .CommandText = "INSERT INTO horarios (id_horario,dia_desde1,hora_desde1,dia_hasta1,hora_hasta1,dia_desde2,hora_desde2,dia_hasta2,hora_hasta2,id_turno) VALUES (?id_horario,?dia_desde1,?hora_desde1,?dia_hasta1,?hora_hasta1,?dia_desde2,?hora_desde2,?dia_hasta2,?hora_hasta2,?id_turno)" & vbCrLf
                    .CommandText += " ON DUPLICATE KEY UPDATE dia_desde1=?dia_desde1,hora_desde1=?hora_desde1,dia_hasta1=?dia_hasta1,hora_hasta1=?hora_hasta1,dia_desde2=?dia_desde2,hora_desde2=?hora_desde2,dia_hasta2=?dia_hasta2,hora_hasta2=?hora_hasta2,id_turno=?id_turno"
                    param = .Parameters.Add("?id_horario", MySql.Data.MySqlClient.MySqlDbType.Int32, 11)
                    If id_horario = 0 Then
                        param.Value = DBNull.Value
                    Else
                        param.Value = id_horario
                    End If
                    param = .Parameters.Add("?dia_desde1", MySql.Data.MySqlClient.MySqlDbType.Enum, 0)
                    If dia_desde1 = "" Then
                        param.Value = DBNull.Value
                    Else
                        param.Value = dia_desde1
                    End If
                    param = .Parameters.Add("?hora_desde1", MySql.Data.MySqlClient.MySqlDbType.Timestamp, 0)
                    If hora_desde1 = New TimeSpan() Then
                        param.Value = DBNull.Value
                    Else
                        param.Value = hora_desde1
                    End If
                    param = .Parameters.Add("?dia_hasta1", MySql.Data.MySqlClient.MySqlDbType.Enum, 0)
                    If dia_hasta1 = "" Then
                        param.Value = DBNull.Value
                    Else
                        param.Value = dia_hasta1
                    End If
                    param = .Parameters.Add("?hora_hasta1", MySql.Data.MySqlClient.MySqlDbType.Timestamp, 0)
                    If hora_hasta1 = New TimeSpan() Then
                        param.Value = DBNull.Value
                    Else
                        param.Value = hora_hasta1
                    End If
                    param = .Parameters.Add("?dia_desde2", MySql.Data.MySqlClient.MySqlDbType.Enum, 0)
                    If dia_desde2 = "" Then
                        param.Value = DBNull.Value
                    Else
                        param.Value = dia_desde2
                    End If
                    param = .Parameters.Add("?hora_desde2", MySql.Data.MySqlClient.MySqlDbType.Timestamp, 0)
                    If hora_desde2 = New TimeSpan() Then
                        param.Value = DBNull.Value
                    Else
                        param.Value = hora_desde2
                    End If
                    param = .Parameters.Add("?dia_hasta2", MySql.Data.MySqlClient.MySqlDbType.Enum, 0)
                    If dia_hasta2 = "" Then
                        param.Value = DBNull.Value
                    Else
                        param.Value = dia_hasta2
                    End If
                    param = .Parameters.Add("?hora_hasta2", MySql.Data.MySqlClient.MySqlDbType.Timestamp, 0)
                    If hora_hasta2 = New TimeSpan() Then
                        param.Value = DBNull.Value
                    Else
                        param.Value = hora_hasta2
                    End If
                    param = .Parameters.Add("?id_turno", MySql.Data.MySqlClient.MySqlDbType.UInt32, 10)
                    param.Value = id_turno

                    .ExecuteNonQuery()
                End With
                If _tran Is Nothing Then Tra.Commit()
            Catch ex As Exception
                If _tran Is Nothing Then Tra.Rollback()
                Throw New Exception(ex.Message)
            End Try
            ' id_horario is overwritten only by a positive generated id, so an id the object
            ' already held is kept. The raw LastInsertedId is still returned, and callers should
            ' not read a 0 as failure.
            If cmd.LastInsertedId > 0 Then
                id_horario = cmd.LastInsertedId
            End If
            Return (cmd.LastInsertedId())
        End Using
    End Function
    ''' <summary>
    ''' Removes the row keyed by the current id_horario and returns True whenever no exception
    ''' occurs, even if nothing matched. The object's fields are left as they were, so it can be
    ''' re-inserted.
    ''' </summary>
    Public Function Delete(ByRef _Conexion As MySql.Data.MySqlClient.MySqlConnection, Optional ByRef _tran As MySql.Data.MySqlClient.MySqlTransaction = Nothing) As Boolean
        Dim Tra As MySql.Data.MySqlClient.MySqlTransaction
        Dim param As New MySql.Data.MySqlClient.MySqlParameter
        Using cmd As New MySql.Data.MySqlClient.MySqlCommand
            If _Conexion.State <> ConnectionState.Open Then _Conexion.Open()
            If _tran Is Nothing Then
                Tra = _Conexion.BeginTransaction()
            Else
                Tra = _tran
            End If
            cmd.Transaction = Tra
            cmd.Connection = _Conexion
            Try
                With cmd
                    .CommandText = "DELETE FROM horarios WHERE id_horario=?id_horario"
                    param = .Parameters.Add("?id_horario", MySql.Data.MySqlClient.MySqlDbType.Int32, 11)
                    param.Value = id_horario

                    .ExecuteNonQuery()
                End With
                If _tran Is Nothing Then Tra.Commit()
            Catch ex As Exception
                If _tran Is Nothing Then Tra.Rollback()
                Throw New Exception(ex.Message)
            End Try
            Return True
        End Using
    End Function
    ''' <summary>
    ''' True only when entry is near desde1 and exit is near hasta1, the first window alone.
    ''' Example: with a tolerance of 15, an entry at 07:50 against 08:00 and an exit at 12:05
    ''' against 12:00 both pass.
    ''' </summary>
    Public Function EsTurnoManiana(fh1 As Date, fh2 As Date) As Boolean
        If EstaEnElRango(fh1, hora_desde1, Turnos.minutos_tolerancia) Then
            If EstaEnElRango(fh2, hora_hasta1, Turnos.minutos_tolerancia) Then
                Return True
            End If
        End If
        Return False
    End Function
    ''' <summary>
    ''' Same test as EsTurnoManiana but against the second window, desde2 and hasta2.
    ''' </summary>
    Public Function EsTurnoTarde(fh1 As Date, fh2 As Date) As Boolean
        If EstaEnElRango(fh1, hora_desde2, Turnos.minutos_tolerancia) Then
            If EstaEnElRango(fh2, hora_hasta2, Turnos.minutos_tolerancia) Then
                Return True
            End If
        End If
        Return False
    End Function
    ''' <summary>
    ''' Checks for one continuous span from the start of the first window to the end of the second,
    ''' skipping the break between them. Example: with desde1 08:00, hasta2 17:00 and a tolerance of
    ''' 15, an entry at 07:50 and an exit at 17:10 give True here. EsTurnoManiana and EsTurnoTarde
    ''' both reject that same pair.
    ''' </summary>
    Public Function EsTurnoCorrido(fh1 As Date, fh2 As Date) As Boolean
        If EstaEnElRango(fh1, hora_desde1, Turnos.minutos_tolerancia) Then
            If EstaEnElRango(fh2, hora_hasta2, Turnos.minutos_tolerancia) Then
                Return True
            End If
        End If

        Return False
    End Function
End Class
