' Maps a row of the categoria table, with reads that return DataTables and with insert and update
' of the current object. Insert and Update share one transaction pattern. They open the connection
' if it is closed, use the caller's transaction when one is given and leave finishing it to the
' caller, and otherwise begin, commit or roll back their own. Database errors are rethrown as a
' plain Exception carrying only the message.
Imports MySql.Data.MySqlClient

Public Class Clscategoria


	Private _id_categoria As Integer
	Private _descripcion As String
	Private m_EstadoFila As Char

	Public Property id_categoria As Integer
		Get
			Return _id_categoria
		End Get
		Set(ByVal Value As Integer)
			_id_categoria = Value
		End Set
	End Property
	''' <summary>
	''' The getter trims, so it throws if Nothing was assigned; the constructor sets an empty string
	''' so a new object reads without error.
	''' </summary>
	Public Property descripcion As String
		Get
			Return _descripcion.Trim
		End Get
		Set(ByVal Value As String)
			_descripcion = Value
		End Set
	End Property
	Public Property EstadoFila() As Char
		Get
			Return m_EstadoFila
		End Get
		Set(ByVal Value As Char)
			m_EstadoFila = Value
		End Set
	End Property

	Public Sub New()
		id_categoria = 0
		descripcion = ""
	End Sub

	''' <summary>
	''' Fills a DataTable with id_categoria and descripcion from the categoria table.
	''' </summary>
	Public Shared Function Leer(ByVal _id_categoria As Integer, ByRef _Conexion As MySqlConnection) As DataTable

		Using Cmd As New MySqlCommand()
			With Cmd
				.CommandText = "SELECT id_categoria,descripcion FROM categoria"
				.Connection = _Conexion
			End With

			Dim _Adaptador As New MySqlDataAdapter(Cmd)
			Dim _Tabla As New DataTable()
			_Adaptador.Fill(_Tabla)
			Return _Tabla
		End Using
	End Function


	Public Function Insert(ByRef _Conexion As MySqlConnection, Optional ByRef _tran As MySqlTransaction = Nothing) As Integer
		Dim Cmd As New MySqlCommand()
		Dim _Parametro As New MySqlParameter()
		If _Conexion.State = ConnectionState.Closed Then _Conexion.Open()
		Dim _Transaccion As MySqlTransaction
		If _tran Is Nothing Then
			_Transaccion = _Conexion.BeginTransaction()
		Else
			_Transaccion = _tran
		End If
		Cmd.Transaction = _Transaccion
		Cmd.Connection = _Conexion
		Try

			Cmd.CommandText = "INSERT INTO categoria (descripcion) VALUES (?descripcion)"
			_Parametro = Cmd.Parameters.Add("?descripcion", MySqlDbType.VarChar, 60)
			_Parametro.Value = Me.descripcion

			Cmd.ExecuteNonQuery()
			' Only a transaction this method began is committed here, so a caller can pass one to
			' group several writes and commit them together.
			If _tran Is Nothing Then _Transaccion.Commit()

		Catch ex As Exception
			If _tran Is Nothing Then _Transaccion.Rollback()
			Throw New Exception(ex.Message)

		End Try
		Return CInt(Cmd.LastInsertedId)
	End Function

	Public Function Update(ByRef _Conexion As MySqlConnection, Optional ByRef _tran As MySqlTransaction = Nothing) As Boolean
		Dim Cmd As New MySqlCommand()
		Dim _Parametro As New MySqlParameter()
		If _Conexion.State = ConnectionState.Closed Then _Conexion.Open()
		Dim _Transaccion As MySqlTransaction
		If _tran Is Nothing Then
			_Transaccion = _Conexion.BeginTransaction()
		Else
			_Transaccion = _tran
		End If
		Cmd.Transaction = _Transaccion
		Cmd.Connection = _Conexion
		Try

			' Parameters are bound by name, so adding ?id_categoria before ?descripcion has no
			' effect on the result. True is returned whenever no exception occurred, even if no
			' row had that id.
			Cmd.CommandText = "UPDATE categoria SET  descripcion = ?descripcion  WHERE  id_categoria = ?id_categoria "
			_Parametro = Cmd.Parameters.Add("?id_categoria", MySqlDbType.Int32, 11)
			_Parametro.Value = Me.id_categoria
			_Parametro = Cmd.Parameters.Add("?descripcion", MySqlDbType.VarChar, 60)
			_Parametro.Value = Me.descripcion

			Cmd.ExecuteNonQuery()
			If _tran Is Nothing Then _Transaccion.Commit()

		Catch ex As Exception
			If _tran Is Nothing Then _Transaccion.Rollback()
			Throw New Exception(ex.Message)

		End Try
		Return True
	End Function

	Public Shared Function getCategoria(conn As MySqlConnection) As DataTable
		Using mycomm As New MySqlCommand
			With mycomm
				Try
					.Connection = conn
					.CommandText = "select id_categoria, descripcion from categoria"
					Dim da As New MySqlDataAdapter(mycomm)
					Dim dt As New DataTable
					da.Fill(dt)
					Return dt
				Catch ex As Exception
					Throw New Exception(ex.Message)
				End Try
			End With
		End Using
	End Function

	''' <summary>
	''' Wraps desc in % wildcards for a substring match, so "abc" becomes '%abc%' and an empty desc
	''' returns every row with a non-null descripcion.
	''' </summary>
	Public Shared Function getCategoriaByDesc(desc As String, conn As MySqlConnection) As DataTable
		Using mycomm As New MySqlCommand
			With mycomm
				Try
					.Connection = conn
					.CommandText = "select id_categoria, descripcion from categoria where descripcion like ?desc"
					.Parameters.AddWithValue("?desc", "%" & desc & "%")
					Dim da As New MySqlDataAdapter(mycomm)
					Dim dt As New DataTable
					da.Fill(dt)
					Return dt
				Catch ex As Exception
					Throw New Exception(ex.Message)
				End Try
			End With
		End Using
	End Function

End Class
