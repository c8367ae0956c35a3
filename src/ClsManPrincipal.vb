' Serves as the base class for the manager classes. Their queries and writes get a connection
' through getConn, which reads the shared session connection from ClsVariablesSesion. Writes that
' must share a transaction use the per-instance transaction opened by IniciarTrn and read back
' through getTrn. The class also reads the database server's clock.
Imports MySql.Data.MySqlClient
Public Class ClsManPrincipal
    Private Const Usuario As String = "draveren"
    Private Const Clave As String = "<password>"
    Private conn As New MySqlConnection
    Private trn As MySqlTransaction
    Private _FechaHoy As Date = "1900-01-01 00:00:00"

    ReadOnly Property FechaHora As Date
        Get
            Using cmd As New MySqlCommand
                With cmd
                    .Connection = getConn
                    .CommandText = "SELECT NOW()"
                    ' Queries the server on every read, so the value follows the database clock at
                    ' the cost of one round trip each time.
                    Return Date.Parse(.ExecuteScalar.ToString)
                End With
            End Using
        End Get
    End Property

    ReadOnly Property FechaHoy As Date
        Get
            ' The 1900-01-01 value marks the date as not yet read. The date is fetched once per
            ' instance and then cached, so an instance kept past midnight keeps returning the
            ' earlier day.
            If _FechaHoy = "1900-01-01 00:00:00" Then
                Using cmd As New MySqlCommand
                    With cmd
                        .Connection = getConn
                        .CommandText = "SELECT CURRENT_DATE()"
                        _FechaHoy = Date.Parse(.ExecuteScalar.ToString)
                    End With
                End Using
            End If
            Return _FechaHoy
        End Get
    End Property

    WriteOnly Property setConn() As MySqlConnection
        Set(value As MySqlConnection)
            conn = value

        End Set
    End Property

    ReadOnly Property getConn() As MySqlConnection
        Get
            Try
                Return ClsVariablesSesion.Instancia.getConn
            Catch ex As Exception
                ' Whatever the answer, the error is raised again afterwards so that callers
                ' do not go on without a connection.
                If MessageBox.Show("Ocurrio un error al tratar de conectarse a la base de datos" & vbCr & _
                       "¿Desea volver a la configuracion inicial?", "Configuracion", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                End If
                Throw
            End Try
        End Get
    End Property

    ''' <summary>
    ''' getTrn returns Nothing until this runs. Each call replaces the stored transaction with a new
    ''' RepeatableRead one on the session connection.
    ''' </summary>
    Public Sub IniciarTrn()
        trn = getConn.BeginTransaction(IsolationLevel.RepeatableRead)
    End Sub

    ReadOnly Property getTrn() As MySqlTransaction
        Get
            Return trn
        End Get
    End Property

    ''' <summary>
    ''' Binds the command to the session connection and the current transaction, which is Nothing if
    ''' IniciarTrn has not been called.
    ''' </summary>
    Public Sub EjecutarConsulta(ByVal exe As MySqlCommand)
        With exe
            .Connection = getConn
            .Transaction = getTrn
            .ExecuteNonQuery()
        End With
    End Sub
End Class
