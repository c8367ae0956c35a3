' Maps a row of the feriados table, offering insert, update and delete of the current object and
' shared queries that return DataTables. It also manages the feriados_personal link rows that
' assign holidays to a person. The object's write methods open the connection if closed, join a
' caller's transaction or run their own, and rethrow errors as a plain Exception. The shared read
' queries instead return Nothing on any error. Listings sort by month and then day only, so
' holidays come out in calendar order whatever their stored year.
Imports MySql.Data.MySqlClient

Public Class Clsferiados


	Private _id_feriado As Integer
	Private _fecha As Date
	Private _descripcion As String
	Private m_EstadoFila As Char

	Public Property id_feriado As Integer
		Get
			Return _id_feriado
		End Get
		Set(ByVal Value As Integer)
			_id_feriado = Value
		End Set
	End Property
	Public Property fecha As Date
		Get
			Return _fecha
		End Get
		Set(ByVal Value As Date)
			_fecha = Value
		End Set
	End Property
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
		id_feriado = 0
		' Until a real date is assigned, fecha defaults to 1900-01-01. descripcion starts empty
		' because its getter trims and would throw on Nothing.
		fecha = CDate("1900-01-01 00:00:00")
		descripcion = ""
	End Sub

	''' <summary>
	''' Unlike the shared readers, this is an instance method; it fills a DataTable with every row
	''' of feriados.
	''' </summary>
	Public Function Leer(ByVal _id_feriado As Integer, ByRef _Conexion As MySqlConnection) As DataTable

		Using Cmd As New MySqlCommand()
			With Cmd
				.CommandText = "SELECT id_feriado,fecha,descripcion FROM feriados"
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

			Cmd.CommandText = "INSERT INTO feriados (fecha,descripcion) VALUES (?fecha,?descripcion)"
			_Parametro = Cmd.Parameters.Add("?fecha", MySqlDbType.Date)
			_Parametro.Value = Me.fecha
			_Parametro = Cmd.Parameters.Add("?descripcion", MySqlDbType.VarChar, 50)
			_Parametro.Value = Me.descripcion

			Cmd.ExecuteNonQuery()
			' Commit and rollback apply only to a transaction this method began; a supplied one is
			' left for the caller to finish.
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

			' Rewrites both fecha and descripcion for the row with this id_feriado. True is
			' returned whenever no exception occurred, even when no row matched.
			Cmd.CommandText = "UPDATE feriados SET  fecha = ?fecha, descripcion = ?descripcion  WHERE  id_feriado = ?id_feriado "
			_Parametro = Cmd.Parameters.Add("?id_feriado", MySqlDbType.Int32, 10)
			_Parametro.Value = Me.id_feriado
			_Parametro = Cmd.Parameters.Add("?fecha", MySqlDbType.Date)
			_Parametro.Value = Me.fecha
			_Parametro = Cmd.Parameters.Add("?descripcion", MySqlDbType.VarChar, 50)
			_Parametro.Value = Me.descripcion

			Cmd.ExecuteNonQuery()
			If _tran Is Nothing Then _Transaccion.Commit()

		Catch ex As Exception
			If _tran Is Nothing Then _Transaccion.Rollback()
			Throw New Exception(ex.Message)

		End Try
		Return True
	End Function

	Public Function Delete(ByRef _Conexion As MySqlConnection, Optional ByRef _tran As MySqlTransaction = Nothing) As Boolean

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

			Cmd.CommandText = "DELETE FROM feriados WHERE id_feriado = ?id_feriado"
			' Deletes by id_feriado only; this statement does not touch feriados_personal rows
			' that refer to the holiday.
			_Parametro = Cmd.Parameters.Add("?id_feriado", MySqlDbType.UInt32, 10)
			_Parametro.Value = id_feriado

			Cmd.ExecuteNonQuery()
			If _tran Is Nothing Then _Transaccion.Commit()

		Catch ex As Exception
			If _tran Is Nothing Then _Transaccion.Rollback()
			Throw New Exception(ex.Message)

		End Try
		Return True
	End Function

	''' <summary>
	''' Performs a substring search, so desc "nav" becomes '%nav%'. Errors yield Nothing rather than
	''' an exception, so callers must check the result before reading rows.
	''' </summary>
	Public Shared Function getFeriadosByDesc(desc As String, conn As MySqlConnection) As DataTable
		Using mycomm As New MySqlCommand
			With mycomm
				Try
					.Connection = conn
                    .CommandText = "select id_feriado, fecha, descripcion from feriados where descripcion like ?desc order by MONTH(fecha),DAY(fecha)"
					.Parameters.AddWithValue("?desc", "%" & desc & "%")
					Dim da As New MySqlDataAdapter(mycomm)
					Dim dt As New DataTable
					da.Fill(dt)
					Return dt
				Catch ex As Exception
					Return Nothing
				End Try
			End With
		End Using
	End Function

	Public Shared Function getFeriadosByFecha(fecha As Date, conn As MySqlConnection) As DataTable
		Using mycomm As New MySqlCommand
			With mycomm
				Try
					.Connection = conn
					' Compares only month and day, so a stored row matches whatever its year.
					' Passing a date from one year therefore finds a holiday stored under another
					' year, and each stored date acts as a yearly holiday.
					.CommandText = "select id_feriado, fecha, descripcion from feriados where MONTH(fecha)=MONTH(?fecha) and DAY(fecha)=DAY(?fecha) order by MONTH(fecha),DAY(fecha)"
					.Parameters.AddWithValue("?fecha", fecha)
					Dim da As New MySqlDataAdapter(mycomm)
					Dim dt As New DataTable
					da.Fill(dt)
					Return dt
				Catch ex As Exception
					Return Nothing
				End Try
			End With
		End Using
	End Function

	''' <summary>
	''' Returns the same rows as Leer, but ordered by month then day, and it returns Nothing on
	''' error instead of throwing.
	''' </summary>
	Public Shared Function getFeriados(conn As MySqlConnection) As DataTable
		Using mycomm As New MySqlCommand
			With mycomm
				Try
					.Connection = conn
                    .CommandText = "select id_feriado, fecha, descripcion from feriados order by MONTH(fecha),DAY(fecha)"
                    Dim da As New MySqlDataAdapter(mycomm)
					Dim dt As New DataTable
					da.Fill(dt)
					Return dt
				Catch ex As Exception
					Return Nothing
				End Try
			End With
		End Using
	End Function
    ''' <summary>
    ''' Returns only the id_feriado column of one person's link rows, one row per assigned holiday.
    ''' An empty table means none are assigned; Nothing means the query failed.
    ''' </summary>
    Public Shared Function getFeriadosAsignados(idpersonal As Integer, conn As MySqlConnection) As DataTable
        Using mycomm As New MySqlCommand
            With mycomm
                Try
                    .Connection = conn
                    .CommandText = "select id_feriado from feriados_personal where id_personal=?idpersonal"
                    .Parameters.AddWithValue("?idpersonal", idpersonal)
                    Dim da As New MySqlDataAdapter(mycomm)
                    Dim dt As New DataTable
                    da.Fill(dt)
                    Return dt
                Catch ex As Exception
                    Return Nothing
                End Try
            End With
        End Using
    End Function
    ''' <summary>
    ''' Lists the id and date of every holiday in calendar order, without the description.
    ''' </summary>
    Public Shared Function getFeriadosForPersonal(conn As MySqlConnection) As DataTable
        Using mycomm As New MySqlCommand
            With mycomm
                Try
                    .Connection = conn
                    .CommandText = "SELECT id_feriado, fecha FROM feriados order by MONTH(fecha),DAY(fecha)"
                    Dim da As New MySqlDataAdapter(mycomm)
                    Dim dt As New DataTable
                    da.Fill(dt)
                    Return dt
                Catch ex As Exception
                    Return Nothing
                End Try
            End With
        End Using
    End Function
    ''' <summary>
    ''' Removes every holiday assignment of the person. Neither this method nor
    ''' insertFeriadosToPersonal opens the connection or commits; both run inside the caller's
    ''' transaction. Calling this and then insertFeriadosToPersonal for each chosen id under one
    ''' transaction therefore replaces a person's set as a unit.
    ''' </summary>
    Public Shared Sub deleteFeriadosAsignados(idpersonal As Integer, conn As MySqlConnection, trn As MySqlTransaction)
        Using mycomm As New MySqlCommand
            With mycomm
                Try
                    .Connection = conn
                    .Transaction = trn
                    .CommandText = "delete from feriados_personal where id_personal=?idpersonal"
                    .Parameters.AddWithValue("?idpersonal", idpersonal)
                    .ExecuteNonQuery()
                Catch ex As Exception
                    Throw New Exception(ex.Message)
                End Try
            End With
        End Using
    End Sub
    ''' <summary>
    ''' Adds one link row; errors are rethrown so the caller can roll back the surrounding
    ''' transaction.
    ''' </summary>
    Public Shared Sub insertFeriadosToPersonal(idpersonal As Integer, idferiado As Integer, conn As MySqlConnection, trn As MySqlTransaction)
        Using mycomm As New MySqlCommand
            With mycomm
                Try
                    .Connection = conn
                    .Transaction = trn
                    ' Values are bound by name, so the order of the AddWithValue calls need not
                    ' follow the column list.
                    .CommandText = "insert into feriados_personal (id_feriado, id_personal) values (?idferiado, ?idpersonal)"
                    .Parameters.AddWithValue("?idpersonal", idpersonal)
                    .Parameters.AddWithValue("?idferiado", idferiado)
                    .ExecuteNonQuery()
                Catch ex As Exception
                    Throw New Exception(ex.Message)
                End Try
            End With
        End Using
    End Sub


End Class
