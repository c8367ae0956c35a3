' Maps rows of the sector table to objects and saves them through MySQL. Reads go through CAMPOS,
' a DataTable and CargarFila, which replaces database nulls with defaults, filling either a new
' list or the current instance. Writes open the connection if needed and either join the caller's
' transaction or run their own. After inserts they copy the server-assigned key back into
' id_sector. The people of a sector are loaded lazily with the session connection on first access.
Imports MySql.Data.MySqlClient
Public Class sector
#Region "Constructor"
    Public Property id_sector As Integer
    Public Property nombre As String
    Public Property archivo_huella As Byte()
    Public Property tipo_lector As String
    ''' <summary>
    ''' No query here reads or writes this field; only Clone copies it.
    ''' </summary>
    Public Property EstadoFila As Char

    ''' <summary>
    ''' Cache behind lstPersonal; Nothing means it has not been loaded yet.
    ''' </summary>
    Private _lstPersonal As List(Of personal)
    Public Property lstPersonal() As List(Of personal)
        Get
            ' The query runs on the first read even when id_sector is 0, and its result is kept,
            ' so later changes to id_sector do not reload the list. Assigning the property
            ' replaces the cache.
            If _lstPersonal Is Nothing Then
                _lstPersonal = New List(Of personal)
                _lstPersonal = personal.FillListBySector(id_sector, ClsVariablesSesion.Instancia.getConn())
            End If
            Return _lstPersonal
        End Get
        Set(value As List(Of personal))
            _lstPersonal = value
        End Set
    End Property

    ''' <summary>
    ''' Columns are qualified with alias s, so every SELECT that uses them must alias the table as
    ''' s.
    ''' </summary>
    Public Shared ReadOnly Property CAMPOS() As String
        Get
            Return "s.id_sector,s.nombre,s.archivo_huella,s.tipo_lector"
        End Get
    End Property
    Public Sub New()
        ' Assigning Nothing to the Integer gives 0, the value InsertUpdate treats as having no key
        ' yet.
        id_sector = Nothing
        nombre = ""
        archivo_huella = Nothing
        tipo_lector = ""
    End Sub

    ''' <summary>
    ''' Shallow copy: archivo_huella is the same array in both objects, and the cached personal list
    ''' is not carried over.
    ''' </summary>
    Public Function Clone() As sector
        Dim cloned As New sector
        With cloned
            .id_sector = Me.id_sector
            .nombre = Me.nombre
            .archivo_huella = Me.archivo_huella
            .tipo_lector = Me.tipo_lector
            .EstadoFila = Me.EstadoFila
        End With

        Return cloned
    End Function

#End Region

