' Maps rows of the huellas table to objects and writes them back through MySQL, one record per
' person, finger and hand. The readers build a SELECT from CAMPOS and fill a DataTable. They hand
' each row to CargarFila, which turns database nulls into defaults; FillByhuellas loads into the
' current instance instead of a new one. The writers share one pattern: open the connection if it
' is closed, use the caller's transaction or start their own, bind typed parameters from the
' properties, and commit or roll back only a transaction they started. The related personal record
' is loaded lazily through the session connection.
Imports MySql.Data.MySqlClient
Public Class huellas
#Region "Constructor"
    ''' <summary>
    ''' Together with dedo and mano this forms the key that FillByhuellas, Update and Delete match
    ''' in their WHERE clauses.
    ''' </summary>
    Public Property id_personal As Integer
    Public Property dedo As String
    Public Property mano As String
    Public Property huella As Byte()
    Public Property quality As Integer
    ''' <summary>
    ''' No query here reads or writes this field; only Clone copies it.
    ''' </summary>
    Public Property EstadoFila As Char

    ''' <summary>
    ''' Cache for the Personal property; it stays Nothing until the first read.
    ''' </summary>
    Private _Personal As personal
    Public Property Personal() As personal
        Get
            ' The cache is filled only once, so changing id_personal afterwards does not refresh
            ' it; assigning the property replaces the cache directly.
            If _Personal Is Nothing Then
                _Personal = New personal
                ' With no positive id, the empty personal is returned and cached without querying.
                ' For example, a freshly constructed huellas gives a blank personal.
                If _id_personal > 0 Then
                    _Personal.FillBypersonal(_id_personal, ClsVariablesSesion.Instancia.getConn())
                End If
            End If
            Return _Personal
        End Get
        Set(value As personal)
            _Personal = value
        End Set
    End Property

    ''' <summary>
    ''' Column list shared by every SELECT here and qualified with alias h, so each query must alias
    ''' the table as h.
    ''' </summary>
    Public Shared ReadOnly Property CAMPOS() As String
        Get
            Return "h.id_personal,h.dedo,h.mano,h.huella,h.quality"
        End Get
    End Property

    Public Sub New()
        ' Assigning Nothing to an Integer property yields 0, so a new object starts with
        ' id_personal 0, quality 0, empty strings and a null byte array.
        id_personal = Nothing
        dedo = ""
        mano = ""
        huella = Nothing
        quality = Nothing
    End Sub

    ''' <summary>
    ''' Shallow copy: the huella array is shared by reference, so changing its bytes affects both
    ''' objects. The cached Personal is not copied, so the clone loads its own on first read.
    ''' </summary>
    Public Function Clone() As huellas
        Dim cloned As New huellas
        With cloned
            .id_personal = Me.id_personal
            .dedo = Me.dedo
            .mano = Me.mano
            .huella = Me.huella
            .quality = Me.quality
            .EstadoFila = Me.EstadoFila
        End With

        Return cloned
    End Function

#End Region

