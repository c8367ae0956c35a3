' Handles staff data. It looks up people by id, DNI, name or sector, and inserts and updates them
' through Clspersonal. It also computes the next legajo per sucursal and writes entry and exit
' timestamps (fechahora_i, fechahora_e) to the horario table. Most queries run directly on the
' inherited session connection through MySqlCommand without a transaction. Only insertPersonal and
' updatePersonal pass getTrn.
Imports MySql.Data.MySqlClient
Public Class ClsManPersonal
    Inherits ClsManPrincipal

    Private _sector As sector

    ''' <summary>
    ''' Created empty on first read, so the getter never returns Nothing.
    ''' </summary>
    Property sector As sector
        Get
            If _sector Is Nothing Then _sector = New sector
            Return _sector
        End Get
        Set(value As sector)
            _sector = value
        End Set
    End Property

    ''' <summary>
    ''' Returns False when the newest horario row for the person, ordered by fechahora, has the same
    ''' tipo as Tipo, and True otherwise. With no rows ExecuteScalar returns Nothing, which differs
    ''' from any non-empty Tipo, so the result is True.
    ''' </summary>
    Public Function ControlarTipo(Tipo As String, Id_Personal As Integer) As Boolean
        Using cmd As New MySqlCommand
            With cmd
                .Connection = getConn
                .CommandText = "SELECT tipo FROM horario WHERE id_personal=?id_personal
 order by fechahora desc limit 1"
                .Parameters.AddWithValue("?id_personal", Id_Personal)
                Dim ret As String = .ExecuteScalar
                If ret = Tipo Then
                    Return False
                Else
                    Return True
                End If
            End With
        End Using
    End Function

    ''' <summary>
    ''' Returns the name with the ten newest horario rows, ordered by entry time descending. The
    ''' Catch rethrows a plain Exception carrying only the message, so callers lose the MySQL
    ''' exception type and stack trace.
    ''' </summary>
    Public Function getHorarioPersonal(idpersonal As Integer) As DataTable
        Using cmd As New MySqlCommand
            With cmd
                Try
                    .Connection = getConn
                    .CommandText = "SELECT p.nya, h.fechahora_i, h.fechahora_e FROM personal p
 JOIN horario h using(id_personal)
 where id_personal=?idpersonal
 order by h.fechahora_i desc
 limit 10"
                    .Parameters.AddWithValue("?idpersonal", idpersonal)
                    Dim dat As New MySqlDataAdapter(cmd)
                    Dim tbl As New DataTable
                    dat.Fill(tbl)
                    Return tbl
                Catch ex As Exception
                    Throw New Exception(ex.Message)
                End Try
            End With
        End Using
    End Function

    ''' <summary>
    ''' The next legajo for a sucursal is MAX(legajo)+1, and IFNULL makes a sucursal with no staff
    ''' start at 1. For example, existing legajos 1, 2 and 41 give 42. The scalar is converted to
    ''' Integer on return.
    ''' </summary>
    Public Function UltimoLegajo(Sucursal As Integer) As Integer
        Using cmd As New MySqlCommand
            With cmd
                .Connection = getConn
                .CommandText = "SELECT IFNULL(MAX(legajo),0)+1 FROM personal WHERE sucursal=?sucursal"
                .Parameters.AddWithValue("?sucursal", Sucursal)
                Return .ExecuteScalar
            End With
        End Using
    End Function

    ''' <summary>
    ''' An id of zero or less drops the WHERE and returns every person. The LEFT JOIN keeps people
    ''' with no huellas row, and their fingerprint columns come back as DBNull. GROUP BY id_personal
    ''' collapses several huellas rows into one row per person.
    ''' </summary>
    Public Function LeerPersonalbyId(id_personal As Integer) As DataTable
        Using cmd As New MySqlCommand
            With cmd
                .Connection = getConn
                ' Adding 0 to dedo and mano makes MySQL return those columns as numbers.
                .CommandText = "SELECT id_personal,nya, dni,email,sucursal,legajo, dedo+0 as dedo,mano+0 as mano,huella,quality,id_categoria,id_tipo_personal,id_sector FROM personal p
 LEFT JOIN huellas h using(id_personal)"
                If id_personal > 0 Then
                    .CommandText &= " WHERE id_personal=?id_personal"
                    .Parameters.AddWithValue("?id_personal", id_personal)
                End If
                ' Appended after the optional WHERE so the clause order stays valid whether or not
                ' a filter was added.
                .CommandText &= " group by id_personal"
                Dim da As New MySqlDataAdapter(cmd)
                Dim Table As New DataTable
                da.Fill(Table)
                Return Table
            End With
        End Using
    End Function
    'Buscar Solo dni----------------------------------------------
    Public Function LeerPersonal(Dni As Integer, IdSuc As Integer) As DataTable

        ' There are four cases, depending on which argument is above zero: DNI and sector, DNI
        ' only, sector only, or neither, which returns everyone. IdSuc is compared with id_sector;
        ' e.g. Dni 0 and IdSuc 3 yields WHERE id_sector=?idSuc. Rows are grouped per person as in
        ' LeerPersonalbyId.
        Using cmd As New MySqlCommand
            With cmd
                .Connection = getConn
                .CommandText = "SELECT id_personal,nya, dni,email,sucursal,legajo, dedo+0 as dedo,mano+0 as mano,huella,quality,id_categoria,id_tipo_personal,id_sector FROM personal p
 LEFT JOIN huellas h using(id_personal) "
                If Dni > 0 Then
                    .CommandText &= " WHERE dni=?dni"
                    .Parameters.AddWithValue("?dni", Dni)
                    If IdSuc > 0 Then
                        .CommandText &= " AND id_sector=?idSuc"
                        .Parameters.AddWithValue("?idSuc", IdSuc)
                    End If
                Else
                    If IdSuc > 0 Then
                        .CommandText &= " WHERE id_sector=?idSuc"
                        .Parameters.AddWithValue("?idSuc", IdSuc)
                    End If
                End If
                .CommandText &= " GROUP BY id_personal"
                Dim da As New MySqlDataAdapter(cmd)
                Dim Table As New DataTable
                da.Fill(Table)
                Return Table
            End With
        End Using
    End Function

    'Buscar Solo Nya----------------------------------------------
    Public Function LeerPersonal(Nya As String, IdSuc As Integer) As DataTable
        ' Uses the same four-way filter as the DNI overload, but the name is matched as a
        ' substring. Nya "ana" becomes the pattern %ana%, and any % or _ in Nya also act as
        ' wildcards. An empty Nya skips the name filter, and Nothing throws on .Length.
        Using cmd As New MySqlCommand
            With cmd
                .Connection = getConn
                .CommandText = "SELECT id_personal,nya, dni,email,sucursal,legajo, dedo+0 as dedo,mano+0 as mano,huella,quality,id_categoria,id_tipo_personal,id_sector FROM personal p
 LEFT JOIN huellas h using(id_personal) "
                If Nya.Length > 0 Then
                    .CommandText &= " WHERE nya like ?nya"
                    .Parameters.AddWithValue("?nya", "%" + Nya + "%")
                    If IdSuc > 0 Then
                        .CommandText &= " AND id_sector=?idSuc"
                        .Parameters.AddWithValue("?idSuc", IdSuc)
                    End If
                Else
                    If IdSuc > 0 Then
                        .CommandText &= " WHERE id_sector=?idSuc"
                        .Parameters.AddWithValue("?idSuc", IdSuc)
                    End If
                End If
                .CommandText &= " GROUP BY id_personal"
                Dim da As New MySqlDataAdapter(cmd)
                Dim Table As New DataTable
                da.Fill(Table)
                Return Table
            End With
        End Using
    End Function


    ''' <summary>
    ''' The inner joins on tipo_personal, sector and categoria return no row for a person whose id
    ''' has no match in any one of them. getPersonal reads the same personal columns without the
    ''' joins. Errors are rewrapped as in getHorarioPersonal.
    ''' </summary>
    Public Function getFullPersonal(idpersonal As Integer) As DataTable
        Using cmd As New MySqlCommand
            With cmd
                Try
                    .Connection = getConn
                    .CommandText = "SELECT p.id_personal, p.nya, p.sucursal, p.legajo, p.dni, p.cuil, p.fecha_nacimiento, p.telefono,  p.foto, p.email, p.observaciones, p.activo, p.sexo, p.fecha_ingreso, p.fecha_egreso,  p.id_categoria, p.id_tipo_personal, p.id_sector,t.descripcion as tipo_personal,s.nombre as sector, c.descripcion as categoria FROM personal p
 JOIN tipo_personal t using(id_tipo_personal)
 JOIN sector s using(id_sector)
 JOIN categoria c using(id_categoria)
 WHERE p.id_personal=?idpersonal"
                    .Parameters.AddWithValue("?idpersonal", idpersonal)
                    Dim dat As New MySqlDataAdapter(cmd)
                    Dim tbl As New DataTable
                    dat.Fill(tbl)
                    Return tbl
                Catch ex As Exception
                    Throw New Exception(ex.Message)
                End Try
            End With
        End Using
    End Function

    ''' <summary>
    ''' LIMIT 1 yields at most one row, and an unknown id yields an empty table rather than an
    ''' error.
    ''' </summary>
    Public Function getPersonal(idpersonal As Integer) As DataTable
        Using cmd As New MySqlCommand
            With cmd
                Try
                    .Connection = getConn
                    .CommandText = "SELECT p.id_personal, p.nya, p.sucursal, p.legajo, p.dni, p.cuil, p.fecha_nacimiento,
 p.telefono,  p.foto, p.email, p.observaciones, p.activo, p.sexo, p.fecha_ingreso,
 p.fecha_egreso,  p.id_categoria, p.id_tipo_personal, p.id_sector
 from personal p WHERE p.id_personal=?idpersonal limit 1"
                    .Parameters.AddWithValue("?idpersonal", idpersonal)
                    Dim dat As New MySqlDataAdapter(cmd)
                    Dim tbl As New DataTable
                    dat.Fill(tbl)
                    Return tbl
                Catch ex As Exception
                    Throw New Exception(ex.Message)
                End Try
            End With
        End Using
    End Function

    ''' <summary>
    ''' A new personal row is always inserted first. With idPersonal above zero,
    ''' Clspersonal.updateIdPersonal receives the old and new ids on the same transaction, and the
    ''' old id is returned. For example, idPersonal 7 with new row 15 calls updateIdPersonal(7, 15)
    ''' and returns 7. Otherwise the new id is returned.
    ''' </summary>
    Public Function insertPersonal(dni As String, cuil As String, nya As String, sexo As String, mail As String, fe_eg As Date, fe_ing As Date, fe_nac As Date, suc As String, leg As String, tel As String, idcat As Integer, idtipo As Integer, idsec As Integer, obs As String, activo As Boolean, Optional Foto As Byte() = Nothing, Optional idPersonal As Integer = 0) As Integer
        Dim newIdPer = New Clspersonal With {.dni = dni _
    , .cuil = cuil _
    , .nya = nya _
    , .sexo = sexo _
    , .email = mail _
    , .fecha_egreso = fe_eg _
    , .fecha_ingreso = fe_ing _
    , .fecha_nacimiento = fe_nac _
    , .sucursal = suc _
    , .legajo = leg _
    , .telefono = tel _
    , .id_categoria = idcat _
    , .id_tipo_personal = idtipo _
    , .id_sector = idsec _
    , .observaciones = obs _
    , .activo = activo _
    , .foto = Foto}.Insert(getConn, getTrn)
        If idPersonal > 0 Then
            'es un cambio de dni entonces se cambia el id_personal por un new id_personal
            Clspersonal.updateIdPersonal(idPersonal, newIdPer, getConn, getTrn)
            Return idPersonal
        Else
            Return newIdPer
        End If
    End Function

    ''' <summary>
    ''' Builds a Clspersonal from every argument, with foto left as Nothing when Foto is omitted,
    ''' and returns Update's Boolean on getTrn.
    ''' </summary>
    Public Function updatePersonal(idpersonal As Integer, dni As String, cuil As String, nya As String, sexo As String, mail As String, fe_eg As Date, fe_ing As Date, fe_nac As Date, suc As String, leg As String, tel As String, idcat As Integer, idtipo As Integer, idsec As Integer, obs As String, activo As Boolean, Optional Foto As Byte() = Nothing) As Boolean
      Return New Clspersonal With {.id_personal = idpersonal _
    , .dni = dni _
    , .cuil = cuil _
    , .nya = nya _
    , .sexo = sexo _
    , .email = mail _
    , .fecha_egreso = fe_eg _
    , .fecha_ingreso = fe_ing _
    , .fecha_nacimiento = fe_nac _
    , .sucursal = suc _
    , .legajo = leg _
    , .telefono = tel _
    , .id_categoria = idcat _
    , .id_tipo_personal = idtipo _
    , .id_sector = idsec _
    , .observaciones = obs _
    , .activo = activo _
    , .foto = Foto}.Update(getConn, getTrn)
    End Function

    ''' <summary>
    ''' The entry time comes from the server's NOW(), not the client clock. The ?id_horario
    ''' parameter carries the person's id into id_personal. The new horario id is taken from
    ''' LastInsertedId and returned as Integer.
    ''' </summary>
    Public Function insertHorarioIngreso(Idpersonal As Integer, Optional observ As String = Nothing) As Integer
        Using cmd As New MySqlCommand
            With cmd
                .Connection = getConn
                .CommandText = "INSERT INTO horario (fechahora_i,id_personal) VALUES(NOW(),?id_horario)"
                .Parameters.AddWithValue("?id_horario", Idpersonal)
                .ExecuteNonQuery()
                Return .LastInsertedId
            End With
        End Using
    End Function

    ''' <summary>
    ''' Stamps fechahora_e with the server's NOW() on the row with the given id. An id that matches
    ''' no row changes nothing and raises no error.
    ''' </summary>
    Public Sub updateHorarioEgreso(idHorario As Integer, Optional observ As String = Nothing)
        Using cmd As New MySqlCommand
            With cmd
                .Connection = getConn
                .CommandText = "UPDATE horario SET fechahora_e=NOW() WHERE id_horario=?id_horario"
                .Parameters.AddWithValue("?id_horario", idHorario)
                .ExecuteNonQuery()
            End With
        End Using
    End Sub

    Public Function getIdHorarioSalida(idpersonal As Integer) As Integer
        Return Clshorario.getIdHorarioSalida(idpersonal, getConn)
    End Function

    Public Function isExistPersonal(idpersonal As Integer) As Boolean
        Return Clspersonal.isPersonal(idpersonal, getConn)
    End Function

End Class
