''' <summary>
''' Represents one staff record mapped to the table named after the class, with query helpers that
''' build lists of records and CRUD methods that pass the object to dbTABLAS with that table name.
''' Every read follows the same path: build a parameterized SELECT over CAMPOS, fill a DataTable
''' through a MySqlDataAdapter, then turn each row into an object through CargarLista and
''' CargarFila. Related objects and lists are created on first access and cached in private fields.
''' Most lazy loaders use the session connection from ClsVariablesSesion, so that session must be
''' usable before those getters run. A separate adicional helper, built with a reference to this
''' instance, serves the getAdicional, setAdicional and hasAdicional members.
''' </summary>
Public Class personal
#Region "Virtual"
    ''' <summary>
    ''' Field initializers run before the constructor body, so the helper already exists when New()
    ''' starts assigning defaults. Every object, including each clone, gets its own helper.
    ''' </summary>
    Private _adicional As New adicional(Me)
    Public Function getAdicional(nombreAdicional As String) As String
        Return _adicional.getAdicional(nombreAdicional)
    End Function
    ''' <summary>
    ''' The four setAdicional overloads differ only by value type (String, Decimal, or arrays of
    ''' either). Each passes its arguments unchanged to the helper, which picks the matching
    ''' overload.
    ''' </summary>
    Public Sub setAdicional(nombreAdicional As String, valor As String)
        _adicional.setAdicional(nombreAdicional, valor)
    End Sub
    Public Sub setAdicional(nombreAdicional As String, valor As Decimal)
        _adicional.setAdicional(nombreAdicional, valor)
    End Sub
    Public Sub setAdicional(nombreAdicional As String, valores As Decimal())
        _adicional.setAdicional(nombreAdicional, valores)
    End Sub
    Public Sub setAdicional(nombreAdicional As String, valores As String())
        _adicional.setAdicional(nombreAdicional, valores)
    End Sub
    ''' <summary>
    ''' Passes the lookup straight to the helper and returns its result unchanged.
    ''' </summary>
    Public Function hasAdicional(nombreAdicional As String, unValor As String) As Boolean
        Return _adicional.hasAdicional(nombreAdicional, unValor)
    End Function
#End Region

    ''' <summary>
    ''' These three queries run against the session connection rather than a passed one, so they use
    ''' whatever connection ClsVariablesSesion holds at call time. The current id_personal is the
    ''' filter.
    ''' </summary>
    Public Function getUltimosHorariosIngreso(cantidad As Integer) As List(Of horario)
        Return horario.getUltimosHorariosIngreso(id_personal, cantidad, ClsVariablesSesion.Instancia.getConn)
    End Function
    Public Function getUltimosHorariosEgreso(cantidad As Integer) As List(Of horario)
        Return horario.getUltimosHorariosEgreso(id_personal, cantidad, ClsVariablesSesion.Instancia.getConn)
    End Function
    Public Function getLstHorarioByFechaHora(fechahora As Date) As List(Of horario)
        Return horario.getLstHorarioByFechaHora(id_personal, fechahora, ClsVariablesSesion.Instancia.getConn)
    End Function

    ''' <summary>
    ''' Returns an empty list without touching the database when lstIds is Nothing or empty, so
    ''' callers never receive Nothing.
    ''' </summary>
    Public Shared Function FillListByIds(lstIds As List(Of Integer), ByRef _Conexion As MySql.Data.MySqlClient.MySqlConnection) As List(Of personal)
        Using _Comando As New MySql.Data.MySqlClient.MySqlCommand()
            Dim Lista As New List(Of personal)
            If Not lstIds Is Nothing AndAlso lstIds.Count > 0 Then
                ' Builds one named placeholder per id from its index. For ids {5, 9} it produces
                ' "?id0,?id1", and the loop below binds 5 and 9 to those names. The ids themselves
                ' never enter the SQL text.
                Dim joinedIds = String.Join(",", lstIds.Select(Function(x, i) "?id" & i))
                With _Comando
                    .CommandText = "SELECT " & CAMPOS & " FROM personal p" & vbCrLf
                    .CommandText += "WHERE p.id_personal IN (" & joinedIds & ")"
                    ' The names must match the ones generated above index for index. Duplicate ids
                    ' still return each matching row once, because an IN list does not repeat
                    ' rows.
                    For i As Integer = 0 To lstIds.Count - 1
                        .Parameters.AddWithValue("?id" & i, lstIds(i))
                    Next
                    .Connection = _Conexion
                    Dim _Adaptador As New MySql.Data.MySqlClient.MySqlDataAdapter(_Comando)
                    Dim _Dt As New System.Data.DataTable
                    _Adaptador.Fill(_Dt)
                    CargarLista(_Dt, Lista)
                End With
            End If
            Return Lista
        End Using
    End Function

#Region "Propiedades Publicas"
#Region "Columnas"
    ''' <summary>
    ''' The key column. It stays 0 until a row is loaded or Insert/InsertUpdate stores the generated
    ''' id, and the lazy loaders below skip database access while it is not positive.
    ''' </summary>
    Public Property id_personal As Integer
    Public Property nya As String
    Public Property sucursal As Integer
    Public Property legajo As Integer
    Public Property dni As Integer
    Public Property cuil As String
    Public Property fecha_nacimiento As Date
    Public Property telefono As String
    Public Property foto As Byte()
    Public Property email As String
    Public Property observaciones As String
    Public Property activo As Boolean
    Public Property sexo As String
    Public Property fecha_ingreso As Date
    Public Property fecha_egreso As Date
    Public Property id_categoria As Integer
    Public Property id_tipo_personal As Integer
    Public Property id_sector As Integer
    Public Property adicionales As String
    ''' <summary>
    ''' Holds a one-character row state that is neither read nor written by database code in this
    ''' class. New() does not set it, so it starts as the Char default, and Clone copies it.
    ''' </summary>
    Private _EstadoFila As Char
    Public Property EstadoFila() As Char
        Get
            Return _EstadoFila
        End Get
        Set(ByVal value As Char)
            _EstadoFila = value
        End Set
    End Property
#End Region
#Region "Fk"
#Region "LazyLoading"
    ''' <summary>
    ''' Categoria, Sector and Tipo_personal share one pattern. The first read creates an empty
    ''' object and fills it from the database only when the matching id is above 0. The object is
    ''' then cached, so changing the id later does not reload it until the property is assigned a
    ''' new value or Nothing.
    ''' </summary>
    Private _Categoria As categoria
    Public Property Categoria() As categoria
        Get
            If _Categoria Is Nothing Then
                _Categoria = New categoria
                ' Reads the auto-property backing field _id_categoria directly, which holds the
                ' same value as id_categoria.
                If _id_categoria > 0 Then _Categoria.FillBycategoria(_id_categoria, ClsVariablesSesion.Instancia.getConn)
            End If
            Return _Categoria
        End Get
        Set(ByVal value As categoria)
            _Categoria = value
        End Set
    End Property
    Private _Sector As sector
    Public Property Sector() As sector
        Get
            If _Sector Is Nothing Then
                _Sector = New sector
                If _id_sector > 0 Then _Sector.FillBysector(_id_sector, ClsVariablesSesion.Instancia.getConn)
            End If
            Return _Sector
        End Get
        Set(ByVal value As sector)
            _Sector = value
        End Set
    End Property
    Private _Tipo_personal As tipo_personal
    Public Property Tipo_personal() As tipo_personal
        Get
            If _Tipo_personal Is Nothing Then
                _Tipo_personal = New tipo_personal
                If _id_tipo_personal > 0 Then _Tipo_personal.FillBytipo_personal(_id_tipo_personal, ClsVariablesSesion.Instancia.getConn)
            End If
            Return _Tipo_personal
        End Get
        Set(ByVal value As tipo_personal)
            _Tipo_personal = value
        End Set
    End Property

    ''' <summary>
    ''' This getter, like those for lstHorario, lstHuellas and lstVacaciones, never queries. It only
    ''' guarantees a non-null list, which stays empty until a caller assigns one.
    ''' </summary>
    Private _lstFeriadosPersonal As List(Of feriados_personal)
    Public Property lstFeriadosPersonal() As List(Of feriados_personal)
        Get
            If _lstFeriadosPersonal Is Nothing Then _lstFeriadosPersonal = New List(Of feriados_personal)
            Return _lstFeriadosPersonal
        End Get
        Set(ByVal value As List(Of feriados_personal))
            _lstFeriadosPersonal = value
        End Set
    End Property
    Private _lstHorario As List(Of horario)
    Public Property lstHorario() As List(Of horario)
        Get
            If _lstHorario Is Nothing Then _lstHorario = New List(Of horario)
            Return _lstHorario
        End Get
        Set(ByVal value As List(Of horario))
            _lstHorario = value
        End Set
    End Property
    ''' <summary>
    ''' Loads every horarios_variables row for this person on first read when id_personal &gt; 0.
    ''' Otherwise it caches an empty list, and later reads return that list until Nothing is
    ''' assigned.
    ''' </summary>
    Private _lstHorariosVariables As List(Of horarios_variables)
    Public Property lstHorariosVariables() As List(Of horarios_variables)
        Get
            If _lstHorariosVariables Is Nothing Then
                _lstHorariosVariables = New List(Of horarios_variables)
                If id_personal > 0 Then _lstHorariosVariables = horarios_variables.FillListByPersonal(id_personal, ClsVariablesSesion.Instancia.getConn)
            End If
            Return _lstHorariosVariables
        End Get
        Set(ByVal value As List(Of horarios_variables))
            _lstHorariosVariables = value
        End Set
    End Property
    Public Property lstHorariosVariables(desde As Date, hasta As Date) As List(Of horarios_variables)
        Get
            ' If the cached list has at least one entry whose entrada and salida both fall inside
            ' the range, it returns all such entries from the cache. Otherwise it queries the
            ' database for that range.
            If lstHorariosVariables.Find(Function(x) x.entrada >= desde AndAlso x.salida <= hasta) IsNot Nothing Then Return lstHorariosVariables.FindAll(Function(x) x.entrada >= desde AndAlso x.salida <= hasta)
            ' Replaces the whole cached list with the range result. After this, the parameterless
            ' lstHorariosVariables returns only this range, and the cache test above compares
            ' future ranges against it.
            _lstHorariosVariables = horarios_variables.FillListByDesdeHasta(id_personal, desde, hasta, ClsVariablesSesion.Instancia.getConn)
            Return _lstHorariosVariables
        End Get
        Set(ByVal value As List(Of horarios_variables))
            _lstHorariosVariables = value
        End Set
    End Property
    Private _lstHuellas As List(Of huellas)
    Public Property lstHuellas() As List(Of huellas)
        Get
            If _lstHuellas Is Nothing Then _lstHuellas = New List(Of huellas)
            Return _lstHuellas
        End Get
        Set(ByVal value As List(Of huellas))
            _lstHuellas = value
        End Set
    End Property
    ''' <summary>
    ''' Same lazy pattern as lstHorariosVariables, but loading personal_turnos through
    ''' FillListByPersonal.
    ''' </summary>
    Private _lstPersonalTurnos As List(Of personal_turnos)
    Public Property lstPersonalTurnos() As List(Of personal_turnos)
        Get
            If _lstPersonalTurnos Is Nothing Then
                _lstPersonalTurnos = New List(Of personal_turnos)
                If id_personal > 0 Then _lstPersonalTurnos = personal_turnos.FillListByPersonal(id_personal, ClsVariablesSesion.Instancia.getConn)
            End If
            Return _lstPersonalTurnos
        End Get
        Set(ByVal value As List(Of personal_turnos))
            _lstPersonalTurnos = value
        End Set
    End Property
    Private _lstVacaciones As List(Of vacaciones)
    Public Property lstVacaciones() As List(Of vacaciones)
        Get
            If _lstVacaciones Is Nothing Then _lstVacaciones = New List(Of vacaciones)
            Return _lstVacaciones
        End Get
        Set(ByVal value As List(Of vacaciones))
            _lstVacaciones = value
        End Set
    End Property
#End Region
#End Region

#End Region
#Region "Campos y Columnas para consultas"
    ''' <summary>
    ''' The class name doubles as the table name for every dbTABLAS call, so renaming the class
    ''' changes the table the code targets.
    ''' </summary>
    Private Shared ReadOnly Property tabla As String
        Get
            Return GetType(personal).Name()
        End Get
    End Property
    ''' <summary>
    ''' The first character of the table name, "p" for this class, which matches the alias used in
    ''' the hand-written FROM clauses.
    ''' </summary>
    Private Shared ReadOnly Property prefijo As String
        Get
            Return personal.tabla.Substring(0, 1)
        End Get
    End Property
    Private Shared ReadOnly Property lstColumnas As List(Of dbCOLUMNS)
        Get
            Return dbTABLAS.lstColumnas(personal.tabla)
        End Get
    End Property
    ''' <summary>
    ''' Both filters are optional Nullable flags. Leaving one as Nothing passes Nothing through to
    ''' dbTABLAS.misColumnas for that criterion.
    ''' </summary>
    Protected Shared ReadOnly Property misColumnas(Optional esPrimary As Nullable(Of Boolean) = Nothing, Optional esAutoIncrement As Nullable(Of Boolean) = Nothing) As List(Of String)
        Get
            Return dbTABLAS.misColumnas(personal.tabla, esPrimary, esAutoIncrement, True)
        End Get
    End Property
    ''' <summary>
    ''' The column list spliced into every SELECT in this class, obtained from dbTABLAS for this
    ''' table. The queries add the alias "p" after the table name.
    ''' </summary>
    Public Shared ReadOnly Property CAMPOS() As String
        Get
            Return dbTABLAS.CAMPOS(personal.tabla)
        End Get
    End Property
#End Region

#Region "Guardar"
    ''' <summary>
    ''' Stores the value returned by dbTABLAS.Insert into id_personal before returning it, so the
    ''' object carries its new key for later Update or Delete calls.
    ''' </summary>
    Public Function Insert(ByRef _Conexion As MySql.Data.MySqlClient.MySqlConnection, Optional ByRef _tran As MySql.Data.MySqlClient.MySqlTransaction = Nothing) As Integer
        id_personal = dbTABLAS.Insert(Me, personal.tabla, _Conexion, _tran)
        Return id_personal
    End Function
    Public Function Update(ByRef _Conexion As MySql.Data.MySqlClient.MySqlConnection, Optional ByRef _tran As MySql.Data.MySqlClient.MySqlTransaction = Nothing) As Boolean
        Return dbTABLAS.Update(Me, personal.tabla, _Conexion, _tran)
    End Function
    ''' <summary>
    ''' Overwrites id_personal only when the returned value is positive. A result of 0 or less
    ''' leaves the existing id in place, and the method returns that id. For example, with
    ''' id_personal = 12 and ret = 0, the method returns 12.
    ''' </summary>
    Public Function InsertUpdate(ByRef _Conexion As MySql.Data.MySqlClient.MySqlConnection, Optional ByRef _tran As MySql.Data.MySqlClient.MySqlTransaction = Nothing) As Integer
        Dim ret = dbTABLAS.InsertUpdate(Me, personal.tabla, _Conexion, _tran)
        If ret > 0 Then id_personal = ret
        Return id_personal
    End Function
    ''' <summary>
    ''' Both Update and Delete pass the whole object to dbTABLAS and return its Boolean result
    ''' unchanged.
    ''' </summary>
    Public Function Delete(ByRef _Conexion As MySql.Data.MySqlClient.MySqlConnection, Optional ByRef _tran As MySql.Data.MySqlClient.MySqlTransaction = Nothing) As Boolean
        Return dbTABLAS.Delete(Me, personal.tabla, _Conexion, _tran)
    End Function
#End Region
#Region "Propiedades Privadas"
    ''' <summary>
    ''' Sets every column to a non-null default: empty strings, zero ids and 1900-01-01 for dates.
    ''' The only exception is foto, which stays Nothing.
    ''' </summary>
    Public Sub New()
        Me.id_personal = 0
        Me.nya = ""
        Me.sucursal = 0
        Me.legajo = 0
        Me.dni = 0
        Me.cuil = ""
        Me.fecha_nacimiento = CDate("1900-01-01 00:00:00")
        Me.telefono = ""
        Me.foto = Nothing
        Me.email = ""
        Me.observaciones = ""
        ' Assigning Nothing to a Boolean yields False, so new records start inactive.
        Me.activo = Nothing
        Me.sexo = ""
        Me.fecha_ingreso = CDate("1900-01-01 00:00:00")
        Me.fecha_egreso = CDate("1900-01-01 00:00:00")
        Me.id_categoria = 0
        Me.id_tipo_personal = 0
        Me.id_sector = 0
        Me.adicionales = ""
    End Sub
    ''' <summary>
    ''' Copies the column values and EstadoFila into a fresh object. Cached related objects and
    ''' lists are not copied, so the clone loads or creates its own on first access.
    ''' </summary>
    Public Shadows Function Clone() As personal
        Dim P As New personal
        With P
            .id_personal = Me.id_personal
            .nya = Me.nya
            .sucursal = Me.sucursal
            .legajo = Me.legajo
            .dni = Me.dni
            .cuil = Me.cuil
            .fecha_nacimiento = Me.fecha_nacimiento
            .telefono = Me.telefono
            ' Arrays are reference types, so the clone and the original share the same photo byte
            ' array. Changing its bytes affects both objects.
            .foto = Me.foto
            .email = Me.email
            .observaciones = Me.observaciones
            .activo = Me.activo
            .sexo = Me.sexo
            .fecha_ingreso = Me.fecha_ingreso
            .fecha_egreso = Me.fecha_egreso
            .id_categoria = Me.id_categoria
            .id_tipo_personal = Me.id_tipo_personal
            .id_sector = Me.id_sector
            .adicionales = Me.adicionales
            .EstadoFila = Me.EstadoFila
        End With
        Return P
    End Function
#End Region

#Region "Members"
    ''' <summary>
    ''' Reads every row of the table with no filter or ORDER BY, so the list order is whatever the
    ''' server returns.
    ''' </summary>
    Public Shared Function FillList(ByRef _Conexion As MySql.Data.MySqlClient.MySqlConnection) As List(Of personal)
        Using _Comando As New MySql.Data.MySqlClient.MySqlCommand()
            Dim Lista As New List(Of personal)
            With _Comando
                .CommandText = "SELECT " & personal.CAMPOS & " FROM personal p"
                .Connection = _Conexion
                Dim _Adaptador As New MySql.Data.MySqlClient.MySqlDataAdapter(_Comando)
                Dim _Dt As New System.Data.DataTable
                _Adaptador.Fill(_Dt)
                CargarLista(_Dt, Lista)
            End With
            Return Lista
        End Using
    End Function
    ''' <summary>
    ''' FillListByCategoria, FillListBySector and FillListByTipo_personal differ only in the
    ''' filtered column and its single bound parameter. Each returns an empty list when nothing
    ''' matches.
    ''' </summary>
    Public Shared Function FillListByCategoria(id_categoria As Integer, ByRef _Conexion As MySql.Data.MySqlClient.MySqlConnection) As List(Of personal)
        Using _Comando As New MySql.Data.MySqlClient.MySqlCommand()
            Dim Lista As New List(Of personal)
            With _Comando
                .CommandText = "SELECT " & CAMPOS & " FROM personal p" & vbCrLf
                .CommandText += "WHERE id_categoria = ?id_categoria"
                .Parameters.AddWithValue("?id_categoria", id_categoria)
                .Connection = _Conexion
                Dim _Adaptador As New MySql.Data.MySqlClient.MySqlDataAdapter(_Comando)
                Dim _Dt As New System.Data.DataTable
                _Adaptador.Fill(_Dt)
                CargarLista(_Dt, Lista)
            End With
            Return Lista
        End Using
    End Function
    Public Shared Function FillListBySector(id_sector As Integer, ByRef _Conexion As MySql.Data.MySqlClient.MySqlConnection) As List(Of personal)
        Using _Comando As New MySql.Data.MySqlClient.MySqlCommand()
            Dim Lista As New List(Of personal)
            With _Comando
                .CommandText = "SELECT " & CAMPOS & " FROM personal p" & vbCrLf
                .CommandText += "WHERE id_sector = ?id_sector"
                .Parameters.AddWithValue("?id_sector", id_sector)
                .Connection = _Conexion
                Dim _Adaptador As New MySql.Data.MySqlClient.MySqlDataAdapter(_Comando)
                Dim _Dt As New System.Data.DataTable
                _Adaptador.Fill(_Dt)
                CargarLista(_Dt, Lista)
            End With
            Return Lista
        End Using
    End Function
    Public Shared Function FillListByTipo_personal(id_tipo_personal As Integer, ByRef _Conexion As MySql.Data.MySqlClient.MySqlConnection) As List(Of personal)
        Using _Comando As New MySql.Data.MySqlClient.MySqlCommand()
            Dim Lista As New List(Of personal)
            With _Comando
                .CommandText = "SELECT " & CAMPOS & " FROM personal p" & vbCrLf
                .CommandText += "WHERE id_tipo_personal = ?id_tipo_personal"
                .Parameters.AddWithValue("?id_tipo_personal", id_tipo_personal)
                .Connection = _Conexion
                Dim _Adaptador As New MySql.Data.MySqlClient.MySqlDataAdapter(_Comando)
                Dim _Dt As New System.Data.DataTable
                _Adaptador.Fill(_Dt)
                CargarLista(_Dt, Lista)
            End With
            Return Lista
        End Using
    End Function
    ''' <summary>
    ''' Turns each DataRow into a new personal through CargarFila and appends it in row order. An
    ''' empty table leaves Lista untouched.
    ''' </summary>
    Private Shared Sub CargarLista(ByRef Dt As System.Data.DataTable, ByRef Lista As List(Of personal))
        If Dt.Rows.Count > 0 Then
            For Each _Fila As System.Data.DataRow In Dt.Rows
                Dim O As New personal
                CargarFila(_Fila, O)
                Lista.Add(O)
            Next
        End If
    End Sub
    ''' <summary>
    ''' The column-to-property mapping is left to dbTABLAS.CargarFila, keyed by this table's name.
    ''' </summary>
    Private Shared Sub CargarFila(ByRef Fila As System.Data.DataRow, ByRef O As personal)
        dbTABLAS.CargarFila(O, personal.tabla, Fila)
    End Sub
    ''' <summary>
    ''' Loads into the current instance instead of returning a new one. If no row matches Id, every
    ''' property keeps its previous value.
    ''' </summary>
    Public Sub FillBypersonal(Id As Integer, ByRef _Conexion As MySql.Data.MySqlClient.MySqlConnection)
        Using _Comando As New MySql.Data.MySqlClient.MySqlCommand()
            With _Comando
                .CommandText = "SELECT " & CAMPOS & " FROM personal p WHERE id_personal=?id_personal"
                .Connection = _Conexion
                .Parameters.AddWithValue("id_personal", Id)
                Dim _Adaptador As New MySql.Data.MySqlClient.MySqlDataAdapter(_Comando)
                Dim _DT As New System.Data.DataTable
                _Adaptador.Fill(_DT)
                ' Only the first row is used, so a key lookup that returns several rows keeps just
                ' one of them.
                If _DT.Rows.Count > 0 Then CargarFila(_DT.Rows(0), Me)
            End With
        End Using
    End Sub
#End Region
End Class