#Region "Metodos Generador"

    ''' <summary>
    ''' Fill opens a closed connection itself and restores its state afterwards. An empty table
    ''' gives an empty list.
    ''' </summary>
    Public Shared Function FillList(ByRef _Conexion As MySqlConnection) As List(Of sector)
        Using Command As New MySqlCommand
            Dim lst As New List(Of sector)
            With Command
                .CommandText = "SELECT " & CAMPOS &
                               " FROM sector s"
                .Connection = _Conexion
                Dim Da As New MySqlDataAdapter(Command)
                Dim Dt As New DataTable
                Da.Fill(Dt)
                CargarLista(Dt, lst)
            End With
            Return lst
        End Using
    End Function

    ''' <summary>
    ''' Adds to the list passed in, so any existing entries are kept in front.
    ''' </summary>
    Private Shared Sub CargarLista(ByRef Dt As DataTable, ByRef Lista As List(Of sector))
        If Dt.Rows.Count > 0 Then
            For Each Fila As DataRow In Dt.Rows
                Dim row As New sector
                CargarFila(Fila, row)
                Lista.Add(row)
            Next
        End If
    End Sub

    ''' <summary>
    ''' Every column is tested for DBNull before casting, because casting DBNull throws. A NULL
    ''' archivo_huella becomes Nothing, which Insert and Update send back as NULL, so the value
    ''' survives a round trip.
    ''' </summary>
    Private Shared Sub CargarFila(ByRef Fila As DataRow, ByRef O As sector)
        If Not Fila("id_sector") Is DBNull.Value Then
            O.id_sector = CType(Fila("id_sector"), Integer)
        Else
            O.id_sector = 0
        End If

        If Not Fila("nombre") Is DBNull.Value Then
            O.nombre = CType(Fila("nombre"), String)
        Else
            O.nombre = ""
        End If

        If Not Fila("archivo_huella") Is DBNull.Value Then
            O.archivo_huella = CType(Fila("archivo_huella"), Byte())
        Else
            O.archivo_huella = Nothing
        End If

        If Not Fila("tipo_lector") Is DBNull.Value Then
            O.tipo_lector = CType(Fila("tipo_lector"), String)
        Else
            O.tipo_lector = ""
        End If

    End Sub

    ''' <summary>
    ''' Loads the first row with this id into the instance; when none exists, the properties keep
    ''' their previous values.
    ''' </summary>
    Public Sub FillBysector(ByVal Id As Integer, ByRef _Conexion As MySqlConnection)
        Using command As New MySqlCommand
            With command
                .CommandText = "SELECT " & CAMPOS &
                    " FROM sector s WHERE id_sector=?id_sector"
                .Connection = _Conexion
                .Parameters.AddWithValue("id_sector", Id)
                Dim da As New MySqlDataAdapter(command)
                Dim dt As New DataTable
                da.Fill(dt)
                If dt.Rows.Count > 0 Then
                    Dim row As DataRow = dt.Rows(0)
                    CargarFila(row, Me)
                End If
            End With
        End Using
    End Sub


    ''' <summary>
    ''' id_sector is left out of the column list and is read back from LastInsertedId after the
    ''' commit, so the object carries its new key. When a caller transaction is passed, the commit
    ''' is left to the caller.
    ''' </summary>
    Public Function Insert(ByRef _Conexion As MySqlConnection, Optional ByRef _tran As MySqlTransaction = Nothing) As Integer
        Dim Param As New MySqlParameter
        Dim oTrans As MySqlTransaction
        Using Command As New MySqlCommand
            If _Conexion.State = ConnectionState.Closed Then _Conexion.Open()
            If _tran Is Nothing Then
                oTrans = _Conexion.BeginTransaction
            Else
                oTrans = _tran
            End If
            With Command
                .Transaction = oTrans
                .Connection = _Conexion
                Try
                    .CommandText = "INSERT INTO sector (nombre,archivo_huella,tipo_lector) VALUES (?nombre,?archivo_huella,?tipo_lector)"
                    Param = .Parameters.Add("?nombre", MySqlDbType.VarChar, 60)
                    Param.Value = nombre
                    Param = .Parameters.Add("?archivo_huella", MySqlDbType.LongBlob, 0)
                    ' A Nothing array is sent as DBNull so that the column is stored as NULL.
                    If archivo_huella Is Nothing Then
                        Param.Value = DBNull.Value
                    Else
                        Param.Value = archivo_huella
                    End If
                    Param = .Parameters.Add("?tipo_lector", MySqlDbType.Enum, 0)
                    Param.Value = tipo_lector
                    .ExecuteNonQuery()
                    ' Only a transaction started here is committed or rolled back here.
                    If _tran Is Nothing Then oTrans.Commit()
                Catch ex As Exception
                    If _tran Is Nothing Then oTrans.Rollback()
                    ' Rethrown as a plain Exception holding just the original message.
                    Throw New Exception(ex.Message)
                End Try
                id_sector = .LastInsertedId
                Return .LastInsertedId
            End With
        End Using
    End Function

    ''' <summary>
    ''' Overwrites nombre, archivo_huella and tipo_lector of the row with this id_sector. It returns
    ''' True whenever no exception is raised, whether or not a row matched.
    ''' </summary>
    Public Function Update(ByRef _Conexion As MySqlConnection, Optional ByRef _tran As MySqlTransaction = Nothing) As Boolean
        Dim Param As New MySqlParameter
        Dim oTrans As MySqlTransaction
        Using Command As New MySqlCommand
            If _Conexion.State = ConnectionState.Closed Then _Conexion.Open()
            If _tran Is Nothing Then
                oTrans = _Conexion.BeginTransaction
            Else
                oTrans = _tran
            End If
            With Command
                .Transaction = oTrans
                .Connection = _Conexion
                Try
                    .CommandText = "UPDATE sector SET nombre=?nombre,archivo_huella=?archivo_huella,tipo_lector=?tipo_lector WHERE id_sector=?id_sector"
                    Param = .Parameters.Add("?id_sector", MySqlDbType.Int32, 11)
                    Param.Value = id_sector
                    Param = .Parameters.Add("?nombre", MySqlDbType.VarChar, 60)
                    Param.Value = nombre
                    Param = .Parameters.Add("?archivo_huella", MySqlDbType.LongBlob, 0)
                    If archivo_huella Is Nothing Then
                        Param.Value = DBNull.Value
                    Else
                        Param.Value = archivo_huella
                    End If
                    Param = .Parameters.Add("?tipo_lector", MySqlDbType.Enum, 0)
                    Param.Value = tipo_lector
                    .ExecuteNonQuery()
                    If _tran Is Nothing Then oTrans.Commit()
                Catch ex As Exception
                    If _tran Is Nothing Then oTrans.Rollback()
                    Throw New Exception(ex.Message)
                End Try
                Return True
            End With
        End Using
    End Function

    ''' <summary>
    ''' Inserts a row or, when id_sector already exists, rewrites the other three columns in one
    ''' statement. For example, an object with id_sector 7 that already exists updates row 7.
    ''' </summary>
    Public Function InsertUpdate(ByRef _Conexion As MySqlConnection, Optional ByRef _tran As MySqlTransaction = Nothing) As Integer
        Dim Param As New MySqlParameter
        Dim oTrans As MySqlTransaction
        Using Command As New MySqlCommand
            If _Conexion.State = ConnectionState.Closed Then _Conexion.Open()
            If _tran Is Nothing Then
                oTrans = _Conexion.BeginTransaction
            Else
                oTrans = _tran
            End If
            With Command
                .Transaction = oTrans
                .Connection = _Conexion
                Try
                    .CommandText = "INSERT INTO sector (id_sector,nombre,archivo_huella,tipo_lector) VALUES (?id_sector,?nombre,?archivo_huella,?tipo_lector)" & vbCrLf &
                    " ON DUPLICATE KEY UPDATE nombre=?nombre,archivo_huella=?archivo_huella,tipo_lector=?tipo_lector"
                    Param = .Parameters.Add("?id_sector", MySqlDbType.Int32, 11)
                    ' An id_sector of 0 is sent as NULL rather than as the number 0, so it is not
                    ' matched against a row whose key is 0.
                    If id_sector = 0 Then
                        Param.Value = DBNull.Value
                    Else
                        Param.Value = id_sector
                    End If
                    Param = .Parameters.Add("?nombre", MySqlDbType.VarChar, 60)
                    Param.Value = nombre
                    Param = .Parameters.Add("?archivo_huella", MySqlDbType.LongBlob, 0)
                    If archivo_huella Is Nothing Then
                        Param.Value = DBNull.Value
                    Else
                        Param.Value = archivo_huella
                    End If
                    Param = .Parameters.Add("?tipo_lector", MySqlDbType.Enum, 0)
                    Param.Value = tipo_lector
                    .ExecuteNonQuery()
                    If _tran Is Nothing Then oTrans.Commit()
                Catch ex As Exception
                    If _tran Is Nothing Then oTrans.Rollback()
                    Throw New Exception(ex.Message)
                End Try
                ' Only a positive LastInsertedId replaces id_sector, so when it is 0 the current
                ' key is kept.
                If .LastInsertedId > 0 Then id_sector = .LastInsertedId
                Return .LastInsertedId
            End With
        End Using
    End Function

    ''' <summary>
    ''' Deletes by id_sector alone. It returns True unless the statement throws, even if no row had
    ''' that id.
    ''' </summary>
    Public Function Delete(ByRef _Conexion As MySqlConnection, Optional ByRef _tran As MySqlTransaction = Nothing) As Boolean
        Dim Param As New MySqlParameter
        Dim oTrans As MySqlTransaction
        Using Command As New MySqlCommand
            If _Conexion.State = ConnectionState.Closed Then _Conexion.Open()
            If _tran Is Nothing Then
                oTrans = _Conexion.BeginTransaction
            Else
                oTrans = _tran
            End If
            With Command
                .Transaction = oTrans
                .Connection = _Conexion
                Try
                    .CommandText = "DELETE FROM sector WHERE id_sector=?id_sector"
                    Param = .Parameters.Add("?id_sector", MySqlDbType.Int32, 11)
                    Param.Value = id_sector
                    .ExecuteNonQuery()
                    If _tran Is Nothing Then oTrans.Commit()
                Catch ex As Exception
                    If _tran Is Nothing Then oTrans.Rollback()
                    Throw New Exception(ex.Message)
                End Try
                Return True
            End With
        End Using
    End Function

#End Region

End Class
