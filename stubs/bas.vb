' Stand-in for the FP200 fingerprint reader driver (module bas, the WIS_* calls). The device
' can't be had here: the finger on the sensor is the content of the file named by the
' environment variable DRAVEREN_DEDO (unset or missing file: no finger). A template is the
' SHA-256 of that content, so two captures match when they come from the same file. Buffers are
' passed as their first element ByRef, as to the native driver, and read or written through that
' reference. Nothing is drawn.
Imports System.IO
Imports System.Runtime.CompilerServices
Imports System.Security.Cryptography

Public Module bas
    Private Const LARGO_PLANTILLA As Integer = 32

    Private _imagen As Byte()
    Private _plantilla As Byte()

    Friend Function DedoEnSensor() As Byte()
        Dim ruta As String = Environment.GetEnvironmentVariable("DRAVEREN_DEDO")
        If String.IsNullOrEmpty(ruta) Then Return Nothing
        Try
            Return File.ReadAllBytes(ruta)
        Catch ex As IOException
            Return Nothing
        End Try
    End Function

    Friend Function Plantilla(imagen As Byte()) As Byte()
        Using sha As SHA256 = SHA256.Create()
            Return sha.ComputeHash(imagen)
        End Using
    End Function

    Public Function WIS_InitDriver(modo As Integer) As Integer
        Return 1
    End Function

    Public Function WIS_TerminateDriver(hInit As Integer) As Integer
        _imagen = Nothing
        _plantilla = Nothing
        Return 0
    End Function

    Public Function WIS_SetParameter(hInit As Integer, brillo As Integer, contraste As Integer, gamma As Integer) As Integer
        Return 0
    End Function

    Public Function WIS_GetImageSize(hInit As Integer, modo As Integer, ByRef ancho As Integer, ByRef alto As Integer, ByRef param As Integer) As Integer
        ancho = 256
        alto = 256
        Return 0
    End Function

    Public Function WIS_InitCapture(hInit As Integer) As Integer
        _imagen = Nothing
        Return 0
    End Function

    ''' <summary>
    ''' 0 once a finger is captured; 1 ("not yet") while the sensor is empty.
    ''' </summary>
    Public Function WIS_Capture(hInit As Integer, ByRef calidad As Integer) As Integer
        _imagen = DedoEnSensor()
        If _imagen Is Nothing Then
            calidad = 0
            Threading.Thread.Sleep(30)
            Return 1
        End If
        calidad = 100
        Return 0
    End Function

    Public Function WIS_DisplayImage(hInit As Integer, hDC As Integer, modo As Integer, x As Integer, y As Integer, z As Integer, ancho As Integer, alto As Integer) As Integer
        Return 0
    End Function

    Public Function WIS_EndCapture(hInit As Integer) As Integer
        _imagen = Nothing
        Return 0
    End Function

    ''' <summary>
    ''' Writes the template of the captured finger into the caller's buffer; 0 when made.
    ''' </summary>
    Public Function WIS_CreateTemplate(hInit As Integer, ByRef buffer As Byte) As Integer
        If _imagen Is Nothing Then Return -1
        _plantilla = Plantilla(_imagen)
        Unsafe.CopyBlockUnaligned(buffer, _plantilla(0), LARGO_PLANTILLA)
        Return 0
    End Function

    ''' <summary>
    ''' Copies the last template into the enrolment buffer and answers its grade (65 = "A"), or -7
    ''' when no template was made.
    ''' </summary>
    Public Function WIS_Enroll(hInit As Integer, ByRef buffer As Byte) As Integer
        If _plantilla Is Nothing Then Return -7
        Unsafe.CopyBlockUnaligned(buffer, _plantilla(0), LARGO_PLANTILLA)
        Return Asc("A")
    End Function

    Public Function WIS_ReleaseEnroll(hInit As Integer) As Integer
        _plantilla = Nothing
        Return 0
    End Function

    ''' <summary>
    ''' Non-zero while a finger lies on the sensor.
    ''' </summary>
    Public Function WIS_CheckNoFinger(hInit As Integer) As Integer
        Return If(DedoEnSensor() Is Nothing, 0, 1)
    End Function

    ''' <summary>
    ''' 0 when both templates are the same finger.
    ''' </summary>
    Public Function WIS_VerifyTemplate(hInit As Integer, ByRef plantilla1 As Byte, ByRef plantilla2 As Byte, nivel As Integer, ByRef puntaje As Integer) As Integer
        For i As Integer = 0 To LARGO_PLANTILLA - 1
            If Unsafe.Add(plantilla1, i) <> Unsafe.Add(plantilla2, i) Then
                puntaje = 0
                Return 1
            End If
        Next
        puntaje = 100
        Return 0
    End Function
End Module
