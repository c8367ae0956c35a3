''' <summary>
''' Caches table and column metadata and reads enum member lists from information_schema, all over
''' the connection taken from ClsVariablesSesion. Callers go through Instancia. It rebuilds the
''' object, which empties both lazily filled lists, once twenty minutes have passed since the last
''' rebuild. lstTables and lstColumns query the database only on the first read after a rebuild or
''' after being set to Nothing. Clean sets such properties to Nothing by reflection, depending on
''' their attributes.
''' </summary>
Public Class ClsEnumerados
    Private Shared _Instancia As ClsEnumerados
    Private _lstColumns As List(Of dbCOLUMNS)
    ''' <summary>
    ''' Cache lifetime in minutes. It is set to 20 on each rebuild, and also when it holds anything
    ''' that is not numeric.
    ''' </summary>
    Private Shared TiempoRefreshCache As Object
    Dim Conexion As New MySql.Data.MySqlClient.MySqlConnection
    Private _lstTables As List(Of dbTABLAS)
    ''' <summary>
    ''' Time of the last rebuild, first set when the class is loaded.
    ''' </summary>
    Private Shared ttl As Date = Now
    Public Sub New()
        Conexion = ClsVariablesSesion.Instancia.getConn
    End Sub
    <EnumRefresh(False)>
    Public Shared Property Instancia As ClsEnumerados
        Get
            If IsNumeric(TiempoRefreshCache) = False Then TiempoRefreshCache = 20
            ' Dropping the instance here makes the next lines build a fresh one whose lists refill
            ' on first use.
            If DateDiff(DateInterval.Minute, ttl, Now) >= CInt(TiempoRefreshCache) Then _Instancia = Nothing
            If _Instancia Is Nothing Then
                _Instancia = New ClsEnumerados
                ttl = Now()
                TiempoRefreshCache = 20
            End If
            Return _Instancia
        End Get
        Set(ByVal value As ClsEnumerados)
            _Instancia = value
        End Set
    End Property

    <EnumRefresh(False)>
    Public Property lstTables() As List(Of dbTABLAS)
        Get
            If _lstTables Is Nothing Then _lstTables = dbTABLAS.FillList(Conexion)
            Return _lstTables
        End Get
        Set(ByVal value As List(Of dbTABLAS))
            _lstTables = value
        End Set
    End Property

    <EnumRefresh(False)>
    Public Property lstColumns() As List(Of dbCOLUMNS)
        Get
            If _lstColumns Is Nothing Then _lstColumns = dbCOLUMNS.FillList(Conexion)
            Return _lstColumns
        End Get
        Set(ByVal value As List(Of dbCOLUMNS))
            _lstColumns = value
        End Set
    End Property

    Public Function getLengthColumn(ByVal Table As String, ByVal Column As String) As String
        ' Table and column names must match exactly. When nothing matches, the uninitialised
        ' result is returned as Nothing; otherwise the first match wins.
        Dim lst As IEnumerable(Of dbCOLUMNS) = lstColumns.Where(Function(c) c.TABLE_NAME = Table And c.COLUMN_NAME = Column)
        Dim vlength As String
        If lst.Count > 0 Then
            vlength = lst.First.CHARACTER_MAXIMUM_LENGTH
        End If
        Return vlength
    End Function

    Public Function getPrecisionColumn(ByVal Table As String, ByVal Column As String) As String
        Dim lst As IEnumerable(Of dbCOLUMNS) = lstColumns.Where(Function(c) c.TABLE_NAME = Table And c.COLUMN_NAME = Column)
        Dim vPrecision As String
        If lst.Count > 0 Then
            vPrecision = lst.First.NUMERIC_PRECISION
        End If
        Return vPrecision
    End Function

    Public Function BuscarEnumeradoEnBD(ByVal tabla As String, ByVal campo As String) As List(Of String)
        Dim lst As New List(Of String)
        Using cmd As New MySql.Data.MySqlClient.MySqlCommand
            With cmd
                ' An enum column type reads like enum('A','B'). Dropping its first four
                ' characters, then all parentheses and quotes, leaves "A,B", which is split into
                ' "A" and "B".
                .CommandText = "SELECT SUBSTRING(COLUMN_TYPE,5) as Enumerados
 FROM information_schema.COLUMNS
 WHERE TABLE_SCHEMA=?baseDatos AND TABLE_NAME=?tabla AND COLUMN_NAME=?campo"
                ' The schema name comes from ClsCache.Instancia.DB, not from this object's
                ' connection.
                .Parameters.AddWithValue("?baseDatos", ClsCache.Instancia.DB)
                .Parameters.AddWithValue("?tabla", tabla)
                .Parameters.AddWithValue("?campo", campo)
                .Connection = Conexion
                Dim da As New MySql.Data.MySqlClient.MySqlDataAdapter(cmd)
                Dim dt As New DataTable
                da.Fill(dt)
                ' A column that is not found gives an empty list, while a NULL type gives a list
                ' holding one empty string.
                If dt.Rows.Count = 1 Then
                    Dim enum_text As String = ""
                    If dt.Rows(0)("Enumerados") IsNot DBNull.Value Then
                        enum_text = dt.Rows(0)("Enumerados")
                    Else
                        enum_text = ""
                    End If
                    enum_text = enum_text.Replace("(", "")
                    enum_text = enum_text.Replace(")", "")
                    enum_text = enum_text.Replace("'", "")
                    Dim arrEnums As String() = enum_text.Split(",")
                    For Each enu As Object In arrEnums
                        lst.Add(enu)
                    Next
                End If
            End With
        End Using
        Return lst
    End Function

    Public Sub Clean()
        ' Only properties with a public setter are touched. Those with no custom attributes are
        ' always cleared. Those carrying EnumRefresh are cleared only when isRefresh is true.
        ' Those with only other attributes are kept.
        For Each p As System.Reflection.PropertyInfo In Me.GetType.GetProperties
            If p.CanWrite AndAlso p.GetSetMethod.IsPublic Then
                Dim Atributos As Attribute() = Attribute.GetCustomAttributes(p)
                If Atributos.Count > 0 Then
                    For Each atriMetodo As Attribute In Atributos
                        If atriMetodo.GetType Is GetType(EnumRefresh) Then
                            Dim atriMetodoRefresh = CType(atriMetodo, EnumRefresh)
                            If atriMetodoRefresh.isRefresh Then
                                p.SetValue(Me, Nothing, Nothing)
                            End If
                        End If
                    Next
                Else
                    p.SetValue(Me, Nothing, Nothing)
                End If
            End If
        Next
    End Sub
End Class
