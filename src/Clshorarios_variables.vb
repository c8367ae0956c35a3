' Holds one variable shift, an entry and exit time for a person, and writes it to
' horarios_variables through parameterised Insert, Update, Delete or UpdateOrInsert. Each write
' opens the connection when it is not Open, then joins the caller's transaction or runs its own.
' Rows are keyed by id_horario_variable, which Insert does not send and instead reports back
' through LastInsertedId. getPersonalCargado reads one month's shifts for a sector and category,
' joined with each person's nya. The comparer class orders these objects by entrada, latest first.
Imports MySql.Data
Imports MySql.Data.MySqlClient

Public Class Clshorarios_variables

#Region "Campos"
	Private _id_horario_variable As Int32
	Private _entrada As DateTime
	Private _salida As DateTime
	Private _id_personal As Int32
	Private m_EstadoFila As Char
#End Region

#Region "Propiedades"
	Public Property id_horario_variable() As Int32
		Get
			Return _id_horario_variable
		End Get
		Set(value As Int32)
			_id_horario_variable = value
		End Set
	End Property
	Public Property entrada() As DateTime
		Get
			Return _entrada
		End Get
		Set(value As DateTime)
			_entrada = value
		End Set
	End Property
	Public Property salida() As DateTime
		Get
			Return _salida
		End Get
		Set(value As DateTime)
			_salida = value
		End Set
	End Property
	Public Property id_personal() As Int32
		Get
			Return _id_personal
		End Get
		Set(value As Int32)
			_id_personal = value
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


	''' <summary>
	''' Nya and Color live only in memory: none of the SQL in this class writes them, and only the
	''' constructors and setters fill them.
	''' </summary>
	Dim _nya As String
	Public Property Nya() As String
		Get
			Return _nya
		End Get
		Set(value As String)
			_nya = value
		End Set
	End Property

	Dim _color As String
	Public Property Color() As String
		Get
			Return _color
		End Get
		Set(value As String)
			_color = value
		End Set
	End Property


#End Region
#Region "Constructores"
	Public Sub New()
		id_horario_variable = CInt(0)
		' Midnight of 1900-01-01 is the default for both times, so a fresh object has entrada
		' equal to salida.
		entrada = CDate("1900-01-01 00:00:00")
		salida = CDate("1900-01-01 00:00:00")
		id_personal = CInt(0)

		Nya = ""
		Color = ""
	End Sub

	''' <summary>
	''' The parameters Nya and Color shadow the properties of the same name, which is why those two
	''' assignments need Me.
	''' </summary>
	Public Sub New(IdHorarioVar As Integer, FechaE As DateTime, FechaS As DateTime, IdPersonal As Integer, Nya As String, Color As String)
		id_horario_variable = IdHorarioVar
		entrada = FechaE
		salida = FechaS
		id_personal = IdPersonal
		Me.Nya = Nya
		Me.Color = Color
	End Sub

#End Region

