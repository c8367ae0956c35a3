' Holds one attendance entry of a staff member and moves it to and from the MySQL table horario.
' An entry has entry and exit timestamps, overtime, notes and an attendance flag. Setting either
' timestamp reruns the night-hours calculation, so Hsnocturnas follows the latest pair of times. A
' DateTime of 1900-01-01 00:00:00 marks a time not yet set: the constructor starts with it, the
' night-hours calculation skips it, and the write methods store it as NULL. Insert, Update and
' Delete join the caller's transaction or run one of their own, and the shared queries find a
' person's open entry or list entries by date.
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient

Public Class Clshorario
    Private _id_horario As Integer
    Public Property id_horario() As Integer
        Get
            Return _id_horario
        End Get
        Set(value As Integer)
            _id_horario = value
        End Set
    End Property

    Private _fechahora_i As DateTime
    Public Property fechahora_i As DateTime
        Get
            Return _fechahora_i
        End Get
        Set(value As DateTime)
            _fechahora_i = value
            ' Recomputes Hsnocturnas from the new entry time and the exit time currently held; see
            ' CalHsNocturnas for the cases where nothing changes.
            CalHsNocturnas()
        End Set
    End Property
    Private _fechahora_e As DateTime
    Public Property fechahora_e As DateTime
        Get
            Return _fechahora_e
        End Get
        Set(value As DateTime)
            _fechahora_e = value
            ' Same recomputation from the exit side, so whichever timestamp is assigned last
            ' computes with both current values.
            CalHsNocturnas()
        End Set
    End Property
    Private _horas_extras As TimeSpan
    Public Property horas_extras As TimeSpan
        Get
            Return _horas_extras
        End Get
        Set(value As TimeSpan)
            _horas_extras = value
        End Set
    End Property
    Private _observaciones As String
    Public Property observaciones As String
        Get
            Return _observaciones
        End Get
        Set(value As String)
            _observaciones = value
        End Set
    End Property

    Private _id_personal As Integer
    Public Property id_personal As Integer
        Get
            Return _id_personal
        End Get
        Set(value As Integer)
            _id_personal = value
        End Set
    End Property
    ''' <summary>
    ''' From here through SecHsTr, Asistencia is the only property any SQL in this class uses, and
    ''' only Insert sends it; the rest are holders that callers fill and read.
    ''' </summary>
    Private m_EstadoFila As Char
    Public Property EstadoFila() As Char
        Get
            Return m_EstadoFila
        End Get
        Set(ByVal Value As Char)
            m_EstadoFila = Value
        End Set
    End Property
    Private _asistencia As Boolean
    Public Property Asistencia As Boolean
        Get
            Return _asistencia
        End Get
        Set(value As Boolean)
            _asistencia = value
        End Set
    End Property
    Private _tardanza As TimeSpan
    Public Property Tardanza As TimeSpan
        Get
            Return _tardanza
        End Get
        Set(value As TimeSpan)
            _tardanza = value
        End Set
    End Property
    Private _nya As String
    Public Property Nya As String
        Get
            Return _nya
        End Get
        Set(value As String)
            _nya = value
        End Set
    End Property
    Private _nombre As String
    Public Property Nombre As String
        Get
            Return _nombre
        End Get
        Set(value As String)
            _nombre = value
        End Set
    End Property
    Private _descripcion As String
    Public Property Descripcion As String
        Get
            Return _descripcion
        End Get
        Set(value As String)
            _descripcion = value
        End Set
    End Property
    Private _sucursal As Integer
    Public Property Sucursal As Integer
        Get
            Return _sucursal
        End Get
        Set(value As Integer)
            _sucursal = value
        End Set
    End Property
    Private _legajo As Integer
    Public Property Legajo As Integer
        Get
            Return _legajo
        End Get
        Set(value As Integer)
            _legajo = value
        End Set
    End Property
    Private _dni As Integer
    Public Property Dni As Integer
        Get
            Return _dni
        End Get
        Set(value As Integer)
            _dni = value
        End Set
    End Property

    Private _hstr As TimeSpan
    Public Property Hstr As TimeSpan
        Get
            Return _hstr
        End Get
        Set(value As TimeSpan)
            _hstr = value
        End Set
    End Property
    Private _sechsex As Integer
    Public Property Sechsex As Integer
        Get
            Return _sechsex
        End Get
        Set(value As Integer)
            _sechsex = value
        End Set
    End Property
    Private _sectardanza As Integer
    Public Property Sectardanza As Integer
        Get
            Return _sectardanza
        End Get
        Set(value As Integer)
            _sectardanza = value
        End Set
    End Property
    Private _secHsTr As Integer
    Public Property SecHsTr As Integer
        Get
            Return _secHsTr
        End Get
        Set(value As Integer)
            _secHsTr = value
        End Set
    End Property
    Private _secHsNoc As Integer
    Private _hsnocturnas As TimeSpan

    ''' <summary>
    ''' Written by CalHsNocturnas, so a value set directly is replaced the next time either
    ''' timestamp changes while the entry time is at or after 21:00.
    ''' </summary>
    Public Property Hsnocturnas As TimeSpan
        Get
            Return _hsnocturnas
        End Get
        Set(value As TimeSpan)
            _hsnocturnas = value

        End Set
    End Property
    ''' <summary>
    ''' Night hours as whole seconds; for example 06:29:59 gives 21600 + 1740 + 59 = 23399, and CInt
    ''' rounds any fractional second.
    ''' </summary>
    Public ReadOnly Property SecHsNoc As Integer
        Get
            If Hsnocturnas = TimeSpan.Parse("00:00:00") Then Return 0 Else Return CInt(Hsnocturnas.TotalSeconds)
        End Get

    End Property
    ''' <summary>
    ''' Counts night time only for entries that start at or after 21:00, using the clock time of
    ''' each timestamp and ignoring their dates. The result goes into Hsnocturnas. When the entry
    ''' time is earlier than 21:00, or either timestamp is the 1900 marker, the property keeps its
    ''' previous value.
    ''' </summary>
    Private Function CalHsNocturnas() As TimeSpan
        If fechahora_e <> DateTime.Parse("1900-01-01 00:00:00") And fechahora_i <> DateTime.Parse("1900-01-01 00:00:00") Then
            Dim tm As New TimeSpan
            ' Example: entry 22:30, exit 05:00 gives 23:59:59 minus 22:30:00 = 01:29:59, plus the
            ' exit clock time = 06:29:59.
            If fechahora_i.TimeOfDay >= TimeSpan.Parse("21:00:00") Then
                ' An exit at or after 06:00 caps the morning part at six hours: entry 22:00, exit
                ' 07:30 gives 01:59:59 plus 06:00:00 = 07:59:59.
                If fechahora_e.TimeOfDay >= TimeSpan.Parse("6:00:00") Then
                    tm = TimeSpan.Parse("23:59:59")
                    Hsnocturnas = tm.Subtract(fechahora_i.TimeOfDay)
                    tm = Hsnocturnas
                    Hsnocturnas = tm.Add(TimeSpan.Parse("6:00:00"))
                Else
                    ' Takes every remaining exit time, those before 06:00, so the morning part is
                    ' the exit's own clock time.
                    If fechahora_e.TimeOfDay < TimeSpan.Parse("6:00:00") Then
                        tm = TimeSpan.Parse("23:59:59")
                        Hsnocturnas = tm.Subtract(fechahora_i.TimeOfDay)
                        tm = Hsnocturnas
                        Hsnocturnas = tm.Add(fechahora_e.TimeOfDay)
                    End If
                End If

            End If
        End If
    End Function
    ''' <summary>
    ''' Both timestamps start at the 1900 marker, so CalHsNocturnas does nothing and a write sends a
    ''' NULL exit; Asistencia starts as True.
    ''' </summary>
    Public Sub New()
        id_horario = 0
        fechahora_i = DateTime.Parse("1900-01-01 00:00:00")
        fechahora_e = DateTime.Parse("1900-01-01 00:00:00")
        horas_extras = TimeSpan.Parse("00:00:00")
        observaciones = ""
        id_personal = 0
        Asistencia = True
    End Sub


    ''' <summary>
    ''' Assigns through the properties, so each timestamp set runs CalHsNocturnas. While fechahora_i
    ''' is set, the exit still holds DateTime's default value rather than the marker. The exit
    ''' assignment that follows recomputes with both supplied times.
    ''' </summary>
    Public Sub New(ByVal id_horario As Integer, ByVal FechaI As DateTime, ByVal FechaE As DateTime, ByVal HsExt As TimeSpan, ByVal Obs As String, ByVal IdPersonal As Integer, ByVal Asistencia As Boolean)
        Me.id_horario = id_horario
        Me.fechahora_i = FechaI
        Me.fechahora_e = FechaE
        Me.horas_extras = HsExt
        Me.observaciones = Obs
        Me.id_personal = IdPersonal
        Me.Asistencia = Asistencia
    End Sub


    ''' <summary>
    ''' Fills a DataTable with six columns of every row in horario; Fill opens and closes the
    ''' connection itself when it is closed.
    ''' </summary>
    Public Function Leer(ByVal _id_horario As Integer, ByRef _Conexion As MySqlConnection) As DataTable
        Using cmd As New MySqlCommand
            With cmd
                .CommandText = "SELECT id_horario,fechahora_i,fechahora_e,horas_extras,observaciones,id_personal FROM horario"
                .Connection = _Conexion
                Dim da As New MySqlDataAdapter(cmd)
                Dim dt As New DataTable
                da.Fill(dt)
                Return dt
            End With
        End Using
    End Function


    ''' <summary>
    ''' Writes this entry as a new horario row and returns the id MySQL generated for it. With no
    ''' transaction passed, it begins one, commits on success and rolls back on failure. With a
    ''' caller's transaction it only enlists the command and leaves commit or rollback to the
    ''' caller. Any error is rethrown as a plain Exception carrying only the message.
    ''' </summary>
    Public Function Insert(ByRef _Conexion As MySqlConnection, Optional ByRef _tran As MySqlTransaction = Nothing) As Integer
        Dim cmd As New MySqlCommand
        Dim _Parametro As New MySqlParameter
        ' BeginTransaction needs an open connection; the method opens it when needed and leaves it
        ' open on return.
        If _Conexion.State <> ConnectionState.Open Then _Conexion.Open()

        Dim MitransLocal As MySqlTransaction
        If _tran Is Nothing Then MitransLocal = _Conexion.BeginTransaction() Else MitransLocal = _tran

        cmd.Transaction = MitransLocal
        cmd.Connection = _Conexion

        Try
            cmd.CommandText = "INSERT INTO horario (fechahora_i,fechahora_e,horas_extras,observaciones,asistencia, id_personal) VALUES (?fechahora_i,?fechahora_e,?horas_extras,?observaciones, ?asistencia, ?id_personal)"

            _Parametro = cmd.Parameters.Add("?fechahora_i", MySqlDbType.DateTime)
            _Parametro.Value = Me.fechahora_i
            _Parametro = cmd.Parameters.Add("?fechahora_e", MySqlDbType.DateTime)
            ' The 1900-01-01 marker of an exit not set is stored as NULL, an open entry.
            _Parametro.Value = If(Me.fechahora_e = DateTime.Parse("1900-01-01 00:00:00"), DBNull.Value, CObj(Me.fechahora_e))
            _Parametro = cmd.Parameters.Add("?horas_extras", MySqlDbType.Time, 0)
            _Parametro.Value = Me.horas_extras
            _Parametro = cmd.Parameters.Add("?asistencia", MySqlDbType.Bit)
            _Parametro.Value = Me.Asistencia
            _Parametro = cmd.Parameters.Add("?observaciones", MySqlDbType.Text)
            _Parametro.Value = Me.observaciones
            _Parametro = cmd.Parameters.Add("?id_personal", MySqlDbType.UInt32, 11)
            _Parametro.Value = Me.id_personal

            cmd.ExecuteNonQuery()

            If _tran Is Nothing Then MitransLocal.Commit()


        Catch Ex As Exception
            If _tran Is Nothing Then MitransLocal.Rollback()
            Throw New Exception(Ex.Message)
        End Try
        ' Read after the Try from the auto-increment value reported for this command; an id above
        ' Integer.MaxValue makes CInt throw OverflowException.
        Return CInt(cmd.LastInsertedId)
    End Function

    ''' <summary>
    ''' Overwrites the row whose id_horario equals this object's id with its times, overtime, notes
    ''' and staff id; the asistencia column is not in the SET list. Returns True whenever no
    ''' exception occurs, even when no row matched. Transaction handling is the same as in Insert.
    ''' </summary>
    Public Function Update(ByRef _Conexion As MySqlConnection, Optional ByRef _tran As MySqlTransaction = Nothing) As Boolean
        Dim cmd As New MySqlCommand
        Dim _Parametro As New MySqlParameter
        If _Conexion.State <> ConnectionState.Open Then _Conexion.Open()

        Dim MitransLocal As MySqlTransaction
        If _tran Is Nothing Then MitransLocal = _Conexion.BeginTransaction() Else MitransLocal = _tran

        cmd.Transaction = MitransLocal
        cmd.Connection = _Conexion

        Try
            cmd.CommandText = "UPDATE horario SET  fechahora_i = ?fechahora_i, fechahora_e = ?fechahora_e, horas_extras = ?horas_extras, observaciones = ?observaciones, id_personal = ?id_personal " &
                " WHERE  id_horario = ?id_horario "

            _Parametro = cmd.Parameters.Add("?id_horario", MySqlDbType.UInt32, 11)
            _Parametro.Value = Me.id_horario
            _Parametro = cmd.Parameters.Add("?fechahora_i", MySqlDbType.DateTime)
            _Parametro.Value = Me.fechahora_i
            _Parametro = cmd.Parameters.Add("?fechahora_e", MySqlDbType.DateTime)
            ' The 1900-01-01 marker of an exit not set is stored as NULL, an open entry.
            _Parametro.Value = If(Me.fechahora_e = DateTime.Parse("1900-01-01 00:00:00"), DBNull.Value, CObj(Me.fechahora_e))
            _Parametro = cmd.Parameters.Add("?horas_extras", MySqlDbType.Time, 0)
            _Parametro.Value = Me.horas_extras
            _Parametro = cmd.Parameters.Add("?observaciones", MySqlDbType.Text)
            _Parametro.Value = Me.observaciones
            _Parametro = cmd.Parameters.Add("?id_personal", MySqlDbType.UInt32, 11)
            _Parametro.Value = Me.id_personal

            cmd.ExecuteNonQuery()

            If _tran Is Nothing Then MitransLocal.Commit()


        Catch Ex As Exception
            If _tran Is Nothing Then MitransLocal.Rollback()
            Throw New Exception(Ex.Message)
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Removes the row with this object's id_horario under the same transaction rules as Insert,
    ''' and returns True even when no row had that id.
    ''' </summary>
    Public Function Delete(ByRef _Conexion As MySqlConnection, Optional ByRef _tran As MySqlTransaction = Nothing) As Boolean
        Dim cmd As New MySqlCommand
        Dim _Parametro As New MySqlParameter
        If _Conexion.State <> ConnectionState.Open Then _Conexion.Open()

        Dim MitransLocal As MySqlTransaction
        If _tran Is Nothing Then MitransLocal = _Conexion.BeginTransaction() Else MitransLocal = _tran

        cmd.Transaction = MitransLocal
        cmd.Connection = _Conexion

        Try
            cmd.CommandText = "DELETE FROM horario " &
                " WHERE  id_horario = ?id_horario "

            _Parametro = cmd.Parameters.Add("?id_horario", MySqlDbType.UInt32, 11)
            _Parametro.Value = Me.id_horario

            cmd.ExecuteNonQuery()

            If _tran Is Nothing Then MitransLocal.Commit()

        Catch Ex As Exception
            If _tran Is Nothing Then MitransLocal.Rollback()
            Throw New Exception(Ex.Message)
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Returns the id of a staff member's entry that is waiting for an exit. Only the latest entry
    ''' by fechahora_i is checked, and its id is returned when its exit is NULL. Returns 0 both when
    ''' the person has no rows and when the latest row already has an exit, so an older row with a
    ''' NULL exit is never returned.
    ''' </summary>
    Public Shared Function getIdHorarioSalida(idpersonal As Integer, conn As MySqlConnection) As Integer
        Using cmd = New MySqlCommand
            With cmd
                .Connection = conn
                .CommandText = "SELECT id_horario,fechahora_i,fechahora_e FROM horario
 where id_personal=?idpersonal
 order by fechahora_i DESC
 limit 1"
                .Parameters.AddWithValue("?idpersonal", idpersonal)
                Dim da = New MySqlDataAdapter(cmd)
                Dim dt = New DataTable
                da.Fill(dt)
                If dt.Rows.Count > 0 Then
                    If dt.Rows(0).Item("fechahora_e") Is DBNull.Value Then
                        Return CInt(dt.Rows(0).Item("id_horario"))
                    Else
                        Return 0
                    End If
                Else
                    Return 0
                End If
            End With
        End Using
    End Function

    ''' <summary>
    ''' Lists a person's entries whose entry date falls between FechaD and FechaH, both days
    ''' included, newest first. The arguments lose their time of day through .Date, so the range
    ''' covers whole days. horas_trabajada is TIMEDIFF of exit minus entry and is NULL for entries
    ''' with no exit.
    ''' </summary>
    Public Shared Function getAsistenciaForPersonal(idpersonal As Integer, FechaD As DateTime, FechaH As DateTime, conn As MySqlConnection) As DataTable
        Using cmd = New MySqlCommand
            With cmd
                Try
                    .Connection = conn
                    .CommandText = "SELECT id_horario, fechahora_i, fechahora_e, horas_extras, observaciones, asistencia, tardanza, TIMEDIFF(fechahora_e,fechahora_i) as horas_trabajada
 FROM horario WHERE id_personal=?idpersonal and DATE(fechahora_i) between ?fechad AND ?fechah
 ORDER BY fechahora_i DESC"
                    .Parameters.AddWithValue("?idpersonal", idpersonal)
                    .Parameters.AddWithValue("?fechad", FechaD.Date)
                    .Parameters.AddWithValue("?fechah", FechaH.Date)
                    Dim da = New MySqlDataAdapter(cmd)
                    Dim dt = New DataTable()
                    da.Fill(dt)
                    Return dt

                Catch ex As Exception
                    ' Rethrows with only the message, so callers see a plain Exception rather than
                    ' the original type.
                    Throw New Exception(ex.Message)
                End Try
            End With
        End Using
    End Function
End Class
