' Declares the controls and state of a Windows Forms form for schedules: check boxes named for
' each weekday, per-day panels, day selectors, entry and exit time pickers, hour spinners,
' buttons, an error provider and a tolerance text box. Event handlers and layout live in other
' parts of this partial class, which share these fields.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class FrmHorarios
    Inherits System.Windows.Forms.Form

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses in other parts of the class bind to these controls, and
    ''' assigning a new instance moves those handlers to it automatically.
    ''' </summary>
    Friend WithEvents Salida2DateTimePicker5 As DateTimePicker
    Friend WithEvents Dia2DomainUpDown1 As DomainUpDown
    Friend WithEvents Encabezado2Panel22 As Panel
    Friend WithEvents HorasPanel1 As Panel
    Friend WithEvents Button21 As Button
    Friend WithEvents HoraNumericUpDown1 As NumericUpDown
    Friend WithEvents HoraNumericUpDown9 As NumericUpDown
    Friend WithEvents HoraNumericUpDown10 As NumericUpDown
    Friend WithEvents HoraNumericUpDown11 As NumericUpDown
    Friend WithEvents HoraNumericUpDown12 As NumericUpDown
    ''' <summary>
    ''' ErrorProvider shows an error icon beside whichever control it is given an error for.
    ''' </summary>
    Friend WithEvents ErrorProvider1 As ErrorProvider
    Friend WithEvents SabadoCheckBox As CheckBox
    Friend WithEvents DomingoCheckBox As CheckBox
    Friend WithEvents MartesCheckBox As CheckBox
    Friend WithEvents MiercolesCheckBox As CheckBox
    Friend WithEvents JuevesCheckBox As CheckBox
    Friend WithEvents ViernesCheckBox As CheckBox
    Friend WithEvents LunesCheckBox As CheckBox
    Friend WithEvents PanelJueves As Panel
    Friend WithEvents Button2 As Button
    Friend WithEvents Button1 As Button
    Friend WithEvents Button3 As Button
    Friend WithEvents Button4 As Button
    Friend WithEvents PanelDomingo As Panel
    Friend WithEvents Dia1DomainUpDown7 As DomainUpDown
    Friend WithEvents Entrada1DateTimePicker7 As DateTimePicker
    Friend WithEvents Salida1DateTimePicker7 As DateTimePicker
    Friend WithEvents Dia1DomainUpDown6 As DomainUpDown
    Friend WithEvents Entrada1DateTimePicker6 As DateTimePicker
    Friend WithEvents Salida1DateTimePicker6 As DateTimePicker
    Friend WithEvents PanelSabado As Panel
    Friend WithEvents Dia2DomainUpDown7 As DomainUpDown
    Friend WithEvents Entrada2DateTimePicker7 As DateTimePicker
    Friend WithEvents Salida2DateTimePicker7 As DateTimePicker
    Friend WithEvents PanelViernes As Panel
    Friend WithEvents Dia2DomainUpDown As DomainUpDown
    Friend WithEvents Entrada2DateTimePicker As DateTimePicker
    Friend WithEvents Salida2DateTimePicker As DateTimePicker
    Friend WithEvents HoraNumericUpDown13 As NumericUpDown
    Friend WithEvents HoraNumericUpDown15 As NumericUpDown
    Friend WithEvents buscarButton5 As Button
    Friend WithEvents Dia2DomainUpDown4 As DomainUpDown
    Friend WithEvents lblTolerancia As Label
    Friend WithEvents txtTolerancia As TextBox

    ''' <summary>
    ''' Both flags are Boolean because the As clause covers every name in the list, and both start
    ''' as False.
    ''' </summary>
    Public flag1, flag2 As Boolean
    ''' <summary>
    ''' Dim at class level makes these private; idturno starts at 0 and accion at Nothing until code
    ''' assigns them.
    ''' </summary>
    Dim idturno As Integer
    Dim accion As String

End Class
