' Stores a fingerprint template with its quality score for one person, finger and hand in the
' huellas table. Insert and Update write through parameterised commands that open the connection
' when it is not Open and either join the caller's transaction or run their own. A row is
' identified by id_personal, dedo and mano together, the same triple existeHuella looks up.
' LeerHuellas loads every template for the sector set in My.Settings.IdSector, turning dedo and
' mano into numbers.
Imports MySql.Data.MySqlClient
Public Class Clshuellas

#Region "Campos"
    Private _id_personal As Int32
    Private _dedo As String
    Private _mano As String
    ''' <summary>
    ''' Raw template bytes, bound as LONGBLOB; the default constructor leaves the array Nothing.
    ''' </summary>
    Private _huella() As Byte
    Private _quality As Int32
#End Region

#Region "Propiedades"
    Private m_EstadoFila As Char

    Public Property quality() As Int32
        Get
            Return _quality
        End Get
        Set(value As Int32)
            _quality = value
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
    Public Property dedo() As String
        Get
            Return _dedo
        End Get
        Set(value As String)
            _dedo = value
        End Set
    End Property
    Public Property mano() As String
        Get
            Return _mano
        End Get
        Set(value As String)
            _mano = value
        End Set
    End Property
    Public Property huella() As Byte()
        Get
            Return _huella
        End Get
        Set(value As Byte())
            _huella = value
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
    Public Sub New()
        id_personal = CInt(0)
        dedo = ""
        mano = ""
        huella = Nothing
        quality = 0
    End Sub

#End Region

#Region "Metodos CRUD"
    ''' <summary>
    ''' Selects every row of huellas including each template blob, so the result grows with the
    ''' whole table; Fill opens and closes the connection itself when it was closed.
    ''' </summary>
    Public Function Leer(ByVal _id_personal As Int32, ByVal _dedo As String, ByVal _mano As String, ByRef _Conexion As MySqlConnection) As DataTable
        Using selectCommand As New MySqlCommand
            With selectCommand
                .CommandText = "SELECT id_personal,dedo,mano,huella,quality FROM huellas"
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
            myCmd.CommandText = "INSERT INTO huellas (id_personal,dedo,mano,huella,quality) VALUES (?id_personal,?dedo,?mano,?huella,?quality)"
            myParam = myCmd.Parameters.Add("?id_personal", MySqlDbType.UInt32, 11)
            myParam.Value = id_personal

            myParam = myCmd.Parameters.Add("?dedo", MySqlDbType.Enum)
            myParam.Value = dedo

            myParam = myCmd.Parameters.Add("?mano", MySqlDbType.Enum)
            myParam.Value = mano

            myParam = myCmd.Parameters.Add("?huella", MySqlDbType.LongBlob)
            myParam.Value = huella

            myParam = myCmd.Parameters.Add("?quality", MySqlDbType.Int16, 5)
            myParam.Value = quality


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

            ' Only huella and quality change; person, finger and hand in the WHERE clause pick the
            ' row, so a template is replaced only when all three match an existing row exactly.
            ' With no match nothing is written and True is still returned.
            myCmd.CommandText = "UPDATE huellas SET  huella = ?huella, " &
                " quality = ?quality " &
                " WHERE id_personal = ?id_personal AND dedo = ?dedo AND mano = ?mano "

            myParam = myCmd.Parameters.Add("?id_personal", MySqlDbType.Int32, 11)
            myParam.Value = id_personal
            myParam = myCmd.Parameters.Add("?dedo", MySqlDbType.Enum)
            myParam.Value = dedo
            myParam = myCmd.Parameters.Add("?mano", MySqlDbType.Enum)
            myParam.Value = mano
            myParam = myCmd.Parameters.Add("?huella", MySqlDbType.LongBlob)
            myParam.Value = huella
            myParam = myCmd.Parameters.Add("?quality", MySqlDbType.Int16, 5)
            myParam.Value = quality

            myCmd.ExecuteNonQuery()
            If (_tran Is Nothing) Then Tran.Commit()
        Catch ex As Exception
            If _tran Is Nothing Then Tran.Rollback()
            Throw New Exception(ex.Message)
        End Try
        Return True

    End Function
#End Region

    Shared Function LeerHuellas() As DataTable
        Dim ClsMan = New ClsManPrincipal()
        ' Delegates to the overload below, passing the connection returned by
        ' ClsManPrincipal.getConn.
        Return LeerHuellas(ClsMan.getConn)
    End Function

    ' Método: Leer Huellas 
    ' Descripción: Lee las huella
    Shared Function LeerHuellas(conn As MySqlConnection) As DataTable
        Using Comm As New MySqlCommand
            With Comm
                .Connection = conn
                ' An ENUM plus 0 yields its 1-based index, so mano comes back as a number and dedo
                ' is shifted by 5 unless mano's index is 1. For example, mano index 2 and dedo
                ' index 3 read as dedo 8, mano 2, which gives each finger of both hands a distinct
                ' number.
                .CommandText = "select nya,id_personal, dedo+(if(mano+0=1,0,5)) as dedo,mano+0 as mano,huella,quality from huellas h
 join personal p using(id_personal)
 join sector s using(id_sector)
 WHERE id_sector=?idSector"
                ' The sector filter comes from application settings rather than an argument, so
                ' both overloads return only that configured sector's people.
                .Parameters.AddWithValue("?idSector", My.Settings.IdSector)
                Dim da As MySqlDataAdapter = New MySqlDataAdapter(Comm)
                Dim dt As DataTable = New DataTable()
                da.Fill(dt)
                Return dt
            End With
        End Using
    End Function

    Function existeHuella(conn As MySqlConnection) As Boolean
        Using Comm As New MySqlCommand
            With Comm
                Try
                    .Connection = conn
                    .CommandText = "SELECT h.id_personal from huellas h
 where h.id_personal =?idpersonal and h.dedo=?dedo and
 h.mano=?mano"
                    .Parameters.AddWithValue("?idpersonal", Me.id_personal)
                    .Parameters.AddWithValue("?mano", Me.mano)
                    .Parameters.AddWithValue("?dedo", Me.dedo)
                    ' ExecuteScalar returns the first matching row's id_personal, so a found row
                    ' whose id is 0 still reports False; all three lookup values come from the
                    ' object's own properties.
                    If (.ExecuteScalar > 0) Then
                        Return True
                    Else
                        Return False
                    End If
                Catch ex As Exception
                    ' Wrapping keeps only the message and drops the original exception type and
                    ' stack trace.
                    Throw New Exception(ex.Message)
                End Try
            End With
        End Using
    End Function
End Class
