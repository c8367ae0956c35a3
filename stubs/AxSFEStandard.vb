' Stand-in for the SecuGen SB1001U reader control (AxSFEStandardLib.AxSFEStandard), a device
' that can't be had here. The finger on the sensor is the content of the file named by the
' environment variable DRAVEREN_DEDO, as for the FP200 stand-in (module bas); no file: no finger.
' Enrolled fingers are kept in the database file given to Open, one line "id;finger;template"
' each, where the template is the SHA-256 of the finger's content. GetImage leaves the image
' blank. Result codes: 0 success, negative errors as FrmInscripcionSB1001U.PrintError reads them.
Imports System.ComponentModel
Imports System.IO

Namespace AxSFEStandardLib
    Public Class AxSFEStandard
        Inherits Control
        Implements ISupportInitialize

        Private Class Inscripto
            Public Id As Integer
            Public Dedo As Integer
            Public Plantilla As String
        End Class

        Private _ruta As String
        Private ReadOnly _inscriptos As New List(Of Inscripto)
        Private ReadOnly _muestras As New List(Of String)
        Private _imagen As String

        Public Property OcxState As AxHost.State

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

        Public Function Open(ruta As String, tipoSensor As Integer, opcion As Integer) As Integer
            Try
                _inscriptos.Clear()
                For Each linea As String In File.ReadAllLines(ruta)
                    Dim partes As String() = linea.Split(";"c)
                    If partes.Length = 3 Then _inscriptos.Add(New Inscripto With {.Id = CInt(partes(0)), .Dedo = CInt(partes(1)), .Plantilla = partes(2)})
                Next
            Catch ex As Exception
                Return -101
            End Try
            _ruta = ruta
            Return 0
        End Function

        Public Function DotNET() As Integer
            Return 0
        End Function

        Public Function Close() As Integer
            _ruta = Nothing
            Return 0
        End Function

        ''' <summary>
        ''' Reads the sensor; -100 while the database is not open.
        ''' </summary>
        Public Shadows Function Capture() As Integer
            If _ruta Is Nothing Then Return -100
            Dim dedo As Byte() = bas.DedoEnSensor()
            If dedo Is Nothing Then
                _imagen = Nothing
                Threading.Thread.Sleep(30)
            Else
                _imagen = BitConverter.ToString(bas.Plantilla(dedo))
            End If
            Return 0
        End Function

        ''' <summary>
        ''' The quality of the finger read by Capture, negative when there is none.
        ''' </summary>
        Public Function IsFinger() As Integer
            Return If(_imagen Is Nothing, -1, 50)
        End Function

        Public Function GetImage(direccion As Integer) As Integer
            Return If(_imagen Is Nothing, -1, 0)
        End Function

        Public Function Identify(ByRef id As Integer, ByRef puntaje As Integer) As Integer
            If _imagen Is Nothing Then Return -11
            Dim encontrado As Inscripto = _inscriptos.Find(Function(i) i.Plantilla = _imagen)
            If encontrado Is Nothing Then Return -103
            id = encontrado.Id
            puntaje = 100
            Return 0
        End Function

        Public Function GetEnrollCount() As Integer
            Return _inscriptos.Count
        End Function

        ''' <summary>
        ''' 0 when that person already has that finger number enrolled.
        ''' </summary>
        Public Function CheckFingerNum(id As Integer, dedo As Integer) As Integer
            Return If(_inscriptos.Exists(Function(i) i.Id = id AndAlso i.Dedo = dedo), 0, -3)
        End Function

        Public Function EnrollStart() As Integer
            _muestras.Clear()
            Return 0
        End Function

        Public Function EnrollNth(n As Integer) As Integer
            If _imagen Is Nothing Then Return -11
            _muestras.Add(_imagen)
            Return 0
        End Function

        Public Function EnrollEnd(id As Integer, dedo As Integer, ByRef idPrevio As Integer) As Integer
            If _muestras.Count < 3 Then Return -8
            If _muestras.Distinct.Count > 1 Then Return -9
            Dim previo As Inscripto = _inscriptos.Find(Function(i) i.Plantilla = _muestras(0))
            If previo IsNot Nothing Then
                idPrevio = previo.Id
                Return -102
            End If
            _inscriptos.Add(New Inscripto With {.Id = id, .Dedo = dedo, .Plantilla = _muestras(0)})
            Return Guardar()
        End Function

        Public Function Delete(id As Integer, dedo As Integer) As Integer
            If _inscriptos.RemoveAll(Function(i) i.Id = id AndAlso i.Dedo = dedo) = 0 Then Return -3
            Return Guardar()
        End Function

        Public Function DeleteAll() As Integer
            _inscriptos.Clear()
            Return Guardar()
        End Function

        Private Function Guardar() As Integer
            If _ruta Is Nothing Then Return -101
            File.WriteAllLines(_ruta, _inscriptos.Select(Function(i) i.Id & ";" & i.Dedo & ";" & i.Plantilla))
            Return 0
        End Function
    End Class
End Namespace
