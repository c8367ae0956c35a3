Imports MySql.Data.MySqlClient

''' <summary>
''' One row of information_schema.COLUMNS for the schema named in ClsCache.Instancia.DB. dbTABLAS
''' builds its SQL and parameters from these rows, and fills objects from query results with them.
''' </summary>
Public Class dbCOLUMNS
    ''' <summary>
    ''' Loads the column metadata of the configured schema and turns each column's SQL type name
    ''' into what the data code needs: a MySqlDbType for parameters, a usable length and a .NET
    ''' "unset" value. FillList is where instances are created here, and it lowercases DATA_TYPE so
    ''' that the lowercase Case strings in TypeMySQL and getDefaultValue match. The instance
    ''' getDefaultValue sorts the SQL type names into families and hands each to the shared
    ''' overload, which picks a value by .NET type.
    ''' </summary>
    Public Property TABLE_NAME As String
    Public Property COLUMN_NAME As String
    Public Property DATA_TYPE As String
    Public Property IS_NULLABLE As String
    Public Property COLUMN_KEY As String
    Public Property EXTRA As String
    Public Property CHARACTER_MAXIMUM_LENGTH As Long
    Public Property NUMERIC_PRECISION As Long

    ''' <summary>
    ''' The parameter type that matches the column's DATA_TYPE.
    ''' </summary>
    Public ReadOnly Property TypeMySQL As MySqlDbType
        Get
            ' Any type name not listed, such as "varchar", "char" or "json", falls through to
            ' VarChar.
            Select Case DATA_TYPE
                Case "tinyint" : Return MySqlDbType.Byte
                Case "smallint" : Return MySqlDbType.Int16
                Case "mediumint" : Return MySqlDbType.Int24
                Case "int", "integer" : Return MySqlDbType.Int32
                Case "bigint" : Return MySqlDbType.Int64
                Case "decimal" : Return MySqlDbType.Decimal
                Case "double" : Return MySqlDbType.Double
                Case "float" : Return MySqlDbType.Float
                Case "date" : Return MySqlDbType.Date
                Case "datetime" : Return MySqlDbType.DateTime
                Case "timestamp" : Return MySqlDbType.Timestamp
                Case "time" : Return MySqlDbType.Time
                Case "tinytext", "text", "mediumtext", "longtext" : Return MySqlDbType.Text
                ' Every blob size uses LongBlob, so parameters for smaller blob columns are not
                ' limited by the type.
                Case "tinyblob", "blob", "mediumblob", "longblob" : Return MySqlDbType.LongBlob
                Case "enum" : Return MySqlDbType.Enum
                Case "bit" : Return MySqlDbType.Bit
                Case Else : Return MySqlDbType.VarChar
            End Select
        End Get
    End Property

    ''' <summary>
    ''' The character length of text columns; 0 for the others and for lengths past Integer.
    ''' </summary>
    Public ReadOnly Property getLength As Integer
        Get
            ' A stored length of 3000000000 is above Integer.MaxValue (2147483647), so it returns
            ' 0 here instead of making CInt overflow.
            If CHARACTER_MAXIMUM_LENGTH > Integer.MaxValue Then Return 0
            Return CInt(CHARACTER_MAXIMUM_LENGTH)
        End Get
    End Property

    ''' <summary>
    ''' The "unset" value of the column's type: what a new object holds and what is written as
    ''' NULL in a nullable column.
    ''' </summary>
    Public Function getDefaultValue() As Object
        Select Case DATA_TYPE
            ' Every integer width, bigint included, yields a boxed Integer 0, not a Long.
            Case "tinyint", "smallint", "mediumint", "int", "integer", "bigint"
                Return getDefaultValue(GetType(Integer))
            Case "decimal"
                Return getDefaultValue(GetType(Decimal))
            Case "double", "float"
                Return getDefaultValue(GetType(Double))
            Case "date", "datetime", "timestamp"
                Return getDefaultValue(GetType(Date))
            Case "time"
                Return getDefaultValue(GetType(TimeSpan))
            Case "bit"
                Return getDefaultValue(GetType(Boolean))
            Case "tinyblob", "blob", "mediumblob", "longblob"
                ' Blob columns get Nothing rather than an empty byte array.
                Return Nothing
            Case Else
                Return getDefaultValue(GetType(String))
        End Select
    End Function

    Public Shared Function getDefaultValue(tipo As Type) As Object
        ' Dates use a fixed 1900-01-01 midnight value rather than Date.MinValue, so the unset date
        ' is this specific value.
        If tipo Is GetType(Date) Then Return CDate("1900-01-01 00:00:00")
        If tipo Is GetType(String) Then Return ""
        If tipo Is GetType(TimeSpan) Then Return TimeSpan.Zero
        If tipo Is GetType(Boolean) Then Return False
        ' Any other value type gets its zero value, for example Decimal 0 or Double 0.0. Reference
        ' types other than String get Nothing.
        If tipo.IsValueType Then Return Activator.CreateInstance(tipo)
        Return Nothing
    End Function

    Shared Function FillList(ByRef _Conexion As MySqlConnection) As List(Of dbCOLUMNS)
        Dim Lista As New List(Of dbCOLUMNS)
        Using Cmd As New MySqlCommand
            With Cmd
                ' Ordering by TABLE_NAME and then ORDINAL_POSITION keeps each table's columns
                ' together and in their declared order.
                .CommandText = "SELECT TABLE_NAME, COLUMN_NAME, DATA_TYPE, IS_NULLABLE, COLUMN_KEY, EXTRA, CHARACTER_MAXIMUM_LENGTH, NUMERIC_PRECISION FROM information_schema.COLUMNS WHERE TABLE_SCHEMA=?baseDatos ORDER BY TABLE_NAME, ORDINAL_POSITION"
                ' The schema name is trimmed, so surrounding spaces in the cached value do not
                ' make the query return no rows.
                .Parameters.AddWithValue("?baseDatos", ClsCache.Instancia.DB.Trim)
                .Connection = _Conexion
                Dim Dt As New DataTable
                Call New MySqlDataAdapter(Cmd).Fill(Dt)
                For Each Fila As DataRow In Dt.Rows
                    ' CDec lets a length larger than Long.MaxValue be clamped by Math.Min instead
                    ' of overflowing. A NULL length or precision, as on columns that lack one, is
                    ' stored as 0.
                    Lista.Add(New dbCOLUMNS With {.TABLE_NAME = Fila("TABLE_NAME"),
                        .COLUMN_NAME = Fila("COLUMN_NAME"),
                        .DATA_TYPE = Fila("DATA_TYPE").ToString.ToLower,
                        .IS_NULLABLE = Fila("IS_NULLABLE"),
                        .COLUMN_KEY = Fila("COLUMN_KEY"),
                        .EXTRA = Fila("EXTRA"),
                        .CHARACTER_MAXIMUM_LENGTH = If(IsDBNull(Fila("CHARACTER_MAXIMUM_LENGTH")), 0, Math.Min(CDec(Fila("CHARACTER_MAXIMUM_LENGTH")), Long.MaxValue)),
                        .NUMERIC_PRECISION = If(IsDBNull(Fila("NUMERIC_PRECISION")), 0, CLng(Fila("NUMERIC_PRECISION")))})
                Next
            End With
        End Using
        Return Lista
    End Function
End Class