#Region "Metodos CRUD"
	''' <summary>
	''' Selects every row of horarios_variables; Fill opens and closes the connection itself when it
	''' was closed.
	''' </summary>
	Public Function Leer(ByVal _id_horario_variable As Int32, ByRef _Conexion As MySqlConnection) As DataTable
		Using selectCommand As New MySqlCommand
			With selectCommand
				.CommandText = "SELECT id_horario_variable,entrada,salida,id_personal FROM horarios_variables"
				.Connection = _Conexion
				Dim da As New MySqlDataAdapter(selectCommand)
				Dim dt As New DataTable
				da.Fill(dt)
				Return dt
			End With
		End Using
	End Function

	Public Function Insert(ByRef _Conexion As MySqlConnection, Optional ByRef _tran As MySqlTransaction = Nothing) As Int32
		Dim myCmd As New MySqlCommand
		Dim myParam As New MySqlParameter
		If (_Conexion.State <> ConnectionState.Open) Then _Conexion.Open()

		Dim Tran As MySqlTransaction
		If (_tran Is Nothing) Then
			Tran = _Conexion.BeginTransaction
		Else
			Tran = _tran
		End If

		myCmd.Transaction = Tran
		myCmd.Connection = _Conexion

		Try
			' id_horario_variable is left out of the column list, so the object's own value is
			' never written; the key produced by the insert is seen only through the returned
			' LastInsertedId.
			myCmd.CommandText = "INSERT INTO horarios_variables (entrada,salida,id_personal) VALUES (?entrada,?salida,?id_personal) "
			myParam = myCmd.Parameters.Add("?entrada", MySqlDbType.DateTime)
			myParam.Value = entrada

			myParam = myCmd.Parameters.Add("?salida", MySqlDbType.DateTime)
			myParam.Value = salida

			myParam = myCmd.Parameters.Add("?id_personal", MySqlDbType.UInt32, 11)
			myParam.Value = id_personal



			myCmd.ExecuteNonQuery()
			If (_tran Is Nothing) Then Tran.Commit()
		Catch ex As Exception
			If _tran Is Nothing Then Tran.Rollback()
			Throw New Exception(ex.Message)
		End Try
		Return CInt(myCmd.LastInsertedId)
	End Function

	Public Function Update(ByRef _Conexion As MySqlConnection, Optional ByRef _tran As MySqlTransaction = Nothing) As Boolean
		Dim myCmd As New MySqlCommand
		Dim myParam As New MySqlParameter
		If (_Conexion.State <> ConnectionState.Open) Then _Conexion.Open()
		Dim Tran As MySqlTransaction
		If (_tran Is Nothing) Then
			Tran = _Conexion.BeginTransaction
		Else
			Tran = _tran
		End If
		myCmd.Transaction = Tran
		myCmd.Connection = _Conexion

		Try
			' Every column but the key is overwritten, including id_personal, so an update can
			' move the shift to another person.
			myCmd.CommandText = "UPDATE horarios_variables SET  entrada = ?entrada, salida = ?salida, id_personal = ?id_personal  " &
								"WHERE id_horario_variable = ?id_horario_variable "

			myParam = myCmd.Parameters.Add("?id_horario_variable", MySqlDbType.Int32, 10)
			myParam.Value = id_horario_variable

			myParam = myCmd.Parameters.Add("?entrada", MySqlDbType.DateTime)
			myParam.Value = entrada

			myParam = myCmd.Parameters.Add("?salida", MySqlDbType.DateTime)
			myParam.Value = salida

			myParam = myCmd.Parameters.Add("?id_personal", MySqlDbType.UInt32, 11)
			myParam.Value = id_personal


			myCmd.ExecuteNonQuery()
			If (_tran Is Nothing) Then Tran.Commit()
		Catch ex As Exception
			If _tran Is Nothing Then Tran.Rollback()
			Throw New Exception(ex.Message)
		End Try
		Return True

	End Function
	Public Function Delete(ByRef _Conexion As MySqlConnection, Optional ByRef _tran As MySqlTransaction = Nothing) As Boolean
		Dim myCmd As New MySqlCommand
		Dim myParam As New MySqlParameter
		If (_Conexion.State <> ConnectionState.Open) Then _Conexion.Open()
		Dim Tran As MySqlTransaction
		If (_tran Is Nothing) Then
			Tran = _Conexion.BeginTransaction
		Else
			Tran = _tran
		End If
		myCmd.Transaction = Tran
		myCmd.Connection = _Conexion

		Try
			myCmd.CommandText = "DELETE FROM horarios_variables WHERE id_horario_variable = ?id_horario_variable "

			' Deletes by key alone; True is returned even when no row had that id.
			myParam = myCmd.Parameters.Add("?id_horario_variable", MySqlDbType.UInt32, 10)
			myParam.Value = id_horario_variable


			myCmd.ExecuteNonQuery()
			If (_tran Is Nothing) Then Tran.Commit()
		Catch ex As Exception
			If _tran Is Nothing Then Tran.Rollback()
			Throw New Exception(ex.Message)
		End Try
		Return True
	End Function


	''' <summary>
	''' A zero count from the UPDATE falls through to Insert. Insert runs in the same transaction,
	''' which this method commits only when none was passed.
	''' </summary>
	Public Function UpdateOrInsert(ByRef _Conexion As MySqlConnection, Optional ByRef _tran As MySqlTransaction = Nothing) As Boolean
		Dim myCmd As New MySqlCommand
		Dim myParam As New MySqlParameter
		If (_Conexion.State <> ConnectionState.Open) Then _Conexion.Open()
		Dim Tran As MySqlTransaction
		If (_tran Is Nothing) Then
			Tran = _Conexion.BeginTransaction
		Else
			Tran = _tran
		End If
		myCmd.Transaction = Tran
		myCmd.Connection = _Conexion

		Try
			myCmd.CommandText = "UPDATE horarios_variables SET  entrada = ?entrada, salida = ?salida, id_personal = ?id_personal  " &
								"WHERE id_horario_variable = ?id_horario_variable "

			myParam = myCmd.Parameters.Add("?id_horario_variable", MySqlDbType.UInt32, 10)
			myParam.Value = id_horario_variable
			myParam = myCmd.Parameters.Add("?entrada", MySqlDbType.DateTime)
			myParam.Value = entrada
			myParam = myCmd.Parameters.Add("?salida", MySqlDbType.DateTime)
			myParam.Value = salida
			myParam = myCmd.Parameters.Add("?id_personal", MySqlDbType.UInt32, 11)
			myParam.Value = id_personal

			' reg holds the affected-row count of the UPDATE; a positive count shows a modal
			' MessageBox naming the id, which blocks this call until it is closed.
			Dim reg As Integer = myCmd.ExecuteNonQuery()

			If (reg = 0) Then
				' Passing Tran makes Insert treat it as the caller's transaction, so Insert
				' neither commits nor rolls back; if Insert fails, its wrapped exception reaches
				' the Catch below, which rolls back only when this method began Tran.
				Insert(_Conexion, Tran)
			ElseIf (reg > 0) Then
				MessageBox.Show("actualizacion del id_hroario variable: " & id_horario_variable)
			End If
			If (_tran Is Nothing) Then Tran.Commit()

		Catch ex As Exception
			If _tran Is Nothing Then Tran.Rollback()
			Throw New Exception(ex.Message)
		End Try
		Return True

	End Function
