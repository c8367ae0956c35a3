' Maps rows of the vacaciones table to objects and writes them back through MySQL commands; each
' row is a start and end date tied to one id_personal. FillList and FillListByPersonal read rows
' into a DataTable and build one object per row through CargarLista and CargarFila.
' FillByvacaciones loads a single row into the current instance. The constructor's default date
' stands for an unset date: CargarFila uses it for NULL columns, and every write sends fecha_fin
' as NULL when it holds that value. The write methods join a caller's transaction or manage their
' own, and Personal loads the linked record lazily on first read.
Imports MySql.Data.MySqlClient

Public Class vacaciones
	Private _id_vacacion As Integer
	Public Property id_vacacion() As Integer
		Get
			Return _id_vacacion
		End Get
		Set(ByVal value As Integer)
			_id_vacacion = value
		End Set
	End Property
	Private _fecha_inicio As Date
	Public Property fecha_inicio() As Date
		Get
			Return _fecha_inicio
		End Get
		Set(ByVal value As Date)
			_fecha_inicio = value
		End Set
	End Property
	Private _fecha_fin As Date
	Public Property fecha_fin() As Date
		Get
			Return _fecha_fin
		End Get
		Set(ByVal value As Date)
			_fecha_fin = value
		End Set
	End Property
	Private _id_personal As Integer
	Public Property id_personal() As Integer
		Get
			Return _id_personal
		End Get
		Set(ByVal value As Integer)
			_id_personal = value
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
		''' Built on first read and then cached; when id_personal is positive it is filled through
		''' FillBypersonal with the connection from ClsVariablesSesion.Instancia.getConn, otherwise
		''' an empty personal is returned. Changing id_personal later does not reload the cached
		''' object.
		''' </summary>
		Dim _Personal As personal
		Public Property Personal() As personal
			Get
				If _Personal Is Nothing Then
					_Personal = New personal()
					If _id_personal > 0 Then
						_Personal.FillBypersonal(_id_personal, ClsVariablesSesion.Instancia.getConn)
					End If
				End If
				Return _Personal
			End Get
			Set(ByVal value As personal)
				_Personal = value
			End Set
		End Property
	''' <summary>
	''' Column list with the v alias that every SELECT in this class uses in its FROM clause.
	''' </summary>
	Public Shared ReadOnly Property CAMPOS() As String
		Get
			Return "v.id_vacacion,v.fecha_inicio,v.fecha_fin,v.id_personal"
		End Get
	End Property
	''' <summary>
	''' The string literals are converted to Date implicitly; CargarFila stores this same value for
	''' NULL dates, and the write methods compare fecha_fin against it.
	''' </summary>
	Public Sub New()

		id_vacacion = 0

		fecha_inicio = "1900-01-01 00:00:00"

		fecha_fin = "1900-01-01 00:00:00"

		id_personal = 0

	End Sub
	''' <summary>
	''' Copies the column fields and EstadoFila; the cached Personal is not copied, so the clone
	''' loads its own on first access.
	''' </summary>
	Public Function Clone() As vacaciones

		Dim res As New vacaciones()
		With res

			.id_vacacion = id_vacacion
			.fecha_inicio = fecha_inicio
			.fecha_fin = fecha_fin
			.id_personal = id_personal
			.EstadoFila = EstadoFila
		End With

		Return res
	End Function

	'STATIC
	Public Shared Function FillList(ByRef _Conexion As MySqlConnection) As List(Of vacaciones)
		Using cmd As New MySqlCommand()
			Dim Lista As New List(Of vacaciones)()
			With cmd
				.CommandText = "SELECT " & CAMPOS & " FROM vacaciones v"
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
	''' Works like FillList but keeps only the rows for one id_personal; the vbCrLf keeps the alias
	''' and WHERE apart, and an id with no rows yields an empty list.
	''' </summary>
	Public Shared Function FillListByPersonal(id_personal As Integer, ByRef _Conexion As MySqlConnection) As List(Of vacaciones)
		Using cmd As New MySqlCommand()
			Dim Lista As New List(Of vacaciones)()
			With cmd
				.CommandText = "SELECT " & CAMPOS & " FROM vacaciones v" & vbCrLf
				.CommandText &= "WHERE id_personal = ?id_personal"
				.Parameters.AddWithValue("?id_personal", id_personal)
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
	''' Adds one new object per row, in table order; an empty table leaves the list unchanged.
	''' </summary>
	Private Shared Sub CargarLista(ByRef Dt As DataTable, ByRef Lista As List(Of vacaciones))
		If Dt.Rows.Count > 0 Then
			For Each Fila As DataRow In Dt.Rows
				Dim O As New vacaciones()
				CargarFila(Fila, O)
				Lista.Add(O)
			Next
		End If
	End Sub
	''' <summary>
	''' Each non-NULL date is turned into text and parsed back with DateTime.Parse, so both steps
	''' use the current culture's format. NULL dates become the constructor's default date, and NULL
	''' ids become 0.
	''' </summary>
	Private Shared Sub CargarFila(ByRef Fila As DataRow, ByRef O As vacaciones)
		If Fila("id_vacacion") IsNot DBNull.Value Then
			O.id_vacacion = CInt(Fila("id_vacacion"))
		Else
			O.id_vacacion = 0
		End If
		If Fila("fecha_inicio") IsNot DBNull.Value Then
			O.fecha_inicio = DateTime.Parse(Fila("fecha_inicio").ToString())
		Else
			O.fecha_inicio = "1900-01-01 00:00:00"
		End If
		If Fila("fecha_fin") IsNot DBNull.Value Then
			O.fecha_fin = DateTime.Parse(Fila("fecha_fin").ToString())
		Else
			O.fecha_fin = "1900-01-01 00:00:00"
		End If
		If Fila("id_personal") IsNot DBNull.Value Then
			O.id_personal = CInt(Fila("id_personal"))
		Else
			O.id_personal = 0
		End If
	End Sub

