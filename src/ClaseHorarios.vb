' Holds one schedule window as a start day and time, an end day and time, and a row id. The values
' are only carried between callers; no database work happens here.
Imports MySql.Data.MySqlClient

Public Class ClaseHorarios
    Private _dia_desde As String
    Private _hora_desde As DateTime
    Private _dia_hasta As String
    Private _hora_hasta As DateTime
    ''' <summary>
    ''' The field is nullable, but the only constructor always assigns it, so it always has a value.
    ''' </summary>
    Private _id_horario As Integer?

    ''' <summary>
    ''' Omitting the id passes Nothing for an Integer, which is 0, so IdHorario then reads 0 rather
    ''' than failing.
    ''' </summary>
    Sub New(_dia_desde As String, _hora_desde As DateTime, _dia_hasta As String, _hora_hasta As DateTime, Optional _id_horario As Integer = Nothing)
        Me._dia_desde = _dia_desde
        Me._hora_desde = _hora_desde
        Me._dia_hasta = _dia_hasta
        Me._hora_hasta = _hora_hasta
        Me._id_horario = _id_horario


    End Sub

    Public Property DiaDesde As String
        Get
            Return _dia_desde
        End Get
        Set(value As String)
            _dia_desde = value
        End Set
    End Property

    Public Property DiaHasta As String
        Get
            Return _dia_hasta
        End Get
        Set(value As String)
            _dia_hasta = value
        End Set
    End Property

    Public Property HoraDesde As DateTime
        Get
            Return _hora_desde
        End Get
        Set(value As DateTime)
            _hora_desde = value
        End Set
    End Property

    Public Property HoraHasta As DateTime
        Get
            Return _hora_hasta
        End Get
        Set(value As DateTime)
            _hora_hasta = value
        End Set
    End Property

    Public Property IdHorario As Integer
        Get
            Return _id_horario.Value
        End Get
        Set(value As Integer)
            _id_horario = value
        End Set
    End Property

End Class
