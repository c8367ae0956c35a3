''' <summary>
''' Maps rows of the categoria table to objects and writes them back through MySQL commands.
''' FillList and FillBycategoria run a SELECT built from CAMPOS, fill a DataTable and pass each row
''' to CargarFila, which turns database NULLs into 0 or empty text. Insert, Update, InsertUpdate and
''' Delete open the connection when it is not open. Each then either starts and finishes its own
''' transaction or joins the one the caller passes in, which the caller must then commit or roll
''' back. No SQL here reads or writes lstPersonal or EstadoFila.
''' </summary>
Public Class categoria


    Public Property id_categoria As Integer
    Public Property descripcion As String
    Public Property EstadoFila As Char
    ''' <summary>
    ''' Backing field for lstPersonal; it stays Nothing until the getter first runs or the setter
    ''' assigns it.
    ''' </summary>
    Private _lstPersonal As List(Of personal)
    Public Property lstPersonal As List(Of personal)
        Get
            If _lstPersonal Is Nothing Then
                _lstPersonal = New List(Of personal)
            End If
            Return _lstPersonal
        End Get
        Set(value As List(Of personal))
            _lstPersonal = value
        End Set
    End Property

    Public Shared ReadOnly Property CAMPOS As String
        Get
            ' The alias c must match the "FROM categoria c" in every SELECT that appends this, and
            ' CargarFila reads these same two column names from the result.
            Return "c.id_categoria,c.descripcion"
        End Get
    End Property

    ''' <summary>
    ''' id_categoria starts at 0, which InsertUpdate sends as NULL so the server assigns a new key.
    ''' EstadoFila keeps the default Char value.
    ''' </summary>
    Public Sub New()
        id_categoria = 0
        descripcion = ""

    End Sub
    ''' <summary>
    ''' Copies the scalar fields and EstadoFila but not lstPersonal, so the clone's getter hands out
    ''' its own new empty list.
    ''' </summary>
    Public Function Clone() As categoria
        Dim objeto As New categoria

        With objeto
            .id_categoria = id_categoria
            .descripcion = descripcion
            .EstadoFila = EstadoFila
        End With

        Return objeto
    End Function
    ''' <summary>
    ''' Returns one object per table row, or an empty list when the table has no rows. The data
    ''' adapter opens a closed connection for the Fill and closes it again, so this method needs no
    ''' Open call.
    ''' </summary>
    Public Shared Function FillList(ByRef _Conexion As MySql.Data.MySqlClient.MySqlConnection) As List(Of categoria)
        Using mySqlCommand As New MySql.Data.MySqlClient.MySqlCommand
            Dim Lista As New List(Of categoria)
            With mySqlCommand
                .CommandText = "SELECT " & CAMPOS & " FROM categoria c"
                .Connection = _Conexion
                Dim myDA As New MySql.Data.MySqlClient.MySqlDataAdapter(mySqlCommand)
                Dim Dt As New DataTable
                myDA.Fill(Dt)
                CargarLista(Dt, Lista)
            End With
            Return Lista
        End Using
    End Function
    ''' <summary>
    ''' Appends to the list passed in rather than replacing it, one object per row in the order the
    ''' DataTable holds them.
    ''' </summary>
    Private Shared Sub CargarLista(ByRef Dt As DataTable, ByRef Lista As List(Of categoria))
        If Dt.Rows.Count > 0 Then
            For Each Fila As DataRow In Dt.Rows
                Dim obj As New categoria
                CargarFila(Fila, obj)
                Lista.Add(obj)
            Next
        End If
    End Sub
    ''' <summary>
    ''' Reads columns by name. A NULL id becomes 0 and a NULL description becomes an empty string,
    ''' so those fields look the same as on a freshly constructed object. A value that cannot
    ''' convert makes CType throw.
    ''' </summary>
    Private Shared Sub CargarFila(ByRef Fila As DataRow, ByRef O As categoria)
        If Fila("id_categoria") IsNot DBNull.Value Then
            O.id_categoria = CType(Fila("id_categoria"), Integer)
        Else
            O.id_categoria = 0
        End If
        If Fila("descripcion") IsNot DBNull.Value Then
            O.descripcion = CType(Fila("descripcion"), String)
        Else
            O.descripcion = ""
        End If

    End Sub
    ''' <summary>
    ''' Loads the matching row into this instance. If no row has that id, every field keeps the
    ''' value it had before, for example 0 and an empty string on a fresh object.
    ''' </summary>
    Public Sub FillBycategoria(ByVal Id As Integer, ByRef _Conexion As MySql.Data.MySqlClient.MySqlConnection)
        Using mySqlCommand As New MySql.Data.MySqlClient.MySqlCommand
            With mySqlCommand
                .CommandText = "SELECT " & CAMPOS & " FROM categoria c WHERE id_categoria=?id_categoria"
                .Connection = _Conexion
                .Parameters.AddWithValue("?id_categoria", Id)
                Dim myDA As New MySql.Data.MySqlClient.MySqlDataAdapter(mySqlCommand)
                Dim Dt As New DataTable
                myDA.Fill(Dt)
                If Dt.Rows.Count > 0 Then
                    CargarFila(Dt.Rows(0), Me)
                End If
            End With
        End Using
    End Sub
    ''' <summary>
    ''' Sends only descripcion, so the key comes from the server. It is read back from
    ''' LastInsertedId, stored in id_categoria and returned.
    ''' </summary>
    Public Function Insert(ByRef _Conexion As MySql.Data.MySqlClient.MySqlConnection,
                           Optional ByRef _tran As MySql.Data.MySqlClient.MySqlTransaction = Nothing) As Integer
        Dim MyParam = New MySql.Data.MySqlClient.MySqlParameter
        Dim tran As MySql.Data.MySqlClient.MySqlTransaction
        Using mySqlCommand As New MySql.Data.MySqlClient.MySqlCommand
            Try
                ' Once opened here, the connection is left open when the method ends; closing it
                ' is up to the caller.
                If _Conexion.State <> ConnectionState.Open Then
                    _Conexion.Open()
                End If
                ' When no transaction is passed, this method owns tran and commits or rolls it
                ' back itself. When one is passed, the method only enlists in it, so several
                ' writes can share one unit of work.
                If _tran Is Nothing Then
                    tran = _Conexion.BeginTransaction
                Else
                    tran = _tran
                End If
                mySqlCommand.Transaction = tran
                mySqlCommand.Connection = _Conexion
                Try
                    mySqlCommand.CommandText = "INSERT INTO categoria (descripcion) VALUES (?descripcion)"
                    MyParam = mySqlCommand.Parameters.Add("?descripcion", MySql.Data.MySqlClient.MySqlDbType.VarChar, 60)
                    MyParam.Value = descripcion
                    mySqlCommand.ExecuteNonQuery()
                    If _tran Is Nothing Then
                        tran.Commit()
                    End If
                Catch ex As Exception
                    If _tran Is Nothing Then
                        tran.Rollback()
                    End If
                    Throw New Exception(ex.Message)
                End Try
                id_categoria = CType(mySqlCommand.LastInsertedId, Integer)
                Return mySqlCommand.LastInsertedId
            Finally
            End Try
        End Using
    End Function
    ''' <summary>
    ''' Matches on the current id_categoria. It returns True whenever no exception occurs, even if
    ''' no row had that id.
    ''' </summary>
    Public Function Update(ByRef _Conexion As MySql.Data.MySqlClient.MySqlConnection,
                           Optional ByRef _tran As MySql.Data.MySqlClient.MySqlTransaction = Nothing) As Boolean
        Dim MyParam = New MySql.Data.MySqlClient.MySqlParameter
        Dim tran As MySql.Data.MySqlClient.MySqlTransaction
        Using mySqlCommand As New MySql.Data.MySqlClient.MySqlCommand
            Try
                If _Conexion.State <> ConnectionState.Open Then
                    _Conexion.Open()
                End If
                If _tran Is Nothing Then
                    tran = _Conexion.BeginTransaction
                Else
                    tran = _tran
                End If
                mySqlCommand.Transaction = tran
                mySqlCommand.Connection = _Conexion
                Try
                    mySqlCommand.CommandText = "UPDATE categoria SET descripcion=?descripcion WHERE id_categoria=?id_categoria"
                    MyParam = mySqlCommand.Parameters.Add("?id_categoria", MySql.Data.MySqlClient.MySqlDbType.Int32, 11)
                    MyParam.Value = id_categoria
                    MyParam = mySqlCommand.Parameters.Add("?descripcion", MySql.Data.MySqlClient.MySqlDbType.VarChar, 60)
                    MyParam.Value = descripcion
                    mySqlCommand.ExecuteNonQuery()
                    If _tran Is Nothing Then
                        tran.Commit()
                    End If
                Catch ex As Exception
                    If _tran Is Nothing Then
                        tran.Rollback()
                    End If
                    Throw New Exception(ex.Message)
                End Try
                Return True
            Finally
            End Try
        End Using
    End Function
    ''' <summary>
    ''' Upsert. An id of 0 goes as NULL, so the server inserts a row with a new key. Any other id
    ''' either inserts a row with that key or, if that key already exists, updates only descripcion.
    ''' </summary>
    Public Function InsertUpdate(ByRef _Conexion As MySql.Data.MySqlClient.MySqlConnection,
                           Optional ByRef _tran As MySql.Data.MySqlClient.MySqlTransaction = Nothing) As Integer
        Dim MyParam = New MySql.Data.MySqlClient.MySqlParameter
        Dim tran As MySql.Data.MySqlClient.MySqlTransaction
        Using mySqlCommand As New MySql.Data.MySqlClient.MySqlCommand
            Try
                If _Conexion.State <> ConnectionState.Open Then
                    _Conexion.Open()
                End If
                If _tran Is Nothing Then
                    tran = _Conexion.BeginTransaction
                Else
                    tran = _tran
                End If
                mySqlCommand.Transaction = tran
                mySqlCommand.Connection = _Conexion
                Try
                    mySqlCommand.CommandText = "INSERT INTO categoria (id_categoria,descripcion) VALUES (?id_categoria,?descripcion)
 ON DUPLICATE KEY UPDATE descripcion=?descripcion"
                    MyParam = mySqlCommand.Parameters.Add("?id_categoria", MySql.Data.MySqlClient.MySqlDbType.Int32, 11)
                    If id_categoria = 0 Then
                        MyParam.Value = DBNull.Value
                    Else
                        MyParam.Value = id_categoria
                    End If
                    MyParam = mySqlCommand.Parameters.Add("?descripcion", MySql.Data.MySqlClient.MySqlDbType.VarChar, 60)
                    MyParam.Value = descripcion
                    mySqlCommand.ExecuteNonQuery()
                    If _tran Is Nothing Then
                        tran.Commit()
                    End If
                Catch ex As Exception
                    If _tran Is Nothing Then
                        tran.Rollback()
                    End If
                    Throw New Exception(ex.Message)
                End Try
                ' id_categoria is overwritten only when the server reports a positive inserted id;
                ' otherwise the object keeps its key. The raw reported value is returned either
                ' way, so it can be 0 while the object still holds a valid key.
                If mySqlCommand.LastInsertedId > 0 Then
                    id_categoria = CType(mySqlCommand.LastInsertedId, Integer)
                End If
                Return mySqlCommand.LastInsertedId
            Finally
            End Try
        End Using
    End Function
    ''' <summary>
    ''' Deletes by the current id_categoria and returns True whenever no exception occurs, even if
    ''' no row matched.
    ''' </summary>
    Public Function Delete(ByRef _Conexion As MySql.Data.MySqlClient.MySqlConnection,
                           Optional ByRef _tran As MySql.Data.MySqlClient.MySqlTransaction = Nothing) As Boolean
        Dim MyParam = New MySql.Data.MySqlClient.MySqlParameter
        Dim tran As MySql.Data.MySqlClient.MySqlTransaction
        Using mySqlCommand As New MySql.Data.MySqlClient.MySqlCommand
            Try
                If _Conexion.State <> ConnectionState.Open Then
                    _Conexion.Open()
                End If
                If _tran Is Nothing Then
                    tran = _Conexion.BeginTransaction
                Else
                    tran = _tran
                End If
                mySqlCommand.Transaction = tran
                mySqlCommand.Connection = _Conexion
                Try
                    mySqlCommand.CommandText = "DELETE FROM categoria WHERE id_categoria=?id_categoria"
                    MyParam = mySqlCommand.Parameters.Add("?id_categoria", MySql.Data.MySqlClient.MySqlDbType.Int32, 11)
                    MyParam.Value = id_categoria
                    mySqlCommand.ExecuteNonQuery()
                    If _tran Is Nothing Then
                        tran.Commit()
                    End If
                Catch ex As Exception
                    If _tran Is Nothing Then
                        tran.Rollback()
                    End If
                    Throw New Exception(ex.Message)
                End Try
                Return True
            Finally
            End Try
        End Using
    End Function
End Class
