' Maps one row of horario_trabajo, a person's hours for a given day, onto an object whose
' properties feed parameterised MySQL statements. Callers set id_personal, dia and horas, then
' call Insert or Update. Each of those two methods either joins a transaction passed in or starts
' and ends its own. Leer returns table rows as a DataTable and leaves the object's properties
' untouched.
Imports MySql.Data.MySqlClient
Public Class Clshorario_trabajo

#Region "Campos"
    Private _id_personal As Int32
    Private _dia As String
    Private _horas As Int32
#End Region

#Region "Propiedades"
    ''' <summary>
    ''' Row-state marker exposed through EstadoFila; nothing in this class sets or reads it apart
    ''' from that property.
    ''' </summary>
    Private m_EstadoFila As Char

    Public Property id_personal() As Int32
        Get
            Return _id_personal
        End Get
        Set(value As Int32)
            _id_personal = value
        End Set
    End Property
    Public Property dia() As String
        Get
            Return _dia
        End Get
        Set(value As String)
            _dia = value
        End Set
    End Property
    Public Property horas() As Int32
        Get
            Return _horas
        End Get
        Set(value As Int32)
            _horas = value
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
#End Region
#Region "Constructores"
    ''' <summary>
    ''' Defaults are a zero id, an empty day and zero hours, so an object used without filling its
    ''' fields writes a row for id_personal 0.
    ''' </summary>
    Public Sub New()
        id_personal = CInt(0)
        dia = ""
        horas = CInt(0)
    End Sub

#End Region

#Region "Metodos CRUD"
    ''' <summary>
    ''' The SELECT has no WHERE clause, so every row of horario_trabajo comes back; Fill opens and
    ''' closes the connection itself when it was closed.
    ''' </summary>
    Public Function Leer(ByVal _id_personal As Int32, ByRef _Conexion As MySqlConnection) As DataTable
        Using selectCommand As New MySqlCommand
            With selectCommand
                .CommandText = "SELECT id_personal,dia,horas FROM horario_trabajo"
                .Connection = _Conexion
                Dim da As New MySqlDataAdapter(selectCommand)
                Dim dt As New DataTable
                da.Fill(dt)
                Return dt
            End With
        End Using
    End Function

    ''' <summary>
    ''' Transaction ownership follows the same rule as the other classes. Without _tran, this method
    ''' commits or rolls back itself. With _tran, the caller does. id_personal, dia and horas are written.
    ''' </summary>
    Public Function Insert(ByRef _Conexion As MySqlConnection, Optional ByRef _tran As MySqlTransaction = Nothing) As Int32
        Dim myCmd As New MySqlCommand
        Dim myParam As New MySqlParameter
        ' Only the Closed state triggers Open; any other state is used as is, whereas the other
        ' classes reopen whenever the state is not Open.
        If (_Conexion.State = ConnectionState.Closed) Then _Conexion.Open()

        Dim Tran As MySqlTransaction
        If (_tran Is Nothing) Then
            Tran = _Conexion.BeginTransaction
        Else
            Tran = _tran
        End If

        ' Tran is either the caller's transaction or one begun here; only one begun here is
        ' committed or rolled back below.
        myCmd.Transaction = Tran
        myCmd.Connection = _Conexion

        Try
            myCmd.CommandText = "INSERT INTO horario_trabajo (id_personal,dia,horas) VALUES (?id_personal,?dia,?horas)"
            myParam = myCmd.Parameters.Add("?id_personal", MySqlDbType.Int32, 11)
            myParam.Value = id_personal

            myParam = myCmd.Parameters.Add("?dia", MySqlDbType.Enum)
            myParam.Value = dia

            myParam = myCmd.Parameters.Add("?horas", MySqlDbType.Int24, 6)
            myParam.Value = horas

            myCmd.ExecuteNonQuery()
            If (_tran Is Nothing) Then Tran.Commit()
        Catch ex As Exception
            If _tran Is Nothing Then Tran.Rollback()
            ' Rethrowing as a plain Exception keeps only the message; the original exception type
            ' and stack trace do not reach the caller.
            Throw New Exception(ex.Message)
        End Try
        ' LastInsertedId is read from the executed command and narrowed with CInt; it is returned
        ' even while a caller's transaction is still uncommitted.
        Return CInt(myCmd.LastInsertedId)
    End Function

    ''' <summary>
    ''' Matches on id_personal and dia, so only that person's row for that day gets the new horas.
    ''' </summary>
    Public Function Update(ByRef _Conexion As MySqlConnection, Optional ByRef _tran As MySqlTransaction = Nothing) As Boolean
        Dim myCmd As New MySqlCommand
        Dim myParam As New MySqlParameter
        If (_Conexion.State = ConnectionState.Closed) Then _Conexion.Open()
        Dim Tran As MySqlTransaction
        If (_tran Is Nothing) Then
            Tran = _Conexion.BeginTransaction
        Else
            Tran = _tran
        End If
        myCmd.Transaction = Tran
        myCmd.Connection = _Conexion

        Try

            myCmd.CommandText = "UPDATE horario_trabajo SET  dia = ?dia, horas = ?horas  " &
                                "WHERE  id_personal = ?id_personal AND dia = ?dia "

            myParam = myCmd.Parameters.Add("?id_personal", MySqlDbType.Int32, 11)
            myParam.Value = id_personal

            myParam = myCmd.Parameters.Add("?dia", MySqlDbType.Enum)
            myParam.Value = dia

            myParam = myCmd.Parameters.Add("?horas", MySqlDbType.Int24, 6)
            myParam.Value = horas

            ' True is returned whatever the affected-row count, so a person and day with no
            ' existing row also yields True and nothing is inserted.
            myCmd.ExecuteNonQuery()
            If (_tran Is Nothing) Then Tran.Commit()
        Catch ex As Exception
            If _tran Is Nothing Then Tran.Rollback()
            Throw New Exception(ex.Message)
        End Try
        Return True

    End Function
#End Region
End Class
