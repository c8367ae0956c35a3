''' <summary>
''' Lets the user choose one radio button and reports the choice back through public properties. On
''' OK, the checked button's text fills Finger and Hand, and its name gives HandNumeric. The caller
''' sets NombreUsuario before showing the form.
''' </summary>
Public Class DatosPersonales
    Public Property HandNumeric As Integer
    Public Property Hand As String
    Public Property Finger As String
    Public Property NombreUsuario As String

    Private Sub OK_Button_Click(sender As Object, e As EventArgs) Handles OK_Button.Click
        Dim c As Control
        Dim edo() As String

        ' If no button is checked, the properties keep their earlier values and OK is still
        ' returned.
        For Each c In Me.Controls
            If TypeOf c Is RadioButton Then
                If CType(c, RadioButton).Checked = True Then
                    ' The text must be finger then hand, split by a space: "Index Right" gives
                    ' Finger "Index" and Hand "Right".
                    edo = c.Text.Split(" "c)
                    Finger = edo(0)
                    Hand = edo(1)
                    ' The number after "RadioFinger" is read, so "RadioFinger10" gives 10.
                    HandNumeric = CInt(c.Name.Substring("RadioFinger".Length))
                    Exit For
                End If
            End If
        Next
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(sender As Object, e As EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub DatosPersonales_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Load reads NombreUsuario only once, so it must be set before the form is shown.
        Me.UsuarioLabel.Text = NombreUsuario
    End Sub
End Class
