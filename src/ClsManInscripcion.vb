' Saves one fingerprint per person, finger and hand, updating the stored one when it exists and
' inserting it otherwise.
Imports MySql.Data.MySqlClient
Public Class ClsManInscripcion
    Inherits ClsManPrincipal

    Public Sub insertOrUpdateHuella(idpersonal As Integer, dedo As String, mano As String, huella As Byte(), calidad As Integer)
        With New Clshuellas With {.id_personal = idpersonal _
    , .dedo = dedo.ToUpper _
    , .mano = mano.ToUpper _
    , .huella = huella _
    , .quality = calidad}
            ' The existence check gets only the connection; Update or Insert then also get getTrn.
            ' dedo and mano are upper-cased first, so Nothing for either throws.
            If .existeHuella(getConn) Then
                .Update(getConn, getTrn)
            Else
                .Insert(getConn, getTrn)
            End If
        End With
    End Sub
End Class