#End Region

	' getPersonalCargado
	' Descripción: Trae los horarios variables del personal del sector y la categoría en el mes y año indicados
	Public Shared Function getPersonalCargado(Mes As Integer, Ano As Integer, IdSector As Integer, IdCategoria As Integer, conn As MySqlConnection) As DataTable
		Using comm As New MySqlCommand
			With comm

				Try
					.Connection = conn
					' Month and year are taken from entrada only, so a shift entering on a month's
					' last day and leaving the next month is returned only for the entry month;
					' nya is selected but no color.
					.CommandText = "SELECT h.id_horario_variable, h.entrada, h.salida,h.id_personal, p.nya
 from horarios_variables h
 join personal p on p.id_personal=h.id_personal
 where p.id_sector=?idsector and p.id_categoria=?idcategoria AND
 MONTH(entrada)=?Mes and YEAR(entrada)=?Ano"
					' AddWithValue infers each parameter's type from the Integer argument.
					.Parameters.AddWithValue("?idsector", IdSector)
					.Parameters.AddWithValue("?idcategoria", IdCategoria)
					.Parameters.AddWithValue("?Mes", Mes)
					.Parameters.AddWithValue("?Ano", Ano)
					Dim da As MySqlDataAdapter = New MySqlDataAdapter(comm)
					Dim dt As DataTable = New DataTable()
					da.Fill(dt)
					Return dt
				Catch ex As Exception
					Throw New Exception(ex.Message)
				End Try
			End With
		End Using
	End Function

End Class

Friend Class CComparerClshorarios_variables
#Region "IComparer<TEntity> Members"
	Implements IComparer(Of Clshorarios_variables)

	''' <summary>
	''' Later entrada sorts first: with x at 10:00 and y at 08:00 the result is -1, so List.Sort
	''' with this comparer orders newest to oldest, and equal times give 0.
	''' </summary>
	Public Function Compare(x As Clshorarios_variables, y As Clshorarios_variables) As Integer Implements IComparer(Of Clshorarios_variables).Compare
		Dim c1 As Clshorarios_variables
		' A Nothing argument fails the TypeOf test, so sorting a list that contains Nothing raises
		' the Casting failed exception.
		If TypeOf x Is Clshorarios_variables Then
			c1 = DirectCast(x, Clshorarios_variables)
		Else
			Throw New Exception("Casting failed...")

		End If

		Dim c2 As Clshorarios_variables
		If TypeOf y Is Clshorarios_variables Then
			c2 = DirectCast(y, Clshorarios_variables)
		Else
			Throw New Exception("Casting failed...")
		End If

		If c1.entrada = c2.entrada Then
			Return 0
		ElseIf c1.entrada > c2.entrada Then
			Return -1
		End If
		Return 1
	End Function
#End Region
End Class
