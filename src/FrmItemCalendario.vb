''' <summary>
''' Dialog for picking an entry and exit date/time; each picker pushes the other along when crossed,
''' and Accept returns OK only if entry is strictly before exit.
''' </summary>
Public Class FrmItemCalendario

    ''' <summary>
    ''' Hour gap used when one picker is moved to follow the other; at 0 they end equal, which
    ''' Accept rejects.
    ''' </summary>
    Public limite_hora As Integer

    Private Sub aceptarButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles aceptarButton1.Click

        ' Equal times fail this check and fall through to the error.
        If DateTime.Compare(entradaDateTimePicker1.Value, salidaDateTimePicker2.Value) < 0 Then
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
            Exit Sub
        End If

        MessageBox.Show("La Fecha\Hora de entrada debe ser menor que la Fecha\Hora de salida", "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)


    End Sub

    Private Sub cancelarButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cancelarButton2.Click

        Me.Close()

    End Sub

    Private Sub entradaDateTimePicker1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles entradaDateTimePicker1.ValueChanged

        If DateTime.Compare(entradaDateTimePicker1.Value, salidaDateTimePicker2.Value) > 0 Then
            ' Example: entry 10:00, exit 09:00, limite_hora 2 gives exit 12:00.
            salidaDateTimePicker2.Value = entradaDateTimePicker1.Value.AddHours(limite_hora)
        End If

    End Sub

    Private Sub salidaDateTimePicker2_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles salidaDateTimePicker2.ValueChanged

        If DateTime.Compare(salidaDateTimePicker2.Value, entradaDateTimePicker1.Value) < 0 Then
            ' Moves entry back by limite_hora hours from the new exit.
            entradaDateTimePicker1.Value = salidaDateTimePicker2.Value.AddHours(limite_hora * -1)
        End If

    End Sub

End Class
