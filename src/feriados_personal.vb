' Maps rows of the feriados_personal table, which pairs an id_personal with an id_feriado, to
' objects and writes them back over a MySqlConnection. The shared FillList methods run a SELECT
' into a DataTable, then pass it to CargarLista, which calls CargarFila on each row to build one
' object. The instance methods Insert, Update, InsertUpdate and Delete all follow the same steps:
' open the connection if it is closed, use the caller's transaction or start their own, run one
' statement, and commit or roll back only a transaction they started themselves. The Feriados and
' Personal properties load their related objects lazily from the two stored ids.
Imports MySql.Data.MySqlClient
Imports System.Runtime.InteropServices
Public Class feriados_personal
    Private _id_personal As Integer
    Private _id_feriado As Integer
    ''' <summary>
    ''' Only Clone copies this flag; no query in this class reads or writes it.
    ''' </summary>
    Private _EstadoFila As Char
    ''' <summary>
    ''' Caches the related object after the first read of Feriados, so a later change to id_feriado
    ''' does not reload it unless the property is set again.
    ''' </summary>
    Private _Feriados As feriados
    Private _Personal As personal


#Region "Propiedades"
Public Property id_personal() As Integer
	Get
		Return _id_personal
	End Get
	Set(ByVal value As Integer)
		_id_personal = value
	End Set
End Property
Public Property id_feriado() As Integer
	Get
		Return _id_feriado
	End Get
	Set(ByVal value As Integer)
		_id_feriado = value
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
''' The first read creates an empty feriados and fills it through FillByferiados on the session
''' connection only when id_feriado is above zero; with an id of 0 the caller gets a blank object
''' and no query runs.
''' </summary>
Public Property Feriados() As feriados
    Get
        If _Feriados Is Nothing Then
            _Feriados = New feriados
            If _id_feriado > 0 Then
                _Feriados.FillByferiados(_id_feriado, ClsVariablesSesion.Instancia.getConn)
            End If
        End If
        Return _Feriados
    End Get
    Set(value As feriados)
        _Feriados = value
    End Set
End Property
''' <summary>
''' Works like Feriados but for id_personal and FillBypersonal, caching the loaded personal in
''' _Personal.
''' </summary>
Public Property Personal() As personal
    Get
        If _Personal Is Nothing Then
            _Personal = New personal
            If _id_personal > 0 Then
                _Personal.FillBypersonal(_id_personal, ClsVariablesSesion.Instancia.getConn)
            End If
        End If
        Return _Personal
    End Get
    Set(value As personal)
        _Personal = value
    End Set
End Property
''' <summary>
''' Every SELECT in this class uses these columns with the alias f, so each query must name the
''' table as "feriados_personal f".
''' </summary>
Public Shared ReadOnly Property CAMPOS() As String
    Get
        Return "f.id_personal,f.id_feriado"
    End Get
End Property
#End Region


#Region "Constructores"
    ''' <summary>
    ''' Both ids start at 0, so reading Feriados or Personal before the ids are set returns blank
    ''' objects without touching the database.
    ''' </summary>
    Public Sub New()
		id_personal = 0
		id_feriado = 0
	End Sub
#End Region

#Region "Clone"
    ''' <summary>
    ''' Copies the two ids and EstadoFila but not the cached related objects, so the copy loads its
    ''' own Feriados and Personal on first access.
    ''' </summary>
    Public Function Clone() As feriados_personal
		Dim O As New feriados_personal
		With O
			.id_personal = id_personal
			.id_feriado = id_feriado
			.EstadoFila = EstadoFila
		End With
		Return O
	End Function
#End Region

#Region "FillList"
	''' <summary>
	''' Returns every row of the table with no filter; an empty table gives an empty list, not
	''' Nothing.
	''' </summary>
	Public Shared Function FillList(ByRef _Conexion As MySqlConnection) As List(Of feriados_personal)
        Using cmd As New MySqlCommand
            Dim Lista As New List(Of feriados_personal)
            With cmd
                .CommandText = "SELECT " & CAMPOS & " FROM feriados_personal f"
                .Connection = _Conexion
                Dim Da As New MySqlDataAdapter(cmd)
                Dim Dt As New DataTable
                Da.Fill(Dt)
                CargarLista(Dt, Lista)
            End With
            Return Lista
        End Using
	End Function
#End Region

#Region "FillListByFeriados"
    ''' <summary>
    ''' Same flow as FillList, filtered to the rows whose id_feriado matches the parameter.
    ''' </summary>
    Public Shared Function FillListByFeriados(ByVal id_feriado As Integer, ByRef _Conexion As MySqlConnection) As List(Of feriados_personal)
        Using cmd As New MySqlCommand
            Dim Lista As New List(Of feriados_personal)
            With cmd
                .CommandText = "SELECT " & CAMPOS & " FROM feriados_personal f" & vbCrLf
                .CommandText &= "WHERE id_feriado = ?id_feriado"
                .Parameters.AddWithValue("?id_feriado", id_feriado)
                .Connection = _Conexion
                Dim Da As New MySqlDataAdapter(cmd)
                Dim Dt As New DataTable
                Da.Fill(Dt)
                CargarLista(Dt, Lista)
            End With
            Return Lista
        End Using
    End Function
