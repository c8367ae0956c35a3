' Maps rows of the tipo_personal table to objects and writes them back through MySQL commands.
' Shared FillList reads every row into a DataTable and turns each row into a new object through
' CargarLista and CargarFila. FillBytipo_personal overwrites the current instance from the one row
' that matches an id. Insert, Update, InsertUpdate and Delete all work from the current instance's
' fields and open the connection if it is closed. Each either joins a transaction the caller
' passes in or runs inside its own, and it commits or rolls back only a transaction it began
' itself.
Imports MySql.Data.MySqlClient

Public Class tipo_personal
	Private _id_tipo_personal As Integer
	Public Property id_tipo_personal() As Integer
		Get
			Return _id_tipo_personal
		End Get
		Set(ByVal value As Integer)
			_id_tipo_personal = value
		End Set
	End Property
	Private _descripcion As String
	Public Property descripcion() As String
		Get
			Return _descripcion
		End Get
		Set(ByVal value As String)
			_descripcion = value
		End Set
	End Property

		Dim _EstadoFila As Char
		Public Property EstadoFila() As Char
			Get
				Return _EstadoFila
			End Get
			Set(ByVal value As Char)
				_EstadoFila = value
			End Set
		End Property
		''' <summary>
		''' Created empty on first read, so this property never returns Nothing unless Nothing is
		''' assigned; nothing in this class fills it, and Clone does not copy it.
		''' </summary>
		Dim _lstPersonal As List(Of personal)
		Public Property lstPersonal() As List(Of personal)
			Get
				If _lstPersonal Is Nothing Then
					_lstPersonal = New List(Of personal)()
				End If
				Return _lstPersonal
			End Get
			Set(ByVal value As List(Of personal))
				_lstPersonal = value
			End Set
		End Property

	''' <summary>
	''' Column list shared by every SELECT here; the t prefix must match the alias in each FROM
	''' clause, so the two change together.
	''' </summary>
	Public Shared ReadOnly Property CAMPOS() As String
		Get
			Return "t.id_tipo_personal,t.descripcion"
		End Get
	End Property
	''' <summary>
	''' Id 0 marks a row that is not yet stored; InsertUpdate turns it into NULL so that the
	''' database assigns a key.
	''' </summary>
	Public Sub New()

		id_tipo_personal = 0

		descripcion = ""

	End Sub
	''' <summary>
	''' Copies the two column fields and EstadoFila into a fresh instance; the clone's lstPersonal
	''' is created empty on first access instead of being shared.
	''' </summary>
	Public Function Clone() As tipo_personal

		Dim res As New tipo_personal()
		With res

			.id_tipo_personal = id_tipo_personal
			.descripcion = descripcion
			.EstadoFila = EstadoFila
		End With

		Return res
	End Function

	'STATIC
	Public Shared Function FillList(ByRef _Conexion As MySqlConnection) As List(Of tipo_personal)
		Using cmd As New MySqlCommand()
			Dim Lista As New List(Of tipo_personal)()
			With cmd
				.CommandText = "SELECT " & CAMPOS & " FROM tipo_personal t"
				.Connection = _Conexion
				Dim da As New MySqlDataAdapter(cmd)
				Dim Dt As New DataTable()
				da.Fill(Dt)
				CargarLista(Dt, Lista)
			End With
			Return Lista
		End Using
	End Function

	''' <summary>
	''' Appends one new object per row to the caller's list, in table order; an empty table leaves
	''' the list as it was.
	''' </summary>
	Private Shared Sub CargarLista(ByRef Dt As DataTable, ByRef Lista As List(Of tipo_personal))
		If Dt.Rows.Count > 0 Then
			For Each Fila As DataRow In Dt.Rows
				Dim O As New tipo_personal()
				CargarFila(Fila, O)
				Lista.Add(O)
			Next
		End If
	End Sub
	''' <summary>
	''' NULL columns fall back to the constructor defaults, 0 and an empty string, so a loaded
	''' object never holds DBNull; the DataTable columns carry the names from CAMPOS without the
	''' alias.
	''' </summary>
	Private Shared Sub CargarFila(ByRef Fila As DataRow, ByRef O As tipo_personal)
		If Fila("id_tipo_personal") IsNot DBNull.Value Then
			O.id_tipo_personal = CInt(Fila("id_tipo_personal"))
		Else
			O.id_tipo_personal = 0
		End If
		If Fila("descripcion") IsNot DBNull.Value Then
			O.descripcion = CStr(Fila("descripcion"))
		Else
			O.descripcion = ""
		End If
	End Sub

''' <summary>
''' Fills this instance from the matching row; when no row matches, the fields keep their current
''' values rather than being reset.
''' </summary>
Public Sub FillBytipo_personal(ByVal Id As Integer, ByRef _Conexion As MySqlConnection)
		Using cmd As New MySqlCommand()
			With cmd
				.CommandText = "SELECT " & CAMPOS & " FROM tipo_personal t WHERE id_tipo_personal=?id_tipo_personal"
				.Connection = _Conexion
				.Parameters.AddWithValue("?id_tipo_personal", Id)
				Dim da As New MySqlDataAdapter(cmd)
				Dim Dt As New DataTable()
				da.Fill(Dt)
				If Dt.Rows.Count > 0 Then
					CargarFila(Dt.Rows(0), Me)
				End If
			End With
		End Using
End Sub

	Public Function Insert(ByRef _Conexion As MySqlConnection, Optional ByRef _tran As MySqlTransaction = Nothing) As Integer
			Dim mParam As New MySqlParameter()
			Dim localTrans As MySqlTransaction
			Using command As New MySqlCommand()
				' Opened here because BeginTransaction needs an open connection; the method leaves
				' it open afterwards.
				If _Conexion.State = ConnectionState.Closed Then _Conexion.Open()
				' Only a transaction begun here is committed or rolled back by this method; a
				' transaction passed in stays with the caller to finish.
				If _tran Is Nothing Then
					localTrans = _Conexion.BeginTransaction()
				Else
					localTrans = _tran
				End If

				command.Transaction = localTrans
				command.Connection = _Conexion

				Try
					' The id column is left out and read back from LastInsertedId below, so the
					' database supplies it.
					command.CommandText = "INSERT INTO tipo_personal (descripcion) VALUES (?descripcion)"
					mParam = command.Parameters.Add("?descripcion", MySqlDbType.VarChar, 60)
					mParam.Value = descripcion
					command.ExecuteNonQuery()
					If _tran Is Nothing Then localTrans.Commit()
				Catch ex As Exception
					If _tran Is Nothing Then localTrans.Rollback()
					' Rethrows with only the original message, so callers receive a plain
					' Exception whatever the MySQL error type was.
					Throw New Exception(ex.Message)
				End Try
				' Writes the generated key back so that later Update or Delete calls on this
				' instance target the new row.
				id_tipo_personal = CInt(command.LastInsertedId)
				Return CInt(command.LastInsertedId)
			End Using
	End Function
	Public Function Update(ByRef _Conexion As MySqlConnection, Optional ByRef _tran As MySqlTransaction = Nothing) As Boolean
			Dim mParam As New MySqlParameter()
			Dim localTrans As MySqlTransaction
			Using command As New MySqlCommand()
				If _Conexion.State = ConnectionState.Closed Then _Conexion.Open()
				If _tran Is Nothing Then
					localTrans = _Conexion.BeginTransaction()
				Else
					localTrans = _tran
				End If

				command.Transaction = localTrans
				command.Connection = _Conexion

				Try
					command.CommandText = "UPDATE tipo_personal SET descripcion=?descripcion WHERE id_tipo_personal=?id_tipo_personal"
					mParam = command.Parameters.Add("?id_tipo_personal", MySqlDbType.Int32, 11)
					mParam.Value = id_tipo_personal
					mParam = command.Parameters.Add("?descripcion", MySqlDbType.VarChar, 60)
					mParam.Value = descripcion
					command.ExecuteNonQuery()
					If _tran Is Nothing Then localTrans.Commit()
				Catch ex As Exception
					If _tran Is Nothing Then localTrans.Rollback()
					Throw New Exception(ex.Message)
				End Try
				' Returns True whenever no exception occurred, including when no row has this id;
				' failures reach the caller only as exceptions.
				Return True
			End Using
	End Function

	Public Function InsertUpdate(ByRef _Conexion As MySqlConnection, Optional ByRef _tran As MySqlTransaction = Nothing) As Integer
			Dim mParam As New MySqlParameter()
			Dim localTrans As MySqlTransaction
			Using command As New MySqlCommand()
				If _Conexion.State = ConnectionState.Closed Then _Conexion.Open()
				If _tran Is Nothing Then
					localTrans = _Conexion.BeginTransaction()
				Else
					localTrans = _tran
				End If

				command.Transaction = localTrans
				command.Connection = _Conexion

				Try
					' Upsert: with id 0 the key is NULL and the database generates one for a new
					' row; with an existing id the ON DUPLICATE KEY clause rewrites descripcion
					' instead. ?descripcion appears twice but is bound once.
					command.CommandText = "INSERT INTO tipo_personal (id_tipo_personal,descripcion) VALUES (?id_tipo_personal,?descripcion)" + vbCrLf
					command.CommandText += " ON DUPLICATE KEY UPDATE descripcion=?descripcion"
					mParam = command.Parameters.Add("?id_tipo_personal", MySqlDbType.Int32, 11)
					If id_tipo_personal = 0 Then
						mParam.Value = DBNull.Value
					Else
						mParam.Value = id_tipo_personal
					End If
					mParam = command.Parameters.Add("?descripcion", MySqlDbType.VarChar, 60)
					mParam.Value = descripcion
					command.ExecuteNonQuery()
					If _tran Is Nothing Then localTrans.Commit()
				Catch ex As Exception
					If _tran Is Nothing Then localTrans.Rollback()
					Throw New Exception(ex.Message)
				End Try
				' The id is overwritten only when LastInsertedId is positive, so a zero leaves the
				' current id in place; the raw value is returned either way.
				If command.LastInsertedId > 0 Then
					id_tipo_personal = CInt(command.LastInsertedId)
				End If
				Return CInt(command.LastInsertedId)
			End Using
	End Function

	Public Function Delete(ByRef _Conexion As MySqlConnection, Optional ByRef _tran As MySqlTransaction = Nothing) As Boolean
			Dim mParam As New MySqlParameter()
			Dim localTrans As MySqlTransaction
			Using command As New MySqlCommand()
				If _Conexion.State = ConnectionState.Closed Then _Conexion.Open()
				If _tran Is Nothing Then
					localTrans = _Conexion.BeginTransaction()
				Else
					localTrans = _tran
				End If

				command.Transaction = localTrans
				command.Connection = _Conexion

				Try
					command.CommandText = "DELETE FROM tipo_personal WHERE id_tipo_personal=?id_tipo_personal"
					mParam = command.Parameters.Add("?id_tipo_personal", MySqlDbType.Int32, 11)
					mParam.Value = id_tipo_personal
					command.ExecuteNonQuery()
					If _tran Is Nothing Then localTrans.Commit()
				Catch ex As Exception
					If _tran Is Nothing Then localTrans.Rollback()
					Throw New Exception(ex.Message)
				End Try
				' As in Update, True only means that no exception was raised.
				Return True
			End Using
	End Function

End Class
