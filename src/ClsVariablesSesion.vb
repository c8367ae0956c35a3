' Holds the process-wide database session: one lazily created instance that owns a single MySQL
' connection, the current transaction and a cached server date. The constructor fills the shared
' credential fields and builds the connection string from them once. Later changes through
' DbDomain, DbUser, DbPass or Db therefore do not reach the existing connection. getConn opens
' that connection on demand, and IniciarTrn, FechaHoy and FechaHora all go through it. IniciarTrn
' must run before getTrn returns a transaction.
Imports MySql.Data.MySqlClient

Public Class ClsVariablesSesion
    Private Shared _Instancia As ClsVariablesSesion
    Dim _conn As MySql.Data.MySqlClient.MySqlConnection
    Private _trn As MySqlTransaction
    Private Shared _DbDomain As String
    Private Shared _DbUser As String
    Private Shared _DbPass As String
    Private Shared _Db As String
    ''' <summary>
    ''' 1900-01-01 is the marker FechaHoy uses to mean the date has not been read yet.
    ''' </summary>
    Private _FechaHoy As Date = CDate("1900-01-01 00:00:00")
    Public ReadOnly Property getDbName As String
        Get
            Dim DBname As String = ""
            ' Takes the part of the connection string after "database="; "database=draveren"
            ' gives "draveren". Any part that contains "database" has its first nine characters
            ' removed, and the last such part wins.
            For Each str As String In _conn.ConnectionString.Split(";")
                If str.Contains("database") Then
                    DBname = str.Remove(0, "database=".Length)
                End If
            Next
            Return DBname
        End Get
    End Property

    Public Shared Property DbDomain() As String
        Get
            Return _DbDomain
        End Get
        Set(ByVal value As String)
            _DbDomain = value
        End Set
    End Property
    Public Shared Property DbUser() As String
        Get
            Return _DbUser
        End Get
        Set(ByVal value As String)
            _DbUser = value
        End Set
    End Property
    Public Shared Property DbPass() As String
        Get
            Return _DbPass
        End Get
        Set(ByVal value As String)
            _DbPass = value
        End Set
    End Property
    Public Shared Property Db() As String
        Get
            Return _Db
        End Get
        Set(ByVal value As String)
            _Db = value
        End Set
    End Property

    Public Shared Property Instancia As ClsVariablesSesion
        Get
            If _Instancia Is Nothing Then _Instancia = New ClsVariablesSesion
            Return _Instancia
        End Get
        Set(ByVal value As ClsVariablesSesion)
            _Instancia = value
        End Set
    End Property

    Public Property getConn As MySqlConnection
        Get
            ' This parses as (State = Open) = False, so any state other than Open leads to Open().
            If _conn.State = ConnectionState.Open = False Then
                _conn.Open()
            End If
            Return _conn
        End Get
        Set(ByVal value As MySqlConnection)
            _conn = value
        End Set
    End Property

    Public Sub New()
        _DbUser = "app_user"
        _DbPass = "<DB_PASSWORD>"
        _Db = "draveren"
        ' The server host comes from application settings, while the other connection values are
        ' fixed in this constructor.
        _DbDomain = My.Settings.DbDomain
        _conn = New MySqlConnection
        Try
            _conn.ConnectionString = "server=" & _DbDomain & "; persist security info=False;database=" & _Db & ";logging=True;password=" & _DbPass & ";user id=" & _DbUser & ";connect timeout=150;default command timeout=160;Allow User Variables=True"
        Catch ex As Exception
        End Try
    End Sub

    Public Sub IniciarTrn()
        Try
            ' If BeginTransaction fails, the transaction kept from an earlier call is rolled back
            ' and a new one is started. A second failure propagates to the caller.
            _trn = getConn.BeginTransaction
        Catch ex As Exception
            If _trn IsNot Nothing Then _trn.Rollback()
            _trn = getConn.BeginTransaction
        End Try
    End Sub

    ReadOnly Property getTrn As MySqlTransaction
        Get
            Return _trn
        End Get
    End Property

    ReadOnly Property FechaHoy As Date
        Get
            ' The date is read once from the server and kept for the life of the instance, so a
            ' session that crosses midnight keeps the earlier date. FechaHora, by contrast,
            ' queries the server on every read.
            If _FechaHoy = CDate("1900-01-01 00:00:00") Then
                Using cmd As New MySqlCommand
                    With cmd
                        .Connection = getConn
                        .CommandText = "SELECT CURRENT_DATE()"
                        _FechaHoy = Date.Parse(.ExecuteScalar.ToString)
                    End With
                End Using
            End If
            Return _FechaHoy
        End Get
    End Property

    ReadOnly Property FechaHora As Date
        Get
            Using cmd As New MySqlCommand
                With cmd
                    .Connection = getConn
                    .CommandText = "SELECT NOW()"
                    Return Date.Parse(.ExecuteScalar.ToString)
                End With
            End Using
        End Get
    End Property
End Class