#Region "Metodos Generador"

    ''' <summary>
    ''' No Open call is needed, because DataAdapter.Fill opens a closed connection and returns it to
    ''' its prior state. A table with no rows gives an empty list.
    ''' </summary>
    Public Shared Function FillList(ByRef _Conexion As MySqlConnection) As List(Of huellas)
        Using Command As New MySqlCommand
            Dim lst As New List(Of huellas)
            With Command
                .CommandText = "SELECT " & CAMPOS &
                               " FROM huellas h"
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
    ''' Returns every finger record of one person; an id with no rows gives an empty list rather
    ''' than Nothing.
    ''' </summary>
    Public Shared Function FillListByPersonal(ByVal id_personal As Integer, ByRef _Conexion As MySqlConnection) As List(Of huellas)
        Using Command As New MySqlCommand
            Dim lst As New List(Of huellas)
            With Command
                .CommandText = "SELECT " & CAMPOS &
                               " FROM huellas h" & vbCrLf
                .CommandText += "WHERE id_personal = ?id_personal"
                .Parameters.AddWithValue("?id_personal", id_personal)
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
    ''' Appends to the list it receives rather than replacing it, so any entries already in Lista
    ''' stay ahead of the new ones.
    ''' </summary>
    Private Shared Sub CargarLista(ByRef Dt As DataTable, ByRef Lista As List(Of huellas))
        If Dt.Rows.Count > 0 Then
            For Each Fila As DataRow In Dt.Rows
                Dim row As New huellas
                CargarFila(Fila, row)
                Lista.Add(row)
            Next
        End If
    End Sub

    ''' <summary>
    ''' Each column is checked for DBNull first, since casting DBNull throws. Nulls become 0, an
    ''' empty string or Nothing, so a stored 0 and a NULL look the same afterwards.
    ''' </summary>
    Private Shared Sub CargarFila(ByRef Fila As DataRow, ByRef O As huellas)
        If Not Fila("id_personal") Is DBNull.Value Then
            O.id_personal = CType(Fila("id_personal"), Integer)
        Else
            O.id_personal = 0
        End If

        If Not Fila("dedo") Is DBNull.Value Then
            O.dedo = CType(Fila("dedo"), String)
        Else
            O.dedo = ""
        End If

        If Not Fila("mano") Is DBNull.Value Then
            O.mano = CType(Fila("mano"), String)
        Else
            O.mano = ""
        End If

        If Not Fila("huella") Is DBNull.Value Then
            O.huella = CType(Fila("huella"), Byte())
        Else
            O.huella = Nothing
        End If

        If Not Fila("quality") Is DBNull.Value Then
            O.quality = CType(Fila("quality"), Integer)
        Else
            O.quality = 0
        End If


    End Sub

    ''' <summary>
    ''' Id supplies id_personal, but dedo and mano are taken from this instance, so they must be set
    ''' before the call. With no match, the object is left as it was; otherwise only the first
    ''' matching row is loaded.
    ''' </summary>
    Public Sub FillByhuellas(ByVal Id As Integer, ByRef _Conexion As MySqlConnection)
        Using command As New MySqlCommand
            With command
                .CommandText = "SELECT " & CAMPOS &
                    " FROM huellas h WHERE id_personal=?id_personal AND dedo=?dedo AND mano=?mano"
                .Connection = _Conexion
                .Parameters.AddWithValue("?id_personal", Id)
                .Parameters.AddWithValue("?dedo", dedo)
                .Parameters.AddWithValue("?mano", mano)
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
    ''' When a transaction is passed in, this runs inside it and leaves the commit to the caller;
    ''' otherwise it starts its own, commits it, and rolls it back on error. The connection is
    ''' opened if closed and left open afterwards.
    ''' </summary>
    Public Function Insert(ByRef _Conexion As MySqlConnection, Optional ByRef _tran As MySqlTransaction = Nothing) As Integer
        Dim Param As New MySqlParameter
        Dim oTrans As MySqlTransaction
        Using Command As New MySqlCommand
            ' A transaction can only be begun on an open connection, hence the open before
            ' BeginTransaction.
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
                    .CommandText = "INSERT INTO huellas (id_personal,dedo,mano,huella,quality) VALUES (?id_personal,?dedo,?mano,?huella,?quality)"
                    Param = .Parameters.Add("?id_personal", MySqlDbType.Int32, 11)
                    Param.Value = id_personal
                    Param = .Parameters.Add("?dedo", MySqlDbType.Enum, 0)
                    Param.Value = dedo
                    Param = .Parameters.Add("?mano", MySqlDbType.Enum, 0)
                    Param.Value = mano
                    Param = .Parameters.Add("?huella", MySqlDbType.LongBlob, 0)
                    Param.Value = huella
                    Param = .Parameters.Add("?quality", MySqlDbType.UInt16, 3)
                    Param.Value = quality
                    .ExecuteNonQuery()
                    ' Committing only an owned transaction lets several calls share one caller
                    ' transaction that succeeds or fails as a whole.
                    If _tran Is Nothing Then oTrans.Commit()
                Catch ex As Exception
                    If _tran Is Nothing Then oTrans.Rollback()
                    ' After any owned transaction is rolled back, the failure reaches the caller
                    ' as a plain Exception carrying only the original message.
                    Throw New Exception(ex.Message)
                End Try
                ' Read after the commit, from the same command that ran the INSERT.
                Return .LastInsertedId
            End With
        End Using
    End Function

    ''' <summary>
    ''' Only huella and quality change, and the key triple selects the row. True is returned
    ''' whenever no exception occurs, including when no row matched.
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
                    .CommandText = "UPDATE huellas SET huella=?huella,quality=?quality WHERE id_personal=?id_personal AND dedo=?dedo AND mano=?mano"
                    Param = .Parameters.Add("?id_personal", MySqlDbType.Int32, 11)
                    Param.Value = id_personal
                    Param = .Parameters.Add("?dedo", MySqlDbType.Enum, 0)
                    Param.Value = dedo
                    Param = .Parameters.Add("?mano", MySqlDbType.Enum, 0)
                    Param.Value = mano
                    Param = .Parameters.Add("?huella", MySqlDbType.LongBlob, 0)
                    Param.Value = huella
                    Param = .Parameters.Add("?quality", MySqlDbType.UInt16, 3)
                    Param.Value = quality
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
    ''' Inserts the record or, when the key already exists, overwrites huella and quality on that
    ''' row, so one call covers both a new finger and a re-enrolled one. Transaction and connection
    ''' handling match Insert.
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
                    ' The update clause reuses the same named parameters as the VALUES list, so
                    ' each value is bound only once.
                    .CommandText = "INSERT INTO huellas (id_personal,dedo,mano,huella,quality) VALUES (?id_personal,?dedo,?mano,?huella,?quality)" & vbCrLf &
                    " ON DUPLICATE KEY UPDATE huella=?huella,quality=?quality"
                    Param = .Parameters.Add("?id_personal", MySqlDbType.Int32, 11)
                    Param.Value = id_personal
                    Param = .Parameters.Add("?dedo", MySqlDbType.Enum, 0)
                    Param.Value = dedo
                    Param = .Parameters.Add("?mano", MySqlDbType.Enum, 0)
                    Param.Value = mano
                    Param = .Parameters.Add("?huella", MySqlDbType.LongBlob, 0)
                    Param.Value = huella
                    Param = .Parameters.Add("?quality", MySqlDbType.UInt16, 3)
                    Param.Value = quality
                    .ExecuteNonQuery()
                    If _tran Is Nothing Then oTrans.Commit()
                Catch ex As Exception
                    If _tran Is Nothing Then oTrans.Rollback()
                    Throw New Exception(ex.Message)
                End Try
                If .LastInsertedId > 0 Then id_personal = .LastInsertedId
                Return .LastInsertedId
            End With
        End Using
    End Function

    ''' <summary>
    ''' Removes the row matching id_personal, dedo and mano. It returns True unless the statement
    ''' throws, even if nothing was deleted.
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
                    .CommandText = "DELETE FROM huellas WHERE id_personal=?id_personal AND dedo=?dedo AND mano=?mano"
                    Param = .Parameters.Add("?id_personal", MySqlDbType.Int32, 11)
                    Param.Value = id_personal
                    Param = .Parameters.Add("?dedo", MySqlDbType.Enum, 0)
                    Param.Value = dedo
                    Param = .Parameters.Add("?mano", MySqlDbType.Enum, 0)
                    Param.Value = mano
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