#End Region

#Region "FillListByPersonal"
    ''' <summary>
    ''' Same flow as FillList, filtered to the rows whose id_personal matches the parameter.
    ''' </summary>
    Public Shared Function FillListByPersonal(ByVal id_personal As Integer, ByRef _Conexion As MySqlConnection) As List(Of feriados_personal)
        Using cmd As New MySqlCommand
            Dim Lista As New List(Of feriados_personal)
            With cmd
                .CommandText = "SELECT " & CAMPOS & " FROM feriados_personal f" & vbCrLf
                .CommandText &= "WHERE id_personal = ?id_personal"
                .Parameters.AddWithValue("?id_personal", id_personal)
                .Connection = _Conexion
                Dim Da As New MySqlDataAdapter(cmd)
                Dim Dt As New DataTable
                Da.Fill(Dt)
                CargarLista(Dt, Lista)
            End With
            Return Lista
        End Using
    End Function
#End Region

    ''' <summary>
    ''' Returns only the pairs whose id_personal is in the first list and whose id_feriado is in the
    ''' second.
    ''' </summary>
    Public Shared Function FillListByPersonalIdsFeriadoIds(lstPersonalIds As List(Of Integer), lstFeriadoIds As List(Of Integer), ByRef _Conexion As MySqlConnection) As List(Of feriados_personal)
        Using cmd As New MySqlCommand
            Dim Lista As New List(Of feriados_personal)
            ' If either list is Nothing or empty, no query runs and the empty list is returned,
            ' since an empty IN () would not be valid SQL.
            If Not lstPersonalIds Is Nothing AndAlso lstPersonalIds.Count > 0 AndAlso Not lstFeriadoIds Is Nothing AndAlso lstFeriadoIds.Count > 0 Then
                ' The ids go straight into the SQL text as a comma list, so for example {3, 7}
                ' becomes "IN (3,7)".
                Dim strPersonalIds As String = String.Join(",", lstPersonalIds)
                Dim strFeriadoIds As String = String.Join(",", lstFeriadoIds)

                With cmd
                    .CommandText = "SELECT " & CAMPOS & " FROM feriados_personal f" & vbCrLf
                    .CommandText &= "WHERE id_personal IN (" & strPersonalIds & ")" & vbCrLf _
                                    & " AND id_feriado IN (" & strFeriadoIds & ")"
                    .Connection = _Conexion
                    Dim Da As New MySqlDataAdapter(cmd)
                    Dim Dt As New DataTable
                    Da.Fill(Dt)
                    CargarLista(Dt, Lista)
                End With
            End If
            Return Lista
        End Using
    End Function

#Region "CargarLista"
    ''' <summary>
    ''' Builds one new object per row in row order and appends it to the caller's list, so any items
    ''' already in Lista stay in place.
    ''' </summary>
    Private Shared Sub CargarLista(ByRef Dt As DataTable, ByRef Lista As List(Of feriados_personal))
        If Dt.Rows.Count > 0 Then
            For Each row As DataRow In Dt.Rows
                Dim O As New feriados_personal
                CargarFila(row, O)
                Lista.Add(O)
            Next
        End If
    End Sub
#End Region
#Region "CargarFila"
    ''' <summary>
    ''' Copies the two id columns into O; other fields of O, such as EstadoFila, are left as they
    ''' are.
    ''' </summary>
    Private Shared Sub CargarFila(ByRef Fila As DataRow, ByRef O As feriados_personal)
		If Fila.Item("id_personal") IsNot System.DBNull.Value Then
            O.id_personal = Fila.Item("id_personal")
        Else
			' Assigning Nothing to an Integer stores 0, so a NULL column reads back as id 0, the
			' same value the constructor sets.
			O.id_personal = Nothing
		End If
		If Fila.Item("id_feriado") IsNot System.DBNull.Value Then
            O.id_feriado = Fila.Item("id_feriado")
        Else
			O.id_feriado = Nothing
		End If
	End Sub
#End Region


#Region "Fill By Id"
    ''' <summary>
    ''' The Id argument is used as id_personal, while id_feriado comes from the current instance, so
    ''' id_feriado must be set before this is called.
    ''' </summary>
    Public Sub FillByferiados_personal(ByVal Id As Integer, ByRef _Conexion As MySqlConnection)
        Using cmd As New MySqlCommand
            With cmd
                .CommandText = "SELECT " & CAMPOS & " FROM feriados_personal f WHERE id_personal=?id_personal AND id_feriado=?id_feriado"
                .Connection = _Conexion
                .Parameters.AddWithValue("?id_personal", Id)
                .Parameters.AddWithValue("?id_feriado", id_feriado)
                Dim Da As New MySqlDataAdapter(cmd)
                Dim Dt As New DataTable
                Da.Fill(Dt)
                ' If no row matches, the object keeps its current values instead of being cleared.
                If Dt.Rows.Count > 0 Then
                    CargarFila(Dt.Rows(0), Me)
                End If
            End With
        End Using
    End Sub
#End Region

    ''' <summary>
    ''' Returns the id the driver reports for the last insert, converted to Integer.
    ''' </summary>
    Public Function Insert(ByRef _Conexion As MySqlConnection, Optional ByRef _tran As MySqlTransaction = Nothing) As Integer
        Dim NwParametro As New MySqlParameter
        Dim tran As MySqlTransaction
        Using cmd As New MySqlCommand
            ' An open connection is reused and is left open afterwards; this method never closes
            ' it.
            If _Conexion.State = ConnectionState.Closed Then
                _Conexion.Open()
            End If
            ' When the caller passes a transaction, it owns the commit and rollback, and this
            ' method only enlists the command in it.
            If _tran Is Nothing Then
                tran = _Conexion.BeginTransaction
            Else
                tran = _tran
            End If
            cmd.Transaction = tran
            cmd.Connection = _Conexion
            Try
				cmd.CommandText = "INSERT INTO feriados_personal (id_personal,id_feriado) VALUES (?id_personal,?id_feriado)"

				NwParametro = cmd.Parameters.Add("?id_personal", MySqlDbType.Int32, 11)
				NwParametro.Value = id_personal
				NwParametro = cmd.Parameters.Add("?id_feriado", MySqlDbType.UInt32, 10)
				NwParametro.Value = id_feriado
				cmd.ExecuteNonQuery()
				If _tran Is Nothing Then
                    tran.Commit()
                End If
            Catch ex As Exception
                If _tran Is Nothing Then
                    tran.Rollback()
                End If
                ' A new Exception that carries only the original message is thrown after any
                ' rollback.
                Throw New Exception(ex.Message)
            End Try
            Return cmd.LastInsertedId
        End Using
    End Function

    ''' <summary>
    ''' Returns True whenever no exception is raised, even if no row matched the WHERE clause.
    ''' </summary>
    Public Function Update(ByRef _Conexion As MySqlConnection, Optional ByRef _tran As MySqlTransaction = Nothing) As Boolean
        Dim NwParametro As New MySqlParameter
        Dim tran As MySqlTransaction
        Using cmd As New MySqlCommand
            If _Conexion.State = ConnectionState.Closed Then
                _Conexion.Open()
            End If
            If _tran Is Nothing Then
                tran = _Conexion.BeginTransaction
            Else
                tran = _tran
            End If
            cmd.Transaction = tran
            cmd.Connection = _Conexion
            Try
				cmd.CommandText = "UPDATE feriados_personal SET id_personal=?id_personal, id_feriado=?id_feriado WHERE id_personal=?id_personal AND id_feriado=?id_feriado"

				NwParametro = cmd.Parameters.Add("?id_personal", MySqlDbType.Int32, 11)
				NwParametro.Value = id_personal
				NwParametro = cmd.Parameters.Add("?id_feriado", MySqlDbType.UInt32, 10)
				NwParametro.Value = id_feriado
				cmd.ExecuteNonQuery()
				If _tran Is Nothing Then tran.Commit()
            Catch ex As Exception
                If _tran Is Nothing Then tran.Rollback()
                Throw New Exception(ex.Message)
            End Try
            Return True
        End Using
    End Function
    ''' <summary>
    ''' Inserta o actualiza
    ''' dejando en id_personal el id del registro generado
    ''' </summary>
    Public Function InsertUpdate(ByRef _Conexion As MySqlConnection, Optional ByRef _tran As MySqlTransaction = Nothing) As Integer
        Dim NwParametro As New MySqlParameter
        Dim tran As MySqlTransaction
        Using cmd As New MySqlCommand
            If _Conexion.State = ConnectionState.Closed Then
                _Conexion.Open()
            End If
            If _tran Is Nothing Then
                tran = _Conexion.BeginTransaction
            Else
                tran = _tran
            End If
            cmd.Transaction = tran
            cmd.Connection = _Conexion
            Try
				' If the pair already exists under a unique or primary key, MySQL updates
				' id_feriado to the value it already has, so the call does not fail on a
				' duplicate.
				cmd.CommandText = "INSERT INTO feriados_personal (id_personal,id_feriado) VALUES (?id_personal,?id_feriado)" & vbCrLf &
               " ON DUPLICATE KEY UPDATE id_feriado=VALUES(id_feriado)"

				NwParametro = cmd.Parameters.Add("?id_personal", MySqlDbType.Int32, 11)
				NwParametro.Value = id_personal
				NwParametro = cmd.Parameters.Add("?id_feriado", MySqlDbType.UInt32, 10)
				NwParametro.Value = id_feriado
				cmd.ExecuteNonQuery()
				If _tran Is Nothing Then tran.Commit()
            Catch ex As Exception
                If _tran Is Nothing Then tran.Rollback()
                Throw New Exception(ex.Message)
            End Try
            ' id_personal is replaced only when the driver reports a positive inserted id; with 0
            ' the current id_personal is kept.
            If cmd.LastInsertedId > 0 Then
                id_personal = cmd.LastInsertedId
            End If
            Return cmd.LastInsertedId
        End Using
    End Function
    ''' <summary>
    ''' Deletes the row that matches both current ids and returns True whenever no exception is
    ''' raised, even if no row was removed.
    ''' </summary>
    Public Function Delete(ByRef _Conexion As MySqlConnection, Optional ByRef _tran As MySqlTransaction = Nothing) As Boolean
        Dim NwParametro As New MySqlParameter
        Dim tran As MySqlTransaction
        Using cmd As New MySqlCommand
            If _Conexion.State = ConnectionState.Closed Then
                _Conexion.Open()
            End If
            If _tran Is Nothing Then
                tran = _Conexion.BeginTransaction
            Else
                tran = _tran
            End If
            cmd.Transaction = tran
            cmd.Connection = _Conexion
            Try
				cmd.CommandText = "DELETE FROM feriados_personal WHERE id_personal=?id_personal AND id_feriado=?id_feriado"

				NwParametro = cmd.Parameters.Add("?id_personal", MySqlDbType.Int32, 11)
				NwParametro.Value = id_personal
				NwParametro = cmd.Parameters.Add("?id_feriado", MySqlDbType.UInt32, 10)
				NwParametro.Value = id_feriado
				cmd.ExecuteNonQuery()
				If _tran Is Nothing Then tran.Commit()
            Catch ex As Exception
                If _tran Is Nothing Then tran.Rollback()
                Throw New Exception(ex.Message)
            End Try
            Return True
        End Using
    End Function
End Class
