' Maps rows of the horario table, each holding an entry timestamp, an exit timestamp and a staff
' id, to horario objects and back. The shared query methods build parameterized SELECTs from the
' CAMPOS column list, fill a DataTable and pass it to CargarLista, which creates one object per
' row and leaves column copying to dbTABLAS.CargarFila. Insert, Update, InsertUpdate and Delete
' forward the instance and the table name to dbTABLAS. Extra flags are kept by an adicional helper
' bound to this instance and exposed as Boolean properties. The related staff and shift-type
' objects load lazily on first read, through the session connection.
Imports MySql.Data.MySqlClient

Public Class horario

    ''' <summary>
    ''' Built with Me so the helper works against this instance; every getAdicional, setAdicional
    ''' and hasAdicional overload below simply forwards to it.
    ''' </summary>
    Private _adicional As New adicional(Me)
    Public Function getAdicional(nombreAdicional As String) As String
        Return _adicional.getAdicional(nombreAdicional)
    End Function

    Public Sub setAdicional(nombreAdicional As String, valor As String)
        _adicional.setAdicional(nombreAdicional, valor)
    End Sub
    Public Sub setAdicional(nombreAdicional As String, valor As Decimal)
        _adicional.setAdicional(nombreAdicional, valor)
    End Sub

    Public Sub setAdicional(nombreAdicional As String, valores() As Decimal)
        _adicional.setAdicional(nombreAdicional, valores)
    End Sub

    Public Sub setAdicional(nombreAdicional As String, valores() As String)
        _adicional.setAdicional(nombreAdicional, valores)
    End Sub

    Public Function hasAdicional(nombreAdicional As String, unValor As String) As Boolean
        Return _adicional.hasAdicional(nombreAdicional, unValor)
    End Function

    ''' <summary>
    ''' Key under which the entry-processed flag is stored. Being a Shared writable property,
    ''' changing it changes the key for every instance at once.
    ''' </summary>
    Public Shared Property vNombreAdicIngresoProcesado As String = "ingreso_procesado"
    Public Property vIngresoProcesadoAdic As Boolean
        Get
            ' Reads True only when the stored value is exactly "1"; any other value, or whatever
            ' getAdicional returns for a missing key, reads as False.
            Dim valor As String = getAdicional(vNombreAdicIngresoProcesado)
            Return ("1" = valor)
        End Get
        Set(value As Boolean)
            ' Written as "1" or "0" so the getter's comparison with "1" round-trips the Boolean.
            setAdicional(vNombreAdicIngresoProcesado, If(value, "1", "0"))
        End Set
    End Property

    Public Shared Property vNombreAdicEgresoProcesado As String = "egreso_procesado"
    Public Property vEgresoProcesadoAdic As Boolean
        Get
            Dim valor As String = getAdicional(vNombreAdicEgresoProcesado)
            Return ("1" = valor)
        End Get
        Set(value As Boolean)
            setAdicional(vNombreAdicEgresoProcesado, If(value, "1", "0"))
        End Set
    End Property

    Public Shared Property vNombreAdicIngresoAutocompletado As String = "ingreso_autocompletado"
    ''' <summary>
    ''' Same "1"/"0" encoding as the processed flags, under the ingreso_autocompletado key.
    ''' </summary>
    Public Property vIngresoAutocompletadoAdic As Boolean
        Get
            Dim valor As String = getAdicional(vNombreAdicIngresoAutocompletado)
            Return ("1" = valor)
        End Get
        Set(value As Boolean)
            setAdicional(vNombreAdicIngresoAutocompletado, If(value, "1", "0"))
        End Set
    End Property

    Public Shared Property vNombreAdicEgresoAutocompletado As String = "egreso_autocompletado"
    Public Property vEgresoAutocompletadoAdic As Boolean
        Get
            Dim valor As String = getAdicional(vNombreAdicEgresoAutocompletado)
            Return ("1" = valor)
        End Get
        Set(value As Boolean)
            setAdicional(vNombreAdicEgresoAutocompletado, If(value, "1", "0"))
        End Set
    End Property

    ''' <summary>
    ''' Reading this triggers the lazy load in Personal, which can run a query on first access.
    ''' </summary>
    Public ReadOnly Property vPersonal As String
        Get
            Return Personal.nya
        End Get
    End Property

    ''' <summary>
    ''' Goes through TipoHora, which may load the shift type from the database before Turnos is
    ''' read.
    ''' </summary>
    Public ReadOnly Property vTurno As String
        Get
            Return TipoHora.Turnos.nombre
        End Get
    End Property

    Public ReadOnly Property vProcesadoManual As String
        Get
            ' Returns "P" only when both the entry and exit processed flags are set; one or none
            ' gives "M". And does not short-circuit, so both getters always run.
            If (vIngresoProcesadoAdic And vEgresoProcesadoAdic) Then Return "P" Else Return "M"
        End Get
    End Property

    ''' <summary>
    ''' Returns at most cantidad rows, newest entry timestamp first. For example, personal_id 0 and
    ''' cantidad 5 give the five latest entries across all staff, while personal_id 7 limits them to
    ''' that staff id.
    ''' </summary>
    Public Shared Function getUltimosHorariosIngreso(personal_id As Integer, cantidad As Integer, ByRef _Conexion As MySqlConnection) As List(Of horario)
        Dim Lista As New List(Of horario)
        Using Comm As New MySqlCommand
            With Comm
                .CommandText = "
SELECT " & CAMPOS & "
FROM horario h 
"
                If personal_id > 0 Then
                    .CommandText &= "WHERE h.id_personal = ?personal_id 
"
                Else
                    ' A non-positive personal_id removes the staff filter; the WHERE 1=1 keeps the
                    ' ORDER BY text appended after it valid either way.
                    .CommandText &= "WHERE 1=1 
"
                End If
                .CommandText &= "ORDER BY h.fechahora_i DESC 
LIMIT ?cantidad 
"
                .Parameters.AddWithValue("?cantidad", cantidad)
                ' Added on both branches; when the staff filter is left out, the query text simply
                ' does not reference this parameter.
                .Parameters.AddWithValue("?personal_id", personal_id)
                .Connection = _Conexion

                Dim Adaptador As New MySqlDataAdapter(Comm)
                Dim Dt As New DataTable
                Adaptador.Fill(Dt)
                CargarLista(Dt, Lista)
            End With
        End Using
        Return Lista
    End Function

    ''' <summary>
    ''' Same shape as the entry variant but orders by the exit timestamp, and it always filters by
    ''' personal_id.
    ''' </summary>
    Public Shared Function getUltimosHorariosEgreso(personal_id As Integer, cantidad As Integer, ByRef _Conexion As MySqlConnection) As List(Of horario)
        Dim Lista As New List(Of horario)
        Using Comm As New MySqlCommand
            With Comm
                .CommandText = "
SELECT " & CAMPOS & "
FROM horario h 
WHERE h.id_personal = ?personal_id 
ORDER BY h.fechahora_e DESC 
LIMIT ?cantidad 
"
                .Parameters.AddWithValue("?cantidad", cantidad)
                .Parameters.AddWithValue("?personal_id", personal_id)
                .Connection = _Conexion

                Dim Adaptador As New MySqlDataAdapter(Comm)
                Dim Dt As New DataTable
                Adaptador.Fill(Dt)
                CargarLista(Dt, Lista)
            End With
        End Using
        Return Lista
    End Function

    Public Shared Function getLstHorarioByFechaHora(personal_id As Integer, fechahora As DateTime, ByRef _Conexion As MySqlConnection) As List(Of horario)
        Dim Lista As New List(Of horario)
        Using Comm As New MySqlCommand
            With Comm
                ' Matches rows whose entry or exit time equals fechahora exactly, to the stored
                ' precision; the single ?fechahora parameter serves both comparisons.
                .CommandText = "
SELECT " & CAMPOS & "
FROM horario h 
WHERE h.id_personal = ?personal_id AND (h.fechahora_i = ?fechahora OR h.fechahora_e = ?fechahora)
ORDER BY h.fechahora_i DESC 
"
                .Parameters.AddWithValue("?fechahora", fechahora)
                .Parameters.AddWithValue("?personal_id", personal_id)
                .Connection = _Conexion

                Dim Adaptador As New MySqlDataAdapter(Comm)
                Dim Dt As New DataTable
                Adaptador.Fill(Dt)
                CargarLista(Dt, Lista)
            End With
        End Using
        Return Lista
    End Function

    'METODOS PERSONALIZADOS
    Public Shared Function FillListByPersonalFecha(ByRef _Conexion As MySqlConnection, idPersonal As Integer, Optional fechaIngreso As Date = Nothing, Optional fechaEgreso As Date = Nothing) As List(Of horario)
        ' Both date filters are optional and combine with AND, so passing both requires the entry
        ' and the exit to fall on those respective days.
        Using comm As New MySqlCommand
            Dim lista As New List(Of horario)
            With comm
                .CommandText = "
SELECT " & CAMPOS & "
FROM horario h
WHERE id_personal=?idPersonal
"
                .Parameters.AddWithValue("?idPersonal", idPersonal)
                ' For a Date, Nothing is the default date, so an omitted argument skips the
                ' filter; the value from dbCOLUMNS.getDefaultValue is treated as "no filter" as
                ' well.
                If (fechaIngreso <> Nothing AndAlso fechaIngreso <> dbCOLUMNS.getDefaultValue(fechaIngreso.GetType)) Then
                    .CommandText &= " AND DATE(h.fechahora_i) = ?fechaIngreso"
                    ' Date strips the time part, and DATE() in SQL does the same to the column, so
                    ' a fechaIngreso at 14:30 matches any entry on that calendar day.
                    .Parameters.AddWithValue("?fechaIngreso", fechaIngreso.Date)
                End If

                If (fechaEgreso <> Nothing AndAlso fechaEgreso <> dbCOLUMNS.getDefaultValue(fechaEgreso.GetType)) Then
                    .CommandText &= " AND DATE(h.fechahora_e) = ?fechaEgreso"
                    .Parameters.AddWithValue("?fechaEgreso", fechaEgreso.Date)
                End If

                .Connection = _Conexion
                Dim Adaptador As New MySqlDataAdapter(comm)
                Dim Dt As New DataTable
                Adaptador.Fill(Dt)
                CargarLista(Dt, lista)
            End With
            Return lista
        End Using
    End Function

    ''' <summary>
    ''' Only hours, minutes and seconds of horaRefIngreso are used, so any days or milliseconds in
    ''' it are dropped. The reference is placed on the same day as fechahora_i.
    ''' </summary>
    Public Sub setTardanza(horaRefIngreso As TimeSpan)
        Dim fechaHoraRefIngreso As New DateTime(fechahora_i.Year, fechahora_i.Month, fechahora_i.Day, horaRefIngreso.Hours, horaRefIngreso.Minutes, horaRefIngreso.Seconds)
        ' Example: entry 08:12:30 with reference 08:00:00 gives tardanza 00:12:30. An entry at or
        ' before the reference leaves tardanza at its current value instead of resetting it.
        If (fechahora_i > fechaHoraRefIngreso) Then tardanza = fechahora_i.Subtract(fechaHoraRefIngreso)
    End Sub

    ''' <summary>
    ''' Adds the length of the desde–hasta interval to horas_extras. An equal or reversed interval
    ''' adds nothing. For example, 18:00 to 19:30 adds 1:30 to the running total.
    ''' </summary>
    Public Sub AcumularHorasExtrasHorario(desde As DateTime, hasta As DateTime)
        If (desde < hasta) Then
            If (horas_extras = Nothing) Then horas_extras = Nothing
            horas_extras += hasta.Subtract(desde)
        End If
    End Sub

#Region "CAMPOS"
    Public Property id_horario As Int32
    Public Property fechahora_i As DateTime
    Public Property fechahora_e As DateTime
    <Obsolete("Campo calculable. Usar vHorasExtras")>
    Public Property horas_extras As TimeSpan
    Public Property observaciones As String
    Public Property asistencia As Boolean
    <Obsolete("Campo calculable. Usar vTardanza")>
    Public Property tardanza As TimeSpan
    Public Property id_personal As Int32
    Public Property id_tipo_hora As Int32
    ''' <summary>
    ''' Text column that the adicional helper works with. Clone copies it as is.
    ''' </summary>
    Public Property adicionales As String
