' Holds one row of the personal table in memory and writes it to MySQL. A caller fills the
' properties, which the constructor seeds with neutral defaults, and then calls Insert or Update.
' Those methods bind every property as a typed parameter, and they either join the caller's
' transaction or start, commit and roll back their own. Shared members query the table without an
' instance: they check whether an id exists, renumber an id inside a caller's transaction and list
' active id/name pairs for a sector. The date 1900-01-01 is the "no date" marker that the
' constructor and the write methods share.
Imports MySql.Data.MySqlClient

Public Class Clspersonal
	
    Private _id_personal As Integer
    ''' <summary>
    ''' Insert does not send this value, so the database assigns it. Update uses it as the key of
    ''' the row to overwrite.
    ''' </summary>
    Public Property id_personal() As Integer
        Get
            Return _id_personal
        End Get
        Set(ByVal Value As Integer)
            _id_personal = Value
        End Set
    End Property

    Private _nya As String
    ''' <summary>
    ''' String getters such as this one return the stored value trimmed, so padding never reaches
    ''' the parameters. The field itself keeps the untrimmed value.
    ''' </summary>
    Public Property nya() As String
        Get
            Return _nya.Trim
        End Get
        Set(ByVal Value As String)
            _nya = Value
        End Set
    End Property

    Private _sucursal As Integer
    Public Property sucursal() As Integer
        Get
            Return _sucursal
        End Get
        Set(ByVal Value As Integer)
            _sucursal = Value
        End Set
    End Property

    Private _legajo As Integer
    Public Property legajo() As Integer
        Get
            Return _legajo
        End Get
        Set(ByVal Value As Integer)
            _legajo = Value
        End Set
    End Property

    Private _dni As Integer
    Public Property dni() As Integer
        Get
            Return _dni
        End Get
        Set(ByVal Value As Integer)
            _dni = Value
        End Set
    End Property

    Private _cuil As String
    Public Property cuil() As String
        Get
            Return _cuil.Trim
        End Get
        Set(ByVal Value As String)
            _cuil = Value
        End Set
    End Property

    Private _fecha_nacimiento As Date
    Public Property fecha_nacimiento() As Date
        Get
            Return _fecha_nacimiento
        End Get
        Set(ByVal Value As Date)
            _fecha_nacimiento = Value
        End Set
    End Property

    Private _telefono As String
    Public Property telefono() As String
        Get
            Return _telefono.Trim
        End Get
        Set(ByVal Value As String)
            _telefono = Value
        End Set
    End Property

    Private _foto As Object
    ''' <summary>
    ''' Typed as Object so it can hold image bytes for the LongBlob parameter. The constructor
    ''' leaves an empty string in it.
    ''' </summary>
    Public Property foto() As Object
        Get
            Return _foto
        End Get
        Set(ByVal Value As Object)
            _foto = Value
        End Set
    End Property

    Private _email As String
    Public Property email() As String
        Get
            Return _email.Trim
        End Get
        Set(ByVal Value As String)
            _email = Value
        End Set
    End Property

    Private _observaciones As String
    Public Property observaciones() As String
        Get
            Return _observaciones.Trim
        End Get
        Set(ByVal Value As String)
            _observaciones = Value
        End Set
    End Property

    Private _activo As Boolean
    Public Property activo() As Boolean
        Get
            Return _activo
        End Get
        Set(ByVal Value As Boolean)
            _activo = Value
        End Set
    End Property

    Private _sexo As String
    Public Property sexo() As String
        Get
            Return _sexo.Trim
        End Get
        Set(ByVal Value As String)
            _sexo = Value
        End Set
    End Property

    Private _fecha_ingreso As Date
    Public Property fecha_ingreso() As Date
        Get
            Return _fecha_ingreso
        End Get
        Set(ByVal Value As Date)
            _fecha_ingreso = Value
        End Set
    End Property

    Private _fecha_egreso As Date
    ''' <summary>
    ''' Left at the 1900-01-01 default, this means "no exit date", and Insert and Update turn
    ''' exactly that value into NULL.
    ''' </summary>
    Public Property fecha_egreso() As Date
        Get
            Return _fecha_egreso
        End Get
        Set(ByVal Value As Date)
            _fecha_egreso = Value
        End Set
    End Property

    Private _id_categoria As Integer
    Public Property id_categoria() As Integer
        Get
            Return _id_categoria
        End Get
        Set(ByVal Value As Integer)
            _id_categoria = Value
        End Set
    End Property

    Private _id_tipo_personal As Integer
    Public Property id_tipo_personal() As Integer
        Get
            Return _id_tipo_personal
        End Get
        Set(ByVal Value As Integer)
            _id_tipo_personal = Value
        End Set
    End Property

    Private _id_sector As Integer
    Public Property id_sector() As Integer
        Get
            Return _id_sector
        End Get
        Set(ByVal Value As Integer)
            _id_sector = Value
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

    ''' <summary>
    ''' Seeds every field so a new instance can be written at once. Strings start empty so the
    ''' trimming getters have a value, dates become 1900-01-01 through implicit string-to-Date
    ''' conversion, and activo starts True.
    ''' </summary>
    Public Sub New()
        id_personal = 0
        nya = ""
        sucursal = 0
        legajo = 0
        dni = 0
        cuil = ""
        fecha_nacimiento = "1900-01-01 00:00:00"
        telefono = ""
        foto = ""
        email = ""
        observaciones = ""
        activo = True
        sexo = ""
        fecha_ingreso = "1900-01-01 00:00:00"
        fecha_egreso = "1900-01-01 00:00:00"
        id_categoria = 0
        id_tipo_personal = 0
        id_sector = 0
    End Sub

    ''' <summary>
    ''' Returns every column of every personal row as a new DataTable. The data adapter opens the
    ''' connection if it is closed and closes it again afterwards, and the command is disposed when
    ''' the block ends.
    ''' </summary>
    Public Function Leer(ByVal _id_personal As Integer, ByRef _Conexion As MySqlConnection) As DataTable
		Using xcm As New MySqlCommand
			With xcm
				.CommandText = "SELECT id_personal,nya,sucursal,legajo,dni,cuil,fecha_nacimiento,telefono,foto,email,observaciones,activo,sexo,fecha_ingreso,fecha_egreso,id_categoria,id_tipo_personal,id_sector FROM personal"
				.Connection = _Conexion
				Dim da As New MySqlDataAdapter(xcm)
				Dim dt As New DataTable
				da.Fill(dt)
				Return dt
			End With
		End Using
    End Function

        ''' <summary>
        ''' Writes the current property values as a new personal row and returns the generated id.
        ''' Pass _tran to make the insert part of a larger unit of work. Leave it Nothing and the
        ''' method commits or rolls back on its own.
        ''' </summary>
        Public Function Insert(ByRef _Conexion As MySqlConnection, Optional ByRef _tran As MySqlTransaction = Nothing) As Integer


		Dim cm As New MySqlCommand
		Dim p As New MySqlParameter

		' The connection is opened here because BeginTransaction needs an open connection. The
		' method never closes it, so it stays open for the caller.
		If _Conexion.State = ConnectionState.Closed Then
			_Conexion.Open()
		End If

		' Only a transaction created here is committed or rolled back below. A transaction passed
		' in is left for its owner to finish, even on failure.
		Dim tran As MySqlTransaction
		If _tran Is Nothing Then
			tran = _Conexion.BeginTransaction
		Else
			tran = _tran
		End If

		cm.Transaction = tran
		cm.Connection = _Conexion
		Try
			cm.CommandText = "INSERT INTO personal (nya,sucursal,legajo,dni,cuil,fecha_nacimiento,telefono,foto,email,observaciones,activo,sexo,fecha_ingreso,fecha_egreso,id_categoria,id_tipo_personal,id_sector) VALUES (?nya,?sucursal,?legajo,?dni,?cuil,?fecha_nacimiento,?telefono,?foto,?email,?observaciones,?activo,?sexo,?fecha_ingreso,?fecha_egreso,?id_categoria,?id_tipo_personal,?id_sector)"

			' Types and sizes are set per column. The order of the Add calls doesn't matter,
			' because parameters are matched by name.
			p = cm.Parameters.Add("?nya", MySqlDbType.VarChar, 60)
			p.Value = nya

			p = cm.Parameters.Add("?sucursal", MySqlDbType.Int24, 6)
			p.Value = sucursal

			p = cm.Parameters.Add("?legajo", MySqlDbType.Int32, 11)
			p.Value = legajo

			p = cm.Parameters.Add("?dni", MySqlDbType.Int32, 11)
			p.Value = dni

			p = cm.Parameters.Add("?cuil", MySqlDbType.VarChar, 13)
			p.Value = cuil

			p = cm.Parameters.Add("?fecha_nacimiento", MySqlDbType.Date)
			p.Value = fecha_nacimiento

			p = cm.Parameters.Add("?telefono", MySqlDbType.VarChar, 100)
			p.Value = telefono

			p = cm.Parameters.Add("?foto", MySqlDbType.LongBlob)
			p.Value = foto

			p = cm.Parameters.Add("?email", MySqlDbType.VarChar, 100)
			p.Value = email

			p = cm.Parameters.Add("?observaciones", MySqlDbType.VarChar, 200)
			p.Value = observaciones

			p = cm.Parameters.Add("?activo", MySqlDbType.Bit, 1)
			p.Value = activo

			p = cm.Parameters.Add("?sexo", MySqlDbType.VarChar, 10)
			p.Value = sexo

			p = cm.Parameters.Add("?fecha_ingreso", MySqlDbType.Date)
			p.Value = fecha_ingreso

			p = cm.Parameters.Add("?fecha_egreso", MySqlDbType.Date)
			' With fecha_egreso still at 1900-01-01 the column gets NULL, and with any other date
			' that date is stored. CObj gives both branches the Object type so If can choose
			' between DBNull and a Date.
			p.Value = If(fecha_egreso = CDate("1900-01-01"), DBNull.Value, CObj(fecha_egreso))

			p = cm.Parameters.Add("?id_categoria", MySqlDbType.Int32, 11)
			p.Value = id_categoria

			p = cm.Parameters.Add("?id_tipo_personal", MySqlDbType.Int32, 11)
			p.Value = id_tipo_personal

			p = cm.Parameters.Add("?id_sector", MySqlDbType.Int32, 11)
			p.Value = id_sector

			cm.ExecuteNonQuery()
			' With a caller's transaction, the new row stays uncommitted until the caller commits.
			If _tran Is Nothing Then
				tran.Commit()
			End If
		Catch ex As Exception
			If _tran Is Nothing Then
				tran.Rollback()
			End If
			' The original exception is replaced by a plain Exception that carries only its
			' message, so callers see Exception rather than MySqlException.
			Throw New Exception(ex.Message)
		End Try
		' Read after the commit. LastInsertedId is the id generated by this command's INSERT,
		' narrowed to Integer.
		Return CInt(cm.LastInsertedId)
	End Function

    ''' <summary>
    ''' Overwrites every column of the row whose id_personal matches the property, with the same
    ''' connection and transaction handling as Insert. It returns True whenever no exception occurs,
    ''' even if no row had that id.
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
			cm.CommandText = "UPDATE personal SET " &
				" nya = ?nya, sucursal = ?sucursal, legajo = ?legajo, dni = ?dni, cuil = ?cuil, fecha_nacimiento = ?fecha_nacimiento, telefono = ?telefono, foto = ?foto, email = ?email, observaciones = ?observaciones, activo = ?activo, sexo = ?sexo, fecha_ingreso = ?fecha_ingreso, fecha_egreso = ?fecha_egreso, id_categoria = ?id_categoria, id_tipo_personal = ?id_tipo_personal, id_sector = ?id_sector " &
				" WHERE " &
				" id_personal = ?id_personal "

			' Bound first although it appears last in the SQL, which is fine because binding is by
			' name.
			p = cm.Parameters.Add("?id_personal", MySqlDbType.Int32, 11)
			p.Value = id_personal

			p = cm.Parameters.Add("?nya", MySqlDbType.VarChar, 60)
			p.Value = nya

			p = cm.Parameters.Add("?sucursal", MySqlDbType.Int24, 6)
			p.Value = sucursal

			p = cm.Parameters.Add("?legajo", MySqlDbType.Int32, 11)
			p.Value = legajo

			p = cm.Parameters.Add("?dni", MySqlDbType.Int32, 11)
			p.Value = dni

			p = cm.Parameters.Add("?cuil", MySqlDbType.VarChar, 13)
			p.Value = cuil

			p = cm.Parameters.Add("?fecha_nacimiento", MySqlDbType.Date)
			p.Value = fecha_nacimiento

			p = cm.Parameters.Add("?telefono", MySqlDbType.VarChar, 100)
			p.Value = telefono

			p = cm.Parameters.Add("?foto", MySqlDbType.LongBlob)
			p.Value = foto

			p = cm.Parameters.Add("?email", MySqlDbType.VarChar, 100)
			p.Value = email

			p = cm.Parameters.Add("?observaciones", MySqlDbType.VarChar, 200)
			p.Value = observaciones

			p = cm.Parameters.Add("?activo", MySqlDbType.Bit, 1)
			p.Value = activo

			p = cm.Parameters.Add("?sexo", MySqlDbType.VarChar, 10)
			p.Value = sexo

			p = cm.Parameters.Add("?fecha_ingreso", MySqlDbType.Date)
			p.Value = fecha_ingreso

			p = cm.Parameters.Add("?fecha_egreso", MySqlDbType.Date)
			' The same sentinel rule as in Insert applies here. Resetting the property to
			' 1900-01-01 clears a stored exit date to NULL.
			p.Value = If(fecha_egreso = CDate("1900-01-01"), DBNull.Value, CObj(fecha_egreso))

			p = cm.Parameters.Add("?id_categoria", MySqlDbType.Int32, 11)
			p.Value = id_categoria

			p = cm.Parameters.Add("?id_tipo_personal", MySqlDbType.Int32, 11)
			p.Value = id_tipo_personal

			p = cm.Parameters.Add("?id_sector", MySqlDbType.Int32, 11)
			p.Value = id_sector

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
    ''' True when a personal row with this id exists. If no row matches, ExecuteScalar returns
    ''' Nothing, which the late-bound comparison with 0 treats as 0, so the result is False; an id
    ''' of 0 also gives False. The connection must already be open, since nothing here opens it.
    ''' </summary>
    Public Shared ReadOnly Property isPersonal(ByVal idPersonal As Integer, ByVal conn As MySqlConnection) As Boolean
        Get
            Using xcmd As New MySqlCommand
                With xcmd
                    .Connection = conn
                    .CommandText = "select ifnull(id_personal,0) from personal where id_personal=?id_personal"
                    .Parameters.AddWithValue("?id_personal", idPersonal)
                    If .ExecuteScalar = 0 Then
                        Return False
                    Else
                        Return True
                    End If
                End With
            End Using
        End Get
    End Property
    ''' <summary>
    ''' Renumbers a personal row from OldidPersonal to NewidPersonal inside Trn. Unlike Insert and
    ''' Update, it neither opens the connection nor commits, so the caller supplies an open
    ''' connection and finishes the transaction. If no row has the old id, nothing changes and no
    ''' error is raised.
    ''' </summary>
    Public Shared Sub updateIdPersonal(ByVal NewidPersonal As Integer, ByVal OldidPersonal As Integer, ByVal conn As MySqlConnection, ByVal Trn As MySqlTransaction)
        Using xcmd As New MySqlCommand
            With xcmd
                .Connection = conn
                .Transaction = Trn
                .CommandText = "UPDATE personal SET id_personal=?newid WHERE id_personal=?oldid"
                .Parameters.AddWithValue("?newid", NewidPersonal)
                .Parameters.AddWithValue("?oldid", OldidPersonal)
                .ExecuteNonQuery()
            End With
        End Using
    End Sub

    ''' <summary>
    ''' Lists the id and name of active staff in one sector. "WHERE activo" keeps only rows whose
    ''' bit column is nonzero, so inactive staff are left out. The adapter opens and closes the
    ''' connection itself if it is closed.
    ''' </summary>
    Public Shared Function getPersonalByIDSector(ByVal idsector As Integer, ByVal conn As MySqlConnection) As DataTable
        Using xcmd As New MySqlCommand
            With xcmd
                Try
                    .Connection = conn
                    .CommandText = "SELECT id_personal, nya FROM personal WHERE activo AND id_sector=?idsector"
                    .Parameters.AddWithValue("?idsector", idsector)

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
    ''' <summary>
    ''' Like getPersonalByIDSector, but narrowed to one category as well; a row must match both the
    ''' sector and the category.
    ''' </summary>
    Public Shared Function getPersonalByIDSectorCategoria(ByVal idsector As Integer, ByVal idcategoria As Integer, ByVal conn As MySqlConnection) As DataTable
        Using xcmd As New MySqlCommand
            With xcmd
                Try
                    .Connection = conn
                    .CommandText = "SELECT id_personal, nya FROM personal WHERE activo AND id_sector=?idsector AND id_categoria=?idcategoria"
                    .Parameters.AddWithValue("?idsector", idsector)
                    .Parameters.AddWithValue("?idcategoria", idcategoria)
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

    ''' <summary>
    ''' Returns the same active id/name pairs for a sector, with the same filter as
    ''' getPersonalByIDSector.
    ''' </summary>
    Public Shared Function getPersonal(ByVal idsector As Integer, ByVal conn As MySqlConnection) As DataTable
        Using xcmd As New MySqlCommand
            With xcmd
                Try
                    .Connection = conn
                    .CommandText = "SELECT id_personal,nya FROM personal WHERE activo AND id_sector=?idsector"
                    .Parameters.AddWithValue("?idsector", idsector)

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
