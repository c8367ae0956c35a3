Imports System.Drawing.Drawing2D

<System.ComponentModel.Description("DClock")>
Public Class DVClock

    ''' <summary>
    ''' Blank shows no numbers or markers, QuartersOnly shows 3, 6, 9 and 12, and All shows every
    ''' hour.
    ''' </summary>
    Public Enum EnumNumbersHoursType
        Blank = 0
        QuartersOnly = 1
        All = 2
    End Enum

    ' localizadores para la posición de las saetas del reloj
    Dim Min_x, Sec_x, Hora_x As Single
    Dim Min_y, Sec_y, Hora_y As Single
    Dim value_s, value_h, value_m As Single


    ' variables de la estructura grafica con la que crearemos el reloj, observar que se parte de un bitmap donde estará nuestro reloj.
    Dim image As Bitmap
    Dim graficoBuffer As Graphics
    ' color del fondo de la esfera del reloj
    Dim colorFondo As Color
    ' Cadena con la hora a dibujar hora:minuto:segundo
    Dim MyHora As String
    ' Cadena de la hora a dibujar.
    Dim value_hor As String

    ' Variables de los colores de los elementos del reloj.
    Dim f_esfera As Color
    Dim b_esfera As Color
    Dim puntosHora As Color
    Dim ColorNum As Color
    Dim SaetaHora As Color
    Dim SaetaMin As Color
    Dim SaetaSegundos As Color
    Dim _tipoNumeros As EnumNumbersHoursType

    ''' <summary>
    ''' False by default, so the clock shows the load time and stays still unless ClockEnable is set
    ''' true before Load.
    ''' </summary>
    Dim _timerstatus As Boolean

    ' Función que pinta el reloj
    ' este código es el que debe usar para dibujar en el bitmap del picturebox
    Private Sub Draw()
        ' creamos el bitmap con las medidas que deseemos
        ' si lo modificais cambiar el código de la inicializacion de los valores pues se requiere un estandar para cada medida selecionada.

        Dim imagenAnterior As Bitmap = image
        image = New Bitmap(200, 200)

        ' All coordinates below assume this 200x200 bitmap, with the centre at 100,100 and the
        ' dial from 10 to 190. The picture box stretches it to the control size, so a non-square
        ' control draws an oval dial.
        graficoBuffer = Graphics.FromImage(image)

        Dim b_letras As Brush = New SolidBrush(NumbersHoursColor)

        ' pintamos los bordes de la esfera del reloj
        graficoBuffer.DrawEllipse(New Pen(Me.SphereBorderColor, 2), 10, 10, 180, 180)
        ' pintamos el fondo de la esfera del reloj
        graficoBuffer.FillEllipse(New SolidBrush(Me.SphereBackColor), 11, 11, 178, 178)

        ' Pintamos los separadores de los cuartos.
        If _tipoNumeros = EnumNumbersHoursType.QuartersOnly Or _tipoNumeros = EnumNumbersHoursType.All Then
            ' Marker dots are 2-pixel ellipses near the dial edge, about 90 pixels from the
            ' centre, with the numbers set further in. Both QuartersOnly and All draw these four.
            graficoBuffer.DrawEllipse(New Pen(Me.DividerHoursColor, 2), 189, 100, 2, 2)
            graficoBuffer.DrawString("3", New Font("Verdana", 14, FontStyle.Bold), b_letras, 165, 90)

            graficoBuffer.DrawEllipse(New Pen(Me.DividerHoursColor, 2), 100, 189, 2, 2)
            graficoBuffer.DrawString("6", New Font("Verdana", 14, FontStyle.Bold), b_letras, 92, 162)

            graficoBuffer.DrawEllipse(New Pen(Me.DividerHoursColor, 2), 10, 100, 2, 2)
            graficoBuffer.DrawString("9", New Font("Verdana", 14, FontStyle.Bold), b_letras, 17, 90)

            graficoBuffer.DrawEllipse(New Pen(Me.DividerHoursColor, 2), 100, 10, 2, 2)
            graficoBuffer.DrawString("12", New Font("Verdana", 14, FontStyle.Bold), b_letras, 85, 15)
        End If

        ' pintamos los separadores de las horas parciales.
        If _tipoNumeros = EnumNumbersHoursType.All Then
            ' Only All adds the other eight hours. Blank draws neither set, just the dial and
            ' hands.
            graficoBuffer.DrawEllipse(New Pen(Me.DividerHoursColor, 2), 145, 22, 2, 2)
            graficoBuffer.DrawString("1", New Font("Verdana", 14, FontStyle.Bold), b_letras, 127, 27)


            graficoBuffer.DrawEllipse(New Pen(Me.DividerHoursColor, 2), 178, 55, 2, 2)
            graficoBuffer.DrawString("2", New Font("Verdana", 14, FontStyle.Bold), b_letras, 152, 57)


            graficoBuffer.DrawEllipse(New Pen(Me.DividerHoursColor, 2), 177, 145, 2, 2)
            graficoBuffer.DrawString("4", New Font("Verdana", 14, FontStyle.Bold), b_letras, 152, 125)


            graficoBuffer.DrawEllipse(New Pen(Me.DividerHoursColor, 2), 143, 178, 2, 2)
            graficoBuffer.DrawString("5", New Font("Verdana", 14, FontStyle.Bold), b_letras, 127, 150)


            graficoBuffer.DrawEllipse(New Pen(Me.DividerHoursColor, 2), 55, 178, 2, 2)
            graficoBuffer.DrawString("7", New Font("Verdana", 14, FontStyle.Bold), b_letras, 55, 150)

            graficoBuffer.DrawEllipse(New Pen(Me.DividerHoursColor, 2), 22, 145, 2, 2)
            graficoBuffer.DrawString("8", New Font("Verdana", 14, FontStyle.Bold), b_letras, 30, 125)

            graficoBuffer.DrawEllipse(New Pen(Me.DividerHoursColor, 2), 22, 55, 2, 2)
            graficoBuffer.DrawString("10", New Font("Verdana", 14, FontStyle.Bold), b_letras, 25, 57)

            graficoBuffer.DrawEllipse(New Pen(Me.DividerHoursColor, 2), 54, 22, 2, 2)
            graficoBuffer.DrawString("11", New Font("Verdana", 14, FontStyle.Bold), b_letras, 47, 27)
        End If

        ' pintamos las saetas.
        graficoBuffer.DrawLine(New Pen(Me.ArrowMinutesColor, 3), 100, 100, Min_x, Min_y)
        ' Drawn after the minute hand, so it lies on top where they overlap. The second hand comes
        ' last and thinnest.
        graficoBuffer.DrawLine(New Pen(Me.ArrowHoursColor, 3), 100, 100, Hora_x, Hora_y)
        graficoBuffer.DrawLine(New Pen(Me.ArrowSecondsColor, 1), 100, 100, Sec_x, Sec_y)

        ' Dibujamos las saetas en el objeto final (Picturebox1)
        PictureBox1.Image = image
        b_letras.Dispose()
        graficoBuffer.Dispose()
        If imagenAnterior IsNot Nothing Then imagenAnterior.Dispose()
        RefreshDraw()
    End Sub
    ' pintamos el la hora actual
    Public Sub RefreshDraw()
        ' Shows the last bitmap built by Draw and draws nothing new.
        PictureBox1.Image = image
    End Sub

    ' Propiedad de hora.
    <System.ComponentModel.Description("Valor para la hora")>
    Public Property Hours() As Single
        Get
            Return value_h
        End Get
        Set(ByVal this_hora As Single)
            ' Angle 0 points to 12 o'clock and grows clockwise. Each hour is 30 degrees and each
            ' minute adds half a degree, turned into radians by 0.017453292 (pi/180).
            ' Example: 3 with Minutes 0 gives 1.5708 rad, so the 50-pixel hand ends
            ' at 150,100. Values over 12 wrap, so 15 draws like 3.
            Dim angulo As Single
            'ESTO SE PONE EL FINAL CUANDO SE DIBUJAN LAS SAETAS
            angulo = (this_hora * 30 + Minutes / 2) * 0.017453292
            Hora_y = -(Math.Cos(angulo) * 50) + 100
            Hora_x = (Math.Sin(angulo) * 50) + 100
            value_h = this_hora
            Draw()
        End Set
    End Property
    ' Propiedad de minutos.
    <System.ComponentModel.Description("Valor para los minutos")>
    Public Property Minutes() As Single
        Get
            Return value_m
        End Get

        Set(ByVal this_minutes As Single)
            ' Each minute is 6 degrees and the hand is 70 pixels long. Example: 15 gives 90
            ' degrees, end point 170,100. Cosine is negated because screen y grows downward.
            Dim angulo As Single
            'ESTO SE PONE EL FINAL CUANDO SE DIBUJAN LAS SAETAS
            angulo = this_minutes * 6 * 0.017453292
            Min_y = -(Math.Cos(angulo) * 70) + 100
            Min_x = (Math.Sin(angulo) * 70) + 100
            value_m = this_minutes
            Hours = value_h
        End Set
    End Property
    ' Propiedad de segundos.
    <System.ComponentModel.Description("Valor para la segundos")>
    Public Property Seconds() As Single
        Get
            Return value_s
        End Get

        Set(ByVal this_seconds As Single)
            ' Uses the same 6 degrees per step and 70-pixel length as the minute hand. Only the
            ' pen width set in Draw tells them apart, 3 against 1.
            Dim angulo As Single
            'ESTO SE PONE EL FINAL CUANDO SE DIBUJAN LAS SAETAS
            angulo = this_seconds * 6 * 0.017453292

            Sec_y = -(Math.Cos(angulo) * 70) + 100
            Sec_x = (Math.Sin(angulo) * 70) + 100
            value_s = this_seconds
            Draw()
        End Set
    End Property

    ' Propiedad de hora en formato string.
    ' Solo se admiten cadenas de la siguiente forma:
    'hora : minutos : segundos
    ' dos punto separradores.
    '12:38:34
    <System.ComponentModel.Description("Valor para la hora de tipo string (hh:mm:ss)")>
    Public Property setTimeString() As String

        Get
            Return value_hor
        End Get

        Set(ByVal this_hora As String)
            value_hor = this_hora
            Dim separadores(2) As Char
            separadores(0) = ":"c
            separadores(1) = ":"c
            ' Splitting on ":" must give at least three parts or the indexing below throws. Parts
            ' after the third are ignored. Unpadded text such as "9:5:7" gives the same values as
            ' "09:05:07".
            Dim hor() As String = this_hora.Split(separadores(0))
            Dim horas As String = hor(0)
            Dim minutos As String = hor(1)
            Dim segundos As String = hor(2)

            ' Hours is assigned before Minutes, and the Minutes setter then recomputes the
            ' hour hand. CType throws InvalidCastException on
            ' non-numeric text. Each assignment redraws, so one string causes four redraws.
            Hours = CType(horas, Single)
            Minutes = CType(minutos, Single)
            Seconds = CType(segundos, Single)

            Draw()
        End Set

    End Property

    ' Propiedad para el color de fondo de la esfera del reloj
    <System.ComponentModel.Description("Color de fondo para la esfera del reloj")>
    Public Property SphereBackColor() As System.Drawing.Color
        Get
            Return f_esfera
        End Get

        Set(ByVal this_sphere_back_color As System.Drawing.Color)
            f_esfera = this_sphere_back_color
            Draw()
        End Set

    End Property
    ' Propiedad para el color del Borde de la esfera del reloj
    <System.ComponentModel.Description("Color del borde de la esfera del reloj")>
    Public Property SphereBorderColor() As System.Drawing.Color
        Get
            Return b_esfera
        End Get

        Set(ByVal this_sphere_border_color As System.Drawing.Color)
            b_esfera = this_sphere_border_color
            Draw()
        End Set

    End Property
    ' Propiedad para el color de los separadores de hora
    <System.ComponentModel.Description("Color de los separadores de hora")>
    Public Property DividerHoursColor() As System.Drawing.Color
        Get
            Return puntosHora
        End Get

        Set(ByVal this_punt_hor As System.Drawing.Color)
            puntosHora = this_punt_hor
            Draw()
        End Set

    End Property
    ' Propiedad para el color de los números de las horas
    <System.ComponentModel.Description("Color de los números de las horas")>
    Public Property NumbersHoursColor() As System.Drawing.Color
        Get
            Return ColorNum
        End Get

        Set(ByVal this_numbers_hours_color As System.Drawing.Color)
            ColorNum = this_numbers_hours_color
            Draw()
        End Set

    End Property
    ' Propiedad para el color de la saeta de los segundos
    <System.ComponentModel.Description("Color de la saeta de los segundos")>
    Public Property ArrowSecondsColor() As System.Drawing.Color
        Get
            Return SaetaSegundos
        End Get

        Set(ByVal this_seg_saet As System.Drawing.Color)
            SaetaSegundos = this_seg_saet
            Draw()
        End Set

    End Property
    ' Propiedad para el color de la saeta de las horas
    <System.ComponentModel.Description("Color de la saeta de las horas")>
    Public Property ArrowHoursColor() As System.Drawing.Color
        Get
            Return SaetaHora
        End Get

        Set(ByVal this_hour_saet As System.Drawing.Color)
            SaetaHora = this_hour_saet
            Draw()
        End Set

    End Property
    ' Propiedad para el color de la saeta de los minutos
    <System.ComponentModel.Description("Color de la saeta de los minutos")>
    Public Property ArrowMinutesColor() As System.Drawing.Color
        Get
            Return SaetaMin
        End Get

        Set(ByVal this_minutes_saet As System.Drawing.Color)
            SaetaMin = this_minutes_saet
            Draw()
        End Set

    End Property

    ' Propiedad para el tipo de división del las horas
    <System.ComponentModel.Description("Formato se separadores para el reloj")>
    Public Property NumbersHoursType() As EnumNumbersHoursType
        Get
            Return _tipoNumeros
        End Get

        Set(ByVal this_tipo As EnumNumbersHoursType)
            _tipoNumeros = this_tipo
            Draw()
        End Set
    End Property

    ' ?Se debe mantener el reloj actualizado a la hora actual del ordenador? o se actualiza por el programador pasandole el valor a mano.
    <System.ComponentModel.Description("¿Debe activarse el reloj, mostrando la fecha actual?")>
    Public Property ClockEnable() As Boolean
        Get
            Return _timerstatus
        End Get
        Set(ByVal this_status As Boolean)
            _timerstatus = this_status
        End Set
    End Property

    ''' <summary>
    ''' Hours is set before Minutes here too. Now is read three times, so the three values can come
    ''' from different seconds.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Hours = Now.Hour
        Minutes = Now.Minute
        Seconds = Now.Second()

        ' Each setter above has already redrawn, so this repeats the same picture a fourth time.
        Draw()
    End Sub

    Private WithEvents Timer1 As Timer

    Private Sub Clock_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Timer1 = New Timer()

        ' Sets the starting time from the system clock whether or not the timer runs.
        Me.setTimeString = Now.Hour.ToString & ":" & Now.Minute.ToString & ":" & Now.Second.ToString


        ' ClockEnable is read only here, once. Changing it after the control loads doesn't start
        ' or stop the timer. The timer keeps its default 100 ms interval.
        Timer1.Enabled = _timerstatus
    End Sub

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        ' Demos de colores.
        NumbersHoursColor = Color.DarkSlateGray
        ' Every setter here calls Draw, so the dial is redrawn once per colour. The hand end
        ' points stay at 0,0 until Load sets the time.
        DividerHoursColor = Color.LightSeaGreen
        SphereBackColor = Color.AliceBlue
        SphereBorderColor = Color.Transparent
        NumbersHoursType = EnumNumbersHoursType.All
        ArrowHoursColor = Color.Teal
        ArrowMinutesColor = Color.LightSeaGreen
        ArrowSecondsColor = Color.MediumSpringGreen

    End Sub

End Class
