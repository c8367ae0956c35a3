' Holds a staff member, a sector and a file path, and stores that file's bytes on the sector
' record. The Personal and sector getters create an empty object on first read, so they never
' return Nothing.
Imports MySql.Data.MySqlClient
Public Class ClsInscripcion
    Inherits ClsManPrincipal
    Private _sector As sector
    Private _personal As personal
    Private _filename As String

    Property Personal As personal
        Get
            If _personal Is Nothing Then _personal = New personal
            Return _personal
        End Get
        Set(value As personal)
            _personal = value
        End Set
    End Property

    Public Property FileName As String
        Get
            Return _filename
        End Get
        Set(value As String)
            _filename = value
        End Set
    End Property

    Public Property sector As sector
        Get
            If _sector Is Nothing Then _sector = New sector
            Return _sector
        End Get
        Set(value As sector)
            _sector = value
        End Set
    End Property

    ''' <summary>
    ''' FileName must name a readable file, because the whole file is loaded into archivo_huella
    ''' before InsertUpdate runs. InsertUpdate is passed Nothing instead of getTrn.
    ''' </summary>
    Public Sub PreservarSector()
        With sector
            .archivo_huella = My.Computer.FileSystem.ReadAllBytes(FileName)
            .InsertUpdate(getConn, Nothing)
        End With
    End Sub
End Class
