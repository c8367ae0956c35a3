' Maps one row of the sector table and writes it to MySQL, following the same pattern as the
' personal record. Properties hold the row, and Insert and Update bind them as parameters and
' either join a caller's transaction or manage their own. Shared functions return DataTables for
' lookups: one builds a display string that joins id and name, and another runs a substring search
' on the name.
Imports MySql.Data.MySqlClient

Public Class Clssector
	
    Private _id_sector As Integer
    Public Property id_sector() As Integer
        Get
            Return _id_sector
        End Get
        Set(ByVal Value As Integer)
            _id_sector = Value
        End Set
    End Property

    Private _nombre As String
    ''' <summary>
    ''' Returned trimmed. The constructor seeds an empty string so the getter always has a value to
    ''' trim.
    ''' </summary>
    Public Property nombre() As String
        Get
            Return _nombre.Trim
        End Get
        Set(ByVal Value As String)
            _nombre = Value
        End Set
    End Property


    Private m_EstadoFila As Char
    ''' <summary>
    ''' Estado de la fila
    ''' </summary>
    Public Property EstadoFila() As Char
        Get
            Return m_EstadoFila
        End Get
        Set(ByVal Value As Char)
            m_EstadoFila = Value
        End Set
    End Property

    Public Sub New()
        id_sector = 0
        nombre = ""
    End Sub

    ''' <summary>
    ''' Shared, unlike the personal version. Returns the id and name of every sector row, and the
    ''' adapter opens and closes the connection as needed.
    ''' </summary>
    Public Shared Function Leer(ByVal _id_sector As Integer, ByRef _Conexion As MySqlConnection) As DataTable
		Using xcm As New MySqlCommand
			With xcm
				.CommandText = "SELECT id_sector,nombre FROM sector"
				.Connection = _Conexion
				Dim da As New MySqlDataAdapter(xcm)
				Dim dt As New DataTable
				da.Fill(dt)
				Return dt
			End With
		End Using
	End Function

    ''' <summary>
    ''' Adds a sector with the current nombre and returns the id the database generated. It commits
    ''' or rolls back only when it started the transaction itself, and it leaves the connection
    ''' open.
    ''' </summary>
    Public Function Insert(ByRef _Conexion As MySqlConnection, Optional ByRef _tran As MySqlTransaction = Nothing) As Integer


		Dim cm As New MySqlCommand
		Dim p As New MySqlParameter

		If _Conexion.State = ConnectionState.Closed Then
			_Conexion.Open()
		End If

		Dim tran As MySqlTransaction
		If _tran Is Nothing Then
			tran = _Conexion.BeginTransaction
		Else
			tran = _tran
		End If

		cm.Transaction = tran
		cm.Connection = _Conexion
		Try
			cm.CommandText = "INSERT INTO sector (nombre) VALUES (?nombre)"

			p = cm.Parameters.Add("?nombre", MySqlDbType.VarChar, 60)
			p.Value = nombre

			cm.ExecuteNonQuery()
			If _tran Is Nothing Then
				tran.Commit()
			End If
		Catch ex As Exception
			If _tran Is Nothing Then
				tran.Rollback()
			End If
			Throw New Exception(ex.Message)
		End Try
		Return CInt(cm.LastInsertedId)
	End Function

    ''' <summary>
    ''' Renames the sector whose id matches id_sector. It returns True whenever no exception occurs,
    ''' including when no row matched.
    ''' </summary>
    Public Function Update(ByRef _Conexion As MySqlConnection, Optional ByRef _tran As MySqlTransaction = Nothing) As Boolean


		Dim cm As New MySqlCommand
		Dim p As New MySqlParameter

		If _Conexion.State = ConnectionState.Closed Then
			_Conexion.Open()
		End If

		Dim tran As MySqlTransaction
		If _tran Is Nothing Then
			tran = _Conexion.BeginTransaction
		Else
			tran = _tran
		End If

		cm.Transaction = tran
		cm.Connection = _Conexion
		Try
			cm.CommandText = "UPDATE sector SET " &
				" nombre = ?nombre " &
				" WHERE " &
				" id_sector = ?id_sector "

			' The key comes from the id_sector property, so set it to an existing id before
			' calling.
			p = cm.Parameters.Add("?id_sector", MySqlDbType.Int32, 11)
			p.Value = id_sector

			p = cm.Parameters.Add("?nombre", MySqlDbType.VarChar, 60)
			p.Value = nombre

			cm.ExecuteNonQuery()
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
	End Function


    ''' <summary>
    ''' Produces list items whose nombre already includes the id; for example, sector 3 named Stock
    ''' comes back as "3 - Stock". CONVERT(..., CHAR) makes the combined column come back as a
    ''' character string.
    ''' </summary>
    Public Shared Function getSector(ByVal conn As MySql.Data.MySqlClient.MySqlConnection) As DataTable
        Using xcmd As New MySqlCommand
            With xcmd
                Try
                    .Connection = conn
                    .CommandText = "select id_sector, CONVERT(CONCAT(id_sector,' - ',nombre),CHAR) as nombre from sector"

                    Dim da As New MySqlDataAdapter(xcmd)
                    Dim dt As New DataTable
                    da.Fill(dt)

                    Return dt
                Catch ex As Exception
                    Throw New Exception(ex.Message)
                End Try

            End With
        End Using
    End Function
    Public Shared Function getSectorByDesc(ByVal desc As String, ByVal conn As MySql.Data.MySqlClient.MySqlConnection) As DataTable
        Using xcmd As New MySqlCommand
            With xcmd
                Try
                    .Connection = conn
                    .CommandText = "select id_sector, nombre from sector where nombre like ?desc"
                    ' The search text is wrapped in % on both sides, so "ven" matches any name
                    ' that contains it. Empty text gives "%%" and returns every sector with a
                    ' non-null name.
                    .Parameters.AddWithValue("?desc", "%" & desc & "%")
                    Dim da As New MySqlDataAdapter(xcmd)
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