''' <summary>
''' Loads the row with this id into the instance; with no match the fields stay as they were, and
''' any cached Personal is kept.
''' </summary>
Public Sub FillByvacaciones(ByVal Id As Integer, ByRef _Conexion As MySqlConnection)
		Using cmd As New MySqlCommand()
			With cmd
				.CommandText = "SELECT " & CAMPOS & " FROM vacaciones v WHERE id_vacacion=?id_vacacion"
				.Connection = _Conexion
				.Parameters.AddWithValue("?id_vacacion", Id)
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
				' The connection is opened before BeginTransaction needs it, and it stays open
				' after the method returns.
				If _Conexion.State = ConnectionState.Closed Then _Conexion.Open()
				' A transaction begun here is also committed or rolled back here; a transaction
				' passed in is left for the caller.
				If _tran Is Nothing Then
					localTrans = _Conexion.BeginTransaction()
				Else
					localTrans = _tran
				End If

				command.Transaction = localTrans
				command.Connection = _Conexion

				Try
					command.CommandText = "INSERT INTO vacaciones (fecha_inicio,fecha_fin,id_personal) VALUES (?fecha_inicio,?fecha_fin,?id_personal)"
					' fecha_inicio is sent as it is, even when it holds the default date; only
					' fecha_fin gets the NULL treatment below.
					mParam = command.Parameters.Add("?fecha_inicio", MySqlDbType.Date, 0)
					mParam.Value = fecha_inicio
					mParam = command.Parameters.Add("?fecha_fin", MySqlDbType.Date, 0)
					' Example: a new object whose end date was never set sends NULL here instead
					' of the default date; any other end date is sent as a DATE value.
					If fecha_fin = "1900-01-01 00:00:00" Then
						mParam.Value = DBNull.Value
					Else
						mParam.Value = fecha_fin
					End If
					mParam = command.Parameters.Add("?id_personal", MySqlDbType.Int32, 11)
					mParam.Value = id_personal
					command.ExecuteNonQuery()
					If _tran Is Nothing Then localTrans.Commit()
				Catch ex As Exception
					If _tran Is Nothing Then localTrans.Rollback()
					Throw New Exception(ex.Message)
				End Try
				' Stores the generated key so that later Update or Delete calls on this instance
				' address the new row.
				id_vacacion = CInt(command.LastInsertedId)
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
					command.CommandText = "UPDATE vacaciones SET fecha_inicio=?fecha_inicio,fecha_fin=?fecha_fin,id_personal=?id_personal WHERE id_vacacion=?id_vacacion"
					' Parameters are bound by name, so adding ?id_vacacion first does not have to
					' match its place at the end of the SQL.
					mParam = command.Parameters.Add("?id_vacacion", MySqlDbType.UInt32, 10)
					mParam.Value = id_vacacion
					mParam = command.Parameters.Add("?fecha_inicio", MySqlDbType.Date, 0)
					mParam.Value = fecha_inicio
					mParam = command.Parameters.Add("?fecha_fin", MySqlDbType.Date, 0)
					If fecha_fin = "1900-01-01 00:00:00" Then
						mParam.Value = DBNull.Value
					Else
						mParam.Value = fecha_fin
					End If
					mParam = command.Parameters.Add("?id_personal", MySqlDbType.Int32, 11)
					mParam.Value = id_personal
					command.ExecuteNonQuery()
					If _tran Is Nothing Then localTrans.Commit()
				Catch ex As Exception
					If _tran Is Nothing Then localTrans.Rollback()
					Throw New Exception(ex.Message)
				End Try
				' True means only that no exception occurred; an id that matches no row still
				' returns True.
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
					' With id 0 the key is sent as NULL and a new row gets a generated id. With a
					' nonzero id, an existing row with that key has its dates and id_personal
					' replaced, and if no such row exists one is inserted with that id.
					command.CommandText = "INSERT INTO vacaciones (id_vacacion,fecha_inicio,fecha_fin,id_personal) VALUES (?id_vacacion,?fecha_inicio,?fecha_fin,?id_personal)" + vbCrLf
					command.CommandText += " ON DUPLICATE KEY UPDATE fecha_inicio=?fecha_inicio,fecha_fin=?fecha_fin,id_personal=?id_personal"
					mParam = command.Parameters.Add("?id_vacacion", MySqlDbType.UInt32, 10)
					If id_vacacion = 0 Then
						mParam.Value = DBNull.Value
					Else
						mParam.Value = id_vacacion
					End If
					mParam = command.Parameters.Add("?fecha_inicio", MySqlDbType.Date, 0)
					mParam.Value = fecha_inicio
					mParam = command.Parameters.Add("?fecha_fin", MySqlDbType.Date, 0)
					If fecha_fin = "1900-01-01 00:00:00" Then
						mParam.Value = DBNull.Value
					Else
						mParam.Value = fecha_fin
					End If
					mParam = command.Parameters.Add("?id_personal", MySqlDbType.Int32, 11)
					mParam.Value = id_personal
					command.ExecuteNonQuery()
					If _tran Is Nothing Then localTrans.Commit()
				Catch ex As Exception
					If _tran Is Nothing Then localTrans.Rollback()
					Throw New Exception(ex.Message)
				End Try
				' The id is replaced only when LastInsertedId is positive, so a zero keeps the
				' current id; the raw value is still returned.
				If command.LastInsertedId > 0 Then
					id_vacacion = CInt(command.LastInsertedId)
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
					' Removes only the table row; the instance keeps its fields, so calling Insert
					' afterwards would create a new row under a new id.
					command.CommandText = "DELETE FROM vacaciones WHERE id_vacacion=?id_vacacion"
					mParam = command.Parameters.Add("?id_vacacion", MySqlDbType.UInt32, 10)
					mParam.Value = id_vacacion
					command.ExecuteNonQuery()
					If _tran Is Nothing Then localTrans.Commit()
				Catch ex As Exception
					If _tran Is Nothing Then localTrans.Rollback()
					Throw New Exception(ex.Message)
				End Try
				Return True
			End Using
	End Function

End Class
