''' <summary>
''' Reads and writes named extra values packed into the adicionales string of a wrapped object,
''' reached by late binding. The string holds comma-separated name=value pairs. Several values for
''' one name are joined with "|". A name carries the "&lt;dec&gt;" marker when its values are
''' decimals stored with "." as the separator. Every setter ends in the string-array setAdicional,
''' which calls getAdicional to find the old pair and then replaces, removes or appends text.
''' Readers split the string again on each call.
''' </summary>
Public Class adicional
    ''' <summary>
    ''' Culture decimal separator, used to turn stored "." decimals into local text on read and back
    ''' into "." on write.
    ''' </summary>
    Dim DecSep As String = Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator
    Dim _adi As Object
    Public Sub New(ByRef Adicionales As Object)
        _adi = Adicionales
    End Sub

    ''' <summary>
    ''' Reads as "" when the wrapped object or its adicionales is Nothing, and writes are dropped in
    ''' those same cases, so a Nothing adicionales is never filled here.
    ''' </summary>
    Private Property strAdicionales() As String
        Get
            If _adi IsNot Nothing AndAlso _adi.adicionales IsNot Nothing Then
                Return _adi.adicionales
            Else
                Return ""
            End If

        End Get
        Set(ByVal value As String)
            If _adi IsNot Nothing AndAlso _adi.adicionales IsNot Nothing Then
                _adi.adicionales = value
            End If
        End Set
    End Property
    Public Function getAdicional(ByVal nombreAdicional As String) As String
        Dim separador As String = ","
        If strAdicionales.Length > 0 Then  'el string adicionales tiene almacenados todos los adicionales
            For Each itemAdicional As Object In System.Text.RegularExpressions.Regex.Split(strAdicionales, "[" & separador & "]")
                ' Names match ignoring case, outer spaces and the <dec> marker, and the value is
                ' the text after the first "=". With "Peso<dec>=2.5,color=rojo|azul" and a ","
                ' separator, getAdicional("PESO") gives "2,5".
                Dim nombreItem As String = itemAdicional.Split("=")(0).ToLower.Trim
                If nombreItem.Replace("<dec>", "") = nombreAdicional.ToLower.Trim Then
                    If nombreItem.Contains("<dec>") Then
                        Return itemAdicional.Split("=")(1).Replace(".", DecSep)
                    Else
                        Return itemAdicional.Split("=")(1)
                    End If
                End If
            Next
        End If
        ' A missing name gives "", which setAdicional takes to mean no previous value.
        Return ""
    End Function
    Public Sub setAdicional(ByVal nombreAdicional As String, ByVal valor As Decimal)
        ' Decimals are stored in "." form under the name plus <dec>, so they read back correctly
        ' in any culture.
        setAdicional(nombreAdicional & "<dec>", {valor.ToString.Replace(DecSep, ".")})
    End Sub
    Public Sub setAdicional(ByVal nombreAdicional As String, ByVal valor As String)
        setAdicional(nombreAdicional, {valor})
    End Sub
    Public Sub setAdicional(ByVal nombreAdicional As String, ByVal valores() As Decimal)
        Dim strValores As New List(Of String)
        For Each v As Object In valores
            strValores.Add(v.ToString.Replace(DecSep, "."))
        Next
        setAdicional(nombreAdicional & "<dec>", strValores.ToArray)
    End Sub
    Public Sub setAdicional(ByVal nombreAdicional As String, ByVal valores() As String)
        Dim adicionalPrevio As Object = getAdicional(nombreAdicional.Replace("<dec>", ""))
        If adicionalPrevio.Trim.Length > 0 Then  'Extraigo los id o valores previos iguales
            If String.Join("", valores).Trim.Length > 0 Then
                'modificacion
                If nombreAdicional.Contains("<dec>") Then
                    ' The previous decimal came back in local form, so it is turned back into "."
                    ' before the exact, case-sensitive text replace of name=old value.
                    strAdicionales = strAdicionales.Replace(nombreAdicional & "=" & adicionalPrevio.ToString.Replace(DecSep, "."), nombreAdicional & "=" & String.Join("|", valores))
                Else
                    strAdicionales = strAdicionales.Replace(nombreAdicional & "=" & adicionalPrevio, nombreAdicional & "=" & String.Join("|", valores))
                End If
            Else 'Eliminar
                ' Empty new values delete the pair. From "a=1,b=2", setAdicional("a", "") removes
                ' "a=1", then the leftover commas are trimmed, leaving "b=2".
                strAdicionales = strAdicionales.Replace(nombreAdicional & "=" & If(nombreAdicional.Contains("<dec>"), adicionalPrevio.ToString.Replace(DecSep, "."), adicionalPrevio.ToString), "").Replace(",,", ",").Trim(","c)
            End If
        Else
            If String.Join("", valores).Trim.Length > 0 Then
                'no hay un adicional previo y el nuevo me trajo datos.. nuevo guardado
                If strAdicionales.Trim.Length > 0 Then strAdicionales &= ","
                strAdicionales &= nombreAdicional & "=" & String.Join("|", valores)
            Else
                'no hay un adicional previo ni un adicional nuevo que guardar.. ninguna operacion a realizar
            End If
        End If
    End Sub
    Public Function hasAdicional(ByVal nombreAdicional As String, ByVal unValor As String) As Boolean
        ' Case-insensitive match against the "|" list, so "color=rojo|azul" with unValor "AZUL"
        ' gives True.
        Dim vals As String() = getAdicional(nombreAdicional).ToUpper.Split("|")
        Return vals.Contains(unValor.ToUpper)
    End Function

    Public Function vLstNombresAdicionales() As List(Of String)
        Dim lst As New List(Of String)
        Dim separador As String = ","
        For Each adici As String In System.Text.RegularExpressions.Regex.Split(strAdicionales, "[" & separador & "]")
            ' An empty string still splits into one empty item, so the list then holds a single
            ' "".
            lst.Add(adici.Split("=").First.ToLower.Trim.Replace("<dec>", ""))
        Next
        Return lst
    End Function
    Public Function getAdicionales(ByVal nombreAdicional As String) As List(Of String)
        Dim separador As Char = "|"c
        ' A missing name yields a one-element list holding "".
        Return getAdicional(nombreAdicional).Split(separador).ToList
    End Function
End Class
