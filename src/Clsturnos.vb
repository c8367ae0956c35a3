' Maps rows of the turnos table (name, type and tolerance minutes) to an object that can insert or
' update itself. Shared queries cover turnos and personal_turnos, which links staff ids to turno
' ids. Insert and Update open the connection if needed, then join a caller's transaction or begin
' their own. They commit or roll back only the one they began. The assignment helpers list the
' staff of a sector and category who do or do not have turnos. Others read one person's turnos,
' remove all of them, or add one pair at a time inside a caller's transaction.
Imports System.Data.SqlTypes
Imports MySql.Data.MySqlClient
Public Class Clsturnos
    Private _id_turno As Int32
    Private _nombre As String
    Private _tipo As String
    Private _minutos_tolerancia As Int32
    Private m_EstadoFila As Char

    Public Property id_turno() As Int32
        Get
            Return _id_turno
        End Get
        Set(ByVal value As Int32)
            _id_turno = value
        End Set
    End Property
    Public Property nombre() As String
        Get
            ' Unlike tipo, nombre is trimmed on read, so Insert and Update send it without
            ' surrounding spaces. New sets "", so a fresh object reads as an empty string instead
            ' of throwing.
            Return _nombre.Trim
        End Get
        Set(ByVal value As String)
            _nombre = value
        End Set
    End Property
    Public Property tipo() As String
        Get
            Return _tipo
        End Get
        Set(ByVal value As String)
            _tipo = value
        End Set
    End Property

    ''' <summary>
    ''' New does not set this, so it starts at the Integer default 0, and Insert stores 0 unless a
    ''' value is assigned.
    ''' </summary>
    Public Property minutos_tolerancia() As Int32
        Get
            Return _minutos_tolerancia
        End Get
        Set(ByVal value As Int32)
            _minutos_tolerancia = value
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
        Me.id_turno = 0
        Me.nombre = ""
        Me.tipo = ""
    End Sub
    Public Function Leer(_id_turno As Integer, ByRef _Conexion As MySqlConnection) As DataTable

        Using cmd As New MySqlCommand
            With cmd
                ' Reads id_turno, nombre and tipo for every row. minutos_tolerancia is not
                ' included, unlike getTurnos.
                .CommandText = "SELECT id_turno,nombre,tipo FROM turnos"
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
        If _Conexion.State <> ConnectionState.Open Then _Conexion.Open()
        Dim ltran As MySqlTransaction
        ' A local transaction is begun only when none is passed, and only that local one is
        ' committed or rolled back below. A caller's transaction stays under the caller's control,
        ' even after a failure here.
        If _tran Is Nothing Then ltran = _Conexion.BeginTransaction Else ltran = _tran
        cmd.Transaction = ltran
        cmd.Connection = _Conexion


        Try

            cmd.CommandText = "INSERT INTO turnos (nombre,tipo,minutos_tolerancia) " &
                              "VALUES (?nombre,?tipo,?minutos_tolerancia)"

            ' nombre is sent as VarChar with size 10, tipo and minutos_tolerancia with no size
            ' given. All values come from the object's properties.
            par = cmd.Parameters.Add("?nombre", MySqlDbType.VarChar, 10) : par.Value = nombre
            par = cmd.Parameters.Add("?tipo", MySqlDbType.VarChar) : par.Value = tipo
            par = cmd.Parameters.Add("?minutos_tolerancia", MySqlDbType.Int32) : par.Value = minutos_tolerancia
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

            cmd.CommandText = "UPDATE turnos SET " &
                               " nombre = ?nombre, tipo = ?tipo, minutos_tolerancia = ?minutos_tolerancia " &
                               " WHERE " &
                               " id_turno = ?id_turno "

            ' All four values come from the properties, so every column of the matched row is
            ' overwritten, including minutos_tolerancia, which is 0 unless set. Parameters bind by
            ' name, not by position.
            par = cmd.Parameters.Add("?id_turno", MySqlDbType.Int32, 10) : par.Value = id_turno
            par = cmd.Parameters.Add("?nombre", MySqlDbType.VarChar, 10) : par.Value = nombre
            par = cmd.Parameters.Add("?tipo", MySqlDbType.VarChar) : par.Value = tipo
            par = cmd.Parameters.Add("?minutos_tolerancia", MySqlDbType.Int32) : par.Value = minutos_tolerancia
            cmd.ExecuteNonQuery()

            If _tran Is Nothing Then ltran.Commit()
        Catch ex As Exception

            If _tran Is Nothing Then ltran.Rollback()
            Throw New System.Exception(ex.Message)
        End Try

        ' Always True on completion, even when no row had that id_turno. Errors arrive as
        ' exceptions.
        Return True
    End Function

    Public Shared Function getTurnos(conn As MySqlConnection) As DataTable
        Using cmd As New MySqlCommand
            With cmd
                Try
                    .Connection = conn
                    .CommandText = "SELECT t.id_turno, t.nombre, t.tipo, t.minutos_tolerancia FROM turnos t"
                    Dim adapter As New MySqlDataAdapter(cmd)
                    Dim dt As New DataTable()
                    adapter.Fill(dt)
                    Return dt

                Catch ex As Exception
                    Throw New Exception(ex.Message)
                End Try
            End With
        End Using
    End Function

    Public Shared Function getTurnosByDescripcion(desc As String, conn As MySqlConnection) As DataTable
        Using cmd As New MySqlCommand
            With cmd
                Try
                    .Connection = conn
                    .CommandText = "SELECT t.id_turno, t.nombre, t.tipo, t.minutos_tolerancia FROM turnos t where t.nombre like ?desc"
                    ' Wraps the text in %, so it matches anywhere in nombre; for example "noc"
                    ' becomes "%noc%". An empty string matches every non-null name, and % or _ in
                    ' the input act as wildcards.
                    .Parameters.AddWithValue("?desc", "%" & desc & "%")
                    Dim adapter As New MySqlDataAdapter(cmd)
                    Dim dt As New DataTable()
                    adapter.Fill(dt)
                    Return dt

                Catch ex As Exception
                    Throw New Exception(ex.Message)
                End Try
            End With
        End Using
    End Function

    Public Shared Function getTurnosAsignados(idcategoria As Integer, idsector As Integer, conn As MySqlConnection) As DataTable
        Using cmd As New MySqlCommand
            With cmd
                Try
                    .Connection = conn
                    ' Joins personal with personal_turnos on id_personal, keeping staff of the
                    ' given sector and category. There is one row per assignment, so a person with
                    ' two turnos appears twice and a person with none does not appear. Example:
                    ' person 7 with turnos 1 and 3 yields (7, nya, 1) and (7, nya, 3).
                    .CommandText = "select p.id_personal, p.nya, tp.id_turno from personal p,
 (select id_personal, id_turno from personal_turnos) as tp
 where p.id_sector=?idsector and p.id_categoria=?idcategoria
 and p.id_personal=tp.id_personal"

                    .Parameters.AddWithValue("?idsector", idsector)
                    .Parameters.AddWithValue("?idcategoria", idcategoria)
                    Dim adapter As New MySqlDataAdapter(cmd)
                    Dim dt As New DataTable()
                    adapter.Fill(dt)
                    Return dt

                Catch ex As Exception
                    Throw New Exception(ex.Message)
                End Try
            End With
        End Using
    End Function

    Public Shared Function getTurnosNoAsignados(idcategoria As Integer, idsector As Integer, conn As MySqlConnection) As DataTable
        Using cmd As New MySqlCommand
            With cmd
                Try
                    .Connection = conn
                    ' Returns staff of the same sector and category whose id_personal has no row
                    ' in personal_turnos. Each such person appears once, with no turno column.
                    .CommandText = "select p.id_personal, p.nya from personal p
 where p.id_sector=?idsector and p.id_categoria=?idcategoria
 and p.id_personal not in (select id_personal from personal_turnos)"

                    .Parameters.AddWithValue("?idsector", idsector)
                    .Parameters.AddWithValue("?idcategoria", idcategoria)

                    Dim adapter As New MySqlDataAdapter(cmd)
                    Dim dt As New DataTable()
                    adapter.Fill(dt)
                    Return dt

                Catch ex As Exception
                    Throw New Exception(ex.Message)
                End Try
            End With
        End Using
    End Function

    Public Shared Function getTurnosByIdPersonal(idpersonal As Integer, conn As MySqlConnection) As DataTable
        Using cmd As New MySqlCommand
            With cmd
                Try
                    .Connection = conn
                    ' Returns one row per turno assigned to the person; an empty table means no
                    ' assignments.
                    .CommandText = "select id_turno from personal_turnos where id_personal=?idpersonal"

                    .Parameters.AddWithValue("?idpersonal", idpersonal)
                    Dim adapter As New MySqlDataAdapter(cmd)
                    Dim dt As New DataTable()
                    adapter.Fill(dt)
                    Return dt

                Catch ex As Exception
                    Throw New Exception(ex.Message)
                End Try
            End With
        End Using
    End Function

    'Eliminar todos los turnos del personal
    Public Shared Sub deleteTurnoForPersonal(idpersonal As Integer, conn As MySqlConnection)
        Using c As New MySqlCommand
            With c
                Try
                    .Connection = conn
                    ' Removes every assignment of the person in one statement. Unlike
                    ' insertTurnoForPersonal, no transaction is set on this command.
                    .CommandText = "delete from personal_turnos where id_personal=?idpersonal"
                    .Parameters.AddWithValue("?idpersonal", idpersonal)
                    .ExecuteNonQuery()
                Catch ex As Exception
                    Throw New Exception(ex.Message)
                End Try
            End With
        End Using
    End Sub


    Public Shared Sub insertTurnoForPersonal(idpersonal As Integer, idturno As Integer, conn As MySqlConnection, tran As MySqlTransaction)
        Using c As New MySqlCommand
            With c
                Try
                    .Connection = conn
                    ' tran lets several inserts commit or roll back together. The caller owns it,
                    ' and this method neither begins, commits nor rolls it back. Each call adds
                    ' one (id_personal, id_turno) pair.
                    .Transaction = tran
                    .CommandText = "insert into personal_turnos (id_personal, id_turno) values (?idpersonal, ?idturno)"
                    .Parameters.AddWithValue("?idturno", idturno)
                    .Parameters.AddWithValue("?idpersonal", idpersonal)
                    .ExecuteNonQuery()
                Catch ex As Exception
                    Throw New Exception(ex.Message)
                End Try
            End With
        End Using
    End Sub


End Class
