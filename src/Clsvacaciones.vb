''' <summary>
''' Represents one row of the vacaciones table, a start and end date for one id_personal, and moves
''' it to and from MySQL. An instance is filled through its properties and then written with Insert
''' or Update. The shared helpers read or delete all rows of one id_personal without needing an
''' instance. Insert and Update either join a transaction passed in by the caller, who then commits
''' or rolls back, or begin and settle their own. deleteVacacionesForPersonal only runs inside the
''' transaction it is given.
''' </summary>
Public Class Clsvacaciones
    Property id_vacacion() As Integer
        Get
            Return _id_vacacion
        End Get
        Set(ByVal value As Integer)
            _id_vacacion = value
        End Set
    End Property
    Dim _id_vacacion As Integer
    Property fecha_inicio() As Date
        Get
            Return _fecha_inicio
        End Get
        Set(ByVal value As Date)
            _fecha_inicio = value
        End Set
    End Property
    Dim _fecha_inicio As Date
    Property fecha_fin() As Date
        Get
            Return _fecha_fin
        End Get
        Set(ByVal value As Date)
            _fecha_fin = value
        End Set
    End Property
    Dim _fecha_fin As Date
    Property id_personal() As Integer
        Get
            Return _id_personal
        End Get
        Set(ByVal value As Integer)
            _id_personal = value
        End Set
    End Property
    Dim _id_personal As Integer
    Dim m_EstadoFila As Char
    Property EstadoFila() As Char
        Get
            Return m_EstadoFila
        End Get
        Set(value As Char)
            m_EstadoFila = value
        End Set
    End Property

    Public Sub New()

        id_vacacion = 0
        ' 1900-01-01 marks a date that has not been set; the string is converted to Date on
        ' assignment.
        fecha_inicio = "1900-01-01 00:00:00"
        fecha_fin = "1900-01-01 00:00:00"
        id_personal = 0
    End Sub

    Public Function Leer(ByVal _id_vacacion As Integer, ByRef _Conexion As MySql.Data.MySqlClient.MySqlConnection) As DataTable
        Using cmd As New MySql.Data.MySqlClient.MySqlCommand
            With cmd
                ' Fills a table with the four columns of every row in vacaciones.
                .CommandText = "SELECT id_vacacion,fecha_inicio,fecha_fin,id_personal FROM vacaciones"
                .Connection = _Conexion
                Dim da As New MySql.Data.MySqlClient.MySqlDataAdapter(cmd)
                Dim dt As New DataTable
                da.Fill(dt)
                Return dt
            End With
        End Using
    End Function

    Public Shared Function getVacacionesForPersonal(ByVal id_personal As Integer, ByVal conn As MySql.Data.MySqlClient.MySqlConnection) As DataTable
        Using cmd As New MySql.Data.MySqlClient.MySqlCommand
            With cmd
                Try
                    .Connection = conn
                    ' Rows come back in order of start date, earliest first. Any failure returns
                    ' Nothing instead of throwing, so callers must check for Nothing before
                    ' reading rows.
                    .CommandText = "SELECT id_vacacion, fecha_inicio, fecha_fin FROM vacaciones WHERE id_personal=?id_personal ORDER BY fecha_inicio"
                    .Parameters.AddWithValue("?id_personal", id_personal)
                    Dim da As New MySql.Data.MySqlClient.MySqlDataAdapter(cmd)
                    Dim dt As New DataTable
                    da.Fill(dt)
                    Return dt
                Catch ex As Exception
                    Return Nothing
                End Try
            End With
        End Using
    End Function

    Public Shared Sub deleteVacacionesForPersonal(ByVal id_personal As Integer, ByVal conn As MySql.Data.MySqlClient.MySqlConnection, trn As MySql.Data.MySqlClient.MySqlTransaction)
        Using cmd As New MySql.Data.MySqlClient.MySqlCommand
            With cmd
                .Connection = conn
                ' The delete is enlisted in the caller's transaction, and this method neither
                ' commits nor rolls back.
                .Transaction = trn
                .CommandText = "DELETE FROM vacaciones WHERE id_personal=?id_personal"
                .Parameters.AddWithValue("?id_personal", id_personal)
                .ExecuteNonQuery()
            End With
        End Using
    End Sub

    Public Function Insert(ByRef _Conexion As MySql.Data.MySqlClient.MySqlConnection, Optional ByRef _tran As MySql.Data.MySqlClient.MySqlTransaction = Nothing) As Integer
        Dim cmd As New MySql.Data.MySqlClient.MySqlCommand
        Dim prm As New MySql.Data.MySqlClient.MySqlParameter
        ' The connection is opened if needed and is left open afterwards.
        If _Conexion.State <> ConnectionState.Open Then _Conexion.Open()

        Dim trMia As MySql.Data.MySqlClient.MySqlTransaction
        ' A transaction of its own is begun only when the caller passed none, and only that own
        ' transaction is committed or rolled back here.
        If (_tran Is Nothing) Then
            trMia = _Conexion.BeginTransaction
        Else
            trMia = _tran
        End If

        cmd.Transaction = trMia
        cmd.Connection = _Conexion
        Try
            ' id_vacacion is left out of the insert so the table assigns it, and LastInsertedId
            ' reads that value back afterwards.
            cmd.CommandText = "INSERT INTO vacaciones (fecha_inicio,fecha_fin,id_personal) VALUES (?fecha_inicio,?fecha_fin,?id_personal)"


            prm = cmd.Parameters.Add("?fecha_inicio", MySql.Data.MySqlClient.MySqlDbType.Date)
            prm.Value = fecha_inicio


            prm = cmd.Parameters.Add("?fecha_fin", MySql.Data.MySqlClient.MySqlDbType.Date)
            prm.Value = fecha_fin


            prm = cmd.Parameters.Add("?id_personal", MySql.Data.MySqlClient.MySqlDbType.Int32, 11)
            prm.Value = id_personal


            cmd.ExecuteNonQuery()
            If _tran Is Nothing Then trMia.Commit()
        Catch ex As Exception
            If _tran Is Nothing Then trMia.Rollback()
            ' Errors are rethrown as a plain Exception that carries only the original message,
            ' after any own transaction has been rolled back.
            Throw New Exception(ex.Message)
        End Try
        ' LastInsertedId is a Long and is narrowed to Integer on return.
        Return cmd.LastInsertedId
    End Function

    Public Function Update(ByRef _Conexion As MySql.Data.MySqlClient.MySqlConnection, Optional ByRef _tran As MySql.Data.MySqlClient.MySqlTransaction = Nothing) As Boolean
        Dim cmd As New MySql.Data.MySqlClient.MySqlCommand
        Dim prm As New MySql.Data.MySqlClient.MySqlParameter
        If _Conexion.State <> ConnectionState.Open Then _Conexion.Open()
        Dim trMia As MySql.Data.MySqlClient.MySqlTransaction
        If (_tran Is Nothing) Then
            trMia = _Conexion.BeginTransaction
        Else
            trMia = _tran
        End If

        cmd.Transaction = trMia
        cmd.Connection = _Conexion
        Try
            ' Parameters bind by name, so the order in which they are added need not follow the
            ' SQL. The row is chosen by id_vacacion, and matching no row still counts as success.
            cmd.CommandText = "UPDATE vacaciones SET  fecha_inicio = ?fecha_inicio, fecha_fin = ?fecha_fin, id_personal = ?id_personal  WHERE  id_vacacion = ?id_vacacion "

            prm = cmd.Parameters.Add("?id_vacacion", MySql.Data.MySqlClient.MySqlDbType.Int32, 10)
            prm.Value = id_vacacion

            prm = cmd.Parameters.Add("?fecha_inicio", MySql.Data.MySqlClient.MySqlDbType.Date)
            prm.Value = fecha_inicio

            prm = cmd.Parameters.Add("?fecha_fin", MySql.Data.MySqlClient.MySqlDbType.Date)
            prm.Value = fecha_fin

            prm = cmd.Parameters.Add("?id_personal", MySql.Data.MySqlClient.MySqlDbType.Int32, 11)
            prm.Value = id_personal

            cmd.ExecuteNonQuery()
            If _tran Is Nothing Then trMia.Commit()
        Catch ex As Exception
            If _tran Is Nothing Then trMia.Rollback()
            Throw New Exception(ex.Message)
        End Try
        ' True is the only value returned; failures reach the caller as exceptions.
        Return True
    End Function
End Class
