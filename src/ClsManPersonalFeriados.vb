' Passes requests for sectors, personnel, holidays and vacations through to the data classes with
' getConn, and adds getTrn to each write. Holiday assignment replaces the whole set:
' deleteFeriadosAsignados clears an employee's holidays, then insertPersonalFeriados adds each
' chosen one, both on the same getTrn. AltaVacacion uses the same delete-then-insert pattern for
' vacations taken from grid rows.
Imports MySql.Data.MySqlClient

Public Class ClsManPersonalFeriados
    Inherits ClsManPrincipal

    Public Function getSectores() As DataTable
        Return Clssector.getSector(getConn)
    End Function

    Public Function getPersonal(idsector As Integer) As DataTable
        Return Clspersonal.getPersonal(idsector, getConn)
    End Function

    Public Function getFeriadosForPersonal() As DataTable
        Return Clsferiados.getFeriadosForPersonal(getConn)
    End Function

    Public Function getFeriadosAsignadosByPersonal(idpersonal As Integer) As DataTable
        Return Clsferiados.getFeriadosAsignados(idpersonal, getConn)
    End Function

    Public Sub deleteFeriadosAsignados(idpersonal As Integer)
        Clsferiados.deleteFeriadosAsignados(idpersonal, getConn, getTrn)
    End Sub

    Public Sub insertPersonalFeriados(idpersonal As Integer, idferiado As Integer)
        Clsferiados.insertFeriadosToPersonal(idpersonal, idferiado, getConn, getTrn)
    End Sub

    Public Function getVacacionesForPersonal(IdPersonal As Integer) As DataTable
        Return Clsvacaciones.getVacacionesForPersonal(IdPersonal, getConn)
    End Function

    ''' <summary>
    ''' Returns the same table as getSectores, since both call Clssector.getSector with getConn.
    ''' </summary>
    Public Function getSector() As DataTable
        Return Clssector.getSector(getConn)
    End Function

    Public Function getPersonalForSector(IdSector) As DataTable
        Return Clspersonal.getPersonalByIDSector(IdSector, getConn)
    End Function

    ''' <summary>
    ''' Replaces the employee's vacations with the grid rows. All existing rows are deleted first,
    ''' then every row is inserted again. Cell names must match the grid's column names.
    ''' </summary>
    Public Sub AltaVacacion(Grilla As DataGridView, IdPersonal As Integer)
        ' One Clsvacaciones instance is reused for every row. Each pass overwrites fecha_inicio,
        ' fecha_fin and id_personal before Insert, so no value from an earlier row reaches a later
        ' insert.
        Dim Vac As New Clsvacaciones
        With Vac
            Clsvacaciones.deleteVacacionesForPersonal(IdPersonal, getConn, getTrn)
            For Each Row As DataGridViewRow In Grilla.Rows
                .fecha_inicio = CDate(Row.Cells("fecha_inicioDataGridView").Value)
                .fecha_fin = CDate(Row.Cells("fecha_finDataGridView").Value)
                .id_personal = IdPersonal
                .Insert(getConn, getTrn)
            Next
        End With
    End Sub

End Class
