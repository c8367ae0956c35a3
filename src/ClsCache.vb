' Keeps one shared, lazily built instance that caches lists of personnel and holidays. Once that
' instance is ten minutes old it is thrown away, so the lists are reloaded from the database on
' the next access. Each list is filled on its first read through the session connection and then
' reused until its instance expires.
Imports MySql.Data.MySqlClient

Public Class ClsCache

    Private Shared _Instancia As ClsCache
    Private _DB As String

    Property DB As String
        Get
            Return _DB
        End Get
        Set(ByVal value As String)
            _DB = value
        End Set
    End Property

    Public Sub New()
        DB = "draveren"
    End Sub

    ''' <summary>
    ''' Creation time of the current instance. It starts at type load and is reset only when the
    ''' getter builds a new instance.
    ''' </summary>
    Private Shared ttl As Date = Now

    Public Shared Property Instancia() As ClsCache
        Get
            ' An instance built at 9:00:00 is still returned at 9:09:00 and is replaced at 9:10:00
            ' or later.
            If DateDiff(DateInterval.Minute, ttl, Now) >= 10 Then
                _Instancia = Nothing
            End If

            If _Instancia Is Nothing Then
                _Instancia = New ClsCache

                ttl = Now

            End If
            Return _Instancia
        End Get
        Set(ByVal value As ClsCache)
            _Instancia = value
        End Set
    End Property
    '---------------------------------------------------------------------------------------------------------------------------
    Private _lstPersonal As List(Of personal)
    Property lstPersonal As List(Of personal)
        Get
            If _lstPersonal Is Nothing Then
                _lstPersonal = New List(Of personal)
                _lstPersonal = personal.FillList(ClsVariablesSesion.Instancia.getConn)

            End If
            Return _lstPersonal
        End Get
        Set(ByVal value As List(Of personal))

        End Set
    End Property

    '-----------------------------------------------------------------------------------------------------------------------------
    Private _lstFeriados As List(Of feriados)
    Property lstFeriados() As List(Of feriados)
        Get
            If _lstFeriados Is Nothing Then
                _lstFeriados = New List(Of feriados)
                _lstFeriados = feriados.FillList(ClsVariablesSesion.Instancia.getConn)
            End If

            Return _lstFeriados
        End Get
        Set(ByVal value As List(Of feriados))
            _lstFeriados = value
        End Set
    End Property
    '--------------------------------------------------------------------------------------------------------------------------
End Class
