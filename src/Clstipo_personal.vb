' Maps rows of tipo_personal, a numeric id plus a description, to an object that can insert or
' update itself. Shared queries list every row or only those whose description contains a given
' text. Insert and Update open the given connection when needed and either join a caller's
' transaction or run in one of their own. They commit or roll back only a transaction they began.
' The read methods take a usable connection and return DataTables.
Imports System.Data.SqlTypes
Imports MySql.Data.MySqlClient
Public Class Clstipo_personal
    Private _id_tipo_personal As Int32
    Private _descripcion As String
    Private m_EstadoFila As Char

    Public Property id_tipo_personal() As Int32
        Get
            Return _id_tipo_personal
        End Get
        Set(ByVal value As Int32)
            _id_tipo_personal = value
        End Set
    End Property
    Public Property descripcion() As String
        Get
            ' Returns the stored text trimmed, so spaces given to the setter are dropped on read
            ' and in the values Insert and Update send. Reading after storing Nothing throws. New
            ' stores "", so a fresh object reads as an empty string.
            Return _descripcion.Trim
        End Get
        Set(ByVal value As String)
            _descripcion = value
        End Set
    End Property

    Public Property EstadoFila() As Char
        Get
            Return m_EstadoFila
        End Get
        Set(ByVal value As Char)
            m_EstadoFila = value
        End Set
    End Property
    Public Sub New()
        Me.id_tipo_personal = 0
        Me.descripcion = ""
    End Sub
    Public Shared Function Leer(_id_tipo_personal As Integer, ByRef _Conexion As MySqlConnection) As DataTable

        Using cmd As New MySqlCommand
            With cmd
                ' Fills a DataTable with id_tipo_personal and descripcion for every row of the
                ' table.
                .CommandText = "SELECT id_tipo_personal,descripcion FROM tipo_personal"
                .Connection = _Conexion
                Dim adapter As New MySqlDataAdapter(cmd)
                Dim dt As New DataTable()
                adapter.Fill(dt)
                Return dt
            End With
        End Using

    End Function

    Public Function Insert(ByRef _Conexion As MySqlConnection, Optional ByRef _tran As MySqlTransaction = Nothing) As Int32

        Dim cmd As New MySqlCommand
        Dim par As New MySqlParameter
        ' Opens the connection only when it is not already open and leaves it open afterwards for
        ' the caller.
        If _Conexion.State <> ConnectionState.Open Then _Conexion.Open()
        Dim ltran As MySqlTransaction
        ' With no caller transaction, the method begins its own and owns it: it commits on success
        ' and rolls back on failure. With a caller transaction, it only enlists the command and
        ' leaves commit or rollback to the caller.
        If _tran Is Nothing Then ltran = _Conexion.BeginTransaction Else ltran = _tran
        cmd.Transaction = ltran
        cmd.Connection = _Conexion


        Try

            cmd.CommandText = "INSERT INTO tipo_personal (descripcion) VALUES (?descripcion)"
            ' Sent as VarChar of size 60. descripcion is read through the property, so the value
            ' is already trimmed.
            par = cmd.Parameters.Add("?descripcion", MySqlDbType.VarChar, 60) : par.Value = descripcion
            cmd.ExecuteNonQuery()

            If _tran Is Nothing Then ltran.Commit()

        Catch ex As Exception
            If _tran Is Nothing Then ltran.Rollback()
            Throw New System.Exception(ex.Message)
        End Try

        Return cmd.LastInsertedId

    End Function


    Public Function Update(ByRef _Conexion As MySqlConnection, Optional ByRef _tran As MySqlTransaction = Nothing) As Boolean

        Dim cmd As New MySqlCommand
        Dim par As New MySqlParameter
        If _Conexion.State <> ConnectionState.Open Then _Conexion.Open()
        Dim ltran As MySqlTransaction
        If _tran Is Nothing Then ltran = _Conexion.BeginTransaction Else ltran = _tran
        cmd.Transaction = ltran
        cmd.Connection = _Conexion

        Try

            cmd.CommandText = "UPDATE tipo_personal SET " &
                               " descripcion = ?descripcion " &
                               " WHERE " &
                               " id_tipo_personal = ?id_tipo_personal "

            ' Parameters are matched by name, so they need not be added in the order they appear
            ' in the SQL.
            par = cmd.Parameters.Add("?id_tipo_personal", MySqlDbType.Int32, 11) : par.Value = id_tipo_personal
            par = cmd.Parameters.Add("?descripcion", MySqlDbType.VarChar, 60) : par.Value = descripcion
            cmd.ExecuteNonQuery()

            If _tran Is Nothing Then ltran.Commit()
        Catch ex As Exception

            If _tran Is Nothing Then ltran.Rollback()
            Throw New System.Exception(ex.Message)
        End Try

        ' True is the only return value. A failure surfaces as an exception instead, and an id
        ' that matches no row still returns True.
        Return True
    End Function
    Public Shared Function getTipoPersonal(conn As MySqlConnection) As DataTable
        Using cmd As New MySqlCommand
            With cmd
                Try
                    .Connection = conn
                    .CommandText = "select id_tipo_personal, descripcion from tipo_personal"
                    Dim adapter As New MySqlDataAdapter(cmd)
                    Dim d As New DataTable
                    adapter.Fill(d)
                    Return d
                Catch ex As Exception
                    Throw New Exception(ex.Message)
                End Try
            End With
        End Using
    End Function
    Public Shared Function getTipoPersonalByDesc(desc As String, conn As MySqlConnection) As DataTable
        Using cmd As New MySqlCommand
            With cmd
                Try
                    .Connection = conn
                    .CommandText = "select id_tipo_personal, descripcion from tipo_personal where descripcion like ?desc "
                    ' The search text is wrapped in %, so it matches anywhere in descripcion; for
                    ' example "adm" becomes "%adm%". An empty string gives "%%", which matches
                    ' every non-null description. Any % or _ in the input also act as wildcards.
                    .Parameters.AddWithValue("?desc", "%" & desc & "%")
                    Dim adapter As New MySqlDataAdapter(cmd)
                    Dim d As New DataTable
                    adapter.Fill(d)
                    Return d
                Catch ex As Exception
                    Throw New Exception(ex.Message)
                End Try
            End With
        End Using
    End Function
End Class
