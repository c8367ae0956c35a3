' Holds one row of the MySQL table horarios, tied to an id_turno. The row has a first day-and-time
' range that always carries times and a second range whose times are nullable. Insert and Update
' send every field, opening the connection only when it is Closed. They either join the caller's
' transaction or commit one of their own. The shared methods read all rows of an id_turno and,
' inside a caller's transaction, set to NULL the day columns and the second range of those rows.
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient

Public Class Clshorarios
    Private _id_horario As Integer
    Public Property id_horario() As Integer
        Get
            Return _id_horario
        End Get
        Set(value As Integer)
            _id_horario = value
        End Set
    End Property
    Private _dia_desde1 As String
    Public Property dia_desde1() As String
        Get
            Return _dia_desde1
        End Get
        Set(value As String)
            _dia_desde1 = value
        End Set
    End Property
    Private _hora_desde1 As TimeSpan
    Public Property hora_desde1() As TimeSpan
        Get
            Return _hora_desde1
        End Get
        Set(value As TimeSpan)
            _hora_desde1 = value
        End Set
    End Property
    Private _dia_hasta1 As String
    Public Property dia_hasta1() As String
        Get
            Return _dia_hasta1
        End Get
        Set(value As String)
            _dia_hasta1 = value
        End Set
    End Property
    Private _hora_hasta1 As TimeSpan
    Public Property hora_hasta1() As TimeSpan
        Get
            Return _hora_hasta1
        End Get
        Set(value As TimeSpan)
            _hora_hasta1 = value
        End Set
    End Property
    Private _dia_desde2 As String
    Public Property dia_desde2() As String
        Get
            Return _dia_desde2
        End Get
        Set(value As String)
            _dia_desde2 = value
        End Set
    End Property
    Private _hora_desde2 As Nullable(Of TimeSpan)
    Public Property hora_desde2() As Nullable(Of TimeSpan)
        Get
            Return _hora_desde2
        End Get
        Set(value As Nullable(Of TimeSpan))
            ' Only a value with HasValue is stored; assigning Nothing leaves the previous time in
            ' place, so once set the start of the second range cannot be cleared through this
            ' property.
            If value.HasValue Then _hora_desde2 = New Nullable(Of TimeSpan)(value.Value)
        End Set
    End Property
    Private _dia_hasta2 As String
    Public Property dia_hasta2() As String
        Get
            Return _dia_hasta2
        End Get
        Set(value As String)
            _dia_hasta2 = value
        End Set
    End Property
    Private _hora_hasta2 As Nullable(Of TimeSpan)
    Public Property hora_hasta2() As Nullable(Of TimeSpan)
        Get
            Return _hora_hasta2
        End Get
        Set(value As Nullable(Of TimeSpan))
            ' Same rule as hora_desde2: Nothing is ignored and the last real time stays.
            If value.HasValue Then _hora_hasta2 = New Nullable(Of TimeSpan)(value.Value)
        End Set
    End Property
    Private _id_turno As Integer
    Public Property id_turno() As Integer
        Get
            Return _id_turno
        End Get
        Set(value As Integer)
            _id_turno = value
        End Set
    End Property
    Private m_EstadoFila As Char
    Public Property EstadoFila() As Char
        Get
            Return m_EstadoFila
        End Get
        Set(ByVal Value As Char)
            m_EstadoFila = Value
        End Set
    End Property
    ''' <summary>
    ''' First-range times start at the current clock time rather than zero. The Nothing assignments
    ''' to the nullable times are ignored by their setters, which leaves those fields at their
    ''' default Nothing.
    ''' </summary>
    Public Sub New()
        id_horario = 0
        dia_desde1 = ""
        hora_desde1 = Now.TimeOfDay()
        dia_hasta1 = ""
        hora_hasta1 = Now.TimeOfDay()
        dia_desde2 = Nothing
        hora_desde2 = Nothing
        dia_hasta2 = Nothing
        hora_hasta2 = Nothing
        id_turno = 0

    End Sub

    ''' <summary>
    ''' Returns all ten columns of every row in horarios; Fill opens and closes the connection
    ''' itself when it is closed.
    ''' </summary>
    Public Function Leer(ByVal _id_horario As Integer, ByRef _Conexion As MySqlConnection) As DataTable
        Using cmd As New MySqlCommand
            With cmd
                .CommandText = "SELECT id_horario,dia_desde1,hora_desde1,dia_hasta1,hora_hasta1,dia_desde2,hora_desde2,dia_hasta2,hora_hasta2,id_turno FROM horarios"
                .Connection = _Conexion
                Dim da As New MySqlDataAdapter(cmd)
                Dim dt As New DataTable
                da.Fill(dt)
                Return dt
            End With
        End Using
    End Function

    ''' <summary>
    ''' Adds this schedule as a new horarios row and returns its generated id through CInt.
    ''' Transaction and error handling follow Clshorario.Insert. Here, though, the connection is
    ''' opened only when its state is exactly Closed.
    ''' </summary>
    Public Function Insert(ByRef _Conexion As MySqlConnection, Optional ByRef _tran As MySqlTransaction = Nothing) As Integer
        Dim cmd As New MySqlCommand
        Dim _Parametro As New MySqlParameter
        If _Conexion.State = ConnectionState.Closed Then _Conexion.Open()

        Dim MitransLocal As MySqlTransaction
        If _tran Is Nothing Then MitransLocal = _Conexion.BeginTransaction() Else MitransLocal = _tran

        cmd.Transaction = MitransLocal
        cmd.Connection = _Conexion

        Try
            cmd.CommandText = "INSERT INTO horarios (dia_desde1,hora_desde1,dia_hasta1,hora_hasta1,dia_desde2,hora_desde2,dia_hasta2,hora_hasta2,id_turno) VALUES (?dia_desde1,?hora_desde1,?dia_hasta1,?hora_hasta1,?dia_desde2,?hora_desde2,?dia_hasta2,?hora_hasta2,?id_turno)"

            _Parametro = cmd.Parameters.Add("?dia_desde1", MySqlDbType.VarChar)
            _Parametro.Value = Me.dia_desde1
            _Parametro = cmd.Parameters.Add("?hora_desde1", MySqlDbType.Time)
            _Parametro.Value = Me.hora_desde1
            _Parametro = cmd.Parameters.Add("?dia_hasta1", MySqlDbType.VarChar)
            _Parametro.Value = Me.dia_hasta1
            _Parametro = cmd.Parameters.Add("?hora_hasta1", MySqlDbType.Time)
            _Parametro.Value = Me.hora_hasta1
            _Parametro = cmd.Parameters.Add("?dia_desde2", MySqlDbType.VarChar)
            ' An unset second range passes Nothing here and for the two nullable times, because an
            ' empty Nullable boxes to Nothing.
            _Parametro.Value = Me.dia_desde2
            _Parametro.IsNullable = True

            _Parametro = cmd.Parameters.Add("?hora_desde2", MySqlDbType.Time)
            _Parametro.Value = Me.hora_desde2
            _Parametro.IsNullable = True

            _Parametro = cmd.Parameters.Add("?dia_hasta2", MySqlDbType.VarChar)
            _Parametro.Value = Me.dia_hasta2
            _Parametro.IsNullable = True

            _Parametro = cmd.Parameters.Add("?hora_hasta2", MySqlDbType.Time)
            _Parametro.Value = Me.hora_hasta2
            _Parametro.IsNullable = True

            _Parametro = cmd.Parameters.Add("?id_turno", MySqlDbType.Int32, 10)
            _Parametro.Value = Me.id_turno

            cmd.ExecuteNonQuery()

            If _tran Is Nothing Then MitransLocal.Commit()


        Catch Ex As Exception
            If _tran Is Nothing Then MitransLocal.Rollback()
            Throw New Exception(Ex.Message)
        End Try
        Return CInt(cmd.LastInsertedId)
    End Function

    ''' <summary>
    ''' Rewrites both ranges of the row matching both id_horario and id_turno, so id_turno only
    ''' selects the row and is never changed. Returns True even when no row matched; commit and
    ''' rollback follow the same rule as Insert.
    ''' </summary>
    Public Function Update(ByRef _Conexion As MySqlConnection, Optional ByRef _tran As MySqlTransaction = Nothing) As Boolean
        Dim cmd As New MySqlCommand
        Dim _Parametro As New MySqlParameter
        If _Conexion.State = ConnectionState.Closed Then _Conexion.Open()

        Dim MitransLocal As MySqlTransaction
        If _tran Is Nothing Then MitransLocal = _Conexion.BeginTransaction() Else MitransLocal = _tran

        cmd.Transaction = MitransLocal
        cmd.Connection = _Conexion

        Try
            cmd.CommandText = "UPDATE horarios SET  dia_desde1 = ?dia_desde1, hora_desde1 = ?hora_desde1, dia_hasta1 = ?dia_hasta1, hora_hasta1 = ?hora_hasta1, dia_desde2 = ?dia_desde2, hora_desde2 = ?hora_desde2, dia_hasta2 = ?dia_hasta2, hora_hasta2 = ?hora_hasta2 " &
                " WHERE id_horario = ?id_horario and id_turno = ?id_turno "

            ' Parameters bind by name, so adding ?id_horario first does not have to match its
            ' place in the SQL text.
            _Parametro = cmd.Parameters.Add("?id_horario", MySqlDbType.Int32, 11)
            _Parametro.Value = Me.id_horario
            _Parametro = cmd.Parameters.Add("?dia_desde1", MySqlDbType.VarChar)
            _Parametro.Value = Me.dia_desde1
            _Parametro = cmd.Parameters.Add("?hora_desde1", MySqlDbType.Time)
            _Parametro.Value = Me.hora_desde1
            _Parametro = cmd.Parameters.Add("?dia_hasta1", MySqlDbType.VarChar)
            _Parametro.Value = Me.dia_hasta1
            _Parametro = cmd.Parameters.Add("?hora_hasta1", MySqlDbType.Time)
            _Parametro.Value = Me.hora_hasta1
            _Parametro = cmd.Parameters.Add("?dia_desde2", MySqlDbType.VarChar)
            _Parametro.Value = Me.dia_desde2
            _Parametro.IsNullable = True

            _Parametro = cmd.Parameters.Add("?hora_desde2", MySqlDbType.Time)
            _Parametro.Value = Me.hora_desde2
            _Parametro.IsNullable = True

            _Parametro = cmd.Parameters.Add("?dia_hasta2", MySqlDbType.VarChar)
            _Parametro.Value = Me.dia_hasta2
            _Parametro.IsNullable = True

            _Parametro = cmd.Parameters.Add("?hora_hasta2", MySqlDbType.Time)
            _Parametro.Value = Me.hora_hasta2
            _Parametro.IsNullable = True

            _Parametro = cmd.Parameters.Add("?id_turno", MySqlDbType.Int32, 10)
            _Parametro.Value = Me.id_turno

            cmd.ExecuteNonQuery()

            If _tran Is Nothing Then MitransLocal.Commit()


        Catch Ex As Exception
            If _tran Is Nothing Then MitransLocal.Rollback()
            Throw New Exception(Ex.Message)
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Returns the schedule rows of one id_turno without the id_turno column itself; an id with no
    ''' rows gives an empty table.
    ''' </summary>
    Public Shared Function getHorarios(idturno As Integer, conn As MySqlConnection) As DataTable
        Using cmd = New MySqlCommand
            With cmd
                Try
                    .Connection = conn
                    .CommandText = "SELECT h.id_horario, h.dia_desde1, h.hora_desde1, h.dia_hasta1,
 h.hora_hasta1, h.dia_desde2, h.hora_desde2, h.dia_hasta2,
 h.hora_hasta2 from horarios h
 where h.id_turno=?idturno"
                    .Parameters.AddWithValue("?idturno", idturno)
                    Dim da = New MySqlDataAdapter(cmd)
                    Dim dt = New DataTable()
                    da.Fill(dt)
                    Return dt

                Catch ex As Exception
                    Throw New Exception(ex.Message)
                End Try
            End With
        End Using
    End Function

    ''' <summary>
    ''' Sets to NULL the day columns of both ranges and the second range's times for every row of
    ''' the id_turno, keeping hora_desde1 and hora_hasta1. It uses the caller's connection and
    ''' transaction as given and never opens the connection. The caller must therefore open it first
    ''' and decide whether to commit or roll back.
    ''' </summary>
    Public Shared Sub updateToNullColumnas(idturno As Integer, conn As MySqlConnection, trn As MySqlTransaction)
        Using cmd = New MySqlCommand
            With cmd
                Try
                    .Connection = conn
                    .Transaction = trn
                    .CommandText = "UPDATE horarios SET  dia_desde1 = NULL, dia_hasta1 = NULL, dia_desde2 = NULL, hora_desde2 = NULL, dia_hasta2 = NULL, hora_hasta2 = NULL  WHERE id_turno = ?idturno "
                    .Parameters.AddWithValue("?idturno", idturno)
                    .ExecuteNonQuery()
                Catch ex As Exception
                    ' Rethrows with only the message and leaves the caller's transaction
                    ' untouched, so rollback stays with the caller.
                    Throw New Exception(ex.Message)
                End Try
            End With
        End Using
    End Sub
End Class
