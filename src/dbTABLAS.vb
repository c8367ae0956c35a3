' Maps database tables to objects by reflection, using column metadata held in the shared lists
' ClsEnumerados.Instancia.lstTables and lstColumns. Static helpers look up a table's columns by
' name, filter them and build SQL text whose ?name parameters match column names, which must equal
' property names on the objects passed in. FillList reads the table names of the schema in
' ClsCache.Instancia.DB. The write methods share one pattern: open the connection if closed, use
' the caller's transaction or start their own, bind one parameter per column from the object,
' execute, and commit or roll back only a transaction they started. The static lstColumnas(tabla)
' lookup returns nothing until lstTables has been loaded.
Imports System.Reflection
Imports MySql.Data.MySqlClient

Public Class dbTABLAS
    Public Property name As String
    REM//MODIFICADO INICIO
    Private _lstColumnas As List(Of dbCOLUMNS)
    ''' <summary>
    ''' Filled on first read by matching TABLE_NAME against name without regard to case, then cached
    ''' for the life of the instance, so later changes to name or to the shared column list are not
    ''' seen.
    ''' </summary>
    Public ReadOnly Property lstColumnas As List(Of dbCOLUMNS)
        Get
            If _lstColumnas Is Nothing Then
                _lstColumnas = New List(Of dbCOLUMNS)
                _lstColumnas = ClsEnumerados.Instancia.lstColumns.Where(Function(c) c.TABLE_NAME.ToLower = name.ToLower).ToList
            End If
            Return _lstColumnas
        End Get

    End Property
    ''' <summary>
    ''' Table alias used by CAMPOS: the first character of the name, so "clientes" gives "c". An
    ''' empty name makes Substring throw.
    ''' </summary>
    Public Shared ReadOnly Property prefijo(tabla As String) As String
        Get
            Return tabla.Substring(0, 1)
        End Get
    End Property
    ''' <summary>
    ''' Finds the table without regard to case. An unknown name gives a new empty list, so every
    ''' method below then loops over no columns.
    ''' </summary>
    Public Shared ReadOnly Property lstColumnas(tabla As String) As List(Of dbCOLUMNS)
        Get
            Dim objTabla = ClsEnumerados.Instancia.lstTables.Find(Function(t) t.name.ToLower = tabla.ToLower)
            If objTabla Is Nothing = False Then
                Return objTabla.lstColumnas
            Else
                Return New List(Of dbCOLUMNS)
            End If
        End Get
    End Property
    ''' <summary>
    ''' Each Nothing argument means "do not filter on this". esPrimary True keeps only COLUMN_KEY
    ''' "PRI" columns and False keeps only the others. incluirTimeStamp False drops timestamp
    ''' columns. For columns id (PRI, auto_increment), nombre and fecha (timestamp), misColumnas(t,
    ''' , False, False) gives just nombre.
    ''' </summary>
    Public Shared ReadOnly Property misColumnas(tabla As String, Optional esPrimary As Boolean? = Nothing, Optional ByVal esAutoIncrement As Boolean? = Nothing, Optional ByVal incluirTimeStamp As Boolean = True) As List(Of String)
        Get
            Return lstColumnas(tabla).Where(Function(c) If(esPrimary IsNot Nothing, esPrimary = (c.COLUMN_KEY = "PRI"), True) And
                                       If(esAutoIncrement IsNot Nothing, esAutoIncrement = c.EXTRA.ToLower.Contains("auto_increment"), True) And
                                          Not (incluirTimeStamp = False AndAlso c.DATA_TYPE = "timestamp")).Select(Function(c) c.COLUMN_NAME).ToList
        End Get
    End Property
    ''' <summary>
    ''' Builds an aliased select list: for table "clientes" with id and nombre this yields
    ''' "c.id,c.nombre".
    ''' </summary>
    Public Shared ReadOnly Property CAMPOS(tabla As String) As String
        Get
            Return String.Join(",", misColumnas(tabla).Select(Function(c) dbTABLAS.prefijo(tabla) & "." & c).ToArray)
        End Get
    End Property
    REM//MODIFICADO FIN

    Public Sub New()
        name = ""
    End Sub

    Public Sub New(ByVal Nombre As String)
        name = Nombre
    End Sub

    REM//MÉTODOS ESTÁTICOS ==> Crear

    Public Shared Sub Nuevo(ByVal Obj As Object, ByVal tabla As String)
        For Each Col In lstColumnas(tabla)
            Dim objProperty = Obj.GetType.GetProperty(Col.COLUMN_NAME)
        Next
    End Sub

    REM//MÉTODOS ESTÁTICOS ==> Consultar
    Shared Function FillList(ByRef _Conexion As MySqlConnection) As List(Of dbTABLAS)
        ' The connection is not opened here; the data adapter's Fill opens a closed connection and
        ' closes it again afterwards.
        Using Cmd As New MySqlCommand
            Dim Lista As New List(Of dbTABLAS)
            With Cmd
                .CommandText = "SELECT TABLE_NAME FROM information_schema.TABLES C WHERE TABLE_SCHEMA=?baseDatos"
                .Parameters.AddWithValue("?baseDatos", ClsCache.Instancia.DB.Trim)
                .Connection = _Conexion
                Dim Adp As New MySqlDataAdapter(Cmd)
                Dim Dt As New DataTable
                Adp.Fill(Dt)
                CargarLista(Dt, Lista)
            End With
            Return Lista
        End Using
    End Function

    Private Shared Sub CargarLista(ByRef Dt As DataTable, ByRef Lista As List(Of dbTABLAS))
        If Dt.Rows.Count > 0 Then
            For Each Fila As DataRow In Dt.Rows : With Fila
                    Dim Tabla As New dbTABLAS
                    ' A null TABLE_NAME still adds an entry, with an empty name.
                    If Fila("TABLE_NAME") IsNot DBNull.Value Then
                        Tabla.name = Fila("TABLE_NAME")
                    Else : Tabla.name = ""
                    End If
                    Lista.Add(Tabla)
                End With
            Next
        End If
    End Sub

    REM//MÉTODOS ESTÁTICOS ==> Clonar

    Public Shared Sub Clone(ByVal Obj As Object, ByVal tabla As String, ByVal Clon As Object)
        ' Only columns with a writable property of the same name on Clon are copied. Clon's
        ' PropertyInfo is used to read Obj, so Obj must be of a type that has that property.
        For Each Col In lstColumnas(tabla)
            Dim CloneProperty = Clon.GetType.GetProperty(Col.COLUMN_NAME)
            If CloneProperty IsNot Nothing AndAlso CloneProperty.CanWrite = True Then CloneProperty.SetValue(Clon, CloneProperty.GetValue(Obj, Nothing), Nothing)
        Next

        ' EstadoFila is not a table column, so it is copied on its own after the column loop,
        ' without the CanWrite check.
        Dim EstadoFilaProperty = Clon.GetType.GetProperty("EstadoFila")
        If EstadoFilaProperty IsNot Nothing Then EstadoFilaProperty.SetValue(Clon, EstadoFilaProperty.GetValue(Obj, Nothing), Nothing)

    End Sub

    REM//MÉTODOS ESTÁTICOS ==> Cargar datos

    Public Shared Sub CargarFila(ByVal Obj As Object, ByVal tabla As String, ByRef Fila As DataRow)
        ' For each column with a writable property, Fila must hold a column of that name, or Item
        ' throws.
        For Each Col In lstColumnas(tabla)
            Dim objProperty = Obj.GetType.GetProperty(Col.COLUMN_NAME)
            If objProperty IsNot Nothing AndAlso objProperty.CanWrite = True Then
                ' The value is converted to the property's type. For a null field, the column's
                ' getDefaultValue is converted and stored instead, so the property never receives
                ' DBNull.
                If Fila.Item(Col.COLUMN_NAME) IsNot DBNull.Value Then
                    Dim newVal = CTypeDynamic(Fila.Item(Col.COLUMN_NAME), objProperty.PropertyType)
                    objProperty.SetValue(Obj, newVal, Nothing)
                Else
                    objProperty.SetValue(Obj, CTypeDynamic(Col.getDefaultValue, objProperty.PropertyType), Nothing)
                End If
            End If
        Next

    End Sub


    REM//MÉTODOS DE OBJETOS ==> Create, Read, Update & Delete

    Public Shared Function Insert(ByVal Obj As Object, ByVal tabla As String, ByRef _Conexion As MySqlConnection, Optional ByRef _tran As MySqlTransaction = Nothing) As Integer
        Using Cmd As New MySqlCommand
            Dim prpty As New MySqlParameter
            Dim tran As MySqlTransaction
            If _Conexion.State = ConnectionState.Closed Then _Conexion.Open()
            If _tran Is Nothing Then tran = _Conexion.BeginTransaction() Else tran = _tran
            Cmd.Transaction = tran
            Cmd.Connection = _Conexion
            Try
                ' The column list leaves out auto_increment and timestamp columns, so the server
                ' fills those in. For id (auto_increment) and nombre this builds "INSERT INTO t
                ' (nombre) VALUES (?nombre)".
                Cmd.CommandText = "INSERT INTO " & tabla & " (" & String.Join(",", misColumnas(tabla, , False, False).ToArray) & _
                    ") VALUES (" & String.Join(",", misColumnas(tabla, , False, False).Select(Function(x) "?" & x).ToArray) & ")"
                ' A parameter is added for every column, including the ones the statement text
                ' does not name.
                For Each Col In lstColumnas(tabla)
                    prpty = Cmd.Parameters.Add("?" & Col.COLUMN_NAME, Col.TypeMySQL, Col.getLength)
                    Dim objProperty = Obj.GetType.GetProperty(Col.COLUMN_NAME)
                    ' If the object has no property for the column, the column's default value is
                    ' sent.
                    Dim objValue = Col.getDefaultValue
                    If objProperty IsNot Nothing Then objValue = objProperty.GetValue(Obj, Nothing)
                    ' On a nullable column, a missing value or one equal to getDefaultValue is
                    ' stored as NULL. If that default is 0 for a nullable int, a property holding
                    ' 0 is written as NULL.
                    If Col.IS_NULLABLE = "YES" AndAlso (objValue Is Nothing OrElse objValue.Equals(Col.getDefaultValue)) Then
                        prpty.Value = DBNull.Value
                    Else
                        prpty.Value = objValue
                    End If
                Next
                Cmd.ExecuteNonQuery()
                ' With a caller-supplied transaction, commit and rollback are left to the caller.
                If _tran Is Nothing Then tran.Commit()
            Catch ex As Exception
                If _tran Is Nothing Then tran.Rollback()
                ' The new exception carries only the message, so callers cannot catch the original
                ' MySqlException type.
                Throw New Exception(ex.Message)
            End Try
            ' The id generated by the insert. It is narrowed to Integer, so a value above
            ' Integer.MaxValue throws.
            Return Cmd.LastInsertedId
        End Using
    End Function

    Public Shared Function Update(ByVal Obj As Object, ByVal tabla As String, ByRef _Conexion As MySqlConnection, Optional ByRef _tran As MySqlTransaction = Nothing) As Boolean
        Using Cmd As New MySqlCommand
            Dim prpty As New MySqlParameter
            Dim tran As MySqlTransaction
            If _Conexion.State = ConnectionState.Closed Then _Conexion.Open()
            If _tran Is Nothing Then tran = _Conexion.BeginTransaction() Else tran = _tran
            Cmd.Transaction = tran
            Cmd.Connection = _Conexion
            Try
                ' SET covers every non-primary column, timestamp ones included. WHERE matches on
                ' all primary columns. For id (PRI) and nombre: "UPDATE t SET nombre=?nombre WHERE
                ' id=?id".
                Cmd.CommandText = "UPDATE " & tabla & " SET " & String.Join(",", misColumnas(tabla, False).Select(Function(x) x & "=?" & x).ToArray) & _
                    " WHERE " & String.Join(" AND ", misColumnas(tabla, True).Select(Function(x) x & "=?" & x).ToArray)
                For Each Col In lstColumnas(tabla)
                    prpty = Cmd.Parameters.Add("?" & Col.COLUMN_NAME, Col.TypeMySQL, Col.getLength)
                    Dim objProperty = Obj.GetType.GetProperty(Col.COLUMN_NAME)
                    Dim objValue = Col.getDefaultValue
                    If objProperty IsNot Nothing Then objValue = objProperty.GetValue(Obj, Nothing)
                    If Col.IS_NULLABLE = "YES" AndAlso (objValue Is Nothing OrElse objValue.Equals(Col.getDefaultValue)) Then
                        prpty.Value = DBNull.Value
                    Else
                        prpty.Value = objValue
                    End If
                Next
                Cmd.ExecuteNonQuery()
                If _tran Is Nothing Then tran.Commit()
            Catch ex As Exception
                If _tran Is Nothing Then tran.Rollback()
                Throw New Exception(ex.Message)
            End Try
            ' True is the only return value. Failures surface as exceptions, and the number of
            ' rows affected is not checked.
            Return True
        End Using
    End Function

    Public Shared Function InsertUpdate(ByVal Obj As Object, ByVal tabla As String, ByRef _Conexion As MySqlConnection, Optional ByRef _tran As MySqlTransaction = Nothing) As Integer
        Using Cmd As New MySqlCommand
            Dim prpty As New MySqlParameter
            Dim tran As MySqlTransaction
            If _Conexion.State = ConnectionState.Closed Then _Conexion.Open()
            If _tran Is Nothing Then tran = _Conexion.BeginTransaction() Else tran = _tran
            Cmd.Transaction = tran
            Cmd.Connection = _Conexion
            Try
                ' Unlike Insert, auto_increment columns are included, so an object carrying an
                ' existing id hits the duplicate key and takes the ON DUPLICATE KEY UPDATE branch.
                ' Timestamp columns are still left out.
                Cmd.CommandText = "INSERT INTO " & tabla & " (" & String.Join(",", misColumnas(tabla, , , False).ToArray) & _
                    ") VALUES (" & String.Join(",", misColumnas(tabla, , , False).Select(Function(x) "?" & x).ToArray) & ")"
                With Cmd
                    ' The update branch reuses the same ?name parameters as the insert, setting
                    ' every non-primary column.
                    .CommandText &= " ON DUPLICATE KEY UPDATE " & String.Join(",", misColumnas(tabla, False).Select(Function(x) x & "=?" & x).ToArray)
                End With
                For Each Col In lstColumnas(tabla)
                    prpty = Cmd.Parameters.Add("?" & Col.COLUMN_NAME, Col.TypeMySQL, Col.getLength)
                    Dim objProperty = Obj.GetType.GetProperty(Col.COLUMN_NAME)
                    Dim objValue = Col.getDefaultValue
                    If objProperty IsNot Nothing Then objValue = objProperty.GetValue(Obj, Nothing)
                    If Col.IS_NULLABLE = "YES" AndAlso (objValue Is Nothing OrElse objValue.Equals(Col.getDefaultValue)) Then
                        prpty.Value = DBNull.Value
                    Else
                        prpty.Value = objValue
                    End If
                Next
                Cmd.ExecuteNonQuery()
                If _tran Is Nothing Then tran.Commit()
            Catch ex As Exception
                If _tran Is Nothing Then tran.Rollback()
                Throw New Exception(ex.Message)
            End Try
            Return Cmd.LastInsertedId
        End Using
    End Function

    Public Shared Function Delete(ByVal Obj As Object, ByVal tabla As String, ByRef _Conexion As MySqlConnection, Optional ByRef _tran As MySqlTransaction = Nothing) As Boolean
        Using Cmd As New MySqlCommand
            Dim prpty As New MySqlParameter
            Dim tran As MySqlTransaction
            If _Conexion.State = ConnectionState.Closed Then _Conexion.Open()
            If _tran Is Nothing Then tran = _Conexion.BeginTransaction() Else tran = _tran
            Cmd.Transaction = tran
            Cmd.Connection = _Conexion
            Try
                Cmd.CommandText = "DELETE FROM " & tabla & _
                    " WHERE " & String.Join(" AND ", misColumnas(tabla, True).Select(Function(x) x & "=?" & x).ToArray)
                ' Only primary-key columns are bound, matching the WHERE clause built just above.
                For Each Col In lstColumnas(tabla).Where(Function(c) c.COLUMN_KEY = "PRI").ToList
                    prpty = Cmd.Parameters.Add("?" & Col.COLUMN_NAME, Col.TypeMySQL, Col.getLength)
                    Dim objProperty = Obj.GetType.GetProperty(Col.COLUMN_NAME)
                    Dim objValue = Col.getDefaultValue
                    If objProperty IsNot Nothing Then objValue = objProperty.GetValue(Obj, Nothing)
                    ' Plain And evaluates both sides here, but the outcome matches the AndAlso
                    ' tests in the other methods.
                    If (Col.IS_NULLABLE = "YES" And (objValue Is Nothing OrElse objValue.Equals(Col.getDefaultValue))) Then
                        prpty.Value = DBNull.Value
                    Else
                        prpty.Value = objValue
                    End If
                Next
                Cmd.ExecuteNonQuery()
                If _tran Is Nothing Then tran.Commit()
            Catch ex As Exception
                If _tran Is Nothing Then tran.Rollback()
                Throw New Exception(ex.Message)
            End Try
            ' As with Update, True is returned even when no row matched the key.
            Return True
        End Using
    End Function

End Class
