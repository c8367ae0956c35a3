' Sets up the schedule form. On load it lays out the panels for the selected schedule kind, loads
' a saved shift when idturno is positive, then sets flag2 and recalculates time. Either radio
' button reruns that layout and recalculation.
Imports System.ComponentModel

Partial Public Class FrmHorarios
    Inherits System.Windows.Forms.Form

#Region "Configurar Horarios"
    Private Sub FrmAsignarHorarios_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        flag1 = True
        controlarPaneles(sender, e)


        ' A zero or negative idturno skips loading entirely.
        If idturno > 0 Then
            cargarHorario(idturno)
        End If

        flag2 = True
        CalcularTiempo()


    End Sub


    Private Sub variableRadioButton2_CheckedChanged(sender As Object, e As EventArgs) Handles variableRadioButton2.CheckedChanged
        controlarPaneles(sender, e)
        CalcularTiempo()
    End Sub

    Private Sub fijoRadioButton1_CheckedChanged(sender As Object, e As EventArgs) Handles fijoRadioButton1.CheckedChanged
        controlarPaneles(sender, e)
        CalcularTiempo()
    End Sub

    Private Sub controlarPaneles(sender As Object, e As EventArgs)
        Encabezado1Panel2.Visible = True
        Encabezado2Panel22.Visible = True
        HorasPanel1.Visible = True
        ' The default layout is 681 wide with the hours panel at x=608. In variable mode the
        ' second header is hidden, the hours panel moves to x=357 and the width drops to 469,
        ' which is 212 pixels narrower.
        HorasPanel1.Location = New Point(608, 6)
        TabControl1.Width = 681
        TabPage1.Width = 681
        If variableRadioButton2.Checked Then
            Encabezado2Panel22.Visible = False
            HorasPanel1.Location = New Point(357, 6)

            TabControl1.Width = 469
            TabPage1.Width = 469
        End If


        ' Every day checkbox handler is replayed with the same sender and args so its effects are
        ' reapplied after the layout change.
        LunesCheckBox5_CheckedChanged(sender, e)
        MartesCheckBox4_CheckedChanged(sender, e)
        MiercolesCheckBox3_CheckedChanged(sender, e)
        JuevesCheckBox2_CheckedChanged(sender, e)
        ViernesCheckBox1_CheckedChanged(sender, e)
        sabadoCheckBox7_CheckedChanged(sender, e)
        domingoCheckBox6_CheckedChanged(sender, e)

        TabPage1.Invalidate()

    End Sub

    Private Sub FrmHorarios_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' AutoValidate EnableAllowFocusChange lets a form close with a field that fails validation;
        ' Mono refuses the close instead.
        e.Cancel = False
    End Sub

    Private Sub descripcionTextBox1_Validating(sender As Object, e As CancelEventArgs) Handles descripcionTextBox1.Validating
        ' Only zero length fails, so a description of spaces passes.
        If descripcionTextBox1.Text.Length = 0 Then
            ErrorProvider1.SetError(descripcionTextBox1, "Ingrese la descripcion del turno")
            e.Cancel = True
        Else
            ErrorProvider1.SetError(descripcionTextBox1, "")
            e.Cancel = False
            ' The save button is enabled here, but this method never disables it on failure.
            guardarButton1.Enabled = True
        End If
    End Sub

#End Region



End Class