#End Region
    ''' <summary>
    ''' Not part of the table columns. Clone copies it, and the constructor does not set it.
    ''' </summary>
    Public Property EstadoFila As Char
    Private _Personal As personal
    Public Property Personal As personal
        Get
            ' Created once and cached. When id_personal is 0 or less, an empty personal object is
            ' returned and no query runs. Changing id_personal later does not refresh an already
            ' cached object.
            If _Personal Is Nothing Then
                _Personal = New personal
                If _id_personal > 0 Then _Personal.FillBypersonal(_id_personal, ClsVariablesSesion.Instancia.getConn)
            End If
            Return _Personal
        End Get
        Set(value As personal)
            _Personal = value
        End Set
    End Property

    Private _TipoHora As horarios
    Public Property TipoHora As horarios
        Get
            If _TipoHora Is Nothing Then
                _TipoHora = New horarios
                ' Same lazy pattern as Personal: a non-positive id_tipo_hora yields an empty
                ' horarios object without a query.
                If id_tipo_hora > 0 Then _TipoHora.FillByhorarios(id_tipo_hora, ClsVariablesSesion.Instancia.getConn)
            End If
            Return _TipoHora
        End Get
        Set(value As horarios)
            _TipoHora = value
        End Set
    End Property

#Region "Variables de Tabla"
    Private Shared ReadOnly Property tabla As String
        Get
            Return "horario"
        End Get
    End Property

    Private Shared ReadOnly Property prefijo As String
        Get
            ' Gives the first letter of the table name, which matches the alias h used in every
            ' FROM clause here.
            Return tabla.Substring(0, 1)
        End Get
    End Property

    Private Shared ReadOnly Property lstColumnas As List(Of dbCOLUMNS)
        Get
            Return dbTABLAS.lstColumnas(tabla)
        End Get
    End Property

    Protected Shared ReadOnly Property misColumnas(Optional ByVal esPrimary As Boolean? = Nothing, Optional ByVal esAutoIncrement As Boolean? = Nothing) As List(Of String)
        Get
            Return dbTABLAS.misColumnas(tabla, esPrimary, esAutoIncrement, True)
        End Get
    End Property

    Public Shared ReadOnly Property CAMPOS As String
        Get
            ' Column list from dbTABLAS, concatenated directly into each SELECT this class builds.
            Return dbTABLAS.CAMPOS(tabla)
        End Get
    End Property
#End Region

    Public Function Insert(ByRef _Conexion As MySqlConnection, Optional ByRef _tran As MySqlTransaction = Nothing) As Int32
        ' The id returned by dbTABLAS is written back to id_horario, so the object reflects its
        ' new key after insertion.
        id_horario = dbTABLAS.Insert(Me, tabla, _Conexion, _tran)
        Return id_horario
    End Function

    Public Function Update(ByRef _Conexion As MySqlConnection, Optional ByRef _tran As MySqlTransaction = Nothing) As Boolean
        Return dbTABLAS.Update(Me, tabla, _Conexion, _tran)
    End Function

    Public Function InsertUpdate(ByRef _Conexion As MySqlConnection, Optional ByRef _tran As MySqlTransaction = Nothing) As Int32
        Dim Id As Object = dbTABLAS.InsertUpdate(Me, tabla, _Conexion, _tran)
        ' id_horario is overwritten only when a positive id comes back; otherwise the existing
        ' value is kept and returned.
        If Id > 0 Then id_horario = Id
        Return id_horario
    End Function

    Public Function Delete(ByRef _Conexion As MySqlConnection, Optional ByRef _tran As MySqlTransaction = Nothing) As Boolean
        Return dbTABLAS.Delete(Me, tabla, _Conexion, _tran)
    End Function

    Public Sub New()
        ' CAMPOS INICIALIZADOS
        id_horario = 0
        ' Date fields start from whatever default dbCOLUMNS supplies for the DateTime type, the
        ' same value FillListByPersonalFecha treats as "no filter".
        fechahora_i = CDate(dbCOLUMNS.getDefaultValue(fechahora_i.GetType))
        fechahora_e = CDate(dbCOLUMNS.getDefaultValue(fechahora_e.GetType))
        horas_extras = New TimeSpan(0, 0, 0)
        observaciones = ""
        asistencia = False
        tardanza = New TimeSpan(0, 0, 0)
        id_personal = 0
        id_tipo_hora = 0
        adicionales = ""
    End Sub

    Public Function Clone() As horario
        ' The clone gets its own adicional helper and empty lazy caches, so reading Personal or
        ' TipoHora on it loads them again.
        Dim _new As New horario
        With _new
            .id_horario = id_horario
            .fechahora_i = fechahora_i
            .fechahora_e = fechahora_e
            .horas_extras = horas_extras
            .observaciones = observaciones
            .asistencia = asistencia
            .tardanza = tardanza
            .id_personal = id_personal
            .id_tipo_hora = id_tipo_hora
            .adicionales = adicionales
            .EstadoFila = EstadoFila
        End With
        Return _new
    End Function

    Public Shared Function FillList(ByRef _Conexion As MySqlConnection) As List(Of horario)
        Using Comm As New MySqlCommand
            Dim Lista As New List(Of horario)
            With Comm
                ' Without a WHERE clause, every row in the table is loaded.
                .CommandText = "SELECT " & CAMPOS & " FROM horario h"
                .Connection = _Conexion
                Dim Adaptador As New MySqlDataAdapter(Comm)
                Dim Dt As New DataTable
                Adaptador.Fill(Dt)
                CargarLista(Dt, Lista)
            End With
            Return Lista
        End Using
    End Function

    Public Shared Function FillListByPersonal(id_personal As Int32, ByRef _Conexion As MySqlConnection) As List(Of horario)
        Using Comm As New MySqlCommand
            Dim Lista As New List(Of horario)
            With Comm
                .CommandText = "SELECT " & CAMPOS & " FROM horario h
"
                .CommandText &= "WHERE id_personal = ?id_personal"
                .Parameters.AddWithValue("?id_personal", id_personal)
                .Connection = _Conexion
                Dim Adaptador As New MySqlDataAdapter(Comm)
                Dim Dt As New DataTable
                Adaptador.Fill(Dt)
                CargarLista(Dt, Lista)
            End With
            Return Lista
        End Using
    End Function

    Public Shared Function FillListByDesdeHasta(desde As Date, hasta As Date, ByRef _Conexion As MySqlConnection) As List(Of horario)
        Using Comm As New MySqlCommand
            Dim Lista As New List(Of horario)
            With Comm
                .CommandText = "
SELECT " & CAMPOS & "
FROM horario h
WHERE DATE(h.fechahora_i) BETWEEN DATE(?desde) AND DATE(?hasta) 
"
                .Parameters.AddWithValue("?desde", desde)
                .Parameters.AddWithValue("?hasta", hasta)
                .Connection = _Conexion
                Dim Adaptador As New MySqlDataAdapter(Comm)
                Dim Dt As New DataTable
                Adaptador.Fill(Dt)
                CargarLista(Dt, Lista)
            End With
            Return Lista
        End Using
    End Function

    Private Shared Sub CargarLista(ByRef Dt As DataTable, ByRef Lista As List(Of horario))
        ' Rows are appended to the list the caller passed in, so an empty result leaves that list
        ' unchanged.
        If Dt.Rows.Count > 0 Then
            For Each Fila As DataRow In Dt.Rows
                Dim E As New horario
                CargarFila(Fila, E)
                Lista.Add(E)
            Next
        End If
    End Sub

    Private Shared Sub CargarFila(ByRef Fila As DataRow, ByRef O As horario)
        dbTABLAS.CargarFila(O, tabla, Fila)
    End Sub

    'LLENAR CON DATOS EXISTENTES
    Public Sub FillByhorario(Id As Int32, ByRef _Conexion As MySqlConnection)
        Using Comm As New MySqlCommand
            With Comm
                ' Loads into this instance. When no row matches Id, the object keeps its current
                ' values and no error is raised.
                .CommandText = "SELECT " & CAMPOS & " FROM horario h WHERE id_horario=?id_horario"
                .Connection = _Conexion
                .Parameters.AddWithValue("?id_horario", Id)
                Dim Adaptador As New MySqlDataAdapter(Comm)
                Dim Dt As New DataTable
                Adaptador.Fill(Dt)
                If Dt.Rows.Count > 0 Then CargarFila(Dt.Rows(0), Me)
            End With
        End Using
    End Sub
End Class
